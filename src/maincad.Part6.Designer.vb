Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart6()
        '
        'Buttonデフォルト階高読込
        '
        Me.Buttonデフォルト階高読込.Text = "Df階高読込"
        Me.Buttonデフォルト階高読込.UseVisualStyleBackColor = True
        '
        'Text３階高
        '
        Me.Text３階高.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text３階高.Location = New System.Drawing.Point(229, 17)
        Me.Text３階高.Name = "Text３階高"
        Me.Text３階高.Size = New System.Drawing.Size(55, 19)
        Me.Text３階高.TabIndex = 36
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(199, 20)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(29, 12)
        Me.Label4.TabIndex = 35
        Me.Label4.Text = "３階"
        '
        'Text２階高
        '
        Me.Text２階高.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text２階高.Location = New System.Drawing.Point(136, 17)
        Me.Text２階高.Name = "Text２階高"
        Me.Text２階高.Size = New System.Drawing.Size(55, 19)
        Me.Text２階高.TabIndex = 34
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(106, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(29, 12)
        Me.Label1.TabIndex = 32
        Me.Label1.Text = "２階"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(13, 20)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(29, 12)
        Me.Label2.TabIndex = 31
        Me.Label2.Text = "１階"
        '
        'Text１階高
        '
        Me.Text１階高.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text１階高.Location = New System.Drawing.Point(43, 17)
        Me.Text１階高.Name = "Text１階高"
        Me.Text１階高.Size = New System.Drawing.Size(55, 19)
        Me.Text１階高.TabIndex = 9
        '
        'GroupBox15
        '
        Me.GroupBox15.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox15.Controls.Add(Me.Text所在地)
        Me.GroupBox15.Controls.Add(Me.Label7)
        Me.GroupBox15.Controls.Add(Me.Label6)
        Me.GroupBox15.Controls.Add(Me.Text建物名称)
        Me.GroupBox15.Location = New System.Drawing.Point(6, 6)
        Me.GroupBox15.Name = "GroupBox15"
        Me.GroupBox15.Size = New System.Drawing.Size(400, 73)
        Me.GroupBox15.TabIndex = 30
        Me.GroupBox15.TabStop = False
        Me.GroupBox15.Text = "建物"
        '
        'Text所在地
        '
        Me.Text所在地.Location = New System.Drawing.Point(72, 45)
        Me.Text所在地.Name = "Text所在地"
        Me.Text所在地.Size = New System.Drawing.Size(318, 19)
        Me.Text所在地.TabIndex = 3
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(13, 48)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(41, 12)
        Me.Label7.TabIndex = 2
        Me.Label7.Text = "所在地"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(13, 20)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(53, 12)
        Me.Label6.TabIndex = 0
        Me.Label6.Text = "建物名称"
        '
        'Text建物名称
        '
        Me.Text建物名称.Location = New System.Drawing.Point(72, 17)
        Me.Text建物名称.Name = "Text建物名称"
        Me.Text建物名称.Size = New System.Drawing.Size(318, 19)
        Me.Text建物名称.TabIndex = 1
        '
        'GroupBox18
        '
        Me.GroupBox18.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox18.Controls.Add(Me.Text柱間寸法)
        Me.GroupBox18.Controls.Add(Me.Label13)
        Me.GroupBox18.Location = New System.Drawing.Point(6, 85)
        Me.GroupBox18.Name = "GroupBox18"
        Me.GroupBox18.Size = New System.Drawing.Size(400, 45)
        Me.GroupBox18.TabIndex = 31
        Me.GroupBox18.TabStop = False
        Me.GroupBox18.Text = "グリッド  (mm)"
        '
        'Text柱間寸法
        '
        Me.Text柱間寸法.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text柱間寸法.Location = New System.Drawing.Point(72, 17)
        Me.Text柱間寸法.Name = "Text柱間寸法"
        Me.Text柱間寸法.Size = New System.Drawing.Size(55, 19)
        Me.Text柱間寸法.TabIndex = 1
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(13, 20)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(53, 12)
        Me.Label13.TabIndex = 0
        Me.Label13.Text = "柱間寸法"
        '
        'GroupBox14
        '
        Me.GroupBox14.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox14.Controls.Add(Me.Radio３階建)
        Me.GroupBox14.Controls.Add(Me.Radio２階建)
        Me.GroupBox14.Controls.Add(Me.Radio平家建)
        Me.GroupBox14.Location = New System.Drawing.Point(6, 136)
        Me.GroupBox14.Name = "GroupBox14"
        Me.GroupBox14.Size = New System.Drawing.Size(400, 45)
        Me.GroupBox14.TabIndex = 32
        Me.GroupBox14.TabStop = False
        Me.GroupBox14.Text = "階数"
        '
        'Radio３階建
        '
        Me.Radio３階建.Location = New System.Drawing.Point(199, 18)
        Me.Radio３階建.Name = "Radio３階建"
        Me.Radio３階建.Size = New System.Drawing.Size(80, 16)
        Me.Radio３階建.TabIndex = 2
        Me.Radio３階建.TabStop = True
        Me.Radio３階建.Tag = "3"
        Me.Radio３階建.Text = "３階建"
        Me.Radio３階建.UseVisualStyleBackColor = True
        '
        'Radio２階建
        '
        Me.Radio２階建.Location = New System.Drawing.Point(106, 18)
        Me.Radio２階建.Name = "Radio２階建"
        Me.Radio２階建.Size = New System.Drawing.Size(80, 16)
        Me.Radio２階建.TabIndex = 1
        Me.Radio２階建.TabStop = True
        Me.Radio２階建.Tag = "2"
        Me.Radio２階建.Text = "２階建"
        Me.Radio２階建.UseVisualStyleBackColor = True
        '
        'Radio平家建
        '
        Me.Radio平家建.Location = New System.Drawing.Point(13, 18)
        Me.Radio平家建.Name = "Radio平家建"
        Me.Radio平家建.Size = New System.Drawing.Size(80, 16)
        Me.Radio平家建.TabIndex = 0
        Me.Radio平家建.TabStop = True
        Me.Radio平家建.Tag = "1"
        Me.Radio平家建.Text = "平家建"
        Me.Radio平家建.UseVisualStyleBackColor = True
        '
        'GroupBox13
        '
        Me.GroupBox13.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox13.Controls.Add(Me.Radio非常に重い建物)
        Me.GroupBox13.Controls.Add(Me.Radio重い建物)
        Me.GroupBox13.Controls.Add(Me.Radio軽い建物)
        Me.GroupBox13.Location = New System.Drawing.Point(6, 187)
        Me.GroupBox13.Name = "GroupBox13"
        Me.GroupBox13.Size = New System.Drawing.Size(400, 45)
        Me.GroupBox13.TabIndex = 33
        Me.GroupBox13.TabStop = False
        Me.GroupBox13.Text = "荷重区分"
        '
        'Radio非常に重い建物
        '
        Me.Radio非常に重い建物.Location = New System.Drawing.Point(199, 18)
        Me.Radio非常に重い建物.Name = "Radio非常に重い建物"
        Me.Radio非常に重い建物.Size = New System.Drawing.Size(120, 16)
        Me.Radio非常に重い建物.TabIndex = 2
        Me.Radio非常に重い建物.TabStop = True
        Me.Radio非常に重い建物.Tag = "2"
        Me.Radio非常に重い建物.Text = "非常に重い建物"
        Me.Radio非常に重い建物.UseVisualStyleBackColor = True
        '
        'Radio重い建物
        '
        Me.Radio重い建物.Location = New System.Drawing.Point(106, 18)
        Me.Radio重い建物.Name = "Radio重い建物"
        Me.Radio重い建物.Size = New System.Drawing.Size(80, 16)
        Me.Radio重い建物.TabIndex = 1
        Me.Radio重い建物.TabStop = True
        Me.Radio重い建物.Tag = "1"
        Me.Radio重い建物.Text = "重い建物"
        Me.Radio重い建物.UseVisualStyleBackColor = True
        '
        'Radio軽い建物
        '
        Me.Radio軽い建物.Location = New System.Drawing.Point(13, 18)
        Me.Radio軽い建物.Name = "Radio軽い建物"
        Me.Radio軽い建物.Size = New System.Drawing.Size(80, 16)
        Me.Radio軽い建物.TabIndex = 0
        Me.Radio軽い建物.TabStop = True
        Me.Radio軽い建物.Tag = "0"
        Me.Radio軽い建物.Text = "軽い建物"
        Me.Radio軽い建物.UseVisualStyleBackColor = True
        '
        'TabPage3
        '
        Me.TabPage3.AutoScroll = True
        Me.TabPage3.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.TabPage3.Controls.Add(Me.Panel読込条件)
        Me.TabPage3.Location = New System.Drawing.Point(4, 21)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(842, 591)
        Me.TabPage3.TabIndex = 1
        Me.TabPage3.Text = "　部材初期値　"
        '
        'Panel読込条件
        '
        Me.Panel読込条件.BackColor = System.Drawing.Color.Gainsboro
        Me.Panel読込条件.Controls.Add(Me.Button既読初期値一括変更)
        Me.Panel読込条件.Controls.Add(Me.Button初期値保存)
        Me.Panel読込条件.Controls.Add(Me.Label111)
        Me.Panel読込条件.Controls.Add(Me.GroupBox31)
        Me.Panel読込条件.Controls.Add(Me.GroupBox23)
        Me.Panel読込条件.Controls.Add(Me.GroupBox4)
        Me.Panel読込条件.Controls.Add(Me.GroupBox22)
        Me.Panel読込条件.Controls.Add(Me.GroupBox20)
        Me.Panel読込条件.Controls.Add(Me.GroupBox19)
        Me.Panel読込条件.Controls.Add(Me.GroupBox17)
        Me.Panel読込条件.Controls.Add(Me.GroupBox5)
        Me.Panel読込条件.Location = New System.Drawing.Point(0, 0)
        Me.Panel読込条件.Name = "Panel読込条件"
        Me.Panel読込条件.Size = New System.Drawing.Size(820, 630)
        Me.Panel読込条件.TabIndex = 0
        '
        'Label111
        '
        Me.Label111.Location = New System.Drawing.Point(6, 575)
        Me.Label111.Name = "Label111"
        Me.Label111.Size = New System.Drawing.Size(394, 40)
        Me.Label111.TabIndex = 44
        Me.Label111.Text = "ここで設定した値が、新たに入力する部材の初期値となります。"
        Me.Label111.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GroupBox31
        '
        Me.GroupBox31.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox31.Controls.Add(Me.Combo制震壁パラＩＤ)
        Me.GroupBox31.Location = New System.Drawing.Point(161, 499)
        Me.GroupBox31.Name = "GroupBox31"
        Me.GroupBox31.Size = New System.Drawing.Size(149, 47)
        Me.GroupBox31.TabIndex = 6
        Me.GroupBox31.TabStop = False
        Me.GroupBox31.Text = "制震壁仕様"
        '
        'Combo制震壁パラＩＤ
        '
        Me.Combo制震壁パラＩＤ.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo制震壁パラＩＤ.FormattingEnabled = True
        Me.Combo制震壁パラＩＤ.IntegralHeight = False
        Me.Combo制震壁パラＩＤ.Location = New System.Drawing.Point(5, 18)
        Me.Combo制震壁パラＩＤ.MaxDropDownItems = 20
        Me.Combo制震壁パラＩＤ.Name = "Combo制震壁パラＩＤ"
        Me.Combo制震壁パラＩＤ.Size = New System.Drawing.Size(139, 20)
        Me.Combo制震壁パラＩＤ.TabIndex = 0
        '
        'GroupBox23
        '
        Me.GroupBox23.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox23.Controls.Add(Me.GroupBox25)
        Me.GroupBox23.Controls.Add(Me.GroupBox24)
        Me.GroupBox23.Controls.Add(Me.Label60)
        Me.GroupBox23.Controls.Add(Me.Label59)
        Me.GroupBox23.Controls.Add(Me.Label58)
        Me.GroupBox23.Controls.Add(Me.Label53)
        Me.GroupBox23.Controls.Add(Me.ShapeContainer3)
        Me.GroupBox23.Location = New System.Drawing.Point(316, 383)
        Me.GroupBox23.Name = "GroupBox23"
        Me.GroupBox23.Size = New System.Drawing.Size(498, 186)
        Me.GroupBox23.TabIndex = 8
        Me.GroupBox23.TabStop = False
        Me.GroupBox23.Text = "準壁仕様"
        '
        'GroupBox25
        '
        Me.GroupBox25.Controls.Add(Me.Text準壁天井高)
        Me.GroupBox25.Controls.Add(Me.Label66)
        Me.GroupBox25.Location = New System.Drawing.Point(201, 15)
        Me.GroupBox25.Name = "GroupBox25"
        Me.GroupBox25.Size = New System.Drawing.Size(290, 45)
        Me.GroupBox25.TabIndex = 1
        Me.GroupBox25.TabStop = False
        Me.GroupBox25.Text = "準壁の高さ　 (mm)"
        '
        'Text準壁天井高
        '
        Me.Text準壁天井高.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text準壁天井高.Location = New System.Drawing.Point(145, 17)
        Me.Text準壁天井高.Name = "Text準壁天井高"
        Me.Text準壁天井高.Size = New System.Drawing.Size(70, 19)
        Me.Text準壁天井高.TabIndex = 1
        '
        'Label66
        '
        Me.Label66.AutoSize = True
        Me.Label66.Location = New System.Drawing.Point(8, 20)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(41, 12)
        Me.Label66.TabIndex = 0
        Me.Label66.Text = "天井高"
        '
        'GroupBox24
        '
        Me.GroupBox24.Controls.Add(Me.Label63)
        Me.GroupBox24.Controls.Add(Me.Combo準上端材寸法)
        Me.GroupBox24.Controls.Add(Me.Label61)
        Me.GroupBox24.Controls.Add(Me.Combo準壁上端材両端接合パラＩＤ)
        Me.GroupBox24.Controls.Add(Me.Label62)
        Me.GroupBox24.Controls.Add(Me.Combo準壁上端材パラＩＤ)
        Me.GroupBox24.Controls.Add(Me.Label64)
        Me.GroupBox24.Controls.Add(Me.ShapeContainer4)
        Me.GroupBox24.Location = New System.Drawing.Point(201, 66)
        Me.GroupBox24.Name = "GroupBox24"
        Me.GroupBox24.Size = New System.Drawing.Size(290, 112)
        Me.GroupBox24.TabIndex = 2
        Me.GroupBox24.TabStop = False
        Me.GroupBox24.Text = "準壁上端材　 (mm)"
        '
        'Label63
        '
        Me.Label63.AutoSize = True
        Me.Label63.Location = New System.Drawing.Point(90, 18)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(77, 12)
        Me.Label63.TabIndex = 5
        Me.Label63.Text = "準壁の上端材"
        '
        'Combo準上端材寸法
        '
        Me.Combo準上端材寸法.FormattingEnabled = True
        Me.Combo準上端材寸法.IntegralHeight = False
        Me.Combo準上端材寸法.Location = New System.Drawing.Point(145, 37)
        Me.Combo準上端材寸法.MaxDropDownItems = 20
        Me.Combo準上端材寸法.Name = "Combo準上端材寸法"
        Me.Combo準上端材寸法.Size = New System.Drawing.Size(139, 20)
        Me.Combo準上端材寸法.TabIndex = 0
        '
        'Label61
        '
        Me.Label61.AutoSize = True
        Me.Label61.Location = New System.Drawing.Point(8, 84)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(101, 24)
        Me.Label61.TabIndex = 4
        Me.Label61.Text = "部材の両端接合部" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "パラメータＩＤ"
        '
        'Combo準壁上端材両端接合パラＩＤ
        '
        Me.Combo準壁上端材両端接合パラＩＤ.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo準壁上端材両端接合パラＩＤ.FormattingEnabled = True
        Me.Combo準壁上端材両端接合パラＩＤ.IntegralHeight = False
        Me.Combo準壁上端材両端接合パラＩＤ.Location = New System.Drawing.Point(145, 87)
        Me.Combo準壁上端材両端接合パラＩＤ.MaxDropDownItems = 20
        Me.Combo準壁上端材両端接合パラＩＤ.Name = "Combo準壁上端材両端接合パラＩＤ"
        Me.Combo準壁上端材両端接合パラＩＤ.Size = New System.Drawing.Size(139, 20)
        Me.Combo準壁上端材両端接合パラＩＤ.TabIndex = 2
        '
        'Label62
        '
        Me.Label62.AutoSize = True
        Me.Label62.Location = New System.Drawing.Point(8, 65)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(125, 12)
        Me.Label62.TabIndex = 3
        Me.Label62.Text = "部材のパラメータＩＤ"
        '
        'Combo準壁上端材パラＩＤ
        '
        Me.Combo準壁上端材パラＩＤ.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo準壁上端材パラＩＤ.FormattingEnabled = True
        Me.Combo準壁上端材パラＩＤ.IntegralHeight = False
        Me.Combo準壁上端材パラＩＤ.Location = New System.Drawing.Point(145, 62)
        Me.Combo準壁上端材パラＩＤ.MaxDropDownItems = 20
        Me.Combo準壁上端材パラＩＤ.Name = "Combo準壁上端材パラＩＤ"
        Me.Combo準壁上端材パラＩＤ.Size = New System.Drawing.Size(139, 20)
        Me.Combo準壁上端材パラＩＤ.TabIndex = 1
        '
        'Label64
        '
        Me.Label64.AutoSize = True
        Me.Label64.Location = New System.Drawing.Point(8, 40)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(53, 12)
        Me.Label64.TabIndex = 6
        Me.Label64.Text = "部材寸法"
        '
        'ShapeContainer4
        '
        Me.ShapeContainer4.Location = New System.Drawing.Point(3, 15)
        Me.ShapeContainer4.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer4.Name = "ShapeContainer4"
        Me.ShapeContainer4.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.RectangleShape8})
        Me.ShapeContainer4.Size = New System.Drawing.Size(284, 94)
        Me.ShapeContainer4.TabIndex = 7
        Me.ShapeContainer4.TabStop = False
        '
        'RectangleShape8
        '
        Me.RectangleShape8.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.RectangleShape8.BackStyle = Microsoft.VisualBasic.PowerPacks.BackStyle.Opaque
        Me.RectangleShape8.Location = New System.Drawing.Point(5, 5)
        Me.RectangleShape8.Name = "RectangleShape8"
        Me.RectangleShape8.Size = New System.Drawing.Size(75, 8)
        '
        'Label60
        '
        Me.Label60.AutoSize = True
        Me.Label60.Location = New System.Drawing.Point(41, 41)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(41, 12)
        Me.Label60.TabIndex = 5
        Me.Label60.Text = "天井裏"
        '
        'Label59
        '
        Me.Label59.AutoSize = True
        Me.Label59.Location = New System.Drawing.Point(159, 94)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(29, 12)
        Me.Label59.TabIndex = 4
        Me.Label59.Text = "階高"
        '
        'Label58
        '
        Me.Label58.AutoSize = True
        Me.Label58.Location = New System.Drawing.Point(112, 114)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(41, 12)
        Me.Label58.TabIndex = 3
        Me.Label58.Text = "天井高"
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.BackColor = System.Drawing.Color.White
        Me.Label53.Location = New System.Drawing.Point(47, 114)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(29, 12)
        Me.Label53.TabIndex = 0
        Me.Label53.Text = "準壁"
        '
        'ShapeContainer3
        '
        Me.ShapeContainer3.Location = New System.Drawing.Point(3, 15)
        Me.ShapeContainer3.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer3.Name = "ShapeContainer3"
        Me.ShapeContainer3.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.RectangleShape7, Me.LineShape14, Me.LineShape13, Me.LineShape12, Me.LineShape11, Me.LineShape10, Me.LineShape9, Me.LineShape8, Me.LineShape7, Me.RectangleShape6})
        Me.ShapeContainer3.Size = New System.Drawing.Size(492, 168)
        Me.ShapeContainer3.TabIndex = 6
        Me.ShapeContainer3.TabStop = False
        '
        'RectangleShape7
        '
        Me.RectangleShape7.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.RectangleShape7.BackStyle = Microsoft.VisualBasic.PowerPacks.BackStyle.Opaque
        Me.RectangleShape7.Location = New System.Drawing.Point(21, 52)
        Me.RectangleShape7.Name = "RectangleShape7"
        Me.RectangleShape7.Size = New System.Drawing.Size(75, 8)
        '
        'LineShape14
        '
        Me.LineShape14.Name = "LineShape14"
        Me.LineShape14.X1 = 10
        Me.LineShape14.X2 = 102
        Me.LineShape14.Y1 = 12
        Me.LineShape14.Y2 = 12
        '
        'LineShape13
        '
        Me.LineShape13.Name = "LineShape13"
        Me.LineShape13.X1 = 10
        Me.LineShape13.X2 = 102
        Me.LineShape13.Y1 = 52
        Me.LineShape13.Y2 = 52
        '
        'LineShape12
        '
        Me.LineShape12.Name = "LineShape12"
        Me.LineShape12.X1 = 10
        Me.LineShape12.X2 = 102
        Me.LineShape12.Y1 = 158
        Me.LineShape12.Y2 = 158
        '
        'LineShape11
        '
        Me.LineShape11.Name = "LineShape11"
        Me.LineShape11.X1 = 109
        Me.LineShape11.X2 = 171
        Me.LineShape11.Y1 = 12
        Me.LineShape11.Y2 = 12
        '
        'LineShape10
        '
        Me.LineShape10.Name = "LineShape10"
        Me.LineShape10.X1 = 109
        Me.LineShape10.X2 = 130
        Me.LineShape10.Y1 = 52
        Me.LineShape10.Y2 = 52
        '
        'LineShape9
        '
        Me.LineShape9.Name = "LineShape9"
        Me.LineShape9.X1 = 109
        Me.LineShape9.X2 = 171
        Me.LineShape9.Y1 = 158
        Me.LineShape9.Y2 = 158
        '
        'LineShape8
        '
        Me.LineShape8.Name = "LineShape8"
        Me.LineShape8.X1 = 130
        Me.LineShape8.X2 = 130
        Me.LineShape8.Y1 = 52
        Me.LineShape8.Y2 = 158
        '
        'LineShape7
        '
        Me.LineShape7.Name = "LineShape7"
        Me.LineShape7.X1 = 171
        Me.LineShape7.X2 = 171
        Me.LineShape7.Y1 = 12
        Me.LineShape7.Y2 = 158
        '
        'RectangleShape6
        '
        Me.RectangleShape6.BackColor = System.Drawing.Color.Teal
        Me.RectangleShape6.BackStyle = Microsoft.VisualBasic.PowerPacks.BackStyle.Opaque
        Me.RectangleShape6.Location = New System.Drawing.Point(21, 52)
        Me.RectangleShape6.Name = "RectangleShape6"
        Me.RectangleShape6.Size = New System.Drawing.Size(75, 106)
        '
        'GroupBox4
        '
        Me.GroupBox4.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox4.Controls.Add(Me.Combo床パラＩＤ)
        Me.GroupBox4.Location = New System.Drawing.Point(6, 499)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(149, 47)
        Me.GroupBox4.TabIndex = 5
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "床仕様"
        '
        'Combo床パラＩＤ
        '
        Me.Combo床パラＩＤ.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo床パラＩＤ.FormattingEnabled = True
        Me.Combo床パラＩＤ.IntegralHeight = False
        Me.Combo床パラＩＤ.Location = New System.Drawing.Point(5, 18)
        Me.Combo床パラＩＤ.MaxDropDownItems = 20
        Me.Combo床パラＩＤ.Name = "Combo床パラＩＤ"
        Me.Combo床パラＩＤ.Size = New System.Drawing.Size(139, 20)
        Me.Combo床パラＩＤ.TabIndex = 0
        '
        'GroupBox22
        '
        Me.GroupBox22.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox22.Controls.Add(Me.Combo土台横架材パラＩＤ)
        Me.GroupBox22.Controls.Add(Me.Label102)
        Me.GroupBox22.Controls.Add(Me.Label68)
        Me.GroupBox22.Controls.Add(Me.Label67)
        Me.GroupBox22.Controls.Add(Me.ComboＲ階梁材寸法)
        Me.GroupBox22.Controls.Add(Me.Combo３階梁材寸法)
        Me.GroupBox22.Controls.Add(Me.Combo２階梁材寸法)
        Me.GroupBox22.Controls.Add(Me.Label52)
        Me.GroupBox22.Controls.Add(Me.Combo土台部材寸法)
        Me.GroupBox22.Controls.Add(Me.Label36)
        Me.GroupBox22.Controls.Add(Me.Label38)
        Me.GroupBox22.Controls.Add(Me.Label50)
        Me.GroupBox22.Controls.Add(Me.Combo横架材両端接合パラＩＤ)
        Me.GroupBox22.Controls.Add(Me.Label51)
        Me.GroupBox22.Controls.Add(Me.Combo横架材パラＩＤ)
        Me.GroupBox22.Location = New System.Drawing.Point(6, 135)
        Me.GroupBox22.Name = "GroupBox22"
        Me.GroupBox22.Size = New System.Drawing.Size(304, 198)
        Me.GroupBox22.TabIndex = 2
        Me.GroupBox22.TabStop = False
        Me.GroupBox22.Text = "横架材仕様"
        '
        'Combo土台横架材パラＩＤ
        '
        Me.Combo土台横架材パラＩＤ.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo土台横架材パラＩＤ.FormattingEnabled = True
        Me.Combo土台横架材パラＩＤ.IntegralHeight = False
        Me.Combo土台横架材パラＩＤ.Location = New System.Drawing.Point(155, 118)
        Me.Combo土台横架材パラＩＤ.MaxDropDownItems = 20
        Me.Combo土台横架材パラＩＤ.Name = "Combo土台横架材パラＩＤ"
        Me.Combo土台横架材パラＩＤ.Size = New System.Drawing.Size(139, 20)
        Me.Combo土台横架材パラＩＤ.TabIndex = 8
        '
        'Label102
        '
        Me.Label102.AutoSize = True
        Me.Label102.Location = New System.Drawing.Point(10, 121)
        Me.Label102.Name = "Label102"
        Me.Label102.Size = New System.Drawing.Size(125, 12)
        Me.Label102.TabIndex = 7
        Me.Label102.Text = "土台のパラメータＩＤ"
        '
        'Label68
        '
        Me.Label68.AutoSize = True
        Me.Label68.Location = New System.Drawing.Point(10, 96)
        Me.Label68.Name = "Label68"
        Me.Label68.Size = New System.Drawing.Size(101, 12)
        Me.Label68.TabIndex = 6
        Me.Label68.Text = "Ｒ階梁の部材寸法"
        '
        'Label67
        '
        Me.Label67.AutoSize = True
        Me.Label67.Location = New System.Drawing.Point(10, 71)
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(101, 12)
        Me.Label67.TabIndex = 4
        Me.Label67.Text = "３階梁の部材寸法"
        '
        'ComboＲ階梁材寸法
        '
        Me.ComboＲ階梁材寸法.FormattingEnabled = True
        Me.ComboＲ階梁材寸法.IntegralHeight = False
        Me.ComboＲ階梁材寸法.Location = New System.Drawing.Point(155, 93)
        Me.ComboＲ階梁材寸法.MaxDropDownItems = 20
        Me.ComboＲ階梁材寸法.Name = "ComboＲ階梁材寸法"
        Me.ComboＲ階梁材寸法.Size = New System.Drawing.Size(139, 20)
        Me.ComboＲ階梁材寸法.TabIndex = 7
        '
        'Combo３階梁材寸法
        '
        Me.Combo３階梁材寸法.FormattingEnabled = True
        Me.Combo３階梁材寸法.IntegralHeight = False
        Me.Combo３階梁材寸法.Location = New System.Drawing.Point(155, 68)
        Me.Combo３階梁材寸法.MaxDropDownItems = 20
        Me.Combo３階梁材寸法.Name = "Combo３階梁材寸法"
        Me.Combo３階梁材寸法.Size = New System.Drawing.Size(139, 20)
        Me.Combo３階梁材寸法.TabIndex = 5
        '
        'Combo２階梁材寸法
        '
        Me.Combo２階梁材寸法.FormattingEnabled = True
        Me.Combo２階梁材寸法.IntegralHeight = False
        Me.Combo２階梁材寸法.Location = New System.Drawing.Point(155, 43)
        Me.Combo２階梁材寸法.MaxDropDownItems = 20
        Me.Combo２階梁材寸法.Name = "Combo２階梁材寸法"
        Me.Combo２階梁材寸法.Size = New System.Drawing.Size(139, 20)
        Me.Combo２階梁材寸法.TabIndex = 3
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.Location = New System.Drawing.Point(10, 21)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(89, 12)
        Me.Label52.TabIndex = 0
        Me.Label52.Text = "土台の部材寸法"
        '
        'Combo土台部材寸法
        '
        Me.Combo土台部材寸法.FormattingEnabled = True
        Me.Combo土台部材寸法.IntegralHeight = False
        Me.Combo土台部材寸法.Location = New System.Drawing.Point(155, 18)
        Me.Combo土台部材寸法.MaxDropDownItems = 20
        Me.Combo土台部材寸法.Name = "Combo土台部材寸法"
        Me.Combo土台部材寸法.Size = New System.Drawing.Size(139, 20)
        Me.Combo土台部材寸法.TabIndex = 1
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(10, 178)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(65, 12)
        Me.Label36.TabIndex = 12
        Me.Label36.Text = "（両端共）"
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Location = New System.Drawing.Point(10, 46)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(101, 12)
        Me.Label38.TabIndex = 2
        Me.Label38.Text = "２階梁の部材寸法"
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.Location = New System.Drawing.Point(10, 165)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(125, 12)
        Me.Label50.TabIndex = 11
        Me.Label50.Text = "接合部パラメータＩＤ"
        '
        'Combo横架材両端接合パラＩＤ
        '
        Me.Combo横架材両端接合パラＩＤ.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo横架材両端接合パラＩＤ.FormattingEnabled = True
        Me.Combo横架材両端接合パラＩＤ.IntegralHeight = False
        Me.Combo横架材両端接合パラＩＤ.Location = New System.Drawing.Point(155, 168)
        Me.Combo横架材両端接合パラＩＤ.MaxDropDownItems = 20
        Me.Combo横架材両端接合パラＩＤ.Name = "Combo横架材両端接合パラＩＤ"
        Me.Combo横架材両端接合パラＩＤ.Size = New System.Drawing.Size(139, 20)
        Me.Combo横架材両端接合パラＩＤ.TabIndex = 13
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.Location = New System.Drawing.Point(10, 146)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(113, 12)
        Me.Label51.TabIndex = 9
        Me.Label51.Text = "梁のパラメータＩＤ"
        '
        'Combo横架材パラＩＤ
        '
        Me.Combo横架材パラＩＤ.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo横架材パラＩＤ.FormattingEnabled = True
        Me.Combo横架材パラＩＤ.IntegralHeight = False
        Me.Combo横架材パラＩＤ.Location = New System.Drawing.Point(155, 143)
        Me.Combo横架材パラＩＤ.MaxDropDownItems = 20
        Me.Combo横架材パラＩＤ.Name = "Combo横架材パラＩＤ"
        Me.Combo横架材パラＩＤ.Size = New System.Drawing.Size(139, 20)
        Me.Combo横架材パラＩＤ.TabIndex = 10
        '
        'GroupBox20
        '
        Me.GroupBox20.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox20.Controls.Add(Me.Label21)
        Me.GroupBox20.Controls.Add(Me.Label31)
        Me.GroupBox20.Controls.Add(Me.Combo筋かいパラＩＤ)
        Me.GroupBox20.Location = New System.Drawing.Point(6, 418)
        Me.GroupBox20.Name = "GroupBox20"
        Me.GroupBox20.Size = New System.Drawing.Size(304, 75)
        Me.GroupBox20.TabIndex = 4
        Me.GroupBox20.TabStop = False
        Me.GroupBox20.Text = "筋かい仕様"
        '
        'Label21
        '
        Me.Label21.Location = New System.Drawing.Point(10, 21)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(125, 12)
        Me.Label21.TabIndex = 0
        Me.Label21.Text = "筋かいのパラメータID"
        '
        'Label31
        '
        Me.Label31.Location = New System.Drawing.Point(10, 44)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(284, 26)
        Me.Label31.TabIndex = 2
        Me.Label31.Text = "属性編集で、仕様の変更が可能です。"
        '
        'Combo筋かいパラＩＤ
        '
        Me.Combo筋かいパラＩＤ.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo筋かいパラＩＤ.FormattingEnabled = True
        Me.Combo筋かいパラＩＤ.IntegralHeight = False
        Me.Combo筋かいパラＩＤ.Location = New System.Drawing.Point(155, 18)
        Me.Combo筋かいパラＩＤ.MaxDropDownItems = 20
        Me.Combo筋かいパラＩＤ.Name = "Combo筋かいパラＩＤ"
        Me.Combo筋かいパラＩＤ.Size = New System.Drawing.Size(139, 20)
        Me.Combo筋かいパラＩＤ.TabIndex = 1
        '
        'GroupBox19
        '
        Me.GroupBox19.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox19.Controls.Add(Me.Label46)
        Me.GroupBox19.Controls.Add(Me.Combo準壁パラＩＤ)
        Me.GroupBox19.Controls.Add(Me.Label45)
        Me.GroupBox19.Controls.Add(Me.Label44)
        Me.GroupBox19.Controls.Add(Me.Combo壁パラＩＤ)
        Me.GroupBox19.Location = New System.Drawing.Point(6, 339)
        Me.GroupBox19.Name = "GroupBox19"
        Me.GroupBox19.Size = New System.Drawing.Size(304, 73)
        Me.GroupBox19.TabIndex = 3
        Me.GroupBox19.TabStop = False
        Me.GroupBox19.Text = "壁仕様"
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Location = New System.Drawing.Point(123, 46)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(29, 12)
        Me.Label46.TabIndex = 3
        Me.Label46.Text = "準壁"
        '
        'Combo準壁パラＩＤ
        '
        Me.Combo準壁パラＩＤ.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo準壁パラＩＤ.FormattingEnabled = True
        Me.Combo準壁パラＩＤ.IntegralHeight = False
        Me.Combo準壁パラＩＤ.Location = New System.Drawing.Point(155, 43)
        Me.Combo準壁パラＩＤ.MaxDropDownItems = 20
        Me.Combo準壁パラＩＤ.Name = "Combo準壁パラＩＤ"
        Me.Combo準壁パラＩＤ.Size = New System.Drawing.Size(139, 20)
        Me.Combo準壁パラＩＤ.TabIndex = 4
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Location = New System.Drawing.Point(135, 21)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(17, 12)
        Me.Label45.TabIndex = 1
        Me.Label45.Text = "壁"
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Location = New System.Drawing.Point(10, 21)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(77, 12)
        Me.Label44.TabIndex = 0
        Me.Label44.Text = "構面ﾊﾟﾗﾒｰﾀID"
        '
        'Combo壁パラＩＤ
        '
        Me.Combo壁パラＩＤ.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo壁パラＩＤ.FormattingEnabled = True
        Me.Combo壁パラＩＤ.IntegralHeight = False
        Me.Combo壁パラＩＤ.Location = New System.Drawing.Point(155, 18)
        Me.Combo壁パラＩＤ.MaxDropDownItems = 20
        Me.Combo壁パラＩＤ.Name = "Combo壁パラＩＤ"
        Me.Combo壁パラＩＤ.Size = New System.Drawing.Size(139, 20)
        Me.Combo壁パラＩＤ.TabIndex = 2
        '
        'GroupBox17
        '
        Me.GroupBox17.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox17.Controls.Add(Me.Label65)
        Me.GroupBox17.Controls.Add(Me.Combo通し柱部材寸法)
        Me.GroupBox17.Controls.Add(Me.Combo柱部材寸法)
        Me.GroupBox17.Controls.Add(Me.Label43)
        Me.GroupBox17.Controls.Add(Me.Label41)
        Me.GroupBox17.Controls.Add(Me.Label40)
        Me.GroupBox17.Controls.Add(Me.Combo柱両端接合パラＩＤ)
        Me.GroupBox17.Controls.Add(Me.Label39)
        Me.GroupBox17.Controls.Add(Me.Combo柱パラＩＤ)
        Me.GroupBox17.Location = New System.Drawing.Point(6, 6)
        Me.GroupBox17.Name = "GroupBox17"
        Me.GroupBox17.Size = New System.Drawing.Size(304, 123)
        Me.GroupBox17.TabIndex = 1
        Me.GroupBox17.TabStop = False
        Me.GroupBox17.Text = "柱仕様"
        '
        'Label65
        '
        Me.Label65.AutoSize = True
        Me.Label65.Location = New System.Drawing.Point(10, 46)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(101, 12)
        Me.Label65.TabIndex = 2
        Me.Label65.Text = "通し柱の部材寸法"
        '
        'Combo通し柱部材寸法
        '
        Me.Combo通し柱部材寸法.FormattingEnabled = True
        Me.Combo通し柱部材寸法.IntegralHeight = False
        Me.Combo通し柱部材寸法.Location = New System.Drawing.Point(155, 43)
        Me.Combo通し柱部材寸法.MaxDropDownItems = 20
        Me.Combo通し柱部材寸法.Name = "Combo通し柱部材寸法"
        Me.Combo通し柱部材寸法.Size = New System.Drawing.Size(139, 20)
        Me.Combo通し柱部材寸法.TabIndex = 3
        '
        'Combo柱部材寸法
        '
        Me.Combo柱部材寸法.FormattingEnabled = True
        Me.Combo柱部材寸法.IntegralHeight = False
        Me.Combo柱部材寸法.Location = New System.Drawing.Point(155, 18)
        Me.Combo柱部材寸法.MaxDropDownItems = 20
        Me.Combo柱部材寸法.Name = "Combo柱部材寸法"
        Me.Combo柱部材寸法.Size = New System.Drawing.Size(139, 20)
        Me.Combo柱部材寸法.TabIndex = 1
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Location = New System.Drawing.Point(10, 90)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(125, 12)
        Me.Label43.TabIndex = 6
        Me.Label43.Text = "接合部パラメータＩＤ"
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Location = New System.Drawing.Point(10, 71)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(125, 12)
        Me.Label41.TabIndex = 4
        Me.Label41.Text = "部材のパラメータＩＤ"
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Location = New System.Drawing.Point(10, 103)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(65, 12)
        Me.Label40.TabIndex = 7
        Me.Label40.Text = "（両端共）"
        '
        'Combo柱両端接合パラＩＤ
        '
        Me.Combo柱両端接合パラＩＤ.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo柱両端接合パラＩＤ.FormattingEnabled = True
        Me.Combo柱両端接合パラＩＤ.IntegralHeight = False
        Me.Combo柱両端接合パラＩＤ.Location = New System.Drawing.Point(155, 93)
        Me.Combo柱両端接合パラＩＤ.MaxDropDownItems = 20
        Me.Combo柱両端接合パラＩＤ.Name = "Combo柱両端接合パラＩＤ"
        Me.Combo柱両端接合パラＩＤ.Size = New System.Drawing.Size(139, 20)
        Me.Combo柱両端接合パラＩＤ.TabIndex = 8
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Location = New System.Drawing.Point(10, 21)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(53, 12)
        Me.Label39.TabIndex = 0
        Me.Label39.Text = "部材寸法"
        '
        'Combo柱パラＩＤ
        '
        Me.Combo柱パラＩＤ.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo柱パラＩＤ.FormattingEnabled = True
        Me.Combo柱パラＩＤ.IntegralHeight = False
        Me.Combo柱パラＩＤ.Location = New System.Drawing.Point(155, 68)
        Me.Combo柱パラＩＤ.MaxDropDownItems = 20
        Me.Combo柱パラＩＤ.Name = "Combo柱パラＩＤ"
        Me.Combo柱パラＩＤ.Size = New System.Drawing.Size(139, 20)
        Me.Combo柱パラＩＤ.TabIndex = 5
        '
        'GroupBox5
        '
        Me.GroupBox5.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox5.Controls.Add(Me.GroupBox27)
        Me.GroupBox5.Controls.Add(Me.Label35)
        Me.GroupBox5.Controls.Add(Me.GroupBox21)
        Me.GroupBox5.Controls.Add(Me.Label34)
        Me.GroupBox5.Controls.Add(Me.Label33)
        Me.GroupBox5.Controls.Add(Me.Label32)
        Me.GroupBox5.Controls.Add(Me.Label18)
        Me.GroupBox5.Controls.Add(Me.Label17)
        Me.GroupBox5.Controls.Add(Me.Label16)
        Me.GroupBox5.Controls.Add(Me.Label15)
        Me.GroupBox5.Controls.Add(Me.GroupBox9)
        Me.GroupBox5.Controls.Add(Me.GroupBox8)
        Me.GroupBox5.Controls.Add(Me.GroupBox7)
        Me.GroupBox5.Controls.Add(Me.GroupBox6)
        Me.GroupBox5.Controls.Add(Me.ShapeContainer1)
        Me.GroupBox5.Location = New System.Drawing.Point(316, 6)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(498, 371)
        Me.GroupBox5.TabIndex = 7
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "有開口壁仕様"
        '
        'GroupBox27
        '
        Me.GroupBox27.Controls.Add(Me.Combo有開口壁パラＩＤ)
        Me.GroupBox27.Location = New System.Drawing.Point(201, 12)
        Me.GroupBox27.Name = "GroupBox27"
        Me.GroupBox27.Size = New System.Drawing.Size(285, 49)
        Me.GroupBox27.TabIndex = 50
        Me.GroupBox27.TabStop = False
        Me.GroupBox27.Text = "構面ﾊﾟﾗﾒｰﾀID"
        '
        'Combo有開口壁パラＩＤ
        '
        Me.Combo有開口壁パラＩＤ.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo有開口壁パラＩＤ.FormattingEnabled = True
        Me.Combo有開口壁パラＩＤ.IntegralHeight = False
        Me.Combo有開口壁パラＩＤ.Location = New System.Drawing.Point(8, 18)
        Me.Combo有開口壁パラＩＤ.MaxDropDownItems = 20
        Me.Combo有開口壁パラＩＤ.Name = "Combo有開口壁パラＩＤ"
        Me.Combo有開口壁パラＩＤ.Size = New System.Drawing.Size(269, 20)
        Me.Combo有開口壁パラＩＤ.TabIndex = 0
        '
        'Label35
        '
        Me.Label35.Location = New System.Drawing.Point(8, 186)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(190, 80)
        Me.Label35.TabIndex = 52
        Me.Label35.Text = "・垂壁高＝階高－建具高－腰壁高" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "　（自動計算します）" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & _
            "・垂壁＋腰壁の場合、２枚の壁を" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "　上下に配置します" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "・開口部上下材は、壁として存在" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "　す" & _
            "る場合に配置します" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'GroupBox21
        '
        Me.GroupBox21.Controls.Add(Me.Combo窓上下端材寸法)
        Me.GroupBox21.Controls.Add(Me.Label49)
        Me.GroupBox21.Controls.Add(Me.Combo窓上下端材両端接合パラＩＤ)
        Me.GroupBox21.Controls.Add(Me.Label47)
        Me.GroupBox21.Controls.Add(Me.Label48)
        Me.GroupBox21.Controls.Add(Me.Combo窓上下端材パラＩＤ)
        Me.GroupBox21.Controls.Add(Me.Label37)
        Me.GroupBox21.Controls.Add(Me.ShapeContainer2)
        Me.GroupBox21.Location = New System.Drawing.Point(12, 272)
        Me.GroupBox21.Name = "GroupBox21"
        Me.GroupBox21.Size = New System.Drawing.Size(474, 89)
        Me.GroupBox21.TabIndex = 51
        Me.GroupBox21.TabStop = False
        Me.GroupBox21.Text = "開口部上下材　 (mm)"
        '
        'Combo窓上下端材寸法
        '
        Me.Combo窓上下端材寸法.FormattingEnabled = True
        Me.Combo窓上下端材寸法.IntegralHeight = False
        Me.Combo窓上下端材寸法.Location = New System.Drawing.Point(329, 12)
        Me.Combo窓上下端材寸法.MaxDropDownItems = 20
        Me.Combo窓上下端材寸法.Name = "Combo窓上下端材寸法"
        Me.Combo窓上下端材寸法.Size = New System.Drawing.Size(139, 20)
        Me.Combo窓上下端材寸法.TabIndex = 33
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.Location = New System.Drawing.Point(201, 60)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(101, 24)
        Me.Label49.TabIndex = 48
        Me.Label49.Text = "部材の両端接合部" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "パラメータＩＤ"
        '
        'Combo窓上下端材両端接合パラＩＤ
        '
        Me.Combo窓上下端材両端接合パラＩＤ.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo窓上下端材両端接合パラＩＤ.FormattingEnabled = True
        Me.Combo窓上下端材両端接合パラＩＤ.IntegralHeight = False
        Me.Combo窓上下端材両端接合パラＩＤ.Location = New System.Drawing.Point(329, 62)
        Me.Combo窓上下端材両端接合パラＩＤ.MaxDropDownItems = 20
        Me.Combo窓上下端材両端接合パラＩＤ.Name = "Combo窓上下端材両端接合パラＩＤ"
        Me.Combo窓上下端材両端接合パラＩＤ.Size = New System.Drawing.Size(139, 20)
        Me.Combo窓上下端材両端接合パラＩＤ.TabIndex = 47
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Location = New System.Drawing.Point(201, 40)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(125, 12)
        Me.Label47.TabIndex = 46
        Me.Label47.Text = "部材のパラメータＩＤ"
        '
        'Label48
        '
        Me.Label48.BackColor = System.Drawing.Color.White
        Me.Label48.Location = New System.Drawing.Point(12, 34)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(105, 40)
    End Sub
End Class
