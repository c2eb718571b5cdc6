' Draws one floor's walls as gray bands 80 units thick onto the Graphics g held outside this
' method. It reads two string tables whose rows hold a floor number in column 0, X1,Y1 in columns
' 1,2 and X2,Y2 in columns 4,5. Only rows whose floor equals Kaidate + 1 are drawn, and only when
' Kaisu is 4. Axis-aligned walls become rectangles, and sloped walls become four-point polygons
' offset perpendicular to the wall. Kabe1Data and Kabe2Data put the band on opposite sides of the
' wall line.
Partial Public Class maincad
    Inherits System.Windows.Forms.Form



    Private Sub 壁表示5()
        Dim i As Integer 'LOOPカウンタ
        ' wew(1)-wew(4) hold the truncated endpoints, and wew(5), wew(6) hold the wall direction
        ' scaled to length 80.
        Dim wew(6) As Integer
        Dim c
        Dim kai As Integer
        Dim p As New Pen(ColorTranslator.FromOle(RGB(51, 0, 204)))
        Dim bru As New SolidBrush(ColorTranslator.FromOle(RGB(245, 255, 255)))
        Dim ryou(2) As Point
        ryou(0) = New Point(-3000, -3000)
        ryou(1) = New Point(-1000, -3000)
        ryou(2) = New Point(-2500, -500)


        Dim k As New Rectangle

        ' Leaving here happens only when neither wall table has walls.
        If Kabe1Count = 0 And Kabe2Count = 0 Then p.Dispose() : bru.Dispose() : Exit Sub
        ' Even when walls exist, nothing is drawn unless Kaisu is 4.
        If Kaisu <> 4 Then p.Dispose() : bru.Dispose() : Exit Sub

        ' Floor tags in column 0 are parsed with Val and compared to Kaidate + 1, so a Kaidate of
        ' 0 selects rows tagged 1.
        kai = Kaidate + 1
        '1次元目の配列に壁のデータがあった場合
        For i = 0 To Kabe1Count - 1
            If Val(Kabe1Data(i, 0)) = kai Then
                ' The previous brush is disposed before each replacement, so only one brush stays
                ' open, and every matched wall gets the same gray.
                bru.Dispose()
                bru = New SolidBrush(ColorTranslator.FromOle(RGB(150, 150, 150)))
                If Val(Kabe1Data(i, 1)) = Val(Kabe1Data(i, 4)) Then 'X1,X2が等しい場合(垂直)
                    ' Vertical walls in this table get their band to the left of X1, running from
                    ' Y1 by the Y distance between the endpoints.
                    k.X = Int(Val(Kabe1Data(i, 1))) - 80
                    k.Y = Int(Val(Kabe1Data(i, 2)))
                    k.Width = 80
                    k.Height = Int(Math.Abs(Val(Kabe1Data(i, 2)) - Val(Kabe1Data(i, 5))))
                    g.FillRectangle(bru, k)
                ElseIf Val(Kabe1Data(i, 2)) = Val(Kabe1Data(i, 5)) Then 'Y1 Y2 が等しい場合(水平)
                    ' Horizontal walls in this table get their band from Y1 to Y1 + 80.
                    k.X = Int(Val(Kabe1Data(i, 1)))
                    k.Y = Int(Val(Kabe1Data(i, 2)))
                    k.Width = Int(Math.Abs(Val(Kabe1Data(i, 1)) - Val(Kabe1Data(i, 4))))
                    k.Height = 80
                    g.FillRectangle(bru, k)
                ElseIf Math.Abs(Val(Kabe1Data(i, 1)) - Val(Kabe1Data(i, 4))) >= Math.Abs(Val(Kabe1Data(i, 2)) - Val(Kabe1Data(i, 5))) Then
                    Dim X8, Y8, r1
                    X8 = Val(Kabe1Data(i, 1)) - Val(Kabe1Data(i, 4))
                    Y8 = Val(Kabe1Data(i, 2)) - Val(Kabe1Data(i, 5))
                    r1 = 80 / Math.Sqrt(X8 ^ 2 + Y8 ^ 2)


                    wew(1) = Int(Val(Kabe1Data(i, 1)))
                    wew(2) = Int(Val(Kabe1Data(i, 2)))
                    wew(3) = Int(Val(Kabe1Data(i, 4)))
                    wew(4) = Int(Val(Kabe1Data(i, 5)))
                    ' (wew(5), wew(6)) is (X1-X2, Y1-Y2) scaled to 80 and floored by Int; for
                    ' example X1=400, Y1=300, X2=0, Y2=0 gives r1=0.16, wew(5)=64 and wew(6)=48.
                    wew(5) = Int(X8 * r1)
                    wew(6) = Int(Y8 * r1)

                    ReDim ryou(3)

                    ' The perpendicular offset (wew(6), -wew(5)) forms the far edge, so the
                    ' example gives corners (448,236), (48,-64), (0,0), (400,300).
                    ryou(0) = New Point(wew(1) + wew(6), wew(2) - wew(5))
                    ryou(1) = New Point(wew(3) + wew(6), wew(4) - wew(5))
                    ryou(2) = New Point(wew(3), wew(4))
                    ryou(3) = New Point(wew(1), wew(2))

                    g.FillPolygon(bru, ryou, Drawing2D.FillMode.Winding)

                Else

                    Dim X8, Y8, r1
                    X8 = Val(Kabe1Data(i, 1)) - Val(Kabe1Data(i, 4))
                    Y8 = Val(Kabe1Data(i, 2)) - Val(Kabe1Data(i, 5))
                    r1 = 80 / Math.Sqrt(X8 ^ 2 + Y8 ^ 2)
                    wew(1) = Int(Val(Kabe1Data(i, 1)))
                    wew(2) = Int(Val(Kabe1Data(i, 2)))
                    wew(3) = Int(Val(Kabe1Data(i, 4)))
                    wew(4) = Int(Val(Kabe1Data(i, 5)))
                    wew(5) = Int(X8 * r1)
                    wew(6) = Int(Y8 * r1)
                    ReDim ryou(3)
                    ryou(0) = New Point(wew(1), wew(2))
                    ryou(1) = New Point(wew(3), wew(4))
                    ' Steeper walls use the opposite offset (-wew(6), wew(5)); for example X1=300,
                    ' Y1=400, X2=0, Y2=0 gives corners (300,400), (0,0), (-64,48), (236,448).
                    ryou(2) = New Point(wew(3) - wew(6), wew(4) + wew(5))
                    ryou(3) = New Point(wew(1) - wew(6), wew(2) + wew(5))
                    g.FillPolygon(bru, ryou, Drawing2D.FillMode.Winding)
                End If

            End If
        Next
        ' Kabe2 rows are still drawn when Kabe1Count is 0, because the first exit needs both
        ' counts to be zero.
        If Kabe2Count = 0 Then p.Dispose() : bru.Dispose() : Exit Sub
        If Kaisu <> 4 Then p.Dispose() : bru.Dispose() : Exit Sub
        For i = 0 To Kabe2Count - 1
            If Val(Kabe2Data(i, 0)) = kai Then
                bru.Dispose()
                bru = New SolidBrush(ColorTranslator.FromOle(RGB(150, 150, 150)))
                If Val(Kabe2Data(i, 1)) = Val(Kabe2Data(i, 4)) Then '傾きなしの垂直壁
                    ' Vertical walls here get their band to the right, from X1 to X1 + 80.
                    k.X = Int(Val(Kabe2Data(i, 1)))
                    k.Y = Int(Val(Kabe2Data(i, 2)))
                    k.Width = 80
                    k.Height = Int(Math.Abs(Val(Kabe2Data(i, 2)) - Val(Kabe2Data(i, 5))))
                    g.FillRectangle(bru, k)
                ElseIf Val(Kabe2Data(i, 2)) = Val(Kabe2Data(i, 5)) Then '傾きなしの水平壁


                    k.X = Int(Val(Kabe2Data(i, 1)))
                    ' Horizontal walls here get their band from Y1 - 80 to Y1.
                    k.Y = Int(Val(Kabe2Data(i, 2))) - 80
                    k.Width = Int(Math.Abs(Val(Kabe2Data(i, 1)) - Val(Kabe2Data(i, 4))))
                    k.Height = 80
                    g.FillRectangle(bru, k)


                ElseIf Math.Abs(Val(Kabe2Data(i, 1)) - Val(Kabe2Data(i, 4))) >= Math.Abs(Val(Kabe2Data(i, 2)) - Val(Kabe2Data(i, 5))) Then
                    Dim X8, Y8, r1
                    X8 = Val(Kabe2Data(i, 1)) - Val(Kabe2Data(i, 4))
                    Y8 = Val(Kabe2Data(i, 2)) - Val(Kabe2Data(i, 5))
                    r1 = 80 / Math.Sqrt(X8 ^ 2 + Y8 ^ 2)
                    wew(1) = Int(Val(Kabe2Data(i, 1)))
                    wew(2) = Int(Val(Kabe2Data(i, 2)))
                    wew(3) = Int(Val(Kabe2Data(i, 4)))
                    wew(4) = Int(Val(Kabe2Data(i, 5)))
                    wew(5) = Int(X8 * r1)
                    wew(6) = Int(Y8 * r1)
                    ReDim ryou(3)
                    ' This flatter sloped case uses the offset that the steeper Kabe1Data case
                    ' used.
                    ryou(0) = New Point(wew(1), wew(2))
                    ryou(1) = New Point(wew(3), wew(4))
                    ryou(2) = New Point(wew(3) - wew(6), wew(4) + wew(5))
                    ryou(3) = New Point(wew(1) - wew(6), wew(2) + wew(5))
                    g.FillPolygon(bru, ryou, Drawing2D.FillMode.Winding)
                Else


                    Dim X8, Y8, r1
                    X8 = Val(Kabe2Data(i, 1)) - Val(Kabe2Data(i, 4))
                    Y8 = Val(Kabe2Data(i, 2)) - Val(Kabe2Data(i, 5))
                    r1 = 80 / Math.Sqrt(X8 ^ 2 + Y8 ^ 2)
                    wew(1) = Int(Val(Kabe2Data(i, 1)))
                    wew(2) = Int(Val(Kabe2Data(i, 2)))
                    wew(3) = Int(Val(Kabe2Data(i, 4)))
                    wew(4) = Int(Val(Kabe2Data(i, 5)))
                    wew(5) = Int(X8 * r1)
                    wew(6) = Int(Y8 * r1)

                    ReDim ryou(3)
                    ' This steeper case uses the (wew(6), -wew(5)) offset that flatter Kabe1Data
                    ' walls used.
                    ryou(0) = New Point(wew(1) + wew(6), wew(2) - wew(5))
                    ryou(1) = New Point(wew(3) + wew(6), wew(4) - wew(5))
                    ryou(2) = New Point(wew(3), wew(4))
                    ryou(3) = New Point(wew(1), wew(2))

                    g.FillPolygon(bru, ryou, Drawing2D.FillMode.Winding)


                End If

            End If
        Next
        ' Reaching the end releases the pen and the last brush, just as each early exit does.
        p.Dispose()
        bru.Dispose()


    End Sub


End Class
