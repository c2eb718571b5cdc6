' Jobs of the board: storey switch, zoom and pan, snap and grid, storey display, the 表示 menu, and １つ戻る.
Imports System.Drawing

Public Class BoardTests

    ''' <summary>A fingerprint of what the board shows now.</summary>
    Friend Shared Function Picture(m As maincad) As String
        Using ms As New IO.MemoryStream
            m.main_bord.Image.Save(ms, Imaging.ImageFormat.Bmp)
            Return Convert.ToBase64String(Security.Cryptography.MD5.Create().ComputeHash(ms.ToArray()))
        End Using
    End Function

    ''' <summary>A key pressed on the board.</summary>
    Friend Shared Sub Press(m As maincad, key As Keys)
        Answering(Sub() CallPrivate(m.main_bord, "OnKeyDown", New KeyEventArgs(key)))
    End Sub

    ''' <summary>The main window with no members, shown on storey k (its first storey click sets column input).</summary>
    Friend Shared Function MainOnStorey(k As Integer) As maincad
        Dim m = StartMain()
        Module1.HojosenCount = 0 : Module1.HashiraCount = 0 : Module1.OukaZaiCount = 0 : Module1.SujikaiCount = 0
        Module1.YukaCount = 0 : Module1.Yuka2Count = 0 : Module1.Kabe1Count = 0 : Module1.Kabe2Count = 0 : Module1.Kabe3Count = 0
        Module1.SeisinCount = 0 : Module1.MensekiCount = 0 : Module1.KobetuMensekiCount = 0 : Module1.KabetyoCount = 0
        Module1.KyokaiData(1, 0) = 0
        Dim b = {m.ToolStrip概要, m.ToolStrip１階, m.ToolStrip２階, m.ToolStrip３階, m.ToolStripＲ階}(k)
        Answering(Sub() b.PerformClick())
        Return m
    End Function

    ''' <summary>Writes row r of a member table: storey, start, end, ID in column 7 (and 12/13 for columns and beams).</summary>
    Friend Shared Sub PutRow(table As Object(,), r As Integer, k As Integer, x1 As Double, y1 As Double, x2 As Double, y2 As Double, Optional id As String = "0")
        For c = 0 To table.GetUpperBound(1) : table(r, c) = 0 : Next
        table(r, 0) = k : table(r, 1) = x1 : table(r, 2) = y1 : table(r, 4) = x2 : table(r, 5) = y2
        table(r, 7) = id
        If table.GetUpperBound(1) >= 19 Then table(r, 12) = id : table(r, 13) = id : table(r, 17) = "" : table(r, 18) = ""
    End Sub

    ''' <summary>The grid division the board draws (the form's own GridBunkatu, which shadows Module1's).</summary>
    Private Shared Function Division(m As maincad) As Integer
        Return CInt(GetType(maincad).GetField("GridBunkatu", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(m))
    End Function

    <Fact>
    Public Sub Storey_buttons_set_the_storey_the_board_draws_and_the_overview_hides_it()
        Dim m = MainOnStorey(1)
        PutRow(Module1.HashiraData, 0, 2, 0, 0, 0, 0, "201  柱")
        Module1.HashiraCount = 1
        Assert.Equal(1, Module1.Kaisu)
        Assert.Equal(0, Module1.JikuHyoji)
        Assert.True(m.main_bord.Visible)
        Assert.False(m.TabControl1.Visible)
        Answering(Sub() m.ToolStrip再表示.PerformClick())
        Dim first = Picture(m)

        Answering(Sub() m.ToolStrip２階.PerformClick())
        Assert.Equal(2, Module1.Kaisu)
        Assert.True(m.ToolStrip２階.Checked)
        Assert.False(m.ToolStrip１階.Checked)
        Assert.NotEqual(first, Picture(m))             ' the storey-2 column is drawn now

        Answering(Sub() m.ToolStrip３階.PerformClick())
        Assert.Equal(3, Module1.Kaisu)
        Answering(Sub() m.ToolStripＲ階.PerformClick())
        Assert.Equal(4, Module1.Kaisu)
        Assert.False(m.RadioButton上階.Enabled)

        Answering(Sub() m.ToolStrip概要.PerformClick())
        Assert.Equal(4, Module1.JikuHyoji)
        Assert.False(m.main_bord.Visible)
        Assert.True(m.TabControl1.Visible)
        Assert.False(m.表示ToolStripMenuItem.Enabled)
        CloseMain()
    End Sub

    <Fact>
    Public Sub Zoom_and_pan_by_toolbar_wheel_and_keys_move_the_view()
        Dim m = MainOnStorey(1)
        Module1.IdoKakuninCHK = False
        Answering(Sub() m.ToolStrip標準.PerformClick())
        Dim standard = CDbl(Module1.HyojunBairitu) * 0.005 + 0.023
        Assert.Equal(standard, Module1.scaleFactor, 6)
        Dim p0 = Picture(m)

        ' Toolbar: 拡大１ / 縮小 step the scale by 0.005, the four arrows shift the origin by a tenth.
        Answering(Sub() m.ToolStrip縮小.PerformClick())
        Assert.Equal(standard + 0.005, Module1.scaleFactor, 4)
        Assert.NotEqual(p0, Picture(m))
        Answering(Sub() m.ToolStrip拡大１.PerformClick())
        Assert.Equal(standard, Module1.scaleFactor, 4)
        Answering(Sub() m.ToolStrip上移動.PerformClick())
        Assert.Equal(-0.1, Module1.GentenY, 6)
        Answering(Sub() m.ToolStrip右移動.PerformClick())
        Assert.Equal(0.1, Module1.GentenX, 6)
        Answering(Sub() m.ToolStrip下移動.PerformClick())
        Answering(Sub() m.ToolStrip左移動.PerformClick())
        Assert.Equal(0, Module1.GentenY, 6)
        Assert.Equal(0, Module1.GentenX, 6)

        ' Wheel without a modifier zooms: back (Delta < 0) out, forward in.
        Answering(Sub() CallPrivate(m.main_bord, "OnMouseWheel", New MouseEventArgs(MouseButtons.None, 0, 100, 100, -120)))
        Assert.Equal(standard - 0.005, Module1.scaleFactor, 4)
        Answering(Sub() CallPrivate(m.main_bord, "OnMouseWheel", New MouseEventArgs(MouseButtons.None, 0, 100, 100, 120)))
        Assert.Equal(standard, Module1.scaleFactor, 4)

        ' Keys: arrows pan, PageDown / PageUp zoom, Home returns to the standard view.
        Press(m, Keys.Up)
        Assert.Equal(-0.1, Module1.GentenY, 6)
        Press(m, Keys.Left)
        Assert.Equal(-0.1, Module1.GentenX, 6)
        Press(m, Keys.PageDown)
        Assert.Equal(standard + 0.005, Module1.scaleFactor, 4)
        Dim moved = Picture(m)
        Press(m, Keys.Home)
        Assert.Equal(standard, Module1.scaleFactor, 6)
        Assert.Equal(0, Module1.GentenX, 6)
        Assert.Equal(0, Module1.GentenY, 6)
        Assert.Equal(p0, Picture(m))
        Assert.NotEqual(moved, p0)
        Press(m, Keys.PageUp)
        Assert.Equal(standard - 0.005, Module1.scaleFactor, 4)

        ' A step past the limits is refused and leaves the scale as it was.
        Module1.scaleFactor = 0.012
        Answering(Sub() m.ToolStrip拡大１.PerformClick())
        Assert.Equal(0.012, Module1.scaleFactor, 6)
        CloseMain()
    End Sub

    <Fact>
    Public Sub Snap_keys_and_grid_division_set_the_snap_and_the_grid_drawn()
        Dim m = MainOnStorey(1)
        Dim expected = {(Keys.F1, 3, "ｸﾞﾘｯﾄﾞ"), (Keys.F2, 0, "フリー"), (Keys.F3, 1, "端点"), (Keys.F4, 2, "交点"),
                        (Keys.F5, 5, "線上点"), (Keys.F6, 6, "直角点"), (Keys.F7, 4, "中点")}
        For Each t In expected
            Press(m, t.Item1)
            Assert.Equal(t.Item2, Module1.PointStyle)
            Assert.StartsWith(t.Item3, m.ToolStripStatusLabel4.Text)
        Next
        Press(m, Keys.F1)
        Assert.True(m.Panelグリッド分割.Visible)

        ' The grid (shown by default) is drawn at the division chosen.
        If Not m.グリッド表示ToolStripMenuItem.Checked Then Answering(Sub() m.グリッド表示ToolStripMenuItem.PerformClick())
        Answering(Sub() m.RadioButton２分割.Checked = True)
        Assert.Equal(2, Division(m))
        Dim halves = Picture(m)
        Answering(Sub() m.RadioButton３分割.Checked = True)
        Assert.Equal(3, Division(m))
        Assert.Equal("ｸﾞﾘｯﾄﾞ3分割", m.ToolStripStatusLabel4.Text)
        Assert.NotEqual(halves, Picture(m))

        ' グリッド表示 off: no grid, and the grid snap falls back to フリー.
        Answering(Sub() m.グリッド表示ToolStripMenuItem.PerformClick())
        Assert.False(Module1.GRIDONCHK)
        Assert.Equal(0, Module1.PointStyle)
        Assert.False(m.RadioButtonグリッド.Enabled)
        Dim noGrid = Picture(m)
        Answering(Sub() m.グリッド表示ToolStripMenuItem.PerformClick())
        Assert.True(Module1.GRIDONCHK)
        Assert.Equal(3, Module1.PointStyle)
        Assert.NotEqual(noGrid, Picture(m))
        CloseMain()
    End Sub

    <Fact>
    Public Sub Storey_display_and_the_view_menu_toggles_change_what_is_drawn()
        Dim m = MainOnStorey(2)
        ' Floor input on storey 2 with a beam frame on storey 2 and walls on storey 2.
        Answering(Sub() m.RadioButton床１入力.Checked = True)
        Assert.Equal(0, Module1.WorkSentakuSyile)
        PutRow(Module1.OukaZaiData, 0, 2, 0, 0, 3640, 0, "101  E75")
        Module1.OukaZaiCount = 1
        PutRow(Module1.Kabe1Data, 0, 2, 0, 1820, 3640, 1820, "301  壁")
        Module1.Kabe1Count = 1
        PutRow(Module1.HojosenData, 0, 2, -3000, -3000, 3000, 3000)
        Module1.HojosenCount = 1

        ' 上階 adds the walls of the storey to the floor view; 当階 leaves them out.
        Answering(Sub() m.RadioButton当階.Checked = True)
        Answering(Sub() m.ToolStrip再表示.PerformClick())
        Dim current = Picture(m)
        Answering(Sub() m.RadioButton上階.Checked = True)
        Assert.NotEqual(current, Picture(m))
        ' 下階 is the all-members view.
        Answering(Sub() m.RadioButton下階.Checked = True)
        Assert.True(m.全部材一括表示ToolStripMenuItem.Checked)
        Answering(Sub() m.全部材一括表示ToolStripMenuItem.PerformClick())
        Assert.False(m.全部材一括表示ToolStripMenuItem.Checked)
        Assert.True(m.RadioButton当階.Checked)
        Assert.Equal(current, Picture(m))

        ' 補助線表示 (and its toolbar twin) hide and show the guide line.
        Dim withGuide = Picture(m)
        Answering(Sub() m.補助線表示ToolStripMenuItem.PerformClick())
        Assert.False(m.ToolStrip補助線.Checked)
        Assert.NotEqual(withGuide, Picture(m))
        Answering(Sub() m.ToolStrip補助線.PerformClick())
        Assert.True(m.補助線表示ToolStripMenuItem.Checked)
        Assert.Equal(withGuide, Picture(m))

        ' 表示座標範囲線表示 draws the frame; 斜部材表示 shows the brace table.
        Dim edges = {{0, 0, 5000, 0}, {5000, 0, 5000, 5000}, {5000, 5000, 0, 5000}, {0, 5000, 0, 0}}
        For r = 0 To 3
            For c = 0 To 3 : Module1.KyokaiData(r + 1, c + 1) = edges(r, c) : Next
        Next
        Module1.KyokaiData(1, 0) = 1000
        If m.表示座標範囲線表示ToolStripMenuItem.Checked Then Answering(Sub() m.表示座標範囲線表示ToolStripMenuItem.PerformClick())
        Dim noFrame = Picture(m)
        Answering(Sub() m.表示座標範囲線表示ToolStripMenuItem.PerformClick())
        Assert.NotEqual(noFrame, Picture(m))
        Answering(Sub() m.斜部材表示ToolStripMenuItem.PerformClick())
        Assert.True(m.Panel筋かい表.Visible)
        Answering(Sub() m.斜部材表示ToolStripMenuItem.PerformClick())
        Assert.False(m.Panel筋かい表.Visible)
        Module1.KyokaiData(1, 0) = 0
        CloseMain()
    End Sub

    <Fact>
    Public Sub A_type_3_brace_marker_is_as_narrow_on_a_shallow_brace_as_on_the_others()
        Dim m = MainOnStorey(1)
        Answering(Sub() m.RadioButton筋違い.Checked = True)
        PutRow(Module1.SujikaiData, 0, 1, 0, 0, 3640, 1820)
        Module1.SujikaiData(0, 8) = 3
        Module1.SujikaiCount = 1
        Answering(Sub() m.ToolStrip再表示.PerformClick())
        ' Points 300 before the middle (1820, 910) of the brace, 100 and 400 across it.
        Dim along = New Double() {0.8944, 0.4472}
        Dim drawn = Function(across As Double)
                       Dim p = Pix(m, 1820 - 300 * along(0) - across * along(1), 910 - 300 * along(1) + across * along(0))
                       Return CType(m.main_bord.Image, Bitmap).GetPixel(p.X, p.Y).ToArgb() = Color.FromArgb(185, 0, 0).ToArgb()
                   End Function
        Assert.True(drawn(100))
        Assert.False(drawn(400))
        CloseMain()
    End Sub

    <Fact>
    Public Sub Undo_by_menu_toolbar_and_Esc_takes_back_the_last_beams_drawn()
        Dim m = MainOnStorey(2)
        PutRow(Module1.OukaZaiData, 0, 2, 0, 0, 3640, 0, "101  E75")
        Module1.OukaZaiCount = 1
        Answering(Sub() m.RadioButton梁入力.Checked = True)
        Answering(Sub() m.RadioButton横架材.Checked = True)
        Assert.Equal(37, Module1.WorkStyle)
        Assert.Equal(1, Module1.WorkLineCount)
        ' Three beams drawn after entering the mode, as the board's click input appends them.
        For r = 1 To 3
            PutRow(Module1.OukaZaiData, r, 2, 0, r * 910, 3640, r * 910, "101  E75")
        Next
        Module1.OukaZaiCount = 4
        m.ToolStrip戻る.Enabled = True : m.戻るToolStripMenuItem.Enabled = True

        Answering(Sub() m.戻るToolStripMenuItem.PerformClick())
        Assert.Equal(3, Module1.OukaZaiCount)
        Answering(Sub() m.ToolStrip戻る.PerformClick())
        Assert.Equal(2, Module1.OukaZaiCount)
        Assert.Equal(910.0, CDbl(Module1.OukaZaiData(1, 2)))
        Press(m, Keys.Escape)
        Assert.Equal(1, Module1.OukaZaiCount)
        ' Back at the count of mode entry: nothing more is taken and undo is off.
        Assert.False(m.ToolStrip戻る.Enabled)
        Assert.False(m.戻るToolStripMenuItem.Enabled)
        Press(m, Keys.Escape)
        Assert.Equal(1, Module1.OukaZaiCount)
        Assert.Equal(0.0, CDbl(Module1.OukaZaiData(0, 2)))
        CloseMain()
    End Sub
    ''' <summary>A left click released at the board pixel that shows model point (x, y).</summary>
    Friend Shared Sub ClickAt(m As maincad, x As Double, y As Double, Optional button As MouseButtons = MouseButtons.Left)
        Dim p = Pix(m, x, y)
        Answering(Sub() CallPrivate(m.main_bord, "OnMouseUp", New MouseEventArgs(button, 1, p.X, p.Y, 0)))
    End Sub

    <Fact>
    Public Sub Typed_offset_after_a_first_click_places_the_end_of_a_guide_line()
        Dim m = MainOnStorey(1)
        Press(m, Keys.F1)                                   ' grid snap
        Answering(Sub() m.RadioButton補助線.Checked = True)
        Assert.Equal(0, Module1.WorkStyle)
        ClickAt(m, 910, 455)
        Assert.True(Module1.drawFlag)
        Assert.True(m.Panel属性移動.Visible)
        m.Text属性移動Ｘ.Text = "-1820"
        m.Text属性移動Ｙ.Text = "12.37"
        Answering(Sub() m.Button属性移動設定.PerformClick())
        Assert.Equal(1, Module1.HojosenCount)
        Dim row = Enumerable.Range(0, 6).Select(Function(c) CDbl(Module1.HojosenData(0, c))).ToArray()
        Assert.Equal({1.0, -910.0, 467.3, 0.0, 910.0, 455.0}, row)   ' slanted, mostly in X: the smaller X first
        Assert.False(m.Panel属性移動.Visible)
        Assert.False(Module1.drawFlag)
        Assert.True(m.ToolStrip1.Enabled)
        Assert.True(m.ToolStrip戻る.Enabled)
        CloseMain()
    End Sub
End Class
