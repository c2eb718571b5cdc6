' Handles mouse and menu input on the main drawing form. On a mouse press, the handler rebuilds
' the board's Graphics with a centred, Y-up, scaled coordinate system and converts the click from
' pixels into drawing units. Depending on WorkSentakuSyile and WorkStyle, it then records the
' start of a drag in PX1/PY1 and ptStart and raises bDown and drawFlag; these fields are kept
' outside these methods. When origin editing is active, the same press also opens zokuseihensyu1.
' The tab and menu handlers move focus to the selected page, or lock the form before showing
' kankyo.
Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Hold the last press position, first in pixels and then converted in place to drawing units;
    ''' as Object, the divisions below are late-bound and keep fractional results.
    ''' </summary>
    Dim WX As Object
    Dim WY As Object

    Private Sub main_bord_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles main_bord.MouseDown

        ' Each press replaces the previous Graphics, and the old one is disposed first so that it
        ' is not left holding resources.
        If gM IsNot Nothing Then gM.Dispose()
        gM = main_bord.CreateGraphics()
        w = main_bord.Width
        h = main_bord.Height
        ' With the default prepend order, the scale applies before the translation, so a drawing
        ' point (x, y) lands at pixel (centre + x*scaleFactor, centre - y*scaleFactor).
        gM.TranslateTransform(w / 2 + w * GentenX, h / 2 + h * GentenY) '座標系の原点を画面中央下部にする
        gM.ScaleTransform(scaleFactor, -scaleFactor) '座標系のＹ軸を上向きにする

        ' From here on, w and h are the visible board size in drawing units, truncated to whole
        ' numbers.
        w = Int(w / scaleFactor)
        h = Int(h / scaleFactor)
        Dim xl As Integer, yl As Integer
        ' xl is the drawing x at the board's left edge and yl the drawing y at its top edge, which
        ' inverts the transform above; with an 800x600 board, scaleFactor 2 and zero offsets,
        ' w=400, h=300, xl=-200, yl=150.
        xl = Int(-w / 2 - w * GentenX)
        yl = Int(h / 2 + h * GentenY)

        WX = e.X
        WY = e.Y

        WX = WX / scaleFactor
        WY = WY / scaleFactor

        ' Continuing the example, a press at pixel (100, 60) becomes 50 and 30 after scaling, then
        ' WX = 50 + (-200) = -150 and WY = 150 - 30 = 120.
        WX = WX + (xl)
        WY = (yl) - WY

        If FromZokuseiHensyu1 = 1 And GenTenSousaCHK = True Then
            Call PointStyleSelect()
            ' Fix truncates toward zero, so -150.37 is stored as -150.3 and 12.99 as 12.9.
            GenTenSousaX = Fix(WX * 10) / 10
            GenTenSousaY = Fix(WY * 10) / 10

            ' The board and input controls are locked while the editing form is open. Show is
            ' modeless, so this handler still goes on into the button handling below.
            main_bord.Enabled = False
            Application.DoEvents()
            Panel入力状態.Enabled = False
            Combo接合部ＩＤ一覧.Enabled = False
            Button部材初期値.Enabled = False
            zokuseihensyu1.Show()

        End If

        Select Case e.Button
            Case MouseButtons.Left

                If WorkSentakuSyile = 1 Or WorkSentakuSyile = 9 Or WorkSentakuSyile = 14 _
                      Or WorkSentakuSyile = 2 Or WorkSentakuSyile = 3 Or WorkSentakuSyile = 4 _
                      Or WorkSentakuSyile = 7 Or WorkSentakuSyile = 10 Or WorkSentakuSyile = 15 Then
                    ' For these selection modes, style 2 records a start point regardless of
                    ' IdoHukusyaChk.
                    If WorkStyle = 2 Then '線入力モードのときのみマウスドラッグによる線入力を許可


                        bDown = True

                        ' An existing drag keeps its start point, because a second press does not
                        ' overwrite PX1/PY1 or ptStart.
                        If drawFlag = False Then
                            PX1 = WX
                            PY1 = WY

                            ptStart.X = e.X
                            ptStart.Y = e.Y
                            drawFlag = True
                            '次の petEnd を確実に(-500000, -500000) と違った値にしておく
                            ptEnd.X = -500000
                            ptEnd.Y = -500000
                        End If

                    ElseIf WorkStyle = 110 Then


                        If IdoHukusyaChk = False Then
                            bDown = True

                            If drawFlag = False Then
                                PX1 = WX
                                PY1 = WY

                                ' ptStart is rebuilt from the drawing coordinates. (WX - xl) *
                                ' scaleFactor gives back the pressed pixel up to rounding: (-150 +
                                ' 200) * 2 = 100.
                                ptStart.X = CInt((WX - xl) * scaleFactor)
                                ptStart.Y = CInt(((yl) - WY) * scaleFactor)

                                drawFlag = True
                                '次の petEnd を確実に(-500000, -500000) と違った値にしておく
                                ptEnd.X = -500000
                                ptEnd.Y = -500000
                            End If
                        Else


                        End If

                    ElseIf WorkStyle = 112 Then


                        ' In style 112, bDown is raised even when IdoHukusyaChk is true, unlike
                        ' the other styles here; only the start point is withheld.
                        bDown = True
                        If drawFlag = False And IdoHukusyaChk = False Then
                            PX1 = WX
                            PY1 = WY

                            ptStart.X = CInt((WX - xl) * scaleFactor)
                            ptStart.Y = CInt(((yl) - WY) * scaleFactor)

                            drawFlag = True
                            '次の petEnd を確実に(-500000, -500000) と違った値にしておく
                            ptEnd.X = -500000
                            ptEnd.Y = -500000
                        Else


                        End If

                    ElseIf WorkStyle = 4 Or WorkStyle = 5 Then
                        If IdoHukusyaChk = False Then

                            bDown = True

                            If drawFlag = False Then
                                PX1 = WX
                                PY1 = WY

                                ptStart.X = CInt((WX - xl) * scaleFactor)
                                ptStart.Y = CInt(((yl) - WY) * scaleFactor)

                                drawFlag = True
                                '次の petEnd を確実に(-500000, -500000) と違った値にしておく
                                ptEnd.X = -500000
                                ptEnd.Y = -500000
                            End If
                        Else


                        End If


                    End If

                ElseIf WorkSentakuSyile = 0 Or WorkSentakuSyile = 13 Then

                    ' In selection modes 0 and 13, every style records a start only when
                    ' IdoHukusyaChk is false.
                    If WorkStyle = 112 Then
                        If IdoHukusyaChk = False Then

                            bDown = True

                            If drawFlag = False Then
                                PX1 = WX
                                PY1 = WY

                                ptStart.X = CInt((WX - xl) * scaleFactor)
                                ptStart.Y = CInt(((yl) - WY) * scaleFactor)

                                drawFlag = True
                                '次の petEnd を確実に(-500000, -500000) と違った値にしておく
                                ptEnd.X = -500000
                                ptEnd.Y = -500000
                            End If
                        Else


                        End If

                    ElseIf WorkStyle = 4 Or WorkStyle = 5 Then

                        If IdoHukusyaChk = False Then

                            bDown = True
                            If drawFlag = False Then
                                PX1 = WX
                                PY1 = WY

                                ptStart.X = CInt((WX - xl) * scaleFactor)
                                ptStart.Y = CInt(((yl) - WY) * scaleFactor)

                                drawFlag = True
                                '次の petEnd を確実に(-500000, -500000) と違った値にしておく
                                ptEnd.X = -500000
                                ptEnd.Y = -500000
                            End If

                        Else


                        End If



                    ElseIf WorkStyle = 2 Then

                        If IdoHukusyaChk = False Then
                            bDown = True
                            If drawFlag = False Then
                                PX1 = WX
                                PY1 = WY

                                ptStart.X = CInt((WX - xl) * scaleFactor)
                                ptStart.Y = CInt(((yl) - WY) * scaleFactor)

                                drawFlag = True
                                '次の petEnd を確実に(-500000, -500000) と違った値にしておく
                                ptEnd.X = -500000
                                ptEnd.Y = -500000
                            End If
                        Else

                        End If
                    End If

                End If
            ' A right press changes no drawing state, although the coordinate work and
            ' origin-editing branch above have already run.
            Case MouseButtons.Right
                Exit Select
        End Select

    End Sub

    Private Sub TabControl1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControl1.Click

        ' Only the first three tabs have a panel to focus; any other index leaves focus unchanged.
        If TabControl1.SelectedIndex = 0 Then

            Panel設計概要.Focus()
        ElseIf TabControl1.SelectedIndex = 1 Then

            Panel読込条件.Focus()
        ElseIf TabControl1.SelectedIndex = 2 Then

            Panel詳細建物重量.Focus()
        End If

    End Sub

    Private Sub 環境設定ToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 環境設定ToolStripMenuItem.Click


        ファイルToolStripMenuItem.Enabled = False
        読込履歴ToolStripMenuItem.Enabled = False
        編集ToolStripMenuItem.Enabled = False
        表示ToolStripMenuItem.Enabled = False
        環境設定ToolStripMenuItem.Enabled = False
        ヘルプToolStripMenuItem.Enabled = False
        ' The menu entries are disabled before pending messages are processed, so the menu cannot
        ' be used again while the rest of the form is locked.
        Application.DoEvents()
        Panel入力状態.Enabled = False
        GroupBox1.Enabled = False
        GroupBox2.Enabled = False
        ToolStrip1.Enabled = False
        Panel座標面積.Enabled = False
        main_bord.Enabled = False
        TabControl1.Enabled = False
        Combo接合部ＩＤ一覧.Enabled = False
        Button部材初期値.Enabled = False
        ' The flag is set before kankyo is shown, so it is already true once that form opens.
        KankyoChk = True
        kankyo.Show()

    End Sub

End Class
