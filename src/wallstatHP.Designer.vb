<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class wallstatHP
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
        Me.Labelアプリ名 = New System.Windows.Forms.Label()
        Me.Textwallstat = New System.Windows.Forms.TextBox()
        Me.Button終了 = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Labelアプリ名
        '
        Me.Labelアプリ名.BackColor = System.Drawing.Color.White
        Me.Labelアプリ名.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Labelアプリ名.Location = New System.Drawing.Point(12, 12)
        Me.Labelアプリ名.Name = "Labelアプリ名"
        Me.Labelアプリ名.Size = New System.Drawing.Size(400, 18)
        Me.Labelアプリ名.TabIndex = 2
        Me.Labelアプリ名.Text = "倒壊解析Converter for wallstat"
        Me.Labelアプリ名.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Textwallstat
        '
        Me.Textwallstat.BackColor = System.Drawing.Color.White
        Me.Textwallstat.Location = New System.Drawing.Point(12, 40)
        Me.Textwallstat.Multiline = True
        Me.Textwallstat.Name = "Textwallstat"
        Me.Textwallstat.ReadOnly = True
        Me.Textwallstat.Size = New System.Drawing.Size(400, 110)
        Me.Textwallstat.TabIndex = 1
        Me.Textwallstat.TabStop = False
        '
        'Button終了
        '
        Me.Button終了.Location = New System.Drawing.Point(315, 160)
        Me.Button終了.Name = "Button終了"
        Me.Button終了.Size = New System.Drawing.Size(97, 25)
        Me.Button終了.TabIndex = 0
        Me.Button終了.Text = "終　了"
        Me.Button終了.UseVisualStyleBackColor = True
        '
        'wallstatHP
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(424, 195)
        Me.Controls.Add(Me.Button終了)
        Me.Controls.Add(Me.Textwallstat)
        Me.Controls.Add(Me.Labelアプリ名)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "wallstatHP"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.Text = "　wallstat について"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Labelアプリ名 As System.Windows.Forms.Label
    Friend WithEvents Textwallstat As System.Windows.Forms.TextBox
    Friend WithEvents Button終了 As System.Windows.Forms.Button
End Class
