' The 部材初期値 tab's 初期値保存 and the storey heights' 一括変更, as the user clicks them.
Public Class BuildingTests

    ''' <summary>
    ''' Each Answering call below clicks a control and replies to any message box it raises, and Saw
    ''' then checks that a box with the given text was shown.
    ''' </summary>
    <Fact>
    Public Sub 初期値保存_keeps_the_member_defaults_for_the_next_start()
        Dim m = StartMain()
        Dim path = Module1.KihonFolder & "\倒壊解析Con.dat"
        ' The saved settings file is shared with real use of the program, so its bytes are kept
        ' here. The Finally block writes them back, or deletes the file when it did not exist
        ' before.
        Dim before As Byte() = If(IO.File.Exists(path), IO.File.ReadAllBytes(path), Nothing)
        Try
            m.TabControl1.SelectedTab = m.TabPage3
            Application.DoEvents()
            m.Text準壁天井高.Text = "2350"
            m.Text窓大建具.Text = "1500"
            m.Combo２階梁材寸法.Text = "120*270"
            m.Combo柱両端接合パラＩＤ.SelectedItem = "206  HD10kN"

            Answering(Sub() m.Button初期値保存.PerformClick())
            Assert.True(Saw("保存しました"))
            Answering(Sub() m.Close())

            ' A second StartMain has to read the values back from the saved file, so these asserts
            ' test that the values persist, not just the controls left in memory.
            m = StartMain()
            Assert.Equal("2350", m.Text準壁天井高.Text)
            Assert.Equal("1500", m.Text窓大建具.Text)
            Assert.Equal("120*270", m.Combo２階梁材寸法.Text)
            Assert.Equal("206  HD10kN", m.Combo柱両端接合パラＩＤ.Text)
        Finally
            CloseMain()
            If before Is Nothing Then IO.File.Delete(path) Else IO.File.WriteAllBytes(path, before)
        End Try
    End Sub

    <Fact>
    Public Sub 階高一括変更_sets_member_heights_from_the_storey_heights()
        Dim m = StartMain()
        Try
            m.TabControl1.SelectedTab = m.TabPage1
            m.Radio２階建.PerformClick()
            m.Text１階高.Text = "2900" : m.Text２階高.Text = "2800"
            ' The roof floor's height is set to 0 first, so any value the button writes shows up.
            Module1.YukaCount = 1 : Module1.YukaData(0, 0) = 4 : Module1.YukaData(0, 3) = 0              ' roof-level floor of a 2-storey house
            Module1.Kabe1Count = 1 : Module1.Kabe1Data(0, 0) = 2             ' storey-2 wall
            Module1.HashiraCount = 2
            Module1.HashiraData(0, 0) = 1 : Module1.HashiraData(0, 14) = 100 ' through-column
            Module1.HashiraData(1, 0) = 1 : Module1.HashiraData(1, 14) = 0

            ' Answering "確認" with No must cancel the change, so the height written above stays at
            ' 0.
            Answering(Sub() m.Button階高一括変更.PerformClick(), Function(c, t) If(c = "確認", DialogResult.No, DialogResult.OK))
            Assert.Equal(0.0, CDbl(Module1.YukaData(0, 3)))

            Answering(Sub() m.Button階高一括変更.PerformClick())
            Assert.True(Saw("終了しました"))
            ' The roof floor gets 2900 + 2800 = 5700 at both ends. The storey-2 wall runs from the
            ' top of storey 1 (2900) to 5700.
            Assert.Equal({5700.0, 5700.0}, {CDbl(Module1.YukaData(0, 3)), CDbl(Module1.YukaData(0, 6))})
            Assert.Equal({2900.0, 5700.0}, {CDbl(Module1.Kabe1Data(0, 3)), CDbl(Module1.Kabe1Data(0, 6))})
            ' The column marked 100 in column 14 rises to the roof (0 to 5700). The other column
            ' stops at the first storey's height of 2900.
            Assert.Equal({0.0, 5700.0}, {CDbl(Module1.HashiraData(0, 3)), CDbl(Module1.HashiraData(0, 6))})
            Assert.Equal(2900.0, CDbl(Module1.HashiraData(1, 6)))
        Finally
            ' The module tables are shared by every test, so the row counts are reset to 0.
            Module1.YukaCount = 0 : Module1.Kabe1Count = 0 : Module1.HashiraCount = 0
            CloseMain()
        End Try
    End Sub
End Class
