Partial Class maincad
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart11()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(maincad))
        '
        'Panel進捗
        '
        Me.Panel進捗.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel進捗.Controls.Add(Me.ProgressBar進捗)
        Me.Panel進捗.Controls.Add(Me.Label進捗)
        Me.Panel進捗.Location = New System.Drawing.Point(82, 675)
        Me.Panel進捗.Name = "Panel進捗"
        Me.Panel進捗.Size = New System.Drawing.Size(249, 61)
        Me.Panel進捗.TabIndex = 24
        Me.Panel進捗.Visible = False
        '
        'ProgressBar進捗
        '
        Me.ProgressBar進捗.Location = New System.Drawing.Point(15, 31)
        Me.ProgressBar進捗.Name = "ProgressBar進捗"
        Me.ProgressBar進捗.Size = New System.Drawing.Size(217, 16)
        Me.ProgressBar進捗.TabIndex = 5
        '
        'Label進捗
        '
        Me.Label進捗.AutoSize = True
        Me.Label進捗.BackColor = System.Drawing.Color.Transparent
        Me.Label進捗.Location = New System.Drawing.Point(15, 12)
        Me.Label進捗.Name = "Label進捗"
        Me.Label進捗.Size = New System.Drawing.Size(53, 12)
        Me.Label進捗.TabIndex = 4
        Me.Label進捗.Text = "進捗状況"
        '
        'ListBox3
        '
        Me.ListBox3.FormattingEnabled = True
        Me.ListBox3.ItemHeight = 12
        Me.ListBox3.Location = New System.Drawing.Point(9, 213)
        Me.ListBox3.Name = "ListBox3"
        Me.ListBox3.Size = New System.Drawing.Size(52, 16)
        Me.ListBox3.Sorted = True
        Me.ListBox3.TabIndex = 28
        Me.ListBox3.Visible = False
        '
        'ListBox2
        '
        Me.ListBox2.FormattingEnabled = True
        Me.ListBox2.ItemHeight = 12
        Me.ListBox2.Location = New System.Drawing.Point(9, 242)
        Me.ListBox2.Name = "ListBox2"
        Me.ListBox2.Size = New System.Drawing.Size(51, 16)
        Me.ListBox2.Sorted = True
        Me.ListBox2.TabIndex = 29
        Me.ListBox2.Visible = False
        '
        'ListBox4
        '
        Me.ListBox4.FormattingEnabled = True
        Me.ListBox4.ItemHeight = 12
        Me.ListBox4.Location = New System.Drawing.Point(10, 267)
        Me.ListBox4.Name = "ListBox4"
        Me.ListBox4.Size = New System.Drawing.Size(51, 16)
        Me.ListBox4.Sorted = True
        Me.ListBox4.TabIndex = 30
        Me.ListBox4.Visible = False
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'ListBox6
        '
        Me.ListBox6.FormattingEnabled = True
        Me.ListBox6.ItemHeight = 12
        Me.ListBox6.Location = New System.Drawing.Point(12, 306)
        Me.ListBox6.Name = "ListBox6"
        Me.ListBox6.Size = New System.Drawing.Size(52, 16)
        Me.ListBox6.Sorted = True
        Me.ListBox6.TabIndex = 47
        Me.ListBox6.Visible = False
        '
        'ListBox5
        '
        Me.ListBox5.FormattingEnabled = True
        Me.ListBox5.ItemHeight = 12
        Me.ListBox5.Location = New System.Drawing.Point(11, 287)
        Me.ListBox5.Name = "ListBox5"
        Me.ListBox5.Size = New System.Drawing.Size(52, 16)
        Me.ListBox5.Sorted = True
        Me.ListBox5.TabIndex = 48
        Me.ListBox5.Visible = False
        '
        'Panel計測
        '
        Me.Panel計測.BackColor = System.Drawing.Color.Teal
        Me.Panel計測.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel計測.Controls.Add(Me.Label55)
        Me.Panel計測.Controls.Add(Me.Label54)
        Me.Panel計測.Controls.Add(Me.Label計測表示)
        Me.Panel計測.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Panel計測.Location = New System.Drawing.Point(106, 693)
        Me.Panel計測.Name = "Panel計測"
        Me.Panel計測.Size = New System.Drawing.Size(160, 42)
        Me.Panel計測.TabIndex = 49
        Me.Panel計測.Visible = False
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.BackColor = System.Drawing.Color.Teal
        Me.Label55.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label55.ForeColor = System.Drawing.Color.White
        Me.Label55.Location = New System.Drawing.Point(130, 13)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(17, 12)
        Me.Label55.TabIndex = 16
        Me.Label55.Text = "mm"
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.ForeColor = System.Drawing.Color.White
        Me.Label54.Location = New System.Drawing.Point(5, 13)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(53, 12)
        Me.Label54.TabIndex = 15
        Me.Label54.Text = "計測距離"
        '
        'Label計測表示
        '
        Me.Label計測表示.BackColor = System.Drawing.Color.White
        Me.Label計測表示.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label計測表示.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label計測表示.Location = New System.Drawing.Point(65, 10)
        Me.Label計測表示.Name = "Label計測表示"
        Me.Label計測表示.Size = New System.Drawing.Size(60, 16)
        Me.Label計測表示.TabIndex = 14
        Me.Label計測表示.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'main_bord
        '
        Me.main_bord.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.main_bord.BackColor = System.Drawing.Color.White
        Me.main_bord.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.main_bord.Location = New System.Drawing.Point(609, 79)
        Me.main_bord.Name = "main_bord"
        Me.main_bord.Size = New System.Drawing.Size(903, 912)
        Me.main_bord.TabIndex = 31
        Me.main_bord.TabStop = False
        Me.main_bord.Visible = False
        '
        'List接合部ＩＤ一覧
        '
        Me.List接合部ＩＤ一覧.FormattingEnabled = True
        Me.List接合部ＩＤ一覧.ItemHeight = 12
        Me.List接合部ＩＤ一覧.Location = New System.Drawing.Point(-2, 584)
        Me.List接合部ＩＤ一覧.Name = "List接合部ＩＤ一覧"
        Me.List接合部ＩＤ一覧.Size = New System.Drawing.Size(125, 112)
        Me.List接合部ＩＤ一覧.TabIndex = 43
        Me.List接合部ＩＤ一覧.Visible = False
        '
        'Panel筋かい表
        '
        Me.Panel筋かい表.BackColor = System.Drawing.Color.Teal
        Me.Panel筋かい表.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel筋かい表.Controls.Add(Me.GroupBox54)
        Me.Panel筋かい表.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Panel筋かい表.Location = New System.Drawing.Point(7, 560)
        Me.Panel筋かい表.Name = "Panel筋かい表"
        Me.Panel筋かい表.Size = New System.Drawing.Size(93, 90)
        Me.Panel筋かい表.TabIndex = 54
        Me.Panel筋かい表.Visible = False
        '
        'GroupBox54
        '
        Me.GroupBox54.BackColor = System.Drawing.Color.Teal
        Me.GroupBox54.Controls.Add(Me.Label筋かい数４)
        Me.GroupBox54.Controls.Add(Me.Label筋かい数３)
        Me.GroupBox54.Controls.Add(Me.Label筋かい数２)
        Me.GroupBox54.Controls.Add(Me.Label筋かい数１)
        Me.GroupBox54.ForeColor = System.Drawing.Color.White
        Me.GroupBox54.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox54.Name = "GroupBox54"
        Me.GroupBox54.Size = New System.Drawing.Size(83, 79)
        Me.GroupBox54.TabIndex = 0
        Me.GroupBox54.TabStop = False
        Me.GroupBox54.Text = "斜め誤差"
        '
        'Label筋かい数４
        '
        Me.Label筋かい数４.BackColor = System.Drawing.Color.White
        Me.Label筋かい数４.ForeColor = System.Drawing.Color.Black
        Me.Label筋かい数４.Location = New System.Drawing.Point(12, 61)
        Me.Label筋かい数４.Name = "Label筋かい数４"
        Me.Label筋かい数４.Size = New System.Drawing.Size(57, 12)
        Me.Label筋かい数４.TabIndex = 4
        Me.Label筋かい数４.Text = "0"
        Me.Label筋かい数４.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label筋かい数３
        '
        Me.Label筋かい数３.BackColor = System.Drawing.Color.White
        Me.Label筋かい数３.ForeColor = System.Drawing.Color.Black
        Me.Label筋かい数３.Location = New System.Drawing.Point(12, 46)
        Me.Label筋かい数３.Name = "Label筋かい数３"
        Me.Label筋かい数３.Size = New System.Drawing.Size(57, 12)
        Me.Label筋かい数３.TabIndex = 3
        Me.Label筋かい数３.Text = "<50"
        Me.Label筋かい数３.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label筋かい数２
        '
        Me.Label筋かい数２.BackColor = System.Drawing.Color.White
        Me.Label筋かい数２.ForeColor = System.Drawing.Color.Black
        Me.Label筋かい数２.Location = New System.Drawing.Point(12, 31)
        Me.Label筋かい数２.Name = "Label筋かい数２"
        Me.Label筋かい数２.Size = New System.Drawing.Size(57, 12)
        Me.Label筋かい数２.TabIndex = 2
        Me.Label筋かい数２.Text = "<100"
        Me.Label筋かい数２.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label筋かい数１
        '
        Me.Label筋かい数１.BackColor = System.Drawing.Color.White
        Me.Label筋かい数１.ForeColor = System.Drawing.Color.Black
        Me.Label筋かい数１.Location = New System.Drawing.Point(12, 16)
        Me.Label筋かい数１.Name = "Label筋かい数１"
        Me.Label筋かい数１.Size = New System.Drawing.Size(57, 12)
        Me.Label筋かい数１.TabIndex = 1
        Me.Label筋かい数１.Text = "≧100"
        Me.Label筋かい数１.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'グリッド表示ToolStripMenuItem
        '
        Me.グリッド表示ToolStripMenuItem.Name = "グリッド表示ToolStripMenuItem"
        Me.グリッド表示ToolStripMenuItem.Size = New System.Drawing.Size(322, 22)
        Me.グリッド表示ToolStripMenuItem.Text = "グリッド表示"
        '
        'maincad
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(984, 750)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.Button部材初期値)
        Me.Controls.Add(Me.Combo接合部ＩＤ一覧)
        Me.Controls.Add(Me.Panel筋かい表)
        Me.Controls.Add(Me.Panelドラッグドロップ)
        Me.Controls.Add(Me.List接合部ＩＤ一覧)
        Me.Controls.Add(Me.Panel属性移動)
        Me.Controls.Add(Me.Panel計測)
        Me.Controls.Add(Me.Panel上下階枠)
        Me.Controls.Add(Me.ListBox5)
        Me.Controls.Add(Me.ListBox6)
        Me.Controls.Add(Me.Panel進捗)
        Me.Controls.Add(Me.ListBox4)
        Me.Controls.Add(Me.ListBox2)
        Me.Controls.Add(Me.ListBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.Panelグリッド分割)
        Me.Controls.Add(Me.Panel入力状態)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Panel座標面積)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.main_bord)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "maincad"
        Me.Text = "倒壊解析Converter for wallstat"
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.Panel座標面積.ResumeLayout(False)
        Me.Panel座標面積.PerformLayout()
        Me.Panelドラッグドロップ.ResumeLayout(False)
        Me.Panelドラッグドロップ.PerformLayout()
        Me.Panel入力状態.ResumeLayout(False)
        Me.Panelグリッド分割.ResumeLayout(False)
        Me.Panel上下階枠.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.Panel設計概要.ResumeLayout(False)
        Me.Panel設計概要.PerformLayout()
        Me.GroupBox11.ResumeLayout(False)
        Me.GroupBox11.PerformLayout()
        Me.GroupBox10.ResumeLayout(False)
        Me.GroupBox16.ResumeLayout(False)
        Me.GroupBox16.PerformLayout()
        Me.GroupBox12.ResumeLayout(False)
        Me.GroupBox12.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox15.ResumeLayout(False)
        Me.GroupBox15.PerformLayout()
        Me.GroupBox18.ResumeLayout(False)
        Me.GroupBox18.PerformLayout()
        Me.GroupBox14.ResumeLayout(False)
        Me.GroupBox13.ResumeLayout(False)
        Me.TabPage3.ResumeLayout(False)
        Me.Panel読込条件.ResumeLayout(False)
        Me.GroupBox31.ResumeLayout(False)
        Me.GroupBox23.ResumeLayout(False)
        Me.GroupBox23.PerformLayout()
        Me.GroupBox25.ResumeLayout(False)
        Me.GroupBox25.PerformLayout()
        Me.GroupBox24.ResumeLayout(False)
        Me.GroupBox24.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox22.ResumeLayout(False)
        Me.GroupBox22.PerformLayout()
        Me.GroupBox20.ResumeLayout(False)
        Me.GroupBox19.ResumeLayout(False)
        Me.GroupBox19.PerformLayout()
        Me.GroupBox17.ResumeLayout(False)
        Me.GroupBox17.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox27.ResumeLayout(False)
        Me.GroupBox21.ResumeLayout(False)
        Me.GroupBox21.PerformLayout()
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox9.PerformLayout()
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.Panel詳細建物重量.ResumeLayout(False)
        Me.Group床重量3.ResumeLayout(False)
        Me.Group床重量3.PerformLayout()
        Me.GroupBox46.ResumeLayout(False)
        Me.GroupBox46.PerformLayout()
        Me.Group内壁重量3.ResumeLayout(False)
        Me.Group内壁重量3.PerformLayout()
        Me.GroupBox49.ResumeLayout(False)
        Me.GroupBox49.PerformLayout()
        Me.Group外壁重量3.ResumeLayout(False)
        Me.Group外壁重量3.PerformLayout()
        Me.GroupBox47.ResumeLayout(False)
        Me.GroupBox47.PerformLayout()
        Me.Group屋根重量3.ResumeLayout(False)
        Me.Group屋根重量3.PerformLayout()
        Me.GroupBox39.ResumeLayout(False)
        Me.GroupBox39.PerformLayout()
        Me.GroupBox41.ResumeLayout(False)
        Me.GroupBox41.PerformLayout()
        Me.GroupBox43.ResumeLayout(False)
        Me.GroupBox43.PerformLayout()
        Me.GroupBox45.ResumeLayout(False)
        Me.GroupBox45.PerformLayout()
        Me.Groupバルコニー重量2.ResumeLayout(False)
        Me.Groupバルコニー重量2.PerformLayout()
        Me.Group床重量2.ResumeLayout(False)
        Me.Group床重量2.PerformLayout()
        Me.GroupBox44.ResumeLayout(False)
        Me.GroupBox44.PerformLayout()
        Me.Group内壁重量2.ResumeLayout(False)
        Me.Group内壁重量2.PerformLayout()
        Me.GroupBox42.ResumeLayout(False)
        Me.GroupBox42.PerformLayout()
        Me.Group外壁重量2.ResumeLayout(False)
        Me.Group外壁重量2.PerformLayout()
        Me.GroupBox40.ResumeLayout(False)
        Me.GroupBox40.PerformLayout()
        Me.Group屋根重量2.ResumeLayout(False)
        Me.Group屋根重量2.PerformLayout()
        Me.GroupBox32.ResumeLayout(False)
        Me.GroupBox32.PerformLayout()
        Me.GroupBox35.ResumeLayout(False)
        Me.GroupBox35.PerformLayout()
        Me.GroupBox36.ResumeLayout(False)
        Me.GroupBox36.PerformLayout()
        Me.GroupBox37.ResumeLayout(False)
        Me.GroupBox37.PerformLayout()
        Me.Groupバルコニー重量1.ResumeLayout(False)
        Me.Groupバルコニー重量1.PerformLayout()
        Me.Group床重量1.ResumeLayout(False)
        Me.Group床重量1.PerformLayout()
        Me.GroupBox38.ResumeLayout(False)
        Me.GroupBox38.PerformLayout()
        Me.Group内壁重量1.ResumeLayout(False)
        Me.Group内壁重量1.PerformLayout()
        Me.GroupBox33.ResumeLayout(False)
        Me.GroupBox33.PerformLayout()
        Me.Group外壁重量1.ResumeLayout(False)
        Me.Group外壁重量1.PerformLayout()
        Me.GroupBox34.ResumeLayout(False)
        Me.GroupBox34.PerformLayout()
        Me.Group屋根重量1.ResumeLayout(False)
        Me.Group屋根重量1.PerformLayout()
        Me.GroupBox26.ResumeLayout(False)
        Me.GroupBox26.PerformLayout()
        Me.GroupBox30.ResumeLayout(False)
        Me.GroupBox30.PerformLayout()
        Me.GroupBox29.ResumeLayout(False)
        Me.GroupBox29.PerformLayout()
        Me.GroupBox28.ResumeLayout(False)
        Me.GroupBox28.PerformLayout()
        Me.Panel属性移動.ResumeLayout(False)
        Me.Panel属性移動.PerformLayout()
        Me.Panel進捗.ResumeLayout(False)
        Me.Panel進捗.PerformLayout()
        Me.Panel計測.ResumeLayout(False)
        Me.Panel計測.PerformLayout()
        CType(Me.main_bord, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel筋かい表.ResumeLayout(False)
        Me.GroupBox54.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
