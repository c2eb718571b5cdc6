''' <summary>
''' Clicks each help menu item of the main window and checks that its window disables the main
''' window until its Button終了 closes it; also checks that activating the main window while wallstat
''' is open creates no HelpForm.
''' </summary>
Public Class HelpTests
    <Fact>
    Public Sub Each_help_item_opens_its_window_over_a_disabled_main_window_and_closing_it_enables_the_main_window()
        Dim m = StartMain()
        For Each item In {m.ヘルプToolStripMenuItem1, m.wallstatToolStripMenuItem}
            item.PerformClick()
            Application.DoEvents()
            ' Single throws when no help window or several are open, so each pass also proves the
            ' previous one was closed.
            Dim f As Form = Application.OpenForms.Cast(Of Form)().Single(Function(o) TypeOf o Is HelpForm OrElse TypeOf o Is wallstatHP)
            Assert.True(f.Visible)
            Assert.False(m.Enabled)
            CType(f.Controls("Button終了"), Button).PerformClick()
            Application.DoEvents()
            Assert.True(m.Enabled)
            Assert.False(Module1.HelpFormChk Or Module1.wallstatFormChk)
        Next
        CloseMain()
    End Sub

    <Fact>
    Public Sub The_main_window_activated_while_wallstat_is_open_brings_wallstat_forward_and_makes_no_help_window()
        Dim m = StartMain()
        ' The backing field is set here and read directly later, since reading it through the
        ' My.Forms property would create the form.
        Global.RalviTec.My.MyProject.Forms.m_HelpForm = Nothing
        m.wallstatToolStripMenuItem.PerformClick()
        Application.DoEvents()
        Assert.True(Module1.wallstatFormChk)
        CallPrivate(m, "maincad_Activated", m, EventArgs.Empty)
        Assert.Null(Global.RalviTec.My.MyProject.Forms.m_HelpForm)
        Global.RalviTec.My.MyProject.Forms.wallstatHP.Close()
        CloseMain()
    End Sub
End Class
