' The building weights: the 建物概要 tab's 簡易重量計算 and Df buttons, and the 詳細建物重量 tab, as the user clicks them.
Public Class WeightTests

    <Fact>
    Public Sub 簡易重量計算_fills_the_storey_weights_and_a_new_weight_class_clears_them()
        Dim m = StartMain()
        Try
            m.TabControl1.SelectedTab = m.TabPage1
            m.Radio２階建.PerformClick()
            m.Radio重い建物.PerformClick()
            ' In the expected 1F weight below, the 0.8 equals (1.0 + 0.6) / 2, half of the outer
            ' plus inner wall unit weights.
            m.Text単位屋根.Text = "1.5" : m.Text単位外壁.Text = "1.0" : m.Text単位内壁.Text = "0.6"
            m.Text単位床.Text = "1.4" : m.Text単位積載.Text = "0.6"
            m.Text１階床面積.Text = "60" : m.Text２階床面積.Text = "40"

            m.Button建物重量計算.PerformClick()

            ' 1F (1.4 + 0.6 + 0.8) × 60; 2F 0.8 × 60 + 2.8 × 40 + roof 1.5 over the 20 ㎡ storey 2 leaves open; R (1.5 + 0.8) × 40.
            Assert.Equal("168.0", m.Text１階建物重量.Text)
            Assert.Equal("190.0", m.Text２階建物重量.Text)
            Assert.Equal("92.0", m.TextＲ階建物重量.Text)

            ' Changing the weight class empties all three storey weights, so they must be
            ' calculated again.
            m.Radio軽い建物.PerformClick()
            Assert.Equal("", m.Text１階建物重量.Text & m.Text２階建物重量.Text & m.TextＲ階建物重量.Text)
        Finally
            CloseMain()
        End Try
    End Sub

    <Fact>
    Public Sub Df_buttons_keep_the_heights_and_the_checked_class_unit_weights_in_the_settings_and_read_them_back()
        Dim m = StartMain()
        ' The settings slots are cloned, so whatever the Df buttons write is put back in Finally.
        Dim slots = CType(Module1.KankyoSettei.Clone(), String())
        Try
            m.TabControl1.SelectedTab = m.TabPage1
            m.Radio３階建.PerformClick()
            m.Text１階高.Text = "2950" : m.Text２階高.Text = "2850" : m.Text３階高.Text = "2750"
            ' The save is answered because it asks first. The heights are then set to 1, so the
            ' load proves it reads the saved values.
            Answering(Sub() m.Buttonデフォルト階高保存.PerformClick())
            m.Text１階高.Text = "1" : m.Text２階高.Text = "1" : m.Text３階高.Text = "1"
            m.Buttonデフォルト階高読込.PerformClick()
            Assert.Equal({"2950", "2850", "2750"}, {m.Text１階高.Text, m.Text２階高.Text, m.Text３階高.Text})

            m.Radio重い建物.PerformClick()
            ' Slot 210 holds the light class value. It is kept to prove that saving the heavy
            ' class leaves it alone; the heavy class uses slots 220 (roof) to 224 (live load).
            Dim light = Module1.KankyoSettei(210)
            m.Text単位屋根.Text = "1.11" : m.Text単位外壁.Text = "1.22" : m.Text単位内壁.Text = "0.33"
            m.Text単位床.Text = "0.44" : m.Text単位積載.Text = "0.55"
            ' Answering No leaves slot 220 unchanged. The second click takes the default Yes and
            ' writes all five values.
            Answering(Sub() m.Buttonデフォルト重量保存.PerformClick(), Function(c, t) DialogResult.No)
            Assert.NotEqual("1.11", Module1.KankyoSettei(220))
            Answering(Sub() m.Buttonデフォルト重量保存.PerformClick())
            Assert.Equal("1.11", Module1.KankyoSettei(220))
            Assert.Equal("0.55", Module1.KankyoSettei(224))
            Assert.Equal(light, Module1.KankyoSettei(210))

            ' Two boxes are blanked, so the load must refill them from slots 220 to 224.
            m.Text単位屋根.Text = "" : m.Text単位積載.Text = ""
            m.Buttonデフォルト重量読込.PerformClick()
            Assert.Equal({"1.11", "1.22", "0.33", "0.44", "0.55"},
                         {m.Text単位屋根.Text, m.Text単位外壁.Text, m.Text単位内壁.Text, m.Text単位床.Text, m.Text単位積載.Text})
        Finally
            Module1.KankyoSettei = slots
            CloseMain()
        End Try
    End Sub

    ''' <summary>Puts one closed outline of four lines (x0,y0)-(x1,y1) into MensekiData as group 1 of the storey and kind given.</summary>
    Private Shared Sub AddOutline(storey As Integer, kind As Integer, x0 As Integer, y0 As Integer, x1 As Integer, y1 As Integer)
        ' The first corner is repeated, so line k runs from point k to point k + 1. For
        ' (0,0)-(10000,8000) the lines are (0,0)-(10000,0), (10000,0)-(10000,8000),
        ' (10000,8000)-(0,8000) and (0,8000)-(0,0). Column 8 marks group 1 and column 7 the kind;
        ' columns 3 and 6 are left unset.
        Dim pts = {x0, y0, x1, y0, x1, y1, x0, y1, x0, y0}
        For k = 0 To 3
            Dim r = Module1.MensekiCount
            Module1.MensekiData(r, 0) = storey
            Module1.MensekiData(r, 1) = pts(2 * k) : Module1.MensekiData(r, 2) = pts(2 * k + 1)
            Module1.MensekiData(r, 4) = pts(2 * k + 2) : Module1.MensekiData(r, 5) = pts(2 * k + 3)
            Module1.MensekiData(r, 7) = kind
            Module1.MensekiData(r, 8) = 1
            Module1.MensekiCount += 1
        Next
        Module1.KobetuMensekiCount = 1
    End Sub

    ''' <summary>
    ''' Adds one line to KabetyoData with its storey, two ends and kind. Below, kind 1 lines count
    ''' toward 外壁長 (36 m = 2 × (10 + 8)) and kind 2 toward 内壁長.
    ''' </summary>
    Private Shared Sub AddWallLine(storey As Integer, kind As Integer, x0 As Integer, y0 As Integer, x1 As Integer, y1 As Integer)
        Dim r = Module1.KabetyoCount
        Module1.KabetyoData(r, 0) = storey
        Module1.KabetyoData(r, 1) = x0 : Module1.KabetyoData(r, 2) = y0
        Module1.KabetyoData(r, 4) = x1 : Module1.KabetyoData(r, 5) = y1
        Module1.KabetyoData(r, 7) = kind
        Module1.KabetyoCount += 1
    End Sub

    <Fact>
    Public Sub 詳細建物重量_takes_areas_and_lengths_from_the_drawn_lines_and_採用_puts_the_storey_weights_on_the_概要_tab()
        Dim m = StartMain()
        ' The finish loads are cloned because this test overwrites slots 13 to 65.
        Dim loads = CType(Module1.ChitairyokuKankyo.Clone(), Single())
        Try
            m.TabControl1.SelectedTab = m.TabPage1
            m.Radio平家建.PerformClick()
            m.Text１階高.Text = "2800"
            m.TabControl1.SelectedTab = m.TabPage2
            Application.DoEvents()
            ' Loading the defaults sets the opening ratios: outer 0.40, and inner 0.60 as the area
            ' comment below uses.
            Answering(Sub() m.詳細建物重量デフォルト読込ToolStripMenuItem.PerformClick())
            Assert.Equal("0.40", m.Text外壁開口率1.Text)

            Module1.MensekiCount = 0 : Module1.KabetyoCount = 0
            AddOutline(1, 1, 0, 0, 10000, 8000)           ' storey 1 floor 80 ㎡
            AddOutline(4, 4, -500, -500, 10500, 8500)     ' roof 11 m × 9 m = 99 ㎡
            AddWallLine(1, 1, 0, 0, 10000, 0) : AddWallLine(1, 1, 10000, 0, 10000, 8000)
            AddWallLine(1, 1, 10000, 8000, 0, 8000) : AddWallLine(1, 1, 0, 8000, 0, 0)
            AddWallLine(1, 2, 0, 4000, 6000, 12000)       ' a slanted inner wall 10 m long

            ' Slots 13–15 hold the heavy roof finishes, 43–45 the outer wall, 53–55 the inner wall
            ' and 63–65 the floor. Clicking each 12 radio copies its slots into that section's
            ' three boxes.
            Module1.ChitairyokuKankyo(13) = 0.4F : Module1.ChitairyokuKankyo(14) = 0.2F : Module1.ChitairyokuKankyo(15) = 0.1F
            Module1.ChitairyokuKankyo(43) = 0.75F : Module1.ChitairyokuKankyo(44) = 0.1F : Module1.ChitairyokuKankyo(45) = 0.15F
            Module1.ChitairyokuKankyo(53) = 0.1F : Module1.ChitairyokuKankyo(54) = 0.7F : Module1.ChitairyokuKankyo(55) = 0.15F
            Module1.ChitairyokuKankyo(63) = 0.33F : Module1.ChitairyokuKankyo(64) = 0.17F : Module1.ChitairyokuKankyo(65) = 0.1F
            m.Radio屋根仕上12.PerformClick()
            m.Radio外壁仕上12.PerformClick()
            m.Radio内壁仕上12.PerformClick()
            m.Radio床仕上12.PerformClick()
            Assert.Equal({"0.40", "0.20", "0.10"}, {m.Text屋根仕上重量11.Text, m.Text屋根仕上重量12.Text, m.Text屋根仕上重量13.Text})

            ' The box count is kept so the test can prove that none of the eleven buttons showed a
            ' message.
            Dim shown = Boxes.Count
            Answering(Sub()
                          For Each b In {m.Button屋根単位重量計算1, m.Button屋根面積計算1, m.Button屋根重量計算1,
                                         m.Button外壁長計算1, m.Button外壁面積計算1, m.Button外壁重量計算1,
                                         m.Button内壁長計算1, m.Button内壁面積計算1, m.Button内壁重量計算1,
                                         m.Button床面積計算1, m.Button床重量計算1}
                              b.PerformClick()
                          Next
                      End Sub)
            Assert.Equal(shown, Boxes.Count)

            Assert.Equal("0.72", m.Text屋根単位重量1.Text)      ' (0.40 × 1.05 + 0.20 + 0.10) × 1.00
            Assert.Equal("99.00", m.Text屋根面積1.Text)
            ' The roof weight is 99 ㎡ × 0.72 = 71.28.
            Assert.Equal("71.28", m.Text屋根採用重量1.Text)
            Assert.Equal("36.00", m.Text外壁長1.Text)
            Assert.Equal("60.48", m.Text外壁面積1.Text)        ' 36 × (1 − 0.40) × 2.8
            Assert.Equal("60.48", m.Text外壁採用重量1.Text)    ' × (0.75 + 0.10 + 0.15)
            Assert.Equal("10.00", m.Text内壁長1.Text)
            Assert.Equal("11.20", m.Text内壁面積1.Text)        ' 10 × (1 − 0.60) × 2.8
            Assert.Equal("10.64", m.Text内壁採用重量1.Text)    ' × 0.95
            Assert.Equal("80.00", m.Text床面積1.Text)
            Assert.Equal("96.00", m.Text床採用重量1.Text)      ' × (0.33 + 0.17 + 0.10 + 0.60)

            ' Opening walls (壁１, kind above 1) on the west outer line and on a slanted inner line
            ' give their opening areas: length × 建具高.
            AddWallLine(1, 2, 0, 0, 8000, 6000)
            ' Wall 0 runs (0,0)-(0,1820) along the west outline line. Wall 1 runs
            ' (0,0)-(4000,3000), which is 5 m along the new slanted kind 2 line to (8000,6000).
            ' Column 9 holds the 建具高 of 2000 and column 14 the kind 2.
            Module1.Kabe1Count = 2
            Module1.Kabe1Data(0, 0) = 1 : Module1.Kabe1Data(0, 1) = 0 : Module1.Kabe1Data(0, 2) = 0
            Module1.Kabe1Data(0, 4) = 0 : Module1.Kabe1Data(0, 5) = 1820 : Module1.Kabe1Data(0, 9) = 2000 : Module1.Kabe1Data(0, 14) = 2
            Module1.Kabe1Data(1, 0) = 1 : Module1.Kabe1Data(1, 1) = 0 : Module1.Kabe1Data(1, 2) = 0
            Module1.Kabe1Data(1, 4) = 4000 : Module1.Kabe1Data(1, 5) = 3000 : Module1.Kabe1Data(1, 9) = 2000 : Module1.Kabe1Data(1, 14) = 2
            m.Check外壁開口面積率1.Checked = False : m.Check内壁開口面積率1.Checked = False
            Answering(Sub()
                          m.Button外壁開口計算1.PerformClick()
                          m.Button内壁開口計算1.PerformClick()
                      End Sub)
            Assert.Equal("3.64", m.Text外壁開口面積1.Text)     ' 1.82 × 2.0
            Assert.Equal("10.00", m.Text内壁開口面積1.Text)    ' 5.0 × 2.0

            m.TabControl1.SelectedTab = m.TabPage1
            ' Slot 491 is emptied before 採用, which then asks to change to the detailed weights and
            ' is answered Yes.
            Module1.KankyoSettei(491) = ""
            Answering(Sub() m.Button詳細建物重量採用.PerformClick())
            Assert.True(Saw("詳細建物重量の値に変更します"))
            Assert.Equal("106.9", m.TextＲ階建物重量.Text)      ' 71.28 + (60.48 + 10.64) / 2, rounded up
            Assert.Equal("131.6", m.Text１階建物重量.Text)      ' (60.48 + 10.64) / 2 + 96.00
        Finally
            Module1.ChitairyokuKankyo = loads
            ' The shared counts are zeroed, so later tests do not meet the lines and walls added
            ' here.
            Module1.MensekiCount = 0 : Module1.KabetyoCount = 0 : Module1.KobetuMensekiCount = 0 : Module1.Kabe1Count = 0
            CloseMain()
        End Try
    End Sub

    <Fact>
    Public Sub Balcony_weight_is_load_plus_live_load_times_the_area()
        Dim m = StartMain()
        Try
            m.TabControl1.SelectedTab = m.TabPage1
            m.Radio２階建.PerformClick()
            m.TabControl1.SelectedTab = m.TabPage2
            Application.DoEvents()
            ' The expected weight is (0.52 + 0.60) × 10.00 = 11.20.
            m.Textバル荷重1.Text = "0.52" : m.Textバル積載1.Text = "0.60" : m.Textバル面積1.Text = "10.00"

            m.Buttonバル床重量計算1.PerformClick()

            Assert.Equal("11.20", m.Textバル採用重量1.Text)
        Finally
            CloseMain()
        End Try
    End Sub

    <Fact>
    Public Sub 登録_saves_the_finish_loads_to_the_weight_settings_file_that_the_next_start_reads()
        Dim m = StartMain()
        ' The settings file's bytes are kept, so Finally can restore it, or delete it if it did
        ' not exist.
        Dim path = Module1.KihonFolder & "\建物重量環境設定.dat"
        Dim before As Byte() = If(IO.File.Exists(path), IO.File.ReadAllBytes(path), Nothing)
        Try
            m.TabControl1.SelectedTab = m.TabPage2
            Application.DoEvents()
            m.Radio外壁仕上12.PerformClick()
            m.Text外壁仕上重量11.Text = "0.81" : m.Text外壁仕上重量12.Text = "0.12" : m.Text外壁仕上重量13.Text = "0.17"

            Answering(Sub() m.Button地耐力登録4.PerformClick())
            Assert.True(Saw("重い外壁仕上荷重を、登録します"))

            ' The window is closed and slots 43–45 are zeroed, so after the restart the values can
            ' only come from the file.
            CloseMain()
            Module1.ChitairyokuKankyo(43) = 0 : Module1.ChitairyokuKankyo(44) = 0 : Module1.ChitairyokuKankyo(45) = 0
            m = StartMain()
            m.TabControl1.SelectedTab = m.TabPage2
            Application.DoEvents()
            ' Clicking 13 first makes the 12 click a real change, which refills the three boxes
            ' from the loaded slots.
            m.Radio外壁仕上13.PerformClick()
            m.Radio外壁仕上12.PerformClick()
            Assert.Equal({"0.81", "0.12", "0.17"}, {m.Text外壁仕上重量11.Text, m.Text外壁仕上重量12.Text, m.Text外壁仕上重量13.Text})
        Finally
            CloseMain()
            If before Is Nothing Then IO.File.Delete(path) Else IO.File.WriteAllBytes(path, before)
        End Try
    End Sub
End Class
