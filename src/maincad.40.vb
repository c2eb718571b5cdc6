' Draws, on the shared Graphics g, one outlined band per row of OukaZaiData whose column 0 equals
' Kaisu, reading coordinates as numeric text from columns 1, 2, 4 and 5. Fill and outline colours
' come from columns 19 and 17. A row whose start and end share x or share y becomes a
' 150-unit-wide rectangle, and columns 7 and 8 move its ends. Any other row becomes a rotated
' quadrilateral of the same width. Rows with column 17 "True" also get the column 18 text as a
' black label, drawn with the Y axis briefly flipped.
Option Strict Off
Option Explicit On

Imports Microsoft.VisualBasic.PowerPacks
Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    Private Sub 横架材表示()
        Dim b As SolidBrush
        Dim PP(2) As Point
        Dim i As Integer
        Dim v() As Integer
        Dim fnt As Font
        Dim MojiH As Integer
        Dim rate As Object
        Dim dx As Object, dy As Object

        Dim moji As String = ""
        Dim mct As String = ""

        Dim rect As System.Drawing.Rectangle
        Dim x As Single, y As Single
        Dim p As System.Drawing.Pen
        Dim sf As StringFormat
        Dim sizeF As System.Drawing.SizeF

        p = New Pen(ColorTranslator.FromOle(RGB(51, 0, 204)))
        b = New SolidBrush(ColorTranslator.FromOle(RGB(245, 255, 255)))

        ReDim v(6)

        PP(0) = New Point(-3000, -3000)
        PP(1) = New Point(-1000, -3000)
        PP(2) = New Point(-2500, -500)

        Dim PPP() As Point = PP

        MojiH = 220
        ' The font height scales inversely with scaleFactor. For example, 0.08 gives 110, while
        ' 0.04 or less keeps 220, so the two rules meet at 0.04.
        If scaleFactor > 0.04 Then MojiH = Fix(8.8 / scaleFactor)

        fnt = New Font("ＭＳ Ｐゴシック", MojiH, FontStyle.Regular)


        sf = New StringFormat
        ' With no rows, the four drawing objects created above are released before leaving, as at
        ' the normal end.
        If OukaZaiCount = 0 Then
            fnt.Dispose()
            sf.Dispose()
            b.Dispose()
            p.Dispose()
            Exit Sub
        End If
        For i = 0 To OukaZaiCount - 1

            If OukaZaiData(i, 0) = Kaisu Then
                ' The previous row's brush and pen are released before new ones are made. Only the
                ' last pair survives the loop and is released after it.
                b.Dispose()
                p.Dispose()

                If Val(OukaZaiData(i, 19)) = 5 Then
                    'ｶｽｶｲ色
                    b = New SolidBrush(ColorTranslator.FromOle(RGB(255, 204, 255)))
                    p = New Pen(ColorTranslator.FromOle(RGB(255, 0, 255)))
                Else
                    mct = OukaZaiData(i, 17)
                    If mct = "True" Then
                        b = New SolidBrush(ColorTranslator.FromOle(RGB(192, 192, 255)))
                    Else
                        '水色
                        b = New SolidBrush(ColorTranslator.FromOle(RGB(142, 255, 255)))
                    End If
                    p = New Pen(ColorTranslator.FromOle(RGB(0, 0, 255)))
                End If

                p.Width = 10

                ' Equal x at both ends means the member runs along Y. The band is centred on x
                ' with 75 on either side.
                If Val(OukaZaiData(i, 1)) = Val(OukaZaiData(i, 4)) Then
                    'Y方向
                    If OukaZaiData(i, 7) = 0 And OukaZaiData(i, 8) = 0 Then
                        rect.X = Int(Val(OukaZaiData(i, 1))) - 75
                        rect.Y = Int(Val(OukaZaiData(i, 2))) + 75
                        rect.Width = 150
                        rect.Height = Int(System.Math.Abs(Val(OukaZaiData(i, 2)) - Val(OukaZaiData(i, 5))) - 150)
                    ElseIf OukaZaiData(i, 7) = 1 And OukaZaiData(i, 8) = 0 Then
                        rect.X = Int(Val(OukaZaiData(i, 1))) - 75
                        rect.Y = Int(Val(OukaZaiData(i, 2))) - 75
                        rect.Width = 150
                        rect.Height = Int(System.Math.Abs(Val(OukaZaiData(i, 2)) - Val(OukaZaiData(i, 5))))
                    ElseIf OukaZaiData(i, 7) = 0 And OukaZaiData(i, 8) = 1 Then
                        rect.X = Int(Val(OukaZaiData(i, 1))) - 75
                        rect.Y = Int(Val(OukaZaiData(i, 2))) + 75
                        rect.Width = 150
                        rect.Height = Int(System.Math.Abs(Val(OukaZaiData(i, 2)) - Val(OukaZaiData(i, 5))))
                    ElseIf OukaZaiData(i, 7) = 1 And OukaZaiData(i, 8) = 1 Then
                        rect.X = Int(Val(OukaZaiData(i, 1))) - 75
                        rect.Y = Int(Val(OukaZaiData(i, 2))) - 75
                        rect.Width = 150
                        rect.Height = Int(System.Math.Abs(Val(OukaZaiData(i, 2)) - Val(OukaZaiData(i, 5))) + 150)
                    End If
                    g.FillRectangle(b, rect)
                    g.DrawRectangle(p, rect)

                    mct = OukaZaiData(i, 17)
                    If mct = "True" Then

                        ' Flipping Y makes the text upright in what is otherwise a Y-up drawing
                        ' space, so the y position below is negated. The second
                        ' ScaleTransform(1,-1) undoes the flip, and it must run before the next
                        ' row is drawn.
                        g.ScaleTransform(1, -1)

                        ' The fill brush becomes black only for the text. The next row replaces
                        ' it, or it is released at the end.
                        b.Dispose()
                        b = New SolidBrush(ColorTranslator.FromOle(RGB(0, 0, 0)))

                        moji = OukaZaiData(i, 18)
                        sizeF = g.MeasureString(moji, fnt, 3000, sf)

                        ' The label sits 50 units left of the band and is centred vertically on
                        ' the member's midpoint.
                        x = Val(OukaZaiData(i, 1)) - 50 - sizeF.Width
                        y = -(Val(OukaZaiData(i, 2)) + Val(OukaZaiData(i, 5))) / 2 - sizeF.Height / 2

                        g.DrawString(moji, fnt, b, x, y)

                        g.ScaleTransform(1, -1)

                    End If

                ElseIf Val(OukaZaiData(i, 2)) = Val(OukaZaiData(i, 5)) Then
                    'X方向

                    If OukaZaiData(i, 7) = 0 And OukaZaiData(i, 8) = 0 Then
                        ' This is the same end rule as the Y case, applied along X: flags of 0
                        ' trim 75 from each end and flags of 1 extend it.
                        rect.X = Int(Val(OukaZaiData(i, 1))) + 75
                        rect.Y = Int(Val(OukaZaiData(i, 2))) - 75
                        rect.Width = Int(System.Math.Abs(Val(OukaZaiData(i, 1)) - Val(OukaZaiData(i, 4))) - 150)
                        rect.Height = 150
                    ElseIf OukaZaiData(i, 7) = 1 And OukaZaiData(i, 8) = 0 Then
                        rect.X = Int(Val(OukaZaiData(i, 1))) - 75
                        rect.Y = Int(Val(OukaZaiData(i, 2))) - 75
                        rect.Width = Int(System.Math.Abs(Val(OukaZaiData(i, 1)) - Val(OukaZaiData(i, 4))))
                        rect.Height = 150
                    ElseIf OukaZaiData(i, 7) = 0 And OukaZaiData(i, 8) = 1 Then
                        rect.X = Int(Val(OukaZaiData(i, 1))) + 75
                        rect.Y = Int(Val(OukaZaiData(i, 2))) - 75
                        rect.Width = Int(System.Math.Abs(Val(OukaZaiData(i, 1)) - Val(OukaZaiData(i, 4))))
                        rect.Height = 150
                    ElseIf OukaZaiData(i, 7) = 1 And OukaZaiData(i, 8) = 1 Then
                        rect.X = Int(Val(OukaZaiData(i, 1))) - 75
                        rect.Y = Int(Val(OukaZaiData(i, 2))) - 75
                        rect.Width = Int(System.Math.Abs(Val(OukaZaiData(i, 1)) - Val(OukaZaiData(i, 4))) + 150)
                        rect.Height = 150
                    End If

                    g.FillRectangle(b, rect)
                    g.DrawRectangle(p, rect)

                    mct = OukaZaiData(i, 17)
                    If mct = "True" Then

                        g.ScaleTransform(1, -1)

                        b.Dispose()
                        b = New SolidBrush(ColorTranslator.FromOle(RGB(0, 0, 0)))

                        moji = OukaZaiData(i, 18)
                        sizeF = g.MeasureString(moji, fnt, 3000, sf)

                        ' The label is centred horizontally on the member's midpoint. In flipped
                        ' space its bottom edge sits at -y-50, which places it 50 above the start
                        ' y in the unflipped drawing.
                        x = (Val(OukaZaiData(i, 1)) + Val(OukaZaiData(i, 4))) / 2 - sizeF.Width / 2
                        y = -Val(OukaZaiData(i, 2)) - 50 - sizeF.Height

                        g.DrawString(moji, fnt, b, x, y)

                        g.ScaleTransform(1, -1)

                    End If


                Else
                    ' The member is diagonal here, and dx and dy cannot both be zero because equal
                    ' x was handled above.
                    dx = Val(OukaZaiData(i, 1)) - Val(OukaZaiData(i, 4))
                    dy = Val(OukaZaiData(i, 2)) - Val(OukaZaiData(i, 5))
                    ' The rate scales the direction vector to length 75, so (v(6), -v(5)) is a
                    ' perpendicular offset of half the band width. Diagonal ends are neither
                    ' trimmed nor extended by columns 7 and 8.
                    rate = 75 / Math.Sqrt(dx ^ 2 + dy ^ 2)

                    v(1) = Int(Val(OukaZaiData(i, 1)))
                    v(2) = Int(Val(OukaZaiData(i, 2)))
                    v(3) = Int(Val(OukaZaiData(i, 4)))
                    v(4) = Int(Val(OukaZaiData(i, 5)))

                    ' Int floors toward negative infinity, so negative offsets round away from
                    ' zero.
                    v(5) = Int(dx * rate)
                    v(6) = Int(dy * rate)

                    ReDim PP(3)
                    ' Worked example: start (0,0) and end (300,400) give dx=-300, dy=-400, length
                    ' 500 and rate 0.15. That makes v(5)=-45 and v(6)=-60, so the corners are
                    ' (-60,45), (240,445), (360,355) and (60,-45).
                    PP(0) = New Point(v(1) + v(6), v(2) - v(5))
                    PP(1) = New Point(v(3) + v(6), v(4) - v(5))
                    PP(2) = New Point(v(3) - v(6), v(4) + v(5))
                    PP(3) = New Point(v(1) - v(6), v(2) + v(5))
                    PPP = PP

                    g.FillPolygon(b, PPP, Drawing2D.FillMode.Winding)
                    ' The outline is drawn as the two long sides followed by the two end caps, in
                    ' that order.
                    g.DrawLine(p, v(1) + v(6), v(2) - v(5), v(3) + v(6), v(4) - v(5))
                    g.DrawLine(p, v(1) - v(6), v(2) + v(5), v(3) - v(6), v(4) + v(5))
                    g.DrawLine(p, v(1) + v(6), v(2) - v(5), v(1) - v(6), v(2) + v(5))
                    g.DrawLine(p, v(3) + v(6), v(4) - v(5), v(3) - v(6), v(4) + v(5))

                End If
            End If
        Next i

        ' These release the font, the format and whichever brush and pen were created last.
        fnt.Dispose()
        sf.Dispose()
        b.Dispose()
        p.Dispose()

    End Sub

End Class
