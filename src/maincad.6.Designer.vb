Partial Class maincad
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart7()
        '
        'Label48
        '
        Me.Label48.TabIndex = 45
        Me.Label48.Text = "部材の端部接合部" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "両端共　負け"
        Me.Label48.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Combo窓上下端材パラＩＤ
        '
        Me.Combo窓上下端材パラＩＤ.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo窓上下端材パラＩＤ.FormattingEnabled = True
        Me.Combo窓上下端材パラＩＤ.IntegralHeight = False
        Me.Combo窓上下端材パラＩＤ.Location = New System.Drawing.Point(329, 37)
        Me.Combo窓上下端材パラＩＤ.MaxDropDownItems = 20
        Me.Combo窓上下端材パラＩＤ.Name = "Combo窓上下端材パラＩＤ"
        Me.Combo窓上下端材パラＩＤ.Size = New System.Drawing.Size(139, 20)
        Me.Combo窓上下端材パラＩＤ.TabIndex = 44
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(201, 15)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(53, 12)
        Me.Label37.TabIndex = 32
        Me.Label37.Text = "部材寸法"
        '
        'ShapeContainer2
        '
        Me.ShapeContainer2.Location = New System.Drawing.Point(3, 15)
        Me.ShapeContainer2.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer2.Name = "ShapeContainer2"
        Me.ShapeContainer2.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.RectangleShape5})
        Me.ShapeContainer2.Size = New System.Drawing.Size(468, 71)
        Me.ShapeContainer2.TabIndex = 36
        Me.ShapeContainer2.TabStop = False
        '
        'RectangleShape5
        '
        Me.RectangleShape5.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.RectangleShape5.BackStyle = Microsoft.VisualBasic.PowerPacks.BackStyle.Opaque
        Me.RectangleShape5.Location = New System.Drawing.Point(24, 5)
        Me.RectangleShape5.Name = "RectangleShape5"
        Me.RectangleShape5.Size = New System.Drawing.Size(75, 8)
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(108, 50)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(41, 12)
        Me.Label34.TabIndex = 49
        Me.Label34.Text = "垂壁高"
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.BackColor = System.Drawing.Color.White
        Me.Label33.Location = New System.Drawing.Point(46, 153)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(29, 12)
        Me.Label33.TabIndex = 48
        Me.Label33.Text = "腰壁"
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.BackColor = System.Drawing.Color.White
        Me.Label32.Location = New System.Drawing.Point(46, 50)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(29, 12)
        Me.Label32.TabIndex = 47
        Me.Label32.Text = "垂壁"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label18.Location = New System.Drawing.Point(46, 104)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(29, 12)
        Me.Label18.TabIndex = 46
        Me.Label18.Text = "建具"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(159, 80)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(29, 12)
        Me.Label17.TabIndex = 45
        Me.Label17.Text = "階高"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(108, 156)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(41, 12)
        Me.Label16.TabIndex = 44
        Me.Label16.Text = "腰壁高"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(108, 104)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(41, 12)
        Me.Label15.TabIndex = 43
        Me.Label15.Text = "建具高"
        '
        'GroupBox9
        '
        Me.GroupBox9.Controls.Add(Me.Text窓小窓下)
        Me.GroupBox9.Controls.Add(Me.Label12)
        Me.GroupBox9.Controls.Add(Me.Text窓小建具)
        Me.GroupBox9.Controls.Add(Me.Label14)
        Me.GroupBox9.Location = New System.Drawing.Point(346, 143)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(140, 70)
        Me.GroupBox9.TabIndex = 41
        Me.GroupBox9.TabStop = False
        Me.GroupBox9.Text = "腰高小窓　 (mm)"
        '
        'Text窓小窓下
        '
        Me.Text窓小窓下.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text窓小窓下.Location = New System.Drawing.Point(60, 45)
        Me.Text窓小窓下.Name = "Text窓小窓下"
        Me.Text窓小窓下.Size = New System.Drawing.Size(70, 19)
        Me.Text窓小窓下.TabIndex = 35
        Me.Text窓小窓下.Tag = "27"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(13, 48)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(41, 12)
        Me.Label12.TabIndex = 34
        Me.Label12.Text = "腰壁高"
        '
        'Text窓小建具
        '
        Me.Text窓小建具.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text窓小建具.Location = New System.Drawing.Point(60, 20)
        Me.Text窓小建具.Name = "Text窓小建具"
        Me.Text窓小建具.Size = New System.Drawing.Size(70, 19)
        Me.Text窓小建具.TabIndex = 33
        Me.Text窓小建具.Tag = "26"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(13, 23)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(41, 12)
        Me.Label14.TabIndex = 32
        Me.Label14.Text = "建具高"
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.Text窓中窓下)
        Me.GroupBox8.Controls.Add(Me.Label9)
        Me.GroupBox8.Controls.Add(Me.Text窓中建具)
        Me.GroupBox8.Controls.Add(Me.Label11)
        Me.GroupBox8.Location = New System.Drawing.Point(201, 143)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(140, 70)
        Me.GroupBox8.TabIndex = 40
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "腰高窓中　 (mm)"
        '
        'Text窓中窓下
        '
        Me.Text窓中窓下.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text窓中窓下.Location = New System.Drawing.Point(60, 45)
        Me.Text窓中窓下.Name = "Text窓中窓下"
        Me.Text窓中窓下.Size = New System.Drawing.Size(70, 19)
        Me.Text窓中窓下.TabIndex = 35
        Me.Text窓中窓下.Tag = "25"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(13, 48)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(41, 12)
        Me.Label9.TabIndex = 34
        Me.Label9.Text = "腰壁高"
        '
        'Text窓中建具
        '
        Me.Text窓中建具.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text窓中建具.Location = New System.Drawing.Point(60, 20)
        Me.Text窓中建具.Name = "Text窓中建具"
        Me.Text窓中建具.Size = New System.Drawing.Size(70, 19)
        Me.Text窓中建具.TabIndex = 33
        Me.Text窓中建具.Tag = "24"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(13, 23)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(41, 12)
        Me.Label11.TabIndex = 32
        Me.Label11.Text = "建具高"
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.Text窓大窓下)
        Me.GroupBox7.Controls.Add(Me.Label3)
        Me.GroupBox7.Controls.Add(Me.Text窓大建具)
        Me.GroupBox7.Controls.Add(Me.Label5)
        Me.GroupBox7.Location = New System.Drawing.Point(346, 67)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(140, 70)
        Me.GroupBox7.TabIndex = 39
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "腰高窓大　 (mm)"
        '
        'Text窓大窓下
        '
        Me.Text窓大窓下.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text窓大窓下.Location = New System.Drawing.Point(60, 45)
        Me.Text窓大窓下.Name = "Text窓大窓下"
        Me.Text窓大窓下.Size = New System.Drawing.Size(70, 19)
        Me.Text窓大窓下.TabIndex = 35
        Me.Text窓大窓下.Tag = "23"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(13, 48)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(41, 12)
        Me.Label3.TabIndex = 34
        Me.Label3.Text = "腰壁高"
        '
        'Text窓大建具
        '
        Me.Text窓大建具.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text窓大建具.Location = New System.Drawing.Point(60, 20)
        Me.Text窓大建具.Name = "Text窓大建具"
        Me.Text窓大建具.Size = New System.Drawing.Size(70, 19)
        Me.Text窓大建具.TabIndex = 33
        Me.Text窓大建具.Tag = "22"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(13, 23)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(41, 12)
        Me.Label5.TabIndex = 32
        Me.Label5.Text = "建具高"
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.Text掃出窓下)
        Me.GroupBox6.Controls.Add(Me.Label10)
        Me.GroupBox6.Controls.Add(Me.Text掃出建具)
        Me.GroupBox6.Controls.Add(Me.Label8)
        Me.GroupBox6.Location = New System.Drawing.Point(201, 67)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(140, 70)
        Me.GroupBox6.TabIndex = 38
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "掃出・ドア (mm)"
        '
        'Text掃出窓下
        '
        Me.Text掃出窓下.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text掃出窓下.Location = New System.Drawing.Point(60, 45)
        Me.Text掃出窓下.Name = "Text掃出窓下"
        Me.Text掃出窓下.ReadOnly = True
        Me.Text掃出窓下.Size = New System.Drawing.Size(70, 19)
        Me.Text掃出窓下.TabIndex = 35
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(13, 48)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(41, 12)
        Me.Label10.TabIndex = 34
        Me.Label10.Text = "腰壁高"
        '
        'Text掃出建具
        '
        Me.Text掃出建具.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text掃出建具.Location = New System.Drawing.Point(60, 20)
        Me.Text掃出建具.Name = "Text掃出建具"
        Me.Text掃出建具.Size = New System.Drawing.Size(70, 19)
        Me.Text掃出建具.TabIndex = 33
        Me.Text掃出建具.Tag = "21"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(13, 23)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(41, 12)
        Me.Label8.TabIndex = 32
        Me.Label8.Text = "建具高"
        '
        'ShapeContainer1
        '
        Me.ShapeContainer1.Location = New System.Drawing.Point(3, 15)
        Me.ShapeContainer1.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer1.Name = "ShapeContainer1"
        Me.ShapeContainer1.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.RectangleShape4, Me.RectangleShape3, Me.LineShape6, Me.LineShape5, Me.LineShape4, Me.LineShape3, Me.LineShape2, Me.LineShape1, Me.RectangleShape2, Me.RectangleShape1})
        Me.ShapeContainer1.Size = New System.Drawing.Size(492, 353)
        Me.ShapeContainer1.TabIndex = 42
        Me.ShapeContainer1.TabStop = False
        '
        'RectangleShape4
        '
        Me.RectangleShape4.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.RectangleShape4.BackStyle = Microsoft.VisualBasic.PowerPacks.BackStyle.Opaque
        Me.RectangleShape4.Location = New System.Drawing.Point(21, 55)
        Me.RectangleShape4.Name = "RectangleShape4"
        Me.RectangleShape4.Size = New System.Drawing.Size(75, 8)
        '
        'RectangleShape3
        '
        Me.RectangleShape3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.RectangleShape3.BackStyle = Microsoft.VisualBasic.PowerPacks.BackStyle.Opaque
        Me.RectangleShape3.Location = New System.Drawing.Point(21, 120)
        Me.RectangleShape3.Name = "RectangleShape3"
        Me.RectangleShape3.Size = New System.Drawing.Size(75, 8)
        '
        'LineShape6
        '
        Me.LineShape6.Name = "LineShape6"
        Me.LineShape6.X1 = 109
        Me.LineShape6.X2 = 130
        Me.LineShape6.Y1 = 123
        Me.LineShape6.Y2 = 123
        '
        'LineShape5
        '
        Me.LineShape5.Name = "LineShape5"
        Me.LineShape5.X1 = 109
        Me.LineShape5.X2 = 130
        Me.LineShape5.Y1 = 61
        Me.LineShape5.Y2 = 61
        '
        'LineShape4
        '
        Me.LineShape4.Name = "LineShape4"
        Me.LineShape4.X1 = 130
        Me.LineShape4.X2 = 130
        Me.LineShape4.Y1 = 12
        Me.LineShape4.Y2 = 163
        '
        'LineShape3
        '
        Me.LineShape3.Name = "LineShape3"
        Me.LineShape3.X1 = 171
        Me.LineShape3.X2 = 171
        Me.LineShape3.Y1 = 12
        Me.LineShape3.Y2 = 163
        '
        'LineShape2
        '
        Me.LineShape2.Name = "LineShape2"
        Me.LineShape2.X1 = 109
        Me.LineShape2.X2 = 171
        Me.LineShape2.Y1 = 163
        Me.LineShape2.Y2 = 163
        '
        'LineShape1
        '
        Me.LineShape1.Name = "LineShape1"
        Me.LineShape1.X1 = 109
        Me.LineShape1.X2 = 171
        Me.LineShape1.Y1 = 12
        Me.LineShape1.Y2 = 12
        '
        'RectangleShape2
        '
        Me.RectangleShape2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.RectangleShape2.BackStyle = Microsoft.VisualBasic.PowerPacks.BackStyle.Opaque
        Me.RectangleShape2.Location = New System.Drawing.Point(24, 61)
        Me.RectangleShape2.Name = "RectangleShape2"
        Me.RectangleShape2.Size = New System.Drawing.Size(69, 62)
        '
        'RectangleShape1
        '
        Me.RectangleShape1.BackColor = System.Drawing.Color.Teal
        Me.RectangleShape1.BackStyle = Microsoft.VisualBasic.PowerPacks.BackStyle.Opaque
        Me.RectangleShape1.Location = New System.Drawing.Point(21, 12)
        Me.RectangleShape1.Name = "RectangleShape1"
        Me.RectangleShape1.Size = New System.Drawing.Size(75, 151)
        '
        'TabPage2
        '
        Me.TabPage2.AutoScroll = True
        Me.TabPage2.BackColor = System.Drawing.Color.Gainsboro
        Me.TabPage2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.TabPage2.Controls.Add(Me.Panel詳細建物重量)
        Me.TabPage2.Location = New System.Drawing.Point(4, 21)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Size = New System.Drawing.Size(842, 591)
        Me.TabPage2.TabIndex = 3
        Me.TabPage2.Text = "　詳細建物重量"
        '
        'Panel詳細建物重量
        '
        Me.Panel詳細建物重量.BackColor = System.Drawing.Color.Gainsboro
        Me.Panel詳細建物重量.Controls.Add(Me.Group床重量3)
        Me.Panel詳細建物重量.Controls.Add(Me.Group内壁重量3)
        Me.Panel詳細建物重量.Controls.Add(Me.Group外壁重量3)
        Me.Panel詳細建物重量.Controls.Add(Me.Group屋根重量3)
        Me.Panel詳細建物重量.Controls.Add(Me.Groupバルコニー重量2)
        Me.Panel詳細建物重量.Controls.Add(Me.Group床重量2)
        Me.Panel詳細建物重量.Controls.Add(Me.Group内壁重量2)
        Me.Panel詳細建物重量.Controls.Add(Me.Group外壁重量2)
        Me.Panel詳細建物重量.Controls.Add(Me.Group屋根重量2)
        Me.Panel詳細建物重量.Controls.Add(Me.Groupバルコニー重量1)
        Me.Panel詳細建物重量.Controls.Add(Me.Group床重量1)
        Me.Panel詳細建物重量.Controls.Add(Me.Group内壁重量1)
        Me.Panel詳細建物重量.Controls.Add(Me.Group外壁重量1)
        Me.Panel詳細建物重量.Controls.Add(Me.Group屋根重量1)
        Me.Panel詳細建物重量.Location = New System.Drawing.Point(0, 0)
        Me.Panel詳細建物重量.Name = "Panel詳細建物重量"
        Me.Panel詳細建物重量.Size = New System.Drawing.Size(820, 1410)
        Me.Panel詳細建物重量.TabIndex = 0
        '
        'Group床重量3
        '
        Me.Group床重量3.BackColor = System.Drawing.SystemColors.Control
        Me.Group床重量3.Controls.Add(Me.GroupBox46)
        Me.Group床重量3.Controls.Add(Me.Label197)
        Me.Group床重量3.Controls.Add(Me.Label198)
        Me.Group床重量3.Controls.Add(Me.Label199)
        Me.Group床重量3.Controls.Add(Me.Label200)
        Me.Group床重量3.Controls.Add(Me.Text床仕上重量33)
        Me.Group床重量3.Controls.Add(Me.Text床仕上重量32)
        Me.Group床重量3.Controls.Add(Me.Text床仕上重量31)
        Me.Group床重量3.Controls.Add(Me.Label201)
        Me.Group床重量3.Controls.Add(Me.Text床採用重量3)
        Me.Group床重量3.Controls.Add(Me.Label202)
        Me.Group床重量3.Controls.Add(Me.Text床積載荷重3)
        Me.Group床重量3.Controls.Add(Me.Button床重量計算3)
        Me.Group床重量3.Controls.Add(Me.Button床面積計算3)
        Me.Group床重量3.Controls.Add(Me.Text床重量3)
        Me.Group床重量3.Controls.Add(Me.Text床面積3)
        Me.Group床重量3.Controls.Add(Me.Label203)
        Me.Group床重量3.Controls.Add(Me.Label204)
        Me.Group床重量3.Location = New System.Drawing.Point(6, 1269)
        Me.Group床重量3.Name = "Group床重量3"
        Me.Group床重量3.Size = New System.Drawing.Size(400, 135)
        Me.Group床重量3.TabIndex = 18
        Me.Group床重量3.TabStop = False
        Me.Group床重量3.Text = "床重量"
        Me.Group床重量3.Visible = False
        '
        'GroupBox46
        '
        Me.GroupBox46.Controls.Add(Me.Radio床仕上30)
        Me.GroupBox46.Controls.Add(Me.Radio床仕上32)
        Me.GroupBox46.Controls.Add(Me.Radio床仕上31)
        Me.GroupBox46.Location = New System.Drawing.Point(6, 18)
        Me.GroupBox46.Name = "GroupBox46"
        Me.GroupBox46.Size = New System.Drawing.Size(130, 80)
        Me.GroupBox46.TabIndex = 73
        Me.GroupBox46.TabStop = False
        Me.GroupBox46.Text = "床荷重kN/㎡"
        '
        'Radio床仕上30
        '
        Me.Radio床仕上30.AutoSize = True
        Me.Radio床仕上30.Location = New System.Drawing.Point(7, 15)
        Me.Radio床仕上30.Name = "Radio床仕上30"
        Me.Radio床仕上30.Size = New System.Drawing.Size(71, 16)
        Me.Radio床仕上30.TabIndex = 52
        Me.Radio床仕上30.TabStop = True
        Me.Radio床仕上30.Text = "指定なし"
        Me.Radio床仕上30.UseVisualStyleBackColor = True
        '
        'Radio床仕上32
        '
        Me.Radio床仕上32.AutoSize = True
        Me.Radio床仕上32.Location = New System.Drawing.Point(7, 47)
        Me.Radio床仕上32.Name = "Radio床仕上32"
        Me.Radio床仕上32.Size = New System.Drawing.Size(119, 16)
        Me.Radio床仕上32.TabIndex = 45
        Me.Radio床仕上32.TabStop = True
        Me.Radio床仕上32.Text = "畳敷(床板・根太)"
        Me.Radio床仕上32.UseVisualStyleBackColor = True
        '
        'Radio床仕上31
        '
        Me.Radio床仕上31.AutoSize = True
        Me.Radio床仕上31.Location = New System.Drawing.Point(7, 31)
        Me.Radio床仕上31.Name = "Radio床仕上31"
        Me.Radio床仕上31.Size = New System.Drawing.Size(83, 16)
        Me.Radio床仕上31.TabIndex = 44
        Me.Radio床仕上31.TabStop = True
        Me.Radio床仕上31.Text = "板張(根太)"
        Me.Radio床仕上31.UseVisualStyleBackColor = True
        '
        'Label197
        '
        Me.Label197.AutoSize = True
        Me.Label197.Location = New System.Drawing.Point(190, 13)
        Me.Label197.Name = "Label197"
        Me.Label197.Size = New System.Drawing.Size(47, 12)
        Me.Label197.TabIndex = 72
        Me.Label197.Text = "(kN/㎡)"
        '
        'Label198
        '
        Me.Label198.AutoSize = True
        Me.Label198.Location = New System.Drawing.Point(140, 81)
        Me.Label198.Name = "Label198"
        Me.Label198.Size = New System.Drawing.Size(29, 12)
        Me.Label198.TabIndex = 71
        Me.Label198.Text = "天井"
        '
        'Label199
        '
        Me.Label199.AutoSize = True
        Me.Label199.Location = New System.Drawing.Point(140, 56)
        Me.Label199.Name = "Label199"
        Me.Label199.Size = New System.Drawing.Size(41, 12)
        Me.Label199.TabIndex = 70
        Me.Label199.Text = "床ばり"
        '
        'Label200
        '
        Me.Label200.AutoSize = True
        Me.Label200.Location = New System.Drawing.Point(140, 31)
        Me.Label200.Name = "Label200"
        Me.Label200.Size = New System.Drawing.Size(41, 12)
        Me.Label200.TabIndex = 69
        Me.Label200.Text = "床仕上"
        '
        'Text床仕上重量33
        '
        Me.Text床仕上重量33.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text床仕上重量33.Location = New System.Drawing.Point(185, 78)
        Me.Text床仕上重量33.Name = "Text床仕上重量33"
        Me.Text床仕上重量33.Size = New System.Drawing.Size(55, 19)
        Me.Text床仕上重量33.TabIndex = 68
        Me.Text床仕上重量33.Tag = "263"
        '
        'Text床仕上重量32
        '
        Me.Text床仕上重量32.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text床仕上重量32.Location = New System.Drawing.Point(185, 53)
        Me.Text床仕上重量32.Name = "Text床仕上重量32"
        Me.Text床仕上重量32.Size = New System.Drawing.Size(55, 19)
        Me.Text床仕上重量32.TabIndex = 67
        Me.Text床仕上重量32.Tag = "262"
        '
        'Text床仕上重量31
        '
        Me.Text床仕上重量31.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text床仕上重量31.Location = New System.Drawing.Point(185, 28)
        Me.Text床仕上重量31.Name = "Text床仕上重量31"
        Me.Text床仕上重量31.Size = New System.Drawing.Size(55, 19)
        Me.Text床仕上重量31.TabIndex = 66
        Me.Text床仕上重量31.Tag = "261"
        '
        'Label201
        '
        Me.Label201.AutoSize = True
        Me.Label201.Location = New System.Drawing.Point(320, 63)
        Me.Label201.Name = "Label201"
        Me.Label201.Size = New System.Drawing.Size(77, 12)
        Me.Label201.TabIndex = 57
        Me.Label201.Text = "採用重量(kN)"
        '
        'Text床採用重量3
        '
        Me.Text床採用重量3.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Text床採用重量3.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text床採用重量3.Location = New System.Drawing.Point(333, 78)
        Me.Text床採用重量3.Name = "Text床採用重量3"
        Me.Text床採用重量3.Size = New System.Drawing.Size(55, 19)
        Me.Text床採用重量3.TabIndex = 56
        Me.Text床採用重量3.Tag = "267"
        '
        'Label202
        '
        Me.Label202.AutoSize = True
        Me.Label202.Location = New System.Drawing.Point(260, 63)
        Me.Label202.Name = "Label202"
        Me.Label202.Size = New System.Drawing.Size(53, 12)
        Me.Label202.TabIndex = 54
        Me.Label202.Text = "積載荷重"
        '
        'Text床積載荷重3
        '
        Me.Text床積載荷重3.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text床積載荷重3.Location = New System.Drawing.Point(260, 78)
        Me.Text床積載荷重3.Name = "Text床積載荷重3"
        Me.Text床積載荷重3.Size = New System.Drawing.Size(55, 19)
        Me.Text床積載荷重3.TabIndex = 37
        Me.Text床積載荷重3.Tag = "266"
        '
        'Button床重量計算3
        '
        Me.Button床重量計算3.Location = New System.Drawing.Point(322, 103)
        Me.Button床重量計算3.Name = "Button床重量計算3"
        Me.Button床重量計算3.Size = New System.Drawing.Size(70, 25)
        Me.Button床重量計算3.TabIndex = 50
        Me.Button床重量計算3.Text = "重量計算"
        Me.Button床重量計算3.UseVisualStyleBackColor = True
        '
        'Text床重量3
        '
        Me.Text床重量3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Text床重量3.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text床重量3.Location = New System.Drawing.Point(333, 28)
        Me.Text床重量3.Name = "Text床重量3"
        Me.Text床重量3.ReadOnly = True
        Me.Text床重量3.Size = New System.Drawing.Size(55, 19)
        Me.Text床重量3.TabIndex = 47
        Me.Text床重量3.Tag = "265"
        '
        'Text床面積3
        '
        Me.Text床面積3.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text床面積3.Location = New System.Drawing.Point(260, 28)
        Me.Text床面積3.Name = "Text床面積3"
        Me.Text床面積3.Size = New System.Drawing.Size(55, 19)
        Me.Text床面積3.TabIndex = 46
        Me.Text床面積3.Tag = "264"
        '
        'Label203
        '
        Me.Label203.AutoSize = True
        Me.Label203.Location = New System.Drawing.Point(335, 13)
        Me.Label203.Name = "Label203"
        Me.Label203.Size = New System.Drawing.Size(53, 12)
        Me.Label203.TabIndex = 39
        Me.Label203.Text = "重量(kN)"
        '
        'Label204
        '
        Me.Label204.AutoSize = True
        Me.Label204.Location = New System.Drawing.Point(260, 13)
        Me.Label204.Name = "Label204"
        Me.Label204.Size = New System.Drawing.Size(53, 12)
        Me.Label204.TabIndex = 38
        Me.Label204.Text = "面積(㎡)"
        '
        'Group内壁重量3
        '
        Me.Group内壁重量3.BackColor = System.Drawing.SystemColors.Control
        Me.Group内壁重量3.Controls.Add(Me.Text内壁開口面積3)
        Me.Group内壁重量3.Controls.Add(Me.Button内壁開口計算3)
        Me.Group内壁重量3.Controls.Add(Me.Button内壁長計算3)
        Me.Group内壁重量3.Controls.Add(Me.Text内壁採用重量3)
        Me.Group内壁重量3.Controls.Add(Me.Label188)
        Me.Group内壁重量3.Controls.Add(Me.Label189)
        Me.Group内壁重量3.Controls.Add(Me.Label190)
        Me.Group内壁重量3.Controls.Add(Me.Label191)
        Me.Group内壁重量3.Controls.Add(Me.Label192)
        Me.Group内壁重量3.Controls.Add(Me.Text内壁仕上重量33)
        Me.Group内壁重量3.Controls.Add(Me.Text内壁仕上重量32)
        Me.Group内壁重量3.Controls.Add(Me.Label193)
        Me.Group内壁重量3.Controls.Add(Me.Text内壁仕上重量31)
        Me.Group内壁重量3.Controls.Add(Me.Text内壁開口率3)
        Me.Group内壁重量3.Controls.Add(Me.Text内壁長3)
        Me.Group内壁重量3.Controls.Add(Me.Button内壁重量計算3)
        Me.Group内壁重量3.Controls.Add(Me.Button内壁面積計算3)
        Me.Group内壁重量3.Controls.Add(Me.Text内壁重量3)
        Me.Group内壁重量3.Controls.Add(Me.Text内壁面積3)
        Me.Group内壁重量3.Controls.Add(Me.GroupBox49)
        Me.Group内壁重量3.Controls.Add(Me.Label195)
        Me.Group内壁重量3.Controls.Add(Me.Label196)
        Me.Group内壁重量3.Controls.Add(Me.Check内壁開口面積率3)
        Me.Group内壁重量3.Location = New System.Drawing.Point(414, 1128)
        Me.Group内壁重量3.Name = "Group内壁重量3"
        Me.Group内壁重量3.Size = New System.Drawing.Size(400, 135)
        Me.Group内壁重量3.TabIndex = 17
        Me.Group内壁重量3.TabStop = False
        Me.Group内壁重量3.Text = "内壁重量"
        '
        'Text内壁採用重量3
        '
        Me.Text内壁採用重量3.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Text内壁採用重量3.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text内壁採用重量3.Location = New System.Drawing.Point(333, 78)
        Me.Text内壁採用重量3.Name = "Text内壁採用重量3"
        Me.Text内壁採用重量3.Size = New System.Drawing.Size(55, 19)
        Me.Text内壁採用重量3.TabIndex = 70
        Me.Text内壁採用重量3.Tag = "259"
        '
        'Label188
        '
        Me.Label188.AutoSize = True
        Me.Label188.Location = New System.Drawing.Point(320, 63)
        Me.Label188.Name = "Label188"
        Me.Label188.Size = New System.Drawing.Size(77, 12)
        Me.Label188.TabIndex = 69
        Me.Label188.Text = "採用重量(kN)"
        '
        'Label189
        '
        Me.Label189.AutoSize = True
        Me.Label189.Location = New System.Drawing.Point(155, 13)
        Me.Label189.Name = "Label189"
        Me.Label189.Size = New System.Drawing.Size(47, 12)
        Me.Label189.TabIndex = 66
        Me.Label189.Text = "(kN/㎡)"
        '
        'Label190
        '
        Me.Label190.AutoSize = True
        Me.Label190.Location = New System.Drawing.Point(120, 81)
        Me.Label190.Name = "Label190"
        Me.Label190.Size = New System.Drawing.Size(29, 12)
        Me.Label190.TabIndex = 63
        Me.Label190.Text = "軸組"
        '
        'Label191
        '
        Me.Label191.AutoSize = True
        Me.Label191.Location = New System.Drawing.Point(120, 56)
        Me.Label191.Name = "Label191"
        Me.Label191.Size = New System.Drawing.Size(29, 12)
        Me.Label191.TabIndex = 62
        Me.Label191.Text = "内部"
        '
        'Label192
        '
        Me.Label192.AutoSize = True
        Me.Label192.Location = New System.Drawing.Point(120, 31)
        Me.Label192.Name = "Label192"
        Me.Label192.Size = New System.Drawing.Size(29, 12)
        Me.Label192.TabIndex = 61
        Me.Label192.Text = "内部"
        '
        'Text内壁仕上重量33
        '
        Me.Text内壁仕上重量33.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text内壁仕上重量33.Location = New System.Drawing.Point(150, 78)
        Me.Text内壁仕上重量33.Name = "Text内壁仕上重量33"
        Me.Text内壁仕上重量33.Size = New System.Drawing.Size(55, 19)
        Me.Text内壁仕上重量33.TabIndex = 57
        Me.Text内壁仕上重量33.Tag = "253"
        '
        'Text内壁仕上重量32
        '
        Me.Text内壁仕上重量32.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text内壁仕上重量32.Location = New System.Drawing.Point(150, 53)
        Me.Text内壁仕上重量32.Name = "Text内壁仕上重量32"
        Me.Text内壁仕上重量32.Size = New System.Drawing.Size(55, 19)
        Me.Text内壁仕上重量32.TabIndex = 56
        Me.Text内壁仕上重量32.Tag = "252"
        '
        'Label193
        '
        Me.Label193.AutoSize = True
        Me.Label193.Location = New System.Drawing.Point(211, 13)
        Me.Label193.Name = "Label193"
        Me.Label193.Size = New System.Drawing.Size(47, 12)
        Me.Label193.TabIndex = 55
        Me.Label193.Text = "長さ(m)"
        '
        'Text内壁仕上重量31
        '
        Me.Text内壁仕上重量31.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text内壁仕上重量31.Location = New System.Drawing.Point(150, 28)
        Me.Text内壁仕上重量31.Name = "Text内壁仕上重量31"
        Me.Text内壁仕上重量31.Size = New System.Drawing.Size(55, 19)
        Me.Text内壁仕上重量31.TabIndex = 42
        Me.Text内壁仕上重量31.Tag = "251"
        '
        'Text内壁長3
        '
        Me.Text内壁長3.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text内壁長3.Location = New System.Drawing.Point(211, 28)
        Me.Text内壁長3.Name = "Text内壁長3"
        Me.Text内壁長3.Size = New System.Drawing.Size(55, 19)
        Me.Text内壁長3.TabIndex = 40
        Me.Text内壁長3.Tag = "254"
        '
        'Button内壁重量計算3
        '
        Me.Button内壁重量計算3.Location = New System.Drawing.Point(322, 103)
        Me.Button内壁重量計算3.Name = "Button内壁重量計算3"
        Me.Button内壁重量計算3.Size = New System.Drawing.Size(70, 25)
        Me.Button内壁重量計算3.TabIndex = 50
        Me.Button内壁重量計算3.Text = "重量計算"
        Me.Button内壁重量計算3.UseVisualStyleBackColor = True
        '
        'Text内壁重量3
        '
        Me.Text内壁重量3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Text内壁重量3.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text内壁重量3.Location = New System.Drawing.Point(333, 28)
        Me.Text内壁重量3.Name = "Text内壁重量3"
        Me.Text内壁重量3.ReadOnly = True
        Me.Text内壁重量3.Size = New System.Drawing.Size(55, 19)
        Me.Text内壁重量3.TabIndex = 47
        Me.Text内壁重量3.Tag = "256"
        '
        'GroupBox49
        '
        Me.GroupBox49.Controls.Add(Me.Radio内壁仕上30)
        Me.GroupBox49.Controls.Add(Me.Radio内壁仕上32)
        Me.GroupBox49.Controls.Add(Me.Radio内壁仕上31)
        Me.GroupBox49.Location = New System.Drawing.Point(6, 18)
        Me.GroupBox49.Name = "GroupBox49"
        Me.GroupBox49.Size = New System.Drawing.Size(110, 80)
        Me.GroupBox49.TabIndex = 43
        Me.GroupBox49.TabStop = False
        Me.GroupBox49.Text = "内壁荷重  kN/㎡"
        '
        'Radio内壁仕上30
        '
        Me.Radio内壁仕上30.AutoSize = True
        Me.Radio内壁仕上30.Location = New System.Drawing.Point(7, 15)
        Me.Radio内壁仕上30.Name = "Radio内壁仕上30"
        Me.Radio内壁仕上30.Size = New System.Drawing.Size(71, 16)
        Me.Radio内壁仕上30.TabIndex = 50
        Me.Radio内壁仕上30.TabStop = True
        Me.Radio内壁仕上30.Text = "指定なし"
        Me.Radio内壁仕上30.UseVisualStyleBackColor = True
        '
        'Radio内壁仕上32
        '
        Me.Radio内壁仕上32.AutoSize = True
        Me.Radio内壁仕上32.Location = New System.Drawing.Point(7, 47)
        Me.Radio内壁仕上32.Name = "Radio内壁仕上32"
        Me.Radio内壁仕上32.Size = New System.Drawing.Size(71, 16)
        Me.Radio内壁仕上32.TabIndex = 45
        Me.Radio内壁仕上32.TabStop = True
        Me.Radio内壁仕上32.Text = "重い内壁"
        Me.Radio内壁仕上32.UseVisualStyleBackColor = True
        '
        'Radio内壁仕上31
        '
        Me.Radio内壁仕上31.AutoSize = True
        Me.Radio内壁仕上31.Location = New System.Drawing.Point(7, 31)
        Me.Radio内壁仕上31.Name = "Radio内壁仕上31"
        Me.Radio内壁仕上31.Size = New System.Drawing.Size(71, 16)
        Me.Radio内壁仕上31.TabIndex = 44
        Me.Radio内壁仕上31.TabStop = True
        Me.Radio内壁仕上31.Text = "軽い内壁"
        Me.Radio内壁仕上31.UseVisualStyleBackColor = True
        '
        'Label195
        '
        Me.Label195.AutoSize = True
        Me.Label195.Location = New System.Drawing.Point(335, 13)
        Me.Label195.Name = "Label195"
        Me.Label195.Size = New System.Drawing.Size(53, 12)
        Me.Label195.TabIndex = 39
        Me.Label195.Text = "重量(kN)"
        '
        'Label196
        '
        Me.Label196.AutoSize = True
        Me.Label196.Location = New System.Drawing.Point(272, 13)
        Me.Label196.Name = "Label196"
        Me.Label196.Size = New System.Drawing.Size(53, 12)
        Me.Label196.TabIndex = 38
        Me.Label196.Text = "面積(㎡)"
        '
        'Group外壁重量3
        '
        Me.Group外壁重量3.BackColor = System.Drawing.SystemColors.Control
        Me.Group外壁重量3.Controls.Add(Me.Text外壁開口面積3)
        Me.Group外壁重量3.Controls.Add(Me.Button外壁開口計算3)
        Me.Group外壁重量3.Controls.Add(Me.Button外壁長計算3)
        Me.Group外壁重量3.Controls.Add(Me.Text外壁採用重量3)
        Me.Group外壁重量3.Controls.Add(Me.Label179)
        Me.Group外壁重量3.Controls.Add(Me.Label180)
        Me.Group外壁重量3.Controls.Add(Me.Label181)
        Me.Group外壁重量3.Controls.Add(Me.Label182)
        Me.Group外壁重量3.Controls.Add(Me.Label183)
        Me.Group外壁重量3.Controls.Add(Me.Text外壁仕上重量33)
        Me.Group外壁重量3.Controls.Add(Me.Text外壁仕上重量32)
        Me.Group外壁重量3.Controls.Add(Me.Label184)
        Me.Group外壁重量3.Controls.Add(Me.Text外壁仕上重量31)
        Me.Group外壁重量3.Controls.Add(Me.Text外壁開口率3)
        Me.Group外壁重量3.Controls.Add(Me.Text外壁長3)
        Me.Group外壁重量3.Controls.Add(Me.Button外壁重量計算3)
        Me.Group外壁重量3.Controls.Add(Me.Button外壁面積計算3)
        Me.Group外壁重量3.Controls.Add(Me.Text外壁重量3)
        Me.Group外壁重量3.Controls.Add(Me.Text外壁面積3)
        Me.Group外壁重量3.Controls.Add(Me.GroupBox47)
        Me.Group外壁重量3.Controls.Add(Me.Label186)
        Me.Group外壁重量3.Controls.Add(Me.Label187)
        Me.Group外壁重量3.Controls.Add(Me.Check外壁開口面積率3)
        Me.Group外壁重量3.Location = New System.Drawing.Point(6, 1128)
        Me.Group外壁重量3.Name = "Group外壁重量3"
        Me.Group外壁重量3.Size = New System.Drawing.Size(400, 135)
        Me.Group外壁重量3.TabIndex = 16
        Me.Group外壁重量3.TabStop = False
        Me.Group外壁重量3.Text = "外壁重量"
        '
        'Text外壁採用重量3
        '
        Me.Text外壁採用重量3.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Text外壁採用重量3.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text外壁採用重量3.Location = New System.Drawing.Point(333, 78)
        Me.Text外壁採用重量3.Name = "Text外壁採用重量3"
        Me.Text外壁採用重量3.Size = New System.Drawing.Size(55, 19)
        Me.Text外壁採用重量3.TabIndex = 68
        Me.Text外壁採用重量3.Tag = "249"
        '
        'Label179
        '
        Me.Label179.AutoSize = True
        Me.Label179.Location = New System.Drawing.Point(320, 63)
        Me.Label179.Name = "Label179"
        Me.Label179.Size = New System.Drawing.Size(77, 12)
        Me.Label179.TabIndex = 67
        Me.Label179.Text = "採用重量(kN)"
        '
        'Label180
        '
        Me.Label180.AutoSize = True
        Me.Label180.Location = New System.Drawing.Point(155, 13)
        Me.Label180.Name = "Label180"
        Me.Label180.Size = New System.Drawing.Size(47, 12)
        Me.Label180.TabIndex = 65
        Me.Label180.Text = "(kN/㎡)"
        '
        'Label181
        '
        Me.Label181.AutoSize = True
        Me.Label181.Location = New System.Drawing.Point(120, 81)
        Me.Label181.Name = "Label181"
        Me.Label181.Size = New System.Drawing.Size(29, 12)
        Me.Label181.TabIndex = 60
        Me.Label181.Text = "軸組"
        '
        'Label182
        '
        Me.Label182.AutoSize = True
        Me.Label182.Location = New System.Drawing.Point(120, 56)
        Me.Label182.Name = "Label182"
        Me.Label182.Size = New System.Drawing.Size(29, 12)
        Me.Label182.TabIndex = 59
        Me.Label182.Text = "内部"
        '
        'Label183
        '
        Me.Label183.AutoSize = True
        Me.Label183.Location = New System.Drawing.Point(120, 31)
        Me.Label183.Name = "Label183"
        Me.Label183.Size = New System.Drawing.Size(29, 12)
        Me.Label183.TabIndex = 58
        Me.Label183.Text = "外部"
        '
        'Text外壁仕上重量33
        '
        Me.Text外壁仕上重量33.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text外壁仕上重量33.Location = New System.Drawing.Point(150, 78)
        Me.Text外壁仕上重量33.Name = "Text外壁仕上重量33"
        Me.Text外壁仕上重量33.Size = New System.Drawing.Size(55, 19)
        Me.Text外壁仕上重量33.TabIndex = 57
        Me.Text外壁仕上重量33.Tag = "243"
        '
        'Text外壁仕上重量32
        '
        Me.Text外壁仕上重量32.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text外壁仕上重量32.Location = New System.Drawing.Point(150, 53)
        Me.Text外壁仕上重量32.Name = "Text外壁仕上重量32"
        Me.Text外壁仕上重量32.Size = New System.Drawing.Size(55, 19)
        Me.Text外壁仕上重量32.TabIndex = 56
        Me.Text外壁仕上重量32.Tag = "242"
        '
        'Label184
        '
        Me.Label184.AutoSize = True
        Me.Label184.Location = New System.Drawing.Point(211, 13)
        Me.Label184.Name = "Label184"
        Me.Label184.Size = New System.Drawing.Size(47, 12)
        Me.Label184.TabIndex = 55
        Me.Label184.Text = "長さ(m)"
        '
        'Text外壁仕上重量31
        '
        Me.Text外壁仕上重量31.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text外壁仕上重量31.Location = New System.Drawing.Point(150, 28)
        Me.Text外壁仕上重量31.Name = "Text外壁仕上重量31"
        Me.Text外壁仕上重量31.Size = New System.Drawing.Size(55, 19)
        Me.Text外壁仕上重量31.TabIndex = 42
        Me.Text外壁仕上重量31.Tag = "241"
        '
        'Text外壁長3
        '
        Me.Text外壁長3.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text外壁長3.Location = New System.Drawing.Point(211, 28)
        Me.Text外壁長3.Name = "Text外壁長3"
        Me.Text外壁長3.Size = New System.Drawing.Size(55, 19)
        Me.Text外壁長3.TabIndex = 40
        Me.Text外壁長3.Tag = "244"
        '
        'Button外壁重量計算3
        '
        Me.Button外壁重量計算3.Location = New System.Drawing.Point(322, 103)
        Me.Button外壁重量計算3.Name = "Button外壁重量計算3"
        Me.Button外壁重量計算3.Size = New System.Drawing.Size(70, 25)
        Me.Button外壁重量計算3.TabIndex = 50
        Me.Button外壁重量計算3.Text = "重量計算"
        Me.Button外壁重量計算3.UseVisualStyleBackColor = True
        '
        'Text外壁重量3
        '
        Me.Text外壁重量3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Text外壁重量3.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text外壁重量3.Location = New System.Drawing.Point(333, 28)
        Me.Text外壁重量3.Name = "Text外壁重量3"
        Me.Text外壁重量3.ReadOnly = True
        Me.Text外壁重量3.Size = New System.Drawing.Size(55, 19)
        Me.Text外壁重量3.TabIndex = 47
        Me.Text外壁重量3.Tag = "246"
        '
        'GroupBox47
        '
        Me.GroupBox47.Controls.Add(Me.Radio外壁仕上30)
        Me.GroupBox47.Controls.Add(Me.Radio外壁仕上33)
        Me.GroupBox47.Controls.Add(Me.Radio外壁仕上32)
        Me.GroupBox47.Controls.Add(Me.Radio外壁仕上31)
        Me.GroupBox47.Location = New System.Drawing.Point(6, 18)
        Me.GroupBox47.Name = "GroupBox47"
        Me.GroupBox47.Size = New System.Drawing.Size(113, 80)
        Me.GroupBox47.TabIndex = 43
        Me.GroupBox47.TabStop = False
        Me.GroupBox47.Text = "外壁荷重  kN/㎡"
        '
        'Radio外壁仕上30
        '
        Me.Radio外壁仕上30.AutoSize = True
        Me.Radio外壁仕上30.Location = New System.Drawing.Point(7, 15)
        Me.Radio外壁仕上30.Name = "Radio外壁仕上30"
        Me.Radio外壁仕上30.Size = New System.Drawing.Size(71, 16)
        Me.Radio外壁仕上30.TabIndex = 50
        Me.Radio外壁仕上30.TabStop = True
        Me.Radio外壁仕上30.Text = "指定なし"
        Me.Radio外壁仕上30.UseVisualStyleBackColor = True
        '
        'Radio外壁仕上33
        '
        Me.Radio外壁仕上33.AutoSize = True
        Me.Radio外壁仕上33.Location = New System.Drawing.Point(7, 63)
        Me.Radio外壁仕上33.Name = "Radio外壁仕上33"
        Me.Radio外壁仕上33.Size = New System.Drawing.Size(107, 16)
        Me.Radio外壁仕上33.TabIndex = 46
        Me.Radio外壁仕上33.TabStop = True
        Me.Radio外壁仕上33.Text = "非常に重い外壁"
        Me.Radio外壁仕上33.UseVisualStyleBackColor = True
        '
        'Radio外壁仕上32
        '
        Me.Radio外壁仕上32.AutoSize = True
        Me.Radio外壁仕上32.Location = New System.Drawing.Point(7, 47)
        Me.Radio外壁仕上32.Name = "Radio外壁仕上32"
        Me.Radio外壁仕上32.Size = New System.Drawing.Size(71, 16)
        Me.Radio外壁仕上32.TabIndex = 45
        Me.Radio外壁仕上32.TabStop = True
        Me.Radio外壁仕上32.Text = "重い外壁"
        Me.Radio外壁仕上32.UseVisualStyleBackColor = True
        '
        'Radio外壁仕上31
        '
        Me.Radio外壁仕上31.AutoSize = True
        Me.Radio外壁仕上31.Location = New System.Drawing.Point(7, 31)
        Me.Radio外壁仕上31.Name = "Radio外壁仕上31"
        Me.Radio外壁仕上31.Size = New System.Drawing.Size(71, 16)
        Me.Radio外壁仕上31.TabIndex = 44
        Me.Radio外壁仕上31.TabStop = True
        Me.Radio外壁仕上31.Text = "軽い外壁"
        Me.Radio外壁仕上31.UseVisualStyleBackColor = True
        '
        'Label186
        '
        Me.Label186.AutoSize = True
        Me.Label186.Location = New System.Drawing.Point(335, 13)
        Me.Label186.Name = "Label186"
        Me.Label186.Size = New System.Drawing.Size(53, 12)
        Me.Label186.TabIndex = 39
        Me.Label186.Text = "重量(kN)"
        '
        'Label187
        '
        Me.Label187.AutoSize = True
        Me.Label187.Location = New System.Drawing.Point(272, 13)
        Me.Label187.Name = "Label187"
        Me.Label187.Size = New System.Drawing.Size(53, 12)
        Me.Label187.TabIndex = 38
        Me.Label187.Text = "面積(㎡)"
        '
        'Group屋根重量3
        '
        Me.Group屋根重量3.BackColor = System.Drawing.SystemColors.Control
        Me.Group屋根重量3.Controls.Add(Me.Label77)
        Me.Group屋根重量3.Controls.Add(Me.GroupBox39)
        Me.Group屋根重量3.Controls.Add(Me.Label168)
        Me.Group屋根重量3.Controls.Add(Me.Text屋根採用重量3)
        Me.Group屋根重量3.Controls.Add(Me.Text屋根仕上重量31)
        Me.Group屋根重量3.Controls.Add(Me.Text屋根勾配係数3)
        Me.Group屋根重量3.Controls.Add(Me.Label169)
        Me.Group屋根重量3.Controls.Add(Me.Label170)
        Me.Group屋根重量3.Controls.Add(Me.Label171)
        Me.Group屋根重量3.Controls.Add(Me.Label172)
        Me.Group屋根重量3.Controls.Add(Me.Text屋根仕上重量33)
        Me.Group屋根重量3.Controls.Add(Me.Text屋根仕上重量32)
        Me.Group屋根重量3.Controls.Add(Me.Label173)
        Me.Group屋根重量3.Controls.Add(Me.Label174)
        Me.Group屋根重量3.Controls.Add(Me.Label175)
        Me.Group屋根重量3.Controls.Add(Me.Label176)
        Me.Group屋根重量3.Controls.Add(Me.Text軒の出係数3)
        Me.Group屋根重量3.Controls.Add(Me.Text屋根単位重量3)
        Me.Group屋根重量3.Controls.Add(Me.Button屋根単位重量計算3)
    End Sub
End Class
