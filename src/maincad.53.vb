' Cleans up the rows of CadData whose column 0 is 4, blanking any row that another such row
' already covers and cutting back rows that partly overlap one. Each row first has its ends put in
' ascending order, and then every pair that agrees in columns 8 and 12 is compared. Column 12
' picks the test: 1 compares x spans at a shared y, 2 compares y spans at a shared x, and 3 and 4
' compare slopes and the distance of each end from the other line. All tolerances come from
' SakuzuGosa. Rows are never removed from the array, only zeroed, so LineCount stays the same.
Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Works in place on CadData using LineCount and SakuzuGosa; it takes no arguments and returns
    ''' nothing, so its only effect is the changed rows.
    ''' </summary>
    Private Sub KabeSeiri2()

        ' With fewer than two rows there is no pair to compare, so nothing is done, not even the
        ' end ordering below.
        If LineCount >= 2 Then
            ' The range tests below read column 1 (column 2 for a vertical wall) as the lower
            ' end, so a wall stored the other way round is turned first.
            For i = 1 To LineCount
                ' A row from (50,10) to (20,30) becomes (20,30) to (50,10), and a vertical row
                ' from (5,40) to (5,0) becomes (5,0) to (5,40); only columns 1 to 4 move.
                If CadData(i, 0) = 4 And (CadData(i, 1) > CadData(i, 3) Or (CadData(i, 1) = CadData(i, 3) And CadData(i, 2) > CadData(i, 4))) Then
                    Dim x As Object = CadData(i, 1), y As Object = CadData(i, 2)
                    CadData(i, 1) = CadData(i, 3) : CadData(i, 2) = CadData(i, 4)
                    CadData(i, 3) = x : CadData(i, 4) = y
                End If
            Next
            ' Rows run from 1 to LineCount. Walking i downward and testing only j < i means that
            ' of two matching rows the higher-indexed one is blanked, unless it is the longer. In
            ' a group of duplicates, the lowest row survives.
            For i = LineCount To 2 Step -1
                ' Each j is tested against the current ends of i, which an earlier j may already
                ' have trimmed.
                For j = i - 1 To 1 Step -1
                    ' A pair is compared only when both rows have column 0 equal to 4 and they
                    ' agree in columns 8 and 12; a column 12 value other than 1 to 4 leaves the
                    ' pair alone.
                    If CadData(i, 0) = 4 And CadData(j, 0) = 4 And CadData(i, 8) = CadData(j, 8) And CadData(i, 12) = CadData(j, 12) Then
                        ' For column 12 equal to 1, only the first y of each row is compared,
                        ' within SakuzuGosa; the x spans are then read from columns 1 and 3, which
                        ' the first loop put in ascending order.
                        If CadData(i, 12) = 1 And CadData(i, 2) >= CadData(j, 2) - SakuzuGosa And CadData(i, 2) <= CadData(j, 2) + SakuzuGosa Then
                            ' Both ends of i lie in j's span widened by SakuzuGosa, so i adds
                            ' nothing and is blanked at tuginakushite. Two equal rows meet this
                            ' test first, which is why the lower-indexed j is the one kept.
                            If CadData(i, 1) >= CadData(j, 1) - SakuzuGosa And CadData(i, 1) <= CadData(j, 3) + SakuzuGosa And CadData(i, 3) >= CadData(j, 1) - SakuzuGosa And CadData(i, 3) <= CadData(j, 3) + SakuzuGosa Then
                                GoTo tuginakushite
                            End If
                            ' Row j lies within row i, so the shorter row j is blanked and i
                            ' is compared on.
                            If CadData(j, 1) >= CadData(i, 1) - SakuzuGosa And CadData(j, 1) <= CadData(i, 3) + SakuzuGosa And CadData(j, 3) >= CadData(i, 1) - SakuzuGosa And CadData(j, 3) <= CadData(i, 3) + SakuzuGosa Then
                                ' Zeroing column 0 takes j out of every later comparison, since
                                ' each one needs column 0 equal to 4; Continue For moves on to the
                                ' next j, not the next i.
                                For k = 0 To 29 : CadData(j, k) = 0 : Next
                                Continue For
                            End If

                            ' Partial overlap: an end of i sits inside j's span shrunk by
                            ' SakuzuGosa at both ends. Take j at 0..100, SakuzuGosa 5 and i at
                            ' 90..150: 90 lies in 5..95, so i is cut back to 100..150, the part
                            ' beyond j. With i at 100..200 the test fails, since 100 > 95, so
                            ' lines meeting end to end are kept as they are.
                            If CadData(i, 1) >= CadData(j, 1) + SakuzuGosa And CadData(i, 1) <= CadData(j, 3) - SakuzuGosa Then CadData(i, 1) = CadData(j, 3)
                            If CadData(i, 3) >= CadData(j, 1) + SakuzuGosa And CadData(i, 3) <= CadData(j, 3) - SakuzuGosa Then CadData(i, 3) = CadData(j, 1)
                        ElseIf CadData(i, 12) = 2 And CadData(i, 1) >= CadData(j, 1) - SakuzuGosa And CadData(i, 1) <= CadData(j, 1) + SakuzuGosa Then
                            ' For column 12 equal to 2, the steps of the case above are repeated
                            ' with the axes swapped. The rows must share their first x within
                            ' SakuzuGosa, and the spans, the blanking and the trimming all use y
                            ' from columns 2 and 4.
                            If CadData(i, 2) >= CadData(j, 2) - SakuzuGosa And CadData(i, 2) <= CadData(j, 4) + SakuzuGosa And CadData(i, 4) >= CadData(j, 2) - SakuzuGosa And CadData(i, 4) <= CadData(j, 4) + SakuzuGosa Then
                                GoTo tuginakushite
                            End If
                            If CadData(j, 2) >= CadData(i, 2) - SakuzuGosa And CadData(j, 2) <= CadData(i, 4) + SakuzuGosa And CadData(j, 4) >= CadData(i, 2) - SakuzuGosa And CadData(j, 4) <= CadData(i, 4) + SakuzuGosa Then
                                For k = 0 To 29 : CadData(j, k) = 0 : Next
                                Continue For
                            End If

                            If CadData(i, 2) >= CadData(j, 2) + SakuzuGosa And CadData(i, 2) <= CadData(j, 4) - SakuzuGosa Then CadData(i, 2) = CadData(j, 4)
                            If CadData(i, 4) >= CadData(j, 2) + SakuzuGosa And CadData(i, 4) <= CadData(j, 4) - SakuzuGosa Then CadData(i, 4) = CadData(j, 2)
                        ElseIf CadData(i, 12) = 3 Then
                            ' Column 12 equal to 3 has no shared-coordinate precondition; whether
                            ' i lies along j is settled end by end below.
                            Dim ki As Object = 0, kj As Object = 0
                            ' ki and kj are each row's rise over run, taken from its first end to
                            ' its second.
                            ki = (CadData(i, 4) - CadData(i, 2)) / (CadData(i, 3) - CadData(i, 1))
                            kj = (CadData(j, 4) - CadData(j, 2)) / (CadData(j, 3) - CadData(j, 1))
                            ' Slopes count as matching when they differ by at most 0.1. For
                            ' example, rows with slopes 0.5 and 0.48 pass, and the end tests below
                            ' then decide whether they lie on one line.
                            If (ki >= kj - 0.1 And ki <= kj + 0.1) Or (ki <= kj - 0.1 And ki >= kj + 0.1) Then
                                If (CadData(i, 1) >= CadData(j, 1) - SakuzuGosa And CadData(i, 1) <= CadData(j, 3) + SakuzuGosa) And (CadData(i, 3) >= CadData(j, 1) - SakuzuGosa And CadData(i, 3) <= CadData(j, 3) + SakuzuGosa) Then
                                    ' An end of i is on j when its y is within SakuzuGosa of j's
                                    ' line at that x, worked out from j's first end and kj. For j
                                    ' from (0,0) to (100,50), kj is 0.5, so an end at x 40 needs a
                                    ' y within SakuzuGosa of 20.
                                    If (CadData(i, 2) >= (CadData(i, 1) - CadData(j, 1)) * kj + CadData(j, 2) - SakuzuGosa And _
                                        CadData(i, 2) <= (CadData(i, 1) - CadData(j, 1)) * kj + CadData(j, 2) + SakuzuGosa) And _
                                       (CadData(i, 4) >= (CadData(i, 3) - CadData(j, 1)) * kj + CadData(j, 2) - SakuzuGosa And _
                                        CadData(i, 4) <= (CadData(i, 3) - CadData(j, 1)) * kj + CadData(j, 2) + SakuzuGosa) Then
                                        GoTo tuginakushite
                                    End If
                                End If
                                ' The line for this test runs through i's first end but still uses
                                ' j's slope kj, which the slope test has already matched to ki
                                ' within 0.1.
                                If (CadData(j, 1) >= CadData(i, 1) - SakuzuGosa And CadData(j, 1) <= CadData(i, 3) + SakuzuGosa) And (CadData(j, 3) >= CadData(i, 1) - SakuzuGosa And CadData(j, 3) <= CadData(i, 3) + SakuzuGosa) Then
                                    If (CadData(j, 2) >= (CadData(j, 1) - CadData(i, 1)) * kj + CadData(i, 2) - SakuzuGosa And _
                                        CadData(j, 2) <= (CadData(j, 1) - CadData(i, 1)) * kj + CadData(i, 2) + SakuzuGosa) And _
                                       (CadData(j, 4) >= (CadData(j, 3) - CadData(i, 1)) * kj + CadData(i, 2) - SakuzuGosa And _
                                        CadData(j, 4) <= (CadData(j, 3) - CadData(i, 1)) * kj + CadData(i, 2) + SakuzuGosa) Then
                                        For k = 0 To 29 : CadData(j, k) = 0 : Next
                                        Continue For
                                    End If
                                End If
                                ' A single end of i lying on j within j's shrunk span is moved to
                                ' j's other end, so i keeps only the part beyond j.
                                If CadData(i, 1) >= CadData(j, 1) + SakuzuGosa And CadData(i, 1) <= CadData(j, 3) - SakuzuGosa Then
                                    If CadData(i, 2) >= (CadData(i, 1) - CadData(j, 1)) * kj + CadData(j, 2) - SakuzuGosa And _
                                       CadData(i, 2) <= (CadData(i, 1) - CadData(j, 1)) * kj + CadData(j, 2) + SakuzuGosa Then
                                        ' Both x and y of i's first end move to j's second end.
                                        ' With j from (0,0) to (100,50), SakuzuGosa 5 and i
                                        ' starting at (40,20), i now starts at (100,50).
                                        CadData(i, 1) = CadData(j, 3) : CadData(i, 2) = CadData(j, 4)
                                    End If
                                End If
                                If CadData(i, 3) >= CadData(j, 1) + SakuzuGosa And CadData(i, 3) <= CadData(j, 3) - SakuzuGosa Then
                                    If CadData(i, 4) >= (CadData(i, 3) - CadData(j, 1)) * kj + CadData(j, 2) - SakuzuGosa And _
                                       CadData(i, 4) <= (CadData(i, 3) - CadData(j, 1)) * kj + CadData(j, 2) + SakuzuGosa Then
                                        ' i's second end is pulled back to j's first end, so i
                                        ' keeps only the part before j.
                                        CadData(i, 3) = CadData(j, 1) : CadData(i, 4) = CadData(j, 2)
                                    End If
                                End If
                            End If

                        ElseIf CadData(i, 12) = 4 Then
                            ' Column 12 equal to 4 repeats the case for 3 when both rows have
                            ' distinct x ends.
                            Dim ki As Object = 0, kj As Object = 0
                            ' The first loop leaves column 1 no greater than column 3 on every row
                            ' with column 0 equal to 4. So this test fails only when i or j has
                            ' both ends at the same x, and the Else branch handles that.
                            If CadData(i, 1) < CadData(i, 3) And CadData(j, 1) < CadData(j, 3) Then
                                ki = (CadData(i, 4) - CadData(i, 2)) / (CadData(i, 3) - CadData(i, 1))
                                kj = (CadData(j, 4) - CadData(j, 2)) / (CadData(j, 3) - CadData(j, 1))
                                If (ki >= kj - 0.1 And ki <= kj + 0.1) Or (ki <= kj - 0.1 And ki >= kj + 0.1) Then
                                    If (CadData(i, 1) >= CadData(j, 1) - SakuzuGosa And CadData(i, 1) <= CadData(j, 3) + SakuzuGosa) And (CadData(i, 3) >= CadData(j, 1) - SakuzuGosa And CadData(i, 3) <= CadData(j, 3) + SakuzuGosa) Then
                                        If (CadData(i, 2) >= (CadData(i, 1) - CadData(j, 1)) * kj + CadData(j, 2) - SakuzuGosa And _
                                            CadData(i, 2) <= (CadData(i, 1) - CadData(j, 1)) * kj + CadData(j, 2) + SakuzuGosa) And _
                                           (CadData(i, 4) >= (CadData(i, 3) - CadData(j, 1)) * kj + CadData(j, 2) - SakuzuGosa And _
                                            CadData(i, 4) <= (CadData(i, 3) - CadData(j, 1)) * kj + CadData(j, 2) + SakuzuGosa) Then
                                            GoTo tuginakushite
                                        End If
                                    End If
                                    If (CadData(j, 1) >= CadData(i, 1) - SakuzuGosa And CadData(j, 1) <= CadData(i, 3) + SakuzuGosa) And (CadData(j, 3) >= CadData(i, 1) - SakuzuGosa And CadData(j, 3) <= CadData(i, 3) + SakuzuGosa) Then
                                        If (CadData(j, 2) >= (CadData(j, 1) - CadData(i, 1)) * kj + CadData(i, 2) - SakuzuGosa And _
                                            CadData(j, 2) <= (CadData(j, 1) - CadData(i, 1)) * kj + CadData(i, 2) + SakuzuGosa) And _
                                           (CadData(j, 4) >= (CadData(j, 3) - CadData(i, 1)) * kj + CadData(i, 2) - SakuzuGosa And _
                                            CadData(j, 4) <= (CadData(j, 3) - CadData(i, 1)) * kj + CadData(i, 2) + SakuzuGosa) Then
                                            For k = 0 To 29 : CadData(j, k) = 0 : Next
                                            Continue For
                                        End If
                                    End If
                                    If CadData(i, 1) >= CadData(j, 1) + SakuzuGosa And CadData(i, 1) <= CadData(j, 3) - SakuzuGosa Then
                                        If CadData(i, 2) >= (CadData(i, 1) - CadData(j, 1)) * kj + CadData(j, 2) - SakuzuGosa And _
                                           CadData(i, 2) <= (CadData(i, 1) - CadData(j, 1)) * kj + CadData(j, 2) + SakuzuGosa Then
                                            CadData(i, 1) = CadData(j, 3) : CadData(i, 2) = CadData(j, 4)
                                        End If
                                    End If
                                    If CadData(i, 3) >= CadData(j, 1) + SakuzuGosa And CadData(i, 3) <= CadData(j, 3) - SakuzuGosa Then
                                        If CadData(i, 4) >= (CadData(i, 3) - CadData(j, 1)) * kj + CadData(j, 2) - SakuzuGosa And _
                                           CadData(i, 4) <= (CadData(i, 3) - CadData(j, 1)) * kj + CadData(j, 2) + SakuzuGosa Then
                                            CadData(i, 3) = CadData(j, 1) : CadData(i, 4) = CadData(j, 2)
                                        End If
                                    End If
                                End If
                            Else
                                ' In this branch the slopes are taken with the differences
                                ' reversed. The range tests read column 3 as the low end and
                                ' column 1 as the high end, each shrunk by SakuzuGosa rather than
                                ' widened.
                                ki = (CadData(i, 2) - CadData(i, 4)) / (CadData(i, 1) - CadData(i, 3))
                                kj = (CadData(j, 2) - CadData(j, 4)) / (CadData(j, 1) - CadData(j, 3))
                                If (ki >= kj - 0.1 And ki <= kj + 0.1) Or (ki <= kj - 0.1 And ki >= kj + 0.1) Then
                                    If (CadData(i, 3) >= CadData(j, 3) + SakuzuGosa And CadData(i, 3) <= CadData(j, 1) - SakuzuGosa) And _
                                       (CadData(i, 1) >= CadData(j, 3) + SakuzuGosa And CadData(i, 1) <= CadData(j, 1) - SakuzuGosa) Then
                                        If (CadData(i, 4) >= (CadData(i, 3) - CadData(j, 3)) * kj + CadData(j, 4) - SakuzuGosa And _
                                            CadData(i, 4) <= (CadData(i, 3) - CadData(j, 3)) * kj + CadData(j, 4) + SakuzuGosa) And _
                                           (CadData(i, 2) >= (CadData(i, 1) - CadData(j, 3)) * kj + CadData(j, 4) - SakuzuGosa And _
                                            CadData(i, 2) <= (CadData(i, 1) - CadData(j, 3)) * kj + CadData(j, 4) + SakuzuGosa) Then
                                            GoTo tuginakushite
                                        End If
                                    End If
                                    ' When j lies within i, this branch blanks row i, not j as the
                                    ' other cases do.
                                    If (CadData(j, 3) >= CadData(i, 3) + SakuzuGosa And CadData(j, 3) <= CadData(i, 1) - SakuzuGosa) And _
                                       (CadData(j, 1) >= CadData(i, 3) + SakuzuGosa And CadData(j, 1) <= CadData(i, 1) - SakuzuGosa) Then
                                        If (CadData(j, 4) >= (CadData(j, 3) - CadData(i, 3)) * kj + CadData(i, 4) - SakuzuGosa And _
                                            CadData(j, 4) <= (CadData(j, 3) - CadData(i, 3)) * kj + CadData(i, 4) + SakuzuGosa) And _
                                           (CadData(j, 2) >= (CadData(j, 1) - CadData(i, 3)) * kj + CadData(i, 4) - SakuzuGosa And _
                                            CadData(j, 2) <= (CadData(j, 1) - CadData(i, 3)) * kj + CadData(i, 4) + SakuzuGosa) Then
                                            GoTo tuginakushite
                                        End If
                                    End If
                                    ' A single end of i inside j's shrunk span also blanks the
                                    ' whole of row i here, rather than trimming it back.
                                    If CadData(i, 3) >= CadData(j, 3) + SakuzuGosa And CadData(i, 3) <= CadData(j, 1) - SakuzuGosa Then
                                        If CadData(i, 4) >= (CadData(i, 3) - CadData(j, 3)) * kj + CadData(j, 4) - SakuzuGosa And _
                                           CadData(i, 4) <= (CadData(i, 3) - CadData(j, 3)) * kj + CadData(j, 4) + SakuzuGosa Then
                                            GoTo tuginakushite
                                        End If
                                    End If
                                    If CadData(i, 1) >= CadData(j, 3) + SakuzuGosa And CadData(i, 1) <= CadData(j, 1) - SakuzuGosa Then
                                        If CadData(i, 2) >= (CadData(i, 1) - CadData(j, 3)) * kj + CadData(j, 4) - SakuzuGosa And _
                                           CadData(i, 2) <= (CadData(i, 1) - CadData(j, 3)) * kj + CadData(j, 4) + SakuzuGosa Then
                                            GoTo tuginakushite
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    End If
                Next
                ' Reached when no j blanked row i. A partial overlap may have cut it back.
                GoTo naitsugi
' Row i is zeroed in place, not removed, so the other rows keep their indexes and the outer loop
' moves straight on to i - 1.
tuginakushite:
                For j = 0 To 29
                    CadData(i, j) = 0
                Next
' Both the blanking path and the normal path meet here, so every row i ends its turn in the same
' way.
naitsugi:
            Next

        End If
    End Sub

End Class
