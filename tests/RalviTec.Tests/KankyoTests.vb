' The 環境設定 dialog (kankyo), opened through the main window's 環境設定 menu as the program opens it.
Public Class KankyoTests

    ''' <summary>
    ''' Opens the dialog as the menu does and pumps messages so it is shown; Single fails if no
    ''' kankyo or more than one is open.
    ''' </summary>
    Private Shared Function OpenKankyo(m As maincad) As kankyo
        m.環境設定ToolStripMenuItem.PerformClick()
        Application.DoEvents()
        Return Application.OpenForms.OfType(Of kankyo)().Single()
    End Function

    <Fact>
    Public Sub OK_takes_the_edits_and_they_are_saved_at_exit_for_the_next_start()
        Dim m = StartMain()
        Dim path = Module1.KihonFolder & "\倒壊解析Con.dat"
        ' Exit writes the settings file in KihonFolder, so its bytes are kept here; the Finally
        ' block restores them, or deletes the file if there was none.
        Dim before As Byte() = If(IO.File.Exists(path), IO.File.ReadAllBytes(path), Nothing)
        Try
            Dim k = OpenKankyo(m)
            k.Text柱間寸法.Text = "1000"
            k.Radio画面150.Checked = True
            k.ButtonＯＫ.PerformClick()

            Assert.True(k.IsDisposed)
            ' The 1000 typed in Text柱間寸法 lands both in DfGRIDReg and in slot 20; Radio画面150 gives
            ' scale 3, kept as the text "3" in slot 27.
            Assert.Equal(1000.0, CDbl(Module1.DfGRIDReg))
            Assert.Equal("1000", Module1.KankyoSettei(20))
            Assert.Equal(3, Module1.HyojiKakudairitu)
            Assert.Equal("3", Module1.KankyoSettei(27))

            Answering(Sub() m.Close())
            Assert.True(Saw("終了します"))
            ' The globals are reset after exit, so the values asserted after the restart can only
            ' have come from the saved file.
            Module1.DfGRIDReg = 0
            Module1.HyojiKakudairitu = 1

            StartMain()
            Assert.Equal(1000.0, CDbl(Module1.DfGRIDReg))
            Assert.Equal(3, Module1.HyojiKakudairitu)
        Finally
            CloseMain()
            If before Is Nothing Then IO.File.Delete(path) Else IO.File.WriteAllBytes(path, before)
        End Try
    End Sub

    <Fact>
    Public Sub Cancel_changes_nothing()
        Dim m = StartMain()
        ' A copy is taken because the array itself is what Cancel must leave alone; Assert.Equal
        ' then compares the two element by element.
        Dim slots = CType(Module1.KankyoSettei.Clone(), String())
        Dim pitch = Module1.DfGRIDReg, scale = Module1.HyojiKakudairitu, grid = Module1.GRIDONCHK
        Dim menuChecked = m.グリッド表示ToolStripMenuItem.Checked
        Dim k = OpenKankyo(m)
        k.Text柱間寸法.Text = "1000"
        k.Radio画面200.Checked = True
        ' Flipping grid, whatever it starts as, makes every field an edit, so Cancel has something
        ' to throw away.
        k.CheckBoxグリッド表示.Checked = Not grid
        k.Buttonキャンセル.PerformClick()

        Assert.True(k.IsDisposed)
        Assert.Equal(slots, Module1.KankyoSettei)
        Assert.Equal(pitch, Module1.DfGRIDReg)
        Assert.Equal(scale, Module1.HyojiKakudairitu)
        Assert.Equal(grid, Module1.GRIDONCHK)
        Assert.Equal(menuChecked, m.グリッド表示ToolStripMenuItem.Checked)
        CloseMain()
    End Sub

    <Fact>
    Public Sub Closing_re_enables_what_the_menu_disabled_and_編集_表示_only_with_the_board_in_view()
        Dim m = StartMain()
        Dim k = OpenKankyo(m)
        Assert.True(Module1.KankyoFormChk)
        Assert.False(m.Panel座標面積.Enabled)
        Assert.False(m.環境設定ToolStripMenuItem.Enabled)

        k.Close()

        Assert.False(Module1.KankyoFormChk)
        Assert.False(Module1.KankyoChk)
        For Each item In {m.ファイルToolStripMenuItem, m.環境設定ToolStripMenuItem, m.ヘルプToolStripMenuItem}
            Assert.True(item.Enabled, item.Name)
        Next
        ' 編集 and 表示 stay off here because no storey board has been shown yet; once ToolStrip１階
        ' below brings one into view, closing the dialog enables them.
        Assert.False(m.編集ToolStripMenuItem.Enabled)
        Assert.False(m.表示ToolStripMenuItem.Enabled)
        Assert.Equal(Module1.KOJIFOLDACount > 0, m.読込履歴ToolStripMenuItem.Enabled)
        For Each c As Control In {m.Panel入力状態, m.GroupBox1, m.GroupBox2, m.ToolStrip1, m.Panel座標面積, m.main_bord, m.TabControl1}
            Assert.True(c.Enabled, c.Name)
        Next
        Assert.Equal(m.Combo接合部ＩＤ一覧.Visible, m.Combo接合部ＩＤ一覧.Enabled)
        Assert.Equal(m.Combo接合部ＩＤ一覧.Visible, m.Button部材初期値.Enabled)

        Answering(Sub() m.ToolStrip１階.PerformClick())
        OpenKankyo(m).Close()
        Assert.True(m.編集ToolStripMenuItem.Enabled)
        Assert.True(m.表示ToolStripMenuItem.Enabled)
        CloseMain()
    End Sub

    <Fact>
    Public Sub A_pitch_over_1200_is_refused_and_grid_off_follows_the_menu()
        Dim m = StartMain()
        ' Grid starts on in the module, the menu and the radio, so each turning off asserted after
        ' OK is a real change.
        Module1.GRIDONCHK = True
        m.グリッド表示ToolStripMenuItem.Checked = True
        m.RadioButtonグリッド.Enabled = True
        m.RadioButtonグリッド.Checked = True
        Dim pitch = Module1.DfGRIDReg
        Dim k = OpenKankyo(m)

        k.Text柱間寸法.Text = "1500"
        ' 1500 is past the 1200 limit, so a message is shown, the dialog stays open, the box is
        ' reset to 910 and DfGRIDReg keeps its value.
        Answering(Sub() k.ButtonＯＫ.PerformClick())
        Assert.True(Saw("1200以下"))
        Assert.False(k.IsDisposed)
        Assert.Equal("910", k.Text柱間寸法.Text)
        Assert.Equal(pitch, Module1.DfGRIDReg)

        k.CheckBoxグリッド表示.Checked = False
        k.ButtonＯＫ.PerformClick()
        ' Unchecking grid in the dialog turns off the module flag, slot 22, the menu check and the
        ' grid radio, and input falls back to フリー.
        Assert.False(Module1.GRIDONCHK)
        Assert.Equal("False", Module1.KankyoSettei(22))
        Assert.False(m.グリッド表示ToolStripMenuItem.Checked)
        Assert.False(m.RadioButtonグリッド.Enabled)
        Assert.True(m.RadioButtonフリー.Checked)
        CloseMain()
    End Sub
End Class
