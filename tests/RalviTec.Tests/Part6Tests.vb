' The 建物概要 tab's storey and weight radios and the 部材初期値 tab, which the designer's Part6 places and captions.
Public Class Part6Tests

    <Fact>
    Public Sub Storey_radios_switch_the_storey_heights_and_weight_radios_set_the_unit_weights()
        Dim m = StartMain()
        Try
            ' Selecting the tab and pumping messages lets its controls show before the radios are
            ' clicked.
            m.TabControl1.SelectedTab = m.TabPage1
            Application.DoEvents()

            ' Kaidate follows the storey radio: 平家建 gives 0, ２階建 1 and ３階建 2. Only the height
            ' boxes of storeys the house has stay enabled.
            m.Radio２階建.PerformClick()
            Assert.Equal(1, CInt(Module1.Kaidate))
            Assert.True(m.Text２階高.Enabled)
            Assert.False(m.Text３階高.Enabled)

            m.Radio３階建.PerformClick()
            Assert.Equal(2, CInt(Module1.Kaidate))
            Assert.True(m.Text３階高.Enabled)

            m.Radio平家建.PerformClick()
            Assert.Equal(0, CInt(Module1.Kaidate))
            Assert.False(m.Text２階高.Enabled)

            ' 非常に重い建物 sets YaneSyurui to 2. The roof unit weight box then shows that class's first
            ' TaniJuryo value, with two decimals.
            m.Radio非常に重い建物.PerformClick()
            Assert.Equal(2, CInt(Module1.YaneSyurui))
            Assert.Equal(Format(Module1.TaniJuryo(2, 0), "0.00"), m.Text単位屋根.Text)
        Finally
            CloseMain()
        End Try
    End Sub

    <Fact>
    Public Sub The_部材初期値_tab_combos_hold_the_lists_and_the_bulk_change_gives_their_values_to_the_loaded_members()
        Dim m = StartMain()
        ' These counts are saved here and put back in Finally, because Module1 is shared by every
        ' test and this test overwrites them.
        Dim kabeCount = Module1.Kabe1Count, hashiraCount = Module1.HashiraCount, oukaZaiCount = Module1.OukaZaiCount
        Try
            m.TabControl1.SelectedTab = m.TabPage3
            Application.DoEvents()
            Assert.Contains("503  せっこうボード", m.Combo壁パラＩＤ.Items.Cast(Of Object).Select(Function(o) o.ToString()))
            Assert.Contains("120*120", m.Combo柱部材寸法.Items.Cast(Of Object).Select(Function(o) o.ToString()))

            m.Combo壁パラＩＤ.SelectedItem = "503  せっこうボード"
            m.Combo柱部材寸法.SelectedItem = "120*120"
            m.Combo窓上下端材寸法.SelectedItem = "120*45"
            m.Combo土台部材寸法.SelectedItem = "120*120"
            m.Combo土台横架材パラＩＤ.SelectedItem = "101  E75"
            m.Combo横架材パラＩＤ.SelectedItem = "102  E120"
            ' Wall 0 has kind 0 and an empty ID, so it takes the wall ID. Wall 1 has kind 3 and
            ' takes the window frame sizes. One column and two 横架材 rows check the other combos.
            Module1.Kabe1Count = 2
            Module1.Kabe1Data(0, 14) = 0
            Module1.Kabe1Data(0, 7) = ""
            Module1.Kabe1Data(1, 14) = 3
            Module1.HashiraCount = 1
            Module1.HashiraData(0, 14) = 0
            Module1.OukaZaiData(0, 0) = 1 : Module1.OukaZaiData(1, 0) = 2 : Module1.OukaZaiCount = 2

            ' Answering takes the default Yes/OK for every box the bulk change shows, including
            ' the closing one that holds 終了しました.
            Answering(Sub() m.Button既読初期値一括変更.PerformClick())

            Assert.True(Saw("終了しました"))
            Assert.Equal("503  せっこうボード", Module1.Kabe1Data(0, 7))
            Assert.Equal("120", Module1.HashiraData(0, 9))
            Assert.Equal("120", Module1.HashiraData(0, 10))
            ' A window's frame size is split at "*"; the sill takes its own ID, the beam above it the other.
            Assert.Equal("120,45", Module1.Kabe1Data(1, 10) & "," & Module1.Kabe1Data(1, 11))
            Assert.Equal("101  E75", Module1.OukaZaiData(0, 11))
            Assert.Equal("102  E120", Module1.OukaZaiData(1, 11))
        Finally
            Module1.Kabe1Count = kabeCount
            Module1.HashiraCount = hashiraCount
            Module1.OukaZaiCount = oukaZaiCount
            CloseMain()
        End Try
    End Sub
End Class
