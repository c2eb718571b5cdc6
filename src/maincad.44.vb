' Finds which stored line or floor region lies under the working point (WX, WY) and records its
' 1-based index in WorkLine, leaving 0 when nothing is hit. LineSarch picks one data table by
' HojosenYuseiChk or WorkSentakuSyile and tests only rows whose column 0 equals Kaisu.
' PointStyleLineSarch tests every row of ZenLineData. Both searches widen a tolerance radius Z
' from 10 up to Gosa in steps of 10 and stop at the first segment within that radius, so a segment
' reached in a tighter band wins over a lower-numbered one farther away. PointStyleLineSarch may
' also move WX and WY onto the hit segment, so code that calls it sees a changed working point
' afterwards.
Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    '座標のデータを入れる変数
    '読み取ったデータを入れる変数
    '最大データ数を求める変数

    ' 20111112
    '作業中のデータ位置

    ' 20111112追加
    Private Sub LineSarch()
        ' The result comes back only through WorkLine. Segment rows are read with the level in
        ' column 0, the start point in columns 1 and 2 and the end point in columns 4 and 5;
        ' column 3 is not read.
        Dim DA2, D1, D2 As Double
        Dim A, C, D, E, F As Double

        Dim J As Integer
        Dim Z As Double
        Dim Hensuu1()
        Dim Footing As Integer
        Dim X0, Y0, XA, YA, X1, Y1, X2, Y2, X3, Y3 As Double
        Dim M As Integer
        Dim L1(), L2()
        J = 0
        X0 = 0
        Y0 = 0
        X1 = 0
        Y1 = 0
        X3 = 0
        Y3 = 0
        DA2 = 0
        C = 0
        D1 = 0
        D2 = 0
        Footing = 0
        ReDim L1(1)
        ReDim L2(1)
        ReDim Hensuu1(4)
        If WorkStyle = 1 Or WorkStyle = 2 Or WorkStyle = 4 Or WorkStyle = 5 Or WorkStyle = 18 Then
            ' 20111118 すべて取得に移動
        Else
        End If
        ' Reset first so that every early Exit Sub below reports no hit.
        WorkLine = 0

        Dim gosatti0 As Double

        gosatti0 = 0.000001
        XA = WX
        YA = WY

        ' HojosenYuseiChk takes precedence over WorkSentakuSyile. Any WorkSentakuSyile value not
        ' listed here leaves Footing at 0, and the search ends at the check below.
        If HojosenYuseiChk = True Then
            Footing = HojosenCount
        ElseIf WorkSentakuSyile = 10 Then
            Footing = SujikaiCount
        ElseIf WorkSentakuSyile = 15 Then
            Footing = SeisinCount
        ElseIf WorkSentakuSyile = 4 Then
            Footing = OukaZaiCount
        ElseIf WorkSentakuSyile = 1 Then
            Footing = Kabe1Count
        ElseIf WorkSentakuSyile = 9 Then
            Footing = Kabe2Count
        ElseIf WorkSentakuSyile = 14 Then
            Footing = Kabe3Count
        ElseIf WorkSentakuSyile = 11 Then
            Footing = MensekiCount
        ElseIf WorkSentakuSyile = 12 Then
            Footing = KabetyoCount
        ElseIf WorkSentakuSyile = 0 Then
            ' Categories 0 and 13 hold rectangles rather than segments, so they skip the distance
            ' test and go straight to the containment check at YukaChk.
            If YukaCount = 0 Then
                Exit Sub
            End If
            GoTo YukaChk
        ElseIf WorkSentakuSyile = 13 Then
            If Yuka2Count = 0 Then
                Exit Sub
            End If
            GoTo YukaChk
        End If
        If Footing = 0 Then
            Exit Sub
        End If
        ' Z is the tolerance radius. If Gosa is below 10 the loop never runs and WorkLine stays 0.
        For Z = 10 To Gosa Step 10
            ' 20111125 を複数か所のみ対応-------------------------------------------------------------------------------
            For M = 0 To Footing - 1
                If HojosenYuseiChk = True Then
                    Hensuu1(0) = HojosenData(M, 0)
                    Hensuu1(1) = HojosenData(M, 1)
                    Hensuu1(2) = HojosenData(M, 2)
                    Hensuu1(3) = HojosenData(M, 4)
                    Hensuu1(4) = HojosenData(M, 5)
                ElseIf WorkSentakuSyile = 10 Then
                    Hensuu1(0) = SujikaiData(M, 0)
                    Hensuu1(1) = SujikaiData(M, 1)
                    Hensuu1(2) = SujikaiData(M, 2)
                    Hensuu1(3) = SujikaiData(M, 4)
                    Hensuu1(4) = SujikaiData(M, 5)
                ElseIf WorkSentakuSyile = 4 Then
                    Hensuu1(0) = OukaZaiData(M, 0)
                    Hensuu1(1) = OukaZaiData(M, 1)
                    Hensuu1(2) = OukaZaiData(M, 2)
                    Hensuu1(3) = OukaZaiData(M, 4)
                    Hensuu1(4) = OukaZaiData(M, 5)
                ElseIf WorkSentakuSyile = 1 Then
                    Hensuu1(0) = Kabe1Data(M, 0)
                    Hensuu1(1) = Kabe1Data(M, 1)
                    Hensuu1(2) = Kabe1Data(M, 2)
                    Hensuu1(3) = Kabe1Data(M, 4)
                    Hensuu1(4) = Kabe1Data(M, 5)
                ElseIf WorkSentakuSyile = 9 Then
                    Hensuu1(0) = Kabe2Data(M, 0)
                    Hensuu1(1) = Kabe2Data(M, 1)
                    Hensuu1(2) = Kabe2Data(M, 2)
                    Hensuu1(3) = Kabe2Data(M, 4)
                    Hensuu1(4) = Kabe2Data(M, 5)
                ElseIf WorkSentakuSyile = 14 Then
                    Hensuu1(0) = Kabe3Data(M, 0)
                    Hensuu1(1) = Kabe3Data(M, 1)
                    Hensuu1(2) = Kabe3Data(M, 2)
                    Hensuu1(3) = Kabe3Data(M, 4)
                    Hensuu1(4) = Kabe3Data(M, 5)
                ElseIf WorkSentakuSyile = 11 Then
                    Hensuu1(0) = MensekiData(M, 0)
                    Hensuu1(1) = MensekiData(M, 1)
                    Hensuu1(2) = MensekiData(M, 2)
                    Hensuu1(3) = MensekiData(M, 4)
                    Hensuu1(4) = MensekiData(M, 5)
                ElseIf WorkSentakuSyile = 12 Then
                    Hensuu1(0) = KabetyoData(M, 0)
                    Hensuu1(1) = KabetyoData(M, 1)
                    Hensuu1(2) = KabetyoData(M, 2)
                    Hensuu1(3) = KabetyoData(M, 4)
                    Hensuu1(4) = KabetyoData(M, 5)
                ElseIf WorkSentakuSyile = 15 Then
                    Hensuu1(0) = SeisinData(M, 0)
                    Hensuu1(1) = SeisinData(M, 1)
                    Hensuu1(2) = SeisinData(M, 2)
                    Hensuu1(3) = SeisinData(M, 4)
                    Hensuu1(4) = SeisinData(M, 5)
                End If

                ' Only rows on the current level Kaisu are candidates.
                If Hensuu1(0) = Kaisu Then
                    X0 = Hensuu1(1)
                    Y0 = Hensuu1(2)
                    X1 = Hensuu1(3)
                    Y1 = Hensuu1(4)
                    A = X1 - X0
                    E = Y1 - Y0
                    C = A ^ 2 + E ^ 2
                    X2 = XA - X0
                    Y2 = YA - Y0
                    F = A * Y2 - E * X2
                    D = (A * X2 + E * Y2)
                    ' F is the cross product of the segment direction with the vector to the
                    ' point, so |F|/sqrt(C) is the perpendicular distance to the infinite line,
                    ' and D1 > 0 means that distance is under Z. Example: segment (0,0)-(100,0)
                    ' and point (50,15) give C=10000 and F=1500, so D1 is negative at Z=10 and
                    ' positive at Z=20. A zero-length segment gives D1=0 and is never hit.
                    D1 = Z ^ 2 * C - F ^ 2
                    If D1 > gosatti0 Then
                        ' The distance test ignores the segment ends, so the point must also lie
                        ' alongside the segment. For a horizontal segment it must be strictly
                        ' between the X ends; for a vertical one, strictly between the Y ends; for
                        ' a slanted one, inside the bounding box widened by 100 on each side.
                        If Y0 = Y1 Then
                            If X0 <= X1 And X0 < XA And X1 > XA Then
                            ElseIf X0 >= X1 And X0 > XA And X1 < XA Then
                            Else
                                GoTo LoopNext
                            End If
                        ElseIf X0 = X1 Then
                            If Y0 <= Y1 And Y0 < YA And Y1 > YA Then
                            ElseIf Y0 >= Y1 And Y0 > YA And Y1 < YA Then
                            Else
                                GoTo LoopNext
                            End If

                        Else
                            If X0 <= X1 And X0 - 100 < XA And X1 + 100 > XA Then
                            ElseIf X0 >= X1 And X0 + 100 > XA And X1 - 100 < XA Then
                            Else
                                GoTo LoopNext
                            End If
                            If Y0 <= Y1 And Y0 - 100 < YA And Y1 + 100 > YA Then
                            ElseIf Y0 >= Y1 And Y0 + 100 > YA And Y1 - 100 < YA Then
                            Else
                                GoTo LoopNext
                            End If
                        End If
                        ' Stored as M+1 so that 0 can mean no hit; the first match ends the whole
                        ' search.
                        WorkLine = M + 1
                        Exit Sub
                    End If
                End If
LoopNext:

            Next
        Next
        Exit Sub

YukaChk:
        ' 20111125 を複数か所のみ対応-------------------------------------------------------------------------------
        If WorkSentakuSyile = 0 Then
            For M = 0 To YukaCount - 1

                ' Inclusive rectangle test that treats columns 1 and 2 as the lower X and Y bounds
                ' and columns 4 and 5 as the upper ones, so a row stored with reversed corners
                ' never matches.
                If YukaData(M, 0) = Kaisu And WX >= YukaData(M, 1) And WX <= YukaData(M, 4) And WY >= YukaData(M, 2) And WY <= YukaData(M, 5) Then

                    ' Leaving the For by GoTo keeps M at the matching row.
                    GoTo YukaChk2

                End If
            Next
            Exit Sub
        ElseIf WorkSentakuSyile = 13 Then

            For M = 0 To Yuka2Count - 1

                If Yuka2Data(M, 0) = Kaisu And WX >= Yuka2Data(M, 1) And WX <= Yuka2Data(M, 4) And WY >= Yuka2Data(M, 2) And WY <= Yuka2Data(M, 5) Then

                    GoTo YukaChk2

                End If
            Next
            Exit Sub
        End If
        Exit Sub
YukaChk2:
        ' Same 1-based convention as the segment search.
        WorkLine = M + 1

    End Sub

    ' 20111112追加
    Private Sub PointStyleLineSarch()
        ' Same hit test as LineSarch, but over every row of ZenLineData with no level filter. Each
        ' row's start point is read from columns 1 and 2 and its end point from columns 3 and 4.
        Dim DA2, D1, D2 As Double
        Dim A, C, D, E, F As Double

        Dim J As Integer
        Dim Z As Double
        Dim Hensuu1()
        Dim Footing As Integer
        Dim X0, Y0, XA, YA, X1, Y1, X2, Y2, X3, Y3 As Double
        Dim M As Integer
        Dim L1(), L2()
        J = 0
        X0 = 0
        Y0 = 0
        X1 = 0
        Y1 = 0
        X3 = 0
        Y3 = 0
        DA2 = 0
        C = 0
        D1 = 0
        D2 = 0
        Footing = 0
        ReDim L1(1)
        ReDim L2(1)
        ReDim Hensuu1(4)
        WorkLine = 0
        Dim gosatti0 As Double

        gosatti0 = 0.000001
        XA = WX
        YA = WY

        Footing = ZenLineCount

        If Footing = 0 Then
            Exit Sub
        End If
        ' 20111202 グローバル変数　Gosaをローカル対応
        Dim Gosa72 As Double
        Gosa72 = Gosa
        ' Rows are tested in index order within each band, so the lowest-numbered row in the
        ' smallest band that reaches the point wins.
        For Z = 10 To Gosa72 Step 10
            For M = 0 To Footing - 1
                Hensuu1(1) = ZenLineData(M, 1)
                Hensuu1(2) = ZenLineData(M, 2)
                Hensuu1(3) = ZenLineData(M, 3)
                Hensuu1(4) = ZenLineData(M, 4)
                X0 = Hensuu1(1)
                Y0 = Hensuu1(2)
                X1 = Hensuu1(3)
                Y1 = Hensuu1(4)

                A = X1 - X0
                E = Y1 - Y0
                C = A ^ 2 + E ^ 2
                X2 = XA - X0
                Y2 = YA - Y0
                F = A * Y2 - E * X2
                D = (A * X2 + E * Y2)
                ' Same distance test as in LineSarch: D1 > 0 means the perpendicular distance is
                ' below Z.
                D1 = Z ^ 2 * C - F ^ 2
                If D1 > gosatti0 Then
                    If Y0 = Y1 Then
                        If X0 <= X1 And X0 < XA And X1 > XA Then
                        ElseIf X0 >= X1 And X0 > XA And X1 < XA Then
                        Else
                            GoTo LoopNext
                        End If
                    ElseIf X0 = X1 Then
                        If Y0 <= Y1 And Y0 < YA And Y1 > YA Then
                        ElseIf Y0 >= Y1 And Y0 > YA And Y1 < YA Then
                        Else
                            GoTo LoopNext
                        End If

                    Else
                        If X0 <= X1 And X0 - 100 < XA And X1 + 100 > XA Then
                        ElseIf X0 >= X1 And X0 + 100 > XA And X1 - 100 < XA Then
                        Else
                            GoTo LoopNext
                        End If
                        If Y0 <= Y1 And Y0 - 100 < YA And Y1 + 100 > YA Then
                        ElseIf Y0 >= Y1 And Y0 + 100 > YA And Y1 - 100 < YA Then
                        Else
                            GoTo LoopNext
                        End If
                    End If
                    WorkLine = M + 1

                    ' For the listed styles with PointStyle 5, and separately for style 18, the
                    ' working point is snapped onto the segment. Style 18 is absent from this
                    ' list, so D1 is square-rooted only once.
                    If ((WorkStyle = 0 Or WorkStyle = 3 Or WorkStyle = 7 Or WorkStyle = 8 Or WorkStyle = 9 Or WorkStyle = 10 Or WorkStyle = 11 Or WorkStyle = 12 Or WorkStyle = 13 Or WorkStyle = 14 Or WorkStyle = 15 Or WorkStyle = 16 Or WorkStyle = 17 Or WorkStyle = 34 Or WorkStyle = 25 Or WorkStyle = 26 Or WorkStyle = 27 Or WorkStyle = 28 Or WorkStyle = 29 Or WorkStyle = 30 Or WorkStyle = 110 Or WorkStyle = 111) And PointStyle = 5) Then

                        D1 = Math.Sqrt(D1)

                        ' The two values t = (D ± sqrt(D1))/C are where the circle of radius Z
                        ' around the point cuts the line X0+A*t, Y0+E*t, and their midpoint t =
                        ' D/C is the foot of the perpendicular. With segment (0,0)-(100,0), point
                        ' (50,15) and Z=20, t is about 0.632 and 0.368, giving X of 63.2 and 36.8
                        ' and a midpoint of (50, 0).
                        For J = 0 To 1
                            If J = 0 Then
                                D2 = D1
                            Else
                                D2 = -D1
                            End If
                            DA2 = (D + D2) / C
                            X3 = X0 + A * DA2
                            Y3 = Y0 + E * DA2
                            L1(J) = X3
                            L2(J) = Y3
                        Next

                        ' Fix truncates toward zero at one decimal, so 12.37 becomes 12.3 and
                        ' -12.37 becomes -12.3. WX and WY are overwritten here.
                        WX = Fix((L1(0) + L1(1)) / 2 * 10) / 10
                        WY = Fix((L2(0) + L2(1)) / 2 * 10) / 10
                    End If
                    ' Same snapping as above, applied to style 18 whatever PointStyle is.
                    If WorkStyle = 18 Then
                        D1 = Math.Sqrt(D1)

                        For J = 0 To 1
                            If J = 0 Then
                                D2 = D1
                            Else
                                D2 = -D1
                            End If
                            DA2 = (D + D2) / C
                            X3 = X0 + A * DA2
                            Y3 = Y0 + E * DA2
                            L1(J) = X3
                            L2(J) = Y3
                        Next

                        WX = Fix((L1(0) + L1(1)) / 2 * 10) / 10
                        WY = Fix((L2(0) + L2(1)) / 2 * 10) / 10

                    End If

                    ' Leaves after the first hit whether or not the point was snapped.
                    Exit Sub
                End If

LoopNext:
            Next
        Next


    End Sub

End Class
