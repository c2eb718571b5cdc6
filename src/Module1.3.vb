' Holds routines that work on the shared CadData table, with one row per line for rows 1 to
' LineCount. KabeTuyosaSantei maps the code in KabeKyodo1 to a decimal string in KabeKyodo2.
' KabeSeiri1 classifies the direction of every row whose column 0 is 4 and writes that class into
' column 12. KabeSeiri3 then compares those rows pair by pair, using the tolerance SakuzuGosa, and
' warns when two of them overlap. KabeSeiri1 must run before KabeSeiri3, because KabeSeiri3 only
' pairs rows whose column 12 classes match.
Option Strict Off
Partial Module Module1

    ''' <summary>
    ''' Tolerance that KabeSeiri3 adds to or subtracts from every coordinate comparison, so a larger
    ''' value widens both the "same line" test and the containment test.
    ''' </summary>
    Public SakuzuGosa As Object

    Public Sub GentenIDOALL()

    End Sub
    Public Sub NanameDesumiARI()

    End Sub
    Public Sub NanameDesumiNASHI()

    End Sub
    Public Sub NanameL()

    End Sub
    Public Sub KabeTairyokuTeigen()
    End Sub
    Public Sub KabeTairyokuTeigen2()

    End Sub
    ''' <summary>
    ''' Looks up KabeKyodo1 in a fixed table of codes and leaves the matching decimal string in
    ''' KabeKyodo2. For example, code "15" gives "4.8" and code "25" gives "0.8". Any value outside
    ''' the listed codes ends as "0", including 46 to 57.
    ''' </summary>
    Public Sub KabeTuyosaSantei()

        KabeKyodo2 = "0"

        If KabeKyodo1 = "0" Then
            KabeKyodo2 = "0"
        ElseIf KabeKyodo1 = "1" Then
            KabeKyodo2 = "0"
        ElseIf KabeKyodo1 = "2" Then
            KabeKyodo2 = "2.4"
        ElseIf KabeKyodo1 = "3" Then
            KabeKyodo2 = "1.5"
        ElseIf KabeKyodo1 = "4" Then
            KabeKyodo2 = "2.8"
        ElseIf KabeKyodo1 = "5" Then
            KabeKyodo2 = "1.8"
        ElseIf KabeKyodo1 = "6" Then
            KabeKyodo2 = "3.5"
        ElseIf KabeKyodo1 = "7" Then
            KabeKyodo2 = "2.2"
        ElseIf KabeKyodo1 = "8" Then
            KabeKyodo2 = "3.9"
        ElseIf KabeKyodo1 = "9" Then
            KabeKyodo2 = "2.5"
        ElseIf KabeKyodo1 = "10" Then
            KabeKyodo2 = "1.6"
        ElseIf KabeKyodo1 = "11" Then
            KabeKyodo2 = "3.2"
        ElseIf KabeKyodo1 = "12" Then
            KabeKyodo2 = "1.6"
        ElseIf KabeKyodo1 = "13" Then
            KabeKyodo2 = "3.2"
        ElseIf KabeKyodo1 = "14" Then
            KabeKyodo2 = "2.4"
        ElseIf KabeKyodo1 = "15" Then
            KabeKyodo2 = "4.8"
        ElseIf KabeKyodo1 = "16" Then
            KabeKyodo2 = "1.9"
        ElseIf KabeKyodo1 = "17" Then
            KabeKyodo2 = "3.8"
        ElseIf KabeKyodo1 = "18" Then
            KabeKyodo2 = "3.2"
        ElseIf KabeKyodo1 = "19" Then
            KabeKyodo2 = "6.4"
        ElseIf KabeKyodo1 = "20" Then
            KabeKyodo2 = "2.6"
        ElseIf KabeKyodo1 = "21" Then
            KabeKyodo2 = "5.2"
        ElseIf KabeKyodo1 = "22" Then
            KabeKyodo2 = "4.8"
        ElseIf KabeKyodo1 = "23" Then
            KabeKyodo2 = "9.6"
        ElseIf KabeKyodo1 = "24" Then
            KabeKyodo2 = "1.3"
        ElseIf KabeKyodo1 = "25" Then
            KabeKyodo2 = "0.8"
        ElseIf KabeKyodo1 = "26" Then
            KabeKyodo2 = "5.2"
        ElseIf KabeKyodo1 = "27" Then
            KabeKyodo2 = "1.5"
        ElseIf KabeKyodo1 = "28" Then
            KabeKyodo2 = "5.4"
        ElseIf KabeKyodo1 = "29" Then
            KabeKyodo2 = "3.1"
        ElseIf KabeKyodo1 = "30" Then
            KabeKyodo2 = "1.5"
        ElseIf KabeKyodo1 = "31" Then
            KabeKyodo2 = "5.0"
        ElseIf KabeKyodo1 = "32" Then
            KabeKyodo2 = "1.5"
        ElseIf KabeKyodo1 = "33" Then
            KabeKyodo2 = "5.9"
        ElseIf KabeKyodo1 = "34" Then
            KabeKyodo2 = "2.5"
        ElseIf KabeKyodo1 = "35" Then
            KabeKyodo2 = "1.5"
        ElseIf KabeKyodo1 = "36" Then
            KabeKyodo2 = "2.2"
        ElseIf KabeKyodo1 = "37" Then
            KabeKyodo2 = "1.7"
        ElseIf KabeKyodo1 = "38" Then
            KabeKyodo2 = "1.3"
        ElseIf KabeKyodo1 = "39" Then
            KabeKyodo2 = "1.1"
        ElseIf KabeKyodo1 = "40" Then
            KabeKyodo2 = "1.1"
        ElseIf KabeKyodo1 = "41" Then
            KabeKyodo2 = "2.6"
        ElseIf KabeKyodo1 = "42" Then
            KabeKyodo2 = "0.9"
        ElseIf KabeKyodo1 = "43" Then
            KabeKyodo2 = "0.9"
        ElseIf KabeKyodo1 = "44" Then
            KabeKyodo2 = "1.0"
        ElseIf KabeKyodo1 = "45" Then
            KabeKyodo2 = "1.3"
        ElseIf KabeKyodo1 = "58" Then
            KabeKyodo2 = "0"
        ElseIf KabeKyodo1 = "59" Then
            KabeKyodo2 = "0"
        ElseIf KabeKyodo1 = "60" Then
            KabeKyodo2 = "0"
        Else
            KabeKyodo2 = "0"
        End If


    End Sub

    Public Sub KabeSeiri11()

    End Sub

    Public Sub KabeSeiri12()

    End Sub

    ''' <summary>
    ''' Writes a direction class into column 12 from the endpoint columns 1 to 4. Class 1 means
    ''' columns 2 and 4 are equal, and class 2 means columns 1 and 3 are equal. Otherwise the class
    ''' is 3 when the column 1/3 difference is at least the column 2/4 difference, else 4. For
    ''' example, (0,0)-(10,3) gives 10 ≥ 3, so class 3.
    ''' </summary>
    Public Sub KabeSeiri1()
        ' With no rows there is nothing to classify.
        If LineCount = 0 Then
            Exit Sub
        End If

        For i = 1 To LineCount
            If CadData(i, 0) = 4 Then
                ' The equality tests are exact, with no tolerance. A zero-length row matches the
                ' first test and gets class 1.
                If CadData(i, 2) = CadData(i, 4) Then
                    CadData(i, 12) = 1
                ElseIf CadData(i, 1) = CadData(i, 3) Then
                    CadData(i, 12) = 2
                Else
                    If Math.Abs(CadData(i, 1) - CadData(i, 3)) >= Math.Abs(CadData(i, 2) - CadData(i, 4)) Then
                        CadData(i, 12) = 3
                    Else
                        CadData(i, 12) = 4
                    End If
                End If
            End If
        Next i
    End Sub

    ''' <summary>
    ''' Reports the first pair of type-4 rows that share column 8 and column 12 and lie on top of
    ''' each other. It only shows a message and never changes CadData.
    ''' </summary>
    Public Sub KabeSeiri3()
        ' A single row cannot form a pair.
        If LineCount < 2 Then
            Exit Sub
        End If

        ' j always stays below i, so each unordered pair is tested exactly once.
        For i = LineCount To 2 Step -1
            For j = i - 1 To 1 Step -1
                If CadData(i, 0) = 4 And CadData(j, 0) = 4 And CadData(i, 8) = CadData(j, 8) And CadData(i, 12) = CadData(j, 12) Then
                    ' For class 1, the two rows must first have column 2 within SakuzuGosa of each
                    ' other.
                    If CadData(i, 12) = 1 And CadData(i, 2) >= CadData(j, 2) - SakuzuGosa And CadData(i, 2) <= CadData(j, 2) + SakuzuGosa Then
                        ' These range tests take column 1 as j's low end and column 3 as j's high
                        ' end. Trace j from 0 to 100 with tolerance 5: an i starting at 50 falls
                        ' in [5,95] and is flagged. An i from 100 to 200 fails every test, so rows
                        ' that only touch end to end are not reported.
                        If CadData(i, 1) >= CadData(j, 1) + SakuzuGosa And CadData(i, 1) <= CadData(j, 3) - SakuzuGosa Then
                            GoTo KabeSeiri3_Error
                        ElseIf CadData(i, 3) >= CadData(j, 1) + SakuzuGosa And CadData(i, 3) <= CadData(j, 3) - SakuzuGosa Then
                            GoTo KabeSeiri3_Error
                        ElseIf CadData(i, 1) >= CadData(j, 1) - SakuzuGosa And CadData(i, 1) <= CadData(j, 3) + SakuzuGosa And CadData(i, 3) >= CadData(j, 1) - SakuzuGosa And CadData(i, 3) <= CadData(j, 3) + SakuzuGosa Then
                            GoTo KabeSeiri3_Error
                        ElseIf CadData(j, 1) >= CadData(i, 1) - SakuzuGosa And CadData(j, 1) <= CadData(i, 3) + SakuzuGosa And CadData(j, 3) >= CadData(i, 1) - SakuzuGosa And CadData(j, 3) <= CadData(i, 3) + SakuzuGosa Then
                            GoTo KabeSeiri3_Error
                        End If
                    ElseIf CadData(i, 12) = 2 And CadData(i, 1) >= CadData(j, 1) - SakuzuGosa And CadData(i, 1) <= CadData(j, 1) + SakuzuGosa Then
                        If CadData(i, 2) >= CadData(j, 2) + SakuzuGosa And CadData(i, 2) <= CadData(j, 4) - SakuzuGosa Then
                            GoTo KabeSeiri3_Error
                        ElseIf CadData(i, 4) >= CadData(j, 2) + SakuzuGosa And CadData(i, 4) <= CadData(j, 4) - SakuzuGosa Then
                            GoTo KabeSeiri3_Error
                        ElseIf CadData(i, 2) >= CadData(j, 2) - SakuzuGosa And CadData(i, 2) <= CadData(j, 4) + SakuzuGosa And CadData(i, 4) >= CadData(j, 2) - SakuzuGosa And CadData(i, 4) <= CadData(j, 4) + SakuzuGosa Then
                            GoTo KabeSeiri3_Error
                        ElseIf CadData(j, 2) >= CadData(i, 2) - SakuzuGosa And CadData(j, 2) <= CadData(i, 4) + SakuzuGosa And CadData(j, 4) >= CadData(i, 2) - SakuzuGosa And CadData(j, 4) <= CadData(i, 4) + SakuzuGosa Then
                            GoTo KabeSeiri3_Error
                        End If
                    ElseIf CadData(i, 12) = 3 Or CadData(i, 12) = 4 Then
                        Dim a As Object = 0
                        Dim b As Object = 0
                        If CadData(i, 1) < CadData(i, 3) Then
                            ' The slope is computed over a positive run whichever endpoint comes
                            ' first, so both endpoint orders give the same value.
                            a = (CadData(i, 4) - CadData(i, 2)) / (CadData(i, 3) - CadData(i, 1))
                        ElseIf CadData(i, 1) > CadData(i, 3) Then
                            a = (CadData(i, 2) - CadData(i, 4)) / (CadData(i, 1) - CadData(i, 3))
                        End If
                        If CadData(j, 1) < CadData(j, 3) Then
                            b = (CadData(j, 4) - CadData(j, 2)) / (CadData(j, 3) - CadData(j, 1))
                        ElseIf CadData(j, 1) > CadData(j, 3) Then
                            b = (CadData(j, 2) - CadData(j, 4)) / (CadData(j, 1) - CadData(j, 3))
                        End If
                        ' Slopes within 0.001 of each other count as parallel. For example, 0.5
                        ' and 0.5005 pass this test.
                        If a >= b - 0.001 And a <= b + 0.001 Then
                            ' Trace j = (0,0)-(10,5), so b = 0.5, with i's first point at (4, 2.1)
                            ' and tolerance 0.2. Here 4 lies in [0.2, 9.8], and the line's value
                            ' at 4 is 2. Since 2.1 is in [1.8, 2.2], the pair is reported.
                            If CadData(i, 1) >= Math.Min(CadData(j, 1), CadData(j, 3)) + SakuzuGosa And CadData(i, 1) <= Math.Max(CadData(j, 1), CadData(j, 3)) - SakuzuGosa Then
                                If CadData(i, 2) >= (CadData(i, 1) - CadData(j, 1)) * b + CadData(j, 2) - SakuzuGosa And CadData(i, 2) <= (CadData(i, 1) - CadData(j, 1)) * b + CadData(j, 2) + SakuzuGosa Then
                                    GoTo KabeSeiri3_Error
                                End If
                            ElseIf CadData(i, 3) >= Math.Min(CadData(j, 1), CadData(j, 3)) + SakuzuGosa And CadData(i, 3) <= Math.Max(CadData(j, 1), CadData(j, 3)) - SakuzuGosa Then
                                If CadData(i, 4) >= (CadData(i, 3) - CadData(j, 1)) * b + CadData(j, 2) - SakuzuGosa And CadData(i, 4) <= (CadData(i, 3) - CadData(j, 1)) * b + CadData(j, 2) + SakuzuGosa Then
                                    GoTo KabeSeiri3_Error
                                End If
                            ElseIf CadData(j, 1) >= Math.Min(CadData(i, 1), CadData(i, 3)) - SakuzuGosa And CadData(j, 1) <= Math.Max(CadData(i, 1), CadData(i, 3)) + SakuzuGosa And CadData(j, 3) >= Math.Min(CadData(i, 1), CadData(i, 3)) - SakuzuGosa And CadData(j, 3) <= Math.Max(CadData(i, 1), CadData(i, 3)) + SakuzuGosa Then
                                If CadData(j, 2) >= (CadData(j, 1) - CadData(i, 1)) * a + CadData(i, 2) - SakuzuGosa And CadData(j, 2) <= (CadData(j, 1) - CadData(i, 1)) * a + CadData(i, 2) + SakuzuGosa Then
                                    GoTo KabeSeiri3_Error
                                End If
                            End If
                        End If
                    End If
                End If

            Next
        Next

        ' Reached only when no pair overlapped, so no message is shown.
        Exit Sub

' Warns that load-bearing walls overlap and points to a File menu command that deletes the
' duplicates. Only the first pair found triggers the warning.
KabeSeiri3_Error:
        MessageBox.Show("耐力壁が重複しています。" & vbCr & vbCr & "「ファイル」「壁重複整理」で、重複している耐力壁を削除できます。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

    End Sub

    Public Sub JikumeiHenko()

    End Sub

    Public Sub SetugoKeisanAll()

    End Sub

    Public Sub SetugoKeisanAllahosei1()
    End Sub

    Public Sub SetugoKeisanAllahosei2()
    End Sub
    Public Sub SetugoKeisanAllahosei21()
    End Sub
    Public Sub WidthSantei()

    End Sub

End Module
