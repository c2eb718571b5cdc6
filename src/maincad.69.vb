' Event handlers for the main form's load-conditions panel. A brace combo updates a hint label.
' Two button pairs load and save default storey heights and per-area unit weights through the
' shared KankyoSettei and TaniJuryo arrays. A calculation turns those unit weights and the floor
' areas into rounded per-storey building weights. The WallStat export menu runs a gated sequence:
' PTypeChk checks around Pswkakunin1 and Pswkakunin, a reference-point check, wall, floor, beam
' and column checks, and an optional cancel prompt before 名前保存操作2, and each stage can end the
' export early.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Partial Public Class maincad
    Inherits System.Windows.Forms.Form


    Private Sub Combo筋かいパラＩＤ_SelectedIndexChanged(sender As Object, e As System.EventArgs) _
    Handles Combo筋かいパラＩＤ.SelectedIndexChanged

        ' Only an exact match with the read-data option gives the short hint; any other selection
        ' adds the line about converting every brace to display members.
        If Combo筋かいパラＩＤ.Text = "読込DATAより作成" Then
            Label31.Text = "属性編集で、仕様の変更が可能です。"
        Else
            Label31.Text = "全ての筋かいを、表示部材に変換します。" & vbCr & "属性編集で、仕様の変更が可能です。"
        End If

        ' Focus leaves the combo and moves to the panel after each selection.
        Me.ActiveControl = Panel読込条件
    End Sub
    Private Sub Buttonデフォルト階高読込_Click(sender As Object, e As System.EventArgs) _
    Handles Buttonデフォルト階高読込.Click
        ' Slots 250 to 252 of KankyoSettei hold the first- to third-storey defaults, and the save
        ' handler writes the same slots, so the two handlers must use matching indices.
        Text１階高.Text = KankyoSettei(250)
        Text２階高.Text = KankyoSettei(251)
        Text３階高.Text = KankyoSettei(252)

    End Sub

    Private Sub Buttonデフォルト階高保存_Click(sender As Object, e As System.EventArgs) _
    Handles Buttonデフォルト階高保存.Click
        Dim Stimei As String
        Dim Ans As Integer

        Stimei = "保存します。" & Chr(13) & Chr(13) & "よろしいですか？"
        ' Button2 makes No the default, so pressing Enter keeps the stored defaults; the
        ' DialogResult compares equal to vbYes because both are 6.
        Ans = MessageBox.Show(Stimei, "確認", MessageBoxButtons.YesNo, _
           MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)

        If Ans = vbYes Then
            ' The text is stored as typed, with no numeric check.
            KankyoSettei(250) = Text１階高.Text
            KankyoSettei(251) = Text２階高.Text
            KankyoSettei(252) = Text３階高.Text
        End If
    End Sub

    Private Sub Buttonデフォルト重量読込_Click(sender As Object, e As System.EventArgs) _
    Handles Buttonデフォルト重量読込.Click
        ' Rows 0, 1 and 2 of TaniJuryo follow the light, heavy and very heavy radios, and columns
        ' 0 to 4 feed the roof, outer wall, inner wall, floor and live-load boxes; with no radio
        ' checked the boxes stay unchanged.
        If Radio軽い建物.Checked = True Then
            Text単位屋根.Text = Format(TaniJuryo(0, 0), "0.00")
            Text単位外壁.Text = Format(TaniJuryo(0, 1), "0.00")
            Text単位内壁.Text = Format(TaniJuryo(0, 2), "0.00")
            Text単位床.Text = Format(TaniJuryo(0, 3), "0.00")
            Text単位積載.Text = Format(TaniJuryo(0, 4), "0.00")
        ElseIf Radio重い建物.Checked = True Then
            Text単位屋根.Text = Format(TaniJuryo(1, 0), "0.00")
            Text単位外壁.Text = Format(TaniJuryo(1, 1), "0.00")
            Text単位内壁.Text = Format(TaniJuryo(1, 2), "0.00")
            Text単位床.Text = Format(TaniJuryo(1, 3), "0.00")
            Text単位積載.Text = Format(TaniJuryo(1, 4), "0.00")
        ElseIf Radio非常に重い建物.Checked = True Then
            Text単位屋根.Text = Format(TaniJuryo(2, 0), "0.00")
            Text単位外壁.Text = Format(TaniJuryo(2, 1), "0.00")
            Text単位内壁.Text = Format(TaniJuryo(2, 2), "0.00")
            Text単位床.Text = Format(TaniJuryo(2, 3), "0.00")
            Text単位積載.Text = Format(TaniJuryo(2, 4), "0.00")
        End If
    End Sub

    Private Sub Buttonデフォルト重量保存_Click(sender As Object, e As System.EventArgs) _
    Handles Buttonデフォルト重量保存.Click
        Dim Stimei As String
        Dim Ans As Integer

        Stimei = "保存します。" & Chr(13) & Chr(13) & "よろしいですか？"
        Ans = MessageBox.Show(Stimei, "確認", MessageBoxButtons.YesNo, _
           MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)

        If Ans = vbYes Then
            If Radio軽い建物.Checked = True Then
                ' Val reads a leading number and yields 0 for blank or non-numeric text, so
                ' "1.2kN" stores 1.2 and "" stores 0.
                TaniJuryo(0, 0) = Val(Text単位屋根.Text)
                TaniJuryo(0, 1) = Val(Text単位外壁.Text)
                TaniJuryo(0, 2) = Val(Text単位内壁.Text)
                TaniJuryo(0, 3) = Val(Text単位床.Text)
                TaniJuryo(0, 4) = Val(Text単位積載.Text)
            ElseIf Radio重い建物.Checked = True Then
                TaniJuryo(1, 0) = Val(Text単位屋根.Text)
                TaniJuryo(1, 1) = Val(Text単位外壁.Text)
                TaniJuryo(1, 2) = Val(Text単位内壁.Text)
                TaniJuryo(1, 3) = Val(Text単位床.Text)
                TaniJuryo(1, 4) = Val(Text単位積載.Text)
            ElseIf Radio非常に重い建物.Checked = True Then
                TaniJuryo(2, 0) = Val(Text単位屋根.Text)
                TaniJuryo(2, 1) = Val(Text単位外壁.Text)
                TaniJuryo(2, 2) = Val(Text単位内壁.Text)
                TaniJuryo(2, 3) = Val(Text単位床.Text)
                TaniJuryo(2, 4) = Val(Text単位積載.Text)
            End If
            ' All three rows are copied every time, not only the edited one, into slot 210 + 10 ×
            ' row + column, so TaniJuryo(2, 3) goes to slot 233.
            KankyoSettei(210) = TaniJuryo(0, 0)
            KankyoSettei(211) = TaniJuryo(0, 1)
            KankyoSettei(212) = TaniJuryo(0, 2)
            KankyoSettei(213) = TaniJuryo(0, 3)
            KankyoSettei(214) = TaniJuryo(0, 4)

            KankyoSettei(220) = TaniJuryo(1, 0)
            KankyoSettei(221) = TaniJuryo(1, 1)
            KankyoSettei(222) = TaniJuryo(1, 2)
            KankyoSettei(223) = TaniJuryo(1, 3)
            KankyoSettei(224) = TaniJuryo(1, 4)

            KankyoSettei(230) = TaniJuryo(2, 0)
            KankyoSettei(231) = TaniJuryo(2, 1)
            KankyoSettei(232) = TaniJuryo(2, 2)
            KankyoSettei(233) = TaniJuryo(2, 3)
            KankyoSettei(234) = TaniJuryo(2, 4)
        End If
    End Sub

    Private Sub Button建物重量計算_Click(sender As Object, e As System.EventArgs) _
    Handles Button建物重量計算.Click
        建物重量計算()

    End Sub

    ''' <summary>
    ''' Each storey's weight is unit weights times floor area, and each wall's weight is split half
    ''' to the level below and half to the level above; results are written as text and blanked when
    ''' a needed area is empty.
    ''' </summary>
    Private Sub 建物重量計算()
        Dim w As Single
        w = 0

        If Radio平家建.Checked = True Then
            If Not (Text１階床面積.Text = "") Then

                ' Fix(x * 10 + 0.5) / 10 rounds half up to one decimal for non-negative x; for
                ' example, 76.59 becomes 766.09, which gives 766 and then 76.6.
                w = (Fix((Val(Text単位床.Text) + Val(Text単位積載.Text) + Val(Text単位外壁.Text) / 2 + Val(Text単位内壁.Text) / 2) _
                                           * Val(Text１階床面積.Text) * 10 + 0.5)) / 10
                Text１階建物重量.Text = Format(w, "0.0")

                ' The roof level takes the roof weight plus the other halves of the walls over the
                ' same first-floor area.
                w = (Fix((Val(Text単位屋根.Text) + Val(Text単位外壁.Text) / 2 + Val(Text単位内壁.Text) / 2) _
                                           * Val(Text１階床面積.Text) * 10 + 0.5)) / 10
                TextＲ階建物重量.Text = Format(w, "0.0")
            Else
                Text１階建物重量.Text = ""
                TextＲ階建物重量.Text = ""
            End If
        ElseIf Radio２階建.Checked = True Then
            ' Only emptiness is checked, so a non-numeric area passes and Val turns it into 0,
            ' giving 0.0.
            If Not (Text１階床面積.Text = "") And Not (Text２階床面積.Text = "") Then
                w = (Fix(((Val(Text単位床.Text) + Val(Text単位積載.Text) + Val(Text単位外壁.Text) / 2 + Val(Text単位内壁.Text) / 2) _
                                          * Val(Text１階床面積.Text) * 10 + 0.5)) / 10)

                Text１階建物重量.Text = Format(w, "0.0")

                '１階の一般外壁と下弦を再度加算する
                w = (((Val(Text単位外壁.Text) / 2 + Val(Text単位内壁.Text) / 2)) _
                      * Val(Text１階床面積.Text))
                ' The second-floor level sums the upper half of the first-storey walls over the
                ' first-floor area and the second floor, live load and lower wall halves over the
                ' second-floor area.
                w = (w + (Val(Text単位床.Text) + Val(Text単位積載.Text) + Val(Text単位外壁.Text) / 2 + Val(Text単位内壁.Text) / 2) _
                                                * Val(Text２階床面積.Text))
                '②を一部肩代わり
                If Val(Text１階床面積.Text) - Val(Text２階床面積.Text) > 0 Then _
                w = (w + Val(Text単位屋根.Text) * (Val(Text１階床面積.Text) - Val(Text２階床面積.Text)))
                ' When the first floor is larger, the exposed roof area is added; for example,
                ' areas of 60 and 40 with a roof weight of 1.0 add 20.0 before the single rounding
                ' here.
                Text２階建物重量.Text = Format(Fix(w * 10 + 0.5) / 10, "0.0")

                ' The roof sits over the second-floor area only.
                w = (Fix(((Val(Text単位屋根.Text) + Val(Text単位外壁.Text) / 2 + Val(Text単位内壁.Text) / 2) _
                                          * Val(Text２階床面積.Text) * 10) + 0.5) / 10)

                TextＲ階建物重量.Text = Format(w, "0.0")
            Else
                Text１階建物重量.Text = ""
                Text２階建物重量.Text = ""
                TextＲ階建物重量.Text = ""
            End If
        ElseIf Radio３階建.Checked = True Then
            If Not (Text１階床面積.Text = "") And Not (Text２階床面積.Text = "") And Not (Text３階床面積.Text = "") Then
                ' The first level and the second-floor formula match the two-storey case.
                w = (Fix(((Val(Text単位床.Text) + Val(Text単位積載.Text) + Val(Text単位外壁.Text) / 2 + Val(Text単位内壁.Text) / 2) _
                                         * Val(Text１階床面積.Text) * 10) + 0.5) / 10)

                Text１階建物重量.Text = Format(w, "0.0")

                '１階の一般外壁と下弦を再度加算する
                w = (((Val(Text単位外壁.Text) / 2 + Val(Text単位内壁.Text) / 2)) _
                      * Val(Text１階床面積.Text))
                w = (w + (Val(Text単位床.Text) + Val(Text単位積載.Text) + Val(Text単位外壁.Text) / 2 + Val(Text単位内壁.Text) / 2) _
                                                                   * Val(Text２階床面積.Text))
                '②を一部肩代わり
                If Val(Text１階床面積.Text) - Val(Text２階床面積.Text) > 0 Then _
                w = (w + Val(Text単位屋根.Text) * (Val(Text１階床面積.Text) - Val(Text２階床面積.Text)))
                Text２階建物重量.Text = Format(Fix(w * 10 + 0.5) / 10, "0.0")

                '３階の一般外壁と下弦を再度加算する
                w = (((Val(Text単位外壁.Text) / 2 + Val(Text単位内壁.Text) / 2)) _
                      * Val(Text２階床面積.Text))
                ' The third level repeats the pattern one storey up: upper wall halves over the
                ' second-floor area, the third floor over its own area, and roof over any
                ' difference between the two areas.
                w = (w + (Val(Text単位床.Text) + Val(Text単位積載.Text) + _
                                           Val(Text単位外壁.Text) / 2 + Val(Text単位内壁.Text) / 2) _
                                           * Val(Text３階床面積.Text))
                '②を一部肩代わり
                If Val(Text２階床面積.Text) - Val(Text３階床面積.Text) > 0 Then _
                w = (w + Val(Text単位屋根.Text) * (Val(Text２階床面積.Text) - Val(Text３階床面積.Text)))
                Text３階建物重量.Text = Format(Fix(w * 10 + 0.5) / 10, "0.0")

                w = (Fix(((Val(Text単位屋根.Text) + Val(Text単位外壁.Text) / 2 + Val(Text単位内壁.Text) / 2) _
                                          * Val(Text３階床面積.Text) * 10) + 0.5) / 10)

                TextＲ階建物重量.Text = Format(w, "0.0")
            Else
                ' Every output is cleared so no stale weights remain when any area is missing.
                Text１階建物重量.Text = ""
                Text２階建物重量.Text = ""
                Text３階建物重量.Text = ""
                TextＲ階建物重量.Text = ""
            End If
        End If
    End Sub
    Private Sub WallStatデータ出力ToolStripMenu_Click(sender As Object, e As System.EventArgs) _
    Handles WallStatデータ出力ToolStripMenu.Click
        Dim Stimei As String


        ' PTypeChk equal to 1 shows a message that this edition cannot export and stops.
        If PTypeChk = 1 Then
            Stimei = "体験版なので、出力できません。"
            MessageBox.Show(Stimei, "確認", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

            Exit Sub
        End If

        If PTypeChk <> 1 Then
            Pswkakunin1()
        End If


        ' After Pswkakunin1, only a PTypeChk of 10 lets the export continue.
        If PTypeChk <> 10 Then
            Exit Sub
        End If

        ' A zero in KijuntenData(0) means no converted coordinate base point, per the message, and
        ' ends the export.
        If KijuntenData(0) = 0 Then
            Stimei = "変換後の座標基準点が、設定されていません。" & Chr(13) & Chr(13) & "終了します。"
            MessageBox.Show(Stimei, "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If


        Call 壁仕様有開口壁検討()

        ' The flag is read right after the open-wall check; when it is True the export stops
        ' without any further prompt here.
        If YuKaikoKabeChk = True Then Exit Sub


        Call 壁仕様重複検討()
        ' The reset comes after the duplicate-wall check and before the four member checks, so the
        ' later prompt reflects only those four.
        HenkanTyusiChk = False

        Call 床と横架材の検討()
        Call 壁と横架材柱の検討()
        Call 柱と横架材の検討()
        Call 通し柱と横架材の検討()


        If HenkanTyusiChk = True Then
            Dim Ans As Integer
            Stimei = "変換を中止しますか？"
            ' No is the default; answering Yes abandons the conversion, and No continues.
            Ans = MessageBox.Show(Stimei, "確認", MessageBoxButtons.YesNo, _
               MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)

            If Ans = vbYes Then Exit Sub
        End If

        ' The product check runs again through Pswkakunin, and again only a value of 10 reaches
        ' 名前保存操作2.
        If PTypeChk <> 1 Then
            Pswkakunin()
        End If


        If PTypeChk <> 10 Then
            Exit Sub
        End If


        名前保存操作2()
    End Sub

End Class
