' Draws the diagonal brace members of the current level onto the shared graphics object g. Each
' row of SujikaiData whose column 0 equals Kaisu gets a colour from its column 19 flag and from
' how close its end points come to lying on one axis. It then gets a 50-wide line between its end
' points and a triangular mark (or double mark) at its middle. The end points are first copied
' into the shared SujikaiZusi array, which also takes an orientation code in slot 6, and all
' drawing reads them back from there, so SujikaiZusi keeps the last matching row after the call.
' Column 8 picks the mark: 1 and 2 point opposite ways, 3 draws both.
Imports System.Net.Sockets

Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Takes no arguments and returns nothing; its only effect is drawing on g and overwriting
    ''' SujikaiZusi, using SujikaiCount, SujikaiData and Kaisu from the class.
    ''' </summary>
    Private Sub 斜め筋かい表示()
        ' Index 0 of gx0/gy0 holds the member's midpoint and indexes 1 to 4 hold the rotated
        ' corner points of the marks on slanted members.
        Dim gx0(4) As Object, gy0(4) As Object, xyz As Object
        ' This blue pen never draws anything: every matching row disposes the current pen and
        ' creates its own before drawing. It is only what gets disposed on the early exit or when
        ' no row matches.
        Dim pen7 As New System.Drawing.Pen(ColorTranslator.FromOle(RGB(0, 0, 255)))
        ' Despite its name, Lx holds x1, y1, x2, y2 in slots 1 to 4, and Rx/Ry hold the truncated
        ' corner points matching gx0/gy0.
        Dim Lx(4) As Integer, Rx(4) As Integer, Ry(4) As Integer, kk As Integer, i As Integer
        If SujikaiCount = 0 Then pen7.Dispose() : Exit Sub
        For i = 0 To SujikaiCount - 1
            ' Val makes a text level such as "3" compare equal to a numeric Kaisu of 3; rows for
            ' other levels are skipped entirely.
            If Val(SujikaiData(i, 0)) = Kaisu Then
                pen7.Dispose()
                ' The tests run in priority order: the column 19 flag of 5 overrides everything,
                ' then exact axis alignment, then near alignment. The gray test must come first
                ' because a difference of 0 would also pass the under-50 test. For example,
                ' (0,0)-(2000,30) is red, (0,0)-(2000,80) is orange and (0,0)-(2000,500) is light
                ' cyan.
                If Val(SujikaiData(i, 19)) = 5 Then
                    pen7 = New System.Drawing.Pen(ColorTranslator.FromOle(RGB(255, 0, 255)))
                ElseIf SujikaiData(i, 1) = SujikaiData(i, 4) Or SujikaiData(i, 2) = SujikaiData(i, 5) Then
                    pen7 = New System.Drawing.Pen(ColorTranslator.FromOle(RGB(100, 100, 100)))
                ElseIf Math.Abs(SujikaiData(i, 1) - SujikaiData(i, 4)) < 50 Or Math.Abs(SujikaiData(i, 2) - SujikaiData(i, 5)) < 50 Then
                    pen7 = New System.Drawing.Pen(ColorTranslator.FromOle(RGB(255, 0, 0)))
                ElseIf Math.Abs(SujikaiData(i, 1) - SujikaiData(i, 4)) < 100 Or Math.Abs(SujikaiData(i, 2) - SujikaiData(i, 5)) < 100 Then
                    pen7 = New System.Drawing.Pen(ColorTranslator.FromOle(RGB(255, 153, 102)))
                Else
                    pen7 = New System.Drawing.Pen(ColorTranslator.FromOle(RGB(128, 255, 255)))
                End If

                ' Width is in g's drawing units, so it scales with whatever transform g carries.
                pen7.Width = 50
                SujikaiZusi(1) = SujikaiData(i, 1)
                SujikaiZusi(2) = SujikaiData(i, 2)
                SujikaiZusi(3) = SujikaiData(i, 4)
                SujikaiZusi(4) = SujikaiData(i, 5)

                ' Code 2 means equal x, 1 means equal y, 3 means the x span is at least the y span
                ' (ties go here) and 4 means steeper. This ordering also guarantees the divisors
                ' in the slanted branches are never zero: code 4 needs a nonzero y span and code 3
                ' a nonzero x span.
                If SujikaiZusi(1) = SujikaiZusi(3) Then
                    SujikaiZusi(6) = 2
                ElseIf SujikaiZusi(2) = SujikaiZusi(4) Then
                    SujikaiZusi(6) = 1
                Else
                    If Math.Abs(SujikaiZusi(1) - SujikaiZusi(3)) >= Math.Abs(SujikaiZusi(2) - SujikaiZusi(4)) Then
                        SujikaiZusi(6) = 3
                    Else
                        SujikaiZusi(6) = 4
                    End If
                End If

                ' Int rounds toward negative infinity, so -12.5 becomes -13, not -12.
                Lx(1) = Int(Val(SujikaiZusi(1)))
                Lx(2) = Int(Val(SujikaiZusi(2)))
                Lx(3) = Int(Val(SujikaiZusi(3)))
                Lx(4) = Int(Val(SujikaiZusi(4)))

                ' Column 8 values other than 1, 2 or 3 draw nothing for the row, not even the
                ' member line, because every DrawLine sits inside these branches.
                If SujikaiData(i, 8) = 1 Then
                    If SujikaiZusi(6) = 2 Then
                        ' Example: (1000,0)-(1000,2000) gives kk = 1000 + 100 = 1100, so the tip
                        ' is at (1000,1100) and the base runs from (850,800) to (1150,800), 300
                        ' toward smaller y.
                        kk = Int((Val(SujikaiZusi(2)) + Val(SujikaiZusi(4))) / 2) + 100
                        g.DrawLine(pen7, Lx(1), kk, Lx(1) - 150, kk - 300)
                        g.DrawLine(pen7, Lx(1), kk, Lx(1) + 150, kk - 300)
                        g.DrawLine(pen7, Lx(1) - 150, kk - 300, Lx(1) + 150, kk - 300)
                        ' The member itself, with Lx passed as x1, y1, x2, y2.
                        g.DrawLine(pen7, Lx(1), Lx(2), Lx(3), Lx(4))
                    ElseIf SujikaiZusi(6) = 1 Then
                        ' Same mark turned sideways: the tip sits 100 right of the midpoint and
                        ' the base stands 300 to its left.
                        kk = Int((Val(SujikaiZusi(1)) + Val(SujikaiZusi(3))) / 2) + 100
                        g.DrawLine(pen7, kk, Lx(2), kk - 300, Lx(2) + 150)
                        g.DrawLine(pen7, kk, Lx(2), kk - 300, Lx(2) - 150)
                        g.DrawLine(pen7, kk - 300, Lx(2) - 150, kk - 300, Lx(2) + 150)
                        g.DrawLine(pen7, Lx(1), Lx(2), Lx(3), Lx(4))
                    ElseIf SujikaiZusi(6) = 4 Then
                        ' xyz is dx/dy, so Atan gives the angle from the y axis. Because Atan
                        ' returns values in (-90°, 90°), cos is positive and the mark always
                        ' points the same way whichever end point is listed first.
                        gx0(0) = (Val(SujikaiZusi(1)) + Val(SujikaiZusi(3))) / 2
                        gy0(0) = (Val(SujikaiZusi(2)) + Val(SujikaiZusi(4))) / 2
                        xyz = (Val(SujikaiZusi(3)) - Val(SujikaiZusi(1))) / (Val(SujikaiZusi(4)) - Val(SujikaiZusi(2)))
                        Dim cosr = Math.Cos(Math.Atan(xyz))
                        Dim sinr = Math.Sin(Math.Atan(xyz))
                        ' Base corners are ±150 across the member and 300 back along it toward
                        ' smaller y, with the tip exactly at the midpoint and no 100 offset.
                        gx0(1) = 150 * cosr - 300 * sinr + gx0(0) : gy0(1) = -150 * sinr - 300 * cosr + gy0(0)
                        gx0(2) = -150 * cosr - 300 * sinr + gx0(0) : gy0(2) = (150 * sinr - 300 * cosr) + gy0(0)
                        ' Int truncates the Double corners to whole drawing units before they are
                        ' passed to DrawLine.
                        Rx(0) = Int(gx0(0)) : Ry(0) = Int(gy0(0))
                        Rx(1) = Int(gx0(1)) : Ry(1) = Int(gy0(1))
                        Rx(2) = Int(gx0(2)) : Ry(2) = Int(gy0(2))
                        g.DrawLine(pen7, Rx(0), Ry(0), Rx(1), Ry(1))
                        g.DrawLine(pen7, Rx(0), Ry(0), Rx(2), Ry(2))
                        g.DrawLine(pen7, Rx(1), Ry(1), Rx(2), Ry(2))
                        g.DrawLine(pen7, Lx(1), Lx(2), Lx(3), Lx(4))

                    ElseIf SujikaiZusi(6) = 3 Then
                        gx0(0) = (Val(SujikaiZusi(1)) + Val(SujikaiZusi(3))) / 2
                        gy0(0) = (Val(SujikaiZusi(2)) + Val(SujikaiZusi(4))) / 2
                        ' xyz is dy/dx here. Example: (0,0)-(2000,1000) gives xyz 0.5, cos ≈
                        ' 0.894, sin ≈ 0.447 and a midpoint of (1000,500).
                        xyz = (Val(SujikaiZusi(4)) - Val(SujikaiZusi(2))) / (Val(SujikaiZusi(3)) - Val(SujikaiZusi(1)))
                        Dim cosr = Math.Cos(Math.Atan(xyz))
                        Dim sinr = Math.Sin(Math.Atan(xyz))

                        ' Continuing the example: corner 1 ≈ (664.6,500) and corner 2 ≈
                        ' (798.8,231.7). Their centre lies 300 back along the member toward
                        ' smaller x from the tip at (1000,500).
                        gx0(1) = -300 * cosr - 150 * sinr + gx0(0) : gy0(1) = -300 * sinr + 150 * cosr + gy0(0)
                        gx0(2) = -300 * cosr + 150 * sinr + gx0(0) : gy0(2) = (-300 * sinr - 150 * cosr) + gy0(0)
                        Rx(0) = Int(gx0(0)) : Ry(0) = Int(gy0(0))
                        Rx(1) = Int(gx0(1)) : Ry(1) = Int(gy0(1))
                        Rx(2) = Int(gx0(2)) : Ry(2) = Int(gy0(2))
                        g.DrawLine(pen7, Rx(0), Ry(0), Rx(1), Ry(1))
                        g.DrawLine(pen7, Rx(0), Ry(0), Rx(2), Ry(2))
                        g.DrawLine(pen7, Rx(1), Ry(1), Rx(2), Ry(2))
                        g.DrawLine(pen7, Lx(1), Lx(2), Lx(3), Lx(4))
                    End If
                ElseIf SujikaiData(i, 8) = 2 Then
                    If SujikaiZusi(6) = 2 Then
                        ' The mirror of column 8 = 1: for (1000,0)-(1000,2000), kk = 900 and the
                        ' base lies at y = 1200.
                        kk = Int((Val(SujikaiZusi(2)) + Val(SujikaiZusi(4))) / 2) - 100
                        g.DrawLine(pen7, Lx(1), kk, Lx(1) - 150, kk + 300)
                        g.DrawLine(pen7, Lx(1), kk, Lx(1) + 150, kk + 300)
                        g.DrawLine(pen7, Lx(1) - 150, kk + 300, Lx(1) + 150, kk + 300)
                        g.DrawLine(pen7, Lx(1), Lx(2), Lx(3), Lx(4))
                    ElseIf SujikaiZusi(6) = 1 Then
                        ' The tip sits 100 left of the midpoint and the base 300 to its right.
                        kk = Int((Val(SujikaiZusi(1)) + Val(SujikaiZusi(3))) / 2) - 100
                        g.DrawLine(pen7, kk, Lx(2), kk + 300, Lx(2) + 150)
                        g.DrawLine(pen7, kk, Lx(2), kk + 300, Lx(2) - 150)
                        g.DrawLine(pen7, kk + 300, Lx(2) - 150, kk + 300, Lx(2) + 150)
                        g.DrawLine(pen7, Lx(1), Lx(2), Lx(3), Lx(4))

                    ElseIf SujikaiZusi(6) = 4 Then
                        gx0(0) = (Val(SujikaiZusi(1)) + Val(SujikaiZusi(3))) / 2
                        gy0(0) = (Val(SujikaiZusi(2)) + Val(SujikaiZusi(4))) / 2
                        xyz = (Val(SujikaiZusi(3)) - Val(SujikaiZusi(1))) / (Val(SujikaiZusi(4)) - Val(SujikaiZusi(2)))
                        Dim cosr = Math.Cos(Math.Atan(xyz))
                        Dim sinr = Math.Sin(Math.Atan(xyz))
                        ' The along-member term is +300 here, so the base lies toward larger y,
                        ' opposite to the column 8 = 1 case.
                        gx0(3) = 150 * cosr + 300 * sinr + gx0(0) : gy0(3) = -150 * sinr + 300 * cosr + gy0(0)
                        gx0(4) = -150 * cosr + 300 * sinr + gx0(0) : gy0(4) = (150 * sinr + 300 * cosr) + gy0(0)
                        Rx(0) = Int(gx0(0)) : Ry(0) = Int(gy0(0))
                        Rx(3) = Int(gx0(3)) : Ry(3) = Int(gy0(3))
                        Rx(4) = Int(gx0(4)) : Ry(4) = Int(gy0(4))
                        g.DrawLine(pen7, Rx(0), Ry(0), Rx(3), Ry(3))
                        g.DrawLine(pen7, Rx(0), Ry(0), Rx(4), Ry(4))
                        g.DrawLine(pen7, Rx(3), Ry(3), Rx(4), Ry(4))
                        g.DrawLine(pen7, Lx(1), Lx(2), Lx(3), Lx(4))

                    ElseIf SujikaiZusi(6) = 3 Then
                        gx0(0) = (Val(SujikaiZusi(1)) + Val(SujikaiZusi(3))) / 2
                        gy0(0) = (Val(SujikaiZusi(2)) + Val(SujikaiZusi(4))) / 2
                        xyz = (Val(SujikaiZusi(4)) - Val(SujikaiZusi(2))) / (Val(SujikaiZusi(3)) - Val(SujikaiZusi(1)))
                        Dim cosr = Math.Cos(Math.Atan(xyz))
                        Dim sinr = Math.Sin(Math.Atan(xyz))
                        ' The base goes 300 toward larger x, mirroring the column 8 = 1 slanted
                        ' case.
                        gx0(3) = 300 * cosr - 150 * sinr + gx0(0) : gy0(3) = 300 * sinr + 150 * cosr + gy0(0)
                        gx0(4) = 300 * cosr + 150 * sinr + gx0(0) : gy0(4) = (300 * sinr - 150 * cosr) + gy0(0)
                        Rx(0) = Int(gx0(0)) : Ry(0) = Int(gy0(0))
                        Rx(3) = Int(gx0(3)) : Ry(3) = Int(gy0(3))
                        Rx(4) = Int(gx0(4)) : Ry(4) = Int(gy0(4))
                        g.DrawLine(pen7, Rx(0), Ry(0), Rx(3), Ry(3))
                        g.DrawLine(pen7, Rx(0), Ry(0), Rx(4), Ry(4))
                        g.DrawLine(pen7, Rx(3), Ry(3), Rx(4), Ry(4))
                        g.DrawLine(pen7, Lx(1), Lx(2), Lx(3), Lx(4))
                    End If
                ElseIf SujikaiData(i, 8) = 3 Then
                    If SujikaiZusi(6) = 2 Then
                        ' Both triangles share their tip at the exact midpoint, with bases at kk -
                        ' 300 and kk + 300, so they meet tip to tip.
                        kk = Int((Val(SujikaiZusi(2)) + Val(SujikaiZusi(4))) / 2)
                        g.DrawLine(pen7, Lx(1), kk, Lx(1) - 150, kk - 300)
                        g.DrawLine(pen7, Lx(1), kk, Lx(1) + 150, kk - 300)
                        g.DrawLine(pen7, Lx(1) - 150, kk - 300, Lx(1) + 150, kk - 300)
                        g.DrawLine(pen7, Lx(1), kk, Lx(1) - 150, kk + 300)
                        g.DrawLine(pen7, Lx(1), kk, Lx(1) + 150, kk + 300)
                        g.DrawLine(pen7, Lx(1) - 150, kk + 300, Lx(1) + 150, kk + 300)
                        g.DrawLine(pen7, Lx(1), Lx(2), Lx(3), Lx(4))
                    ElseIf SujikaiZusi(6) = 1 Then
                        ' Horizontal version of the tip-to-tip pair, with bases 300 left and right
                        ' of the midpoint.
                        kk = Int((Val(SujikaiZusi(1)) + Val(SujikaiZusi(3))) / 2)
                        g.DrawLine(pen7, kk, Lx(2), kk - 300, Lx(2) + 150)
                        g.DrawLine(pen7, kk, Lx(2), kk - 300, Lx(2) - 150)
                        g.DrawLine(pen7, kk - 300, Lx(2) - 150, kk - 300, Lx(2) + 150)
                        g.DrawLine(pen7, kk, Lx(2), kk + 300, Lx(2) + 150)
                        g.DrawLine(pen7, kk, Lx(2), kk + 300, Lx(2) - 150)
                        g.DrawLine(pen7, kk + 300, Lx(2) - 150, kk + 300, Lx(2) + 150)
                        g.DrawLine(pen7, Lx(1), Lx(2), Lx(3), Lx(4))

                    ElseIf SujikaiZusi(6) = 4 Then
                        gx0(0) = (Val(SujikaiZusi(1)) + Val(SujikaiZusi(3))) / 2
                        gy0(0) = (Val(SujikaiZusi(2)) + Val(SujikaiZusi(4))) / 2
                        xyz = (Val(SujikaiZusi(3)) - Val(SujikaiZusi(1))) / (Val(SujikaiZusi(4)) - Val(SujikaiZusi(2)))
                        Dim cosr = Math.Cos(Math.Atan(xyz))
                        Dim sinr = Math.Sin(Math.Atan(xyz))
                        ' Corners 1 and 4, and 2 and 3, are point reflections of each other
                        ' through the midpoint.
                        gx0(1) = 150 * cosr - 300 * sinr + gx0(0) : gy0(1) = -150 * sinr - 300 * cosr + gy0(0)
                        gx0(2) = -150 * cosr - 300 * sinr + gx0(0) : gy0(2) = (150 * sinr - 300 * cosr) + gy0(0)
                        gx0(3) = 150 * cosr + 300 * sinr + gx0(0) : gy0(3) = -150 * sinr + 300 * cosr + gy0(0)
                        gx0(4) = -150 * cosr + 300 * sinr + gx0(0) : gy0(4) = (150 * sinr + 300 * cosr) + gy0(0)
                        Rx(0) = Int(gx0(0)) : Ry(0) = Int(gy0(0))
                        Rx(1) = Int(gx0(1)) : Ry(1) = Int(gy0(1))
                        Rx(2) = Int(gx0(2)) : Ry(2) = Int(gy0(2))
                        Rx(3) = Int(gx0(3)) : Ry(3) = Int(gy0(3))
                        Rx(4) = Int(gx0(4)) : Ry(4) = Int(gy0(4))

                        ' The two diagonals cross at the midpoint, and the end segments 1-2 and
                        ' 3-4 close them into a bow-tie shape.
                        g.DrawLine(pen7, Rx(2), Ry(2), Rx(3), Ry(3))
                        g.DrawLine(pen7, Rx(1), Ry(1), Rx(4), Ry(4))
                        g.DrawLine(pen7, Rx(1), Ry(1), Rx(2), Ry(2))
                        g.DrawLine(pen7, Rx(3), Ry(3), Rx(4), Ry(4))
                        g.DrawLine(pen7, Lx(1), Lx(2), Lx(3), Lx(4))

                    ElseIf SujikaiZusi(6) = 3 Then
                        gx0(0) = (Val(SujikaiZusi(1)) + Val(SujikaiZusi(3))) / 2
                        gy0(0) = (Val(SujikaiZusi(2)) + Val(SujikaiZusi(4))) / 2
                        xyz = (Val(SujikaiZusi(4)) - Val(SujikaiZusi(2))) / (Val(SujikaiZusi(3)) - Val(SujikaiZusi(1)))
                        Dim cosr = Math.Cos(Math.Atan(xyz))
                        Dim sinr = Math.Sin(Math.Atan(xyz))
                        ' This branch uses 500 as the across offset instead of 150, so its bow-tie
                        ' ends are 1000 wide, against 300 in the steep branch. Opposite corners
                        ' are again reflections through the midpoint.
                        gx0(1) = -300 * cosr - 500 * sinr + gx0(0) : gy0(1) = -300 * sinr + 500 * cosr + gy0(0)
                        gx0(2) = -300 * cosr + 500 * sinr + gx0(0) : gy0(2) = (-300 * sinr - 500 * cosr) + gy0(0)
                        gx0(3) = 300 * cosr - 500 * sinr + gx0(0) : gy0(3) = 300 * sinr + 500 * cosr + gy0(0)
                        gx0(4) = 300 * cosr + 500 * sinr + gx0(0) : gy0(4) = (300 * sinr - 500 * cosr) + gy0(0)
                        Rx(0) = Int(gx0(0)) : Ry(0) = Int(gy0(0))
                        Rx(1) = Int(gx0(1)) : Ry(1) = Int(gy0(1))
                        Rx(2) = Int(gx0(2)) : Ry(2) = Int(gy0(2))
                        Rx(3) = Int(gx0(3)) : Ry(3) = Int(gy0(3))
                        Rx(4) = Int(gx0(4)) : Ry(4) = Int(gy0(4))

                        ' Same bow-tie outline as the steep branch: crossing diagonals, then both
                        ' end segments.
                        g.DrawLine(pen7, Rx(2), Ry(2), Rx(3), Ry(3))
                        g.DrawLine(pen7, Rx(1), Ry(1), Rx(4), Ry(4))
                        g.DrawLine(pen7, Rx(1), Ry(1), Rx(2), Ry(2))
                        g.DrawLine(pen7, Rx(3), Ry(3), Rx(4), Ry(4))
                        g.DrawLine(pen7, Lx(1), Lx(2), Lx(3), Lx(4))

                    End If
                End If
            End If
        Next
        ' Releases the pen of the last matching row, or the initial blue pen if no row matched.
        pen7.Dispose()
        Exit Sub
    End Sub


End Class
