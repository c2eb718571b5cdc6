Partial Public Class maincad
    Inherits System.Windows.Forms.Form

#Region " Windows フォーム デザイナで生成されたコード "

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponentPart8()
        Me.Group屋根重量3.Controls.Add(Me.Button屋根重量計算3)
        Me.Group屋根重量3.Controls.Add(Me.Button屋根面積計算3)
        Me.Group屋根重量3.Controls.Add(Me.Text屋根重量3)
        Me.Group屋根重量3.Controls.Add(Me.Text屋根面積3)
        Me.Group屋根重量3.Controls.Add(Me.GroupBox41)
        Me.Group屋根重量3.Controls.Add(Me.GroupBox43)
        Me.Group屋根重量3.Controls.Add(Me.GroupBox45)
        Me.Group屋根重量3.Controls.Add(Me.Label177)
        Me.Group屋根重量3.Controls.Add(Me.Label178)
        Me.Group屋根重量3.Location = New System.Drawing.Point(6, 942)
        Me.Group屋根重量3.Name = "Group屋根重量3"
        Me.Group屋根重量3.Size = New System.Drawing.Size(808, 180)
        Me.Group屋根重量3.TabIndex = 15
        Me.Group屋根重量3.TabStop = False
        Me.Group屋根重量3.Text = "１階屋根重量"
        '
        'Label77
        '
        Me.Label77.AutoSize = True
        Me.Label77.Location = New System.Drawing.Point(533, 115)
        Me.Label77.Name = "Label77"
        Me.Label77.Size = New System.Drawing.Size(89, 12)
        Me.Label77.TabIndex = 70
        Me.Label77.Text = "小屋裏重量含む"
        '
        'GroupBox39
        '
        Me.GroupBox39.Controls.Add(Me.Button小屋裏面積計算3)
        Me.GroupBox39.Controls.Add(Me.Button小屋裏重量計算3)
        Me.GroupBox39.Controls.Add(Me.Text小屋裏面積3)
        Me.GroupBox39.Controls.Add(Me.Label164)
        Me.GroupBox39.Controls.Add(Me.Text小屋裏積載3)
        Me.GroupBox39.Controls.Add(Me.Label165)
        Me.GroupBox39.Controls.Add(Me.Text小屋裏荷重3)
        Me.GroupBox39.Controls.Add(Me.Text小屋裏重量3)
        Me.GroupBox39.Controls.Add(Me.Label166)
        Me.GroupBox39.Controls.Add(Me.Label167)
        Me.GroupBox39.Location = New System.Drawing.Point(6, 128)
        Me.GroupBox39.Name = "GroupBox39"
        Me.GroupBox39.Size = New System.Drawing.Size(560, 45)
        Me.GroupBox39.TabIndex = 68
        Me.GroupBox39.TabStop = False
        '
        'Button小屋裏重量計算3
        '
        Me.Button小屋裏重量計算3.Location = New System.Drawing.Point(480, 14)
        Me.Button小屋裏重量計算3.Name = "Button小屋裏重量計算3"
        Me.Button小屋裏重量計算3.Size = New System.Drawing.Size(70, 25)
        Me.Button小屋裏重量計算3.TabIndex = 73
        Me.Button小屋裏重量計算3.Text = "重量計算"
        Me.Button小屋裏重量計算3.UseVisualStyleBackColor = True
        '
        'Text小屋裏面積3
        '
        Me.Text小屋裏面積3.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text小屋裏面積3.Location = New System.Drawing.Point(264, 16)
        Me.Text小屋裏面積3.Name = "Text小屋裏面積3"
        Me.Text小屋裏面積3.Size = New System.Drawing.Size(55, 19)
        Me.Text小屋裏面積3.TabIndex = 72
        Me.Text小屋裏面積3.Tag = "233"
        '
        'Label164
        '
        Me.Label164.AutoSize = True
        Me.Label164.Location = New System.Drawing.Point(252, 0)
        Me.Label164.Name = "Label164"
        Me.Label164.Size = New System.Drawing.Size(95, 12)
        Me.Label164.TabIndex = 71
        Me.Label164.Text = "小屋裏面積 (㎡)"
        '
        'Text小屋裏積載3
        '
        Me.Text小屋裏積載3.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text小屋裏積載3.Location = New System.Drawing.Point(142, 16)
        Me.Text小屋裏積載3.Name = "Text小屋裏積載3"
        Me.Text小屋裏積載3.Size = New System.Drawing.Size(55, 19)
        Me.Text小屋裏積載3.TabIndex = 70
        Me.Text小屋裏積載3.Tag = "232"
        '
        'Label165
        '
        Me.Label165.AutoSize = True
        Me.Label165.Location = New System.Drawing.Point(130, 0)
        Me.Label165.Name = "Label165"
        Me.Label165.Size = New System.Drawing.Size(113, 12)
        Me.Label165.TabIndex = 69
        Me.Label165.Text = "小屋裏積載 (kN/㎡)"
        '
        'Text小屋裏荷重3
        '
        Me.Text小屋裏荷重3.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text小屋裏荷重3.Location = New System.Drawing.Point(20, 16)
        Me.Text小屋裏荷重3.Name = "Text小屋裏荷重3"
        Me.Text小屋裏荷重3.Size = New System.Drawing.Size(55, 19)
        Me.Text小屋裏荷重3.TabIndex = 68
        Me.Text小屋裏荷重3.Tag = "231"
        '
        'Text小屋裏重量3
        '
        Me.Text小屋裏重量3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Text小屋裏重量3.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text小屋裏重量3.Location = New System.Drawing.Point(416, 16)
        Me.Text小屋裏重量3.Name = "Text小屋裏重量3"
        Me.Text小屋裏重量3.ReadOnly = True
        Me.Text小屋裏重量3.Size = New System.Drawing.Size(55, 19)
        Me.Text小屋裏重量3.TabIndex = 54
        Me.Text小屋裏重量3.Tag = "234"
        '
        'Label166
        '
        Me.Label166.AutoSize = True
        Me.Label166.Location = New System.Drawing.Point(404, 0)
        Me.Label166.Name = "Label166"
        Me.Label166.Size = New System.Drawing.Size(95, 12)
        Me.Label166.TabIndex = 67
        Me.Label166.Text = "小屋裏重量 (kN)"
        '
        'Label167
        '
        Me.Label167.AutoSize = True
        Me.Label167.Location = New System.Drawing.Point(8, 0)
        Me.Label167.Name = "Label167"
        Me.Label167.Size = New System.Drawing.Size(113, 12)
        Me.Label167.TabIndex = 55
        Me.Label167.Text = "小屋裏荷重 (kN/㎡)"
        '
        'Label168
        '
        Me.Label168.AutoSize = True
        Me.Label168.Location = New System.Drawing.Point(620, 139)
        Me.Label168.Name = "Label168"
        Me.Label168.Size = New System.Drawing.Size(83, 12)
        Me.Label168.TabIndex = 66
        Me.Label168.Text = "採用重量 (kN)"
        '
        'Text屋根採用重量3
        '
        Me.Text屋根採用重量3.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Text屋根採用重量3.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text屋根採用重量3.Location = New System.Drawing.Point(627, 154)
        Me.Text屋根採用重量3.Name = "Text屋根採用重量3"
        Me.Text屋根採用重量3.Size = New System.Drawing.Size(55, 19)
        Me.Text屋根採用重量3.TabIndex = 65
        Me.Text屋根採用重量3.Tag = "230"
        '
        'Text屋根仕上重量31
        '
        Me.Text屋根仕上重量31.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text屋根仕上重量31.Location = New System.Drawing.Point(414, 28)
        Me.Text屋根仕上重量31.Name = "Text屋根仕上重量31"
        Me.Text屋根仕上重量31.Size = New System.Drawing.Size(55, 19)
        Me.Text屋根仕上重量31.TabIndex = 42
        Me.Text屋根仕上重量31.Tag = "221"
        '
        'Text屋根勾配係数3
        '
        Me.Text屋根勾配係数3.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text屋根勾配係数3.Location = New System.Drawing.Point(483, 28)
        Me.Text屋根勾配係数3.Name = "Text屋根勾配係数3"
        Me.Text屋根勾配係数3.Size = New System.Drawing.Size(55, 19)
        Me.Text屋根勾配係数3.TabIndex = 37
        Me.Text屋根勾配係数3.Tag = "225"
        '
        'Label169
        '
        Me.Label169.AutoSize = True
        Me.Label169.Location = New System.Drawing.Point(420, 13)
        Me.Label169.Name = "Label169"
        Me.Label169.Size = New System.Drawing.Size(47, 12)
        Me.Label169.TabIndex = 64
        Me.Label169.Text = "(kN/㎡)"
        '
        'Label170
        '
        Me.Label170.AutoSize = True
        Me.Label170.Location = New System.Drawing.Point(550, 13)
        Me.Label170.Name = "Label170"
        Me.Label170.Size = New System.Drawing.Size(65, 12)
        Me.Label170.TabIndex = 63
        Me.Label170.Text = "軒の出係数"
        '
        'Label171
        '
        Me.Label171.AutoSize = True
        Me.Label171.Location = New System.Drawing.Point(486, 13)
        Me.Label171.Name = "Label171"
        Me.Label171.Size = New System.Drawing.Size(53, 12)
        Me.Label171.TabIndex = 62
        Me.Label171.Text = "勾配係数"
        '
        'Label172
        '
        Me.Label172.AutoSize = True
        Me.Label172.Location = New System.Drawing.Point(468, 31)
        Me.Label172.Name = "Label172"
        Me.Label172.Size = New System.Drawing.Size(17, 12)
        Me.Label172.TabIndex = 61
        Me.Label172.Text = "×"
        '
        'Text屋根仕上重量33
        '
        Me.Text屋根仕上重量33.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text屋根仕上重量33.Location = New System.Drawing.Point(414, 78)
        Me.Text屋根仕上重量33.Name = "Text屋根仕上重量33"
        Me.Text屋根仕上重量33.Size = New System.Drawing.Size(55, 19)
        Me.Text屋根仕上重量33.TabIndex = 60
        Me.Text屋根仕上重量33.Tag = "223"
        '
        'Text屋根仕上重量32
        '
        Me.Text屋根仕上重量32.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text屋根仕上重量32.Location = New System.Drawing.Point(414, 53)
        Me.Text屋根仕上重量32.Name = "Text屋根仕上重量32"
        Me.Text屋根仕上重量32.Size = New System.Drawing.Size(55, 19)
        Me.Text屋根仕上重量32.TabIndex = 59
        Me.Text屋根仕上重量32.Tag = "222"
        '
        'Label173
        '
        Me.Label173.AutoSize = True
        Me.Label173.Location = New System.Drawing.Point(359, 81)
        Me.Label173.Name = "Label173"
        Me.Label173.Size = New System.Drawing.Size(53, 12)
        Me.Label173.TabIndex = 58
        Me.Label173.Text = "天井仕上"
        '
        'Label174
        '
        Me.Label174.AutoSize = True
        Me.Label174.Location = New System.Drawing.Point(360, 56)
        Me.Label174.Name = "Label174"
        Me.Label174.Size = New System.Drawing.Size(41, 12)
        Me.Label174.TabIndex = 57
        Me.Label174.Text = "小屋組"
        '
        'Label175
        '
        Me.Label175.AutoSize = True
        Me.Label175.Location = New System.Drawing.Point(359, 31)
        Me.Label175.Name = "Label175"
        Me.Label175.Size = New System.Drawing.Size(53, 12)
        Me.Label175.TabIndex = 56
        Me.Label175.Text = "屋根葺材"
        '
        'Label176
        '
        Me.Label176.AutoSize = True
        Me.Label176.Location = New System.Drawing.Point(620, 13)
        Me.Label176.Name = "Label176"
        Me.Label176.Size = New System.Drawing.Size(95, 12)
        Me.Label176.TabIndex = 53
        Me.Label176.Text = "単位重量(kN/㎡)"
        '
        'Text軒の出係数3
        '
        Me.Text軒の出係数3.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text軒の出係数3.Location = New System.Drawing.Point(555, 28)
        Me.Text軒の出係数3.Name = "Text軒の出係数3"
        Me.Text軒の出係数3.Size = New System.Drawing.Size(55, 19)
        Me.Text軒の出係数3.TabIndex = 40
        Me.Text軒の出係数3.Tag = "227"
        '
        'Text屋根単位重量3
        '
        Me.Text屋根単位重量3.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text屋根単位重量3.Location = New System.Drawing.Point(627, 28)
        Me.Text屋根単位重量3.Name = "Text屋根単位重量3"
        Me.Text屋根単位重量3.Size = New System.Drawing.Size(55, 19)
        Me.Text屋根単位重量3.TabIndex = 52
        Me.Text屋根単位重量3.Tag = "226"
        '
        'Button屋根単位重量計算3
        '
        Me.Button屋根単位重量計算3.Location = New System.Drawing.Point(712, 26)
        Me.Button屋根単位重量計算3.Name = "Button屋根単位重量計算3"
        Me.Button屋根単位重量計算3.Size = New System.Drawing.Size(90, 25)
        Me.Button屋根単位重量計算3.TabIndex = 51
        Me.Button屋根単位重量計算3.Text = "単位重量計算"
        Me.Button屋根単位重量計算3.UseVisualStyleBackColor = True
        '
        'Button屋根重量計算3
        '
        Me.Button屋根重量計算3.Location = New System.Drawing.Point(712, 110)
        Me.Button屋根重量計算3.Name = "Button屋根重量計算3"
        Me.Button屋根重量計算3.Size = New System.Drawing.Size(90, 25)
        Me.Button屋根重量計算3.TabIndex = 50
        Me.Button屋根重量計算3.Text = "重量計算"
        Me.Button屋根重量計算3.UseVisualStyleBackColor = True
        '
        'Text屋根重量3
        '
        Me.Text屋根重量3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Text屋根重量3.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text屋根重量3.Location = New System.Drawing.Point(627, 112)
        Me.Text屋根重量3.Name = "Text屋根重量3"
        Me.Text屋根重量3.ReadOnly = True
        Me.Text屋根重量3.Size = New System.Drawing.Size(55, 19)
        Me.Text屋根重量3.TabIndex = 47
        Me.Text屋根重量3.Tag = "229"
        '
        'Text屋根面積3
        '
        Me.Text屋根面積3.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text屋根面積3.Location = New System.Drawing.Point(627, 70)
        Me.Text屋根面積3.Name = "Text屋根面積3"
        Me.Text屋根面積3.Size = New System.Drawing.Size(55, 19)
        Me.Text屋根面積3.TabIndex = 46
        Me.Text屋根面積3.Tag = "228"
        '
        'GroupBox41
        '
        Me.GroupBox41.Controls.Add(Me.Radio屋根勾配30)
        Me.GroupBox41.Controls.Add(Me.Radio屋根勾配34)
        Me.GroupBox41.Controls.Add(Me.Radio屋根勾配33)
        Me.GroupBox41.Controls.Add(Me.Radio屋根勾配32)
        Me.GroupBox41.Controls.Add(Me.Radio屋根勾配31)
        Me.GroupBox41.Location = New System.Drawing.Point(167, 18)
        Me.GroupBox41.Name = "GroupBox41"
        Me.GroupBox41.Size = New System.Drawing.Size(91, 100)
        Me.GroupBox41.TabIndex = 45
        Me.GroupBox41.TabStop = False
        Me.GroupBox41.Text = "屋根勾配係数"
        '
        'Radio屋根勾配30
        '
        Me.Radio屋根勾配30.AutoSize = True
        Me.Radio屋根勾配30.Location = New System.Drawing.Point(7, 15)
        Me.Radio屋根勾配30.Name = "Radio屋根勾配30"
        Me.Radio屋根勾配30.Size = New System.Drawing.Size(71, 16)
        Me.Radio屋根勾配30.TabIndex = 50
        Me.Radio屋根勾配30.TabStop = True
        Me.Radio屋根勾配30.Text = "指定なし"
        Me.Radio屋根勾配30.UseVisualStyleBackColor = True
        '
        'Radio屋根勾配34
        '
        Me.Radio屋根勾配34.AutoSize = True
        Me.Radio屋根勾配34.Location = New System.Drawing.Point(7, 79)
        Me.Radio屋根勾配34.Name = "Radio屋根勾配34"
        Me.Radio屋根勾配34.Size = New System.Drawing.Size(59, 16)
        Me.Radio屋根勾配34.TabIndex = 47
        Me.Radio屋根勾配34.TabStop = True
        Me.Radio屋根勾配34.Text = "５寸超"
        Me.Radio屋根勾配34.UseVisualStyleBackColor = True
        '
        'Radio屋根勾配33
        '
        Me.Radio屋根勾配33.AutoSize = True
        Me.Radio屋根勾配33.Location = New System.Drawing.Point(7, 63)
        Me.Radio屋根勾配33.Name = "Radio屋根勾配33"
        Me.Radio屋根勾配33.Size = New System.Drawing.Size(47, 16)
        Me.Radio屋根勾配33.TabIndex = 46
        Me.Radio屋根勾配33.TabStop = True
        Me.Radio屋根勾配33.Text = "５寸"
        Me.Radio屋根勾配33.UseVisualStyleBackColor = True
        '
        'Radio屋根勾配32
        '
        Me.Radio屋根勾配32.AutoSize = True
        Me.Radio屋根勾配32.Location = New System.Drawing.Point(7, 47)
        Me.Radio屋根勾配32.Name = "Radio屋根勾配32"
        Me.Radio屋根勾配32.Size = New System.Drawing.Size(47, 16)
        Me.Radio屋根勾配32.TabIndex = 45
        Me.Radio屋根勾配32.TabStop = True
        Me.Radio屋根勾配32.Text = "４寸"
        Me.Radio屋根勾配32.UseVisualStyleBackColor = True
        '
        'Radio屋根勾配31
        '
        Me.Radio屋根勾配31.AutoSize = True
        Me.Radio屋根勾配31.Location = New System.Drawing.Point(7, 31)
        Me.Radio屋根勾配31.Name = "Radio屋根勾配31"
        Me.Radio屋根勾配31.Size = New System.Drawing.Size(71, 16)
        Me.Radio屋根勾配31.TabIndex = 44
        Me.Radio屋根勾配31.TabStop = True
        Me.Radio屋根勾配31.Text = "３寸以下"
        Me.Radio屋根勾配31.UseVisualStyleBackColor = True
        '
        'GroupBox43
        '
        Me.GroupBox43.Controls.Add(Me.Radio軒の出30)
        Me.GroupBox43.Controls.Add(Me.Radio軒の出34)
        Me.GroupBox43.Controls.Add(Me.Radio軒の出33)
        Me.GroupBox43.Controls.Add(Me.Radio軒の出32)
        Me.GroupBox43.Controls.Add(Me.Radio軒の出31)
        Me.GroupBox43.Location = New System.Drawing.Point(264, 18)
        Me.GroupBox43.Name = "GroupBox43"
        Me.GroupBox43.Size = New System.Drawing.Size(90, 100)
        Me.GroupBox43.TabIndex = 44
        Me.GroupBox43.TabStop = False
        Me.GroupBox43.Text = "軒の出係数"
        '
        'Radio軒の出30
        '
        Me.Radio軒の出30.AutoSize = True
        Me.Radio軒の出30.Location = New System.Drawing.Point(7, 15)
        Me.Radio軒の出30.Name = "Radio軒の出30"
        Me.Radio軒の出30.Size = New System.Drawing.Size(71, 16)
        Me.Radio軒の出30.TabIndex = 49
        Me.Radio軒の出30.TabStop = True
        Me.Radio軒の出30.Text = "直接入力"
        Me.Radio軒の出30.UseVisualStyleBackColor = True
        '
        'Radio軒の出34
        '
        Me.Radio軒の出34.AutoSize = True
        Me.Radio軒の出34.Location = New System.Drawing.Point(7, 79)
        Me.Radio軒の出34.Name = "Radio軒の出34"
        Me.Radio軒の出34.Size = New System.Drawing.Size(65, 16)
        Me.Radio軒の出34.TabIndex = 47
        Me.Radio軒の出34.TabStop = True
        Me.Radio軒の出34.Text = "900mm超"
        Me.Radio軒の出34.UseVisualStyleBackColor = True
        '
        'Radio軒の出33
        '
        Me.Radio軒の出33.AutoSize = True
        Me.Radio軒の出33.Location = New System.Drawing.Point(7, 63)
        Me.Radio軒の出33.Name = "Radio軒の出33"
        Me.Radio軒の出33.Size = New System.Drawing.Size(77, 16)
        Me.Radio軒の出33.TabIndex = 46
        Me.Radio軒の出33.TabStop = True
        Me.Radio軒の出33.Text = "900mm以下"
        Me.Radio軒の出33.UseVisualStyleBackColor = True
        '
        'Radio軒の出32
        '
        Me.Radio軒の出32.AutoSize = True
        Me.Radio軒の出32.Location = New System.Drawing.Point(7, 47)
        Me.Radio軒の出32.Name = "Radio軒の出32"
        Me.Radio軒の出32.Size = New System.Drawing.Size(77, 16)
        Me.Radio軒の出32.TabIndex = 45
        Me.Radio軒の出32.TabStop = True
        Me.Radio軒の出32.Text = "600mm以下"
        Me.Radio軒の出32.UseVisualStyleBackColor = True
        '
        'Radio軒の出31
        '
        Me.Radio軒の出31.AutoSize = True
        Me.Radio軒の出31.Location = New System.Drawing.Point(7, 31)
        Me.Radio軒の出31.Name = "Radio軒の出31"
        Me.Radio軒の出31.Size = New System.Drawing.Size(77, 16)
        Me.Radio軒の出31.TabIndex = 44
        Me.Radio軒の出31.TabStop = True
        Me.Radio軒の出31.Text = "450mm以下"
        Me.Radio軒の出31.UseVisualStyleBackColor = True
        '
        'GroupBox45
        '
        Me.GroupBox45.Controls.Add(Me.Radio屋根仕上30)
        Me.GroupBox45.Controls.Add(Me.Radio屋根仕上34)
        Me.GroupBox45.Controls.Add(Me.Radio屋根仕上33)
        Me.GroupBox45.Controls.Add(Me.Radio屋根仕上32)
        Me.GroupBox45.Controls.Add(Me.Radio屋根仕上31)
        Me.GroupBox45.Location = New System.Drawing.Point(6, 18)
        Me.GroupBox45.Name = "GroupBox45"
        Me.GroupBox45.Size = New System.Drawing.Size(155, 100)
        Me.GroupBox45.TabIndex = 43
        Me.GroupBox45.TabStop = False
        Me.GroupBox45.Text = "屋根仕上荷重  kN/㎡"
        '
        'Radio屋根仕上30
        '
        Me.Radio屋根仕上30.AutoSize = True
        Me.Radio屋根仕上30.Location = New System.Drawing.Point(7, 15)
        Me.Radio屋根仕上30.Name = "Radio屋根仕上30"
        Me.Radio屋根仕上30.Size = New System.Drawing.Size(71, 16)
        Me.Radio屋根仕上30.TabIndex = 50
        Me.Radio屋根仕上30.TabStop = True
        Me.Radio屋根仕上30.Text = "指定なし"
        Me.Radio屋根仕上30.UseVisualStyleBackColor = True
        '
        'Radio屋根仕上34
        '
        Me.Radio屋根仕上34.AutoSize = True
        Me.Radio屋根仕上34.Location = New System.Drawing.Point(7, 79)
        Me.Radio屋根仕上34.Name = "Radio屋根仕上34"
        Me.Radio屋根仕上34.Size = New System.Drawing.Size(143, 16)
        Me.Radio屋根仕上34.TabIndex = 47
        Me.Radio屋根仕上34.TabStop = True
        Me.Radio屋根仕上34.Text = "瓦屋根（葺き土あり）"
        Me.Radio屋根仕上34.UseVisualStyleBackColor = True
        '
        'Radio屋根仕上33
        '
        Me.Radio屋根仕上33.AutoSize = True
        Me.Radio屋根仕上33.Location = New System.Drawing.Point(7, 63)
        Me.Radio屋根仕上33.Name = "Radio屋根仕上33"
        Me.Radio屋根仕上33.Size = New System.Drawing.Size(143, 16)
        Me.Radio屋根仕上33.TabIndex = 46
        Me.Radio屋根仕上33.TabStop = True
        Me.Radio屋根仕上33.Text = "瓦屋根（葺き土なし）"
        Me.Radio屋根仕上33.UseVisualStyleBackColor = True
        '
        'Radio屋根仕上32
        '
        Me.Radio屋根仕上32.AutoSize = True
        Me.Radio屋根仕上32.Location = New System.Drawing.Point(7, 47)
        Me.Radio屋根仕上32.Name = "Radio屋根仕上32"
        Me.Radio屋根仕上32.Size = New System.Drawing.Size(131, 16)
        Me.Radio屋根仕上32.TabIndex = 45
        Me.Radio屋根仕上32.TabStop = True
        Me.Radio屋根仕上32.Text = "繊維混入セメント瓦"
        Me.Radio屋根仕上32.UseVisualStyleBackColor = True
        '
        'Radio屋根仕上31
        '
        Me.Radio屋根仕上31.AutoSize = True
        Me.Radio屋根仕上31.Location = New System.Drawing.Point(7, 31)
        Me.Radio屋根仕上31.Name = "Radio屋根仕上31"
        Me.Radio屋根仕上31.Size = New System.Drawing.Size(71, 16)
        Me.Radio屋根仕上31.TabIndex = 44
        Me.Radio屋根仕上31.TabStop = True
        Me.Radio屋根仕上31.Text = "鉄板瓦棒"
        Me.Radio屋根仕上31.UseVisualStyleBackColor = True
        '
        'Label177
        '
        Me.Label177.AutoSize = True
        Me.Label177.Location = New System.Drawing.Point(628, 97)
        Me.Label177.Name = "Label177"
        Me.Label177.Size = New System.Drawing.Size(59, 12)
        Me.Label177.TabIndex = 39
        Me.Label177.Text = "重量 (kN)"
        '
        'Label178
        '
        Me.Label178.AutoSize = True
        Me.Label178.Location = New System.Drawing.Point(624, 55)
        Me.Label178.Name = "Label178"
        Me.Label178.Size = New System.Drawing.Size(77, 12)
        Me.Label178.TabIndex = 38
        Me.Label178.Text = "屋根面積(㎡)"
        '
        'Groupバルコニー重量2
        '
        Me.Groupバルコニー重量2.BackColor = System.Drawing.SystemColors.Control
        Me.Groupバルコニー重量2.Controls.Add(Me.Label158)
        Me.Groupバルコニー重量2.Controls.Add(Me.Textバル採用重量2)
        Me.Groupバルコニー重量2.Controls.Add(Me.Label159)
        Me.Groupバルコニー重量2.Controls.Add(Me.Label160)
        Me.Groupバルコニー重量2.Controls.Add(Me.Textバル積載2)
        Me.Groupバルコニー重量2.Controls.Add(Me.Textバル荷重2)
        Me.Groupバルコニー重量2.Controls.Add(Me.Buttonバル床重量計算2)
        Me.Groupバルコニー重量2.Controls.Add(Me.Buttonバル床面積計算2)
        Me.Groupバルコニー重量2.Controls.Add(Me.Textバル重量2)
        Me.Groupバルコニー重量2.Controls.Add(Me.Textバル面積2)
        Me.Groupバルコニー重量2.Controls.Add(Me.Label161)
        Me.Groupバルコニー重量2.Controls.Add(Me.Label162)
        Me.Groupバルコニー重量2.Location = New System.Drawing.Point(414, 801)
        Me.Groupバルコニー重量2.Name = "Groupバルコニー重量2"
        Me.Groupバルコニー重量2.Size = New System.Drawing.Size(400, 135)
        Me.Groupバルコニー重量2.TabIndex = 14
        Me.Groupバルコニー重量2.TabStop = False
        Me.Groupバルコニー重量2.Text = "バルコニー重量"
        Me.Groupバルコニー重量2.Visible = False
        '
        'Label158
        '
        Me.Label158.AutoSize = True
        Me.Label158.Location = New System.Drawing.Point(240, 55)
        Me.Label158.Name = "Label158"
        Me.Label158.Size = New System.Drawing.Size(77, 12)
        Me.Label158.TabIndex = 57
        Me.Label158.Text = "採用重量(kN)"
        '
        'Textバル採用重量2
        '
        Me.Textバル採用重量2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Textバル採用重量2.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Textバル採用重量2.Location = New System.Drawing.Point(240, 70)
        Me.Textバル採用重量2.Name = "Textバル採用重量2"
        Me.Textバル採用重量2.Size = New System.Drawing.Size(55, 19)
        Me.Textバル採用重量2.TabIndex = 56
        Me.Textバル採用重量2.Tag = "215"
        '
        'Label159
        '
        Me.Label159.AutoSize = True
        Me.Label159.Location = New System.Drawing.Point(13, 15)
        Me.Label159.Name = "Label159"
        Me.Label159.Size = New System.Drawing.Size(83, 12)
        Me.Label159.TabIndex = 55
        Me.Label159.Text = "床荷重(kN/㎡)"
        '
        'Label160
        '
        Me.Label160.AutoSize = True
        Me.Label160.Location = New System.Drawing.Point(13, 55)
        Me.Label160.Name = "Label160"
        Me.Label160.Size = New System.Drawing.Size(95, 12)
        Me.Label160.TabIndex = 54
        Me.Label160.Text = "積載荷重(kN/㎡)"
        '
        'Textバル積載2
        '
        Me.Textバル積載2.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Textバル積載2.Location = New System.Drawing.Point(20, 70)
        Me.Textバル積載2.Name = "Textバル積載2"
        Me.Textバル積載2.Size = New System.Drawing.Size(55, 19)
        Me.Textバル積載2.TabIndex = 37
        Me.Textバル積載2.Tag = "212"
        '
        'Textバル荷重2
        '
        Me.Textバル荷重2.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Textバル荷重2.Location = New System.Drawing.Point(20, 30)
        Me.Textバル荷重2.Name = "Textバル荷重2"
        Me.Textバル荷重2.Size = New System.Drawing.Size(55, 19)
        Me.Textバル荷重2.TabIndex = 40
        Me.Textバル荷重2.Tag = "211"
        '
        'Buttonバル床重量計算2
        '
        Me.Buttonバル床重量計算2.Location = New System.Drawing.Point(322, 103)
        Me.Buttonバル床重量計算2.Name = "Buttonバル床重量計算2"
        Me.Buttonバル床重量計算2.Size = New System.Drawing.Size(70, 25)
        Me.Buttonバル床重量計算2.TabIndex = 50
        Me.Buttonバル床重量計算2.Text = "重量計算"
        Me.Buttonバル床重量計算2.UseVisualStyleBackColor = True
        '
        'Textバル重量2
        '
        Me.Textバル重量2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Textバル重量2.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Textバル重量2.Location = New System.Drawing.Point(240, 30)
        Me.Textバル重量2.Name = "Textバル重量2"
        Me.Textバル重量2.ReadOnly = True
        Me.Textバル重量2.Size = New System.Drawing.Size(55, 19)
        Me.Textバル重量2.TabIndex = 47
        Me.Textバル重量2.Tag = "214"
        '
        'Textバル面積2
        '
        Me.Textバル面積2.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Textバル面積2.Location = New System.Drawing.Point(150, 30)
        Me.Textバル面積2.Name = "Textバル面積2"
        Me.Textバル面積2.Size = New System.Drawing.Size(55, 19)
        Me.Textバル面積2.TabIndex = 46
        Me.Textバル面積2.Tag = "213"
        '
        'Label161
        '
        Me.Label161.AutoSize = True
        Me.Label161.Location = New System.Drawing.Point(240, 15)
        Me.Label161.Name = "Label161"
        Me.Label161.Size = New System.Drawing.Size(53, 12)
        Me.Label161.TabIndex = 39
        Me.Label161.Text = "重量(kN)"
        '
        'Label162
        '
        Me.Label162.AutoSize = True
        Me.Label162.Location = New System.Drawing.Point(145, 15)
        Me.Label162.Name = "Label162"
        Me.Label162.Size = New System.Drawing.Size(53, 12)
        Me.Label162.TabIndex = 38
        Me.Label162.Text = "面積(㎡)"
        '
        'Group床重量2
        '
        Me.Group床重量2.BackColor = System.Drawing.SystemColors.Control
        Me.Group床重量2.Controls.Add(Me.GroupBox44)
        Me.Group床重量2.Controls.Add(Me.Label114)
        Me.Group床重量2.Controls.Add(Me.Label151)
        Me.Group床重量2.Controls.Add(Me.Label152)
        Me.Group床重量2.Controls.Add(Me.Label153)
        Me.Group床重量2.Controls.Add(Me.Text床仕上重量23)
        Me.Group床重量2.Controls.Add(Me.Text床仕上重量22)
        Me.Group床重量2.Controls.Add(Me.Text床仕上重量21)
        Me.Group床重量2.Controls.Add(Me.Label154)
        Me.Group床重量2.Controls.Add(Me.Text床採用重量2)
        Me.Group床重量2.Controls.Add(Me.Label155)
        Me.Group床重量2.Controls.Add(Me.Text床積載荷重2)
        Me.Group床重量2.Controls.Add(Me.Button床重量計算2)
        Me.Group床重量2.Controls.Add(Me.Button床面積計算2)
        Me.Group床重量2.Controls.Add(Me.Text床重量2)
        Me.Group床重量2.Controls.Add(Me.Text床面積2)
        Me.Group床重量2.Controls.Add(Me.Label156)
        Me.Group床重量2.Controls.Add(Me.Label157)
        Me.Group床重量2.Location = New System.Drawing.Point(6, 801)
        Me.Group床重量2.Name = "Group床重量2"
        Me.Group床重量2.Size = New System.Drawing.Size(400, 135)
        Me.Group床重量2.TabIndex = 13
        Me.Group床重量2.TabStop = False
        Me.Group床重量2.Text = "床重量"
        Me.Group床重量2.Visible = False
        '
        'GroupBox44
        '
        Me.GroupBox44.Controls.Add(Me.Radio床仕上20)
        Me.GroupBox44.Controls.Add(Me.Radio床仕上22)
        Me.GroupBox44.Controls.Add(Me.Radio床仕上21)
        Me.GroupBox44.Location = New System.Drawing.Point(6, 18)
        Me.GroupBox44.Name = "GroupBox44"
        Me.GroupBox44.Size = New System.Drawing.Size(130, 80)
        Me.GroupBox44.TabIndex = 73
        Me.GroupBox44.TabStop = False
        Me.GroupBox44.Text = "床荷重kN/㎡"
        '
        'Radio床仕上20
        '
        Me.Radio床仕上20.AutoSize = True
        Me.Radio床仕上20.Location = New System.Drawing.Point(7, 15)
        Me.Radio床仕上20.Name = "Radio床仕上20"
        Me.Radio床仕上20.Size = New System.Drawing.Size(71, 16)
        Me.Radio床仕上20.TabIndex = 52
        Me.Radio床仕上20.TabStop = True
        Me.Radio床仕上20.Text = "指定なし"
        Me.Radio床仕上20.UseVisualStyleBackColor = True
        '
        'Radio床仕上22
        '
        Me.Radio床仕上22.AutoSize = True
        Me.Radio床仕上22.Location = New System.Drawing.Point(7, 47)
        Me.Radio床仕上22.Name = "Radio床仕上22"
        Me.Radio床仕上22.Size = New System.Drawing.Size(119, 16)
        Me.Radio床仕上22.TabIndex = 45
        Me.Radio床仕上22.TabStop = True
        Me.Radio床仕上22.Text = "畳敷(床板・根太)"
        Me.Radio床仕上22.UseVisualStyleBackColor = True
        '
        'Radio床仕上21
        '
        Me.Radio床仕上21.AutoSize = True
        Me.Radio床仕上21.Location = New System.Drawing.Point(7, 31)
        Me.Radio床仕上21.Name = "Radio床仕上21"
        Me.Radio床仕上21.Size = New System.Drawing.Size(83, 16)
        Me.Radio床仕上21.TabIndex = 44
        Me.Radio床仕上21.TabStop = True
        Me.Radio床仕上21.Text = "板張(根太)"
        Me.Radio床仕上21.UseVisualStyleBackColor = True
        '
        'Label114
        '
        Me.Label114.AutoSize = True
        Me.Label114.Location = New System.Drawing.Point(190, 13)
        Me.Label114.Name = "Label114"
        Me.Label114.Size = New System.Drawing.Size(47, 12)
        Me.Label114.TabIndex = 72
        Me.Label114.Text = "(kN/㎡)"
        '
        'Label151
        '
        Me.Label151.AutoSize = True
        Me.Label151.Location = New System.Drawing.Point(140, 81)
        Me.Label151.Name = "Label151"
        Me.Label151.Size = New System.Drawing.Size(29, 12)
        Me.Label151.TabIndex = 71
        Me.Label151.Text = "天井"
        '
        'Label152
        '
        Me.Label152.AutoSize = True
        Me.Label152.Location = New System.Drawing.Point(140, 56)
        Me.Label152.Name = "Label152"
        Me.Label152.Size = New System.Drawing.Size(41, 12)
        Me.Label152.TabIndex = 70
        Me.Label152.Text = "床ばり"
        '
        'Label153
        '
        Me.Label153.AutoSize = True
        Me.Label153.Location = New System.Drawing.Point(140, 31)
        Me.Label153.Name = "Label153"
        Me.Label153.Size = New System.Drawing.Size(41, 12)
        Me.Label153.TabIndex = 69
        Me.Label153.Text = "床仕上"
        '
        'Text床仕上重量23
        '
        Me.Text床仕上重量23.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text床仕上重量23.Location = New System.Drawing.Point(185, 78)
        Me.Text床仕上重量23.Name = "Text床仕上重量23"
        Me.Text床仕上重量23.Size = New System.Drawing.Size(55, 19)
        Me.Text床仕上重量23.TabIndex = 68
        Me.Text床仕上重量23.Tag = "203"
        '
        'Text床仕上重量22
        '
        Me.Text床仕上重量22.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text床仕上重量22.Location = New System.Drawing.Point(185, 53)
        Me.Text床仕上重量22.Name = "Text床仕上重量22"
        Me.Text床仕上重量22.Size = New System.Drawing.Size(55, 19)
        Me.Text床仕上重量22.TabIndex = 67
        Me.Text床仕上重量22.Tag = "202"
        '
        'Text床仕上重量21
        '
        Me.Text床仕上重量21.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text床仕上重量21.Location = New System.Drawing.Point(185, 28)
        Me.Text床仕上重量21.Name = "Text床仕上重量21"
        Me.Text床仕上重量21.Size = New System.Drawing.Size(55, 19)
        Me.Text床仕上重量21.TabIndex = 66
        Me.Text床仕上重量21.Tag = "201"
        '
        'Label154
        '
        Me.Label154.AutoSize = True
        Me.Label154.Location = New System.Drawing.Point(320, 63)
        Me.Label154.Name = "Label154"
        Me.Label154.Size = New System.Drawing.Size(77, 12)
        Me.Label154.TabIndex = 57
        Me.Label154.Text = "採用重量(kN)"
        '
        'Text床採用重量2
        '
        Me.Text床採用重量2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Text床採用重量2.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text床採用重量2.Location = New System.Drawing.Point(333, 78)
        Me.Text床採用重量2.Name = "Text床採用重量2"
        Me.Text床採用重量2.Size = New System.Drawing.Size(55, 19)
        Me.Text床採用重量2.TabIndex = 56
        Me.Text床採用重量2.Tag = "207"
        '
        'Label155
        '
        Me.Label155.AutoSize = True
        Me.Label155.Location = New System.Drawing.Point(260, 63)
        Me.Label155.Name = "Label155"
        Me.Label155.Size = New System.Drawing.Size(53, 12)
        Me.Label155.TabIndex = 54
        Me.Label155.Text = "積載荷重"
        '
        'Text床積載荷重2
        '
        Me.Text床積載荷重2.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text床積載荷重2.Location = New System.Drawing.Point(260, 78)
        Me.Text床積載荷重2.Name = "Text床積載荷重2"
        Me.Text床積載荷重2.Size = New System.Drawing.Size(55, 19)
        Me.Text床積載荷重2.TabIndex = 37
        Me.Text床積載荷重2.Tag = "206"
        '
        'Button床重量計算2
        '
        Me.Button床重量計算2.Location = New System.Drawing.Point(322, 103)
        Me.Button床重量計算2.Name = "Button床重量計算2"
        Me.Button床重量計算2.Size = New System.Drawing.Size(70, 25)
        Me.Button床重量計算2.TabIndex = 50
        Me.Button床重量計算2.Text = "重量計算"
        Me.Button床重量計算2.UseVisualStyleBackColor = True
        '
        'Text床重量2
        '
        Me.Text床重量2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Text床重量2.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text床重量2.Location = New System.Drawing.Point(333, 28)
        Me.Text床重量2.Name = "Text床重量2"
        Me.Text床重量2.ReadOnly = True
        Me.Text床重量2.Size = New System.Drawing.Size(55, 19)
        Me.Text床重量2.TabIndex = 47
        Me.Text床重量2.Tag = "205"
        '
        'Text床面積2
        '
        Me.Text床面積2.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text床面積2.Location = New System.Drawing.Point(260, 28)
        Me.Text床面積2.Name = "Text床面積2"
        Me.Text床面積2.Size = New System.Drawing.Size(55, 19)
        Me.Text床面積2.TabIndex = 46
        Me.Text床面積2.Tag = "204"
        '
        'Label156
        '
        Me.Label156.AutoSize = True
        Me.Label156.Location = New System.Drawing.Point(335, 13)
        Me.Label156.Name = "Label156"
        Me.Label156.Size = New System.Drawing.Size(53, 12)
        Me.Label156.TabIndex = 39
        Me.Label156.Text = "重量(kN)"
        '
        'Label157
        '
        Me.Label157.AutoSize = True
        Me.Label157.Location = New System.Drawing.Point(260, 13)
        Me.Label157.Name = "Label157"
        Me.Label157.Size = New System.Drawing.Size(53, 12)
        Me.Label157.TabIndex = 38
        Me.Label157.Text = "面積(㎡)"
        '
        'Group内壁重量2
        '
        Me.Group内壁重量2.BackColor = System.Drawing.SystemColors.Control
        Me.Group内壁重量2.Controls.Add(Me.Text内壁開口面積2)
        Me.Group内壁重量2.Controls.Add(Me.Button内壁開口計算2)
        Me.Group内壁重量2.Controls.Add(Me.Button内壁長計算2)
        Me.Group内壁重量2.Controls.Add(Me.Text内壁採用重量2)
        Me.Group内壁重量2.Controls.Add(Me.Label105)
        Me.Group内壁重量2.Controls.Add(Me.Label106)
        Me.Group内壁重量2.Controls.Add(Me.Label107)
        Me.Group内壁重量2.Controls.Add(Me.Label108)
        Me.Group内壁重量2.Controls.Add(Me.Label109)
        Me.Group内壁重量2.Controls.Add(Me.Text内壁仕上重量23)
        Me.Group内壁重量2.Controls.Add(Me.Text内壁仕上重量22)
        Me.Group内壁重量2.Controls.Add(Me.Label110)
        Me.Group内壁重量2.Controls.Add(Me.Text内壁仕上重量21)
        Me.Group内壁重量2.Controls.Add(Me.Text内壁開口率2)
        Me.Group内壁重量2.Controls.Add(Me.Text内壁長2)
        Me.Group内壁重量2.Controls.Add(Me.Button内壁重量計算2)
        Me.Group内壁重量2.Controls.Add(Me.Button内壁面積計算2)
        Me.Group内壁重量2.Controls.Add(Me.Text内壁重量2)
        Me.Group内壁重量2.Controls.Add(Me.Text内壁面積2)
        Me.Group内壁重量2.Controls.Add(Me.GroupBox42)
        Me.Group内壁重量2.Controls.Add(Me.Label112)
        Me.Group内壁重量2.Controls.Add(Me.Label113)
        Me.Group内壁重量2.Controls.Add(Me.Check内壁開口面積率2)
        Me.Group内壁重量2.Location = New System.Drawing.Point(414, 660)
        Me.Group内壁重量2.Name = "Group内壁重量2"
        Me.Group内壁重量2.Size = New System.Drawing.Size(400, 135)
        Me.Group内壁重量2.TabIndex = 12
        Me.Group内壁重量2.TabStop = False
        Me.Group内壁重量2.Text = "内壁重量"
        '
        'Text内壁採用重量2
        '
        Me.Text内壁採用重量2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Text内壁採用重量2.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text内壁採用重量2.Location = New System.Drawing.Point(333, 78)
        Me.Text内壁採用重量2.Name = "Text内壁採用重量2"
        Me.Text内壁採用重量2.Size = New System.Drawing.Size(55, 19)
        Me.Text内壁採用重量2.TabIndex = 70
        Me.Text内壁採用重量2.Tag = "199"
        '
        'Label105
        '
        Me.Label105.AutoSize = True
        Me.Label105.Location = New System.Drawing.Point(320, 63)
        Me.Label105.Name = "Label105"
        Me.Label105.Size = New System.Drawing.Size(77, 12)
        Me.Label105.TabIndex = 69
        Me.Label105.Text = "採用重量(kN)"
        '
        'Label106
        '
        Me.Label106.AutoSize = True
        Me.Label106.Location = New System.Drawing.Point(155, 13)
        Me.Label106.Name = "Label106"
        Me.Label106.Size = New System.Drawing.Size(47, 12)
        Me.Label106.TabIndex = 66
        Me.Label106.Text = "(kN/㎡)"
        '
        'Label107
        '
        Me.Label107.AutoSize = True
        Me.Label107.Location = New System.Drawing.Point(120, 81)
        Me.Label107.Name = "Label107"
        Me.Label107.Size = New System.Drawing.Size(29, 12)
        Me.Label107.TabIndex = 63
        Me.Label107.Text = "軸組"
        '
        'Label108
        '
        Me.Label108.AutoSize = True
        Me.Label108.Location = New System.Drawing.Point(120, 56)
        Me.Label108.Name = "Label108"
        Me.Label108.Size = New System.Drawing.Size(29, 12)
        Me.Label108.TabIndex = 62
        Me.Label108.Text = "内部"
        '
        'Label109
        '
        Me.Label109.AutoSize = True
        Me.Label109.Location = New System.Drawing.Point(120, 31)
        Me.Label109.Name = "Label109"
        Me.Label109.Size = New System.Drawing.Size(29, 12)
        Me.Label109.TabIndex = 61
        Me.Label109.Text = "内部"
        '
        'Text内壁仕上重量23
        '
        Me.Text内壁仕上重量23.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text内壁仕上重量23.Location = New System.Drawing.Point(150, 78)
        Me.Text内壁仕上重量23.Name = "Text内壁仕上重量23"
        Me.Text内壁仕上重量23.Size = New System.Drawing.Size(55, 19)
        Me.Text内壁仕上重量23.TabIndex = 57
        Me.Text内壁仕上重量23.Tag = "193"
        '
        'Text内壁仕上重量22
        '
        Me.Text内壁仕上重量22.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text内壁仕上重量22.Location = New System.Drawing.Point(150, 53)
        Me.Text内壁仕上重量22.Name = "Text内壁仕上重量22"
        Me.Text内壁仕上重量22.Size = New System.Drawing.Size(55, 19)
        Me.Text内壁仕上重量22.TabIndex = 56
        Me.Text内壁仕上重量22.Tag = "192"
        '
        'Label110
        '
        Me.Label110.AutoSize = True
        Me.Label110.Location = New System.Drawing.Point(211, 13)
        Me.Label110.Name = "Label110"
        Me.Label110.Size = New System.Drawing.Size(47, 12)
        Me.Label110.TabIndex = 55
        Me.Label110.Text = "長さ(m)"
        '
        'Text内壁仕上重量21
        '
        Me.Text内壁仕上重量21.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text内壁仕上重量21.Location = New System.Drawing.Point(150, 28)
        Me.Text内壁仕上重量21.Name = "Text内壁仕上重量21"
        Me.Text内壁仕上重量21.Size = New System.Drawing.Size(55, 19)
        Me.Text内壁仕上重量21.TabIndex = 42
        Me.Text内壁仕上重量21.Tag = "191"
        '
        'Text内壁長2
        '
        Me.Text内壁長2.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text内壁長2.Location = New System.Drawing.Point(211, 28)
        Me.Text内壁長2.Name = "Text内壁長2"
        Me.Text内壁長2.Size = New System.Drawing.Size(55, 19)
        Me.Text内壁長2.TabIndex = 40
        Me.Text内壁長2.Tag = "194"
        '
        'Button内壁重量計算2
        '
        Me.Button内壁重量計算2.Location = New System.Drawing.Point(322, 103)
        Me.Button内壁重量計算2.Name = "Button内壁重量計算2"
        Me.Button内壁重量計算2.Size = New System.Drawing.Size(70, 25)
        Me.Button内壁重量計算2.TabIndex = 50
        Me.Button内壁重量計算2.Text = "重量計算"
        Me.Button内壁重量計算2.UseVisualStyleBackColor = True
        '
        'Text内壁重量2
        '
        Me.Text内壁重量2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Text内壁重量2.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text内壁重量2.Location = New System.Drawing.Point(333, 28)
        Me.Text内壁重量2.Name = "Text内壁重量2"
        Me.Text内壁重量2.ReadOnly = True
        Me.Text内壁重量2.Size = New System.Drawing.Size(55, 19)
        Me.Text内壁重量2.TabIndex = 47
        Me.Text内壁重量2.Tag = "196"
        '
        'GroupBox42
        '
        Me.GroupBox42.Controls.Add(Me.Radio内壁仕上20)
        Me.GroupBox42.Controls.Add(Me.Radio内壁仕上22)
        Me.GroupBox42.Controls.Add(Me.Radio内壁仕上21)
        Me.GroupBox42.Location = New System.Drawing.Point(6, 18)
        Me.GroupBox42.Name = "GroupBox42"
        Me.GroupBox42.Size = New System.Drawing.Size(110, 80)
        Me.GroupBox42.TabIndex = 43
        Me.GroupBox42.TabStop = False
        Me.GroupBox42.Text = "内壁荷重  kN/㎡"
        '
        'Radio内壁仕上20
        '
        Me.Radio内壁仕上20.AutoSize = True
        Me.Radio内壁仕上20.Location = New System.Drawing.Point(7, 15)
        Me.Radio内壁仕上20.Name = "Radio内壁仕上20"
        Me.Radio内壁仕上20.Size = New System.Drawing.Size(71, 16)
        Me.Radio内壁仕上20.TabIndex = 50
        Me.Radio内壁仕上20.TabStop = True
        Me.Radio内壁仕上20.Text = "指定なし"
        Me.Radio内壁仕上20.UseVisualStyleBackColor = True
        '
        'Radio内壁仕上22
        '
        Me.Radio内壁仕上22.AutoSize = True
        Me.Radio内壁仕上22.Location = New System.Drawing.Point(7, 47)
        Me.Radio内壁仕上22.Name = "Radio内壁仕上22"
        Me.Radio内壁仕上22.Size = New System.Drawing.Size(71, 16)
        Me.Radio内壁仕上22.TabIndex = 45
        Me.Radio内壁仕上22.TabStop = True
        Me.Radio内壁仕上22.Text = "重い内壁"
        Me.Radio内壁仕上22.UseVisualStyleBackColor = True
        '
        'Radio内壁仕上21
        '
        Me.Radio内壁仕上21.AutoSize = True
        Me.Radio内壁仕上21.Location = New System.Drawing.Point(7, 31)
        Me.Radio内壁仕上21.Name = "Radio内壁仕上21"
        Me.Radio内壁仕上21.Size = New System.Drawing.Size(71, 16)
        Me.Radio内壁仕上21.TabIndex = 44
        Me.Radio内壁仕上21.TabStop = True
        Me.Radio内壁仕上21.Text = "軽い内壁"
        Me.Radio内壁仕上21.UseVisualStyleBackColor = True
        '
        'Label112
        '
        Me.Label112.AutoSize = True
        Me.Label112.Location = New System.Drawing.Point(335, 13)
        Me.Label112.Name = "Label112"
        Me.Label112.Size = New System.Drawing.Size(53, 12)
        Me.Label112.TabIndex = 39
        Me.Label112.Text = "重量(kN)"
        '
        'Label113
        '
        Me.Label113.AutoSize = True
        Me.Label113.Location = New System.Drawing.Point(272, 13)
        Me.Label113.Name = "Label113"
        Me.Label113.Size = New System.Drawing.Size(53, 12)
        Me.Label113.TabIndex = 38
        Me.Label113.Text = "面積(㎡)"
        '
        'Group外壁重量2
        '
        Me.Group外壁重量2.BackColor = System.Drawing.SystemColors.Control
        Me.Group外壁重量2.Controls.Add(Me.Text外壁開口面積2)
        Me.Group外壁重量2.Controls.Add(Me.Button外壁開口計算2)
        Me.Group外壁重量2.Controls.Add(Me.Button外壁長計算2)
        Me.Group外壁重量2.Controls.Add(Me.Text外壁採用重量2)
        Me.Group外壁重量2.Controls.Add(Me.Label80)
        Me.Group外壁重量2.Controls.Add(Me.Label95)
        Me.Group外壁重量2.Controls.Add(Me.Label96)
        Me.Group外壁重量2.Controls.Add(Me.Label99)
        Me.Group外壁重量2.Controls.Add(Me.Label100)
        Me.Group外壁重量2.Controls.Add(Me.Text外壁仕上重量23)
        Me.Group外壁重量2.Controls.Add(Me.Text外壁仕上重量22)
        Me.Group外壁重量2.Controls.Add(Me.Label101)
        Me.Group外壁重量2.Controls.Add(Me.Text外壁仕上重量21)
        Me.Group外壁重量2.Controls.Add(Me.Text外壁開口率2)
        Me.Group外壁重量2.Controls.Add(Me.Text外壁長2)
        Me.Group外壁重量2.Controls.Add(Me.Button外壁重量計算2)
        Me.Group外壁重量2.Controls.Add(Me.Button外壁面積計算2)
        Me.Group外壁重量2.Controls.Add(Me.Text外壁重量2)
        Me.Group外壁重量2.Controls.Add(Me.Text外壁面積2)
        Me.Group外壁重量2.Controls.Add(Me.GroupBox40)
        Me.Group外壁重量2.Controls.Add(Me.Label103)
        Me.Group外壁重量2.Controls.Add(Me.Label104)
        Me.Group外壁重量2.Controls.Add(Me.Check外壁開口面積率2)
        Me.Group外壁重量2.Location = New System.Drawing.Point(6, 660)
        Me.Group外壁重量2.Name = "Group外壁重量2"
        Me.Group外壁重量2.Size = New System.Drawing.Size(400, 135)
        Me.Group外壁重量2.TabIndex = 11
        Me.Group外壁重量2.TabStop = False
        Me.Group外壁重量2.Text = "外壁重量"
        '
        'Text外壁採用重量2
        '
        Me.Text外壁採用重量2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Text外壁採用重量2.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text外壁採用重量2.Location = New System.Drawing.Point(333, 78)
        Me.Text外壁採用重量2.Name = "Text外壁採用重量2"
        Me.Text外壁採用重量2.Size = New System.Drawing.Size(55, 19)
        Me.Text外壁採用重量2.TabIndex = 68
        Me.Text外壁採用重量2.Tag = "189"
        '
        'Label80
        '
        Me.Label80.AutoSize = True
        Me.Label80.Location = New System.Drawing.Point(320, 63)
        Me.Label80.Name = "Label80"
        Me.Label80.Size = New System.Drawing.Size(77, 12)
        Me.Label80.TabIndex = 67
    End Sub

#End Region


End Class
