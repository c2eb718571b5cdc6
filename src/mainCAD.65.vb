' Applies the offset typed into the 属性移動 panel to the drawing data, then redraws the screen and
' hides the panel. Four text boxes are read and truncated to one decimal. WorkSentakuSyile and
' WorkStyle together pick one path. With WorkStyle 0 a single HojosenData row is added from
' (PX1,PY1) to that point shifted by (WX,WY). With selection 3 or 4 and WorkStyle 4 or 5, the rows
' in ItijiData are appended, shifted, to HojosenData, HashiraData or OukaZaiData, and WorkStyle 4
' first clears the rows flagged 5. Selection 0 or 13 with WorkStyle 4 or 5 is handed to 水平構面移動複写.
Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    Private Sub 線分等属性移動設定()
        Dim Ｙ, Ｘ As Integer
        Dim Pvx As Object
        Dim Pvy As Object

        WX = 0
        WY = 0
        Pvx = 0
        Pvy = 0

        ' Val reads only the leading number of the text, so text that does not start with a number
        ' gives 0. Multiplying by 10, applying Fix and dividing by 10 truncates toward zero at one
        ' decimal: "12.37" gives 12.3 and "-12.37" gives -12.3. WX and WY are class-level and
        ' supply the shift used by every branch below.
        WX = Fix(Val(Me.Text属性移動Ｘ.Text) * 10) / 10
        WY = Fix(Val(Me.Text属性移動Ｙ.Text) * 10) / 10
        ' Pvx and Pvy take part only in the all-zero test that follows. Nothing later in this
        ' method reads them.
        Pvx = Fix(Val(Me.Text属性移動座標Ｘ.Text) * 10) / 10
        Pvy = Fix(Val(Me.Text属性移動座標Ｙ.Text) * 10) / 10

        ' When all four boxes are zero, nothing is added and the method leaves here. The panel
        ' then stays visible and the screen is not redrawn, because the closing steps at the end
        ' are skipped.
        If WX = 0 And WY = 0 And Pvx = 0 And Pvy = 0 Then
            Exit Sub
        End If
        ' The capacity check runs before any branch is chosen. When 複写容量超過 returns True, the
        ' method leaves with no data changed and skips the closing redraw in the same way.
        If 複写容量超過() Then Exit Sub

        ' This is the single-line case. Selections 3 and 4 reach it only with WorkStyle 0, because
        ' the later branches for those selections require WorkStyle 4 or 5. Selection 0 with
        ' WorkStyle 4 or 5 falls through to the last branch.
        If (WorkSentakuSyile = 0 Or WorkSentakuSyile = 1 Or WorkSentakuSyile = 3 Or WorkSentakuSyile = 4 Or WorkSentakuSyile = 9 Or WorkSentakuSyile = 10 Or WorkSentakuSyile = 11) And WorkStyle = 0 Then
            '属性移動
            If ptEnd.X <> -500000 Then
                ' The rubber line is redrawn between ptStart and ptEnd unless ptEnd.X holds
                ' -500000.
                DrawRubberLine(ptStart, ptEnd)
            End If

            ' The new end point is the start point shifted by the typed offset. For example, PX1 =
            ' 100 and WX = 25.5 give PX3 = 125.5.
            PX3 = PX1 + WX
            PY3 = PY1 + WY
            ' The check also catches a count already past the limit, so this branch stores no row
            ' at index 199 or above. When the limit is reached, the panel closes, drawing stops and
            ' the screen is redrawn before leaving.
            If HojosenCount >= 199 Then
                MessageBox.Show("ＤＡＴＡが、許容値に達しています。", "作図不能", MessageBoxButtons.OK,
                                    MessageBoxIcon.Exclamation)
                ToolStrip1.Enabled = True
                Panel属性移動.Visible = False
                drawFlag = False
                GamenSaihyoji()
                Exit Sub

            Else
                ' The horizontal test compares Y values floored to one decimal. PY1 = 5.04 and PY3
                ' = 5.09 both floor to 5, so the line counts as horizontal, and both stored Y
                ' values are taken from PY1.
                If (Int(PY1 * 10) / 10 = Int(PY3 * 10) / 10) Then
                    If PX1 < PX3 Then
                        ' Each stored value is Int(v*10 + 0.1)/10. The added 0.1 keeps a value
                        ' such as 12.3, held just under 123 after scaling, from dropping to 12.2.
                        ' Meanwhile 12.37 gives 123.8, which floors to 123, stored as 12.3. On a
                        ' horizontal line the smaller X is stored first.
                        HojosenData(HojosenCount, 1) = Int((PX1 * 10) + 0.1) / 10
                        HojosenData(HojosenCount, 2) = Int((PY1 * 10) + 0.1) / 10
                        HojosenData(HojosenCount, 4) = Int((PX3 * 10) + 0.1) / 10
                        HojosenData(HojosenCount, 5) = Int((PY1 * 10) + 0.1) / 10
                    Else
                        HojosenData(HojosenCount, 1) = Int((PX3 * 10) + 0.1) / 10
                        HojosenData(HojosenCount, 2) = Int((PY1 * 10) + 0.1) / 10
                        HojosenData(HojosenCount, 4) = Int((PX1 * 10) + 0.1) / 10
                        HojosenData(HojosenCount, 5) = Int((PY1 * 10) + 0.1) / 10
                    End If
                Else
                    ' The vertical test uses the same one-decimal floor on X. Both stored X values
                    ' come from PX1, and the smaller Y is stored first.
                    If (Int(PX1 * 10) / 10 = Int(PX3 * 10) / 10) Then
                        If PY1 < PY3 Then
                            HojosenData(HojosenCount, 1) = Int((PX1 * 10) + 0.1) / 10
                            HojosenData(HojosenCount, 2) = Int((PY1 * 10) + 0.1) / 10
                            HojosenData(HojosenCount, 4) = Int((PX1 * 10) + 0.1) / 10
                            HojosenData(HojosenCount, 5) = Int((PY3 * 10) + 0.1) / 10
                        Else
                            HojosenData(HojosenCount, 1) = Int((PX1 * 10) + 0.1) / 10
                            HojosenData(HojosenCount, 2) = Int((PY3 * 10) + 0.1) / 10
                            HojosenData(HojosenCount, 4) = Int((PX1 * 10) + 0.1) / 10
                            HojosenData(HojosenCount, 5) = Int((PY1 * 10) + 0.1) / 10
                        End If

                    Else
                        ' For a sloped line, the axis with the larger span decides which end is
                        ' stored first, and a tie goes to X. For example, (0,0) to (3,-5) has |dx|
                        ' 3 < |dy| 5 and PY1 is not below PY3, so the start is stored as (3,-5)
                        ' and the end as (0,0).
                        If Math.Abs((PX1 - PX3)) >= Math.Abs((PY1 - PY3)) Then
                            If PX1 < PX3 Then
                                HojosenData(HojosenCount, 1) = Int((PX1 * 10) + 0.1) / 10
                                HojosenData(HojosenCount, 2) = Int((PY1 * 10) + 0.1) / 10
                                HojosenData(HojosenCount, 4) = Int((PX3 * 10) + 0.1) / 10
                                HojosenData(HojosenCount, 5) = Int((PY3 * 10) + 0.1) / 10
                            Else
                                HojosenData(HojosenCount, 1) = Int((PX3 * 10) + 0.1) / 10
                                HojosenData(HojosenCount, 2) = Int((PY3 * 10) + 0.1) / 10
                                HojosenData(HojosenCount, 4) = Int((PX1 * 10) + 0.1) / 10
                                HojosenData(HojosenCount, 5) = Int((PY1 * 10) + 0.1) / 10
                            End If
                        Else
                            If PY1 < PY3 Then
                                HojosenData(HojosenCount, 1) = Int((PX1 * 10) + 0.1) / 10
                                HojosenData(HojosenCount, 2) = Int((PY1 * 10) + 0.1) / 10
                                HojosenData(HojosenCount, 4) = Int((PX3 * 10) + 0.1) / 10
                                HojosenData(HojosenCount, 5) = Int((PY3 * 10) + 0.1) / 10
                            Else
                                HojosenData(HojosenCount, 1) = Int((PX3 * 10) + 0.1) / 10
                                HojosenData(HojosenCount, 2) = Int((PY3 * 10) + 0.1) / 10
                                HojosenData(HojosenCount, 4) = Int((PX1 * 10) + 0.1) / 10
                                HojosenData(HojosenCount, 5) = Int((PY1 * 10) + 0.1) / 10
                            End If
                        End If
                    End If
                End If
                ' Column 0 takes Kaisu. Columns 3 and 6 to 9 of this row are not written in this
                ' branch.
                HojosenData(HojosenCount, 0) = Kaisu

                ' The count is raised only after every column of the row has been written, so
                ' HojosenCount - 1 is the index of the new row.
                HojosenCount = HojosenCount + 1
                Me.ToolStripStatusLabel1.Text = "　始点を左クリック"
                HozonCHK = True

                ToolStrip戻る.Enabled = True
                戻るToolStripMenuItem.Enabled = True
                ToolStrip1.Enabled = True
                drawFlag = False
                ' Only the offset boxes are cleared. The coordinate boxes keep their text for the
                ' next call.
                Text属性移動Ｘ.Text = ""
                Text属性移動Ｙ.Text = ""

            End If

        ElseIf WorkSentakuSyile = 3 And (WorkStyle = 4 Or WorkStyle = 5) Then
            ' WorkStyle 4 acts as a move. Rows whose flag column holds 5 are zeroed in every
            ' column, ＤＡＴＡ整理 is called, and then each of the ItijiDataCount rows in ItijiData is
            ' appended shifted by (WX,WY). The zeroing comes before the call, and the append loop
            ' reads ItijiDataCount only after it.
            If WorkStyle = 4 Then
                ' HojosenYuseiChk picks HojosenData, with 10 columns and the flag in column 9.
                ' Otherwise HashiraData is used, with 20 columns and the flag in column 19.
                If HojosenYuseiChk = True Then
                    For Ｙ = 0 To HojosenCount - 1
                        If HojosenData(Ｙ, 9) = 5 Then
                            For Ｘ = 0 To 9
                                HojosenData(Ｙ, Ｘ) = 0
                            Next
                        End If
                    Next
                    Call ＤＡＴＡ整理()
                    For Ｙ = 0 To ItijiDataCount - 1
                        HojosenData(HojosenCount, 0) = ItijiData(Ｙ, 0)
                        ' Only the coordinate columns 1, 2, 4 and 5 are shifted. For example, an
                        ' ItijiData row with 100, 50, 200, 50 in those columns and an offset of
                        ' (10.5, -3) is appended as 110.5, 47, 210.5, 47. The sums are not rounded
                        ' again, unlike the single-line branch.
                        HojosenData(HojosenCount, 1) = ItijiData(Ｙ, 1) + WX
                        HojosenData(HojosenCount, 2) = ItijiData(Ｙ, 2) + WY
                        HojosenData(HojosenCount, 3) = ItijiData(Ｙ, 3)
                        HojosenData(HojosenCount, 4) = ItijiData(Ｙ, 4) + WX
                        HojosenData(HojosenCount, 5) = ItijiData(Ｙ, 5) + WY
                        ' Columns 6 to 9 of each appended row are zeroed, so the new rows never
                        ' carry the flag value 5 in column 9.
                        HojosenData(HojosenCount, 6) = 0
                        HojosenData(HojosenCount, 7) = 0
                        HojosenData(HojosenCount, 8) = 0
                        HojosenData(HojosenCount, 9) = 0
                        HojosenCount = HojosenCount + 1
                    Next
                Else
                    ' This path is the same as the HojosenData path above but uses HashiraData.
                    ' Rows with 5 in column 19 are cleared across all 20 columns.
                    For Ｙ = 0 To HashiraCount - 1
                        If HashiraData(Ｙ, 19) = 5 Then
                            For Ｘ = 0 To 19
                                HashiraData(Ｙ, Ｘ) = 0
                            Next
                        End If
                    Next
                    Call ＤＡＴＡ整理()
                    For Ｙ = 0 To ItijiDataCount - 1
                        HashiraData(HashiraCount, 0) = ItijiData(Ｙ, 0)
                        HashiraData(HashiraCount, 1) = ItijiData(Ｙ, 1) + WX
                        HashiraData(HashiraCount, 2) = ItijiData(Ｙ, 2) + WY
                        HashiraData(HashiraCount, 3) = ItijiData(Ｙ, 3)
                        HashiraData(HashiraCount, 4) = ItijiData(Ｙ, 4) + WX
                        HashiraData(HashiraCount, 5) = ItijiData(Ｙ, 5) + WY
                        ' Columns 6 to 14 are copied unchanged from ItijiData. Columns 15 to 19,
                        ' including the flag column 19, start at zero in the appended row.
                        HashiraData(HashiraCount, 6) = ItijiData(Ｙ, 6)
                        HashiraData(HashiraCount, 7) = ItijiData(Ｙ, 7)
                        HashiraData(HashiraCount, 8) = ItijiData(Ｙ, 8)
                        HashiraData(HashiraCount, 9) = ItijiData(Ｙ, 9)
                        HashiraData(HashiraCount, 10) = ItijiData(Ｙ, 10)
                        HashiraData(HashiraCount, 11) = ItijiData(Ｙ, 11)
                        HashiraData(HashiraCount, 12) = ItijiData(Ｙ, 12)
                        HashiraData(HashiraCount, 13) = ItijiData(Ｙ, 13)
                        HashiraData(HashiraCount, 14) = ItijiData(Ｙ, 14)
                        HashiraData(HashiraCount, 15) = 0
                        HashiraData(HashiraCount, 16) = 0
                        HashiraData(HashiraCount, 17) = 0
                        HashiraData(HashiraCount, 18) = 0
                        HashiraData(HashiraCount, 19) = 0

                        HashiraCount = HashiraCount + 1
                    Next
                End If
                ' The status prompt asks for the next area selection of the same kind of item, so
                ' another move can follow at once.
                If HojosenYuseiChk = True Then
                    Me.ToolStripStatusLabel1.Text = "　移動する補助線をエリアで囲む（左ボタンを押しながらマウスを移動して左ボタンを放す）"
                Else
                    Me.ToolStripStatusLabel1.Text = "　移動する柱をエリアで囲む（左ボタンを押しながらマウスを移動して左ボタンを放す）"
                End If
            ElseIf WorkStyle = 5 Then
                ' WorkStyle 5 acts as a copy. The original rows stay in place and only their flag
                ' column is reset to 0. The shifted ItijiData rows are then appended after them,
                ' and ＤＡＴＡ整理 is not called on this path.
                If HojosenYuseiChk = True Then
                    For Ｙ = 0 To HojosenCount - 1
                        HojosenData(Ｙ, 9) = 0  'これだけの処理に。他は当たり前
                    Next
                    For Ｙ = 0 To ItijiDataCount - 1
                        HojosenData(HojosenCount, 0) = ItijiData(Ｙ, 0)
                        HojosenData(HojosenCount, 1) = ItijiData(Ｙ, 1) + WX
                        HojosenData(HojosenCount, 2) = ItijiData(Ｙ, 2) + WY
                        HojosenData(HojosenCount, 3) = ItijiData(Ｙ, 3)
                        HojosenData(HojosenCount, 4) = ItijiData(Ｙ, 4) + WX
                        HojosenData(HojosenCount, 5) = ItijiData(Ｙ, 5) + WY
                        HojosenData(HojosenCount, 6) = 0
                        HojosenData(HojosenCount, 7) = 0
                        HojosenData(HojosenCount, 8) = 0
                        HojosenData(HojosenCount, 9) = 0
                        HojosenCount = HojosenCount + 1
                    Next
                Else
                    For Ｙ = 0 To HashiraCount - 1
                        ' The flag column 19 of every HashiraData row is cleared before the
                        ' shifted copies are appended at HashiraCount.
                        HashiraData(Ｙ, 19) = 0
                    Next
                    For Ｙ = 0 To ItijiDataCount - 1
                        HashiraData(HashiraCount, 0) = ItijiData(Ｙ, 0)
                        HashiraData(HashiraCount, 1) = ItijiData(Ｙ, 1) + WX
                        HashiraData(HashiraCount, 2) = ItijiData(Ｙ, 2) + WY
                        HashiraData(HashiraCount, 3) = ItijiData(Ｙ, 3)
                        HashiraData(HashiraCount, 4) = ItijiData(Ｙ, 4) + WX
                        HashiraData(HashiraCount, 5) = ItijiData(Ｙ, 5) + WY
                        HashiraData(HashiraCount, 6) = ItijiData(Ｙ, 6)
                        HashiraData(HashiraCount, 7) = ItijiData(Ｙ, 7)
                        HashiraData(HashiraCount, 8) = ItijiData(Ｙ, 8)
                        HashiraData(HashiraCount, 9) = ItijiData(Ｙ, 9)
                        HashiraData(HashiraCount, 10) = ItijiData(Ｙ, 10)
                        HashiraData(HashiraCount, 11) = ItijiData(Ｙ, 11)
                        HashiraData(HashiraCount, 12) = ItijiData(Ｙ, 12)
                        HashiraData(HashiraCount, 13) = ItijiData(Ｙ, 13)
                        HashiraData(HashiraCount, 14) = ItijiData(Ｙ, 14)
                        HashiraData(HashiraCount, 15) = 0
                        HashiraData(HashiraCount, 16) = 0
                        HashiraData(HashiraCount, 17) = 0
                        HashiraData(HashiraCount, 18) = 0
                        HashiraData(HashiraCount, 19) = 0

                        HashiraCount = HashiraCount + 1
                    Next
                End If
                If HojosenYuseiChk = True Then
                    ' This prompt differs from the move prompt only in the verb.
                    Me.ToolStripStatusLabel1.Text = "　複写する補助線をエリアで囲む（左ボタンを押しながらマウスを移動して左ボタンを放す）"
                Else
                    Me.ToolStripStatusLabel1.Text = "　複写する柱をエリアで囲む（左ボタンを押しながらマウスを移動して左ボタンを放す）"
                End If
            End If
            ' These flags are set after both the move path and the copy path. Setting
            ' IdoHukusyaChk to False ends the pending move or copy, and the undo controls are
            ' turned on.
            HozonCHK = True
            drawFlag = False
            IdoHukusyaChk = False

            ToolStrip戻る.Enabled = True
            戻るToolStripMenuItem.Enabled = True
            ToolStrip1.Enabled = True

        ElseIf WorkSentakuSyile = 4 And (WorkStyle = 4 Or WorkStyle = 5) Then
            ' The selection-4 branch repeats the selection-3 logic. The only change is that
            ' OukaZaiData and OukaZaiCount replace HashiraData and HashiraCount when
            ' HojosenYuseiChk is False.
            If WorkStyle = 4 Then
                If HojosenYuseiChk = True Then
                    For Ｙ = 0 To HojosenCount - 1
                        If HojosenData(Ｙ, 9) = 5 Then
                            For Ｘ = 0 To 9
                                HojosenData(Ｙ, Ｘ) = 0
                            Next
                        End If
                    Next
                    Call ＤＡＴＡ整理()
                    For Ｙ = 0 To ItijiDataCount - 1
                        HojosenData(HojosenCount, 0) = ItijiData(Ｙ, 0)
                        HojosenData(HojosenCount, 1) = ItijiData(Ｙ, 1) + WX
                        HojosenData(HojosenCount, 2) = ItijiData(Ｙ, 2) + WY
                        HojosenData(HojosenCount, 3) = ItijiData(Ｙ, 3)
                        HojosenData(HojosenCount, 4) = ItijiData(Ｙ, 4) + WX
                        HojosenData(HojosenCount, 5) = ItijiData(Ｙ, 5) + WY
                        HojosenData(HojosenCount, 6) = 0
                        HojosenData(HojosenCount, 7) = 0
                        HojosenData(HojosenCount, 8) = 0
                        HojosenData(HojosenCount, 9) = 0
                        HojosenCount = HojosenCount + 1
                    Next
                Else
                    ' Rows of OukaZaiData with 5 in column 19 are zeroed in all 20 columns before
                    ' ＤＡＴＡ整理 is called and the shifted rows are appended.
                    For Ｙ = 0 To OukaZaiCount - 1
                        If OukaZaiData(Ｙ, 19) = 5 Then
                            For Ｘ = 0 To 19
                                OukaZaiData(Ｙ, Ｘ) = 0
                            Next
                        End If

                    Next
                    Call ＤＡＴＡ整理()
                    For Ｙ = 0 To ItijiDataCount - 1
                        OukaZaiData(OukaZaiCount, 0) = ItijiData(Ｙ, 0)
                        OukaZaiData(OukaZaiCount, 1) = ItijiData(Ｙ, 1) + WX
                        OukaZaiData(OukaZaiCount, 2) = ItijiData(Ｙ, 2) + WY
                        OukaZaiData(OukaZaiCount, 3) = ItijiData(Ｙ, 3)
                        OukaZaiData(OukaZaiCount, 4) = ItijiData(Ｙ, 4) + WX
                        OukaZaiData(OukaZaiCount, 5) = ItijiData(Ｙ, 5) + WY
                        ' As with HashiraData, columns 6 to 14 are copied and columns 15 to 19 are
                        ' zeroed, so the new OukaZaiData rows carry no flag.
                        OukaZaiData(OukaZaiCount, 6) = ItijiData(Ｙ, 6)
                        OukaZaiData(OukaZaiCount, 7) = ItijiData(Ｙ, 7)
                        OukaZaiData(OukaZaiCount, 8) = ItijiData(Ｙ, 8)
                        OukaZaiData(OukaZaiCount, 9) = ItijiData(Ｙ, 9)
                        OukaZaiData(OukaZaiCount, 10) = ItijiData(Ｙ, 10)
                        OukaZaiData(OukaZaiCount, 11) = ItijiData(Ｙ, 11)
                        OukaZaiData(OukaZaiCount, 12) = ItijiData(Ｙ, 12)
                        OukaZaiData(OukaZaiCount, 13) = ItijiData(Ｙ, 13)
                        OukaZaiData(OukaZaiCount, 14) = ItijiData(Ｙ, 14)
                        OukaZaiData(OukaZaiCount, 15) = 0
                        OukaZaiData(OukaZaiCount, 16) = 0
                        OukaZaiData(OukaZaiCount, 17) = 0
                        OukaZaiData(OukaZaiCount, 18) = 0
                        OukaZaiData(OukaZaiCount, 19) = 0

                        OukaZaiCount = OukaZaiCount + 1
                    Next
                End If
                If HojosenYuseiChk = True Then
                    Me.ToolStripStatusLabel1.Text = "　移動する補助線をエリアで囲む（左ボタンを押しながらマウスを移動して左ボタンを放す）"
                Else
                    Me.ToolStripStatusLabel1.Text = "　移動する横架材をエリアで囲む（左ボタンを押しながらマウスを移動して左ボタンを放す）"
                End If
            ElseIf WorkStyle = 5 Then
                ' In the copy path the HojosenData originals keep every column except column 9,
                ' which is reset before the shifted copies are appended.
                If HojosenYuseiChk = True Then
                    For Ｙ = 0 To HojosenCount - 1
                        HojosenData(Ｙ, 9) = 0  'これだけの処理に。他は当たり前
                    Next
                    For Ｙ = 0 To ItijiDataCount - 1
                        HojosenData(HojosenCount, 0) = ItijiData(Ｙ, 0)
                        HojosenData(HojosenCount, 1) = ItijiData(Ｙ, 1) + WX
                        HojosenData(HojosenCount, 2) = ItijiData(Ｙ, 2) + WY
                        HojosenData(HojosenCount, 3) = ItijiData(Ｙ, 3)
                        HojosenData(HojosenCount, 4) = ItijiData(Ｙ, 4) + WX
                        HojosenData(HojosenCount, 5) = ItijiData(Ｙ, 5) + WY
                        HojosenData(HojosenCount, 6) = 0
                        HojosenData(HojosenCount, 7) = 0
                        HojosenData(HojosenCount, 8) = 0
                        HojosenData(HojosenCount, 9) = 0
                        HojosenCount = HojosenCount + 1
                    Next
                Else
                    ' In the copy path every existing OukaZaiData row has its column 19 reset, and
                    ' the rows are otherwise kept beside the new copies.
                    For Ｙ = 0 To OukaZaiCount - 1
                        OukaZaiData(Ｙ, 19) = 0
                    Next
                    For Ｙ = 0 To ItijiDataCount - 1
                        OukaZaiData(OukaZaiCount, 0) = ItijiData(Ｙ, 0)
                        OukaZaiData(OukaZaiCount, 1) = ItijiData(Ｙ, 1) + WX
                        OukaZaiData(OukaZaiCount, 2) = ItijiData(Ｙ, 2) + WY
                        OukaZaiData(OukaZaiCount, 3) = ItijiData(Ｙ, 3)
                        OukaZaiData(OukaZaiCount, 4) = ItijiData(Ｙ, 4) + WX
                        OukaZaiData(OukaZaiCount, 5) = ItijiData(Ｙ, 5) + WY
                        OukaZaiData(OukaZaiCount, 6) = ItijiData(Ｙ, 6)
                        OukaZaiData(OukaZaiCount, 7) = ItijiData(Ｙ, 7)
                        OukaZaiData(OukaZaiCount, 8) = ItijiData(Ｙ, 8)
                        OukaZaiData(OukaZaiCount, 9) = ItijiData(Ｙ, 9)
                        OukaZaiData(OukaZaiCount, 10) = ItijiData(Ｙ, 10)
                        OukaZaiData(OukaZaiCount, 11) = ItijiData(Ｙ, 11)
                        OukaZaiData(OukaZaiCount, 12) = ItijiData(Ｙ, 12)
                        OukaZaiData(OukaZaiCount, 13) = ItijiData(Ｙ, 13)
                        OukaZaiData(OukaZaiCount, 14) = ItijiData(Ｙ, 14)
                        OukaZaiData(OukaZaiCount, 15) = 0
                        OukaZaiData(OukaZaiCount, 16) = 0
                        OukaZaiData(OukaZaiCount, 17) = 0
                        OukaZaiData(OukaZaiCount, 18) = 0
                        OukaZaiData(OukaZaiCount, 19) = 0

                        OukaZaiCount = OukaZaiCount + 1
                    Next
                End If
                If HojosenYuseiChk = True Then
                    Me.ToolStripStatusLabel1.Text = "　複写する補助線をエリアで囲む（左ボタンを押しながらマウスを移動して左ボタンを放す）"
                Else
                    Me.ToolStripStatusLabel1.Text = "　複写する横架材をエリアで囲む（左ボタンを押しながらマウスを移動して左ボタンを放す）"
                End If
            End If
            ' HozonCHK, drawFlag and IdoHukusyaChk are set here exactly as in the selection-3
            ' branch.
            HozonCHK = True
            drawFlag = False
            IdoHukusyaChk = False

            ToolStrip戻る.Enabled = True
            戻るToolStripMenuItem.Enabled = True
            ToolStrip1.Enabled = True

        ElseIf (WorkSentakuSyile = 0 Or WorkSentakuSyile = 13) And (WorkStyle = 4 Or WorkStyle = 5) Then
            ' Floors (and guide lines with them) go the same way in 水平構面移動複写.
            水平構面移動複写()
        End If

        ' Every branch reaches these closing steps, and so does a pair of WorkSentakuSyile and
        ' WorkStyle that matches none of the branches. In that case nothing changes except the
        ' redraw, the re-enabled toolbar and the hidden panel. Only the early exits above skip
        ' them.
        Call GamenSaihyoji()
        ToolStrip1.Enabled = True
        Panel属性移動.Visible = False

    End Sub

End Class
