' Compacts each of ten row tables held by the form, dropping every row whose column 0 is zero and
' closing the gaps so the kept rows are contiguous from row 0 in their original order. Each table
' has a count field that limits the scan and is rewritten to the number of rows kept. The tables
' are processed one after another through the same scratch array, and a table whose count is
' already zero is skipped untouched. After a pass, the table is zeroed over a fixed row range
' before the kept rows are copied back, so old data in that range past the new count is cleared.
Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The same four-step pass runs for each table: clear the scratch array, copy the nonzero rows
    ''' into it, zero the table, then copy back and set the count.
    ''' </summary>
    Private Sub ＤＡＴＡ整理２()
        Dim i, n, a As Integer
        ' Scratch buffer of 1002 rows by 20 columns, shared by all ten passes. It is wide enough
        ' for the 20-column tables and tall enough for any of the fixed ranges cleared below.
        Dim b(1001, 19) As Object
        ' With a zero count the table is not scanned or cleared, so the count stays zero.
        If HojosenCount <> 0 Then
            For i = 0 To 1001
                For n = 0 To 19
                    b(i, n) = 0
                Next
            Next
            ' a is the index of the last row placed in the buffer; it starts at -1 so the first
            ' kept row lands at 0.
            a = -1
            For i = 0 To HojosenCount - 1
                ' A zero in column 0 marks a row to drop. For example, column-0 values 5, 0, 7
                ' with count 3 put the first and third rows at buffer rows 0 and 1, leaving a = 1.
                If HojosenData(i, 0) <> 0 Then
                    a = a + 1
                    ' Only columns 0 to 9 are copied for this table, and only those columns are
                    ' cleared and restored below.
                    For n = 0 To 9
                        b(a, n) = HojosenData(i, n)
                    Next
                End If
            Next
            ' Rows 0 to 200 are zeroed here, so a row left at or past the new count within that
            ' range becomes zero.
            For i = 0 To 200
                For n = 0 To 9
                    HojosenData(i, n) = 0
                Next
            Next
            ' a stays -1 when every scanned row had zero in column 0; the table is then left all
            ' zero over the cleared range.
            If a > -1 Then
                For i = 0 To a
                    For n = 0 To 9
                        HojosenData(i, n) = b(i, n)
                    Next
                Next
                ' With the example above, a = 1 gives a count of 2.
                HojosenCount = a + 1
            Else
                HojosenCount = 0
            End If
        End If
        ' Same pass for this table, now copying all 20 columns of each kept row.
        If HashiraCount <> 0 Then
            For i = 0 To 1001
                For n = 0 To 19
                    b(i, n) = 0
                Next
            Next
            a = -1
            For i = 0 To HashiraCount - 1
                If HashiraData(i, 0) <> 0 Then
                    a = a + 1
                    ' Columns 0 to 19 match the buffer's full width, so nothing in a row is lost.
                    For n = 0 To 19
                        b(a, n) = HashiraData(i, n)
                    Next
                End If
            Next
            ' This table is cleared over rows 0 to 500.
            For i = 0 To 500
                For n = 0 To 19
                    HashiraData(i, n) = 0
                Next
            Next
            If a > -1 Then
                For i = 0 To a
                    For n = 0 To 19
                        HashiraData(i, n) = b(i, n)
                    Next
                Next
                HashiraCount = a + 1
            Else
                HashiraCount = 0
            End If
        End If
        ' Same pass for the next table, with a larger cleared range.
        If OukaZaiCount <> 0 Then
            For i = 0 To 1001
                For n = 0 To 19
                    b(i, n) = 0
                Next
            Next
            a = -1
            For i = 0 To OukaZaiCount - 1
                If OukaZaiData(i, 0) <> 0 Then
                    a = a + 1
                    For n = 0 To 19
                        b(a, n) = OukaZaiData(i, n)
                    Next
                End If
            Next
            ' Rows 0 to 800 are zeroed for this table.
            For i = 0 To 800
                For n = 0 To 19
                    OukaZaiData(i, n) = 0
                Next
            Next
            If a > -1 Then
                For i = 0 To a
                    For n = 0 To 19
                        OukaZaiData(i, n) = b(i, n)
                    Next
                Next
                OukaZaiCount = a + 1
            Else
                OukaZaiCount = 0
            End If
        End If
        ' Same pass; the buffer is zeroed again first, so leftovers from the previous table are
        ' not in it at the start.
        If SujikaiCount <> 0 Then
            For i = 0 To 1001
                For n = 0 To 19
                    b(i, n) = 0
                Next
            Next
            a = -1
            For i = 0 To SujikaiCount - 1
                If SujikaiData(i, 0) <> 0 Then
                    a = a + 1
                    For n = 0 To 19
                        b(a, n) = SujikaiData(i, n)
                    Next
                End If
            Next
            ' Cleared range for this table is rows 0 to 500.
            For i = 0 To 500
                For n = 0 To 19
                    SujikaiData(i, n) = 0
                Next
            Next
            If a > -1 Then
                For i = 0 To a
                    For n = 0 To 19
                        SujikaiData(i, n) = b(i, n)
                    Next
                Next
                SujikaiCount = a + 1
            Else
                SujikaiCount = 0
            End If
        End If
        ' Same pass for this table over 20 columns.
        If YukaCount <> 0 Then
            For i = 0 To 1001
                For n = 0 To 19
                    b(i, n) = 0
                Next
            Next
            a = -1
            For i = 0 To YukaCount - 1
                If YukaData(i, 0) <> 0 Then
                    a = a + 1
                    For n = 0 To 19
                        b(a, n) = YukaData(i, n)
                    Next
                End If
            Next
            For i = 0 To 500
                For n = 0 To 19
                    YukaData(i, n) = 0
                Next
            Next
            If a > -1 Then
                For i = 0 To a
                    For n = 0 To 19
                        YukaData(i, n) = b(i, n)
                    Next
                Next
                YukaCount = a + 1
            Else
                YukaCount = 0
            End If
        End If
        ' Same pass for this table, which is kept in its own array and count.
        If Yuka2Count <> 0 Then
            For i = 0 To 1001
                For n = 0 To 19
                    b(i, n) = 0
                Next
            Next
            a = -1
            For i = 0 To Yuka2Count - 1
                If Yuka2Data(i, 0) <> 0 Then
                    a = a + 1
                    For n = 0 To 19
                        b(a, n) = Yuka2Data(i, n)
                    Next
                End If
            Next
            For i = 0 To 500
                For n = 0 To 19
                    Yuka2Data(i, n) = 0
                Next
            Next
            If a > -1 Then
                For i = 0 To a
                    For n = 0 To 19
                        Yuka2Data(i, n) = b(i, n)
                    Next
                Next
                Yuka2Count = a + 1
            Else
                Yuka2Count = 0
            End If
        End If
        ' The next three blocks run the same pass on three separate tables, each cleared over rows
        ' 0 to 500.
        If Kabe1Count <> 0 Then
            For i = 0 To 1001
                For n = 0 To 19
                    b(i, n) = 0
                Next
            Next
            a = -1
            For i = 0 To Kabe1Count - 1
                If Kabe1Data(i, 0) <> 0 Then
                    a = a + 1
                    For n = 0 To 19
                        b(a, n) = Kabe1Data(i, n)
                    Next
                End If
            Next
            For i = 0 To 500
                For n = 0 To 19
                    Kabe1Data(i, n) = 0
                Next
            Next
            If a > -1 Then
                For i = 0 To a
                    For n = 0 To 19
                        Kabe1Data(i, n) = b(i, n)
                    Next
                Next
                Kabe1Count = a + 1
            Else
                Kabe1Count = 0
            End If
        End If
        ' Second of the three similar tables.
        If Kabe2Count <> 0 Then
            For i = 0 To 1001
                For n = 0 To 19
                    b(i, n) = 0
                Next
            Next
            a = -1
            For i = 0 To Kabe2Count - 1
                If Kabe2Data(i, 0) <> 0 Then
                    a = a + 1
                    For n = 0 To 19
                        b(a, n) = Kabe2Data(i, n)
                    Next
                End If
            Next
            For i = 0 To 500
                For n = 0 To 19
                    Kabe2Data(i, n) = 0
                Next
            Next
            If a > -1 Then
                For i = 0 To a
                    For n = 0 To 19
                        Kabe2Data(i, n) = b(i, n)
                    Next
                Next
                Kabe2Count = a + 1
            Else
                Kabe2Count = 0
            End If
        End If
        ' Third of the three similar tables.
        If Kabe3Count <> 0 Then
            For i = 0 To 1001
                For n = 0 To 19
                    b(i, n) = 0
                Next
            Next
            a = -1
            For i = 0 To Kabe3Count - 1
                If Kabe3Data(i, 0) <> 0 Then
                    a = a + 1
                    For n = 0 To 19
                        b(a, n) = Kabe3Data(i, n)
                    Next
                End If
            Next
            For i = 0 To 500
                For n = 0 To 19
                    Kabe3Data(i, n) = 0
                Next
            Next
            If a > -1 Then
                For i = 0 To a
                    For n = 0 To 19
                        Kabe3Data(i, n) = b(i, n)
                    Next
                Next
                Kabe3Count = a + 1
            Else
                Kabe3Count = 0
            End If
        End If
        ' Last pass, for the table with the smallest cleared range.
        If SeisinCount <> 0 Then
            For i = 0 To 1001
                For n = 0 To 19
                    b(i, n) = 0
                Next
            Next
            a = -1
            For i = 0 To SeisinCount - 1
                If SeisinData(i, 0) <> 0 Then
                    a = a + 1
                    For n = 0 To 19
                        b(a, n) = SeisinData(i, n)
                    Next
                End If
            Next
            ' Only rows 0 to 100 are zeroed for this table.
            For i = 0 To 100
                For n = 0 To 19
                    SeisinData(i, n) = 0
                Next
            Next
            If a > -1 Then
                For i = 0 To a
                    For n = 0 To 19
                        SeisinData(i, n) = b(i, n)
                    Next
                Next
                ' After this, every processed table holds its kept rows at indices 0 to count-1,
                ' in their original relative order.
                SeisinCount = a + 1
            Else
                SeisinCount = 0
            End If
        End If
    End Sub
End Class
