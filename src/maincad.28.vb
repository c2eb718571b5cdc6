' Fills the wall bands of one level onto the shared Graphics g as grey shapes 80 units thick. A
' level index i1 is worked out from Kaisu and Kaidate. Each row of Kabe1Data, and then each row of
' Kabe2Data, whose column 0 equals i1 is drawn from its endpoints (X1, Y1) in columns 1–2 and (X2,
' Y2) in columns 4–5. Walls along an axis become rectangles and slanted walls become
' parallelograms, and the two lists put the thickness on opposite sides of the line. Option Strict
' Off lets the Object-typed deltas below take part in arithmetic.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System.Drawing.Drawing2D
Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    Private Sub 壁表示6()
        Dim ptn As New System.Drawing.Pen(ColorTranslator.FromOle(RGB(51, 0, 204)))
        Dim np As Drawing.Point
        Dim st As Drawing.Point
        Dim ed As Drawing.Point
        ' This pale brush never fills anything: every matching wall disposes the current brush and
        ' makes a new grey one first, and the Finally block disposes whichever brush is left.
        Dim br As New SolidBrush(ColorTranslator.FromOle(RGB(245, 255, 255)))
        Try
        Dim c(6) As Integer
        Dim i As Integer
        Dim h As Object
        Dim i1 As Integer
        Dim i2 As Integer
        Dim p(2) As Point
        p(0) = New Point(-3000, -3000)
        p(1) = New Point(-1000, -3000)
        p(2) = New Point(-2500, -500)

        Dim poly() As Point = p

        ' Nothing is drawn only when both wall lists are empty.
        If Kabe1Count = 0 And Kabe2Count = 0 Then Exit Sub
        ' An Exit Sub inside the Try still runs the Finally block, so the brush and pen are
        ' disposed on these early returns too.
        If Kaisu = 1 Then Exit Sub

        ' With Kaisu 4, a Kaidate of 0, 1 or 2 selects rows tagged 1, 2 or 3. Every other case
        ' uses Kaisu - 1, so Kaisu 3 selects rows tagged 2, and Kaisu 4 with Kaidate 5 selects 3.
        If Kaidate = 0 And Kaisu = 4 Then
            i1 = 1
        ElseIf Kaidate = 1 And Kaisu = 4 Then
            i1 = 2
        ElseIf Kaidate = 2 And Kaisu = 4 Then
            i1 = 3
        Else
            i1 = Kaisu - 1
        End If


        For i = 0 To Kabe1Count - 1
            ' Val reads the leading number of the field, so a column 0 that is not numeric counts
            ' as 0.
            If Val(Kabe1Data(i, 0)) = i1 Then
                br.Dispose()
                br = New SolidBrush(ColorTranslator.FromOle(RGB(150, 150, 150)))
                ' A vertical wall gets a band running from X-80 to X. Its height is the Y span,
                ' measured from the smaller Y, so equal endpoints give an empty rectangle.
                If Val(Kabe1Data(i, 1)) = Val(Kabe1Data(i, 4)) Then 'X1=X2
                    Dim np2 As Drawing.Rectangle

                    np2.X = Int(Val(Kabe1Data(i, 1))) - 80
                    np2.Y = Int(Math.Min(Val(Kabe1Data(i, 2)), Val(Kabe1Data(i, 5))))
                    np2.Width = 80
                    np2.Height = Int(Math.Abs(Val(Kabe1Data(i, 2)) - Val(Kabe1Data(i, 5))))

                    g.FillRectangle(br, np2)
                ElseIf Val(Kabe1Data(i, 2)) = Val(Kabe1Data(i, 5)) Then
                    Dim np2 As Drawing.Rectangle

                    np2.X = Int(Math.Min(Val(Kabe1Data(i, 1)), Val(Kabe1Data(i, 4))))
                    np2.Y = Int(Val(Kabe1Data(i, 2)))
                    np2.Width = Int(Math.Abs(Val(Kabe1Data(i, 1)) - Val(Kabe1Data(i, 4))))
                    np2.Height = 80

                    g.FillRectangle(br, np2)
                Else

                    ' Only slanted walls reach here, so both deltas are non-zero and the square
                    ' root below is never zero. Which side gets the band depends on whether the
                    ' wall is wider than it is tall.
                    If Math.Abs(Val(Kabe1Data(i, 1)) - Val(Kabe1Data(i, 4))) >= Math.Abs(Val(Kabe1Data(i, 2)) - Val(Kabe1Data(i, 5))) Then
                        Dim delX1, delY1 As Object
                        Dim len1 As Object

                        delX1 = Val(Kabe1Data(i, 1)) - Val(Kabe1Data(i, 4))
                        delY1 = Val(Kabe1Data(i, 2)) - Val(Kabe1Data(i, 5))
                        ' len1 scales the delta to length 80, so (c5, c6) points along the wall
                        ' and (c6, -c5) is the 80-unit offset across it.
                        len1 = 80 / (Math.Sqrt(delX1 ^ 2 + delY1 ^ 2))
                        c(1) = Int(Val(Kabe1Data(i, 1)))
                        c(2) = Int(Val(Kabe1Data(i, 2)))
                        c(3) = Int(Val(Kabe1Data(i, 4)))
                        c(4) = Int(Val(Kabe1Data(i, 5)))
                        ' Int rounds toward negative infinity, so -47.5 becomes -48.
                        c(5) = Int(delX1 * len1)
                        c(6) = Int(delY1 * len1)

                        ReDim p(3)
                        ' For a wall from (0,0) to (400,300): c5=-64 and c6=-48, which gives
                        ' (-48,64), (352,364), (400,300) and (0,0).
                        p(0) = New Point(c(1) + c(6), c(2) - c(5))
                        p(1) = New Point(c(3) + c(6), c(4) - c(5))
                        p(2) = New Point(c(3), c(4))
                        p(3) = New Point(c(1), c(2))
                        poly = p
                        g.FillPolygon(br, poly, FillMode.Winding)


                    Else
                        Dim delX1, delY1 As Object
                        Dim len1 As Object

                        delX1 = Val(Kabe1Data(i, 1)) - Val(Kabe1Data(i, 4))
                        delY1 = Val(Kabe1Data(i, 2)) - Val(Kabe1Data(i, 5))
                        len1 = 80 / (Math.Sqrt(delX1 ^ 2 + delY1 ^ 2))
                        c(1) = Int(Val(Kabe1Data(i, 1)))
                        c(2) = Int(Val(Kabe1Data(i, 2)))
                        c(3) = Int(Val(Kabe1Data(i, 4)))
                        c(4) = Int(Val(Kabe1Data(i, 5)))
                        c(5) = Int(delX1 * len1)
                        c(6) = Int(delY1 * len1)

                        ReDim p(3)
                        ' For a wall from (0,0) to (300,400): c5=-48 and c6=-64, so the offset
                        ' (-c6, c5) is (64,-48), which gives (0,0), (300,400), (364,352) and
                        ' (64,-48).
                        p(0) = New Point(c(1), c(2))
                        p(1) = New Point(c(3), c(4))
                        p(2) = New Point(c(3) - c(6), c(4) + c(5))
                        p(3) = New Point(c(1) - c(6), c(2) + c(5))
                        poly = p
                        g.FillPolygon(br, poly, FillMode.Winding)
                    End If
                End If

            End If

        Next

        ' A numeric count compared with Nothing is compared with 0, so this leaves when the second
        ' list is empty.
        If Kabe2Count = Nothing Then Exit Sub
        If Kaisu = 1 Then Exit Sub

        For i = 0 To Kabe2Count - 1

            If Val(Kabe2Data(i, 0)) = i1 Then
                br.Dispose()
                br = New SolidBrush(ColorTranslator.FromOle(RGB(150, 150, 150)))

                ' Kabe2 vertical bands run from X to X+80, on the opposite side from Kabe1.
                If Val(Kabe2Data(i, 1)) = Val(Kabe2Data(i, 4)) Then 'X1=X2
                    Dim np2 As Drawing.Rectangle

                    np2.X = Int(Val(Kabe2Data(i, 1)))
                    np2.Y = Int(Math.Min(Val(Kabe2Data(i, 2)), Val(Kabe2Data(i, 5))))
                    np2.Width = 80
                    np2.Height = Int(Math.Abs(Val(Kabe2Data(i, 2)) - Val(Kabe2Data(i, 5))))

                    g.FillRectangle(br, np2)
                ElseIf Val(Kabe2Data(i, 2)) = Val(Kabe2Data(i, 5)) Then
                    Dim np2 As Drawing.Rectangle

                    np2.X = Int(Math.Min(Val(Kabe2Data(i, 1)), Val(Kabe2Data(i, 4))))
                    ' Kabe2 horizontal bands run from Y-80 up to Y, again the opposite of Kabe1.
                    np2.Y = Int(Val(Kabe2Data(i, 2))) - 80
                    np2.Width = Int(Math.Abs(Val(Kabe2Data(i, 1)) - Val(Kabe2Data(i, 4))))
                    np2.Height = 80

                    g.FillRectangle(br, np2)
                Else

                    ' The two offsets are swapped compared with Kabe1: wider walls use (-c6, c5)
                    ' and taller walls use (c6, -c5).
                    If Math.Abs(Val(Kabe2Data(i, 1)) - Val(Kabe2Data(i, 4))) >= Math.Abs(Val(Kabe2Data(i, 2)) - Val(Kabe2Data(i, 5))) Then
                        Dim delX1, delY1 As Object
                        Dim len1 As Object

                        delX1 = Val(Kabe2Data(i, 1)) - Val(Kabe2Data(i, 4))
                        delY1 = Val(Kabe2Data(i, 2)) - Val(Kabe2Data(i, 5))
                        len1 = 80 / (Math.Sqrt(delX1 ^ 2 + delY1 ^ 2))
                        c(1) = Int(Val(Kabe2Data(i, 1)))
                        c(2) = Int(Val(Kabe2Data(i, 2)))
                        c(3) = Int(Val(Kabe2Data(i, 4)))
                        c(4) = Int(Val(Kabe2Data(i, 5)))
                        c(5) = Int(delX1 * len1)
                        c(6) = Int(delY1 * len1)

                        ReDim p(3)
                        p(0) = New Point(c(1), c(2))
                        p(1) = New Point(c(3), c(4))
                        p(2) = New Point(c(3) - c(6), c(4) + c(5))
                        p(3) = New Point(c(1) - c(6), c(2) + c(5))
                        poly = p
                        g.FillPolygon(br, poly, FillMode.Winding)
                    Else
                        Dim delX1, delY1 As Object
                        Dim len1 As Object

                        delX1 = Val(Kabe2Data(i, 1)) - Val(Kabe2Data(i, 4))
                        delY1 = Val(Kabe2Data(i, 2)) - Val(Kabe2Data(i, 5))
                        len1 = 80 / (Math.Sqrt(delX1 ^ 2 + delY1 ^ 2))
                        c(1) = Int(Val(Kabe2Data(i, 1)))
                        c(2) = Int(Val(Kabe2Data(i, 2)))
                        c(3) = Int(Val(Kabe2Data(i, 4)))
                        c(4) = Int(Val(Kabe2Data(i, 5)))
                        c(5) = Int(delX1 * len1)
                        c(6) = Int(delY1 * len1)
                        ReDim p(3)
                        p(0) = New Point(c(1) + c(6), c(2) - c(5))
                        p(1) = New Point(c(3) + c(6), c(4) - c(5))
                        p(2) = New Point(c(3), c(4))
                        p(3) = New Point(c(1), c(2))
                        poly = p
                        g.FillPolygon(br, poly, FillMode.Winding)
                    End If


                End If
            End If
        Next

        Finally
            ' This disposes the last grey brush, or the pale starting brush when no row matched.
            br.Dispose()
            ptn.Dispose()
        End Try
    End Sub
End Class
