Partial Class maincad
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart4()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(maincad))
        Me.RadioButton数値入力.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton数値入力.BackColor = System.Drawing.Color.Lime
        Me.RadioButton数値入力.Image = CType(resources.GetObject("RadioButton数値入力.Image"), System.Drawing.Image)
        Me.RadioButton数値入力.Location = New System.Drawing.Point(27, 401)
        Me.RadioButton数値入力.Name = "RadioButton数値入力"
        Me.RadioButton数値入力.Size = New System.Drawing.Size(24, 24)
        Me.RadioButton数値入力.TabIndex = 54
        Me.RadioButton数値入力.TabStop = True
        Me.RadioButton数値入力.Tag = "35"
        Me.ToolTip1.SetToolTip(Me.RadioButton数値入力, "床壁数値入力")
        Me.RadioButton数値入力.UseVisualStyleBackColor = False
        '
        'RadioButton基準点
        '
        Me.RadioButton基準点.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton基準点.BackColor = System.Drawing.Color.Lime
        Me.RadioButton基準点.Image = CType(resources.GetObject("RadioButton基準点.Image"), System.Drawing.Image)
        Me.RadioButton基準点.Location = New System.Drawing.Point(4, 401)
        Me.RadioButton基準点.Name = "RadioButton基準点"
        Me.RadioButton基準点.Size = New System.Drawing.Size(24, 24)
        Me.RadioButton基準点.TabIndex = 53
        Me.RadioButton基準点.TabStop = True
        Me.RadioButton基準点.Tag = "34"
        Me.ToolTip1.SetToolTip(Me.RadioButton基準点, "基準点")
        Me.RadioButton基準点.UseVisualStyleBackColor = False
        '
        'RadioButton耐壁線
        '
        Me.RadioButton耐壁線.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton耐壁線.BackColor = System.Drawing.Color.Lime
        Me.RadioButton耐壁線.Image = CType(resources.GetObject("RadioButton耐壁線.Image"), System.Drawing.Image)
        Me.RadioButton耐壁線.Location = New System.Drawing.Point(27, 79)
        Me.RadioButton耐壁線.Name = "RadioButton耐壁線"
        Me.RadioButton耐壁線.Size = New System.Drawing.Size(24, 24)
        Me.RadioButton耐壁線.TabIndex = 52
        Me.RadioButton耐壁線.TabStop = True
        Me.RadioButton耐壁線.Tag = "33"
        Me.ToolTip1.SetToolTip(Me.RadioButton耐壁線, "耐力壁線")
        Me.RadioButton耐壁線.UseVisualStyleBackColor = False
        '
        'RadioButton火打
        '
        Me.RadioButton火打.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton火打.BackColor = System.Drawing.Color.Lime
        Me.RadioButton火打.Image = CType(resources.GetObject("RadioButton火打.Image"), System.Drawing.Image)
        Me.RadioButton火打.Location = New System.Drawing.Point(27, 309)
        Me.RadioButton火打.Name = "RadioButton火打"
        Me.RadioButton火打.Size = New System.Drawing.Size(24, 24)
        Me.RadioButton火打.TabIndex = 51
        Me.RadioButton火打.TabStop = True
        Me.RadioButton火打.Tag = "32"
        Me.ToolTip1.SetToolTip(Me.RadioButton火打, "火打")
        Me.RadioButton火打.UseVisualStyleBackColor = False
        '
        'RadioButton多角入力
        '
        Me.RadioButton多角入力.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton多角入力.BackColor = System.Drawing.Color.Lime
        Me.RadioButton多角入力.Image = CType(resources.GetObject("RadioButton多角入力.Image"), System.Drawing.Image)
        Me.RadioButton多角入力.Location = New System.Drawing.Point(4, 309)
        Me.RadioButton多角入力.Name = "RadioButton多角入力"
        Me.RadioButton多角入力.Size = New System.Drawing.Size(24, 24)
        Me.RadioButton多角入力.TabIndex = 50
        Me.RadioButton多角入力.TabStop = True
        Me.RadioButton多角入力.Tag = "31"
        Me.ToolTip1.SetToolTip(Me.RadioButton多角入力, "床面積ライン")
        Me.RadioButton多角入力.UseVisualStyleBackColor = False
        '
        'RadioButton多角入力4
        '
        Me.RadioButton多角入力4.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton多角入力4.BackColor = System.Drawing.Color.Lime
        Me.RadioButton多角入力4.Image = CType(resources.GetObject("RadioButton多角入力4.Image"), System.Drawing.Image)
        Me.RadioButton多角入力4.Location = New System.Drawing.Point(27, 378)
        Me.RadioButton多角入力4.Name = "RadioButton多角入力4"
        Me.RadioButton多角入力4.Size = New System.Drawing.Size(24, 24)
        Me.RadioButton多角入力4.TabIndex = 49
        Me.RadioButton多角入力4.TabStop = True
        Me.RadioButton多角入力4.Tag = "30"
        Me.ToolTip1.SetToolTip(Me.RadioButton多角入力4, "屋根ライン")
        Me.RadioButton多角入力4.UseVisualStyleBackColor = False
        '
        'RadioButton内壁ライン
        '
        Me.RadioButton内壁ライン.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton内壁ライン.BackColor = System.Drawing.Color.Lime
        Me.RadioButton内壁ライン.Image = CType(resources.GetObject("RadioButton内壁ライン.Image"), System.Drawing.Image)
        Me.RadioButton内壁ライン.Location = New System.Drawing.Point(4, 378)
        Me.RadioButton内壁ライン.Name = "RadioButton内壁ライン"
        Me.RadioButton内壁ライン.Size = New System.Drawing.Size(24, 24)
        Me.RadioButton内壁ライン.TabIndex = 48
        Me.RadioButton内壁ライン.TabStop = True
        Me.RadioButton内壁ライン.Tag = "29"
        Me.ToolTip1.SetToolTip(Me.RadioButton内壁ライン, "内壁ライン")
        Me.RadioButton内壁ライン.UseVisualStyleBackColor = False
        '
        'RadioButton外壁ライン
        '
        Me.RadioButton外壁ライン.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton外壁ライン.BackColor = System.Drawing.Color.Lime
        Me.RadioButton外壁ライン.Image = CType(resources.GetObject("RadioButton外壁ライン.Image"), System.Drawing.Image)
        Me.RadioButton外壁ライン.Location = New System.Drawing.Point(27, 355)
        Me.RadioButton外壁ライン.Name = "RadioButton外壁ライン"
        Me.RadioButton外壁ライン.Size = New System.Drawing.Size(24, 24)
        Me.RadioButton外壁ライン.TabIndex = 47
        Me.RadioButton外壁ライン.TabStop = True
        Me.RadioButton外壁ライン.Tag = "28"
        Me.ToolTip1.SetToolTip(Me.RadioButton外壁ライン, "外壁ライン")
        Me.RadioButton外壁ライン.UseVisualStyleBackColor = False
        '
        'RadioButton多角入力3
        '
        Me.RadioButton多角入力3.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton多角入力3.BackColor = System.Drawing.Color.Lime
        Me.RadioButton多角入力3.Image = CType(resources.GetObject("RadioButton多角入力3.Image"), System.Drawing.Image)
        Me.RadioButton多角入力3.Location = New System.Drawing.Point(4, 355)
        Me.RadioButton多角入力3.Name = "RadioButton多角入力3"
        Me.RadioButton多角入力3.Size = New System.Drawing.Size(24, 24)
        Me.RadioButton多角入力3.TabIndex = 46
        Me.RadioButton多角入力3.TabStop = True
        Me.RadioButton多角入力3.Tag = "27"
        Me.ToolTip1.SetToolTip(Me.RadioButton多角入力3, "小屋裏ライン")
        Me.RadioButton多角入力3.UseVisualStyleBackColor = False
        '
        'RadioButton多角入力2
        '
        Me.RadioButton多角入力2.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton多角入力2.BackColor = System.Drawing.Color.Lime
        Me.RadioButton多角入力2.Image = CType(resources.GetObject("RadioButton多角入力2.Image"), System.Drawing.Image)
        Me.RadioButton多角入力2.Location = New System.Drawing.Point(27, 332)
        Me.RadioButton多角入力2.Name = "RadioButton多角入力2"
        Me.RadioButton多角入力2.Size = New System.Drawing.Size(24, 24)
        Me.RadioButton多角入力2.TabIndex = 45
        Me.RadioButton多角入力2.TabStop = True
        Me.RadioButton多角入力2.Tag = "26"
        Me.ToolTip1.SetToolTip(Me.RadioButton多角入力2, "バルコニーライン")
        Me.RadioButton多角入力2.UseVisualStyleBackColor = False
        '
        'RadioButton出隅柱
        '
        Me.RadioButton出隅柱.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton出隅柱.BackColor = System.Drawing.Color.Lime
        Me.RadioButton出隅柱.Image = CType(resources.GetObject("RadioButton出隅柱.Image"), System.Drawing.Image)
        Me.RadioButton出隅柱.Location = New System.Drawing.Point(27, 286)
        Me.RadioButton出隅柱.Name = "RadioButton出隅柱"
        Me.RadioButton出隅柱.Size = New System.Drawing.Size(24, 24)
        Me.RadioButton出隅柱.TabIndex = 44
        Me.RadioButton出隅柱.TabStop = True
        Me.RadioButton出隅柱.Tag = "24"
        Me.ToolTip1.SetToolTip(Me.RadioButton出隅柱, "出隅柱")
        Me.RadioButton出隅柱.UseVisualStyleBackColor = False
        '
        'RadioButton多角入力1
        '
        Me.RadioButton多角入力1.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton多角入力1.BackColor = System.Drawing.Color.Lime
        Me.RadioButton多角入力1.Image = CType(resources.GetObject("RadioButton多角入力1.Image"), System.Drawing.Image)
        Me.RadioButton多角入力1.Location = New System.Drawing.Point(4, 332)
        Me.RadioButton多角入力1.Name = "RadioButton多角入力1"
        Me.RadioButton多角入力1.Size = New System.Drawing.Size(24, 24)
        Me.RadioButton多角入力1.TabIndex = 43
        Me.RadioButton多角入力1.TabStop = True
        Me.RadioButton多角入力1.Tag = "25"
        Me.ToolTip1.SetToolTip(Me.RadioButton多角入力1, "床面積ライン")
        Me.RadioButton多角入力1.UseVisualStyleBackColor = False
        '
        'RadioButton通し柱
        '
        Me.RadioButton通し柱.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton通し柱.BackColor = System.Drawing.Color.Lime
        Me.RadioButton通し柱.Image = CType(resources.GetObject("RadioButton通し柱.Image"), System.Drawing.Image)
        Me.RadioButton通し柱.Location = New System.Drawing.Point(4, 286)
        Me.RadioButton通し柱.Name = "RadioButton通し柱"
        Me.RadioButton通し柱.Size = New System.Drawing.Size(24, 24)
        Me.RadioButton通し柱.TabIndex = 42
        Me.RadioButton通し柱.TabStop = True
        Me.RadioButton通し柱.Tag = "23"
        Me.ToolTip1.SetToolTip(Me.RadioButton通し柱, "通し柱")
        Me.RadioButton通し柱.UseVisualStyleBackColor = False
        '
        'RadioButtonＹ方向
        '
        Me.RadioButtonＹ方向.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButtonＹ方向.BackColor = System.Drawing.Color.Lime
        Me.RadioButtonＹ方向.Image = CType(resources.GetObject("RadioButtonＹ方向.Image"), System.Drawing.Image)
        Me.RadioButtonＹ方向.Location = New System.Drawing.Point(27, 263)
        Me.RadioButtonＹ方向.Name = "RadioButtonＹ方向"
        Me.RadioButtonＹ方向.Size = New System.Drawing.Size(24, 24)
        Me.RadioButtonＹ方向.TabIndex = 41
        Me.RadioButtonＹ方向.TabStop = True
        Me.RadioButtonＹ方向.Tag = "22"
        Me.ToolTip1.SetToolTip(Me.RadioButtonＹ方向, "Ｙ方向通り芯")
        Me.RadioButtonＹ方向.UseVisualStyleBackColor = False
        '
        'RadioButtonＸ方向
        '
        Me.RadioButtonＸ方向.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButtonＸ方向.BackColor = System.Drawing.Color.Lime
        Me.RadioButtonＸ方向.Image = CType(resources.GetObject("RadioButtonＸ方向.Image"), System.Drawing.Image)
        Me.RadioButtonＸ方向.Location = New System.Drawing.Point(4, 263)
        Me.RadioButtonＸ方向.Name = "RadioButtonＸ方向"
        Me.RadioButtonＸ方向.Size = New System.Drawing.Size(24, 24)
        Me.RadioButtonＸ方向.TabIndex = 40
        Me.RadioButtonＸ方向.TabStop = True
        Me.RadioButtonＸ方向.Tag = "21"
        Me.ToolTip1.SetToolTip(Me.RadioButtonＸ方向, "Ｘ方向通り芯")
        Me.RadioButtonＸ方向.UseVisualStyleBackColor = False
        '
        'RadioButton梁配置
        '
        Me.RadioButton梁配置.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton梁配置.BackColor = System.Drawing.Color.Lime
        Me.RadioButton梁配置.Image = CType(resources.GetObject("RadioButton梁配置.Image"), System.Drawing.Image)
        Me.RadioButton梁配置.Location = New System.Drawing.Point(27, 240)
        Me.RadioButton梁配置.Name = "RadioButton梁配置"
        Me.RadioButton梁配置.Size = New System.Drawing.Size(24, 24)
        Me.RadioButton梁配置.TabIndex = 39
        Me.RadioButton梁配置.TabStop = True
        Me.RadioButton梁配置.Tag = "20"
        Me.ToolTip1.SetToolTip(Me.RadioButton梁配置, "梁")
        Me.RadioButton梁配置.UseVisualStyleBackColor = False
        '
        'RadioButton単柱
        '
        Me.RadioButton単柱.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton単柱.BackColor = System.Drawing.Color.Lime
        Me.RadioButton単柱.Image = CType(resources.GetObject("RadioButton単柱.Image"), System.Drawing.Image)
        Me.RadioButton単柱.Location = New System.Drawing.Point(4, 240)
        Me.RadioButton単柱.Name = "RadioButton単柱"
        Me.RadioButton単柱.Size = New System.Drawing.Size(24, 24)
        Me.RadioButton単柱.TabIndex = 38
        Me.RadioButton単柱.TabStop = True
        Me.RadioButton単柱.Tag = "19"
        Me.ToolTip1.SetToolTip(Me.RadioButton単柱, "柱")
        Me.RadioButton単柱.UseVisualStyleBackColor = False
        '
        'RadioButton平行複写
        '
        Me.RadioButton平行複写.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton平行複写.BackColor = System.Drawing.Color.Lime
        Me.RadioButton平行複写.Image = CType(resources.GetObject("RadioButton平行複写.Image"), System.Drawing.Image)
        Me.RadioButton平行複写.Location = New System.Drawing.Point(4, 79)
        Me.RadioButton平行複写.Name = "RadioButton平行複写"
        Me.RadioButton平行複写.Size = New System.Drawing.Size(24, 24)
        Me.RadioButton平行複写.TabIndex = 37
        Me.RadioButton平行複写.TabStop = True
        Me.RadioButton平行複写.Tag = "18"
        Me.ToolTip1.SetToolTip(Me.RadioButton平行複写, "平行複写・移動")
        Me.RadioButton平行複写.UseVisualStyleBackColor = False
        '
        'RadioButton壁10
        '
        Me.RadioButton壁10.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton壁10.BackColor = System.Drawing.Color.Lime
        Me.RadioButton壁10.Image = CType(resources.GetObject("RadioButton壁10.Image"), System.Drawing.Image)
        Me.RadioButton壁10.Location = New System.Drawing.Point(27, 217)
        Me.RadioButton壁10.Name = "RadioButton壁10"
        Me.RadioButton壁10.Size = New System.Drawing.Size(24, 24)
        Me.RadioButton壁10.TabIndex = 36
        Me.RadioButton壁10.TabStop = True
        Me.RadioButton壁10.Tag = "17"
        Me.ToolTip1.SetToolTip(Me.RadioButton壁10, "壁5.0")
        Me.RadioButton壁10.UseVisualStyleBackColor = False
        '
        'RadioButton壁09
        '
        Me.RadioButton壁09.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton壁09.BackColor = System.Drawing.Color.Lime
        Me.RadioButton壁09.Image = CType(resources.GetObject("RadioButton壁09.Image"), System.Drawing.Image)
        Me.RadioButton壁09.Location = New System.Drawing.Point(4, 217)
        Me.RadioButton壁09.Name = "RadioButton壁09"
        Me.RadioButton壁09.Size = New System.Drawing.Size(24, 24)
        Me.RadioButton壁09.TabIndex = 35
        Me.RadioButton壁09.TabStop = True
        Me.RadioButton壁09.Tag = "16"
        Me.ToolTip1.SetToolTip(Me.RadioButton壁09, "壁4.5")
        Me.RadioButton壁09.UseVisualStyleBackColor = False
        '
        'RadioButton壁08
        '
        Me.RadioButton壁08.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton壁08.BackColor = System.Drawing.Color.Lime
        Me.RadioButton壁08.Image = CType(resources.GetObject("RadioButton壁08.Image"), System.Drawing.Image)
        Me.RadioButton壁08.Location = New System.Drawing.Point(27, 194)
        Me.RadioButton壁08.Name = "RadioButton壁08"
        Me.RadioButton壁08.Size = New System.Drawing.Size(24, 24)
        Me.RadioButton壁08.TabIndex = 34
        Me.RadioButton壁08.TabStop = True
        Me.RadioButton壁08.Tag = "15"
        Me.ToolTip1.SetToolTip(Me.RadioButton壁08, "壁4.0")
        Me.RadioButton壁08.UseVisualStyleBackColor = False
        '
        'RadioButton壁07
        '
        Me.RadioButton壁07.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton壁07.BackColor = System.Drawing.Color.Lime
        Me.RadioButton壁07.Image = CType(resources.GetObject("RadioButton壁07.Image"), System.Drawing.Image)
        Me.RadioButton壁07.Location = New System.Drawing.Point(4, 194)
        Me.RadioButton壁07.Name = "RadioButton壁07"
        Me.RadioButton壁07.Size = New System.Drawing.Size(24, 24)
        Me.RadioButton壁07.TabIndex = 33
        Me.RadioButton壁07.TabStop = True
        Me.RadioButton壁07.Tag = "14"
        Me.ToolTip1.SetToolTip(Me.RadioButton壁07, "壁3.5")
        Me.RadioButton壁07.UseVisualStyleBackColor = False
        '
        'RadioButton壁06
        '
        Me.RadioButton壁06.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton壁06.BackColor = System.Drawing.Color.Lime
        Me.RadioButton壁06.Image = CType(resources.GetObject("RadioButton壁06.Image"), System.Drawing.Image)
        Me.RadioButton壁06.Location = New System.Drawing.Point(27, 171)
        Me.RadioButton壁06.Name = "RadioButton壁06"
        Me.RadioButton壁06.Size = New System.Drawing.Size(24, 24)
        Me.RadioButton壁06.TabIndex = 32
        Me.RadioButton壁06.TabStop = True
        Me.RadioButton壁06.Tag = "13"
        Me.ToolTip1.SetToolTip(Me.RadioButton壁06, "壁3.0")
        Me.RadioButton壁06.UseVisualStyleBackColor = False
        '
        'RadioButton壁05
        '
        Me.RadioButton壁05.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton壁05.BackColor = System.Drawing.Color.Lime
        Me.RadioButton壁05.Image = CType(resources.GetObject("RadioButton壁05.Image"), System.Drawing.Image)
        Me.RadioButton壁05.Location = New System.Drawing.Point(4, 171)
        Me.RadioButton壁05.Name = "RadioButton壁05"
        Me.RadioButton壁05.Size = New System.Drawing.Size(24, 24)
        Me.RadioButton壁05.TabIndex = 31
        Me.RadioButton壁05.TabStop = True
        Me.RadioButton壁05.Tag = "12"
        Me.ToolTip1.SetToolTip(Me.RadioButton壁05, "壁2.5")
        Me.RadioButton壁05.UseVisualStyleBackColor = False
        '
        'RadioButton壁04
        '
        Me.RadioButton壁04.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton壁04.BackColor = System.Drawing.Color.Lime
        Me.RadioButton壁04.Image = CType(resources.GetObject("RadioButton壁04.Image"), System.Drawing.Image)
        Me.RadioButton壁04.Location = New System.Drawing.Point(27, 148)
        Me.RadioButton壁04.Name = "RadioButton壁04"
        Me.RadioButton壁04.Size = New System.Drawing.Size(24, 24)
        Me.RadioButton壁04.TabIndex = 30
        Me.RadioButton壁04.TabStop = True
        Me.RadioButton壁04.Tag = "11"
        Me.ToolTip1.SetToolTip(Me.RadioButton壁04, "壁2.0")
        Me.RadioButton壁04.UseVisualStyleBackColor = False
        '
        'RadioButton壁03
        '
        Me.RadioButton壁03.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton壁03.BackColor = System.Drawing.Color.Lime
        Me.RadioButton壁03.Image = CType(resources.GetObject("RadioButton壁03.Image"), System.Drawing.Image)
        Me.RadioButton壁03.Location = New System.Drawing.Point(4, 148)
        Me.RadioButton壁03.Name = "RadioButton壁03"
        Me.RadioButton壁03.Size = New System.Drawing.Size(24, 24)
        Me.RadioButton壁03.TabIndex = 29
        Me.RadioButton壁03.TabStop = True
        Me.RadioButton壁03.Tag = "10"
        Me.ToolTip1.SetToolTip(Me.RadioButton壁03, "壁1.5")
        Me.RadioButton壁03.UseVisualStyleBackColor = False
        '
        'RadioButton壁02
        '
        Me.RadioButton壁02.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton壁02.BackColor = System.Drawing.Color.Lime
        Me.RadioButton壁02.Image = CType(resources.GetObject("RadioButton壁02.Image"), System.Drawing.Image)
        Me.RadioButton壁02.Location = New System.Drawing.Point(27, 125)
        Me.RadioButton壁02.Name = "RadioButton壁02"
        Me.RadioButton壁02.Size = New System.Drawing.Size(24, 24)
        Me.RadioButton壁02.TabIndex = 28
        Me.RadioButton壁02.TabStop = True
        Me.RadioButton壁02.Tag = "9"
        Me.ToolTip1.SetToolTip(Me.RadioButton壁02, "壁1.0")
        Me.RadioButton壁02.UseVisualStyleBackColor = False
        '
        'RadioButton壁01
        '
        Me.RadioButton壁01.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton壁01.BackColor = System.Drawing.Color.Lime
        Me.RadioButton壁01.Image = CType(resources.GetObject("RadioButton壁01.Image"), System.Drawing.Image)
        Me.RadioButton壁01.Location = New System.Drawing.Point(4, 125)
        Me.RadioButton壁01.Name = "RadioButton壁01"
        Me.RadioButton壁01.Size = New System.Drawing.Size(24, 24)
        Me.RadioButton壁01.TabIndex = 27
        Me.RadioButton壁01.TabStop = True
        Me.RadioButton壁01.Tag = "8"
        Me.RadioButton壁01.UseVisualStyleBackColor = False
        '
        'RadioButton三角床
        '
        Me.RadioButton三角床.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton三角床.BackColor = System.Drawing.Color.Lime
        Me.RadioButton三角床.Image = CType(resources.GetObject("RadioButton三角床.Image"), System.Drawing.Image)
        Me.RadioButton三角床.Location = New System.Drawing.Point(4, 102)
        Me.RadioButton三角床.Name = "RadioButton三角床"
        Me.RadioButton三角床.Size = New System.Drawing.Size(24, 24)
        Me.RadioButton三角床.TabIndex = 26
        Me.RadioButton三角床.TabStop = True
        Me.RadioButton三角床.Tag = "7"
        Me.ToolTip1.SetToolTip(Me.RadioButton三角床, "三角床")
        Me.RadioButton三角床.UseVisualStyleBackColor = False
        '
        'RadioButton複写
        '
        Me.RadioButton複写.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton複写.BackColor = System.Drawing.Color.Lime
        Me.RadioButton複写.Image = CType(resources.GetObject("RadioButton複写.Image"), System.Drawing.Image)
        Me.RadioButton複写.Location = New System.Drawing.Point(27, 56)
        Me.RadioButton複写.Name = "RadioButton複写"
        Me.RadioButton複写.Size = New System.Drawing.Size(24, 24)
        Me.RadioButton複写.TabIndex = 25
        Me.RadioButton複写.TabStop = True
        Me.RadioButton複写.Tag = "5"
        Me.ToolTip1.SetToolTip(Me.RadioButton複写, "複写")
        Me.RadioButton複写.UseVisualStyleBackColor = False
        '
        'RadioButton選択
        '
        Me.RadioButton選択.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton選択.BackColor = System.Drawing.Color.Lime
        Me.RadioButton選択.Image = CType(resources.GetObject("RadioButton選択.Image"), System.Drawing.Image)
        Me.RadioButton選択.Location = New System.Drawing.Point(4, 10)
        Me.RadioButton選択.Name = "RadioButton選択"
        Me.RadioButton選択.Size = New System.Drawing.Size(24, 24)
        Me.RadioButton選択.TabIndex = 24
        Me.RadioButton選択.TabStop = True
        Me.RadioButton選択.Tag = "6"
        Me.ToolTip1.SetToolTip(Me.RadioButton選択, "選択")
        Me.RadioButton選択.UseVisualStyleBackColor = False
        '
        'RadioButton移動
        '
        Me.RadioButton移動.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton移動.BackColor = System.Drawing.Color.Lime
        Me.RadioButton移動.Image = CType(resources.GetObject("RadioButton移動.Image"), System.Drawing.Image)
        Me.RadioButton移動.Location = New System.Drawing.Point(4, 56)
        Me.RadioButton移動.Name = "RadioButton移動"
        Me.RadioButton移動.Size = New System.Drawing.Size(24, 24)
        Me.RadioButton移動.TabIndex = 23
        Me.RadioButton移動.TabStop = True
        Me.RadioButton移動.Tag = "4"
        Me.ToolTip1.SetToolTip(Me.RadioButton移動, "移動")
        Me.RadioButton移動.UseVisualStyleBackColor = False
        '
        'RadioButton四角床
        '
        Me.RadioButton四角床.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton四角床.BackColor = System.Drawing.Color.Lime
        Me.RadioButton四角床.Image = CType(resources.GetObject("RadioButton四角床.Image"), System.Drawing.Image)
        Me.RadioButton四角床.Location = New System.Drawing.Point(27, 102)
        Me.RadioButton四角床.Name = "RadioButton四角床"
        Me.RadioButton四角床.Size = New System.Drawing.Size(24, 24)
        Me.RadioButton四角床.TabIndex = 22
        Me.RadioButton四角床.TabStop = True
        Me.RadioButton四角床.Tag = "3"
        Me.ToolTip1.SetToolTip(Me.RadioButton四角床, "水平構面")
        Me.RadioButton四角床.UseVisualStyleBackColor = False
        '
        'RadioButtonエリア削除
        '
        Me.RadioButtonエリア削除.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButtonエリア削除.BackColor = System.Drawing.Color.Lime
        Me.RadioButtonエリア削除.Image = CType(resources.GetObject("RadioButtonエリア削除.Image"), System.Drawing.Image)
        Me.RadioButtonエリア削除.Location = New System.Drawing.Point(27, 33)
        Me.RadioButtonエリア削除.Name = "RadioButtonエリア削除"
        Me.RadioButtonエリア削除.Size = New System.Drawing.Size(24, 24)
        Me.RadioButtonエリア削除.TabIndex = 21
        Me.RadioButtonエリア削除.TabStop = True
        Me.RadioButtonエリア削除.Tag = "2"
        Me.ToolTip1.SetToolTip(Me.RadioButtonエリア削除, "エリア削除")
        Me.RadioButtonエリア削除.UseVisualStyleBackColor = False
        '
        'RadioButton単線削除
        '
        Me.RadioButton単線削除.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton単線削除.BackColor = System.Drawing.Color.Lime
        Me.RadioButton単線削除.Image = CType(resources.GetObject("RadioButton単線削除.Image"), System.Drawing.Image)
        Me.RadioButton単線削除.Location = New System.Drawing.Point(4, 33)
        Me.RadioButton単線削除.Name = "RadioButton単線削除"
        Me.RadioButton単線削除.Size = New System.Drawing.Size(24, 24)
        Me.RadioButton単線削除.TabIndex = 20
        Me.RadioButton単線削除.TabStop = True
        Me.RadioButton単線削除.Tag = "1"
        Me.ToolTip1.SetToolTip(Me.RadioButton単線削除, "単線削除")
        Me.RadioButton単線削除.UseVisualStyleBackColor = False
        '
        'RadioButton補助線
        '
        Me.RadioButton補助線.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton補助線.BackColor = System.Drawing.Color.Lime
        Me.RadioButton補助線.Image = CType(resources.GetObject("RadioButton補助線.Image"), System.Drawing.Image)
        Me.RadioButton補助線.Location = New System.Drawing.Point(27, 10)
        Me.RadioButton補助線.Name = "RadioButton補助線"
        Me.RadioButton補助線.Size = New System.Drawing.Size(24, 24)
        Me.RadioButton補助線.TabIndex = 19
        Me.RadioButton補助線.TabStop = True
        Me.RadioButton補助線.Tag = "0"
        Me.ToolTip1.SetToolTip(Me.RadioButton補助線, "補助線")
        Me.RadioButton補助線.UseVisualStyleBackColor = False
        '
        'Panel座標面積
        '
        Me.Panel座標面積.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel座標面積.BackColor = System.Drawing.SystemColors.ControlDark
        Me.Panel座標面積.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel座標面積.Controls.Add(Me.Label評点表Y)
        Me.Panel座標面積.Controls.Add(Me.Label評点表X)
        Me.Panel座標面積.Controls.Add(Me.Label評点Y)
        Me.Panel座標面積.Controls.Add(Me.Label評点X)
        Me.Panel座標面積.Controls.Add(Me.Label水平垂直)
        Me.Panel座標面積.Controls.Add(Me.Label壁量Ｙ)
        Me.Panel座標面積.Controls.Add(Me.Label壁量Ｘ)
        Me.Panel座標面積.Controls.Add(Me.LabelＹ座標D)
        Me.Panel座標面積.Controls.Add(Me.LabelＸ座標D)
        Me.Panel座標面積.Controls.Add(Me.LabelＹ座標)
        Me.Panel座標面積.Controls.Add(Me.LabelＸ座標)
        Me.Panel座標面積.Controls.Add(Me.Label壁量Ｙ題)
        Me.Panel座標面積.Controls.Add(Me.Label壁量Ｘ題)
        Me.Panel座標面積.Controls.Add(Me.LabelＹ座標D題)
        Me.Panel座標面積.Controls.Add(Me.LabelＸ座標D題)
        Me.Panel座標面積.Controls.Add(Me.LabelＹ座標題)
        Me.Panel座標面積.Controls.Add(Me.LabelＸ座標題)
        Me.Panel座標面積.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Panel座標面積.Location = New System.Drawing.Point(75, 55)
        Me.Panel座標面積.Name = "Panel座標面積"
        Me.Panel座標面積.Size = New System.Drawing.Size(903, 21)
        Me.Panel座標面積.TabIndex = 6
        Me.Panel座標面積.Visible = False
        '
        'Label評点表Y
        '
        Me.Label評点表Y.BackColor = System.Drawing.Color.Black
        Me.Label評点表Y.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label評点表Y.Location = New System.Drawing.Point(739, 2)
        Me.Label評点表Y.Name = "Label評点表Y"
        Me.Label評点表Y.Size = New System.Drawing.Size(50, 12)
        Me.Label評点表Y.TabIndex = 16
        Me.Label評点表Y.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label評点表Y.Visible = False
        '
        'Label評点表X
        '
        Me.Label評点表X.BackColor = System.Drawing.Color.Black
        Me.Label評点表X.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label評点表X.Location = New System.Drawing.Point(642, 2)
        Me.Label評点表X.Name = "Label評点表X"
        Me.Label評点表X.Size = New System.Drawing.Size(50, 12)
        Me.Label評点表X.TabIndex = 15
        Me.Label評点表X.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label評点表X.Visible = False
        '
        'Label評点Y
        '
        Me.Label評点Y.AutoSize = True
        Me.Label評点Y.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label評点Y.Location = New System.Drawing.Point(697, 2)
        Me.Label評点Y.Name = "Label評点Y"
        Me.Label評点Y.Size = New System.Drawing.Size(41, 12)
        Me.Label評点Y.TabIndex = 14
        Me.Label評点Y.Text = "評点Y:"
        Me.Label評点Y.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label評点Y.Visible = False
        '
        'Label評点X
        '
        Me.Label評点X.AutoSize = True
        Me.Label評点X.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label評点X.Location = New System.Drawing.Point(600, 2)
        Me.Label評点X.Name = "Label評点X"
        Me.Label評点X.Size = New System.Drawing.Size(41, 12)
        Me.Label評点X.TabIndex = 13
        Me.Label評点X.Text = "評点X:"
        Me.Label評点X.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label評点X.Visible = False
        '
        'Label水平垂直
        '
        Me.Label水平垂直.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label水平垂直.BackColor = System.Drawing.Color.Blue
        Me.Label水平垂直.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label水平垂直.ForeColor = System.Drawing.Color.White
        Me.Label水平垂直.Location = New System.Drawing.Point(838, 2)
        Me.Label水平垂直.Name = "Label水平垂直"
        Me.Label水平垂直.Size = New System.Drawing.Size(58, 12)
        Me.Label水平垂直.TabIndex = 12
        Me.Label水平垂直.Text = "水平垂直"
        Me.Label水平垂直.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label水平垂直.Visible = False
        '
        'Label壁量Ｙ
        '
        Me.Label壁量Ｙ.BackColor = System.Drawing.Color.White
        Me.Label壁量Ｙ.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label壁量Ｙ.Location = New System.Drawing.Point(541, 2)
        Me.Label壁量Ｙ.Name = "Label壁量Ｙ"
        Me.Label壁量Ｙ.Size = New System.Drawing.Size(50, 12)
        Me.Label壁量Ｙ.TabIndex = 11
        Me.Label壁量Ｙ.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label壁量Ｙ.Visible = False
        '
        'Label壁量Ｘ
        '
        Me.Label壁量Ｘ.BackColor = System.Drawing.Color.White
        Me.Label壁量Ｘ.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label壁量Ｘ.Location = New System.Drawing.Point(436, 2)
        Me.Label壁量Ｘ.Name = "Label壁量Ｘ"
        Me.Label壁量Ｘ.Size = New System.Drawing.Size(50, 12)
        Me.Label壁量Ｘ.TabIndex = 10
        Me.Label壁量Ｘ.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label壁量Ｘ.Visible = False
        '
        'LabelＹ座標D
        '
        Me.LabelＹ座標D.BackColor = System.Drawing.Color.White
        Me.LabelＹ座標D.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabelＹ座標D.Location = New System.Drawing.Point(324, 2)
        Me.LabelＹ座標D.Name = "LabelＹ座標D"
        Me.LabelＹ座標D.Size = New System.Drawing.Size(50, 12)
        Me.LabelＹ座標D.TabIndex = 9
        Me.LabelＹ座標D.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelＸ座標D
        '
        Me.LabelＸ座標D.BackColor = System.Drawing.Color.White
        Me.LabelＸ座標D.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabelＸ座標D.Location = New System.Drawing.Point(233, 2)
        Me.LabelＸ座標D.Name = "LabelＸ座標D"
        Me.LabelＸ座標D.Size = New System.Drawing.Size(50, 12)
        Me.LabelＸ座標D.TabIndex = 8
        Me.LabelＸ座標D.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelＹ座標
        '
        Me.LabelＹ座標.BackColor = System.Drawing.Color.White
        Me.LabelＹ座標.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabelＹ座標.Location = New System.Drawing.Point(142, 2)
        Me.LabelＹ座標.Name = "LabelＹ座標"
        Me.LabelＹ座標.Size = New System.Drawing.Size(50, 12)
        Me.LabelＹ座標.TabIndex = 7
        Me.LabelＹ座標.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelＸ座標
        '
        Me.LabelＸ座標.BackColor = System.Drawing.Color.White
        Me.LabelＸ座標.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabelＸ座標.Location = New System.Drawing.Point(45, 2)
        Me.LabelＸ座標.Name = "LabelＸ座標"
        Me.LabelＸ座標.Size = New System.Drawing.Size(50, 12)
        Me.LabelＸ座標.TabIndex = 6
        Me.LabelＸ座標.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label壁量Ｙ題
        '
        Me.Label壁量Ｙ題.AutoSize = True
        Me.Label壁量Ｙ題.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label壁量Ｙ題.Location = New System.Drawing.Point(493, 2)
        Me.Label壁量Ｙ題.Name = "Label壁量Ｙ題"
        Me.Label壁量Ｙ題.Size = New System.Drawing.Size(47, 12)
        Me.Label壁量Ｙ題.TabIndex = 5
        Me.Label壁量Ｙ題.Text = "壁量Ｙ:"
        Me.Label壁量Ｙ題.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label壁量Ｙ題.Visible = False
        '
        'Label壁量Ｘ題
        '
        Me.Label壁量Ｘ題.AutoSize = True
        Me.Label壁量Ｘ題.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label壁量Ｘ題.Location = New System.Drawing.Point(384, 2)
        Me.Label壁量Ｘ題.Name = "Label壁量Ｘ題"
        Me.Label壁量Ｘ題.Size = New System.Drawing.Size(53, 12)
        Me.Label壁量Ｘ題.TabIndex = 4
        Me.Label壁量Ｘ題.Text = "床面積＝"
        Me.Label壁量Ｘ題.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label壁量Ｘ題.Visible = False
        '
        'LabelＹ座標D題
        '
        Me.LabelＹ座標D題.AutoSize = True
        Me.LabelＹ座標D題.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabelＹ座標D題.Location = New System.Drawing.Point(288, 2)
        Me.LabelＹ座標D題.Name = "LabelＹ座標D題"
        Me.LabelＹ座標D題.Size = New System.Drawing.Size(35, 12)
        Me.LabelＹ座標D題.TabIndex = 3
        Me.LabelＹ座標D題.Text = "△Ｙ="
        Me.LabelＹ座標D題.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelＸ座標D題
        '
        Me.LabelＸ座標D題.AutoSize = True
        Me.LabelＸ座標D題.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabelＸ座標D題.Location = New System.Drawing.Point(197, 2)
        Me.LabelＸ座標D題.Name = "LabelＸ座標D題"
        Me.LabelＸ座標D題.Size = New System.Drawing.Size(35, 12)
        Me.LabelＸ座標D題.TabIndex = 2
        Me.LabelＸ座標D題.Text = "△Ｘ="
        Me.LabelＸ座標D題.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelＹ座標題
        '
        Me.LabelＹ座標題.AutoSize = True
        Me.LabelＹ座標題.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabelＹ座標題.Location = New System.Drawing.Point(100, 2)
        Me.LabelＹ座標題.Name = "LabelＹ座標題"
        Me.LabelＹ座標題.Size = New System.Drawing.Size(41, 12)
        Me.LabelＹ座標題.TabIndex = 1
        Me.LabelＹ座標題.Text = "Ｙ座標"
        Me.LabelＹ座標題.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelＸ座標題
        '
        Me.LabelＸ座標題.AutoSize = True
        Me.LabelＸ座標題.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabelＸ座標題.Location = New System.Drawing.Point(3, 2)
        Me.LabelＸ座標題.Name = "LabelＸ座標題"
        Me.LabelＸ座標題.Size = New System.Drawing.Size(41, 12)
        Me.LabelＸ座標題.TabIndex = 0
        Me.LabelＸ座標題.Text = "Ｘ座標"
        Me.LabelＸ座標題.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'RadioButton２分割
        '
        Me.RadioButton２分割.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton２分割.BackColor = System.Drawing.Color.Blue
        Me.RadioButton２分割.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.RadioButton２分割.Location = New System.Drawing.Point(2, 0)
        Me.RadioButton２分割.Name = "RadioButton２分割"
        Me.RadioButton２分割.Size = New System.Drawing.Size(16, 11)
        Me.RadioButton２分割.TabIndex = 77
        Me.RadioButton２分割.TabStop = True
        Me.RadioButton２分割.Tag = "90"
        Me.RadioButton２分割.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.RadioButton２分割, "グリッド２分割")
        Me.RadioButton２分割.UseVisualStyleBackColor = False
        '
        'RadioButton３分割
        '
        Me.RadioButton３分割.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton３分割.BackColor = System.Drawing.Color.Red
        Me.RadioButton３分割.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.RadioButton３分割.Location = New System.Drawing.Point(18, 0)
        Me.RadioButton３分割.Name = "RadioButton３分割"
        Me.RadioButton３分割.Size = New System.Drawing.Size(16, 11)
        Me.RadioButton３分割.TabIndex = 78
        Me.RadioButton３分割.TabStop = True
        Me.RadioButton３分割.Tag = "91"
        Me.RadioButton３分割.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.RadioButton３分割, "グリッド３分割")
        Me.RadioButton３分割.UseVisualStyleBackColor = False
        '
        'RadioButton４分割
        '
        Me.RadioButton４分割.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton４分割.BackColor = System.Drawing.Color.Green
        Me.RadioButton４分割.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.RadioButton４分割.Location = New System.Drawing.Point(2, 11)
        Me.RadioButton４分割.Name = "RadioButton４分割"
        Me.RadioButton４分割.Size = New System.Drawing.Size(16, 11)
        Me.RadioButton４分割.TabIndex = 79
        Me.RadioButton４分割.TabStop = True
        Me.RadioButton４分割.Tag = "92"
        Me.RadioButton４分割.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.RadioButton４分割, "グリッド４分割")
        Me.RadioButton４分割.UseVisualStyleBackColor = False
        '
        'RadioButton６分割
        '
        Me.RadioButton６分割.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton６分割.BackColor = System.Drawing.Color.Purple
        Me.RadioButton６分割.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.RadioButton６分割.Location = New System.Drawing.Point(18, 11)
        Me.RadioButton６分割.Name = "RadioButton６分割"
        Me.RadioButton６分割.Size = New System.Drawing.Size(16, 11)
        Me.RadioButton６分割.TabIndex = 80
        Me.RadioButton６分割.TabStop = True
        Me.RadioButton６分割.Tag = "93"
        Me.RadioButton６分割.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.RadioButton６分割, "グリッド６分割")
        Me.RadioButton６分割.UseVisualStyleBackColor = False
        '
        'Panelドラッグドロップ
        '
        Me.Panelドラッグドロップ.AllowDrop = True
        Me.Panelドラッグドロップ.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Panelドラッグドロップ.BackColor = System.Drawing.Color.Silver
        Me.Panelドラッグドロップ.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panelドラッグドロップ.Controls.Add(Me.Label57)
        Me.Panelドラッグドロップ.Controls.Add(Me.ListBox1)
        Me.Panelドラッグドロップ.Controls.Add(Me.Label56)
        Me.Panelドラッグドロップ.Controls.Add(Me.ButtonDragDrop)
        Me.Panelドラッグドロップ.Location = New System.Drawing.Point(337, 707)
        Me.Panelドラッグドロップ.Name = "Panelドラッグドロップ"
        Me.Panelドラッグドロップ.Size = New System.Drawing.Size(300, 200)
        Me.Panelドラッグドロップ.TabIndex = 53
        Me.ToolTip1.SetToolTip(Me.Panelドラッグドロップ, "Drag&Dropエリア")
        Me.Panelドラッグドロップ.Visible = False
        '
        'Label57
        '
        Me.Label57.AutoSize = True
        Me.Label57.BackColor = System.Drawing.Color.Transparent
        Me.Label57.Location = New System.Drawing.Point(3, 22)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(233, 12)
        Me.Label57.TabIndex = 54
        Me.Label57.Text = "キャンセルまたはダブルクリックで閉じる"
        '
        'ListBox1
        '
        Me.ListBox1.FormattingEnabled = True
        Me.ListBox1.ItemHeight = 12
        Me.ListBox1.Location = New System.Drawing.Point(14, 42)
        Me.ListBox1.Name = "ListBox1"
        Me.ListBox1.Size = New System.Drawing.Size(51, 16)
        Me.ListBox1.Sorted = True
        Me.ListBox1.TabIndex = 53
        Me.ListBox1.Visible = False
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.BackColor = System.Drawing.Color.Transparent
        Me.Label56.Location = New System.Drawing.Point(3, 3)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(101, 12)
        Me.Label56.TabIndex = 4
        Me.Label56.Text = "Drag＆Dropエリア"
        '
        'ButtonDragDrop
        '
        Me.ButtonDragDrop.Location = New System.Drawing.Point(3, 44)
        Me.ButtonDragDrop.Name = "ButtonDragDrop"
        Me.ButtonDragDrop.Size = New System.Drawing.Size(80, 25)
        Me.ButtonDragDrop.TabIndex = 0
        Me.ButtonDragDrop.Text = "キャンセル"
        Me.ButtonDragDrop.UseVisualStyleBackColor = True
        '
        'RadioButton上階
        '
        Me.RadioButton上階.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton上階.BackColor = System.Drawing.Color.Lime
        Me.RadioButton上階.Image = CType(resources.GetObject("RadioButton上階.Image"), System.Drawing.Image)
        Me.RadioButton上階.Location = New System.Drawing.Point(46, 0)
        Me.RadioButton上階.Name = "RadioButton上階"
        Me.RadioButton上階.Size = New System.Drawing.Size(23, 23)
        Me.RadioButton上階.TabIndex = 79
        Me.RadioButton上階.TabStop = True
        Me.RadioButton上階.Tag = "97"
        Me.ToolTip1.SetToolTip(Me.RadioButton上階, "壁・床等表示")
        Me.RadioButton上階.UseVisualStyleBackColor = False
        '
        'RadioButton当階
        '
        Me.RadioButton当階.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton当階.BackColor = System.Drawing.Color.Lime
        Me.RadioButton当階.Image = CType(resources.GetObject("RadioButton当階.Image"), System.Drawing.Image)
        Me.RadioButton当階.Location = New System.Drawing.Point(24, 0)
        Me.RadioButton当階.Name = "RadioButton当階"
        Me.RadioButton当階.Size = New System.Drawing.Size(23, 23)
        Me.RadioButton当階.TabIndex = 78
        Me.RadioButton当階.TabStop = True
        Me.RadioButton当階.Tag = "96"
        Me.ToolTip1.SetToolTip(Me.RadioButton当階, "当階表示")
        Me.RadioButton当階.UseVisualStyleBackColor = False
        '
        'RadioButton下階
        '
        Me.RadioButton下階.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton下階.BackColor = System.Drawing.Color.Lime
        Me.RadioButton下階.Image = CType(resources.GetObject("RadioButton下階.Image"), System.Drawing.Image)
        Me.RadioButton下階.Location = New System.Drawing.Point(2, 0)
        Me.RadioButton下階.Name = "RadioButton下階"
        Me.RadioButton下階.Size = New System.Drawing.Size(23, 23)
        Me.RadioButton下階.TabIndex = 77
        Me.RadioButton下階.TabStop = True
        Me.RadioButton下階.Tag = "95"
        Me.ToolTip1.SetToolTip(Me.RadioButton下階, "全部材一括表示")
        Me.RadioButton下階.UseVisualStyleBackColor = False
        '
        'RadioButton線上点
        '
        Me.RadioButton線上点.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton線上点.BackColor = System.Drawing.Color.Lime
        Me.RadioButton線上点.Image = CType(resources.GetObject("RadioButton線上点.Image"), System.Drawing.Image)
        Me.RadioButton線上点.Location = New System.Drawing.Point(89, 0)
        Me.RadioButton線上点.Name = "RadioButton線上点"
        Me.RadioButton線上点.Size = New System.Drawing.Size(23, 23)
        Me.RadioButton線上点.TabIndex = 82
        Me.RadioButton線上点.TabStop = True
        Me.RadioButton線上点.Tag = "84"
        Me.ToolTip1.SetToolTip(Me.RadioButton線上点, "線上点")
        Me.RadioButton線上点.UseVisualStyleBackColor = False
        '
        'RadioButton直角点
        '
        Me.RadioButton直角点.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton直角点.BackColor = System.Drawing.Color.Lime
        Me.RadioButton直角点.Image = CType(resources.GetObject("RadioButton直角点.Image"), System.Drawing.Image)
        Me.RadioButton直角点.Location = New System.Drawing.Point(111, 0)
        Me.RadioButton直角点.Name = "RadioButton直角点"
        Me.RadioButton直角点.Size = New System.Drawing.Size(23, 23)
        Me.RadioButton直角点.TabIndex = 81
        Me.RadioButton直角点.TabStop = True
        Me.RadioButton直角点.Tag = "85"
        Me.ToolTip1.SetToolTip(Me.RadioButton直角点, "垂直点")
        Me.RadioButton直角点.UseVisualStyleBackColor = False
        '
        'RadioButton中点
        '
        Me.RadioButton中点.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton中点.BackColor = System.Drawing.Color.Lime
        Me.RadioButton中点.Image = CType(resources.GetObject("RadioButton中点.Image"), System.Drawing.Image)
        Me.RadioButton中点.Location = New System.Drawing.Point(133, 0)
        Me.RadioButton中点.Name = "RadioButton中点"
        Me.RadioButton中点.Size = New System.Drawing.Size(23, 23)
        Me.RadioButton中点.TabIndex = 80
        Me.RadioButton中点.TabStop = True
        Me.RadioButton中点.Tag = "86"
        Me.ToolTip1.SetToolTip(Me.RadioButton中点, "中点")
        Me.RadioButton中点.UseVisualStyleBackColor = False
        '
        'RadioButton交点
        '
        Me.RadioButton交点.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton交点.BackColor = System.Drawing.Color.Lime
        Me.RadioButton交点.Image = CType(resources.GetObject("RadioButton交点.Image"), System.Drawing.Image)
        Me.RadioButton交点.Location = New System.Drawing.Point(67, 0)
        Me.RadioButton交点.Name = "RadioButton交点"
        Me.RadioButton交点.Size = New System.Drawing.Size(23, 23)
        Me.RadioButton交点.TabIndex = 79
        Me.RadioButton交点.TabStop = True
        Me.RadioButton交点.Tag = "83"
        Me.ToolTip1.SetToolTip(Me.RadioButton交点, "交点")
        Me.RadioButton交点.UseVisualStyleBackColor = False
        '
        'RadioButton端点
        '
        Me.RadioButton端点.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton端点.BackColor = System.Drawing.Color.Lime
        Me.RadioButton端点.Image = CType(resources.GetObject("RadioButton端点.Image"), System.Drawing.Image)
        Me.RadioButton端点.Location = New System.Drawing.Point(45, 0)
        Me.RadioButton端点.Name = "RadioButton端点"
        Me.RadioButton端点.Size = New System.Drawing.Size(23, 23)
        Me.RadioButton端点.TabIndex = 78
        Me.RadioButton端点.TabStop = True
        Me.RadioButton端点.Tag = "82"
        Me.ToolTip1.SetToolTip(Me.RadioButton端点, "端点")
        Me.RadioButton端点.UseVisualStyleBackColor = False
        '
        'RadioButtonフリー
        '
        Me.RadioButtonフリー.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButtonフリー.BackColor = System.Drawing.Color.Lime
        Me.RadioButtonフリー.Image = CType(resources.GetObject("RadioButtonフリー.Image"), System.Drawing.Image)
        Me.RadioButtonフリー.Location = New System.Drawing.Point(23, 0)
        Me.RadioButtonフリー.Name = "RadioButtonフリー"
        Me.RadioButtonフリー.Size = New System.Drawing.Size(23, 23)
        Me.RadioButtonフリー.TabIndex = 77
        Me.RadioButtonフリー.TabStop = True
        Me.RadioButtonフリー.Tag = "81"
        Me.ToolTip1.SetToolTip(Me.RadioButtonフリー, "フリー")
        Me.RadioButtonフリー.UseVisualStyleBackColor = False
        '
        'RadioButtonグリッド
        '
        Me.RadioButtonグリッド.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButtonグリッド.BackColor = System.Drawing.Color.Lime
        Me.RadioButtonグリッド.Image = CType(resources.GetObject("RadioButtonグリッド.Image"), System.Drawing.Image)
        Me.RadioButtonグリッド.Location = New System.Drawing.Point(1, 0)
        Me.RadioButtonグリッド.Name = "RadioButtonグリッド"
        Me.RadioButtonグリッド.Size = New System.Drawing.Size(23, 23)
        Me.RadioButtonグリッド.TabIndex = 76
        Me.RadioButtonグリッド.TabStop = True
        Me.RadioButtonグリッド.Tag = "80"
        Me.ToolTip1.SetToolTip(Me.RadioButtonグリッド, "グリッド")
        Me.RadioButtonグリッド.UseVisualStyleBackColor = False
        '
        'Button階高一括変更
        '
        Me.Button階高一括変更.Location = New System.Drawing.Point(225, 42)
        Me.Button階高一括変更.Name = "Button階高一括変更"
        Me.Button階高一括変更.Size = New System.Drawing.Size(80, 25)
        Me.Button階高一括変更.TabIndex = 44
        Me.Button階高一括変更.Text = "一括変更"
    End Sub
End Class
