' Handles the form's open, folder-browse and save-as commands, each disabling menus and controls
' while a modal dialog is shown and restoring them afterwards. Load and save choose the dialog's
' initial folder from the last-used folder for the file kind selected by FileChk, falling back to
' KihonFolder and then My Documents. For .tkcn files a hidden sidecar file with the same base name
' and the extension "$tkc" records Hostname, date and time; if it is absent the file is claimed by
' writing one, otherwise 優先権 or 優先権2 and a comparison of Hostname with ZZ(0) decide whether to
' take over, open read-only, refuse or close. HAYAIMONOGATI and KanriPCname track whether the
' sidecar at KanriPCname belongs to this session, so it is deleted before a new claim. A
' successful load resets the view, clears data with FileNew, runs the format's reader, remembers
' the folder and rebuilds the history lists.
Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Opens a file of the kind chosen by FileChk after warning about unsaved data. It leaves by
    ''' one of three routes: returning early on cancel, jumping to gamengettei to restore the UI, or
    ''' closing the whole form through SyuuryouButton1.
    ''' </summary>
    Private Sub 読込操作()
        Dim shname As String
        Dim retpos As String
        Dim kaisu As Integer = 0
        Dim yen As Integer = 0
        Dim openret As DialogResult
        Dim folname As String = ""
        Dim selname As String = ""
        Dim ssname As String = ""
        Dim srep As String
        'ダイヤログを起動する

        srep = ""
        ' HozonCHK True means unsaved data. Button2 (No) is the default, so pressing Enter
        ' abandons the load.
        If HozonCHK = True Then
            If MessageBox.Show("保存されていないＤＡＴＡが有ります。" & vbCr & vbCr & "続けますか？", "確　認", _
            MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = _
                Windows.Forms.DialogResult.No Then
                '（「いいえ」が選択された時の処理）
                Exit Sub
            Else
                '（「はい」が選択された時の処理）
            End If
        End If
        ' These states are saved so a cancelled dialog can put them back. A successful load
        ' overwrites all three with False, so the restore then leaves the input panel, Edit menu
        ' and View menu disabled.
        Dim chkEnabled As Boolean = Panel入力状態.Enabled
        Dim chkHenshu As Boolean = 編集ToolStripMenuItem.Enabled
        Dim chkHyoji As Boolean = 表示ToolStripMenuItem.Enabled
        ファイルToolStripMenuItem.Enabled = False
        読込履歴ToolStripMenuItem.Enabled = False
        編集ToolStripMenuItem.Enabled = False
        表示ToolStripMenuItem.Enabled = False
        環境設定ToolStripMenuItem.Enabled = False
        ヘルプToolStripMenuItem.Enabled = False
        ' Lets the menu bar repaint in its disabled state before the modal dialog opens.
        Application.DoEvents()
        Panel入力状態.Enabled = False
        GroupBox1.Enabled = False
        GroupBox2.Enabled = False
        ToolStrip1.Enabled = False
        main_bord.Enabled = False
        TabControl1.Enabled = False
        OpenFileDialog1.Title = "開く"
        OpenFileDialog1.Multiselect = False
        OpenFileDialog1.AddExtension = True
        OpenFileDialog1.CheckFileExists = True
        OpenFileDialog1.ValidateNames = True
        ' FileChk 1 is .tkcn with DATADRIVE, 2 is wall-check files with KabeDRIVE, 3 is
        ' seismic-check files with TaishinDRIVE; any other value keeps the dialog's previous
        ' folder and filter. Each branch prefers the remembered folder if it is set and exists,
        ' then KihonFolder if it exists, then My Documents.
        If FileChk = 1 Then
            folname = KihonFolder
            If DATADRIVE = "" Then
                If System.IO.Directory.Exists(folname) Then
                    OpenFileDialog1.InitialDirectory = folname
                Else
                    OpenFileDialog1.InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyDocuments
                End If
            Else
                If System.IO.Directory.Exists(DATADRIVE) Then
                    OpenFileDialog1.InitialDirectory = DATADRIVE
                Else
                    If System.IO.Directory.Exists(folname) Then
                        OpenFileDialog1.InitialDirectory = folname
                    Else
                        OpenFileDialog1.InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyDocuments
                    End If
                End If
            End If
            OpenFileDialog1.Filter = _
                "倒壊解析ConvW用 (*.tkcn)|*.tkcn|すべてのﾌｧｲﾙ (*.*)|*.*"
            OpenFileDialog1.FileName = ""
        ElseIf FileChk = 2 Then
            folname = KihonFolder
            If KabeDRIVE = "" Then
                If System.IO.Directory.Exists(folname) Then
                    OpenFileDialog1.InitialDirectory = folname
                Else
                    OpenFileDialog1.InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyDocuments
                End If
            Else
                If System.IO.Directory.Exists(KabeDRIVE) Then
                    OpenFileDialog1.InitialDirectory = KabeDRIVE
                Else
                    If System.IO.Directory.Exists(folname) Then
                        OpenFileDialog1.InitialDirectory = folname
                    Else
                        OpenFileDialog1.InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyDocuments
                    End If
                End If
            End If
            ' Chr(59) is a semicolon, so one filter entry matches several extensions, e.g.
            ' "*.kkbw;*.kkbn;*.kkb".
            OpenFileDialog1.Filter = _
                 "壁Check用 (" & "*.kkbw" & Chr(59) & "*.kkbn" & Chr(59) & "*.kkb" & ")|*.kkbw" & Chr(59) & "*.kkbn" & Chr(59) & "*.kkb|すべてのﾌｧｲﾙ (*.*)|*.*"
            OpenFileDialog1.FileName = ""
        ElseIf FileChk = 3 Then
            folname = KihonFolder
            If TaishinDRIVE = "" Then
                If System.IO.Directory.Exists(folname) Then
                    OpenFileDialog1.InitialDirectory = folname
                Else
                    OpenFileDialog1.InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyDocuments
                End If
            Else
                If System.IO.Directory.Exists(TaishinDRIVE) Then
                    OpenFileDialog1.InitialDirectory = TaishinDRIVE
                Else
                    If System.IO.Directory.Exists(folname) Then
                        OpenFileDialog1.InitialDirectory = folname
                    Else
                        OpenFileDialog1.InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyDocuments
                    End If
                End If
            End If
            OpenFileDialog1.Filter = _
            "耐震Check用 (" & "*.ta5w" & Chr(59) & "*.ta3w" & Chr(59) & "*.ta5n" & Chr(59) & "*.ta3" & ")|*.ta5w" & _
              Chr(59) & "*.ta3w" & Chr(59) & "*.ta5n" & Chr(59) & "*.ta3|すべてのﾌｧｲﾙ (*.*)|*.*"
            OpenFileDialog1.FileName = ""

        End If
        openret = OpenFileDialog1.ShowDialog()
        If openret = Windows.Forms.DialogResult.OK Then
            ' Forward slashes are normalised so the separator-counting loop below sees every
            ' level.
            OpenFileDialog1.FileName = Replace(OpenFileDialog1.FileName, "/", "\")
            selname = OpenFileDialog1.FileName

            ' kaisu starts at 1 and rises once per backslash, so 11 separators reach 12 and the
            ' file is refused. Example: "C:\a\b.tkcn" has 2 separators and ends with kaisu 3.
            kaisu = 1
            Do
                If InStr(selname, "\") > 0 Then
                    yen = InStr(selname, "\")
                    selname = Mid(selname, yen + 1)
                    kaisu = kaisu + 1
                    If kaisu >= 12 Then
                        MessageBox.Show("フォルダの階層が深すぎて、読込できません。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        GoTo gamengettei
                    End If
                Else
                    Exit Do
                End If
            Loop

            ' Only .tkcn files use the lock sidecar. Dropping the last 4 characters keeps the dot:
            ' "D:\w\plan.tkcn" becomes "D:\w\plan.$tkc". Dir with vbHidden finds the hidden
            ' sidecar; an empty result means no lock exists.
            If LCase(Microsoft.VisualBasic.Right(OpenFileDialog1.FileName, 4)) = "tkcn" Then
                'データチェック
                YomikomiFileName = Microsoft.VisualBasic.Left(OpenFileDialog1.FileName, Len(OpenFileDialog1.FileName) - 4)
                YomikomiFileName = YomikomiFileName + "$tkc"
                ssname = Dir(YomikomiFileName, vbHidden)
                ' The timestamp is written into a new lock file and also kept in KIdoDate and
                ' KidoTime.
                Dim myDateTime As DateTime = DateTime.Now
                KIdoDate = myDateTime.ToLongDateString
                KidoTime = myDateTime.ToLongTimeString

                If ssname = "" Then
                    ' If this session already owns a lock for an earlier file, that sidecar is
                    ' reset to normal attributes and deleted before the new one is written, so a
                    ' session holds at most one lock.
                    If HAYAIMONOGATI = True Then
                        '元が早いモノを開いていたら
                        srep = Dir(KanriPCname, vbHidden)
                        If srep <> "" Then
                            SetAttr(KanriPCname, 0)
                            System.IO.File.Delete(KanriPCname)
                        End If
                    End If
                    ' The lock holds three lines (Hostname, long date, long time), written through
                    ' file number 1 and then hidden. Setting HAYAIMONOGATI marks this session as
                    ' the owner.
                    FileOpen(1, YomikomiFileName, OpenMode.Output)          ' ファイルをオープン
                    PrintLine(1, Hostname)
                    PrintLine(1, KIdoDate)
                    PrintLine(1, KidoTime)
                    FileClose(1)
                    SetAttr(YomikomiFileName, FileAttribute.Hidden)
                    HAYAIMONOGATI = True
                    KanriPCname = YomikomiFileName
                Else
                    ' A lock already exists. YusenkenChk is cleared before 優先権 runs; if it comes
                    ' back True the form closes without loading, otherwise Hostname is compared
                    ' with ZZ(0).
                    YusenkenChk = False
                    優先権()
                    If YusenkenChk = True Then
                        GoTo SyuuryouButton1
                    ElseIf Hostname = ZZ(0) Then
                        ' Same host: two confirmations, both defaulting to No, are needed. Forcing
                        ' the load runs 旧ロック解放 and takes ownership of the existing sidecar without
                        ' rewriting it.
                        If MessageBox.Show("既に、このＰＣで、開いています。" & vbCr & vbCr & _
                           "もし、先回不具合が有り、このＰＣで開いていない場合でも" & vbCr & _
                            "表示される場合は、強制的に読み込むことができます。" & vbCr & vbCr & _
                                    "読み込みしますか？" & vbCr, "確認", _
                            MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = _
                                Windows.Forms.DialogResult.Yes Then
                            '（「はい」が選択された時の処理）
                            If MessageBox.Show("選択したファイルを、強制的に読み込みますか？", "確認", _
                                      MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = _
                                       Windows.Forms.DialogResult.Yes Then
                                '（「はい」が選択された時の処理）
                                旧ロック解放()
                                HAYAIMONOGATI = True
                                KanriPCname = YomikomiFileName
                            Else
                                GoTo gamengettei
                            End If
                        Else
                            GoTo gamengettei
                        End If
                    Else
                        ' Another host: the default is Yes for a read-only open. HAYAIMONOGATI
                        ' False keeps this session from deleting that host's sidecar later, though
                        ' KanriPCname still points at it.
                        If MessageBox.Show("既に、" + ZZ(0) + "で、開いています。" & vbCr & vbCr & _
                       "読込専用で、開きますか？" & vbCr & vbCr & _
                       "そのままのファイル名では、保存はできません。" & vbCr & _
                       "「名前を付けて保存」から、保存はできます。", _
                    "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = _
                              Windows.Forms.DialogResult.Yes Then
                            '（「はい」が選択された時の処理）
                            旧ロック解放()
                            HAYAIMONOGATI = False
                            KanriPCname = YomikomiFileName
                        Else
                            GoTo gamengettei
                        End If
                    End If
                End If
            Else
                ' Other files are accepted by case-insensitive tests on their last 3 or 4
                ' characters, and the empty branches simply accept. Anything that matches none of
                ' them is rejected before any state changes.
                If LCase(Microsoft.VisualBasic.Right(OpenFileDialog1.FileName, 4)) = "kkbn" _
                                Or LCase(Microsoft.VisualBasic.Right(OpenFileDialog1.FileName, 3)) = "kkb" Then
                ElseIf LCase(Microsoft.VisualBasic.Right(OpenFileDialog1.FileName, 4)) = "kkbw" Then
                ElseIf LCase(Microsoft.VisualBasic.Right(OpenFileDialog1.FileName, 4)) = "ta5n" _
                                Or LCase(Microsoft.VisualBasic.Right(OpenFileDialog1.FileName, 3)) = "ta3" Then
                ElseIf LCase(Microsoft.VisualBasic.Right(OpenFileDialog1.FileName, 4)) = "ta5w" _
                     Or LCase(Microsoft.VisualBasic.Right(OpenFileDialog1.FileName, 4)) = "ta3w" Then
                Else
                    MessageBox.Show("選択したファイルは、読み込みできません。", "読込エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    GoTo gamengettei
                End If

                '旧のファイルがのこらないようにする
                If HAYAIMONOGATI = True Then
                    '元が早いモノを開いていたら
                    srep = Dir(KanriPCname, vbHidden)
                    ' These files carry no lock, so the lock this session still owns for a
                    ' previous .tkcn file is removed.
                    If srep <> "" Then
                        SetAttr(KanriPCname, 0)
                        System.IO.File.Delete(KanriPCname)
                    End If
                End If
                ' Lock tracking is cleared so no later step deletes or reuses a sidecar.
                HAYAIMONOGATI = False
                KanriPCname = ""
                YomikomiFileName = ""
            End If

            ' Zoom is derived from HyojunBairitu, e.g. 100 gives 100 × 0.005 + 0.023 = 0.523, and
            ' the view origin returns to 0,0.
            scaleFactor = HyojunBairitu * 0.005 + 0.023
            GentenX = 0
            GentenY = 0
            '概要設定リセット
            ToolStrip概要.Checked = False
            ToolStrip１階.Checked = False
            ToolStrip２階.Checked = False
            ToolStrip３階.Checked = False
            ToolStripＲ階.Checked = False
            ' FileNew clears the current data before the reader runs. The chk flags are forced
            ' False so the final restore keeps the input panel, Edit and View disabled.
            FileNew()
            chkEnabled = False : chkHenshu = False : chkHyoji = False

            FileName = ""
            ' The reader is chosen by the same extension tests used above, so every file that
            ' reached this point has one.
            If LCase(Microsoft.VisualBasic.Right(OpenFileDialog1.FileName, 4)) = "tkcn" Then
                data_read()
            ElseIf LCase(Microsoft.VisualBasic.Right(OpenFileDialog1.FileName, 4)) = "kkbn" _
                            Or LCase(Microsoft.VisualBasic.Right(OpenFileDialog1.FileName, 3)) = "kkb" Then
                Kabedata_read()
            ElseIf LCase(Microsoft.VisualBasic.Right(OpenFileDialog1.FileName, 4)) = "kkbw" Then
                壁倒壊解析_read()
            ElseIf LCase(Microsoft.VisualBasic.Right(OpenFileDialog1.FileName, 4)) = "ta5n" _
                            Or LCase(Microsoft.VisualBasic.Right(OpenFileDialog1.FileName, 3)) = "ta3" Then
                Taishindata_read()
            ElseIf LCase(Microsoft.VisualBasic.Right(OpenFileDialog1.FileName, 4)) = "ta5w" _
                 Or LCase(Microsoft.VisualBasic.Right(OpenFileDialog1.FileName, 4)) = "ta3w" Then
                耐震倒壊解析_read()
            End If
            'データドライブの設定
            'DATADRIVEの設定 
            retpos = ""
            ' retpos collects each folder segment with its trailing backslash and shname keeps the
            ' rest: "D:\w\plan.tkcn" gives "D:\w\" and "plan.tkcn". The depth check above allows
            ' at most 10 separators, so the limit of 11 is never hit and retpos holds the full
            ' folder.
            shname = OpenFileDialog1.FileName
            RirekiName = OpenFileDialog1.FileName
            kaisu = 0
            Do
                If InStr(shname, "\") > 0 Then
                    retpos = retpos + Microsoft.VisualBasic.Left(shname, InStr(shname, "\"))
                    shname = Mid(shname, InStr(shname, "\") + 1)
                    kaisu = kaisu + 1
                    If kaisu >= 11 Then
                        Exit Do
                    End If
                Else
                    Exit Do
                End If

            Loop
            ' The trailing backslash is dropped ("D:\w\" becomes "D:\w") and the result is stored
            ' as the remembered folder for this FileChk, which the next dialog opens in. FileName
            ' keeps only the bare name for the title bar.
            If FileChk = 1 Then
                DATADRIVE = Microsoft.VisualBasic.Left(retpos, Len(retpos) - 1)

                'データドライブの設定 
                FileName = shname
            ElseIf FileChk = 2 Then
                KabeDRIVE = Microsoft.VisualBasic.Left(retpos, Len(retpos) - 1)
                FileName = shname
            ElseIf FileChk = 3 Then
                TaishinDRIVE = Microsoft.VisualBasic.Left(retpos, Len(retpos) - 1)
                FileName = shname
            End If
            読込リスト作成()
            履歴リスト読込()
        Else
            ファイルToolStripMenuItem.Enabled = True
            ' Cancel path: the history menu returns only when KOJIFOLDACount is positive, and the
            ' input panel, Edit and View get their saved states back.
            If KOJIFOLDACount > 0 Then
                読込履歴ToolStripMenuItem.Enabled = True
            End If

            環境設定ToolStripMenuItem.Enabled = True
            ヘルプToolStripMenuItem.Enabled = True
            Application.DoEvents()
            GroupBox1.Enabled = True
            GroupBox2.Enabled = True
            ToolStrip1.Enabled = True
            main_bord.Enabled = True
            TabControl1.Enabled = True
            Panel入力状態.Enabled = chkEnabled
            編集ToolStripMenuItem.Enabled = chkHenshu
            表示ToolStripMenuItem.Enabled = chkHyoji

            Exit Sub
        End If
        ' Only a completed load reaches this point. The title becomes the fixed caption plus the
        ' bare file name.
        FileName2 = ""
        BukenName = ""
        Text = "倒壊解析Converter for wallstat"
        Text = Text & "　　" & FileName
' Shared restore point for success, refusal and depth errors. Focus moves to Panel設計概要.
gamengettei:
        ファイルToolStripMenuItem.Enabled = True
        If KOJIFOLDACount > 0 Then
            読込履歴ToolStripMenuItem.Enabled = True
        End If
        環境設定ToolStripMenuItem.Enabled = True
        ヘルプToolStripMenuItem.Enabled = True
        Application.DoEvents()
        GroupBox1.Enabled = True
        GroupBox2.Enabled = True
        ToolStrip1.Enabled = True
        main_bord.Enabled = True
        TabControl1.Enabled = True
        Panel入力状態.Enabled = chkEnabled
        編集ToolStripMenuItem.Enabled = chkHenshu
        表示ToolStripMenuItem.Enabled = chkHyoji
        Me.Panel設計概要.Focus()
        Exit Sub

' Reached only when 優先権 sets YusenkenChk; the form closes with its controls still disabled.
SyuuryouButton1:

        Me.Close()
    End Sub
    ''' <summary>
    ''' Shows an open dialog for browsing either the startup folder (SelectKabeNo 1) or KihonFolder
    ''' (SelectKabeNo 2). OK and Cancel both fall through to the same restore.
    ''' </summary>
    Private Sub 確認読込操作()
        Dim openret As DialogResult
        Dim chkEnabled As Boolean = False
        Dim srep As String
        srep = ""

        ファイルToolStripMenuItem.Enabled = False
        読込履歴ToolStripMenuItem.Enabled = False
        編集ToolStripMenuItem.Enabled = False
        表示ToolStripMenuItem.Enabled = False
        環境設定ToolStripMenuItem.Enabled = False
        ヘルプToolStripMenuItem.Enabled = False
        Application.DoEvents()
        ' Only the input panel's state is saved; the other controls are set straight back to
        ' enabled at the end.
        chkEnabled = Panel入力状態.Enabled
        Panel入力状態.Enabled = False
        GroupBox1.Enabled = False
        GroupBox2.Enabled = False
        ToolStrip1.Enabled = False
        main_bord.Enabled = False
        TabControl1.Enabled = False
        OpenFileDialog1.Multiselect = False
        OpenFileDialog1.AddExtension = True
        OpenFileDialog1.CheckFileExists = True
        OpenFileDialog1.ValidateNames = True
        ' The startup path is the default start folder; SelectKabeNo 2 replaces it. For other
        ' values the title and filter keep whatever they were last set to.
        OpenFileDialog1.InitialDirectory = Application.StartupPath


        If SelectKabeNo = 1 Then
            OpenFileDialog1.InitialDirectory = Application.StartupPath
            OpenFileDialog1.Title = "倒壊解析ConvW用フォルダ内確認"
            OpenFileDialog1.Filter = _
            "倒壊解析ConvW用起動ﾌｫﾙﾀﾞ|" & "*.*"
        ElseIf SelectKabeNo = 2 Then
            OpenFileDialog1.InitialDirectory = KihonFolder
            OpenFileDialog1.Title = "ﾃﾞﾌｫﾙﾄDATAﾌｫﾙﾀﾞ内確認"
            OpenFileDialog1.Filter = _
            "ﾃﾞﾌｫﾙﾄDATAﾌｫﾙﾀﾞ|" & "*.*"
        End If
        OpenFileDialog1.FileName = ""


        openret = OpenFileDialog1.ShowDialog()
        If openret = Windows.Forms.DialogResult.OK Then
        Else
            GoTo gamengettei
        End If
gamengettei:

        ファイルToolStripMenuItem.Enabled = True
        If KOJIFOLDACount > 0 Then
            読込履歴ToolStripMenuItem.Enabled = True
        End If
        ' Edit and View come back only while TabControl1 is hidden; otherwise they stay disabled.
        If TabControl1.Visible = False Then
            編集ToolStripMenuItem.Enabled = True
            表示ToolStripMenuItem.Enabled = True
        End If


        環境設定ToolStripMenuItem.Enabled = True
        ヘルプToolStripMenuItem.Enabled = True
        Application.DoEvents()
        Panel入力状態.Enabled = chkEnabled
        GroupBox1.Enabled = True
        GroupBox2.Enabled = True
        ToolStrip1.Enabled = True
        main_bord.Enabled = True
        TabControl1.Enabled = True
    End Sub
    ''' <summary>
    ''' Save-as. With JikuHyoji 0 the whole UI is disabled and the status strip hidden; with 4 only
    ''' the tab control is disabled. The restore at gamen undoes exactly the part that was disabled.
    ''' </summary>
    Private Sub 名前保存操作()
        Dim shname As String
        Dim retpos As String
        Dim kaisu As Integer = 0
        Dim yen As Integer = 0
        Dim openret As DialogResult
        Dim folname As String = ""
        Dim selname As String = ""
        Dim ssname As String = ""
        Dim srep As String
        'ダイヤログを起動する
        shname = ""
        retpos = ""
        srep = ""
        If JikuHyoji = 0 Then
            ファイルToolStripMenuItem.Enabled = False
            読込履歴ToolStripMenuItem.Enabled = False
            編集ToolStripMenuItem.Enabled = False
            表示ToolStripMenuItem.Enabled = False
            環境設定ToolStripMenuItem.Enabled = False
            ヘルプToolStripMenuItem.Enabled = False
            Application.DoEvents()
            Panel入力状態.Enabled = False
            GroupBox1.Enabled = False
            GroupBox2.Enabled = False
            ToolStrip1.Enabled = False
            main_bord.Enabled = False
            StatusStrip1.Visible = False
        ElseIf JikuHyoji = 4 Then
            TabControl1.Enabled = False
        End If

        ' Only FileChk 2 sets up this dialog: it starts in DATADRIVE, the folder 読込操作 remembers
        ' for .tkcn files, with the .tkcn filter. Other values keep the dialog's earlier settings.
        SaveFileDialog1.OverwritePrompt = True
        If FileChk = 2 Then
            folname = KihonFolder
            If DATADRIVE = "" Then
                If System.IO.Directory.Exists(folname) Then
                    SaveFileDialog1.InitialDirectory = folname
                Else
                    SaveFileDialog1.InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyDocuments
                End If
            Else
                If System.IO.Directory.Exists(DATADRIVE) Then
                    SaveFileDialog1.InitialDirectory = DATADRIVE
                Else
                    If System.IO.Directory.Exists(folname) Then
                        SaveFileDialog1.InitialDirectory = folname
                    Else
                        SaveFileDialog1.InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyDocuments
                    End If
                End If
            End If
            SaveFileDialog1.Filter = _
                "倒壊解析Con用 (*.tkcn)|*.tkcn"
            ' The suggested name is cut at the first dot, e.g. "plan.v2.tkcn" becomes "plan".
            If FileName = "" Then
                SaveFileDialog1.FileName = ""
            Else
                shname = FileName
                If InStr(shname, ".") > 0 Then
                    shname = Microsoft.VisualBasic.Left(shname, InStr(shname, ".") - 1)
                End If
                SaveFileDialog1.FileName = shname
            End If

        ElseIf FileChk = 10 Then

        ElseIf FileChk = 150 Then

        End If

        openret = SaveFileDialog1.ShowDialog()


        If openret = Windows.Forms.DialogResult.OK Then
            SaveFileDialog1.FileName = Replace(SaveFileDialog1.FileName, "/", "\")
            selname = SaveFileDialog1.FileName

            ' The same depth rule as loading applies: 11 separators refuse the save.
            kaisu = 1
            Do
                If InStr(selname, "\") > 0 Then
                    yen = InStr(selname, "\")
                    selname = Mid(selname, yen + 1)
                    kaisu = kaisu + 1
                    If kaisu >= 12 Then
                        MessageBox.Show("フォルダの階層が深すぎて、保存できません。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        GoTo gamenkaisei
                    End If
                Else
                    Exit Do
                End If
            Loop

            ' The sidecar name comes from the last 4 characters, as in 読込操作, giving
            ' "D:\w\plan.$tkc" for "D:\w\plan.tkcn".
            If FileChk = 2 Then
                'データチェック

                YomikomiFileName = Microsoft.VisualBasic.Left(SaveFileDialog1.FileName, Len(SaveFileDialog1.FileName) - 4)
                YomikomiFileName = YomikomiFileName + "$tkc"
                ssname = Dir(YomikomiFileName, vbHidden)
                Dim myDateTime As DateTime = DateTime.Now
                KIdoDate = myDateTime.ToLongDateString
                KidoTime = myDateTime.ToLongTimeString

                ' No lock exists: this session claims the file the same way a load does, first
                ' dropping any lock it already owns.
                If ssname = "" Then
                    If HAYAIMONOGATI = True Then
                        '元が早いモノを開いていたら
                        srep = Dir(KanriPCname, vbHidden)
                        If srep <> "" Then
                            SetAttr(KanriPCname, 0)
                            System.IO.File.Delete(KanriPCname)
                        End If
                    End If
                    FileOpen(1, YomikomiFileName, OpenMode.Output)          ' ファイルをオープン
                    PrintLine(1, Hostname)
                    PrintLine(1, KIdoDate)
                    PrintLine(1, KidoTime)
                    FileClose(1)
                    SetAttr(YomikomiFileName, FileAttribute.Hidden)
                    HAYAIMONOGATI = True
                    KanriPCname = YomikomiFileName
                Else
                    ' A lock exists. If 優先権2 sets YusenkenChk, the save goes ahead without
                    ' changing ownership. If the host matches ZZ(0), ownership is taken without a
                    ' prompt; otherwise the save is refused.
                    YusenkenChk = False
                    優先権2()
                    If YusenkenChk = True Then
                        GoTo SaveHousiki
                    ElseIf Hostname = ZZ(0) Then
                        旧ロック解放()
                        HAYAIMONOGATI = True
                        KanriPCname = YomikomiFileName
                    ElseIf Hostname <> ZZ(0) Then
                        MessageBox.Show("既に、" + ZZ(0) + "で、開いています。" & vbCr & vbCr & _
                        "保存はできません。", _
                        "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        GoTo gamenkaisei
                    End If
                End If
' savefileALL writes the data. The full saved path then becomes RirekiName before the history
' lists are rebuilt.
SaveHousiki:

                savefileALL()
                ' Both flags are cleared only once the file is written, so a cancelled or refused
                ' save keeps the unsaved-data warning.
                HozonCHK = False
                GaiyoSetteiCHK = False
                RirekiName = Trim(SaveFileDialog1.FileName)
                読込リスト作成()
                履歴リスト読込()
            ElseIf FileChk = 150 Then

            End If
' Refusals and depth errors land here and fall through to gamen; a cancelled dialog jumps to gamen
' directly.
gamenkaisei:
        Else
            GoTo gamen
        End If
gamen:
        ' With JikuHyoji 0 every control, including the input panel, is re-enabled whatever its
        ' earlier state; with 4 only the tab control is.
        If JikuHyoji = 0 Then

            ファイルToolStripMenuItem.Enabled = True
            If KOJIFOLDACount > 0 Then
                読込履歴ToolStripMenuItem.Enabled = True
            End If
            編集ToolStripMenuItem.Enabled = True
            表示ToolStripMenuItem.Enabled = True
            環境設定ToolStripMenuItem.Enabled = True
            ヘルプToolStripMenuItem.Enabled = True
            Application.DoEvents()
            Panel入力状態.Enabled = True
            GroupBox1.Enabled = True
            GroupBox2.Enabled = True
            ToolStrip1.Enabled = True
            main_bord.Enabled = True
            StatusStrip1.Visible = True
        ElseIf JikuHyoji = 4 Then
            TabControl1.Enabled = True
        End If
    End Sub
End Class
