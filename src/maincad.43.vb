' Draws, on the shared Graphics g, a red dotted outline of each horizontal member and column that
' belongs to the floor below the current one. Members come from OukaZaiData and are drawn as
' 150-wide strips: axis-aligned ones as rectangles whose ends are trimmed or extended by 75
' according to two flags, and diagonal ones as four lines around the member axis. Columns come
' from HashiraData and are drawn as 200-square boxes. The floor index d is worked out from Kaisu
' and Kaidate, first for members and then again for columns.
Imports System.Math

Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    '横架材表示4処理
    Private Sub 横架材表示4()
        Dim pen As New System.Drawing.Pen(System.Drawing.ColorTranslator.FromOle(RGB(51, 0, 204)))
        Dim muki(6) As Integer
        Dim i As Integer
        Dim k As Object
        Dim rect As Rectangle
        Dim sb As New Drawing.SolidBrush(System.Drawing.ColorTranslator.FromOle(RGB(245, 255, 255)))
        Dim bairitsu As Object
        Dim kR As Object
        Dim cutpoint() As System.Drawing.Point = _
        {New Point(-3000, -3000), New Point(-1000, -3000), New Point(-2500, -500)}

        Try
        ' An Exit Sub inside the Try still runs the Finally block, so the pen and brush are
        ' disposed on every return path.
        If OukaZaiCount = 0 Then Exit Sub
        If Kaisu = 1 Then Exit Sub

        '階数の設定
        Dim d As Integer


        ' d is the floor index that is compared with field 0. When Kaisu is 4, d depends on
        ' Kaidate instead: 0 gives 1, 1 gives 2 and 2 gives 3.
        d = Kaisu - 1

        If Kaidate = 0 Then
            If Kaisu = 4 Then d = 1
        ElseIf Kaidate = 1 Then
            If Kaisu = 4 Then d = 2
        ElseIf Kaidate = 2 Then
            If Kaisu = 4 Then d = 3
        End If


        For i = 0 To OukaZaiCount - 1 Step 1

            ' Fields 1 and 2 hold the start x and y, fields 4 and 5 hold the end x and y, and
            ' fields 7 and 8 are flags for the start end and the far end.
            If OukaZaiData(i, 0) = d Then

                ' The pen is rebuilt for each matching member, so the initial blue pen is never
                ' drawn with.
                pen.Dispose()
                pen = New System.Drawing.Pen(System.Drawing.ColorTranslator.FromOle(RGB(255, 0, 0)))
                pen.Width = 1
                pen.DashStyle = Drawing.Drawing2D.DashStyle.Dot

                ' For a vertical member, the rectangle runs from the start y toward larger y. A
                ' flag of 0 pulls that end in by 75, and a flag of 1 pushes it out by 75.
                If Val(OukaZaiData(i, 1)) = Val(OukaZaiData(i, 4)) Then
                    If OukaZaiData(i, 7) = 0 And OukaZaiData(i, 8) = 0 Then
                        rect.X = Int(Val(OukaZaiData(i, 1))) - 75
                        rect.Y = Int(Val(OukaZaiData(i, 2))) + 75
                        rect.Width = 150
                        ' Example: y from 0 to 910 with both flags 0 gives Y=75 and Height=760,
                        ' which covers 75 to 835.
                        rect.Height = Int(Math.Abs(Val(OukaZaiData(i, 2)) - Val(OukaZaiData(i, 5))) - 150)

                    ElseIf OukaZaiData(i, 7) = 1 And OukaZaiData(i, 8) = 0 Then
                        rect.X = Int(Val(OukaZaiData(i, 1))) - 75
                        rect.Y = Int(Val(OukaZaiData(i, 2))) - 75
                        rect.Width = 150
                        '20150830
                        rect.Height = Int(Math.Abs(Val(OukaZaiData(i, 2)) - Val(OukaZaiData(i, 5))))

                    ElseIf OukaZaiData(i, 7) = 0 And OukaZaiData(i, 8) = 1 Then
                        rect.X = Int(Val(OukaZaiData(i, 1))) - 75
                        rect.Y = Int(Val(OukaZaiData(i, 2))) + 75
                        rect.Width = 150
                        '20150830
                        rect.Height = Int(Math.Abs(Val(OukaZaiData(i, 2)) - Val(OukaZaiData(i, 5))))

                    ElseIf OukaZaiData(i, 7) = 1 And OukaZaiData(i, 8) = 1 Then
                        rect.X = Int(Val(OukaZaiData(i, 1))) - 75
                        rect.Y = Int(Val(OukaZaiData(i, 2))) - 75
                        rect.Width = 150
                        rect.Height = Int(Math.Abs(Val(OukaZaiData(i, 2)) - Val(OukaZaiData(i, 5))) + 150)

                    End If

                    g.DrawRectangle(pen, rect)

                ElseIf Val(OukaZaiData(i, 2)) = Val(OukaZaiData(i, 5)) Then
                    ' For a horizontal member, the same end rules apply along x, with the strip
                    ' centred on the start y.
                    If OukaZaiData(i, 7) = 0 And OukaZaiData(i, 8) = 0 Then
                        rect.X = Int(Val(OukaZaiData(i, 1))) + 75
                        rect.Y = Int(Val(OukaZaiData(i, 2))) - 75
                        rect.Width = Int(Math.Abs(Val(OukaZaiData(i, 1)) - Val(OukaZaiData(i, 4))) - 150)
                        rect.Height = 150

                    ElseIf OukaZaiData(i, 7) = 1 And OukaZaiData(i, 8) = 0 Then
                        rect.X = Int(Val(OukaZaiData(i, 1))) - 75
                        rect.Y = Int(Val(OukaZaiData(i, 2))) - 75
                        rect.Width = Int(Math.Abs(Val(OukaZaiData(i, 1)) - Val(OukaZaiData(i, 4))))
                        rect.Height = 150

                    ElseIf OukaZaiData(i, 7) = 0 And OukaZaiData(i, 8) = 1 Then
                        rect.X = Int(Val(OukaZaiData(i, 1))) + 75
                        rect.Y = Int(Val(OukaZaiData(i, 2))) - 75
                        rect.Width = Int(Math.Abs(Val(OukaZaiData(i, 1)) - Val(OukaZaiData(i, 4))))
                        rect.Height = 150

                    ElseIf OukaZaiData(i, 7) = 1 And OukaZaiData(i, 8) = 1 Then
                        rect.X = Int(Val(OukaZaiData(i, 1))) - 75
                        rect.Y = Int(Val(OukaZaiData(i, 2))) - 75
                        rect.Width = Int(Math.Abs(Val(OukaZaiData(i, 1)) - Val(OukaZaiData(i, 4))) + 150)
                        rect.Height = 150

                    End If

                    g.DrawRectangle(pen, rect)


                Else
                    ' For a diagonal member, k and kR are the start-minus-end deltas, and each is
                    ' scaled so that the offset (muki6, -muki5) is perpendicular to the member
                    ' with length 75.
                    k = Val(OukaZaiData(i, 1)) - Val(OukaZaiData(i, 4))
                    kR = Val(OukaZaiData(i, 2)) - Val(OukaZaiData(i, 5))

                    ' Example: start (0,0) and end (300,400) give k=-300, kR=-400, length 500 and
                    ' bairitsu 0.15. That makes muki5=-45 and muki6=-60, an offset of (-60,45),
                    ' which has length 75.
                    bairitsu = 75 / Sqrt(k ^ 2 + kR ^ 2)

                    muki(1) = Int(Val(OukaZaiData(i, 1)))
                    muki(2) = Int(Val(OukaZaiData(i, 2)))
                    muki(3) = Int(Val(OukaZaiData(i, 4)))
                    muki(4) = Int(Val(OukaZaiData(i, 5)))
                    muki(5) = Int(k * bairitsu)
                    muki(6) = Int(kR * bairitsu)

                    ' These two lines are the long sides, placed 75 either side of the axis. The
                    ' next two lines close the ends at the member's own endpoints, with no
                    ' trimming.
                    g.DrawLine(pen, muki(1) + muki(6), muki(2) - muki(5), muki(3) + muki(6), muki(4) - muki(5))
                    g.DrawLine(pen, muki(1) - muki(6), muki(2) + muki(5), muki(3) - muki(6), muki(4) + muki(5))
                    g.DrawLine(pen, muki(1) + muki(6), muki(2) - muki(5), muki(1) - muki(6), muki(2) + muki(5))
                    g.DrawLine(pen, muki(3) + muki(6), muki(4) - muki(5), muki(3) - muki(6), muki(4) + muki(5))

                End If

            End If


        Next



        If HashiraCount = 0 Then Exit Sub


        ' Columns are skipped when Kaidate is 0, or when Kaisu is 2 and Kaidate is 1 or 2.
        If Kaidate = 0 Then Exit Sub
        If Kaidate = 1 Then

            ' d is recomputed for columns, so it can differ from the members' value. With Kaisu 4
            ' and Kaidate 1, members use floor 2 and columns use floor 1.
            If Kaisu = 4 Then d = 1

            If Kaisu = 2 Then Exit Sub

        ElseIf Kaidate = 2 Then
            If Kaisu = 4 Then d = 2
            If Kaisu = 3 Then d = 1
            If Kaisu = 2 Then Exit Sub

        End If


        pen.Dispose()
        pen = New System.Drawing.Pen(System.Drawing.ColorTranslator.FromOle(RGB(255, 0, 0)))
        pen.DashStyle = Drawing.Drawing2D.DashStyle.Dot

        For i = 0 To HashiraCount - 1 Step 1
            If Val(HashiraData(i, 0)) = d Then
                ' Each column is a 200 by 200 square centred on its x, y point.
                rect.X = Int(Val(HashiraData(i, 1))) - 100
                rect.Y = Int(Val(HashiraData(i, 2))) - 100
                rect.Width = 200
                rect.Height = 200

                ' The columns take the red dotted pen of the lower-floor members.
                g.DrawRectangle(pen, rect)

            End If
        Next

        Finally
            ' Disposes whichever pen is current when the method returns.
            pen.Dispose()
            sb.Dispose()
        End Try
    End Sub

End Class
