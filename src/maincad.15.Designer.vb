Partial Class maincad
    Inherits System.Windows.Forms.Form

    Friend WithEvents Radio屋根仕上13 As System.Windows.Forms.RadioButton
    Friend WithEvents Radio屋根仕上12 As System.Windows.Forms.RadioButton
    Friend WithEvents Radio屋根仕上11 As System.Windows.Forms.RadioButton
    Friend WithEvents Button屋根重量計算1 As System.Windows.Forms.Button
    Friend WithEvents Button屋根面積計算1 As System.Windows.Forms.Button
    Friend WithEvents Text屋根重量1 As System.Windows.Forms.TextBox
    Friend WithEvents Text屋根面積1 As System.Windows.Forms.TextBox
    Friend WithEvents Group内壁重量1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label72 As System.Windows.Forms.Label
    Friend WithEvents Text内壁開口率1 As System.Windows.Forms.TextBox
    Friend WithEvents Text内壁長1 As System.Windows.Forms.TextBox
    Friend WithEvents Button内壁重量計算1 As System.Windows.Forms.Button
    Friend WithEvents Button内壁面積計算1 As System.Windows.Forms.Button
    Friend WithEvents Text内壁重量1 As System.Windows.Forms.TextBox
    Friend WithEvents Text内壁面積1 As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox33 As System.Windows.Forms.GroupBox
    Friend WithEvents Radio内壁仕上12 As System.Windows.Forms.RadioButton
    Friend WithEvents Text内壁仕上重量11 As System.Windows.Forms.TextBox
    Friend WithEvents Radio内壁仕上11 As System.Windows.Forms.RadioButton
    Friend WithEvents Label78 As System.Windows.Forms.Label
    Friend WithEvents Label79 As System.Windows.Forms.Label
    Friend WithEvents Group外壁重量1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label76 As System.Windows.Forms.Label
    Friend WithEvents Text外壁開口率1 As System.Windows.Forms.TextBox
    Friend WithEvents Text外壁長1 As System.Windows.Forms.TextBox
    Friend WithEvents Button外壁重量計算1 As System.Windows.Forms.Button
    Friend WithEvents Button外壁面積計算1 As System.Windows.Forms.Button
    Friend WithEvents Text外壁重量1 As System.Windows.Forms.TextBox
    Friend WithEvents Text外壁面積1 As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox34 As System.Windows.Forms.GroupBox
    Friend WithEvents Radio外壁仕上13 As System.Windows.Forms.RadioButton
    Friend WithEvents Radio外壁仕上12 As System.Windows.Forms.RadioButton
    Friend WithEvents Text外壁仕上重量11 As System.Windows.Forms.TextBox
    Friend WithEvents Radio外壁仕上11 As System.Windows.Forms.RadioButton
    Friend WithEvents Label73 As System.Windows.Forms.Label
    Friend WithEvents Label74 As System.Windows.Forms.Label
    Friend WithEvents Label69 As System.Windows.Forms.Label
    Friend WithEvents Text屋根単位重量1 As System.Windows.Forms.TextBox
    Friend WithEvents Button屋根単位重量計算1 As System.Windows.Forms.Button
    Friend WithEvents Groupバルコニー重量1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label85 As System.Windows.Forms.Label
    Friend WithEvents Textバル採用重量1 As System.Windows.Forms.TextBox
    Friend WithEvents Label86 As System.Windows.Forms.Label
    Friend WithEvents Label87 As System.Windows.Forms.Label
    Friend WithEvents Textバル積載1 As System.Windows.Forms.TextBox
    Friend WithEvents Textバル荷重1 As System.Windows.Forms.TextBox
    Friend WithEvents Buttonバル床重量計算1 As System.Windows.Forms.Button

End Class
