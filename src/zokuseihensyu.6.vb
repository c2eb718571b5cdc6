' Writes the edits made on this form back into the shared element tables, then redraws the main
' view. A single click handler is wired to both buttons and branches on the sender's Tag. On
' apply, it either rewrites one HojosenData row from coordinates that ZahyoHenko leaves in WWork,
' or, depending on WorkSentakuSyile, updates the rows of one element table whose column 19 holds
' 5. WorkStyle 6 writes absolute end points into the first such row only, while WorkStyle 112
' shifts every such row by the offset fields. Wall branches also validate the opening sizes and
' may copy settings to another wall table at the rows WWorkLineK and WWorkLineK2.
Partial Public Class zokuseihensyu
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' A Tag of 0 applies the edits and a Tag of 1 only closes the form; any other Tag value does
    ''' nothing. Every warning in the apply path exits before that branch writes to any table, so a
    ''' rejected click leaves the data unchanged and also skips the redraw at the end.
    ''' </summary>
    Private Sub Button属性設定_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button設定.Click, Button終了.Click
        ' flg becomes 1 as soon as a WorkStyle 6 write has filled a row, which ends the current
        ' loop after that row; it is reset to 0 before each loop, and i is reused by every loop.
        Dim i, flg As Integer
        flg = 0
        ' sender.Tag is read late-bound as Object and compared with the integer cases, so this
        ' relies on Option Strict being off.
        Select Case sender.tag
            Case 0
                ' When HojosenYuseiChk is True, this branch runs instead of any WorkSentakuSyile
                ' branch, so no element table is touched.
                If HojosenYuseiChk = True Then
                    ' Columns 2 and 5 hold the second coordinate of the two ends (they receive
                    ' WWork(2) and WWork(3) below), so equal values mean the ends differ only in
                    ' X. The X length plus the X increment must then stay above zero: for example,
                    ' a length of 910 with an increment of -910 gives 0 and is refused. Empty text
                    ' reads as 0 through Val.
                    If HojosenData(WWorkLine, 2) = HojosenData(WWorkLine, 5) Then
                        If Val(TextＸ方向長.Text) + Val(TextＸ方向増減.Text) <= 0 Then
                            MessageBox.Show("長さが、０以下なので、処理できません。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                            Exit Sub
                        End If
                    ElseIf HojosenData(WWorkLine, 1) = HojosenData(WWorkLine, 4) Then
                        If Val(TextＹ方向長.Text) + Val(TextＹ方向増減.Text) <= 0 Then
                            MessageBox.Show("長さが、０以下なので、処理できません。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                            Exit Sub
                        End If
                    End If
                    ' ZahyoHenko has to fill WWork(0) to WWork(3) before the copy below. The order
                    ' is not straight: WWork(0) and WWork(1) go to columns 1 and 4, WWork(2) and
                    ' WWork(3) to columns 2 and 5.
                    Call ZahyoHenko()
                    HojosenData(WWorkLine, 1) = WWork(0)
                    HojosenData(WWorkLine, 2) = WWork(2)
                    HojosenData(WWorkLine, 4) = WWork(1)
                    HojosenData(WWorkLine, 5) = WWork(3)
                    ' WWxx1, WWxx2, WWyy1 and WWyy2 receive the same four values, so they stay
                    ' equal to the row just written.
                    WWxx1 = WWork(0)
                    WWxx2 = WWork(1)
                    WWyy1 = WWork(2)
                    WWyy2 = WWork(3)

                ElseIf WorkSentakuSyile = 3 Then
                    flg = 0
                    ' Only rows whose column 19 is 5 are edited; all others are passed over
                    ' unchanged.
                    For i = 0 To HashiraCount - 1
                        If HashiraData(i, 19) = 5 Then
                            ' Under WorkStyle 6 the end points are rebuilt from the entry fields,
                            ' with the offset added to X and Y but not to Z. For example, Text端部1X
                            ' "1820" with Text柱オフX "-50" stores 1770 in column 1.
                            If WorkStyle = 6 Then
                                HashiraData(i, 1) = Val(Text端部1X.Text) + Val(Text柱オフX.Text)
                                HashiraData(i, 2) = Val(Text端部1Y.Text) + Val(Text柱オフY.Text)
                                HashiraData(i, 3) = Val(Text端部1Z.Text)
                                HashiraData(i, 4) = Val(Text端部2X.Text) + Val(Text柱オフX.Text)
                                HashiraData(i, 5) = Val(Text端部2Y.Text) + Val(Text柱オフY.Text)
                                HashiraData(i, 6) = Val(Text端部2Z.Text)
                                ' Checking Check通し柱 stores 100 in column 14 and 1 in column 0;
                                ' otherwise column 14 becomes 0 and column 0 takes the current
                                ' Kaisu.
                                If Check通し柱.Checked = True Then
                                    HashiraData(i, 14) = 100
                                    HashiraData(i, 0) = 1
                                Else
                                    HashiraData(i, 14) = 0
                                    HashiraData(i, 0) = Kaisu
                                End If
                                ' Setting flg here makes the Exit For below stop after this first
                                ' marked row, so later marked rows keep their old coordinates.
                                flg = 1
                            ElseIf WorkStyle = 112 Then
                                HashiraData(i, 1) = Val(HashiraData(i, 1)) + Val(Text柱オフX.Text)
                                HashiraData(i, 2) = Val(HashiraData(i, 2)) + Val(Text柱オフY.Text)
                                HashiraData(i, 4) = Val(HashiraData(i, 4)) + Val(Text柱オフX.Text)
                                HashiraData(i, 5) = Val(HashiraData(i, 5)) + Val(Text柱オフY.Text)
                            End If
                            ' The empty Then part means that checking Check接合部パラメータのみ変更 keeps
                            ' columns 7 to 11 as they were; only the joint parameter IDs below
                            ' change.
                            If Check接合部パラメータのみ変更.Checked = True Then
                            Else
                                HashiraData(i, 7) = Combo柱端部1勝負.Text
                                HashiraData(i, 8) = Combo柱端部2勝負.Text
                                HashiraData(i, 9) = Text柱断面幅.Text
                                HashiraData(i, 10) = Text柱断面高.Text
                                HashiraData(i, 11) = Combo柱パラＩＤ.Text
                            End If
                            ' Columns 12 and 13 are written for every marked row, whatever the
                            ' check box says and whatever the WorkStyle.
                            HashiraData(i, 12) = Combo柱両端接合パラＩＤ1.Text
                            HashiraData(i, 13) = Combo柱両端接合パラＩＤ2.Text
                        End If
                        ' The test sits after the marked-row block, so the loop ends right after
                        ' the row that was filled under WorkStyle 6 and never sooner.
                        If flg = 1 Then Exit For
                    Next i
                    ' HashiraJuhuku runs only in this branch, after the loop, and it also runs
                    ' when no row was marked.
                    HashiraJuhuku()

                ElseIf WorkSentakuSyile = 4 Then
                    flg = 0
                    ' Same pattern as the Hashira branch, using the same entry controls, but
                    ' without the Check通し柱 handling of columns 0 and 14 and without a
                    ' HashiraJuhuku call afterward.
                    For i = 0 To OukaZaiCount - 1
                        If OukaZaiData(i, 19) = 5 Then
                            If WorkStyle = 6 Then
                                OukaZaiData(i, 1) = Val(Text端部1X.Text) + Val(Text柱オフX.Text)
                                OukaZaiData(i, 2) = Val(Text端部1Y.Text) + Val(Text柱オフY.Text)
                                OukaZaiData(i, 3) = Val(Text端部1Z.Text)
                                OukaZaiData(i, 4) = Val(Text端部2X.Text) + Val(Text柱オフX.Text)
                                OukaZaiData(i, 5) = Val(Text端部2Y.Text) + Val(Text柱オフY.Text)
                                OukaZaiData(i, 6) = Val(Text端部2Z.Text)
                                flg = 1
                            ElseIf WorkStyle = 112 Then
                                OukaZaiData(i, 1) = Val(OukaZaiData(i, 1)) + Val(Text柱オフX.Text)
                                OukaZaiData(i, 2) = Val(OukaZaiData(i, 2)) + Val(Text柱オフY.Text)
                                OukaZaiData(i, 4) = Val(OukaZaiData(i, 4)) + Val(Text柱オフX.Text)
                                OukaZaiData(i, 5) = Val(OukaZaiData(i, 5)) + Val(Text柱オフY.Text)
                            End If
                            If Check接合部パラメータのみ変更.Checked = True Then
                            Else
                                OukaZaiData(i, 7) = Combo柱端部1勝負.Text
                                OukaZaiData(i, 8) = Combo柱端部2勝負.Text
                                OukaZaiData(i, 9) = Text柱断面幅.Text
                                OukaZaiData(i, 10) = Text柱断面高.Text
                                OukaZaiData(i, 11) = Combo柱パラＩＤ.Text
                            End If
                            OukaZaiData(i, 12) = Combo柱両端接合パラＩＤ1.Text
                            OukaZaiData(i, 13) = Combo柱両端接合パラＩＤ2.Text
                            ' Column 17 holds "True" or an empty string. Column 18 takes the arrow
                            ' of whichever of the four direction radios is checked; if none is
                            ' checked it keeps its previous value. Clearing the check box empties
                            ' both columns.
                            If Check登り梁.Checked = True Then
                                OukaZaiData(i, 17) = "True"
                                If Radio登り梁X1.Checked = True Then OukaZaiData(i, 18) = "←"
                                If Radio登り梁X2.Checked = True Then OukaZaiData(i, 18) = "→"
                                If Radio登り梁Y1.Checked = True Then OukaZaiData(i, 18) = "↓"
                                If Radio登り梁Y2.Checked = True Then OukaZaiData(i, 18) = "↑"
                            Else
                                OukaZaiData(i, 17) = ""
                                OukaZaiData(i, 18) = ""
                            End If
                        End If
                        If flg = 1 Then Exit For
                    Next i

                ElseIf WorkSentakuSyile = 1 Then
                    ' For the main wall, an opening wall (Radio壁仕様3) needs all four fields filled.
                    ' Only empty text is refused; any other text passes and is later read through
                    ' Val, so non-numeric text counts as 0.
                    If Radio壁仕様3.Checked = True And (Text腰壁高.Text = "" Or Text建具高.Text = "" Or Text枠断面幅.Text = "" Or Text枠断面高.Text = "") Then
                        MessageBox.Show("壁１の有開口壁ですが、開口部の寸法" + Chr(13) + "または枠部材の寸法が、入力されていません。" + Chr(13) + Chr(13) + "中止します。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
                        Exit Sub
                    End If
                    ' The sub panels are checked only while their group is enabled, and only the
                    ' two heights are required, because the frame sizes and end-member IDs for a
                    ' sub wall are taken from the main panel fields.
                    If Group壁サブ.Enabled = True And Radio壁仕様3s.Checked = True And (Text腰壁高s.Text = "" Or Text建具高s.Text = "") Then
                        MessageBox.Show("壁２の有開口壁ですが、" + Chr(13) + "開口部の寸法が、入力されていません。" + Chr(13) + Chr(13) + "中止します。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
                        Exit Sub
                    End If
                    If Group壁サブ2.Enabled = True And Radio壁仕様3s2.Checked = True And (Text腰壁高s2.Text = "" Or Text建具高s2.Text = "") Then
                        MessageBox.Show("壁３の有開口壁ですが、" + Chr(13) + "開口部の寸法が、入力されていません。" + Chr(13) + Chr(13) + "中止します。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
                        Exit Sub
                    End If
                    ' Under WorkStyle 6 with a first sub-panel wall present, the two kinds must
                    ' agree. Any mix of kinds 1 and 2 is accepted, two opening walls must carry
                    ' the same heights, and anything else is refused. The heights are compared as
                    ' text, so "900" and "900.0" count as different.
                    If WorkStyle = 6 And WWorkLineK >= 0 Then
                        ' This Then part is empty on purpose: two bearing kinds in any combination
                        ' pass without further checks.
                        If (Radio壁仕様1.Checked = True Or Radio壁仕様2.Checked = True) And (Radio壁仕様1s.Checked = True Or Radio壁仕様2s.Checked = True) Then
                        ElseIf Radio壁仕様3.Checked = True And Radio壁仕様3s.Checked = True Then
                            If Text腰壁高.Text <> Text腰壁高s.Text Or Text建具高.Text <> Text建具高s.Text Then
                                MessageBox.Show("同じ壁の位置で、同じ有開口壁ですが、" + Chr(13) + "開口部の数値が違っています。" + Chr(13) + "整理が必要です。" + Chr(13), "注意　壁１・壁２", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                                Exit Sub
                            End If
                        Else
                            ' Reached when one side is an opening wall and the other is not, and
                            ' also when either side has none of its three kind radios checked.
                            MessageBox.Show("同じ壁の位置で、" + Chr(13) + "耐力壁または準耐力壁と有開口壁は、混在できません。" + Chr(13) + "整理が必要です。" + Chr(13), "注意　壁１・壁２", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                            Exit Sub
                        End If
                    End If
                    ' Same agreement rule against the second sub panel, using its own radios and
                    ' height fields.
                    If WorkStyle = 6 And WWorkLineK2 >= 0 Then
                        If (Radio壁仕様1.Checked = True Or Radio壁仕様2.Checked = True) And (Radio壁仕様1s2.Checked = True Or Radio壁仕様2s2.Checked = True) Then
                        ElseIf Radio壁仕様3.Checked = True And Radio壁仕様3s2.Checked = True Then
                            If Text腰壁高.Text <> Text腰壁高s2.Text Or Text建具高.Text <> Text建具高s2.Text Then
                                MessageBox.Show("同じ壁の位置で、同じ有開口壁ですが、" + Chr(13) + "開口部の数値が違っています。" + Chr(13) + "整理が必要です。" + Chr(13), "注意　壁１・壁３", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                                Exit Sub
                            End If
                        Else
                            MessageBox.Show("同じ壁の位置で、" + Chr(13) + "耐力壁または準耐力壁と有開口壁は、混在できません。" + Chr(13) + "整理が必要です。" + Chr(13), "注意　壁１・壁３", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                            Exit Sub
                        End If
                    End If
                    flg = 0
                    ' Kabe1Data rows marked with 5 in column 19 receive the main panel's values,
                    ' in the same way as the other element loops.
                    For i = 0 To Kabe1Count - 1
                        If Kabe1Data(i, 19) = 5 Then
                            ' The wall branches use their own entry and offset fields (Text壁端部…,
                            ' Text壁オフ…), not the ones used for Hashira and OukaZai.
                            If WorkStyle = 6 Then
                                Kabe1Data(i, 1) = Val(Text壁端部1X.Text) + Val(Text壁オフX.Text)
                                Kabe1Data(i, 2) = Val(Text壁端部1Y.Text) + Val(Text壁オフY.Text)
                                Kabe1Data(i, 3) = Val(Text壁端部1Z.Text)
                                Kabe1Data(i, 4) = Val(Text壁端部2X.Text) + Val(Text壁オフX.Text)
                                Kabe1Data(i, 5) = Val(Text壁端部2Y.Text) + Val(Text壁オフY.Text)
                                Kabe1Data(i, 6) = Val(Text壁端部2Z.Text)
                                flg = 1
                            ElseIf WorkStyle = 112 Then
                                Kabe1Data(i, 1) = Val(Kabe1Data(i, 1)) + Val(Text壁オフX.Text)
                                Kabe1Data(i, 2) = Val(Kabe1Data(i, 2)) + Val(Text壁オフY.Text)
                                Kabe1Data(i, 4) = Val(Kabe1Data(i, 4)) + Val(Text壁オフX.Text)
                                Kabe1Data(i, 5) = Val(Kabe1Data(i, 5)) + Val(Text壁オフY.Text)
                            End If

                            ' Column 7 is updated even when only the offset is meant to change.
                            Kabe1Data(i, 7) = Combo壁パラＩＤ.Text
                            ' While Check構面パラメータOffSetのみ変更 is unchecked, columns 8 to 13 are first
                            ' cleared to 0 and column 14 is recomputed. If none of the three kind
                            ' radios is checked, column 14 keeps its old value while columns 8 to
                            ' 13 are still cleared.
                            If Check構面パラメータOffSetのみ変更.Checked = False Then
                                Kabe1Data(i, 8) = 0
                                Kabe1Data(i, 9) = 0
                                Kabe1Data(i, 10) = 0
                                Kabe1Data(i, 11) = 0
                                Kabe1Data(i, 12) = 0
                                Kabe1Data(i, 13) = 0
                                ' Column 14 becomes 0 or 1 for the first two kinds. An opening
                                ' wall gets a code from 2 to 5, derived from its two heights.
                                If Radio壁仕様1.Checked = True Then
                                    Kabe1Data(i, 14) = 0
                                ElseIf Radio壁仕様2.Checked = True Then
                                    Kabe1Data(i, 14) = 1
                                ElseIf Radio壁仕様3.Checked = True Then
                                    Kabe1Data(i, 8) = Text腰壁高.Text
                                    Kabe1Data(i, 9) = Text建具高.Text
                                    Kabe1Data(i, 10) = Text枠断面幅.Text
                                    Kabe1Data(i, 11) = Text枠断面高.Text
                                    Kabe1Data(i, 12) = Combo窓上下端材パラＩＤ.Text
                                    Kabe1Data(i, 13) = Combo窓上下端材両端接合パラＩＤ.Text
                                    ' The code comes from Val of the stored text. A first height
                                    ' of 0 gives 2 whatever the second height is. Otherwise the
                                    ' second height decides: above 1200 gives 3, above 800 gives
                                    ' 4, and anything else gives 5. For example, 900/1500 gives 3,
                                    ' 900/1000 gives 4, and 900/800 gives 5, because 800 is not
                                    ' above 800.
                                    If Val(Kabe1Data(i, 8)) = 0 Then
                                        Kabe1Data(i, 14) = 2
                                    ElseIf Val(Kabe1Data(i, 9)) > 1200 Then
                                        Kabe1Data(i, 14) = 3
                                    ElseIf Val(Kabe1Data(i, 9)) > 800 Then
                                        Kabe1Data(i, 14) = 4
                                    Else
                                        Kabe1Data(i, 14) = 5
                                    End If

                                End If
                            End If
                        End If
                        ' Under WorkStyle 6 the loop ends after the first marked wall; under 112
                        ' it continues through all of them.
                        If flg = 1 Then Exit For
                    Next i

                    ' WWorkLineK indexes the wall at the same position shown in the first sub
                    ' panel, and a negative value means there is none. This save happens only
                    ' under WorkStyle 6, after the cross-check made before the loop.
                    If WorkStyle = 6 And WWorkLineK >= 0 Then
                        ' The Yes/No dialog defaults to No. Answering No leaves Kabe2Data
                        ' unchanged, while the Kabe1Data row written above stays written.
                        If MessageBox.Show("壁１と同じ位置の壁２仕様の内、次の内容を保存します。" + Chr(13) + "・耐力壁、準耐力壁、有開口壁" + Chr(13) + "・有開口壁の場合、建具高、腰壁高、開口部上下材仕様" + Chr(13) + Chr(13) + "よろしいですか？", "確認　壁１・壁２", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then
                            ' The sub wall's parameter ID comes from the sub combo. Columns 8 to
                            ' 13 are cleared before column 14 is chosen from the sub panel's
                            ' radios, and no coordinates are changed for this row.
                            Kabe2Data(WWorkLineK, 7) = Combo壁パラＩＤs.Text
                            Kabe2Data(WWorkLineK, 8) = 0
                            Kabe2Data(WWorkLineK, 9) = 0
                            Kabe2Data(WWorkLineK, 10) = 0
                            Kabe2Data(WWorkLineK, 11) = 0
                            Kabe2Data(WWorkLineK, 12) = 0
                            Kabe2Data(WWorkLineK, 13) = 0
                            If Radio壁仕様1s.Checked = True Then
                                Kabe2Data(WWorkLineK, 14) = 0
                            ElseIf Radio壁仕様2s.Checked = True Then
                                Kabe2Data(WWorkLineK, 14) = 1
                            ElseIf Radio壁仕様3s.Checked = True Then
                                Kabe2Data(WWorkLineK, 8) = Text腰壁高s.Text
                                Kabe2Data(WWorkLineK, 9) = Text建具高s.Text
                                ' Only the two heights come from the sub panel. The frame width
                                ' and height and both end-member IDs are copied from the main
                                ' panel fields.
                                Kabe2Data(WWorkLineK, 10) = Text枠断面幅.Text
                                Kabe2Data(WWorkLineK, 11) = Text枠断面高.Text
                                Kabe2Data(WWorkLineK, 12) = Combo窓上下端材パラＩＤ.Text
                                Kabe2Data(WWorkLineK, 13) = Combo窓上下端材両端接合パラＩＤ.Text
                                ' Same 2 to 5 coding as for the main wall, applied to the heights
                                ' just stored for the sub wall.
                                If Val(Kabe2Data(WWorkLineK, 8)) = 0 Then
                                    Kabe2Data(WWorkLineK, 14) = 2
                                ElseIf Val(Kabe2Data(WWorkLineK, 9)) > 1200 Then
                                    Kabe2Data(WWorkLineK, 14) = 3
                                ElseIf Val(Kabe2Data(WWorkLineK, 9)) > 800 Then
                                    Kabe2Data(WWorkLineK, 14) = 4
                                Else
                                    Kabe2Data(WWorkLineK, 14) = 5
                                End If
                            End If
                        End If
                    End If

                    ' WWorkLineK2 indexes the wall shown in the second sub panel, and a negative
                    ' value means there is none. Its cross-check was also made before the loop.
                    If WorkStyle = 6 And WWorkLineK2 >= 0 Then
                        ' Here WWorkLineK2 is used as a row index into Kabe3Data. Declining leaves
                        ' that row unchanged.
                        If MessageBox.Show("壁１と同じ位置の壁３仕様の内、次の内容を保存します。" + Chr(13) + "・耐力壁、準耐力壁、有開口壁" + Chr(13) + "・有開口壁の場合、建具高、腰壁高、開口部上下材仕様" + Chr(13) + Chr(13) + "よろしいですか？", "確認　壁１・壁３", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then
                            ' Same reset-then-classify sequence as for the first sub wall, using
                            ' the second sub panel's combo, radios and height fields.
                            Kabe3Data(WWorkLineK2, 7) = Combo壁パラＩＤs2.Text
                            Kabe3Data(WWorkLineK2, 8) = 0
                            Kabe3Data(WWorkLineK2, 9) = 0
                            Kabe3Data(WWorkLineK2, 10) = 0
                            Kabe3Data(WWorkLineK2, 11) = 0
                            Kabe3Data(WWorkLineK2, 12) = 0
                            Kabe3Data(WWorkLineK2, 13) = 0
                            If Radio壁仕様1s2.Checked = True Then
                                Kabe3Data(WWorkLineK2, 14) = 0
                            ElseIf Radio壁仕様2s2.Checked = True Then
                                Kabe3Data(WWorkLineK2, 14) = 1
                            ElseIf Radio壁仕様3s2.Checked = True Then
                                Kabe3Data(WWorkLineK2, 8) = Text腰壁高s2.Text
                                Kabe3Data(WWorkLineK2, 9) = Text建具高s2.Text
                                ' Again the frame sizes and end-member IDs come from the main
                                ' panel, so a change there affects all three walls when they are
                                ' saved together.
                                Kabe3Data(WWorkLineK2, 10) = Text枠断面幅.Text
                                Kabe3Data(WWorkLineK2, 11) = Text枠断面高.Text
                                Kabe3Data(WWorkLineK2, 12) = Combo窓上下端材パラＩＤ.Text
                                Kabe3Data(WWorkLineK2, 13) = Combo窓上下端材両端接合パラＩＤ.Text
                                If Val(Kabe3Data(WWorkLineK2, 8)) = 0 Then
                                    Kabe3Data(WWorkLineK2, 14) = 2
                                ElseIf Val(Kabe3Data(WWorkLineK2, 9)) > 1200 Then
                                    Kabe3Data(WWorkLineK2, 14) = 3
                                ElseIf Val(Kabe3Data(WWorkLineK2, 9)) > 800 Then
                                    Kabe3Data(WWorkLineK2, 14) = 4
                                Else
                                    Kabe3Data(WWorkLineK2, 14) = 5
                                End If
                            End If
                        End If
                    End If

                ElseIf WorkSentakuSyile = 9 Then
                    ' In this branch the main panel edits Kabe2Data; the first sub panel then maps
                    ' to Kabe1Data through WWorkLineK and the second to Kabe3Data through
                    ' WWorkLineK2. The checks follow the same rules as in the Kabe1 branch.
                    If Radio壁仕様3.Checked = True And (Text腰壁高.Text = "" Or Text建具高.Text = "" Or Text枠断面幅.Text = "" Or Text枠断面高.Text = "") Then
                        MessageBox.Show("壁２の有開口壁ですが、開口部の寸法" + Chr(13) + "または枠部材の寸法が、入力されていません。" + Chr(13) + Chr(13) + "中止します。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
                        Exit Sub
                    End If
                    If Group壁サブ.Enabled = True And Radio壁仕様3s.Checked = True And (Text腰壁高s.Text = "" Or Text建具高s.Text = "") Then
                        MessageBox.Show("壁１の有開口壁ですが、" + Chr(13) + "開口部の寸法が、入力されていません。" + Chr(13) + Chr(13) + "中止します。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
                        Exit Sub
                    End If
                    If Group壁サブ2.Enabled = True And Radio壁仕様3s2.Checked = True And (Text腰壁高s2.Text = "" Or Text建具高s2.Text = "") Then
                        MessageBox.Show("壁３の有開口壁ですが、" + Chr(13) + "開口部の寸法が、入力されていません。" + Chr(13) + Chr(13) + "中止します。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
                        Exit Sub
                    End If
                    ' Same kind-agreement rule as in the Kabe1 branch: bearing kinds may mix,
                    ' opening walls must have matching height text, and any other pairing aborts.
                    If WorkStyle = 6 And WWorkLineK >= 0 Then
                        If (Radio壁仕様1.Checked = True Or Radio壁仕様2.Checked = True) And (Radio壁仕様1s.Checked = True Or Radio壁仕様2s.Checked = True) Then
                        ElseIf Radio壁仕様3.Checked = True And Radio壁仕様3s.Checked = True Then
                            If Text腰壁高.Text <> Text腰壁高s.Text Or Text建具高.Text <> Text建具高s.Text Then
                                MessageBox.Show("同じ壁の位置で、同じ有開口壁ですが、" + Chr(13) + "開口部の数値が違っています。" + Chr(13) + "整理が必要です。" + Chr(13), "注意　壁２・壁１", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                                Exit Sub
                            End If
                        Else
                            MessageBox.Show("同じ壁の位置で、" + Chr(13) + "耐力壁または準耐力壁と有開口壁は、混在できません。" + Chr(13) + "整理が必要です。" + Chr(13), "注意　壁２・壁１", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                            Exit Sub
                        End If
                    End If
                    If WorkStyle = 6 And WWorkLineK2 >= 0 Then
                        If (Radio壁仕様1.Checked = True Or Radio壁仕様2.Checked = True) And (Radio壁仕様1s2.Checked = True Or Radio壁仕様2s2.Checked = True) Then
                        ElseIf Radio壁仕様3.Checked = True And Radio壁仕様3s2.Checked = True Then
                            If Text腰壁高.Text <> Text腰壁高s2.Text Or Text建具高.Text <> Text建具高s2.Text Then
                                MessageBox.Show("同じ壁の位置で、同じ有開口壁ですが、" + Chr(13) + "開口部の数値が違っています。" + Chr(13) + "整理が必要です。" + Chr(13), "注意　壁２・壁３", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                                Exit Sub
                            End If
                        Else
                            MessageBox.Show("同じ壁の位置で、" + Chr(13) + "耐力壁または準耐力壁と有開口壁は、混在できません。" + Chr(13) + "整理が必要です。" + Chr(13), "注意　壁２・壁３", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                            Exit Sub
                        End If
                    End If
                    flg = 0
                    ' Same row-update rules as the Kabe1 loop, applied to the marked rows of
                    ' Kabe2Data.
                    For i = 0 To Kabe2Count - 1
                        If Kabe2Data(i, 19) = 5 Then
                            If WorkStyle = 6 Then
                                Kabe2Data(i, 1) = Val(Text壁端部1X.Text) + Val(Text壁オフX.Text)
                                Kabe2Data(i, 2) = Val(Text壁端部1Y.Text) + Val(Text壁オフY.Text)
                                Kabe2Data(i, 3) = Val(Text壁端部1Z.Text)
                                Kabe2Data(i, 4) = Val(Text壁端部2X.Text) + Val(Text壁オフX.Text)
                                Kabe2Data(i, 5) = Val(Text壁端部2Y.Text) + Val(Text壁オフY.Text)
                                Kabe2Data(i, 6) = Val(Text壁端部2Z.Text)
                                flg = 1
                            ElseIf WorkStyle = 112 Then
                                Kabe2Data(i, 1) = Val(Kabe2Data(i, 1)) + Val(Text壁オフX.Text)
                                Kabe2Data(i, 2) = Val(Kabe2Data(i, 2)) + Val(Text壁オフY.Text)
                                Kabe2Data(i, 4) = Val(Kabe2Data(i, 4)) + Val(Text壁オフX.Text)
                                Kabe2Data(i, 5) = Val(Kabe2Data(i, 5)) + Val(Text壁オフY.Text)
                            End If

                            ' As before, column 7 is written even in offset-only mode, and columns
                            ' 8 to 14 are rebuilt only when that box is unchecked.
                            Kabe2Data(i, 7) = Combo壁パラＩＤ.Text
                            If Check構面パラメータOffSetのみ変更.Checked = False Then
                                Kabe2Data(i, 8) = 0
                                Kabe2Data(i, 9) = 0
                                Kabe2Data(i, 10) = 0
                                Kabe2Data(i, 11) = 0
                                Kabe2Data(i, 12) = 0
                                Kabe2Data(i, 13) = 0
                                If Radio壁仕様1.Checked = True Then
                                    Kabe2Data(i, 14) = 0
                                ElseIf Radio壁仕様2.Checked = True Then
                                    Kabe2Data(i, 14) = 1
                                ElseIf Radio壁仕様3.Checked = True Then
                                    Kabe2Data(i, 8) = Text腰壁高.Text
                                    Kabe2Data(i, 9) = Text建具高.Text
                                    Kabe2Data(i, 10) = Text枠断面幅.Text
                                    Kabe2Data(i, 11) = Text枠断面高.Text
                                    Kabe2Data(i, 12) = Combo窓上下端材パラＩＤ.Text
                                    Kabe2Data(i, 13) = Combo窓上下端材両端接合パラＩＤ.Text
                                    ' Example: heights "0" and "2000" give 2, because the zero
                                    ' first height is tested before the second height.
                                    If Val(Kabe2Data(i, 8)) = 0 Then
                                        Kabe2Data(i, 14) = 2
                                    ElseIf Val(Kabe2Data(i, 9)) > 1200 Then
                                        Kabe2Data(i, 14) = 3
                                    ElseIf Val(Kabe2Data(i, 9)) > 800 Then
                                        Kabe2Data(i, 14) = 4
                                    Else
                                        Kabe2Data(i, 14) = 5
                                    End If
                                End If
                            End If
                        End If
                        If flg = 1 Then Exit For
                    Next i

                    ' In this branch WWorkLineK is used as a row index into Kabe1Data, and
                    ' declining the dialog leaves that row unchanged.
                    If WorkStyle = 6 And WWorkLineK >= 0 Then
                        If MessageBox.Show("壁２と同じ位置の壁１仕様の内、次の内容を保存します。" + Chr(13) + "・耐力壁、準耐力壁、有開口壁" + Chr(13) + "・有開口壁の場合、建具高、腰壁高、開口部上下材仕様" + Chr(13) + Chr(13) + "よろしいですか？", "確認　壁２・壁１", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then
                            ' The first sub panel's combo and radios define the Kabe1 wall's kind.
                            ' Its coordinates are not changed here.
                            Kabe1Data(WWorkLineK, 7) = Combo壁パラＩＤs.Text
                            Kabe1Data(WWorkLineK, 8) = 0
                            Kabe1Data(WWorkLineK, 9) = 0
                            Kabe1Data(WWorkLineK, 10) = 0
                            Kabe1Data(WWorkLineK, 11) = 0
                            Kabe1Data(WWorkLineK, 12) = 0
                            Kabe1Data(WWorkLineK, 13) = 0
                            If Radio壁仕様1s.Checked = True Then
                                Kabe1Data(WWorkLineK, 14) = 0
                            ElseIf Radio壁仕様2s.Checked = True Then
                                Kabe1Data(WWorkLineK, 14) = 1
                            ElseIf Radio壁仕様3s.Checked = True Then
                                Kabe1Data(WWorkLineK, 8) = Text腰壁高s.Text
                                Kabe1Data(WWorkLineK, 9) = Text建具高s.Text
                                ' Frame sizes and end-member IDs are again taken from the main
                                ' panel fields, not from the sub panel.
                                Kabe1Data(WWorkLineK, 10) = Text枠断面幅.Text
                                Kabe1Data(WWorkLineK, 11) = Text枠断面高.Text
                                Kabe1Data(WWorkLineK, 12) = Combo窓上下端材パラＩＤ.Text
                                Kabe1Data(WWorkLineK, 13) = Combo窓上下端材両端接合パラＩＤ.Text
                                If Val(Kabe1Data(WWorkLineK, 8)) = 0 Then
                                    Kabe1Data(WWorkLineK, 14) = 2
                                ElseIf Val(Kabe1Data(WWorkLineK, 9)) > 1200 Then
                                    Kabe1Data(WWorkLineK, 14) = 3
                                ElseIf Val(Kabe1Data(WWorkLineK, 9)) > 800 Then
                                    Kabe1Data(WWorkLineK, 14) = 4
                                Else
                                    Kabe1Data(WWorkLineK, 14) = 5
                                End If
                            End If
                        End If
                    End If
                    ' WWorkLineK2 is used here as a row index into Kabe3Data, so the second sub
                    ' panel's values land in the third wall table.
                    If WorkStyle = 6 And WWorkLineK2 >= 0 Then
                        If MessageBox.Show("壁２と同じ位置の壁３仕様の内、次の内容を保存します。" + Chr(13) + "・耐力壁、準耐力壁、有開口壁" + Chr(13) + "・有開口壁の場合、建具高、腰壁高、開口部上下材仕様" + Chr(13) + Chr(13) + "よろしいですか？", "確認　壁２・壁３", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then
                            Kabe3Data(WWorkLineK2, 7) = Combo壁パラＩＤs2.Text
                            Kabe3Data(WWorkLineK2, 8) = 0
                            Kabe3Data(WWorkLineK2, 9) = 0
                            Kabe3Data(WWorkLineK2, 10) = 0
                            Kabe3Data(WWorkLineK2, 11) = 0
                            Kabe3Data(WWorkLineK2, 12) = 0
                            Kabe3Data(WWorkLineK2, 13) = 0
                            If Radio壁仕様1s2.Checked = True Then
                                Kabe3Data(WWorkLineK2, 14) = 0
                            ElseIf Radio壁仕様2s2.Checked = True Then
                                Kabe3Data(WWorkLineK2, 14) = 1
                            ElseIf Radio壁仕様3s2.Checked = True Then
                                Kabe3Data(WWorkLineK2, 8) = Text腰壁高s2.Text
                                Kabe3Data(WWorkLineK2, 9) = Text建具高s2.Text
                                Kabe3Data(WWorkLineK2, 10) = Text枠断面幅.Text
                                Kabe3Data(WWorkLineK2, 11) = Text枠断面高.Text
                                Kabe3Data(WWorkLineK2, 12) = Combo窓上下端材パラＩＤ.Text
                                Kabe3Data(WWorkLineK2, 13) = Combo窓上下端材両端接合パラＩＤ.Text
                                If Val(Kabe3Data(WWorkLineK2, 8)) = 0 Then
                                    Kabe3Data(WWorkLineK2, 14) = 2
                                ElseIf Val(Kabe3Data(WWorkLineK2, 9)) > 1200 Then
                                    Kabe3Data(WWorkLineK2, 14) = 3
                                ElseIf Val(Kabe3Data(WWorkLineK2, 9)) > 800 Then
                                    Kabe3Data(WWorkLineK2, 14) = 4
                                Else
                                    Kabe3Data(WWorkLineK2, 14) = 5
                                End If
                            End If
                        End If
                    End If

                ElseIf WorkSentakuSyile = 14 Then
                    ' In this branch the main panel edits Kabe3Data; the first sub panel then maps
                    ' to Kabe1Data and the second to Kabe2Data. Validation runs fully before any
                    ' write, as in the other wall branches.
                    If Radio壁仕様3.Checked = True And (Text腰壁高.Text = "" Or Text建具高.Text = "" Or Text枠断面幅.Text = "" Or Text枠断面高.Text = "") Then
                        MessageBox.Show("壁３の有開口壁ですが、開口部の寸法" + Chr(13) + "または枠部材の寸法が、入力されていません。" + Chr(13) + Chr(13) + "中止します。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
                        Exit Sub
                    End If
                    If Group壁サブ.Enabled = True And Radio壁仕様3s.Checked = True And (Text腰壁高s.Text = "" Or Text建具高s.Text = "") Then
                        MessageBox.Show("壁１の有開口壁ですが、" + Chr(13) + "開口部の寸法が、入力されていません。" + Chr(13) + Chr(13) + "中止します。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
                        Exit Sub
                    End If
                    If Group壁サブ2.Enabled = True And Radio壁仕様3s2.Checked = True And (Text腰壁高s2.Text = "" Or Text建具高s2.Text = "") Then
                        MessageBox.Show("壁２の有開口壁ですが、" + Chr(13) + "開口部の寸法が、入力されていません。" + Chr(13) + Chr(13) + "中止します。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
                        Exit Sub
                    End If
                    ' The same pairing rule applies here, so two opening walls at one position
                    ' must show identical height text.
                    If WorkStyle = 6 And WWorkLineK >= 0 Then
                        If (Radio壁仕様1.Checked = True Or Radio壁仕様2.Checked = True) And (Radio壁仕様1s.Checked = True Or Radio壁仕様2s.Checked = True) Then
                        ElseIf Radio壁仕様3.Checked = True And Radio壁仕様3s.Checked = True Then
                            If Text腰壁高.Text <> Text腰壁高s.Text Or Text建具高.Text <> Text建具高s.Text Then
                                MessageBox.Show("同じ壁の位置で、同じ有開口壁ですが、" + Chr(13) + "開口部の数値が違っています。" + Chr(13) + "整理が必要です。" + Chr(13), "注意　壁３・壁１", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                                Exit Sub
                            End If
                        Else
                            MessageBox.Show("同じ壁の位置で、" + Chr(13) + "耐力壁または準耐力壁と有開口壁は、混在できません。" + Chr(13) + "整理が必要です。" + Chr(13), "注意　壁３・壁１", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                            Exit Sub
                        End If
                    End If
                    If WorkStyle = 6 And WWorkLineK2 >= 0 Then
                        If (Radio壁仕様1.Checked = True Or Radio壁仕様2.Checked = True) And (Radio壁仕様1s2.Checked = True Or Radio壁仕様2s2.Checked = True) Then
                        ElseIf Radio壁仕様3.Checked = True And Radio壁仕様3s2.Checked = True Then
                            If Text腰壁高.Text <> Text腰壁高s2.Text Or Text建具高.Text <> Text建具高s2.Text Then
                                MessageBox.Show("同じ壁の位置で、同じ有開口壁ですが、" + Chr(13) + "開口部の数値が違っています。" + Chr(13) + "整理が必要です。" + Chr(13), "注意　壁３・壁２", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                                Exit Sub
                            End If
                        Else
                            MessageBox.Show("同じ壁の位置で、" + Chr(13) + "耐力壁または準耐力壁と有開口壁は、混在できません。" + Chr(13) + "整理が必要です。" + Chr(13), "注意　壁３・壁２", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                            Exit Sub
                        End If
                    End If
                    flg = 0
                    ' Marked rows of Kabe3Data are updated with the same coordinate, ID and kind
                    ' rules as the other wall tables.
                    For i = 0 To Kabe3Count - 1
                        If Kabe3Data(i, 19) = 5 Then
                            If WorkStyle = 6 Then
                                Kabe3Data(i, 1) = Val(Text壁端部1X.Text) + Val(Text壁オフX.Text)
                                Kabe3Data(i, 2) = Val(Text壁端部1Y.Text) + Val(Text壁オフY.Text)
                                Kabe3Data(i, 3) = Val(Text壁端部1Z.Text)
                                Kabe3Data(i, 4) = Val(Text壁端部2X.Text) + Val(Text壁オフX.Text)
                                Kabe3Data(i, 5) = Val(Text壁端部2Y.Text) + Val(Text壁オフY.Text)
                                Kabe3Data(i, 6) = Val(Text壁端部2Z.Text)
                                flg = 1
                            ElseIf WorkStyle = 112 Then
                                Kabe3Data(i, 1) = Val(Kabe3Data(i, 1)) + Val(Text壁オフX.Text)
                                Kabe3Data(i, 2) = Val(Kabe3Data(i, 2)) + Val(Text壁オフY.Text)
                                Kabe3Data(i, 4) = Val(Kabe3Data(i, 4)) + Val(Text壁オフX.Text)
                                Kabe3Data(i, 5) = Val(Kabe3Data(i, 5)) + Val(Text壁オフY.Text)
                            End If
                            ' Column 7 takes the main wall parameter ID for every marked row, even
                            ' in offset-only mode.
                            Kabe3Data(i, 7) = Combo壁パラＩＤ.Text
                            If Check構面パラメータOffSetのみ変更.Checked = False Then
                                Kabe3Data(i, 8) = 0
                                Kabe3Data(i, 9) = 0
                                Kabe3Data(i, 10) = 0
                                Kabe3Data(i, 11) = 0
                                Kabe3Data(i, 12) = 0
                                Kabe3Data(i, 13) = 0
                                If Radio壁仕様1.Checked = True Then
                                    Kabe3Data(i, 14) = 0
                                ElseIf Radio壁仕様2.Checked = True Then
                                    Kabe3Data(i, 14) = 1
                                ElseIf Radio壁仕様3.Checked = True Then
                                    Kabe3Data(i, 8) = Text腰壁高.Text
                                    Kabe3Data(i, 9) = Text建具高.Text
                                    Kabe3Data(i, 10) = Text枠断面幅.Text
                                    Kabe3Data(i, 11) = Text枠断面高.Text
                                    Kabe3Data(i, 12) = Combo窓上下端材パラＩＤ.Text
                                    Kabe3Data(i, 13) = Combo窓上下端材両端接合パラＩＤ.Text
                                    If Val(Kabe3Data(i, 8)) = 0 Then
                                        Kabe3Data(i, 14) = 2
                                    ElseIf Val(Kabe3Data(i, 9)) > 1200 Then
                                        Kabe3Data(i, 14) = 3
                                    ElseIf Val(Kabe3Data(i, 9)) > 800 Then
                                        Kabe3Data(i, 14) = 4
                                    Else
                                        Kabe3Data(i, 14) = 5
                                    End If

                                End If
                            End If
                        End If
                        If flg = 1 Then Exit For
                    Next i

                    ' WWorkLineK indexes Kabe1Data here, and the write only happens after Yes is
                    ' chosen.
                    If WorkStyle = 6 And WWorkLineK >= 0 Then
                        If MessageBox.Show("壁３と同じ位置の壁１仕様の内、次の内容を保存します。" + Chr(13) + "・耐力壁、準耐力壁、有開口壁" + Chr(13) + "・有開口壁の場合、建具高、腰壁高、開口部上下材仕様" + Chr(13) + Chr(13) + "よろしいですか？", "確認　壁３・壁１", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then
                            Kabe1Data(WWorkLineK, 7) = Combo壁パラＩＤs.Text
                            Kabe1Data(WWorkLineK, 8) = 0
                            Kabe1Data(WWorkLineK, 9) = 0
                            Kabe1Data(WWorkLineK, 10) = 0
                            Kabe1Data(WWorkLineK, 11) = 0
                            Kabe1Data(WWorkLineK, 12) = 0
                            Kabe1Data(WWorkLineK, 13) = 0
                            If Radio壁仕様1s.Checked = True Then
                                Kabe1Data(WWorkLineK, 14) = 0
                            ElseIf Radio壁仕様2s.Checked = True Then
                                Kabe1Data(WWorkLineK, 14) = 1
                            ElseIf Radio壁仕様3s.Checked = True Then
                                Kabe1Data(WWorkLineK, 8) = Text腰壁高s.Text
                                Kabe1Data(WWorkLineK, 9) = Text建具高s.Text
                                Kabe1Data(WWorkLineK, 10) = Text枠断面幅.Text
                                Kabe1Data(WWorkLineK, 11) = Text枠断面高.Text
                                Kabe1Data(WWorkLineK, 12) = Combo窓上下端材パラＩＤ.Text
                                Kabe1Data(WWorkLineK, 13) = Combo窓上下端材両端接合パラＩＤ.Text
                                If Val(Kabe1Data(WWorkLineK, 8)) = 0 Then
                                    Kabe1Data(WWorkLineK, 14) = 2
                                ElseIf Val(Kabe1Data(WWorkLineK, 9)) > 1200 Then
                                    Kabe1Data(WWorkLineK, 14) = 3
                                ElseIf Val(Kabe1Data(WWorkLineK, 9)) > 800 Then
                                    Kabe1Data(WWorkLineK, 14) = 4
                                Else
                                    Kabe1Data(WWorkLineK, 14) = 5
                                End If
                            End If
                        End If
                    End If
                    ' Here WWorkLineK2 indexes Kabe2Data, not Kabe3Data as in the other two wall
                    ' branches.
                    If WorkStyle = 6 And WWorkLineK2 >= 0 Then
                        If MessageBox.Show("壁３と同じ位置の壁２仕様の内、次の内容を保存します。" + Chr(13) + "・耐力壁、準耐力壁、有開口壁" + Chr(13) + "・有開口壁の場合、建具高、腰壁高、開口部上下材仕様" + Chr(13) + Chr(13) + "よろしいですか？", "確認　壁３・壁２", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then
                            Kabe2Data(WWorkLineK2, 7) = Combo壁パラＩＤs2.Text
                            Kabe2Data(WWorkLineK2, 8) = 0
                            Kabe2Data(WWorkLineK2, 9) = 0
                            Kabe2Data(WWorkLineK2, 10) = 0
                            Kabe2Data(WWorkLineK2, 11) = 0
                            Kabe2Data(WWorkLineK2, 12) = 0
                            Kabe2Data(WWorkLineK2, 13) = 0
                            If Radio壁仕様1s2.Checked = True Then
                                Kabe2Data(WWorkLineK2, 14) = 0
                            ElseIf Radio壁仕様2s2.Checked = True Then
                                Kabe2Data(WWorkLineK2, 14) = 1
                            ElseIf Radio壁仕様3s2.Checked = True Then
                                Kabe2Data(WWorkLineK2, 8) = Text腰壁高s2.Text
                                Kabe2Data(WWorkLineK2, 9) = Text建具高s2.Text
                                ' Only the heights come from the second sub panel; the frame sizes
                                ' and end-member IDs come from the main panel.
                                Kabe2Data(WWorkLineK2, 10) = Text枠断面幅.Text
                                Kabe2Data(WWorkLineK2, 11) = Text枠断面高.Text
                                Kabe2Data(WWorkLineK2, 12) = Combo窓上下端材パラＩＤ.Text
                                Kabe2Data(WWorkLineK2, 13) = Combo窓上下端材両端接合パラＩＤ.Text
                                If Val(Kabe2Data(WWorkLineK2, 8)) = 0 Then
                                    Kabe2Data(WWorkLineK2, 14) = 2
                                ElseIf Val(Kabe2Data(WWorkLineK2, 9)) > 1200 Then
                                    Kabe2Data(WWorkLineK2, 14) = 3
                                ElseIf Val(Kabe2Data(WWorkLineK2, 9)) > 800 Then
                                    Kabe2Data(WWorkLineK2, 14) = 4
                                Else
                                    Kabe2Data(WWorkLineK2, 14) = 5
                                End If
                            End If
                        End If
                    End If
                ElseIf WorkSentakuSyile = 0 Then

                    flg = 0
                    ' The Yuka branch skips any validation. It writes coordinates and the spec,
                    ' then the slope flag, for each marked row.
                    For i = 0 To YukaCount - 1
                        If YukaData(i, 19) = 5 Then
                            If WorkStyle = 6 Then
                                YukaData(i, 1) = Val(Text床端部1X.Text) + Val(Text床オフX.Text)
                                YukaData(i, 2) = Val(Text床端部1Y.Text) + Val(Text床オフY.Text)
                                YukaData(i, 3) = Val(Text床端部1Z.Text)
                                YukaData(i, 4) = Val(Text床端部2X.Text) + Val(Text床オフX.Text)
                                YukaData(i, 5) = Val(Text床端部2Y.Text) + Val(Text床オフY.Text)
                                YukaData(i, 6) = Val(Text床端部2Z.Text)
                                flg = 1
                            ElseIf WorkStyle = 112 Then
                                YukaData(i, 1) = Val(YukaData(i, 1)) + Val(Text床オフX.Text)
                                YukaData(i, 2) = Val(YukaData(i, 2)) + Val(Text床オフY.Text)
                                YukaData(i, 4) = Val(YukaData(i, 4)) + Val(Text床オフX.Text)
                                YukaData(i, 5) = Val(YukaData(i, 5)) + Val(Text床オフY.Text)
                            End If
                            ' This needs an item to be selected in Combo床仕様, because SelectedItem
                            ' is Nothing when none is selected. The stored value is the item's
                            ' ToString, not the combo text.
                            YukaData(i, 7) = Combo床仕様.SelectedItem.ToString
                            ' Same slope coding as the OukaZai branch: "True" or an empty string
                            ' in column 17, plus an arrow in column 18 that is left unchanged when
                            ' no direction radio is checked.
                            If Check傾斜構面.Checked = True Then
                                YukaData(i, 17) = "True"
                                If Radio傾斜構面X1.Checked = True Then YukaData(i, 18) = "←"
                                If Radio傾斜構面X2.Checked = True Then YukaData(i, 18) = "→"
                                If Radio傾斜構面Y1.Checked = True Then YukaData(i, 18) = "↓"
                                If Radio傾斜構面Y2.Checked = True Then YukaData(i, 18) = "↑"
                            Else
                                YukaData(i, 17) = ""
                                YukaData(i, 18) = ""
                            End If

                        End If
                        If flg = 1 Then Exit For
                    Next i

                ElseIf WorkSentakuSyile = 13 Then

                    flg = 0
                    ' Yuka2Data is handled exactly like YukaData, reading the same Text床… fields
                    ' and the same slope controls.
                    For i = 0 To Yuka2Count - 1
                        If Yuka2Data(i, 19) = 5 Then
                            If WorkStyle = 6 Then
                                Yuka2Data(i, 1) = Val(Text床端部1X.Text) + Val(Text床オフX.Text)
                                Yuka2Data(i, 2) = Val(Text床端部1Y.Text) + Val(Text床オフY.Text)
                                Yuka2Data(i, 3) = Val(Text床端部1Z.Text)
                                Yuka2Data(i, 4) = Val(Text床端部2X.Text) + Val(Text床オフX.Text)
                                Yuka2Data(i, 5) = Val(Text床端部2Y.Text) + Val(Text床オフY.Text)
                                Yuka2Data(i, 6) = Val(Text床端部2Z.Text)
                                flg = 1
                            ElseIf WorkStyle = 112 Then
                                Yuka2Data(i, 1) = Val(Yuka2Data(i, 1)) + Val(Text床オフX.Text)
                                Yuka2Data(i, 2) = Val(Yuka2Data(i, 2)) + Val(Text床オフY.Text)
                                Yuka2Data(i, 4) = Val(Yuka2Data(i, 4)) + Val(Text床オフX.Text)
                                Yuka2Data(i, 5) = Val(Yuka2Data(i, 5)) + Val(Text床オフY.Text)
                            End If
                            ' Requires a selected item in Combo床仕様, as in the Yuka branch.
                            Yuka2Data(i, 7) = Combo床仕様.SelectedItem.ToString
                            If Check傾斜構面.Checked = True Then
                                Yuka2Data(i, 17) = "True"
                                If Radio傾斜構面X1.Checked = True Then Yuka2Data(i, 18) = "←"
                                If Radio傾斜構面X2.Checked = True Then Yuka2Data(i, 18) = "→"
                                If Radio傾斜構面Y1.Checked = True Then Yuka2Data(i, 18) = "↓"
                                If Radio傾斜構面Y2.Checked = True Then Yuka2Data(i, 18) = "↑"
                            Else
                                Yuka2Data(i, 17) = ""
                                Yuka2Data(i, 18) = ""
                            End If
                        End If
                        If flg = 1 Then Exit For
                    Next i

                ElseIf WorkSentakuSyile = 10 Then
                    flg = 0
                    ' The Sujikai branch reads the Text筋… fields; WorkStyle 6 also sets column 8.
                    For i = 0 To SujikaiCount - 1
                        If SujikaiData(i, 19) = 5 Then
                            If WorkStyle = 6 Then
                                SujikaiData(i, 1) = Val(Text筋端部1X.Text) + Val(Text筋オフX.Text)
                                SujikaiData(i, 2) = Val(Text筋端部1Y.Text) + Val(Text筋オフY.Text)
                                SujikaiData(i, 3) = Val(Text筋端部1Z.Text)
                                SujikaiData(i, 4) = Val(Text筋端部2X.Text) + Val(Text筋オフX.Text)
                                SujikaiData(i, 5) = Val(Text筋端部2Y.Text) + Val(Text筋オフY.Text)
                                SujikaiData(i, 6) = Val(Text筋端部2Z.Text)
                                ' Column 8 becomes 1, 2 or 3 from the three radios, and only under
                                ' WorkStyle 6; if none of them is checked it keeps its value.
                                If Radio筋かい選択1.Checked = True Then
                                    SujikaiData(i, 8) = 1
                                ElseIf Radio筋かい選択2.Checked = True Then
                                    SujikaiData(i, 8) = 2
                                ElseIf Radio筋かい選択3.Checked = True Then
                                    SujikaiData(i, 8) = 3
                                End If
                                flg = 1
                            ElseIf WorkStyle = 112 Then
                                SujikaiData(i, 1) = Val(SujikaiData(i, 1)) + Val(Text筋オフX.Text)
                                SujikaiData(i, 2) = Val(SujikaiData(i, 2)) + Val(Text筋オフY.Text)
                                SujikaiData(i, 4) = Val(SujikaiData(i, 4)) + Val(Text筋オフX.Text)
                                SujikaiData(i, 5) = Val(SujikaiData(i, 5)) + Val(Text筋オフY.Text)
                            End If
                            ' Column 7 takes the parameter ID for every marked row, including rows
                            ' shifted under WorkStyle 112.
                            SujikaiData(i, 7) = Combo筋かいパラＩＤ.Text
                        End If
                        If flg = 1 Then Exit For
                    Next i
                ElseIf WorkSentakuSyile = 15 Then
                    flg = 0
                    ' SeisinData reuses the Sujikai entry fields and parameter combo but has no
                    ' column 8 choice.
                    For i = 0 To SeisinCount - 1
                        If SeisinData(i, 19) = 5 Then
                            If WorkStyle = 6 Then
                                SeisinData(i, 1) = Val(Text筋端部1X.Text) + Val(Text筋オフX.Text)
                                SeisinData(i, 2) = Val(Text筋端部1Y.Text) + Val(Text筋オフY.Text)
                                SeisinData(i, 3) = Val(Text筋端部1Z.Text)
                                SeisinData(i, 4) = Val(Text筋端部2X.Text) + Val(Text筋オフX.Text)
                                SeisinData(i, 5) = Val(Text筋端部2Y.Text) + Val(Text筋オフY.Text)
                                SeisinData(i, 6) = Val(Text筋端部2Z.Text)
                                flg = 1
                            ElseIf WorkStyle = 112 Then
                                SeisinData(i, 1) = Val(SeisinData(i, 1)) + Val(Text筋オフX.Text)
                                SeisinData(i, 2) = Val(SeisinData(i, 2)) + Val(Text筋オフY.Text)
                                SeisinData(i, 4) = Val(SeisinData(i, 4)) + Val(Text筋オフX.Text)
                                SeisinData(i, 5) = Val(SeisinData(i, 5)) + Val(Text筋オフY.Text)
                            End If
                            ' The same parameter ID source as the Sujikai branch, written for
                            ' every marked row.
                            SeisinData(i, 7) = Combo筋かいパラＩＤ.Text
                        End If
                        If flg = 1 Then Exit For
                    Next i
                End If
                ' The redraw runs for every apply that got past the checks, including when no row
                ' was marked or when WorkSentakuSyile matched none of the branches.
                maincad.GamenSaihyoji()
                ' Under WorkStyle 112 the form closes after one apply; under 6 it stays open for
                ' further edits.
                If WorkStyle = 112 Then Me.Close()
            ' The Tag 1 button closes the form without writing anything and without a redraw.
            Case 1
                Me.Close()
        End Select
    End Sub

End Class
