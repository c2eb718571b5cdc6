' Redraws the plan view on main_bord. It replaces the PictureBox bitmap and sets the class-level
' Graphics g to a world coordinate system with Y pointing up, centred on the board and shifted by
' GentenX and GentenY. It then draws the grid, the orange origin axes, the members chosen by
' WorkSentakuSyile and the view menu items, and the optional range outline. Last come white margin
' bands with coordinate labels, which are drawn over anything beneath them. Past a zoom limit set
' by ScaleHyoji, the bands, the labels and the closing SankakuPaint2 call are all skipped.
Imports RalviTec.Ktplate
Imports RalviTec.Module1

Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    Sub GamenSaihyoji()

        ' With On Error Resume Next, a failing statement or a call that raises is skipped and
        ' execution goes on at the next statement. An error therefore leaves a partly drawn
        ' picture instead of an exception.
        On Error Resume Next

        '作図要素を表示

        Dim WKBM As Integer = main_bord.Width  'PictureBox の幅を取得
        Dim WKBH As Integer = main_bord.Height  'PictureBox の高さを取得
        ' A board smaller than 10 pixels in either direction is not redrawn and keeps its current
        ' image.
        If WKBM < 10 Then Exit Sub
        If WKBH < 10 Then Exit Sub
        ' While GamenHyojiChk is True the redraw is suppressed. The check comes before any bitmap
        ' is allocated.
        If GamenHyojiChk = True Then Exit Sub

        Dim img As Bitmap = New Bitmap(main_bord.Width, main_bord.Height)

        ' The new bitmap is attached before the old image is disposed, so the PictureBox never
        ' holds a disposed image. The old g is disposed because it was bound to the replaced
        ' bitmap.
        Dim oldImg As Image = main_bord.Image
        main_bord.Image = img
        If g IsNot Nothing Then g.Dispose()
        If oldImg IsNot Nothing Then oldImg.Dispose()

        ' Every drawing call below, including the member display routines, runs after g's
        ' transform has been set in the next steps.
        g = Graphics.FromImage(main_bord.Image)
        'アンチエイリアス
        g.TextRenderingHint = Drawing.Text.TextRenderingHint.AntiAlias

        '表示倍率の初期設定
        If SaisyoScaleChk = False Then
            ' The starting zoom is computed only once, while SaisyoScaleChk is False; for example,
            ' HyojunBairitu 2 gives 0.033 pixels per world unit. Later redraws keep whatever
            ' scaleFactor currently holds.
            scaleFactor = HyojunBairitu * 0.005 + 0.023 '初期倍率
            SaisyoScaleChk = True
        End If

        Dim gw As Integer = main_bord.Width
        Dim gh As Integer = main_bord.Height

        ' The world origin sits at the board centre plus a fraction of the board size; for
        ' example, width 800 with GentenX 0.1 puts it 480 pixels from the left.
        g.TranslateTransform(gw / 2 + gw * GentenX, gh / 2 + gh * GentenY)
        ' The negative Y scale makes world Y grow upward. This is why text later needs a temporary
        ' second flip.
        g.ScaleTransform(scaleFactor, -scaleFactor)

        ' From here gw and gh hold the board size in world units; for example, 800 pixels at
        ' scaleFactor 0.05 gives 16000.
        gw = Int(gw / scaleFactor)
        gh = Int(gh / scaleFactor)

        ' These are the visible world extents. With gw 16000 and GentenX 0.1, gxl is -9600 and gxr
        ' is 6400, which map back to pixel columns 0 and 800; gyu and gyd are the top and bottom
        ' edges, worked out the same way.
        Dim gxl As Integer = Int(-gw / 2 - gw * GentenX)
        Dim gxr As Integer = Int(gw / 2 - gw * GentenX)
        Dim gyu As Integer = Int(gh / 2 + gh * GentenY)
        Dim gyd As Integer = Int(-gh / 2 + gh * GentenY)

        ' This pen exists so the first m.Dispose in a grid loop, or the one after the grid when no
        ' grid is drawn, always has a pen to release.
        Dim m As New Pen(ColorTranslator.FromOle(RGB(240, 240, 240)))


        Dim px1(4), py1(), w, i, x, y, h, ax, ay, bx, by, gx, gy, gx1, gy1, tana As Integer
        Dim ykk, ykk1 As Integer

        'グリッド表示
        If GRIDONCHK = False Then

        ElseIf GRIDBunkatu = 2 Or GRIDBunkatu = 4 Then

            ' In this mode lines fall every GRID units, and ykk alternates, so i=1 is dashed and
            ' i=2 is solid. Solid lines therefore land on multiples of 2*GRID, the same positions
            ' where coordinate labels are written later.
            ykk = 1

            For i = 1 To 200

                ' Val reads the leading number of GRID. If it yields 0, every x is 0, the exit
                ' test never passes and all 200 passes draw on the axis.
                x = Int(i * Val(GRID))

                ' The loop stops only once both the line at x and its mirror at -x are outside the
                ' visible width. While either side still shows, the loop continues, and the tests
                ' below draw only the visible side.
                If -x < gxl And x > gxr Then

                    Exit For
                End If
                ' Each pass disposes the previous pen before creating its own; the last pen is
                ' released after the grid.
                m.Dispose()

                If ykk = 0 Then

                    ykk = 1

                    ' With GRIDColorUpCHK set, solid lines get one grey step darker than dashed
                    ' ones; for example, GridColor 0 gives 206 instead of 230. At GridColor 3 both
                    ' are 122.
                    If GRIDColorUpCHK = True Then

                        Select Case GridColor
                            Case 0
                                m = New Pen(ColorTranslator.FromOle(RGB(206, 206, 206)))
                            Case 1
                                m = New Pen(ColorTranslator.FromOle(RGB(170, 170, 170)))
                            Case 2
                                m = New Pen(ColorTranslator.FromOle(RGB(122, 122, 122)))
                            Case 3
                                m = New Pen(ColorTranslator.FromOle(RGB(122, 122, 122)))
                        End Select


                    Else

                        Select Case GridColor
                            Case 0
                                m = New Pen(ColorTranslator.FromOle(RGB(230, 230, 230)))
                            Case 1
                                m = New Pen(ColorTranslator.FromOle(RGB(206, 206, 206)))
                            Case 2
                                m = New Pen(ColorTranslator.FromOle(RGB(170, 170, 170)))
                            Case 3
                                m = New Pen(ColorTranslator.FromOle(RGB(122, 122, 122)))
                        End Select

                    End If


                    m.DashStyle = Drawing2D.DashStyle.Solid

                Else
                    ykk = 0

                    Select Case GridColor
                        Case 0
                            m = New Pen(ColorTranslator.FromOle(RGB(230, 230, 230)))
                        Case 1
                            m = New Pen(ColorTranslator.FromOle(RGB(206, 206, 206)))
                        Case 2
                            m = New Pen(ColorTranslator.FromOle(RGB(170, 170, 170)))
                        Case 3
                            m = New Pen(ColorTranslator.FromOle(RGB(122, 122, 122)))
                    End Select

                    m.DashStyle = Drawing2D.DashStyle.Dash

                    ' Below scaleFactor 0.025 the dashed lines are skipped, leaving only the solid
                    ' 2*GRID lines so a zoomed-out grid does not crowd.
                    If scaleFactor < 0.025 Then Continue For

                End If

                ' Each vertical line spans the full visible height and is drawn only if it lies
                ' inside the visible width.
                If x < gxr Then g.DrawLine(m, x, gyd, x, gyu)
                If -x > gxl Then g.DrawLine(m, -x, gyd, -x, gyu)

            Next i

            '横線
            ykk = 1
            ' Horizontal lines repeat the vertical pass, with the same alternation and skip rule,
            ' tested against gyd and gyu instead.
            For i = 1 To 200

                x = Int(i * Val(GRID))
                If -x < gyd And x > gyu Then Exit For
                m.Dispose()

                If ykk = 0 Then

                    ykk = 1

                    If GRIDColorUpCHK = True Then

                        Select Case GridColor
                            Case 0
                                m = New Pen(ColorTranslator.FromOle(RGB(206, 206, 206)))
                            Case 1
                                m = New Pen(ColorTranslator.FromOle(RGB(170, 170, 170)))
                            Case 2
                                m = New Pen(ColorTranslator.FromOle(RGB(122, 122, 122)))
                            Case 3
                                m = New Pen(ColorTranslator.FromOle(RGB(122, 122, 122)))
                        End Select


                    Else
                        Select Case GridColor
                            Case 0
                                m = New Pen(ColorTranslator.FromOle(RGB(230, 230, 230)))
                            Case 1
                                m = New Pen(ColorTranslator.FromOle(RGB(206, 206, 206)))
                            Case 2
                                m = New Pen(ColorTranslator.FromOle(RGB(170, 170, 170)))
                            Case 3
                                m = New Pen(ColorTranslator.FromOle(RGB(122, 122, 122)))
                        End Select

                    End If

                    m.DashStyle = Drawing2D.DashStyle.Solid

                Else
                    ykk = 0

                    Select Case GridColor
                        Case 0
                            m = New Pen(ColorTranslator.FromOle(RGB(230, 230, 230)))
                        Case 1
                            m = New Pen(ColorTranslator.FromOle(RGB(206, 206, 206)))
                        Case 2
                            m = New Pen(ColorTranslator.FromOle(RGB(170, 170, 170)))
                        Case 3
                            m = New Pen(ColorTranslator.FromOle(RGB(122, 122, 122)))
                    End Select

                    m.DashStyle = Drawing2D.DashStyle.Dash

                    If scaleFactor < 0.025 Then Continue For

                End If

                ' Each horizontal line spans the full visible width; the line at x and its mirror
                ' at -x are tested separately.
                If x < gyu Then g.DrawLine(m, gxl, x, gxr, x)
                If -x > gyd Then g.DrawLine(m, gxl, -x, gxr, -x)

            Next i

        ElseIf GRIDBunkatu = 3 Or GRIDBunkatu = 6 Then



            '縦線
            ykk = 1
            ' In this mode spacing is two thirds of GRID. Here ykk is advanced inside the dashed
            ' branch, going 1, 2, 0, so i=1 and i=2 are dashed and i=3 is solid. Solid lines again
            ' fall every 2*GRID. GRIDBunkatu values other than 2, 3, 4 or 6 draw no grid.
            For i = 1 To 200

                ' Int truncates; for example, GRID 1000 gives 666, 1333 and 2000, and only the
                ' solid third line lands exactly on 2000.
                x = Int(i * Val(GRID) * 2 / 3)

                If -x < gxl And x > gxr Then
                    Exit For
                End If
                m.Dispose()

                If ykk = 0 Then

                    ykk = 1

                    If GRIDColorUpCHK = True Then

                        Select Case GridColor
                            Case 0
                                m = New Pen(ColorTranslator.FromOle(RGB(206, 206, 206)))
                            Case 1
                                m = New Pen(ColorTranslator.FromOle(RGB(170, 170, 170)))
                            Case 2
                                m = New Pen(ColorTranslator.FromOle(RGB(122, 122, 122)))
                            Case 3
                                m = New Pen(ColorTranslator.FromOle(RGB(122, 122, 122)))

                        End Select

                    Else

                        Select Case GridColor
                            Case 0
                                m = New Pen(ColorTranslator.FromOle(RGB(230, 230, 230)))
                            Case 1
                                m = New Pen(ColorTranslator.FromOle(RGB(206, 206, 206)))
                            Case 2
                                m = New Pen(ColorTranslator.FromOle(RGB(170, 170, 170)))
                            Case 3
                                m = New Pen(ColorTranslator.FromOle(RGB(122, 122, 122)))
                        End Select

                    End If

                    m.DashStyle = Drawing2D.DashStyle.Solid

                Else

                    Select Case GridColor
                        Case 0
                            m = New Pen(ColorTranslator.FromOle(RGB(230, 230, 230)))
                        Case 1
                            m = New Pen(ColorTranslator.FromOle(RGB(206, 206, 206)))
                        Case 2
                            m = New Pen(ColorTranslator.FromOle(RGB(170, 170, 170)))
                        Case 3
                            m = New Pen(ColorTranslator.FromOle(RGB(122, 122, 122)))
                    End Select

                    m.DashStyle = Drawing2D.DashStyle.Dash

                    ykk = ykk + 1
                    If ykk = 3 Then ykk = 0

                    ' Below scaleFactor 0.025 only every third line, the solid one, is drawn in
                    ' this mode.
                    If scaleFactor < 0.025 Then Continue For

                End If

                If x < gxr Then g.DrawLine(m, x, gyd, x, gyu)
                If -x > gxl Then g.DrawLine(m, -x, gyd, -x, gyu)

            Next i

            '横線
            ykk = 1
            For i = 1 To 200

                ' The horizontal pass uses the same spacing and the same three-step ykk cycle as
                ' the vertical pass.
                x = Int(i * Val(GRID) * 2 / 3)
                If -x < gyd And x > gyu Then Exit For
                m.Dispose()

                If ykk = 0 Then

                    ykk = 1

                    If GRIDColorUpCHK = True Then

                        Select Case GridColor
                            Case 0
                                m = New Pen(ColorTranslator.FromOle(RGB(206, 206, 206)))
                            Case 1
                                m = New Pen(ColorTranslator.FromOle(RGB(170, 170, 170)))
                            Case 2
                                m = New Pen(ColorTranslator.FromOle(RGB(122, 122, 122)))
                            Case 3
                                m = New Pen(ColorTranslator.FromOle(RGB(122, 122, 122)))
                        End Select

                    Else

                        Select Case GridColor
                            Case 0
                                m = New Pen(ColorTranslator.FromOle(RGB(230, 230, 230)))
                            Case 1
                                m = New Pen(ColorTranslator.FromOle(RGB(206, 206, 206)))
                            Case 2
                                m = New Pen(ColorTranslator.FromOle(RGB(170, 170, 170)))
                            Case 3
                                m = New Pen(ColorTranslator.FromOle(RGB(122, 122, 122)))
                        End Select

                    End If

                    m.DashStyle = Drawing2D.DashStyle.Solid

                Else

                    Select Case GridColor
                        Case 0
                            m = New Pen(ColorTranslator.FromOle(RGB(230, 230, 230)))
                        Case 1
                            m = New Pen(ColorTranslator.FromOle(RGB(206, 206, 206)))
                        Case 2
                            m = New Pen(ColorTranslator.FromOle(RGB(170, 170, 170)))
                        Case 3
                            m = New Pen(ColorTranslator.FromOle(RGB(122, 122, 122)))
                    End Select

                    m.DashStyle = Drawing2D.DashStyle.Dash

                    ykk = ykk + 1
                    If ykk = 3 Then ykk = 0

                    If scaleFactor < 0.025 Then Continue For


                End If

                ' As in the vertical pass, each horizontal line is drawn only if it lies inside
                ' the visible height.
                If x < gyu Then g.DrawLine(m, gxl, x, gxr, x)
                If -x > gyd Then g.DrawLine(m, gxl, -x, gxr, -x)

            Next i

        End If

        ' The last grid pen is released. The orange axes through the world origin are drawn after
        ' the grid so they sit on top of it, spanning the whole visible range.
        m.Dispose()
        g.DrawLine(Pens.Orange, gxl, 0, gxr, 0)
        g.DrawLine(Pens.Orange, 0, gyd, 0, gyu)
        '壁筋かい同時
        If 全部材一括表示ToolStripMenuItem.Checked = True And 斜部材表示ToolStripMenuItem.Checked = False Then

            横架材表示4()
            壁表示6()
            筋かい表示3()
            柱表示3()

            横架材表示()
            床表示2()
            壁表示2()
            壁表示()
            壁表示13()
            制震壁表示()
            筋かい表示()
            柱表示()

        ElseIf WorkSentakuSyile = 1 Then  '耐力部材入力

            ' In each input mode the 斜部材表示 menu item selects a reduced set of calls. It also
            ' blocks the all-members branch above and the reference and auxiliary overlays after
            ' the mode branches.
            If 斜部材表示ToolStripMenuItem.Checked = True Then

                斜め壁１表示()
                柱表示2()


            Else

                横架材表示2()
                If 壁同時表示ToolStripMenuItem.Checked = True Then
                    壁表示2()
                    壁表示()
                    Dim aa As Integer = 0
                    ' This scans Kabe3Data for any row whose column 0 equals Kaisu and stops at
                    ' the first match. When Kabe3Count is 0 the scan is skipped and aa stays 0, so
                    ' the two ID routines run instead of 壁表示13.
                    If Kabe3Count <> 0 Then
                        For i = 0 To Kabe3Count - 1
                            If Kabe3Data(i, 0) = Kaisu Then
                                aa = 1
                                Exit For
                            End If
                        Next
                    End If

                    ' The same scan-and-choose step is repeated in modes 9 and 14, but there 壁表示
                    ' and 壁表示2 run in the opposite order.
                    If aa = 1 Then
                        壁表示13()
                    Else
                        壁２部材ＩＤ表示()
                        壁１部材ＩＤ表示()
                    End If
                Else
                    壁表示4()
                    壁表示14()
                    壁表示()
                    壁１部材ＩＤ表示()

                End If

                制震壁表示2()
                筋かい表示2()
                柱表示2()

            End If

        ElseIf WorkSentakuSyile = 9 Then   '準耐震壁

            If 斜部材表示ToolStripMenuItem.Checked = True Then

                斜め壁２表示()
                柱表示2()

            Else

                横架材表示2()
                If 壁同時表示ToolStripMenuItem.Checked = True Then
                    壁表示()
                    壁表示2()
                    Dim aa As Integer = 0
                    If Kabe3Count <> 0 Then
                        For i = 0 To Kabe3Count - 1
                            If Kabe3Data(i, 0) = Kaisu Then
                                aa = 1
                                Exit For
                            End If
                        Next
                    End If

                    If aa = 1 Then
                        壁表示13()
                    Else
                        壁２部材ＩＤ表示()
                        壁１部材ＩＤ表示()
                    End If
                Else
                    壁表示3()
                    壁表示14()
                    壁表示2()
                    壁２部材ＩＤ表示()

                End If
                制震壁表示2()
                筋かい表示2()
                柱表示2()

            End If

        ElseIf WorkSentakuSyile = 14 Then   '準耐震＋耐力壁

            If 斜部材表示ToolStripMenuItem.Checked = True Then

                斜め壁３表示()
                柱表示2()
            Else


                横架材表示2()
                If 壁同時表示ToolStripMenuItem.Checked = True Then
                    壁表示()
                    壁表示2()
                    Dim aa As Integer = 0
                    If Kabe3Count <> 0 Then
                        For i = 0 To Kabe3Count - 1
                            If Kabe3Data(i, 0) = Kaisu Then
                                aa = 1
                                Exit For
                            End If
                        Next
                    End If

                    If aa = 1 Then
                        壁表示13()
                    Else
                        壁２部材ＩＤ表示()
                        壁１部材ＩＤ表示()
                    End If
                Else
                    壁表示3()
                    壁表示4()
                    壁表示13()
                    壁３部材ＩＤ表示()

                End If
                制震壁表示2()
                筋かい表示2()
                柱表示2()

            End If

        ElseIf WorkSentakuSyile = 15 Then  '制震部材入力


            ' Mode 15 has no menu choice between layered views; it always finishes with 制震壁ＩＤ表示
            ' outside the diagonal view.
            If 斜部材表示ToolStripMenuItem.Checked = True Then

                横架材表示2()
                斜め制震壁表示()
                柱表示2()

            Else

                横架材表示2()
                壁表示3()
                壁表示4()
                壁表示14()
                筋かい表示2()
                制震壁表示()
                柱表示2()

                制震壁ＩＤ表示()

            End If

        ElseIf WorkSentakuSyile = 3 Then    '柱部材入力

            ' The two menu items are tested in order, so the joint-ID view wins when both are
            ' checked. Only the final branch draws the surrounding members.
            If 柱端部接合部ＩＤ表示ToolStripMenuItem.Checked = True Then

                柱表示()
                柱接合部ＩＤ表示()

            ElseIf 柱部材寸法表示ToolStripMenuItem.Checked = True Then


                柱表示()
                柱部材寸法表示()

            Else
                横架材表示2()
                壁表示3()
                壁表示4()
                壁表示14()
                制震壁表示2()
                筋かい表示2()
                柱表示3()

                柱表示()
            End If

        ElseIf WorkSentakuSyile = 0 Then    '床部材入力

            ' Modes 0 and 13 run the same sequence. The lower-level menu item adds 横架材表示4 before
            ' the others, and RadioButton上階 adds a further set of calls after the ID display.
            If 下層横架材等ToolStripMenuItem.Checked = True Then
                横架材表示4()
            End If
            床表示()
            横架材表示2()
            柱表示2()

            床部材ＩＤ表示()
            If RadioButton上階.Checked = True Then
                壁表示3()
                壁表示4()
                壁表示14()
                制震壁表示2()
                筋かい表示2()
                柱表示2()
            End If

        ElseIf WorkSentakuSyile = 13 Then '小屋根伏図入力


            If 下層横架材等ToolStripMenuItem.Checked = True Then
                横架材表示4()
            End If
            床表示()
            横架材表示2()
            柱表示2()

            床部材ＩＤ表示()
            If RadioButton上階.Checked = True Then
                壁表示3()
                壁表示4()
                壁表示14()
                制震壁表示2()
                筋かい表示2()
                柱表示2()
            End If

        ElseIf WorkSentakuSyile = 4 Then    '横架材入力


            ' As in column mode, the joint-ID item is tested before the beams-only item, and only
            ' the last branch layers in walls, braces and posts.
            If 横架材端部接合部ＩＤ表示ToolStripMenuItem.Checked = True Then
                横架材表示()
                横架材接合部ＩＤ表示()
                通し柱表示()


            ElseIf 横架材のみ表示ToolStripMenuItem.Checked = True Then

                横架材表示()
                横架材部材寸法表示()


            Else

                ' When checked, 横架材表示4 runs first in this branch, before the walls, braces, posts
                ' and beams.
                If 下層横架材等ToolStripMenuItem.Checked = True Then 横架材表示4()

                壁表示6()
                筋かい表示3()
                柱表示3()

                横架材表示()

                ' The optional floor layer runs between 横架材表示 and 柱表示2, so 柱表示2 is still the last
                ' call in this branch.
                If 横架材入力時床材表示有ToolStripMenuItem.Checked = True Then
                    床表示2()

                    壁表示3()
                    壁表示4()
                    壁表示14()
                    制震壁表示2()
                    筋かい表示2()

                    横架材表示3()

                End If

                柱表示2()

            End If

        ElseIf WorkSentakuSyile = 10 Then    '斜め筋かい部材入力

            ' Mode 10 has the same layered sequence as mode 15, but ends with 筋かい部材ＩＤ表示 and calls
            ' 筋かい表示 rather than 筋かい表示2.
            If 斜部材表示ToolStripMenuItem.Checked = True Then

                横架材表示2()
                斜め筋かい表示()
                柱表示2()

            Else

                横架材表示2()
                壁表示3()
                壁表示4()
                壁表示14()
                制震壁表示2()
                筋かい表示()
                柱表示2()

                筋かい部材ＩＤ表示()

            End If

        ElseIf WorkSentakuSyile = 11 Then    '床面積ライン入力

            横架材表示2()
            壁表示3()
            壁表示4()
            壁表示14()
            制震壁表示2()
            筋かい表示2()
            柱表示2()
            床面積ライン表示()

        ElseIf WorkSentakuSyile = 12 Then

            横架材表示2()
            壁表示3()
            壁表示4()
            壁表示14()
            制震壁表示2()
            筋かい表示2()
            柱表示2()
            壁長ライン表示()

        End If

        ' A WorkSentakuSyile value not matched above draws no members, only the grid, the axes and
        ' these overlays.
        If 斜部材表示ToolStripMenuItem.Checked = False Then 基準点表示()
        If 補助線表示ToolStripMenuItem.Checked = True And 斜部材表示ToolStripMenuItem.Checked = False Then 補助線表示()

        If 表示座標範囲線表示ToolStripMenuItem.Checked = True Then

            If KyokaiData(1, 0) = 1000 Then


                m = New Pen(Color.Red)
                m.DashStyle = Drawing2D.DashStyle.Solid
                m.Width = 50

                Dim ii As Integer

                For ii = 1 To 4
                    For x = 1 To 4

                        ' Here x is reused as the column index, and each value goes through Val
                        ' and then Int, so fractions are truncated.
                        px1(x) = Int(Val(KyokaiData(ii, x)))

                    Next
                    g.DrawLine(m, px1(1), px1(2), px1(3), px1(4))

                Next ii


            Else

                '表示座標範囲を赤点線で描画
                m = New Pen(Color.Red)
                m.DashStyle = Drawing2D.DashStyle.Dot
                ' The square has half-side HyojiZahyo; for example, 10000 draws from -10000 to
                ' 10000 on both axes.
                x = Int(HyojiZahyo)

                g.DrawLine(m, -x, -x, x, -x)
                g.DrawLine(m, -x, x, x, x)
                g.DrawLine(m, -x, -x, -x, x)
                g.DrawLine(m, x, -x, x, x)

            End If

        End If

        ' The limit is 0.04 plus 0.005 per ScaleHyoji step, covering values 0 to 4; other
        ' ScaleHyoji values never exit here. Exiting also skips SankakuPaint2 at the end.
        If ScaleHyoji = 0 And scaleFactor > 0.04 Then Exit Sub
        If ScaleHyoji = 1 And scaleFactor > 0.045 Then Exit Sub
        If ScaleHyoji = 2 And scaleFactor > 0.05 Then Exit Sub
        If ScaleHyoji = 3 And scaleFactor > 0.055 Then Exit Sub
        If ScaleHyoji = 4 And scaleFactor > 0.06 Then Exit Sub

        ' This first font is replaced before any text is drawn.
        Dim MOJI As Integer = 300

        Dim fnt As New Font("ＭＳ ゴシック", MOJI, FontStyle.Regular)
        ' 文字列をPointFの位置に描画する
        Dim renderingEngine As Drawing.StringFormat = New StringFormat  '描画エンジン

        ' The band sizes are fixed in pixels and converted to world units: 45 pixels for the
        ' bottom and left bands and 25 for the top and right. At scaleFactor 0.05 that gives 900
        ' and 500.
        Dim hentemp As Integer = Int(45 / scaleFactor)  '平面図とスケール行書の区切り
        Dim tatetemp As Integer = Int(25 / scaleFactor)  'グリッド数字 
        '4つの長方形を描く

        g.FillRectangle(Brushes.White, gxl, gyu - tatetemp, gxr - gxl, tatetemp)
        ' The bottom and left bands are hentemp thick, and the top and right bands are tatetemp
        ' thick. The orange rectangle frames the remaining area, and the label tests below use
        ' that frame.
        g.FillRectangle(Brushes.White, gxl, gyd, gxr - gxl, hentemp)
        g.FillRectangle(Brushes.White, gxl, gyd, hentemp, gyu - gyd)
        g.FillRectangle(Brushes.White, gxr - tatetemp, gyd, tatetemp, gyu - gyd)
        g.DrawRectangle(Pens.Orange, gxl + hentemp, gyd + hentemp, gxr - gxl - hentemp - tatetemp, gyu - gyd - hentemp - tatetemp)

        '塗りつぶす

        g.ScaleTransform(1, -1)

        'Y軸基点
        MOJI = 250
        ' After the flip above, text draws upright, and a world Y value is written as its
        ' negative. Above scaleFactor 0.04 the size shrinks to keep on-screen height steady; for
        ' example, at 0.05 it is 250*0.04/0.05 = 200.
        If scaleFactor > 0.04 Then MOJI = Fix(MOJI * 0.04 / scaleFactor)
        fnt.Dispose()
        fnt = New Font("ＭＳ Ｐゴシック", MOJI, FontStyle.Regular)

        ' Y0 is drawn only when world y = 0 lies strictly inside the framed area. It is
        ' right-aligned against the left band and vertically centred on the axis.
        If gyd + hentemp < 0 And gyu - tatetemp > 0 Then
            Dim s As String = "Y0"
            Dim sizf As SizeF = g.MeasureString(s, fnt, 3000, renderingEngine)
            Dim xx As Single = gxl + hentemp - Math.Round(sizf.Width, 0)
            Dim yy As Single = -Math.Round(sizf.Height / 2, 0)
            g.DrawString(s, fnt, Brushes.Red, xx, yy)
        End If


        'X軸基点
        If gxl + hentemp < 0 And gxr - tatetemp > 0 Then

            Dim s As String = "X0"
            Dim sizf As SizeF = g.MeasureString(s, fnt, 3000, renderingEngine)
            Dim xx As Single = -Math.Round(sizf.Width / 2, 0)
            ' In flipped coordinates -gyd is the bottom edge. Subtracting hentemp reaches the top
            ' of the bottom band, and Int(3 / scaleFactor) adds a 3-pixel gap.
            Dim yy As Single = -gyd - hentemp + Int(3 / scaleFactor)
            g.DrawString(s, fnt, Brushes.Red, xx, yy)

            MOJI = 350
            If scaleFactor > 0.04 Then MOJI = Fix(MOJI * 0.04 / scaleFactor)
            fnt.Dispose()
            fnt = New Font("ＭＳ Ｐゴシック", MOJI, FontStyle.Regular)

            If Kaisu = 1 Then s = "１階"
            If Kaisu = 2 Then s = "２階"
            If Kaisu = 3 Then s = "３階"
            If Kaisu = 4 Then s = "Ｒ階"
            sizf = g.MeasureString(s, fnt, 3000, renderingEngine)
            xx = -Math.Round(sizf.Width / 2, 0)
            ' The floor label is drawn only when X0 is drawn, 20 pixels below the band top, which
            ' puts it 17 pixels under X0. Kaisu 4 is shown as Ｒ階.
            yy = -gyd - hentemp + Int(20 / scaleFactor)
            g.DrawString(s, fnt, Brushes.Red, xx, yy)

        End If

        MOJI = 200
        If scaleFactor > 0.04 Then MOJI = Fix(MOJI * 0.04 / scaleFactor)
        fnt.Dispose()
        fnt = New Font("ＭＳ Ｐゴシック", MOJI, FontStyle.Regular)

        ' X軸横座標数字
        For i = 1 To 100  'X軸の倍数

            ' Labels are placed every 2*GRID, matching the solid grid lines, with up to 100 on
            ' each side.
            x = Int(i * Val(GRID) * 2)
            ' The exit rule mirrors the grid loops, but it tests against the inner frame rather
            ' than the visible edges.
            If -x < gxl + hentemp And x > gxr - tatetemp Then Exit For
            If x < gxr - tatetemp And x > gxl + hentemp Then
                Dim s, unit As String
                unit = CStr(x)
                s = unit
                Dim sizf As SizeF = g.MeasureString(s, fnt, 4000, renderingEngine)
                ' Each X label is centred horizontally on its grid line.
                Dim xx As Single = x - Math.Round(sizf.Width / 2, 0)
                Dim yy As Single = -gyd - hentemp + Int(3 / scaleFactor)
                g.DrawString(s, fnt, Brushes.Black, xx, yy)

            End If
            If -x > gxl + hentemp And -x < gxr - tatetemp Then
                Dim s, unit As String
                unit = CStr(x)
                ' Negative positions reuse the positive value x with a "-" prefix.
                s = "-" + unit
                Dim sizf As SizeF = g.MeasureString(s, fnt, 4000, renderingEngine)
                Dim xx As Single = -x - Math.Round(sizf.Width / 2, 0)
                Dim yy As Single = -gyd - hentemp + Int(3 / scaleFactor)
                g.DrawString(s, fnt, Brushes.Black, xx, yy)
            End If

        Next

        ' Y軸座標数字
        For i = 1 To 100  'Y軸の倍数

            ' Y labels follow the same 2*GRID spacing, exit rule and sign handling as the X
            ' labels.
            y = Int(i * Val(GRID) * 2)
            If -y < gyd + hentemp And y > gyu - tatetemp Then Exit For
            If y < gyu - tatetemp And y > gyd + hentemp Then
                Dim s, unit As String
                unit = CStr(y)
                s = unit
                Dim sizf As SizeF = g.MeasureString(s, fnt, 4000, renderingEngine)
                ' Each Y label is right-aligned 3 pixels left of the left band's inner edge.
                Dim xx As Single = gxl + hentemp - Math.Round(sizf.Width, 0) - Int(3 / scaleFactor)
                Dim yy As Single = -y - Math.Round(sizf.Height / 2, 0)
                g.DrawString(s, fnt, Brushes.Black, xx, yy)
            End If
            If -y > gyd + hentemp And -y < gyu - tatetemp Then
                Dim s, unit As String
                unit = CStr(y)
                s = "-" + unit
                Dim sizf As SizeF = g.MeasureString(s, fnt, 4000, renderingEngine)
                Dim xx As Single = gxl + hentemp - Math.Round(sizf.Width, 0) - Int(3 / scaleFactor)
                ' Because of the flip, a negative world y is drawn at text position +y, and a
                ' positive one at -y.
                Dim yy As Single = y - Math.Round(sizf.Height / 2, 0)
                g.DrawString(s, fnt, Brushes.Black, xx, yy)
            End If
        Next

        ' The second flip restores the Y-up world transform on g before the font is released and
        ' SankakuPaint2 may run.
        g.ScaleTransform(1, -1)
        fnt.Dispose()

        '入力中の面積ライン
        If TakakuNyurokuChk = True Then SankakuPaint2()

    End Sub


End Class
