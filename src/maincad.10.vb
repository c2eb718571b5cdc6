' Handles one set of view toolbar buttons for the drawing board: redisplay, back, standard view,
' the two zoom steps, the 700% zoom and the four pan moves, all through one Click handler that
' branches on the button's Tag. Zoom and standard view change scaleFactor and rebuild the world
' extent w, h and the top-left world origin sapx, sapy. They then re-project the in-progress input
' points (ptStart, ptTotyu, ptSakuzu) so that unfinished input keeps its world position. Panning
' moves GentenX or GentenY by a tenth of the view and shifts those screen points by a tenth of the
' board. Branches that do not exit early park ptEnd far off the board and call GamenSaihyoji to
' redraw; Option Strict Off is what allows sender.tag to be read late-bound.
Option Strict Off
Option Explicit On
Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    '**クリックイベント
    Private Sub ToolStripグループ２_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
        ToolStrip再表示.Click, ToolStrip戻る.Click, ToolStrip標準.Click, ToolStrip拡大１.Click, ToolStrip縮小.Click, ToolStrip拡大２.Click, ToolStrip上移動.Click, ToolStrip下移動.Click, ToolStrip左移動.Click, ToolStrip右移動.Click
        ' Intw and Inth hold the world coordinates of ptStart under the view as it was before this
        ' click.
        Dim Intw As Single
        Dim Inth As Single
        Dim zss As Double

        ' The scale before the click is kept so that a zoom step that leaves the allowed range can
        ' be rolled back without a redraw.
        zss = scaleFactor          '20201220

        Intw = 0 : Inth = 0

        Dim sapx As Integer
        Dim sapy As Integer
        ' sapx and sapy are the world coordinates of the board's left and top edges. They are
        ' built from the w and h left by the previous view. For example, a board 800 wide at scale
        ' 0.04 gives w = 20000, and with GentenX = 0 this gives sapx = -10000.
        sapx = Int(-w / 2 - w * GentenX)
        sapy = Int(h / 2 + h * GentenY)
        ' Screen X maps to world X as X / scale + sapx, and screen Y is negated because world Y
        ' grows upward. This is computed before any branch changes the scale. In the example
        ' above, ptStart.X = 400 gives Intw = 10000 - 10000 = 0.
        Intw = ptStart.X / scaleFactor + sapx
        Inth = -ptStart.Y / scaleFactor + sapy

        ' Each button is identified only by its Tag. Tags 5 to 14 are handled, and any other value
        ' leaves without redrawing.
        Select Case sender.tag
            Case 5
                Cursor.Current = Cursors.WaitCursor
            ' Back delegates entirely to 前に戻る and skips the redraw at the end of this handler.
            Case 6 '戻る
                前に戻る()
                Exit Sub
            Case 7 '標準
                Cursor.Current = Cursors.WaitCursor
                ' The standard scale is linear in HyojunBairitu. For example, HyojunBairitu = 3
                ' gives 3 * 0.005 + 0.023 = 0.038. The pan offsets are also cleared, so the view
                ' is centred on the world origin again.
                scaleFactor = HyojunBairitu * 0.005 + 0.023
                GentenX = 0
                GentenY = 0
                w = main_bord.Width
                h = main_bord.Height
                ' w and h become the board's size in world units at the new scale, and sapx and
                ' sapy are rebuilt from them before any point is re-projected.
                w = Int(w / scaleFactor)
                h = Int(h / scaleFactor)
                sapx = Int(-w / 2 - w * GentenX)
                sapy = Int(h / 2 + h * GentenY)
                ' Points are re-projected only while drawFlag is set. Without this, a pending
                ' input would stay at its old screen pixels and drift away from its world
                ' position.
                If drawFlag Then
                    If WorkStyle = 7 Then
                        If Sankaku = 0 Then
                            ' With Sankaku = 0, ptStart and ptTotyu both sit on triangle vertex 0.
                            ' ptTotyu is then converted to screen coordinates, while ptStart stays
                            ' in board client coordinates.
                            ptStart.X = (SankakuX(0) - sapx) * scaleFactor
                            ptStart.Y = (sapy - SankakuY(0)) * scaleFactor
                            ptTotyu.X = (SankakuX(0) - sapx) * scaleFactor
                            ptTotyu.Y = (sapy - SankakuY(0)) * scaleFactor
                            ptTotyu = main_bord.PointToScreen(ptTotyu)
                        ElseIf Sankaku = 1 Then
                            ' With Sankaku = 1, ptTotyu stays on vertex 0 in screen coordinates
                            ' and ptStart moves to vertex 1 in client coordinates.
                            ptTotyu.X = (SankakuX(0) - sapx) * scaleFactor
                            ptTotyu.Y = (sapy - SankakuY(0)) * scaleFactor
                            ptTotyu = main_bord.PointToScreen(ptTotyu)
                            ptStart.X = (SankakuX(1) - sapx) * scaleFactor
                            ptStart.Y = (sapy - SankakuY(1)) * scaleFactor
                        End If
                    ElseIf WorkStyle = 5 Or WorkStyle = 6 Then
                        If WorkSentakuSyile = 0 Or WorkSentakuSyile = 13 Then
                            ' These two selection styles rebuild four rows of ItijiData when
                            ' SutiNyurokuData(16) is 0, and three rows otherwise.
                            If SutiNyurokuData(16) = 0 Then
                                ' Each ItijiData row holds two endpoints as text, read with Val
                                ' and offset by PX1 and PY1 rather than by sapx and sapy. Row k
                                ' fills ptSakuzu(2k-2) and ptSakuzu(2k-1), so row 1 fills 0 and 1
                                ' and row 4 fills 6 and 7. Int floors the scaled value before Y is
                                ' negated.
                                For k As Integer = 1 To 4
                                    '1
                                    ptSakuzu(k * 2 - 2).X = Int((Val(ItijiData(k, 1)) - PX1) * scaleFactor)
                                    ptSakuzu(k * 2 - 2).Y = -(Int((Val(ItijiData(k, 2)) - PY1) * scaleFactor))
                                    '2
                                    ptSakuzu(k * 2 - 1).X = Int((Val(ItijiData(k, 3)) - PX1) * scaleFactor)
                                    ptSakuzu(k * 2 - 1).Y = -(Int((Val(ItijiData(k, 4)) - PY1) * scaleFactor))
                                Next
                            Else
                                For j As Integer = 1 To 3
                                    '1
                                    ptSakuzu(j * 2 - 2).X = Int((Val(ItijiData(j, 1)) - PX1) * scaleFactor)
                                    ptSakuzu(j * 2 - 2).Y = -(Int((Val(ItijiData(j, 2)) - PY1) * scaleFactor))
                                    '2
                                    ptSakuzu(j * 2 - 1).X = Int((Val(ItijiData(j, 3)) - PX1) * scaleFactor)
                                    ptSakuzu(j * 2 - 1).Y = -(Int((Val(ItijiData(j, 4)) - PY1) * scaleFactor))
                                Next
                            End If
                        Else
                            ' All other selection styles rebuild ItijiDataCount rows. A count of 0
                            ' leaves ptSakuzu unchanged.
                            For k As Integer = 1 To ItijiDataCount
                                '1
                                ptSakuzu(k * 2 - 2).X = Int((Val(ItijiData(k, 1)) - PX1) * scaleFactor)
                                ptSakuzu(k * 2 - 2).Y = -(Int((Val(ItijiData(k, 2)) - PY1) * scaleFactor))
                                '2
                                ptSakuzu(k * 2 - 1).X = Int((Val(ItijiData(k, 3)) - PX1) * scaleFactor)
                                ptSakuzu(k * 2 - 1).Y = -(Int((Val(ItijiData(k, 4)) - PY1) * scaleFactor))
                            Next
                        End If
                        ' ptStart returns to the same world point at the new scale. For example,
                        ' at scale 0.045 on an 800-wide board, w = 17777 and sapx = -8889, so Intw
                        ' = 0 gives (0 + 8889) * 0.045 ≈ 400, the pixel it had before.
                        ptStart.X = (Intw - sapx) * scaleFactor
                        ptStart.Y = (sapy - Inth) * scaleFactor
                    ElseIf WorkStyle = 18 Then

                    ElseIf WorkStyle = 31 Or TakakuNyurokuChk Then
                        '（起点を移動）   5.28  20151206
                        ptTotyu.X = (TakakuX(1) - sapx) * scaleFactor
                        ' For WorkStyle 31 or a polygon being entered, ptTotyu follows polygon
                        ' vertex 1 and is converted to screen coordinates. KakudaiKaisu is cleared
                        ' at the same time.
                        ptTotyu.Y = (sapy - TakakuY(1)) * scaleFactor
                        ptTotyu = main_bord.PointToScreen(ptTotyu)
                        KakudaiKaisu = 0
                        ' For WorkStyle 31 and for a polygon in progress (TakakuNyurokuChk), ptStart
                        ' follows the vertex at TakakuCount - 1, so TakakuCount must be at least 1.
                        ptStart.X = (TakakuX(TakakuCount - 1) - sapx) * scaleFactor
                        ptStart.Y = (sapy - TakakuY(TakakuCount - 1)) * scaleFactor
                    Else
                        ' Any other work style only keeps ptStart on its world point. WorkStyle 18
                        ' moves nothing.
                        ptStart.X = (Intw - sapx) * scaleFactor
                        ptStart.Y = (sapy - Inth) * scaleFactor
                    End If
                End If
                ' Standard view re-enables the 700% zoom button, which can be disabled elsewhere.
                ToolStrip拡大２.Enabled = True

                '＋　クリックの場合の処理
            Case 8
                Cursor.Current = Cursors.WaitCursor
                ' IdoKakuninCHK reverses the direction of this button. When it is set, the button
                ' adds 0.005 to the scale. When it is clear, the button subtracts 0.005.
                If IdoKakuninCHK Then
                    scaleFactor = scaleFactor + 0.005F
                    ' The scale stays within 0.01 to 0.08. For example, 0.078 + 0.005 = 0.083 is
                    ' rejected, the saved scale is restored and nothing is redrawn.
                    If scaleFactor > 0.08 Then
                        scaleFactor = zss  '20201220
                        Exit Sub
                    End If
                Else
                    scaleFactor = scaleFactor - 0.005F
                    If scaleFactor < 0.01 Then
                        scaleFactor = zss   '20201220
                        Exit Sub
                    End If
                End If
                ' The re-projection matches the standard view, except that GentenX and GentenY are
                ' kept, so the pan position survives the zoom.
                If drawFlag Then
                    w = main_bord.Width
                    h = main_bord.Height
                    w = Int(w / scaleFactor)
                    h = Int(h / scaleFactor)
                    sapx = Int(-w / 2 - w * GentenX)
                    sapy = Int(h / 2 + h * GentenY)
                    If WorkStyle = 7 Then
                        If Sankaku = 0 Then
                            ptStart.X = (SankakuX(0) - sapx) * scaleFactor
                            ptStart.Y = (sapy - SankakuY(0)) * scaleFactor
                            ptTotyu.X = (SankakuX(0) - sapx) * scaleFactor
                            ptTotyu.Y = (sapy - SankakuY(0)) * scaleFactor
                            ptTotyu = main_bord.PointToScreen(ptTotyu)
                        ElseIf Sankaku = 1 Then
                            ptTotyu.X = (SankakuX(0) - sapx) * scaleFactor
                            ptTotyu.Y = (sapy - SankakuY(0)) * scaleFactor
                            ptTotyu = main_bord.PointToScreen(ptTotyu)
                            ptStart.X = (SankakuX(1) - sapx) * scaleFactor
                            ptStart.Y = (sapy - SankakuY(1)) * scaleFactor
                        End If
                    ElseIf WorkStyle = 5 Or WorkStyle = 6 Then
                        If WorkSentakuSyile = 0 Or WorkSentakuSyile = 13 Then
                            If SutiNyurokuData(16) = 0 Then
                                For k As Integer = 1 To 4
                                    '1
                                    ptSakuzu(k * 2 - 2).X = Int((Val(ItijiData(k, 1)) - PX1) * scaleFactor)
                                    ptSakuzu(k * 2 - 2).Y = -(Int((Val(ItijiData(k, 2)) - PY1) * scaleFactor))
                                    '2
                                    ptSakuzu(k * 2 - 1).X = Int((Val(ItijiData(k, 3)) - PX1) * scaleFactor)
                                    ptSakuzu(k * 2 - 1).Y = -(Int((Val(ItijiData(k, 4)) - PY1) * scaleFactor))
                                Next
                            Else
                                For k As Integer = 1 To 3
                                    '1
                                    ptSakuzu(k * 2 - 2).X = Int((Val(ItijiData(k, 1)) - PX1) * scaleFactor)
                                    ptSakuzu(k * 2 - 2).Y = -(Int((Val(ItijiData(k, 2)) - PY1) * scaleFactor))
                                    '2
                                    ptSakuzu(k * 2 - 1).X = Int((Val(ItijiData(k, 3)) - PX1) * scaleFactor)
                                    ptSakuzu(k * 2 - 1).Y = -(Int((Val(ItijiData(k, 4)) - PY1) * scaleFactor))
                                Next
                            End If
                        Else
                            For k As Integer = 1 To ItijiDataCount
                                '1
                                ptSakuzu(k * 2 - 2).X = Int((Val(ItijiData(k, 1)) - PX1) * scaleFactor)
                                ptSakuzu(k * 2 - 2).Y = -(Int((Val(ItijiData(k, 2)) - PY1) * scaleFactor))
                                '2
                                ptSakuzu(k * 2 - 1).X = Int((Val(ItijiData(k, 3)) - PX1) * scaleFactor)
                                ptSakuzu(k * 2 - 1).Y = -(Int((Val(ItijiData(k, 4)) - PY1) * scaleFactor))
                            Next
                        End If
                        ptStart.X = (Intw - sapx) * scaleFactor
                        ptStart.Y = (sapy - Inth) * scaleFactor
                    ElseIf WorkStyle = 18 Then

                    ElseIf WorkStyle = 31 Or TakakuNyurokuChk Then
                        '（起点を移動）   5.28  20151206
                        ptTotyu.X = (TakakuX(1) - sapx) * scaleFactor
                        ptTotyu.Y = (sapy - TakakuY(1)) * scaleFactor
                        ptTotyu = main_bord.PointToScreen(ptTotyu)
                        KakudaiKaisu = 0
                        ptStart.X = (TakakuX(TakakuCount - 1) - sapx) * scaleFactor
                        ptStart.Y = (sapy - TakakuY(TakakuCount - 1)) * scaleFactor
                    Else
                        ptStart.X = (Intw - sapx) * scaleFactor
                        ptStart.Y = (sapy - Inth) * scaleFactor
                    End If

                End If
                '－　クリックの場合の処理
            Case 9
                ' This branch mirrors the branch for Tag 8 with the directions swapped, so that
                ' the two buttons always step the scale in opposite directions under the same
                ' IdoKakuninCHK setting.
                Cursor.Current = Cursors.WaitCursor
                If IdoKakuninCHK Then
                    ' The range limits are the same as for Tag 8. A rejected step restores zss and
                    ' leaves before any point or w and h are touched.
                    scaleFactor = scaleFactor - 0.005F
                    If scaleFactor < 0.01 Then
                        scaleFactor = zss   '20201220
                        Exit Sub
                    End If
                Else
                    scaleFactor = scaleFactor + 0.005F
                    If scaleFactor > 0.08 Then
                        scaleFactor = zss   '20201220
                        Exit Sub
                    End If
                End If
                ' w, h, sapx and sapy are rebuilt only while drawFlag is set. Otherwise
                ' GamenSaihyoji is left to work from the new scale alone.
                If drawFlag Then
                    w = main_bord.Width
                    h = main_bord.Height
                    w = Int(w / scaleFactor)
                    h = Int(h / scaleFactor)
                    sapx = Int(-w / 2 - w * GentenX)
                    sapy = Int(h / 2 + h * GentenY)
                    If WorkStyle = 7 Then
                        If Sankaku = 0 Then
                            ptStart.X = (SankakuX(0) - sapx) * scaleFactor
                            ptStart.Y = (sapy - SankakuY(0)) * scaleFactor
                            ptTotyu.X = (SankakuX(0) - sapx) * scaleFactor
                            ptTotyu.Y = (sapy - SankakuY(0)) * scaleFactor
                            ptTotyu = main_bord.PointToScreen(ptTotyu)
                        ElseIf Sankaku = 1 Then
                            ptTotyu.X = (SankakuX(0) - sapx) * scaleFactor
                            ptTotyu.Y = (sapy - SankakuY(0)) * scaleFactor
                            ptTotyu = main_bord.PointToScreen(ptTotyu)
                            ptStart.X = (SankakuX(1) - sapx) * scaleFactor
                            ptStart.Y = (sapy - SankakuY(1)) * scaleFactor
                        End If
                    ElseIf WorkStyle = 5 Or WorkStyle = 6 Then
                        If WorkSentakuSyile = 0 Or WorkSentakuSyile = 13 Then
                            If SutiNyurokuData(16) = 0 Then
                                For k As Integer = 1 To 4
                                    '1
                                    ptSakuzu(k * 2 - 2).X = Int((Val(ItijiData(k, 1)) - PX1) * scaleFactor)
                                    ptSakuzu(k * 2 - 2).Y = -(Int((Val(ItijiData(k, 2)) - PY1) * scaleFactor))
                                    '2
                                    ptSakuzu(k * 2 - 1).X = Int((Val(ItijiData(k, 3)) - PX1) * scaleFactor)
                                    ptSakuzu(k * 2 - 1).Y = -(Int((Val(ItijiData(k, 4)) - PY1) * scaleFactor))
                                Next
                            Else
                                For k As Integer = 1 To 3
                                    '1
                                    ptSakuzu(k * 2 - 2).X = Int((Val(ItijiData(k, 1)) - PX1) * scaleFactor)
                                    ptSakuzu(k * 2 - 2).Y = -(Int((Val(ItijiData(k, 2)) - PY1) * scaleFactor))
                                    '2
                                    ptSakuzu(k * 2 - 1).X = Int((Val(ItijiData(k, 3)) - PX1) * scaleFactor)
                                    ptSakuzu(k * 2 - 1).Y = -(Int((Val(ItijiData(k, 4)) - PY1) * scaleFactor))
                                Next
                            End If
                        Else
                            For k As Integer = 1 To ItijiDataCount
                                '1
                                ptSakuzu(k * 2 - 2).X = Int((Val(ItijiData(k, 1)) - PX1) * scaleFactor)
                                ptSakuzu(k * 2 - 2).Y = -(Int((Val(ItijiData(k, 2)) - PY1) * scaleFactor))
                                '2
                                ptSakuzu(k * 2 - 1).X = Int((Val(ItijiData(k, 3)) - PX1) * scaleFactor)
                                ptSakuzu(k * 2 - 1).Y = -(Int((Val(ItijiData(k, 4)) - PY1) * scaleFactor))
                            Next
                        End If
                        ptStart.X = (Intw - sapx) * scaleFactor
                        ptStart.Y = (sapy - Inth) * scaleFactor
                    ElseIf WorkStyle = 18 Then

                    ElseIf WorkStyle = 31 Or TakakuNyurokuChk Then
                        '（起点を移動）   5.28  20151206
                        ptTotyu.X = (TakakuX(1) - sapx) * scaleFactor
                        ptTotyu.Y = (sapy - TakakuY(1)) * scaleFactor
                        ptTotyu = main_bord.PointToScreen(ptTotyu)
                        KakudaiKaisu = 0
                        ptStart.X = (TakakuX(TakakuCount - 1) - sapx) * scaleFactor
                        ptStart.Y = (sapy - TakakuY(TakakuCount - 1)) * scaleFactor
                    Else
                        ptStart.X = (Intw - sapx) * scaleFactor
                        ptStart.Y = (sapy - Inth) * scaleFactor
                    End If
                End If
                '拡大　２　７００％
            Case 10
                ' The 700% zoom only checks its button and disables both group boxes and
                ' ToolStrip1. It leaves before the redraw and changes neither the scale nor any
                ' points.
                ToolStrip拡大２.Checked = True
                GroupBox1.Enabled = False
                GroupBox2.Enabled = False
                ToolStrip1.Enabled = False
                Exit Sub
                '上　移動
            Case 11
                Cursor.Current = Cursors.WaitCursor
                If IdoKakuninCHK Then
                    ' Panning changes GentenY by 0.1, which moves the view by a tenth of its world
                    ' height. IdoKakuninCHK decides which way the view moves.
                    GentenY = GentenY + 0.1
                    '座標計算　高さ
                    h = Int(main_bord.Height / scaleFactor)
                    ' The top edge of the view may not pass world Y 60000, and a step that would
                    ' pass it is undone. For example, with h = 20000, GentenY = 2.5 gives 10000 +
                    ' 50000 = 60000, which is allowed, while 2.6 gives 62000, which is rejected.
                    If Int(h / 2 + h * GentenY) > 60000 Then
                        GentenY = GentenY - 0.1
                        Exit Sub
                    End If
                    If drawFlag Then
                        ' Raising GentenY raises sapy by 0.1·h, which is about a tenth of the
                        ' board's pixel height. The pending screen points move down by that amount
                        ' so that they stay on their world positions.
                        ptStart.Y = ptStart.Y + main_bord.Height * 0.1
                        ptTotyu.Y = ptTotyu.Y + main_bord.Height * 0.1
                        ptHukusya1.Y = ptHukusya1.Y + main_bord.Height * 0.1
                        ptHukusya2.Y = ptHukusya2.Y + main_bord.Height * 0.1
                    End If
                Else
                    ' In the other direction, the bottom edge of the view is checked against
                    ' -60000 before any point is moved.
                    GentenY = GentenY - 0.1
                    '座標計算　高さ
                    h = Int(main_bord.Height / scaleFactor)
                    If Int(-h / 2 + h * GentenY) < -60000 Then
                        GentenY = GentenY + 0.1
                        Exit Sub
                    End If
                    If drawFlag Then
                        ptStart.Y = ptStart.Y - main_bord.Height * 0.1
                        ptTotyu.Y = ptTotyu.Y - main_bord.Height * 0.1
                        ptHukusya1.Y = ptHukusya1.Y - main_bord.Height * 0.1
                        ptHukusya2.Y = ptHukusya2.Y - main_bord.Height * 0.1
                    End If
                End If
                '下　移動
            Case 12
                Cursor.Current = Cursors.WaitCursor
                If IdoKakuninCHK Then
                    ' Tag 12 has the same two branches as Tag 11 in swapped order, so the up and
                    ' down buttons always move the view in opposite directions.
                    GentenY = GentenY - 0.1
                    '座標計算　高さ
                    h = Int(main_bord.Height / scaleFactor)
                    If Int(-h / 2 + h * GentenY) < -60000 Then
                        GentenY = GentenY + 0.1
                        Exit Sub
                    End If
                    If drawFlag Then
                        ptStart.Y = ptStart.Y - main_bord.Height * 0.1
                        ptTotyu.Y = ptTotyu.Y - main_bord.Height * 0.1
                        ptHukusya1.Y = ptHukusya1.Y - main_bord.Height * 0.1
                        ptHukusya2.Y = ptHukusya2.Y - main_bord.Height * 0.1
                    End If
                Else
                    GentenY = GentenY + 0.1
                    '座標計算　高さ
                    h = Int(main_bord.Height / scaleFactor)
                    If Int(h / 2 + h * GentenY) > 60000 Then
                        GentenY = GentenY - 0.1
                        Exit Sub
                    End If
                    If drawFlag Then
                        ptStart.Y = ptStart.Y + main_bord.Height * 0.1
                        ptTotyu.Y = ptTotyu.Y + main_bord.Height * 0.1
                        ptHukusya1.Y = ptHukusya1.Y + main_bord.Height * 0.1
                        ptHukusya2.Y = ptHukusya2.Y + main_bord.Height * 0.1
                    End If
                End If
                '右　移動
            Case 13
                Cursor.Current = Cursors.WaitCursor
                If IdoKakuninCHK Then
                    ' Raising GentenX lowers sapx. The left edge of the view may not go below
                    ' world X -60000.
                    GentenX = GentenX + 0.1
                    '座標計算　幅
                    w = Int(main_bord.Width / scaleFactor)
                    If Int(-w / 2 - w * GentenX) < -60000 Then
                        GentenX = GentenX - 0.1
                        Exit Sub
                    End If
                    If drawFlag Then
                        ' Lowering the world left edge moves content right on the screen, so each
                        ' pending point moves right by a tenth of the board's width.
                        ptStart.X = ptStart.X + main_bord.Width * 0.1
                        ptTotyu.X = ptTotyu.X + main_bord.Width * 0.1
                        ptHukusya1.X = ptHukusya1.X + main_bord.Width * 0.1
                        ptHukusya2.X = ptHukusya2.X + main_bord.Width * 0.1
                    End If
                Else
                    ' Lowering GentenX raises the right edge of the view, w/2 - w·GentenX, which
                    ' is held at or below 60000.
                    GentenX = GentenX - 0.1
                    '座標計算　幅
                    w = Int(main_bord.Width / scaleFactor)
                    If Int(w / 2 - w * GentenX) > 60000 Then
                        GentenX = GentenX + 0.1
                        Exit Sub
                    End If
                    If drawFlag Then
                        ptStart.X = ptStart.X - main_bord.Width * 0.1
                        ptTotyu.X = ptTotyu.X - main_bord.Width * 0.1
                        ptHukusya1.X = ptHukusya1.X - main_bord.Width * 0.1
                        ptHukusya2.X = ptHukusya2.X - main_bord.Width * 0.1
                    End If
                End If
                '左　移動
            Case 14
                Cursor.Current = Cursors.WaitCursor
                If IdoKakuninCHK Then
                    ' Tag 14 is the mirror of Tag 13 and runs the same two limit checks in swapped
                    ' order.
                    GentenX = GentenX - 0.1
                    '座標計算　幅
                    w = Int(main_bord.Width / scaleFactor)
                    If Int(w / 2 - w * GentenX) > 60000 Then
                        GentenX = GentenX + 0.1
                        Exit Sub
                    End If
                    If drawFlag Then
                        ptStart.X = ptStart.X - main_bord.Width * 0.1
                        ptTotyu.X = ptTotyu.X - main_bord.Width * 0.1
                        ptHukusya1.X = ptHukusya1.X - main_bord.Width * 0.1
                        ptHukusya2.X = ptHukusya2.X - main_bord.Width * 0.1
                    End If
                Else
                    ' Here the left edge limit of -60000 applies, and pending points move right,
                    ' as for Tag 13 when IdoKakuninCHK is set.
                    GentenX = GentenX + 0.1
                    '座標計算　幅
                    w = Int(main_bord.Width / scaleFactor)
                    If Int(-w / 2 - w * GentenX) < -60000 Then
                        GentenX = GentenX - 0.1
                        Exit Sub
                    End If
                    If drawFlag Then
                        ptStart.X = ptStart.X + main_bord.Width * 0.1
                        ptTotyu.X = ptTotyu.X + main_bord.Width * 0.1
                        ptHukusya1.X = ptHukusya1.X + main_bord.Width * 0.1
                        ptHukusya2.X = ptHukusya2.X + main_bord.Width * 0.1
                    End If
                End If
            Case Else
                ' An unrecognised Tag does nothing and does not redraw.
                Exit Sub
        End Select
        ' ptEnd is placed far outside the board before the redraw, so no stale end point is drawn
        ' with the new view.
        ptEnd.X = -500000
        ptEnd.Y = -500000
        ' The redraw runs only for Tag 5, for accepted zoom steps, for the standard view and for
        ' accepted pan steps, because every other path has already left.
        GamenSaihyoji()
        ' The wait cursor set by the drawing branches is cleared only here, after the redraw has
        ' finished.
        Cursor.Current = Cursors.Default
    End Sub

End Class
