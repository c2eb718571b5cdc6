Partial Public Class maincad
    Inherits Form

    ''' <summary>
    ''' Compacts one of the form's fixed-size 2-D tables. It copies every row still in use into the
    ''' local stock buffer, zeroes the table, copies the kept rows back to the top and resets the
    ''' matching count. The table is chosen first by HojosenYuseiChk and otherwise by the value of
    ''' WorkSentakuSyile. Values of WorkSentakuSyile that match no branch leave every table
    ''' untouched.
    ''' </summary>
    Private Sub ＤＡＴＡ整理()
        Dim nn As Integer
        Dim iX As Integer
        Dim iY As Integer
        ' Declared without a type, so each element is an Object. At 1002 rows by 20 columns it is
        ' large enough for the widest tables handled here, which use 20 columns. Narrower tables
        ' fill only the first 10 columns of each row.
        Dim stock(1001, 19)
        Dim iZ As Integer

        ' Fills the buffer with boxed zeros rather than leaving Nothing. Only rows 0 to iZ are
        ' ever read back, and the columns of those rows are always overwritten first.
        For iX = 0 To 1001
            For iY = 0 To 19
                stock(iX, iY) = 0
            Next
        Next


        ' This branch wins over WorkSentakuSyile and returns early, so no other table is compacted
        ' while the flag is True.
        If HojosenYuseiChk = True Then
            ' iZ is the index of the last row kept so far, and -1 means none. The final count is
            ' therefore iZ + 1.
            iZ = -1
            For iX = 0 To HojosenCount - 1
                ' A zero in column 0 marks a row as deleted, and kept rows stay in their original
                ' order. For example, column-0 values 5, 0, 7 with a count of 3 leave rows 5 and 7
                ' at indexes 0 and 1 and set the count to 2.
                If HojosenData(iX, 0) <> 0 Then
                    iZ = iZ + 1
                    For iY = 0 To 9
                        stock(iZ, iY) = HojosenData(iX, iY)
                    Next
                End If
            Next

            ' Clears the fixed range 0 to 200 rather than just the old count. This guarantees that
            ' no stale row survives past the new count. Each table below uses its own upper bound:
            ' 500, 800 or 100.
            For iX = 0 To 200
                For iY = 0 To 9
                    HojosenData(iX, iY) = 0
                Next
            Next

            ' If no row survived, the table stays all zero and its count drops to 0.
            If iZ > -1 Then
                For iX = 0 To iZ
                    For iY = 0 To 9
                        HojosenData(iX, iY) = stock(iX, iY)
                    Next
                Next
                HojosenCount = iZ + 1
            Else
                HojosenCount = 0
            End If
            Exit Sub
        End If

        ' Column layouts (Hashira, OukaZai, Sujikai, Yuka, Yuka2, Kabe1, Kabe2, Kabe3 and Seisin)
        ' use 20 columns. Hojosen, Menseki and Kabetyo use 10.
        If WorkSentakuSyile = 3 Then
            iZ = -1
            For iX = 0 To HashiraCount - 1
                If HashiraData(iX, 0) <> 0 Then
                    iZ = iZ + 1
                    For iY = 0 To 19
                        stock(iZ, iY) = HashiraData(iX, iY)
                    Next
                End If
            Next
            For iX = 0 To 500
                For iY = 0 To 19
                    HashiraData(iX, iY) = 0
                Next
            Next

            If iZ > -1 Then
                For iX = 0 To iZ
                    For iY = 0 To 19
                        HashiraData(iX, iY) = stock(iX, iY)
                    Next
                Next
                HashiraCount = iZ + 1
            Else
                HashiraCount = 0
            End If
        ElseIf WorkSentakuSyile = 4 Then
            iZ = -1
            ' Same keep-nonzero-column-0 pattern as above, but this table is cleared up to row
            ' 800.
            For iX = 0 To OukaZaiCount - 1
                If OukaZaiData(iX, 0) <> 0 Then
                    iZ = iZ + 1
                    For iY = 0 To 19
                        stock(iZ, iY) = OukaZaiData(iX, iY)
                    Next
                End If
            Next

            For iX = 0 To 800
                For iY = 0 To 19
                    OukaZaiData(iX, iY) = 0
                Next
            Next

            If iZ > -1 Then
                For iX = 0 To iZ
                    For iY = 0 To 19
                        OukaZaiData(iX, iY) = stock(iX, iY)
                    Next
                Next
                OukaZaiCount = iZ + 1
            Else
                OukaZaiCount = 0
            End If
        ElseIf WorkSentakuSyile = 10 Then
            iZ = -1
            For iX = 0 To SujikaiCount - 1
                If SujikaiData(iX, 0) <> 0 Then
                    iZ = iZ + 1
                    For iY = 0 To 19
                        stock(iZ, iY) = SujikaiData(iX, iY)
                    Next
                End If
            Next

            For iX = 0 To 500
                For iY = 0 To 19
                    SujikaiData(iX, iY) = 0
                Next
            Next

            If iZ > -1 Then
                For iX = 0 To iZ
                    For iY = 0 To 19
                        SujikaiData(iX, iY) = stock(iX, iY)
                    Next
                Next
                SujikaiCount = iZ + 1
            Else
                SujikaiCount = 0
            End If
        ElseIf WorkSentakuSyile = 11 Then
            ' Unlike the other branches, this one keeps rows by their group number in column 8
            ' rather than by column 0. When KobetuMensekiCount is 0, nothing is changed at all,
            ' including MensekiCount.
            If KobetuMensekiCount > 0 Then
                Dim tmpcount As Integer
                Dim wari As Integer

                iZ = -1
                tmpcount = 1
                ' Rows are gathered group by group for numbers 1 to KobetuMensekiCount, so the
                ' result is sorted by group. Rows whose column 8 falls outside that range are
                ' dropped.
                For nn = 1 To KobetuMensekiCount

                    ' wari records whether group nn had any row. tmpcount then advances only past
                    ' non-empty groups, which removes gaps in the numbering.
                    wari = 0
                    For iX = 0 To MensekiCount - 1
                        If MensekiData(iX, 8) = nn Then
                            iZ = iZ + 1
                            For iY = 0 To 9
                                stock(iZ, iY) = MensekiData(iX, iY)
                            Next
                            ' Rewrites the group number with its compacted value. If only groups 1
                            ' and 3 have rows, the rows of group 3 become group 2 and tmpcount
                            ' ends at 3.
                            stock(iZ, 8) = tmpcount
                            wari = 1
                        End If
                    Next
                    If wari = 1 Then
                        tmpcount = tmpcount + 1
                    End If
                Next

                For iX = 0 To 200
                    For iY = 0 To 9
                        MensekiData(iX, iY) = 0
                    Next
                Next

                If iZ > -1 Then
                    For iX = 0 To iZ
                        For iY = 0 To 9
                            MensekiData(iX, iY) = stock(iX, iY)
                        Next
                        ' Because rows are stored in group order, this finishes holding the group
                        ' number of the last row, which is the highest compacted group. In the
                        ' example above, that is 2.
                        KobetuMensekiCount = MensekiData(iX, 8)

                    Next
                    MensekiCount = iZ + 1
                Else
                    ' No row matched any group, so both the row count and the group count are
                    ' reset.
                    MensekiCount = 0
                    KobetuMensekiCount = 0
                End If
            End If
        ElseIf WorkSentakuSyile = 12 Then
            iZ = -1
            ' Same pattern as the Hojosen table, with 10 columns and clearing up to row 200.
            For iX = 0 To KabetyoCount - 1
                If KabetyoData(iX, 0) <> 0 Then
                    iZ = iZ + 1
                    For iY = 0 To 9
                        stock(iZ, iY) = KabetyoData(iX, iY)
                    Next
                End If
            Next

            For iX = 0 To 200
                For iY = 0 To 9
                    KabetyoData(iX, iY) = 0
                Next
            Next

            If iZ > -1 Then
                For iX = 0 To iZ
                    For iY = 0 To 9
                        KabetyoData(iX, iY) = stock(iX, iY)
                    Next
                Next
                KabetyoCount = iZ + 1
            Else
                KabetyoCount = 0
            End If

        ElseIf WorkSentakuSyile = 0 Then
            iZ = -1
            ' Same pattern with 20 columns, cleared up to row 500.
            For iX = 0 To YukaCount - 1
                If YukaData(iX, 0) <> 0 Then
                    iZ = iZ + 1
                    For iY = 0 To 19
                        stock(iZ, iY) = YukaData(iX, iY)
                    Next
                End If
            Next

            For iX = 0 To 500
                For iY = 0 To 19
                    YukaData(iX, iY) = 0
                Next
            Next

            If iZ > -1 Then
                For iX = 0 To iZ
                    For iY = 0 To 19
                        YukaData(iX, iY) = stock(iX, iY)
                    Next
                Next
                YukaCount = iZ + 1
            Else
                YukaCount = 0
            End If

        ElseIf WorkSentakuSyile = 13 Then
            iZ = -1
            ' Same as the Yuka branch above, applied to the second table of that layout.
            For iX = 0 To Yuka2Count - 1
                If Yuka2Data(iX, 0) <> 0 Then
                    iZ = iZ + 1
                    For iY = 0 To 19
                        stock(iZ, iY) = Yuka2Data(iX, iY)
                    Next
                End If
            Next

            For iX = 0 To 500
                For iY = 0 To 19
                    Yuka2Data(iX, iY) = 0
                Next
            Next

            If iZ > -1 Then
                For iX = 0 To iZ
                    For iY = 0 To 19
                        Yuka2Data(iX, iY) = stock(iX, iY)
                    Next
                Next
                Yuka2Count = iZ + 1
            Else
                Yuka2Count = 0
            End If

        ElseIf WorkSentakuSyile = 1 Then
            iZ = -1
            ' Same 20-column, 500-row pattern.
            For iX = 0 To Kabe1Count - 1
                If Kabe1Data(iX, 0) <> 0 Then
                    iZ = iZ + 1
                    For iY = 0 To 19
                        stock(iZ, iY) = Kabe1Data(iX, iY)
                    Next
                End If
            Next

            For iX = 0 To 500
                For iY = 0 To 19
                    Kabe1Data(iX, iY) = 0
                Next
            Next

            If iZ > -1 Then
                For iX = 0 To iZ
                    For iY = 0 To 19
                        Kabe1Data(iX, iY) = stock(iX, iY)
                    Next
                Next
                Kabe1Count = iZ + 1
            Else
                Kabe1Count = 0
            End If
        ElseIf WorkSentakuSyile = 9 Then
            iZ = -1
            ' Same 20-column, 500-row pattern.
            For iX = 0 To Kabe2Count - 1
                If Kabe2Data(iX, 0) <> 0 Then
                    iZ = iZ + 1
                    For iY = 0 To 19
                        stock(iZ, iY) = Kabe2Data(iX, iY)
                    Next
                End If
            Next

            For iX = 0 To 500
                For iY = 0 To 19
                    Kabe2Data(iX, iY) = 0
                Next
            Next

            If iZ > -1 Then
                For iX = 0 To iZ
                    For iY = 0 To 19
                        Kabe2Data(iX, iY) = stock(iX, iY)
                    Next
                Next
                Kabe2Count = iZ + 1
            Else
                Kabe2Count = 0
            End If
        ElseIf WorkSentakuSyile = 14 Then
            iZ = -1
            ' Same 20-column, 500-row pattern.
            For iX = 0 To Kabe3Count - 1
                If Kabe3Data(iX, 0) <> 0 Then
                    iZ = iZ + 1
                    For iY = 0 To 19
                        stock(iZ, iY) = Kabe3Data(iX, iY)
                    Next
                End If
            Next

            For iX = 0 To 500
                For iY = 0 To 19
                    Kabe3Data(iX, iY) = 0
                Next
            Next

            If iZ > -1 Then
                For iX = 0 To iZ
                    For iY = 0 To 19
                        Kabe3Data(iX, iY) = stock(iX, iY)
                    Next
                Next
                Kabe3Count = iZ + 1
            Else
                Kabe3Count = 0
            End If
        ElseIf WorkSentakuSyile = 15 Then
            iZ = -1
            ' Same 20-column pattern, but only rows 0 to 100 are cleared before the kept rows are
            ' written back.
            For iX = 0 To SeisinCount - 1
                If SeisinData(iX, 0) <> 0 Then
                    iZ = iZ + 1
                    For iY = 0 To 19
                        stock(iZ, iY) = SeisinData(iX, iY)
                    Next
                End If
            Next

            For iX = 0 To 100
                For iY = 0 To 19
                    SeisinData(iX, iY) = 0
                Next
            Next

            If iZ > -1 Then
                For iX = 0 To iZ
                    For iY = 0 To 19
                        SeisinData(iX, iY) = stock(iX, iY)
                    Next
                Next
                SeisinCount = iZ + 1
            Else
                SeisinCount = 0
            End If
        End If

    End Sub

End Class
