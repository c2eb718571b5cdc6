<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Each WithEvents field lets methods bind to its control's events through a Handles clause.
    ''' Assigning a different object to the field moves those bindings to the new object, and
    ''' assigning Nothing detaches them.
    ''' </summary>
    Friend WithEvents ToolStripSeparator14 As System.Windows.Forms.ToolStripSeparator
    ''' <summary>
    ''' Friend makes these controls reachable from any code in the same assembly, not only from this
    ''' form. Other classes can read or change them while the form instance exists.
    ''' </summary>
    Friend WithEvents 四角床全削除ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 壁全削除ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 単柱全削除ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ヘルプToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents バージョン情報ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel2 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel3 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel4 As System.Windows.Forms.ToolStripStatusLabel
    ''' <summary>
    ''' A ToolStripButton flips its Checked state on each click only when CheckOnClick is True.
    ''' Otherwise Checked changes only when code sets it.
    ''' </summary>
    Friend WithEvents ToolStrip概要 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStrip１階 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStrip２階 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStrip３階 As System.Windows.Forms.ToolStripButton
    Friend WithEvents Panel座標面積 As System.Windows.Forms.Panel
    ''' <summary>
    ''' One ToolTip component serves many controls, because SetToolTip stores a separate text for
    ''' each control it is given.
    ''' </summary>
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Label壁量Ｙ As System.Windows.Forms.Label
    Friend WithEvents Label壁量Ｘ As System.Windows.Forms.Label
    ''' <summary>
    ''' Label Text is a String, so numbers shown here are formatted text. Reading them back for
    ''' arithmetic follows the same conversion rules noted for Text柱間寸法.
    ''' </summary>
    Friend WithEvents LabelＹ座標D As System.Windows.Forms.Label
    Friend WithEvents LabelＸ座標D As System.Windows.Forms.Label
    Friend WithEvents LabelＹ座標 As System.Windows.Forms.Label
    Friend WithEvents LabelＸ座標 As System.Windows.Forms.Label
    Friend WithEvents Label壁量Ｙ題 As System.Windows.Forms.Label
    Friend WithEvents Label壁量Ｘ題 As System.Windows.Forms.Label
    Friend WithEvents LabelＹ座標D題 As System.Windows.Forms.Label
    Friend WithEvents LabelＸ座標D題 As System.Windows.Forms.Label
    Friend WithEvents LabelＹ座標題 As System.Windows.Forms.Label
    Friend WithEvents LabelＸ座標題 As System.Windows.Forms.Label
    Friend WithEvents ToolStripSeparator40 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Panel入力状態 As System.Windows.Forms.Panel
    ''' <summary>
    ''' RadioButtons that share one parent container and keep AutoCheck True uncheck each other
    ''' automatically. Each set of options is therefore exclusive only within the Panel or GroupBox
    ''' that holds it.
    ''' </summary>
    Friend WithEvents RadioButton線上点 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton直角点 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton中点 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton交点 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton端点 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonフリー As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonグリッド As System.Windows.Forms.RadioButton
    Friend WithEvents Panelグリッド分割 As System.Windows.Forms.Panel
    ''' <summary>
    ''' Checking one button in a group raises CheckedChanged twice: once for the button that becomes
    ''' unchecked and once for the one that becomes checked. A handler has to test Checked before
    ''' acting, or it runs its work for both.
    ''' </summary>
    Friend WithEvents RadioButton６分割 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton４分割 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton３分割 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton２分割 As System.Windows.Forms.RadioButton
    Friend WithEvents Panel上下階枠 As System.Windows.Forms.Panel
    Friend WithEvents RadioButton上階 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton当階 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton下階 As System.Windows.Forms.RadioButton
    ''' <summary>
    ''' A TabControl ignores TabPage.Visible and Hide for its tabs. A page leaves the tab strip only
    ''' when it is removed from TabPages, and showing it again means inserting it back at the wanted
    ''' index.
    ''' </summary>
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents Panel設計概要 As System.Windows.Forms.Panel
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    ''' <summary>
    ''' A GroupBox is also a container, so RadioButtons placed in different GroupBoxes form
    ''' independent exclusive groups.
    ''' </summary>
    Friend WithEvents GroupBox18 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox14 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox13 As System.Windows.Forms.GroupBox
    Friend WithEvents Radio非常に重い建物 As System.Windows.Forms.RadioButton
    Friend WithEvents Radio重い建物 As System.Windows.Forms.RadioButton
    Friend WithEvents Radio軽い建物 As System.Windows.Forms.RadioButton
    Friend WithEvents Radio３階建 As System.Windows.Forms.RadioButton
    Friend WithEvents Radio２階建 As System.Windows.Forms.RadioButton
    Friend WithEvents Radio平家建 As System.Windows.Forms.RadioButton
    ''' <summary>
    ''' Text is a String. With Option Strict Off, an implicit conversion to a number uses the
    ''' current culture and throws InvalidCastException on blank or non-numeric text. Val reads only
    ''' a leading number, always with "." as the decimal point, and gives 0 when there is none.
    ''' </summary>
    Friend WithEvents Text柱間寸法 As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Panel属性移動 As System.Windows.Forms.Panel
    ''' <summary>
    ''' A Button raises Click for mouse clicks and also for Enter or Space while it has focus. Its
    ''' handler can therefore run without any mouse action.
    ''' </summary>
    Friend WithEvents Button属性移動設定 As System.Windows.Forms.Button
    Friend WithEvents Label98 As System.Windows.Forms.Label
    Friend WithEvents Label97 As System.Windows.Forms.Label
    ''' <summary>
    ''' TextChanged fires on every keystroke and also whenever code assigns Text. A handler that
    ''' writes back into the same box triggers itself again.
    ''' </summary>
    Friend WithEvents Text属性移動Ｙ As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents GroupBox9 As System.Windows.Forms.GroupBox
    Friend WithEvents Text窓小窓下 As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Text窓小建具 As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents Text窓中窓下 As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Text窓中建具 As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents Text窓大窓下 As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Text窓大建具 As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents Text掃出窓下 As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Text掃出建具 As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    ''' <summary>
    ''' Power Packs LineShape and RectangleShape objects are drawn only through a ShapeContainer.
    ''' Each shape belongs to exactly one container's Shapes collection.
    ''' </summary>
    Friend WithEvents ShapeContainer1 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
    ''' <summary>
    ''' LineShape coordinates X1, Y1, X2 and Y2 are measured in the client area of the
    ''' ShapeContainer that holds the line, so moving that container moves the line with it.
    ''' </summary>
    Friend WithEvents LineShape6 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LineShape5 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LineShape4 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LineShape3 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LineShape2 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LineShape1 As Microsoft.VisualBasic.PowerPacks.LineShape
    ''' <summary>
    ''' Left, Top, Width and Height of a RectangleShape are likewise relative to its ShapeContainer,
    ''' not to the form.
    ''' </summary>
    Friend WithEvents RectangleShape2 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Friend WithEvents RectangleShape1 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents Label40 As System.Windows.Forms.Label
    ''' <summary>
    ''' SelectedIndex is -1 while no item is selected. With DropDownStyle set to DropDown, Text can
    ''' hold typed text that matches no item, so SelectedItem can be Nothing while Text is not
    ''' blank.
    ''' </summary>
    Friend WithEvents Combo柱両端接合パラＩＤ As System.Windows.Forms.ComboBox
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents GroupBox21 As System.Windows.Forms.GroupBox
    Friend WithEvents Label37 As System.Windows.Forms.Label
    ''' <summary>
    ''' ShapeContainer2 keeps its own Shapes collection and draws only those shapes, within its own
    ''' bounds.
    ''' </summary>
    Friend WithEvents ShapeContainer2 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
    Friend WithEvents RectangleShape5 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents RectangleShape4 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Friend WithEvents RectangleShape3 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Friend WithEvents Label49 As System.Windows.Forms.Label
    Friend WithEvents Combo窓上下端材両端接合パラＩＤ As System.Windows.Forms.ComboBox
    Friend WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents Label48 As System.Windows.Forms.Label
    Friend WithEvents Combo窓上下端材パラＩＤ As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox23 As System.Windows.Forms.GroupBox
    Friend WithEvents ShapeContainer3 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
    Friend WithEvents LineShape7 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents RectangleShape6 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Friend WithEvents GroupBox22 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' ComboBox items are Objects. When they are Strings, the selected value needs the same
    ''' conversion as TextBox text before it is used in arithmetic.
    ''' </summary>
    Friend WithEvents Combo２階梁材寸法 As System.Windows.Forms.ComboBox
    Friend WithEvents Label52 As System.Windows.Forms.Label
    Friend WithEvents Combo土台部材寸法 As System.Windows.Forms.ComboBox
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents Label50 As System.Windows.Forms.Label
    Friend WithEvents Combo横架材両端接合パラＩＤ As System.Windows.Forms.ComboBox
    Friend WithEvents Label51 As System.Windows.Forms.Label
    Friend WithEvents Combo横架材パラＩＤ As System.Windows.Forms.ComboBox
    Friend WithEvents Combo柱部材寸法 As System.Windows.Forms.ComboBox
    Friend WithEvents Combo窓上下端材寸法 As System.Windows.Forms.ComboBox
    Friend WithEvents Buttonバル床面積計算1 As System.Windows.Forms.Button
    Friend WithEvents Textバル重量1 As System.Windows.Forms.TextBox
    Friend WithEvents Textバル面積1 As System.Windows.Forms.TextBox
    Friend WithEvents Label88 As System.Windows.Forms.Label
    Friend WithEvents Label89 As System.Windows.Forms.Label
    ''' <summary>
    ''' Setting Enabled to False on a GroupBox disables every control inside it at once, and setting
    ''' it back to True restores them together.
    ''' </summary>
    Friend WithEvents Group床重量1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label84 As System.Windows.Forms.Label
    Friend WithEvents Text床採用重量1 As System.Windows.Forms.TextBox
    Friend WithEvents Label81 As System.Windows.Forms.Label
    Friend WithEvents Text床積載荷重1 As System.Windows.Forms.TextBox
    Friend WithEvents Button床重量計算1 As System.Windows.Forms.Button
    Friend WithEvents Button床面積計算1 As System.Windows.Forms.Button
    Friend WithEvents Text床重量1 As System.Windows.Forms.TextBox
    Friend WithEvents Text床面積1 As System.Windows.Forms.TextBox
    Friend WithEvents Label82 As System.Windows.Forms.Label
    Friend WithEvents Label83 As System.Windows.Forms.Label
    Friend WithEvents Label90 As System.Windows.Forms.Label
    Friend WithEvents Text小屋裏重量1 As System.Windows.Forms.TextBox
    Friend WithEvents Button詳細建物重量採用 As System.Windows.Forms.Button
    Friend WithEvents Text屋根仕上重量13 As System.Windows.Forms.TextBox
    Friend WithEvents Text屋根仕上重量12 As System.Windows.Forms.TextBox
    Friend WithEvents Label117 As System.Windows.Forms.Label
    Friend WithEvents Label116 As System.Windows.Forms.Label
    Friend WithEvents Label115 As System.Windows.Forms.Label
    Friend WithEvents Group屋根重量2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox32 As System.Windows.Forms.GroupBox
    Friend WithEvents Button小屋裏重量計算2 As System.Windows.Forms.Button
    Friend WithEvents Text小屋裏面積2 As System.Windows.Forms.TextBox
    Friend WithEvents Label91 As System.Windows.Forms.Label
    Friend WithEvents Text小屋裏積載2 As System.Windows.Forms.TextBox
    Friend WithEvents Label92 As System.Windows.Forms.Label
    Friend WithEvents Text小屋裏荷重2 As System.Windows.Forms.TextBox
    Friend WithEvents Text小屋裏重量2 As System.Windows.Forms.TextBox
    Friend WithEvents Label93 As System.Windows.Forms.Label
    Friend WithEvents Label94 As System.Windows.Forms.Label
    Friend WithEvents Label126 As System.Windows.Forms.Label
    Friend WithEvents Text屋根採用重量2 As System.Windows.Forms.TextBox
    Friend WithEvents Text屋根仕上重量21 As System.Windows.Forms.TextBox
    Friend WithEvents Text屋根勾配係数2 As System.Windows.Forms.TextBox
    Friend WithEvents Label127 As System.Windows.Forms.Label
    Friend WithEvents Label128 As System.Windows.Forms.Label
    Friend WithEvents Label129 As System.Windows.Forms.Label
    Friend WithEvents Label130 As System.Windows.Forms.Label
    Friend WithEvents Text屋根仕上重量23 As System.Windows.Forms.TextBox
    Friend WithEvents Text屋根仕上重量22 As System.Windows.Forms.TextBox
    Friend WithEvents Label131 As System.Windows.Forms.Label
    Friend WithEvents Label132 As System.Windows.Forms.Label
    Friend WithEvents Label133 As System.Windows.Forms.Label
    Friend WithEvents Label134 As System.Windows.Forms.Label
    Friend WithEvents Text軒の出係数2 As System.Windows.Forms.TextBox

    ''' <summary>
    ''' Without an As clause these fields are Object, which compiles only with Option Strict Off.
    ''' Every use is late-bound, so a misspelt member or an operand of the wrong type fails at run
    ''' time, not at build time. The runtime type is whatever was last assigned.
    ''' </summary>
    Dim SujikaiTakaTeigen
    ''' <summary>
    ''' With Option Strict Off, a late-bound comparison treats an unassigned Nothing as the default
    ''' of the other operand's type. A test such as MukaikouKabeLX = 0 is therefore True before any
    ''' assignment.
    ''' </summary>
    Dim MukaikouKabeLX
    Dim MukaikouKabeLY
    '文字入力---------------------------------------------------------
    Dim KirikaeNO As Integer
    ''' <summary>
    ''' An untyped counter starts as Nothing, and late-bound arithmetic treats Nothing as zero.
    ''' Nothing + 1 gives the Integer 1 without explicit initialization.
    ''' </summary>
    Dim WorkDataCount
    ''' <summary>
    ''' If an array is stored in one of these Object fields, assigning the field to another variable
    ''' shares that one array rather than copying it. A change made through either name is seen
    ''' through both.
    ''' </summary>
    Dim WorkDataX
    Dim WorkDataY
    ''' <summary>
    ''' Boolean fields start as False, so any test of this flag made before it is assigned takes the
    ''' False branch.
    ''' </summary>
    Dim WorkDataJuhukuCHK As Boolean
    '-----------------------------------------------------------------
    Dim dInjiLeft
    Dim dInjiTop
    Dim dInjiWW1
    Dim dInjiWW2
    Dim dInjiWW3
    Dim dInjiWW4
    Dim dInjiWW5
    Dim dMojiH
    Dim dMojiP
    Dim dKaigyo1
    Dim dKaigyo2
    Dim dKaigyo3
    '-----------------------------------------------------
    '------------------------------------------------------------------------------------------

    Dim NyuryokuJoutai2 As String
    Dim NyuryokuJoutai3 As String
    Dim NyuryokuJoutai4 As String

    ''' <summary>
    ''' Integer fields start at 0. VB arithmetic is overflow-checked by default, so going past
    ''' 2,147,483,647 throws OverflowException instead of wrapping around.
    ''' </summary>
    Dim MM As Integer
    '-------------------------------------------------------------------------------
    '各構面の天井高データ取得
    Dim List5Takasa
    '-------------------------------------------------------------------------------
    '各構面の座標データ
    '----------------------------------------------------------------------------------
    '面データ　各点のXY座標データ格納用　0から空ける
    Dim PX2
    ''' <summary>
    ''' When an Object field holds an array, an element read such as PX4(i) is resolved at run time.
    ''' An index outside the array's bounds throws IndexOutOfRangeException.
    ''' </summary>
    Dim PX4
    '面データ　各点のXY座標データ格納用
    Dim PY2
    Dim PY4
    '最大XY座標データ格納用
    '--------------------------------------------------------------
    Dim bValidPrev As Boolean
    Dim KotenCount As Integer
    Dim ZenLineCount As Integer
    Dim WorkLine As Integer
    '編集中の部屋配置を格納する配列
    Dim ItijiDataCount As Integer
    Dim ItijiHyoji As Integer
    Dim aaa
    '--------------------------------------------
    Dim DbclikChk As Boolean
    Dim ReHukusyaChk As Boolean
    Dim MBidoX
    Dim MBidoY
    Dim MBx
    Dim MBy
    '------------------------------------------------------------
    Dim Sclole_X As Integer
    Dim Sclole_Y As Integer
    '------------------------------------------------------------
    '---------------------------------------------------------------
    Dim TanTenChk As Boolean
    '---------------------------------------------------------------
    Dim JusokuEria As Object
    '------------------------------------------------------------
    Dim IsDragging As Boolean
    ''' <summary>
    ''' Point is a structure, so assigning DiffPoint to another variable copies X and Y. Changing
    ''' that copy leaves this field unchanged.
    ''' </summary>
    Dim DiffPoint As Point
    '-----------------------------------------------------------
    Dim SubBordhight As Integer
    Dim SubPaneltop As Integer
    Dim SubPanelHight As Integer
    '-------------------------------------------------------
    Dim g As System.Drawing.Graphics
    ''' <summary>
    ''' Each Graphics wraps a GDI+ object that holds native resources until Dispose is called.
    ''' Assigning a new Graphics to one of these fields without disposing the old one leaves the old
    ''' one to the finalizer.
    ''' </summary>
    Dim gSub As System.Drawing.Graphics
    Dim gSH As System.Drawing.Graphics
    ''' <summary>
    ''' A Graphics made by Control.CreateGraphics draws straight onto the control. Anything drawn
    ''' that way is lost when the control next repaints itself, so such drawing has to be redone
    ''' after each repaint.
    ''' </summary>
    Dim gSubS As System.Drawing.Graphics
    Dim gM As System.Drawing.Graphics
    Dim gMove As System.Drawing.Graphics
    '-------------------------------------------------------------------
    Dim GamenSaihyojiChk As Boolean
    '-------------------------------------------------------------
    '壁計算の注意メッセージのタイミングを調整
    Dim TimerHozonChk As Boolean
    '-------------------------------------------------------------
    Dim TaPointChk
    Dim KabeShiyoSentaku
    '--------------------------------------------------------
    Dim CopySaki
    '--------------------------------------------------
    Dim Jusoku1
    ''' <summary>
    ''' VB identifiers are case-insensitive, so jusoku2 and Jusoku2 name the same field. Its
    ''' capitalization differing from Jusoku1 has no effect.
    ''' </summary>
    Dim jusoku2
    '-----------------------------------------
    Dim Syurui As String
    '------------------------------------------------------------
    '------------------------------------------------------------
    Dim KabeJuhukuChk As Boolean
    '-------------------------------------------------------------
    Dim SujikaiHoko
    ''' <summary>
    ''' A Single keeps about seven significant digits, so 12345.678 stored here reads back as
    ''' 12345.68 through ToString. Widening it to Double later does not restore the lost digits.
    ''' </summary>
    Dim DDX As Single
    ''' <summary>
    ''' Mixing a Single with a Double widens the Single, so DDY * 0.1 is a Double. Assigning that
    ''' result back to DDY narrows it to Single again and drops the extra precision.
    ''' </summary>
    Dim DDY As Single
    Dim CkHASP
    '==============================================================
    ''' <summary>
    ''' An unset Point field is (0, 0), so by value alone it cannot be told apart from a pick at the
    ''' origin.
    ''' </summary>
    Dim ptStart2 As Point
    ''' <summary>
    ''' Point holds Integer coordinates, so a fractional position must be converted first.
    ''' Point.Round(New PointF(2.5F, 3.5F)) gives (2, 4), because midpoints round to the even value.
    ''' </summary>
    Dim ptTotyu As Point
    Dim ptHukusya1 As Point
    Dim ptHukusya2 As Point
    '-------------------------------------------------------------
    Dim Heyamei As String
    Dim Word1 As String
    Dim Word2 As String
    '--------------------------------------------------------
    Dim DFX
    Dim DFY
    Dim PicHeight1
    Dim PicHeight2
    Dim PicTop1
    Dim PicTop2
    Dim MouseIdoChk As Boolean
    '--------------------------------------------------------
    Dim DfGamenW
    Dim DfGamenH
    ''' <summary>
    ''' Inside a class, Dim declares a Private field, so this Private field has the same access as
    ''' the Dim fields around it. It stays Nothing until a TabPageManager is assigned.
    ''' </summary>
    Private _tabPageManager As TabPageManager
    Dim CadNoChk As Integer
    '--------------------------------------------------------
    '-----------------------------------------------
    Dim KankyoDataChk As Boolean
    '------------------------------------------------------------
    Dim fileNO As Integer
    '-------------------------------------------------------------
    Dim TakakuNyurokuChk As Boolean
    '---------------------------------------------------------
    Dim KidoPCdai As Integer
    Dim KidoPCdaiTotalNo As Integer
    ''' <summary>
    ''' A DateTime field defaults to DateTime.MinValue and is never Nothing, so "not yet set" has to
    ''' be tested against MinValue.
    ''' </summary>
    Dim Datechk As DateTime
    Dim KanrenFileName As String
    '-------------------------------------------------------
    Dim GaisyuTenChk As Boolean
    Dim SelectKabeNo As Integer
    Private BairituSanteiCHK As Object
    Dim GridBunkatu As Integer
    '----------------------------------------------------------
    Dim ZHasiraHaba As Object
    ''' <summary>
    ''' Fields declared As Object behave like those declared with no As clause. The explicit type
    ''' lets Option Strict On accept the declaration, but member calls and arithmetic on these
    ''' fields are still late-bound.
    ''' </summary>
    Dim ZHasiraZaisyu As Object
    Dim ZKabeAtu As Object
    Dim ZHutanHaba As Object
    Dim ZKijunTairyoku As Object
    Dim ZKijunGosei As Object
    Dim ZSanteiTairyoku As Object
    Dim ZSanteiGosei As Object
    '--------------------------------------------------------
    Dim SaiKeisanCHK As Boolean
    Dim SaiKeisanCHK1 As Boolean
    '-----------------------------------------------------
    '-------------------------------------------------------
    '---------------------------------------------------------------
    Dim SyahenX As Object
    Dim SyahenY As Object
    Dim SyahenXcos As Object
    Dim SyahenYcos As Object
    '----------------------------------------------
    Dim KanaguKazu As Object
    Dim ComboChkNo As Object
    '----------------------------------------------
    '利用履歴
    Dim CopyHohoChk As Boolean
    Dim KabeSiyoMsg As Boolean
    '------------------------------------------------
    Dim WYaneSyuruiKaju As Object
End Class
