' Draws the brace markers for the current floor onto the form's drawing surface g. 筋かい表示 walks the
' shared SujikaiData table, keeps only the rows whose first column matches Kaisu, and draws each
' one as its straight line plus one or two triangular marks at its midpoint. The endpoints are
' staged in the shared SujikaiZusi array, and slot 6 of that array holds an orientation class that
' chooses between plain offset drawing and a rotated trigonometric construction. Column 8 of the
' row picks which triangles appear, and column 19 picks the colour.
Partial Public Class maincad
    Inherits System.Windows.Forms.Form

#Region "コマンド基本関数"

    ''' <summary>
    ''' Reads SujikaiCount, SujikaiData and Kaisu, overwrites SujikaiZusi slots 1 to 4 and 6 for
    ''' each drawn row, and draws through g, so g must be ready before this is called. ComData and
    ''' ComData1 hold horizontal and vertical coordinates as Doubles, and Y and X1 receive their
    ''' truncated Integer copies in the same order.
    ''' </summary>
    Private Sub 筋かい表示()
        Dim ComData(4) As Object
        Dim ComData1(4) As Object
        Dim x As Object
        Dim i As Integer
        Dim ax As Object
        Dim ss As Object
        ' The blue pen is only a placeholder, because every matching row disposes the current pen
        ' before it creates its own.
        Dim pen_b As New System.Drawing.Pen(System.Drawing.ColorTranslator.FromOle(RGB(0, 0, 255)))
        Dim xc As Integer
        Dim Z(4) As Integer
        Dim Y(4) As Integer
        Dim X1(4) As Integer
        ' An empty table returns before the loop, so no pen is replaced.
        If SujikaiCount = 0 Then Exit Sub

        For i = 0 To SujikaiCount - 1
            ' Rows of other floors are skipped entirely, and their pen and SujikaiZusi values are
            ' left untouched.
            If Val(SujikaiData(i, 0)) = Kaisu Then
                ' Disposing before reassigning means only one Pen is alive at a time, and the last
                ' one is released after the loop.
                pen_b.Dispose()
                ' A value of 5 in column 19 gives magenta, and any other value gives dark red.
                If Val(SujikaiData(i, 19)) = 5 Then
                    pen_b = New Pen(System.Drawing.ColorTranslator.FromOle(RGB(255, 0, 255)))
                Else
                    pen_b = New Pen(System.Drawing.ColorTranslator.FromOle(RGB(185, 0, 0)))
                End If
                ' The width of 50 and the 150 and 300 offsets below are all in g's drawing units,
                ' so the marks scale with the same transform as the line.
                pen_b.Width = 50
                ' Columns 1 and 2 are the start point and columns 4 and 5 are the end point;
                ' column 3 is not read here.
                SujikaiZusi(1) = SujikaiData(i, 1)
                SujikaiZusi(2) = SujikaiData(i, 2)
                SujikaiZusi(3) = SujikaiData(i, 4)
                SujikaiZusi(4) = SujikaiData(i, 5)
                ' Orientation class is 2 for equal x (vertical), 1 for equal y (horizontal), 3
                ' when |dx| >= |dy|, and 4 when |dy| is larger. A diagonal with |dx| equal to |dy|
                ' falls into class 3.
                If SujikaiZusi(1) = SujikaiZusi(3) Then
                    SujikaiZusi(6) = 2
                ElseIf SujikaiZusi(2) = SujikaiZusi(4) Then
                    SujikaiZusi(6) = 1
                ElseIf Math.Abs(SujikaiZusi(1) - SujikaiZusi(3)) >= Math.Abs(SujikaiZusi(2) - SujikaiZusi(4)) Then
                    SujikaiZusi(6) = 3
                Else
                    SujikaiZusi(6) = 4
                End If
                ' Int floors the values, so a coordinate of -0.5 becomes -1, not 0; the Z values
                ' are used only for the line itself and the axis-aligned marks.
                Z(1) = Int(Val(SujikaiZusi(1)))
                Z(2) = Int(Val(SujikaiZusi(2)))
                Z(3) = Int(Val(SujikaiZusi(3)))
                Z(4) = Int(Val(SujikaiZusi(4)))
                ' Column 8 chooses the mark: 1 is a triangle whose base lies on the
                ' lower-coordinate side, 2 mirrors it to the higher side, and 3 draws both as a
                ' bow-tie. Any other value draws nothing for the row, not even the line.
                If SujikaiData(i, 8) = 1 Then
                    If SujikaiZusi(6) = 2 Then
                        ' Vertical line with the apex 100 past the midpoint and the base 300 back
                        ' toward smaller y. For (1000,0) to (1000,2000): xc = 1100, apex
                        ' (1000,1100), base from (850,800) to (1150,800).
                        xc = Int((Val(SujikaiZusi(2)) + Val(SujikaiZusi(4))) / 2) + 100
                        g.DrawLine(pen_b, Z(1), xc, Z(1) - 150, xc - 300)
                        g.DrawLine(pen_b, Z(1), xc, Z(1) + 150, xc - 300)
                        g.DrawLine(pen_b, Z(1) - 150, xc - 300, Z(1) + 150, xc - 300)
                        g.DrawLine(pen_b, Z(1), Z(2), Z(3), Z(4))
                    ElseIf SujikaiZusi(6) = 1 Then
                        ' Horizontal case of the same shape, with the apex at midpoint x plus 100
                        ' and the base 300 back toward smaller x, spanning y ± 150.
                        xc = Int((Val(SujikaiZusi(1)) + Val(SujikaiZusi(3))) / 2) + 100
                        g.DrawLine(pen_b, xc, Z(2), xc - 300, Z(2) + 150)
                        g.DrawLine(pen_b, xc, Z(2), xc - 300, Z(2) - 150)
                        g.DrawLine(pen_b, xc - 300, Z(2) - 150, xc - 300, Z(2) + 150)
                        g.DrawLine(pen_b, Z(1), Z(2), Z(3), Z(4))
                    ElseIf SujikaiZusi(6) = 4 Then
                        ComData(0) = (Val(SujikaiZusi(1)) + Val(SujikaiZusi(3))) / 2
                        ComData1(0) = (Val(SujikaiZusi(2)) + Val(SujikaiZusi(4))) / 2
                        ' Class 4 guarantees |dy| > |dx| here, so the divisor is nonzero. Atan of
                        ' dx/dy is the line's angle from the y axis, and (ss, ax) is a unit vector
                        ' along the line with ax always positive.
                        x = ((Val(SujikaiZusi(3)) - Val(SujikaiZusi(1))) / (Val(SujikaiZusi(4)) - Val(SujikaiZusi(2))))

                        ax = Math.Cos(Math.Atan(x))
                        ss = Math.Sin(Math.Atan(x))
                        ' Points 1 and 2 are the base corners, 300 back along the line from the
                        ' midpoint apex and 150 to each side. For (0,0) to (600,800): ax = 0.8, ss
                        ' = 0.6, apex (300,400), point 1 (240,70), point 2 (0,250).
                        ComData(1) = (150 * ax - 300 * ss) + ComData(0)
                        ComData1(1) = (-150 * ss - 300 * ax) + ComData1(0)
                        ComData(2) = (-150 * ax - 300 * ss) + ComData(0)
                        ComData1(2) = (150 * ss - 300 * ax) + ComData1(0)
                        ' Unlike the axis-aligned branches, the sloped branches put the apex
                        ' exactly at the midpoint with no 100 offset.
                        Y(0) = Int(ComData(0))
                        X1(0) = Int(ComData1(0))
                        Y(1) = Int(ComData(1))
                        X1(1) = Int(ComData1(1))
                        Y(2) = Int(ComData(2))
                        X1(2) = Int(ComData1(2))
                        g.DrawLine(pen_b, Y(0), X1(0), Y(1), X1(1))
                        g.DrawLine(pen_b, Y(0), X1(0), Y(2), X1(2))
                        g.DrawLine(pen_b, Y(1), X1(1), Y(2), X1(2))
                        g.DrawLine(pen_b, Z(1), Z(2), Z(3), Z(4))
                    ElseIf SujikaiZusi(6) = 3 Then
                        ComData(0) = (Val(SujikaiZusi(1)) + Val(SujikaiZusi(3))) / 2
                        ComData1(0) = (Val(SujikaiZusi(2)) + Val(SujikaiZusi(4))) / 2
                        ' The slope is taken as dy/dx here, so (ax, ss) runs along the line toward
                        ' larger x. Class 3 has |dx| >= |dy|, and a nonzero dx keeps the divisor
                        ' nonzero.
                        x = ((Val(SujikaiZusi(4)) - Val(SujikaiZusi(2))) / (Val(SujikaiZusi(3)) - Val(SujikaiZusi(1))))

                        ax = Math.Cos(Math.Atan(x))
                        ss = Math.Sin(Math.Atan(x))
                        ' Base corners lie 300 back toward smaller x from the midpoint apex,
                        ' offset ±150 along the perpendicular (-ss, ax).
                        ComData(1) = (-300 * ax - 150 * ss) + ComData(0)
                        ComData1(1) = (-300 * ss + 150 * ax) + ComData1(0)
                        ComData(2) = (-300 * ax + 150 * ss) + ComData(0)
                        ComData1(2) = (-300 * ss - 150 * ax) + ComData1(0)
                        Y(0) = Int(ComData(0))
                        X1(0) = Int(ComData1(0))
                        Y(1) = Int(ComData(1))
                        X1(1) = Int(ComData1(1))
                        Y(2) = Int(ComData(2))
                        X1(2) = Int(ComData1(2))
                        g.DrawLine(pen_b, Y(0), X1(0), Y(1), X1(1))
                        g.DrawLine(pen_b, Y(0), X1(0), Y(2), X1(2))
                        g.DrawLine(pen_b, Y(1), X1(1), Y(2), X1(2))
                        g.DrawLine(pen_b, Z(1), Z(2), Z(3), Z(4))
                    End If
                ElseIf SujikaiData(i, 8) = 2 Then
                    If SujikaiZusi(6) = 2 Then
                        ' Mode 2 negates the 100 offset and adds 300 instead of subtracting, so
                        ' the triangle is the mirror image of mode 1 about the midpoint.
                        xc = Int((Val(SujikaiZusi(2)) + Val(SujikaiZusi(4))) / 2) - 100
                        g.DrawLine(pen_b, Z(1), xc, Z(1) - 150, xc + 300)
                        g.DrawLine(pen_b, Z(1), xc, Z(1) + 150, xc + 300)
                        g.DrawLine(pen_b, Z(1) - 150, xc + 300, Z(1) + 150, xc + 300)
                        g.DrawLine(pen_b, Z(1), Z(2), Z(3), Z(4))
                    ElseIf SujikaiZusi(6) = 1 Then
                        xc = Int((Val(SujikaiZusi(1)) + Val(SujikaiZusi(3))) / 2) - 100
                        g.DrawLine(pen_b, xc, Z(2), xc + 300, Z(2) + 150)
                        g.DrawLine(pen_b, xc, Z(2), xc + 300, Z(2) - 150)
                        g.DrawLine(pen_b, xc + 300, Z(2) - 150, xc + 300, Z(2) + 150)
                        g.DrawLine(pen_b, Z(1), Z(2), Z(3), Z(4))
                    ElseIf SujikaiZusi(6) = 4 Then
                        ComData(0) = (Val(SujikaiZusi(1)) + Val(SujikaiZusi(3))) / 2
                        ComData1(0) = (Val(SujikaiZusi(2)) + Val(SujikaiZusi(4))) / 2
                        x = ((Val(SujikaiZusi(3)) - Val(SujikaiZusi(1))) / (Val(SujikaiZusi(4)) - Val(SujikaiZusi(2))))

                        ax = Math.Cos(Math.Atan(x))
                        ss = Math.Sin(Math.Atan(x))
                        ' Points 3 and 4 are exactly points 1 and 2 reflected through the
                        ' midpoint, so the base sits 300 forward along the line.
                        ComData(3) = (150 * ax + 300 * ss) + ComData(0)
                        ComData1(3) = (-150 * ss + 300 * ax) + ComData1(0)
                        ComData(4) = (-150 * ax + 300 * ss) + ComData(0)
                        ComData1(4) = (150 * ss + 300 * ax) + ComData1(0)
                        Y(0) = Int(ComData(0))
                        X1(0) = Int(ComData1(0))
                        Y(3) = Int(ComData(3))
                        X1(3) = Int(ComData1(3))
                        Y(4) = Int(ComData(4))
                        X1(4) = Int(ComData1(4))
                        g.DrawLine(pen_b, Y(0), X1(0), Y(3), X1(3))
                        g.DrawLine(pen_b, Y(0), X1(0), Y(4), X1(4))
                        g.DrawLine(pen_b, Y(3), X1(3), Y(4), X1(4))
                        g.DrawLine(pen_b, Z(1), Z(2), Z(3), Z(4))
                    ElseIf SujikaiZusi(6) = 3 Then
                        ComData(0) = (Val(SujikaiZusi(1)) + Val(SujikaiZusi(3))) / 2
                        ComData1(0) = (Val(SujikaiZusi(2)) + Val(SujikaiZusi(4))) / 2
                        x = ((Val(SujikaiZusi(4)) - Val(SujikaiZusi(2))) / (Val(SujikaiZusi(3)) - Val(SujikaiZusi(1))))

                        ax = Math.Cos(Math.Atan(x))
                        ss = Math.Sin(Math.Atan(x))
                        ' Forward counterpart of the class 3 mode 1 corners, with the base 300
                        ' toward larger x.
                        ComData(3) = (300 * ax - 150 * ss) + ComData(0)
                        ComData1(3) = (300 * ss + 150 * ax) + ComData1(0)
                        ComData(4) = (300 * ax + 150 * ss) + ComData(0)
                        ComData1(4) = (300 * ss - 150 * ax) + ComData1(0)
                        Y(0) = Int(ComData(0))
                        X1(0) = Int(ComData1(0))
                        Y(3) = Int(ComData(3))
                        X1(3) = Int(ComData1(3))
                        Y(4) = Int(ComData(4))
                        X1(4) = Int(ComData1(4))
                        g.DrawLine(pen_b, Y(0), X1(0), Y(3), X1(3))
                        g.DrawLine(pen_b, Y(0), X1(0), Y(4), X1(4))
                        g.DrawLine(pen_b, Y(3), X1(3), Y(4), X1(4))
                        g.DrawLine(pen_b, Z(1), Z(2), Z(3), Z(4))
                    End If
                ElseIf SujikaiData(i, 8) = 3 Then
                    If SujikaiZusi(6) = 2 Then
                        ' No 100 offset here, so both apexes meet at the midpoint and the six
                        ' lines form two triangles opening in opposite directions.
                        xc = Int((Val(SujikaiZusi(2)) + Val(SujikaiZusi(4))) / 2)
                        g.DrawLine(pen_b, Z(1), xc, Z(1) - 150, xc - 300)
                        g.DrawLine(pen_b, Z(1), xc, Z(1) + 150, xc - 300)
                        g.DrawLine(pen_b, Z(1) - 150, xc - 300, Z(1) + 150, xc - 300)
                        g.DrawLine(pen_b, Z(1), xc, Z(1) - 150, xc + 300)
                        g.DrawLine(pen_b, Z(1), xc, Z(1) + 150, xc + 300)
                        g.DrawLine(pen_b, Z(1) - 150, xc + 300, Z(1) + 150, xc + 300)
                        g.DrawLine(pen_b, Z(1), Z(2), Z(3), Z(4))
                    ElseIf SujikaiZusi(6) = 1 Then
                        xc = Int((Val(SujikaiZusi(1)) + Val(SujikaiZusi(3))) / 2)
                        g.DrawLine(pen_b, xc, Z(2), xc - 300, Z(2) + 150)
                        g.DrawLine(pen_b, xc, Z(2), xc - 300, Z(2) - 150)
                        g.DrawLine(pen_b, xc - 300, Z(2) - 150, xc - 300, Z(2) + 150)
                        g.DrawLine(pen_b, xc, Z(2), xc + 300, Z(2) + 150)
                        g.DrawLine(pen_b, xc, Z(2), xc + 300, Z(2) - 150)
                        g.DrawLine(pen_b, xc + 300, Z(2) - 150, xc + 300, Z(2) + 150)
                        g.DrawLine(pen_b, Z(1), Z(2), Z(3), Z(4))
                    ElseIf SujikaiZusi(6) = 4 Then
                        ComData(0) = (Val(SujikaiZusi(1)) + Val(SujikaiZusi(3))) / 2
                        ComData1(0) = (Val(SujikaiZusi(2)) + Val(SujikaiZusi(4))) / 2
                        x = ((Val(SujikaiZusi(3)) - Val(SujikaiZusi(1))) / (Val(SujikaiZusi(4)) - Val(SujikaiZusi(2))))

                        ax = Math.Cos(Math.Atan(x))
                        ss = Math.Sin(Math.Atan(x))
                        ComData(1) = (150 * ax - 300 * ss) + ComData(0)
                        ComData1(1) = (-150 * ss - 300 * ax) + ComData1(0)
                        ComData(2) = (-150 * ax - 300 * ss) + ComData(0)
                        ComData1(2) = (150 * ss - 300 * ax) + ComData1(0)
                        ComData(3) = (150 * ax + 300 * ss) + ComData(0)
                        ComData1(3) = (-150 * ss + 300 * ax) + ComData1(0)
                        ComData(4) = (-150 * ax + 300 * ss) + ComData(0)
                        ComData1(4) = (150 * ss + 300 * ax) + ComData1(0)
                        Y(0) = Int(ComData(0))
                        X1(0) = Int(ComData1(0))
                        Y(1) = Int(ComData(1))
                        X1(1) = Int(ComData1(1))
                        Y(2) = Int(ComData(2))
                        X1(2) = Int(ComData1(2))
                        Y(3) = Int(ComData(3))
                        X1(3) = Int(ComData1(3))
                        Y(4) = Int(ComData(4))
                        X1(4) = Int(ComData1(4))
                        ' Points 2 and 3, and likewise points 1 and 4, are reflections of each
                        ' other through the midpoint, so these two lines cross there. Together
                        ' with the base edges 1–2 and 3–4 they give the same bow-tie as the
                        ' axis-aligned case using four lines instead of six.
                        g.DrawLine(pen_b, Y(2), X1(2), Y(3), X1(3))
                        g.DrawLine(pen_b, Y(1), X1(1), Y(4), X1(4))
                        g.DrawLine(pen_b, Y(1), X1(1), Y(2), X1(2))
                        g.DrawLine(pen_b, Y(3), X1(3), Y(4), X1(4))
                        g.DrawLine(pen_b, Z(1), Z(2), Z(3), Z(4))
                    ElseIf SujikaiZusi(6) = 3 Then
                        ComData(0) = (Val(SujikaiZusi(1)) + Val(SujikaiZusi(3))) / 2
                        ComData1(0) = (Val(SujikaiZusi(2)) + Val(SujikaiZusi(4))) / 2
                        x = ((Val(SujikaiZusi(4)) - Val(SujikaiZusi(2))) / (Val(SujikaiZusi(3)) - Val(SujikaiZusi(1))))

                        ax = Math.Cos(Math.Atan(x))
                        ss = Math.Sin(Math.Atan(x))
                        ComData(1) = (-300 * ax - 150 * ss) + ComData(0)
                        ComData1(1) = (-300 * ss + 150 * ax) + ComData1(0)
                        ComData(2) = (-300 * ax + 150 * ss) + ComData(0)
                        ComData1(2) = (-300 * ss - 150 * ax) + ComData1(0)
                        ComData(3) = (300 * ax - 150 * ss) + ComData(0)
                        ComData1(3) = (300 * ss + 150 * ax) + ComData1(0)
                        ComData(4) = (300 * ax + 150 * ss) + ComData(0)
                        ComData1(4) = (300 * ss - 150 * ax) + ComData1(0)
                        Y(0) = Int(ComData(0))
                        X1(0) = Int(ComData1(0))
                        Y(1) = Int(ComData(1))
                        X1(1) = Int(ComData1(1))
                        Y(2) = Int(ComData(2))
                        X1(2) = Int(ComData1(2))
                        Y(3) = Int(ComData(3))
                        X1(3) = Int(ComData1(3))
                        Y(4) = Int(ComData(4))
                        X1(4) = Int(ComData1(4))
                        ' Same four-line bow-tie as class 4, built from the class 3 corner points.
                        g.DrawLine(pen_b, Y(2), X1(2), Y(3), X1(3))
                        g.DrawLine(pen_b, Y(1), X1(1), Y(4), X1(4))
                        g.DrawLine(pen_b, Y(1), X1(1), Y(2), X1(2))
                        g.DrawLine(pen_b, Y(3), X1(3), Y(4), X1(4))
                        g.DrawLine(pen_b, Z(1), Z(2), Z(3), Z(4))
                    End If
                End If
            End If
        Next
        ' Releases whichever pen was created last, or the original blue pen if no row matched
        ' Kaisu.
        pen_b.Dispose()
    End Sub

#End Region

End Class
