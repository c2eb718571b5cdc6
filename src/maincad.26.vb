' Fills grey 80-unit bands along wall segments on the shared Graphics g, one method per wall table
' (Kabe1Data with Kabe1Count, Kabe2Data with Kabe2Count). A row is drawn only when its column 0
' equals Kaisu. Columns 1-2 and 4-5 hold the two end points, read through Val. Axis-aligned walls
' become rectangles, and any other wall becomes a four-point polygon offset perpendicular to the
' line by 80. The two methods mirror each other, so for the same end points 壁表示4 puts the band on
' the opposite side from 壁表示3.
Partial Public Class maincad
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Rows are filled in table order, so where bands overlap, a later row paints over an earlier
    ''' one.
    ''' </summary>
    Private Sub 壁表示3()
        Dim cpn As New Pen(System.Drawing.ColorTranslator.FromOle(RGB(51, 0, 204)))
        Dim Hb As System.Drawing.SolidBrush
        Hb = New SolidBrush(System.Drawing.ColorTranslator.FromOle(RGB(245, 255, 255)))
        Dim OBJ(6) As Integer
        Dim rec As Rectangle
        Dim x1, y1 As Object
        Dim p1, p2, p3 As Point
        Dim i As Integer
        Dim p0 As Point
        Dim h1 As Object
        Dim Mport(2) As Point
        Mport(0) = New Point(-3000, -3000)
        Mport(1) = New Point(-1000, -3000)
        Mport(2) = New Point(-2500, -500)
        ' With no rows the method returns before the loop, so the grey brush is never created.
        If Kabe1Count = 0 Then Exit Sub
        For i = 0 To Kabe1Count - 1
            ' Val turns a non-numeric cell into 0, so such a row is drawn only while Kaisu is 0.
            If Val(Kabe1Data(i, 0)) = Kaisu Then
                ' A fresh grey brush replaces the previous one for each matching row; the Dispose
                ' after the loop releases the last one.
                Hb.Dispose()
                Hb = New SolidBrush(System.Drawing.ColorTranslator.FromOle(RGB(200, 200, 200)))
                ' A row whose two ends are identical also lands here and yields a zero-height
                ' rectangle, so the diagonal branch never sees a zero-length wall.
                If Val(Kabe1Data(i, 1)) = Val(Kabe1Data(i, 4)) Then
                    ' The band lies on the smaller-X side of the line. It starts at the smaller Y,
                    ' so it covers the wall whichever end comes first.
                    rec.X = Int(Val(Kabe1Data(i, 1))) - 80
                    rec.Y = Int(Math.Min(Val(Kabe1Data(i, 2)), Val(Kabe1Data(i, 5))))
                    rec.Width = 80
                    rec.Height = Int(Math.Abs(Val(Kabe1Data(i, 2)) - Val(Kabe1Data(i, 5))))
                    g.FillRectangle(Hb, rec)
                ElseIf Val(Kabe1Data(i, 2)) = Val(Kabe1Data(i, 5)) Then
                    ' The band lies toward larger Y, starting at the smaller X, so it covers the
                    ' wall whichever end comes first.
                    rec.X = Int(Math.Min(Val(Kabe1Data(i, 1)), Val(Kabe1Data(i, 4))))
                    rec.Y = Int(Val(Kabe1Data(i, 2)))
                    rec.Width = Int(Math.Abs(Val(Kabe1Data(i, 1)) - Val(Kabe1Data(i, 4))))
                    rec.Height = 80
                    g.FillRectangle(Hb, rec)
                Else
                    ' Reached only when both differences are nonzero, so the square root below is
                    ' never 0; this test chooses which perpendicular serves as the offset.
                    If Math.Abs(Val(Kabe1Data(i, 1)) - Val(Kabe1Data(i, 4))) >= Math.Abs(Val(Kabe1Data(i, 2)) - Val(Kabe1Data(i, 5))) Then
                        x1 = Val(Kabe1Data(i, 1)) - Val(Kabe1Data(i, 4))
                        y1 = Val(Kabe1Data(i, 2)) - Val(Kabe1Data(i, 5))
                        ' h1 scales the direction (x1, y1) to length 80; for ends (0,0) and
                        ' (300,400), x1 is -300, y1 is -400, the length is 500 and h1 is 0.16.
                        h1 = 80 / Math.Sqrt(x1 ^ 2 + y1 ^ 2)
                        OBJ(1) = Int(Val(Kabe1Data(i, 1)))
                        OBJ(2) = Int(Val(Kabe1Data(i, 2)))
                        OBJ(3) = Int(Val(Kabe1Data(i, 4)))
                        OBJ(4) = Int(Val(Kabe1Data(i, 5)))
                        ' Int rounds toward negative infinity, so a fractional offset can make the
                        ' band one unit off its exact width.
                        OBJ(5) = Int(x1 * h1)
                        OBJ(6) = Int(y1 * h1)
                        ReDim Mport(3)
                        ' The offset (OBJ(6), -OBJ(5)) is the direction turned a quarter turn;
                        ' both ends are shifted, then the polygon returns along the wall itself.
                        Mport(0) = New Point(OBJ(1) + OBJ(6), OBJ(2) - OBJ(5))
                        Mport(1) = New Point(OBJ(3) + OBJ(6), OBJ(4) - OBJ(5))
                        Mport(2) = New Point(OBJ(3), OBJ(4))
                        Mport(3) = New Point(OBJ(1), OBJ(2))
                        g.FillPolygon(Hb, Mport, Drawing2D.FillMode.Winding)
                    Else
                        ' The example above comes here because 300 < 400, giving OBJ(5) = -48 and
                        ' OBJ(6) = -64.
                        x1 = Val(Kabe1Data(i, 1)) - Val(Kabe1Data(i, 4))
                        y1 = Val(Kabe1Data(i, 2)) - Val(Kabe1Data(i, 5))
                        h1 = 80 / Math.Sqrt(x1 ^ 2 + y1 ^ 2)
                        OBJ(1) = Int(Val(Kabe1Data(i, 1)))
                        OBJ(2) = Int(Val(Kabe1Data(i, 2)))
                        OBJ(3) = Int(Val(Kabe1Data(i, 4)))
                        OBJ(4) = Int(Val(Kabe1Data(i, 5)))
                        OBJ(5) = Int(x1 * h1)
                        OBJ(6) = Int(y1 * h1)
                        ReDim Mport(3)
                        Mport(0) = New Point(OBJ(1), OBJ(2))
                        Mport(1) = New Point(OBJ(3), OBJ(4))
                        ' The offset is now (-OBJ(6), OBJ(5)), the opposite quarter turn; the
                        ' example gives corners (0,0), (300,400), (364,352), (64,-48).
                        Mport(2) = New Point(OBJ(3) - OBJ(6), OBJ(4) + OBJ(5))
                        Mport(3) = New Point(OBJ(1) - OBJ(6), OBJ(2) + OBJ(5))
                        g.FillPolygon(Hb, Mport, Drawing2D.FillMode.Winding)
                    End If
                End If
            End If
        Next
        ' Releases the last grey brush, or the starting brush if no row matched the floor.
        Hb.Dispose()
    End Sub

    ''' <summary>
    ''' Same walk as 壁表示3 but over Kabe2Data, with each band placed on the other side of the line.
    ''' </summary>
    Private Sub 壁表示4()
        Dim cpn As New Pen(System.Drawing.ColorTranslator.FromOle(RGB(51, 0, 204)))
        Dim Hb As System.Drawing.SolidBrush
        Hb = New SolidBrush(System.Drawing.ColorTranslator.FromOle(RGB(245, 255, 255)))
        Dim OBJ(6) As Integer
        Dim rec As Rectangle
        Dim x1, y1 As Object
        Dim p1, p2, p3 As Point
        Dim i As Integer
        Dim p0 As Point
        Dim h1 As Object
        Dim Mport(2) As Point
        Mport(0) = New Point(-3000, -3000)
        Mport(1) = New Point(-1000, -3000)
        Mport(2) = New Point(-2500, -500)
        If Kabe2Count = 0 Then Exit Sub
        For i = 0 To Kabe2Count - 1
            If Val(Kabe2Data(i, 0)) = Kaisu Then
                Hb.Dispose()
                Hb = New SolidBrush(System.Drawing.ColorTranslator.FromOle(RGB(200, 200, 200)))
                If Val(Kabe2Data(i, 1)) = Val(Kabe2Data(i, 4)) Then
                    ' The vertical band runs from the line toward larger X, the side opposite
                    ' 壁表示3's.
                    rec.X = Int(Val(Kabe2Data(i, 1)))
                    rec.Y = Int(Math.Min(Val(Kabe2Data(i, 2)), Val(Kabe2Data(i, 5))))
                    rec.Width = 80
                    rec.Height = Int(Math.Abs(Val(Kabe2Data(i, 2)) - Val(Kabe2Data(i, 5))))
                    g.FillRectangle(Hb, rec)
                ElseIf Val(Kabe2Data(i, 2)) = Val(Kabe2Data(i, 5)) Then
                    rec.X = Int(Math.Min(Val(Kabe2Data(i, 1)), Val(Kabe2Data(i, 4))))
                    ' The horizontal band sits on the smaller-Y side, ending exactly at the line.
                    rec.Y = Int(Val(Kabe2Data(i, 2))) - 80
                    rec.Width = Int(Math.Abs(Val(Kabe2Data(i, 1)) - Val(Kabe2Data(i, 4))))
                    rec.Height = 80
                    g.FillRectangle(Hb, rec)
                Else
                    If Math.Abs(Val(Kabe2Data(i, 1)) - Val(Kabe2Data(i, 4))) >= Math.Abs(Val(Kabe2Data(i, 2)) - Val(Kabe2Data(i, 5))) Then
                        x1 = Val(Kabe2Data(i, 1)) - Val(Kabe2Data(i, 4))
                        y1 = Val(Kabe2Data(i, 2)) - Val(Kabe2Data(i, 5))
                        h1 = 80 / Math.Sqrt(x1 ^ 2 + y1 ^ 2)
                        OBJ(1) = Int(Val(Kabe2Data(i, 1)))
                        OBJ(2) = Int(Val(Kabe2Data(i, 2)))
                        OBJ(3) = Int(Val(Kabe2Data(i, 4)))
                        OBJ(4) = Int(Val(Kabe2Data(i, 5)))
                        OBJ(5) = Int(x1 * h1)
                        OBJ(6) = Int(y1 * h1)
                        ReDim Mport(3)
                        ' This uses the offset 壁表示3 applies when |dx| < |dy|, and the branch below
                        ' uses its other offset, which is what swaps the side.
                        Mport(0) = New Point(OBJ(1), OBJ(2))
                        Mport(1) = New Point(OBJ(3), OBJ(4))
                        Mport(2) = New Point(OBJ(3) - OBJ(6), OBJ(4) + OBJ(5))
                        Mport(3) = New Point(OBJ(1) - OBJ(6), OBJ(2) + OBJ(5))
                        g.FillPolygon(Hb, Mport, Drawing2D.FillMode.Winding)
                    Else
                        x1 = Val(Kabe2Data(i, 1)) - Val(Kabe2Data(i, 4))
                        y1 = Val(Kabe2Data(i, 2)) - Val(Kabe2Data(i, 5))
                        h1 = 80 / Math.Sqrt(x1 ^ 2 + y1 ^ 2)
                        OBJ(1) = Int(Val(Kabe2Data(i, 1)))
                        OBJ(2) = Int(Val(Kabe2Data(i, 2)))
                        OBJ(3) = Int(Val(Kabe2Data(i, 4)))
                        OBJ(4) = Int(Val(Kabe2Data(i, 5)))
                        OBJ(5) = Int(x1 * h1)
                        OBJ(6) = Int(y1 * h1)
                        ReDim Mport(3)
                        Mport(0) = New Point(OBJ(1) + OBJ(6), OBJ(2) - OBJ(5))
                        Mport(1) = New Point(OBJ(3) + OBJ(6), OBJ(4) - OBJ(5))
                        Mport(2) = New Point(OBJ(3), OBJ(4))
                        Mport(3) = New Point(OBJ(1), OBJ(2))
                        g.FillPolygon(Hb, Mport, Drawing2D.FillMode.Winding)
                    End If
                End If
            End If
        Next
        ' Releases the last grey brush, or the starting brush if no row matched.
        Hb.Dispose()
    End Sub

End Class
