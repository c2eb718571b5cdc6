Partial Public Class maincad
    Inherits System.Windows.Forms.Form

#Region "ラジオボタンのグループ1"

    ''' <summary>
    ''' Handles every input-mode button. Each switch raises CheckedChanged twice: once for the
    ''' button being cleared, then once for the newly checked one. The shared reset below runs on
    ''' both calls. Only the checked button's call gets past its case guard and rebuilds the screen.
    ''' </summary>
    Private Sub RadioButtonグループ１_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles _
     RadioButton制震壁入力.CheckedChanged, _
    RadioButton梁入力.CheckedChanged, RadioButton筋違い.CheckedChanged, _
    RadioButton部屋線消去.CheckedChanged, RadioButton壁長.CheckedChanged, _
    RadioButton床面積.CheckedChanged, RadioButton柱入力.CheckedChanged, _
    RadioButton壁１入力.CheckedChanged, RadioButton壁２入力.CheckedChanged, _
    RadioButton壁３入力.CheckedChanged, _
    RadioButton床１入力.CheckedChanged, RadioButton床２入力.CheckedChanged


        ' X serves only as the loop index over combo items and wall-3 rows, and Y only as the flag
        ' that a wall-3 record lies on the current floor. Both start at 0 on every call.
        Dim X As Integer = 0
        Dim Y As Integer = 0
        ' While the overview item is checked, mode buttons change nothing: no reset, no redraw.
        If ToolStrip概要.Checked Then Exit Sub
        ' The cursor is set back to the default only at the end of the handler. A case guard that
        ' exits early returns before that point.
        Cursor.Current = Cursors.WaitCursor
        ' The tool group stays hidden until the chosen case has set its buttons and size. It is
        ' shown again only after the redraw at the end.
        GroupBox2.Visible = False
        ' Undo stays disabled after every mode change. No case in this handler enables it again.
        ToolStrip戻る.Enabled = False
        戻るToolStripMenuItem.Enabled = False
        ' The absolute and delta coordinate readouts are shown for every mode and the wall-amount
        ' readouts are hidden. Column mode then hides the delta pair again inside its own case.
        LabelＸ座標題.Visible = True
        LabelＹ座標題.Visible = True
        LabelＸ座標D題.Visible = True
        LabelＹ座標D題.Visible = True
        Label壁量Ｘ題.Visible = False
        Label壁量Ｙ題.Visible = False
        LabelＸ座標.Visible = True
        LabelＹ座標.Visible = True
        LabelＸ座標D.Visible = True
        LabelＹ座標D.Visible = True

        Label壁量Ｘ.Visible = False
        Label壁量Ｙ.Visible = False

        ' All three snap buttons are enabled on each change, and no case below disables any of
        ' them.
        RadioButtonグリッド.Enabled = True
        RadioButtonフリー.Enabled = True
        RadioButton端点.Enabled = True

        ' The delta captions and values return to their defaults. Only the Y delta value has its
        ' colour reset to black, so the X value keeps whatever colour it had.
        LabelＸ座標D題.Text = "△Ｘ="
        LabelＹ座標D題.Text = "△Ｙ="
        LabelＸ座標D.Text = "0"
        LabelＹ座標D.Text = "0"
        LabelＹ座標D.ForeColor = Color.Black

        ' The attribute-move panel is hidden and ToolStrip1 is enabled on every mode change,
        ' before any case runs.
        Panel属性移動.Visible = False
        ToolStrip1.Enabled = True
        ' The status text is compared literally. If that prompt's wording changes where it is set,
        ' this branch stops running.
        If ((WorkStyle = 4 Or WorkStyle = 5) And ToolStripStatusLabel1.Text = "　基準点を左クリック　取り消しは、右クリック") Then
            ToriyameIdoCopy()
            Panel属性移動.Visible = False
        End If
        ' The measuring panel is hidden on each change and no case below shows it again. The
        ' measuring tool button is hidden further down as well.
        Panel計測.Visible = False

        ' These two tooltips return to their default text here. Several cases then give the
        ' single-line delete button their own text, and column mode sets the area-delete tooltip.
        ToolTip1.SetToolTip(RadioButton補助線, "補助線")
        ToolTip1.SetToolTip(RadioButton選択, "選択")
        ' The area-delete and parallel-copy positions are set here and again after the hide list,
        ' where an area-delete Left of 27 is added. Each case that shows parallel copy then places
        ' it itself.
        RadioButtonエリア削除.Top = 33
        RadioButton平行複写.Left = 4
        RadioButton平行複写.Top = 79
        ' The select button is re-enabled on every change, and no case below disables it.
        RadioButton選択.Enabled = True
        ' Both flags are set on every pass through the reset, including the clearing call that
        ' exits at its case guard.
        KekkaFormChk = 0
        GamenSaihyojiChk = True

        'パラ初期化
        RadioButton床１入力.FlatStyle = System.Windows.Forms.FlatStyle.Standard
        RadioButton壁１入力.FlatStyle = System.Windows.Forms.FlatStyle.Standard
        RadioButton柱入力.FlatStyle = System.Windows.Forms.FlatStyle.Standard
        RadioButton梁入力.FlatStyle = System.Windows.Forms.FlatStyle.Standard
        RadioButton壁２入力.FlatStyle = System.Windows.Forms.FlatStyle.Standard
        RadioButton部屋線消去.FlatStyle = System.Windows.Forms.FlatStyle.Standard
        RadioButton壁３入力.FlatStyle = System.Windows.Forms.FlatStyle.Standard
        RadioButton床２入力.FlatStyle = System.Windows.Forms.FlatStyle.Standard
        RadioButton筋違い.FlatStyle = System.Windows.Forms.FlatStyle.Standard
        RadioButton制震壁入力.FlatStyle = System.Windows.Forms.FlatStyle.Standard
        RadioButton床面積.FlatStyle = System.Windows.Forms.FlatStyle.Standard
        RadioButton壁長.FlatStyle = System.Windows.Forms.FlatStyle.Standard
        ' The boundary button is reset with the mode buttons, although this handler does not
        ' listen to it. It is a tool button that only column mode shows.
        RadioButton境界線.FlatStyle = System.Windows.Forms.FlatStyle.Standard

        ' Every tool button is hidden here, and each case below shows only its own set. A button
        ' added to a case must also be hidden here, or it stays visible after switching modes.
        RadioButton補助線.Visible = False
        RadioButton単線削除.Visible = False
        RadioButtonエリア削除.Visible = False
        RadioButton四角床.Visible = False
        RadioButton移動.Visible = False
        RadioButton複写.Visible = False
        RadioButton選択.Visible = False
        RadioButton三角床.Visible = False
        RadioButton壁01.Visible = False
        RadioButton壁02.Visible = False
        RadioButton壁03.Visible = False
        RadioButton壁04.Visible = False
        RadioButton壁05.Visible = False
        RadioButton壁06.Visible = False
        RadioButton壁07.Visible = False
        RadioButton壁08.Visible = False
        RadioButton壁09.Visible = False
        RadioButton壁10.Visible = False
        RadioButton壁11.Visible = False
        RadioButton壁12.Visible = False
        RadioButton壁13.Visible = False
        RadioButton壁14.Visible = False
        RadioButton有開口壁小窓.Visible = False
        RadioButton有開口壁窓中.Visible = False
        RadioButton有開口壁窓大.Visible = False
        RadioButton有開口壁掃出.Visible = False
        RadioButton準壁.Visible = False
        RadioButton耐力壁.Visible = False
        RadioButton平行複写.Visible = False
        RadioButton単柱.Visible = False
        RadioButton梁配置.Visible = False
        RadioButtonＸ方向.Visible = False
        RadioButtonＹ方向.Visible = False
        RadioButton通し柱.Visible = False
        RadioButton出隅柱.Visible = False
        RadioButton多角入力1.Visible = False
        RadioButton多角入力2.Visible = False
        RadioButton多角入力3.Visible = False
        RadioButton外壁ライン.Visible = False
        RadioButton内壁ライン.Visible = False
        RadioButton多角入力4.Visible = False
        RadioButton多角入力.Visible = False
        RadioButton火打.Visible = False
        RadioButton耐壁線.Visible = False
        RadioButton基準点.Visible = False
        RadioButton数値入力.Visible = False
        RadioButton筋かい.Visible = False
        RadioButton横架材.Visible = False
        RadioButton片筋かい.Visible = False
        RadioButton制震壁.Visible = False

        ' No case below shows any of the special buttons A to T, so every mode reached through
        ' this handler leaves all twenty of them hidden.
        RadioButton特殊A.Visible = False
        RadioButton特殊B.Visible = False
        RadioButton特殊C.Visible = False
        RadioButton特殊D.Visible = False
        RadioButton特殊E.Visible = False
        RadioButton特殊F.Visible = False
        RadioButton特殊G.Visible = False
        RadioButton特殊H.Visible = False
        RadioButton特殊I.Visible = False
        RadioButton特殊J.Visible = False
        RadioButton特殊K.Visible = False
        RadioButton特殊L.Visible = False
        RadioButton特殊M.Visible = False
        RadioButton特殊N.Visible = False
        RadioButton特殊O.Visible = False
        RadioButton特殊P.Visible = False
        RadioButton特殊Q.Visible = False
        RadioButton特殊R.Visible = False
        RadioButton特殊S.Visible = False
        RadioButton特殊T.Visible = False

        RadioButton横架材.Visible = False
        ' No case below shows the triangle-edit or measuring buttons, so they stay hidden in every
        ' mode. The second select button is shown again by every case except the two line modes.
        RadioButton三角編集.Visible = False
        RadioButton計測.Visible = False
        RadioButton選択2.Visible = False

        ' Only column mode shows the boundary button again.
        RadioButton境界線.Visible = False

        ' Area delete ends at top 33, left 27. Column mode places the reference-point button at
        ' top 33, left 4, in the slot beside it.
        RadioButton平行複写.Left = 4
        RadioButton平行複写.Top = 79
        RadioButtonエリア削除.Top = 33
        RadioButtonエリア削除.Left = 27

        ' GroupBox1 is shown on every change, and no case below hides it.
        GroupBox1.Visible = True
        ' Pending window messages are processed here, so other event handlers may run in the
        ' middle of this reset.
        System.Windows.Forms.Application.DoEvents()
        ' The floor panel is hidden here and shown again by every case except the two line modes,
        ' area and wall length, which keep it hidden.
        Panel上下階枠.Visible = False

        ToolTip1.SetToolTip(RadioButton上階, "壁・床等表示")
        ' The upper and middle floor views start disabled. The upper view is enabled again by the
        ' floor, wall and beam cases, and the middle view only by column and beam.
        RadioButton上階.Enabled = False
        RadioButton中階.Enabled = False

        ' No case below shows the wall display toggle button, so it stays hidden in all of these
        ' modes.
        Button壁表示切替.Visible = False

        横架材入力時床材表示有ToolStripMenuItem.Checked = False
        横架材のみ表示ToolStripMenuItem.Checked = False
        下層横架材等ToolStripMenuItem.Checked = False
        柱端部接合部ＩＤ表示ToolStripMenuItem.Checked = False
        横架材端部接合部ＩＤ表示ToolStripMenuItem.Checked = False
        柱部材寸法表示ToolStripMenuItem.Checked = False
        階柱のみ端点ToolStripMenuItem.Checked = False
        斜部材表示ToolStripMenuItem.Checked = False
        部材リスト表拡幅ToolStripMenuItem.Enabled = False

        'メニュー関連のfalse
        ToolStripSeparator13.Visible = False
        斜部材表示ToolStripMenuItem.Visible = False

        ' Menu separators and items follow the same rule as the tool buttons. They are hidden here
        ' and each case shows its own group again.
        ToolStripSeparator18.Visible = False
        全部材一括表示ToolStripMenuItem.Visible = False
        全部材一括表示ToolStripMenuItem.Enabled = True
        壁同時表示ToolStripMenuItem.Visible = False
        横架材入力時床材表示有ToolStripMenuItem.Visible = False
        柱部材寸法表示ToolStripMenuItem.Visible = False
        横架材のみ表示ToolStripMenuItem.Visible = False
        下層横架材等ToolStripMenuItem.Visible = False

        ' No case below shows separator 9, separator 16 or the column parameter ID change item, so
        ' they stay hidden in every mode. The column-end and beam-end ID items are shown by their
        ' modes without separator 9.
        ToolStripSeparator9.Visible = False
        柱端部接合部ＩＤ表示ToolStripMenuItem.Visible = False
        横架材端部接合部ＩＤ表示ToolStripMenuItem.Visible = False

        ' Separator 15 and the member-list item come back in the floor, wall, brace and
        ' damping-wall cases. Column, beam and the line modes keep them hidden.
        ToolStripSeparator15.Visible = False
        部材リスト表示ToolStripMenuItem.Visible = False

        ' The brace table panel is hidden on every change, and brace mode does not show it again.
        Panel筋かい表.Visible = False
        ' Each case shows separator 14 together with its own delete-all item only, so exactly one
        ' delete-all entry is visible after any mode change.
        ToolStripSeparator14.Visible = False
        単柱全削除ToolStripMenuItem.Visible = False
        横架材全削除ToolStripMenuItem.Visible = False
        筋かい全削除ToolStripMenuItem.Visible = False
        制震壁全削除ToolStripMenuItem.Visible = False
        四角床全削除ToolStripMenuItem.Visible = False
        壁全削除ToolStripMenuItem.Visible = False
        床面積ライン全削除ToolStripMenuItem.Visible = False
        壁長さライン全削除ToolStripMenuItem.Visible = False

        ' The floor-slab auto-create item is hidden here and shown again only by the two floor
        ' cases.
        ToolStripSeparator16.Visible = False
        柱接合部パラメータＩＤ変更ToolStripMenuItem.Visible = False
        床版自動作成ToolStripMenuItem.Visible = False

        ' The list height goes back to 124 on every mode change.
        List接合部ＩＤ一覧.Height = 124

        ' Tag is read late-bound from the sender and must hold a number that matches a case below.
        ' The value stored in WorkSentakuSyile does not always equal the tag. Tag 1 stores 0, tag
        ' 2 stores 1 and tag 5 stores 9; the other cases store their own tag.
        Select Case (sender.tag)
            Case 1 '## 床1 ##############################################################
                ' On the clearing call the reset above has already run. Returning here skips the
                ' redraw, so the checked button's call has to finish the work.
                If RadioButton床１入力.Checked = False Then Exit Sub
                ' Floor 1 stores 0. The wall and damping-wall cases test only for 1, 9 or 14, so
                ' after floor 1 they always select the current-floor view.
                WorkSentakuSyile = 0
                ' The second status panel names the active mode, and every case writes its own
                ' text there.
                ToolStripStatusLabel2.Text = "水平構面１"
                ' Popup style marks the active mode. All mode buttons were set back to Standard
                ' above, so only one shows as pressed.
                RadioButton床１入力.FlatStyle = System.Windows.Forms.FlatStyle.Popup
                Label壁量Ｘ題.Text = "床面積＝"
                ' The caption text is set, but the label stays hidden in this mode.
                Label壁量Ｘ題.Visible = False
                Label壁量Ｘ.Visible = False
                Label壁量Ｙ題.Visible = False
                Label壁量Ｙ.Visible = False
                ' The shared reset does not touch the score labels. The floor, column and beam
                ' cases hide them, while the wall, brace, damping-wall and line cases leave them
                ' as they were.
                Label評点X.Visible = False
                Label評点表X.Visible = False
                Label評点Y.Visible = False
                Label評点表Y.Visible = False

                RadioButton補助線.Visible = True
                RadioButton単線削除.Visible = True
                RadioButtonエリア削除.Visible = True
                RadioButton四角床.Visible = True
                RadioButton移動.Visible = True
                RadioButton複写.Visible = True
                RadioButton選択.Visible = True
                ' The reference-point button is only repositioned here. The reset hid it and this
                ' case does not show it again, so column mode is the only case that makes it
                ' visible.
                RadioButton基準点.Top = 10
                RadioButton基準点.Left = 27
                ' Tool rows are 23 pixels apart, at tops 10, 33, 56, 79 and 102, in two columns at
                ' left 4 and 27. Floor mode puts the second select and parallel copy side by side
                ' in the 79 row and the square-floor tool alone in the 102 row.
                RadioButton選択2.Visible = True
                RadioButton選択2.Top = 79
                RadioButton選択2.Left = 4
                RadioButton四角床.Top = 102
                RadioButton四角床.Left = 4
                RadioButton平行複写.Visible = True
                RadioButton平行複写.Top = 79
                RadioButton平行複写.Left = 27

                'パネル切り替え
                Panel上下階枠.Visible = True

                ' Entering a floor mode always selects the current-floor view, whatever view was
                ' active before.
                RadioButton下階.Enabled = True
                RadioButton当階.Checked = True
                RadioButton上階.Enabled = True

                ' The group height fits the lowest button row. The last row here is at top 102,
                ' and 102 + 28 = 130.
                GroupBox2.Height = 130

                ' Setting Checked to the value it already has raises no CheckedChanged. Clearing
                ' it first makes the square-floor tool's own handler run every time this mode
                ' opens.
                If RadioButton四角床.Checked = True Then RadioButton四角床.Checked = False
                RadioButton四角床.Checked = True
                ' Floor 1 labels the single-line delete button as room deletion, while floor 2
                ' uses a plain delete label.
                ToolTip1.SetToolTip(RadioButton単線削除, "部屋削除")
                ' The shared ID list is rebuilt from the floor IDs. Clearing it first avoids
                ' duplicate entries and drops any previous selection.
                Combo接合部ＩＤ一覧.Items.Clear()
                ' Items are copied as their ToString text, in the same order. With two IDs in the
                ' floor combo the shared list ends with exactly those two. An empty floor combo
                ' leaves the list empty, because the loop runs from 0 to -1.
                For X = 0 To Combo床パラＩＤ.Items.Count - 1
                    Combo接合部ＩＤ一覧.Items.Add(Combo床パラＩＤ.Items(X).ToString)
                Next
                ' The shared list and the default-value button are shown and enabled here. The
                ' column, beam and line cases hide them instead.
                Combo接合部ＩＤ一覧.Visible = True
                Combo接合部ＩＤ一覧.Enabled = True
                Button部材初期値.Enabled = True
                Button部材初期値.Visible = True
                ' Setugobuselect is cleared in every case, whether the shared list is shown or
                ' hidden.
                Setugobuselect = ""
                下層横架材等ToolStripMenuItem.Enabled = True
                部材リスト表示ToolStripMenuItem.Enabled = True
                部材リスト表拡幅ToolStripMenuItem.Enabled = True


                ' Floor modes show the all-members display and lower-level beam items under
                ' separator 18, and they check the member-list item.
                ToolStripSeparator18.Visible = True
                全部材一括表示ToolStripMenuItem.Visible = True
                下層横架材等ToolStripMenuItem.Visible = True

                ToolStripSeparator15.Visible = True
                部材リスト表示ToolStripMenuItem.Visible = True
                部材リスト表示ToolStripMenuItem.Checked = True
                壁同時表示ToolStripMenuItem.Checked = False
                床版自動作成ToolStripMenuItem.Enabled = True

                ToolStripSeparator14.Visible = True
                四角床全削除ToolStripMenuItem.Visible = True
                床版自動作成ToolStripMenuItem.Visible = True
                ' In WorkStyle 6 the status bar prompts for picking the item to edit in this mode.
                If WorkStyle = 6 Then
                    ToolStripStatusLabel1.Text = "　　左クリックで、編集水平構面・補助線指定"
                End If
            ' Same set-up as floor 1, apart from the stored mode 13 and the delete tooltip text.
            Case 13 '## 床2 ##############################################################
                ' Same guard as floor 1. The call for the cleared floor-2 button returns right
                ' after the reset.
                If RadioButton床２入力.Checked = False Then Exit Sub
                ' Floor 2 stores its tag 13 unchanged.
                WorkSentakuSyile = 13
                ToolStripStatusLabel2.Text = "水平構面２"
                RadioButton床２入力.FlatStyle = System.Windows.Forms.FlatStyle.Popup
                Label壁量Ｘ題.Text = "床面積＝"
                Label壁量Ｘ題.Visible = False
                Label壁量Ｘ.Visible = False
                Label壁量Ｙ題.Visible = False
                Label壁量Ｙ.Visible = False

                Label評点X.Visible = False
                Label評点表X.Visible = False
                Label評点Y.Visible = False
                Label評点表Y.Visible = False

                RadioButton補助線.Visible = True
                RadioButton単線削除.Visible = True
                RadioButtonエリア削除.Visible = True
                RadioButton四角床.Visible = True
                RadioButton移動.Visible = True
                RadioButton複写.Visible = True
                RadioButton選択.Visible = True
                RadioButton基準点.Top = 10
                RadioButton基準点.Left = 27
                RadioButton選択2.Visible = True
                RadioButton選択2.Top = 79
                RadioButton選択2.Left = 4
                RadioButton四角床.Top = 102
                RadioButton四角床.Left = 4

                RadioButton平行複写.Visible = True
                RadioButton平行複写.Top = 79
                RadioButton平行複写.Left = 27


                'パネル切り替え
                Panel上下階枠.Visible = True

                RadioButton下階.Enabled = True
                RadioButton当階.Checked = True
                RadioButton上階.Enabled = True
                GroupBox2.Height = 130

                If RadioButton四角床.Checked = True Then RadioButton四角床.Checked = False
                RadioButton四角床.Checked = True
                ToolTip1.SetToolTip(RadioButton単線削除, "削除")
                ' Floor 2 fills the shared list from the same floor-ID combo as floor 1.
                Combo接合部ＩＤ一覧.Items.Clear()
                For X = 0 To Combo床パラＩＤ.Items.Count - 1
                    Combo接合部ＩＤ一覧.Items.Add(Combo床パラＩＤ.Items(X).ToString)
                Next
                Combo接合部ＩＤ一覧.Visible = True

                ' The list and button are shown and enabled as in floor 1. The order differs, but
                ' the final state is the same.
                Button部材初期値.Visible = True
                Combo接合部ＩＤ一覧.Enabled = True
                Button部材初期値.Enabled = True
                Setugobuselect = ""
                下層横架材等ToolStripMenuItem.Enabled = True
                部材リスト表拡幅ToolStripMenuItem.Enabled = True
                部材リスト表示ToolStripMenuItem.Enabled = True


                ToolStripSeparator18.Visible = True
                全部材一括表示ToolStripMenuItem.Visible = True
                下層横架材等ToolStripMenuItem.Visible = True

                ToolStripSeparator15.Visible = True
                部材リスト表示ToolStripMenuItem.Visible = True
                部材リスト表示ToolStripMenuItem.Checked = True
                壁同時表示ToolStripMenuItem.Checked = False
                床版自動作成ToolStripMenuItem.Enabled = True


                ToolStripSeparator14.Visible = True
                四角床全削除ToolStripMenuItem.Visible = True
                床版自動作成ToolStripMenuItem.Visible = True
                ' As in floor 1, the status prompt changes only in WorkStyle 6. Other styles keep
                ' the text already shown.
                If WorkStyle = 6 Then
                    ToolStripStatusLabel1.Text = "　　左クリックで、編集水平構面・補助線指定"
                End If
            Case 2 '## 壁1 ##############################################################
                If RadioButton壁１入力.Checked = False Then Exit Sub
                ' The previous mode is read before this case overwrites WorkSentakuSyile. Coming
                ' from wall 2 (9) or wall 3 (14) with the upper-floor view checked, that view is
                ' kept. Any other previous mode selects the current floor.
                If WorkSentakuSyile = 9 And RadioButton上階.Checked = True Then
                Else
                    If WorkSentakuSyile = 14 And RadioButton上階.Checked = True Then
                    Else
                        RadioButton当階.Checked = True
                    End If
                End If
                ' Wall modes fill the shared list from the wall-ID combo. The copy is finished
                ' before the stored mode value changes.
                Combo接合部ＩＤ一覧.Items.Clear()
                For X = 0 To Combo壁パラＩＤ.Items.Count - 1
                    Combo接合部ＩＤ一覧.Items.Add(Combo壁パラＩＤ.Items(X).ToString)
                Next
                Combo接合部ＩＤ一覧.Visible = True

                Button部材初期値.Visible = True
                Combo接合部ＩＤ一覧.Enabled = True
                Button部材初期値.Enabled = True
                Setugobuselect = ""
                ' Wall 1 stores 1, which the wall-2, wall-3 and damping-wall cases test for to
                ' keep the upper-floor view.
                WorkSentakuSyile = 1
                ToolStripStatusLabel2.Text = "壁１入力"
                RadioButton壁１入力.FlatStyle = System.Windows.Forms.FlatStyle.Popup
                ' Wall modes show select, single-line delete, area delete and the guide-line tool
                ' in the upper rows, with the six wall-type tools below them.
                RadioButton選択.Visible = True
                RadioButton単線削除.Visible = True
                RadioButtonエリア削除.Visible = True
                RadioButton補助線.Visible = True

                RadioButton耐力壁.Visible = True
                RadioButton準壁.Visible = True
                RadioButton有開口壁掃出.Visible = True
                RadioButton有開口壁窓大.Visible = True
                RadioButton有開口壁窓中.Visible = True
                RadioButton有開口壁小窓.Visible = True

                ' In wall modes the second select and parallel copy move up to the 56 row. This
                ' frees rows 79 to 125 for the wall types.
                RadioButton選択2.Visible = True
                RadioButton選択2.Top = 56
                RadioButton選択2.Left = 4
                RadioButton平行複写.Visible = True
                RadioButton平行複写.Top = 56
                RadioButton平行複写.Left = 27

                ' Wall types fill three rows of two. Row 79 holds 耐力壁 and 準壁, row 102 holds the 掃出
                ' and 窓大 opening walls, and row 125 holds 窓中 and 小窓.
                RadioButton耐力壁.Top = 79
                RadioButton耐力壁.Left = 4
                RadioButton準壁.Top = 79
                RadioButton準壁.Left = 27
                RadioButton有開口壁掃出.Top = 102
                RadioButton有開口壁掃出.Left = 4
                RadioButton有開口壁窓大.Top = 102
                RadioButton有開口壁窓大.Left = 27
                RadioButton有開口壁窓中.Top = 125
                RadioButton有開口壁窓中.Left = 4
                RadioButton有開口壁小窓.Top = 125
                RadioButton有開口壁小窓.Left = 27

                ToolTip1.SetToolTip(RadioButton単線削除, "単線削除")

                ' The last row is at top 125, and 125 + 28 = 153.
                GroupBox2.Height = 153

                ' Pending messages are processed after the tool layout and before the floor panel,
                ' view choice and default tool are set, so other handlers can run at this point.
                System.Windows.Forms.Application.DoEvents()
                'パネル切り替え
                Panel上下階枠.Visible = True

                ' The lower and upper floor views are enabled, and the middle view stays disabled
                ' from the reset.
                RadioButton下階.Enabled = True
                RadioButton上階.Enabled = True
                ' Y starts the scan at 0, and only a matching row sets it.
                Y = 0
                ' Y becomes 1 if any wall-3 record has column 0 equal to the current floor Kaisu.
                ' The scan stops at the first match. With no records Y stays 0.
                If Kabe3Count <> 0 Then
                    For X = 0 To Kabe3Count - 1
                        ' For example, with Kabe3Count = 3, column 0 holding 1, 2, 2 and Kaisu =
                        ' 2, Y becomes 1 at X = 1 and the third row is not read.
                        If Kabe3Data(X, 0) = Kaisu Then
                            Y = 1
                            Exit For
                        End If
                    Next
                End If
1:
                ' Label 1 is also the jump target for the wall-2 and wall-3 cases when Kabe3Count
                ' is 0. Code from here to the end of this case then runs for them too.
                If Y = 1 Then
                    ' With a wall-3 record on this floor, the upper-view tooltip names walls 1, 2
                    ' and 3 with no parameter ID display. Otherwise it names walls 1 and 2 with
                    ' parameter IDs. Wall 2 and wall 3 reaching here by the jump always get the
                    ' second text, since their Y is 0.
                    ToolTip1.SetToolTip(RadioButton上階, "壁１・２・３同時表示" & ControlChars.CrLf & "パラメータＩＤ表示無")
                Else
                    ToolTip1.SetToolTip(RadioButton上階, "壁１・２同時表示" & ControlChars.CrLf & "パラメータＩＤ表示有")
                End If
                ' Checking the bearing-wall button makes it the default wall type each time a wall
                ' mode opens.
                RadioButton耐力壁.Checked = True

                斜部材表示ToolStripMenuItem.Enabled = True

                壁同時表示ToolStripMenuItem.Enabled = True
                部材リスト表拡幅ToolStripMenuItem.Enabled = True
                部材リスト表示ToolStripMenuItem.Enabled = True


                ' Wall modes show separator 13 with the slanted-member item, separator 18 with the
                ' all-members and wall-together items, and separator 15 with the member list. They
                ' also check the column-endpoint option that the reset cleared.
                ToolStripSeparator13.Visible = True
                斜部材表示ToolStripMenuItem.Visible = True

                ToolStripSeparator18.Visible = True
                全部材一括表示ToolStripMenuItem.Visible = True
                壁同時表示ToolStripMenuItem.Visible = True

                ToolStripSeparator15.Visible = True
                部材リスト表示ToolStripMenuItem.Visible = True
                部材リスト表示ToolStripMenuItem.Checked = True
                階柱のみ端点ToolStripMenuItem.Checked = True

                ToolStripSeparator14.Visible = True
                壁全削除ToolStripMenuItem.Visible = True
                If WorkStyle = 6 Then
                    ToolStripStatusLabel1.Text = "　　左クリックで、編集壁・補助線指定"
                End If
            Case 5 '## 壁2 ##############################################################
                ' Same guard pattern: the call for the cleared wall-2 button ends after the reset.
                If RadioButton壁２入力.Checked = False Then Exit Sub
                ' From wall 1 or wall 3 with the upper-floor view checked, that view is kept. From
                ' any other mode the current floor is selected.
                If WorkSentakuSyile = 1 And RadioButton上階.Checked = True Then
                Else
                    If WorkSentakuSyile = 14 And RadioButton上階.Checked = True Then
                    Else
                        RadioButton当階.Checked = True
                    End If
                End If
                ' Wall 2 fills the shared list from the same wall-ID combo as wall 1.
                Combo接合部ＩＤ一覧.Items.Clear()
                For X = 0 To Combo壁パラＩＤ.Items.Count - 1
                    Combo接合部ＩＤ一覧.Items.Add(Combo壁パラＩＤ.Items(X).ToString)
                Next
                Combo接合部ＩＤ一覧.Visible = True

                Button部材初期値.Visible = True
                Combo接合部ＩＤ一覧.Enabled = True
                Button部材初期値.Enabled = True
                Setugobuselect = ""
                ' Wall 2 stores 9, not its tag 5.
                WorkSentakuSyile = 9
                ToolStripStatusLabel2.Text = "壁２入力"
                RadioButton壁２入力.FlatStyle = System.Windows.Forms.FlatStyle.Popup
                RadioButton選択.Visible = True
                RadioButton単線削除.Visible = True
                RadioButtonエリア削除.Visible = True
                RadioButton補助線.Visible = True

                RadioButton耐力壁.Visible = True
                RadioButton準壁.Visible = True
                RadioButton有開口壁掃出.Visible = True
                RadioButton有開口壁窓大.Visible = True
                RadioButton有開口壁窓中.Visible = True
                RadioButton有開口壁小窓.Visible = True

                RadioButton選択2.Visible = True
                RadioButton選択2.Top = 56
                RadioButton選択2.Left = 4
                RadioButton平行複写.Visible = True
                RadioButton平行複写.Top = 56
                RadioButton平行複写.Left = 27

                RadioButton耐力壁.Top = 79
                RadioButton耐力壁.Left = 4
                RadioButton準壁.Top = 79
                RadioButton準壁.Left = 27
                RadioButton有開口壁掃出.Top = 102
                RadioButton有開口壁掃出.Left = 4
                RadioButton有開口壁窓大.Top = 102
                RadioButton有開口壁窓大.Left = 27
                RadioButton有開口壁窓中.Top = 125
                RadioButton有開口壁窓中.Left = 4
                RadioButton有開口壁小窓.Top = 125
                RadioButton有開口壁小窓.Left = 27

                ToolTip1.SetToolTip(RadioButton単線削除, "単線削除")

                GroupBox2.Height = 153

                System.Windows.Forms.Application.DoEvents()
                'パネル切り替え
                Panel上下階枠.Visible = True

                RadioButton下階.Enabled = True
                RadioButton上階.Enabled = True

                ' Y starts at 0. It is set only by a matching wall-3 row on the current floor.
                Y = 0
                ' With no wall-3 records, execution continues at label 1 inside the wall-1 case.
                ' The list-width step below is then not run.
                If Kabe3Count = 0 Then GoTo 1
                ' Same first-match scan as in wall 1, stopping at the first row whose column 0
                ' equals Kaisu.
                For X = 0 To Kabe3Count - 1
                    If Kabe3Data(X, 0) = Kaisu Then
                        Y = 1
                        Exit For
                    End If
                Next
                If Y = 1 Then
                    ToolTip1.SetToolTip(RadioButton上階, "壁１・２・３同時表示" & ControlChars.CrLf & "パラメータＩＤ表示無")
                Else
                    ToolTip1.SetToolTip(RadioButton上階, "壁１・２同時表示" & ControlChars.CrLf & "パラメータＩＤ表示有")
                End If
                ' The 耐力壁 tool is checked as the default wall type, as in wall 1.
                RadioButton耐力壁.Checked = True
                ' Sets the list width from Mkakuhuku as a share of the plan width. With a plan
                ' width of 800, values 1 to 4 give 200, 400, 600 and 800. Any other value leaves
                ' the width unchanged.
                If Mkakuhuku = 1 Then
                    ' Width is an Integer, so the Double quotient is rounded to the nearest whole
                    ' number, with halves going to the even value. A plan width of 802 gives
                    ' 200.5, stored as 200.
                    List接合部ＩＤ一覧.Width = main_bord.Width / 4
                ElseIf Mkakuhuku = 2 Then
                    List接合部ＩＤ一覧.Width = main_bord.Width / 2
                ElseIf Mkakuhuku = 3 Then
                    ' The multiplication happens first. With a plan width of 802, 802 * 3 = 2406,
                    ' and 2406 / 4 = 601.5, which is stored as 602.
                    List接合部ＩＤ一覧.Width = main_bord.Width * 3 / 4
                ElseIf Mkakuhuku = 4 Then
                    List接合部ＩＤ一覧.Width = main_bord.Width
                End If
                ' The horizontal scrollbar is turned on in the wall-2, wall-3 and damping-wall
                ' modes. No case here turns it off.
                List接合部ＩＤ一覧.HorizontalScrollbar = True
                斜部材表示ToolStripMenuItem.Enabled = True
                壁同時表示ToolStripMenuItem.Enabled = True
                部材リスト表拡幅ToolStripMenuItem.Enabled = True
                部材リスト表示ToolStripMenuItem.Enabled = True



                ToolStripSeparator13.Visible = True
                斜部材表示ToolStripMenuItem.Visible = True

                ToolStripSeparator18.Visible = True
                全部材一括表示ToolStripMenuItem.Visible = True
                壁同時表示ToolStripMenuItem.Visible = True

                ToolStripSeparator15.Visible = True
                部材リスト表示ToolStripMenuItem.Visible = True
                部材リスト表示ToolStripMenuItem.Checked = True
                階柱のみ端点ToolStripMenuItem.Checked = True

                ToolStripSeparator14.Visible = True
                壁全削除ToolStripMenuItem.Visible = True
                If WorkStyle = 6 Then
                    ToolStripStatusLabel1.Text = "　　左クリックで、編集壁・補助線指定"
                End If
            Case 14 '## 壁3 ##############################################################
                ' The call for the cleared wall-3 button returns right after the reset.
                If RadioButton壁３入力.Checked = False Then Exit Sub
                ' From wall 1 or wall 2 with the upper-floor view checked, that view is kept. From
                ' any other mode the current floor is selected.
                If WorkSentakuSyile = 1 And RadioButton上階.Checked = True Then
                Else
                    If WorkSentakuSyile = 9 And RadioButton上階.Checked = True Then
                    Else
                        RadioButton当階.Checked = True
                    End If
                End If
                ' Wall 3 fills the shared list from the wall-ID combo, like the other wall modes.
                Combo接合部ＩＤ一覧.Items.Clear()
                For X = 0 To Combo壁パラＩＤ.Items.Count - 1
                    Combo接合部ＩＤ一覧.Items.Add(Combo壁パラＩＤ.Items(X).ToString)
                Next
                Combo接合部ＩＤ一覧.Visible = True

                Button部材初期値.Visible = True
                Combo接合部ＩＤ一覧.Enabled = True
                Button部材初期値.Enabled = True
                Setugobuselect = ""
                ' Wall 3 stores its tag 14, the value that wall 1 and wall 2 test for to keep the
                ' upper-floor view.
                WorkSentakuSyile = 14
                ToolStripStatusLabel2.Text = "壁３入力"
                RadioButton壁３入力.FlatStyle = System.Windows.Forms.FlatStyle.Popup
                RadioButton選択.Visible = True
                RadioButton単線削除.Visible = True
                RadioButtonエリア削除.Visible = True
                RadioButton補助線.Visible = True

                RadioButton耐力壁.Visible = True
                RadioButton準壁.Visible = True
                RadioButton有開口壁掃出.Visible = True
                RadioButton有開口壁窓大.Visible = True
                RadioButton有開口壁窓中.Visible = True
                RadioButton有開口壁小窓.Visible = True

                RadioButton選択2.Visible = True
                RadioButton選択2.Top = 56
                RadioButton選択2.Left = 4
                RadioButton平行複写.Visible = True
                RadioButton平行複写.Top = 56
                RadioButton平行複写.Left = 27

                RadioButton耐力壁.Top = 79
                RadioButton耐力壁.Left = 4
                RadioButton準壁.Top = 79
                RadioButton準壁.Left = 27
                RadioButton有開口壁掃出.Top = 102
                RadioButton有開口壁掃出.Left = 4
                RadioButton有開口壁窓大.Top = 102
                RadioButton有開口壁窓大.Left = 27
                RadioButton有開口壁窓中.Top = 125
                RadioButton有開口壁窓中.Left = 4
                RadioButton有開口壁小窓.Top = 125
                RadioButton有開口壁小窓.Left = 27

                ToolTip1.SetToolTip(RadioButton単線削除, "単線削除")

                GroupBox2.Height = 153

                System.Windows.Forms.Application.DoEvents()
                'パネル切り替え
                Panel上下階枠.Visible = True

                RadioButton下階.Enabled = True
                RadioButton上階.Enabled = True

                Y = 0
                ' Same jump to label 1 as in the wall-2 case when Kabe3Count is 0.
                If Kabe3Count = 0 Then GoTo 1
                ' Same first-match scan over the wall-3 records for the current floor.
                For X = 0 To Kabe3Count - 1
                    If Kabe3Data(X, 0) = Kaisu Then
                        Y = 1
                        Exit For
                    End If
                Next
                If Y = 1 Then
                    ToolTip1.SetToolTip(RadioButton上階, "壁１・２・３同時表示" & ControlChars.CrLf & "パラメータＩＤ表示無")
                Else
                    ToolTip1.SetToolTip(RadioButton上階, "壁１・２同時表示" & ControlChars.CrLf & "パラメータＩＤ表示有")
                End If
                RadioButton耐力壁.Checked = True
                ' Same list-width choice as in wall 2, driven by Mkakuhuku.
                If Mkakuhuku = 1 Then
                    List接合部ＩＤ一覧.Width = main_bord.Width / 4
                ElseIf Mkakuhuku = 2 Then
                    List接合部ＩＤ一覧.Width = main_bord.Width / 2
                ElseIf Mkakuhuku = 3 Then
                    List接合部ＩＤ一覧.Width = main_bord.Width * 3 / 4
                ElseIf Mkakuhuku = 4 Then
                    List接合部ＩＤ一覧.Width = main_bord.Width
                End If
                List接合部ＩＤ一覧.HorizontalScrollbar = True
                斜部材表示ToolStripMenuItem.Enabled = True
                壁同時表示ToolStripMenuItem.Enabled = True
                部材リスト表拡幅ToolStripMenuItem.Enabled = True
                部材リスト表示ToolStripMenuItem.Enabled = True



                ToolStripSeparator13.Visible = True
                斜部材表示ToolStripMenuItem.Visible = True

                ToolStripSeparator18.Visible = True
                全部材一括表示ToolStripMenuItem.Visible = True
                壁同時表示ToolStripMenuItem.Visible = True

                ToolStripSeparator15.Visible = True
                部材リスト表示ToolStripMenuItem.Visible = True
                部材リスト表示ToolStripMenuItem.Checked = True
                階柱のみ端点ToolStripMenuItem.Checked = True

                ToolStripSeparator14.Visible = True
                壁全削除ToolStripMenuItem.Visible = True
                If WorkStyle = 6 Then
                    ToolStripStatusLabel1.Text = "　　左クリックで、編集壁・補助線指定"
                End If
            Case 3 '## 柱 ################################################################
                ' The call for the cleared column button returns right after the reset.
                If RadioButton柱入力.Checked = False Then Exit Sub
                ' In column mode the delta readouts are hidden as well, so only the absolute X/Y
                ' coordinates stay visible.
                WorkSentakuSyile = 3
                ' Column mode stores its tag 3.
                ToolStripStatusLabel2.Text = "柱入力"
                RadioButton柱入力.FlatStyle = System.Windows.Forms.FlatStyle.Popup
                単柱全削除ToolStripMenuItem.Enabled = True
                LabelＸ座標D題.Visible = False
                LabelＹ座標D題.Visible = False
                Label壁量Ｘ題.Visible = False
                Label壁量Ｙ題.Visible = False
                Label評点X.Visible = False
                Label評点Y.Visible = False
                LabelＸ座標D.Visible = False
                LabelＹ座標D.Visible = False
                Label壁量Ｘ.Visible = False
                Label壁量Ｙ.Visible = False

                Label評点表X.Visible = False
                Label評点表Y.Visible = False

                ' Column tools are guide line, area delete, select, second select, boundary,
                ' single column, move and copy. Single-line delete is not shown in this mode.
                RadioButton補助線.Visible = True
                RadioButtonエリア削除.Visible = True
                RadioButton選択.Visible = True
                RadioButton単柱.Visible = True
                RadioButton選択2.Visible = True
                RadioButton境界線.Visible = True
                ' The boundary and single-column tools share the 102 row at left 4 and 27. They
                ' sit under the second select and parallel copy in the 79 row.
                RadioButton境界線.Top = 102
                RadioButton境界線.Left = 4
                RadioButton移動.Visible = True
                RadioButton複写.Visible = True

                RadioButton単柱.Top = 102
                RadioButton単柱.Left = 27

                RadioButton選択2.Top = 79
                RadioButton選択2.Left = 4

                RadioButton基準点.Visible = True
                ' The reference point sits at top 33, left 4, beside area delete, which the reset
                ' placed at top 33, left 27.
                RadioButton基準点.Top = 33
                RadioButton基準点.Left = 4

                RadioButton平行複写.Visible = True
                RadioButton平行複写.Top = 79
                RadioButton平行複写.Left = 27

                'パネル切り替え
                Panel上下階枠.Visible = True

                ' Column mode always selects the current-floor view.
                RadioButton下階.Enabled = True
                RadioButton当階.Checked = True
                ' Column mode enables the middle-floor view. The upper-floor view stays disabled
                ' from the reset above.
                RadioButton中階.Enabled = True
                ' 102 + 28 = 130, the same height as the floor modes.
                GroupBox2.Height = 130

                ' Unlike the square-floor tool in the floor modes, single column is checked
                ' without being cleared first. Its CheckedChanged therefore runs only if it was
                ' not already checked.
                RadioButton単柱.Checked = True
                ' Only column mode sets this tooltip. The reset does not touch it, so the text
                ' stays after leaving column mode.
                ToolTip1.SetToolTip(RadioButtonエリア削除, "エリア削除")
                柱端部接合部ＩＤ表示ToolStripMenuItem.Enabled = True
                柱部材寸法表示ToolStripMenuItem.Enabled = True
                ' Column mode shows the all-members, column-size and column-end ID items under
                ' separator 18. The two display items were enabled just above.
                ToolStripSeparator18.Visible = True
                全部材一括表示ToolStripMenuItem.Visible = True
                柱部材寸法表示ToolStripMenuItem.Visible = True
                柱端部接合部ＩＤ表示ToolStripMenuItem.Visible = True
                壁同時表示ToolStripMenuItem.Checked = False
                ' Column mode uses no shared ID list. The selection is cleared so that no ID from
                ' the previous mode stays selected while the list is hidden.
                Combo接合部ＩＤ一覧.Visible = False
                Combo接合部ＩＤ一覧.SelectedIndex = -1
                Button部材初期値.Visible = False
                Setugobuselect = ""
                部材リスト表示ToolStripMenuItem.Checked = False
                ToolStripSeparator14.Visible = True
                単柱全削除ToolStripMenuItem.Visible = True
                If WorkStyle = 6 Then
                    ToolStripStatusLabel1.Text = "　　左クリックで、編集柱・補助線指定"
                End If
            Case 4 '## 梁入力 ############################################################
                ' The call for the cleared beam button returns right after the reset.
                If RadioButton梁入力.Checked = False Then Exit Sub
                ' Beam mode stores its tag 4.
                WorkSentakuSyile = 4
                ToolStripStatusLabel2.Text = "横架材入力"
                RadioButton梁入力.FlatStyle = System.Windows.Forms.FlatStyle.Popup
                ' Beam tools are select, guide line, single-line delete, area delete, move and
                ' copy. The beam tool sits alone in the 102 row, with second select and parallel
                ' copy in the 79 row.
                RadioButton選択.Visible = True
                RadioButton補助線.Visible = True
                RadioButton単線削除.Visible = True
                RadioButtonエリア削除.Visible = True
                RadioButton移動.Visible = True
                RadioButton複写.Visible = True
                RadioButton横架材.Visible = True
                RadioButton横架材.Top = 102
                RadioButton横架材.Left = 4
                RadioButton選択2.Visible = True
                RadioButton選択2.Top = 79
                RadioButton選択2.Left = 4
                RadioButton平行複写.Visible = True
                RadioButton平行複写.Top = 79
                RadioButton平行複写.Left = 27

                ' No other case here sets the group width, so it stays 55 after leaving beam mode.
                GroupBox2.Width = 55
                ' 102 + 28 = 130.
                GroupBox2.Height = 130

                ' The beam tool is checked only when it is not already, so its CheckedChanged
                ' fires only on a real change.
                If RadioButton横架材.Checked = True Then
                Else
                    RadioButton横架材.Checked = True
                End If

                RadioButton梁入力.FlatStyle = System.Windows.Forms.FlatStyle.Popup

                'パネル切り替え
                Panel上下階枠.Visible = True

                ' Beam mode is the only case that enables the lower, upper and middle views
                ' together. The current floor is still selected on entry.
                RadioButton下階.Enabled = True
                RadioButton当階.Checked = True
                RadioButton上階.Enabled = True
                RadioButton中階.Enabled = True
                ' The wall-amount labels were already hidden in the reset. The score labels are
                ' hidden here, as in the floor and column modes.
                Label壁量Ｘ題.Visible = False
                Label壁量Ｙ題.Visible = False
                Label壁量Ｘ.Visible = False
                Label壁量Ｙ.Visible = False
                Label評点X.Visible = False
                Label評点表X.Visible = False
                Label評点Y.Visible = False
                Label評点表Y.Visible = False
                ' The single-line delete tooltip reads as beam deletion in this mode.
                ToolTip1.SetToolTip(RadioButton単線削除, "横架材削除")
                横架材入力時床材表示有ToolStripMenuItem.Enabled = True
                横架材のみ表示ToolStripMenuItem.Enabled = True
                下層横架材等ToolStripMenuItem.Enabled = True
                横架材端部接合部ＩＤ表示ToolStripMenuItem.Enabled = True

                ' Beam mode shows the most items under separator 18: all members, floor display
                ' during beam input, beams only, lower-level beams and beam-end IDs.
                ToolStripSeparator18.Visible = True
                全部材一括表示ToolStripMenuItem.Visible = True
                横架材入力時床材表示有ToolStripMenuItem.Visible = True
                横架材のみ表示ToolStripMenuItem.Visible = True
                下層横架材等ToolStripMenuItem.Visible = True
                横架材端部接合部ＩＤ表示ToolStripMenuItem.Visible = True
                壁同時表示ToolStripMenuItem.Checked = False
                ' Beam mode has no shared ID list. Its selection is cleared so that no earlier ID
                ' stays selected while the list is hidden.
                Combo接合部ＩＤ一覧.Visible = False
                Combo接合部ＩＤ一覧.SelectedIndex = -1
                Button部材初期値.Visible = False
                Setugobuselect = ""
                部材リスト表示ToolStripMenuItem.Checked = False
                ToolStripSeparator14.Visible = True
                横架材全削除ToolStripMenuItem.Visible = True
                If WorkStyle = 6 Then
                    ToolStripStatusLabel1.Text = "　　左クリックで、編集横架材・補助線指定"
                End If
            ' Brace mode leaves the upper-floor and middle-floor views disabled from the reset.
            Case 10 '## 筋かい ############################################################
                ' The call for the cleared brace button returns right after the reset.
                If RadioButton筋違い.Checked = False Then Exit Sub
                ' Brace mode stores its tag 10.
                WorkSentakuSyile = 10
                ToolStripStatusLabel2.Text = "筋かい"
                RadioButton筋違い.FlatStyle = System.Windows.Forms.FlatStyle.Popup
                RadioButton選択.Visible = True
                RadioButton単線削除.Visible = True
                RadioButtonエリア削除.Visible = True
                RadioButton補助線.Visible = True
                ' The one-sided brace sits at 79, 4 and the two-sided brace at 79, 27. Second
                ' select and parallel copy sit above them in the 56 row.
                RadioButton筋かい.Visible = True
                RadioButton筋かい.Top = 79
                RadioButton筋かい.Left = 27
                RadioButton片筋かい.Visible = True
                RadioButton片筋かい.Top = 79
                RadioButton片筋かい.Left = 4
                ' The reference point is repositioned here but stays hidden from the reset, as in
                ' the floor modes.
                RadioButton基準点.Top = 10
                RadioButton基準点.Left = 27
                RadioButton選択2.Visible = True
                RadioButton選択2.Top = 56
                RadioButton選択2.Left = 4
                RadioButton平行複写.Visible = True
                RadioButton平行複写.Top = 56
                RadioButton平行複写.Left = 27

                ToolTip1.SetToolTip(RadioButton単線削除, "単線削除")

                ' 79 + 28 = 107.
                GroupBox2.Height = 107
                System.Windows.Forms.Application.DoEvents()
                'パネル切り替え
                Panel上下階枠.Visible = True
                ' Only the lower view is enabled in brace mode, and the current floor is selected.
                RadioButton下階.Enabled = True
                RadioButton当階.Checked = True
                ' The one-sided brace is the default tool on entry.
                RadioButton片筋かい.Checked = True
                ' The shared list is rebuilt from the brace-ID combo. Clearing it first avoids
                ' entries left from another mode.
                Combo接合部ＩＤ一覧.Items.Clear()
                For X = 0 To Combo筋かいパラＩＤ.Items.Count - 1
                    ' The entry whose text is exactly "読込DATAより作成" is left out of the shared list.
                    ' Every other brace ID is copied.
                    If Combo筋かいパラＩＤ.Items(X).ToString = "読込DATAより作成" Then
                    Else
                        Combo接合部ＩＤ一覧.Items.Add(Combo筋かいパラＩＤ.Items(X).ToString)
                    End If
                Next
                ' The shared list and default-value button are shown and enabled for brace IDs.
                Combo接合部ＩＤ一覧.Visible = True
                Button部材初期値.Visible = True
                Combo接合部ＩＤ一覧.Enabled = True
                Button部材初期値.Enabled = True
                Setugobuselect = ""

                斜部材表示ToolStripMenuItem.Enabled = True
                部材リスト表示ToolStripMenuItem.Enabled = True


                ToolStripSeparator13.Visible = True
                斜部材表示ToolStripMenuItem.Visible = True

                ToolStripSeparator18.Visible = True
                全部材一括表示ToolStripMenuItem.Visible = True

                ToolStripSeparator15.Visible = True
                部材リスト表示ToolStripMenuItem.Visible = True
                部材リスト表示ToolStripMenuItem.Checked = True
                階柱のみ端点ToolStripMenuItem.Checked = True
                壁同時表示ToolStripMenuItem.Checked = False

                ToolStripSeparator14.Visible = True
                筋かい全削除ToolStripMenuItem.Visible = True
                If WorkStyle = 6 Then
                    ToolStripStatusLabel1.Text = "　　左クリックで、編集筋かい・補助線指定"
                End If
            Case 15 '## 制震壁入力 ############################################################
                ' The call for the cleared damping-wall button returns right after the reset.
                If RadioButton制震壁入力.Checked = False Then Exit Sub
                ' The upper-floor view is kept only when coming from wall 1. Every other previous
                ' mode selects the current floor.
                If WorkSentakuSyile = 1 And RadioButton上階.Checked = True Then
                Else
                    RadioButton当階.Checked = True
                End If
                ' The shared list is filled from the damping-wall ID combo, before the stored mode
                ' changes to 15.
                Combo接合部ＩＤ一覧.Items.Clear()
                For X = 0 To Combo制震壁パラＩＤ.Items.Count - 1
                    Combo接合部ＩＤ一覧.Items.Add(Combo制震壁パラＩＤ.Items(X).ToString)
                Next
                Combo接合部ＩＤ一覧.Visible = True

                Button部材初期値.Visible = True
                Combo接合部ＩＤ一覧.Enabled = True
                Button部材初期値.Enabled = True
                Setugobuselect = ""
                ' Damping-wall mode stores its tag 15.
                WorkSentakuSyile = 15
                ToolStripStatusLabel2.Text = "制振壁入力"
                RadioButton制震壁入力.FlatStyle = System.Windows.Forms.FlatStyle.Popup
                RadioButton選択.Visible = True
                RadioButton単線削除.Visible = True
                RadioButtonエリア削除.Visible = True
                RadioButton補助線.Visible = True
                ' The damping-wall tool sits alone at 79, 4, below second select and parallel copy
                ' in the 56 row.
                RadioButton制震壁.Visible = True
                RadioButton制震壁.Top = 79
                RadioButton制震壁.Left = 4
                RadioButton選択2.Visible = True
                RadioButton選択2.Top = 56
                RadioButton選択2.Left = 4
                RadioButton平行複写.Visible = True
                RadioButton平行複写.Top = 56
                RadioButton平行複写.Left = 27

                ToolTip1.SetToolTip(RadioButton単線削除, "単線削除")

                ' The last row is at top 79, and 79 + 28 = 107.
                GroupBox2.Height = 107

                System.Windows.Forms.Application.DoEvents()
                'パネル切り替え
                Panel上下階枠.Visible = True
                ' Only the lower view is enabled. The upper view stays disabled from the reset,
                ' even when it was kept checked on entry from wall 1.
                RadioButton下階.Enabled = True
                ' This runs after the DoEvents above. If the upper view is not checked at this
                ' point, the current floor is selected again.
                If RadioButton上階.Checked = False Then RadioButton当階.Checked = True
                ' The damping-wall tool is checked as the default on entry.
                RadioButton制震壁.Checked = True
                ' Same list-width choice as in the wall-2 and wall-3 modes.
                If Mkakuhuku = 1 Then
                    List接合部ＩＤ一覧.Width = main_bord.Width / 4
                ElseIf Mkakuhuku = 2 Then
                    List接合部ＩＤ一覧.Width = main_bord.Width / 2
                ElseIf Mkakuhuku = 3 Then
                    List接合部ＩＤ一覧.Width = main_bord.Width * 3 / 4
                ElseIf Mkakuhuku = 4 Then
                    List接合部ＩＤ一覧.Width = main_bord.Width
                End If
                List接合部ＩＤ一覧.HorizontalScrollbar = True
                斜部材表示ToolStripMenuItem.Enabled = True
                部材リスト表拡幅ToolStripMenuItem.Enabled = True
                部材リスト表示ToolStripMenuItem.Enabled = True


                ToolStripSeparator13.Visible = True
                斜部材表示ToolStripMenuItem.Visible = True

                ToolStripSeparator18.Visible = True
                全部材一括表示ToolStripMenuItem.Visible = True

                ToolStripSeparator15.Visible = True
                部材リスト表示ToolStripMenuItem.Visible = True
                部材リスト表示ToolStripMenuItem.Checked = True
                階柱のみ端点ToolStripMenuItem.Checked = True
                壁同時表示ToolStripMenuItem.Checked = False

                ToolStripSeparator14.Visible = True
                制震壁全削除ToolStripMenuItem.Visible = True
                If WorkStyle = 6 Then
                    ToolStripStatusLabel1.Text = "　　左クリックで、編集制振壁・補助線指定"
                End If
            Case 11 '## 面積ライン ######################################################
                ' The call for the cleared area-line button returns right after the reset.
                If RadioButton床面積.Checked = False Then Exit Sub
                ' Area-line mode stores its tag 11.
                WorkSentakuSyile = 11
                ToolStripStatusLabel2.Text = "面積ライン入力"
                RadioButton床面積.FlatStyle = System.Windows.Forms.FlatStyle.Popup
                ToolTip1.SetToolTip(RadioButton単線削除, "ライン削除")
                RadioButton選択.Visible = True
                RadioButton補助線.Visible = True
                ' The four polygon tools fill rows 33 and 56. Single-line delete and parallel copy
                ' move down to the 79 row.
                RadioButton多角入力1.Visible = True
                RadioButton多角入力2.Visible = True
                RadioButton多角入力3.Visible = True
                RadioButton多角入力4.Visible = True
                RadioButton単線削除.Visible = True
                RadioButton平行複写.Visible = True
                ' Line modes use no ID list. The selection is cleared so no ID from the previous
                ' mode is kept.
                Combo接合部ＩＤ一覧.Visible = False
                ' The selection is cleared here as well as hiding the list.
                Combo接合部ＩＤ一覧.SelectedIndex = -1
                Button部材初期値.Visible = False
                Setugobuselect = ""
                部材リスト表示ToolStripMenuItem.Checked = False
                RadioButton多角入力1.Top = 33
                RadioButton多角入力1.Left = 4
                RadioButton多角入力4.Top = 33
                RadioButton多角入力4.Left = 27
                RadioButton多角入力2.Top = 56
                RadioButton多角入力2.Left = 4
                RadioButton多角入力3.Top = 56
                RadioButton多角入力3.Left = 27

                RadioButton単線削除.Top = 79
                RadioButton単線削除.Left = 4
                RadioButton平行複写.Top = 79
                RadioButton平行複写.Left = 27

                ' 79 + 28 = 107.
                GroupBox2.Height = 107
                ' Pending messages run before the default polygon tool is checked.
                System.Windows.Forms.Application.DoEvents()
                ' The first polygon tool is the default. On floor 4 (Kaisu = 4) the condition
                ' below always holds right after this, so the fourth polygon tool ends up checked
                ' instead.
                RadioButton多角入力1.Checked = True
                If Kaisu = 4 And (RadioButton多角入力1.Checked = True Or _
                                    RadioButton多角入力2.Checked = True) Then
                    RadioButton多角入力4.Checked = True
                End If
                ' Area-line mode shows only its own delete-all item and disables the all-members
                ' display. The next reset enables that display again.
                ToolStripSeparator14.Visible = True
                床面積ライン全削除ToolStripMenuItem.Visible = True
                全部材一括表示ToolStripMenuItem.Enabled = False
            Case 12 '## 壁長ライン #######################################################
                ' The call for the cleared wall-length button returns right after the reset.
                If RadioButton壁長.Checked = False Then Exit Sub
                ' Wall-length mode stores its tag 12.
                WorkSentakuSyile = 12
                ToolStripStatusLabel2.Text = "壁長ライン入力"
                RadioButton壁長.FlatStyle = System.Windows.Forms.FlatStyle.Popup
                ToolTip1.SetToolTip(RadioButton単線削除, "壁長削除")
                ' Wall-length mode has the fewest tools: the outer and inner wall lines in the 10
                ' row, and single-line delete at 33, 27.
                RadioButton外壁ライン.Visible = True
                RadioButton内壁ライン.Visible = True
                RadioButton単線削除.Visible = True
                ' No ID list is used in wall-length mode, so it is hidden and its selection is
                ' cleared.
                Combo接合部ＩＤ一覧.Visible = False
                Combo接合部ＩＤ一覧.SelectedIndex = -1
                Button部材初期値.Visible = False
                Setugobuselect = ""
                部材リスト表示ToolStripMenuItem.Checked = False
                RadioButton外壁ライン.Top = 10
                RadioButton外壁ライン.Left = 4
                RadioButton内壁ライン.Top = 10
                RadioButton内壁ライン.Left = 27
                RadioButton単線削除.Top = 33
                RadioButton単線削除.Left = 27
                ' Only two rows are used here. The last row is at top 33, and 33 + 28 = 61.
                GroupBox2.Height = 61

                System.Windows.Forms.Application.DoEvents()
                ' The outer wall line is checked as the default after the pending messages have
                ' run.
                RadioButton外壁ライン.Checked = True
                ' As in area-line mode, only this mode's delete-all item is shown and the
                ' all-members display is disabled.
                ToolStripSeparator14.Visible = True
                壁長さライン全削除ToolStripMenuItem.Visible = True
                全部材一括表示ToolStripMenuItem.Enabled = False
            ' A tag matching no case keeps only the reset state, which still gets the redraw
            ' below.
            Case Else
        End Select
        ' The plan is redrawn only after the mode state is complete, because the drawing depends
        ' on the checked floor and menu options set above.
        GamenSaihyoji()
        ' The tool group reappears only after the redraw, with the buttons, height and positions
        ' that the case set.
        GroupBox2.Visible = True
        ' Focus goes back to the plan, so mouse and keyboard input reach it rather than the
        ' clicked mode button.
        main_bord.Focus()
        ' The default cursor is restored only after focus has returned to the plan.
        Cursor.Current = Cursors.Default
    End Sub
#End Region

End Class
