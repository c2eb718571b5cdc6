' バージョン情報 (Versionaa) in the trial, opened through the ヘルプ menu as the program opens it.
Public Class VersionTests
    <Fact>
    Public Sub The_version_window_shows_the_trial_and_its_request_key_refuses_a_wrong_key_and_copies_the_mail_text()
        ' The ヘルプ menu opens exactly one Versionaa and disables the main window until that window
        ' closes.
        Dim m = StartMain()
        m.バージョン情報ToolStripMenuItem.PerformClick()
        Application.DoEvents()
        Dim v = Application.OpenForms.OfType(Of Versionaa)().Single()
        Assert.False(m.Enabled)
        Assert.Equal(Module1.VERSION & Module1.VERSIONSUB, v.Labelバージョン.Text)
        Assert.Equal("体 験 版", v.Label仕様２.Text)
        Assert.Equal(CStr(Module1.Time_PASSWORD(1)), v.Text請求PC.Text)
        Assert.StartsWith("KTCW-", v.Text請求PC.Text)

        Answering(Sub() v.Button登録表示.PerformClick())
        Assert.True(v.Text登録PC.Visible)
        ' A made-up key is refused with a message, and the program stays the trial: PTypeChk stays
        ' 1 and the label stays 体 験 版.
        v.Text登録PC.Text = "KTCW-1234-5678-P"
        Answering(Sub() v.Button登録.PerformClick())
        Assert.True(Saw("特定ＰＣ解除キーに誤りがあります。"))
        Assert.Equal(1, Module1.PTypeChk)
        Assert.Equal("体 験 版", v.Label仕様２.Text)

        ' Item 7 of the mail text holds the request key. ButtonCopy puts that line on the
        ' clipboard and hides the list again.
        v.Buttonメール添付内容作成.PerformClick()
        Assert.True(v.ListBox1.Visible)
        Assert.Contains(v.Text請求PC.Text, CStr(v.ListBox1.Items(7)))
        Answering(Sub() v.ButtonCopy.PerformClick())
        Assert.True(Saw("クリップボードに作成しました。"))
        Assert.Contains("7. 特定PC請求キー　　：　" & v.Text請求PC.Text, Clipboard.GetText())
        Assert.False(v.ListBox1.Visible)

        ' Closing the version window enables the main window again and clears VersionFormChk.
        v.Close()
        Assert.True(m.Enabled)
        Assert.False(Module1.VersionFormChk)
        CloseMain()
    End Sub
End Class
