Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' This one handler serves all three face buttons. The button's Tag (10, 11 or 12) picks the
    ''' face s and the text box that gets the result. ww builds up over every matching opening and
    ''' wall, and it is written only once, at the end.
    ''' </summary>
    Private Sub Button外壁開口計算1_Click(sender As System.Object, e As System.EventArgs) Handles Button外壁開口計算1.Click, Button外壁開口計算3.Click, Button外壁開口計算2.Click

        ' i indexes the opening rows of KabetyoData. The whole array is walked on every click, and
        ' for each row the three wall arrays are scanned in full, plus the duplicate scans for
        ' wall data 2 and 3.
        Dim i As Integer = 0
        ' k walks the rows of whichever wall array is being scanned. The same variable serves wall
        ' data 1, 2 and 3, and each loop starts it again at 0.
        Dim k As Integer = 0
        ' kk only ever holds 0 or 1. The wall-2 and wall-3 loops read it to choose between adding
        ' a row directly and running a duplicate scan first.
        Dim kk As Integer = 0
        ' l is the index of the duplicate scans. Those loops write it as L, which Visual Basic
        ' treats as this same variable because names are not case-sensitive.
        Dim l As Integer = 0
        ' s is set by the Select Case below. It is then compared with column 0 of every opening
        ' row and every wall row, so data from other faces never reaches ww.
        Dim s As Integer = 0
        ' ww is the only result of the handler. It is never reset inside the loop, so it ends as
        ' the sum over every opening of face s. Each accepted wall adds an amount that was already
        ' cut to two decimals before being stored back into this Single.
        Dim ww As Single = 0
        ' ww1 holds a slanted wall's straight-line length before weighting. Horizontal and
        ' vertical walls use xx - xx1 directly and never touch ww1.
        Dim ww1 As Single = 0
        ' xxx and xxx1 are the high and low ends of the current opening along its own axis. They
        ' are set afresh for each horizontal or vertical opening and are not read by the slanted
        ' branches.
        Dim xxx As Single = 0
        Dim xxx1 As Single = 0
        ' xx and xx1 are the current wall's sorted ends along the same axis as xxx and xxx1. The
        ' containment test and the exact-end duplicate comparisons both read them.
        Dim xx As Single = 0
        Dim xx1 As Single = 0
        ' aa is the opening's slope, cut to three decimals. In the first slanted branch it is the
        ' change in the second coordinate per unit of the first; in the second slanted branch it
        ' is the reverse.
        Dim aa As Double = 0
        ' xx20 and xx21 swap roles between the two slanted branches. In the first, xx20 is an
        ' offset along the first coordinate and xx21 the predicted second coordinate. In the
        ' second, xx21 is the offset along the second coordinate and xx20 the predicted first
        ' coordinate.
        Dim xx20 As Single = 0
        Dim xx21 As Single = 0
        ' kx(5) has six elements, 0 to 5. It holds the current slanted opening's ordered
        ' endpoints, is rewritten for each slanted opening, and is read only inside the slanted
        ' branches.
        Dim kx(5) As Single
        ' kx1 holds the current slanted wall's ordered endpoints. It is rewritten for each wall
        ' row that passes the orientation test, and the duplicate scans compare its four values
        ' with raw record columns.
        Dim kx1(5) As Single

        'データがない場合
        If KabetyoCount = 0 Then
            ' With no opening rows the face's text box keeps its previous text; it is not set to
            ' 0.00.
            Exit Sub
        End If
        ' This exits even when wall data 3 has rows, so wall data 3 alone never produces a total.
        If Kabe1Count = 0 And Kabe2Count = 0 Then
            Exit Sub
        End If

        ' Tag and Kaidate together choose s, the face number kept in column 0 of every record. Tag
        ' 10 maps Kaidate 0, 1, 2 to faces 1, 2, 3. Tag 11 maps Kaidate 1, 2 to faces 1, 2. Tag 12
        ' is always face 1. With any other Kaidate, s keeps its initial 0, and only records whose
        ' column 0 is 0 are summed.
        Select Case sender.tag
            ' sender is typed as Object, so reading tag here is late-bound. The values it is
            ' matched against are the integers 10, 11 and 12.
            Case 10 '外壁面開口面積１
                ' Example: with Kaidate 0, button 10 selects face 1 here and button 12 also
                ' selects face 1, so both show the same total.
                If Kaidate = 0 Then
                    s = 1
                ElseIf Kaidate = 1 Then
                    ' Example: with Kaidate 1, Tag 10 selects face 2 while Tags 11 and 12 both
                    ' select face 1.
                    s = 2
                ElseIf Kaidate = 2 Then
                    s = 3
                End If
            Case 11 '外壁面開口面積２
                If Kaidate = 1 Then
                    s = 1
                ElseIf Kaidate = 2 Then
                    s = 2
                End If
            Case 12 '外壁面開口面積３
                s = 1
        End Select
        ' Openings are visited in array order, and each one contributes on its own. A wall row
        ' that qualifies for two different openings is added once for each, because nothing
        ' records which walls were already counted for an earlier opening.
        For i = 0 To KabetyoCount - 1 '調査する開口部データの数
            ' Column 7 must equal exactly 1. Rows with any other value in column 7, and rows on
            ' other faces, are skipped before any geometry is examined.
            If KabetyoData(i, 0) = s And KabetyoData(i, 7) = 1 Then '面スタイル、削除したものは計算しない
                ' Columns 1, 2 and 4, 5 hold the opening's two endpoints. The branches below split
                ' on equal second coordinates (horizontal), equal first coordinates (vertical), or
                ' neither (slanted).
                If KabetyoData(i, 2) = KabetyoData(i, 5) Then
                    ' Sorts the opening's range so that xxx1 <= xxx, whatever order the endpoints
                    ' were stored in.
                    If Val(KabetyoData(i, 1)) < Val(KabetyoData(i, 4)) Then
                        ' Val yields a Double for each endpoint, so the ordering follows numeric
                        ' value.
                        xxx1 = Val(KabetyoData(i, 1))
                        xxx = Val(KabetyoData(i, 4))
                    Else
                        xxx1 = Val(KabetyoData(i, 4))
                        xxx = Val(KabetyoData(i, 1))
                    End If
                    '     壁情報データ１を計算するかどうか調べる
                    kk = 0
                    ' kk was just cleared for this opening. It records that a wall-1 row, or the
                    ' first wall-2 row, has already contributed, which switches on the duplicate
                    ' checks below. It never carries over from the previous opening.
                    If Kabe1Count <> 0 Then
                        ' Every wall-1 row is tested against this opening, and no duplicate check
                        ' is made among wall-1 rows themselves. Two identical wall-1 rows that
                        ' both qualify are therefore both added.
                        For k = 0 To Kabe1Count - 1 '元壁線
                            ' A row qualifies when it is on face s, its column 14 is above 1.0, it
                            ' is itself horizontal, and its second coordinate is within SakuzuGosa
                            ' of the opening's. Example: with an opening at 3640 and SakuzuGosa 5,
                            ' walls from 3635 to 3645 are accepted.
                            If Kabe1Data(k, 0) = s And Val(Kabe1Data(k, 14)) > 1.0 And KabetyoData(i, 2) - SakuzuGosa <= Kabe1Data(k, 2) And KabetyoData(i, 2) + SakuzuGosa >= Kabe1Data(k, 2) And Kabe1Data(k, 2) = Kabe1Data(k, 5) Then
                                ' The wall's own ends along the opening's axis are sorted the same
                                ' way, so the containment test below compares low with low and
                                ' high with high.
                                If Val(Kabe1Data(k, 1)) < Val(Kabe1Data(k, 4)) Then
                                    xx1 = Val(Kabe1Data(k, 1))
                                    xx = Val(Kabe1Data(k, 4))
                                Else
                                    xx1 = Val(Kabe1Data(k, 4))
                                    xx = Val(Kabe1Data(k, 1))
                                End If
                                ' Only walls lying wholly inside the opening's range count. A wall
                                ' that sticks out past either end of the opening adds nothing at
                                ' all, not even the overlapping part.
                                If xxx1 <= xx1 And xx <= xxx Then
                                    kk = 1
                                    ' The length is multiplied by column 9, divided by 10000,
                                    ' truncated with Fix and divided by 100. Each wall therefore
                                    ' adds a value cut off, not rounded, to two decimals. Example:
                                    ' 1820 × 1250 / 10000 = 227.5, Fix gives 227, so 2.27 is
                                    ' added.
                                    ww = ww + Fix(Math.Abs(xx - xx1) * Kabe1Data(k, 9) / 10000) / 100
                                End If
                            End If
                        Next
                    End If

                    '        壁情報データ２を計算するかどうか調べる
                    If Kabe2Count <> 0 Then
                        ' Wall-2 rows are scanned only after all wall-1 rows, so kk already shows
                        ' whether any wall-1 row matched this opening.
                        For k = 0 To Kabe2Count - 1 '副壁線1
                            ' Same qualifying test as for wall data 1, applied to wall-2 rows.
                            If Kabe2Data(k, 0) = s And Val(Kabe2Data(k, 14)) > 1.0 And KabetyoData(i, 2) - SakuzuGosa <= Kabe2Data(k, 2) And KabetyoData(i, 2) + SakuzuGosa >= Kabe2Data(k, 2) And Kabe2Data(k, 2) = Kabe2Data(k, 5) Then
                                If Val(Kabe2Data(k, 1)) < Val(Kabe2Data(k, 4)) Then
                                    xx1 = Val(Kabe2Data(k, 1))
                                    xx = Val(Kabe2Data(k, 4))
                                Else
                                    xx1 = Val(Kabe2Data(k, 4))
                                    xx = Val(Kabe2Data(k, 1))
                                End If
                                ' Containment is inclusive. A wall whose ends coincide exactly
                                ' with the opening's ends still counts.
                                If xxx1 <= xx1 And xx <= xxx Then

                                    ' When no wall-1 row matched, the first qualifying wall-2 row
                                    ' is counted without any check. It then sets kk, so every
                                    ' later wall-2 and wall-3 row for this opening goes through
                                    ' the duplicate check.
                                    If kk = 0 Then
                                        '              元壁面に一つでも重なる部分があったら
                                        kk = 1
                                        ' A zero-length wall-2 row that passes the tests still
                                        ' sets kk while adding 0, because xx - xx1 is 0. That
                                        ' alone switches every later wall-2 and wall-3 row of this
                                        ' opening to the duplicate scan.
                                        ww = ww + Fix(Math.Abs(xx - xx1) * Kabe2Data(k, 9) / 10000) / 100
                                    ElseIf kk = 1 Then
                                        '              壁情報データ２同士が重なってしまう場合
                                        For L = 0 To Kabe1Count - 1
                                            ' The duplicate check compares the line position and
                                            ' both sorted endpoints exactly, with no SakuzuGosa
                                            ' margin. A segment that differs by any amount is not
                                            ' treated as a duplicate. xx1 and xx still hold the
                                            ' current wall-2 range here, so this loop must not
                                            ' reuse those variables.
                                            If Kabe1Data(L, 0) = s And KabetyoData(i, 2) = Kabe1Data(L, 2) And Kabe1Data(L, 2) = Kabe1Data(L, 5) Then
                                                ' The wall-1 row is compared in whichever order its
                                                ' ends are stored, which gives the same result as
                                                ' sorting it first. Column 14 and containment are
                                                ' not tested here, so even a wall-1 row that was
                                                ' never counted can cause the skip. Its line is
                                                ' matched against the opening's position, not the
                                                ' wall-2 row's own.
                                                If Val(Kabe1Data(L, 1)) < Val(Kabe1Data(L, 4)) Then
                                                    ' Example: a wall-2 row sorted to 0 and 910, and a
                                                    ' wall-1 row stored as 0 then 910 on the opening's
                                                    ' exact line. The ascending branch matches both ends
                                                    ' and the wall-2 row adds nothing.
                                                    If xx1 = Val(Kabe1Data(L, 1)) And xx = Val(Kabe1Data(L, 4)) Then
                                                        ' Label 30000 sits directly before Next, so this
                                                        ' jump drops only the current wall-2 row and carries
                                                        ' on with the next k, like Continue For.
                                                        GoTo 30000
                                                    End If
                                                Else
                                                    ' A wall-1 row with equal first coordinates also
                                                    ' lands in this branch. Pairing column 4 with xx1
                                                    ' and column 1 with xx still matches a row with the
                                                    ' same two values.
                                                    If xx1 = Val(Kabe1Data(L, 4)) And xx = Val(Kabe1Data(L, 1)) Then
                                                        GoTo 30000
                                                    End If
                                                End If
                                            End If
                                        Next
                                        ' Reached only when no wall-1 row on the same line has
                                        ' identical endpoints.
                                        ww = ww + Fix(Math.Abs(xx - xx1) * Kabe2Data(k, 9) / 10000) / 100
                                    End If
                                End If
                            End If
30000:
                        Next
                    End If

                    '        壁情報データ３を計算するかどうか調べる
                    If Kabe3Count <> 0 Then
                        ' Wall-3 rows are scanned last. kk here tells whether wall data 1, or the
                        ' first qualifying wall-2 row, has already contributed for this opening.
                        For k = 0 To Kabe3Count - 1 '副壁線2
                            ' The five conditions match those for wall data 1 and 2. The position
                            ' tolerance is applied to the wall's column 2 around the opening's
                            ' column 2.
                            If Kabe3Data(k, 0) = s And Val(Kabe3Data(k, 14)) > 1.0 And KabetyoData(i, 2) - SakuzuGosa <= Kabe3Data(k, 2) And KabetyoData(i, 2) + SakuzuGosa >= Kabe3Data(k, 2) And Kabe3Data(k, 2) = Kabe3Data(k, 5) Then
                                If Val(Kabe3Data(k, 1)) < Val(Kabe3Data(k, 4)) Then
                                    xx1 = Val(Kabe3Data(k, 1))
                                    xx = Val(Kabe3Data(k, 4))
                                Else
                                    xx1 = Val(Kabe3Data(k, 4))
                                    xx = Val(Kabe3Data(k, 1))
                                End If
                                If xxx1 <= xx1 And xx <= xxx Then
                                    ' Unlike wall data 2, a wall-3 row counted here leaves kk at
                                    ' 0, so later wall-3 rows of the same opening are also counted
                                    ' without the duplicate check.
                                    If kk = 0 Then
                                        '              元壁面に一つもかぶっていない場合は計算する
                                        ww = ww + Fix(Math.Abs(xx - xx1) * Kabe3Data(k, 9) / 10000) / 100
                                    ElseIf kk = 1 Then
                                        '              壁情報データ2と壁情報データ3が重なる場合
                                        '              壁情報データ1と壁情報データ3が重なる場合
                                        For L = 0 To Kabe1Count - 1
                                            ' A wall-3 row is checked against both wall data 1 and
                                            ' wall data 2. A match in either one skips it through
                                            ' label 30001.
                                            If Kabe1Data(L, 0) = s And KabetyoData(i, 2) = Kabe1Data(L, 2) And Kabe1Data(L, 2) = Kabe1Data(L, 5) Then
                                                ' Wall-1 rows are checked first. A match jumps
                                                ' straight to 30001, and the wall-2 scan below is
                                                ' then not run for this wall-3 row.
                                                If Val(Kabe1Data(L, 1)) < Val(Kabe1Data(L, 4)) Then
                                                    If xx1 = Val(Kabe1Data(L, 1)) And xx = Val(Kabe1Data(L, 4)) Then
                                                        GoTo 30001
                                                    End If
                                                Else
                                                    If xx1 = Val(Kabe1Data(L, 4)) And xx = Val(Kabe1Data(L, 1)) Then
                                                        GoTo 30001
                                                    End If
                                                End If
                                            End If
                                        Next
                                        ' Same exact-endpoint comparison as the loop above, run
                                        ' against wall data 2.
                                        For L = 0 To Kabe2Count - 1
                                            ' Every wall-2 row on face s that is horizontal and
                                            ' lies exactly on the opening's line is a candidate.
                                            ' That includes rows skipped above and rows that
                                            ' failed the column 14 test.
                                            If Kabe2Data(L, 0) = s And KabetyoData(i, 2) = Kabe2Data(L, 2) And Kabe2Data(L, 2) = Kabe2Data(L, 5) Then
                                                If Val(Kabe2Data(L, 1)) < Val(Kabe2Data(L, 4)) Then
                                                    If xx1 = Val(Kabe2Data(L, 1)) And xx = Val(Kabe2Data(L, 4)) Then
                                                        GoTo 30001
                                                    End If
                                                Else
                                                    If xx1 = Val(Kabe2Data(L, 4)) And xx = Val(Kabe2Data(L, 1)) Then
                                                        GoTo 30001
                                                    End If
                                                End If
                                            End If
                                        Next
                                        ' Reached only when neither wall data 1 nor wall data 2
                                        ' holds a row on this line with the same two ends. The
                                        ' wall-3 row's own column 9 is the weight.
                                        ww = ww + Fix(Math.Abs(xx - xx1) * Kabe3Data(k, 9) / 10000) / 100
                                    End If
                                End If
                            End If
30001:
                        Next
                    End If
                ElseIf KabetyoData(i, 1) = KabetyoData(i, 4) Then
                    ' For a vertical opening the roles of the axes are swapped. The range comes
                    ' from columns 2 and 5, and walls must be vertical and share column 1 within
                    ' SakuzuGosa.
                    If Val(KabetyoData(i, 2)) < Val(KabetyoData(i, 5)) Then
                        ' Example: an opening stored from 2730 down to 910 gives xxx1 = 910 and
                        ' xxx = 2730.
                        xxx1 = Val(KabetyoData(i, 2))
                        xxx = Val(KabetyoData(i, 5))
                    Else
                        xxx1 = Val(KabetyoData(i, 5))
                        xxx = Val(KabetyoData(i, 2))
                    End If
                    '        壁情報データ１を計算するかどうか調べる
                    kk = 0
                    ' kk was reset just above, so a vertical opening also starts with no wall
                    ' counted.
                    If Kabe1Count <> 0 Then
                        For k = 0 To Kabe1Count - 1 '元壁線
                            ' Example: an opening at first coordinate 4550 with SakuzuGosa 5
                            ' accepts walls whose column 1 lies between 4545 and 4555. The wall's
                            ' column 1 must also equal its column 4.
                            If Kabe1Data(k, 0) = s And Val(Kabe1Data(k, 14)) > 1.0 And KabetyoData(i, 1) - SakuzuGosa <= Kabe1Data(k, 1) And KabetyoData(i, 1) + SakuzuGosa >= Kabe1Data(k, 1) And Kabe1Data(k, 1) = Kabe1Data(k, 4) Then
                                ' The wall's range comes from columns 2 and 5, the same axis as
                                ' the opening's range.
                                If Val(Kabe1Data(k, 2)) < Val(Kabe1Data(k, 5)) Then
                                    xx1 = Val(Kabe1Data(k, 2))
                                    xx = Val(Kabe1Data(k, 5))
                                Else
                                    xx1 = Val(Kabe1Data(k, 5))
                                    xx = Val(Kabe1Data(k, 2))
                                End If
                                ' Example: for an opening from 910 to 2730, a wall from 910 to
                                ' 1820 passes. A wall from 0 to 1820 fails because it reaches
                                ' below 910, and it adds nothing.
                                If xxx1 <= xx1 And xx <= xxx Then
                                    kk = 1
                                    ' Example: a 910 wall with column 9 at 2400 gives 910 × 2400 /
                                    ' 10000 = 218.4. Fix gives 218, so 2.18 is added.
                                    ww = ww + Fix(Math.Abs(xx - xx1) * Kabe1Data(k, 9) / 10000) / 100
                                End If
                            End If
                        Next
                    End If

                    '        壁情報データ２を計算するかどうか調べる
                    If Kabe2Count <> 0 Then
                        ' Wall-2 rows for a vertical opening are selected and counted as in the
                        ' horizontal branch, with the two axes swapped.
                        For k = 0 To Kabe2Count - 1 '副壁線1
                            If Kabe2Data(k, 0) = s And Val(Kabe2Data(k, 14)) > 1.0 And KabetyoData(i, 1) - SakuzuGosa <= Kabe2Data(k, 1) And KabetyoData(i, 1) + SakuzuGosa >= Kabe2Data(k, 1) And Kabe2Data(k, 1) = Kabe2Data(k, 4) Then
                                If Val(Kabe2Data(k, 2)) < Val(Kabe2Data(k, 5)) Then
                                    xx1 = Val(Kabe2Data(k, 2))
                                    xx = Val(Kabe2Data(k, 5))
                                Else
                                    xx1 = Val(Kabe2Data(k, 5))
                                    xx = Val(Kabe2Data(k, 2))
                                End If
                                If xxx1 <= xx1 And xx <= xxx Then
                                    ' kk still 0 here means no wall-1 row matched this vertical
                                    ' opening.
                                    If kk = 0 Then
                                        '              元壁面に一つでも重なる部分があったら
                                        kk = 1
                                        ww = ww + Fix(Math.Abs(xx - xx1) * Kabe2Data(k, 9) / 10000) / 100
                                    ElseIf kk = 1 Then
                                        '              壁情報データ２同士が重なってしまう場合
                                        For L = 0 To Kabe1Count - 1
                                            ' In this duplicate scan, the wall-1 row's column 1
                                            ' must equal the opening's column 1 exactly, and the
                                            ' wall-1 row must itself be vertical.
                                            If Kabe1Data(L, 0) = s And KabetyoData(i, 1) = Kabe1Data(L, 1) And Kabe1Data(L, 1) = Kabe1Data(L, 4) Then
                                                If Val(Kabe1Data(L, 2)) < Val(Kabe1Data(L, 5)) Then
                                                    ' The wall-1 row's ends from columns 2 and 5 are
                                                    ' compared exactly with xx1 and xx.
                                                    If xx1 = Val(Kabe1Data(L, 2)) And xx = Val(Kabe1Data(L, 5)) Then
                                                        GoTo 40000
                                                    End If
                                                Else
                                                    If xx1 = Val(Kabe1Data(L, 5)) And xx = Val(Kabe1Data(L, 2)) Then
                                                        GoTo 40000
                                                    End If
                                                End If
                                            End If
                                        Next
                                        ' Reached only when the scan found no identical wall-1
                                        ' row. Otherwise label 40000 moves straight on to the next
                                        ' wall-2 row.
                                        ww = ww + Fix(Math.Abs(xx - xx1) * Kabe2Data(k, 9) / 10000) / 100
                                    End If
                                End If
                            End If
40000:
                        Next
                    End If
                    '        壁情報データ３を計算するかどうか調べる
                    If Kabe3Count <> 0 Then
                        ' Wall-3 rows of a vertical opening follow the same rule as for horizontal
                        ' ones. They are added outright while kk is 0; otherwise they are added
                        ' only when no wall-1 or wall-2 row has the same ends.
                        For k = 0 To Kabe3Count - 1 '副壁線2
                            If Kabe3Data(k, 0) = s And Val(Kabe3Data(k, 14)) > 1.0 And KabetyoData(i, 1) - SakuzuGosa <= Kabe3Data(k, 1) And KabetyoData(i, 1) + SakuzuGosa >= Kabe3Data(k, 1) And Kabe3Data(k, 1) = Kabe3Data(k, 4) Then
                                If Val(Kabe3Data(k, 2)) < Val(Kabe3Data(k, 5)) Then
                                    xx1 = Val(Kabe3Data(k, 2))
                                    xx = Val(Kabe3Data(k, 5))
                                Else
                                    xx1 = Val(Kabe3Data(k, 5))
                                    xx = Val(Kabe3Data(k, 2))
                                End If
                                If xxx1 <= xx1 And xx <= xxx Then
                                    ' While kk is 0, several wall-3 rows that are identical to
                                    ' each other are all added.
                                    If kk = 0 Then
                                        '              元壁面に一つもかぶっていない場合は計算する
                                        ww = ww + Fix(Math.Abs(xx - xx1) * Kabe3Data(k, 9) / 10000) / 100
                                    ElseIf kk = 1 Then
                                        '              壁情報データ2と壁情報データ3が重なる場合
                                        '              壁情報データ1と壁情報データ3が重なる場合
                                        For L = 0 To Kabe1Count - 1
                                            If Kabe1Data(L, 0) = s And KabetyoData(i, 1) = Kabe1Data(L, 1) And Kabe1Data(L, 1) = Kabe1Data(L, 4) Then
                                                If Val(Kabe1Data(L, 2)) < Val(Kabe1Data(L, 5)) Then
                                                    If xx1 = Val(Kabe1Data(L, 2)) And xx = Val(Kabe1Data(L, 5)) Then
                                                        GoTo 40001
                                                    End If
                                                Else
                                                    If xx1 = Val(Kabe1Data(L, 5)) And xx = Val(Kabe1Data(L, 2)) Then
                                                        GoTo 40001
                                                    End If
                                                End If
                                            End If
                                        Next
                                        ' Reached only when no wall-1 row matched. A vertical
                                        ' wall-2 row on the opening's exact column 1 with the same
                                        ' ends skips this wall-3 row.
                                        For L = 0 To Kabe2Count - 1
                                            If Kabe2Data(L, 0) = s And KabetyoData(i, 1) = Kabe2Data(L, 1) And Kabe2Data(L, 1) = Kabe2Data(L, 4) Then
                                                If Val(Kabe2Data(L, 2)) < Val(Kabe2Data(L, 5)) Then
                                                    If xx1 = Val(Kabe2Data(L, 2)) And xx = Val(Kabe2Data(L, 5)) Then
                                                        GoTo 40001
                                                    End If
                                                Else
                                                    If xx1 = Val(Kabe2Data(L, 5)) And xx = Val(Kabe2Data(L, 2)) Then
                                                        GoTo 40001
                                                    End If
                                                End If
                                            End If
                                        Next
                                        ' This wall-3 row's weighted length is added with the same
                                        ' cut to two decimals used everywhere else.
                                        ww = ww + Fix(Math.Abs(xx - xx1) * Kabe3Data(k, 9) / 10000) / 100
                                    End If
                                End If
                            End If
40001:
                        Next

                    End If

                Else
                    ' For a slanted opening, the longer axis decides the ordering. When |dx| >=
                    ' |dy| the endpoints are ordered by the first coordinate; otherwise the branch
                    ' further down orders them by the second.
                    If Math.Abs(KabetyoData(i, 4) - KabetyoData(i, 1)) >= Math.Abs(KabetyoData(i, 5) - KabetyoData(i, 2)) Then
                        ' Example: an opening stored as (3000, 500) to (1000, 1500) goes to the
                        ' Else branch. It becomes kx(1) = 1000, kx(2) = 1500, kx(4) = 3000, kx(5)
                        ' = 500.
                        If KabetyoData(i, 1) < KabetyoData(i, 4) Then
                            ' kx holds the opening ordered so that kx(1) <= kx(4). kx(2) and kx(5)
                            ' move together with their x values, so kx(2) can be larger than
                            ' kx(5). Slots 1, 2, 4 and 5 mirror the record's column numbers; slots
                            ' 0 and 3 are never used.
                            kx(1) = KabetyoData(i, 1) : kx(2) = KabetyoData(i, 2) : kx(4) = KabetyoData(i, 4) : kx(5) = KabetyoData(i, 5)
                        Else
                            kx(1) = KabetyoData(i, 4) : kx(2) = KabetyoData(i, 5) : kx(4) = KabetyoData(i, 1) : kx(5) = KabetyoData(i, 2)
                        End If
                        '       壁情報データ１を計算するかどうか調べる
                        kk = 0
                        ' kk starts at 0 for this slanted opening, just as in the horizontal and
                        ' vertical branches.
                        If Kabe1Count <> 0 Then
                            ' For slanted openings, a wall-1 row needs only face s and column 14
                            ' above 1.0 to go on. Its position is then judged by the band test and
                            ' the line-prediction tests.
                            For k = 0 To Kabe1Count - 1 '元壁線
                                If Kabe1Data(k, 0) = s And Val(Kabe1Data(k, 14)) > 1.0 Then
                                    '         線分の計算する部分を求める
                                    If Math.Abs(Kabe1Data(k, 4) - Kabe1Data(k, 1)) >= Math.Abs(Kabe1Data(k, 5) - Kabe1Data(k, 2)) Then
                                        ' Reached only for walls whose first-coordinate span is at
                                        ' least their second-coordinate span, the same orientation
                                        ' as the opening. Steeper walls are ignored for this
                                        ' opening.
                                        If Kabe1Data(k, 1) < Kabe1Data(k, 4) Then
                                            kx1(1) = Kabe1Data(k, 1) : kx1(2) = Kabe1Data(k, 2) : kx1(4) = Kabe1Data(k, 4) : kx1(5) = Kabe1Data(k, 5)
                                        Else
                                            kx1(1) = Kabe1Data(k, 4) : kx1(2) = Kabe1Data(k, 5) : kx1(4) = Kabe1Data(k, 1) : kx1(5) = Kabe1Data(k, 2)
                                        End If
                                        ' Both of the wall's second coordinates must lie in the
                                        ' band from kx(2) - SakuzuGosa to kx(5) + SakuzuGosa.
                                        If kx(2) - SakuzuGosa <= kx1(2) And kx(5) + SakuzuGosa >= kx1(2) And kx(2) - SakuzuGosa <= kx1(5) And kx(5) + SakuzuGosa >= kx1(5) Then
                                            ' aa is (kx(5) - kx(2)) / (kx(4) - kx(1)), truncated
                                            ' toward zero to three decimals. Example: 1000 over
                                            ' 300 gives 3333.33 after the × 1000, Fix gives 3333,
                                            ' so aa = 3.333. Equal first coordinates were taken
                                            ' by the vertical branch above, so kx(4) and kx(1)
                                            ' differ here.
                                            aa = Fix(((Val(kx(5)) - Val(kx(2))) * 1000) / (Val(kx(4)) - Val(kx(1)))) / 1000
                                            ' There are three placements of the wall. It may start
                                            ' at the opening's first point (within SakuzuGosa),
                                            ' start at its second point, or sit anywhere else, in
                                            ' which case both wall endpoints are tested.
                                            If Val(kx1(1)) >= Val(kx(1)) - SakuzuGosa And Val(kx1(1)) <= Val(kx(1)) + SakuzuGosa And Val(kx1(2)) >= Val(kx(2)) - SakuzuGosa And Val(kx1(2)) <= Val(kx(2)) + SakuzuGosa Then
                                                ' First placement: the wall starts at the opening's
                                                ' first point, so xx20 is how far the wall's far end
                                                ' lies from that point along the first coordinate.
                                                xx20 = Val(kx1(4)) - Val(kx(1))
                                                ' xx21 is the value predicted from the
                                                ' first-coordinate offset using aa and kx(2),
                                                ' truncated to one decimal. It is then compared with
                                                ' the wall's endpoint within SakuzuGosa.
                                                xx21 = Fix((xx20 * aa + Val(kx(2))) * 10) / 10
                                                ' Example: an opening from (0, 0) to (1000, 500)
                                                ' gives aa = 0.5. A wall from (0, 0) to (600, 300)
                                                ' has xx20 = 600 and xx21 = 300, which matches
                                                ' kx1(5) = 300, so the wall passes.
                                                If Val(kx1(5)) - SakuzuGosa <= xx21 And Val(kx1(5)) + SakuzuGosa >= xx21 Then
                                                    kk = 1
                                                    ' Slanted walls add their straight-line length
                                                    ' before the weight is applied. Example: endpoints
                                                    ' 300 apart on one axis and 400 on the other give
                                                    ' 500.
                                                    ww1 = Math.Sqrt((Math.Pow(Math.Abs(Val(kx1(1)) - Val(kx1(4))), 2) + Math.Pow(Math.Abs(Val(kx1(2)) - Val(kx1(5))), 2)))
                                                    ' Example continued: the length is √(600² + 300²) ≈
                                                    ' 670.82. With column 9 at 1250 this gives 83.85,
                                                    ' Fix gives 83, so 0.83 is added.
                                                    ww = ww + Fix(ww1 * Kabe1Data(k, 9) / 10000) / 100
                                                End If
                                            ElseIf Val(kx1(1)) >= Val(kx(4)) - SakuzuGosa And Val(kx1(1)) <= Val(kx(4)) + SakuzuGosa And Val(kx1(2)) >= Val(kx(5)) - SakuzuGosa And Val(kx1(2)) <= Val(kx(5)) + SakuzuGosa Then
                                                ' Second placement: the wall starts at the opening's
                                                ' second point. Only the wall's start is tested
                                                ' against the line here, using its offset from
                                                ' kx(1).
                                                xx20 = Val(kx1(1)) - Val(kx(1))
                                                xx21 = Fix((xx20 * aa + Val(kx(2))) * 10) / 10
                                                If Val(kx1(2)) - SakuzuGosa <= xx21 And Val(kx1(2)) + SakuzuGosa >= xx21 Then
                                                    kk = 1
                                                    ww1 = Math.Sqrt((Math.Pow(Math.Abs(Val(kx1(1)) - Val(kx1(4))), 2) + Math.Pow(Math.Abs(Val(kx1(2)) - Val(kx1(5))), 2)))
                                                    ww = ww + Fix(ww1 * Kabe1Data(k, 9) / 10000) / 100
                                                End If
                                            Else
                                                ' Third placement: the wall's start is tested first.
                                                ' If it fails, the end test is never reached and the
                                                ' wall adds nothing.
                                                xx20 = Val(kx1(1)) - Val(kx(1))
                                                xx21 = Fix((xx20 * aa + Val(kx(2))) * 10) / 10
                                                If Val(kx1(2)) - SakuzuGosa <= xx21 And Val(kx1(2)) + SakuzuGosa >= xx21 Then
                                                    ' The end test reuses xx20 and xx21, overwriting the
                                                    ' values computed for the start.
                                                    xx20 = Val(kx1(4)) - Val(kx(1))
                                                    xx21 = Fix((xx20 * aa + Val(kx(2))) * 10) / 10
                                                    If Val(kx1(5)) - SakuzuGosa <= xx21 And Val(kx1(5)) + SakuzuGosa >= xx21 Then
                                                        kk = 1
                                                        ww1 = Math.Sqrt((Math.Pow(Math.Abs(Val(kx1(1)) - Val(kx1(4))), 2) + Math.Pow(Math.Abs(Val(kx1(2)) - Val(kx1(5))), 2)))
                                                        ww = ww + Fix(ww1 * Kabe1Data(k, 9) / 10000) / 100
                                                    End If
                                                End If
                                            End If
                                        End If
                                    End If
                                End If
                            Next
                        End If
                        '       壁情報データ２を計算するかどうか調べる
                        If Kabe2Count <> 0 Then
                            ' Wall-2 rows go through the same orientation, band and placement
                            ' tests as wall data 1. Here a failure jumps to 35000 instead of being
                            ' nested.
                            For k = 0 To Kabe2Count - 1 '副壁線1
                                If Kabe2Data(k, 0) = s And Val(Kabe2Data(k, 14)) > 1.0 Then
                                    '         線分の計算する部分を求める
                                    If Math.Abs(Kabe2Data(k, 4) - Kabe2Data(k, 1)) >= Math.Abs(Kabe2Data(k, 5) - Kabe2Data(k, 2)) Then
                                        If Kabe2Data(k, 1) < Kabe2Data(k, 4) Then
                                            kx1(1) = Kabe2Data(k, 1) : kx1(2) = Kabe2Data(k, 2) : kx1(4) = Kabe2Data(k, 4) : kx1(5) = Kabe2Data(k, 5)
                                        Else
                                            kx1(1) = Kabe2Data(k, 4) : kx1(2) = Kabe2Data(k, 5) : kx1(4) = Kabe2Data(k, 1) : kx1(5) = Kabe2Data(k, 2)
                                        End If
                                        If kx(2) - SakuzuGosa <= kx1(2) And kx(5) + SakuzuGosa >= kx1(2) And kx(2) - SakuzuGosa <= kx1(5) And kx(5) + SakuzuGosa >= kx1(5) Then
                                            aa = Fix(((Val(kx(5)) - Val(kx(2))) * 1000) / (Val(kx(4)) - Val(kx(1)))) / 1000
                                            If Val(kx1(1)) >= Val(kx(1)) - SakuzuGosa And Val(kx1(1)) <= Val(kx(1)) + SakuzuGosa And Val(kx1(2)) >= Val(kx(2)) - SakuzuGosa And Val(kx1(2)) <= Val(kx(2)) + SakuzuGosa Then
                                                xx20 = Val(kx1(4)) - Val(kx(1))
                                                xx21 = Fix((xx20 * aa + Val(kx(2))) * 10) / 10
                                                ' A wall endpoint off the opening's line drops only
                                                ' this wall-2 row; label 35000 sits directly before
                                                ' Next.
                                                If Not (Val(kx1(5)) - SakuzuGosa <= xx21 And Val(kx1(5)) + SakuzuGosa >= xx21) Then GoTo 35000
                                            ElseIf Val(kx1(1)) >= Val(kx(4)) - SakuzuGosa And Val(kx1(1)) <= Val(kx(4)) + SakuzuGosa And Val(kx1(2)) >= Val(kx(5)) - SakuzuGosa And Val(kx1(2)) <= Val(kx(5)) + SakuzuGosa Then
                                                xx20 = Val(kx1(1)) - Val(kx(1))
                                                xx21 = Fix((xx20 * aa + Val(kx(2))) * 10) / 10
                                                If Not (Val(kx1(2)) - SakuzuGosa <= xx21 And Val(kx1(2)) + SakuzuGosa >= xx21) Then GoTo 35000
                                            Else
                                                xx20 = Val(kx1(1)) - Val(kx(1))
                                                xx21 = Fix((xx20 * aa + Val(kx(2))) * 10) / 10
                                                If Not (Val(kx1(2)) - SakuzuGosa <= xx21 And Val(kx1(2)) + SakuzuGosa >= xx21) Then GoTo 35000
                                                xx20 = Val(kx1(4)) - Val(kx(1))
                                                xx21 = Fix((xx20 * aa + Val(kx(2))) * 10) / 10
                                                If Not (Val(kx1(5)) - SakuzuGosa <= xx21 And Val(kx1(5)) + SakuzuGosa >= xx21) Then GoTo 35000
                                            End If
                                            ' Reached only when every endpoint test above has
                                            ' passed.
                                            If kk = 0 Then
                                                '              元壁面に一つでも重なる部分があったら
                                                kk = 1
                                                ' This is the first wall-2 row of a slanted opening
                                                ' with no wall-1 match. kk has just become 1, and
                                                ' the wall-2 row's own column 9 is the weight.
                                                ww1 = Math.Sqrt((Math.Pow(Math.Abs(Val(kx1(1)) - Val(kx1(4))), 2) + Math.Pow(Math.Abs(Val(kx1(2)) - Val(kx1(5))), 2)))
                                                ww = ww + Fix(ww1 * Kabe2Data(k, 9) / 10000) / 100
                                            ElseIf kk = 1 Then
                                                '              壁情報データ２同士が重なってしまう場合
                                                For L = 0 To Kabe1Count - 1
                                                    ' The four endpoint values must match exactly for
                                                    ' the row to be skipped; there is no SakuzuGosa
                                                    ' margin in this comparison.
                                                    If Kabe1Data(L, 0) = s Then
                                                        ' Only the face selects candidate wall-1 rows here.
                                                        ' No orientation, line or column 14 test applies, so
                                                        ' any wall-1 row on face s with the same four values
                                                        ' causes the skip.
                                                        If Kabe1Data(L, 1) < Kabe1Data(L, 4) Then
                                                            If kx1(1) = Kabe1Data(L, 1) And kx1(2) = Kabe1Data(L, 2) And kx1(4) = Kabe1Data(L, 4) And kx1(5) = Kabe1Data(L, 5) Then
                                                                GoTo 35000
                                                            End If
                                                        Else
                                                            If kx1(1) = Kabe1Data(L, 4) And kx1(2) = Kabe1Data(L, 5) And kx1(4) = Kabe1Data(L, 1) And kx1(5) = Kabe1Data(L, 2) Then
                                                                GoTo 35000
                                                            End If
                                                        End If
                                                    End If
                                                Next
                                                ' Reached only when no wall-1 row on face s has the
                                                ' same four endpoint values.
                                                ww1 = Math.Sqrt((Math.Pow(Math.Abs(Val(kx1(1)) - Val(kx1(4))), 2) + Math.Pow(Math.Abs(Val(kx1(2)) - Val(kx1(5))), 2)))
                                                ww = ww + Fix(ww1 * Kabe2Data(k, 9) / 10000) / 100
                                            End If
                                        End If
                                    End If
                                End If
35000:
                            Next

                        End If
                        '        壁情報データ３を計算するかどうか調べる
                        If Kabe3Count <> 0 Then
                            ' Wall-3 rows go through the same filters as wall data 2, with every
                            ' failure jumping to 31000.
                            For k = 0 To Kabe3Count - 1 '副壁線2
                                If Kabe3Data(k, 0) = s And Val(Kabe3Data(k, 14)) > 1.0 Then
                                    '         線分の計算する部分を求める
                                    If Math.Abs(Kabe3Data(k, 4) - Kabe3Data(k, 1)) >= Math.Abs(Kabe3Data(k, 5) - Kabe3Data(k, 2)) Then
                                        If Kabe3Data(k, 1) < Kabe3Data(k, 4) Then
                                            kx1(1) = Kabe3Data(k, 1) : kx1(2) = Kabe3Data(k, 2) : kx1(4) = Kabe3Data(k, 4) : kx1(5) = Kabe3Data(k, 5)
                                        Else
                                            kx1(1) = Kabe3Data(k, 4) : kx1(2) = Kabe3Data(k, 5) : kx1(4) = Kabe3Data(k, 1) : kx1(5) = Kabe3Data(k, 2)
                                        End If
                                        If kx(2) - SakuzuGosa <= kx1(2) And kx(5) + SakuzuGosa >= kx1(2) And kx(2) - SakuzuGosa <= kx1(5) And kx(5) + SakuzuGosa >= kx1(5) Then
                                            aa = Fix(((Val(kx(5)) - Val(kx(2))) * 1000) / (Val(kx(4)) - Val(kx(1)))) / 1000
                                            If Val(kx1(1)) >= Val(kx(1)) - SakuzuGosa And Val(kx1(1)) <= Val(kx(1)) + SakuzuGosa And Val(kx1(2)) >= Val(kx(2)) - SakuzuGosa And Val(kx1(2)) <= Val(kx(2)) + SakuzuGosa Then
                                                xx20 = Val(kx1(4)) - Val(kx(1))
                                                xx21 = Fix((xx20 * aa + Val(kx(2))) * 10) / 10
                                                ' A wall endpoint off the opening's line drops only
                                                ' this wall-3 row through label 31000.
                                                If Not (Val(kx1(5)) - SakuzuGosa <= xx21 And Val(kx1(5)) + SakuzuGosa >= xx21) Then GoTo 31000
                                            ElseIf Val(kx1(1)) >= Val(kx(4)) - SakuzuGosa And Val(kx1(1)) <= Val(kx(4)) + SakuzuGosa And Val(kx1(2)) >= Val(kx(5)) - SakuzuGosa And Val(kx1(2)) <= Val(kx(5)) + SakuzuGosa Then
                                                xx20 = Val(kx1(1)) - Val(kx(1))
                                                xx21 = Fix((xx20 * aa + Val(kx(2))) * 10) / 10
                                                If Not (Val(kx1(2)) - SakuzuGosa <= xx21 And Val(kx1(2)) + SakuzuGosa >= xx21) Then GoTo 31000
                                            Else
                                                xx20 = Val(kx1(1)) - Val(kx(1))
                                                xx21 = Fix((xx20 * aa + Val(kx(2))) * 10) / 10
                                                If Not (Val(kx1(2)) - SakuzuGosa <= xx21 And Val(kx1(2)) + SakuzuGosa >= xx21) Then GoTo 31000
                                                xx20 = Val(kx1(4)) - Val(kx(1))
                                                xx21 = Fix((xx20 * aa + Val(kx(2))) * 10) / 10
                                                If Not (Val(kx1(5)) - SakuzuGosa <= xx21 And Val(kx1(5)) + SakuzuGosa >= xx21) Then GoTo 31000
                                            End If
                                            ' While kk is 0, wall-3 rows are added without any
                                            ' duplicate scan, and kk is not changed.
                                            If kk = 0 Then
                                                '              元壁面に一つもかぶっていない場合は計算する
                                                ww1 = Math.Sqrt((Math.Pow(Math.Abs(Val(kx1(1)) - Val(kx1(4))), 2) + Math.Pow(Math.Abs(Val(kx1(2)) - Val(kx1(5))), 2)))
                                                ww = ww + Fix(ww1 * Kabe3Data(k, 9) / 10000) / 100
                                            ElseIf kk = 1 Then
                                                '          壁情報データ２と壁情報データ３が重なる場合
                                                '          壁情報データ1と壁情報データ3が重なる場合
                                                For L = 0 To Kabe1Count - 1
                                                    ' Wall-1 rows on face s are scanned first. A row
                                                    ' with identical ends skips this wall-3 row, and the
                                                    ' wall-2 scan is then not run.
                                                    If Kabe1Data(L, 0) = s Then
                                                        If Kabe1Data(L, 1) < Kabe1Data(L, 4) Then
                                                            If kx1(1) = Kabe1Data(L, 1) And kx1(2) = Kabe1Data(L, 2) And kx1(4) = Kabe1Data(L, 4) And kx1(5) = Kabe1Data(L, 5) Then
                                                                GoTo 31000
                                                            End If
                                                        Else
                                                            If kx1(1) = Kabe1Data(L, 4) And kx1(2) = Kabe1Data(L, 5) And kx1(4) = Kabe1Data(L, 1) And kx1(5) = Kabe1Data(L, 2) Then
                                                                GoTo 31000
                                                            End If
                                                        End If
                                                    End If
                                                Next
                                                ' Reached only when no wall-1 row matched. Every
                                                ' wall-2 row on face s is a candidate, whether or
                                                ' not it was counted earlier.
                                                For L = 0 To Kabe2Count - 1
                                                    If Kabe2Data(L, 0) = s Then
                                                        If Kabe2Data(L, 1) < Kabe2Data(L, 4) Then
                                                            If kx1(1) = Kabe2Data(L, 1) And kx1(2) = Kabe2Data(L, 2) And kx1(4) = Kabe2Data(L, 4) And kx1(5) = Kabe2Data(L, 5) Then
                                                                GoTo 31000
                                                            End If
                                                        Else
                                                            If kx1(1) = Kabe2Data(L, 4) And kx1(2) = Kabe2Data(L, 5) And kx1(4) = Kabe2Data(L, 1) And kx1(5) = Kabe2Data(L, 2) Then
                                                                GoTo 31000
                                                            End If
                                                        End If
                                                    End If
                                                Next
                                                ' The wall-3 row's own column 9 is the weight, cut
                                                ' to two decimals like every other contribution.
                                                ww1 = Math.Sqrt((Math.Pow(Math.Abs(Val(kx1(1)) - Val(kx1(4))), 2) + Math.Pow(Math.Abs(Val(kx1(2)) - Val(kx1(5))), 2)))
                                                ww = ww + Fix(ww1 * Kabe3Data(k, 9) / 10000) / 100
                                            End If
                                        End If
                                    End If
                                End If
31000:
                            Next
                        End If
                    Else
                        ' In this branch the opening is ordered by its second coordinate, so kx(2)
                        ' <= kx(5). The first coordinate of each wall endpoint is predicted from
                        ' the second.
                        If KabetyoData(i, 2) < KabetyoData(i, 5) Then
                            ' Example: an opening from (1000, 3000) to (1200, 500) has |dx| 200
                            ' below |dy| 2500, so it lands here. It is swapped to kx(1) = 1200,
                            ' kx(2) = 500, kx(4) = 1000, kx(5) = 3000.
                            kx(1) = KabetyoData(i, 1) : kx(2) = KabetyoData(i, 2) : kx(4) = KabetyoData(i, 4) : kx(5) = KabetyoData(i, 5)
                        Else
                            kx(1) = KabetyoData(i, 4) : kx(2) = KabetyoData(i, 5) : kx(4) = KabetyoData(i, 1) : kx(5) = KabetyoData(i, 2)
                        End If
                        '       壁情報データ１を計算するかどうか調べる
                        kk = 0
                        ' For steep openings, only wall-1 rows that are themselves taller than
                        ' wide are considered. This is the strict opposite of the first slanted
                        ' branch's orientation test.
                        If Kabe1Count <> 0 Then
                            For k = 0 To Kabe1Count - 1 '元壁線
                                If Kabe1Data(k, 0) = s And Val(Kabe1Data(k, 14)) > 1.0 Then
                                    '         線分の計算する部分を求める
                                    If Math.Abs(Kabe1Data(k, 4) - Kabe1Data(k, 1)) < Math.Abs(Kabe1Data(k, 5) - Kabe1Data(k, 2)) Then
                                        ' The wall is ordered by its second coordinate so that
                                        ' kx1(2) <= kx1(5), matching the opening's order in this
                                        ' branch.
                                        If Kabe1Data(k, 2) < Kabe1Data(k, 5) Then
                                            kx1(1) = Kabe1Data(k, 1) : kx1(2) = Kabe1Data(k, 2) : kx1(4) = Kabe1Data(k, 4) : kx1(5) = Kabe1Data(k, 5)
                                        Else
                                            kx1(1) = Kabe1Data(k, 4) : kx1(2) = Kabe1Data(k, 5) : kx1(4) = Kabe1Data(k, 1) : kx1(5) = Kabe1Data(k, 2)
                                        End If
                                        ' Here kx(2) < kx(5) always holds. The band runs from the
                                        ' opening's lower second coordinate minus SakuzuGosa to
                                        ' its upper one plus SakuzuGosa.
                                        If kx(2) - SakuzuGosa <= kx1(2) And kx(5) + SakuzuGosa >= kx1(2) And kx(2) - SakuzuGosa <= kx1(5) And kx(5) + SakuzuGosa >= kx1(5) Then
                                            ' The divisor cannot be zero because this branch has
                                            ' |dy| > |dx|. Example: for kx = (1200, 500) and
                                            ' (1000, 3000), -200 × 1000 / 2500 = -80, so aa =
                                            ' -0.08.
                                            aa = Fix(((Val(kx(4)) - Val(kx(1))) * 1000) / (Val(kx(5)) - Val(kx(2)))) / 1000
                                            If Val(kx1(1)) >= Val(kx(1)) - SakuzuGosa And Val(kx1(1)) <= Val(kx(1)) + SakuzuGosa And Val(kx1(2)) >= Val(kx(2)) - SakuzuGosa And Val(kx1(2)) <= Val(kx(2)) + SakuzuGosa Then
                                                ' The predicted first coordinate is the
                                                ' second-coordinate offset × aa + kx(1), truncated
                                                ' to one decimal. Example: offset 455, aa 0.5, kx(1)
                                                ' 1000 gives 1227.5, which is then compared with
                                                ' kx1(4) within SakuzuGosa.
                                                xx21 = Val(kx1(5)) - Val(kx(2))
                                                xx20 = Fix((xx21 * aa + Val(kx(1))) * 10) / 10
                                                ' The wall passes only if its far end's first
                                                ' coordinate lies within SakuzuGosa of the predicted
                                                ' value.
                                                If Val(kx1(4)) - SakuzuGosa <= xx20 And Val(kx1(4)) + SakuzuGosa >= xx20 Then
                                                    kk = 1
                                                    ww1 = Math.Sqrt((Math.Pow(Math.Abs(Val(kx1(1)) - Val(kx1(4))), 2) + Math.Pow(Math.Abs(Val(kx1(2)) - Val(kx1(5))), 2)))
                                                    ww = ww + Fix(ww1 * Kabe1Data(k, 9) / 10000) / 100
                                                End If
                                            ElseIf Val(kx1(1)) >= Val(kx(4)) - SakuzuGosa And Val(kx1(1)) <= Val(kx(4)) + SakuzuGosa And Val(kx1(2)) >= Val(kx(5)) - SakuzuGosa And Val(kx1(2)) <= Val(kx(5)) + SakuzuGosa Then
                                                ' Second placement: only the wall's starting point
                                                ' is tested, using its offset from kx(2) along the
                                                ' second coordinate.
                                                xx21 = Val(kx1(2)) - Val(kx(2))
                                                xx20 = Fix((xx21 * aa + Val(kx(1))) * 10) / 10
                                                If Val(kx1(1)) - SakuzuGosa <= xx20 And Val(kx1(1)) + SakuzuGosa >= xx20 Then
                                                    kk = 1
                                                    ww1 = Math.Sqrt((Math.Pow(Math.Abs(Val(kx1(1)) - Val(kx1(4))), 2) + Math.Pow(Math.Abs(Val(kx1(2)) - Val(kx1(5))), 2)))
                                                    ww = ww + Fix(ww1 * Kabe1Data(k, 9) / 10000) / 100
                                                End If
                                            Else
                                                ' Third placement: the wall's start is tested first
                                                ' and then its end, and both must pass.
                                                xx21 = Val(kx1(2)) - Val(kx(2))
                                                xx20 = Fix((xx21 * aa + Val(kx(1))) * 10) / 10
                                                If Val(kx1(1)) - SakuzuGosa <= xx20 And Val(kx1(1)) + SakuzuGosa >= xx20 Then
                                                    xx21 = Val(kx1(5)) - Val(kx(2))
                                                    xx20 = Fix((xx21 * aa + Val(kx(1))) * 10) / 10
                                                    If Val(kx1(4)) - SakuzuGosa <= xx20 And Val(kx1(4)) + SakuzuGosa >= xx20 Then
                                                        kk = 1
                                                        ww1 = Math.Sqrt((Math.Pow(Math.Abs(Val(kx1(1)) - Val(kx1(4))), 2) + Math.Pow(Math.Abs(Val(kx1(2)) - Val(kx1(5))), 2)))
                                                        ww = ww + Fix(ww1 * Kabe1Data(k, 9) / 10000) / 100
                                                    End If
                                                End If
                                            End If
                                        End If
                                    End If
                                End If
                            Next
                        End If
                        '       壁情報データ２を計算するかどうか調べる
                        If Kabe2Count <> 0 Then
                            ' Wall-2 rows for steep openings use the same orientation, band and
                            ' placement rules as wall data 1 here, jumping to 35500 on any
                            ' failure.
                            For k = 0 To Kabe2Count - 1 '副壁線1
                                If Kabe2Data(k, 0) = s And Val(Kabe2Data(k, 14)) > 1.0 Then
                                    '         線分の計算する部分を求める
                                    If Math.Abs(Kabe2Data(k, 4) - Kabe2Data(k, 1)) < Math.Abs(Kabe2Data(k, 5) - Kabe2Data(k, 2)) Then
                                        If Kabe2Data(k, 2) < Kabe2Data(k, 5) Then
                                            kx1(1) = Kabe2Data(k, 1) : kx1(2) = Kabe2Data(k, 2) : kx1(4) = Kabe2Data(k, 4) : kx1(5) = Kabe2Data(k, 5)
                                        Else
                                            kx1(1) = Kabe2Data(k, 4) : kx1(2) = Kabe2Data(k, 5) : kx1(4) = Kabe2Data(k, 1) : kx1(5) = Kabe2Data(k, 2)
                                        End If
                                        If kx(2) - SakuzuGosa <= kx1(2) And kx(5) + SakuzuGosa >= kx1(2) And kx(2) - SakuzuGosa <= kx1(5) And kx(5) + SakuzuGosa >= kx1(5) Then
                                            aa = Fix(((Val(kx(4)) - Val(kx(1))) * 1000) / (Val(kx(5)) - Val(kx(2)))) / 1000
                                            If Val(kx1(1)) >= Val(kx(1)) - SakuzuGosa And Val(kx1(1)) <= Val(kx(1)) + SakuzuGosa And Val(kx1(2)) >= Val(kx(2)) - SakuzuGosa And Val(kx1(2)) <= Val(kx(2)) + SakuzuGosa Then
                                                xx21 = Val(kx1(5)) - Val(kx(2))
                                                xx20 = Fix((xx21 * aa + Val(kx(1))) * 10) / 10
                                                ' Same role as label 35000 in the other branch;
                                                ' 35500 skips only the current wall-2 row.
                                                If Not (Val(kx1(4)) - SakuzuGosa <= xx20 And Val(kx1(4)) + SakuzuGosa >= xx20) Then GoTo 35500
                                            ElseIf Val(kx1(1)) >= Val(kx(4)) - SakuzuGosa And Val(kx1(1)) <= Val(kx(4)) + SakuzuGosa And Val(kx1(2)) >= Val(kx(5)) - SakuzuGosa And Val(kx1(2)) <= Val(kx(5)) + SakuzuGosa Then
                                                xx21 = Val(kx1(2)) - Val(kx(2))
                                                xx20 = Fix((xx21 * aa + Val(kx(1))) * 10) / 10
                                                If Not (Val(kx1(1)) - SakuzuGosa <= xx20 And Val(kx1(1)) + SakuzuGosa >= xx20) Then GoTo 35500
                                            Else
                                                xx21 = Val(kx1(2)) - Val(kx(2))
                                                xx20 = Fix((xx21 * aa + Val(kx(1))) * 10) / 10
                                                If Not (Val(kx1(1)) - SakuzuGosa <= xx20 And Val(kx1(1)) + SakuzuGosa >= xx20) Then GoTo 35500
                                                xx21 = Val(kx1(5)) - Val(kx(2))
                                                xx20 = Fix((xx21 * aa + Val(kx(1))) * 10) / 10
                                                If Not (Val(kx1(4)) - SakuzuGosa <= xx20 And Val(kx1(4)) + SakuzuGosa >= xx20) Then GoTo 35500
                                            End If
                                            ' This is the first qualifying wall-2 row when no
                                            ' wall-1 row matched. It is added directly, and kk
                                            ' becomes 1 for the rest of this opening.
                                            If kk = 0 Then
                                                '              元壁面に一つでも重なる部分があったら
                                                kk = 1
                                                ww1 = Math.Sqrt((Math.Pow(Math.Abs(Val(kx1(1)) - Val(kx1(4))), 2) + Math.Pow(Math.Abs(Val(kx1(2)) - Val(kx1(5))), 2)))
                                                ww = ww + Fix(ww1 * Kabe2Data(k, 9) / 10000) / 100
                                            ElseIf kk = 1 Then
                                                '              壁情報データ２同士が重なってしまう場合
                                                For L = 0 To Kabe1Count - 1
                                                    If Kabe1Data(L, 0) = s Then
                                                        If Kabe1Data(L, 1) < Kabe1Data(L, 4) Then
                                                            If kx1(1) = Kabe1Data(L, 1) And kx1(2) = Kabe1Data(L, 2) And kx1(4) = Kabe1Data(L, 4) And kx1(5) = Kabe1Data(L, 5) Then
                                                                GoTo 35500
                                                            End If
                                                        Else
                                                            If kx1(1) = Kabe1Data(L, 4) And kx1(2) = Kabe1Data(L, 5) And kx1(4) = Kabe1Data(L, 1) And kx1(5) = Kabe1Data(L, 2) Then
                                                                GoTo 35500
                                                            End If
                                                        End If
                                                    End If
                                                Next
                                                ' Reached only when the duplicate scan found no
                                                ' matching wall-1 row.
                                                ww1 = Math.Sqrt((Math.Pow(Math.Abs(Val(kx1(1)) - Val(kx1(4))), 2) + Math.Pow(Math.Abs(Val(kx1(2)) - Val(kx1(5))), 2)))
                                                ww = ww + Fix(ww1 * Kabe2Data(k, 9) / 10000) / 100
                                            End If
                                        End If
                                    End If
                                End If
35500:
                            Next
                        End If
                        '        壁情報データ３を計算するかどうか調べる
                        If Kabe3Count <> 0 Then
                            ' Wall-3 rows for steep openings go through the same tests, with label
                            ' 31500 as the skip target.
                            For k = 0 To Kabe3Count - 1 '副壁線2
                                If Kabe3Data(k, 0) = s And Val(Kabe3Data(k, 14)) > 1.0 Then
                                    '         線分の計算する部分を求める
                                    If Math.Abs(Kabe3Data(k, 4) - Kabe3Data(k, 1)) < Math.Abs(Kabe3Data(k, 5) - Kabe3Data(k, 2)) Then
                                        If Kabe3Data(k, 2) < Kabe3Data(k, 5) Then
                                            kx1(1) = Kabe3Data(k, 1) : kx1(2) = Kabe3Data(k, 2) : kx1(4) = Kabe3Data(k, 4) : kx1(5) = Kabe3Data(k, 5)
                                        Else
                                            kx1(1) = Kabe3Data(k, 4) : kx1(2) = Kabe3Data(k, 5) : kx1(4) = Kabe3Data(k, 1) : kx1(5) = Kabe3Data(k, 2)
                                        End If
                                        If kx(2) - SakuzuGosa <= kx1(2) And kx(5) + SakuzuGosa >= kx1(2) And kx(2) - SakuzuGosa <= kx1(5) And kx(5) + SakuzuGosa >= kx1(5) Then
                                            aa = Fix(((Val(kx(4)) - Val(kx(1))) * 1000) / (Val(kx(5)) - Val(kx(2)))) / 1000
                                            If Val(kx1(1)) >= Val(kx(1)) - SakuzuGosa And Val(kx1(1)) <= Val(kx(1)) + SakuzuGosa And Val(kx1(2)) >= Val(kx(2)) - SakuzuGosa And Val(kx1(2)) <= Val(kx(2)) + SakuzuGosa Then
                                                xx21 = Val(kx1(5)) - Val(kx(2))
                                                xx20 = Fix((xx21 * aa + Val(kx(1))) * 10) / 10
                                                ' Label 31500 skips only the current wall-3 row.
                                                If Not (Val(kx1(4)) - SakuzuGosa <= xx20 And Val(kx1(4)) + SakuzuGosa >= xx20) Then GoTo 31500
                                            ElseIf Val(kx1(1)) >= Val(kx(4)) - SakuzuGosa And Val(kx1(1)) <= Val(kx(4)) + SakuzuGosa And Val(kx1(2)) >= Val(kx(5)) - SakuzuGosa And Val(kx1(2)) <= Val(kx(5)) + SakuzuGosa Then
                                                xx21 = Val(kx1(2)) - Val(kx(2))
                                                xx20 = Fix((xx21 * aa + Val(kx(1))) * 10) / 10
                                                If Not (Val(kx1(1)) - SakuzuGosa <= xx20 And Val(kx1(1)) + SakuzuGosa >= xx20) Then GoTo 31500
                                            Else
                                                xx21 = Val(kx1(2)) - Val(kx(2))
                                                xx20 = Fix((xx21 * aa + Val(kx(1))) * 10) / 10
                                                If Not (Val(kx1(1)) - SakuzuGosa <= xx20 And Val(kx1(1)) + SakuzuGosa >= xx20) Then GoTo 31500
                                                xx21 = Val(kx1(5)) - Val(kx(2))
                                                xx20 = Fix((xx21 * aa + Val(kx(1))) * 10) / 10
                                                If Not (Val(kx1(4)) - SakuzuGosa <= xx20 And Val(kx1(4)) + SakuzuGosa >= xx20) Then GoTo 31500
                                            End If
                                            ' kk still 0 means neither wall data 1 nor wall data 2
                                            ' has contributed for this opening, so the row is
                                            ' added with no duplicate scan.
                                            If kk = 0 Then
                                                '              元壁面に一つもかぶっていない場合は計算する
                                                ww1 = Math.Sqrt((Math.Pow(Math.Abs(Val(kx1(1)) - Val(kx1(4))), 2) + Math.Pow(Math.Abs(Val(kx1(2)) - Val(kx1(5))), 2)))
                                                ww = ww + Fix(ww1 * Kabe3Data(k, 9) / 10000) / 100
                                            ElseIf kk = 1 Then
                                                '        壁情報データ1と壁情報データ3が重なる場合
                                                For L = 0 To Kabe1Count - 1
                                                    If Kabe1Data(L, 0) = s Then
                                                        If Kabe1Data(L, 1) < Kabe1Data(L, 4) Then
                                                            If kx1(1) = Kabe1Data(L, 1) And kx1(2) = Kabe1Data(L, 2) And kx1(4) = Kabe1Data(L, 4) And kx1(5) = Kabe1Data(L, 5) Then
                                                                GoTo 31500
                                                            End If
                                                        Else
                                                            If kx1(1) = Kabe1Data(L, 4) And kx1(2) = Kabe1Data(L, 5) And kx1(4) = Kabe1Data(L, 1) And kx1(5) = Kabe1Data(L, 2) Then
                                                                GoTo 31500
                                                            End If
                                                        End If
                                                    End If
                                                Next
                                                ' Reached only when the wall-1 scan found no
                                                ' identical row. Any wall-2 row on face s with the
                                                ' same four values then skips this wall-3 row.
                                                For L = 0 To Kabe2Count - 1
                                                    If Kabe2Data(L, 0) = s Then
                                                        If Kabe2Data(L, 1) < Kabe2Data(L, 4) Then
                                                            If kx1(1) = Kabe2Data(L, 1) And kx1(2) = Kabe2Data(L, 2) And kx1(4) = Kabe2Data(L, 4) And kx1(5) = Kabe2Data(L, 5) Then
                                                                GoTo 31500
                                                            End If
                                                        Else
                                                            If kx1(1) = Kabe2Data(L, 4) And kx1(2) = Kabe2Data(L, 5) And kx1(4) = Kabe2Data(L, 1) And kx1(5) = Kabe2Data(L, 2) Then
                                                                GoTo 31500
                                                            End If
                                                        End If
                                                    End If
                                                Next
                                                ' The wall-3 row's own column 9 is the weight, cut
                                                ' to two decimals like every other contribution.
                                                ww1 = Math.Sqrt((Math.Pow(Math.Abs(Val(kx1(1)) - Val(kx1(4))), 2) + Math.Pow(Math.Abs(Val(kx1(2)) - Val(kx1(5))), 2)))
                                                ww = ww + Fix(ww1 * Kabe3Data(k, 9) / 10000) / 100
                                            End If
                                        End If
                                    End If
                                End If
31500:
                            Next
                        End If
                    End If
                End If
            End If
        Next
        ' Uses the same Tag values as the selection at the top. A Tag outside 10 to 12 still runs
        ' the whole calculation but writes nothing.
        Select Case sender.tag
            ' Each Tag writes only its own text box, so the other two keep whatever they already
            ' showed.
            Case 10 '外壁面開口面積１
                ' The "0.00" format rounds to two decimals. This hides any small residue left from
                ' adding Single values that were each cut to two decimals.
                Text外壁開口面積1.Text = Format(ww, "0.00")
            Case 11 '外壁面開口面積２
                ' Example: a ww of 4.449999 left over from the Single additions is shown as 4.45.
                Text外壁開口面積2.Text = Format(ww, "0.00")
            Case 12 '外壁面開口面積３
                ' The Tag 12 box always gets face 1's total. When Kaidate is 1, Tag 11 selects
                ' that same face.
                Text外壁開口面積3.Text = Format(ww, "0.00")
        End Select
    End Sub
End Class
