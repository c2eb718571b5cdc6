<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class HelpForm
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
        Me.Textヘルプ = New System.Windows.Forms.TextBox()
        Me.Button終了 = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Textヘルプ
        '
        Me.Textヘルプ.BackColor = System.Drawing.Color.White
        Me.Textヘルプ.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Textヘルプ.Location = New System.Drawing.Point(12, 12)
        Me.Textヘルプ.Multiline = True
        Me.Textヘルプ.Name = "Textヘルプ"
        Me.Textヘルプ.ReadOnly = True
        Me.Textヘルプ.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.Textヘルプ.Size = New System.Drawing.Size(450, 400)
        Me.Textヘルプ.TabIndex = 1
        Me.Textヘルプ.TabStop = False
        '
        'Button終了
        '
        Me.Button終了.Location = New System.Drawing.Point(365, 420)
        Me.Button終了.Name = "Button終了"
        Me.Button終了.Size = New System.Drawing.Size(97, 25)
        Me.Button終了.TabIndex = 0
        Me.Button終了.Text = "終　了"
        Me.Button終了.UseVisualStyleBackColor = True
        '
        'HelpForm
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(474, 455)
        Me.Controls.Add(Me.Button終了)
        Me.Controls.Add(Me.Textヘルプ)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "HelpForm"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.Text = "　ヘルプ"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Textヘルプ As System.Windows.Forms.TextBox
    Friend WithEvents Button終了 As System.Windows.Forms.Button
End Class
