''' <summary>
''' Edits the environment settings. Load fills the controls from the current variables, and OK
''' writes each control back to its variable and its KankyoSettei slot, then closes. Cancel closes
''' without writing anything. Either way, FormClosing clears KankyoFormChk and KankyoChk, re-enables
''' maincad's menus and panels, and redraws the board. The five numeric boxes share a KeyPress
''' filter, and OK rejects a column spacing over 1200 before anything is stored.
''' </summary>
Public Class kankyo

    Private Sub kankyo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Same placement as the help form: centred across maincad and 100 pixels below its top.
        Me.Left = CInt(Int(maincad.Left + (maincad.Width - Me.Width) / 2))
        Me.Top = maincad.Top + 100

        ' True while the dialog is open; FormClosing sets it back to False.
        KankyoFormChk = True

        ' The dialog shows the settings now in force (the Module1 variables), not the stored slots.
        'グリッド・図面
        CheckBoxグリッド表示.Checked = GRIDONCHK
        ' A GridColor outside 0 to 3 checks none of the four radios here.
        Select Case GridColor
            Case 0
                Radioグリッド色０.Checked = True
            Case 1
                Radioグリッド色１.Checked = True
            Case 2
                Radioグリッド色２.Checked = True
            Case 3
                Radioグリッド色３.Checked = True
        End Select
        CheckBox実線濃く.Checked = GRIDColorUpCHK
        Text柱間寸法.Text = DfGRIDReg
        Text表示範囲.Text = HyojiZahyo
        Text標準倍率.Text = HyojunBairitu
        ' ScaleHyoji 0 to 4 is the list index. Any other value leaves nothing selected.
        If ScaleHyoji >= 0 And ScaleHyoji <= 4 Then
            Comboスケール表示.SelectedIndex = ScaleHyoji
        End If
        CheckBox斜め壁文字.Checked = NanameMojiHyojiChk
        CheckBoxＹ壁文字.Checked = YkabeMojiHyojiChk

        'Windows画面表示
        Select Case HyojiKakudairitu
            ' Values 1 to 5 select the 100 to 200 percent radios in 25 percent steps. Any other
            ' value checks none of them.
            Case 1
                Radio画面100.Checked = True
            Case 2
                Radio画面125.Checked = True
            Case 3
                Radio画面150.Checked = True
            Case 4
                Radio画面175.Checked = True
            Case 5
                Radio画面200.Checked = True
        End Select

        '入力・保存
        Textピック半径.Text = Gosa
        Text作図誤差.Text = SakuzuGosa
        ' The two radios work as a pair. On OK only Radio移動方向表示範囲 is read back, so the value
        ' round-trips.
        If IdoKakuninCHK = True Then
            Radio移動方向表示範囲.Checked = True
        Else
            Radio移動方向図面.Checked = True
        End If
        CheckBox直接保存.Checked = FozonHenkoChk
        CheckBox環境設定削除.Checked = FozonHenkoChk2

    End Sub

    Private Sub kankyo_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing

        KankyoFormChk = False
        KankyoChk = False

        ' Re-enables what the 環境設定 menu disabled, in the same order.
        maincad.ファイルToolStripMenuItem.Enabled = True
        ' The history menu is enabled only when KOJIFOLDACount is above zero; otherwise it is left
        ' as it was.
        If KOJIFOLDACount > 0 Then
            maincad.読込履歴ToolStripMenuItem.Enabled = True
        End If
        ' 編集 and 表示 come back only with the board in view; the overview tabs keep them disabled.
        If JikuHyoji = 0 Then
            maincad.編集ToolStripMenuItem.Enabled = True
            maincad.表示ToolStripMenuItem.Enabled = True
        End If
        maincad.環境設定ToolStripMenuItem.Enabled = True
        maincad.ヘルプToolStripMenuItem.Enabled = True
        System.Windows.Forms.Application.DoEvents()
        maincad.Panel入力状態.Enabled = True
        maincad.GroupBox1.Enabled = True
        maincad.GroupBox2.Enabled = True
        maincad.ToolStrip1.Enabled = True
        maincad.Panel座標面積.Enabled = True
        maincad.main_bord.Enabled = True
        maincad.TabControl1.Enabled = True

        '接合部マスタ
        If maincad.Combo接合部ＩＤ一覧.Visible Then
            maincad.Combo接合部ＩＤ一覧.Enabled = True
            maincad.Button部材初期値.Enabled = True
        End If

        ' Grid and scale settings change the drawing.
        maincad.GamenSaihyoji()

    End Sub

    Private Sub Button環境設定_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonＯＫ.Click, Buttonキャンセル.Click

        ' Tag 0 is OK and takes the edits; tag 1 is cancel and closes without them.
        If sender.tag = 0 Then
            ' The same rule as the column spacing box on the main window: up to 1200.
            If Val(Text柱間寸法.Text) > 1200 Then
                ' The box is reset to 910, and Exit Sub leaves the dialog open with nothing
                ' stored, because every write comes after this test. Val reads only the leading
                ' number, so 1500 is caught but "abc" reads as 0 and passes.
                MessageBox.Show("柱間寸法は、1200以下で入力して下さい。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Text柱間寸法.Text = 910
                Exit Sub
            End If

            ' Each slot is written in the form 環境設定読込 reads it, and its variable is set the
            ' same way, so the change holds now and is saved to 倒壊解析Con.dat at exit.
            '
            'グリッド・図面
            If CheckBoxグリッド表示.Checked <> GRIDONCHK Then
                ' Kept in step with the menu item, as グリッド表示ToolStripMenuItem_Click does.
                If CheckBoxグリッド表示.Checked = True Then
                    maincad.グリッド表示ToolStripMenuItem.Checked = True
                    GRIDONCHK = True
                    maincad.RadioButtonグリッド.Enabled = True
                    maincad.RadioButtonグリッド.Checked = True
                Else
                    maincad.グリッド表示ToolStripMenuItem.Checked = False
                    GRIDONCHK = False
                    maincad.RadioButtonグリッド.Enabled = False
                    If maincad.RadioButtonグリッド.Checked = True Then
                        maincad.RadioButtonフリー.Checked = True
                    End If
                End If
            End If
            KankyoSettei(22) = CStr(GRIDONCHK)

            If Radioグリッド色０.Checked = True Then
                KankyoSettei(24) = "0"
            ElseIf Radioグリッド色１.Checked = True Then
                KankyoSettei(24) = "1"
            ElseIf Radioグリッド色２.Checked = True Then
                KankyoSettei(24) = "2"
            ElseIf Radioグリッド色３.Checked = True Then
                KankyoSettei(24) = "3"
            End If
            ' With no colour radio checked, slot 24 keeps its earlier value and GridColor is
            ' reloaded from it.
            GridColor = Val(KankyoSettei(24))

            GRIDColorUpCHK = CheckBox実線濃く.Checked
            KankyoSettei(19) = CStr(GRIDColorUpCHK)

            ' Val, Str and Trim normalise the text: 12.50 becomes 12.5, and 1.2.3, which the key
            ' filter lets through, becomes 1.2. Str puts a space before a positive number, which
            ' Trim removes.
            KankyoSettei(20) = Trim(Str(Val(Text柱間寸法.Text)))
            DfGRIDReg = Val(KankyoSettei(20))
            KankyoSettei(42) = Trim(Str(Val(Text表示範囲.Text)))
            HyojiZahyo = Val(KankyoSettei(42))
            KankyoSettei(43) = Trim(Str(Val(Text標準倍率.Text)))
            HyojunBairitu = Val(KankyoSettei(43))
            ' With no scale selected, slot 54 and ScaleHyoji keep their earlier values.
            If Comboスケール表示.SelectedIndex >= 0 Then
                KankyoSettei(54) = CStr(Comboスケール表示.SelectedIndex)
                ScaleHyoji = Val(KankyoSettei(54))
            End If

            ' "2" turns the direction display off, "1" on.
            NanameMojiHyojiChk = CheckBox斜め壁文字.Checked
            If NanameMojiHyojiChk = True Then
                KankyoSettei(59) = "1"
            Else
                KankyoSettei(59) = "2"
            End If
            YkabeMojiHyojiChk = CheckBoxＹ壁文字.Checked
            If YkabeMojiHyojiChk = True Then
                KankyoSettei(60) = "1"
            Else
                KankyoSettei(60) = "2"
            End If

            'Windows画面表示
            If Radio画面100.Checked = True Then
                HyojiKakudairitu = 1
            ElseIf Radio画面125.Checked = True Then
                HyojiKakudairitu = 2
            ElseIf Radio画面150.Checked = True Then
                HyojiKakudairitu = 3
            ElseIf Radio画面175.Checked = True Then
                HyojiKakudairitu = 4
            ElseIf Radio画面200.Checked = True Then
                HyojiKakudairitu = 5
            End If
            ' If no display radio is checked, HyojiKakudairitu keeps its earlier value, and that
            ' value is what goes into slot 27.
            KankyoSettei(27) = CStr(HyojiKakudairitu)

            '入力・保存
            KankyoSettei(31) = Trim(Str(Val(Textピック半径.Text)))
            Gosa = Val(KankyoSettei(31))
            KankyoSettei(41) = Trim(Str(Val(Text作図誤差.Text)))
            SakuzuGosa = Val(KankyoSettei(41))
            IdoKakuninCHK = Radio移動方向表示範囲.Checked
            KankyoSettei(44) = CStr(IdoKakuninCHK)
            FozonHenkoChk = CheckBox直接保存.Checked
            KankyoSettei(90) = CStr(FozonHenkoChk)
            FozonHenkoChk2 = CheckBox環境設定削除.Checked
            KankyoSettei(91) = CStr(FozonHenkoChk2)

            ' Closing runs FormClosing, which redraws the board with the values just set.
            Me.Close()
        ElseIf sender.tag = 1 Then
            ' Cancel still passes through FormClosing, so the menus come back and the board is
            ' redrawn with unchanged settings.
            Me.Close()
        End If

    End Sub

    ''' <summary>
    ''' Digits, backspace, the point and the minus sign pass; any other key is marked handled and
    ''' not inserted. Points and minus signs are not limited in number or position.
    ''' </summary>
    Private Sub Text数字以外_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text柱間寸法.KeyPress, Text表示範囲.KeyPress, Text標準倍率.KeyPress, Textピック半径.KeyPress, Text作図誤差.KeyPress
        '数字と符号・バックスペース以外の時は、イベントをキャンセルする
        If (e.KeyChar < "0" Or "9" < e.KeyChar) _
          AndAlso e.KeyChar <> vbBack _
          And e.KeyChar <> "." _
          And e.KeyChar <> "-" Then
            e.Handled = True
        End If

    End Sub
End Class
