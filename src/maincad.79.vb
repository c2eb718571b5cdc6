' Menu, radio-button and geometry handlers on the maincad form, all working on shared form state:
' the current storey Kaisu, the work mode WorkSentakuSyile, and data tables such as HashiraData,
' OukaZaiData, YukaData, Yuka2Data and MensekiData. Most handlers change that state or a control's
' visibility and then call GamenSaihyoji so the drawing matches. The slab handler's delete/create
' routines are followed by ＤＡＴＡ整理, a redraw, 全ライン整理 and, when PointStyle is 2, KohTenSerch. 多角形点内外
' tests the point (WX, WY) against every stored polygon of the storey and records a hit in
' WorkLine. The remaining handlers copy preset values into coefficient and weight text boxes.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System.Math  'ﾗｼﾞｱﾝ計算用
Imports System
Imports System.Drawing


Partial Public Class maincad
    Inherits System.Windows.Forms.Form

#Region "その他処理"
    ''' <summary>
    ''' Raises the joint parameter ID at both ends of every HashiraData row on the current storey
    ''' (columns 12 and 13) to the ID chosen in Setugobuselect. An end is changed only when its
    ''' numeric ID is below the chosen one and is not 201. With nothing chosen, it reopens the ID
    ''' list instead.
    ''' </summary>
    Private Sub 柱接合部パラメータＩＤ変更ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 柱接合部パラメータＩＤ変更ToolStripMenuItem.Click
        Dim i, Kaiten, Setugobu As Integer
        i = 0
        Kaiten = 0
        Setugobu = 0
        ' In work mode 3, a checked RadioButton単柱 is swapped for RadioButton選択 before anything
        ' else runs.
        If WorkSentakuSyile = 3 And RadioButton単柱.Checked = True Then
            RadioButton選択.Checked = True
        End If
        If Setugobuselect = "" Then
            MessageBox.Show("部材リスト表で、接合部パラメータＩＤが、" & vbCr & "選択されていませんので、変更できません。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
            ' The list is rebuilt from Combo柱両端接合パラＩＤ only when it is hidden, and Clear runs
            ' first, so reopening never duplicates entries.
            If Combo接合部ＩＤ一覧.Visible = False Then
                Combo接合部ＩＤ一覧.Items.Clear()
                For i = 0 To Combo柱両端接合パラＩＤ.Items.Count - 1
                    Combo接合部ＩＤ一覧.Items.Add(Combo柱両端接合パラＩＤ.Items(i).ToString)
                Next i
                Combo接合部ＩＤ一覧.Visible = True
                Button部材初期値.Visible = True
                Combo接合部ＩＤ一覧.Enabled = True
                Button部材初期値.Enabled = True
                Setugobuselect = ""
            End If
        Else
            ' The dialog defaults to No (Button2), so pressing Enter leaves the data untouched.
            If MessageBox.Show("部材リスト表で、選択した接合部パラメータＩＤより" & vbCr &
                               "（" & Setugobuselect & "）" & vbCr &
                               "耐力が少ない部分を変更します。" & vbCr & vbCr &
                               "よろしいですか？", "情報", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then

                ' The numeric ID is the text before the first space: a selection starting "7 "
                ' gives Setugobu = 7. The full string, not just the number, is what gets written
                ' into the rows.
                Setugobu = Val(Strings.Left(Setugobuselect, InStr(Setugobuselect, " ", CompareMethod.Binary) - 1))

                For i = 0 To HashiraCount - 1
                    ' Only rows whose storey field matches Kaisu are touched; other storeys keep
                    ' their IDs.
                    If HashiraData(i, 0) = Kaisu Then
                        Kaiten = Val(Strings.Left(HashiraData(i, 12), InStr(HashiraData(i, 12), " ", CompareMethod.Binary) - 1))
                        ' Example with Setugobu = 7: an end holding "5 …" becomes Setugobuselect,
                        ' while ends holding "9 …" or "201 …" are kept.
                        If Kaiten <> 201 And Kaiten < Setugobu Then
                            HashiraData(i, 12) = Setugobuselect
                        End If
                        ' The second end is checked on its own, so one end of a column can be
                        ' raised while the other is left as it was.
                        Kaiten = Val(Strings.Left(HashiraData(i, 13), InStr(HashiraData(i, 13), " ", CompareMethod.Binary) - 1))
                        If Kaiten <> 201 And Kaiten < Setugobu Then
                            HashiraData(i, 13) = Setugobuselect
                        End If
                    End If
                Next i
                GamenSaihyoji()   '画面再表示
            End If
        End If
    End Sub
    ''' <summary>
    ''' Only flips the check mark, with no redraw; other code reads the state at its next drawing
    ''' pass.
    ''' </summary>
    Private Sub 階柱のみ端点ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 階柱のみ端点ToolStripMenuItem.Click
        If 階柱のみ端点ToolStripMenuItem.Checked = True Then
            階柱のみ端点ToolStripMenuItem.Checked = False
        Else
            階柱のみ端点ToolStripMenuItem.Checked = True
        End If

    End Sub
    ''' <summary>
    ''' Flips the check mark and redraws at once so the range line appears or disappears
    ''' immediately.
    ''' </summary>
    Private Sub 表示座標範囲線表示ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 表示座標範囲線表示ToolStripMenuItem.Click
        If 表示座標範囲線表示ToolStripMenuItem.Checked = True Then
            表示座標範囲線表示ToolStripMenuItem.Checked = False
        Else
            表示座標範囲線表示ToolStripMenuItem.Checked = True
        End If
        GamenSaihyoji()   '画面再表示
    End Sub
    ''' <summary>
    ''' Showing the diagonal table hides Combo接合部ＩＤ一覧 and Button部材初期値. Hiding the table brings them
    ''' back, but only when one of the seven floor, wall, brace or damper input modes is active.
    ''' </summary>
    Private Sub 斜部材表示ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 斜部材表示ToolStripMenuItem.Click
        If 斜部材表示ToolStripMenuItem.Checked = True Then
            斜部材表示ToolStripMenuItem.Checked = False
            Panel筋かい表.Visible = False
            If RadioButton床１入力.Checked = True Or RadioButton床２入力.Checked = True _
                Or RadioButton壁１入力.Checked = True Or RadioButton壁２入力.Checked = True _
                Or RadioButton壁３入力.Checked = True Or RadioButton筋違い.Checked = True _
                Or RadioButton制震壁.Checked = True Then
                Combo接合部ＩＤ一覧.Visible = True
                Button部材初期値.Visible = True
                Combo接合部ＩＤ一覧.Enabled = True
                Button部材初期値.Enabled = True
            End If
        Else
            斜部材表示ToolStripMenuItem.Checked = True
            ' Docks the panel to the top-right corner of main_bord by aligning its right edge with
            ' the board's right edge.
            Panel筋かい表.Left = main_bord.Left + main_bord.Width - Panel筋かい表.Width
            Panel筋かい表.Top = main_bord.Top
            Panel筋かい表.Visible = True
            Combo接合部ＩＤ一覧.Visible = False
            Button部材初期値.Visible = False
        End If
        GamenSaihyoji()   '画面再表示
    End Sub
    ''' <summary>
    ''' Builds the storey's slab data automatically. Mode 0 works on YukaData through 床自動作成, mode 13
    ''' on Yuka2Data through 床２自動作成. Any other mode does nothing.
    ''' </summary>
    Private Sub 床版自動作成ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 床版自動作成ToolStripMenuItem.Click
        Dim i, Count1 As Integer
        i = 0
        Count1 = 0

        ' Kaisu = 1 is refused before any mode is checked.
        If Kaisu = 1 Then
            MessageBox.Show("１階は、水平構面の自動作成が、できません。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
        ElseIf WorkSentakuSyile = 0 Then
            Count1 = 0
            ' Counts OukaZaiData rows on the current storey; fewer than four stops the build with
            ' a message.
            For i = 0 To OukaZaiCount - 1
                If OukaZaiData(i, 0) = Kaisu Then
                    Count1 += 1
                End If
            Next i
            If Count1 < 4 Then
                MessageBox.Show("横架材が、４本以上無いので、" & vbCr & "作成できません。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                ' A single existing slab row on this storey is enough to take the replace path;
                ' otherwise control jumps to the plain-create prompt.
                For i = 0 To YukaCount - 1
                    If YukaData(i, 0) = Kaisu Then
                        GoTo YukaAruf
                    End If
                Next i
                GoTo YukaNasif

YukaAruf:
                ' The replace prompt defaults to Yes. It deletes the storey's slabs with
                ' 表示階床削除ＤＡＴＡ整理 before rebuilding so old and new data are not mixed.
                If MessageBox.Show("既に水平構面が配置されています。" & vbCr & vbCr & "削除して、新たに水平構面を自動作成しますか？" & vbCr, "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then
                    表示階床削除ＤＡＴＡ整理()
                    床自動作成()
                    ＤＡＴＡ整理()
                    GamenSaihyoji()
                    全ライン整理()
                    If PointStyle = 2 Then
                        KohTenSerch()
                    End If
                End If
                ' Exit Sub stops execution from running on into the YukaNasif label and asking a
                ' second time.
                Exit Sub

YukaNasif:
                ' The plain-create prompt defaults to No (Button2), unlike the replace prompt.
                If MessageBox.Show("水平構面を自動作成します。" & vbCr & vbCr & "よろしいですか？", "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = System.Windows.Forms.DialogResult.Yes Then
                    床自動作成()
                    ＤＡＴＡ整理()
                    GamenSaihyoji()   '画面再表示
                    全ライン整理()
                    If PointStyle = 2 Then
                        KohTenSerch()
                    End If
                End If
            End If
        ElseIf WorkSentakuSyile = 13 Then
            ' Same flow as mode 0, but it checks Yuka2Data and calls 床２自動作成.
            Count1 = 0
            For i = 0 To OukaZaiCount - 1
                If OukaZaiData(i, 0) = Kaisu Then
                    Count1 += 1
                End If
            Next i
            If Count1 < 4 Then
                MessageBox.Show("横架材が、４本以上無いので、" & vbCr & "作成できません。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                For i = 0 To Yuka2Count - 1
                    If Yuka2Data(i, 0) = Kaisu Then
                        GoTo YukaAruf2
                    End If
                Next i
                GoTo YukaNasif2


YukaAruf2:
                If MessageBox.Show("既に水平構面が配置されています。" & vbCr & vbCr & "削除して、新たに水平構面を自動作成しますか？" & vbCr, "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then
                    表示階床削除ＤＡＴＡ整理()
                    床２自動作成()
                    ＤＡＴＡ整理()
                    GamenSaihyoji()
                    全ライン整理()
                    If PointStyle = 2 Then
                        KohTenSerch()
                    End If
                End If
                ' Exit Sub keeps the replace path from falling through into YukaNasif2.
                Exit Sub
YukaNasif2:
                If MessageBox.Show("水平構面を自動作成します。" & vbCr & vbCr & "よろしいですか？", "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = System.Windows.Forms.DialogResult.Yes Then
                    床２自動作成()
                    ＤＡＴＡ整理()
                    GamenSaihyoji()   '画面再表示
                    全ライン整理()
                    If PointStyle = 2 Then
                        KohTenSerch()
                    End If
                End If
            End If
        End If

    End Sub
    ''' <summary>
    ''' Point-in-polygon test by ray casting, run only in work mode 11. Polygons are taken in turn
    ''' from k = KabeNumber to KobetuMensekiCount. When (WX, WY) lies inside one, WorkLine is set to
    ''' one past the MensekiData row index of that polygon's last vertex, and the search stops.
    ''' </summary>
    Private Sub 多角形点内外()

        Dim i, j, k As Integer
        Dim X10, Y10 As Double

        Dim Counter As Integer

        Dim X4, X5, X6, Y4, Y5, Y6 As Double
        Dim LX1, LX2, LY1, LY2, EPS As Double
        Dim LineABC1, LineABC2, LineABC3, LineABC4, LineABC5, LineABC6, DB As Double
        Dim JQ, JR As Integer
        X10 = 0.0 : Y10 = 0.0 : X6 = 0.0 : Y6 = 0.0 : X5 = 0.0 : Y5 = 0.0 : X4 = 0.0 : Y4 = 0.0

        ' EPS is the tolerance under which the determinant counts as zero, meaning the edge runs
        ' parallel to the ray.
        EPS = 0.000001

        Dim wa, wb As Integer
        wa = 0
        wb = 0
        w = Int(main_bord.Width / scaleFactor)
        wa = Int(-w / 2 - w * GentenX)
        wb = Int(w / 2 - w * GentenX)

        X10 = 0.0
        X6 = 0.0
        Y10 = 0.0
        Y6 = 0.0

        If WorkSentakuSyile = 11 Then

            If MensekiCount > 0 And KobetuMensekiCount > 0 Then

                ' The loop includes KobetuMensekiCount itself, so polygon numbers are checked from
                ' KabeNumber through that count inclusive.
                For k = KabeNumber To KobetuMensekiCount
                    Counter = 0
                    For i = 0 To MensekiCount - 1
                        ' Vertices are the MensekiData rows whose column 8 equals k and column 0
                        ' equals Kaisu, taken in row order. j keeps the last such row and becomes
                        ' the WorkLine result.
                        If MensekiData(i, 8) = k And MensekiData(i, 0) = Kaisu Then
                            aaaX(Counter) = Val(MensekiData(i, 1))
                            aaaY(Counter) = Val(MensekiData(i, 2))
                            j = i
                            Counter += 1
                        End If
                    Next i
                    ' Copying the first vertex to index Counter closes the polygon, so edge JQ
                    ' always runs from vertex JQ to vertex JQ + 1, including the last edge.
                    aaaX(Counter) = aaaX(0)
                    aaaY(Counter) = aaaY(0)

                    ' The ray is horizontal, running from the test point (WX, WY) to X = 100000 at
                    ' the same Y.
                    X10 = WX : Y10 = WY
                    X6 = 100000
                    Y6 = WY

                    LX1 = X6 - X10
                    LY1 = Y6 - Y10

                    ' Each segment is written as A·x + B·y + C = 0 with A = −dy, B = dx and C =
                    ' x1·y2 − x2·y1. Example: from (2,3) to (100000,3), A = 0, B = 99998 and C =
                    ' −299994.
                    LineABC1 = -LY1
                    LineABC2 = LX1
                    LineABC3 = X10 * Y6 - X6 * Y10
                    JR = 0
                    For JQ = 0 To Counter - 1
                        X5 = aaaX(JQ)
                        Y5 = aaaY(JQ)
                        X4 = aaaX(JQ + 1)
                        Y4 = aaaY(JQ + 1)
                        LX2 = X4 - X5
                        LY2 = Y4 - Y5

                        LineABC4 = -LY2
                        LineABC5 = LX2
                        LineABC6 = X5 * Y4 - X4 * Y5

                        ' DB is the determinant of the two line equations. With a horizontal ray
                        ' it is zero for horizontal edges, which are skipped.
                        DB = LineABC1 * LineABC5 - LineABC4 * LineABC2
                        If System.Math.Abs(DB) < EPS Then Continue For
                        ' An edge counts only when one end lies above the ray and the other at or
                        ' below it, so a vertex lying on the ray is counted once.
                        If (aaaY(JQ) > Y10) = (aaaY(JQ + 1) > Y10) Then Continue For
                        ' Cramer's rule gives the crossing, truncated toward zero to one decimal.
                        ' Example: ray (2,3)→(100000,3) and edge (5,0)→(5,10) give DB = 999980, x
                        ' = 4999900 / 999980 = 5 and y = 3. Slot 30 serves as scratch, so it lies
                        ' outside the vertex range only while a polygon has fewer than 30
                        ' vertices.
                        aaaX(30) = Fix((LineABC2 * LineABC6 - LineABC5 * LineABC3) / DB * 10) / 10
                        aaaY(30) = Fix((LineABC4 * LineABC3 - LineABC1 * LineABC6) / DB * 10) / 10
                        ' A vertical edge is tested on Y only. Other edges must hold the crossing
                        ' within both their X and Y spans. Both endpoints are included in either
                        ' direction.
                        If aaaX(JQ) = aaaX(JQ + 1) Then
                            If (aaaY(JQ) <= aaaY(JQ + 1) And aaaY(JQ) <= aaaY(30) And aaaY(30) <= aaaY(JQ + 1)) Then
                            ElseIf (aaaY(JQ) > aaaY(JQ + 1) And aaaY(JQ) >= aaaY(30) And aaaY(30) >= aaaY(JQ + 1)) Then
                            Else
                                Continue For
                            End If
                        Else
                            If (aaaX(JQ) <= aaaX(JQ + 1) And aaaX(JQ) <= aaaX(30) And aaaX(30) <= aaaX(JQ + 1)) Then
                                If (aaaY(JQ) <= aaaY(JQ + 1) And aaaY(JQ) <= aaaY(30) And aaaY(30) <= aaaY(JQ + 1)) Then
                                Else
                                    If (aaaY(JQ) > aaaY(JQ + 1) And aaaY(JQ) >= aaaY(30) And aaaY(30) >= aaaY(JQ + 1)) Then
                                    Else
                                        Continue For
                                    End If
                                End If
                            ElseIf (aaaX(JQ) > aaaX(JQ + 1) And aaaX(JQ) >= aaaX(30) And aaaX(30) >= aaaX(JQ + 1)) Then
                                If (aaaY(JQ) <= aaaY(JQ + 1) And aaaY(JQ) <= aaaY(30) And aaaY(30) <= aaaY(JQ + 1)) Then
                                Else
                                    If (aaaY(JQ) > aaaY(JQ + 1) And aaaY(JQ) >= aaaY(30) And aaaY(30) >= aaaY(JQ + 1)) Then
                                    Else
                                        Continue For
                                    End If
                                End If
                            Else
                                Continue For
                            End If
                        End If

                        ' Only crossings strictly to the right of the test point count, so a
                        ' crossing exactly at WX is ignored.
                        If aaaX(30) > X10 And aaaX(30) < X6 Then
                            JR += 1
                        End If
                    Next JQ

                    ' Odd crossing counts from 1 through 19 mark the point as inside; even counts
                    ' mean outside.
                    If JR = 1 Or JR = 3 Or JR = 5 Or JR = 7 Or JR = 9 Or JR = 11 Or JR = 13 Or JR = 15 Or JR = 17 Or JR = 19 Then
                        ' Exit For stops at the first containing polygon, so with nested or
                        ' overlapping polygons the lowest k wins.
                        WorkLine = j + 1
                        Exit For
                    End If

                Next k
            End If

        End If

    End Sub
#End Region


    ''' <summary>
    ''' Fills the three weight boxes of roof group 1 from ChitairyokuKankyo. Option n (1 to 4) reads
    ''' indices 10 + 3·(n − 1) through 12 + 3·(n − 1); option 2, for example, reads 13, 14 and 15.
    ''' Option 10 leaves the boxes unchanged.
    ''' </summary>
    Private Sub Radio屋根仕上1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
        Radio屋根仕上10.CheckedChanged, Radio屋根仕上11.CheckedChanged, Radio屋根仕上12.CheckedChanged, _
        Radio屋根仕上13.CheckedChanged, Radio屋根仕上14.CheckedChanged
        ' CheckedChanged fires for both the button being cleared and the one being set. The
        ' handler reads whichever button is now checked, so both calls write the same values.
        If Radio屋根仕上11.Checked = True Then
            Text屋根仕上重量11.Text = Format(ChitairyokuKankyo(10), "0.00")
            Text屋根仕上重量12.Text = Format(ChitairyokuKankyo(11), "0.00")
            Text屋根仕上重量13.Text = Format(ChitairyokuKankyo(12), "0.00")
        ElseIf Radio屋根仕上12.Checked = True Then
            Text屋根仕上重量11.Text = Format(ChitairyokuKankyo(13), "0.00")
            Text屋根仕上重量12.Text = Format(ChitairyokuKankyo(14), "0.00")
            Text屋根仕上重量13.Text = Format(ChitairyokuKankyo(15), "0.00")
        ElseIf Radio屋根仕上13.Checked = True Then
            Text屋根仕上重量11.Text = Format(ChitairyokuKankyo(16), "0.00")
            Text屋根仕上重量12.Text = Format(ChitairyokuKankyo(17), "0.00")
            Text屋根仕上重量13.Text = Format(ChitairyokuKankyo(18), "0.00")
        ElseIf Radio屋根仕上14.Checked = True Then
            Text屋根仕上重量11.Text = Format(ChitairyokuKankyo(19), "0.00")
            Text屋根仕上重量12.Text = Format(ChitairyokuKankyo(20), "0.00")
            Text屋根仕上重量13.Text = Format(ChitairyokuKankyo(21), "0.00")
        ElseIf Radio屋根仕上10.Checked = True Then
            Exit Sub
        End If

    End Sub

    ''' <summary>
    ''' Same mapping as roof group 1, written into the group 2 weight boxes from the same
    ''' ChitairyokuKankyo indices.
    ''' </summary>
    Private Sub Radio屋根仕上2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
        Radio屋根仕上20.CheckedChanged, Radio屋根仕上21.CheckedChanged, Radio屋根仕上22.CheckedChanged, _
        Radio屋根仕上23.CheckedChanged, Radio屋根仕上24.CheckedChanged

        If Radio屋根仕上21.Checked = True Then
            Text屋根仕上重量21.Text = Format(ChitairyokuKankyo(10), "0.00")
            Text屋根仕上重量22.Text = Format(ChitairyokuKankyo(11), "0.00")
            Text屋根仕上重量23.Text = Format(ChitairyokuKankyo(12), "0.00")
        ElseIf Radio屋根仕上22.Checked = True Then
            Text屋根仕上重量21.Text = Format(ChitairyokuKankyo(13), "0.00")
            Text屋根仕上重量22.Text = Format(ChitairyokuKankyo(14), "0.00")
            Text屋根仕上重量23.Text = Format(ChitairyokuKankyo(15), "0.00")
        ElseIf Radio屋根仕上23.Checked = True Then
            Text屋根仕上重量21.Text = Format(ChitairyokuKankyo(16), "0.00")
            Text屋根仕上重量22.Text = Format(ChitairyokuKankyo(17), "0.00")
            Text屋根仕上重量23.Text = Format(ChitairyokuKankyo(18), "0.00")
        ElseIf Radio屋根仕上24.Checked = True Then
            Text屋根仕上重量21.Text = Format(ChitairyokuKankyo(19), "0.00")
            Text屋根仕上重量22.Text = Format(ChitairyokuKankyo(20), "0.00")
            Text屋根仕上重量23.Text = Format(ChitairyokuKankyo(21), "0.00")
        ElseIf Radio屋根仕上20.Checked = True Then
            Exit Sub
        End If

    End Sub

    ''' <summary>
    ''' Same mapping as roof group 1, written into the group 3 weight boxes; all three groups share
    ''' indices 10 to 21.
    ''' </summary>
    Private Sub Radio屋根仕上3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
        Radio屋根仕上30.CheckedChanged, Radio屋根仕上31.CheckedChanged, Radio屋根仕上32.CheckedChanged, _
        Radio屋根仕上33.CheckedChanged, Radio屋根仕上34.CheckedChanged

        If Radio屋根仕上31.Checked = True Then
            Text屋根仕上重量31.Text = Format(ChitairyokuKankyo(10), "0.00")
            Text屋根仕上重量32.Text = Format(ChitairyokuKankyo(11), "0.00")
            Text屋根仕上重量33.Text = Format(ChitairyokuKankyo(12), "0.00")
        ElseIf Radio屋根仕上32.Checked = True Then
            Text屋根仕上重量31.Text = Format(ChitairyokuKankyo(13), "0.00")
            Text屋根仕上重量32.Text = Format(ChitairyokuKankyo(14), "0.00")
            Text屋根仕上重量33.Text = Format(ChitairyokuKankyo(15), "0.00")
        ElseIf Radio屋根仕上33.Checked = True Then
            Text屋根仕上重量31.Text = Format(ChitairyokuKankyo(16), "0.00")
            Text屋根仕上重量32.Text = Format(ChitairyokuKankyo(17), "0.00")
            Text屋根仕上重量33.Text = Format(ChitairyokuKankyo(18), "0.00")
        ElseIf Radio屋根仕上34.Checked = True Then
            Text屋根仕上重量31.Text = Format(ChitairyokuKankyo(19), "0.00")
            Text屋根仕上重量32.Text = Format(ChitairyokuKankyo(20), "0.00")
            Text屋根仕上重量33.Text = Format(ChitairyokuKankyo(21), "0.00")
        ElseIf Radio屋根仕上30.Checked = True Then
            Exit Sub
        End If

    End Sub
    ''' <summary>
    ''' Writes a fixed coefficient for slope group 1: options 0 to 4 give 1.00, 1.05, 1.08, 1.12 and
    ''' 1.17. Unlike the finish handlers, option 0 also writes a value.
    ''' </summary>
    Private Sub Radio屋根勾配1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
        Radio屋根勾配10.CheckedChanged, Radio屋根勾配11.CheckedChanged, Radio屋根勾配12.CheckedChanged, _
        Radio屋根勾配13.CheckedChanged, Radio屋根勾配14.CheckedChanged

        If Radio屋根勾配11.Checked = True Then
            Text屋根勾配係数1.Text = "1.05"
        ElseIf Radio屋根勾配12.Checked = True Then
            Text屋根勾配係数1.Text = "1.08"
        ElseIf Radio屋根勾配13.Checked = True Then
            Text屋根勾配係数1.Text = "1.12"
        ElseIf Radio屋根勾配14.Checked = True Then
            Text屋根勾配係数1.Text = "1.17"
        ElseIf Radio屋根勾配10.Checked = True Then
            Text屋根勾配係数1.Text = "1.00"
        End If
    End Sub

    ''' <summary>
    ''' Same fixed slope table as group 1, written into Text屋根勾配係数2.
    ''' </summary>
    Private Sub Radio屋根勾配2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
        Radio屋根勾配20.CheckedChanged, Radio屋根勾配21.CheckedChanged, Radio屋根勾配22.CheckedChanged, _
        Radio屋根勾配23.CheckedChanged, Radio屋根勾配24.CheckedChanged

        If Radio屋根勾配21.Checked = True Then
            Text屋根勾配係数2.Text = "1.05"
        ElseIf Radio屋根勾配22.Checked = True Then
            Text屋根勾配係数2.Text = "1.08"
        ElseIf Radio屋根勾配23.Checked = True Then
            Text屋根勾配係数2.Text = "1.12"
        ElseIf Radio屋根勾配24.Checked = True Then
            Text屋根勾配係数2.Text = "1.17"
        ElseIf Radio屋根勾配20.Checked = True Then
            Text屋根勾配係数2.Text = "1.00"
        End If

    End Sub

    ''' <summary>
    ''' Same fixed slope table as group 1, written into Text屋根勾配係数3.
    ''' </summary>
    Private Sub Radio屋根勾配3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
        Radio屋根勾配30.CheckedChanged, Radio屋根勾配31.CheckedChanged, Radio屋根勾配32.CheckedChanged, _
        Radio屋根勾配33.CheckedChanged, Radio屋根勾配34.CheckedChanged

        If Radio屋根勾配31.Checked = True Then
            Text屋根勾配係数3.Text = "1.05"
        ElseIf Radio屋根勾配32.Checked = True Then
            Text屋根勾配係数3.Text = "1.08"
        ElseIf Radio屋根勾配33.Checked = True Then
            Text屋根勾配係数3.Text = "1.12"
        ElseIf Radio屋根勾配34.Checked = True Then
            Text屋根勾配係数3.Text = "1.17"
        ElseIf Radio屋根勾配30.Checked = True Then
            Text屋根勾配係数3.Text = "1.00"
        End If
    End Sub

    ''' <summary>
    ''' Writes a fixed coefficient for eave group 1: options 0 to 4 give 1.00, 1.20, 1.30, 1.40 and
    ''' 1.50.
    ''' </summary>
    Private Sub Radio軒の出1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
        Radio軒の出10.CheckedChanged, Radio軒の出11.CheckedChanged, Radio軒の出12.CheckedChanged, _
        Radio軒の出13.CheckedChanged, Radio軒の出14.CheckedChanged

        If Radio軒の出10.Checked = True Then
            Text軒の出係数1.Text = "1.00"
        ElseIf Radio軒の出11.Checked = True Then
            Text軒の出係数1.Text = "1.20"
        ElseIf Radio軒の出12.Checked = True Then
            Text軒の出係数1.Text = "1.30"
        ElseIf Radio軒の出13.Checked = True Then
            Text軒の出係数1.Text = "1.40"
        ElseIf Radio軒の出14.Checked = True Then
            Text軒の出係数1.Text = "1.50"
        End If
    End Sub

    ''' <summary>
    ''' Same eave table as group 1, written into Text軒の出係数2.
    ''' </summary>
    Private Sub Radio軒の出2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
        Radio軒の出20.CheckedChanged, Radio軒の出21.CheckedChanged, Radio軒の出22.CheckedChanged, _
        Radio軒の出23.CheckedChanged, Radio軒の出24.CheckedChanged

        If Radio軒の出20.Checked = True Then
            Text軒の出係数2.Text = "1.00"
        ElseIf Radio軒の出21.Checked = True Then
            Text軒の出係数2.Text = "1.20"
        ElseIf Radio軒の出22.Checked = True Then
            Text軒の出係数2.Text = "1.30"
        ElseIf Radio軒の出23.Checked = True Then
            Text軒の出係数2.Text = "1.40"
        ElseIf Radio軒の出24.Checked = True Then
            Text軒の出係数2.Text = "1.50"
        End If
    End Sub

    ''' <summary>
    ''' Same eave table as group 1, written into Text軒の出係数3.
    ''' </summary>
    Private Sub Radio軒の出3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
        Radio軒の出30.CheckedChanged, Radio軒の出31.CheckedChanged, Radio軒の出32.CheckedChanged, _
        Radio軒の出33.CheckedChanged, Radio軒の出34.CheckedChanged

        If Radio軒の出30.Checked = True Then
            Text軒の出係数3.Text = "1.00"
        ElseIf Radio軒の出31.Checked = True Then
            Text軒の出係数3.Text = "1.20"
        ElseIf Radio軒の出32.Checked = True Then
            Text軒の出係数3.Text = "1.30"
        ElseIf Radio軒の出33.Checked = True Then
            Text軒の出係数3.Text = "1.40"
        ElseIf Radio軒の出34.Checked = True Then
            Text軒の出係数3.Text = "1.50"
        End If
    End Sub

End Class
