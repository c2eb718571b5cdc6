' Resets the program to an empty new building model. It clears the module's mode flags, counters
' and member tables, and returns the main form's panels, toolbars, menus and status bar to their
' starting state. Default member sizes, heights and opening dimensions are copied from the
' KankyoSettei settings array into the form's text boxes and combos. For each parameter-ID combo,
' the ID before the first double space in a setting is matched against the same prefix of each
' item, and the selection is cleared when nothing matches. Saisyo1Chk stays True from the start of
' the reset until near its end, and SaisyoChk is set True only at the end.
Imports System.Math
Imports System.Runtime.InteropServices.Marshal

Partial Module Module1

#Region "新規入力"

    ''' <summary>
    ''' When it returns, the model is a single storey (Kaisu = 1) with every member count at zero.
    ''' The overview tab and panel are showing, and the status bar is preset for placing a
    ''' free-standing column on a grid divided in two.
    ''' </summary>
    Sub FileNew()

        Dim SyaX As String = ""
        Dim Gid As String = ""
        Dim Pid As String = ""
        Dim i As Integer

        ' Saisyo1Chk is raised here and cleared again near the end, so it stays True for the whole
        ' reset. FromLoadChk is cleared further down in any case, so the else path needs no
        ' separate handling.
        If Saisyo1Chk = False Then
            Saisyo1Chk = True
            FromLoadChk = False
        End If

        ' Only the picture is dropped and the title reset here; the drawing board itself is hidden
        ' further down with the group boxes.
        maincad.main_bord.Image = Nothing
        maincad.Text = "倒壊解析Converter for wallstat"
        BukenName = ""
        'コンボボックスを非表示にする
        maincad.Combo接合部ＩＤ一覧.Visible = False
        maincad.Button部材初期値.Visible = False

        GentenIDOChk = False
        ZokuHenkoChk = False
        YukaZokuSei = 0
        KaitenChk = False
        DfRekkaKeisu = 0

        '詳細属性入力の初期化
        ZokuseiHensyuChk = False
        bDown = False
        '詳細属性入力Form
        ZokuseiHensyuFormChk = False
        KeisanKekkaFormChk = False
        InsatuFormChk = False
        YomikomiFormChk = False
        KankyoFormChk = False
        DriveFormChk = False
        VersionFormChk = False
        UserFormChk = False
        SekeiFormChk = False
        OffsetFormChk = False
        JusokuChk = False
        GenTenSousaCHK = False
        SiyoYomikomiChk = False
        ' GaisyuChk is reset for indices 1 to 3 only; index 0 is not touched here.
        GaisyuChk(1) = False
        GaisyuChk(2) = False
        GaisyuChk(3) = False
        KabeRyoSanteiCHK = False
        YukaMensekiSanteiCHK = False
        '図面修正のための範囲指定　一括消去
        TansenSakujoChk = False
        EriaSerchChk = False
        ShiftDownChk = False
        IdoHukusyaChk = False
        WorkSentakuSyile = 3
        SaisyoChk = False
        HeikoHukusyaChk = False
        CopyMoveChk = 0
        SankakuChk = 0
        LineCount = 0
        YukaGoseiCount = 0
        YukaKukakuCount = 0
        Kaku4Count = 0
        SentakuKaku4Count = 0
        Kaku3Count = 0
        SentakuKaku3Count = 0
        Sankaku = 0
        HiutiNO = 0
        HiutiSyurui = 0
        GentenIDOX = 0
        GentenIDOY = 0
        Oset = 0
        OsetHiuti(0) = 0
        OsetHiuti(1) = 0

        ' All four running totals in SumYukaMenseki, indices 0 to 3, start again from zero.
        For i = 0 To 3
            SumYukaMenseki(i) = 0
        Next

        maincad.RadioButtonグリッド.Checked = True
        maincad.Panelグリッド分割.Enabled = False
        ' GridBunkatu must agree with the checked division radio button and with the status text
        ' set at the end; all three say 2.
        maincad.RadioButton２分割.Checked = True
        GridBunkatu = 2
        maincad.RadioButton当階.Checked = True
        maincad.RadioButton当階.Enabled = True
        maincad.RadioButton上階.Enabled = True
        maincad.RadioButton下階.Enabled = True

        'ボタンを初期化
        maincad.ToolStrip概要.Checked = True
        ' Each floor button gets its resource image back, and the overview button is checked so
        ' that it is the active page.
        maincad.ToolStrip概要.Image = My.Resources.Settei2
        maincad.ToolStrip１階.Image = My.Resources.K1f1
        maincad.ToolStrip２階.Image = My.Resources.K2f1
        maincad.ToolStrip３階.Image = My.Resources.K3f1
        maincad.ToolStripＲ階.Image = My.Resources.KRf1
        maincad.GroupBox1.Visible = False
        maincad.GroupBox2.Visible = False
        maincad.Panel座標面積.Visible = False
        maincad.main_bord.Visible = False

        maincad.Combo接合部ＩＤ一覧.Visible = False
        maincad.Combo接合部ＩＤ一覧.SelectedIndex = -1

        ' Processes pending window messages so the hiding done above takes effect before the
        ' panels are disabled. Any handlers raised by these changes run at this point, while
        ' Saisyo1Chk is still True.
        System.Windows.Forms.Application.DoEvents()
        maincad.Panel入力状態.Enabled = False
        maincad.Panelグリッド分割.Enabled = False
        maincad.Panel上下階枠.Visible = False
        ' The upper-floor radio button, enabled a few lines above, ends up disabled. The
        ' current-floor button stays checked and enabled.
        maincad.RadioButton上階.Enabled = False
        System.Windows.Forms.Application.DoEvents()

        maincad.TabControl1.Visible = True
        maincad.TabControl1.SelectedTab = maincad.TabControl1.TabPages.Item(0)

        maincad.詳細建物重量デフォルト読込ToolStripMenuItem.Enabled = True

        maincad.StatusStrip1.Visible = False
        ' Only the first-floor toolbar button stays enabled, which agrees with Kaisu = 1 set
        ' below. Undo, redraw, zoom and pan controls, plus the edit and view menus, are disabled.
        maincad.ToolStrip１階.Enabled = True
        maincad.ToolStrip２階.Enabled = False
        maincad.ToolStrip３階.Enabled = False
        maincad.ToolStrip戻る.Enabled = False
        maincad.戻るToolStripMenuItem.Enabled = False
        maincad.ToolStrip再表示.Enabled = False
        maincad.ToolStrip標準.Enabled = False
        maincad.ToolStrip拡大１.Enabled = False
        maincad.ToolStrip縮小.Enabled = False
        maincad.ToolStrip拡大２.Enabled = False
        maincad.ToolStrip上移動.Enabled = False
        maincad.ToolStrip下移動.Enabled = False
        maincad.ToolStrip左移動.Enabled = False
        maincad.ToolStrip右移動.Enabled = False
        maincad.編集ToolStripMenuItem.Enabled = False
        maincad.表示ToolStripMenuItem.Enabled = False

        ' The four status labels are blanked here and filled with the starting input-mode text at
        ' the end of the method.
        maincad.ToolStripStatusLabel1.Text = ""
        maincad.ToolStripStatusLabel2.Text = ""
        maincad.ToolStripStatusLabel3.Text = ""
        maincad.ToolStripStatusLabel4.Text = ""
        maincad.StatusStrip1.Visible = False

        maincad.補助線表示ToolStripMenuItem.Checked = True
        HojosenYuseiChk = False

        maincad.ToolStrip補助線.Checked = True

        maincad.ToolStrip補助線.Visible = False

        maincad.全部材一括表示ToolStripMenuItem.Checked = False
        maincad.壁同時表示ToolStripMenuItem.Checked = False
        maincad.RadioButton当階.Checked = True
        maincad.柱端部接合部ＩＤ表示ToolStripMenuItem.Checked = False
        maincad.横架材端部接合部ＩＤ表示ToolStripMenuItem.Checked = False
        maincad.階柱のみ端点ToolStripMenuItem.Checked = False
        maincad.床版自動作成ToolStripMenuItem.Enabled = False

        maincad.表示座標範囲線表示ToolStripMenuItem.Checked = False
        maincad.表示座標範囲線削除ToolStripMenuItem.Enabled = False

        maincad.Text建物名称.Text = ""
        maincad.Text所在地.Text = ""
        maincad.Text１階床面積.Text = ""


        ' Sizes are copied as plain text from settings 260 and 261; no item lookup is done for
        ' these combos.
        maincad.Combo通し柱部材寸法.Text = KankyoSettei(260)
        maincad.Combo柱部材寸法.Text = KankyoSettei(261)

        ' The ID is the text before the first double space. For "12  name", InStr returns 3 and
        ' Left keeps 2 characters, giving "12". Each setting and combo item must contain a double
        ' space: with none, InStr returns 0, Left gets a length of -1, and an exception is raised.
        Gid = Left(KankyoSettei(262), InStr(KankyoSettei(262), Space(2)) - 1)
        For i = 0 To maincad.Combo柱パラＩＤ.Items.Count - 1
            Pid = maincad.Combo柱パラＩＤ.Items(i).ToString
            SyaX = Left(Pid, InStr(Pid, Space(2)) - 1)
            If Gid = SyaX Then
                maincad.Combo柱パラＩＤ.Text = Pid
                Exit For
            End If
        Next
        ' If the loop ends without Exit For, i is left at Items.Count, one past the last index, so
        ' this test means no item matched. An empty list gives i = 0 against -1 and also clears
        ' the selection. On a match, i keeps the matched index and the text set above stays.
        If i > maincad.Combo柱パラＩＤ.Items.Count - 1 Then
            maincad.Combo柱パラＩＤ.SelectedIndex = -1
        End If

        ' Same prefix lookup, here matching setting 263 against the column end-joint parameter
        ' combo.
        Gid = Left(KankyoSettei(263), InStr(KankyoSettei(263), Space(2)) - 1)
        For i = 0 To maincad.Combo柱両端接合パラＩＤ.Items.Count - 1
            Pid = maincad.Combo柱両端接合パラＩＤ.Items(i).ToString
            SyaX = Left(Pid, InStr(Pid, Space(2)) - 1)
            If Gid = SyaX Then
                maincad.Combo柱両端接合パラＩＤ.Text = Pid
                Exit For
            End If
        Next
        If i > maincad.Combo柱両端接合パラＩＤ.Items.Count - 1 Then
            maincad.Combo柱両端接合パラＩＤ.SelectedIndex = -1
        End If

        maincad.Combo土台部材寸法.Text = KankyoSettei(264)
        maincad.Combo２階梁材寸法.Text = KankyoSettei(265)
        maincad.Combo３階梁材寸法.Text = KankyoSettei(266)
        maincad.ComboＲ階梁材寸法.Text = KankyoSettei(267)

        ' Same lookup for the horizontal-member parameter ID in setting 268; settings 264 to 267
        ' above are copied as plain size text.
        Gid = Left(KankyoSettei(268), InStr(KankyoSettei(268), Space(2)) - 1)
        For i = 0 To maincad.Combo横架材パラＩＤ.Items.Count - 1
            Pid = maincad.Combo横架材パラＩＤ.Items(i).ToString
            SyaX = Left(Pid, InStr(Pid, Space(2)) - 1)
            If Gid = SyaX Then
                maincad.Combo横架材パラＩＤ.Text = Pid
                Exit For
            End If
        Next
        If i > maincad.Combo横架材パラＩＤ.Items.Count - 1 Then
            maincad.Combo横架材パラＩＤ.SelectedIndex = -1
        End If

        Gid = Left(KankyoSettei(269), InStr(KankyoSettei(269), Space(2)) - 1)
        For i = 0 To maincad.Combo横架材両端接合パラＩＤ.Items.Count - 1
            Pid = maincad.Combo横架材両端接合パラＩＤ.Items(i).ToString
            SyaX = Left(Pid, InStr(Pid, Space(2)) - 1)
            If Gid = SyaX Then
                maincad.Combo横架材両端接合パラＩＤ.Text = Pid
                Exit For
            End If
        Next
        If i > maincad.Combo横架材両端接合パラＩＤ.Items.Count - 1 Then
            maincad.Combo横架材両端接合パラＩＤ.SelectedIndex = -1
        End If

        maincad.Combo窓上下端材寸法.Text = KankyoSettei(270)

        Gid = Left(KankyoSettei(271), InStr(KankyoSettei(271), Space(2)) - 1)
        For i = 0 To maincad.Combo窓上下端材パラＩＤ.Items.Count - 1
            Pid = maincad.Combo窓上下端材パラＩＤ.Items(i).ToString
            SyaX = Left(Pid, InStr(Pid, Space(2)) - 1)
            If Gid = SyaX Then
                maincad.Combo窓上下端材パラＩＤ.Text = Pid
                Exit For
            End If
        Next
        If i > maincad.Combo窓上下端材パラＩＤ.Items.Count - 1 Then
            maincad.Combo窓上下端材パラＩＤ.SelectedIndex = -1
        End If

        Gid = Left(KankyoSettei(272), InStr(KankyoSettei(272), Space(2)) - 1)
        For i = 0 To maincad.Combo窓上下端材両端接合パラＩＤ.Items.Count - 1
            Pid = maincad.Combo窓上下端材両端接合パラＩＤ.Items(i).ToString
            SyaX = Left(Pid, InStr(Pid, Space(2)) - 1)
            If Gid = SyaX Then
                maincad.Combo窓上下端材両端接合パラＩＤ.Text = Pid
                Exit For
            End If
        Next
        If i > maincad.Combo窓上下端材両端接合パラＩＤ.Items.Count - 1 Then
            maincad.Combo窓上下端材両端接合パラＩＤ.SelectedIndex = -1
        End If

        Gid = Left(KankyoSettei(273), InStr(KankyoSettei(273), Space(2)) - 1)
        For i = 0 To maincad.Combo壁パラＩＤ.Items.Count - 1
            Pid = maincad.Combo壁パラＩＤ.Items(i).ToString
            SyaX = Left(Pid, InStr(Pid, Space(2)) - 1)
            If Gid = SyaX Then
                maincad.Combo壁パラＩＤ.Text = Pid
                Exit For
            End If
        Next
        If i > maincad.Combo壁パラＩＤ.Items.Count - 1 Then
            maincad.Combo壁パラＩＤ.SelectedIndex = -1
        End If

        Gid = Left(KankyoSettei(274), InStr(KankyoSettei(274), Space(2)) - 1)
        For i = 0 To maincad.Combo準壁パラＩＤ.Items.Count - 1
            Pid = maincad.Combo準壁パラＩＤ.Items(i).ToString
            SyaX = Left(Pid, InStr(Pid, Space(2)) - 1)
            If Gid = SyaX Then
                maincad.Combo準壁パラＩＤ.Text = Pid
                Exit For
            End If
        Next
        If i > maincad.Combo準壁パラＩＤ.Items.Count - 1 Then
            maincad.Combo準壁パラＩＤ.SelectedIndex = -1
        End If

        Gid = Left(KankyoSettei(275), InStr(KankyoSettei(275), Space(2)) - 1)
        For i = 0 To maincad.Combo有開口壁パラＩＤ.Items.Count - 1
            Pid = maincad.Combo有開口壁パラＩＤ.Items(i).ToString
            SyaX = Left(Pid, InStr(Pid, Space(2)) - 1)
            If Gid = SyaX Then
                maincad.Combo有開口壁パラＩＤ.Text = Pid
                Exit For
            End If
        Next
        If i > maincad.Combo有開口壁パラＩＤ.Items.Count - 1 Then
            maincad.Combo有開口壁パラＩＤ.SelectedIndex = -1
        End If

        ' This setting may hold the literal option meaning "create from loaded data" instead of an
        ' ID, and then item 0 is selected. Otherwise the search starts at index 1, so item 0 is
        ' never chosen by ID match; no match clears the selection as in the other lookups.
        If KankyoSettei(276) = "読込DATAより作成" Then
            maincad.Combo筋かいパラＩＤ.SelectedIndex = 0
        Else
            Gid = Left(KankyoSettei(276), InStr(KankyoSettei(276), Space(2)) - 1)
            For i = 1 To maincad.Combo筋かいパラＩＤ.Items.Count - 1
                Pid = maincad.Combo筋かいパラＩＤ.Items(i).ToString
                SyaX = Left(Pid, InStr(Pid, Space(2)) - 1)
                If Gid = SyaX Then
                    maincad.Combo筋かいパラＩＤ.Text = Pid
                    Exit For
                End If
            Next
            If i > maincad.Combo筋かいパラＩＤ.Items.Count - 1 Then
                maincad.Combo筋かいパラＩＤ.SelectedIndex = -1
            End If
        End If

        ' Floor, sill horizontal-member and damping-wall IDs come from settings 277 to 279 by the
        ' same prefix match.
        Gid = Left(KankyoSettei(277), InStr(KankyoSettei(277), Space(2)) - 1)
        For i = 0 To maincad.Combo床パラＩＤ.Items.Count - 1
            Pid = maincad.Combo床パラＩＤ.Items(i).ToString
            SyaX = Left(Pid, InStr(Pid, Space(2)) - 1)
            If Gid = SyaX Then
                maincad.Combo床パラＩＤ.Text = Pid
                Exit For
            End If
        Next
        If i > maincad.Combo床パラＩＤ.Items.Count - 1 Then
            maincad.Combo床パラＩＤ.SelectedIndex = -1
        End If

        Gid = Left(KankyoSettei(278), InStr(KankyoSettei(278), Space(2)) - 1)
        For i = 0 To maincad.Combo土台横架材パラＩＤ.Items.Count - 1
            Pid = maincad.Combo土台横架材パラＩＤ.Items(i).ToString
            SyaX = Left(Pid, InStr(Pid, Space(2)) - 1)
            If Gid = SyaX Then
                maincad.Combo土台横架材パラＩＤ.Text = Pid
                Exit For
            End If
        Next
        If i > maincad.Combo土台横架材パラＩＤ.Items.Count - 1 Then
            maincad.Combo土台横架材パラＩＤ.SelectedIndex = -1
        End If

        Gid = Left(KankyoSettei(279), InStr(KankyoSettei(279), Space(2)) - 1)
        For i = 0 To maincad.Combo制震壁パラＩＤ.Items.Count - 1
            Pid = maincad.Combo制震壁パラＩＤ.Items(i).ToString
            SyaX = Left(Pid, InStr(Pid, Space(2)) - 1)
            If Gid = SyaX Then
                maincad.Combo制震壁パラＩＤ.Text = Pid
                Exit For
            End If
        Next
        If i > maincad.Combo制震壁パラＩＤ.Items.Count - 1 Then
            maincad.Combo制震壁パラＩＤ.SelectedIndex = -1
        End If

        ' Ceiling height, opening and sill sizes come from settings 240 to 248, and storey heights
        ' from 250 to 252; index 249 is not read here.
        maincad.Text準壁天井高.Text = KankyoSettei(240)
        maincad.Text掃出建具.Text = KankyoSettei(241)
        maincad.Text掃出窓下.Text = KankyoSettei(242)
        maincad.Text窓大建具.Text = KankyoSettei(243)
        maincad.Text窓大窓下.Text = KankyoSettei(244)
        maincad.Text窓中建具.Text = KankyoSettei(245)
        maincad.Text窓中窓下.Text = KankyoSettei(246)
        maincad.Text窓小建具.Text = KankyoSettei(247)
        maincad.Text窓小窓下.Text = KankyoSettei(248)
        maincad.Text１階高.Text = KankyoSettei(250)
        maincad.Text２階高.Text = KankyoSettei(251)
        maincad.Text３階高.Text = KankyoSettei(252)

        ' Each default radio button is paired with its module variable so the two agree from the
        ' start: light building with YaneSyurui = 0, single storey with Kaidate = 0.
        maincad.Radio軽い建物.Checked = True
        YaneSyurui = 0

        maincad.Radio平家建.Checked = True
        Kaidate = 0

        maincad.Panel計測.Visible = False
        maincad.Label計測表示.Text = ""
        maincad.Panel属性移動.Visible = False
        maincad.Text属性移動Ｘ.Text = ""
        maincad.Text属性移動Ｙ.Text = ""

        ' Grid spacing returns to the default held in DfGRIDReg and is also shown in the
        ' column-span text box.
        DfGRID = DfGRIDReg
        maincad.Text柱間寸法.Text = DfGRID

        Kaisu = 1

        maincad.LabelＸ座標.Text = "0"
        maincad.LabelＹ座標.Text = "0"
        maincad.LabelＸ座標D.Text = "0"
        maincad.LabelＹ座標D.Text = "0"
        maincad.Label壁量Ｘ.Text = "0"
        maincad.Label壁量Ｙ.Text = "0"

        Dim intLine As Integer
        Dim intColumn As Integer

        ' These loops zero every row 0 to 500 and column 0 to 19 of the seven member tables, so
        ' each table must be declared at least that large. The matching counts are zeroed further
        ' down.
        For intLine = 0 To 500
            For intColumn = 0 To 19
                HashiraData(intLine, intColumn) = 0
                Kabe1Data(intLine, intColumn) = 0
                Kabe2Data(intLine, intColumn) = 0
                Kabe3Data(intLine, intColumn) = 0
                SujikaiData(intLine, intColumn) = 0
                YukaData(intLine, intColumn) = 0
                Yuka2Data(intLine, intColumn) = 0
            Next
        Next

        ' OukaZaiData is cleared over a larger range, rows 0 to 800 with 20 columns each.
        For intLine = 0 To 800
            For intColumn = 0 To 19
                OukaZaiData(intLine, intColumn) = 0
            Next
        Next


        ' Auxiliary-line, area and wall-quantity tables are cleared over rows 0 to 200 and columns
        ' 0 to 9.
        For intLine = 0 To 200
            For intColumn = 0 To 9
                HojosenData(intLine, intColumn) = 0
                MensekiData(intLine, intColumn) = 0
                KabetyoData(intLine, intColumn) = 0
            Next
        Next

        For intLine = 0 To 100
            For intColumn = 0 To 19
                SeisinData(intLine, intColumn) = 0
            Next
        Next

        For intLine = 0 To 4
            For intColumn = 0 To 4
                KyokaiData(intLine, intColumn) = 0
            Next
        Next

        ' Each count returns to zero alongside the table it indexes, so later code that loops up
        ' to a count finds nothing to process.
        HashiraCount = 0
        Kabe1Count = 0
        Kabe2Count = 0
        Kabe3Count = 0
        OukaZaiCount = 0
        SujikaiCount = 0
        YukaCount = 0
        Yuka2Count = 0
        HojosenCount = 0
        MensekiCount = 0
        KabetyoCount = 0
        KobetuMensekiCount = 0
        SeisinCount = 0

        ' KijuntenData elements 0 to 2 are zeroed, then CadData is cleared over rows 0 to 1000 and
        ' columns 0 to 29.
        KijuntenData(0) = 0
        KijuntenData(1) = 0
        KijuntenData(2) = 0
        For intLine = 0 To 1000
            For intColumn = 0 To 29
                CadData(intLine, intColumn) = 0
            Next
        Next

        bbChk = 0
        ' SaisyoHyoji is reset for indices 1 to 3 only; index 0 is left as it was.
        For intColumn = 1 To 3
            SaisyoHyoji(intColumn) = False
        Next

        ' ZokuseiData holds strings, so its 16 elements are emptied rather than zeroed.
        For intColumn = 0 To 15
            ZokuseiData(intColumn) = ""
        Next

        建物重量デフォルト値()


        ' Snow depth is reset after the building-weight default routine above has run.
        SekisetuHukasa = 0

        '保存確認
        HozonCHK = False

        '概要設定確認
        GaiyoSetteiCHK = False

        'ユーザーFrom用シート読込
        FromLoadChk = False

        KabeSiyoHyoji = 0

        JikuHyoji = 4

        ' Clearing Saisyo1Chk ends the span opened at the top. SaisyoChk, cleared earlier in the
        ' method, is raised only now that all state is in place.
        Saisyo1Chk = False
        SaisyoChk = True

        ' The status bar is preset for the starting input mode: a prompt to left-click a position,
        ' column input, a free-standing column, and a grid divided in two.
        maincad.ToolStripStatusLabel1.Text = "　位置を左クリック"
        maincad.ToolStripStatusLabel2.Text = "柱入力"
        maincad.ToolStripStatusLabel3.Text = "独立柱"
        maincad.ToolStripStatusLabel4.Text = "グリッド２分割"

        maincad.Panel設計概要.Visible = True

        ' The grid menu check is not fixed like the other menu items; it mirrors the GRIDONCHK
        ' flag.
        If GRIDONCHK = True Then
            maincad.グリッド表示ToolStripMenuItem.Checked = True
        Else
            maincad.グリッド表示ToolStripMenuItem.Checked = False
        End If

        Exit Sub

    End Sub


#End Region

End Module
