Partial Class maincad
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart9()
        Label80.Text = "採用重量(kN)"
        '
        'Label95
        '
        Me.Label95.AutoSize = True
        Me.Label95.Location = New System.Drawing.Point(155, 13)
        Me.Label95.Name = "Label95"
        Me.Label95.Size = New System.Drawing.Size(47, 12)
        Me.Label95.TabIndex = 65
        Me.Label95.Text = "(kN/㎡)"
        '
        'Label96
        '
        Me.Label96.AutoSize = True
        Me.Label96.Location = New System.Drawing.Point(120, 81)
        Me.Label96.Name = "Label96"
        Me.Label96.Size = New System.Drawing.Size(29, 12)
        Me.Label96.TabIndex = 60
        Me.Label96.Text = "軸組"
        '
        'Label99
        '
        Me.Label99.AutoSize = True
        Me.Label99.Location = New System.Drawing.Point(120, 56)
        Me.Label99.Name = "Label99"
        Me.Label99.Size = New System.Drawing.Size(29, 12)
        Me.Label99.TabIndex = 59
        Me.Label99.Text = "内部"
        '
        'Label100
        '
        Me.Label100.AutoSize = True
        Me.Label100.Location = New System.Drawing.Point(120, 31)
        Me.Label100.Name = "Label100"
        Me.Label100.Size = New System.Drawing.Size(29, 12)
        Me.Label100.TabIndex = 58
        Me.Label100.Text = "外部"
        '
        'Text外壁仕上重量23
        '
        Me.Text外壁仕上重量23.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text外壁仕上重量23.Location = New System.Drawing.Point(150, 78)
        Me.Text外壁仕上重量23.Name = "Text外壁仕上重量23"
        Me.Text外壁仕上重量23.Size = New System.Drawing.Size(55, 19)
        Me.Text外壁仕上重量23.TabIndex = 57
        Me.Text外壁仕上重量23.Tag = "183"
        '
        'Text外壁仕上重量22
        '
        Me.Text外壁仕上重量22.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text外壁仕上重量22.Location = New System.Drawing.Point(150, 53)
        Me.Text外壁仕上重量22.Name = "Text外壁仕上重量22"
        Me.Text外壁仕上重量22.Size = New System.Drawing.Size(55, 19)
        Me.Text外壁仕上重量22.TabIndex = 56
        Me.Text外壁仕上重量22.Tag = "182"
        '
        'Label101
        '
        Me.Label101.AutoSize = True
        Me.Label101.Location = New System.Drawing.Point(211, 13)
        Me.Label101.Name = "Label101"
        Me.Label101.Size = New System.Drawing.Size(47, 12)
        Me.Label101.TabIndex = 55
        Me.Label101.Text = "長さ(m)"
        '
        'Text外壁仕上重量21
        '
        Me.Text外壁仕上重量21.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text外壁仕上重量21.Location = New System.Drawing.Point(150, 28)
        Me.Text外壁仕上重量21.Name = "Text外壁仕上重量21"
        Me.Text外壁仕上重量21.Size = New System.Drawing.Size(55, 19)
        Me.Text外壁仕上重量21.TabIndex = 42
        Me.Text外壁仕上重量21.Tag = "181"
        '
        'Text外壁長2
        '
        Me.Text外壁長2.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text外壁長2.Location = New System.Drawing.Point(211, 28)
        Me.Text外壁長2.Name = "Text外壁長2"
        Me.Text外壁長2.Size = New System.Drawing.Size(55, 19)
        Me.Text外壁長2.TabIndex = 40
        Me.Text外壁長2.Tag = "184"
        '
        'Button外壁重量計算2
        '
        Me.Button外壁重量計算2.Location = New System.Drawing.Point(322, 103)
        Me.Button外壁重量計算2.Name = "Button外壁重量計算2"
        Me.Button外壁重量計算2.Size = New System.Drawing.Size(70, 25)
        Me.Button外壁重量計算2.TabIndex = 50
        Me.Button外壁重量計算2.Text = "重量計算"
        Me.Button外壁重量計算2.UseVisualStyleBackColor = True
        '
        'Text外壁重量2
        '
        Me.Text外壁重量2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Text外壁重量2.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text外壁重量2.Location = New System.Drawing.Point(333, 28)
        Me.Text外壁重量2.Name = "Text外壁重量2"
        Me.Text外壁重量2.ReadOnly = True
        Me.Text外壁重量2.Size = New System.Drawing.Size(55, 19)
        Me.Text外壁重量2.TabIndex = 47
        Me.Text外壁重量2.Tag = "186"
        '
        'GroupBox40
        '
        Me.GroupBox40.Controls.Add(Me.Radio外壁仕上20)
        Me.GroupBox40.Controls.Add(Me.Radio外壁仕上23)
        Me.GroupBox40.Controls.Add(Me.Radio外壁仕上22)
        Me.GroupBox40.Controls.Add(Me.Radio外壁仕上21)
        Me.GroupBox40.Location = New System.Drawing.Point(6, 18)
        Me.GroupBox40.Name = "GroupBox40"
        Me.GroupBox40.Size = New System.Drawing.Size(113, 80)
        Me.GroupBox40.TabIndex = 43
        Me.GroupBox40.TabStop = False
        Me.GroupBox40.Text = "外壁荷重  kN/㎡"
        '
        'Radio外壁仕上20
        '
        Me.Radio外壁仕上20.AutoSize = True
        Me.Radio外壁仕上20.Location = New System.Drawing.Point(7, 15)
        Me.Radio外壁仕上20.Name = "Radio外壁仕上20"
        Me.Radio外壁仕上20.Size = New System.Drawing.Size(71, 16)
        Me.Radio外壁仕上20.TabIndex = 50
        Me.Radio外壁仕上20.TabStop = True
        Me.Radio外壁仕上20.Text = "指定なし"
        Me.Radio外壁仕上20.UseVisualStyleBackColor = True
        '
        'Radio外壁仕上23
        '
        Me.Radio外壁仕上23.AutoSize = True
        Me.Radio外壁仕上23.Location = New System.Drawing.Point(7, 63)
        Me.Radio外壁仕上23.Name = "Radio外壁仕上23"
        Me.Radio外壁仕上23.Size = New System.Drawing.Size(107, 16)
        Me.Radio外壁仕上23.TabIndex = 46
        Me.Radio外壁仕上23.TabStop = True
        Me.Radio外壁仕上23.Text = "非常に重い外壁"
        Me.Radio外壁仕上23.UseVisualStyleBackColor = True
        '
        'Radio外壁仕上22
        '
        Me.Radio外壁仕上22.AutoSize = True
        Me.Radio外壁仕上22.Location = New System.Drawing.Point(7, 47)
        Me.Radio外壁仕上22.Name = "Radio外壁仕上22"
        Me.Radio外壁仕上22.Size = New System.Drawing.Size(71, 16)
        Me.Radio外壁仕上22.TabIndex = 45
        Me.Radio外壁仕上22.TabStop = True
        Me.Radio外壁仕上22.Text = "重い外壁"
        Me.Radio外壁仕上22.UseVisualStyleBackColor = True
        '
        'Radio外壁仕上21
        '
        Me.Radio外壁仕上21.AutoSize = True
        Me.Radio外壁仕上21.Location = New System.Drawing.Point(7, 31)
        Me.Radio外壁仕上21.Name = "Radio外壁仕上21"
        Me.Radio外壁仕上21.Size = New System.Drawing.Size(71, 16)
        Me.Radio外壁仕上21.TabIndex = 44
        Me.Radio外壁仕上21.TabStop = True
        Me.Radio外壁仕上21.Text = "軽い外壁"
        Me.Radio外壁仕上21.UseVisualStyleBackColor = True
        '
        'Label103
        '
        Me.Label103.AutoSize = True
        Me.Label103.Location = New System.Drawing.Point(335, 13)
        Me.Label103.Name = "Label103"
        Me.Label103.Size = New System.Drawing.Size(53, 12)
        Me.Label103.TabIndex = 39
        Me.Label103.Text = "重量(kN)"
        '
        'Label104
        '
        Me.Label104.AutoSize = True
        Me.Label104.Location = New System.Drawing.Point(272, 13)
        Me.Label104.Name = "Label104"
        Me.Label104.Size = New System.Drawing.Size(53, 12)
        Me.Label104.TabIndex = 38
        Me.Label104.Text = "面積(㎡)"
        '
        'Group屋根重量2
        '
        Me.Group屋根重量2.BackColor = System.Drawing.SystemColors.Control
        Me.Group屋根重量2.Controls.Add(Me.Label75)
        Me.Group屋根重量2.Controls.Add(Me.GroupBox32)
        Me.Group屋根重量2.Controls.Add(Me.Label126)
        Me.Group屋根重量2.Controls.Add(Me.Text屋根採用重量2)
        Me.Group屋根重量2.Controls.Add(Me.Text屋根仕上重量21)
        Me.Group屋根重量2.Controls.Add(Me.Text屋根勾配係数2)
        Me.Group屋根重量2.Controls.Add(Me.Label127)
        Me.Group屋根重量2.Controls.Add(Me.Label128)
        Me.Group屋根重量2.Controls.Add(Me.Label129)
        Me.Group屋根重量2.Controls.Add(Me.Label130)
        Me.Group屋根重量2.Controls.Add(Me.Text屋根仕上重量23)
        Me.Group屋根重量2.Controls.Add(Me.Text屋根仕上重量22)
        Me.Group屋根重量2.Controls.Add(Me.Label131)
        Me.Group屋根重量2.Controls.Add(Me.Label132)
        Me.Group屋根重量2.Controls.Add(Me.Label133)
        Me.Group屋根重量2.Controls.Add(Me.Label134)
        Me.Group屋根重量2.Controls.Add(Me.Text軒の出係数2)
        Me.Group屋根重量2.Controls.Add(Me.Text屋根単位重量2)
        Me.Group屋根重量2.Controls.Add(Me.Button屋根単位重量計算2)
        Me.Group屋根重量2.Controls.Add(Me.Button屋根重量計算2)
        Me.Group屋根重量2.Controls.Add(Me.Button屋根面積計算2)
        Me.Group屋根重量2.Controls.Add(Me.Text屋根重量2)
        Me.Group屋根重量2.Controls.Add(Me.Text屋根面積2)
        Me.Group屋根重量2.Controls.Add(Me.GroupBox35)
        Me.Group屋根重量2.Controls.Add(Me.GroupBox36)
        Me.Group屋根重量2.Controls.Add(Me.GroupBox37)
        Me.Group屋根重量2.Controls.Add(Me.Label135)
        Me.Group屋根重量2.Controls.Add(Me.Label136)
        Me.Group屋根重量2.Location = New System.Drawing.Point(6, 474)
        Me.Group屋根重量2.Name = "Group屋根重量2"
        Me.Group屋根重量2.Size = New System.Drawing.Size(808, 180)
        Me.Group屋根重量2.TabIndex = 10
        Me.Group屋根重量2.TabStop = False
        Me.Group屋根重量2.Text = "２階屋根重量"
        '
        'Label75
        '
        Me.Label75.AutoSize = True
        Me.Label75.Location = New System.Drawing.Point(533, 115)
        Me.Label75.Name = "Label75"
        Me.Label75.Size = New System.Drawing.Size(89, 12)
        Me.Label75.TabIndex = 70
        Me.Label75.Text = "小屋裏重量含む"
        '
        'GroupBox32
        '
        Me.GroupBox32.Controls.Add(Me.Button小屋裏面積計算2)
        Me.GroupBox32.Controls.Add(Me.Button小屋裏重量計算2)
        Me.GroupBox32.Controls.Add(Me.Text小屋裏面積2)
        Me.GroupBox32.Controls.Add(Me.Label91)
        Me.GroupBox32.Controls.Add(Me.Text小屋裏積載2)
        Me.GroupBox32.Controls.Add(Me.Label92)
        Me.GroupBox32.Controls.Add(Me.Text小屋裏荷重2)
        Me.GroupBox32.Controls.Add(Me.Text小屋裏重量2)
        Me.GroupBox32.Controls.Add(Me.Label93)
        Me.GroupBox32.Controls.Add(Me.Label94)
        Me.GroupBox32.Location = New System.Drawing.Point(6, 128)
        Me.GroupBox32.Name = "GroupBox32"
        Me.GroupBox32.Size = New System.Drawing.Size(560, 45)
        Me.GroupBox32.TabIndex = 68
        Me.GroupBox32.TabStop = False
        '
        'Button小屋裏重量計算2
        '
        Me.Button小屋裏重量計算2.Location = New System.Drawing.Point(480, 14)
        Me.Button小屋裏重量計算2.Name = "Button小屋裏重量計算2"
        Me.Button小屋裏重量計算2.Size = New System.Drawing.Size(70, 25)
        Me.Button小屋裏重量計算2.TabIndex = 73
        Me.Button小屋裏重量計算2.Text = "重量計算"
        Me.Button小屋裏重量計算2.UseVisualStyleBackColor = True
        '
        'Text小屋裏面積2
        '
        Me.Text小屋裏面積2.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text小屋裏面積2.Location = New System.Drawing.Point(264, 16)
        Me.Text小屋裏面積2.Name = "Text小屋裏面積2"
        Me.Text小屋裏面積2.Size = New System.Drawing.Size(55, 19)
        Me.Text小屋裏面積2.TabIndex = 72
        Me.Text小屋裏面積2.Tag = "173"
        '
        'Label91
        '
        Me.Label91.AutoSize = True
        Me.Label91.Location = New System.Drawing.Point(252, 0)
        Me.Label91.Name = "Label91"
        Me.Label91.Size = New System.Drawing.Size(95, 12)
        Me.Label91.TabIndex = 71
        Me.Label91.Text = "小屋裏面積 (㎡)"
        '
        'Text小屋裏積載2
        '
        Me.Text小屋裏積載2.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text小屋裏積載2.Location = New System.Drawing.Point(142, 16)
        Me.Text小屋裏積載2.Name = "Text小屋裏積載2"
        Me.Text小屋裏積載2.Size = New System.Drawing.Size(55, 19)
        Me.Text小屋裏積載2.TabIndex = 70
        Me.Text小屋裏積載2.Tag = "172"
        '
        'Label92
        '
        Me.Label92.AutoSize = True
        Me.Label92.Location = New System.Drawing.Point(130, 0)
        Me.Label92.Name = "Label92"
        Me.Label92.Size = New System.Drawing.Size(113, 12)
        Me.Label92.TabIndex = 69
        Me.Label92.Text = "小屋裏積載 (kN/㎡)"
        '
        'Text小屋裏荷重2
        '
        Me.Text小屋裏荷重2.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text小屋裏荷重2.Location = New System.Drawing.Point(20, 16)
        Me.Text小屋裏荷重2.Name = "Text小屋裏荷重2"
        Me.Text小屋裏荷重2.Size = New System.Drawing.Size(55, 19)
        Me.Text小屋裏荷重2.TabIndex = 68
        Me.Text小屋裏荷重2.Tag = "171"
        '
        'Text小屋裏重量2
        '
        Me.Text小屋裏重量2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Text小屋裏重量2.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text小屋裏重量2.Location = New System.Drawing.Point(416, 16)
        Me.Text小屋裏重量2.Name = "Text小屋裏重量2"
        Me.Text小屋裏重量2.ReadOnly = True
        Me.Text小屋裏重量2.Size = New System.Drawing.Size(55, 19)
        Me.Text小屋裏重量2.TabIndex = 54
        Me.Text小屋裏重量2.Tag = "174"
        '
        'Label93
        '
        Me.Label93.AutoSize = True
        Me.Label93.Location = New System.Drawing.Point(404, 0)
        Me.Label93.Name = "Label93"
        Me.Label93.Size = New System.Drawing.Size(95, 12)
        Me.Label93.TabIndex = 67
        Me.Label93.Text = "小屋裏重量 (kN)"
        '
        'Label94
        '
        Me.Label94.AutoSize = True
        Me.Label94.Location = New System.Drawing.Point(8, 0)
        Me.Label94.Name = "Label94"
        Me.Label94.Size = New System.Drawing.Size(113, 12)
        Me.Label94.TabIndex = 55
        Me.Label94.Text = "小屋裏荷重 (kN/㎡)"
        '
        'Label126
        '
        Me.Label126.AutoSize = True
        Me.Label126.Location = New System.Drawing.Point(620, 139)
        Me.Label126.Name = "Label126"
        Me.Label126.Size = New System.Drawing.Size(83, 12)
        Me.Label126.TabIndex = 66
        Me.Label126.Text = "採用重量 (kN)"
        '
        'Text屋根採用重量2
        '
        Me.Text屋根採用重量2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Text屋根採用重量2.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text屋根採用重量2.Location = New System.Drawing.Point(627, 154)
        Me.Text屋根採用重量2.Name = "Text屋根採用重量2"
        Me.Text屋根採用重量2.Size = New System.Drawing.Size(55, 19)
        Me.Text屋根採用重量2.TabIndex = 65
        Me.Text屋根採用重量2.Tag = "170"
        '
        'Text屋根仕上重量21
        '
        Me.Text屋根仕上重量21.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text屋根仕上重量21.Location = New System.Drawing.Point(414, 28)
        Me.Text屋根仕上重量21.Name = "Text屋根仕上重量21"
        Me.Text屋根仕上重量21.Size = New System.Drawing.Size(55, 19)
        Me.Text屋根仕上重量21.TabIndex = 42
        Me.Text屋根仕上重量21.Tag = "161"
        '
        'Text屋根勾配係数2
        '
        Me.Text屋根勾配係数2.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text屋根勾配係数2.Location = New System.Drawing.Point(483, 28)
        Me.Text屋根勾配係数2.Name = "Text屋根勾配係数2"
        Me.Text屋根勾配係数2.Size = New System.Drawing.Size(55, 19)
        Me.Text屋根勾配係数2.TabIndex = 37
        Me.Text屋根勾配係数2.Tag = "165"
        '
        'Label127
        '
        Me.Label127.AutoSize = True
        Me.Label127.Location = New System.Drawing.Point(420, 13)
        Me.Label127.Name = "Label127"
        Me.Label127.Size = New System.Drawing.Size(47, 12)
        Me.Label127.TabIndex = 64
        Me.Label127.Text = "(kN/㎡)"
        '
        'Label128
        '
        Me.Label128.AutoSize = True
        Me.Label128.Location = New System.Drawing.Point(550, 13)
        Me.Label128.Name = "Label128"
        Me.Label128.Size = New System.Drawing.Size(65, 12)
        Me.Label128.TabIndex = 63
        Me.Label128.Text = "軒の出係数"
        '
        'Label129
        '
        Me.Label129.AutoSize = True
        Me.Label129.Location = New System.Drawing.Point(486, 13)
        Me.Label129.Name = "Label129"
        Me.Label129.Size = New System.Drawing.Size(53, 12)
        Me.Label129.TabIndex = 62
        Me.Label129.Text = "勾配係数"
        '
        'Label130
        '
        Me.Label130.AutoSize = True
        Me.Label130.Location = New System.Drawing.Point(468, 31)
        Me.Label130.Name = "Label130"
        Me.Label130.Size = New System.Drawing.Size(17, 12)
        Me.Label130.TabIndex = 61
        Me.Label130.Text = "×"
        '
        'Text屋根仕上重量23
        '
        Me.Text屋根仕上重量23.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text屋根仕上重量23.Location = New System.Drawing.Point(414, 78)
        Me.Text屋根仕上重量23.Name = "Text屋根仕上重量23"
        Me.Text屋根仕上重量23.Size = New System.Drawing.Size(55, 19)
        Me.Text屋根仕上重量23.TabIndex = 60
        Me.Text屋根仕上重量23.Tag = "163"
        '
        'Text屋根仕上重量22
        '
        Me.Text屋根仕上重量22.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text屋根仕上重量22.Location = New System.Drawing.Point(414, 53)
        Me.Text屋根仕上重量22.Name = "Text屋根仕上重量22"
        Me.Text屋根仕上重量22.Size = New System.Drawing.Size(55, 19)
        Me.Text屋根仕上重量22.TabIndex = 59
        Me.Text屋根仕上重量22.Tag = "162"
        '
        'Label131
        '
        Me.Label131.AutoSize = True
        Me.Label131.Location = New System.Drawing.Point(359, 81)
        Me.Label131.Name = "Label131"
        Me.Label131.Size = New System.Drawing.Size(53, 12)
        Me.Label131.TabIndex = 58
        Me.Label131.Text = "天井仕上"
        '
        'Label132
        '
        Me.Label132.AutoSize = True
        Me.Label132.Location = New System.Drawing.Point(360, 56)
        Me.Label132.Name = "Label132"
        Me.Label132.Size = New System.Drawing.Size(41, 12)
        Me.Label132.TabIndex = 57
        Me.Label132.Text = "小屋組"
        '
        'Label133
        '
        Me.Label133.AutoSize = True
        Me.Label133.Location = New System.Drawing.Point(359, 31)
        Me.Label133.Name = "Label133"
        Me.Label133.Size = New System.Drawing.Size(53, 12)
        Me.Label133.TabIndex = 56
        Me.Label133.Text = "屋根葺材"
        '
        'Label134
        '
        Me.Label134.AutoSize = True
        Me.Label134.Location = New System.Drawing.Point(620, 13)
        Me.Label134.Name = "Label134"
        Me.Label134.Size = New System.Drawing.Size(95, 12)
        Me.Label134.TabIndex = 53
        Me.Label134.Text = "単位重量(kN/㎡)"
        '
        'Text軒の出係数2
        '
        Me.Text軒の出係数2.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text軒の出係数2.Location = New System.Drawing.Point(555, 28)
        Me.Text軒の出係数2.Name = "Text軒の出係数2"
        Me.Text軒の出係数2.Size = New System.Drawing.Size(55, 19)
        Me.Text軒の出係数2.TabIndex = 40
        Me.Text軒の出係数2.Tag = "167"
        '
        'Text屋根単位重量2
        '
        Me.Text屋根単位重量2.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text屋根単位重量2.Location = New System.Drawing.Point(627, 27)
        Me.Text屋根単位重量2.Name = "Text屋根単位重量2"
        Me.Text屋根単位重量2.Size = New System.Drawing.Size(55, 19)
        Me.Text屋根単位重量2.TabIndex = 52
        Me.Text屋根単位重量2.Tag = "166"
        '
        'Button屋根単位重量計算2
        '
        Me.Button屋根単位重量計算2.Location = New System.Drawing.Point(712, 26)
        Me.Button屋根単位重量計算2.Name = "Button屋根単位重量計算2"
        Me.Button屋根単位重量計算2.Size = New System.Drawing.Size(90, 25)
        Me.Button屋根単位重量計算2.TabIndex = 51
        Me.Button屋根単位重量計算2.Text = "単位重量計算"
        Me.Button屋根単位重量計算2.UseVisualStyleBackColor = True
        '
        'Button屋根重量計算2
        '
        Me.Button屋根重量計算2.Location = New System.Drawing.Point(712, 110)
        Me.Button屋根重量計算2.Name = "Button屋根重量計算2"
        Me.Button屋根重量計算2.Size = New System.Drawing.Size(90, 25)
        Me.Button屋根重量計算2.TabIndex = 50
        Me.Button屋根重量計算2.Text = "重量計算"
        Me.Button屋根重量計算2.UseVisualStyleBackColor = True
        '
        'Text屋根重量2
        '
        Me.Text屋根重量2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Text屋根重量2.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text屋根重量2.Location = New System.Drawing.Point(627, 112)
        Me.Text屋根重量2.Name = "Text屋根重量2"
        Me.Text屋根重量2.ReadOnly = True
        Me.Text屋根重量2.Size = New System.Drawing.Size(55, 19)
        Me.Text屋根重量2.TabIndex = 47
        Me.Text屋根重量2.Tag = "169"
        '
        'Text屋根面積2
        '
        Me.Text屋根面積2.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text屋根面積2.Location = New System.Drawing.Point(627, 70)
        Me.Text屋根面積2.Name = "Text屋根面積2"
        Me.Text屋根面積2.Size = New System.Drawing.Size(55, 19)
        Me.Text屋根面積2.TabIndex = 46
        Me.Text屋根面積2.Tag = "168"
        '
        'GroupBox35
        '
        Me.GroupBox35.Controls.Add(Me.Radio屋根勾配20)
        Me.GroupBox35.Controls.Add(Me.Radio屋根勾配24)
        Me.GroupBox35.Controls.Add(Me.Radio屋根勾配23)
        Me.GroupBox35.Controls.Add(Me.Radio屋根勾配22)
        Me.GroupBox35.Controls.Add(Me.Radio屋根勾配21)
        Me.GroupBox35.Location = New System.Drawing.Point(167, 18)
        Me.GroupBox35.Name = "GroupBox35"
        Me.GroupBox35.Size = New System.Drawing.Size(91, 100)
        Me.GroupBox35.TabIndex = 45
        Me.GroupBox35.TabStop = False
        Me.GroupBox35.Text = "屋根勾配係数"
        '
        'Radio屋根勾配20
        '
        Me.Radio屋根勾配20.AutoSize = True
        Me.Radio屋根勾配20.Location = New System.Drawing.Point(7, 15)
        Me.Radio屋根勾配20.Name = "Radio屋根勾配20"
        Me.Radio屋根勾配20.Size = New System.Drawing.Size(71, 16)
        Me.Radio屋根勾配20.TabIndex = 50
        Me.Radio屋根勾配20.TabStop = True
        Me.Radio屋根勾配20.Text = "指定なし"
        Me.Radio屋根勾配20.UseVisualStyleBackColor = True
        '
        'Radio屋根勾配24
        '
        Me.Radio屋根勾配24.AutoSize = True
        Me.Radio屋根勾配24.Location = New System.Drawing.Point(7, 79)
        Me.Radio屋根勾配24.Name = "Radio屋根勾配24"
        Me.Radio屋根勾配24.Size = New System.Drawing.Size(59, 16)
        Me.Radio屋根勾配24.TabIndex = 47
        Me.Radio屋根勾配24.TabStop = True
        Me.Radio屋根勾配24.Text = "５寸超"
        Me.Radio屋根勾配24.UseVisualStyleBackColor = True
        '
        'Radio屋根勾配23
        '
        Me.Radio屋根勾配23.AutoSize = True
        Me.Radio屋根勾配23.Location = New System.Drawing.Point(7, 63)
        Me.Radio屋根勾配23.Name = "Radio屋根勾配23"
        Me.Radio屋根勾配23.Size = New System.Drawing.Size(47, 16)
        Me.Radio屋根勾配23.TabIndex = 46
        Me.Radio屋根勾配23.TabStop = True
        Me.Radio屋根勾配23.Text = "５寸"
        Me.Radio屋根勾配23.UseVisualStyleBackColor = True
        '
        'Radio屋根勾配22
        '
        Me.Radio屋根勾配22.AutoSize = True
        Me.Radio屋根勾配22.Location = New System.Drawing.Point(7, 47)
        Me.Radio屋根勾配22.Name = "Radio屋根勾配22"
        Me.Radio屋根勾配22.Size = New System.Drawing.Size(47, 16)
        Me.Radio屋根勾配22.TabIndex = 45
        Me.Radio屋根勾配22.TabStop = True
        Me.Radio屋根勾配22.Text = "４寸"
        Me.Radio屋根勾配22.UseVisualStyleBackColor = True
        '
        'Radio屋根勾配21
        '
        Me.Radio屋根勾配21.AutoSize = True
        Me.Radio屋根勾配21.Location = New System.Drawing.Point(7, 31)
        Me.Radio屋根勾配21.Name = "Radio屋根勾配21"
        Me.Radio屋根勾配21.Size = New System.Drawing.Size(71, 16)
        Me.Radio屋根勾配21.TabIndex = 44
        Me.Radio屋根勾配21.TabStop = True
        Me.Radio屋根勾配21.Text = "３寸以下"
        Me.Radio屋根勾配21.UseVisualStyleBackColor = True
        '
        'GroupBox36
        '
        Me.GroupBox36.Controls.Add(Me.Radio軒の出20)
        Me.GroupBox36.Controls.Add(Me.Radio軒の出24)
        Me.GroupBox36.Controls.Add(Me.Radio軒の出23)
        Me.GroupBox36.Controls.Add(Me.Radio軒の出22)
        Me.GroupBox36.Controls.Add(Me.Radio軒の出21)
        Me.GroupBox36.Location = New System.Drawing.Point(264, 18)
        Me.GroupBox36.Name = "GroupBox36"
        Me.GroupBox36.Size = New System.Drawing.Size(90, 100)
        Me.GroupBox36.TabIndex = 44
        Me.GroupBox36.TabStop = False
        Me.GroupBox36.Text = "軒の出係数"
        '
        'Radio軒の出20
        '
        Me.Radio軒の出20.AutoSize = True
        Me.Radio軒の出20.Location = New System.Drawing.Point(7, 15)
        Me.Radio軒の出20.Name = "Radio軒の出20"
        Me.Radio軒の出20.Size = New System.Drawing.Size(71, 16)
        Me.Radio軒の出20.TabIndex = 49
        Me.Radio軒の出20.TabStop = True
        Me.Radio軒の出20.Text = "直接入力"
        Me.Radio軒の出20.UseVisualStyleBackColor = True
        '
        'Radio軒の出24
        '
        Me.Radio軒の出24.AutoSize = True
        Me.Radio軒の出24.Location = New System.Drawing.Point(7, 79)
        Me.Radio軒の出24.Name = "Radio軒の出24"
        Me.Radio軒の出24.Size = New System.Drawing.Size(65, 16)
        Me.Radio軒の出24.TabIndex = 47
        Me.Radio軒の出24.TabStop = True
        Me.Radio軒の出24.Text = "900mm超"
        Me.Radio軒の出24.UseVisualStyleBackColor = True
        '
        'Radio軒の出23
        '
        Me.Radio軒の出23.AutoSize = True
        Me.Radio軒の出23.Location = New System.Drawing.Point(7, 63)
        Me.Radio軒の出23.Name = "Radio軒の出23"
        Me.Radio軒の出23.Size = New System.Drawing.Size(77, 16)
        Me.Radio軒の出23.TabIndex = 46
        Me.Radio軒の出23.TabStop = True
        Me.Radio軒の出23.Text = "900mm以下"
        Me.Radio軒の出23.UseVisualStyleBackColor = True
        '
        'Radio軒の出22
        '
        Me.Radio軒の出22.AutoSize = True
        Me.Radio軒の出22.Location = New System.Drawing.Point(7, 47)
        Me.Radio軒の出22.Name = "Radio軒の出22"
        Me.Radio軒の出22.Size = New System.Drawing.Size(77, 16)
        Me.Radio軒の出22.TabIndex = 45
        Me.Radio軒の出22.TabStop = True
        Me.Radio軒の出22.Text = "600mm以下"
        Me.Radio軒の出22.UseVisualStyleBackColor = True
        '
        'Radio軒の出21
        '
        Me.Radio軒の出21.AutoSize = True
        Me.Radio軒の出21.Location = New System.Drawing.Point(7, 31)
        Me.Radio軒の出21.Name = "Radio軒の出21"
        Me.Radio軒の出21.Size = New System.Drawing.Size(77, 16)
        Me.Radio軒の出21.TabIndex = 44
        Me.Radio軒の出21.TabStop = True
        Me.Radio軒の出21.Text = "450mm以下"
        Me.Radio軒の出21.UseVisualStyleBackColor = True
        '
        'GroupBox37
        '
        Me.GroupBox37.Controls.Add(Me.Radio屋根仕上20)
        Me.GroupBox37.Controls.Add(Me.Radio屋根仕上24)
        Me.GroupBox37.Controls.Add(Me.Radio屋根仕上23)
        Me.GroupBox37.Controls.Add(Me.Radio屋根仕上22)
        Me.GroupBox37.Controls.Add(Me.Radio屋根仕上21)
        Me.GroupBox37.Location = New System.Drawing.Point(6, 18)
        Me.GroupBox37.Name = "GroupBox37"
        Me.GroupBox37.Size = New System.Drawing.Size(155, 100)
        Me.GroupBox37.TabIndex = 43
        Me.GroupBox37.TabStop = False
        Me.GroupBox37.Text = "屋根仕上荷重  kN/㎡"
        '
        'Radio屋根仕上20
        '
        Me.Radio屋根仕上20.AutoSize = True
        Me.Radio屋根仕上20.Location = New System.Drawing.Point(7, 15)
        Me.Radio屋根仕上20.Name = "Radio屋根仕上20"
        Me.Radio屋根仕上20.Size = New System.Drawing.Size(71, 16)
        Me.Radio屋根仕上20.TabIndex = 50
        Me.Radio屋根仕上20.TabStop = True
        Me.Radio屋根仕上20.Text = "指定なし"
        Me.Radio屋根仕上20.UseVisualStyleBackColor = True
        '
        'Radio屋根仕上24
        '
        Me.Radio屋根仕上24.AutoSize = True
        Me.Radio屋根仕上24.Location = New System.Drawing.Point(7, 79)
        Me.Radio屋根仕上24.Name = "Radio屋根仕上24"
        Me.Radio屋根仕上24.Size = New System.Drawing.Size(143, 16)
        Me.Radio屋根仕上24.TabIndex = 47
        Me.Radio屋根仕上24.TabStop = True
        Me.Radio屋根仕上24.Text = "瓦屋根（葺き土あり）"
        Me.Radio屋根仕上24.UseVisualStyleBackColor = True
        '
        'Radio屋根仕上23
        '
        Me.Radio屋根仕上23.AutoSize = True
        Me.Radio屋根仕上23.Location = New System.Drawing.Point(7, 63)
        Me.Radio屋根仕上23.Name = "Radio屋根仕上23"
        Me.Radio屋根仕上23.Size = New System.Drawing.Size(143, 16)
        Me.Radio屋根仕上23.TabIndex = 46
        Me.Radio屋根仕上23.TabStop = True
        Me.Radio屋根仕上23.Text = "瓦屋根（葺き土なし）"
        Me.Radio屋根仕上23.UseVisualStyleBackColor = True
        '
        'Radio屋根仕上22
        '
        Me.Radio屋根仕上22.AutoSize = True
        Me.Radio屋根仕上22.Location = New System.Drawing.Point(7, 47)
        Me.Radio屋根仕上22.Name = "Radio屋根仕上22"
        Me.Radio屋根仕上22.Size = New System.Drawing.Size(131, 16)
        Me.Radio屋根仕上22.TabIndex = 45
        Me.Radio屋根仕上22.TabStop = True
        Me.Radio屋根仕上22.Text = "繊維混入セメント瓦"
        Me.Radio屋根仕上22.UseVisualStyleBackColor = True
        '
        'Radio屋根仕上21
        '
        Me.Radio屋根仕上21.AutoSize = True
        Me.Radio屋根仕上21.Location = New System.Drawing.Point(7, 31)
        Me.Radio屋根仕上21.Name = "Radio屋根仕上21"
        Me.Radio屋根仕上21.Size = New System.Drawing.Size(71, 16)
        Me.Radio屋根仕上21.TabIndex = 44
        Me.Radio屋根仕上21.TabStop = True
        Me.Radio屋根仕上21.Text = "鉄板瓦棒"
        Me.Radio屋根仕上21.UseVisualStyleBackColor = True
        '
        'Label135
        '
        Me.Label135.AutoSize = True
        Me.Label135.Location = New System.Drawing.Point(628, 97)
        Me.Label135.Name = "Label135"
        Me.Label135.Size = New System.Drawing.Size(59, 12)
        Me.Label135.TabIndex = 39
        Me.Label135.Text = "重量 (kN)"
        '
        'Label136
        '
        Me.Label136.AutoSize = True
        Me.Label136.Location = New System.Drawing.Point(624, 55)
        Me.Label136.Name = "Label136"
        Me.Label136.Size = New System.Drawing.Size(77, 12)
        Me.Label136.TabIndex = 38
        Me.Label136.Text = "屋根面積(㎡)"
        '
        'Groupバルコニー重量1
        '
        Me.Groupバルコニー重量1.BackColor = System.Drawing.SystemColors.Control
        Me.Groupバルコニー重量1.Controls.Add(Me.Button地耐力登録7)
        Me.Groupバルコニー重量1.Controls.Add(Me.Label85)
        Me.Groupバルコニー重量1.Controls.Add(Me.Textバル採用重量1)
        Me.Groupバルコニー重量1.Controls.Add(Me.Label86)
        Me.Groupバルコニー重量1.Controls.Add(Me.Label87)
        Me.Groupバルコニー重量1.Controls.Add(Me.Textバル積載1)
        Me.Groupバルコニー重量1.Controls.Add(Me.Textバル荷重1)
        Me.Groupバルコニー重量1.Controls.Add(Me.Buttonバル床重量計算1)
        Me.Groupバルコニー重量1.Controls.Add(Me.Buttonバル床面積計算1)
        Me.Groupバルコニー重量1.Controls.Add(Me.Textバル重量1)
        Me.Groupバルコニー重量1.Controls.Add(Me.Textバル面積1)
        Me.Groupバルコニー重量1.Controls.Add(Me.Label88)
        Me.Groupバルコニー重量1.Controls.Add(Me.Label89)
        Me.Groupバルコニー重量1.Location = New System.Drawing.Point(414, 333)
        Me.Groupバルコニー重量1.Name = "Groupバルコニー重量1"
        Me.Groupバルコニー重量1.Size = New System.Drawing.Size(400, 135)
        Me.Groupバルコニー重量1.TabIndex = 4
        Me.Groupバルコニー重量1.TabStop = False
        Me.Groupバルコニー重量1.Text = "バルコニー重量"
        '
        'Button地耐力登録7
        '
        Me.Button地耐力登録7.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Button地耐力登録7.Location = New System.Drawing.Point(75, 103)
        Me.Button地耐力登録7.Name = "Button地耐力登録7"
        Me.Button地耐力登録7.Size = New System.Drawing.Size(40, 25)
        Me.Button地耐力登録7.TabIndex = 78
        Me.Button地耐力登録7.Text = "登録"
        Me.Button地耐力登録7.UseVisualStyleBackColor = False
        '
        'Label85
        '
        Me.Label85.AutoSize = True
        Me.Label85.Location = New System.Drawing.Point(240, 55)
        Me.Label85.Name = "Label85"
        Me.Label85.Size = New System.Drawing.Size(77, 12)
        Me.Label85.TabIndex = 57
        Me.Label85.Text = "採用重量(kN)"
        '
        'Textバル採用重量1
        '
        Me.Textバル採用重量1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Textバル採用重量1.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Textバル採用重量1.Location = New System.Drawing.Point(240, 70)
        Me.Textバル採用重量1.Name = "Textバル採用重量1"
        Me.Textバル採用重量1.Size = New System.Drawing.Size(55, 19)
        Me.Textバル採用重量1.TabIndex = 56
        Me.Textバル採用重量1.Tag = "155"
        '
        'Label86
        '
        Me.Label86.AutoSize = True
        Me.Label86.Location = New System.Drawing.Point(13, 15)
        Me.Label86.Name = "Label86"
        Me.Label86.Size = New System.Drawing.Size(83, 12)
        Me.Label86.TabIndex = 55
        Me.Label86.Text = "床荷重(kN/㎡)"
        '
        'Label87
        '
        Me.Label87.AutoSize = True
        Me.Label87.Location = New System.Drawing.Point(13, 55)
        Me.Label87.Name = "Label87"
        Me.Label87.Size = New System.Drawing.Size(95, 12)
        Me.Label87.TabIndex = 54
        Me.Label87.Text = "積載荷重(kN/㎡)"
        '
        'Textバル積載1
        '
        Me.Textバル積載1.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Textバル積載1.Location = New System.Drawing.Point(20, 70)
        Me.Textバル積載1.Name = "Textバル積載1"
        Me.Textバル積載1.Size = New System.Drawing.Size(55, 19)
        Me.Textバル積載1.TabIndex = 37
        Me.Textバル積載1.Tag = "152"
        '
        'Textバル荷重1
        '
        Me.Textバル荷重1.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Textバル荷重1.Location = New System.Drawing.Point(20, 30)
        Me.Textバル荷重1.Name = "Textバル荷重1"
        Me.Textバル荷重1.Size = New System.Drawing.Size(55, 19)
        Me.Textバル荷重1.TabIndex = 40
        Me.Textバル荷重1.Tag = "151"
        '
        'Buttonバル床重量計算1
        '
        Me.Buttonバル床重量計算1.Location = New System.Drawing.Point(322, 103)
        Me.Buttonバル床重量計算1.Name = "Buttonバル床重量計算1"
        Me.Buttonバル床重量計算1.Size = New System.Drawing.Size(70, 25)
        Me.Buttonバル床重量計算1.TabIndex = 50
        Me.Buttonバル床重量計算1.Text = "重量計算"
        Me.Buttonバル床重量計算1.UseVisualStyleBackColor = True
        '
        'Textバル重量1
        '
        Me.Textバル重量1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Textバル重量1.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Textバル重量1.Location = New System.Drawing.Point(240, 30)
        Me.Textバル重量1.Name = "Textバル重量1"
        Me.Textバル重量1.ReadOnly = True
        Me.Textバル重量1.Size = New System.Drawing.Size(55, 19)
        Me.Textバル重量1.TabIndex = 47
        Me.Textバル重量1.Tag = "154"
        '
        'Textバル面積1
        '
        Me.Textバル面積1.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Textバル面積1.Location = New System.Drawing.Point(150, 30)
        Me.Textバル面積1.Name = "Textバル面積1"
        Me.Textバル面積1.Size = New System.Drawing.Size(55, 19)
        Me.Textバル面積1.TabIndex = 46
        Me.Textバル面積1.Tag = "153"
        '
        'Label88
        '
        Me.Label88.AutoSize = True
        Me.Label88.Location = New System.Drawing.Point(240, 15)
        Me.Label88.Name = "Label88"
        Me.Label88.Size = New System.Drawing.Size(53, 12)
        Me.Label88.TabIndex = 39
        Me.Label88.Text = "重量(kN)"
        '
        'Label89
        '
        Me.Label89.AutoSize = True
        Me.Label89.Location = New System.Drawing.Point(145, 15)
        Me.Label89.Name = "Label89"
        Me.Label89.Size = New System.Drawing.Size(53, 12)
        Me.Label89.TabIndex = 38
        Me.Label89.Text = "面積(㎡)"
        '
        'Group床重量1
        '
        Me.Group床重量1.BackColor = System.Drawing.SystemColors.Control
        Me.Group床重量1.Controls.Add(Me.GroupBox38)
        Me.Group床重量1.Controls.Add(Me.Label147)
        Me.Group床重量1.Controls.Add(Me.Label148)
        Me.Group床重量1.Controls.Add(Me.Label149)
        Me.Group床重量1.Controls.Add(Me.Label150)
        Me.Group床重量1.Controls.Add(Me.Text床仕上重量13)
        Me.Group床重量1.Controls.Add(Me.Text床仕上重量12)
        Me.Group床重量1.Controls.Add(Me.Text床仕上重量11)
        Me.Group床重量1.Controls.Add(Me.Label84)
        Me.Group床重量1.Controls.Add(Me.Text床採用重量1)
        Me.Group床重量1.Controls.Add(Me.Label81)
        Me.Group床重量1.Controls.Add(Me.Text床積載荷重1)
        Me.Group床重量1.Controls.Add(Me.Button床重量計算1)
        Me.Group床重量1.Controls.Add(Me.Button床面積計算1)
        Me.Group床重量1.Controls.Add(Me.Text床重量1)
        Me.Group床重量1.Controls.Add(Me.Text床面積1)
        Me.Group床重量1.Controls.Add(Me.Label82)
        Me.Group床重量1.Controls.Add(Me.Label83)
        Me.Group床重量1.Location = New System.Drawing.Point(6, 333)
        Me.Group床重量1.Name = "Group床重量1"
        Me.Group床重量1.Size = New System.Drawing.Size(400, 135)
        Me.Group床重量1.TabIndex = 3
        Me.Group床重量1.TabStop = False
        Me.Group床重量1.Text = "床重量"
        '
        'GroupBox38
        '
        Me.GroupBox38.Controls.Add(Me.Button地耐力登録6)
        Me.GroupBox38.Controls.Add(Me.Radio床仕上10)
        Me.GroupBox38.Controls.Add(Me.Radio床仕上12)
        Me.GroupBox38.Controls.Add(Me.Radio床仕上11)
        Me.GroupBox38.Location = New System.Drawing.Point(6, 18)
        Me.GroupBox38.Name = "GroupBox38"
        Me.GroupBox38.Size = New System.Drawing.Size(130, 100)
        Me.GroupBox38.TabIndex = 73
        Me.GroupBox38.TabStop = False
        Me.GroupBox38.Text = "床荷重kN/㎡"
        '
        'Button地耐力登録6
        '
        Me.Button地耐力登録6.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Button地耐力登録6.Location = New System.Drawing.Point(87, 72)
        Me.Button地耐力登録6.Name = "Button地耐力登録6"
        Me.Button地耐力登録6.Size = New System.Drawing.Size(40, 25)
        Me.Button地耐力登録6.TabIndex = 78
        Me.Button地耐力登録6.Text = "登録"
        Me.Button地耐力登録6.UseVisualStyleBackColor = False
        '
        'Radio床仕上10
        '
        Me.Radio床仕上10.AutoSize = True
        Me.Radio床仕上10.Location = New System.Drawing.Point(7, 15)
        Me.Radio床仕上10.Name = "Radio床仕上10"
        Me.Radio床仕上10.Size = New System.Drawing.Size(71, 16)
        Me.Radio床仕上10.TabIndex = 51
        Me.Radio床仕上10.TabStop = True
        Me.Radio床仕上10.Text = "指定なし"
        Me.Radio床仕上10.UseVisualStyleBackColor = True
        '
        'Radio床仕上12
        '
        Me.Radio床仕上12.AutoSize = True
        Me.Radio床仕上12.Location = New System.Drawing.Point(7, 47)
        Me.Radio床仕上12.Name = "Radio床仕上12"
        Me.Radio床仕上12.Size = New System.Drawing.Size(119, 16)
        Me.Radio床仕上12.TabIndex = 45
        Me.Radio床仕上12.TabStop = True
        Me.Radio床仕上12.Text = "畳敷(床板・根太)"
        Me.Radio床仕上12.UseVisualStyleBackColor = True
        '
        'Radio床仕上11
        '
        Me.Radio床仕上11.AutoSize = True
        Me.Radio床仕上11.Location = New System.Drawing.Point(7, 31)
        Me.Radio床仕上11.Name = "Radio床仕上11"
        Me.Radio床仕上11.Size = New System.Drawing.Size(83, 16)
        Me.Radio床仕上11.TabIndex = 44
        Me.Radio床仕上11.TabStop = True
        Me.Radio床仕上11.Text = "板張(根太)"
        Me.Radio床仕上11.UseVisualStyleBackColor = True
        '
        'Label147
        '
        Me.Label147.AutoSize = True
        Me.Label147.Location = New System.Drawing.Point(190, 13)
        Me.Label147.Name = "Label147"
        Me.Label147.Size = New System.Drawing.Size(47, 12)
        Me.Label147.TabIndex = 72
        Me.Label147.Text = "(kN/㎡)"
        '
        'Label148
        '
        Me.Label148.AutoSize = True
        Me.Label148.Location = New System.Drawing.Point(140, 81)
        Me.Label148.Name = "Label148"
        Me.Label148.Size = New System.Drawing.Size(29, 12)
        Me.Label148.TabIndex = 71
        Me.Label148.Text = "天井"
        '
        'Label149
        '
        Me.Label149.AutoSize = True
        Me.Label149.Location = New System.Drawing.Point(140, 56)
        Me.Label149.Name = "Label149"
        Me.Label149.Size = New System.Drawing.Size(41, 12)
        Me.Label149.TabIndex = 70
        Me.Label149.Text = "床ばり"
        '
        'Label150
        '
        Me.Label150.AutoSize = True
        Me.Label150.Location = New System.Drawing.Point(140, 31)
        Me.Label150.Name = "Label150"
        Me.Label150.Size = New System.Drawing.Size(41, 12)
        Me.Label150.TabIndex = 69
        Me.Label150.Text = "床仕上"
        '
        'Text床仕上重量13
        '
        Me.Text床仕上重量13.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text床仕上重量13.Location = New System.Drawing.Point(185, 78)
        Me.Text床仕上重量13.Name = "Text床仕上重量13"
        Me.Text床仕上重量13.Size = New System.Drawing.Size(55, 19)
        Me.Text床仕上重量13.TabIndex = 68
        Me.Text床仕上重量13.Tag = "143"
        '
        'Text床仕上重量12
        '
        Me.Text床仕上重量12.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text床仕上重量12.Location = New System.Drawing.Point(185, 53)
        Me.Text床仕上重量12.Name = "Text床仕上重量12"
        Me.Text床仕上重量12.Size = New System.Drawing.Size(55, 19)
        Me.Text床仕上重量12.TabIndex = 67
        Me.Text床仕上重量12.Tag = "142"
        '
        'Text床仕上重量11
        '
        Me.Text床仕上重量11.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text床仕上重量11.Location = New System.Drawing.Point(185, 28)
        Me.Text床仕上重量11.Name = "Text床仕上重量11"
        Me.Text床仕上重量11.Size = New System.Drawing.Size(55, 19)
        Me.Text床仕上重量11.TabIndex = 66
        Me.Text床仕上重量11.Tag = "141"
        '
        'Label84
        '
        Me.Label84.AutoSize = True
        Me.Label84.Location = New System.Drawing.Point(320, 63)
        Me.Label84.Name = "Label84"
        Me.Label84.Size = New System.Drawing.Size(77, 12)
        Me.Label84.TabIndex = 57
        Me.Label84.Text = "採用重量(kN)"
        '
        'Text床採用重量1
        '
        Me.Text床採用重量1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Text床採用重量1.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text床採用重量1.Location = New System.Drawing.Point(333, 78)
        Me.Text床採用重量1.Name = "Text床採用重量1"
        Me.Text床採用重量1.Size = New System.Drawing.Size(55, 19)
        Me.Text床採用重量1.TabIndex = 56
        Me.Text床採用重量1.Tag = "147"
        '
        'Label81
        '
        Me.Label81.AutoSize = True
        Me.Label81.Location = New System.Drawing.Point(260, 63)
        Me.Label81.Name = "Label81"
        Me.Label81.Size = New System.Drawing.Size(53, 12)
        Me.Label81.TabIndex = 54
        Me.Label81.Text = "積載荷重"
        '
        'Text床積載荷重1
        '
        Me.Text床積載荷重1.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text床積載荷重1.Location = New System.Drawing.Point(260, 78)
        Me.Text床積載荷重1.Name = "Text床積載荷重1"
        Me.Text床積載荷重1.Size = New System.Drawing.Size(55, 19)
        Me.Text床積載荷重1.TabIndex = 37
        Me.Text床積載荷重1.Tag = "146"
        '
        'Button床重量計算1
        '
        Me.Button床重量計算1.Location = New System.Drawing.Point(322, 103)
        Me.Button床重量計算1.Name = "Button床重量計算1"
        Me.Button床重量計算1.Size = New System.Drawing.Size(70, 25)
        Me.Button床重量計算1.TabIndex = 50
        Me.Button床重量計算1.Text = "重量計算"
        Me.Button床重量計算1.UseVisualStyleBackColor = True
        '
        'Text床重量1
        '
        Me.Text床重量1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Text床重量1.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text床重量1.Location = New System.Drawing.Point(333, 28)
        Me.Text床重量1.Name = "Text床重量1"
        Me.Text床重量1.ReadOnly = True
        Me.Text床重量1.Size = New System.Drawing.Size(55, 19)
        Me.Text床重量1.TabIndex = 47
        Me.Text床重量1.Tag = "145"
        '
        'Text床面積1
        '
        Me.Text床面積1.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text床面積1.Location = New System.Drawing.Point(260, 28)
        Me.Text床面積1.Name = "Text床面積1"
        Me.Text床面積1.Size = New System.Drawing.Size(55, 19)
        Me.Text床面積1.TabIndex = 46
        Me.Text床面積1.Tag = "144"
        '
        'Label82
        '
        Me.Label82.AutoSize = True
        Me.Label82.Location = New System.Drawing.Point(335, 13)
        Me.Label82.Name = "Label82"
        Me.Label82.Size = New System.Drawing.Size(53, 12)
        Me.Label82.TabIndex = 39
        Me.Label82.Text = "重量(kN)"
        '
        'Label83
        '
        Me.Label83.AutoSize = True
        Me.Label83.Location = New System.Drawing.Point(260, 13)
        Me.Label83.Name = "Label83"
        Me.Label83.Size = New System.Drawing.Size(53, 12)
        Me.Label83.TabIndex = 38
        Me.Label83.Text = "面積(㎡)"
        '
        'Group内壁重量1
        '
        Me.Group内壁重量1.BackColor = System.Drawing.SystemColors.Control
        Me.Group内壁重量1.Controls.Add(Me.Text内壁開口面積1)
        Me.Group内壁重量1.Controls.Add(Me.Button内壁開口計算1)
        Me.Group内壁重量1.Controls.Add(Me.Button内壁長計算1)
        Me.Group内壁重量1.Controls.Add(Me.Text内壁採用重量1)
        Me.Group内壁重量1.Controls.Add(Me.Label146)
        Me.Group内壁重量1.Controls.Add(Me.Label145)
        Me.Group内壁重量1.Controls.Add(Me.Label142)
        Me.Group内壁重量1.Controls.Add(Me.Label143)
        Me.Group内壁重量1.Controls.Add(Me.Label144)
        Me.Group内壁重量1.Controls.Add(Me.Text内壁仕上重量13)
        Me.Group内壁重量1.Controls.Add(Me.Text内壁仕上重量12)
        Me.Group内壁重量1.Controls.Add(Me.Label72)
        Me.Group内壁重量1.Controls.Add(Me.Text内壁仕上重量11)
        Me.Group内壁重量1.Controls.Add(Me.Text内壁開口率1)
        Me.Group内壁重量1.Controls.Add(Me.Text内壁長1)
        Me.Group内壁重量1.Controls.Add(Me.Button内壁重量計算1)
        Me.Group内壁重量1.Controls.Add(Me.Button内壁面積計算1)
        Me.Group内壁重量1.Controls.Add(Me.Text内壁重量1)
        Me.Group内壁重量1.Controls.Add(Me.Text内壁面積1)
        Me.Group内壁重量1.Controls.Add(Me.GroupBox33)
        Me.Group内壁重量1.Controls.Add(Me.Label78)
        Me.Group内壁重量1.Controls.Add(Me.Label79)
        Me.Group内壁重量1.Controls.Add(Me.Check内壁開口面積率1)
        Me.Group内壁重量1.Location = New System.Drawing.Point(414, 192)
        Me.Group内壁重量1.Name = "Group内壁重量1"
        Me.Group内壁重量1.Size = New System.Drawing.Size(400, 135)
        Me.Group内壁重量1.TabIndex = 2
        Me.Group内壁重量1.TabStop = False
        Me.Group内壁重量1.Text = "内壁重量"
        '
        'Text内壁採用重量1
        '
        Me.Text内壁採用重量1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Text内壁採用重量1.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text内壁採用重量1.Location = New System.Drawing.Point(333, 78)
        Me.Text内壁採用重量1.Name = "Text内壁採用重量1"
        Me.Text内壁採用重量1.Size = New System.Drawing.Size(55, 19)
        Me.Text内壁採用重量1.TabIndex = 70
        Me.Text内壁採用重量1.Tag = "139"
        '
        'Label146
        '
        Me.Label146.AutoSize = True
        Me.Label146.Location = New System.Drawing.Point(320, 63)
        Me.Label146.Name = "Label146"
        Me.Label146.Size = New System.Drawing.Size(77, 12)
        Me.Label146.TabIndex = 69
        Me.Label146.Text = "採用重量(kN)"
    End Sub

End Class
