Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebuilds ZenLineData and ZenLineCount for the floor held in Kaisu: guide lines first when
    ''' shown, then members of the one list picked by WorkSentakuSyile. Column 0 of each row gets a
    ''' kind value and columns 1 to 4 get a segment's two end points.
    ''' </summary>
    Private Sub 全ライン整理()
        ' Index1 is the row counter of the clearing loop and then of each source list in turn.
        ' Every For sets it afresh, so no block relies on the value the block before it left
        ' behind.
        Dim Index1 As Integer
        ' Index2 counts columns while clearing and then rows of ZenLineData during every duplicate
        ' scan. Each scan runs from row 0 to the last filled row, ZenLineCount - 1.
        Dim Index2 As Integer

        ' Clears rows 0 to 5000, one more than can ever be filled, so no row from an earlier build
        ' is left behind. Filled rows never go past index 4999.
        For Index1 = 0 To 5000
            ' Only columns 0 to 4 are touched, so ZenLineData must have at least 5001 rows and 5
            ' columns. With fewer, this loop throws IndexOutOfRangeException before anything is
            ' built.
            For Index2 = 0 To 4
                ZenLineData(Index1, Index2) = 0
            Next
        Next
        ' Resetting the count makes every call a full rebuild, never an append. After this point
        ' every row from ZenLineCount upward stays zero, so readers should use only rows 0 to
        ' ZenLineCount - 1.
        ZenLineCount = 0
        ' Guides go in before any member, so when a member lies exactly on a guide, the guide row
        ' is kept (value 100) and the member row is dropped.
        If 補助線表示ToolStripMenuItem.Checked = True Then
            ' Guides are read only while the menu item is checked. With it unchecked, or with no
            ' guide on this floor, the rows of the chosen member list are compared only with each
            ' other. A count of 0 would give a For from 0 to -1, which runs no passes, so this
            ' test only spares entering the block.
            If HojosenCount <> 0 Then
                ' Rows are read in stored order, so when several guides share the same end points,
                ' the first one read is kept and the scan drops the later ones.
                For Index1 = 0 To HojosenCount - 1
                    ' Only rows whose column 0 equals Kaisu are taken. Source columns 1, 2, 4 and
                    ' 5 become the end points, and source column 3 is not copied.
                    If HojosenData(Index1, 0) = Kaisu Then
                        ' With the list still empty there is nothing to compare against, so the
                        ' row goes in at once. The count is 0 here, so the 5000 limit cannot be
                        ' reached.
                        If ZenLineCount = 0 Then
                            ' Kind 100 sets guide rows apart from member rows, whose kinds in this
                            ' method are 0, 1, 4, 9 or 10.
                            ZenLineData(ZenLineCount, 0) = 100
                            ZenLineData(ZenLineCount, 1) = HojosenData(Index1, 1)
                            ZenLineData(ZenLineCount, 2) = HojosenData(Index1, 2)
                            ZenLineData(ZenLineCount, 3) = HojosenData(Index1, 4)
                            ZenLineData(ZenLineCount, 4) = HojosenData(Index1, 5)
                            ZenLineCount = ZenLineCount + 1
                        Else
                            ' The scan covers every row written so far, guides and members alike,
                            ' so the cost grows with the square of the row count. Filling 5000
                            ' rows one by one takes at most about 5000 × 4999 / 2, roughly 12.5
                            ' million, row comparisons. And evaluates all four comparisons on
                            ' every row, with the same outcome AndAlso would give.
                            For Index2 = 0 To ZenLineCount - 1
                                ' A duplicate means all four end-point values match exactly, in
                                ' the same order. The kind in column 0 is not compared, and a
                                ' segment stored with its ends swapped is not treated as a
                                ' duplicate.
                                If ZenLineData(Index2, 1) = HojosenData(Index1, 1) And ZenLineData(Index2, 2) = HojosenData(Index1, 2) And ZenLineData(Index2, 3) = HojosenData(Index1, 4) And ZenLineData(Index2, 4) = HojosenData(Index1, 5) Then
                                    ' Skip1 sits just before the outer Next, so a duplicate leaves
                                    ' ZenLineCount unchanged and moves on to the next guide row.
                                    ' VB allows leaving the scan's For by GoTo but not jumping
                                    ' into a For from outside it, so none of these labels could be
                                    ' moved into another loop.
                                    GoTo Skip1
                                End If
                            Next
                            ' These five writes repeat the ones in the empty-list branch. A change
                            ' to the column mapping made in only one copy would make the first row
                            ' of a build differ from every later one.
                            ZenLineData(ZenLineCount, 0) = 100
                            ZenLineData(ZenLineCount, 1) = HojosenData(Index1, 1)
                            ZenLineData(ZenLineCount, 2) = HojosenData(Index1, 2)
                            ZenLineData(ZenLineCount, 3) = HojosenData(Index1, 4)
                            ZenLineData(ZenLineCount, 4) = HojosenData(Index1, 5)
                            ' The increment comes before the limit test, so reaching 5000 means
                            ' rows 0 to 4999 are filled and row 5000 stays zero from the clearing
                            ' loop.
                            ZenLineCount = ZenLineCount + 1
                            ' On reaching 5000 rows the whole build stops, so later rows of this
                            ' list and all later lists are left out.
                            If ZenLineCount = 5000 Then GoTo Skip30
                        End If
                    End If
Skip1:
                Next
            End If
        End If
        ' From here each member list is read only when its count is non-zero and WorkSentakuSyile
        ' holds that list's value. With a value that no block tests, such as 2, the result holds
        ' only the guides, or no rows at all when guides are hidden.
        If Kabe1Count <> 0 Then
            ' The values tested against WorkSentakuSyile in these blocks are all different, so at
            ' most one member list is added on top of the guides.
            If WorkSentakuSyile = 1 Then
                For Index1 = 0 To Kabe1Count - 1
                    ' Kaisu is only read in this method, so every list is filtered on the same
                    ' floor. A row from another floor never enters, even if its points match a row
                    ' already present.
                    If Kabe1Data(Index1, 0) = Kaisu Then
                        ' ZenLineCount is 0 here only when guides were hidden or none matched this
                        ' floor. So whenever a guide was added, every member row goes through the
                        ' checked branch.
                        If ZenLineCount = 0 Then
                            ' The kind is fixed for each list and does not come from the source
                            ' row. For Kabe1 it is 1, the same number as its WorkSentakuSyile
                            ' value.
                            ZenLineData(ZenLineCount, 0) = 1
                            ZenLineData(ZenLineCount, 1) = Kabe1Data(Index1, 1)
                            ZenLineData(ZenLineCount, 2) = Kabe1Data(Index1, 2)
                            ZenLineData(ZenLineCount, 3) = Kabe1Data(Index1, 4)
                            ZenLineData(ZenLineCount, 4) = Kabe1Data(Index1, 5)
                            ZenLineCount = ZenLineCount + 1
                        Else
                            For Index2 = 0 To ZenLineCount - 1
                                ' Rows of this list are also checked against earlier rows of the
                                ' same list. For example, (0,0)-(910,0) stored twice on this floor
                                ' gives one row, while (0,0)-(910,0) stored next to (910,0)-(0,0)
                                ' gives two.
                                If ZenLineData(Index2, 1) = Kabe1Data(Index1, 1) And ZenLineData(Index2, 2) = Kabe1Data(Index1, 2) And ZenLineData(Index2, 3) = Kabe1Data(Index1, 4) And ZenLineData(Index2, 4) = Kabe1Data(Index1, 5) Then
                                    ' Skip2 is the last statement of the Kabe1 pass, so the jump
                                    ' drops only this row.
                                    GoTo Skip2
                                End If
                            Next
                            ZenLineData(ZenLineCount, 0) = 1
                            ZenLineData(ZenLineCount, 1) = Kabe1Data(Index1, 1)
                            ZenLineData(ZenLineCount, 2) = Kabe1Data(Index1, 2)
                            ZenLineData(ZenLineCount, 3) = Kabe1Data(Index1, 4)
                            ZenLineData(ZenLineCount, 4) = Kabe1Data(Index1, 5)
                            ZenLineCount = ZenLineCount + 1
                            If ZenLineCount = 5000 Then GoTo Skip30
                        End If
                    End If
Skip2:
                Next
            End If
        End If
        If Kabe2Count <> 0 Then
            ' With WorkSentakuSyile = 9, the Kabe1 test above fails and this block runs. The tests
            ' below, for 14, 15, 10, 4 or 11, 0 and 13, all fail, so the result is the guides, if
            ' shown, plus the Kabe2 rows of kind 9.
            If WorkSentakuSyile = 9 Then
                For Index1 = 0 To Kabe2Count - 1
                    ' Column 3 of a member row is never read here or in any other member block.
                    ' Only columns 0, 1, 2, 4 and 5 reach the output.
                    If Kabe2Data(Index1, 0) = Kaisu Then
                        If ZenLineCount = 0 Then
                            ZenLineData(ZenLineCount, 0) = 9
                            ZenLineData(ZenLineCount, 1) = Kabe2Data(Index1, 1)
                            ZenLineData(ZenLineCount, 2) = Kabe2Data(Index1, 2)
                            ZenLineData(ZenLineCount, 3) = Kabe2Data(Index1, 4)
                            ZenLineData(ZenLineCount, 4) = Kabe2Data(Index1, 5)
                            ZenLineCount = ZenLineCount + 1
                        Else
                            For Index2 = 0 To ZenLineCount - 1
                                If ZenLineData(Index2, 1) = Kabe2Data(Index1, 1) And ZenLineData(Index2, 2) = Kabe2Data(Index1, 2) And ZenLineData(Index2, 3) = Kabe2Data(Index1, 4) And ZenLineData(Index2, 4) = Kabe2Data(Index1, 5) Then
                                    GoTo Skip3
                                End If
                            Next
                            ZenLineData(ZenLineCount, 0) = 9
                            ZenLineData(ZenLineCount, 1) = Kabe2Data(Index1, 1)
                            ZenLineData(ZenLineCount, 2) = Kabe2Data(Index1, 2)
                            ZenLineData(ZenLineCount, 3) = Kabe2Data(Index1, 4)
                            ZenLineData(ZenLineCount, 4) = Kabe2Data(Index1, 5)
                            ZenLineCount = ZenLineCount + 1
                            If ZenLineCount = 5000 Then GoTo Skip30
                        End If
                    End If
Skip3:
                Next
            End If
        End If
        If Kabe3Count <> 0 Then
            ' At most one member list is added per build. So kind 9 together with the current
            ' WorkSentakuSyile, 9 or 14, tells whether the rows came from Kabe2 or Kabe3.
            If WorkSentakuSyile = 14 Then
                For Index1 = 0 To Kabe3Count - 1
                    If Kabe3Data(Index1, 0) = Kaisu Then
                        If ZenLineCount = 0 Then
                            ' Kabe3 rows are written with kind 9, the same as Kabe2, so column 0
                            ' alone cannot tell the two apart.
                            ZenLineData(ZenLineCount, 0) = 9
                            ZenLineData(ZenLineCount, 1) = Kabe3Data(Index1, 1)
                            ZenLineData(ZenLineCount, 2) = Kabe3Data(Index1, 2)
                            ZenLineData(ZenLineCount, 3) = Kabe3Data(Index1, 4)
                            ZenLineData(ZenLineCount, 4) = Kabe3Data(Index1, 5)
                            ZenLineCount = ZenLineCount + 1
                        Else
                            For Index2 = 0 To ZenLineCount - 1
                                If ZenLineData(Index2, 1) = Kabe3Data(Index1, 1) And ZenLineData(Index2, 2) = Kabe3Data(Index1, 2) And ZenLineData(Index2, 3) = Kabe3Data(Index1, 4) And ZenLineData(Index2, 4) = Kabe3Data(Index1, 5) Then
                                    GoTo Skip4
                                End If
                            Next
                            ZenLineData(ZenLineCount, 0) = 9
                            ZenLineData(ZenLineCount, 1) = Kabe3Data(Index1, 1)
                            ZenLineData(ZenLineCount, 2) = Kabe3Data(Index1, 2)
                            ZenLineData(ZenLineCount, 3) = Kabe3Data(Index1, 4)
                            ZenLineData(ZenLineCount, 4) = Kabe3Data(Index1, 5)
                            ZenLineCount = ZenLineCount + 1
                            If ZenLineCount = 5000 Then GoTo Skip30
                        End If
                    End If
Skip4:
                Next
            End If
        End If
        If SeisinCount <> 0 Then
            ' For Seisin the kind written, 10, differs from the selector value 15. The same holds
            ' for Kabe3 (14 gives 9), OukaZai under 11 (gives 4) and Yuka2 (13 gives 0), so kind
            ' and selector cannot stand in for one another.
            If WorkSentakuSyile = 15 Then
                For Index1 = 0 To SeisinCount - 1
                    If SeisinData(Index1, 0) = Kaisu Then
                        If ZenLineCount = 0 Then
                            ' Seisin rows use kind 10, which the Sujikai block below also writes.
                            ZenLineData(ZenLineCount, 0) = 10
                            ZenLineData(ZenLineCount, 1) = SeisinData(Index1, 1)
                            ZenLineData(ZenLineCount, 2) = SeisinData(Index1, 2)
                            ZenLineData(ZenLineCount, 3) = SeisinData(Index1, 4)
                            ZenLineData(ZenLineCount, 4) = SeisinData(Index1, 5)
                            ZenLineCount = ZenLineCount + 1
                        Else
                            For Index2 = 0 To ZenLineCount - 1
                                If ZenLineData(Index2, 1) = SeisinData(Index1, 1) And ZenLineData(Index2, 2) = SeisinData(Index1, 2) And ZenLineData(Index2, 3) = SeisinData(Index1, 4) And ZenLineData(Index2, 4) = SeisinData(Index1, 5) Then
                                    GoTo Skip5
                                End If
                            Next
                            ZenLineData(ZenLineCount, 0) = 10
                            ZenLineData(ZenLineCount, 1) = SeisinData(Index1, 1)
                            ZenLineData(ZenLineCount, 2) = SeisinData(Index1, 2)
                            ZenLineData(ZenLineCount, 3) = SeisinData(Index1, 4)
                            ZenLineData(ZenLineCount, 4) = SeisinData(Index1, 5)
                            ZenLineCount = ZenLineCount + 1
                            If ZenLineCount = 5000 Then GoTo Skip30
                        End If
                    End If
Skip5:
                Next
            End If
        End If
        If SujikaiCount <> 0 Then
            If WorkSentakuSyile = 10 Then
                For Index1 = 0 To SujikaiCount - 1
                    If SujikaiData(Index1, 0) = Kaisu Then
                        If ZenLineCount = 0 Then
                            ZenLineData(ZenLineCount, 0) = 10
                            ZenLineData(ZenLineCount, 1) = SujikaiData(Index1, 1)
                            ZenLineData(ZenLineCount, 2) = SujikaiData(Index1, 2)
                            ZenLineData(ZenLineCount, 3) = SujikaiData(Index1, 4)
                            ZenLineData(ZenLineCount, 4) = SujikaiData(Index1, 5)
                            ZenLineCount = ZenLineCount + 1
                        Else
                            For Index2 = 0 To ZenLineCount - 1
                                If ZenLineData(Index2, 1) = SujikaiData(Index1, 1) And ZenLineData(Index2, 2) = SujikaiData(Index1, 2) And ZenLineData(Index2, 3) = SujikaiData(Index1, 4) And ZenLineData(Index2, 4) = SujikaiData(Index1, 5) Then
                                    GoTo Skip6
                                End If
                            Next
                            ZenLineData(ZenLineCount, 0) = 10
                            ZenLineData(ZenLineCount, 1) = SujikaiData(Index1, 1)
                            ZenLineData(ZenLineCount, 2) = SujikaiData(Index1, 2)
                            ZenLineData(ZenLineCount, 3) = SujikaiData(Index1, 4)
                            ZenLineData(ZenLineCount, 4) = SujikaiData(Index1, 5)
                            ZenLineCount = ZenLineCount + 1
                            If ZenLineCount = 5000 Then GoTo Skip30
                        End If
                    End If
Skip6:
                Next
            End If
        End If
        If OukaZaiCount <> 0 Then
            ' This list is added for either of two WorkSentakuSyile values, 4 and 11, and is
            ' always written as kind 4.
            If WorkSentakuSyile = 4 Or WorkSentakuSyile = 11 Then
                ' Or evaluates both comparisons. Because 4 and 11 produce the same rows with the
                ' same kind, ZenLineData alone does not show which of the two selectors was set.
                For Index1 = 0 To OukaZaiCount - 1
                    If OukaZaiData(Index1, 0) = Kaisu Then
                        If ZenLineCount = 0 Then
                            ZenLineData(ZenLineCount, 0) = 4
                            ZenLineData(ZenLineCount, 1) = OukaZaiData(Index1, 1)
                            ZenLineData(ZenLineCount, 2) = OukaZaiData(Index1, 2)
                            ZenLineData(ZenLineCount, 3) = OukaZaiData(Index1, 4)
                            ZenLineData(ZenLineCount, 4) = OukaZaiData(Index1, 5)
                            ZenLineCount = ZenLineCount + 1
                        Else
                            For Index2 = 0 To ZenLineCount - 1
                                If ZenLineData(Index2, 1) = OukaZaiData(Index1, 1) And ZenLineData(Index2, 2) = OukaZaiData(Index1, 2) And ZenLineData(Index2, 3) = OukaZaiData(Index1, 4) And ZenLineData(Index2, 4) = OukaZaiData(Index1, 5) Then
                                    GoTo Skip7
                                End If
                            Next
                            ZenLineData(ZenLineCount, 0) = 4
                            ZenLineData(ZenLineCount, 1) = OukaZaiData(Index1, 1)
                            ZenLineData(ZenLineCount, 2) = OukaZaiData(Index1, 2)
                            ZenLineData(ZenLineCount, 3) = OukaZaiData(Index1, 4)
                            ZenLineData(ZenLineCount, 4) = OukaZaiData(Index1, 5)
                            ZenLineCount = ZenLineCount + 1
                            If ZenLineCount = 5000 Then GoTo Skip30
                        End If
                    End If
Skip7:
                Next
            End If
        End If
        ' Each floor panel is stored as two corners, (a,b) in columns 1 and 2 and (c,d) in columns
        ' 4 and 5, and is drawn as four edges. With corners (0,0) and (910,1820) the edges are
        ' (0,0)-(910,0), (0,1820)-(910,1820), (0,0)-(0,1820) and (910,0)-(910,1820).
        If YukaCount <> 0 Then
            ' Selector 0 reads Yuka. Kind 0 rows look the same in column 0 as cleared rows, so
            ' only ZenLineCount, never a zero in column 0, marks where the data ends.
            If WorkSentakuSyile = 0 Then
                For Index1 = 0 To YukaCount - 1
                    ' Source column 3 is ignored here too, so a panel is built from its two
                    ' corners only.
                    If YukaData(Index1, 0) = Kaisu Then
                        ' The first panel writes all four edges with no duplicate check and no
                        ' limit check, which leaves the count at 4.
                        If ZenLineCount = 0 Then
                            ' Since nothing is checked here, a panel whose corners share a first
                            ' coordinate, such as (0,0) and (0,1820), stores (0,0)-(0,1820) twice,
                            ' as its third and fourth edge. The checked branch below would keep
                            ' only one of them.
                            ZenLineData(ZenLineCount, 0) = 0
                            ZenLineData(ZenLineCount, 1) = YukaData(Index1, 1)
                            ZenLineData(ZenLineCount, 2) = YukaData(Index1, 2)
                            ZenLineData(ZenLineCount, 3) = YukaData(Index1, 4)
                            ' Column 4 takes source column 2 again, so both ends of this first
                            ' edge share the second coordinate of the first corner.
                            ZenLineData(ZenLineCount, 4) = YukaData(Index1, 2)
                            ZenLineCount = ZenLineCount + 1
                            ZenLineData(ZenLineCount, 0) = 0
                            ZenLineData(ZenLineCount, 1) = YukaData(Index1, 1)
                            ZenLineData(ZenLineCount, 2) = YukaData(Index1, 5)
                            ZenLineData(ZenLineCount, 3) = YukaData(Index1, 4)
                            ZenLineData(ZenLineCount, 4) = YukaData(Index1, 5)
                            ZenLineCount = ZenLineCount + 1
                            ZenLineData(ZenLineCount, 0) = 0
                            ZenLineData(ZenLineCount, 1) = YukaData(Index1, 1)
                            ZenLineData(ZenLineCount, 2) = YukaData(Index1, 2)
                            ZenLineData(ZenLineCount, 3) = YukaData(Index1, 1)
                            ZenLineData(ZenLineCount, 4) = YukaData(Index1, 5)
                            ZenLineCount = ZenLineCount + 1
                            ZenLineData(ZenLineCount, 0) = 0
                            ZenLineData(ZenLineCount, 1) = YukaData(Index1, 4)
                            ZenLineData(ZenLineCount, 2) = YukaData(Index1, 2)
                            ZenLineData(ZenLineCount, 3) = YukaData(Index1, 4)
                            ZenLineData(ZenLineCount, 4) = YukaData(Index1, 5)
                            ' After this the count is 4, and the next panel uses the checked
                            ' branch. This branch runs only for the first row of a whole build, so
                            ' once any guide is added, even the first panel is checked edge by
                            ' edge.
                            ZenLineCount = ZenLineCount + 1
                        Else
                            ' Each edge is checked on its own. A duplicate jumps only to the next
                            ' edge's check, so one panel can add anywhere from zero to four rows.
                            For Index2 = 0 To ZenLineCount - 1
                                ' Edges always run from the column 1/2 end toward the column 4/5
                                ' end. Panels that touch therefore produce identical shared edges
                                ' and keep only one. For example, (0,0)-(910,1820) next to
                                ' (910,0)-(1820,1820) both give (910,0)-(910,1820).
                                If ZenLineData(Index2, 1) = YukaData(Index1, 1) And ZenLineData(Index2, 2) = YukaData(Index1, 2) And ZenLineData(Index2, 3) = YukaData(Index1, 4) And ZenLineData(Index2, 4) = YukaData(Index1, 2) Then
                                    ' Take a panel stacked on (0,0)-(910,1820) and stored as
                                    ' (0,1820)-(910,3640). Its first edge, (0,1820)-(910,1820), is
                                    ' the same as the lower panel's second edge, so it jumps past
                                    ' this write.
                                    GoTo Skip8
                                End If
                            Next
                            ZenLineData(ZenLineCount, 0) = 0
                            ZenLineData(ZenLineCount, 1) = YukaData(Index1, 1)
                            ZenLineData(ZenLineCount, 2) = YukaData(Index1, 2)
                            ZenLineData(ZenLineCount, 3) = YukaData(Index1, 4)
                            ZenLineData(ZenLineCount, 4) = YukaData(Index1, 2)
                            ZenLineCount = ZenLineCount + 1
                            ' Stopping after this edge leaves the current panel only partly drawn,
                            ' since its later edges are not added.
                            If ZenLineCount = 5000 Then GoTo Skip30
' Skip8 is reached both after a write and after a duplicate, so the second edge is always checked.
' Its scan includes the edge just written for this same panel.
Skip8:
                            For Index2 = 0 To ZenLineCount - 1
                                ' When the two corners share a second coordinate, such as (0,0)
                                ' and (910,0), this edge equals the panel's own first edge,
                                ' (0,0)-(910,0), so only one row is kept.
                                If ZenLineData(Index2, 1) = YukaData(Index1, 1) And ZenLineData(Index2, 2) = YukaData(Index1, 5) And ZenLineData(Index2, 3) = YukaData(Index1, 4) And ZenLineData(Index2, 4) = YukaData(Index1, 5) Then
                                    GoTo Skip9
                                End If
                            Next
                            ZenLineData(ZenLineCount, 0) = 0
                            ZenLineData(ZenLineCount, 1) = YukaData(Index1, 1)
                            ZenLineData(ZenLineCount, 2) = YukaData(Index1, 5)
                            ZenLineData(ZenLineCount, 3) = YukaData(Index1, 4)
                            ZenLineData(ZenLineCount, 4) = YukaData(Index1, 5)
                            ZenLineCount = ZenLineCount + 1
                            If ZenLineCount = 5000 Then GoTo Skip30
Skip9:
                            For Index2 = 0 To ZenLineCount - 1
                                If ZenLineData(Index2, 1) = YukaData(Index1, 1) And ZenLineData(Index2, 2) = YukaData(Index1, 2) And ZenLineData(Index2, 3) = YukaData(Index1, 1) And ZenLineData(Index2, 4) = YukaData(Index1, 5) Then
                                    GoTo Skip10
                                End If
                            Next
                            ' The third edge keeps the first corner's first coordinate at both
                            ' ends and runs from the first corner's second coordinate to the
                            ' second corner's.
                            ZenLineData(ZenLineCount, 0) = 0
                            ZenLineData(ZenLineCount, 1) = YukaData(Index1, 1)
                            ZenLineData(ZenLineCount, 2) = YukaData(Index1, 2)
                            ZenLineData(ZenLineCount, 3) = YukaData(Index1, 1)
                            ZenLineData(ZenLineCount, 4) = YukaData(Index1, 5)
                            ZenLineCount = ZenLineCount + 1
                            If ZenLineCount = 5000 Then GoTo Skip30
' Skip10 is reached whether or not the third edge was written, so the fourth edge is always
' checked.
Skip10:
                            For Index2 = 0 To ZenLineCount - 1
                                ' Corner order matters here. A right-hand neighbour stored as
                                ' (1820,1820)-(910,0) gives a fourth edge of (910,1820)-(910,0),
                                ' which does not match the left panel's (910,0)-(910,1820), so
                                ' both rows are kept.
                                If ZenLineData(Index2, 1) = YukaData(Index1, 4) And ZenLineData(Index2, 2) = YukaData(Index1, 2) And ZenLineData(Index2, 3) = YukaData(Index1, 4) And ZenLineData(Index2, 4) = YukaData(Index1, 5) Then
                                    ' A duplicate fourth edge jumps straight to the next panel.
                                    GoTo Skip20
                                End If
                            Next
                            ' The fourth edge mirrors the third at the second corner's first
                            ' coordinate. It is the edge that a right-hand neighbour, stored in
                            ' the same corner order, shares as its third edge.
                            ZenLineData(ZenLineCount, 0) = 0
                            ZenLineData(ZenLineCount, 1) = YukaData(Index1, 4)
                            ZenLineData(ZenLineCount, 2) = YukaData(Index1, 2)
                            ZenLineData(ZenLineCount, 3) = YukaData(Index1, 4)
                            ZenLineData(ZenLineCount, 4) = YukaData(Index1, 5)
                            ZenLineCount = ZenLineCount + 1
                            ' This test follows the last edge of the panel, so a stop here never
                            ' splits a panel.
                            If ZenLineCount = 5000 Then GoTo Skip30
                        End If
                    End If
' Every Yuka pass ends here, whether the row was on another floor, fully written, or cut short by
' a duplicate fourth edge.
Skip20:
                Next
            End If
        End If
        ' Same four-edge layout and checks as the floor block above, written with kind 0.
        If Yuka2Count <> 0 Then
            ' Selector 13 reads Yuka2. Its rows get the same kind 0 as Yuka rows, so the two lists
            ' look alike in ZenLineData, and only WorkSentakuSyile tells them apart.
            If WorkSentakuSyile = 13 Then
                For Index1 = 0 To Yuka2Count - 1
                    If Yuka2Data(Index1, 0) = Kaisu Then
                        ' This is the same unchecked four-edge write as for the first Yuka panel,
                        ' with the same effect on panels whose corners share a coordinate.
                        If ZenLineCount = 0 Then
                            ZenLineData(ZenLineCount, 0) = 0
                            ZenLineData(ZenLineCount, 1) = Yuka2Data(Index1, 1)
                            ZenLineData(ZenLineCount, 2) = Yuka2Data(Index1, 2)
                            ZenLineData(ZenLineCount, 3) = Yuka2Data(Index1, 4)
                            ZenLineData(ZenLineCount, 4) = Yuka2Data(Index1, 2)
                            ZenLineCount = ZenLineCount + 1
                            ZenLineData(ZenLineCount, 0) = 0
                            ZenLineData(ZenLineCount, 1) = Yuka2Data(Index1, 1)
                            ZenLineData(ZenLineCount, 2) = Yuka2Data(Index1, 5)
                            ZenLineData(ZenLineCount, 3) = Yuka2Data(Index1, 4)
                            ZenLineData(ZenLineCount, 4) = Yuka2Data(Index1, 5)
                            ZenLineCount = ZenLineCount + 1
                            ZenLineData(ZenLineCount, 0) = 0
                            ZenLineData(ZenLineCount, 1) = Yuka2Data(Index1, 1)
                            ZenLineData(ZenLineCount, 2) = Yuka2Data(Index1, 2)
                            ZenLineData(ZenLineCount, 3) = Yuka2Data(Index1, 1)
                            ZenLineData(ZenLineCount, 4) = Yuka2Data(Index1, 5)
                            ZenLineCount = ZenLineCount + 1
                            ZenLineData(ZenLineCount, 0) = 0
                            ZenLineData(ZenLineCount, 1) = Yuka2Data(Index1, 4)
                            ZenLineData(ZenLineCount, 2) = Yuka2Data(Index1, 2)
                            ZenLineData(ZenLineCount, 3) = Yuka2Data(Index1, 4)
                            ZenLineData(ZenLineCount, 4) = Yuka2Data(Index1, 5)
                            ZenLineCount = ZenLineCount + 1
                        Else
                            For Index2 = 0 To ZenLineCount - 1
                                If ZenLineData(Index2, 1) = Yuka2Data(Index1, 1) And ZenLineData(Index2, 2) = Yuka2Data(Index1, 2) And ZenLineData(Index2, 3) = Yuka2Data(Index1, 4) And ZenLineData(Index2, 4) = Yuka2Data(Index1, 2) Then
                                    GoTo Skip11
                                End If
                            Next
                            ZenLineData(ZenLineCount, 0) = 0
                            ZenLineData(ZenLineCount, 1) = Yuka2Data(Index1, 1)
                            ZenLineData(ZenLineCount, 2) = Yuka2Data(Index1, 2)
                            ZenLineData(ZenLineCount, 3) = Yuka2Data(Index1, 4)
                            ZenLineData(ZenLineCount, 4) = Yuka2Data(Index1, 2)
                            ZenLineCount = ZenLineCount + 1
                            ' Leaving the Sub here has the same effect as jumping to Skip30,
                            ' because nothing follows that label.
                            If ZenLineCount = 5000 Then Exit Sub
' Skip11 to Skip13 chain the edge checks the same way Skip8 to Skip10 do, each reached after
' either a write or a duplicate.
Skip11:
                            For Index2 = 0 To ZenLineCount - 1
                                If ZenLineData(Index2, 1) = Yuka2Data(Index1, 1) And ZenLineData(Index2, 2) = Yuka2Data(Index1, 5) And ZenLineData(Index2, 3) = Yuka2Data(Index1, 4) And ZenLineData(Index2, 4) = Yuka2Data(Index1, 5) Then
                                    GoTo Skip12
                                End If
                            Next
                            ZenLineData(ZenLineCount, 0) = 0
                            ZenLineData(ZenLineCount, 1) = Yuka2Data(Index1, 1)
                            ZenLineData(ZenLineCount, 2) = Yuka2Data(Index1, 5)
                            ZenLineData(ZenLineCount, 3) = Yuka2Data(Index1, 4)
                            ZenLineData(ZenLineCount, 4) = Yuka2Data(Index1, 5)
                            ZenLineCount = ZenLineCount + 1
                            If ZenLineCount = 5000 Then Exit Sub
Skip12:
                            For Index2 = 0 To ZenLineCount - 1
                                If ZenLineData(Index2, 1) = Yuka2Data(Index1, 1) And ZenLineData(Index2, 2) = Yuka2Data(Index1, 2) And ZenLineData(Index2, 3) = Yuka2Data(Index1, 1) And ZenLineData(Index2, 4) = Yuka2Data(Index1, 5) Then
                                    GoTo Skip13
                                End If
                            Next
                            ZenLineData(ZenLineCount, 0) = 0
                            ZenLineData(ZenLineCount, 1) = Yuka2Data(Index1, 1)
                            ZenLineData(ZenLineCount, 2) = Yuka2Data(Index1, 2)
                            ZenLineData(ZenLineCount, 3) = Yuka2Data(Index1, 1)
                            ZenLineData(ZenLineCount, 4) = Yuka2Data(Index1, 5)
                            ZenLineCount = ZenLineCount + 1
                            If ZenLineCount = 5000 Then Exit Sub
Skip13:
                            For Index2 = 0 To ZenLineCount - 1
                                If ZenLineData(Index2, 1) = Yuka2Data(Index1, 4) And ZenLineData(Index2, 2) = Yuka2Data(Index1, 2) And ZenLineData(Index2, 3) = Yuka2Data(Index1, 4) And ZenLineData(Index2, 4) = Yuka2Data(Index1, 5) Then
                                    GoTo Skip14
                                End If
                            Next
                            ZenLineData(ZenLineCount, 0) = 0
                            ZenLineData(ZenLineCount, 1) = Yuka2Data(Index1, 4)
                            ZenLineData(ZenLineCount, 2) = Yuka2Data(Index1, 2)
                            ZenLineData(ZenLineCount, 3) = Yuka2Data(Index1, 4)
                            ZenLineData(ZenLineCount, 4) = Yuka2Data(Index1, 5)
                            ZenLineCount = ZenLineCount + 1
                            If ZenLineCount = 5000 Then Exit Sub
                        End If
                    End If
' Skip14 ends each Yuka2 pass, reached by the fourth-edge jump or by falling out of the If blocks.
Skip14:
                Next
            End If
        End If
' Every path that hits the 5000-row limit ends here with ZenLineCount equal to 5000.
Skip30:
    End Sub
End Class
