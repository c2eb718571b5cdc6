' The editing tools on the board (削除, エリア削除, 移動, 複写, 編集, 編集2, 平行複写), driven by mouse events raised on
' main_bord as Windows Forms raises them, at the pixels of model points.
Imports System.Reflection

Public Class EditTests

    ''' <summary>Raises main_bord's MouseDown, MouseMove or MouseUp at model point (x, y).</summary>
    Private Shared Sub Mouse(m As maincad, what As String, b As MouseButtons, x As Double, y As Double)
        ' Pix turns the model point into board pixels, so the handlers receive the position a real
        ' pointer over that point would give.
        Dim p = Pix(m, x, y)
        ' OnMouseDown, OnMouseMove and OnMouseUp are protected on Control, so they are found by
        ' reflection and invoked on main_bord. That raises the board's MouseDown, MouseMove or
        ' MouseUp event to the program's handlers, with one click and no wheel delta.
        GetType(Control).GetMethod("OnMouse" & what, BindingFlags.NonPublic Or BindingFlags.Instance) _
            .Invoke(m.main_bord, {New MouseEventArgs(b, 1, p.X, p.Y, 0)})
    End Sub

    Private Shared Sub Click(m As maincad, x As Double, y As Double, Optional b As MouseButtons = MouseButtons.Left)
        ' A click is only Down then Up at the same point, with no Move between, so a tool that
        ' acts on Move sees nothing.
        Mouse(m, "Down", b, x, y)
        Mouse(m, "Up", b, x, y)
    End Sub

    Private Shared Sub Drag(m As maincad, x1 As Double, y1 As Double, x2 As Double, y2 As Double)
        ' A drag sends a single Move to the far corner before the Up, so any rectangle the tool
        ' tracks is built from these two points only.
        Mouse(m, "Down", MouseButtons.Left, x1, y1)
        Mouse(m, "Move", MouseButtons.Left, x2, y2)
        Mouse(m, "Up", MouseButtons.Left, x2, y2)
    End Sub

    ''' <summary>Writes row r of a table: the given values, then zeros.</summary>
    Private Shared Sub Row(t As Object(,), r As Integer, ParamArray v() As Object)
        ' Every column up to the table's upper bound is written, so values left in the row by an
        ' earlier test can't leak in. For example, Row(t, 0, 1, 0, 0, 0, 3640, 0, 0) fills columns
        ' 0 to 6 and zeros the rest.
        For j = 0 To t.GetUpperBound(1)
            t(r, j) = If(j < v.Length, v(j), 0)
        Next
    End Sub

    Private Shared Sub Column(r As Integer, kaisu As Integer, x As Double, y As Double)
        ' The start point (columns 1, 2) and the end point (columns 4, 5) are both (x, y), which
        ' is what HasRow compares for a column. Column 9 starts at 105, and the editing test later
        ' changes it.
        Row(Module1.HashiraData, r, kaisu, x, y, 0, x, y, 2800, 0, 0, 105, 105, "101  柱", "201  接合", "201  接合")
    End Sub

    ''' <summary>The main window on the 1st floor with the kind's button chosen, as a user does it.</summary>
    Private Shared Function FirstFloor(kind As Func(Of maincad, RadioButton)) As maincad
        ' The text of Text柱間寸法 is set before the buttons are clicked, so the floor and kind clicks
        ' already run with "910".
        Dim m = StartMain()
        m.Text柱間寸法.Text = "910"
        Answering(Sub()
                      m.ToolStrip１階.PerformClick()
                      kind(m).PerformClick()
                  End Sub)
        Return m
    End Function

    Private Shared Function HasRow(t As Object(,), n As Integer, kaisu As Integer, x1 As Double, y1 As Double, x2 As Double, y2 As Double) As Boolean
        ' Only the first n rows are scanned, and column 3 is skipped. The cells are Object, so =
        ' is late-bound and a boxed 1820 matches 1820.0 numerically. And evaluates every
        ' comparison, with no short-circuit.
        For i = 0 To n - 1
            If t(i, 0) = kaisu And t(i, 1) = x1 And t(i, 2) = y1 And t(i, 4) = x2 And t(i, 5) = y2 Then Return True
        Next
        Return False
    End Function

    ''' <summary>
    ''' Beams are rows of kaisu, start x and y, then end x and y in columns 4 and 5. Three lie on
    ''' the 1st floor at y 0, 1820 and 5460, and a 2nd-floor beam repeats the y 1820 one, so the
    ''' floor filter can be seen.
    ''' </summary>
    <Fact>
    Public Sub Members_are_deleted_one_by_one_and_by_area_through_the_board()
        Dim m = FirstFloor(Function(f) f.RadioButton梁入力)
        Row(Module1.OukaZaiData, 0, 1, 0, 0, 0, 3640, 0, 0)
        Row(Module1.OukaZaiData, 1, 1, 0, 1820, 0, 3640, 1820, 0)
        Row(Module1.OukaZaiData, 2, 1, 0, 5460, 0, 3640, 5460, 0)
        Row(Module1.OukaZaiData, 3, 2, 0, 1820, 0, 3640, 1820, 0)
        Module1.OukaZaiCount = 4
        m.RadioButton単線削除.PerformClick()

        ' 単線削除: the beam clicked goes, the same beam of the 2nd floor stays; the right click goes back to 横架材.
        Click(m, 1820, 0)
        Assert.Equal(3, Module1.OukaZaiCount)
        Assert.False(HasRow(Module1.OukaZaiData, 3, 1, 0, 0, 3640, 0))
        ' (1820, 3000) lies on no beam, so only the right button matters here.
        Click(m, 1820, 3000, MouseButtons.Right)
        Assert.Equal(37, Module1.WorkStyle)

        ' エリア削除 with the guide lines (answered Yes): dragged downward, what lies wholly inside goes.
        Row(Module1.HojosenData, 0, 1, 0, 1000, 0, 3640, 1000)
        Row(Module1.HojosenData, 1, 1, 0, 5000, 0, 3640, 5000)
        Module1.HojosenCount = 2
        Answering(Sub() m.RadioButtonエリア削除.PerformClick())
        Assert.True(Saw("補助線を削除しますか？"))
        ' The drag runs from y 3000 down to y 500 over x -500..4000. The 1st-floor beam at y 1820
        ' and the guide line at y 1000 lie wholly inside and go, while the 2nd-floor beam stays.
        ' That leaves 2 beams, and the guide line at y 5000 moves up to row 0.
        Drag(m, -500, 3000, 4000, 500)
        Assert.Equal(2, Module1.OukaZaiCount)
        Assert.False(HasRow(Module1.OukaZaiData, 2, 1, 0, 1820, 3640, 1820))
        Assert.True(HasRow(Module1.OukaZaiData, 2, 2, 0, 1820, 3640, 1820))
        Assert.Equal(1, Module1.HojosenCount)
        Assert.Equal(5000.0, CDbl(Module1.HojosenData(0, 2)))
        Assert.True(Module1.HozonCHK)

        ' Dragged upward, one end inside is enough: the beam and the guide line reaching in go too.
        Drag(m, 1000, 4000, 4000, 6000)
        Assert.Equal(1, Module1.OukaZaiCount)
        Assert.Equal(2, CInt(Module1.OukaZaiData(0, 0)))
        Assert.Equal(0, Module1.HojosenCount)
        CloseMain()
    End Sub

    ''' <summary>
    ''' Column rows are placed at (910, 910) and (5460, 5460), and only the first lies in the
    ''' 0..1820 square that the drags below select.
    ''' </summary>
    <Fact>
    Public Sub A_column_is_moved_and_copied_by_mouse_and_the_move_taken_back()
        Dim m = FirstFloor(Function(f) f.RadioButton柱入力)
        Column(0, 1, 910, 910)
        Column(1, 1, 5460, 5460)
        Module1.HashiraCount = 2
        m.RadioButton移動.PerformClick()

        Drag(m, 0, 0, 1820, 1820)
        Assert.Equal("　基準点を左クリック　取り消しは、右クリック", m.ToolStripStatusLabel1.Text)
        Assert.True(m.Panel属性移動.Visible)
        ' Base point (910, 910) and target (2730, 1365) give an offset of (+1820, +455), so the
        ' column lands at (2730, 1365) and the count stays 2.
        Click(m, 910, 910)
        Click(m, 2730, 1365)
        Assert.Equal(2, Module1.HashiraCount)
        Assert.True(HasRow(Module1.HashiraData, 2, 1, 2730, 1365, 2730, 1365))
        Assert.False(HasRow(Module1.HashiraData, 2, 1, 910, 910, 910, 910))
        Assert.False(m.Panel属性移動.Visible)

        ' １つ戻る puts it back.
        m.ToolStrip戻る.PerformClick()
        Assert.True(HasRow(Module1.HashiraData, 2, 1, 910, 910, 910, 910))
        Assert.False(HasRow(Module1.HashiraData, 2, 1, 2730, 1365, 2730, 1365))

        ' 複写 keeps the original; a right click while the base point is awaited cancels.
        m.RadioButton複写.PerformClick()
        Drag(m, 0, 0, 1820, 1820)
        ' Copying from (910, 910) to (910, 2730) adds a row offset by (0, +1820) while the
        ' original stays, which gives 3 columns.
        Click(m, 910, 910)
        Click(m, 910, 2730)
        Assert.Equal(3, Module1.HashiraCount)
        Assert.True(HasRow(Module1.HashiraData, 3, 1, 910, 910, 910, 910))
        Assert.True(HasRow(Module1.HashiraData, 3, 1, 910, 2730, 910, 2730))
        ' The copy at (910, 2730) is outside the square, so this drag picks the (910, 910) column
        ' alone, and IdoHukusyaChk shows the base point is awaited.
        Drag(m, 0, 0, 1820, 1820)
        Assert.True(Module1.IdoHukusyaChk)
        Click(m, 910, 910, MouseButtons.Right)
        Assert.False(Module1.IdoHukusyaChk)
        Assert.False(m.Panel属性移動.Visible)
        Assert.True(m.ToolStrip1.Enabled)
        ' Column 19 of the row the drag picked is expected to read 0 after the cancel, and no row
        ' was added.
        Assert.Equal(0, CInt(Module1.HashiraData(0, 19)))
        Assert.Equal(3, Module1.HashiraCount)
        CloseMain()
    End Sub

    <Fact>
    Public Sub A_floor_is_moved_by_mouse_too()
        Dim m = FirstFloor(Function(f) f.RadioButton床１入力)
        ' One floor rectangle runs from (0, 0) to (1820, 1820), with its label in column 7, and
        ' the drag below encloses it wholly.
        Row(Module1.YukaData, 0, 1, 0, 0, 0, 1820, 1820, 0, "301  床")
        Module1.YukaCount = 1
        m.RadioButton移動.PerformClick()
        Drag(m, -500, -500, 2000, 2000)
        Click(m, 0, 0)
        ' Base (0, 0) to (910, 0) moves both corners +910 in X, giving (910, 0) to (2730, 1820),
        ' and the label in column 7 must come along unchanged.
        Click(m, 910, 0)
        Assert.Equal(1, Module1.YukaCount)
        Assert.True(HasRow(Module1.YukaData, 1, 1, 910, 0, 2730, 1820))
        Assert.Equal("301  床", Module1.YukaData(0, 7))
        CloseMain()
    End Sub

    ''' <summary>
    ''' The columns at (910, 910) and (1820, 910) sit close together and the third is far off, so
    ''' only the first two fall in the area dragged for 編集2.
    ''' </summary>
    <Fact>
    Public Sub Editing_opens_the_dialog_on_the_picked_column_and_its_settei_changes_it()
        Dim m = FirstFloor(Function(f) f.RadioButton柱入力)
        Column(0, 1, 910, 910)
        Column(1, 1, 1820, 910)
        Column(2, 1, 5460, 5460)
        Module1.HashiraCount = 3
        Dim forms = Global.RalviTec.My.MyProject.Forms
        Try
            ' 編集: one column.
            m.RadioButton選択.PerformClick()
            Click(m, 910, 910)
            Dim d = forms.zokuseihensyu
            Assert.True(Module1.ZokuseiHensyuFormChk)
            Assert.Equal("910", d.Text端部1X.Text)
            d.Text柱断面幅.Text = "120"
            d.Text柱オフX.Text = "455"
            d.Button設定.PerformClick()
            ' 910 plus the X offset 455 gives 1365 for the start X in column 1. Column 9 held 105
            ' from Column and now holds "120".
            Assert.Equal(1365.0, CDbl(Module1.HashiraData(0, 1)))
            Assert.Equal("120", CStr(Module1.HashiraData(0, 9)))
            d.Button終了.PerformClick()

            ' 編集2: every column in the area takes the offset.
            m.RadioButton選択2.PerformClick()
            ' After the first edit the columns sit at (1365, 910) and (1820, 910), both inside
            ' 0..2500 by 0..1500, while (5460, 5460) is not.
            Drag(m, 0, 0, 2500, 1500)
            Assert.True(Module1.IdoHukusyaChk)
            ' The dialog is read from My.Forms again, which hands back a new default instance if
            ' the one closed by 終了 was disposed.
            d = forms.zokuseihensyu
            d.Text柱オフY.Text = "455"
            d.Button設定.PerformClick()
            ' The Y offset 455 moves both picked columns from 910 to 1365, and the third keeps
            ' 5460.
            Assert.Equal(1365.0, CDbl(Module1.HashiraData(0, 2)))
            Assert.Equal(1365.0, CDbl(Module1.HashiraData(1, 2)))
            Assert.Equal(5460.0, CDbl(Module1.HashiraData(2, 2)))
            d.Button終了.PerformClick()
            Assert.False(Module1.IdoHukusyaChk)
        Finally
            ' Finally closes the main window even when an assertion fails with the dialog still
            ' open.
            CloseMain()
        End Try
    End Sub

    <Fact>
    Public Sub A_guide_line_is_copied_at_the_OffsetBord_distance_and_the_right_click_ends()
        Dim m = FirstFloor(Function(f) f.RadioButton柱入力)
        Row(Module1.HojosenData, 0, 1, 0, 0, 0, 3640, 0)
        Module1.HojosenCount = 1
        Try
            m.RadioButton平行複写.PerformClick()
            Dim o = Global.RalviTec.My.MyProject.Forms.OffsetBord
            o.Text平行距離.Text = "910"
            ' The first click at (1820, 0) picks the guide line along y 0. The second, at y 500,
            ' is on its positive Y side, so the copy is placed 910 away at y 910.
            Click(m, 1820, 0)
            Click(m, 1820, 500)
            Assert.Equal(2, Module1.HojosenCount)
            Assert.True(HasRow(Module1.HojosenData, 2, 1, 0, 910, 3640, 910))

            ' The right click ends the tool. OffsetBord is no longer among the open forms, the
            ' controls are enabled again and WorkStyle returns to 6.
            Click(m, 1820, 500, MouseButtons.Right)
            Assert.False(Application.OpenForms.Cast(Of Form)().Any(Function(f) TypeOf f Is OffsetBord))
            Assert.True(m.GroupBox2.Enabled)
            Assert.True(m.ToolStrip1.Enabled)
            Assert.Equal(6, Module1.WorkStyle)
        Finally
            CloseMain()
        End Try
    End Sub
End Class
