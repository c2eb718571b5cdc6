' Switches the data folder between DATADRIVE and TaihiDRIVE and reloads, copies DATADRIVE to the
' clipboard, rebuilds fields stored as two-digit character codes, builds Time_PASSWORD entries
' from stored settings and registry values and checks PASSWORD1 against them, fills
' RG1REED–RG3REED from Base64 text, and deletes one numbered undo file. All state is shared
' through form-level fields rather than parameters. Pswkakunin and Pswkakunin1 pass
' RG1REED–RG3REED to GetSetting, so they read whatever WorAqp or VsmTkb last stored there.
' PasswordCHK10 compares against abcTvPw, abdTvPw and TagWbb, which Pswhenkan rebuilds in place.
Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Every path ends at label P2, which sets FileChk to 1, calls 読込操作 and clears HozonTime, so
    ''' the data is reloaded even when the user cancels or no folder changes.
    ''' </summary>
    Private Sub 退避フォルダToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 退避フォルダToolStripMenuItem.Click
        Dim strCulDrv, strNewDRV As String
        strCulDrv = ""
        strNewDRV = ""

        OpenFileDialog1.InitialDirectory = KihonFolder

        ' strCulDrv is the default folder KihonFolder, read back through the dialog's
        ' InitialDirectory; later it tells whether DATADRIVE is the default.
        strCulDrv = OpenFileDialog1.InitialDirectory
        ' Already working in the TaihiDRIVE folder, so there is nothing to switch; the user is
        ' informed and the reload still runs.
        If DATADRIVE = TaihiDRIVE Then
            MessageBox.Show("現在のフォルダが、" & vbCr &
                            "DATAの「開く・保存」に使用する" & vbCr &
                            "退避フォルダ" & vbCr & TaihiDRIVE & vbCr & "です。",
                            "フォルダ確認",
                            MessageBoxButtons.OK, MessageBoxIcon.Information)
            GoTo P2
        End If

        ' An empty TaihiDRIVE leaves nothing to switch to.
        If TaihiDRIVE = "" Then
            MessageBox.Show("退避フォルダが設定されていません。",
                            "確認",
                            MessageBoxButtons.OK, MessageBoxIcon.Information)
            GoTo P2
        End If

        ' Any answer other than Yes skips the switch.
        If MessageBox.Show("DATAの「開く・保存」に使用する" & vbCr &
                           "現在のフォルダ" & vbCr & DATADRIVE & vbCr & vbCr &
                           "デフォルトフォルダ：ライブラリ＞ドキュメント＞倒壊解析ConvW" & vbCr & strCulDrv & vbCr & vbCr &
                           "退避フォルダ" & vbCr &
                           TaihiDRIVE & vbCr & vbCr & "退避フォルダに設定します。" & vbCr & vbCr &
                           "よろしいですか？", "確認",
                           MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) <> DialogResult.Yes Then
            GoTo P2
        End If

        ' Leaving the default folder is one-way: DATADRIVE moves to TaihiDRIVE and TaihiDRIVE is
        ' kept, so the default folder never becomes the new TaihiDRIVE.
        If DATADRIVE = strCulDrv Then
            DATADRIVE = TaihiDRIVE
            GoTo P2
        End If

        ' From a non-default folder, Yes swaps the two so the folder being left becomes
        ' TaihiDRIVE; No moves to TaihiDRIVE and keeps it. Example: DATADRIVE=A, TaihiDRIVE=B; Yes
        ' gives DATADRIVE=B, TaihiDRIVE=A.
        If MessageBox.Show("現在のフォルダを、退避フォルダに設定します。" & vbCr & vbCr &
                           "よろしいですか？", "確認",
                           MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = DialogResult.Yes Then
            ' strNewDRV holds the old DATADRIVE so it survives the overwrite on the next line.
            strNewDRV = DATADRIVE
            DATADRIVE = TaihiDRIVE
            TaihiDRIVE = strNewDRV
        Else
            DATADRIVE = TaihiDRIVE
        End If
P2:

        FileChk = 1
        読込操作()
        HozonTime = 0
        ' Focus returns to Panel設計概要 after the reload.
        Panel設計概要.Select()

    End Sub

    ''' <summary>
    ''' Copies only when DATADRIVE is non-empty and the user answers Yes; passing True to
    ''' SetDataObject keeps the text on the clipboard after the application exits.
    ''' </summary>
    Private Sub フォルダクリップToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles フォルダクリップToolStripMenuItem.Click

        If DATADRIVE <> "" Then
            If MessageBox.Show("現在のＤＡＴＡ保存位置を、" & vbCr &
                               "クリップボードへコピーします。" & vbCr & vbCr &
                               "よろしいですか？" & vbCr & vbCr &
                               "エクスプローラの上段に右クリックで貼付て、" & vbCr &
                               "Enterキーで、場所が表示できます。", "確認",
                               MessageBoxButtons.YesNo, MessageBoxIcon.Information,
                               MessageBoxDefaultButton.Button1) = vbYes Then

                ' クリップボードにコピーする
                Clipboard.SetDataObject(DATADRIVE, True)

            End If
        End If

    End Sub

    ''' <summary>
    ''' Each of the three fields holds decimal character codes, two digits per character; the loops
    ''' take two digits at a time and ChrW turns the number into a character, e.g. "6566" becomes
    ''' "AB". Fields are replaced in place, so a second call would treat the already decoded
    ''' characters as digit pairs.
    ''' </summary>
    Private Sub Pswhenkan()

        Dim ido As Integer
        Dim strRNO As String

        strRNO = abcTvPw
        abcTvPw = ""
        For ido = 1 To Len(strRNO) Step 2
            abcTvPw = abcTvPw & ChrW(Mid(strRNO, ido, 2))
        Next ido

        strRNO = abdTvPw
        abdTvPw = ""
        For ido = 1 To Len(strRNO) Step 2
            abdTvPw = abdTvPw & ChrW(Mid(strRNO, ido, 2))
        Next ido

        strRNO = TagWbc
        TagWbc = ""
        For ido = 1 To Len(strRNO) Step 2
            TagWbc = TagWbc & ChrW(Mid(strRNO, ido, 2))
        Next ido
        ' TagWbb becomes the numeric value of the decoded TagWbc; Val gives 0 when the text does
        ' not start with a number.
        TagWbb = Val(TagWbc)

    End Sub

    ''' <summary>
    ''' Time_PASSWORD(0) comes from settings Ktsc01–Ktsc04 and Time_PASSWORD(3) from values
    ''' ProNo01–ProNo04 under the HKCU subkey abeTvPw. A value counts only when exactly four
    ''' characters long, and then its middle two characters are appended, e.g. "x12y" adds "12",
    ''' giving at most eight characters.
    ''' </summary>
    Private Sub Pswkakunin()
        Dim ido As Integer
        Dim regkey As Microsoft.Win32.RegistryKey
        Dim strTP As String

        PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED, "")
        Time_PASSWORD(0) = ""

        strTP = GetSetting(RG1REED, "Settei", "Ktsc01", "")
        If Len(strTP) = 4 Then
            Time_PASSWORD(0) = Mid(strTP, 2, 2)
        End If
        strTP = GetSetting(RG1REED, "Settei", "Ktsc02", "")
        If Len(strTP) = 4 Then
            Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(strTP, 2, 2)
        End If
        strTP = GetSetting(RG1REED, "Settei", "Ktsc03", "")
        If Len(strTP) = 4 Then
            Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(strTP, 2, 2)
        End If
        strTP = GetSetting(RG1REED, "Settei", "Ktsc04", "")
        If Len(strTP) = 4 Then
            Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(strTP, 2, 2)
        End If

        Time_PASSWORD(3) = ""
        regkey = Microsoft.Win32.Registry.CurrentUser
        ' OpenSubKey returns Nothing for a missing subkey, leaving Time_PASSWORD(3) empty; a
        ' missing value gives an empty string from CStr and fails the length test.
        regkey = regkey.OpenSubKey(abeTvPw)
        If regkey IsNot Nothing Then
            strTP = CStr(regkey.GetValue("ProNo01"))
            If Len(strTP) = 4 Then
                Time_PASSWORD(3) = Mid(strTP, 2, 2)
            End If
            strTP = CStr(regkey.GetValue("ProNo02"))
            If Len(strTP) = 4 Then
                Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(strTP, 2, 2)
            End If
            strTP = CStr(regkey.GetValue("ProNo03"))
            If Len(strTP) = 4 Then
                Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(strTP, 2, 2)
            End If
            strTP = CStr(regkey.GetValue("ProNo04"))
            If Len(strTP) = 4 Then
                Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(strTP, 2, 2)
            End If
        End If

        ' When none of the four settings qualified, PasswordSakusei1 is called before
        ' Time_PASSWORD(1) is built from Time_PASSWORD(0).
        If Time_PASSWORD(0) = "" Then
            PasswordSakusei1()
        End If

        ' Time_PASSWORD(1) lists each character's code in decimal, with a hyphen after the 2nd,
        ' 4th and 6th characters, wrapped in "KTCW-" and "-P". Example: "12345678" gives
        ' "KTCW-4950-5152-5354-5556-P".
        Time_PASSWORD(1) = ""
        For ido = 1 To Len(Time_PASSWORD(0))
            Time_PASSWORD(1) = Time_PASSWORD(1) + Trim(Str(AscW(Mid(Time_PASSWORD(0), ido, 1))))
            If ido = 2 Or ido = 4 Or ido = 6 Then
                Time_PASSWORD(1) = Time_PASSWORD(1) + "-"
            End If
        Next ido
        Time_PASSWORD(1) = "KTCW-" & Time_PASSWORD(1) & "-P"

        ' PTypeChk starts at 1 and stays there when PASSWORD1 is empty, since the check runs only
        ' for a non-empty value.
        PTypeChk = 1
        If PASSWORD1 <> "" Then
            PasswordCHK4()
        End If
    End Sub

    ''' <summary>
    ''' Same steps as Pswkakunin, except that the final check is PasswordCHK10.
    ''' </summary>
    Private Sub Pswkakunin1()
        Dim ido As Integer
        Dim regkey As Microsoft.Win32.RegistryKey
        Dim strTP As String

        PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED, "")
        Time_PASSWORD(0) = ""

        strTP = GetSetting(RG1REED, "Settei", "Ktsc01", "")
        If Len(strTP) = 4 Then
            Time_PASSWORD(0) = Mid(strTP, 2, 2)
        End If
        strTP = GetSetting(RG1REED, "Settei", "Ktsc02", "")
        If Len(strTP) = 4 Then
            Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(strTP, 2, 2)
        End If
        strTP = GetSetting(RG1REED, "Settei", "Ktsc03", "")
        If Len(strTP) = 4 Then
            Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(strTP, 2, 2)
        End If
        strTP = GetSetting(RG1REED, "Settei", "Ktsc04", "")
        If Len(strTP) = 4 Then
            Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(strTP, 2, 2)
        End If

        Time_PASSWORD(3) = ""
        regkey = Microsoft.Win32.Registry.CurrentUser
        regkey = regkey.OpenSubKey(abeTvPw)
        If regkey IsNot Nothing Then
            strTP = CStr(regkey.GetValue("ProNo01"))
            If Len(strTP) = 4 Then
                Time_PASSWORD(3) = Mid(strTP, 2, 2)
            End If
            strTP = CStr(regkey.GetValue("ProNo02"))
            If Len(strTP) = 4 Then
                Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(strTP, 2, 2)
            End If
            strTP = CStr(regkey.GetValue("ProNo03"))
            If Len(strTP) = 4 Then
                Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(strTP, 2, 2)
            End If
            strTP = CStr(regkey.GetValue("ProNo04"))
            If Len(strTP) = 4 Then
                Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(strTP, 2, 2)
            End If
        End If

        If Time_PASSWORD(0) = "" Then
            PasswordSakusei1()
        End If

        Time_PASSWORD(1) = ""
        For ido = 1 To Len(Time_PASSWORD(0))
            Time_PASSWORD(1) = Time_PASSWORD(1) + Trim(Str(AscW(Mid(Time_PASSWORD(0), ido, 1))))
            If ido = 2 Or ido = 4 Or ido = 6 Then
                Time_PASSWORD(1) = Time_PASSWORD(1) + "-"
            End If
        Next ido
        Time_PASSWORD(1) = "KTCW-" & Time_PASSWORD(1) & "-P"

        PTypeChk = 1
        If PASSWORD1 <> "" Then
            PasswordCHK10()
        End If
    End Sub

    ''' <summary>
    ''' PASSWORD1 must start with abcTvPw and end with abdTvPw; otherwise the method returns at once
    ''' and PTypeChk keeps the value set by the caller.
    ''' </summary>
    Private Sub PasswordCHK10()
        Dim ido As Integer
        Dim strWk As Object = ""
        Dim strPw As Object = ""
        Dim strNo As Object = ""
        Dim strMoji As String

        If Strings.Left(PASSWORD1, 5) <> abcTvPw Then
            Exit Sub
        End If
        If Strings.Right(PASSWORD1, 3) <> abdTvPw Then
            Exit Sub
        End If

        ' Drops the first five characters, then cuts the text at the first occurrence of abdTvPw
        ' to remove the trailer.
        strPw = Mid(PASSWORD1, 6)
        If Strings.Right(strPw, 3) = abdTvPw AndAlso Strings.Right(strPw, 3) = abdTvPw Then
            strWk = Strings.Left(strPw, InStr(strPw, abdTvPw) - 1)
            strPw = strWk
            strWk = ""
        End If

        ' Hyphens are removed so only the digit pairs remain for decoding.
        For ido = 1 To Len(strPw)
            strMoji = Mid(strPw, ido, 1)
            If strMoji <> "-" Then
                strWk = strWk + strMoji
            End If
        Next ido

        strPw = ""
        ' Digit pairs become characters as in Pswhenkan.
        For ido = 1 To Len(strWk) Step 2
            strPw = strPw + ChrW(Mid(strWk, ido, 2))
        Next ido

        ' The value is halved and its two-digit groups reordered 1,3,4,2 by position. Example:
        ' "12345678" gives "12"&"56"&"78"&"34" = "12567834".
        strPw = Trim(Str(Val(strPw) / 2))
        strNo = strNo + Mid(strPw, 1, 2)
        strNo = strNo + Mid(strPw, 5, 2)
        strNo = strNo + Mid(strPw, 7, 2)
        strNo = strNo + Mid(strPw, 3, 2)

        If Strings.Right(PASSWORD1, 3) = abdTvPw Then
            ' TagWbb is subtracted from the reordered number; the suffix test always passes here
            ' because of the check at the top.
            strWk = Trim(Str(Val(strNo) - TagWbb))
        End If

        ' Left-pads with zeros to eight digits so the fixed positions below stay valid.
        If Len(strWk) < 8 Then
            For ido = 1 To 8 - Len(strWk)
                strWk = "0" & strWk
            Next ido
        End If

        ' Groups are reordered 1,4,3,2 and the result tripled, e.g. "00123456" gives "00563412"
        ' before multiplying; it is then padded to eight digits again.
        strPw = ""
        strPw = strPw + Mid(strWk, 1, 2)
        strPw = strPw + Mid(strWk, 7, 2)
        strPw = strPw + Mid(strWk, 5, 2)
        strPw = strPw + Mid(strWk, 3, 2)
        strPw = Trim(Str(Val(strPw) * 3))

        If Len(strPw) < 8 Then
            For ido = 1 To 8 - Len(strPw)
                strPw = "0" & strPw
            Next ido
        End If

        ' PTypeChk becomes 10 only when the result matches both the settings-derived
        ' Time_PASSWORD(0) and the registry-derived Time_PASSWORD(3); a mismatch with either sets
        ' 1.
        If Str(strPw) = Str(Time_PASSWORD(0)) And Str(strPw) = Str(Time_PASSWORD(3)) Then
            If Strings.Right(PASSWORD1, 3) = abdTvPw Then
                PTypeChk = 10
            End If
        Else
            PTypeChk = 1
        End If
    End Sub

    ''' <summary>
    ''' Decodes three Base64 literals to UTF-8 text in RG1REED–RG3REED, which Pswkakunin and
    ''' Pswkakunin1 pass to GetSetting as application, section and key when reading PASSWORD1.
    ''' </summary>
    Private Sub WorAqp()
        RG1REED = "VENWNW5ldA=="
        RG2REED = "VXNlcg=="
        RG3REED = "UGFzc3dvcmQx"
        Dim stc1 As Byte() = System.Convert.FromBase64String(RG1REED)
        RG1REED = System.Text.Encoding.UTF8.GetString(stc1)
        stc1 = System.Convert.FromBase64String(RG2REED)
        RG2REED = System.Text.Encoding.UTF8.GetString(stc1)
        stc1 = System.Convert.FromBase64String(RG3REED)
        RG3REED = System.Text.Encoding.UTF8.GetString(stc1)
    End Sub

    ''' <summary>
    ''' Overwrites the same three fields from different Base64 literals, so whichever of this and
    ''' WorAqp ran last decides the values GetSetting receives.
    ''' </summary>
    Private Sub VsmTkb()
        RG1REED = "VGFpQ2hrNQ=="
        RG2REED = "UHNXb3Jk"
        RG3REED = "TW9qaXJldHU="
        Dim stc1 As Byte() = System.Convert.FromBase64String(RG1REED)
        RG1REED = System.Text.Encoding.UTF8.GetString(stc1)
        stc1 = System.Convert.FromBase64String(RG2REED)
        RG2REED = System.Text.Encoding.UTF8.GetString(stc1)
        stc1 = System.Convert.FromBase64String(RG3REED)
        RG3REED = System.Text.Encoding.UTF8.GetString(stc1)
    End Sub

    ''' <summary>
    ''' Deletes KTconWUndoN.DAT in TempPath where N is KidoPCdaiTotalNo, e.g. 3 gives
    ''' KTconWUndo3.DAT; only 1 to 10 are handled and other values delete nothing. Dir is used to
    ''' check that the file exists before deleting.
    ''' </summary>
    Private Sub TempCad削除()
        If KidoPCdaiTotalNo = 1 Then
            If Dir(TempPath & "KTconWUndo1.DAT", FileAttribute.Normal) <> "" Then
                System.IO.File.Delete(TempPath & "KTconWUndo1.DAT")
            End If

        ElseIf KidoPCdaiTotalNo = 2 Then
            If Dir(TempPath & "KTconWUndo2.DAT", FileAttribute.Normal) <> "" Then
                System.IO.File.Delete(TempPath & "KTconWUndo2.DAT")
            End If

        ElseIf KidoPCdaiTotalNo = 3 Then
            If Dir(TempPath & "KTconWUndo3.DAT", FileAttribute.Normal) <> "" Then
                System.IO.File.Delete(TempPath & "KTconWUndo3.DAT")
            End If

        ElseIf KidoPCdaiTotalNo = 4 Then
            If Dir(TempPath & "KTconWUndo4.DAT", FileAttribute.Normal) <> "" Then
                System.IO.File.Delete(TempPath & "KTconWUndo4.DAT")
            End If

        ElseIf KidoPCdaiTotalNo = 5 Then
            If Dir(TempPath & "KTconWUndo5.DAT", FileAttribute.Normal) <> "" Then
                System.IO.File.Delete(TempPath & "KTconWUndo5.DAT")
            End If

        ElseIf KidoPCdaiTotalNo = 6 Then
            If Dir(TempPath & "KTconWUndo6.DAT", FileAttribute.Normal) <> "" Then
                System.IO.File.Delete(TempPath & "KTconWUndo6.DAT")
            End If

        ElseIf KidoPCdaiTotalNo = 7 Then
            If Dir(TempPath & "KTconWUndo7.DAT", FileAttribute.Normal) <> "" Then
                System.IO.File.Delete(TempPath & "KTconWUndo7.DAT")
            End If

        ElseIf KidoPCdaiTotalNo = 8 Then
            If Dir(TempPath & "KTconWUndo8.DAT", FileAttribute.Normal) <> "" Then
                System.IO.File.Delete(TempPath & "KTconWUndo8.DAT")
            End If

        ElseIf KidoPCdaiTotalNo = 9 Then
            If Dir(TempPath & "KTconWUndo9.DAT", FileAttribute.Normal) <> "" Then
                System.IO.File.Delete(TempPath & "KTconWUndo9.DAT")
            End If

        ElseIf KidoPCdaiTotalNo = 10 Then
            If Dir(TempPath & "KTconWUndo10.DAT", FileAttribute.Normal) <> "" Then
                System.IO.File.Delete(TempPath & "KTconWUndo10.DAT")
            End If
        End If
    End Sub

End Class
