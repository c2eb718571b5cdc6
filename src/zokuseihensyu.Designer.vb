Partial Class zokuseihensyu
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(zokuseihensyu))
        Me.Group基準点 = New System.Windows.Forms.GroupBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.RadioButtonＹ方向 = New System.Windows.Forms.RadioButton()
        Me.RadioButtonＸ方向 = New System.Windows.Forms.RadioButton()
        Me.Radio基準ＲＤ = New System.Windows.Forms.RadioButton()
        Me.Radio基準ＣＤ = New System.Windows.Forms.RadioButton()
        Me.Radio基準ＬＤ = New System.Windows.Forms.RadioButton()
        Me.Radio基準ＲＭ = New System.Windows.Forms.RadioButton()
        Me.Radio基準ＣＭ = New System.Windows.Forms.RadioButton()
        Me.Radio基準ＬＭ = New System.Windows.Forms.RadioButton()
        Me.Radio基準ＲＵ = New System.Windows.Forms.RadioButton()
        Me.Radio基準ＣＵ = New System.Windows.Forms.RadioButton()
        Me.Radio基準ＬＵ = New System.Windows.Forms.RadioButton()
        Me.Group大きさ = New System.Windows.Forms.GroupBox()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Text斜め軸増減 = New System.Windows.Forms.TextBox()
        Me.TextＹ方向増減 = New System.Windows.Forms.TextBox()
        Me.TextＸ方向増減 = New System.Windows.Forms.TextBox()
        Me.Text斜め軸長 = New System.Windows.Forms.TextBox()
        Me.TextＹ方向長 = New System.Windows.Forms.TextBox()
        Me.TextＸ方向長 = New System.Windows.Forms.TextBox()
        Me.Group基準座標 = New System.Windows.Forms.GroupBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TextＹ座標オフセット = New System.Windows.Forms.TextBox()
        Me.TextＹ座標基準 = New System.Windows.Forms.TextBox()
        Me.TextＸ座標オフセット = New System.Windows.Forms.TextBox()
        Me.TextＸ座標基準 = New System.Windows.Forms.TextBox()
        Me.Button設定 = New System.Windows.Forms.Button()
        Me.Button終了 = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Radio傾斜構面Y1 = New System.Windows.Forms.RadioButton()
        Me.Radio傾斜構面X1 = New System.Windows.Forms.RadioButton()
        Me.Radio傾斜構面X2 = New System.Windows.Forms.RadioButton()
        Me.Radio傾斜構面Y2 = New System.Windows.Forms.RadioButton()
        Me.Radio登り梁Y2 = New System.Windows.Forms.RadioButton()
        Me.Radio登り梁X2 = New System.Windows.Forms.RadioButton()
        Me.Radio登り梁Y1 = New System.Windows.Forms.RadioButton()
        Me.Radio登り梁X1 = New System.Windows.Forms.RadioButton()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Group柱仕様 = New System.Windows.Forms.GroupBox()
        Me.Group登り梁 = New System.Windows.Forms.GroupBox()
        Me.Check登り梁 = New System.Windows.Forms.CheckBox()
        Me.Label64 = New System.Windows.Forms.Label()
        Me.Text柱オフY = New System.Windows.Forms.TextBox()
        Me.Text柱オフX = New System.Windows.Forms.TextBox()
        Me.Check接合部パラメータのみ変更 = New System.Windows.Forms.CheckBox()
        Me.Combo柱パラＩＤ = New System.Windows.Forms.ComboBox()
        Me.Check通し柱 = New System.Windows.Forms.CheckBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Text柱断面高 = New System.Windows.Forms.TextBox()
        Me.Text柱断面幅 = New System.Windows.Forms.TextBox()
        Me.Combo柱両端接合パラＩＤ1 = New System.Windows.Forms.ComboBox()
        Me.Combo柱端部1勝負 = New System.Windows.Forms.ComboBox()
        Me.Combo柱端部2勝負 = New System.Windows.Forms.ComboBox()
        Me.Text端部2Z = New System.Windows.Forms.TextBox()
        Me.Text端部1Z = New System.Windows.Forms.TextBox()
        Me.Text端部1Y = New System.Windows.Forms.TextBox()
        Me.Text端部2Y = New System.Windows.Forms.TextBox()
        Me.Text端部1X = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Text端部2X = New System.Windows.Forms.TextBox()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.Combo柱両端接合パラＩＤ2 = New System.Windows.Forms.ComboBox()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.Group筋かい仕様 = New System.Windows.Forms.GroupBox()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.Text筋オフY = New System.Windows.Forms.TextBox()
        Me.Text筋オフX = New System.Windows.Forms.TextBox()
        Me.Radio筋かい選択3 = New System.Windows.Forms.RadioButton()
        Me.Radio筋かい選択2 = New System.Windows.Forms.RadioButton()
        Me.Radio筋かい選択1 = New System.Windows.Forms.RadioButton()
        Me.Text筋端部2Z = New System.Windows.Forms.TextBox()
        Me.Text筋端部1Z = New System.Windows.Forms.TextBox()
        Me.Text筋端部1Y = New System.Windows.Forms.TextBox()
        Me.Text筋端部2Y = New System.Windows.Forms.TextBox()
        Me.Text筋端部1X = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Text筋端部2X = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Combo筋かいパラＩＤ = New System.Windows.Forms.ComboBox()
        Me.Group有開口壁仕様 = New System.Windows.Forms.GroupBox()
        Me.Group建具サブ2 = New System.Windows.Forms.GroupBox()
        Me.Text腰壁高s2 = New System.Windows.Forms.TextBox()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.Text建具高s2 = New System.Windows.Forms.TextBox()
        Me.Label57 = New System.Windows.Forms.Label()
        Me.Group建具サブ = New System.Windows.Forms.GroupBox()
        Me.Text腰壁高s = New System.Windows.Forms.TextBox()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.Text建具高s = New System.Windows.Forms.TextBox()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.GroupBox21 = New System.Windows.Forms.GroupBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Text枠断面高 = New System.Windows.Forms.TextBox()
        Me.Text枠断面幅 = New System.Windows.Forms.TextBox()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.Combo窓上下端材両端接合パラＩＤ = New System.Windows.Forms.ComboBox()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.Combo窓上下端材パラＩＤ = New System.Windows.Forms.ComboBox()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.ShapeContainer2 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer()
        Me.RectangleShape5 = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Group建具メイン = New System.Windows.Forms.GroupBox()
        Me.Text腰壁高 = New System.Windows.Forms.TextBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Text建具高 = New System.Windows.Forms.TextBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.ShapeContainer1 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer()
        Me.RectangleShape4 = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
        Me.RectangleShape3 = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
        Me.LineShape6 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.LineShape5 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.LineShape4 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.LineShape3 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.LineShape2 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.LineShape1 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.RectangleShape2 = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
        Me.RectangleShape1 = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
        Me.Group壁仕様 = New System.Windows.Forms.GroupBox()
        Me.Combo壁パラＩＤs2 = New System.Windows.Forms.ComboBox()
        Me.Group壁サブ2 = New System.Windows.Forms.GroupBox()
        Me.Radio壁仕様1s2 = New System.Windows.Forms.RadioButton()
        Me.Radio壁仕様3s2 = New System.Windows.Forms.RadioButton()
        Me.Radio壁仕様2s2 = New System.Windows.Forms.RadioButton()
        Me.Check構面パラメータOffSetのみ変更 = New System.Windows.Forms.CheckBox()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.Text壁オフY = New System.Windows.Forms.TextBox()
        Me.Text壁オフX = New System.Windows.Forms.TextBox()
        Me.Combo壁パラＩＤs = New System.Windows.Forms.ComboBox()
        Me.Group壁サブ = New System.Windows.Forms.GroupBox()
        Me.Radio壁仕様1s = New System.Windows.Forms.RadioButton()
        Me.Radio壁仕様3s = New System.Windows.Forms.RadioButton()
        Me.Radio壁仕様2s = New System.Windows.Forms.RadioButton()
        Me.Group壁メイン = New System.Windows.Forms.GroupBox()
        Me.Radio壁仕様1 = New System.Windows.Forms.RadioButton()
        Me.Radio壁仕様3 = New System.Windows.Forms.RadioButton()
        Me.Radio壁仕様2 = New System.Windows.Forms.RadioButton()
        Me.Text壁端部2Z = New System.Windows.Forms.TextBox()
        Me.Text壁端部1Z = New System.Windows.Forms.TextBox()
        Me.Text壁端部1Y = New System.Windows.Forms.TextBox()
        Me.Text壁端部2Y = New System.Windows.Forms.TextBox()
        Me.Text壁端部1X = New System.Windows.Forms.TextBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.Text壁端部2X = New System.Windows.Forms.TextBox()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.Combo壁パラＩＤ = New System.Windows.Forms.ComboBox()
        Me.Group床仕様 = New System.Windows.Forms.GroupBox()
        Me.Group傾斜構面 = New System.Windows.Forms.GroupBox()
        Me.Check傾斜構面 = New System.Windows.Forms.CheckBox()
        Me.Combo床仕様 = New System.Windows.Forms.ComboBox()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.Text床オフY = New System.Windows.Forms.TextBox()
        Me.Text床オフX = New System.Windows.Forms.TextBox()
        Me.List床仕様 = New System.Windows.Forms.ListBox()
        Me.Text床端部2Z = New System.Windows.Forms.TextBox()
        Me.Text床端部1Z = New System.Windows.Forms.TextBox()
        Me.Text床端部1Y = New System.Windows.Forms.TextBox()
        Me.Text床端部2Y = New System.Windows.Forms.TextBox()
        Me.Text床端部1X = New System.Windows.Forms.TextBox()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.Text床端部2X = New System.Windows.Forms.TextBox()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.Button計算 = New System.Windows.Forms.Button()
        Me.Label壁呼称1 = New System.Windows.Forms.Label()
        Me.Label壁呼称2 = New System.Windows.Forms.Label()
        Me.Label壁呼称3 = New System.Windows.Forms.Label()
        Me.Group基準点.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Group大きさ.SuspendLayout()
        Me.Group基準座標.SuspendLayout()
        Me.Group柱仕様.SuspendLayout()
        Me.Group登り梁.SuspendLayout()
        Me.Group筋かい仕様.SuspendLayout()
        Me.Group有開口壁仕様.SuspendLayout()
        Me.Group建具サブ2.SuspendLayout()
        Me.Group建具サブ.SuspendLayout()
        Me.GroupBox21.SuspendLayout()
        Me.Group建具メイン.SuspendLayout()
        Me.Group壁仕様.SuspendLayout()
        Me.Group壁サブ2.SuspendLayout()
        Me.Group壁サブ.SuspendLayout()
        Me.Group壁メイン.SuspendLayout()
        Me.Group床仕様.SuspendLayout()
        Me.Group傾斜構面.SuspendLayout()
        Me.SuspendLayout()
        '
        'Group基準点
        '
        Me.Group基準点.BackColor = System.Drawing.SystemColors.Control
        Me.Group基準点.Controls.Add(Me.Panel1)
        Me.Group基準点.Controls.Add(Me.Radio基準ＲＤ)
        Me.Group基準点.Controls.Add(Me.Radio基準ＣＤ)
        Me.Group基準点.Controls.Add(Me.Radio基準ＬＤ)
        Me.Group基準点.Controls.Add(Me.Radio基準ＲＭ)
        Me.Group基準点.Controls.Add(Me.Radio基準ＣＭ)
        Me.Group基準点.Controls.Add(Me.Radio基準ＬＭ)
        Me.Group基準点.Controls.Add(Me.Radio基準ＲＵ)
        Me.Group基準点.Controls.Add(Me.Radio基準ＣＵ)
        Me.Group基準点.Controls.Add(Me.Radio基準ＬＵ)
        Me.Group基準点.ForeColor = System.Drawing.Color.Black
        Me.Group基準点.Location = New System.Drawing.Point(6, 6)
        Me.Group基準点.Name = "Group基準点"
        Me.Group基準点.Size = New System.Drawing.Size(124, 85)
        Me.Group基準点.TabIndex = 7
        Me.Group基準点.TabStop = False
        Me.Group基準点.Text = "基準点"
        Me.Group基準点.Visible = False
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.RadioButtonＹ方向)
        Me.Panel1.Controls.Add(Me.RadioButtonＸ方向)
        Me.Panel1.Location = New System.Drawing.Point(10, 22)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(30, 50)
        Me.Panel1.TabIndex = 22
        '
        'RadioButtonＹ方向
        '
        Me.RadioButtonＹ方向.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButtonＹ方向.BackColor = System.Drawing.Color.Lime
        Me.RadioButtonＹ方向.Image = CType(resources.GetObject("RadioButtonＹ方向.Image"), System.Drawing.Image)
        Me.RadioButtonＹ方向.Location = New System.Drawing.Point(3, 23)
        Me.RadioButtonＹ方向.Name = "RadioButtonＹ方向"
        Me.RadioButtonＹ方向.Size = New System.Drawing.Size(24, 24)
        Me.RadioButtonＹ方向.TabIndex = 42
        Me.RadioButtonＹ方向.TabStop = True
        Me.RadioButtonＹ方向.Tag = "1"
        Me.RadioButtonＹ方向.Text = "1"
        Me.RadioButtonＹ方向.UseVisualStyleBackColor = False
        '
        'RadioButtonＸ方向
        '
        Me.RadioButtonＸ方向.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButtonＸ方向.BackColor = System.Drawing.Color.Lime
        Me.RadioButtonＸ方向.Image = CType(resources.GetObject("RadioButtonＸ方向.Image"), System.Drawing.Image)
        Me.RadioButtonＸ方向.Location = New System.Drawing.Point(3, 0)
        Me.RadioButtonＸ方向.Name = "RadioButtonＸ方向"
        Me.RadioButtonＸ方向.Size = New System.Drawing.Size(24, 24)
        Me.RadioButtonＸ方向.TabIndex = 41
        Me.RadioButtonＸ方向.TabStop = True
        Me.RadioButtonＸ方向.Tag = "0"
        Me.RadioButtonＸ方向.Text = "0"
        Me.RadioButtonＸ方向.UseVisualStyleBackColor = False
        '
        'Radio基準ＲＤ
        '
        Me.Radio基準ＲＤ.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio基準ＲＤ.BackColor = System.Drawing.SystemColors.Control
        Me.Radio基準ＲＤ.Location = New System.Drawing.Point(80, 55)
        Me.Radio基準ＲＤ.Name = "Radio基準ＲＤ"
        Me.Radio基準ＲＤ.Size = New System.Drawing.Size(20, 20)
        Me.Radio基準ＲＤ.TabIndex = 21
        Me.Radio基準ＲＤ.TabStop = True
        Me.Radio基準ＲＤ.Tag = "6"
        Me.Radio基準ＲＤ.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio基準ＲＤ.UseVisualStyleBackColor = False
        '
        'Radio基準ＣＤ
        '
        Me.Radio基準ＣＤ.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio基準ＣＤ.BackColor = System.Drawing.SystemColors.Control
        Me.Radio基準ＣＤ.Location = New System.Drawing.Point(61, 55)
        Me.Radio基準ＣＤ.Name = "Radio基準ＣＤ"
        Me.Radio基準ＣＤ.Size = New System.Drawing.Size(20, 20)
        Me.Radio基準ＣＤ.TabIndex = 20
        Me.Radio基準ＣＤ.TabStop = True
        Me.Radio基準ＣＤ.Tag = "2"
        Me.Radio基準ＣＤ.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio基準ＣＤ.UseVisualStyleBackColor = False
        '
        'Radio基準ＬＤ
        '
        Me.Radio基準ＬＤ.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio基準ＬＤ.BackColor = System.Drawing.SystemColors.Control
        Me.Radio基準ＬＤ.Location = New System.Drawing.Point(42, 55)
        Me.Radio基準ＬＤ.Name = "Radio基準ＬＤ"
        Me.Radio基準ＬＤ.Size = New System.Drawing.Size(20, 20)
        Me.Radio基準ＬＤ.TabIndex = 19
        Me.Radio基準ＬＤ.TabStop = True
        Me.Radio基準ＬＤ.Tag = "7"
        Me.Radio基準ＬＤ.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio基準ＬＤ.UseVisualStyleBackColor = False
        '
        'Radio基準ＲＭ
        '
        Me.Radio基準ＲＭ.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio基準ＲＭ.BackColor = System.Drawing.SystemColors.Control
        Me.Radio基準ＲＭ.Location = New System.Drawing.Point(80, 36)
        Me.Radio基準ＲＭ.Name = "Radio基準ＲＭ"
        Me.Radio基準ＲＭ.Size = New System.Drawing.Size(20, 20)
        Me.Radio基準ＲＭ.TabIndex = 18
        Me.Radio基準ＲＭ.TabStop = True
        Me.Radio基準ＲＭ.Tag = "4"
        Me.Radio基準ＲＭ.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio基準ＲＭ.UseVisualStyleBackColor = False
        '
        'Radio基準ＣＭ
        '
        Me.Radio基準ＣＭ.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio基準ＣＭ.BackColor = System.Drawing.SystemColors.Control
        Me.Radio基準ＣＭ.Location = New System.Drawing.Point(61, 36)
        Me.Radio基準ＣＭ.Name = "Radio基準ＣＭ"
        Me.Radio基準ＣＭ.Size = New System.Drawing.Size(20, 20)
        Me.Radio基準ＣＭ.TabIndex = 17
        Me.Radio基準ＣＭ.TabStop = True
        Me.Radio基準ＣＭ.Tag = "0"
        Me.Radio基準ＣＭ.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio基準ＣＭ.UseVisualStyleBackColor = False
        '
        'Radio基準ＬＭ
        '
        Me.Radio基準ＬＭ.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio基準ＬＭ.BackColor = System.Drawing.SystemColors.Control
        Me.Radio基準ＬＭ.Location = New System.Drawing.Point(42, 36)
        Me.Radio基準ＬＭ.Name = "Radio基準ＬＭ"
        Me.Radio基準ＬＭ.Size = New System.Drawing.Size(20, 20)
        Me.Radio基準ＬＭ.TabIndex = 16
        Me.Radio基準ＬＭ.TabStop = True
        Me.Radio基準ＬＭ.Tag = "3"
        Me.Radio基準ＬＭ.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio基準ＬＭ.UseVisualStyleBackColor = False
        '
        'Radio基準ＲＵ
        '
        Me.Radio基準ＲＵ.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio基準ＲＵ.BackColor = System.Drawing.SystemColors.Control
        Me.Radio基準ＲＵ.Location = New System.Drawing.Point(80, 17)
        Me.Radio基準ＲＵ.Name = "Radio基準ＲＵ"
        Me.Radio基準ＲＵ.Size = New System.Drawing.Size(20, 20)
        Me.Radio基準ＲＵ.TabIndex = 15
        Me.Radio基準ＲＵ.TabStop = True
        Me.Radio基準ＲＵ.Tag = "5"
        Me.Radio基準ＲＵ.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio基準ＲＵ.UseVisualStyleBackColor = False
        '
        'Radio基準ＣＵ
        '
        Me.Radio基準ＣＵ.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio基準ＣＵ.BackColor = System.Drawing.SystemColors.Control
        Me.Radio基準ＣＵ.Location = New System.Drawing.Point(61, 17)
        Me.Radio基準ＣＵ.Name = "Radio基準ＣＵ"
        Me.Radio基準ＣＵ.Size = New System.Drawing.Size(20, 20)
        Me.Radio基準ＣＵ.TabIndex = 14
        Me.Radio基準ＣＵ.TabStop = True
        Me.Radio基準ＣＵ.Tag = "1"
        Me.Radio基準ＣＵ.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio基準ＣＵ.UseVisualStyleBackColor = False
        '
        'Radio基準ＬＵ
        '
        Me.Radio基準ＬＵ.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio基準ＬＵ.BackColor = System.Drawing.SystemColors.Control
        Me.Radio基準ＬＵ.Location = New System.Drawing.Point(42, 17)
        Me.Radio基準ＬＵ.Name = "Radio基準ＬＵ"
        Me.Radio基準ＬＵ.Size = New System.Drawing.Size(20, 20)
        Me.Radio基準ＬＵ.TabIndex = 13
        Me.Radio基準ＬＵ.TabStop = True
        Me.Radio基準ＬＵ.Tag = "8"
        Me.Radio基準ＬＵ.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio基準ＬＵ.UseVisualStyleBackColor = False
        '
        'Group大きさ
        '
        Me.Group大きさ.BackColor = System.Drawing.SystemColors.Control
        Me.Group大きさ.Controls.Add(Me.Button6)
        Me.Group大きさ.Controls.Add(Me.Button3)
        Me.Group大きさ.Controls.Add(Me.Button5)
        Me.Group大きさ.Controls.Add(Me.Button2)
        Me.Group大きさ.Controls.Add(Me.Button4)
        Me.Group大きさ.Controls.Add(Me.Button7)
        Me.Group大きさ.Controls.Add(Me.Label4)
        Me.Group大きさ.Controls.Add(Me.Label3)
        Me.Group大きさ.Controls.Add(Me.Label2)
        Me.Group大きさ.Controls.Add(Me.Button1)
        Me.Group大きさ.Controls.Add(Me.Text斜め軸増減)
        Me.Group大きさ.Controls.Add(Me.TextＹ方向増減)
        Me.Group大きさ.Controls.Add(Me.TextＸ方向増減)
        Me.Group大きさ.Controls.Add(Me.Text斜め軸長)
        Me.Group大きさ.Controls.Add(Me.TextＹ方向長)
        Me.Group大きさ.Controls.Add(Me.TextＸ方向長)
        Me.Group大きさ.ForeColor = System.Drawing.Color.Black
        Me.Group大きさ.Location = New System.Drawing.Point(136, 6)
        Me.Group大きさ.Name = "Group大きさ"
        Me.Group大きさ.Size = New System.Drawing.Size(212, 85)
        Me.Group大きさ.TabIndex = 8
        Me.Group大きさ.TabStop = False
        Me.Group大きさ.Text = "大きさ・長さ (mm)  増減"
        Me.Group大きさ.Visible = False
        '
        'Button6
        '
        Me.Button6.Location = New System.Drawing.Point(187, 58)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(22, 22)
        Me.Button6.TabIndex = 92
        Me.Button6.Tag = "6"
        Me.Button6.Text = "R"
        Me.ToolTip1.SetToolTip(Me.Button6, "メモリ３呼出")
        Me.Button6.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(166, 58)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(22, 22)
        Me.Button3.TabIndex = 91
        Me.Button3.Tag = "3"
        Me.Button3.Text = "M"
        Me.ToolTip1.SetToolTip(Me.Button3, "メモリ３登録")
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Button5
        '
        Me.Button5.Location = New System.Drawing.Point(187, 35)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(22, 22)
        Me.Button5.TabIndex = 90
        Me.Button5.Tag = "5"
        Me.Button5.Text = "R"
        Me.ToolTip1.SetToolTip(Me.Button5, "メモリ２呼出")
        Me.Button5.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(166, 36)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(22, 22)
        Me.Button2.TabIndex = 89
        Me.Button2.Tag = "2"
        Me.Button2.Text = "M"
        Me.ToolTip1.SetToolTip(Me.Button2, "メモリ２登録")
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(187, 14)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(22, 22)
        Me.Button4.TabIndex = 88
        Me.Button4.Tag = "4"
        Me.Button4.Text = "R"
        Me.ToolTip1.SetToolTip(Me.Button4, "メモリ１呼出")
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Button7
        '
        Me.Button7.Location = New System.Drawing.Point(32, 58)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(22, 22)
        Me.Button7.TabIndex = 87
        Me.Button7.Tag = "7"
        Me.Button7.Text = "算"
        Me.ToolTip1.SetToolTip(Me.Button7, "ＸＹ長さの計算")
        Me.Button7.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(4, 63)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(29, 12)
        Me.Label4.TabIndex = 86
        Me.Label4.Text = "実長"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(4, 41)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(41, 12)
        Me.Label3.TabIndex = 85
        Me.Label3.Text = "Ｙ方向"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(4, 19)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(41, 12)
        Me.Label2.TabIndex = 84
        Me.Label2.Text = "Ｘ方向"
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(166, 14)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(22, 22)
        Me.Button1.TabIndex = 83
        Me.Button1.Tag = "1"
        Me.Button1.Text = "M"
        Me.ToolTip1.SetToolTip(Me.Button1, "メモリ１登録")
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Text斜め軸増減
        '
        Me.Text斜め軸増減.Location = New System.Drawing.Point(111, 60)
        Me.Text斜め軸増減.Name = "Text斜め軸増減"
        Me.Text斜め軸増減.Size = New System.Drawing.Size(53, 19)
        Me.Text斜め軸増減.TabIndex = 82
        Me.Text斜め軸増減.Tag = "36"
        '
        'TextＹ方向増減
        '
        Me.TextＹ方向増減.Location = New System.Drawing.Point(111, 38)
        Me.TextＹ方向増減.Name = "TextＹ方向増減"
        Me.TextＹ方向増減.Size = New System.Drawing.Size(53, 19)
        Me.TextＹ方向増減.TabIndex = 81
        Me.TextＹ方向増減.Tag = "35"
        '
        'TextＸ方向増減
        '
        Me.TextＸ方向増減.Location = New System.Drawing.Point(111, 16)
        Me.TextＸ方向増減.Name = "TextＸ方向増減"
        Me.TextＸ方向増減.Size = New System.Drawing.Size(53, 19)
        Me.TextＸ方向増減.TabIndex = 80
        Me.TextＸ方向増減.Tag = "34"
        '
        'Text斜め軸長
        '
        Me.Text斜め軸長.Location = New System.Drawing.Point(54, 60)
        Me.Text斜め軸長.Name = "Text斜め軸長"
        Me.Text斜め軸長.Size = New System.Drawing.Size(53, 19)
        Me.Text斜め軸長.TabIndex = 79
        Me.Text斜め軸長.Tag = "33"
        '
        'TextＹ方向長
        '
        Me.TextＹ方向長.Location = New System.Drawing.Point(54, 38)
        Me.TextＹ方向長.Name = "TextＹ方向長"
        Me.TextＹ方向長.Size = New System.Drawing.Size(53, 19)
        Me.TextＹ方向長.TabIndex = 78
        Me.TextＹ方向長.Tag = "32"
        '
        'TextＸ方向長
        '
        Me.TextＸ方向長.Location = New System.Drawing.Point(54, 16)
        Me.TextＸ方向長.Name = "TextＸ方向長"
        Me.TextＸ方向長.Size = New System.Drawing.Size(53, 19)
        Me.TextＸ方向長.TabIndex = 77
        Me.TextＸ方向長.Tag = "31"
        '
        'Group基準座標
        '
        Me.Group基準座標.BackColor = System.Drawing.SystemColors.Control
        Me.Group基準座標.Controls.Add(Me.Label6)
        Me.Group基準座標.Controls.Add(Me.Label5)
        Me.Group基準座標.Controls.Add(Me.TextＹ座標オフセット)
        Me.Group基準座標.Controls.Add(Me.TextＹ座標基準)
        Me.Group基準座標.Controls.Add(Me.TextＸ座標オフセット)
        Me.Group基準座標.Controls.Add(Me.TextＸ座標基準)
        Me.Group基準座標.ForeColor = System.Drawing.Color.Black
        Me.Group基準座標.Location = New System.Drawing.Point(136, 97)
        Me.Group基準座標.Name = "Group基準座標"
        Me.Group基準座標.Size = New System.Drawing.Size(212, 81)
        Me.Group基準座標.TabIndex = 9
        Me.Group基準座標.TabStop = False
        Me.Group基準座標.Text = "基準点(mm)       　　OffSet"
        Me.Group基準座標.Visible = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(4, 53)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(41, 12)
        Me.Label6.TabIndex = 86
        Me.Label6.Text = "Ｙ座標"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(4, 26)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(41, 12)
        Me.Label5.TabIndex = 85
        Me.Label5.Text = "Ｘ座標"
        '
        'TextＹ座標オフセット
        '
        Me.TextＹ座標オフセット.Location = New System.Drawing.Point(130, 50)
        Me.TextＹ座標オフセット.Name = "TextＹ座標オフセット"
        Me.TextＹ座標オフセット.Size = New System.Drawing.Size(53, 19)
        Me.TextＹ座標オフセット.TabIndex = 81
        Me.TextＹ座標オフセット.Tag = "40"
        '
        'TextＹ座標基準
        '
        Me.TextＹ座標基準.Location = New System.Drawing.Point(54, 50)
        Me.TextＹ座標基準.Name = "TextＹ座標基準"
        Me.TextＹ座標基準.Size = New System.Drawing.Size(72, 19)
        Me.TextＹ座標基準.TabIndex = 80
        Me.TextＹ座標基準.Tag = "38"
        '
        'TextＸ座標オフセット
        '
        Me.TextＸ座標オフセット.Location = New System.Drawing.Point(130, 23)
        Me.TextＸ座標オフセット.Name = "TextＸ座標オフセット"
        Me.TextＸ座標オフセット.Size = New System.Drawing.Size(53, 19)
        Me.TextＸ座標オフセット.TabIndex = 79
        Me.TextＸ座標オフセット.Tag = "39"
        '
        'TextＸ座標基準
        '
        Me.TextＸ座標基準.Location = New System.Drawing.Point(54, 23)
        Me.TextＸ座標基準.Name = "TextＸ座標基準"
        Me.TextＸ座標基準.Size = New System.Drawing.Size(72, 19)
        Me.TextＸ座標基準.TabIndex = 78
        Me.TextＸ座標基準.Tag = "37"
        '
        'Button設定
        '
        Me.Button設定.Location = New System.Drawing.Point(19, 115)
        Me.Button設定.Name = "Button設定"
        Me.Button設定.Size = New System.Drawing.Size(97, 25)
        Me.Button設定.TabIndex = 91
        Me.Button設定.Tag = "0"
        Me.Button設定.Text = "設　定"
        Me.Button設定.UseVisualStyleBackColor = True
        '
        'Button終了
        '
        Me.Button終了.Location = New System.Drawing.Point(19, 149)
        Me.Button終了.Name = "Button終了"
        Me.Button終了.Size = New System.Drawing.Size(97, 25)
        Me.Button終了.TabIndex = 92
        Me.Button終了.Tag = "1"
        Me.Button終了.Text = "終　了"
        Me.Button終了.UseVisualStyleBackColor = True
        '
        'Radio傾斜構面Y1
        '
        Me.Radio傾斜構面Y1.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio傾斜構面Y1.BackColor = System.Drawing.SystemColors.Control
        Me.Radio傾斜構面Y1.Location = New System.Drawing.Point(9, 41)
        Me.Radio傾斜構面Y1.Name = "Radio傾斜構面Y1"
        Me.Radio傾斜構面Y1.Size = New System.Drawing.Size(70, 22)
        Me.Radio傾斜構面Y1.TabIndex = 51
        Me.Radio傾斜構面Y1.TabStop = True
        Me.Radio傾斜構面Y1.Tag = "3"
        Me.Radio傾斜構面Y1.Text = "Ｙ方向 ↓"
        Me.ToolTip1.SetToolTip(Me.Radio傾斜構面Y1, "上：根元　下：頂上")
        Me.Radio傾斜構面Y1.UseVisualStyleBackColor = False
        '
        'Radio傾斜構面X1
        '
        Me.Radio傾斜構面X1.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio傾斜構面X1.BackColor = System.Drawing.SystemColors.Control
        Me.Radio傾斜構面X1.Location = New System.Drawing.Point(9, 16)
        Me.Radio傾斜構面X1.Name = "Radio傾斜構面X1"
        Me.Radio傾斜構面X1.Size = New System.Drawing.Size(70, 22)
        Me.Radio傾斜構面X1.TabIndex = 50
        Me.Radio傾斜構面X1.TabStop = True
        Me.Radio傾斜構面X1.Tag = "1"
        Me.Radio傾斜構面X1.Text = "Ｘ方向 ←"
        Me.ToolTip1.SetToolTip(Me.Radio傾斜構面X1, "左：頂上　右：根元")
        Me.Radio傾斜構面X1.UseVisualStyleBackColor = False
        '
        'Radio傾斜構面X2
        '
        Me.Radio傾斜構面X2.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio傾斜構面X2.BackColor = System.Drawing.SystemColors.Control
        Me.Radio傾斜構面X2.Location = New System.Drawing.Point(85, 16)
        Me.Radio傾斜構面X2.Name = "Radio傾斜構面X2"
        Me.Radio傾斜構面X2.Size = New System.Drawing.Size(70, 22)
        Me.Radio傾斜構面X2.TabIndex = 52
        Me.Radio傾斜構面X2.TabStop = True
        Me.Radio傾斜構面X2.Tag = "2"
        Me.Radio傾斜構面X2.Text = "Ｘ方向 →"
        Me.ToolTip1.SetToolTip(Me.Radio傾斜構面X2, "左：根元　右：頂上")
        Me.Radio傾斜構面X2.UseVisualStyleBackColor = False
        '
        'Radio傾斜構面Y2
        '
        Me.Radio傾斜構面Y2.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio傾斜構面Y2.BackColor = System.Drawing.SystemColors.Control
        Me.Radio傾斜構面Y2.Location = New System.Drawing.Point(85, 40)
        Me.Radio傾斜構面Y2.Name = "Radio傾斜構面Y2"
        Me.Radio傾斜構面Y2.Size = New System.Drawing.Size(70, 22)
        Me.Radio傾斜構面Y2.TabIndex = 53
        Me.Radio傾斜構面Y2.TabStop = True
        Me.Radio傾斜構面Y2.Tag = "4"
        Me.Radio傾斜構面Y2.Text = "Ｙ方向 ↑"
        Me.ToolTip1.SetToolTip(Me.Radio傾斜構面Y2, "上：頂上　下：根元")
        Me.Radio傾斜構面Y2.UseVisualStyleBackColor = False
        '
        'Radio登り梁Y2
        '
        Me.Radio登り梁Y2.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio登り梁Y2.BackColor = System.Drawing.SystemColors.Control
        Me.Radio登り梁Y2.Location = New System.Drawing.Point(9, 91)
        Me.Radio登り梁Y2.Name = "Radio登り梁Y2"
        Me.Radio登り梁Y2.Size = New System.Drawing.Size(70, 22)
        Me.Radio登り梁Y2.TabIndex = 53
        Me.Radio登り梁Y2.TabStop = True
        Me.Radio登り梁Y2.Tag = "4"
        Me.Radio登り梁Y2.Text = "Ｙ方向 ↑"
        Me.ToolTip1.SetToolTip(Me.Radio登り梁Y2, "上：頂上　下：根元")
        Me.Radio登り梁Y2.UseVisualStyleBackColor = False
        '
        'Radio登り梁X2
        '
        Me.Radio登り梁X2.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio登り梁X2.BackColor = System.Drawing.SystemColors.Control
        Me.Radio登り梁X2.Location = New System.Drawing.Point(9, 41)
        Me.Radio登り梁X2.Name = "Radio登り梁X2"
        Me.Radio登り梁X2.Size = New System.Drawing.Size(70, 22)
        Me.Radio登り梁X2.TabIndex = 52
        Me.Radio登り梁X2.TabStop = True
        Me.Radio登り梁X2.Tag = "2"
        Me.Radio登り梁X2.Text = "Ｘ方向 →"
        Me.ToolTip1.SetToolTip(Me.Radio登り梁X2, "左：根元　右：頂上")
        Me.Radio登り梁X2.UseVisualStyleBackColor = False
        '
        'Radio登り梁Y1
        '
        Me.Radio登り梁Y1.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio登り梁Y1.BackColor = System.Drawing.SystemColors.Control
        Me.Radio登り梁Y1.Location = New System.Drawing.Point(9, 66)
        Me.Radio登り梁Y1.Name = "Radio登り梁Y1"
        Me.Radio登り梁Y1.Size = New System.Drawing.Size(70, 22)
        Me.Radio登り梁Y1.TabIndex = 51
        Me.Radio登り梁Y1.TabStop = True
        Me.Radio登り梁Y1.Tag = "3"
        Me.Radio登り梁Y1.Text = "Ｙ方向 ↓"
        Me.ToolTip1.SetToolTip(Me.Radio登り梁Y1, "上：根元　下：頂上")
        Me.Radio登り梁Y1.UseVisualStyleBackColor = False
        '
        'Radio登り梁X1
        '
        Me.Radio登り梁X1.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio登り梁X1.BackColor = System.Drawing.SystemColors.Control
        Me.Radio登り梁X1.Location = New System.Drawing.Point(9, 16)
        Me.Radio登り梁X1.Name = "Radio登り梁X1"
        Me.Radio登り梁X1.Size = New System.Drawing.Size(70, 22)
        Me.Radio登り梁X1.TabIndex = 50
        Me.Radio登り梁X1.TabStop = True
        Me.Radio登り梁X1.Tag = "1"
        Me.Radio登り梁X1.Text = "Ｘ方向 ←"
        Me.ToolTip1.SetToolTip(Me.Radio登り梁X1, "左：頂上　右：根元")
        Me.Radio登り梁X1.UseVisualStyleBackColor = False
        '
        'Group柱仕様
        '
        Me.Group柱仕様.BackColor = System.Drawing.SystemColors.Control
        Me.Group柱仕様.Controls.Add(Me.Group登り梁)
        Me.Group柱仕様.Controls.Add(Me.Check登り梁)
        Me.Group柱仕様.Controls.Add(Me.Label64)
        Me.Group柱仕様.Controls.Add(Me.Text柱オフY)
        Me.Group柱仕様.Controls.Add(Me.Text柱オフX)
        Me.Group柱仕様.Controls.Add(Me.Check接合部パラメータのみ変更)
        Me.Group柱仕様.Controls.Add(Me.Combo柱パラＩＤ)
        Me.Group柱仕様.Controls.Add(Me.Check通し柱)
        Me.Group柱仕様.Controls.Add(Me.Label13)
        Me.Group柱仕様.Controls.Add(Me.Label12)
        Me.Group柱仕様.Controls.Add(Me.Text柱断面高)
        Me.Group柱仕様.Controls.Add(Me.Text柱断面幅)
        Me.Group柱仕様.Controls.Add(Me.Combo柱両端接合パラＩＤ1)
        Me.Group柱仕様.Controls.Add(Me.Combo柱端部1勝負)
        Me.Group柱仕様.Controls.Add(Me.Combo柱端部2勝負)
        Me.Group柱仕様.Controls.Add(Me.Text端部2Z)
        Me.Group柱仕様.Controls.Add(Me.Text端部1Z)
        Me.Group柱仕様.Controls.Add(Me.Text端部1Y)
        Me.Group柱仕様.Controls.Add(Me.Text端部2Y)
        Me.Group柱仕様.Controls.Add(Me.Text端部1X)
        Me.Group柱仕様.Controls.Add(Me.Label11)
        Me.Group柱仕様.Controls.Add(Me.Label10)
        Me.Group柱仕様.Controls.Add(Me.Label9)
        Me.Group柱仕様.Controls.Add(Me.Label8)
        Me.Group柱仕様.Controls.Add(Me.Label7)
        Me.Group柱仕様.Controls.Add(Me.Label1)
        Me.Group柱仕様.Controls.Add(Me.Text端部2X)
        Me.Group柱仕様.Controls.Add(Me.Label43)
        Me.Group柱仕様.Controls.Add(Me.Label41)
        Me.Group柱仕様.Controls.Add(Me.Combo柱両端接合パラＩＤ2)
        Me.Group柱仕様.Controls.Add(Me.Label39)
        Me.Group柱仕様.Location = New System.Drawing.Point(851, 322)
        Me.Group柱仕様.Name = "Group柱仕様"
        Me.Group柱仕様.Size = New System.Drawing.Size(588, 161)
        Me.Group柱仕様.TabIndex = 97
        Me.Group柱仕様.TabStop = False
        Me.Group柱仕様.Text = "柱仕様"
        Me.Group柱仕様.Visible = False
        '
        'Group登り梁
        '
        Me.Group登り梁.Controls.Add(Me.Radio登り梁Y2)
        Me.Group登り梁.Controls.Add(Me.Radio登り梁X2)
        Me.Group登り梁.Controls.Add(Me.Radio登り梁Y1)
        Me.Group登り梁.Controls.Add(Me.Radio登り梁X1)
        Me.Group登り梁.Location = New System.Drawing.Point(491, 15)
        Me.Group登り梁.Name = "Group登り梁"
        Me.Group登り梁.Size = New System.Drawing.Size(88, 120)
        Me.Group登り梁.TabIndex = 121
        Me.Group登り梁.TabStop = False
        Me.Group登り梁.Text = "登り梁"
        Me.Group登り梁.Visible = False
        '
        'Check登り梁
        '
        Me.Check登り梁.Appearance = System.Windows.Forms.Appearance.Button
        Me.Check登り梁.AutoSize = True
        Me.Check登り梁.Location = New System.Drawing.Point(434, 30)
        Me.Check登り梁.Name = "Check登り梁"
        Me.Check登り梁.Size = New System.Drawing.Size(51, 22)
        Me.Check登り梁.TabIndex = 120
        Me.Check登り梁.Text = "登り梁"
        Me.Check登り梁.UseVisualStyleBackColor = True
        Me.Check登り梁.Visible = False
        '
        'Label64
        '
        Me.Label64.AutoSize = True
        Me.Label64.Location = New System.Drawing.Point(8, 83)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(41, 12)
        Me.Label64.TabIndex = 102
        Me.Label64.Text = "OffSet"
        '
        'Text柱オフY
        '
        Me.Text柱オフY.Location = New System.Drawing.Point(112, 80)
        Me.Text柱オフY.Name = "Text柱オフY"
        Me.Text柱オフY.Size = New System.Drawing.Size(53, 19)
        Me.Text柱オフY.TabIndex = 101
        Me.Text柱オフY.Tag = "8"
        '
        'Text柱オフX
        '
        Me.Text柱オフX.Location = New System.Drawing.Point(53, 80)
        Me.Text柱オフX.Name = "Text柱オフX"
        Me.Text柱オフX.Size = New System.Drawing.Size(53, 19)
        Me.Text柱オフX.TabIndex = 100
        Me.Text柱オフX.Tag = "7"
        '
        'Check接合部パラメータのみ変更
        '
        Me.Check接合部パラメータのみ変更.AutoSize = True
        Me.Check接合部パラメータのみ変更.Location = New System.Drawing.Point(261, 132)
        Me.Check接合部パラメータのみ変更.Name = "Check接合部パラメータのみ変更"
        Me.Check接合部パラメータのみ変更.Size = New System.Drawing.Size(168, 16)
        Me.Check接合部パラメータのみ変更.TabIndex = 99
        Me.Check接合部パラメータのみ変更.Text = "接合部パラメータのみ変更"
        Me.Check接合部パラメータのみ変更.UseVisualStyleBackColor = True
        Me.Check接合部パラメータのみ変更.Visible = False
        '
        'Combo柱パラＩＤ
        '
        Me.Combo柱パラＩＤ.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo柱パラＩＤ.FormattingEnabled = True
        Me.Combo柱パラＩＤ.IntegralHeight = False
        Me.Combo柱パラＩＤ.Location = New System.Drawing.Point(141, 130)
        Me.Combo柱パラＩＤ.MaxDropDownItems = 20
        Me.Combo柱パラＩＤ.Name = "Combo柱パラＩＤ"
        Me.Combo柱パラＩＤ.Size = New System.Drawing.Size(112, 20)
        Me.Combo柱パラＩＤ.TabIndex = 98
        '
        'Check通し柱
        '
        Me.Check通し柱.AutoSize = True
        Me.Check通し柱.Location = New System.Drawing.Point(368, 107)
        Me.Check通し柱.Name = "Check通し柱"
        Me.Check通し柱.Size = New System.Drawing.Size(60, 16)
        Me.Check通し柱.TabIndex = 97
        Me.Check通し柱.Text = "通し柱"
        Me.Check通し柱.UseVisualStyleBackColor = True
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(242, 108)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(41, 12)
        Me.Label13.TabIndex = 96
        Me.Label13.Text = "断面高"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(124, 108)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(41, 12)
        Me.Label12.TabIndex = 95
        Me.Label12.Text = "断面幅"
        '
        'Text柱断面高
        '
        Me.Text柱断面高.Location = New System.Drawing.Point(289, 105)
        Me.Text柱断面高.Name = "Text柱断面高"
        Me.Text柱断面高.Size = New System.Drawing.Size(53, 19)
        Me.Text柱断面高.TabIndex = 94
        Me.Text柱断面高.Tag = "10"
        '
        'Text柱断面幅
        '
        Me.Text柱断面幅.Location = New System.Drawing.Point(171, 105)
        Me.Text柱断面幅.Name = "Text柱断面幅"
        Me.Text柱断面幅.Size = New System.Drawing.Size(53, 19)
        Me.Text柱断面幅.TabIndex = 93
        Me.Text柱断面幅.Tag = "9"
        '
        'Combo柱両端接合パラＩＤ1
        '
        Me.Combo柱両端接合パラＩＤ1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo柱両端接合パラＩＤ1.FormattingEnabled = True
        Me.Combo柱両端接合パラＩＤ1.IntegralHeight = False
        Me.Combo柱両端接合パラＩＤ1.Location = New System.Drawing.Point(289, 54)
        Me.Combo柱両端接合パラＩＤ1.MaxDropDownItems = 10
        Me.Combo柱両端接合パラＩＤ1.Name = "Combo柱両端接合パラＩＤ1"
        Me.Combo柱両端接合パラＩＤ1.Size = New System.Drawing.Size(139, 20)
        Me.Combo柱両端接合パラＩＤ1.TabIndex = 92
        '
        'Combo柱端部1勝負
        '
        Me.Combo柱端部1勝負.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo柱端部1勝負.FormattingEnabled = True
        Me.Combo柱端部1勝負.IntegralHeight = False
        Me.Combo柱端部1勝負.Location = New System.Drawing.Point(230, 55)
        Me.Combo柱端部1勝負.MaxDropDownItems = 10
        Me.Combo柱端部1勝負.Name = "Combo柱端部1勝負"
        Me.Combo柱端部1勝負.Size = New System.Drawing.Size(53, 20)
        Me.Combo柱端部1勝負.TabIndex = 91
        '
        'Combo柱端部2勝負
        '
        Me.Combo柱端部2勝負.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo柱端部2勝負.FormattingEnabled = True
        Me.Combo柱端部2勝負.IntegralHeight = False
        Me.Combo柱端部2勝負.Location = New System.Drawing.Point(230, 30)
        Me.Combo柱端部2勝負.MaxDropDownItems = 10
        Me.Combo柱端部2勝負.Name = "Combo柱端部2勝負"
        Me.Combo柱端部2勝負.Size = New System.Drawing.Size(53, 20)
        Me.Combo柱端部2勝負.TabIndex = 90
        '
        'Text端部2Z
        '
        Me.Text端部2Z.Location = New System.Drawing.Point(171, 30)
        Me.Text端部2Z.Name = "Text端部2Z"
        Me.Text端部2Z.Size = New System.Drawing.Size(53, 19)
        Me.Text端部2Z.TabIndex = 89
        Me.Text端部2Z.Tag = "3"
        '
        'Text端部1Z
        '
        Me.Text端部1Z.Location = New System.Drawing.Point(171, 55)
        Me.Text端部1Z.Name = "Text端部1Z"
        Me.Text端部1Z.Size = New System.Drawing.Size(53, 19)
        Me.Text端部1Z.TabIndex = 88
        Me.Text端部1Z.Tag = "6"
        '
        'Text端部1Y
        '
        Me.Text端部1Y.Location = New System.Drawing.Point(112, 55)
        Me.Text端部1Y.Name = "Text端部1Y"
        Me.Text端部1Y.Size = New System.Drawing.Size(53, 19)
        Me.Text端部1Y.TabIndex = 87
        Me.Text端部1Y.Tag = "5"
        '
        'Text端部2Y
        '
        Me.Text端部2Y.Location = New System.Drawing.Point(112, 30)
        Me.Text端部2Y.Name = "Text端部2Y"
        Me.Text端部2Y.Size = New System.Drawing.Size(53, 19)
        Me.Text端部2Y.TabIndex = 86
        Me.Text端部2Y.Tag = "2"
        '
        'Text端部1X
        '
        Me.Text端部1X.Location = New System.Drawing.Point(53, 55)
        Me.Text端部1X.Name = "Text端部1X"
        Me.Text端部1X.Size = New System.Drawing.Size(53, 19)
        Me.Text端部1X.TabIndex = 85
        Me.Text端部1X.Tag = "4"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(231, 15)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(47, 12)
        Me.Label11.TabIndex = 84
        Me.Label11.Text = "勝1/負0"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(176, 15)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(41, 12)
        Me.Label10.TabIndex = 83
        Me.Label10.Text = "Ｚ座標"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(117, 15)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(41, 12)
        Me.Label9.TabIndex = 82
        Me.Label9.Text = "Ｙ座標"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(58, 15)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(41, 12)
        Me.Label8.TabIndex = 81
        Me.Label8.Text = "Ｘ座標"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(10, 58)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(41, 12)
        Me.Label7.TabIndex = 80
        Me.Label7.Text = "端部１"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(10, 33)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(41, 12)
        Me.Label1.TabIndex = 79
        Me.Label1.Text = "端部２"
        '
        'Text端部2X
        '
        Me.Text端部2X.Location = New System.Drawing.Point(53, 30)
        Me.Text端部2X.Name = "Text端部2X"
        Me.Text端部2X.Size = New System.Drawing.Size(53, 19)
        Me.Text端部2X.TabIndex = 78
        Me.Text端部2X.Tag = "1"
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Location = New System.Drawing.Point(295, 15)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(125, 12)
        Me.Label43.TabIndex = 44
        Me.Label43.Text = "接合部パラメータＩＤ"
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Location = New System.Drawing.Point(10, 134)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(125, 12)
        Me.Label41.TabIndex = 43
        Me.Label41.Text = "部材のパラメータＩＤ"
        '
        'Combo柱両端接合パラＩＤ2
        '
        Me.Combo柱両端接合パラＩＤ2.BackColor = System.Drawing.SystemColors.Window
        Me.Combo柱両端接合パラＩＤ2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo柱両端接合パラＩＤ2.FormattingEnabled = True
        Me.Combo柱両端接合パラＩＤ2.IntegralHeight = False
        Me.Combo柱両端接合パラＩＤ2.Location = New System.Drawing.Point(289, 30)
        Me.Combo柱両端接合パラＩＤ2.MaxDropDownItems = 10
        Me.Combo柱両端接合パラＩＤ2.Name = "Combo柱両端接合パラＩＤ2"
        Me.Combo柱両端接合パラＩＤ2.Size = New System.Drawing.Size(139, 20)
        Me.Combo柱両端接合パラＩＤ2.TabIndex = 40
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Location = New System.Drawing.Point(10, 108)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(53, 12)
        Me.Label39.TabIndex = 36
        Me.Label39.Text = "部材寸法"
        '
        'Group筋かい仕様
        '
        Me.Group筋かい仕様.BackColor = System.Drawing.SystemColors.Control
        Me.Group筋かい仕様.Controls.Add(Me.Label53)
        Me.Group筋かい仕様.Controls.Add(Me.Text筋オフY)
        Me.Group筋かい仕様.Controls.Add(Me.Text筋オフX)
        Me.Group筋かい仕様.Controls.Add(Me.Radio筋かい選択3)
        Me.Group筋かい仕様.Controls.Add(Me.Radio筋かい選択2)
        Me.Group筋かい仕様.Controls.Add(Me.Radio筋かい選択1)
        Me.Group筋かい仕様.Controls.Add(Me.Text筋端部2Z)
        Me.Group筋かい仕様.Controls.Add(Me.Text筋端部1Z)
        Me.Group筋かい仕様.Controls.Add(Me.Text筋端部1Y)
        Me.Group筋かい仕様.Controls.Add(Me.Text筋端部2Y)
        Me.Group筋かい仕様.Controls.Add(Me.Text筋端部1X)
        Me.Group筋かい仕様.Controls.Add(Me.Label14)
        Me.Group筋かい仕様.Controls.Add(Me.Label15)
        Me.Group筋かい仕様.Controls.Add(Me.Label16)
        Me.Group筋かい仕様.Controls.Add(Me.Label17)
        Me.Group筋かい仕様.Controls.Add(Me.Label18)
        Me.Group筋かい仕様.Controls.Add(Me.Text筋端部2X)
        Me.Group筋かい仕様.Controls.Add(Me.Label21)
        Me.Group筋かい仕様.Controls.Add(Me.Combo筋かいパラＩＤ)
        Me.Group筋かい仕様.Location = New System.Drawing.Point(523, 322)
        Me.Group筋かい仕様.Name = "Group筋かい仕様"
        Me.Group筋かい仕様.Size = New System.Drawing.Size(320, 145)
        Me.Group筋かい仕様.TabIndex = 99
        Me.Group筋かい仕様.TabStop = False
        Me.Group筋かい仕様.Text = "筋かい仕様"
        Me.Group筋かい仕様.Visible = False
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.Location = New System.Drawing.Point(8, 83)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(41, 12)
        Me.Label53.TabIndex = 106
        Me.Label53.Text = "OffSet"
        '
        'Text筋オフY
        '
        Me.Text筋オフY.Location = New System.Drawing.Point(112, 80)
        Me.Text筋オフY.Name = "Text筋オフY"
        Me.Text筋オフY.Size = New System.Drawing.Size(53, 19)
        Me.Text筋オフY.TabIndex = 105
        '
        'Text筋オフX
        '
        Me.Text筋オフX.Location = New System.Drawing.Point(53, 80)
        Me.Text筋オフX.Name = "Text筋オフX"
        Me.Text筋オフX.Size = New System.Drawing.Size(53, 19)
        Me.Text筋オフX.TabIndex = 104
        '
        'Radio筋かい選択3
        '
        Me.Radio筋かい選択3.BackColor = System.Drawing.Color.White
        Me.Radio筋かい選択3.Location = New System.Drawing.Point(242, 59)
        Me.Radio筋かい選択3.Name = "Radio筋かい選択3"
        Me.Radio筋かい選択3.Size = New System.Drawing.Size(72, 16)
        Me.Radio筋かい選択3.TabIndex = 103
        Me.Radio筋かい選択3.TabStop = True
        Me.Radio筋かい選択3.Text = "たすき掛"
        Me.Radio筋かい選択3.UseVisualStyleBackColor = False
        '
        'Radio筋かい選択2
        '
        Me.Radio筋かい選択2.BackColor = System.Drawing.Color.White
        Me.Radio筋かい選択2.Location = New System.Drawing.Point(242, 37)
        Me.Radio筋かい選択2.Name = "Radio筋かい選択2"
        Me.Radio筋かい選択2.Size = New System.Drawing.Size(72, 16)
        Me.Radio筋かい選択2.TabIndex = 102
        Me.Radio筋かい選択2.TabStop = True
        Me.Radio筋かい選択2.Text = "片　右下"
        Me.Radio筋かい選択2.UseVisualStyleBackColor = False
        '
        'Radio筋かい選択1
        '
        Me.Radio筋かい選択1.BackColor = System.Drawing.Color.White
        Me.Radio筋かい選択1.Location = New System.Drawing.Point(242, 15)
        Me.Radio筋かい選択1.Name = "Radio筋かい選択1"
        Me.Radio筋かい選択1.Size = New System.Drawing.Size(72, 16)
        Me.Radio筋かい選択1.TabIndex = 101
        Me.Radio筋かい選択1.TabStop = True
        Me.Radio筋かい選択1.Text = "片　右上"
        Me.Radio筋かい選択1.UseVisualStyleBackColor = False
        '
        'Text筋端部2Z
        '
        Me.Text筋端部2Z.Location = New System.Drawing.Point(171, 30)
        Me.Text筋端部2Z.Name = "Text筋端部2Z"
        Me.Text筋端部2Z.Size = New System.Drawing.Size(53, 19)
        Me.Text筋端部2Z.TabIndex = 100
        '
        'Text筋端部1Z
        '
        Me.Text筋端部1Z.Location = New System.Drawing.Point(171, 55)
        Me.Text筋端部1Z.Name = "Text筋端部1Z"
        Me.Text筋端部1Z.Size = New System.Drawing.Size(53, 19)
        Me.Text筋端部1Z.TabIndex = 99
        '
        'Text筋端部1Y
        '
        Me.Text筋端部1Y.Location = New System.Drawing.Point(112, 55)
        Me.Text筋端部1Y.Name = "Text筋端部1Y"
        Me.Text筋端部1Y.Size = New System.Drawing.Size(53, 19)
        Me.Text筋端部1Y.TabIndex = 98
        '
        'Text筋端部2Y
        '
        Me.Text筋端部2Y.Location = New System.Drawing.Point(112, 30)
        Me.Text筋端部2Y.Name = "Text筋端部2Y"
        Me.Text筋端部2Y.Size = New System.Drawing.Size(53, 19)
        Me.Text筋端部2Y.TabIndex = 97
        '
        'Text筋端部1X
        '
        Me.Text筋端部1X.Location = New System.Drawing.Point(53, 55)
        Me.Text筋端部1X.Name = "Text筋端部1X"
        Me.Text筋端部1X.Size = New System.Drawing.Size(53, 19)
        Me.Text筋端部1X.TabIndex = 96
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(176, 15)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(41, 12)
        Me.Label14.TabIndex = 95
        Me.Label14.Text = "Ｚ座標"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(117, 15)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(41, 12)
        Me.Label15.TabIndex = 94
        Me.Label15.Text = "Ｙ座標"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(58, 15)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(41, 12)
        Me.Label16.TabIndex = 93
        Me.Label16.Text = "Ｘ座標"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(10, 58)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(41, 12)
        Me.Label17.TabIndex = 92
        Me.Label17.Text = "端部１"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(10, 33)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(41, 12)
        Me.Label18.TabIndex = 91
        Me.Label18.Text = "端部２"
        '
        'Text筋端部2X
        '
        Me.Text筋端部2X.Location = New System.Drawing.Point(53, 30)
        Me.Text筋端部2X.Name = "Text筋端部2X"
        Me.Text筋端部2X.Size = New System.Drawing.Size(53, 19)
        Me.Text筋端部2X.TabIndex = 90
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(8, 103)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(125, 12)
        Me.Label21.TabIndex = 47
        Me.Label21.Text = "筋かいのパラメータID"
        '
        'Combo筋かいパラＩＤ
        '
        Me.Combo筋かいパラＩＤ.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo筋かいパラＩＤ.FormattingEnabled = True
        Me.Combo筋かいパラＩＤ.IntegralHeight = False
        Me.Combo筋かいパラＩＤ.Location = New System.Drawing.Point(52, 119)
        Me.Combo筋かいパラＩＤ.MaxDropDownItems = 10
        Me.Combo筋かいパラＩＤ.Name = "Combo筋かいパラＩＤ"
        Me.Combo筋かいパラＩＤ.Size = New System.Drawing.Size(262, 20)
        Me.Combo筋かいパラＩＤ.TabIndex = 8
        '
        'Group有開口壁仕様
        '
        Me.Group有開口壁仕様.BackColor = System.Drawing.SystemColors.Control
        Me.Group有開口壁仕様.Controls.Add(Me.Group建具サブ2)
        Me.Group有開口壁仕様.Controls.Add(Me.Group建具サブ)
        Me.Group有開口壁仕様.Controls.Add(Me.Label35)
        Me.Group有開口壁仕様.Controls.Add(Me.GroupBox21)
        Me.Group有開口壁仕様.Controls.Add(Me.Label34)
        Me.Group有開口壁仕様.Controls.Add(Me.Label33)
        Me.Group有開口壁仕様.Controls.Add(Me.Label32)
        Me.Group有開口壁仕様.Controls.Add(Me.Label19)
        Me.Group有開口壁仕様.Controls.Add(Me.Label20)
        Me.Group有開口壁仕様.Controls.Add(Me.Label22)
        Me.Group有開口壁仕様.Controls.Add(Me.Label23)
        Me.Group有開口壁仕様.Controls.Add(Me.Group建具メイン)
        Me.Group有開口壁仕様.Controls.Add(Me.ShapeContainer1)
        Me.Group有開口壁仕様.Location = New System.Drawing.Point(12, 180)
        Me.Group有開口壁仕様.Name = "Group有開口壁仕様"
        Me.Group有開口壁仕様.Size = New System.Drawing.Size(498, 274)
        Me.Group有開口壁仕様.TabIndex = 103
        Me.Group有開口壁仕様.TabStop = False
        Me.Group有開口壁仕様.Text = "有開口壁仕様"
        Me.Group有開口壁仕様.Visible = False
        '
        'Group建具サブ2
        '
        Me.Group建具サブ2.Controls.Add(Me.Text腰壁高s2)
        Me.Group建具サブ2.Controls.Add(Me.Label56)
        Me.Group建具サブ2.Controls.Add(Me.Text建具高s2)
        Me.Group建具サブ2.Controls.Add(Me.Label57)
        Me.Group建具サブ2.Location = New System.Drawing.Point(201, 195)
        Me.Group建具サブ2.Name = "Group建具サブ2"
        Me.Group建具サブ2.Size = New System.Drawing.Size(92, 70)
        Me.Group建具サブ2.TabIndex = 54
        Me.Group建具サブ2.TabStop = False
        Me.Group建具サブ2.Text = "壁３ (mm)"
        '
        'Text腰壁高s2
        '
        Me.Text腰壁高s2.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text腰壁高s2.Location = New System.Drawing.Point(48, 45)
        Me.Text腰壁高s2.Name = "Text腰壁高s2"
        Me.Text腰壁高s2.Size = New System.Drawing.Size(40, 19)
        Me.Text腰壁高s2.TabIndex = 35
        Me.Text腰壁高s2.Tag = "78"
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.Location = New System.Drawing.Point(5, 48)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(41, 12)
        Me.Label56.TabIndex = 34
        Me.Label56.Text = "腰壁高"
        '
        'Text建具高s2
        '
        Me.Text建具高s2.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text建具高s2.Location = New System.Drawing.Point(48, 20)
        Me.Text建具高s2.Name = "Text建具高s2"
        Me.Text建具高s2.Size = New System.Drawing.Size(40, 19)
        Me.Text建具高s2.TabIndex = 33
        Me.Text建具高s2.Tag = "77"
        '
        'Label57
        '
        Me.Label57.AutoSize = True
        Me.Label57.Location = New System.Drawing.Point(5, 23)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(41, 12)
        Me.Label57.TabIndex = 32
        Me.Label57.Text = "建具高"
        '
        'Group建具サブ
        '
        Me.Group建具サブ.Controls.Add(Me.Text腰壁高s)
        Me.Group建具サブ.Controls.Add(Me.Label38)
        Me.Group建具サブ.Controls.Add(Me.Text建具高s)
        Me.Group建具サブ.Controls.Add(Me.Label40)
        Me.Group建具サブ.Location = New System.Drawing.Point(103, 195)
        Me.Group建具サブ.Name = "Group建具サブ"
        Me.Group建具サブ.Size = New System.Drawing.Size(92, 70)
        Me.Group建具サブ.TabIndex = 53
        Me.Group建具サブ.TabStop = False
        Me.Group建具サブ.Text = "壁２ (mm)"
        '
        'Text腰壁高s
        '
        Me.Text腰壁高s.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text腰壁高s.Location = New System.Drawing.Point(48, 45)
        Me.Text腰壁高s.Name = "Text腰壁高s"
        Me.Text腰壁高s.Size = New System.Drawing.Size(40, 19)
        Me.Text腰壁高s.TabIndex = 35
        Me.Text腰壁高s.Tag = "76"
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Location = New System.Drawing.Point(5, 48)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(41, 12)
        Me.Label38.TabIndex = 34
        Me.Label38.Text = "腰壁高"
        '
        'Text建具高s
        '
        Me.Text建具高s.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text建具高s.Location = New System.Drawing.Point(48, 20)
        Me.Text建具高s.Name = "Text建具高s"
        Me.Text建具高s.Size = New System.Drawing.Size(40, 19)
        Me.Text建具高s.TabIndex = 33
        Me.Text建具高s.Tag = "75"
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Location = New System.Drawing.Point(5, 23)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(41, 12)
        Me.Label40.TabIndex = 32
        Me.Label40.Text = "建具高"
        '
        'Label35
        '
        Me.Label35.Location = New System.Drawing.Point(300, 184)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(190, 77)
        Me.Label35.TabIndex = 52
        Me.Label35.Text = "・垂壁高＝階高－建具高－腰壁高" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "　（自動計算します）" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & _
            "・垂壁＋腰壁の場合、２枚の壁を" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "　上下に配置します" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "・開口部上下材は、壁として存在" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "　す" & _
            "る場合に配置します" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'GroupBox21
        '
        Me.GroupBox21.Controls.Add(Me.Label24)
        Me.GroupBox21.Controls.Add(Me.Label25)
        Me.GroupBox21.Controls.Add(Me.Text枠断面高)
        Me.GroupBox21.Controls.Add(Me.Text枠断面幅)
        Me.GroupBox21.Controls.Add(Me.Label49)
        Me.GroupBox21.Controls.Add(Me.Combo窓上下端材両端接合パラＩＤ)
        Me.GroupBox21.Controls.Add(Me.Label47)
        Me.GroupBox21.Controls.Add(Me.Label48)
        Me.GroupBox21.Controls.Add(Me.Combo窓上下端材パラＩＤ)
        Me.GroupBox21.Controls.Add(Me.Label37)
        Me.GroupBox21.Controls.Add(Me.ShapeContainer2)
        Me.GroupBox21.Location = New System.Drawing.Point(195, 15)
        Me.GroupBox21.Name = "GroupBox21"
        Me.GroupBox21.Size = New System.Drawing.Size(291, 164)
        Me.GroupBox21.TabIndex = 51
        Me.GroupBox21.TabStop = False
        Me.GroupBox21.Text = "開口部上下材　 (mm)"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(185, 70)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(41, 12)
        Me.Label24.TabIndex = 100
        Me.Label24.Text = "断面高"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(79, 70)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(41, 12)
        Me.Label25.TabIndex = 99
        Me.Label25.Text = "断面幅"
        '
        'Text枠断面高
        '
        Me.Text枠断面高.Location = New System.Drawing.Point(227, 67)
        Me.Text枠断面高.Name = "Text枠断面高"
        Me.Text枠断面高.Size = New System.Drawing.Size(53, 19)
        Me.Text枠断面高.TabIndex = 98
        Me.Text枠断面高.Tag = "72"
        '
        'Text枠断面幅
        '
        Me.Text枠断面幅.Location = New System.Drawing.Point(126, 67)
        Me.Text枠断面幅.Name = "Text枠断面幅"
        Me.Text枠断面幅.Size = New System.Drawing.Size(53, 19)
        Me.Text枠断面幅.TabIndex = 97
        Me.Text枠断面幅.Tag = "71"
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.Location = New System.Drawing.Point(13, 119)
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
        Me.Combo窓上下端材両端接合パラＩＤ.Location = New System.Drawing.Point(141, 118)
        Me.Combo窓上下端材両端接合パラＩＤ.MaxDropDownItems = 10
        Me.Combo窓上下端材両端接合パラＩＤ.Name = "Combo窓上下端材両端接合パラＩＤ"
        Me.Combo窓上下端材両端接合パラＩＤ.Size = New System.Drawing.Size(139, 20)
        Me.Combo窓上下端材両端接合パラＩＤ.TabIndex = 47
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Location = New System.Drawing.Point(13, 95)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(125, 12)
        Me.Label47.TabIndex = 46
        Me.Label47.Text = "部材のパラメータＩＤ"
        '
        'Label48
        '
        Me.Label48.BackColor = System.Drawing.Color.White
        Me.Label48.Location = New System.Drawing.Point(15, 33)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(265, 18)
        Me.Label48.TabIndex = 45
        Me.Label48.Text = "部材の端部接合部：両端共　負け"
        Me.Label48.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Combo窓上下端材パラＩＤ
        '
        Me.Combo窓上下端材パラＩＤ.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo窓上下端材パラＩＤ.FormattingEnabled = True
        Me.Combo窓上下端材パラＩＤ.IntegralHeight = False
        Me.Combo窓上下端材パラＩＤ.Location = New System.Drawing.Point(141, 92)
        Me.Combo窓上下端材パラＩＤ.MaxDropDownItems = 10
        Me.Combo窓上下端材パラＩＤ.Name = "Combo窓上下端材パラＩＤ"
        Me.Combo窓上下端材パラＩＤ.Size = New System.Drawing.Size(139, 20)
        Me.Combo窓上下端材パラＩＤ.TabIndex = 44
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(13, 70)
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
        Me.ShapeContainer2.Size = New System.Drawing.Size(285, 146)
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
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label19.Location = New System.Drawing.Point(46, 104)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(29, 12)
        Me.Label19.TabIndex = 46
        Me.Label19.Text = "建具"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(159, 80)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(29, 12)
        Me.Label20.TabIndex = 45
        Me.Label20.Text = "階高"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(108, 156)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(41, 12)
        Me.Label22.TabIndex = 44
        Me.Label22.Text = "腰壁高"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(108, 104)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(41, 12)
        Me.Label23.TabIndex = 43
        Me.Label23.Text = "建具高"
        '
        'Group建具メイン
        '
        Me.Group建具メイン.Controls.Add(Me.Text腰壁高)
        Me.Group建具メイン.Controls.Add(Me.Label30)
        Me.Group建具メイン.Controls.Add(Me.Text建具高)
        Me.Group建具メイン.Controls.Add(Me.Label31)
        Me.Group建具メイン.Location = New System.Drawing.Point(5, 195)
        Me.Group建具メイン.Name = "Group建具メイン"
        Me.Group建具メイン.Size = New System.Drawing.Size(92, 70)
        Me.Group建具メイン.TabIndex = 38
        Me.Group建具メイン.TabStop = False
        Me.Group建具メイン.Text = "壁１ (mm)"
        '
        'Text腰壁高
        '
        Me.Text腰壁高.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text腰壁高.Location = New System.Drawing.Point(48, 45)
        Me.Text腰壁高.Name = "Text腰壁高"
        Me.Text腰壁高.Size = New System.Drawing.Size(40, 19)
        Me.Text腰壁高.TabIndex = 35
        Me.Text腰壁高.Tag = "74"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(5, 48)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(41, 12)
        Me.Label30.TabIndex = 34
        Me.Label30.Text = "腰壁高"
        '
        'Text建具高
        '
        Me.Text建具高.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text建具高.Location = New System.Drawing.Point(48, 20)
        Me.Text建具高.Name = "Text建具高"
        Me.Text建具高.Size = New System.Drawing.Size(40, 19)
        Me.Text建具高.TabIndex = 33
        Me.Text建具高.Tag = "73"
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(5, 23)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(41, 12)
        Me.Label31.TabIndex = 32
        Me.Label31.Text = "建具高"
        '
        'ShapeContainer1
        '
        Me.ShapeContainer1.Location = New System.Drawing.Point(3, 15)
        Me.ShapeContainer1.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer1.Name = "ShapeContainer1"
        Me.ShapeContainer1.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.RectangleShape4, Me.RectangleShape3, Me.LineShape6, Me.LineShape5, Me.LineShape4, Me.LineShape3, Me.LineShape2, Me.LineShape1, Me.RectangleShape2, Me.RectangleShape1})
        Me.ShapeContainer1.Size = New System.Drawing.Size(492, 256)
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
        'Group壁仕様
        '
        Me.Group壁仕様.BackColor = System.Drawing.SystemColors.Control
        Me.Group壁仕様.Controls.Add(Me.Label壁呼称3)
        Me.Group壁仕様.Controls.Add(Me.Label壁呼称2)
        Me.Group壁仕様.Controls.Add(Me.Label壁呼称1)
        Me.Group壁仕様.Controls.Add(Me.Combo壁パラＩＤs2)
        Me.Group壁仕様.Controls.Add(Me.Group壁サブ2)
        Me.Group壁仕様.Controls.Add(Me.Check構面パラメータOffSetのみ変更)
        Me.Group壁仕様.Controls.Add(Me.Label54)
        Me.Group壁仕様.Controls.Add(Me.Text壁オフY)
        Me.Group壁仕様.Controls.Add(Me.Text壁オフX)
        Me.Group壁仕様.Controls.Add(Me.Combo壁パラＩＤs)
        Me.Group壁仕様.Controls.Add(Me.Group壁サブ)
        Me.Group壁仕様.Controls.Add(Me.Group壁メイン)
        Me.Group壁仕様.Controls.Add(Me.Text壁端部2Z)
        Me.Group壁仕様.Controls.Add(Me.Text壁端部1Z)
        Me.Group壁仕様.Controls.Add(Me.Text壁端部1Y)
        Me.Group壁仕様.Controls.Add(Me.Text壁端部2Y)
        Me.Group壁仕様.Controls.Add(Me.Text壁端部1X)
        Me.Group壁仕様.Controls.Add(Me.Label26)
        Me.Group壁仕様.Controls.Add(Me.Label27)
        Me.Group壁仕様.Controls.Add(Me.Label28)
        Me.Group壁仕様.Controls.Add(Me.Label29)
        Me.Group壁仕様.Controls.Add(Me.Label36)
        Me.Group壁仕様.Controls.Add(Me.Text壁端部2X)
        Me.Group壁仕様.Controls.Add(Me.Label44)
        Me.Group壁仕様.Controls.Add(Me.Combo壁パラＩＤ)
        Me.Group壁仕様.Location = New System.Drawing.Point(457, 160)
        Me.Group壁仕様.Name = "Group壁仕様"
        Me.Group壁仕様.Size = New System.Drawing.Size(498, 197)
        Me.Group壁仕様.TabIndex = 104
        Me.Group壁仕様.TabStop = False
        Me.Group壁仕様.Text = "壁仕様"
        Me.Group壁仕様.Visible = False
        '
        'Combo壁パラＩＤs2
        '
        Me.Combo壁パラＩＤs2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo壁パラＩＤs2.FormattingEnabled = True
        Me.Combo壁パラＩＤs2.IntegralHeight = False
        Me.Combo壁パラＩＤs2.Location = New System.Drawing.Point(80, 170)
        Me.Combo壁パラＩＤs2.MaxDropDownItems = 10
        Me.Combo壁パラＩＤs2.Name = "Combo壁パラＩＤs2"
        Me.Combo壁パラＩＤs2.Size = New System.Drawing.Size(406, 20)
        Me.Combo壁パラＩＤs2.TabIndex = 120
        '
        'Group壁サブ2
        '
        Me.Group壁サブ2.Controls.Add(Me.Radio壁仕様1s2)
        Me.Group壁サブ2.Controls.Add(Me.Radio壁仕様3s2)
        Me.Group壁サブ2.Controls.Add(Me.Radio壁仕様2s2)
        Me.Group壁サブ2.Location = New System.Drawing.Point(408, 14)
        Me.Group壁サブ2.Name = "Group壁サブ2"
        Me.Group壁サブ2.Size = New System.Drawing.Size(83, 75)
        Me.Group壁サブ2.TabIndex = 119
        Me.Group壁サブ2.TabStop = False
        Me.Group壁サブ2.Text = "壁３"
        '
        'Radio壁仕様1s2
        '
        Me.Radio壁仕様1s2.BackColor = System.Drawing.Color.White
        Me.Radio壁仕様1s2.Location = New System.Drawing.Point(6, 15)
        Me.Radio壁仕様1s2.Name = "Radio壁仕様1s2"
        Me.Radio壁仕様1s2.Size = New System.Drawing.Size(72, 16)
        Me.Radio壁仕様1s2.TabIndex = 49
        Me.Radio壁仕様1s2.TabStop = True
        Me.Radio壁仕様1s2.Text = "耐力壁"
        Me.Radio壁仕様1s2.UseVisualStyleBackColor = False
        '
        'Radio壁仕様3s2
        '
        Me.Radio壁仕様3s2.BackColor = System.Drawing.Color.White
        Me.Radio壁仕様3s2.Location = New System.Drawing.Point(6, 55)
        Me.Radio壁仕様3s2.Name = "Radio壁仕様3s2"
        Me.Radio壁仕様3s2.Size = New System.Drawing.Size(72, 16)
        Me.Radio壁仕様3s2.TabIndex = 48
        Me.Radio壁仕様3s2.TabStop = True
        Me.Radio壁仕様3s2.Text = "有開口壁"
        Me.Radio壁仕様3s2.UseVisualStyleBackColor = False
        '
        'Radio壁仕様2s2
        '
        Me.Radio壁仕様2s2.BackColor = System.Drawing.Color.White
        Me.Radio壁仕様2s2.Location = New System.Drawing.Point(6, 35)
        Me.Radio壁仕様2s2.Name = "Radio壁仕様2s2"
        Me.Radio壁仕様2s2.Size = New System.Drawing.Size(72, 16)
        Me.Radio壁仕様2s2.TabIndex = 47
        Me.Radio壁仕様2s2.TabStop = True
        Me.Radio壁仕様2s2.Text = "準耐力壁"
        Me.Radio壁仕様2s2.UseVisualStyleBackColor = False
        '
        'Check構面パラメータOffSetのみ変更
        '
        Me.Check構面パラメータOffSetのみ変更.AutoSize = True
        Me.Check構面パラメータOffSetのみ変更.Location = New System.Drawing.Point(237, 100)
        Me.Check構面パラメータOffSetのみ変更.Name = "Check構面パラメータOffSetのみ変更"
        Me.Check構面パラメータOffSetのみ変更.Size = New System.Drawing.Size(204, 16)
        Me.Check構面パラメータOffSetのみ変更.TabIndex = 118
        Me.Check構面パラメータOffSetのみ変更.Text = "構面パラメータ・OffSetのみ変更"
        Me.Check構面パラメータOffSetのみ変更.UseVisualStyleBackColor = True
        Me.Check構面パラメータOffSetのみ変更.Visible = False
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.Location = New System.Drawing.Point(9, 82)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(41, 12)
        Me.Label54.TabIndex = 117
        Me.Label54.Text = "OffSet"
        '
        'Text壁オフY
        '
        Me.Text壁オフY.Location = New System.Drawing.Point(113, 79)
        Me.Text壁オフY.Name = "Text壁オフY"
        Me.Text壁オフY.Size = New System.Drawing.Size(53, 19)
        Me.Text壁オフY.TabIndex = 116
        Me.Text壁オフY.Tag = "58"
        '
        'Text壁オフX
        '
        Me.Text壁オフX.Location = New System.Drawing.Point(54, 79)
        Me.Text壁オフX.Name = "Text壁オフX"
        Me.Text壁オフX.Size = New System.Drawing.Size(53, 19)
        Me.Text壁オフX.TabIndex = 115
        Me.Text壁オフX.Tag = "57"
        '
        'Combo壁パラＩＤs
        '
        Me.Combo壁パラＩＤs.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo壁パラＩＤs.FormattingEnabled = True
        Me.Combo壁パラＩＤs.IntegralHeight = False
        Me.Combo壁パラＩＤs.Location = New System.Drawing.Point(80, 146)
        Me.Combo壁パラＩＤs.MaxDropDownItems = 10
        Me.Combo壁パラＩＤs.Name = "Combo壁パラＩＤs"
        Me.Combo壁パラＩＤs.Size = New System.Drawing.Size(406, 20)
        Me.Combo壁パラＩＤs.TabIndex = 114
        '
        'Group壁サブ
        '
        Me.Group壁サブ.Controls.Add(Me.Radio壁仕様1s)
        Me.Group壁サブ.Controls.Add(Me.Radio壁仕様3s)
        Me.Group壁サブ.Controls.Add(Me.Radio壁仕様2s)
        Me.Group壁サブ.Location = New System.Drawing.Point(319, 14)
        Me.Group壁サブ.Name = "Group壁サブ"
        Me.Group壁サブ.Size = New System.Drawing.Size(83, 75)
        Me.Group壁サブ.TabIndex = 113
        Me.Group壁サブ.TabStop = False
        Me.Group壁サブ.Text = "壁２"
        '
        'Radio壁仕様1s
        '
        Me.Radio壁仕様1s.BackColor = System.Drawing.Color.White
        Me.Radio壁仕様1s.Location = New System.Drawing.Point(6, 15)
        Me.Radio壁仕様1s.Name = "Radio壁仕様1s"
        Me.Radio壁仕様1s.Size = New System.Drawing.Size(72, 16)
        Me.Radio壁仕様1s.TabIndex = 49
        Me.Radio壁仕様1s.TabStop = True
        Me.Radio壁仕様1s.Text = "耐力壁"
        Me.Radio壁仕様1s.UseVisualStyleBackColor = False
        '
        'Radio壁仕様3s
        '
        Me.Radio壁仕様3s.BackColor = System.Drawing.Color.White
        Me.Radio壁仕様3s.Location = New System.Drawing.Point(6, 55)
        Me.Radio壁仕様3s.Name = "Radio壁仕様3s"
        Me.Radio壁仕様3s.Size = New System.Drawing.Size(72, 16)
        Me.Radio壁仕様3s.TabIndex = 48
        Me.Radio壁仕様3s.TabStop = True
        Me.Radio壁仕様3s.Text = "有開口壁"
        Me.Radio壁仕様3s.UseVisualStyleBackColor = False
        '
        'Radio壁仕様2s
        '
        Me.Radio壁仕様2s.BackColor = System.Drawing.Color.White
        Me.Radio壁仕様2s.Location = New System.Drawing.Point(6, 35)
        Me.Radio壁仕様2s.Name = "Radio壁仕様2s"
        Me.Radio壁仕様2s.Size = New System.Drawing.Size(72, 16)
        Me.Radio壁仕様2s.TabIndex = 47
        Me.Radio壁仕様2s.TabStop = True
        Me.Radio壁仕様2s.Text = "準耐力壁"
        Me.Radio壁仕様2s.UseVisualStyleBackColor = False
        '
        'Group壁メイン
        '
        Me.Group壁メイン.Controls.Add(Me.Radio壁仕様1)
        Me.Group壁メイン.Controls.Add(Me.Radio壁仕様3)
        Me.Group壁メイン.Controls.Add(Me.Radio壁仕様2)
        Me.Group壁メイン.Location = New System.Drawing.Point(230, 14)
        Me.Group壁メイン.Name = "Group壁メイン"
        Me.Group壁メイン.Size = New System.Drawing.Size(83, 75)
        Me.Group壁メイン.TabIndex = 112
        Me.Group壁メイン.TabStop = False
        Me.Group壁メイン.Text = "壁１"
        '
        'Radio壁仕様1
        '
        Me.Radio壁仕様1.BackColor = System.Drawing.Color.White
        Me.Radio壁仕様1.Location = New System.Drawing.Point(6, 15)
        Me.Radio壁仕様1.Name = "Radio壁仕様1"
        Me.Radio壁仕様1.Size = New System.Drawing.Size(72, 16)
        Me.Radio壁仕様1.TabIndex = 49
        Me.Radio壁仕様1.TabStop = True
        Me.Radio壁仕様1.Text = "耐力壁"
        Me.Radio壁仕様1.UseVisualStyleBackColor = False
        '
        'Radio壁仕様3
        '
        Me.Radio壁仕様3.BackColor = System.Drawing.Color.White
        Me.Radio壁仕様3.Location = New System.Drawing.Point(6, 55)
        Me.Radio壁仕様3.Name = "Radio壁仕様3"
        Me.Radio壁仕様3.Size = New System.Drawing.Size(72, 16)
        Me.Radio壁仕様3.TabIndex = 48
        Me.Radio壁仕様3.TabStop = True
        Me.Radio壁仕様3.Text = "有開口壁"
        Me.Radio壁仕様3.UseVisualStyleBackColor = False
        '
        'Radio壁仕様2
        '
        Me.Radio壁仕様2.BackColor = System.Drawing.Color.White
        Me.Radio壁仕様2.Location = New System.Drawing.Point(6, 35)
        Me.Radio壁仕様2.Name = "Radio壁仕様2"
        Me.Radio壁仕様2.Size = New System.Drawing.Size(72, 16)
        Me.Radio壁仕様2.TabIndex = 47
        Me.Radio壁仕様2.TabStop = True
        Me.Radio壁仕様2.Text = "準耐力壁"
        Me.Radio壁仕様2.UseVisualStyleBackColor = False
        '
        'Text壁端部2Z
        '
        Me.Text壁端部2Z.Location = New System.Drawing.Point(172, 29)
        Me.Text壁端部2Z.Name = "Text壁端部2Z"
        Me.Text壁端部2Z.Size = New System.Drawing.Size(53, 19)
        Me.Text壁端部2Z.TabIndex = 111
        Me.Text壁端部2Z.Tag = "53"
        '
        'Text壁端部1Z
        '
        Me.Text壁端部1Z.Location = New System.Drawing.Point(172, 54)
        Me.Text壁端部1Z.Name = "Text壁端部1Z"
        Me.Text壁端部1Z.Size = New System.Drawing.Size(53, 19)
        Me.Text壁端部1Z.TabIndex = 110
        Me.Text壁端部1Z.Tag = "56"
        '
        'Text壁端部1Y
        '
        Me.Text壁端部1Y.Location = New System.Drawing.Point(113, 54)
        Me.Text壁端部1Y.Name = "Text壁端部1Y"
        Me.Text壁端部1Y.Size = New System.Drawing.Size(53, 19)
        Me.Text壁端部1Y.TabIndex = 109
        Me.Text壁端部1Y.Tag = "55"
        '
        'Text壁端部2Y
        '
        Me.Text壁端部2Y.Location = New System.Drawing.Point(113, 29)
        Me.Text壁端部2Y.Name = "Text壁端部2Y"
        Me.Text壁端部2Y.Size = New System.Drawing.Size(53, 19)
        Me.Text壁端部2Y.TabIndex = 108
        Me.Text壁端部2Y.Tag = "52"
        '
        'Text壁端部1X
        '
        Me.Text壁端部1X.Location = New System.Drawing.Point(54, 54)
        Me.Text壁端部1X.Name = "Text壁端部1X"
        Me.Text壁端部1X.Size = New System.Drawing.Size(53, 19)
        Me.Text壁端部1X.TabIndex = 107
        Me.Text壁端部1X.Tag = "54"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(177, 14)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(41, 12)
        Me.Label26.TabIndex = 106
        Me.Label26.Text = "Ｚ座標"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(118, 14)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(41, 12)
        Me.Label27.TabIndex = 105
        Me.Label27.Text = "Ｙ座標"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(59, 14)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(41, 12)
        Me.Label28.TabIndex = 104
        Me.Label28.Text = "Ｘ座標"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(11, 57)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(41, 12)
        Me.Label29.TabIndex = 103
        Me.Label29.Text = "端部１"
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(11, 32)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(41, 12)
        Me.Label36.TabIndex = 102
        Me.Label36.Text = "端部２"
        '
        'Text壁端部2X
        '
        Me.Text壁端部2X.Location = New System.Drawing.Point(54, 29)
        Me.Text壁端部2X.Name = "Text壁端部2X"
        Me.Text壁端部2X.Size = New System.Drawing.Size(53, 19)
        Me.Text壁端部2X.TabIndex = 101
        Me.Text壁端部2X.Tag = "51"
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Location = New System.Drawing.Point(26, 107)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(77, 12)
        Me.Label44.TabIndex = 45
        Me.Label44.Text = "構面ﾊﾟﾗﾒｰﾀID"
        '
        'Combo壁パラＩＤ
        '
        Me.Combo壁パラＩＤ.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo壁パラＩＤ.FormattingEnabled = True
        Me.Combo壁パラＩＤ.IntegralHeight = False
        Me.Combo壁パラＩＤ.Location = New System.Drawing.Point(80, 122)
        Me.Combo壁パラＩＤ.MaxDropDownItems = 10
        Me.Combo壁パラＩＤ.Name = "Combo壁パラＩＤ"
        Me.Combo壁パラＩＤ.Size = New System.Drawing.Size(406, 20)
        Me.Combo壁パラＩＤ.TabIndex = 8
        '
        'Group床仕様
        '
        Me.Group床仕様.BackColor = System.Drawing.SystemColors.Control
        Me.Group床仕様.Controls.Add(Me.Group傾斜構面)
        Me.Group床仕様.Controls.Add(Me.Check傾斜構面)
        Me.Group床仕様.Controls.Add(Me.Combo床仕様)
        Me.Group床仕様.Controls.Add(Me.Label55)
        Me.Group床仕様.Controls.Add(Me.Text床オフY)
        Me.Group床仕様.Controls.Add(Me.Text床オフX)
        Me.Group床仕様.Controls.Add(Me.List床仕様)
        Me.Group床仕様.Controls.Add(Me.Text床端部2Z)
        Me.Group床仕様.Controls.Add(Me.Text床端部1Z)
        Me.Group床仕様.Controls.Add(Me.Text床端部1Y)
        Me.Group床仕様.Controls.Add(Me.Text床端部2Y)
        Me.Group床仕様.Controls.Add(Me.Text床端部1X)
        Me.Group床仕様.Controls.Add(Me.Label42)
        Me.Group床仕様.Controls.Add(Me.Label45)
        Me.Group床仕様.Controls.Add(Me.Label46)
        Me.Group床仕様.Controls.Add(Me.Label50)
        Me.Group床仕様.Controls.Add(Me.Label51)
        Me.Group床仕様.Controls.Add(Me.Text床端部2X)
        Me.Group床仕様.Controls.Add(Me.Label52)
        Me.Group床仕様.Location = New System.Drawing.Point(355, 10)
        Me.Group床仕様.Name = "Group床仕様"
        Me.Group床仕様.Size = New System.Drawing.Size(700, 142)
        Me.Group床仕様.TabIndex = 105
        Me.Group床仕様.TabStop = False
        Me.Group床仕様.Text = "床仕様"
        Me.Group床仕様.Visible = False
        '
        'Group傾斜構面
        '
        Me.Group傾斜構面.Controls.Add(Me.Radio傾斜構面Y2)
        Me.Group傾斜構面.Controls.Add(Me.Radio傾斜構面X2)
        Me.Group傾斜構面.Controls.Add(Me.Radio傾斜構面Y1)
        Me.Group傾斜構面.Controls.Add(Me.Radio傾斜構面X1)
        Me.Group傾斜構面.Location = New System.Drawing.Point(310, 14)
        Me.Group傾斜構面.Name = "Group傾斜構面"
        Me.Group傾斜構面.Size = New System.Drawing.Size(162, 70)
        Me.Group傾斜構面.TabIndex = 117
        Me.Group傾斜構面.TabStop = False
        Me.Group傾斜構面.Text = "傾斜構面"
        Me.Group傾斜構面.Visible = False
        '
        'Check傾斜構面
        '
        Me.Check傾斜構面.Appearance = System.Windows.Forms.Appearance.Button
        Me.Check傾斜構面.AutoSize = True
        Me.Check傾斜構面.Location = New System.Drawing.Point(241, 28)
        Me.Check傾斜構面.Name = "Check傾斜構面"
        Me.Check傾斜構面.Size = New System.Drawing.Size(63, 22)
        Me.Check傾斜構面.TabIndex = 119
        Me.Check傾斜構面.Text = "傾斜構面"
        Me.Check傾斜構面.UseVisualStyleBackColor = True
        '
        'Combo床仕様
        '
        Me.Combo床仕様.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo床仕様.FormattingEnabled = True
        Me.Combo床仕様.IntegralHeight = False
        Me.Combo床仕様.Location = New System.Drawing.Point(11, 115)
        Me.Combo床仕様.MaxDropDownItems = 10
        Me.Combo床仕様.Name = "Combo床仕様"
        Me.Combo床仕様.Size = New System.Drawing.Size(683, 20)
        Me.Combo床仕様.TabIndex = 116
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.Location = New System.Drawing.Point(15, 82)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(41, 12)
        Me.Label55.TabIndex = 115
        Me.Label55.Text = "OffSet"
        '
        'Text床オフY
        '
        Me.Text床オフY.Location = New System.Drawing.Point(123, 79)
        Me.Text床オフY.Name = "Text床オフY"
        Me.Text床オフY.Size = New System.Drawing.Size(53, 19)
        Me.Text床オフY.TabIndex = 114
        Me.Text床オフY.Tag = "28"
        '
        'Text床オフX
        '
        Me.Text床オフX.Location = New System.Drawing.Point(64, 79)
        Me.Text床オフX.Name = "Text床オフX"
        Me.Text床オフX.Size = New System.Drawing.Size(53, 19)
        Me.Text床オフX.TabIndex = 113
        Me.Text床オフX.Tag = "27"
        '
        'List床仕様
        '
        Me.List床仕様.FormattingEnabled = True
        Me.List床仕様.HorizontalScrollbar = True
        Me.List床仕様.ItemHeight = 12
        Me.List床仕様.Location = New System.Drawing.Point(501, 12)
        Me.List床仕様.Name = "List床仕様"
        Me.List床仕様.Size = New System.Drawing.Size(330, 124)
        Me.List床仕様.TabIndex = 112
        Me.List床仕様.Visible = False
        '
        'Text床端部2Z
        '
        Me.Text床端部2Z.Location = New System.Drawing.Point(182, 29)
        Me.Text床端部2Z.Name = "Text床端部2Z"
        Me.Text床端部2Z.Size = New System.Drawing.Size(53, 19)
        Me.Text床端部2Z.TabIndex = 111
        Me.Text床端部2Z.Tag = "23"
        '
        'Text床端部1Z
        '
        Me.Text床端部1Z.Location = New System.Drawing.Point(182, 54)
        Me.Text床端部1Z.Name = "Text床端部1Z"
        Me.Text床端部1Z.Size = New System.Drawing.Size(53, 19)
        Me.Text床端部1Z.TabIndex = 110
        Me.Text床端部1Z.Tag = "26"
        '
        'Text床端部1Y
        '
        Me.Text床端部1Y.Location = New System.Drawing.Point(123, 54)
        Me.Text床端部1Y.Name = "Text床端部1Y"
        Me.Text床端部1Y.Size = New System.Drawing.Size(53, 19)
        Me.Text床端部1Y.TabIndex = 109
        Me.Text床端部1Y.Tag = "25"
        '
        'Text床端部2Y
        '
        Me.Text床端部2Y.Location = New System.Drawing.Point(123, 29)
        Me.Text床端部2Y.Name = "Text床端部2Y"
        Me.Text床端部2Y.Size = New System.Drawing.Size(53, 19)
        Me.Text床端部2Y.TabIndex = 108
        Me.Text床端部2Y.Tag = "22"
        '
        'Text床端部1X
        '
        Me.Text床端部1X.Location = New System.Drawing.Point(64, 54)
        Me.Text床端部1X.Name = "Text床端部1X"
        Me.Text床端部1X.Size = New System.Drawing.Size(53, 19)
        Me.Text床端部1X.TabIndex = 107
        Me.Text床端部1X.Tag = "24"
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Location = New System.Drawing.Point(187, 14)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(41, 12)
        Me.Label42.TabIndex = 106
        Me.Label42.Text = "Ｚ座標"
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Location = New System.Drawing.Point(128, 14)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(41, 12)
        Me.Label45.TabIndex = 105
        Me.Label45.Text = "Ｙ座標"
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Location = New System.Drawing.Point(69, 14)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(41, 12)
        Me.Label46.TabIndex = 104
        Me.Label46.Text = "Ｘ座標"
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.Location = New System.Drawing.Point(11, 57)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(53, 12)
        Me.Label50.TabIndex = 103
        Me.Label50.Text = "端部左下"
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.Location = New System.Drawing.Point(11, 32)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(53, 12)
        Me.Label51.TabIndex = 102
        Me.Label51.Text = "端部右上"
        '
        'Text床端部2X
        '
        Me.Text床端部2X.Location = New System.Drawing.Point(64, 29)
        Me.Text床端部2X.Name = "Text床端部2X"
        Me.Text床端部2X.Size = New System.Drawing.Size(53, 19)
        Me.Text床端部2X.TabIndex = 101
        Me.Text床端部2X.Tag = "21"
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.Location = New System.Drawing.Point(229, 100)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(77, 12)
        Me.Label52.TabIndex = 45
        Me.Label52.Text = "構面ﾊﾟﾗﾒｰﾀID"
        '
        'Button計算
        '
        Me.Button計算.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Button計算.Location = New System.Drawing.Point(287, 0)
        Me.Button計算.Name = "Button計算"
        Me.Button計算.Size = New System.Drawing.Size(62, 20)
        Me.Button計算.TabIndex = 110
        Me.Button計算.Tag = "2"
        Me.Button計算.Text = "数値計算"
        Me.Button計算.UseVisualStyleBackColor = False
        Me.Button計算.Visible = False
        '
        'Label壁呼称1
        '
        Me.Label壁呼称1.AutoSize = True
        Me.Label壁呼称1.Location = New System.Drawing.Point(40, 125)
        Me.Label壁呼称1.Name = "Label壁呼称1"
        Me.Label壁呼称1.Size = New System.Drawing.Size(29, 12)
        Me.Label壁呼称1.TabIndex = 121
        Me.Label壁呼称1.Text = "壁１"
        '
        'Label壁呼称2
        '
        Me.Label壁呼称2.AutoSize = True
        Me.Label壁呼称2.Location = New System.Drawing.Point(40, 149)
        Me.Label壁呼称2.Name = "Label壁呼称2"
        Me.Label壁呼称2.Size = New System.Drawing.Size(29, 12)
        Me.Label壁呼称2.TabIndex = 122
        Me.Label壁呼称2.Text = "壁２"
        '
        'Label壁呼称3
        '
        Me.Label壁呼称3.AutoSize = True
        Me.Label壁呼称3.Location = New System.Drawing.Point(40, 173)
        Me.Label壁呼称3.Name = "Label壁呼称3"
        Me.Label壁呼称3.Size = New System.Drawing.Size(29, 12)
        Me.Label壁呼称3.TabIndex = 123
        Me.Label壁呼称3.Text = "壁３"
        '
        'zokuseihensyu
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(980, 478)
        Me.Controls.Add(Me.Button計算)
        Me.Controls.Add(Me.Button終了)
        Me.Controls.Add(Me.Button設定)
        Me.Controls.Add(Me.Group壁仕様)
        Me.Controls.Add(Me.Group有開口壁仕様)
        Me.Controls.Add(Me.Group筋かい仕様)
        Me.Controls.Add(Me.Group柱仕様)
        Me.Controls.Add(Me.Group基準座標)
        Me.Controls.Add(Me.Group大きさ)
        Me.Controls.Add(Me.Group基準点)
        Me.Controls.Add(Me.Group床仕様)
        Me.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ForeColor = System.Drawing.Color.Black
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "zokuseihensyu"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.Text = "　属性編集"
        Me.Group基準点.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Group大きさ.ResumeLayout(False)
        Me.Group大きさ.PerformLayout()
        Me.Group基準座標.ResumeLayout(False)
        Me.Group基準座標.PerformLayout()
        Me.Group柱仕様.ResumeLayout(False)
        Me.Group柱仕様.PerformLayout()
        Me.Group登り梁.ResumeLayout(False)
        Me.Group筋かい仕様.ResumeLayout(False)
        Me.Group筋かい仕様.PerformLayout()
        Me.Group有開口壁仕様.ResumeLayout(False)
        Me.Group有開口壁仕様.PerformLayout()
        Me.Group建具サブ2.ResumeLayout(False)
        Me.Group建具サブ2.PerformLayout()
        Me.Group建具サブ.ResumeLayout(False)
        Me.Group建具サブ.PerformLayout()
        Me.GroupBox21.ResumeLayout(False)
        Me.GroupBox21.PerformLayout()
        Me.Group建具メイン.ResumeLayout(False)
        Me.Group建具メイン.PerformLayout()
        Me.Group壁仕様.ResumeLayout(False)
        Me.Group壁仕様.PerformLayout()
        Me.Group壁サブ2.ResumeLayout(False)
        Me.Group壁サブ.ResumeLayout(False)
        Me.Group壁メイン.ResumeLayout(False)
        Me.Group床仕様.ResumeLayout(False)
        Me.Group床仕様.PerformLayout()
        Me.Group傾斜構面.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
