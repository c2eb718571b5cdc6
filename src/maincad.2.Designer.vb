Partial Class maincad
    Inherits System.Windows.Forms.Form
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart2()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(maincad))
        Me.ListBox2 = New System.Windows.Forms.ListBox
        Me.ListBox4 = New System.Windows.Forms.ListBox
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog
        Me.ListBox6 = New System.Windows.Forms.ListBox
        Me.ListBox5 = New System.Windows.Forms.ListBox
        Me.Panel計測 = New System.Windows.Forms.Panel
        Me.Label55 = New System.Windows.Forms.Label
        Me.Label54 = New System.Windows.Forms.Label
        Me.Label計測表示 = New System.Windows.Forms.Label
        Me.main_bord = New System.Windows.Forms.PictureBox
        Me.List接合部ＩＤ一覧 = New System.Windows.Forms.ListBox
        Me.Panel筋かい表 = New System.Windows.Forms.Panel
        Me.GroupBox54 = New System.Windows.Forms.GroupBox
        Me.Label筋かい数４ = New System.Windows.Forms.Label
        Me.Label筋かい数３ = New System.Windows.Forms.Label
        Me.Label筋かい数２ = New System.Windows.Forms.Label
        Me.Label筋かい数１ = New System.Windows.Forms.Label
        Me.グリッド表示ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.StatusStrip1.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.Panel座標面積.SuspendLayout()
        Me.Panelドラッグドロップ.SuspendLayout()
        Me.Panel入力状態.SuspendLayout()
        Me.Panelグリッド分割.SuspendLayout()
        Me.Panel上下階枠.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.Panel設計概要.SuspendLayout()
        Me.GroupBox11.SuspendLayout()
        Me.GroupBox10.SuspendLayout()
        Me.GroupBox16.SuspendLayout()
        Me.GroupBox12.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox15.SuspendLayout()
        Me.GroupBox18.SuspendLayout()
        Me.GroupBox14.SuspendLayout()
        Me.GroupBox13.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.Panel読込条件.SuspendLayout()
        Me.GroupBox31.SuspendLayout()
        Me.GroupBox23.SuspendLayout()
        Me.GroupBox25.SuspendLayout()
        Me.GroupBox24.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox22.SuspendLayout()
        Me.GroupBox20.SuspendLayout()
        Me.GroupBox19.SuspendLayout()
        Me.GroupBox17.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox27.SuspendLayout()
        Me.GroupBox21.SuspendLayout()
        Me.GroupBox9.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.Panel詳細建物重量.SuspendLayout()
        Me.Group床重量3.SuspendLayout()
        Me.GroupBox46.SuspendLayout()
        Me.Group内壁重量3.SuspendLayout()
        Me.GroupBox49.SuspendLayout()
        Me.Group外壁重量3.SuspendLayout()
        Me.GroupBox47.SuspendLayout()
        Me.Group屋根重量3.SuspendLayout()
        Me.GroupBox39.SuspendLayout()
        Me.GroupBox41.SuspendLayout()
        Me.GroupBox43.SuspendLayout()
        Me.GroupBox45.SuspendLayout()
        Me.Groupバルコニー重量2.SuspendLayout()
        Me.Group床重量2.SuspendLayout()
        Me.GroupBox44.SuspendLayout()
        Me.Group内壁重量2.SuspendLayout()
        Me.GroupBox42.SuspendLayout()
        Me.Group外壁重量2.SuspendLayout()
        Me.GroupBox40.SuspendLayout()
        Me.Group屋根重量2.SuspendLayout()
        Me.GroupBox32.SuspendLayout()
        Me.GroupBox35.SuspendLayout()
        Me.GroupBox36.SuspendLayout()
        Me.GroupBox37.SuspendLayout()
        Me.Groupバルコニー重量1.SuspendLayout()
        Me.Group床重量1.SuspendLayout()
        Me.GroupBox38.SuspendLayout()
        Me.Group内壁重量1.SuspendLayout()
        Me.GroupBox33.SuspendLayout()
        Me.Group外壁重量1.SuspendLayout()
        Me.GroupBox34.SuspendLayout()
        Me.Group屋根重量1.SuspendLayout()
        Me.GroupBox26.SuspendLayout()
        Me.GroupBox30.SuspendLayout()
        Me.GroupBox29.SuspendLayout()
        Me.GroupBox28.SuspendLayout()
        Me.Panel属性移動.SuspendLayout()
        Me.Panel進捗.SuspendLayout()
        Me.Panel計測.SuspendLayout()
        CType(Me.main_bord, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel筋かい表.SuspendLayout()
        Me.GroupBox54.SuspendLayout()
        Me.SuspendLayout()
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1, Me.ToolStripStatusLabel2, Me.ToolStripStatusLabel3, Me.ToolStripStatusLabel4})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 753)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(909, 22)
        Me.StatusStrip1.TabIndex = 1
        Me.StatusStrip1.Text = "StatusStrip1"
        Me.StatusStrip1.Visible = False
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.BorderSides = CType((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.ToolStripStatusLabel1.BorderStyle = System.Windows.Forms.Border3DStyle.Sunken
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(624, 17)
        Me.ToolStripStatusLabel1.Spring = True
        Me.ToolStripStatusLabel1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ToolStripStatusLabel2
        '
        Me.ToolStripStatusLabel2.AutoSize = False
        Me.ToolStripStatusLabel2.BorderSides = CType((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.ToolStripStatusLabel2.BorderStyle = System.Windows.Forms.Border3DStyle.Sunken
        Me.ToolStripStatusLabel2.Name = "ToolStripStatusLabel2"
        Me.ToolStripStatusLabel2.Size = New System.Drawing.Size(90, 17)
        '
        'ToolStripStatusLabel3
        '
        Me.ToolStripStatusLabel3.AutoSize = False
        Me.ToolStripStatusLabel3.BorderSides = CType((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.ToolStripStatusLabel3.BorderStyle = System.Windows.Forms.Border3DStyle.Sunken
        Me.ToolStripStatusLabel3.Name = "ToolStripStatusLabel3"
        Me.ToolStripStatusLabel3.Size = New System.Drawing.Size(90, 17)
        '
        'ToolStripStatusLabel4
        '
        Me.ToolStripStatusLabel4.AutoSize = False
        Me.ToolStripStatusLabel4.BorderSides = CType((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.ToolStripStatusLabel4.BorderStyle = System.Windows.Forms.Border3DStyle.Sunken
        Me.ToolStripStatusLabel4.Name = "ToolStripStatusLabel4"
        Me.ToolStripStatusLabel4.Size = New System.Drawing.Size(90, 17)
        '
        'MenuStrip1
        '
        Me.MenuStrip1.BackColor = System.Drawing.Color.White
        Me.MenuStrip1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ファイルToolStripMenuItem, Me.読込履歴ToolStripMenuItem, Me.編集ToolStripMenuItem, Me.表示ToolStripMenuItem, Me.環境設定ToolStripMenuItem, Me.ヘルプToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(984, 24)
        Me.MenuStrip1.TabIndex = 2
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'ファイルToolStripMenuItem
        '
        Me.ファイルToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.新規作成ToolStripMenuItem, Me.ToolStripSeparator7, Me.開くToolStripMenuItem, Me.ToolStripSeparator22, Me.フォルダ変更ToolStripMenuItem, Me.フォルダクリップToolStripMenuItem, Me.ToolStripSeparator6, Me.壁CheckToolStripMenuItem, Me.耐震CheckToolStripMenuItem, Me.ToolStripSeparator2, Me.上書き保存ToolStripMenuItem, Me.名前を付けて保存ToolStripMenuItem, Me.ToolStripSeparator8, Me.WallStatデータ出力ToolStripMenu, Me.WallStatパラメータ複写ToolStripMenu, Me.ToolStripSeparator10, Me.環境設定削除ToolStripMenuItem, Me.詳細建物重量環境設定削除ToolStripMenuItem, Me.詳細建物重量デフォルト読込ToolStripMenuItem, Me.ToolStripSeparator19, Me.フォルダ確認ToolStripMenuItem, Me.ToolStripSeparator11, Me.終了ToolStripMenuItem})
        Me.ファイルToolStripMenuItem.Name = "ファイルToolStripMenuItem"
        Me.ファイルToolStripMenuItem.Size = New System.Drawing.Size(65, 20)
        Me.ファイルToolStripMenuItem.Text = "ファイル"
        '
        '新規作成ToolStripMenuItem
        '
        Me.新規作成ToolStripMenuItem.Name = "新規作成ToolStripMenuItem"
        Me.新規作成ToolStripMenuItem.Size = New System.Drawing.Size(256, 22)
        Me.新規作成ToolStripMenuItem.Text = "新規作成"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(253, 6)
        '
        '開くToolStripMenuItem
        '
        Me.開くToolStripMenuItem.Name = "開くToolStripMenuItem"
        Me.開くToolStripMenuItem.Size = New System.Drawing.Size(256, 22)
        Me.開くToolStripMenuItem.Text = "開　く"
        '
        'ToolStripSeparator22
        '
        Me.ToolStripSeparator22.Name = "ToolStripSeparator22"
        Me.ToolStripSeparator22.Size = New System.Drawing.Size(253, 6)
        '
        'フォルダ変更ToolStripMenuItem
        '
        Me.フォルダ変更ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.デフォルトフォルダToolStripMenuItem, Me.退避フォルダToolStripMenuItem})
        Me.フォルダ変更ToolStripMenuItem.Name = "フォルダ変更ToolStripMenuItem"
        Me.フォルダ変更ToolStripMenuItem.Size = New System.Drawing.Size(256, 22)
        Me.フォルダ変更ToolStripMenuItem.Text = "DATAフォルダから開く"
        '
        'デフォルトフォルダToolStripMenuItem
        '
        Me.デフォルトフォルダToolStripMenuItem.Name = "デフォルトフォルダToolStripMenuItem"
        Me.デフォルトフォルダToolStripMenuItem.Size = New System.Drawing.Size(226, 22)
        Me.デフォルトフォルダToolStripMenuItem.Text = "デフォルトフォルダから開く"
        '
        '退避フォルダToolStripMenuItem
        '
        Me.退避フォルダToolStripMenuItem.Name = "退避フォルダToolStripMenuItem"
        Me.退避フォルダToolStripMenuItem.Size = New System.Drawing.Size(226, 22)
        Me.退避フォルダToolStripMenuItem.Text = "退避フォルダから開く"
        '
        'フォルダクリップToolStripMenuItem
        '
        Me.フォルダクリップToolStripMenuItem.Name = "フォルダクリップToolStripMenuItem"
        Me.フォルダクリップToolStripMenuItem.Size = New System.Drawing.Size(256, 22)
        Me.フォルダクリップToolStripMenuItem.Text = "DATAフォルダをクリップボードへ"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(253, 6)
        '
        '壁CheckToolStripMenuItem
        '
        Me.壁CheckToolStripMenuItem.Name = "壁CheckToolStripMenuItem"
        Me.壁CheckToolStripMenuItem.Size = New System.Drawing.Size(256, 22)
        Me.壁CheckToolStripMenuItem.Text = "壁Check読込"
        '
        '耐震CheckToolStripMenuItem
        '
        Me.耐震CheckToolStripMenuItem.Name = "耐震CheckToolStripMenuItem"
        Me.耐震CheckToolStripMenuItem.Size = New System.Drawing.Size(256, 22)
        Me.耐震CheckToolStripMenuItem.Text = "耐震Check読込"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(253, 6)
        '
        '上書き保存ToolStripMenuItem
        '
        Me.上書き保存ToolStripMenuItem.Name = "上書き保存ToolStripMenuItem"
        Me.上書き保存ToolStripMenuItem.Size = New System.Drawing.Size(256, 22)
        Me.上書き保存ToolStripMenuItem.Text = "上書き保存"
        '
        '名前を付けて保存ToolStripMenuItem
        '
        Me.名前を付けて保存ToolStripMenuItem.Name = "名前を付けて保存ToolStripMenuItem"
        Me.名前を付けて保存ToolStripMenuItem.Size = New System.Drawing.Size(256, 22)
        Me.名前を付けて保存ToolStripMenuItem.Text = "名前を付けて保存"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(253, 6)
        '
        'WallStatデータ出力ToolStripMenu
        '
        Me.WallStatデータ出力ToolStripMenu.Name = "WallStatデータ出力ToolStripMenu"
        Me.WallStatデータ出力ToolStripMenu.Size = New System.Drawing.Size(256, 22)
        Me.WallStatデータ出力ToolStripMenu.Text = "wallstatデータ出力"
        '
        'WallStatパラメータ複写ToolStripMenu
        '
        Me.WallStatパラメータ複写ToolStripMenu.Name = "WallStatパラメータ複写ToolStripMenu"
        Me.WallStatパラメータ複写ToolStripMenu.Size = New System.Drawing.Size(256, 22)
        Me.WallStatパラメータ複写ToolStripMenu.Text = "wallstat←parm.csv複写"
        Me.WallStatパラメータ複写ToolStripMenu.Visible = False
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        Me.ToolStripSeparator10.Size = New System.Drawing.Size(253, 6)
        '
        '環境設定削除ToolStripMenuItem
        '
        Me.環境設定削除ToolStripMenuItem.Name = "環境設定削除ToolStripMenuItem"
        Me.環境設定削除ToolStripMenuItem.Size = New System.Drawing.Size(256, 22)
        Me.環境設定削除ToolStripMenuItem.Text = "環境設定削除"
        '
        '詳細建物重量環境設定削除ToolStripMenuItem
        '
        Me.詳細建物重量環境設定削除ToolStripMenuItem.Name = "詳細建物重量環境設定削除ToolStripMenuItem"
        Me.詳細建物重量環境設定削除ToolStripMenuItem.Size = New System.Drawing.Size(256, 22)
        Me.詳細建物重量環境設定削除ToolStripMenuItem.Text = "詳細建物重量環境設定削除"
        '
        '詳細建物重量デフォルト読込ToolStripMenuItem
        '
        Me.詳細建物重量デフォルト読込ToolStripMenuItem.Name = "詳細建物重量デフォルト読込ToolStripMenuItem"
        Me.詳細建物重量デフォルト読込ToolStripMenuItem.Size = New System.Drawing.Size(256, 22)
        Me.詳細建物重量デフォルト読込ToolStripMenuItem.Text = "詳細建物重量デフォルト値読込"
        '
        'ToolStripSeparator19
        '
        Me.ToolStripSeparator19.Name = "ToolStripSeparator19"
        Me.ToolStripSeparator19.Size = New System.Drawing.Size(253, 6)
        '
        'フォルダ確認ToolStripMenuItem
        '
        Me.フォルダ確認ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.フォルダ確認１ToolStripMenuItem, Me.フォルダ確認２ToolStripMenuItem})
        Me.フォルダ確認ToolStripMenuItem.Name = "フォルダ確認ToolStripMenuItem"
        Me.フォルダ確認ToolStripMenuItem.Size = New System.Drawing.Size(256, 22)
        Me.フォルダ確認ToolStripMenuItem.Text = "倒壊解析Converterフォルダ内確認"
        '
        'フォルダ確認１ToolStripMenuItem
        '
        Me.フォルダ確認１ToolStripMenuItem.Name = "フォルダ確認１ToolStripMenuItem"
        Me.フォルダ確認１ToolStripMenuItem.Size = New System.Drawing.Size(202, 22)
        Me.フォルダ確認１ToolStripMenuItem.Tag = "1"
        Me.フォルダ確認１ToolStripMenuItem.Text = "本体フォルダ"
        '
        'フォルダ確認２ToolStripMenuItem
        '
        Me.フォルダ確認２ToolStripMenuItem.Name = "フォルダ確認２ToolStripMenuItem"
        Me.フォルダ確認２ToolStripMenuItem.Size = New System.Drawing.Size(202, 22)
        Me.フォルダ確認２ToolStripMenuItem.Tag = "2"
        Me.フォルダ確認２ToolStripMenuItem.Text = "デフォルトDATAフォルダ"
        '
        'ToolStripSeparator11
        '
        Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
        Me.ToolStripSeparator11.Size = New System.Drawing.Size(253, 6)
        '
        '終了ToolStripMenuItem
        '
        Me.終了ToolStripMenuItem.Name = "終了ToolStripMenuItem"
        Me.終了ToolStripMenuItem.Size = New System.Drawing.Size(256, 22)
        Me.終了ToolStripMenuItem.Text = "終　了"
        '
        '読込履歴ToolStripMenuItem
        '
        Me.読込履歴ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.読込履歴01ToolStripMenuItem, Me.読込履歴02ToolStripMenuItem, Me.読込履歴03ToolStripMenuItem, Me.読込履歴04ToolStripMenuItem, Me.読込履歴05ToolStripMenuItem, Me.読込履歴06ToolStripMenuItem, Me.読込履歴07ToolStripMenuItem, Me.読込履歴08ToolStripMenuItem, Me.読込履歴09ToolStripMenuItem, Me.読込履歴10ToolStripMenuItem, Me.読込履歴11ToolStripMenuItem, Me.読込履歴12ToolStripMenuItem, Me.読込履歴13ToolStripMenuItem, Me.読込履歴14ToolStripMenuItem, Me.読込履歴15ToolStripMenuItem, Me.読込履歴16ToolStripMenuItem, Me.読込履歴17ToolStripMenuItem, Me.読込履歴18ToolStripMenuItem, Me.読込履歴19ToolStripMenuItem, Me.読込履歴20ToolStripMenuItem, Me.読込履歴クリアToolStripMenuItem})
        Me.読込履歴ToolStripMenuItem.Name = "読込履歴ToolStripMenuItem"
        Me.読込履歴ToolStripMenuItem.Size = New System.Drawing.Size(65, 20)
        Me.読込履歴ToolStripMenuItem.Text = "読込履歴"
        '
        '読込履歴01ToolStripMenuItem
        '
        Me.読込履歴01ToolStripMenuItem.Name = "読込履歴01ToolStripMenuItem"
        Me.読込履歴01ToolStripMenuItem.Size = New System.Drawing.Size(154, 22)
        Me.読込履歴01ToolStripMenuItem.Tag = "1"
        Me.読込履歴01ToolStripMenuItem.Text = "読込履歴01"
        Me.読込履歴01ToolStripMenuItem.ToolTipText = "左クリック：履歴読込" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "右クリック：１行履歴削除"
        Me.読込履歴01ToolStripMenuItem.Visible = False
        '
        '読込履歴02ToolStripMenuItem
        '
        Me.読込履歴02ToolStripMenuItem.Name = "読込履歴02ToolStripMenuItem"
        Me.読込履歴02ToolStripMenuItem.Size = New System.Drawing.Size(154, 22)
        Me.読込履歴02ToolStripMenuItem.Tag = "2"
        Me.読込履歴02ToolStripMenuItem.Text = "読込履歴02"
        Me.読込履歴02ToolStripMenuItem.ToolTipText = "左クリック：履歴読込" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "右クリック：１行履歴削除"
        Me.読込履歴02ToolStripMenuItem.Visible = False
        '
        '読込履歴03ToolStripMenuItem
        '
        Me.読込履歴03ToolStripMenuItem.Name = "読込履歴03ToolStripMenuItem"
        Me.読込履歴03ToolStripMenuItem.Size = New System.Drawing.Size(154, 22)
        Me.読込履歴03ToolStripMenuItem.Tag = "3"
        Me.読込履歴03ToolStripMenuItem.Text = "読込履歴03"
        Me.読込履歴03ToolStripMenuItem.ToolTipText = "左クリック：履歴読込" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "右クリック：１行履歴削除"
        Me.読込履歴03ToolStripMenuItem.Visible = False
        '
        '読込履歴04ToolStripMenuItem
        '
        Me.読込履歴04ToolStripMenuItem.Name = "読込履歴04ToolStripMenuItem"
        Me.読込履歴04ToolStripMenuItem.Size = New System.Drawing.Size(154, 22)
        Me.読込履歴04ToolStripMenuItem.Tag = "4"
        Me.読込履歴04ToolStripMenuItem.Text = "読込履歴04"
        Me.読込履歴04ToolStripMenuItem.ToolTipText = "左クリック：履歴読込" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "右クリック：１行履歴削除"
        Me.読込履歴04ToolStripMenuItem.Visible = False
        '
        '読込履歴05ToolStripMenuItem
        '
        Me.読込履歴05ToolStripMenuItem.Name = "読込履歴05ToolStripMenuItem"
        Me.読込履歴05ToolStripMenuItem.Size = New System.Drawing.Size(154, 22)
        Me.読込履歴05ToolStripMenuItem.Tag = "5"
        Me.読込履歴05ToolStripMenuItem.Text = "読込履歴05"
        Me.読込履歴05ToolStripMenuItem.ToolTipText = "左クリック：履歴読込" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "右クリック：１行履歴削除"
        Me.読込履歴05ToolStripMenuItem.Visible = False
        '
        '読込履歴06ToolStripMenuItem
        '
        Me.読込履歴06ToolStripMenuItem.Name = "読込履歴06ToolStripMenuItem"
        Me.読込履歴06ToolStripMenuItem.Size = New System.Drawing.Size(154, 22)
        Me.読込履歴06ToolStripMenuItem.Tag = "6"
        Me.読込履歴06ToolStripMenuItem.Text = "読込履歴06"
        Me.読込履歴06ToolStripMenuItem.ToolTipText = "左クリック：履歴読込" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "右クリック：１行履歴削除"
        Me.読込履歴06ToolStripMenuItem.Visible = False
        '
        '読込履歴07ToolStripMenuItem
        '
        Me.読込履歴07ToolStripMenuItem.Name = "読込履歴07ToolStripMenuItem"
        Me.読込履歴07ToolStripMenuItem.Size = New System.Drawing.Size(154, 22)
        Me.読込履歴07ToolStripMenuItem.Tag = "7"
        Me.読込履歴07ToolStripMenuItem.Text = "読込履歴07"
        Me.読込履歴07ToolStripMenuItem.ToolTipText = "左クリック：履歴読込" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "右クリック：１行履歴削除"
        Me.読込履歴07ToolStripMenuItem.Visible = False
        '
        '読込履歴08ToolStripMenuItem
        '
        Me.読込履歴08ToolStripMenuItem.Name = "読込履歴08ToolStripMenuItem"
        Me.読込履歴08ToolStripMenuItem.Size = New System.Drawing.Size(154, 22)
        Me.読込履歴08ToolStripMenuItem.Tag = "8"
        Me.読込履歴08ToolStripMenuItem.Text = "読込履歴08"
        Me.読込履歴08ToolStripMenuItem.ToolTipText = "左クリック：履歴読込" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "右クリック：１行履歴削除"
        Me.読込履歴08ToolStripMenuItem.Visible = False
        '
        '読込履歴09ToolStripMenuItem
        '
        Me.読込履歴09ToolStripMenuItem.Name = "読込履歴09ToolStripMenuItem"
        Me.読込履歴09ToolStripMenuItem.Size = New System.Drawing.Size(154, 22)
        Me.読込履歴09ToolStripMenuItem.Tag = "9"
        Me.読込履歴09ToolStripMenuItem.Text = "読込履歴09"
        Me.読込履歴09ToolStripMenuItem.ToolTipText = "左クリック：履歴読込" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "右クリック：１行履歴削除"
        Me.読込履歴09ToolStripMenuItem.Visible = False
        '
        '読込履歴10ToolStripMenuItem
        '
        Me.読込履歴10ToolStripMenuItem.Name = "読込履歴10ToolStripMenuItem"
        Me.読込履歴10ToolStripMenuItem.Size = New System.Drawing.Size(154, 22)
        Me.読込履歴10ToolStripMenuItem.Tag = "10"
        Me.読込履歴10ToolStripMenuItem.Text = "読込履歴10"
        Me.読込履歴10ToolStripMenuItem.ToolTipText = "左クリック：履歴読込" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "右クリック：１行履歴削除"
        Me.読込履歴10ToolStripMenuItem.Visible = False
        '
        '読込履歴11ToolStripMenuItem
        '
        Me.読込履歴11ToolStripMenuItem.Name = "読込履歴11ToolStripMenuItem"
        Me.読込履歴11ToolStripMenuItem.Size = New System.Drawing.Size(154, 22)
        Me.読込履歴11ToolStripMenuItem.Tag = "11"
        Me.読込履歴11ToolStripMenuItem.Text = "読込履歴11"
        Me.読込履歴11ToolStripMenuItem.ToolTipText = "左クリック：履歴読込" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "右クリック：１行履歴削除"
        Me.読込履歴11ToolStripMenuItem.Visible = False
        '
        '読込履歴12ToolStripMenuItem
        '
        Me.読込履歴12ToolStripMenuItem.Name = "読込履歴12ToolStripMenuItem"
        Me.読込履歴12ToolStripMenuItem.Size = New System.Drawing.Size(154, 22)
        Me.読込履歴12ToolStripMenuItem.Tag = "12"
        Me.読込履歴12ToolStripMenuItem.Text = "読込履歴12"
        Me.読込履歴12ToolStripMenuItem.ToolTipText = "左クリック：履歴読込" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "右クリック：１行履歴削除"
        Me.読込履歴12ToolStripMenuItem.Visible = False
        '
        '読込履歴13ToolStripMenuItem
        '
        Me.読込履歴13ToolStripMenuItem.Name = "読込履歴13ToolStripMenuItem"
        Me.読込履歴13ToolStripMenuItem.Size = New System.Drawing.Size(154, 22)
        Me.読込履歴13ToolStripMenuItem.Tag = "13"
        Me.読込履歴13ToolStripMenuItem.Text = "読込履歴13"
        Me.読込履歴13ToolStripMenuItem.ToolTipText = "左クリック：履歴読込" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "右クリック：１行履歴削除"
        Me.読込履歴13ToolStripMenuItem.Visible = False
        '
        '読込履歴14ToolStripMenuItem
        '
        Me.読込履歴14ToolStripMenuItem.Name = "読込履歴14ToolStripMenuItem"
        Me.読込履歴14ToolStripMenuItem.Size = New System.Drawing.Size(154, 22)
        Me.読込履歴14ToolStripMenuItem.Tag = "14"
        Me.読込履歴14ToolStripMenuItem.Text = "読込履歴14"
        Me.読込履歴14ToolStripMenuItem.ToolTipText = "左クリック：履歴読込" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "右クリック：１行履歴削除"
        Me.読込履歴14ToolStripMenuItem.Visible = False
        '
        '読込履歴15ToolStripMenuItem
        '
        Me.読込履歴15ToolStripMenuItem.Name = "読込履歴15ToolStripMenuItem"
        Me.読込履歴15ToolStripMenuItem.Size = New System.Drawing.Size(154, 22)
        Me.読込履歴15ToolStripMenuItem.Tag = "15"
        Me.読込履歴15ToolStripMenuItem.Text = "読込履歴15"
        Me.読込履歴15ToolStripMenuItem.ToolTipText = "左クリック：履歴読込" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "右クリック：１行履歴削除"
        Me.読込履歴15ToolStripMenuItem.Visible = False
        '
        '読込履歴16ToolStripMenuItem
        '
        Me.読込履歴16ToolStripMenuItem.Name = "読込履歴16ToolStripMenuItem"
        Me.読込履歴16ToolStripMenuItem.Size = New System.Drawing.Size(154, 22)
        Me.読込履歴16ToolStripMenuItem.Tag = "16"
        Me.読込履歴16ToolStripMenuItem.Text = "読込履歴16"
        Me.読込履歴16ToolStripMenuItem.ToolTipText = "左クリック：履歴読込" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "右クリック：１行履歴削除"
        Me.読込履歴16ToolStripMenuItem.Visible = False
        '
        '読込履歴17ToolStripMenuItem
        '
        Me.読込履歴17ToolStripMenuItem.Name = "読込履歴17ToolStripMenuItem"
        Me.読込履歴17ToolStripMenuItem.Size = New System.Drawing.Size(154, 22)
        Me.読込履歴17ToolStripMenuItem.Tag = "17"
        Me.読込履歴17ToolStripMenuItem.Text = "読込履歴17"
        Me.読込履歴17ToolStripMenuItem.ToolTipText = "左クリック：履歴読込" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "右クリック：１行履歴削除"
        Me.読込履歴17ToolStripMenuItem.Visible = False
        '
        '読込履歴18ToolStripMenuItem
        '
        Me.読込履歴18ToolStripMenuItem.Name = "読込履歴18ToolStripMenuItem"
        Me.読込履歴18ToolStripMenuItem.Size = New System.Drawing.Size(154, 22)
        Me.読込履歴18ToolStripMenuItem.Tag = "18"
        Me.読込履歴18ToolStripMenuItem.Text = "読込履歴18"
        Me.読込履歴18ToolStripMenuItem.ToolTipText = "左クリック：履歴読込" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "右クリック：１行履歴削除"
        Me.読込履歴18ToolStripMenuItem.Visible = False
        '
        '読込履歴19ToolStripMenuItem
        '
        Me.読込履歴19ToolStripMenuItem.Name = "読込履歴19ToolStripMenuItem"
        Me.読込履歴19ToolStripMenuItem.Size = New System.Drawing.Size(154, 22)
        Me.読込履歴19ToolStripMenuItem.Tag = "19"
        Me.読込履歴19ToolStripMenuItem.Text = "読込履歴19"
        Me.読込履歴19ToolStripMenuItem.ToolTipText = "左クリック：履歴読込" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "右クリック：１行履歴削除"
        Me.読込履歴19ToolStripMenuItem.Visible = False
        '
        '読込履歴20ToolStripMenuItem
        '
        Me.読込履歴20ToolStripMenuItem.Name = "読込履歴20ToolStripMenuItem"
        Me.読込履歴20ToolStripMenuItem.Size = New System.Drawing.Size(154, 22)
        Me.読込履歴20ToolStripMenuItem.Tag = "20"
        Me.読込履歴20ToolStripMenuItem.Text = "読込履歴20"
        Me.読込履歴20ToolStripMenuItem.ToolTipText = "左クリック：履歴読込" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "右クリック：１行履歴削除"
        Me.読込履歴20ToolStripMenuItem.Visible = False
        '
        '読込履歴クリアToolStripMenuItem
        '
        Me.読込履歴クリアToolStripMenuItem.Name = "読込履歴クリアToolStripMenuItem"
        Me.読込履歴クリアToolStripMenuItem.Size = New System.Drawing.Size(154, 22)
        Me.読込履歴クリアToolStripMenuItem.Text = "全読込履歴削除"
        Me.読込履歴クリアToolStripMenuItem.Visible = False
        '
        '編集ToolStripMenuItem
        '
        Me.編集ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.戻るToolStripMenuItem, Me.ToolStripSeparator12, Me.補助線全削除ToolStripMenuItem, Me.ToolStripSeparator14, Me.単柱全削除ToolStripMenuItem, Me.横架材全削除ToolStripMenuItem, Me.筋かい全削除ToolStripMenuItem, Me.制震壁全削除ToolStripMenuItem, Me.四角床全削除ToolStripMenuItem, Me.壁全削除ToolStripMenuItem, Me.床面積ライン全削除ToolStripMenuItem, Me.壁長さライン全削除ToolStripMenuItem, Me.ToolStripSeparator16, Me.柱接合部パラメータＩＤ変更ToolStripMenuItem, Me.ToolStripSeparator20, Me.床版自動作成ToolStripMenuItem, Me.表示座標範囲外削除ToolStripMenuItem, Me.表示座標範囲線削除ToolStripMenuItem})
        Me.編集ToolStripMenuItem.Name = "編集ToolStripMenuItem"
        Me.編集ToolStripMenuItem.Size = New System.Drawing.Size(53, 20)
        Me.編集ToolStripMenuItem.Text = "編　集"
        '
        '戻るToolStripMenuItem
        '
        Me.戻るToolStripMenuItem.Name = "戻るToolStripMenuItem"
        Me.戻るToolStripMenuItem.Size = New System.Drawing.Size(226, 22)
        Me.戻るToolStripMenuItem.Text = "１つ戻る"
        '
        'ToolStripSeparator12
        '
        Me.ToolStripSeparator12.Name = "ToolStripSeparator12"
        Me.ToolStripSeparator12.Size = New System.Drawing.Size(223, 6)
        '
        '補助線全削除ToolStripMenuItem
        '
        Me.補助線全削除ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.補助線削除表示階ToolStripMenuItem, Me.補助線削除全階ToolStripMenuItem})
        Me.補助線全削除ToolStripMenuItem.Name = "補助線全削除ToolStripMenuItem"
        Me.補助線全削除ToolStripMenuItem.Size = New System.Drawing.Size(226, 22)
        Me.補助線全削除ToolStripMenuItem.Text = "補助線全削除"
        '
        '補助線削除表示階ToolStripMenuItem
        '
        Me.補助線削除表示階ToolStripMenuItem.Name = "補助線削除表示階ToolStripMenuItem"
        Me.補助線削除表示階ToolStripMenuItem.Size = New System.Drawing.Size(106, 22)
        Me.補助線削除表示階ToolStripMenuItem.Text = "表示階"
        '
        '補助線削除全階ToolStripMenuItem
        '
        Me.補助線削除全階ToolStripMenuItem.Name = "補助線削除全階ToolStripMenuItem"
        Me.補助線削除全階ToolStripMenuItem.Size = New System.Drawing.Size(106, 22)
        Me.補助線削除全階ToolStripMenuItem.Text = "全階"
        '
        'ToolStripSeparator14
        '
        Me.ToolStripSeparator14.Name = "ToolStripSeparator14"
        Me.ToolStripSeparator14.Size = New System.Drawing.Size(223, 6)
        '
        '単柱全削除ToolStripMenuItem
        '
        Me.単柱全削除ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.単柱削除表示階ToolStripMenuItem, Me.単柱削除全階ToolStripMenuItem})
        Me.単柱全削除ToolStripMenuItem.Name = "単柱全削除ToolStripMenuItem"
        Me.単柱全削除ToolStripMenuItem.Size = New System.Drawing.Size(226, 22)
        Me.単柱全削除ToolStripMenuItem.Tag = "1"
        Me.単柱全削除ToolStripMenuItem.Text = "柱全削除"
        '
        '単柱削除表示階ToolStripMenuItem
        '
        Me.単柱削除表示階ToolStripMenuItem.Name = "単柱削除表示階ToolStripMenuItem"
        Me.単柱削除表示階ToolStripMenuItem.Size = New System.Drawing.Size(106, 22)
        Me.単柱削除表示階ToolStripMenuItem.Text = "表示階"
        '
        '単柱削除全階ToolStripMenuItem
        '
        Me.単柱削除全階ToolStripMenuItem.Name = "単柱削除全階ToolStripMenuItem"
        Me.単柱削除全階ToolStripMenuItem.Size = New System.Drawing.Size(106, 22)
        Me.単柱削除全階ToolStripMenuItem.Text = "全階"
        '
        '横架材全削除ToolStripMenuItem
        '
        Me.横架材全削除ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.横架材削除表示階ToolStripMenuItem, Me.横架材削除全階ToolStripMenuItem})
        Me.横架材全削除ToolStripMenuItem.Name = "横架材全削除ToolStripMenuItem"
        Me.横架材全削除ToolStripMenuItem.Size = New System.Drawing.Size(226, 22)
        Me.横架材全削除ToolStripMenuItem.Text = "横架材全削除"
        '
        '横架材削除表示階ToolStripMenuItem
        '
        Me.横架材削除表示階ToolStripMenuItem.Name = "横架材削除表示階ToolStripMenuItem"
        Me.横架材削除表示階ToolStripMenuItem.Size = New System.Drawing.Size(106, 22)
        Me.横架材削除表示階ToolStripMenuItem.Text = "表示階"
        '
        '横架材削除全階ToolStripMenuItem
        '
        Me.横架材削除全階ToolStripMenuItem.Name = "横架材削除全階ToolStripMenuItem"
        Me.横架材削除全階ToolStripMenuItem.Size = New System.Drawing.Size(106, 22)
        Me.横架材削除全階ToolStripMenuItem.Text = "全階"
        '
        '筋かい全削除ToolStripMenuItem
        '
        Me.筋かい全削除ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.筋かい削除表示階ToolStripMenuItem, Me.筋かい削除全階ToolStripMenuItem})
        Me.筋かい全削除ToolStripMenuItem.Name = "筋かい全削除ToolStripMenuItem"
        Me.筋かい全削除ToolStripMenuItem.Size = New System.Drawing.Size(226, 22)
        Me.筋かい全削除ToolStripMenuItem.Text = "筋かい全削除"
        '
        '筋かい削除表示階ToolStripMenuItem
        '
        Me.筋かい削除表示階ToolStripMenuItem.Name = "筋かい削除表示階ToolStripMenuItem"
        Me.筋かい削除表示階ToolStripMenuItem.Size = New System.Drawing.Size(106, 22)
        Me.筋かい削除表示階ToolStripMenuItem.Text = "表示階"
        '
        '筋かい削除全階ToolStripMenuItem
        '
        Me.筋かい削除全階ToolStripMenuItem.Name = "筋かい削除全階ToolStripMenuItem"
        Me.筋かい削除全階ToolStripMenuItem.Size = New System.Drawing.Size(106, 22)
        Me.筋かい削除全階ToolStripMenuItem.Text = "全階"
        '
        '制震壁全削除ToolStripMenuItem
        '
        Me.制震壁全削除ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.制震壁削除表示階ToolStripMenuItem, Me.制震壁削除全階ToolStripMenuItem})
        Me.制震壁全削除ToolStripMenuItem.Name = "制震壁全削除ToolStripMenuItem"
        Me.制震壁全削除ToolStripMenuItem.Size = New System.Drawing.Size(226, 22)
        Me.制震壁全削除ToolStripMenuItem.Text = "制振壁全削除"
        '
        '制震壁削除表示階ToolStripMenuItem
        '
        Me.制震壁削除表示階ToolStripMenuItem.Name = "制震壁削除表示階ToolStripMenuItem"
        Me.制震壁削除表示階ToolStripMenuItem.Size = New System.Drawing.Size(106, 22)
        Me.制震壁削除表示階ToolStripMenuItem.Text = "表示階"
        '
        '制震壁削除全階ToolStripMenuItem
        '
        Me.制震壁削除全階ToolStripMenuItem.Name = "制震壁削除全階ToolStripMenuItem"
        Me.制震壁削除全階ToolStripMenuItem.Size = New System.Drawing.Size(106, 22)
        Me.制震壁削除全階ToolStripMenuItem.Text = "全階"
        '
        '四角床全削除ToolStripMenuItem
        '
        Me.四角床全削除ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.四角床削除表示階ToolStripMenuItem, Me.四角床削除全階ToolStripMenuItem})
        Me.四角床全削除ToolStripMenuItem.Name = "四角床全削除ToolStripMenuItem"
        Me.四角床全削除ToolStripMenuItem.Size = New System.Drawing.Size(226, 22)
        Me.四角床全削除ToolStripMenuItem.Text = "水平構面全削除"
        '
        '四角床削除表示階ToolStripMenuItem
        '
        Me.四角床削除表示階ToolStripMenuItem.Name = "四角床削除表示階ToolStripMenuItem"
        Me.四角床削除表示階ToolStripMenuItem.Size = New System.Drawing.Size(106, 22)
        Me.四角床削除表示階ToolStripMenuItem.Text = "表示階"
        '
        '四角床削除全階ToolStripMenuItem
        '
        Me.四角床削除全階ToolStripMenuItem.Name = "四角床削除全階ToolStripMenuItem"
        Me.四角床削除全階ToolStripMenuItem.Size = New System.Drawing.Size(106, 22)
        Me.四角床削除全階ToolStripMenuItem.Text = "全階"
        '
        '壁全削除ToolStripMenuItem
        '
        Me.壁全削除ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.壁削除表示階ToolStripMenuItem, Me.壁削除全階ToolStripMenuItem})
        Me.壁全削除ToolStripMenuItem.Name = "壁全削除ToolStripMenuItem"
        Me.壁全削除ToolStripMenuItem.Size = New System.Drawing.Size(226, 22)
        Me.壁全削除ToolStripMenuItem.Text = "壁全削除"
        '
        '壁削除表示階ToolStripMenuItem
        '
        Me.壁削除表示階ToolStripMenuItem.Name = "壁削除表示階ToolStripMenuItem"
        Me.壁削除表示階ToolStripMenuItem.Size = New System.Drawing.Size(106, 22)
        Me.壁削除表示階ToolStripMenuItem.Text = "表示階"
        '
        '壁削除全階ToolStripMenuItem
        '
        Me.壁削除全階ToolStripMenuItem.Name = "壁削除全階ToolStripMenuItem"
        Me.壁削除全階ToolStripMenuItem.Size = New System.Drawing.Size(106, 22)
        Me.壁削除全階ToolStripMenuItem.Text = "全階"
        '
        '床面積ライン全削除ToolStripMenuItem
        '
        Me.床面積ライン全削除ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.床面積ライン削除表示階ToolStripMenuItem, Me.床面積ライン削除全階ToolStripMenuItem})
        Me.床面積ライン全削除ToolStripMenuItem.Name = "床面積ライン全削除ToolStripMenuItem"
        Me.床面積ライン全削除ToolStripMenuItem.Size = New System.Drawing.Size(226, 22)
        Me.床面積ライン全削除ToolStripMenuItem.Text = "面積ライン全削除"
        '
        '床面積ライン削除表示階ToolStripMenuItem
        '
        Me.床面積ライン削除表示階ToolStripMenuItem.Name = "床面積ライン削除表示階ToolStripMenuItem"
        Me.床面積ライン削除表示階ToolStripMenuItem.Size = New System.Drawing.Size(106, 22)
        Me.床面積ライン削除表示階ToolStripMenuItem.Text = "表示階"
        '
        '床面積ライン削除全階ToolStripMenuItem
        '
        Me.床面積ライン削除全階ToolStripMenuItem.Name = "床面積ライン削除全階ToolStripMenuItem"
        Me.床面積ライン削除全階ToolStripMenuItem.Size = New System.Drawing.Size(106, 22)
        Me.床面積ライン削除全階ToolStripMenuItem.Text = "全階"
        '
        '壁長さライン全削除ToolStripMenuItem
        '
        Me.壁長さライン全削除ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.壁長さライン削除表示階ToolStripMenuItem, Me.壁長さライン削除全階ToolStripMenuItem})
        Me.壁長さライン全削除ToolStripMenuItem.Name = "壁長さライン全削除ToolStripMenuItem"
        Me.壁長さライン全削除ToolStripMenuItem.Size = New System.Drawing.Size(226, 22)
        Me.壁長さライン全削除ToolStripMenuItem.Text = "壁長ライン全削除"
        '
        '壁長さライン削除表示階ToolStripMenuItem
        '
        Me.壁長さライン削除表示階ToolStripMenuItem.Name = "壁長さライン削除表示階ToolStripMenuItem"
        Me.壁長さライン削除表示階ToolStripMenuItem.Size = New System.Drawing.Size(106, 22)
        Me.壁長さライン削除表示階ToolStripMenuItem.Text = "表示階"
        '
        '壁長さライン削除全階ToolStripMenuItem
        '
        Me.壁長さライン削除全階ToolStripMenuItem.Name = "壁長さライン削除全階ToolStripMenuItem"
        Me.壁長さライン削除全階ToolStripMenuItem.Size = New System.Drawing.Size(106, 22)
        Me.壁長さライン削除全階ToolStripMenuItem.Text = "全階"
        '
        'ToolStripSeparator16
        '
        Me.ToolStripSeparator16.Name = "ToolStripSeparator16"
        Me.ToolStripSeparator16.Size = New System.Drawing.Size(223, 6)
        '
        '柱接合部パラメータＩＤ変更ToolStripMenuItem
        '
        Me.柱接合部パラメータＩＤ変更ToolStripMenuItem.Name = "柱接合部パラメータＩＤ変更ToolStripMenuItem"
        Me.柱接合部パラメータＩＤ変更ToolStripMenuItem.Size = New System.Drawing.Size(226, 22)
        Me.柱接合部パラメータＩＤ変更ToolStripMenuItem.Text = "柱接合部パラメータＩＤ変更"
        '
        'ToolStripSeparator20
        '
        Me.ToolStripSeparator20.Name = "ToolStripSeparator20"
        Me.ToolStripSeparator20.Size = New System.Drawing.Size(223, 6)
        '
        '床版自動作成ToolStripMenuItem
        '
        Me.床版自動作成ToolStripMenuItem.Name = "床版自動作成ToolStripMenuItem"
        Me.床版自動作成ToolStripMenuItem.Size = New System.Drawing.Size(226, 22)
        Me.床版自動作成ToolStripMenuItem.Text = "水平構面自動作成"
        '
        '表示座標範囲外削除ToolStripMenuItem
        '
        Me.表示座標範囲外削除ToolStripMenuItem.Name = "表示座標範囲外削除ToolStripMenuItem"
        Me.表示座標範囲外削除ToolStripMenuItem.Size = New System.Drawing.Size(226, 22)
        Me.表示座標範囲外削除ToolStripMenuItem.Text = "表示座標範囲外ＤＡＴＡ削除"
        '
        '表示座標範囲線削除ToolStripMenuItem
        '
        Me.表示座標範囲線削除ToolStripMenuItem.Name = "表示座標範囲線削除ToolStripMenuItem"
        Me.表示座標範囲線削除ToolStripMenuItem.Size = New System.Drawing.Size(226, 22)
        Me.表示座標範囲線削除ToolStripMenuItem.Text = "表示座標範囲線削除"
        '
        '表示ToolStripMenuItem
        '
        Me.表示ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.補助線表示ToolStripMenuItem, Me.グリッド表示ToolStripMenuItem, Me.ToolStripSeparator13, Me.斜部材表示ToolStripMenuItem, Me.ToolStripSeparator18, Me.全部材一括表示ToolStripMenuItem, Me.壁同時表示ToolStripMenuItem, Me.横架材入力時床材表示有ToolStripMenuItem, Me.柱部材寸法表示ToolStripMenuItem, Me.横架材のみ表示ToolStripMenuItem, Me.下層横架材等ToolStripMenuItem, Me.ToolStripSeparator9, Me.柱端部接合部ＩＤ表示ToolStripMenuItem, Me.横架材端部接合部ＩＤ表示ToolStripMenuItem, Me.ToolStripSeparator15, Me.部材リスト表示ToolStripMenuItem, Me.部材リスト表拡幅ToolStripMenuItem, Me.ToolStripSeparator17, Me.階柱のみ端点ToolStripMenuItem, Me.ToolStripSeparator23, Me.表示座標範囲線表示ToolStripMenuItem})
        Me.表示ToolStripMenuItem.Name = "表示ToolStripMenuItem"
        Me.表示ToolStripMenuItem.Size = New System.Drawing.Size(53, 20)
        Me.表示ToolStripMenuItem.Text = "表　示"
        '
        '補助線表示ToolStripMenuItem
        '
        Me.補助線表示ToolStripMenuItem.Name = "補助線表示ToolStripMenuItem"
        Me.補助線表示ToolStripMenuItem.Size = New System.Drawing.Size(322, 22)
        Me.補助線表示ToolStripMenuItem.Text = "補助線表示"
        '
        'ToolStripSeparator13
        '
        Me.ToolStripSeparator13.Name = "ToolStripSeparator13"
        Me.ToolStripSeparator13.Size = New System.Drawing.Size(319, 6)
        '
        '斜部材表示ToolStripMenuItem
        '
        Me.斜部材表示ToolStripMenuItem.Name = "斜部材表示ToolStripMenuItem"
        Me.斜部材表示ToolStripMenuItem.Size = New System.Drawing.Size(322, 22)
        Me.斜部材表示ToolStripMenuItem.Text = "斜め部材の表示"
        '
        'ToolStripSeparator18
        '
        Me.ToolStripSeparator18.Name = "ToolStripSeparator18"
        Me.ToolStripSeparator18.Size = New System.Drawing.Size(319, 6)
        '
        '全部材一括表示ToolStripMenuItem
        '
        Me.全部材一括表示ToolStripMenuItem.Name = "全部材一括表示ToolStripMenuItem"
        Me.全部材一括表示ToolStripMenuItem.Size = New System.Drawing.Size(322, 22)
        Me.全部材一括表示ToolStripMenuItem.Text = "全部材　一括表示有"
        '
        '壁同時表示ToolStripMenuItem
        '
        Me.壁同時表示ToolStripMenuItem.Name = "壁同時表示ToolStripMenuItem"
        Me.壁同時表示ToolStripMenuItem.Size = New System.Drawing.Size(322, 22)
        Me.壁同時表示ToolStripMenuItem.Text = "壁入力時　壁１・壁２・壁３　同時表示有"
        '
        '横架材入力時床材表示有ToolStripMenuItem
        '
        Me.横架材入力時床材表示有ToolStripMenuItem.Name = "横架材入力時床材表示有ToolStripMenuItem"
        Me.横架材入力時床材表示有ToolStripMenuItem.Size = New System.Drawing.Size(322, 22)
        Me.横架材入力時床材表示有ToolStripMenuItem.Text = "横架材入力時　壁・筋かい・水平構面　表示有"
        '
        '柱部材寸法表示ToolStripMenuItem
        '
        Me.柱部材寸法表示ToolStripMenuItem.Name = "柱部材寸法表示ToolStripMenuItem"
        Me.柱部材寸法表示ToolStripMenuItem.Size = New System.Drawing.Size(322, 22)
        Me.柱部材寸法表示ToolStripMenuItem.Text = "柱＋部材寸法表示"
        '
        '横架材のみ表示ToolStripMenuItem
        '
        Me.横架材のみ表示ToolStripMenuItem.Name = "横架材のみ表示ToolStripMenuItem"
        Me.横架材のみ表示ToolStripMenuItem.Size = New System.Drawing.Size(322, 22)
        Me.横架材のみ表示ToolStripMenuItem.Text = "横架材＋部材寸法表示"
        '
        '下層横架材等ToolStripMenuItem
        '
        Me.下層横架材等ToolStripMenuItem.Name = "下層横架材等ToolStripMenuItem"
        Me.下層横架材等ToolStripMenuItem.Size = New System.Drawing.Size(322, 22)
        Me.下層横架材等ToolStripMenuItem.Text = "下層横架材等表示"
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(319, 6)
        '
        '柱端部接合部ＩＤ表示ToolStripMenuItem
        '
        Me.柱端部接合部ＩＤ表示ToolStripMenuItem.Name = "柱端部接合部ＩＤ表示ToolStripMenuItem"
        Me.柱端部接合部ＩＤ表示ToolStripMenuItem.Size = New System.Drawing.Size(322, 22)
        Me.柱端部接合部ＩＤ表示ToolStripMenuItem.Text = "柱端部接合部ＩＤ表示"
        '
        '横架材端部接合部ＩＤ表示ToolStripMenuItem
        '
        Me.横架材端部接合部ＩＤ表示ToolStripMenuItem.Name = "横架材端部接合部ＩＤ表示ToolStripMenuItem"
        Me.横架材端部接合部ＩＤ表示ToolStripMenuItem.Size = New System.Drawing.Size(322, 22)
        Me.横架材端部接合部ＩＤ表示ToolStripMenuItem.Text = "横架材端部接合部ＩＤ表示"
        '
        'ToolStripSeparator15
        '
        Me.ToolStripSeparator15.Name = "ToolStripSeparator15"
        Me.ToolStripSeparator15.Size = New System.Drawing.Size(319, 6)
        '
        '部材リスト表示ToolStripMenuItem
        '
        Me.部材リスト表示ToolStripMenuItem.Name = "部材リスト表示ToolStripMenuItem"
        Me.部材リスト表示ToolStripMenuItem.Size = New System.Drawing.Size(322, 22)
        Me.部材リスト表示ToolStripMenuItem.Text = "部材リスト表　表示"
        '
        '部材リスト表拡幅ToolStripMenuItem
        '
        Me.部材リスト表拡幅ToolStripMenuItem.Name = "部材リスト表拡幅ToolStripMenuItem"
        Me.部材リスト表拡幅ToolStripMenuItem.Size = New System.Drawing.Size(322, 22)
        Me.部材リスト表拡幅ToolStripMenuItem.Text = "部材リスト表　拡幅"
        Me.部材リスト表拡幅ToolStripMenuItem.Visible = False
        '
        'ToolStripSeparator17
        '
        Me.ToolStripSeparator17.Name = "ToolStripSeparator17"
        Me.ToolStripSeparator17.Size = New System.Drawing.Size(319, 6)
        '
        '階柱のみ端点ToolStripMenuItem
        '
        Me.階柱のみ端点ToolStripMenuItem.Name = "階柱のみ端点ToolStripMenuItem"
        Me.階柱のみ端点ToolStripMenuItem.Size = New System.Drawing.Size(322, 22)
        Me.階柱のみ端点ToolStripMenuItem.Text = "その階の柱座標を端点とする"
        '
        'ToolStripSeparator23
        '
        Me.ToolStripSeparator23.Name = "ToolStripSeparator23"
        Me.ToolStripSeparator23.Size = New System.Drawing.Size(319, 6)
        '
        '表示座標範囲線表示ToolStripMenuItem
        '
        Me.表示座標範囲線表示ToolStripMenuItem.Name = "表示座標範囲線表示ToolStripMenuItem"
        Me.表示座標範囲線表示ToolStripMenuItem.Size = New System.Drawing.Size(322, 22)
        Me.表示座標範囲線表示ToolStripMenuItem.Text = "表示座標範囲線表示"
        '
        '環境設定ToolStripMenuItem
        '
        Me.環境設定ToolStripMenuItem.Name = "環境設定ToolStripMenuItem"
        Me.環境設定ToolStripMenuItem.Size = New System.Drawing.Size(65, 20)
        Me.環境設定ToolStripMenuItem.Text = "環境設定"
        '
        'ヘルプToolStripMenuItem
        '
        Me.ヘルプToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ヘルプToolStripMenuItem1, Me.wallstatToolStripMenuItem, Me.詳細建物重量から各階重量ToolStripMenuItem, Me.起動不具合ToolStripMenuItem, Me.赤枠異常ToolStripMenuItem, Me.ToolStripSeparator25, Me.免責ToolStripMenuItem, Me.ToolStripSeparator21, Me.バージョン情報ToolStripMenuItem})
        Me.ヘルプToolStripMenuItem.Name = "ヘルプToolStripMenuItem"
        Me.ヘルプToolStripMenuItem.Size = New System.Drawing.Size(53, 20)
        Me.ヘルプToolStripMenuItem.Text = "ヘルプ"
        '
        'ヘルプToolStripMenuItem1
        '
        Me.ヘルプToolStripMenuItem1.Name = "ヘルプToolStripMenuItem1"
        Me.ヘルプToolStripMenuItem1.Size = New System.Drawing.Size(322, 22)
        Me.ヘルプToolStripMenuItem1.Text = "ヘルプ"
        '
        'wallstatToolStripMenuItem
        '
        Me.wallstatToolStripMenuItem.Name = "wallstatToolStripMenuItem"
        Me.wallstatToolStripMenuItem.Size = New System.Drawing.Size(322, 22)
        Me.wallstatToolStripMenuItem.Text = "・wallstat について"
        '
        '詳細建物重量から各階重量ToolStripMenuItem
        '
        Me.詳細建物重量から各階重量ToolStripMenuItem.Name = "詳細建物重量から各階重量ToolStripMenuItem"
        Me.詳細建物重量から各階重量ToolStripMenuItem.Size = New System.Drawing.Size(322, 22)
        Me.詳細建物重量から各階重量ToolStripMenuItem.Text = "・詳細建物重量から各階重量"
        '
        '起動不具合ToolStripMenuItem
        '
        Me.起動不具合ToolStripMenuItem.Name = "起動不具合ToolStripMenuItem"
        Me.起動不具合ToolStripMenuItem.Size = New System.Drawing.Size(322, 22)
        Me.起動不具合ToolStripMenuItem.Text = "・起動状態が、今までと違う場合"
        '
        '赤枠異常ToolStripMenuItem
        '
        Me.赤枠異常ToolStripMenuItem.Name = "赤枠異常ToolStripMenuItem"
        Me.赤枠異常ToolStripMenuItem.Size = New System.Drawing.Size(322, 22)
        Me.赤枠異常ToolStripMenuItem.Text = "・入力時、赤枠・赤線が予定と違う位置の場合"
        '
        'ToolStripSeparator25
        '
        Me.ToolStripSeparator25.Name = "ToolStripSeparator25"
        Me.ToolStripSeparator25.Size = New System.Drawing.Size(319, 6)
        '
        '免責ToolStripMenuItem
        '
        Me.免責ToolStripMenuItem.Name = "免責ToolStripMenuItem"
        Me.免責ToolStripMenuItem.Size = New System.Drawing.Size(322, 22)
        Me.免責ToolStripMenuItem.Text = "プログラム使用上の免責"
        '
        'ToolStripSeparator21
        '
        Me.ToolStripSeparator21.Name = "ToolStripSeparator21"
        Me.ToolStripSeparator21.Size = New System.Drawing.Size(319, 6)
        '
        'バージョン情報ToolStripMenuItem
        '
        Me.バージョン情報ToolStripMenuItem.Name = "バージョン情報ToolStripMenuItem"
        Me.バージョン情報ToolStripMenuItem.Size = New System.Drawing.Size(322, 22)
        Me.バージョン情報ToolStripMenuItem.Text = "バージョン情報"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.BackColor = System.Drawing.SystemColors.Control
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStrip新規作成, Me.ToolStrip開く, Me.ToolStrip保存, Me.ToolStripSeparator1, Me.ToolStrip再表示, Me.ToolStrip戻る, Me.ToolStripSeparator3, Me.ToolStrip標準, Me.ToolStrip拡大１, Me.ToolStrip縮小, Me.ToolStrip拡大２, Me.ToolStrip上移動, Me.ToolStrip下移動, Me.ToolStrip左移動, Me.ToolStrip右移動, Me.ToolStripSeparator4, Me.ToolStrip概要, Me.ToolStrip１階, Me.ToolStrip２階, Me.ToolStrip３階, Me.ToolStripＲ階, Me.ToolStripSeparator5, Me.ToolStripヘルプ, Me.ToolStripSeparator40, Me.ToolStrip補助線})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 24)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Padding = New System.Windows.Forms.Padding(0)
        Me.ToolStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.ToolStrip1.Size = New System.Drawing.Size(984, 25)
        Me.ToolStrip1.TabIndex = 3
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'ToolStrip新規作成
        '
        Me.ToolStrip新規作成.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStrip新規作成.Image = CType(resources.GetObject("ToolStrip新規作成.Image"), System.Drawing.Image)
        Me.ToolStrip新規作成.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStrip新規作成.Name = "ToolStrip新規作成"
        Me.ToolStrip新規作成.Size = New System.Drawing.Size(23, 22)
        Me.ToolStrip新規作成.Tag = "1"
        Me.ToolStrip新規作成.Text = "ToolStripButton1"
        Me.ToolStrip新規作成.ToolTipText = "新規作成"
        '
        'ToolStrip開く
        '
        Me.ToolStrip開く.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStrip開く.Image = CType(resources.GetObject("ToolStrip開く.Image"), System.Drawing.Image)
        Me.ToolStrip開く.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStrip開く.Name = "ToolStrip開く"
        Me.ToolStrip開く.Size = New System.Drawing.Size(23, 22)
        Me.ToolStrip開く.Tag = "2"
        Me.ToolStrip開く.Text = "ToolStripButton2"
        Me.ToolStrip開く.ToolTipText = "開く"
        '
        'ToolStrip保存
        '
        Me.ToolStrip保存.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStrip保存.Image = CType(resources.GetObject("ToolStrip保存.Image"), System.Drawing.Image)
        Me.ToolStrip保存.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStrip保存.Name = "ToolStrip保存"
        Me.ToolStrip保存.Size = New System.Drawing.Size(23, 22)
        Me.ToolStrip保存.Tag = "3"
        Me.ToolStrip保存.Text = "ToolStripButton3"
        Me.ToolStrip保存.ToolTipText = "保存"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStrip再表示
        '
        Me.ToolStrip再表示.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStrip再表示.Image = CType(resources.GetObject("ToolStrip再表示.Image"), System.Drawing.Image)
        Me.ToolStrip再表示.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStrip再表示.Name = "ToolStrip再表示"
        Me.ToolStrip再表示.Size = New System.Drawing.Size(23, 22)
        Me.ToolStrip再表示.Tag = "5"
        Me.ToolStrip再表示.Text = "ToolStripButton5"
        Me.ToolStrip再表示.ToolTipText = "再表示"
        '
        'ToolStrip戻る
        '
        Me.ToolStrip戻る.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStrip戻る.Image = CType(resources.GetObject("ToolStrip戻る.Image"), System.Drawing.Image)
        Me.ToolStrip戻る.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStrip戻る.Name = "ToolStrip戻る"
        Me.ToolStrip戻る.Size = New System.Drawing.Size(23, 22)
        Me.ToolStrip戻る.Tag = "6"
        Me.ToolStrip戻る.Text = "ToolStripButton6"
        Me.ToolStrip戻る.ToolTipText = "戻る"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStrip標準
        '
        Me.ToolStrip標準.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStrip標準.Image = CType(resources.GetObject("ToolStrip標準.Image"), System.Drawing.Image)
        Me.ToolStrip標準.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStrip標準.Name = "ToolStrip標準"
        Me.ToolStrip標準.Size = New System.Drawing.Size(23, 22)
        Me.ToolStrip標準.Tag = "7"
        Me.ToolStrip標準.Text = "ToolStripButton7"
        Me.ToolStrip標準.ToolTipText = "標準"
        '
        'ToolStrip拡大１
        '
        Me.ToolStrip拡大１.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStrip拡大１.Image = CType(resources.GetObject("ToolStrip拡大１.Image"), System.Drawing.Image)
        Me.ToolStrip拡大１.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStrip拡大１.Name = "ToolStrip拡大１"
        Me.ToolStrip拡大１.Size = New System.Drawing.Size(23, 22)
        Me.ToolStrip拡大１.Tag = "8"
        Me.ToolStrip拡大１.Text = "ToolStripButton8"
        Me.ToolStrip拡大１.ToolTipText = "拡大１"
        '
        'ToolStrip縮小
        '
        Me.ToolStrip縮小.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStrip縮小.Image = CType(resources.GetObject("ToolStrip縮小.Image"), System.Drawing.Image)
        Me.ToolStrip縮小.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStrip縮小.Name = "ToolStrip縮小"
        Me.ToolStrip縮小.Size = New System.Drawing.Size(23, 22)
        Me.ToolStrip縮小.Tag = "9"
        Me.ToolStrip縮小.Text = "ToolStripButton9"
        Me.ToolStrip縮小.ToolTipText = "縮小"
    End Sub
End Class
