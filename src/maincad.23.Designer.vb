Partial Class maincad
    Inherits System.Windows.Forms.Form

    Friend WithEvents 読込履歴19ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 読込履歴20ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 読込履歴クリアToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Combo接合部ＩＤ一覧 As System.Windows.Forms.ComboBox
    Friend WithEvents Button部材初期値 As System.Windows.Forms.Button
    Friend WithEvents 下層横架材等ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 横架材のみ表示ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 柱部材寸法表示ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 起動不具合ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 赤枠異常ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RadioButton境界線 As System.Windows.Forms.RadioButton
    Friend WithEvents ToolStripSeparator23 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 表示座標範囲線表示ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 表示座標範囲外削除ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 表示座標範囲線削除ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents グリッド表示ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

End Class
