' Checks whether a board outline overlaps drawing geometry on the current floor (CadData rows
' whose column 8 equals Kaisu). The outline is the rectangle WWxx1..WWxx3 by WWyy1..WWyy3 when
' WorkStyle is 3, or the triangle in SankakuX/SankakuY when WorkStyle is 7. YukaJuhukuCHK1 cuts
' each stored triangle with horizontal test lines and checks whether an outline X position falls
' inside the cut. YukaJuhukuCHK2 intersects each outline edge with every eligible drawn segment.
' Both routines find intersections the same way and keep JuhukuGosa as a tolerance. They report an
' overlap only by setting YukaJuhukuUMU to True and returning, and they never set it back to
' False.
Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    '-------------------------------------------------
    '床板重複　X,Y方向最大最小抜粋
    '-------------------------------------------------
    Private Sub YukaJuhukuCHK1()
        Dim i As Integer
        Dim j1, j2, j3 As Integer
        Dim j As Double
        Dim Jcnt As Integer
        Dim Jcnt2 As Integer
        Dim Jcnt3 As Integer
        Dim Kaku3Num As Integer   '汎用
        Dim wwx(1) As Double
        Dim wwy(1) As Double
        Dim minX(), maxX(), minY(), maxY() As Object
        Dim daiY As Double   '計算用
        Dim daiX As Double
        Dim daiD As Double
        Dim kyori1 As Double
        Dim kyori2 As Double

        '壁エリア相当 指示寸法
        Dim x11 As Double                   '始点x
        Dim y11 As Double                   '始点y
        Dim x21 As Double                   '終点ｘ
        Dim y21 As Double                   '終点y
        Dim x3 As Double                    '格子点交点X
        Dim y3 As Double                    '格子点交点y

        '三角形
        Dim SankakuMinX As Double
        Dim SankakuMaxX As Double
        Dim SankakuMinY As Double
        Dim SankakuMaxY As Double

        Dim x1, y1, x2, y2 As Double        '取込み計算用
        Dim xy1, xy2 As Double
        Dim u, v, d, kx, ky As Double
        Dim Juhuku As Boolean

        Jcnt2 = 0

        Jcnt3 = 0
        Jcnt = 0
        ' The determinant of two lines is compared against this tolerance, and a value below it
        ' means the lines are treated as parallel.
        j = 0.000001
        '座標の重複チェック:TOPから
        If LineCount = 0 Or Kaku3Count = 0 Then
            Exit Sub
        Else
            ' The test line runs across the visible width of main_bord, converted by scaleFactor
            ' and shifted by GentenX. Only its height and direction matter, because the
            ' intersection is computed for infinite lines and is checked only against the triangle
            ' edge.
            w = Int(main_bord.Width / scaleFactor)
            Dim Xmin As Integer = Int(-w / 2 - w * GentenX)
            Dim Xmax As Integer = Int(w / 2 - w * GentenX)

            ' WorkStyle 7 tests one group fewer than Kaku3Count. Any other WorkStyle leaves Jcnt3
            ' at 0, so no group is tested.
            If WorkStyle = 3 Then
                Jcnt3 = Kaku3Count
            ElseIf WorkStyle = 7 Then
                Jcnt3 = Kaku3Count - 1
            End If

            For j3 = 1 To Jcnt3  '格子点の数毎調査　1ヶ
                Jcnt = 0
                For j1 = 1 To LineCount
                    ' Type 5 rows of group j3 on the current floor give the triangle vertices,
                    ' which are the start points in the order the rows are found.
                    If CadData(j1, 9) = j3 And CadData(j1, 8) = Kaisu And CadData(j1, 0) = 5 Then  '線番号　三角形
                        Jcnt = Jcnt + 1
                        If Jcnt = 1 Then
                            aaaX(0) = CadData(j1, 1)
                            aaaY(0) = CadData(j1, 2)
                            '三角形内部か調査用
                            aaaX(3) = CadData(j1, 1)
                            aaaY(3) = CadData(j1, 2)
                        ElseIf Jcnt = 2 Then
                            aaaX(1) = CadData(j1, 1)
                            aaaY(1) = CadData(j1, 2)
                        Else
                            ' The test runs on the third matching row and again on every later
                            ' one. Later runs reuse the same three vertices, because only the
                            ' third row stores vertex 2.
                            If Jcnt = 3 Then
                                aaaX(2) = CadData(j1, 1)
                                aaaY(2) = CadData(j1, 2)
                            End If

                            'Ymin,Ymax
                            Dim a As Object = aaaY(0)
                            If (a < aaaY(1)) Then
                                a = aaaY(1)
                            End If
                            If (a < aaaY(2)) Then
                                a = aaaY(2)
                            End If

                            Dim b As Object = aaaY(0)

                            If (b > aaaY(1)) Then
                                b = aaaY(1)
                            End If
                            If (b > aaaY(2)) Then
                                b = aaaY(2)
                            End If

                            ' Jcnt2 picks the horizontal test line. WorkStyle 3 uses the rectangle
                            ' bottom (WWyy1) and then the top (WWyy3) and skips 2. WorkStyle 7
                            ' uses the height SankakuY(Jcnt2).
                            For Jcnt2 = 0 To 2  '0xで重複チェック,1yで重複チェック
                                If WorkStyle = 3 Then
                                    '2点を結ぶ直線は床板のX方向最大最小の中間点を通る３辺目として式に代入
                                    If Jcnt2 = 2 Then
                                        Exit For
                                    ElseIf Jcnt2 = 0 Then
                                        x11 = Xmin
                                        y11 = WWyy1
                                        x21 = Xmax
                                        y21 = WWyy1
                                    Else
                                        x11 = Xmin
                                        y11 = WWyy3
                                        x21 = Xmax
                                        y21 = WWyy3
                                    End If
                                ElseIf WorkStyle = 7 Then
                                    x11 = Xmin
                                    y11 = SankakuY(Jcnt2)   '中点
                                    x21 = Xmax
                                    y21 = SankakuY(Jcnt2)
                                End If

                                ' u and kx are the line coefficients taken from the test line
                                ' direction, and xy2 is its cross term. u is 0 here because the
                                ' line is horizontal.
                                x1 = x21 - x11
                                y1 = y21 - y11
                                u = -y1
                                kx = x1
                                xy2 = x11 * y21 - x21 * y11

                                ' i counts the intersections found on this test line. It restarts
                                ' for each line, so wwx/wwy never hold points from two lines.
                                i = 0
                                For j2 = 0 To 2
                                    SankakuMinX = aaaX(j2)     '取り込みデータ
                                    SankakuMinY = aaaY(j2)     '取り込みデータ
                                    SankakuMaxX = aaaX(j2 + 1)     '取り込みデータ
                                    SankakuMaxY = aaaY(j2 + 1)     '取り込みデータ

                                    '三角形の頂点が長方形の内部にある場合は重複とする
                                    If WorkStyle = 3 AndAlso (SankakuMinX > WWxx1 And SankakuMinX < WWxx3) And (SankakuMinY > WWyy1 And SankakuMinY < WWyy3) Then
                                        YukaJuhukuUMU = True
                                        Exit Sub
                                    End If
                                    x2 = SankakuMaxX - SankakuMinX
                                    y2 = SankakuMaxY - SankakuMinY
                                    v = -y2
                                    ky = x2
                                    d = SankakuMinX * SankakuMaxY - SankakuMaxX * SankakuMinY
                                    ' xy1 is the cross product of the two directions. A horizontal
                                    ' triangle edge gives 0, so it is skipped through the empty
                                    ' branch.
                                    xy1 = u * ky - v * kx
                                    If Math.Abs(xy1) < j Then
                                    Else
                                        ' Cramer's rule, truncated toward zero to one decimal. For
                                        ' the test line y = 5 and the edge (10,0)-(0,10): d = 100
                                        ' and xy1 = 10W, where W is the line length, so X = (100W
                                        ' - 50W)/10W = 5 and Y = 50W/10W = 5.
                                        aaaX(4) = Fix((kx * d - ky * xy2) / xy1 * 10) / 10
                                        aaaY(4) = Fix((v * xy2 - u * d) / xy1 * 10) / 10
                                        'X軸の交点が一致する場合、Y軸の交点で判断
                                        If aaaX(j2) = aaaX(j2 + 1) Then 'X軸の交点が一致する場合、Y軸の交点で判断
                                            If (aaaY(j2) <= aaaY(j2 + 1) And aaaY(j2) <= aaaY(4) And aaaY(4) <= aaaY(j2 + 1)) Then

                                            ElseIf (aaaY(j2) > aaaY(j2 + 1) And aaaY(j2) > aaaY(4) And aaaY(4) > aaaY(j2 + 1)) Then

                                            Else
                                                GoTo JK2
                                            End If
                                        Else
                                            ' Otherwise the point must lie within both the X and Y
                                            ' ranges of the edge. The bounds are inclusive when
                                            ' the first endpoint is the smaller one and strict
                                            ' when it is the larger.
                                            If (aaaX(j2) <= aaaX(j2 + 1) And aaaX(j2) <= aaaX(4) And aaaX(4) <= aaaX(j2 + 1)) Then
                                                '同一線上にある場合に、線分上に点が無い（壁内にある場合に検出されてしまうことを防止する処理）
                                                If (aaaY(j2) <= aaaY(j2 + 1) And aaaY(j2) <= aaaY(4) And aaaY(4) <= aaaY(j2 + 1)) Then

                                                ElseIf (aaaY(j2) > aaaY(j2 + 1) And aaaY(j2) > aaaY(4) And aaaY(4) > aaaY(j2 + 1)) Then

                                                Else
                                                    GoTo JK2
                                                End If
                                            ElseIf (aaaX(j2) > aaaX(j2 + 1) And aaaX(j2) > aaaX(4) And aaaX(4) > aaaX(j2 + 1)) Then
                                                If (aaaY(j2) <= aaaY(j2 + 1) And aaaY(j2) <= aaaY(4) And aaaY(4) <= aaaY(j2 + 1)) Then

                                                ElseIf (aaaY(j2) > aaaY(j2 + 1) And aaaY(j2) > aaaY(4) And aaaY(4) > aaaY(j2 + 1)) Then

                                                Else
                                                    ' A point outside the edge segment is not recorded,
                                                    ' and the loop moves on to the next edge.
                                                    GoTo JK2
                                                End If
                                            Else
                                                GoTo JK2
                                            End If

                                        End If

JK1:
                                        ' Each accepted point is stored in order. The first two
                                        ' form the chord where the test line crosses the triangle.
                                        wwx(i) = aaaX(4)
                                        wwy(i) = aaaY(4)
                                        i = i + 1

                                        If i = 2 Then

                                            If WorkStyle = 3 Then
                                                If (wwx(0) < wwx(1)) Then

                                                    ' An overlap is found when a rectangle side X lies
                                                    ' inside the chord by more than JuhukuGosa. For
                                                    ' example, with a chord from 0 to 5 and WWxx1 = 3, 3
                                                    ' lies between 0+g and 5-g for a small g.
                                                    If WWxx1 > (wwx(0) + JuhukuGosa) And WWxx1 < (wwx(1) - JuhukuGosa) Then
                                                        YukaJuhukuUMU = True

                                                        Exit Sub
                                                    ElseIf WWxx3 > (wwx(0) + JuhukuGosa) And WWxx3 < (wwx(1) - JuhukuGosa) Then
                                                        YukaJuhukuUMU = True
                                                        Exit Sub
                                                    End If
                                                Else
                                                    ' The chord may have been found right to left, so
                                                    ' the bounds are mirrored.
                                                    If WWxx1 < (wwx(0) - JuhukuGosa) And WWxx1 > (wwx(1) + JuhukuGosa) Then
                                                        YukaJuhukuUMU = True
                                                        Exit Sub
                                                    ElseIf WWxx3 < (wwx(0) - JuhukuGosa) And WWxx3 > (wwx(1) + JuhukuGosa) Then
                                                        YukaJuhukuUMU = True
                                                        Exit Sub
                                                    End If
                                                End If
                                                ' After two points, this test line is finished
                                                ' whatever the result, and the next test line
                                                ' starts.
                                                Exit For
                                            ElseIf WorkStyle = 7 Then       '三角形の組み合わせで構成されていることを前提

                                                If (wwx(0) < wwx(1)) Then
                                                    ' WorkStyle 7 compares the vertex X SankakuX(Jcnt2),
                                                    ' paired with the height of the same test line,
                                                    ' against the chord.
                                                    If SankakuX(Jcnt2) > (wwx(0) + JuhukuGosa) And SankakuX(Jcnt2) < (wwx(1) - JuhukuGosa) Then
                                                        YukaJuhukuUMU = True
                                                        Exit Sub
                                                    End If
                                                Else
                                                    If SankakuX(Jcnt2) < (wwx(0) - JuhukuGosa) And SankakuX(Jcnt2) > (wwx(1) + JuhukuGosa) Then
                                                        YukaJuhukuUMU = True
                                                        Exit Sub
                                                    End If
                                                End If
                                                Exit For
                                            Else
                                                Exit For
                                            End If
                                        Else

                                        End If

                                    End If
JK2:
                                Next
                            Next
                        End If

                    End If
                Next
            Next
        End If
    End Sub


    '-------------------------------------------------
    '床板重複　２点間の線分のX,Y軸交点
    '-------------------------------------------------
    Private Sub YukaJuhukuCHK2()
        Dim i As Integer
        Dim j1 As Integer
        Dim j2 As Integer
        Dim j As Double
        Dim Kaku3Num As Integer   '汎用
        Dim ChkSankakuX As Double
        Dim ChkSankakuY As Double
        Dim daiY As Double   '計算用
        Dim daiX As Double
        Dim daiD As Double
        Dim kyori1 As Double
        Dim kyori2 As Double

        '壁エリア相当 指示寸法
        Dim x11 As Double                   '始点x
        Dim y11 As Double                   '始点y
        Dim x21 As Double                   '終点ｘ
        Dim y21 As Double                   '終点y
        Dim x3 As Double                    '格子点交点X
        Dim y3 As Double                    '格子点交点y

        Dim x1, y1, x2, y2 As Double        '取込み計算用
        Dim xy1, xy2 As Double
        Dim u, v, d, kx, ky As Double

        j = 0.000001

        '座標の重複チェック:TOPから
        If LineCount < 3 And Kaku4Count + Kaku3Count <= 1 Then
            Exit Sub
        End If

        ' j1 selects one outline edge per pass.
        For j1 = 1 To 4
            If WorkStyle = 3 Then
                ' For WorkStyle 3 the four edges are left (WWxx1), right (WWxx3), bottom (WWyy1)
                ' and top (WWyy3).
                If j1 = 1 Then
                    x11 = WWxx1
                    y11 = WWyy1
                    x21 = WWxx1
                    y21 = WWyy3
                ElseIf j1 = 2 Then
                    x11 = WWxx3
                    y11 = WWyy1
                    x21 = WWxx3
                    y21 = WWyy3
                ElseIf j1 = 3 Then
                    x11 = WWxx1
                    y11 = WWyy1
                    x21 = WWxx3
                    y21 = WWyy1
                ElseIf j1 = 4 Then
                    x11 = WWxx1
                    y11 = WWyy3
                    x21 = WWxx3
                    y21 = WWyy3
                End If
            ElseIf WorkStyle = 7 Then
                ' For WorkStyle 7 the three edges are 0-1, 1-2 and 0-2. Pass 4 ends the loop.
                If j1 = 1 Then
                    x11 = SankakuX(0)
                    y11 = SankakuY(0)
                    x21 = SankakuX(1)
                    y21 = SankakuY(1)
                ElseIf j1 = 2 Then
                    x11 = SankakuX(1)
                    y11 = SankakuY(1)
                    x21 = SankakuX(2)
                    y21 = SankakuY(2)
                ElseIf j1 = 3 Then
                    x11 = SankakuX(0)
                    y11 = SankakuY(0)
                    x21 = SankakuX(2)
                    y21 = SankakuY(2)
                ElseIf j1 = 4 Then
                    Exit For
                End If
            End If
            '台枠の辺が線分と交点を成すとき、重複していると判断する
            x1 = x21 - x11
            y1 = y21 - y11
            u = -y1
            kx = x1
            xy2 = x11 * y21 - x21 * y11


            For i = 1 To LineCount  '作成した線
                ' Only line types 2, 21, 5 and 51 on the current floor are tested against the
                ' edge.
                If CadData(i, 8) = Kaisu And (CadData(i, 0) = 2 Or CadData(i, 0) = 21 Or CadData(i, 0) = 5 Or CadData(i, 0) = 51) Then
                    '台枠の柱以外の交点のみチェックする
                    If WorkStyle = 3 And CadData(i, 9) = Kaku4Count Then
                        Continue For
                    End If

                    If WorkStyle = 7 And CadData(i, 9) = Kaku3Count Then
                        Continue For
                    End If

                    ' Columns 1 to 4 hold the segment start and end points.
                    x3 = CadData(i, 1)     '取り込みデータ
                    y3 = CadData(i, 2)     '取り込みデータ
                    x2 = CadData(i, 3)     '取り込みデータ
                    y2 = CadData(i, 4)     '取り込みデータ
                    daiX = x2 - x3
                    daiY = y2 - y3
                    v = -daiY
                    ky = daiX
                    d = x3 * y2 - x2 * y3
                    xy1 = u * ky - v * kx

                    ' A segment parallel to the edge, including one lying on it, gives no single
                    ' crossing point and is skipped.
                    If Math.Abs(xy1) < j Then
                        Continue For
                    Else

                        '台枠の辺が線分に交わる座標とする
                        ChkSankakuX = Fix((kx * d - ky * xy2) / xy1 * 10) / 10
                        ChkSankakuY = Fix((v * xy2 - u * d) / xy1 * 10) / 10

                    End If

                    ' The point must lie strictly inside the edge by more than JuhukuGosa from
                    ' both ends. A segment that only touches an edge end does not count. When both
                    ' ends share an X, as on a vertical edge, the X test is skipped.
                    If x11 < x21 Then
                        If ChkSankakuX <= x11 + JuhukuGosa Or x21 - JuhukuGosa <= ChkSankakuX Then
                            Continue For
                        End If
                    ElseIf x11 > x21 Then
                        If ChkSankakuX <= x21 + JuhukuGosa Or x11 - JuhukuGosa <= ChkSankakuX Then
                            Continue For
                        End If
                    End If

                    If y11 < y21 Then
                        If ChkSankakuY <= y11 + JuhukuGosa Or y21 - JuhukuGosa <= ChkSankakuY Then
                            Continue For
                        End If
                    ElseIf y11 > y21 Then
                        If ChkSankakuY <= y21 + JuhukuGosa Or y11 - JuhukuGosa <= ChkSankakuY Then
                            Continue For
                        End If
                    End If

                    ' The same margin rule applies to the drawn segment, so a segment ending
                    ' exactly on the outline is not an overlap.
                    If x3 < x2 Then
                        If ChkSankakuX <= x3 + JuhukuGosa Or x2 - JuhukuGosa <= ChkSankakuX Then
                            Continue For
                        End If
                    ElseIf x3 > x2 Then
                        If ChkSankakuX <= x2 + JuhukuGosa Or x3 - JuhukuGosa <= ChkSankakuX Then
                            Continue For
                        End If
                    End If

                    If y3 < y2 Then
                        If ChkSankakuY <= y3 + JuhukuGosa Or y2 - JuhukuGosa <= ChkSankakuY Then
                            Continue For
                        End If
                    ElseIf y3 > y2 Then
                        If ChkSankakuY <= y2 + JuhukuGosa Or y3 - JuhukuGosa <= ChkSankakuY Then
                            Continue For
                        End If
                    End If

                    ' Example: edge (0,0)-(0,10) and segment (-5,5)-(5,5) give xy1 = -100 and the
                    ' point (0,5). The point is inside both segments on every axis that is tested,
                    ' so the routine returns at the first crossing found.
                    YukaJuhukuUMU = True
                    Exit Sub    '重複の要素があれば判断してbreak;

                End If
            Next

        Next
    End Sub

End Class
