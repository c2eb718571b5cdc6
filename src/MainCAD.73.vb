' Checks the three wall tables Kabe1Data, Kabe2Data and Kabe3Data, sized by Kabe1Count, Kabe2Count
' and Kabe3Count, pairwise for rows that occupy the same span on the same floor but carry
' incompatible settings. The pairs are scanned in a fixed order, 1-2, then 1-3, then 2-3, chained
' by GoTo labels. The first conflict found stops the whole search and shows one warning with that
' row's floor and coordinates. The tables and counts are only read here and never written.
Imports System.Drawing.Drawing2D
Imports System.Math

Partial Public Class maincad
    Inherits System.Windows.Forms.Form

#Region "壁仕様重複検討の為のコード"   '2014/08/09 壁仕様重複検討警告ダイアログ追加に伴う追加コード開始

    ''' <summary>
    ''' Has no return value and changes no data, so the caller learns of a conflict only through the
    ''' dialog, and at most one dialog appears per call.
    ''' </summary>
    Private Sub 壁仕様重複検討()

        ' The counters are declared outside the loops because a GoTo out of the inner loop leaves
        ' KabeCounter on the offending row, and the report code then reads that row.
        Dim KabeCounter As Integer = 0
        Dim IdyCount As Integer = 0

        ' If either table is empty, this pair is skipped and control goes straight to the 1-3
        ' check at label2.
        If Kabe1Count = 0 Or Kabe2Count = 0 Then GoTo label2

        For KabeCounter = 0 To Kabe1Count - 1
            For IdyCount = 0 To Kabe2Count - 1
                ' Two rows share a span when floor (column 0), start point (columns 1, 2) and end
                ' point (columns 4, 5) are all equal, so the same span stored with its ends
                ' reversed does not match.
                If Kabe1Data(KabeCounter, 0) = Kabe2Data(IdyCount, 0) And Kabe1Data(KabeCounter, 1) = Kabe2Data(IdyCount, 1) _
                            And Kabe1Data(KabeCounter, 2) = Kabe2Data(IdyCount, 2) And Kabe1Data(KabeCounter, 4) = Kabe2Data(IdyCount, 4) _
                            And Kabe1Data(KabeCounter, 5) = Kabe2Data(IdyCount, 5) Then
                    ' Column 14 codes 0 and 1 count as interchangeable, so any mix of them on both
                    ' rows is accepted without comparing columns 8 and 9.
                    If (Kabe1Data(KabeCounter, 14) = 0 Or Kabe1Data(KabeCounter, 14) = 1) And (Kabe2Data(IdyCount, 14) = 0 _
                        Or Kabe2Data(IdyCount, 14) = 1) Then Continue For
                    ' For codes 2, 3 and 4, a pair is accepted only when both rows carry the same
                    ' code and columns 8 and 9 also agree. A same-code pair with different columns
                    ' 8 or 9 falls through to the final test and is reported.
                    If Kabe1Data(KabeCounter, 14) = 2 And Kabe2Data(IdyCount, 14) = 2 And Kabe1Data(KabeCounter, 8) = Kabe2Data(IdyCount, 8) _
                        And Kabe1Data(KabeCounter, 9) = Kabe2Data(IdyCount, 9) Then Continue For
                    If Kabe1Data(KabeCounter, 14) = 3 And Kabe2Data(IdyCount, 14) = 3 And Kabe1Data(KabeCounter, 8) = Kabe2Data(IdyCount, 8) _
                        And Kabe1Data(KabeCounter, 9) = Kabe2Data(IdyCount, 9) Then Continue For
                    If Kabe1Data(KabeCounter, 14) = 4 And Kabe2Data(IdyCount, 14) = 4 And Kabe1Data(KabeCounter, 8) = Kabe2Data(IdyCount, 8) _
                        And Kabe1Data(KabeCounter, 9) = Kabe2Data(IdyCount, 9) Then Continue For
                    ' Anything not accepted above is a conflict unless both rows are code 5 with
                    ' equal columns 8 and 9, and that includes 0 or 1 paired with 2 to 5, or two
                    ' different codes from 2 to 5. Example: a code 0 row and a code 2 row, both on
                    ' floor 1 from (0,0) to (910,0), pass none of the Continue For tests, so the
                    ' Not is true and the search jumps to label1.
                    If Not (Kabe1Data(KabeCounter, 14) = 5 And Kabe2Data(IdyCount, 14) = 5 And Kabe1Data(KabeCounter, 8) = Kabe2Data(IdyCount, 8) _
                        And Kabe1Data(KabeCounter, 9) = Kabe2Data(IdyCount, 9)) Then
                        GoTo label1
                    End If
                End If
            Next IdyCount
        Next KabeCounter
        ' Reached only when the 1-2 scan completes without a conflict, so the report is skipped
        ' and the 1-3 check runs.
        GoTo label2
label1:
        ' Equal start and end Y (columns 2 and 5) marks a wall running along X. In the example
        ' above Y is 0 ◇ 0, so the X-direction message shows floor 1, X 0 ◇ 910, Y 0 ◇ 0.
        If Kabe1Data(KabeCounter, 2) = Kabe1Data(KabeCounter, 5) Then
            MessageBox.Show("１つの柱間隔に、壁１仕様と壁２仕様が配置されていますが、" & vbCr & _
                            "仕様が異なる場合、変換できません。" & vbCr & vbCr & _
                            "・無開口壁または準耐力壁と有開口壁がある場合" & vbCr & _
                            "・有開口壁が２枚ありますが、開口部の大きさが違っている場合" & vbCr & vbCr & _
                            "下記の位置の壁を確認して下さい。" & vbCr & _
                            "Ｘ方向壁" & vbCr & _
                            "階　数： " & Kabe1Data(KabeCounter, 0) & vbCr & _
                            "Ｘ座標： " & Kabe1Data(KabeCounter, 1) & " ◇ " & Kabe1Data(KabeCounter, 4) & vbCr & _
                            "Ｙ座標： " & Kabe1Data(KabeCounter, 2) & " ◇ " & Kabe1Data(KabeCounter, 5), _
                            "注意", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        ' Equal start and end X marks a wall running along Y. A row meeting both tests already
        ' took the X branch, and a row meeting neither shows no message.
        If Kabe1Data(KabeCounter, 1) = Kabe1Data(KabeCounter, 4) Then
            MessageBox.Show("１つの柱間隔に、壁１仕様と壁２仕様が配置されていますが、" & vbCr & _
                            "仕様が異なる場合、変換できません。" & vbCr & vbCr & _
                            "・無開口壁または準耐力壁と有開口壁がある場合" & vbCr & _
                            "・有開口壁が２枚ありますが、開口部の大きさが違っている場合" & vbCr & vbCr & _
                            "下記の位置の壁を確認して下さい。" & vbCr & _
                            "Ｙ方向壁" & vbCr & _
                            "階　数： " & Kabe1Data(KabeCounter, 0) & vbCr & _
                            "Ｘ座標： " & Kabe1Data(KabeCounter, 1) & " ◇ " & Kabe1Data(KabeCounter, 4) & vbCr & _
                            "Ｙ座標： " & Kabe1Data(KabeCounter, 2) & " ◇ " & Kabe1Data(KabeCounter, 5), _
                            "注意", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        ' When neither direction test holds, the method ends here and the 1-3 and 2-3 checks never
        ' run.
        GoTo label6
label2:

        If Kabe1Count = 0 Or Kabe3Count = 0 Then GoTo label4

        For KabeCounter = 0 To Kabe1Count - 1
            For IdyCount = 0 To Kabe3Count - 1
                ' Same scan as the 1-2 block, but Kabe1Data against Kabe3Data, with identical
                ' acceptance rules for column 14 and columns 8 and 9.
                If Kabe1Data(KabeCounter, 0) = Kabe3Data(IdyCount, 0) And Kabe1Data(KabeCounter, 1) = Kabe3Data(IdyCount, 1) _
                            And Kabe1Data(KabeCounter, 2) = Kabe3Data(IdyCount, 2) And Kabe1Data(KabeCounter, 4) = Kabe3Data(IdyCount, 4) _
                            And Kabe1Data(KabeCounter, 5) = Kabe3Data(IdyCount, 5) Then
                    If (Kabe1Data(KabeCounter, 14) = 0 Or Kabe1Data(KabeCounter, 14) = 1) And (Kabe3Data(IdyCount, 14) = 0 _
                        Or Kabe3Data(IdyCount, 14) = 1) Then Continue For
                    If Kabe1Data(KabeCounter, 14) = 2 And Kabe3Data(IdyCount, 14) = 2 And Kabe1Data(KabeCounter, 8) = Kabe3Data(IdyCount, 8) _
                        And Kabe1Data(KabeCounter, 9) = Kabe3Data(IdyCount, 9) Then Continue For
                    If Kabe1Data(KabeCounter, 14) = 3 And Kabe3Data(IdyCount, 14) = 3 And Kabe1Data(KabeCounter, 8) = Kabe3Data(IdyCount, 8) _
                        And Kabe1Data(KabeCounter, 9) = Kabe3Data(IdyCount, 9) Then Continue For
                    If Kabe1Data(KabeCounter, 14) = 4 And Kabe3Data(IdyCount, 14) = 4 And Kabe1Data(KabeCounter, 8) = Kabe3Data(IdyCount, 8) _
                        And Kabe1Data(KabeCounter, 9) = Kabe3Data(IdyCount, 9) Then Continue For
                    If Not (Kabe1Data(KabeCounter, 14) = 5 And Kabe3Data(IdyCount, 14) = 5 And Kabe1Data(KabeCounter, 8) = Kabe3Data(IdyCount, 8) _
                        And Kabe1Data(KabeCounter, 9) = Kabe3Data(IdyCount, 9)) Then
                        GoTo label3
                    End If
                End If
            Next IdyCount
        Next KabeCounter
        ' No 1-3 conflict was found, so the search continues with the 2-3 pair at label4.
        GoTo label4
label3:
        ' Only the Kabe1Data row is printed. The matching Kabe3Data row has the same floor and
        ' endpoints because that is how the match was made.
        If Kabe1Data(KabeCounter, 2) = Kabe1Data(KabeCounter, 5) Then
            MessageBox.Show("１つの柱間隔に、壁１仕様と壁３仕様が配置されていますが、" & vbCr & _
                            "仕様が異なる場合、変換できません。" & vbCr & vbCr & _
                            "・無開口壁または準耐力壁と有開口壁がある場合" & vbCr & _
                            "・有開口壁が２枚ありますが、開口部の大きさが違っている場合" & vbCr & vbCr & _
                            "下記の位置の壁を確認して下さい。" & vbCr & _
                            "Ｘ方向壁" & vbCr & _
                            "階　数： " & Kabe1Data(KabeCounter, 0) & vbCr & _
                            "Ｘ座標： " & Kabe1Data(KabeCounter, 1) & " ◇ " & Kabe1Data(KabeCounter, 4) & vbCr & _
                            "Ｙ座標： " & Kabe1Data(KabeCounter, 2) & " ◇ " & Kabe1Data(KabeCounter, 5), _
                            "注意", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        If Kabe1Data(KabeCounter, 1) = Kabe1Data(KabeCounter, 4) Then
            MessageBox.Show("１つの柱間隔に、壁１仕様と壁３仕様が配置されていますが、" & vbCr & _
                            "仕様が異なる場合、変換できません。" & vbCr & vbCr & _
                            "・無開口壁または準耐力壁と有開口壁がある場合" & vbCr & _
                            "・有開口壁が２枚ありますが、開口部の大きさが違っている場合" & vbCr & vbCr & _
                            "下記の位置の壁を確認して下さい。" & vbCr & _
                            "Ｙ方向壁" & vbCr & _
                            "階　数： " & Kabe1Data(KabeCounter, 0) & vbCr & _
                            "Ｘ座標： " & Kabe1Data(KabeCounter, 1) & " ◇ " & Kabe1Data(KabeCounter, 4) & vbCr & _
                            "Ｙ座標： " & Kabe1Data(KabeCounter, 2) & " ◇ " & Kabe1Data(KabeCounter, 5), _
                            "注意", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        ' As after label1, a row that is aligned with neither X nor Y ends the method without a
        ' dialog.
        GoTo label6
label4:


        ' This is the last pair, so with either table empty the method ends with no dialog.
        If Kabe2Count = 0 Or Kabe3Count = 0 Then GoTo label6

        For KabeCounter = 0 To Kabe2Count - 1
            For IdyCount = 0 To Kabe3Count - 1
                ' Kabe2Data is the outer table here, so KabeCounter indexes Kabe2Data when label5
                ' is reached.
                If Kabe2Data(KabeCounter, 0) = Kabe3Data(IdyCount, 0) And Kabe2Data(KabeCounter, 1) = Kabe3Data(IdyCount, 1) _
                            And Kabe2Data(KabeCounter, 2) = Kabe3Data(IdyCount, 2) And Kabe2Data(KabeCounter, 4) = Kabe3Data(IdyCount, 4) _
                            And Kabe2Data(KabeCounter, 5) = Kabe3Data(IdyCount, 5) Then
                    If (Kabe2Data(KabeCounter, 14) = 0 Or Kabe2Data(KabeCounter, 14) = 1) And (Kabe3Data(IdyCount, 14) = 0 _
                        Or Kabe3Data(IdyCount, 14) = 1) Then Continue For
                    If Kabe2Data(KabeCounter, 14) = 2 And Kabe3Data(IdyCount, 14) = 2 And Kabe2Data(KabeCounter, 8) = Kabe3Data(IdyCount, 8) _
                        And Kabe2Data(KabeCounter, 9) = Kabe3Data(IdyCount, 9) Then Continue For
                    If Kabe2Data(KabeCounter, 14) = 3 And Kabe3Data(IdyCount, 14) = 3 And Kabe2Data(KabeCounter, 8) = Kabe3Data(IdyCount, 8) _
                        And Kabe2Data(KabeCounter, 9) = Kabe3Data(IdyCount, 9) Then Continue For
                    If Kabe2Data(KabeCounter, 14) = 4 And Kabe3Data(IdyCount, 14) = 4 And Kabe2Data(KabeCounter, 8) = Kabe3Data(IdyCount, 8) _
                        And Kabe2Data(KabeCounter, 9) = Kabe3Data(IdyCount, 9) Then Continue For
                    If Not (Kabe2Data(KabeCounter, 14) = 5 And Kabe3Data(IdyCount, 14) = 5 And Kabe2Data(KabeCounter, 8) = Kabe3Data(IdyCount, 8) _
                        And Kabe2Data(KabeCounter, 9) = Kabe3Data(IdyCount, 9)) Then
                        GoTo label5
                    End If
                End If
            Next IdyCount
        Next KabeCounter
        GoTo label6
label5:
        ' Unlike the earlier reports, this one uses If/ElseIf with no Exit Sub, because label6
        ' follows directly either way.
        If Kabe2Data(KabeCounter, 2) = Kabe2Data(KabeCounter, 5) Then
            MessageBox.Show("１つの柱間隔に、壁２仕様と壁３仕様が配置されていますが、" & vbCr & _
                            "仕様が異なる場合、変換できません。" & vbCr & vbCr & _
                            "・無開口壁または準耐力壁と有開口壁がある場合" & vbCr & _
                            "・有開口壁が２枚ありますが、開口部の大きさが違っている場合" & vbCr & vbCr & _
                            "下記の位置の壁を確認して下さい。" & vbCr & _
                            "Ｘ方向壁" & vbCr & _
                            "階　数： " & Kabe2Data(KabeCounter, 0) & vbCr & _
                            "Ｘ座標： " & Kabe2Data(KabeCounter, 1) & " ◇ " & Kabe2Data(KabeCounter, 4) & vbCr & _
                            "Ｙ座標： " & Kabe2Data(KabeCounter, 2) & " ◇ " & Kabe2Data(KabeCounter, 5), _
                            "注意", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        ElseIf Kabe2Data(KabeCounter, 1) = Kabe2Data(KabeCounter, 4) Then
            MessageBox.Show("１つの柱間隔に、壁２仕様と壁３仕様が配置されていますが、" & vbCr & _
                            "仕様が異なる場合、変換できません。" & vbCr & vbCr & _
                            "・無開口壁または準耐力壁と有開口壁がある場合" & vbCr & _
                            "・有開口壁が２枚ありますが、開口部の大きさが違っている場合" & vbCr & vbCr & _
                            "下記の位置の壁を確認して下さい。" & vbCr & _
                            "Ｙ方向壁" & vbCr & _
                            "階　数： " & Kabe2Data(KabeCounter, 0) & vbCr & _
                            "Ｘ座標： " & Kabe2Data(KabeCounter, 1) & " ◇ " & Kabe2Data(KabeCounter, 4) & vbCr & _
                            "Ｙ座標： " & Kabe2Data(KabeCounter, 2) & " ◇ " & Kabe2Data(KabeCounter, 5), _
                            "注意", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
' Every path through the method, whether or not a conflict was found, ends here or at one of the
' Exit Sub statements.
label6:
    End Sub
#End Region     '2014/08/09 壁仕様重複検討警告ダイアログ追加に伴う追加コード終了

End Class
