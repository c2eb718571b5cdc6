' Fills a band for every Kabe3Data row on the floor held in Kaisu onto the shared drawing surface
' g. Each row holds a floor number in column 0, a start point in columns 1 and 2, an end point in
' columns 4 and 5, and a flag in column 19. Every matching row becomes an 80-unit-wide band
' centred on its segment. Its fill colour shows how close the segment is to horizontal or
' vertical.
Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    Private Sub 斜め壁３表示()
        Dim i As Integer
        Dim B As New Pen(ColorTranslator.FromOle(RGB(51, 0, 204)))
        Dim V As New SolidBrush(ColorTranslator.FromOle(RGB(245, 255, 255)))
        Dim MX(6) As Integer
        Dim P() As Point = {New Point(-3000, -3000), New Point(-1000, -3000), New Point(-2500, -500)}
        Dim DA As Rectangle
        Dim sa As Object
        Dim x2, y2 As Object
        If Kabe3Count = 0 Then Exit Sub
        For i = 0 To Kabe3Count - 1
            ' Rows for other floors are skipped without drawing.
            If Val(Kabe3Data(i, 0)) = Kaisu Then

                B.Dispose()
                V.Dispose()
                ' The colour order matters: flag 5 wins, then an exactly axis-aligned wall, then
                ' one within 50 units of aligned on either axis, then within 100, then everything
                ' else.
                If Val(Kabe3Data(i, 19)) = 5 Then
                    B = New Pen(ColorTranslator.FromOle(RGB(255, 0, 255)))
                    V = New SolidBrush(ColorTranslator.FromOle(RGB(255, 0, 255)))
                ElseIf Kabe3Data(i, 1) = Kabe3Data(i, 4) Or Kabe3Data(i, 2) = Kabe3Data(i, 5) Then
                    B = New Pen(ColorTranslator.FromOle(RGB(100, 100, 100)))
                    V = New SolidBrush(ColorTranslator.FromOle(RGB(100, 100, 100)))
                ElseIf Math.Abs(Kabe3Data(i, 1) - Kabe3Data(i, 4)) < 50 Or Math.Abs(Kabe3Data(i, 2) - Kabe3Data(i, 5)) < 50 Then
                    B = New Pen(ColorTranslator.FromOle(RGB(255, 0, 0)))
                    V = New SolidBrush(ColorTranslator.FromOle(RGB(255, 0, 0)))
                ElseIf Math.Abs(Kabe3Data(i, 1) - Kabe3Data(i, 4)) < 100 Or Math.Abs(Kabe3Data(i, 2) - Kabe3Data(i, 5)) < 100 Then
                    B = New Pen(ColorTranslator.FromOle(RGB(255, 208, 255)))
                    V = New SolidBrush(ColorTranslator.FromOle(RGB(255, 153, 102)))
                Else
                    B = New Pen(ColorTranslator.FromOle(RGB(128, 255, 255)))
                    V = New SolidBrush(ColorTranslator.FromOle(RGB(128, 255, 255)))
                End If
                ' A vertical wall is filled as a plain rectangle reaching 40 units either side of
                ' its x. A zero-length wall also lands here, with height 0.
                If Val(Kabe3Data(i, 1)) = Val(Kabe3Data(i, 4)) Then
                    DA.X = Int(Val(Kabe3Data(i, 1))) - 40
                    DA.Y = Int(Math.Min(Val(Kabe3Data(i, 2)), Val(Kabe3Data(i, 5))))
                    DA.Width = 80
                    DA.Height = Int(Math.Abs(Val(Kabe3Data(i, 2)) - Val(Kabe3Data(i, 5))))
                    g.FillRectangle(V, DA)
                ElseIf Val(Kabe3Data(i, 2)) = Val(Kabe3Data(i, 5)) Then
                    DA.X = Int(Math.Min(Val(Kabe3Data(i, 1)), Val(Kabe3Data(i, 4))))
                    DA.Y = Int(Val(Kabe3Data(i, 2))) - 40
                    DA.Width = Int(Math.Abs(Val(Kabe3Data(i, 1)) - Val(Kabe3Data(i, 4))))
                    DA.Height = 80
                    g.FillRectangle(V, DA)
                Else
                    If Math.Abs(Val(Kabe3Data(i, 1)) - Val(Kabe3Data(i, 4))) >= Math.Abs(Val(Kabe3Data(i, 2)) - Val(Kabe3Data(i, 5))) Then
                        x2 = (Val(Kabe3Data(i, 1)) - Val(Kabe3Data(i, 4)))
                        y2 = (Val(Kabe3Data(i, 2)) - Val(Kabe3Data(i, 5)))
                        ' sa scales the direction vector to length 40. For example, from (0,0) to
                        ' (300,400), x2=-300 and y2=-400; the length is 500, so sa=0.08, MX(5)=-24
                        ' and MX(6)=-32.
                        sa = 40 / Math.Sqrt(x2 ^ 2 + y2 ^ 2)
                        MX(1) = Int(Val(Kabe3Data(i, 1)))
                        MX(2) = Int(Val(Kabe3Data(i, 2)))
                        MX(3) = Int(Val(Kabe3Data(i, 4)))
                        MX(4) = Int(Val(Kabe3Data(i, 5)))
                        MX(5) = Int(x2 * sa)
                        MX(6) = Int(y2 * sa)
                        ' The corners are the two endpoints shifted by (MX(6), -MX(5)) and by its
                        ' negation, which is perpendicular to the segment. Each endpoint moves 40
                        ' units, giving a total width of 80.
                        P = {New Point(MX(1) + MX(6), MX(2) - MX(5)), New Point(MX(3) + MX(6), MX(4) - MX(5)), New Point(MX(3) - MX(6), MX(4) + MX(5)), New Point(MX(1) - MX(6), MX(2) + MX(5))}
                        g.FillPolygon(V, P, System.Drawing.Drawing2D.FillMode.Winding)
                    Else
                        x2 = (Val(Kabe3Data(i, 1)) - Val(Kabe3Data(i, 4)))
                        y2 = (Val(Kabe3Data(i, 2)) - Val(Kabe3Data(i, 5)))
                        sa = 40 / Math.Sqrt(x2 ^ 2 + y2 ^ 2)
                        MX(1) = Int(Val(Kabe3Data(i, 1)))
                        MX(2) = Int(Val(Kabe3Data(i, 2)))
                        MX(3) = Int(Val(Kabe3Data(i, 4)))
                        MX(4) = Int(Val(Kabe3Data(i, 5)))
                        MX(5) = Int(x2 * sa)
                        MX(6) = Int(y2 * sa)
                        ' These are the same four corners listed starting from the opposite side.
                        ' In the example they are (32,-24), (332,376), (268,424) and (-32,24).
                        P = {New Point(MX(1) - MX(6), MX(2) + MX(5)), New Point(MX(3) - MX(6), MX(4) + MX(5)), New Point(MX(3) + MX(6), MX(4) - MX(5)), New Point(MX(1) + MX(6), MX(2) - MX(5))}
                        g.FillPolygon(V, P, System.Drawing.Drawing2D.FillMode.Winding)
                    End If

                End If
            End If
        Next
        B.Dispose()
        V.Dispose()
    End Sub
End Class
