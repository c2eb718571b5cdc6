' Handles the drawing board's key and mouse-move input for interactive placement. While a drag is
' in progress, the mouse-move handler erases the previous rubber-band preview, draws a new one
' through DrawRubberLine, and shows the drag offset in drawing units. DrawRubberLine uses
' ControlPaint's reversible drawing in screen coordinates, so each preview shape must be drawn
' twice: once to show it and once, with the same points and mode flags, to remove it. WorkStyle
' selects the preview shape, and form fields such as ptStart, ptEnd, drawFlag, bDown, ShiftDownChk
' and KakudaiKaisu carry state between the calls. The key handler toggles the Shift axis lock and
' opens or closes the joint ID list.
Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    'マウス移動のイベント処理の変数　その7


    'SHIFTキーを押しながらマウスで入力
    Private Sub main_bord_PreviewKeyDown(ByVal sender As Object, ByVal e As PreviewKeyDownEventArgs) Handles main_bord.PreviewKeyDown
        ' Only arrow keys, Tab, Shift and Ctrl get special handling here; other keys pass through
        ' unchanged.
        Select Case e.KeyCode
            'カーソルキーがおされたときの処理
            Case Keys.Right, Keys.Left, Keys.Up, Keys.Down
                ' Setting IsInputKey makes the board receive these keys as ordinary key events
                ' instead of WinForms using them to move focus between controls.
                e.IsInputKey = True
            Case Keys.Tab
                e.IsInputKey = True
            Case Keys.ShiftKey
                ' Each Shift press flips the axis lock on or off, so it stays in effect after the
                ' key is released. Only WorkStyle 0 allows it; in any other mode a Shift press
                ' clears the lock and hides its label.
                If WorkStyle = 0 Then
                    If ShiftDownChk = True Then
                        ShiftDownChk = False
                        Label水平垂直.Visible = False
                    Else
                        ShiftDownChk = True
                        Label水平垂直.Visible = True
                    End If
                Else
                    ShiftDownChk = False
                    Label水平垂直.Visible = False
                End If
            Case Keys.ControlKey
                ' Ctrl acts only while the combo is shown, and each press opens or closes its
                ' drop-down list.
                If Combo接合部ＩＤ一覧.Visible = True Then
                    If Combo接合部ＩＤ一覧.DroppedDown = True Then
                        Combo接合部ＩＤ一覧.DroppedDown = False
                    Else
                        Combo接合部ＩＤ一覧.DroppedDown = True
                    End If
                End If
        End Select

    End Sub

    Private Sub DrawRubberLine(ByVal pt1 As Point, ByVal pt2 As Point)
        Dim i As Integer
        Dim rect As Rectangle
        Dim Cos As Object
        Dim ptRet(1) As Point
        Dim H2 As Object, V As Object
        Dim bairitu_p As Single


        '拡大率を求める。
        bairitu_p = 0
        ' Maps HyojiKakudairitu levels 1 to 5 to factors 1, 1.25, 1.5, 1.75 and 2. Any other value
        ' leaves the factor at 0, which scales every point below to the screen origin.
        If HyojiKakudairitu = 1 Then
            bairitu_p = 1
        ElseIf HyojiKakudairitu = 2 Then
            bairitu_p = 1.25
        ElseIf HyojiKakudairitu = 3 Then
            bairitu_p = 1.5
        ElseIf HyojiKakudairitu = 4 Then
            bairitu_p = 1.75
        ElseIf HyojiKakudairitu = 5 Then
            bairitu_p = 2
        End If

        'スクリーン座標に変換
        pt1 = main_bord.PointToScreen(pt1)
        pt2 = main_bord.PointToScreen(pt2)


        ' Scaling is applied after the screen conversion, so the whole screen position is
        ' multiplied. For example, client (100,50) on a board whose corner is at screen (300,250)
        ' becomes (400,300), and at level 3 it ends as (600,450).
        pt1.X = CInt(pt1.X * bairitu_p)
        pt1.Y = CInt(pt1.Y * bairitu_p)
        pt2.X = CInt(pt2.X * bairitu_p)
        pt2.Y = CInt(pt2.Y * bairitu_p)


        ' These are the plain line modes. The range stops below 18 so that WorkStyle 18 reaches
        ' its own branch further down.
        If WorkStyle = 0 Or WorkStyle = 6 Or (WorkStyle >= 8 And WorkStyle < 18) Or WorkStyle = 20 Or WorkStyle = 28 _
        Or WorkStyle = 29 Or WorkStyle = 34 Or (WorkStyle > 39 And WorkStyle < 60) Or WorkStyle = 37 _
        Or WorkStyle = 36 Or WorkStyle = 69 Or WorkStyle = 111 Then '線
            ' A reversible line inverts the pixels it covers, so drawing the same line again
            ' restores the screen. The mouse-move handler relies on this to erase the previous
            ' preview.
            ControlPaint.DrawReversibleLine(pt1, pt2, Color.Aqua)
        ElseIf WorkStyle = 7 Then '矩形
            ' ptTotyu is a stored field rather than a parameter, so it is scaled only on the first
            ' call while KakudaiKaisu is 0. Setting the flag to 1 keeps later calls, including the
            ' erasing ones, from multiplying the same point again.
            If KakudaiKaisu = 0 Then

                ptTotyu.X = ptTotyu.X * bairitu_p
                ptTotyu.Y = ptTotyu.Y * bairitu_p


            End If
            KakudaiKaisu = 1

            ControlPaint.DrawReversibleLine(pt1, pt2, Color.Aqua)
            ' When Sankaku is 1, a second edge is drawn from ptTotyu to the cursor.
            If Sankaku = 1 Then
                ControlPaint.DrawReversibleLine(ptTotyu, pt2, Color.Aqua)
            End If
        ElseIf WorkStyle = 2 Or WorkStyle = 3 Or WorkStyle = 112 Or WorkStyle = 300 Then '吹きだし　連続吹きだし
            Dim rect0 As Rectangle
            ' The frame is rebuilt from the top-left corner and absolute sizes, so a drag in any
            ' direction works. For example, pt1 (300,200) and pt2 (100,250) give X=100, Y=200,
            ' Width=200 and Height=50.
            If pt1.X < pt2.X Then
                rect0.X = pt1.X
            Else
                rect0.X = pt2.X
            End If
            If pt1.Y < pt2.Y Then
                rect0.Y = pt1.Y
            Else
                rect0.Y = pt2.Y
            End If
            rect0.Width = Math.Abs(pt1.X - pt2.X)
            rect0.Height = Math.Abs(pt1.Y - pt2.Y)
            ControlPaint.DrawReversibleFrame(rect0, Color.Aqua, FrameStyle.Thick)
        ElseIf WorkStyle = 4 Or WorkStyle = 5 Then
            ' A held mouse button previews a frame; otherwise a line is drawn.
            If bDown Then
                Dim rect0 As Rectangle
                If pt1.X < pt2.X Then
                    rect0.X = pt1.X
                Else
                    rect0.X = pt2.X
                End If
                If pt1.Y < pt2.Y Then
                    rect0.Y = pt1.Y
                Else
                    rect0.Y = pt2.Y
                End If
                rect0.Width = Math.Abs(pt1.X - pt2.X)
                rect0.Height = Math.Abs(pt1.Y - pt2.Y)
                ControlPaint.DrawReversibleFrame(rect0, Color.Aqua, FrameStyle.Thick)
            Else
                ControlPaint.DrawReversibleLine(pt1, pt2, Color.Aqua)
            End If
        ElseIf WorkStyle = 18 Then '複写　往復等
            ' Both stored copy points are scaled once, under the same KakudaiKaisu guard, and each
            ' is joined to the cursor by its own line.
            If KakudaiKaisu = 0 Then

                ptHukusya1.X = ptHukusya1.X * bairitu_p
                ptHukusya1.Y = ptHukusya1.Y * bairitu_p
                ptHukusya2.X = ptHukusya2.X * bairitu_p
                ptHukusya2.Y = ptHukusya2.Y * bairitu_p

            End If
            KakudaiKaisu = 1

            ControlPaint.DrawReversibleLine(ptHukusya1, pt2, Color.Aqua)
            ControlPaint.DrawReversibleLine(ptHukusya2, pt2, Color.Aqua)
        ElseIf WorkStyle = 25 Or WorkStyle = 26 Or WorkStyle = 27 Or WorkStyle = 30 Then
            ' In these modes a preview is drawn only when WorkSentakuSyile is 11; otherwise
            ' nothing is drawn.
            If WorkSentakuSyile = 11 Then
                '矩形
                If KakudaiKaisu = 0 Then

                    ptTotyu.X = ptTotyu.X * bairitu_p
                    ptTotyu.Y = ptTotyu.Y * bairitu_p

                End If
                KakudaiKaisu = 1
                ControlPaint.DrawReversibleLine(pt1, pt2, Color.Aqua)
                If Sankaku = 1 Then
                    ControlPaint.DrawReversibleLine(ptTotyu, pt2, Color.Aqua)
                End If
            End If
        ElseIf WorkStyle = 19 Then '符号
            ' Fills a square with side 200 × scaleFactor × factor, centred on ptSakuzu(0) offset
            ' by the cursor. With scaleFactor 0.5 and factor 1, the square is 100 pixels wide and
            ' starts 50 pixels left of and above the centre.
            If WorkSentakuSyile <> 3 Then Exit Sub
            ptAAA(0) = ptSakuzu(0) + pt2
            rect.X = ptAAA(0).X - (100 * scaleFactor * bairitu_p)
            rect.Y = ptAAA(0).Y - (100 * scaleFactor * bairitu_p)
            rect.Width = (200 * scaleFactor * bairitu_p)
            rect.Height = (200 * scaleFactor * bairitu_p)
            ControlPaint.FillReversibleRectangle(rect, Color.Aqua)
        ElseIf WorkStyle = 32 Then '寸法
            ' The stored segment ends are moved with the cursor, so the previewed line keeps its
            ' shape and follows pt2.
            ptAAA(0) = ptSakuzu(0) + pt2
            ptAAA(1) = ptSakuzu(1) + pt2
            ControlPaint.DrawReversibleLine(ptAAA(0), ptAAA(1), Color.Aqua)
        ElseIf WorkStyle = 110 Then  '中間ＧＬ
            If bDown Then
                Dim rect0 As Rectangle
                If pt1.X < pt2.X Then
                    rect0.X = pt1.X
                Else
                    rect0.X = pt2.X
                End If
                If pt1.Y < pt2.Y Then
                    rect0.Y = pt1.Y
                Else
                    rect0.Y = pt2.Y
                End If
                rect0.Width = Math.Abs(pt1.X - pt2.X)
                rect0.Height = Math.Abs(pt1.Y - pt2.Y)
                ControlPaint.DrawReversibleFrame(rect0, Color.Aqua, FrameStyle.Thick)
            Else
                ControlPaint.DrawReversibleLine(pt1, pt2, Color.Aqua)
                ' Item i uses the ptSakuzu ends 2i and 2i+1, while its type flag is read from row
                ' i+1 of ItijiData. A count of 0 draws only the line to the cursor.
                For i = 0 To ItijiDataCount - 1
                    ptAAA(i * 2) = ptSakuzu(i * 2) + pt2
                    ptAAA(i * 2 + 1) = ptSakuzu(i * 2 + 1) + pt2
                    If ItijiData(i + 1, 0) = 1 Then
                        ControlPaint.DrawReversibleLine(ptAAA(i * 2), ptAAA(i * 2 + 1), Color.Aqua)
                    Else
                        ' For a vertical segment, the band is 80 × scaleFactor wide and is centred
                        ' on the segment. When the second end is lower, the band also runs 80 ×
                        ' scaleFactor past each end.
                        If ptAAA(i * 2).X = ptAAA(i * 2 + 1).X Then
                            rect.X = ptAAA(i * 2).X - (40 * scaleFactor)
                            rect.Y = ptAAA(i * 2).Y - (80 * scaleFactor)
                            rect.Width = (40 * 2 * scaleFactor)
                            rect.Height = ptAAA(i * 2 + 1).Y - ptAAA(i * 2).Y + (80 * 2 * scaleFactor)
                            ControlPaint.FillReversibleRectangle(rect, Color.Aqua)
                        ElseIf ptAAA(i * 2).Y = ptAAA(i * 2 + 1).Y Then
                            rect.X = ptAAA(i * 2).X + (80 * scaleFactor)
                            rect.Y = ptAAA(i * 2).Y - (40 * scaleFactor)
                            rect.Width = ptAAA(i * 2 + 1).X - ptAAA(i * 2).X - (80 * 2 * scaleFactor)
                            rect.Height = (40 * 2 * scaleFactor)
                            ControlPaint.FillReversibleRectangle(rect, Color.Aqua)
                        Else
                            ' For a diagonal segment, (V·Cos, −H2·Cos) is perpendicular to the
                            ' segment and 40 units long, and the two lines are offset to either
                            ' side by that vector times scaleFactor. For example, H2=−30 and V=−40
                            ' give a length of 50 and Cos=0.8, so the offset is (−32, 24) ×
                            ' scaleFactor.
                            H2 = ptAAA(i * 2).X - ptAAA(i * 2 + 1).X
                            V = ptAAA(i * 2).Y - ptAAA(i * 2 + 1).Y
                            Cos = 40 / Math.Sqrt(H2 ^ 2 + V ^ 2)
                            ptRet(0).X = ptAAA(i * 2).X + (V * Cos * scaleFactor)
                            ptRet(0).Y = ptAAA(i * 2).Y - (H2 * Cos * scaleFactor)
                            ptRet(1).X = ptAAA(i * 2 + 1).X + (V * Cos * scaleFactor)
                            ptRet(1).Y = ptAAA(i * 2 + 1).Y - (H2 * Cos * scaleFactor)
                            ControlPaint.DrawReversibleLine(ptRet(0), ptRet(1), Color.Aqua)
                            ptRet(0).X = ptAAA(i * 2).X - (V * Cos * scaleFactor)
                            ptRet(0).Y = ptAAA(i * 2).Y + (H2 * Cos * scaleFactor)
                            ptRet(1).X = ptAAA(i * 2 + 1).X - (V * Cos * scaleFactor)
                            ptRet(1).Y = ptAAA(i * 2 + 1).Y + (H2 * Cos * scaleFactor)
                            ControlPaint.DrawReversibleLine(ptRet(0), ptRet(1), Color.Aqua)
                        End If
                        ' Every non-line item also gets filled squares of side 160 × scaleFactor
                        ' centred on both of its ends.
                        rect.X = ptAAA(i * 2).X - (80 * scaleFactor)
                        rect.Y = ptAAA(i * 2).Y - (80 * scaleFactor)
                        rect.Width = (80 * 2 * scaleFactor)
                        rect.Height = (80 * 2 * scaleFactor)
                        ControlPaint.FillReversibleRectangle(rect, Color.Aqua)
                        rect.X = ptAAA(i * 2 + 1).X - (80 * scaleFactor)
                        rect.Y = ptAAA(i * 2 + 1).Y - (80 * scaleFactor)
                        rect.Width = (80 * 2 * scaleFactor)
                        rect.Height = (80 * 2 * scaleFactor)
                        ControlPaint.FillReversibleRectangle(rect, Color.Aqua)
                    End If
                Next
            End If
        End If
    End Sub


    Private Sub main_bord_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles main_bord.MouseMove
        Dim X As Integer, Y As Integer, X1 As Integer, Y1 As Integer  '座標値
        Dim X2 As Object, Y2 As Object

        ' The previous Graphics is disposed before it is replaced, so only one board Graphics is
        ' held at a time. The new one receives the current size and origin transform.
        If gMove IsNot Nothing Then gMove.Dispose()
        gMove = main_bord.CreateGraphics


        ' The origin is placed at the board centre, shifted by the GentenX and GentenY fractions
        ' of its size. Y is negated so that drawing units increase upward.
        X1 = main_bord.Width
        Y1 = main_bord.Height
        '原点位置を設定します
        gMove.TranslateTransform(CSng(X1 / 2 + X1 * GentenX), CSng(Y1 / 2 + Y1 * GentenY))
        '縮尺を調整します
        gMove.ScaleTransform(CSng(scaleFactor), CSng(-scaleFactor))
        '中心座標を求めます
        X1 = Int(X1 / scaleFactor)
        Y1 = Int(Y1 / scaleFactor)
        ' These values undo that transform for the mouse position. For a board of 800×600 with
        ' scaleFactor 2 and both Genten values 0: X=−200 and Y=150, so the mouse at (100,60) maps
        ' to (−150,120). Applying the transform to that point gives back (100,60).
        X = Int((-X1) / 2 - X1 * GentenX)
        Y = Int(Y1 / 2 + Y1 * GentenY)
        X2 = e.X
        Y2 = e.Y
        '座標変換
        X2 = X2 / scaleFactor
        Y2 = Y2 / scaleFactor
        X2 = X2 + X
        Y2 = Y - Y2

        ' Unlike DrawRubberLine, this range includes WorkStyle 18. Its preview is drawn by the
        ' copy branch there, because of that function's own mode test.
        If WorkStyle = 0 Or WorkStyle = 6 Or (WorkStyle >= 8 And WorkStyle < 19) Or WorkStyle = 20 Or WorkStyle = 28 _
         Or WorkStyle = 29 Or WorkStyle = 34 Or (WorkStyle > 39 And WorkStyle < 60) Or WorkStyle = 37 Or WorkStyle = 36 _
         Or WorkStyle = 69 Or WorkStyle = 111 Then '線
            ' Nothing is drawn unless a drag has started.
            If drawFlag = False Then Exit Sub
            ' Redrawing the old end erases the last preview, but only while ptEnd.X differs from
            ' −500000. The erase reproduces the earlier shape only if bDown, WorkStyle and the
            ' other flags DrawRubberLine reads are unchanged since that shape was drawn.
            If ptEnd.X <> -500000 Then
                DrawRubberLine(ptStart, ptEnd)
            End If
            ptEnd.X = e.X
            ptEnd.Y = e.Y
            ' With the Shift lock on, the smaller offset is snapped to zero. A drag of (10,30)
            ' becomes vertical, and ties also become vertical.
            If ShiftDownChk Then
                If Math.Abs(ptStart.X - ptEnd.X) <= Math.Abs(ptStart.Y - ptEnd.Y) Then
                    ptEnd.X = ptStart.X
                Else
                    ptEnd.Y = ptStart.Y
                End If
            End If
            DrawRubberLine(ptStart, ptEnd)
            ' In WorkStyle 18 the offset labels are left as they are.
            If WorkStyle = 18 Then
            Else
                ' Offsets are shown in drawing units, truncated to one decimal. With scaleFactor
                ' 2, a 37-pixel drag shows 18.5. The Y sign is flipped so that upward movement
                ' reads as positive.
                LabelＸ座標D.Text = Fix(((ptEnd.X - ptStart.X) * 10) / scaleFactor) / 10
                LabelＹ座標D.ForeColor = Color.Black
                LabelＹ座標D.Text = Fix(((ptStart.Y - ptEnd.Y) * 10) / scaleFactor) / 10
            End If

        ElseIf WorkStyle = 7 Then '矩形
            If drawFlag = False Then Exit Sub
            If ptEnd.X <> -500000 Then
                DrawRubberLine(ptStart, ptEnd)
            End If
            ptEnd.X = e.X
            ptEnd.Y = e.Y

            If ShiftDownChk Then
                If Math.Abs(ptStart.X - ptEnd.X) <= Math.Abs(ptStart.Y - ptEnd.Y) Then
                    ptEnd.X = ptStart.X
                Else
                    ptEnd.Y = ptStart.Y
                End If
            End If
            DrawRubberLine(ptStart, ptEnd)
            LabelＸ座標D.Text = Fix(((ptEnd.X - ptStart.X) * 10) / scaleFactor) / 10
            LabelＹ座標D.ForeColor = Color.Black
            LabelＹ座標D.Text = Fix(((ptStart.Y - ptEnd.Y) * 10) / scaleFactor) / 10
        ElseIf WorkStyle = 2 Or WorkStyle = 3 Or WorkStyle = 300 Then '吹きだし
            If drawFlag = False Then Exit Sub
            ' Speech-bubble mode 2 previews only while the button is held. Modes 3 and 300 preview
            ' whenever a drag is active.
            If WorkStyle = 2 And bDown = False Then Exit Sub
            If ptEnd.X <> -500000 Then
                DrawRubberLine(ptStart, ptEnd)
            End If
            ptEnd.X = e.X
            ptEnd.Y = e.Y
            DrawRubberLine(ptStart, ptEnd)
            LabelＸ座標D.Text = Fix(((ptEnd.X - ptStart.X) * 10) / scaleFactor) / 10
            LabelＹ座標D.ForeColor = Color.Black
            LabelＹ座標D.Text = Fix(((ptStart.Y - ptEnd.Y) * 10) / scaleFactor) / 10
            ' In mode 2, DrawstyleChk records whether the cursor is above the start point, since
            ' screen Y grows downward. Modes 3 and 300 always clear it.
            If WorkStyle = 2 Then
                If ptStart.Y <= e.Y Then
                    DrawstyleChk = False
                Else
                    DrawstyleChk = True
                End If
            ElseIf WorkStyle = 3 Or WorkStyle = 300 Then
                DrawstyleChk = False
            End If
        ElseIf WorkStyle = 112 Then '同一パネル同一レイヤ
            ' Mode 112 previews only when IdoHukusyaChk is False.
            If IdoHukusyaChk = False Then
                If drawFlag = False Then Exit Sub
                If ptEnd.X <> -500000 Then
                    DrawRubberLine(ptStart, ptEnd)
                End If
                ptEnd.X = e.X
                ptEnd.Y = e.Y
                DrawRubberLine(ptStart, ptEnd)
                LabelＸ座標D.Text = Fix(((ptEnd.X - ptStart.X) * 10) / scaleFactor) / 10
                LabelＹ座標D.ForeColor = Color.Black
                LabelＹ座標D.Text = Fix(((ptStart.Y - ptEnd.Y) * 10) / scaleFactor) / 10
                DrawstyleChk = False
            End If
        ElseIf WorkStyle = 4 Or WorkStyle = 5 Then '連続吹きだし  単文字列
            ' When IdoHukusyaChk is off, a held button is required, DrawRubberLine draws a frame,
            ' and the labels are not updated. When it is on, a line is previewed and the offset is
            ' shown.
            If IdoHukusyaChk = False Then
                If drawFlag = False Then Exit Sub
                If bDown = False Then Exit Sub
                If ptEnd.X <> -500000 Then
                    DrawRubberLine(ptStart, ptEnd)
                End If
                ptEnd.X = e.X
                ptEnd.Y = e.Y
                DrawRubberLine(ptStart, ptEnd)
                DrawstyleChk = False
            Else
                If drawFlag = False Then Exit Sub
                If ptEnd.X <> -500000 Then
                    DrawRubberLine(ptStart, ptEnd)
                End If
                ptEnd.X = e.X
                ptEnd.Y = e.Y
                DrawRubberLine(ptStart, ptEnd)
                LabelＸ座標D.Text = Fix(((ptEnd.X - ptStart.X) * 10) / scaleFactor) / 10
                LabelＹ座標D.ForeColor = Color.Black
                LabelＹ座標D.Text = Fix(((ptStart.Y - ptEnd.Y) * 10) / scaleFactor) / 10
            End If
        ElseIf WorkStyle = 25 Or WorkStyle = 26 Or WorkStyle = 27 Or WorkStyle = 30 Then
            If WorkSentakuSyile = 11 Then
                If drawFlag = False Then Exit Sub
                If ptEnd.X <> -500000 Then
                    DrawRubberLine(ptStart, ptEnd)
                End If
                ptEnd.X = e.X
                ptEnd.Y = e.Y
                DrawRubberLine(ptStart, ptEnd)
            End If
        ElseIf WorkStyle = 32 Then '寸法
            If drawFlag = False Then Exit Sub
            If ptEnd.X <> -500000 Then
                DrawRubberLine(ptStart, ptEnd)
            End If
            ptEnd.X = e.X
            ptEnd.Y = e.Y
            DrawRubberLine(ptStart, ptEnd)
        ElseIf WorkSentakuSyile = 3 And WorkStyle = 19 Then
            If drawFlag = False Then Exit Sub
            If ptEnd.X <> -500000 Then
                DrawRubberLine(ptStart, ptEnd)
            End If
            ptEnd.X = e.X
            ptEnd.Y = e.Y
            DrawRubberLine(ptStart, ptEnd)
            ' This branch also keeps drawFlag set after each move.
            drawFlag = True
        ElseIf WorkStyle = 110 Then  '中間ＧＬ
            If IdoHukusyaChk = False Then
                If drawFlag = False Then Exit Sub
                If bDown = False Then Exit Sub
                If ptEnd.X <> -500000 Then
                    DrawRubberLine(ptStart, ptEnd)
                End If
                ptEnd.X = e.X
                ptEnd.Y = e.Y
                DrawRubberLine(ptStart, ptEnd)
                ' As in mode 2, DrawstyleChk is True only when the cursor is above the start
                ' point.
                If ptStart.Y <= e.Y Then
                    DrawstyleChk = False
                Else
                    DrawstyleChk = True
                End If
            Else
                If drawFlag = False Then Exit Sub
                If ptEnd.X <> -500000 Then
                    DrawRubberLine(ptStart, ptEnd)
                End If
                ptEnd.X = e.X
                ptEnd.Y = e.Y

                ' Only this move branch of mode 110 applies the Shift axis lock.
                If ShiftDownChk Then
                    If Math.Abs(ptStart.X - ptEnd.X) <= Math.Abs(ptStart.Y - ptEnd.Y) Then
                        ptEnd.X = ptStart.X
                    Else
                        ptEnd.Y = ptStart.Y
                    End If
                End If


                DrawRubberLine(ptStart, ptEnd)
                LabelＸ座標D.Text = Fix(((ptEnd.X - ptStart.X) * 10) / scaleFactor) / 10
                LabelＹ座標D.ForeColor = Color.Black
                LabelＹ座標D.Text = Fix(((ptStart.Y - ptEnd.Y) * 10) / scaleFactor) / 10
            End If
        End If
    End Sub
End Class
