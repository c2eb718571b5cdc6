' Tidies the wall line records in CadData by clearing any that overlap an earlier record, and
' resets the state of an area-select move or copy, or of the input panel. TareKabeSeiri2 works
' only on the shared CadData table and LineCount. The two ToriyameIdoCopy routines clear a per-row
' flag column in the data table chosen by HojosenYuseiChk and WorkSentakuSyile, set the status-bar
' prompt for WorkStyle 4 or 5, and redraw through GamenSaihyoji. GaiyoSettei2 shows and enables
' the input controls again unless SaiKeisanCHK is set.
Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Removes duplicate walls by comparing every pair of rows 1..LineCount whose column 0 is 74 or
    ''' 75 and whose column 8 values match. When the pair is collinear and overlapping, the
    ''' higher-indexed row i is cleared and the lower row ii is kept.
    ''' </summary>
    Private Sub TareKabeSeiri2()

        'データの整理（壁が重なっている場合）

        Dim i As Integer
        Dim ii As Integer
        Dim iii As Integer
        Dim xst As Double
        Dim yst As Double
        Dim xed As Double
        Dim yed As Double
        Dim xst1 As Double
        Dim yst1 As Double
        Dim xed1 As Double
        Dim yed1 As Double
        Dim KabeKakudo As Double
        Dim KabeKakudo1 As Double
        Dim S As Double
        Dim S1 As Double
        Dim Cxst As Object
        Dim Cyst As Object
        Dim Cxed As Double
        Dim Cyed As Double

        ' With fewer than two rows there is no pair to compare.
        If LineCount < 2 Then
            Exit Sub
        End If

        ' Walking i downward and taking ii only below i means each row is tested against earlier
        ' rows only. A cleared row, being above every later i, never comes up as ii again.
        For i = LineCount To 2 Step -1
            For ii = i - 1 To 1 Step -1
                ' A row already cleared has column 0 equal to 0, so it fails this type test and is
                ' skipped.
                If ((CadData(i, 0) = 74 Or CadData(i, 0) = 75) And (CadData(ii, 0) = 74 Or CadData(ii, 0) = 75)) And CadData(i, 8) = CadData(ii, 8) Then
                    '垂直線の処理
                    If (CadData(i, 2) = CadData(i, 4)) And (CadData(ii, 2) = CadData(ii, 4)) And (CadData(i, 2) >= CadData(ii, 2) - SakuzuGosa) And (CadData(i, 2) <= CadData(ii, 2) + SakuzuGosa) Then
                        ' The first two tests catch an end of row i lying inside ii's span by at
                        ' least SakuzuGosa. The last two catch either segment lying wholly within
                        ' the other, allowing SakuzuGosa. Column 1 is read as the low end and
                        ' column 3 as the high end of ii's span.
                        If (CadData(i, 1) >= CadData(ii, 1) + SakuzuGosa) And (CadData(i, 1) <= CadData(ii, 3) - SakuzuGosa) Then
                            GoTo yotei1
                        ElseIf (CadData(i, 3) >= CadData(ii, 1) + SakuzuGosa) And (CadData(i, 3) <= CadData(ii, 3) - SakuzuGosa) Then
                            GoTo yotei1
                        ElseIf ((CadData(i, 1) >= CadData(ii, 1) - SakuzuGosa) And (CadData(i, 1) <= CadData(ii, 3) + SakuzuGosa)) And (CadData(i, 3) >= CadData(ii, 1) - SakuzuGosa) And (CadData(i, 3) <= CadData(ii, 3) + SakuzuGosa) Then
                            GoTo yotei1
                        ElseIf ((CadData(ii, 1) >= CadData(i, 1) - SakuzuGosa) And (CadData(ii, 1) <= CadData(i, 3) + SakuzuGosa)) And (CadData(ii, 3) >= CadData(i, 1) - SakuzuGosa) And (CadData(ii, 3) <= CadData(i, 3) + SakuzuGosa) Then
                            GoTo yotei1
                        End If
                        '水平線の処理
                    ElseIf (CadData(i, 1) = CadData(i, 3)) And (CadData(ii, 1) = CadData(ii, 3)) And (CadData(i, 1) >= CadData(ii, 1) - SakuzuGosa) And (CadData(i, 1) <= CadData(ii, 1) + SakuzuGosa) Then
                        ' Same four overlap tests as the branch above, with the roles of the
                        ' columns swapped: columns 1 and 3 are equal within each segment, and
                        ' columns 2 and 4 give the span.
                        If (CadData(i, 2) >= CadData(ii, 2) + SakuzuGosa) And (CadData(i, 2) <= CadData(ii, 4) - SakuzuGosa) Then
                            GoTo yotei1
                        ElseIf (CadData(i, 4) >= CadData(ii, 2) + SakuzuGosa) And (CadData(i, 4) <= CadData(ii, 4) - SakuzuGosa) Then
                            GoTo yotei1
                        ElseIf ((CadData(i, 2) >= CadData(ii, 2) - SakuzuGosa) And (CadData(i, 2) <= CadData(ii, 4) + SakuzuGosa)) And (CadData(i, 4) >= CadData(ii, 2) - SakuzuGosa) And (CadData(i, 4) <= CadData(ii, 4) + SakuzuGosa) Then
                            GoTo yotei1
                        ElseIf ((CadData(ii, 2) >= CadData(i, 2) - SakuzuGosa) And (CadData(ii, 2) <= CadData(i, 4) + SakuzuGosa)) And (CadData(ii, 4) >= CadData(i, 2) - SakuzuGosa) And (CadData(ii, 4) <= CadData(i, 4) + SakuzuGosa) Then
                            GoTo yotei1
                        End If
                        '21度の処理
                    ElseIf (CadData(i, 1) <> CadData(i, 3)) And (CadData(i, 2) <> CadData(i, 4)) And (CadData(ii, 1) <> CadData(ii, 3)) And (CadData(ii, 2) <> CadData(ii, 4)) Then
                        ' Slope of row i is the change in column 2/4 over the change in column
                        ' 1/3. Both branches give the same value; the If only orders the
                        ' subtraction so the divisor is positive.
                        If CadData(i, 1) < CadData(i, 3) Then
                            Cxst = (CadData(i, 4) - CadData(i, 2)) / (CadData(i, 3) - CadData(i, 1))
                        Else
                            Cxst = (CadData(i, 2) - CadData(i, 4)) / (CadData(i, 1) - CadData(i, 3))
                        End If

                        ' Slope of row ii, computed the same way as for row i.
                        If CadData(ii, 1) < CadData(ii, 3) Then
                            Cyst = (CadData(ii, 4) - CadData(ii, 2)) / (CadData(ii, 3) - CadData(ii, 1))
                        Else
                            Cyst = (CadData(ii, 2) - CadData(ii, 4)) / (CadData(ii, 1) - CadData(ii, 3))
                        End If

                        ' The slopes count as parallel when they differ by at most 0.001. Being
                        ' parallel alone is not enough: the point tests below also require the
                        ' lines to coincide.
                        If (Cxst >= Cyst - 0.001 And Cxst <= Cyst + 0.001) Then
                            If (CadData(i, 1) >= CadData(ii, 1) + SakuzuGosa) And (CadData(i, 1) <= CadData(ii, 3) - SakuzuGosa) Then
                                ' Checks that the start of i lies on ii's line. Example: ii runs
                                ' from (0,0) to (10,10), so Cyst is 1. If i starts at (4,4), then
                                ' 4 lies inside 0..10, and the predicted value is (4-0)*1+0 = 4,
                                ' which matches, so row i is cleared.
                                If (CadData(i, 2) >= ((CadData(i, 1) - CadData(ii, 1)) * Cyst + CadData(ii, 2)) - SakuzuGosa) And (CadData(i, 2) <= ((CadData(i, 1) - CadData(ii, 1)) * Cyst + CadData(ii, 2)) + SakuzuGosa) Then
                                    GoTo yotei1
                                End If
                            ElseIf (CadData(i, 3) >= CadData(ii, 1) + SakuzuGosa) And (CadData(i, 3) <= CadData(ii, 3) - SakuzuGosa) Then
                                ' Same check as above, applied to the end of row i, using columns
                                ' 3 and 4.
                                If (CadData(i, 4) >= ((CadData(i, 3) - CadData(ii, 1)) * Cyst + CadData(ii, 2)) - SakuzuGosa) And (CadData(i, 4) <= ((CadData(i, 3) - CadData(ii, 1)) * Cyst + CadData(ii, 2)) + SakuzuGosa) Then
                                    GoTo yotei1
                                End If
                            ElseIf ((CadData(ii, 1) >= CadData(i, 1) - SakuzuGosa) And (CadData(ii, 1) <= CadData(i, 3) + SakuzuGosa)) And (CadData(ii, 3) >= CadData(i, 1) - SakuzuGosa) And (CadData(ii, 3) <= CadData(i, 3) + SakuzuGosa) Then
                                ' When ii's span lies within i's span, ii's start is projected
                                ' onto i's line using i's slope Cxst instead.
                                If (CadData(ii, 2) >= ((CadData(ii, 1) - CadData(i, 1)) * Cxst + CadData(i, 2)) - SakuzuGosa) And (CadData(ii, 2) <= ((CadData(ii, 1) - CadData(i, 1)) * Cxst + CadData(i, 2)) + SakuzuGosa) Then
                                    GoTo yotei1
                                End If
                            End If
                        End If
                    End If
                End If
                Continue For
yotei1:
                ' Zeroes all thirty columns, 0 through 29, of row i. Zeroing column 0 drops the
                ' row's type, so it no longer matches 74 or 75.
                ii = 0
                Do
                    CadData(i, ii) = 0
                    ii = ii + 1
                Loop While ii <= 29
            Next ii
        Next i

    End Sub

    ''' <summary>
    ''' Restarts an area selection for move or copy. It first clears the selection flag of every row
    ''' in the active table: column 9 of HojosenData when HojosenYuseiChk is set, otherwise column
    ''' 19 of the Yuka, Yuka2, Hashira or OukaZai table for WorkSentakuSyile 0, 13, 3 or 4. It then
    ''' resets the drag state and sets the prompt.
    ''' </summary>
    Private Sub ToriyameIdoCopy()
        Dim i As Integer
        Dim ii As Integer
        Dim iii As Integer
        Dim iv As Integer
        Dim v As Integer

        If HojosenYuseiChk = True Then
            For ii = 0 To HojosenCount - 1
                HojosenData(ii, 9) = 0
            Next ii
        Else
            If WorkSentakuSyile = 0 Then
                For iii = 0 To YukaCount - 1
                    YukaData(iii, 19) = 0
                Next iii
            ElseIf WorkSentakuSyile = 13 Then
                For v = 0 To Yuka2Count - 1
                    Yuka2Data(v, 19) = 0
                Next v
            ElseIf WorkSentakuSyile = 3 Then
                For iv = 0 To HashiraCount - 1
                    HashiraData(iv, 19) = 0
                Next iv
            ElseIf WorkSentakuSyile = 4 Then
                For i = 0 To OukaZaiCount - 1
                    OukaZaiData(i, 19) = 0
                Next i
            End If
        End If

        ' Both flags are cleared so that no pending drag or move/copy step carries over into the
        ' new selection.
        drawFlag = False
        IdoHukusyaChk = False
        ' The prompt asks the user to drag a box around the items to move (WorkStyle 4) or copy
        ' (WorkStyle 5). Any other WorkStyle leaves the status text unchanged.
        If HojosenYuseiChk = True Then
            If WorkStyle = 4 Then
                ToolStripStatusLabel1.Text = "　移動する補助線をエリアで囲む（左ボタンを押しながらマウスを移動して左ボタンを放す）"
            ElseIf WorkStyle = 5 Then
                ToolStripStatusLabel1.Text = "　複写する補助線をエリアで囲む（左ボタンを押しながらマウスを移動して左ボタンを放す）"
            End If
        Else
            If WorkStyle = 4 Then
                If WorkSentakuSyile = 0 Or WorkSentakuSyile = 13 Then
                    ToolStripStatusLabel1.Text = "　移動する水平構面をエリアで囲む（左ボタンを押しながらマウスを移動して左ボタンを放す）"
                ElseIf WorkSentakuSyile = 3 Then
                    ToolStripStatusLabel1.Text = "　移動する柱をエリアで囲む（左ボタンを押しながらマウスを移動して左ボタンを放す）"
                ElseIf WorkSentakuSyile = 4 Then
                    ToolStripStatusLabel1.Text = "　移動する横架材をエリアで囲む（左ボタンを押しながらマウスを移動して左ボタンを放す）"
                Else
                    ToolStripStatusLabel1.Text = "　移動する線分をエリアで囲む（左ボタンを押しながらマウスを移動して左ボタンを放す）"
                End If
            ElseIf WorkStyle = 5 Then
                If WorkSentakuSyile = 0 Or WorkSentakuSyile = 13 Then
                    ToolStripStatusLabel1.Text = "　複写する水平構面をエリアで囲む（左ボタンを押しながらマウスを移動して左ボタンを放す）"
                ElseIf WorkSentakuSyile = 3 Then
                    ToolStripStatusLabel1.Text = "　複写する柱をエリアで囲む（左ボタンを押しながらマウスを移動して左ボタンを放す）"
                ElseIf WorkSentakuSyile = 4 Then
                    ToolStripStatusLabel1.Text = "　複写する横架材をエリアで囲む（左ボタンを押しながらマウスを移動して左ボタンを放す）"
                Else
                    ToolStripStatusLabel1.Text = "　複写する線分をエリアで囲む（左ボタンを押しながらマウスを移動して左ボタンを放す）"
                End If
            End If
        End If
        ' The area-search flag is cleared before the redraw, so the screen is repainted without
        ' the old selection.
        EriaSerchChk = False
        GamenSaihyoji()
    End Sub

    ''' <summary>
    ''' Works like ToriyameIdoCopy, except that when WorkSentakuSyile is 3 no HashiraData column is
    ''' cleared, although the column prompt for that case is still shown.
    ''' </summary>
    Private Sub ToriyameIdoCopy2()
        Dim i As Integer
        Dim ii As Integer
        Dim iii As Integer
        Dim iv As Integer

        If HojosenYuseiChk = True Then
            For ii = 0 To HojosenCount - 1
                HojosenData(ii, 9) = 0
            Next ii
        Else

            If WorkSentakuSyile = 0 Then
                For iii = 0 To YukaCount - 1
                    YukaData(iii, 19) = 0
                Next iii
            ElseIf WorkSentakuSyile = 13 Then
                For iv = 0 To Yuka2Count - 1
                    Yuka2Data(iv, 19) = 0
                Next iv
            ElseIf WorkSentakuSyile = 4 Then
                For i = 0 To OukaZaiCount - 1
                    OukaZaiData(i, 19) = 0
                Next i
            End If
        End If
        drawFlag = False
        IdoHukusyaChk = False

        If HojosenYuseiChk = True Then
            If WorkStyle = 4 Then
                ToolStripStatusLabel1.Text = "　移動する補助線をエリアで囲む（左ボタンを押しながらマウスを移動して左ボタンを放す）"
            ElseIf WorkStyle = 5 Then
                ToolStripStatusLabel1.Text = "　複写する補助線をエリアで囲む（左ボタンを押しながらマウスを移動して左ボタンを放す）"
            End If

        Else

            If WorkStyle = 4 Then
                If WorkSentakuSyile = 0 Or WorkSentakuSyile = 13 Then
                    ToolStripStatusLabel1.Text = "　移動する水平構面をエリアで囲む（左ボタンを押しながらマウスを移動して左ボタンを放す）"
                ElseIf WorkSentakuSyile = 3 Then
                    ToolStripStatusLabel1.Text = "　移動する柱をエリアで囲む（左ボタンを押しながらマウスを移動して左ボタンを放す）"
                ElseIf WorkSentakuSyile = 4 Then
                    ToolStripStatusLabel1.Text = "　移動する横架材をエリアで囲む（左ボタンを押しながらマウスを移動して左ボタンを放す）"
                Else
                    ToolStripStatusLabel1.Text = "　移動する線分をエリアで囲む（左ボタンを押しながらマウスを移動して左ボタンを放す）"
                End If
            ElseIf WorkStyle = 5 Then
                If WorkSentakuSyile = 0 Or WorkSentakuSyile = 13 Then
                    ToolStripStatusLabel1.Text = "　複写する水平構面をエリアで囲む（左ボタンを押しながらマウスを移動して左ボタンを放す）"
                ElseIf WorkSentakuSyile = 3 Then
                    ToolStripStatusLabel1.Text = "　複写する柱をエリアで囲む（左ボタンを押しながらマウスを移動して左ボタンを放す）"
                ElseIf WorkSentakuSyile = 4 Then
                    ToolStripStatusLabel1.Text = "　複写する横架材をエリアで囲む（左ボタンを押しながらマウスを移動して左ボタンを放す）"
                Else
                    ToolStripStatusLabel1.Text = "　複写する線分をエリアで囲む（左ボタンを押しながらマウスを移動して左ボタンを放す）"
                End If
            End If
        End If
        EriaSerchChk = False
        GamenSaihyoji()
    End Sub

    ''' <summary>
    ''' Brings the input controls back into use: it clears FocusCHK, shows both group boxes and
    ''' enables the input-state panel.
    ''' </summary>
    Private Sub GaiyoSettei2()

        ' While SaiKeisanCHK is set, the controls are left exactly as they are.
        If SaiKeisanCHK = True Then Exit Sub

        FocusCHK = False
        GroupBox1.Visible = True
        GroupBox2.Visible = True
        ' Processes pending window messages so that the newly visible group boxes can paint before
        ' the panel is enabled, and again afterwards.
        Application.DoEvents()
        Panel入力状態.Enabled = True
        Application.DoEvents()

    End Sub

End Class
