Option Strict Off
Option Explicit On
Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds the wallstat CSV from the form's member tables. SujikaiData, HashiraData,
    ''' OukaZaiData, Kabe1Data to Kabe3Data, SeisinData, YukaData and Yuka2Data are each filtered by
    ''' storey, converted from millimetres to metres and packed into a local fixed-size array with
    ''' its own row counter. Only after every array is filled does the Try block open the file. It
    ''' then writes [weight], [frame], [wall], [wall2], [wall3], [brace] and [damper] in that order,
    ''' and each header carries the count of the rows that follow it. The PTypeChk guards between
    ''' stages can end the sub before the file is opened.
    ''' </summary>
    Private Sub WallStatデータSave()
        '
        '    ＊ Wallstatデータの変換（出力）

        Dim KaidateCnt As Integer = 0
        ' Capacities are fixed. SujikaiLst holds 1401 frame rows of 14 columns, SujikaiLst1 and
        ' SujikaiLst1a hold 1101 rows each, SujikaiLst2 and FoundationLst 601, DamperLst 101 and
        ' ChkLst 301. Writing past a bound raises IndexOutOfRangeException before the Try below,
        ' so no file is produced.
        Dim SujikaiLst(1400, 13) As Object
        ' SujikaiLst1 receives rows from Kabe1Data and then YukaData. SujikaiLst1a receives rows
        ' from Kabe2Data and then Yuka2Data. SujikaiLst2 takes only Kabe3Data. Columns 7 and 8 are
        ' filled only for floor rows flagged in column 17.
        Dim SujikaiLst1(1100, 8) As Object
        ' Uses the same nine-column layout as SujikaiLst1 and is filled by the same rules. Its
        ' rows are written under [wall2].
        Dim SujikaiLst1a(1100, 8) As Object
        ' Each row uses only columns 0 to 6, the same seven-field layout as a plain wall row in
        ' SujikaiLst1.
        Dim SujikaiLst2(600, 8) As Object

        ' Each brace row has seven fields: start x, y and z, end x, y and z, and a text field from
        ' the record. A type-3 record takes two rows, so the 601 rows can hold fewer than 601
        ' records.
        Dim FoundationLst(600, 6) As Object
        ' Damper rows from SeisinData, in the same seven-field layout as FoundationLst.
        Dim DamperLst(100, 6) As Object

        ' These are the row counts of SujikaiLst1, SujikaiLst1a and SujikaiLst2. They become the
        ' counts in the [wall], [wall2] and [wall3] headers.
        Dim SujikaiLst1Chk As Integer = 0
        ' Each counter is also the index of the next free row in its array. It is read when a row
        ' is written and bumped only after that row is complete.
        Dim SujikaiLst1aChk As Integer = 0
        Dim SujikaiLst2Chk As Integer = 0

        ' Next free row of FoundationLst, and the count written after [brace].
        Dim FoundationLstCnt As Integer = 0
        ' Next free row of DamperLst, and the count written after [damper].
        Dim DamperLstCnt As Integer = 0
        ' Every gathering loop uses this as its source-record index, and every output loop uses it
        ' as its row index. Each For resets it, so no loop relies on the value a previous loop
        ' left behind.
        Dim SujikaiLstCnt As Integer = 0
        ' Outer row index for the duplicate check over ChkLst and for copying kept ChkLst rows
        ' into SujikaiLst. Each use sets it in a For before reading it.
        Dim SujikaiLstCnt1 As Integer
        ' This counts rows of SujikaiLst, not SujikaiLst1, and it is the count written after
        ' [frame].
        Dim SujikaiLst1Cnt As Integer = 0
        ' Holds horizontal members at the cut lines of split walls from Kabe1Data, Kabe2Data and
        ' Kabe3Data. Its 14 columns follow the SujikaiLst layout, so a kept row can be copied
        ' across column by column.
        Dim ChkLst(300, 13) As Object
        ' Next free row of ChkLst. The duplicate check clears rows in place and never lowers this
        ' count, so cleared rows stay inside the range that the copy loop scans.
        Dim ChkLstCnt As Integer = 0
        ' Column index for the clear and copy loops over the 14 frame columns and for the per-row
        ' output loops.
        Dim ColCnt As Integer = 0
        ' Path that the StreamWriter opens. It ends up as either a file under the Templates folder
        ' or the final target CurDir1.
        Dim FileName As String
        ' CurDir1 is the final target path and CurDir2 is the Templates folder. Both are set just
        ' before the file is written.
        Dim CurDir1 As String
        Dim CurDir2 As String
        ' Columns 17 and 18 of the current OukaZaiData, YukaData or Yuka2Data record. They are
        ' reloaded for every matched record, so a value never carries over from one record to the
        ' next.
        Dim OukaZaiYukaFlag1 As String = ""
        Dim OukaZaiYukaFlag2 As String = ""
        ' Although the names say load, these hold cumulative storey heights in metres. With first,
        ' second and third storey heights of 2900, 2800 and 2700 mm they become 2.9, 5.7 and 8.4.
        ' An empty or non-numeric text box counts as 0 through Val.
        Dim 床荷重 As Single
        Dim 屋根荷重 As Single
        ' 天井荷重 is read only by the storey-4 floor blocks, and only when Kaidate is 2. 屋根荷重 feeds
        ' storey-3 floor offsets and the storey-4 blocks.
        Dim 天井荷重 As Single

        床荷重 = 0
        屋根荷重 = 0
        天井荷重 = 0

        床荷重 = Val(Text１階高.Text) / 1000
        屋根荷重 = (Val(Text１階高.Text) + Val(Text２階高.Text)) / 1000
        天井荷重 = (Val(Text１階高.Text) + Val(Text２階高.Text) + Val(Text３階高.Text)) / 1000

        '＊ データ出力用 配列のクリア

        If PTypeChk <> 1 Then Pswkakunin1()
        ' The export continues only while PTypeChk is 10 after this pair. Any other value ends the
        ' sub and no file is written. A value of 1 skips the call and then exits here, because it
        ' is not 10. The same pair of checks recurs between the stages below.
        If PTypeChk <> 10 Then Exit Sub

        ' In each pair the first guard calls Pswkakunin1 and the second calls Pswkakunin. Each
        ' call has its own test right after it, so the sub can stop after either one.
        If PTypeChk <> 1 Then Pswkakunin()
        If PTypeChk <> 10 Then Exit Sub

        ' Brace records from SujikaiData go into FoundationLst and are written under [brace].
        If SujikaiCount <> 0 Then

            ' Each gathering block restarts the shared storey counter at 1 before its own loop, so
            ' one block's value never leaks into the next.
            KaidateCnt = 1
            ' The Until test ends the loop after storey 3 when no early exit applies. The Exit Do
            ' branches below end it sooner.
            Do
                ' Each storey pass rescans all SujikaiCount records and keeps those whose column 0
                ' equals the pass number. Rows are therefore grouped by storey, and records keep
                ' their input order within each storey.
                For SujikaiLstCnt = 0 To SujikaiCount - 1
                    ' Column 8 of SujikaiData sets the brace shape. Type 1 keeps the start and end
                    ' heights, type 2 swaps them, and type 3 writes both diagonals as two rows.
                    ' Other values add nothing.
                    If SujikaiData(SujikaiLstCnt, 0) = KaidateCnt And SujikaiData(SujikaiLstCnt, 8) = 1 Then
                        ' Plan coordinates go from millimetres to metres and are then shifted by
                        ' the reference point, so KijuntenData(1) and (2) must already be in
                        ' metres. With X = 3640 and KijuntenData(1) = 0.91, the written X is 2.73.
                        ' Heights are only converted, never shifted.
                        FoundationLst(FoundationLstCnt, 0) = (Val(SujikaiData(SujikaiLstCnt, 1)) / 1000) - Val(KijuntenData(1))
                        ' Column 2 is the y coordinate and is shifted by KijuntenData(2), just as
                        ' x is shifted by KijuntenData(1).
                        FoundationLst(FoundationLstCnt, 1) = (Val(SujikaiData(SujikaiLstCnt, 2)) / 1000) - Val(KijuntenData(2))
                        FoundationLst(FoundationLstCnt, 2) = (Val(SujikaiData(SujikaiLstCnt, 3)) / 1000)
                        FoundationLst(FoundationLstCnt, 3) = (Val(SujikaiData(SujikaiLstCnt, 4)) / 1000) - Val(KijuntenData(1))
                        FoundationLst(FoundationLstCnt, 4) = (Val(SujikaiData(SujikaiLstCnt, 5)) / 1000) - Val(KijuntenData(2))
                        FoundationLst(FoundationLstCnt, 5) = (Val(SujikaiData(SujikaiLstCnt, 6)) / 1000)
                        ' Only the text before the first space of column 7 is kept, so "ab cd"
                        ' gives "ab". A value with no space makes InStr return 0. Left then gets
                        ' length -1 and throws ArgumentException, and nothing in this sub catches
                        ' it.
                        FoundationLst(FoundationLstCnt, 6) = Microsoft.VisualBasic.Left(SujikaiData(SujikaiLstCnt, 7), InStr(SujikaiData(SujikaiLstCnt, 7), " ") - 1)
                        ' A type-1 record adds exactly one row.
                        FoundationLstCnt = FoundationLstCnt + 1
                    ElseIf SujikaiData(SujikaiLstCnt, 0) = KaidateCnt And SujikaiData(SujikaiLstCnt, 8) = 2 Then
                        ' Type 2 keeps the plan points but takes the start height from column 6
                        ' and the end height from column 3. With column 3 = 0 and column 6 = 2900,
                        ' the row runs from 2.9 m down to 0.
                        FoundationLst(FoundationLstCnt, 0) = (Val(SujikaiData(SujikaiLstCnt, 1)) / 1000) - Val(KijuntenData(1))
                        FoundationLst(FoundationLstCnt, 1) = (Val(SujikaiData(SujikaiLstCnt, 2)) / 1000) - Val(KijuntenData(2))
                        FoundationLst(FoundationLstCnt, 2) = (Val(SujikaiData(SujikaiLstCnt, 6)) / 1000)
                        FoundationLst(FoundationLstCnt, 3) = (Val(SujikaiData(SujikaiLstCnt, 4)) / 1000) - Val(KijuntenData(1))
                        FoundationLst(FoundationLstCnt, 4) = (Val(SujikaiData(SujikaiLstCnt, 5)) / 1000) - Val(KijuntenData(2))
                        FoundationLst(FoundationLstCnt, 5) = (Val(SujikaiData(SujikaiLstCnt, 3)) / 1000)
                        FoundationLst(FoundationLstCnt, 6) = Microsoft.VisualBasic.Left(SujikaiData(SujikaiLstCnt, 7), InStr(SujikaiData(SujikaiLstCnt, 7), " ") - 1)
                        FoundationLstCnt = FoundationLstCnt + 1
                    ElseIf SujikaiData(SujikaiLstCnt, 0) = KaidateCnt And SujikaiData(SujikaiLstCnt, 8) = 3 Then
                        ' The first row of a type-3 record is identical to a type-1 row.
                        FoundationLst(FoundationLstCnt, 0) = (Val(SujikaiData(SujikaiLstCnt, 1)) / 1000) - Val(KijuntenData(1))
                        FoundationLst(FoundationLstCnt, 1) = (Val(SujikaiData(SujikaiLstCnt, 2)) / 1000) - Val(KijuntenData(2))
                        FoundationLst(FoundationLstCnt, 2) = (Val(SujikaiData(SujikaiLstCnt, 3)) / 1000)
                        FoundationLst(FoundationLstCnt, 3) = (Val(SujikaiData(SujikaiLstCnt, 4)) / 1000) - Val(KijuntenData(1))
                        FoundationLst(FoundationLstCnt, 4) = (Val(SujikaiData(SujikaiLstCnt, 5)) / 1000) - Val(KijuntenData(2))
                        FoundationLst(FoundationLstCnt, 5) = (Val(SujikaiData(SujikaiLstCnt, 6)) / 1000)
                        FoundationLst(FoundationLstCnt, 6) = Microsoft.VisualBasic.Left(SujikaiData(SujikaiLstCnt, 7), InStr(SujikaiData(SujikaiLstCnt, 7), " ") - 1)
                        FoundationLstCnt = FoundationLstCnt + 1
                        ' The second row repeats the plan points with the heights swapped, as in
                        ' type 2. Because two rows are written, FoundationLstCnt grows by 2 for
                        ' this one record.
                        FoundationLst(FoundationLstCnt, 0) = (Val(SujikaiData(SujikaiLstCnt, 1)) / 1000) - Val(KijuntenData(1))
                        FoundationLst(FoundationLstCnt, 1) = (Val(SujikaiData(SujikaiLstCnt, 2)) / 1000) - Val(KijuntenData(2))
                        FoundationLst(FoundationLstCnt, 2) = (Val(SujikaiData(SujikaiLstCnt, 6)) / 1000)
                        FoundationLst(FoundationLstCnt, 3) = (Val(SujikaiData(SujikaiLstCnt, 4)) / 1000) - Val(KijuntenData(1))
                        FoundationLst(FoundationLstCnt, 4) = (Val(SujikaiData(SujikaiLstCnt, 5)) / 1000) - Val(KijuntenData(2))
                        FoundationLst(FoundationLstCnt, 5) = (Val(SujikaiData(SujikaiLstCnt, 3)) / 1000)
                        FoundationLst(FoundationLstCnt, 6) = Microsoft.VisualBasic.Left(SujikaiData(SujikaiLstCnt, 7), InStr(SujikaiData(SujikaiLstCnt, 7), " ") - 1)
                        FoundationLstCnt = FoundationLstCnt + 1
                    End If
                Next

                ' The storey loop visits storey 1, then 2, then 3, and stops at the top storey.
                ' Kaidate 0 stops after storey 1, Kaidate 1 after storey 2, and any other value
                ' runs through storey 3. Records for storeys above the top one are skipped, and
                ' storey 4 is never visited here. Every grouped block below uses the same exit
                ' rule, so rows in each list stay ordered by storey.
                If KaidateCnt = 1 And Kaidate = 0 Then
                    Exit Do
                ElseIf KaidateCnt = 2 And Kaidate = 1 Then
                    Exit Do
                Else
                    ' With Kaidate 2 or higher, the counter reaches 4 after storey 3 and the Until
                    ' test ends the loop.
                    KaidateCnt = KaidateCnt + 1
                End If
            Loop Until KaidateCnt > 3
        End If

        If PTypeChk <> 1 Then Pswkakunin1()
        If PTypeChk <> 10 Then Exit Sub

        If PTypeChk <> 1 Then Pswkakunin()
        If PTypeChk <> 10 Then Exit Sub
        ' Column records are gathered first, so column rows always start the [frame] list at row
        ' 0.
        If HashiraCount <> 0 Then

            KaidateCnt = 1
            Do

                ' HashiraData is scanned in full once per storey pass, as the brace table was.
                For SujikaiLstCnt = 0 To HashiraCount - 1
                    If HashiraData(SujikaiLstCnt, 0) = KaidateCnt Then
                        ' Frame rows start with a kind code. Columns use 2, while OukaZaiData rows
                        ' and the wall-edge members added later use 1.
                        SujikaiLst(SujikaiLst1Cnt, 0) = 2
                        ' Columns 1 to 6 hold the start and end points in the same x, y, z order
                        ' and units as the brace rows, one position to the right because column 0
                        ' holds the kind code.
                        SujikaiLst(SujikaiLst1Cnt, 1) = (Val(HashiraData(SujikaiLstCnt, 1)) / 1000) - Val(KijuntenData(1))
                        SujikaiLst(SujikaiLst1Cnt, 2) = (Val(HashiraData(SujikaiLstCnt, 2)) / 1000) - Val(KijuntenData(2))
                        SujikaiLst(SujikaiLst1Cnt, 3) = (Val(HashiraData(SujikaiLstCnt, 3)) / 1000)
                        SujikaiLst(SujikaiLst1Cnt, 4) = (Val(HashiraData(SujikaiLstCnt, 4)) / 1000) - Val(KijuntenData(1))
                        SujikaiLst(SujikaiLst1Cnt, 5) = (Val(HashiraData(SujikaiLstCnt, 5)) / 1000) - Val(KijuntenData(2))
                        SujikaiLst(SujikaiLst1Cnt, 6) = (Val(HashiraData(SujikaiLstCnt, 6)) / 1000)
                        ' Columns 7 and 8 are copied unchanged, and columns 9 and 10 go from
                        ' millimetres to metres. Columns 11 to 13 keep only the text before the
                        ' first space, so they need a space just as column 7 does.
                        SujikaiLst(SujikaiLst1Cnt, 7) = HashiraData(SujikaiLstCnt, 7)
                        SujikaiLst(SujikaiLst1Cnt, 8) = HashiraData(SujikaiLstCnt, 8)
                        SujikaiLst(SujikaiLst1Cnt, 9) = (Val(HashiraData(SujikaiLstCnt, 9)) / 1000)
                        ' Column 10 is converted by itself and is never shifted by the reference
                        ' point.
                        SujikaiLst(SujikaiLst1Cnt, 10) = (Val(HashiraData(SujikaiLstCnt, 10)) / 1000)
                        SujikaiLst(SujikaiLst1Cnt, 11) = Microsoft.VisualBasic.Left(HashiraData(SujikaiLstCnt, 11), InStr(HashiraData(SujikaiLstCnt, 11), " ") - 1)
                        SujikaiLst(SujikaiLst1Cnt, 12) = Microsoft.VisualBasic.Left(HashiraData(SujikaiLstCnt, 12), InStr(HashiraData(SujikaiLstCnt, 12), " ") - 1)
                        SujikaiLst(SujikaiLst1Cnt, 13) = Microsoft.VisualBasic.Left(HashiraData(SujikaiLstCnt, 13), InStr(HashiraData(SujikaiLstCnt, 13), " ") - 1)
                        ' SujikaiLst1Cnt is shared by the column, OukaZaiData, storey-4 and
                        ' wall-edge blocks, so the order of those blocks decides the row order in
                        ' [frame].
                        SujikaiLst1Cnt = SujikaiLst1Cnt + 1
                    End If
                Next

                If KaidateCnt = 1 And Kaidate = 0 Then
                    Exit Do
                ElseIf KaidateCnt = 2 And Kaidate = 1 Then
                    Exit Do
                Else
                    KaidateCnt = KaidateCnt + 1
                End If

            Loop Until KaidateCnt > 3

        End If

        If PTypeChk <> 1 Then Pswkakunin1()
        If PTypeChk <> 10 Then Exit Sub

        If PTypeChk <> 1 Then Pswkakunin()
        If PTypeChk <> 10 Then Exit Sub

        ' OukaZaiData rows for storeys 1 to 3 become kind-1 frame rows placed after all column
        ' rows.
        If OukaZaiCount <> 0 Then

            KaidateCnt = 1
            Do
                ' Storey-4 OukaZaiData records match no pass here. The separate loop after this
                ' one handles them.
                For SujikaiLstCnt = 0 To OukaZaiCount - 1
                    If OukaZaiData(SujikaiLstCnt, 0) = KaidateCnt Then
                        SujikaiLst(SujikaiLst1Cnt, 0) = 1
                        SujikaiLst(SujikaiLst1Cnt, 1) = (Val(OukaZaiData(SujikaiLstCnt, 1)) / 1000) - Val(KijuntenData(1))
                        SujikaiLst(SujikaiLst1Cnt, 2) = (Val(OukaZaiData(SujikaiLstCnt, 2)) / 1000) - Val(KijuntenData(2))
                        SujikaiLst(SujikaiLst1Cnt, 3) = (Val(OukaZaiData(SujikaiLstCnt, 3)) / 1000)
                        SujikaiLst(SujikaiLst1Cnt, 4) = (Val(OukaZaiData(SujikaiLstCnt, 4)) / 1000) - Val(KijuntenData(1))
                        SujikaiLst(SujikaiLst1Cnt, 5) = (Val(OukaZaiData(SujikaiLstCnt, 5)) / 1000) - Val(KijuntenData(2))
                        SujikaiLst(SujikaiLst1Cnt, 6) = (Val(OukaZaiData(SujikaiLstCnt, 6)) / 1000)
                        ' Columns 7 to 13 are copied or converted exactly as for column rows, so
                        ' both kinds share one 14-column layout.
                        SujikaiLst(SujikaiLst1Cnt, 7) = OukaZaiData(SujikaiLstCnt, 7)
                        SujikaiLst(SujikaiLst1Cnt, 8) = OukaZaiData(SujikaiLstCnt, 8)
                        SujikaiLst(SujikaiLst1Cnt, 9) = (Val(OukaZaiData(SujikaiLstCnt, 9)) / 1000)
                        SujikaiLst(SujikaiLst1Cnt, 10) = (Val(OukaZaiData(SujikaiLstCnt, 10)) / 1000)
                        SujikaiLst(SujikaiLst1Cnt, 11) = Microsoft.VisualBasic.Left(OukaZaiData(SujikaiLstCnt, 11), InStr(OukaZaiData(SujikaiLstCnt, 11), " ") - 1)
                        SujikaiLst(SujikaiLst1Cnt, 12) = Microsoft.VisualBasic.Left(OukaZaiData(SujikaiLstCnt, 12), InStr(OukaZaiData(SujikaiLstCnt, 12), " ") - 1)
                        SujikaiLst(SujikaiLst1Cnt, 13) = Microsoft.VisualBasic.Left(OukaZaiData(SujikaiLstCnt, 13), InStr(OukaZaiData(SujikaiLstCnt, 13), " ") - 1)

                        ' The cells are assigned to String variables. With Option Strict Off, a
                        ' Boolean True cell becomes the text "True" and passes the test below.
                        OukaZaiYukaFlag1 = OukaZaiData(SujikaiLstCnt, 17)
                        OukaZaiYukaFlag2 = OukaZaiData(SujikaiLstCnt, 18)

                        ' When column 17 is "True", one end height is replaced, chosen by the
                        ' arrow in column 18. ← or ↓ replaces the end height, and → or ↑ the start
                        ' height. A storey-2 member gets 0 and a storey-3 member gets 床荷重.
                        ' Storey-1 members keep their heights. The match is exact text, so "true"
                        ' does not count.
                        If OukaZaiYukaFlag1 = "True" Then
                            ' For example, a flagged storey-2 member with arrow ← and a column-6
                            ' value of 2900 ends at height 0 instead of 2.9 m.
                            If OukaZaiYukaFlag2 = "←" Or OukaZaiYukaFlag2 = "↓" Then
                                If OukaZaiData(SujikaiLstCnt, 0) = 2 Then
                                    SujikaiLst(SujikaiLst1Cnt, 6) = 0
                                ElseIf OukaZaiData(SujikaiLstCnt, 0) = 3 Then
                                    ' With a first storey of 2900 mm, a flagged storey-3 member
                                    ' gets 2.9 m here instead of its own column-6 height.
                                    SujikaiLst(SujikaiLst1Cnt, 6) = 床荷重
                                End If
                            ElseIf OukaZaiYukaFlag2 = "→" Or OukaZaiYukaFlag2 = "↑" Then
                                ' The → and ↑ arrows change the start height in column 3 and leave
                                ' the end height as converted.
                                If OukaZaiData(SujikaiLstCnt, 0) = 2 Then
                                    SujikaiLst(SujikaiLst1Cnt, 3) = 0
                                ElseIf OukaZaiData(SujikaiLstCnt, 0) = 3 Then
                                    SujikaiLst(SujikaiLst1Cnt, 3) = 床荷重
                                End If
                            End If
                        End If

                        ' The row index moves on only after the height override, because the
                        ' override writes into the row at the current index.
                        SujikaiLst1Cnt = SujikaiLst1Cnt + 1
                    End If
                Next
                If KaidateCnt = 1 And Kaidate = 0 Then
                    Exit Do
                ElseIf KaidateCnt = 2 And Kaidate = 1 Then
                    Exit Do
                Else
                    KaidateCnt = KaidateCnt + 1
                End If
            Loop Until KaidateCnt > 3
        End If

        ' Only the Pswkakunin1 check runs before the storey-4 block.
        If PTypeChk <> 1 Then Pswkakunin1()
        If PTypeChk <> 10 Then Exit Sub

        ' Storey-4 rows are gathered once after the storey loop, whatever Kaidate is, so they
        ' always follow the storey rows in the frame list.
        If OukaZaiCount <> 0 Then
            For SujikaiLstCnt = 0 To OukaZaiCount - 1
                If OukaZaiData(SujikaiLstCnt, 0) = 4 Then
                    SujikaiLst(SujikaiLst1Cnt, 0) = 1
                    SujikaiLst(SujikaiLst1Cnt, 1) = (Val(OukaZaiData(SujikaiLstCnt, 1)) / 1000) - Val(KijuntenData(1))
                    SujikaiLst(SujikaiLst1Cnt, 2) = (Val(OukaZaiData(SujikaiLstCnt, 2)) / 1000) - Val(KijuntenData(2))
                    SujikaiLst(SujikaiLst1Cnt, 3) = (Val(OukaZaiData(SujikaiLstCnt, 3)) / 1000)
                    SujikaiLst(SujikaiLst1Cnt, 4) = (Val(OukaZaiData(SujikaiLstCnt, 4)) / 1000) - Val(KijuntenData(1))
                    SujikaiLst(SujikaiLst1Cnt, 5) = (Val(OukaZaiData(SujikaiLstCnt, 5)) / 1000) - Val(KijuntenData(2))
                    SujikaiLst(SujikaiLst1Cnt, 6) = (Val(OukaZaiData(SujikaiLstCnt, 6)) / 1000)
                    SujikaiLst(SujikaiLst1Cnt, 7) = OukaZaiData(SujikaiLstCnt, 7)
                    SujikaiLst(SujikaiLst1Cnt, 8) = OukaZaiData(SujikaiLstCnt, 8)
                    SujikaiLst(SujikaiLst1Cnt, 9) = (Val(OukaZaiData(SujikaiLstCnt, 9)) / 1000)
                    SujikaiLst(SujikaiLst1Cnt, 10) = (Val(OukaZaiData(SujikaiLstCnt, 10)) / 1000)
                    SujikaiLst(SujikaiLst1Cnt, 11) = Microsoft.VisualBasic.Left(OukaZaiData(SujikaiLstCnt, 11), InStr(OukaZaiData(SujikaiLstCnt, 11), " ") - 1)
                    SujikaiLst(SujikaiLst1Cnt, 12) = Microsoft.VisualBasic.Left(OukaZaiData(SujikaiLstCnt, 12), InStr(OukaZaiData(SujikaiLstCnt, 12), " ") - 1)
                    SujikaiLst(SujikaiLst1Cnt, 13) = Microsoft.VisualBasic.Left(OukaZaiData(SujikaiLstCnt, 13), InStr(OukaZaiData(SujikaiLstCnt, 13), " ") - 1)

                    ' The flags are reloaded here for each storey-4 record, so the values from the
                    ' storey loop above are not reused.
                    OukaZaiYukaFlag1 = OukaZaiData(SujikaiLstCnt, 17)
                    OukaZaiYukaFlag2 = OukaZaiData(SujikaiLstCnt, 18)

                    ' For storey-4 rows the replacement height follows the top storey: 0 when
                    ' Kaidate is 0, 床荷重 when it is 1, and 屋根荷重 when it is 2. Any other Kaidate
                    ' leaves the height as read.
                    If OukaZaiYukaFlag1 = "True" Then
                        If OukaZaiYukaFlag2 = "←" Or OukaZaiYukaFlag2 = "↓" Then
                            If Kaidate = 0 Then
                                ' For example, with Kaidate 1 and a first storey of 2900 mm, a
                                ' flagged ← member ends at 2.9 m.
                                SujikaiLst(SujikaiLst1Cnt, 6) = 0
                            ElseIf Kaidate = 1 Then
                                SujikaiLst(SujikaiLst1Cnt, 6) = 床荷重
                            ElseIf Kaidate = 2 Then
                                SujikaiLst(SujikaiLst1Cnt, 6) = 屋根荷重
                            End If
                        ElseIf OukaZaiYukaFlag2 = "→" Or OukaZaiYukaFlag2 = "↑" Then
                            If Kaidate = 0 Then
                                SujikaiLst(SujikaiLst1Cnt, 3) = 0
                            ElseIf Kaidate = 1 Then
                                SujikaiLst(SujikaiLst1Cnt, 3) = 床荷重
                            ElseIf Kaidate = 2 Then
                                SujikaiLst(SujikaiLst1Cnt, 3) = 屋根荷重
                            End If
                        End If
                    End If

                    SujikaiLst1Cnt = SujikaiLst1Cnt + 1
                End If
            Next
        End If

        If PTypeChk <> 1 Then Pswkakunin1()
        If PTypeChk <> 10 Then Exit Sub

        If PTypeChk <> 1 Then Pswkakunin()
        If PTypeChk <> 10 Then Exit Sub

        ' Kabe1Data is the first writer into SujikaiLst1, so its wall rows start at row 0 of
        ' [wall].
        If Kabe1Count <> 0 Then

            KaidateCnt = 1
            Do
                For SujikaiLstCnt = 0 To Kabe1Count - 1
                    ' Only records of the current storey pass are cut and written here. The same
                    ' storey filter is applied again to Kabe1Data when its cut-line members are
                    ' built later.
                    If Kabe1Data(SujikaiLstCnt, 0) = KaidateCnt Then
                        ' Column 14 sets how the wall is cut vertically. A value of 0 or 1 writes
                        ' it whole. A value of 2 raises its start height by column 9. Any other
                        ' value writes two pieces and leaves out the band of column 9 between
                        ' them.
                        If Kabe1Data(SujikaiLstCnt, 14) = 0 Or Kabe1Data(SujikaiLstCnt, 14) = 1 Then
                            ' A whole wall takes its start height from column 3 and its end height
                            ' from column 6. Columns 8 and 9 are not read.
                            SujikaiLst1(SujikaiLst1Chk, 0) = (Val(Kabe1Data(SujikaiLstCnt, 1)) / 1000) - Val(KijuntenData(1))
                            SujikaiLst1(SujikaiLst1Chk, 1) = (Val(Kabe1Data(SujikaiLstCnt, 2)) / 1000) - Val(KijuntenData(2))
                            SujikaiLst1(SujikaiLst1Chk, 2) = (Val(Kabe1Data(SujikaiLstCnt, 3)) / 1000)
                            SujikaiLst1(SujikaiLst1Chk, 3) = (Val(Kabe1Data(SujikaiLstCnt, 4)) / 1000) - Val(KijuntenData(1))
                            SujikaiLst1(SujikaiLst1Chk, 4) = (Val(Kabe1Data(SujikaiLstCnt, 5)) / 1000) - Val(KijuntenData(2))
                            SujikaiLst1(SujikaiLst1Chk, 5) = (Val(Kabe1Data(SujikaiLstCnt, 6)) / 1000)
                            SujikaiLst1(SujikaiLst1Chk, 6) = Microsoft.VisualBasic.Left(Kabe1Data(SujikaiLstCnt, 7), InStr(Kabe1Data(SujikaiLstCnt, 7), " ") - 1)
                            SujikaiLst1Chk = SujikaiLst1Chk + 1
                        ElseIf Kabe1Data(SujikaiLstCnt, 14) = 2 Then
                            SujikaiLst1(SujikaiLst1Chk, 0) = (Val(Kabe1Data(SujikaiLstCnt, 1)) / 1000) - Val(KijuntenData(1))
                            SujikaiLst1(SujikaiLst1Chk, 1) = (Val(Kabe1Data(SujikaiLstCnt, 2)) / 1000) - Val(KijuntenData(2))
                            ' With column 3 = 0, column 9 = 600 and column 6 = 2900, the wall runs
                            ' from 0.6 to 2.9 m.
                            SujikaiLst1(SujikaiLst1Chk, 2) = (Val(Kabe1Data(SujikaiLstCnt, 3)) + Val(Kabe1Data(SujikaiLstCnt, 9))) / 1000
                            SujikaiLst1(SujikaiLst1Chk, 3) = (Val(Kabe1Data(SujikaiLstCnt, 4)) / 1000) - Val(KijuntenData(1))
                            SujikaiLst1(SujikaiLst1Chk, 4) = (Val(Kabe1Data(SujikaiLstCnt, 5)) / 1000) - Val(KijuntenData(2))
                            SujikaiLst1(SujikaiLst1Chk, 5) = (Val(Kabe1Data(SujikaiLstCnt, 6)) / 1000)
                            SujikaiLst1(SujikaiLst1Chk, 6) = Microsoft.VisualBasic.Left(Kabe1Data(SujikaiLstCnt, 7), InStr(Kabe1Data(SujikaiLstCnt, 7), " ") - 1)
                            ' A type-2 wall still writes one row, so SujikaiLst1Chk grows by 1, as
                            ' it does for a whole wall.
                            SujikaiLst1Chk = SujikaiLst1Chk + 1
                        Else
                            ' The lower piece keeps the wall's start height from column 3.
                            SujikaiLst1(SujikaiLst1Chk, 0) = (Val(Kabe1Data(SujikaiLstCnt, 1)) / 1000) - Val(KijuntenData(1))
                            SujikaiLst1(SujikaiLst1Chk, 1) = (Val(Kabe1Data(SujikaiLstCnt, 2)) / 1000) - Val(KijuntenData(2))
                            SujikaiLst1(SujikaiLst1Chk, 2) = (Val(Kabe1Data(SujikaiLstCnt, 3)) / 1000)
                            SujikaiLst1(SujikaiLst1Chk, 3) = (Val(Kabe1Data(SujikaiLstCnt, 4)) / 1000) - Val(KijuntenData(1))
                            SujikaiLst1(SujikaiLst1Chk, 4) = (Val(Kabe1Data(SujikaiLstCnt, 5)) / 1000) - Val(KijuntenData(2))
                            ' The lower piece runs from column 3 up to column 3 + column 8. The
                            ' upper piece runs from column 3 + column 8 + column 9 up to column 6.
                            ' With 0, 900, 600 and 2900 the pieces span 0 to 0.9 m and 1.5 to 2.9
                            ' m, so the record adds two rows.
                            SujikaiLst1(SujikaiLst1Chk, 5) = (Val(Kabe1Data(SujikaiLstCnt, 3)) + Val(Kabe1Data(SujikaiLstCnt, 8))) / 1000
                            SujikaiLst1(SujikaiLst1Chk, 6) = Microsoft.VisualBasic.Left(Kabe1Data(SujikaiLstCnt, 7), InStr(Kabe1Data(SujikaiLstCnt, 7), " ") - 1)
                            ' The counter is bumped between the two pieces, so the upper piece
                            ' goes into the next row.
                            SujikaiLst1Chk = SujikaiLst1Chk + 1
                            SujikaiLst1(SujikaiLst1Chk, 0) = (Val(Kabe1Data(SujikaiLstCnt, 1)) / 1000) - Val(KijuntenData(1))
                            SujikaiLst1(SujikaiLst1Chk, 1) = (Val(Kabe1Data(SujikaiLstCnt, 2)) / 1000) - Val(KijuntenData(2))
                            SujikaiLst1(SujikaiLst1Chk, 2) = (Val(Kabe1Data(SujikaiLstCnt, 3)) + Val(Kabe1Data(SujikaiLstCnt, 8)) + Val(Kabe1Data(SujikaiLstCnt, 9))) / 1000
                            SujikaiLst1(SujikaiLst1Chk, 3) = (Val(Kabe1Data(SujikaiLstCnt, 4)) / 1000) - Val(KijuntenData(1))
                            SujikaiLst1(SujikaiLst1Chk, 4) = (Val(Kabe1Data(SujikaiLstCnt, 5)) / 1000) - Val(KijuntenData(2))
                            SujikaiLst1(SujikaiLst1Chk, 5) = (Val(Kabe1Data(SujikaiLstCnt, 6)) / 1000)
                            SujikaiLst1(SujikaiLst1Chk, 6) = Microsoft.VisualBasic.Left(Kabe1Data(SujikaiLstCnt, 7), InStr(Kabe1Data(SujikaiLstCnt, 7), " ") - 1)
                            ' This type adds two rows per record, so the [wall] count can exceed
                            ' the number of Kabe1Data records.
                            SujikaiLst1Chk = SujikaiLst1Chk + 1
                        End If
                    End If

                Next

                If KaidateCnt = 1 And Kaidate = 0 Then
                    Exit Do
                ElseIf KaidateCnt = 2 And Kaidate = 1 Then
                    Exit Do
                Else
                    KaidateCnt = KaidateCnt + 1
                End If

            Loop Until KaidateCnt > 3
        End If

        If PTypeChk <> 1 Then Pswkakunin1()
        If PTypeChk <> 10 Then Exit Sub

        If PTypeChk <> 1 Then Pswkakunin()
        If PTypeChk <> 10 Then Exit Sub

        ' Kabe2Data walls are the first writer into SujikaiLst1a. Yuka2Data floors are appended
        ' after them.
        If Kabe2Count <> 0 Then
            KaidateCnt = 1
            Do
                For SujikaiLstCnt = 0 To Kabe2Count - 1
                    If Kabe2Data(SujikaiLstCnt, 0) = KaidateCnt Then
                        If Kabe2Data(SujikaiLstCnt, 14) = 0 Or Kabe2Data(SujikaiLstCnt, 14) = 1 Then
                            ' Same cutting rules as for Kabe1Data, written into SujikaiLst1a.
                            SujikaiLst1a(SujikaiLst1aChk, 0) = (Val(Kabe2Data(SujikaiLstCnt, 1)) / 1000) - Val(KijuntenData(1))
                            SujikaiLst1a(SujikaiLst1aChk, 1) = (Val(Kabe2Data(SujikaiLstCnt, 2)) / 1000) - Val(KijuntenData(2))
                            SujikaiLst1a(SujikaiLst1aChk, 2) = (Val(Kabe2Data(SujikaiLstCnt, 3)) / 1000)
                            SujikaiLst1a(SujikaiLst1aChk, 3) = (Val(Kabe2Data(SujikaiLstCnt, 4)) / 1000) - Val(KijuntenData(1))
                            SujikaiLst1a(SujikaiLst1aChk, 4) = (Val(Kabe2Data(SujikaiLstCnt, 5)) / 1000) - Val(KijuntenData(2))
                            SujikaiLst1a(SujikaiLst1aChk, 5) = (Val(Kabe2Data(SujikaiLstCnt, 6)) / 1000)
                            SujikaiLst1a(SujikaiLst1aChk, 6) = Microsoft.VisualBasic.Left(Kabe2Data(SujikaiLstCnt, 7), InStr(Kabe2Data(SujikaiLstCnt, 7), " ") - 1)
                            SujikaiLst1aChk = SujikaiLst1aChk + 1
                        ElseIf Kabe2Data(SujikaiLstCnt, 14) = 2 Then
                            SujikaiLst1a(SujikaiLst1aChk, 0) = (Val(Kabe2Data(SujikaiLstCnt, 1)) / 1000) - Val(KijuntenData(1))
                            SujikaiLst1a(SujikaiLst1aChk, 1) = (Val(Kabe2Data(SujikaiLstCnt, 2)) / 1000) - Val(KijuntenData(2))
                            ' Type 2 raises the start height by column 9, as for Kabe1Data. With 0
                            ' and 600 the piece starts at 0.6 m.
                            SujikaiLst1a(SujikaiLst1aChk, 2) = (Val(Kabe2Data(SujikaiLstCnt, 3)) + Val(Kabe2Data(SujikaiLstCnt, 9))) / 1000
                            SujikaiLst1a(SujikaiLst1aChk, 3) = (Val(Kabe2Data(SujikaiLstCnt, 4)) / 1000) - Val(KijuntenData(1))
                            SujikaiLst1a(SujikaiLst1aChk, 4) = (Val(Kabe2Data(SujikaiLstCnt, 5)) / 1000) - Val(KijuntenData(2))
                            SujikaiLst1a(SujikaiLst1aChk, 5) = (Val(Kabe2Data(SujikaiLstCnt, 6)) / 1000)
                            SujikaiLst1a(SujikaiLst1aChk, 6) = Microsoft.VisualBasic.Left(Kabe2Data(SujikaiLstCnt, 7), InStr(Kabe2Data(SujikaiLstCnt, 7), " ") - 1)
                            SujikaiLst1aChk = SujikaiLst1aChk + 1
                        Else
                            SujikaiLst1a(SujikaiLst1aChk, 0) = (Val(Kabe2Data(SujikaiLstCnt, 1)) / 1000) - Val(KijuntenData(1))
                            SujikaiLst1a(SujikaiLst1aChk, 1) = (Val(Kabe2Data(SujikaiLstCnt, 2)) / 1000) - Val(KijuntenData(2))
                            SujikaiLst1a(SujikaiLst1aChk, 2) = (Val(Kabe2Data(SujikaiLstCnt, 3)) / 1000)
                            SujikaiLst1a(SujikaiLst1aChk, 3) = (Val(Kabe2Data(SujikaiLstCnt, 4)) / 1000) - Val(KijuntenData(1))
                            SujikaiLst1a(SujikaiLst1aChk, 4) = (Val(Kabe2Data(SujikaiLstCnt, 5)) / 1000) - Val(KijuntenData(2))
                            ' The lower piece ends at column 3 + column 8, and the upper piece
                            ' below starts at column 3 + column 8 + column 9.
                            SujikaiLst1a(SujikaiLst1aChk, 5) = (Val(Kabe2Data(SujikaiLstCnt, 3)) + Val(Kabe2Data(SujikaiLstCnt, 8))) / 1000
                            SujikaiLst1a(SujikaiLst1aChk, 6) = Microsoft.VisualBasic.Left(Kabe2Data(SujikaiLstCnt, 7), InStr(Kabe2Data(SujikaiLstCnt, 7), " ") - 1)
                            SujikaiLst1aChk = SujikaiLst1aChk + 1
                            SujikaiLst1a(SujikaiLst1aChk, 0) = (Val(Kabe2Data(SujikaiLstCnt, 1)) / 1000) - Val(KijuntenData(1))
                            SujikaiLst1a(SujikaiLst1aChk, 1) = (Val(Kabe2Data(SujikaiLstCnt, 2)) / 1000) - Val(KijuntenData(2))
                            SujikaiLst1a(SujikaiLst1aChk, 2) = (Val(Kabe2Data(SujikaiLstCnt, 3)) + Val(Kabe2Data(SujikaiLstCnt, 8)) + Val(Kabe2Data(SujikaiLstCnt, 9))) / 1000
                            SujikaiLst1a(SujikaiLst1aChk, 3) = (Val(Kabe2Data(SujikaiLstCnt, 4)) / 1000) - Val(KijuntenData(1))
                            SujikaiLst1a(SujikaiLst1aChk, 4) = (Val(Kabe2Data(SujikaiLstCnt, 5)) / 1000) - Val(KijuntenData(2))
                            SujikaiLst1a(SujikaiLst1aChk, 5) = (Val(Kabe2Data(SujikaiLstCnt, 6)) / 1000)
                            SujikaiLst1a(SujikaiLst1aChk, 6) = Microsoft.VisualBasic.Left(Kabe2Data(SujikaiLstCnt, 7), InStr(Kabe2Data(SujikaiLstCnt, 7), " ") - 1)
                            SujikaiLst1aChk = SujikaiLst1aChk + 1
                        End If
                    End If

                Next

                If KaidateCnt = 1 And Kaidate = 0 Then
                    Exit Do
                ElseIf KaidateCnt = 2 And Kaidate = 1 Then
                    Exit Do
                Else
                    KaidateCnt = KaidateCnt + 1
                End If

            Loop Until KaidateCnt > 3
        End If

        ' Before Kabe3Data only Pswkakunin is called. The Pswkakunin1 half of the usual pair is
        ' not run here.
        If PTypeChk <> 1 Then Pswkakunin()
        If PTypeChk <> 10 Then Exit Sub

        If Kabe3Count <> 0 Then
            KaidateCnt = 1
            Do
                For SujikaiLstCnt = 0 To Kabe3Count - 1
                    If Kabe3Data(SujikaiLstCnt, 0) = KaidateCnt Then
                        If Kabe3Data(SujikaiLstCnt, 14) = 0 Or Kabe3Data(SujikaiLstCnt, 14) = 1 Then
                            ' Same cutting rules again, written into SujikaiLst2.
                            SujikaiLst2(SujikaiLst2Chk, 0) = (Val(Kabe3Data(SujikaiLstCnt, 1)) / 1000) - Val(KijuntenData(1))
                            SujikaiLst2(SujikaiLst2Chk, 1) = (Val(Kabe3Data(SujikaiLstCnt, 2)) / 1000) - Val(KijuntenData(2))
                            SujikaiLst2(SujikaiLst2Chk, 2) = (Val(Kabe3Data(SujikaiLstCnt, 3)) / 1000)
                            SujikaiLst2(SujikaiLst2Chk, 3) = (Val(Kabe3Data(SujikaiLstCnt, 4)) / 1000) - Val(KijuntenData(1))
                            SujikaiLst2(SujikaiLst2Chk, 4) = (Val(Kabe3Data(SujikaiLstCnt, 5)) / 1000) - Val(KijuntenData(2))
                            SujikaiLst2(SujikaiLst2Chk, 5) = (Val(Kabe3Data(SujikaiLstCnt, 6)) / 1000)
                            SujikaiLst2(SujikaiLst2Chk, 6) = Microsoft.VisualBasic.Left(Kabe3Data(SujikaiLstCnt, 7), InStr(Kabe3Data(SujikaiLstCnt, 7), " ") - 1)
                            SujikaiLst2Chk = SujikaiLst2Chk + 1
                        ElseIf Kabe3Data(SujikaiLstCnt, 14) = 2 Then
                            SujikaiLst2(SujikaiLst2Chk, 0) = (Val(Kabe3Data(SujikaiLstCnt, 1)) / 1000) - Val(KijuntenData(1))
                            SujikaiLst2(SujikaiLst2Chk, 1) = (Val(Kabe3Data(SujikaiLstCnt, 2)) / 1000) - Val(KijuntenData(2))
                            ' Same type-2 start height as in the other wall tables: column 3 plus
                            ' column 9, in metres.
                            SujikaiLst2(SujikaiLst2Chk, 2) = (Val(Kabe3Data(SujikaiLstCnt, 3)) + Val(Kabe3Data(SujikaiLstCnt, 9))) / 1000
                            SujikaiLst2(SujikaiLst2Chk, 3) = (Val(Kabe3Data(SujikaiLstCnt, 4)) / 1000) - Val(KijuntenData(1))
                            SujikaiLst2(SujikaiLst2Chk, 4) = (Val(Kabe3Data(SujikaiLstCnt, 5)) / 1000) - Val(KijuntenData(2))
                            SujikaiLst2(SujikaiLst2Chk, 5) = (Val(Kabe3Data(SujikaiLstCnt, 6)) / 1000)
                            SujikaiLst2(SujikaiLst2Chk, 6) = Microsoft.VisualBasic.Left(Kabe3Data(SujikaiLstCnt, 7), InStr(Kabe3Data(SujikaiLstCnt, 7), " ") - 1)
                            SujikaiLst2Chk = SujikaiLst2Chk + 1
                        Else
                            SujikaiLst2(SujikaiLst2Chk, 0) = (Val(Kabe3Data(SujikaiLstCnt, 1)) / 1000) - Val(KijuntenData(1))
                            SujikaiLst2(SujikaiLst2Chk, 1) = (Val(Kabe3Data(SujikaiLstCnt, 2)) / 1000) - Val(KijuntenData(2))
                            SujikaiLst2(SujikaiLst2Chk, 2) = (Val(Kabe3Data(SujikaiLstCnt, 3)) / 1000)
                            SujikaiLst2(SujikaiLst2Chk, 3) = (Val(Kabe3Data(SujikaiLstCnt, 4)) / 1000) - Val(KijuntenData(1))
                            SujikaiLst2(SujikaiLst2Chk, 4) = (Val(Kabe3Data(SujikaiLstCnt, 5)) / 1000) - Val(KijuntenData(2))
                            ' With 0, 900 and 600 the two Kabe3Data pieces span 0 to 0.9 m and 1.5
                            ' m to column 6, as for Kabe1Data.
                            SujikaiLst2(SujikaiLst2Chk, 5) = (Val(Kabe3Data(SujikaiLstCnt, 3)) + Val(Kabe3Data(SujikaiLstCnt, 8))) / 1000
                            SujikaiLst2(SujikaiLst2Chk, 6) = Microsoft.VisualBasic.Left(Kabe3Data(SujikaiLstCnt, 7), InStr(Kabe3Data(SujikaiLstCnt, 7), " ") - 1)
                            SujikaiLst2Chk = SujikaiLst2Chk + 1
                            SujikaiLst2(SujikaiLst2Chk, 0) = (Val(Kabe3Data(SujikaiLstCnt, 1)) / 1000) - Val(KijuntenData(1))
                            SujikaiLst2(SujikaiLst2Chk, 1) = (Val(Kabe3Data(SujikaiLstCnt, 2)) / 1000) - Val(KijuntenData(2))
                            SujikaiLst2(SujikaiLst2Chk, 2) = (Val(Kabe3Data(SujikaiLstCnt, 3)) + Val(Kabe3Data(SujikaiLstCnt, 8)) + Val(Kabe3Data(SujikaiLstCnt, 9))) / 1000
                            SujikaiLst2(SujikaiLst2Chk, 3) = (Val(Kabe3Data(SujikaiLstCnt, 4)) / 1000) - Val(KijuntenData(1))
                            SujikaiLst2(SujikaiLst2Chk, 4) = (Val(Kabe3Data(SujikaiLstCnt, 5)) / 1000) - Val(KijuntenData(2))
                            SujikaiLst2(SujikaiLst2Chk, 5) = (Val(Kabe3Data(SujikaiLstCnt, 6)) / 1000)
                            SujikaiLst2(SujikaiLst2Chk, 6) = Microsoft.VisualBasic.Left(Kabe3Data(SujikaiLstCnt, 7), InStr(Kabe3Data(SujikaiLstCnt, 7), " ") - 1)
                            SujikaiLst2Chk = SujikaiLst2Chk + 1
                        End If
                    End If
                Next

                If KaidateCnt = 1 And Kaidate = 0 Then
                    Exit Do
                ElseIf KaidateCnt = 2 And Kaidate = 1 Then
                    Exit Do
                Else
                    KaidateCnt = KaidateCnt + 1
                End If

            Loop Until KaidateCnt > 3
        End If

        ' Again only Pswkakunin runs before the dampers are gathered.
        If PTypeChk <> 1 Then Pswkakunin()
        If PTypeChk <> 10 Then Exit Sub

        ' SeisinData records become [damper] rows. When SeisinCount is 0 the section is still
        ' written, with a count of 0.
        If SeisinCount <> 0 Then
            KaidateCnt = 1
            Do
                For SujikaiLstCnt = 0 To SeisinCount - 1
                    If SeisinData(SujikaiLstCnt, 0) = KaidateCnt Then
                        ' Dampers use the same seven-field layout as braces, with no shape code.
                        DamperLst(DamperLstCnt, 0) = (Val(SeisinData(SujikaiLstCnt, 1)) / 1000) - Val(KijuntenData(1))
                        DamperLst(DamperLstCnt, 1) = (Val(SeisinData(SujikaiLstCnt, 2)) / 1000) - Val(KijuntenData(2))
                        DamperLst(DamperLstCnt, 2) = (Val(SeisinData(SujikaiLstCnt, 3)) / 1000)
                        DamperLst(DamperLstCnt, 3) = (Val(SeisinData(SujikaiLstCnt, 4)) / 1000) - Val(KijuntenData(1))
                        DamperLst(DamperLstCnt, 4) = (Val(SeisinData(SujikaiLstCnt, 5)) / 1000) - Val(KijuntenData(2))
                        DamperLst(DamperLstCnt, 5) = (Val(SeisinData(SujikaiLstCnt, 6)) / 1000)
                        DamperLst(DamperLstCnt, 6) = Microsoft.VisualBasic.Left(SeisinData(SujikaiLstCnt, 7), InStr(SeisinData(SujikaiLstCnt, 7), " ") - 1)
                        ' Each matched record adds one damper row. There is no shape code or wall
                        ' cutting here.
                        DamperLstCnt = DamperLstCnt + 1
                    End If
                Next

                If KaidateCnt = 1 And Kaidate = 0 Then
                    Exit Do
                ElseIf KaidateCnt = 2 And Kaidate = 1 Then
                    Exit Do
                Else
                    KaidateCnt = KaidateCnt + 1
                End If
            Loop Until KaidateCnt > 3
        End If

        If PTypeChk <> 1 Then Pswkakunin1() 'v13.32 Add
        If PTypeChk <> 10 Then Exit Sub 'v13.32 Add

        If PTypeChk <> 1 Then Pswkakunin()
        If PTypeChk <> 10 Then Exit Sub

        ' Floor rows are appended after all Kabe1Data walls, so [wall] lists walls first and
        ' floors after them.
        If YukaCount <> 0 Then
            ' Floors use the same storey loop as the walls, and a second pass after it picks up
            ' storey-4 floors.
            KaidateCnt = 1
            Do
                For SujikaiLstCnt = 0 To YukaCount - 1
                    If YukaData(SujikaiLstCnt, 0) = KaidateCnt Then
                        SujikaiLst1(SujikaiLst1Chk, 0) = (Val(YukaData(SujikaiLstCnt, 1)) / 1000) - Val(KijuntenData(1))
                        SujikaiLst1(SujikaiLst1Chk, 1) = (Val(YukaData(SujikaiLstCnt, 2)) / 1000) - Val(KijuntenData(2))
                        SujikaiLst1(SujikaiLst1Chk, 2) = (Val(YukaData(SujikaiLstCnt, 3)) / 1000)
                        SujikaiLst1(SujikaiLst1Chk, 3) = (Val(YukaData(SujikaiLstCnt, 4)) / 1000) - Val(KijuntenData(1))
                        SujikaiLst1(SujikaiLst1Chk, 4) = (Val(YukaData(SujikaiLstCnt, 5)) / 1000) - Val(KijuntenData(2))
                        SujikaiLst1(SujikaiLst1Chk, 5) = (Val(YukaData(SujikaiLstCnt, 6)) / 1000)
                        SujikaiLst1(SujikaiLst1Chk, 6) = Microsoft.VisualBasic.Left(YukaData(SujikaiLstCnt, 7), InStr(YukaData(SujikaiLstCnt, 7), " ") - 1)
                        ' The floor flags come from columns 17 and 18, the same positions used for
                        ' OukaZaiData.
                        OukaZaiYukaFlag1 = YukaData(SujikaiLstCnt, 17)
                        OukaZaiYukaFlag2 = YukaData(SujikaiLstCnt, 18)

                        ' A flagged floor gets two extra columns, which makes its output row 9
                        ' fields instead of 7. Column 7 is 3 for ← or → and 2 for ↓ or ↑. Any
                        ' other arrow leaves it unset.
                        If OukaZaiYukaFlag1 = "True" Then
                            ' For a flagged floor with arrow ←, column 7 becomes 3 and no swap
                            ' follows, so its points stay in source order.
                            If OukaZaiYukaFlag2 = "←" Or OukaZaiYukaFlag2 = "→" Then
                                SujikaiLst1(SujikaiLst1Chk, 7) = 3
                            End If

                            If OukaZaiYukaFlag2 = "↓" Or OukaZaiYukaFlag2 = "↑" Then
                                SujikaiLst1(SujikaiLst1Chk, 7) = 2
                            End If

                            ' Column 8 is minus the height of the storey below. With heights of
                            ' 2.9 and 2.8 m, a storey-2 floor gets -2.9 and a storey-3 floor gets
                            ' 2.9 - 5.7 = -2.8. Storey-1 floors get no column 8.
                            If YukaData(SujikaiLstCnt, 0) = 2 Then
                                SujikaiLst1(SujikaiLst1Chk, 8) = -床荷重
                            ElseIf YukaData(SujikaiLstCnt, 0) = 3 Then
                                SujikaiLst1(SujikaiLst1Chk, 8) = 床荷重 - 屋根荷重
                            End If

                            ' For → or ↑ the start and end points are swapped, so the point from
                            ' columns 4 to 6 is written first.
                            If OukaZaiYukaFlag2 = "→" Or OukaZaiYukaFlag2 = "↑" Then
                                ' Columns 0 to 5 were already filled in the normal order above.
                                ' This block overwrites all six with the end point first, so no
                                ' row is left half-swapped.
                                SujikaiLst1(SujikaiLst1Chk, 3) = (Val(YukaData(SujikaiLstCnt, 1)) / 1000) - Val(KijuntenData(1))
                                SujikaiLst1(SujikaiLst1Chk, 4) = (Val(YukaData(SujikaiLstCnt, 2)) / 1000) - Val(KijuntenData(2))
                                SujikaiLst1(SujikaiLst1Chk, 5) = (Val(YukaData(SujikaiLstCnt, 3)) / 1000)
                                SujikaiLst1(SujikaiLst1Chk, 0) = (Val(YukaData(SujikaiLstCnt, 4)) / 1000) - Val(KijuntenData(1))
                                SujikaiLst1(SujikaiLst1Chk, 1) = (Val(YukaData(SujikaiLstCnt, 5)) / 1000) - Val(KijuntenData(2))
                                SujikaiLst1(SujikaiLst1Chk, 2) = (Val(YukaData(SujikaiLstCnt, 6)) / 1000)
                            End If
                        End If
                        SujikaiLst1Chk = SujikaiLst1Chk + 1
                    End If
                Next

                If KaidateCnt = 1 And Kaidate = 0 Then
                    Exit Do
                ElseIf KaidateCnt = 2 And Kaidate = 1 Then
                    Exit Do
                Else
                    KaidateCnt = KaidateCnt + 1
                End If
            Loop Until KaidateCnt > 3


            ' Storey-4 floors are read after the storey loop. Their column 8 is minus the top
            ' storey height. For example, it is 5.7 - 8.4 = -2.7 when Kaidate is 2.
            For SujikaiLstCnt = 0 To YukaCount - 1
                ' This pass sits inside the YukaCount check and runs once after the storey loop,
                ' even when Kaidate ended that loop at storey 1.
                If YukaData(SujikaiLstCnt, 0) = 4 Then
                    SujikaiLst1(SujikaiLst1Chk, 0) = (Val(YukaData(SujikaiLstCnt, 1)) / 1000) - Val(KijuntenData(1))
                    SujikaiLst1(SujikaiLst1Chk, 1) = (Val(YukaData(SujikaiLstCnt, 2)) / 1000) - Val(KijuntenData(2))
                    SujikaiLst1(SujikaiLst1Chk, 2) = (Val(YukaData(SujikaiLstCnt, 3)) / 1000)
                    SujikaiLst1(SujikaiLst1Chk, 3) = (Val(YukaData(SujikaiLstCnt, 4)) / 1000) - Val(KijuntenData(1))
                    SujikaiLst1(SujikaiLst1Chk, 4) = (Val(YukaData(SujikaiLstCnt, 5)) / 1000) - Val(KijuntenData(2))
                    SujikaiLst1(SujikaiLst1Chk, 5) = (Val(YukaData(SujikaiLstCnt, 6)) / 1000)
                    SujikaiLst1(SujikaiLst1Chk, 6) = Microsoft.VisualBasic.Left(YukaData(SujikaiLstCnt, 7), InStr(YukaData(SujikaiLstCnt, 7), " ") - 1)
                    OukaZaiYukaFlag1 = YukaData(SujikaiLstCnt, 17)
                    OukaZaiYukaFlag2 = YukaData(SujikaiLstCnt, 18)

                    If OukaZaiYukaFlag1 = "True" Then
                        If OukaZaiYukaFlag2 = "←" Or OukaZaiYukaFlag2 = "→" Then
                            SujikaiLst1(SujikaiLst1Chk, 7) = 3
                        End If

                        If OukaZaiYukaFlag2 = "↓" Or OukaZaiYukaFlag2 = "↑" Then
                            SujikaiLst1(SujikaiLst1Chk, 7) = 2
                        End If

                        ' With storey heights of 2900 and 2800 mm, Kaidate 0 gives -2.9 and
                        ' Kaidate 1 gives 2.9 - 5.7 = -2.8. Any other Kaidate leaves column 8
                        ' unset.
                        If Kaidate = 0 Then
                            SujikaiLst1(SujikaiLst1Chk, 8) = -床荷重
                        ElseIf Kaidate = 1 Then
                            SujikaiLst1(SujikaiLst1Chk, 8) = 床荷重 - 屋根荷重
                        ElseIf Kaidate = 2 Then
                            SujikaiLst1(SujikaiLst1Chk, 8) = 屋根荷重 - 天井荷重
                        End If

                        ' The swap matches the storey 1 to 3 floors: → or ↑ puts the end point
                        ' first.
                        If OukaZaiYukaFlag2 = "→" Or OukaZaiYukaFlag2 = "↑" Then
                            SujikaiLst1(SujikaiLst1Chk, 3) = (Val(YukaData(SujikaiLstCnt, 1)) / 1000) - Val(KijuntenData(1))
                            SujikaiLst1(SujikaiLst1Chk, 4) = (Val(YukaData(SujikaiLstCnt, 2)) / 1000) - Val(KijuntenData(2))
                            SujikaiLst1(SujikaiLst1Chk, 5) = (Val(YukaData(SujikaiLstCnt, 3)) / 1000)
                            SujikaiLst1(SujikaiLst1Chk, 0) = (Val(YukaData(SujikaiLstCnt, 4)) / 1000) - Val(KijuntenData(1))
                            SujikaiLst1(SujikaiLst1Chk, 1) = (Val(YukaData(SujikaiLstCnt, 5)) / 1000) - Val(KijuntenData(2))
                            SujikaiLst1(SujikaiLst1Chk, 2) = (Val(YukaData(SujikaiLstCnt, 6)) / 1000)
                        End If
                    End If
                    SujikaiLst1Chk = SujikaiLst1Chk + 1
                End If
            Next

        End If


        ' Yuka2Data rows follow the YukaData rules and land in SujikaiLst1a after all Kabe2Data
        ' walls.
        If Yuka2Count <> 0 Then
            ' The Yuka2Data block has no PTypeChk guard of its own and runs straight after the
            ' YukaData block.
            KaidateCnt = 1
            Do
                For SujikaiLstCnt = 0 To Yuka2Count - 1
                    If Yuka2Data(SujikaiLstCnt, 0) = KaidateCnt Then
                        SujikaiLst1a(SujikaiLst1aChk, 0) = (Val(Yuka2Data(SujikaiLstCnt, 1)) / 1000) - Val(KijuntenData(1))
                        SujikaiLst1a(SujikaiLst1aChk, 1) = (Val(Yuka2Data(SujikaiLstCnt, 2)) / 1000) - Val(KijuntenData(2))
                        SujikaiLst1a(SujikaiLst1aChk, 2) = (Val(Yuka2Data(SujikaiLstCnt, 3)) / 1000)
                        SujikaiLst1a(SujikaiLst1aChk, 3) = (Val(Yuka2Data(SujikaiLstCnt, 4)) / 1000) - Val(KijuntenData(1))
                        SujikaiLst1a(SujikaiLst1aChk, 4) = (Val(Yuka2Data(SujikaiLstCnt, 5)) / 1000) - Val(KijuntenData(2))
                        SujikaiLst1a(SujikaiLst1aChk, 5) = (Val(Yuka2Data(SujikaiLstCnt, 6)) / 1000)
                        SujikaiLst1a(SujikaiLst1aChk, 6) = Microsoft.VisualBasic.Left(Yuka2Data(SujikaiLstCnt, 7), InStr(Yuka2Data(SujikaiLstCnt, 7), " ") - 1)
                        OukaZaiYukaFlag1 = Yuka2Data(SujikaiLstCnt, 17)
                        OukaZaiYukaFlag2 = Yuka2Data(SujikaiLstCnt, 18)

                        If OukaZaiYukaFlag1 = "True" Then
                            If OukaZaiYukaFlag2 = "←" Or OukaZaiYukaFlag2 = "→" Then
                                SujikaiLst1a(SujikaiLst1aChk, 7) = 3
                            End If

                            If OukaZaiYukaFlag2 = "↓" Or OukaZaiYukaFlag2 = "↑" Then
                                SujikaiLst1a(SujikaiLst1aChk, 7) = 2
                            End If

                            If Yuka2Data(SujikaiLstCnt, 0) = 2 Then
                                SujikaiLst1a(SujikaiLst1aChk, 8) = -床荷重
                            ElseIf Yuka2Data(SujikaiLstCnt, 0) = 3 Then
                                SujikaiLst1a(SujikaiLst1aChk, 8) = 床荷重 - 屋根荷重
                            End If

                            ' Here ← and ↓ trigger the swap, the opposite pair to the YukaData
                            ' blocks.
                            If OukaZaiYukaFlag2 = "←" Or OukaZaiYukaFlag2 = "↓" Then
                                ' Here a ← floor gets column 7 = 3 and swapped points, while a →
                                ' floor gets column 7 = 3 and keeps its points in order.
                                SujikaiLst1a(SujikaiLst1aChk, 3) = (Val(Yuka2Data(SujikaiLstCnt, 1)) / 1000) - Val(KijuntenData(1))
                                SujikaiLst1a(SujikaiLst1aChk, 4) = (Val(Yuka2Data(SujikaiLstCnt, 2)) / 1000) - Val(KijuntenData(2))
                                SujikaiLst1a(SujikaiLst1aChk, 5) = (Val(Yuka2Data(SujikaiLstCnt, 3)) / 1000)
                                SujikaiLst1a(SujikaiLst1aChk, 0) = (Val(Yuka2Data(SujikaiLstCnt, 4)) / 1000) - Val(KijuntenData(1))
                                SujikaiLst1a(SujikaiLst1aChk, 1) = (Val(Yuka2Data(SujikaiLstCnt, 5)) / 1000) - Val(KijuntenData(2))
                                SujikaiLst1a(SujikaiLst1aChk, 2) = (Val(Yuka2Data(SujikaiLstCnt, 6)) / 1000)
                            End If
                        End If
                        SujikaiLst1aChk = SujikaiLst1aChk + 1
                    End If
                Next

                If KaidateCnt = 1 And Kaidate = 0 Then
                    Exit Do
                ElseIf KaidateCnt = 2 And Kaidate = 1 Then
                    Exit Do
                Else
                    KaidateCnt = KaidateCnt + 1
                End If

            Loop Until KaidateCnt > 3

            ' Storey-4 Yuka2Data floors are taken in one pass after the storey loop, as for
            ' YukaData.
            For SujikaiLstCnt = 0 To Yuka2Count - 1
                If Yuka2Data(SujikaiLstCnt, 0) = 4 Then
                    SujikaiLst1a(SujikaiLst1aChk, 0) = (Val(Yuka2Data(SujikaiLstCnt, 1)) / 1000) - Val(KijuntenData(1))
                    SujikaiLst1a(SujikaiLst1aChk, 1) = (Val(Yuka2Data(SujikaiLstCnt, 2)) / 1000) - Val(KijuntenData(2))
                    SujikaiLst1a(SujikaiLst1aChk, 2) = (Val(Yuka2Data(SujikaiLstCnt, 3)) / 1000)
                    SujikaiLst1a(SujikaiLst1aChk, 3) = (Val(Yuka2Data(SujikaiLstCnt, 4)) / 1000) - Val(KijuntenData(1))
                    SujikaiLst1a(SujikaiLst1aChk, 4) = (Val(Yuka2Data(SujikaiLstCnt, 5)) / 1000) - Val(KijuntenData(2))
                    SujikaiLst1a(SujikaiLst1aChk, 5) = (Val(Yuka2Data(SujikaiLstCnt, 6)) / 1000)
                    SujikaiLst1a(SujikaiLst1aChk, 6) = Microsoft.VisualBasic.Left(Yuka2Data(SujikaiLstCnt, 7), InStr(Yuka2Data(SujikaiLstCnt, 7), " ") - 1)
                    OukaZaiYukaFlag1 = Yuka2Data(SujikaiLstCnt, 17)
                    OukaZaiYukaFlag2 = Yuka2Data(SujikaiLstCnt, 18)

                    If OukaZaiYukaFlag1 = "True" Then
                        If OukaZaiYukaFlag2 = "←" Or OukaZaiYukaFlag2 = "→" Then
                            SujikaiLst1a(SujikaiLst1aChk, 7) = 3
                        End If

                        If OukaZaiYukaFlag2 = "↓" Or OukaZaiYukaFlag2 = "↑" Then
                            SujikaiLst1a(SujikaiLst1aChk, 7) = 2
                        End If

                        If Kaidate = 0 Then
                            SujikaiLst1a(SujikaiLst1aChk, 8) = -床荷重
                        ElseIf Kaidate = 1 Then
                            SujikaiLst1a(SujikaiLst1aChk, 8) = 床荷重 - 屋根荷重
                        ElseIf Kaidate = 2 Then
                            SujikaiLst1a(SujikaiLst1aChk, 8) = 屋根荷重 - 天井荷重
                        End If

                        ' The storey-4 swap also uses ← and ↓, matching the storey 1 to 3
                        ' Yuka2Data rule.
                        If OukaZaiYukaFlag2 = "←" Or OukaZaiYukaFlag2 = "↓" Then
                            SujikaiLst1a(SujikaiLst1aChk, 3) = (Val(Yuka2Data(SujikaiLstCnt, 1)) / 1000) - Val(KijuntenData(1))
                            SujikaiLst1a(SujikaiLst1aChk, 4) = (Val(Yuka2Data(SujikaiLstCnt, 2)) / 1000) - Val(KijuntenData(2))
                            SujikaiLst1a(SujikaiLst1aChk, 5) = (Val(Yuka2Data(SujikaiLstCnt, 3)) / 1000)
                            SujikaiLst1a(SujikaiLst1aChk, 0) = (Val(Yuka2Data(SujikaiLstCnt, 4)) / 1000) - Val(KijuntenData(1))
                            SujikaiLst1a(SujikaiLst1aChk, 1) = (Val(Yuka2Data(SujikaiLstCnt, 5)) / 1000) - Val(KijuntenData(2))
                            SujikaiLst1a(SujikaiLst1aChk, 2) = (Val(Yuka2Data(SujikaiLstCnt, 6)) / 1000)
                        End If
                    End If
                    SujikaiLst1aChk = SujikaiLst1aChk + 1
                End If
            Next
        End If


        If PTypeChk <> 1 Then Pswkakunin1()
        If PTypeChk <> 10 Then Exit Sub

        If PTypeChk <> 1 Then Pswkakunin()
        If PTypeChk <> 10 Then Exit Sub


        ' Kabe1Data is read a second time, now to build cut-line members. This pass writes nothing
        ' into SujikaiLst1.
        If Kabe1Count <> 0 Then
            KaidateCnt = 1
            Do
                For SujikaiLstCnt = 0 To Kabe1Count - 1
                    If Kabe1Data(SujikaiLstCnt, 0) = KaidateCnt Then
                        ' Walls of type 0 or 1 add no members to ChkLst.
                        If Kabe1Data(SujikaiLstCnt, 14) = 0 Or Kabe1Data(SujikaiLstCnt, 14) = 1 Then
                        ElseIf Kabe1Data(SujikaiLstCnt, 14) = 2 Then
                            ' Each cut line becomes a horizontal frame member of kind 1, with the
                            ' start and end at the same height in columns 3 and 6. Type 2 gives
                            ' one member at column 3 + column 9.
                            ChkLst(ChkLstCnt, 0) = 1
                            ' Both ends take the wall's plan points, so the member runs along the
                            ' wall at a single height.
                            ChkLst(ChkLstCnt, 1) = (Val(Kabe1Data(SujikaiLstCnt, 1)) / 1000) - Val(KijuntenData(1))
                            ChkLst(ChkLstCnt, 2) = (Val(Kabe1Data(SujikaiLstCnt, 2)) / 1000) - Val(KijuntenData(2))
                            ' With column 3 = 0 and column 9 = 600, the member sits at 0.6 m, the
                            ' height at which the type-2 wall row starts.
                            ChkLst(ChkLstCnt, 3) = (Val(Kabe1Data(SujikaiLstCnt, 3)) + Val(Kabe1Data(SujikaiLstCnt, 9))) / 1000
                            ChkLst(ChkLstCnt, 4) = (Val(Kabe1Data(SujikaiLstCnt, 4)) / 1000) - Val(KijuntenData(1))
                            ChkLst(ChkLstCnt, 5) = (Val(Kabe1Data(SujikaiLstCnt, 5)) / 1000) - Val(KijuntenData(2))
                            ChkLst(ChkLstCnt, 6) = (Val(Kabe1Data(SujikaiLstCnt, 3)) + Val(Kabe1Data(SujikaiLstCnt, 9))) / 1000

                            ' Columns 7 and 8 are written as 0 for these members.
                            ChkLst(ChkLstCnt, 7) = 0
                            ChkLst(ChkLstCnt, 8) = 0
                            ' Output columns 9 and 10 read data columns 10 and 11, one position
                            ' later than for column rows, which copy columns 9 and 10 from the
                            ' same positions.
                            ChkLst(ChkLstCnt, 9) = (Val(Kabe1Data(SujikaiLstCnt, 10)) / 1000)
                            ChkLst(ChkLstCnt, 10) = (Val(Kabe1Data(SujikaiLstCnt, 11)) / 1000)
                            ' Output column 11 comes from data column 12, while output columns 12
                            ' and 13 both come from data column 13.
                            ChkLst(ChkLstCnt, 11) = Microsoft.VisualBasic.Left(Kabe1Data(SujikaiLstCnt, 12), InStr(Kabe1Data(SujikaiLstCnt, 12), " ") - 1)
                            ChkLst(ChkLstCnt, 12) = Microsoft.VisualBasic.Left(Kabe1Data(SujikaiLstCnt, 13), InStr(Kabe1Data(SujikaiLstCnt, 13), " ") - 1)
                            ChkLst(ChkLstCnt, 13) = Microsoft.VisualBasic.Left(Kabe1Data(SujikaiLstCnt, 13), InStr(Kabe1Data(SujikaiLstCnt, 13), " ") - 1)
                            ' Type 2 adds one ChkLst row per record.
                            ChkLstCnt = ChkLstCnt + 1
                        Else
                            ' Other types give two members, at column 3 + column 8 and at column 3
                            ' + column 8 + column 9, matching the edges of the two wall pieces.
                            ' With 0, 900 and 600 they sit at 0.9 and 1.5 m.
                            ChkLst(ChkLstCnt, 0) = 1
                            ChkLst(ChkLstCnt, 1) = (Val(Kabe1Data(SujikaiLstCnt, 1)) / 1000) - Val(KijuntenData(1))
                            ChkLst(ChkLstCnt, 2) = (Val(Kabe1Data(SujikaiLstCnt, 2)) / 1000) - Val(KijuntenData(2))
                            ChkLst(ChkLstCnt, 3) = (Val(Kabe1Data(SujikaiLstCnt, 3)) + Val(Kabe1Data(SujikaiLstCnt, 8))) / 1000
                            ChkLst(ChkLstCnt, 4) = (Val(Kabe1Data(SujikaiLstCnt, 4)) / 1000) - Val(KijuntenData(1))
                            ChkLst(ChkLstCnt, 5) = (Val(Kabe1Data(SujikaiLstCnt, 5)) / 1000) - Val(KijuntenData(2))
                            ChkLst(ChkLstCnt, 6) = (Val(Kabe1Data(SujikaiLstCnt, 3)) + Val(Kabe1Data(SujikaiLstCnt, 8))) / 1000

                            ChkLst(ChkLstCnt, 7) = 0
                            ChkLst(ChkLstCnt, 8) = 0
                            ChkLst(ChkLstCnt, 9) = (Val(Kabe1Data(SujikaiLstCnt, 10)) / 1000)
                            ChkLst(ChkLstCnt, 10) = (Val(Kabe1Data(SujikaiLstCnt, 11)) / 1000)
                            ChkLst(ChkLstCnt, 11) = Microsoft.VisualBasic.Left(Kabe1Data(SujikaiLstCnt, 12), InStr(Kabe1Data(SujikaiLstCnt, 12), " ") - 1)
                            ChkLst(ChkLstCnt, 12) = Microsoft.VisualBasic.Left(Kabe1Data(SujikaiLstCnt, 13), InStr(Kabe1Data(SujikaiLstCnt, 13), " ") - 1)
                            ChkLst(ChkLstCnt, 13) = Microsoft.VisualBasic.Left(Kabe1Data(SujikaiLstCnt, 13), InStr(Kabe1Data(SujikaiLstCnt, 13), " ") - 1)
                            ' The first member is complete before the index moves, so the second
                            ' member goes into the next ChkLst row.
                            ChkLstCnt = ChkLstCnt + 1

                            ChkLst(ChkLstCnt, 0) = 1
                            ChkLst(ChkLstCnt, 1) = (Val(Kabe1Data(SujikaiLstCnt, 1)) / 1000) - Val(KijuntenData(1))
                            ChkLst(ChkLstCnt, 2) = (Val(Kabe1Data(SujikaiLstCnt, 2)) / 1000) - Val(KijuntenData(2))
                            ' The second member sits at the start height of the upper wall piece.
                            ChkLst(ChkLstCnt, 3) = (Val(Kabe1Data(SujikaiLstCnt, 3)) + Val(Kabe1Data(SujikaiLstCnt, 8)) + Val(Kabe1Data(SujikaiLstCnt, 9))) / 1000
                            ChkLst(ChkLstCnt, 4) = (Val(Kabe1Data(SujikaiLstCnt, 4)) / 1000) - Val(KijuntenData(1))
                            ChkLst(ChkLstCnt, 5) = (Val(Kabe1Data(SujikaiLstCnt, 5)) / 1000) - Val(KijuntenData(2))
                            ChkLst(ChkLstCnt, 6) = (Val(Kabe1Data(SujikaiLstCnt, 3)) + Val(Kabe1Data(SujikaiLstCnt, 8)) + Val(Kabe1Data(SujikaiLstCnt, 9))) / 1000

                            ChkLst(ChkLstCnt, 7) = 0
                            ChkLst(ChkLstCnt, 8) = 0
                            ChkLst(ChkLstCnt, 9) = (Val(Kabe1Data(SujikaiLstCnt, 10)) / 1000)
                            ChkLst(ChkLstCnt, 10) = (Val(Kabe1Data(SujikaiLstCnt, 11)) / 1000)
                            ChkLst(ChkLstCnt, 11) = Microsoft.VisualBasic.Left(Kabe1Data(SujikaiLstCnt, 12), InStr(Kabe1Data(SujikaiLstCnt, 12), " ") - 1)
                            ChkLst(ChkLstCnt, 12) = Microsoft.VisualBasic.Left(Kabe1Data(SujikaiLstCnt, 13), InStr(Kabe1Data(SujikaiLstCnt, 13), " ") - 1)
                            ChkLst(ChkLstCnt, 13) = Microsoft.VisualBasic.Left(Kabe1Data(SujikaiLstCnt, 13), InStr(Kabe1Data(SujikaiLstCnt, 13), " ") - 1)
                            ' This wall type adds two ChkLst rows per record, so the 301 ChkLst
                            ' rows fill faster than the wall count suggests.
                            ChkLstCnt = ChkLstCnt + 1
                        End If
                    End If
                Next

                If KaidateCnt = 1 And Kaidate = 0 Then
                    Exit Do
                ElseIf KaidateCnt = 2 And Kaidate = 1 Then
                    Exit Do
                Else
                    KaidateCnt = KaidateCnt + 1
                End If

            Loop Until KaidateCnt > 3
        End If


        ' Only Pswkakunin1 is called before the Kabe2Data members.
        If PTypeChk <> 1 Then Pswkakunin1()
        If PTypeChk <> 10 Then Exit Sub

        ' Kabe2Data and Kabe3Data walls feed the same ChkLst, so identical members from different
        ' wall lists collapse to one in the check below.
        If Kabe2Count <> 0 Then
            KaidateCnt = 1
            Do
                For SujikaiLstCnt = 0 To Kabe2Count - 1
                    If Kabe2Data(SujikaiLstCnt, 0) = KaidateCnt Then
                        ' As for Kabe1Data, type 0 or 1 adds no member.
                        If Kabe2Data(SujikaiLstCnt, 14) = 0 Or Kabe2Data(SujikaiLstCnt, 14) = 1 Then
                        ElseIf Kabe2Data(SujikaiLstCnt, 14) = 2 Then
                            ChkLst(ChkLstCnt, 0) = 1
                            ChkLst(ChkLstCnt, 1) = (Val(Kabe2Data(SujikaiLstCnt, 1)) / 1000) - Val(KijuntenData(1))
                            ChkLst(ChkLstCnt, 2) = (Val(Kabe2Data(SujikaiLstCnt, 2)) / 1000) - Val(KijuntenData(2))
                            ChkLst(ChkLstCnt, 3) = (Val(Kabe2Data(SujikaiLstCnt, 3)) + Val(Kabe2Data(SujikaiLstCnt, 9))) / 1000
                            ChkLst(ChkLstCnt, 4) = (Val(Kabe2Data(SujikaiLstCnt, 4)) / 1000) - Val(KijuntenData(1))
                            ChkLst(ChkLstCnt, 5) = (Val(Kabe2Data(SujikaiLstCnt, 5)) / 1000) - Val(KijuntenData(2))
                            ChkLst(ChkLstCnt, 6) = (Val(Kabe2Data(SujikaiLstCnt, 3)) + Val(Kabe2Data(SujikaiLstCnt, 9))) / 1000

                            ChkLst(ChkLstCnt, 7) = 0
                            ChkLst(ChkLstCnt, 8) = 0
                            ChkLst(ChkLstCnt, 9) = (Val(Kabe2Data(SujikaiLstCnt, 10)) / 1000)
                            ChkLst(ChkLstCnt, 10) = (Val(Kabe2Data(SujikaiLstCnt, 11)) / 1000)
                            ChkLst(ChkLstCnt, 11) = Microsoft.VisualBasic.Left(Kabe2Data(SujikaiLstCnt, 12), InStr(Kabe2Data(SujikaiLstCnt, 12), " ") - 1)
                            ChkLst(ChkLstCnt, 12) = Microsoft.VisualBasic.Left(Kabe2Data(SujikaiLstCnt, 13), InStr(Kabe2Data(SujikaiLstCnt, 13), " ") - 1)
                            ChkLst(ChkLstCnt, 13) = Microsoft.VisualBasic.Left(Kabe2Data(SujikaiLstCnt, 13), InStr(Kabe2Data(SujikaiLstCnt, 13), " ") - 1)
                            ' A type-2 Kabe2Data wall gives one member at column 3 + column 9.
                            ChkLstCnt = ChkLstCnt + 1
                        Else
                            ChkLst(ChkLstCnt, 0) = 1
                            ChkLst(ChkLstCnt, 1) = (Val(Kabe2Data(SujikaiLstCnt, 1)) / 1000) - Val(KijuntenData(1))
                            ChkLst(ChkLstCnt, 2) = (Val(Kabe2Data(SujikaiLstCnt, 2)) / 1000) - Val(KijuntenData(2))
                            ChkLst(ChkLstCnt, 3) = (Val(Kabe2Data(SujikaiLstCnt, 3)) + Val(Kabe2Data(SujikaiLstCnt, 8))) / 1000
                            ChkLst(ChkLstCnt, 4) = (Val(Kabe2Data(SujikaiLstCnt, 4)) / 1000) - Val(KijuntenData(1))
                            ChkLst(ChkLstCnt, 5) = (Val(Kabe2Data(SujikaiLstCnt, 5)) / 1000) - Val(KijuntenData(2))
                            ChkLst(ChkLstCnt, 6) = (Val(Kabe2Data(SujikaiLstCnt, 3)) + Val(Kabe2Data(SujikaiLstCnt, 8))) / 1000

                            ChkLst(ChkLstCnt, 7) = 0
                            ChkLst(ChkLstCnt, 8) = 0
                            ChkLst(ChkLstCnt, 9) = (Val(Kabe2Data(SujikaiLstCnt, 10)) / 1000)
                            ChkLst(ChkLstCnt, 10) = (Val(Kabe2Data(SujikaiLstCnt, 11)) / 1000)
                            ChkLst(ChkLstCnt, 11) = Microsoft.VisualBasic.Left(Kabe2Data(SujikaiLstCnt, 12), InStr(Kabe2Data(SujikaiLstCnt, 12), " ") - 1)
                            ChkLst(ChkLstCnt, 12) = Microsoft.VisualBasic.Left(Kabe2Data(SujikaiLstCnt, 13), InStr(Kabe2Data(SujikaiLstCnt, 13), " ") - 1)
                            ChkLst(ChkLstCnt, 13) = Microsoft.VisualBasic.Left(Kabe2Data(SujikaiLstCnt, 13), InStr(Kabe2Data(SujikaiLstCnt, 13), " ") - 1)
                            ChkLstCnt = ChkLstCnt + 1

                            ChkLst(ChkLstCnt, 0) = 1
                            ChkLst(ChkLstCnt, 1) = (Val(Kabe2Data(SujikaiLstCnt, 1)) / 1000) - Val(KijuntenData(1))
                            ChkLst(ChkLstCnt, 2) = (Val(Kabe2Data(SujikaiLstCnt, 2)) / 1000) - Val(KijuntenData(2))
                            ChkLst(ChkLstCnt, 3) = (Val(Kabe2Data(SujikaiLstCnt, 3)) + Val(Kabe2Data(SujikaiLstCnt, 8)) + Val(Kabe2Data(SujikaiLstCnt, 9))) / 1000
                            ChkLst(ChkLstCnt, 4) = (Val(Kabe2Data(SujikaiLstCnt, 4)) / 1000) - Val(KijuntenData(1))
                            ChkLst(ChkLstCnt, 5) = (Val(Kabe2Data(SujikaiLstCnt, 5)) / 1000) - Val(KijuntenData(2))
                            ChkLst(ChkLstCnt, 6) = (Val(Kabe2Data(SujikaiLstCnt, 3)) + Val(Kabe2Data(SujikaiLstCnt, 8)) + Val(Kabe2Data(SujikaiLstCnt, 9))) / 1000

                            ChkLst(ChkLstCnt, 7) = 0
                            ChkLst(ChkLstCnt, 8) = 0
                            ChkLst(ChkLstCnt, 9) = (Val(Kabe2Data(SujikaiLstCnt, 10)) / 1000)
                            ChkLst(ChkLstCnt, 10) = (Val(Kabe2Data(SujikaiLstCnt, 11)) / 1000)
                            ChkLst(ChkLstCnt, 11) = Microsoft.VisualBasic.Left(Kabe2Data(SujikaiLstCnt, 12), InStr(Kabe2Data(SujikaiLstCnt, 12), " ") - 1)
                            ChkLst(ChkLstCnt, 12) = Microsoft.VisualBasic.Left(Kabe2Data(SujikaiLstCnt, 13), InStr(Kabe2Data(SujikaiLstCnt, 13), " ") - 1)
                            ChkLst(ChkLstCnt, 13) = Microsoft.VisualBasic.Left(Kabe2Data(SujikaiLstCnt, 13), InStr(Kabe2Data(SujikaiLstCnt, 13), " ") - 1)
                            ChkLstCnt = ChkLstCnt + 1
                        End If

                    End If
                Next

                If KaidateCnt = 1 And Kaidate = 0 Then
                    Exit Do
                ElseIf KaidateCnt = 2 And Kaidate = 1 Then
                    Exit Do
                Else
                    KaidateCnt = KaidateCnt + 1
                End If

            Loop Until KaidateCnt > 3
        End If

        '＊ 部材（壁）追加　v13.20 UPD END
        If Kabe3Count <> 0 Then
            ' The Kabe3Data members follow directly, with no PTypeChk guard between the Kabe2Data
            ' and Kabe3Data blocks.
            KaidateCnt = 1
            Do
                For SujikaiLstCnt = 0 To Kabe3Count - 1
                    If Kabe3Data(SujikaiLstCnt, 0) = KaidateCnt Then
                        If Kabe3Data(SujikaiLstCnt, 14) = 0 Or Kabe3Data(SujikaiLstCnt, 14) = 1 Then
                        ElseIf Kabe3Data(SujikaiLstCnt, 14) = 2 Then
                            ChkLst(ChkLstCnt, 0) = 1
                            ChkLst(ChkLstCnt, 1) = (Val(Kabe3Data(SujikaiLstCnt, 1)) / 1000) - Val(KijuntenData(1))
                            ChkLst(ChkLstCnt, 2) = (Val(Kabe3Data(SujikaiLstCnt, 2)) / 1000) - Val(KijuntenData(2))
                            ChkLst(ChkLstCnt, 3) = (Val(Kabe3Data(SujikaiLstCnt, 3)) + Val(Kabe3Data(SujikaiLstCnt, 9))) / 1000
                            ChkLst(ChkLstCnt, 4) = (Val(Kabe3Data(SujikaiLstCnt, 4)) / 1000) - Val(KijuntenData(1))
                            ChkLst(ChkLstCnt, 5) = (Val(Kabe3Data(SujikaiLstCnt, 5)) / 1000) - Val(KijuntenData(2))
                            ChkLst(ChkLstCnt, 6) = (Val(Kabe3Data(SujikaiLstCnt, 3)) + Val(Kabe3Data(SujikaiLstCnt, 9))) / 1000

                            ChkLst(ChkLstCnt, 7) = 0
                            ChkLst(ChkLstCnt, 8) = 0
                            ChkLst(ChkLstCnt, 9) = (Val(Kabe3Data(SujikaiLstCnt, 10)) / 1000)
                            ChkLst(ChkLstCnt, 10) = (Val(Kabe3Data(SujikaiLstCnt, 11)) / 1000)
                            ChkLst(ChkLstCnt, 11) = Microsoft.VisualBasic.Left(Kabe3Data(SujikaiLstCnt, 12), InStr(Kabe3Data(SujikaiLstCnt, 12), " ") - 1)
                            ChkLst(ChkLstCnt, 12) = Microsoft.VisualBasic.Left(Kabe3Data(SujikaiLstCnt, 13), InStr(Kabe3Data(SujikaiLstCnt, 13), " ") - 1)
                            ChkLst(ChkLstCnt, 13) = Microsoft.VisualBasic.Left(Kabe3Data(SujikaiLstCnt, 13), InStr(Kabe3Data(SujikaiLstCnt, 13), " ") - 1)
                            ' A type-2 Kabe3Data wall gives one member at column 3 + column 9.
                            ChkLstCnt = ChkLstCnt + 1
                        Else
                            ChkLst(ChkLstCnt, 0) = 1
                            ChkLst(ChkLstCnt, 1) = (Val(Kabe3Data(SujikaiLstCnt, 1)) / 1000) - Val(KijuntenData(1))
                            ChkLst(ChkLstCnt, 2) = (Val(Kabe3Data(SujikaiLstCnt, 2)) / 1000) - Val(KijuntenData(2))
                            ChkLst(ChkLstCnt, 3) = (Val(Kabe3Data(SujikaiLstCnt, 3)) + Val(Kabe3Data(SujikaiLstCnt, 8))) / 1000
                            ChkLst(ChkLstCnt, 4) = (Val(Kabe3Data(SujikaiLstCnt, 4)) / 1000) - Val(KijuntenData(1))
                            ChkLst(ChkLstCnt, 5) = (Val(Kabe3Data(SujikaiLstCnt, 5)) / 1000) - Val(KijuntenData(2))
                            ChkLst(ChkLstCnt, 6) = (Val(Kabe3Data(SujikaiLstCnt, 3)) + Val(Kabe3Data(SujikaiLstCnt, 8))) / 1000

                            ChkLst(ChkLstCnt, 7) = 0
                            ChkLst(ChkLstCnt, 8) = 0
                            ChkLst(ChkLstCnt, 9) = (Val(Kabe3Data(SujikaiLstCnt, 10)) / 1000)
                            ChkLst(ChkLstCnt, 10) = (Val(Kabe3Data(SujikaiLstCnt, 11)) / 1000)
                            ChkLst(ChkLstCnt, 11) = Microsoft.VisualBasic.Left(Kabe3Data(SujikaiLstCnt, 12), InStr(Kabe3Data(SujikaiLstCnt, 12), " ") - 1)
                            ChkLst(ChkLstCnt, 12) = Microsoft.VisualBasic.Left(Kabe3Data(SujikaiLstCnt, 13), InStr(Kabe3Data(SujikaiLstCnt, 13), " ") - 1)
                            ChkLst(ChkLstCnt, 13) = Microsoft.VisualBasic.Left(Kabe3Data(SujikaiLstCnt, 13), InStr(Kabe3Data(SujikaiLstCnt, 13), " ") - 1)
                            ChkLstCnt = ChkLstCnt + 1

                            ChkLst(ChkLstCnt, 0) = 1
                            ChkLst(ChkLstCnt, 1) = (Val(Kabe3Data(SujikaiLstCnt, 1)) / 1000) - Val(KijuntenData(1))
                            ChkLst(ChkLstCnt, 2) = (Val(Kabe3Data(SujikaiLstCnt, 2)) / 1000) - Val(KijuntenData(2))
                            ChkLst(ChkLstCnt, 3) = (Val(Kabe3Data(SujikaiLstCnt, 3)) + Val(Kabe3Data(SujikaiLstCnt, 8)) + Val(Kabe3Data(SujikaiLstCnt, 9))) / 1000
                            ChkLst(ChkLstCnt, 4) = (Val(Kabe3Data(SujikaiLstCnt, 4)) / 1000) - Val(KijuntenData(1))
                            ChkLst(ChkLstCnt, 5) = (Val(Kabe3Data(SujikaiLstCnt, 5)) / 1000) - Val(KijuntenData(2))
                            ChkLst(ChkLstCnt, 6) = (Val(Kabe3Data(SujikaiLstCnt, 3)) + Val(Kabe3Data(SujikaiLstCnt, 8)) + Val(Kabe3Data(SujikaiLstCnt, 9))) / 1000

                            ChkLst(ChkLstCnt, 7) = 0
                            ChkLst(ChkLstCnt, 8) = 0
                            ChkLst(ChkLstCnt, 9) = (Val(Kabe3Data(SujikaiLstCnt, 10)) / 1000)
                            ChkLst(ChkLstCnt, 10) = (Val(Kabe3Data(SujikaiLstCnt, 11)) / 1000)
                            ChkLst(ChkLstCnt, 11) = Microsoft.VisualBasic.Left(Kabe3Data(SujikaiLstCnt, 12), InStr(Kabe3Data(SujikaiLstCnt, 12), " ") - 1)
                            ChkLst(ChkLstCnt, 12) = Microsoft.VisualBasic.Left(Kabe3Data(SujikaiLstCnt, 13), InStr(Kabe3Data(SujikaiLstCnt, 13), " ") - 1)
                            ChkLst(ChkLstCnt, 13) = Microsoft.VisualBasic.Left(Kabe3Data(SujikaiLstCnt, 13), InStr(Kabe3Data(SujikaiLstCnt, 13), " ") - 1)
                            ChkLstCnt = ChkLstCnt + 1
                        End If

                    End If
                Next

                If KaidateCnt = 1 And Kaidate = 0 Then
                    Exit Do
                ElseIf KaidateCnt = 2 And Kaidate = 1 Then
                    Exit Do
                Else
                    KaidateCnt = KaidateCnt + 1
                End If

            Loop Until KaidateCnt > 3
        End If

        If PTypeChk <> 1 Then Pswkakunin1()
        If PTypeChk <> 10 Then Exit Sub

        ' ChkLst rows join the frame list only after the duplicate check, so they always come
        ' after the columns and OukaZaiData members.
        If ChkLstCnt <> 0 Then
            ' The check runs over all ChkLstCnt rows, including rows already cleared earlier in
            ' the same pass.
            For SujikaiLstCnt1 = 0 To ChkLstCnt - 1
                ' Comparison is late-bound on Object values, so two heights computed the same way
                ' from identical data, such as 0.6 from 0 and 600, compare equal.
                For SujikaiLstCnt = 0 To ChkLstCnt - 1
                    ' Rows match on columns 1 to 6 only. Values are compared exactly as stored,
                    ' and start and end must be in the same order to count as a match. When two
                    ' rows match, only the row of the outer loop is cleared. On later passes the
                    ' other copy is compared against a cleared row, so it survives. With three
                    ' copies a, b and c, rows a and b are cleared and c is kept. With the 301-row
                    ' limit this is at most about 90,000 comparisons.
                    If SujikaiLstCnt1 <> SujikaiLstCnt And ChkLst(SujikaiLstCnt1, 1) = ChkLst(SujikaiLstCnt, 1) And ChkLst(SujikaiLstCnt1, 2) = ChkLst(SujikaiLstCnt, 2) And ChkLst(SujikaiLstCnt1, 3) = ChkLst(SujikaiLstCnt, 3) And ChkLst(SujikaiLstCnt1, 4) = ChkLst(SujikaiLstCnt, 4) And ChkLst(SujikaiLstCnt1, 5) = ChkLst(SujikaiLstCnt, 5) And ChkLst(SujikaiLstCnt1, 6) = ChkLst(SujikaiLstCnt, 6) Then
                        ' Clearing all 14 columns to 0 sets the six coordinates to 0, which is the
                        ' mark the copy loop below uses to skip the row.
                        For ColCnt = 0 To 13
                            ChkLst(SujikaiLstCnt1, ColCnt) = 0
                        Next
                    End If
                Next
            Next

            If PTypeChk <> 1 Then Pswkakunin1()
            If PTypeChk <> 10 Then Exit Sub

            For SujikaiLstCnt1 = 0 To ChkLstCnt - 1
                ' A row whose six coordinates are all 0 is treated as cleared and skipped. That
                ' drops any member that really has both ends at the reference point at height 0.
                ' Kept rows are appended after the column and OukaZaiData rows already in
                ' SujikaiLst, and SujikaiLst1Cnt goes on counting them for the [frame] header.
                If ChkLst(SujikaiLstCnt1, 1) = 0 And ChkLst(SujikaiLstCnt1, 2) = 0 And ChkLst(SujikaiLstCnt1, 3) = 0 And ChkLst(SujikaiLstCnt1, 4) = 0 And ChkLst(SujikaiLstCnt1, 5) = 0 And ChkLst(SujikaiLstCnt1, 6) = 0 Then
                Else
                    ' A kept row carries its kind code 1, its zeros in columns 7 and 8 and its
                    ' text fields across unchanged.
                    For ColCnt = 0 To 13
                        SujikaiLst(SujikaiLst1Cnt, ColCnt) = ChkLst(SujikaiLstCnt1, ColCnt)
                    Next
                    SujikaiLst1Cnt = SujikaiLst1Cnt + 1
                End If
            Next
        End If

        If PTypeChk <> 1 Then Pswkakunin1()
        If PTypeChk <> 10 Then Exit Sub

        FileName = "D:\test.csv"

        If PTypeChk <> 1 Then Pswkakunin()
        If PTypeChk <> 10 Then Exit Sub

        ' The final target is the file named FileName2 on WallStatDRIVE.
        CurDir1 = WallStatDRIVE & "\" & FileName2

        ' The current user's Templates folder is looked up at run time.
        CurDir2 = System.Environment.GetFolderPath(System.Environment.SpecialFolder.Templates)

        ' When the Templates folder exists and FozonHenkoChk is False, the file is first written
        ' under Templates and moved to the target afterwards. Otherwise it is written straight to
        ' the target.
        If System.IO.Directory.Exists(CurDir2) And Not FozonHenkoChk Then
            ' The temporary file keeps the name FileName2, so only the folder differs from
            ' CurDir1.
            FileName = System.Environment.GetFolderPath(System.Environment.SpecialFolder.Templates) & "\" & FileName2
        Else
            ' When FozonHenkoChk is True or the Templates folder is missing, the writer opens
            ' CurDir1 directly and no copy step follows.
            FileName = CurDir1
        End If

        If PTypeChk <> 1 Then Pswkakunin()
        If PTypeChk <> 10 Then Exit Sub

        '
        '    '＊ Wallstatデータの出力（開始座標）
        '
        Try
            ' On .NET Framework, GetEncoding returns Shift_JIS without extra registration. Numbers
            ' are formatted with the current culture, so the decimal separator follows the system
            ' settings.
            Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding("Shift_JIS")
            ' Passing False overwrites any existing file at this path.
            Dim SW As New System.IO.StreamWriter(FileName, False, enc)

            '＊ フレームヘッダー部

            SW.Write("[weight]")
            SW.Write(",")
            ' The first header line holds "[weight]", the storey count Kaidate + 1, and the
            ' Text柱間寸法 value in metres.
            SW.Write(Val(Kaidate) + 1)
            SW.Write(",")
            ' With 910 entered, the value written is 0.91.
            SW.Write(Val(Text柱間寸法.Text) / 1000)
            SW.Write(vbCrLf)
            ' The second line lists level heights in metres starting at 0. For two storeys of 2900
            ' and 2800 it reads 0,2.9,5.7. The number of values after 0 equals the storey count.
            SW.Write("0")
            SW.Write(",")
            ' Each level is a running sum taken again from the text boxes rather than from 床荷重 and
            ' the related variables, though the sums are the same.
            SW.Write(Val(Text１階高.Text) / 1000)
            ' Kaidate 0 writes only 0 and the first level, and Kaidate 1 adds the second level.
            ' Any other value adds the second and third, so 2900, 2800 and 2700 give
            ' 0,2.9,5.7,8.4.
            If Kaidate = 0 Then
            ElseIf Kaidate = 1 Then
                SW.Write(",")
                SW.Write((Val(Text１階高.Text) + Val(Text２階高.Text)) / 1000)
            Else
                SW.Write(",")
                SW.Write((Val(Text１階高.Text) + Val(Text２階高.Text)) / 1000)
                SW.Write(",")
                SW.Write((Val(Text１階高.Text) + Val(Text２階高.Text) + Val(Text３階高.Text)) / 1000)
            End If

            SW.Write(vbCrLf)
            ' The third line holds one weight per storey and then the R value, all written as
            ' entered, with no unit conversion.
            SW.Write(Val(Text１階建物重量.Text))
            ' Kaidate 0 writes one storey weight, Kaidate 1 two and any other value three, always
            ' followed by the R-storey weight. Weights of 120 and 90 with R 30 and Kaidate 1 give
            ' 120,90,30.
            If Kaidate = 0 Then
            Else
                SW.Write(",")
                SW.Write(Val(Text２階建物重量.Text))
                If Kaidate = 1 Then
                Else
                    SW.Write(",")
                    SW.Write(Val(Text３階建物重量.Text))
                End If
            End If
            SW.Write(",")
            SW.Write(Val(TextＲ階建物重量.Text))
            SW.Write(vbCrLf)

            SW.Write("[frame]")
            SW.Write(",")
            ' This count includes the wall-edge members added after the duplicate check.
            SW.Write(SujikaiLst1Cnt)
            SW.Write(vbCrLf)

            If SujikaiLst1Cnt > 0 Then
                ' Each frame row is written as 14 fields in SujikaiLst column order: kind, start
                ' x, y, z, end x, y, z, columns 7 and 8, two metre values and three text fields.
                For SujikaiLstCnt = 0 To SujikaiLst1Cnt - 1
                    For ColCnt = 0 To 13
                        SW.Write(SujikaiLst(SujikaiLstCnt, ColCnt))
                        ' Leaving the loop at column 13 keeps a trailing comma off each row.
                        If ColCnt = 13 Then
                            Exit For
                        End If
                        SW.Write(",")
                    Next
                    SW.Write(vbCrLf)
                Next
            End If

            ' Every section header is written even when its list is empty, and is then followed by
            ' a count of 0 and no rows.
            SW.Write("[wall]")
            SW.Write(",")
            SW.Write(SujikaiLst1Chk)
            SW.Write(vbCrLf)

            If SujikaiLst1Chk > 0 Then
                For SujikaiLstCnt = 0 To SujikaiLst1Chk - 1
                    For ColCnt = 0 To 8
                        ' Rows from walls and from unflagged floors are written as seven fields.
                        ' Flagged floor rows go on to columns 7 and 8.
                        SW.Write(SujikaiLst1(SujikaiLstCnt, ColCnt))
                        ' A row whose column 7 is 0 or less stops after column 6. Only flagged
                        ' floor rows carry columns 7 and 8.
                        If ColCnt = 6 Then
                            ' A flagged storey-2 floor with arrow ← and a 2900 mm first storey
                            ' reaches columns 7 and 8 with the values 3 and -2.9.
                            If Val(SujikaiLst1(SujikaiLstCnt, 7)) <= 0 Then
                                Exit For
                            End If
                        End If
                        SW.Write(",")
                    Next
                    SW.Write(vbCrLf)
                Next
            End If
            '*  部材（壁）追加             v13.20 UPD START
            SW.Write("[wall2]")
            SW.Write(",")
            SW.Write(SujikaiLst1aChk)
            SW.Write(vbCrLf)
            ' [wall2] rows follow the same seven-or-nine-field rule as [wall].
            If SujikaiLst1aChk > 0 Then
                For SujikaiLstCnt = 0 To SujikaiLst1aChk - 1
                    For ColCnt = 0 To 8
                        SW.Write(SujikaiLst1a(SujikaiLstCnt, ColCnt))
                        If ColCnt = 6 Then
                            If Val(SujikaiLst1a(SujikaiLstCnt, 7)) <= 0 Then
                                Exit For
                            End If
                        End If
                        SW.Write(",")
                    Next
                    SW.Write(vbCrLf)
                Next
            End If
            '*  部材（壁）追加             v13.20 UPD END

            SW.Write("[wall3]")
            SW.Write(",")
            SW.Write(SujikaiLst2Chk)
            SW.Write(vbCrLf)

            If SujikaiLst2Chk > 0 Then
                For SujikaiLstCnt = 0 To SujikaiLst2Chk - 1
                    ' Rows in [wall3], [brace] and [damper] always have 7 fields.
                    For ColCnt = 0 To 6
                        SW.Write(SujikaiLst2(SujikaiLstCnt, ColCnt))
                        If ColCnt = 6 Then
                            Exit For
                        End If
                        SW.Write(",")
                    Next
                    SW.Write(vbCrLf)
                Next
            End If

            ' The braces from SujikaiData go here, in the order built at the start of the sub.
            SW.Write("[brace]")
            SW.Write(",")
            SW.Write(FoundationLstCnt)
            SW.Write(vbCrLf)

            If FoundationLstCnt > 0 Then
                For SujikaiLstCnt = 0 To FoundationLstCnt - 1
                    For ColCnt = 0 To 6
                        SW.Write(FoundationLst(SujikaiLstCnt, ColCnt))
                        If ColCnt = 6 Then
                            Exit For
                        End If
                        SW.Write(",")
                    Next
                    SW.Write(vbCrLf)
                Next
            End If

            ' The damper rows from SeisinData are the last section in the file.
            SW.Write("[damper]")
            SW.Write(",")
            SW.Write(DamperLstCnt)
            SW.Write(vbCrLf)

            If DamperLstCnt > 0 Then
                For SujikaiLstCnt = 0 To DamperLstCnt - 1
                    For ColCnt = 0 To 6
                        SW.Write(DamperLst(SujikaiLstCnt, ColCnt))
                        If ColCnt = 6 Then
                            Exit For
                        End If
                        SW.Write(",")
                    Next
                    SW.Write(vbCrLf)
                Next
            End If

            ' Close flushes the buffered text to disk, so the copy below reads the complete file.
            SW.Close()
        Catch ex As Exception
            ' Any exception while writing shows its message and ends the sub, so the copy and the
            ' completion message below are skipped.
            MsgBox(ex.Message)
            Exit Sub
        End Try

        '
        '    '＊ フォルダ No がＶｅｒ．９以前、および 連動ファイル作成オフの場合のテンポラリファイル削除
        '

        If System.IO.Directory.Exists(CurDir2) And Not FozonHenkoChk Then
            ' Copying and then deleting acts as a move that overwrites the target.
            System.IO.File.Copy(FileName, CurDir1, True)
            ' Deleting the temporary file leaves the output only at CurDir1. Copy and Delete run
            ' outside the Try, so an error from either is not caught here, and the completion
            ' message is then not shown.
            System.IO.File.Delete(FileName)
        End If
        ' This message appears only after the file has been written without a caught error.
        System.Windows.Forms.MessageBox.Show("wallstatデータ出力が、完了しました。", "情報", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Information)
    End Sub
End Class
