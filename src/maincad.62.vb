' Handles the form's save commands, its new-document command and a digit-only filter for the many
' numeric text boxes. The WallStat CSV save asks for a path, splits it into the shared
' WallStatDRIVE folder and FileName2 name, then calls WallStatデータSave. The overwrite save checks
' FileName, HAYAIMONOGATI and DATADRIVE before calling savefileALL. On their normal paths both
' savers disable the menus, panels and toolbars (or only TabControl1 when JikuHyoji is 4) around
' the work and re-enable the same set afterwards. Both reset HozonCHK, which the key-press filter
' sets on every keystroke.
Option Strict Off
Option Explicit On
Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    ''*********************************************************************************
    '''''' ＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊
    '''''' ＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊
    '''''' ＊＊＊　　Ｗａｌｌｓｔａｔ用ＣＳＶデータを作成する処理関係　　　＊＊＊
    '''''' ＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊
    '''''' ＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊
    '''''' *********************************************************************************

    ' wallstat用ＣＳＶデータ名前指定保存空白×　作成
    Private Sub 名前保存操作2()

        Dim wname As String = ""
        Dim savename As String = ""
        Dim wFolder As String = ""

        Dim foC As Integer = 0
        Dim htoC As Integer = 0

        ' PTypeChk must reach 10 to continue; when it is not 1, Pswkakunin is called first and may
        ' change it. The same check is repeated before the dialog and again before writing, and a
        ' failure at any of them ends the routine.
        If PTypeChk <> 1 Then
            Pswkakunin()
        End If
        If PTypeChk <> 10 Then
            Exit Sub
        End If

        ' JikuHyoji chooses what gets locked. 0 disables the main menu, input panel, group boxes,
        ' toolbar and board and hides the status bar; 4 disables only TabControl1; other values
        ' lock nothing. The block under bbbbbbbb undoes exactly the same set.
        If (JikuHyoji = 0) Then  '概要表示
            '上部メインメニュー
            ファイルToolStripMenuItem.Enabled = False
            読込履歴ToolStripMenuItem.Enabled = False
            編集ToolStripMenuItem.Enabled = False
            表示ToolStripMenuItem.Enabled = False
            環境設定ToolStripMenuItem.Enabled = False
            ヘルプToolStripMenuItem.Enabled = False
            ' DoEvents processes pending messages so the disabled menu items repaint before the
            ' remaining controls are switched off.
            Application.DoEvents()
            Panel入力状態.Enabled = False
            GroupBox1.Enabled = False
            GroupBox2.Enabled = False
            ToolStrip1.Enabled = False
            main_bord.Enabled = False
            StatusStrip1.Visible = False

        ElseIf (JikuHyoji = 4) Then  '電卓
            TabControl1.Enabled = False
        End If

        ' These flags are cleared before the user picks a file, so they stay False even if the
        ' dialog is cancelled.
        HozonCHK = False
        GaiyoSetteiCHK = False

        If PTypeChk <> 1 Then
            Pswkakunin()
        End If
        If PTypeChk <> 10 Then
            Exit Sub
        End If

        SaveFileDialog1.OverwritePrompt = True

        ' Starting folder order: the last WallStat folder, else KihonFolder if it exists, else the
        ' user's Documents folder.
        If WallStatDRIVE = "" Then
            If System.IO.Directory.Exists(KihonFolder) = True Then
                SaveFileDialog1.InitialDirectory = KihonFolder
            Else
                SaveFileDialog1.InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyDocuments
            End If
        Else
            SaveFileDialog1.InitialDirectory = WallStatDRIVE
        End If
        SaveFileDialog1.Filter = "wallstat用ﾌｧｲﾙ (*.csv)|*.csv"
        ' The suggested name drops everything from the first dot on, but only when that dot is not
        ' the first character. For example, "house.tkcn" gives InStr 6, and Left 5 gives "house".
        ' With no FileName2, the name comes from FileName and is stored back into FileName2; with
        ' neither, the box starts empty.
        If FileName2 = "" Then
            If FileName = "" Then
                SaveFileDialog1.FileName = ""
                GoTo zzzz
            End If
            If InStr(FileName, ".") > 1 Then
                FileName2 = Microsoft.VisualBasic.Left(FileName, InStr(FileName, ".") - 1)
            Else
                FileName2 = FileName
            End If
            SaveFileDialog1.FileName = FileName2
            GoTo zzzz
        End If
        ' A FileName2 left by an earlier run still carries its ".csv" extension (see the split
        ' below), so it is stripped the same way.
        If InStr(FileName2, ".") > 1 Then
            FileName2 = Microsoft.VisualBasic.Left(FileName2, InStr(FileName2, ".") - 1)
        End If
        SaveFileDialog1.FileName = FileName2
zzzz:
        If SaveFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' Normalising "/" to "\" lets the backslash counting below see every separator.
            SaveFileDialog1.FileName = Replace(SaveFileDialog1.FileName, "/", "\")
            wFolder = SaveFileDialog1.FileName
            ' Each pass removes one leading segment up to a backslash. A path with at most 10
            ' backslashes runs out on or before pass 11 and jumps to aaaaaa. With 11 or more, all
            ' 11 passes complete and the too-deep warning is shown instead of saving. For example,
            ' "C:\w\a.csv" leaves the loop on pass 3.
            For htoC = 1 To 11
                If InStr(wFolder, "\") > 0 Then
                    foC = InStr(wFolder, "\")
                    wFolder = Mid(wFolder, foC + 1)
                Else
                    GoTo aaaaaa
                End If
            Next
            MessageBox.Show("フォルダの階層が深すぎて、保存できません。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            GoTo bbbbbbbb
aaaaaa:
            WallStatDRIVE = ""
            savename = SaveFileDialog1.FileName
            ' Each pass appends one segment, with its trailing backslash, to WallStatDRIVE; the
            ' trim afterwards removes the last backslash. "C:\w\a.csv" gives WallStatDRIVE "C:\w"
            ' and FileName2 "a.csv". Eleven passes cover every path the depth check lets through.
            For htoC = 0 To 10
                If InStr(savename, "\") > 0 Then
                    WallStatDRIVE &= Microsoft.VisualBasic.Left((savename), InStr((savename), "\"))
                    savename = Mid(savename, InStr(savename, "\") + 1)
                Else
                    Exit For
                End If
            Next
            WallStatDRIVE = Microsoft.VisualBasic.Left(WallStatDRIVE, Len(WallStatDRIVE) - 1)
            FileName2 = savename
            If PTypeChk <> 1 Then
                Pswkakunin()
            End If
            If PTypeChk <> 10 Then
                Exit Sub
            End If

            ' WallStatDRIVE and FileName2 are set before this call, and WallStatDRIVE also becomes
            ' the next dialog's starting folder.
            WallStatデータSave()
        End If
bbbbbbbb:
        If (JikuHyoji = 0) Then  '概要表示
            ファイルToolStripMenuItem.Enabled = True
            ' The history menu is re-enabled only when KOJIFOLDACount is above zero.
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

        ElseIf (JikuHyoji = 4) Then  '電卓
            TabControl1.Enabled = True
        End If
    End Sub

    '上書き保存
    Private Sub 上書保存操作()

        Dim savename As String = ""

        ' Overwrite is allowed only for a non-empty FileName whose last four characters are
        ' "tkcn"; any other name is sent to save-as.
        If (FileName = "") Or (Microsoft.VisualBasic.Right(FileName, 4) <> "tkcn") Then
            MessageBox.Show("ファイル名が無い又は拡張子が違っている為" & Chr(13) & "上書き保存できません。" & Chr(13) & Chr(13) & "名前を付けて保存して下さい。", "保存不能", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        ' The message treats HAYAIMONOGATI False as a read-only open, and the overwrite is
        ' refused.
        If HAYAIMONOGATI = False Then
            MessageBox.Show("読込専用として開いていますので、上書き保存はできません。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        ' Button2 makes No the default, so pressing Enter cancels the save.
        If MessageBox.Show("上書き保存します。" & Chr(13) & Chr(13) & "よろしいですか？", "確　認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        FileChk = 3
        If (JikuHyoji = 0) Then  '概要表示
            '上部メインメニュー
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

        ElseIf (JikuHyoji = 4) Then  '電卓
            TabControl1.Enabled = False
        End If


        ' HozonTime is reset before the folder check, so it is zero even when the save is skipped.
        HozonTime = 0
        ' DATADRIVE must still exist, and a disconnected network drive fails here. On failure
        ' nothing is written and the flags keep their values, but the controls are still
        ' re-enabled at bbbb.
        If System.IO.Directory.Exists(DATADRIVE) = True Then
        Else
            MessageBox.Show("設定されていたドライブ・フォルダが、見つかりません。" & Chr(13) & "ネットワークドライブの場合、そのドライブに接続されていません。" & Chr(13) & Chr(13) & "「名前を付けて保存」より、別の場所に保存し手下さい。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            GoTo bbbb
        End If

        savefileALL()
        ' Here the flags are cleared only after savefileALL returns, unlike the CSV save, which
        ' clears them before its dialog.
        HozonCHK = False
        GaiyoSetteiCHK = False

bbbb:

        If (JikuHyoji = 0) Then  '概要表示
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

        ElseIf (JikuHyoji = 4) Then  '電卓
            TabControl1.Enabled = True
        End If
    End Sub

    Private Sub 新規作成操作()
        StatusStrip1.Visible = False
        SentakuZumiChk = False
        ' Zoom is derived linearly from HyojunBairitu; a value of 100 gives 100 × 0.005 + 0.023 =
        ' 0.523.
        scaleFactor = HyojunBairitu * 0.005 + 0.023
        ' The view origin and every floor toolbar check are reset before FileNew runs.
        GentenX = 0
        GentenY = 0
        ToolStrip概要.Checked = False
        ToolStrip１階.Checked = False
        ToolStrip２階.Checked = False
        ToolStrip３階.Checked = False
        ToolStripＲ階.Checked = False

        Call FileNew()
    End Sub


    '数字以外は受け付けないためのイベント
    Private Sub Text数字以外_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text柱間寸法.KeyPress, Text３階床面積.KeyPress, Text２階床面積.KeyPress, Text１階床面積.KeyPress, Text３階建物重量.KeyPress, Text２階建物重量.KeyPress, Text１階建物重量.KeyPress, Text３階高.KeyPress, Text２階高.KeyPress, Text１階高.KeyPress, Text窓小窓下.KeyPress, Text窓小建具.KeyPress, Text窓中窓下.KeyPress, Text窓中建具.KeyPress, Text窓大窓下.KeyPress, Text窓大建具.KeyPress, Text掃出窓下.KeyPress, Text掃出建具.KeyPress, Text準壁天井高.KeyPress, TextＲ階建物重量.KeyPress, Text屋根仕上重量11.KeyPress, Text軒の出係数1.KeyPress, Text屋根勾配係数1.KeyPress, Text屋根重量1.KeyPress, Text屋根面積1.KeyPress, Text内壁開口率1.KeyPress, Text内壁長1.KeyPress, Text内壁重量1.KeyPress, Text内壁面積1.KeyPress, Text内壁仕上重量11.KeyPress, Text外壁開口率1.KeyPress, Text外壁長1.KeyPress, Text外壁重量1.KeyPress, Text外壁面積1.KeyPress, Text外壁仕上重量11.KeyPress, Text屋根単位重量1.KeyPress, Textバル採用重量1.KeyPress, Textバル積載1.KeyPress, Textバル荷重1.KeyPress, Textバル重量1.KeyPress, Textバル面積1.KeyPress, Text床採用重量1.KeyPress, Text床積載荷重1.KeyPress, Text床重量1.KeyPress, Text床面積1.KeyPress, Text小屋裏重量1.KeyPress, Text屋根仕上重量13.KeyPress, Text屋根仕上重量12.KeyPress, Text小屋裏面積2.KeyPress, Text小屋裏積載2.KeyPress, Text小屋裏荷重2.KeyPress, Text小屋裏重量2.KeyPress, Text屋根採用重量2.KeyPress, Text屋根仕上重量21.KeyPress, Text屋根勾配係数2.KeyPress, Text屋根仕上重量23.KeyPress, Text屋根仕上重量22.KeyPress, Text軒の出係数2.KeyPress, Text屋根単位重量2.KeyPress, Text屋根重量2.KeyPress, Text屋根面積2.KeyPress, Text内壁採用重量1.KeyPress, Text内壁仕上重量13.KeyPress, Text内壁仕上重量12.KeyPress, Text外壁採用重量1.KeyPress, Text外壁仕上重量13.KeyPress, Text外壁仕上重量12.KeyPress, Text小屋裏面積1.KeyPress, Text小屋裏積載1.KeyPress, Text小屋裏荷重1.KeyPress, Text屋根採用重量1.KeyPress, Text床仕上重量13.KeyPress, Text床仕上重量12.KeyPress, Text床仕上重量11.KeyPress, Textバル採用重量2.KeyPress, Textバル積載2.KeyPress, Textバル荷重2.KeyPress, Textバル重量2.KeyPress, Textバル面積2.KeyPress, Text床仕上重量23.KeyPress, Text床仕上重量22.KeyPress, Text床仕上重量21.KeyPress, Text床採用重量2.KeyPress, Text床積載荷重2.KeyPress, Text床重量2.KeyPress, Text床面積2.KeyPress, Text内壁採用重量2.KeyPress, Text内壁仕上重量23.KeyPress, Text内壁仕上重量22.KeyPress, Text内壁仕上重量21.KeyPress, Text内壁開口率2.KeyPress, Text内壁長2.KeyPress, Text内壁重量2.KeyPress, Text内壁面積2.KeyPress, Text外壁採用重量2.KeyPress, Text外壁仕上重量23.KeyPress, Text外壁仕上重量22.KeyPress, Text外壁仕上重量21.KeyPress, Text外壁開口率2.KeyPress, Text外壁長2.KeyPress, Text外壁重量2.KeyPress, Text外壁面積2.KeyPress, Text内壁採用重量3.KeyPress, Text内壁仕上重量33.KeyPress, Text内壁仕上重量32.KeyPress, Text内壁仕上重量31.KeyPress, Text内壁開口率3.KeyPress, Text内壁長3.KeyPress, Text内壁重量3.KeyPress, Text内壁面積3.KeyPress, Text外壁採用重量3.KeyPress, Text外壁仕上重量33.KeyPress, Text外壁仕上重量32.KeyPress, Text外壁仕上重量31.KeyPress, Text外壁開口率3.KeyPress, Text外壁長3.KeyPress, Text外壁重量3.KeyPress, Text外壁面積3.KeyPress, Text小屋裏面積3.KeyPress, Text小屋裏積載3.KeyPress, Text小屋裏荷重3.KeyPress, Text小屋裏重量3.KeyPress, Text屋根採用重量3.KeyPress, Text屋根仕上重量31.KeyPress, Text屋根勾配係数3.KeyPress, Text屋根仕上重量33.KeyPress, Text屋根仕上重量32.KeyPress, Text軒の出係数3.KeyPress, Text屋根単位重量3.KeyPress, Text屋根重量3.KeyPress, Text屋根面積3.KeyPress, Text床仕上重量33.KeyPress, Text床仕上重量32.KeyPress, Text床仕上重量31.KeyPress, Text床採用重量3.KeyPress, Text床積載荷重3.KeyPress, Text床重量3.KeyPress, Text床面積3.KeyPress
        ' Any key press in these boxes sets HozonCHK, including one that is rejected below.
        HozonCHK = True
        ' Only digits 0–9, Backspace and "." get through. Anything else, including "-" and control
        ' characters such as Ctrl+V, is discarded by setting Handled. The number of dots is not
        ' limited.
        If e.KeyChar < "0" Or e.KeyChar > "9" Then
            If e.KeyChar = ControlChars.Back Then
            ElseIf e.KeyChar = "." Then
            Else
                e.Handled = True
            End If
        End If
    End Sub

End Class
