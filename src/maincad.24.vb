' Fills line segments stored as rows of two tables as bands 80 units thick on the drawing surface
' g, using one method per table. Each method scans its table and keeps only rows whose column 0
' equals Kaisu. It picks a fill color from column 19 or column 14, then fills a rectangle for an
' axis-aligned segment or a four-point polygon for a sloped one. Columns 1 and 2 give the start
' point and columns 4 and 5 the end point, all read through Val. The two methods differ only in
' which side of the segment the band is placed, and both need g set before a call.
Option Strict Off
Option Explicit On

Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Draws the matching rows of Kabe1Data. Vertical bands sit toward smaller X and horizontal
    ''' bands toward larger Y; the side of a sloped band follows the branch rules below.
    ''' </summary>
    Private Sub 壁表示()

        ' Starting colors. A matching row with column 19 not 5 and column 14 outside 0 to 5 is
        ' filled with whatever brush is current, which stays this light one until a coded row has
        ' been seen.
        Dim KansenPen As New Pen(ColorTranslator.FromOle(RGB(51, 0, 204)))
        Dim KansenBrush As New SolidBrush(ColorTranslator.FromOle(RGB(245, 255, 255)))


        ' Slots 1 to 4 hold the truncated end point coordinates and slots 5 and 6 the 80-unit
        ' direction vector.
        Dim myPolyPt(6) As Integer
        Dim Hojyo(2) As Point
        Hojyo(0) = New Point(-3000, -3000)
        Hojyo(1) = New Point(-1000, -3000)
        Hojyo(2) = New Point(-2500, -500)


        ' Declared As Object, so with Option Strict Off the arithmetic on these is resolved at run
        ' time; they receive Double values from Val.
        Dim rb As Object
        Dim rc As Object
        Dim myPt_Renamed As Object

        ' An empty table leaves nothing to draw.
        If Kabe1Count = 0 Then
            Exit Sub
        End If


        For i As Integer = 0 To Kabe1Count - 1
            ' Rows for any other Kaisu value are skipped without touching the current pen or
            ' brush.
            If Val(Kabe1Data(i, 0)) = Kaisu Then

                ' The current pair is kept so it can be released once a replacement is made.
                Dim OldPen As Pen = KansenPen
                Dim OldBrush As SolidBrush = KansenBrush
                ' Column 19 equal to 5 wins over any column 14 code and always gives magenta.
                If Val(Kabe1Data(i, 19)) = 5 Then

                    KansenPen = New Pen(ColorTranslator.FromOle(RGB(255, 0, 255)))
                    KansenBrush = New SolidBrush(ColorTranslator.FromOle(RGB(255, 0, 255)))

                ElseIf Kabe1Data(i, 14) = 0 Then

                    KansenPen = New Pen(ColorTranslator.FromOle(RGB(0, 0, 255)))
                    KansenBrush = New SolidBrush(ColorTranslator.FromOle(RGB(0, 0, 255)))

                ElseIf Kabe1Data(i, 14) = 1 Then

                    KansenPen = New Pen(ColorTranslator.FromOle(RGB(204, 153, 255)))
                    KansenBrush = New SolidBrush(ColorTranslator.FromOle(RGB(204, 153, 255)))

                ElseIf Kabe1Data(i, 14) = 2 Then

                    KansenPen = New Pen(ColorTranslator.FromOle(RGB(255, 0, 0)))
                    KansenBrush = New SolidBrush(ColorTranslator.FromOle(RGB(255, 0, 0)))

                ElseIf Kabe1Data(i, 14) = 3 Then

                    KansenPen = New Pen(ColorTranslator.FromOle(RGB(51, 255, 255)))
                    KansenBrush = New SolidBrush(ColorTranslator.FromOle(RGB(51, 255, 255)))

                ElseIf Kabe1Data(i, 14) = 4 Then

                    KansenPen = New Pen(ColorTranslator.FromOle(RGB(255, 153, 102)))
                    KansenBrush = New SolidBrush(ColorTranslator.FromOle(RGB(255, 153, 102)))

                ElseIf Kabe1Data(i, 14) = 5 Then

                    KansenPen = New Pen(ColorTranslator.FromOle(RGB(0, 153, 51)))
                    KansenBrush = New SolidBrush(ColorTranslator.FromOle(RGB(0, 153, 51)))
                End If
                ' A new brush exists only if some branch above matched. When none matched,
                ' KansenBrush is still OldBrush, and disposing it here would leave the loop
                ' filling with a released brush.
                If KansenBrush IsNot OldBrush Then
                    OldPen.Dispose()
                    OldBrush.Dispose()
                End If


                ' || 縦方向
                If Val(Kabe1Data(i, 1)) = Val(Kabe1Data(i, 4)) Then

                    ' Equal X values take this branch, which also catches a zero-length segment
                    ' with a height of 0. As a result, the sloped branch below never divides by a
                    ' zero length. Example: (500,100)-(500,400) gives X=420, Y=100, Width=80,
                    ' Height=300.
                    Dim KabeRectangle As Rectangle
                    KabeRectangle.X = Int(Val(Kabe1Data(i, 1))) - 80
                    KabeRectangle.Y = Int(Math.Min(Val(Kabe1Data(i, 2)), Val(Kabe1Data(i, 5))))
                    KabeRectangle.Width = 80
                    KabeRectangle.Height = Int(Math.Abs(Val(Kabe1Data(i, 2)) - Val(Kabe1Data(i, 5))))
                    g.FillRectangle(KansenBrush, KabeRectangle)

                    ' == 横方向
                ElseIf Val(Kabe1Data(i, 2)) = Val(Kabe1Data(i, 5)) Then


                    ' Example: (100,200)-(500,200) gives X=100, Y=200, Width=400, Height=80, so
                    ' the band starts on the line and extends toward larger Y.
                    Dim KabeRectangle As Rectangle
                    KabeRectangle.X = Int(Math.Min(Val(Kabe1Data(i, 1)), Val(Kabe1Data(i, 4))))
                    KabeRectangle.Y = Int(Val(Kabe1Data(i, 2)))
                    KabeRectangle.Width = Int(Math.Abs(Val(Kabe1Data(i, 1)) - Val(Kabe1Data(i, 4))))
                    KabeRectangle.Height = 80
                    g.FillRectangle(KansenBrush, KabeRectangle)
                    ' \ 傾斜方向
                Else

                    ' Both the X and Y differences are nonzero here. The branch depends on which
                    ' axis the segment spans more, and each branch offsets the segment to a
                    ' different side.
                    If Math.Abs(Val(Kabe1Data(i, 1)) - Val(Kabe1Data(i, 4))) >= Math.Abs(Val(Kabe1Data(i, 2)) - Val(Kabe1Data(i, 5))) Then

                        ' ＼型
                        '-----kabeHaba の計算 ---------------------------------------------------------------------------------------
                        rb = Val(Kabe1Data(i, 1)) - Val(Kabe1Data(i, 4))
                        rc = Val(Kabe1Data(i, 2)) - Val(Kabe1Data(i, 5))
                        ' Scale factor of 80 divided by the segment length, so (rb, rc) times this
                        ' factor is the segment direction with length 80.
                        myPt_Renamed = 80 / Math.Sqrt(rb ^ 2 + rc ^ 2)
                        myPolyPt(1) = Int(Val(Kabe1Data(i, 1)))
                        myPolyPt(2) = Int(Val(Kabe1Data(i, 2)))
                        myPolyPt(3) = Int(Val(Kabe1Data(i, 4)))
                        myPolyPt(4) = Int(Val(Kabe1Data(i, 5)))
                        ' Int rounds down, so a component such as -47.9 becomes -48, and the
                        ' offset can be a unit away from exactly 80.
                        myPolyPt(5) = Int(rb * myPt_Renamed)
                        myPolyPt(6) = Int(rc * myPt_Renamed)

                        ReDim Hojyo(3)
                        ' (slot 6, -slot 5) is the direction turned a quarter turn, a
                        ' perpendicular of length 80. Example: (0,0)-(400,300) gives rb=-400,
                        ' rc=-300, factor 0.16, slot 5=-64, slot 6=-48, and points (-48,64),
                        ' (352,364), (400,300), (0,0).
                        Hojyo(0) = New Point(myPolyPt(1) + myPolyPt(6), myPolyPt(2) - myPolyPt(5))
                        Hojyo(1) = New Point(myPolyPt(3) + myPolyPt(6), myPolyPt(4) - myPolyPt(5))
                        Hojyo(2) = New Point(myPolyPt(3), myPolyPt(4))
                        Hojyo(3) = New Point(myPolyPt(1), myPolyPt(2))
                        g.FillPolygon(KansenBrush, Hojyo, System.Drawing.Drawing2D.FillMode.Winding)

                    Else

                        ' ／型
                        '-----kabeHaba の計算 ---------------------------------------------------------------------------------------
                        rb = Val(Kabe1Data(i, 1)) - Val(Kabe1Data(i, 4))
                        rc = Val(Kabe1Data(i, 2)) - Val(Kabe1Data(i, 5))
                        myPt_Renamed = 80 / Math.Sqrt(rb ^ 2 + rc ^ 2)

                        myPolyPt(1) = Int(Val(Kabe1Data(i, 1)))
                        myPolyPt(2) = Int(Val(Kabe1Data(i, 2)))
                        myPolyPt(3) = Int(Val(Kabe1Data(i, 4)))
                        myPolyPt(4) = Int(Val(Kabe1Data(i, 5)))
                        myPolyPt(5) = Int(rb * myPt_Renamed)
                        myPolyPt(6) = Int(rc * myPt_Renamed)

                        ReDim Hojyo(3)
                        ' This branch uses the opposite perpendicular (-slot 6, +slot 5). Example:
                        ' (0,0)-(300,400) gives slot 5=-48, slot 6=-64, and points (0,0),
                        ' (300,400), (364,352), (64,-48).
                        Hojyo(0) = New Point(myPolyPt(1), myPolyPt(2))
                        Hojyo(1) = New Point(myPolyPt(3), myPolyPt(4))
                        Hojyo(2) = New Point(myPolyPt(3) - myPolyPt(6), myPolyPt(4) + myPolyPt(5))
                        Hojyo(3) = New Point(myPolyPt(1) - myPolyPt(6), myPolyPt(2) + myPolyPt(5))
                        g.FillPolygon(KansenBrush, Hojyo, System.Drawing.Drawing2D.FillMode.Winding)

                    End If

                End If

            End If

        Next
        ' Releases the last pair, which is either the starting pair or the one made for the last
        ' coded row.
        KansenPen.Dispose()
        KansenBrush.Dispose()
    End Sub
    ''' <summary>
    ''' Same scan as the first method, run over Kabe2Data and Kabe2Count, but every band is placed
    ''' on the opposite side of its segment.
    ''' </summary>
    Private Sub 壁表示2()

        Dim KansenPen As New Pen(ColorTranslator.FromOle(RGB(51, 0, 204)))
        Dim KansenBrush As New SolidBrush(ColorTranslator.FromOle(RGB(245, 255, 255)))
        Dim myPolyPt(6) As Integer
        Dim Hojyo(2) As Point
        Hojyo(0) = New Point(-3000, -3000)
        Hojyo(1) = New Point(-1000, -3000)
        Hojyo(2) = New Point(-2500, -500)

        Dim rb As Object
        Dim rc As Object
        Dim myPt_Renamed As Object

        If Kabe2Count = 0 Then
            Exit Sub
        End If

        For i As Integer = 0 To Kabe2Count - 1
            If Val(Kabe2Data(i, 0)) = Kaisu Then
                Dim OldPen As Pen = KansenPen
                Dim OldBrush As SolidBrush = KansenBrush
                If Val(Kabe2Data(i, 19)) = 5 Then
                    KansenPen = New Pen(ColorTranslator.FromOle(RGB(255, 0, 255)))
                    KansenBrush = New SolidBrush(ColorTranslator.FromOle(RGB(255, 0, 255)))

                ElseIf Kabe2Data(i, 14) = 0 Then
                    KansenPen = New Pen(ColorTranslator.FromOle(RGB(0, 0, 255)))
                    KansenBrush = New SolidBrush(ColorTranslator.FromOle(RGB(0, 0, 255)))
                ElseIf Kabe2Data(i, 14) = 1 Then
                    KansenPen = New Pen(ColorTranslator.FromOle(RGB(204, 153, 255)))
                    KansenBrush = New SolidBrush(ColorTranslator.FromOle(RGB(204, 153, 255)))
                ElseIf Kabe2Data(i, 14) = 2 Then
                    KansenPen = New Pen(ColorTranslator.FromOle(RGB(255, 0, 0)))
                    KansenBrush = New SolidBrush(ColorTranslator.FromOle(RGB(255, 0, 0)))
                ElseIf Kabe2Data(i, 14) = 3 Then
                    KansenPen = New Pen(ColorTranslator.FromOle(RGB(51, 255, 255)))
                    KansenBrush = New SolidBrush(ColorTranslator.FromOle(RGB(51, 255, 255)))
                ElseIf Kabe2Data(i, 14) = 4 Then
                    KansenPen = New Pen(ColorTranslator.FromOle(RGB(255, 153, 102)))
                    KansenBrush = New SolidBrush(ColorTranslator.FromOle(RGB(255, 153, 102)))
                ElseIf Kabe2Data(i, 14) = 5 Then
                    KansenPen = New Pen(ColorTranslator.FromOle(RGB(0, 153, 51)))
                    KansenBrush = New SolidBrush(ColorTranslator.FromOle(RGB(0, 153, 51)))
                End If
                If KansenBrush IsNot OldBrush Then
                    OldPen.Dispose()
                    OldBrush.Dispose()
                End If
                ' || 縦方向
                If Val(Kabe2Data(i, 1)) = Val(Kabe2Data(i, 4)) Then
                    Dim KabeRectangle As Rectangle
                    ' X is not shifted, so the band extends toward larger X. Example:
                    ' (500,100)-(500,400) gives X=500.
                    KabeRectangle.X = Int(Val(Kabe2Data(i, 1)))
                    KabeRectangle.Y = Int(Math.Min(Val(Kabe2Data(i, 2)), Val(Kabe2Data(i, 5))))
                    KabeRectangle.Width = 80
                    KabeRectangle.Height = Int(Math.Abs(Val(Kabe2Data(i, 2)) - Val(Kabe2Data(i, 5))))
                    g.FillRectangle(KansenBrush, KabeRectangle)
                    ' == 横方向
                ElseIf Val(Kabe2Data(i, 2)) = Val(Kabe2Data(i, 5)) Then
                    Dim KabeRectangle As Rectangle
                    KabeRectangle.X = Int(Math.Min(Val(Kabe2Data(i, 1)), Val(Kabe2Data(i, 4))))
                    ' Shifted up by 80 so the band ends on the line. Example: (100,200)-(500,200)
                    ' gives Y=120.
                    KabeRectangle.Y = Int(Val(Kabe2Data(i, 2))) - 80
                    KabeRectangle.Width = Int(Math.Abs(Val(Kabe2Data(i, 1)) - Val(Kabe2Data(i, 4))))
                    KabeRectangle.Height = 80
                    g.FillRectangle(KansenBrush, KabeRectangle)
                    ' \ 傾斜方向
                Else

                    ' The perpendicular offsets are swapped between branches compared with the
                    ' first method, so the shallow case here pushes points by (-slot 6, +slot 5).
                    If Math.Abs(Val(Kabe2Data(i, 1)) - Val(Kabe2Data(i, 4))) >= Math.Abs(Val(Kabe2Data(i, 2)) - Val(Kabe2Data(i, 5))) Then

                        ' ＼型
                        '-----kabeHaba の計算 ---------------------------------------------------------------------------------------
                        rb = Val(Kabe2Data(i, 1)) - Val(Kabe2Data(i, 4))
                        rc = Val(Kabe2Data(i, 2)) - Val(Kabe2Data(i, 5))
                        myPt_Renamed = 80 / Math.Sqrt(rb ^ 2 + rc ^ 2)
                        myPolyPt(1) = Int(Val(Kabe2Data(i, 1)))
                        myPolyPt(2) = Int(Val(Kabe2Data(i, 2)))
                        myPolyPt(3) = Int(Val(Kabe2Data(i, 4)))
                        myPolyPt(4) = Int(Val(Kabe2Data(i, 5)))
                        myPolyPt(5) = Int(rb * myPt_Renamed)
                        myPolyPt(6) = Int(rc * myPt_Renamed)

                        ReDim Hojyo(3)
                        ' Example: (0,0)-(400,300) gives slot 5=-64, slot 6=-48, and points (0,0),
                        ' (400,300), (448,236), (48,-64), which mirror the first method's band
                        ' across the segment.
                        Hojyo(0) = New Point(myPolyPt(1), myPolyPt(2))
                        Hojyo(1) = New Point(myPolyPt(3), myPolyPt(4))
                        Hojyo(2) = New Point(myPolyPt(3) - myPolyPt(6), myPolyPt(4) + myPolyPt(5))
                        Hojyo(3) = New Point(myPolyPt(1) - myPolyPt(6), myPolyPt(2) + myPolyPt(5))
                        g.FillPolygon(KansenBrush, Hojyo, System.Drawing.Drawing2D.FillMode.Winding)

                    Else

                        ' ／型
                        '-----kabeHaba の計算 ---------------------------------------------------------------------------------------
                        rb = Val(Kabe2Data(i, 1)) - Val(Kabe2Data(i, 4))
                        rc = Val(Kabe2Data(i, 2)) - Val(Kabe2Data(i, 5))
                        myPt_Renamed = 80 / Math.Sqrt(rb ^ 2 + rc ^ 2)

                        myPolyPt(1) = Int(Val(Kabe2Data(i, 1)))
                        myPolyPt(2) = Int(Val(Kabe2Data(i, 2)))
                        myPolyPt(3) = Int(Val(Kabe2Data(i, 4)))
                        myPolyPt(4) = Int(Val(Kabe2Data(i, 5)))
                        myPolyPt(5) = Int(rb * myPt_Renamed)
                        myPolyPt(6) = Int(rc * myPt_Renamed)

                        ReDim Hojyo(3)
                        ' The steep case here offsets by (+slot 6, -slot 5). Example:
                        ' (0,0)-(300,400) gives (-64,48) and (236,448).
                        Hojyo(0) = New Point(myPolyPt(1) + myPolyPt(6), myPolyPt(2) - myPolyPt(5))
                        Hojyo(1) = New Point(myPolyPt(3) + myPolyPt(6), myPolyPt(4) - myPolyPt(5))
                        Hojyo(2) = New Point(myPolyPt(3), myPolyPt(4))
                        Hojyo(3) = New Point(myPolyPt(1), myPolyPt(2))
                        g.FillPolygon(KansenBrush, Hojyo, System.Drawing.Drawing2D.FillMode.Winding)


                    End If


                End If
            End If
        Next
        ' Releases the starting pair or the last pair created in the loop.
        KansenPen.Dispose()
        KansenBrush.Dispose()

    End Sub

End Class
