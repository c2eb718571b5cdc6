' Restores a saved design into the form. data_read picks a file path, reads four Object arrays of
' 36001 slots each from that file in binary mode, and copies their slots into text boxes, radio
' buttons, combo boxes and the form's shared data arrays and counts. Saved part-parameter IDs are
' matched against each combo's current item list by the text before the first double space, so the
' combo shows the list's own wording. After loading, it rewrites some wall IDs, offers to change
' E120 parameters to E75, and resets the tabs and tool buttons to the overview. A runtime error
' jumps to one handler that closes the file and calls FileNew.
Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Takes no arguments. The source path, flags and loaded values all pass through form members,
    ''' so callers set FileChk, RirekiName or KanrenFileName, or fill OpenFileDialog1, before
    ''' calling it. The parameter combos must already hold their items, because saved IDs are only
    ''' matched against existing entries.
    ''' </summary>
    Private Sub data_read()

        ' Each array has indices 0 to 36000. They are read back in this exact order with no header
        ' or length check, so the file must contain four arrays of the same shape in the same
        ' order. Nothing else checks the file's structure beyond reading and the later conversions
        ' not raising an error.
        Dim buffer1(36000), buffer2(36000), buffer3(36000), buffer4(36000) As Object
        Dim i, j As Integer
        Dim chk_buff, sCombo, sFile As String
        Dim nBuff As String
        chk_buff = ""
        sCombo = ""
        nBuff = ""

        ' From here on, any exception transfers to Label_Err2, whether it comes from FileGet, an
        ' index, or Strings.Left given a negative length. The handler has no Resume, so the
        ' routine ends there.
        On Error GoTo Label_Err2

        Cursor.Current = Cursors.WaitCursor
        ' Path priority: FileChk 110 takes the first ListBox1 entry and 111 takes RirekiName.
        ' Otherwise a non-empty KanrenFileName wins over OpenFileDialog1.FileName. With FileChk
        ' 110 and an empty ListBox1, Item(0) throws and the error handler runs.
        If FileChk = 110 Then
            sFile = ListBox1.Items.Item(0).ToString()
        ElseIf FileChk = 111 Then
            sFile = RirekiName
        ElseIf KanrenFileName <> "" Then
            sFile = KanrenFileName
        Else
            sFile = OpenFileDialog1.FileName
        End If

        ' A missing file skips all reading and jumps to Label_Last, which still runs the E120
        ' checks against whatever the shared arrays already hold.
        If Dir(sFile) = "" Then
            Cursor.Current = Cursors.Default
            MessageBox.Show("ファイルがありません。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            GoTo Label_Last
        End If

        ProgressBar進捗.Value = 0
        Panel進捗.Visible = True
        Label進捗.Text = "ＤＡＴＡ読込中"
        ' DoEvents lets the progress panel and label repaint before the blocking file read. The
        ' design overview panel stays hidden until Label_Last shows it again.
        Application.DoEvents()

        Panel設計概要.Visible = False


        'ＤＡＴＡの読込み・入力項目への設定
        fileNO = FreeFile()
        ' fileNO is a form member, so the error handler can close the same file number.
        FileOpen(fileNO, sFile, OpenMode.Binary, OpenAccess.Read)
        FileGet(fileNO, buffer1)
        FileGet(fileNO, buffer2)
        FileGet(fileNO, buffer3)
        FileGet(fileNO, buffer4)
        ' The file is closed right after the four reads, so everything below works only on the
        ' in-memory buffers.
        FileClose(fileNO)

        ProgressBar進捗.Value = 10

        Text建物名称.Text = buffer1(20)
        Text所在地.Text = buffer1(21)
        YaneSyurui = buffer1(30)
        ' Kaidate is kept in a member because the Select Case that enables the floor tool buttons
        ' near the end reads it again.
        Kaidate = buffer1(31)
        ' Values outside 0 to 2 leave every radio button in this group as it was. The same holds
        ' for Kaidate and for each radio group below whose stored code is not listed.
        If YaneSyurui = 0 Then
            Radio軽い建物.Checked = True
        ElseIf YaneSyurui = 1 Then
            Radio重い建物.Checked = True
        ElseIf YaneSyurui = 2 Then
            Radio非常に重い建物.Checked = True
        End If
        If Kaidate = 0 Then
            Radio平家建.Checked = True
        ElseIf Kaidate = 1 Then
            Radio２階建.Checked = True
        ElseIf Kaidate = 2 Then
            Radio３階建.Checked = True
        End If
        Text柱間寸法.Text = buffer1(32)
        ' GRID is half the column spacing as Val parses it. For example, a stored "910" gives 455.
        ' Val stops at the first non-numeric character and yields 0 for empty text.
        GRID = Val(buffer1(32)) / 2

        ProgressBar進捗.Value = 20

        Text１階高.Text = buffer1(40)
        Text２階高.Text = buffer1(41)
        Text３階高.Text = buffer1(42)
        Text１階床面積.Text = buffer1(50)
        Text２階床面積.Text = buffer1(51)
        Text３階床面積.Text = buffer1(52)
        Text１階建物重量.Text = buffer1(60)
        Text２階建物重量.Text = buffer1(61)
        Text３階建物重量.Text = buffer1(62)
        TextＲ階建物重量.Text = buffer1(63)
        Text単位屋根.Text = buffer1(70)
        Text単位外壁.Text = buffer1(71)
        Text単位内壁.Text = buffer1(72)
        Text単位床.Text = buffer1(73)
        Text単位積載.Text = buffer1(74)

        ProgressBar進捗.Value = 30

        Combo柱部材寸法.Text = buffer1(80)
        ' Saved IDs look like "503  石膏ボード(準耐力)", and the text before the first double space
        ' ("503") is the key. Each loop compares that key with the same prefix of every combo
        ' item. On a match it jumps past the reset, so the combo shows the list's own full item
        ' text; with no match the selection is cleared. A value or item without a double space
        ' makes InStr return 0, and Strings.Left then fails with length -1, sending control to
        ' Label_Err2.
        chk_buff = Strings.Left(buffer1(81), InStr(buffer1(81), "  ") - 1)
        For i = 0 To Combo柱パラＩＤ.Items.Count - 1
            nBuff = Combo柱パラＩＤ.Items(i).ToString()
            sCombo = Strings.Left(nBuff, InStr(nBuff, "  ") - 1)
            If chk_buff = sCombo Then GoTo Label_1
        Next
        ' This line is only reached when no item matched. The GoTo then skips the assignment that
        ' uses nBuff, which by this point holds the last item examined.
        Combo柱パラＩＤ.SelectedIndex = -1
        GoTo Label_2
Label_1:
        Combo柱パラＩＤ.Text = nBuff
Label_2:
        chk_buff = Strings.Left(buffer1(82), InStr(buffer1(82), "  ") - 1)
        For i = 0 To Combo柱両端接合パラＩＤ.Items.Count - 1
            nBuff = Combo柱両端接合パラＩＤ.Items(i).ToString()
            sCombo = Strings.Left(nBuff, InStr(nBuff, "  ") - 1)
            If chk_buff = sCombo Then GoTo Label_3
        Next
        Combo柱両端接合パラＩＤ.SelectedIndex = -1
        GoTo Label_4
Label_3:
        Combo柱両端接合パラＩＤ.Text = nBuff
Label_4:
        ' Size combos take the stored text directly, with no ID split or lookup in the item list.
        Combo通し柱部材寸法.Text = buffer1(83)
        Combo土台部材寸法.Text = buffer1(85)
        Combo２階梁材寸法.Text = buffer1(86)
        chk_buff = Strings.Left(buffer1(87), InStr(buffer1(87), "  ") - 1)
        For i = 0 To Combo横架材パラＩＤ.Items.Count - 1
            nBuff = Combo横架材パラＩＤ.Items(i).ToString()
            sCombo = Strings.Left(nBuff, InStr(nBuff, "  ") - 1)
            If chk_buff = sCombo Then GoTo Label_5
        Next
        Combo横架材パラＩＤ.SelectedIndex = -1
        GoTo Label_6
Label_5:
        Combo横架材パラＩＤ.Text = nBuff
Label_6:
        chk_buff = Strings.Left(buffer1(88), InStr(buffer1(88), "  ") - 1)
        For i = 0 To Combo横架材両端接合パラＩＤ.Items.Count - 1
            nBuff = Combo横架材両端接合パラＩＤ.Items(i).ToString()
            sCombo = Strings.Left(nBuff, InStr(nBuff, "  ") - 1)
            If chk_buff = sCombo Then GoTo Label_7
        Next
        Combo横架材両端接合パラＩＤ.SelectedIndex = -1
        GoTo Label_8
Label_7:
        Combo横架材両端接合パラＩＤ.Text = nBuff
Label_8:
        ComboＲ階梁材寸法.Text = buffer1(90)
        Combo３階梁材寸法.Text = buffer1(91)
        ' An empty slot 92, 102 or 106 keeps the combo's previous selection. The other ID slots have
        ' no such guard, so an empty value there fails the ID split.
        If buffer1(92) = "" Then
        Else
            chk_buff = Strings.Left(buffer1(92), InStr(buffer1(92), "  ") - 1)
            For i = 0 To Combo土台横架材パラＩＤ.Items.Count - 1
                nBuff = Combo土台横架材パラＩＤ.Items(i).ToString()
                sCombo = Strings.Left(nBuff, InStr(nBuff, "  ") - 1)
                If chk_buff = sCombo Then GoTo Label_9
            Next
            Combo土台横架材パラＩＤ.SelectedIndex = -1
            GoTo Label_10
Label_9:
            Combo土台横架材パラＩＤ.Text = nBuff
        End If
Label_10:
        Combo窓上下端材寸法.Text = buffer1(95)
        chk_buff = Strings.Left(buffer1(96), InStr(buffer1(96), "  ") - 1)
        For i = 0 To Combo窓上下端材パラＩＤ.Items.Count - 1
            nBuff = Combo窓上下端材パラＩＤ.Items(i).ToString()
            sCombo = Strings.Left(nBuff, InStr(nBuff, "  ") - 1)
            If chk_buff = sCombo Then GoTo Label_11
        Next
        Combo窓上下端材パラＩＤ.SelectedIndex = -1
        GoTo Label_12
Label_11:
        Combo窓上下端材パラＩＤ.Text = nBuff
Label_12:
        chk_buff = Strings.Left(buffer1(97), InStr(buffer1(97), "  ") - 1)
        For i = 0 To Combo窓上下端材両端接合パラＩＤ.Items.Count - 1
            nBuff = Combo窓上下端材両端接合パラＩＤ.Items(i).ToString()
            sCombo = Strings.Left(nBuff, InStr(nBuff, "  ") - 1)
            If chk_buff = sCombo Then GoTo Label_13
        Next
        Combo窓上下端材両端接合パラＩＤ.SelectedIndex = -1
        GoTo Label_14
Label_13:
        Combo窓上下端材両端接合パラＩＤ.Text = nBuff
Label_14:

        chk_buff = Strings.Left(buffer1(100), InStr(buffer1(100), "  ") - 1)
        For i = 0 To Combo壁パラＩＤ.Items.Count - 1
            nBuff = Combo壁パラＩＤ.Items(i).ToString()
            sCombo = Strings.Left(nBuff, InStr(nBuff, "  ") - 1)
            If chk_buff = sCombo Then GoTo Label_15
        Next
        Combo壁パラＩＤ.SelectedIndex = -1
        GoTo Label_16
Label_15:
        Combo壁パラＩＤ.Text = nBuff
Label_16:
        chk_buff = Strings.Left(buffer1(101), InStr(buffer1(101), "  ") - 1)
        For i = 0 To Combo準壁パラＩＤ.Items.Count - 1
            nBuff = Combo準壁パラＩＤ.Items(i).ToString()
            sCombo = Strings.Left(nBuff, InStr(nBuff, "  ") - 1)
            If chk_buff = sCombo Then GoTo Label_17
        Next
        Combo準壁パラＩＤ.SelectedIndex = -1
        GoTo Label_18
Label_17:
        Combo準壁パラＩＤ.Text = nBuff
Label_18:
        If buffer1(102) = "" Then GoTo Label_20
        chk_buff = Strings.Left(buffer1(102), InStr(buffer1(102), "  ") - 1)
        For i = 0 To Combo有開口壁パラＩＤ.Items.Count - 1
            nBuff = Combo有開口壁パラＩＤ.Items(i).ToString()
            sCombo = Strings.Left(nBuff, InStr(nBuff, "  ") - 1)
            If chk_buff = sCombo Then GoTo Label_19
        Next
        Combo有開口壁パラＩＤ.SelectedIndex = -1
        GoTo Label_20
Label_19:
        Combo有開口壁パラＩＤ.Text = nBuff
Label_20:
        ' The literal "読込DATAより作成" is stored whole and has no double space. It is therefore put
        ' into the combo text directly instead of going through the ID split, which would fail on
        ' it.
        If buffer1(105) = "読込DATAより作成" Then
            Combo筋かいパラＩＤ.Text = "読込DATAより作成"
        Else
            chk_buff = Strings.Left(buffer1(105), InStr(buffer1(105), "  ") - 1)
            For i = 0 To Combo筋かいパラＩＤ.Items.Count - 1
                nBuff = Combo筋かいパラＩＤ.Items(i).ToString()
                sCombo = Strings.Left(nBuff, InStr(nBuff, "  ") - 1)
                If chk_buff = sCombo Then GoTo Label_21
            Next
            Combo筋かいパラＩＤ.SelectedIndex = -1
            GoTo Label_22
Label_21:
            Combo筋かいパラＩＤ.Text = nBuff
        End If
Label_22:
        If buffer1(106) = "" Then
        Else
            chk_buff = Strings.Left(buffer1(106), InStr(buffer1(106), "  ") - 1)
            For i = 0 To Combo制震壁パラＩＤ.Items.Count - 1
                nBuff = Combo制震壁パラＩＤ.Items(i).ToString()
                sCombo = Strings.Left(nBuff, InStr(nBuff, "  ") - 1)
                If chk_buff = sCombo Then GoTo Label_23
            Next
            Combo制震壁パラＩＤ.SelectedIndex = -1
            GoTo Label_24
Label_23:
            Combo制震壁パラＩＤ.Text = nBuff
        End If
Label_24:
        chk_buff = Strings.Left(buffer1(110), InStr(buffer1(110), "  ") - 1)
        For i = 0 To Combo床パラＩＤ.Items.Count - 1
            nBuff = Combo床パラＩＤ.Items(i).ToString()
            sCombo = Strings.Left(nBuff, InStr(nBuff, "  ") - 1)
            If chk_buff = sCombo Then GoTo Label_25
        Next
        Combo床パラＩＤ.SelectedIndex = -1
        GoTo Label_26
Label_25:
        Combo床パラＩＤ.Text = nBuff
Label_26:
        Text準壁天井高.Text = buffer1(120)
        Text掃出建具.Text = buffer1(121)
        Text掃出窓下.Text = buffer1(122)
        Text窓大建具.Text = buffer1(123)
        Text窓大窓下.Text = buffer1(124)
        Text窓中建具.Text = buffer1(125)
        Text窓中窓下.Text = buffer1(126)
        Text窓小建具.Text = buffer1(127)
        Text窓小窓下.Text = buffer1(128)
        ' Each finish, slope and eaves group stores a 1-based option number that picks one radio
        ' button. Slots 204, 205 and 214 allow five choices, the others four, three or two. A code
        ' not listed checks nothing and keeps the group's previous choice.
        If buffer1(200) = 1 Then
            Radio屋根仕上11.Checked = True
        ElseIf buffer1(200) = 2 Then
            Radio屋根仕上12.Checked = True
        ElseIf buffer1(200) = 3 Then
            Radio屋根仕上13.Checked = True
        ElseIf buffer1(200) = 4 Then
            Radio屋根仕上14.Checked = True
        End If
        If buffer1(201) = 1 Then
            Radio屋根仕上21.Checked = True
        ElseIf buffer1(201) = 2 Then
            Radio屋根仕上22.Checked = True
        ElseIf buffer1(201) = 3 Then
            Radio屋根仕上23.Checked = True
        ElseIf buffer1(201) = 4 Then
            Radio屋根仕上24.Checked = True
        End If
        If buffer1(202) = 1 Then
            Radio屋根勾配11.Checked = True
        ElseIf buffer1(202) = 2 Then
            Radio屋根勾配12.Checked = True
        ElseIf buffer1(202) = 3 Then
            Radio屋根勾配13.Checked = True
        ElseIf buffer1(202) = 4 Then
            Radio屋根勾配14.Checked = True
        End If
        If buffer1(203) = 1 Then
            Radio屋根勾配21.Checked = True
        ElseIf buffer1(203) = 2 Then
            Radio屋根勾配22.Checked = True
        ElseIf buffer1(203) = 3 Then
            Radio屋根勾配23.Checked = True
        ElseIf buffer1(203) = 4 Then
            Radio屋根勾配24.Checked = True
        End If
        If buffer1(204) = 1 Then
            Radio軒の出10.Checked = True
        ElseIf buffer1(204) = 2 Then
            Radio軒の出11.Checked = True
        ElseIf buffer1(204) = 3 Then
            Radio軒の出12.Checked = True
        ElseIf buffer1(204) = 4 Then
            Radio軒の出13.Checked = True
        ElseIf buffer1(204) = 5 Then
            Radio軒の出14.Checked = True
        End If
        If buffer1(205) = 1 Then
            Radio軒の出20.Checked = True
        ElseIf buffer1(205) = 2 Then
            Radio軒の出21.Checked = True
        ElseIf buffer1(205) = 3 Then
            Radio軒の出22.Checked = True
        ElseIf buffer1(205) = 4 Then
            Radio軒の出23.Checked = True
        ElseIf buffer1(205) = 5 Then
            Radio軒の出24.Checked = True
        End If
        If buffer1(206) = 1 Then
            Radio外壁仕上11.Checked = True
        ElseIf buffer1(206) = 2 Then
            Radio外壁仕上12.Checked = True
        ElseIf buffer1(206) = 3 Then
            Radio外壁仕上13.Checked = True
        End If
        If buffer1(207) = 1 Then
            Radio外壁仕上21.Checked = True
        ElseIf buffer1(207) = 2 Then
            Radio外壁仕上22.Checked = True
        ElseIf buffer1(207) = 3 Then
            Radio外壁仕上23.Checked = True
        End If
        If buffer1(208) = 1 Then
            Radio内壁仕上11.Checked = True
        ElseIf buffer1(208) = 2 Then
            Radio内壁仕上12.Checked = True
        End If
        If buffer1(209) = 1 Then
            Radio内壁仕上21.Checked = True
        ElseIf buffer1(209) = 2 Then
            Radio内壁仕上22.Checked = True
        End If
        If buffer1(210) = 1 Then
            Radio床仕上11.Checked = True
        ElseIf buffer1(210) = 2 Then
            Radio床仕上12.Checked = True
        End If
        If buffer1(211) = 1 Then
            Radio床仕上21.Checked = True
        ElseIf buffer1(211) = 2 Then
            Radio床仕上22.Checked = True
        End If
        If buffer1(212) = 1 Then
            Radio屋根仕上31.Checked = True
        ElseIf buffer1(212) = 2 Then
            Radio屋根仕上32.Checked = True
        ElseIf buffer1(212) = 3 Then
            Radio屋根仕上33.Checked = True
        ElseIf buffer1(212) = 4 Then
            Radio屋根仕上34.Checked = True
        End If
        If buffer1(213) = 1 Then
            Radio屋根勾配31.Checked = True
        ElseIf buffer1(213) = 2 Then
            Radio屋根勾配32.Checked = True
        ElseIf buffer1(213) = 3 Then
            Radio屋根勾配33.Checked = True
        ElseIf buffer1(213) = 4 Then
            Radio屋根勾配34.Checked = True
        End If
        If buffer1(214) = 1 Then
            Radio軒の出30.Checked = True
        ElseIf buffer1(214) = 2 Then
            Radio軒の出31.Checked = True
        ElseIf buffer1(214) = 3 Then
            Radio軒の出32.Checked = True
        ElseIf buffer1(214) = 4 Then
            Radio軒の出33.Checked = True
        ElseIf buffer1(214) = 5 Then
            Radio軒の出34.Checked = True
        End If
        If buffer1(215) = 1 Then
            Radio外壁仕上31.Checked = True
        ElseIf buffer1(215) = 2 Then
            Radio外壁仕上32.Checked = True
        ElseIf buffer1(215) = 3 Then
            Radio外壁仕上33.Checked = True
        End If
        If buffer1(216) = 1 Then
            Radio内壁仕上31.Checked = True
        ElseIf buffer1(216) = 2 Then
            Radio内壁仕上32.Checked = True
        End If
        If buffer1(217) = 1 Then
            Radio床仕上31.Checked = True
        ElseIf buffer1(217) = 2 Then
            Radio床仕上32.Checked = True
        End If
        ' Only the exact string "False" clears a checkbox. Any other stored value, including an
        ' empty string, leaves it checked.
        If buffer1(370) = "False" Then
            Check外壁開口面積率1.Checked = False
        Else
            Check外壁開口面積率1.Checked = True
        End If
        If buffer1(371) = "False" Then
            Check外壁開口面積率2.Checked = False
        Else
            Check外壁開口面積率2.Checked = True
        End If
        If buffer1(372) = "False" Then
            Check外壁開口面積率3.Checked = False
        Else
            Check外壁開口面積率3.Checked = True
        End If
        If buffer1(373) = "False" Then
            Check内壁開口面積率1.Checked = False
        Else
            Check内壁開口面積率1.Checked = True
        End If
        If buffer1(374) = "False" Then
            Check内壁開口面積率2.Checked = False
        Else
            Check内壁開口面積率2.Checked = True
        End If
        If buffer1(375) = "False" Then
            Check内壁開口面積率3.Checked = False
        Else
            Check内壁開口面積率3.Checked = True
        End If

        ' Slots 220-262, 270-312 and 320-357 form three blocks with the same layout, one per set
        ' of fields suffixed 1, 2 and 3. The third block has no バル fields, so its two opening
        ' areas sit at 356 and 357 instead of the 261 and 262 offsets of the first block.
        Text屋根仕上重量11.Text = buffer1(220)
        Text屋根仕上重量12.Text = buffer1(221)
        Text屋根仕上重量13.Text = buffer1(222)
        Text屋根勾配係数1.Text = buffer1(223)
        Text軒の出係数1.Text = buffer1(224)
        Text屋根単位重量1.Text = buffer1(225)
        Text屋根面積1.Text = buffer1(226)
        Text屋根重量1.Text = buffer1(227)
        Text屋根採用重量1.Text = buffer1(228)
        Text小屋裏荷重1.Text = buffer1(229)
        Text小屋裏積載1.Text = buffer1(230)
        Text小屋裏面積1.Text = buffer1(231)
        Text小屋裏重量1.Text = buffer1(232)


        Text外壁仕上重量11.Text = buffer1(233)
        Text外壁仕上重量12.Text = buffer1(234)
        Text外壁仕上重量13.Text = buffer1(235)
        Text外壁長1.Text = buffer1(236)
        Text外壁開口率1.Text = buffer1(237)
        Text外壁面積1.Text = buffer1(238)
        Text外壁重量1.Text = buffer1(239)
        Text外壁採用重量1.Text = buffer1(240)
        Text内壁仕上重量11.Text = buffer1(241)
        Text内壁仕上重量12.Text = buffer1(242)
        Text内壁仕上重量13.Text = buffer1(243)
        Text内壁長1.Text = buffer1(244)
        Text内壁開口率1.Text = buffer1(245)
        Text内壁面積1.Text = buffer1(246)
        Text内壁重量1.Text = buffer1(247)
        Text内壁採用重量1.Text = buffer1(248)
        Text床仕上重量11.Text = buffer1(249)
        Text床仕上重量12.Text = buffer1(250)
        Text床仕上重量13.Text = buffer1(251)
        Text床面積1.Text = buffer1(252)
        Text床積載荷重1.Text = buffer1(253)
        Text床重量1.Text = buffer1(254)
        Text床採用重量1.Text = buffer1(255)
        Textバル荷重1.Text = buffer1(256)
        Textバル積載1.Text = buffer1(257)
        Textバル面積1.Text = buffer1(258)
        Textバル重量1.Text = buffer1(259)
        Textバル採用重量1.Text = buffer1(260)
        Text外壁開口面積1.Text = buffer1(261)
        Text内壁開口面積1.Text = buffer1(262)
        Text屋根仕上重量21.Text = buffer1(270)
        Text屋根仕上重量22.Text = buffer1(271)
        Text屋根仕上重量23.Text = buffer1(272)
        Text屋根勾配係数2.Text = buffer1(273)
        Text軒の出係数2.Text = buffer1(274)
        Text屋根単位重量2.Text = buffer1(275)
        Text屋根面積2.Text = buffer1(276)
        Text屋根重量2.Text = buffer1(277)
        Text屋根採用重量2.Text = buffer1(278)
        Text小屋裏荷重2.Text = buffer1(279)
        Text小屋裏積載2.Text = buffer1(280)
        Text小屋裏面積2.Text = buffer1(281)
        Text小屋裏重量2.Text = buffer1(282)
        Text外壁仕上重量21.Text = buffer1(283)
        Text外壁仕上重量22.Text = buffer1(284)
        Text外壁仕上重量23.Text = buffer1(285)
        Text外壁長2.Text = buffer1(286)
        Text外壁開口率2.Text = buffer1(287)
        Text外壁面積2.Text = buffer1(288)
        Text外壁重量2.Text = buffer1(289)
        Text外壁採用重量2.Text = buffer1(290)
        Text内壁仕上重量21.Text = buffer1(291)
        Text内壁仕上重量22.Text = buffer1(292)
        Text内壁仕上重量23.Text = buffer1(293)
        Text内壁長2.Text = buffer1(294)
        Text内壁開口率2.Text = buffer1(295)
        Text内壁面積2.Text = buffer1(296)
        Text内壁重量2.Text = buffer1(297)
        Text内壁採用重量2.Text = buffer1(298)
        Text床仕上重量21.Text = buffer1(299)
        Text床仕上重量22.Text = buffer1(300)
        Text床仕上重量23.Text = buffer1(301)
        Text床面積2.Text = buffer1(302)
        Text床積載荷重2.Text = buffer1(303)
        Text床重量2.Text = buffer1(304)
        Text床採用重量2.Text = buffer1(305)
        Textバル荷重2.Text = buffer1(306)
        Textバル積載2.Text = buffer1(307)
        Textバル面積2.Text = buffer1(308)
        Textバル重量2.Text = buffer1(309)
        Textバル採用重量2.Text = buffer1(310)
        Text外壁開口面積2.Text = buffer1(311)
        Text内壁開口面積2.Text = buffer1(312)
        Text屋根仕上重量31.Text = buffer1(320)
        Text屋根仕上重量32.Text = buffer1(321)
        Text屋根仕上重量33.Text = buffer1(322)
        Text屋根勾配係数3.Text = buffer1(323)
        Text軒の出係数3.Text = buffer1(324)
        Text屋根単位重量3.Text = buffer1(325)
        Text屋根面積3.Text = buffer1(326)
        Text屋根重量3.Text = buffer1(327)
        Text屋根採用重量3.Text = buffer1(328)
        Text小屋裏荷重3.Text = buffer1(329)
        Text小屋裏積載3.Text = buffer1(330)
        Text小屋裏面積3.Text = buffer1(331)
        Text小屋裏重量3.Text = buffer1(332)
        Text外壁仕上重量31.Text = buffer1(333)
        Text外壁仕上重量32.Text = buffer1(334)
        Text外壁仕上重量33.Text = buffer1(335)
        Text外壁長3.Text = buffer1(336)
        Text外壁開口率3.Text = buffer1(337)
        Text外壁面積3.Text = buffer1(338)
        Text外壁重量3.Text = buffer1(339)
        Text外壁採用重量3.Text = buffer1(340)
        Text内壁仕上重量31.Text = buffer1(341)
        Text内壁仕上重量32.Text = buffer1(342)
        Text内壁仕上重量33.Text = buffer1(343)
        Text内壁長3.Text = buffer1(344)
        Text内壁開口率3.Text = buffer1(345)
        Text内壁面積3.Text = buffer1(346)
        Text内壁重量3.Text = buffer1(347)
        Text内壁採用重量3.Text = buffer1(348)
        Text床仕上重量31.Text = buffer1(349)
        Text床仕上重量32.Text = buffer1(350)
        Text床仕上重量33.Text = buffer1(351)
        Text床面積3.Text = buffer1(352)
        Text床積載荷重3.Text = buffer1(353)
        Text床重量3.Text = buffer1(354)
        Text床採用重量3.Text = buffer1(355)
        Text外壁開口面積3.Text = buffer1(356)
        Text内壁開口面積3.Text = buffer1(357)


        ' Val of empty or non-numeric text is 0. A file whose nine set-1 finish weights are all
        ' blank or zero therefore triggers a call to 建物重量デフォルト値, while a single non-zero weight
        ' skips it.
        If Val(Text屋根仕上重量11.Text) = 0 And Val(Text屋根仕上重量12.Text) = 0 And _
         Val(Text屋根仕上重量13.Text) = 0 And Val(Text外壁仕上重量11.Text) = 0 And _
         Val(Text外壁仕上重量12.Text) = 0 And Val(Text外壁仕上重量13.Text) = 0 And _
         Val(Text内壁仕上重量11.Text) = 0 And Val(Text内壁仕上重量12.Text) = 0 And _
         Val(Text内壁仕上重量13.Text) = 0 Then
            建物重量デフォルト値()
        End If


        ProgressBar進捗.Value = 40

        ' After the settings, buffer1 holds Yuka2Data rows 0-500 at 21900 + row*20 + column, with
        ' the last slot at 31919. Every row up to the array capacity is copied, regardless of the
        ' stored counts read afterwards.
        For i = 0 To 500
            For j = 0 To 19
                Yuka2Data(i, j) = buffer1(21900 + i * 20 + j)
            Next
        Next

        ' HojosenData rows are 15 slots apart, but only columns 0-9 are read, so slots 10-14 of
        ' each row are skipped. Row 200 ends at 32000 + 3000 + 9 = 35009, below the counts that
        ' start at 35020.
        For i = 0 To 200
            For j = 0 To 9
                HojosenData(i, j) = buffer1(32000 + i * 15 + j)
            Next
        Next

        ' The counts limit the later loops over Kabe and OukaZai rows, but not the bulk copies
        ' above, which always fill every row.
        HojosenCount = buffer1(35020)
        HashiraCount = buffer1(35900)
        Kabe1Count = buffer1(35901)
        Kabe2Count = buffer1(35902)
        OukaZaiCount = buffer1(35903)
        SujikaiCount = buffer1(35904)
        YukaCount = buffer1(35905)
        MensekiCount = buffer1(35906)
        KabetyoCount = buffer1(35907)
        KobetuMensekiCount = buffer1(35908)
        Kabe3Count = buffer1(35910)
        Yuka2Count = buffer1(35911)
        SeisinCount = buffer1(35912)
        KijuntenData(0) = buffer1(35920)
        KijuntenData(1) = buffer1(35921)
        KijuntenData(2) = buffer1(35922)


        ' buffer2 holds three blocks of 501x20 at offsets 0, 10100 and 20200. Each block uses
        ' 10020 slots, leaving an 80-slot gap between blocks. For example, Kabe1Data(3, 7) comes
        ' from buffer2(10100 + 60 + 7) = buffer2(10167).
        For i = 0 To 500
            For j = 0 To 19
                HashiraData(i, j) = buffer2(i * 20 + j)
                Kabe1Data(i, j) = buffer2(10100 + i * 20 + j)
                Kabe2Data(i, j) = buffer2(20200 + i * 20 + j)
            Next
        Next

        ' buffer3 uses the same 0 and 10100 offsets for its two 20-column blocks.
        For i = 0 To 500
            For j = 0 To 19
                SujikaiData(i, j) = buffer3(i * 20 + j)
                YukaData(i, j) = buffer3(10100 + i * 20 + j)
            Next
        Next

        ' MensekiData and KabetyoData use the same 15-slot row stride as HojosenData, with 10
        ' columns read. Row 200 of KabetyoData ends at 23300 + 3000 + 9 = 26309.
        For i = 0 To 200
            For j = 0 To 9
                MensekiData(i, j) = buffer3(20200 + i * 15 + j)
                KabetyoData(i, j) = buffer3(23300 + i * 15 + j)
            Next
        Next

        ' OukaZaiData has 801 rows, filling buffer4 up to 16019 before Kabe3Data starts at 16100.
        ' SeisinData then takes 101 rows from 26200 to 28219.
        For i = 0 To 800
            For j = 0 To 19
                OukaZaiData(i, j) = buffer4(i * 20 + j)
            Next
        Next

        For i = 0 To 500
            For j = 0 To 19
                Kabe3Data(i, j) = buffer4(16100 + i * 20 + j)
            Next
        Next
        For i = 0 To 100
            For j = 0 To 19
                SeisinData(i, j) = buffer4(26200 + i * 20 + j)
            Next
        Next
        ' KyokaiData comes from buffer4, not buffer1, at 35910 + row*10 + column. So KyokaiData(1,
        ' 0) is buffer4(35920) and KyokaiData(4, 4) is buffer4(35954).
        For i = 0 To 4
            For j = 0 To 4
                KyokaiData(i, j) = buffer4(35910 + i * 10 + j)
            Next
        Next
        ' The value 1000 in that slot enables the coordinate-range delete item and checks the show
        ' item. Any other value leaves both menu states as they were.
        If KyokaiData(1, 0) = 1000 Then
            表示座標範囲線削除ToolStripMenuItem.Enabled = True
            表示座標範囲線表示ToolStripMenuItem.Checked = True
        End If
        ' Wall rows whose column-7 ID prefix is 570, 571 or 572 are rewritten to the 503 entry.
        ' The InStr test first skips values without a double space, which would otherwise make
        ' Strings.Left fail. Only rows below Kabe1Count are touched. The same pass runs over
        ' Kabe2Data and Kabe3Data with their own counts.
        If Kabe1Count <> 0 Then
            For i = 0 To Kabe1Count - 1
                If InStr(Kabe1Data(i, 7), "  ") > 0 Then
                    If Strings.Left(Kabe1Data(i, 7), InStr(Kabe1Data(i, 7), "  ") - 1) = "570" Or _
                        Strings.Left(Kabe1Data(i, 7), InStr(Kabe1Data(i, 7), "  ") - 1) = "571" Or _
                        Strings.Left(Kabe1Data(i, 7), InStr(Kabe1Data(i, 7), "  ") - 1) = "572" Then
                        Kabe1Data(i, 7) = "503  石膏ボード(準耐力)"
                    End If
                End If
            Next
        End If
        If Kabe2Count <> 0 Then
            For i = 0 To Kabe2Count - 1
                If InStr(Kabe2Data(i, 7), "  ") > 0 Then
                    If Strings.Left(Kabe2Data(i, 7), InStr(Kabe2Data(i, 7), "  ") - 1) = "570" Or _
                        Strings.Left(Kabe2Data(i, 7), InStr(Kabe2Data(i, 7), "  ") - 1) = "571" Or _
                        Strings.Left(Kabe2Data(i, 7), InStr(Kabe2Data(i, 7), "  ") - 1) = "572" Then
                        Kabe2Data(i, 7) = "503  石膏ボード(準耐力)"
                    End If
                End If
            Next
        End If
        If Kabe3Count <> 0 Then
            For i = 0 To Kabe3Count - 1
                If InStr(Kabe3Data(i, 7), "  ") > 0 Then
                    If Strings.Left(Kabe3Data(i, 7), InStr(Kabe3Data(i, 7), "  ") - 1) = "570" Or _
                        Strings.Left(Kabe3Data(i, 7), InStr(Kabe3Data(i, 7), "  ") - 1) = "571" Or _
                        Strings.Left(Kabe3Data(i, 7), InStr(Kabe3Data(i, 7), "  ") - 1) = "572" Then
                        Kabe3Data(i, 7) = "503  石膏ボード(準耐力)"
                    End If
                End If
            Next
        End If

        ' These values are set back to back with no work between, so the bar moves straight from
        ' 40 to 90.
        ProgressBar進捗.Value = 50
        ProgressBar進捗.Value = 60
        ProgressBar進捗.Value = 70
        ProgressBar進捗.Value = 80
        ProgressBar進捗.Value = 90

        ' Enables the tabs and menu item that follow a load, and returns the view to the first tab
        ' with the 概要 tool button checked.
        TabControl1.Visible = True
        詳細建物重量デフォルト読込ToolStripMenuItem.Enabled = True
        TabControl1.SelectedTab = TabControl1.TabPages(0)

        ToolStrip概要.Checked = True
        ToolStrip概要.Image = My.Resources.Settei2
        ToolStrip１階.Image = My.Resources.K1f1
        ToolStrip２階.Image = My.Resources.K2f1
        ToolStrip３階.Image = My.Resources.K3f1
        ToolStripＲ階.Image = My.Resources.KRf1
        ToolStrip１階.Enabled = True
        ToolStripＲ階.Enabled = True
        ' The floor buttons follow the storey code: 0 disables 2階 and 3階, 1 enables only 2階, and 2
        ' enables both. Any other Kaidate leaves them unchanged.
        Select Case Kaidate
            Case 0
                ToolStrip２階.Enabled = False
                ToolStrip３階.Enabled = False
            Case 1
                ToolStrip２階.Enabled = True
                ToolStrip３階.Enabled = False
            Case 2
                ToolStrip２階.Enabled = True
                ToolStrip３階.Enabled = True
        End Select
        ' HozonCHK is cleared only on the successful path. The missing-file branch jumps past this
        ' line and leaves the flag as it was.
        HozonCHK = False

        Cursor.Current = Cursors.Default
        GoTo Label_Last

' Reached both after a successful load and from the missing-file branch. In the latter case the
' progress panel was never shown, and the checks below see the arrays' earlier contents.
Label_Last:
        ProgressBar進捗.Value = 100
        Panel進捗.Visible = False

        Panel設計概要.Visible = True

        ' The first row with column 0 equal to 1 and "102  E120" in column 11 raises a single
        ' prompt. Yes rewrites every such row to "101  E75", and No leaves them all. The
        ' comparison is exact, so other spacing or wording is not matched.
        If OukaZaiCount <> 0 Then
            For i = 0 To OukaZaiCount - 1
                If OukaZaiData(i, 0) = 1 And OukaZaiData(i, 11) = "102  E120" Then
                    GoTo read_last3
                End If
            Next
        End If
        GoTo read_last5
read_last3:
        If MessageBox.Show("土台の部材パラメータが、" + vbCr + "「102  E120」で設定されていますが、" + vbCr + _
        "「101  E75」が妥当と思われます。" + vbCr + vbCr + "変更しますか？" + vbCr + vbCr + _
        "読込後、１階土台入力の属性編集でも、" + vbCr + "変更が可能です。" + vbCr, "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = DialogResult.Yes Then
            For i = 0 To OukaZaiCount - 1
                If OukaZaiData(i, 0) = 1 And OukaZaiData(i, 11) = "102  E120" Then
                    OukaZaiData(i, 11) = "101  E75"
                End If
            Next
        End If
read_last5:
        ' The same offer applies to column 12 of Kabe1Data and Kabe2Data; Kabe3Data is not
        ' scanned. A match in either array leads to one prompt, and Yes rewrites the matches in
        ' both arrays.
        If Kabe1Count <> 0 Then
            For i = 0 To Kabe1Count - 1
                chk_buff = Kabe1Data(i, 12)
                If chk_buff = "102  E120" Then GoTo read_last4
            Next
        End If
        If Kabe2Count <> 0 Then
            For i = 0 To Kabe2Count - 1
                chk_buff = Kabe2Data(i, 12)
                If chk_buff = "102  E120" Then GoTo read_last4
            Next
        End If
        GoTo read_Last
read_last4:
        If MessageBox.Show("窓上下部材パラメータが、" + vbCr + "「102  E120」で設定されていますが、" + vbCr + _
        "「101  E75」が妥当と思われます。" + vbCr + vbCr + "変更しますか？" + vbCr + vbCr + _
        "読込後、壁１・壁２入力の属性編集でも、" + vbCr + "変更が可能です。" + vbCr, "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = DialogResult.Yes Then
            If Kabe1Count > 0 Then
                For i = 0 To Kabe1Count - 1
                    chk_buff = Kabe1Data(i, 12)
                    If chk_buff = "102  E120" Then
                        Kabe1Data(i, 12) = "101  E75"
                    End If
                Next
            End If
            If Kabe2Count > 0 Then
                For i = 0 To Kabe2Count - 1
                    chk_buff = Kabe2Data(i, 12)
                    If chk_buff = "102  E120" Then
                        Kabe2Data(i, 12) = "101  E75"
                    End If
                Next
            End If
        End If

read_Last:
        ' Keeps the normal path from falling into the error handler below.
        Exit Sub


' The handler closes fileNO in case the error came while the file was open, and restores the
' cursor. It shows the wrong-format message only when SaisyoYomiChk is False, then calls FileNew
' and ends the routine without Resume.
Label_Err2:
        FileClose(fileNO)
        Cursor.Current = Cursors.Default
        If SaisyoYomiChk = False Then
            MessageBox.Show("読込ファイルの形式が違います。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
        Panel進捗.Visible = False
        FileNew()

    End Sub
End Class
