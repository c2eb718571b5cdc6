' Events the program joins: maincad's input boxes and 表示座標範囲外ＤＡＴＡ削除, and the attribute dialog zokuseihensyu.
Imports System.Reflection

Public Class EventTests

    ''' <summary>Holds the left button down as Mono's display driver sees it (Control.MouseButtons) while action runs.</summary>
    Private Shared Sub WithLeftButtonDown(action As Action)
        ' XplatUIX11 and its MouseState field are private to Mono's System.Windows.Forms, so this
        ' works only under that driver, and the value set here is what Control.MouseButtons
        ' reports.
        Dim state = GetType(Control).Assembly.GetType("System.Windows.Forms.XplatUIX11").GetField("MouseState", BindingFlags.NonPublic Or BindingFlags.Static)
        state.SetValue(Nothing, MouseButtons.Left)
        Try
            action()
        Finally
            ' Finally puts the state back to None, so later tests don't run with a button that
            ' looks held.
            state.SetValue(Nothing, MouseButtons.None)
        End Try
    End Sub

    ''' <summary>Opens the attribute dialog as 属性編集 does, on one floor (WorkSentakuSyile 0) picked as row 0.</summary>
    Private Shared Function OpenFloorDialog() As zokuseihensyu
        ' The flags are cleared and row 0 of YukaData is written in full, columns 0 to 19, so the
        ' dialog opens on this one floor with nothing left from earlier tests.
        StartMain()
        Module1.HojosenYuseiChk = False
        Module1.ZokuseiHensyuFormChk = False
        Module1.ZokuseiHensyu1FormChk = False
        Module1.WorkStyle = 6
        Module1.WorkSentakuSyile = 0
        Module1.WWorkLine = 0
        Module1.HyojiGamenW = 1280 : Module1.HyojiGamenH = 1024
        Module1.YukaCount = 1
        For j = 0 To 19 : Module1.YukaData(0, j) = 0 : Next
        Module1.YukaData(0, 0) = 1 : Module1.YukaData(0, 4) = 1000 : Module1.YukaData(0, 5) = 1000
        Module1.YukaData(0, 7) = "101  床" : Module1.YukaData(0, 17) = "" : Module1.YukaData(0, 18) = ""
        Dim z = Global.RalviTec.My.MyProject.Forms.zokuseihensyu
        z.Show()
        ' DoEvents lets the messages queued by Show be handled, so the dialog's load work has run
        ' before the test reads it.
        Application.DoEvents()
        Return z
    End Function

    ''' <summary>
    ''' The selection is reset to nothing first, so any selection afterwards can come only from the
    ''' Enter and MouseDown handlers. 4 is the length of "1200", the whole text.
    ''' </summary>
    <Fact>
    Public Sub A_click_into_a_weight_box_selects_its_text()
        Dim m = StartMain()
        Dim box = m.Text単位屋根
        box.Text = "1200"
        box.Select(0, 0)
        ' A click enters the box with the button down, then its MouseDown puts the caret where the pointer is.
        WithLeftButtonDown(Sub()
                               ' Enter comes before MouseDown, as in a real click, and the text is
                               ' expected to stay selected after MouseDown.
                               CallPrivate(box, "OnEnter", EventArgs.Empty)
                               CallPrivate(box, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, 3, 3, 0))
                           End Sub)
        Assert.Equal(4, box.SelectionLength)
        CloseMain()
    End Sub

    <Fact>
    Public Sub The_out_of_range_delete_removes_members_outside_the_frame_only()
        Dim m = StartMain()
        ' Frame 0..5000 in X and Y, drawn as four edges.
        Dim edges = {{0, 0, 5000, 0}, {5000, 0, 5000, 5000}, {5000, 5000, 0, 5000}, {0, 5000, 0, 0}}
        ' The edges go into rows 1 to 4, columns 1 to 4 of KyokaiData, and row 0 and column 0 hold
        ' no edge.
        For r = 0 To 3
            For c = 0 To 3 : Module1.KyokaiData(r + 1, c + 1) = edges(r, c) : Next
        Next
        ' KyokaiData(1, 0) is given 1000 here and put back to 0 at the end, so later tests don't
        ' see it.
        Module1.KyokaiData(1, 0) = 1000
        ' Every other member count is zeroed, so only the two columns and two beams below are
        ' weighed against the frame.
        Module1.HojosenCount = 0 : Module1.OukaZaiCount = 0 : Module1.SujikaiCount = 0 : Module1.YukaCount = 0 : Module1.Yuka2Count = 0
        Module1.Kabe1Count = 0 : Module1.Kabe2Count = 0 : Module1.Kabe3Count = 0 : Module1.SeisinCount = 0
        ' Column row 0 inside, row 1 outside; beam row 0 crosses the frame, row 1 lies on it.
        Dim columns = {{1, 1000, 1000}, {1, 9000, 1000}}
        For r = 0 To 1
            Module1.HashiraData(r, 0) = columns(r, 0)
            Module1.HashiraData(r, 1) = columns(r, 1) : Module1.HashiraData(r, 2) = columns(r, 2)
            Module1.HashiraData(r, 4) = columns(r, 1) : Module1.HashiraData(r, 5) = columns(r, 2)
        Next
        Module1.HashiraCount = 2
        ' Beam row 0 runs over x 4000..6000, crossing the edge at x 5000, while row 1 lies on the
        ' edge y 5000. Only the crossing beam is expected to go.
        Dim beams = {{2, 4000, 1000, 6000, 1000}, {2, 0, 5000, 5000, 5000}}
        For r = 0 To 1
            Module1.OukaZaiData(r, 0) = beams(r, 0)
            Module1.OukaZaiData(r, 1) = beams(r, 1) : Module1.OukaZaiData(r, 2) = beams(r, 2)
            Module1.OukaZaiData(r, 4) = beams(r, 3) : Module1.OukaZaiData(r, 5) = beams(r, 4)
        Next
        Module1.OukaZaiCount = 2

        Answering(Sub() m.表示座標範囲外削除ToolStripMenuItem.PerformClick())

        Assert.True(Saw("表示座標範囲線の外側"))
        Assert.Equal(1, Module1.HashiraCount)
        ' The survivors move to row 0: the column at x 1000 and the beam starting at (0, 5000).
        Assert.Equal(1000, CInt(Module1.HashiraData(0, 1)))
        Assert.Equal(1, Module1.OukaZaiCount)
        Assert.Equal(0, CInt(Module1.OukaZaiData(0, 1)))
        Assert.Equal(5000, CInt(Module1.OukaZaiData(0, 2)))
        Module1.KyokaiData(1, 0) = 0
        CloseMain()
    End Sub

    <Fact>
    Public Sub Numeric_calculation_opens_beside_the_dialog_and_follows_it()
        Dim z = OpenFloorDialog()
        z.Button計算.PerformClick()
        Application.DoEvents()
        Dim calc = Global.RalviTec.My.MyProject.Forms.zokuseihensyu1
        Assert.True(calc.Visible)
        Assert.Equal(3, Module1.FromZokuseiHensyu1)
        ' The calculation window sits 10 pixels right of the dialog's right edge, at the same top.
        Assert.Equal(z.Left + z.Width + 10, calc.Left)
        Assert.Equal(z.Top, calc.Top)
        ' Moving the dialog 40 right and 20 down, then calling DoEvents, lets its move handling
        ' run, and the window must keep the same offset.
        z.Left += 40
        z.Top += 20
        Application.DoEvents()
        Assert.Equal(z.Left + z.Width + 10, calc.Left)
        Assert.Equal(z.Top, calc.Top)
        z.Close()
        CloseMain()
    End Sub

    <Fact>
    Public Sub Checking_the_sloped_floor_shows_its_directions_and_tints_the_chosen_one()
        Dim z = OpenFloorDialog()
        Assert.False(z.Group傾斜構面.Visible)
        z.Check傾斜構面.Checked = True
        Assert.True(z.Group傾斜構面.Visible)
        ' Radio buttons in one group uncheck each other, so checking Y1 leaves X1 unchecked, and
        ' only the checked one is tinted.
        z.Radio傾斜構面X1.Checked = True
        z.Radio傾斜構面Y1.Checked = True
        ' Colors are compared by ToArgb because Color equality also weighs whether a color is a
        ' named system color, so SystemColors.Control would not equal the same value built from
        ' ARGB.
        Assert.Equal(System.Drawing.Color.FromArgb(192, 255, 255).ToArgb(), z.Radio傾斜構面Y1.BackColor.ToArgb())
        Assert.Equal(System.Drawing.SystemColors.Control.ToArgb(), z.Radio傾斜構面X1.BackColor.ToArgb())
        z.Check傾斜構面.Checked = False
        Assert.False(z.Group傾斜構面.Visible)
        z.Close()
        CloseMain()
    End Sub
End Class
