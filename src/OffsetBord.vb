''' <summary>
''' Handles a small always-on-top dialog for parallel copy or move. On load it places itself from
''' the saved KoFormSettei(8, 0..1) or at an offset from maincad, and when HiutiChk is 1 it shows
''' the distance group with the copy/move choice and the current Oset. OK parses the typed distance
''' into the shared Oset and sets KKK, while cancel closes the form. Closing clears HeikoHukusyaChk
''' and OffsetFormChk, re-enables maincad's menus and tools depending on HiutiChk and KKK, and
''' stores the form position for the next load.
''' </summary>
Public Class OffsetBord
    ''' <summary>
    ''' Set to 0 by load and cancel, and to 1 by OK once the text is non-empty; the close handler
    ''' reads it.
    ''' </summary>
    Dim KKK
    ''' <summary>
    ''' Set on a mouse entry into the distance box and cleared by the next MouseDown.
    ''' </summary>
    Private m_bFlag As Boolean = False

    Private Sub OffsetBord_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.TopMost = True

        'フォームの場所
        If KoFormSettei(8, 0) = 0 Then
            Me.Left = maincad.Left + 125
        Else
            Me.Left = KoFormSettei(8, 0)
        End If
        If KoFormSettei(8, 1) = 0 Then
            Me.Top = maincad.Top + 250
        Else
            Me.Top = KoFormSettei(8, 1)
        End If

        OffsetFormChk = True

        maincad.main_bord.Enabled = True

        ' Only for HiutiChk 1 are the size, the bounds check and the group layout applied; other
        ' values keep the designer layout.
        If HiutiChk = 1 Then
            Me.Width = 205
            Me.Height = 140
            ' Resetting the stored values to 0 makes the next load use the default place too.
            If HyojiGamenW < Me.Width + Me.Left Or HyojiGamenH < Me.Height + Me.Top Or Me.Left < 0 Or Me.Top < 0 Then
                'オフセットフォームの位置が画面外の時
                KoFormSettei(8, 0) = 0
                Me.Left = maincad.Left + 125
                KoFormSettei(8, 1) = 0
                Me.Top = maincad.Top + 250
            End If

            GroupBox1.Visible = True
            GroupBox1.Left = 3
            GroupBox1.Top = 0

            Me.Text = "　平行複写・移動"
            ' Any CopyMoveChk other than 0 or 1 leaves both radio buttons as the designer set
            ' them.
            If CopyMoveChk = 0 Then
                Radio複写.Checked = True
            End If
            If CopyMoveChk = 1 Then
                Radio移動.Checked = True
            End If
            ' One decimal place, e.g. 455 shows as "455.0".
            Text平行距離.Text = Format(Oset, "0.0")
            HojosenYuseiChk = True
        End If

        HeikoHukusyaChk = True

        ' A fresh load counts as not confirmed until OK sets this to 1.
        KKK = 0
    End Sub

    Private Sub OffsetBord_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing

        Dim str As String = ""

        maincad.main_bord.Enabled = True

        HeikoHukusyaChk = False

        OffsetFormChk = False

        '接合部マスタ

        If maincad.Combo接合部ＩＤ一覧.Visible Then
            maincad.Combo接合部ＩＤ一覧.Enabled = True
            maincad.Button部材初期値.Enabled = True

        End If


        '制震の時
        If HiutiChk = 4 Then
            ' This exit also skips the position save below, so KoFormSettei keeps its previous
            ' values for the next load.
            Exit Sub
        End If

        ' KKK is 0 unless the OK button was pressed since load, so menus and tools are re-enabled
        ' only after 終了 or closing without OK.
        If KKK = 0 Then
            maincad.ファイルToolStripMenuItem.Enabled = True
            ' The history menu is enabled only when there are folder entries.
            If KOJIFOLDACount > 0 Then
                maincad.読込履歴ToolStripMenuItem.Enabled = True
            End If
            maincad.編集ToolStripMenuItem.Enabled = True
            maincad.表示ToolStripMenuItem.Enabled = True
            maincad.環境設定ToolStripMenuItem.Enabled = True
            maincad.ヘルプToolStripMenuItem.Enabled = True
            System.Windows.Forms.Application.DoEvents()
            maincad.Panel入力状態.Enabled = True
            maincad.GroupBox1.Enabled = True
            maincad.GroupBox2.Enabled = True
            maincad.ToolStrip1.Enabled = True
            maincad.main_bord.Enabled = True

            maincad.ToolStrip新規作成.Enabled = True
            maincad.ToolStrip開く.Enabled = True
            maincad.ToolStrip保存.Enabled = True
            maincad.ToolStrip標準.Enabled = True
            maincad.ToolStrip拡大１.Enabled = True
            maincad.ToolStrip縮小.Enabled = True
            maincad.ToolStrip拡大２.Enabled = True
            maincad.ToolStrip上移動.Enabled = True
            maincad.ToolStrip下移動.Enabled = True
            maincad.ToolStrip左移動.Enabled = True
            maincad.ToolStrip右移動.Enabled = True
            maincad.ToolStrip概要.Enabled = True
            maincad.ToolStrip１階.Enabled = True
            ' Kaidate 0 enables floor 1 only, 1 adds floor 2, and 2 enables all three floors.
            If Kaidate >= 1 Then maincad.ToolStrip２階.Enabled = True
            If Kaidate = 2 Then maincad.ToolStrip３階.Enabled = True
            maincad.ToolStripヘルプ.Enabled = True
            ' Puts the main window back into select mode.
            maincad.RadioButton選択.Checked = True

        End If


        ' Saved here so the next load reopens at this place, unless the bounds check in the load
        ' finds it off screen.
        KoFormSettei(8, 0) = Me.Left
        KoFormSettei(8, 1) = Me.Top

    End Sub

    Private Sub Button平行移動_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button平行ＯＫ.Click, Button平行キャンセル.Click
        ' Tag 0 is the OK button and 1 is cancel; the tag is read late-bound, and any other value
        ' does nothing.
        If sender.tag = 0 Then
            ' Empty or "0" is ignored without a message; other non-positive text such as "0.0" or
            ' "-5" gives the warning instead.
            If Text平行距離.Text = "" Or Text平行距離.Text = "0" Then
                Exit Sub
            End If
            KKK = 1
            ' Val reads the leading numeric part, so "12abc" gives 12 and is accepted, while "abc"
            ' gives 0 and shows the warning.
            If Val(Text平行距離.Text) > 0 Then
                Oset = Val(Text平行距離.Text)
            Else
                MessageBox.Show("数字として認識できません。", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
        ElseIf sender.tag = 1 Then
            KKK = 0
            ' Only cancel closes the form; OK stores Oset and leaves the dialog open.
            Me.Close()
            Exit Sub

        End If

    End Sub

    ''' <summary>
    ''' The filter checks each key alone, not its position, so text such as "1-2" can still be typed
    ''' and is parsed by Val on OK.
    ''' </summary>
    Private Sub Text数字以外_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text平行距離.KeyPress, Text火打Ｘ距離.KeyPress, Text火打Ｙ距離.KeyPress
        '数字と符号・バックスペース以外の時は、イベントをキャンセルする
        If (e.KeyChar < "0" Or "9" < e.KeyChar) _
          AndAlso e.KeyChar <> vbBack _
          And e.KeyChar <> "." _
          And e.KeyChar <> "-" Then
            e.Handled = True
        End If

    End Sub


    Private Sub Radio複写移動_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Radio複写.Click, Radio移動.Click
        ' Tag "0" is copy and "1" is move, matching CopyMoveChk in the load.
        CopyMoveChk = sender.tag
    End Sub

    Private Sub Text平行距離_Enter(sender As Object, e As EventArgs) Handles Text平行距離.Enter
        'テキストが選択されている状態にする
        Text平行距離.SelectAll()

        ' A mouse click that enters the box would clear the SelectAll on its following MouseDown,
        ' so this flag makes MouseDown select everything again, once.
        If Control.MouseButtons <> Windows.Forms.MouseButtons.None Then
            m_bFlag = True
        End If

    End Sub

    Private Sub Text平行距離_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Text平行距離.MouseDown
        ' Runs at most once per mouse entry, so later clicks can place the caret normally.
        If m_bFlag Then
            Text平行距離.SelectAll()
            m_bFlag = False
        End If
    End Sub
End Class
