' Drawing on the board: clicks are raised on main_bord as Windows Forms raises them (OnMouseDown /
' OnMouseMove / OnMouseUp), at the pixel of a model point; kinds and tools are chosen with the
' storey button, the kind radio and the tool radio, as a user does.
Imports System.Reflection

Public Class DrawTests

    ''' <summary>The main window on storey 1 with grid snap (910 / 2) and the 部材初期値 panel filled.</summary>
    Private Shared Function Board() As maincad
        Dim m = StartMain()
        ' A column spacing of 910 gives a snap step of 455. Clicks at 10 or 30 therefore land on
        ' 0.
        m.Text柱間寸法.Text = "910"
        m.Text１階高.Text = "2900" : m.Text２階高.Text = "2800" : m.Text３階高.Text = "2700"
        m.Text掃出窓下.Text = "0" : m.Text掃出建具.Text = "2000"
        Pick(m.Combo床パラＩＤ, "701  床A")
        Pick(m.Combo柱部材寸法, "105*105") : Pick(m.Combo柱パラＩＤ, "121  柱") : Pick(m.Combo柱両端接合パラＩＤ, "301  ほぞ")
        Pick(m.Combo土台部材寸法, "120*120") : Pick(m.Combo２階梁材寸法, "105*240")
        Pick(m.Combo土台横架材パラＩＤ, "101  E75") : Pick(m.Combo横架材パラＩＤ, "102  E120") : Pick(m.Combo横架材両端接合パラＩＤ, "401  継手")
        Pick(m.Combo壁パラＩＤ, "501  壁A") : Pick(m.Combo準壁パラＩＤ, "511  準壁") : Pick(m.Combo有開口壁パラＩＤ, "521  開口")
        Pick(m.Combo窓上下端材寸法, "105*120") : Pick(m.Combo窓上下端材パラＩＤ, "131  窓材") : Pick(m.Combo窓上下端材両端接合パラＩＤ, "201  接合")
        Pick(m.Combo制震壁パラＩＤ, "4001  ダンパー") : Pick(m.Combo筋かいパラＩＤ, "601  筋かい")
        ' The board starts on storey 1. A test that draws on storey 2 clicks ToolStrip２階 itself.
        Use(m.ToolStrip１階)
        Return m
    End Function

    ''' <summary>
    ''' Sets a 部材初期値 value. Choosing a list item raises SelectedIndexChanged, which hands focus to
    ''' Panel読込条件; that panel is not on screen here, and the choice is made before the handler runs.
    ''' </summary>
    Private Shared Sub Pick(c As ComboBox, text As String)
        ' An ArgumentException thrown while the change is handled is ignored, because the choice
        ' is made before the handler runs. The assert at the end of this method confirms the text
        ' was set.
        Try
            If c.DropDownStyle = ComboBoxStyle.DropDownList Then
                ' A DropDownList only accepts an item it holds, so the text is added first when it
                ' is missing.
                If Not c.Items.Contains(text) Then c.Items.Add(text)
                c.SelectedItem = text
            Else
                c.Text = text
            End If
        Catch ex As ArgumentException
        End Try
        Assert.Equal(text, c.Text)
    End Sub

    ''' <summary>Clicks toolbar buttons and radios in turn, answering any box.</summary>
    Private Shared Sub Use(ParamArray items() As Object)
        ' Each item gets its own Answering call. DoEvents runs the queued messages before the next
        ' item is clicked, so an item whose handler needs the previous one's effect sees it.
        For Each it In items
            Dim c = it
            Answering(Sub()
                          ' Only ToolStripItem and RadioButton are handled. Any other type fails
                          ' the cast.
                          If TypeOf c Is ToolStripItem Then CType(c, ToolStripItem).PerformClick() Else CType(c, RadioButton).Checked = True
                          Application.DoEvents()
                      End Sub)
        Next
    End Sub

    ''' <summary>Raises main_bord's mouse event kind ("MouseDown", ...) at model point (x, y).</summary>
    Private Shared Sub Raise(m As maincad, kind As String, b As MouseButtons, x As Double, y As Double)
        Dim p = Pix(m, x, y)
        ' The click count is 0 for a move and 1 for a press or release.
        Dim e As New MouseEventArgs(b, If(kind = "MouseMove", 0, 1), p.X, p.Y, 0)
        ' On<kind> is protected on Control, so it is reached through reflection. This runs the
        ' board's own handlers as real input would.
        GetType(Control).GetMethod("On" & kind, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(m.main_bord, {e})
    End Sub

    Private Shared Sub Click(m As maincad, x As Double, y As Double, Optional b As MouseButtons = MouseButtons.Left)
        Answering(Sub()
                      ' The move comes first so the board's current position is the click point
                      ' before the press and release.
                      Raise(m, "MouseMove", MouseButtons.None, x, y)
                      Raise(m, "MouseDown", b, x, y)
                      Raise(m, "MouseUp", b, x, y)
                  End Sub)
    End Sub

    Private Shared Sub Line(m As maincad, x1 As Double, y1 As Double, x2 As Double, y2 As Double)
        Click(m, x1, y1)
        Click(m, x2, y2)
    End Sub

    ''' <summary>
    ''' Joins the first n cells of a row with commas, so a whole stored row can be compared against
    ''' one string.
    ''' </summary>
    Private Shared Function Row(t As Object(,), i As Integer, n As Integer) As String
        Return String.Join(",", Enumerable.Range(0, n).Select(Function(j) CStr(t(i, j))))
    End Function

    <Fact>
    Public Sub Columns_then_walls_dampers_and_braces_between_them()
        Dim m = Board()
        Use(m.ToolStrip２階, m.RadioButton柱入力)
        ' 19 is the WorkStyle value the column radio sets.
        Assert.Equal(19, Module1.WorkStyle)
        ' The click at (1820, 10) snaps to (1820, 0). The click at (30, 0) snaps onto the column
        ' already at (0, 0), so it is refused and the count stays at 2.
        Click(m, 0, 0) : Click(m, 1820, 10) : Click(m, 30, 0)
        Assert.True(Saw("既入力柱と重複"))
        Assert.Equal(2, Module1.HashiraCount)
        ' On storey 2 the column runs from 2900 to 2900 + 2800 = 5700. Its size and IDs come from
        ' the panel that Board filled.
        Assert.Equal("2,1820,0,2900,1820,0,5700,0,0,105,105,121  柱,301  ほぞ,301  ほぞ,0", Row(Module1.HashiraData, 1, 15))

        Use(m.RadioButton壁１入力)
        Line(m, 1820, 0, 0, 0)
        Assert.Equal(1, Module1.Kabe1Count)
        ' The wall was drawn from 1820 to 0 but is stored with the smaller X first.
        Assert.Equal("2,0,0,2900,1820,0,5700,501  壁A,0,0,0,0,0,0,0", Row(Module1.Kabe1Data, 0, 15))
        ' This wall's far end at (0, 1820) has no column, so the wall is refused and the count
        ' stays at 1.
        Line(m, 0, 0, 0, 1820)
        Assert.True(Saw("両端に柱がありません"))
        Assert.Equal(1, Module1.Kabe1Count)
        ' A right click ends the pending line, which clears drawFlag.
        Click(m, 0, 1820, MouseButtons.Right)
        Assert.False(Module1.drawFlag)

        Use(m.RadioButton壁３入力, m.RadioButton有開口壁掃出)
        Line(m, 0, 0, 1820, 0)
        ' This opening wall takes 掃出窓下 0 and 掃出建具 2000, plus the window member size and IDs, from
        ' Board's panel.
        Assert.Equal("2,0,0,2900,1820,0,5700,521  開口,0,2000,105,120,131  窓材,201  接合,2", Row(Module1.Kabe3Data, 0, 15))

        Use(m.RadioButton制震壁入力)
        Line(m, 0, 0, 1820, 0)
        Assert.Equal("2,0,0,2900,1820,0,5700,4001  ダンパー,0", Row(Module1.SeisinData, 0, 9))

        Use(m.RadioButton筋違い)
        ' Two braces are drawn over the same span with different radios and in opposite
        ' directions. The two stored rows differ only in their last field, 1 and 3.
        Line(m, 0, 0, 1820, 0)
        Use(m.RadioButton筋かい)
        Line(m, 1820, 0, 0, 0)
        Assert.Equal(2, Module1.SujikaiCount)
        Assert.Equal("2,0,0,2900,1820,0,5700,601  筋かい,1", Row(Module1.SujikaiData, 0, 9))
        Assert.Equal("2,0,0,2900,1820,0,5700,601  筋かい,3", Row(Module1.SujikaiData, 1, 9))

        ' １つ戻る takes the last brace back, and nothing before it.
        Use(m.ToolStrip戻る)
        ' One undo removes only the last brace. The undo button then turns off, so there is one
        ' step of undo and no more.
        Assert.Equal(1, Module1.SujikaiCount)
        Assert.False(m.ToolStrip戻る.Enabled)
        CloseMain()
    End Sub

    <Fact>
    Public Sub Beams_take_the_sill_ID_on_storey_1_and_wall_length_lines_need_no_columns()
        Dim m = Board()
        Use(m.RadioButton梁入力)
        Assert.Equal(37, Module1.WorkStyle)
        ' A beam on storey 1 takes the sill size 120*120 and sill ID 101 at height 0, stored from
        ' X 0 to X 910.
        Line(m, 910, 0, 0, 0)
        Use(m.ToolStrip２階)
        Line(m, 0, 0, 0, 910)
        ' On storey 2 a beam takes the 2階梁 size 105*240 and ID 102, at height 2900 at both ends.
        Assert.Equal("1,0,0,0,910,0,0,0,0,120,120,101  E75,401  継手,401  継手,0", Row(Module1.OukaZaiData, 0, 15))
        Assert.Equal("2,0,0,2900,0,910,2900,0,0,105,240,102  E120,401  継手,401  継手,0", Row(Module1.OukaZaiData, 1, 15))

        Use(m.RadioButton壁長, m.RadioButton内壁ライン)
        Line(m, 0, 0, 1820, 0)
        ' A wall-length line is stored even with no columns at its ends.
        Assert.Equal("2,0,0,0,1820,0,0,2,0,0", Row(Module1.KabetyoData, 0, 10))
        CloseMain()
    End Sub

    <Fact>
    Public Sub A_guide_line_offers_the_offset_panel_and_is_stored_in_order()
        Dim m = Board()
        Use(m.RadioButton床１入力, m.RadioButton補助線)
        ' The first click of a guide line shows the offset panel at 210×103 and disables
        ' ToolStrip1 until the second click.
        Click(m, 1820, 0)
        Assert.True(m.Panel属性移動.Visible)
        Assert.Equal(New Drawing.Size(210, 103), m.Panel属性移動.Size)
        Assert.True(m.Button属性移動設定.Visible)
        Assert.False(m.ToolStrip1.Enabled)
        Click(m, 0, 0)
        Assert.Equal("1,0,0,0,1820,0,0,0,0,0", Row(Module1.HojosenData, 0, 10))
        Assert.False(m.Panel属性移動.Visible)
        Assert.True(m.ToolStrip1.Enabled)

        ' Shift locks the line horizontal or vertical.
        GetType(Control).GetMethod("OnPreviewKeyDown", BindingFlags.NonPublic Or BindingFlags.Instance) _
            .Invoke(m.main_bord, {New PreviewKeyDownEventArgs(Keys.ShiftKey)})
        ' With Shift held, the end's Y is replaced by the start's 455, so the line is stored
        ' horizontal.
        Line(m, 0, 455, 1820, 910)
        Assert.Equal("1,0,455,0,1820,455,0,0,0,0", Row(Module1.HojosenData, 1, 10))
        CloseMain()
    End Sub

    <Fact>
    Public Sub Floors_are_stored_as_min_max_per_table_and_undone_in_floor_2()
        Dim m = Board()
        Use(m.RadioButton床１入力)
        Assert.Equal(3, Module1.WorkStyle)
        ' The floor was drawn from corner (1820, 1820) to corner (0, 0) and is stored as its
        ' minimum then maximum corner.
        Line(m, 1820, 1820, 0, 0)
        Assert.Equal("1,0,0,0,1820,1820,0,701  床A,0", Row(Module1.YukaData, 0, 9))

        ' A right click drops a pending start.
        Click(m, 0, 0)
        ' The right click drops the start at (0, 0). The next two clicks make a new floor from
        ' (910, 910) to (1820, 1820).
        Click(m, 0, 0, MouseButtons.Right)
        Click(m, 910, 910)
        Click(m, 1820, 1820)
        Assert.Equal("1,910,910,0,1820,1820,0", Row(Module1.YukaData, 1, 7))

        Use(m.ToolStrip２階, m.RadioButton床２入力)
        ' A storey-2 floor goes to Yuka2Data at height 2900. Undo then removes it and leaves both
        ' storey-1 floors in place.
        Line(m, 0, 910, 910, 0)
        Assert.Equal(1, Module1.Yuka2Count)
        Assert.Equal("2,0,0,2900,910,910,2900,701  床A", Row(Module1.Yuka2Data, 0, 8))
        Use(m.ToolStrip戻る)
        Assert.Equal(0, Module1.Yuka2Count)
        Assert.Equal(2, Module1.YukaCount)

        ' With the end-point snap and no beams, a floor begun by another floor's corner does not start on it.
        Use(m.ToolStrip１階, m.RadioButton床１入力)
        ' F3, per the comment above, turns on the end-point snap. The start at 1750 must stay
        ' within 1700–1800 rather than jump to the corner at 1820.
        BoardTests.Press(m, Keys.F3)
        Line(m, 1750, 1750, 2730, 2730)
        Assert.InRange(CDbl(Module1.YukaData(2, 1)), 1700.0, 1800.0)
        CloseMain()
    End Sub

    <Fact>
    Public Sub Display_range_and_reference_point()
        Dim m = Board()
        Use(m.RadioButton柱入力, m.RadioButton境界線)
        ' The 境界線 drag from (3640, 0) to (0, 2730) is stored as four edges in rows 1 to 4. It also
        ' enables the menu item that deletes it.
        Line(m, 3640, 0, 0, 2730)
        Assert.Equal(1000, CInt(Module1.KyokaiData(1, 0)))
        Assert.Equal("0,0,3640,0", String.Join(",", Enumerable.Range(1, 4).Select(Function(j) CStr(Module1.KyokaiData(1, j)))))
        Assert.Equal("0,2730,0,0", String.Join(",", Enumerable.Range(1, 4).Select(Function(j) CStr(Module1.KyokaiData(4, j)))))
        Assert.True(m.表示座標範囲線削除ToolStripMenuItem.Enabled)

        Use(m.RadioButton基準点)
        Click(m, 910, 455)
        ' The reference point is stored in metres: 910 becomes 0.91 and 455 becomes 0.455.
        Assert.Equal("1,0.91,0.455", String.Join(",", Module1.KijuntenData.Cast(Of Object).Select(Function(v) CStr(v))))
        CloseMain()
    End Sub

    <Fact>
    Public Sub An_area_polygon_is_one_group_and_１つ戻る_takes_it_back()
        Dim m = Board()
        Use(m.RadioButton床面積)
        Assert.Equal(25, Module1.WorkStyle)
        ' Three left clicks plus a right click on the fourth vertex close the polygon. This gives
        ' four edges, the last running from (0, 1820) back to (0, 0), all in one group.
        Click(m, 0, 0) : Click(m, 1820, 0) : Click(m, 1820, 1820)
        Click(m, 0, 1820, MouseButtons.Right)
        Assert.Equal(4, Module1.MensekiCount)
        Assert.Equal("1,0,0,0,1820,0,0,1,1,0", Row(Module1.MensekiData, 0, 10))
        Assert.Equal("1,0,1820,0,0,0,0,1,1,0", Row(Module1.MensekiData, 3, 10))
        Assert.Equal(1, Module1.KobetuMensekiCount)

        ' One undo removes all four edges and their group together.
        Use(m.ToolStrip戻る)
        Assert.Equal(0, Module1.MensekiCount)
        Assert.Equal(0, Module1.KobetuMensekiCount)
        CloseMain()
    End Sub

    <Fact>
    Public Sub A_zoom_while_a_polygon_is_drawn_keeps_its_closing_line_on_the_first_vertex()
        Dim m = Board()
        Use(m.RadioButton床面積)
        Click(m, 910, 910) : Click(m, 1820, 910)
        Use(m.ToolStrip拡大１)
        ' After the zoom, the pending start point ptTotyu must equal the first vertex's pixel
        ' recomputed at the new scale.
        Dim first = m.main_bord.PointToScreen(CType(CallPrivate(m, "作図画素", 910, 910), Drawing.Point))
        Dim flags = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance
        Assert.Equal(first, GetType(maincad).GetField("ptTotyu", flags).GetValue(m))
        Assert.Equal(0, GetType(maincad).GetField("KakudaiKaisu", flags).GetValue(m))
        CloseMain()
    End Sub
End Class
