Partial Class maincad
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart10()
        '
        'Label145
        '
        Me.Label145.AutoSize = True
        Me.Label145.Location = New System.Drawing.Point(155, 13)
        Me.Label145.Name = "Label145"
        Me.Label145.Size = New System.Drawing.Size(47, 12)
        Me.Label145.TabIndex = 66
        Me.Label145.Text = "(kN/㎡)"
        '
        'Label142
        '
        Me.Label142.AutoSize = True
        Me.Label142.Location = New System.Drawing.Point(120, 81)
        Me.Label142.Name = "Label142"
        Me.Label142.Size = New System.Drawing.Size(29, 12)
        Me.Label142.TabIndex = 63
        Me.Label142.Text = "軸組"
        '
        'Label143
        '
        Me.Label143.AutoSize = True
        Me.Label143.Location = New System.Drawing.Point(120, 56)
        Me.Label143.Name = "Label143"
        Me.Label143.Size = New System.Drawing.Size(29, 12)
        Me.Label143.TabIndex = 62
        Me.Label143.Text = "内部"
        '
        'Label144
        '
        Me.Label144.AutoSize = True
        Me.Label144.Location = New System.Drawing.Point(120, 31)
        Me.Label144.Name = "Label144"
        Me.Label144.Size = New System.Drawing.Size(29, 12)
        Me.Label144.TabIndex = 61
        Me.Label144.Text = "内部"
        '
        'Text内壁仕上重量13
        '
        Me.Text内壁仕上重量13.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text内壁仕上重量13.Location = New System.Drawing.Point(150, 78)
        Me.Text内壁仕上重量13.Name = "Text内壁仕上重量13"
        Me.Text内壁仕上重量13.Size = New System.Drawing.Size(55, 19)
        Me.Text内壁仕上重量13.TabIndex = 57
        Me.Text内壁仕上重量13.Tag = "133"
        '
        'Text内壁仕上重量12
        '
        Me.Text内壁仕上重量12.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text内壁仕上重量12.Location = New System.Drawing.Point(150, 53)
        Me.Text内壁仕上重量12.Name = "Text内壁仕上重量12"
        Me.Text内壁仕上重量12.Size = New System.Drawing.Size(55, 19)
        Me.Text内壁仕上重量12.TabIndex = 56
        Me.Text内壁仕上重量12.Tag = "132"
        '
        'Label72
        '
        Me.Label72.AutoSize = True
        Me.Label72.Location = New System.Drawing.Point(211, 13)
        Me.Label72.Name = "Label72"
        Me.Label72.Size = New System.Drawing.Size(47, 12)
        Me.Label72.TabIndex = 55
        Me.Label72.Text = "長さ(m)"
        '
        'Text内壁仕上重量11
        '
        Me.Text内壁仕上重量11.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text内壁仕上重量11.Location = New System.Drawing.Point(150, 28)
        Me.Text内壁仕上重量11.Name = "Text内壁仕上重量11"
        Me.Text内壁仕上重量11.Size = New System.Drawing.Size(55, 19)
        Me.Text内壁仕上重量11.TabIndex = 42
        Me.Text内壁仕上重量11.Tag = "131"
        '
        'Text内壁長1
        '
        Me.Text内壁長1.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text内壁長1.Location = New System.Drawing.Point(211, 28)
        Me.Text内壁長1.Name = "Text内壁長1"
        Me.Text内壁長1.Size = New System.Drawing.Size(55, 19)
        Me.Text内壁長1.TabIndex = 40
        Me.Text内壁長1.Tag = "134"
        '
        'Button内壁重量計算1
        '
        Me.Button内壁重量計算1.Location = New System.Drawing.Point(322, 103)
        Me.Button内壁重量計算1.Name = "Button内壁重量計算1"
        Me.Button内壁重量計算1.Size = New System.Drawing.Size(70, 25)
        Me.Button内壁重量計算1.TabIndex = 50
        Me.Button内壁重量計算1.Text = "重量計算"
        Me.Button内壁重量計算1.UseVisualStyleBackColor = True
        '
        'Text内壁重量1
        '
        Me.Text内壁重量1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Text内壁重量1.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text内壁重量1.Location = New System.Drawing.Point(333, 28)
        Me.Text内壁重量1.Name = "Text内壁重量1"
        Me.Text内壁重量1.ReadOnly = True
        Me.Text内壁重量1.Size = New System.Drawing.Size(55, 19)
        Me.Text内壁重量1.TabIndex = 47
        Me.Text内壁重量1.Tag = "136"
        '
        'GroupBox33
        '
        Me.GroupBox33.Controls.Add(Me.Button地耐力登録5)
        Me.GroupBox33.Controls.Add(Me.Radio内壁仕上10)
        Me.GroupBox33.Controls.Add(Me.Radio内壁仕上12)
        Me.GroupBox33.Controls.Add(Me.Radio内壁仕上11)
        Me.GroupBox33.Location = New System.Drawing.Point(6, 18)
        Me.GroupBox33.Name = "GroupBox33"
        Me.GroupBox33.Size = New System.Drawing.Size(113, 80)
        Me.GroupBox33.TabIndex = 43
        Me.GroupBox33.TabStop = False
        Me.GroupBox33.Text = "内壁荷重  kN/㎡"
        '
        'Button地耐力登録5
        '
        Me.Button地耐力登録5.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Button地耐力登録5.Location = New System.Drawing.Point(74, 16)
        Me.Button地耐力登録5.Name = "Button地耐力登録5"
        Me.Button地耐力登録5.Size = New System.Drawing.Size(38, 25)
        Me.Button地耐力登録5.TabIndex = 77
        Me.Button地耐力登録5.Text = "登録"
        Me.Button地耐力登録5.UseVisualStyleBackColor = False
        '
        'Radio内壁仕上10
        '
        Me.Radio内壁仕上10.AutoSize = True
        Me.Radio内壁仕上10.Location = New System.Drawing.Point(7, 15)
        Me.Radio内壁仕上10.Name = "Radio内壁仕上10"
        Me.Radio内壁仕上10.Size = New System.Drawing.Size(71, 16)
        Me.Radio内壁仕上10.TabIndex = 50
        Me.Radio内壁仕上10.TabStop = True
        Me.Radio内壁仕上10.Text = "指定なし"
        Me.Radio内壁仕上10.UseVisualStyleBackColor = True
        '
        'Radio内壁仕上12
        '
        Me.Radio内壁仕上12.AutoSize = True
        Me.Radio内壁仕上12.Location = New System.Drawing.Point(7, 47)
        Me.Radio内壁仕上12.Name = "Radio内壁仕上12"
        Me.Radio内壁仕上12.Size = New System.Drawing.Size(71, 16)
        Me.Radio内壁仕上12.TabIndex = 45
        Me.Radio内壁仕上12.TabStop = True
        Me.Radio内壁仕上12.Text = "重い内壁"
        Me.Radio内壁仕上12.UseVisualStyleBackColor = True
        '
        'Radio内壁仕上11
        '
        Me.Radio内壁仕上11.AutoSize = True
        Me.Radio内壁仕上11.Location = New System.Drawing.Point(7, 31)
        Me.Radio内壁仕上11.Name = "Radio内壁仕上11"
        Me.Radio内壁仕上11.Size = New System.Drawing.Size(71, 16)
        Me.Radio内壁仕上11.TabIndex = 44
        Me.Radio内壁仕上11.TabStop = True
        Me.Radio内壁仕上11.Text = "軽い内壁"
        Me.Radio内壁仕上11.UseVisualStyleBackColor = True
        '
        'Label78
        '
        Me.Label78.AutoSize = True
        Me.Label78.Location = New System.Drawing.Point(335, 13)
        Me.Label78.Name = "Label78"
        Me.Label78.Size = New System.Drawing.Size(53, 12)
        Me.Label78.TabIndex = 39
        Me.Label78.Text = "重量(kN)"
        '
        'Label79
        '
        Me.Label79.AutoSize = True
        Me.Label79.Location = New System.Drawing.Point(272, 13)
        Me.Label79.Name = "Label79"
        Me.Label79.Size = New System.Drawing.Size(53, 12)
        Me.Label79.TabIndex = 38
        Me.Label79.Text = "面積(㎡)"
        '
        'Group外壁重量1
        '
        Me.Group外壁重量1.BackColor = System.Drawing.SystemColors.Control
        Me.Group外壁重量1.Controls.Add(Me.Text外壁開口面積1)
        Me.Group外壁重量1.Controls.Add(Me.Button外壁開口計算1)
        Me.Group外壁重量1.Controls.Add(Me.Button外壁長計算1)
        Me.Group外壁重量1.Controls.Add(Me.Text外壁採用重量1)
        Me.Group外壁重量1.Controls.Add(Me.Label141)
        Me.Group外壁重量1.Controls.Add(Me.Label140)
        Me.Group外壁重量1.Controls.Add(Me.Label139)
        Me.Group外壁重量1.Controls.Add(Me.Label138)
        Me.Group外壁重量1.Controls.Add(Me.Label137)
        Me.Group外壁重量1.Controls.Add(Me.Text外壁仕上重量13)
        Me.Group外壁重量1.Controls.Add(Me.Text外壁仕上重量12)
        Me.Group外壁重量1.Controls.Add(Me.Label76)
        Me.Group外壁重量1.Controls.Add(Me.Text外壁仕上重量11)
        Me.Group外壁重量1.Controls.Add(Me.Text外壁開口率1)
        Me.Group外壁重量1.Controls.Add(Me.Text外壁長1)
        Me.Group外壁重量1.Controls.Add(Me.Button外壁重量計算1)
        Me.Group外壁重量1.Controls.Add(Me.Button外壁面積計算1)
        Me.Group外壁重量1.Controls.Add(Me.Text外壁重量1)
        Me.Group外壁重量1.Controls.Add(Me.Text外壁面積1)
        Me.Group外壁重量1.Controls.Add(Me.GroupBox34)
        Me.Group外壁重量1.Controls.Add(Me.Label73)
        Me.Group外壁重量1.Controls.Add(Me.Label74)
        Me.Group外壁重量1.Controls.Add(Me.Check外壁開口面積率1)
        Me.Group外壁重量1.Location = New System.Drawing.Point(6, 192)
        Me.Group外壁重量1.Name = "Group外壁重量1"
        Me.Group外壁重量1.Size = New System.Drawing.Size(400, 135)
        Me.Group外壁重量1.TabIndex = 1
        Me.Group外壁重量1.TabStop = False
        Me.Group外壁重量1.Text = "外壁重量"
        '
        'Text外壁採用重量1
        '
        Me.Text外壁採用重量1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Text外壁採用重量1.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text外壁採用重量1.Location = New System.Drawing.Point(333, 78)
        Me.Text外壁採用重量1.Name = "Text外壁採用重量1"
        Me.Text外壁採用重量1.Size = New System.Drawing.Size(55, 19)
        Me.Text外壁採用重量1.TabIndex = 68
        Me.Text外壁採用重量1.Tag = "129"
        '
        'Label141
        '
        Me.Label141.AutoSize = True
        Me.Label141.Location = New System.Drawing.Point(320, 63)
        Me.Label141.Name = "Label141"
        Me.Label141.Size = New System.Drawing.Size(77, 12)
        Me.Label141.TabIndex = 67
        Me.Label141.Text = "採用重量(kN)"
        '
        'Label140
        '
        Me.Label140.AutoSize = True
        Me.Label140.Location = New System.Drawing.Point(155, 13)
        Me.Label140.Name = "Label140"
        Me.Label140.Size = New System.Drawing.Size(47, 12)
        Me.Label140.TabIndex = 65
        Me.Label140.Text = "(kN/㎡)"
        '
        'Label139
        '
        Me.Label139.AutoSize = True
        Me.Label139.Location = New System.Drawing.Point(120, 81)
        Me.Label139.Name = "Label139"
        Me.Label139.Size = New System.Drawing.Size(29, 12)
        Me.Label139.TabIndex = 60
        Me.Label139.Text = "軸組"
        '
        'Label138
        '
        Me.Label138.AutoSize = True
        Me.Label138.Location = New System.Drawing.Point(120, 56)
        Me.Label138.Name = "Label138"
        Me.Label138.Size = New System.Drawing.Size(29, 12)
        Me.Label138.TabIndex = 59
        Me.Label138.Text = "内部"
        '
        'Label137
        '
        Me.Label137.AutoSize = True
        Me.Label137.Location = New System.Drawing.Point(120, 31)
        Me.Label137.Name = "Label137"
        Me.Label137.Size = New System.Drawing.Size(29, 12)
        Me.Label137.TabIndex = 58
        Me.Label137.Text = "外部"
        '
        'Text外壁仕上重量13
        '
        Me.Text外壁仕上重量13.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text外壁仕上重量13.Location = New System.Drawing.Point(150, 78)
        Me.Text外壁仕上重量13.Name = "Text外壁仕上重量13"
        Me.Text外壁仕上重量13.Size = New System.Drawing.Size(55, 19)
        Me.Text外壁仕上重量13.TabIndex = 57
        Me.Text外壁仕上重量13.Tag = "123"
        '
        'Text外壁仕上重量12
        '
        Me.Text外壁仕上重量12.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text外壁仕上重量12.Location = New System.Drawing.Point(150, 53)
        Me.Text外壁仕上重量12.Name = "Text外壁仕上重量12"
        Me.Text外壁仕上重量12.Size = New System.Drawing.Size(55, 19)
        Me.Text外壁仕上重量12.TabIndex = 56
        Me.Text外壁仕上重量12.Tag = "122"
        '
        'Label76
        '
        Me.Label76.AutoSize = True
        Me.Label76.Location = New System.Drawing.Point(211, 13)
        Me.Label76.Name = "Label76"
        Me.Label76.Size = New System.Drawing.Size(47, 12)
        Me.Label76.TabIndex = 55
        Me.Label76.Text = "長さ(m)"
        '
        'Text外壁仕上重量11
        '
        Me.Text外壁仕上重量11.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text外壁仕上重量11.Location = New System.Drawing.Point(150, 28)
        Me.Text外壁仕上重量11.Name = "Text外壁仕上重量11"
        Me.Text外壁仕上重量11.Size = New System.Drawing.Size(55, 19)
        Me.Text外壁仕上重量11.TabIndex = 42
        Me.Text外壁仕上重量11.Tag = "121"
        '
        'Text外壁長1
        '
        Me.Text外壁長1.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text外壁長1.Location = New System.Drawing.Point(211, 28)
        Me.Text外壁長1.Name = "Text外壁長1"
        Me.Text外壁長1.Size = New System.Drawing.Size(55, 19)
        Me.Text外壁長1.TabIndex = 40
        Me.Text外壁長1.Tag = "124"
        '
        'Button外壁重量計算1
        '
        Me.Button外壁重量計算1.Location = New System.Drawing.Point(322, 103)
        Me.Button外壁重量計算1.Name = "Button外壁重量計算1"
        Me.Button外壁重量計算1.Size = New System.Drawing.Size(70, 25)
        Me.Button外壁重量計算1.TabIndex = 50
        Me.Button外壁重量計算1.Text = "重量計算"
        Me.Button外壁重量計算1.UseVisualStyleBackColor = True
        '
        'Text外壁重量1
        '
        Me.Text外壁重量1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Text外壁重量1.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text外壁重量1.Location = New System.Drawing.Point(333, 28)
        Me.Text外壁重量1.Name = "Text外壁重量1"
        Me.Text外壁重量1.ReadOnly = True
        Me.Text外壁重量1.Size = New System.Drawing.Size(55, 19)
        Me.Text外壁重量1.TabIndex = 47
        Me.Text外壁重量1.Tag = "126"
        '
        'GroupBox34
        '
        Me.GroupBox34.Controls.Add(Me.Button地耐力登録4)
        Me.GroupBox34.Controls.Add(Me.Radio外壁仕上10)
        Me.GroupBox34.Controls.Add(Me.Radio外壁仕上13)
        Me.GroupBox34.Controls.Add(Me.Radio外壁仕上12)
        Me.GroupBox34.Controls.Add(Me.Radio外壁仕上11)
        Me.GroupBox34.Location = New System.Drawing.Point(6, 18)
        Me.GroupBox34.Name = "GroupBox34"
        Me.GroupBox34.Size = New System.Drawing.Size(113, 80)
        Me.GroupBox34.TabIndex = 43
        Me.GroupBox34.TabStop = False
        Me.GroupBox34.Text = "外壁荷重  kN/㎡"
        '
        'Button地耐力登録4
        '
        Me.Button地耐力登録4.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Button地耐力登録4.Location = New System.Drawing.Point(74, 16)
        Me.Button地耐力登録4.Name = "Button地耐力登録4"
        Me.Button地耐力登録4.Size = New System.Drawing.Size(38, 25)
        Me.Button地耐力登録4.TabIndex = 77
        Me.Button地耐力登録4.Text = "登録"
        Me.Button地耐力登録4.UseVisualStyleBackColor = False
        '
        'Radio外壁仕上10
        '
        Me.Radio外壁仕上10.AutoSize = True
        Me.Radio外壁仕上10.Location = New System.Drawing.Point(7, 15)
        Me.Radio外壁仕上10.Name = "Radio外壁仕上10"
        Me.Radio外壁仕上10.Size = New System.Drawing.Size(71, 16)
        Me.Radio外壁仕上10.TabIndex = 50
        Me.Radio外壁仕上10.TabStop = True
        Me.Radio外壁仕上10.Text = "指定なし"
        Me.Radio外壁仕上10.UseVisualStyleBackColor = True
        '
        'Radio外壁仕上13
        '
        Me.Radio外壁仕上13.AutoSize = True
        Me.Radio外壁仕上13.Location = New System.Drawing.Point(7, 63)
        Me.Radio外壁仕上13.Name = "Radio外壁仕上13"
        Me.Radio外壁仕上13.Size = New System.Drawing.Size(107, 16)
        Me.Radio外壁仕上13.TabIndex = 46
        Me.Radio外壁仕上13.TabStop = True
        Me.Radio外壁仕上13.Text = "非常に重い外壁"
        Me.Radio外壁仕上13.UseVisualStyleBackColor = True
        '
        'Radio外壁仕上12
        '
        Me.Radio外壁仕上12.AutoSize = True
        Me.Radio外壁仕上12.Location = New System.Drawing.Point(7, 47)
        Me.Radio外壁仕上12.Name = "Radio外壁仕上12"
        Me.Radio外壁仕上12.Size = New System.Drawing.Size(71, 16)
        Me.Radio外壁仕上12.TabIndex = 45
        Me.Radio外壁仕上12.TabStop = True
        Me.Radio外壁仕上12.Text = "重い外壁"
        Me.Radio外壁仕上12.UseVisualStyleBackColor = True
        '
        'Radio外壁仕上11
        '
        Me.Radio外壁仕上11.AutoSize = True
        Me.Radio外壁仕上11.Location = New System.Drawing.Point(7, 31)
        Me.Radio外壁仕上11.Name = "Radio外壁仕上11"
        Me.Radio外壁仕上11.Size = New System.Drawing.Size(71, 16)
        Me.Radio外壁仕上11.TabIndex = 44
        Me.Radio外壁仕上11.TabStop = True
        Me.Radio外壁仕上11.Text = "軽い外壁"
        Me.Radio外壁仕上11.UseVisualStyleBackColor = True
        '
        'Label73
        '
        Me.Label73.AutoSize = True
        Me.Label73.Location = New System.Drawing.Point(335, 13)
        Me.Label73.Name = "Label73"
        Me.Label73.Size = New System.Drawing.Size(53, 12)
        Me.Label73.TabIndex = 39
        Me.Label73.Text = "重量(kN)"
        '
        'Label74
        '
        Me.Label74.AutoSize = True
        Me.Label74.Location = New System.Drawing.Point(272, 13)
        Me.Label74.Name = "Label74"
        Me.Label74.Size = New System.Drawing.Size(53, 12)
        Me.Label74.TabIndex = 38
        Me.Label74.Text = "面積(㎡)"
        '
        'Group屋根重量1
        '
        Me.Group屋根重量1.BackColor = System.Drawing.SystemColors.Control
        Me.Group屋根重量1.Controls.Add(Me.Label163)
        Me.Group屋根重量1.Controls.Add(Me.GroupBox26)
        Me.Group屋根重量1.Controls.Add(Me.Label122)
        Me.Group屋根重量1.Controls.Add(Me.Text屋根採用重量1)
        Me.Group屋根重量1.Controls.Add(Me.Text屋根仕上重量11)
        Me.Group屋根重量1.Controls.Add(Me.Text屋根勾配係数1)
        Me.Group屋根重量1.Controls.Add(Me.Label121)
        Me.Group屋根重量1.Controls.Add(Me.Label120)
        Me.Group屋根重量1.Controls.Add(Me.Label119)
        Me.Group屋根重量1.Controls.Add(Me.Label118)
        Me.Group屋根重量1.Controls.Add(Me.Text屋根仕上重量13)
        Me.Group屋根重量1.Controls.Add(Me.Text屋根仕上重量12)
        Me.Group屋根重量1.Controls.Add(Me.Label117)
        Me.Group屋根重量1.Controls.Add(Me.Label116)
        Me.Group屋根重量1.Controls.Add(Me.Label115)
        Me.Group屋根重量1.Controls.Add(Me.Label69)
        Me.Group屋根重量1.Controls.Add(Me.Text軒の出係数1)
        Me.Group屋根重量1.Controls.Add(Me.Text屋根単位重量1)
        Me.Group屋根重量1.Controls.Add(Me.Button屋根単位重量計算1)
        Me.Group屋根重量1.Controls.Add(Me.Button屋根重量計算1)
        Me.Group屋根重量1.Controls.Add(Me.Button屋根面積計算1)
        Me.Group屋根重量1.Controls.Add(Me.Text屋根重量1)
        Me.Group屋根重量1.Controls.Add(Me.Text屋根面積1)
        Me.Group屋根重量1.Controls.Add(Me.GroupBox30)
        Me.Group屋根重量1.Controls.Add(Me.GroupBox29)
        Me.Group屋根重量1.Controls.Add(Me.GroupBox28)
        Me.Group屋根重量1.Controls.Add(Me.Label70)
        Me.Group屋根重量1.Controls.Add(Me.Label71)
        Me.Group屋根重量1.Location = New System.Drawing.Point(6, 6)
        Me.Group屋根重量1.Name = "Group屋根重量1"
        Me.Group屋根重量1.Size = New System.Drawing.Size(808, 180)
        Me.Group屋根重量1.TabIndex = 0
        Me.Group屋根重量1.TabStop = False
        Me.Group屋根重量1.Text = "Ｒ階屋根重量"
        '
        'Label163
        '
        Me.Label163.AutoSize = True
        Me.Label163.Location = New System.Drawing.Point(533, 115)
        Me.Label163.Name = "Label163"
        Me.Label163.Size = New System.Drawing.Size(89, 12)
        Me.Label163.TabIndex = 69
        Me.Label163.Text = "小屋裏重量含む"
        '
        'GroupBox26
        '
        Me.GroupBox26.Controls.Add(Me.Button地耐力登録3)
        Me.GroupBox26.Controls.Add(Me.Button小屋裏面積計算1)
        Me.GroupBox26.Controls.Add(Me.Button小屋裏重量計算1)
        Me.GroupBox26.Controls.Add(Me.Text小屋裏面積1)
        Me.GroupBox26.Controls.Add(Me.Label125)
        Me.GroupBox26.Controls.Add(Me.Text小屋裏積載1)
        Me.GroupBox26.Controls.Add(Me.Label124)
        Me.GroupBox26.Controls.Add(Me.Text小屋裏荷重1)
        Me.GroupBox26.Controls.Add(Me.Text小屋裏重量1)
        Me.GroupBox26.Controls.Add(Me.Label123)
        Me.GroupBox26.Controls.Add(Me.Label90)
        Me.GroupBox26.Location = New System.Drawing.Point(6, 128)
        Me.GroupBox26.Name = "GroupBox26"
        Me.GroupBox26.Size = New System.Drawing.Size(560, 45)
        Me.GroupBox26.TabIndex = 68
        Me.GroupBox26.TabStop = False
        '
        'Button地耐力登録3
        '
        Me.Button地耐力登録3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Button地耐力登録3.Location = New System.Drawing.Point(515, 14)
        Me.Button地耐力登録3.Name = "Button地耐力登録3"
        Me.Button地耐力登録3.Size = New System.Drawing.Size(40, 25)
        Me.Button地耐力登録3.TabIndex = 76
        Me.Button地耐力登録3.Text = "登録"
        Me.Button地耐力登録3.UseVisualStyleBackColor = False
        '
        'Button小屋裏重量計算1
        '
        Me.Button小屋裏重量計算1.Location = New System.Drawing.Point(440, 14)
        Me.Button小屋裏重量計算1.Name = "Button小屋裏重量計算1"
        Me.Button小屋裏重量計算1.Size = New System.Drawing.Size(70, 25)
        Me.Button小屋裏重量計算1.TabIndex = 73
        Me.Button小屋裏重量計算1.Text = "重量計算"
        Me.Button小屋裏重量計算1.UseVisualStyleBackColor = True
        '
        'Text小屋裏面積1
        '
        Me.Text小屋裏面積1.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text小屋裏面積1.Location = New System.Drawing.Point(254, 16)
        Me.Text小屋裏面積1.Name = "Text小屋裏面積1"
        Me.Text小屋裏面積1.Size = New System.Drawing.Size(55, 19)
        Me.Text小屋裏面積1.TabIndex = 72
        Me.Text小屋裏面積1.Tag = "113"
        '
        'Label125
        '
        Me.Label125.AutoSize = True
        Me.Label125.Location = New System.Drawing.Point(242, 0)
        Me.Label125.Name = "Label125"
        Me.Label125.Size = New System.Drawing.Size(95, 12)
        Me.Label125.TabIndex = 71
        Me.Label125.Text = "小屋裏面積 (㎡)"
        '
        'Text小屋裏積載1
        '
        Me.Text小屋裏積載1.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text小屋裏積載1.Location = New System.Drawing.Point(142, 16)
        Me.Text小屋裏積載1.Name = "Text小屋裏積載1"
        Me.Text小屋裏積載1.Size = New System.Drawing.Size(55, 19)
        Me.Text小屋裏積載1.TabIndex = 70
        Me.Text小屋裏積載1.Tag = "112"
        '
        'Label124
        '
        Me.Label124.AutoSize = True
        Me.Label124.Location = New System.Drawing.Point(130, 0)
        Me.Label124.Name = "Label124"
        Me.Label124.Size = New System.Drawing.Size(113, 12)
        Me.Label124.TabIndex = 69
        Me.Label124.Text = "小屋裏積載 (kN/㎡)"
        '
        'Text小屋裏荷重1
        '
        Me.Text小屋裏荷重1.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text小屋裏荷重1.Location = New System.Drawing.Point(20, 16)
        Me.Text小屋裏荷重1.Name = "Text小屋裏荷重1"
        Me.Text小屋裏荷重1.Size = New System.Drawing.Size(55, 19)
        Me.Text小屋裏荷重1.TabIndex = 68
        Me.Text小屋裏荷重1.Tag = "111"
        '
        'Text小屋裏重量1
        '
        Me.Text小屋裏重量1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Text小屋裏重量1.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text小屋裏重量1.Location = New System.Drawing.Point(381, 16)
        Me.Text小屋裏重量1.Name = "Text小屋裏重量1"
        Me.Text小屋裏重量1.ReadOnly = True
        Me.Text小屋裏重量1.Size = New System.Drawing.Size(55, 19)
        Me.Text小屋裏重量1.TabIndex = 54
        Me.Text小屋裏重量1.Tag = "114"
        '
        'Label123
        '
        Me.Label123.AutoSize = True
        Me.Label123.Location = New System.Drawing.Point(369, 0)
        Me.Label123.Name = "Label123"
        Me.Label123.Size = New System.Drawing.Size(95, 12)
        Me.Label123.TabIndex = 67
        Me.Label123.Text = "小屋裏重量 (kN)"
        '
        'Label90
        '
        Me.Label90.AutoSize = True
        Me.Label90.Location = New System.Drawing.Point(8, 0)
        Me.Label90.Name = "Label90"
        Me.Label90.Size = New System.Drawing.Size(113, 12)
        Me.Label90.TabIndex = 55
        Me.Label90.Text = "小屋裏荷重 (kN/㎡)"
        '
        'Label122
        '
        Me.Label122.AutoSize = True
        Me.Label122.Location = New System.Drawing.Point(620, 139)
        Me.Label122.Name = "Label122"
        Me.Label122.Size = New System.Drawing.Size(77, 12)
        Me.Label122.TabIndex = 66
        Me.Label122.Text = "採用重量(kN)"
        '
        'Text屋根採用重量1
        '
        Me.Text屋根採用重量1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Text屋根採用重量1.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text屋根採用重量1.Location = New System.Drawing.Point(627, 154)
        Me.Text屋根採用重量1.Name = "Text屋根採用重量1"
        Me.Text屋根採用重量1.Size = New System.Drawing.Size(55, 19)
        Me.Text屋根採用重量1.TabIndex = 65
        Me.Text屋根採用重量1.Tag = "110"
        '
        'Text屋根仕上重量11
        '
        Me.Text屋根仕上重量11.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text屋根仕上重量11.Location = New System.Drawing.Point(414, 28)
        Me.Text屋根仕上重量11.Name = "Text屋根仕上重量11"
        Me.Text屋根仕上重量11.Size = New System.Drawing.Size(55, 19)
        Me.Text屋根仕上重量11.TabIndex = 42
        Me.Text屋根仕上重量11.Tag = "101"
        '
        'Text屋根勾配係数1
        '
        Me.Text屋根勾配係数1.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text屋根勾配係数1.Location = New System.Drawing.Point(483, 28)
        Me.Text屋根勾配係数1.Name = "Text屋根勾配係数1"
        Me.Text屋根勾配係数1.Size = New System.Drawing.Size(55, 19)
        Me.Text屋根勾配係数1.TabIndex = 37
        Me.Text屋根勾配係数1.Tag = "105"
        '
        'Label121
        '
        Me.Label121.AutoSize = True
        Me.Label121.Location = New System.Drawing.Point(420, 13)
        Me.Label121.Name = "Label121"
        Me.Label121.Size = New System.Drawing.Size(47, 12)
        Me.Label121.TabIndex = 64
        Me.Label121.Text = "(kN/㎡)"
        '
        'Label120
        '
        Me.Label120.AutoSize = True
        Me.Label120.Location = New System.Drawing.Point(550, 13)
        Me.Label120.Name = "Label120"
        Me.Label120.Size = New System.Drawing.Size(65, 12)
        Me.Label120.TabIndex = 63
        Me.Label120.Text = "軒の出係数"
        '
        'Label119
        '
        Me.Label119.AutoSize = True
        Me.Label119.Location = New System.Drawing.Point(486, 13)
        Me.Label119.Name = "Label119"
        Me.Label119.Size = New System.Drawing.Size(53, 12)
        Me.Label119.TabIndex = 62
        Me.Label119.Text = "勾配係数"
        '
        'Label118
        '
        Me.Label118.AutoSize = True
        Me.Label118.Location = New System.Drawing.Point(468, 31)
        Me.Label118.Name = "Label118"
        Me.Label118.Size = New System.Drawing.Size(17, 12)
        Me.Label118.TabIndex = 61
        Me.Label118.Text = "×"
        '
        'Text屋根仕上重量13
        '
        Me.Text屋根仕上重量13.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text屋根仕上重量13.Location = New System.Drawing.Point(414, 78)
        Me.Text屋根仕上重量13.Name = "Text屋根仕上重量13"
        Me.Text屋根仕上重量13.Size = New System.Drawing.Size(55, 19)
        Me.Text屋根仕上重量13.TabIndex = 60
        Me.Text屋根仕上重量13.Tag = "103"
        '
        'Text屋根仕上重量12
        '
        Me.Text屋根仕上重量12.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text屋根仕上重量12.Location = New System.Drawing.Point(414, 53)
        Me.Text屋根仕上重量12.Name = "Text屋根仕上重量12"
        Me.Text屋根仕上重量12.Size = New System.Drawing.Size(55, 19)
        Me.Text屋根仕上重量12.TabIndex = 59
        Me.Text屋根仕上重量12.Tag = "102"
        '
        'Label117
        '
        Me.Label117.AutoSize = True
        Me.Label117.Location = New System.Drawing.Point(359, 81)
        Me.Label117.Name = "Label117"
        Me.Label117.Size = New System.Drawing.Size(53, 12)
        Me.Label117.TabIndex = 58
        Me.Label117.Text = "天井仕上"
        '
        'Label116
        '
        Me.Label116.AutoSize = True
        Me.Label116.Location = New System.Drawing.Point(360, 56)
        Me.Label116.Name = "Label116"
        Me.Label116.Size = New System.Drawing.Size(41, 12)
        Me.Label116.TabIndex = 57
        Me.Label116.Text = "小屋組"
        '
        'Label115
        '
        Me.Label115.AutoSize = True
        Me.Label115.Location = New System.Drawing.Point(359, 31)
        Me.Label115.Name = "Label115"
        Me.Label115.Size = New System.Drawing.Size(53, 12)
        Me.Label115.TabIndex = 56
        Me.Label115.Text = "屋根葺材"
        '
        'Label69
        '
        Me.Label69.AutoSize = True
        Me.Label69.Location = New System.Drawing.Point(620, 13)
        Me.Label69.Name = "Label69"
        Me.Label69.Size = New System.Drawing.Size(95, 12)
        Me.Label69.TabIndex = 53
        Me.Label69.Text = "単位重量(kN/㎡)"
        '
        'Text軒の出係数1
        '
        Me.Text軒の出係数1.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text軒の出係数1.Location = New System.Drawing.Point(555, 28)
        Me.Text軒の出係数1.Name = "Text軒の出係数1"
        Me.Text軒の出係数1.Size = New System.Drawing.Size(55, 19)
        Me.Text軒の出係数1.TabIndex = 40
        Me.Text軒の出係数1.Tag = "107"
        '
        'Text屋根単位重量1
        '
        Me.Text屋根単位重量1.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text屋根単位重量1.Location = New System.Drawing.Point(627, 28)
        Me.Text屋根単位重量1.Name = "Text屋根単位重量1"
        Me.Text屋根単位重量1.Size = New System.Drawing.Size(55, 19)
        Me.Text屋根単位重量1.TabIndex = 52
        Me.Text屋根単位重量1.Tag = "106"
        '
        'Button屋根単位重量計算1
        '
        Me.Button屋根単位重量計算1.Location = New System.Drawing.Point(712, 26)
        Me.Button屋根単位重量計算1.Name = "Button屋根単位重量計算1"
        Me.Button屋根単位重量計算1.Size = New System.Drawing.Size(90, 25)
        Me.Button屋根単位重量計算1.TabIndex = 51
        Me.Button屋根単位重量計算1.Text = "単位重量計算"
        Me.Button屋根単位重量計算1.UseVisualStyleBackColor = True
        '
        'Button屋根重量計算1
        '
        Me.Button屋根重量計算1.Location = New System.Drawing.Point(712, 110)
        Me.Button屋根重量計算1.Name = "Button屋根重量計算1"
        Me.Button屋根重量計算1.Size = New System.Drawing.Size(90, 25)
        Me.Button屋根重量計算1.TabIndex = 50
        Me.Button屋根重量計算1.Text = "重量計算"
        Me.Button屋根重量計算1.UseVisualStyleBackColor = True
        '
        'Text屋根重量1
        '
        Me.Text屋根重量1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Text屋根重量1.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text屋根重量1.Location = New System.Drawing.Point(627, 112)
        Me.Text屋根重量1.Name = "Text屋根重量1"
        Me.Text屋根重量1.ReadOnly = True
        Me.Text屋根重量1.Size = New System.Drawing.Size(55, 19)
        Me.Text屋根重量1.TabIndex = 47
        Me.Text屋根重量1.Tag = "109"
        '
        'Text屋根面積1
        '
        Me.Text屋根面積1.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text屋根面積1.Location = New System.Drawing.Point(627, 70)
        Me.Text屋根面積1.Name = "Text屋根面積1"
        Me.Text屋根面積1.Size = New System.Drawing.Size(55, 19)
        Me.Text屋根面積1.TabIndex = 46
        Me.Text屋根面積1.Tag = "108"
        '
        'GroupBox30
        '
        Me.GroupBox30.Controls.Add(Me.Radio屋根勾配10)
        Me.GroupBox30.Controls.Add(Me.Radio屋根勾配14)
        Me.GroupBox30.Controls.Add(Me.Radio屋根勾配13)
        Me.GroupBox30.Controls.Add(Me.Radio屋根勾配12)
        Me.GroupBox30.Controls.Add(Me.Radio屋根勾配11)
        Me.GroupBox30.Location = New System.Drawing.Point(167, 18)
        Me.GroupBox30.Name = "GroupBox30"
        Me.GroupBox30.Size = New System.Drawing.Size(91, 100)
        Me.GroupBox30.TabIndex = 45
        Me.GroupBox30.TabStop = False
        Me.GroupBox30.Text = "屋根勾配係数"
        '
        'Radio屋根勾配10
        '
        Me.Radio屋根勾配10.AutoSize = True
        Me.Radio屋根勾配10.Location = New System.Drawing.Point(7, 15)
        Me.Radio屋根勾配10.Name = "Radio屋根勾配10"
        Me.Radio屋根勾配10.Size = New System.Drawing.Size(71, 16)
        Me.Radio屋根勾配10.TabIndex = 49
        Me.Radio屋根勾配10.TabStop = True
        Me.Radio屋根勾配10.Text = "指定なし"
        Me.Radio屋根勾配10.UseVisualStyleBackColor = True
        '
        'Radio屋根勾配14
        '
        Me.Radio屋根勾配14.AutoSize = True
        Me.Radio屋根勾配14.Location = New System.Drawing.Point(7, 79)
        Me.Radio屋根勾配14.Name = "Radio屋根勾配14"
        Me.Radio屋根勾配14.Size = New System.Drawing.Size(59, 16)
        Me.Radio屋根勾配14.TabIndex = 47
        Me.Radio屋根勾配14.TabStop = True
        Me.Radio屋根勾配14.Text = "５寸超"
        Me.Radio屋根勾配14.UseVisualStyleBackColor = True
        '
        'Radio屋根勾配13
        '
        Me.Radio屋根勾配13.AutoSize = True
        Me.Radio屋根勾配13.Location = New System.Drawing.Point(7, 63)
        Me.Radio屋根勾配13.Name = "Radio屋根勾配13"
        Me.Radio屋根勾配13.Size = New System.Drawing.Size(47, 16)
        Me.Radio屋根勾配13.TabIndex = 46
        Me.Radio屋根勾配13.TabStop = True
        Me.Radio屋根勾配13.Text = "５寸"
        Me.Radio屋根勾配13.UseVisualStyleBackColor = True
        '
        'Radio屋根勾配12
        '
        Me.Radio屋根勾配12.AutoSize = True
        Me.Radio屋根勾配12.Location = New System.Drawing.Point(7, 47)
        Me.Radio屋根勾配12.Name = "Radio屋根勾配12"
        Me.Radio屋根勾配12.Size = New System.Drawing.Size(47, 16)
        Me.Radio屋根勾配12.TabIndex = 45
        Me.Radio屋根勾配12.TabStop = True
        Me.Radio屋根勾配12.Text = "４寸"
        Me.Radio屋根勾配12.UseVisualStyleBackColor = True
        '
        'Radio屋根勾配11
        '
        Me.Radio屋根勾配11.AutoSize = True
        Me.Radio屋根勾配11.Location = New System.Drawing.Point(7, 31)
        Me.Radio屋根勾配11.Name = "Radio屋根勾配11"
        Me.Radio屋根勾配11.Size = New System.Drawing.Size(71, 16)
        Me.Radio屋根勾配11.TabIndex = 44
        Me.Radio屋根勾配11.TabStop = True
        Me.Radio屋根勾配11.Text = "３寸以下"
        Me.Radio屋根勾配11.UseVisualStyleBackColor = True
        '
        'GroupBox29
        '
        Me.GroupBox29.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox29.Controls.Add(Me.Radio軒の出10)
        Me.GroupBox29.Controls.Add(Me.Radio軒の出14)
        Me.GroupBox29.Controls.Add(Me.Radio軒の出13)
        Me.GroupBox29.Controls.Add(Me.Radio軒の出12)
        Me.GroupBox29.Controls.Add(Me.Radio軒の出11)
        Me.GroupBox29.Location = New System.Drawing.Point(264, 18)
        Me.GroupBox29.Name = "GroupBox29"
        Me.GroupBox29.Size = New System.Drawing.Size(90, 100)
        Me.GroupBox29.TabIndex = 44
        Me.GroupBox29.TabStop = False
        Me.GroupBox29.Text = "軒の出係数"
        '
        'Radio軒の出10
        '
        Me.Radio軒の出10.AutoSize = True
        Me.Radio軒の出10.Location = New System.Drawing.Point(7, 15)
        Me.Radio軒の出10.Name = "Radio軒の出10"
        Me.Radio軒の出10.Size = New System.Drawing.Size(71, 16)
        Me.Radio軒の出10.TabIndex = 48
        Me.Radio軒の出10.TabStop = True
        Me.Radio軒の出10.Text = "直接入力"
        Me.Radio軒の出10.UseVisualStyleBackColor = True
        '
        'Radio軒の出14
        '
        Me.Radio軒の出14.AutoSize = True
        Me.Radio軒の出14.Location = New System.Drawing.Point(7, 79)
        Me.Radio軒の出14.Name = "Radio軒の出14"
        Me.Radio軒の出14.Size = New System.Drawing.Size(65, 16)
        Me.Radio軒の出14.TabIndex = 47
        Me.Radio軒の出14.TabStop = True
        Me.Radio軒の出14.Text = "900mm超"
        Me.Radio軒の出14.UseVisualStyleBackColor = True
        '
        'Radio軒の出13
        '
        Me.Radio軒の出13.AutoSize = True
        Me.Radio軒の出13.Location = New System.Drawing.Point(7, 63)
        Me.Radio軒の出13.Name = "Radio軒の出13"
        Me.Radio軒の出13.Size = New System.Drawing.Size(77, 16)
        Me.Radio軒の出13.TabIndex = 46
        Me.Radio軒の出13.TabStop = True
        Me.Radio軒の出13.Text = "900mm以下"
        Me.Radio軒の出13.UseVisualStyleBackColor = True
        '
        'Radio軒の出12
        '
        Me.Radio軒の出12.AutoSize = True
        Me.Radio軒の出12.Location = New System.Drawing.Point(7, 47)
        Me.Radio軒の出12.Name = "Radio軒の出12"
        Me.Radio軒の出12.Size = New System.Drawing.Size(77, 16)
        Me.Radio軒の出12.TabIndex = 45
        Me.Radio軒の出12.TabStop = True
        Me.Radio軒の出12.Text = "600mm以下"
        Me.Radio軒の出12.UseVisualStyleBackColor = True
        '
        'Radio軒の出11
        '
        Me.Radio軒の出11.AutoSize = True
        Me.Radio軒の出11.Location = New System.Drawing.Point(7, 31)
        Me.Radio軒の出11.Name = "Radio軒の出11"
        Me.Radio軒の出11.Size = New System.Drawing.Size(77, 16)
        Me.Radio軒の出11.TabIndex = 44
        Me.Radio軒の出11.TabStop = True
        Me.Radio軒の出11.Text = "450mm以下"
        Me.Radio軒の出11.UseVisualStyleBackColor = True
        '
        'GroupBox28
        '
        Me.GroupBox28.Controls.Add(Me.Button地耐力登録2)
        Me.GroupBox28.Controls.Add(Me.Radio屋根仕上10)
        Me.GroupBox28.Controls.Add(Me.Radio屋根仕上14)
        Me.GroupBox28.Controls.Add(Me.Radio屋根仕上13)
        Me.GroupBox28.Controls.Add(Me.Radio屋根仕上12)
        Me.GroupBox28.Controls.Add(Me.Radio屋根仕上11)
        Me.GroupBox28.Location = New System.Drawing.Point(6, 18)
        Me.GroupBox28.Name = "GroupBox28"
        Me.GroupBox28.Size = New System.Drawing.Size(155, 100)
        Me.GroupBox28.TabIndex = 43
        Me.GroupBox28.TabStop = False
        Me.GroupBox28.Text = "屋根仕上荷重  kN/㎡"
        '
        'Button地耐力登録2
        '
        Me.Button地耐力登録2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Button地耐力登録2.Location = New System.Drawing.Point(110, 16)
        Me.Button地耐力登録2.Name = "Button地耐力登録2"
        Me.Button地耐力登録2.Size = New System.Drawing.Size(40, 25)
        Me.Button地耐力登録2.TabIndex = 74
        Me.Button地耐力登録2.Text = "登録"
        Me.Button地耐力登録2.UseVisualStyleBackColor = False
        '
        'Radio屋根仕上10
        '
        Me.Radio屋根仕上10.AutoSize = True
        Me.Radio屋根仕上10.Location = New System.Drawing.Point(7, 15)
        Me.Radio屋根仕上10.Name = "Radio屋根仕上10"
        Me.Radio屋根仕上10.Size = New System.Drawing.Size(71, 16)
        Me.Radio屋根仕上10.TabIndex = 49
        Me.Radio屋根仕上10.TabStop = True
        Me.Radio屋根仕上10.Text = "指定なし"
        Me.Radio屋根仕上10.UseVisualStyleBackColor = True
        '
        'Radio屋根仕上14
        '
        Me.Radio屋根仕上14.AutoSize = True
        Me.Radio屋根仕上14.Location = New System.Drawing.Point(7, 79)
        Me.Radio屋根仕上14.Name = "Radio屋根仕上14"
        Me.Radio屋根仕上14.Size = New System.Drawing.Size(143, 16)
        Me.Radio屋根仕上14.TabIndex = 47
        Me.Radio屋根仕上14.TabStop = True
        Me.Radio屋根仕上14.Text = "瓦屋根（葺き土あり）"
        Me.Radio屋根仕上14.UseVisualStyleBackColor = True
        '
        'Radio屋根仕上13
        '
        Me.Radio屋根仕上13.AutoSize = True
        Me.Radio屋根仕上13.Location = New System.Drawing.Point(7, 63)
        Me.Radio屋根仕上13.Name = "Radio屋根仕上13"
        Me.Radio屋根仕上13.Size = New System.Drawing.Size(143, 16)
        Me.Radio屋根仕上13.TabIndex = 46
        Me.Radio屋根仕上13.TabStop = True
        Me.Radio屋根仕上13.Text = "瓦屋根（葺き土なし）"
        Me.Radio屋根仕上13.UseVisualStyleBackColor = True
        '
        'Radio屋根仕上12
        '
        Me.Radio屋根仕上12.AutoSize = True
        Me.Radio屋根仕上12.Location = New System.Drawing.Point(7, 47)
        Me.Radio屋根仕上12.Name = "Radio屋根仕上12"
        Me.Radio屋根仕上12.Size = New System.Drawing.Size(131, 16)
        Me.Radio屋根仕上12.TabIndex = 45
        Me.Radio屋根仕上12.TabStop = True
        Me.Radio屋根仕上12.Text = "繊維混入セメント瓦"
        Me.Radio屋根仕上12.UseVisualStyleBackColor = True
        '
        'Radio屋根仕上11
        '
        Me.Radio屋根仕上11.AutoSize = True
        Me.Radio屋根仕上11.Location = New System.Drawing.Point(7, 31)
        Me.Radio屋根仕上11.Name = "Radio屋根仕上11"
        Me.Radio屋根仕上11.Size = New System.Drawing.Size(71, 16)
        Me.Radio屋根仕上11.TabIndex = 44
        Me.Radio屋根仕上11.TabStop = True
        Me.Radio屋根仕上11.Text = "鉄板瓦棒"
        Me.Radio屋根仕上11.UseVisualStyleBackColor = True
        '
        'Label70
        '
        Me.Label70.AutoSize = True
        Me.Label70.Location = New System.Drawing.Point(628, 97)
        Me.Label70.Name = "Label70"
        Me.Label70.Size = New System.Drawing.Size(53, 12)
        Me.Label70.TabIndex = 39
        Me.Label70.Text = "重量(kN)"
        '
        'Label71
        '
        Me.Label71.AutoSize = True
        Me.Label71.Location = New System.Drawing.Point(624, 55)
        Me.Label71.Name = "Label71"
        Me.Label71.Size = New System.Drawing.Size(77, 12)
        Me.Label71.TabIndex = 38
        Me.Label71.Text = "屋根面積(㎡)"
        '
        'Panel属性移動
        '
        Me.Panel属性移動.BackColor = System.Drawing.Color.Teal
        Me.Panel属性移動.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel属性移動.Controls.Add(Me.Labelオフセット)
        Me.Panel属性移動.Controls.Add(Me.Text属性移動座標Ｙ)
        Me.Panel属性移動.Controls.Add(Me.Text属性移動座標Ｘ)
        Me.Panel属性移動.Controls.Add(Me.Label座標)
        Me.Panel属性移動.Controls.Add(Me.LabelＹ方向)
        Me.Panel属性移動.Controls.Add(Me.LabelＸ方向)
        Me.Panel属性移動.Controls.Add(Me.Text属性移動Ｙ)
        Me.Panel属性移動.Controls.Add(Me.Text属性移動Ｘ)
        Me.Panel属性移動.Controls.Add(Me.Button属性移動設定)
        Me.Panel属性移動.Controls.Add(Me.Label98)
        Me.Panel属性移動.Controls.Add(Me.Label97)
        Me.Panel属性移動.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Panel属性移動.Location = New System.Drawing.Point(12, 661)
        Me.Panel属性移動.Name = "Panel属性移動"
        Me.Panel属性移動.Size = New System.Drawing.Size(210, 103)
        Me.Panel属性移動.TabIndex = 22
        Me.Panel属性移動.Visible = False
        '
        'Labelオフセット
        '
        Me.Labelオフセット.AutoSize = True
        Me.Labelオフセット.BackColor = System.Drawing.Color.Teal
        Me.Labelオフセット.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Labelオフセット.ForeColor = System.Drawing.Color.White
        Me.Labelオフセット.Location = New System.Drawing.Point(126, 8)
        Me.Labelオフセット.Name = "Labelオフセット"
        Me.Labelオフセット.Size = New System.Drawing.Size(65, 12)
        Me.Labelオフセット.TabIndex = 29
        Me.Labelオフセット.Text = "オフセット"
        '
        'Text属性移動座標Ｙ
        '
        Me.Text属性移動座標Ｙ.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Text属性移動座標Ｙ.Location = New System.Drawing.Point(62, 50)
        Me.Text属性移動座標Ｙ.Name = "Text属性移動座標Ｙ"
        Me.Text属性移動座標Ｙ.Size = New System.Drawing.Size(60, 19)
        Me.Text属性移動座標Ｙ.TabIndex = 28
        Me.Text属性移動座標Ｙ.Tag = "352"
        '
        'Text属性移動座標Ｘ
        '
        Me.Text属性移動座標Ｘ.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Text属性移動座標Ｘ.Location = New System.Drawing.Point(62, 27)
        Me.Text属性移動座標Ｘ.Name = "Text属性移動座標Ｘ"
        Me.Text属性移動座標Ｘ.Size = New System.Drawing.Size(60, 19)
        Me.Text属性移動座標Ｘ.TabIndex = 27
        Me.Text属性移動座標Ｘ.Tag = "351"
        '
        'Label座標
        '
        Me.Label座標.AutoSize = True
        Me.Label座標.BackColor = System.Drawing.Color.Teal
        Me.Label座標.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label座標.ForeColor = System.Drawing.Color.White
        Me.Label座標.Location = New System.Drawing.Point(80, 8)
        Me.Label座標.Name = "Label座標"
        Me.Label座標.Size = New System.Drawing.Size(29, 12)
        Me.Label座標.TabIndex = 26
        Me.Label座標.Text = "座標"
        '
        'LabelＹ方向
        '
        Me.LabelＹ方向.AutoSize = True
        Me.LabelＹ方向.BackColor = System.Drawing.Color.Teal
        Me.LabelＹ方向.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabelＹ方向.ForeColor = System.Drawing.Color.White
        Me.LabelＹ方向.Location = New System.Drawing.Point(12, 53)
        Me.LabelＹ方向.Name = "LabelＹ方向"
        Me.LabelＹ方向.Size = New System.Drawing.Size(41, 12)
        Me.LabelＹ方向.TabIndex = 25
        Me.LabelＹ方向.Text = "Ｙ方向"
        '
        'LabelＸ方向
        '
        Me.LabelＸ方向.AutoSize = True
        Me.LabelＸ方向.BackColor = System.Drawing.Color.Teal
        Me.LabelＸ方向.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabelＸ方向.ForeColor = System.Drawing.Color.White
        Me.LabelＸ方向.Location = New System.Drawing.Point(12, 30)
        Me.LabelＸ方向.Name = "LabelＸ方向"
        Me.LabelＸ方向.Size = New System.Drawing.Size(41, 12)
        Me.LabelＸ方向.TabIndex = 24
        Me.LabelＸ方向.Text = "Ｘ方向"
        '
        'Text属性移動Ｙ
        '
        Me.Text属性移動Ｙ.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Text属性移動Ｙ.Location = New System.Drawing.Point(126, 50)
        Me.Text属性移動Ｙ.Name = "Text属性移動Ｙ"
        Me.Text属性移動Ｙ.Size = New System.Drawing.Size(53, 19)
        Me.Text属性移動Ｙ.TabIndex = 6
        Me.Text属性移動Ｙ.Tag = "354"
        '
        'Text属性移動Ｘ
        '
        Me.Text属性移動Ｘ.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Text属性移動Ｘ.Location = New System.Drawing.Point(126, 27)
        Me.Text属性移動Ｘ.Name = "Text属性移動Ｘ"
        Me.Text属性移動Ｘ.Size = New System.Drawing.Size(53, 19)
        Me.Text属性移動Ｘ.TabIndex = 5
        Me.Text属性移動Ｘ.Tag = "353"
        '
        'Button属性移動設定
        '
        Me.Button属性移動設定.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button属性移動設定.Location = New System.Drawing.Point(65, 73)
        Me.Button属性移動設定.Name = "Button属性移動設定"
        Me.Button属性移動設定.Size = New System.Drawing.Size(77, 20)
        Me.Button属性移動設定.TabIndex = 16
        Me.Button属性移動設定.Text = "設　定"
        Me.Button属性移動設定.UseVisualStyleBackColor = True
        '
        'Label98
        '
        Me.Label98.AutoSize = True
        Me.Label98.BackColor = System.Drawing.Color.Teal
        Me.Label98.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label98.ForeColor = System.Drawing.Color.White
        Me.Label98.Location = New System.Drawing.Point(182, 53)
        Me.Label98.Name = "Label98"
        Me.Label98.Size = New System.Drawing.Size(17, 12)
        Me.Label98.TabIndex = 15
        Me.Label98.Text = "mm"
        '
        'Label97
        '
        Me.Label97.AutoSize = True
        Me.Label97.BackColor = System.Drawing.Color.Teal
        Me.Label97.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label97.ForeColor = System.Drawing.Color.White
        Me.Label97.Location = New System.Drawing.Point(182, 30)
        Me.Label97.Name = "Label97"
        Me.Label97.Size = New System.Drawing.Size(17, 12)
        Me.Label97.TabIndex = 14
        Me.Label97.Text = "mm"
        '
        'Panel進捗
        '
        Me.Panel進捗.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
    End Sub

End Class
