' Rejects or clears CAD entries that repeat ones already entered, working on the shared CadData
' table, where each row from 1 to LineCount holds one entry in columns 0–29. HasiraSeiri and
' TareKabeSeiri compare only the last row, row LineCount, with earlier rows whose column 8 equals
' Kaisu. On a match they warn the user, zero that row and decrement LineCount, so they must run
' right after a row is appended. HasiraSeiri2 sweeps every pair of rows instead, zeroing later
' duplicates in place without changing LineCount.
Partial Public Class maincad
    Inherits Form

    '柱グシャ除去
    Private Sub HasiraSeiri()
        ' With fewer than two rows there is nothing earlier to compare; row 0 is never examined.
        If LineCount >= 2 Then

            Dim i As Integer
            For i = 1 To LineCount - 1

                ' Only earlier type-6 rows are tested, and the new row's own type is not checked.
                ' Columns 1 and 2 must each lie within ±SakuzuGosa, a square window: with
                ' tolerance 10, (1005, 2008) matches (1000, 2000).
                If CadData(i, 0) = 6 And CadData(i, 8) = Kaisu _
                AndAlso CadData(LineCount, 2) >= CadData(i, 2) - SakuzuGosa And CadData(LineCount, 2) <= CadData(i, 2) + SakuzuGosa _
                AndAlso CadData(LineCount, 1) >= CadData(i, 1) - SakuzuGosa And CadData(LineCount, 1) <= CadData(i, 1) + SakuzuGosa Then
                    MessageBox.Show("既入力柱と重複するので、無視します。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Dim j As Integer
                    For j = 0 To 29
                        CadData(LineCount, j) = 0
                    Next
                    ' The row is cleared before LineCount drops, so the slot is blank for the next
                    ' append; Exit For stops because the new row is gone.
                    LineCount -= 1
                    Exit For
                End If

            Next

        End If

    End Sub

    Private Sub HasiraSeiri2()

        Dim i As Integer
        Dim j As Integer

        If LineCount >= 2 Then

            ' Walking i downward against earlier rows j keeps the earliest of each duplicate
            ' group: with matching rows 1, 3 and 4, row 4 is cleared against row 3, then row 3
            ' against row 1.
            For i = LineCount To 2 Step -1

                For j = i - 1 To 1 Step -1

                    ' Column 8 of the two rows is compared with each other, not with Kaisu, so
                    ' every value is swept; zeroed rows have type 0 and never match again.
                    If CadData(i, 0) = 6 And CadData(j, 0) = 6 And CadData(i, 8) = CadData(j, 8) _
                    AndAlso CadData(i, 2) >= CadData(j, 2) - SakuzuGosa And CadData(i, 2) <= CadData(j, 2) + SakuzuGosa _
                    AndAlso CadData(i, 1) >= CadData(j, 1) - SakuzuGosa And CadData(i, 1) <= CadData(j, 1) + SakuzuGosa Then
                        Dim k As Integer
                        For k = 0 To 29
                            CadData(i, k) = 0
                        Next
                        ' Rows are zeroed in place and LineCount is unchanged, so blank rows
                        ' remain in the table.
                        Exit For
                    End If

                Next

            Next

        End If

    End Sub

    Private Sub TareKabeSeiri()

        '垂れ壁グシャ除去
        If LineCount >= 2 Then

            Dim i As Integer
            For i = 1 To LineCount - 1

                ' Only earlier type 74 or 75 rows on the current Kaisu are compared.
                If (CadData(i, 0) = 74 Or CadData(i, 0) = 75) And CadData(i, 8) = Kaisu Then
                    ' Horizontal case: both rows have equal columns 2 and 4 and lie within
                    ' tolerance in y. The interval tests read column 1 as the left end and column
                    ' 3 as the right end.
                    If CadData(LineCount, 2) = CadData(LineCount, 4) And CadData(i, 2) = CadData(i, 4) _
                    And CadData(LineCount, 2) >= CadData(i, 2) - SakuzuGosa And CadData(LineCount, 2) <= CadData(i, 2) + SakuzuGosa Then
                        '水平線
                        If CadData(LineCount, 1) >= CadData(i, 1) + SakuzuGosa And CadData(LineCount, 1) <= CadData(i, 3) - SakuzuGosa Then GoTo GUSYA
                        If CadData(LineCount, 3) >= CadData(i, 1) + SakuzuGosa And CadData(LineCount, 3) <= CadData(i, 3) - SakuzuGosa Then GoTo GUSYA
                        ' These two tests catch containment either way, with ends allowed
                        ' SakuzuGosa past. With tolerance 10, an existing 0–1000 and a new
                        ' 995–2000 pass all four tests and are kept. A new 500–1500 was caught
                        ' above because 500 lies within 10–990.
                        If CadData(LineCount, 1) >= CadData(i, 1) - SakuzuGosa And CadData(LineCount, 1) <= CadData(i, 3) + SakuzuGosa _
                        And CadData(LineCount, 3) >= CadData(i, 1) - SakuzuGosa And CadData(LineCount, 3) <= CadData(i, 3) + SakuzuGosa Then GoTo GUSYA
                        If CadData(i, 1) >= CadData(LineCount, 1) - SakuzuGosa And CadData(i, 1) <= CadData(LineCount, 3) + SakuzuGosa _
                        And CadData(i, 3) >= CadData(LineCount, 1) - SakuzuGosa And CadData(i, 3) <= CadData(LineCount, 3) + SakuzuGosa Then GoTo GUSYA
                    ElseIf CadData(LineCount, 1) = CadData(LineCount, 3) And CadData(i, 1) = CadData(i, 3) _
                    And CadData(LineCount, 1) >= CadData(i, 1) - SakuzuGosa And CadData(LineCount, 1) <= CadData(i, 1) + SakuzuGosa Then
                        '垂直線
                        If CadData(LineCount, 2) >= CadData(i, 2) + SakuzuGosa And CadData(LineCount, 2) <= CadData(i, 4) - SakuzuGosa Then GoTo GUSYA
                        ' Vertical lines repeat the four interval tests on the y columns 2 and 4.
                        If CadData(LineCount, 4) >= CadData(i, 2) + SakuzuGosa And CadData(LineCount, 4) <= CadData(i, 4) - SakuzuGosa Then GoTo GUSYA
                        If CadData(LineCount, 2) >= CadData(i, 2) - SakuzuGosa And CadData(LineCount, 2) <= CadData(i, 4) + SakuzuGosa _
                        And CadData(LineCount, 4) >= CadData(i, 2) - SakuzuGosa And CadData(LineCount, 4) <= CadData(i, 4) + SakuzuGosa Then GoTo GUSYA
                        If CadData(i, 2) >= CadData(LineCount, 2) - SakuzuGosa And CadData(i, 2) <= CadData(LineCount, 4) + SakuzuGosa _
                        And CadData(i, 4) >= CadData(LineCount, 2) - SakuzuGosa And CadData(i, 4) <= CadData(LineCount, 4) + SakuzuGosa Then GoTo GUSYA
                    Else
                        '斜め線
                        If CadData(LineCount, 1) <> CadData(LineCount, 3) And CadData(LineCount, 2) <> CadData(LineCount, 4) _
                        And CadData(i, 1) <> CadData(i, 3) And CadData(i, 2) <> CadData(i, 4) Then
                            Dim A1 As Object
                            Dim A2 As Object
                            ' Both branches give the same dy/dx whichever end is stored first:
                            ' (200,100)-(0,0) gives 100/200 = 0.5. The guard above rules out zero
                            ' dx.
                            If CadData(LineCount, 1) < CadData(LineCount, 3) Then
                                A1 = (CadData(LineCount, 4) - CadData(LineCount, 2)) / (CadData(LineCount, 3) - CadData(LineCount, 1))
                            Else
                                A1 = (CadData(LineCount, 2) - CadData(LineCount, 4)) / (CadData(LineCount, 1) - CadData(LineCount, 3))
                            End If
                            If CadData(i, 1) < CadData(i, 3) Then
                                A2 = (CadData(i, 4) - CadData(i, 2)) / (CadData(i, 3) - CadData(i, 1))
                            Else
                                A2 = (CadData(i, 2) - CadData(i, 4)) / (CadData(i, 1) - CadData(i, 3))
                            End If
                            ' Only diagonals parallel to within 0.001 can be duplicates.
                            If A1 >= A2 - 0.001 And A1 <= A2 + 0.001 Then
                                ' Only the first case that fits the x ranges is tested for
                                ' collinearity. A new end inside the existing range counts if its
                                ' y is within SakuzuGosa of the existing line: with existing
                                ' (0,0)-(200,100), new start (100,50) gives 100*0.5+0 = 50, a
                                ' match.
                                If CadData(LineCount, 1) >= CadData(i, 1) + SakuzuGosa And CadData(LineCount, 1) <= CadData(i, 3) - SakuzuGosa Then
                                    If CadData(LineCount, 2) >= (CadData(LineCount, 1) - CadData(i, 1)) * A2 + CadData(i, 2) - SakuzuGosa _
                                    And CadData(LineCount, 2) <= (CadData(LineCount, 1) - CadData(i, 1)) * A2 + CadData(i, 2) + SakuzuGosa Then GoTo GUSYA
                                ElseIf CadData(LineCount, 3) >= CadData(i, 1) + SakuzuGosa And CadData(LineCount, 3) <= CadData(i, 3) - SakuzuGosa Then
                                    If CadData(LineCount, 4) >= (CadData(LineCount, 3) - CadData(i, 1)) * A2 + CadData(i, 2) - SakuzuGosa _
                                    And CadData(LineCount, 4) <= (CadData(LineCount, 3) - CadData(i, 1)) * A2 + CadData(i, 2) + SakuzuGosa Then GoTo GUSYA
                                ElseIf CadData(i, 1) >= CadData(LineCount, 1) - SakuzuGosa And CadData(i, 1) <= CadData(LineCount, 3) + SakuzuGosa _
                                And CadData(i, 3) >= CadData(LineCount, 1) - SakuzuGosa And CadData(i, 3) <= CadData(LineCount, 3) + SakuzuGosa Then
                                    If CadData(i, 2) >= (CadData(i, 1) - CadData(LineCount, 1)) * A1 + CadData(LineCount, 2) - SakuzuGosa _
                                    And CadData(i, 2) <= (CadData(i, 1) - CadData(LineCount, 1)) * A1 + CadData(LineCount, 2) + SakuzuGosa Then GoTo GUSYA
                                End If
                            End If
                        End If

                    End If
                End If

            Next

        End If

        ' Without this, a non-duplicate would fall into GUSYA and be removed.
        Exit Sub

GUSYA:
        ' This point is reached only by GoTo, and it drops the new row the same way HasiraSeiri
        ' does.
        MessageBox.Show("既入力垂れ壁と重複するので、無視します。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Dim j As Integer
        For j = 0 To 29
            CadData(LineCount, j) = 0
        Next
        LineCount -= 1

    End Sub

End Class
