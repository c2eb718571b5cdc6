' Handlers on the main form compute the balcony floor area from drawn outlines, turn balcony and
' other adopted weights into per-storey building weights, and switch wall-opening input between a
' ratio and an area. The area handler reads outline segments from the shared MensekiData table and
' builds each outline in the shared TakakuX/TakakuY arrays. It writes the area into Textバル面積2,
' which the second balcony weight handler reads. The building-weight handler then reads the
' adopted-weight text boxes, including the balcony ones. Results pass between handlers only
' through form text boxes, so they depend on being clicked in that order.
Imports System.IO           'テキスト出力で必要

Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Sums the area of every outline group at level 2 and shows it in square units divided by one
    ''' million, rounded up to hundredths. If no matching row exists at all, it shows a message and
    ''' leaves the text box unchanged.
    ''' </summary>
    Private Sub Buttonバル床面積計算2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Buttonバル床面積計算2.Click

        'ローカル変数宣言
        Dim mycount As Integer  'バルコニー床を構成する面の数
        Dim kaisu As Integer 'カウント
        Dim AV As Double
        Dim MAX3 As Double
        Dim ccM As Integer
        Dim ccHAISUI As Integer
        Dim ccKOBETU As Integer
        Dim kk As Integer

        mycount = 0
        kaisu = 0
        AV = 0.0
        MAX3 = 0.0
        ccM = 0
        ccHAISUI = 0
        ccKOBETU = 0
        kk = 0

        ' Rows qualify when column 0 equals kk, column 7 equals 2 and column 8 equals the group
        ' number. Both passes below use these same three tests, so they must be changed together.
        kk = 2                  'レベル
        ccKOBETU = 1          'ccKKスタート値

        ' This pass only checks whether any group has at least one row; the GoTo leaves both loops
        ' on the first match.
        For ccKOBETU = 1 To KobetuMensekiCount

            For ccM = 0 To MensekiCount - 1
                If MensekiData(ccM, 0) = kk And _
                    MensekiData(ccM, 7) = 2 And _
                    MensekiData(ccM, 8) = ccKOBETU _
                Then
                    GoTo AA3
                End If
            Next
        Next

        'エラーメッセージ
        MessageBox.Show("２階のバルコニーラインは、入力されていません。", "情報", _
                        Windows.Forms.MessageBoxButtons.OK, MessageBoxIcon.Information)
        Exit Sub

AA3:

        ccKOBETU = 1                  'ccKKスタート値


        '***********   データを格納

        For ccKOBETU = 1 To KobetuMensekiCount


            '   初期化
            TakakuCount = 1       'TakakuCountのスタート値
            ' AV collects the doubled signed area of one group, so it is reset per group, while
            ' MAX3 keeps the running total across groups.
            AV = 0.0

            ' Rows are taken in table order. The first row supplies its start (columns 1, 2) and
            ' end (columns 4, 5); each later row adds only its end. The segments must therefore be
            ' stored head to tail, or the polygon will cross itself.
            For ccM = 0 To MensekiCount - 1

                If MensekiData(ccM, 0) = kk And _
                    MensekiData(ccM, 7) = 2 And _
                    MensekiData(ccM, 8) = ccKOBETU _
                Then
                    ' Example: three segments A→B, B→C, C→A give vertices A, B, C, A, and
                    ' TakakuCount ends at 5.
                    If TakakuCount = 1 Then
                        TakakuX(1) = MensekiData(ccM, 1)
                        TakakuY(1) = MensekiData(ccM, 2)
                        TakakuX(2) = MensekiData(ccM, 4)
                        TakakuY(2) = MensekiData(ccM, 5)
                        TakakuCount = 3
                    Else
                        TakakuX(TakakuCount) = MensekiData(ccM, 4)
                        TakakuY(TakakuCount) = MensekiData(ccM, 5)
                        TakakuCount = TakakuCount + 1
                    End If
                End If
            Next

            ' TakakuCount stays 1 when a group has no rows, so empty group numbers add nothing.
            If TakakuCount > 1 Then

                ' If the last vertex lies within SakuzuGosa of the first on both axes, the outline
                ' counts as closed. The duplicate closing vertex is snapped to the first and
                ' dropped from the count, leaving TakakuCount−1 distinct vertices.
                If (TakakuX(TakakuCount - 1) >= TakakuX(1) - SakuzuGosa And _
                    TakakuX(TakakuCount - 1) <= TakakuX(1) + SakuzuGosa) And _
                    (TakakuY(TakakuCount - 1) >= TakakuY(1) - SakuzuGosa And _
                     TakakuY(TakakuCount - 1) <= TakakuY(1) + SakuzuGosa) _
                    Then

                    TakakuX(TakakuCount - 1) = TakakuX(1)
                    TakakuY(TakakuCount - 1) = TakakuY(1)
                    TakakuCount = TakakuCount - 1
                Else

                    ' For an open chain, a copy of the first vertex is placed after the last
                    ' without raising TakakuCount. The loop below still closes the shape through
                    ' its wrap-around terms.
                    TakakuX(TakakuCount) = TakakuX(1)
                    TakakuY(TakakuCount) = TakakuY(1)
                End If

                '  面接計算
                For ccM = 1 To TakakuCount - 1


                    ' Shoelace form: each vertex's Y is multiplied by (next X − previous X). The
                    ' first vertex's predecessor is vertex TakakuCount−1 and the last vertex's
                    ' successor is vertex 1. Example: rectangle
                    ' (0,0),(3000,0),(3000,2000),(0,2000) gives 0 + 0 + (0−3000)·2000 +
                    ' (0−3000)·2000 = −12,000,000.
                    If ccM = 1 Then
                        AV = (TakakuX(ccM + 1) - TakakuX(TakakuCount - 1)) * TakakuY(ccM)
                    ElseIf ccM = TakakuCount - 1 Then
                        AV = AV + (TakakuX(1) - TakakuX(ccM - 1)) * TakakuY(ccM)
                    Else
                        AV = AV + (TakakuX(ccM + 1) - TakakuX(ccM - 1)) * TakakuY(ccM)

                    End If

                Next

                ' The absolute value makes clockwise and anticlockwise outlines count alike. Every
                ' group is added, so an outline inside another is added, not subtracted.
                MAX3 = MAX3 + Math.Abs(AV)
            End If

        Next

        ' Halving turns the doubled shoelace sum into an area; the 1000×1000 divisor scales it
        ' down by one million. The rectangle above gives 12,000,000 / 2,000,000 = 6.
        MAX3 = MAX3 / (2.0 * 1000.0 * 1000.0)

        ' Adding 0.9 before truncating rounds up unless the part below a hundredth is under 0.1 of
        ' it. For example, 6.123 gives 613.2, which truncates to 6.13, while 6.1205 gives 612.95,
        ' which truncates to 6.12.
        MAX3 = Fix(MAX3 * 100.0 + 0.9) / 100


        Textバル面積2.Text = Format(MAX3, "0.00")

    End Sub

    ''' <summary>
    ''' Weight = (floor load + live load) × area, from the three balcony text boxes of set 1.
    ''' </summary>
    Private Sub Buttonバル床重量計算1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Buttonバル床重量計算1.Click

        Dim R As Single
        R = 0.0

        ' Val reads only a leading number, so a blank or non-numeric box counts as 0 and yields
        ' weight 0 rather than an error.
        R = (Val(Textバル荷重1.Text) + Val(Textバル積載1.Text)) * Val(Textバル面積1.Text)
        ' Same round-up-to-hundredths rule as the area. For example, (1.2 + 1.8) × 6.13 = 18.39,
        ' and adding the 0.9 still truncates to 18.39.
        R = Fix(R * 100 + 0.9) / 100

        Textバル重量1.Text = Format(R, "0.00")
        ' The adopted weight is overwritten with the computed one, so any hand-entered adopted
        ' value is lost on each click.
        Textバル採用重量1.Text = Format(R, "0.00")
    End Sub

    ''' <summary>
    ''' Same as set 1, but the area comes from Textバル面積2, the box the area handler fills.
    ''' </summary>
    Private Sub Buttonバル床重量計算2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Buttonバル床重量計算2.Click

        Dim R As Single
        R = 0.0

        R = (Val(Textバル荷重2.Text) + Val(Textバル積載2.Text)) * Val(Textバル面積2.Text)
        R = Fix(R * 100 + 0.9) / 100

        Textバル重量2.Text = Format(R, "0.00")
        Textバル採用重量2.Text = Format(R, "0.00")
    End Sub

    ''' <summary>
    ''' Fills the R, 3rd, 2nd and 1st storey weight boxes from adopted weights. Each wall pair is
    ''' split in half between the levels above and below it. Text box suffix 1 is the top storey,
    ''' and higher suffixes go downward.
    ''' </summary>
    Private Sub Button詳細建物重量採用_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button詳細建物重量採用.Click

        Dim WW As Single
        WW = 0.0

        ' Once KankyoSettei(491) holds "100", the explanatory dialog is skipped.
        If KankyoSettei(491) <> "100" Then


            Select Case MessageBox.Show _
                   ("詳細建物重量の値に変更します。" & vbCr _
                    & "３階建てを例とします。その他は、これに準じます。" & vbCr _
                    & "" & vbCr _
                    & "Ｒ階重量＝Ｒ階屋根採用重量（小屋裏物置含む）" & vbCr _
                    & "　　　　　＋（３階外壁採用重量＋３階内壁採用重量）／２" & vbCr _
                    & "" & vbCr _
                    & "３階重量＝（３階外壁採用重量＋３階内壁採用重量）／２" & vbCr _
                    & "　　　　　＋３階床採用重量＋３階バルコニー採用重量" & vbCr _
                    & "　　　　　＋２階屋根採用重量（小屋裏物置含む）" & vbCr _
                    & "　　　　　＋（２階外壁採用重量＋２階内壁採用重量）／２" & vbCr _
                    & "" & vbCr _
                    & "２階重量＝（２階外壁採用重量＋２階内壁採用重量）／２" & vbCr _
                    & "　　　　　＋２階床採用重量＋２階バルコニー採用重量" & vbCr _
                    & "　　　　　＋１階屋根採用重量（小屋裏物置含む）" & vbCr _
                    & "　　　　　＋（１階外壁採用重量＋１階内壁採用重量）／２" & vbCr _
                    & "" & vbCr _
                    & "１階重量＝（１階外壁採用重量＋１階内壁採用重量）／２" & vbCr _
                    & "　　　　　＋１階床採用重量" & vbCr _
                    & "" & vbCr _
                    & "よろしいですか？" & vbCr _
                    & "" & vbCr _
                    & "今後表示しない場合は、「キャンセル」" & vbCr _
            & "" & vbCr _
            & "「ヘルプ」「詳細建物重量から各階重量」でも、確認できます。", "情報", _
                      Windows.Forms.MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question, _
                      System.Windows.Forms.MessageBoxDefaultButton.Button1)

                Case Windows.Forms.DialogResult.Yes

                Case Windows.Forms.DialogResult.No
                    Exit Sub
                Case Else
                    ' Cancel, or closing the dialog, stores "100" so the dialog is not shown
                    ' again, and still writes nothing this time.
                    KankyoSettei(491) = "100"
                    Exit Sub

            End Select

        End If

        ' Kaidate 0, 1 and 2 fill two, three and four storey boxes. Any other value leaves all of
        ' them unchanged.
        If Kaidate = 0 Then

            ' Only roof 1 and the wall and floor weights are checked. Balcony weights and the
            ' roofs of lower suffixes may be 0 without a prompt.
            If Val(Text屋根採用重量1.Text) = 0 _
                Or Val(Text外壁採用重量1.Text) = 0 _
                Or Val(Text内壁採用重量1.Text) = 0 _
                Or Val(Text床採用重量1.Text) = 0 _
            Then
                ' Yes aborts; No carries on and uses the zero values in the sums.
                If MessageBox.Show _
                   ("屋根・外壁・内壁・床の採用重量が計算されていません。" & vbCr _
                    & "" & vbCr _
                    & "書込を中止しますか？", "確認", _
                      Windows.Forms.MessageBoxButtons.YesNo, MessageBoxIcon.Question, _
                      System.Windows.Forms.MessageBoxDefaultButton.Button1) _
                  = Windows.Forms.DialogResult.Yes Then Exit Sub

            End If

            WW = Val(Text屋根採用重量1.Text) _
            + (Val(Text外壁採用重量1.Text) + Val(Text内壁採用重量1.Text)) / 2.0
            ' This rounds up to one decimal with the same 0.9 offset. For example, 12.34 gives
            ' 124.3, which truncates to 12.4.
            WW = Fix(WW * 10 + 0.9) / 10
            TextＲ階建物重量.Text = Format(WW, "0.0")

            ' Storey boxes that do not exist for this storey count are cleared, so values from an
            ' earlier, taller run do not remain.
            Text３階建物重量.Text = ""
            Text２階建物重量.Text = ""

            WW = (Val(Text外壁採用重量1.Text) + Val(Text内壁採用重量1.Text)) / 2.0 _
            + Val(Text床採用重量1.Text)
            WW = Fix(WW * 10 + 0.9) / 10
            Text１階建物重量.Text = Format(WW, "0.0")


        ElseIf Kaidate = 1 Then

            If Val(Text屋根採用重量1.Text) = 0 _
                Or Val(Text外壁採用重量1.Text) = 0 _
                Or Val(Text内壁採用重量1.Text) = 0 _
                Or Val(Text床採用重量1.Text) = 0 _
                Or Val(Text外壁採用重量2.Text) = 0 _
                Or Val(Text内壁採用重量2.Text) = 0 _
                Or Val(Text床採用重量2.Text) = 0 _
            Then
                If MessageBox.Show _
                   ("屋根・外壁・内壁・床の採用重量が計算されていません。" & vbCr _
                    & "" & vbCr _
                    & "書込を中止しますか？", "確認", _
                      Windows.Forms.MessageBoxButtons.YesNo, MessageBoxIcon.Question, _
                      System.Windows.Forms.MessageBoxDefaultButton.Button1) _
                  = Windows.Forms.DialogResult.Yes Then Exit Sub

            End If

            WW = Val(Text屋根採用重量1.Text) _
            + (Val(Text外壁採用重量1.Text) + Val(Text内壁採用重量1.Text)) / 2.0
            WW = Fix(WW * 10 + 0.9) / 10
            TextＲ階建物重量.Text = Format(WW, "0.0")

            Text３階建物重量.Text = ""

            ' The 2nd storey gets half of the top storey's walls, the top storey's floor and
            ' balcony, the lower roof, and half of the lower walls.
            WW = (Val(Text外壁採用重量1.Text) + Val(Text内壁採用重量1.Text)) / 2.0 _
            + Val(Text床採用重量1.Text) + Val(Textバル採用重量1.Text) _
            + Val(Text屋根採用重量2.Text) _
            + (Val(Text外壁採用重量2.Text) + Val(Text内壁採用重量2.Text)) / 2.0
            WW = Fix(WW * 10 + 0.9) / 10
            Text２階建物重量.Text = Format(WW, "0.0")

            WW = (Val(Text外壁採用重量2.Text) + Val(Text内壁採用重量2.Text)) / 2.0 _
            + Val(Text床採用重量2.Text)
            WW = Fix(WW * 10 + 0.9) / 10
            Text１階建物重量.Text = Format(WW, "0.0")


        ElseIf Kaidate = 2 Then

            If Val(Text屋根採用重量1.Text) = 0 _
                Or Val(Text外壁採用重量1.Text) = 0 _
                Or Val(Text内壁採用重量1.Text) = 0 _
                Or Val(Text床採用重量1.Text) = 0 _
                Or Val(Text外壁採用重量2.Text) = 0 _
                Or Val(Text内壁採用重量2.Text) = 0 _
                Or Val(Text床採用重量2.Text) = 0 _
                Or Val(Text外壁採用重量3.Text) = 0 _
                Or Val(Text内壁採用重量3.Text) = 0 _
                Or Val(Text床採用重量3.Text) = 0 _
            Then
                If MessageBox.Show _
                   ("屋根・外壁・内壁・床の採用重量が計算されていません。" & vbCr _
                    & "" & vbCr _
                    & "書込を中止しますか？", "確認", _
                      Windows.Forms.MessageBoxButtons.YesNo, MessageBoxIcon.Question, _
                      System.Windows.Forms.MessageBoxDefaultButton.Button1) _
                  = Windows.Forms.DialogResult.Yes Then Exit Sub

            End If

            WW = Val(Text屋根採用重量1.Text) _
            + (Val(Text外壁採用重量1.Text) + Val(Text内壁採用重量1.Text)) / 2.0
            WW = Fix(WW * 10 + 0.9) / 10
            TextＲ階建物重量.Text = Format(WW, "0.0")

            ' In the three-storey case the same pattern moves down one level: each middle storey
            ' takes the balcony and floor of the suffix above its own lower walls.
            WW = (Val(Text外壁採用重量1.Text) + Val(Text内壁採用重量1.Text)) / 2.0 _
            + Val(Text床採用重量1.Text) + Val(Textバル採用重量1.Text) _
            + Val(Text屋根採用重量2.Text) _
            + (Val(Text外壁採用重量2.Text) + Val(Text内壁採用重量2.Text)) / 2.0
            WW = Fix(WW * 10 + 0.9) / 10
            Text３階建物重量.Text = Format(WW, "0.0")

            WW = (Val(Text外壁採用重量2.Text) + Val(Text内壁採用重量2.Text)) / 2.0 _
            + Val(Text床採用重量2.Text) + Val(Textバル採用重量2.Text) _
            + Val(Text屋根採用重量3.Text) _
            + (Val(Text外壁採用重量3.Text) + Val(Text内壁採用重量3.Text)) / 2.0
            WW = Fix(WW * 10 + 0.9) / 10
            Text２階建物重量.Text = Format(WW, "0.0")

            WW = (Val(Text外壁採用重量3.Text) + Val(Text内壁採用重量3.Text)) / 2.0 _
            + Val(Text床採用重量3.Text)
            WW = Fix(WW * 10 + 0.9) / 10
            Text１階建物重量.Text = Format(WW, "0.0")

        End If

    End Sub

    ''' <summary>
    ''' When the box is checked, the ratio field is enabled and the area field and its calculate
    ''' button are disabled. Unchecking reverses all three, so only one input mode is editable per
    ''' wall.
    ''' </summary>
    Private Sub Check外壁開口面積率1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Check外壁開口面積率1.CheckedChanged
        If Check外壁開口面積率1.Checked = True Then

            Text外壁開口率1.Enabled = True
            Text外壁開口面積1.Enabled = False
            Button外壁開口計算1.Enabled = False

        Else
            Text外壁開口率1.Enabled = False
            Text外壁開口面積1.Enabled = True
            Button外壁開口計算1.Enabled = True
        End If

    End Sub

    Private Sub Check外壁開口面積率2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Check外壁開口面積率2.CheckedChanged
        If Check外壁開口面積率2.Checked = True Then

            Text外壁開口率2.Enabled = True
            Text外壁開口面積2.Enabled = False
            Button外壁開口計算2.Enabled = False

        Else
            Text外壁開口率2.Enabled = False
            Text外壁開口面積2.Enabled = True
            Button外壁開口計算2.Enabled = True
        End If

    End Sub

    Private Sub Check外壁開口面積率3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Check外壁開口面積率3.CheckedChanged
        If Check外壁開口面積率3.Checked = True Then

            Text外壁開口率3.Enabled = True
            Text外壁開口面積3.Enabled = False
            Button外壁開口計算3.Enabled = False

        Else
            Text外壁開口率3.Enabled = False
            Text外壁開口面積3.Enabled = True
            Button外壁開口計算3.Enabled = True
        End If

    End Sub

    ''' <summary>
    ''' Inner-wall counterpart of the outer-wall toggles above, with the same enable/disable pairing
    ''' for each suffix.
    ''' </summary>
    Private Sub Check内壁開口面積率1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Check内壁開口面積率1.CheckedChanged
        If Check内壁開口面積率1.Checked = True Then

            Text内壁開口率1.Enabled = True
            Text内壁開口面積1.Enabled = False
            Button内壁開口計算1.Enabled = False

        Else
            Text内壁開口率1.Enabled = False
            Text内壁開口面積1.Enabled = True
            Button内壁開口計算1.Enabled = True
        End If

    End Sub

    Private Sub Check内壁開口面積率2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Check内壁開口面積率2.CheckedChanged
        If Check内壁開口面積率2.Checked = True Then

            Text内壁開口率2.Enabled = True
            Text内壁開口面積2.Enabled = False
            Button内壁開口計算2.Enabled = False

        Else
            Text内壁開口率2.Enabled = False
            Text内壁開口面積2.Enabled = True
            Button内壁開口計算2.Enabled = True
        End If

    End Sub

    Private Sub Check内壁開口面積率3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Check内壁開口面積率3.CheckedChanged
        If Check内壁開口面積率3.Checked = True Then

            Text内壁開口率3.Enabled = True
            Text内壁開口面積3.Enabled = False
            Button内壁開口計算3.Enabled = False

        Else
            Text内壁開口率3.Enabled = False
            Text内壁開口面積3.Enabled = True
            Button内壁開口計算3.Enabled = True
        End If

    End Sub

End Class
