' Draws brace markers for the current floor. For each brace record whose floor column matches
' Kaisu, the routine reads the two endpoints into the shared scratch array SujikaiZusi. It
' classifies the brace as vertical, horizontal, shallow or steep, keeping that code in slot 6. It
' then draws the brace line plus one or two triangular arrowheads, chosen by the record's marker
' code. All drawing goes through the class's g object with a single gray pen, which is released
' before the routine returns.
Partial Public Class maincad
    Inherits Form

    ''' <summary>
    ''' 筋かい表示
    ''' </summary>
    Private Sub 筋かい表示2()
        ' NUr/NUr2 hold the X and Y of the midpoint (index 0), the two corners 300 behind it (1,
        ' 2) and the two corners 300 ahead of it (3, 4); ZCo/ZCo2 are their floored integer copies
        ' at the same indices.
        Dim NUr(4), NUr2(4) As Object
        ' KaiSaZ(1..4) are the floored start X, start Y, end X and end Y; index 0 is unused.
        Dim ZCo(4) As Integer, ZCo2(4) As Integer, KaiSaZ(4) As Integer
        Dim i As Integer, KRise As Integer, KaiKake As Integer
        ' AA is the slope ratio, and BB and DD are the cosine and sine of its angle; they are
        ' declared Object, so all arithmetic on them is late-bound.
        Dim AA, BB, DD As Object
        Dim fp As New Pen(ColorTranslator.FromOle(RGB(150, 150, 150)))
        ' With no brace records the pen is disposed on this early exit too, and nothing is drawn.
        If SujikaiCount = 0 Then fp.Dispose() : Exit Sub

        ' The 50 width and the fixed offsets 100, 150 and 300 below are in the same units as the
        ' endpoints, so marker size does not depend on brace length.
        fp.Width = 50
        For i = 0 To SujikaiCount - 1
            ' Only braces on floor Kaisu are drawn; column 0 goes through Val so a text floor
            ' number compares numerically.
            If Val(SujikaiData(i, 0)) = Kaisu Then
                ' Columns 1, 2, 4 and 5 are passed to DrawLine as start X, start Y, end X and end
                ' Y; column 3 is not read here.
                SujikaiZusi(1) = SujikaiData(i, 1)
                SujikaiZusi(2) = SujikaiData(i, 2)
                SujikaiZusi(3) = SujikaiData(i, 4)
                SujikaiZusi(4) = SujikaiData(i, 5)
                ' Equal X values give code 2 (vertical), otherwise equal Y values give code 1
                ' (horizontal); a zero-length brace with both equal gets 2.
                If SujikaiZusi(1) = SujikaiZusi(3) Then
                    SujikaiZusi(6) = 2
                ElseIf SujikaiZusi(2) = SujikaiZusi(4) Then
                    SujikaiZusi(6) = 1
                Else
                    ' For a diagonal, |dx| >= |dy| gives 3 (shallow), else 4 (steep), so a
                    ' 45-degree brace is shallow; for example (0,0)-(3000,1000) gives 3 and
                    ' (0,0)-(1000,2000) gives 4.
                    If Math.Abs(SujikaiZusi(1) - SujikaiZusi(3)) >= Math.Abs(SujikaiZusi(2) - SujikaiZusi(4)) Then
                        SujikaiZusi(6) = 3
                    Else
                        SujikaiZusi(6) = 4
                    End If
                End If
                ' Int floors toward negative infinity; these values feed the brace line and the
                ' axis-parallel markers.
                KaiSaZ(1) = Int(Val(SujikaiZusi(1)))
                KaiSaZ(2) = Int(Val(SujikaiZusi(2)))
                KaiSaZ(3) = Int(Val(SujikaiZusi(3)))
                KaiSaZ(4) = Int(Val(SujikaiZusi(4)))
                ' Column 8 selects the marker: 1 is one head pointing toward larger Y (or larger
                ' X), 2 is one head pointing the other way, and 3 is two heads whose tips meet at
                ' the midpoint; any other value draws nothing for this brace, not even its line.
                If SujikaiData(i, 8) = 1 Then
                    If SujikaiZusi(6) = 2 Then 'Y軸に平行
                        ' The tip sits 100 past the midpoint toward larger Y, with the 300-wide
                        ' base 300 behind it; for X 1000 and Y 0 to 2000, KRise is 1100 and the
                        ' base runs from (850,800) to (1150,800).
                        KRise = Int((Val(SujikaiZusi(2)) + Val(SujikaiZusi(4))) / 2) + 100
                        g.DrawLine(fp, KaiSaZ(1), KRise, (KaiSaZ(1) - 150), (KRise - 300))
                        g.DrawLine(fp, KaiSaZ(1), KRise, (KaiSaZ(1) + 150), (KRise - 300))
                        g.DrawLine(fp, (KaiSaZ(1) - 150), (KRise - 300), (KaiSaZ(1) + 150), (KRise - 300))
                        g.DrawLine(fp, KaiSaZ(1), KaiSaZ(2), KaiSaZ(3), KaiSaZ(4))
                    ElseIf SujikaiZusi(6) = 1 Then 'ｘ軸に平行
                        ' In the horizontal counterpart, the tip sits 100 past the midpoint toward
                        ' larger X, and the base is a vertical segment 300 behind it.
                        KaiKake = Int((Val(SujikaiZusi(1)) + Val(SujikaiZusi(3))) / 2) + 100
                        g.DrawLine(fp, KaiKake, KaiSaZ(2), (KaiKake - 300), (KaiSaZ(2) + 150))
                        g.DrawLine(fp, KaiKake, KaiSaZ(2), (KaiKake - 300), (KaiSaZ(2) - 150))
                        g.DrawLine(fp, (KaiKake - 300), (KaiSaZ(2) - 150), (KaiKake - 300), (KaiSaZ(2) + 150))
                        g.DrawLine(fp, KaiSaZ(1), KaiSaZ(2), KaiSaZ(3), KaiSaZ(4))
                    ElseIf SujikaiZusi(6) = 4 Then 'Y軸より急傾斜
                        ' The midpoint stays fractional here and is only floored when copied into
                        ' ZCo.
                        NUr(0) = (Val(SujikaiZusi(1)) + Val(SujikaiZusi(3))) / 2
                        NUr2(0) = (Val(SujikaiZusi(2)) + Val(SujikaiZusi(4))) / 2
                        ' The angle comes from dx/dy, so (DD, BB) is the unit vector along the
                        ' brace with positive Y, whichever endpoint comes first, and (BB, -DD) is
                        ' perpendicular to it; for (0,0)-(1000,2000), AA is 0.5, BB is about 0.894
                        ' and DD is about 0.447.
                        AA = (Val(SujikaiZusi(3)) - Val(SujikaiZusi(1))) / (Val(SujikaiZusi(4)) - Val(SujikaiZusi(2)))
                        BB = System.Math.Cos(Math.Atan(AA))
                        DD = System.Math.Sin(Math.Atan(AA))
                        ' Each corner is the midpoint minus 300 along plus or minus 150 across, so
                        ' the tip is the midpoint itself (no 100 offset) and points toward larger
                        ' Y; continuing the example, corner 1 is about (500.0, 664.6) and corner 2
                        ' about (231.7, 798.8).
                        NUr(1) = 150 * BB - 300 * DD + NUr(0)
                        NUr2(1) = -150 * DD - 300 * BB + NUr2(0)
                        NUr(2) = -150 * BB - 300 * DD + NUr(0)
                        NUr2(2) = 150 * DD - 300 * BB + NUr2(0)
                        ' Rounding happens once per point, after rotation, so the three sides
                        ' share exact integer endpoints.
                        ZCo(0) = Int(NUr(0)) : ZCo2(0) = Int(NUr2(0))
                        ZCo(1) = Int(NUr(1)) : ZCo2(1) = Int(NUr2(1))
                        ZCo(2) = Int(NUr(2)) : ZCo2(2) = Int(NUr2(2))
                        ' The two sides run from the tip, then the base closes the triangle.
                        g.DrawLine(fp, ZCo(0), ZCo2(0), ZCo(1), ZCo2(1))
                        g.DrawLine(fp, ZCo(0), ZCo2(0), ZCo(2), ZCo2(2))
                        g.DrawLine(fp, ZCo(1), ZCo2(1), ZCo(2), ZCo2(2))
                        g.DrawLine(fp, KaiSaZ(1), KaiSaZ(2), KaiSaZ(3), KaiSaZ(4))
                    ElseIf SujikaiZusi(6) = 3 Then 'Y軸より緩傾斜
                        NUr(0) = (Val(SujikaiZusi(1)) + Val(SujikaiZusi(3))) / 2
                        NUr2(0) = (Val(SujikaiZusi(2)) + Val(SujikaiZusi(4))) / 2
                        ' The shallow case takes the angle from dy/dx instead, so (BB, DD) is
                        ' along the brace with positive X and (-DD, BB) is across it.
                        AA = (Val(SujikaiZusi(4)) - Val(SujikaiZusi(2))) / (Val(SujikaiZusi(3)) - Val(SujikaiZusi(1)))
                        BB = System.Math.Cos(Math.Atan(AA))
                        DD = System.Math.Sin(Math.Atan(AA))
                        ' The corners are 300 back along the brace toward smaller X and 150 to
                        ' each side, so the tip at the midpoint points toward larger X.
                        NUr(1) = -300 * BB - 150 * DD + NUr(0)
                        NUr2(1) = (-300 * DD) + 150 * BB + NUr2(0)
                        NUr(2) = -300 * BB + 150 * DD + NUr(0)
                        NUr2(2) = -300 * DD - 150 * BB + NUr2(0)
                        ZCo(0) = Int(NUr(0)) : ZCo2(0) = Int(NUr2(0))
                        ZCo(1) = Int(NUr(1)) : ZCo2(1) = Int(NUr2(1))
                        ZCo(2) = Int(NUr(2)) : ZCo2(2) = Int(NUr2(2))
                        g.DrawLine(fp, ZCo(0), ZCo2(0), ZCo(1), ZCo2(1))
                        g.DrawLine(fp, ZCo(0), ZCo2(0), ZCo(2), ZCo2(2))
                        g.DrawLine(fp, ZCo(1), ZCo2(1), ZCo(2), ZCo2(2))
                        g.DrawLine(fp, KaiSaZ(1), KaiSaZ(2), KaiSaZ(3), KaiSaZ(4))
                    End If
                ElseIf SujikaiData(i, 8) = 2 Then
                    If SujikaiZusi(6) = 2 Then 'Y軸に平行
                        ' This mirrors code 1: the tip is 100 before the midpoint and the base
                        ' lies at KRise + 300, so the head points toward smaller Y.
                        KRise = Int((Val(SujikaiZusi(2)) + Val(SujikaiZusi(4))) / 2) - 100
                        g.DrawLine(fp, KaiSaZ(1), KRise, (KaiSaZ(1) - 150), (KRise + 300))
                        g.DrawLine(fp, KaiSaZ(1), KRise, (KaiSaZ(1) + 150), (KRise + 300))
                        g.DrawLine(fp, (KaiSaZ(1) - 150), (KRise + 300), (KaiSaZ(1) + 150), (KRise + 300))
                        g.DrawLine(fp, KaiSaZ(1), KaiSaZ(2), KaiSaZ(3), KaiSaZ(4))
                    ElseIf SujikaiZusi(6) = 1 Then 'ｘ軸に平行
                        ' The horizontal mirror puts the tip 100 before the midpoint with the base
                        ' 300 toward larger X, so the head points toward smaller X.
                        KaiKake = Int((Val(SujikaiZusi(1)) + Val(SujikaiZusi(3))) / 2) - 100
                        g.DrawLine(fp, KaiKake, KaiSaZ(2), (KaiKake + 300), (KaiSaZ(2) + 150))
                        g.DrawLine(fp, KaiKake, KaiSaZ(2), (KaiKake + 300), (KaiSaZ(2) - 150))
                        g.DrawLine(fp, (KaiKake + 300), (KaiSaZ(2) - 150), (KaiKake + 300), (KaiSaZ(2) + 150))
                        g.DrawLine(fp, KaiSaZ(1), KaiSaZ(2), KaiSaZ(3), KaiSaZ(4))
                    ElseIf SujikaiZusi(6) = 4 Then 'Y軸より急傾斜
                        NUr(0) = (Val(SujikaiZusi(1)) + Val(SujikaiZusi(3))) / 2
                        NUr2(0) = (Val(SujikaiZusi(2)) + Val(SujikaiZusi(4))) / 2
                        AA = (Val(SujikaiZusi(3)) - Val(SujikaiZusi(1))) / (Val(SujikaiZusi(4)) - Val(SujikaiZusi(2)))
                        BB = System.Math.Cos(Math.Atan(AA))
                        DD = System.Math.Sin(Math.Atan(AA))
                        ' Corners 3 and 4 lie 300 ahead along the brace, so the tip at the
                        ' midpoint points toward smaller Y; separate indices let code 3 hold both
                        ' corner sets at once.
                        NUr(3) = (150 * BB + 300 * DD) + NUr(0)
                        NUr2(3) = (-150 * DD + 300 * BB) + NUr2(0)
                        NUr(4) = (-150 * BB + 300 * DD) + NUr(0)
                        NUr2(4) = (150 * DD + 300 * BB) + NUr2(0)
                        ZCo(0) = Int(NUr(0)) : ZCo2(0) = Int(NUr2(0))
                        ZCo(3) = Int(NUr(3)) : ZCo2(3) = Int(NUr2(3))
                        ZCo(4) = Int(NUr(4)) : ZCo2(4) = Int(NUr2(4))
                        g.DrawLine(fp, ZCo(0), ZCo2(0), ZCo(3), ZCo2(3))
                        g.DrawLine(fp, ZCo(0), ZCo2(0), ZCo(4), ZCo2(4))
                        g.DrawLine(fp, ZCo(3), ZCo2(3), ZCo(4), ZCo2(4))
                        g.DrawLine(fp, KaiSaZ(1), KaiSaZ(2), KaiSaZ(3), KaiSaZ(4))
                    ElseIf SujikaiZusi(6) = 3 Then 'Y軸より緩傾斜
                        NUr(0) = (Val(SujikaiZusi(1)) + Val(SujikaiZusi(3))) / 2
                        NUr2(0) = (Val(SujikaiZusi(2)) + Val(SujikaiZusi(4))) / 2
                        AA = (Val(SujikaiZusi(4)) - Val(SujikaiZusi(2))) / (Val(SujikaiZusi(3)) - Val(SujikaiZusi(1)))
                        BB = System.Math.Cos(Math.Atan(AA))
                        DD = System.Math.Sin(Math.Atan(AA))
                        ' These corners lie 300 ahead toward larger X, so the tip at the midpoint
                        ' points toward smaller X.
                        NUr(3) = (300 * BB - 150 * DD) + NUr(0)
                        NUr2(3) = (300 * DD + 150 * BB) + NUr2(0)
                        NUr(4) = (300 * BB + 150 * DD) + NUr(0)
                        NUr2(4) = (300 * DD - 150 * BB) + NUr2(0)
                        ZCo(0) = Int(NUr(0)) : ZCo2(0) = Int(NUr2(0))
                        ZCo(3) = Int(NUr(3)) : ZCo2(3) = Int(NUr2(3))
                        ZCo(4) = Int(NUr(4)) : ZCo2(4) = Int(NUr2(4))
                        g.DrawLine(fp, ZCo(0), ZCo2(0), ZCo(3), ZCo2(3))
                        g.DrawLine(fp, ZCo(0), ZCo2(0), ZCo(4), ZCo2(4))
                        g.DrawLine(fp, ZCo(3), ZCo2(3), ZCo(4), ZCo2(4))
                        g.DrawLine(fp, KaiSaZ(1), KaiSaZ(2), KaiSaZ(3), KaiSaZ(4))
                    End If
                ElseIf SujikaiData(i, 8) = 3 Then
                    If SujikaiZusi(6) = 2 Then 'Y軸に平行
                        ' There is no 100 offset here: both tips meet exactly at the midpoint,
                        ' with one base 300 on each side.
                        KRise = Int((Val(SujikaiZusi(2)) + Val(SujikaiZusi(4))) / 2)
                        g.DrawLine(fp, KaiSaZ(1), KRise, (KaiSaZ(1) - 150), (KRise - 300))
                        g.DrawLine(fp, KaiSaZ(1), KRise, (KaiSaZ(1) + 150), (KRise - 300))
                        g.DrawLine(fp, (KaiSaZ(1) - 150), (KRise - 300), (KaiSaZ(1) + 150), (KRise - 300))
                        ' The second head is the first one reflected across the midpoint's
                        ' horizontal line.
                        g.DrawLine(fp, KaiSaZ(1), KRise, (KaiSaZ(1) - 150), (KRise + 300))
                        g.DrawLine(fp, KaiSaZ(1), KRise, (KaiSaZ(1) + 150), (KRise + 300))
                        g.DrawLine(fp, (KaiSaZ(1) - 150), (KRise + 300), (KaiSaZ(1) + 150), (KRise + 300))
                        g.DrawLine(fp, KaiSaZ(1), KaiSaZ(2), KaiSaZ(3), KaiSaZ(4))
                    ElseIf SujikaiZusi(6) = 1 Then 'ｘ軸に平行
                        ' Both horizontal heads share the tip at the midpoint, with bases at X
                        ' minus 300 and X plus 300.
                        KaiKake = Int((Val(SujikaiZusi(1)) + Val(SujikaiZusi(3))) / 2)
                        g.DrawLine(fp, KaiKake, KaiSaZ(2), (KaiKake - 300), (KaiSaZ(2) + 150))
                        g.DrawLine(fp, KaiKake, KaiSaZ(2), (KaiKake - 300), (KaiSaZ(2) - 150))
                        g.DrawLine(fp, (KaiKake - 300), (KaiSaZ(2) - 150), (KaiKake - 300), (KaiSaZ(2) + 150))
                        g.DrawLine(fp, KaiKake, KaiSaZ(2), (KaiKake + 300), (KaiSaZ(2) + 150))
                        g.DrawLine(fp, KaiKake, KaiSaZ(2), (KaiKake + 300), (KaiSaZ(2) - 150))
                        g.DrawLine(fp, (KaiKake + 300), (KaiSaZ(2) - 150), (KaiKake + 300), (KaiSaZ(2) + 150))
                        g.DrawLine(fp, KaiSaZ(1), KaiSaZ(2), KaiSaZ(3), KaiSaZ(4))
                    ElseIf SujikaiZusi(6) = 4 Then 'Y軸より急傾斜
                        NUr(0) = (Val(SujikaiZusi(1)) + Val(SujikaiZusi(3))) / 2
                        NUr2(0) = (Val(SujikaiZusi(2)) + Val(SujikaiZusi(4))) / 2
                        AA = (Val(SujikaiZusi(3)) - Val(SujikaiZusi(1))) / (Val(SujikaiZusi(4)) - Val(SujikaiZusi(2)))
                        BB = System.Math.Cos(Math.Atan(AA))
                        DD = System.Math.Sin(Math.Atan(AA))
                        NUr(1) = 150 * BB - 300 * DD + NUr(0)
                        NUr2(1) = -150 * DD - 300 * BB + NUr2(0)
                        NUr(2) = -150 * BB - 300 * DD + NUr(0)
                        NUr2(2) = 150 * DD - 300 * BB + NUr2(0)
                        ' Corner 3 is corner 2 reflected through the midpoint, and corner 4 is
                        ' corner 1 reflected.
                        NUr(3) = 150 * BB + 300 * DD + NUr(0)
                        NUr2(3) = -150 * DD + 300 * BB + NUr2(0)
                        NUr(4) = -150 * BB + 300 * DD + NUr(0)
                        NUr2(4) = 150 * DD + 300 * BB + NUr2(0)
                        ZCo(0) = Int(NUr(0)) : ZCo2(0) = Int(NUr2(0))
                        ZCo(1) = Int(NUr(1)) : ZCo2(1) = Int(NUr2(1))
                        ZCo(2) = Int(NUr(2)) : ZCo2(2) = Int(NUr2(2))
                        ZCo(3) = Int(NUr(3)) : ZCo2(3) = Int(NUr2(3))
                        ZCo(4) = Int(NUr(4)) : ZCo2(4) = Int(NUr2(4))
                        ' Because of those reflections, segments 2–3 and 1–4 cross at the midpoint
                        ' and give all four tip sides, while 1–2 and 3–4 are the two bases.
                        g.DrawLine(fp, ZCo(2), ZCo2(2), ZCo(3), ZCo2(3))
                        g.DrawLine(fp, ZCo(1), ZCo2(1), ZCo(4), ZCo2(4))
                        g.DrawLine(fp, ZCo(1), ZCo2(1), ZCo(2), ZCo2(2))
                        g.DrawLine(fp, ZCo(3), ZCo2(3), ZCo(4), ZCo2(4))
                        g.DrawLine(fp, KaiSaZ(1), KaiSaZ(2), KaiSaZ(3), KaiSaZ(4))
                    ElseIf SujikaiZusi(6) = 3 Then 'Y軸より緩傾斜
                        NUr(0) = (Val(SujikaiZusi(1)) + Val(SujikaiZusi(3))) / 2
                        NUr2(0) = (Val(SujikaiZusi(2)) + Val(SujikaiZusi(4))) / 2
                        AA = (Val(SujikaiZusi(4)) - Val(SujikaiZusi(2))) / (Val(SujikaiZusi(3)) - Val(SujikaiZusi(1)))
                        BB = System.Math.Cos(Math.Atan(AA))
                        DD = System.Math.Sin(Math.Atan(AA))
                        ' Here the corners lie 300 along and 150 across the brace. They are joined
                        ' in the same hourglass order as in the steep case.
                        NUr(1) = -300 * BB - 150 * DD + NUr(0)
                        NUr2(1) = -300 * DD + 150 * BB + NUr2(0)
                        NUr(2) = -300 * BB + 150 * DD + NUr(0)
                        NUr2(2) = -300 * DD - 150 * BB + NUr2(0)
                        ' As in the steep case, corners 3 and 4 are corners 2 and 1 reflected
                        ' through the midpoint.
                        NUr(3) = 300 * BB - 150 * DD + NUr(0)
                        NUr2(3) = 300 * DD + 150 * BB + NUr2(0)
                        NUr(4) = 300 * BB + 150 * DD + NUr(0)
                        NUr2(4) = 300 * DD - 150 * BB + NUr2(0)
                        ZCo(0) = Int(NUr(0)) : ZCo2(0) = Int(NUr2(0))
                        ZCo(1) = Int(NUr(1)) : ZCo2(1) = Int(NUr2(1))
                        ZCo(2) = Int(NUr(2)) : ZCo2(2) = Int(NUr2(2))
                        ZCo(3) = Int(NUr(3)) : ZCo2(3) = Int(NUr2(3))
                        ZCo(4) = Int(NUr(4)) : ZCo2(4) = Int(NUr2(4))
                        g.DrawLine(fp, ZCo(2), ZCo2(2), ZCo(3), ZCo2(3))
                        g.DrawLine(fp, ZCo(1), ZCo2(1), ZCo(4), ZCo2(4))
                        g.DrawLine(fp, ZCo(1), ZCo2(1), ZCo(2), ZCo2(2))
                        g.DrawLine(fp, ZCo(3), ZCo2(3), ZCo(4), ZCo2(4))
                        g.DrawLine(fp, KaiSaZ(1), KaiSaZ(2), KaiSaZ(3), KaiSaZ(4))
                    End If
                End If
            End If
        Next
        ' The pen is disposed once after every record has been drawn.
        fp.Dispose()
    End Sub

End Class
