' Manages the main form's load-history menu and a few combo-box behaviours. A left click on one of
' the 20 history items opens the file in that slot. First it checks that the file exists, asks
' about unsaved data and disables the UI. For "tkcn" files it creates or inspects a hidden
' companion "$tkc" file holding a host name, date and time. It then resets the drawing state and
' calls a reader chosen by extension. Next it splits the folder from the file name and moves the
' path to the top of the list through 読込リスト作成 before 履歴リスト読込 rebuilds the menu. A right click
' removes a slot. The list lives in the shared KOJIFOLDA array (20 slots) and KOJIFOLDACount, and
' 読込記録読込 and 読込記録保存 persist it one path per line in 読込記録.dat under KihonFolder.
Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Shared by all 20 history items: each item's Tag holds its 1-based slot number, so the item
    ''' tagged "3" works on KOJIFOLDA(2), and e.Button picks loading (left) or deletion (right).
    ''' </summary>
    Private Sub 読込履歴ToolStripMenuItem_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles 読込履歴01ToolStripMenuItem.MouseUp, 読込履歴02ToolStripMenuItem.MouseUp, 読込履歴03ToolStripMenuItem.MouseUp, 読込履歴04ToolStripMenuItem.MouseUp, 読込履歴05ToolStripMenuItem.MouseUp, 読込履歴06ToolStripMenuItem.MouseUp, 読込履歴07ToolStripMenuItem.MouseUp, 読込履歴08ToolStripMenuItem.MouseUp, 読込履歴09ToolStripMenuItem.MouseUp, 読込履歴10ToolStripMenuItem.MouseUp, 読込履歴11ToolStripMenuItem.MouseUp, 読込履歴12ToolStripMenuItem.MouseUp, 読込履歴13ToolStripMenuItem.MouseUp, 読込履歴14ToolStripMenuItem.MouseUp, 読込履歴15ToolStripMenuItem.MouseUp, 読込履歴16ToolStripMenuItem.MouseUp, 読込履歴17ToolStripMenuItem.MouseUp, 読込履歴18ToolStripMenuItem.MouseUp, 読込履歴19ToolStripMenuItem.MouseUp, 読込履歴20ToolStripMenuItem.MouseUp
        Dim kari As String = ""
        Dim UNCName As String = ""
        Dim FNAME As String = ""
        Dim KanriFNAME As String = ""
        Dim i As Integer
        Dim j As Integer
        ' Scratch buffer for compacting the history: surviving entries are copied here in order
        ' and then written back to the front of KOJIFOLDA.
        Dim KOJIFOLDAtemp(19) As String
        Dim NowTime As DateTime
        FNAME = ""
        For i = 0 To 19
            KOJIFOLDAtemp(i) = ""
        Next i
        Select Case e.Button
            Case Windows.Forms.MouseButtons.Left      '  読込処理
                ' Val turns the Tag text into the 1-based slot number, so the path is read from
                ' index i - 1.
                i = Val(sender.tag)
                kari = Trim(KOJIFOLDA(i - 1))
                ' RirekiName keeps the chosen path for the whole load: the extension checks, the
                ' folder split and 読込リスト作成 all read it after kari has been reused.
                RirekiName = kari
                ' Dir returns an empty string when no file matches, which is how a vanished file
                ' is detected.
                FNAME = Dir(kari)
                If FNAME = "" Then  'ファイルが存在しない
                    If MessageBox.Show _
                   ("読込予定のファイルが、存在していません。" & vbCr & vbCr & _
                    "この内容を削除しますか？", _
                    "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, _
                    MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.No Then
                        Exit Sub
                    End If
                    ' Blanks the missing entry, then packs the remaining non-empty entries to the
                    ' front in their old order, e.g. A, "", C becomes A, C with j = 2.
                    KOJIFOLDA(i - 1) = ""
                    j = 0
                    For i = 0 To 19
                        If KOJIFOLDA(i) <> "" Then
                            KOJIFOLDAtemp(j) = KOJIFOLDA(i)
                            j = j + 1
                            If j = 20 Then
                                Exit For
                            End If
                        End If
                    Next i

                    ' With no entries left the saved history file is deleted and the count drops
                    ' to 0, so no stale list is read back on the next start.
                    If j = 0 Then
                        'すべて読込記録から削除
                        FNAME = Dir(KihonFolder & "\読込記録.dat")
                        If FNAME <> "" Then
                            System.IO.File.Delete(KihonFolder & "\読込記録.dat")
                        End If
                        For i = 0 To 19
                            KOJIFOLDA(i) = ""
                        Next i
                        KOJIFOLDACount = 0
                    Else
                        '読込記録を更新
                        For i = 0 To 19
                            KOJIFOLDA(i) = ""
                        Next i
                        ' The count becomes the number of survivors; slots from j upward stay
                        ' blank after the clear above.
                        KOJIFOLDACount = j
                        For i = 0 To KOJIFOLDACount - 1
                            KOJIFOLDA(i) = KOJIFOLDAtemp(i)
                        Next i
                    End If
                    ' Rebuilds the menu from the pruned list and stops without loading anything.
                    Call 履歴リスト読込()
                    Exit Sub
                End If
                'end of ファイルが存在しないので
                If HozonCHK = True Then
                    ' The default button is No, so pressing Enter keeps the unsaved work instead
                    ' of discarding it.
                    If MessageBox.Show _
                        ("保存されていないＤＡＴＡが有ります。" & vbCr & vbCr & _
                        "続けますか？", _
                        "確　認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, _
                        MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
                        Exit Sub
                    End If
                End If
                ファイルToolStripMenuItem.Enabled = False
                読込履歴ToolStripMenuItem.Enabled = False
                編集ToolStripMenuItem.Enabled = False
                表示ToolStripMenuItem.Enabled = False
                環境設定ToolStripMenuItem.Enabled = False
                ヘルプToolStripMenuItem.Enabled = False
                ' The UI stays disabled while the file is opened. It is re-enabled after loading,
                ' on the cancel paths of the lock dialogs below and after refusing a file type.
                GroupBox1.Enabled = False
                GroupBox2.Enabled = False
                ToolStrip1.Enabled = False
                main_bord.Enabled = False
                TabControl1.Enabled = False
                kari = RirekiName
                ' The extension test lowercases the last four characters, so "X.TKCN" and "x.tkcn"
                ' both take this branch.
                If LCase(Strings.Right(kari, 4)) = "tkcn" Then

                    '複数人取扱（管理PC名の設定）START

                    YomikomiFileName = Strings.Left(kari, Len(kari) - 4)
                    YomikomiFileName = YomikomiFileName & "$tkc"
                    ' The Hidden attribute is passed because the companion is stored hidden;
                    ' without it Dir would not see it.
                    KanriFNAME = Dir(YomikomiFileName, FileAttribute.Hidden)
                    ' Date and time come from one DateTime value so both fields written to the
                    ' companion describe the same moment.
                    NowTime = DateTime.Now
                    KIdoDate = NowTime.ToLongDateString()
                    KidoTime = NowTime.ToLongTimeString()
                    If KanriFNAME = "" Then
                        '管理用pcファイルの存在を確認
                        '存在した場合は、念のため、キャンセルする。
                        '管理用pcファイルが生成してある場合は、そのファイルを消去する。
                        '管理用pc名を生成
                        '生成した管理用PCファイルの中に自PC名を記述する。
                        '起動時刻を記録する。
                        If HAYAIMONOGATI = True Then
                            FNAME = Dir(KanriPCname, FileAttribute.Hidden)
                            If FNAME <> "" Then
                                SetAttr(KanriPCname, FileAttribute.Normal)
                                System.IO.File.Delete(KanriPCname)
                            End If
                        End If
                        ' Writes three lines in order, Hostname, long date and long time, on the
                        ' fixed file number 1, then closes the file before hiding it.
                        FileOpen(1, YomikomiFileName, OpenMode.Output)    '通常のテキストファイルとして開く
                        PrintLine(1, Hostname)
                        PrintLine(1, KIdoDate)
                        PrintLine(1, KidoTime)
                        FileClose(1)
                        SetAttr(YomikomiFileName, vbHidden)   '属性を隠し属性にする
                        ' HAYAIMONOGATI = True together with KanriPCname marks the companion as
                        ' this PC's own, so the next load or switch of file type deletes it.
                        HAYAIMONOGATI = True
                        KanriPCname = YomikomiFileName
                    Else
                        '既に、どこかのＰＣで、開いている場合（優先権の取得）
                        YusenkenChk = False
                        ' YusenkenChk is cleared before the call and read afterwards; a True
                        ' result jumps to YusenKen, which closes the form.
                        Call 優先権()
                        If YusenkenChk = True Then
                            GoTo YusenKen         '優先権の取得ができなかった場合
                        End If
                        ' Matching Hostname against ZZ(0) takes the force-load path, which needs
                        ' two Yes answers, both defaulting to No.
                        If Hostname = ZZ(0) Then
                            If MessageBox.Show _
                               ("既に、このＰＣで、開いています。" & vbCr & vbCr & _
                                "もし、先回不具合が有り、このＰＣで開いていない場合でも" & vbCr & _
                                "表示される場合は、強制的に読み込むことができます。" & vbCr & vbCr & _
                                "読み込みしますか？" & vbCr, _
                                "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, _
                                MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then
                                If MessageBox.Show _
                                   ("選択したファイルを、強制的に読み込みますか？" & vbCr, _
                                    "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, _
                                    MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then
                                    旧ロック解放()
                                    ' After a forced load this PC takes the companion over as its
                                    ' own, the same state as a fresh lock.
                                    HAYAIMONOGATI = True
                                    KanriPCname = YomikomiFileName
                                Else
                                    ファイルToolStripMenuItem.Enabled = True
                                    読込履歴ToolStripMenuItem.Enabled = True
                                    編集ToolStripMenuItem.Enabled = True
                                    表示ToolStripMenuItem.Enabled = True
                                    環境設定ToolStripMenuItem.Enabled = True
                                    ヘルプToolStripMenuItem.Enabled = True
                                    GroupBox1.Enabled = True
                                    GroupBox2.Enabled = True
                                    ToolStrip1.Enabled = True
                                    main_bord.Enabled = True
                                    TabControl1.Enabled = True
                                    ' Declining restores every control disabled above before
                                    ' leaving, or the form would stay unusable.
                                    Exit Sub
                                End If
                            Else
                                ファイルToolStripMenuItem.Enabled = True
                                読込履歴ToolStripMenuItem.Enabled = True
                                編集ToolStripMenuItem.Enabled = True
                                表示ToolStripMenuItem.Enabled = True
                                環境設定ToolStripMenuItem.Enabled = True
                                ヘルプToolStripMenuItem.Enabled = True
                                GroupBox1.Enabled = True
                                GroupBox2.Enabled = True
                                ToolStrip1.Enabled = True
                                main_bord.Enabled = True
                                TabControl1.Enabled = True
                                Exit Sub
                            End If
                        Else
                            ' For a different host the file opens read-only: HAYAIMONOGATI stays
                            ' False so this PC will not delete the other PC's companion, but
                            ' KanriPCname still records its path.
                            If Hostname <> ZZ(0) Then
                                If MessageBox.Show _
                                    ("既に、" & ZZ(0) & "で、開いています。" & vbCr & vbCr & _
                                    "読込専用で、開きますか？" & vbCr & "保存はできません。", _
                                    "情報", MessageBoxButtons.YesNo, MessageBoxIcon.Question, _
                                    MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then
                                    旧ロック解放()
                                    HAYAIMONOGATI = False
                                    KanriPCname = YomikomiFileName
                                Else
                                    ファイルToolStripMenuItem.Enabled = True
                                    読込履歴ToolStripMenuItem.Enabled = True
                                    編集ToolStripMenuItem.Enabled = True
                                    表示ToolStripMenuItem.Enabled = True
                                    環境設定ToolStripMenuItem.Enabled = True
                                    ヘルプToolStripMenuItem.Enabled = True
                                    GroupBox1.Enabled = True
                                    GroupBox2.Enabled = True
                                    ToolStrip1.Enabled = True
                                    main_bord.Enabled = True
                                    TabControl1.Enabled = True
                                    Exit Sub
                                End If
                            End If
                        End If

                    End If

                    '複数人取扱（管理PC名の設定）END

                Else
                    ' Wall and seismic file types use no companion file: any companion this PC
                    ' owns from an earlier load is removed and the ownership state is cleared.
                    If (LCase(Strings.Right(kari, 4)) = "kkbn") _
                  Or (LCase(Strings.Right(kari, 4)) = "kkbw") Then
                        '複数人取扱（ファイルコピー後、管理PC名作成）
                        If HAYAIMONOGATI = True Then
                            FNAME = Dir(KanriPCname, FileAttribute.Hidden)
                            If FNAME <> "" Then
                                SetAttr(KanriPCname, FileAttribute.Normal)
                                System.IO.File.Delete(KanriPCname)
                            End If
                        End If
                        HAYAIMONOGATI = False
                        KanriPCname = ""
                        YomikomiFileName = ""
                    ElseIf (LCase(Strings.Right(kari, 3)) = "kkb") Then
                        If HAYAIMONOGATI = True Then
                            FNAME = Dir(KanriPCname, FileAttribute.Hidden)
                            If FNAME <> "" Then
                                SetAttr(KanriPCname, FileAttribute.Normal)
                                System.IO.File.Delete(KanriPCname)
                            End If
                        End If
                        HAYAIMONOGATI = False
                        KanriPCname = ""
                        YomikomiFileName = ""

                    ElseIf _
                    (LCase(Strings.Right(kari, 4)) = "ta5n") _
                    Or (LCase(Strings.Right(kari, 4)) = "ta5w") _
                    Or (LCase(Strings.Right(kari, 4)) = "ta3w") Then    '耐震解析等
                        If HAYAIMONOGATI = True Then
                            FNAME = Dir(KanriPCname, FileAttribute.Hidden)
                            If FNAME <> "" Then
                                SetAttr(KanriPCname, FileAttribute.Normal)
                                System.IO.File.Delete(KanriPCname)
                            End If
                        End If
                        HAYAIMONOGATI = False
                        KanriPCname = ""
                        YomikomiFileName = ""

                    ElseIf (LCase(Strings.Right(kari, 3)) = "ta3") Then
                        If HAYAIMONOGATI = True Then
                            FNAME = Dir(KanriPCname, FileAttribute.Hidden)
                            If FNAME <> "" Then
                                SetAttr(KanriPCname, FileAttribute.Normal)
                                System.IO.File.Delete(KanriPCname)
                            End If
                        End If
                        HAYAIMONOGATI = False
                        KanriPCname = ""
                        YomikomiFileName = ""
                    Else
                        ' An unrecognised extension is refused and the UI re-enabled, so neither
                        ' the form state nor the history list changes.
                        MessageBox.Show("読込可能なファイルではありません。", _
                                        "注意", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        ファイルToolStripMenuItem.Enabled = True
                        読込履歴ToolStripMenuItem.Enabled = True
                        編集ToolStripMenuItem.Enabled = True
                        表示ToolStripMenuItem.Enabled = True
                        環境設定ToolStripMenuItem.Enabled = True
                        ヘルプToolStripMenuItem.Enabled = True
                        GroupBox1.Enabled = True
                        GroupBox2.Enabled = True
                        ToolStrip1.Enabled = True
                        main_bord.Enabled = True
                        TabControl1.Enabled = True
                        Exit Sub
                    End If

                    ' Runs after every accepted non-tkcn branch and leaves the same cleared
                    ' ownership state they set.
                    If HAYAIMONOGATI = True Then
                        FNAME = Dir(KanriPCname, FileAttribute.Hidden)
                        If FNAME <> "" Then
                            SetAttr(KanriPCname, FileAttribute.Normal)
                            System.IO.File.Delete(KanriPCname)
                        End If
                    End If
                    HAYAIMONOGATI = False
                    KanriPCname = ""
                    YomikomiFileName = ""
                End If

                ' The drawing scale is derived from the standard magnification, e.g. HyojunBairitu
                ' = 100 gives 100 * 0.005 + 0.023 = 0.523.
                scaleFactor = (HyojunBairitu * 0.005) + 0.023
                '読み込んだ住宅に対するデータがあれば初期化する

                GentenX = 0.0
                GentenY = 0.0

                ToolStrip概要.Checked = False
                ToolStrip１階.Checked = False
                ToolStrip２階.Checked = False
                ToolStrip３階.Checked = False
                ' GamenHyojiChk is True only for the duration of FileNew, which clears the
                ' previous input before the reader fills it.
                GamenHyojiChk = True
                Call FileNew()                                          '入力ファイルの初期化
                GamenHyojiChk = False
                ' FileName is cleared here and set again from the path after the reader returns.
                FileName = ""
                FileChk = 111

                kari = RirekiName
                ' Each extension goes to its own reader: "tkcn" to data_read, "kkbn" or "kkb" to
                ' Kabedata_read, "kkbw" to 壁倒壊解析_read, "ta5n" or "ta3" to Taishindata_read, and
                ' "ta5w" or "ta3w" to 耐震倒壊解析_read.
                If LCase(Strings.Right(kari, 4)) = "tkcn" Then
                    Call data_read()                                        '入力データファイル読込
                ElseIf (LCase(Strings.Right(kari, 4)) = "kkbn") _
                    Or (LCase(Strings.Right(kari, 3)) = "kkb") Then
                    Call Kabedata_read()                                    '入力データファイル読込
                ElseIf LCase(Strings.Right(kari, 4)) = "kkbw" Then
                    Call 壁倒壊解析_read()
                ElseIf (LCase(Strings.Right(kari, 4)) = "ta5n") _
                    Or (LCase(Strings.Right(kari, 3)) = "ta3") Then                        '耐震解析データ読込
                    Call Taishindata_read()
                ElseIf (LCase(Strings.Right(kari, 4)) = "ta5w") _
                    Or (LCase(Strings.Right(kari, 4)) = "ta3w") Then                        '耐震解析データ
                    Call 耐震倒壊解析_read()
                End If
                ' Splits the path at each "\" in turn: UNCName collects everything up to the last
                ' separator and kari keeps the file name, e.g. "\\srv\d\h.tkcn" gives "\\srv\d\"
                ' and "h.tkcn"; the loop takes at most 11 separators.
                UNCName = ""
                kari = RirekiName
                For i = 0 To 10
                    If InStr(kari, "\") <= 0 Then
                        Exit For
                    End If
                    UNCName = UNCName & Strings.Left(kari, InStr(kari, "\"))
                    kari = Mid(kari, InStr(kari, "\") + 1)
                Next i
                If LCase(Strings.Right(kari, 4)) = "tkcn" Then
                    ' Dropping the trailing "\" gives the folder, e.g. "\\srv\d", which is kept in
                    ' the folder field for this file type.
                    DATADRIVE = Strings.Left(UNCName, Len(UNCName) - 1)
                    FileName = kari
                ElseIf (LCase(Strings.Right(kari, 4)) = "kkbn") _
                    Or (LCase(Strings.Right(kari, 4)) = "kkbw") Then
                    KabeDRIVE = Strings.Left(UNCName, Len(UNCName) - 1)
                    FileName = kari
                ElseIf (LCase(Strings.Right(kari, 3)) = "kkb") Then
                    KabeDRIVE = Strings.Left(UNCName, Len(UNCName) - 1)
                    FileName = kari
                ElseIf (LCase(Strings.Right(kari, 4)) = "ta5n") _
                    Or (LCase(Strings.Right(kari, 4)) = "ta5w") _
                    Or (LCase(Strings.Right(kari, 4)) = "ta3w") Then  '耐震解析等
                    TaishinDRIVE = Strings.Left(UNCName, Len(UNCName) - 1)
                    FileName = kari
                ElseIf (LCase(Strings.Right(kari, 3)) = "ta3") Then                     '耐震等
                    TaishinDRIVE = Strings.Left(UNCName, Len(UNCName) - 1)
                    FileName = kari
                End If
                FileName2 = ""
                BukenName = ""
                ' The title is rebuilt from the fixed product text plus the bare file name, not
                ' the full path.
                Me.Text = "倒壊解析Converter for wallstat"
                Me.Text = Me.Text & "　　" & FileName
                ' 読込リスト作成 must run before 履歴リスト読込 so the rebuilt menu already shows the opened
                ' file in the first slot.
                Call 読込リスト作成()
                Call 履歴リスト読込()
                ファイルToolStripMenuItem.Enabled = True
                ' The history menu is enabled again only when the list holds at least one entry.
                If KOJIFOLDACount > 0 Then
                    読込履歴ToolStripMenuItem.Enabled = True
                End If
                環境設定ToolStripMenuItem.Enabled = True
                ヘルプToolStripMenuItem.Enabled = True
                GroupBox1.Enabled = True
                GroupBox2.Enabled = True
                ToolStrip1.Enabled = True
                main_bord.Enabled = True
                TabControl1.Enabled = True
                Panel設計概要.Focus()

                Exit Sub
' Reached only when 優先権 sets YusenkenChk; the form closes with its UI still disabled.
YusenKen:
                Me.Close()
                Exit Sub
            Case Windows.Forms.MouseButtons.Right   '　履歴の削除処理
                ' Converts the 1-based Tag to the 0-based array index.
                i = Val(sender.tag) - 1
                ' TopMost is raised only while the confirmation is shown, with the form as its
                ' owner, and is lowered again on both answers.
                Me.TopMost = True
                If MessageBox.Show _
                    (Me, "選択読込履歴を削除します。" & vbCr & vbCr & _
                     "よろしいですか？", _
                     "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, _
                     MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.No Then
                    Me.TopMost = False
                    Exit Sub
                End If
                Me.TopMost = False
                ' Same compaction as in the missing-file branch: blank the chosen slot, then pack
                ' the rest to the front in order.
                KOJIFOLDA(i) = ""
                j = 0
                For i = 0 To 19
                    If KOJIFOLDA(i) <> "" Then
                        KOJIFOLDAtemp(j) = KOJIFOLDA(i)
                        j = j + 1
                        If j = 20 Then
                            Exit For
                        End If
                    End If
                Next i
                '読込記録を更新
                KOJIFOLDACount = j
                ' As in the missing-file branch, an emptied list removes the saved file, which exit does not rewrite.
                If j = 0 And Dir(KihonFolder & "\読込記録.dat") <> "" Then System.IO.File.Delete(KihonFolder & "\読込記録.dat")
                For i = 0 To 19
                    KOJIFOLDA(i) = ""
                Next i
                ' Copies the packed entries back; when j is 0 this loop does not run and every
                ' slot stays blank.
                For i = 0 To KOJIFOLDACount - 1
                    KOJIFOLDA(i) = KOJIFOLDAtemp(i)
                Next i
                ' Rebuilds the history menu from the updated array.
                Call 履歴リスト読込()
        End Select
    End Sub
    ''' <summary>
    ''' Moves RirekiName to slot 0 and keeps the other entries in their old order, skipping blanks
    ''' and other copies of the same path. E.g. A, B, C with B opened becomes B, A, C; opening X
    ''' with 20 entries keeps only the first 19 after X, so the last entry drops off.
    ''' </summary>
    Private Sub 読込リスト作成()
        Dim kari As String = ""
        Dim tempF(19) As String
        Dim a As Integer
        Dim i As Integer

        For i = 0 To 19
            tempF(i) = ""
        Next i
        ' a starts at 1 because slot 0 is kept for the file just opened.
        a = 1
        '今回、読込対象
        For i = 0 To KOJIFOLDACount - 1
            If KOJIFOLDA(i) = RirekiName Or _
               KOJIFOLDA(i) = "" Then
                Continue For
            End If
            tempF(a) = KOJIFOLDA(i)
            a = a + 1
            ' Stops at 19 copied entries, since those plus the new first entry fill all 20 slots.
            If a = 20 Then
                Exit For
            End If
        Next i
        For i = 0 To 19
            KOJIFOLDA(i) = ""
        Next i
        ' The count a already includes slot 0, e.g. two kept entries give a = 3.
        KOJIFOLDACount = a
        For i = 1 To KOJIFOLDACount - 1
            KOJIFOLDA(i) = tempF(i)
        Next i
        KOJIFOLDA(0) = RirekiName
    End Sub
    ''' <summary>
    ''' Fills the history from 読込記録.dat, one path per line, reading at most 20 lines. A missing file
    ''' leaves the list empty and the menu disabled. A read error closes the file, warns, deletes it
    ''' and empties the list.
    ''' </summary>
    Private Sub 読込記録読込()
        Dim kari As String = ""
        Dim FNAME As String = ""
        Dim a As Integer
        Dim j As Integer
        a = 0
        j = 0

        On Error GoTo err_GoTo
        For a = 0 To 19
            KOJIFOLDA(a) = ""
        Next a
        KOJIFOLDACount = 0
        kari = KihonFolder & "\読込記録.dat"
        FNAME = Dir(kari)       'ファイル存在の確認
        j = 0
        If FNAME <> "" Then
            ' The number from FreeFile goes into the shared fileNO so the error handler can close
            ' the same file.
            fileNO = FreeFile()  ' ファイル番号を取得します。
            FileOpen(fileNO, kari, OpenMode.Input)    '通常のテキストファイルとして開く
            Do Until EOF(fileNO)
                KOJIFOLDA(j) = LineInput(fileNO)
                j = j + 1
                ' Lines after the twentieth are ignored because KOJIFOLDA has only 20 slots.
                If j = 20 Then
                    Exit Do
                End If
            Loop
            FileClose(fileNO)
            ' The count is the number of lines actually read, which may be less than 20.
            KOJIFOLDACount = j
            Exit Sub
        Else '　存在しなければ、
            読込履歴ToolStripMenuItem.Enabled = False
        End If
        Exit Sub
err_GoTo:
        FileClose(fileNO)
        MessageBox.Show _
                    ("読込記録ファイルに不具合が、生じています。" & vbCr & vbCr & _
                     "今までの読込記録を、破棄します。", _
                     "注意", MessageBoxButtons.OK, MessageBoxIcon.Warning, _
                     MessageBoxDefaultButton.Button1)
        System.IO.File.Delete(kari)
        For a = 0 To 19
            KOJIFOLDA(a) = ""
        Next a
        KOJIFOLDACount = 0
        読込履歴ToolStripMenuItem.Enabled = False
    End Sub
    ''' <summary>
    ''' Writes the first KOJIFOLDACount entries of KOJIFOLDA to 読込記録.dat, one per line. Any old file
    ''' is deleted first, so the result holds only the current list. On error the file is closed,
    ''' the user is warned and any partly written file is deleted.
    ''' </summary>
    Private Sub 読込記録保存()
        Dim kari As String = ""
        Dim FNAME As String = ""
        Dim a As Integer
        Dim j As Integer
        a = 0
        j = 0
        On Error GoTo err_GoTo
        kari = KihonFolder & "\読込記録.dat"
        FNAME = Dir(kari)       'ファイル存在の確認
        If FNAME <> "" Then
            System.IO.File.Delete(kari)
        End If
        fileNO = FreeFile()  ' ファイル番号を取得します。
        ' Output mode creates the file anew, so an empty list (count 0) leaves an empty file.
        FileOpen(fileNO, kari, OpenMode.Output)    '通常のテキストファイルとして開く
        For a = 0 To KOJIFOLDACount - 1
            PrintLine(fileNO, KOJIFOLDA(a))
        Next a
        FileClose(fileNO)
        Exit Sub
err_GoTo:
        FileClose(fileNO)
        MessageBox.Show _
                   ("読込記録ファイルに不具合が、生じています。" & vbCr & vbCr & _
                    "今までの読込記録を、破棄します。", _
                    "注意", MessageBoxButtons.OK, MessageBoxIcon.Warning, _
                    MessageBoxDefaultButton.Button1)
        ' Only a file that exists is deleted here, so an error raised before the file was created
        ' does not call Delete on a missing path.
        FNAME = Dir(kari)
        If FNAME <> "" Then
            System.IO.File.Delete(kari)
        End If

    End Sub
    ''' <summary>
    ''' Owner-draw handler: it draws the item text at the left edge of its cell, centred vertically.
    ''' pY is half the spare height, e.g. a 20-pixel cell and 14-pixel text give pY = 3. A new brush
    ''' in the item's fore colour is made and disposed on each call.
    ''' </summary>
    Friend Sub Combo壁パラＩＤ_DrawItem(sender As Object, e As System.Windows.Forms.DrawItemEventArgs)
        '既定の背景を描く
        e.DrawBackground()

        ' Created with e.ForeColor, so selected items are drawn in the colour the system supplies
        ' for the selected state.
        Dim brs As Brush
        Dim cmb As System.Windows.Forms.ComboBox = _
            CType(sender, System.Windows.Forms.ComboBox)
        Dim str As String

        '描画する文字列を決定する
        If e.Index > -1 Then
            '項目の場合、Itemsから取得する
            str = cmb.Items(e.Index).ToString()
        Else
            '編集欄の場合、Textから取得する
            str = cmb.Text
        End If

        '描画する色を決定する
        brs = New SolidBrush(e.ForeColor)

        '文字描画のY位置を決定する
        Dim pY As Single = (e.Bounds.Height - _
                            e.Graphics.MeasureString(str, cmb.Font).Height) / 2

        '文字列を描画する
        e.Graphics.DrawString(str, cmb.Font, brs, _
                               e.Bounds.X, e.Bounds.Y + pY)

        '後始末をする
        brs.Dispose()

        'フォーカスを示す四角を描画する
        e.DrawFocusRectangle()


    End Sub
    ''' <summary>
    ''' Shared MouseLeave handler for the listed combo boxes: when the pointer leaves any of them,
    ''' focus moves to Panel読込条件, so the combo box no longer holds keyboard focus.
    ''' </summary>
    Private Sub Combo通し柱部材寸法_MouseLeave(sender As Object, e As System.EventArgs) Handles _
 Combo通し柱部材寸法.MouseLeave, _
 Combo柱部材寸法.MouseLeave, _
 Combo柱両端接合パラＩＤ.MouseLeave, _
 Combo窓上下端材パラＩＤ.MouseLeave, _
 Combo窓上下端材寸法.MouseLeave, _
 Combo窓上下端材両端接合パラＩＤ.MouseLeave, _
 Combo２階梁材寸法.MouseLeave, _
 Combo３階梁材寸法.MouseLeave, _
 ComboＲ階梁材寸法.MouseLeave, _
 Combo土台部材寸法.MouseLeave, _
 Combo横架材パラＩＤ.MouseLeave, _
 Combo横架材両端接合パラＩＤ.MouseLeave, _
 Combo床パラＩＤ.MouseLeave, _
 Combo準壁パラＩＤ.MouseLeave, _
 Combo有開口壁パラＩＤ.MouseLeave, _
 Combo壁パラＩＤ.MouseLeave, _
 Combo筋かいパラＩＤ.MouseLeave, _
 Combo土台横架材パラＩＤ.MouseLeave, _
 Combo制震壁パラＩＤ.MouseLeave, _
 Combo柱パラＩＤ.MouseLeave

        Me.ActiveControl = Panel読込条件
    End Sub

End Class
