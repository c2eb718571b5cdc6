' wallstatデータ出力 in the trial: the menu refuses, and the writer behind it keeps its own licence re-check.
Public Class ExportTests
    <Fact>
    Public Sub The_trial_refuses_the_wallstat_export_and_the_writer_behind_it_writes_nothing()
        Dim m = StartMain()
        ' Eight hex digits of a new GUID make the folder name unique, so its emptiness below
        ' speaks only of this run.
        Dim d = Module1.KihonFolder & "\出力" & Guid.NewGuid().ToString("N").Substring(0, 8)
        IO.Directory.CreateDirectory(d)
        Module1.KijuntenData(0) = 1 : Module1.KijuntenData(1) = 0.91 : Module1.KijuntenData(2) = 0.91
        Module1.WallStatDRIVE = d
        Module1.FileName2 = "出力.csv"

        Answering(Sub() m.WallStatデータ出力ToolStripMenu.PerformClick())
        Assert.True(Saw("体験版なので、出力できません。"))
        Assert.False(Saw("変換を中止しますか？"))

        ' The private writer is called directly, past the menu's refusal, so the empty folder and
        ' the missing completion message are owed to the writer alone.
        CallPrivate(m, "WallStatデータSave")
        Assert.Equal(1, Module1.PTypeChk)
        Assert.Empty(IO.Directory.GetFiles(d))
        Assert.False(Saw("wallstatデータ出力が、完了しました。"))
        CloseMain()
    End Sub
End Class
