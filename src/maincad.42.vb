' Draws, on the surface g, the members of OukaZaiData that belong to the current Kaisu and carry
' code 5 in column 19, each as a band 150 wide, filled pink and outlined in magenta. Columns 1–2
' and 4–5 hold the start and end coordinates. Vertical and horizontal members become axis-aligned
' rectangles whose ends are pulled in or pushed out by 75 according to the flags in columns 7 and
' 8. Sloped members become a four-corner polygon offset 75 to each side of the centre line. The
' pen and brush are created here and disposed before the method returns.
Imports System.IO.Ports
Imports Microsoft.VisualBasic.PowerPacks
Imports System.Drawing.Text


Partial Public Class maincad

#Region "横架材表示3"
    Private Sub 横架材表示3()

        Dim p As New Pen(ColorTranslator.FromOle(RGB(51, 0, 204)))

        Dim b As New SolidBrush(ColorTranslator.FromOle(RGB(245, 255, 255)))
        Dim a(6) As Integer


        Dim kakudo As Object
        Dim rec As Rectangle

        Dim pts As Point()

        pts = {New Point(-3000, -3000),
                    New Point(-1000, -3000),
                    New Point(-2500, -500)}

        ' With no members, the pen and brush are released and nothing is drawn.
        If OukaZaiCount = 0 Then p.Dispose() : b.Dispose() : Exit Sub


        For ii As Integer = 0 To OukaZaiCount - 1

            ' Only rows whose column 0 equals Kaisu and whose column 19 evaluates to 5 are drawn.
            ' Each match replaces the pen and brush with a pink fill and a 10-wide magenta
            ' outline, disposing the previous objects first.
            If OukaZaiData(ii, 0) = Kaisu AndAlso Val(OukaZaiData(ii, 19)) = 5 Then
                b.Dispose()
                b = New SolidBrush(ColorTranslator.FromOle(RGB(255, 204, 255)))
                p.Dispose()
                p = New Pen(ColorTranslator.FromOle(RGB(255, 0, 255)))
                p.Width = 10

                ''登り梁
                If Val(OukaZaiData(ii, 1)) = Val(OukaZaiData(ii, 4)) Then
                    ' Column 7 governs the start end and column 8 the far end: 0 pulls that end in
                    ' by 75 and 1 pushes it out by 75. The rectangle grows from the start toward
                    ' larger y, so it matches the member when the start has the smaller y.
                    ' Example: start (1000,2000), end (1000,5000) with flags 0,0 gives X=925,
                    ' Y=2075 and height 2850, spanning y 2075 to 4925.
                    If OukaZaiData(ii, 7) = 0 And OukaZaiData(ii, 8) = 0 Then

                        rec.X = Int(Val(OukaZaiData(ii, 1))) - 75
                        rec.Y = Int(Val(OukaZaiData(ii, 2))) + 75

                        rec.Width = 150
                        rec.Height = Int(Math.Abs(Val(OukaZaiData(ii, 2)) - Val(OukaZaiData(ii, 5))) - 150)

                    ElseIf OukaZaiData(ii, 7) = 1 And OukaZaiData(ii, 8) = 0 Then
                        rec.X = Int(Val(OukaZaiData(ii, 1))) - 75
                        rec.Y = Int(Val(OukaZaiData(ii, 2))) - 75

                        rec.Width = 150
                        rec.Height = Int(Math.Abs(Val(OukaZaiData(ii, 2)) - Val(OukaZaiData(ii, 5))))

                    ElseIf OukaZaiData(ii, 7) = 0 And OukaZaiData(ii, 8) = 1 Then
                        rec.X = Int(Val(OukaZaiData(ii, 1))) - 75
                        rec.Y = Int(Val(OukaZaiData(ii, 2))) + 75
                        rec.Width = 150
                        rec.Height = Int(Math.Abs(Val(OukaZaiData(ii, 2)) - Val(OukaZaiData(ii, 5))))

                    ElseIf OukaZaiData(ii, 7) = 1 And OukaZaiData(ii, 8) = 1 Then
                        rec.X = Int(Val(OukaZaiData(ii, 1))) - 75
                        rec.Y = Int(Val(OukaZaiData(ii, 2))) - 75
                        rec.Width = 150
                        rec.Height = Int(Math.Abs(Val(OukaZaiData(ii, 2)) - Val(OukaZaiData(ii, 5))) + 150)
                    End If
                    g.FillRectangle(b, rec)

                    g.DrawRectangle(p, rec)

                ElseIf Val(OukaZaiData(ii, 2)) = Val(OukaZaiData(ii, 5)) Then

                    ' The same end rule applies along x for horizontal members, with the rectangle
                    ' 150 tall, centred on y and growing from the start toward larger x.
                    If OukaZaiData(ii, 7) = 0 And OukaZaiData(ii, 8) = 0 Then

                        rec.X = Int(Val(OukaZaiData(ii, 1))) + 75
                        rec.Y = Int(Val(OukaZaiData(ii, 2))) - 75

                        rec.Width = Int(Math.Abs(Val(OukaZaiData(ii, 1)) - Val(OukaZaiData(ii, 4))) - 150)
                        rec.Height = 150
                    ElseIf OukaZaiData(ii, 7) = 1 And OukaZaiData(ii, 8) = 0 Then
                        rec.X = Int(Val(OukaZaiData(ii, 1))) - 75
                        rec.Y = Int(Val(OukaZaiData(ii, 2))) - 75
                        rec.Width = Int(Math.Abs(Val(OukaZaiData(ii, 1)) - Val(OukaZaiData(ii, 4))))
                        rec.Height = 150

                    ElseIf OukaZaiData(ii, 7) = 0 And OukaZaiData(ii, 8) = 1 Then
                        rec.X = Int(Val(OukaZaiData(ii, 1))) + 75
                        rec.Y = Int(Val(OukaZaiData(ii, 2))) - 75
                        rec.Width = Int(Math.Abs(Val(OukaZaiData(ii, 1)) - Val(OukaZaiData(ii, 4))))
                        rec.Height = 150

                    ElseIf OukaZaiData(ii, 7) = 1 And OukaZaiData(ii, 8) = 1 Then
                        rec.X = Int(Val(OukaZaiData(ii, 1))) - 75
                        rec.Y = Int(Val(OukaZaiData(ii, 2))) - 75
                        rec.Width = Int(Math.Abs(Val(OukaZaiData(ii, 1)) - Val(OukaZaiData(ii, 4))) + 150)
                        rec.Height = 150
                    End If
                    g.FillRectangle(b, rec)

                    g.DrawRectangle(p, rec)

                Else
                    Dim M1 As Object
                    Dim M2 As Object
                    M1 = Val(OukaZaiData(ii, 1)) - Val(OukaZaiData(ii, 4))
                    M2 = Val(OukaZaiData(ii, 2)) - Val(OukaZaiData(ii, 5))


                    ' Both x and y differ here, so the length is nonzero. kakudo scales the
                    ' direction vector down to length 75.
                    kakudo = 75.0 / Math.Sqrt(M1 ^ 2 + M2 ^ 2)


                    a(1) = Int(Val(OukaZaiData(ii, 1)))
                    a(2) = Int(Val(OukaZaiData(ii, 2)))
                    a(3) = Int(Val(OukaZaiData(ii, 4)))
                    a(4) = Int(Val(OukaZaiData(ii, 5)))
                    ' (a(6), -a(5)) is perpendicular to the member and 75 long, so adding and
                    ' subtracting it gives two long edges 150 apart. Example: start (0,0), end
                    ' (360,480) gives M1=-360, M2=-480, kakudo 0.125, a(5)=-45 and a(6)=-60, so
                    ' the start corners are (-60,45) and (60,-45).
                    a(5) = Int(M1 * kakudo)
                    a(6) = Int(M2 * kakudo)

                    ''ゼロ管側（右側）a(1),a(2) 接合部側（左側）a(3),a(4)
                    pts = {New Point(a(1) + a(6), a(2) - a(5)),
                               New Point(a(3) + a(6), a(4) - a(5)),
                               New Point(a(3) - a(6), a(4) + a(5)),
                               New Point(a(1) - a(6), a(2) + a(5))}
                    ' Sloped members are neither trimmed nor extended, because the flags in
                    ' columns 7 and 8 are not read here. The polygon is filled first so that the
                    ' outline drawn next sits on top.
                    g.FillPolygon(b, pts, System.Drawing.Drawing2D.FillMode.Winding)

                    g.DrawLine(p, a(1) + a(6), a(2) - a(5), a(3) + a(6), a(4) - a(5))
                    g.DrawLine(p, a(1) - a(6), a(2) + a(5), a(3) - a(6), a(4) + a(5))

                    ' The two short edges close the outline across each end.
                    g.DrawLine(p, a(1) + a(6), a(2) - a(5), a(1) - a(6), a(2) + a(5))

                    g.DrawLine(p, a(3) + a(6), a(4) - a(5), a(3) - a(6), a(4) + a(5))

                End If
            End If

        Next ii

        p.Dispose()
        b.Dispose()


    End Sub
#End Region

End Class
