' Fills each wall row of Kabe2Data whose column 0 equals Kaisu onto the form-level Graphics g as a
' band 80 units thick. Columns 1,2 give one endpoint and columns 4,5 the other. When both
' endpoints share an x or a y value, the band is a rectangle. Otherwise it is a four-point polygon
' offset perpendicular to the segment. Before drawing each row, a fill colour is chosen from
' column 19 and from how far the wall is from being axis-aligned.
Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    Private Sub 斜め壁２表示()

        Dim i As Integer
        Dim pen1 As New Pen(ColorTranslator.FromOle(RGB(51, 0, 204)))
        Dim cbr As New SolidBrush(ColorTranslator.FromOle(RGB(245, 255, 255)))
        Dim G2(6) As Integer
        Dim r3 As Rectangle
        Dim Points(2) As Point
        Points(0) = New Point(-3000, -3000)
        Points(1) = New Point(-1000, -3000)
        Points(2) = New Point(-2500, -500)
        Dim a1 As Object
        Dim b1 As Object
        Dim c1 As Object
        Dim PolygonData() As Point = Points

        If Kabe2Count = 0 Then Exit Sub
        For i = 0 To Kabe2Count - 1
            If Val(Kabe2Data(i, 0)) = Kaisu Then
                ' The previous pen and brush are disposed before new ones are assigned. The pair
                ' created at declaration makes the first dispose valid.
                pen1.Dispose()
                cbr.Dispose()
                ' Colour precedence: column 19 equal to 5 wins first, then exactly axis-aligned
                ' walls, then walls whose x or y difference is under 50, then under 100. For
                ' example, a wall from (0,0) to (40,900) is red.
                If Val(Kabe2Data(i, 19)) = 5 Then
                    pen1 = New Pen(ColorTranslator.FromOle(RGB(255, 0, 255)))
                    cbr = New SolidBrush(ColorTranslator.FromOle(RGB(255, 0, 255)))

                ElseIf Kabe2Data(i, 1) = Kabe2Data(i, 4) Or Kabe2Data(i, 2) = Kabe2Data(i, 5) Then
                    pen1 = New Pen(ColorTranslator.FromOle(RGB(100, 100, 100)))
                    cbr = New SolidBrush(ColorTranslator.FromOle(RGB(100, 100, 100)))

                Else
                    If Math.Abs(Kabe2Data(i, 1) - Kabe2Data(i, 4)) < 50 Or Math.Abs(Kabe2Data(i, 2) - Kabe2Data(i, 5)) < 50 Then
                        pen1 = New Pen(ColorTranslator.FromOle(RGB(255, 0, 0)))
                        cbr = New SolidBrush(ColorTranslator.FromOle(RGB(255, 0, 0)))
                    ElseIf Math.Abs(Kabe2Data(i, 1) - Kabe2Data(i, 4)) < 100 Or Math.Abs(Kabe2Data(i, 2) - Kabe2Data(i, 5)) < 100 Then
                        pen1 = New Pen(ColorTranslator.FromOle(RGB(255, 208, 255)))
                        cbr = New SolidBrush(ColorTranslator.FromOle(RGB(255, 153, 102)))
                    Else
                        pen1 = New Pen(ColorTranslator.FromOle(RGB(128, 255, 255)))
                        cbr = New SolidBrush(ColorTranslator.FromOle(RGB(128, 255, 255)))
                    End If

                End If
                ' For a vertical wall, the band lies to the left of x, starting at the smaller y
                ' and spanning the absolute y difference.
                If Val(Kabe2Data(i, 1)) = Val(Kabe2Data(i, 4)) Then
                    r3.X = Int(Val(Kabe2Data(i, 1))) - 80
                    r3.Y = Int(Math.Min(Val(Kabe2Data(i, 2)), Val(Kabe2Data(i, 5))))
                    r3.Width = 80
                    r3.Height = Int(Math.Abs(Val(Kabe2Data(i, 2)) - Val(Kabe2Data(i, 5))))
                    g.FillRectangle(cbr, r3)
                ElseIf Val(Kabe2Data(i, 2)) = Val(Kabe2Data(i, 5)) Then
                    ' For a horizontal wall, the band starts at the smaller x and extends 80 units
                    ' toward larger y.
                    r3.X = Int(Math.Min(Val(Kabe2Data(i, 1)), Val(Kabe2Data(i, 4))))
                    r3.Y = Int(Val(Kabe2Data(i, 2)))
                    r3.Width = Int(Math.Abs(Val(Kabe2Data(i, 1)) - Val(Kabe2Data(i, 4))))
                    r3.Height = 80
                    g.FillRectangle(cbr, r3)

                ElseIf Math.Abs(Val(Kabe2Data(i, 1)) - Val(Kabe2Data(i, 4))) >= Math.Abs(Val(Kabe2Data(i, 2)) - Val(Kabe2Data(i, 5))) Then
                    a1 = Val(Kabe2Data(i, 1)) - Val(Kabe2Data(i, 4))
                    b1 = Val(Kabe2Data(i, 2)) - Val(Kabe2Data(i, 5))
                    ' c1 rescales the endpoint difference to length 80, so (G2(5), G2(6)) is the
                    ' wall direction at band thickness. Int floors, so negative offsets round
                    ' down.
                    c1 = 40 * 2 / Math.Sqrt((a1 ^ 2 + b1 ^ 2))


                    G2(1) = Int(Val(Kabe2Data(i, 1)))
                    G2(2) = Int(Val(Kabe2Data(i, 2)))
                    G2(3) = Int(Val(Kabe2Data(i, 4)))
                    G2(4) = Int(Val(Kabe2Data(i, 5)))

                    G2(5) = Int(a1 * c1)
                    G2(6) = Int(b1 * c1)

                    ReDim Points(3)

                    ' (G2(6), -G2(5)) is perpendicular to the wall. The corners run start+offset,
                    ' end+offset, end, start, which keeps the polygon non-crossing.
                    Points(0) = New Point(G2(1) + G2(6), G2(2) - G2(5))
                    Points(1) = New Point(G2(3) + G2(6), G2(4) - G2(5))
                    Points(2) = New Point(G2(3), G2(4))
                    Points(3) = New Point(G2(1), G2(2))
                    PolygonData = Points
                    g.FillPolygon(cbr, PolygonData, Drawing2D.FillMode.Winding)

                Else
                    a1 = Val(Kabe2Data(i, 1)) - Val(Kabe2Data(i, 4))
                    b1 = Val(Kabe2Data(i, 2)) - Val(Kabe2Data(i, 5))
                    c1 = 40 * 2 / Math.Sqrt((a1 ^ 2 + b1 ^ 2))

                    G2(1) = Int(Val(Kabe2Data(i, 1)))
                    G2(2) = Int(Val(Kabe2Data(i, 2)))
                    G2(3) = Int(Val(Kabe2Data(i, 4)))
                    G2(4) = Int(Val(Kabe2Data(i, 5)))

                    G2(5) = Int(a1 * c1)
                    G2(6) = Int(b1 * c1)
                    ReDim Points(3)
                    ' Mostly vertical walls use the opposite perpendicular. For example, (0,0) to
                    ' (300,400) gives a1=-300, b1=-400, c1=0.16, G2(5)=-48 and G2(6)=-64, so the
                    ' corners are (0,0), (300,400), (364,352) and (64,-48).
                    Points(0) = New Point(G2(1), G2(2))
                    Points(1) = New Point(G2(3), G2(4))
                    Points(2) = New Point(G2(3) - G2(6), G2(4) + G2(5))
                    Points(3) = New Point(G2(1) - G2(6), G2(2) + G2(5))
                    PolygonData = Points
                    g.FillPolygon(cbr, PolygonData, Drawing2D.FillMode.Winding)

                End If
            End If
        Next
        ' Releases the pair from the last matching row, or the initial pair if no row matched.
        pen1.Dispose()
        cbr.Dispose()
    End Sub

End Class
