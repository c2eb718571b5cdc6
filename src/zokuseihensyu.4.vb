' A child window of maincad that edits the selection made on the main drawing and hands control
' back when it closes. While auxiliary-line mode is on, Timer1 polls the shared endpoints WWxx1,
' WWxx2, WWyy1 and WWyy2 and rebuilds the controls whenever they change. The Radio基準 buttons
' choose a reference point coded by its Tag: 8, 3 and 7 are LU, LM and LD; 1, 0 and 2 are CU, CM
' and CD; 5, 4 and 6 are RU, RM and RD. That code is stored in the shared Kijunten. On close the
' form clears the selection marks in the shared data arrays, re-enables maincad, saves its own
' position for the current mode and resets the shared counters and flags.
Partial Public Class zokuseihensyu
    Inherits System.Windows.Forms.Form

    Private Sub zokuseihensyu_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        Dim WorkMode As String = ""
        ' Captured before the selection is cleared, because TansenSentakuKaijo sets
        ' HojosenYuseiChk to False. Without the copy, the position save below would never use row
        ' 6.
        Dim HojosenChkAtClose As Boolean = HojosenYuseiChk

        ' Turning ZokuseiHensyuChk into SyuryoChk here lets the re-enable block below run for this
        ' case as well.
        If ZokuseiHensyuChk Then
            ZokuseiHensyuChk = False
            SyuryoChk = True
        End If

        ' maincad is restored only outside WorkStyle 35 and only when SyuryoChk is set.
        If WorkStyle <> 35 And SyuryoChk Then
            maincad.ファイルToolStripMenuItem.Enabled = True
            ' The read-history menu comes back only if KOJIFOLDACount is above zero.
            If KOJIFOLDACount > 0 Then
                maincad.読込履歴ToolStripMenuItem.Enabled = True
            End If
            maincad.編集ToolStripMenuItem.Enabled = True
            maincad.表示ToolStripMenuItem.Enabled = True
            maincad.環境設定ToolStripMenuItem.Enabled = True
            maincad.ヘルプToolStripMenuItem.Enabled = True
            ' Lets pending window messages run after the menus are re-enabled and before the
            ' panels and toolbars are.
            System.Windows.Forms.Application.DoEvents()
            maincad.Panel入力状態.Enabled = True
            maincad.GroupBox1.Enabled = True
            maincad.GroupBox2.Enabled = True
            maincad.ToolStrip1.Enabled = True

            maincad.TabControl1.Enabled = True
            maincad.Timer1.Enabled = False

            SentakuZumiChk = False
            maincad.ToolStrip新規作成.Enabled = True
            maincad.ToolStrip開く.Enabled = True
            maincad.ToolStrip保存.Enabled = True
            maincad.ToolStrip概要.Enabled = True
            maincad.ToolStrip１階.Enabled = True
            ' Floor buttons follow Kaidate. With 0 only the first floor is enabled, with 1 the
            ' second floor is added, and with 2 all three floors are enabled.
            If Kaidate >= 1 Then
                maincad.ToolStrip２階.Enabled = True
            End If
            If Kaidate = 2 Then
                maincad.ToolStrip３階.Enabled = True
            End If

        End If

        ' The joint-ID combo and its defaults button are re-enabled only when the combo is shown.
        If maincad.Combo接合部ＩＤ一覧.Visible Then
            maincad.Combo接合部ＩＤ一覧.Enabled = True
            maincad.Button部材初期値.Enabled = True
        End If

        ' Selection marks are cleared according to the mode. Auxiliary lines take priority, modes
        ' 1 and 9 clear walls, mode 4 clears beams and mode 11 clears nothing.
        If HojosenYuseiChk Then
            '補助線選択解除
            Call TansenSentakuKaijo()

        ElseIf WorkSentakuSyile = 1 Or WorkSentakuSyile = 9 Then
            Call TansenSentakuKaijo()

        ElseIf WorkSentakuSyile = 11 Then
            '壁と開口面積　連動

        ElseIf WorkSentakuSyile = 4 Then
            Call HariSentakuKaijo()
            '横架材


        Else
            ' Mode 2 under WorkStyle 6 jumps past the clearing, so its marks stay set.
            If WorkSentakuSyile = 2 And WorkStyle = 6 Then
                'マスキングのサイズ調整
                GoTo MODORU
            End If
            ' Every other mode clears the pillar marks and then whatever TansenSentakuKaijo clears
            ' for that mode. For example, mode 10 clears both the pillar and the SujikaiData
            ' marks.
            Call TenSentakuKaijo()
            Call TansenSentakuKaijo()
        End If
MODORU:

        ' Under WorkStyle 6 the status bar goes back to the click-to-pick prompt of the current
        ' mode. Modes with no matching branch leave the text unchanged.
        If WorkStyle = 6 Then
            If WorkSentakuSyile = 1 Or WorkSentakuSyile = 9 Or WorkSentakuSyile = 14 Then
                maincad.ToolStripStatusLabel1.Text = "　左クリックで、編集壁・補助線指定"
            ElseIf WorkSentakuSyile = 0 Or WorkSentakuSyile = 13 Then
                maincad.ToolStripStatusLabel1.Text = "　左クリックで、編集水平構面・補助線指定"
            ElseIf WorkSentakuSyile = 3 Then
                maincad.ToolStripStatusLabel1.Text = "　左クリックで、編集柱・補助線指定"
            ElseIf WorkSentakuSyile = 4 Then
                maincad.ToolStripStatusLabel1.Text = "　左クリックで、編集横架材・補助線指定"
            ElseIf WorkSentakuSyile = 10 Then
                maincad.ToolStripStatusLabel1.Text = "　左クリック：編集筋かい・補助線指定" & _
                "   Shift+左クリック：筋かい方向変更"
            ElseIf WorkSentakuSyile = 15 Then
                maincad.ToolStripStatusLabel1.Text = "　左クリックで編集制振壁・補助線指定"
            End If
        End If


        ' Form position is saved into the KoFormSettei row for the mode: auxiliary lines use row
        ' 6, modes 1 and 9 row 1, 0 row 0, 3 row 2, 4 row 3, 10 row 4 and 15 row 5. Modes such as
        ' 13 and 14 save nothing.
        If HojosenChkAtClose Then
            KoFormSettei(6, 0) = Me.Left
            KoFormSettei(6, 1) = Me.Top
        Else
            If WorkSentakuSyile = 1 Or WorkSentakuSyile = 9 Then
                KoFormSettei(1, 0) = Me.Left
                KoFormSettei(1, 1) = Me.Top
            ElseIf WorkSentakuSyile = 0 Then
                KoFormSettei(0, 0) = Me.Left
                KoFormSettei(0, 1) = Me.Top
            ElseIf WorkSentakuSyile = 3 Then
                KoFormSettei(2, 0) = Me.Left
                KoFormSettei(2, 1) = Me.Top
            ElseIf WorkSentakuSyile = 4 Then
                KoFormSettei(3, 0) = Me.Left
                KoFormSettei(3, 1) = Me.Top
            ElseIf WorkSentakuSyile = 10 Then
                KoFormSettei(4, 0) = Me.Left
                KoFormSettei(4, 1) = Me.Top
            ElseIf WorkSentakuSyile = 15 Then
                KoFormSettei(5, 0) = Me.Left
                KoFormSettei(5, 1) = Me.Top
            End If
        End If
        ' The companion form is closed only when its own open flag says it is open.
        If ZokuseiHensyu1FormChk Then
            zokuseihensyu1.Close()
        End If
        ' Shared selection state is reset so the next opening of this form starts from zero
        ' counts.
        YukaZokuSei = 0

        WWorkLine = 0
        SentakuKaku4Count = 0
        SentakuKaku3Count = 0


        ZokuseiHensyuFormChk = False


        ' Under WorkStyle 112 the IdoHukusyaChk flag is cleared and pending messages are processed
        ' before the close finishes.
        If WorkStyle = 112 Then
            IdoHukusyaChk = False
            System.Windows.Forms.Application.DoEvents()
        End If


    End Sub

    ''' <summary>
    ''' Polls the auxiliary-line endpoints and does its work only when they differ from the copy
    ''' cached in Work(0) to Work(3). Repeated ticks on an unchanged line therefore do nothing.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick

        Dim WorkMode As String = ""

        ' A WWorkLine of -1 means no line is set, so the tick does nothing.
        If HojosenYuseiChk And WWorkLine > -1 Then


            ' The cache is updated first, so one change triggers exactly one rebuild.
            If Work(0) <> WWxx1 Or Work(1) <> WWxx2 Or Work(2) <> WWyy1 _
            Or Work(3) <> WWyy2 Then

                Work(0) = WWxx1
                Work(1) = WWxx2
                Work(2) = WWyy1
                Work(3) = WWyy2

                Call ZahyoSantei()

                ' All nine reference buttons are hidden, and then only the ones that fit the
                ' line's direction are shown again.
                Radio基準ＬＵ.Visible = False
                Radio基準ＬＭ.Visible = False
                Radio基準ＬＤ.Visible = False
                Radio基準ＣＵ.Visible = False
                Radio基準ＣＭ.Visible = False
                Radio基準ＣＤ.Visible = False
                Radio基準ＲＵ.Visible = False
                Radio基準ＲＭ.Visible = False
                Radio基準ＲＤ.Visible = False

                ' CM stays visible in every case but is disabled and greyed, so it cannot be
                ' picked here.
                Radio基準ＣＭ.Enabled = False
                Radio基準ＣＭ.BackColor = Color.DarkGray

                ' With equal x values the line is vertical. Only the centre column (CU, CM, CD),
                ' the Y length and the Y-related buttons stay usable.
                If WWxx1 = WWxx2 Then
                    Radio基準ＣＵ.Visible = True
                    Radio基準ＣＭ.Visible = True
                    Radio基準ＣＤ.Visible = True
                    TextＹ方向長.Enabled = True
                    TextＸ方向長.Enabled = False
                    Text斜め軸長.Enabled = False
                    TextＸ方向増減.Enabled = False
                    TextＸ方向増減.Text = "0.0"
                    TextＹ方向増減.Enabled = True
                    TextＹ方向増減.Text = "0.0"
                    Text斜め軸増減.Enabled = False
                    Text斜め軸増減.Text = "0.0"
                    Button1.Enabled = False
                    Button2.Enabled = True
                    Button3.Enabled = False
                    Button4.Enabled = False
                    Button5.Enabled = True
                    Button6.Enabled = False
                    Label2.Enabled = False
                    Label3.Enabled = True
                    Label6.Enabled = True
                ElseIf WWyy1 = WWyy2 Then
                    Radio基準ＬＭ.Visible = True
                    Radio基準ＣＭ.Visible = True
                    Radio基準ＲＭ.Visible = True
                    TextＸ方向長.Enabled = True
                    TextＹ方向長.Enabled = False
                    Text斜め軸長.Enabled = False
                    TextＸ方向増減.Enabled = True
                    TextＸ方向増減.Text = "0.0"
                    TextＹ方向増減.Enabled = False
                    TextＹ方向増減.Text = "0.0"
                    Text斜め軸増減.Enabled = False
                    Text斜め軸増減.Text = "0.0"
                    Button1.Enabled = True
                    Button2.Enabled = False
                    Button3.Enabled = False
                    Button4.Enabled = True
                    Button5.Enabled = False
                    Button6.Enabled = False
                    Label2.Enabled = True
                    Label3.Enabled = False
                    Label6.Enabled = True

                Else
                    ' A diagonal line shows the two corner buttons that lie on it plus CM. With
                    ' y1<y2 and x1<x2 those are LD and RU; with y1<y2 and x1>=x2 they are LU and
                    ' RD; the two y1>y2 cases mirror these.
                    If WWyy1 < WWyy2 Then

                        If WWxx1 < WWxx2 Then
                            Radio基準ＬＤ.Visible = True
                            Radio基準ＣＭ.Visible = True
                            Radio基準ＲＵ.Visible = True

                        Else
                            Radio基準ＬＵ.Visible = True
                            Radio基準ＣＭ.Visible = True
                            Radio基準ＲＤ.Visible = True

                        End If
                    ElseIf WWyy1 > WWyy2 Then
                        If WWxx1 < WWxx2 Then
                            Radio基準ＬＵ.Visible = True
                            Radio基準ＣＭ.Visible = True
                            Radio基準ＲＤ.Visible = True
                        Else
                            Radio基準ＬＤ.Visible = True
                            Radio基準ＣＭ.Visible = True
                            Radio基準ＲＵ.Visible = True
                        End If
                    End If
                    ' Every length and increment field is enabled for a diagonal line, and the
                    ' increments are reset to 0.0.
                    TextＸ方向長.Enabled = True
                    TextＹ方向長.Enabled = True
                    Text斜め軸長.Enabled = True
                    TextＸ方向増減.Enabled = True
                    TextＸ方向増減.Text = "0.0"
                    TextＹ方向増減.Enabled = True
                    TextＹ方向増減.Text = "0.0"
                    Text斜め軸増減.Enabled = True
                    Text斜め軸増減.Text = "0.0"
                    Button1.Enabled = True
                    Button2.Enabled = True
                    Button3.Enabled = True
                    Button4.Enabled = True
                    Button5.Enabled = True
                    Button6.Enabled = True
                    Label2.Enabled = True
                    Label3.Enabled = True
                    Label6.Enabled = True

                End If


                ' Line length is truncated to one decimal after adding 0.01. For dx=3, dy=4 the
                ' length is 5, and Fix(5.01*10)/10 gives 5.0. For dx=dy=1 it is 1.41421, and
                ' Fix(14.2421)/10 gives 1.4.
                KabeKobaiXY = Fix((Math.Sqrt(Math.Abs(WWxx1 - WWxx2) ^ 2 + Math.Abs(WWyy1 - WWyy2) ^ 2) + 0.01) * 10) / 10
                ' These are signed deltas from the first endpoint to the second. Their sign, not
                ' only their size, is kept.
                KabeKobaiX = WWxx2 - WWxx1
                KabeKobaiY = WWyy2 - WWyy1


                Text斜め軸長.Text = Format(KabeKobaiXY, "0.0")

                ' Button7 and Label4 are enabled only for a true diagonal, where neither delta and
                ' not the length is zero.
                If KabeKobaiX = 0 Or KabeKobaiY = 0 Or KabeKobaiXY = 0 Then
                    Button7.Enabled = False
                    Label4.Enabled = False
                Else
                    Button7.Enabled = True
                    Label4.Enabled = True
                End If


                ' A nonzero Kijunten is kept only if its button is both enabled and visible for
                ' the new direction. Otherwise FROMSUB picks a default. A Kijunten of 0 skips this
                ' test and always reaches FROMSUB.
                If Kijunten <> 0 Then
                    If Kijunten = 8 And Radio基準ＬＵ.Enabled = False Then
                        GoTo FROMSUB
                    ElseIf Kijunten = 3 And Radio基準ＬＭ.Enabled = False Then
                        GoTo FROMSUB
                    ElseIf Kijunten = 7 And Radio基準ＬＤ.Enabled = False Then
                        GoTo FROMSUB
                    ElseIf Kijunten = 1 And Radio基準ＣＵ.Enabled = False Then
                        GoTo FROMSUB
                    ElseIf Kijunten = 2 And Radio基準ＣＤ.Enabled = False Then
                        GoTo FROMSUB
                    ElseIf Kijunten = 5 And Radio基準ＲＵ.Enabled = False Then
                        GoTo FROMSUB
                    ElseIf Kijunten = 4 And Radio基準ＲＭ.Enabled = False Then
                        GoTo FROMSUB
                    ElseIf Kijunten = 6 And Radio基準ＲＤ.Enabled = False Then
                        GoTo FROMSUB

                    ElseIf Kijunten = 8 And Radio基準ＬＵ.Visible = False Then
                        GoTo FROMSUB
                    ElseIf Kijunten = 3 And Radio基準ＬＭ.Visible = False Then
                        GoTo FROMSUB
                    ElseIf Kijunten = 7 And Radio基準ＬＤ.Visible = False Then
                        GoTo FROMSUB
                    ElseIf Kijunten = 1 And Radio基準ＣＵ.Visible = False Then
                        GoTo FROMSUB
                    ElseIf Kijunten = 2 And Radio基準ＣＤ.Visible = False Then
                        GoTo FROMSUB
                    ElseIf Kijunten = 5 And Radio基準ＲＵ.Visible = False Then
                        GoTo FROMSUB
                    ElseIf Kijunten = 4 And Radio基準ＲＭ.Visible = False Then
                        GoTo FROMSUB
                    ElseIf Kijunten = 6 And Radio基準ＲＤ.Visible = False Then
                        GoTo FROMSUB
                    Else
                        GoTo KIJUNTENSET
                    End If
                End If
' Defaults are CU (1) for a vertical line and LM (3) for a horizontal one. On a diagonal, a
' Kijunten that is already one of the two visible corners is kept; otherwise the first corner
' listed is used.
FROMSUB:
                If WWxx1 = WWxx2 Then
                    Kijunten = 1
                    Radio基準ＣＵ.Checked = True
                ElseIf WWyy1 = WWyy2 Then
                    Kijunten = 3
                    Radio基準ＬＭ.Checked = True
                Else
                    ' Codes 5 and 7 are RU and LD, the visible pair when y1<y2 and x1<x2. Codes 6
                    ' and 8 are RD and LU, the pair for the other direction.
                    If WWyy1 < WWyy2 Then
                        If WWxx1 < WWxx2 Then
                            If Kijunten <> 5 And Kijunten <> 7 Then
                                Kijunten = 5
                                Radio基準ＲＵ.Checked = True
                            End If
                        Else
                            If Kijunten <> 6 And Kijunten <> 8 Then
                                Kijunten = 6
                                Radio基準ＲＤ.Checked = True
                            End If
                        End If
                    ElseIf WWyy1 > WWyy2 Then
                        If WWxx1 < WWxx2 Then
                            If Kijunten <> 6 And Kijunten <> 8 Then
                                Kijunten = 6
                                Radio基準ＲＤ.Checked = True
                            End If
                        Else
                            If Kijunten <> 5 And Kijunten <> 7 Then
                                Kijunten = 5
                                Radio基準ＲＵ.Checked = True
                            End If
                        End If
                    End If
                End If
                ' The default has been set, so the step that re-checks the existing Kijunten is
                ' skipped.
                GoTo END1
' Setting Checked raises Radio基準点_CheckedChanged when the value changes, which rewrites Kijunten
' from the Tag and refreshes the colours.
KIJUNTENSET:
                If Kijunten = 8 Then
                    Radio基準ＬＵ.Checked = True
                End If

                If Kijunten = 3 Then
                    Radio基準ＬＭ.Checked = True
                End If
                If Kijunten = 7 Then
                    Radio基準ＬＤ.Checked = True
                End If
                If Kijunten = 1 Then
                    Radio基準ＣＵ.Checked = True
                End If

                If Kijunten = 0 Then
                    Radio基準ＣＭ.Checked = True
                End If
                If Kijunten = 2 Then
                    Radio基準ＣＤ.Checked = True
                End If
                If Kijunten = 5 Then
                    Radio基準ＲＵ.Checked = True
                End If
                If Kijunten = 4 Then
                    Radio基準ＲＭ.Checked = True
                End If
                If Kijunten = 6 Then
                    Radio基準ＲＤ.Checked = True
                End If
END1:
                ' Focus goes to the close button, so a reference radio never holds the focus after
                ' a rebuild.
                Button終了.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Clears the selection mark of one data set. Auxiliary lines use column 9 of HojosenData;
    ''' every other set uses column 19. A count of zero leaves the array untouched.
    ''' </summary>
    Private Sub TansenSentakuKaijo()
        Dim I As Integer
        ' Auxiliary-line mode takes priority over the mode value and also clears HojosenYuseiChk.
        ' That is why FormClosing keeps its own copy of the flag.
        If HojosenYuseiChk Then
            For I = 0 To HojosenCount - 1
                HojosenData(I, 9) = 0
            Next
            HojosenYuseiChk = False
        ElseIf WorkSentakuSyile = 1 Then
            For I = 0 To Kabe1Count - 1
                Kabe1Data(I, 19) = 0
            Next
        ElseIf WorkSentakuSyile = 9 Then
            For I = 0 To Kabe2Count - 1
                Kabe2Data(I, 19) = 0
            Next
        ElseIf WorkSentakuSyile = 14 Then
            For I = 0 To Kabe3Count - 1
                Kabe3Data(I, 19) = 0
            Next
        ElseIf WorkSentakuSyile = 10 Then
            For I = 0 To SujikaiCount - 1
                SujikaiData(I, 19) = 0
            Next
        ElseIf WorkSentakuSyile = 15 Then
            For I = 0 To SeisinCount - 1
                SeisinData(I, 19) = 0
            Next
        ElseIf WorkSentakuSyile = 0 Then

            For I = 0 To YukaCount - 1
                YukaData(I, 19) = 0
            Next
        ElseIf WorkSentakuSyile = 13 Then
            For I = 0 To Yuka2Count - 1
                Yuka2Data(I, 19) = 0
            Next
        End If
    End Sub

    Private Sub YukaGoseiHyoji()


    End Sub

    ''' <summary>
    ''' Clears the column 19 mark of every pillar, whatever the current mode.
    ''' </summary>
    Private Sub TenSentakuKaijo()

        Dim I As Integer
        For I = 0 To HashiraCount - 1
            '柱
            HashiraData(I, 19) = 0
        Next
    End Sub

    ''' <summary>
    ''' Clears the column 19 mark of every horizontal member in OukaZaiData.
    ''' </summary>
    Private Sub HariSentakuKaijo()

        Dim I As Integer
        For I = 0 To OukaZaiCount - 1
            '横架材
            OukaZaiData(I, 19) = 0
        Next
    End Sub


    ''' <summary>
    ''' One handler serves all nine reference buttons and relies on each button's Tag holding its
    ''' code from 0 to 8.
    ''' </summary>
    Private Sub Radio基準点_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Radio基準ＲＤ.CheckedChanged, Radio基準ＣＤ.CheckedChanged, Radio基準ＬＤ.CheckedChanged, Radio基準ＲＭ.CheckedChanged, Radio基準ＣＭ.CheckedChanged, Radio基準ＬＭ.CheckedChanged, Radio基準ＲＵ.CheckedChanged, Radio基準ＣＵ.CheckedChanged, Radio基準ＬＵ.CheckedChanged

        ' sender is an Object, so sender.tag is read late-bound and its value is stored as the new
        ' Kijunten.
        Kijunten = sender.tag

        ' Outside WorkStyle 35 the code is also written to slot 1 or 2 of SutiNyurokuData,
        ' depending on which direction radio is checked, and then ZahyoSantei runs.
        If WorkStyle <> 35 Then
            If RadioButtonＸ方向.Checked Then
                SutiNyurokuData(1) = sender.tag
            End If
            If RadioButtonＹ方向.Checked Then
                SutiNyurokuData(2) = sender.tag

            End If
            Call ZahyoSantei()
        End If

        ' All nine backgrounds are reset first, so only the button chosen below keeps a highlight.
        Radio基準ＬＵ.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control)
        Radio基準ＬＭ.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control)
        Radio基準ＬＤ.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control)
        Radio基準ＣＵ.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control)
        Radio基準ＣＭ.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control)
        Radio基準ＣＤ.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control)
        Radio基準ＲＵ.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control)
        Radio基準ＲＭ.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control)
        Radio基準ＲＤ.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control)


        ' CM is greyed in mode 1, or in mode 0 when YukaHojosenChk is set. This runs before the
        ' highlight, so a chosen CM still turns light cyan.
        If (WorkSentakuSyile = 0 And YukaHojosenChk) Or WorkSentakuSyile = 1 Then
            Radio基準ＣＭ.BackColor = Color.DarkGray
        End If

        ' The button whose code matches the sender's Tag is painted light cyan (192, 255, 255).
        If sender.tag = 8 Then
            Radio基準ＬＵ.BackColor = System.Drawing.Color.FromArgb(192, 255, 255)
        End If

        If sender.tag = 3 Then
            Radio基準ＬＭ.BackColor = System.Drawing.Color.FromArgb(192, 255, 255)
        End If
        If sender.tag = 7 Then
            Radio基準ＬＤ.BackColor = System.Drawing.Color.FromArgb(192, 255, 255)
        End If
        If sender.tag = 1 Then
            Radio基準ＣＵ.BackColor = System.Drawing.Color.FromArgb(192, 255, 255)
        End If

        If sender.tag = 0 Then
            Radio基準ＣＭ.BackColor = System.Drawing.Color.FromArgb(192, 255, 255)
        End If
        If sender.tag = 2 Then
            Radio基準ＣＤ.BackColor = System.Drawing.Color.FromArgb(192, 255, 255)
        End If
        If sender.tag = 5 Then
            Radio基準ＲＵ.BackColor = System.Drawing.Color.FromArgb(192, 255, 255)
        End If
        If sender.tag = 4 Then
            Radio基準ＲＭ.BackColor = System.Drawing.Color.FromArgb(192, 255, 255)
        End If
        If sender.tag = 6 Then
            Radio基準ＲＤ.BackColor = System.Drawing.Color.FromArgb(192, 255, 255)
        End If

    End Sub
End Class
