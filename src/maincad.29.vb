' Fills an 80-unit-thick strip along each wall record in `Kabe1Data` whose column 0 equals
' `Kaisu`, painting onto the class-level `g`. Columns 1–2 and 4–5 of a record hold the two
' endpoints, and column 19 helps choose the colour. Strips for axis-aligned walls are drawn as
' rectangles. Other walls get a four-point polygon offset perpendicular to the line. A new pen and
' brush are created for each drawn record, and the previous ones are disposed first.
Imports Microsoft.Win32
Imports Microsoft.VisualBasic.FileIO

Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    Private Sub 斜め壁１表示()
        Dim i As Integer
        Dim 外周斜め壁１ As Pen = New Pen(ColorTranslator.FromOle(RGB(51, 0, 204)))
        Dim 外周斜め壁１Fill As SolidBrush = New SolidBrush(ColorTranslator.FromOle(RGB(245, 255, 255)))
        Dim DX1 As Object
        Dim DY1 As Object
        Dim L1 As Object
        Dim PT(6) As Integer
        Dim Kabe1Point1() As Point = {New Point(0 - 3000, 0 - 3000), New Point(0 - 1000, 0 - 3000), New Point(0 - 2500, 0 - 500)}
        ' With no records, the default pen and brush are released here because the disposal after
        ' the loop is never reached.
        If Kabe1Count = 0 Then 外周斜め壁１.Dispose() : 外周斜め壁１Fill.Dispose() : Exit Sub
        For i = 0 To Kabe1Count - 1
            ' Records for other values of `Kaisu` are skipped, so they keep no pen or brush of
            ' their own.
            If Val(Kabe1Data(i, 0)) = Kaisu Then
                外周斜め壁１.Dispose()
                外周斜め壁１Fill.Dispose()
                ' Column 19 equal to 5 takes priority over every geometry test. Otherwise,
                ' endpoints sharing an x or a y are grey.
                If Val(Kabe1Data(i, 19)) = 5 Then
                    外周斜め壁１ = New Pen(ColorTranslator.FromOle(RGB(255, 0, 255)))
                    外周斜め壁１Fill = New SolidBrush(ColorTranslator.FromOle(RGB(255, 0, 255)))
                ElseIf Kabe1Data(i, 1) = Kabe1Data(i, 4) Or Kabe1Data(i, 2) = Kabe1Data(i, 5) Then
                    外周斜め壁１ = New Pen(ColorTranslator.FromOle(RGB(100, 100, 100)))
                    外周斜め壁１Fill = New SolidBrush(ColorTranslator.FromOle(RGB(100, 100, 100)))

                Else
                    ' Nearly aligned walls are flagged by how far they miss being axis-aligned.
                    ' For example, (0,0)-(1000,40) has a y gap of 40, under 50, so it is red. A
                    ' gap of 70 gives a pink pen with an orange fill, and 100 or more gives cyan.
                    If Math.Abs(Kabe1Data(i, 1) - Kabe1Data(i, 4)) < 50 Or Math.Abs(Kabe1Data(i, 2) - Kabe1Data(i, 5)) < 50 Then
                        外周斜め壁１ = New Pen(ColorTranslator.FromOle(RGB(255, 0, 0)))
                        外周斜め壁１Fill = New SolidBrush(ColorTranslator.FromOle(RGB(255, 0, 0)))
                    ElseIf Math.Abs(Kabe1Data(i, 1) - Kabe1Data(i, 4)) < 100 Or Math.Abs(Kabe1Data(i, 2) - Kabe1Data(i, 5)) < 100 Then
                        外周斜め壁１ = New Pen(ColorTranslator.FromOle(RGB(255, 208, 255)))
                        外周斜め壁１Fill = New SolidBrush(ColorTranslator.FromOle(RGB(255, 153, 102)))
                    Else
                        外周斜め壁１ = New Pen(ColorTranslator.FromOle(RGB(128, 255, 255)))
                        外周斜め壁１Fill = New SolidBrush(ColorTranslator.FromOle(RGB(128, 255, 255)))
                    End If
                End If

                Dim h As Rectangle
                ' A vertical wall's strip sits 80 units to the left of its line and runs down from
                ' the smaller y.
                If Val(Kabe1Data(i, 1)) = Val(Kabe1Data(i, 4)) Then
                    h.X = Int(Val(Kabe1Data(i, 1))) - 80
                    h.Y = Int(Math.Min(Val(Kabe1Data(i, 2)), Val(Kabe1Data(i, 5))))
                    h.Width = 80
                    h.Height = Int(Math.Abs(Val(Kabe1Data(i, 2)) - Val(Kabe1Data(i, 5))))
                    g.FillRectangle(外周斜め壁１Fill, h)
                ElseIf Val(Kabe1Data(i, 2)) = Val(Kabe1Data(i, 5)) Then
                    ' A horizontal wall's strip runs right from the smaller x and extends 80 units
                    ' toward larger y from the line.
                    h.X = Int(Math.Min(Val(Kabe1Data(i, 1)), Val(Kabe1Data(i, 4))))
                    h.Y = Int(Val(Kabe1Data(i, 2)))
                    h.Width = Int(Math.Abs(Val(Kabe1Data(i, 1)) - Val(Kabe1Data(i, 4))))
                    h.Height = 80
                    g.FillRectangle(外周斜め壁１Fill, h)
                Else
                    ' Both branches compute the same perpendicular offset of length 80. The
                    ' mostly-horizontal case shifts the far edge by (`PT(6)`, −`PT(5)`), while the
                    ' steeper case uses the opposite side.
                    If Math.Abs(Val(Kabe1Data(i, 1)) - Val(Kabe1Data(i, 4))) >= Math.Abs(Val(Kabe1Data(i, 2)) - Val(Kabe1Data(i, 5))) Then

                        DX1 = Val(Kabe1Data(i, 1)) - Val(Kabe1Data(i, 4))
                        DY1 = Val(Kabe1Data(i, 2)) - Val(Kabe1Data(i, 5))

                        ' The length here cannot be zero, since equal x or equal y values were
                        ' already taken by the rectangle branches.
                        L1 = 80 / Math.Sqrt(DX1 ^ 2 + DY1 ^ 2)
                        PT(1) = Int(Val(Kabe1Data(i, 1)))
                        PT(2) = Int(Val(Kabe1Data(i, 2)))
                        PT(3) = Int(Val(Kabe1Data(i, 4)))
                        PT(4) = Int(Val(Kabe1Data(i, 5)))
                        ' For example, (800,0)-(0,600) gives DX=800, DY=-600, length 1000 and
                        ' `L1`=0.08, so `PT(5)`=64 and `PT(6)`=-48. `Int` floors, so negative
                        ' offsets round downward.
                        PT(5) = Int(DX1 * L1)
                        PT(6) = Int(DY1 * L1)
                        ReDim Kabe1Point1(3)
                        ' Continuing the example, the polygon is (752,-64), (-48,536), (0,600),
                        ' (800,0): the original edge plus its copy moved 80 units.
                        Kabe1Point1(0) = New Point(PT(1) + PT(6), PT(2) - PT(5))
                        Kabe1Point1(1) = New Point(PT(3) + PT(6), PT(4) - PT(5))
                        Kabe1Point1(2) = New Point(PT(3), PT(4))
                        Kabe1Point1(3) = New Point(PT(1), PT(2))
                        g.FillPolygon(外周斜め壁１Fill, Kabe1Point1, Drawing2D.FillMode.Winding)
                    Else


                        DX1 = Val(Kabe1Data(i, 1)) - Val(Kabe1Data(i, 4))
                        DY1 = Val(Kabe1Data(i, 2)) - Val(Kabe1Data(i, 5))

                        L1 = 80 / Math.Sqrt(DX1 ^ 2 + DY1 ^ 2)
                        PT(1) = Int(Val(Kabe1Data(i, 1)))
                        PT(2) = Int(Val(Kabe1Data(i, 2)))
                        PT(3) = Int(Val(Kabe1Data(i, 4)))
                        PT(4) = Int(Val(Kabe1Data(i, 5)))
                        PT(5) = Int(DX1 * L1)
                        PT(6) = Int(DY1 * L1)
                        ReDim Kabe1Point1(3)


                        Kabe1Point1(0) = New Point(PT(1), PT(2))
                        Kabe1Point1(1) = New Point(PT(3), PT(4))
                        ' Offsetting by (−`PT(6)`, +`PT(5)`) places this strip on the opposite
                        ' side from the first branch for the same endpoint order.
                        Kabe1Point1(2) = New Point(PT(3) - PT(6), PT(4) + PT(5))
                        Kabe1Point1(3) = New Point(PT(1) - PT(6), PT(2) + PT(5))
                        g.FillPolygon(外周斜め壁１Fill, Kabe1Point1, Drawing2D.FillMode.Winding)

                    End If
                End If

            End If
        Next
        外周斜め壁１.Dispose()
        外周斜め壁１Fill.Dispose()
    End Sub


End Class
