' Switches the form between a settings (overview) mode and a drawing mode for floors 1 to 3 and
' the R level. One click handler serves all five floor buttons, and the sender's Tag, 15 to 19,
' selects the mode. Tag 15 hides the drawing surface and tools, shows TabControl1 and returns at
' once. Tags 16 to 19 set Kaisu to 1 to 4 and enable the input options allowed on that floor. A
' shared block then restores the radio buttons from PointStyle, WorkSentakuSyile and WorkStyle,
' which the rest of the partial class keeps, sets the grid size, redraws through GamenSaihyoji and
' refreshes the status bar.
Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Declared as Object; in this handler it is only reset to 0 each time a floor is opened.
    ''' </summary>
    Private DfJiku As Object

    Private Sub ToolStripグループ１_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStrip概要.Click, ToolStrip１階.Click, ToolStrip２階.Click, ToolStrip３階.Click, ToolStripＲ階.Click
        ' i and KingF are used only at the end, to scan Kabe3Data for third-wall rows on the
        ' current floor.
        Dim i As Integer = 0
        Dim KingF As Integer = 0

        ' Every button is unchecked and given its plain image first, so that after the Select only
        ' the clicked button shows as checked and highlighted.
        ToolStrip概要.Checked = False
        ToolStrip１階.Checked = False
        ToolStrip２階.Checked = False
        ToolStrip３階.Checked = False
        ToolStripＲ階.Checked = False

        ToolStrip概要.Image = My.Resources.Settei1
        ToolStrip１階.Image = My.Resources.K1f1
        ToolStrip２階.Image = My.Resources.K2f1
        ToolStrip３階.Image = My.Resources.K3f1
        ToolStripＲ階.Image = My.Resources.KRf1
        ' sender is Object, so Tag is read late-bound and compared with integers. A Tag outside 15
        ' to 19 matches no case and also fails the later 16 to 19 test, so nothing past the reset
        ' runs.
        Select Case sender.tag
            Case 15
                '概要
                '-------------------------------------------------------
                ToolStrip概要.Checked = True
                ToolStrip概要.Image = My.Resources.Settei2
                ToolStrip１階.Image = My.Resources.K1f1
                ToolStrip２階.Image = My.Resources.K2f1
                ToolStrip３階.Image = My.Resources.K3f1
                ToolStripＲ階.Image = My.Resources.KRf1
                ' The overview sets JikuHyoji to 4, while every floor case sets it to 0.
                JikuHyoji = 4
                Panel属性移動.Visible = False
                Combo接合部ＩＤ一覧.Visible = False
                ' An index of -1 clears the current selection, so no joint ID stays selected while
                ' the combo is hidden.
                Combo接合部ＩＤ一覧.SelectedIndex = -1
                Button部材初期値.Visible = False
                Setugobuselect = ""
                部材リスト表示ToolStripMenuItem.Checked = False
                柱端部接合部ＩＤ表示ToolStripMenuItem.Checked = False
                柱部材寸法表示ToolStripMenuItem.Checked = False
                ToolStripSeparator16.Visible = False
                柱接合部パラメータＩＤ変更ToolStripMenuItem.Visible = False
                横架材端部接合部ＩＤ表示ToolStripMenuItem.Checked = False
                GroupBox1.Visible = False
                GroupBox2.Visible = False
                Panel座標面積.Visible = False
                main_bord.Visible = False
                Panel計測.Visible = False
                ' DoEvents processes pending messages so the panels hidden above are updated
                ' before the input panels are disabled.
                System.Windows.Forms.Application.DoEvents()
                Panel入力状態.Enabled = False
                Panelグリッド分割.Enabled = False
                ToolStrip補助線.Visible = False
                Panel上下階枠.Visible = False
                System.Windows.Forms.Application.DoEvents()
                ' The tab pages replace the drawing board while the overview is active.
                TabControl1.Visible = True
                詳細建物重量デフォルト読込ToolStripMenuItem.Enabled = True
                ' The status bar and the redraw, undo, zoom and pan buttons are turned off because
                ' no drawing is shown.
                StatusStrip1.Visible = False
                ToolStrip再表示.Enabled = False
                ToolStrip戻る.Enabled = False
                ToolStrip標準.Enabled = False
                ToolStrip拡大１.Enabled = False
                ToolStrip縮小.Enabled = False
                ToolStrip拡大２.Enabled = False
                ToolStrip上移動.Enabled = False
                ToolStrip下移動.Enabled = False
                ToolStrip左移動.Enabled = False
                ToolStrip右移動.Enabled = False
                編集ToolStripMenuItem.Enabled = False
                表示ToolStripMenuItem.Enabled = False
                ' The saved status texts are cleared here so that a later floor switch does not
                ' restore stale prompts in its status-restore step.
                StatusLabelSet1 = ""
                StatusLabelSet2 = ""
                StatusLabelSet3 = ""
                ' Returns before the shared floor setup, so grid, radio restore and redraw do not
                ' run for the overview.
                Exit Sub
            Case 16
                '１階
                '-------------------------------------------------------
                System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
                ' Set True for the length of the switch and cleared just before the final
                ' GamenSaihyoji redraw.
                GamenHyojiChk = True
                ' Tags 16, 17, 18 and 19 map to Kaisu 1, 2, 3 and 4; 4 is the R level.
                Kaisu = 1
                ToolStrip１階.Checked = True
                ToolStrip１階.Image = My.Resources.K1f2
                JikuHyoji = 0
                FocusCHK = False
                ToolStrip補助線.Visible = True
                Panel上下階枠.Visible = True
                RadioButton下階.Enabled = True
                ' In column input (3) or brace input (10), per the mode comments further down, the
                ' upper-floor option is disabled.
                If WorkSentakuSyile = 10 Or WorkSentakuSyile = 3 Then
                    RadioButton上階.Enabled = False
                Else
                    RadioButton上階.Enabled = True
                End If
                ' Floor 1 allows only the first polygon input.
                RadioButton多角入力1.Enabled = True
                RadioButton多角入力2.Enabled = False
                RadioButton多角入力3.Enabled = False
                RadioButton多角入力4.Enabled = False
                ' In floor-area mode (11), a checked polygon option 2 to 4 would now be disabled,
                ' so the check falls back to option 1.
                If WorkSentakuSyile = 11 And (RadioButton多角入力2.Checked Or RadioButton多角入力3.Checked Or RadioButton多角入力4.Checked) Then RadioButton多角入力1.Checked = True
                RadioButton外壁ライン.Enabled = True
                RadioButton内壁ライン.Enabled = True
                '-------------------------------------------------------

            Case 17
                '２階
                '-------------------------------------------------------
                System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
                GamenHyojiChk = True
                Kaisu = 2
                ToolStrip２階.Checked = True
                ToolStrip２階.Image = My.Resources.K2f2
                JikuHyoji = 0
                FocusCHK = False
                ToolStrip補助線.Visible = True
                Panel上下階枠.Visible = True
                RadioButton下階.Enabled = True
                If WorkSentakuSyile = 10 Or WorkSentakuSyile = 3 Then
                    RadioButton上階.Enabled = False
                Else
                    RadioButton上階.Enabled = True
                End If
                ' Floors 2 and 3 enable all four polygon inputs and both wall-line options.
                RadioButton多角入力1.Enabled = True
                RadioButton多角入力2.Enabled = True
                RadioButton多角入力3.Enabled = True
                RadioButton多角入力4.Enabled = True
                RadioButton外壁ライン.Enabled = True
                RadioButton内壁ライン.Enabled = True
                '-------------------------------------------------------
            Case 18
                '３階
                '-------------------------------------------------------
                System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
                GamenHyojiChk = True
                Kaisu = 3
                ToolStrip３階.Checked = True
                ToolStrip３階.Image = My.Resources.K3f2
                JikuHyoji = 0
                FocusCHK = False
                ToolStrip補助線.Visible = True
                Panel上下階枠.Visible = True
                RadioButton下階.Enabled = True
                If WorkSentakuSyile = 10 Or WorkSentakuSyile = 3 Then
                    RadioButton上階.Enabled = False
                Else
                    RadioButton上階.Enabled = True
                End If
                RadioButton多角入力1.Enabled = True
                RadioButton多角入力2.Enabled = True
                RadioButton多角入力3.Enabled = True
                RadioButton多角入力4.Enabled = True
                RadioButton外壁ライン.Enabled = True
                RadioButton内壁ライン.Enabled = True
            Case 19
                'R階
                '-------------------------------------------------------
                System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
                GamenHyojiChk = True
                Kaisu = 4
                ToolStripＲ階.Checked = True
                ' The R level uses KRf3 for its highlighted image, while floors 1 to 3 use their
                ' f2 images.
                ToolStripＲ階.Image = My.Resources.KRf3
                JikuHyoji = 0
                FocusCHK = False
                ToolStrip補助線.Visible = True
                Panel上下階枠.Visible = True
                ' The R level has no upper floor, allows only polygon inputs 3 and 4, and disables
                ' both wall-line options.
                RadioButton上階.Enabled = False
                RadioButton多角入力1.Enabled = False
                RadioButton多角入力2.Enabled = False
                RadioButton多角入力3.Enabled = True
                RadioButton多角入力4.Enabled = True
                ' In floor-area mode, a checked polygon option 1 or 2, now disabled, falls back to
                ' option 4.
                If WorkSentakuSyile = 11 And (RadioButton多角入力1.Checked Or RadioButton多角入力2.Checked) Then RadioButton多角入力4.Checked = True
                RadioButton外壁ライン.Enabled = False
                RadioButton内壁ライン.Enabled = False
                '-------------------------------------------------------
        End Select
        ' Shared setup, run for every floor tag after its case block.
        If sender.tag >= 16 AndAlso sender.tag <= 19 Then
            ' When a move (4) or copy (5) is waiting at its base-point prompt, ToriyameIdoCopy is
            ' called before the floor changes.
            If (WorkStyle = 4 Or WorkStyle = 5) And ToolStripStatusLabel1.Text = "　基準点を左クリック　取り消しは、右クリック" Then
                ToriyameIdoCopy()
                Panel属性移動.Visible = False
            End If
            ' The attribute-move panel is hidden in every case here; only the single-column case
            ' at the end shows it again.
            Panel属性移動.Visible = False

            ' GaiyoSettei2 runs before the column-spacing text is read below.
            GaiyoSettei2()
            ' Spacing up to 1200 becomes DfGRID, and GRID is half of it, e.g. 1000 gives 500.
            ' Anything larger resets to 910 and 455 and rewrites the text. Val returns 0 for
            ' non-numeric text, giving 0 for both.
            If Val(Text柱間寸法.Text) <= 1200 Then
                DfGRID = Val(Text柱間寸法.Text)
                GRID = DfGRID / 2
            Else
                DfGRID = 910
                GRID = 455
                Text柱間寸法.Text = 910
            End If

            JikuHyoji = 0

            JikuHyoji = 0
            ' DfJiku is reset, along with JikuHyoji, each time a floor is opened.
            DfJiku = 0
            '------------------------------------------------
            If SaisyoChk = False Then
                '最初のクリック
                RadioButtonグリッド.Checked = False
                ' Each button is cleared before being checked again, so its CheckedChanged handler
                ' runs even if it was already checked. On first entry the defaults are grid snap,
                ' column input and single column.
                RadioButton柱入力.Checked = False
                RadioButton単柱.Checked = False
                RadioButtonグリッド.Checked = True
                RadioButton柱入力.Checked = True
                RadioButton単柱.Checked = True
                ' Later switches take the Else path and restore the user's previous selections
                ' instead of the defaults.
                SaisyoChk = True
            Else

                ' PointStyle 0 to 6 each check one snap button; any other value leaves only the
                ' free button unchecked.
                RadioButtonフリー.Checked = False
                If PointStyle = 0 Then RadioButtonフリー.Checked = True
                If PointStyle = 1 Then RadioButton端点.Checked = True
                If PointStyle = 2 Then RadioButton交点.Checked = True
                If PointStyle = 3 Then RadioButtonグリッド.Checked = True
                If PointStyle = 4 Then RadioButton中点.Checked = True
                If PointStyle = 5 Then RadioButton線上点.Checked = True
                If PointStyle = 6 Then RadioButton直角点.Checked = True

                ' All input-type buttons are cleared, then the one matching WorkSentakuSyile is
                ' checked. Values with no match, such as 2 or 5 to 8, leave none checked.
                RadioButton床１入力.Checked = False
                RadioButton床２入力.Checked = False
                RadioButton壁１入力.Checked = False
                RadioButton壁２入力.Checked = False
                RadioButton壁３入力.Checked = False
                RadioButton柱入力.Checked = False
                RadioButton梁入力.Checked = False
                RadioButton筋違い.Checked = False
                RadioButton制震壁.Checked = False
                RadioButton壁長.Checked = False
                RadioButton床面積.Checked = False
                If WorkSentakuSyile = 0 Then RadioButton床１入力.Checked = True    '床1入力
                If WorkSentakuSyile = 13 Then RadioButton床２入力.Checked = True    '床2入力
                If WorkSentakuSyile = 1 Then RadioButton壁１入力.Checked = True    '壁1入力
                If WorkSentakuSyile = 9 Then RadioButton壁２入力.Checked = True '壁2入力
                If WorkSentakuSyile = 14 Then RadioButton壁３入力.Checked = True   '壁3入力
                If WorkSentakuSyile = 3 Then RadioButton柱入力.Checked = True '柱入力
                If WorkSentakuSyile = 4 Then RadioButton梁入力.Checked = True '横架材入力
                If WorkSentakuSyile = 10 Then RadioButton筋違い.Checked = True    '筋違入力
                If WorkSentakuSyile = 15 Then RadioButton制震壁.Checked = True    '制震壁入力
                If WorkSentakuSyile = 12 Then RadioButton壁長.Checked = True
                If WorkSentakuSyile = 11 Then RadioButton床面積.Checked = True '四角床1入力

                ' WorkStyle is mapped to its tool button the same way. RadioButton制震壁 is reachable
                ' from both WorkSentakuSyile 15 and WorkStyle 48.
                RadioButton補助線.Checked = False
                If WorkStyle = 0 Then RadioButton補助線.Checked = True

                If WorkStyle = 1 Then RadioButton単線削除.Checked = True
                If WorkStyle = 2 Then RadioButtonエリア削除.Checked = True
                If WorkStyle = 3 Then RadioButton四角床.Checked = True
                If WorkStyle = 4 Then RadioButton移動.Checked = True
                If WorkStyle = 5 Then RadioButton複写.Checked = True
                If WorkStyle = 6 Then RadioButton選択.Checked = True
                If WorkStyle = 18 Then RadioButton平行複写.Checked = True
                If WorkStyle = 19 Then RadioButton単柱.Checked = True
                If WorkStyle = 20 Then RadioButton梁配置.Checked = True
                If WorkStyle = 25 Then RadioButton多角入力1.Checked = True '多角形入力1
                If WorkStyle = 26 Then RadioButton多角入力2.Checked = True '多角形入力2
                If WorkStyle = 27 Then RadioButton多角入力3.Checked = True '多角形入力3
                If WorkStyle = 30 Then RadioButton多角入力4.Checked = True '多角形入力4
                If WorkStyle = 28 Then RadioButton外壁ライン.Checked = True
                If WorkStyle = 29 Then RadioButton内壁ライン.Checked = True
                If WorkStyle = 36 Then RadioButton筋かい.Checked = True '筋かい
                If WorkStyle = 69 Then RadioButton片筋かい.Checked = True '片筋かい
                If WorkStyle = 37 Then RadioButton横架材.Checked = True '横架材
                If WorkStyle = 42 Then RadioButton有開口壁小窓.Checked = True '壁　有開口小窓
                If WorkStyle = 43 Then RadioButton有開口壁窓中.Checked = True '壁　有開口窓中
                If WorkStyle = 44 Then RadioButton有開口壁窓大.Checked = True '壁　有開口窓大
                If WorkStyle = 45 Then RadioButton有開口壁掃出.Checked = True '壁　有開口掃出
                If WorkStyle = 46 Then RadioButton準壁.Checked = True '準壁厚
                If WorkStyle = 47 Then RadioButton耐力壁.Checked = True '耐力壁厚
                If WorkStyle = 48 Then RadioButton制震壁.Checked = True '制震壁厚
            End If

            全ライン整理()
            ' Intersection search runs only for intersection snap (2), after all lines have been
            ' tidied, so the points match the current lines.
            If PointStyle = 2 Then
                KohTenSerch()
            End If
            編集ToolStripMenuItem.Enabled = True
            表示ToolStripMenuItem.Enabled = True

            ' Saving is enabled only once a floor has been opened.
            ToolStrip保存.Enabled = True
            上書き保存ToolStripMenuItem.Enabled = True
            名前を付けて保存ToolStripMenuItem.Enabled = True

            ' Pending messages are processed, with a 100 ms pause between passes, before the input
            ' panel is enabled again.
            System.Windows.Forms.Application.DoEvents()
            System.Threading.Thread.Sleep(100)
            System.Windows.Forms.Application.DoEvents()
            Panel入力状態.Enabled = True
            ' The grid-division panel is enabled only when grid snap is selected.
            If RadioButtonグリッド.Checked = True Then Panelグリッド分割.Enabled = True
            If RadioButton梁入力.Checked = True Then Panel上下階枠.Visible = True
            ' Hides the overview tabs and shows the status bar, the reverse of the tag 15 case.
            TabControl1.Visible = False
            詳細建物重量デフォルト読込ToolStripMenuItem.Enabled = False
            StatusStrip1.Visible = True
            FocusCHK = True
            Panel座標面積.Visible = True
            ' Undo starts disabled on each floor switch, while the view buttons are re-enabled.
            ToolStrip戻る.Enabled = False
            ToolStrip再表示.Enabled = True
            ToolStrip標準.Enabled = True
            ToolStrip拡大１.Enabled = True
            ToolStrip縮小.Enabled = True
            ToolStrip拡大２.Enabled = True
            ToolStrip上移動.Enabled = True
            ToolStrip下移動.Enabled = True
            ToolStrip左移動.Enabled = True
            ToolStrip右移動.Enabled = True
            ToolStrip保存.Enabled = True
            上書き保存ToolStripMenuItem.Enabled = True
            名前を付けて保存ToolStripMenuItem.Enabled = True
            ToolStrip1.Enabled = True
            main_bord.Visible = True
            ' Cleared before GamenSaihyoji, so the redraw runs with the switch flag off.
            GamenHyojiChk = False
            GamenSaihyoji()
            ' The wait cursor set in the floor case is kept until the redraw has finished.
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
            ' Focus goes to the drawing board so it receives the next mouse and key input.
            main_bord.Focus()
            ' Status label 4 shows the snap mode. For grid snap it shows the checked division
            ' count, e.g. the 3-division button gives the 3-division text; if no division button
            ' is checked, the label keeps its old text.
            Select Case PointStyle
                Case 3
                    If RadioButton２分割.Checked Then
                        ToolStripStatusLabel4.Text = "ｸﾞﾘｯﾄﾞ2分割"
                    ElseIf RadioButton３分割.Checked Then
                        ToolStripStatusLabel4.Text = "ｸﾞﾘｯﾄﾞ3分割"
                    ElseIf RadioButton４分割.Checked Then
                        ToolStripStatusLabel4.Text = "ｸﾞﾘｯﾄﾞ4分割"
                    ElseIf RadioButton６分割.Checked Then
                        ToolStripStatusLabel4.Text = "ｸﾞﾘｯﾄﾞ6分割"
                    End If
                Case 0
                    ToolStripStatusLabel4.Text = "フリー"
                Case 1
                    ToolStripStatusLabel4.Text = "端点"
                Case 2
                    ToolStripStatusLabel4.Text = "交点"
                Case 5
                    ToolStripStatusLabel4.Text = "線上点"
                Case 6
                    ToolStripStatusLabel4.Text = "直角点"
                Case 4
                    ToolStripStatusLabel4.Text = "中点"
            End Select
            ' Saved status texts are restored once and then cleared, only when the first one is
            ' non-empty. The overview case always clears them.
            If StatusLabelSet1 <> "" Then
                ToolStripStatusLabel1.Text = StatusLabelSet1
                ToolStripStatusLabel2.Text = StatusLabelSet2
                ToolStripStatusLabel3.Text = StatusLabelSet3
                StatusLabelSet1 = ""
                StatusLabelSet2 = ""
                StatusLabelSet3 = ""
            End If
            ' For the wall inputs (1, 9, 14), the upper-floor tooltip depends on whether any
            ' Kabe3Data row has column 0 equal to Kaisu. E.g. with Kaisu 2 and one row whose
            ' column 0 is 2, KingF becomes 1 and the tooltip announces walls 1, 2 and 3 together
            ' without parameter IDs.
            If WorkSentakuSyile = 1 Or WorkSentakuSyile = 9 Or WorkSentakuSyile = 14 Then
                KingF = 0
                ' With Kabe3Count 0 the scan is skipped and KingF stays 0. Otherwise rows 0 to
                ' Kabe3Count-1 are checked, stopping at the first match.
                If Kabe3Count <> 0 Then
                    For i = 0 To Kabe3Count - 1
                        If Kabe3Data(i, 0) = Kaisu Then
                            KingF = 1
                            Exit For
                        End If
                    Next
                End If
                If KingF = 1 Then
                    ToolTip1.SetToolTip(RadioButton上階, "壁１・２・３同時表示" & vbNewLine & "パラメータＩＤ表示無")
                Else
                    ToolTip1.SetToolTip(RadioButton上階, "壁１・２同時表示" & vbNewLine & "パラメータＩＤ表示有")
                End If
            End If
            ' In column input with single-column placement, the attribute-move panel is laid out
            ' in a compact 135 by 60 form. Only the X and Y offset fields stay visible, cleared to
            ' empty; the coordinate fields and the set button are hidden before the panel is
            ' shown.
            If WorkSentakuSyile = 3 And WorkStyle = 19 Then
                Panel属性移動.Width = 135
                Panel属性移動.Height = 60
                Text属性移動Ｘ.Text = ""
                Text属性移動Ｙ.Text = ""
                LabelＸ方向.Left = 12
                LabelＸ方向.Top = 7
                LabelＹ方向.Left = 12
                LabelＹ方向.Top = 30
                Text属性移動Ｘ.Left = 61
                Text属性移動Ｘ.Top = 4
                Text属性移動Ｙ.Left = 61
                Text属性移動Ｙ.Top = 27

                Label97.Left = 114
                Label97.Top = 7
                Label98.Left = 114
                Label98.Top = 30
                Label座標.Visible = False
                Labelオフセット.Visible = False
                Text属性移動座標Ｘ.Visible = False
                Text属性移動座標Ｙ.Visible = False
                Button属性移動設定.Visible = False
                Panel属性移動.Visible = True
            End If
        End If
    End Sub

End Class
