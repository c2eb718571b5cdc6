' Builds rectangular second-floor panel records for the current level (Kaisu) from the straight
' members stored in OukaZaiData on the same level. It gathers the distinct X and Y end coordinates
' of horizontal and vertical members into ListBox3 and ListBox4, which serve as working lists. It
' then lays them out as the headers of two marker grids and marks member ends in those grids.
' Finally it scans the grids for start and end pairs that bound a rectangle and appends each one
' to the shared Yuka2Data and Yuka2Count, with storey elevations taken from the height text boxes.
Partial Public Class maincad
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' OukaZaiData rows are read as column 0 = level, columns 1/2 = first end X/Y, columns 4/5 =
    ''' second end X/Y. The routine returns quietly when no row belongs to the current level.
    ''' </summary>
    Private Sub 床２自動作成()
        Dim Xflag As Integer = 0
        Dim Yflag As Integer = 0
        Dim i As Integer = 0
        Dim j As Integer = 0
        Dim k As Integer = 0
        Dim l As Integer = 0
        Dim ll As Integer = 0
        ' Row 0 holds Y coordinates and column 0 holds X coordinates, both from index 1. Cell
        ' (i,j) holds 0 for no end, 1 for a start, 2 for an end, or 3 for both. Tatesiji records
        ' members running along X and Tatesiji2 records members running along Y.
        Dim Tatesiji(200, 200), Tatesiji2(200, 200) As Object
        Dim XCount As Integer = 0
        Dim YCount As Integer = 0
        ' Holds one member's ends in slots 1/2 and 4/5, with the smaller coordinate along the
        ' member's direction in slots 1/2. Slots 0 and 3 are unused.
        Dim carray(5) As Object
        If OukaZaiCount = 0 Then Exit Sub

        ' The search is needed because the grids are only built when at least one member is on the
        ' current level.
        For i = 0 To OukaZaiCount - 1
            If OukaZaiData(i, 0) = Kaisu Then
                GoTo jyuutaku
            End If
        Next i
        Exit Sub
jyuutaku:

        ' Both grids are cleared each call, so earlier marks cannot leak into this level's scan.
        For i = 0 To 200
            For j = 0 To 200
                Tatesiji(i, j) = 0
                Tatesiji2(i, j) = 0
            Next j
        Next i

        ' The list boxes are emptied here and left filled afterwards; their item order becomes the
        ' grid index order.
        ListBox3.Items.Clear()
        ListBox4.Items.Clear()

        ' Only members with equal Y ends or equal X ends contribute coordinates. Diagonal members
        ' are ignored throughout.
        For i = 0 To OukaZaiCount - 1
            If OukaZaiData(i, 0) = Kaisu Then
                If OukaZaiData(i, 2) = OukaZaiData(i, 5) Or OukaZaiData(i, 1) = OukaZaiData(i, 4) Then
                    ' For the first qualifying member, both X values go in without a tolerance
                    ' check. Only an exact match stops the second one from being added.
                    If XCount = 0 Then
                        ListBox3.Items.Add(OukaZaiData(i, 1) * 10 + 500000)
                        If OukaZaiData(i, 1) <> OukaZaiData(i, 4) Then
                            ListBox3.Items.Add(OukaZaiData(i, 4) * 10 + 500000)
                        End If
                        XCount = ListBox3.Items.Count
                    Else
                        Xflag = 0
                        For j = 0 To ListBox3.Items.Count - 1
                            ' Items are stored as coordinate*10+500000 and decoded back for
                            ' comparison. For example, 1820 is stored as 518200 and -455 as
                            ' 495450. A new X is skipped if any stored X is within SakuzuGosa of
                            ' it, so with SakuzuGosa 5 a value of 1823 is not added next to 1820.
                            If (Val(ListBox3.Items(j).ToString) - 500000) / 10 >= OukaZaiData(i, 1) - SakuzuGosa And (Val(ListBox3.Items(j).ToString) - 500000) / 10 <= OukaZaiData(i, 1) + SakuzuGosa Then Xflag = 1
                        Next j
                        If Xflag = 0 Then ListBox3.Items.Add(OukaZaiData(i, 1) * 10 + 500000)
                        Xflag = 0
                        For j = 0 To ListBox3.Items.Count - 1
                            If (Val(ListBox3.Items(j).ToString) - 500000) / 10 >= OukaZaiData(i, 4) - SakuzuGosa And (Val(ListBox3.Items(j).ToString) - 500000) / 10 <= OukaZaiData(i, 4) + SakuzuGosa Then Xflag = 1
                        Next j
                        If Xflag = 0 Then ListBox3.Items.Add(OukaZaiData(i, 4) * 10 + 500000)
                        XCount = ListBox3.Items.Count

                    End If

                    ' Y coordinates are collected the same way into ListBox4, using the first
                    ' end's Y in column 2 and the second end's Y in column 5.
                    If YCount = 0 Then
                        ListBox4.Items.Add(OukaZaiData(i, 2) * 10 + 500000)
                        If OukaZaiData(i, 2) <> OukaZaiData(i, 5) Then
                            ListBox4.Items.Add(OukaZaiData(i, 5) * 10 + 500000)
                        End If
                        YCount = ListBox4.Items.Count
                    Else
                        Yflag = 0
                        For j = 0 To ListBox4.Items.Count - 1
                            If (Val(ListBox4.Items(j).ToString) - 500000) / 10 >= OukaZaiData(i, 2) - SakuzuGosa And (Val(ListBox4.Items(j).ToString) - 500000) / 10 <= OukaZaiData(i, 2) + SakuzuGosa Then Yflag = 1
                        Next j
                        If Yflag = 0 Then ListBox4.Items.Add(OukaZaiData(i, 2) * 10 + 500000)
                        Yflag = 0
                        For j = 0 To ListBox4.Items.Count - 1
                            If (Val(ListBox4.Items(j).ToString) - 500000) / 10 >= OukaZaiData(i, 5) - SakuzuGosa And (Val(ListBox4.Items(j).ToString) - 500000) / 10 <= OukaZaiData(i, 5) + SakuzuGosa Then Yflag = 1
                        Next j
                        If Yflag = 0 Then ListBox4.Items.Add(OukaZaiData(i, 5) * 10 + 500000)
                        YCount = ListBox4.Items.Count
                    End If

                End If
            End If
        Next i
        ' Grid indices 1 to 200 are available, so any coordinates beyond the 200th are not placed
        ' in the headers.
        If XCount > 200 Then XCount = 200
        For i = 0 To XCount - 1
            ' Both grids get identical headers, so index k or l means the same coordinate in
            ' either grid.
            Tatesiji(i + 1, 0) = (Val(ListBox3.Items(i).ToString) - 500000) / 10
            Tatesiji2(i + 1, 0) = (Val(ListBox3.Items(i).ToString) - 500000) / 10
        Next i
        If YCount > 200 Then YCount = 200
        For i = 0 To YCount - 1
            Tatesiji(0, i + 1) = (Val(ListBox4.Items(i).ToString) - 500000) / 10
            Tatesiji2(0, i + 1) = (Val(ListBox4.Items(i).ToString) - 500000) / 10
        Next i

        ' Second pass: each member's two ends are mapped to grid cells and marked in the grid for
        ' its direction.
        For i = 0 To OukaZaiCount - 1
            If OukaZaiData(i, 0) = Kaisu Then
                ' A zero-length member with both coordinates equal falls into this branch rather
                ' than the vertical one.
                If OukaZaiData(i, 2) = OukaZaiData(i, 5) Then
                    If Val(OukaZaiData(i, 1)) < Val(OukaZaiData(i, 4)) Then
                        carray(1) = OukaZaiData(i, 1)
                        carray(2) = OukaZaiData(i, 2)
                        carray(4) = OukaZaiData(i, 4)
                        carray(5) = OukaZaiData(i, 5)
                    Else
                        carray(1) = OukaZaiData(i, 4)
                        carray(2) = OukaZaiData(i, 5)
                        carray(4) = OukaZaiData(i, 1)
                        carray(5) = OukaZaiData(i, 2)
                    End If
                    k = 0
                    ' The first grid coordinate within SakuzuGosa is found. If there is none, k or
                    ' l stays 0 and this end is not marked.
                    For j = 1 To XCount
                        If Tatesiji(j, 0) >= carray(1) - SakuzuGosa And Tatesiji(j, 0) <= carray(1) + SakuzuGosa Then
                            k = j
                            Exit For
                        End If
                    Next j
                    l = 0
                    For j = 1 To YCount
                        If Tatesiji(0, j) >= carray(2) - SakuzuGosa And Tatesiji(0, j) <= carray(2) + SakuzuGosa Then
                            l = j
                            Exit For
                        End If
                    Next j

                    ' Marking the start never lowers an existing mark. 0 becomes 1, 2 becomes 3,
                    ' and 1 or 3 stays as is.
                    If k > 0 And l > 0 Then
                        If Val(Tatesiji(k, l)) = 0 Then
                            Tatesiji(k, l) = 1
                        ElseIf Val(Tatesiji(k, l)) = 2 Then
                            Tatesiji(k, l) = 3
                        End If
                    End If
                    k = 0
                    For j = 1 To XCount
                        If Tatesiji(j, 0) >= carray(4) - SakuzuGosa And Tatesiji(j, 0) <= carray(4) + SakuzuGosa Then
                            k = j
                            Exit For
                        End If
                    Next j
                    l = 0
                    For j = 1 To YCount
                        If Tatesiji(0, j) >= carray(5) - SakuzuGosa And Tatesiji(0, j) <= carray(5) + SakuzuGosa Then
                            l = j
                            Exit For
                        End If
                    Next j
                    ' The end mark combines the same way. 0 becomes 2, 1 becomes 3, and 2 or 3 is
                    ' left unchanged.
                    If k > 0 And l > 0 Then
                        If Val(Tatesiji(k, l)) = 0 Then
                            Tatesiji(k, l) = 2
                        ElseIf Val(Tatesiji(k, l)) = 1 Then
                            Tatesiji(k, l) = 3
                        End If
                    End If
                ElseIf OukaZaiData(i, 1) = OukaZaiData(i, 4) Then
                    ' Vertical members are ordered by Y so that the lower Y end gets mark 1 in
                    ' Tatesiji2, using the same lookup as the horizontal branch.
                    If Val(OukaZaiData(i, 2)) < Val(OukaZaiData(i, 5)) Then
                        carray(1) = OukaZaiData(i, 1)
                        carray(2) = OukaZaiData(i, 2)
                        carray(4) = OukaZaiData(i, 4)
                        carray(5) = OukaZaiData(i, 5)
                    Else
                        carray(1) = OukaZaiData(i, 4)
                        carray(2) = OukaZaiData(i, 5)
                        carray(4) = OukaZaiData(i, 1)
                        carray(5) = OukaZaiData(i, 2)
                    End If
                    k = 0
                    For j = 1 To XCount
                        If Tatesiji2(j, 0) >= carray(1) - SakuzuGosa And Tatesiji2(j, 0) <= carray(1) + SakuzuGosa Then
                            k = j
                            Exit For
                        End If
                    Next j
                    l = 0
                    For j = 1 To YCount
                        If Tatesiji2(0, j) >= carray(2) - SakuzuGosa And Tatesiji2(0, j) <= carray(2) + SakuzuGosa Then
                            l = j
                            Exit For
                        End If
                    Next j
                    If k > 0 And l > 0 Then
                        If Val(Tatesiji2(k, l)) = 0 Then
                            Tatesiji2(k, l) = 1
                        ElseIf Val(Tatesiji2(k, l)) = 2 Then
                            Tatesiji2(k, l) = 3
                        End If
                    End If
                    k = 0
                    For j = 1 To XCount
                        If Tatesiji2(j, 0) >= carray(4) - SakuzuGosa And Tatesiji2(j, 0) <= carray(4) + SakuzuGosa Then
                            k = j
                            Exit For
                        End If
                    Next j
                    l = 0
                    For j = 1 To YCount
                        If Tatesiji2(0, j) >= carray(5) - SakuzuGosa And Tatesiji2(0, j) <= carray(5) + SakuzuGosa Then
                            l = j
                            Exit For
                        End If
                    Next j
                    If k > 0 And l > 0 Then
                        If Val(Tatesiji2(k, l)) = 0 Then
                            Tatesiji2(k, l) = 2
                        ElseIf Val(Tatesiji2(k, l)) = 1 Then
                            Tatesiji2(k, l) = 3
                        End If
                    End If
                End If
            End If
        Next i

        ' Each cell (i,j) is tried as the lower-left corner of a panel. The last index in each
        ' direction is skipped because a panel needs a cell beyond it.
        For j = 1 To YCount - 1
            For i = 1 To XCount - 1
                ' The corner must be a start in at least one grid.
                If Tatesiji(i, j) = 1 Or Tatesiji(i, j) = 3 Or Tatesiji2(i, j) = 1 Or Tatesiji2(i, j) = 3 Then
                Else
                    GoTo tugi
                End If
                ' A corner that is only the end of a vertical member is rejected even if a
                ' horizontal member starts there.
                If Tatesiji2(i, j) = 2 Then GoTo tugi
                ' The opposite X index is searched up to 5 grid steps to the right along row j.
                ' Unmarked cells are passed over.
                For k = 1 To 5
                    If i + k > XCount Then GoTo tugi
                    If Tatesiji(i + k, j) = 1 Or Tatesiji(i + k, j) = 2 Or Tatesiji(i + k, j) = 3 Or Tatesiji2(i + k, j) = 1 Or Tatesiji2(i + k, j) = 3 Then
                        ' A cell that is only an end in both grids ends the search for this
                        ' corner, because tykai and tugi are the same point.
                        If Tatesiji(i + k, j) = 2 And Tatesiji2(i + k, j) = 2 Then
                            GoTo tykai
                        End If
                        ' From the candidate right-hand cell, the search goes up to 5 steps up in
                        ' Y for a cell that is an end in either grid.
                        For ll = 1 To 5
                            If j + ll > YCount Then GoTo tugi
                            If Tatesiji(i + k, j + ll) = 2 Or Tatesiji(i + k, j + ll) = 3 Or Tatesiji2(i + k, j + ll) = 2 Or Tatesiji2(i + k, j + ll) = 3 Then
                                ' The upper-left cell (i, j+ll) must carry some mark. If it or the
                                ' upper-right cell is a bare vertical start, the whole corner is
                                ' abandoned rather than trying further k or ll.
                                If Tatesiji(i, j + ll) = 0 And Tatesiji2(i, j + ll) = 0 Then GoTo tugi
                                If Tatesiji2(i, j + ll) = 1 Then GoTo tugi
                                If Tatesiji2(i + k, j + ll) = 1 Then GoTo tugi
                                ' A panel row is written with level in 0, corners in 1/2 and 4/5,
                                ' elevation in 3 and 6, and an ID in 7, in the same column layout
                                ' as the member rows.
                                Yuka2Data(Yuka2Count, 0) = Kaisu

                                Yuka2Data(Yuka2Count, 1) = Tatesiji(i, 0)
                                Yuka2Data(Yuka2Count, 2) = Tatesiji(0, j)
                                Yuka2Data(Yuka2Count, 4) = Tatesiji(i + k, 0)
                                Yuka2Data(Yuka2Count, 5) = Tatesiji(0, j + ll)
                                ' Elevation is the sum of the storey heights below the level. For
                                ' example, level 3 with heights "2900" and "2800" gives 5700. For
                                ' level 4, Kaidate picks how many heights are summed; other values
                                ' leave columns 3 and 6 as they were.
                                If Kaisu = 1 Then
                                    Yuka2Data(Yuka2Count, 3) = 0
                                    Yuka2Data(Yuka2Count, 6) = 0
                                ElseIf Kaisu = 2 Then
                                    Yuka2Data(Yuka2Count, 3) = Val(Text１階高.Text)
                                    Yuka2Data(Yuka2Count, 6) = Val(Text１階高.Text)
                                ElseIf Kaisu = 3 Then
                                    Yuka2Data(Yuka2Count, 3) = Val(Text１階高.Text) + Val(Text２階高.Text)
                                    Yuka2Data(Yuka2Count, 6) = Val(Text１階高.Text) + Val(Text２階高.Text)
                                ElseIf Kaisu = 4 Then
                                    If Kaidate = 0 Then
                                        Yuka2Data(Yuka2Count, 3) = Val(Text１階高.Text)
                                        Yuka2Data(Yuka2Count, 6) = Val(Text１階高.Text)
                                    ElseIf Kaidate = 1 Then
                                        Yuka2Data(Yuka2Count, 3) = Val(Text１階高.Text) + Val(Text２階高.Text)
                                        Yuka2Data(Yuka2Count, 6) = Val(Text１階高.Text) + Val(Text２階高.Text)
                                    ElseIf Kaidate = 2 Then
                                        Yuka2Data(Yuka2Count, 3) = Val(Text１階高.Text) + Val(Text２階高.Text) + Val(Text３階高.Text)
                                        Yuka2Data(Yuka2Count, 6) = Val(Text１階高.Text) + Val(Text２階高.Text) + Val(Text３階高.Text)
                                    End If
                                End If
                                ' The ID comes from the combo box unless Setugobuselect holds
                                ' text, in which case the trimmed Setugobuselect is used.
                                If Setugobuselect = "" Then
                                    Yuka2Data(Yuka2Count, 7) = Combo床パラＩＤ.Text
                                Else
                                    Yuka2Data(Yuka2Count, 7) = Trim(Setugobuselect)
                                End If
                                ' At most one panel is recorded per corner cell. After a record,
                                ' the scan moves on to the next i.
                                Yuka2Count = Yuka2Count + 1
                                ' Yuka2Count is shared by all levels. Once it passes 500 it is
                                ' held at 500, the scan stops, and the information message is
                                ' shown.
                                If Yuka2Count > 500 Then
                                    Yuka2Count = 500
                                    GoTo toomi
                                Else
                                    GoTo tugi
                                End If
                            End If
                        Next ll
                    End If
                Next k
' Both labels mark the same spot, so jumping to either one continues with the next corner cell.
tykai:
tugi:
            Next i
        Next j
        Exit Sub
' Reached only when the record limit is hit. Panels recorded up to that point are kept.
toomi:
        MessageBox.Show("水平構面２は、全階で５００箇所以上配置できませんので、" & vbCr & "終了します。" & vbCr, "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub


End Class
