' Loads a design file dropped onto the start panel, and also holds a few menu handlers and two
' geometry helpers for wall lines and columns. A drop is first sorted by extension. For tkcn
' files, a hidden lock file next to the design records the host name and time, and it decides
' whether the file opens for editing, is offered read-only, or is not loaded; HAYAIMONOGATI and
' KanriPCname track the lock this instance currently holds. Every other accepted extension gives
' up any held lock. Each file that passes these checks then resets the drawing, is read by the
' reader for its extension, has its folder stored per file type, and the menus and panels are
' enabled. LineNyuryoku2 and 柱有無確認 both read the shared ZahyoChi array and write their results
' into ModoriChi.
Partial Public Class maincad
    Inherits System.Windows.Forms.Form

#Region "グローバル変数宣言"
#End Region

#Region "コントロール"
#End Region

#Region "ドラックドロップ操作に関する"

    'ドロップされたとき
    Private Sub Panelドラッグドロップ_DragDrop(ByVal sender As Object, _
        ByVal e As System.Windows.Forms.DragEventArgs) _
        Handles Panelドラッグドロップ.DragDrop
        Dim fName As String : Dim fName1 As String : Dim TEMPNM As String
        Dim i As Integer

        fName = "" : fName1 = "" : TEMPNM = ""

        'ListBoxの項目をすべて消去する
        Me.ListBox1.Items.Clear()
        'ListBoxにドロップされた項目を表示する
        Me.ListBox1.Items.AddRange(CType(e.Data.GetData(DataFormats.FileDrop, False), String()))
        ' Exactly one dropped path is accepted: an empty drop returns silently and several paths
        ' are refused with a warning, so Items(0) is the only entry used below.
        If ListBox1.Items.Count = 0 Then Exit Sub
        If ListBox1.Items.Count > 1 Then
            MessageBox.Show("ファイルが複数のため、読み込みできません。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        ' Forward slashes become backslashes, so the lock path built below and the folder split
        ' near the end, which only looks for "\", see one separator style.
        ListBox1.Items(0) = Replace(ListBox1.Items(0).ToString, "/", "\")
        fName = ListBox1.Items(0).ToString

        '------------------------------------------------------------------------------------------
        ' 読込対象がＴＫＣnか、かつ、保存してあるファイルの場合は、「優先権」チェックを
        ' 行う。　（ツールボタン、ファイルマネージャー、既にな読込されている、）
        ' その後
        ' それ以外のファイル名の場合は、KANRIテンポラリーファイルの確認を行い、KANRI
        ' テンポラリーファイルが存在する場合は、その強制削除する。
        '
        If LCase(Microsoft.VisualBasic.Right(fName, 4)) = "tkcn" Then
            ' The lock path swaps the last four characters for "$tkc", so C:\d\a.tkcn gives
            ' C:\d\a.$tkc beside the design. Dir needs the Hidden attribute because the lock is
            ' written hidden, and it returns an empty string when no lock exists.
            YomikomiFileName = Microsoft.VisualBasic.Left(fName, Len(fName) - 4)
            YomikomiFileName = YomikomiFileName & "$tkc"
            fName1 = Dir(YomikomiFileName, FileAttribute.Hidden)
            ' The date and time are taken from one Now value so both describe the same moment;
            ' they are stored even when the load is later declined.
            Dim FileityD As Date = Date.Now
            KIdoDate = FileityD.ToLongDateString
            KidoTime = FileityD.ToLongTimeString
            ' No lock exists: any lock this instance still holds for another file is deleted
            ' first, then a new one is written.
            If fName1 = "" Then
                'テンポラリーファイル存在しない場合は、KANRIテンポラリーファイルがある場合は削除する。
                If HAYAIMONOGATI = True Then
                    TEMPNM = Dir(KanriPCname, FileAttribute.Hidden)
                    If TEMPNM <> "" Then
                        SetAttr(KanriPCname, FileAttribute.Normal) '隠し属性が設定されている場合は解除する
                        System.IO.File.Delete(KanriPCname)   ' ファイルが存在する時
                    End If
                End If
                'そして、シフトJISで保存
                FileOpen(1, YomikomiFileName, OpenMode.Output)
                ' The lock holds three lines: Hostname, the long date and the long time.
                PrintLine(1, Hostname)
                PrintLine(1, KIdoDate)
                PrintLine(1, KidoTime)
                FileClose(1)
                ' Hidden is set only after FileClose; HAYAIMONOGATI and KanriPCname then mark this
                ' lock as owned here, so a later drop or release deletes it.
                SetAttr(YomikomiFileName, FileAttribute.Hidden)
                HAYAIMONOGATI = True
                KanriPCname = YomikomiFileName
            Else

                ' YusenkenChk is cleared before 優先権 runs, so only a value set during this call
                ' sends control to EndRoutine, which closes the form.
                YusenkenChk = False
                Call 優先権()
                If YusenkenChk Then GoTo EndRoutine

                ' When Hostname equals ZZ(0), two Yes/No prompts, both defaulting to No, must be
                ' accepted before the existing lock is taken over; the lock file is left unchanged
                ' and becomes this instance's only through HAYAIMONOGATI and KanriPCname.
                If Hostname = ZZ(0) Then
                    If MessageBox.Show("既に、このＰＣで、開いています。" & vbCr & vbCr & _
                                       "もし、先回不具合が有り、このＰＣで開いていない場合でも" & vbCr & _
                                       "表示される場合は、強制的に読み込むことができます。" & vbCr & vbCr & _
                                       "読み込みしますか？" & vbCr _
                              , "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then
                        If MessageBox.Show("選択したファイルを、強制的に読み込みますか？" & vbCr _
                                    , "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then
                            旧ロック解放()
                            HAYAIMONOGATI = True
                            KanriPCname = YomikomiFileName
                        Else
                            GoTo NoLoad
                        End If
                    Else
                        GoTo NoLoad
                    End If

                ElseIf Hostname <> ZZ(0) Then      '異なるPCで既に開かれている。
                    'メッセージを出す
                    '既に開いている。読込専用で開く、キャンセル
                    If MessageBox.Show("既に、" & ZZ(0) & "で、開いています。" & vbCr & _
                                       vbCr & _
                                       "読込専用で、開きますか？" & vbCr & _
                                       "保存はできません。" _
                              , "情報", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then
                        旧ロック解放()
                        ' When Hostname differs from ZZ(0), the file can be opened read-only
                        ' (default Yes). HAYAIMONOGATI stays False while KanriPCname points at the
                        ' found lock, and every delete in this class checks HAYAIMONOGATI first,
                        ' so a lock written elsewhere is never deleted here.
                        HAYAIMONOGATI = False
                        KanriPCname = YomikomiFileName
                    Else
                        GoTo NoLoad
                    End If
                End If
            End If

        ElseIf LCase(Microsoft.VisualBasic.Right(fName, 4)) = "kkbn" Or LCase(Microsoft.VisualBasic.Right(fName, 4)) = "kkbw" Then
            ' The kkbn and kkbw formats, like kkb, ta5n, ta5w, ta3w and ta3 below, take no lock:
            ' any lock held here is deleted and the lock state cleared, so the previous tkcn
            ' design is unlocked when another format opens.
            If HAYAIMONOGATI = True Then
                TEMPNM = Dir(KanriPCname, FileAttribute.Hidden)
                If TEMPNM <> "" Then
                    SetAttr(KanriPCname, FileAttribute.Normal) '隠し属性が設定されている場合は解除する
                    System.IO.File.Delete(KanriPCname)   ' ファイルが存在する時
                End If
            End If
            HAYAIMONOGATI = False
            KanriPCname = ""
            YomikomiFileName = ""

        ElseIf LCase(Microsoft.VisualBasic.Right(fName, 3)) = "kkb" Then
            If HAYAIMONOGATI = True Then
                TEMPNM = Dir(KanriPCname, FileAttribute.Hidden)
                If TEMPNM <> "" Then
                    SetAttr(KanriPCname, FileAttribute.Normal) '隠し属性が設定されている場合は解除する
                    System.IO.File.Delete(KanriPCname)   ' ファイルが存在する時
                End If
            End If
            HAYAIMONOGATI = False
            KanriPCname = ""
            YomikomiFileName = ""
        ElseIf LCase(Microsoft.VisualBasic.Right(fName, 4)) = "ta5n" Or LCase(Microsoft.VisualBasic.Right(fName, 4)) = "ta5w" Or LCase(Microsoft.VisualBasic.Right(fName, 4)) = "ta3w" Then
            If HAYAIMONOGATI = True Then
                TEMPNM = Dir(KanriPCname, FileAttribute.Hidden)
                If TEMPNM <> "" Then
                    SetAttr(KanriPCname, FileAttribute.Normal) '隠し属性が設定されている場合は解除する
                    System.IO.File.Delete(KanriPCname)   ' ファイルが存在する時
                End If
            End If
            HAYAIMONOGATI = False
            KanriPCname = ""
            YomikomiFileName = ""
        ElseIf LCase(Microsoft.VisualBasic.Right(fName, 3)) = "ta3" Then
            If HAYAIMONOGATI = True Then
                TEMPNM = Dir(KanriPCname, FileAttribute.Hidden)
                If TEMPNM <> "" Then
                    SetAttr(KanriPCname, FileAttribute.Normal) '隠し属性が設定されている場合は解除する
                    System.IO.File.Delete(KanriPCname)   ' ファイルが存在する時
                End If
            End If
            HAYAIMONOGATI = False
            KanriPCname = ""
            YomikomiFileName = ""
        Else
            ' Any other extension is refused before the current drawing is touched.
            MessageBox.Show("読込可能なファイルではありません。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        ' scaleFactor grows linearly with HyojunBairitu: a value of 100 gives 100 × 0.005 + 0.023
        ' = 0.523. The origin returns to 0,0 and the floor buttons are unchecked before FileNew
        ' empties the current data.
        scaleFactor = HyojunBairitu * 0.005 + 0.023
        GentenX = 0 : GentenY = 0
        '新規作成なので確実にFALSE
        ToolStrip概要.Checked = False
        ToolStrip１階.Checked = False
        ToolStrip２階.Checked = False
        ToolStrip３階.Checked = False
        ' GamenHyojiChk is True only while FileNew runs, and FileName is cleared after it so the
        ' reader starts from an empty name.
        GamenHyojiChk = True '起動時の壁・柱表示チェック用
        Call FileNew()
        GamenHyojiChk = False '起動時の壁・柱表示チェック用
        FileName = ""
        FileChk = 110
        fName = ListBox1.Items(0).ToString

        '============================================
        '     ＴＫＣn   壁倒壊解析　２DIM
        '     ＴＫＣn   壁倒壊解析　２DIM(壁倒壊＆耐震改修用)
        '     ＴＫＣn   耐震改修・補強　 3DIM   MESSAGE14
        '     ＴＫＣn   耐震改修・補強　 ２DIM  MESSAGE11 基礎は、表示させない（データーは、ある）
        '-----------------------------------------------------------------
        If LCase(Microsoft.VisualBasic.Right(fName, 4)) = "tkcn" Then
            ' The reader choice is finer than the lock check above: kkbn and kkb share
            ' Kabedata_read while kkbw has its own reader, and ta5n and ta3 share Taishindata_read
            ' while ta5w and ta3w use 耐震倒壊解析_read.
            data_read()
        ElseIf LCase(Microsoft.VisualBasic.Right(fName, 4)) = "kkbn" Or LCase(Microsoft.VisualBasic.Right(fName, 3)) = "kkb" Then
            Call Kabedata_read()
        ElseIf LCase(Microsoft.VisualBasic.Right(fName, 4)) = "kkbw" Then
            Call 壁倒壊解析_read()
        ElseIf LCase(Microsoft.VisualBasic.Right(fName, 4)) = "ta5n" Or LCase(Microsoft.VisualBasic.Right(fName, 3)) = "ta3" Then
            Call Taishindata_read()
        ElseIf LCase(Microsoft.VisualBasic.Right(fName, 4)) = "ta5w" Or LCase(Microsoft.VisualBasic.Right(fName, 4)) = "ta3w" Then
            Call 耐震倒壊解析_read()
        End If

        '----------------------------------------
        '  １０階層上まで上がる
        '----------------------------------------
        fName1 = "" : TEMPNM = ""
        ' The loop strips leading segments up to and including each backslash, at most eleven
        ' times: C:\data\a.tkcn leaves fName1 = C:\data\ and fName = a.tkcn.
        fName = ListBox1.Items(0).ToString
        RirekiName = ListBox1.Items(0).ToString
        For i = 0 To 10
            If InStr(fName, "\") > 0 Then
                fName1 = fName1 & Microsoft.VisualBasic.Left(fName, InStr(fName, "\"))  '
                fName = Mid(fName, InStr(fName, "\") + 1)
            Else
                Exit For
            End If
        Next
        ' The folder goes, without its trailing backslash, into the variable for its file type,
        ' and FileName keeps only the leaf name that the title bar shows.
        If LCase(Microsoft.VisualBasic.Right(fName, 4)) = "tkcn" Then
            DATADRIVE = Microsoft.VisualBasic.Left(fName1, Len(fName1) - 1)
            FileName = fName
        ElseIf LCase(Microsoft.VisualBasic.Right(fName, 4)) = "kkbn" Or LCase(Microsoft.VisualBasic.Right(fName, 4)) = "kkbw" Then
            KabeDRIVE = Microsoft.VisualBasic.Left(fName1, Len(fName1) - 1)
            FileName = fName
        ElseIf LCase(Microsoft.VisualBasic.Right(fName, 3)) = "kkb" Then
            KabeDRIVE = Microsoft.VisualBasic.Left(fName1, Len(fName1) - 1)
            FileName = fName
        ElseIf LCase(Microsoft.VisualBasic.Right(fName, 4)) = "ta5n" Or LCase(Microsoft.VisualBasic.Right(fName, 4)) = "ta5w" Or LCase(Microsoft.VisualBasic.Right(fName, 4)) = "ta3w" Then
            TaishinDRIVE = Microsoft.VisualBasic.Left(fName1, Len(fName1) - 1)
            FileName = fName
        ElseIf LCase(Microsoft.VisualBasic.Right(fName, 3)) = "ta3" Then
            TaishinDRIVE = Microsoft.VisualBasic.Left(fName1, Len(fName1) - 1)
            FileName = fName
        End If
        FileName2 = "" : BukenName = ""
        Text = "倒壊解析Converter for wallstat"
        Text = Text & "　　" & FileName
        Call 読込リスト作成()
        Call 履歴リスト読込()

        'メニューアクティブにする
        ファイルToolStripMenuItem.Enabled = True
        ' The history menu is enabled only when KOJIFOLDACount is above zero; otherwise its state
        ' is left unchanged.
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
        ' Hiding the drop panel after a successful load reveals the work area enabled just above.
        Panelドラッグドロップ.Visible = False
        Panel設計概要.Focus()

        Exit Sub
' EndRoutine closes the form and falls through to NoLoad, which just ends the handler. Neither
' path reaches the reset and read steps, so the drawing is unchanged, though YomikomiFileName and
' the stored date and time already hold the new values.
EndRoutine:
        Me.Close()
NoLoad:
    End Sub

    'ドラッグ中にカーソルが重なったとき
    Private Sub Panelドラッグドロップ_DragEnter(ByVal sender As Object, _
        ByVal e As System.Windows.Forms.DragEventArgs) _
        Handles Panelドラッグドロップ.DragEnter
        ' Only file drops get the Copy effect; other data gets None, so the cursor shows a refused
        ' drop and DragDrop is not raised for it.
        If e.Data.GetDataPresent(DataFormats.FileDrop) = True Then
            e.Effect = DragDropEffects.Copy
        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub
    Private Sub Panelドラッグドロップ_MouseMove(ByVal sender As Object, _
        ByVal e As System.Windows.Forms.MouseEventArgs) _
        Handles Panelドラッグドロップ.MouseMove
    End Sub

    ''' <summary>
    ''' Releasing the button over the drop panel resets mouseDownPoint to Point.Empty, which is 0,0.
    ''' </summary>
    Private Sub Panelドラッグドロップ_MouseUp(ByVal sender As Object, _
        ByVal e As System.Windows.Forms.MouseEventArgs) _
        Handles Panelドラッグドロップ.MouseUp
        '離されたときは、座標をクリアする
        Me.mouseDownPoint = Point.Empty
    End Sub
#End Region

    Private Sub バージョン情報ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles バージョン情報ToolStripMenuItem.Click
        ' The main form is disabled before Versionaa is shown; Show returns at once without
        ' waiting for that window, so the main form stays disabled afterwards.
        Me.Enabled = False
        Versionaa.Show()
    End Sub

    Private Sub 戻るToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 戻るToolStripMenuItem.Click
        Call 前に戻る()
    End Sub

#Region "柱有無確認処理(0:なし、1:始点あり、2:終点あり)"
    ''' <summary>
    ''' Orders the endpoints in ZahyoChi(1..4) into ModoriChi(1..4) so the start is the lower end.
    ''' Vertical lines (equal x) and sloped lines put the smaller y first, and horizontal lines
    ''' (equal y) put the smaller x first. For (5,10)-(5,2) the result is 5,2,5,10. Index 0 of both
    ''' arrays is untouched.
    ''' </summary>
    Private Sub LineNyuryoku2()
        'ファイルから入力された線分座標を前部(左下)、後部（右上）に分割
        '戻り座標、も方向性を確定する。　－左下から右上
        If ZahyoChi(1) = ZahyoChi(3) Then
            If ZahyoChi(2) < ZahyoChi(4) Then
                ModoriChi(1) = ZahyoChi(1)
                ModoriChi(2) = ZahyoChi(2)
                ModoriChi(3) = ZahyoChi(3)
                ModoriChi(4) = ZahyoChi(4)
            Else
                ModoriChi(1) = ZahyoChi(3)
                ModoriChi(2) = ZahyoChi(4)
                ModoriChi(3) = ZahyoChi(1)
                ModoriChi(4) = ZahyoChi(2)
            End If
        ElseIf ZahyoChi(2) = ZahyoChi(4) Then
            If ZahyoChi(1) < ZahyoChi(3) Then
                ModoriChi(1) = ZahyoChi(1)
                ModoriChi(2) = ZahyoChi(2)
                ModoriChi(3) = ZahyoChi(3)
                ModoriChi(4) = ZahyoChi(4)
            Else
                ModoriChi(1) = ZahyoChi(3)
                ModoriChi(2) = ZahyoChi(4)
                ModoriChi(3) = ZahyoChi(1)
                ModoriChi(4) = ZahyoChi(2)
            End If
        Else
            If ZahyoChi(2) < ZahyoChi(4) Then
                ModoriChi(1) = ZahyoChi(1)
                ModoriChi(2) = ZahyoChi(2)
                ModoriChi(3) = ZahyoChi(3)
                ModoriChi(4) = ZahyoChi(4)
            Else
                ModoriChi(1) = ZahyoChi(3)
                ModoriChi(2) = ZahyoChi(4)
                ModoriChi(3) = ZahyoChi(1)
                ModoriChi(4) = ZahyoChi(2)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Sets ModoriChi(0) to 0 when no column sits at the start point ZahyoChi(1),(2), to 1 when one
    ''' does, and to 2 only when the end point ZahyoChi(3),(4) also has one, because the end search
    ''' runs only after a start match. A column matches when it lies within SakuzuGosa on both axes:
    ''' with SakuzuGosa 2 and x 100, x from 98 to 102 counts. Rows with column 14 equal to 0 must
    ''' also match ZahyoChi(0) in column 0, while rows with 100 there match regardless of column 0.
    ''' </summary>
    Private Sub 柱有無確認()
        Dim HH1 As Integer, HH2 As Integer, HH3 As Integer

        ' With no columns the sub returns before ModoriChi(0) is reset, so it keeps its earlier
        ' value.
        If HashiraCount = 0 Then Exit Sub
        ModoriChi(0) = 0
        For HH1 = 0 To HashiraCount - 1
            If HashiraData(HH1, 0) = ZahyoChi(0) And HashiraData(HH1, 14) = 0 Then
                If HashiraData(HH1, 1) >= ZahyoChi(1) - SakuzuGosa And HashiraData(HH1, 1) <= ZahyoChi(1) + SakuzuGosa And _
                   HashiraData(HH1, 2) >= ZahyoChi(2) - SakuzuGosa And HashiraData(HH1, 2) <= ZahyoChi(2) + SakuzuGosa Then
                    ModoriChi(0) = 1                                          '始点に柱あり
                    Exit For
                End If

            ElseIf HashiraData(HH1, 14) = 100 Then
                If HashiraData(HH1, 1) >= ZahyoChi(1) - SakuzuGosa And HashiraData(HH1, 1) <= ZahyoChi(1) + SakuzuGosa And _
                   HashiraData(HH1, 2) >= ZahyoChi(2) - SakuzuGosa And HashiraData(HH1, 2) <= ZahyoChi(2) + SakuzuGosa Then
                    ModoriChi(0) = 1                                          '始点に柱あり
                    Exit For
                End If
            End If
        Next
        If ModoriChi(0) = 0 Then Exit Sub
        For HH2 = 0 To HashiraCount - 1
            If HashiraData(HH2, 0) = ZahyoChi(0) And HashiraData(HH2, 14) = 0 Then
                If HashiraData(HH2, 1) >= ZahyoChi(3) - SakuzuGosa And HashiraData(HH2, 1) <= ZahyoChi(3) + SakuzuGosa And _
                   HashiraData(HH2, 2) >= ZahyoChi(4) - SakuzuGosa And HashiraData(HH2, 2) <= ZahyoChi(4) + SakuzuGosa Then
                    ModoriChi(0) = 2                                          '終点に柱あり
                    Exit For
                End If
            ElseIf HashiraData(HH2, 14) = 100 Then
                If HashiraData(HH2, 1) >= ZahyoChi(3) - SakuzuGosa And HashiraData(HH2, 1) <= ZahyoChi(3) + SakuzuGosa And _
                   HashiraData(HH2, 2) >= ZahyoChi(4) - SakuzuGosa And HashiraData(HH2, 2) <= ZahyoChi(4) + SakuzuGosa Then
                    ModoriChi(0) = 2                                          '終点に柱あり
                    Exit For
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Acts only while HeikoHukusyaChk is True and clears that flag, so a second call does nothing.
    ''' </summary>
    Private Sub OffSetBordHyoji()
        If Not HeikoHukusyaChk Then
            Exit Sub
        End If
        ' DoEvents lets pending messages be handled before the input controls are disabled and
        ' RalviTec.OffsetBord is closed.
        Application.DoEvents()
        Panel入力状態.Enabled = False
        GroupBox1.Enabled = False
        GroupBox2.Enabled = False
        ToolStrip1.Enabled = False
        main_bord.Enabled = False
        Combo接合部ＩＤ一覧.Enabled = False
        Button部材初期値.Enabled = False
        HeikoHukusyaChk = False
        Call RalviTec.OffsetBord.Close()

    End Sub

    ''' <summary>
    ''' Deletes the lock this PC holds (KanriPCname) before a lock of another file is taken over or
    ''' only looked at, so the earlier design is not left locked.
    ''' </summary>
    Private Sub 旧ロック解放()
        ' The comparison ignores case, so a held lock on the same path as YomikomiFileName, the
        ' one being taken over, is kept rather than deleted.
        If HAYAIMONOGATI = True And LCase(KanriPCname) <> LCase(YomikomiFileName) Then
            If Dir(KanriPCname, FileAttribute.Hidden) <> "" Then
                SetAttr(KanriPCname, FileAttribute.Normal)
                System.IO.File.Delete(KanriPCname)
            End If
        End If
    End Sub
#End Region

End Class
