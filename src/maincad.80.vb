' Event handlers on the maincad form fill and compute values shown in its text boxes. Each
' radio-button group copies a fixed triple of entries from the ChitairyokuKankyo array into three
' matching text boxes, formatted to two decimals; these handlers only read that array and write
' text. The three Button屋根単位重量計算 handlers read such boxes, which may also hold hand-typed values,
' together with factor boxes, combine them and round up to two decimals. The two Button屋根面積計算
' handlers gather chained segments from MensekiData into the TakakuX/TakakuY vertex arrays, one
' outline per TargetKaidate value, and sum the absolute shoelace areas. The vertex arrays and
' TakakuCount are overwritten on every area click, so earlier content does not carry over.
Option Strict Off
Option Explicit On
Imports Microsoft.VisualBasic.PowerPacks
Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    '-------------------------------------------------------------------------------
    Private Sub Radio外壁仕上1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Radio外壁仕上11.CheckedChanged, Radio外壁仕上10.CheckedChanged, _
        Radio外壁仕上13.CheckedChanged, Radio外壁仕上12.CheckedChanged

        ' The handler ignores sender and tests the Checked states in order, so the first checked
        ' radio among 11, 12 and 13 decides the values. If it runs again for the radio being
        ' cleared, it rewrites the same text.
        If Radio外壁仕上11.Checked = True Then

            ' For the radio ending in n (1 to 3), the boxes get indices 40 + 3(n−1) through 42 +
            ' 3(n−1): 40–42, then 43–45, then 46–48. The "0.00" format rounds for display only and
            ' leaves the array value as it is.
            Text外壁仕上重量11.Text = Format(ChitairyokuKankyo(40), "0.00")
            Text外壁仕上重量12.Text = Format(ChitairyokuKankyo(41), "0.00")
            Text外壁仕上重量13.Text = Format(ChitairyokuKankyo(42), "0.00")

        ElseIf Radio外壁仕上12.Checked = True Then

            Text外壁仕上重量11.Text = Format(ChitairyokuKankyo(43), "0.00")
            Text外壁仕上重量12.Text = Format(ChitairyokuKankyo(44), "0.00")
            Text外壁仕上重量13.Text = Format(ChitairyokuKankyo(45), "0.00")

        ElseIf Radio外壁仕上13.Checked = True Then

            Text外壁仕上重量11.Text = Format(ChitairyokuKankyo(46), "0.00")
            Text外壁仕上重量12.Text = Format(ChitairyokuKankyo(47), "0.00")
            Text外壁仕上重量13.Text = Format(ChitairyokuKankyo(48), "0.00")

        ElseIf Radio外壁仕上10.Checked = True Then
            ' Radio 10 leaves the three boxes untouched, so the values from the last chosen option
            ' or typed by hand stay in place.
            Exit Sub
        End If

    End Sub
    '-------------------------------------------------------------------------------
    Private Sub Radio外壁仕上2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Radio外壁仕上23.CheckedChanged, Radio外壁仕上22.CheckedChanged, _
        Radio外壁仕上21.CheckedChanged, Radio外壁仕上20.CheckedChanged

        ' This group reads the same indices 40–48 as the group above, so choosing the same option
        ' in both groups shows the same three numbers.
        If Radio外壁仕上21.Checked = True Then

            Text外壁仕上重量21.Text = Format(ChitairyokuKankyo(40), "0.00")
            Text外壁仕上重量22.Text = Format(ChitairyokuKankyo(41), "0.00")
            Text外壁仕上重量23.Text = Format(ChitairyokuKankyo(42), "0.00")

        ElseIf Radio外壁仕上22.Checked = True Then

            Text外壁仕上重量21.Text = Format(ChitairyokuKankyo(43), "0.00")
            Text外壁仕上重量22.Text = Format(ChitairyokuKankyo(44), "0.00")
            Text外壁仕上重量23.Text = Format(ChitairyokuKankyo(45), "0.00")

        ElseIf Radio外壁仕上23.Checked = True Then

            Text外壁仕上重量21.Text = Format(ChitairyokuKankyo(46), "0.00")
            Text外壁仕上重量22.Text = Format(ChitairyokuKankyo(47), "0.00")
            Text外壁仕上重量23.Text = Format(ChitairyokuKankyo(48), "0.00")

        ElseIf Radio外壁仕上20.Checked = True Then
            ' Same as radio 10 above: the boxes keep their current text.
            Exit Sub
        End If

    End Sub
    '-------------------------------------------------------------------------------
    Private Sub Radio外壁仕上3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Radio外壁仕上33.CheckedChanged, Radio外壁仕上32.CheckedChanged, _
        Radio外壁仕上31.CheckedChanged, Radio外壁仕上30.CheckedChanged

        ' Third group with the same 40–48 mapping, writing into the 3-suffixed boxes.
        If Radio外壁仕上31.Checked = True Then

            Text外壁仕上重量31.Text = Format(ChitairyokuKankyo(40), "0.00")
            Text外壁仕上重量32.Text = Format(ChitairyokuKankyo(41), "0.00")
            Text外壁仕上重量33.Text = Format(ChitairyokuKankyo(42), "0.00")

        ElseIf Radio外壁仕上32.Checked = True Then

            Text外壁仕上重量31.Text = Format(ChitairyokuKankyo(43), "0.00")
            Text外壁仕上重量32.Text = Format(ChitairyokuKankyo(44), "0.00")
            Text外壁仕上重量33.Text = Format(ChitairyokuKankyo(45), "0.00")

        ElseIf Radio外壁仕上33.Checked = True Then

            Text外壁仕上重量31.Text = Format(ChitairyokuKankyo(46), "0.00")
            Text外壁仕上重量32.Text = Format(ChitairyokuKankyo(47), "0.00")
            Text外壁仕上重量33.Text = Format(ChitairyokuKankyo(48), "0.00")

        ElseIf Radio外壁仕上30.Checked = True Then
            Exit Sub
        End If

    End Sub
    '-------------------------------------------------------------------------------
    Private Sub Radio内壁仕上1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Radio内壁仕上12.CheckedChanged, Radio内壁仕上11.CheckedChanged, _
        Radio内壁仕上10.CheckedChanged

        ' Only two value options here, using indices 50–52 and 53–55; radio 10 again leaves the
        ' boxes unchanged.
        If Radio内壁仕上11.Checked = True Then

            Text内壁仕上重量11.Text = Format(ChitairyokuKankyo(50), "0.00")
            Text内壁仕上重量12.Text = Format(ChitairyokuKankyo(51), "0.00")
            Text内壁仕上重量13.Text = Format(ChitairyokuKankyo(52), "0.00")

        ElseIf Radio内壁仕上12.Checked = True Then

            Text内壁仕上重量11.Text = Format(ChitairyokuKankyo(53), "0.00")
            Text内壁仕上重量12.Text = Format(ChitairyokuKankyo(54), "0.00")
            Text内壁仕上重量13.Text = Format(ChitairyokuKankyo(55), "0.00")

        ElseIf Radio内壁仕上10.Checked = True Then
            Exit Sub
        End If

    End Sub
    '-------------------------------------------------------------------------------
    Private Sub Radio内壁仕上2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Radio内壁仕上22.CheckedChanged, Radio内壁仕上21.CheckedChanged, _
        Radio内壁仕上20.CheckedChanged

        ' Same 50–55 mapping as the group above, writing into the 2-suffixed boxes.
        If Radio内壁仕上21.Checked = True Then

            Text内壁仕上重量21.Text = Format(ChitairyokuKankyo(50), "0.00")
            Text内壁仕上重量22.Text = Format(ChitairyokuKankyo(51), "0.00")
            Text内壁仕上重量23.Text = Format(ChitairyokuKankyo(52), "0.00")

        ElseIf Radio内壁仕上22.Checked = True Then

            Text内壁仕上重量21.Text = Format(ChitairyokuKankyo(53), "0.00")
            Text内壁仕上重量22.Text = Format(ChitairyokuKankyo(54), "0.00")
            Text内壁仕上重量23.Text = Format(ChitairyokuKankyo(55), "0.00")

        ElseIf Radio内壁仕上20.Checked = True Then
            Exit Sub
        End If

    End Sub
    '-------------------------------------------------------------------------------
    Private Sub Radio内壁仕上3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Radio内壁仕上32.CheckedChanged, Radio内壁仕上31.CheckedChanged, _
        Radio内壁仕上30.CheckedChanged

        ' Same 50–55 mapping, writing into the 3-suffixed boxes.
        If Radio内壁仕上31.Checked = True Then

            Text内壁仕上重量31.Text = Format(ChitairyokuKankyo(50), "0.00")
            Text内壁仕上重量32.Text = Format(ChitairyokuKankyo(51), "0.00")
            Text内壁仕上重量33.Text = Format(ChitairyokuKankyo(52), "0.00")

        ElseIf Radio内壁仕上32.Checked = True Then

            Text内壁仕上重量31.Text = Format(ChitairyokuKankyo(53), "0.00")
            Text内壁仕上重量32.Text = Format(ChitairyokuKankyo(54), "0.00")
            Text内壁仕上重量33.Text = Format(ChitairyokuKankyo(55), "0.00")

        ElseIf Radio内壁仕上30.Checked = True Then
            Exit Sub
        End If

    End Sub
    '-------------------------------------------------------------------------------
    Private Sub Radio床仕上1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Radio床仕上12.CheckedChanged, Radio床仕上11.CheckedChanged, _
        Radio床仕上10.CheckedChanged

        ' These groups follow the same pattern with indices 60–62 for option 1 and 63–65 for
        ' option 2.
        If Radio床仕上11.Checked = True Then

            Text床仕上重量11.Text = Format(ChitairyokuKankyo(60), "0.00")
            Text床仕上重量12.Text = Format(ChitairyokuKankyo(61), "0.00")
            Text床仕上重量13.Text = Format(ChitairyokuKankyo(62), "0.00")

        ElseIf Radio床仕上12.Checked = True Then

            Text床仕上重量11.Text = Format(ChitairyokuKankyo(63), "0.00")
            Text床仕上重量12.Text = Format(ChitairyokuKankyo(64), "0.00")
            Text床仕上重量13.Text = Format(ChitairyokuKankyo(65), "0.00")

        ElseIf Radio床仕上10.Checked = True Then
            Exit Sub
        End If

    End Sub
    '-------------------------------------------------------------------------------
    Private Sub Radio床仕上2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Radio床仕上22.CheckedChanged, Radio床仕上21.CheckedChanged, _
        Radio床仕上20.CheckedChanged

        ' Same 60–65 mapping, writing into the 2-suffixed boxes.
        If Radio床仕上21.Checked = True Then

            Text床仕上重量21.Text = Format(ChitairyokuKankyo(60), "0.00")
            Text床仕上重量22.Text = Format(ChitairyokuKankyo(61), "0.00")
            Text床仕上重量23.Text = Format(ChitairyokuKankyo(62), "0.00")

        ElseIf Radio床仕上22.Checked = True Then

            Text床仕上重量21.Text = Format(ChitairyokuKankyo(63), "0.00")
            Text床仕上重量22.Text = Format(ChitairyokuKankyo(64), "0.00")
            Text床仕上重量23.Text = Format(ChitairyokuKankyo(65), "0.00")

        ElseIf Radio床仕上20.Checked = True Then
            Exit Sub
        End If

    End Sub
    '-------------------------------------------------------------------------------
    Private Sub Radio床仕上3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Radio床仕上32.CheckedChanged, Radio床仕上31.CheckedChanged, _
        Radio床仕上30.CheckedChanged

        ' Same 60–65 mapping, writing into the 3-suffixed boxes.
        If Radio床仕上31.Checked = True Then

            Text床仕上重量31.Text = Format(ChitairyokuKankyo(60), "0.00")
            Text床仕上重量32.Text = Format(ChitairyokuKankyo(61), "0.00")
            Text床仕上重量33.Text = Format(ChitairyokuKankyo(62), "0.00")

        ElseIf Radio床仕上32.Checked = True Then

            Text床仕上重量31.Text = Format(ChitairyokuKankyo(63), "0.00")
            Text床仕上重量32.Text = Format(ChitairyokuKankyo(64), "0.00")
            Text床仕上重量33.Text = Format(ChitairyokuKankyo(65), "0.00")

        ElseIf Radio床仕上30.Checked = True Then
            Exit Sub
        End If

    End Sub
    '-------------------------------------------------------------------------------
    Private Sub Button屋根単位重量計算1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button屋根単位重量計算1.Click

        Dim Tani As Single = 0.0

        ' Val reads the leading number of each box and yields 0 for empty or non-numeric text, so
        ' a blank box counts as zero and raises no error. Only the first weight box is multiplied
        ' by the slope factor.
        Tani = CSng(Val(Text屋根仕上重量11.Text) * Val(Text屋根勾配係数1.Text))
        Tani = CSng(Tani + Val(Text屋根仕上重量12.Text) + Val(Text屋根仕上重量13.Text))
        ' Example: 0.5 × 1.2 = 0.6, plus 0.3 and 0.2 gives 1.1, and a factor of 1.1 gives 1.21
        ' before rounding.
        Tani = CSng(Tani * Val(Text軒の出係数1.Text))
        '端数処理(小数点２位未満切上げ)
        Tani = CSng(Fix(Tani * 100 + 0.9) / 100)
        ' Rounding trace: 1.234 × 100 = 123.4, plus 0.9 gives 124.3, and Fix gives 124, so 1.24 is
        ' shown. Fix truncates toward zero, so −1.234 becomes −1.22.
        Text屋根単位重量1.Text = Format(Tani, "0.00")

    End Sub
    '-------------------------------------------------------------------------------
    Private Sub Button屋根単位重量計算2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button屋根単位重量計算2.Click

        Dim Tani As Single = 0.0

        ' Same computation and rounding as button 1, reading the 2-suffixed boxes.
        Tani = CSng(Val(Text屋根仕上重量21.Text) * Val(Text屋根勾配係数2.Text))
        Tani = CSng(Tani + Val(Text屋根仕上重量22.Text) + Val(Text屋根仕上重量23.Text))
        Tani = CSng(Tani * Val(Text軒の出係数2.Text))
        '端数処理(小数点２位未満切上げ)
        Tani = CSng(Fix(Tani * 100 + 0.9) / 100)
        Text屋根単位重量2.Text = Format(Tani, "0.00")

    End Sub
    '-------------------------------------------------------------------------------
    Private Sub Button屋根単位重量計算3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button屋根単位重量計算3.Click

        Dim Tani As Single = 0.0

        ' Same computation and rounding as button 1, reading the 3-suffixed boxes.
        Tani = CSng(Val(Text屋根仕上重量31.Text) * Val(Text屋根勾配係数3.Text))
        Tani = CSng(Tani + Val(Text屋根仕上重量32.Text) + Val(Text屋根仕上重量33.Text))
        Tani = CSng(Tani * Val(Text軒の出係数3.Text))
        '端数処理(小数点２位未満切上げ)
        Tani = CSng(Fix(Tani * 100 + 0.9) / 100)
        Text屋根単位重量3.Text = Format(Tani, "0.00")

    End Sub
    '-------------------------------------------------------------------------------
    Private Sub Button屋根面積計算1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button屋根面積計算1.Click

        ' Computes the total area of outlines built from MensekiData rows whose columns 0 and 7
        ' both equal 4. There is one outline per column-8 value from 1 to KobetuMensekiCount.
        Dim i As Integer = 0
        Dim j As Integer = 0
        Dim TargetKaidate As Integer = 0
        Dim S As Double = 0
        Dim SS As Double = 0

        SS = 0.0#

        ' Pre-check: GoTo leaves both loops at the first matching row. If no row matches,
        ' including when either count is zero, the message is shown and Text屋根面積1 is not changed.
        For TargetKaidate = 1 To KobetuMensekiCount
            For i = 0 To MensekiCount - 1
                If MensekiData(i, 0) = 4 And MensekiData(i, 7) = 4 And MensekiData(i, 8) = TargetKaidate Then
                    GoTo LOPCY_Continue0
                End If
            Next
        Next
        MessageBox.Show("Ｒ階の屋根ラインは、入力されていません。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Exit Sub

LOPCY_Continue0:
        For TargetKaidate = 1 To KobetuMensekiCount

            ' TakakuCount is the next free vertex slot, and the arrays are used from index 1. S is
            ' reset so each outline's sum starts at zero.
            TakakuCount = 1
            S = 0.0#

            For i = 0 To MensekiCount - 1

                If MensekiData(i, 0) = 4 And MensekiData(i, 7) = 4 And MensekiData(i, 8) = TargetKaidate Then

                    ' The first matching row supplies both its start (columns 1, 2) and end
                    ' (columns 4, 5). Later rows add only their end point, so rows must be stored
                    ' in chain order, each starting where the previous one ended.
                    If TakakuCount = 1 Then
                        TakakuX(1) = MensekiData(i, 1)

                        TakakuY(1) = MensekiData(i, 2)

                        TakakuX(2) = MensekiData(i, 4)
                        TakakuY(2) = MensekiData(i, 5)

                        TakakuCount = 3

                    Else
                        TakakuX(TakakuCount) = MensekiData(i, 4)
                        TakakuY(TakakuCount) = MensekiData(i, 5)

                        TakakuCount = TakakuCount + 1
                    End If

                End If

            Next

            ' A TargetKaidate value with no matching rows leaves TakakuCount at 1 and adds nothing
            ' to SS.
            If TakakuCount > 1 Then

                ' If the last vertex lies within SakuzuGosa of the first on both axes, it is
                ' snapped to the first point and dropped from the count. Otherwise the first point
                ' is written after the last, but TakakuCount is not raised, so the loop below
                ' still wraps by index.
                If (TakakuX(TakakuCount - 1) >= TakakuX(1) - SakuzuGosa) And (TakakuX(TakakuCount - 1) <= TakakuX(1) + SakuzuGosa) And (TakakuY(TakakuCount - 1) >= TakakuY(1) - SakuzuGosa) And (TakakuY(TakakuCount - 1) <= TakakuY(1) + SakuzuGosa) Then

                    TakakuX(TakakuCount - 1) = TakakuX(1)
                    TakakuY(TakakuCount - 1) = TakakuY(1)

                    TakakuCount = TakakuCount - 1

                Else
                    TakakuX(TakakuCount) = TakakuX(1)
                    TakakuY(TakakuCount) = TakakuY(1)

                End If

                ' Shoelace sum of y_i × (x_{i+1} − x_{i−1}), with the first and last terms
                ' wrapping around. Take the rectangle (0,0), (4000,0), (4000,3000), (0,3000),
                ' (0,0): the closing point is dropped, leaving 4 vertices. The terms are 0, 0,
                ' (0−4000)×3000 and (0−4000)×3000, so S = −24,000,000.
                For i = 1 To TakakuCount - 1

                    If i = 1 Then

                        S = (TakakuX(i + 1) - TakakuX(TakakuCount - 1)) * TakakuY(i)

                    ElseIf i = TakakuCount - 1 Then

                        S = S + (TakakuX(1) - TakakuX(i - 1)) * TakakuY(i)

                    Else

                        S = S + (TakakuX(i + 1) - TakakuX(i - 1)) * TakakuY(i)

                    End If
                Next

                ' Abs makes the result the same for clockwise and counter-clockwise outlines, and
                ' outlines for different TargetKaidate values are added together.
                SS = SS + Math.Abs(S)

            End If
        Next

        '１／２倍にする。
        SS = SS / 2000000
        '端数処理(小数点２位未満切上げ)
        SS = CDbl(Fix(SS * 100.0 + 0.9) / 100)
        ' The divisor halves the shoelace sum and scales it by 1,000,000. The rectangle above
        ' gives 24,000,000 / 2,000,000 = 12, shown as 12.00 after the same round-up as the weight
        ' buttons.
        Text屋根面積1.Text = Format(SS, "0.00")

    End Sub
    '-------------------------------------------------------------------------------
    Private Sub Button屋根面積計算2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button屋根面積計算2.Click

        Dim i As Integer = 0
        Dim j As Integer = 0
        Dim TargetKaidate As Integer = 0
        Dim S As Double = 0
        Dim SS As Double = 0
        Dim kk As Integer = 0

        S = 0.0#
        SS = 0.0#

        ' Kaidate picks the column-0 code: 1 gives 2 and 2 gives 3. Any other value leaves kk at
        ' 0, and the search then looks for code 0.
        If Kaidate = 1 Then
            kk = 2
        ElseIf Kaidate = 2 Then
            kk = 3
        End If

        For TargetKaidate = 1 To KobetuMensekiCount
            For i = 0 To MensekiCount - 1
                If MensekiData(i, 0) = kk And MensekiData(i, 7) = 4 And MensekiData(i, 8) = TargetKaidate Then
                    GoTo LOPCY_Continue0
                End If
            Next
        Next

        ' When nothing matches, the message names the level from kk. For kk = 0 the handler exits
        ' without any message.
        If kk = 3 Then
            MessageBox.Show("２階の屋根ラインは、入力されていません。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        ElseIf kk = 2 Then
            MessageBox.Show("１階の屋根ラインは、入力されていません。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        Exit Sub

LOPCY_Continue0:
        ' From here the steps match Button屋根面積計算1, with kk in place of the fixed code 4: chained
        ' vertices, closing snap, shoelace, Abs and the sum over TargetKaidate.
        For TargetKaidate = 1 To KobetuMensekiCount

            TakakuCount = 1
            S = 0.0#

            For i = 0 To MensekiCount - 1

                If MensekiData(i, 0) = kk And MensekiData(i, 7) = 4 And MensekiData(i, 8) = TargetKaidate Then

                    If TakakuCount = 1 Then
                        TakakuX(1) = MensekiData(i, 1)

                        TakakuY(1) = MensekiData(i, 2)

                        TakakuX(2) = MensekiData(i, 4)
                        TakakuY(2) = MensekiData(i, 5)

                        TakakuCount = 3

                    Else
                        TakakuX(TakakuCount) = MensekiData(i, 4)
                        TakakuY(TakakuCount) = MensekiData(i, 5)

                        TakakuCount = TakakuCount + 1
                    End If

                End If

            Next

            If TakakuCount > 1 Then

                ' Same closing test as above: a last vertex within SakuzuGosa of the first is
                ' merged into it.
                If (TakakuX(TakakuCount - 1) >= TakakuX(1) - SakuzuGosa) And (TakakuX(TakakuCount - 1) <= TakakuX(1) + SakuzuGosa) And (TakakuY(TakakuCount - 1) >= TakakuY(1) - SakuzuGosa) And (TakakuY(TakakuCount - 1) <= TakakuY(1) + SakuzuGosa) Then

                    TakakuX(TakakuCount - 1) = TakakuX(1)
                    TakakuY(TakakuCount - 1) = TakakuY(1)

                    TakakuCount = TakakuCount - 1

                Else
                    TakakuX(TakakuCount) = TakakuX(1)
                    TakakuY(TakakuCount) = TakakuY(1)

                End If

                For i = 1 To TakakuCount - 1

                    If i = 1 Then

                        S = (TakakuX(i + 1) - TakakuX(TakakuCount - 1)) * TakakuY(i)

                    ElseIf i = TakakuCount - 1 Then

                        S = S + (TakakuX(1) - TakakuX(i - 1)) * TakakuY(i)

                    Else

                        S = S + (TakakuX(i + 1) - TakakuX(i - 1)) * TakakuY(i)

                    End If
                Next

                SS = SS + Math.Abs(S)

            End If

        Next

        '１／２倍にする。
        SS = SS / 2000000
        '端数処理(小数点２位未満切上げ)
        SS = CDbl(Fix(SS * 100.0 + 0.9) / 100)
        ' The result has the same halving, 1,000,000 scaling and two-decimal round-up as
        ' Text屋根面積1.
        Text屋根面積2.Text = Format(SS, "0.00")

    End Sub
    '------------------------------------------------------------------------
End Class
