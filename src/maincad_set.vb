' Handles three groups of radio buttons on the form: the point-mode group (グリッド, フリー, 端点, 交点, 線上点,
' 直角点, 中点) that sets PointStyle, the grid-division group that sets GridBunkatu, and the
' 下階/当階/上階/中階 group that reconfigures menu items, Combo接合部ＩＤ一覧 and Button部材初期値 according to
' WorkSentakuSyile. Each handler resets every button in its group to FlatStyle.Standard, then
' dispatches on the sender's Tag. Only the button that is now checked is marked Popup and has its
' settings applied. Each handler finishes by calling GamenSaihyoji and returning focus to
' main_bord.
Partial Public Class maincad
    Inherits System.Windows.Forms.Form

#Region "      各部初期設定・項目の選択        "


    ''' <summary>
    ''' Shared handler for the seven point-mode buttons; Tags 80–86 select the case, and each case
    ''' maps to one PointStyle: フリー 0, 端点 1, 交点 2, グリッド 3, 中点 4, 線上点 5, 直角点 6.
    ''' </summary>
    Private Sub RadioButtonグループ３_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButtonグリッド.CheckedChanged, RadioButtonフリー.CheckedChanged, RadioButton線上点.CheckedChanged, RadioButton直角点.CheckedChanged, RadioButton中点.CheckedChanged, RadioButton交点.CheckedChanged, RadioButton端点.CheckedChanged

        ' All seven buttons return to Standard first so that only the newly checked one ends up
        ' drawn as Popup; the unchecked button's own event call also passes through this reset
        ' before it exits.
        RadioButtonグリッド.FlatStyle = System.Windows.Forms.FlatStyle.Standard
        RadioButtonフリー.FlatStyle = System.Windows.Forms.FlatStyle.Standard
        RadioButton端点.FlatStyle = System.Windows.Forms.FlatStyle.Standard
        RadioButton交点.FlatStyle = System.Windows.Forms.FlatStyle.Standard
        RadioButton線上点.FlatStyle = System.Windows.Forms.FlatStyle.Standard
        RadioButton直角点.FlatStyle = System.Windows.Forms.FlatStyle.Standard
        RadioButton中点.FlatStyle = System.Windows.Forms.FlatStyle.Standard

        ' DoEvents processes pending messages so the style reset can repaint before the rest of
        ' the handler runs.
        Application.DoEvents()

        ' The grid-division panel is hidden on every call and shown again only in the グリッド case,
        ' so leaving grid mode hides it.
        Panelグリッド分割.Visible = False

        ' sender is typed Object, so .tag is resolved late-bound; a Tag that matches no case skips
        ' straight to the redraw below.
        Select Case sender.tag
            Case 80   'グリッド選択
                ' Switching modes raises CheckedChanged for both the button being unchecked and
                ' the one being checked; the unchecked button's call exits here, so settings are
                ' applied only once per switch.
                If RadioButtonグリッド.Checked = False Then Exit Sub
                RadioButtonグリッド.FlatStyle = System.Windows.Forms.FlatStyle.Popup
                Application.DoEvents()
                Panelグリッド分割.Visible = True
                ' The status text follows whichever division button is currently checked; if none
                ' is checked, ToolStripStatusLabel4 keeps its previous text.
                If RadioButton２分割.Checked = True Then
                    ToolStripStatusLabel4.Text = "ｸﾞﾘｯﾄﾞ2分割"
                ElseIf RadioButton３分割.Checked = True Then
                    ToolStripStatusLabel4.Text = "ｸﾞﾘｯﾄﾞ3分割"
                ElseIf RadioButton４分割.Checked = True Then
                    ToolStripStatusLabel4.Text = "ｸﾞﾘｯﾄﾞ4分割"
                ElseIf RadioButton６分割.Checked = True Then
                    ToolStripStatusLabel4.Text = "ｸﾞﾘｯﾄﾞ6分割"
                End If
                PointStyle = 3
            Case 81   'フリー選択
                If RadioButtonフリー.Checked = False Then Exit Sub
                RadioButtonフリー.FlatStyle = System.Windows.Forms.FlatStyle.Popup
                ToolStripStatusLabel4.Text = "フリー"
                PointStyle = 0
            Case 82   '端点
                If RadioButton端点.Checked = False Then Exit Sub
                RadioButton端点.FlatStyle = System.Windows.Forms.FlatStyle.Popup
                ToolStripStatusLabel4.Text = "端点"
                PointStyle = 1
            Case 83   '交点選択
                If RadioButton交点.Checked = False Then Exit Sub
                RadioButton交点.FlatStyle = System.Windows.Forms.FlatStyle.Popup
                ToolStripStatusLabel4.Text = "交点"
                PointStyle = 2
                全ライン整理()
                ' In intersection mode 全ライン整理 runs before KohTenSerch, so KohTenSerch sees the
                ' result of that step; 線上点, 直角点 and 中点 call only 全ライン整理.
                KohTenSerch()
            Case 84   '線上点選択
                If RadioButton線上点.Checked = False Then Exit Sub
                RadioButton線上点.FlatStyle = System.Windows.Forms.FlatStyle.Popup
                ToolStripStatusLabel4.Text = "線上点"
                PointStyle = 5
                全ライン整理()
            Case 85   '直角点選択
                If RadioButton直角点.Checked = False Then Exit Sub
                RadioButton直角点.FlatStyle = System.Windows.Forms.FlatStyle.Popup
                ToolStripStatusLabel4.Text = "直角点"
                PointStyle = 6
                全ライン整理()
            Case 86     '中点
                If RadioButton中点.Checked = False Then Exit Sub
                RadioButton中点.FlatStyle = System.Windows.Forms.FlatStyle.Popup
                ToolStripStatusLabel4.Text = "中点"
                PointStyle = 4
                全ライン整理()
        End Select
        ' The redraw is skipped while GRIDONCHK is True, but focus returns to main_bord in every
        ' call that reaches this point.
        If GRIDONCHK = False Then
            GamenSaihyoji()
        End If
        main_bord.Focus()
    End Sub

    ''' <summary>
    ''' Grid-division handler; Tags 90–93 map to GridBunkatu 2, 3, 4 and 6. For example, checking
    ''' ３分割 (Tag 91) sets GridBunkatu = 3 and shows ｸﾞﾘｯﾄﾞ3分割.
    ''' </summary>
    Private Sub RadioButtonグループ４_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton２分割.CheckedChanged, RadioButton３分割.CheckedChanged, RadioButton４分割.CheckedChanged, RadioButton６分割.CheckedChanged

        RadioButton２分割.FlatStyle = System.Windows.Forms.FlatStyle.Standard
        RadioButton３分割.FlatStyle = System.Windows.Forms.FlatStyle.Standard
        RadioButton４分割.FlatStyle = System.Windows.Forms.FlatStyle.Standard
        RadioButton６分割.FlatStyle = System.Windows.Forms.FlatStyle.Standard
        ' This runs regardless of which point mode is active, so ToolStripStatusLabel4 takes the
        ' division text whenever a division button becomes checked.
        Select Case sender.tag
            Case 90   '２分割
                If RadioButton２分割.Checked = False Then Exit Sub
                RadioButton２分割.FlatStyle = System.Windows.Forms.FlatStyle.Popup
                ToolStripStatusLabel4.Text = "ｸﾞﾘｯﾄﾞ2分割"
                GridBunkatu = 2
            Case 91   '３分割
                If RadioButton３分割.Checked = False Then Exit Sub
                RadioButton３分割.FlatStyle = System.Windows.Forms.FlatStyle.Popup
                ToolStripStatusLabel4.Text = "ｸﾞﾘｯﾄﾞ3分割"
                GridBunkatu = 3
            Case 92   '４分割
                If RadioButton４分割.Checked = False Then Exit Sub
                RadioButton４分割.FlatStyle = System.Windows.Forms.FlatStyle.Popup
                ToolStripStatusLabel4.Text = "ｸﾞﾘｯﾄﾞ4分割"
                GridBunkatu = 4
            Case 93   '６分割
                If RadioButton６分割.Checked = False Then Exit Sub
                RadioButton６分割.FlatStyle = System.Windows.Forms.FlatStyle.Popup
                ToolStripStatusLabel4.Text = "ｸﾞﾘｯﾄﾞ6分割"
                GridBunkatu = 6
        End Select
        ' GamenSaihyoji runs here without the GRIDONCHK test used by the point-mode handler.
        GamenSaihyoji()
        main_bord.Focus()
    End Sub


    ''' <summary>
    ''' Handler for the 下階/当階/上階/中階 buttons; Tags 95–98 choose the case, and WorkSentakuSyile then
    ''' decides which parameter-ID combo is copied into Combo接合部ＩＤ一覧 and which menu items are turned
    ''' on.
    ''' </summary>
    Private Sub RadioButtonグループ５_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton下階.CheckedChanged, RadioButton当階.CheckedChanged, RadioButton上階.CheckedChanged, RadioButton中階.CheckedChanged
        Dim i As Integer
        Dim IDflg As Integer
        ' Every call first resets the styles and unchecks, hides or disables the related menu
        ' items, so each case only turns on what it uses. Combo接合部ＩＤ一覧 and Button部材初期値 are not
        ' part of this reset, so a case that leaves them alone keeps their previous items and
        ' visibility.
        RadioButton下階.FlatStyle = System.Windows.Forms.FlatStyle.Standard
        RadioButton当階.FlatStyle = System.Windows.Forms.FlatStyle.Standard
        RadioButton上階.FlatStyle = System.Windows.Forms.FlatStyle.Standard
        RadioButton中階.FlatStyle = System.Windows.Forms.FlatStyle.Standard
        全部材一括表示ToolStripMenuItem.Checked = False
        柱端部接合部ＩＤ表示ToolStripMenuItem.Checked = False
        柱部材寸法表示ToolStripMenuItem.Checked = False
        ToolStripSeparator16.Visible = False
        柱接合部パラメータＩＤ変更ToolStripMenuItem.Visible = False
        横架材入力時床材表示有ToolStripMenuItem.Checked = False
        横架材のみ表示ToolStripMenuItem.Checked = False
        横架材端部接合部ＩＤ表示ToolStripMenuItem.Checked = False
        下層横架材等ToolStripMenuItem.Enabled = False
        部材リスト表示ToolStripMenuItem.Enabled = False
        Select Case sender.tag
            Case 95  '下階
                If RadioButton下階.Checked = False Then Exit Sub
                RadioButton下階.FlatStyle = System.Windows.Forms.FlatStyle.Popup
                全部材一括表示ToolStripMenuItem.Checked = True
                壁同時表示ToolStripMenuItem.Checked = False
                ' 下階 hides the ID list and sets SelectedIndex to -1, leaving no item selected, and
                ' it empties Setugobuselect.
                Combo接合部ＩＤ一覧.Visible = False
                Combo接合部ＩＤ一覧.SelectedIndex = -1
                Button部材初期値.Visible = False
                Setugobuselect = ""
                部材リスト表示ToolStripMenuItem.Checked = False
            Case 96  '当階
                If RadioButton当階.Checked = False Then Exit Sub
                RadioButton当階.FlatStyle = System.Windows.Forms.FlatStyle.Popup
                ' 下層横架材等 is enabled only on 当階 and only when WorkSentakuSyile is 4, 0 or 13.
                If WorkSentakuSyile = 4 Or WorkSentakuSyile = 0 Or WorkSentakuSyile = 13 Then
                    下層横架材等ToolStripMenuItem.Enabled = True
                End If
                ' The ID list is cleared and refilled from one source combo chosen by
                ' WorkSentakuSyile: 0 or 13 use Combo床パラＩＤ, 1, 9 or 14 use Combo壁パラＩＤ, and 10 uses
                ' Combo筋かいパラＩＤ. Any other value empties and hides the list.
                If WorkSentakuSyile = 0 Or WorkSentakuSyile = 13 Then
                    Combo接合部ＩＤ一覧.Items.Clear()
                    For i = 0 To Combo床パラＩＤ.Items.Count - 1
                        Combo接合部ＩＤ一覧.Items.Add(Combo床パラＩＤ.Items(i).ToString)
                    Next
                    Combo接合部ＩＤ一覧.Visible = True
                    Button部材初期値.Visible = True
                    Combo接合部ＩＤ一覧.Enabled = True
                    Button部材初期値.Enabled = True
                    Setugobuselect = ""
                    部材リスト表拡幅ToolStripMenuItem.Enabled = True
                    部材リスト表示ToolStripMenuItem.Enabled = True
                    部材リスト表示ToolStripMenuItem.Checked = True
                ElseIf WorkSentakuSyile = 1 Or WorkSentakuSyile = 9 Or WorkSentakuSyile = 14 Then
                    壁同時表示ToolStripMenuItem.Checked = True
                    Combo接合部ＩＤ一覧.Items.Clear()
                    For i = 0 To Combo壁パラＩＤ.Items.Count - 1
                        Combo接合部ＩＤ一覧.Items.Add(Combo壁パラＩＤ.Items(i).ToString)
                    Next
                    Combo接合部ＩＤ一覧.Visible = True
                    Button部材初期値.Visible = True
                    Combo接合部ＩＤ一覧.Enabled = True
                    Button部材初期値.Enabled = True
                    Setugobuselect = ""
                    部材リスト表拡幅ToolStripMenuItem.Enabled = True
                    部材リスト表示ToolStripMenuItem.Enabled = True
                    部材リスト表示ToolStripMenuItem.Checked = True
                ElseIf WorkSentakuSyile = 10 Then
                    Combo接合部ＩＤ一覧.Items.Clear()
                    For i = 0 To Combo筋かいパラＩＤ.Items.Count - 1
                        ' The entry 読込DATAより作成 is skipped, so the copy can be one item shorter
                        ' than its source; for example, three source items that include it give
                        ' two.
                        If Combo筋かいパラＩＤ.Items(i).ToString = "読込DATAより作成" Then Continue For
                        Combo接合部ＩＤ一覧.Items.Add(Combo筋かいパラＩＤ.Items(i).ToString)
                    Next
                    Combo接合部ＩＤ一覧.Visible = True
                    Button部材初期値.Visible = True
                    Combo接合部ＩＤ一覧.Enabled = True
                    Button部材初期値.Enabled = True
                    Setugobuselect = ""
                Else
                    Combo接合部ＩＤ一覧.Items.Clear()
                    Combo接合部ＩＤ一覧.Visible = False
                    Combo接合部ＩＤ一覧.SelectedIndex = -1
                    Button部材初期値.Visible = False
                    Setugobuselect = ""
                    部材リスト表示ToolStripMenuItem.Checked = False
                End If
                壁同時表示ToolStripMenuItem.Checked = False
            Case 97  '上階
                If RadioButton上階.Checked = False Then Exit Sub
                RadioButton上階.FlatStyle = System.Windows.Forms.FlatStyle.Popup
                ' For WorkSentakuSyile 1, 9 or 14, 上階 shows the ID list without clearing or
                ' refilling it, so the list keeps whatever items it last held.
                If WorkSentakuSyile = 1 Or WorkSentakuSyile = 9 Or WorkSentakuSyile = 14 Then
                    壁同時表示ToolStripMenuItem.Checked = True
                    Combo接合部ＩＤ一覧.Visible = True
                    Button部材初期値.Visible = True
                    Combo接合部ＩＤ一覧.Enabled = True
                    Button部材初期値.Enabled = True
                    部材リスト表拡幅ToolStripMenuItem.Enabled = True
                    部材リスト表示ToolStripMenuItem.Enabled = True
                    部材リスト表示ToolStripMenuItem.Checked = True
                ElseIf WorkSentakuSyile = 4 Then
                    横架材入力時床材表示有ToolStripMenuItem.Checked = True
                    ' For WorkSentakuSyile 4, 上階 empties and hides the ID list and clears
                    ' Setugobuselect, as 下階 does.
                    Combo接合部ＩＤ一覧.Items.Clear()
                    Combo接合部ＩＤ一覧.Visible = False
                    Combo接合部ＩＤ一覧.SelectedIndex = -1
                    Button部材初期値.Visible = False
                    Setugobuselect = ""
                    部材リスト表示ToolStripMenuItem.Checked = False
                    横架材のみ表示ToolStripMenuItem.Checked = False
                ElseIf WorkSentakuSyile = 0 Or WorkSentakuSyile = 13 Then
                    Combo接合部ＩＤ一覧.Items.Clear()
                    For i = 0 To Combo床パラＩＤ.Items.Count - 1
                        Combo接合部ＩＤ一覧.Items.Add(Combo床パラＩＤ.Items(i).ToString)
                    Next
                    Combo接合部ＩＤ一覧.Visible = True
                    Button部材初期値.Visible = True
                    Combo接合部ＩＤ一覧.Enabled = True
                    Button部材初期値.Enabled = True
                    Setugobuselect = ""
                    部材リスト表示ToolStripMenuItem.Enabled = True
                    部材リスト表示ToolStripMenuItem.Checked = True
                End If
                ' For the same three modes the tooltip depends on whether any Kabe3Data row has
                ' column 0 equal to Kaisu. The loop stops at the first match, and when Kabe3Count
                ' is 0 the loop is skipped and IDflg stays 0.
                If WorkSentakuSyile = 1 Or WorkSentakuSyile = 9 Or WorkSentakuSyile = 14 Then
                    IDflg = 0
                    If Kabe3Count <> 0 Then
                        For i = 0 To Kabe3Count - 1
                            If Kabe3Data(i, 0) = Kaisu Then
                                IDflg = 1
                                Exit For
                            End If
                        Next
                    End If
                    ' IDflg = 1 selects the tooltip for three walls shown together without
                    ' parameter IDs; otherwise the tooltip describes two walls shown with IDs.
                    If IDflg = 1 Then
                        ToolTip1.SetToolTip(RadioButton上階, "壁１・２・３同時表示" & vbCrLf & "パラメータＩＤ表示無")
                    Else
                        ToolTip1.SetToolTip(RadioButton上階, "壁１・２同時表示" & vbCrLf & "パラメータＩＤ表示有")
                    End If
                End If
            Case 98  '中階
                If RadioButton中階.Checked = False Then Exit Sub
                RadioButton中階.FlatStyle = System.Windows.Forms.FlatStyle.Popup
                ' 中階 acts only for WorkSentakuSyile 3 and 4. Both fill the ID list from
                ' Combo柱両端接合パラＩＤ; for any other value the ID list is left as it was.
                If WorkSentakuSyile = 3 Then '柱入力
                    柱端部接合部ＩＤ表示ToolStripMenuItem.Checked = True
                    ToolStripSeparator16.Visible = True
                    柱接合部パラメータＩＤ変更ToolStripMenuItem.Visible = True
                    Combo接合部ＩＤ一覧.Items.Clear()
                    For i = 0 To Combo柱両端接合パラＩＤ.Items.Count - 1
                        Combo接合部ＩＤ一覧.Items.Add(Combo柱両端接合パラＩＤ.Items(i).ToString)
                    Next
                    柱部材寸法表示ToolStripMenuItem.Checked = False
                    Combo接合部ＩＤ一覧.Visible = True
                    Button部材初期値.Visible = True
                    Combo接合部ＩＤ一覧.Enabled = True
                    Button部材初期値.Enabled = True
                    Setugobuselect = ""
                    部材リスト表示ToolStripMenuItem.Checked = True
                    部材リスト表示ToolStripMenuItem.Enabled = True
                    ' In mode 3, a checked RadioButton単柱 is replaced by RadioButton選択; setting
                    ' Checked raises that button's own CheckedChanged event.
                    If RadioButton単柱.Checked = True Then RadioButton選択.Checked = True
                ElseIf WorkSentakuSyile = 4 Then '横架材　端部接合部ＩＤ表示
                    横架材端部接合部ＩＤ表示ToolStripMenuItem.Checked = True
                    Combo接合部ＩＤ一覧.Items.Clear()
                    For i = 0 To Combo柱両端接合パラＩＤ.Items.Count - 1
                        Combo接合部ＩＤ一覧.Items.Add(Combo柱両端接合パラＩＤ.Items(i).ToString)
                    Next
                    Combo接合部ＩＤ一覧.Visible = True
                    Button部材初期値.Visible = True
                    Combo接合部ＩＤ一覧.Enabled = True
                    Button部材初期値.Enabled = True
                    Setugobuselect = ""
                    部材リスト表示ToolStripMenuItem.Checked = True
                    部材リスト表示ToolStripMenuItem.Enabled = True
                End If
        End Select

        ' Here focus moves to main_bord before the redraw, which is the reverse of the order in
        ' the other two handlers.
        main_bord.Focus()
        GamenSaihyoji()

    End Sub

#End Region


End Class
