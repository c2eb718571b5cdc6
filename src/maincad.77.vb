Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    '===============================================================================
    '     柱と横架材の検討
    '===============================================================================
    Private Sub 柱と横架材の検討()
        ' hi indexes HashiraData and drives the outer column loop. Every jump to EXIT_LOOP is
        ' taken while hi still points at the column being checked, so the warning reads that
        ' column's coordinates from HashiraData(hi, 1) and (2) after the loop has been left.
        Dim hi As Integer
        ' oi indexes OukaZaiData in each of the five member searches. Each For loop starts it
        ' again at 0, so a later search for the same column, such as the foot search after a
        ' matched head, scans every member from the first one rather than carrying on from where
        ' the head search stopped.
        Dim oi As Integer

        ' kstk is the progress code read at EXIT_LOOP. A first-floor column starts at 0, a
        ' second-floor one at 1 and a third-floor one at 3. On floors 2 and 3 it rises by one when
        ' the head matches and again when the foot matches, and a first-floor match raises it
        ' once. The last rise is always followed by a jump to DO_NEXT, where the value is dropped
        ' because the next column resets it.
        Dim kstk As Integer
        ' Tmp uses indices 1, 2, 4 and 5 to mirror the member's start and end X/Y fields. deg
        ' holds a slope ratio, not an angle.
        Dim Tmp(5) As Single, deg As Double
        ' X and Y are scratch values for the interpolation only. In a flatter member X is the
        ' column's offset from the lower-X end and Y the computed coordinate. In a steeper member
        ' the roles swap: Y is the offset from the lower-Y end and X is the result. Both are
        ' Single, so the Double result of Fix(...)/10 is narrowed when it is assigned.
        Dim X As Single, Y As Single
        ' Hyouban receives OukaZaiData(oi, 17) once per member in every search, and it is compared
        ' with the text True before any type or geometry test is made.
        Dim Hyouban As String
        ' oid is the member type that the first-floor searches and the second-floor foot search
        ' look for. The head searches on floors 2 and 3 and the third-floor foot search compare
        ' against the literal types 2, 3 and 4 instead.
        Dim oid As Integer


        ' With no columns or no members the check returns at once, so no warning is shown and
        ' HenkanTyusiChk is untouched.
        If HashiraCount = 0 Then
            Exit Sub
        End If
        If OukaZaiCount = 0 Then
            Exit Sub
        End If

        ' Columns are checked in index order, and the procedure stops at the first one that fails.
        For hi = 0 To HashiraCount - 1
            ' Reset per column so that the message reflects only the current column's progress.
            kstk = 0

            '１－１階柱のチェック
            If HashiraData(hi, 0) = 1 Then
                '材質が集成材の場合
                If HashiraData(hi, 14) = 100 Then
                    '総２階、平屋の場合
                    If Kaidate = 1 Then
                        ' For laminated first-floor columns, Kaidate 1 selects member type 4 and
                        ' Kaidate 2 selects type 3. For any other Kaidate, oid keeps the value
                        ' left from an earlier column, or 0 for the first one.
                        oid = 4
                        '２階建ての場合
                    ElseIf Kaidate = 2 Then
                        oid = 3
                    End If

                    '横架材のデータを全部回す
                    For oi = 0 To OukaZaiCount - 1
                        ' Members whose field 17 reads "True" are never matched in any of the
                        ' searches.
                        Hyouban = OukaZaiData(oi, 17)
                        If Hyouban = "True" Then
                            GoTo NEXT_OUKAZAI
                        End If
                        ' Members of any other type drop past End If to NEXT_OUKAZAI. For a member
                        ' of the wanted type, exactly one shape test runs. Horizontal is tried
                        ' first, vertical only when the Y ends differ by more than SakuzuGosa, and
                        ' the sloped test only when the member is neither.
                        If OukaZaiData(oi, 0) = oid Then
                            ' On the first floor a beam counts as horizontal when its end Y values
                            ' differ by no more than SakuzuGosa. The column must then sit within
                            ' SakuzuGosa of the start Y (2). If the beam passes the horizontal
                            ' test but the column Y is off, the vertical and sloped tests are not
                            ' tried for that beam.
                            If Val(OukaZaiData(oi, 2)) >= Val(OukaZaiData(oi, 5)) - SakuzuGosa And Val(OukaZaiData(oi, 2)) <= Val(OukaZaiData(oi, 5)) + SakuzuGosa Then
                                ' Example with SakuzuGosa 1: a member from (1000,2000) to
                                ' (4000,2000.5) counts as horizontal because 2000 lies between
                                ' 1999.5 and 2001.5. A column at (2500,2000.8) passes this test,
                                ' since 2000.8 lies between 1999 and 2001, and it then meets the X
                                ' range test below.
                                If Val(HashiraData(hi, 2)) >= Val(OukaZaiData(oi, 2)) - SakuzuGosa And Val(HashiraData(hi, 2)) <= Val(OukaZaiData(oi, 2)) + SakuzuGosa Then
                                    ' The X range test works for either endpoint order. A column
                                    ' beyond either end by more than SakuzuGosa skips this beam.
                                    If Val(OukaZaiData(oi, 1)) < Val(OukaZaiData(oi, 4)) Then

                                        ' With the ends already in X order, the allowed range runs
                                        ' from (1) - SakuzuGosa to (4) + SakuzuGosa. In the
                                        ' example that is 999 to 4001, so a column at X 4002
                                        ' leaves this member and the search goes on with the next
                                        ' one.
                                        If Not (Val(HashiraData(hi, 1)) >= Val(OukaZaiData(oi, 1)) - SakuzuGosa And Val(HashiraData(hi, 1)) <= Val(OukaZaiData(oi, 4)) + SakuzuGosa) Then
                                            GoTo NEXT_OUKAZAI
                                        End If

                                    Else
                                        ' When the member was stored right to left, (4) holds the
                                        ' smaller X, so the bounds come from (4) and (1) instead.
                                        ' Equal X values also land here and give a range of
                                        ' SakuzuGosa either side of that X.
                                        If Not (Val(HashiraData(hi, 1)) >= Val(OukaZaiData(oi, 4)) - SakuzuGosa And Val(HashiraData(hi, 1)) <= Val(OukaZaiData(oi, 1)) + SakuzuGosa) Then
                                            GoTo NEXT_OUKAZAI
                                        End If
                                    End If
                                    ' One fitting member is enough. Setting kstk to 1 and jumping
                                    ' to DO_NEXT leaves the member loop at once, so later members
                                    ' are never examined for this column. The order of OukaZaiData
                                    ' therefore changes only how long the scan runs, not whether
                                    ' the column passes.
                                    kstk = 1
                                    GoTo DO_NEXT
                                End If
                            ElseIf Val(OukaZaiData(oi, 1)) >= Val(OukaZaiData(oi, 4)) - SakuzuGosa And Val(OukaZaiData(oi, 1)) <= Val(OukaZaiData(oi, 4)) + SakuzuGosa Then
                                ' A member reaching this test is vertical within SakuzuGosa. The
                                ' column's X is compared with the start X (1) only. For a member
                                ' from (3000,1000) to (3000.8,5000) with SakuzuGosa 1, a column at
                                ' X 3001.5 fails against 3000, although it lies only 0.7 from the
                                ' far end's X of 3000.8.
                                If Val(HashiraData(hi, 1)) >= Val(OukaZaiData(oi, 1)) - SakuzuGosa And Val(HashiraData(hi, 1)) <= Val(OukaZaiData(oi, 1)) + SakuzuGosa Then
                                    ' The Y range is built the same way as the X range of a
                                    ' horizontal member. It runs from the smaller of (2) and (5)
                                    ' minus SakuzuGosa up to the larger plus SakuzuGosa.
                                    If Val(OukaZaiData(oi, 2)) < Val(OukaZaiData(oi, 5)) Then
                                        If Not (Val(HashiraData(hi, 2)) >= Val(OukaZaiData(oi, 2)) - SakuzuGosa And Val(HashiraData(hi, 2)) <= Val(OukaZaiData(oi, 5)) + SakuzuGosa) Then
                                            GoTo NEXT_OUKAZAI
                                        End If
                                    Else
                                        If Not (Val(HashiraData(hi, 2)) >= Val(OukaZaiData(oi, 5)) - SakuzuGosa And Val(HashiraData(hi, 2)) <= Val(OukaZaiData(oi, 2)) + SakuzuGosa) Then
                                            GoTo NEXT_OUKAZAI
                                        End If
                                    End If
                                    kstk = 1
                                    GoTo DO_NEXT
                                End If
                            Else
                                ' A beam that is neither horizontal nor vertical is walked along
                                ' its longer axis, so the slope divides by the larger extent. The
                                ' ends are reordered so that Tmp(1) is the smaller X and the span
                                ' below runs from Tmp(1) to Tmp(4).
                                If Math.Abs(OukaZaiData(oi, 4) - OukaZaiData(oi, 1)) >= Math.Abs(OukaZaiData(oi, 5) - OukaZaiData(oi, 2)) Then
                                    ' Worked example: a member from (4000,0) to (0,2000) has an X
                                    ' extent of 4000 against a Y extent of 2000, so it takes this
                                    ' flatter branch. Because 4000 is not below 0, the ends are
                                    ' swapped. Tmp(1) and Tmp(2) become 0 and 2000, and Tmp(4) and
                                    ' Tmp(5) become 4000 and 0, so the span runs left to right.
                                    If OukaZaiData(oi, 1) < OukaZaiData(oi, 4) Then
                                        Tmp(1) = OukaZaiData(oi, 1)
                                        Tmp(2) = OukaZaiData(oi, 2)
                                        Tmp(4) = OukaZaiData(oi, 4)
                                        Tmp(5) = OukaZaiData(oi, 5)
                                    Else
                                        Tmp(1) = OukaZaiData(oi, 4)
                                        Tmp(2) = OukaZaiData(oi, 5)
                                        Tmp(4) = OukaZaiData(oi, 1)
                                        Tmp(5) = OukaZaiData(oi, 2)
                                    End If
                                    ' Both X values of the column, (1) and (4), must fall inside
                                    ' the beam's X span widened by SakuzuGosa at each end.
                                    ' Otherwise this beam is ignored for the column.
                                    If Tmp(1) - SakuzuGosa <= HashiraData(hi, 1) And Tmp(4) + SakuzuGosa >= HashiraData(hi, 1) And Tmp(1) - SakuzuGosa <= HashiraData(hi, 4) And Tmp(4) + SakuzuGosa >= HashiraData(hi, 4) Then
                                        ' Both beam ends are tested before interpolating because
                                        ' the truncated slope drifts along the beam. In the
                                        ' 3000-long example the far end computes to Y = 999.0
                                        ' instead of 1000, which a SakuzuGosa under 1 would
                                        ' reject.
                                        If Val(HashiraData(hi, 1)) >= Val(Tmp(1)) - SakuzuGosa And Val(HashiraData(hi, 1)) <= Val(Tmp(1)) + SakuzuGosa And Val(HashiraData(hi, 2)) >= Val(Tmp(2)) - SakuzuGosa And Val(HashiraData(hi, 2)) <= Val(Tmp(2)) + SakuzuGosa Then
                                            ' Each end test places the column's (1) and (2) inside
                                            ' a square of half-width SakuzuGosa around one member
                                            ' end. Here Tmp(1) and Tmp(2) hold the lower-X end,
                                            ' whichever stored end that was, and Tmp(4) and Tmp(5)
                                            ' hold the other end.
                                            kstk = 1
                                            GoTo DO_NEXT
                                        ElseIf Val(HashiraData(hi, 1)) >= Val(Tmp(4)) - SakuzuGosa And Val(HashiraData(hi, 1)) <= Val(Tmp(4)) + SakuzuGosa And Val(HashiraData(hi, 2)) >= Val(Tmp(5)) - SakuzuGosa And Val(HashiraData(hi, 2)) <= Val(Tmp(5)) + SakuzuGosa Then
                                            kstk = 1
                                            GoTo DO_NEXT
                                        Else
                                            ' The slope is cut to three decimals and the
                                            ' interpolated Y to one decimal, both by Fix, which
                                            ' truncates toward zero, so a falling slope of -0.3336
                                            ' becomes -0.333. Example: a beam from (0,0) to
                                            ' (3000,1000) gives deg = Fix(333.33)/1000 = 0.333. A
                                            ' column at X=1500 gets Y = Fix(4995)/10 = 499.5
                                            ' against a true 500, so it passes only if SakuzuGosa
                                            ' is at least 0.5.
                                            deg = Fix(((Val(Tmp(5)) - Val(Tmp(2))) * 1000 / (Val(Tmp(4)) - Val(Tmp(1))))) / 1000
                                            ' X is the column's distance along X from the lower
                                            ' end Tmp(1), so the interpolation starts from Tmp(2).
                                            X = Val(HashiraData(hi, 1)) - Val(Tmp(1))
                                            ' Continuing the (4000,0) to (0,2000) example, deg =
                                            ' Fix(-2000*1000/4000)/1000 = -0.5. A column at X 1000
                                            ' gives X = 1000 - 0 = 1000 and Y = Fix((1000 * -0.5 +
                                            ' 2000) * 10) / 10 = 1500. That is the member's true
                                            ' height there, so a column at Y 1500 passes with any
                                            ' SakuzuGosa of 0 or more.
                                            Y = Fix((X * deg + Val(Tmp(2))) * 10) / 10
                                            ' Only the column's Y is tested against the computed
                                            ' point, because its X was already bounded by the span
                                            ' test. The tolerance is therefore measured along Y,
                                            ' not square to the member.
                                            If Val(HashiraData(hi, 2)) - SakuzuGosa <= Y And Val(HashiraData(hi, 2)) + SakuzuGosa >= Y Then
                                                kstk = 1
                                                GoTo DO_NEXT
                                            End If
                                        End If
                                    End If
                                Else
                                    ' For a steeper beam the same test runs with the axes swapped,
                                    ' and the ends are ordered by Y so that Tmp(2) is the smaller
                                    ' Y.
                                    If OukaZaiData(oi, 2) < OukaZaiData(oi, 5) Then
                                        ' Worked example: a member from (2000,1000) to (1000,5000)
                                        ' has a Y extent of 4000 against an X extent of 1000, so
                                        ' it comes here. Its start Y of 1000 is already the
                                        ' smaller, so Tmp keeps the stored order with Tmp(1) =
                                        ' 2000 and Tmp(4) = 1000. In this branch Tmp(1) need not
                                        ' be the smaller X.
                                        Tmp(1) = OukaZaiData(oi, 1)
                                        Tmp(2) = OukaZaiData(oi, 2)
                                        Tmp(4) = OukaZaiData(oi, 4)
                                        Tmp(5) = OukaZaiData(oi, 5)
                                    Else
                                        Tmp(1) = OukaZaiData(oi, 4)
                                        Tmp(2) = OukaZaiData(oi, 5)
                                        Tmp(4) = OukaZaiData(oi, 1)
                                        Tmp(5) = OukaZaiData(oi, 2)
                                    End If

                                    ' Here the column's Y values (2) and (5) must lie inside the
                                    ' beam's Y span widened by SakuzuGosa.
                                    If Tmp(2) - SakuzuGosa <= HashiraData(hi, 2) And Tmp(5) + SakuzuGosa >= HashiraData(hi, 2) And Tmp(2) - SakuzuGosa <= HashiraData(hi, 5) And Tmp(5) + SakuzuGosa >= HashiraData(hi, 5) Then
                                        ' In this branch Tmp(1) and Tmp(2) hold the lower-Y end,
                                        ' so the first end test now refers to the end with the
                                        ' smaller Y rather than the one with the smaller X.
                                        If Val(HashiraData(hi, 1)) >= Val(Tmp(1)) - SakuzuGosa And Val(HashiraData(hi, 1)) <= Val(Tmp(1)) + SakuzuGosa And Val(HashiraData(hi, 2)) >= Val(Tmp(2)) - SakuzuGosa And Val(HashiraData(hi, 2)) <= Val(Tmp(2)) + SakuzuGosa Then
                                            kstk = 1
                                            GoTo DO_NEXT
                                        ElseIf Val(HashiraData(hi, 1)) >= Val(Tmp(4)) - SakuzuGosa And Val(HashiraData(hi, 1)) <= Val(Tmp(4)) + SakuzuGosa And Val(HashiraData(hi, 2)) >= Val(Tmp(5)) - SakuzuGosa And Val(HashiraData(hi, 2)) <= Val(Tmp(5)) + SakuzuGosa Then
                                            kstk = 1
                                            GoTo DO_NEXT
                                        Else
                                            ' deg here is the X change per unit of Y. It is
                                            ' truncated to 0.001, and the resulting X to 0.1, as
                                            ' in the flatter case.
                                            deg = Fix(((Val(Tmp(4)) - Val(Tmp(1))) * 1000 / (Val(Tmp(5)) - Val(Tmp(2))))) / 1000
                                            ' Continuing the (2000,1000) to (1000,5000) example,
                                            ' deg = Fix(-1000*1000/4000)/1000 = -0.25. A column at
                                            ' Y 3000 gives Y = 3000 - 1000 = 2000 and X =
                                            ' Fix((2000 * -0.25 + 2000) * 10) / 10 = 1500. That is
                                            ' the member's X at that height, so a column at
                                            ' (1500,3000) passes.
                                            Y = Val(HashiraData(hi, 2)) - Val(Tmp(2))
                                            X = Fix((Y * deg + Val(Tmp(1))) * 10) / 10
                                            ' Here the column's X is the value tested against the
                                            ' computed point, so the tolerance is measured along
                                            ' X.
                                            If Val(HashiraData(hi, 1)) - SakuzuGosa <= X And Val(HashiraData(hi, 1)) + SakuzuGosa >= X Then
                                                kstk = 1
                                                GoTo DO_NEXT
                                            End If
                                        End If
                                    End If
                                End If
                            End If

                        End If


' The label sits before Next, so a GoTo here moves on to the next member.
NEXT_OUKAZAI:
                    Next

                    ' Reached only when no member matched this column. hi still indexes the
                    ' failing column, which EXIT_LOOP reports, and no later column is checked.
                    GoTo EXIT_LOOP
                Else
                    '---通常の処理---
                    For oi = 0 To OukaZaiCount - 1
                        Hyouban = OukaZaiData(oi, 17)
                        If Hyouban = "True" Then
                            GoTo NEXT_OUKAZAI2
                        End If
                        '１－１階の横架材の上端がベタの径間に入っているかチェック
                        If Kaidate = 0 Then
                            '総２階建ての場合は一階は常にベタ
                            oid = 4
                        Else
                            '２階建の場合は１階の長ほぞ（４）　または　軒桁（２）
                            oid = 2
                        End If

                        ' oid is chosen from Kaidate: 0 gives type 4 and any other value gives
                        ' type 2. So Kaidate 1 means type 4 for laminated columns but type 2 here.
                        If oid = OukaZaiData(oi, 0) Then
                            ' From here the checks repeat the laminated branch one for one. Only
                            ' the member type in oid and the skip label NEXT_OUKAZAI2 differ, so
                            ' the two kinds of first-floor column are judged alike only while both
                            ' copies stay the same.
                            If Val(OukaZaiData(oi, 2)) >= Val(OukaZaiData(oi, 5)) - SakuzuGosa And Val(OukaZaiData(oi, 2)) <= Val(OukaZaiData(oi, 5)) + SakuzuGosa Then
                                If Val(HashiraData(hi, 2)) >= Val(OukaZaiData(oi, 2)) - SakuzuGosa And Val(HashiraData(hi, 2)) <= Val(OukaZaiData(oi, 2)) + SakuzuGosa Then
                                    If Val(OukaZaiData(oi, 1)) < Val(OukaZaiData(oi, 4)) Then
                                        If Not (Val(HashiraData(hi, 1)) >= Val(OukaZaiData(oi, 1)) - SakuzuGosa And Val(HashiraData(hi, 1)) <= Val(OukaZaiData(oi, 4)) + SakuzuGosa) Then
                                            GoTo NEXT_OUKAZAI2
                                        End If
                                    Else
                                        If Not (Val(HashiraData(hi, 1)) >= Val(OukaZaiData(oi, 4)) - SakuzuGosa And Val(HashiraData(hi, 1)) <= Val(OukaZaiData(oi, 1)) + SakuzuGosa) Then
                                            GoTo NEXT_OUKAZAI2
                                        End If
                                    End If
                                    ' As in the laminated branch, the first fitting member ends
                                    ' the search with kstk 1 and moves on to the next column.
                                    kstk = 1
                                    GoTo DO_NEXT
                                End If
                            ElseIf Val(OukaZaiData(oi, 1)) >= Val(OukaZaiData(oi, 4)) - SakuzuGosa And Val(OukaZaiData(oi, 1)) <= Val(OukaZaiData(oi, 4)) + SakuzuGosa Then
                                ' Vertical case: the column's X is compared with the start X (1)
                                ' only, and then its Y is checked against the member's Y range in
                                ' either end order.
                                If Val(HashiraData(hi, 1)) >= Val(OukaZaiData(oi, 1)) - SakuzuGosa And Val(HashiraData(hi, 1)) <= Val(OukaZaiData(oi, 1)) + SakuzuGosa Then
                                    If Val(OukaZaiData(oi, 2)) < Val(OukaZaiData(oi, 5)) Then
                                        If Not (Val(HashiraData(hi, 2)) >= Val(OukaZaiData(oi, 2)) - SakuzuGosa And Val(HashiraData(hi, 2)) <= Val(OukaZaiData(oi, 5)) + SakuzuGosa) Then
                                            GoTo NEXT_OUKAZAI2
                                        End If
                                    Else
                                        If Not (Val(HashiraData(hi, 2)) >= Val(OukaZaiData(oi, 5)) - SakuzuGosa And Val(HashiraData(hi, 2)) <= Val(OukaZaiData(oi, 2)) + SakuzuGosa) Then
                                            GoTo NEXT_OUKAZAI2
                                        End If
                                    End If
                                    kstk = 1
                                    GoTo DO_NEXT
                                End If
                            Else
                                ' Same sloped-beam test as the laminated branch: the longer axis
                                ' decides, the ends are tested first, then the column is
                                ' interpolated.
                                If Math.Abs(OukaZaiData(oi, 4) - OukaZaiData(oi, 1)) >= Math.Abs(OukaZaiData(oi, 5) - OukaZaiData(oi, 2)) Then
                                    If OukaZaiData(oi, 1) < OukaZaiData(oi, 4) Then
                                        Tmp(1) = OukaZaiData(oi, 1)
                                        Tmp(2) = OukaZaiData(oi, 2)
                                        Tmp(4) = OukaZaiData(oi, 4)
                                        Tmp(5) = OukaZaiData(oi, 5)
                                    Else
                                        Tmp(1) = OukaZaiData(oi, 4)
                                        Tmp(2) = OukaZaiData(oi, 5)
                                        Tmp(4) = OukaZaiData(oi, 1)
                                        Tmp(5) = OukaZaiData(oi, 2)
                                    End If
                                    ' The span test bounds both X values of the column, (1) and
                                    ' (4). A column whose end X lies outside the member's widened
                                    ' X range is not matched by this member, even when its start
                                    ' point lies on the line.
                                    If Tmp(1) - SakuzuGosa <= HashiraData(hi, 1) And Tmp(4) + SakuzuGosa >= HashiraData(hi, 1) And Tmp(1) - SakuzuGosa <= HashiraData(hi, 4) And Tmp(4) + SakuzuGosa >= HashiraData(hi, 4) Then
                                        If Val(HashiraData(hi, 1)) >= Val(Tmp(1)) - SakuzuGosa And Val(HashiraData(hi, 1)) <= Val(Tmp(1)) + SakuzuGosa And Val(HashiraData(hi, 2)) >= Val(Tmp(2)) - SakuzuGosa And Val(HashiraData(hi, 2)) <= Val(Tmp(2)) + SakuzuGosa Then
                                            kstk = 1
                                            GoTo DO_NEXT
                                        ElseIf Val(HashiraData(hi, 1)) >= Val(Tmp(4)) - SakuzuGosa And Val(HashiraData(hi, 1)) <= Val(Tmp(4)) + SakuzuGosa And Val(HashiraData(hi, 2)) >= Val(Tmp(5)) - SakuzuGosa And Val(HashiraData(hi, 2)) <= Val(Tmp(5)) + SakuzuGosa Then
                                            kstk = 1
                                            GoTo DO_NEXT
                                        Else
                                            ' Unlike the upper-floor searches, this branch
                                            ' computes deg only after both end tests fail. The
                                            ' outcome is the same either way, since only the
                                            ' interpolation uses deg.
                                            deg = Fix(((Val(Tmp(5)) - Val(Tmp(2))) * 1000 / (Val(Tmp(4)) - Val(Tmp(1))))) / 1000
                                            X = Val(HashiraData(hi, 1)) - Val(Tmp(1))
                                            ' Example: for a member from (0,100) to (2000,600),
                                            ' deg = Fix(500*1000/2000)/1000 = 0.25. A column at X
                                            ' 800 then gets Y = Fix((800 * 0.25 + 100) * 10) / 10
                                            ' = 300, which is exactly on the line.
                                            Y = Fix((X * deg + Val(Tmp(2))) * 10) / 10
                                            If Val(HashiraData(hi, 2)) - SakuzuGosa <= Y And Val(HashiraData(hi, 2)) + SakuzuGosa >= Y Then
                                                kstk = 1
                                                GoTo DO_NEXT
                                            End If
                                        End If
                                    End If
                                Else
                                    If OukaZaiData(oi, 2) < OukaZaiData(oi, 5) Then
                                        Tmp(1) = OukaZaiData(oi, 1)
                                        Tmp(2) = OukaZaiData(oi, 2)
                                        Tmp(4) = OukaZaiData(oi, 4)
                                        Tmp(5) = OukaZaiData(oi, 5)
                                    Else
                                        Tmp(1) = OukaZaiData(oi, 4)
                                        Tmp(2) = OukaZaiData(oi, 5)
                                        Tmp(4) = OukaZaiData(oi, 1)
                                        Tmp(5) = OukaZaiData(oi, 2)
                                    End If
                                    If Tmp(2) - SakuzuGosa <= HashiraData(hi, 2) And Tmp(5) + SakuzuGosa >= HashiraData(hi, 2) And Tmp(2) - SakuzuGosa <= HashiraData(hi, 5) And Tmp(5) + SakuzuGosa >= HashiraData(hi, 5) Then
                                        If Val(HashiraData(hi, 1)) >= Val(Tmp(1)) - SakuzuGosa And Val(HashiraData(hi, 1)) <= Val(Tmp(1)) + SakuzuGosa And Val(HashiraData(hi, 2)) >= Val(Tmp(2)) - SakuzuGosa And Val(HashiraData(hi, 2)) <= Val(Tmp(2)) + SakuzuGosa Then
                                            kstk = 1
                                            GoTo DO_NEXT
                                        ElseIf Val(HashiraData(hi, 1)) >= Val(Tmp(4)) - SakuzuGosa And Val(HashiraData(hi, 1)) <= Val(Tmp(4)) + SakuzuGosa And Val(HashiraData(hi, 2)) >= Val(Tmp(5)) - SakuzuGosa And Val(HashiraData(hi, 2)) <= Val(Tmp(5)) + SakuzuGosa Then
                                            kstk = 1
                                            GoTo DO_NEXT
                                        Else
                                            ' In the steeper case the slope is the X change per
                                            ' unit of Y. For a member from (100,0) to (600,2000),
                                            ' it is Fix(500*1000/2000)/1000 = 0.25, and a column
                                            ' at Y 800 gets X = Fix((800 * 0.25 + 100) * 10) / 10
                                            ' = 300.
                                            deg = Fix(((Val(Tmp(4)) - Val(Tmp(1))) * 1000 / (Val(Tmp(5)) - Val(Tmp(2))))) / 1000
                                            Y = Val(HashiraData(hi, 2)) - Val(Tmp(2))
                                            X = Fix((Y * deg + Val(Tmp(1))) * 10) / 10
                                            If Val(HashiraData(hi, 1)) - SakuzuGosa <= X And Val(HashiraData(hi, 1)) + SakuzuGosa >= X Then
                                                kstk = 1
                                                GoTo DO_NEXT
                                            End If
                                        End If
                                    End If
                                End If

                            End If

                        End If

' The label sits before Next, so a skipped member continues the normal-branch member loop.
NEXT_OUKAZAI2:
                    Next

                    ' Falling out of the loop means no member of type oid carried this column. The
                    ' warning is then shown with kstk 0, and no later column is examined.
                    GoTo EXIT_LOOP
                End If

                '２－２階柱頭の横架材のチェック
            ElseIf HashiraData(hi, 0) = 2 Then
                ' kstk is set to 1 before the head search, so a failure here reports with code 1
                ' rather than the first-floor code 0.
                kstk = 1
                For oi = 0 To OukaZaiCount - 1
                    Hyouban = OukaZaiData(oi, 17)
                    If Hyouban = "True" Then
                        GoTo NEXT_OUKAZAI3
                    End If
                    ' The head search looks only for type-2 members, whatever Kaidate is.
                    If OukaZaiData(oi, 0) = 2 Then

                        ' Unlike the first-floor search, horizontal here means exactly equal Y
                        ' values, so a beam that is off by any amount goes to the sloped branch.
                        ' The lower Y bound is part of this If, so a horizontal beam lying above
                        ' the column also falls through to the sloped branch. There deg is 0, the
                        ' computed Y is the beam's own Y, and the column still fails.
                        If Val(OukaZaiData(oi, 2)) = Val(OukaZaiData(oi, 5)) And Val(HashiraData(hi, 2)) >= Val(OukaZaiData(oi, 2)) - SakuzuGosa Then
                            ' A column above the horizontal member's Y by more than SakuzuGosa
                            ' fails here. Unlike a column below it, this one is not sent on to the
                            ' sloped branch, and nothing else is tried for this member.
                            If Val(HashiraData(hi, 2)) <= Val(OukaZaiData(oi, 2)) + SakuzuGosa Then
                                ' X range test as on the first floor, with the bounds ordered by
                                ' whichever stored end has the smaller X.
                                If Val(OukaZaiData(oi, 1)) < Val(OukaZaiData(oi, 4)) Then
                                    If Not (Val(HashiraData(hi, 1)) >= Val(OukaZaiData(oi, 1)) - SakuzuGosa And Val(HashiraData(hi, 1)) <= Val(OukaZaiData(oi, 4)) + SakuzuGosa) Then
                                        GoTo NEXT_OUKAZAI3
                                    End If
                                Else
                                    If Not (Val(HashiraData(hi, 1)) >= Val(OukaZaiData(oi, 4)) - SakuzuGosa And Val(HashiraData(hi, 1)) <= Val(OukaZaiData(oi, 1)) + SakuzuGosa) Then
                                        GoTo NEXT_OUKAZAI3
                                    End If
                                End If
                                ' The head is found at level 2. kstk=2 records this, and the
                                ' search moves on to the foot of the same column.
                                kstk = 2
                                ' GoTo NEXT_CHECK2 leaves the member loop. The label lies in the
                                ' same ElseIf block, after the fall-through GoTo EXIT_LOOP, so the
                                ' foot search is reached only through a matched head.
                                GoTo NEXT_CHECK2
                            End If
                            'はり間方向の検討
                        ElseIf Val(OukaZaiData(oi, 1)) = Val(OukaZaiData(oi, 4)) And Val(HashiraData(hi, 1)) >= Val(OukaZaiData(oi, 1)) - SakuzuGosa Then
                            ' A column to the right of an exactly vertical member by more than
                            ' SakuzuGosa fails here with nothing else tried. A column to the left
                            ' fails the condition above and reaches the steeper sloped branch,
                            ' where deg is 0. There it is tested once more against the member's X
                            ' cut to one decimal.
                            If Val(HashiraData(hi, 1)) <= Val(OukaZaiData(oi, 1)) + SakuzuGosa Then
                                If Val(OukaZaiData(oi, 2)) < Val(OukaZaiData(oi, 5)) Then
                                    If Not (Val(HashiraData(hi, 2)) >= Val(OukaZaiData(oi, 2)) - SakuzuGosa And Val(HashiraData(hi, 2)) <= Val(OukaZaiData(oi, 5)) + SakuzuGosa) Then
                                        GoTo NEXT_OUKAZAI3
                                    End If
                                Else
                                    If Not (Val(HashiraData(hi, 2)) >= Val(OukaZaiData(oi, 5)) - SakuzuGosa And Val(HashiraData(hi, 2)) <= Val(OukaZaiData(oi, 2)) + SakuzuGosa) Then
                                        GoTo NEXT_OUKAZAI3
                                    End If
                                End If
                                kstk = 2
                                GoTo NEXT_CHECK2
                            End If
                        Else
                            ' Horizontal and vertical here need exact equality, so a barely tilted
                            ' member lands in this branch. Example: a member from (1000,2000) to
                            ' (4000,2000.1) gives deg = Fix(0.1*1000/3000)/1000 = 0. The computed
                            ' Y is then 2000 all along the member, and a column at (2500,2000)
                            ' passes.
                            If Math.Abs(OukaZaiData(oi, 4) - OukaZaiData(oi, 1)) >= Math.Abs(OukaZaiData(oi, 5) - OukaZaiData(oi, 2)) Then
                                If OukaZaiData(oi, 1) < OukaZaiData(oi, 4) Then
                                    Tmp(1) = OukaZaiData(oi, 1)
                                    Tmp(2) = OukaZaiData(oi, 2)
                                    Tmp(4) = OukaZaiData(oi, 4)
                                    Tmp(5) = OukaZaiData(oi, 5)
                                Else
                                    Tmp(1) = OukaZaiData(oi, 4)
                                    Tmp(2) = OukaZaiData(oi, 5)
                                    Tmp(4) = OukaZaiData(oi, 1)
                                    Tmp(5) = OukaZaiData(oi, 2)
                                End If
                                ' The same span test as on the first floor, bounding the column's
                                ' (1) and (4) by the member's X span widened by SakuzuGosa.
                                If Tmp(1) - SakuzuGosa <= HashiraData(hi, 1) And Tmp(4) + SakuzuGosa >= HashiraData(hi, 1) And Tmp(1) - SakuzuGosa <= HashiraData(hi, 4) And Tmp(4) + SakuzuGosa >= HashiraData(hi, 4) Then
                                    ' Same end-then-interpolation test as on the first floor. deg
                                    ' is computed before the end checks but is used only by the
                                    ' interpolation.
                                    deg = Fix(((Val(Tmp(5)) - Val(Tmp(2))) * 1000 / (Val(Tmp(4)) - Val(Tmp(1))))) / 1000
                                    If Val(HashiraData(hi, 1)) >= Val(Tmp(1)) - SakuzuGosa And Val(HashiraData(hi, 1)) <= Val(Tmp(1)) + SakuzuGosa And Val(HashiraData(hi, 2)) >= Val(Tmp(2)) - SakuzuGosa And Val(HashiraData(hi, 2)) <= Val(Tmp(2)) + SakuzuGosa Then
                                        kstk = 2
                                        GoTo NEXT_CHECK2
                                    ElseIf Val(HashiraData(hi, 1)) >= Val(Tmp(4)) - SakuzuGosa And Val(HashiraData(hi, 1)) <= Val(Tmp(4)) + SakuzuGosa And Val(HashiraData(hi, 2)) >= Val(Tmp(5)) - SakuzuGosa And Val(HashiraData(hi, 2)) <= Val(Tmp(5)) + SakuzuGosa Then
                                        kstk = 2
                                        GoTo NEXT_CHECK2
                                    Else
                                        X = Val(HashiraData(hi, 1)) - Val(Tmp(1))
                                        ' When deg is 0 for a nearly level member, the result is
                                        ' just Tmp(2) cut to one decimal. For example, 2000.19
                                        ' becomes 2000.1.
                                        Y = Fix((X * deg + Val(Tmp(2))) * 10) / 10
                                        If Val(HashiraData(hi, 2)) - SakuzuGosa <= Y And Val(HashiraData(hi, 2)) + SakuzuGosa >= Y Then
                                            kstk = 2
                                            GoTo NEXT_CHECK2
                                        End If
                                    End If
                                End If
                            Else
                                If OukaZaiData(oi, 2) < OukaZaiData(oi, 5) Then
                                    Tmp(1) = OukaZaiData(oi, 1)
                                    Tmp(2) = OukaZaiData(oi, 2)
                                    Tmp(4) = OukaZaiData(oi, 4)
                                    Tmp(5) = OukaZaiData(oi, 5)
                                Else
                                    Tmp(1) = OukaZaiData(oi, 4)
                                    Tmp(2) = OukaZaiData(oi, 5)
                                    Tmp(4) = OukaZaiData(oi, 1)
                                    Tmp(5) = OukaZaiData(oi, 2)
                                End If
                                If Tmp(2) - SakuzuGosa <= HashiraData(hi, 2) And Tmp(5) + SakuzuGosa >= HashiraData(hi, 2) And Tmp(2) - SakuzuGosa <= HashiraData(hi, 5) And Tmp(5) + SakuzuGosa >= HashiraData(hi, 5) Then
                                    ' For a steeper member deg holds the X change per unit of Y,
                                    ' and it is again taken before the end tests.
                                    deg = Fix(((Val(Tmp(4)) - Val(Tmp(1))) * 1000 / (Val(Tmp(5)) - Val(Tmp(2))))) / 1000
                                    If Val(HashiraData(hi, 1)) >= Val(Tmp(1)) - SakuzuGosa And Val(HashiraData(hi, 1)) <= Val(Tmp(1)) + SakuzuGosa And Val(HashiraData(hi, 2)) >= Val(Tmp(2)) - SakuzuGosa And Val(HashiraData(hi, 2)) <= Val(Tmp(2)) + SakuzuGosa Then
                                        kstk = 2
                                        GoTo NEXT_CHECK2
                                    ElseIf Val(HashiraData(hi, 1)) >= Val(Tmp(4)) - SakuzuGosa And Val(HashiraData(hi, 1)) <= Val(Tmp(4)) + SakuzuGosa And Val(HashiraData(hi, 2)) >= Val(Tmp(5)) - SakuzuGosa And Val(HashiraData(hi, 2)) <= Val(Tmp(5)) + SakuzuGosa Then
                                        kstk = 2
                                        GoTo NEXT_CHECK2
                                    Else
                                        Y = Val(HashiraData(hi, 2)) - Val(Tmp(2))
                                        ' Example: a member from (1000,0) to (1000.3,3000) is not
                                        ' vertical here because its X values differ. deg =
                                        ' Fix(0.3*1000/3000)/1000 = 0, so the computed X is 1000,
                                        ' and a column at X 1000.2 passes when SakuzuGosa is at
                                        ' least 0.2.
                                        X = Fix((Y * deg + Val(Tmp(1))) * 10) / 10
                                        If Val(HashiraData(hi, 1)) - SakuzuGosa <= X And Val(HashiraData(hi, 1)) + SakuzuGosa >= X Then
                                            kstk = 2
                                            GoTo NEXT_CHECK2
                                        End If
                                    End If
                                End If
                            End If

                        End If

                    End If
' The label sits before Next, so a skipped member continues the second-floor head search.
NEXT_OUKAZAI3:
                Next

                ' No type-2 member carries this column, so kstk is still 1 at EXIT_LOOP.
                GoTo EXIT_LOOP

' Reached only from a matched head. If no foot member matches, kstk stays 2 at EXIT_LOOP.
NEXT_CHECK2:
                '---２－１階柱脚の検討---
                For oi = 0 To OukaZaiCount - 1
                    ' The foot search checks the same column hi and scans every member again from
                    ' index 0, including the one that matched the head.
                    Hyouban = OukaZaiData(oi, 17)
                    If Hyouban = "True" Then
                        GoTo NEXT_OUKAZAI6
                    End If

                    ' Foot of a second-floor column: member type 4 when Kaidate is 1, otherwise
                    ' type 3. Unlike the laminated first-floor branch, a Kaidate other than 1 or 2
                    ' still gets type 3.
                    If Kaidate = 1 Then
                        ' oid is reassigned for every member, but nothing in the loop changes
                        ' Kaidate, so the value stays the same throughout the search.
                        oid = 4
                    Else
                        oid = 3
                    End If


                    If oid = OukaZaiData(oi, 0) Then
                        ' Horizontal again means exactly equal Y ends. The lower and upper Y
                        ' bounds are split across the two Ifs the same way as in the head search.
                        If Val(OukaZaiData(oi, 2)) = Val(OukaZaiData(oi, 5)) And Val(HashiraData(hi, 2)) >= Val(OukaZaiData(oi, 2)) - SakuzuGosa Then
                            If Val(HashiraData(hi, 2)) <= Val(OukaZaiData(oi, 2)) + SakuzuGosa Then

                                If Val(OukaZaiData(oi, 1)) < Val(OukaZaiData(oi, 4)) Then
                                    If Not (Val(HashiraData(hi, 1)) >= Val(OukaZaiData(oi, 1)) - SakuzuGosa And Val(HashiraData(hi, 1)) <= Val(OukaZaiData(oi, 4)) + SakuzuGosa) Then
                                        GoTo NEXT_OUKAZAI6
                                    End If
                                Else
                                    If Not (Val(HashiraData(hi, 1)) >= Val(OukaZaiData(oi, 4)) - SakuzuGosa And Val(HashiraData(hi, 1)) <= Val(OukaZaiData(oi, 1)) + SakuzuGosa) Then
                                        GoTo NEXT_OUKAZAI6
                                    End If
                                End If
                                ' Head and foot have both matched. kstk 3 is set only alongside
                                ' the jump to DO_NEXT, where it is discarded.
                                kstk = 3
                                GoTo DO_NEXT
                            End If
                            'はり間方向の検討
                        ElseIf Val(OukaZaiData(oi, 1)) = Val(OukaZaiData(oi, 4)) And Val(HashiraData(hi, 1)) >= Val(OukaZaiData(oi, 1)) - SakuzuGosa Then
                            ' Vertical case with exact X equality. A column beyond the upper X
                            ' bound fails with no further test on this member.
                            If Val(HashiraData(hi, 1)) <= Val(OukaZaiData(oi, 1)) + SakuzuGosa Then
                                If Val(OukaZaiData(oi, 2)) < Val(OukaZaiData(oi, 5)) Then
                                    If Not (Val(HashiraData(hi, 2)) >= Val(OukaZaiData(oi, 2)) - SakuzuGosa And Val(HashiraData(hi, 2)) <= Val(OukaZaiData(oi, 5)) + SakuzuGosa) Then
                                        GoTo NEXT_OUKAZAI6
                                    End If
                                Else
                                    If Not (Val(HashiraData(hi, 2)) >= Val(OukaZaiData(oi, 5)) - SakuzuGosa And Val(HashiraData(hi, 2)) <= Val(OukaZaiData(oi, 2)) + SakuzuGosa) Then
                                        GoTo NEXT_OUKAZAI6
                                    End If
                                End If
                                kstk = 3
                                GoTo DO_NEXT
                            End If
                        Else
                            If Math.Abs(OukaZaiData(oi, 4) - OukaZaiData(oi, 1)) >= Math.Abs(OukaZaiData(oi, 5) - OukaZaiData(oi, 2)) Then
                                If OukaZaiData(oi, 1) < OukaZaiData(oi, 4) Then
                                    Tmp(1) = OukaZaiData(oi, 1)
                                    Tmp(2) = OukaZaiData(oi, 2)
                                    Tmp(4) = OukaZaiData(oi, 4)
                                    Tmp(5) = OukaZaiData(oi, 5)
                                Else
                                    Tmp(1) = OukaZaiData(oi, 4)
                                    Tmp(2) = OukaZaiData(oi, 5)
                                    Tmp(4) = OukaZaiData(oi, 1)
                                    Tmp(5) = OukaZaiData(oi, 2)
                                End If
                                If Tmp(1) - SakuzuGosa <= HashiraData(hi, 1) And Tmp(4) + SakuzuGosa >= HashiraData(hi, 1) And Tmp(1) - SakuzuGosa <= HashiraData(hi, 4) And Tmp(4) + SakuzuGosa >= HashiraData(hi, 4) Then
                                    ' deg for the flatter case is computed before the end tests,
                                    ' as in the head search.
                                    deg = Fix(((Val(Tmp(5)) - Val(Tmp(2))) * 1000 / (Val(Tmp(4)) - Val(Tmp(1))))) / 1000
                                    If Val(HashiraData(hi, 1)) >= Val(Tmp(1)) - SakuzuGosa And Val(HashiraData(hi, 1)) <= Val(Tmp(1)) + SakuzuGosa And Val(HashiraData(hi, 2)) >= Val(Tmp(2)) - SakuzuGosa And Val(HashiraData(hi, 2)) <= Val(Tmp(2)) + SakuzuGosa Then
                                        kstk = 3
                                        GoTo DO_NEXT
                                    ElseIf Val(HashiraData(hi, 1)) >= Val(Tmp(4)) - SakuzuGosa And Val(HashiraData(hi, 1)) <= Val(Tmp(4)) + SakuzuGosa And Val(HashiraData(hi, 2)) >= Val(Tmp(5)) - SakuzuGosa And Val(HashiraData(hi, 2)) <= Val(Tmp(5)) + SakuzuGosa Then
                                        kstk = 3
                                        GoTo DO_NEXT
                                    Else
                                        X = Val(HashiraData(hi, 1)) - Val(Tmp(1))
                                        Y = Fix((X * deg + Val(Tmp(2))) * 10) / 10
                                        ' If this last test fails, the member is given up and the
                                        ' search moves to the next one. The column fails only
                                        ' after every member has been tried.
                                        If Val(HashiraData(hi, 2)) - SakuzuGosa <= Y And Val(HashiraData(hi, 2)) + SakuzuGosa >= Y Then
                                            kstk = 3
                                            GoTo DO_NEXT
                                        End If
                                    End If
                                End If
                            Else
                                If OukaZaiData(oi, 2) < OukaZaiData(oi, 5) Then
                                    Tmp(1) = OukaZaiData(oi, 1)
                                    Tmp(2) = OukaZaiData(oi, 2)
                                    Tmp(4) = OukaZaiData(oi, 4)
                                    Tmp(5) = OukaZaiData(oi, 5)
                                Else
                                    Tmp(1) = OukaZaiData(oi, 4)
                                    Tmp(2) = OukaZaiData(oi, 5)
                                    Tmp(4) = OukaZaiData(oi, 1)
                                    Tmp(5) = OukaZaiData(oi, 2)
                                End If
                                If Tmp(2) - SakuzuGosa <= HashiraData(hi, 2) And Tmp(5) + SakuzuGosa >= HashiraData(hi, 2) And Tmp(2) - SakuzuGosa <= HashiraData(hi, 5) And Tmp(5) + SakuzuGosa >= HashiraData(hi, 5) Then
                                    ' deg for the steeper case is the X change per unit of Y,
                                    ' truncated to 0.001.
                                    deg = Fix(((Val(Tmp(4)) - Val(Tmp(1))) * 1000 / (Val(Tmp(5)) - Val(Tmp(2))))) / 1000
                                    If Val(HashiraData(hi, 1)) >= Val(Tmp(1)) - SakuzuGosa And Val(HashiraData(hi, 1)) <= Val(Tmp(1)) + SakuzuGosa And Val(HashiraData(hi, 2)) >= Val(Tmp(2)) - SakuzuGosa And Val(HashiraData(hi, 2)) <= Val(Tmp(2)) + SakuzuGosa Then
                                        kstk = 3
                                        GoTo DO_NEXT
                                    ElseIf Val(HashiraData(hi, 1)) >= Val(Tmp(4)) - SakuzuGosa And Val(HashiraData(hi, 1)) <= Val(Tmp(4)) + SakuzuGosa And Val(HashiraData(hi, 2)) >= Val(Tmp(5)) - SakuzuGosa And Val(HashiraData(hi, 2)) <= Val(Tmp(5)) + SakuzuGosa Then
                                        kstk = 3
                                        GoTo DO_NEXT
                                    Else
                                        Y = Val(HashiraData(hi, 2)) - Val(Tmp(2))
                                        X = Fix((Y * deg + Val(Tmp(1))) * 10) / 10

                                        ' The tolerance is measured along X. For example, a
                                        ' computed X of 1500 accepts column X values from 1500 -
                                        ' SakuzuGosa to 1500 + SakuzuGosa.
                                        If Val(HashiraData(hi, 1)) - SakuzuGosa <= X And Val(HashiraData(hi, 1)) + SakuzuGosa >= X Then
                                            kstk = 3
                                            GoTo DO_NEXT
                                        End If
                                    End If
                                End If
                            End If


                        End If

                    End If
' The label sits before Next for the second-floor foot search.
NEXT_OUKAZAI6:
                Next

                ' The head matched but no foot member did, so the warning uses kstk 2.
                GoTo EXIT_LOOP
                '３－２階柱頭のチェック
            ElseIf HashiraData(hi, 0) = 3 Then
                ' kstk starts at 3, so a failed third-floor head search reports code 3.
                kstk = 3
                For oi = 0 To OukaZaiCount - 1
                    Hyouban = OukaZaiData(oi, 17)
                    If Hyouban = "True" Then
                        GoTo NEXT_OUKAZAI4
                    End If
                    ' The head search for a third-floor column looks only for type-3 members,
                    ' whatever Kaidate is.
                    If OukaZaiData(oi, 0) = 3 Then

                        If Val(OukaZaiData(oi, 2)) = Val(OukaZaiData(oi, 5)) And Val(HashiraData(hi, 2)) >= Val(OukaZaiData(oi, 2)) - SakuzuGosa Then
                            If Val(HashiraData(hi, 2)) <= Val(OukaZaiData(oi, 2)) + SakuzuGosa Then
                                If Val(OukaZaiData(oi, 1)) < Val(OukaZaiData(oi, 4)) Then
                                    If Not (Val(HashiraData(hi, 1)) >= Val(OukaZaiData(oi, 1)) - SakuzuGosa And Val(HashiraData(hi, 1)) <= Val(OukaZaiData(oi, 4)) + SakuzuGosa) Then
                                        GoTo NEXT_OUKAZAI4
                                    End If
                                Else
                                    If Not (Val(HashiraData(hi, 1)) >= Val(OukaZaiData(oi, 4)) - SakuzuGosa And Val(HashiraData(hi, 1)) <= Val(OukaZaiData(oi, 1)) + SakuzuGosa) Then
                                        GoTo NEXT_OUKAZAI4
                                    End If
                                End If
                                ' kstk=4 marks the third-floor head as found before the foot
                                ' search.
                                kstk = 4
                                ' GoTo NEXT_CHECK3 leaves the loop with kstk 4. The label follows
                                ' the fall-through GoTo EXIT_LOOP inside the same ElseIf block.
                                GoTo NEXT_CHECK3
                            End If
                            'はり間方向の検討
                        ElseIf Val(OukaZaiData(oi, 1)) = Val(OukaZaiData(oi, 4)) And Val(HashiraData(hi, 1)) >= Val(OukaZaiData(oi, 1)) - SakuzuGosa Then
                            ' Vertical case with exact X equality, the same as in the second-floor
                            ' searches.
                            If Val(HashiraData(hi, 1)) <= Val(OukaZaiData(oi, 1)) + SakuzuGosa Then
                                If Val(OukaZaiData(oi, 2)) < Val(OukaZaiData(oi, 5)) Then
                                    If Not (Val(HashiraData(hi, 2)) >= Val(OukaZaiData(oi, 2)) - SakuzuGosa And Val(HashiraData(hi, 2)) <= Val(OukaZaiData(oi, 5)) + SakuzuGosa) Then
                                        GoTo NEXT_OUKAZAI4
                                    End If
                                Else
                                    If Not (Val(HashiraData(hi, 2)) >= Val(OukaZaiData(oi, 5)) - SakuzuGosa And Val(HashiraData(hi, 2)) <= Val(OukaZaiData(oi, 2)) + SakuzuGosa) Then
                                        GoTo NEXT_OUKAZAI4
                                    End If
                                End If
                                kstk = 4
                                GoTo NEXT_CHECK3
                            End If
                        Else
                            ' The sloped case matches the second-floor head search and differs
                            ' only in setting kstk 4 and jumping to NEXT_CHECK3.
                            If Math.Abs(OukaZaiData(oi, 4) - OukaZaiData(oi, 1)) >= Math.Abs(OukaZaiData(oi, 5) - OukaZaiData(oi, 2)) Then
                                If OukaZaiData(oi, 1) < OukaZaiData(oi, 4) Then
                                    Tmp(1) = OukaZaiData(oi, 1)
                                    Tmp(2) = OukaZaiData(oi, 2)
                                    Tmp(4) = OukaZaiData(oi, 4)
                                    Tmp(5) = OukaZaiData(oi, 5)
                                Else
                                    Tmp(1) = OukaZaiData(oi, 4)
                                    Tmp(2) = OukaZaiData(oi, 5)
                                    Tmp(4) = OukaZaiData(oi, 1)
                                    Tmp(5) = OukaZaiData(oi, 2)
                                End If
                                If Tmp(1) - SakuzuGosa <= HashiraData(hi, 1) And Tmp(4) + SakuzuGosa >= HashiraData(hi, 1) And Tmp(1) - SakuzuGosa <= HashiraData(hi, 4) And Tmp(4) + SakuzuGosa >= HashiraData(hi, 4) Then
                                    ' deg is the Y change per unit of X, truncated to 0.001 and
                                    ' computed before the end tests.
                                    deg = Fix(((Val(Tmp(5)) - Val(Tmp(2))) * 1000 / (Val(Tmp(4)) - Val(Tmp(1))))) / 1000
                                    If Val(HashiraData(hi, 1)) >= Val(Tmp(1)) - SakuzuGosa And Val(HashiraData(hi, 1)) <= Val(Tmp(1)) + SakuzuGosa And Val(HashiraData(hi, 2)) >= Val(Tmp(2)) - SakuzuGosa And Val(HashiraData(hi, 2)) <= Val(Tmp(2)) + SakuzuGosa Then
                                        kstk = 4
                                        GoTo NEXT_CHECK3
                                    ElseIf Val(HashiraData(hi, 1)) >= Val(Tmp(4)) - SakuzuGosa And Val(HashiraData(hi, 1)) <= Val(Tmp(4)) + SakuzuGosa And Val(HashiraData(hi, 2)) >= Val(Tmp(5)) - SakuzuGosa And Val(HashiraData(hi, 2)) <= Val(Tmp(5)) + SakuzuGosa Then
                                        kstk = 4
                                        GoTo NEXT_CHECK3
                                    Else
                                        X = Val(HashiraData(hi, 1)) - Val(Tmp(1))
                                        Y = Fix((X * deg + Val(Tmp(2))) * 10) / 10
                                        If Val(HashiraData(hi, 2)) - SakuzuGosa <= Y And Val(HashiraData(hi, 2)) + SakuzuGosa >= Y Then
                                            kstk = 4
                                            GoTo NEXT_CHECK3
                                        End If
                                    End If
                                End If

                            Else
                                If OukaZaiData(oi, 2) < OukaZaiData(oi, 5) Then
                                    Tmp(1) = OukaZaiData(oi, 1)
                                    Tmp(2) = OukaZaiData(oi, 2)
                                    Tmp(4) = OukaZaiData(oi, 4)
                                    Tmp(5) = OukaZaiData(oi, 5)
                                Else
                                    Tmp(1) = OukaZaiData(oi, 4)
                                    Tmp(2) = OukaZaiData(oi, 5)
                                    Tmp(4) = OukaZaiData(oi, 1)
                                    Tmp(5) = OukaZaiData(oi, 2)
                                End If
                                If Tmp(2) - SakuzuGosa <= HashiraData(hi, 2) And Tmp(5) + SakuzuGosa >= HashiraData(hi, 2) And Tmp(2) - SakuzuGosa <= HashiraData(hi, 5) And Tmp(5) + SakuzuGosa >= HashiraData(hi, 5) Then
                                    ' deg is the X change per unit of Y for the steeper case.
                                    deg = Fix(((Val(Tmp(4)) - Val(Tmp(1))) * 1000 / (Val(Tmp(5)) - Val(Tmp(2))))) / 1000
                                    If Val(HashiraData(hi, 1)) >= Val(Tmp(1)) - SakuzuGosa And Val(HashiraData(hi, 1)) <= Val(Tmp(1)) + SakuzuGosa And Val(HashiraData(hi, 2)) >= Val(Tmp(2)) - SakuzuGosa And Val(HashiraData(hi, 2)) <= Val(Tmp(2)) + SakuzuGosa Then
                                        kstk = 4
                                        GoTo NEXT_CHECK3
                                    ElseIf Val(HashiraData(hi, 1)) >= Val(Tmp(4)) - SakuzuGosa And Val(HashiraData(hi, 1)) <= Val(Tmp(4)) + SakuzuGosa And Val(HashiraData(hi, 2)) >= Val(Tmp(5)) - SakuzuGosa And Val(HashiraData(hi, 2)) <= Val(Tmp(5)) + SakuzuGosa Then
                                        kstk = 4
                                        GoTo NEXT_CHECK3
                                    Else
                                        Y = Val(HashiraData(hi, 2)) - Val(Tmp(2))
                                        X = Fix((Y * deg + Val(Tmp(1))) * 10) / 10
                                        If Val(HashiraData(hi, 1)) - SakuzuGosa <= X And Val(HashiraData(hi, 1)) + SakuzuGosa >= X Then
                                            kstk = 4
                                            GoTo NEXT_CHECK3
                                        End If
                                    End If
                                End If
                            End If

                        End If

                    End If
' The label sits before Next, so a skipped member continues the third-floor head search.
NEXT_OUKAZAI4:
                Next

                ' No type-3 member carries this column, so kstk is still 3 at EXIT_LOOP.
                GoTo EXIT_LOOP

' Reached only from a matched third-floor head. A failure here leaves kstk at 4.
NEXT_CHECK3:
                '---３－２階柱脚の検討---
                For oi = 0 To OukaZaiCount - 1
                    ' The foot search reuses the column hi and rescans every member from index 0.
                    Hyouban = OukaZaiData(oi, 17)
                    If Hyouban = "True" Then
                        GoTo NEXT_OUKAZAI5
                    End If


                    ' The third-floor foot always looks for member type 4, whatever Kaidate is.
                    If OukaZaiData(oi, 0) = 4 Then
                        ' Exact horizontal test, with the same handling of columns above and below
                        ' the member as in the other upper-floor searches.
                        If Val(OukaZaiData(oi, 2)) = Val(OukaZaiData(oi, 5)) And Val(HashiraData(hi, 2)) >= Val(OukaZaiData(oi, 2)) - SakuzuGosa Then
                            If Val(HashiraData(hi, 2)) <= Val(OukaZaiData(oi, 2)) + SakuzuGosa Then
                                If Val(OukaZaiData(oi, 1)) < Val(OukaZaiData(oi, 4)) Then
                                    If Not (Val(HashiraData(hi, 1)) >= Val(OukaZaiData(oi, 1)) - SakuzuGosa And Val(HashiraData(hi, 1)) <= Val(OukaZaiData(oi, 4)) + SakuzuGosa) Then
                                        GoTo NEXT_OUKAZAI5
                                    End If
                                Else
                                    If Not (Val(HashiraData(hi, 1)) >= Val(OukaZaiData(oi, 4)) - SakuzuGosa And Val(HashiraData(hi, 1)) <= Val(OukaZaiData(oi, 1)) + SakuzuGosa) Then
                                        GoTo NEXT_OUKAZAI5
                                    End If
                                End If
                                ' kstk 5 is set only just before DO_NEXT, so it never reaches
                                ' EXIT_LOOP.
                                kstk = 5
                                GoTo DO_NEXT
                            End If
                            'はり間方向の検討
                        ElseIf Val(OukaZaiData(oi, 1)) = Val(OukaZaiData(oi, 4)) And Val(HashiraData(hi, 1)) >= Val(OukaZaiData(oi, 1)) - SakuzuGosa Then
                            If Val(HashiraData(hi, 1)) <= Val(OukaZaiData(oi, 1)) + SakuzuGosa Then
                                If Val(OukaZaiData(oi, 2)) < Val(OukaZaiData(oi, 5)) Then
                                    If Not (Val(HashiraData(hi, 2)) >= Val(OukaZaiData(oi, 2)) - SakuzuGosa And Val(HashiraData(hi, 2)) <= Val(OukaZaiData(oi, 5)) + SakuzuGosa) Then
                                        GoTo NEXT_OUKAZAI5
                                    End If
                                Else
                                    If Not (Val(HashiraData(hi, 2)) >= Val(OukaZaiData(oi, 5)) - SakuzuGosa And Val(HashiraData(hi, 2)) <= Val(OukaZaiData(oi, 2)) + SakuzuGosa) Then
                                        GoTo NEXT_OUKAZAI5
                                    End If
                                End If
                                kstk = 5
                                GoTo DO_NEXT
                            End If
                        Else
                            ' Sloped case: the member's longer axis chooses between the flatter
                            ' and steeper forms, as in every other search.
                            If Math.Abs(OukaZaiData(oi, 4) - OukaZaiData(oi, 1)) >= Math.Abs(OukaZaiData(oi, 5) - OukaZaiData(oi, 2)) Then
                                If OukaZaiData(oi, 1) < OukaZaiData(oi, 4) Then
                                    Tmp(1) = OukaZaiData(oi, 1)
                                    Tmp(2) = OukaZaiData(oi, 2)
                                    Tmp(4) = OukaZaiData(oi, 4)
                                    Tmp(5) = OukaZaiData(oi, 5)
                                Else
                                    Tmp(1) = OukaZaiData(oi, 4)
                                    Tmp(2) = OukaZaiData(oi, 5)
                                    Tmp(4) = OukaZaiData(oi, 1)
                                    Tmp(5) = OukaZaiData(oi, 2)
                                End If
                                If Tmp(1) - SakuzuGosa <= HashiraData(hi, 1) And Tmp(4) + SakuzuGosa >= HashiraData(hi, 1) And Tmp(1) - SakuzuGosa <= HashiraData(hi, 4) And Tmp(4) + SakuzuGosa >= HashiraData(hi, 4) Then
                                    ' Flatter member: deg is the Y change per unit of X, truncated
                                    ' to 0.001.
                                    deg = Fix(((Val(Tmp(5)) - Val(Tmp(2))) * 1000 / (Val(Tmp(4)) - Val(Tmp(1))))) / 1000
                                    If Val(HashiraData(hi, 1)) >= Val(Tmp(1)) - SakuzuGosa And Val(HashiraData(hi, 1)) <= Val(Tmp(1)) + SakuzuGosa And Val(HashiraData(hi, 2)) >= Val(Tmp(2)) - SakuzuGosa And Val(HashiraData(hi, 2)) <= Val(Tmp(2)) + SakuzuGosa Then
                                        kstk = 5
                                        GoTo DO_NEXT
                                    ElseIf Val(HashiraData(hi, 1)) >= Val(Tmp(4)) - SakuzuGosa And Val(HashiraData(hi, 1)) <= Val(Tmp(4)) + SakuzuGosa And Val(HashiraData(hi, 2)) >= Val(Tmp(5)) - SakuzuGosa And Val(HashiraData(hi, 2)) <= Val(Tmp(5)) + SakuzuGosa Then
                                        kstk = 5
                                        GoTo DO_NEXT
                                    Else
                                        X = Val(HashiraData(hi, 1)) - Val(Tmp(1))
                                        Y = Fix((X * deg + Val(Tmp(2))) * 10) / 10
                                        If Val(HashiraData(hi, 2)) - SakuzuGosa <= Y And Val(HashiraData(hi, 2)) + SakuzuGosa >= Y Then
                                            kstk = 5
                                            GoTo DO_NEXT
                                        End If
                                    End If
                                End If
                            Else
                                If OukaZaiData(oi, 2) < OukaZaiData(oi, 5) Then
                                    Tmp(1) = OukaZaiData(oi, 1)
                                    Tmp(2) = OukaZaiData(oi, 2)
                                    Tmp(4) = OukaZaiData(oi, 4)
                                    Tmp(5) = OukaZaiData(oi, 5)
                                Else
                                    Tmp(1) = OukaZaiData(oi, 4)
                                    Tmp(2) = OukaZaiData(oi, 5)
                                    Tmp(4) = OukaZaiData(oi, 1)
                                    Tmp(5) = OukaZaiData(oi, 2)
                                End If
                                If Tmp(2) - SakuzuGosa <= HashiraData(hi, 2) And Tmp(5) + SakuzuGosa >= HashiraData(hi, 2) And Tmp(2) - SakuzuGosa <= HashiraData(hi, 5) And Tmp(5) + SakuzuGosa >= HashiraData(hi, 5) Then
                                    ' Steeper member: deg is the X change per unit of Y, truncated
                                    ' to 0.001.
                                    deg = Fix(((Val(Tmp(4)) - Val(Tmp(1))) * 1000 / (Val(Tmp(5)) - Val(Tmp(2))))) / 1000
                                    If Val(HashiraData(hi, 1)) >= Val(Tmp(1)) - SakuzuGosa And Val(HashiraData(hi, 1)) <= Val(Tmp(1)) + SakuzuGosa And Val(HashiraData(hi, 2)) >= Val(Tmp(2)) - SakuzuGosa And Val(HashiraData(hi, 2)) <= Val(Tmp(2)) + SakuzuGosa Then
                                        kstk = 5
                                        GoTo DO_NEXT
                                    ElseIf Val(HashiraData(hi, 1)) >= Val(Tmp(4)) - SakuzuGosa And Val(HashiraData(hi, 1)) <= Val(Tmp(4)) + SakuzuGosa And Val(HashiraData(hi, 2)) >= Val(Tmp(5)) - SakuzuGosa And Val(HashiraData(hi, 2)) <= Val(Tmp(5)) + SakuzuGosa Then
                                        kstk = 5
                                        GoTo DO_NEXT
                                    Else
                                        Y = Val(HashiraData(hi, 2)) - Val(Tmp(2))
                                        X = Fix((Y * deg + Val(Tmp(1))) * 10) / 10
                                        ' This is the final test for this member. On failure the
                                        ' loop moves on, and the column fails only when no type-4
                                        ' member fits.
                                        If Val(HashiraData(hi, 1)) - SakuzuGosa <= X And Val(HashiraData(hi, 1)) + SakuzuGosa >= X Then
                                            kstk = 5
                                            GoTo DO_NEXT
                                        End If
                                    End If
                                End If
                            End If

                        End If

                    End If

' The label sits before Next, so a skipped member continues the third-floor foot search.
NEXT_OUKAZAI5:
                Next

                ' The head matched but no type-4 member meets the foot, so the warning uses kstk
                ' 4.
                GoTo EXIT_LOOP
            End If

' A match on the last search a column needs jumps here, so the loop goes on to the next column.
' Columns whose (0) is not 1, 2 or 3 also land here without being checked.
DO_NEXT:

        Next
        ' Every column passed: leave with no message and without touching HenkanTyusiChk.
        Exit Sub
' Each GoTo EXIT_LOOP leaves the column loop, so at most one warning is shown per call, for the
' lowest-indexed failing column.
EXIT_LOOP:
        ' kstk tells how far the failing column got. It is 0, 1 or 3 when the first search of a
        ' first-, second- or third-floor column found nothing. It is 2 or 4 when a second- or
        ' third-floor head matched but the foot did not. The coordinates shown are the column's
        ' (1) and (2).
        If kstk = 0 Then
            ' The message joins the floor-specific text, two carriage returns and the column's
            ' start X and Y from HashiraData(hi, 1) and (2). It is shown with an OK button and a
            ' warning icon.
            MessageBox.Show("１階柱頭で、横架材に接続されていない箇所があります。" & vbCr & vbCr & "座標： X = " & HashiraData(hi, 1) & "   Y = " & HashiraData(hi, 2), "注意", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        ElseIf kstk = 1 Then
            MessageBox.Show("２階柱脚で、横架材に接続されていない箇所があります。" & vbCr & vbCr & "座標： X = " & HashiraData(hi, 1) & "   Y = " & HashiraData(hi, 2), "注意", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        ElseIf kstk = 2 Then
            MessageBox.Show("２階柱頭で、横架材に接続されていない箇所があります。" & vbCr & vbCr & "座標： X = " & HashiraData(hi, 1) & "   Y = " & HashiraData(hi, 2), "注意", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        ElseIf kstk = 3 Then
            MessageBox.Show("３階柱脚で、横架材に接続されていない箇所があります。" & vbCr & vbCr & "座標： X = " & HashiraData(hi, 1) & "   Y = " & HashiraData(hi, 2), "注意", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        ElseIf kstk = 4 Then
            ' kstk 5 matches none of these branches, but no path to EXIT_LOOP sets it. One of the
            ' five messages is therefore shown every time this point is reached.
            MessageBox.Show("３階柱頭で、横架材に接続されていない箇所があります。" & vbCr & vbCr & "座標： X = " & HashiraData(hi, 1) & "   Y = " & HashiraData(hi, 2), "注意", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
        ' Set only on the warning path; the success exit above leaves it unchanged.
        HenkanTyusiChk = True
    End Sub
End Class
