' Menu and list handlers on the form that delete stored line data and switch the joint-ID list on
' or off. Each delete handler asks a Yes/No question first and stops on No. It then zeroes one
' data array or compacts it, resets the matching count, and calls GamenSaihyoji to redraw. The
' toggle handlers fill Combo接合部ＩＤ一覧 from Combo柱両端接合パラＩＤ and show or hide it along with its menu
' items. Setugobuselect holds the chosen item text and is emptied whenever the list is switched.
Option Strict Off
Option Explicit On

Imports System
Imports System.Math
Imports Microsoft.VisualBasic.PowerPacks
Imports VB = Microsoft.VisualBasic


Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' WorkSentakuSyile chooses which array is cleared: 1 for Kabe1Data, 9 for Kabe2Data, 14 for
    ''' Kabe3Data. Any other value clears nothing but still runs the redraw and the calls that
    ''' follow it.
    ''' </summary>
    Private Sub 壁削除全階ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 壁削除全階ToolStripMenuItem.Click
        Dim ix, iy As Integer

        If WorkSentakuSyile = 1 Then
            If Kabe1Count = 0 Then Exit Sub
            ' Button2 is the default, so pressing Enter answers No and keeps the data.
            If MessageBox.Show("壁１　全階階データを削除します。" + vbCr + vbCr + "よろしいですか？", "確認", _
                        MessageBoxButtons.YesNo, _
                        MessageBoxIcon.Question, _
                        MessageBoxDefaultButton.Button2) = System.Windows.Forms.DialogResult.No Then
                Exit Sub
            End If
            ' Every slot from row 0 to 500 and column 0 to 19 is zeroed, whatever the count was,
            ' so no old values remain past the count.
            For ix = 0 To 500
                For iy = 0 To 19
                    Kabe1Data(ix, iy) = 0
                Next iy
            Next ix
            Kabe1Count = 0
        ElseIf WorkSentakuSyile = 9 Then
            If Kabe2Count = 0 Then Exit Sub
            If MessageBox.Show("壁２　全階階データを削除します。" + vbCr + vbCr + "よろしいですか？", "確認", _
                        MessageBoxButtons.YesNo, _
                        MessageBoxIcon.Question, _
                        MessageBoxDefaultButton.Button2) = System.Windows.Forms.DialogResult.No Then
                Exit Sub
            End If
            For ix = 0 To 500
                For iy = 0 To 19
                    Kabe2Data(ix, iy) = 0
                Next iy
            Next ix
            Kabe2Count = 0
        ElseIf WorkSentakuSyile = 14 Then
            If Kabe3Count = 0 Then Exit Sub
            If MessageBox.Show("壁３　全階階データを削除します。" + vbCr + vbCr + "よろしいですか？", "確認", _
                        MessageBoxButtons.YesNo, _
                        MessageBoxIcon.Question, _
                        MessageBoxDefaultButton.Button2) = System.Windows.Forms.DialogResult.No Then
                Exit Sub
            End If
            For ix = 0 To 500
                For iy = 0 To 19
                    Kabe3Data(ix, iy) = 0
                Next iy
            Next ix
            Kabe3Count = 0
        End If
        ' The redraw runs first, then 全ライン整理. KohTenSerch runs only when PointStyle is 2.
        Call GamenSaihyoji()

        Call 全ライン整理()
        If PointStyle = 2 Then Call KohTenSerch()

    End Sub

    ''' <summary>
    ''' Deletes the MensekiData rows whose column 0 equals Kaisu, then packs the remaining rows to
    ''' the top. Example: count 4 with column 0 values 1,2,1,3 and Kaisu 1 leaves the rows with 2
    ''' and 3 at rows 0 and 1, and the count becomes 2.
    ''' </summary>
    Private Sub 床面積ライン削除表示階ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 床面積ライン削除表示階ToolStripMenuItem.Click
        Dim ix, iy As Integer
        Dim wc As Integer
        ' Temporary buffer for the kept rows. Only columns 0 to 9 are ever written or read.
        Dim work(1001, 19) As Object

        If MensekiCount = 0 Then Exit Sub
        If MessageBox.Show("面積ライン　表示階データを削除します。" + vbCr + vbCr + "よろしいですか？", "確認", _
                    MessageBoxButtons.YesNo, _
                    MessageBoxIcon.Question, _
                    MessageBoxDefaultButton.Button2) = System.Windows.Forms.DialogResult.No Then
            Exit Sub
        End If
        For ix = 0 To 1001
            For iy = 0 To 9
                work(ix, iy) = 0
            Next iy
        Next ix
        ' This first pass zeroes each matching row, so its column 0 becomes 0 and the next pass
        ' drops it.
        For ix = 0 To MensekiCount - 1
            If MensekiData(ix, 0) = Kaisu Then
                For iy = 0 To 9
                    MensekiData(ix, iy) = 0
                Next iy
            End If
        Next ix
        wc = -1
        ' Keeps only rows whose column 0 is non-zero, in their original order. A row that already
        ' had 0 in column 0 is dropped as well. wc ends as the index of the last kept row, or -1
        ' if none is left.
        For ix = 0 To MensekiCount - 1
            If MensekiData(ix, 0) <> 0 Then
                wc = wc + 1
                For iy = 0 To 9
                    work(wc, iy) = MensekiData(ix, iy)
                Next iy
            End If
        Next ix
        ' Rows 0 to 200 are wiped before copying back, so rows below the new count are left at
        ' zero.
        For ix = 0 To 200
            For iy = 0 To 9
                MensekiData(ix, iy) = 0
            Next iy
        Next ix
        If wc > -1 Then
            For ix = 0 To wc
                For iy = 0 To 9
                    MensekiData(ix, iy) = work(ix, iy)
                Next iy
            Next ix
            ' The new count is the number of kept rows. If no row is left, the count becomes 0.
            MensekiCount = wc + 1
        Else
            MensekiCount = 0
        End If
        ' ＤＡＴＡ整理 runs on the packed data before the screen is redrawn.
        Call ＤＡＴＡ整理()
        Call GamenSaihyoji()

    End Sub

    ''' <summary>
    ''' Clears all floors without checking Kaisu. It zeroes rows 0 to 200 and also resets
    ''' KobetuMensekiCount along with MensekiCount.
    ''' </summary>
    Private Sub 床面積ライン削除全階ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 床面積ライン削除全階ToolStripMenuItem.Click
        Dim ix, iy As Integer

        If MensekiCount = 0 Then Exit Sub
        If MessageBox.Show("面積ライン　全階階データを削除します。" + vbCr + vbCr + "よろしいですか？", "確認", _
                    MessageBoxButtons.YesNo, _
                    MessageBoxIcon.Question, _
                    MessageBoxDefaultButton.Button2) = System.Windows.Forms.DialogResult.No Then
            Exit Sub
        End If
        For ix = 0 To 200
            For iy = 0 To 9
                MensekiData(ix, iy) = 0
            Next iy
        Next ix
        MensekiCount = 0
        KobetuMensekiCount = 0
        Call GamenSaihyoji()

    End Sub

    ''' <summary>
    ''' Same delete-and-pack steps as the MensekiData handler, applied to KabetyoData and
    ''' KabetyoCount. Rows whose column 0 equals Kaisu are removed and the rest move up.
    ''' </summary>
    Private Sub 壁長さライン削除表示階ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 壁長さライン削除表示階ToolStripMenuItem.Click
        Dim ix, iy As Integer
        Dim wc As Integer
        Dim work(1001, 19) As Object

        If KabetyoCount = 0 Then Exit Sub
        If MessageBox.Show("壁長ライン　表示階データを削除します。" + vbCr + vbCr + "よろしいですか？", "確認", _
                    MessageBoxButtons.YesNo, _
                    MessageBoxIcon.Question, _
                    MessageBoxDefaultButton.Button2) = System.Windows.Forms.DialogResult.No Then
            Exit Sub
        End If
        For ix = 0 To 1001
            For iy = 0 To 9
                work(ix, iy) = 0
            Next iy
        Next ix
        For ix = 0 To KabetyoCount - 1
            If KabetyoData(ix, 0) = Kaisu Then
                For iy = 0 To 9
                    KabetyoData(ix, iy) = 0
                Next iy
            End If
        Next ix
        wc = -1
        For ix = 0 To KabetyoCount - 1
            If KabetyoData(ix, 0) <> 0 Then
                wc = wc + 1
                For iy = 0 To 9
                    work(wc, iy) = KabetyoData(ix, iy)
                Next iy
            End If
        Next ix
        For ix = 0 To 200
            For iy = 0 To 9
                KabetyoData(ix, iy) = 0
            Next iy
        Next ix
        If wc > -1 Then
            For ix = 0 To wc
                For iy = 0 To 9
                    KabetyoData(ix, iy) = work(ix, iy)
                Next iy
            Next ix
            KabetyoCount = wc + 1
        Else
            KabetyoCount = 0
        End If
        Call ＤＡＴＡ整理()

        Call GamenSaihyoji()
    End Sub

    ''' <summary>
    ''' Zeroes KabetyoData rows 0 to 200 for every floor and sets KabetyoCount to 0. ＤＡＴＡ整理 is not
    ''' called here.
    ''' </summary>
    Private Sub 壁長さライン削除全階ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 壁長さライン削除全階ToolStripMenuItem.Click
        Dim ix, iy As Integer

        If KabetyoCount = 0 Then Exit Sub
        If MessageBox.Show("壁長ライン　全階階データを削除します。" + vbCr + vbCr + "よろしいですか？", "確認", _
                    MessageBoxButtons.YesNo, _
                    MessageBoxIcon.Question, _
                    MessageBoxDefaultButton.Button2) = System.Windows.Forms.DialogResult.No Then
            Exit Sub
        End If
        For ix = 0 To 200
            For iy = 0 To 9
                KabetyoData(ix, iy) = 0
            Next iy
        Next ix
        KabetyoCount = 0

        Call GamenSaihyoji()
    End Sub

    ''' <summary>
    ''' Toggles on the menu item's Checked state. Turning it off hides the combo, its button and the
    ''' change item, and disables the member-list item. Turning it on copies every entry of
    ''' Combo柱両端接合パラＩＤ into the combo as text.
    ''' </summary>
    Private Sub 柱端部接合部ＩＤ表示ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 柱端部接合部ＩＤ表示ToolStripMenuItem.Click
        Setugobuselect = ""
        If 柱端部接合部ＩＤ表示ToolStripMenuItem.Checked = True Then
            柱端部接合部ＩＤ表示ToolStripMenuItem.Checked = False
            ToolStripSeparator16.Visible = False
            柱接合部パラメータＩＤ変更ToolStripMenuItem.Visible = False
            ' The items are cleared before SelectedIndex is set to -1. The selection-changed
            ' handler skips index -1, so this step does not trigger a redraw.
            Combo接合部ＩＤ一覧.Items.Clear()

            Combo接合部ＩＤ一覧.Visible = False
            Combo接合部ＩＤ一覧.SelectedIndex = -1
            Button部材初期値.Visible = False
            Setugobuselect = ""
            部材リスト表示ToolStripMenuItem.Checked = False
            部材リスト表示ToolStripMenuItem.Enabled = False
            RadioButton当階.Checked = True
        Else
            柱端部接合部ＩＤ表示ToolStripMenuItem.Checked = True
            ToolStripSeparator16.Visible = True
            柱接合部パラメータＩＤ変更ToolStripMenuItem.Visible = True
            Combo接合部ＩＤ一覧.Items.Clear()
            For i As Integer = 0 To Combo柱両端接合パラＩＤ.Items.Count - 1
                Combo接合部ＩＤ一覧.Items.Add(Combo柱両端接合パラＩＤ.Items(i).ToString)
            Next i
            Combo接合部ＩＤ一覧.Visible = True
            Button部材初期値.Visible = True
            Combo接合部ＩＤ一覧.Enabled = True
            Button部材初期値.Enabled = True
            ' Turning the display on also selects RadioButton中階, checks and enables the
            ' member-list item, and unchecks 柱部材寸法表示ToolStripMenuItem.
            RadioButton中階.Checked = True
            部材リスト表示ToolStripMenuItem.Checked = True
            部材リスト表示ToolStripMenuItem.Enabled = True
            柱部材寸法表示ToolStripMenuItem.Checked = False
        End If
        Call GamenSaihyoji()
    End Sub

    ''' <summary>
    ''' The guard tests the ListBox List接合部ＩＤ一覧, not the combo. When the list is empty the menu
    ''' state stays as it is.
    ''' </summary>
    Private Sub 部材リスト表示ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 部材リスト表示ToolStripMenuItem.Click
        If List接合部ＩＤ一覧.Items.Count = 0 Then Exit Sub
        If 部材リスト表示ToolStripMenuItem.Checked = True Then
            部材リスト表示ToolStripMenuItem.Checked = False
            Combo接合部ＩＤ一覧.Visible = False
            Combo接合部ＩＤ一覧.SelectedIndex = -1
            Button部材初期値.Visible = False
            Setugobuselect = ""
            部材リスト表拡幅ToolStripMenuItem.Enabled = False
        Else
            部材リスト表示ToolStripMenuItem.Checked = True

            ' On re-enable, the combo and its button are shown only if the combo already holds
            ' items.
            If Combo接合部ＩＤ一覧.Items.Count > 0 Then
                Combo接合部ＩＤ一覧.Visible = True
                Button部材初期値.Visible = True
                Combo接合部ＩＤ一覧.Enabled = True
                Button部材初期値.Enabled = True
            End If
        End If
        ' Focus goes back to main_bord after either branch.
        main_bord.Focus()
    End Sub


    ''' <summary>
    ''' Double-clicking the list hides it and clears the selection and Setugobuselect. It also
    ''' unchecks the member-list item and disables the widen item.
    ''' </summary>
    Private Sub List接合部ＩＤ一覧_DoubleClick(sender As Object, e As EventArgs) Handles List接合部ＩＤ一覧.DoubleClick
        List接合部ＩＤ一覧.Visible = False
        List接合部ＩＤ一覧.SelectedIndex = -1
        Setugobuselect = ""
        部材リスト表示ToolStripMenuItem.Checked = False
        部材リスト表拡幅ToolStripMenuItem.Enabled = False
    End Sub

    Private Sub List接合部ＩＤ一覧_PreviewKeyDown(sender As Object, e As PreviewKeyDownEventArgs) Handles List接合部ＩＤ一覧.PreviewKeyDown
        Select Case e.KeyCode
            Case Keys.Left, Keys.Up, Keys.Right, Keys.Down
            Case Keys.Tab
        End Select
    End Sub

    ''' <summary>
    ''' Moving the pointer off the combo hands focus back to main_bord.
    ''' </summary>
    Private Sub Combo接合部ＩＤ一覧_MouseLeave(sender As Object, e As EventArgs) Handles Combo接合部ＩＤ一覧.MouseLeave
        Me.ActiveControl = main_bord
    End Sub

    ''' <summary>
    ''' A selection stores the item text in Setugobuselect and redraws. Index -1, which is set when
    ''' the list is cleared, is skipped, but focus still returns to main_bord.
    ''' </summary>
    Private Sub Combo接合部ＩＤ一覧_SelectedIndexChanged(sender As Object, e As EventArgs) Handles Combo接合部ＩＤ一覧.SelectedIndexChanged
        If Combo接合部ＩＤ一覧.SelectedIndex > -1 Then
            Setugobuselect = Combo接合部ＩＤ一覧.SelectedItem.ToString
            Call GamenSaihyoji()
        End If
        Me.ActiveControl = main_bord
    End Sub


    ''' <summary>
    ''' Same toggle as the column handler, driven by this menu item's Checked state and filled from
    ''' the same Combo柱両端接合パラＩＤ source. It leaves ToolStripSeparator16, the change item and
    ''' 柱部材寸法表示ToolStripMenuItem alone.
    ''' </summary>
    Private Sub 横架材端部接合部ＩＤ表示ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 横架材端部接合部ＩＤ表示ToolStripMenuItem.Click
        Setugobuselect = ""
        If 横架材端部接合部ＩＤ表示ToolStripMenuItem.Checked = True Then
            横架材端部接合部ＩＤ表示ToolStripMenuItem.Checked = False
            Combo接合部ＩＤ一覧.Items.Clear()
            Combo接合部ＩＤ一覧.Visible = False
            Combo接合部ＩＤ一覧.SelectedIndex = -1
            Button部材初期値.Visible = False
            Setugobuselect = ""
            部材リスト表示ToolStripMenuItem.Checked = False
            部材リスト表示ToolStripMenuItem.Enabled = False
            RadioButton当階.Checked = True
        Else
            横架材端部接合部ＩＤ表示ToolStripMenuItem.Checked = True
            Combo接合部ＩＤ一覧.Items.Clear()
            For i As Integer = 0 To Combo柱両端接合パラＩＤ.Items.Count - 1
                Combo接合部ＩＤ一覧.Items.Add(Combo柱両端接合パラＩＤ.Items(i).ToString)
            Next i
            Combo接合部ＩＤ一覧.Visible = True
            Button部材初期値.Visible = True
            Combo接合部ＩＤ一覧.Enabled = True
            Button部材初期値.Enabled = True
            RadioButton中階.Checked = True
            部材リスト表示ToolStripMenuItem.Checked = True
            部材リスト表示ToolStripMenuItem.Enabled = True
        End If
        Call GamenSaihyoji()
    End Sub


    ''' <summary>
    ''' Mkakuhuku steps through 1 to 4 and wraps from 4 back to 1; a starting value of 0 also gives
    ''' 1. The list width becomes one, two, three or four quarters of main_bord.Width. For a width
    ''' of 800 that gives 200, 400, 600 and 800. Under Option Strict Off the Double result is
    ''' rounded to an Integer, so a width of 802 gives 200.5 and rounds to 200.
    ''' </summary>
    Private Sub 部材リスト表拡幅ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 部材リスト表拡幅ToolStripMenuItem.Click
        Mkakuhuku = Mkakuhuku + 1
        If Mkakuhuku = 5 Then
            Mkakuhuku = 1
        End If
        If Mkakuhuku = 1 Then
            List接合部ＩＤ一覧.Width = main_bord.Width / 4
        ElseIf Mkakuhuku = 2 Then
            List接合部ＩＤ一覧.Width = main_bord.Width / 2
        ElseIf Mkakuhuku = 3 Then
            List接合部ＩＤ一覧.Width = main_bord.Width * 3 / 4
        ElseIf Mkakuhuku = 4 Then
            List接合部ＩＤ一覧.Width = main_bord.Width
        End If
    End Sub


End Class
