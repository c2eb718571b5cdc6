' Fills a shared string array, KankyoSettei, with default settings and later parses that array
' into form geometry, display flags, numeric tables and text boxes. It also handles the File, Help
' and toolbar commands: open, save, save as, new, folder view, deleting the settings file and
' showing or hiding a drag-and-drop panel. 初期環境設定 writes plain strings, and 環境設定読込 turns them into
' typed fields with Val or exact string tests. So any index the defaults skip reaches the loader
' as whatever the array already held. Most file handlers set a mode or clear names, call a shared
' routine, reset HozonTime to 0 and move focus to Panel設計概要.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Public Class maincad
    Inherits System.Windows.Forms.Form



    ''' <summary>
    ''' Stores every default as a string, not a number, because the loader parses each slot itself.
    ''' Indexes not assigned here, such as 50, 51, 132 and 285, keep their previous contents. The
    ''' loader has its own fallbacks for those: 51 becomes "10" when it reads as zero, and 50, 132
    ''' and 285 read as False, False and 0 when blank.
    ''' </summary>
    Private Sub 初期環境設定()

        KankyoSettei(0) = "0" 'X位置
        KankyoSettei(1) = "0" 'Y位置
        KankyoSettei(2) = "900" '幅
        KankyoSettei(3) = "700" '高さ
        KankyoSettei(4) = "0" 'Window状態
        KankyoSettei(19) = "True"
        KankyoSettei(20) = "910"
        KankyoSettei(22) = "True"
        KankyoSettei(24) = "0"
        KankyoSettei(27) = "1"
        KankyoSettei(31) = "200"
        KankyoSettei(41) = "5"
        KankyoSettei(42) = "15000"
        KankyoSettei(43) = "2"
        KankyoSettei(44) = "True"


        ' The data folder default is copied from KihonFolder at the moment this runs, so
        ' KihonFolder must already be set. The blank entries 46 to 49 mean that, on load,
        ' TaihiDRIVE keeps its existing value because index 49 is applied only when non-empty.
        KankyoSettei(45) = KihonFolder
        KankyoSettei(46) = ""
        KankyoSettei(47) = ""
        KankyoSettei(48) = ""
        KankyoSettei(49) = ""

        KankyoSettei(52) = "True"
        KankyoSettei(53) = "4"
        KankyoSettei(54) = "2"


        KankyoSettei(59) = "1"
        KankyoSettei(60) = "1"
        KankyoSettei(76) = "100"
        KankyoSettei(77) = "300"
        KankyoSettei(78) = "260"
        KankyoSettei(79) = "1"
        KankyoSettei(80) = "10"

        KankyoSettei(90) = "False"
        KankyoSettei(91) = "True"
        ' "8" is the value the loader accepts silently as ParmRead = 8, so a fresh configuration
        ' never triggers the parameter-file upgrade prompt.
        KankyoSettei(100) = "8"


        KankyoSettei(110) = "514"

        ' The three groups 210–214, 220–224 and 230–234 become rows 0, 1 and 2 of TaniJuryo in the
        ' loader, with the last digit as the column.
        KankyoSettei(210) = "0.95"
        KankyoSettei(211) = "0.75"
        KankyoSettei(212) = "0.2"
        KankyoSettei(213) = "0.6"
        KankyoSettei(214) = "0.6"

        KankyoSettei(220) = "1.3"
        KankyoSettei(221) = "1.2"
        KankyoSettei(222) = "0.2"
        KankyoSettei(223) = "0.6"
        KankyoSettei(224) = "0.6"

        KankyoSettei(230) = "2.4"
        KankyoSettei(231) = "1.2"
        KankyoSettei(232) = "0.45"
        KankyoSettei(233) = "0.6"
        KankyoSettei(234) = "0.6"
        ' Indexes 240 to 252 are copied verbatim into text boxes by the loader, with no numeric
        ' parsing, so they stay strings end to end.
        KankyoSettei(240) = "2400"
        KankyoSettei(241) = "2000"
        KankyoSettei(242) = "0"
        KankyoSettei(243) = "1400"
        KankyoSettei(244) = "600"
        KankyoSettei(245) = "1000"
        KankyoSettei(246) = "1000"
        KankyoSettei(247) = "600"
        KankyoSettei(248) = "1400"
        KankyoSettei(250) = "2800"
        KankyoSettei(251) = "2800"
        KankyoSettei(252) = "2800"
        KankyoSettei(260) = "120*120"
        KankyoSettei(261) = "105*105"
        KankyoSettei(262) = "101  E75"
        KankyoSettei(263) = "203  CP-T"
        KankyoSettei(264) = "105*105"
        KankyoSettei(265) = "105*270"
        KankyoSettei(266) = "105*240"
        KankyoSettei(267) = "105*210"
        KankyoSettei(268) = "102  E120"
        KankyoSettei(269) = "204  SB-E2"
        KankyoSettei(270) = "105*45"
        KankyoSettei(271) = "101  E75"
        KankyoSettei(272) = "202  CP-L"
        KankyoSettei(273) = "525  構造用合板"
        KankyoSettei(274) = "503  石膏ボード(準耐力)"
        KankyoSettei(275) = "50073  石膏ボード(大壁)"
        KankyoSettei(276) = "読込DATAより作成"
        KankyoSettei(277) = "500  構造用合板両面"
        ' The loader writes 278 and 279 back to exactly these strings whenever it finds them
        ' empty, so the two copies must be kept identical if either is changed.
        KankyoSettei(278) = "101  E75"
        KankyoSettei(279) = "4001  Voigtダンパー  K=1000kN/m C=2kN s/m"

        '*****************************************************************************************************
        ' 補足用土塗壁関連のデフォルト値
        '*****************************************************************************************************
        KankyoSettei(300) = "0" 'バー本数
        ' Indexes 300 to 317 pair up as KoFormSettei(i, 0) and KoFormSettei(i, 1), with index =
        ' 300 + 2*i + j. For example, 316 and 317 load into KoFormSettei(8, 0) and KoFormSettei(8,
        ' 1).
        KankyoSettei(301) = "0" '幅
        KankyoSettei(302) = "0" 'バー本数
        KankyoSettei(303) = "0" '幅
        KankyoSettei(304) = "0" 'バー本数
        KankyoSettei(305) = "0" '幅
        KankyoSettei(306) = "0" 'バー本数
        KankyoSettei(307) = "0" '幅
        KankyoSettei(308) = "0" 'バー本数
        KankyoSettei(309) = "0" '幅
        KankyoSettei(310) = "0" 'バー本数
        KankyoSettei(311) = "0" '幅
        KankyoSettei(312) = "0" 'バー本数
        KankyoSettei(313) = "0" '幅
        KankyoSettei(314) = "0" 'バー本数
        KankyoSettei(315) = "0" '幅
        KankyoSettei(316) = "0" 'バー本数
        KankyoSettei(317) = "0" '幅

        '*****************************************************************************************************
        ' 補足用ルーバー関連
        '*****************************************************************************************************
        KankyoSettei(464) = "0" 'ルーバー間隔
        KankyoSettei(465) = "0" 'ルーバー幅
        KankyoSettei(466) = "0" 'バー本数
        KankyoSettei(467) = "0" 'バー幅
        KankyoSettei(468) = "0" 'バーピッチ
        KankyoSettei(469) = "0" 'ルーバー間隔１
        KankyoSettei(470) = "1" '木口割合

        KankyoSettei(490) = "False"
        KankyoSettei(491) = "0"

    End Sub


    ''' <summary>
    ''' Any runtime error jumps to L0 and shows a single warning. Assignments completed before the
    ''' failing line stay applied, and everything after it is skipped, so a fault part-way through
    ''' leaves a partly loaded state.
    ''' </summary>
    Private Sub 環境設定読込()
        On Error GoTo L0

        ' Val gives 0 for an empty or non-numeric string, and with Option Strict Off the Double
        ' result is narrowed implicitly to the integer form properties.
        Me.Left = Val(KankyoSettei(0))
        Me.Top = Val(KankyoSettei(1))

        Me.Width = Val(KankyoSettei(2))
        Me.Height = Val(KankyoSettei(3))
        ' "0" and "1" both give Normal. Any other value, for example "3" or "", leaves WindowState
        ' as it was.
        If KankyoSettei(4) = "0" Then
            Me.WindowState = FormWindowState.Normal
        ElseIf KankyoSettei(4) = "1" Then
            Me.WindowState = FormWindowState.Normal
        ElseIf KankyoSettei(4) = "2" Then
            Me.WindowState = FormWindowState.Maximized
        End If


        ' Only a Normal window is checked. If the saved rectangle runs past
        ' HyojiGamenW/HyojiGamenH or starts at a negative coordinate, the window moves to 0,0 but
        ' keeps its size. For example, Left 300 + Width 900 = 1200 > 1024 resets the position.
        If WindowState = FormWindowState.Normal Then
            If HyojiGamenW < Me.Width + Me.Left Or HyojiGamenH < Me.Height + Me.Top Or Me.Left < 0 Or Me.Top < 0 Then
                Me.Left = 0
                Me.Top = 0
            End If
        End If

        ' The defaults differ by flag: 19 is True unless exactly "False", while 22 is True only
        ' when exactly "True". An empty slot therefore gives True for GRIDColorUpCHK but False for
        ' GRIDONCHK.
        If KankyoSettei(19) = "False" Then
            GRIDColorUpCHK = False
        Else
            GRIDColorUpCHK = True
        End If
        DfGRIDReg = Val(KankyoSettei(20))
        If KankyoSettei(22) = "True" Then
            GRIDONCHK = True
        Else
            GRIDONCHK = False
        End If
        GridColor = Val(KankyoSettei(24))
        ' Magnification has a floor of 1: "", "0" and "0.5" all give 1, and "3" gives 3.
        If Val(KankyoSettei(27)) <= 1 Then
            HyojiKakudairitu = 1
        Else
            HyojiKakudairitu = Val(KankyoSettei(27))
        End If

        Gosa = Val(KankyoSettei(31))
        SakuzuGosa = Val(KankyoSettei(41))
        HyojiZahyo = Val(KankyoSettei(42))
        HyojunBairitu = Val(KankyoSettei(43))

        If KankyoSettei(44) = "True" Then
            IdoKakuninCHK = True
        Else
            IdoKakuninCHK = False
        End If

        DATADRIVE = KankyoSettei(45)
        KabeDRIVE = KankyoSettei(46)
        WallStatDRIVE = KankyoSettei(47)
        TaishinDRIVE = KankyoSettei(48)
        If KankyoSettei(49) <> "" Then
            TaihiDRIVE = KankyoSettei(49)
        End If

        If KankyoSettei(50) = "True" Then
            JidoHozonChk = True
        Else
            JidoHozonChk = False
        End If

        ' A zero or blank interval is replaced by "10" in the array itself as well as in
        ' JidoHozonTime, so the array afterwards holds the corrected value.
        If Val(KankyoSettei(51)) = 0 Then
            KankyoSettei(51) = "10"
        End If
        JidoHozonTime = Val(KankyoSettei(51))


        If KankyoSettei(52) = "True" Then
            JuhukuUMUChk = True
        Else
            JuhukuUMUChk = False
        End If
        ZoomBaiRitu = Val(KankyoSettei(53))
        ScaleHyoji = Val(KankyoSettei(54))

        ' Only the exact value "2" turns these text displays off; blank or any other value turns
        ' them on.
        If KankyoSettei(59) <> "2" Then
            NanameMojiHyojiChk = True
        Else
            NanameMojiHyojiChk = False
        End If
        If KankyoSettei(60) <> "2" Then
            YkabeMojiHyojiChk = True
        Else
            YkabeMojiHyojiChk = False
        End If

        If KankyoSettei(90) = "True" Then
            FozonHenkoChk = True
        Else
            FozonHenkoChk = False
        End If

        If KankyoSettei(91) = "False" Then
            FozonHenkoChk2 = False
        Else
            FozonHenkoChk2 = True
        End If


        ' Migrates the parameter-file choice. Blank, "1", "2" or "3" becomes 7 silently and is
        ' written back. "8" is used as is. "7" offers 8, and "6", "5" and "4" offer 7, keeping the
        ' old number if the user answers No. Any other value, such as "9", leaves ParmRead
        ' unchanged.
        If KankyoSettei(100) = "" Or KankyoSettei(100) = "1" Or KankyoSettei(100) = "2" Or KankyoSettei(100) = "3" Then
            ParmRead = 7
            KankyoSettei(100) = "7"
        ElseIf KankyoSettei(100) = "8" Then
            ParmRead = 8
        ElseIf KankyoSettei(100) = "7" Then
            If MessageBox.Show("現在のパラメータファイルは、435用を" & vbCr & _
                              "使用する事になっています。" & vbCr & vbCr & _
                              "新しいパラメータファイルで、514用があります。" & vbCr & _
                              "こちらを使用しますか？", "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = vbYes Then
                ParmRead = 8
                KankyoSettei(100) = "8"
            Else
                ParmRead = 7
            End If
        ElseIf KankyoSettei(100) = "6" Then
            If MessageBox.Show("現在のパラメータファイルは、420用を" & vbCr & _
                                 "使用する事になっています。" & vbCr & vbCr & _
                                 "新しいパラメータファイルで、435用があります。" & vbCr & _
                                 "こちらを使用しますか？", "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = vbYes Then
                ParmRead = 7
                KankyoSettei(100) = "7"
            Else
                ParmRead = 6
            End If
        ElseIf KankyoSettei(100) = "5" Then
            If MessageBox.Show("現在のパラメータファイルは、413用を" & vbCr & _
                                 "使用する事になっています。" & vbCr & vbCr & _
                                 "新しいパラメータファイルで、435用があります。" & vbCr & _
                                 "こちらを使用しますか？", "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = vbYes Then
                ParmRead = 7
                KankyoSettei(100) = "7"
            Else
                ParmRead = 5
            End If
        ElseIf KankyoSettei(100) = "4" Then
            If MessageBox.Show("現在のパラメータファイルは、412用を" & vbCr & _
                                 "使用する事になっています。" & vbCr & vbCr & _
                                 "新しいパラメータファイルで、435用があります。" & vbCr & _
                                 "こちらを使用しますか？", "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = vbYes Then
                ParmRead = 7
                KankyoSettei(100) = "7"
            Else
                ParmRead = 4
            End If
        End If

        If KankyoSettei(132) = "True" Then
            DFGaisyuChk = True
        Else
            DFGaisyuChk = False
        End If

        ' TaniJuryo(r, c) comes from index 210 + 10*r + c; for example, 232 loads into
        ' TaniJuryo(2, 2).
        TaniJuryo(0, 0) = Val(KankyoSettei(210))
        TaniJuryo(0, 1) = Val(KankyoSettei(211))
        TaniJuryo(0, 2) = Val(KankyoSettei(212))
        TaniJuryo(0, 3) = Val(KankyoSettei(213))
        TaniJuryo(0, 4) = Val(KankyoSettei(214))
        TaniJuryo(1, 0) = Val(KankyoSettei(220))
        TaniJuryo(1, 1) = Val(KankyoSettei(221))
        TaniJuryo(1, 2) = Val(KankyoSettei(222))
        TaniJuryo(1, 3) = Val(KankyoSettei(223))
        TaniJuryo(1, 4) = Val(KankyoSettei(224))
        TaniJuryo(2, 0) = Val(KankyoSettei(230))
        TaniJuryo(2, 1) = Val(KankyoSettei(231))
        TaniJuryo(2, 2) = Val(KankyoSettei(232))
        TaniJuryo(2, 3) = Val(KankyoSettei(233))
        TaniJuryo(2, 4) = Val(KankyoSettei(234))


        Text準壁天井高.Text = KankyoSettei(240)
        Text掃出建具.Text = KankyoSettei(241)
        Text掃出窓下.Text = KankyoSettei(242)
        Text窓大建具.Text = KankyoSettei(243)
        Text窓大窓下.Text = KankyoSettei(244)
        Text窓中建具.Text = KankyoSettei(245)
        Text窓中窓下.Text = KankyoSettei(246)
        Text窓小建具.Text = KankyoSettei(247)
        Text窓小窓下.Text = KankyoSettei(248)
        Text１階高.Text = KankyoSettei(250)
        Text２階高.Text = KankyoSettei(251)
        Text３階高.Text = KankyoSettei(252)

        ' The combo box is set only when the slot was empty; a non-empty saved value is not pushed
        ' into Combo土台横架材パラＩＤ here.
        If KankyoSettei(278) = "" Then
            KankyoSettei(278) = "101  E75"
            Combo土台横架材パラＩＤ.Text = "101  E75"
        End If
        If KankyoSettei(279) = "" Then
            KankyoSettei(279) = "4001  Voigtダンパー  K=1000kN/m C=2kN s/m"
            Combo制震壁パラＩＤ.Text = "4001  Voigtダンパー  K=1000kN/m C=2kN s/m"
        End If

        ' Index 285 has no default in 初期環境設定, so a blank slot gives 0.
        JisinTiikiKeisu = Val(KankyoSettei(285))

        KoFormSettei(0, 0) = Val(KankyoSettei(300))
        KoFormSettei(0, 1) = Val(KankyoSettei(301))
        KoFormSettei(1, 0) = Val(KankyoSettei(302))
        KoFormSettei(1, 1) = Val(KankyoSettei(303))
        KoFormSettei(2, 0) = Val(KankyoSettei(304))
        KoFormSettei(2, 1) = Val(KankyoSettei(305))
        KoFormSettei(3, 0) = Val(KankyoSettei(306))
        KoFormSettei(3, 1) = Val(KankyoSettei(307))
        KoFormSettei(4, 0) = Val(KankyoSettei(308))
        KoFormSettei(4, 1) = Val(KankyoSettei(309))
        KoFormSettei(5, 0) = Val(KankyoSettei(310))
        KoFormSettei(5, 1) = Val(KankyoSettei(311))
        KoFormSettei(6, 0) = Val(KankyoSettei(312))
        KoFormSettei(6, 1) = Val(KankyoSettei(313))
        KoFormSettei(7, 0) = Val(KankyoSettei(314))
        KoFormSettei(7, 1) = Val(KankyoSettei(315))
        KoFormSettei(8, 0) = Val(KankyoSettei(316))
        KoFormSettei(8, 1) = Val(KankyoSettei(317))


        ' Leaves before the label so that a successful load never shows the warning.
        Exit Sub
L0:

        ' Directs the user to the 環境設定削除 menu, whose handler below deletes the settings file so
        ' that the next start uses defaults.
        MessageBox.Show("環境設定の読込に不具合が生じました。" & vbCr & vbCr & _
                             "環境設定の内容を削除し、デフォルトの状態で起動するように" & vbCr & _
                             "しましょう。" & vbCr & vbCr & _
                             "「ファイル」の「環境設定削除」より操作可能", _
                             "環境設定読込", MessageBoxButtons.OK, MessageBoxIcon.Warning)

    End Sub


    ''' <summary>
    ''' Shared by two menu items and told apart by Tag, read late-bound because Option Strict is
    ''' Off. A Tag other than 1 or 2 shows no message but still sets SelectKabeNo and runs 確認読込操作.
    ''' </summary>
    Private Sub フォルダ確認ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles フォルダ確認１ToolStripMenuItem.Click, フォルダ確認２ToolStripMenuItem.Click

        Select Case sender.tag
            Case 1
                MessageBox.Show("倒壊解析ConvW用の起動フォルダの内容を表示します。" & vbCr & vbCr & _
                                 "他のことはできません。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Case 2
                MessageBox.Show("デフォルトＤＡＴＡフォルダの内容を表示します。" & vbCr & vbCr & _
                                "他のことはできません。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Select

        SelectKabeNo = sender.tag
        Call 確認読込操作()

        HozonTime = 0

        Panel設計概要.Select()

    End Sub

    Private Sub 終了ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 終了ToolStripMenuItem.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' FileChk is set to 1 before 読込操作 runs; the save-as handler sets it to 2 before its own
    ''' routine.
    ''' </summary>
    Private Sub 開くToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 開くToolStripMenuItem.Click, ToolStrip開く.Click

        FileChk = 1
        Call 読込操作()
        HozonTime = 0
        Panel設計概要.Select()
        Exit Sub

    End Sub

    ''' <summary>
    ''' After the save routine, HozonTime is reset. Focus returns to Panel設計概要 only when ToolStrip概要
    ''' is checked and the first tab is selected; the other tab indexes do nothing.
    ''' </summary>
    Private Sub 上書き保存ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 上書き保存ToolStripMenuItem.Click, ToolStrip保存.Click

        Dim SetsuzokuWAKU As Boolean
        SetsuzokuWAKU = ToolStrip概要.Checked

        Call 上書保存操作()
        HozonTime = 0
        If ToolStrip概要.Checked = True Then
            If TabControl1.SelectedIndex = 0 Then
                Panel設計概要.Select()
            ElseIf TabControl1.SelectedIndex = 1 Then

            ElseIf TabControl1.SelectedIndex = 2 Then

            End If
        End If

    End Sub

    Private Sub 名前を付けて保存ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 名前を付けて保存ToolStripMenuItem.Click

        Dim SetsuzokuWAKU As Boolean
        SetsuzokuWAKU = ToolStrip概要.Checked


        FileChk = 2
        Call 名前保存操作()
        HozonTime = 0

        If ToolStrip概要.Checked = True Then
            If TabControl1.SelectedIndex = 0 Then
                Panel設計概要.Select()
            ElseIf TabControl1.SelectedIndex = 1 Then


            ElseIf TabControl1.SelectedIndex = 2 Then

            End If
        End If
        ' The title is rebuilt from the fixed caption, two full-width spaces and FileName, so it
        ' shows whatever name 名前保存操作 left in FileName.
        BukenName = ""
        Me.Text = "倒壊解析Converter for wallstat"
        Me.Text = Me.Text & "　　" & "" & FileName

    End Sub

    ''' <summary>
    ''' The local string KankyoSettei hides the class array inside this method and holds only the
    ''' settings file path.
    ''' </summary>
    Private Sub 環境設定削除ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 環境設定削除ToolStripMenuItem.Click
        Dim ANS As String
        Dim KankyoSettei As String

        If MessageBox.Show("環境設定ファイル「倒壊解析Con.dat」を削除します。" & vbCr & _
                             "尚、今まで作成し保存しているファイルは削除しません。" & vbCr & vbCr & _
                             "よろしいですか？", _
                             "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = vbYes Then

            KankyoSettei = KihonFolder & "\倒壊解析Con.dat"

            ' Dir returns "" when the file is absent; in that case nothing is deleted, no message
            ' appears and the form stays open.
            ANS = Dir(KankyoSettei)
            If ANS <> "" Then
                System.IO.File.Delete(KankyoSettei)
                MessageBox.Show("削除が完了しました。" & vbCr & vbCr & _
                                "倒壊解析ConvWを終了します。" & vbCr & _
                                "再度起動してください。" & vbCr & vbCr & _
                                "デフォルトの状態で起動します。" & vbCr & _
                                "今まで保存しているDATAは、削除していません。" & vbCr & _
                                "デフォルトのフォルダ以外に保存されている場合は、" & vbCr & _
                                "そのフォルダに合わせると、読み込みできます。", _
                               "削除完了", MessageBoxButtons.OK, MessageBoxIcon.Information)
                ' KankyoDataChk is cleared before Close, so the closing code sees it as False.
                KankyoDataChk = False
                Me.Close()
            End If


        End If


    End Sub

    ''' <summary>
    ''' Runs 建物重量デフォルト値 only on Yes; No leaves the current weights untouched.
    ''' </summary>
    Private Sub 詳細建物重量デフォルト読込ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 詳細建物重量デフォルト読込ToolStripMenuItem.Click

        If MessageBox.Show("詳細建物重量のデフォルト値を、読み込みます。" & vbCr & vbCr & _
                           "よろしいですか？", _
                             "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = vbYes Then

            建物重量デフォルト値()

        End If

    End Sub
    ''' <summary>
    ''' The confirmation defaults to No (Button2), so pressing Enter cancels the reset.
    ''' </summary>
    Private Sub 新規作成ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 新規作成ToolStripMenuItem.Click, ToolStrip新規作成.Click

        Dim HidenAttr As String

        If MessageBox.Show("新規にＤＡＴＡを作成できるように、" & vbCr & _
                            "デフォルト状態にします。" & vbCr & vbCr & _
                            "よろしいですか？", _
                           "情報", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = vbNo Then

            Exit Sub
        End If

        HidenAttr = ""
        ' Dir with FileAttribute.Hidden matches hidden as well as normal files. The attribute is
        ' set to Normal before File.Delete, and deletion is attempted only while HAYAIMONOGATI is
        ' True.
        If HAYAIMONOGATI = True Then
            HidenAttr = Dir(KanriPCname, FileAttribute.Hidden)
            If HidenAttr <> "" Then
                SetAttr(KanriPCname, FileAttribute.Normal)
                System.IO.File.Delete(KanriPCname)
            End If
        End If
        ' Clears the flags and every file-name field before 新規作成操作 runs, so that routine starts
        ' with no current file.
        HAYAIMONOGATI = False
        KanriPCname = ""
        YomikomiFileName = ""

        FileName = ""
        BukenName = ""
        FileName2 = ""
        Call 新規作成操作()
        HozonTime = 0
        Panel設計概要.Select()

    End Sub
    Private Sub ヘルプ参照_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ヘルプToolStripMenuItem1.Click

        ' The main form is disabled before HelpForm is shown, and it stays disabled until other
        ' code sets Enabled back.
        Me.Enabled = False
        HelpForm.Show()


    End Sub


    ''' <summary>
    ''' Bound to ToolStripヘルプ.Click. When HozonCHK marks unsaved data, the prompt defaults to No and
    ''' cancelling leaves everything as it was.
    ''' </summary>
    Private Sub ドラッグドロップパネル(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripヘルプ.Click

        If HozonCHK = True Then
            If MessageBox.Show("保存されていないＤＡＴＡが有ります。" & vbCr & vbCr & _
                              "続けますか？", _
                              "確　認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = vbNo Then
                Exit Sub
            End If

        End If


        ' Shows the panel and disables every menu, group box, toolbar, main_bord and the tab
        ' control, so the panel is the only usable surface until ButtonDragDrop_Click restores
        ' them.
        Panelドラッグドロップ.Visible = True

        ファイルToolStripMenuItem.Enabled = False
        読込履歴ToolStripMenuItem.Enabled = False
        編集ToolStripMenuItem.Enabled = False
        表示ToolStripMenuItem.Enabled = False
        環境設定ToolStripMenuItem.Enabled = False
        ヘルプToolStripMenuItem.Enabled = False
        GroupBox1.Enabled = False
        GroupBox2.Enabled = False
        ToolStrip1.Enabled = False
        main_bord.Enabled = False
        TabControl1.Enabled = False
    End Sub

    ''' <summary>
    ''' Reverses ドラッグドロップパネル and is reached by the button or by double-clicking the panel.
    ''' </summary>
    Private Sub ButtonDragDrop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonDragDrop.Click, Panelドラッグドロップ.DoubleClick

        Dim HidenAttr As String

        Panelドラッグドロップ.Visible = False

        ファイルToolStripMenuItem.Enabled = True


        ' The history menu is re-enabled only when KOJIFOLDACount is above 0; with zero entries it
        ' stays disabled.
        If KOJIFOLDACount > 0 Then
            読込履歴ToolStripMenuItem.Enabled = True
        End If
        編集ToolStripMenuItem.Enabled = True
        表示ToolStripMenuItem.Enabled = True
        環境設定ToolStripMenuItem.Enabled = True
        ヘルプToolStripMenuItem.Enabled = True
        GroupBox1.Enabled = True
        GroupBox2.Enabled = True
        ToolStrip1.Enabled = True
        main_bord.Enabled = True
        TabControl1.Enabled = True
    End Sub

End Class
