' Computes, per numbered set of form fields, the attic and roof weights and the exterior and
' interior wall lengths, and writes each result into a text box as text with two decimals. Attic
' weight is (load + stowage) times area. Roof weight adds unit weight times area to the attic
' weight already shown in the same set's text box, so the attic button must be pressed before the
' roof button. Wall lengths come from the shared KabetyoData rows and KabetyoCount, filtered by a
' floor number derived from Kaidate and by a kind code in column 7. Values are held in Single and
' rounded up to hundredths by the same Fix-based step.
Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    ' 小屋裏重量計算1　処理
    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Private Sub Button小屋裏重量計算1_Click(sender As Object, e As EventArgs) Handles Button小屋裏重量計算1.Click
        ' Val turns non-numeric or empty text into 0, so a blank field adds nothing to the sum and
        ' a blank area gives a weight of 0.00.
        Dim calc As Single = 0
        calc = Val(Text小屋裏荷重1.Text) + Val(Text小屋裏積載1.Text)
        calc = calc * Val(Text小屋裏面積1.Text)
        ' Keeps two decimals and rounds up unless the excess over a hundredth is under 0.001; e.g.
        ' 12.341 gives 1234.1 + 0.9 = 1235.0, so 12.35, while 12.3401 gives 1234.91, truncated to
        ' 1234, so 12.34.
        calc = Fix(calc * 100 + 0.9) / 100
        Text小屋裏重量1.Text = Format(calc, "0.00")
    End Sub
    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    ' 小屋裏重量計算2　処理
    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Private Sub Button小屋裏重量計算2_Click(sender As Object, e As EventArgs) Handles Button小屋裏重量計算2.Click
        Dim calc As Single = 0
        ' Same calculation as set 1, reading and writing only the set 2 text boxes.
        calc = Val(Text小屋裏荷重2.Text) + Val(Text小屋裏積載2.Text)
        calc = calc * Val(Text小屋裏面積2.Text)
        calc = Fix(calc * 100 + 0.9) / 100
        Text小屋裏重量2.Text = Format(calc, "0.00")
    End Sub
    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    ' 小屋裏重量計算3　処理
    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Private Sub Button小屋裏重量計算3_Click(sender As Object, e As EventArgs) Handles Button小屋裏重量計算3.Click
        Dim calc As Single = 0
        ' Same calculation as set 1, reading and writing only the set 3 text boxes.
        calc = Val(Text小屋裏荷重3.Text) + Val(Text小屋裏積載3.Text)
        calc = calc * Val(Text小屋裏面積3.Text)
        calc = Fix(calc * 100 + 0.9) / 100
        Text小屋裏重量3.Text = Format(calc, "0.00")
    End Sub
    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    ' 屋根重量計算1　処理
    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Private Sub Button屋根重量計算1_Click(sender As Object, e As EventArgs) Handles Button屋根重量計算1.Click
        Dim calc As Single = 0
        ' Reads the attic weight back from its text box rather than recomputing it, so a stale or
        ' hand-edited value there flows straight into the roof weight; e.g. unit 0.9, area 50 and
        ' attic 12.35 give 57.35.
        calc = Val(Text屋根単位重量1.Text) * Val(Text屋根面積1.Text) + Val(Text小屋裏重量1.Text)
        calc = Fix(calc * 100 + 0.9) / 100
        Text屋根重量1.Text = Format(calc, "0.00")
        ' The adopted roof weight box gets the same value as the computed one, overwriting
        ' anything entered there earlier.
        Text屋根採用重量1.Text = Format(calc, "0.00")
    End Sub
    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    ' 屋根重量計算2　処理
    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Private Sub Button屋根重量計算2_Click(sender As Object, e As EventArgs) Handles Button屋根重量計算2.Click
        Dim calc As Single = 0
        ' Same as set 1 but uses the set 2 attic weight box, which must be filled first.
        calc = Val(Text屋根単位重量2.Text) * Val(Text屋根面積2.Text) + Val(Text小屋裏重量2.Text)
        calc = Fix(calc * 100 + 0.9) / 100
        Text屋根重量2.Text = Format(calc, "0.00")
        Text屋根採用重量2.Text = Format(calc, "0.00")
    End Sub
    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    ' 屋根重量計算3　処理
    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Private Sub Button屋根重量計算3_Click(sender As Object, e As EventArgs) Handles Button屋根重量計算3.Click
        Dim calc As Single = 0
        ' Same as set 1 but uses the set 3 attic weight box, which must be filled first.
        calc = Val(Text屋根単位重量3.Text) * Val(Text屋根面積3.Text) + Val(Text小屋裏重量3.Text)
        calc = Fix(calc * 100 + 0.9) / 100
        Text屋根重量3.Text = Format(calc, "0.00")
        Text屋根採用重量3.Text = Format(calc, "0.00")
    End Sub
    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    ' 外壁長計算1　処理
    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Private Sub Button外壁長計算1_Click(sender As Object, e As EventArgs) Handles Button外壁長計算1.Click
        Const NGDefault As Integer = 0

        Dim LoopCount As Integer = 0
        Dim calc As Single = 0
        Dim calc2 As Single = 0
        Dim getAF As Integer = 0
        calc = 0
        calc2 = 0
        ' Set 1 targets the floor one above Kaidate, so Kaidate 0, 1 and 2 give floors 1, 2 and 3.
        getAF = Kaidate + 1
        ' This pass only checks that at least one row has the target floor in column 0 and kind 1
        ' in column 7; it jumps to SAVE on the first match.
        For LoopCount = NGDefault To KabetyoCount - 1
            If KabetyoData(LoopCount, 0) = getAF And KabetyoData(LoopCount, 7) = 1 Then
                GoTo SAVE
            End If
        Next
        ' With no match, a floor-specific notice is shown and the text box is left unchanged; a
        ' floor outside 1 to 3 shows no notice at all.
        If getAF = 3 Then
            MessageBox.Show("３階の外壁ラインは、入力されていません。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
        ElseIf getAF = 2 Then
            MessageBox.Show("２階の外壁ラインは、入力されていません。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
        ElseIf getAF = 1 Then
            MessageBox.Show("１階の外壁ラインは、入力されていません。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
        GoTo FINISH
SAVE:
        ' Columns 1 and 2 hold one end of a line and columns 4 and 5 the other; each matching row
        ' adds its length to calc.
        For LoopCount = NGDefault To KabetyoCount - 1
            If KabetyoData(LoopCount, 0) = getAF And KabetyoData(LoopCount, 7) = 1 Then
                ' When both ends share column 2 or both share column 1, the length is the absolute
                ' difference of the other coordinate, which avoids the square root for straight
                ' lines.
                If KabetyoData(LoopCount, 2) = KabetyoData(LoopCount, 5) Then
                    calc = calc + Math.Abs(KabetyoData(LoopCount, 1) - KabetyoData(LoopCount, 4))
                ElseIf KabetyoData(LoopCount, 1) = KabetyoData(LoopCount, 4) Then
                    calc = calc + Math.Abs(KabetyoData(LoopCount, 2) - KabetyoData(LoopCount, 5))
                Else
                    ' Any other line adds its straight-line distance between the two end points.
                    calc2 = Math.Sqrt((Math.Abs(KabetyoData(LoopCount, 1) - KabetyoData(LoopCount, 4)) ^ 2) + (Math.Abs(KabetyoData(LoopCount, 2) - KabetyoData(LoopCount, 5)) ^ 2))
                    calc = calc + calc2
                End If
            End If
        Next
        ' Divides the summed length by 1000 and rounds up to hundredths like the weights; e.g.
        ' 7285 gives 728.5 + 0.9 = 729.4, truncated to 729, so 7.29, while 7280 gives 7.28.
        calc = Fix(calc / 10 + 0.9) / 100
        Text外壁長1.Text = Format(calc, "0.00")
FINISH:
    End Sub
    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    ' 外壁長計算2　処理
    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Private Sub Button外壁長計算2_Click(sender As Object, e As EventArgs) Handles Button外壁長計算2.Click
        Const NGDefault As Integer = 0

        Dim LoopCount As Integer = 0
        Dim calc As Single = 0
        Dim calc2 As Single = 0
        Dim getAF As Integer = 0
        calc = 0
        calc2 = 0
        ' Set 2 maps Kaidate 1 to floor 1 and Kaidate 2 to floor 2; any other Kaidate leaves getAF
        ' at 0, so only rows with floor 0 match and no notice is shown when none exist.
        If Kaidate = 1 Then
            getAF = 1
        ElseIf Kaidate = 2 Then
            getAF = 2
        End If
        For LoopCount = NGDefault To KabetyoCount - 1
            ' Requires kind 1 in column 7, as in set 1, but with set 2's floor number.
            If KabetyoData(LoopCount, 0) = getAF And KabetyoData(LoopCount, 7) = 1 Then
                GoTo SAVE
            End If
        Next
        If getAF = 2 Then
            MessageBox.Show("２階の外壁ラインは、入力されていません。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
        ElseIf getAF = 1 Then
            MessageBox.Show("１階の外壁ラインは、入力されていません。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
        GoTo FINISH
SAVE:
        For LoopCount = NGDefault To KabetyoCount - 1
            If KabetyoData(LoopCount, 0) = getAF And KabetyoData(LoopCount, 7) = 1 Then
                If KabetyoData(LoopCount, 2) = KabetyoData(LoopCount, 5) Then
                    calc = calc + Math.Abs(KabetyoData(LoopCount, 1) - KabetyoData(LoopCount, 4))
                ElseIf KabetyoData(LoopCount, 1) = KabetyoData(LoopCount, 4) Then
                    calc = calc + Math.Abs(KabetyoData(LoopCount, 2) - KabetyoData(LoopCount, 5))
                Else
                    calc2 = Math.Sqrt((Math.Abs(KabetyoData(LoopCount, 1) - KabetyoData(LoopCount, 4)) ^ 2) + (Math.Abs(KabetyoData(LoopCount, 2) - KabetyoData(LoopCount, 5)) ^ 2))
                    calc = calc + calc2
                End If
            End If
        Next
        ' Same unit conversion and rounding as set 1.
        calc = Fix(calc / 10 + 0.9) / 100
        Text外壁長2.Text = Format(calc, "0.00")
FINISH:
    End Sub
    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    ' 外壁長計算3　処理
    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Private Sub Button外壁長計算3_Click(sender As Object, e As EventArgs) Handles Button外壁長計算3.Click
        Const NGDefault As Integer = 0

        Dim LoopCount As Integer = 0
        Dim calc As Single = 0
        Dim calc2 As Single = 0
        Dim getAF As Integer = 0
        calc = 0
        calc2 = 0
        ' Set 3 always uses floor 1 regardless of Kaidate.
        getAF = 1
        For LoopCount = NGDefault To KabetyoCount - 1
            If KabetyoData(LoopCount, 0) = getAF And KabetyoData(LoopCount, 7) = 1 Then
                GoTo SAVE
            End If
        Next
        ' Only the floor 1 notice is possible here, since the floor is fixed.
        MessageBox.Show("１階の外壁ラインは、入力されていません。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
        GoTo FINISH
SAVE:
        For LoopCount = NGDefault To KabetyoCount - 1
            If KabetyoData(LoopCount, 0) = getAF And KabetyoData(LoopCount, 7) = 1 Then
                If KabetyoData(LoopCount, 2) = KabetyoData(LoopCount, 5) Then
                    calc = calc + Math.Abs(KabetyoData(LoopCount, 1) - KabetyoData(LoopCount, 4))
                ElseIf KabetyoData(LoopCount, 1) = KabetyoData(LoopCount, 4) Then
                    calc = calc + Math.Abs(KabetyoData(LoopCount, 2) - KabetyoData(LoopCount, 5))
                Else
                    calc2 = Math.Sqrt((Math.Abs(KabetyoData(LoopCount, 1) - KabetyoData(LoopCount, 4)) ^ 2) + (Math.Abs(KabetyoData(LoopCount, 2) - KabetyoData(LoopCount, 5)) ^ 2))
                    calc = calc + calc2
                End If
            End If
        Next
        ' Same unit conversion and rounding as the other wall sets.
        calc = Fix(calc / 10 + 0.9) / 100
        Text外壁長3.Text = Format(calc, "0.00")
FINISH:
    End Sub
    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    ' 内壁長計算1　処理
    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Private Sub Button内壁長計算1_Click(sender As Object, e As EventArgs) Handles Button内壁長計算1.Click
        Const NGDefault As Integer = 0

        Dim LoopCount As Integer = 0
        Dim calc As Single = 0
        Dim calc2 As Single = 0
        Dim getAF As Integer = 0
        calc = 0
        calc2 = 0
        ' Same floor choice as exterior set 1; the interior calculations differ only in requiring
        ' kind 2 in column 7.
        getAF = Kaidate + 1
        For LoopCount = NGDefault To KabetyoCount - 1
            ' Interior lines are the rows whose column 7 equals 2; rows of kind 1 are skipped even
            ' on the same floor.
            If KabetyoData(LoopCount, 0) = getAF And KabetyoData(LoopCount, 7) = 2 Then
                GoTo SAVE
            End If
        Next
        ' No matching interior line leaves the text box as it was and shows the notice for floor
        ' 1, 2 or 3.
        If getAF = 3 Then
            MessageBox.Show("３階の内壁ラインは、入力されていません。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
        ElseIf getAF = 2 Then
            MessageBox.Show("２階の内壁ラインは、入力されていません。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
        ElseIf getAF = 1 Then
            MessageBox.Show("１階の内壁ラインは、入力されていません。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
        GoTo FINISH
SAVE:
        For LoopCount = NGDefault To KabetyoCount - 1
            If KabetyoData(LoopCount, 0) = getAF And KabetyoData(LoopCount, 7) = 2 Then
                ' Same length rules as the exterior sum: coordinate difference for lines with a
                ' shared coordinate, straight-line distance otherwise.
                If KabetyoData(LoopCount, 2) = KabetyoData(LoopCount, 5) Then
                    calc = calc + Math.Abs(KabetyoData(LoopCount, 1) - KabetyoData(LoopCount, 4))
                ElseIf KabetyoData(LoopCount, 1) = KabetyoData(LoopCount, 4) Then
                    calc = calc + Math.Abs(KabetyoData(LoopCount, 2) - KabetyoData(LoopCount, 5))
                Else
                    calc2 = Math.Sqrt((Math.Abs(KabetyoData(LoopCount, 1) - KabetyoData(LoopCount, 4)) ^ 2) + (Math.Abs(KabetyoData(LoopCount, 2) - KabetyoData(LoopCount, 5)) ^ 2))
                    calc = calc + calc2
                End If
            End If
        Next
        ' Divides by 1000 and rounds up to hundredths, so 4500.3 becomes 450.03 + 0.9 = 450.93,
        ' truncated to 450, giving 4.50.
        calc = Fix(calc / 10 + 0.9) / 100
        Text内壁長1.Text = Format(calc, "0.00")
FINISH:
    End Sub
    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    ' 内壁長計算2　処理
    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Private Sub Button内壁長計算2_Click(sender As Object, e As EventArgs) Handles Button内壁長計算2.Click
        Const NGDefault As Integer = 0

        Dim LoopCount As Integer = 0
        Dim calc As Single = 0
        Dim calc2 As Single = 0
        Dim getAF As Integer = 0
        calc = 0
        calc2 = 0
        ' Same floor mapping as exterior set 2; a Kaidate other than 1 or 2 leaves the floor at 0.
        If Kaidate = 1 Then
            getAF = 1
        ElseIf Kaidate = 2 Then
            getAF = 2
        End If
        For LoopCount = NGDefault To KabetyoCount - 1
            ' Requires kind 2 in column 7 on the chosen floor.
            If KabetyoData(LoopCount, 0) = getAF And KabetyoData(LoopCount, 7) = 2 Then
                GoTo SAVE
            End If
        Next
        ' No notice appears when the floor is 0, so the box may silently keep its old value.
        If getAF = 2 Then
            MessageBox.Show("２階の内壁ラインは、入力されていません。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
        ElseIf getAF = 1 Then
            MessageBox.Show("１階の内壁ラインは、入力されていません。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
        GoTo FINISH
SAVE:
        For LoopCount = NGDefault To KabetyoCount - 1
            If KabetyoData(LoopCount, 0) = getAF And KabetyoData(LoopCount, 7) = 2 Then
                If KabetyoData(LoopCount, 2) = KabetyoData(LoopCount, 5) Then
                    calc = calc + Math.Abs(KabetyoData(LoopCount, 1) - KabetyoData(LoopCount, 4))
                ElseIf KabetyoData(LoopCount, 1) = KabetyoData(LoopCount, 4) Then
                    calc = calc + Math.Abs(KabetyoData(LoopCount, 2) - KabetyoData(LoopCount, 5))
                Else
                    calc2 = Math.Sqrt((Math.Abs(KabetyoData(LoopCount, 1) - KabetyoData(LoopCount, 4)) ^ 2) + (Math.Abs(KabetyoData(LoopCount, 2) - KabetyoData(LoopCount, 5)) ^ 2))
                    calc = calc + calc2
                End If
            End If
        Next
        ' Same conversion and rounding as the other wall sets, written into the set 2 interior
        ' length box.
        calc = Fix(calc / 10 + 0.9) / 100
        Text内壁長2.Text = Format(calc, "0.00")
FINISH:
    End Sub
End Class
