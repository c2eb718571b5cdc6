' The file jobs of the ファイル and 読込履歴 menus, run through the main window as the program joins them.
' Paths are written the program's way (folders joined with "\"); MONO_IOMAP=all maps them.
Imports System.Reflection

Public Class FileTests

    ''' <summary>A fresh folder under the program's data folder, for the files a test makes.</summary>
    Private Shared Function 試験フォルダ() As String
        ' Eight hex digits of a new GUID keep each test's folder apart.
        Dim d = Module1.KihonFolder & "\試験" & Guid.NewGuid().ToString("N").Substring(0, 8)
        IO.Directory.CreateDirectory(d)
        Return d
    End Function

    ''' <summary>Members on two storeys: two columns, a beam and a wall, the reference point and the summary.</summary>
    Private Shared Sub 二階建を作る(m As maincad)
        m.Text建物名称.Text = "試験邸"
        m.Radio２階建.Checked = True
        ' Both Radio２階建 and Kaidate are set, so the module value matches the button whatever the
        ' button's handler does.
        Module1.Kaidate = 1
        Module1.HashiraCount = 2
        ' A fractional Y of 910.5 lets a read-back that loses decimals show up.
        Module1.HashiraData(0, 0) = 1 : Module1.HashiraData(0, 1) = 0 : Module1.HashiraData(0, 2) = 910.5 : Module1.HashiraData(0, 7) = "105*105"
        Module1.HashiraData(1, 0) = 2 : Module1.HashiraData(1, 1) = 1820 : Module1.HashiraData(1, 2) = 0 : Module1.HashiraData(1, 7) = "120*120"
        Module1.OukaZaiCount = 1
        Module1.OukaZaiData(0, 0) = 2 : Module1.OukaZaiData(0, 1) = 0 : Module1.OukaZaiData(0, 3) = 3640 : Module1.OukaZaiData(0, 11) = "101  E75"
        Module1.Kabe1Count = 1
        Module1.Kabe1Data(0, 0) = 1 : Module1.Kabe1Data(0, 3) = 1820 : Module1.Kabe1Data(0, 7) = "525  構造用合板"
        Module1.KijuntenData(0) = 1 : Module1.KijuntenData(1) = 0.91 : Module1.KijuntenData(2) = 0.91
    End Sub

    Private Shared Sub 二階建か確かめる(m As maincad)
        ' Only these cells are compared. CInt and CDbl make the check hold whatever numeric type
        ' the reader puts back into the Object cells.
        Assert.Equal("試験邸", m.Text建物名称.Text)
        Assert.True(m.Radio２階建.Checked)
        Assert.Equal(2, CInt(Module1.HashiraCount))
        Assert.Equal(910.5, CDbl(Module1.HashiraData(0, 2)))
        Assert.Equal(2, CInt(Module1.HashiraData(1, 0)))
        Assert.Equal(1820.0, CDbl(Module1.HashiraData(1, 1)))
        Assert.Equal(1, CInt(Module1.OukaZaiCount))
        Assert.Equal(3640.0, CDbl(Module1.OukaZaiData(0, 3)))
        Assert.Equal("101  E75", CStr(Module1.OukaZaiData(0, 11)))
        Assert.Equal(1, CInt(Module1.Kabe1Count))
        Assert.Equal("525  構造用合板", CStr(Module1.Kabe1Data(0, 7)))
        Assert.Equal(0.91, CDbl(Module1.KijuntenData(1)))
    End Sub

    ''' <summary>Writes the two-storey project to folder\name with the program's writer, as 上書き保存 does.</summary>
    Private Shared Function 保存済みの二階建(m As maincad, folder As String, name As String) As String
        二階建を作る(m)
        ' DATADRIVE and FileName name the target file, and savefileALL is private, so it is
        ' reached through CallPrivate.
        Module1.DATADRIVE = folder
        Module1.FileName = name
        Module1.FileChk = 3
        CallPrivate(m, "savefileALL")
        ' FileNew clears the data in memory after writing, so whatever a later open shows must
        ' have come from the file.
        Module1.FileNew()
        Return folder & "\" & name
    End Function

    ''' <summary>Keeps the bytes of the given files (or their absence) and puts them back after action.</summary>
    Private Shared Sub ファイルを戻す(paths As String(), action As Action)
        ' Select keeps the order of paths, so kept(i) belongs to paths(i), and Nothing stands for
        ' a file that did not exist.
        Dim kept = paths.Select(Function(p) If(IO.File.Exists(p), IO.File.ReadAllBytes(p), Nothing)).ToList()
        Try
            action()
        Finally
            ' This runs in Finally, so the program's own files are put back even when an assertion
            ' inside action fails. Files that were absent are deleted again, and the others are
            ' rewritten byte for byte.
            For i = 0 To paths.Length - 1
                If kept(i) Is Nothing Then
                    If IO.File.Exists(paths(i)) Then IO.File.Delete(paths(i))
                Else
                    IO.File.WriteAllBytes(paths(i), kept(i))
                End If
            Next
        End Try
    End Sub

    ''' <summary>Runs action while the file dialog d, once shown, is given path and its open/save button pressed (Nothing: cancelled).</summary>
    Private Shared Sub ダイアログで(d As FileDialog, path As String, action As Action)
        Dim flags = BindingFlags.NonPublic Or BindingFlags.Instance
        ' The Windows Forms timer ticks on the UI thread, which keeps pumping messages while the
        ' modal dialog is open, so the handler below runs inside the dialog every 50 ms.
        Dim t As New Timer With {.Interval = 50}
        AddHandler t.Tick,
            Sub()
                ' form, cancelButton, fileNameComboBox and openSaveButton are private fields of
                ' Mono's FileDialog. Until the form exists and is visible, the tick does nothing
                ' and waits.
                Dim f = CType(GetType(FileDialog).GetField("form", flags).GetValue(d), Form)
                If f Is Nothing OrElse Not f.Visible Then Exit Sub
                ' The timer is stopped before acting, so one dialog gets exactly one answer even
                ' if another tick would come while the button's work runs.
                t.Stop()
                If path Is Nothing Then
                    CType(GetType(FileDialog).GetField("cancelButton", flags).GetValue(d), Button).PerformClick()
                    Exit Sub
                End If
                ' The path is typed into the file name box, then the open/save button is pressed
                ' as a user would.
                CType(GetType(FileDialog).GetField("fileNameComboBox", flags).GetValue(d), ComboBox).Text = path
                CType(GetType(FileDialog).GetField("openSaveButton", flags).GetValue(d), Button).PerformClick()
            End Sub
        t.Start()
        Try
            Answering(action)
        Finally
            ' Stopping and disposing in Finally keeps the timer from firing into a later dialog
            ' when action shows none or throws.
            t.Stop()
            t.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub New_project_after_confirming_clears_the_members_shows_the_summary_and_removes_this_PCs_lock()
        Dim m = StartMain()
        Dim d = 試験フォルダ()
        ' The lock file holds this PC's Hostname, and HAYAIMONOGATI and KanriPCname point the
        ' program at it as the lock it holds.
        Dim lockFile = d & "\家.$tkc"
        IO.File.WriteAllText(lockFile, Module1.Hostname)
        Module1.HAYAIMONOGATI = True
        Module1.KanriPCname = lockFile
        二階建を作る(m)
        ' The summary is unchecked first, so its being checked afterwards proves the new project
        ' turned it on.
        m.ToolStrip概要.Checked = False

        ' The lambda answers No to whatever is asked, and the data and the lock must then be
        ' untouched.
        Answering(Sub() m.新規作成ToolStripMenuItem.PerformClick(), Function(c, t) DialogResult.No)
        Assert.Equal(2, CInt(Module1.HashiraCount))
        Assert.True(IO.File.Exists(lockFile))

        ' Without the lambda the confirmation goes through, the members are cleared and this PC's
        ' lock file is deleted.
        Answering(Sub() m.新規作成ToolStripMenuItem.PerformClick())
        Assert.True(Saw("新規にＤＡＴＡを作成"))
        Assert.Equal(0, CInt(Module1.HashiraCount))
        Assert.Equal(0, CInt(Module1.OukaZaiCount))
        Assert.Equal(0, CInt(Module1.Kabe1Count))
        Assert.True(m.ToolStrip概要.Checked)
        Assert.True(m.Panel設計概要.Visible)
        Assert.False(IO.File.Exists(lockFile))
        Assert.False(Module1.HAYAIMONOGATI)
        Assert.Equal("", Module1.FileName)
        CloseMain()
    End Sub

    <Fact>
    Public Sub Save_as_and_overwrite_write_a_two_storey_project_that_reads_back_equal()
        Dim m = StartMain()
        Dim d = 試験フォルダ()
        Dim path = d & "\二階建.tkcn"
        二階建を作る(m)

        ' A cancelled save-as keeps the unsaved-data mark; the save clears it.
        Module1.HozonCHK = True
        ダイアログで(m.SaveFileDialog1, Nothing, Sub() m.名前を付けて保存ToolStripMenuItem.PerformClick())
        ' HozonCHK was set True before the cancelled save-as, which must leave it so, and the real
        ' save below must clear it.
        Assert.True(Module1.HozonCHK)
        ダイアログで(m.SaveFileDialog1, path, Sub() m.名前を付けて保存ToolStripMenuItem.PerformClick())
        Assert.False(Module1.HozonCHK)
        Assert.True(IO.File.Exists(path))
        ' The save writes a .$tkc lock file beside the project. FileName keeps only the name, and
        ' the full path becomes the first history entry.
        Assert.True(IO.File.Exists(d & "\二階建.$tkc"))
        Assert.Equal("二階建.tkcn", Module1.FileName)
        Assert.Equal(path, Module1.KOJIFOLDA(0))

        ' The second column's label is changed, overwritten to the file, then set back in memory,
        ' so reading "135*135" later can only come from the file.
        Module1.HashiraData(1, 7) = "135*135"
        Answering(Sub() m.上書き保存ToolStripMenuItem.PerformClick())
        Assert.True(Saw("上書き保存します"))
        Module1.HashiraData(1, 7) = "120*120"

        Module1.FileNew()
        Module1.RirekiName = path
        Module1.FileChk = 111
        ' After FileNew empties memory, data_read reads the file named by RirekiName, so each
        ' value checked next is read back.
        Answering(Sub() CallPrivate(m, "data_read"))
        Assert.False(Saw("形式が違います"))
        二階建か確かめる(m)
        Assert.Equal("135*135", CStr(Module1.HashiraData(1, 7)))

        ' With a .kkbn name the overwrite is refused. Boxes is cleared first, so the earlier
        ' "上書き保存します" can't satisfy the check that it was not shown again.
        Module1.FileName = "二階建.kkbn"
        Boxes.Clear()
        Answering(Sub() m.上書き保存ToolStripMenuItem.PerformClick())
        Assert.True(Saw("保存不能"))
        Assert.False(Saw("上書き保存します"))
        CloseMain()
    End Sub

    <Fact>
    Public Sub Save_as_then_open_take_the_slash_path_that_Monos_dialogs_give()
        Dim m = StartMain()
        Dim d = 試験フォルダ()
        ' Mono's dialogs return paths with "/", so the test types one, and the program must still
        ' take the folder and the name from it.
        Dim path = d.Replace("\", "/") & "/斜線.tkcn"
        二階建を作る(m)

        ダイアログで(m.SaveFileDialog1, path, Sub() m.名前を付けて保存ToolStripMenuItem.PerformClick())
        Module1.FileNew()
        ダイアログで(m.OpenFileDialog1, path, Sub() m.開くToolStripMenuItem.PerformClick())
        二階建か確かめる(m)
        ' DATADRIVE comes back in the "\" form of d, and the title ends with the name after two
        ' full-width spaces.
        Assert.Equal(d, Module1.DATADRIVE)
        Assert.EndsWith("　　斜線.tkcn", m.Text)
        CloseMain()
    End Sub

    <Fact>
    Public Sub Open_brings_a_project_back_whole_with_its_lock_a_foreign_lock_reads_only_and_a_non_project_is_refused()
        Dim m = StartMain()
        Dim d = 試験フォルダ()
        Dim path = 保存済みの二階建(m, d, "開く.tkcn")
        Dim lockFile = d & "\開く.$tkc"
        ' HozonCHK is cleared so that no unsaved-data question stands before the open.
        Module1.HozonCHK = False

        ダイアログで(m.OpenFileDialog1, path, Sub() m.開くToolStripMenuItem.PerformClick())
        二階建か確かめる(m)
        Assert.True(IO.File.Exists(lockFile))
        ' The lock file's first line is this PC's Hostname, and HAYAIMONOGATI marks that this PC
        ' holds the lock.
        Assert.Equal(Module1.Hostname, IO.File.ReadAllLines(lockFile)(0))
        Assert.True(Module1.HAYAIMONOGATI)
        Assert.Equal("開く.tkcn", Module1.FileName)
        Assert.Equal(d, Module1.DATADRIVE)
        Assert.Contains("開く.tkcn", m.Text)
        Assert.True(m.ファイルToolStripMenuItem.Enabled)

        ' Another project, which another PC holds, opened read-only: this PC's lock of the first goes.
        Dim other = 保存済みの二階建(m, d, "別.tkcn")
        ' The other project's lock names another PC. Opening it warns, and this PC's lock on
        ' 開く.tkcn is given up.
        IO.File.WriteAllLines(d & "\別.$tkc", {"他のＰＣ", "2026年1月1日", "9:00:00"})
        ダイアログで(m.OpenFileDialog1, other, Sub() m.開くToolStripMenuItem.PerformClick())
        Assert.True(Saw("既に、他のＰＣで、開いています。"))
        Assert.False(IO.File.Exists(lockFile))
        Boxes.Clear()

        ' Now 開く.tkcn itself is locked by another PC. The column count is zeroed and HAYAIMONOGATI
        ' cleared, so a read that brings back 2 columns while HAYAIMONOGATI stays False shows the
        ' project opened read-only.
        IO.File.WriteAllLines(lockFile, {"他のＰＣ", "2026年1月1日", "9:00:00"})
        Module1.HAYAIMONOGATI = False
        Module1.HashiraCount = 0
        ダイアログで(m.OpenFileDialog1, path, Sub() m.開くToolStripMenuItem.PerformClick())
        Assert.True(Saw("既に、他のＰＣで、開いています。"))
        Assert.Equal(2, CInt(Module1.HashiraCount))
        Assert.False(Module1.HAYAIMONOGATI)
        Boxes.Clear()
        ' The overwrite is refused as read-only, and the foreign lock's first line is left as it
        ' was.
        Answering(Sub() m.上書き保存ToolStripMenuItem.PerformClick())
        Assert.True(Saw("読込専用として開いています"))
        Assert.Equal("他のＰＣ", IO.File.ReadAllLines(lockFile)(0))

        Dim wrong = d & "\偽物.tkcn"
        ' A plain text file with the project extension must be refused by its contents, and the
        ' column count is expected to be 0 after the refusal.
        IO.File.WriteAllText(wrong, "これは倒壊解析ConvWのデータではありません。")
        ダイアログで(m.OpenFileDialog1, wrong, Sub() m.開くToolStripMenuItem.PerformClick())
        Assert.True(Saw("読込ファイルの形式が違います。"))
        Assert.Equal(0, CInt(Module1.HashiraCount))
        CloseMain()
    End Sub

    <Fact>
    Public Sub The_read_history_reopens_removes_and_offers_to_drop_a_missing_file_and_survives_exit_and_start()
        Dim m = StartMain()
        ' Both files live in the program's data folder and are written by start and exit, so
        ' ファイルを戻す puts them back afterwards.
        Dim history = Module1.KihonFolder & "\読込記録.dat"
        Dim settings = Module1.KihonFolder & "\倒壊解析Con.dat"
        ファイルを戻す({history, settings},
            Sub()
                Dim d = 試験フォルダ()
                Dim path = 保存済みの二階建(m, d, "履歴.tkcn")
                Dim other = 保存済みの二階建(m, d, "別.tkcn")
                Dim missing = d & "\無い.tkcn"
                ' The history lists a missing file first, then two saved projects, and a new main
                ' window is started so that it reads this list.
                IO.File.WriteAllLines(history, {missing, path, other})
                m = StartMain()
                Assert.Equal(3, Module1.KOJIFOLDACount)
                Assert.Equal(missing, m.読込履歴01ToolStripMenuItem.Text)
                ' The private MouseUp handler of the history items is called with the item as
                ' sender. The button decides what happens, while the position does not. The lambda
                ' captures the variable m, so once m is replaced by a new window it calls into the
                ' new one.
                Dim click = Sub(item As ToolStripMenuItem, b As MouseButtons) CallPrivate(m, "読込履歴ToolStripMenuItem_MouseUp", item, New MouseEventArgs(b, 1, 0, 0, 0))

                ' Clicking the missing entry warns and drops it, so the other two move up and the
                ' third menu item is hidden.
                Answering(Sub() click(m.読込履歴01ToolStripMenuItem, MouseButtons.Left))
                Assert.True(Saw("存在していません"))
                Assert.Equal({path, other}, Module1.KOJIFOLDA.Take(Module1.KOJIFOLDACount).ToArray())
                Assert.False(m.読込履歴03ToolStripMenuItem.Visible)

                Module1.HozonCHK = False
                ' Opening the second entry reads 別.tkcn, locks it and moves it to the top of the
                ' history.
                Answering(Sub() click(m.読込履歴02ToolStripMenuItem, MouseButtons.Left))
                二階建か確かめる(m)
                Assert.Equal("別.tkcn", Module1.FileName)
                Assert.True(IO.File.Exists(d & "\別.$tkc"))
                Assert.Equal({other, path}, Module1.KOJIFOLDA.Take(Module1.KOJIFOLDACount).ToArray())
                Assert.Equal(other, m.読込履歴01ToolStripMenuItem.Text)

                ' An entry that is no project is refused, and the window stays usable.
                IO.File.WriteAllText(d & "\メモ.txt", "")
                ' The second entry is swapped for a text file in memory only. The click must
                ' refuse it and leave the menu, toolbar and tabs enabled.
                Module1.KOJIFOLDA(1) = d & "\メモ.txt"
                Answering(Sub() click(m.読込履歴02ToolStripMenuItem, MouseButtons.Left))
                Assert.True(Saw("読込可能なファイルではありません"))
                Assert.True(m.ファイルToolStripMenuItem.Enabled And m.ToolStrip1.Enabled And m.TabControl1.Enabled)

                ' A right click asks to remove the entry and then drops it, leaving one.
                Answering(Sub() click(m.読込履歴02ToolStripMenuItem, MouseButtons.Right))
                Assert.True(Saw("選択読込履歴を削除します"))
                Assert.Equal(1, Module1.KOJIFOLDACount)
                Assert.False(m.読込履歴02ToolStripMenuItem.Visible)

                Answering(Sub() m.Close())
                ' The count is zeroed before the new start, so the value read afterwards comes
                ' from the history written by Close.
                Module1.KOJIFOLDACount = 0
                m = StartMain()
                Assert.Equal({other}, Module1.KOJIFOLDA.Take(Module1.KOJIFOLDACount).ToArray())

                ' Removing the last entry and closing leaves an empty history, which the next
                ' start reads as 0.
                Answering(Sub() click(m.読込履歴01ToolStripMenuItem, MouseButtons.Right))
                Assert.Equal(0, Module1.KOJIFOLDACount)
                Answering(Sub() m.Close())
                StartMain()
                Assert.Equal(0, Module1.KOJIFOLDACount)
                CloseMain()
            End Sub)
    End Sub

    <Fact>
    Public Sub A_project_dropped_on_the_drop_panel_or_given_on_the_command_line_opens()
        Dim m = StartMain()
        Dim d = 試験フォルダ()
        Dim path = 保存済みの二階建(m, d, "ドロップ.tkcn")
        Module1.HozonCHK = False

        ' The help button shows the drop panel and disables the file menu until a file is taken.
        m.ToolStripヘルプ.PerformClick()
        Assert.True(m.Panelドラッグドロップ.Visible)
        Assert.False(m.ファイルToolStripMenuItem.Enabled)
        Dim data As New DataObject(DataFormats.FileDrop, New String() {path})
        ' The private DragDrop handler is called directly with FileDrop data holding the one path.
        ' The panel hides, the menu comes back, and the project is opened and locked.
        Answering(Sub() CallPrivate(m, "Panelドラッグドロップ_DragDrop", m.Panelドラッグドロップ, New DragEventArgs(data, 0, 0, 0, DragDropEffects.Copy, DragDropEffects.Copy)))
        二階建か確かめる(m)
        Assert.False(m.Panelドラッグドロップ.Visible)
        Assert.True(m.ファイルToolStripMenuItem.Enabled)
        Assert.True(IO.File.Exists(d & "\ドロップ.$tkc"))
        Assert.Contains("ドロップ.tkcn", m.Text)

        Dim app = Global.RalviTec.My.MyProject.Application
        ' InternalCommandLine is a non-public property behind CommandLineArgs, and it is set to
        ' the one path so that the main window started next sees it as its argument.
        Dim line = GetType(Microsoft.VisualBasic.ApplicationServices.ConsoleApplicationBase).GetProperty("InternalCommandLine", BindingFlags.NonPublic Or BindingFlags.Instance)
        Dim before = app.CommandLineArgs
        Dim given = 保存済みの二階建(m, d, "引数.tkcn")
        line.SetValue(app, New ObjectModel.ReadOnlyCollection(Of String)({given}))
        Try
            m = StartMain()
        Finally
            ' The original arguments are put back in Finally, so later starts see them again even
            ' when this start fails.
            line.SetValue(app, before)
        End Try
        二階建か確かめる(m)
        Assert.Equal("引数.tkcn", Module1.FileName)
        Assert.Equal(d, Module1.DATADRIVE)
        Assert.True(IO.File.Exists(d & "\引数.$tkc"))
        Assert.Contains("引数.tkcn", m.Text)
        CloseMain()
    End Sub

    <Fact>
    Public Sub The_DATA_folder_items_switch_between_default_and_backup_folders_copy_the_folder_and_show_the_program_folders()
        Dim m = StartMain()
        Dim d = 試験フォルダ()
        Module1.DATADRIVE = d
        ' TaihiDRIVE starts empty, so the value it gets below can only come from the switch.
        Module1.TaihiDRIVE = ""
        Module1.HozonCHK = False

        ダイアログで(m.OpenFileDialog1, Nothing, Sub() m.デフォルトフォルダToolStripMenuItem.PerformClick())
        ' The default-folder item makes KihonFolder the DATADRIVE and moves the folder used before
        ' into TaihiDRIVE. The dialog it opens is cancelled, and its InitialDirectory shows where
        ' it pointed.
        Assert.True(Saw("デフォルトフォルダに設定します。"))
        Assert.Equal(Module1.KihonFolder, Module1.DATADRIVE)
        Assert.Equal(d, Module1.TaihiDRIVE)
        Assert.Equal(Module1.KihonFolder, m.OpenFileDialog1.InitialDirectory)
        Assert.True(m.ファイルToolStripMenuItem.Enabled)

        ダイアログで(m.OpenFileDialog1, Nothing, Sub() m.退避フォルダToolStripMenuItem.PerformClick())
        ' The backup-folder item switches DATADRIVE back to the folder kept in TaihiDRIVE.
        Assert.True(Saw("退避フォルダに設定します。"))
        Assert.Equal(d, Module1.DATADRIVE)
        Assert.Equal(d, m.OpenFileDialog1.InitialDirectory)

        Answering(Sub() m.フォルダクリップToolStripMenuItem.PerformClick())
        ' The clip item puts the current DATADRIVE on the clipboard.
        Assert.Equal(d, Clipboard.GetText())

        ダイアログで(m.OpenFileDialog1, Nothing, Sub() m.フォルダ確認１ToolStripMenuItem.PerformClick())
        ' The two check items open the dialog in the startup folder and in KihonFolder for viewing
        ' only, and DATADRIVE stays d.
        Assert.True(Saw("倒壊解析ConvW用の起動フォルダの内容を表示します。"))
        Assert.Equal(Application.StartupPath, m.OpenFileDialog1.InitialDirectory)
        ダイアログで(m.OpenFileDialog1, Nothing, Sub() m.フォルダ確認２ToolStripMenuItem.PerformClick())
        Assert.True(Saw("デフォルトＤＡＴＡフォルダの内容を表示します。"))
        Assert.Equal(Module1.KihonFolder, m.OpenFileDialog1.InitialDirectory)
        Assert.Equal(d, Module1.DATADRIVE)
        Assert.True(m.ファイルToolStripMenuItem.Enabled)
        CloseMain()
    End Sub

    <Fact>
    Public Sub Deleting_the_settings_files_ends_the_program_and_the_next_start_rebuilds_the_defaults()
        Dim m = StartMain()
        Dim settings = Module1.KihonFolder & "\倒壊解析Con.dat"
        Dim weights = Module1.KihonFolder & "\建物重量環境設定.dat"
        ファイルを戻す({settings, weights},
            Sub()
                ' Entry 20 of KankyoSettei is written out on close and read back at start as
                ' DfGRIDReg, so 1000 is seen to round-trip before the delete.
                Module1.KankyoSettei(20) = "1000"
                Answering(Sub() m.Close())
                m = StartMain()
                Assert.Equal(1000.0, CDbl(Module1.DfGRIDReg))

                ' Deleting the settings ends the program, and the next start finds no file and
                ' rebuilds the default, 910 in both places.
                Answering(Sub() m.環境設定削除ToolStripMenuItem.PerformClick())
                Assert.True(Saw("削除が完了しました。"))
                Assert.True(Saw("終了します"))
                Assert.True(m.IsDisposed OrElse Not m.Visible)
                Assert.False(IO.File.Exists(settings))
                m = StartMain()
                Assert.Equal(910.0, CDbl(Module1.DfGRIDReg))
                Assert.Equal("910", Module1.KankyoSettei(20))

                Module1.ChitairyokuKankyo(10) = 9
                ' Entry 10 was set to 9 so that 0.2 after the restart can only be the rebuilt
                ' default, and the start writes the file again.
                Answering(Sub() m.詳細建物重量環境設定削除ToolStripMenuItem.PerformClick())
                Assert.True(Saw("建物重量環境設定.dat"))
                Assert.True(m.IsDisposed OrElse Not m.Visible)
                Assert.False(IO.File.Exists(weights))
                StartMain()
                Assert.True(IO.File.Exists(weights))
                Assert.Equal(0.2F, Module1.ChitairyokuKankyo(10))
                CloseMain()
            End Sub)
    End Sub

    <Fact>
    Public Sub Exit_after_confirming_writes_the_settings_the_history_and_the_counter_and_removes_the_lock()
        Dim m = StartMain()
        Dim settings = Module1.KihonFolder & "\倒壊解析Con.dat"
        Dim history = Module1.KihonFolder & "\読込記録.dat"
        ファイルを戻す({settings, history},
            Sub()
                Dim d = 試験フォルダ()
                Dim temp = d & "\"
                ' TempPath is a private field of maincad, and pointing it at the test folder keeps
                ' the counter file that exit writes inside that folder.
                GetType(maincad).GetField("TempPath", BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(m, temp)
                ' The counter file starts with 2 and 5. After the exit, the first line is expected
                ' to be 1 and the second unchanged, and Trim drops any padding around the numbers.
                IO.File.WriteAllLines(temp & "RalviTec5KidoPCdai.DAT", {"2", "5"})
                Dim lockFile = d & "\終了.$tkc"
                IO.File.WriteAllText(lockFile, Module1.Hostname)
                Module1.HAYAIMONOGATI = True
                Module1.KanriPCname = lockFile
                Module1.RirekiName = d & "\終了.tkcn"
                ' 読込リスト作成 puts RirekiName into the history list, which the exit must write as the
                ' first line of the history file.
                CallPrivate(m, "読込リスト作成")
                Module1.DATADRIVE = d

                ' Answered No, the exit is dropped, and both the window and the lock stay.
                Answering(Sub() m.終了ToolStripMenuItem.PerformClick(), Function(c, t) DialogResult.No)
                Assert.True(m.Visible)
                Assert.True(IO.File.Exists(lockFile))

                Answering(Sub() m.終了ToolStripMenuItem.PerformClick())
                Assert.True(Saw("終了します"))
                Assert.False(IO.File.Exists(lockFile))
                Assert.Equal({"1", "5"}, IO.File.ReadAllLines(temp & "RalviTec5KidoPCdai.DAT").Select(Function(l) l.Trim()))
                Assert.Equal(d & "\終了.tkcn", IO.File.ReadAllLines(history)(0))
                ' The settings file is read back in binary by FileGet into a String array with
                ' indices 0 to 500, and entry 45 is expected to hold the DATADRIVE set before the
                ' exit.
                Dim saved(500) As String
                Dim n = FreeFile()
                FileOpen(n, settings, OpenMode.Binary, OpenAccess.Read)
                FileGet(n, saved)
                FileClose(n)
                Assert.Equal(d, saved(45))
                CloseMain()
            End Sub)
    End Sub

    <Fact>
    Public Sub Without_a_parameter_file_the_start_fills_the_built_in_parameter_lists()
        Dim m = StartMain()
        Dim files = {Module1.KihonFolder & "\parm.csv", Module1.KihonFolder & "\parm400.csv"}
        ファイルを戻す(files,
            Sub()
                ' Both parameter files are deleted before the start, so the lists must be filled
                ' from values built into the program.
                For Each f In files
                    If IO.File.Exists(f) Then IO.File.Delete(f)
                Next
                m = StartMain()
                Assert.Equal({"101  E75", "102  E120"}, m.Combo柱パラＩＤ.Items.Cast(Of String)())
                Assert.Equal({"501  土壁", "502  モルタル", "525  合板", "500  合板W", "503  せっこうボード", "504  サイディング", "505  ラスボード"}, m.Combo壁パラＩＤ.Items.Cast(Of String)())
                ' The expected lists are compared in order, and the joint list must hold 8
                ' entries.
                Assert.Equal(8, m.List接合部ＩＤ一覧.Items.Count)
                Assert.Equal("読込DATAより作成", m.Combo筋かいパラＩＤ.Items(0))
                Assert.Equal("101  E75", m.Combo柱パラＩＤ.Text)
                CloseMain()
            End Sub)
    End Sub
End Class
