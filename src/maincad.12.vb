' Handles keyboard navigation for the drawing surface main_bord. Arrow keys pan the view by a
' tenth of its size through GentenX and GentenY, PageUp and PageDown step scaleFactor by 0.005,
' and Home sets a scale derived from HyojunBairitu with the view centred. Any arrow or page step
' that would push a view edge past ±60000 world units, or take the scale outside 0.01 to 0.08, is
' undone and the key is ignored. While drawFlag is set, the guide points (ptStart, ptTotyu,
' ptHukusya1, ptHukusya2 and ptSakuzu) are shifted or re-projected so they stay on the same world
' positions, then ptEnd is reset and GamenSaihyoji is called. IdoKakuninCHK reverses the direction
' of every pan and zoom, while Enter, Escape and F1 to F7 return before any redraw.
Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Captures the view state before any key is handled. In particular, ptStart's world position
    ''' is computed under the entry scale, so the zoom and Home cases can put ptStart back on the
    ''' same world point after scaleFactor has changed.
    ''' </summary>
    Private Sub main_bord_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles main_bord.KeyDown

        ' Holds scaleFactor as it was on entry, so a zoom step that leaves the allowed range can
        ' be restored exactly rather than by subtracting the step again.
        Dim scaleFactorWork As Double
        ' World coordinates of ptStart under the view as it stood on entry. They are read later by
        ' the zoom and Home re-projections.
        Dim xx, yyy As Single
        ' World X of the view's left edge and world Y of its top edge. Both are Integers built
        ' with Int, so they are floored whole world units.
        Dim xxx, yy As Integer
        ' Loop counters for the three ways ptSakuzu is filled from ItijiData.
        Dim i, ii, iii As Integer

        scaleFactorWork = scaleFactor
        '移動
        xx = 0 : yyy = 0

        ' w and h are form-level fields, not locals, and the pan cases overwrite them too.
        w = main_bord.Width
        h = main_bord.Height
        ' After division, w and h give the visible size in world units. For example, an 800×600
        ' surface at scale 0.04 gives w = 20000 and h = 15000.
        w = Int(w / scaleFactor)
        h = Int(h / scaleFactor)
        '原点計算
        xxx = Int(-w / 2 - w * GentenX)
        ' The mapping used throughout is pixelX = (worldX − xxx) × scaleFactor and pixelY = (yy −
        ' worldY) × scaleFactor. With GentenX = GentenY = 0 and the sizes above, xxx = −10000 and
        ' yy = 7500, so world (0,0) sits at the centre. Setting GentenX to 0.1 moves the left edge
        ' to −12000.
        yy = Int(h / 2 + h * GentenY)
        '        ◆◆◆ 20140325
        xx = ptStart.X / scaleFactor + xxx
        ' This is the inverse of that mapping. With the example above, ptStart at pixel (400,300)
        ' gives xx = 10000 − 10000 = 0 and yyy = −7500 + 7500 = 0, which is the world origin.
        yyy = -ptStart.Y / scaleFactor + yy
        '        ◆◆◆ 20140325


        Select Case e.KeyCode
            Case Keys.Up
                ' A nonzero JikuHyoji blocks vertical panning only; the Left and Right cases do
                ' not check it.
                If JikuHyoji <> 0 Then
                    Exit Sub
                End If
                ' IdoKakuninCHK chooses the direction. When True, Up raises GentenY and so raises
                ' the world Y of the top edge; when False, it behaves like an unreversed Down.
                If IdoKakuninCHK = True Then
                    GentenY = GentenY + 0.1
                    ' This equals the h computed above, since neither the height nor the scale has
                    ' changed yet.
                    h = Int(main_bord.Height / scaleFactor)
                    ' The top edge is yy = h/2 + h × GentenY. Worked example: a 600-pixel height
                    ' at scale 0.01 gives h = 60000, and GentenY = 0.6 gives 30000 + 36000 = 66000
                    ' > 60000, so the step is reverted and the key produces no redraw.
                    If Int(h / 2 + h * GentenY) > 60000 Then
                        GentenY = GentenY - 0.1
                        Exit Sub
                    Else
                        ' Raising GentenY by 0.1 raises yy by 0.1 × h, so every fixed world
                        ' point's pixel Y grows by about 0.1 × h × scaleFactor, roughly 10% of
                        ' Height. That is 60 pixels on a 600-pixel surface. Shifting the guides by
                        ' the same amount keeps them on their world points.
                        If drawFlag = True Then
                            With ptStart
                                '         ◆◆◆ 20140325
                                .Y = .Y + main_bord.Height * 0.1
                                '         ◆◆◆ 20140325
                            End With
                            ' ptTotyu can hold screen coordinates after the zoom cases'
                            ' PointToScreen, but a pure offset moves screen and client coordinates
                            ' alike.
                            With ptTotyu
                                '       ◆20140325
                                .Y = .Y + main_bord.Height * 0.1
                                '      ◆20140325
                            End With
                            With ptHukusya1
                                '       ◆20140325
                                .Y = .Y + main_bord.Height * 0.1
                                '       ◆20140325
                            End With
                            With ptHukusya2
                                '       ◆20140325
                                .Y = .Y + main_bord.Height * 0.1
                                '       ◆20140325
                            End With
                        End If
                    End If
                Else
                    ' Reversed Up mirrors Down: GentenY falls and the bottom edge yy − h = −h/2 +
                    ' h × GentenY is checked against −60000.
                    GentenY = GentenY - 0.1
                    h = Int(main_bord.Height / scaleFactor)
                    If Int(-h / 2 + h * GentenY) < -60000 Then
                        GentenY = GentenY + 0.1
                        Exit Sub
                    Else
                        ' Lowering yy lowers every fixed point's pixel Y by about 10% of Height,
                        ' so the guides move up by that amount.
                        If drawFlag = True Then
                            With ptStart
                                '       ◆20140325
                                .Y = .Y - main_bord.Height * 0.1
                                '       ◆20140325
                            End With
                            With ptTotyu
                                '       ◆20140325
                                .Y = .Y - main_bord.Height * 0.1
                                '       ◆20140325
                            End With
                            With ptHukusya1
                                '       ◆20140325
                                .Y = .Y - main_bord.Height * 0.1
                                '       ◆20140325
                            End With
                            With ptHukusya2
                                '       ◆20140325
                                .Y = .Y - main_bord.Height * 0.1
                            End With
                        End If
                    End If
                End If

            ' Down mirrors Up, with the same JikuHyoji block and the same reversal by
            ' IdoKakuninCHK.
            Case Keys.Down
                If JikuHyoji <> 0 Then
                    Exit Sub
                End If
                If IdoKakuninCHK = True Then
                    GentenY = GentenY - 0.1
                    h = Int(main_bord.Height / scaleFactor)
                    ' Example: with h = 60000 and GentenY = −0.6, the bottom edge is −30000 −
                    ' 36000 = −66000 < −60000, so the step is undone.
                    If Int(-h / 2 + h * GentenY) < -60000 Then
                        GentenY = GentenY + 0.1
                        Exit Sub
                    Else
                        ' The guides move up by a tenth of the surface height because yy dropped
                        ' by a tenth of h.
                        If drawFlag = True Then
                            With ptStart
                                .Y = .Y - main_bord.Height * 0.1
                            End With
                            With ptTotyu
                                '      ◆20140325
                                .Y = .Y - main_bord.Height * 0.1
                                '      ◆20140325
                            End With
                            With ptHukusya1
                                '      ◆20140325
                                .Y = .Y - main_bord.Height * 0.1
                                '      ◆20140325
                            End With
                            With ptHukusya2
                                '      ◆20140325
                                .Y = .Y - main_bord.Height * 0.1
                            End With
                            '       ◆20140325
                        End If
                    End If
                Else
                    ' Reversed Down behaves like unreversed Up, including its top-edge limit and
                    ' downward guide shift.
                    GentenY = GentenY + 0.1
                    h = Int(main_bord.Height / scaleFactor)
                    If Int(h / 2 + h * GentenY) > 60000 Then
                        GentenY = GentenY - 0.1
                        Exit Sub
                    Else
                        If drawFlag = True Then
                            With ptStart
                                '       ◆20140325
                                .Y = .Y + main_bord.Height * 0.1
                                '       ◆20140325
                            End With
                            With ptTotyu
                                '       ◆20140325
                                .Y = .Y + main_bord.Height * 0.1
                                '       ◆20140325
                            End With
                            With ptHukusya1
                                '       ◆20140325
                                .Y = .Y + main_bord.Height * 0.1
                                '       ◆20140325
                            End With
                            With ptHukusya2
                                '       ◆20140325
                                .Y = .Y + main_bord.Height * 0.1
                                '       ◆20140325
                            End With
                        End If
                    End If
                End If

            ' Left pans horizontally with no JikuHyoji check. IdoKakuninCHK True raises GentenX,
            ' which makes xxx more negative.
            Case Keys.Left
                If IdoKakuninCHK = True Then
                    GentenX = GentenX + 0.1
                    w = Int(main_bord.Width / scaleFactor)
                    ' The left edge is xxx = −w/2 − w × GentenX. Example: an 800-pixel width at
                    ' scale 0.01 gives w = 80000, and GentenX = 0.3 gives −40000 − 24000 = −64000
                    ' < −60000, so the step is reverted.
                    If Int(-w / 2 - w * GentenX) < -60000 Then
                        GentenX = GentenX - 0.1
                        Exit Sub
                    Else
                        ' Lowering xxx by 0.1 × w raises each fixed point's pixel X by about 10%
                        ' of Width, so the guides are moved right by the same amount.
                        If drawFlag = True Then
                            With ptStart
                                '       ◆20140325
                                .X = .X + main_bord.Width * 0.1
                                '       ◆20140325
                            End With
                            With ptTotyu
                                '       ◆20140325
                                .X = .X + main_bord.Width * 0.1
                                '       ◆20140325
                            End With
                            With ptHukusya1
                                '       ◆20140325
                                .X = .X + main_bord.Width * 0.1
                                '       ◆20140325
                            End With
                            With ptHukusya2
                                '       ◆20140325
                                .X = .X + main_bord.Width * 0.1
                                '       ◆20140325
                            End With
                        End If
                    End If
                Else
                    ' The reversed branch lowers GentenX and checks the right edge, xxx + w = w/2
                    ' − w × GentenX, against 60000.
                    GentenX = GentenX - 0.1
                    w = Int(main_bord.Width / scaleFactor)
                    If Int(w / 2 - w * GentenX) > 60000 Then
                        GentenX = GentenX + 0.1
                        Exit Sub
                    Else
                        ' xxx grew by a tenth of w, so fixed points slide left by about 10% of
                        ' Width and the guides follow.
                        If drawFlag = True Then
                            With ptStart
                                '       ◆20140325
                                .X = .X - main_bord.Width * 0.1
                                '       ◆20140325
                            End With
                            With ptTotyu
                                '       ◆20140325
                                .X = .X - main_bord.Width * 0.1
                                '       ◆20140325
                            End With
                            With ptHukusya1
                                '       ◆20140325
                                .X = .X - main_bord.Width * 0.1
                                '       ◆20140325
                            End With
                            With ptHukusya2
                                '       ◆20140325
                                .X = .X - main_bord.Width * 0.1
                                '       ◆20140325
                            End With
                        End If
                    End If
                End If

            ' Right mirrors Left: when True it lowers GentenX and guards the right edge, and when
            ' False it raises GentenX and guards the left edge.
            Case Keys.Right
                If IdoKakuninCHK = True Then
                    GentenX = GentenX - 0.1
                    w = Int(main_bord.Width / scaleFactor)
                    ' Same right-edge test as reversed Left. For example, w = 80000 with GentenX =
                    ' −0.3 gives 40000 + 24000 = 64000 > 60000.
                    If Int(w / 2 - w * GentenX) > 60000 Then
                        GentenX = GentenX + 0.1
                        Exit Sub
                    Else
                        If drawFlag = True Then
                            With ptStart
                                '       ◆20140325
                                .X = .X - main_bord.Width * 0.1
                                '       ◆20140325
                            End With
                            With ptTotyu
                                '       ◆20140325
                                .X = .X - main_bord.Width * 0.1
                                '       ◆20140325
                            End With
                            With ptHukusya1
                                '       ◆20140325
                                .X = .X - main_bord.Width * 0.1
                                '       ◆20140325
                            End With
                            With ptHukusya2
                                '       ◆20140325
                                .X = .X - main_bord.Width * 0.1
                                '       ◆20140325
                            End With
                        End If
                    End If
                Else
                    GentenX = GentenX + 0.1
                    w = Int(main_bord.Width / scaleFactor)
                    ' Same left-edge test as unreversed Left, applied after GentenX has grown.
                    If Int(-w / 2 - w * GentenX) < -60000 Then
                        GentenX = GentenX - 0.1
                        Exit Sub
                    Else
                        If drawFlag = True Then
                            With ptStart
                                '       ◆20140325
                                .X = .X + main_bord.Width * 0.1
                                '      ◆20140325
                            End With
                            With ptTotyu
                                '       ◆20140325
                                .X = .X + main_bord.Width * 0.1
                                '       ◆20140325
                            End With
                            With ptHukusya1
                                '       ◆20140325
                                .X = .X + main_bord.Width * 0.1
                                '       ◆20140325
                            End With
                            With ptHukusya2
                                '       ◆20140325
                                .X = .X + main_bord.Width * 0.1
                                '       ◆20140325
                            End With
                        End If
                    End If
                End If

            ' With IdoKakuninCHK True, PageDown lowers scaleFactor (fewer pixels per world unit,
            ' so the view zooms out). Example: 0.012 − 0.005 = 0.007 < 0.01, so scaleFactorWork is
            ' restored and nothing redraws.
            Case Keys.PageDown
                If IdoKakuninCHK = True Then
                    scaleFactor = scaleFactor - 0.005F
                    If scaleFactor < 0.01 Then
                        scaleFactor = scaleFactorWork
                        Exit Sub
                    End If
                Else
                    ' The reversed branch zooms in instead, and any result above 0.08 is rolled
                    ' back to the entry value.
                    scaleFactor = scaleFactor + 0.005F
                    If scaleFactor > 0.08 Then
                        scaleFactor = scaleFactorWork
                        Exit Sub
                    End If
                End If
                ' w, h, xxx and yy are rebuilt for the new scale, while xx and yyy still hold
                ' ptStart's world position from the old scale. That is why they were computed
                ' before the Select.
                If drawFlag = True Then
                    w = main_bord.Width
                    h = main_bord.Height
                    w = Int(w / scaleFactor)
                    h = Int(h / scaleFactor)
                    '原点計算
                    xxx = Int(-w / 2 - w * GentenX)
                    ' Example: going from 800×600 at 0.04 to 0.035 gives w = 22857, xxx =
                    ' Int(−11428.5) = −11429, h = 17142 and yy = 8571. World (0,0) then maps to
                    ' about pixel (400,300), so ptStart stays put on screen.
                    yy = Int(h / 2 + h * GentenY)
                    ' WorkStyle 7 places the guides on SankakuX/SankakuY vertices, and WorkStyle
                    ' 31 or a polygon in progress (TakakuNyurokuChk) on TakakuX/TakakuY points.
                    ' WorkStyle 18 re-projects nothing, so its guides keep their old pixel
                    ' positions. For any Sankaku other than 0 or 1, neither point changes.
                    If WorkStyle = 7 Then
                        ' With no triangle vertex fixed yet, both guides sit on vertex 0. Only
                        ' ptTotyu is converted to screen coordinates; ptStart stays relative to
                        ' main_bord.
                        If Sankaku = 0 Then
                            ptStart.X = (SankakuX(0) - xxx) * scaleFactor
                            ptStart.Y = (yy - SankakuY(0)) * scaleFactor
                            ptTotyu.X = (SankakuX(0) - xxx) * scaleFactor
                            ptTotyu.Y = (yy - SankakuY(0)) * scaleFactor
                            ptTotyu = main_bord.PointToScreen(ptTotyu)

                        ElseIf Sankaku = 1 Then
                            ' Once one vertex exists, ptTotyu is anchored at vertex 0 in screen
                            ' coordinates and ptStart at vertex 1.
                            ptTotyu.X = (SankakuX(0) - xxx) * scaleFactor
                            ptTotyu.Y = (yy - SankakuY(0)) * scaleFactor
                            ptTotyu = main_bord.PointToScreen(ptTotyu)
                            ptStart.X = (SankakuX(1) - xxx) * scaleFactor
                            ptStart.Y = (yy - SankakuY(1)) * scaleFactor
                        End If
                    ElseIf WorkStyle = 5 Or WorkStyle = 6 Then
                        '2013.12.05 赤丸入力　次
                        If WorkSentakuSyile = 0 Or WorkSentakuSyile = 13 Then
                            ' For WorkSentakuSyile 0 or 13, the row count is fixed by
                            ' SutiNyurokuData(16): rows 1 to 4 when it is 0, otherwise rows 1 to
                            ' 3. Other selections use ItijiDataCount rows.
                            If SutiNyurokuData(16) = 0 Then
                                For i = 1 To 4
                                    ' Row i fills ptSakuzu(2i−2) from columns 1 and 2 and
                                    ' ptSakuzu(2i−1) from columns 3 and 4, so row 4 writes indices
                                    ' 6 and 7. Val parses the stored text.
                                    ptSakuzu(2 * i - 2).X = Int((Val(ItijiData(i, 1)) - PX1) * scaleFactor)
                                    '                  ◆20140325
                                    ptSakuzu(2 * i - 2).Y = -Int((Val(ItijiData(i, 2)) - PY1) * scaleFactor)
                                    '                  ◆20140325
                                    ptSakuzu(2 * i - 1).X = Int((Val(ItijiData(i, 3)) - PX1) * scaleFactor)
                                    '                 ◆20140325
                                    ptSakuzu(2 * i - 1).Y = -Int((Val(ItijiData(i, 4)) - PY1) * scaleFactor)
                                    '                  ◆20140325
                                Next
                            Else
                                ' Three rows fill ptSakuzu(0) through (5) only, leaving indices 6
                                ' and 7 as they were.
                                For ii = 1 To 3
                                    ptSakuzu(2 * ii - 2).X = Int((Val(ItijiData(ii, 1)) - PX1) * scaleFactor)
                                    ptSakuzu(2 * ii - 2).Y = -Int((Val(ItijiData(ii, 2)) - PY1) * scaleFactor)
                                    ptSakuzu(2 * ii - 1).X = Int((Val(ItijiData(ii, 3)) - PX1) * scaleFactor)
                                    ptSakuzu(2 * ii - 1).Y = -Int((Val(ItijiData(ii, 4)) - PY1) * scaleFactor)
                                Next
                            End If
                        Else
                            ' A zero ItijiDataCount runs no iterations, leaving every ptSakuzu
                            ' entry unchanged.
                            For iii = 1 To ItijiDataCount
                                ptSakuzu(2 * iii - 2).X = Int((Val(ItijiData(iii, 1)) - PX1) * scaleFactor)
                                ptSakuzu(2 * iii - 2).Y = -Int((Val(ItijiData(iii, 2)) - PY1) * scaleFactor)
                                ptSakuzu(2 * iii - 1).X = Int((Val(ItijiData(iii, 3)) - PX1) * scaleFactor)
                                ptSakuzu(2 * iii - 1).Y = -Int((Val(ItijiData(iii, 4)) - PY1) * scaleFactor)
                            Next
                        End If
                        ' ptStart returns to the world point captured on entry, now projected with
                        ' the new scale.
                        ptStart.X = (xx - xxx) * scaleFactor
                        ptStart.Y = (yy - yyy) * scaleFactor
                    ElseIf WorkStyle = 18 Then
                    ElseIf WorkStyle = 31 Or TakakuNyurokuChk Then
                        ' ptTotyu is anchored at index 1 of TakakuX and TakakuY, not index 0, and
                        ' is converted to screen coordinates.
                        ptTotyu.X = (TakakuX(1) - xxx) * scaleFactor
                        ptTotyu.Y = (yy - TakakuY(1)) * scaleFactor
                        ptTotyu = main_bord.PointToScreen(ptTotyu)
                        ' Every zoom in this mode resets KakudaiKaisu to 0.
                        KakudaiKaisu = 0
                        ' The last point is index TakakuCount - 1, so this relies on TakakuCount
                        ' being at least 1 whenever WorkStyle is 31 or a polygon is in progress.
                        ptStart.X = (TakakuX(TakakuCount - 1) - xxx) * scaleFactor
                        ptStart.Y = (yy - TakakuY(TakakuCount - 1)) * scaleFactor
                    Else
                        ' In all remaining modes only ptStart is re-projected; ptTotyu and the
                        ' ptHukusya points keep their old pixel values.
                        ptStart.X = (xx - xxx) * scaleFactor
                        ptStart.Y = (yy - yyy) * scaleFactor
                    End If
                End If

            ' PageUp mirrors PageDown: when True it adds 0.005 and rolls back above 0.08, and when
            ' False it subtracts 0.005 and rolls back below 0.01.
            Case Keys.PageUp
                If IdoKakuninCHK = True Then
                    scaleFactor = scaleFactor + 0.005F
                    If scaleFactor > 0.08 Then
                        scaleFactor = scaleFactorWork
                        Exit Sub
                    End If
                Else
                    scaleFactor = scaleFactor - 0.005F
                    If scaleFactor < 0.01 Then
                        scaleFactor = scaleFactorWork
                        Exit Sub
                    End If
                End If
                ' This is the same re-projection as PageDown, driven by the new scale and the
                ' entry-time xx and yyy.
                If drawFlag = True Then
                    w = main_bord.Width
                    h = main_bord.Height
                    w = Int(w / scaleFactor)
                    h = Int(h / scaleFactor)
                    '原点計算
                    xxx = Int(-w / 2 - w * GentenX)
                    yy = Int(h / 2 + h * GentenY)
                    ' The triangle guides are placed on SankakuX and SankakuY exactly as in
                    ' PageDown.
                    If WorkStyle = 7 Then
                        If Sankaku = 0 Then
                            ptStart.X = (SankakuX(0) - xxx) * scaleFactor
                            ptStart.Y = (yy - SankakuY(0)) * scaleFactor
                            ptTotyu.X = (SankakuX(0) - xxx) * scaleFactor
                            ptTotyu.Y = (yy - SankakuY(0)) * scaleFactor
                            ptTotyu = main_bord.PointToScreen(ptTotyu)

                        ElseIf Sankaku = 1 Then
                            ptTotyu.X = (SankakuX(0) - xxx) * scaleFactor
                            ptTotyu.Y = (yy - SankakuY(0)) * scaleFactor
                            ptTotyu = main_bord.PointToScreen(ptTotyu)
                            ptStart.X = (SankakuX(1) - xxx) * scaleFactor
                            ptStart.Y = (yy - SankakuY(1)) * scaleFactor
                        End If

                    ElseIf WorkStyle = 5 Or WorkStyle = 6 Then
                        '2013.12.05 赤丸入力　次
                        If WorkSentakuSyile = 0 Or WorkSentakuSyile = 13 Then
                            ' The same row-count rule applies here: four rows when
                            ' SutiNyurokuData(16) is 0, otherwise three.
                            If SutiNyurokuData(16) = 0 Then
                                For i = 1 To 4
                                    ptSakuzu(2 * i - 2).X = Int((Val(ItijiData(i, 1)) - PX1) * scaleFactor)
                                    ptSakuzu(2 * i - 2).Y = -Int((Val(ItijiData(i, 2)) - PY1) * scaleFactor)

                                    ptSakuzu(2 * i - 1).X = Int((Val(ItijiData(i, 3)) - PX1) * scaleFactor)
                                    '                  ◆20140326
                                    ptSakuzu(2 * i - 1).Y = -Int((Val(ItijiData(i, 4)) - PY1) * scaleFactor)
                                    '                  ◆20140326
                                Next
                            Else
                                For ii = 1 To 3
                                    ptSakuzu(2 * ii - 2).X = Int((Val(ItijiData(ii, 1)) - PX1) * scaleFactor)
                                    '                  ◆20140326
                                    ptSakuzu(2 * ii - 2).Y = -Int((Val(ItijiData(ii, 2)) - PY1) * scaleFactor)
                                    '                 ◆20140326
                                    ptSakuzu(2 * ii - 1).X = Int((Val(ItijiData(ii, 3)) - PX1) * scaleFactor)
                                    '  ◆20140326
                                    ptSakuzu(2 * ii - 1).Y = -Int((Val(ItijiData(ii, 4)) - PY1) * scaleFactor)
                                    '   ◆20140326
                                Next
                            End If
                        Else
                            ' Variable-length case: ItijiDataCount rows fill ptSakuzu(0) through
                            ' ptSakuzu(2 × ItijiDataCount − 1).
                            For iii = 1 To ItijiDataCount
                                ptSakuzu(2 * iii - 2).X = Int((Val(ItijiData(iii, 1)) - PX1) * scaleFactor)
                                '   ◆ 20140326
                                ptSakuzu(2 * iii - 2).Y = -Int((Val(ItijiData(iii, 2)) - PY1) * scaleFactor)
                                '   ◆ 20140326

                                ptSakuzu(2 * iii - 1).X = Int((Val(ItijiData(iii, 3)) - PX1) * scaleFactor)
                                '    ◆20140326
                                ptSakuzu(2 * iii - 1).Y = -Int((Val(ItijiData(iii, 4)) - PY1) * scaleFactor)
                                '  ◆20140326
                            Next
                        End If
                        ptStart.X = (xx - xxx) * scaleFactor
                        ptStart.Y = (yy - yyy) * scaleFactor
                    ElseIf WorkStyle = 18 Then
                    ElseIf WorkStyle = 31 Or TakakuNyurokuChk Then
                        ' Same anchoring as PageDown: ptTotyu goes on point 1 in screen
                        ' coordinates and ptStart on the last point.
                        ptTotyu.X = (TakakuX(1) - xxx) * scaleFactor
                        ptTotyu.Y = (yy - TakakuY(1)) * scaleFactor
                        ptTotyu = main_bord.PointToScreen(ptTotyu)
                        ' As with PageDown, zooming in this mode clears KakudaiKaisu.
                        KakudaiKaisu = 0
                        ptStart.X = (TakakuX(TakakuCount - 1) - xxx) * scaleFactor
                        ptStart.Y = (yy - TakakuY(TakakuCount - 1)) * scaleFactor
                    Else
                        ' Fallback: ptStart alone follows its entry-time world position.
                        ptStart.X = (xx - xxx) * scaleFactor
                        ptStart.Y = (yy - yyy) * scaleFactor
                    End If
                End If

            ' Home is not reversed by IdoKakuninCHK and has no range check.
            Case Keys.Home
                ' Each HyojunBairitu step adds 0.005 to a base of 0.023; for example, 3 gives
                ' 0.038. Home does not apply the PageUp and PageDown bounds test.
                scaleFactor = (HyojunBairitu * 0.005) + 0.023
                ' Zeroing both offsets centres world (0,0). For example, xxx becomes −w/2 and yy
                ' becomes h/2.
                GentenX = 0
                GentenY = 0
                ' The guides are re-projected for the new scale and centred origin, using the same
                ' branches as the zoom keys.
                If drawFlag = True Then
                    w = main_bord.Width
                    h = main_bord.Height
                    w = Int(w / scaleFactor)
                    h = Int(h / scaleFactor)
                    '原点計算
                    xxx = Int(-w / 2 - w * GentenX)
                    yy = Int(h / 2 + h * GentenY)
                    ' Triangle mode again places ptStart and ptTotyu on the recorded vertices.
                    If WorkStyle = 7 Then
                        If Sankaku = 0 Then
                            ptStart.X = (SankakuX(0) - xxx) * scaleFactor
                            ptStart.Y = (yy - SankakuY(0)) * scaleFactor
                            ptTotyu.X = (SankakuX(0) - xxx) * scaleFactor
                            ptTotyu.Y = (yy - SankakuY(0)) * scaleFactor
                            ptTotyu = main_bord.PointToScreen(ptTotyu)

                        ElseIf Sankaku = 1 Then
                            ptTotyu.X = (SankakuX(0) - xxx) * scaleFactor
                            ptTotyu.Y = (yy - SankakuY(0)) * scaleFactor
                            ptTotyu = main_bord.PointToScreen(ptTotyu)
                            ptStart.X = (SankakuX(1) - xxx) * scaleFactor
                            ptStart.Y = (yy - SankakuY(1)) * scaleFactor
                        End If
                    ElseIf WorkStyle = 5 Or WorkStyle = 6 Then
                        '2013.12.05 赤丸入力　次
                        If WorkSentakuSyile = 0 Or WorkSentakuSyile = 13 Then
                            ' The ptSakuzu fill here depends only on scaleFactor, PX1 and PY1, so
                            ' the reset GentenX and GentenY do not affect it.
                            If SutiNyurokuData(16) = 0 Then
                                For i = 1 To 4
                                    ptSakuzu(2 * i - 2).X = Int((Val(ItijiData(i, 1)) - PX1) * scaleFactor)
                                    '       ◆20140326
                                    ptSakuzu(2 * i - 2).Y = -Int((Val(ItijiData(i, 2)) - PY1) * scaleFactor)
                                    '       ◆20140326

                                    ptSakuzu(2 * i - 1).X = Int((Val(ItijiData(i, 3)) - PX1) * scaleFactor)
                                    '       ◆20140326
                                    ptSakuzu(2 * i - 1).Y = -Int((Val(ItijiData(i, 4)) - PY1) * scaleFactor)
                                    '       ◆20140326
                                Next
                            Else
                                For ii = 1 To 3
                                    ptSakuzu(2 * ii - 2).X = Int((Val(ItijiData(ii, 1)) - PX1) * scaleFactor)
                                    '       ◆20140326
                                    ptSakuzu(2 * ii - 2).Y = -Int((Val(ItijiData(ii, 2)) - PY1) * scaleFactor)
                                    '        ◆20140326

                                    ptSakuzu(2 * ii - 1).X = Int((Val(ItijiData(ii, 3)) - PX1) * scaleFactor)
                                    '        ◆20140326
                                    ptSakuzu(2 * ii - 1).Y = -Int((Val(ItijiData(ii, 4)) - PY1) * scaleFactor)
                                Next
                            End If
                        Else
                            For iii = 1 To ItijiDataCount
                                ptSakuzu(2 * iii - 2).X = Int((Val(ItijiData(iii, 1)) - PX1) * scaleFactor)
                                '                ◆20140326
                                ptSakuzu(2 * iii - 2).Y = -Int((Val(ItijiData(iii, 2)) - PY1) * scaleFactor)
                                '                ◆20140326

                                ptSakuzu(2 * iii - 1).X = Int((Val(ItijiData(iii, 3)) - PX1) * scaleFactor)
                                '               ◆20140326
                                ptSakuzu(2 * iii - 1).Y = -Int((Val(ItijiData(iii, 4)) - PY1) * scaleFactor)
                                '                ◆20140326
                            Next
                        End If
                        ' ptStart lands wherever its entry-time world point falls in the centred
                        ' view, which may be off the visible area.
                        ptStart.X = (xx - xxx) * scaleFactor
                        ptStart.Y = (yy - yyy) * scaleFactor

                    ElseIf WorkStyle = 18 Then
                    ElseIf WorkStyle = 31 Or TakakuNyurokuChk Then
                        ptTotyu.X = (TakakuX(1) - xxx) * scaleFactor
                        ptTotyu.Y = (yy - TakakuY(1)) * scaleFactor
                        ptTotyu = main_bord.PointToScreen(ptTotyu)
                        ' Home also resets KakudaiKaisu in polygon mode.
                        KakudaiKaisu = 0
                        ptStart.X = (TakakuX(TakakuCount - 1) - xxx) * scaleFactor
                        ptStart.Y = (yy - TakakuY(TakakuCount - 1)) * scaleFactor
                    Else
                        ' Other modes re-project ptStart only.
                        ptStart.X = (xx - xxx) * scaleFactor
                        ptStart.Y = (yy - yyy) * scaleFactor
                    End If
                End If


            ' Enter leaves the view untouched and skips the redraw and the cursor reset.
            Case Keys.Enter
                Exit Sub
            Case Keys.Escape
                ' Escape calls 前に戻る only while ToolStrip戻る is enabled, then returns without the
                ' redraw at the end.
                If ToolStrip戻る.Enabled = True Then Call 前に戻る()
                Exit Sub

            Case Keys.F1
                ' Each of F1 through F7 checks one radio button only while Panel入力状態 is enabled,
                ' then returns before the redraw. F1 selects RadioButtonグリッド.
                If Panel入力状態.Enabled = True Then
                    RadioButtonグリッド.Checked = True
                End If
                Exit Sub

            Case Keys.F2
                ' F2 selects RadioButtonフリー under the same enabled condition.
                If Panel入力状態.Enabled = True Then
                    RadioButtonフリー.Checked = True
                End If
                Exit Sub

            Case Keys.F3
                ' F3 selects RadioButton端点.
                If Panel入力状態.Enabled = True Then
                    RadioButton端点.Checked = True
                End If
                Exit Sub

            Case Keys.F4
                ' F4 selects RadioButton交点.
                If Panel入力状態.Enabled = True Then
                    RadioButton交点.Checked = True
                End If
                Exit Sub

            Case Keys.F5
                ' F5 selects RadioButton線上点.
                If Panel入力状態.Enabled = True Then
                    RadioButton線上点.Checked = True
                End If
                Exit Sub

            Case Keys.F6
                ' F6 selects RadioButton直角点.
                If Panel入力状態.Enabled = True Then
                    RadioButton直角点.Checked = True
                End If
                Exit Sub

            Case Keys.F7
                ' F7 selects RadioButton中点.
                If Panel入力状態.Enabled = True Then
                    RadioButton中点.Checked = True
                End If
                Exit Sub

            ' Any other key changes nothing and skips the redraw.
            Case Else
                Exit Sub

        End Select
        ' This point is reached only after an arrow, page or Home key has passed its checks. ptEnd
        ' is set to (−500000, −500000) before the redraw on each of those paths.
        ptEnd.X = -500000
        ptEnd.Y = -500000
        ' GamenSaihyoji runs after GentenX, GentenY, scaleFactor and the guide points are all
        ' updated, so it sees the new view.
        Call GamenSaihyoji()
        ' The cursor is reset to Default after the redraw call, and only on this path.
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
    End Sub


End Class
