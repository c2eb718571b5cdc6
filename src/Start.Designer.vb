<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Start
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
        Me.Labelバージョン = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'Labelアプリ名
        '
        Me.Labelアプリ名.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Labelアプリ名.Location = New System.Drawing.Point(12, 40)
        Me.Labelアプリ名.Name = "Labelアプリ名"
        Me.Labelアプリ名.Size = New System.Drawing.Size(376, 30)
        Me.Labelアプリ名.TabIndex = 0
        Me.Labelアプリ名.Text = "倒壊解析Converter for wallstat"
        Me.Labelアプリ名.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Labelバージョン
        '
        Me.Labelバージョン.Location = New System.Drawing.Point(12, 80)
        Me.Labelバージョン.Name = "Labelバージョン"
        Me.Labelバージョン.Size = New System.Drawing.Size(376, 18)
        Me.Labelバージョン.TabIndex = 1
        Me.Labelバージョン.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Start
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(400, 140)
        Me.ControlBox = False
        Me.Controls.Add(Me.Labelバージョン)
        Me.Controls.Add(Me.Labelアプリ名)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "Start"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = ""
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Labelアプリ名 As System.Windows.Forms.Label
    Friend WithEvents Labelバージョン As System.Windows.Forms.Label
End Class
