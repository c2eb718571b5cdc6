' Four click handlers each compute a total area from outlines stored as line segments in the
' shared MensekiData table, and write it to a text box with two decimals. Each handler first
' checks that at least one row matches its column-0 and column-7 codes for some individual-area
' index; if none does, it shows an information message and returns. It then rebuilds each outline
' I_M, from 1 to KobetuMensekiCount, in the shared TakakuX/TakakuY buffers, applies the shoelace
' formula and sums the absolute results. The handlers differ only in the codes they filter on and
' the target text box, and every call overwrites TakakuCount and the buffers.
Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    '屋根面積計算3
    Private Sub Button屋根面積計算3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button屋根面積計算3.Click
        Dim I_Y As Integer                           ' ループ制御用（高くさ抽出用）
        Dim I_M As Integer                           ' ループ制御用（個別面積用）

        Dim I_Check As Integer                       ' ラインチェック用

        Dim D_RET As Double                          ' 面積計算用戻り値
        Dim D_HARI_TOTAL As Double                   ' 面積計算時の合計値

        I_Y = 0
        I_M = 0
        I_Check = 0
        D_HARI_TOTAL = 0
        D_RET = 0

        '屋根ライン存在チェック
        For I_M = 1 To KobetuMensekiCount
            For I_Y = 0 To MensekiCount - 1
                ' A row belongs to outline I_M when column 0 is 2, column 7 is 4 and column 8
                ' equals I_M. The first such row for any I_M jumps past the message. When
                ' KobetuMensekiCount is 0 or nothing matches, the method stops and leaves the text
                ' box unchanged.
                If MensekiData(I_Y, 0) = 2 And MensekiData(I_Y, 7) = 4 And MensekiData(I_Y, 8) = I_M Then
                    GoTo KaidanChk1
                End If
            Next I_Y
        Next I_M
        MessageBox.Show("１階の屋根ラインは、入力されていません。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Exit Sub
KaidanChk1:

        For I_M = 1 To KobetuMensekiCount      '個別面積の数だけ繰り返す

            ' TakakuCount is the next free slot, starting at 1. The buffers are refilled from slot
            ' 1 for each outline, so points left over from an earlier outline beyond the new count
            ' are never read.
            TakakuCount = 1
            D_RET = 0

            For I_Y = 0 To MensekiCount - 1

                If MensekiData(I_Y, 0) = 2 And MensekiData(I_Y, 7) = 4 And MensekiData(I_Y, 8) = I_M Then

                    ' The first matching segment supplies both its start (columns 1, 2) and its
                    ' end (columns 4, 5), and later segments supply only their end. The points
                    ' therefore follow the outline only if the rows are stored in drawing order,
                    ' each starting where the previous one ended.
                    If TakakuCount = 1 Then
                        TakakuX(1) = MensekiData(I_Y, 1)
                        TakakuY(1) = MensekiData(I_Y, 2)
                        TakakuX(2) = MensekiData(I_Y, 4)
                        TakakuY(2) = MensekiData(I_Y, 5)
                        TakakuCount = 3
                    Else
                        TakakuX(TakakuCount) = MensekiData(I_Y, 4)
                        TakakuY(TakakuCount) = MensekiData(I_Y, 5)
                        TakakuCount += 1
                    End If

                End If
            Next I_Y

            ' TakakuCount stays 1 when outline I_M has no rows, and that outline adds nothing.
            ' Otherwise k segments leave k+1 points and TakakuCount = k+2.
            If TakakuCount > 1 Then
                ' If the last point lies within SakuzuGosa of the first on both axes, it is the
                ' closing point: it is snapped to the first and dropped from the count. Otherwise
                ' a copy of the first point is stored one slot past the end without being counted,
                ' and the formula closes the outline from the last point back to point 1.
                If TakakuX(TakakuCount - 1) >= (TakakuX(1) - SakuzuGosa) And TakakuX(TakakuCount - 1) <= (TakakuX(1) + SakuzuGosa) And TakakuY(TakakuCount - 1) >= (TakakuY(1) - SakuzuGosa) And TakakuY(TakakuCount - 1) <= (TakakuY(1) + SakuzuGosa) Then
                    TakakuX(TakakuCount - 1) = TakakuX(1)
                    TakakuY(TakakuCount - 1) = TakakuY(1)
                    TakakuCount -= 1
                Else
                    TakakuX(TakakuCount) = TakakuX(1)
                    TakakuY(TakakuCount) = TakakuY(1)
                End If

                ' This is the shoelace formula over vertices 1 to n, with n = TakakuCount - 1.
                ' Each term is (next x minus previous x) times y, wrapping to x(n) before vertex 1
                ' and to x(1) after vertex n. Example: (0,0), (1000,0), (1000,2000), (0,2000) give
                ' 0 + 0 - 2,000,000 - 2,000,000 = -4,000,000, which is twice the signed area. A
                ' single segment gives 0.
                For I_Y = 1 To TakakuCount - 1
                    If I_Y = 1 Then
                        D_RET = (TakakuX(I_Y + 1) - TakakuX(TakakuCount - 1)) * TakakuY(I_Y)
                    ElseIf I_Y = TakakuCount - 1 Then
                        D_RET += (TakakuX(1) - TakakuX(I_Y - 1)) * TakakuY(I_Y)
                    Else
                        D_RET += (TakakuX(I_Y + 1) - TakakuX(I_Y - 1)) * TakakuY(I_Y)
                    End If
                Next I_Y
                ' Math.Abs makes each outline's contribution independent of the direction in which
                ' it was drawn.
                D_HARI_TOTAL += Math.Abs(D_RET) 'パターン１により加算する。
            End If
        Next I_M

        ' Halving turns the shoelace sum into an area, and the remaining factor divides it by one
        ' million. In the example, 4,000,000 becomes 2.
        D_HARI_TOTAL = D_HARI_TOTAL / 2000000
        ' This rounds up to two decimals once the remainder reaches a tenth of a hundredth: 2.345
        ' gives 235.4 and then 2.35, while 2.3405 gives 234.95 and then 2.34.
        D_HARI_TOTAL = Fix(D_HARI_TOTAL * 100 + 0.9) / 100
        Text屋根面積3.Text = Format(D_HARI_TOTAL, "0.00")
    End Sub
    ''' <summary>
    ''' This uses the same algorithm as the roof handler but filters on column 0 = 4 and column 7 =
    ''' 3, the combination whose absence is reported as missing R-floor attic lines, and it writes
    ''' to Text小屋裏面積1.
    ''' </summary>
    Private Sub Button小屋裏面積計算1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button小屋裏面積計算1.Click
        Dim I_Y As Integer                      ' ループ制御用（高くさ抽出用）
        Dim I_M As Integer                      ' ループ制御用（個別面積用）
        Dim I_Check As Integer                  ' ラインチェック用

        Dim D_RET As Double                     '面積計算戻り値
        Dim D_HARI_TOTAL As Double              '面積計算合計値

        I_Y = 0
        I_M = 0
        I_Check = 0
        D_HARI_TOTAL = 0
        D_RET = 0

        For I_M = 1 To KobetuMensekiCount
            For I_Y = 0 To MensekiCount - 1
                If MensekiData(I_Y, 0) = 4 And MensekiData(I_Y, 7) = 3 And MensekiData(I_Y, 8) = I_M Then
                    GoTo KaidanChk1
                End If
            Next I_Y
        Next I_M
        MessageBox.Show("Ｒ階の小屋裏ラインは、入力されていません。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Exit Sub
KaidanChk1:

        For I_M = 1 To KobetuMensekiCount      '個別面積の数だけ繰り返す

            TakakuCount = 1
            D_RET = 0

            For I_Y = 0 To MensekiCount - 1

                ' Points are taken only from rows matching both codes and the current I_M, so
                ' segments of other outlines are skipped even when interleaved.
                If MensekiData(I_Y, 0) = 4 And MensekiData(I_Y, 7) = 3 And MensekiData(I_Y, 8) = I_M Then

                    If TakakuCount = 1 Then
                        TakakuX(1) = MensekiData(I_Y, 1)
                        TakakuY(1) = MensekiData(I_Y, 2)
                        TakakuX(2) = MensekiData(I_Y, 4)
                        TakakuY(2) = MensekiData(I_Y, 5)
                        TakakuCount = 3
                    Else
                        TakakuX(TakakuCount) = MensekiData(I_Y, 4)
                        TakakuY(TakakuCount) = MensekiData(I_Y, 5)
                        TakakuCount += 1
                    End If

                End If
            Next I_Y

            If TakakuCount > 1 Then
                If TakakuX(TakakuCount - 1) >= (TakakuX(1) - SakuzuGosa) And TakakuX(TakakuCount - 1) <= (TakakuX(1) + SakuzuGosa) And TakakuY(TakakuCount - 1) >= (TakakuY(1) - SakuzuGosa) And TakakuY(TakakuCount - 1) <= (TakakuY(1) + SakuzuGosa) Then
                    TakakuX(TakakuCount - 1) = TakakuX(1)
                    TakakuY(TakakuCount - 1) = TakakuY(1)
                    TakakuCount -= 1
                Else
                    TakakuX(TakakuCount) = TakakuX(1)
                    TakakuY(TakakuCount) = TakakuY(1)
                End If

                For I_Y = 1 To TakakuCount - 1
                    If I_Y = 1 Then
                        D_RET = (TakakuX(I_Y + 1) - TakakuX(TakakuCount - 1)) * TakakuY(I_Y)
                    ElseIf I_Y = TakakuCount - 1 Then
                        D_RET += (TakakuX(1) - TakakuX(I_Y - 1)) * TakakuY(I_Y)
                    Else
                        D_RET += (TakakuX(I_Y + 1) - TakakuX(I_Y - 1)) * TakakuY(I_Y)
                    End If
                Next I_Y
                D_HARI_TOTAL += Math.Abs(D_RET) 'パターン１により加算する。
            End If
        Next I_M

        ' If every outline was degenerate the total is 0, and Fix(0.9)/100 still yields 0.00,
        ' which is written to the box.
        D_HARI_TOTAL = D_HARI_TOTAL / 2000000
        D_HARI_TOTAL = Fix(D_HARI_TOTAL * 100 + 0.9) / 100
        Text小屋裏面積1.Text = Format(D_HARI_TOTAL, "0.00")

    End Sub
    ''' <summary>
    ''' This handler gives the attic area for the floor chosen by Kaidate: a value of 1 maps to
    ''' column-0 code 2 and 2 maps to 3, and rows with column 7 = 3 are summed into Text小屋裏面積2.
    ''' </summary>
    Private Sub Button小屋裏面積計算2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button小屋裏面積計算2.Click
        Dim I_Y As Integer                      ' ループ制御用（高くさ抽出用）
        Dim I_M As Integer                      ' ループ制御用（個別面積用）
        Dim I_Check As Integer                  ' ラインチェック用
        Dim I_KAIDATE As Integer     '階チェック（ライン判定用）

        Dim D_RET As Double                     '面積計算戻り値
        Dim D_HARI_TOTAL As Double              '面積計算合計値

        I_Y = 0
        I_M = 0
        I_Check = 0
        D_HARI_TOTAL = 0
        D_RET = 0
        I_KAIDATE = 0

        If Kaidate = 1 Then    '１の時は、１階にＲ階は存在しないのでＲ＝２と置き換える。
            I_KAIDATE = 2
        ElseIf Kaidate = 2 Then '２の時は、２階にＲ階は存在しないのでＲ＝３と置き換える。
            I_KAIDATE = 3
        End If

        For I_M = 1 To KobetuMensekiCount
            For I_Y = 0 To MensekiCount - 1
                ' For any other Kaidate value I_KAIDATE stays 0, so rows with column 0 equal to 0
                ' are searched. If none match, the method exits without a message, because neither
                ' branch below applies.
                If MensekiData(I_Y, 0) = I_KAIDATE And MensekiData(I_Y, 7) = 3 And MensekiData(I_Y, 8) = I_M Then

                    GoTo KaidanChk1
                End If
            Next I_Y
        Next I_M
        ' The message is chosen by the mapped code, naming the second floor for 3 and the first
        ' floor for 2.
        If I_KAIDATE = 3 Then
            MessageBox.Show("２階の小屋裏ラインは、入力されていません。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        ElseIf I_KAIDATE = 2 Then
            MessageBox.Show("１階の小屋裏ラインは、入力されていません。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
        Exit Sub
KaidanChk1:

        For I_M = 1 To KobetuMensekiCount      '個別面積の数だけ繰り返す

            TakakuCount = 1
            D_RET = 0

            For I_Y = 0 To MensekiCount - 1

                If MensekiData(I_Y, 0) = I_KAIDATE And MensekiData(I_Y, 7) = 3 And MensekiData(I_Y, 8) = I_M Then

                    If TakakuCount = 1 Then
                        TakakuX(1) = MensekiData(I_Y, 1)
                        TakakuY(1) = MensekiData(I_Y, 2)
                        TakakuX(2) = MensekiData(I_Y, 4)
                        TakakuY(2) = MensekiData(I_Y, 5)
                        TakakuCount = 3
                    Else
                        TakakuX(TakakuCount) = MensekiData(I_Y, 4)
                        TakakuY(TakakuCount) = MensekiData(I_Y, 5)
                        TakakuCount += 1
                    End If
                End If
            Next I_Y

            If TakakuCount > 1 Then
                ' The closing test and the vertex count here follow the same rules as in the roof
                ' handler.
                If TakakuX(TakakuCount - 1) >= (TakakuX(1) - SakuzuGosa) And TakakuX(TakakuCount - 1) <= (TakakuX(1) + SakuzuGosa) And TakakuY(TakakuCount - 1) >= (TakakuY(1) - SakuzuGosa) And TakakuY(TakakuCount - 1) <= (TakakuY(1) + SakuzuGosa) Then
                    TakakuX(TakakuCount - 1) = TakakuX(1)
                    TakakuY(TakakuCount - 1) = TakakuY(1)
                    TakakuCount -= 1
                Else
                    TakakuX(TakakuCount) = TakakuX(1)
                    TakakuY(TakakuCount) = TakakuY(1)
                End If

                For I_Y = 1 To TakakuCount - 1
                    If I_Y = 1 Then
                        D_RET = (TakakuX(I_Y + 1) - TakakuX(TakakuCount - 1)) * TakakuY(I_Y)
                    ElseIf I_Y = TakakuCount - 1 Then
                        D_RET += (TakakuX(1) - TakakuX(I_Y - 1)) * TakakuY(I_Y)
                    Else
                        D_RET += (TakakuX(I_Y + 1) - TakakuX(I_Y - 1)) * TakakuY(I_Y)
                    End If
                Next I_Y
                D_HARI_TOTAL += Math.Abs(D_RET) 'パターン１により加算する。
            End If
        Next I_M

        ' The same scaling and round-up as in the roof handler give the two-decimal figure.
        D_HARI_TOTAL = D_HARI_TOTAL / 2000000
        D_HARI_TOTAL = Fix(D_HARI_TOTAL * 100 + 0.9) / 100
        Text小屋裏面積2.Text = Format(D_HARI_TOTAL, "0.00")

    End Sub
    ''' <summary>
    ''' This performs the same computation with column 0 = 2 and column 7 = 3, the combination
    ''' reported as missing first-floor attic lines. It therefore reads the same rows as
    ''' Button小屋裏面積計算2 when Kaidate is 1, and both boxes then show the same value.
    ''' </summary>
    Private Sub Button小屋裏面積計算3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button小屋裏面積計算3.Click
        Dim I_Y As Integer                      ' ループ制御用（高くさ抽出用）
        Dim I_M As Integer                      ' ループ制御用（個別面積用）
        Dim I_Check As Integer                  ' ラインチェック用

        Dim D_RET As Double                     '面積計算戻り値
        Dim D_HARI_TOTAL As Double              '面積計算合計値


        I_Y = 0
        I_M = 0
        I_Check = 0
        D_HARI_TOTAL = 0
        D_RET = 0

        '小屋裏ライン存在チェック
        For I_M = 1 To KobetuMensekiCount
            For I_Y = 0 To MensekiCount - 1
                If MensekiData(I_Y, 0) = 2 And MensekiData(I_Y, 7) = 3 And MensekiData(I_Y, 8) = I_M Then
                    GoTo KaidanChk1
                End If
            Next I_Y
        Next I_M
        MessageBox.Show("１階の小屋裏ラインは、入力されていません。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Exit Sub
KaidanChk1:

        For I_M = 1 To KobetuMensekiCount      '個別面積の数だけ繰り返す

            TakakuCount = 1
            D_RET = 0

            For I_Y = 0 To MensekiCount - 1

                If MensekiData(I_Y, 0) = 2 And MensekiData(I_Y, 7) = 3 And MensekiData(I_Y, 8) = I_M Then

                    If TakakuCount = 1 Then
                        TakakuX(1) = MensekiData(I_Y, 1)
                        TakakuY(1) = MensekiData(I_Y, 2)
                        TakakuX(2) = MensekiData(I_Y, 4)
                        TakakuY(2) = MensekiData(I_Y, 5)
                        TakakuCount = 3
                    Else
                        TakakuX(TakakuCount) = MensekiData(I_Y, 4)
                        TakakuY(TakakuCount) = MensekiData(I_Y, 5)
                        TakakuCount += 1
                    End If

                End If
            Next I_Y

            If TakakuCount > 1 Then
                If TakakuX(TakakuCount - 1) >= (TakakuX(1) - SakuzuGosa) And TakakuX(TakakuCount - 1) <= (TakakuX(1) + SakuzuGosa) And TakakuY(TakakuCount - 1) >= (TakakuY(1) - SakuzuGosa) And TakakuY(TakakuCount - 1) <= (TakakuY(1) + SakuzuGosa) Then
                    TakakuX(TakakuCount - 1) = TakakuX(1)
                    TakakuY(TakakuCount - 1) = TakakuY(1)
                    TakakuCount -= 1
                Else
                    TakakuX(TakakuCount) = TakakuX(1)
                    TakakuY(TakakuCount) = TakakuY(1)
                End If

                For I_Y = 1 To TakakuCount - 1
                    If I_Y = 1 Then
                        D_RET = (TakakuX(I_Y + 1) - TakakuX(TakakuCount - 1)) * TakakuY(I_Y)
                    ElseIf I_Y = TakakuCount - 1 Then
                        D_RET += (TakakuX(1) - TakakuX(I_Y - 1)) * TakakuY(I_Y)
                    Else
                        D_RET += (TakakuX(I_Y + 1) - TakakuX(I_Y - 1)) * TakakuY(I_Y)
                    End If
                Next I_Y
                D_HARI_TOTAL += Math.Abs(D_RET) 'パターン１により加算する。
            End If
        Next I_M

        D_HARI_TOTAL = D_HARI_TOTAL / 2000000
        ' Fix truncates toward zero, but the total is never negative here because each term passed
        ' through Math.Abs, so this step always rounds up as described.
        D_HARI_TOTAL = Fix(D_HARI_TOTAL * 100 + 0.9) / 100
        Text小屋裏面積3.Text = Format(D_HARI_TOTAL, "0.00")

    End Sub

End Class
