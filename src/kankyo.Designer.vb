<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class kankyo
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPageグリッド = New System.Windows.Forms.TabPage()
        Me.TabPage画面表示 = New System.Windows.Forms.TabPage()
        Me.TabPage入力保存 = New System.Windows.Forms.TabPage()
        Me.CheckBoxグリッド表示 = New System.Windows.Forms.CheckBox()
        Me.GroupBoxグリッド色 = New System.Windows.Forms.GroupBox()
        Me.Radioグリッド色０ = New System.Windows.Forms.RadioButton()
        Me.Radioグリッド色１ = New System.Windows.Forms.RadioButton()
        Me.Radioグリッド色２ = New System.Windows.Forms.RadioButton()
        Me.Radioグリッド色３ = New System.Windows.Forms.RadioButton()
        Me.CheckBox実線濃く = New System.Windows.Forms.CheckBox()
        Me.Label柱間寸法 = New System.Windows.Forms.Label()
        Me.Text柱間寸法 = New System.Windows.Forms.TextBox()
        Me.Label柱間寸法単位 = New System.Windows.Forms.Label()
        Me.Label表示範囲 = New System.Windows.Forms.Label()
        Me.Text表示範囲 = New System.Windows.Forms.TextBox()
        Me.Label表示範囲単位 = New System.Windows.Forms.Label()
        Me.Label標準倍率 = New System.Windows.Forms.Label()
        Me.Text標準倍率 = New System.Windows.Forms.TextBox()
        Me.Label標準倍率単位 = New System.Windows.Forms.Label()
        Me.Labelスケール表示 = New System.Windows.Forms.Label()
        Me.Comboスケール表示 = New System.Windows.Forms.ComboBox()
        Me.Labelスケール表示説明 = New System.Windows.Forms.Label()
        Me.GroupBox壁倍率文字 = New System.Windows.Forms.GroupBox()
        Me.CheckBox斜め壁文字 = New System.Windows.Forms.CheckBox()
        Me.CheckBoxＹ壁文字 = New System.Windows.Forms.CheckBox()
        Me.GroupBox画面表示 = New System.Windows.Forms.GroupBox()
        Me.Radio画面100 = New System.Windows.Forms.RadioButton()
        Me.Radio画面125 = New System.Windows.Forms.RadioButton()
        Me.Radio画面150 = New System.Windows.Forms.RadioButton()
        Me.Radio画面175 = New System.Windows.Forms.RadioButton()
        Me.Radio画面200 = New System.Windows.Forms.RadioButton()
        Me.Label画面表示説明 = New System.Windows.Forms.Label()
        Me.Labelピック半径 = New System.Windows.Forms.Label()
        Me.Textピック半径 = New System.Windows.Forms.TextBox()
        Me.Labelピック半径単位 = New System.Windows.Forms.Label()
        Me.Label作図誤差 = New System.Windows.Forms.Label()
        Me.Text作図誤差 = New System.Windows.Forms.TextBox()
        Me.Label作図誤差単位 = New System.Windows.Forms.Label()
        Me.GroupBox移動方向 = New System.Windows.Forms.GroupBox()
        Me.Radio移動方向表示範囲 = New System.Windows.Forms.RadioButton()
        Me.Radio移動方向図面 = New System.Windows.Forms.RadioButton()
        Me.GroupBox保存 = New System.Windows.Forms.GroupBox()
        Me.CheckBox直接保存 = New System.Windows.Forms.CheckBox()
        Me.CheckBox環境設定削除 = New System.Windows.Forms.CheckBox()
        Me.ButtonＯＫ = New System.Windows.Forms.Button()
        Me.Buttonキャンセル = New System.Windows.Forms.Button()
        Me.TabControl1.SuspendLayout()
        Me.TabPageグリッド.SuspendLayout()
        Me.TabPage画面表示.SuspendLayout()
        Me.TabPage入力保存.SuspendLayout()
        Me.GroupBoxグリッド色.SuspendLayout()
        Me.GroupBox壁倍率文字.SuspendLayout()
        Me.GroupBox画面表示.SuspendLayout()
        Me.GroupBox移動方向.SuspendLayout()
        Me.GroupBox保存.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPageグリッド)
        Me.TabControl1.Controls.Add(Me.TabPage画面表示)
        Me.TabControl1.Controls.Add(Me.TabPage入力保存)
        Me.TabControl1.Location = New System.Drawing.Point(6, 6)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.Size = New System.Drawing.Size(418, 336)
        Me.TabControl1.TabIndex = 0
        '
        'TabPageグリッド
        '
        Me.TabPageグリッド.Controls.Add(Me.CheckBoxグリッド表示)
        Me.TabPageグリッド.Controls.Add(Me.GroupBoxグリッド色)
        Me.TabPageグリッド.Controls.Add(Me.Label柱間寸法)
        Me.TabPageグリッド.Controls.Add(Me.Text柱間寸法)
        Me.TabPageグリッド.Controls.Add(Me.Label柱間寸法単位)
        Me.TabPageグリッド.Controls.Add(Me.Label表示範囲)
        Me.TabPageグリッド.Controls.Add(Me.Text表示範囲)
        Me.TabPageグリッド.Controls.Add(Me.Label表示範囲単位)
        Me.TabPageグリッド.Controls.Add(Me.Label標準倍率)
        Me.TabPageグリッド.Controls.Add(Me.Text標準倍率)
        Me.TabPageグリッド.Controls.Add(Me.Label標準倍率単位)
        Me.TabPageグリッド.Controls.Add(Me.Labelスケール表示)
        Me.TabPageグリッド.Controls.Add(Me.Comboスケール表示)
        Me.TabPageグリッド.Controls.Add(Me.Labelスケール表示説明)
        Me.TabPageグリッド.Controls.Add(Me.GroupBox壁倍率文字)
        Me.TabPageグリッド.Location = New System.Drawing.Point(4, 22)
        Me.TabPageグリッド.Name = "TabPageグリッド"
        Me.TabPageグリッド.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageグリッド.Size = New System.Drawing.Size(410, 310)
        Me.TabPageグリッド.TabIndex = 1
        Me.TabPageグリッド.Text = "グリッド・図面"
        Me.TabPageグリッド.UseVisualStyleBackColor = True
        '
        'TabPage画面表示
        '
        Me.TabPage画面表示.Controls.Add(Me.GroupBox画面表示)
        Me.TabPage画面表示.Controls.Add(Me.Label画面表示説明)
        Me.TabPage画面表示.Location = New System.Drawing.Point(4, 22)
        Me.TabPage画面表示.Name = "TabPage画面表示"
        Me.TabPage画面表示.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage画面表示.Size = New System.Drawing.Size(410, 310)
        Me.TabPage画面表示.TabIndex = 2
        Me.TabPage画面表示.Text = "Windows画面表示"
        Me.TabPage画面表示.UseVisualStyleBackColor = True
        '
        'TabPage入力保存
        '
        Me.TabPage入力保存.Controls.Add(Me.Labelピック半径)
        Me.TabPage入力保存.Controls.Add(Me.Textピック半径)
        Me.TabPage入力保存.Controls.Add(Me.Labelピック半径単位)
        Me.TabPage入力保存.Controls.Add(Me.Label作図誤差)
        Me.TabPage入力保存.Controls.Add(Me.Text作図誤差)
        Me.TabPage入力保存.Controls.Add(Me.Label作図誤差単位)
        Me.TabPage入力保存.Controls.Add(Me.GroupBox移動方向)
        Me.TabPage入力保存.Controls.Add(Me.GroupBox保存)
        Me.TabPage入力保存.Location = New System.Drawing.Point(4, 22)
        Me.TabPage入力保存.Name = "TabPage入力保存"
        Me.TabPage入力保存.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage入力保存.Size = New System.Drawing.Size(410, 310)
        Me.TabPage入力保存.TabIndex = 3
        Me.TabPage入力保存.Text = "入力・保存"
        Me.TabPage入力保存.UseVisualStyleBackColor = True
        '
        'CheckBoxグリッド表示
        '
        Me.CheckBoxグリッド表示.AutoSize = True
        Me.CheckBoxグリッド表示.Location = New System.Drawing.Point(15, 12)
        Me.CheckBoxグリッド表示.Name = "CheckBoxグリッド表示"
        Me.CheckBoxグリッド表示.Size = New System.Drawing.Size(126, 16)
        Me.CheckBoxグリッド表示.TabIndex = 4
        Me.CheckBoxグリッド表示.Text = "グリッドを表示する"
        Me.CheckBoxグリッド表示.UseVisualStyleBackColor = True
        '
        'GroupBoxグリッド色
        '
        Me.GroupBoxグリッド色.Controls.Add(Me.Radioグリッド色０)
        Me.GroupBoxグリッド色.Controls.Add(Me.Radioグリッド色１)
        Me.GroupBoxグリッド色.Controls.Add(Me.Radioグリッド色２)
        Me.GroupBoxグリッド色.Controls.Add(Me.Radioグリッド色３)
        Me.GroupBoxグリッド色.Controls.Add(Me.CheckBox実線濃く)
        Me.GroupBoxグリッド色.Location = New System.Drawing.Point(12, 36)
        Me.GroupBoxグリッド色.Name = "GroupBoxグリッド色"
        Me.GroupBoxグリッド色.Size = New System.Drawing.Size(385, 70)
        Me.GroupBoxグリッド色.TabIndex = 5
        Me.GroupBoxグリッド色.TabStop = False
        Me.GroupBoxグリッド色.Text = "グリッドの色"
        '
        'Radioグリッド色０
        '
        Me.Radioグリッド色０.AutoSize = True
        Me.Radioグリッド色０.Location = New System.Drawing.Point(12, 20)
        Me.Radioグリッド色０.Name = "Radioグリッド色０"
        Me.Radioグリッド色０.Size = New System.Drawing.Size(70, 16)
        Me.Radioグリッド色０.TabIndex = 6
        Me.Radioグリッド色０.Tag = "0"
        Me.Radioグリッド色０.Text = "薄　い"
        Me.Radioグリッド色０.UseVisualStyleBackColor = True
        '
        'Radioグリッド色１
        '
        Me.Radioグリッド色１.AutoSize = True
        Me.Radioグリッド色１.Location = New System.Drawing.Point(100, 20)
        Me.Radioグリッド色１.Name = "Radioグリッド色１"
        Me.Radioグリッド色１.Size = New System.Drawing.Size(70, 16)
        Me.Radioグリッド色１.TabIndex = 7
        Me.Radioグリッド色１.Tag = "1"
        Me.Radioグリッド色１.Text = "やや薄い"
        Me.Radioグリッド色１.UseVisualStyleBackColor = True
        '
        'Radioグリッド色２
        '
        Me.Radioグリッド色２.AutoSize = True
        Me.Radioグリッド色２.Location = New System.Drawing.Point(200, 20)
        Me.Radioグリッド色２.Name = "Radioグリッド色２"
        Me.Radioグリッド色２.Size = New System.Drawing.Size(70, 16)
        Me.Radioグリッド色２.TabIndex = 8
        Me.Radioグリッド色２.Tag = "2"
        Me.Radioグリッド色２.Text = "やや濃い"
        Me.Radioグリッド色２.UseVisualStyleBackColor = True
        '
        'Radioグリッド色３
        '
        Me.Radioグリッド色３.AutoSize = True
        Me.Radioグリッド色３.Location = New System.Drawing.Point(300, 20)
        Me.Radioグリッド色３.Name = "Radioグリッド色３"
        Me.Radioグリッド色３.Size = New System.Drawing.Size(70, 16)
        Me.Radioグリッド色３.TabIndex = 9
        Me.Radioグリッド色３.Tag = "3"
        Me.Radioグリッド色３.Text = "濃　い"
        Me.Radioグリッド色３.UseVisualStyleBackColor = True
        '
        'CheckBox実線濃く
        '
        Me.CheckBox実線濃く.AutoSize = True
        Me.CheckBox実線濃く.Location = New System.Drawing.Point(12, 45)
        Me.CheckBox実線濃く.Name = "CheckBox実線濃く"
        Me.CheckBox実線濃く.Size = New System.Drawing.Size(240, 16)
        Me.CheckBox実線濃く.TabIndex = 10
        Me.CheckBox実線濃く.Text = "実線のグリッドを一段濃く表示する"
        Me.CheckBox実線濃く.UseVisualStyleBackColor = True
        '
        'Label柱間寸法
        '
        Me.Label柱間寸法.AutoSize = True
        Me.Label柱間寸法.Location = New System.Drawing.Point(15, 121)
        Me.Label柱間寸法.Name = "Label柱間寸法"
        Me.Label柱間寸法.Size = New System.Drawing.Size(100, 12)
        Me.Label柱間寸法.TabIndex = 11
        Me.Label柱間寸法.Text = "標準柱間寸法"
        '
        'Text柱間寸法
        '
        Me.Text柱間寸法.Location = New System.Drawing.Point(130, 118)
        Me.Text柱間寸法.Name = "Text柱間寸法"
        Me.Text柱間寸法.Size = New System.Drawing.Size(70, 19)
        Me.Text柱間寸法.TabIndex = 12
        Me.Text柱間寸法.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label柱間寸法単位
        '
        Me.Label柱間寸法単位.AutoSize = True
        Me.Label柱間寸法単位.Location = New System.Drawing.Point(206, 121)
        Me.Label柱間寸法単位.Name = "Label柱間寸法単位"
        Me.Label柱間寸法単位.Size = New System.Drawing.Size(180, 12)
        Me.Label柱間寸法単位.TabIndex = 13
        Me.Label柱間寸法単位.Text = "mm（1200以下）"
        '
        'Label表示範囲
        '
        Me.Label表示範囲.AutoSize = True
        Me.Label表示範囲.Location = New System.Drawing.Point(15, 146)
        Me.Label表示範囲.Name = "Label表示範囲"
        Me.Label表示範囲.Size = New System.Drawing.Size(100, 12)
        Me.Label表示範囲.TabIndex = 14
        Me.Label表示範囲.Text = "表示範囲　　±"
        '
        'Text表示範囲
        '
        Me.Text表示範囲.Location = New System.Drawing.Point(130, 143)
        Me.Text表示範囲.Name = "Text表示範囲"
        Me.Text表示範囲.Size = New System.Drawing.Size(70, 19)
        Me.Text表示範囲.TabIndex = 15
        Me.Text表示範囲.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label表示範囲単位
        '
        Me.Label表示範囲単位.AutoSize = True
        Me.Label表示範囲単位.Location = New System.Drawing.Point(206, 146)
        Me.Label表示範囲単位.Name = "Label表示範囲単位"
        Me.Label表示範囲単位.Size = New System.Drawing.Size(180, 12)
        Me.Label表示範囲単位.TabIndex = 16
        Me.Label表示範囲単位.Text = "mm"
        '
        'Label標準倍率
        '
        Me.Label標準倍率.AutoSize = True
        Me.Label標準倍率.Location = New System.Drawing.Point(15, 171)
        Me.Label標準倍率.Name = "Label標準倍率"
        Me.Label標準倍率.Size = New System.Drawing.Size(100, 12)
        Me.Label標準倍率.TabIndex = 17
        Me.Label標準倍率.Text = "標準倍率"
        '
        'Text標準倍率
        '
        Me.Text標準倍率.Location = New System.Drawing.Point(130, 168)
        Me.Text標準倍率.Name = "Text標準倍率"
        Me.Text標準倍率.Size = New System.Drawing.Size(70, 19)
        Me.Text標準倍率.TabIndex = 18
        Me.Text標準倍率.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label標準倍率単位
        '
        Me.Label標準倍率単位.AutoSize = True
        Me.Label標準倍率単位.Location = New System.Drawing.Point(206, 171)
        Me.Label標準倍率単位.Name = "Label標準倍率単位"
        Me.Label標準倍率単位.Size = New System.Drawing.Size(180, 12)
        Me.Label標準倍率単位.TabIndex = 19
        Me.Label標準倍率単位.Text = "（標準表示・Homeキーの倍率）"
        '
        'Labelスケール表示
        '
        Me.Labelスケール表示.AutoSize = True
        Me.Labelスケール表示.Location = New System.Drawing.Point(15, 197)
        Me.Labelスケール表示.Name = "Labelスケール表示"
        Me.Labelスケール表示.Size = New System.Drawing.Size(100, 12)
        Me.Labelスケール表示.TabIndex = 20
        Me.Labelスケール表示.Text = "スケール表示"
        '
        'Comboスケール表示
        '
        Me.Comboスケール表示.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Comboスケール表示.FormattingEnabled = True
        Me.Comboスケール表示.Items.AddRange(New Object() {"0", "1", "2", "3", "4"})
        Me.Comboスケール表示.Location = New System.Drawing.Point(130, 193)
        Me.Comboスケール表示.Name = "Comboスケール表示"
        Me.Comboスケール表示.Size = New System.Drawing.Size(70, 20)
        Me.Comboスケール表示.TabIndex = 21
        '
        'Labelスケール表示説明
        '
        Me.Labelスケール表示説明.AutoSize = True
        Me.Labelスケール表示説明.Location = New System.Drawing.Point(206, 197)
        Me.Labelスケール表示説明.Name = "Labelスケール表示説明"
        Me.Labelスケール表示説明.Size = New System.Drawing.Size(180, 12)
        Me.Labelスケール表示説明.TabIndex = 22
        Me.Labelスケール表示説明.Text = "（大きいほど、拡大時も表示）"
        '
        'GroupBox壁倍率文字
        '
        Me.GroupBox壁倍率文字.Controls.Add(Me.CheckBox斜め壁文字)
        Me.GroupBox壁倍率文字.Controls.Add(Me.CheckBoxＹ壁文字)
        Me.GroupBox壁倍率文字.Location = New System.Drawing.Point(12, 220)
        Me.GroupBox壁倍率文字.Name = "GroupBox壁倍率文字"
        Me.GroupBox壁倍率文字.Size = New System.Drawing.Size(385, 70)
        Me.GroupBox壁倍率文字.TabIndex = 23
        Me.GroupBox壁倍率文字.TabStop = False
        Me.GroupBox壁倍率文字.Text = "壁倍率文字の方向"
        '
        'CheckBox斜め壁文字
        '
        Me.CheckBox斜め壁文字.AutoSize = True
        Me.CheckBox斜め壁文字.Location = New System.Drawing.Point(12, 20)
        Me.CheckBox斜め壁文字.Name = "CheckBox斜め壁文字"
        Me.CheckBox斜め壁文字.Size = New System.Drawing.Size(240, 16)
        Me.CheckBox斜め壁文字.TabIndex = 24
        Me.CheckBox斜め壁文字.Text = "斜めの壁：壁の方向に沿って表示する"
        Me.CheckBox斜め壁文字.UseVisualStyleBackColor = True
        '
        'CheckBoxＹ壁文字
        '
        Me.CheckBoxＹ壁文字.AutoSize = True
        Me.CheckBoxＹ壁文字.Location = New System.Drawing.Point(12, 44)
        Me.CheckBoxＹ壁文字.Name = "CheckBoxＹ壁文字"
        Me.CheckBoxＹ壁文字.Size = New System.Drawing.Size(240, 16)
        Me.CheckBoxＹ壁文字.TabIndex = 25
        Me.CheckBoxＹ壁文字.Text = "Ｙ方向の壁：壁の方向に沿って表示する"
        Me.CheckBoxＹ壁文字.UseVisualStyleBackColor = True
        '
        'GroupBox画面表示
        '
        Me.GroupBox画面表示.Controls.Add(Me.Radio画面100)
        Me.GroupBox画面表示.Controls.Add(Me.Radio画面125)
        Me.GroupBox画面表示.Controls.Add(Me.Radio画面150)
        Me.GroupBox画面表示.Controls.Add(Me.Radio画面175)
        Me.GroupBox画面表示.Controls.Add(Me.Radio画面200)
        Me.GroupBox画面表示.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox画面表示.Name = "GroupBox画面表示"
        Me.GroupBox画面表示.Size = New System.Drawing.Size(385, 50)
        Me.GroupBox画面表示.TabIndex = 26
        Me.GroupBox画面表示.TabStop = False
        Me.GroupBox画面表示.Text = "Windows画面表示"
        '
        'Radio画面100
        '
        Me.Radio画面100.AutoSize = True
        Me.Radio画面100.Location = New System.Drawing.Point(12, 20)
        Me.Radio画面100.Name = "Radio画面100"
        Me.Radio画面100.Size = New System.Drawing.Size(60, 16)
        Me.Radio画面100.TabIndex = 27
        Me.Radio画面100.Tag = "1"
        Me.Radio画面100.Text = "100%"
        Me.Radio画面100.UseVisualStyleBackColor = True
        '
        'Radio画面125
        '
        Me.Radio画面125.AutoSize = True
        Me.Radio画面125.Location = New System.Drawing.Point(85, 20)
        Me.Radio画面125.Name = "Radio画面125"
        Me.Radio画面125.Size = New System.Drawing.Size(60, 16)
        Me.Radio画面125.TabIndex = 28
        Me.Radio画面125.Tag = "2"
        Me.Radio画面125.Text = "125%"
        Me.Radio画面125.UseVisualStyleBackColor = True
        '
        'Radio画面150
        '
        Me.Radio画面150.AutoSize = True
        Me.Radio画面150.Location = New System.Drawing.Point(158, 20)
        Me.Radio画面150.Name = "Radio画面150"
        Me.Radio画面150.Size = New System.Drawing.Size(60, 16)
        Me.Radio画面150.TabIndex = 29
        Me.Radio画面150.Tag = "3"
        Me.Radio画面150.Text = "150%"
        Me.Radio画面150.UseVisualStyleBackColor = True
        '
        'Radio画面175
        '
        Me.Radio画面175.AutoSize = True
        Me.Radio画面175.Location = New System.Drawing.Point(231, 20)
        Me.Radio画面175.Name = "Radio画面175"
        Me.Radio画面175.Size = New System.Drawing.Size(60, 16)
        Me.Radio画面175.TabIndex = 30
        Me.Radio画面175.Tag = "4"
        Me.Radio画面175.Text = "175%"
        Me.Radio画面175.UseVisualStyleBackColor = True
        '
        'Radio画面200
        '
        Me.Radio画面200.AutoSize = True
        Me.Radio画面200.Location = New System.Drawing.Point(304, 20)
        Me.Radio画面200.Name = "Radio画面200"
        Me.Radio画面200.Size = New System.Drawing.Size(60, 16)
        Me.Radio画面200.TabIndex = 31
        Me.Radio画面200.Tag = "5"
        Me.Radio画面200.Text = "200%"
        Me.Radio画面200.UseVisualStyleBackColor = True
        '
        'Label画面表示説明
        '
        Me.Label画面表示説明.Location = New System.Drawing.Point(15, 75)
        Me.Label画面表示説明.Name = "Label画面表示説明"
        Me.Label画面表示説明.Size = New System.Drawing.Size(385, 90)
        Me.Label画面表示説明.TabIndex = 32
        Me.Label画面表示説明.Text = "Windowsで画面表示を、125%以上に設定している場合、" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "床・壁等の入力で、マウスの指示が予定外に表示されます。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Windowsの画面表示と同じ値にすると、" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "予定の位置に表示されます。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "ディスプレイの種類により、この補正ができない場合もあります。"
        '
        'Labelピック半径
        '
        Me.Labelピック半径.AutoSize = True
        Me.Labelピック半径.Location = New System.Drawing.Point(15, 18)
        Me.Labelピック半径.Name = "Labelピック半径"
        Me.Labelピック半径.Size = New System.Drawing.Size(100, 12)
        Me.Labelピック半径.TabIndex = 33
        Me.Labelピック半径.Text = "ピック半径"
        '
        'Textピック半径
        '
        Me.Textピック半径.Location = New System.Drawing.Point(130, 15)
        Me.Textピック半径.Name = "Textピック半径"
        Me.Textピック半径.Size = New System.Drawing.Size(70, 19)
        Me.Textピック半径.TabIndex = 34
        Me.Textピック半径.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Labelピック半径単位
        '
        Me.Labelピック半径単位.AutoSize = True
        Me.Labelピック半径単位.Location = New System.Drawing.Point(206, 18)
        Me.Labelピック半径単位.Name = "Labelピック半径単位"
        Me.Labelピック半径単位.Size = New System.Drawing.Size(20, 12)
        Me.Labelピック半径単位.TabIndex = 35
        Me.Labelピック半径単位.Text = "mm"
        '
        'Label作図誤差
        '
        Me.Label作図誤差.AutoSize = True
        Me.Label作図誤差.Location = New System.Drawing.Point(15, 43)
        Me.Label作図誤差.Name = "Label作図誤差"
        Me.Label作図誤差.Size = New System.Drawing.Size(100, 12)
        Me.Label作図誤差.TabIndex = 36
        Me.Label作図誤差.Text = "作図誤差"
        '
        'Text作図誤差
        '
        Me.Text作図誤差.Location = New System.Drawing.Point(130, 40)
        Me.Text作図誤差.Name = "Text作図誤差"
        Me.Text作図誤差.Size = New System.Drawing.Size(70, 19)
        Me.Text作図誤差.TabIndex = 37
        Me.Text作図誤差.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label作図誤差単位
        '
        Me.Label作図誤差単位.AutoSize = True
        Me.Label作図誤差単位.Location = New System.Drawing.Point(206, 43)
        Me.Label作図誤差単位.Name = "Label作図誤差単位"
        Me.Label作図誤差単位.Size = New System.Drawing.Size(20, 12)
        Me.Label作図誤差単位.TabIndex = 38
        Me.Label作図誤差単位.Text = "mm"
        '
        'GroupBox移動方向
        '
        Me.GroupBox移動方向.Controls.Add(Me.Radio移動方向表示範囲)
        Me.GroupBox移動方向.Controls.Add(Me.Radio移動方向図面)
        Me.GroupBox移動方向.Location = New System.Drawing.Point(12, 70)
        Me.GroupBox移動方向.Name = "GroupBox移動方向"
        Me.GroupBox移動方向.Size = New System.Drawing.Size(385, 70)
        Me.GroupBox移動方向.TabIndex = 39
        Me.GroupBox移動方向.TabStop = False
        Me.GroupBox移動方向.Text = "矢印キー・移動ボタンの方向"
        '
        'Radio移動方向表示範囲
        '
        Me.Radio移動方向表示範囲.AutoSize = True
        Me.Radio移動方向表示範囲.Location = New System.Drawing.Point(12, 20)
        Me.Radio移動方向表示範囲.Name = "Radio移動方向表示範囲"
        Me.Radio移動方向表示範囲.Size = New System.Drawing.Size(240, 16)
        Me.Radio移動方向表示範囲.TabIndex = 40
        Me.Radio移動方向表示範囲.Text = "表示範囲が矢印の方向へ移動する"
        Me.Radio移動方向表示範囲.UseVisualStyleBackColor = True
        '
        'Radio移動方向図面
        '
        Me.Radio移動方向図面.AutoSize = True
        Me.Radio移動方向図面.Location = New System.Drawing.Point(12, 44)
        Me.Radio移動方向図面.Name = "Radio移動方向図面"
        Me.Radio移動方向図面.Size = New System.Drawing.Size(240, 16)
        Me.Radio移動方向図面.TabIndex = 41
        Me.Radio移動方向図面.Text = "図面が矢印の方向へ移動する"
        Me.Radio移動方向図面.UseVisualStyleBackColor = True
        '
        'GroupBox保存
        '
        Me.GroupBox保存.Controls.Add(Me.CheckBox直接保存)
        Me.GroupBox保存.Controls.Add(Me.CheckBox環境設定削除)
        Me.GroupBox保存.Location = New System.Drawing.Point(12, 150)
        Me.GroupBox保存.Name = "GroupBox保存"
        Me.GroupBox保存.Size = New System.Drawing.Size(385, 70)
        Me.GroupBox保存.TabIndex = 42
        Me.GroupBox保存.TabStop = False
        Me.GroupBox保存.Text = "保　存"
        '
        'CheckBox直接保存
        '
        Me.CheckBox直接保存.AutoSize = True
        Me.CheckBox直接保存.Location = New System.Drawing.Point(12, 20)
        Me.CheckBox直接保存.Name = "CheckBox直接保存"
        Me.CheckBox直接保存.Size = New System.Drawing.Size(300, 16)
        Me.CheckBox直接保存.TabIndex = 43
        Me.CheckBox直接保存.Text = "Templatesフォルダを経由せず、直接保存する"
        Me.CheckBox直接保存.UseVisualStyleBackColor = True
        '
        'CheckBox環境設定削除
        '
        Me.CheckBox環境設定削除.AutoSize = True
        Me.CheckBox環境設定削除.Location = New System.Drawing.Point(12, 44)
        Me.CheckBox環境設定削除.Name = "CheckBox環境設定削除"
        Me.CheckBox環境設定削除.Size = New System.Drawing.Size(300, 16)
        Me.CheckBox環境設定削除.TabIndex = 44
        Me.CheckBox環境設定削除.Text = "環境設定の保存時、旧ファイルを System.IO で削除する"
        Me.CheckBox環境設定削除.UseVisualStyleBackColor = True
        '
        'ButtonＯＫ
        '
        Me.ButtonＯＫ.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ButtonＯＫ.Location = New System.Drawing.Point(250, 350)
        Me.ButtonＯＫ.Name = "ButtonＯＫ"
        Me.ButtonＯＫ.Size = New System.Drawing.Size(77, 22)
        Me.ButtonＯＫ.TabIndex = 45
        Me.ButtonＯＫ.Tag = "0"
        Me.ButtonＯＫ.Text = "Ｏ　Ｋ"
        Me.ButtonＯＫ.UseVisualStyleBackColor = True
        '
        'Buttonキャンセル
        '
        Me.Buttonキャンセル.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Buttonキャンセル.Location = New System.Drawing.Point(340, 350)
        Me.Buttonキャンセル.Name = "Buttonキャンセル"
        Me.Buttonキャンセル.Size = New System.Drawing.Size(77, 22)
        Me.Buttonキャンセル.TabIndex = 46
        Me.Buttonキャンセル.Tag = "1"
        Me.Buttonキャンセル.Text = "キャンセル"
        Me.Buttonキャンセル.UseVisualStyleBackColor = True
        '
        'kankyo
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(430, 380)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.ButtonＯＫ)
        Me.Controls.Add(Me.Buttonキャンセル)
        Me.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "kankyo"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.Text = "　環境設定"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPageグリッド.ResumeLayout(False)
        Me.TabPageグリッド.PerformLayout()
        Me.TabPage画面表示.ResumeLayout(False)
        Me.TabPage画面表示.PerformLayout()
        Me.TabPage入力保存.ResumeLayout(False)
        Me.TabPage入力保存.PerformLayout()
        Me.GroupBoxグリッド色.ResumeLayout(False)
        Me.GroupBoxグリッド色.PerformLayout()
        Me.GroupBox壁倍率文字.ResumeLayout(False)
        Me.GroupBox壁倍率文字.PerformLayout()
        Me.GroupBox画面表示.ResumeLayout(False)
        Me.GroupBox画面表示.PerformLayout()
        Me.GroupBox移動方向.ResumeLayout(False)
        Me.GroupBox移動方向.PerformLayout()
        Me.GroupBox保存.ResumeLayout(False)
        Me.GroupBox保存.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPageグリッド As System.Windows.Forms.TabPage
    Friend WithEvents TabPage画面表示 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage入力保存 As System.Windows.Forms.TabPage
    Friend WithEvents CheckBoxグリッド表示 As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBoxグリッド色 As System.Windows.Forms.GroupBox
    Friend WithEvents Radioグリッド色０ As System.Windows.Forms.RadioButton
    Friend WithEvents Radioグリッド色１ As System.Windows.Forms.RadioButton
    Friend WithEvents Radioグリッド色２ As System.Windows.Forms.RadioButton
    Friend WithEvents Radioグリッド色３ As System.Windows.Forms.RadioButton
    Friend WithEvents CheckBox実線濃く As System.Windows.Forms.CheckBox
    Friend WithEvents Label柱間寸法 As System.Windows.Forms.Label
    Friend WithEvents Text柱間寸法 As System.Windows.Forms.TextBox
    Friend WithEvents Label柱間寸法単位 As System.Windows.Forms.Label
    Friend WithEvents Label表示範囲 As System.Windows.Forms.Label
    Friend WithEvents Text表示範囲 As System.Windows.Forms.TextBox
    Friend WithEvents Label表示範囲単位 As System.Windows.Forms.Label
    Friend WithEvents Label標準倍率 As System.Windows.Forms.Label
    Friend WithEvents Text標準倍率 As System.Windows.Forms.TextBox
    Friend WithEvents Label標準倍率単位 As System.Windows.Forms.Label
    Friend WithEvents Labelスケール表示 As System.Windows.Forms.Label
    Friend WithEvents Comboスケール表示 As System.Windows.Forms.ComboBox
    Friend WithEvents Labelスケール表示説明 As System.Windows.Forms.Label
    Friend WithEvents GroupBox壁倍率文字 As System.Windows.Forms.GroupBox
    Friend WithEvents CheckBox斜め壁文字 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxＹ壁文字 As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox画面表示 As System.Windows.Forms.GroupBox
    Friend WithEvents Radio画面100 As System.Windows.Forms.RadioButton
    Friend WithEvents Radio画面125 As System.Windows.Forms.RadioButton
    Friend WithEvents Radio画面150 As System.Windows.Forms.RadioButton
    Friend WithEvents Radio画面175 As System.Windows.Forms.RadioButton
    Friend WithEvents Radio画面200 As System.Windows.Forms.RadioButton
    Friend WithEvents Label画面表示説明 As System.Windows.Forms.Label
    Friend WithEvents Labelピック半径 As System.Windows.Forms.Label
    Friend WithEvents Textピック半径 As System.Windows.Forms.TextBox
    Friend WithEvents Labelピック半径単位 As System.Windows.Forms.Label
    Friend WithEvents Label作図誤差 As System.Windows.Forms.Label
    Friend WithEvents Text作図誤差 As System.Windows.Forms.TextBox
    Friend WithEvents Label作図誤差単位 As System.Windows.Forms.Label
    Friend WithEvents GroupBox移動方向 As System.Windows.Forms.GroupBox
    Friend WithEvents Radio移動方向表示範囲 As System.Windows.Forms.RadioButton
    Friend WithEvents Radio移動方向図面 As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox保存 As System.Windows.Forms.GroupBox
    Friend WithEvents CheckBox直接保存 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox環境設定削除 As System.Windows.Forms.CheckBox
    Friend WithEvents ButtonＯＫ As System.Windows.Forms.Button
    Friend WithEvents Buttonキャンセル As System.Windows.Forms.Button
End Class
