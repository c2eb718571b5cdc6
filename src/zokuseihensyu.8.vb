' Recomputes the displayed size and reference point of the region bounded by the corners
' WWxx1/WWyy1 and WWxx2/WWyy2, and moves the on-screen marker for that point. ZahyoSantei paints
' over the previous marker in white at the point still held in the reference text boxes, rewrites
' those boxes according to Kijunten, zeroes the offset and adjustment boxes, then draws a blue
' marker at the new point. It depends on shared state for the drawing surface and its transform:
' gZO, wZO, hZO, GentenX, GentenY and scaleFactor.
Partial Public Class zokuseihensyu
    Inherits System.Windows.Forms.Form

    Private Sub ZahyoSantei()
        'braにリセット
        Dim nowten(2) As Integer 'int型の指示座標１と２
        Dim br2 As New Pen(ColorTranslator.FromOle(RGB(255, 255, 255)))

        ' The Graphics is rebuilt from main_bord on every call so the transform uses the board's
        ' current size, and the previous one is disposed first.
        If gZO IsNot Nothing Then gZO.Dispose()
        gZO = maincad.main_bord.CreateGraphics()
        wZO = maincad.main_bord.Width
        hZO = maincad.main_bord.Height
        ' 座標軸の原点を移動する
        gZO.TranslateTransform(wZO / 2 + wZO * GentenX, hZO / 2 + hZO * GentenY)
        ' 座標軸の方向を反転する
        gZO.ScaleTransform(scaleFactor, -scaleFactor)

        ' These are read before the Select rewrites the boxes, so they give the old reference
        ' point. Int floors, and Val yields 0 for text that is not a number.
        nowten(1) = [Int](Val(TextＸ座標基準.Text))
        nowten(2) = [Int](Val(TextＹ座標基準.Text))

        br2.Width = 50
        ' This is a 100-unit circle centred on the point. For example, X 20 gives a box from -30
        ' to 70, and the 50-wide white pen covers the old marker.
        gZO.DrawEllipse(br2, nowten(1) - 50, nowten(2) - 50, 100, 100)

        '基準点の情報取得
        Select Case Kijunten
            Case 0 '左上
                ' Every case takes the lengths as absolute differences. For example, WWxx1 10 and
                ' WWxx2 30 give 20.0, with a centre X of 20.0. If Kijunten is outside 0 to 8, all
                ' four boxes stay as they were.
                TextＸ方向長.Text = Format(Math.Abs(WWxx1 - WWxx2), "0.0")
                TextＹ方向長.Text = Format(Math.Abs(WWyy1 - WWyy2), "0.0")
                TextＸ座標基準.Text = Format((WWxx1 + WWxx2) / 2, "0.0")
                TextＹ座標基準.Text = Format((WWyy1 + WWyy2) / 2, "0.0")
            Case 1 '中上
                TextＸ方向長.Text = Format(Math.Abs(WWxx1 - WWxx2), "0.0")
                TextＹ方向長.Text = Format(Math.Abs(WWyy1 - WWyy2), "0.0")
                TextＸ座標基準.Text = Format((WWxx1 + WWxx2) / 2, "0.0")
                TextＹ座標基準.Text = Format(WWyy2, "0.0")
            Case 2 '右上
                TextＸ方向長.Text = Format(Math.Abs(WWxx1 - WWxx2), "0.0")
                TextＹ方向長.Text = Format(Math.Abs(WWyy1 - WWyy2), "0.0")
                TextＸ座標基準.Text = Format((WWxx1 + WWxx2) / 2, "0.0")
                TextＹ座標基準.Text = Format(WWyy1, "0.0")
            Case 3 '左中
                TextＸ方向長.Text = Format(Math.Abs(WWxx1 - WWxx2), "0.0")
                TextＹ方向長.Text = Format(Math.Abs(WWyy1 - WWyy2), "0.0")
                TextＸ座標基準.Text = Format(WWxx1, "0.0")
                TextＹ座標基準.Text = Format((WWyy1 + WWyy2) / 2, "0.0")
            Case 4 '右中
                TextＸ方向長.Text = Format(Math.Abs(WWxx1 - WWxx2), "0.0")
                TextＹ方向長.Text = Format(Math.Abs(WWyy1 - WWyy2), "0.0")
                TextＸ座標基準.Text = Format(WWxx2, "0.0")
                TextＹ座標基準.Text = Format((WWyy1 + WWyy2) / 2, "0.0")
            Case 5 '左下
                TextＸ方向長.Text = Format(Math.Abs(WWxx1 - WWxx2), "0.0")
                TextＹ方向長.Text = Format(Math.Abs(WWyy1 - WWyy2), "0.0")
                TextＸ座標基準.Text = Format(WWxx2, "0.0")
                TextＹ座標基準.Text = Format(WWyy2, "0.0")
            Case 6 '黒帯番号基準
                TextＸ方向長.Text = Format(Math.Abs(WWxx1 - WWxx2), "0.0")
                TextＹ方向長.Text = Format(Math.Abs(WWyy1 - WWyy2), "0.0")
                ' Takes the corner with the smaller Y value.
                If WWyy2 > WWyy1 Then
                    TextＸ座標基準.Text = Format(WWxx1, "0.0")
                    TextＹ座標基準.Text = Format(WWyy1, "0.0")
                Else
                    TextＸ座標基準.Text = Format(WWxx2, "0.0")
                    TextＹ座標基準.Text = Format(WWyy2, "0.0")
                End If

            Case 7 '左上（ギャッジ指定）
                TextＸ方向長.Text = Format(Math.Abs(WWxx1 - WWxx2), "0.0")
                TextＹ方向長.Text = Format(Math.Abs(WWyy1 - WWyy2), "0.0")
                TextＸ座標基準.Text = Format(WWxx1, "0.0")
                TextＹ座標基準.Text = Format(WWyy1, "0.0")
            Case 8 '右上（ギャッジ指定）
                TextＸ方向長.Text = Format(Math.Abs(WWxx1 - WWxx2), "0.0")
                TextＹ方向長.Text = Format(Math.Abs(WWyy1 - WWyy2), "0.0")
                ' Unlike case 6, this takes the corner with the larger Y value.
                If WWyy2 > WWyy1 Then
                    TextＸ座標基準.Text = Format(WWxx2, "0.0")
                    TextＹ座標基準.Text = Format(WWyy2, "0.0")
                Else
                    TextＸ座標基準.Text = Format(WWxx1, "0.0")
                    TextＹ座標基準.Text = Format(WWyy1, "0.0")
                End If
        End Select

        TextＸ座標オフセット.Text = "0.0"
        TextＹ座標オフセット.Text = "0.0"
        TextＸ方向増減.Text = "0.0"
        TextＹ方向増減.Text = "0.0"
        Text斜め軸増減.Text = "0.0"

        br2.Dispose()
        br2 = New Pen(ColorTranslator.FromOle(RGB(0, 0, 255)))
        ' The point is read back from the formatted text, so the marker lands on the value rounded
        ' to one decimal and then floored.
        nowten(1) = [Int](Val(TextＸ座標基準.Text))
        nowten(2) = [Int](Val(TextＹ座標基準.Text))

        br2.Width = 50
        ' When KaitenChk is True, no new marker is drawn, but the white erase above has still run.
        If KaitenChk = False Then
            gZO.DrawEllipse(br2, nowten(1) - 50, nowten(2) - 50, 100, 100)
        End If
        br2.Dispose()
    End Sub


End Class
