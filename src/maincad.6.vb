' Loads two binary settings files into shared arrays, and on any read error warns the user,
' deletes that file and calls a default-settings routine instead. The two 優先権 routines read three
' lines from a hidden file into ZZ and set YusenkenChk when the read fails. Resize and Activated
' keep the panels laid out and redraw the board. Closing asks for confirmation, then updates the
' counter in RalviTec5KidoPCdai.DAT, copies window bounds, drives and form settings into
' KankyoSettei, and writes it back to 倒壊解析Con.dat, which is the same file 環境設定ファイル reads.
Partial Public Class maincad
    Inherits System.Windows.Forms.Form


    Private Sub 環境設定ファイル()
        ' Any error in opening or reading jumps to 再設定, so a missing file or one FileGet cannot
        ' map onto KankyoSettei takes the reset path.
        On Error GoTo 再設定

        Dim r As String = KihonFolder & "\倒壊解析Con.dat" '環境設定倒壊Definiton
        ' fileNO is a shared field, so the error handler closes the same number that was opened
        ' here.
        fileNO = FreeFile()
        FileOpen(fileNO, r, OpenMode.Binary, OpenAccess.Read)
        FileGet(fileNO, KankyoSettei)
        FileClose(fileNO)

        Exit Sub

再設定:
        ' The handle is closed before deleting, because a file still open here could not be
        ' deleted.
        FileClose(fileNO)

        MessageBox.Show("環境設定ファイルに不具合が、生じています。" & vbCr & vbCr & _
                        "今までの環境設定を破棄し、デフォルトの環境設定で読み込みます。", _
                        "注意", MessageBoxButtons.OK, MessageBoxIcon.Warning)

        ' The bad file is removed before 初期環境設定 runs, so the next start does not meet the same
        ' file again.
        System.IO.File.Delete(r)
        初期環境設定()

    End Sub
    Private Sub 建物重量環境設定ファイル()
        ' Follows the same read-or-reset pattern as 環境設定ファイル, but for ChitairyokuKankyo.
        On Error GoTo 再設定

        Dim r As String = KihonFolder & "\建物重量環境設定.dat"
        fileNO = FreeFile()
        FileOpen(fileNO, r, OpenMode.Binary, OpenAccess.Read)
        FileGet(fileNO, ChitairyokuKankyo)
        FileClose(fileNO)

        Exit Sub

再設定:
        FileClose(fileNO)

        MessageBox.Show("建物重量環境設定ファイルに不具合が、生じています。" & vbCr & vbCr & _
                        "今までの建物重量環境設定を破棄し、" & vbCr & _
                        "デフォルトの建物重量環境設定で読み込みます。", _
                        "注意", MessageBoxButtons.OK, MessageBoxIcon.Warning)

        System.IO.File.Delete(r)
        初期建物重量環境設定()

    End Sub
    Private Sub 優先権()
        On Error GoTo 再設定

        ' Clearing first means a short file leaves later entries empty: with one line, ZZ(0) is
        ' filled, the second LineInput fails at end of file, and ZZ(1) and ZZ(2) stay "".
        ZZ(0) = "" '壁Ck５優先権
        ZZ(1) = "" '壁Ck４優先権
        ZZ(2) = "" '壁量計算優先権
        ' The file is kept hidden, so the attribute is set to normal before it is opened and set
        ' back to hidden after a good read.
        SetAttr(YomikomiFileName, vbNormal)
        FileOpen(1, YomikomiFileName, OpenMode.Input, OpenAccess.Default)
        ZZ(0) = LineInput(1) '壁Ck５優先権
        ZZ(1) = LineInput(1) '壁Ck４優先権
        ZZ(2) = LineInput(1) '壁量計算優先権
        FileClose(1)
        SetAttr(YomikomiFileName, vbHidden)
        Exit Sub
再設定:

        FileClose(1)

        MessageBox.Show("優先権を書き込んだファイルに不具合が生じています。" & vbCr & _
                        "削除します。" & vbCr & vbCr & _
                        "一旦、壁Ｃｈｅｃｋ５を終了します。", _
                        "注意", MessageBoxButtons.OK, MessageBoxIcon.Warning)

        'RalviTec5優先権
        '壁Ｃｈｅｃｋ５

        SetAttr(YomikomiFileName, vbNormal)
        System.IO.File.Delete(YomikomiFileName)

        ' YusenkenChk is set only on this failure path, after the file has been deleted.
        YusenkenChk = True

    End Sub

    ''' <summary>
    ''' Same as 優先権; only the warning text differs.
    ''' </summary>
    Private Sub 優先権2()
        On Error GoTo 再設定

        ZZ(0) = "" '壁Ck５優先権
        ZZ(1) = "" '壁Ck４優先権
        ZZ(2) = "" '壁量計算優先権
        SetAttr(YomikomiFileName, vbNormal)
        FileOpen(1, YomikomiFileName, OpenMode.Input, OpenAccess.Default)
        ZZ(0) = LineInput(1) '壁Ck５優先権
        ZZ(1) = LineInput(1) '壁Ck４優先権
        ZZ(2) = LineInput(1) '壁量計算優先権
        FileClose(1)
        SetAttr(YomikomiFileName, vbHidden)
        Exit Sub
再設定:

        FileClose(1)

        MessageBox.Show("優先権を書き込んだファイルに不具合が生じています。" & vbCr & _
                        "優先権のファイル削除します。", _
                        "注意", MessageBoxButtons.OK, MessageBoxIcon.Warning)

        'RalviTec5優先権
        '壁Ｃｈｅｃｋ５

        SetAttr(YomikomiFileName, vbNormal)
        System.IO.File.Delete(YomikomiFileName)

        YusenkenChk = True
    End Sub

    Private Sub maincad_Activated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Activated

        ' An open child form is brought forward instead, and the board is not redrawn.
        If wallstatFormChk = True Then wallstatHP.BringToFront() : Exit Sub

        If HelpFormChk = True Then HelpForm.BringToFront() : Exit Sub
        If VersionFormChk = True Then Versionaa.BringToFront() : Exit Sub
        If KankyoFormChk = True Then kankyo.BringToFront() : Exit Sub

        If JikuHyoji = 0 Then
            GamenSaihyoji()
            main_bord.Focus()
        End If
    End Sub

    Private Sub maincad_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize

        ' Centring example: Me.Width 1000 gives a width of 970 and Left = Int(30 / 2) - 8 = 7.
        Panelドラッグドロップ.Width = Me.Width - 30
        Panelドラッグドロップ.Height = TabControl1.Height '　230302注意Ｕｆｌａｇは、Ｗｍ＿ＳＩＺＥＣｈａｎｇｅｄ起動Ｂｅｆｏｒｅ。
        Panelドラッグドロップ.Left = Int((Me.Width - Panelドラッグドロップ.Width) / 2) - 8
        Panelドラッグドロップ.Top = 55

        Panel進捗.Left = Int((Me.Width - Panel進捗.Width) / 2 - 3)
        Panel進捗.Top = Int((Me.Height - Panel進捗.Height) / 2)

        ' The combo fills the board minus 50 up to a cap of 750; a 600-wide board gives 550. The
        ' button always sits right after it.
        If main_bord.Width < 800 Then
            Combo接合部ＩＤ一覧.Width = main_bord.Width - 50
            Button部材初期値.Left = Combo接合部ＩＤ一覧.Left + Combo接合部ＩＤ一覧.Width
        Else
            Combo接合部ＩＤ一覧.Width = 750
            Button部材初期値.Left = Combo接合部ＩＤ一覧.Left + Combo接合部ＩＤ一覧.Width
        End If

        GamenSaihyoji()

    End Sub

    Private Sub maincad_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        Dim KidoPCdaiFileName As String = ""
        Dim fname As String = ""
        Dim fn As String = ""
        Dim I As Integer = 0
        Dim J As Integer = 0

        ' Button2 (No) is the default; answering No cancels the close.
        If MessageBox.Show("終了します。" & vbCr & vbCr & "よろしいですか？", _
                           "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, _
                           MessageBoxDefaultButton.Button2) = DialogResult.Yes Then

            If KOJIFOLDACount > 0 Then
                読込記録保存()
            End If

            TempCad削除()

            ' With no counter file, the count is taken as 1. At 1 the file is deleted; otherwise
            ' it is rewritten one lower with the total kept, so 3 becomes 2.
            If Dir(TempPath & "RalviTec5KidoPCdai.DAT", FileAttribute.Normal) <> "" Then
                fileNO = FreeFile()
                FileOpen(fileNO, TempPath & "RalviTec5KidoPCdai.DAT", OpenMode.Input)
                KidoPCdai = LineInput(fileNO)
                KidoPCdaiTotalNo = LineInput(fileNO)
                FileClose(fileNO)
            Else
                KidoPCdai = 1
            End If

            If KidoPCdai = 1 Then
                If Dir(TempPath & "RalviTec5KidoPCdai.DAT", FileAttribute.Normal) <> "" Then
                    System.IO.File.Delete(TempPath & "RalviTec5KidoPCdai.DAT")
                End If
            Else
                KidoPCdai = KidoPCdai - 1
                fileNO = FreeFile()
                FileOpen(fileNO, TempPath & "RalviTec5KidoPCdai.DAT", OpenMode.Output)
                PrintLine(fileNO, KidoPCdai)
                PrintLine(fileNO, KidoPCdaiTotalNo)
                FileClose(fileNO)
            End If


            ' A minimized state is not saved. Bounds are stored only when the state is Normal
            ' (value 0), so a maximized window keeps its last normal bounds.
            If Me.WindowState <> FormWindowState.Minimized Then '123103
                KankyoSettei(4) = Me.WindowState
                If KankyoSettei(4) = "0" Then
                    KankyoSettei(0) = Me.Left
                    KankyoSettei(1) = Me.Top
                    KankyoSettei(2) = Me.Width
                    KankyoSettei(3) = Me.Height
                End If
            End If

            KankyoSettei(45) = DATADRIVE
            KankyoSettei(46) = KabeDRIVE
            KankyoSettei(47) = WallStatDRIVE
            KankyoSettei(48) = TaishinDRIVE
            KankyoSettei(49) = TaihiDRIVE

            '１２４用紙フォーム

            KankyoSettei(300) = KoFormSettei(0, 0)
            ' Rows 0–5 of KoFormSettei, two columns each, go into slots 300–311 in row order: slot
            ' = 300 + 2 × row + column.
            KankyoSettei(301) = KoFormSettei(0, 1)
            KankyoSettei(302) = KoFormSettei(1, 0)
            KankyoSettei(303) = KoFormSettei(1, 1)
            KankyoSettei(304) = KoFormSettei(2, 0)
            KankyoSettei(305) = KoFormSettei(2, 1)
            KankyoSettei(306) = KoFormSettei(3, 0)
            KankyoSettei(307) = KoFormSettei(3, 1)
            KankyoSettei(308) = KoFormSettei(4, 0)
            KankyoSettei(309) = KoFormSettei(4, 1)
            KankyoSettei(310) = KoFormSettei(5, 0)
            KankyoSettei(311) = KoFormSettei(5, 1)

            ' The old file is deleted before writing, since Binary mode does not truncate and a
            ' shorter FilePut would leave old trailing bytes.
            If KankyoDataChk = True Then

                KidoPCdaiFileName = KihonFolder & "\倒壊解析Con.dat" '環境設定倒壊Definiton
                fname = Dir(KidoPCdaiFileName, FileAttribute.Normal)
                If fname <> "" Then
                    ' FozonHenkoChk2 only selects between File.Delete and Kill; both remove the
                    ' file.
                    If FozonHenkoChk2 = True Then ''230703
                        System.IO.File.Delete(KidoPCdaiFileName)
                    Else
                        Kill(KidoPCdaiFileName)
                    End If
                End If
                fileNO = FreeFile()
                FileOpen(fileNO, KidoPCdaiFileName, OpenMode.Binary, OpenAccess.Write)
                FilePut(fileNO, KankyoSettei)
                FileClose(fileNO)
            End If

            If ZokuseiHensyuFormChk = True Then zokuseihensyu.Close()
            If ZokuseiHensyu1FormChk = True Then zokuseihensyu1.Close()

            If KankyoFormChk = True Then kankyo.Close()
            If HeikoHukusyaChk = True Then OffsetBord.Close()
            ' Dir with the Hidden attribute also finds hidden files. The attribute is cleared
            ' before File.Delete.
            If HAYAIMONOGATI = True Then
                fn = Dir(KanriPCname, FileAttribute.Hidden)
                If fn <> "" Then
                    SetAttr(KanriPCname, vbNormal)
                    System.IO.File.Delete(KanriPCname)
                End If
            End If
        Else
            ' Cancelling keeps the form open, and nothing above is saved.
            e.Cancel = True
            Exit Sub
        End If
    End Sub

End Class
