' Switches the drawing editor's input mode whenever one of the many mode radio buttons changes its
' checked state, all through one CheckedChanged handler. Each pass first undoes the previous
' mode's look and leftovers: button flat styles, the floating attribute-move and measure panels, a
' pending move or copy, and several per-mode flags. It then picks a branch from the sender's Tag.
' Each branch sets the shared WorkStyle code, often seeds WorkLineCount from the matching element
' count, highlights its own button and writes prompts to the status labels. All of this state
' lives in variables declared outside the handler, and what a branch leaves there is what the next
' click on the board works with.
Imports System.Runtime.InteropServices
Imports System.Math
Imports Microsoft.VisualBasic.PowerPacks.Printing.Compatibility.VB6
Partial Public Class maincad
    Inherits System.Windows.Forms.Form
#Region "画面の部品操作"

    ''' <summary>
    ''' One handler serves every listed button, and the sender's Tag chooses the branch, so a
    ''' button's Tag must equal its Case value; a string Tag such as "3" still matches Case 3
    ''' through late-bound conversion. CheckedChanged is raised both for the button being cleared
    ''' and for the one being checked. The common reset runs for both, but each non-empty branch
    ''' leaves at once unless its own button is now checked.
    ''' </summary>
    Private Sub RadioButtonグループ２_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton補助線.CheckedChanged, RadioButton単線削除.CheckedChanged, RadioButtonエリア削除.CheckedChanged, RadioButton移動.CheckedChanged, RadioButton複写.CheckedChanged, RadioButton選択.CheckedChanged, RadioButton四角床.CheckedChanged, RadioButton三角床.CheckedChanged, RadioButton壁01.CheckedChanged, RadioButton壁02.CheckedChanged, RadioButton壁03.CheckedChanged, RadioButton壁04.CheckedChanged, RadioButton壁05.CheckedChanged, RadioButton壁06.CheckedChanged, RadioButton壁07.CheckedChanged, RadioButton壁08.CheckedChanged, RadioButton壁09.CheckedChanged, RadioButton壁10.CheckedChanged, RadioButton平行複写.CheckedChanged, RadioButton単柱.CheckedChanged, RadioButton梁配置.CheckedChanged, RadioButtonＸ方向.CheckedChanged, RadioButtonＹ方向.CheckedChanged, RadioButton通し柱.CheckedChanged, RadioButton出隅柱.CheckedChanged, RadioButton多角入力1.CheckedChanged, RadioButton多角入力2.CheckedChanged, RadioButton多角入力3.CheckedChanged, RadioButton外壁ライン.CheckedChanged, RadioButton内壁ライン.CheckedChanged, RadioButton多角入力4.CheckedChanged, RadioButton多角入力.CheckedChanged, RadioButton火打.CheckedChanged, RadioButton耐壁線.CheckedChanged, RadioButton基準点.CheckedChanged, RadioButton数値入力.CheckedChanged, RadioButton筋かい.CheckedChanged, RadioButton横架材.CheckedChanged, RadioButton片筋かい.CheckedChanged, RadioButton壁11.CheckedChanged, RadioButton壁12.CheckedChanged, RadioButton壁13.CheckedChanged, RadioButton壁14.CheckedChanged, RadioButton有開口壁小窓.CheckedChanged, RadioButton有開口壁窓中.CheckedChanged, RadioButton有開口壁窓大.CheckedChanged, RadioButton有開口壁掃出.CheckedChanged, RadioButton準壁.CheckedChanged, RadioButton耐力壁.CheckedChanged, RadioButton制震壁.CheckedChanged, RadioButton特殊A.CheckedChanged, RadioButton特殊B.CheckedChanged, RadioButton特殊C.CheckedChanged, RadioButton特殊D.CheckedChanged, RadioButton特殊E.CheckedChanged, RadioButton特殊F.CheckedChanged, RadioButton特殊G.CheckedChanged, RadioButton特殊H.CheckedChanged, RadioButton特殊I.CheckedChanged, RadioButton特殊J.CheckedChanged, RadioButton特殊K.CheckedChanged, RadioButton特殊L.CheckedChanged, RadioButton特殊M.CheckedChanged, RadioButton特殊N.CheckedChanged, RadioButton特殊O.CheckedChanged, RadioButton特殊P.CheckedChanged, RadioButton特殊Q.CheckedChanged, RadioButton特殊R.CheckedChanged, RadioButton特殊S.CheckedChanged, RadioButton特殊T.CheckedChanged, RadioButton三角編集.CheckedChanged, RadioButton計測.CheckedChanged, RadioButton選択2.CheckedChanged, RadioButton境界線.CheckedChanged

        ' While ToolStrip概要 is checked the handler returns before changing anything, including the
        ' cursor, so no mode switch happens at all.
        If ToolStrip概要.Checked = True Then Exit Sub
        ' The wait cursor set here is put back to Default by case 0 and by the end of the handler.
        ' Branches that leave with Exit Sub earlier (18, 19, 20, 34, 37 and 42 to 48) do not reset
        ' it themselves.
        System.Windows.Forms.Cursor.Current = Windows.Forms.Cursors.WaitCursor

        '全ボタンの枠線を標準に戻す
        RadioButton補助線.FlatStyle = System.Windows.Forms.FlatStyle.Standard
        RadioButton単線削除.FlatStyle = System.Windows.Forms.FlatStyle.Standard
        RadioButtonエリア削除.FlatStyle = System.Windows.Forms.FlatStyle.Standard
        RadioButton四角床.FlatStyle = System.Windows.Forms.FlatStyle.Standard
        RadioButton移動.FlatStyle = System.Windows.Forms.FlatStyle.Standard
        RadioButton複写.FlatStyle = System.Windows.Forms.FlatStyle.Standard
        RadioButton選択.FlatStyle = System.Windows.Forms.FlatStyle.Standard
        RadioButton三角床.FlatStyle = System.Windows.Forms.FlatStyle.Standard
        RadioButton壁01.FlatStyle = System.Windows.Forms.FlatStyle.Standard
        RadioButton壁02.FlatStyle = System.Windows.Forms.FlatStyle.Standard
        RadioButton壁03.FlatStyle = System.Windows.Forms.FlatStyle.Standard
        RadioButton壁04.FlatStyle = System.Windows.Forms.FlatStyle.Standard
        RadioButton壁05.FlatStyle = System.Windows.Forms.FlatStyle.Standard
        RadioButton壁06.FlatStyle = System.Windows.Forms.FlatStyle.Standard
        RadioButton壁07.FlatStyle = System.Windows.Forms.FlatStyle.Standard
        RadioButton壁08.FlatStyle = System.Windows.Forms.FlatStyle.Standard
        RadioButton壁09.FlatStyle = System.Windows.Forms.FlatStyle.Standard
        RadioButton壁10.FlatStyle = System.Windows.Forms.FlatStyle.Standard
        RadioButton平行複写.FlatStyle = System.Windows.Forms.FlatStyle.Standard
        RadioButton単柱.FlatStyle = System.Windows.Forms.FlatStyle.Standard
        RadioButton梁配置.FlatStyle = System.Windows.Forms.FlatStyle.Standard
        RadioButtonＸ方向.FlatStyle = System.Windows.Forms.FlatStyle.Standard
        RadioButtonＹ方向.FlatStyle = System.Windows.Forms.FlatStyle.Standard
        RadioButton通し柱.FlatStyle = System.Windows.Forms.FlatStyle.Standard
        RadioButton出隅柱.FlatStyle = System.Windows.Forms.FlatStyle.Standard
        RadioButton多角入力1.FlatStyle = System.Windows.Forms.FlatStyle.Standard
        RadioButton多角入力2.FlatStyle = System.Windows.Forms.FlatStyle.Standard
        RadioButton多角入力3.FlatStyle = System.Windows.Forms.FlatStyle.Standard
        RadioButton外壁ライン.FlatStyle = System.Windows.Forms.FlatStyle.Standard
        RadioButton内壁ライン.FlatStyle = System.Windows.Forms.FlatStyle.Standard
        RadioButton多角入力4.FlatStyle = System.Windows.Forms.FlatStyle.Standard
        RadioButton多角入力.FlatStyle = System.Windows.Forms.FlatStyle.Standard
        RadioButton火打.FlatStyle = System.Windows.Forms.FlatStyle.Standard
        RadioButton耐壁線.FlatStyle = System.Windows.Forms.FlatStyle.Standard
        RadioButton基準点.FlatStyle = System.Windows.Forms.FlatStyle.Standard
        RadioButton数値入力.FlatStyle = System.Windows.Forms.FlatStyle.Standard
        RadioButton筋かい.FlatStyle = System.Windows.Forms.FlatStyle.Standard
        RadioButton横架材.FlatStyle = System.Windows.Forms.FlatStyle.Standard
        RadioButton片筋かい.FlatStyle = System.Windows.Forms.FlatStyle.Standard
        RadioButton壁11.FlatStyle = System.Windows.Forms.FlatStyle.Standard
        RadioButton壁12.FlatStyle = System.Windows.Forms.FlatStyle.Standard
        RadioButton壁13.FlatStyle = System.Windows.Forms.FlatStyle.Standard
        RadioButton壁14.FlatStyle = System.Windows.Forms.FlatStyle.Standard
        RadioButton有開口壁小窓.FlatStyle = System.Windows.Forms.FlatStyle.Standard
        RadioButton有開口壁窓中.FlatStyle = System.Windows.Forms.FlatStyle.Standard
        RadioButton有開口壁窓大.FlatStyle = System.Windows.Forms.FlatStyle.Standard
        RadioButton有開口壁掃出.FlatStyle = System.Windows.Forms.FlatStyle.Standard
        RadioButton準壁.FlatStyle = System.Windows.Forms.FlatStyle.Standard
        RadioButton耐力壁.FlatStyle = System.Windows.Forms.FlatStyle.Standard
        RadioButton制震壁.FlatStyle = System.Windows.Forms.FlatStyle.Standard
        RadioButton特殊A.FlatStyle = System.Windows.Forms.FlatStyle.Standard
        RadioButton特殊B.FlatStyle = System.Windows.Forms.FlatStyle.Standard
        RadioButton特殊C.FlatStyle = System.Windows.Forms.FlatStyle.Standard
        RadioButton特殊D.FlatStyle = System.Windows.Forms.FlatStyle.Standard
        RadioButton特殊E.FlatStyle = System.Windows.Forms.FlatStyle.Standard
        RadioButton特殊F.FlatStyle = System.Windows.Forms.FlatStyle.Standard
        RadioButton特殊G.FlatStyle = System.Windows.Forms.FlatStyle.Standard
        RadioButton特殊H.FlatStyle = System.Windows.Forms.FlatStyle.Standard
        RadioButton特殊I.FlatStyle = System.Windows.Forms.FlatStyle.Standard
        RadioButton特殊J.FlatStyle = System.Windows.Forms.FlatStyle.Standard
        RadioButton特殊K.FlatStyle = System.Windows.Forms.FlatStyle.Standard
        RadioButton特殊L.FlatStyle = System.Windows.Forms.FlatStyle.Standard
        RadioButton特殊M.FlatStyle = System.Windows.Forms.FlatStyle.Standard
        RadioButton特殊N.FlatStyle = System.Windows.Forms.FlatStyle.Standard
        RadioButton特殊O.FlatStyle = System.Windows.Forms.FlatStyle.Standard
        RadioButton特殊P.FlatStyle = System.Windows.Forms.FlatStyle.Standard
        RadioButton特殊Q.FlatStyle = System.Windows.Forms.FlatStyle.Standard
        RadioButton特殊R.FlatStyle = System.Windows.Forms.FlatStyle.Standard
        RadioButton特殊S.FlatStyle = System.Windows.Forms.FlatStyle.Standard
        RadioButton特殊T.FlatStyle = System.Windows.Forms.FlatStyle.Standard
        RadioButton三角編集.FlatStyle = System.Windows.Forms.FlatStyle.Standard
        RadioButton計測.FlatStyle = System.Windows.Forms.FlatStyle.Standard
        RadioButton選択2.FlatStyle = System.Windows.Forms.FlatStyle.Standard
        RadioButton境界線.FlatStyle = System.Windows.Forms.FlatStyle.Standard
        ' These three resets must stay before the Select. Case 19 shows Panel属性移動 again and hides
        ' Button属性移動設定, and case 18 disables ToolStrip1 again, so every later switch has to undo
        ' those changes here.
        Panel属性移動.Visible = False
        ToolStrip1.Enabled = True
        Button属性移動設定.Visible = True

        '部材属性移動中なら中止
        If (WorkStyle = 4 Or WorkStyle = 5) And ToolStripStatusLabel1.Text = "　基準点を左クリック　取り消しは、右クリック" Then
            ' WorkStyle has not been reassigned yet, so it still holds the previous mode. A move
            ' (4) or copy (5) that was waiting for its base-point click is passed to
            ' ToriyameIdoCopy before the mode is left. The test is an exact string match on the
            ' prompt, including the leading full-width space, so that prompt text must not drift.
            Call ToriyameIdoCopy()
            Panel属性移動.Visible = False
        End If

        ' Clears drawFlag and ItijiDataCount and the flags below so that nothing begun in the
        ' previous mode carries over. Branches then set again only what they need; for example,
        ' HojosenYuseiChk becomes True in case 0 and after a Yes in cases 2, 4 and 5.
        drawFlag = False
        ItijiDataCount = 0
        IdoHukusyaChk = False '部材移動複写汎用モード判定
        HeikoHukusyaChk = False '水平構面移動複写汎用モード判定
        SankakuChk = 0 '三角入力画面表示チェック
        TaPointChk = 0 '多角形座標入力画面表示チェック
        HojosenYuseiChk = False
        main_bord.Cursor = Cursors.Default  'カーソルは元に戻す

        '属性情報移動設定パネルの位置を変更
        Panel属性移動.Left = main_bord.Left
        ' Both floating panels are pinned to main_bord's top-left corner on every pass, so they
        ' line up with the board even if its position has changed.
        Panel属性移動.Top = main_bord.Top

        '寸法計測パネルの位置を変更
        Panel計測.Left = main_bord.Left
        Panel計測.Top = main_bord.Top
        ' The measure panel is hidden on every switch, and no branch in this handler shows it
        ' again.
        Panel計測.Visible = False

        ' Re-enables the redisplay button and the display-range menu item on every pass. Case 6
        ' disables the first again and case 300 the second, after this point.
        ToolStrip再表示.Enabled = True '再表示ボタン
        表示座標範囲線表示ToolStripMenuItem.Enabled = True

        ' In cases 2, 4 and 5, i is a found flag (0 or 1). In case 3 it counts OukaZaiData rows on
        ' the current Kaisu. idx is the loop index in both uses.
        Dim idx As Integer, i As Integer

        'RadioButtonグループ２
        Select Case sender.tag '数を入力する度にWorkStyleなどの変数をセットする
            ' Case 0 sets up its own focus and cursor and exits, so it skips the GamenSaihyojiChk
            ' reset at the end of the handler.
            Case 0 '補助線ＲＢ
                ' This guard, repeated in every non-empty branch, stops the event raised for the
                ' button being unchecked, after the common reset has already run.
                If RadioButton補助線.Checked = False Then Exit Sub
                WorkStyle = 0
                RadioButton補助線.FlatStyle = System.Windows.Forms.FlatStyle.Popup
                ToolStripStatusLabel3.Text = "補助線"

                ' WorkLineCount is seeded from the count of the data set this mode works on. Other
                ' branches do the same with their own counts, but some leave it untouched.
                WorkLineCount = HojosenCount
                'ＣＡＤ図の修正フラグ
                HojosenYuseiChk = True

                ' Hides the joint-ID combo and the defaults button, which are not used in this
                ' mode.
                Combo接合部ＩＤ一覧.Visible = False
                Button部材初期値.Visible = False

                '部材のリスト表示は、「解除」にする
                部材リスト表示ToolStripMenuItem.Checked = False

                ' Clears TansenSakujoChk and EriaSerchChk; case 3 clears the same pair.
                TansenSakujoChk = False
                EriaSerchChk = False

                ToolStripStatusLabel1.Text = "　始点を左クリック"

                main_bord.Focus()
                ' Because this branch exits just below, it resets the cursor here rather than
                ' relying on the end of the handler.
                System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default 'カーソルを元に戻す
                Exit Sub

            Case 1 '単線削除ＲＢ 補助線の選択
                If RadioButton単線削除.Checked = False Then Exit Sub
                WorkStyle = 1
                RadioButton単線削除.FlatStyle = System.Windows.Forms.FlatStyle.Popup
                ' The 戻る toolbar button and menu item are disabled in this mode, as in cases 2, 4,
                ' 5 and 18.
                ToolStripStatusLabel3.Text = "削除"
                '復元は不可
                ToolStrip戻る.Enabled = False
                戻るToolStripMenuItem.Enabled = False

                ' The prompt depends on WorkSentakuSyile. Values 0 and 13 share one prompt, 4, 10,
                ' 11 and 12 each get their own, and any other value falls back to the wall prompt.
                ' Only the value-11 prompt names 戻る as the way back; the others name right-click.
                If WorkSentakuSyile = 0 Or WorkSentakuSyile = 13 Then
                    ToolStripStatusLabel1.Text = "　** 水平構面を削除 **　枠線内を左クリック　削除後右クリックで復帰"
                ElseIf WorkSentakuSyile = 4 Then '横架材
                    ToolStripStatusLabel1.Text = "　** 横架材削除 **　横架材を左クリック　削除後右クリックで復帰"
                ElseIf WorkSentakuSyile = 10 Then '筋かい
                    ToolStripStatusLabel1.Text = "　** 筋かい削除 **　筋かいを左クリック　削除後右クリックで復帰"
                ElseIf WorkSentakuSyile = 11 Then '面積ライン
                    ToolStripStatusLabel1.Text = "　** 面積ライン削除 **　面積ライン内側を左クリック　削除後「戻る」で復帰"
                ElseIf WorkSentakuSyile = 12 Then '壁長ライン
                    ToolStripStatusLabel1.Text = "　** 壁長ライン削除 **　壁長ラインを左クリック　削除後右クリックで復帰"
                Else
                    ToolStripStatusLabel1.Text = "　** 壁削除 **　壁を左クリック　削除後右クリックで復帰"
                End If

            Case 2 '多角形削除ＲＢ
                If RadioButtonエリア削除.Checked = False Then Exit Sub
                WorkStyle = 2
                RadioButtonエリア削除.FlatStyle = System.Windows.Forms.FlatStyle.Popup
                ' Unlike case 1, this branch does not look at WorkSentakuSyile; it uses one fixed
                ' area-drag prompt.
                ToolStripStatusLabel3.Text = "削除"
                '復元は不可
                ToolStrip戻る.Enabled = False
                戻るToolStripMenuItem.Enabled = False
                ToolStripStatusLabel1.Text = "　** エリア削除 **エリアで囲む（左ボタンを押しながらマウスを移動して左ボタンを放す）　削除後、右クリックで復帰"

                '補助線が配置されているか
                i = 0
                ' Looks for the first HojosenData row whose column 0 equals Kaisu. For example,
                ' with Kaisu = 2 and column 0 holding 1, 2, 2, the loop stops at idx 1 with i = 1.
                ' With HojosenCount = 0, i stays 0.
                If HojosenCount > 0 Then
                    For idx = 0 To HojosenCount - 1 Step 1
                        If HojosenData(idx, 0) = Kaisu Then
                            i = 1
                            Exit For
                        End If
                    Next
                End If
                '表示中＋配置有り→自動削除
                If 補助線表示ToolStripMenuItem.Checked = True And i = 1 Then
                    ' The question appears only when the 補助線表示 menu item is checked and a row on
                    ' the current floor exists. The default button is No (Button2), so pressing
                    ' Enter leaves HojosenYuseiChk at the False set by the common reset.
                    If MessageBox.Show("補助線を削除しますか？", "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then
                        '補助線のレイヤーを作り直す
                        HojosenYuseiChk = True
                    End If
                End If

            Case 3 '四角床ＲＢ
                If RadioButton四角床.Checked = False Then Exit Sub
                WorkStyle = 3
                ' WorkSentakuSyile 13 works on Yuka2Count; every other value uses YukaCount.
                If WorkSentakuSyile = 13 Then
                    WorkLineCount = Yuka2Count '四角形配置数
                Else
                    WorkLineCount = YukaCount '四角形配置数
                End If
                RadioButton四角床.FlatStyle = System.Windows.Forms.FlatStyle.Popup
                ' Status-3 text for this branch is set two lines below, after the area-search
                ' flags are cleared.
                ToolStripStatusLabel1.Text = "　四角の始点を左クリック"
                '「壁内のエリア検索」初期化
                TansenSakujoChk = False
                EriaSerchChk = False
                ToolStripStatusLabel3.Text = "水平構面"

                '四角形を配置する階について
                '選択
                If Kaisu <> 1 Then
                    '1,2階は-1にならない
                    If WorkSentakuSyile = 0 And YukaCount > 0 Then
                        ' On any floor other than Kaisu 1, a YukaData row already on Kaisu (or a
                        ' Yuka2Data row when WorkSentakuSyile is 13) ends the Select through Exit
                        ' Select, skipping the hint below. For WorkSentakuSyile values other than
                        ' 0 and 13, neither search runs and the code goes straight to counting.
                        For idx = 0 To YukaCount - 1 Step 1
                            '同階が存在 OK
                            If YukaData(idx, 0) = Kaisu Then Exit Select
                        Next
                    ElseIf WorkSentakuSyile = 13 And Yuka2Count > 0 Then
                        For idx = 0 To Yuka2Count - 1 Step 1
                            '同階が存在 OK
                            If Yuka2Data(idx, 0) = Kaisu Then Exit Select
                        Next
                    End If
                    '水平構面が未配置
                    '横架材を数える
                    i = 0
                    ' Counts every OukaZaiData row whose column 0 equals Kaisu. For example, rows
                    ' on floors 2, 2, 1, 2, 2 give i = 4 for Kaisu 2, which is enough to show the
                    ' hint.
                    For idx = 0 To OukaZaiCount - 1 Step 1
                        If OukaZaiData(idx, 0) = Kaisu Then i = i + 1
                    Next
                    '横架材が四本以上（仮想壁を除く）
                    If i >= 4 Then
                        '一回だけ
                        If KankyoSettei(490) <> "True" Then
                            ' KankyoSettei(490) keeps the answer as text. OK stores "False", so
                            ' the hint can appear again on a later pass. Cancel stores "True", and
                            ' the test above then suppresses it.
                            If MessageBox.Show("水平構面を自動作成できます。" & vbCr & "方法は、「編集」「水平構面自動作成」を押します。" & vbCr & vbCr & _
                                "・１階は自動作成できません。" & vbCr & _
                                "・その階に、既に水平構面が配置されている場合は、できません。" & vbCr & _
                                "・横架材が４本以上配置されていない場合は、できません。" & vbCr & vbCr & _
                                "このメッセージを、今後表示しない場合は、" & vbCr & _
                                "「キャンセル」を押します。", _
                                "情報", MessageBoxButtons.OKCancel, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.OK Then
                                KankyoSettei(490) = "False"
                            Else
                                KankyoSettei(490) = "True"
                            End If
                        End If
                    End If
                End If

            Case 4 '移動ＲＢ
                If RadioButton移動.Checked = False Then Exit Sub
                ' WorkLineCount is set only for WorkSentakuSyile 0, 13, 3 and 4. For any other
                ' value it keeps whatever an earlier mode left in it.
                WorkStyle = 4

                '対象データの配置数を選択した時に一度だけ設定する
                If WorkSentakuSyile = 0 Then
                    WorkLineCount = YukaCount '水平構面配置数
                ElseIf WorkSentakuSyile = 13 Then
                    WorkLineCount = Yuka2Count
                ElseIf WorkSentakuSyile = 3 Then
                    WorkLineCount = HashiraCount '柱配置数
                ElseIf WorkSentakuSyile = 4 Then
                    WorkLineCount = OukaZaiCount '横架材配置数
                End If

                RadioButton移動.FlatStyle = System.Windows.Forms.FlatStyle.Popup

                ToolStripStatusLabel3.Text = "移動"
                '復元は不可
                ToolStrip戻る.Enabled = False
                戻るToolStripMenuItem.Enabled = False
                '補助線が配置されているか
                i = 0
                ' Same floor scan as case 2: i becomes 1 at the first HojosenData row on Kaisu.
                If HojosenCount > 0 Then
                    For idx = 0 To HojosenCount - 1 Step 1
                        If HojosenData(idx, 0) = Kaisu Then
                            i = 1
                            Exit For
                        End If
                    Next
                End If
                '表示中＋配置有り→自動移動
                If 補助線表示ToolStripMenuItem.Checked = True And i = 1 Then
                    ' Yes sets HojosenYuseiChk and prompts for enclosing lines. Unlike the copy
                    ' branch, a Yes here leaves WorkLineCount at the value picked above. No, an
                    ' unchecked 補助線表示 item or no row on Kaisu all lead to a prompt chosen from
                    ' WorkSentakuSyile.
                    If MessageBox.Show("補助線を移動しますか？", "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then
                        HojosenYuseiChk = True '補助線のレイヤーを作り直す
                        ToolStripStatusLabel1.Text = "　移動する補助線をエリアで囲む（左ボタンを押しながらマウスを移動して左ボタンを放す）"
                    Else
                        ' This prompt chain repeats the one in the Else part below; keep the two
                        ' in step when adding a WorkSentakuSyile value.
                        If WorkSentakuSyile = 0 Or WorkSentakuSyile = 13 Then
                            ToolStripStatusLabel1.Text = "　移動する水平構面をエリアで囲む（左ボタンを押しながらマウスを移動して左ボタンを放す）"
                        ElseIf WorkSentakuSyile = 3 Then
                            ToolStripStatusLabel1.Text = "　移動する柱をエリアで囲む（左ボタンを押しながらマウスを移動して左ボタンを放す）"
                        ElseIf WorkSentakuSyile = 4 Then
                            ToolStripStatusLabel1.Text = "　移動する横架材をエリアで囲む（左ボタンを押しながらマウスを移動して左ボタンを放す）"
                        Else
                            ToolStripStatusLabel1.Text = "　移動する線分をエリアで囲む（左ボタンを押しながらマウスを移動して左ボタンを放す）"
                        End If
                    End If
                Else
                    If WorkSentakuSyile = 0 Or WorkSentakuSyile = 13 Then
                        ToolStripStatusLabel1.Text = "　移動する水平構面をエリアで囲む（左ボタンを押しながらマウスを移動して左ボタンを放す）"
                    ElseIf WorkSentakuSyile = 3 Then
                        ToolStripStatusLabel1.Text = "　移動する柱をエリアで囲む（左ボタンを押しながらマウスを移動して左ボタンを放す）"
                    ElseIf WorkSentakuSyile = 4 Then
                        ToolStripStatusLabel1.Text = "　移動する横架材をエリアで囲む（左ボタンを押しながらマウスを移動して左ボタンを放す）"
                    Else
                        ToolStripStatusLabel1.Text = "　移動する線分をエリアで囲む（左ボタンを押しながらマウスを移動して左ボタンを放す）"
                    End If
                End If

            Case 5 '複写ＲＢ
                If RadioButton複写.Checked = False Then Exit Sub

                ' Copy mirrors move: the same count seeding and floor scan. It also clears
                ' ReHukusyaChk.
                WorkStyle = 5

                '対象データの配置数を選択した時に一度だけ設定する
                If WorkSentakuSyile = 0 Then
                    WorkLineCount = YukaCount '水平構面配置数
                ElseIf WorkSentakuSyile = 13 Then
                    WorkLineCount = Yuka2Count
                ElseIf WorkSentakuSyile = 3 Then
                    WorkLineCount = HashiraCount '柱配置数
                ElseIf WorkSentakuSyile = 4 Then
                    WorkLineCount = OukaZaiCount '横架材配置数
                End If

                RadioButton複写.FlatStyle = System.Windows.Forms.FlatStyle.Popup
                ToolStripStatusLabel3.Text = "複写"
                '複写は再複写しない
                ReHukusyaChk = False
                '復元は不可
                ToolStrip戻る.Enabled = False
                戻るToolStripMenuItem.Enabled = False
                '補助線が配置されているか
                i = 0
                ' Same floor scan as cases 2 and 4.
                If HojosenCount > 0 Then
                    For idx = 0 To HojosenCount - 1 Step 1
                        If HojosenData(idx, 0) = Kaisu Then
                            i = 1
                            Exit For
                        End If
                    Next
                End If
                '表示中＋配置有り→自動複写
                If 補助線表示ToolStripMenuItem.Checked = True And i = 1 Then
                    If MessageBox.Show("補助線を複写しますか？", "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then
                        ' A Yes replaces the count chosen from WorkSentakuSyile above with
                        ' HojosenCount.
                        WorkLineCount = HojosenCount
                        HojosenYuseiChk = True '補助線のレイヤーを作り直す
                        ToolStripStatusLabel1.Text = "　複写する補助線をエリアで囲む（左ボタンを押しながらマウスを移動して左ボタンを放す）"
                    Else
                        If WorkSentakuSyile = 0 Or WorkSentakuSyile = 13 Then
                            ToolStripStatusLabel1.Text = "　複写する水平構面をエリアで囲む（左ボタンを押しながらマウスを移動して左ボタンを放す）"
                        ElseIf WorkSentakuSyile = 3 Then
                            ToolStripStatusLabel1.Text = "　複写する柱をエリアで囲む（左ボタンを押しながらマウスを移動して左ボタンを放す）"
                        ElseIf WorkSentakuSyile = 4 Then
                            ToolStripStatusLabel1.Text = "　複写する横架材をエリアで囲む（左ボタンを押しながらマウスを移動して左ボタンを放す）"
                        Else
                            ToolStripStatusLabel1.Text = "　複写する線分をエリアで囲む（左ボタンを押しながらマウスを移動して左ボタンを放す）"
                        End If
                    End If
                Else
                    ' Same prompt chain as the No path just above, used when the question is not
                    ' asked.
                    If WorkSentakuSyile = 0 Or WorkSentakuSyile = 13 Then
                        ToolStripStatusLabel1.Text = "　複写する水平構面をエリアで囲む（左ボタンを押しながらマウスを移動して左ボタンを放す）"
                    ElseIf WorkSentakuSyile = 3 Then
                        ToolStripStatusLabel1.Text = "　複写する柱をエリアで囲む（左ボタンを押しながらマウスを移動して左ボタンを放す）"
                    ElseIf WorkSentakuSyile = 4 Then
                        ToolStripStatusLabel1.Text = "　複写する横架材をエリアで囲む（左ボタンを押しながらマウスを移動して左ボタンを放す）"
                    Else
                        ToolStripStatusLabel1.Text = "　複写する線分をエリアで囲む（左ボタンを押しながらマウスを移動して左ボタンを放す）"
                    End If
                End If

            Case 6 '選択
                If RadioButton選択.Checked = False Then Exit Sub
                WorkStyle = 6

                RadioButton選択.FlatStyle = System.Windows.Forms.FlatStyle.Popup
                ToolStripStatusLabel3.Text = "編集"
                ' SaisyoChk is set True only in this branch.
                SaisyoChk = True

                ' Undoes the redisplay-button enable done before the Select; the next switch
                ' enables it again.
                ToolStrip再表示.Enabled = False

                ' Values 1, 9 and 14 share the wall prompt. Value 11 has an empty branch, and like
                ' any value not listed it leaves the status text from the previous mode.
                If WorkSentakuSyile = 1 Or WorkSentakuSyile = 9 Or WorkSentakuSyile = 14 Then '壁
                    ToolStripStatusLabel1.Text = "　左クリックで、編集壁・補助線指定"
                ElseIf WorkSentakuSyile = 0 Or WorkSentakuSyile = 13 Then '水平構面
                    ToolStripStatusLabel1.Text = "　左クリックで、編集水平構面・補助線指定"
                ElseIf WorkSentakuSyile = 3 Then '柱
                    ToolStripStatusLabel1.Text = "　左クリックで、編集柱・補助線指定"
                ElseIf WorkSentakuSyile = 4 Then '横架材
                    ToolStripStatusLabel1.Text = "　左クリックで、編集横架材・補助線指定"
                ElseIf WorkSentakuSyile = 10 Then '筋かい
                    ToolStripStatusLabel1.Text = "　左クリック：編集筋かい・補助線指定   Shift+左クリック：筋かい方向変更"
                ElseIf WorkSentakuSyile = 11 Then '床面積ライン
                ElseIf WorkSentakuSyile = 15 Then '制震壁
                    ToolStripStatusLabel1.Text = "　左クリックで、編集制振壁・補助線指定"
                End If

            ' Tags 7, 21 to 24 and 31 to 33 have empty branches, so for them only the common reset
            ' and the end-of-handler steps run.
            Case 7 'オートメッシュ

            Case 18 '連続階複写
                If RadioButton平行複写.Checked = False Then Exit Sub
                WorkStyle = 18
                RadioButton平行複写.FlatStyle = System.Windows.Forms.FlatStyle.Popup
                ' Status-3 text is set just below. The line clean-up and the KohTenSerch call,
                ' made only when PointStyle is 2, run before the menus are disabled.
                ToolStripStatusLabel1.Text = "　距離を入力後、複写・移動する線を左クリックで指定"

                ToolStripStatusLabel3.Text = "平行複・移"

                '復元は不可
                ToolStrip戻る.Enabled = False
                戻るToolStripMenuItem.Enabled = False

                '錯綜したデータの整理
                Call 全ライン整理()

                'アタリ点検索準備
                If PointStyle = 2 Then KohTenSerch()

                '動作が完了するまで他のコントロールの入力を受け付けない
                'Application.DoEvents()ここで行うと、DoEvents中にダブルクリックの
                'クリックイベントが発生してしまう
                ファイルToolStripMenuItem.Enabled = False
                読込履歴ToolStripMenuItem.Enabled = False
                編集ToolStripMenuItem.Enabled = False
                表示ToolStripMenuItem.Enabled = False
                環境設定ToolStripMenuItem.Enabled = False
                ヘルプToolStripMenuItem.Enabled = False

                System.Windows.Forms.Application.DoEvents()
                ' After DoEvents, the input panel, both group boxes, ToolStrip1, the board and the
                ' joint controls are disabled too. Together with the menus above, this leaves the
                ' main form with no active input.
                Panel入力状態.Enabled = False
                GroupBox1.Enabled = False
                GroupBox2.Enabled = False
                ToolStrip1.Enabled = False
                main_bord.Enabled = False
                Combo接合部ＩＤ一覧.Enabled = False
                Button部材初期値.Enabled = False

                ' HiutiChk is set to 1 only in this branch, just before OffsetBord opens.
                HiutiChk = 1
                ' Show is modeless and returns at once. The handler therefore exits with the main
                ' form's controls still disabled and OffsetBord taking input.
                OffsetBord.Show()
                Exit Sub

            Case 19
                If RadioButton単柱.Checked = False Then Exit Sub
                WorkStyle = 19
                ' Seeds WorkLineCount from HashiraCount. The branch then turns the attribute-move
                ' panel into a small coordinate-entry box.
                WorkLineCount = HashiraCount '柱配置数
                RadioButton単柱.FlatStyle = System.Windows.Forms.FlatStyle.Popup
                ToolStripStatusLabel1.Text = "　位置を左クリック"
                ToolStripStatusLabel3.Text = "独立柱"

                '補助座標を出す
                System.Windows.Forms.Application.DoEvents()

                '補助座標を表示
                Panel属性移動.Width = 135
                ' The panel is resized to 135 by 60, and the X and Y labels, text boxes and unit
                ' labels are placed in two rows 23 pixels apart. For example, the X box sits at
                ' top 4 and the Y box at top 27.
                Panel属性移動.Height = 60
                Text属性移動Ｘ.Text = ""
                Text属性移動Ｙ.Text = ""
                LabelＸ方向.Left = 12
                LabelＸ方向.Top = 7
                LabelＹ方向.Left = 12
                LabelＹ方向.Top = 30
                Text属性移動Ｘ.Left = 61
                Text属性移動Ｘ.Top = 4
                Text属性移動Ｙ.Left = 61
                Text属性移動Ｙ.Top = 27
                Label97.Left = 114
                Label97.Top = 7
                Label98.Left = 114
                Label98.Top = 30

                ' Hides the coordinate and offset captions, their boxes and the set button, so
                ' only the two-row X/Y entry is shown when the panel appears.
                Label座標.Visible = False
                Labelオフセット.Visible = False
                Text属性移動座標Ｘ.Visible = False
                Text属性移動座標Ｙ.Visible = False
                Button属性移動設定.Visible = False
                Panel属性移動.Visible = True
                'Combo接合部ＩＤ一覧のｲﾍﾞﾝﾄを発生させない
                Combo接合部ＩＤ一覧.Visible = False
                '選択肢をクリア
                Combo接合部ＩＤ一覧.SelectedIndex = -1
                ' Setugobuselect is cleared along with the combo selection, so no joint choice
                ' from an earlier mode remains.
                Button部材初期値.Visible = False
                Setugobuselect = ""
                ' Exits before the end-of-handler focus and cursor steps.
                Exit Sub

            Case 20 '梁配置
                If RadioButton梁配置.Checked = False Then Exit Sub
                WorkStyle = 20
                RadioButton梁配置.FlatStyle = System.Windows.Forms.FlatStyle.Popup
                ToolStripStatusLabel1.Text = "　始点を左クリック"
                ToolStripStatusLabel3.Text = "横架材"
                ' Shows the same 横架材 status text as case 37, but unlike case 37 it does not touch
                ' WorkLineCount.
                Exit Sub

            Case 21 'ＪＯＩＮＴ

            Case 22 '通し柱・

            Case 23 '出隅柱

            Case 24 'クリア

            ' Cases 25, 26, 27 and 30 share one click-by-click polygon prompt and differ only in
            ' WorkStyle, the highlighted button and the status-3 caption. None sets WorkLineCount,
            ' and all continue to the end-of-handler steps.
            Case 25 'エリア入力  'カメラ移動
                If RadioButton多角入力1.Checked = False Then Exit Sub
                WorkStyle = 25
                RadioButton多角入力1.FlatStyle = System.Windows.Forms.FlatStyle.Popup
                ToolStripStatusLabel1.Text = "　左クリックで入力、閉じる前の点で右クリックし確定、戻る場合は「Esc」または「戻る」ボタン"
                ToolStripStatusLabel3.Text = "床面積ライン"
            Case 26 'エリア入力
                If RadioButton多角入力2.Checked = False Then Exit Sub
                WorkStyle = 26
                RadioButton多角入力2.FlatStyle = System.Windows.Forms.FlatStyle.Popup
                ToolStripStatusLabel1.Text = "　左クリックで入力、閉じる前の点で右クリックし確定、戻る場合は「Esc」または「戻る」ボタン"
                ToolStripStatusLabel3.Text = "バルコニー"
            Case 27 'エリア入力
                If RadioButton多角入力3.Checked = False Then Exit Sub
                WorkStyle = 27
                RadioButton多角入力3.FlatStyle = System.Windows.Forms.FlatStyle.Popup
                ToolStripStatusLabel1.Text = "　左クリックで入力、閉じる前の点で右クリックし確定、戻る場合は「Esc」または「戻る」ボタン"
                ToolStripStatusLabel3.Text = "小屋裏ライン"
            ' Case 30 appears before 28 here, but Select Case matches by value, so the order has
            ' no effect.
            Case 30 'エリア入力
                If RadioButton多角入力4.Checked = False Then Exit Sub
                WorkStyle = 30
                RadioButton多角入力4.FlatStyle = System.Windows.Forms.FlatStyle.Popup
                ToolStripStatusLabel1.Text = "　左クリックで入力、閉じる前の点で右クリックし確定、戻る場合は「Esc」または「戻る」ボタン"
                ToolStripStatusLabel3.Text = "屋根ライン"
            ' Cases 28 and 29 use the start-point prompt and also fall through to the end steps
            ' without setting WorkLineCount.
            Case 28 '外壁ライン
                If RadioButton外壁ライン.Checked = False Then Exit Sub
                WorkStyle = 28
                RadioButton外壁ライン.FlatStyle = System.Windows.Forms.FlatStyle.Popup
                ToolStripStatusLabel1.Text = "　始点を左クリック"
                ToolStripStatusLabel3.Text = "外壁長"
            Case 29 '内壁ライン
                If RadioButton内壁ライン.Checked = False Then Exit Sub
                WorkStyle = 29
                RadioButton内壁ライン.FlatStyle = System.Windows.Forms.FlatStyle.Popup
                ToolStripStatusLabel1.Text = "　始点を左クリック"
                ToolStripStatusLabel3.Text = "内壁長"

            Case 31 'MATCH

            Case 32 '自動メッシュ

            Case 33 'MENSEKI

            Case 34 '基準点
                If RadioButton基準点.Checked = False Then Exit Sub
                ' Sets only the mode, button style and prompts, then exits before the end steps.
                WorkStyle = 34
                RadioButton基準点.FlatStyle = System.Windows.Forms.FlatStyle.Popup
                ToolStripStatusLabel1.Text = "　基準点を左クリック "
                ToolStripStatusLabel3.Text = "基準点"
                Exit Sub

            Case 36 '筋かい
                If RadioButton筋かい.Checked = False Then Exit Sub
                ' Cases 36 and 69 both seed WorkLineCount from SujikaiCount and differ only in
                ' WorkStyle, button and caption. Neither exits early.
                WorkStyle = 36
                '筋かい配置数を選択した時に一度だけ設定する
                WorkLineCount = SujikaiCount '筋かい
                RadioButton筋かい.FlatStyle = System.Windows.Forms.FlatStyle.Popup
                ToolStripStatusLabel1.Text = "　始点を左クリック "
                ToolStripStatusLabel3.Text = "たすき掛筋かい"

            Case 69 '片筋かい
                If RadioButton片筋かい.Checked = False Then Exit Sub
                WorkStyle = 69
                '筋かい配置数を選択した時に一度だけ設定する
                WorkLineCount = SujikaiCount '筋かい
                RadioButton片筋かい.FlatStyle = System.Windows.Forms.FlatStyle.Popup
                ToolStripStatusLabel1.Text = "　始点を左クリック "
                ToolStripStatusLabel3.Text = "片筋かい"

            Case 37 '横架材
                If RadioButton横架材.Checked = False Then Exit Sub
                WorkStyle = 37
                ' Seeds WorkLineCount from OukaZaiCount regardless of WorkSentakuSyile, then exits
                ' early.
                WorkLineCount = OukaZaiCount '横架材
                RadioButton横架材.FlatStyle = System.Windows.Forms.FlatStyle.Popup
                ToolStripStatusLabel1.Text = "　始点を左クリック "
                ToolStripStatusLabel3.Text = "横架材"
                Exit Sub
            Case 42 '有開口壁小窓
                If RadioButton有開口壁小窓.Checked = False Then Exit Sub
                WorkStyle = 42
                ' Cases 42 to 47 seed WorkLineCount from WorkSentakuSyile in the same way: 1 takes
                ' Kabe1Count, 9 takes Kabe2Count and 14 takes Kabe3Count. Any other value keeps
                ' the previous count. Each of these branches then exits before the end steps.
                If WorkSentakuSyile = 1 Then '壁
                    WorkLineCount = Kabe1Count
                ElseIf WorkSentakuSyile = 9 Then '壁
                    WorkLineCount = Kabe2Count
                ElseIf WorkSentakuSyile = 14 Then '壁
                    WorkLineCount = Kabe3Count
                End If
                RadioButton有開口壁小窓.FlatStyle = System.Windows.Forms.FlatStyle.Popup
                ToolStripStatusLabel1.Text = "　始点を左クリック "
                ToolStripStatusLabel3.Text = "有開口壁小窓"
                Exit Sub
            Case 43 '有開口壁窓中
                If RadioButton有開口壁窓中.Checked = False Then Exit Sub
                WorkStyle = 43
                ' Same wall-count choice as case 42.
                If WorkSentakuSyile = 1 Then '壁
                    WorkLineCount = Kabe1Count
                ElseIf WorkSentakuSyile = 9 Then '壁
                    WorkLineCount = Kabe2Count
                ElseIf WorkSentakuSyile = 14 Then '壁
                    WorkLineCount = Kabe3Count
                End If
                RadioButton有開口壁窓中.FlatStyle = System.Windows.Forms.FlatStyle.Popup
                ToolStripStatusLabel1.Text = "　始点を左クリック "
                ToolStripStatusLabel3.Text = "有開口壁窓中"
                Exit Sub
            Case 44 '有開口壁窓大
                If RadioButton有開口壁窓大.Checked = False Then Exit Sub
                WorkStyle = 44
                ' Same wall-count choice as case 42.
                If WorkSentakuSyile = 1 Then '壁
                    WorkLineCount = Kabe1Count
                ElseIf WorkSentakuSyile = 9 Then '壁
                    WorkLineCount = Kabe2Count
                ElseIf WorkSentakuSyile = 14 Then '壁
                    WorkLineCount = Kabe3Count
                End If
                RadioButton有開口壁窓大.FlatStyle = System.Windows.Forms.FlatStyle.Popup
                ToolStripStatusLabel1.Text = "　始点を左クリック "
                ToolStripStatusLabel3.Text = "有開口壁窓大"
                Exit Sub
            Case 45 '有開口壁掃出
                If RadioButton有開口壁掃出.Checked = False Then Exit Sub
                WorkStyle = 45
                ' Same wall-count choice as case 42.
                If WorkSentakuSyile = 1 Then '壁
                    WorkLineCount = Kabe1Count
                ElseIf WorkSentakuSyile = 9 Then '壁
                    WorkLineCount = Kabe2Count
                ElseIf WorkSentakuSyile = 14 Then '壁
                    WorkLineCount = Kabe3Count
                End If
                RadioButton有開口壁掃出.FlatStyle = System.Windows.Forms.FlatStyle.Popup
                ToolStripStatusLabel1.Text = "　始点を左クリック "
                ToolStripStatusLabel3.Text = "有開口壁掃出"
                Exit Sub
            Case 46 '準耐力壁
                If RadioButton準壁.Checked = False Then Exit Sub
                WorkStyle = 46
                ' Same wall-count choice as case 42.
                If WorkSentakuSyile = 1 Then '壁
                    WorkLineCount = Kabe1Count
                ElseIf WorkSentakuSyile = 9 Then '壁
                    WorkLineCount = Kabe2Count
                ElseIf WorkSentakuSyile = 14 Then '壁
                    WorkLineCount = Kabe3Count
                End If
                RadioButton準壁.FlatStyle = System.Windows.Forms.FlatStyle.Popup
                ToolStripStatusLabel1.Text = "　始点を左クリック "
                ToolStripStatusLabel3.Text = "準耐力壁"
                Exit Sub
            Case 47 '耐力壁
                If RadioButton耐力壁.Checked = False Then Exit Sub
                WorkStyle = 47
                ' Same wall-count choice as case 42.
                If WorkSentakuSyile = 1 Then '壁
                    WorkLineCount = Kabe1Count
                ElseIf WorkSentakuSyile = 9 Then '壁
                    WorkLineCount = Kabe2Count
                ElseIf WorkSentakuSyile = 14 Then '壁
                    WorkLineCount = Kabe3Count
                End If
                RadioButton耐力壁.FlatStyle = System.Windows.Forms.FlatStyle.Popup
                ToolStripStatusLabel1.Text = "　始点を左クリック "
                ToolStripStatusLabel3.Text = "耐力壁"
                Exit Sub
            Case 48 '制震壁
                If RadioButton制震壁.Checked = False Then Exit Sub
                WorkStyle = 48
                ' Takes SeisinCount whatever WorkSentakuSyile holds, unlike the wall branches
                ' above.
                WorkLineCount = SeisinCount
                RadioButton制震壁.FlatStyle = System.Windows.Forms.FlatStyle.Popup
                ToolStripStatusLabel1.Text = "　始点を左クリック "
                ToolStripStatusLabel3.Text = "制振壁"
                Exit Sub
            Case 112 '選択
                If RadioButton選択2.Checked = False Then Exit Sub
                WorkStyle = 112
                RadioButton選択2.FlatStyle = System.Windows.Forms.FlatStyle.Popup

                ' The prompt follows WorkSentakuSyile much like case 6, but any unlisted value
                ' falls back to the wall prompt. Neither WorkLineCount nor SaisyoChk is changed
                ' here.
                If WorkSentakuSyile = 0 Or WorkSentakuSyile = 13 Then
                    ToolStripStatusLabel1.Text = "　編集する水平構面をエリアで囲む（左ボタンを押しながらマウスを移動して左ボタンを放す）"
                ElseIf WorkSentakuSyile = 3 Then
                    ToolStripStatusLabel1.Text = "　編集する柱をエリアで囲む（左ボタンを押しながらマウスを移動して左ボタンを放す）"
                ElseIf WorkSentakuSyile = 4 Then
                    ToolStripStatusLabel1.Text = "　編集する横架材をエリアで囲む（左ボタンを押しながらマウスを移動して左ボタンを放す）"
                ElseIf WorkSentakuSyile = 10 Then
                    ToolStripStatusLabel1.Text = "　編集する筋かいをエリアで囲む（左ボタンを押しながらマウスを移動して左ボタンを放す）"
                ElseIf WorkSentakuSyile = 15 Then
                    ToolStripStatusLabel1.Text = "　編集する制振壁をエリアで囲む（左ボタンを押しながらマウスを移動して左ボタンを放す）"
                Else
                    ToolStripStatusLabel1.Text = "　編集する壁をエリアで囲む（左ボタンを押しながらマウスを移動して左ボタンを放す）"
                End If
                ToolStripStatusLabel3.Text = "編集2"

            Case 300 '境界線
                If RadioButton境界線.Checked = False Then Exit Sub
                WorkStyle = 300
                RadioButton境界線.FlatStyle = System.Windows.Forms.FlatStyle.Popup
                ToolStripStatusLabel3.Text = "表示座標範囲"
                ' The next two lines force the 表示座標範囲線表示 item checked and disabled. The next pass
                ' through this handler re-enables it but leaves it checked.
                ToolStripStatusLabel1.Text = "　始点を左クリック"
                表示座標範囲線表示ToolStripMenuItem.Checked = True
                表示座標範囲線表示ToolStripMenuItem.Enabled = False

        End Select

        ' Reached only by branches without Exit Sub and by Tags that have no matching or only an
        ' empty branch. GamenSaihyojiChk ends up False whatever its value was.
        If GamenSaihyojiChk = True Then
            GamenSaihyojiChk = False
        End If
        ' Moves focus to main_bord so that keys go to the drawing board rather than the radio
        ' button just clicked.
        main_bord.Focus() '2015 6 15追加
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default 'カーソルを元に戻す

    End Sub


#End Region


  
End Class
