Partial Class zokuseihensyu
    Inherits System.Windows.Forms.Form

    Friend WithEvents Label52 As System.Windows.Forms.Label
    Friend WithEvents Label64 As System.Windows.Forms.Label
    Friend WithEvents Text柱オフY As System.Windows.Forms.TextBox
    Friend WithEvents Text柱オフX As System.Windows.Forms.TextBox
    Friend WithEvents Label53 As System.Windows.Forms.Label
    Friend WithEvents Text筋オフY As System.Windows.Forms.TextBox
    Friend WithEvents Text筋オフX As System.Windows.Forms.TextBox
    Friend WithEvents Label54 As System.Windows.Forms.Label
    Friend WithEvents Text壁オフY As System.Windows.Forms.TextBox
    Friend WithEvents Text壁オフX As System.Windows.Forms.TextBox
    Friend WithEvents Label55 As System.Windows.Forms.Label
    Friend WithEvents Text床オフY As System.Windows.Forms.TextBox
    Friend WithEvents Text床オフX As System.Windows.Forms.TextBox
    Friend WithEvents Check構面パラメータOffSetのみ変更 As System.Windows.Forms.CheckBox
    Friend WithEvents Group建具サブ2 As System.Windows.Forms.GroupBox
    Friend WithEvents Text腰壁高s2 As System.Windows.Forms.TextBox
    Friend WithEvents Label56 As System.Windows.Forms.Label
    Friend WithEvents Text建具高s2 As System.Windows.Forms.TextBox
    Friend WithEvents Label57 As System.Windows.Forms.Label
    Friend WithEvents Combo壁パラＩＤs2 As System.Windows.Forms.ComboBox
    Friend WithEvents Group壁サブ2 As System.Windows.Forms.GroupBox
    Friend WithEvents Radio壁仕様1s2 As System.Windows.Forms.RadioButton
    Friend WithEvents Radio壁仕様3s2 As System.Windows.Forms.RadioButton
    Friend WithEvents Radio壁仕様2s2 As System.Windows.Forms.RadioButton
    Friend WithEvents Button計算 As System.Windows.Forms.Button
    Friend WithEvents Combo床仕様 As System.Windows.Forms.ComboBox
    Friend WithEvents Group傾斜構面 As System.Windows.Forms.GroupBox
    Friend WithEvents Radio傾斜構面Y1 As System.Windows.Forms.RadioButton
    Friend WithEvents Radio傾斜構面X1 As System.Windows.Forms.RadioButton
    Friend WithEvents Check傾斜構面 As System.Windows.Forms.CheckBox
    Friend WithEvents Radio傾斜構面Y2 As System.Windows.Forms.RadioButton
    Friend WithEvents Radio傾斜構面X2 As System.Windows.Forms.RadioButton
    Friend WithEvents Group登り梁 As System.Windows.Forms.GroupBox
    Friend WithEvents Radio登り梁Y2 As System.Windows.Forms.RadioButton
    Friend WithEvents Radio登り梁X2 As System.Windows.Forms.RadioButton
    Friend WithEvents Radio登り梁Y1 As System.Windows.Forms.RadioButton
    Friend WithEvents Radio登り梁X1 As System.Windows.Forms.RadioButton
    Friend WithEvents Check登り梁 As System.Windows.Forms.CheckBox
    Friend WithEvents Label壁呼称3 As System.Windows.Forms.Label
    Friend WithEvents Label壁呼称2 As System.Windows.Forms.Label
    Friend WithEvents Label壁呼称1 As System.Windows.Forms.Label
End Class
