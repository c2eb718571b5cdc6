' Locks the main form's menus and panels for attribute editing, and undoes the latest drawing step
' on the canvas. Both attribute routines disable the same menu items, group boxes, joint ID combo
' and default-member button. They then either call a per-member editor chosen by WorkSentakuSyile
' or show the zokuseihensyu form. 前に戻る chooses its undo from WorkSentakuSyile and WorkStyle: area
' data (11), a shifted batch (4), a cleared batch (5), or otherwise the last single member. Each
' branch edits the shared member arrays in place, then calls ＤＡＴＡ整理 and GamenSaihyoji, and
' disables both undo controls at Label1 once the member count reaches WorkLineCount.
Partial Public Class maincad
    Inherits System.Windows.Forms.Form



    ''' <summary>
    ''' The controls disabled here are not re-enabled in this routine. Unlike 属性編集2, it leaves
    ''' ToolStrip1 enabled.
    ''' </summary>
    Private Sub 属性編集()
        ファイルToolStripMenuItem.Enabled = False
        読込履歴ToolStripMenuItem.Enabled = False
        編集ToolStripMenuItem.Enabled = False
        表示ToolStripMenuItem.Enabled = False
        環境設定ToolStripMenuItem.Enabled = False
        ヘルプToolStripMenuItem.Enabled = False
        GroupBox1.Enabled = False
        GroupBox2.Enabled = False
        Combo接合部ＩＤ一覧.Enabled = False
        Button部材初期値.Enabled = False
        ' With ZokuseiHensyuFormChk set, the editor is picked by WorkSentakuSyile. A true
        ' HojosenYuseiChk takes the empty branch, and a WorkSentakuSyile value not listed matches
        ' nothing, so in both cases no editor opens while the controls stay locked.
        If ZokuseiHensyuFormChk = True Then
            If HojosenYuseiChk = True Then
            ElseIf WorkSentakuSyile = 3 Then
                柱属性編集()
            ElseIf WorkSentakuSyile = 4 Then
                横架材属性編集()
            ElseIf WorkSentakuSyile = 1 Then
                壁１属性編集()
            ElseIf WorkSentakuSyile = 9 Then
                壁２属性編集()
            ElseIf WorkSentakuSyile = 14 Then
                壁３属性編集()
            ElseIf WorkSentakuSyile = 10 Then
                筋かい属性編集()
            ElseIf WorkSentakuSyile = 15 Then
                制震壁属性編集()
            ElseIf WorkSentakuSyile = 0 Or WorkSentakuSyile = 13 Then
                床属性編集()
            End If
        Else
            ' Without ZokuseiHensyuFormChk, the generic zokuseihensyu form opens instead of a
            ' per-member editor.
            zokuseihensyu.Show()
        End If
    End Sub
    ''' <summary>
    ''' Always opens zokuseihensyu, ignoring WorkSentakuSyile. It also disables ToolStrip1, and it
    ''' clears ZokuseiHensyuChk and SiyoYomikomiChk before the form is shown.
    ''' </summary>
    Private Sub 属性編集2()
        ZokuseiHensyuChk = False
        ファイルToolStripMenuItem.Enabled = False
        読込履歴ToolStripMenuItem.Enabled = False
        編集ToolStripMenuItem.Enabled = False
        表示ToolStripMenuItem.Enabled = False
        環境設定ToolStripMenuItem.Enabled = False
        ヘルプToolStripMenuItem.Enabled = False
        GroupBox1.Enabled = False
        GroupBox2.Enabled = False
        ToolStrip1.Enabled = False
        Combo接合部ＩＤ一覧.Enabled = False
        Button部材初期値.Enabled = False

        SiyoYomikomiChk = False
        zokuseihensyu.Show()
    End Sub
    ''' <summary>
    ''' Undoes one step. WorkLineCount acts as a floor for single-member and batch-clear undo: rows
    ''' are cleared only above it, and undo is disabled once the count read after ＤＡＴＡ整理 equals it.
    ''' </summary>
    Private Sub 前に戻る()
        Dim i As Integer
        Dim j As Integer

        If WorkSentakuSyile = 11 Then
            If WorkStyle = 25 Or WorkStyle = 26 Or WorkStyle = 27 Or WorkStyle = 30 Then

                ' Polygon input in progress. The code reads points from index 1 to TakakuCount -
                ' 1, so TakakuCount runs one above the number of stored points.
                If TakakuNyurokuChk = True Then
                    Dim AX(0 To 6) As Integer

                    Dim penc As Pen
                    penc = New Pen(System.Drawing.ColorTranslator.FromOle(RGB(255, 0, 0)))
                    penc.Width = 120


                    ' Nothing is undone unless a line is currently being drawn.
                    If drawFlag = False Then
                        Exit Sub
                    End If


                    ' With more than two, the polygon is shortened by one point; at two or fewer
                    ' the Else abandons the whole polygon input.
                    If TakakuCount > 2 Then
                        ' The last point is dropped before the redraw, which paints the remaining
                        ' segments through SankakuPaint2.
                        TakakuCount = TakakuCount - 1
                        GamenSaihyoji()

                        For i = 1 To TakakuCount - 2
                            AX(1) = Int((TakakuX(i)))
                            AX(2) = Int((TakakuY(i)))
                            AX(3) = Int((TakakuX(i + 1)))
                            AX(4) = Int((TakakuY(i + 1)))
                            g.DrawLine(penc, AX(1), AX(2), AX(3), AX(4))
                        Next

                        ' PX1 and PY1 take the last remaining point in world units, so the next
                        ' segment continues from it.
                        PX1 = TakakuX(TakakuCount - 1)
                        PY1 = TakakuY(TakakuCount - 1)

                        w = main_bord.Width
                        h = main_bord.Height
                        ' World-to-screen mapping. The visible extent in world units is the board
                        ' size divided by scaleFactor. gtx is the world X of the left edge and gty
                        ' the world Y of the top edge, both offset by GentenX and GentenY as
                        ' fractions of that extent.
                        w = Int(w / scaleFactor)
                        h = Int(h / scaleFactor)

                        Dim gtx, gty As Integer
                        gtx = Int((-w / 2) - (w * GentenX))
                        gty = Int(h / 2 + (h * GentenY))

                        ' Y is flipped because screen Y grows downward. For example, with an
                        ' 800x600 board, scaleFactor 0.1 and both Genten values 0: w = 8000, h =
                        ' 6000, gtx = -4000, gty = 3000, so world point (0,0) maps to (400,300),
                        ' the board centre.
                        ptStart.X = (TakakuX(TakakuCount - 1) - gtx) * scaleFactor
                        ptStart.Y = (gty - TakakuY(TakakuCount - 1)) * scaleFactor
                        drawFlag = True
                        ' ptEnd is parked far outside the board rather than left at the dropped
                        ' point.
                        ptEnd.X = -500000
                        ptEnd.Y = -500000

                        Exit Sub
                    Else
                        ' At two or fewer points, polygon input is cancelled entirely: the count,
                        ' drawFlag and Sankaku are reset. The shared redraw below then runs.
                        TakakuCount = 0

                        drawFlag = False
                        Sankaku = 0
                        TakakuNyurokuChk = False
                    End If
                Else
                    ' Column 8 holds the group number. Every row of the latest group has all ten
                    ' columns cleared; ＤＡＴＡ整理 then drops them and sets the group counter.
                    If MensekiCount > 0 AndAlso MensekiData(MensekiCount - 1, 8) = KobetuMensekiCount Then
                        ' MensekiData rows are indexed from 0, so MensekiCount - 1 is the last
                        ' row. An empty list skips clearing altogether.
                        For i = 0 To (MensekiCount - 1)
                            If MensekiData(i, 8) = KobetuMensekiCount Then
                                For j = 0 To 9
                                    MensekiData(i, j) = 0
                                Next j
                            End If
                        Next i
                    End If

                    ＤＡＴＡ整理()

                    ' Undo stays enabled only while the last row still carries the current group
                    ' number.
                    If MensekiCount > 0 AndAlso MensekiData(MensekiCount - 1, 8) = KobetuMensekiCount Then


                    Else
                        戻るToolStripMenuItem.Enabled = False
                        ToolStrip戻る.Enabled = False
                    End If

                End If

            ElseIf WorkStyle = 1 Then '一時筆データ削除
                ' Commits the temporary rows as a new area group. ItijiData is read from row 1
                ' while MensekiData is 0-based, so MensekiCount 10 with ItijiDataCount 3 writes
                ' rows 10 to 12 and MensekiCount becomes 13. Column 8 gets the new group number
                ' and column 9 is set to 1, replacing whatever ItijiData held in those columns.
                KobetuMensekiCount = KobetuMensekiCount + 1
                For i = 1 To ItijiDataCount
                    For j = 0 To 9
                        MensekiData((MensekiCount - 1) + i, j) = ItijiData(i, j)
                    Next j
                    MensekiData((MensekiCount - 1) + i, 8) = KobetuMensekiCount
                    MensekiData((MensekiCount - 1) + i, 9) = 1
                Next i
                MensekiCount = MensekiCount + ItijiDataCount
                ' With the temporary batch emptied, both undo controls are switched off.
                ItijiDataCount = 0

                戻るToolStripMenuItem.Enabled = False
                ToolStrip戻る.Enabled = False
            End If

            ' Every path under 11 that gets this far redraws and exits here, so area work never
            ' reaches Label1.
            GamenSaihyoji()
            Exit Sub

        ElseIf WorkStyle = 4 Then
            ' Shift undo. Columns 1,2 and 4,5 are treated as X,Y pairs, and subtracting WX,WY from
            ' the last ItijiDataCount rows moves the batch back. For example, HashiraCount 10 with
            ' ItijiDataCount 3 touches rows 7 to 9. Types 1, 9, 10, 14 and 15 are not handled in
            ' this branch.
            If HojosenYuseiChk Then

                For i = 0 To (ItijiDataCount - 1)
                    HojosenData((HojosenCount - ItijiDataCount) + i, 1) = HojosenData((HojosenCount - ItijiDataCount) + i, 1) - WX
                    HojosenData((HojosenCount - ItijiDataCount) + i, 2) = HojosenData((HojosenCount - ItijiDataCount) + i, 2) - WY
                    HojosenData((HojosenCount - ItijiDataCount) + i, 4) = HojosenData((HojosenCount - ItijiDataCount) + i, 4) - WX
                    HojosenData((HojosenCount - ItijiDataCount) + i, 5) = HojosenData((HojosenCount - ItijiDataCount) + i, 5) - WY
                Next
            Else

                If WorkSentakuSyile = 0 Then
                    For i = 0 To (ItijiDataCount - 1)
                        YukaData((YukaCount - ItijiDataCount) + i, 1) = YukaData((YukaCount - ItijiDataCount) + i, 1) - WX
                        YukaData((YukaCount - ItijiDataCount) + i, 2) = YukaData((YukaCount - ItijiDataCount) + i, 2) - WY
                        YukaData((YukaCount - ItijiDataCount) + i, 4) = YukaData((YukaCount - ItijiDataCount) + i, 4) - WX
                        YukaData((YukaCount - ItijiDataCount) + i, 5) = YukaData((YukaCount - ItijiDataCount) + i, 5) - WY
                    Next
                ElseIf WorkSentakuSyile = 13 Then
                    For i = 0 To (ItijiDataCount - 1)
                        Yuka2Data((Yuka2Count - ItijiDataCount) + i, 1) = Yuka2Data((Yuka2Count - ItijiDataCount) + i, 1) - WX
                        Yuka2Data((Yuka2Count - ItijiDataCount) + i, 2) = Yuka2Data((Yuka2Count - ItijiDataCount) + i, 2) - WY
                        Yuka2Data((Yuka2Count - ItijiDataCount) + i, 4) = Yuka2Data((Yuka2Count - ItijiDataCount) + i, 4) - WX
                        Yuka2Data((Yuka2Count - ItijiDataCount) + i, 5) = Yuka2Data((Yuka2Count - ItijiDataCount) + i, 5) - WY
                    Next
                ElseIf WorkSentakuSyile = 3 Then
                    For i = 0 To (ItijiDataCount - 1)
                        HashiraData((HashiraCount - ItijiDataCount) + i, 1) = HashiraData((HashiraCount - ItijiDataCount) + i, 1) - WX
                        HashiraData((HashiraCount - ItijiDataCount) + i, 2) = HashiraData((HashiraCount - ItijiDataCount) + i, 2) - WY
                        HashiraData((HashiraCount - ItijiDataCount) + i, 4) = HashiraData((HashiraCount - ItijiDataCount) + i, 4) - WX
                        HashiraData((HashiraCount - ItijiDataCount) + i, 5) = HashiraData((HashiraCount - ItijiDataCount) + i, 5) - WY
                    Next
                ElseIf WorkSentakuSyile = 4 Then
                    For i = 0 To (ItijiDataCount - 1)
                        OukaZaiData((OukaZaiCount - ItijiDataCount) + i, 1) = OukaZaiData((OukaZaiCount - ItijiDataCount) + i, 1) - WX
                        OukaZaiData((OukaZaiCount - ItijiDataCount) + i, 2) = OukaZaiData((OukaZaiCount - ItijiDataCount) + i, 2) - WY
                        OukaZaiData((OukaZaiCount - ItijiDataCount) + i, 4) = OukaZaiData((OukaZaiCount - ItijiDataCount) + i, 4) - WX
                        OukaZaiData((OukaZaiCount - ItijiDataCount) + i, 5) = OukaZaiData((OukaZaiCount - ItijiDataCount) + i, 5) - WY
                    Next
                End If
            End If
            ' No Exit Sub follows, so control falls through to Label1 and undo is disabled after
            ' one shift undo.
            GamenSaihyoji()


        ElseIf WorkStyle = 5 Then
            ' Batch clear. The last ItijiDataCount rows are zeroed: columns 0 to 9 for
            ' HojosenData, 0 to 19 for the other arrays. Types other than 0, 13, 3 and 4 clear
            ' nothing but still pass through ＤＡＴＡ整理 and the redraw.
            If HojosenYuseiChk Then
                For i = 0 To (ItijiDataCount - 1)
                    For j = 0 To 9
                        HojosenData((HojosenCount - ItijiDataCount) + i, j) = 0
                    Next j
                Next i
            Else
                If WorkSentakuSyile = 0 Then


                    For i = 0 To (ItijiDataCount - 1)
                        For j = 0 To 19
                            YukaData((YukaCount - ItijiDataCount) + i, j) = 0
                        Next j
                    Next i

                ElseIf WorkSentakuSyile = 13 Then
                    For i = 0 To (ItijiDataCount - 1)
                        For j = 0 To 19
                            Yuka2Data((Yuka2Count - ItijiDataCount) + i, j) = 0
                        Next j
                    Next i

                ElseIf WorkSentakuSyile = 3 Then


                    For i = 0 To (ItijiDataCount - 1)
                        For j = 0 To 19
                            HashiraData((HashiraCount - ItijiDataCount) + i, j) = 0
                        Next j
                    Next i

                ElseIf WorkSentakuSyile = 4 Then


                    For i = 0 To (ItijiDataCount - 1)
                        For j = 0 To 19
                            OukaZaiData((OukaZaiCount - ItijiDataCount) + i, j) = 0
                        Next j
                    Next i

                End If
            End If

            ＤＡＴＡ整理()

            GamenSaihyoji()
            ' Undo stays enabled unless the selected count, read after ＤＡＴＡ整理, equals
            ' WorkLineCount. Reaching it jumps to Label1. Types without a test exit at the final
            ' Exit Sub with undo left as it was.
            If HojosenYuseiChk Then
                If WorkLineCount = HojosenCount Then

                    GoTo Label1
                Else
                    Exit Sub
                End If
            ElseIf WorkSentakuSyile = 0 Then
                If WorkLineCount = YukaCount Then

                    GoTo Label1
                Else
                    Exit Sub
                End If
            ElseIf WorkSentakuSyile = 13 Then
                If WorkLineCount = Yuka2Count Then

                    GoTo Label1
                Else
                    Exit Sub
                End If
            ElseIf WorkSentakuSyile = 3 Then
                If WorkLineCount = HashiraCount Then

                    GoTo Label1
                Else
                    Exit Sub
                End If
            ElseIf WorkSentakuSyile = 4 Then
                If WorkLineCount = OukaZaiCount Then

                    GoTo Label1
                Else
                    Exit Sub
                End If
            End If
            Exit Sub

        Else
            ' Single-member undo. The last row of the selected array is zeroed only while its
            ' count is above WorkLineCount; otherwise nothing is cleared and undo is disabled at
            ' Label1. For example, WorkLineCount 5 with HashiraCount 7 clears row 6. A
            ' WorkSentakuSyile not listed clears nothing.
            If HojosenYuseiChk Then
                If WorkLineCount < HojosenCount Then
                    For j = 0 To 9
                        HojosenData(HojosenCount - 1, j) = 0
                    Next j
                Else
                    GoTo Label1
                End If
            ElseIf WorkSentakuSyile = 3 Then
                If WorkLineCount < HashiraCount Then
                    For j = 0 To 19
                        HashiraData(HashiraCount - 1, j) = 0
                    Next j
                Else
                    GoTo Label1
                End If


            ElseIf WorkSentakuSyile = 4 Then
                If WorkLineCount < OukaZaiCount Then
                    For j = 0 To 19
                        OukaZaiData(OukaZaiCount - 1, j) = 0
                    Next j
                Else
                    GoTo Label1
                End If

            ElseIf WorkSentakuSyile = 10 Then
                If WorkLineCount < SujikaiCount Then
                    For j = 0 To 19
                        SujikaiData(SujikaiCount - 1, j) = 0
                    Next j
                Else
                    GoTo Label1
                End If

            ElseIf WorkSentakuSyile = 0 Then
                If WorkLineCount < YukaCount Then
                    For j = 0 To 19
                        YukaData(YukaCount - 1, j) = 0
                    Next j
                Else
                    GoTo Label1
                End If

            ElseIf WorkSentakuSyile = 13 Then
                If WorkLineCount < Yuka2Count Then
                    For j = 0 To 19
                        Yuka2Data(Yuka2Count - 1, j) = 0
                    Next j
                Else
                    GoTo Label1
                End If


            ElseIf WorkSentakuSyile = 1 Then
                If WorkLineCount < Kabe1Count Then
                    For j = 0 To 19
                        Kabe1Data(Kabe1Count - 1, j) = 0
                    Next j
                Else
                    GoTo Label1
                End If

            ElseIf WorkSentakuSyile = 9 Then
                If WorkLineCount < Kabe2Count Then
                    For j = 0 To 19
                        Kabe2Data(Kabe2Count - 1, j) = 0
                    Next j
                Else
                    GoTo Label1
                End If

            ElseIf WorkSentakuSyile = 14 Then
                If WorkLineCount < Kabe3Count Then
                    For j = 0 To 19
                        Kabe3Data(Kabe3Count - 1, j) = 0
                    Next j
                Else
                    GoTo Label1
                End If

            ElseIf WorkSentakuSyile = 15 Then
                If WorkLineCount < SeisinCount Then
                    For j = 0 To 19
                        SeisinData(SeisinCount - 1, j) = 0
                    Next j
                Else
                    GoTo Label1
                End If
            End If
            ＤＡＴＡ整理()
            GamenSaihyoji()

            ' This uses the same floor test as the batch case. Starting from HashiraCount 7 with
            ' WorkLineCount 5, undo stays on until the count read here after ＤＡＴＡ整理 is 5.
            If HojosenYuseiChk Then
                If WorkLineCount = HojosenCount Then

                    GoTo Label1
                Else
                    Exit Sub
                End If
            ElseIf WorkSentakuSyile = 3 Then
                If WorkLineCount = HashiraCount Then

                    GoTo Label1
                Else
                    Exit Sub
                End If
            ElseIf WorkSentakuSyile = 4 Then
                If WorkLineCount = OukaZaiCount Then

                    GoTo Label1
                Else
                    Exit Sub
                End If
            ElseIf WorkSentakuSyile = 10 Then
                If WorkLineCount = SujikaiCount Then

                    GoTo Label1
                Else
                    Exit Sub
                End If
            ElseIf WorkSentakuSyile = 0 Then
                If WorkLineCount = YukaCount Then

                    GoTo Label1
                Else
                    Exit Sub
                End If
            ElseIf WorkSentakuSyile = 13 Then
                If WorkLineCount = Yuka2Count Then

                    GoTo Label1
                Else
                    Exit Sub
                End If

            ElseIf WorkSentakuSyile = 1 Then
                If WorkLineCount = Kabe1Count Then

                    GoTo Label1
                Else
                    Exit Sub
                End If

            ElseIf WorkSentakuSyile = 9 Then
                If WorkLineCount = Kabe2Count Then

                    GoTo Label1
                Else
                    Exit Sub
                End If

            ElseIf WorkSentakuSyile = 14 Then
                If WorkLineCount = Kabe3Count Then

                    GoTo Label1
                Else
                    Exit Sub
                End If

            ElseIf WorkSentakuSyile = 15 Then
                If WorkLineCount = SeisinCount Then

                    GoTo Label1
                Else
                    Exit Sub
                End If
            End If
            Exit Sub

        End If
' Shared exit that turns off the undo menu item and toolbar button together, so the two stay in
' step.
Label1:
        戻るToolStripMenuItem.Enabled = False
        ToolStrip戻る.Enabled = False
    End Sub

End Class
