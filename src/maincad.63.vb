' Applies a typed offset from the move/copy panel when Enter is pressed in either offset box. With
' WorkStyle 0 it adds one guide-line row running from the point PX1,PY1 to that point plus the
' offset. With WorkStyle 4 or 5 it moves or copies the rows held in ItijiData into the guide-line,
' column or beam table, chosen by HojosenYuseiChk and WorkSentakuSyile. A copy is first checked
' against the table's limit by 複写容量超過. Every path that gets past the input checks ends by
' redrawing with GamenSaihyoji, re-enabling ToolStrip1 and hiding Panel属性移動.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.PowerPacks

Partial Public Class maincad
    Inherits System.Windows.Forms.Form

#Region "属性データの移動・複写入力のテキストボックス"

    ''' <summary>
    ''' Shared by the X and Y offset boxes, so Enter in either one applies both values.
    ''' </summary>
    Private Sub Text属性移動Ｘ_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text属性移動Ｙ.KeyDown, Text属性移動Ｘ.KeyDown
        Dim i As Integer
        Dim j As Integer = 0

        ' Only Enter acts; any other key passes through to the text box untouched.
        If e.KeyCode <> Keys.Enter Then Exit Sub

        WX = 0 : WY = 0
        Dim dx As Object = 0
        Dim dy As Object = 0

        ' Val reads the leading number and gives 0 for empty or non-numeric text, and Fix
        ' truncates toward zero at one decimal: "1.27" gives 1.2 and "-1.27" gives -1.2.
        WX = Fix(Val(Text属性移動Ｘ.Text) * 10) / 10
        WY = Fix(Val(Text属性移動Ｙ.Text) * 10) / 10
        ' dx and dy only take part in the all-zero test below; no branch of this handler applies
        ' them.
        dx = Fix(Val(Text属性移動座標Ｘ.Text) * 10) / 10
        dy = Fix(Val(Text属性移動座標Ｙ.Text) * 10) / 10

        ' When all four values are zero the handler leaves with the panel still open and nothing
        ' redrawn, so the user can keep typing.
        If WX = 0 And WY = 0 And dx = 0 And dy = 0 Then
            Exit Sub
        End If
        ' A refused copy also keeps the Enter from reaching 線分等属性移動設定.
        If 複写容量超過() Then
            e.SuppressKeyPress = True
            Exit Sub
        End If

        ' WorkStyle 0 is handled here even for selection kinds 3 and 4, so the later branches only
        ' ever see WorkStyle 4 or 5.
        If (WorkSentakuSyile = 0 Or WorkSentakuSyile = 1 Or WorkSentakuSyile = 3 Or WorkSentakuSyile = 4 Or WorkSentakuSyile = 9 Or WorkSentakuSyile = 10) And WorkStyle = 0 Then
            If ptEnd.X <> -500000 Then
                DrawRubberLine(ptStart, ptEnd)
            End If

            ' The new end point is the start point shifted by the offset: PX1=10, PY1=5, WX=-3,
            ' WY=0 gives PX3=7, PY3=5.
            PX3 = PX1 + WX : PY3 = PY1 + WY
            ' The check comes before any write and also catches a count already past the limit,
            ' so this branch adds rows only up to index 198. On refusal the panel is closed and
            ' the screen redrawn, just as on success.
            If HojosenCount >= 199 Then
                System.Windows.Forms.MessageBox.Show("ＤＡＴＡが、許容値に達しています。", "作図不能", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Exclamation)
                ToolStrip1.Enabled = True
                Panel属性移動.Visible = False
                drawFlag = False
                GamenSaihyoji()
                Exit Sub
            End If

            ' The horizontal test compares the Ys truncated to 0.1, so 5.04 and 5.09 count as
            ' equal, and both stored Ys then take PY1. The smaller X goes first, so the example
            ' above is stored as (7,5)-(10,5).
            If Int(PY1 * 10) / 10 = Int(PY3 * 10) / 10 Then
                If PX1 < PX3 Then
                    ' Int floors, so Int(v*10+0.1)/10 rounds down to a tenth after adding 0.01:
                    ' 5.29999 gives 5.3, absorbing float error just below a tenth, while 12.35
                    ' gives 12.3.
                    HojosenData(HojosenCount, 1) = Int(PX1 * 10 + 0.1) / 10
                    HojosenData(HojosenCount, 2) = Int(PY1 * 10 + 0.1) / 10
                    HojosenData(HojosenCount, 4) = Int(PX3 * 10 + 0.1) / 10
                    HojosenData(HojosenCount, 5) = Int(PY1 * 10 + 0.1) / 10
                Else
                    HojosenData(HojosenCount, 1) = Int(PX3 * 10 + 0.1) / 10
                    HojosenData(HojosenCount, 2) = Int(PY1 * 10 + 0.1) / 10
                    HojosenData(HojosenCount, 4) = Int(PX1 * 10 + 0.1) / 10
                    HojosenData(HojosenCount, 5) = Int(PY1 * 10 + 0.1) / 10
                End If
            ElseIf Int(PX1 * 10) / 10 = Int(PX3 * 10) / 10 Then
                If PY1 < PY3 Then
                    HojosenData(HojosenCount, 1) = Int(PX1 * 10 + 0.1) / 10
                    HojosenData(HojosenCount, 2) = Int(PY1 * 10 + 0.1) / 10
                    HojosenData(HojosenCount, 4) = Int(PX1 * 10 + 0.1) / 10
                    HojosenData(HojosenCount, 5) = Int(PY3 * 10 + 0.1) / 10
                Else
                    HojosenData(HojosenCount, 1) = Int(PX1 * 10 + 0.1) / 10
                    HojosenData(HojosenCount, 2) = Int(PY3 * 10 + 0.1) / 10
                    HojosenData(HojosenCount, 4) = Int(PX1 * 10 + 0.1) / 10
                    HojosenData(HojosenCount, 5) = Int(PY1 * 10 + 0.1) / 10
                End If
            Else
                ' For a slanted line the longer axis sets the order. With PX1=0, PY1=0, WX=2,
                ' WY=-5, |2| < |5| selects Y order; PY1 < PY3 is false, so the row is stored as
                ' (2,-5)-(0,0).
                If Math.Abs(PX1 - PX3) >= Math.Abs(PY1 - PY3) Then
                    If PX1 < PX3 Then
                        HojosenData(HojosenCount, 1) = Int(PX1 * 10 + 0.1) / 10
                        HojosenData(HojosenCount, 2) = Int(PY1 * 10 + 0.1) / 10
                        HojosenData(HojosenCount, 4) = Int(PX3 * 10 + 0.1) / 10
                        HojosenData(HojosenCount, 5) = Int(PY3 * 10 + 0.1) / 10
                    Else
                        HojosenData(HojosenCount, 1) = Int(PX3 * 10 + 0.1) / 10
                        HojosenData(HojosenCount, 2) = Int(PY3 * 10 + 0.1) / 10
                        HojosenData(HojosenCount, 4) = Int(PX1 * 10 + 0.1) / 10
                        HojosenData(HojosenCount, 5) = Int(PY1 * 10 + 0.1) / 10
                    End If
                Else
                    If PY1 < PY3 Then
                        HojosenData(HojosenCount, 1) = Int(PX1 * 10 + 0.1) / 10
                        HojosenData(HojosenCount, 2) = Int(PY1 * 10 + 0.1) / 10
                        HojosenData(HojosenCount, 4) = Int(PX3 * 10 + 0.1) / 10
                        HojosenData(HojosenCount, 5) = Int(PY3 * 10 + 0.1) / 10
                    Else
                        HojosenData(HojosenCount, 1) = Int(PX3 * 10 + 0.1) / 10
                        HojosenData(HojosenCount, 2) = Int(PY3 * 10 + 0.1) / 10
                        HojosenData(HojosenCount, 4) = Int(PX1 * 10 + 0.1) / 10
                        HojosenData(HojosenCount, 5) = Int(PY1 * 10 + 0.1) / 10
                    End If
                End If
            End If

            ' Column 0 takes Kaisu. Columns 3 and 6 to 9 are not written by this branch.
            HojosenData(HojosenCount, 0) = Kaisu
            HojosenCount = HojosenCount + 1
            ' The prompt returns to picking a start point, and the offset boxes are emptied, but
            ' the coordinate boxes keep their text.
            ToolStripStatusLabel1.Text = "　始点を左クリック"
            HozonCHK = True
            ToolStrip戻る.Enabled = True
            戻るToolStripMenuItem.Enabled = True
            drawFlag = False
            Text属性移動Ｘ.Text = ""
            Text属性移動Ｙ.Text = ""

        ElseIf WorkSentakuSyile = 3 And (WorkStyle = 4 Or WorkStyle = 5) Then
            ' A move first wipes every marked row (column 9 = 5) to zero and then calls ＤＡＴＡ整理.
            ' The shifted copies of ItijiData are appended starting at HojosenCount as it stands
            ' when that call returns.
            If WorkStyle = 4 Then
                If HojosenYuseiChk = True Then
                    For i = 0 To HojosenCount - 1
                        If HojosenData(i, 9) = 5 Then
                            For j = 0 To 9
                                HojosenData(i, j) = 0
                            Next j
                        End If
                    Next i
                    ＤＡＴＡ整理()
                    For i = 0 To ItijiDataCount - 1
                        HojosenData(HojosenCount, 0) = ItijiData(i, 0)
                        ' Only columns 1, 2, 4 and 5 are shifted. A held row (1,1)-(4,1) with WX=2
                        ' and WY=0.5 becomes (3,1.5)-(6,1.5). Columns 6 to 9 are zeroed, so
                        ' appended rows carry no mark.
                        HojosenData(HojosenCount, 1) = ItijiData(i, 1) + WX
                        HojosenData(HojosenCount, 2) = ItijiData(i, 2) + WY
                        HojosenData(HojosenCount, 3) = ItijiData(i, 3)
                        HojosenData(HojosenCount, 4) = ItijiData(i, 4) + WX
                        HojosenData(HojosenCount, 5) = ItijiData(i, 5) + WY
                        HojosenData(HojosenCount, 6) = 0
                        HojosenData(HojosenCount, 7) = 0
                        HojosenData(HojosenCount, 8) = 0
                        HojosenData(HojosenCount, 9) = 0
                        HojosenCount = HojosenCount + 1
                    Next i

                Else
                    ' Column rows have 20 columns, with the mark in column 19. Columns 0 to 14 are
                    ' copied and columns 15 to 19 are zeroed.
                    For i = 0 To HashiraCount - 1
                        If HashiraData(i, 19) = 5 Then
                            For j = 0 To 19
                                HashiraData(i, j) = 0
                            Next j
                        End If
                    Next i
                    ＤＡＴＡ整理()
                    For i = 0 To ItijiDataCount - 1
                        HashiraData(HashiraCount, 0) = ItijiData(i, 0)
                        HashiraData(HashiraCount, 1) = ItijiData(i, 1) + WX
                        HashiraData(HashiraCount, 2) = ItijiData(i, 2) + WY
                        HashiraData(HashiraCount, 3) = ItijiData(i, 3)
                        HashiraData(HashiraCount, 4) = ItijiData(i, 4) + WX
                        HashiraData(HashiraCount, 5) = ItijiData(i, 5) + WY
                        HashiraData(HashiraCount, 6) = ItijiData(i, 6)
                        HashiraData(HashiraCount, 7) = ItijiData(i, 7)
                        HashiraData(HashiraCount, 8) = ItijiData(i, 8)
                        HashiraData(HashiraCount, 9) = ItijiData(i, 9)
                        HashiraData(HashiraCount, 10) = ItijiData(i, 10)
                        HashiraData(HashiraCount, 11) = ItijiData(i, 11)
                        HashiraData(HashiraCount, 12) = ItijiData(i, 12)
                        HashiraData(HashiraCount, 13) = ItijiData(i, 13)
                        HashiraData(HashiraCount, 14) = ItijiData(i, 14)
                        HashiraData(HashiraCount, 15) = 0
                        HashiraData(HashiraCount, 16) = 0
                        HashiraData(HashiraCount, 17) = 0
                        HashiraData(HashiraCount, 18) = 0
                        HashiraData(HashiraCount, 19) = 0
                        HashiraCount = HashiraCount + 1
                    Next i

                End If
                If HojosenYuseiChk = True Then
                    ToolStripStatusLabel1.Text = "　移動する補助線をエリアで囲む（左ボタンを押しながらマウスを移動して左ボタンを放す）"
                Else
                    ToolStripStatusLabel1.Text = "　移動する柱をエリアで囲む（左ボタンを押しながらマウスを移動して左ボタンを放す）"
                End If
            ElseIf WorkStyle = 5 Then

                ' A copy keeps the originals and only resets their mark column. The shifted rows
                ' are appended after them, so the table grows by exactly ItijiDataCount, the
                ' amount 複写容量超過 checked before this point.
                If HojosenYuseiChk = True Then
                    For i = 0 To HojosenCount - 1
                        HojosenData(i, 9) = 0
                    Next i
                    For i = 0 To ItijiDataCount - 1
                        HojosenData(HojosenCount, 0) = ItijiData(i, 0)
                        HojosenData(HojosenCount, 1) = ItijiData(i, 1) + WX
                        HojosenData(HojosenCount, 2) = ItijiData(i, 2) + WY
                        HojosenData(HojosenCount, 3) = ItijiData(i, 3)
                        HojosenData(HojosenCount, 4) = ItijiData(i, 4) + WX
                        HojosenData(HojosenCount, 5) = ItijiData(i, 5) + WY
                        HojosenData(HojosenCount, 6) = 0
                        HojosenData(HojosenCount, 7) = 0
                        HojosenData(HojosenCount, 8) = 0
                        HojosenData(HojosenCount, 9) = 0
                        HojosenCount = HojosenCount + 1
                    Next i
                Else
                    ' Same copy step for the column table, clearing the mark in column 19 before
                    ' appending.
                    For i = 0 To HashiraCount - 1
                        HashiraData(i, 19) = 0
                    Next i
                    For i = 0 To ItijiDataCount - 1
                        HashiraData(HashiraCount, 0) = ItijiData(i, 0)
                        HashiraData(HashiraCount, 1) = ItijiData(i, 1) + WX
                        HashiraData(HashiraCount, 2) = ItijiData(i, 2) + WY
                        HashiraData(HashiraCount, 3) = ItijiData(i, 3)
                        HashiraData(HashiraCount, 4) = ItijiData(i, 4) + WX
                        HashiraData(HashiraCount, 5) = ItijiData(i, 5) + WY
                        HashiraData(HashiraCount, 6) = ItijiData(i, 6)
                        HashiraData(HashiraCount, 7) = ItijiData(i, 7)
                        HashiraData(HashiraCount, 8) = ItijiData(i, 8)
                        HashiraData(HashiraCount, 9) = ItijiData(i, 9)
                        HashiraData(HashiraCount, 10) = ItijiData(i, 10)
                        HashiraData(HashiraCount, 11) = ItijiData(i, 11)
                        HashiraData(HashiraCount, 12) = ItijiData(i, 12)
                        HashiraData(HashiraCount, 13) = ItijiData(i, 13)
                        HashiraData(HashiraCount, 14) = ItijiData(i, 14)
                        HashiraData(HashiraCount, 15) = 0
                        HashiraData(HashiraCount, 16) = 0
                        HashiraData(HashiraCount, 17) = 0
                        HashiraData(HashiraCount, 18) = 0
                        HashiraData(HashiraCount, 19) = 0
                        HashiraCount = HashiraCount + 1
                    Next i

                End If
                ' The prompt asks for the next area to enclose, so another move or copy can follow
                ' without reopening a mode.
                If HojosenYuseiChk = True Then
                    ToolStripStatusLabel1.Text = "　複写する補助線をエリアで囲む（左ボタンを押しながらマウスを移動して左ボタンを放す）"
                Else
                    ToolStripStatusLabel1.Text = "　複写する柱をエリアで囲む（左ボタンを押しながらマウスを移動して左ボタンを放す）"
                End If
            End If
            HozonCHK = True : drawFlag = False
            ' IdoHukusyaChk is cleared together with drawFlag once the rows have been written.
            IdoHukusyaChk = False
            ' The typed values stay in the boxes, so the CR's KeyPress must not move or copy again.
            e.SuppressKeyPress = True
            ToolStrip戻る.Enabled = True
            戻るToolStripMenuItem.Enabled = True

        ElseIf WorkSentakuSyile = 4 And (WorkStyle = 4 Or WorkStyle = 5) Then
            ' Same move and copy handling as the column branch, but when HojosenYuseiChk is off it
            ' works on OukaZaiData.
            If WorkStyle = 4 Then
                If HojosenYuseiChk = True Then
                    For i = 0 To HojosenCount - 1
                        If HojosenData(i, 9) = 5 Then
                            For j = 0 To 9
                                HojosenData(i, j) = 0
                            Next j
                        End If
                    Next i
                    ＤＡＴＡ整理()
                    For i = 0 To ItijiDataCount - 1
                        HojosenData(HojosenCount, 0) = ItijiData(i, 0)
                        HojosenData(HojosenCount, 1) = ItijiData(i, 1) + WX
                        HojosenData(HojosenCount, 2) = ItijiData(i, 2) + WY
                        HojosenData(HojosenCount, 3) = ItijiData(i, 3)
                        HojosenData(HojosenCount, 4) = ItijiData(i, 4) + WX
                        HojosenData(HojosenCount, 5) = ItijiData(i, 5) + WY
                        HojosenData(HojosenCount, 6) = 0
                        HojosenData(HojosenCount, 7) = 0
                        HojosenData(HojosenCount, 8) = 0
                        HojosenData(HojosenCount, 9) = 0
                        HojosenCount = HojosenCount + 1
                    Next i
                Else
                    ' Beam rows also mark selection in column 19. They are wiped to zero before
                    ' ＤＡＴＡ整理 runs and the shifted rows are appended.
                    For i = 0 To OukaZaiCount - 1
                        If OukaZaiData(i, 19) = 5 Then
                            For j = 0 To 19
                                OukaZaiData(i, j) = 0
                            Next j
                        End If
                    Next i
                    ＤＡＴＡ整理()
                    For i = 0 To ItijiDataCount - 1
                        OukaZaiData(OukaZaiCount, 0) = ItijiData(i, 0)
                        OukaZaiData(OukaZaiCount, 1) = ItijiData(i, 1) + WX
                        OukaZaiData(OukaZaiCount, 2) = ItijiData(i, 2) + WY
                        OukaZaiData(OukaZaiCount, 3) = ItijiData(i, 3)
                        OukaZaiData(OukaZaiCount, 4) = ItijiData(i, 4) + WX
                        OukaZaiData(OukaZaiCount, 5) = ItijiData(i, 5) + WY
                        OukaZaiData(OukaZaiCount, 6) = ItijiData(i, 6)
                        OukaZaiData(OukaZaiCount, 7) = ItijiData(i, 7)
                        OukaZaiData(OukaZaiCount, 8) = ItijiData(i, 8)
                        OukaZaiData(OukaZaiCount, 9) = ItijiData(i, 9)
                        OukaZaiData(OukaZaiCount, 10) = ItijiData(i, 10)
                        OukaZaiData(OukaZaiCount, 11) = ItijiData(i, 11)
                        OukaZaiData(OukaZaiCount, 12) = ItijiData(i, 12)
                        OukaZaiData(OukaZaiCount, 13) = ItijiData(i, 13)
                        OukaZaiData(OukaZaiCount, 14) = ItijiData(i, 14)
                        OukaZaiData(OukaZaiCount, 15) = 0
                        OukaZaiData(OukaZaiCount, 16) = 0
                        OukaZaiData(OukaZaiCount, 17) = 0
                        OukaZaiData(OukaZaiCount, 18) = 0
                        OukaZaiData(OukaZaiCount, 19) = 0
                        OukaZaiCount = OukaZaiCount + 1
                    Next i
                End If
                If HojosenYuseiChk = True Then
                    ToolStripStatusLabel1.Text = "　移動する補助線をエリアで囲む（左ボタンを押しながらマウスを移動して左ボタンを放す）"
                Else
                    ToolStripStatusLabel1.Text = "　移動する横架材をエリアで囲む（左ボタンを押しながらマウスを移動して左ボタンを放す）"
                End If
            ElseIf WorkStyle = 5 Then
                If HojosenYuseiChk = True Then
                    For i = 0 To HojosenCount - 1
                        HojosenData(i, 9) = 0
                    Next i
                    For i = 0 To ItijiDataCount - 1
                        HojosenData(HojosenCount, 0) = ItijiData(i, 0)
                        HojosenData(HojosenCount, 1) = ItijiData(i, 1) + WX
                        HojosenData(HojosenCount, 2) = ItijiData(i, 2) + WY
                        HojosenData(HojosenCount, 3) = ItijiData(i, 3)
                        HojosenData(HojosenCount, 4) = ItijiData(i, 4) + WX
                        HojosenData(HojosenCount, 5) = ItijiData(i, 5) + WY
                        HojosenData(HojosenCount, 6) = 0
                        HojosenData(HojosenCount, 7) = 0
                        HojosenData(HojosenCount, 8) = 0
                        HojosenData(HojosenCount, 9) = 0
                        HojosenCount = HojosenCount + 1
                    Next i
                Else
                    ' For a beam copy the originals stay with their column 19 reset, and the new
                    ' rows follow at OukaZaiCount.
                    For i = 0 To OukaZaiCount - 1
                        OukaZaiData(i, 19) = 0
                    Next i
                    For i = 0 To ItijiDataCount - 1
                        OukaZaiData(OukaZaiCount, 0) = ItijiData(i, 0)
                        OukaZaiData(OukaZaiCount, 1) = ItijiData(i, 1) + WX
                        OukaZaiData(OukaZaiCount, 2) = ItijiData(i, 2) + WY
                        OukaZaiData(OukaZaiCount, 3) = ItijiData(i, 3)
                        OukaZaiData(OukaZaiCount, 4) = ItijiData(i, 4) + WX
                        OukaZaiData(OukaZaiCount, 5) = ItijiData(i, 5) + WY
                        OukaZaiData(OukaZaiCount, 6) = ItijiData(i, 6)
                        OukaZaiData(OukaZaiCount, 7) = ItijiData(i, 7)
                        OukaZaiData(OukaZaiCount, 8) = ItijiData(i, 8)
                        OukaZaiData(OukaZaiCount, 9) = ItijiData(i, 9)
                        OukaZaiData(OukaZaiCount, 10) = ItijiData(i, 10)
                        OukaZaiData(OukaZaiCount, 11) = ItijiData(i, 11)
                        OukaZaiData(OukaZaiCount, 12) = ItijiData(i, 12)
                        OukaZaiData(OukaZaiCount, 13) = ItijiData(i, 13)
                        OukaZaiData(OukaZaiCount, 14) = ItijiData(i, 14)
                        OukaZaiData(OukaZaiCount, 15) = 0
                        OukaZaiData(OukaZaiCount, 16) = 0
                        OukaZaiData(OukaZaiCount, 17) = 0
                        OukaZaiData(OukaZaiCount, 18) = 0
                        OukaZaiData(OukaZaiCount, 19) = 0
                        OukaZaiCount = OukaZaiCount + 1
                    Next i
                End If
                If HojosenYuseiChk = True Then
                    ToolStripStatusLabel1.Text = "　複写する補助線をエリアで囲む（左ボタンを押しながらマウスを移動して左ボタンを放す）"
                Else
                    ToolStripStatusLabel1.Text = "　複写する横架材をエリアで囲む（左ボタンを押しながらマウスを移動して左ボタンを放す）"
                End If
            End If
            HozonCHK = True : drawFlag = False
            IdoHukusyaChk = False
            ' Suppressed for the same reason as in the column branch: the typed values stay in the
            ' boxes.
            e.SuppressKeyPress = True
            ToolStrip戻る.Enabled = True
            戻るToolStripMenuItem.Enabled = True
        End If
        ' Reached after every branch, and also when none matched (for example WorkSentakuSyile 2
        ' with WorkStyle 4). In that case the screen is still redrawn and the panel closed without
        ' any data change.
        GamenSaihyoji()
        ToolStrip1.Enabled = True
        Panel属性移動.Visible = False
    End Sub

    ''' <summary>
    ''' True, after the limit message, when a copy (WorkStyle 5) of the ItijiDataCount rows held
    ''' would take the table of the kind past its limit: 199 guide lines, 800 beams, else 500.
    ''' </summary>
    Private Function 複写容量超過() As Boolean
        Dim cnt, n As Integer
        ' Moves and single-line adds pass unchecked here. The WorkStyle 0 branch applies its own
        ' 199 test.
        If WorkStyle <> 5 Then Return False
        種別データ(cnt, HojosenYuseiChk)
        ' HojosenYuseiChk is tested before WorkSentakuSyile, so guide lines get the 199 limit
        ' whatever the selection kind.
        If HojosenYuseiChk Then
            n = 199
        ElseIf WorkSentakuSyile = 4 Then
            n = 800
        Else
            n = 500
        End If
        ' Reaching the limit exactly is allowed. With n=199 and cnt=190, copying 9 rows (total
        ' 199) passes, but 10 rows (total 200) are refused.
        If cnt + ItijiDataCount <= n Then Return False
        ' The message is shown here, so the caller only suppresses the key and leaves. The panel
        ' stays open with the typed offset kept.
        MessageBox.Show("ＤＡＴＡが、許容値に達しています。", "作図不能", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Return True
    End Function
#End Region
End Class
