Partial Class maincad
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart3()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(maincad))
        '
        'ToolStrip拡大２
        '
        Me.ToolStrip拡大２.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStrip拡大２.Image = CType(resources.GetObject("ToolStrip拡大２.Image"), System.Drawing.Image)
        Me.ToolStrip拡大２.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStrip拡大２.Name = "ToolStrip拡大２"
        Me.ToolStrip拡大２.Size = New System.Drawing.Size(23, 22)
        Me.ToolStrip拡大２.Tag = "10"
        Me.ToolStrip拡大２.Text = "ToolStripButton10"
        Me.ToolStrip拡大２.ToolTipText = "拡大２"
        '
        'ToolStrip上移動
        '
        Me.ToolStrip上移動.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStrip上移動.Image = CType(resources.GetObject("ToolStrip上移動.Image"), System.Drawing.Image)
        Me.ToolStrip上移動.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStrip上移動.Name = "ToolStrip上移動"
        Me.ToolStrip上移動.Size = New System.Drawing.Size(23, 22)
        Me.ToolStrip上移動.Tag = "11"
        Me.ToolStrip上移動.Text = "ToolStripButton11"
        Me.ToolStrip上移動.ToolTipText = "上下移動"
        '
        'ToolStrip下移動
        '
        Me.ToolStrip下移動.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStrip下移動.Image = CType(resources.GetObject("ToolStrip下移動.Image"), System.Drawing.Image)
        Me.ToolStrip下移動.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStrip下移動.Name = "ToolStrip下移動"
        Me.ToolStrip下移動.Size = New System.Drawing.Size(23, 22)
        Me.ToolStrip下移動.Tag = "12"
        Me.ToolStrip下移動.Text = "ToolStripButton12"
        Me.ToolStrip下移動.ToolTipText = "上下移動"
        '
        'ToolStrip左移動
        '
        Me.ToolStrip左移動.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStrip左移動.Image = CType(resources.GetObject("ToolStrip左移動.Image"), System.Drawing.Image)
        Me.ToolStrip左移動.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStrip左移動.Name = "ToolStrip左移動"
        Me.ToolStrip左移動.Size = New System.Drawing.Size(23, 22)
        Me.ToolStrip左移動.Tag = "13"
        Me.ToolStrip左移動.Text = "ToolStripButton13"
        Me.ToolStrip左移動.ToolTipText = "左右移動"
        '
        'ToolStrip右移動
        '
        Me.ToolStrip右移動.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStrip右移動.Image = CType(resources.GetObject("ToolStrip右移動.Image"), System.Drawing.Image)
        Me.ToolStrip右移動.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStrip右移動.Name = "ToolStrip右移動"
        Me.ToolStrip右移動.Size = New System.Drawing.Size(23, 22)
        Me.ToolStrip右移動.Tag = "14"
        Me.ToolStrip右移動.Text = "ToolStripButton14"
        Me.ToolStrip右移動.ToolTipText = "左右移動"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStrip概要
        '
        Me.ToolStrip概要.BackColor = System.Drawing.Color.Black
        Me.ToolStrip概要.CheckOnClick = True
        Me.ToolStrip概要.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStrip概要.Image = CType(resources.GetObject("ToolStrip概要.Image"), System.Drawing.Image)
        Me.ToolStrip概要.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStrip概要.Name = "ToolStrip概要"
        Me.ToolStrip概要.Size = New System.Drawing.Size(23, 22)
        Me.ToolStrip概要.Tag = "15"
        Me.ToolStrip概要.Text = "ToolStripButton15"
        Me.ToolStrip概要.ToolTipText = "概要"
        '
        'ToolStrip１階
        '
        Me.ToolStrip１階.BackColor = System.Drawing.Color.Black
        Me.ToolStrip１階.CheckOnClick = True
        Me.ToolStrip１階.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStrip１階.Image = CType(resources.GetObject("ToolStrip１階.Image"), System.Drawing.Image)
        Me.ToolStrip１階.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStrip１階.Name = "ToolStrip１階"
        Me.ToolStrip１階.Size = New System.Drawing.Size(23, 22)
        Me.ToolStrip１階.Tag = "16"
        Me.ToolStrip１階.Text = "ToolStripButton16"
        Me.ToolStrip１階.ToolTipText = "１階"
        '
        'ToolStrip２階
        '
        Me.ToolStrip２階.BackColor = System.Drawing.Color.Black
        Me.ToolStrip２階.CheckOnClick = True
        Me.ToolStrip２階.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStrip２階.Image = CType(resources.GetObject("ToolStrip２階.Image"), System.Drawing.Image)
        Me.ToolStrip２階.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStrip２階.Name = "ToolStrip２階"
        Me.ToolStrip２階.Size = New System.Drawing.Size(23, 22)
        Me.ToolStrip２階.Tag = "17"
        Me.ToolStrip２階.Text = "ToolStripButton17"
        Me.ToolStrip２階.ToolTipText = "２階"
        '
        'ToolStrip３階
        '
        Me.ToolStrip３階.BackColor = System.Drawing.Color.Black
        Me.ToolStrip３階.CheckOnClick = True
        Me.ToolStrip３階.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStrip３階.Image = CType(resources.GetObject("ToolStrip３階.Image"), System.Drawing.Image)
        Me.ToolStrip３階.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStrip３階.Name = "ToolStrip３階"
        Me.ToolStrip３階.Size = New System.Drawing.Size(23, 22)
        Me.ToolStrip３階.Tag = "18"
        Me.ToolStrip３階.Text = "ToolStripButton18"
        Me.ToolStrip３階.ToolTipText = "３階"
        '
        'ToolStripＲ階
        '
        Me.ToolStripＲ階.BackColor = System.Drawing.Color.Black
        Me.ToolStripＲ階.CheckOnClick = True
        Me.ToolStripＲ階.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripＲ階.Image = Global.RalviTec.My.Resources.Resources.KRf1
        Me.ToolStripＲ階.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripＲ階.Name = "ToolStripＲ階"
        Me.ToolStripＲ階.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripＲ階.Tag = "19"
        Me.ToolStripＲ階.Text = "ToolStripButton1"
        Me.ToolStripＲ階.ToolTipText = "Ｒ階"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripヘルプ
        '
        Me.ToolStripヘルプ.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripヘルプ.Image = CType(resources.GetObject("ToolStripヘルプ.Image"), System.Drawing.Image)
        Me.ToolStripヘルプ.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripヘルプ.Name = "ToolStripヘルプ"
        Me.ToolStripヘルプ.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripヘルプ.Tag = "23"
        Me.ToolStripヘルプ.Text = "ToolStripButton23"
        Me.ToolStripヘルプ.ToolTipText = "Drag＆Drop"
        '
        'ToolStripSeparator40
        '
        Me.ToolStripSeparator40.Name = "ToolStripSeparator40"
        Me.ToolStripSeparator40.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStrip補助線
        '
        Me.ToolStrip補助線.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStrip補助線.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ToolStrip補助線.Image = Global.RalviTec.My.Resources.Resources.Hojosen02
        Me.ToolStrip補助線.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStrip補助線.Name = "ToolStrip補助線"
        Me.ToolStrip補助線.Size = New System.Drawing.Size(23, 22)
        Me.ToolStrip補助線.ToolTipText = "補助線"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.RadioButton床面積)
        Me.GroupBox1.Controls.Add(Me.RadioButton筋違い)
        Me.GroupBox1.Controls.Add(Me.RadioButton制震壁入力)
        Me.GroupBox1.Controls.Add(Me.RadioButton壁長)
        Me.GroupBox1.Controls.Add(Me.RadioButton部屋線消去)
        Me.GroupBox1.Controls.Add(Me.RadioButton壁２入力)
        Me.GroupBox1.Controls.Add(Me.RadioButton床２入力)
        Me.GroupBox1.Controls.Add(Me.RadioButton梁入力)
        Me.GroupBox1.Controls.Add(Me.RadioButton柱入力)
        Me.GroupBox1.Controls.Add(Me.RadioButton壁３入力)
        Me.GroupBox1.Controls.Add(Me.RadioButton壁１入力)
        Me.GroupBox1.Controls.Add(Me.RadioButton床１入力)
        Me.GroupBox1.Location = New System.Drawing.Point(7, 49)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(55, 153)
        Me.GroupBox1.TabIndex = 4
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Visible = False
        '
        'RadioButton床面積
        '
        Me.RadioButton床面積.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton床面積.BackColor = System.Drawing.Color.Lime
        Me.RadioButton床面積.Image = CType(resources.GetObject("RadioButton床面積.Image"), System.Drawing.Image)
        Me.RadioButton床面積.Location = New System.Drawing.Point(27, 125)
        Me.RadioButton床面積.Name = "RadioButton床面積"
        Me.RadioButton床面積.Size = New System.Drawing.Size(24, 24)
        Me.RadioButton床面積.TabIndex = 18
        Me.RadioButton床面積.TabStop = True
        Me.RadioButton床面積.Tag = "11"
        Me.ToolTip1.SetToolTip(Me.RadioButton床面積, "面積ライン")
        Me.RadioButton床面積.UseVisualStyleBackColor = False
        '
        'RadioButton筋違い
        '
        Me.RadioButton筋違い.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton筋違い.BackColor = System.Drawing.Color.Lime
        Me.RadioButton筋違い.Image = CType(resources.GetObject("RadioButton筋違い.Image"), System.Drawing.Image)
        Me.RadioButton筋違い.Location = New System.Drawing.Point(27, 79)
        Me.RadioButton筋違い.Name = "RadioButton筋違い"
        Me.RadioButton筋違い.Size = New System.Drawing.Size(24, 24)
        Me.RadioButton筋違い.TabIndex = 17
        Me.RadioButton筋違い.TabStop = True
        Me.RadioButton筋違い.Tag = "10"
        Me.ToolTip1.SetToolTip(Me.RadioButton筋違い, "筋かい入力")
        Me.RadioButton筋違い.UseVisualStyleBackColor = False
        '
        'RadioButton制震壁入力
        '
        Me.RadioButton制震壁入力.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton制震壁入力.BackColor = System.Drawing.Color.Lime
        Me.RadioButton制震壁入力.Image = CType(resources.GetObject("RadioButton制震壁入力.Image"), System.Drawing.Image)
        Me.RadioButton制震壁入力.Location = New System.Drawing.Point(5, 102)
        Me.RadioButton制震壁入力.Name = "RadioButton制震壁入力"
        Me.RadioButton制震壁入力.Size = New System.Drawing.Size(24, 24)
        Me.RadioButton制震壁入力.TabIndex = 16
        Me.RadioButton制震壁入力.TabStop = True
        Me.RadioButton制震壁入力.Tag = "15"
        Me.ToolTip1.SetToolTip(Me.RadioButton制震壁入力, "制振壁入力")
        Me.RadioButton制震壁入力.UseVisualStyleBackColor = False
        '
        'RadioButton壁長
        '
        Me.RadioButton壁長.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton壁長.BackColor = System.Drawing.Color.Lime
        Me.RadioButton壁長.Image = CType(resources.GetObject("RadioButton壁長.Image"), System.Drawing.Image)
        Me.RadioButton壁長.Location = New System.Drawing.Point(4, 125)
        Me.RadioButton壁長.Name = "RadioButton壁長"
        Me.RadioButton壁長.Size = New System.Drawing.Size(24, 24)
        Me.RadioButton壁長.TabIndex = 15
        Me.RadioButton壁長.TabStop = True
        Me.RadioButton壁長.Tag = "12"
        Me.ToolTip1.SetToolTip(Me.RadioButton壁長, "壁長ライン")
        Me.RadioButton壁長.UseVisualStyleBackColor = False
        '
        'RadioButton部屋線消去
        '
        Me.RadioButton部屋線消去.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton部屋線消去.BackColor = System.Drawing.Color.Lime
        Me.RadioButton部屋線消去.Image = CType(resources.GetObject("RadioButton部屋線消去.Image"), System.Drawing.Image)
        Me.RadioButton部屋線消去.Location = New System.Drawing.Point(27, 102)
        Me.RadioButton部屋線消去.Name = "RadioButton部屋線消去"
        Me.RadioButton部屋線消去.Size = New System.Drawing.Size(24, 24)
        Me.RadioButton部屋線消去.TabIndex = 14
        Me.RadioButton部屋線消去.TabStop = True
        Me.RadioButton部屋線消去.Tag = "6"
        Me.ToolTip1.SetToolTip(Me.RadioButton部屋線消去, "部屋線消去")
        Me.RadioButton部屋線消去.UseVisualStyleBackColor = False
        Me.RadioButton部屋線消去.Visible = False
        '
        'RadioButton壁２入力
        '
        Me.RadioButton壁２入力.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton壁２入力.BackColor = System.Drawing.Color.Lime
        Me.RadioButton壁２入力.Image = CType(resources.GetObject("RadioButton壁２入力.Image"), System.Drawing.Image)
        Me.RadioButton壁２入力.Location = New System.Drawing.Point(27, 56)
        Me.RadioButton壁２入力.Name = "RadioButton壁２入力"
        Me.RadioButton壁２入力.Size = New System.Drawing.Size(24, 24)
        Me.RadioButton壁２入力.TabIndex = 13
        Me.RadioButton壁２入力.TabStop = True
        Me.RadioButton壁２入力.Tag = "5"
        Me.ToolTip1.SetToolTip(Me.RadioButton壁２入力, "壁２入力")
        Me.RadioButton壁２入力.UseVisualStyleBackColor = False
        '
        'RadioButton床２入力
        '
        Me.RadioButton床２入力.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton床２入力.BackColor = System.Drawing.Color.Lime
        Me.RadioButton床２入力.Image = CType(resources.GetObject("RadioButton床２入力.Image"), System.Drawing.Image)
        Me.RadioButton床２入力.Location = New System.Drawing.Point(27, 33)
        Me.RadioButton床２入力.Name = "RadioButton床２入力"
        Me.RadioButton床２入力.Size = New System.Drawing.Size(24, 24)
        Me.RadioButton床２入力.TabIndex = 12
        Me.RadioButton床２入力.TabStop = True
        Me.RadioButton床２入力.Tag = "13"
        Me.ToolTip1.SetToolTip(Me.RadioButton床２入力, "水平構面２入力")
        Me.RadioButton床２入力.UseVisualStyleBackColor = False
        '
        'RadioButton梁入力
        '
        Me.RadioButton梁入力.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton梁入力.BackColor = System.Drawing.Color.Lime
        Me.RadioButton梁入力.Image = CType(resources.GetObject("RadioButton梁入力.Image"), System.Drawing.Image)
        Me.RadioButton梁入力.Location = New System.Drawing.Point(27, 10)
        Me.RadioButton梁入力.Name = "RadioButton梁入力"
        Me.RadioButton梁入力.Size = New System.Drawing.Size(24, 24)
        Me.RadioButton梁入力.TabIndex = 11
        Me.RadioButton梁入力.TabStop = True
        Me.RadioButton梁入力.Tag = "4"
        Me.ToolTip1.SetToolTip(Me.RadioButton梁入力, "横架材入力")
        Me.RadioButton梁入力.UseVisualStyleBackColor = False
        '
        'RadioButton柱入力
        '
        Me.RadioButton柱入力.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton柱入力.BackColor = System.Drawing.Color.Lime
        Me.RadioButton柱入力.Image = CType(resources.GetObject("RadioButton柱入力.Image"), System.Drawing.Image)
        Me.RadioButton柱入力.Location = New System.Drawing.Point(4, 10)
        Me.RadioButton柱入力.Name = "RadioButton柱入力"
        Me.RadioButton柱入力.Size = New System.Drawing.Size(24, 24)
        Me.RadioButton柱入力.TabIndex = 10
        Me.RadioButton柱入力.TabStop = True
        Me.RadioButton柱入力.Tag = "3"
        Me.ToolTip1.SetToolTip(Me.RadioButton柱入力, "柱入力")
        Me.RadioButton柱入力.UseVisualStyleBackColor = False
        '
        'RadioButton壁３入力
        '
        Me.RadioButton壁３入力.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton壁３入力.BackColor = System.Drawing.Color.Lime
        Me.RadioButton壁３入力.Image = CType(resources.GetObject("RadioButton壁３入力.Image"), System.Drawing.Image)
        Me.RadioButton壁３入力.Location = New System.Drawing.Point(4, 79)
        Me.RadioButton壁３入力.Name = "RadioButton壁３入力"
        Me.RadioButton壁３入力.Size = New System.Drawing.Size(24, 24)
        Me.RadioButton壁３入力.TabIndex = 9
        Me.RadioButton壁３入力.TabStop = True
        Me.RadioButton壁３入力.Tag = "14"
        Me.ToolTip1.SetToolTip(Me.RadioButton壁３入力, "壁３入力")
        Me.RadioButton壁３入力.UseVisualStyleBackColor = False
        '
        'RadioButton壁１入力
        '
        Me.RadioButton壁１入力.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton壁１入力.BackColor = System.Drawing.Color.Lime
        Me.RadioButton壁１入力.Image = CType(resources.GetObject("RadioButton壁１入力.Image"), System.Drawing.Image)
        Me.RadioButton壁１入力.Location = New System.Drawing.Point(4, 56)
        Me.RadioButton壁１入力.Name = "RadioButton壁１入力"
        Me.RadioButton壁１入力.Size = New System.Drawing.Size(24, 24)
        Me.RadioButton壁１入力.TabIndex = 8
        Me.RadioButton壁１入力.TabStop = True
        Me.RadioButton壁１入力.Tag = "2"
        Me.ToolTip1.SetToolTip(Me.RadioButton壁１入力, "壁１入力")
        Me.RadioButton壁１入力.UseVisualStyleBackColor = False
        '
        'RadioButton床１入力
        '
        Me.RadioButton床１入力.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton床１入力.BackColor = System.Drawing.Color.Lime
        Me.RadioButton床１入力.CheckAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.RadioButton床１入力.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.RadioButton床１入力.ForeColor = System.Drawing.SystemColors.ControlText
        Me.RadioButton床１入力.Image = CType(resources.GetObject("RadioButton床１入力.Image"), System.Drawing.Image)
        Me.RadioButton床１入力.Location = New System.Drawing.Point(4, 33)
        Me.RadioButton床１入力.Name = "RadioButton床１入力"
        Me.RadioButton床１入力.Size = New System.Drawing.Size(24, 24)
        Me.RadioButton床１入力.TabIndex = 7
        Me.RadioButton床１入力.TabStop = True
        Me.RadioButton床１入力.Tag = "1"
        Me.ToolTip1.SetToolTip(Me.RadioButton床１入力, "水平構面１入力")
        Me.RadioButton床１入力.UseVisualStyleBackColor = False
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.RadioButton境界線)
        Me.GroupBox2.Controls.Add(Me.RadioButton選択2)
        Me.GroupBox2.Controls.Add(Me.RadioButton計測)
        Me.GroupBox2.Controls.Add(Me.RadioButton三角編集)
        Me.GroupBox2.Controls.Add(Me.RadioButton片筋かい)
        Me.GroupBox2.Controls.Add(Me.Button壁表示切替)
        Me.GroupBox2.Controls.Add(Me.RadioButton制震壁)
        Me.GroupBox2.Controls.Add(Me.RadioButton横架材)
        Me.GroupBox2.Controls.Add(Me.RadioButton耐力壁)
        Me.GroupBox2.Controls.Add(Me.RadioButton準壁)
        Me.GroupBox2.Controls.Add(Me.RadioButton有開口壁掃出)
        Me.GroupBox2.Controls.Add(Me.RadioButton有開口壁窓大)
        Me.GroupBox2.Controls.Add(Me.RadioButton有開口壁窓中)
        Me.GroupBox2.Controls.Add(Me.RadioButton有開口壁小窓)
        Me.GroupBox2.Controls.Add(Me.RadioButton壁14)
        Me.GroupBox2.Controls.Add(Me.RadioButton壁13)
        Me.GroupBox2.Controls.Add(Me.RadioButton壁12)
        Me.GroupBox2.Controls.Add(Me.RadioButton壁11)
        Me.GroupBox2.Controls.Add(Me.RadioButton特殊T)
        Me.GroupBox2.Controls.Add(Me.RadioButton特殊S)
        Me.GroupBox2.Controls.Add(Me.RadioButton特殊R)
        Me.GroupBox2.Controls.Add(Me.RadioButton特殊Q)
        Me.GroupBox2.Controls.Add(Me.RadioButton特殊P)
        Me.GroupBox2.Controls.Add(Me.RadioButton特殊O)
        Me.GroupBox2.Controls.Add(Me.RadioButton特殊N)
        Me.GroupBox2.Controls.Add(Me.RadioButton特殊M)
        Me.GroupBox2.Controls.Add(Me.RadioButton特殊L)
        Me.GroupBox2.Controls.Add(Me.RadioButton特殊K)
        Me.GroupBox2.Controls.Add(Me.RadioButton特殊J)
        Me.GroupBox2.Controls.Add(Me.RadioButton特殊I)
        Me.GroupBox2.Controls.Add(Me.RadioButton特殊H)
        Me.GroupBox2.Controls.Add(Me.RadioButton特殊G)
        Me.GroupBox2.Controls.Add(Me.RadioButton特殊F)
        Me.GroupBox2.Controls.Add(Me.RadioButton特殊E)
        Me.GroupBox2.Controls.Add(Me.RadioButton特殊D)
        Me.GroupBox2.Controls.Add(Me.RadioButton特殊C)
        Me.GroupBox2.Controls.Add(Me.RadioButton特殊B)
        Me.GroupBox2.Controls.Add(Me.RadioButton特殊A)
        Me.GroupBox2.Controls.Add(Me.RadioButton筋かい)
        Me.GroupBox2.Controls.Add(Me.RadioButton数値入力)
        Me.GroupBox2.Controls.Add(Me.RadioButton基準点)
        Me.GroupBox2.Controls.Add(Me.RadioButton耐壁線)
        Me.GroupBox2.Controls.Add(Me.RadioButton火打)
        Me.GroupBox2.Controls.Add(Me.RadioButton多角入力)
        Me.GroupBox2.Controls.Add(Me.RadioButton多角入力4)
        Me.GroupBox2.Controls.Add(Me.RadioButton内壁ライン)
        Me.GroupBox2.Controls.Add(Me.RadioButton外壁ライン)
        Me.GroupBox2.Controls.Add(Me.RadioButton多角入力3)
        Me.GroupBox2.Controls.Add(Me.RadioButton多角入力2)
        Me.GroupBox2.Controls.Add(Me.RadioButton出隅柱)
        Me.GroupBox2.Controls.Add(Me.RadioButton多角入力1)
        Me.GroupBox2.Controls.Add(Me.RadioButton通し柱)
        Me.GroupBox2.Controls.Add(Me.RadioButtonＹ方向)
        Me.GroupBox2.Controls.Add(Me.RadioButtonＸ方向)
        Me.GroupBox2.Controls.Add(Me.RadioButton梁配置)
        Me.GroupBox2.Controls.Add(Me.RadioButton単柱)
        Me.GroupBox2.Controls.Add(Me.RadioButton平行複写)
        Me.GroupBox2.Controls.Add(Me.RadioButton壁10)
        Me.GroupBox2.Controls.Add(Me.RadioButton壁09)
        Me.GroupBox2.Controls.Add(Me.RadioButton壁08)
        Me.GroupBox2.Controls.Add(Me.RadioButton壁07)
        Me.GroupBox2.Controls.Add(Me.RadioButton壁06)
        Me.GroupBox2.Controls.Add(Me.RadioButton壁05)
        Me.GroupBox2.Controls.Add(Me.RadioButton壁04)
        Me.GroupBox2.Controls.Add(Me.RadioButton壁03)
        Me.GroupBox2.Controls.Add(Me.RadioButton壁02)
        Me.GroupBox2.Controls.Add(Me.RadioButton壁01)
        Me.GroupBox2.Controls.Add(Me.RadioButton三角床)
        Me.GroupBox2.Controls.Add(Me.RadioButton複写)
        Me.GroupBox2.Controls.Add(Me.RadioButton選択)
        Me.GroupBox2.Controls.Add(Me.RadioButton移動)
        Me.GroupBox2.Controls.Add(Me.RadioButton四角床)
        Me.GroupBox2.Controls.Add(Me.RadioButtonエリア削除)
        Me.GroupBox2.Controls.Add(Me.RadioButton単線削除)
        Me.GroupBox2.Controls.Add(Me.RadioButton補助線)
        Me.GroupBox2.Location = New System.Drawing.Point(76, 93)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(100, 451)
        Me.GroupBox2.TabIndex = 5
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Visible = False
        '
        'RadioButton境界線
        '
        Me.RadioButton境界線.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton境界線.BackColor = System.Drawing.Color.Lime
        Me.RadioButton境界線.Image = CType(resources.GetObject("RadioButton境界線.Image"), System.Drawing.Image)
        Me.RadioButton境界線.Location = New System.Drawing.Point(73, 424)
        Me.RadioButton境界線.Name = "RadioButton境界線"
        Me.RadioButton境界線.Size = New System.Drawing.Size(24, 24)
        Me.RadioButton境界線.TabIndex = 104
        Me.RadioButton境界線.TabStop = True
        Me.RadioButton境界線.Tag = "300"
        Me.ToolTip1.SetToolTip(Me.RadioButton境界線, "任意の表示座標範囲（赤枠）を示し、" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "「編集」「表示座標範囲外DATA削除」" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "で削除可能" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "枠線は、「編集」「表示座標範囲線削除」" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "で削除可能")
        Me.RadioButton境界線.UseVisualStyleBackColor = False
        '
        'RadioButton選択2
        '
        Me.RadioButton選択2.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton選択2.BackColor = System.Drawing.Color.Lime
        Me.RadioButton選択2.Image = CType(resources.GetObject("RadioButton選択2.Image"), System.Drawing.Image)
        Me.RadioButton選択2.Location = New System.Drawing.Point(50, 424)
        Me.RadioButton選択2.Name = "RadioButton選択2"
        Me.RadioButton選択2.Size = New System.Drawing.Size(24, 24)
        Me.RadioButton選択2.TabIndex = 96
        Me.RadioButton選択2.TabStop = True
        Me.RadioButton選択2.Tag = "112"
        Me.ToolTip1.SetToolTip(Me.RadioButton選択2, "複数選択")
        Me.RadioButton選択2.UseVisualStyleBackColor = False
        '
        'RadioButton計測
        '
        Me.RadioButton計測.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton計測.BackColor = System.Drawing.Color.Lime
        Me.RadioButton計測.Image = CType(resources.GetObject("RadioButton計測.Image"), System.Drawing.Image)
        Me.RadioButton計測.Location = New System.Drawing.Point(73, 401)
        Me.RadioButton計測.Name = "RadioButton計測"
        Me.RadioButton計測.Size = New System.Drawing.Size(24, 24)
        Me.RadioButton計測.TabIndex = 92
        Me.RadioButton計測.TabStop = True
        Me.RadioButton計測.Tag = "111"
        Me.ToolTip1.SetToolTip(Me.RadioButton計測, "計測")
        Me.RadioButton計測.UseVisualStyleBackColor = False
        '
        'RadioButton三角編集
        '
        Me.RadioButton三角編集.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton三角編集.BackColor = System.Drawing.Color.Lime
        Me.RadioButton三角編集.Image = CType(resources.GetObject("RadioButton三角編集.Image"), System.Drawing.Image)
        Me.RadioButton三角編集.Location = New System.Drawing.Point(50, 401)
        Me.RadioButton三角編集.Name = "RadioButton三角編集"
        Me.RadioButton三角編集.Size = New System.Drawing.Size(24, 24)
        Me.RadioButton三角編集.TabIndex = 91
        Me.RadioButton三角編集.TabStop = True
        Me.RadioButton三角編集.Tag = "110"
        Me.ToolTip1.SetToolTip(Me.RadioButton三角編集, "三角床・補助線編集")
        Me.RadioButton三角編集.UseVisualStyleBackColor = False
        '
        'RadioButton片筋かい
        '
        Me.RadioButton片筋かい.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton片筋かい.BackColor = System.Drawing.Color.Lime
        Me.RadioButton片筋かい.Image = CType(resources.GetObject("RadioButton片筋かい.Image"), System.Drawing.Image)
        Me.RadioButton片筋かい.Location = New System.Drawing.Point(4, 424)
        Me.RadioButton片筋かい.Name = "RadioButton片筋かい"
        Me.RadioButton片筋かい.Size = New System.Drawing.Size(24, 24)
        Me.RadioButton片筋かい.TabIndex = 90
        Me.RadioButton片筋かい.TabStop = True
        Me.RadioButton片筋かい.Tag = "69"
        Me.ToolTip1.SetToolTip(Me.RadioButton片筋かい, "片筋かい")
        Me.RadioButton片筋かい.UseVisualStyleBackColor = False
        '
        'Button壁表示切替
        '
        Me.Button壁表示切替.Location = New System.Drawing.Point(50, 378)
        Me.Button壁表示切替.Name = "Button壁表示切替"
        Me.Button壁表示切替.Size = New System.Drawing.Size(47, 15)
        Me.Button壁表示切替.TabIndex = 89
        Me.Button壁表示切替.UseVisualStyleBackColor = True
        '
        'RadioButton制震壁
        '
        Me.RadioButton制震壁.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton制震壁.BackColor = System.Drawing.Color.Lime
        Me.RadioButton制震壁.Image = CType(resources.GetObject("RadioButton制震壁.Image"), System.Drawing.Image)
        Me.RadioButton制震壁.Location = New System.Drawing.Point(73, 355)
        Me.RadioButton制震壁.Name = "RadioButton制震壁"
        Me.RadioButton制震壁.Size = New System.Drawing.Size(24, 24)
        Me.RadioButton制震壁.TabIndex = 88
        Me.RadioButton制震壁.TabStop = True
        Me.RadioButton制震壁.Tag = "48"
        Me.ToolTip1.SetToolTip(Me.RadioButton制震壁, "制振金具")
        Me.RadioButton制震壁.UseVisualStyleBackColor = False
        '
        'RadioButton横架材
        '
        Me.RadioButton横架材.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton横架材.BackColor = System.Drawing.Color.Lime
        Me.RadioButton横架材.Image = CType(resources.GetObject("RadioButton横架材.Image"), System.Drawing.Image)
        Me.RadioButton横架材.Location = New System.Drawing.Point(50, 355)
        Me.RadioButton横架材.Name = "RadioButton横架材"
        Me.RadioButton横架材.Size = New System.Drawing.Size(24, 24)
        Me.RadioButton横架材.TabIndex = 87
        Me.RadioButton横架材.TabStop = True
        Me.RadioButton横架材.Tag = "37"
        Me.ToolTip1.SetToolTip(Me.RadioButton横架材, "横架材")
        Me.RadioButton横架材.UseVisualStyleBackColor = False
        '
        'RadioButton耐力壁
        '
        Me.RadioButton耐力壁.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton耐力壁.BackColor = System.Drawing.Color.Lime
        Me.RadioButton耐力壁.Image = CType(resources.GetObject("RadioButton耐力壁.Image"), System.Drawing.Image)
        Me.RadioButton耐力壁.Location = New System.Drawing.Point(73, 332)
        Me.RadioButton耐力壁.Name = "RadioButton耐力壁"
        Me.RadioButton耐力壁.Size = New System.Drawing.Size(24, 24)
        Me.RadioButton耐力壁.TabIndex = 86
        Me.RadioButton耐力壁.TabStop = True
        Me.RadioButton耐力壁.Tag = "47"
        Me.ToolTip1.SetToolTip(Me.RadioButton耐力壁, "耐力壁")
        Me.RadioButton耐力壁.UseVisualStyleBackColor = False
        '
        'RadioButton準壁
        '
        Me.RadioButton準壁.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton準壁.BackColor = System.Drawing.Color.Lime
        Me.RadioButton準壁.Image = CType(resources.GetObject("RadioButton準壁.Image"), System.Drawing.Image)
        Me.RadioButton準壁.Location = New System.Drawing.Point(50, 332)
        Me.RadioButton準壁.Name = "RadioButton準壁"
        Me.RadioButton準壁.Size = New System.Drawing.Size(24, 24)
        Me.RadioButton準壁.TabIndex = 85
        Me.RadioButton準壁.TabStop = True
        Me.RadioButton準壁.Tag = "46"
        Me.ToolTip1.SetToolTip(Me.RadioButton準壁, "準耐力壁")
        Me.RadioButton準壁.UseVisualStyleBackColor = False
        '
        'RadioButton有開口壁掃出
        '
        Me.RadioButton有開口壁掃出.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton有開口壁掃出.BackColor = System.Drawing.Color.Lime
        Me.RadioButton有開口壁掃出.Image = CType(resources.GetObject("RadioButton有開口壁掃出.Image"), System.Drawing.Image)
        Me.RadioButton有開口壁掃出.Location = New System.Drawing.Point(73, 308)
        Me.RadioButton有開口壁掃出.Name = "RadioButton有開口壁掃出"
        Me.RadioButton有開口壁掃出.Size = New System.Drawing.Size(24, 24)
        Me.RadioButton有開口壁掃出.TabIndex = 84
        Me.RadioButton有開口壁掃出.TabStop = True
        Me.RadioButton有開口壁掃出.Tag = "45"
        Me.ToolTip1.SetToolTip(Me.RadioButton有開口壁掃出, "有開口壁掃出")
        Me.RadioButton有開口壁掃出.UseVisualStyleBackColor = False
        '
        'RadioButton有開口壁窓大
        '
        Me.RadioButton有開口壁窓大.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton有開口壁窓大.BackColor = System.Drawing.Color.Lime
        Me.RadioButton有開口壁窓大.Image = CType(resources.GetObject("RadioButton有開口壁窓大.Image"), System.Drawing.Image)
        Me.RadioButton有開口壁窓大.Location = New System.Drawing.Point(50, 308)
        Me.RadioButton有開口壁窓大.Name = "RadioButton有開口壁窓大"
        Me.RadioButton有開口壁窓大.Size = New System.Drawing.Size(24, 24)
        Me.RadioButton有開口壁窓大.TabIndex = 83
        Me.RadioButton有開口壁窓大.TabStop = True
        Me.RadioButton有開口壁窓大.Tag = "44"
        Me.ToolTip1.SetToolTip(Me.RadioButton有開口壁窓大, "有開口壁窓大")
        Me.RadioButton有開口壁窓大.UseVisualStyleBackColor = False
        '
        'RadioButton有開口壁窓中
        '
        Me.RadioButton有開口壁窓中.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton有開口壁窓中.BackColor = System.Drawing.Color.Lime
        Me.RadioButton有開口壁窓中.Image = CType(resources.GetObject("RadioButton有開口壁窓中.Image"), System.Drawing.Image)
        Me.RadioButton有開口壁窓中.Location = New System.Drawing.Point(73, 286)
        Me.RadioButton有開口壁窓中.Name = "RadioButton有開口壁窓中"
        Me.RadioButton有開口壁窓中.Size = New System.Drawing.Size(24, 24)
        Me.RadioButton有開口壁窓中.TabIndex = 82
        Me.RadioButton有開口壁窓中.TabStop = True
        Me.RadioButton有開口壁窓中.Tag = "43"
        Me.ToolTip1.SetToolTip(Me.RadioButton有開口壁窓中, "有開口壁窓中")
        Me.RadioButton有開口壁窓中.UseVisualStyleBackColor = False
        '
        'RadioButton有開口壁小窓
        '
        Me.RadioButton有開口壁小窓.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton有開口壁小窓.BackColor = System.Drawing.Color.Lime
        Me.RadioButton有開口壁小窓.Image = CType(resources.GetObject("RadioButton有開口壁小窓.Image"), System.Drawing.Image)
        Me.RadioButton有開口壁小窓.Location = New System.Drawing.Point(50, 286)
        Me.RadioButton有開口壁小窓.Name = "RadioButton有開口壁小窓"
        Me.RadioButton有開口壁小窓.Size = New System.Drawing.Size(24, 24)
        Me.RadioButton有開口壁小窓.TabIndex = 81
        Me.RadioButton有開口壁小窓.TabStop = True
        Me.RadioButton有開口壁小窓.Tag = "42"
        Me.ToolTip1.SetToolTip(Me.RadioButton有開口壁小窓, "有開口壁小窓")
        Me.RadioButton有開口壁小窓.UseVisualStyleBackColor = False
        '
        'RadioButton壁14
        '
        Me.RadioButton壁14.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton壁14.BackColor = System.Drawing.Color.Lime
        Me.RadioButton壁14.Image = CType(resources.GetObject("RadioButton壁14.Image"), System.Drawing.Image)
        Me.RadioButton壁14.Location = New System.Drawing.Point(73, 263)
        Me.RadioButton壁14.Name = "RadioButton壁14"
        Me.RadioButton壁14.Size = New System.Drawing.Size(24, 24)
        Me.RadioButton壁14.TabIndex = 80
        Me.RadioButton壁14.TabStop = True
        Me.RadioButton壁14.Tag = "41"
        Me.ToolTip1.SetToolTip(Me.RadioButton壁14, "特殊壁S")
        Me.RadioButton壁14.UseVisualStyleBackColor = False
        '
        'RadioButton壁13
        '
        Me.RadioButton壁13.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton壁13.BackColor = System.Drawing.Color.Lime
        Me.RadioButton壁13.Image = CType(resources.GetObject("RadioButton壁13.Image"), System.Drawing.Image)
        Me.RadioButton壁13.Location = New System.Drawing.Point(50, 263)
        Me.RadioButton壁13.Name = "RadioButton壁13"
        Me.RadioButton壁13.Size = New System.Drawing.Size(24, 24)
        Me.RadioButton壁13.TabIndex = 79
        Me.RadioButton壁13.TabStop = True
        Me.RadioButton壁13.Tag = "40"
        Me.ToolTip1.SetToolTip(Me.RadioButton壁13, "特殊壁S")
        Me.RadioButton壁13.UseVisualStyleBackColor = False
        '
        'RadioButton壁12
        '
        Me.RadioButton壁12.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton壁12.BackColor = System.Drawing.Color.Lime
        Me.RadioButton壁12.Image = CType(resources.GetObject("RadioButton壁12.Image"), System.Drawing.Image)
        Me.RadioButton壁12.Location = New System.Drawing.Point(73, 240)
        Me.RadioButton壁12.Name = "RadioButton壁12"
        Me.RadioButton壁12.Size = New System.Drawing.Size(24, 24)
        Me.RadioButton壁12.TabIndex = 78
        Me.RadioButton壁12.TabStop = True
        Me.RadioButton壁12.Tag = "39"
        Me.ToolTip1.SetToolTip(Me.RadioButton壁12, "特殊壁S")
        Me.RadioButton壁12.UseVisualStyleBackColor = False
        '
        'RadioButton壁11
        '
        Me.RadioButton壁11.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton壁11.BackColor = System.Drawing.Color.Lime
        Me.RadioButton壁11.Image = CType(resources.GetObject("RadioButton壁11.Image"), System.Drawing.Image)
        Me.RadioButton壁11.Location = New System.Drawing.Point(50, 240)
        Me.RadioButton壁11.Name = "RadioButton壁11"
        Me.RadioButton壁11.Size = New System.Drawing.Size(24, 24)
        Me.RadioButton壁11.TabIndex = 77
        Me.RadioButton壁11.TabStop = True
        Me.RadioButton壁11.Tag = "38"
        Me.ToolTip1.SetToolTip(Me.RadioButton壁11, "特殊壁S")
        Me.RadioButton壁11.UseVisualStyleBackColor = False
        '
        'RadioButton特殊T
        '
        Me.RadioButton特殊T.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton特殊T.BackColor = System.Drawing.Color.Lime
        Me.RadioButton特殊T.Image = CType(resources.GetObject("RadioButton特殊T.Image"), System.Drawing.Image)
        Me.RadioButton特殊T.Location = New System.Drawing.Point(73, 217)
        Me.RadioButton特殊T.Name = "RadioButton特殊T"
        Me.RadioButton特殊T.Size = New System.Drawing.Size(24, 24)
        Me.RadioButton特殊T.TabIndex = 75
        Me.RadioButton特殊T.TabStop = True
        Me.RadioButton特殊T.Tag = "68"
        Me.ToolTip1.SetToolTip(Me.RadioButton特殊T, "特殊壁T")
        Me.RadioButton特殊T.UseVisualStyleBackColor = False
        '
        'RadioButton特殊S
        '
        Me.RadioButton特殊S.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton特殊S.BackColor = System.Drawing.Color.Lime
        Me.RadioButton特殊S.Image = CType(resources.GetObject("RadioButton特殊S.Image"), System.Drawing.Image)
        Me.RadioButton特殊S.Location = New System.Drawing.Point(50, 217)
        Me.RadioButton特殊S.Name = "RadioButton特殊S"
        Me.RadioButton特殊S.Size = New System.Drawing.Size(24, 24)
        Me.RadioButton特殊S.TabIndex = 74
        Me.RadioButton特殊S.TabStop = True
        Me.RadioButton特殊S.Tag = "67"
        Me.ToolTip1.SetToolTip(Me.RadioButton特殊S, "特殊壁S")
        Me.RadioButton特殊S.UseVisualStyleBackColor = False
        '
        'RadioButton特殊R
        '
        Me.RadioButton特殊R.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton特殊R.BackColor = System.Drawing.Color.Lime
        Me.RadioButton特殊R.Image = CType(resources.GetObject("RadioButton特殊R.Image"), System.Drawing.Image)
        Me.RadioButton特殊R.Location = New System.Drawing.Point(73, 194)
        Me.RadioButton特殊R.Name = "RadioButton特殊R"
        Me.RadioButton特殊R.Size = New System.Drawing.Size(24, 24)
        Me.RadioButton特殊R.TabIndex = 73
        Me.RadioButton特殊R.TabStop = True
        Me.RadioButton特殊R.Tag = "66"
        Me.ToolTip1.SetToolTip(Me.RadioButton特殊R, "特殊壁R")
        Me.RadioButton特殊R.UseVisualStyleBackColor = False
        '
        'RadioButton特殊Q
        '
        Me.RadioButton特殊Q.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton特殊Q.BackColor = System.Drawing.Color.Lime
        Me.RadioButton特殊Q.Image = CType(resources.GetObject("RadioButton特殊Q.Image"), System.Drawing.Image)
        Me.RadioButton特殊Q.Location = New System.Drawing.Point(50, 194)
        Me.RadioButton特殊Q.Name = "RadioButton特殊Q"
        Me.RadioButton特殊Q.Size = New System.Drawing.Size(24, 24)
        Me.RadioButton特殊Q.TabIndex = 72
        Me.RadioButton特殊Q.TabStop = True
        Me.RadioButton特殊Q.Tag = "65"
        Me.ToolTip1.SetToolTip(Me.RadioButton特殊Q, "特殊壁Q")
        Me.RadioButton特殊Q.UseVisualStyleBackColor = False
        '
        'RadioButton特殊P
        '
        Me.RadioButton特殊P.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton特殊P.BackColor = System.Drawing.Color.Lime
        Me.RadioButton特殊P.Image = CType(resources.GetObject("RadioButton特殊P.Image"), System.Drawing.Image)
        Me.RadioButton特殊P.Location = New System.Drawing.Point(73, 171)
        Me.RadioButton特殊P.Name = "RadioButton特殊P"
        Me.RadioButton特殊P.Size = New System.Drawing.Size(24, 24)
        Me.RadioButton特殊P.TabIndex = 71
        Me.RadioButton特殊P.TabStop = True
        Me.RadioButton特殊P.Tag = "64"
        Me.ToolTip1.SetToolTip(Me.RadioButton特殊P, "特殊壁P")
        Me.RadioButton特殊P.UseVisualStyleBackColor = False
        '
        'RadioButton特殊O
        '
        Me.RadioButton特殊O.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton特殊O.BackColor = System.Drawing.Color.Lime
        Me.RadioButton特殊O.Image = CType(resources.GetObject("RadioButton特殊O.Image"), System.Drawing.Image)
        Me.RadioButton特殊O.Location = New System.Drawing.Point(50, 171)
        Me.RadioButton特殊O.Name = "RadioButton特殊O"
        Me.RadioButton特殊O.Size = New System.Drawing.Size(24, 24)
        Me.RadioButton特殊O.TabIndex = 70
        Me.RadioButton特殊O.TabStop = True
        Me.RadioButton特殊O.Tag = "63"
        Me.ToolTip1.SetToolTip(Me.RadioButton特殊O, "特殊壁O")
        Me.RadioButton特殊O.UseVisualStyleBackColor = False
        '
        'RadioButton特殊N
        '
        Me.RadioButton特殊N.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton特殊N.BackColor = System.Drawing.Color.Lime
        Me.RadioButton特殊N.Image = CType(resources.GetObject("RadioButton特殊N.Image"), System.Drawing.Image)
        Me.RadioButton特殊N.Location = New System.Drawing.Point(73, 148)
        Me.RadioButton特殊N.Name = "RadioButton特殊N"
        Me.RadioButton特殊N.Size = New System.Drawing.Size(24, 24)
        Me.RadioButton特殊N.TabIndex = 69
        Me.RadioButton特殊N.TabStop = True
        Me.RadioButton特殊N.Tag = "62"
        Me.ToolTip1.SetToolTip(Me.RadioButton特殊N, "特殊壁N")
        Me.RadioButton特殊N.UseVisualStyleBackColor = False
        '
        'RadioButton特殊M
        '
        Me.RadioButton特殊M.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton特殊M.BackColor = System.Drawing.Color.Lime
        Me.RadioButton特殊M.Image = CType(resources.GetObject("RadioButton特殊M.Image"), System.Drawing.Image)
        Me.RadioButton特殊M.Location = New System.Drawing.Point(50, 148)
        Me.RadioButton特殊M.Name = "RadioButton特殊M"
        Me.RadioButton特殊M.Size = New System.Drawing.Size(24, 24)
        Me.RadioButton特殊M.TabIndex = 68
        Me.RadioButton特殊M.TabStop = True
        Me.RadioButton特殊M.Tag = "61"
        Me.ToolTip1.SetToolTip(Me.RadioButton特殊M, "特殊壁M")
        Me.RadioButton特殊M.UseVisualStyleBackColor = False
        '
        'RadioButton特殊L
        '
        Me.RadioButton特殊L.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton特殊L.BackColor = System.Drawing.Color.Lime
        Me.RadioButton特殊L.Image = CType(resources.GetObject("RadioButton特殊L.Image"), System.Drawing.Image)
        Me.RadioButton特殊L.Location = New System.Drawing.Point(73, 125)
        Me.RadioButton特殊L.Name = "RadioButton特殊L"
        Me.RadioButton特殊L.Size = New System.Drawing.Size(24, 24)
        Me.RadioButton特殊L.TabIndex = 67
        Me.RadioButton特殊L.TabStop = True
        Me.RadioButton特殊L.Tag = "60"
        Me.ToolTip1.SetToolTip(Me.RadioButton特殊L, "特殊壁L")
        Me.RadioButton特殊L.UseVisualStyleBackColor = False
        '
        'RadioButton特殊K
        '
        Me.RadioButton特殊K.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton特殊K.BackColor = System.Drawing.Color.Lime
        Me.RadioButton特殊K.Image = CType(resources.GetObject("RadioButton特殊K.Image"), System.Drawing.Image)
        Me.RadioButton特殊K.Location = New System.Drawing.Point(50, 125)
        Me.RadioButton特殊K.Name = "RadioButton特殊K"
        Me.RadioButton特殊K.Size = New System.Drawing.Size(24, 24)
        Me.RadioButton特殊K.TabIndex = 66
        Me.RadioButton特殊K.TabStop = True
        Me.RadioButton特殊K.Tag = "59"
        Me.ToolTip1.SetToolTip(Me.RadioButton特殊K, "特殊壁K")
        Me.RadioButton特殊K.UseVisualStyleBackColor = False
        '
        'RadioButton特殊J
        '
        Me.RadioButton特殊J.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton特殊J.BackColor = System.Drawing.Color.Lime
        Me.RadioButton特殊J.Image = CType(resources.GetObject("RadioButton特殊J.Image"), System.Drawing.Image)
        Me.RadioButton特殊J.Location = New System.Drawing.Point(73, 102)
        Me.RadioButton特殊J.Name = "RadioButton特殊J"
        Me.RadioButton特殊J.Size = New System.Drawing.Size(24, 24)
        Me.RadioButton特殊J.TabIndex = 65
        Me.RadioButton特殊J.TabStop = True
        Me.RadioButton特殊J.Tag = "58"
        Me.ToolTip1.SetToolTip(Me.RadioButton特殊J, "特殊壁J")
        Me.RadioButton特殊J.UseVisualStyleBackColor = False
        '
        'RadioButton特殊I
        '
        Me.RadioButton特殊I.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton特殊I.BackColor = System.Drawing.Color.Lime
        Me.RadioButton特殊I.Image = CType(resources.GetObject("RadioButton特殊I.Image"), System.Drawing.Image)
        Me.RadioButton特殊I.Location = New System.Drawing.Point(50, 102)
        Me.RadioButton特殊I.Name = "RadioButton特殊I"
        Me.RadioButton特殊I.Size = New System.Drawing.Size(24, 24)
        Me.RadioButton特殊I.TabIndex = 64
        Me.RadioButton特殊I.TabStop = True
        Me.RadioButton特殊I.Tag = "57"
        Me.ToolTip1.SetToolTip(Me.RadioButton特殊I, "特殊壁I")
        Me.RadioButton特殊I.UseVisualStyleBackColor = False
        '
        'RadioButton特殊H
        '
        Me.RadioButton特殊H.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton特殊H.BackColor = System.Drawing.Color.Lime
        Me.RadioButton特殊H.Image = CType(resources.GetObject("RadioButton特殊H.Image"), System.Drawing.Image)
        Me.RadioButton特殊H.Location = New System.Drawing.Point(73, 79)
        Me.RadioButton特殊H.Name = "RadioButton特殊H"
        Me.RadioButton特殊H.Size = New System.Drawing.Size(24, 24)
        Me.RadioButton特殊H.TabIndex = 63
        Me.RadioButton特殊H.TabStop = True
        Me.RadioButton特殊H.Tag = "56"
        Me.ToolTip1.SetToolTip(Me.RadioButton特殊H, "特殊壁H")
        Me.RadioButton特殊H.UseVisualStyleBackColor = False
        '
        'RadioButton特殊G
        '
        Me.RadioButton特殊G.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton特殊G.BackColor = System.Drawing.Color.Lime
        Me.RadioButton特殊G.Image = CType(resources.GetObject("RadioButton特殊G.Image"), System.Drawing.Image)
        Me.RadioButton特殊G.Location = New System.Drawing.Point(50, 79)
        Me.RadioButton特殊G.Name = "RadioButton特殊G"
        Me.RadioButton特殊G.Size = New System.Drawing.Size(24, 24)
        Me.RadioButton特殊G.TabIndex = 62
        Me.RadioButton特殊G.TabStop = True
        Me.RadioButton特殊G.Tag = "55"
        Me.ToolTip1.SetToolTip(Me.RadioButton特殊G, "特殊壁G")
        Me.RadioButton特殊G.UseVisualStyleBackColor = False
        '
        'RadioButton特殊F
        '
        Me.RadioButton特殊F.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton特殊F.BackColor = System.Drawing.Color.Lime
        Me.RadioButton特殊F.Image = CType(resources.GetObject("RadioButton特殊F.Image"), System.Drawing.Image)
        Me.RadioButton特殊F.Location = New System.Drawing.Point(73, 57)
        Me.RadioButton特殊F.Name = "RadioButton特殊F"
        Me.RadioButton特殊F.Size = New System.Drawing.Size(24, 24)
        Me.RadioButton特殊F.TabIndex = 61
        Me.RadioButton特殊F.TabStop = True
        Me.RadioButton特殊F.Tag = "54"
        Me.ToolTip1.SetToolTip(Me.RadioButton特殊F, "特殊壁F")
        Me.RadioButton特殊F.UseVisualStyleBackColor = False
        '
        'RadioButton特殊E
        '
        Me.RadioButton特殊E.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton特殊E.BackColor = System.Drawing.Color.Lime
        Me.RadioButton特殊E.Image = CType(resources.GetObject("RadioButton特殊E.Image"), System.Drawing.Image)
        Me.RadioButton特殊E.Location = New System.Drawing.Point(50, 56)
        Me.RadioButton特殊E.Name = "RadioButton特殊E"
        Me.RadioButton特殊E.Size = New System.Drawing.Size(24, 24)
        Me.RadioButton特殊E.TabIndex = 60
        Me.RadioButton特殊E.TabStop = True
        Me.RadioButton特殊E.Tag = "53"
        Me.ToolTip1.SetToolTip(Me.RadioButton特殊E, "特殊壁E")
        Me.RadioButton特殊E.UseVisualStyleBackColor = False
        '
        'RadioButton特殊D
        '
        Me.RadioButton特殊D.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton特殊D.BackColor = System.Drawing.Color.Lime
        Me.RadioButton特殊D.Image = CType(resources.GetObject("RadioButton特殊D.Image"), System.Drawing.Image)
        Me.RadioButton特殊D.Location = New System.Drawing.Point(73, 33)
        Me.RadioButton特殊D.Name = "RadioButton特殊D"
        Me.RadioButton特殊D.Size = New System.Drawing.Size(24, 24)
        Me.RadioButton特殊D.TabIndex = 59
        Me.RadioButton特殊D.TabStop = True
        Me.RadioButton特殊D.Tag = "52"
        Me.ToolTip1.SetToolTip(Me.RadioButton特殊D, "特殊壁D")
        Me.RadioButton特殊D.UseVisualStyleBackColor = False
        '
        'RadioButton特殊C
        '
        Me.RadioButton特殊C.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton特殊C.BackColor = System.Drawing.Color.Lime
        Me.RadioButton特殊C.Image = CType(resources.GetObject("RadioButton特殊C.Image"), System.Drawing.Image)
        Me.RadioButton特殊C.Location = New System.Drawing.Point(50, 33)
        Me.RadioButton特殊C.Name = "RadioButton特殊C"
        Me.RadioButton特殊C.Size = New System.Drawing.Size(24, 24)
        Me.RadioButton特殊C.TabIndex = 58
        Me.RadioButton特殊C.TabStop = True
        Me.RadioButton特殊C.Tag = "51"
        Me.ToolTip1.SetToolTip(Me.RadioButton特殊C, "特殊壁C")
        Me.RadioButton特殊C.UseVisualStyleBackColor = False
        '
        'RadioButton特殊B
        '
        Me.RadioButton特殊B.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton特殊B.BackColor = System.Drawing.Color.Lime
        Me.RadioButton特殊B.Image = CType(resources.GetObject("RadioButton特殊B.Image"), System.Drawing.Image)
        Me.RadioButton特殊B.Location = New System.Drawing.Point(73, 10)
        Me.RadioButton特殊B.Name = "RadioButton特殊B"
        Me.RadioButton特殊B.Size = New System.Drawing.Size(24, 24)
        Me.RadioButton特殊B.TabIndex = 57
        Me.RadioButton特殊B.TabStop = True
        Me.RadioButton特殊B.Tag = "50"
        Me.ToolTip1.SetToolTip(Me.RadioButton特殊B, "特殊壁B")
        Me.RadioButton特殊B.UseVisualStyleBackColor = False
        '
        'RadioButton特殊A
        '
        Me.RadioButton特殊A.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton特殊A.BackColor = System.Drawing.Color.Lime
        Me.RadioButton特殊A.Image = CType(resources.GetObject("RadioButton特殊A.Image"), System.Drawing.Image)
        Me.RadioButton特殊A.Location = New System.Drawing.Point(50, 10)
        Me.RadioButton特殊A.Name = "RadioButton特殊A"
        Me.RadioButton特殊A.Size = New System.Drawing.Size(24, 24)
        Me.RadioButton特殊A.TabIndex = 56
        Me.RadioButton特殊A.TabStop = True
        Me.RadioButton特殊A.Tag = "49"
        Me.ToolTip1.SetToolTip(Me.RadioButton特殊A, "特殊壁A")
        Me.RadioButton特殊A.UseVisualStyleBackColor = False
        '
        'RadioButton筋かい
        '
        Me.RadioButton筋かい.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton筋かい.BackColor = System.Drawing.Color.Lime
        Me.RadioButton筋かい.Image = CType(resources.GetObject("RadioButton筋かい.Image"), System.Drawing.Image)
        Me.RadioButton筋かい.Location = New System.Drawing.Point(27, 424)
        Me.RadioButton筋かい.Name = "RadioButton筋かい"
        Me.RadioButton筋かい.Size = New System.Drawing.Size(24, 24)
        Me.RadioButton筋かい.TabIndex = 55
        Me.RadioButton筋かい.TabStop = True
        Me.RadioButton筋かい.Tag = "36"
        Me.ToolTip1.SetToolTip(Me.RadioButton筋かい, "たすき掛け筋かい")
        Me.RadioButton筋かい.UseVisualStyleBackColor = False

    End Sub

End Class
