' The typed-offset panel (Panel属性移動) after an area drag in 移動 / 複写: the Ｘ/Ｙ offset moves or copies the
' columns selected, by 設定 or by Enter in a box.
Imports System.Reflection

Public Class OffsetTests

    ''' <summary>A left drag on main_bord from model point (x1, y1) to (x2, y2), as Windows Forms raises it.</summary>
    Private Shared Sub Drag(m As maincad, x1 As Double, y1 As Double, x2 As Double, y2 As Double)
        Dim at = Function(x As Double, y As Double) New MouseEventArgs(MouseButtons.Left, 1, Pix(m, x, y).X, Pix(m, x, y).Y, 0)
        Answering(Sub()
                      CallPrivate(m.main_bord, "OnMouseDown", at(x1, y1))
                      CallPrivate(m.main_bord, "OnMouseMove", at(x2, y2))
                      CallPrivate(m.main_bord, "OnMouseUp", at(x2, y2))
                  End Sub)
    End Sub

    ''' <summary>Enter typed in box, as the window gets it: WM_KEYDOWN, then the WM_CHAR of the carriage return.</summary>
    Private Shared Sub Enter(box As TextBox)
        Answering(Sub()
                      For Each msg In {&H100, &H102}
                          Dim args = New Object() {Message.Create(box.Handle, msg, New IntPtr(13), IntPtr.Zero)}
                          GetType(Control).GetMethod("WndProc", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(box, args)
                      Next
                  End Sub)
    End Sub

    Private Shared Function Column(r As Integer) As Double()
        Return {CDbl(Module1.HashiraData(r, 1)), CDbl(Module1.HashiraData(r, 2)), CDbl(Module1.HashiraData(r, 4)), CDbl(Module1.HashiraData(r, 5))}
    End Function

    <Fact>
    Public Sub A_column_taken_by_area_in_move_goes_by_the_offset_typed_and_set()
        Dim m = BoardTests.MainOnStorey(1)
        BoardTests.PutRow(Module1.HashiraData, 0, 1, 910, 910, 910, 910, "101  柱")
        Module1.HashiraCount = 1
        m.RadioButton移動.PerformClick()
        Drag(m, 0, 0, 1820, 1820)
        Assert.True(m.Panel属性移動.Visible)
        m.Text属性移動Ｘ.Text = "1820"
        m.Text属性移動Ｙ.Text = "-910"
        Answering(Sub() m.Button属性移動設定.PerformClick())
        Assert.Equal(1, Module1.HashiraCount)
        Assert.Equal({2730.0, 0.0, 2730.0, 0.0}, Column(0))
        Assert.Equal("101  柱", CStr(Module1.HashiraData(0, 7)))
        Assert.False(m.Panel属性移動.Visible)
        Assert.True(m.ToolStrip1.Enabled)
        CloseMain()
    End Sub

    <Fact>
    Public Sub Enter_in_an_offset_box_copies_once_and_still_ends_a_guide_line_in_area_line_input()
        Dim m = BoardTests.MainOnStorey(1)
        BoardTests.PutRow(Module1.HashiraData, 0, 1, 910, 910, 910, 910, "101  柱")
        Module1.HashiraCount = 1
        m.RadioButton複写.PerformClick()
        Drag(m, 0, 0, 1820, 1820)
        m.Text属性移動Ｙ.Text = "910"
        Enter(m.Text属性移動Ｙ)
        Assert.Equal(2, Module1.HashiraCount)
        Assert.Equal({910.0, 1820.0, 910.0, 1820.0}, Column(1))
        Assert.False(m.Panel属性移動.Visible)

        ' A copy that would take the columns past the 500 a copy may reach is refused, and nothing is written.
        For r = 2 To 499
            BoardTests.PutRow(Module1.HashiraData, r, 1, 5000 + r, 5000, 5000 + r, 5000, "101  柱")
        Next
        Module1.HashiraCount = 500
        Drag(m, 0, 0, 1820, 1820)
        m.Text属性移動Ｙ.Text = "910"
        Enter(m.Text属性移動Ｙ)
        Assert.True(Saw("ＤＡＴＡが、許容値に達しています。"))
        Assert.Equal(500, Module1.HashiraCount)
        Module1.HashiraCount = 2

        ' 面積ライン: only the carriage return's KeyPress ends the guide line typed after the first click.
        Answering(Sub() m.RadioButton床面積.Checked = True)
        Answering(Sub() m.RadioButton補助線.Checked = True)
        BoardTests.Press(m, Keys.F1)
        BoardTests.ClickAt(m, 0, 0)
        m.Text属性移動Ｘ.Text = "910"
        Enter(m.Text属性移動Ｘ)
        Assert.Equal(1, Module1.HojosenCount)
        Assert.Equal({0.0, 0.0, 910.0, 0.0}, {CDbl(Module1.HojosenData(0, 1)), CDbl(Module1.HojosenData(0, 2)), CDbl(Module1.HojosenData(0, 4)), CDbl(Module1.HojosenData(0, 5))})
        CloseMain()
    End Sub
End Class
