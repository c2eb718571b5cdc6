<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class zokuseihensyu1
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(zokuseihensyu1))
        Me.Group基準点 = New System.Windows.Forms.GroupBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Text基準Ｙ = New System.Windows.Forms.TextBox()
        Me.Text基準Ｘ = New System.Windows.Forms.TextBox()
        Me.Group移動量 = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Text移動Ｙ = New System.Windows.Forms.TextBox()
        Me.Text移動Ｘ = New System.Windows.Forms.TextBox()
        Me.Buttonキャンセル = New System.Windows.Forms.Button()
        Me.ButtonＯＫ = New System.Windows.Forms.Button()
        Me.Button図示 = New System.Windows.Forms.Button()
        Me.Group計算 = New System.Windows.Forms.GroupBox()
        Me.Buttonクリア = New System.Windows.Forms.Button()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Text合計 = New System.Windows.Forms.TextBox()
        Me.Text計算5 = New System.Windows.Forms.TextBox()
        Me.Text計算4 = New System.Windows.Forms.TextBox()
        Me.Text計算3 = New System.Windows.Forms.TextBox()
        Me.Text計算2 = New System.Windows.Forms.TextBox()
        Me.Text計算1 = New System.Windows.Forms.TextBox()
        Me.Group基準点.SuspendLayout()
        Me.Group移動量.SuspendLayout()
        Me.Group計算.SuspendLayout()
        Me.SuspendLayout()
        '
        'Group基準点
        '
        Me.Group基準点.BackColor = System.Drawing.SystemColors.Control
        Me.Group基準点.Controls.Add(Me.Label6)
        Me.Group基準点.Controls.Add(Me.Label5)
        Me.Group基準点.Controls.Add(Me.Text基準Ｙ)
        Me.Group基準点.Controls.Add(Me.Text基準Ｘ)
        Me.Group基準点.ForeColor = System.Drawing.Color.Black
        Me.Group基準点.Location = New System.Drawing.Point(8, 4)
        Me.Group基準点.Name = "Group基準点"
        Me.Group基準点.Size = New System.Drawing.Size(157, 81)
        Me.Group基準点.TabIndex = 10
        Me.Group基準点.TabStop = False
        Me.Group基準点.Text = "基準点座標 (mm)"
        Me.Group基準点.Visible = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label6.Location = New System.Drawing.Point(14, 45)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(41, 12)
        Me.Label6.TabIndex = 86
        Me.Label6.Text = "Ｙ座標"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label5.Location = New System.Drawing.Point(14, 21)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(41, 12)
        Me.Label5.TabIndex = 85
        Me.Label5.Text = "Ｘ座標"
        '
        'Text基準Ｙ
        '
        Me.Text基準Ｙ.Location = New System.Drawing.Point(60, 42)
        Me.Text基準Ｙ.Name = "Text基準Ｙ"
        Me.Text基準Ｙ.Size = New System.Drawing.Size(61, 19)
        Me.Text基準Ｙ.TabIndex = 80
        Me.Text基準Ｙ.Tag = "2"
        '
        'Text基準Ｘ
        '
        Me.Text基準Ｘ.Location = New System.Drawing.Point(60, 18)
        Me.Text基準Ｘ.Name = "Text基準Ｘ"
        Me.Text基準Ｘ.Size = New System.Drawing.Size(61, 19)
        Me.Text基準Ｘ.TabIndex = 78
        Me.Text基準Ｘ.Tag = "1"
        '
        'Group移動量
        '
        Me.Group移動量.BackColor = System.Drawing.SystemColors.Control
        Me.Group移動量.Controls.Add(Me.Label1)
        Me.Group移動量.Controls.Add(Me.Label2)
        Me.Group移動量.Controls.Add(Me.Text移動Ｙ)
        Me.Group移動量.Controls.Add(Me.Text移動Ｘ)
        Me.Group移動量.ForeColor = System.Drawing.Color.Black
        Me.Group移動量.Location = New System.Drawing.Point(8, 91)
        Me.Group移動量.Name = "Group移動量"
        Me.Group移動量.Size = New System.Drawing.Size(157, 81)
        Me.Group移動量.TabIndex = 11
        Me.Group移動量.TabStop = False
        Me.Group移動量.Text = "移動量 (mm)"
        Me.Group移動量.Visible = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.Location = New System.Drawing.Point(14, 45)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(41, 12)
        Me.Label1.TabIndex = 86
        Me.Label1.Text = "Ｙ座標"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.Location = New System.Drawing.Point(14, 21)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(41, 12)
        Me.Label2.TabIndex = 85
        Me.Label2.Text = "Ｘ座標"
        '
        'Text移動Ｙ
        '
        Me.Text移動Ｙ.Location = New System.Drawing.Point(60, 42)
        Me.Text移動Ｙ.Name = "Text移動Ｙ"
        Me.Text移動Ｙ.Size = New System.Drawing.Size(61, 19)
        Me.Text移動Ｙ.TabIndex = 80
        Me.Text移動Ｙ.Tag = "4"
        '
        'Text移動Ｘ
        '
        Me.Text移動Ｘ.Location = New System.Drawing.Point(60, 18)
        Me.Text移動Ｘ.Name = "Text移動Ｘ"
        Me.Text移動Ｘ.Size = New System.Drawing.Size(61, 19)
        Me.Text移動Ｘ.TabIndex = 78
        Me.Text移動Ｘ.Tag = "3"
        '
        'Buttonキャンセル
        '
        Me.Buttonキャンセル.Location = New System.Drawing.Point(138, 278)
        Me.Buttonキャンセル.Name = "Buttonキャンセル"
        Me.Buttonキャンセル.Size = New System.Drawing.Size(83, 25)
        Me.Buttonキャンセル.TabIndex = 94
        Me.Buttonキャンセル.Tag = "1"
        Me.Buttonキャンセル.Text = "キャンセル"
        Me.Buttonキャンセル.UseVisualStyleBackColor = True
        '
        'ButtonＯＫ
        '
        Me.ButtonＯＫ.Location = New System.Drawing.Point(38, 278)
        Me.ButtonＯＫ.Name = "ButtonＯＫ"
        Me.ButtonＯＫ.Size = New System.Drawing.Size(83, 25)
        Me.ButtonＯＫ.TabIndex = 93
        Me.ButtonＯＫ.Tag = "0"
        Me.ButtonＯＫ.Text = "Ｏ　Ｋ"
        Me.ButtonＯＫ.UseVisualStyleBackColor = True
        '
        'Button図示
        '
        Me.Button図示.Location = New System.Drawing.Point(172, 60)
        Me.Button図示.Name = "Button図示"
        Me.Button図示.Size = New System.Drawing.Size(83, 25)
        Me.Button図示.TabIndex = 95
        Me.Button図示.Tag = "2"
        Me.Button図示.Text = "図　示"
        Me.Button図示.UseVisualStyleBackColor = True
        '
        'Group計算
        '
        Me.Group計算.BackColor = System.Drawing.SystemColors.Control
        Me.Group計算.Controls.Add(Me.Buttonクリア)
        Me.Group計算.Controls.Add(Me.Label16)
        Me.Group計算.Controls.Add(Me.Text合計)
        Me.Group計算.Controls.Add(Me.Text計算5)
        Me.Group計算.Controls.Add(Me.Text計算4)
        Me.Group計算.Controls.Add(Me.Text計算3)
        Me.Group計算.Controls.Add(Me.Text計算2)
        Me.Group計算.Controls.Add(Me.Text計算1)
        Me.Group計算.ForeColor = System.Drawing.Color.Black
        Me.Group計算.Location = New System.Drawing.Point(187, 109)
        Me.Group計算.Name = "Group計算"
        Me.Group計算.Size = New System.Drawing.Size(150, 140)
        Me.Group計算.TabIndex = 99
        Me.Group計算.TabStop = False
        Me.Group計算.Text = "計算 (mm)"
        Me.Group計算.Visible = False
        '
        'Buttonクリア
        '
        Me.Buttonクリア.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Buttonクリア.Location = New System.Drawing.Point(78, 17)
        Me.Buttonクリア.Name = "Buttonクリア"
        Me.Buttonクリア.Size = New System.Drawing.Size(61, 20)
        Me.Buttonクリア.TabIndex = 95
        Me.Buttonクリア.Tag = "1"
        Me.Buttonクリア.Text = "CL"
        Me.Buttonクリア.UseVisualStyleBackColor = False
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label16.Location = New System.Drawing.Point(80, 98)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(29, 12)
        Me.Label16.TabIndex = 87
        Me.Label16.Text = "合計"
        '
        'Text合計
        '
        Me.Text合計.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Text合計.Location = New System.Drawing.Point(78, 113)
        Me.Text合計.Name = "Text合計"
        Me.Text合計.ReadOnly = True
        Me.Text合計.Size = New System.Drawing.Size(61, 19)
        Me.Text合計.TabIndex = 84
        Me.Text合計.Tag = "26"
        '
        'Text計算5
        '
        Me.Text計算5.Location = New System.Drawing.Point(12, 113)
        Me.Text計算5.Name = "Text計算5"
        Me.Text計算5.Size = New System.Drawing.Size(61, 19)
        Me.Text計算5.TabIndex = 83
        Me.Text計算5.Tag = "25"
        '
        'Text計算4
        '
        Me.Text計算4.Location = New System.Drawing.Point(12, 89)
        Me.Text計算4.Name = "Text計算4"
        Me.Text計算4.Size = New System.Drawing.Size(61, 19)
        Me.Text計算4.TabIndex = 82
        Me.Text計算4.Tag = "24"
        '
        'Text計算3
        '
        Me.Text計算3.Location = New System.Drawing.Point(12, 65)
        Me.Text計算3.Name = "Text計算3"
        Me.Text計算3.Size = New System.Drawing.Size(61, 19)
        Me.Text計算3.TabIndex = 81
        Me.Text計算3.Tag = "23"
        '
        'Text計算2
        '
        Me.Text計算2.Location = New System.Drawing.Point(12, 41)
        Me.Text計算2.Name = "Text計算2"
        Me.Text計算2.Size = New System.Drawing.Size(61, 19)
        Me.Text計算2.TabIndex = 80
        Me.Text計算2.Tag = "22"
        '
        'Text計算1
        '
        Me.Text計算1.Location = New System.Drawing.Point(12, 17)
        Me.Text計算1.Name = "Text計算1"
        Me.Text計算1.Size = New System.Drawing.Size(61, 19)
        Me.Text計算1.TabIndex = 78
        Me.Text計算1.Tag = "21"
        '
        'zokuseihensyu1
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(533, 484)
        Me.Controls.Add(Me.Group計算)
        Me.Controls.Add(Me.Button図示)
        Me.Controls.Add(Me.Buttonキャンセル)
        Me.Controls.Add(Me.ButtonＯＫ)
        Me.Controls.Add(Me.Group移動量)
        Me.Controls.Add(Me.Group基準点)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "zokuseihensyu1"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.Text = "　属性編集"
        Me.Group基準点.ResumeLayout(False)
        Me.Group基準点.PerformLayout()
        Me.Group移動量.ResumeLayout(False)
        Me.Group移動量.PerformLayout()
        Me.Group計算.ResumeLayout(False)
        Me.Group計算.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Group基準点 As System.Windows.Forms.GroupBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Text基準Ｙ As System.Windows.Forms.TextBox
    Friend WithEvents Text基準Ｘ As System.Windows.Forms.TextBox
    Friend WithEvents Group移動量 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Text移動Ｙ As System.Windows.Forms.TextBox
    Friend WithEvents Text移動Ｘ As System.Windows.Forms.TextBox
    Friend WithEvents Buttonキャンセル As System.Windows.Forms.Button
    Friend WithEvents ButtonＯＫ As System.Windows.Forms.Button
    Friend WithEvents Button図示 As System.Windows.Forms.Button
    Friend WithEvents Group計算 As System.Windows.Forms.GroupBox
    Friend WithEvents Buttonクリア As System.Windows.Forms.Button
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Text合計 As System.Windows.Forms.TextBox
    Friend WithEvents Text計算5 As System.Windows.Forms.TextBox
    Friend WithEvents Text計算4 As System.Windows.Forms.TextBox
    Friend WithEvents Text計算3 As System.Windows.Forms.TextBox
    Friend WithEvents Text計算2 As System.Windows.Forms.TextBox
    Friend WithEvents Text計算1 As System.Windows.Forms.TextBox
End Class
