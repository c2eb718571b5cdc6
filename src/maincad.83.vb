' Button handlers that turn drawn lines and typed values into rounded quantities shown in text
' boxes. Wall length is summed from segment rows of the shared KabetyoData table. Floor area is
' rebuilt as closed polygons from MensekiData rows and measured with the shoelace formula. Area
' handlers multiply a length box by a storey height, chosen through the shared Kaidate value, and
' take off an opening ratio or an opening area. Weight handlers then multiply the area boxes by
' summed finishing weights, so areas must be filled in before weights. Each computed result is
' scaled and rounded with the same Fix(x + 0.9) pattern and shown with two decimals.
Partial Class maincad
    Inherits System.Windows.Forms.Form

#Region "ボタンイベント 内壁長計算"
    '================================================================================
    'ボタンイベント 内壁長計算3
    '================================================================================
    Private Sub Button内壁長計算3_Click(sender As Object, e As EventArgs) Handles Button内壁長計算3.Click
        Dim i As Integer = 0
        Dim buff01 As Single
        Dim buff02 As Single
        Dim Kaidate As Integer = 0
        buff01 = 0
        buff02 = 0
        ' The floor is fixed at 1 here, shadowing the shared Kaidate, so only rows whose column 0
        ' is 1 and column 7 is 2 are counted.
        Kaidate = 1
        ' This first pass only checks that a matching row exists. When none does, the loop runs to
        ' the end and leaves i equal to KabetyoCount, which the next test catches, also when
        ' KabetyoCount is 0.
        For i = 0 To KabetyoCount - 1
            If KabetyoData(i, 0) = Kaidate And KabetyoData(i, 7) = 2 Then
                Exit For
            End If
        Next
        If i = KabetyoCount Then
            '対象データが存在しない場合
            MessageBox.Show("１階の内壁ラインは、入力されていません。",
                            "情報",
                            MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        For i = 0 To KabetyoCount - 1
            If KabetyoData(i, 0) = Kaidate And KabetyoData(i, 7) = 2 Then
                ' Columns 1,2 and 4,5 hold the two ends of a segment. Horizontal and vertical
                ' segments take a plain coordinate difference, and any other segment takes its
                ' Euclidean length.
                If KabetyoData(i, 2) = KabetyoData(i, 5) Then
                    buff01 += Math.Abs(KabetyoData(i, 1) - KabetyoData(i, 4))
                ElseIf KabetyoData(i, 1) = KabetyoData(i, 4) Then
                    buff01 += Math.Abs(KabetyoData(i, 2) - KabetyoData(i, 5))
                Else
                    buff02 = Math.Sqrt((Math.Abs(KabetyoData(i, 1) - KabetyoData(i, 4))) ^ 2 + (Math.Abs(KabetyoData(i, 2) - KabetyoData(i, 5))) ^ 2)
                    buff01 += buff02
                End If
            End If
        Next
        ' Divides by 1000 and keeps two decimals, rounding up any remainder of at least 0.1 in the
        ' last place. A total of 12345 gives 1234.5 + 0.9 = 1235.4, Fix 1235, shown as 12.35,
        ' while 12340 gives 1234.9, Fix 1234, shown as 12.34.
        buff01 = Fix(buff01 / 10 + 0.9) / 100
        Text内壁長3.Text = Format(buff01, "0.00")
    End Sub
#End Region



#Region "ボタンイベント 外壁面積計算"

    '================================================================================
    'ボタンイベント 外壁面積計算1
    '================================================================================
    Private Sub Button外壁面積計算1_Click(sender As Object, e As EventArgs) Handles Button外壁面積計算1.Click
        Dim buff01 As Single = 0
        Dim Saiki01 As Integer = 0

        ' The height is chosen by the shared Kaidate: 0, 1 and 2 pick the first, second and third
        ' height box, and any other value leaves the height at 0. Assigning Val's Double to the
        ' Integer rounds a fractional height to a whole number.
        If Kaidate = 0 Then
            '１階表示内容の場合
            Saiki01 = Val(Text１階高.Text)
        ElseIf Kaidate = 1 Then
            '2階表示内容の場合
            Saiki01 = Val(Text２階高.Text)
        ElseIf Kaidate = 2 Then
            '3階表示内容の場合
            Saiki01 = Val(Text３階高.Text)
        End If

        ' Checked means the opening is given as a ratio of the wall, so the area is length × (1 −
        ' ratio) × height. For example, 12.35, 0.2 and 2900 give 28652, then /10 + 0.9 = 2866.1,
        ' Fix 2866, shown as 28.66.
        If Check外壁開口面積率1.Checked = True Then
            buff01 = Fix(Val(Text外壁長1.Text) * (1 - Val(Text外壁開口率1.Text)) * Saiki01 / 10 + 0.9) / 100
        Else
            ' Unchecked means the opening area is subtracted before the division by 1000, so it
            ' must be in the same scale as length × height.
            buff01 = Fix((Val(Text外壁長1.Text) * Saiki01 - Val(Text外壁開口面積1.Text)) / 10 + 0.9) / 100
        End If

        Text外壁面積1.Text = Format(buff01, "0.00")
    End Sub
    '================================================================================
    'ボタンイベント 外壁面積計算2
    '================================================================================
    Private Sub Button外壁面積計算2_Click(sender As Object, e As EventArgs) Handles Button外壁面積計算2.Click
        Dim buff01 As Single = 0
        Dim Saiki01 As Integer = 0

        ' Unlike area handler 1, Kaidate 1 picks the first height box and 2 the second. Kaidate 0,
        ' or any other value, leaves the height at 0.
        If Kaidate = 1 Then
            '１階表示内容の場合
            Saiki01 = Val(Text１階高.Text)
        ElseIf Kaidate = 2 Then
            '2階表示内容の場合
            Saiki01 = Val(Text２階高.Text)
        End If

        If Check外壁開口面積率2.Checked = True Then
            buff01 = Fix(Val(Text外壁長2.Text) * (1 - Val(Text外壁開口率2.Text)) * Saiki01 / 10 + 0.9) / 100
        Else
            buff01 = Fix((Val(Text外壁長2.Text) * Saiki01 - Val(Text外壁開口面積2.Text)) / 10 + 0.9) / 100
        End If

        Text外壁面積2.Text = Format(buff01, "0.00")
    End Sub
    '================================================================================
    'ボタンイベント 外壁面積計算3
    '================================================================================
    Private Sub Button外壁面積計算3_Click(sender As Object, e As EventArgs) Handles Button外壁面積計算3.Click
        Dim buff01 As Single = 0
        Dim Saiki01 As Integer = 0

        ''　３階高さは、必ず１階高さと同じ値をとる
        Saiki01 = Val(Text１階高.Text)

        If Check外壁開口面積率3.Checked = True Then
            buff01 = Fix(Val(Text外壁長3.Text) * (1 - Val(Text外壁開口率3.Text)) * Saiki01 / 10 + 0.9) / 100
        Else
            buff01 = Fix((Val(Text外壁長3.Text) * Saiki01 - Val(Text外壁開口面積3.Text)) / 10 + 0.9) / 100
        End If

        Text外壁面積3.Text = Format(buff01, "0.00")

    End Sub
#End Region


#Region "ボタンイベント 内壁面積計算"
    '================================================================================
    'ボタンイベント 内壁面積計算1
    '================================================================================
    Private Sub Button内壁面積計算1_Click(sender As Object, e As EventArgs) Handles Button内壁面積計算1.Click
        Dim buff01 As Single = 0
        Dim Saiki01 As Integer = 0

        ' This uses the same height selection, formulas and rounding as exterior area handler 1,
        ' applied to the interior boxes.
        If Kaidate = 0 Then
            '１階表示内容の場合
            Saiki01 = Val(Text１階高.Text)
        ElseIf Kaidate = 1 Then
            '2階表示内容の場合
            Saiki01 = Val(Text２階高.Text)
        ElseIf Kaidate = 2 Then
            '3階表示内容の場合
            Saiki01 = Val(Text３階高.Text)
        End If

        If Check内壁開口面積率1.Checked = True Then
            buff01 = Fix(Val(Text内壁長1.Text) * (1 - Val(Text内壁開口率1.Text)) * Saiki01 / 10 + 0.9) / 100
        Else
            buff01 = Fix((Val(Text内壁長1.Text) * Saiki01 - Val(Text内壁開口面積1.Text)) / 10 + 0.9) / 100
        End If

        Text内壁面積1.Text = Format(buff01, "0.00")
    End Sub
    '================================================================================
    'ボタンイベント 内壁面積計算2
    '================================================================================
    Private Sub Button内壁面積計算2_Click(sender As Object, e As EventArgs) Handles Button内壁面積計算2.Click
        Dim buff01 As Single = 0
        Dim Saiki01 As Integer = 0

        ' The height mapping matches exterior area handler 2, so Kaidate 0 leaves the height at 0
        ' here too.
        If Kaidate = 1 Then
            '１階表示内容の場合
            Saiki01 = Val(Text１階高.Text)
        ElseIf Kaidate = 2 Then
            '2階表示内容の場合
            Saiki01 = Val(Text２階高.Text)
        End If

        If Check内壁開口面積率2.Checked = True Then
            buff01 = Fix(Val(Text内壁長2.Text) * (1 - Val(Text内壁開口率2.Text)) * Saiki01 / 10 + 0.9) / 100
        Else
            buff01 = Fix((Val(Text内壁長2.Text) * Saiki01 - Val(Text内壁開口面積2.Text)) / 10 + 0.9) / 100
        End If

        Text内壁面積2.Text = Format(buff01, "0.00")
    End Sub
    '================================================================================
    'ボタンイベント 内壁面積計算3
    '================================================================================
    Private Sub Button内壁面積計算3_Click(sender As Object, e As EventArgs) Handles Button内壁面積計算3.Click
        Dim buff01 As Single = 0
        Dim Saiki01 As Integer = 0

        ''　３階高さは、必ず１階高さと同じ値をとる
        Saiki01 = Val(Text１階高.Text)

        If Check内壁開口面積率3.Checked = True Then
            buff01 = Fix(Val(Text内壁長3.Text) * (1 - Val(Text内壁開口率3.Text)) * Saiki01 / 10 + 0.9) / 100
        Else
            buff01 = Fix((Val(Text内壁長3.Text) * Saiki01 - Val(Text内壁開口面積3.Text)) / 10 + 0.9) / 100
        End If

        Text内壁面積3.Text = Format(buff01, "0.00")
    End Sub
#End Region

#Region "ボタンイベント 外壁重量計算"
    '================================================================================
    'ボタンイベント 外壁重量計算1
    '================================================================================
    Private Sub Button外壁重量計算1_Click(sender As Object, e As EventArgs) Handles Button外壁重量計算1.Click
        Dim buff01 As Single = 0

        ' Reads the area text box, so the matching area handler must run, or a value be typed,
        ' first. Val gives 0 for an empty box, which makes the weight 0.
        buff01 = (Val(Text外壁仕上重量11.Text) + Val(Text外壁仕上重量12.Text) + Val(Text外壁仕上重量13.Text)) * Val(Text外壁面積1.Text)
        ' Rounds to two decimals, upward for remainders of at least 0.1 hundredth. For example,
        ' 0.65 × 28.66 = 18.629 becomes 1862.9 + 0.9 = 1863.8, Fix 1863, shown as 18.63.
        buff01 = Fix(buff01 * 100 + 0.9) / 100

        Text外壁重量1.Text = Format(buff01, "0.00")
        ' The adopted weight is overwritten with the computed value on each click, replacing
        ' anything entered there.
        Text外壁採用重量1.Text = Format(buff01, "0.00")
    End Sub
    '================================================================================
    'ボタンイベント 外壁重量計算2
    '================================================================================
    Private Sub Button外壁重量計算2_Click(sender As Object, e As EventArgs) Handles Button外壁重量計算2.Click
        Dim buff01 As Single = 0

        ' This uses the same summing and rounding as weight handler 1, for the row 2 boxes.
        buff01 = (Val(Text外壁仕上重量21.Text) + Val(Text外壁仕上重量22.Text) + Val(Text外壁仕上重量23.Text)) * Val(Text外壁面積2.Text)
        buff01 = Fix(buff01 * 100 + 0.9) / 100

        Text外壁重量2.Text = Format(buff01, "0.00")
        Text外壁採用重量2.Text = Format(buff01, "0.00")
    End Sub
    '================================================================================
    'ボタンイベント 外壁重量計算3
    '================================================================================
    Private Sub Button外壁重量計算3_Click(sender As Object, e As EventArgs) Handles Button外壁重量計算3.Click
        Dim buff01 As Single = 0

        buff01 = (Val(Text外壁仕上重量31.Text) + Val(Text外壁仕上重量32.Text) + Val(Text外壁仕上重量33.Text)) * Val(Text外壁面積3.Text)
        buff01 = Fix(buff01 * 100 + 0.9) / 100

        Text外壁重量3.Text = Format(buff01, "0.00")
        Text外壁採用重量3.Text = Format(buff01, "0.00")
    End Sub

#End Region

#Region "ボタンイベント 内壁重量計算"
    '================================================================================
    'ボタンイベント 内壁重量計算1
    '================================================================================
    Private Sub Button内壁重量計算1_Click(sender As Object, e As EventArgs) Handles Button内壁重量計算1.Click
        Dim buff01 As Single = 0

        ' This is the interior counterpart of the exterior weight handlers, with identical
        ' rounding and overwriting of the adopted weight.
        buff01 = (Val(Text内壁仕上重量11.Text) + Val(Text内壁仕上重量12.Text) + Val(Text内壁仕上重量13.Text)) * Val(Text内壁面積1.Text)
        buff01 = Fix(buff01 * 100 + 0.9) / 100

        Text内壁重量1.Text = Format(buff01, "0.00")
        Text内壁採用重量1.Text = Format(buff01, "0.00")
    End Sub
    '================================================================================
    'ボタンイベント 内壁重量計算2
    '================================================================================
    Private Sub Button内壁重量計算2_Click(sender As Object, e As EventArgs) Handles Button内壁重量計算2.Click
        Dim buff01 As Single = 0

        buff01 = (Val(Text内壁仕上重量21.Text) + Val(Text内壁仕上重量22.Text) + Val(Text内壁仕上重量23.Text)) * Val(Text内壁面積2.Text)
        buff01 = Fix(buff01 * 100 + 0.9) / 100

        Text内壁重量2.Text = Format(buff01, "0.00")
        Text内壁採用重量2.Text = Format(buff01, "0.00")
    End Sub
    '================================================================================
    'ボタンイベント 内壁重量計算3
    '================================================================================
    Private Sub Button内壁重量計算3_Click(sender As Object, e As EventArgs) Handles Button内壁重量計算3.Click
        Dim buff01 As Single = 0

        buff01 = (Val(Text内壁仕上重量31.Text) + Val(Text内壁仕上重量32.Text) + Val(Text内壁仕上重量33.Text)) * Val(Text内壁面積3.Text)
        buff01 = Fix(buff01 * 100 + 0.9) / 100

        Text内壁重量3.Text = Format(buff01, "0.00")
        Text内壁採用重量3.Text = Format(buff01, "0.00")
    End Sub
#End Region


#Region "ボタンイベント 床面積計算"

    ''========================================================================================================
    '' ボタンクリックイベント：床面積計算
    ''========================================================================================================
    Private Sub Button床面積計算1_Click(sender As Object, e As EventArgs) Handles Button床面積計算1.Click
        Dim i As Integer = 0
        Dim j As Integer = 0
        Dim buff01 As Integer = 0
        ' This local floor number, 1 to 3, is derived from the shared Module1.Kaidate values 0 to
        ' 2. Any other value leaves it 0, for which no message is shown below.
        Dim Kaidate As Integer = 0
        Dim buffA As Double = 0
        Dim buffB As Double = 0

        ''========== 階に応じて、まず念のため最初に指定された面積区分ラインがすでにあるか検索
        If Module1.Kaidate = 0 Then
            Kaidate = 1
        ElseIf Module1.Kaidate = 1 Then
            Kaidate = 2
        ElseIf Module1.Kaidate = 2 Then
            Kaidate = 3
        End If
        ' Groups are numbered 1 to KobetuMensekiCount in column 8. The search stops at the first
        ' group that has a row of this floor with column 7 equal to 1.
        For j = 1 To KobetuMensekiCount
            For i = 0 To MensekiCount - 1
                If MensekiData(i, 0) = Kaidate And MensekiData(i, 7) = 1 And MensekiData(i, 8) = j Then
                    Exit For
                End If
            Next
            ' An inner Exit For leaves i below MensekiCount, which marks a match.
            If i <> MensekiCount Then
                Exit For
            End If
        Next
        ' j passes KobetuMensekiCount only when no group matched, including when
        ' KobetuMensekiCount is 0.
        If j > KobetuMensekiCount Then

            ''========== 対象データが存在しない場合
            If Kaidate = 3 Then
                MessageBox.Show("３階の床面積ラインは、入力されていません。",
                               "情報",
                               MessageBoxButtons.OK, MessageBoxIcon.Information)
            ElseIf Kaidate = 2 Then
                MessageBox.Show("２階の床面積ラインは、入力されていません。",
                               "情報",
                               MessageBoxButtons.OK, MessageBoxIcon.Information)
            ElseIf Kaidate = 1 Then
                MessageBox.Show("１階の床面積ラインは、入力されていません。",
                               "情報",
                               MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
            Return
        Else

            ''========== 対象データがあった場合(i=対象データ指標)
            For j = 1 To KobetuMensekiCount
                ' TakakuX, TakakuY and TakakuCount are shared and reused for each group.
                ' TakakuCount is the next free index and starts at 1.
                TakakuCount = 1
                buffA = 0
                For i = 0 To MensekiCount - 1
                    If MensekiData(i, 0) = Kaidate And MensekiData(i, 7) = 1 And MensekiData(i, 8) = j Then
                        ' Rows are taken in table order as a chain. The first row gives both ends
                        ' as vertices 1 and 2, and each later row adds only its end point, so
                        ' segments must be stored head to tail.
                        If TakakuCount = 1 Then
                            TakakuX(1) = MensekiData(i, 1)
                            TakakuY(1) = MensekiData(i, 2)
                            TakakuX(2) = MensekiData(i, 4)
                            TakakuY(2) = MensekiData(i, 5)
                            TakakuCount = 3
                        Else
                            TakakuX(TakakuCount) = MensekiData(i, 4)
                            TakakuY(TakakuCount) = MensekiData(i, 5)
                            TakakuCount += 1
                        End If
                    End If
                Next
                ''最後の座標が、始点と終点の誤差の範囲に入っていたら、終点座標を始点座標に代入し
                ''高さ座標の数を-1
                If TakakuCount > 1 Then
                    ' If the chain ends within SakuzuGosa of its start in both X and Y, the last
                    ' point is dropped as a duplicate of vertex 1. Otherwise a copy of vertex 1 is
                    ' stored past the end without being counted. Either way, vertices 1 to
                    ' TakakuCount − 1 form the polygon.
                    If (TakakuX(TakakuCount - 1) >= (TakakuX(1) - SakuzuGosa) And TakakuX(TakakuCount - 1) <= (TakakuX(1) + SakuzuGosa)) And
                        (TakakuY(TakakuCount - 1) >= (TakakuY(1) - SakuzuGosa) And TakakuY(TakakuCount - 1) <= (TakakuY(1) + SakuzuGosa)) Then
                        TakakuX(TakakuCount - 1) = TakakuX(1)
                        TakakuY(TakakuCount - 1) = TakakuY(1)
                        TakakuCount -= 1
                    Else
                        TakakuX(TakakuCount) = TakakuX(1)
                        TakakuY(TakakuCount) = TakakuY(1)
                    End If
                    ''３個目から末までの座標と１，２個目の始終点座標を対象に三角形を計算
                    ''①1-2-3、②1-3-4、…を各座標のYが正のものは加算、負のものは減算
                    For i = 1 To TakakuCount - 1
                        ' This computes the sum of (x(i+1) − x(i−1)) × y(i), wrapping around at
                        ' both ends, which equals twice the signed area. At i = 1 the code assigns
                        ' rather than adds, which resets the sum for each group.
                        If i = 1 Then
                            buffA = (TakakuX(i + 1) - TakakuX(TakakuCount - 1)) * TakakuY(i)
                        ElseIf i = TakakuCount - 1 Then
                            buffA += ((TakakuX(1) - TakakuX(i - 1)) * TakakuY(i))
                        Else
                            buffA += ((TakakuX(i + 1) - TakakuX(i - 1)) * TakakuY(i))
                        End If
                    Next
                    ' The absolute value makes each group count positively whatever its drawing
                    ' direction, so groups cannot cancel each other out.
                    buffB = buffB + Math.Abs(buffA)
                End If
            Next

            ' Halves the shoelace total and scales it down by 1,000,000. For example, a square
            ' with corners (0,0), (1000,0), (1000,1000) and (0,1000) sums to −2,000,000, which
            ' gives 1.00.
            buffB /= 2000000
            ' This uses the same two-decimal round-up as the weight handlers.
            buffB = Fix(buffB * 100 + 0.9) / 100
            Text床面積1.Text = Format(buffB, "0.00")

        End If
    End Sub


#End Region

End Class
