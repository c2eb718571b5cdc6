' Snap helpers and line deletion for the drawing form, all working through shared form state: the
' pick point WX/WY, the 1-based WorkLine that the line searches set, and the KotenData/KotenCount
' intersection table. KohTenSerch rebuilds that table from every pair of lines in ZenLineData, so
' it must run before KohTen, which snaps WX/WY to the nearest stored intersection. TyuTen,
' SenjoTen and SuityokuTen snap to a line's midpoint, to a point on it, or to the foot of a
' perpendicular dropped on it. TansenSakujo blanks the picked line's row in its category array,
' and 床エリア選択 marks the floor rectangle that contains the pick point.
Partial Public Class maincad
    Inherits Form

    ''' <summary>
    ''' SuityokuTen reads these as the source point when drawFlag is False; KohTenSerch declares
    ''' locals with the same names, so it never touches these fields.
    ''' </summary>
    Dim PX3 As Object
    Dim PY3 As Object


    '交点のサーチと洗い出し　規定数更新
    Private Sub KohTen()

        Dim i, j, n As Integer
        ' Rows 1..a hold x, y and the distance to the pick point; the search below stops at 20
        ' candidates.
        Dim Kouho(200, 2) As Object
        Dim a, b As Object
        On Error GoTo Erorr1
        a = 0
        b = 0
        If KotenCount = 0 Then Exit Sub
        ' KohTenSerch can leave KotenCount at 4001 when it stops on overflow, so this cap keeps
        ' the loop inside KotenData.
        If KotenCount > 4000 Then KotenCount = 4000
        For i = 1 To KotenCount
            ' The window is a square of side 2*Gosa centred on WX/WY, not a circle, so corner hits
            ' up to Gosa*√2 away still qualify.
            If (WX - Gosa <= KotenData(i, 0)) And (KotenData(i, 0) <= WX + Gosa) And (WY - Gosa <= KotenData(i, 1)) And (KotenData(i, 1) <= WY + Gosa) Then
                a = a + 1
                Kouho(a, 0) = KotenData(i, 0)
                Kouho(a, 1) = KotenData(i, 1)
                Kouho(a, 2) = Math.Sqrt((WX - KotenData(i, 0)) ^ 2 + (WY - KotenData(i, 1)) ^ 2)
                If a = 20 Then Exit For
            End If
        Next i
        If a = 0 Then
            Console.Beep()
            Exit Sub
        End If
        '最短距離の交点を抽出
        For j = 1 To a
            ' The first candidate seeds the minimum; the strict > below means that on equal
            ' distances the earlier stored intersection wins.
            If j = 1 Then
                WX = Kouho(j, 0)
                WY = Kouho(j, 1)
                b = Kouho(j, 2)
            Else
                If b > Kouho(j, 2) Then
                    WX = Kouho(j, 0)
                    WY = Kouho(j, 1)
                    b = Kouho(j, 2)
                End If
            End If
        Next j
        Exit Sub
Erorr1:
        MessageBox.Show("交点部分がオーバーフローしました。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

    End Sub

    '交点のサーチと洗い出し　規定数更新
    Private Sub KohTenSerch()

        Dim i, j, LineCount As Integer
        ' Row 0 is unused: ZenLineData row i is copied to row i+1, so the pair loops can run
        ' 1-based.
        Dim LineData(5000, 8) As Object
        Dim A1, B1, C1, D1, E1, F1, Tyokkei, Length, Length1, Length2, Length3, Length4 As Double
        ' These locals shadow the form's WX, WY, PX3 and PY3, so intersections found here go only
        ' into KotenData and the pick point stays untouched.
        Dim PX1, PY1, PX3, PY3, PX4, PY4, MX, MY, WX, WY As Double
        PX1 = 0.0
        PY1 = 0.0
        PX3 = 0.0
        PY3 = 0.0
        PX4 = 0.0
        PY4 = 0.0
        MX = 0.0
        MY = 0.0
        LineCount = 0
        ' Clears rows 0..4000, the full range that KohTen may read back.
        For i = 0 To 4000
            For j = 0 To 1
                KotenData(i, j) = 0
            Next j
        Next i
        KotenCount = 0
        Length = 0.000001
        If ZenLineCount > 0 Then
            For i = 0 To ZenLineCount - 1
                LineData(i + 1, 1) = ZenLineData(i, 1)
                LineData(i + 1, 2) = ZenLineData(i, 2)
                LineData(i + 1, 3) = ZenLineData(i, 3)
                LineData(i + 1, 4) = ZenLineData(i, 4)
            Next i
            LineCount = ZenLineCount
        End If
        ' Fewer than two lines give no pair to intersect, and the table stays cleared with a count
        ' of zero.
        If LineCount = 0 Or LineCount = 1 Then
            Exit Sub
        End If
        ' The offset j runs from 1 to LineCount-i, so each unordered pair (i, i+j) is tested
        ' exactly once.
        For i = 1 To LineCount - 1
            PX1 = LineData(i, 1)
            PY1 = LineData(i, 2)
            PX3 = LineData(i, 3)
            PY3 = LineData(i, 4)
            Length1 = PX3 - PX1
            Length2 = PY3 - PY1
            ' Gives the line A1*x + C1*y + E1 = 0 through both endpoints; B1, D1 and F1 below
            ' describe the second line the same way.
            A1 = -Length2
            C1 = Length1
            E1 = PX1 * PY3 - PX3 * PY1
            For j = 1 To LineCount - i
                PX4 = LineData(i + j, 1)
                PY4 = LineData(i + j, 2)
                MX = LineData(i + j, 3)
                MY = LineData(i + j, 4)
                Length3 = MX - PX4
                Length4 = MY - PY4
                B1 = -Length4
                D1 = Length3
                F1 = PX4 * MY - MX * PY4
                ' Determinant of the two line equations; below 1e-6 the lines count as parallel
                ' and the pair is skipped.
                Tyokkei = A1 * D1 - B1 * C1
                If Math.Abs(Tyokkei) >= Length Then
                    ' Cramer's rule, then truncation toward zero to 0.1: 12.37 gives 12.3 and
                    ' -12.37 gives -12.3.
                    WX = Fix((C1 * F1 - D1 * E1) / Tyokkei * 10) / 10
                    WY = Fix((B1 * E1 - A1 * F1) / Tyokkei * 10) / 10
                    '一つめのラインの点１と点２
                    If LineData(i, 1) < LineData(i, 3) Then
                        ' The bounds are strict, so an intersection lying on an endpoint is
                        ' rejected (x = 10 on a segment spanning 0..10); an axis whose endpoints
                        ' are equal is not checked at all.
                        If WX <= LineData(i, 1) Or LineData(i, 3) <= WX Then GoTo NextI
                    ElseIf LineData(i, 1) > LineData(i, 3) Then
                        If WX <= LineData(i, 3) Or LineData(i, 1) <= WX Then GoTo NextI
                    End If
StepA:
                    If LineData(i, 2) < LineData(i, 4) Then
                        If WY <= LineData(i, 2) Or LineData(i, 4) <= WY Then GoTo NextI
                    ElseIf LineData(i, 2) > LineData(i, 4) Then
                        If WY <= LineData(i, 4) Or LineData(i, 2) <= WY Then GoTo NextI
                    End If
StepB:
                    '二つめのラインの点１と点２
                    If LineData(i + j, 1) < LineData(i + j, 3) Then
                        If WX <= LineData(i + j, 1) Or LineData(i + j, 3) <= WX Then GoTo NextI
                    ElseIf LineData(i + j, 1) > LineData(i + j, 3) Then
                        If WX <= LineData(i + j, 3) Or LineData(i + j, 1) <= WX Then GoTo NextI
                    End If
StepC:
                    If LineData(i + j, 2) < LineData(i + j, 4) Then
                        If WY <= LineData(i + j, 2) Or LineData(i + j, 4) <= WY Then GoTo NextI
                    ElseIf LineData(i + j, 2) > LineData(i + j, 4) Then
                        If WY <= LineData(i + j, 4) Or LineData(i + j, 2) <= WY Then GoTo NextI
                    End If
StepD:
                    KotenCount += 1
                    ' The count is raised before this test, so on overflow it is left at 4001 and
                    ' the 4001st point is never stored.
                    If KotenCount > 4000 Then Exit Sub
                    KotenData(KotenCount, 0) = WX
                    KotenData(KotenCount, 1) = WY
                End If
NextI:
            Next j
        Next i
Ending1:
    End Sub


    '中点指定
    Private Sub TyuTen()

        PointStyleLineSarch()
        If WorkLine > 0 Then
            ' Midpoint of the picked line (row WorkLine-1), truncated to 0.1: x ends 0 and 10.25
            ' give 5.125, then 5.1.
            WX = Fix(((ZenLineData((WorkLine - 1), 1) + ZenLineData((WorkLine - 1), 3)) / 2) * 10) / 10
            WY = Fix(((ZenLineData((WorkLine - 1), 2) + ZenLineData((WorkLine - 1), 4)) / 2) * 10) / 10
        Else
            Console.Beep()
        End If
    End Sub

    '線上指定
    Private Sub SenjoTen()

        PointStyleLineSarch()
        ' Only a failed search is reported here; no coordinate is computed in this routine.
        If WorkLine = 0 Then
            Console.Beep()
        End If

    End Sub


    '垂線の交点指定
    Private Sub SuityokuTen()

        Dim cx1, cx2, cy1, cy2 As Double
        Dim Length1, Length2, Length3, Length4 As Double
        Dim Temp, Temp2 As Double
        Dim A1, B1, C1, D1, E1, F1, Tyokkei, Length As Double
        cx1 = 0
        cy1 = 0
        cx2 = 0
        cy2 = 0
        PointStyleLineSarch()
        Length = 0.000001
        If WorkLine > 0 Then
            ' WorkLine is switched to a 0-based row index and is still 0-based after this routine
            ' returns.
            WorkLine = WorkLine - 1
            cx1 = ZenLineData(WorkLine, 1)
            cx2 = ZenLineData(WorkLine, 3)
            cy1 = ZenLineData(WorkLine, 2)
            cy2 = ZenLineData(WorkLine, 4)
            ' Swapping the endpoints so that cy1 <= cy2 leaves the line itself unchanged; only the
            ' signs of the coefficients depend on it.
            If cy2 < cy1 Then
                Temp = cx1
                Temp2 = cx2
                cx1 = Temp2
                cx2 = Temp
                Temp = cy1
                Temp2 = cy2
                cy1 = Temp2
                cy2 = Temp
            End If
            Length1 = cx2 - cx1
            Length2 = cy2 - cy1
            Length3 = Length1 ^ 2 + Length2 ^ 2
            ' A line whose squared length is under 1e-6 has no direction to drop a perpendicular
            ' onto.
            If Length3 < Length Then
                Console.Beep()
                Exit Sub
            End If
            A1 = -(cy2 - cy1)
            C1 = cx2 - cx1
            E1 = cx1 * (cy2 - cy1) - cy1 * (cx2 - cx1)
            ' The perpendicular is dropped from PX1/PY1 while drawing and from the PX3/PY3 fields
            ' otherwise, both truncated to 0.1.
            If drawFlag = True Then
                Length1 = Fix(PX1 * 10) / 10
                Length2 = Fix(PY1 * 10) / 10
            Else
                Length1 = Fix(PX3 * 10) / 10
                Length2 = Fix(PY3 * 10) / 10
            End If
            ' The second line runs along the normal of the first and passes through the source
            ' point, so the two lines meet at the foot of the perpendicular.
            B1 = C1
            D1 = -A1
            F1 = A1 * Length2 - C1 * Length1
            ' Equals -(dx² + dy²), which the length check keeps nonzero. Example: line
            ' (0,0)-(10,0), point (3,5): A1=0, C1=10, E1=0, B1=10, D1=0, F1=-30, determinant -100,
            ' giving (3,0).
            Tyokkei = A1 * D1 - B1 * C1
            Length3 = (C1 * F1 - D1 * E1) / Tyokkei
            Length4 = (B1 * E1 - A1 * F1) / Tyokkei
            ' Unlike the midpoint and the intersections, the foot is stored without truncation to
            ' 0.1.
            WX = Length3
            WY = Length4
        Else
            Console.Beep()
        End If

    End Sub

    'タンシェン削除
    Private Sub TansenSakujo()
        Dim Mandatory As Integer

        ' LineSarch leaves WorkLine as a 1-based row number, with 0 meaning no line was found.
        LineSarch()
        '対象線が発見されている場合の処理
        If WorkLine <> 0 Then
                ' The auxiliary-line flag is checked before the category code; the chosen row is
                ' copied into ItijiData row 1 and then zeroed. The auxiliary and KabetyoData rows
                ' copy 10 columns, the others 20.
                If HojosenYuseiChk = True Then
                    For Mandatory = 0 To 9
                        ItijiData(1, Mandatory) = HojosenData((WorkLine - 1), Mandatory)
                        HojosenData((WorkLine - 1), Mandatory) = 0
                    Next
                ElseIf WorkSentakuSyile = 1 Then
                    For Mandatory = 0 To 19
                        ItijiData(1, Mandatory) = Kabe1Data((WorkLine - 1), Mandatory)
                        Kabe1Data((WorkLine - 1), Mandatory) = 0
                    Next
                ElseIf WorkSentakuSyile = 9 Then
                    For Mandatory = 0 To 19
                        ItijiData(1, Mandatory) = Kabe2Data((WorkLine - 1), Mandatory)
                        Kabe2Data((WorkLine - 1), Mandatory) = 0
                    Next
                ElseIf WorkSentakuSyile = 14 Then
                    For Mandatory = 0 To 19
                        ItijiData(1, Mandatory) = Kabe3Data((WorkLine - 1), Mandatory)
                        Kabe3Data((WorkLine - 1), Mandatory) = 0
                    Next
                ElseIf WorkSentakuSyile = 15 Then
                    For Mandatory = 0 To 19
                        ItijiData(1, Mandatory) = SeisinData((WorkLine - 1), Mandatory)
                        SeisinData((WorkLine - 1), Mandatory) = 0
                    Next
                ElseIf WorkSentakuSyile = 4 Then
                    For Mandatory = 0 To 19
                        ItijiData(1, Mandatory) = OukaZaiData((WorkLine - 1), Mandatory)
                        OukaZaiData((WorkLine - 1), Mandatory) = 0
                    Next
                ElseIf WorkSentakuSyile = 10 Then
                    For Mandatory = 0 To 19
                        ItijiData(1, Mandatory) = SujikaiData((WorkLine - 1), Mandatory)
                        SujikaiData((WorkLine - 1), Mandatory) = 0
                    Next
                ElseIf WorkSentakuSyile = 12 Then
                    For Mandatory = 0 To 9
                        ItijiData(1, Mandatory) = KabetyoData((WorkLine - 1), Mandatory)
                        KabetyoData((WorkLine - 1), Mandatory) = 0
                    Next
                ElseIf WorkSentakuSyile = 0 Then
                    For Mandatory = 0 To 19
                        ItijiData(1, Mandatory) = YukaData((WorkLine - 1), Mandatory)
                        YukaData((WorkLine - 1), Mandatory) = 0
                    Next
                ElseIf WorkSentakuSyile = 13 Then
                    For Mandatory = 0 To 19
                        ItijiData(1, Mandatory) = Yuka2Data((WorkLine - 1), Mandatory)
                        Yuka2Data((WorkLine - 1), Mandatory) = 0
                    Next
                End If
                ' Mode 11 keeps WorkLine and suppresses the beep; ＤＡＴＡ整理 runs for any found line,
                ' even when no category branch matched.
                If WorkSentakuSyile <> 11 Then
                    WorkLine = 0
                    TansenSakujoChk = True
                End If
                ＤＡＴＡ整理()
            Else
                If WorkSentakuSyile <> 11 Then Console.Beep()
            End If

    End Sub

    Private Sub 床エリア選択()

        Dim i As Integer
        ' -1 means no floor area is selected.
        WWorkLine = -1
        If WorkSentakuSyile = 0 Then
            For i = 0 To YukaCount - 1
                ' A record matches when it is on the current floor Kaisu and its rectangle, min
                ' corner in columns 1-2 and max in 4-5, contains the pick point, edges included;
                ' the first match wins.
                If YukaData(i, 0) = Kaisu And YukaData(i, 1) <= WX And YukaData(i, 4) >= WX And YukaData(i, 2) <= WY And YukaData(i, 5) >= WY Then
                    ' Column 19 set to 5 flags the record as selected, and WWorkLine keeps its
                    ' 0-based index.
                    YukaData(i, 19) = 5
                    WWorkLine = i
                    GoTo ZumiLabel
                End If
            Next i
        ElseIf WorkSentakuSyile = 13 Then
            For i = 0 To Yuka2Count - 1
                If Yuka2Data(i, 0) = Kaisu And Yuka2Data(i, 1) <= WX And Yuka2Data(i, 4) >= WX And Yuka2Data(i, 2) <= WY And Yuka2Data(i, 5) >= WY Then
                    Yuka2Data(i, 19) = 5
                    WWorkLine = i
                    GoTo ZumiLabel
                End If
            Next i
        End If
        ' Reached when nothing matched or when the mode is neither 0 nor 13; WWorkLine stays -1.
        Console.Beep()
        Exit Sub
ZumiLabel:
        SentakuZumiChk = True
        GamenSaihyoji()
    End Sub


End Class
