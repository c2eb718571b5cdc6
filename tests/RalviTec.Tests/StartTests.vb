''' <summary>
''' Checks that starting the main window answers a box holding 体験版の制限, leaves the window visible and
''' sets PTypeChk to 1.
''' </summary>
Public Class StartTests
    <Fact>
    Public Sub The_program_starts_as_the_trial_and_shows_its_main_window()
        Dim m = StartMain()
        Assert.True(Saw("体験版の制限"))
        Assert.True(m.Visible)
        Assert.Equal(1, Module1.PTypeChk)
        CloseMain()
    End Sub
End Class
