' Draws the horizontal members of the current floor as gray outlines. Each row of OukaZaiData
' holds a floor in column 0, two end points in columns 1–2 and 4–5, and end flags in columns 7 and
' 8. Runs parallel to an axis become 150-wide rectangles whose ends are lengthened or shortened by
' 75 according to the flags. Any other run becomes a four-line outline, 75 to each side of its
' centre line.
Imports System
Imports Microsoft.VisualBasic.PowerPacks
Imports Microsoft.VisualBasic

Partial Public Class maincad
    Inherits System.Windows.Forms.Form

#Region "横架材表示2"
    Private Sub 横架材表示2()
        Dim p As New Pen(ColorTranslator.FromOle(RGB(51, 0, 204)))
        Dim sb As New System.Drawing.SolidBrush(ColorTranslator.FromOle(RGB(245, 255, 255)))
        Dim PX(6) As Integer
        Dim sk As Object
        Dim dx As Object
        Dim dy As Object
        Dim i As Integer
        Dim r As Rectangle

        p.Dispose()
        sb.Dispose()
        ' With no members recorded, nothing is drawn and the gray pen is never created.
        If OukaZaiCount = 0 Then Exit Sub

        p = New Pen(ColorTranslator.FromOle(RGB(100, 100, 100)))
        ' One gray pen of width 20 outlines every member and is disposed after the loop.
        p.Width = 20

        For i = 0 To OukaZaiCount - 1
            ' Only rows whose floor column matches Kaisu are drawn; other floors are skipped.
            If OukaZaiData(i, 0) = Kaisu Then  '同一階であること
                ' Equal x at both ends means a vertical run, centred on x with width 150. A 0 flag
                ' pulls that end in by 75, and a 1 flag pushes it out by 75, measured from the
                ' first point in column 2.
                If Val(OukaZaiData(i, 1)) = Val(OukaZaiData(i, 4)) Then
                    If OukaZaiData(i, 7) = 0 And OukaZaiData(i, 8) = 0 Then '両端が継手
                        r.X = Int(Val(OukaZaiData(i, 1))) - 75
                        r.Y = Int(Val(OukaZaiData(i, 2))) + 75
                        r.Width = 150
                        ' Example: with ends at y 2000 and 3000 and both flags 0, the rectangle is
                        ' X 925, Y 2075, W 150, H 850.
                        r.Height = Int(Math.Abs(Val(OukaZaiData(i, 2)) - Val(OukaZaiData(i, 5))) - 150)
                    ElseIf OukaZaiData(i, 7) = 1 And OukaZaiData(i, 8) = 0 Then '左が仕口
                        r.X = Int(Val(OukaZaiData(i, 1))) - 75
                        r.Y = Int(Val(OukaZaiData(i, 2))) - 75
                        r.Width = 150
                        r.Height = Int(Math.Abs(Val(OukaZaiData(i, 2)) - Val(OukaZaiData(i, 5))))
                    ElseIf OukaZaiData(i, 7) = 0 And OukaZaiData(i, 8) = 1 Then '右が仕口
                        r.X = Int(Val(OukaZaiData(i, 1))) - 75
                        r.Y = Int(Val(OukaZaiData(i, 2))) + 75
                        r.Width = 150
                        r.Height = Int(Math.Abs(Val(OukaZaiData(i, 2)) - Val(OukaZaiData(i, 5))))
                    ElseIf OukaZaiData(i, 7) = 1 And OukaZaiData(i, 8) = 1 Then  '両端が仕口
                        r.X = Int(Val(OukaZaiData(i, 1))) - 75
                        r.Y = Int(Val(OukaZaiData(i, 2))) - 75
                        r.Width = 150
                        ' With both flags 1 and the same ends, Y becomes 1925 and H becomes 1150.
                        r.Height = Int(Math.Abs(Val(OukaZaiData(i, 2)) - Val(OukaZaiData(i, 5))) + 150)
                    End If
                    g.DrawRectangle(p, r)
                ElseIf Val(OukaZaiData(i, 2)) = Val(OukaZaiData(i, 5)) Then
                    If OukaZaiData(i, 7) = 0 And OukaZaiData(i, 8) = 0 Then '両端が継手
                        r.X = Int(Val(OukaZaiData(i, 1))) + 75
                        r.Y = Int(Val(OukaZaiData(i, 2))) - 75
                        r.Width = Int(Math.Abs(Val(OukaZaiData(i, 1)) - Val(OukaZaiData(i, 4))) - 150)
                        r.Height = 150
                    ElseIf OukaZaiData(i, 7) = 1 And OukaZaiData(i, 8) = 0 Then '左が仕口
                        r.X = Int(Val(OukaZaiData(i, 1))) - 75
                        r.Y = Int(Val(OukaZaiData(i, 2))) - 75
                        r.Width = Int(Math.Abs(Val(OukaZaiData(i, 1)) - Val(OukaZaiData(i, 4))))
                        r.Height = 150
                    ElseIf OukaZaiData(i, 7) = 0 And OukaZaiData(i, 8) = 1 Then '右が仕口
                        r.X = Int(Val(OukaZaiData(i, 1))) + 75
                        r.Y = Int(Val(OukaZaiData(i, 2))) - 75
                        r.Width = Int(Math.Abs(Val(OukaZaiData(i, 1)) - Val(OukaZaiData(i, 4))))
                        r.Height = 150
                    ElseIf OukaZaiData(i, 7) = 1 And OukaZaiData(i, 8) = 1 Then  '両端が仕口
                        r.X = Int(Val(OukaZaiData(i, 1))) - 75
                        r.Y = Int(Val(OukaZaiData(i, 2))) - 75
                        r.Width = Int(Math.Abs(Val(OukaZaiData(i, 1)) - Val(OukaZaiData(i, 4))) + 150)
                        r.Height = 150
                    End If
                    g.DrawRectangle(p, r)
                Else
                    ' Reached only when both x and y differ, so the length below is never zero.
                    dx = Val(OukaZaiData(i, 1)) - Val(OukaZaiData(i, 4))
                    dy = Val(OukaZaiData(i, 2)) - Val(OukaZaiData(i, 5))
                    ' sk scales (dx, dy) to a vector of length 75. For ends (0,0) and (300,400):
                    ' dx = -300, dy = -400, length 500, sk = 0.15, giving PX(5) = -45 and PX(6) =
                    ' -60.
                    sk = 75 / Math.Sqrt(dx ^ 2 + dy ^ 2)

                    PX(1) = Int(Val(OukaZaiData(i, 1)))
                    PX(2) = Int(Val(OukaZaiData(i, 2)))
                    PX(3) = Int(Val(OukaZaiData(i, 4)))
                    PX(4) = Int(Val(OukaZaiData(i, 5)))

                    PX(5) = Int(dx * sk)
                    PX(6) = Int(dy * sk)

                    ' The two long sides are offset by ±(dy, -dx) scaled, 75 either side of the
                    ' centre line, and the last two lines close the ends. No end-flag adjustment
                    ' is made for oblique runs.
                    g.DrawLine(p, PX(1) + PX(6), PX(2) - PX(5), PX(3) + PX(6), PX(4) - PX(5))
                    g.DrawLine(p, PX(1) - PX(6), PX(2) + PX(5), PX(3) - PX(6), PX(4) + PX(5))
                    g.DrawLine(p, PX(1) + PX(6), PX(2) - PX(5), PX(1) - PX(6), PX(2) + PX(5))
                    g.DrawLine(p, PX(3) + PX(6), PX(4) - PX(5), PX(3) - PX(6), PX(4) + PX(5))
                End If
            End If
        Next

        p.Dispose()
    End Sub
#End Region
End Class
