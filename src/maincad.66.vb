' Methods of the main form that bind the program to one PC and handle several settings screens.
' PasswordSakusei1 turns the current day and time into an 8-digit code. It keeps that code in
' Time_PASSWORD(0) and (3) and writes it, split into prefixed fragments, to the application
' settings and to a registry subkey. PasswordCHK4 decodes the entered key PASSWORD1, rebuilds the
' same kind of 8-digit code from it and compares the result with both stored copies to set
' PTypeChk. It clears both stores and the in-memory copies when those copies disagree. The rest
' are event handlers for the storey count, the unit-weight class and the data folder.
Imports Microsoft.Win32
Imports VB = Microsoft.VisualBasic

Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    ' ********************************************************************************
    '　処理概要：プロテクト制御
    ' ********************************************************************************
    Private Sub PasswordCHK4()
        Dim II As Integer
        Dim PASSWORD_ASC2 As Object
        Dim TIME_PASSWORD1 As Object
        Dim LEFT_PASS_WORD As String
        Dim DUMMY_PASSWORD As Object
        Dim RegKey As Microsoft.Win32.RegistryKey

        '特定ＰＣチェックイメージ
        If Str(Time_PASSWORD(0)) <> Str(Time_PASSWORD(3)) Then
            ' The two in-memory copies are written together by PasswordSakusei1, so any difference
            ' between them resets the key state completely before the entered key is examined.
            MessageBox.Show("特定ＰＣ解除キーの照合で、" & vbCr & _
                            "不具合が生じました。" & vbCr & vbCr & _
                            "不適当な操作が行われた" & vbCr & _
                            "可能性があります。" & vbCr & vbCr & _
                            "特定ＰＣ請求キーを変更します。", _
                            "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)

            '特定ＰＣ解除クリア
            Time_PASSWORD(0) = ""
            Time_PASSWORD(3) = ""
            PASSWORD1 = ""
            ' Each Ktsc key is blanked here, matching the pairs that PasswordSakusei1 fills
            ' (01/06, 02/05, 03/08, 04/07), together with the stored user key.
            SaveSetting(RG1REED, "Settei", "Ktsc01", "")
            SaveSetting(RG1REED, "Settei", "Ktsc06", "")
            SaveSetting(RG1REED, "Settei", "Ktsc02", "")
            SaveSetting(RG1REED, "Settei", "Ktsc05", "")
            SaveSetting(RG1REED, "Settei", "Ktsc03", "")
            SaveSetting(RG1REED, "Settei", "Ktsc08", "")
            SaveSetting(RG1REED, "Settei", "Ktsc04", "")
            SaveSetting(RG1REED, "Settei", "Ktsc07", "")
            SaveSetting(RG1REED, "User", "Password1", "")

            ' The same fragments are mirrored under the current user's registry subkey named by
            ' abeTvPw, so both stores must be cleared together.
            RegKey = Registry.CurrentUser
            RegKey = RegKey.CreateSubKey(abeTvPw)
            RegKey.SetValue("ProNo01", "")
            RegKey.SetValue("ProNo06", "")
            RegKey.SetValue("ProNo02", "")
            RegKey.SetValue("ProNo05", "")
            RegKey.SetValue("ProNo03", "")
            RegKey.SetValue("ProNo08", "")
            RegKey.SetValue("ProNo04", "")
            RegKey.SetValue("ProNo07", "")
        End If

        ' These reset values matter below: when the suffix branch is skipped, the dash-stripping
        ' loop starts from an empty TIME_PASSWORD1.
        TIME_PASSWORD1 = ""
        PASSWORD_ASC2 = ""
        DUMMY_PASSWORD = ""

        '特定ＰＣのチェックをする
        If VB.Left(PASSWORD1, 5) <> abcTvPw Then
            ' A key without the expected 5-character prefix or 3-character suffix leaves PTypeChk
            ' exactly as it was.
            Exit Sub
        End If
        If VB.Right(PASSWORD1, 3) <> abdTvPw Then
            Exit Sub
        End If

        '前の５桁と後の桁をカットする
        PASSWORD_ASC2 = Mid(PASSWORD1, 6)
        ' Because PASSWORD1 already ends with abdTvPw, this test holds for any key of 8 or more
        ' characters. InStr cuts at the first occurrence of abdTvPw, so the middle part ends
        ' wherever that text first appears.
        If VB.Right(PASSWORD_ASC2, 3) = abdTvPw Then
            If VB.Right(PASSWORD_ASC2, 3) = abdTvPw Then
                '自分を特定ＰＣへ合わせていれば
                TIME_PASSWORD1 = VB.Left(PASSWORD_ASC2, InStr(PASSWORD_ASC2, abdTvPw) - 1)
                PASSWORD_ASC2 = TIME_PASSWORD1
                TIME_PASSWORD1 = ""
            End If
        End If

        '区切り文字を取り除く
        For II = 1 To Len(PASSWORD_ASC2)
            ' Only dashes are dropped, so "48-50" becomes "4850"; every other character is kept.
            LEFT_PASS_WORD = Mid(PASSWORD_ASC2, II, 1)
            If LEFT_PASS_WORD <> "-" Then
                TIME_PASSWORD1 = TIME_PASSWORD1 + LEFT_PASS_WORD
            End If
        Next II
        PASSWORD_ASC2 = ""

        '２桁の数値を１文字へ置換する（２分の１にする)
        For II = 1 To Len(TIME_PASSWORD1) Step 2
            ' Each 2-character group is read as a decimal character code and converted with ChrW,
            ' e.g. "4850" gives ChrW(48) & ChrW(50) = "02". An odd trailing digit is used on its
            ' own.
            PASSWORD_ASC2 = PASSWORD_ASC2 + ChrW(Mid(TIME_PASSWORD1, II, 2))
        Next II
        ' The decoded text is read with Val and halved, e.g. "02" gives 2 / 2 = 1, giving "1". Str
        ' adds a leading space for non-negative numbers, and Trim removes it.
        PASSWORD_ASC2 = Trim(Str(Val(PASSWORD_ASC2) / 2))

        '特定ＰＣの確認ため桁を入れ替える
        DUMMY_PASSWORD = DUMMY_PASSWORD + Mid(PASSWORD_ASC2, 1, 2)
        ' The 2-digit groups are reordered as 1,3,4,2, e.g. "11223344" becomes "11334422".
        ' Positions past the end of a shorter string contribute nothing.
        DUMMY_PASSWORD = DUMMY_PASSWORD + Mid(PASSWORD_ASC2, 5, 2)
        DUMMY_PASSWORD = DUMMY_PASSWORD + Mid(PASSWORD_ASC2, 7, 2)
        DUMMY_PASSWORD = DUMMY_PASSWORD + Mid(PASSWORD_ASC2, 3, 2)

        '更新した時間とその時間を桁替しパスワードを生成
        If VB.Right(PASSWORD1, 3) = abdTvPw Then
            ' Subtracting TagWbb should give back the 8-digit day-and-time value that
            ' PasswordSakusei1 builds before scrambling.
            TIME_PASSWORD1 = Trim(Str(Val(DUMMY_PASSWORD) - TagWbb))
        End If

        ' 整数値が８桁未満の場合は０を足す
        If Len(TIME_PASSWORD1) < 8 Then
            ' Left padding to 8 digits keeps the pair positions below aligned, e.g. 1234567
            ' becomes "01234567".
            For II = 1 To 8 - Len(TIME_PASSWORD1)
                TIME_PASSWORD1 = "0" & TIME_PASSWORD1
            Next II
        End If

        '桁を入れ替える
        PASSWORD_ASC2 = ""
        ' These steps repeat PasswordSakusei1 exactly: pairs 1,4,3,2, then times 3, then pad to 8.
        ' So a correct key reproduces the stored Time_PASSWORD value.
        PASSWORD_ASC2 = PASSWORD_ASC2 + Mid(TIME_PASSWORD1, 1, 2)
        PASSWORD_ASC2 = PASSWORD_ASC2 + Mid(TIME_PASSWORD1, 7, 2)
        PASSWORD_ASC2 = PASSWORD_ASC2 + Mid(TIME_PASSWORD1, 5, 2)
        PASSWORD_ASC2 = PASSWORD_ASC2 + Mid(TIME_PASSWORD1, 3, 2)
        PASSWORD_ASC2 = Trim(Str(Val(PASSWORD_ASC2) * 3))

        ' 整数値が８桁未満の場合は０を足す
        If Len(PASSWORD_ASC2) < 8 Then
            For II = 1 To 8 - Len(PASSWORD_ASC2)
                PASSWORD_ASC2 = "0" & PASSWORD_ASC2
            Next II
        End If

        ' Both copies must equal the rebuilt code. A match gives PTypeChk = 10, because the suffix
        ' test always holds once this point is reached.
        If Str(PASSWORD_ASC2) = Str(Time_PASSWORD(0)) And _
           Str(PASSWORD_ASC2) = Str(Time_PASSWORD(3)) Then
            If VB.Right(PASSWORD1, 3) = abdTvPw Then
                'パスワード内部国番
                PTypeChk = 10
            End If
        Else
            ' Any mismatch gives PTypeChk = 1, whatever its earlier value.
            PTypeChk = 1
        End If

    End Sub

    ' ********************************************************************************
    '　処理概要：パスワード新規（PASSWORD）作成
    ' ********************************************************************************
    Private Sub PasswordSakusei1()
        Dim IX As Integer
        Dim RegKey As Microsoft.Win32.RegistryKey
        Dim DUMMY_PASSWORD As Object
        Dim TIMEHEN_PASSWORD As String
        Dim xTime_PASSWORD1 As Object
        Dim TIME_PASSWORD1 As Object
        Dim Guu_PASSWORD1 As Object
        Dim PASSWORD_ASC As Object

        '   　現在日付と時刻を取得します
        TIME_PASSWORD1 = VB.Left(Now, 10)

        ' 現在時刻データを文字に置き換えする。
        xTime_PASSWORD1 = Trim(Mid(Now, 11))
        ' Now is converted to text using the current culture. The first 10 characters are taken as
        ' the date, and the rest as the time with colons removed, e.g. "9:05:07" becomes "90507"
        ' and is padded to "090507".
        DUMMY_PASSWORD = ""
        For IX = 1 To Len(xTime_PASSWORD1)
            TIMEHEN_PASSWORD = Mid(xTime_PASSWORD1, IX, 1)
            If TIMEHEN_PASSWORD <> ":" Then
                DUMMY_PASSWORD = DUMMY_PASSWORD + TIMEHEN_PASSWORD
            End If
        Next IX

        ' 整数値が６桁未満の場合は０を足す
        If Len(DUMMY_PASSWORD) < 6 Then
            For IX = 1 To 6 - Len(DUMMY_PASSWORD)
                DUMMY_PASSWORD = "0" & DUMMY_PASSWORD
            Next IX
        End If
        ' The last two characters of the date part (the day, in a format such as yyyy/MM/dd)
        ' followed by the 6 time digits give 8 digits, e.g. "13090507".
        PASSWORD_ASC = VB.Right(TIME_PASSWORD1, 2) & DUMMY_PASSWORD

        '現在の時間を数値に置き換える
        xTime_PASSWORD1 = "" '桁ずらし用
        ' Pairs are taken as 1,4,3,2: "13090507" becomes "13070509", and times 3 gives 39211527.
        xTime_PASSWORD1 = xTime_PASSWORD1 + Mid(PASSWORD_ASC, 1, 2)
        xTime_PASSWORD1 = xTime_PASSWORD1 + Mid(PASSWORD_ASC, 7, 2)
        xTime_PASSWORD1 = xTime_PASSWORD1 + Mid(PASSWORD_ASC, 5, 2)
        xTime_PASSWORD1 = xTime_PASSWORD1 + Mid(PASSWORD_ASC, 3, 2)
        ' When the first pair is a day of at most 31, the reordered value is below 32000000, so
        ' the product stays under 96000000 and never exceeds 8 digits. Only the padding below can
        ' lengthen it.
        xTime_PASSWORD1 = Trim(Str(Val(xTime_PASSWORD1) * 3))
        ' 整数値が８桁未満の場合は０を足す
        If Len(xTime_PASSWORD1) < 8 Then
            For IX = 1 To 8 - Len(xTime_PASSWORD1)
                xTime_PASSWORD1 = "0" & xTime_PASSWORD1
            Next IX
        End If

        ' Both copies get the same code; PasswordCHK4 treats any later difference between them as
        ' tampering.
        Time_PASSWORD(0) = xTime_PASSWORD1
        Time_PASSWORD(3) = xTime_PASSWORD1

        ' Each fragment is a position digit, one 2-digit pair and a trailing "0", e.g. pair "39"
        ' gives "1390". Each fragment is stored under two keys (01/06, 02/05, 03/08, 04/07).
        Guu_PASSWORD1 = "1" & Mid(Time_PASSWORD(0), 1, 2) & "0"
        SaveSetting(RG1REED, "Settei", "Ktsc01", Guu_PASSWORD1)
        SaveSetting(RG1REED, "Settei", "Ktsc06", Guu_PASSWORD1)
        Guu_PASSWORD1 = "2" & Mid(Time_PASSWORD(0), 3, 2) & "0"
        SaveSetting(RG1REED, "Settei", "Ktsc02", Guu_PASSWORD1)
        SaveSetting(RG1REED, "Settei", "Ktsc05", Guu_PASSWORD1)
        Guu_PASSWORD1 = "3" & Mid(Time_PASSWORD(0), 5, 2) & "0"
        SaveSetting(RG1REED, "Settei", "Ktsc03", Guu_PASSWORD1)
        SaveSetting(RG1REED, "Settei", "Ktsc08", Guu_PASSWORD1)
        Guu_PASSWORD1 = "4" & Mid(Time_PASSWORD(0), 7, 2) & "0"
        SaveSetting(RG1REED, "Settei", "Ktsc04", Guu_PASSWORD1)
        SaveSetting(RG1REED, "Settei", "Ktsc07", Guu_PASSWORD1)

        ' CreateSubKey opens the subkey or creates it, so the first run needs no existing key. The
        ' same fragments go to ProNo01 through ProNo08 in the same pairing.
        RegKey = Registry.CurrentUser
        RegKey = RegKey.CreateSubKey(abeTvPw)
        Guu_PASSWORD1 = "1" & Mid(Time_PASSWORD(0), 1, 2) & "0"
        RegKey.SetValue("ProNo01", Guu_PASSWORD1)
        RegKey.SetValue("ProNo06", Guu_PASSWORD1)
        Guu_PASSWORD1 = "2" & Mid(Time_PASSWORD(0), 3, 2) & "0"
        RegKey.SetValue("ProNo02", Guu_PASSWORD1)
        RegKey.SetValue("ProNo05", Guu_PASSWORD1)
        Guu_PASSWORD1 = "3" & Mid(Time_PASSWORD(0), 5, 2) & "0"
        RegKey.SetValue("ProNo03", Guu_PASSWORD1)
        RegKey.SetValue("ProNo08", Guu_PASSWORD1)
        Guu_PASSWORD1 = "4" & Mid(Time_PASSWORD(0), 7, 2) & "0"
        RegKey.SetValue("ProNo04", Guu_PASSWORD1)
        RegKey.SetValue("ProNo07", Guu_PASSWORD1)

    End Sub

    ' ********************************************************************************
    '　処理要旨：建物の重量の設定（これで梁間と桁行の床面積での建物重量が求まります。）
    '    機能説明：地震力Ｑｂ（Ｑｆ）、地震力Ｘ（Ｙ）、保有水平耐力不足率 
    '    備    考：（梁間の一貫構造計算書4.3.（梁間）地震力　　20〜46行目
    '    　　名称：Radio階建_CheckedChanged
    ' ********************************************************************************
    Private Sub Radio階建_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Radio平家建.CheckedChanged, Radio２階建.CheckedChanged, Radio３階建.CheckedChanged
        ' Any change of storey count marks the input as changed.
        HozonCHK = True

        '詳細重量入力でボタン
        Groupバルコニー重量1.Visible = False
        ' All second- and third-level detail groups are hidden first, so each case only has to
        ' show the groups it needs.
        Group屋根重量2.Visible = False
        Group外壁重量2.Visible = False
        Group内壁重量2.Visible = False
        Group床重量2.Visible = False
        Groupバルコニー重量2.Visible = False
        Group屋根重量3.Visible = False
        Group外壁重量3.Visible = False
        Group内壁重量3.Visible = False
        Group床重量3.Visible = False

        ' Tag is read late-bound and compared as 1, 2 or 3. Any other tag value leaves only the
        ' hiding above.
        Select Case sender.tag
            Case 1                  ' 平屋建ての設定
                ' Kaidate is the storey count minus one (0, 1, 2).
                Kaidate = 0
                ToolStrip１階.Enabled = True
                ToolStrip２階.Enabled = False
                ToolStrip３階.Enabled = False

                Text２階高.Enabled = False
                Text３階高.Enabled = False
                Text２階建物重量.Enabled = False
                Text３階建物重量.Enabled = False

                '設定ダイヤログ
                Text１階建物重量.Text = ""
                ' All storey weights are cleared in every case, so values worked out for the old
                ' storey count are never kept.
                Text２階建物重量.Text = ""
                Text３階建物重量.Text = ""
                TextＲ階建物重量.Text = ""

                Text２階床面積.Enabled = False
                Text３階床面積.Enabled = False
                Text２階床面積.Text = ""
                Text３階床面積.Text = ""

                ' Group1 always holds the top storey. Lower storeys move to Group2 and Group3, so
                ' the captions are rewritten in each case.
                Group外壁重量1.Text = "１階外壁重量"
                Group内壁重量1.Text = "１階内壁重量"
                Group床重量1.Text = "１階床重量"

                '建物重量の高さ
                Panel詳細建物重量.Height = 474


            ' Unlike the single-storey case, the second-floor area keeps its text here; only the
            ' third-floor area is cleared.
            Case 2                  ' ２階建ての設定
                Kaidate = 1
                ToolStrip１階.Enabled = True
                ToolStrip２階.Enabled = True
                ToolStrip３階.Enabled = False

                Text２階高.Enabled = True
                Text３階高.Enabled = False
                Text２階建物重量.Enabled = True
                Text３階建物重量.Enabled = False

                '設定ダイヤログ
                Text１階建物重量.Text = ""
                Text２階建物重量.Text = ""
                Text３階建物重量.Text = ""
                TextＲ階建物重量.Text = ""

                Text２階床面積.Enabled = True
                Text３階床面積.Enabled = False
                Text３階床面積.Text = ""

                '詳細重量入力でボタン
                Group床重量1.Visible = True
                Groupバルコニー重量1.Visible = True
                Group屋根重量2.Visible = True
                Group外壁重量2.Visible = True
                Group内壁重量2.Visible = True
                Group床重量2.Visible = True

                ' The panel height grows by 468 for each added storey (474, 942, 1410) to fit the
                ' extra groups.
                Group外壁重量1.Text = "２階外壁重量"
                Group内壁重量1.Text = "２階内壁重量"
                Group床重量1.Text = "２階床重量"

                Groupバルコニー重量1.Text = "２階バルコニー重量"
                Group屋根重量2.Text = "１階屋根重量"
                Group外壁重量2.Text = "１階外壁重量"
                Group内壁重量2.Text = "１階内壁重量"
                Group床重量2.Text = "１階床重量"

                '建物重量の高さ
                Panel詳細建物重量.Height = 942


            ' Three storeys enable every floor-height, weight and area box, and show all detail
            ' groups.
            Case 3                  ' ３階建ての設定
                Kaidate = 2
                ToolStrip１階.Enabled = True
                ToolStrip２階.Enabled = True
                ToolStrip３階.Enabled = True

                Text２階高.Enabled = True
                Text３階高.Enabled = True
                Text２階建物重量.Enabled = True
                Text３階建物重量.Enabled = True

                Text２階床面積.Enabled = True
                Text３階床面積.Enabled = True

                '設定ダイヤログ
                Text１階建物重量.Text = ""
                Text２階建物重量.Text = ""
                Text３階建物重量.Text = ""
                TextＲ階建物重量.Text = ""

                '詳細重量入力でボタン
                Group床重量1.Visible = True
                Groupバルコニー重量1.Visible = True
                Group屋根重量2.Visible = True
                Group外壁重量2.Visible = True
                Group内壁重量2.Visible = True
                Group床重量2.Visible = True
                Groupバルコニー重量2.Visible = True
                Group屋根重量3.Visible = True
                Group外壁重量3.Visible = True
                Group内壁重量3.Visible = True
                Group床重量3.Visible = True

                Group外壁重量1.Text = "３階外壁重量"
                Group内壁重量1.Text = "３階内壁重量"
                Group床重量1.Text = "３階床重量"
                Groupバルコニー重量1.Text = "３階バルコニー重量"

                Group屋根重量2.Text = "２階屋根重量"
                Group外壁重量2.Text = "２階外壁重量"
                Group内壁重量2.Text = "２階内壁重量"
                Group床重量2.Text = "２階床重量"
                Groupバルコニー重量2.Text = "２階バルコニー重量"

                Group屋根重量3.Text = "１階屋根重量"
                Group外壁重量3.Text = "１階外壁重量"
                Group内壁重量3.Text = "１階内壁重量"
                Group床重量3.Text = "１階床重量"

                '建物重量の高さ
                Panel詳細建物重量.Height = 1410

        End Select


    End Sub

    ' ********************************************************************************
    '　処理要旨：建物の重量の設定（これで梁間と桁行の床面積での建物重量が求まります。）
    '    機能説明：地震力Ｑｂ（Ｑｆ）、地震力Ｘ（Ｙ）、保有水平耐力不足率 
    '    備    考：（梁間の一貫構造計算書4.3.（梁間）地震力　　20〜46行目
    '    　　名称：Radio軽い建物_CheckedChanged
    ' ********************************************************************************
    Private Sub Radio軽い建物_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Radio軽い建物.CheckedChanged, Radio重い建物.CheckedChanged, Radio非常に重い建物.CheckedChanged

        '荷重区分
        YaneSyurui = sender.tag

        '解析注意　ここで１２．１４０Ｄｎｍ　単位荷重としてください。
        If Radio軽い建物.Checked Then
            '屋根
            Text単位屋根.Text = Format(TaniJuryo(0, 0), "0.00")
            '外壁
            Text単位外壁.Text = Format(TaniJuryo(0, 1), "0.00")
            '内壁，帳壁
            Text単位内壁.Text = Format(TaniJuryo(0, 2), "0.00")
            '床仕上げ
            Text単位床.Text = Format(TaniJuryo(0, 3), "0.00")
            '積載荷重
            Text単位積載.Text = Format(TaniJuryo(0, 4), "0.00")

        ElseIf Radio重い建物.Checked Then
            ' The row of TaniJuryo is the weight class (0 light, 1 heavy, 2 very heavy). Columns 0
            ' to 4 are roof, exterior wall, interior wall, floor finish and live load, shown to
            ' two decimals.
            Text単位屋根.Text = Format(TaniJuryo(1, 0), "0.00")
            Text単位外壁.Text = Format(TaniJuryo(1, 1), "0.00")
            Text単位内壁.Text = Format(TaniJuryo(1, 2), "0.00")
            Text単位床.Text = Format(TaniJuryo(1, 3), "0.00")
            Text単位積載.Text = Format(TaniJuryo(1, 4), "0.00")

        ElseIf Radio非常に重い建物.Checked Then
            Text単位屋根.Text = Format(TaniJuryo(2, 0), "0.00")
            Text単位外壁.Text = Format(TaniJuryo(2, 1), "0.00")
            Text単位内壁.Text = Format(TaniJuryo(2, 2), "0.00")
            Text単位床.Text = Format(TaniJuryo(2, 3), "0.00")
            Text単位積載.Text = Format(TaniJuryo(2, 4), "0.00")
        End If
        ' Building weights depend on these unit weights, so they are cleared and must be worked
        ' out again.
        Text１階建物重量.Text = ""
        Text２階建物重量.Text = ""
        Text３階建物重量.Text = ""
        TextＲ階建物重量.Text = ""
    End Sub

    ' ********************************************************************************
    '　処理概要：デフォルトフォルダ
    ' ********************************************************************************
    Private Sub フォルダ変更ToolStripMenuItem_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles フォルダ変更ToolStripMenuItem.MouseEnter
        '退避フォルダ
        If TaihiDRIVE = "" Then
            退避フォルダToolStripMenuItem.Enabled = False
        Else
            退避フォルダToolStripMenuItem.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Data folder handling swaps between the current folder DATADRIVE, the base folder KihonFolder
    ''' and the spare folder TaihiDRIVE. The spare folder menu item is enabled only when TaihiDRIVE
    ''' is non-empty.
    ''' </summary>
    Private Sub デフォルトフォルダToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles デフォルトフォルダToolStripMenuItem.Click
        'デフォルトフォルダ
        Dim KrihonFolder1 As String = ""
        Dim DATADRIVEsaki1 As String = ""

        ' The base folder is passed through the dialog's InitialDirectory and read back, and that
        ' value is used for every comparison below.
        OpenFileDialog1.InitialDirectory = KihonFolder
        KrihonFolder1 = OpenFileDialog1.InitialDirectory

        ' When the data folder is already the base folder, only a notice is shown and no folder
        ' changes.
        If DATADRIVE = KrihonFolder1 Then
            MessageBox.Show("現在のフォルダが、" & vbCr & _
                            "DATAの「開く・保存」に使用する" & vbCr & _
                            "デフォルトフォルダ：ライブラリ＞ドキュメント＞倒壊解析ConvW" & vbCr & _
                            "です。", _
                            "フォルダ確認", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            If MessageBox.Show("DATAの「開く・保存」に使用する" & vbCr & _
                               "現在のフォルダ" & vbCr & _
                               DATADRIVE & vbCr & vbCr & _
                               "デフォルトフォルダ：ライブラリ＞ドキュメント＞倒壊解析ConvW" & vbCr & _
                               KrihonFolder1 & vbCr & vbCr & _
                               "退避フォルダ" & vbCr & _
                               TaihiDRIVE & vbCr & vbCr & _
                               "デフォルトフォルダに設定します。" & vbCr & vbCr & _
                               "よろしいですか？", "確認", _
                           MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then

                ' When the current folder is already the spare folder, it is replaced without
                ' asking, so the spare value is not overwritten by itself.
                If DATADRIVE = TaihiDRIVE Then
                    DATADRIVE = KrihonFolder1
                Else
                    If MessageBox.Show("現在のフォルダを、退避フォルダに設定します。" & vbCr & vbCr & _
                                       "よろしいですか？", "確認", _
                                   MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then
                        ' On Yes the old current folder becomes the spare folder. On No the switch
                        ' happens and the spare folder is left unchanged.
                        DATADRIVEsaki1 = DATADRIVE
                        DATADRIVE = KrihonFolder1
                        TaihiDRIVE = DATADRIVEsaki1
                    Else
                        DATADRIVE = KrihonFolder1
                    End If

                End If
            End If
        End If
        ' These last steps run on every path, including when the user declines, so FileChk is set
        ' to 1 and 読込操作 is called even when no folder changed.
        FileChk = 1
        Call 読込操作()

        HozonTime = 0       '入力するとHozonTime = 1
        Panel設計概要.Select()

    End Sub

End Class
