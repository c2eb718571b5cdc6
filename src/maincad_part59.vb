' Draws a grey marker symbol on the shared drawing surface g for each brace record in SujikaiData
' that belongs to one chosen storey, on top of a line through the record's two end points. It
' first works out which storey value to match from Kaisu and Kaidate. For each matching row it
' copies the end points into the class-level SujikaiZusi array, classifies the line's direction
' and picks one of four shapes. The marker is one or two triangles, 300 units wide and 300 deep,
' drawn directly for axis-aligned lines and rotated to follow the line otherwise. The pen is
' created here and disposed on every exit path.
Imports Microsoft.VisualBasic.PowerPacks
Imports System.Math
Partial Public Class maincad
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Needs SujikaiCount, SujikaiData, SujikaiZusi, Kaisu, Kaidate and g set up beforehand. In
    ''' SujikaiData, column 0 holds the storey value, columns 1, 2 and 4, 5 hold the two end points,
    ''' and column 8 holds the symbol kind: 1 and 2 draw a single triangle on opposite sides, and 3
    ''' draws both. Rows with any other column 8 value draw nothing. SujikaiZusi keeps the values of
    ''' the last matching row after the call returns.
    ''' </summary>
    Private Sub 筋かい表示3()

        '筋かい用記号①線の色
        Dim PenHosoSujikai1 As New Pen(ColorTranslator.FromOle(RGB(150, 150, 150)))  '描画レイヤー
        ' x holds both axes: x(1) and x(3) are the end points' horizontal coordinates and x(2) and
        ' x(4) the vertical ones, so x(1), x(2), x(3), x(4) together describe one line. x2 and y2
        ' hold rounded triangle corners: index 0 is the midpoint, 1 and 2 belong to the triangle
        ' on the negative side, and 3 and 4 to the triangle on the positive side.
        Dim x(4), x2(4), y2(4) As Integer
        Dim y As Integer
        ' Declared as Object, these hold the unrounded Double results of the midpoint and rotation
        ' arithmetic until Int truncates them into x2 and y2.
        Dim x1(4), y1(4) As Object
        Dim tanK, tc, ts As Object
        Dim sujioffset As Integer
        Dim i As Integer

        ' The pen is disposed before leaving because the early exits skip the disposal at the end
        ' of the loop.
        If SujikaiCount = 0 Then PenHosoSujikai1.Dispose() : Exit Sub

        ' A single-storey value draws nothing here, so only Kaisu of 2 or more reaches the loop.
        If Kaisu = 1 Then PenHosoSujikai1.Dispose() : Exit Sub

        '筋かい表示　2階以上
        If Kaidate = 0 And Kaisu = 4 Then  '地上3階
            ' When Kaisu is 4, the storey to match depends on Kaidate: 0 gives 1, 1 gives 2 and 2
            ' gives 3. For example, Kaisu 4 with Kaidate 1 matches rows whose column 0 is 2.
            sujioffset = 1
        ElseIf Kaidate = 1 And Kaisu = 4 Then
            sujioffset = 2
        ElseIf Kaidate = 2 And Kaisu = 4 Then
            sujioffset = 3
        Else
            ' All other cases match one below Kaisu: Kaisu 3 gives 2, and Kaisu 4 with a Kaidate
            ' other than 0, 1 or 2 gives 3.
            sujioffset = Kaisu - 1
        End If

        PenHosoSujikai1.Width = 50

        For i = 0 To SujikaiCount - 1
            ' Val turns the stored storey value into a number, so text such as "2" matches
            ' sujioffset 2; rows for other storeys are skipped entirely.
            If Val(SujikaiData(i, 0)) = sujioffset Then

                ' Column 3 is not read: the start point comes from columns 1 and 2 and the end
                ' point from columns 4 and 5.
                SujikaiZusi(1) = SujikaiData(i, 1)
                SujikaiZusi(2) = SujikaiData(i, 2)
                SujikaiZusi(3) = SujikaiData(i, 4)
                SujikaiZusi(4) = SujikaiData(i, 5)

                '方向（水平=1、垂直=2、ハの字=3、/=4)
                If SujikaiZusi(1) = SujikaiZusi(3) Then
                    ' Equal horizontal coordinates give kind 2 (vertical line) and equal vertical
                    ' coordinates give kind 1 (horizontal line). Otherwise the kind is 3 when the
                    ' horizontal extent is at least the vertical, as from (0, 0) to (400, 300),
                    ' and 4 when the line is steeper, as from (0, 0) to (300, 400).
                    SujikaiZusi(6) = 2
                ElseIf SujikaiZusi(2) = SujikaiZusi(4) Then
                    SujikaiZusi(6) = 1
                Else
                    If Abs(SujikaiZusi(1) - SujikaiZusi(3)) >= Abs(SujikaiZusi(2) - SujikaiZusi(4)) Then
                        SujikaiZusi(6) = 3
                    Else
                        SujikaiZusi(6) = 4
                    End If
                End If

                'VB6モジュール
                x(1) = Int(Val(SujikaiZusi(1)))
                x(2) = Int(Val(SujikaiZusi(2)))
                x(3) = Int(Val(SujikaiZusi(3)))
                x(4) = Int(Val(SujikaiZusi(4)))

                '両筋かいの時
                If SujikaiData(i, 8) = 1 Then

                    If SujikaiZusi(6) = 2 Then
                        ' The apex sits 100 past the midpoint and the 300-wide base lies 300 back
                        ' from the apex. For vertical end points 1000 and 3000, the midpoint is
                        ' 2000, the apex is at 2100 and the base is at 1800, spanning x(1) - 150
                        ' to x(1) + 150.
                        y = Int((Val(SujikaiZusi(2)) + Val(SujikaiZusi(4))) / 2) + 100
                        g.DrawLine(PenHosoSujikai1, x(1), y, x(1) - 150, y - 300)
                        g.DrawLine(PenHosoSujikai1, x(1), y, x(1) + 150, y - 300)          '描画
                        g.DrawLine(PenHosoSujikai1, x(1) - 150, y - 300, x(1) + 150, y - 300)          '描画
                        ' Every branch draws the line itself last, from the first end point to the
                        ' second, over the marker.
                        g.DrawLine(PenHosoSujikai1, x(1), x(2), x(3), x(4))

                    ElseIf SujikaiZusi(6) = 1 Then
                        ' The same triangle is turned on its side, so y here is a horizontal
                        ' position 100 right of the horizontal midpoint, and the base lies 300 to
                        ' its left, spanning x(2) - 150 to x(2) + 150 vertically.
                        y = Int((Val(SujikaiZusi(1)) + Val(SujikaiZusi(3))) / 2) + 100
                        g.DrawLine(PenHosoSujikai1, y, x(2), y - 300, x(2) + 150)
                        g.DrawLine(PenHosoSujikai1, y, x(2), y - 300, x(2) - 150)          '描画
                        g.DrawLine(PenHosoSujikai1, y - 300, x(2) - 150, y - 300, x(2) + 150)          '描画
                        g.DrawLine(PenHosoSujikai1, x(1), x(2), x(3), x(4))

                    ElseIf SujikaiZusi(6) = 4 Then  ' /の時
                        ' For sloping lines the apex is placed exactly at the midpoint, without
                        ' the 100-unit shift used for axis-aligned lines.
                        x1(0) = (Val(SujikaiZusi(1)) + Val(SujikaiZusi(3))) / 2
                        y1(0) = (Val(SujikaiZusi(2)) + Val(SujikaiZusi(4))) / 2
                        ' Kind 4 is chosen only when the vertical difference is the larger one, so
                        ' for plain numeric values this divisor is nonzero. tanK is horizontal run
                        ' per unit of rise, so tc and ts are the cosine and sine of the line's
                        ' angle from vertical.
                        tanK = (Val(SujikaiZusi(3)) - Val(SujikaiZusi(1))) / (Val(SujikaiZusi(4)) - Val(SujikaiZusi(2)))
                        tc = Cos(Math.Atan(tanK))
                        ts = Sin(Math.Atan(tanK))
                        ' Each corner is the local offset (plus or minus 150 across, -300 along)
                        ' rotated by the line's angle and added to the midpoint. With tanK 0 the
                        ' offsets reduce to (150, -300) and (-150, -300), matching the vertical
                        ' case. With tanK 1, tc and ts are about 0.707, putting corner 1 about
                        ' (-106, -318) from the midpoint.
                        x1(1) = 150 * tc - 300 * ts + x1(0)
                        y1(1) = -150 * ts - 300 * tc + y1(0)
                        x1(2) = -150 * tc - 300 * ts + x1(0)
                        y1(2) = 150 * ts - 300 * tc + y1(0)

                        ' Int rounds toward negative infinity, so 893.93 becomes 893 and -0.5
                        ' becomes -1 before the corners are handed to DrawLine.
                        x2(0) = Int(x1(0))
                        y2(0) = Int(y1(0))
                        x2(1) = Int(x1(1))
                        y2(1) = Int(y1(1))
                        x2(2) = Int(x1(2))
                        y2(2) = Int(y1(2))

                        ' The first two lines run from the apex to each base corner, and the third
                        ' closes the base.
                        g.DrawLine(PenHosoSujikai1, x2(0), y2(0), x2(1), y2(1))
                        g.DrawLine(PenHosoSujikai1, x2(0), y2(0), x2(2), y2(2))
                        g.DrawLine(PenHosoSujikai1, x2(1), y2(1), x2(2), y2(2))
                        g.DrawLine(PenHosoSujikai1, x(1), x(2), x(3), x(4))

                    ElseIf SujikaiZusi(6) = 3 Then  '\の時
                        x1(0) = (Val(SujikaiZusi(1)) + Val(SujikaiZusi(3))) / 2
                        y1(0) = (Val(SujikaiZusi(2)) + Val(SujikaiZusi(4))) / 2
                        ' Kind 3 means the horizontal extent is at least the vertical, so here
                        ' tanK is rise over run and tc and ts are the cosine and sine of the angle
                        ' from horizontal.
                        tanK = (Val(SujikaiZusi(4)) - Val(SujikaiZusi(2))) / (Val(SujikaiZusi(3)) - Val(SujikaiZusi(1)))
                        tc = Cos(Math.Atan(tanK))
                        ts = Sin(Math.Atan(tanK))
                        ' The offsets are -300 along the line and plus or minus 150 across it.
                        ' With tanK 0 they are (-300, 150) and (-300, -150), matching the
                        ' horizontal case with the base 300 left of the apex.
                        x1(1) = -300 * tc - 150 * ts + x1(0)
                        y1(1) = -300 * ts + 150 * tc + y1(0)
                        x1(2) = -300 * tc + 150 * ts + x1(0)
                        y1(2) = -300 * ts - 150 * tc + y1(0)

                        x2(0) = Int(x1(0))
                        y2(0) = Int(y1(0))
                        x2(1) = Int(x1(1))
                        y2(1) = Int(y1(1))
                        x2(2) = Int(x1(2))
                        y2(2) = Int(y1(2))

                        g.DrawLine(PenHosoSujikai1, x2(0), y2(0), x2(1), y2(1))
                        g.DrawLine(PenHosoSujikai1, x2(0), y2(0), x2(2), y2(2))
                        g.DrawLine(PenHosoSujikai1, x2(1), y2(1), x2(2), y2(2))
                        g.DrawLine(PenHosoSujikai1, x(1), x(2), x(3), x(4))

                    End If

                    '片筋かい　水平1、垂直2、ハの字3、斜め4
                ElseIf SujikaiData(i, 8) = 2 Then
                    If SujikaiZusi(6) = 2 Then
                        ' Kind 2 mirrors kind 1: the apex is 100 before the midpoint and the base
                        ' is 300 past it, so a midpoint of 2000 gives an apex at 1900 and a base
                        ' at 2200.
                        y = Int((Val(SujikaiZusi(2)) + Val(SujikaiZusi(4))) / 2) - 100
                        g.DrawLine(PenHosoSujikai1, x(1), y, x(1) - 150, y + 300)
                        g.DrawLine(PenHosoSujikai1, x(1), y, x(1) + 150, y + 300)          '描画
                        g.DrawLine(PenHosoSujikai1, x(1) - 150, y + 300, x(1) + 150, y + 300)          '描画
                        g.DrawLine(PenHosoSujikai1, x(1), x(2), x(3), x(4))

                    ElseIf SujikaiZusi(6) = 1 Then
                        ' The apex is 100 left of the horizontal midpoint and the base is 300 to
                        ' its right.
                        y = Int((Val(SujikaiZusi(1)) + Val(SujikaiZusi(3))) / 2) - 100
                        g.DrawLine(PenHosoSujikai1, y, x(2), y + 300, x(2) + 150)
                        g.DrawLine(PenHosoSujikai1, y, x(2), y + 300, x(2) - 150)          '描画
                        g.DrawLine(PenHosoSujikai1, y + 300, x(2) - 150, y + 300, x(2) + 150)          '描画
                        g.DrawLine(PenHosoSujikai1, x(1), x(2), x(3), x(4))
                    ElseIf SujikaiZusi(6) = 4 Then  ' /の時
                        x1(0) = (Val(SujikaiZusi(1)) + Val(SujikaiZusi(3))) / 2
                        y1(0) = (Val(SujikaiZusi(2)) + Val(SujikaiZusi(4))) / 2
                        tanK = (Val(SujikaiZusi(3)) - Val(SujikaiZusi(1))) / (Val(SujikaiZusi(4)) - Val(SujikaiZusi(2)))
                        tc = Cos(Math.Atan(tanK))
                        ts = Sin(Math.Atan(tanK))
                        ' Corners 3 and 4 use +300 along the line instead of -300, so this
                        ' triangle opens on the opposite side of the midpoint from the kind 1
                        ' triangle.
                        x1(3) = 150 * tc + 300 * ts + x1(0)
                        y1(3) = -150 * ts + 300 * tc + y1(0)
                        x1(4) = -150 * tc + 300 * ts + x1(0)
                        y1(4) = 150 * ts + 300 * tc + y1(0)

                        x2(0) = Int(x1(0))
                        y2(0) = Int(y1(0))
                        x2(3) = Int(x1(3))
                        y2(3) = Int(y1(3))
                        x2(4) = Int(x1(4))
                        y2(4) = Int(y1(4))

                        g.DrawLine(PenHosoSujikai1, x2(0), y2(0), x2(3), y2(3))
                        g.DrawLine(PenHosoSujikai1, x2(0), y2(0), x2(4), y2(4))
                        g.DrawLine(PenHosoSujikai1, x2(3), y2(3), x2(4), y2(4))
                        g.DrawLine(PenHosoSujikai1, x(1), x(2), x(3), x(4))

                    ElseIf SujikaiZusi(6) = 3 Then  '\の時
                        x1(0) = (Val(SujikaiZusi(1)) + Val(SujikaiZusi(3))) / 2
                        y1(0) = (Val(SujikaiZusi(2)) + Val(SujikaiZusi(4))) / 2
                        tanK = (Val(SujikaiZusi(4)) - Val(SujikaiZusi(2))) / (Val(SujikaiZusi(3)) - Val(SujikaiZusi(1)))
                        tc = Cos(Math.Atan(tanK))
                        ts = Sin(Math.Atan(tanK))
                        ' As with the steep case, +300 along the line places this triangle on the
                        ' side opposite the kind 1 triangle.
                        x1(3) = 300 * tc - 150 * ts + x1(0)
                        y1(3) = 300 * ts + 150 * tc + y1(0)
                        x1(4) = 300 * tc + 150 * ts + x1(0)
                        y1(4) = 300 * ts - 150 * tc + y1(0)

                        x2(0) = Int(x1(0))
                        y2(0) = Int(y1(0))
                        x2(3) = Int(x1(3))
                        y2(3) = Int(y1(3))
                        x2(4) = Int(x1(4))
                        y2(4) = Int(y1(4))

                        g.DrawLine(PenHosoSujikai1, x2(0), y2(0), x2(3), y2(3))
                        g.DrawLine(PenHosoSujikai1, x2(0), y2(0), x2(4), y2(4))
                        g.DrawLine(PenHosoSujikai1, x2(3), y2(3), x2(4), y2(4))
                        g.DrawLine(PenHosoSujikai1, x(1), x(2), x(3), x(4))
                    End If

                ElseIf SujikaiData(i, 8) = 3 Then   '両筋かい
                    If SujikaiZusi(6) = 2 Then
                        ' Both triangles are drawn with their apexes meeting exactly at the
                        ' midpoint, with no 100 shift, so they form an hourglass across the line.
                        y = Int((Val(SujikaiZusi(2)) + Val(SujikaiZusi(4))) / 2)
                        g.DrawLine(PenHosoSujikai1, x(1), y, x(1) - 150, y - 300)
                        g.DrawLine(PenHosoSujikai1, x(1), y, x(1) + 150, y - 300)          '描画
                        g.DrawLine(PenHosoSujikai1, x(1) - 150, y - 300, x(1) + 150, y - 300)          '描画
                        g.DrawLine(PenHosoSujikai1, x(1), y, x(1) - 150, y + 300)
                        g.DrawLine(PenHosoSujikai1, x(1), y, x(1) + 150, y + 300)          '描画
                        g.DrawLine(PenHosoSujikai1, x(1) - 150, y + 300, x(1) + 150, y + 300)      '描画
                        g.DrawLine(PenHosoSujikai1, x(1), x(2), x(3), x(4))

                    ElseIf SujikaiZusi(6) = 1 Then
                        y = Int((Val(SujikaiZusi(1)) + Val(SujikaiZusi(3))) / 2)
                        g.DrawLine(PenHosoSujikai1, y, x(2), y - 300, x(2) + 150)
                        g.DrawLine(PenHosoSujikai1, y, x(2), y - 300, x(2) - 150)          '描画
                        g.DrawLine(PenHosoSujikai1, y - 300, x(2) - 150, y - 300, x(2) + 150)          '描画
                        g.DrawLine(PenHosoSujikai1, y, x(2), y + 300, x(2) + 150)
                        g.DrawLine(PenHosoSujikai1, y, x(2), y + 300, x(2) - 150)          '描画
                        g.DrawLine(PenHosoSujikai1, y + 300, x(2) - 150, y + 300, x(2) + 150)          '描画
                        g.DrawLine(PenHosoSujikai1, x(1), x(2), x(3), x(4))
                    ElseIf SujikaiZusi(6) = 4 Then  ' /の時
                        x1(0) = (Val(SujikaiZusi(1)) + Val(SujikaiZusi(3))) / 2
                        y1(0) = (Val(SujikaiZusi(2)) + Val(SujikaiZusi(4))) / 2
                        ' All four corners are computed so that both triangles can be drawn from
                        ' one rotation.
                        tanK = (Val(SujikaiZusi(3)) - Val(SujikaiZusi(1))) / (Val(SujikaiZusi(4)) - Val(SujikaiZusi(2)))
                        tc = Cos(Math.Atan(tanK))
                        ts = Sin(Math.Atan(tanK))
                        x1(1) = 150 * tc - 300 * ts + x1(0)
                        y1(1) = -150 * ts - 300 * tc + y1(0)
                        x1(2) = -150 * tc - 300 * ts + x1(0)
                        y1(2) = 150 * ts - 300 * tc + y1(0)
                        x1(3) = 150 * tc + 300 * ts + x1(0)
                        y1(3) = -150 * ts + 300 * tc + y1(0)
                        x1(4) = -150 * tc + 300 * ts + x1(0)
                        y1(4) = 150 * ts + 300 * tc + y1(0)

                        x2(0) = Int(x1(0))
                        y2(0) = Int(y1(0))
                        x2(1) = Int(x1(1))
                        y2(1) = Int(y1(1))
                        x2(2) = Int(x1(2))
                        y2(2) = Int(y1(2))
                        x2(3) = Int(x1(3))
                        y2(3) = Int(y1(3))
                        x2(4) = Int(x1(4))
                        y2(4) = Int(y1(4))

                        ' Corners 2 and 3 are mirror images through the midpoint, and so are
                        ' corners 1 and 4. These two lines therefore cross at the midpoint and
                        ' form the sides of both triangles, and the next two lines are the bases.
                        g.DrawLine(PenHosoSujikai1, x2(2), y2(2), x2(3), y2(3))
                        g.DrawLine(PenHosoSujikai1, x2(1), y2(1), x2(4), y2(4))
                        g.DrawLine(PenHosoSujikai1, x2(1), y2(1), x2(2), y2(2))
                        g.DrawLine(PenHosoSujikai1, x2(3), y2(3), x2(4), y2(4))
                        g.DrawLine(PenHosoSujikai1, x(1), x(2), x(3), x(4))

                    ElseIf SujikaiZusi(6) = 3 Then  '\の時
                        x1(0) = (Val(SujikaiZusi(1)) + Val(SujikaiZusi(3))) / 2
                        y1(0) = (Val(SujikaiZusi(2)) + Val(SujikaiZusi(4))) / 2
                        tanK = (Val(SujikaiZusi(4)) - Val(SujikaiZusi(2))) / (Val(SujikaiZusi(3)) - Val(SujikaiZusi(1)))
                        tc = Cos(Math.Atan(tanK))
                        ts = Sin(Math.Atan(tanK))
                        x1(1) = -300 * tc - 150 * ts + x1(0)
                        y1(1) = -300 * ts + 150 * tc + y1(0)
                        x1(2) = -300 * tc + 150 * ts + x1(0)
                        y1(2) = -300 * ts - 150 * tc + y1(0)
                        x1(3) = 300 * tc - 150 * ts + x1(0)
                        y1(3) = 300 * ts + 150 * tc + y1(0)
                        x1(4) = 300 * tc + 150 * ts + x1(0)
                        y1(4) = 300 * ts - 150 * tc + y1(0)

                        x2(0) = Int(x1(0))
                        y2(0) = Int(y1(0))
                        x2(1) = Int(x1(1))
                        y2(1) = Int(y1(1))
                        x2(2) = Int(x1(2))
                        y2(2) = Int(y1(2))
                        x2(3) = Int(x1(3))
                        y2(3) = Int(y1(3))
                        x2(4) = Int(x1(4))
                        y2(4) = Int(y1(4))

                        ' The same pairing holds: corners 2 and 3, and corners 1 and 4, reflect
                        ' through the midpoint, so two crossing lines plus two bases make both
                        ' triangles.
                        g.DrawLine(PenHosoSujikai1, x2(2), y2(2), x2(3), y2(3))
                        g.DrawLine(PenHosoSujikai1, x2(1), y2(1), x2(4), y2(4))
                        g.DrawLine(PenHosoSujikai1, x2(1), y2(1), x2(2), y2(2))
                        g.DrawLine(PenHosoSujikai1, x2(3), y2(3), x2(4), y2(4))
                        g.DrawLine(PenHosoSujikai1, x(1), x(2), x(3), x(4))
                    End If
                End If

            End If
        Next
        ' Disposing the pen releases its GDI+ resources once every matching row has been drawn.
        PenHosoSujikai1.Dispose()
    End Sub


End Class
