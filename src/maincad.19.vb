' Snaps the working point WX, WY to the nearest stored endpoint on the current floor Kaisu. TanTen
' scans the shared element tables (Hojosen, Hashira, Kabe1Data to Kabe3Data, Sujikai, Seisin,
' OukaZai, Yuka, Yuka2) for endpoints inside a square of half-width Gosa around the point. Each
' hit is copied, with its distance to the point, into a local buffer. Menu item check states and
' WorkSentakuSyile decide which tables are scanned. The closest hit then overwrites WX and WY and
' sets TanTenChk to True; with no hit the sub only beeps, and any run-time error ends in a warning
' dialog.
Option Strict Off

Imports RalviTec.Module1

Partial Public Class maincad
    Inherits Form

    '******************************************************************
    Private Sub TanTen()

        '2013/03/12
        Dim D As Int32

        ' Candidate buffer: column 0 is x, column 1 is y and column 2 is the distance to the
        ' original WX, WY. Rows are filled from 1 upward because the counter is incremented before
        ' each write, so row 0 is never used. Declared without a type, it is an Object array, and
        ' with Option Strict Off every comparison on it is late-bound.
        Dim TempData(1000, 2)
        Dim TanTenCnt As Object
        Dim TanTenBuf As Object

        ' Any run-time error from here on, including a candidate index past row 1000 of TempData,
        ' jumps to ErrTanTen. The sub then ends without changing TanTenChk.
        On Error GoTo ErrTanTen

        ' TanTenCnt is the number of candidates written so far. TanTenBuf later holds the smallest
        ' distance seen during the final selection.
        TanTenCnt = 0 : TanTenBuf = 0

        ' Auxiliary-line endpoints are skipped when 補助線表示ToolStripMenuItem is unchecked or
        ' 階柱のみ端点ToolStripMenuItem is checked; in both cases the scan resumes at the column table.
        If HojosenCount <> 0 Then
            If 補助線表示ToolStripMenuItem.Checked = False Then GoTo TanTenCHK
            If 階柱のみ端点ToolStripMenuItem.Checked = True Then GoTo TanTenCHK

            For cnt As Int32 = 0 To HojosenCount - 1
                If HojosenData(cnt, 0) = Kaisu Then
                    ' The hit test is an inclusive square, not a circle. With WX = 100, WY = 50
                    ' and Gosa = 5, any x from 95 to 105 with y from 45 to 55 is accepted. A point
                    ' at (104, 54) is therefore taken even though its distance, about 5.66, is
                    ' larger than Gosa.
                    If WX - Gosa <= HojosenData(cnt, 1) And HojosenData(cnt, 1) <= WX + Gosa And WY - Gosa <= HojosenData(cnt, 2) And HojosenData(cnt, 2) <= WY + Gosa Then
                        TanTenCnt = TanTenCnt + 1
                        TempData(TanTenCnt, 0) = HojosenData(cnt, 1)
                        TempData(TanTenCnt, 1) = HojosenData(cnt, 2)
                        ' The true Euclidean distance is stored so that the final loop can pick
                        ' the closest hit among all candidates.
                        TempData(TanTenCnt, 2) = Math.Sqrt((WX - HojosenData(cnt, 1)) ^ 2 + (WY - HojosenData(cnt, 2)) ^ 2)
                        ' Exit For leaves only this table's loop. Later tables still append, so
                        ' TanTenCnt can go past 20, and once it does this equality test no longer
                        ' stops anything.
                        If TanTenCnt = 20 Then Exit For

                    ElseIf WX - Gosa <= HojosenData(cnt, 4) And HojosenData(cnt, 4) <= WX + Gosa And WY - Gosa <= HojosenData(cnt, 5) And HojosenData(cnt, 5) <= WY + Gosa Then
                        ' Reached only when the start point (columns 1 and 2) missed. Each element
                        ' therefore adds at most one endpoint, and its start point wins when both
                        ' ends lie in the square.
                        TanTenCnt = TanTenCnt + 1
                        TempData(TanTenCnt, 0) = HojosenData(cnt, 4)
                        TempData(TanTenCnt, 1) = HojosenData(cnt, 5)
                        TempData(TanTenCnt, 2) = Math.Sqrt((WX - HojosenData(cnt, 4)) ^ 2 + (WY - HojosenData(cnt, 5)) ^ 2)
                        If TanTenCnt = 20 Then Exit For
                    End If
                End If
            Next
        End If
TanTenCHK:

        If HashiraCount <> 0 Then
            ' With 階柱のみ端点ToolStripMenuItem checked, columns are taken from Kaisu and from rows
            ' whose floor is 1 with column 14 equal to 100, whatever the current floor is.
            If 階柱のみ端点ToolStripMenuItem.Checked = True Then
                For cnt As Int32 = 0 To HashiraCount - 1
                    If HashiraData(cnt, 0) = Kaisu Or ((HashiraData(cnt, 0) = 1) And (HashiraData(cnt, 14) = 100)) Then
                        If WX - Gosa <= HashiraData(cnt, 1) And HashiraData(cnt, 1) <= WX + Gosa And WY - Gosa <= HashiraData(cnt, 2) And HashiraData(cnt, 2) <= WY + Gosa Then
                            TanTenCnt = TanTenCnt + 1
                            TempData(TanTenCnt, 0) = HashiraData(cnt, 1)
                            TempData(TanTenCnt, 1) = HashiraData(cnt, 2)
                            TempData(TanTenCnt, 2) = Math.Sqrt((WX - HashiraData(cnt, 1)) ^ 2 + (WY - HashiraData(cnt, 2)) ^ 2)
                            If TanTenCnt = 20 Then Exit For
                        End If
                    End If
                Next

            ElseIf Kaisu = 4 Then
                ' On floor 4 the column floor is chosen from Kaidate: 0 gives 1, 1 gives 2 and 2
                ' gives 3. Any other Kaidate leaves D at its default 0, so only the floor-1 rows
                ' with column 14 equal to 100 can match.
                If Kaidate = 0 Then
                    D = 1
                ElseIf Kaidate = 1 Then
                    D = 2
                ElseIf Kaidate = 2 Then
                    D = 3
                End If
                For cnt As Int32 = 0 To HashiraCount - 1
                    If HashiraData(cnt, 0) = D Or ((HashiraData(cnt, 0) = 1) And (HashiraData(cnt, 14) = 100)) Then
                        If WX - Gosa <= HashiraData(cnt, 1) And HashiraData(cnt, 1) <= WX + Gosa And WY - Gosa <= HashiraData(cnt, 2) And HashiraData(cnt, 2) <= WY + Gosa Then
                            TanTenCnt = TanTenCnt + 1
                            TempData(TanTenCnt, 0) = HashiraData(cnt, 1)
                            TempData(TanTenCnt, 1) = HashiraData(cnt, 2)
                            TempData(TanTenCnt, 2) = Math.Sqrt((WX - HashiraData(cnt, 1)) ^ 2 + (WY - HashiraData(cnt, 2)) ^ 2)
                            If TanTenCnt = 20 Then Exit For
                        End If
                    End If
                Next
            Else

                For cnt As Int32 = 0 To HashiraCount - 1
                    ' On the other floors, columns from the current floor and from the floor just
                    ' below are both candidates.
                    If HashiraData(cnt, 0) = Kaisu Or HashiraData(cnt, 0) = (Kaisu - 1) Then
                        If WX - Gosa <= HashiraData(cnt, 1) And HashiraData(cnt, 1) <= WX + Gosa And WY - Gosa <= HashiraData(cnt, 2) And HashiraData(cnt, 2) <= WY + Gosa Then
                            TanTenCnt = TanTenCnt + 1
                            TempData(TanTenCnt, 0) = HashiraData(cnt, 1)
                            TempData(TanTenCnt, 1) = HashiraData(cnt, 2)
                            TempData(TanTenCnt, 2) = Math.Sqrt((WX - HashiraData(cnt, 1)) ^ 2 + (WY - HashiraData(cnt, 2)) ^ 2)
                            If TanTenCnt = 20 Then Exit For
                        End If
                    End If
                Next
            End If
        End If

KabeChk:
        ' Walls and Sujikai are scanned unless WorkSentakuSyile is 11. If it is 11 this block is
        ' skipped, even when 階柱のみ端点ToolStripMenuItem is checked, so Seisin and OukaZai are still
        ' scanned.
        If WorkSentakuSyile <> 11 Then
            ' With 階柱のみ端点ToolStripMenuItem checked, every remaining table is skipped, and the
            ' choice is made only among the columns (plus any auxiliary lines, which the earlier
            ' test already excluded in this case).
            If 階柱のみ端点ToolStripMenuItem.Checked = True Then GoTo ChkEndTen

            ' Kabe1Data, Kabe2Data, Kabe3Data and SujikaiData all use the same layout and test:
            ' floor in column 0, start point in columns 1 and 2, end point in columns 4 and 5.
            If Kabe1Count <> 0 Then
                For cnt As Int32 = 0 To Kabe1Count - 1
                    If Kabe1Data(cnt, 0) = Kaisu Then
                        If WX - Gosa <= Kabe1Data(cnt, 1) And Kabe1Data(cnt, 1) <= WX + Gosa And WY - Gosa <= Kabe1Data(cnt, 2) And Kabe1Data(cnt, 2) <= WY + Gosa Then
                            TanTenCnt = TanTenCnt + 1
                            TempData(TanTenCnt, 0) = Kabe1Data(cnt, 1)
                            TempData(TanTenCnt, 1) = Kabe1Data(cnt, 2)
                            TempData(TanTenCnt, 2) = Math.Sqrt((WX - Kabe1Data(cnt, 1)) ^ 2 + (WY - Kabe1Data(cnt, 2)) ^ 2)
                            If TanTenCnt = 20 Then Exit For

                        ElseIf WX - Gosa <= Kabe1Data(cnt, 4) And Kabe1Data(cnt, 4) <= WX + Gosa And WY - Gosa <= Kabe1Data(cnt, 5) And Kabe1Data(cnt, 5) <= WY + Gosa Then
                            TanTenCnt = TanTenCnt + 1
                            TempData(TanTenCnt, 0) = Kabe1Data(cnt, 4)
                            TempData(TanTenCnt, 1) = Kabe1Data(cnt, 5)
                            TempData(TanTenCnt, 2) = Math.Sqrt((WX - Kabe1Data(cnt, 4)) ^ 2 + (WY - Kabe1Data(cnt, 5)) ^ 2)
                            If TanTenCnt = 20 Then Exit For
                        End If
                    End If
                Next
            End If

            If Kabe2Count <> 0 Then
                For cnt As Int32 = 0 To Kabe2Count - 1
                    If Kabe2Data(cnt, 0) = Kaisu Then
                        If WX - Gosa <= Kabe2Data(cnt, 1) And Kabe2Data(cnt, 1) <= WX + Gosa And WY - Gosa <= Kabe2Data(cnt, 2) And Kabe2Data(cnt, 2) <= WY + Gosa Then
                            TanTenCnt = TanTenCnt + 1
                            TempData(TanTenCnt, 0) = Kabe2Data(cnt, 1)
                            TempData(TanTenCnt, 1) = Kabe2Data(cnt, 2)
                            TempData(TanTenCnt, 2) = Math.Sqrt((WX - Kabe2Data(cnt, 1)) ^ 2 + (WY - Kabe2Data(cnt, 2)) ^ 2)
                            If TanTenCnt = 20 Then Exit For

                        ElseIf WX - Gosa <= Kabe2Data(cnt, 4) And Kabe2Data(cnt, 4) <= WX + Gosa And WY - Gosa <= Kabe2Data(cnt, 5) And Kabe2Data(cnt, 5) <= WY + Gosa Then
                            TanTenCnt = TanTenCnt + 1
                            TempData(TanTenCnt, 0) = Kabe2Data(cnt, 4)
                            TempData(TanTenCnt, 1) = Kabe2Data(cnt, 5)
                            TempData(TanTenCnt, 2) = Math.Sqrt((WX - Kabe2Data(cnt, 4)) ^ 2 + (WY - Kabe2Data(cnt, 5)) ^ 2)
                            If TanTenCnt = 20 Then Exit For
                        End If
                    End If
                Next
            End If

            If Kabe3Count <> 0 Then
                For cnt As Int32 = 0 To Kabe3Count - 1
                    If Kabe3Data(cnt, 0) = Kaisu Then
                        If WX - Gosa <= Kabe3Data(cnt, 1) And Kabe3Data(cnt, 1) <= WX + Gosa And WY - Gosa <= Kabe3Data(cnt, 2) And Kabe3Data(cnt, 2) <= WY + Gosa Then
                            TanTenCnt = TanTenCnt + 1
                            TempData(TanTenCnt, 0) = Kabe3Data(cnt, 1)
                            TempData(TanTenCnt, 1) = Kabe3Data(cnt, 2)
                            TempData(TanTenCnt, 2) = Math.Sqrt((WX - Kabe3Data(cnt, 1)) ^ 2 + (WY - Kabe3Data(cnt, 2)) ^ 2)
                            If TanTenCnt = 20 Then Exit For

                        ElseIf WX - Gosa <= Kabe3Data(cnt, 4) And Kabe3Data(cnt, 4) <= WX + Gosa And WY - Gosa <= Kabe3Data(cnt, 5) And Kabe3Data(cnt, 5) <= WY + Gosa Then
                            TanTenCnt = TanTenCnt + 1
                            TempData(TanTenCnt, 0) = Kabe3Data(cnt, 4)
                            TempData(TanTenCnt, 1) = Kabe3Data(cnt, 5)
                            TempData(TanTenCnt, 2) = Math.Sqrt((WX - Kabe3Data(cnt, 4)) ^ 2 + (WY - Kabe3Data(cnt, 5)) ^ 2)
                            If TanTenCnt = 20 Then Exit For
                        End If
                    End If
                Next
            End If

            ' Sujikai rows are tested only on the current floor, with the start point preferred
            ' over the end point, as in the wall tables.
            If SujikaiCount <> 0 Then
                For cnt As Int32 = 0 To SujikaiCount - 1
                    If SujikaiData(cnt, 0) = Kaisu Then
                        If WX - Gosa <= SujikaiData(cnt, 1) And SujikaiData(cnt, 1) <= WX + Gosa And WY - Gosa <= SujikaiData(cnt, 2) And SujikaiData(cnt, 2) <= WY + Gosa Then
                            TanTenCnt = TanTenCnt + 1
                            TempData(TanTenCnt, 0) = SujikaiData(cnt, 1)
                            TempData(TanTenCnt, 1) = SujikaiData(cnt, 2)
                            TempData(TanTenCnt, 2) = Math.Sqrt((WX - SujikaiData(cnt, 1)) ^ 2 + (WY - SujikaiData(cnt, 2)) ^ 2)
                            If TanTenCnt = 20 Then Exit For

                        ElseIf WX - Gosa <= SujikaiData(cnt, 4) And SujikaiData(cnt, 4) <= WX + Gosa And WY - Gosa <= SujikaiData(cnt, 5) And SujikaiData(cnt, 5) <= WY + Gosa Then
                            TanTenCnt = TanTenCnt + 1
                            TempData(TanTenCnt, 0) = SujikaiData(cnt, 4)
                            TempData(TanTenCnt, 1) = SujikaiData(cnt, 5)
                            TempData(TanTenCnt, 2) = Math.Sqrt((WX - SujikaiData(cnt, 4)) ^ 2 + (WY - SujikaiData(cnt, 5)) ^ 2)
                            If TanTenCnt = 20 Then Exit For
                        End If
                    End If
                Next
            End If
        End If

        ' Seisin is scanned for every WorkSentakuSyile value. Only the 階柱のみ端点ToolStripMenuItem
        ' jump above bypasses it.
        If SeisinCount <> 0 Then
            For cnt As Int32 = 0 To SeisinCount - 1
                If SeisinData(cnt, 0) = Kaisu Then
                    If WX - Gosa <= SeisinData(cnt, 1) And SeisinData(cnt, 1) <= WX + Gosa And WY - Gosa <= SeisinData(cnt, 2) And SeisinData(cnt, 2) <= WY + Gosa Then
                        TanTenCnt = TanTenCnt + 1
                        TempData(TanTenCnt, 0) = SeisinData(cnt, 1)
                        TempData(TanTenCnt, 1) = SeisinData(cnt, 2)
                        TempData(TanTenCnt, 2) = Math.Sqrt((WX - SeisinData(cnt, 1)) ^ 2 + (WY - SeisinData(cnt, 2)) ^ 2)
                        If TanTenCnt = 20 Then Exit For
                    ElseIf WX - Gosa <= SeisinData(cnt, 4) And SeisinData(cnt, 4) <= WX + Gosa And WY - Gosa <= SeisinData(cnt, 5) And SeisinData(cnt, 5) <= WY + Gosa Then
                        TanTenCnt = TanTenCnt + 1
                        TempData(TanTenCnt, 0) = SeisinData(cnt, 4)
                        TempData(TanTenCnt, 1) = SeisinData(cnt, 5)
                        TempData(TanTenCnt, 2) = Math.Sqrt((WX - SeisinData(cnt, 4)) ^ 2 + (WY - SeisinData(cnt, 5)) ^ 2)
                        If TanTenCnt = 20 Then Exit For
                    End If
                End If
            Next
        End If

        If OukaZaiCount <> 0 Then
            For cnt As Int32 = 0 To OukaZaiCount - 1
                If OukaZaiData(cnt, 0) = Kaisu Then
                    If WX - Gosa <= OukaZaiData(cnt, 1) And OukaZaiData(cnt, 1) <= WX + Gosa And WY - Gosa <= OukaZaiData(cnt, 2) And OukaZaiData(cnt, 2) <= WY + Gosa Then
                        TanTenCnt = TanTenCnt + 1
                        TempData(TanTenCnt, 0) = OukaZaiData(cnt, 1)
                        TempData(TanTenCnt, 1) = OukaZaiData(cnt, 2)
                        TempData(TanTenCnt, 2) = Math.Sqrt((WX - OukaZaiData(cnt, 1)) ^ 2 + (WY - OukaZaiData(cnt, 2)) ^ 2)
                        ' Unlike the other tables, reaching 20 here jumps straight on. A nonzero
                        ' WorkSentakuSyile lands at YukaChk, which skips the mode test below, so
                        ' with mode 13 or 11 the floor tables are still scanned in this case. Mode
                        ' 0 goes directly to the selection.
                        If TanTenCnt = 20 Then
                            If WorkSentakuSyile <> 0 Then
                                GoTo YukaChk
                            Else
                                GoTo ChkEndTen
                            End If
                        End If
                    ElseIf WX - Gosa <= OukaZaiData(cnt, 4) And OukaZaiData(cnt, 4) <= WX + Gosa And WY - Gosa <= OukaZaiData(cnt, 5) And OukaZaiData(cnt, 5) <= WY + Gosa Then
                        TanTenCnt = TanTenCnt + 1
                        TempData(TanTenCnt, 0) = OukaZaiData(cnt, 4)
                        TempData(TanTenCnt, 1) = OukaZaiData(cnt, 5)
                        TempData(TanTenCnt, 2) = Math.Sqrt((WX - OukaZaiData(cnt, 4)) ^ 2 + (WY - OukaZaiData(cnt, 5)) ^ 2)
                        ' Same jump rule as for the start point, applied to an end-point hit.
                        If TanTenCnt = 20 Then
                            If WorkSentakuSyile <> 0 Then
                                GoTo YukaChk
                            Else
                                GoTo ChkEndTen
                            End If
                        End If
                    End If
                End If
            Next
        End If
        ' Modes 0, 13 and 11 skip the floor groups.
        If WorkSentakuSyile = 0 Or WorkSentakuSyile = 13 Or WorkSentakuSyile = 11 Then GoTo ChkEndTen

YukaChk:
        ' Floor rows are tested at all four corners of the rectangle spanned by (col1, col2) and
        ' (col4, col5), in this order: (x1, y1), (x2, y2), (x1, y2), (x2, y1). Only the first
        ' corner that lies inside the square is taken.
        If YukaCount <> 0 Then
            For cnt As Int32 = 0 To YukaCount - 1
                If YukaData(cnt, 0) = Kaisu Then
                    If WX - Gosa <= YukaData(cnt, 1) And YukaData(cnt, 1) <= WX + Gosa And WY - Gosa <= YukaData(cnt, 2) And YukaData(cnt, 2) <= WY + Gosa Then
                        TanTenCnt = TanTenCnt + 1
                        TempData(TanTenCnt, 0) = YukaData(cnt, 1)
                        TempData(TanTenCnt, 1) = YukaData(cnt, 2)
                        TempData(TanTenCnt, 2) = Math.Sqrt((WX - YukaData(cnt, 1)) ^ 2 + (WY - YukaData(cnt, 2)) ^ 2)
                        If TanTenCnt = 20 Then Exit For
                    ElseIf WX - Gosa <= YukaData(cnt, 4) And YukaData(cnt, 4) <= WX + Gosa And WY - Gosa <= YukaData(cnt, 5) And YukaData(cnt, 5) <= WY + Gosa Then
                        TanTenCnt = TanTenCnt + 1
                        TempData(TanTenCnt, 0) = YukaData(cnt, 4)
                        TempData(TanTenCnt, 1) = YukaData(cnt, 5)
                        TempData(TanTenCnt, 2) = Math.Sqrt((WX - YukaData(cnt, 4)) ^ 2 + (WY - YukaData(cnt, 5)) ^ 2)
                        If TanTenCnt = 20 Then Exit For
                    ElseIf WX - Gosa <= YukaData(cnt, 1) And YukaData(cnt, 1) <= WX + Gosa And WY - Gosa <= YukaData(cnt, 5) And YukaData(cnt, 5) <= WY + Gosa Then
                        ' Mixed corner (x1, y2). For a rectangle from (0, 0) to (10, 20), this is
                        ' the point (0, 20).
                        TanTenCnt = TanTenCnt + 1
                        TempData(TanTenCnt, 0) = YukaData(cnt, 1)
                        TempData(TanTenCnt, 1) = YukaData(cnt, 5)
                        TempData(TanTenCnt, 2) = Math.Sqrt((WX - YukaData(cnt, 1)) ^ 2 + (WY - YukaData(cnt, 5)) ^ 2)
                        If TanTenCnt = 20 Then Exit For
                    ElseIf WX - Gosa <= YukaData(cnt, 4) And YukaData(cnt, 4) <= WX + Gosa And WY - Gosa <= YukaData(cnt, 2) And YukaData(cnt, 2) <= WY + Gosa Then
                        ' Last mixed corner (x2, y1), which for the same rectangle is (10, 0).
                        TanTenCnt = TanTenCnt + 1
                        TempData(TanTenCnt, 0) = YukaData(cnt, 4)
                        TempData(TanTenCnt, 1) = YukaData(cnt, 2)
                        TempData(TanTenCnt, 2) = Math.Sqrt((WX - YukaData(cnt, 4)) ^ 2 + (WY - YukaData(cnt, 2)) ^ 2)
                        If TanTenCnt = 20 Then Exit For
                    End If
                End If
            Next
        End If

        ' Yuka2Data is tested with the same four-corner order as YukaData, and only on the current
        ' floor.
        If Yuka2Count <> 0 Then
            For cnt As Int32 = 0 To Yuka2Count - 1
                If Yuka2Data(cnt, 0) = Kaisu Then
                    If WX - Gosa <= Yuka2Data(cnt, 1) And Yuka2Data(cnt, 1) <= WX + Gosa And WY - Gosa <= Yuka2Data(cnt, 2) And Yuka2Data(cnt, 2) <= WY + Gosa Then
                        TanTenCnt = TanTenCnt + 1
                        TempData(TanTenCnt, 0) = Yuka2Data(cnt, 1)
                        TempData(TanTenCnt, 1) = Yuka2Data(cnt, 2)
                        TempData(TanTenCnt, 2) = Math.Sqrt((WX - Yuka2Data(cnt, 1)) ^ 2 + (WY - Yuka2Data(cnt, 2)) ^ 2)
                        If TanTenCnt = 20 Then Exit For
                    ElseIf WX - Gosa <= Yuka2Data(cnt, 4) And Yuka2Data(cnt, 4) <= WX + Gosa And WY - Gosa <= Yuka2Data(cnt, 5) And Yuka2Data(cnt, 5) <= WY + Gosa Then
                        TanTenCnt = TanTenCnt + 1
                        TempData(TanTenCnt, 0) = Yuka2Data(cnt, 4)
                        TempData(TanTenCnt, 1) = Yuka2Data(cnt, 5)
                        TempData(TanTenCnt, 2) = Math.Sqrt((WX - Yuka2Data(cnt, 4)) ^ 2 + (WY - Yuka2Data(cnt, 5)) ^ 2)
                        If TanTenCnt = 20 Then Exit For
                    ElseIf WX - Gosa <= Yuka2Data(cnt, 1) And Yuka2Data(cnt, 1) <= WX + Gosa And WY - Gosa <= Yuka2Data(cnt, 5) And Yuka2Data(cnt, 5) <= WY + Gosa Then
                        TanTenCnt = TanTenCnt + 1
                        TempData(TanTenCnt, 0) = Yuka2Data(cnt, 1)
                        TempData(TanTenCnt, 1) = Yuka2Data(cnt, 5)
                        TempData(TanTenCnt, 2) = Math.Sqrt((WX - Yuka2Data(cnt, 1)) ^ 2 + (WY - Yuka2Data(cnt, 5)) ^ 2)
                        If TanTenCnt = 20 Then Exit For
                    ElseIf WX - Gosa <= Yuka2Data(cnt, 4) And Yuka2Data(cnt, 4) <= WX + Gosa And WY - Gosa <= Yuka2Data(cnt, 2) And Yuka2Data(cnt, 2) <= WY + Gosa Then
                        TanTenCnt = TanTenCnt + 1
                        TempData(TanTenCnt, 0) = Yuka2Data(cnt, 4)
                        TempData(TanTenCnt, 1) = Yuka2Data(cnt, 2)
                        TempData(TanTenCnt, 2) = Math.Sqrt((WX - Yuka2Data(cnt, 4)) ^ 2 + (WY - Yuka2Data(cnt, 2)) ^ 2)
                        If TanTenCnt = 20 Then Exit For
                    End If
                End If
            Next
        End If

ChkEndTen:
        ' No candidate in any scanned table: the sub gives an audible beep and returns. WX, WY and
        ' TanTenChk keep their previous values.
        If TanTenCnt = 0 Then
            Console.Beep()
            Exit Sub
        End If
        ' Linear minimum search over rows 1 to TanTenCnt. Because the comparison is a strict
        ' greater-than, a tie keeps the earlier row, so table scan order decides ties. With
        ' distances 3.0, 1.5 and 1.5, the second row wins.
        For cnt As Int32 = 1 To TanTenCnt
            If cnt = 1 Then
                WX = TempData(cnt, 0)
                WY = TempData(cnt, 1)
                TanTenBuf = TempData(cnt, 2)
            Else
                If TanTenBuf > TempData(cnt, 2) Then
                    WX = TempData(cnt, 0)
                    WY = TempData(cnt, 1)
                    TanTenBuf = TempData(cnt, 2)
                End If
            End If
        Next
        ' TanTenChk is set only on this success path. The no-hit return and the error handler both
        ' leave it unchanged.
        TanTenChk = True
        Exit Sub

ErrTanTen:
        ' The error handler shows a single exclamation-icon OK dialog. There is no Resume, so the
        ' sub ends after the dialog, and WX and WY keep whatever values they had when the error
        ' occurred.
        Dim Msg As String = "端点部分がオーバーフローしました。"
        Dim stl As MessageBoxIcon = MessageBoxIcon.Exclamation
        Dim btn As MessageBoxButtons = MessageBoxButtons.OK
        Dim msgret As DialogResult
        msgret = MessageBox.Show(Msg, "注意", btn, stl)

    End Sub

End Class
