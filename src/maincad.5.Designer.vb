Partial Class maincad
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart5()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(maincad))
        Me.ToolTip1.SetToolTip(Me.Button階高一括変更, "既読ＤＡＴＡの階高を一括変更")
        Me.Button階高一括変更.UseVisualStyleBackColor = True
        Me.Button既読初期値一括変更.BackColor = System.Drawing.SystemColors.Control
        Me.Button既読初期値一括変更.Location = New System.Drawing.Point(406, 575)
        Me.Button既読初期値一括変更.Name = "Button既読初期値一括変更"
        Me.Button既読初期値一括変更.Size = New System.Drawing.Size(200, 40)
        Me.Button既読初期値一括変更.TabIndex = 45
        Me.Button既読初期値一括変更.Text = "既読ＤＡＴＡ内容一括変更"
        Me.ToolTip1.SetToolTip(Me.Button既読初期値一括変更, "読込んだＤＡＴＡの内容を、" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "上記「部材初期値」に一括変更")
        Me.Button既読初期値一括変更.UseVisualStyleBackColor = False
        Me.Button初期値保存.BackColor = System.Drawing.SystemColors.Control
        Me.Button初期値保存.Location = New System.Drawing.Point(612, 575)
        Me.Button初期値保存.Name = "Button初期値保存"
        Me.Button初期値保存.Size = New System.Drawing.Size(200, 40)
        Me.Button初期値保存.TabIndex = 47
        Me.Button初期値保存.Text = "初期値保存"
        Me.ToolTip1.SetToolTip(Me.Button初期値保存, "次回から表示される値となります")
        Me.Button初期値保存.UseVisualStyleBackColor = False
        Me.RadioButton中階.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton中階.BackColor = System.Drawing.Color.Lime
        Me.RadioButton中階.Image = CType(resources.GetObject("RadioButton中階.Image"), System.Drawing.Image)
        Me.RadioButton中階.Location = New System.Drawing.Point(68, 0)
        Me.RadioButton中階.Name = "RadioButton中階"
        Me.RadioButton中階.Size = New System.Drawing.Size(23, 23)
        Me.RadioButton中階.TabIndex = 80
        Me.RadioButton中階.TabStop = True
        Me.RadioButton中階.Tag = "98"
        Me.ToolTip1.SetToolTip(Me.RadioButton中階, "端部接合部ＩＤ表示")
        Me.RadioButton中階.UseVisualStyleBackColor = False
        Me.Text内壁開口面積3.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text内壁開口面積3.Location = New System.Drawing.Point(272, 78)
        Me.Text内壁開口面積3.Name = "Text内壁開口面積3"
        Me.Text内壁開口面積3.Size = New System.Drawing.Size(55, 19)
        Me.Text内壁開口面積3.TabIndex = 75
        Me.Text内壁開口面積3.Tag = "258"
        Me.ToolTip1.SetToolTip(Me.Text内壁開口面積3, "開口面積㎡")
        Me.Text内壁開口率3.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text内壁開口率3.Location = New System.Drawing.Point(211, 78)
        Me.Text内壁開口率3.Name = "Text内壁開口率3"
        Me.Text内壁開口率3.Size = New System.Drawing.Size(55, 19)
        Me.Text内壁開口率3.TabIndex = 37
        Me.Text内壁開口率3.Tag = "257"
        Me.ToolTip1.SetToolTip(Me.Text内壁開口率3, "開口面積率")
        Me.Text外壁開口面積3.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text外壁開口面積3.Location = New System.Drawing.Point(272, 78)
        Me.Text外壁開口面積3.Name = "Text外壁開口面積3"
        Me.Text外壁開口面積3.Size = New System.Drawing.Size(55, 19)
        Me.Text外壁開口面積3.TabIndex = 74
        Me.Text外壁開口面積3.Tag = "248"
        Me.ToolTip1.SetToolTip(Me.Text外壁開口面積3, "開口面積㎡")
        Me.Text外壁開口率3.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text外壁開口率3.Location = New System.Drawing.Point(211, 78)
        Me.Text外壁開口率3.Name = "Text外壁開口率3"
        Me.Text外壁開口率3.Size = New System.Drawing.Size(55, 19)
        Me.Text外壁開口率3.TabIndex = 37
        Me.Text外壁開口率3.Tag = "247"
        Me.ToolTip1.SetToolTip(Me.Text外壁開口率3, "開口面積率")
        Me.Text内壁開口面積2.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text内壁開口面積2.Location = New System.Drawing.Point(272, 78)
        Me.Text内壁開口面積2.Name = "Text内壁開口面積2"
        Me.Text内壁開口面積2.Size = New System.Drawing.Size(55, 19)
        Me.Text内壁開口面積2.TabIndex = 75
        Me.Text内壁開口面積2.Tag = "198"
        Me.ToolTip1.SetToolTip(Me.Text内壁開口面積2, "開口面積㎡")
        Me.Text内壁開口率2.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text内壁開口率2.Location = New System.Drawing.Point(211, 78)
        Me.Text内壁開口率2.Name = "Text内壁開口率2"
        Me.Text内壁開口率2.Size = New System.Drawing.Size(55, 19)
        Me.Text内壁開口率2.TabIndex = 37
        Me.Text内壁開口率2.Tag = "197"
        Me.ToolTip1.SetToolTip(Me.Text内壁開口率2, "開口面積率")
        Me.Text外壁開口面積2.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text外壁開口面積2.Location = New System.Drawing.Point(272, 78)
        Me.Text外壁開口面積2.Name = "Text外壁開口面積2"
        Me.Text外壁開口面積2.Size = New System.Drawing.Size(55, 19)
        Me.Text外壁開口面積2.TabIndex = 74
        Me.Text外壁開口面積2.Tag = "188"
        Me.ToolTip1.SetToolTip(Me.Text外壁開口面積2, "開口面積㎡")
        Me.Text外壁開口率2.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text外壁開口率2.Location = New System.Drawing.Point(211, 78)
        Me.Text外壁開口率2.Name = "Text外壁開口率2"
        Me.Text外壁開口率2.Size = New System.Drawing.Size(55, 19)
        Me.Text外壁開口率2.TabIndex = 37
        Me.Text外壁開口率2.Tag = "187"
        Me.ToolTip1.SetToolTip(Me.Text外壁開口率2, "開口面積率")
        Me.Text内壁開口面積1.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text内壁開口面積1.Location = New System.Drawing.Point(272, 78)
        Me.Text内壁開口面積1.Name = "Text内壁開口面積1"
        Me.Text内壁開口面積1.Size = New System.Drawing.Size(55, 19)
        Me.Text内壁開口面積1.TabIndex = 73
        Me.Text内壁開口面積1.Tag = "138"
        Me.ToolTip1.SetToolTip(Me.Text内壁開口面積1, "開口面積㎡")
        Me.Text内壁開口率1.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text内壁開口率1.Location = New System.Drawing.Point(211, 78)
        Me.Text内壁開口率1.Name = "Text内壁開口率1"
        Me.Text内壁開口率1.Size = New System.Drawing.Size(55, 19)
        Me.Text内壁開口率1.TabIndex = 37
        Me.Text内壁開口率1.Tag = "137"
        Me.ToolTip1.SetToolTip(Me.Text内壁開口率1, "開口面積率")
        Me.Text外壁開口面積1.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text外壁開口面積1.Location = New System.Drawing.Point(272, 78)
        Me.Text外壁開口面積1.Name = "Text外壁開口面積1"
        Me.Text外壁開口面積1.Size = New System.Drawing.Size(55, 19)
        Me.Text外壁開口面積1.TabIndex = 71
        Me.Text外壁開口面積1.Tag = "128"
        Me.ToolTip1.SetToolTip(Me.Text外壁開口面積1, "開口面積㎡")
        Me.Text外壁開口率1.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text外壁開口率1.Location = New System.Drawing.Point(211, 78)
        Me.Text外壁開口率1.Name = "Text外壁開口率1"
        Me.Text外壁開口率1.Size = New System.Drawing.Size(55, 19)
        Me.Text外壁開口率1.TabIndex = 37
        Me.Text外壁開口率1.Tag = "127"
        Me.ToolTip1.SetToolTip(Me.Text外壁開口率1, "開口面積率")
        Me.Button床面積計算3.Location = New System.Drawing.Point(228, 103)
        Me.Button床面積計算3.Name = "Button床面積計算3"
        Me.Button床面積計算3.Size = New System.Drawing.Size(90, 25)
        Me.Button床面積計算3.TabIndex = 49
        Me.Button床面積計算3.Text = "床面積計算"
        Me.ToolTip1.SetToolTip(Me.Button床面積計算3, "床面積ラインより")
        Me.Button床面積計算3.UseVisualStyleBackColor = True
        Me.Button内壁長計算3.Location = New System.Drawing.Point(40, 103)
        Me.Button内壁長計算3.Name = "Button内壁長計算3"
        Me.Button内壁長計算3.Size = New System.Drawing.Size(90, 25)
        Me.Button内壁長計算3.TabIndex = 72
        Me.Button内壁長計算3.Text = "内壁長計算"
        Me.ToolTip1.SetToolTip(Me.Button内壁長計算3, "内壁長ラインより")
        Me.Button内壁長計算3.UseVisualStyleBackColor = True
        Me.Check内壁開口面積率3.AutoSize = True
        Me.Check内壁開口面積率3.Location = New System.Drawing.Point(211, 62)
        Me.Check内壁開口面積率3.Name = "Check内壁開口面積率3"
        Me.Check内壁開口面積率3.Size = New System.Drawing.Size(84, 16)
        Me.Check内壁開口面積率3.TabIndex = 74
        Me.Check内壁開口面積率3.Text = "開口面積率"
        Me.ToolTip1.SetToolTip(Me.Check内壁開口面積率3, "開口面積率と開口面積の切替")
        Me.Check内壁開口面積率3.UseVisualStyleBackColor = True
        Me.Button外壁長計算3.Location = New System.Drawing.Point(40, 103)
        Me.Button外壁長計算3.Name = "Button外壁長計算3"
        Me.Button外壁長計算3.Size = New System.Drawing.Size(90, 25)
        Me.Button外壁長計算3.TabIndex = 71
        Me.Button外壁長計算3.Text = "外壁長計算"
        Me.ToolTip1.SetToolTip(Me.Button外壁長計算3, "外壁長ラインより")
        Me.Button外壁長計算3.UseVisualStyleBackColor = True
        Me.Check外壁開口面積率3.AutoSize = True
        Me.Check外壁開口面積率3.Location = New System.Drawing.Point(211, 62)
        Me.Check外壁開口面積率3.Name = "Check外壁開口面積率3"
        Me.Check外壁開口面積率3.Size = New System.Drawing.Size(84, 16)
        Me.Check外壁開口面積率3.TabIndex = 73
        Me.Check外壁開口面積率3.Text = "開口面積率"
        Me.ToolTip1.SetToolTip(Me.Check外壁開口面積率3, "開口面積率と開口面積の切替")
        Me.Check外壁開口面積率3.UseVisualStyleBackColor = True
        Me.Button小屋裏面積計算3.Location = New System.Drawing.Point(325, 14)
        Me.Button小屋裏面積計算3.Name = "Button小屋裏面積計算3"
        Me.Button小屋裏面積計算3.Size = New System.Drawing.Size(50, 25)
        Me.Button小屋裏面積計算3.TabIndex = 75
        Me.Button小屋裏面積計算3.Text = "面積"
        Me.ToolTip1.SetToolTip(Me.Button小屋裏面積計算3, "小屋裏ラインより")
        Me.Button小屋裏面積計算3.UseVisualStyleBackColor = True
        Me.Button屋根面積計算3.Location = New System.Drawing.Point(712, 68)
        Me.Button屋根面積計算3.Name = "Button屋根面積計算3"
        Me.Button屋根面積計算3.Size = New System.Drawing.Size(90, 25)
        Me.Button屋根面積計算3.TabIndex = 49
        Me.Button屋根面積計算3.Text = "屋根面積計算"
        Me.ToolTip1.SetToolTip(Me.Button屋根面積計算3, "屋根ラインより")
        Me.Button屋根面積計算3.UseVisualStyleBackColor = True
        Me.Buttonバル床面積計算2.Location = New System.Drawing.Point(228, 103)
        Me.Buttonバル床面積計算2.Name = "Buttonバル床面積計算2"
        Me.Buttonバル床面積計算2.Size = New System.Drawing.Size(90, 25)
        Me.Buttonバル床面積計算2.TabIndex = 49
        Me.Buttonバル床面積計算2.Text = "床面積計算"
        Me.ToolTip1.SetToolTip(Me.Buttonバル床面積計算2, "バルコニーラインより")
        Me.Buttonバル床面積計算2.UseVisualStyleBackColor = True
        Me.Button床面積計算2.Location = New System.Drawing.Point(228, 103)
        Me.Button床面積計算2.Name = "Button床面積計算2"
        Me.Button床面積計算2.Size = New System.Drawing.Size(90, 25)
        Me.Button床面積計算2.TabIndex = 49
        Me.Button床面積計算2.Text = "床面積計算"
        Me.ToolTip1.SetToolTip(Me.Button床面積計算2, "床面積ラインより")
        Me.Button床面積計算2.UseVisualStyleBackColor = True
        Me.Button内壁長計算2.Location = New System.Drawing.Point(40, 103)
        Me.Button内壁長計算2.Name = "Button内壁長計算2"
        Me.Button内壁長計算2.Size = New System.Drawing.Size(90, 25)
        Me.Button内壁長計算2.TabIndex = 72
        Me.Button内壁長計算2.Text = "内壁長計算"
        Me.ToolTip1.SetToolTip(Me.Button内壁長計算2, "内壁長ラインより")
        Me.Button内壁長計算2.UseVisualStyleBackColor = True
        Me.Check内壁開口面積率2.AutoSize = True
        Me.Check内壁開口面積率2.Location = New System.Drawing.Point(211, 62)
        Me.Check内壁開口面積率2.Name = "Check内壁開口面積率2"
        Me.Check内壁開口面積率2.Size = New System.Drawing.Size(84, 16)
        Me.Check内壁開口面積率2.TabIndex = 74
        Me.Check内壁開口面積率2.Text = "開口面積率"
        Me.ToolTip1.SetToolTip(Me.Check内壁開口面積率2, "開口面積率と開口面積の切替")
        Me.Check内壁開口面積率2.UseVisualStyleBackColor = True
        Me.Button外壁長計算2.Location = New System.Drawing.Point(40, 103)
        Me.Button外壁長計算2.Name = "Button外壁長計算2"
        Me.Button外壁長計算2.Size = New System.Drawing.Size(90, 25)
        Me.Button外壁長計算2.TabIndex = 70
        Me.Button外壁長計算2.Text = "外壁長計算"
        Me.ToolTip1.SetToolTip(Me.Button外壁長計算2, "外壁長ラインより")
        Me.Button外壁長計算2.UseVisualStyleBackColor = True
        Me.Check外壁開口面積率2.AutoSize = True
        Me.Check外壁開口面積率2.Location = New System.Drawing.Point(211, 62)
        Me.Check外壁開口面積率2.Name = "Check外壁開口面積率2"
        Me.Check外壁開口面積率2.Size = New System.Drawing.Size(84, 16)
        Me.Check外壁開口面積率2.TabIndex = 73
        Me.Check外壁開口面積率2.Text = "開口面積率"
        Me.ToolTip1.SetToolTip(Me.Check外壁開口面積率2, "開口面積率と開口面積の切替")
        Me.Check外壁開口面積率2.UseVisualStyleBackColor = True
        Me.Button小屋裏面積計算2.Location = New System.Drawing.Point(325, 14)
        Me.Button小屋裏面積計算2.Name = "Button小屋裏面積計算2"
        Me.Button小屋裏面積計算2.Size = New System.Drawing.Size(50, 25)
        Me.Button小屋裏面積計算2.TabIndex = 75
        Me.Button小屋裏面積計算2.Text = "面積"
        Me.ToolTip1.SetToolTip(Me.Button小屋裏面積計算2, "小屋裏ラインより")
        Me.Button小屋裏面積計算2.UseVisualStyleBackColor = True
        Me.Button屋根面積計算2.Location = New System.Drawing.Point(712, 68)
        Me.Button屋根面積計算2.Name = "Button屋根面積計算2"
        Me.Button屋根面積計算2.Size = New System.Drawing.Size(90, 25)
        Me.Button屋根面積計算2.TabIndex = 49
        Me.Button屋根面積計算2.Text = "屋根面積計算"
        Me.ToolTip1.SetToolTip(Me.Button屋根面積計算2, "屋根ラインより")
        Me.Button屋根面積計算2.UseVisualStyleBackColor = True
        Me.Buttonバル床面積計算1.Location = New System.Drawing.Point(228, 103)
        Me.Buttonバル床面積計算1.Name = "Buttonバル床面積計算1"
        Me.Buttonバル床面積計算1.Size = New System.Drawing.Size(90, 25)
        Me.Buttonバル床面積計算1.TabIndex = 49
        Me.Buttonバル床面積計算1.Text = "床面積計算"
        Me.ToolTip1.SetToolTip(Me.Buttonバル床面積計算1, "バルコニーラインより")
        Me.Buttonバル床面積計算1.UseVisualStyleBackColor = True
        Me.Button床面積計算1.Location = New System.Drawing.Point(228, 103)
        Me.Button床面積計算1.Name = "Button床面積計算1"
        Me.Button床面積計算1.Size = New System.Drawing.Size(90, 25)
        Me.Button床面積計算1.TabIndex = 49
        Me.Button床面積計算1.Text = "床面積計算"
        Me.ToolTip1.SetToolTip(Me.Button床面積計算1, "床面積ラインより")
        Me.Button床面積計算1.UseVisualStyleBackColor = True
        Me.Button内壁長計算1.Location = New System.Drawing.Point(40, 103)
        Me.Button内壁長計算1.Name = "Button内壁長計算1"
        Me.Button内壁長計算1.Size = New System.Drawing.Size(90, 25)
        Me.Button内壁長計算1.TabIndex = 71
        Me.Button内壁長計算1.Text = "内壁長計算"
        Me.ToolTip1.SetToolTip(Me.Button内壁長計算1, "内壁長ラインより")
        Me.Button内壁長計算1.UseVisualStyleBackColor = True
        Me.Check内壁開口面積率1.AutoSize = True
        Me.Check内壁開口面積率1.Location = New System.Drawing.Point(211, 62)
        Me.Check内壁開口面積率1.Name = "Check内壁開口面積率1"
        Me.Check内壁開口面積率1.Size = New System.Drawing.Size(84, 16)
        Me.Check内壁開口面積率1.TabIndex = 74
        Me.Check内壁開口面積率1.Text = "開口面積率"
        Me.ToolTip1.SetToolTip(Me.Check内壁開口面積率1, "開口面積率と開口面積の切替")
        Me.Check内壁開口面積率1.UseVisualStyleBackColor = True
        Me.Button外壁長計算1.Location = New System.Drawing.Point(40, 103)
        Me.Button外壁長計算1.Name = "Button外壁長計算1"
        Me.Button外壁長計算1.Size = New System.Drawing.Size(90, 25)
        Me.Button外壁長計算1.TabIndex = 69
        Me.Button外壁長計算1.Text = "外壁長計算"
        Me.ToolTip1.SetToolTip(Me.Button外壁長計算1, "外壁長ラインより")
        Me.Button外壁長計算1.UseVisualStyleBackColor = True
        Me.Check外壁開口面積率1.AutoSize = True
        Me.Check外壁開口面積率1.Location = New System.Drawing.Point(211, 62)
        Me.Check外壁開口面積率1.Name = "Check外壁開口面積率1"
        Me.Check外壁開口面積率1.Size = New System.Drawing.Size(84, 16)
        Me.Check外壁開口面積率1.TabIndex = 72
        Me.Check外壁開口面積率1.Text = "開口面積率"
        Me.ToolTip1.SetToolTip(Me.Check外壁開口面積率1, "開口面積率と開口面積の切替")
        Me.Check外壁開口面積率1.UseVisualStyleBackColor = True
        Me.Button小屋裏面積計算1.Location = New System.Drawing.Point(315, 14)
        Me.Button小屋裏面積計算1.Name = "Button小屋裏面積計算1"
        Me.Button小屋裏面積計算1.Size = New System.Drawing.Size(50, 25)
        Me.Button小屋裏面積計算1.TabIndex = 74
        Me.Button小屋裏面積計算1.Text = "面積"
        Me.ToolTip1.SetToolTip(Me.Button小屋裏面積計算1, "小屋裏ラインより")
        Me.Button小屋裏面積計算1.UseVisualStyleBackColor = True
        Me.Button屋根面積計算1.Location = New System.Drawing.Point(712, 68)
        Me.Button屋根面積計算1.Name = "Button屋根面積計算1"
        Me.Button屋根面積計算1.Size = New System.Drawing.Size(90, 25)
        Me.Button屋根面積計算1.TabIndex = 49
        Me.Button屋根面積計算1.Text = "屋根面積計算"
        Me.ToolTip1.SetToolTip(Me.Button屋根面積計算1, "屋根ラインより")
        Me.Button屋根面積計算1.UseVisualStyleBackColor = True
        Me.Button内壁開口計算3.Location = New System.Drawing.Point(134, 103)
        Me.Button内壁開口計算3.Name = "Button内壁開口計算3"
        Me.Button内壁開口計算3.Size = New System.Drawing.Size(90, 25)
        Me.Button内壁開口計算3.TabIndex = 73
        Me.Button内壁開口計算3.Tag = "22"
        Me.Button内壁開口計算3.Text = "内壁開口計算"
        Me.ToolTip1.SetToolTip(Me.Button内壁開口計算3, "壁１・壁２で入力されている開口")
        Me.Button内壁開口計算3.UseVisualStyleBackColor = True
        Me.Button内壁面積計算3.Location = New System.Drawing.Point(228, 103)
        Me.Button内壁面積計算3.Name = "Button内壁面積計算3"
        Me.Button内壁面積計算3.Size = New System.Drawing.Size(90, 25)
        Me.Button内壁面積計算3.TabIndex = 49
        Me.Button内壁面積計算3.Text = "内壁面積計算"
        Me.ToolTip1.SetToolTip(Me.Button内壁面積計算3, "開口部を考慮した計算")
        Me.Button内壁面積計算3.UseVisualStyleBackColor = True
        Me.Text内壁面積3.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text内壁面積3.Location = New System.Drawing.Point(272, 28)
        Me.Text内壁面積3.Name = "Text内壁面積3"
        Me.Text内壁面積3.Size = New System.Drawing.Size(55, 19)
        Me.Text内壁面積3.TabIndex = 46
        Me.Text内壁面積3.Tag = "255"
        Me.ToolTip1.SetToolTip(Me.Text内壁面積3, "開口部を考慮した面積")
        Me.Button外壁開口計算3.Location = New System.Drawing.Point(134, 103)
        Me.Button外壁開口計算3.Name = "Button外壁開口計算3"
        Me.Button外壁開口計算3.Size = New System.Drawing.Size(90, 25)
        Me.Button外壁開口計算3.TabIndex = 72
        Me.Button外壁開口計算3.Tag = "12"
        Me.Button外壁開口計算3.Text = "外壁開口計算"
        Me.ToolTip1.SetToolTip(Me.Button外壁開口計算3, "壁１・壁２で入力されている開口")
        Me.Button外壁開口計算3.UseVisualStyleBackColor = True
        Me.Button外壁面積計算3.Location = New System.Drawing.Point(228, 103)
        Me.Button外壁面積計算3.Name = "Button外壁面積計算3"
        Me.Button外壁面積計算3.Size = New System.Drawing.Size(90, 25)
        Me.Button外壁面積計算3.TabIndex = 49
        Me.Button外壁面積計算3.Text = "外壁面積計算"
        Me.ToolTip1.SetToolTip(Me.Button外壁面積計算3, "開口部を考慮した計算")
        Me.Button外壁面積計算3.UseVisualStyleBackColor = True
        Me.Text外壁面積3.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text外壁面積3.Location = New System.Drawing.Point(272, 28)
        Me.Text外壁面積3.Name = "Text外壁面積3"
        Me.Text外壁面積3.Size = New System.Drawing.Size(55, 19)
        Me.Text外壁面積3.TabIndex = 46
        Me.Text外壁面積3.Tag = "245"
        Me.ToolTip1.SetToolTip(Me.Text外壁面積3, "開口部を考慮した面積")
        Me.Button内壁開口計算2.Location = New System.Drawing.Point(134, 103)
        Me.Button内壁開口計算2.Name = "Button内壁開口計算2"
        Me.Button内壁開口計算2.Size = New System.Drawing.Size(90, 25)
        Me.Button内壁開口計算2.TabIndex = 73
        Me.Button内壁開口計算2.Tag = "21"
        Me.Button内壁開口計算2.Text = "内壁開口計算"
        Me.ToolTip1.SetToolTip(Me.Button内壁開口計算2, "壁１・壁２で入力されている開口")
        Me.Button内壁開口計算2.UseVisualStyleBackColor = True
        Me.Button内壁面積計算2.Location = New System.Drawing.Point(228, 103)
        Me.Button内壁面積計算2.Name = "Button内壁面積計算2"
        Me.Button内壁面積計算2.Size = New System.Drawing.Size(90, 25)
        Me.Button内壁面積計算2.TabIndex = 49
        Me.Button内壁面積計算2.Text = "内壁面積計算"
        Me.ToolTip1.SetToolTip(Me.Button内壁面積計算2, "開口部を考慮した計算")
        Me.Button内壁面積計算2.UseVisualStyleBackColor = True
        Me.Text内壁面積2.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text内壁面積2.Location = New System.Drawing.Point(272, 28)
        Me.Text内壁面積2.Name = "Text内壁面積2"
        Me.Text内壁面積2.Size = New System.Drawing.Size(55, 19)
        Me.Text内壁面積2.TabIndex = 46
        Me.Text内壁面積2.Tag = "195"
        Me.ToolTip1.SetToolTip(Me.Text内壁面積2, "開口部を考慮した面積")
        Me.Button外壁開口計算2.Location = New System.Drawing.Point(134, 103)
        Me.Button外壁開口計算2.Name = "Button外壁開口計算2"
        Me.Button外壁開口計算2.Size = New System.Drawing.Size(90, 25)
        Me.Button外壁開口計算2.TabIndex = 71
        Me.Button外壁開口計算2.Tag = "11"
        Me.Button外壁開口計算2.Text = "外壁開口計算"
        Me.ToolTip1.SetToolTip(Me.Button外壁開口計算2, "壁１・壁２で入力されている開口")
        Me.Button外壁開口計算2.UseVisualStyleBackColor = True
        Me.Button外壁面積計算2.Location = New System.Drawing.Point(228, 103)
        Me.Button外壁面積計算2.Name = "Button外壁面積計算2"
        Me.Button外壁面積計算2.Size = New System.Drawing.Size(90, 25)
        Me.Button外壁面積計算2.TabIndex = 49
        Me.Button外壁面積計算2.Text = "外壁面積計算"
        Me.ToolTip1.SetToolTip(Me.Button外壁面積計算2, "開口部を考慮した計算")
        Me.Button外壁面積計算2.UseVisualStyleBackColor = True
        Me.Text外壁面積2.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text外壁面積2.Location = New System.Drawing.Point(272, 28)
        Me.Text外壁面積2.Name = "Text外壁面積2"
        Me.Text外壁面積2.Size = New System.Drawing.Size(55, 19)
        Me.Text外壁面積2.TabIndex = 46
        Me.Text外壁面積2.Tag = "185"
        Me.ToolTip1.SetToolTip(Me.Text外壁面積2, "開口部を考慮した面積")
        Me.Button内壁開口計算1.Location = New System.Drawing.Point(134, 103)
        Me.Button内壁開口計算1.Name = "Button内壁開口計算1"
        Me.Button内壁開口計算1.Size = New System.Drawing.Size(90, 25)
        Me.Button内壁開口計算1.TabIndex = 72
        Me.Button内壁開口計算1.Tag = "20"
        Me.Button内壁開口計算1.Text = "内壁開口計算"
        Me.ToolTip1.SetToolTip(Me.Button内壁開口計算1, "壁１・壁２で入力されている開口")
        Me.Button内壁開口計算1.UseVisualStyleBackColor = True
        Me.Button内壁面積計算1.Location = New System.Drawing.Point(228, 103)
        Me.Button内壁面積計算1.Name = "Button内壁面積計算1"
        Me.Button内壁面積計算1.Size = New System.Drawing.Size(90, 25)
        Me.Button内壁面積計算1.TabIndex = 49
        Me.Button内壁面積計算1.Text = "内壁面積計算"
        Me.ToolTip1.SetToolTip(Me.Button内壁面積計算1, "開口部を考慮した計算")
        Me.Button内壁面積計算1.UseVisualStyleBackColor = True
        Me.Text内壁面積1.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text内壁面積1.Location = New System.Drawing.Point(272, 28)
        Me.Text内壁面積1.Name = "Text内壁面積1"
        Me.Text内壁面積1.Size = New System.Drawing.Size(55, 19)
        Me.Text内壁面積1.TabIndex = 46
        Me.Text内壁面積1.Tag = "135"
        Me.ToolTip1.SetToolTip(Me.Text内壁面積1, "開口部を考慮した面積")
        Me.Button外壁開口計算1.Location = New System.Drawing.Point(134, 103)
        Me.Button外壁開口計算1.Name = "Button外壁開口計算1"
        Me.Button外壁開口計算1.Size = New System.Drawing.Size(90, 25)
        Me.Button外壁開口計算1.TabIndex = 70
        Me.Button外壁開口計算1.Tag = "10"
        Me.Button外壁開口計算1.Text = "外壁開口計算"
        Me.ToolTip1.SetToolTip(Me.Button外壁開口計算1, "壁１・壁２で入力されている開口")
        Me.Button外壁開口計算1.UseVisualStyleBackColor = True
        Me.Button外壁面積計算1.Location = New System.Drawing.Point(228, 103)
        Me.Button外壁面積計算1.Name = "Button外壁面積計算1"
        Me.Button外壁面積計算1.Size = New System.Drawing.Size(90, 25)
        Me.Button外壁面積計算1.TabIndex = 49
        Me.Button外壁面積計算1.Text = "外壁面積計算"
        Me.ToolTip1.SetToolTip(Me.Button外壁面積計算1, "開口部を考慮した計算")
        Me.Button外壁面積計算1.UseVisualStyleBackColor = True
        Me.Text外壁面積1.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text外壁面積1.Location = New System.Drawing.Point(272, 28)
        Me.Text外壁面積1.Name = "Text外壁面積1"
        Me.Text外壁面積1.Size = New System.Drawing.Size(55, 19)
        Me.Text外壁面積1.TabIndex = 46
        Me.Text外壁面積1.Tag = "125"
        Me.ToolTip1.SetToolTip(Me.Text外壁面積1, "開口部を考慮した面積")
        Me.Combo接合部ＩＤ一覧.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Combo接合部ＩＤ一覧.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo接合部ＩＤ一覧.FormattingEnabled = True
        Me.Combo接合部ＩＤ一覧.IntegralHeight = False
        Me.Combo接合部ＩＤ一覧.Location = New System.Drawing.Point(67, 260)
        Me.Combo接合部ＩＤ一覧.MaxDropDownItems = 20
        Me.Combo接合部ＩＤ一覧.Name = "Combo接合部ＩＤ一覧"
        Me.Combo接合部ＩＤ一覧.Size = New System.Drawing.Size(165, 20)
        Me.Combo接合部ＩＤ一覧.TabIndex = 55
        Me.ToolTip1.SetToolTip(Me.Combo接合部ＩＤ一覧, "部材一覧" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "右▼をクリックすると、一覧表が表示されます。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "選択されない場合は、部材初期値となります。")
        Me.Combo接合部ＩＤ一覧.Visible = False
        Me.Button部材初期値.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Button部材初期値.Location = New System.Drawing.Point(67, 228)
        Me.Button部材初期値.Name = "Button部材初期値"
        Me.Button部材初期値.Size = New System.Drawing.Size(50, 23)
        Me.Button部材初期値.TabIndex = 56
        Me.Button部材初期値.Text = "初期値"
        Me.ToolTip1.SetToolTip(Me.Button部材初期値, "部材一覧を、初期値に戻します。")
        Me.Button部材初期値.UseVisualStyleBackColor = False
        Me.Button部材初期値.Visible = False
        Me.Panel入力状態.BackColor = System.Drawing.SystemColors.Control
        Me.Panel入力状態.Controls.Add(Me.RadioButton線上点)
        Me.Panel入力状態.Controls.Add(Me.RadioButton直角点)
        Me.Panel入力状態.Controls.Add(Me.RadioButton中点)
        Me.Panel入力状態.Controls.Add(Me.RadioButton交点)
        Me.Panel入力状態.Controls.Add(Me.RadioButton端点)
        Me.Panel入力状態.Controls.Add(Me.RadioButtonフリー)
        Me.Panel入力状態.Controls.Add(Me.RadioButtonグリッド)
        Me.Panel入力状態.Enabled = False
        Me.Panel入力状態.Location = New System.Drawing.Point(564, 24)
        Me.Panel入力状態.Name = "Panel入力状態"
        Me.Panel入力状態.Size = New System.Drawing.Size(157, 23)
        Me.Panel入力状態.TabIndex = 9
        Me.Panelグリッド分割.Controls.Add(Me.RadioButton６分割)
        Me.Panelグリッド分割.Controls.Add(Me.RadioButton４分割)
        Me.Panelグリッド分割.Controls.Add(Me.RadioButton３分割)
        Me.Panelグリッド分割.Controls.Add(Me.RadioButton２分割)
        Me.Panelグリッド分割.Enabled = False
        Me.Panelグリッド分割.Location = New System.Drawing.Point(722, 24)
        Me.Panelグリッド分割.Name = "Panelグリッド分割"
        Me.Panelグリッド分割.Size = New System.Drawing.Size(35, 23)
        Me.Panelグリッド分割.TabIndex = 12
        Me.Panel上下階枠.Controls.Add(Me.RadioButton中階)
        Me.Panel上下階枠.Controls.Add(Me.RadioButton上階)
        Me.Panel上下階枠.Controls.Add(Me.RadioButton当階)
        Me.Panel上下階枠.Controls.Add(Me.RadioButton下階)
        Me.Panel上下階枠.Location = New System.Drawing.Point(758, 24)
        Me.Panel上下階枠.Name = "Panel上下階枠"
        Me.Panel上下階枠.Size = New System.Drawing.Size(95, 23)
        Me.Panel上下階枠.TabIndex = 13
        Me.Panel上下階枠.Visible = False
        Me.TabControl1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TabControl1.ItemSize = New System.Drawing.Size(270, 17)
        Me.TabControl1.Location = New System.Drawing.Point(182, 82)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(850, 616)
        Me.TabControl1.SizeMode = System.Windows.Forms.TabSizeMode.Fixed
        Me.TabControl1.TabIndex = 15
        Me.TabControl1.Visible = False
        Me.TabPage1.AutoScroll = True
        Me.TabPage1.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.TabPage1.Controls.Add(Me.Panel設計概要)
        Me.TabPage1.Location = New System.Drawing.Point(4, 21)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(842, 591)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "　建物概要　"
        Me.Panel設計概要.BackColor = System.Drawing.Color.Gainsboro
        Me.Panel設計概要.Controls.Add(Me.TextBox3)
        Me.Panel設計概要.Controls.Add(Me.TextBox2)
        Me.Panel設計概要.Controls.Add(Me.ListBox7)
        Me.Panel設計概要.Controls.Add(Me.TextBox1)
        Me.Panel設計概要.Controls.Add(Me.Button1)
        Me.Panel設計概要.Controls.Add(Me.GroupBox11)
        Me.Panel設計概要.Controls.Add(Me.GroupBox10)
        Me.Panel設計概要.Controls.Add(Me.GroupBox3)
        Me.Panel設計概要.Controls.Add(Me.GroupBox15)
        Me.Panel設計概要.Controls.Add(Me.GroupBox18)
        Me.Panel設計概要.Controls.Add(Me.GroupBox14)
        Me.Panel設計概要.Controls.Add(Me.GroupBox13)
        Me.Panel設計概要.Location = New System.Drawing.Point(0, 0)
        Me.Panel設計概要.Name = "Panel設計概要"
        Me.Panel設計概要.Size = New System.Drawing.Size(820, 450)
        Me.Panel設計概要.TabIndex = 0
        Me.TextBox3.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.TextBox3.Location = New System.Drawing.Point(200, 421)
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.Size = New System.Drawing.Size(55, 19)
        Me.TextBox3.TabIndex = 42
        Me.TextBox3.Visible = False
        Me.TextBox2.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.TextBox2.Location = New System.Drawing.Point(271, 421)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(135, 19)
        Me.TextBox2.TabIndex = 41
        Me.TextBox2.Visible = False
        Me.ListBox7.FormattingEnabled = True
        Me.ListBox7.ItemHeight = 12
        Me.ListBox7.Location = New System.Drawing.Point(416, 322)
        Me.ListBox7.Name = "ListBox7"
        Me.ListBox7.Size = New System.Drawing.Size(396, 112)
        Me.ListBox7.Sorted = True
        Me.ListBox7.TabIndex = 38
        Me.ListBox7.Visible = False
        Me.TextBox1.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.TextBox1.Location = New System.Drawing.Point(139, 421)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(55, 19)
        Me.TextBox1.TabIndex = 40
        Me.TextBox1.Visible = False
        Me.Button1.Location = New System.Drawing.Point(429, 365)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(91, 28)
        Me.Button1.TabIndex = 39
        Me.Button1.Text = "Button1"
        Me.Button1.UseVisualStyleBackColor = True
        Me.Button1.Visible = False
        Me.GroupBox11.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox11.Controls.Add(Me.Text３階床面積)
        Me.GroupBox11.Controls.Add(Me.Label19)
        Me.GroupBox11.Controls.Add(Me.Text２階床面積)
        Me.GroupBox11.Controls.Add(Me.Label20)
        Me.GroupBox11.Controls.Add(Me.Label22)
        Me.GroupBox11.Controls.Add(Me.Text１階床面積)
        Me.GroupBox11.Location = New System.Drawing.Point(412, 85)
        Me.GroupBox11.Name = "GroupBox11"
        Me.GroupBox11.Size = New System.Drawing.Size(400, 45)
        Me.GroupBox11.TabIndex = 37
        Me.GroupBox11.TabStop = False
        Me.GroupBox11.Text = "床面積  (㎡)"
        Me.Text３階床面積.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text３階床面積.Location = New System.Drawing.Point(240, 17)
        Me.Text３階床面積.Name = "Text３階床面積"
        Me.Text３階床面積.Size = New System.Drawing.Size(55, 19)
        Me.Text３階床面積.TabIndex = 36
        Me.Text３階床面積.Tag = "9"
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(208, 20)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(29, 12)
        Me.Label19.TabIndex = 35
        Me.Label19.Text = "３階"
        Me.Text２階床面積.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text２階床面積.Location = New System.Drawing.Point(147, 17)
        Me.Text２階床面積.Name = "Text２階床面積"
        Me.Text２階床面積.Size = New System.Drawing.Size(55, 19)
        Me.Text２階床面積.TabIndex = 34
        Me.Text２階床面積.Tag = "8"
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(115, 20)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(29, 12)
        Me.Label20.TabIndex = 32
        Me.Label20.Text = "２階"
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(22, 20)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(29, 12)
        Me.Label22.TabIndex = 31
        Me.Label22.Text = "１階"
        Me.Text１階床面積.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text１階床面積.Location = New System.Drawing.Point(54, 17)
        Me.Text１階床面積.Name = "Text１階床面積"
        Me.Text１階床面積.Size = New System.Drawing.Size(55, 19)
        Me.Text１階床面積.TabIndex = 9
        Me.Text１階床面積.Tag = "7"
        Me.GroupBox10.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox10.Controls.Add(Me.GroupBox16)
        Me.GroupBox10.Controls.Add(Me.GroupBox12)
        Me.GroupBox10.Location = New System.Drawing.Point(412, 136)
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Size = New System.Drawing.Size(400, 180)
        Me.GroupBox10.TabIndex = 36
        Me.GroupBox10.TabStop = False
        Me.GroupBox10.Text = "建物重量"
        Me.GroupBox16.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox16.Controls.Add(Me.Buttonデフォルト重量保存)
        Me.GroupBox16.Controls.Add(Me.Buttonデフォルト重量読込)
        Me.GroupBox16.Controls.Add(Me.Text単位積載)
        Me.GroupBox16.Controls.Add(Me.Text単位床)
        Me.GroupBox16.Controls.Add(Me.Label30)
        Me.GroupBox16.Controls.Add(Me.Label29)
        Me.GroupBox16.Controls.Add(Me.Text単位内壁)
        Me.GroupBox16.Controls.Add(Me.Label26)
        Me.GroupBox16.Controls.Add(Me.Text単位外壁)
        Me.GroupBox16.Controls.Add(Me.Label27)
        Me.GroupBox16.Controls.Add(Me.Label28)
        Me.GroupBox16.Controls.Add(Me.Text単位屋根)
        Me.GroupBox16.Location = New System.Drawing.Point(11, 99)
        Me.GroupBox16.Name = "GroupBox16"
        Me.GroupBox16.Size = New System.Drawing.Size(385, 73)
        Me.GroupBox16.TabIndex = 39
        Me.GroupBox16.TabStop = False
        Me.GroupBox16.Text = "簡易重量表  (kN/㎡)"
        Me.Buttonデフォルト重量保存.Location = New System.Drawing.Point(300, 42)
        Me.Buttonデフォルト重量保存.Name = "Buttonデフォルト重量保存"
        Me.Buttonデフォルト重量保存.Size = New System.Drawing.Size(80, 25)
        Me.Buttonデフォルト重量保存.TabIndex = 42
        Me.Buttonデフォルト重量保存.Text = "Df重量保存"
        Me.Buttonデフォルト重量保存.UseVisualStyleBackColor = True
        Me.Buttonデフォルト重量読込.Location = New System.Drawing.Point(300, 14)
        Me.Buttonデフォルト重量読込.Name = "Buttonデフォルト重量読込"
        Me.Buttonデフォルト重量読込.Size = New System.Drawing.Size(80, 25)
        Me.Buttonデフォルト重量読込.TabIndex = 41
        Me.Buttonデフォルト重量読込.Text = "Df重量読込"
        Me.Buttonデフォルト重量読込.UseVisualStyleBackColor = True
        Me.Text単位積載.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text単位積載.Location = New System.Drawing.Point(136, 45)
        Me.Text単位積載.Name = "Text単位積載"
        Me.Text単位積載.Size = New System.Drawing.Size(55, 19)
        Me.Text単位積載.TabIndex = 40
        Me.Text単位積載.Tag = "18"
        Me.Text単位床.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text単位床.Location = New System.Drawing.Point(43, 45)
        Me.Text単位床.Name = "Text単位床"
        Me.Text単位床.Size = New System.Drawing.Size(55, 19)
        Me.Text単位床.TabIndex = 39
        Me.Text単位床.Tag = "17"
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(106, 48)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(29, 12)
        Me.Label30.TabIndex = 38
        Me.Label30.Text = "積載"
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(13, 48)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(17, 12)
        Me.Label29.TabIndex = 37
        Me.Label29.Text = "床"
        Me.Text単位内壁.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text単位内壁.Location = New System.Drawing.Point(229, 17)
        Me.Text単位内壁.Name = "Text単位内壁"
        Me.Text単位内壁.Size = New System.Drawing.Size(55, 19)
        Me.Text単位内壁.TabIndex = 36
        Me.Text単位内壁.Tag = "16"
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(199, 20)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(29, 12)
        Me.Label26.TabIndex = 35
        Me.Label26.Text = "内壁"
        Me.Text単位外壁.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text単位外壁.Location = New System.Drawing.Point(136, 17)
        Me.Text単位外壁.Name = "Text単位外壁"
        Me.Text単位外壁.Size = New System.Drawing.Size(55, 19)
        Me.Text単位外壁.TabIndex = 34
        Me.Text単位外壁.Tag = "15"
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(106, 20)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(29, 12)
        Me.Label27.TabIndex = 32
        Me.Label27.Text = "外壁"
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(13, 20)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(29, 12)
        Me.Label28.TabIndex = 31
        Me.Label28.Text = "屋根"
        Me.Text単位屋根.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text単位屋根.Location = New System.Drawing.Point(43, 17)
        Me.Text単位屋根.Name = "Text単位屋根"
        Me.Text単位屋根.Size = New System.Drawing.Size(55, 19)
        Me.Text単位屋根.TabIndex = 9
        Me.Text単位屋根.Tag = "14"
        Me.GroupBox12.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox12.Controls.Add(Me.Button詳細建物重量採用)
        Me.GroupBox12.Controls.Add(Me.Label42)
        Me.GroupBox12.Controls.Add(Me.TextＲ階建物重量)
        Me.GroupBox12.Controls.Add(Me.Button建物重量計算)
        Me.GroupBox12.Controls.Add(Me.Text３階建物重量)
        Me.GroupBox12.Controls.Add(Me.Label23)
        Me.GroupBox12.Controls.Add(Me.Text２階建物重量)
        Me.GroupBox12.Controls.Add(Me.Label24)
        Me.GroupBox12.Controls.Add(Me.Label25)
        Me.GroupBox12.Controls.Add(Me.Text１階建物重量)
        Me.GroupBox12.Location = New System.Drawing.Point(11, 20)
        Me.GroupBox12.Name = "GroupBox12"
        Me.GroupBox12.Size = New System.Drawing.Size(385, 73)
        Me.GroupBox12.TabIndex = 38
        Me.GroupBox12.TabStop = False
        Me.GroupBox12.Text = "重量  (kN)"
        Me.Button詳細建物重量採用.Location = New System.Drawing.Point(260, 42)
        Me.Button詳細建物重量採用.Name = "Button詳細建物重量採用"
        Me.Button詳細建物重量採用.Size = New System.Drawing.Size(120, 25)
        Me.Button詳細建物重量採用.TabIndex = 41
        Me.Button詳細建物重量採用.Text = "詳細建物重量採用"
        Me.Button詳細建物重量採用.UseVisualStyleBackColor = True
        Me.Label42.AutoSize = True
        Me.Label42.Location = New System.Drawing.Point(13, 48)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(29, 12)
        Me.Label42.TabIndex = 39
        Me.Label42.Text = "Ｒ階"
        Me.TextＲ階建物重量.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.TextＲ階建物重量.Location = New System.Drawing.Point(43, 45)
        Me.TextＲ階建物重量.Name = "TextＲ階建物重量"
        Me.TextＲ階建物重量.Size = New System.Drawing.Size(55, 19)
        Me.TextＲ階建物重量.TabIndex = 38
        Me.TextＲ階建物重量.Tag = "13"
        Me.Button建物重量計算.Location = New System.Drawing.Point(290, 14)
        Me.Button建物重量計算.Name = "Button建物重量計算"
        Me.Button建物重量計算.Size = New System.Drawing.Size(90, 25)
        Me.Button建物重量計算.TabIndex = 37
        Me.Button建物重量計算.Text = "簡易重量計算"
        Me.Button建物重量計算.UseVisualStyleBackColor = True
        Me.Text３階建物重量.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text３階建物重量.Location = New System.Drawing.Point(229, 17)
        Me.Text３階建物重量.Name = "Text３階建物重量"
        Me.Text３階建物重量.Size = New System.Drawing.Size(55, 19)
        Me.Text３階建物重量.TabIndex = 36
        Me.Text３階建物重量.Tag = "12"
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(199, 20)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(29, 12)
        Me.Label23.TabIndex = 35
        Me.Label23.Text = "３階"
        Me.Text２階建物重量.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text２階建物重量.Location = New System.Drawing.Point(136, 17)
        Me.Text２階建物重量.Name = "Text２階建物重量"
        Me.Text２階建物重量.Size = New System.Drawing.Size(55, 19)
        Me.Text２階建物重量.TabIndex = 34
        Me.Text２階建物重量.Tag = "11"
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(106, 20)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(29, 12)
        Me.Label24.TabIndex = 32
        Me.Label24.Text = "２階"
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(13, 20)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(29, 12)
        Me.Label25.TabIndex = 31
        Me.Label25.Text = "１階"
        Me.Text１階建物重量.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text１階建物重量.Location = New System.Drawing.Point(43, 17)
        Me.Text１階建物重量.Name = "Text１階建物重量"
        Me.Text１階建物重量.Size = New System.Drawing.Size(55, 19)
        Me.Text１階建物重量.TabIndex = 9
        Me.Text１階建物重量.Tag = "10"
        Me.GroupBox3.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox3.Controls.Add(Me.Button階高一括変更)
        Me.GroupBox3.Controls.Add(Me.Buttonデフォルト階高保存)
        Me.GroupBox3.Controls.Add(Me.Buttonデフォルト階高読込)
        Me.GroupBox3.Controls.Add(Me.Text３階高)
        Me.GroupBox3.Controls.Add(Me.Label4)
        Me.GroupBox3.Controls.Add(Me.Text２階高)
        Me.GroupBox3.Controls.Add(Me.Label1)
        Me.GroupBox3.Controls.Add(Me.Label2)
        Me.GroupBox3.Controls.Add(Me.Text１階高)
        Me.GroupBox3.Location = New System.Drawing.Point(412, 6)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(400, 73)
        Me.GroupBox3.TabIndex = 34
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "階高  (mm)"
        Me.Buttonデフォルト階高保存.Location = New System.Drawing.Point(311, 42)
        Me.Buttonデフォルト階高保存.Name = "Buttonデフォルト階高保存"
        Me.Buttonデフォルト階高保存.Size = New System.Drawing.Size(80, 25)
        Me.Buttonデフォルト階高保存.TabIndex = 43
        Me.Buttonデフォルト階高保存.Text = "Df階高保存"
        Me.Buttonデフォルト階高保存.UseVisualStyleBackColor = True
        Me.Buttonデフォルト階高読込.Location = New System.Drawing.Point(311, 14)
        Me.Buttonデフォルト階高読込.Name = "Buttonデフォルト階高読込"
        Me.Buttonデフォルト階高読込.Size = New System.Drawing.Size(80, 25)
        Me.Buttonデフォルト階高読込.TabIndex = 42
    End Sub
End Class
