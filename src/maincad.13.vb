' Handles mouse-wheel turns on the drawing panel main_bord by either panning the view a tenth of
' its size or stepping the zoom scale, then redrawing. A plain turn changes scaleFactor, a Shift
' turn moves GentenY and a Control turn moves GentenX. Any step that would cross its limit is
' undone, and the handler exits without redrawing. While drawFlag is set, the in-progress points
' (ptStart, ptTotyu, ptHukusya1/2, ptSakuzu) move with the view so they stay over the same drawing
' coordinates. The mapping used throughout is panel X = (world X - BasePX) * scaleFactor and panel
' Y = (BasePY - world Y) * scaleFactor.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic

Partial Public Class maincad
    Inherits System.Windows.Forms.Form

#Region "Fields"
    ''' <summary>
    ''' Reference origin subtracted from ItijiData coordinates when WorkStyle 5 or 6 points are
    ''' rebuilt after a zoom. It is declared as Object, so under Option Strict Off the subtraction
    ''' from the Val results is late-bound.
    ''' </summary>
    Dim PX1, PY1 As Object

    '複写座標
#End Region

    ''' <summary>
    ''' A negative e.Delta takes the first branch and zero or above takes the second. The two
    ''' branches mirror each other with opposite signs and limits.
    ''' </summary>
    Private Sub main_bord_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles main_bord.MouseWheel
        Dim curPtX As Single
        Dim curPtY As Single

        Dim Keep As Double


        Dim BasePX As Integer
        Dim BasePY As Integer


        Dim i As Integer
        Dim j As Integer
        Dim k As Integer
        Dim L As Integer
        Dim m As Integer
        Dim n As Integer

        ' Kept so that a zoom step leaving the allowed range can be undone exactly.
        Keep = scaleFactor

        curPtX = 0
        curPtY = 0
        ' w and h are not local. They are overwritten here with the visible extent in world units;
        ' for example, an 800-pixel-wide panel at scaleFactor 0.02 gives w = 40000.
        w = main_bord.Width
        h = main_bord.Height

        '画面サイズをX,Y方向に拡大、縮小した時の大きさ
        w = Int(w / scaleFactor)
        h = Int(h / scaleFactor)

        ' BasePX is the world X at the panel's left edge and BasePY the world Y at its top edge.
        ' With w = 40000 and GentenX = 0, BasePX = -20000, so world X 0 sits at the panel centre.
        BasePX = Int(-w / 2 - w * GentenX)
        BasePY = Int(h / 2 + h * GentenY)


        ' Converts ptStart from panel pixels to world coordinates under the old scale, so it can
        ' be re-projected to the same drawing point after a zoom. For example, ptStart.X 600 at
        ' scale 0.02 with BasePX -20000 gives curPtX 10000.
        curPtX = CSng(ptStart.X / scaleFactor + BasePX)
        curPtY = CSng(-ptStart.Y / scaleFactor + BasePY)

        If e.Delta < 0 Then
            ' ModifierKeys is compared for equality, so Shift and Control held together match
            ' neither pan branch and zoom instead.
            If System.Windows.Forms.Control.ModifierKeys = Keys.Shift Then
                GentenY = GentenY - 0.1
                h = Int(main_bord.Height / scaleFactor)
                ' This is the world Y at the panel's bottom edge after the move. The view may not
                ' go below -60000, so the step is reverted and nothing is redrawn.
                If Int(-h / 2 + h * GentenY) < -60000 Then
                    GentenY = GentenY + 0.1
                    Exit Sub
                End If
                ' Lowering GentenY lowers BasePY by 0.1*h, and since panel Y = (BasePY - world Y)
                ' * scaleFactor, every point rises by a tenth of the panel height in pixels. This
                ' is a pure translation, so ptTotyu gets the same offset whether it holds panel or
                ' screen coordinates.
                If drawFlag = True Then
                    ptStart.Y = CInt(ptStart.Y - main_bord.Height * 0.1)
                    ptTotyu.Y = CInt(ptTotyu.Y - main_bord.Height * 0.1)
                    ptHukusya1.Y = CInt(ptHukusya1.Y - main_bord.Height * 0.1)
                    ptHukusya2.Y = CInt(ptHukusya2.Y - main_bord.Height * 0.1)
                End If
            ElseIf System.Windows.Forms.Control.ModifierKeys = Keys.Control Then
                GentenX = GentenX - 0.1
                w = Int(main_bord.Width / scaleFactor)
                ' This is the world X at the right edge after the move, capped at 60000. The other
                ' pan directions check the left and top edges against the same bound.
                If Int(w / 2 - w * GentenX) > 60000 Then
                    GentenX = GentenX + 0.1
                    Exit Sub
                End If
                If drawFlag = True Then
                    ptStart.X = CInt(ptStart.X - main_bord.Width * 0.1)
                    ptTotyu.X = CInt(ptTotyu.X - main_bord.Width * 0.1)
                    ptHukusya1.X = CInt(ptHukusya1.X - main_bord.Width * 0.1)
                    ptHukusya2.X = CInt(ptHukusya2.X - main_bord.Width * 0.1)
                End If
            Else
                ' Zooms out by 0.005 per notch. The scale stays within 0.01 to 0.08 pixels per
                ' world unit, and a step outside that range is restored from Keep.
                scaleFactor = scaleFactor - 0.005F
                If scaleFactor < 0.01 Then
                    scaleFactor = Keep
                    Exit Sub
                End If
                If drawFlag = True Then
                    w = main_bord.Width
                    h = main_bord.Height
                    w = Int(w / scaleFactor)
                    h = Int(h / scaleFactor)
                    ' The edges are recomputed under the new scale so the saved world points can
                    ' be re-projected. For example, at 0.025 the 800-pixel panel spans w = 32000
                    ' and BasePX = -16000, so curPtX 10000 lands at (10000 + 16000) * 0.025 = 650.
                    BasePX = Int(-w / 2 - w * GentenX)
                    BasePY = Int(h / 2 + h * GentenY)
                    ' WorkStyle 7 re-projects from the SankakuX/SankakuY vertices. ptTotyu is
                    ' converted to screen coordinates with PointToScreen, while ptStart stays in
                    ' panel coordinates. Sankaku values other than 0 and 1 update neither point.
                    If WorkStyle = 7 Then
                        If Sankaku = 0 Then
                            ptStart.X = CInt((SankakuX(0) - BasePX) * scaleFactor)
                            ptStart.Y = CInt((BasePY - SankakuY(0)) * scaleFactor)
                            ptTotyu.X = CInt((SankakuX(0) - BasePX) * scaleFactor)
                            ptTotyu.Y = CInt((BasePY - SankakuY(0)) * scaleFactor)
                            ptTotyu = main_bord.PointToScreen(ptTotyu)
                        ElseIf Sankaku = 1 Then
                            ptTotyu.X = CInt((SankakuX(0) - BasePX) * scaleFactor)
                            ptTotyu.Y = CInt((BasePY - SankakuY(0)) * scaleFactor)
                            ptTotyu = main_bord.PointToScreen(ptTotyu)
                            ptStart.X = CInt((SankakuX(1) - BasePX) * scaleFactor)
                            ptStart.Y = CInt((BasePY - SankakuY(1)) * scaleFactor)
                        End If
                    ElseIf WorkStyle = 5 Or WorkStyle = 6 Then
                        ' Selection styles 0 and 13 use a fixed row count: four rows when
                        ' SutiNyurokuData(16) is 0 and three otherwise. Other styles use
                        ' ItijiDataCount rows, and a count of zero leaves ptSakuzu untouched.
                        If WorkSentakuSyile = 0 Or WorkSentakuSyile = 13 Then
                            If SutiNyurokuData(16) = 0 Then
                                For i = 1 To 4 Step 1
                                    ptSakuzu(i * 2 - 2).X = Int((Val(ItijiData(i, 1)) - PX1) * scaleFactor)
                                    ptSakuzu(i * 2 - 2).Y = -Int((Val(ItijiData(i, 2)) - PY1) * scaleFactor)
                                    ptSakuzu(i * 2 - 1).X = Int((Val(ItijiData(i, 3)) - PX1) * scaleFactor)
                                    ptSakuzu(i * 2 - 1).Y = -Int((Val(ItijiData(i, 4)) - PY1) * scaleFactor)
                                Next i
                            Else
                                For j = 1 To 3 Step 1
                                    ptSakuzu(j * 2 - 2).X = Int((Val(ItijiData(j, 1)) - PX1) * scaleFactor)
                                    ptSakuzu(j * 2 - 2).Y = -Int((Val(ItijiData(j, 2)) - PY1) * scaleFactor)
                                    ptSakuzu(j * 2 - 1).X = Int((Val(ItijiData(j, 3)) - PX1) * scaleFactor)
                                    ptSakuzu(j * 2 - 1).Y = -Int((Val(ItijiData(j, 4)) - PY1) * scaleFactor)
                                Next j
                            End If
                        Else
                            For k = 1 To ItijiDataCount Step 1
                                ptSakuzu(k * 2 - 2).X = Int((Val(ItijiData(k, 1)) - PX1) * scaleFactor)
                                ptSakuzu(k * 2 - 2).Y = -Int((Val(ItijiData(k, 2)) - PY1) * scaleFactor)
                                ptSakuzu(k * 2 - 1).X = Int((Val(ItijiData(k, 3)) - PX1) * scaleFactor)
                                ptSakuzu(k * 2 - 1).Y = -Int((Val(ItijiData(k, 4)) - PY1) * scaleFactor)
                            Next k
                        End If
                        ' ptStart returns to the world point it held before the zoom, via
                        ' curPtX/curPtY.
                        ptStart.X = CInt((curPtX - BasePX) * scaleFactor)
                        ptStart.Y = CInt((BasePY - curPtY) * scaleFactor)
                    ElseIf WorkStyle = 18 Then

                    ElseIf WorkStyle = 31 Or TakakuNyurokuChk Then
                        ptTotyu.X = CInt((TakakuX(1) - BasePX) * scaleFactor)
                        ptTotyu.Y = CInt((BasePY - TakakuY(1)) * scaleFactor)
                        ptTotyu = main_bord.PointToScreen(ptTotyu)
                        ' KakudaiKaisu is reset to zero whenever a polygon in progress is
                        ' re-projected on zoom.
                        KakudaiKaisu = 0
                        ' For WorkStyle 31 or a polygon in progress, the last entry, at
                        ' TakakuCount - 1, sets ptStart, while ptTotyu comes from entry 1.
                        ptStart.X = CInt((TakakuX(TakakuCount - 1) - BasePX) * scaleFactor)
                        ptStart.Y = CInt((BasePY - TakakuY(TakakuCount - 1)) * scaleFactor)

                    Else
                        ' In the default case only ptStart is re-projected from its saved world
                        ' position, which keeps the anchor fixed on the drawing.
                        ptStart.X = CInt((curPtX - BasePX) * scaleFactor)
                        ptStart.Y = CInt((BasePY - curPtY) * scaleFactor)

                    End If
                End If
            End If
        Else
            If System.Windows.Forms.Control.ModifierKeys = Keys.Shift Then
                ' Raising GentenY shifts the view up. The check is on BasePY, the top edge, which
                ' may not exceed 60000.
                GentenY = GentenY + 0.1
                h = Int(main_bord.Height / scaleFactor)
                If Int(h / 2 + h * GentenY) > 60000 Then
                    GentenY = GentenY - 0.1
                    Exit Sub
                End If

                If drawFlag = True Then
                    ' Points move down by a tenth of the panel height, matching the rise in
                    ' BasePY.
                    ptStart.Y = CInt(ptStart.Y + main_bord.Height * 0.1)
                    ptTotyu.Y = CInt(ptTotyu.Y + main_bord.Height * 0.1)
                    ptHukusya1.Y = CInt(ptHukusya1.Y + main_bord.Height * 0.1)
                    ptHukusya2.Y = CInt(ptHukusya2.Y + main_bord.Height * 0.1)

                End If
            ElseIf System.Windows.Forms.Control.ModifierKeys = Keys.Control Then
                GentenX = GentenX + 0.1
                w = Int(main_bord.Width / scaleFactor)
                ' Raising GentenX moves the view left. The left edge BasePX may not go below
                ' -60000.
                If Int(-w / 2 - w * GentenX) < -60000 Then
                    GentenX = GentenX - 0.1
                    Exit Sub
                End If
                If drawFlag = True Then
                    ptStart.X = CInt(ptStart.X + main_bord.Width * 0.1)
                    ptTotyu.X = CInt(ptTotyu.X + main_bord.Width * 0.1)
                    ptHukusya1.X = CInt(ptHukusya1.X + main_bord.Width * 0.1)
                    ptHukusya2.X = CInt(ptHukusya2.X + main_bord.Width * 0.1)
                End If
            Else
                ' Zooms in by 0.005 per notch, capped at 0.08. The re-projection below mirrors the
                ' zoom-out branch.
                scaleFactor = scaleFactor + 0.005F
                If scaleFactor > 0.08 Then
                    scaleFactor = Keep
                    Exit Sub
                End If
                If drawFlag = True Then
                    w = main_bord.Width
                    h = main_bord.Height
                    w = Int(w / scaleFactor)
                    h = Int(h / scaleFactor)
                    BasePX = Int(-w / 2 - w * GentenX)
                    BasePY = Int(h / 2 + h * GentenY)
                    If WorkStyle = 7 Then
                        If Sankaku = 0 Then
                            ptStart.X = CInt((SankakuX(0) - BasePX) * scaleFactor)
                            ptStart.Y = CInt((BasePY - SankakuY(0)) * scaleFactor)
                            ptTotyu.X = CInt((SankakuX(0) - BasePX) * scaleFactor)
                            ptTotyu.Y = CInt((BasePY - SankakuY(0)) * scaleFactor)
                            ptTotyu = main_bord.PointToScreen(ptTotyu)
                        ElseIf Sankaku = 1 Then
                            ptTotyu.X = CInt((SankakuX(0) - BasePX) * scaleFactor)
                            ptTotyu.Y = CInt((BasePY - SankakuY(0)) * scaleFactor)
                            ptTotyu = main_bord.PointToScreen(ptTotyu)
                            ptStart.X = CInt((SankakuX(1) - BasePX) * scaleFactor)
                            ptStart.Y = CInt((BasePY - SankakuY(1)) * scaleFactor)
                        End If
                    ElseIf WorkStyle = 5 Or WorkStyle = 6 Then
                        If WorkSentakuSyile = 0 Or WorkSentakuSyile = 13 Then
                            If SutiNyurokuData(16) = 0 Then
                                For L = 1 To 4 Step 1
                                    ptSakuzu(L * 2 - 2).X = Int((Val(ItijiData(L, 1)) - PX1) * scaleFactor)
                                    ptSakuzu(L * 2 - 2).Y = -Int((Val(ItijiData(L, 2)) - PY1) * scaleFactor)
                                    ptSakuzu(L * 2 - 1).X = Int((Val(ItijiData(L, 3)) - PX1) * scaleFactor)
                                    ptSakuzu(L * 2 - 1).Y = -Int((Val(ItijiData(L, 4)) - PY1) * scaleFactor)
                                Next L
                            Else
                                For m = 1 To 3 Step 1
                                    ptSakuzu(m * 2 - 2).X = Int((Val(ItijiData(m, 1)) - PX1) * scaleFactor)
                                    ptSakuzu(m * 2 - 2).Y = -Int((Val(ItijiData(m, 2)) - PY1) * scaleFactor)
                                    ptSakuzu(m * 2 - 1).X = Int((Val(ItijiData(m, 3)) - PX1) * scaleFactor)
                                    ptSakuzu(m * 2 - 1).Y = -Int((Val(ItijiData(m, 4)) - PY1) * scaleFactor)
                                Next m
                            End If
                        Else
                            For n = 1 To ItijiDataCount Step 1
                                ptSakuzu(n * 2 - 2).X = Int((Val(ItijiData(n, 1)) - PX1) * scaleFactor)
                                ptSakuzu(n * 2 - 2).Y = -Int((Val(ItijiData(n, 2)) - PY1) * scaleFactor)
                                ptSakuzu(n * 2 - 1).X = Int((Val(ItijiData(n, 3)) - PX1) * scaleFactor)
                                ptSakuzu(n * 2 - 1).Y = -Int((Val(ItijiData(n, 4)) - PY1) * scaleFactor)
                            Next n
                        End If
                        ptStart.X = CInt((curPtX - BasePX) * scaleFactor)
                        ptStart.Y = CInt((BasePY - curPtY) * scaleFactor)
                    ElseIf WorkStyle = 18 Then

                    ElseIf WorkStyle = 31 Or TakakuNyurokuChk Then
                        ptTotyu.X = CInt((TakakuX(1) - BasePX) * scaleFactor)
                        ptTotyu.Y = CInt((BasePY - TakakuY(1)) * scaleFactor)
                        ptTotyu = main_bord.PointToScreen(ptTotyu)
                        KakudaiKaisu = 0
                        ptStart.X = CInt((TakakuX(TakakuCount - 1) - BasePX) * scaleFactor)
                        ptStart.Y = CInt((BasePY - TakakuY(TakakuCount - 1)) * scaleFactor)

                    Else
                        ptStart.X = CInt((curPtX - BasePX) * scaleFactor)
                        ptStart.Y = CInt((BasePY - curPtY) * scaleFactor)

                    End If
                End If
            End If
        End If
        ' ptEnd is set to -500000 on both axes before the redraw, far outside the ±60000 range the
        ' pan checks allow. The early Exit Sub paths skip this and the redraw.
        ptEnd.X = -500000
        ptEnd.Y = -500000
        ' Repaints the panel using the new GentenX, GentenY and scaleFactor.
        GamenSaihyoji()
        Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default

    End Sub
End Class
