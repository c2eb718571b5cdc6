' Jobs of the 編集 menu: the ○○全削除 items, 水平構面自動作成, 柱接合部パラメータＩＤ変更, 表示座標範囲線削除.
Imports System.Reflection

''' <summary>
''' Table and count fields are reached by name through reflection, so one loop can run the same
''' checks over every kind.
''' </summary>
Public Class MenuTests

    ''' <summary>
    ''' GetField finds only public fields, so each name passed in must be a public field of Module1;
    ''' module fields are Shared, hence GetValue(Nothing).
    ''' </summary>
    Private Shared ReadOnly Tables As Type = GetType(maincad).Assembly.GetType("RalviTec.Module1")

    Private Shared Function Count(name As String) As Integer
        Return CInt(Tables.GetField(name).GetValue(Nothing))
    End Function

    <Fact>
    Public Sub Each_delete_item_clears_its_kind_on_the_shown_storey_or_on_all()
        Dim m = BoardTests.MainOnStorey(2)
        ' (表示階 item, 全階 item, table, count, input mode the item works in)
        Dim kinds = {
            (m.補助線削除表示階ToolStripMenuItem, m.補助線削除全階ToolStripMenuItem, "HojosenData", "HojosenCount", m.RadioButton柱入力),
            (m.単柱削除表示階ToolStripMenuItem, m.単柱削除全階ToolStripMenuItem, "HashiraData", "HashiraCount", m.RadioButton柱入力),
            (m.横架材削除表示階ToolStripMenuItem, m.横架材削除全階ToolStripMenuItem, "OukaZaiData", "OukaZaiCount", m.RadioButton柱入力),
            (m.筋かい削除表示階ToolStripMenuItem, m.筋かい削除全階ToolStripMenuItem, "SujikaiData", "SujikaiCount", m.RadioButton柱入力),
            (m.制震壁削除表示階ToolStripMenuItem, m.制震壁削除全階ToolStripMenuItem, "SeisinData", "SeisinCount", m.RadioButton柱入力),
            (m.四角床削除表示階ToolStripMenuItem, m.四角床削除全階ToolStripMenuItem, "YukaData", "YukaCount", m.RadioButton床１入力),
            (m.四角床削除表示階ToolStripMenuItem, m.四角床削除全階ToolStripMenuItem, "Yuka2Data", "Yuka2Count", m.RadioButton床２入力),
            (m.壁削除表示階ToolStripMenuItem, m.壁削除全階ToolStripMenuItem, "Kabe1Data", "Kabe1Count", m.RadioButton壁１入力),
            (m.床面積ライン削除表示階ToolStripMenuItem, m.床面積ライン削除全階ToolStripMenuItem, "MensekiData", "MensekiCount", m.RadioButton柱入力),
            (m.壁長さライン削除表示階ToolStripMenuItem, m.壁長さライン削除全階ToolStripMenuItem, "KabetyoData", "KabetyoCount", m.RadioButton柱入力)}
        ' 四角床 appears twice: the same two items clear YukaData under 床１入力 and Yuka2Data under
        ' 床２入力, so the input mode picks the table.
        For Each k In kinds
            Answering(Sub() k.Item5.Checked = True)
            ' The table is read once per kind and asserted through, so the deletes are expected to
            ' change that same array.
            Dim table = CType(Tables.GetField(k.Item3).GetValue(Nothing), Object(,))
            For Each item In {k.Item1, k.Item2}
                ' Rows on storeys 1, 2, 2, 3 (storey 2 is shown).
                Dim storeys = {1, 2, 2, 3}
                For r = 0 To 3
                    ' Both items start from the same four rows; row r starts at x = r × 910, so
                    ' the storey-3 row starts at 2730.
                    BoardTests.PutRow(table, r, storeys(r), r * 910, 0, r * 910, 910, "301  x")
                Next
                Tables.GetField(k.Item4).SetValue(Nothing, 4)
                ' Boxes is emptied so Saw sees only the message of this click.
                Boxes.Clear()
                Answering(Sub() item.PerformClick())
                Assert.True(Saw("よろしいですか"), k.Item3)
                ' 表示階 removes the two storey-2 rows and packs the rest up: the storey-1 row stays
                ' at 0 and the storey-3 row (x 2730) moves to 1, count 2; 全階 leaves no rows and
                ' clears the storey cell of row 0.
                If item Is k.Item1 Then
                    Assert.Equal(2, Count(k.Item4))
                    Assert.Equal(1, CInt(table(0, 0)))
                    Assert.Equal(3, CInt(table(1, 0)))
                    Assert.Equal(2730.0, CDbl(table(1, 1)))
                Else
                    Assert.Equal(0, Count(k.Item4))
                    Assert.Equal(0, CInt(table(0, 0)))
                End If
            Next
        Next
        ' Answering No keeps everything.
        BoardTests.PutRow(Module1.HashiraData, 0, 2, 0, 0, 0, 0)
        Module1.HashiraCount = 1
        ' With the confirmation answered No, the row and its count stay.
        Answering(Sub() m.単柱削除全階ToolStripMenuItem.PerformClick(), Function(c, t) DialogResult.No)
        Assert.Equal(1, Module1.HashiraCount)
        CloseMain()
    End Sub

    ''' <summary>Four beams framing 3640 square on storey k.</summary>
    Private Shared Sub Frame(k As Integer, Optional beams As Integer = 4)
        ' Two beams run along y = 0 and y = 3640, two along x = 0 and x = 3640; with beams = 3 the
        ' x = 3640 side is left out, so the square is open.
        Dim b = {{0, 0, 3640, 0}, {0, 3640, 3640, 3640}, {0, 0, 0, 3640}, {3640, 0, 3640, 3640}}
        For r = 0 To beams - 1
            BoardTests.PutRow(Module1.OukaZaiData, r, k, b(r, 0), b(r, 1), b(r, 2), b(r, 3), "102  E95")
        Next
        ' The count is set after the rows, so a beams value below 4 leaves only that many rows
        ' counted.
        Module1.OukaZaiCount = beams
    End Sub

    <Fact>
    Public Sub Floor_panels_are_built_from_the_beams_of_the_storey_and_refused_on_storey_1_or_under_4_beams()
        Dim m = BoardTests.MainOnStorey(2)
        Answering(Sub() m.RadioButton床１入力.Checked = True)
        ' A parameter ID is ensured so the panel has a non-empty ID in column 7 to compare.
        If m.Combo床パラＩＤ.Text = "" Then m.Combo床パラＩＤ.Text = "401  構造用合板"
        Frame(2)
        Answering(Sub() m.床版自動作成ToolStripMenuItem.PerformClick())
        Assert.True(Saw("水平構面を自動作成します"))
        Assert.Equal(1, Module1.YukaCount)
        Assert.Equal(2, CInt(Module1.YukaData(0, 0)))
        ' One panel covers the whole 3640 square on storey 2, at the height typed in Text１階高 and
        ' with the picked floor ID.
        Assert.Equal({0.0, 0.0, 3640.0, 3640.0}, {CDbl(Module1.YukaData(0, 1)), CDbl(Module1.YukaData(0, 2)), CDbl(Module1.YukaData(0, 4)), CDbl(Module1.YukaData(0, 5))})
        Assert.Equal(Val(m.Text１階高.Text), CDbl(Module1.YukaData(0, 3)))
        Assert.Equal(m.Combo床パラＩＤ.Text, CStr(Module1.YukaData(0, 7)))

        ' Three beams: refused, nothing built.
        Module1.YukaCount = 0
        ' YukaCount is cleared first, so a count of 0 afterwards shows nothing was added.
        Frame(2, 3)
        Boxes.Clear()
        Answering(Sub() m.床版自動作成ToolStripMenuItem.PerformClick())
        Assert.True(Saw("４本以上無い"))
        Assert.Equal(0, Module1.YukaCount)

        ' Storey 1: refused.
        Answering(Sub() m.ToolStrip１階.PerformClick())
        ' Four beams frame storey 1, so the storey alone is why this is refused.
        Frame(1)
        Boxes.Clear()
        Answering(Sub() m.床版自動作成ToolStripMenuItem.PerformClick())
        Assert.True(Saw("１階は、水平構面の自動作成が、できません"))
        Assert.Equal(0, Module1.YukaCount)
        CloseMain()
    End Sub

    <Fact>
    Public Sub Column_joint_change_raises_the_weaker_joint_IDs_of_the_storey_to_the_one_picked()
        Dim m = BoardTests.MainOnStorey(2)
        m.Combo柱両端接合パラＩＤ.Items.Clear()
        ' Index 2 of this list is 205, the ID picked below.
        m.Combo柱両端接合パラＩＤ.Items.AddRange({"201  ほぞ", "202  かすがい", "205  山形プレート", "208  ホールダウン"})
        ' (storey, joint ID) of four columns.
        Dim cols = {(2, "201  ほぞ"), (2, "202  かすがい"), (2, "208  ホールダウン"), (1, "202  かすがい")}
        For r = 0 To 3
            BoardTests.PutRow(Module1.HashiraData, r, cols(r).Item1, r * 910, 0, r * 910, 0, cols(r).Item2)
        Next
        Module1.HashiraCount = 4

        ' Nothing picked yet: refused with a message.
        Answering(Sub() m.柱接合部パラメータＩＤ変更ToolStripMenuItem.PerformClick())
        Assert.True(Saw("選択されていませんので"))
        ' Row 1 still holds 202, so nothing was changed.
        Assert.Equal("202  かすがい", CStr(Module1.HashiraData(1, 12)))

        ' 柱端部接合部ＩＤ表示 lists the joint IDs; pick 205 in the list and change.
        If m.柱端部接合部ＩＤ表示ToolStripMenuItem.Checked Then Answering(Sub() m.柱端部接合部ＩＤ表示ToolStripMenuItem.PerformClick())
        ' The item toggles, so it is first turned off if it is on, and this click always turns it
        ' on.
        Answering(Sub() m.柱端部接合部ＩＤ表示ToolStripMenuItem.PerformClick())
        Assert.True(m.RadioButton中階.Checked)
        Assert.True(m.柱接合部パラメータＩＤ変更ToolStripMenuItem.Available)
        ' Turning it on selects 中階, makes the change item available and lists the four joint IDs.
        Assert.Equal(4, m.Combo接合部ＩＤ一覧.Items.Count)
        Answering(Sub() m.Combo接合部ＩＤ一覧.SelectedIndex = 2)
        Boxes.Clear()
        Answering(Sub() m.柱接合部パラメータＩＤ変更ToolStripMenuItem.PerformClick())
        Assert.True(Saw("205  山形プレート"))
        ' Only the storey-2 row with 202 is raised to 205, at both ends (columns 12 and 13); 201
        ' and 208 on storey 2 and the storey-1 row keep their IDs.
        Assert.Equal({"201  ほぞ", "201  ほぞ"}, {CStr(Module1.HashiraData(0, 12)), CStr(Module1.HashiraData(0, 13))})
        Assert.Equal({"205  山形プレート", "205  山形プレート"}, {CStr(Module1.HashiraData(1, 12)), CStr(Module1.HashiraData(1, 13))})
        Assert.Equal("208  ホールダウン", CStr(Module1.HashiraData(2, 12)))
        Assert.Equal("202  かすがい", CStr(Module1.HashiraData(3, 13)))

        ' 横架材端部接合部ＩＤ表示 (beam input) lists the same joint IDs, and off hides them.
        Answering(Sub() m.RadioButton梁入力.Checked = True)
        Answering(Sub() m.横架材端部接合部ＩＤ表示ToolStripMenuItem.PerformClick())
        Assert.True(m.横架材端部接合部ＩＤ表示ToolStripMenuItem.Checked)
        Assert.True(m.Combo接合部ＩＤ一覧.Visible)
        Assert.Equal(4, m.Combo接合部ＩＤ一覧.Items.Count)
        ' A second click hides the list again and selects RadioButton当階.
        Answering(Sub() m.横架材端部接合部ＩＤ表示ToolStripMenuItem.PerformClick())
        Assert.False(m.Combo接合部ＩＤ一覧.Visible)
        Assert.True(m.RadioButton当階.Checked)
        CloseMain()
    End Sub

    <Fact>
    Public Sub Display_range_frame_delete_clears_it_after_confirming_and_is_refused_without_one()
        Dim m = BoardTests.MainOnStorey(1)
        ' The item is left enabled with no frame, e.g. after a data file without one is read over one with a frame.
        m.表示座標範囲線削除ToolStripMenuItem.Enabled = True
        ' With no frame, the delete only reports that there is none.
        Answering(Sub() m.表示座標範囲線削除ToolStripMenuItem.PerformClick())
        Assert.True(Saw("表示座標範囲線は、有りません"))

        For r = 1 To 4
            For c = 1 To 4 : Module1.KyokaiData(r, c) = 1000 * c : Next
        Next
        ' Rows 1 to 4 hold 1000 × column, e.g. (2, 3) = 3000, and (1, 0) is 1000; HozonCHK is
        ' cleared so its being set by the delete can be seen.
        Module1.KyokaiData(1, 0) = 1000
        Module1.HozonCHK = False
        ' No keeps it.
        Answering(Sub() m.表示座標範囲線削除ToolStripMenuItem.PerformClick(), Function(c, t) DialogResult.No)
        ' No keeps the frame and its display check.
        Assert.Equal(1000, CInt(Module1.KyokaiData(1, 0)))
        Assert.True(m.表示座標範囲線表示ToolStripMenuItem.Checked)
        Boxes.Clear()
        Answering(Sub() m.表示座標範囲線削除ToolStripMenuItem.PerformClick())
        Assert.True(Saw("削除します"))
        ' Yes zeroes the cells, (2, 3) going from 3000 to 0, sets HozonCHK and disables the delete
        ' item, as no frame is left.
        Assert.Equal(0, CInt(Module1.KyokaiData(1, 0)))
        Assert.Equal(0, CInt(Module1.KyokaiData(2, 3)))
        Assert.True(Module1.HozonCHK)
        Assert.False(m.表示座標範囲線削除ToolStripMenuItem.Enabled)
        CloseMain()
    End Sub
End Class
