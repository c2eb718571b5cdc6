' Fills wall shapes for each row of Kabe3Data whose column 0 matches Kaisu, with the start point
' in columns 1 and 2 and the end point in columns 4 and 5. 壁表示13 colours each wall from its type
' columns, and 壁表示14 runs the same geometry with one fixed gray brush. Both draw a wall as a band
' 80 units wide centred on its line: an axis-aligned rectangle when the wall is vertical or
' horizontal, otherwise a four-corner polygon offset 40 units to each side. Neither clears g
' first, so earlier drawing stays underneath.
Partial Public Class maincad
    Inherits Form

#Region "空ブロックの原点表示"

    ''' <summary>
    ''' Walls are filled in row order, so a later row paints over an earlier one where they overlap.
    ''' </summary>
    Private Sub 壁表示13()
        Dim i As Integer
        Dim 長手補正 'As Double
        Dim 差X, 差Y
        Dim KabeRect As Rectangle
        Dim PenR As New Pen(ColorTranslator.FromOle(RGB(51, 0, 204)))
        Dim MyBrush As SolidBrush
        MyBrush = New SolidBrush(ColorTranslator.FromOle(RGB(245, 255, 255)))
        Dim K(6) As Integer
        Dim Points As Point() = {New Point(-3000, -3000), _
            New Point(-1000, -3000), New Point(-2500, -500)}
        ' With no rows, control jumps straight to the disposal at the end, so the pen and brush
        ' made above are still released.
        If Kabe3Count = 0 Then GoTo EndOfProc
        For i = 0 To Kabe3Count - 1
            If Val(Kabe3Data(i, 0)) = Kaisu Then
                Dim OldPen As Pen = PenR
                Dim OldBrush As SolidBrush = MyBrush
                ' Column 19 equal to 5 wins over column 14, so such a row is magenta whatever its
                ' column 14 holds.
                If Val(Kabe3Data(i, 19)) = 5 Then
                    PenR = New Pen(ColorTranslator.FromOle(RGB(255, 0, 255)))
                    MyBrush = New SolidBrush(ColorTranslator.FromOle(RGB(255, 0, 255)))
                ElseIf Kabe3Data(i, 14) = 0 Then
                    PenR = New Pen(ColorTranslator.FromOle(RGB(0, 0, 255)))
                    MyBrush = New SolidBrush(ColorTranslator.FromOle(RGB(0, 0, 255)))
                ElseIf Kabe3Data(i, 14) = 1 Then
                    PenR = New Pen(ColorTranslator.FromOle(RGB(204, 153, 255)))
                    MyBrush = New SolidBrush(ColorTranslator.FromOle(RGB(204, 153, 255)))
                ElseIf Kabe3Data(i, 14) = 2 Then
                    PenR = New Pen(ColorTranslator.FromOle(RGB(255, 0, 0)))
                    MyBrush = New SolidBrush(ColorTranslator.FromOle(RGB(255, 0, 0)))
                ElseIf Kabe3Data(i, 14) = 3 Then
                    PenR = New Pen(ColorTranslator.FromOle(RGB(51, 255, 255)))
                    MyBrush = New SolidBrush(ColorTranslator.FromOle(RGB(51, 255, 255)))
                ElseIf Kabe3Data(i, 14) = 4 Then
                    PenR = New Pen(ColorTranslator.FromOle(RGB(255, 153, 102)))
                    MyBrush = New SolidBrush(ColorTranslator.FromOle(RGB(255, 153, 102)))
                ElseIf Kabe3Data(i, 14) = 5 Then
                    PenR = New Pen(ColorTranslator.FromOle(RGB(0, 153, 51)))
                    MyBrush = New SolidBrush(ColorTranslator.FromOle(RGB(0, 153, 51)))
                End If
                ' The old pen and brush are released only when a branch above replaced them. If
                ' column 14 matched no case, the same objects are kept, so that row is drawn in
                ' the previous row's colour, or in the starting pale colour if it is the first
                ' match.
                If OldPen IsNot PenR Then OldPen.Dispose()
                If OldBrush IsNot MyBrush Then OldBrush.Dispose()

                ' Equal X at both ends means a vertical wall, drawn as a rectangle from X-40 to
                ' X+40. For example, x=1000 with y from 500 to 200 gives the rectangle (960, 200,
                ' 80, 300). A wall whose ends are the same point also lands here, with height 0.
                If Val(Kabe3Data(i, 1)) = Val(Kabe3Data(i, 4)) Then
                    KabeRect.X = Int(Val(Kabe3Data(i, 1))) - 40          '壁のX始点位置
                    KabeRect.Y = Int(Math.Min(Val(Kabe3Data(i, 2)), Val(Kabe3Data(i, 5))))               '壁のY始点位置
                    KabeRect.Width = 80
                    ' Math.Min and Math.Abs make the rectangle come out the same whichever end is
                    ' stored first.
                    KabeRect.Height = Int(Math.Abs(Val(Kabe3Data(i, 2)) - Val(Kabe3Data(i, 5))))
                    g.FillRectangle(MyBrush, KabeRect)
                ElseIf Val(Kabe3Data(i, 2)) = Val(Kabe3Data(i, 5)) Then
                    KabeRect.X = Int(Math.Min(Val(Kabe3Data(i, 1)), Val(Kabe3Data(i, 4))))      '壁のX始点位置
                    KabeRect.Y = Int(Val(Kabe3Data(i, 2))) - 40 '壁のY始点位置
                    KabeRect.Width = Int(Math.Abs(Val(Kabe3Data(i, 1)) - Val(Kabe3Data(i, 4))))
                    KabeRect.Height = 80
                    g.FillRectangle(MyBrush, KabeRect)
                Else
                    ' This branch is reached only when both differences are non-zero, so the
                    ' length used as a divisor below is never zero.
                    If Math.Abs(Val(Kabe3Data(i, 1)) - Val(Kabe3Data(i, 4))) >= Math.Abs(Val(Kabe3Data(i, 2)) - Val(Kabe3Data(i, 5))) Then
                        '↑傾きの大きいものを優先する。なぜならこれを逆にすると壁の位置が表示よりずれるから。

                        'それでは、線の長さは、三平方の定理より、 
                        '線の長さ = ((x1-x2) ^ 2 + (y1-y2) ^ 2) ^ 1/2 
                        'となります。そして、四隅の座標を求める

                        差X = Val(Kabe3Data(i, 1)) - Val(Kabe3Data(i, 4))
                        差Y = Val(Kabe3Data(i, 2)) - Val(Kabe3Data(i, 5))
                        長手補正 = 40 / Math.Sqrt(差X ^ 2 + 差Y ^ 2)
                        K(1) = Int(Val(Kabe3Data(i, 1)))                                'x1始点X座標
                        K(2) = Int(Val(Kabe3Data(i, 2)))                                'y1始点Y座標
                        K(3) = Int(Val(Kabe3Data(i, 4)))                                'x2終点X座標
                        K(4) = Int(Val(Kabe3Data(i, 5)))                                'y2終点Y座標
                        ' (K(5), K(6)) is the wall's direction scaled to length 40, and (K(6),
                        ' -K(5)) is the same length turned a right angle. For example, a wall from
                        ' (0,0) to (300,400) has length 500 and factor 0.08, giving K(5)=-24 and
                        ' K(6)=-32.
                        K(5) = Int(差X * 長手補正)    'dx
                        K(6) = Int(差Y * 長手補正)    'dy

                        ' Each end is moved 40 units to either side of the wall. For the
                        ' (0,0)-(300,400) example this gives corners (-32,24), (268,424),
                        ' (332,376) and (32,-24), a band 80 wide. Int rounds toward negative
                        ' infinity, so the width can be off by a unit.
                        Points = {New Point(K(1) + K(6), K(2) - K(5)), _
                                  New Point(K(3) + K(6), K(4) - K(5)), _
                                  New Point(K(3) - K(6), K(4) + K(5)), _
                                  New Point(K(1) - K(6), K(2) + K(5))}   '時計回りに四隅の座標を指定
                        ' Both branches use the same four corners and differ only in which side
                        ' the list starts from.
                        g.FillPolygon(MyBrush, Points, Drawing2D.FillMode.Winding)
                    Else
                        '↓傾きの大きいものを優先する。なぜならこれを逆にすると壁の位置が表示よりずれるから。
                        '↓マイナス「-」に注意

                        差X = Val(Kabe3Data(i, 1)) - Val(Kabe3Data(i, 4))
                        差Y = Val(Kabe3Data(i, 2)) - Val(Kabe3Data(i, 5))
                        長手補正 = 40 / Math.Sqrt(差X ^ 2 + 差Y ^ 2)

                        K(1) = Int(Val(Kabe3Data(i, 1)))    'x1始点X座標
                        K(2) = Int(Val(Kabe3Data(i, 2)))    'y1始点Y座標
                        K(3) = Int(Val(Kabe3Data(i, 4)))    'x2終点X座標
                        K(4) = Int(Val(Kabe3Data(i, 5)))    'y2終点Y座標
                        K(5) = Int(差X * 長手補正)     'dx
                        K(6) = Int(差Y * 長手補正)     'dy
                        '座標の計算  時計回りに四隅の座標を指定

                        Points = {New Point(K(1) - K(6), K(2) + K(5)), _
                                  New Point(K(3) - K(6), K(4) + K(5)), _
                                  New Point(K(3) + K(6), K(4) - K(5)), _
                                  New Point(K(1) + K(6), K(2) - K(5))}   '時計回りに四隅の座標を指定
                        g.FillPolygon(MyBrush, Points, Drawing2D.FillMode.Winding)

                    End If

                End If

            End If
        Next
EndOfProc:
        ' These are the objects in use after the last row, or the starting ones when nothing was
        ' replaced or the loop never ran.
        PenR.Dispose()
        MyBrush.Dispose()
    End Sub

    ''' <summary>
    ''' The geometry is the same as in 壁表示13, but every matching wall is filled in one gray.
    ''' </summary>
    Private Sub 壁表示14()
        Dim i As Integer
        Dim 長手補正 'As Double
        Dim 差X, 差Y
        Dim KabeRect As Rectangle
        Dim PenR As New Pen(ColorTranslator.FromOle(RGB(51, 0, 204)))
        Dim MyBrush As SolidBrush
        MyBrush = New SolidBrush(ColorTranslator.FromOle(RGB(245, 255, 255)))
        Dim K(6) As Integer
        Dim Points As Point() = {New Point(-3000, -3000), _
            New Point(-1000, -3000), New Point(-2500, -500)}
        If Kabe3Count = 0 Then GoTo EndOfProc
        For i = 0 To Kabe3Count - 1
            ' Only rows whose column 0 matches Kaisu are drawn. The other rows are skipped without
            ' changing the brush.
            If Val(Kabe3Data(i, 0)) = Kaisu Then
                '*******************************
                '  軸表示
                '*******************************
                MyBrush.Dispose()
                ' The brush is released and made again for each matching row. The colour never
                ' changes, so every wall on the level comes out the same gray.
                MyBrush = New SolidBrush(ColorTranslator.FromOle(RGB(150, 150, 150)))


                ' A vertical wall becomes an 80-wide rectangle centred on its X, and a horizontal
                ' one below becomes an 80-high rectangle centred on its Y.
                If Val(Kabe3Data(i, 1)) = Val(Kabe3Data(i, 4)) Then
                    KabeRect.X = Int(Val(Kabe3Data(i, 1))) - 40          '壁のX始点位置
                    KabeRect.Y = Int(Math.Min(Val(Kabe3Data(i, 2)), Val(Kabe3Data(i, 5))))               '壁のY始点位置
                    KabeRect.Width = 80
                    KabeRect.Height = Int(Math.Abs(Val(Kabe3Data(i, 2)) - Val(Kabe3Data(i, 5))))
                    g.FillRectangle(MyBrush, KabeRect)
                ElseIf Val(Kabe3Data(i, 2)) = Val(Kabe3Data(i, 5)) Then
                    KabeRect.X = Int(Math.Min(Val(Kabe3Data(i, 1)), Val(Kabe3Data(i, 4))))      '壁のX始点位置
                    KabeRect.Y = Int(Val(Kabe3Data(i, 2))) - 40 '壁のY始点位置
                    KabeRect.Width = Int(Math.Abs(Val(Kabe3Data(i, 1)) - Val(Kabe3Data(i, 4))))
                    KabeRect.Height = 80
                    g.FillRectangle(MyBrush, KabeRect)

                Else
                    ' Sloped walls use the same perpendicular 40-unit offset as 壁表示13. The length
                    ' divisor is non-zero here because neither difference is zero.
                    If Math.Abs(Val(Kabe3Data(i, 1)) - Val(Kabe3Data(i, 4))) >= Math.Abs(Val(Kabe3Data(i, 2)) - Val(Kabe3Data(i, 5))) Then
                        '↑傾きの大きいものを優先する。なぜならこれを逆にすると壁の位置が表示よりずれるから。

                        'それでは、線の長さは、三平方の定理より、 
                        '線の長さ = ((x1-x2) ^ 2 + (y1-y2) ^ 2) ^ 1/2 
                        'となります。そして、四隅の座標を求める

                        差X = Val(Kabe3Data(i, 1)) - Val(Kabe3Data(i, 4))
                        差Y = Val(Kabe3Data(i, 2)) - Val(Kabe3Data(i, 5))
                        長手補正 = 40 / Math.Sqrt(差X ^ 2 + 差Y ^ 2)
                        K(1) = Int(Val(Kabe3Data(i, 1)))                                'x1始点X座標
                        K(2) = Int(Val(Kabe3Data(i, 2)))                                'y1始点Y座標
                        K(3) = Int(Val(Kabe3Data(i, 4)))                                'x2終点X座標
                        K(4) = Int(Val(Kabe3Data(i, 5)))                                'y2終点Y座標
                        ' K(5) and K(6) hold the wall direction scaled to length 40. Their signs
                        ' follow the order of the stored ends, and the corner formulas stay
                        ' correct either way.
                        K(5) = Int(差X * 長手補正)    'dx
                        K(6) = Int(差Y * 長手補正)    'dy

                        Points = {New Point(K(1) + K(6), K(2) - K(5)), _
                                  New Point(K(3) + K(6), K(4) - K(5)), _
                                  New Point(K(3) - K(6), K(4) + K(5)), _
                                  New Point(K(1) - K(6), K(2) + K(5))}   '時計回りに四隅の座標を指定
                        g.FillPolygon(MyBrush, Points, Drawing2D.FillMode.Winding)
                    Else
                        '↓傾きの大きいものを優先する。なぜならこれを逆にすると壁の位置が表示よりずれるから。
                        '↓マイナス「-」に注意

                        差X = Val(Kabe3Data(i, 1)) - Val(Kabe3Data(i, 4))
                        差Y = Val(Kabe3Data(i, 2)) - Val(Kabe3Data(i, 5))
                        長手補正 = 40 / Math.Sqrt(差X ^ 2 + 差Y ^ 2)

                        K(1) = Int(Val(Kabe3Data(i, 1)))    'x1始点X座標
                        K(2) = Int(Val(Kabe3Data(i, 2)))    'y1始点Y座標
                        K(3) = Int(Val(Kabe3Data(i, 4)))    'x2終点X座標
                        K(4) = Int(Val(Kabe3Data(i, 5)))    'y2終点Y座標
                        K(5) = Int(差X * 長手補正)     'dx
                        K(6) = Int(差Y * 長手補正)     'dy
                        '座標の計算  時計回りに四隅の座標を指定

                        Points = {New Point(K(1) - K(6), K(2) + K(5)), _
                                  New Point(K(3) - K(6), K(4) + K(5)), _
                                  New Point(K(3) + K(6), K(4) - K(5)), _
                                  New Point(K(1) + K(6), K(2) - K(5))}   '時計回りに四隅の座標を指定
                        ' Winding fill mode fills the whole four-corner band whichever order its
                        ' corners are listed in.
                        g.FillPolygon(MyBrush, Points, Drawing2D.FillMode.Winding)

                    End If
                End If

            End If
        Next
EndOfProc:
        ' Reached after the loop or straight from the empty check. Only the brush is released
        ' here.
        MyBrush.Dispose()
    End Sub

#End Region

End Class
