' Builds floor rectangles for the level in Kaisu from the OukaZaiData segments of that level. The
' x and y values of its horizontal and vertical segments are merged within SakuzuGosa in ListBox3
' and ListBox4. They then become the header row and column of two 201 by 201 Object grids:
' kabedata1 marks horizontal segments and kabedata2 marks vertical ones. A cell holds 0 for
' nothing, 1 where a segment's lower-coordinate end lies, 2 where its higher end lies, and 3 for
' both. A scan over these marks finds rectangles, appends them to YukaData and advances YukaCount;
' Option Strict Off lets the Object cells mix with numbers.
Option Strict Off
Imports System

Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    '******************************************************************************************
    Private Sub 床自動作成()
        '******************************************************************************************
        Dim i, k, j, n, j1, n1 As Integer
        ' c and d are the column and row offsets from a candidate top-left corner in the final
        ' scan.
        Dim c, d As Integer
        i = 0
        j = 0
        k = 0
        n = 0
        j1 = 0
        n1 = 0
        ' Holds one segment's endpoints reordered, using slots 1 and 2 for the lower end and 4 and
        ' 5 for the higher end; slots 0 and 3 stay unused.
        Dim kabedataNo() As Object
        ' Index 0 of each dimension holds the header coordinates, so at most 200 x values and 200
        ' y values fit.
        Dim kabedata1(200, 200) As Object
        Dim kabedata2(200, 200) As Object
        ' Monc and Mons are the counts of distinct x and y coordinates gathered; they also bound
        ' every later grid loop.
        Dim Monc, Mons As Integer
        Monc = 0
        Mons = 0

        ReDim kabedataNo(5)

        ' Ends at once when no segment belongs to this level, leaving the grids, list boxes and
        ' YukaData untouched.
        For i = 0 To OukaZaiCount - 1
            If OukaZaiData(i, 0) = Kaisu Then
                GoTo kaisu_found
            End If
        Next
        Exit Sub

kaisu_found:
        ' The grids are locals, but each cell is cleared to 0 explicitly because an Object array
        ' starts out as Nothing and the marks below compare cells with 0.
        For i = 0 To 200
            For k = 0 To 200
                kabedata1(i, k) = 0
                kabedata2(i, k) = 0
            Next
        Next

        ' The list boxes serve as the coordinate store for this run, so entries from an earlier
        ' run are removed first.
        ListBox3.Items.Clear()
        ListBox4.Items.Clear()


        For i = 0 To OukaZaiCount - 1
            ' Only horizontal segments (equal y, columns 2 and 5) or vertical ones (equal x,
            ' columns 1 and 4) contribute coordinates; a diagonal segment is ignored here and in
            ' the marking pass.
            If OukaZaiData(i, 0) = Kaisu AndAlso (OukaZaiData(i, 2) = OukaZaiData(i, 5) Or OukaZaiData(i, 1) = OukaZaiData(i, 4)) Then
                If Monc = 0 Then
                    ' A coordinate is stored as value times 10 plus 500000 and decoded by the
                    ' reverse; for example 910 becomes 509100 and -250 becomes 497500, and both
                    ' decode back exactly.
                    ListBox3.Items.Add(OukaZaiData(i, 1) * 10 + 500000)
                    ' For the first qualifying segment the second x is added only if it differs
                    ' exactly; from then on duplicates are judged with the SakuzuGosa tolerance.
                    If OukaZaiData(i, 1) <> OukaZaiData(i, 4) Then
                        ListBox3.Items.Add(OukaZaiData(i, 4) * 10 + 500000)
                    End If
                    Monc = ListBox3.Items.Count
                Else
                    j = 0
                    For n = 0 To ((ListBox3.Items.Count) - 1)
                        ' A value counts as already present when a stored value lies within plus
                        ' or minus SakuzuGosa; with SakuzuGosa 5 and 910 stored, 913 is dropped
                        ' while 916 is added.
                        If ((Val(ListBox3.Items(n).ToString) - 500000) / 10) >= OukaZaiData(i, 1) - SakuzuGosa And ((Val(ListBox3.Items(n).ToString) - 500000) / 10) <= OukaZaiData(i, 1) + SakuzuGosa Then
                            j = 1
                        End If
                    Next
                    If j = 0 Then
                        ListBox3.Items.Add(OukaZaiData(i, 1) * 10 + 500000)
                    End If

                    j = 0
                    For n = 0 To ((ListBox3.Items.Count) - 1)
                        If ((Val(ListBox3.Items(n).ToString) - 500000) / 10) >= OukaZaiData(i, 4) - SakuzuGosa And ((Val(ListBox3.Items(n).ToString) - 500000) / 10) <= OukaZaiData(i, 4) + SakuzuGosa Then
                            j = 1
                        End If
                    Next
                    If j = 0 Then
                        ListBox3.Items.Add(OukaZaiData(i, 4) * 10 + 500000)
                    End If
                    Monc = ListBox3.Items.Count
                End If
                ' Same gathering for the y coordinates, kept in ListBox4 and counted in Mons.
                If Mons = 0 Then
                    ListBox4.Items.Add(OukaZaiData(i, 2) * 10 + 500000)
                    If OukaZaiData(i, 2) <> OukaZaiData(i, 5) Then
                        ListBox4.Items.Add(OukaZaiData(i, 5) * 10 + 500000)
                    End If
                    Mons = ListBox4.Items.Count
                Else
                    j = 0
                    For n = 0 To ((ListBox4.Items.Count) - 1)
                        If ((Val(ListBox4.Items(n).ToString) - 500000) / 10) >= OukaZaiData(i, 2) - SakuzuGosa And ((Val(ListBox4.Items(n).ToString) - 500000) / 10) <= OukaZaiData(i, 2) + SakuzuGosa Then
                            j = 1
                        End If
                    Next
                    If j = 0 Then
                        ListBox4.Items.Add(OukaZaiData(i, 2) * 10 + 500000)
                    End If

                    j = 0
                    For n = 0 To ((ListBox4.Items.Count) - 1)
                        If ((Val(ListBox4.Items(n).ToString) - 500000) / 10) >= OukaZaiData(i, 5) - SakuzuGosa And ((Val(ListBox4.Items(n).ToString) - 500000) / 10) <= OukaZaiData(i, 5) + SakuzuGosa Then
                            j = 1
                        End If
                    Next
                    If j = 0 Then
                        ListBox4.Items.Add(OukaZaiData(i, 5) * 10 + 500000)
                    End If
                    Mons = ListBox4.Items.Count
                End If
            End If
        Next

        ' Coordinates past the 200th are not copied into the grids, so segments ending there
        ' cannot be marked.
        If Monc > 200 Then
            Monc = 200
        End If
        For i = 0 To Monc - 1
            ' Both grids get identical headers, so a coordinate found in one grid maps to the same
            ' index in the other.
            kabedata1(i + 1, 0) = (Val(ListBox3.Items(i).ToString) - 500000) / 10
            kabedata2(i + 1, 0) = (Val(ListBox3.Items(i).ToString) - 500000) / 10
        Next

        If Mons > 200 Then
            Mons = 200
        End If
        For i = 0 To Mons - 1
            kabedata1(0, i + 1) = (Val(ListBox4.Items(i).ToString) - 500000) / 10
            kabedata2(0, i + 1) = (Val(ListBox4.Items(i).ToString) - 500000) / 10
        Next


        For i = 0 To OukaZaiCount - 1

            If OukaZaiData(i, 0) = Kaisu Then
                ' A segment matching both tests has zero length and is marked only in kabedata1.
                If OukaZaiData(i, 2) = OukaZaiData(i, 5) Then
                    ' The endpoints are ordered by x so the lower-x end is marked 1 and the other
                    ' 2; a row with x 1820 then 0 yields lower end 0 and higher end 1820.
                    If Val(OukaZaiData(i, 1)) < Val(OukaZaiData(i, 4)) Then
                        kabedataNo(1) = OukaZaiData(i, 1)
                        kabedataNo(2) = OukaZaiData(i, 2)
                        kabedataNo(4) = OukaZaiData(i, 4)
                        kabedataNo(5) = OukaZaiData(i, 5)
                    Else
                        kabedataNo(1) = OukaZaiData(i, 4)
                        kabedataNo(2) = OukaZaiData(i, 5)
                        kabedataNo(4) = OukaZaiData(i, 1)
                        kabedataNo(5) = OukaZaiData(i, 2)
                    End If
                    k = 0
                    For j1 = 1 To Monc
                        ' The first grid coordinate within SakuzuGosa is found, so an endpoint that
                        ' was merged into a nearby coordinate is marked there. With none, k or j
                        ' stays 0 and that end is not marked.
                        If kabedata1(j1, 0) >= kabedataNo(1) - SakuzuGosa And kabedata1(j1, 0) <= kabedataNo(1) + SakuzuGosa Then
                            k = j1
                            Exit For
                        End If
                    Next
                    j = 0
                    For n1 = 1 To Mons
                        If kabedata1(0, n1) >= kabedataNo(2) - SakuzuGosa And kabedata1(0, n1) <= kabedataNo(2) + SakuzuGosa Then
                            j = n1
                            Exit For
                        End If
                    Next

                    ' A cell already holding the other mark becomes 3, so a crossing where one
                    ' segment ends and another begins keeps both facts.
                    If k > 0 And j > 0 Then
                        If Val(kabedata1(k, j)) = 0 Then
                            kabedata1(k, j) = 1
                        ElseIf Val(kabedata1(k, j)) = 2 Then
                            kabedata1(k, j) = 3
                        End If
                    End If

                    ' Same lookup for the higher end, which receives mark 2, or 3 when 1 is
                    ' already there.
                    k = 0
                    For j1 = 1 To Monc
                        If kabedata1(j1, 0) >= kabedataNo(4) - SakuzuGosa And kabedata1(j1, 0) <= kabedataNo(4) + SakuzuGosa Then
                            k = j1
                            Exit For
                        End If
                    Next
                    j = 0
                    For n1 = 1 To Mons
                        If kabedata1(0, n1) >= kabedataNo(5) - SakuzuGosa And kabedata1(0, n1) <= kabedataNo(5) + SakuzuGosa Then
                            j = n1
                            Exit For
                        End If
                    Next

                    If k > 0 And j > 0 Then
                        If Val(kabedata1(k, j)) = 0 Then
                            kabedata1(k, j) = 2
                        ElseIf Val(kabedata1(k, j)) = 1 Then
                            kabedata1(k, j) = 3
                        End If
                    End If



                ElseIf OukaZaiData(i, 1) = OukaZaiData(i, 4) Then
                    ' Vertical segments are ordered by y instead and marked in kabedata2, so there
                    ' 1 means the upper-index end and 2 the lower-index end.
                    If Val(OukaZaiData(i, 2)) < Val(OukaZaiData(i, 5)) Then
                        kabedataNo(1) = OukaZaiData(i, 1)
                        kabedataNo(2) = OukaZaiData(i, 2)
                        kabedataNo(4) = OukaZaiData(i, 4)
                        kabedataNo(5) = OukaZaiData(i, 5)
                    Else
                        kabedataNo(1) = OukaZaiData(i, 4)
                        kabedataNo(2) = OukaZaiData(i, 5)
                        kabedataNo(4) = OukaZaiData(i, 1)
                        kabedataNo(5) = OukaZaiData(i, 2)
                    End If
                    k = 0
                    For j1 = 1 To Monc
                        If kabedata2(j1, 0) >= kabedataNo(1) - SakuzuGosa And kabedata2(j1, 0) <= kabedataNo(1) + SakuzuGosa Then
                            k = j1
                            Exit For
                        End If
                    Next
                    j = 0
                    For n1 = 1 To Mons
                        If kabedata2(0, n1) >= kabedataNo(2) - SakuzuGosa And kabedata2(0, n1) <= kabedataNo(2) + SakuzuGosa Then
                            j = n1
                            Exit For
                        End If
                    Next

                    If k > 0 And j > 0 Then
                        If Val(kabedata2(k, j)) = 0 Then
                            kabedata2(k, j) = 1
                        ElseIf Val(kabedata2(k, j)) = 2 Then
                            kabedata2(k, j) = 3
                        End If
                    End If

                    k = 0
                    For j1 = 1 To Monc
                        If kabedata2(j1, 0) >= kabedataNo(4) - SakuzuGosa And kabedata2(j1, 0) <= kabedataNo(4) + SakuzuGosa Then
                            k = j1
                            Exit For
                        End If
                    Next
                    j = 0
                    For n1 = 1 To Mons
                        If kabedata2(0, n1) >= kabedataNo(5) - SakuzuGosa And kabedata2(0, n1) <= kabedataNo(5) + SakuzuGosa Then
                            j = n1
                            Exit For
                        End If
                    Next

                    If k > 0 And j > 0 Then
                        If Val(kabedata2(k, j)) = 0 Then
                            kabedata2(k, j) = 2
                        ElseIf Val(kabedata2(k, j)) = 1 Then
                            kabedata2(k, j) = 3
                        End If
                    End If

                End If
            End If
        Next

        '交点　接続　チェック

        For j = 1 To (Mons - 1)
            ' Each crossing except the last row and column is tried as a top-left corner, at most
            ' one rectangle per corner.
            For i = 1 To (Monc - 1)
                ' A corner needs a segment beginning there; a vertical segment that only ends
                ' there disqualifies it even if a horizontal one begins.
                If kabedata1(i, j) = 1 Or kabedata1(i, j) = 3 Or kabedata2(i, j) = 1 Or kabedata2(i, j) = 3 Then
                    '壁面の左上（ｉ，ｊ）

                    If kabedata2(i, j) = 2 Then
                        GoTo next_point
                    Else
                        ' Looks up to five header steps to the right for the top-right corner,
                        ' stopping at the last x index.
                        For c = 1 To 5
                            If i + c > Monc Then
                                Exit For
                            End If

                            ' The top-right candidate must carry any horizontal mark or a vertical
                            ' start.
                            If kabedata1(i + c, j) = 1 Or kabedata1(i + c, j) = 2 Or kabedata1(i + c, j) = 3 Or _
                            kabedata2(i + c, j) = 1 Or kabedata2(i + c, j) = 3 Then
                                '壁面の右上（ｉ＋ｃ，ｊ）
                                If kabedata1(i + c, j) = 2 And kabedata2(i + c, j) = 2 Then
                                    ' When both grids show only an end here, nothing continues
                                    ' past this crossing, so wider candidates on this row are
                                    ' abandoned.
                                    Exit For
                                Else
                                    ' From the top-right candidate, looks up to five steps down
                                    ' for the bottom-right corner; reaching past the last y index
                                    ' abandons this top-left corner.
                                    For d = 1 To 5
                                        If j + d > Mons Then
                                            GoTo next_point
                                        End If

                                        ' The bottom-right corner must be where some segment ends.
                                        If kabedata1(i + c, j + d) = 2 Or kabedata1(i + c, j + d) = 3 Or _
                                        kabedata2(i + c, j + d) = 2 Or kabedata2(i + c, j + d) = 3 Then
                                            '壁面の右下（i+c ,j+d）


                                            If kabedata1(i, j + d) = 0 And kabedata2(i, j + d) = 0 Then
                                                ' The bottom-left crossing must carry at least one
                                                ' mark, and a vertical segment starting at the
                                                ' bottom-left or bottom-right would run past the
                                                ' rectangle, so any of these cases abandons the
                                                ' corner.
                                                GoTo next_point
                                            ElseIf kabedata2(i, j + d) = 1 Then
                                                GoTo next_point
                                            ElseIf kabedata2(i + c, j + d) = 1 Then
                                                GoTo next_point
                                            Else


                                                ' Columns 1 and 2 take the top-left coordinates and
                                                ' 4 and 5 the bottom-right ones, read from the grid
                                                ' headers rather than the raw segment data.
                                                YukaData(YukaCount, 0) = Kaisu
                                                YukaData(YukaCount, 1) = kabedata1(i, 0)
                                                YukaData(YukaCount, 2) = kabedata1(0, j)
                                                YukaData(YukaCount, 4) = kabedata1(i + c, 0)
                                                YukaData(YukaCount, 5) = kabedata1(0, j + d)

                                                ' The floor height is the sum of the storey heights
                                                ' below this level; level 4 picks how many storeys
                                                ' to sum from Kaidate values 0, 1 or 2.
                                                If Kaisu = 1 Then
                                                    YukaData(YukaCount, 3) = 0
                                                    YukaData(YukaCount, 6) = 0

                                                ElseIf Kaisu = 2 Then
                                                    YukaData(YukaCount, 3) = Val(Text１階高.Text)
                                                    YukaData(YukaCount, 6) = Val(Text１階高.Text)
                                                ElseIf Kaisu = 3 Then
                                                    YukaData(YukaCount, 3) = Val(Text１階高.Text) + Val(Text２階高.Text)
                                                    YukaData(YukaCount, 6) = Val(Text１階高.Text) + Val(Text２階高.Text)
                                                ElseIf Kaisu = 4 Then
                                                    If Kaidate = 0 Then
                                                        YukaData(YukaCount, 3) = Val(Text１階高.Text)
                                                        YukaData(YukaCount, 6) = Val(Text１階高.Text)

                                                    ElseIf Kaidate = 1 Then
                                                        YukaData(YukaCount, 3) = Val(Text１階高.Text) + Val(Text２階高.Text)
                                                        YukaData(YukaCount, 6) = Val(Text１階高.Text) + Val(Text２階高.Text)

                                                    ElseIf Kaidate = 2 Then
                                                        YukaData(YukaCount, 3) = Val(Text１階高.Text) + Val(Text２階高.Text) + Val(Text３階高.Text)
                                                        YukaData(YukaCount, 6) = Val(Text１階高.Text) + Val(Text２階高.Text) + Val(Text３階高.Text)

                                                    End If
                                                End If

                                                ' Column 7 takes the trimmed Setugobuselect when one
                                                ' is set, otherwise the current text of Combo床パラＩＤ.
                                                If Setugobuselect = "" Then
                                                    YukaData(YukaCount, 7) = Combo床パラＩＤ.Text
                                                Else
                                                    YukaData(YukaCount, 7) = Trim(Setugobuselect)
                                                End If

                                                ' A write that takes the count past 500 holds it at
                                                ' 500 and ends the whole method with a notice.
                                                YukaCount = YukaCount + 1
                                                If YukaCount > 500 Then
                                                    YukaCount = 500
                                                    GoTo over_pp500

                                                End If
                                                ' After one rectangle is recorded, no further
                                                ' rectangles are sought from this top-left corner.
                                                GoTo next_point

                                            End If
                                        End If
                                    Next

                                End If
                            End If

                        Next

                    End If

                End If

next_point:
            Next i
        Next j

        ' The normal path ends here so that the notice below is reached only from the 500 limit.
        Exit Sub

over_pp500:
        MessageBox.Show("水平構面１は、全階で５００箇所以上配置できませんので、" & vbCr & _
                    "終了します。" & vbCr, "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)

    End Sub

End Class
