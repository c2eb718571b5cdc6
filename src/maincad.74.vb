' Menu handlers for the main CAD form, sharing form-level state such as the three wall tables,
' WorkSentakuSyile (the current input mode), HojosenData/HojosenCount, PointStyle and FileChk. The
' open-wall check scans the wall tables and reports the first incomplete row through a warning and
' the YuKaikoKabeChk flag. The display toggles follow one pattern: flip a menu check, pick a floor
' radio button, then call GamenSaihyoji to redraw. Auxiliary-line changes also call 全ライン整理 after
' the redraw, then KohTenSerch when PointStyle is 2. Several items only show fixed message boxes.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.PowerPacks.Printing.Compatibility.VB6
Partial Public Class maincad
    Inherits System.Windows.Forms.Form

#Region "壁入力時のﾁｪｯｸ"
    ''' <summary>
    ''' Scans Kabe1Data, Kabe2Data and Kabe3Data in that order and stops at the first row whose
    ''' column 14 is between 2 and 5 and that has a problem: column 10 or 11 evaluates to 0, or
    ''' column 12 or 13 is empty. That row triggers a warning and sets YuKaikoKabeChk True. If no
    ''' row matches, the method returns silently with the flag False, so callers must read the flag
    ''' after calling.
    ''' </summary>
    Private Sub 壁仕様有開口壁検討()
        ' Kaisu is local here and holds a two-digit code: the tens digit is the table number (1 to
        ' 3) and the units digit is column 0 of the row (1 to 3). For example, a Kabe2Data row
        ' with column 0 equal to "2" gives 22.
        Dim i, Kaisu As Integer
        Dim Mozi As String = ""

        ' Cleared first so the flag describes only this scan and not a previous one.
        YuKaikoKabeChk = False

        If Kabe1Count <> 0 Then
            For i = 0 To Kabe1Count - 1
                ' Rows whose column 14 falls outside 2..5, including blanks (Val gives 0), are
                ' never inspected further.
                If Val(Kabe1Data(i, 14)) >= 2 And Val(Kabe1Data(i, 14)) <= 5 Then
                    ' Val returns 0 for empty or non-numeric text, so a blank column 10 fails this
                    ' test just like an explicit zero.
                    If Val(Kabe1Data(i, 10)) = 0 Then
                        If Val(Kabe1Data(i, 0)) = 1 Then
                            Kaisu = 11
                        ElseIf Val(Kabe1Data(i, 0)) = 2 Then
                            Kaisu = 12
                        ElseIf Val(Kabe1Data(i, 0)) = 3 Then
                            Kaisu = 13
                        End If
                        ' GoTo leaves the loop at once, so only the first offending row across all
                        ' tables is reported.
                        GoTo KaikoMsg
                    ElseIf Val(Kabe1Data(i, 11)) = 0 Then
                        If Val(Kabe1Data(i, 0)) = 1 Then
                            Kaisu = 11
                        ElseIf Val(Kabe1Data(i, 0)) = 2 Then
                            Kaisu = 12
                        ElseIf Val(Kabe1Data(i, 0)) = 3 Then
                            Kaisu = 13
                        End If
                        GoTo KaikoMsg
                    ElseIf Kabe1Data(i, 12) = "" Then
                        If Val(Kabe1Data(i, 0)) = 1 Then
                            Kaisu = 11
                        ElseIf Val(Kabe1Data(i, 0)) = 2 Then
                            Kaisu = 12
                        ElseIf Val(Kabe1Data(i, 0)) = 3 Then
                            Kaisu = 13
                        End If
                        GoTo KaikoMsg
                    ElseIf Kabe1Data(i, 13) = "" Then
                        If Val(Kabe1Data(i, 0)) = 1 Then
                            Kaisu = 11
                        ElseIf Val(Kabe1Data(i, 0)) = 2 Then
                            Kaisu = 12
                        ElseIf Val(Kabe1Data(i, 0)) = 3 Then
                            Kaisu = 13
                        End If
                        GoTo KaikoMsg
                    End If
                End If
            Next i
        End If

        ' Runs the same four checks on the second table, producing codes 21 to 23. It is reached
        ' only when no row in the first table matched.
        If Kabe2Count <> 0 Then
            For i = 0 To Kabe2Count - 1
                If Val(Kabe2Data(i, 14)) >= 2 And Val(Kabe2Data(i, 14)) <= 5 Then
                    If Val(Kabe2Data(i, 10)) = 0 Then
                        If Val(Kabe2Data(i, 0)) = 1 Then
                            Kaisu = 21
                        ElseIf Val(Kabe2Data(i, 0)) = 2 Then
                            Kaisu = 22
                        ElseIf Val(Kabe2Data(i, 0)) = 3 Then
                            Kaisu = 23
                        End If
                        GoTo KaikoMsg
                    ElseIf Val(Kabe2Data(i, 11)) = 0 Then
                        If Val(Kabe2Data(i, 0)) = 1 Then
                            Kaisu = 21
                        ElseIf Val(Kabe2Data(i, 0)) = 2 Then
                            Kaisu = 22
                        ElseIf Val(Kabe2Data(i, 0)) = 3 Then
                            Kaisu = 23
                        End If
                        GoTo KaikoMsg
                    ElseIf Kabe2Data(i, 12) = "" Then
                        If Val(Kabe2Data(i, 0)) = 1 Then
                            Kaisu = 21
                        ElseIf Val(Kabe2Data(i, 0)) = 2 Then
                            Kaisu = 22
                        ElseIf Val(Kabe2Data(i, 0)) = 3 Then
                            Kaisu = 23
                        End If
                        GoTo KaikoMsg
                    ElseIf Kabe2Data(i, 13) = "" Then
                        If Val(Kabe2Data(i, 0)) = 1 Then
                            Kaisu = 21
                        ElseIf Val(Kabe2Data(i, 0)) = 2 Then
                            Kaisu = 22
                        ElseIf Val(Kabe2Data(i, 0)) = 3 Then
                            Kaisu = 23
                        End If
                        GoTo KaikoMsg
                    End If
                End If
            Next i
        End If


        ' An empty third table ends the scan with no message. Tables 1 and 2 have already been
        ' checked by this point.
        If Kabe3Count = 0 Then Exit Sub

        For i = 0 To Kabe3Count - 1
            If Val(Kabe3Data(i, 14)) >= 2 And Val(Kabe3Data(i, 14)) <= 5 Then
                If Val(Kabe3Data(i, 10)) = 0 Then
                    If Val(Kabe3Data(i, 0)) = 1 Then
                        Kaisu = 31
                    ElseIf Val(Kabe3Data(i, 0)) = 2 Then
                        Kaisu = 32
                    ElseIf Val(Kabe3Data(i, 0)) = 3 Then
                        Kaisu = 33
                    End If
                    GoTo KaikoMsg
                ElseIf Val(Kabe3Data(i, 11)) = 0 Then
                    If Val(Kabe3Data(i, 0)) = 1 Then
                        Kaisu = 31
                    ElseIf Val(Kabe3Data(i, 0)) = 2 Then
                        Kaisu = 32
                    ElseIf Val(Kabe3Data(i, 0)) = 3 Then
                        Kaisu = 33
                    End If
                    GoTo KaikoMsg
                ElseIf Kabe3Data(i, 12) = "" Then
                    If Val(Kabe3Data(i, 0)) = 1 Then
                        Kaisu = 31
                    ElseIf Val(Kabe3Data(i, 0)) = 2 Then
                        Kaisu = 32
                    ElseIf Val(Kabe3Data(i, 0)) = 3 Then
                        Kaisu = 33
                    End If
                    GoTo KaikoMsg
                ElseIf Kabe3Data(i, 13) = "" Then
                    If Val(Kabe3Data(i, 0)) = 1 Then
                        Kaisu = 31
                    ElseIf Val(Kabe3Data(i, 0)) = 2 Then
                        Kaisu = 32
                    ElseIf Val(Kabe3Data(i, 0)) = 3 Then
                        Kaisu = 33
                    End If
                    GoTo KaikoMsg
                End If
            End If
        Next i
        ' Normal exit when no row matched, skipping the warning block below.
        Exit Sub

' Reached only through the GoTo jumps. Kaisu selects the floor/wall prefix. If column 0 was not 1
' to 3, Kaisu keeps its earlier value (0 at start), and Mozi then stays empty.
KaikoMsg:
        If Kaisu = 11 Then
            Mozi = "１階、壁１の"
        ElseIf Kaisu = 12 Then
            Mozi = "２階、壁１の"
        ElseIf Kaisu = 13 Then
            Mozi = "３階、壁１の"
        ElseIf Kaisu = 21 Then
            Mozi = "１階、壁２の"
        ElseIf Kaisu = 22 Then
            Mozi = "２階、壁２の"
        ElseIf Kaisu = 23 Then
            Mozi = "３階、壁２の"
        ElseIf Kaisu = 31 Then
            Mozi = "１階、壁３の"
        ElseIf Kaisu = 32 Then
            Mozi = "２階、壁３の"
        ElseIf Kaisu = 33 Then
            Mozi = "３階、壁３の"
        End If

        ' One fixed message covers both missing-dimension and missing-ID cases, so it does not say
        ' which of the four columns was empty.
        MessageBox.Show(Mozi & "有開口壁で、" & vbCr _
          & "・上下枠寸法記載なし" & vbCr _
          & "・枠材パラメータＩＤ記載なし" & vbCr _
          & "がありますので、変換できません。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)

        ' Set only after the user dismisses the warning, telling the caller to stop the
        ' conversion.
        YuKaikoKabeChk = True
    End Sub
    ''' <summary>
    ''' FileChk tells 読込操作 which kind of file operation to run. Here the value is 2, and the 耐震
    ''' handler below uses 3.
    ''' </summary>
    Private Sub 壁CheckToolStripMenuItem_Click_1(sender As Object, e As EventArgs) Handles 壁CheckToolStripMenuItem.Click
        FileChk = 2
        読込操作()
        ' HozonTime is reset to 0 after loading, and focus moves to the design-summary panel.
        HozonTime = 0
        Panel設計概要.Select()
    End Sub

    Private Sub 耐震CheckToolStripMenuItem_Click_1(sender As Object, e As EventArgs) Handles 耐震CheckToolStripMenuItem.Click
        FileChk = 3
        読込操作()
        HozonTime = 0
        Panel設計概要.Select()
    End Sub
#End Region


#Region "convWのパラメータ複写"
    ''' <summary>
    ''' The prompt appears only when ParmRead is 4 or 3. Any other value makes the click do nothing.
    ''' </summary>
    Private Sub WallStatパラメータ複写ToolStripMenu_Click(sender As Object, e As EventArgs) Handles WallStatパラメータ複写ToolStripMenu.Click
        If ParmRead = 4 Then
            If MessageBox.Show("wallstat412のパラメータは、" & vbCr _
              & "倒壊解析convWと殆ど同じです。" & vbCr _
              & "複写する必要はありませんが、" & vbCr _
              & "準耐力壁のパラメータはありません。" & vbCr _
              & "複写すれば使用可能となります。" & vbCr & vbCr _
              & "複写しますか？", "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then
                ' FileChk = 150 selects the parameter-copy mode for 名前保存操作, which runs only after
                ' the user answers Yes.
                FileChk = 150
                名前保存操作()
            End If
        ElseIf ParmRead = 3 Then
            If MessageBox.Show("wallstat407のパラメータは、" & vbCr _
              & "倒壊解析convWと殆ど同じです。" & vbCr _
              & "複写する必要はありませんが、" & vbCr _
              & "準耐力壁のパラメータはありません。" & vbCr _
              & "複写すれば使用可能となります。" & vbCr & vbCr _
               & "複写しますか？", "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then
                FileChk = 150
                名前保存操作()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Show is modeless, so disabling the main form first blocks input to it while wallstatHP is
    ''' open. The main form stays disabled until something sets Enabled back to True.
    ''' </summary>
    Private Sub wallstatToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles wallstatToolStripMenuItem.Click
        Me.Enabled = False
        wallstatHP.Show()
    End Sub
#End Region

#Region "建物重量表から各階重量の計算方法"
    ''' <summary>
    ''' Shows fixed text only; nothing is calculated. By the stated rule, each storey's walls are
    ''' split in half between that floor and the one above. For example, 2F exterior 40 plus
    ''' interior 20 puts 30 into the 3F weight and 30 into the 2F weight.
    ''' </summary>
    Private Sub 詳細建物重量から各階重量ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 詳細建物重量から各階重量ToolStripMenuItem.Click
        MessageBox.Show("詳細建物重量から、各階重量の算定方法" & vbCr & vbCr _
                      & "３階建てを例とします。その他は、これに準じます。" & vbCr & vbCr _
                      & "Ｒ階重量＝Ｒ階屋根採用重量（小屋裏物置含む）" & vbCr _
                      & "　　　　　＋（３階外壁採用重量＋３階内壁採用重量）／２" & vbCr & vbCr _
                      & "３階重量＝（３階外壁採用重量＋３階内壁採用重量）／２" & vbCr _
                      & "　　　　　＋３階床採用重量＋３階バルコニー採用重量" & vbCr _
                      & "　　　　　＋２階屋根採用重量（小屋裏物置含む）" & vbCr _
                      & "　　　　　＋（２階外壁採用重量＋２階内壁採用重量）／２" & vbCr & vbCr _
                      & "２階重量＝（２階外壁採用重量＋２階内壁採用重量）／２" & vbCr _
                      & "　　　　　＋２階床採用重量＋２階バルコニー採用重量" & vbCr _
                      & "　　　　　＋１階屋根採用重量（小屋裏物置含む）" & vbCr _
                      & "　　　　　＋（１階外壁採用重量＋１階内壁採用重量）／２" & vbCr & vbCr _
                      & "１階重量＝（１階外壁採用重量＋１階内壁採用重量）／２" & vbCr _
                      & "　　　　　＋１階床採用重量", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

#End Region

#Region "起動時の不具合"
    ''' <summary>
    ''' Shows a fixed help text about resetting the environment settings; no state changes.
    ''' </summary>
    Private Sub 起動不具合ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 起動不具合ToolStripMenuItem.Click
        MessageBox.Show("・起動時に、今までと違う画面や、読込・保存ができない等、" & vbCr _
                      & "　不具合を感じ場合" & vbCr _
                      & "・環境設定の内容で、変更できないような内容になった場合" & vbCr & vbCr _
                      & "「ファイル」「環境設定削除」より、現在の環境設定を削除し" & vbCr _
                      & "て、起動し直すと、デフォルトに戻りますが、それまで設定し" & vbCr _
                      & "た内容は、なくなりますので、再度、設定が必要となります。" & vbCr & vbCr _
                      & "この現象が出る場合は、ＨＤＤに不具合が生じているかもし" & vbCr _
                      & "れませんので、スキャンディスク等を考慮された方が、" & vbCr _
                      & "良いかもしれません。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub
#End Region

#Region "Windows10で補助線入力時の軌跡異常"
    ''' <summary>
    ''' Fixed help text about display scaling of 125% or more; nothing is adjusted here.
    ''' </summary>
    Private Sub 赤枠異常ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 赤枠異常ToolStripMenuItem.Click
        MessageBox.Show("Windows10で画面表示を、125%以上に設定している場合、" & vbCr _
                       & "床・壁等の入力で、マウスの指示が予定外に表示されます。" & vbCr & vbCr _
                       & "「環境設定」「Windows画面表示」で変更すると、" & vbCr _
                       & "予定の位置に表示されます。" & vbCr _
                       & "ディスプレイの種類により、この補正ができない場合もあります。" & vbCr & vbCr _
                       & "その他のWindowsでは、有効でないと思われます。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub
#End Region

#Region "免責事項"
    ''' <summary>
    ''' Fixed disclaimer text; no state is touched.
    ''' </summary>
    Private Sub 免責ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 免責ToolStripMenuItem.Click
        MessageBox.Show("このプログラムを使って生じた金銭的なトラブルまでは" & vbCr _
                       & "関知しませんのでご了承下さい。" & vbCr & vbCr _
                       & "このプログラムをインストール等した際に、Ｗｉｎｄｏｗｓ" & vbCr _
                       & "自体が動かなくなったり、その他のプログラムが動かなく" & vbCr _
                       & "なっても、当方には責任はありませんので、" & vbCr _
                       & "各自で修復して下さい。" & vbCr & vbCr _
                       & "当方の責任は、プログラム上のバグの修正のみ" & vbCr _
                       & "とさせていただきます。", "プログラム使用上の免責", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub
#End Region

#Region "全部材一括表示時の壁同時表示設定"
    ''' <summary>
    ''' Toggles the wall overlay. Turning it on selects the upper-floor radio button, and turning it
    ''' off returns to the current floor.
    ''' </summary>
    Private Sub 壁同時表示ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 壁同時表示ToolStripMenuItem.Click
        If 壁同時表示ToolStripMenuItem.Checked = True Then
            壁同時表示ToolStripMenuItem.Checked = False
            RadioButton当階.Checked = True
        Else
            壁同時表示ToolStripMenuItem.Checked = True
            RadioButton上階.Checked = True
        End If

        ' Redraws only in modes 1, 9 and 14; in other modes only the check state and radio button
        ' change.
        If WorkSentakuSyile = 1 Or WorkSentakuSyile = 9 Or WorkSentakuSyile = 14 Then
            GamenSaihyoji()
        End If
    End Sub
#End Region

#Region "全部材一括表示"
    ''' <summary>
    ''' Turning the all-members view off re-enables the sub-options that belong to the current mode:
    ''' 1/9/14 for walls, 3 for columns, 4 for beams, and 4/0/13 for lower-layer beams. Turning it
    ''' on selects the lower floor, unchecks every sub-option and disables those outside the current
    ''' mode. Every click redraws.
    ''' </summary>
    Private Sub 全部材一括表示ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 全部材一括表示ToolStripMenuItem.Click
        If 全部材一括表示ToolStripMenuItem.Checked = True Then
            全部材一括表示ToolStripMenuItem.Checked = False
            If WorkSentakuSyile = 1 Or WorkSentakuSyile = 9 Or WorkSentakuSyile = 14 Then
                壁同時表示ToolStripMenuItem.Enabled = True
            End If
            If WorkSentakuSyile = 3 Then
                柱端部接合部ＩＤ表示ToolStripMenuItem.Enabled = True
            End If
            If WorkSentakuSyile = 4 Then
                横架材入力時床材表示有ToolStripMenuItem.Enabled = True
            End If
            If WorkSentakuSyile = 4 Then
                横架材のみ表示ToolStripMenuItem.Enabled = True
            End If
            If WorkSentakuSyile = 4 Then
                横架材端部接合部ＩＤ表示ToolStripMenuItem.Enabled = True
            End If
            If WorkSentakuSyile = 4 Or WorkSentakuSyile = 0 Or WorkSentakuSyile = 13 Then
                下層横架材等ToolStripMenuItem.Enabled = True
            End If
            ' Leaving the all-members view always returns the floor selection to the current
            ' floor.
            RadioButton当階.Checked = True
        Else
            全部材一括表示ToolStripMenuItem.Checked = True
            RadioButton下階.Checked = True
            ' The empty Then branch keeps the wall overlay item enabled only in modes 1, 9 and 14.
            ' The item is unchecked in every mode on the next line.
            If WorkSentakuSyile = 1 Or WorkSentakuSyile = 9 Or WorkSentakuSyile = 14 Then
            Else
                壁同時表示ToolStripMenuItem.Enabled = False
            End If
            壁同時表示ToolStripMenuItem.Checked = False
            横架材入力時床材表示有ToolStripMenuItem.Checked = False
            横架材のみ表示ToolStripMenuItem.Checked = False
            下層横架材等ToolStripMenuItem.Checked = False
            横架材端部接合部ＩＤ表示ToolStripMenuItem.Checked = False
            If WorkSentakuSyile <> 4 Then
                横架材入力時床材表示有ToolStripMenuItem.Enabled = False
                横架材のみ表示ToolStripMenuItem.Enabled = False
                下層横架材等ToolStripMenuItem.Enabled = False
                横架材端部接合部ＩＤ表示ToolStripMenuItem.Enabled = False
            End If

            柱端部接合部ＩＤ表示ToolStripMenuItem.Checked = False
            柱部材寸法表示ToolStripMenuItem.Checked = False
            ' The separator and the column-joint ID change item are hidden whenever the combined
            ' view is turned on. This handler never shows them again.
            ToolStripSeparator16.Visible = False
            柱接合部パラメータＩＤ変更ToolStripMenuItem.Visible = False
            If WorkSentakuSyile <> 3 Then
                柱端部接合部ＩＤ表示ToolStripMenuItem.Enabled = False
                柱部材寸法表示ToolStripMenuItem.Enabled = False
            End If

        End If
        GamenSaihyoji()
    End Sub
#End Region

#Region "横架材入力時の床材表示"
    ''' <summary>
    ''' Floor-material display and beams-only display cannot both be on. Turning this one on clears
    ''' the other and switches to the upper floor.
    ''' </summary>
    Private Sub 横架材入力時床材表示有ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 横架材入力時床材表示有ToolStripMenuItem.Click
        If 横架材入力時床材表示有ToolStripMenuItem.Checked = True Then
            横架材入力時床材表示有ToolStripMenuItem.Checked = False
            RadioButton当階.Checked = True
        Else
            RadioButton上階.Checked = True
            横架材のみ表示ToolStripMenuItem.Checked = False
            横架材入力時床材表示有ToolStripMenuItem.Checked = True
        End If

        ' Redraws only while in beam input mode (4).
        If WorkSentakuSyile = 4 Then
            GamenSaihyoji()
        End If
    End Sub
#End Region

#Region "横架材入力時の横架材のみ表示"
    ''' <summary>
    ''' Turning beams-only on clears floor-material display and selects the current floor. Turning
    ''' it off leaves the radio buttons as they were.
    ''' </summary>
    Private Sub 横架材のみ表示ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 横架材のみ表示ToolStripMenuItem.Click
        If 横架材のみ表示ToolStripMenuItem.Checked = True Then
            横架材のみ表示ToolStripMenuItem.Checked = False
        Else

            横架材入力時床材表示有ToolStripMenuItem.Checked = False
            RadioButton当階.Checked = True
            横架材のみ表示ToolStripMenuItem.Checked = True
        End If

        If WorkSentakuSyile = 4 Then
            GamenSaihyoji()
        End If
    End Sub
#End Region


#Region "全部材一括表示、柱入力時の柱部材寸法表示"
    ''' <summary>
    ''' Column size display and column-end joint ID display cannot both be on. Enabling size display
    ''' clears the ID display.
    ''' </summary>
    Private Sub 柱部材寸法表示ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 柱部材寸法表示ToolStripMenuItem.Click
        If 柱部材寸法表示ToolStripMenuItem.Checked = True Then
            柱部材寸法表示ToolStripMenuItem.Checked = False
        Else
            柱端部接合部ＩＤ表示ToolStripMenuItem.Checked = False
            RadioButton当階.Checked = True
            柱部材寸法表示ToolStripMenuItem.Checked = True
        End If

        ' Redraws only in column input mode (3).
        If WorkSentakuSyile = 3 Then
            GamenSaihyoji()
        End If
    End Sub
#End Region

#Region "全部材一括表示、横架材入力時の表示"
    ''' <summary>
    ''' A plain toggle with no mode test, so every click redraws.
    ''' </summary>
    Private Sub 下層横架材等ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 下層横架材等ToolStripMenuItem.Click
        If 下層横架材等ToolStripMenuItem.Checked = True Then
            下層横架材等ToolStripMenuItem.Checked = False
        Else
            下層横架材等ToolStripMenuItem.Checked = True
        End If

        GamenSaihyoji()
    End Sub
#End Region

#Region "補助線の表示"
    ''' <summary>
    ''' The toolbar button and the 補助線表示 menu item are kept in step. Both handlers write the same
    ''' check, image (Hojosen01 for off, Hojosen02 for on) and enabled state of the auxiliary-line
    ''' and parallel-copy radio buttons.
    ''' </summary>
    Private Sub ToolStrip補助線_Click(sender As Object, e As EventArgs) Handles ToolStrip補助線.Click
        If ToolStrip補助線.Checked = True Then
            ToolStrip補助線.Checked = False
            ToolStrip補助線.Image = My.Resources.Hojosen01
            RadioButton補助線.Enabled = False
            RadioButton平行複写.Enabled = False
            補助線表示ToolStripMenuItem.Checked = False
            補助線全削除ToolStripMenuItem.Enabled = False
        Else
            ToolStrip補助線.Checked = True
            ToolStrip補助線.Image = My.Resources.Hojosen02
            RadioButton補助線.Enabled = True
            RadioButton平行複写.Enabled = True
            補助線表示ToolStripMenuItem.Checked = True
            補助線全削除ToolStripMenuItem.Enabled = True
        End If
        ' The order is redraw, then line reorganisation, then the snap-point search. That search
        ' runs only when PointStyle is 2.
        GamenSaihyoji()
        全ライン整理()
        If PointStyle = 2 Then
            KohTenSerch()
        End If
    End Sub
#End Region

#Region "補助線の表示"
    ''' <summary>
    ''' Mirrors ToolStrip補助線_Click from the menu side. Changes here must stay in step with that
    ''' handler, or the two controls will disagree.
    ''' </summary>
    Private Sub 補助線表示ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 補助線表示ToolStripMenuItem.Click
        If 補助線表示ToolStripMenuItem.Checked = True Then
            補助線表示ToolStripMenuItem.Checked = False
            RadioButton補助線.Enabled = False
            RadioButton平行複写.Enabled = False
            ToolStrip補助線.Checked = False
            ToolStrip補助線.Image = My.Resources.Hojosen01
            補助線全削除ToolStripMenuItem.Enabled = False
        Else
            補助線表示ToolStripMenuItem.Checked = True
            RadioButton補助線.Enabled = True
            RadioButton平行複写.Enabled = True
            ToolStrip補助線.Checked = True
            ToolStrip補助線.Image = My.Resources.Hojosen02
            補助線全削除ToolStripMenuItem.Enabled = True
        End If
        GamenSaihyoji()
        全ライン整理()
        If PointStyle = 2 Then
            KohTenSerch()
        End If
    End Sub

#End Region

#Region "グリッドの表示"
    ''' <summary>
    ''' GRIDONCHK carries the grid state to other code. Turning the grid on also selects grid
    ''' snapping.
    ''' </summary>
    Private Sub グリッド表示ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles グリッド表示ToolStripMenuItem.Click
        If グリッド表示ToolStripMenuItem.Checked = True Then
            グリッド表示ToolStripMenuItem.Checked = False
            GRIDONCHK = False
            RadioButtonグリッド.Enabled = False
            ' A disabled radio button must not stay selected, so grid snapping falls back to free
            ' input.
            If RadioButtonグリッド.Checked = True Then
                RadioButtonフリー.Checked = True
            End If
        Else
            グリッド表示ToolStripMenuItem.Checked = True
            GRIDONCHK = True
            RadioButtonグリッド.Enabled = True
            RadioButtonグリッド.Checked = True
        End If
        GamenSaihyoji()
    End Sub
#End Region

#Region "補助線削除"
    ''' <summary>
    ''' Deletes the auxiliary lines whose column 0 equals the form's Kaisu field, which is separate
    ''' from the local Kaisu in the wall check. It then compacts the remaining rows to the front,
    ''' keeping their order. Example: five rows with floors 1,2,1,3,2 and Kaisu = 1 leave 2,3,2, so
    ''' k ends at 2 and HojosenCount becomes 3.
    ''' </summary>
    Private Sub 補助線削除表示階ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 補助線削除表示階ToolStripMenuItem.Click
        Dim i, j, k As Integer

        ' The buffer is an Object array, whose elements start as Nothing. The loop below fills it
        ' with 0 so unused rows match the zeroed form of HojosenData.
        Dim workHojosen(1001, 9) As Object
        ' Does nothing, not even the prompt, when there are no lines. The default button is No.
        If HojosenCount = 0 Then Exit Sub
        If MessageBox.Show("補助線　表示階データを削除します。" & vbCr & vbCr & _
                           "よろしいですか？", "確認", _
            MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = System.Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        For i = 0 To 1001
            For j = 0 To 9
                workHojosen(i, j) = 0
            Next j
        Next i

        ' Marks a row deleted by zeroing all ten columns. Column 0 = 0 then means an empty slot to
        ' the compaction pass.
        For i = 0 To HojosenCount - 1
            If HojosenData(i, 0) = Kaisu Then
                For j = 0 To 9
                    HojosenData(i, j) = 0
                Next j
            End If
        Next i

        ' k is the index of the last row kept. It stays -1 when every line belonged to the shown
        ' floor.
        k = -1
        For i = 0 To HojosenCount - 1
            If HojosenData(i, 0) <> 0 Then
                k = k + 1
                For j = 0 To 9
                    workHojosen(k, j) = HojosenData(i, j)
                Next j
            End If
        Next i

        ' Only rows 0 to 200 are cleared before the surviving rows are copied back.
        For i = 0 To 200
            For j = 0 To 9
                HojosenData(i, j) = 0
            Next j
        Next i

        ' When nothing survives, the table stays cleared and the count drops to 0.
        If k > -1 Then
            For i = 0 To k
                For j = 0 To 9
                    HojosenData(i, j) = workHojosen(i, j)
                Next j
            Next i
            HojosenCount = k + 1
        Else
            HojosenCount = 0
        End If

        ' Same follow-up as the display toggles: redraw, then 全ライン整理, then KohTenSerch when
        ' PointStyle is 2.
        GamenSaihyoji()
        全ライン整理()
        If PointStyle = 2 Then
            KohTenSerch()
        End If
    End Sub
#End Region

#Region "補助線全階データの削除"
    ''' <summary>
    ''' Removes the auxiliary lines for every floor by zeroing rows 0 to 200 and setting the count
    ''' to 0. The confirmation defaults to No.
    ''' </summary>
    Private Sub 補助線削除全階ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 補助線削除全階ToolStripMenuItem.Click
        Dim i, j As Integer

        If HojosenCount = 0 Then Exit Sub
        If MessageBox.Show("補助線　全階階データを削除します。" & vbCr & vbCr & _
                           "よろしいですか？", "確認", _
            MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = System.Windows.Forms.DialogResult.No Then
            Exit Sub
        End If


        For i = 0 To 200
            For j = 0 To 9
                HojosenData(i, j) = 0
            Next j
        Next i
        ' With the count at 0, later calls to either delete handler exit at once, without the
        ' prompt.
        HojosenCount = 0

        GamenSaihyoji()
        全ライン整理()
        If PointStyle = 2 Then
            KohTenSerch()
        End If
    End Sub
#End Region

End Class
