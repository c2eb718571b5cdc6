' Keeps the member defaults of the main form in step with the loaded records and with the
' parameter list. The bulk-change handler asks for confirmation, then overwrites the loaded floor,
' damper-wall, beam, wall, brace and column records with the sizes and parameter IDs chosen in the
' form's combo and text boxes. The save handler copies those same controls into KankyoSettei slots
' 240–279. Button1_Click reads parm.csv into ListBox7 and shows fields of one line. パラメータ読込 splits
' each ListBox7 line into an ID, a category and a name, and fills the parameter combo boxes whose
' text the bulk change later copies.
Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    '一括変更処理

    Private Sub Button初期値一括変更_Click(sender As System.Object, e As System.EventArgs) Handles Button既読初期値一括変更.Click
        Dim i As Integer

        ' Returns before asking when no record kind is loaded; a zero count for one kind only
        ' skips that kind's loop below.
        If YukaCount = 0 And Yuka2Count = 0 And Kabe1Count = 0 And Kabe2Count = 0 And Kabe3Count = 0 And HashiraCount = 0 And SujikaiCount = 0 And OukaZaiCount = 0 And SeisinCount = 0 Then Exit Sub
        ' Yes is the default button, so Enter proceeds; answering No leaves every array untouched.
        If MessageBox.Show("読込んだＤＡＴＡの内容を、" & vbCr &
                           "「部材初期値」の内容に一括変更します。" & vbCr & vbCr &
                           "よろしいですか？" & vbCr, _
                            "確認", _
                            MessageBoxButtons.YesNo, _
                            MessageBoxIcon.Question, _
                            MessageBoxDefaultButton.Button1 _
                 ) = Windows.Forms.DialogResult.No Then Exit Sub

        If YukaCount <> 0 Then
            For i = 0 To YukaCount - 1
                ' Column 7 receives the combo text as displayed, which for entries added by
                ' パラメータ読込 is the ID, two spaces and the name, not the number alone.
                YukaData(i, 7) = Combo床パラＩＤ.Text
            Next i
        End If
        If Yuka2Count <> 0 Then
            For i = 0 To Yuka2Count - 1
                Yuka2Data(i, 7) = Combo床パラＩＤ.Text
            Next i
        End If
        If SeisinCount <> 0 Then
            For i = 0 To SeisinCount - 1
                SeisinData(i, 7) = Combo制震壁パラＩＤ.Text
            Next i
        End If
        If OukaZaiCount <> 0 Then
            For i = 0 To OukaZaiCount - 1
                ' Columns 7 and 8 are reset to 0 for every beam before its size is written.
                OukaZaiData(i, 7) = 0
                OukaZaiData(i, 8) = 0
                ' Column 0 picks the size source: 1 the sill size, 2 and 3 the beam sizes for
                ' those levels, 4 the roof beam size; any other value leaves columns 9 and 10 as
                ' they were.
                If OukaZaiData(i, 0) = 1 Then
                    ' The size is split at the first "*": for "105*240", InStr gives 4, so Left
                    ' takes "105" into column 9 and Mid from position 5 takes "240" into column
                    ' 10. The text must contain "*", or InStr returns 0 and Left is given a length
                    ' of -1, which raises an exception.
                    OukaZaiData(i, 9) = Microsoft.VisualBasic.Left(Combo土台部材寸法.Text, InStr(Combo土台部材寸法.Text, "*") - 1)
                    OukaZaiData(i, 10) = Microsoft.VisualBasic.Mid(Combo土台部材寸法.Text, InStr(Combo土台部材寸法.Text, "*") + 1)
                ElseIf OukaZaiData(i, 0) = 2 Then
                    OukaZaiData(i, 9) = Microsoft.VisualBasic.Left(Combo２階梁材寸法.Text, InStr(Combo２階梁材寸法.Text, "*") - 1)
                    OukaZaiData(i, 10) = Microsoft.VisualBasic.Mid(Combo２階梁材寸法.Text, InStr(Combo２階梁材寸法.Text, "*") + 1)
                ElseIf OukaZaiData(i, 0) = 3 Then
                    OukaZaiData(i, 9) = Microsoft.VisualBasic.Left(Combo３階梁材寸法.Text, InStr(Combo３階梁材寸法.Text, "*") - 1)
                    OukaZaiData(i, 10) = Microsoft.VisualBasic.Mid(Combo３階梁材寸法.Text, InStr(Combo３階梁材寸法.Text, "*") + 1)
                ElseIf OukaZaiData(i, 0) = 4 Then
                    OukaZaiData(i, 9) = Microsoft.VisualBasic.Left(ComboＲ階梁材寸法.Text, InStr(ComboＲ階梁材寸法.Text, "*") - 1)
                    OukaZaiData(i, 10) = Microsoft.VisualBasic.Mid(ComboＲ階梁材寸法.Text, InStr(ComboＲ階梁材寸法.Text, "*") + 1)
                End If
                ' The sill (level 1) takes its own parameter ID.
                If OukaZaiData(i, 0) = 1 Then
                    OukaZaiData(i, 11) = Combo土台横架材パラＩＤ.Text
                Else
                    OukaZaiData(i, 11) = Combo横架材パラＩＤ.Text
                End If
                ' Both ends get the same joint parameter, in column 12 and column 13.
                OukaZaiData(i, 12) = Combo横架材両端接合パラＩＤ.Text
                OukaZaiData(i, 13) = Combo横架材両端接合パラＩＤ.Text
            Next i
        End If
        If Kabe1Count <> 0 Then
            For i = 0 To Kabe1Count - 1
                ' Column 14 is the wall kind: 0 takes the wall parameter, 1 the semi-wall
                ' parameter, and every other value is handled as a wall with an opening.
                If Kabe1Data(i, 14) = 0 Then
                    Kabe1Data(i, 7) = Combo壁パラＩＤ.Text
                ElseIf Kabe1Data(i, 14) = 1 Then
                    Kabe1Data(i, 7) = Combo準壁パラＩＤ.Text
                Else
                    ' Kinds 2 to 5 each read their own pair of boxes into columns 8 and 9; Val
                    ' turns "900" into 900 and gives 0 for text with no leading number. Other
                    ' opening kinds keep columns 8 and 9 but still get the values below.
                    If Kabe1Data(i, 14) = 2 Then
                        Kabe1Data(i, 8) = Val(Text掃出窓下.Text)
                        Kabe1Data(i, 9) = Val(Text掃出建具.Text)
                    ElseIf Kabe1Data(i, 14) = 3 Then
                        Kabe1Data(i, 8) = Val(Text窓大窓下.Text)
                        Kabe1Data(i, 9) = Val(Text窓大建具.Text)
                    ElseIf Kabe1Data(i, 14) = 4 Then
                        Kabe1Data(i, 8) = Val(Text窓中窓下.Text)
                        Kabe1Data(i, 9) = Val(Text窓中建具.Text)
                    ElseIf Kabe1Data(i, 14) = 5 Then
                        Kabe1Data(i, 8) = Val(Text窓小窓下.Text)
                        Kabe1Data(i, 9) = Val(Text窓小建具.Text)
                    End If
                    ' Every opening kind, including those outside 2 to 5, gets the opening-wall
                    ' parameter and the frame member settings.
                    Kabe1Data(i, 7) = Combo有開口壁パラＩＤ.Text
                    ' Columns 10 and 11 take the frame size split at "*", as for beams and
                    ' columns.
                    作図寸法分割(Combo窓上下端材寸法.Text, Kabe1Data(i, 10), Kabe1Data(i, 11))
                    Kabe1Data(i, 12) = Combo窓上下端材パラＩＤ.Text
                    Kabe1Data(i, 13) = Combo窓上下端材両端接合パラＩＤ.Text
                End If
            Next
        End If
        ' Kabe2Data follows exactly the rules used for Kabe1Data.
        If Kabe2Count <> 0 Then
            For i = 0 To Kabe2Count - 1
                If Kabe2Data(i, 14) = 0 Then
                    Kabe2Data(i, 7) = Combo壁パラＩＤ.Text
                ElseIf Kabe2Data(i, 14) = 1 Then
                    Kabe2Data(i, 7) = Combo準壁パラＩＤ.Text
                Else
                    If Kabe2Data(i, 14) = 2 Then
                        Kabe2Data(i, 8) = Val(Text掃出窓下.Text)
                        Kabe2Data(i, 9) = Val(Text掃出建具.Text)
                    ElseIf Kabe2Data(i, 14) = 3 Then
                        Kabe2Data(i, 8) = Val(Text窓大窓下.Text)
                        Kabe2Data(i, 9) = Val(Text窓大建具.Text)
                    ElseIf Kabe2Data(i, 14) = 4 Then
                        Kabe2Data(i, 8) = Val(Text窓中窓下.Text)
                        Kabe2Data(i, 9) = Val(Text窓中建具.Text)
                    ElseIf Kabe2Data(i, 14) = 5 Then
                        Kabe2Data(i, 8) = Val(Text窓小窓下.Text)
                        Kabe2Data(i, 9) = Val(Text窓小建具.Text)
                    End If
                    Kabe2Data(i, 7) = Combo有開口壁パラＩＤ.Text
                    作図寸法分割(Combo窓上下端材寸法.Text, Kabe2Data(i, 10), Kabe2Data(i, 11))
                    Kabe2Data(i, 12) = Combo窓上下端材パラＩＤ.Text
                    Kabe2Data(i, 13) = Combo窓上下端材両端接合パラＩＤ.Text
                End If
            Next
        End If
        ' Kabe3Data follows the same rules again.
        If Kabe3Count <> 0 Then
            For i = 0 To Kabe3Count - 1
                If Kabe3Data(i, 14) = 0 Then
                    Kabe3Data(i, 7) = Combo壁パラＩＤ.Text
                ElseIf Kabe3Data(i, 14) = 1 Then
                    Kabe3Data(i, 7) = Combo準壁パラＩＤ.Text
                Else
                    If Kabe3Data(i, 14) = 2 Then
                        Kabe3Data(i, 8) = Val(Text掃出窓下.Text)
                        Kabe3Data(i, 9) = Val(Text掃出建具.Text)
                    ElseIf Kabe3Data(i, 14) = 3 Then
                        Kabe3Data(i, 8) = Val(Text窓大窓下.Text)
                        Kabe3Data(i, 9) = Val(Text窓大建具.Text)
                    ElseIf Kabe3Data(i, 14) = 4 Then
                        Kabe3Data(i, 8) = Val(Text窓中窓下.Text)
                        Kabe3Data(i, 9) = Val(Text窓中建具.Text)
                    ElseIf Kabe3Data(i, 14) = 5 Then
                        Kabe3Data(i, 8) = Val(Text窓小窓下.Text)
                        Kabe3Data(i, 9) = Val(Text窓小建具.Text)
                    End If
                    Kabe3Data(i, 7) = Combo有開口壁パラＩＤ.Text
                    作図寸法分割(Combo窓上下端材寸法.Text, Kabe3Data(i, 10), Kabe3Data(i, 11))
                    Kabe3Data(i, 12) = Combo窓上下端材パラＩＤ.Text
                    Kabe3Data(i, 13) = Combo窓上下端材両端接合パラＩＤ.Text
                End If
            Next
        End If
        If SujikaiCount <> 0 Then
            For i = 0 To SujikaiCount - 1
                ' "読込DATAより作成", the entry パラメータ読込 adds to this combo, keeps the IDs that came with
                ' the loaded data; the test does not depend on i, so with it chosen every brace
                ' record is skipped.
                If Combo筋かいパラＩＤ.Text = "読込DATAより作成" Then Continue For
                SujikaiData(i, 7) = Combo筋かいパラＩＤ.Text
            Next i
        End If
        If HashiraCount <> 0 Then
            For i = 0 To HashiraCount - 1
                ' Columns 7 and 8 are zeroed as for beams.
                HashiraData(i, 7) = 0
                HashiraData(i, 8) = 0
                ' A column 14 value of 100 selects the through-column size; every other value
                ' takes the ordinary column size, split at "*" like the beam sizes.
                If HashiraData(i, 14) = 100 Then
                    HashiraData(i, 9) = Microsoft.VisualBasic.Left(Combo通し柱部材寸法.Text, InStr(Combo通し柱部材寸法.Text, "*") - 1)
                    HashiraData(i, 10) = Microsoft.VisualBasic.Mid(Combo通し柱部材寸法.Text, InStr(Combo通し柱部材寸法.Text, "*") + 1)
                Else
                    HashiraData(i, 9) = Microsoft.VisualBasic.Left(Combo柱部材寸法.Text, InStr(Combo柱部材寸法.Text, "*") - 1)
                    HashiraData(i, 10) = Microsoft.VisualBasic.Mid(Combo柱部材寸法.Text, InStr(Combo柱部材寸法.Text, "*") + 1)
                End If
                HashiraData(i, 11) = Combo柱パラＩＤ.Text
                HashiraData(i, 12) = Combo柱両端接合パラＩＤ.Text
                HashiraData(i, 13) = Combo柱両端接合パラＩＤ.Text
            Next i
        End If
        MessageBox.Show("終了しました。", _
                        "情報", _
                        MessageBoxButtons.OK, _
                        MessageBoxIcon.Information)
    End Sub
    Private Sub Button初期値保存_Click(sender As System.Object, e As System.EventArgs) Handles Button初期値保存.Click
        ' Unlike the bulk change, No is the default here, so Enter cancels.
        If MessageBox.Show("部材初期値として、保存しますか？", _
                           "確認", _
                           MessageBoxButtons.YesNo, _
                           MessageBoxIcon.Question, _
                           MessageBoxDefaultButton.Button2 _
                           ) = Windows.Forms.DialogResult.No Then Exit Sub
        ' Slots 240–248 store the raw box text; the bulk change reads the same window boxes
        ' through Val instead.
        KankyoSettei(240) = Text準壁天井高.Text
        KankyoSettei(241) = Text掃出建具.Text
        KankyoSettei(242) = Text掃出窓下.Text
        KankyoSettei(243) = Text窓大建具.Text
        KankyoSettei(244) = Text窓大窓下.Text
        KankyoSettei(245) = Text窓中建具.Text
        KankyoSettei(246) = Text窓中窓下.Text
        KankyoSettei(247) = Text窓小建具.Text
        KankyoSettei(248) = Text窓小窓下.Text

        ' This handler leaves slot 249 and slots 253–259 as they were.
        KankyoSettei(250) = Text１階高.Text
        KankyoSettei(251) = Text２階高.Text
        KankyoSettei(252) = Text３階高.Text

        ' The combo texts are stored unchanged, so sizes keep their "*" separator and IDs keep
        ' their display name.
        KankyoSettei(260) = Combo通し柱部材寸法.Text
        KankyoSettei(261) = Combo柱部材寸法.Text
        KankyoSettei(262) = Combo柱パラＩＤ.Text
        KankyoSettei(263) = Combo柱両端接合パラＩＤ.Text
        KankyoSettei(264) = Combo土台部材寸法.Text
        KankyoSettei(265) = Combo２階梁材寸法.Text
        KankyoSettei(266) = Combo３階梁材寸法.Text
        KankyoSettei(267) = ComboＲ階梁材寸法.Text

        KankyoSettei(268) = Combo横架材パラＩＤ.Text
        KankyoSettei(269) = Combo横架材両端接合パラＩＤ.Text
        KankyoSettei(270) = Combo窓上下端材寸法.Text
        KankyoSettei(271) = Combo窓上下端材パラＩＤ.Text
        KankyoSettei(272) = Combo窓上下端材両端接合パラＩＤ.Text

        KankyoSettei(273) = Combo壁パラＩＤ.Text
        KankyoSettei(274) = Combo準壁パラＩＤ.Text
        KankyoSettei(275) = Combo有開口壁パラＩＤ.Text
        KankyoSettei(276) = Combo筋かいパラＩＤ.Text
        KankyoSettei(277) = Combo床パラＩＤ.Text
        KankyoSettei(278) = Combo土台横架材パラＩＤ.Text
        KankyoSettei(279) = Combo制震壁パラＩＤ.Text

        ' The values now sit only in KankyoSettei; this handler itself writes no file.
        MessageBox.Show("部材初期値として、保存しました。", _
                        "情報", _
                        MessageBoxButtons.OK, _
                        MessageBoxIcon.Information)

    End Sub
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        Dim buf As String
        Dim i As Integer

        '初期化
        buf = ""
        ' Clearing first makes each item index equal the file's line index counted from 0.
        ListBox7.Items.Clear()
        ' FreeFile supplies an unused file number, kept in the shared fileNO, which FileOpen, EOF,
        ' LineInput and FileClose all use.
        fileNO = FreeFile()
        Dim Path = KihonFolder & "\parm.csv"
        'ファイルオープン
        FileOpen(fileNO, Path, OpenMode.Input)
        Do Until EOF(fileNO)
            buf = LineInput(fileNO)
            ListBox7.Items.Add(buf)
        Loop
        FileClose(fileNO)

        '代入
        buf = ListBox7.Items.Item(13).ToString
        ' Item 13 is the fourteenth line, so the file needs at least fourteen lines. TextBox1 gets
        ' the text before the first comma and TextBox3 the text between the first and second
        ' commas: "12,5,…" gives "12" and "5".
        TextBox1.Text = Microsoft.VisualBasic.Left(buf, InStr(buf, ",") - 1)
        buf = Microsoft.VisualBasic.Mid(buf, InStr(buf, ",") + 1)
        TextBox3.Text = Microsoft.VisualBasic.Left(buf, InStr(buf, ",") - 1)

        ' The line is fetched again because buf now holds only the text after the first comma.
        buf = ListBox7.Items.Item(13).ToString

        ' Up to 11 trailing commas are stripped, so empty trailing fields are not taken as the
        ' last field.
        For i = 0 To 10
            If Microsoft.VisualBasic.Right(buf, 1) = "," Then
                buf = Microsoft.VisualBasic.Left(buf, Len(buf) - 1)
            Else
                Exit For
            End If
        Next i
        ' Up to 11 leading fields are then dropped, one per comma: "12,5,name" stops at "name",
        ' and a line of twelve or more fields keeps the text from its twelfth field on.
        For i = 0 To 10
            If InStr(buf, ",") > 0 Then
                buf = Microsoft.VisualBasic.Mid(buf, InStr(buf, ",") + 1)
            Else
                Exit For
            End If
        Next i
        TextBox2.Text = Trim$(buf)


    End Sub

    Private Sub パラメータ読込()
        Dim S(), buf As String
        Dim i, j As Integer

        ' Per line, S holds the ID (0), the category (1), the name (2), the display text (3) and
        ' the category "59" display text (4).
        ReDim S(4)
        buf = ""

        'ファイル存在チェック
        ParaChk = False


        'フォームの読込時に実行するプロシージャ
        '出力ファイル出力　パラメータファイル読込処理
        パラメータファイル読込()
        ' ParaChk is cleared before the call and tested after it; if the call leaves it True, the
        ' form closes and no combo is filled.
        If ParaChk = True Then
            Me.Close()
            Exit Sub
        End If


        ' This entry is added before any parameter line; the bulk change treats it as "keep the
        ' loaded brace IDs".
        Combo筋かいパラＩＤ.Items.Add("読込DATAより作成")

        For i = 0 To ListBox7.Items.Count - 1
            ' All five parts are cleared for each line, so no value carries over from the previous
            ' line.
            S(0) = ""
            S(1) = ""
            S(2) = ""
            S(3) = ""
            S(4) = ""
            buf = ListBox7.Items.Item(i).ToString

            ' Each line needs at least two commas: the first field is the ID and the second the
            ' category code.
            S(0) = Microsoft.VisualBasic.Left(buf, InStr(buf, ",") - 1)
            buf = Microsoft.VisualBasic.Mid(buf, InStr(buf, ",") + 1)

            S(1) = Microsoft.VisualBasic.Left(buf, InStr(buf, ",") - 1)
            ' Only one leading zero is dropped: "0500" becomes "500" and matches the numeric tests
            ' below, while "0050" would become "050".
            If Microsoft.VisualBasic.Left(S(0), 1) = "0" Then
                S(0) = Microsoft.VisualBasic.Mid(S(0), 2)
            End If

            ' The name comes from the untouched line: trailing commas are stripped, then up to 13
            ' leading fields are dropped, two more than the matching scan in Button1_Click.
            buf = ListBox7.Items.Item(i).ToString
            For j = 0 To 10
                If Microsoft.VisualBasic.Right(buf, 1) = "," Then
                    buf = Microsoft.VisualBasic.Left(buf, Len(buf) - 1)
                Else
                    Exit For
                End If
            Next j
            For j = 0 To 12
                If InStr(buf, ",") > 0 Then
                    buf = Microsoft.VisualBasic.Mid(buf, InStr(buf, ",") + 1)
                Else
                    Exit For
                End If
            Next j


            S(2) = Trim$(buf)
            ' An ID of 500 gives a display text of "500  name"; this string is what the bulk
            ' change copies into the records.
            S(3) = S(0) & "  " & S(2)

            If S(1) = "10" Then
                Combo柱パラＩＤ.Items.Add(S(3))
                Combo横架材パラＩＤ.Items.Add(S(3))
                Combo窓上下端材パラＩＤ.Items.Add(S(3))
                Combo土台横架材パラＩＤ.Items.Add(S(3))
            ElseIf S(1) = "2" Then
                If S(0) <> "299" Then 'ガセネタ防止
                    Combo柱両端接合パラＩＤ.Items.Add(S(3))
                    Combo横架材両端接合パラＩＤ.Items.Add(S(3))
                    Combo窓上下端材両端接合パラＩＤ.Items.Add(S(3))
                    List接合部ＩＤ一覧.Items.Add(S(3))
                End If
            ElseIf S(1) = "5" Then
                ' Category "5" is split by ID. Entries below 5100 whose text lacks "火打構面" go to
                ' the three wall combos, and 500 or any ID from 5100 up goes to the floor combo,
                ' so 500 can appear in both while 5100 appears only in floors.
                If InStr(S(3), "火打構面") = 0 And Val(S(0)) < 5100 Then
                    Combo壁パラＩＤ.Items.Add(S(3))
                    Combo準壁パラＩＤ.Items.Add(S(3))
                    Combo有開口壁パラＩＤ.Items.Add(S(3))
                End If
                If Val(S(0)) = 500 Or Val(S(0)) >= 5100 Then
                    Combo床パラＩＤ.Items.Add(S(3))
                End If
            ElseIf S(1) = "50" Then
                Combo壁パラＩＤ.Items.Add(S(3))
                Combo準壁パラＩＤ.Items.Add(S(3))
                Combo有開口壁パラＩＤ.Items.Add(S(3))
            ElseIf S(1) = "59" Then
                ' For IDs 5901 to 5904, the listed text uses a fixed name in place of the name
                ' read from the line.
                If Val(S(0)) = 5901 Then
                    S(4) = S(0) & "  " & "石膏ボード(準耐力)+サイディング"
                End If
                If Val(S(0)) = 5902 Then
                    S(4) = S(0) & "  " & "モルタル+石膏ボード(準耐力)"
                End If
                If Val(S(0)) = 5903 Then
                    S(4) = S(0) & "  " & "石膏ボード(準耐力)+石膏ボード(準耐力)"
                End If
                If Val(S(0)) = 5904 Then
                    S(4) = S(0) & "  " & "モルタル+モルタル"
                End If
                Combo壁パラＩＤ.Items.Add(S(4))
                Combo準壁パラＩＤ.Items.Add(S(4))
                Combo有開口壁パラＩＤ.Items.Add(S(4))
            ElseIf S(1) = "6" Then
                Combo筋かいパラＩＤ.Items.Add(S(3))
            ElseIf Val(S(0)) > 4000 And Val(S(0)) < 4200 Then
                If ParmRead = 2 Or ParmRead = 3 Or ParmRead = 4 Then '4002：特殊壁用
                    If Val(S(0)) = 4002 Then
                        Combo床パラＩＤ.Items.Add(S(3))
                    End If
                End If
                Combo制震壁パラＩＤ.Items.Add(S(3))
            End If
        Next


    End Sub

End Class
