' Runs the main form's startup. It first updates a two-line launch counter file in the temp
' folder, then sets fixed sizes and positions and makes the member combo boxes owner-drawn. Next
' it makes sure the user folder and its sample and parameter files exist, loads the settings, and
' fills the size and parameter lists. It then shows a few notices, each limited by a counter. If a
' .tkcn path arrives on the command line, it creates or checks a hidden marker file next to that
' data file, reads the data, and rebuilds DATADRIVE and the window title from the path. The
' settings must be loaded before the notices read their counters held in KankyoSettei.
Imports System.Math
Imports Microsoft.VisualBasic.PowerPacks.Printing
Imports System.Net
Partial Public Class maincad
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Runs once when the form loads. Every path ends at the NOHANTEI label, which does the final
    ''' layout and settings check, except the one that jumps to Kidoule and closes the form.
    ''' </summary>
    Private Sub maincad_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim i, f As Integer

        Dim FD As String
        FD = ""
        Dim YomikomiFileName As String
        YomikomiFileName = ""
        Dim KANRENFILE As String
        KANRENFILE = ""
        Dim myProcess As Process
        i = 0
        f = 0

        ' From here on, a runtime error in any statement is skipped and the next statement runs. A
        ' failing file step therefore does not stop loading; later statements just see whatever
        ' values were set before the failure.
        On Error Resume Next

        ' Uses the full bounds of the primary screen, taskbar included, not its working area.
        HyojiGamenH = Screen.PrimaryScreen.Bounds.Height
        HyojiGamenW = Screen.PrimaryScreen.Bounds.Width


        ' Reference time for the one-day age check on the counter file below.
        Datechk = Now
        Dim runningProcs() As Process _
                = System.Diagnostics.Process.GetProcesses()
        ' If any running process is named RalviTec, the counter file is kept. Otherwise it is
        ' deleted, so the launch counts below restart at 1.
        For Each myProcess In runningProcs
            ' ProcessName carries no ".exe" extension, and the comparison is an exact,
            ' case-sensitive string match.
            If myProcess.ProcessName = "RalviTec" Then
                GoTo setdone1
            End If
        Next

        ' Dir returns an empty string when the file does not exist, so each of these tests reads
        ' "file is present".
        If Dir(TempPath & "RalviTec5KidoPCdai.DAT", FileAttribute.Normal) <> "" Then
            System.IO.File.Delete(TempPath & "RalviTec5KidoPCdai.DAT")
        End If
setdone1:

        If Dir(TempPath & "RalviTec5KidoPCdai.DAT", FileAttribute.Normal) <> "" Then
            Dim Cretime As Date
            Cretime = System.IO.File.GetCreationTime(TempPath & "RalviTec5KidoPCdai.DAT")

            ' DateDiff with "d" counts calendar-day boundaries, not 24-hour spans. A file created
            ' at 23:50 yesterday and checked at 00:10 gives 1, so it is deleted. Abs also catches
            ' a creation time that lies in the future.
            If Abs(DateDiff("d", Datechk, Cretime)) >= 1 Then
                System.IO.File.Delete(TempPath & "RalviTec5KidoPCdai.DAT")
            End If

        End If

        ' The counter file holds two lines, and each is read back and raised by one. For example,
        ' a file holding 3 and 7 is deleted and rewritten as 4 and 8. When there is no file, both
        ' counts start at 1.
        If Dir(TempPath & "RalviTec5KidoPCdai.DAT", FileAttribute.Normal) <> "" Then
            fileNO = FreeFile()
            FileOpen(fileNO, TempPath & "RalviTec5KidoPCdai.DAT", OpenMode.Input)
            KidoPCdai = LineInput(fileNO)
            KidoPCdaiTotalNo = LineInput(fileNO)
            FileClose(fileNO)
            KidoPCdai = KidoPCdai + 1
            KidoPCdaiTotalNo = KidoPCdaiTotalNo + 1
            System.IO.File.Delete(TempPath & "RalviTec5KidoPCdai.DAT")
        Else
            KidoPCdai = 1
            KidoPCdaiTotalNo = 1
        End If
        ' FreeFile returns an unused file number, so this handle cannot clash with one already
        ' open elsewhere.
        fileNO = FreeFile()
        FileOpen(fileNO, TempPath & "RalviTec5KidoPCdai.DAT", OpenMode.Output)
        PrintLine(fileNO, KidoPCdai)
        PrintLine(fileNO, KidoPCdaiTotalNo)
        FileClose(fileNO)

        KankyoDataChk = True
        VERSION = "Ver 1.12"
        VERSIONSUB = ""
        ' This host name is written into the hidden marker file and later compared with ZZ(0) to
        ' decide how a data file given on the command line is opened.
        Hostname = System.Net.Dns.GetHostName()
        PTypeChk = 4           'プロダクトタイプチェック        1:体験　　２：ケース　　３：Ｗ版　　※４：本人用


        ' The start form is shown, painted once by Refresh, then closed and disposed at once. It
        ' is visible only while these calls run; without Refresh it might close before it ever
        ' paints.
        Dim fStartDlg As New Start   'フォームのインスタンスを作成
        With fStartDlg
            .Show()              'フォームstartdlgを表示
            .Refresh()
            .Close()
            .Dispose()
        End With


        MojiA()
        MojiB()
        MojiC()

        Pswhenkan()
        Me.Width = 860
        Me.Height = 700

        Me.MinimumSize = New Size(100, 100)

        ' Each of these combo boxes is drawn by the one shared handler Combo壁パラＩＤ_DrawItem, with
        ' fixed 17-pixel rows. With OwnerDrawFixed nothing is painted for an item unless that
        ' handler draws it, so the handler must suit every list that is hooked to it.
        Combo通し柱部材寸法.DrawMode = DrawMode.OwnerDrawFixed
        Combo通し柱部材寸法.ItemHeight = 17
        AddHandler Combo通し柱部材寸法.DrawItem, AddressOf Combo壁パラＩＤ_DrawItem

        Combo柱部材寸法.DrawMode = DrawMode.OwnerDrawFixed
        Combo柱部材寸法.ItemHeight = 17
        AddHandler Combo柱部材寸法.DrawItem, AddressOf Combo壁パラＩＤ_DrawItem

        Combo柱パラＩＤ.DrawMode = DrawMode.OwnerDrawFixed
        Combo柱パラＩＤ.ItemHeight = 17
        AddHandler Combo柱パラＩＤ.DrawItem, AddressOf Combo壁パラＩＤ_DrawItem

        Combo柱両端接合パラＩＤ.DrawMode = DrawMode.OwnerDrawFixed
        Combo柱両端接合パラＩＤ.ItemHeight = 17
        AddHandler Combo柱両端接合パラＩＤ.DrawItem, AddressOf Combo壁パラＩＤ_DrawItem

        ComboＲ階梁材寸法.DrawMode = DrawMode.OwnerDrawFixed
        ComboＲ階梁材寸法.ItemHeight = 17
        AddHandler ComboＲ階梁材寸法.DrawItem, AddressOf Combo壁パラＩＤ_DrawItem

        Combo３階梁材寸法.DrawMode = DrawMode.OwnerDrawFixed
        Combo３階梁材寸法.ItemHeight = 17
        AddHandler Combo３階梁材寸法.DrawItem, AddressOf Combo壁パラＩＤ_DrawItem


        Combo２階梁材寸法.DrawMode = DrawMode.OwnerDrawFixed
        Combo２階梁材寸法.ItemHeight = 17
        AddHandler Combo２階梁材寸法.DrawItem, AddressOf Combo壁パラＩＤ_DrawItem

        Combo土台部材寸法.DrawMode = DrawMode.OwnerDrawFixed
        Combo土台部材寸法.ItemHeight = 17
        AddHandler Combo土台部材寸法.DrawItem, AddressOf Combo壁パラＩＤ_DrawItem

        Combo横架材パラＩＤ.DrawMode = DrawMode.OwnerDrawFixed
        Combo横架材パラＩＤ.ItemHeight = 17
        AddHandler Combo横架材パラＩＤ.DrawItem, AddressOf Combo壁パラＩＤ_DrawItem

        Combo土台横架材パラＩＤ.DrawMode = DrawMode.OwnerDrawFixed
        Combo土台横架材パラＩＤ.ItemHeight = 17
        AddHandler Combo土台横架材パラＩＤ.DrawItem, AddressOf Combo壁パラＩＤ_DrawItem

        Combo横架材両端接合パラＩＤ.DrawMode = DrawMode.OwnerDrawFixed
        Combo横架材両端接合パラＩＤ.ItemHeight = 17
        AddHandler Combo横架材両端接合パラＩＤ.DrawItem, AddressOf Combo壁パラＩＤ_DrawItem

        Combo筋かいパラＩＤ.DrawMode = DrawMode.OwnerDrawFixed
        Combo筋かいパラＩＤ.ItemHeight = 17
        AddHandler Combo筋かいパラＩＤ.DrawItem, AddressOf Combo壁パラＩＤ_DrawItem

        Combo壁パラＩＤ.DrawMode = DrawMode.OwnerDrawFixed
        Combo壁パラＩＤ.ItemHeight = 17
        AddHandler Combo壁パラＩＤ.DrawItem, AddressOf Combo壁パラＩＤ_DrawItem

        Combo準壁パラＩＤ.DrawMode = DrawMode.OwnerDrawFixed
        Combo準壁パラＩＤ.ItemHeight = 17
        AddHandler Combo準壁パラＩＤ.DrawItem, AddressOf Combo壁パラＩＤ_DrawItem

        Combo有開口壁パラＩＤ.DrawMode = DrawMode.OwnerDrawFixed
        Combo有開口壁パラＩＤ.ItemHeight = 17
        AddHandler Combo有開口壁パラＩＤ.DrawItem, AddressOf Combo壁パラＩＤ_DrawItem

        Combo窓上下端材寸法.DrawMode = DrawMode.OwnerDrawFixed
        Combo窓上下端材寸法.ItemHeight = 17
        AddHandler Combo窓上下端材寸法.DrawItem, AddressOf Combo壁パラＩＤ_DrawItem

        Combo窓上下端材パラＩＤ.DrawMode = DrawMode.OwnerDrawFixed
        Combo窓上下端材パラＩＤ.ItemHeight = 17
        AddHandler Combo窓上下端材パラＩＤ.DrawItem, AddressOf Combo壁パラＩＤ_DrawItem

        Combo窓上下端材両端接合パラＩＤ.DrawMode = DrawMode.OwnerDrawFixed
        Combo窓上下端材両端接合パラＩＤ.ItemHeight = 17
        AddHandler Combo窓上下端材両端接合パラＩＤ.DrawItem, AddressOf Combo壁パラＩＤ_DrawItem

        Combo床パラＩＤ.DrawMode = DrawMode.OwnerDrawFixed
        Combo床パラＩＤ.ItemHeight = 17
        AddHandler Combo床パラＩＤ.DrawItem, AddressOf Combo壁パラＩＤ_DrawItem

        Combo制震壁パラＩＤ.DrawMode = DrawMode.OwnerDrawFixed
        Combo制震壁パラＩＤ.ItemHeight = 17
        AddHandler Combo制震壁パラＩＤ.DrawItem, AddressOf Combo壁パラＩＤ_DrawItem

        Combo接合部ＩＤ一覧.DrawMode = DrawMode.OwnerDrawFixed
        Combo接合部ＩＤ一覧.ItemHeight = 17
        AddHandler Combo接合部ＩＤ一覧.DrawItem, AddressOf Combo壁パラＩＤ_DrawItem
        ' Lets the joint ID drop-down show up to 20 rows before it scrolls.
        Combo接合部ＩＤ一覧.MaxDropDownItems = 20
        GroupBox1.Left = 9
        GroupBox1.Top = 49
        GroupBox1.Height = 153
        GroupBox2.Left = 9
        ' Stacks GroupBox2 directly below GroupBox1: 49 + 153 puts its top at 202.
        GroupBox2.Top = GroupBox1.Top + GroupBox1.Height
        GroupBox2.Width = 55
        GroupBox2.Height = 130
        Panel座標面積.Left = 75
        Panel座標面積.Top = 55
        Panel座標面積.Width = 765
        Panel座標面積.Height = 21
        main_bord.Left = 75
        main_bord.Top = 78
        main_bord.Width = 765
        main_bord.Height = 555
        ' The combo, the list and main_bord all share the origin (75, 78), so they overlap, and
        ' which one is seen depends on their visibility and z-order.
        Combo接合部ＩＤ一覧.Left = 75
        Combo接合部ＩＤ一覧.Top = 78
        Combo接合部ＩＤ一覧.Width = 805 - 25

        ' The combo is 780 wide, so the button starts at 75 + 780 = 855, just to its right.
        Button部材初期値.Left = Combo接合部ＩＤ一覧.Left + Combo接合部ＩＤ一覧.Width
        Button部材初期値.Top = 78

        List接合部ＩＤ一覧.Left = 75
        List接合部ＩＤ一覧.Top = 78
        TabControl1.Top = 55

        TabControl1.Width = 850
        TabControl1.Height = 600
        ' Centers the tab control in the 860-wide form, with a small offset: (860 - 850) / 2 - 7 =
        ' -2. This depends on Me.Width having been set above.
        TabControl1.Left = Int((Me.Width - TabControl1.Width) / 2 - 7)

        Panel設計概要.Left = 0
        Panel設計概要.Top = 0

        Panel設計概要.Width = 820
        Panel設計概要.Height = 350

        Panel設計概要.BackColor = Color.Transparent
        Panel読込条件.Left = 0
        Panel読込条件.Top = 0

        Panel読込条件.Width = 820
        Panel読込条件.Height = 630

        Panel詳細建物重量.Left = 0
        Panel詳細建物重量.Top = 0

        Panel詳細建物重量.Width = 820
        Panel詳細建物重量.Height = 1410

        ' Centers the progress panel using its designer size and the 860 by 700 form size set
        ' above. Moving this step before those assignments would center it on the old size.
        Panel進捗.Left = Int((Me.Width - Panel進捗.Width) / 2 - 3)
        Panel進捗.Top = Int((Me.Height - Panel進捗.Height) / 2)

        ' The wall and special radio buttons are laid out as pairs at left 4 and 27, in five rows
        ' 23 pixels apart, from top 102 to top 194.
        RadioButton壁01.Top = 102
        RadioButton壁02.Top = 102

        RadioButton壁03.Top = 125
        RadioButton壁04.Top = 125

        RadioButton壁05.Top = 148
        RadioButton壁06.Top = 148

        RadioButton壁07.Top = 171
        RadioButton壁08.Top = 171

        RadioButton壁09.Top = 194
        RadioButton壁10.Top = 194

        RadioButton壁11.Top = 102
        RadioButton壁12.Top = 102

        RadioButton壁13.Top = 125
        RadioButton壁14.Top = 125

        RadioButton有開口壁小窓.Top = 148
        RadioButton有開口壁窓中.Top = 148

        RadioButton有開口壁窓大.Top = 171
        RadioButton有開口壁掃出.Top = 171

        RadioButton準壁.Top = 194
        RadioButton耐力壁.Top = 194

        RadioButton壁11.Left = 4
        RadioButton壁12.Left = 27

        RadioButton壁13.Left = 4
        RadioButton壁14.Left = 27


        RadioButton有開口壁小窓.Left = 4
        RadioButton有開口壁窓中.Left = 27

        RadioButton有開口壁窓大.Left = 4
        RadioButton有開口壁掃出.Left = 27

        RadioButton準壁.Left = 4
        RadioButton耐力壁.Left = 27


        RadioButton特殊A.Left = 4
        RadioButton特殊B.Left = 27

        RadioButton特殊C.Left = 4
        RadioButton特殊D.Left = 27

        RadioButton特殊E.Left = 4
        RadioButton特殊F.Left = 27

        RadioButton特殊G.Left = 4
        RadioButton特殊H.Left = 27

        RadioButton特殊I.Left = 4
        RadioButton特殊J.Left = 27

        RadioButton特殊K.Left = 4
        RadioButton特殊L.Left = 27

        RadioButton特殊M.Left = 4
        RadioButton特殊N.Left = 27

        RadioButton特殊O.Left = 4
        RadioButton特殊P.Left = 27

        RadioButton特殊Q.Left = 4
        RadioButton特殊R.Left = 27

        RadioButton特殊S.Left = 4
        RadioButton特殊T.Left = 27


        RadioButton特殊A.Top = 102
        RadioButton特殊B.Top = 102

        RadioButton特殊C.Top = 125
        RadioButton特殊D.Top = 125

        RadioButton特殊E.Top = 148
        RadioButton特殊F.Top = 148

        RadioButton特殊G.Top = 171
        RadioButton特殊H.Top = 171

        RadioButton特殊I.Top = 194
        RadioButton特殊J.Top = 194


        RadioButton特殊K.Top = 102
        RadioButton特殊L.Top = 102

        RadioButton特殊M.Top = 125
        RadioButton特殊N.Top = 125

        RadioButton特殊O.Top = 148
        RadioButton特殊P.Top = 148

        RadioButton特殊Q.Top = 171
        RadioButton特殊R.Top = 171

        RadioButton特殊S.Top = 194
        RadioButton特殊T.Top = 194

        RadioButton梁配置.Top = 33
        RadioButton梁配置.Left = 27

        ToolStrip概要.Image = My.Resources.Settei2
        ToolStrip１階.Image = My.Resources.K1f1
        ToolStrip２階.Image = My.Resources.K2f1
        ToolStrip３階.Image = My.Resources.K3f1
        ToolStripＲ階.Image = My.Resources.KRf1


        ToolTip1.SetToolTip(Radio屋根仕上14, "棟瓦の重量分割増" & vbCrLf & "0.20kN/㎡程度" & vbCrLf & "単位重量で" & vbCrLf & "考慮が望ましい")
        ToolTip1.SetToolTip(Radio屋根仕上24, "棟瓦の重量分割増" & vbCrLf & "0.20kN/㎡程度" & vbCrLf & "単位重量で" & vbCrLf & "考慮が望ましい")
        ToolTip1.SetToolTip(Radio屋根仕上34, "棟瓦の重量分割増" & vbCrLf & "0.20kN/㎡程度" & vbCrLf & "単位重量で" & vbCrLf & "考慮が望ましい")

        ToolTip1.SetToolTip(Radio軒の出10, "軒先を考慮した" & vbCrLf & "屋根ラインを作成")
        ToolTip1.SetToolTip(Radio軒の出11, "外壁部分で" & vbCrLf & "屋根ラインを作成")
        ToolTip1.SetToolTip(Radio軒の出12, "外壁部分で" & vbCrLf & "屋根ラインを作成")
        ToolTip1.SetToolTip(Radio軒の出13, "外壁部分で" & vbCrLf & "屋根ラインを作成")
        ToolTip1.SetToolTip(Radio軒の出14, "外壁部分で" & vbCrLf & "屋根ラインを作成")

        ToolTip1.SetToolTip(Radio軒の出20, "軒先を考慮した" & vbCrLf & "屋根ラインを作成")
        ToolTip1.SetToolTip(Radio軒の出21, "外壁部分で" & vbCrLf & "屋根ラインを作成")
        ToolTip1.SetToolTip(Radio軒の出22, "外壁部分で" & vbCrLf & "屋根ラインを作成")
        ToolTip1.SetToolTip(Radio軒の出23, "外壁部分で" & vbCrLf & "屋根ラインを作成")
        ToolTip1.SetToolTip(Radio軒の出24, "外壁部分で" & vbCrLf & "屋根ラインを作成")

        ToolTip1.SetToolTip(Radio軒の出30, "軒先を考慮した" & vbCrLf & "屋根ラインを作成")
        ToolTip1.SetToolTip(Radio軒の出31, "外壁部分で" & vbCrLf & "屋根ラインを作成")
        ToolTip1.SetToolTip(Radio軒の出32, "外壁部分で" & vbCrLf & "屋根ラインを作成")
        ToolTip1.SetToolTip(Radio軒の出33, "外壁部分で" & vbCrLf & "屋根ラインを作成")
        ToolTip1.SetToolTip(Radio軒の出34, "外壁部分で" & vbCrLf & "屋根ラインを作成")

        ToolTip1.SetToolTip(Radio外壁仕上11, "外部：木摺しっくい塗" & vbCrLf & "内部：石膏ボード" & vbCrLf & "軸組")
        ToolTip1.SetToolTip(Radio外壁仕上12, "外部：モルタル壁" & vbCrLf & "内部：石膏ボード" & vbCrLf & "軸組")
        ToolTip1.SetToolTip(Radio外壁仕上13, "外部：板張り" & vbCrLf & "内部：土塗壁" & vbCrLf & "軸組")

        ToolTip1.SetToolTip(Radio外壁仕上21, "外部：木摺しっくい塗" & vbCrLf & "内部：石膏ボード" & vbCrLf & "軸組")
        ToolTip1.SetToolTip(Radio外壁仕上22, "外部：モルタル壁" & vbCrLf & "内部：石膏ボード" & vbCrLf & "軸組")
        ToolTip1.SetToolTip(Radio外壁仕上23, "外部：板張り" & vbCrLf & "内部：土塗壁" & vbCrLf & "軸組")

        ToolTip1.SetToolTip(Radio外壁仕上31, "外部：木摺しっくい塗" & vbCrLf & "内部：石膏ボード" & vbCrLf & "軸組")
        ToolTip1.SetToolTip(Radio外壁仕上32, "外部：モルタル壁" & vbCrLf & "内部：石膏ボード" & vbCrLf & "軸組")
        ToolTip1.SetToolTip(Radio外壁仕上33, "外部：板張り" & vbCrLf & "内部：土塗壁" & vbCrLf & "軸組")

        ToolTip1.SetToolTip(Radio内壁仕上11, "合板" & vbCrLf & "合板" & vbCrLf & "軸組")
        ToolTip1.SetToolTip(Radio内壁仕上12, "合板" & vbCrLf & "土塗壁" & vbCrLf & "軸組")

        ToolTip1.SetToolTip(Radio内壁仕上21, "合板" & vbCrLf & "合板" & vbCrLf & "軸組")
        ToolTip1.SetToolTip(Radio内壁仕上22, "合板" & vbCrLf & "土塗壁" & vbCrLf & "軸組")

        ToolTip1.SetToolTip(Radio内壁仕上31, "合板" & vbCrLf & "合板" & vbCrLf & "軸組")
        ToolTip1.SetToolTip(Radio内壁仕上32, "合板" & vbCrLf & "土塗壁" & vbCrLf & "軸組")

        ToolTip1.SetToolTip(Radio床仕上11, "合板（根太含）" & vbCrLf & "床ばり" & vbCrLf & "天井")
        ToolTip1.SetToolTip(Radio床仕上12, "畳敷（床板・根太含）" & vbCrLf & "床ばり" & vbCrLf & "天井")

        ToolTip1.SetToolTip(Radio床仕上21, "合板（根太含）" & vbCrLf & "床ばり" & vbCrLf & "天井")
        ToolTip1.SetToolTip(Radio床仕上22, "畳敷（床板・根太含）" & vbCrLf & "床ばり" & vbCrLf & "天井")

        ' Takes the Documents folder, normalizes any "/" to "\", and appends the program's own
        ' subfolder. CreateDirectory runs only when that folder is missing.
        KihonFolder = Replace(My.Computer.FileSystem.SpecialDirectories.MyDocuments, "/", "\") & "\倒壊解析ConvW"
        If System.IO.Directory.Exists(KihonFolder) Then
        Else
            System.IO.Directory.CreateDirectory(KihonFolder)
        End If
        ' Lets pending window messages, such as repaints, run before the settings and file work
        ' that follows.
        Application.DoEvents()

        Siyoban = ""


        ' PTypeChk is set to 4 a few lines above, so this call always runs here.
        If PTypeChk = 4 Then
            Pswkakunin()
        End If

        ' On the first run the settings file does not exist, so the initial-settings routine runs
        ' instead of reading the file. Either way, 環境設定読込 runs afterwards, and it must finish
        ' before KankyoSettei is used further down.
        If Dir(KihonFolder & "\倒壊解析Con.dat", FileAttribute.Normal) = "" Then
            初期環境設定()
        Else
            環境設定ファイル()
        End If
        環境設定読込()

        ' Same split for the building weight settings: the initial routine runs when the file is
        ' absent, otherwise the file routine runs.
        If Dir(KihonFolder & "\建物重量環境設定.dat", FileAttribute.Normal) = "" Then
            初期建物重量環境設定()
        Else
            建物重量環境設定ファイル()
        End If

        ' An empty DATADRIVE fails Directory.Exists and is silently reset. A non-empty one that is
        ' not found, such as a disconnected network drive, gets a warning first. In both cases it
        ' falls back to KihonFolder.
        If System.IO.Directory.Exists(DATADRIVE) Then
        Else
            If DATADRIVE = "" Then
            Else
                MessageBox.Show("設定されていたドライブ・フォルダが、見つかりません。" & vbCr & "ネットワークドライブの場合、そのドライブに接続されていません。" & vbCr & vbCr & "デフォルトのフォルダに変更します。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
            DATADRIVE = KihonFolder
        End If

        ' Copies eleven fixed sample and parameter files from the program folder into KihonFolder.
        ' A file is copied only when its copy is missing or zero-length. Existing non-empty copies
        ' are never overwritten, so user edits survive. A file missing from the program folder is
        ' simply skipped.
        For i = 1 To 11
            If i = 1 Then
                FD = "\parm.csv"
            End If

            If i = 2 Then
                FD = "\お試し用.kkbn"
            End If

            If i = 3 Then
                FD = "\お試し用.kkbw"
            End If

            If i = 4 Then
                FD = "\お試し用土塗400.tkcn"
            End If

            If i = 5 Then
                FD = "\お試し用土塗400.csv"
            End If

            If i = 6 Then
                FD = "\parm407.csv"
            End If

            If i = 7 Then
                FD = "\parm412.csv"
            End If

            If i = 8 Then
                FD = "\parm413.csv"
            End If

            If i = 9 Then
                FD = "\parm420.csv"
            End If

            If i = 10 Then
                FD = "\parm435.csv"
            End If


            If i = 11 Then
                FD = "\parm514.csv"
            End If

            If Dir(Application.StartupPath & FD, FileAttribute.Normal) <> "" Then
                If Dir(KihonFolder & FD, FileAttribute.Normal) = "" Then
                    System.IO.File.Copy(Application.StartupPath & FD, KihonFolder & FD, True)
                Else
                    ' A zero-length copy is deleted and copied again from the program folder.
                    If FileLen(KihonFolder & FD) = 0 Then
                        System.IO.File.Delete(KihonFolder & FD)
                        System.IO.File.Copy(Application.StartupPath & FD, KihonFolder & FD, True)

                    End If
                End If
            End If

        Next i


        ' Sizes are "width*height" text entries, and each list holds only the sizes added here.
        Combo柱部材寸法.Items.Add("90*90")
        Combo柱部材寸法.Items.Add("105*105")
        Combo柱部材寸法.Items.Add("120*120")
        Combo柱部材寸法.Items.Add("135*135")
        Combo柱部材寸法.Items.Add("150*150")

        Combo通し柱部材寸法.Items.Add("90*90")
        Combo通し柱部材寸法.Items.Add("105*105")
        Combo通し柱部材寸法.Items.Add("120*120")
        Combo通し柱部材寸法.Items.Add("135*135")
        Combo通し柱部材寸法.Items.Add("150*150")

        Combo土台部材寸法.Items.Add("105*105")
        Combo土台部材寸法.Items.Add("120*120")
        Combo土台部材寸法.Items.Add("135*135")
        Combo土台部材寸法.Items.Add("150*150")

        Combo２階梁材寸法.Items.Add("105*210")
        Combo２階梁材寸法.Items.Add("105*240")
        Combo２階梁材寸法.Items.Add("105*270")

        Combo２階梁材寸法.Items.Add("120*210")
        Combo２階梁材寸法.Items.Add("120*240")
        Combo２階梁材寸法.Items.Add("120*270")

        Combo３階梁材寸法.Items.Add("105*210")
        Combo３階梁材寸法.Items.Add("105*240")
        Combo３階梁材寸法.Items.Add("105*270")

        Combo３階梁材寸法.Items.Add("120*210")
        Combo３階梁材寸法.Items.Add("120*240")
        Combo３階梁材寸法.Items.Add("120*270")

        ComboＲ階梁材寸法.Items.Add("105*210")
        ComboＲ階梁材寸法.Items.Add("105*240")
        ComboＲ階梁材寸法.Items.Add("105*270")

        ComboＲ階梁材寸法.Items.Add("120*210")
        ComboＲ階梁材寸法.Items.Add("120*240")
        ComboＲ階梁材寸法.Items.Add("120*270")

        Combo窓上下端材寸法.Items.Add("105*45")
        Combo窓上下端材寸法.Items.Add("105*105")
        Combo窓上下端材寸法.Items.Add("120*45")
        Combo窓上下端材寸法.Items.Add("120*120")

        ' The built-in lists are used only when both parm.csv and parm400.csv are absent from
        ' KihonFolder. The copy loop above puts parm.csv there whenever the program folder has it,
        ' and in that case パラメータ読込 fills the lists instead.
        If Dir(KihonFolder & "\parm.csv", FileAttribute.Normal) = "" And Dir(KihonFolder & "\parm400.csv", FileAttribute.Normal) = "" Then

            ' Entries are an ID, two spaces, then a name. Code elsewhere matches the exact text
            ' (see the "102  E120" test below), so the spacing has to stay as it is.
            Combo柱パラＩＤ.Items.Add("101  E75")
            Combo柱パラＩＤ.Items.Add("102  E120")

            Combo柱両端接合パラＩＤ.Items.Add("200  短ほぞ")
            Combo柱両端接合パラＩＤ.Items.Add("201  HD25kN")
            Combo柱両端接合パラＩＤ.Items.Add("202  かど金物CP-L")
            Combo柱両端接合パラＩＤ.Items.Add("203  かど金物CP-T")
            Combo柱両端接合パラＩＤ.Items.Add("204  羽子板SB-E2")
            Combo柱両端接合パラＩＤ.Items.Add("205  羽子板SB-E")
            Combo柱両端接合パラＩＤ.Items.Add("206  HD10kN")
            Combo柱両端接合パラＩＤ.Items.Add("207  HD25kN")

            List接合部ＩＤ一覧.Items.Add("200  短ほぞ")
            List接合部ＩＤ一覧.Items.Add("201  HD25kN")
            List接合部ＩＤ一覧.Items.Add("202  かど金物CP-L")
            List接合部ＩＤ一覧.Items.Add("203  かど金物CP-T")
            List接合部ＩＤ一覧.Items.Add("204  羽子板SB-E2")
            List接合部ＩＤ一覧.Items.Add("205  羽子板SB-E")
            List接合部ＩＤ一覧.Items.Add("206  HD10kN")
            List接合部ＩＤ一覧.Items.Add("207  HD25kN")


            Combo横架材パラＩＤ.Items.Add("101  E75")
            Combo横架材パラＩＤ.Items.Add("102  E120")

            Combo土台横架材パラＩＤ.Items.Add("101  E75")
            Combo土台横架材パラＩＤ.Items.Add("102  E120")

            Combo横架材両端接合パラＩＤ.Items.Add("200  短ほぞ")
            Combo横架材両端接合パラＩＤ.Items.Add("201  HD25kN")
            Combo横架材両端接合パラＩＤ.Items.Add("202  かど金物CP-L")
            Combo横架材両端接合パラＩＤ.Items.Add("203  かど金物CP-T")
            Combo横架材両端接合パラＩＤ.Items.Add("204  羽子板SB-E2")
            Combo横架材両端接合パラＩＤ.Items.Add("205  羽子板SB-E")
            Combo横架材両端接合パラＩＤ.Items.Add("206  HD10kN")
            Combo横架材両端接合パラＩＤ.Items.Add("207  HD25kN")


            Combo窓上下端材パラＩＤ.Items.Add("101  E75")
            Combo窓上下端材パラＩＤ.Items.Add("102  E120")

            Combo窓上下端材両端接合パラＩＤ.Items.Add("200  短ほぞ")
            Combo窓上下端材両端接合パラＩＤ.Items.Add("201  HD25kN")
            Combo窓上下端材両端接合パラＩＤ.Items.Add("202  かど金物CP-L")
            Combo窓上下端材両端接合パラＩＤ.Items.Add("203  かど金物CP-T")
            Combo窓上下端材両端接合パラＩＤ.Items.Add("204  羽子板SB-E2")
            Combo窓上下端材両端接合パラＩＤ.Items.Add("205  羽子板SB-E")
            Combo窓上下端材両端接合パラＩＤ.Items.Add("206  HD10kN")
            Combo窓上下端材両端接合パラＩＤ.Items.Add("207  HD25kN")

            Combo壁パラＩＤ.Items.Add("501  土壁")
            Combo壁パラＩＤ.Items.Add("502  モルタル")
            Combo壁パラＩＤ.Items.Add("525  合板")
            Combo壁パラＩＤ.Items.Add("500  合板W")
            Combo壁パラＩＤ.Items.Add("503  せっこうボード")
            Combo壁パラＩＤ.Items.Add("504  サイディング")
            Combo壁パラＩＤ.Items.Add("505  ラスボード")

            Combo準壁パラＩＤ.Items.Add("501  土壁")
            Combo準壁パラＩＤ.Items.Add("502  モルタル")
            Combo準壁パラＩＤ.Items.Add("525  合板")
            Combo準壁パラＩＤ.Items.Add("500  合板W")
            Combo準壁パラＩＤ.Items.Add("503  せっこうボード")
            Combo準壁パラＩＤ.Items.Add("504  サイディング")
            Combo準壁パラＩＤ.Items.Add("505  ラスボード")

            Combo有開口壁パラＩＤ.Items.Add("501  土壁")
            Combo有開口壁パラＩＤ.Items.Add("502  モルタル")
            Combo有開口壁パラＩＤ.Items.Add("525  合板")
            Combo有開口壁パラＩＤ.Items.Add("500  合板W")
            Combo有開口壁パラＩＤ.Items.Add("503  せっこうボード")
            Combo有開口壁パラＩＤ.Items.Add("504  サイディング")
            Combo有開口壁パラＩＤ.Items.Add("505  ラスボード")


            ' Unlike the other parameter lists, this one starts with an entry that carries no ID
            ' number.
            Combo筋かいパラＩＤ.Items.Add("読込DATAより作成")
            Combo筋かいパラＩＤ.Items.Add("601  筋かい30×90")
            Combo筋かいパラＩＤ.Items.Add("602  筋かい45×90")

            Combo床パラＩＤ.Items.Add("501  土壁")
            Combo床パラＩＤ.Items.Add("502  モルタル")
            Combo床パラＩＤ.Items.Add("525  合板")
            Combo床パラＩＤ.Items.Add("500  合板W")
            Combo床パラＩＤ.Items.Add("503  せっこうボード")
            Combo床パラＩＤ.Items.Add("504  サイディング")
            Combo床パラＩＤ.Items.Add("505  ラスボード")


        Else
            パラメータ読込()
        End If

        読込記録読込()

        ' RGB builds an OLE color value, and ColorTranslator.FromOle turns it into a .NET Color.
        ' For example, RGB(255, 0, 0) becomes pure red.
        Label筋かい数１.BackColor = ColorTranslator.FromOle(RGB(128, 255, 255))
        Label筋かい数２.BackColor = ColorTranslator.FromOle(RGB(255, 153, 102))
        Label筋かい数３.BackColor = ColorTranslator.FromOle(RGB(255, 0, 0))
        Label筋かい数４.BackColor = ColorTranslator.FromOle(RGB(100, 100, 100))

        GamenSaihyojiChk = False
        Saisyo1Chk = False
        KabeJuhukuChk = False
        SaisyoScaleChk = False
        YomikomiFormChk = False
        HozonCHK = False

        ' Default zoom used by FileNew. Opening a file from the command line replaces it below.
        scaleFactor = 0.033
        ' Called after the status flags above are reset, so the new empty drawing starts from
        ' those cleared values.
        FileNew()

        JikuHyoji = 4   '表示無し

        TabControl1.Focus()

        NyuryokuJoutai2 = ""
        NyuryokuJoutai3 = ""
        NyuryokuJoutai4 = ""


        Panel設計概要.Visible = True

        ' Never reached with the value set above, because PTypeChk is 4, not 1.
        If PTypeChk = 1 Then
            MessageBox.Show("体験版の制限について" & vbCr & vbCr & "１．体験版の日数制限は、ありません。" & vbCr & "２．壁Check・耐震CheckのDATAを、読込むことはできます。" & vbCr & "３．DATAの保存は、できます。" & vbCr & "４．「wallstat」へDATA出力は、できません。", "体験版の制限", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If

        Dim siji As Integer
        ' Each notice below keeps a showing count in a KankyoSettei entry. While the count is
        ' under 3, it is raised by one and the notice runs, and the text says how many showings
        ' remain. For example, an unset entry has Val 0, becomes 1, and the notice reads "あと 2 回".
        ' Cancel stores 5, which keeps the notice from ever showing again.
        If Val(KankyoSettei(468)) < 3 Then


            siji = Val(KankyoSettei(468))
            ' This notice counts only while one of the two text-direction flags is still False.
            ' Yes sets both flags and stores "1" in entries 59 and 60. No only uses up one
            ' showing.
            If NanameMojiHyojiChk = False Or YkabeMojiHyojiChk = False Then
                siji += 1
                KankyoSettei(468) = siji

                Select Case MessageBox.Show("壁入力画面で、壁耐力等の表示を" & vbCr & "壁の方向に沿った内容に変更します。" & vbCr & "今後は、これを標準とします。" & vbCr & vbCr & "よろしいですか？" & vbCr & vbCr & "支障がある場合は、" & vbCr & "環境設定「グリッド・図面」" & vbCr & "「壁倍率文字の方向」" & vbCr & "でも変更できます。" & vbCr & vbCr & "あと " & 3 - siji & " 回表示します。" & vbCr & vbCr & "表示しなくてよい場合は、「キャンセル」" & vbCr & "して下さい。", "文字表示", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
                    Case System.Windows.Forms.DialogResult.Yes
                        NanameMojiHyojiChk = True
                        KankyoSettei(59) = "1"
                        YkabeMojiHyojiChk = True
                        KankyoSettei(60) = "1"


                    Case System.Windows.Forms.DialogResult.No

                    Case Else
                        KankyoSettei(468) = 5
                End Select


            End If
        End If


        ' Same counter pattern as above: any answer other than OK stores 5 and ends the notice.
        If Val(KankyoSettei(467)) < 3 Then

            siji = Val(KankyoSettei(467))
            siji += 1
            KankyoSettei(467) = siji


            If MessageBox.Show("Windows10以前の「デスクトップのカスタマイズ」で、" & vbCr & "文字表示を大きくされている場合、" & vbCr & "操作途中ですべて表示できないフォームが" & vbCr & "現れます。" & vbCr & vbCr & "操作に困る場合は、カスタマイズを、" & vbCr & "規定（100%）に戻して下さい。" & vbCr & vbCr & "あと " & 3 - siji & " 回表示します。" & vbCr & vbCr & "表示しなくてよい場合は、「キャンセル」" & vbCr & "して下さい。", "注意", MessageBoxButtons.OKCancel, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1) <> Windows.Forms.DialogResult.OK Then
                KankyoSettei(467) = 5

            End If
        End If


        If Val(KankyoSettei(470)) < 3 Then
            siji = Val(KankyoSettei(470))
            siji += 1
            KankyoSettei(470) = siji

            If MessageBox.Show("Windows10で画面表示を、125%以上に設定している場合、" & vbCr & "床・壁等の入力で、マウスの指示が予定外に表示されます。" & vbCr & vbCr & "「環境設定」「Windows画面表示」で変更すると、" & vbCr & "予定の位置に表示されます。" & vbCr & "ディスプレイの種類により、この補正ができない場合もあります。" & vbCr & vbCr & "その他のWindowsでは、有効でないと思われます。" & vbCr & vbCr & "あと " & 3 - siji & " 回表示します。" & vbCr & vbCr & "表示しなくてよい場合は、「キャンセル」して下さい。" & vbCr & vbCr & "この内容は、「ヘルプ」でも、確認可能です。", "注意", MessageBoxButtons.OKCancel, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1) <> Windows.Forms.DialogResult.OK Then
                KankyoSettei(470) = 5

            End If
        End If

        ' Shown only when the window header/sill parameter text is exactly "102  E120", as filled
        ' from the built-in list or the parameter file.
        If Combo窓上下端材パラＩＤ.Text = "102  E120" And Val(KankyoSettei(466)) < 3 Then
            siji = Val(KankyoSettei(466))
            siji += 1
            KankyoSettei(466) = siji


            If MessageBox.Show("窓上下端材の部材パラメータが、" & vbCr & "「102  E120」で設定されていますが、" & vbCr & "「101  E75」が妥当と思われます。" & vbCr & vbCr & "「部材初期値」の「有開口壁仕様」で" & vbCr & "変更できます。" & vbCr & vbCr & "あと " & 3 - siji & " 回表示します。" & vbCr & vbCr & "表示しなくてよい場合は、「キャンセル」" & vbCr & "して下さい。" & vbCr, "注意", MessageBoxButtons.OKCancel, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1) <> Windows.Forms.DialogResult.OK Then

                KankyoSettei(466) = 5

            End If


        End If

        ' Same counter pattern, with no other condition.
        If Val(KankyoSettei(464)) < 3 Then
            siji = Val(KankyoSettei(464))
            siji += 1
            KankyoSettei(464) = siji
            If MessageBox.Show("２０１９年４月７日付けで、「wallstat412」が" & vbCr & "正規公開されています。" & vbCr & "これ以降が、公開されていれば、そちらをお使い下さい。" & vbCr & vbCr & "あと " & 3 - siji & " 回表示します。" & vbCr & vbCr & "表示しなくてよい場合は、「キャンセル」して下さい。" & vbCr, "情報", MessageBoxButtons.OKCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) <> Windows.Forms.DialogResult.OK Then
                KankyoSettei(464) = 5

            End If


        End If

        Panel設計概要.Select()

        GamenHyojiChk = False

        KanrenFileName = ""

        ' Only the last command-line argument is kept, with any "/" turned into "\".
        For Each Str As String In My.Application.CommandLineArgs
            Console.WriteLine(Str)
            KanrenFileName = Replace(Str, "/", "\")
        Next

        If KanrenFileName <> "" Then

            ' The zoom is derived from HyojunBairitu. For example, a value of 2 gives 2 * 0.005 +
            ' 0.023 = 0.033, the same as the default set above.
            scaleFactor = HyojunBairitu * 0.005 + 0.023
            GentenX = 0
            GentenY = 0
            ToolStrip概要.Checked = False
            ToolStrip１階.Checked = False
            ToolStrip２階.Checked = False
            ToolStrip３階.Checked = False
            ' Only the last four characters are checked, ignoring case, so any path that ends in
            ' "tkcn" passes this test.
            If LCase(Microsoft.VisualBasic.Right(KanrenFileName, 4)) = "tkcn" Then
                YomikomiFileName = KanrenFileName
                ' Up to 10 leading folders are stripped, the limit the open and save dialogs keep.
                ' A path with 11 or more backslashes falls through to the warning and is not
                ' loaded. For example, "C:\a\b\x.tkcn" is cleared after three passes and jumps on
                ' the fourth.
                For i = 1 To 11
                    If InStr(YomikomiFileName, "\") > 0 Then
                        f = InStr(YomikomiFileName, "\")
                        YomikomiFileName = Mid(YomikomiFileName, f + 1)
                    Else
                        GoTo miseiri
                    End If
                Next i
                MessageBox.Show("フォルダの階層が深すぎて、読込できません。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                GoTo NOHANTEI
miseiri:
                ' The marker path is the data path minus its last four characters, plus "$tkc".
                ' For example, "C:\a\x.tkcn" becomes "C:\a\x.$tkc".
                Module1.YomikomiFileName = Microsoft.VisualBasic.Left(KanrenFileName, Microsoft.VisualBasic.Len(KanrenFileName) - 4)
                Module1.YomikomiFileName = Module1.YomikomiFileName & "$tkc"

                ' With the Hidden attribute, Dir also finds the hidden marker file, as well as
                ' normal files.
                FD = Dir(Module1.YomikomiFileName, FileAttribute.Hidden)
                Dim KidoNow As Date
                KidoNow = DateTime.Now
                KIdoDate = KidoNow.ToLongDateString
                KidoTime = KidoNow.ToLongTimeString
                ' When there is no marker, one is written with this host name, the date and the
                ' time, then hidden. The file is opened with writing allowed: HAYAIMONOGATI is
                ' True and KanriPCname records the marker path.
                If FD = "" Then
                    '初回起動時のダミーファイル作成
                    FileOpen(1, Module1.YomikomiFileName, OpenMode.Output)
                    PrintLine(1, Hostname)
                    PrintLine(1, KIdoDate)
                    PrintLine(1, KidoTime)

                    FileClose(1)
                    SetAttr(Module1.YomikomiFileName, vbHidden)
                    HAYAIMONOGATI = True
                    KanriPCname = Module1.YomikomiFileName

                Else
                    '起動処理　他のPCがすでに起動中か？
                    YusenkenChk = False
                    優先権()
                    ' When YusenkenChk comes back True, loading stops and control jumps to
                    ' Kidoule, which closes the form.
                    If YusenkenChk = True Then
                        GoTo Kidoule
                    End If

                    ' Same host: two confirmations, both defaulting to No, must be answered Yes to
                    ' open with writing allowed. Any other host: one question, defaulting to Yes,
                    ' opens the file read-only, with HAYAIMONOGATI False. Every No skips loading.
                    If Hostname = ZZ(0) Then
                        If MessageBox.Show("既に、このＰＣで、開いています。" & vbCr & vbCr & "もし、先回不具合が有り、このＰＣで開いていない場合でも" & vbCr & "表示される場合は、強制的に読み込むことができます。" & vbCr & vbCr & "読み込みしますか？" & vbCr, "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.Yes Then
                            If MessageBox.Show("選択したファイルを、強制的に読み込みますか？" & vbCr, "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.Yes Then

                                HAYAIMONOGATI = True
                                KanriPCname = Module1.YomikomiFileName
                            Else
                                GoTo NOHANTEI
                            End If
                        Else
                            GoTo NOHANTEI

                        End If


                    ElseIf Hostname <> ZZ(0) Then
                        If MessageBox.Show("既に、" & ZZ(0) & "で、開いています。" & vbCr & vbCr & "読込専用で、開きますか？" & vbCr & "保存はできません。", "情報", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = DialogResult.Yes Then
                            HAYAIMONOGATI = False
                            KanriPCname = Module1.YomikomiFileName
                        Else
                            GoTo NOHANTEI
                        End If

                    End If

                End If


                ' Runs for every accepted case, whatever the value of HAYAIMONOGATI.
                data_read()

            Else
                MessageBox.Show("選択したファイルは、読み込みできません。", "読込エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
                GoTo NOHANTEI
            End If
            ' Splits the path into folder and file name. For "C:\a\x.tkcn", DATADRIVE builds up to
            ' "C:\a\", and the last backslash is then trimmed to give "C:\a". Meanwhile
            ' YomikomiFileName ends as "x.tkcn". The 11 passes cover the depth accepted by the
            ' check above.
            DATADRIVE = ""
            YomikomiFileName = KanrenFileName

            RirekiName = KanrenFileName

            For i = 0 To 10
                If InStr(YomikomiFileName, "\") > 0 Then
                    DATADRIVE = DATADRIVE & Microsoft.VisualBasic.Left(YomikomiFileName, InStr(YomikomiFileName, "\"))
                    YomikomiFileName = Mid(YomikomiFileName, InStr(YomikomiFileName, "\") + 1)
                Else
                    Exit For
                End If
            Next i
            DATADRIVE = Microsoft.VisualBasic.Left(DATADRIVE, Microsoft.VisualBasic.Len(DATADRIVE) - 1)

            FileName = YomikomiFileName
            Text = "倒壊解析Converter for wallstat"
            Text = Text & "　　" & FileName
            読込リスト作成()
        End If
' Every path that does not close the form ends here and runs the final layout.
NOHANTEI:
        TabControl1.SendToBack()
        KanrenFileName = ""

        ' The drag-and-drop panel spans the form minus 30 pixels: 830 wide, with left at Int(30 /
        ' 2) - 8 = 7. It is brought to the front over the tabs, which were just sent back.
        Panelドラッグドロップ.Width = Me.Width - 30
        Panelドラッグドロップ.Height = TabControl1.Height
        Panelドラッグドロップ.Left = Int((Me.Width - Panelドラッグドロップ.Width) / 2) - 8
        Panelドラッグドロップ.Top = 55
        Panelドラッグドロップ.BringToFront()

        ' The history list is read only when KOJIFOLDACount is above zero.
        If KOJIFOLDACount > 0 Then
            履歴リスト読込()
        End If


        ' The warning repeats on every start for as long as the settings entry stays below 400.
        If Val(KankyoSettei(110)) < 400 Then
            MessageBox.Show("環境設定内容が、古いものになっています。" & vbCr & "新しい内容で登録し直します。" & vbCr & vbCr & "方法" & vbCr & "１．「ファイル」「環境設定削除」をクリックする。" & vbCr & "２．再起動を求められますので、そのまま終了し、" & vbCr & "　　再度、起動する。" & vbCr & "３．このメッセージが表示されなければ、これで終了です。" & vbCr & vbCr & "尚、今まで登録した内容も全て新しい内容になりますので、" & vbCr & "再度設定する場合もあります。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
        End If

        Panel設計概要.Focus()


        ' Keeps the normal path from falling into the Kidoule block below.
        Exit Sub

' Reached only from the YusenkenChk check; the form closes without the final layout.
Kidoule:

        'プロセスを終了させる
        Me.Close()

        Exit Sub
    End Sub

End Class
