Imports System.Runtime.InteropServices
Imports System.Drawing.Printing
Imports System.Math

Partial Public Class maincad
    Inherits System.Windows.Forms.Form

#Region "<内壁開口面積計算>"
    ''' <summary>
    ''' Sums an area total for one of three text boxes, chosen by the clicked button's Tag, over the
    ''' wall segments in Kabe1Data, Kabe2Data and Kabe3Data that lie along KabetyoData segments
    ''' whose column 7 is 2. The Tag and the shared Kaidate value pick a level number that every
    ''' row's column 0 must match. Each matching KabetyoData segment goes to one of three geometric
    ''' branches: constant columns 2/5, constant columns 1/4, or sloped. Each branch collects the
    ''' collinear walls inside the segment's span. Each accepted wall adds its length times column
    ''' 9, truncated to two decimals, and Kabe2 and Kabe3 walls are skipped when they repeat an
    ''' already stored Kabe1 or Kabe2 wall.
    ''' </summary>
    Private Sub Button内壁開口計算1_Click(sender As System.Object, e As System.EventArgs) Handles Button内壁開口計算1.Click, Button内壁開口計算3.Click, Button内壁開口計算2.Click
        Dim i As Integer
        Dim i1 As Integer
        ' openingArea accumulates over every matching KabetyoData segment in this click and is the
        ' only value shown at the end. wallLength holds the straight-line length of the current
        ' wall, and only the sloped branches use it; the axis-aligned branches take the span
        ' difference directly.
        Dim openingArea, wallLength As Single
        ' Ordered span of the wall under test along the axis the branch varies: kb1y2 always holds
        ' the smaller end and kb1y1 the larger, whichever endpoint column held which value. In the
        ' axis-aligned branches the duplicate searches compare other walls against this same pair,
        ' so both must be set before a search starts.
        Dim kb1y1, kb1y2 As Single
        ' Slope of the KabetyoData segment, truncated to three decimals. It is dY/dX in the
        ' shallow sloped branch and dX/dY in the steep one, and it is recomputed for each wall
        ' that passes the window test.
        Dim rangeAngle As Double
        Dim crossNum As Integer
        ' Re_joint_node and crossKb_node hold one segment's endpoints in the same index layout as
        ' the data rows: 1 and 2 for one endpoint, 4 and 5 for the other. They are reordered so
        ' that indices 1/2 are the lower end along the sorting axis. Indices 0 and 3 are never
        ' used.
        Dim Re_joint_node() As Single
        Dim crossKb_node() As Single
        Dim antiKaidateNum As Integer
        ' crossFlag becomes 1 once a Kabe1 or Kabe2 wall has been counted for the current
        ' KabetyoData segment. While it is 0, the first in-range wall is added without any
        ' duplicate search. Kabe3 walls read it but never set it.
        Dim crossFlag As Integer
        Dim rangeMax, rangeMin As Single
        Dim crossX, crossY As Single
        ' touchFlag records that the wall under test has exactly the same endpoints as a stored
        ' Kabe1 wall, or, for a Kabe3 wall, a stored Kabe2 wall. When it is set, the wall's area
        ' is not added a second time.
        Dim touchFlag As Boolean


        ' Every accumulator starts at zero on each click, so nothing from an earlier calculation
        ' or another button carries into this total.
        openingArea = 0
        wallLength = 0
        rangeMax = 0
        rangeMin = 0
        kb1y1 = 0
        kb1y2 = 0
        rangeAngle = 0
        crossX = 0
        crossY = 0
        ' ReDim with upper bound 5 gives indices 0 to 5, enough for the 1, 2, 4, 5 layout that
        ' mirrors the data row columns.
        ReDim crossKb_node(5)

        ReDim Re_joint_node(5)

        ' With no KabetyoData rows the handler returns before the output step, so the target text
        ' box keeps whatever it showed before.
        If KabetyoCount = 0 Then Exit Sub

        ' Also returns early when Kabe1 and Kabe2 are both empty, even if Kabe3 has rows. Kabe3
        ' walls are therefore never totalled on their own, and the text box is left unchanged.
        If Kabe1Count = 0 And Kabe2Count = 0 Then Exit Sub

        ' Maps the button Tag and Kaidate to the level number compared with column 0 of every data
        ' row. Tag 20 gives Kaidate + 1 for Kaidate 0 to 2. Tag 21 gives Kaidate itself for
        ' Kaidate 1 or 2. Tag 22 always gives 1. Any other combination leaves antiKaidateNum at
        ' its Integer default of 0; for example, tag 21 with Kaidate 0 matches only rows whose
        ' column 0 is 0.
        Select Case sender.tag
            Case 20
                If Kaidate = 0 Then
                    antiKaidateNum = 1
                ElseIf Kaidate = 1 Then
                    antiKaidateNum = 2
                ElseIf Kaidate = 2 Then
                    antiKaidateNum = 3
                End If
            Case 21
                If Kaidate = 1 Then
                    antiKaidateNum = 1
                ElseIf Kaidate = 2 Then
                    antiKaidateNum = 2
                End If
            Case 22
                antiKaidateNum = 1
        End Select

        ' Each KabetyoData row on the chosen level whose column 7 equals 2 is handled on its own:
        ' its walls are collected and added to the shared total, and crossFlag is reset for that
        ' row. Rows failing the filter contribute nothing. The three branches below split these
        ' rows by whether column 2 equals column 5, column 1 equals column 4, or neither.
        For i = 0 To KabetyoCount - 1
            '開口が無い開口高さの場合
            If KabetyoData(i, 0) = antiKaidateNum And KabetyoData(i, 7) = 2 Then

                '垂直の開口高さの場合
                If KabetyoData(i, 2) = KabetyoData(i, 5) Then
                    ' Branch for segments whose columns 2 and 5 are equal. The segment runs along
                    ' columns 1/4, and its extent there becomes [rangeMin, rangeMax] whichever
                    ' endpoint is stored first; a segment stored from 3640 to 0 gives rangeMin 0
                    ' and rangeMax 3640.
                    If Val(KabetyoData(i, 1)) < Val(KabetyoData(i, 4)) Then
                        rangeMin = Val(KabetyoData(i, 1))
                        rangeMax = Val(KabetyoData(i, 4))
                    Else
                        rangeMin = Val(KabetyoData(i, 4))
                        rangeMax = Val(KabetyoData(i, 1))
                    End If

                    ' Reset here so that the first wall counted for this segment skips the
                    ' duplicate search.
                    crossFlag = 0

                    '交点
                    If Kabe1Count <> 0 Then
                        ' A Kabe1 wall qualifies when it is on the same level and its column 14
                        ' value exceeds 1. It must also be constant in columns 2/5 itself, with
                        ' that constant within SakuzuGosa of the segment's; if SakuzuGosa were 5
                        ' and the segment sat at 1000, walls at 995 to 1005 would qualify.
                        For crossNum = 0 To Kabe1Count - 1
                            If Kabe1Data(crossNum, 0) = antiKaidateNum And Val(Kabe1Data(crossNum, 14)) > 1 And _
                            KabetyoData(i, 2) - SakuzuGosa <= Kabe1Data(crossNum, 2) And KabetyoData(i, 2) + SakuzuGosa >= Kabe1Data(crossNum, 2) And _
                            Kabe1Data(crossNum, 2) = Kabe1Data(crossNum, 5) Then

                                ' Orders the wall's column 1/4 values into kb1y2 (smaller) and
                                ' kb1y1 (larger), so the containment test below does not depend on
                                ' which end the wall was stored from.
                                If Val(Kabe1Data(crossNum, 1)) < Val(Kabe1Data(crossNum, 4)) Then
                                    kb1y2 = Val(Kabe1Data(crossNum, 1))
                                    kb1y1 = Val(Kabe1Data(crossNum, 4))
                                Else
                                    kb1y2 = Val(Kabe1Data(crossNum, 4))
                                    kb1y1 = Val(Kabe1Data(crossNum, 1))
                                End If

                                ' Only walls lying entirely inside the segment's span count; a
                                ' wall that only partly overlaps is skipped. For a span of 0 to
                                ' 3640, a wall from 910 to 2730 is counted, while one from -910 to
                                ' 910 is not.
                                If rangeMin <= kb1y2 And kb1y1 <= rangeMax Then
                                    ' Each counted Kabe1 wall adds its span times column 9,
                                    ' divided by 10000, then truncated by Fix and divided by 100,
                                    ' before it joins the sum. A span of 1820 with column 9 of
                                    ' 2400 gives 1820*2400/10000 = 436.8, Fix gives 436, so 4.36
                                    ' is added. Kabe1 walls are never duplicate-checked, and
                                    ' several may be counted for one segment.
                                    crossFlag = 1

                                    '壁の開口面積
                                    openingArea = openingArea + Fix(System.Math.Abs(kb1y1 - kb1y2) * Kabe1Data(crossNum, 9) / 10000) / 100

                                End If
                            End If


                        Next
                    End If

                    '壁(差し筋)
                    If Kabe2Count <> 0 Then
                        ' Kabe2 walls use the same qualifying and containment tests as the Kabe1
                        ' pass above. Whether they are added depends on crossFlag and, after the
                        ' first one, on the duplicate search.
                        For crossNum = 0 To Kabe2Count - 1
                            If Kabe2Data(crossNum, 0) = antiKaidateNum And Val(Kabe2Data(crossNum, 14)) > 1 And _
                            KabetyoData(i, 2) - SakuzuGosa <= Kabe2Data(crossNum, 2) And KabetyoData(i, 2) + SakuzuGosa >= Kabe2Data(crossNum, 2) And _
                            Kabe2Data(crossNum, 2) = Kabe2Data(crossNum, 5) Then
                                If Val(Kabe2Data(crossNum, 1)) < Val(Kabe2Data(crossNum, 4)) Then
                                    kb1y2 = Val(Kabe2Data(crossNum, 1))
                                    kb1y1 = Val(Kabe2Data(crossNum, 4))
                                Else
                                    kb1y2 = Val(Kabe2Data(crossNum, 4))
                                    kb1y1 = Val(Kabe2Data(crossNum, 1))
                                End If

                                If rangeMin <= kb1y2 And kb1y1 <= rangeMax Then
                                    ' If no Kabe1 wall was counted for this segment, the first
                                    ' contained Kabe2 wall is added directly and sets crossFlag.
                                    ' Every later Kabe2 wall on the segment then goes through the
                                    ' duplicate search.
                                    If crossFlag = 0 Then
                                        crossFlag = 1

                                        '壁の開口面積
                                        openingArea = openingArea + Fix((System.Math.Abs(kb1y1 - kb1y2) * Kabe2Data(crossNum, 9)) / 10000) / 100
                                    Else
                                        '下の壁と上のの壁が上,、下接点の場合は開口面積を計算しない
                                        If crossFlag = 1 Then
                                            ' Looks for a Kabe1 wall on the same level whose
                                            ' constant column 2/5 equals the segment's exactly,
                                            ' with no SakuzuGosa, and whose ordered span equals
                                            ' kb1y2..kb1y1 exactly. This search does not apply the
                                            ' column 14 filter, so any such Kabe1 row suppresses
                                            ' the Kabe2 wall.
                                            touchFlag = False
                                            For i1 = 0 To Kabe1Count - 1
                                                If Kabe1Data(i1, 0) = antiKaidateNum And KabetyoData(i, 2) = Kabe1Data(i1, 2) And _
                                                Kabe1Data(i1, 2) = Kabe1Data(i1, 5) Then

                                                    ' The Kabe1 wall's endpoints are compared in its own
                                                    ' stored order. When column 1 is smaller, kb1y2 must
                                                    ' equal column 1 and kb1y1 column 4; otherwise,
                                                    ' including equal values, the comparison is
                                                    ' reversed. A mismatch moves on to the next Kabe1
                                                    ' row, and a match ends the search.
                                                    If Val(Kabe1Data(i1, 1)) < Val(Kabe1Data(i1, 4)) Then
                                                        If Not (kb1y2 = Val(Kabe1Data(i1, 1)) And kb1y1 = Val(Kabe1Data(i1, 4))) Then
                                                            Continue For
                                                        End If
                                                        touchFlag = True
                                                        Exit For
                                                    Else
                                                        If kb1y2 = Val(Kabe1Data(i1, 4)) And kb1y1 = Val(Kabe1Data(i1, 1)) Then
                                                            touchFlag = True
                                                            Exit For
                                                        End If
                                                    End If
                                                End If
                                            Next
                                            ' Adds the Kabe2 wall only when no identical Kabe1
                                            ' wall was found. The amount is computed as in the
                                            ' Kabe1 pass, but with Kabe2's column 9.
                                            If Not touchFlag Then
                                                openingArea = openingArea + Fix((System.Math.Abs(kb1y1 - kb1y2) * Kabe2Data(crossNum, 9)) / 10000) / 100
                                            End If
                                        End If
                                    End If


                                End If
                            End If
                        Next
                    End If


                    '壁(控柱CH)内側
                    If Kabe3Count <> 0 Then
                        ' Kabe3 walls must pass the same level, column 14, constant-column and
                        ' containment tests. This pass runs whenever Kabe3 has rows, since the
                        ' early exit looked only at Kabe1 and Kabe2.
                        For crossNum = 0 To Kabe3Count - 1
                            If Kabe3Data(crossNum, 0) = antiKaidateNum And Val(Kabe3Data(crossNum, 14)) > 1 And _
                            KabetyoData(i, 2) - SakuzuGosa <= Kabe3Data(crossNum, 2) And KabetyoData(i, 2) + SakuzuGosa >= Kabe3Data(crossNum, 2) And _
                            Kabe3Data(crossNum, 2) = Kabe3Data(crossNum, 5) Then
                                If Val(Kabe3Data(crossNum, 1)) < Val(Kabe3Data(crossNum, 4)) Then
                                    kb1y2 = Val(Kabe3Data(crossNum, 1))
                                    kb1y1 = Val(Kabe3Data(crossNum, 4))
                                Else
                                    kb1y2 = Val(Kabe3Data(crossNum, 4))
                                    kb1y1 = Val(Kabe3Data(crossNum, 1))
                                End If

                                If rangeMin <= kb1y2 And kb1y1 <= rangeMax Then
                                    ' With nothing counted yet, each contained Kabe3 wall is added
                                    ' directly. crossFlag stays 0 here, so every Kabe3 wall met in
                                    ' that state is added without a duplicate search.
                                    If crossFlag = 0 Then
                                        openingArea = openingArea + Fix((System.Math.Abs(kb1y1 - kb1y2) * Kabe3Data(crossNum, 9)) / 10000) / 100
                                    Else
                                        '下の壁と上のの壁が上,、下接点の場合は開口面積を計算しない
                                        If crossFlag = 1 Then
                                            ' Once a Kabe1 or Kabe2 wall has been counted, a Kabe3
                                            ' wall is added only if it repeats no Kabe1 wall and,
                                            ' when that search fails, no Kabe2 wall. Both searches
                                            ' match the constant column and the ordered span
                                            ' exactly.
                                            touchFlag = False
                                            For i1 = 0 To Kabe1Count - 1
                                                If Kabe1Data(i1, 0) = antiKaidateNum And KabetyoData(i, 2) = Kabe1Data(i1, 2) And _
                                                Kabe1Data(i1, 2) = Kabe1Data(i1, 5) Then

                                                    If Val(Kabe1Data(i1, 1)) < Val(Kabe1Data(i1, 4)) Then
                                                        If Not (kb1y2 = Val(Kabe1Data(i1, 1)) And kb1y1 = Val(Kabe1Data(i1, 4))) Then
                                                            Continue For
                                                        End If
                                                        touchFlag = True
                                                        Exit For
                                                    Else
                                                        If kb1y2 = Val(Kabe1Data(i1, 4)) And kb1y1 = Val(Kabe1Data(i1, 1)) Then
                                                            touchFlag = True
                                                            Exit For
                                                        End If
                                                    End If
                                                End If
                                            Next

                                            If Not touchFlag Then
                                                ' Runs only when the Kabe1 search found no match. It
                                                ' applies the same exact-endpoint test to Kabe2 rows
                                                ' of the same level, including the stored-order rule
                                                ' for each row.
                                                For i1 = 0 To Kabe2Count - 1
                                                    If Kabe2Data(i1, 0) = antiKaidateNum And KabetyoData(i, 2) = Kabe2Data(i1, 2) And _
                                                    Kabe2Data(i1, 2) = Kabe2Data(i1, 5) Then

                                                        If Val(Kabe2Data(i1, 1)) < Val(Kabe2Data(i1, 4)) Then
                                                            If Not (kb1y2 = Val(Kabe2Data(i1, 1)) And kb1y1 = Val(Kabe2Data(i1, 4))) Then
                                                                Continue For
                                                            End If
                                                            touchFlag = True
                                                            Exit For
                                                        Else
                                                            If kb1y2 = Val(Kabe2Data(i1, 4)) And kb1y1 = Val(Kabe2Data(i1, 1)) Then
                                                                touchFlag = True
                                                                Exit For
                                                            End If
                                                        End If
                                                    End If
                                                Next
                                                ' Reached with touchFlag still False only when
                                                ' neither search found an identical wall, so only
                                                ' then does the Kabe3 wall's area join the total.
                                                If Not touchFlag Then
                                                    openingArea = openingArea + Fix((System.Math.Abs(kb1y1 - kb1y2) * Kabe3Data(crossNum, 9)) / 10000) / 100
                                                End If
                                            End If
                                        End If

                                    End If

                                End If
                            End If
                        Next
                    End If

                    '水平な開口
                ElseIf KabetyoData(i, 1) = KabetyoData(i, 4) Then
                    ' Branch for segments whose columns 1 and 4 are equal. The roles of the column
                    ' pairs swap: the span comes from columns 2/5, and walls must be constant in
                    ' columns 1/4 within SakuzuGosa of the segment's value. kb1y2 and kb1y1 now
                    ' hold column 2/5 values.
                    If Val(KabetyoData(i, 2)) < Val(KabetyoData(i, 5)) Then
                        rangeMin = Val(KabetyoData(i, 2))
                        rangeMax = Val(KabetyoData(i, 5))
                    Else
                        rangeMin = Val(KabetyoData(i, 5))
                        rangeMax = Val(KabetyoData(i, 2))
                    End If

                    ' Reset for this row, as in the other axis-aligned branch.
                    crossFlag = 0

                    '交点
                    If Kabe1Count <> 0 Then
                        ' Kabe1 pass for this orientation. Walls must be on the same level, have
                        ' column 14 above 1, and be constant in columns 1/4 near the segment's
                        ' value. They are counted without duplicate checks.
                        For crossNum = 0 To Kabe1Count - 1
                            If Kabe1Data(crossNum, 0) = antiKaidateNum And Val(Kabe1Data(crossNum, 14)) > 1 And _
                            KabetyoData(i, 1) - SakuzuGosa <= Kabe1Data(crossNum, 1) And KabetyoData(i, 1) + SakuzuGosa >= Kabe1Data(crossNum, 1) And _
                            Kabe1Data(crossNum, 1) = Kabe1Data(crossNum, 4) Then
                                If Val(Kabe1Data(crossNum, 2)) < Val(Kabe1Data(crossNum, 5)) Then
                                    kb1y2 = Val(Kabe1Data(crossNum, 2))
                                    kb1y1 = Val(Kabe1Data(crossNum, 5))
                                Else
                                    kb1y2 = Val(Kabe1Data(crossNum, 5))
                                    kb1y1 = Val(Kabe1Data(crossNum, 2))
                                End If

                                ' The wall's ordered column 2/5 span must fall inside [rangeMin,
                                ' rangeMax]. Its amount is the span times column 9 over 10000,
                                ' truncated to two decimals; a span of 2730 with column 9 of 2400
                                ' gives 2730*2400/10000 = 655.2, Fix gives 655, so 6.55 is added.
                                If rangeMin <= kb1y2 And kb1y1 <= rangeMax Then
                                    crossFlag = 1

                                    '壁の開口面積
                                    openingArea = openingArea + Fix((System.Math.Abs(kb1y1 - kb1y2) * Kabe1Data(crossNum, 9)) / 10000) / 100

                                End If
                            End If


                        Next
                    End If

                    '壁(差し筋)
                    If Kabe2Count <> 0 Then
                        ' Kabe2 pass mirrored from the other orientation. If no Kabe1 wall was
                        ' counted, the first contained Kabe2 wall is added and flagged; later ones
                        ' are checked against Kabe1.
                        For crossNum = 0 To Kabe2Count - 1
                            If Kabe2Data(crossNum, 0) = antiKaidateNum And Val(Kabe2Data(crossNum, 14)) > 1 And _
                            KabetyoData(i, 1) - SakuzuGosa <= Kabe2Data(crossNum, 1) And KabetyoData(i, 1) + SakuzuGosa >= Kabe2Data(crossNum, 1) And _
                            Kabe2Data(crossNum, 1) = Kabe2Data(crossNum, 4) Then
                                If Val(Kabe2Data(crossNum, 2)) < Val(Kabe2Data(crossNum, 5)) Then
                                    kb1y2 = Val(Kabe2Data(crossNum, 2))
                                    kb1y1 = Val(Kabe2Data(crossNum, 5))
                                Else
                                    kb1y2 = Val(Kabe2Data(crossNum, 5))
                                    kb1y1 = Val(Kabe2Data(crossNum, 2))
                                End If

                                If rangeMin <= kb1y2 And kb1y1 <= rangeMax Then
                                    ' First Kabe2 wall counted for this row when Kabe1 contributed
                                    ' nothing. Setting the flag sends every following Kabe2 wall
                                    ' through the search below.
                                    If crossFlag = 0 Then
                                        crossFlag = 1

                                        '壁の開口面積
                                        openingArea = openingArea + Fix((System.Math.Abs(kb1y1 - kb1y2) * Kabe2Data(crossNum, 9)) / 10000) / 100
                                    Else
                                        '下の壁と上のの壁が上,、下接点の場合は開口面積を計算しない
                                        If crossFlag = 1 Then
                                            ' Exact search over Kabe1 rows that are constant in
                                            ' columns 1/4 at exactly the segment's value. Their
                                            ' columns 2/5 are compared with kb1y2 and kb1y1 in
                                            ' each row's stored order.
                                            touchFlag = False
                                            For i1 = 0 To Kabe1Count - 1
                                                If Kabe1Data(i1, 0) = antiKaidateNum And KabetyoData(i, 1) = Kabe1Data(i1, 1) And _
                                                Kabe1Data(i1, 1) = Kabe1Data(i1, 4) Then
                                                    If Val(Kabe1Data(i1, 2)) < Val(Kabe1Data(i1, 5)) Then
                                                        If Not (kb1y2 = Val(Kabe1Data(i1, 2)) And kb1y1 = Val(Kabe1Data(i1, 5))) Then
                                                            Continue For
                                                        End If
                                                        touchFlag = True
                                                        Exit For
                                                    Else
                                                        If kb1y2 = Val(Kabe1Data(i1, 5)) And kb1y1 = Val(Kabe1Data(i1, 2)) Then
                                                            touchFlag = True
                                                            Exit For
                                                        End If
                                                    End If
                                                End If
                                            Next
                                            ' Only a Kabe2 wall that repeats no Kabe1 wall adds
                                            ' its area.
                                            If Not touchFlag Then
                                                openingArea = openingArea + Fix((System.Math.Abs(kb1y1 - kb1y2) * Kabe2Data(crossNum, 9)) / 10000) / 100
                                            End If
                                        End If

                                    End If


                                End If
                            End If
                        Next
                    End If

                    '壁(控柱CH)内側
                    If Kabe3Count <> 0 Then
                        ' Kabe3 pass for this orientation, with the same rule as before. A wall is
                        ' added directly while crossFlag is 0; otherwise it is checked against
                        ' Kabe1 and then Kabe2.
                        For crossNum = 0 To Kabe3Count - 1
                            If Kabe3Data(crossNum, 0) = antiKaidateNum And Val(Kabe3Data(crossNum, 14)) > 1 And _
                            KabetyoData(i, 1) - SakuzuGosa <= Kabe3Data(crossNum, 1) And KabetyoData(i, 1) + SakuzuGosa >= Kabe3Data(crossNum, 1) And _
                            Kabe3Data(crossNum, 1) = Kabe3Data(crossNum, 4) Then
                                If Val(Kabe3Data(crossNum, 2)) < Val(Kabe3Data(crossNum, 5)) Then
                                    kb1y2 = Val(Kabe3Data(crossNum, 2))
                                    kb1y1 = Val(Kabe3Data(crossNum, 5))
                                Else
                                    kb1y2 = Val(Kabe3Data(crossNum, 5))
                                    kb1y1 = Val(Kabe3Data(crossNum, 2))
                                End If

                                If rangeMin <= kb1y2 And kb1y1 <= rangeMax Then
                                    If crossFlag = 0 Then
                                        openingArea = openingArea + Fix((System.Math.Abs(kb1y1 - kb1y2) * Kabe3Data(crossNum, 9)) / 10000) / 100
                                    Else
                                        '下の壁と上のの壁が上,、下接点の場合は開口面積を計算しない
                                        If crossFlag = 1 Then
                                            ' Kabe1 duplicate search for a Kabe3 wall. It matches
                                            ' the constant column 1/4 exactly, and both column 2/5
                                            ' ends against kb1y2 and kb1y1.
                                            touchFlag = False
                                            For i1 = 0 To Kabe1Count - 1
                                                If Kabe1Data(i1, 0) = antiKaidateNum And KabetyoData(i, 1) = Kabe1Data(i1, 1) And _
                                                Kabe1Data(i1, 1) = Kabe1Data(i1, 4) Then
                                                    If Val(Kabe1Data(i1, 2)) < Val(Kabe1Data(i1, 5)) Then
                                                        If Not (kb1y2 = Val(Kabe1Data(i1, 2)) And kb1y1 = Val(Kabe1Data(i1, 5))) Then
                                                            Continue For
                                                        End If
                                                        touchFlag = True
                                                        Exit For
                                                    Else
                                                        If kb1y2 = Val(Kabe1Data(i1, 5)) And kb1y1 = Val(Kabe1Data(i1, 2)) Then
                                                            touchFlag = True
                                                            Exit For
                                                        End If
                                                    End If
                                                End If
                                            Next

                                            ' Kabe2 duplicate search, reached only when no Kabe1
                                            ' wall matched. It uses the same constant-column and
                                            ' span comparison.
                                            If Not touchFlag Then
                                                For i1 = 0 To Kabe2Count - 1
                                                    If Kabe2Data(i1, 0) = antiKaidateNum And KabetyoData(i, 1) = Kabe2Data(i1, 1) And _
                                                    Kabe2Data(i1, 1) = Kabe2Data(i1, 4) Then
                                                        If Val(Kabe2Data(i1, 2)) < Val(Kabe2Data(i1, 5)) Then
                                                            If Not (kb1y2 = Val(Kabe2Data(i1, 2)) And kb1y1 = Val(Kabe2Data(i1, 5))) Then
                                                                Continue For
                                                            End If
                                                            touchFlag = True
                                                            Exit For
                                                        Else
                                                            If kb1y2 = Val(Kabe2Data(i1, 5)) And kb1y1 = Val(Kabe2Data(i1, 2)) Then
                                                                touchFlag = True
                                                                Exit For
                                                            End If
                                                        End If
                                                    End If
                                                Next
                                                If Not touchFlag Then
                                                    openingArea = openingArea + Fix((System.Math.Abs(kb1y1 - kb1y2) * Kabe3Data(crossNum, 9)) / 10000) / 100
                                                End If
                                            End If
                                        End If

                                    End If

                                End If
                            End If
                        Next
                    End If
                Else
                    '斜めの場合
                    If Abs(KabetyoData(i, 4) - KabetyoData(i, 1)) >= Abs(KabetyoData(i, 5) - KabetyoData(i, 2)) Then
                        ' Sloped segment whose column 1/4 change is at least its column 2/5
                        ' change. Treating columns 1/4 as X and 2/5 as Y, as crossX and crossY do
                        ' below, the endpoints are stored in Re_joint_node with the smaller X
                        ' first. Indices 1/2 are then the left end and 4/5 the right end.
                        If KabetyoData(i, 1) < KabetyoData(i, 4) Then
                            Re_joint_node(1) = KabetyoData(i, 1)
                            Re_joint_node(2) = KabetyoData(i, 2)
                            Re_joint_node(4) = KabetyoData(i, 4)
                            Re_joint_node(5) = KabetyoData(i, 5)
                        Else
                            Re_joint_node(1) = KabetyoData(i, 4)
                            Re_joint_node(2) = KabetyoData(i, 5)
                            Re_joint_node(4) = KabetyoData(i, 1)
                            Re_joint_node(5) = KabetyoData(i, 2)

                        End If

                        ' Reset for this sloped segment; as in the straight branches, it decides
                        ' whether a duplicate search runs.
                        crossFlag = 0
                        '交点


                        If Kabe1Count <> 0 Then
                            For crossNum = 0 To Kabe1Count - 1
                                ' Examines only Kabe1 walls on the level with column 14 above 1.
                                ' There is no position pre-filter; the window and line tests below
                                ' decide.
                                If Kabe1Data(crossNum, 0) = antiKaidateNum And Val(Kabe1Data(crossNum, 14)) > 1 Then


                                    ' Only walls that are shallow in the same sense, with X change
                                    ' at least Y change, can match this segment. Their endpoints
                                    ' are copied to crossKb_node with the smaller X first so they
                                    ' line up with Re_joint_node.
                                    If Abs(Kabe1Data(crossNum, 4) - Kabe1Data(crossNum, 1)) >= Abs(Kabe1Data(crossNum, 5) - Kabe1Data(crossNum, 2)) Then
                                        If Kabe1Data(crossNum, 1) < Kabe1Data(crossNum, 4) Then
                                            crossKb_node(1) = Kabe1Data(crossNum, 1)
                                            crossKb_node(2) = Kabe1Data(crossNum, 2)
                                            crossKb_node(4) = Kabe1Data(crossNum, 4)
                                            crossKb_node(5) = Kabe1Data(crossNum, 5)
                                        Else
                                            crossKb_node(1) = Kabe1Data(crossNum, 4)
                                            crossKb_node(2) = Kabe1Data(crossNum, 5)
                                            crossKb_node(4) = Kabe1Data(crossNum, 1)
                                            crossKb_node(5) = Kabe1Data(crossNum, 2)
                                        End If

                                        ' Both wall Y values must lie between the left end's Y
                                        ' minus SakuzuGosa and the right end's Y plus SakuzuGosa.
                                        ' For a segment from (0,0) to (3000,1000) with SakuzuGosa
                                        ' 1, both must be within -1 to 1001. The slope computed
                                        ' next is dY/dX truncated to three decimals:
                                        ' 1000*1000/3000 = 333.33, Fix gives 333, so 0.333.
                                        If Re_joint_node(2) - SakuzuGosa <= crossKb_node(2) And Re_joint_node(5) + SakuzuGosa >= crossKb_node(2) And _
                                        Re_joint_node(2) - SakuzuGosa <= crossKb_node(5) And Re_joint_node(5) + SakuzuGosa >= crossKb_node(5) Then

                                            '上線の傾き
                                            rangeAngle = Fix((Val(Re_joint_node(5)) - Val(Re_joint_node(2))) * 1000 / (Val(Re_joint_node(4)) - Val(Re_joint_node(1)))) / 1000

                                            ' Case where the wall starts at the segment's left
                                            ' end, with both coordinates within SakuzuGosa. Only
                                            ' the wall's right end then needs testing against the
                                            ' segment's line.
                                            If Val(crossKb_node(1)) >= Val(Re_joint_node(1)) - SakuzuGosa And Val(crossKb_node(1)) <= Val(Re_joint_node(1)) + SakuzuGosa And _
                                            Val(crossKb_node(2)) >= Val(Re_joint_node(2)) - SakuzuGosa And Val(crossKb_node(2)) <= Val(Re_joint_node(2)) + SakuzuGosa Then
                                                ' X offset of the wall's right end from the
                                                ' segment's left end, used with the truncated slope
                                                ' to predict a Y.
                                                crossX = Val(crossKb_node(4)) - Val(Re_joint_node(1))
                                                ' Predicted Y on the segment's line at that X,
                                                ' truncated to one decimal. With slope 0.333 and a
                                                ' wall from (0,0) to (1500,500), crossX is 1500 and
                                                ' crossY is Fix(499.5*10)/10 = 499.5. That matches
                                                ' the wall's 500 when SakuzuGosa is at least 0.5.
                                                crossY = Fix((crossX * rangeAngle + Val(Re_joint_node(2))) * 10) / 10

                                                ' The wall counts as collinear if its right-end Y is
                                                ' within SakuzuGosa of the prediction. Because the
                                                ' slope is cut to three decimals and the prediction
                                                ' to one, the prediction can differ from the exact
                                                ' line by up to about crossX/1000 plus 0.1.
                                                If Val(crossKb_node(5)) - SakuzuGosa <= crossY And Val(crossKb_node(5)) + SakuzuGosa >= crossY Then
                                                    crossFlag = 1

                                                    '壁の開口面積
                                                    wallLength = Sqrt(Abs(Val(crossKb_node(1)) - Val(crossKb_node(4))) ^ 2 + Abs(Val(crossKb_node(2)) - Val(crossKb_node(5))) ^ 2)
                                                    ' Sloped walls add their straight-line length times
                                                    ' column 9. For the (0,0) to (1500,500) wall, the
                                                    ' length is about 1581.14; with column 9 of 2400
                                                    ' that is 379.47, Fix gives 379, so 3.79 is added.
                                                    openingArea = openingArea + Fix(wallLength * Kabe1Data(crossNum, 9) / 10000) / 100

                                                End If

                                            ElseIf Val(crossKb_node(1)) >= Val(Re_joint_node(4)) - SakuzuGosa And Val(crossKb_node(1)) <= Val(Re_joint_node(4)) + SakuzuGosa And _
                                            Val(crossKb_node(2)) >= Val(Re_joint_node(5)) - SakuzuGosa And Val(crossKb_node(2)) <= Val(Re_joint_node(5)) + SakuzuGosa Then

                                                ' Case where the wall starts at the segment's right
                                                ' end. Only the wall's first point is projected onto
                                                ' the line, and that point is already near the
                                                ' segment's right end; the wall's other end is not
                                                ' tested.
                                                crossX = Val(crossKb_node(1)) - Val(Re_joint_node(1))
                                                crossY = Fix((crossX * rangeAngle + Val(Re_joint_node(2))) * 10) / 10

                                                If Val(crossKb_node(2)) - SakuzuGosa <= crossY And Val(crossKb_node(2)) + SakuzuGosa >= crossY Then
                                                    crossFlag = 1

                                                    '壁の開口面積
                                                    wallLength = Sqrt(Abs(Val(crossKb_node(1)) - Val(crossKb_node(4))) ^ 2 + Abs(Val(crossKb_node(2)) - Val(crossKb_node(5))) ^ 2)
                                                    openingArea = openingArea + Fix(wallLength * Kabe1Data(crossNum, 9) / 10000) / 100
                                                End If
                                            Else
                                                ' General case: the wall's left end must lie on the
                                                ' segment's line within SakuzuGosa, and only then is
                                                ' its right end tested.
                                                crossX = Val(crossKb_node(1)) - Val(Re_joint_node(1))
                                                crossY = Fix((crossX * rangeAngle + Val(Re_joint_node(2))) * 10) / 10

                                                If Val(crossKb_node(2)) - SakuzuGosa <= crossY And Val(crossKb_node(2)) + SakuzuGosa >= crossY Then

                                                    ' Projection of the wall's right end. The wall
                                                    ' counts only when both ends pass.
                                                    crossX = Val(crossKb_node(4)) - Val(Re_joint_node(1))
                                                    crossY = Fix((crossX * rangeAngle + Val(Re_joint_node(2))) * 10) / 10

                                                    If Val(crossKb_node(5)) - SakuzuGosa <= crossY And Val(crossKb_node(5)) + SakuzuGosa >= crossY Then
                                                        crossFlag = 1

                                                        '壁の開口面積
                                                        wallLength = Sqrt(Abs(Val(crossKb_node(1)) - Val(crossKb_node(4))) ^ 2 + Abs(Val(crossKb_node(2)) - Val(crossKb_node(5))) ^ 2)
                                                        openingArea = openingArea + Fix(wallLength * Kabe1Data(crossNum, 9) / 10000) / 100
                                                    End If
                                                End If
                                            End If
                                        End If
                                    End If
                                End If

                            Next
                        End If

                        '壁(差し筋)
                        If Kabe2Count <> 0 Then
                            ' Kabe2 pass for a shallow sloped segment, with the same filters and
                            ' endpoint ordering as the Kabe1 pass. Each failed line test moves
                            ' straight to the next wall with Continue For, so only walls that pass
                            ' reach the shared area step after the tests.
                            For crossNum = 0 To Kabe2Count - 1
                                If Kabe2Data(crossNum, 0) = antiKaidateNum And Val(Kabe2Data(crossNum, 14)) > 1 Then
                                    If Abs(Kabe2Data(crossNum, 4) - Kabe2Data(crossNum, 1)) >= Abs(Kabe2Data(crossNum, 5) - Kabe2Data(crossNum, 2)) Then
                                        If Kabe2Data(crossNum, 1) < Kabe2Data(crossNum, 4) Then
                                            crossKb_node(1) = Kabe2Data(crossNum, 1)
                                            crossKb_node(2) = Kabe2Data(crossNum, 2)
                                            crossKb_node(4) = Kabe2Data(crossNum, 4)
                                            crossKb_node(5) = Kabe2Data(crossNum, 5)
                                        Else
                                            crossKb_node(1) = Kabe2Data(crossNum, 4)
                                            crossKb_node(2) = Kabe2Data(crossNum, 5)
                                            crossKb_node(4) = Kabe2Data(crossNum, 1)
                                            crossKb_node(5) = Kabe2Data(crossNum, 2)
                                        End If


                                        ' Same Y window as the Kabe1 pass; walls outside it are
                                        ' skipped before any slope or area work.
                                        If Re_joint_node(2) - SakuzuGosa <= crossKb_node(2) And Re_joint_node(5) + SakuzuGosa >= crossKb_node(2) And _
                                        Re_joint_node(2) - SakuzuGosa <= crossKb_node(5) And Re_joint_node(5) + SakuzuGosa >= crossKb_node(5) Then

                                            '上線の傾き
                                            rangeAngle = Fix((Val(Re_joint_node(5)) - Val(Re_joint_node(2))) * 1000 / (Val(Re_joint_node(4)) - Val(Re_joint_node(1)))) / 1000

                                            ' Left-end match: the wall is skipped unless its right
                                            ' end lies on the line.
                                            If Val(crossKb_node(1)) >= Val(Re_joint_node(1)) - SakuzuGosa And Val(crossKb_node(1)) <= Val(Re_joint_node(1)) + SakuzuGosa And _
                                            Val(crossKb_node(2)) >= Val(Re_joint_node(2)) - SakuzuGosa And Val(crossKb_node(2)) <= Val(Re_joint_node(2)) + SakuzuGosa Then

                                                crossX = Val(crossKb_node(4)) - Val(Re_joint_node(1))
                                                crossY = Fix((crossX * rangeAngle + Val(Re_joint_node(2))) * 10) / 10

                                                If Not (Val(crossKb_node(5)) - SakuzuGosa <= crossY And Val(crossKb_node(5)) + SakuzuGosa >= crossY) Then
                                                    Continue For
                                                End If

                                            ElseIf Val(crossKb_node(1)) >= Val(Re_joint_node(4)) - SakuzuGosa And Val(crossKb_node(1)) <= Val(Re_joint_node(4)) + SakuzuGosa And _
                                            Val(crossKb_node(2)) >= Val(Re_joint_node(5)) - SakuzuGosa And Val(crossKb_node(2)) <= Val(Re_joint_node(5)) + SakuzuGosa Then

                                                crossX = Val(crossKb_node(1)) - Val(Re_joint_node(1))
                                                crossY = Fix((crossX * rangeAngle + Val(Re_joint_node(2))) * 10) / 10

                                                ' Right-end match: the wall is skipped unless its
                                                ' first point lies on the line.
                                                If Not (Val(crossKb_node(2)) - SakuzuGosa <= crossY And Val(crossKb_node(2)) + SakuzuGosa >= crossY) Then
                                                    Continue For
                                                End If
                                            Else

                                                ' General case: the left end and then the right end
                                                ' must both lie on the line. Failing the first test
                                                ' skips the wall at once.
                                                crossX = Val(crossKb_node(1)) - Val(Re_joint_node(1))
                                                crossY = Fix((crossX * rangeAngle + Val(Re_joint_node(2))) * 10) / 10

                                                If Val(crossKb_node(2)) - SakuzuGosa <= crossY And Val(crossKb_node(2)) + SakuzuGosa >= crossY Then
                                                    crossX = Val(crossKb_node(4)) - Val(Re_joint_node(1))
                                                    crossY = Fix((crossX * rangeAngle + Val(Re_joint_node(2))) * 10) / 10

                                                    If Not (Val(crossKb_node(5)) - SakuzuGosa <= crossY And Val(crossKb_node(5)) + SakuzuGosa >= crossY) Then
                                                        Continue For
                                                    End If
                                                Else
                                                    Continue For
                                                End If
                                            End If

                                            '壁の開口面積
                                            If crossFlag = 0 Then
                                                ' Reaching this step means the wall passed the line
                                                ' tests. The first such Kabe2 wall on a segment with
                                                ' no counted Kabe1 wall is added and sets crossFlag.
                                                crossFlag = 1
                                                wallLength = Sqrt(Abs(Val(crossKb_node(1)) - Val(crossKb_node(4))) ^ 2 + Abs(Val(crossKb_node(2)) - Val(crossKb_node(5))) ^ 2)
                                                openingArea = openingArea + Fix(wallLength * Kabe2Data(crossNum, 9) / 10000) / 100
                                            ElseIf crossFlag = 1 Then
                                                ' Later Kabe2 walls are compared with every Kabe1
                                                ' wall of the level on all four endpoint values,
                                                ' exactly and without SakuzuGosa. Whether the Kabe1
                                                ' row's column 1 is less than its column 4 decides
                                                ' which of its endpoints is compared with
                                                ' crossKb_node's first end.
                                                touchFlag = False
                                                For i1 = 0 To Kabe1Count - 1
                                                    If Kabe1Data(i1, 0) = antiKaidateNum Then
                                                        If Kabe1Data(i1, 1) < Kabe1Data(i1, 4) Then
                                                            If crossKb_node(1) = Kabe1Data(i1, 1) And crossKb_node(2) = Kabe1Data(i1, 2) And _
                                                            crossKb_node(4) = Kabe1Data(i1, 4) And crossKb_node(5) = Kabe1Data(i1, 5) Then
                                                                touchFlag = True
                                                                Exit For
                                                            End If
                                                        ElseIf crossKb_node(1) = Kabe1Data(i1, 4) And crossKb_node(2) = Kabe1Data(i1, 5) And _
                                                        crossKb_node(4) = Kabe1Data(i1, 1) And crossKb_node(5) = Kabe1Data(i1, 2) Then
                                                            touchFlag = True
                                                            Exit For
                                                        End If
                                                    End If
                                                Next
                                                ' Area is added only for a Kabe2 wall that repeats
                                                ' no Kabe1 wall.
                                                If Not touchFlag Then
                                                    wallLength = Sqrt(Abs(Val(crossKb_node(1)) - Val(crossKb_node(4))) ^ 2 + Abs(Val(crossKb_node(2)) - Val(crossKb_node(5))) ^ 2)
                                                    openingArea = openingArea + Fix(wallLength * Kabe2Data(crossNum, 9) / 10000) / 100
                                                End If
                                            End If
                                        End If
                                    End If
                                End If
                            Next
                        End If


                        '壁(控柱CH)内側
                        If Kabe3Count <> 0 Then
                            ' Kabe3 pass for a shallow sloped segment, using the same window and
                            ' line tests as the Kabe2 pass.
                            For crossNum = 0 To Kabe3Count - 1
                                If Kabe3Data(crossNum, 0) = antiKaidateNum And Val(Kabe3Data(crossNum, 14)) > 1 Then
                                    If Abs(Kabe3Data(crossNum, 4) - Kabe3Data(crossNum, 1)) >= Abs(Kabe3Data(crossNum, 5) - Kabe3Data(crossNum, 2)) Then
                                        If Kabe3Data(crossNum, 1) < Kabe3Data(crossNum, 4) Then
                                            crossKb_node(1) = Kabe3Data(crossNum, 1)
                                            crossKb_node(2) = Kabe3Data(crossNum, 2)
                                            crossKb_node(4) = Kabe3Data(crossNum, 4)
                                            crossKb_node(5) = Kabe3Data(crossNum, 5)
                                        Else
                                            crossKb_node(1) = Kabe3Data(crossNum, 4)
                                            crossKb_node(2) = Kabe3Data(crossNum, 5)
                                            crossKb_node(4) = Kabe3Data(crossNum, 1)
                                            crossKb_node(5) = Kabe3Data(crossNum, 2)
                                        End If

                                        If Re_joint_node(2) - SakuzuGosa <= crossKb_node(2) And Re_joint_node(5) + SakuzuGosa >= crossKb_node(2) And _
                                        Re_joint_node(2) - SakuzuGosa <= crossKb_node(5) And Re_joint_node(5) + SakuzuGosa >= crossKb_node(5) Then

                                            '上線の傾き
                                            rangeAngle = Fix((Val(Re_joint_node(5)) - Val(Re_joint_node(2))) * 1000 / (Val(Re_joint_node(4)) - Val(Re_joint_node(1)))) / 1000

                                            If Val(crossKb_node(1)) >= Val(Re_joint_node(1)) - SakuzuGosa And Val(crossKb_node(1)) <= Val(Re_joint_node(1)) + SakuzuGosa And _
                                            Val(crossKb_node(2)) >= Val(Re_joint_node(2)) - SakuzuGosa And Val(crossKb_node(2)) <= Val(Re_joint_node(2)) + SakuzuGosa Then

                                                crossX = Val(crossKb_node(4)) - Val(Re_joint_node(1))
                                                crossY = Fix((crossX * rangeAngle + Val(Re_joint_node(2))) * 10) / 10

                                                If Not (Val(crossKb_node(5)) - SakuzuGosa <= crossY And Val(crossKb_node(5)) + SakuzuGosa >= crossY) Then
                                                    Continue For
                                                End If

                                            ElseIf Val(crossKb_node(1)) >= Val(Re_joint_node(4)) - SakuzuGosa And Val(crossKb_node(1)) <= Val(Re_joint_node(4)) + SakuzuGosa And _
                                            Val(crossKb_node(2)) >= Val(Re_joint_node(5)) - SakuzuGosa And Val(crossKb_node(2)) <= Val(Re_joint_node(5)) + SakuzuGosa Then

                                                crossX = Val(crossKb_node(1)) - Val(Re_joint_node(1))
                                                crossY = Fix((crossX * rangeAngle + Val(Re_joint_node(2))) * 10) / 10

                                                If Not (Val(crossKb_node(2)) - SakuzuGosa <= crossY And Val(crossKb_node(2)) + SakuzuGosa >= crossY) Then
                                                    Continue For
                                                End If
                                            Else

                                                crossX = Val(crossKb_node(1)) - Val(Re_joint_node(1))
                                                crossY = Fix((crossX * rangeAngle + Val(Re_joint_node(2))) * 10) / 10

                                                If Val(crossKb_node(2)) - SakuzuGosa <= crossY And Val(crossKb_node(2)) + SakuzuGosa >= crossY Then
                                                    crossX = Val(crossKb_node(4)) - Val(Re_joint_node(1))
                                                    crossY = Fix((crossX * rangeAngle + Val(Re_joint_node(2))) * 10) / 10

                                                    If Not (Val(crossKb_node(5)) - SakuzuGosa <= crossY And Val(crossKb_node(5)) + SakuzuGosa >= crossY) Then
                                                        Continue For
                                                    End If
                                                Else
                                                    Continue For
                                                End If
                                            End If

                                            '壁の開口面積
                                            If crossFlag = 0 Then
                                                ' With no Kabe1 or Kabe2 wall counted, each
                                                ' collinear Kabe3 wall is added directly, and
                                                ' crossFlag stays 0.
                                                wallLength = Sqrt(Abs(Val(crossKb_node(1)) - Val(crossKb_node(4))) ^ 2 + Abs(Val(crossKb_node(2)) - Val(crossKb_node(5))) ^ 2)
                                                openingArea = openingArea + Fix(wallLength * Kabe3Data(crossNum, 9) / 10000) / 100
                                            ElseIf crossFlag = 1 Then
                                                ' Otherwise a Kabe3 wall must repeat neither a Kabe1
                                                ' wall nor, when that search fails, a Kabe2 wall.
                                                ' Both searches use the same exact four-value
                                                ' comparison.
                                                touchFlag = False
                                                For i1 = 0 To Kabe1Count - 1
                                                    If Kabe1Data(i1, 0) = antiKaidateNum Then
                                                        If Kabe1Data(i1, 1) < Kabe1Data(i1, 4) Then
                                                            If crossKb_node(1) = Kabe1Data(i1, 1) And crossKb_node(2) = Kabe1Data(i1, 2) And _
                                                            crossKb_node(4) = Kabe1Data(i1, 4) And crossKb_node(5) = Kabe1Data(i1, 5) Then
                                                                touchFlag = True
                                                                Exit For
                                                            End If
                                                        ElseIf crossKb_node(1) = Kabe1Data(i1, 4) And crossKb_node(2) = Kabe1Data(i1, 5) And _
                                                        crossKb_node(4) = Kabe1Data(i1, 1) And crossKb_node(5) = Kabe1Data(i1, 2) Then
                                                            touchFlag = True
                                                            Exit For
                                                        End If
                                                    End If
                                                Next
                                                ' The Kabe2 search runs only after the Kabe1 search
                                                ' found nothing.
                                                If Not touchFlag Then
                                                    For i1 = 0 To Kabe2Count - 1
                                                        If Kabe2Data(i1, 0) = antiKaidateNum Then
                                                            If Kabe2Data(i1, 1) < Kabe2Data(i1, 4) Then
                                                                If crossKb_node(1) = Kabe2Data(i1, 1) And crossKb_node(2) = Kabe2Data(i1, 2) And _
                                                                crossKb_node(4) = Kabe2Data(i1, 4) And crossKb_node(5) = Kabe2Data(i1, 5) Then
                                                                    touchFlag = True
                                                                    Exit For
                                                                End If
                                                            ElseIf crossKb_node(1) = Kabe2Data(i1, 4) And crossKb_node(2) = Kabe2Data(i1, 5) And _
                                                            crossKb_node(4) = Kabe2Data(i1, 1) And crossKb_node(5) = Kabe2Data(i1, 2) Then
                                                                touchFlag = True
                                                                Exit For
                                                            End If
                                                        End If
                                                    Next
                                                    If Not touchFlag Then
                                                        wallLength = Sqrt(Abs(Val(crossKb_node(1)) - Val(crossKb_node(4))) ^ 2 + Abs(Val(crossKb_node(2)) - Val(crossKb_node(5))) ^ 2)
                                                        openingArea = openingArea + Fix(wallLength * Kabe3Data(crossNum, 9) / 10000) / 100
                                                    End If
                                                End If
                                            End If
                                        End If

                                    End If
                                End If
                            Next
                        End If
                    Else

                        ' Steep sloped segment, whose Y change exceeds its X change. Endpoints are
                        ' ordered by Y instead of X, so Re_joint_node(2) is the lower Y and the Y
                        ' window below always runs from low to high.
                        If KabetyoData(i, 2) < KabetyoData(i, 5) Then
                            Re_joint_node(1) = KabetyoData(i, 1)
                            Re_joint_node(2) = KabetyoData(i, 2)
                            Re_joint_node(4) = KabetyoData(i, 4)
                            Re_joint_node(5) = KabetyoData(i, 5)
                        Else
                            Re_joint_node(1) = KabetyoData(i, 4)
                            Re_joint_node(2) = KabetyoData(i, 5)
                            Re_joint_node(4) = KabetyoData(i, 1)
                            Re_joint_node(5) = KabetyoData(i, 2)
                        End If

                        crossFlag = 0
                        '交点
                        If Kabe1Count <> 0 Then
                            For crossNum = 0 To Kabe1Count - 1
                                If Kabe1Data(crossNum, 0) = antiKaidateNum And Val(Kabe1Data(crossNum, 14)) > 1 Then

                                    ' Only Kabe1 walls that are steep in the same sense are
                                    ' considered. Their endpoints are ordered by Y to match
                                    ' Re_joint_node.
                                    If Abs(Kabe1Data(crossNum, 4) - Kabe1Data(crossNum, 1)) < Abs(Kabe1Data(crossNum, 5) - Kabe1Data(crossNum, 2)) Then
                                        If Kabe1Data(crossNum, 2) < Kabe1Data(crossNum, 5) Then
                                            crossKb_node(1) = Kabe1Data(crossNum, 1)
                                            crossKb_node(2) = Kabe1Data(crossNum, 2)
                                            crossKb_node(4) = Kabe1Data(crossNum, 4)
                                            crossKb_node(5) = Kabe1Data(crossNum, 5)
                                        Else
                                            crossKb_node(1) = Kabe1Data(crossNum, 4)
                                            crossKb_node(2) = Kabe1Data(crossNum, 5)
                                            crossKb_node(4) = Kabe1Data(crossNum, 1)
                                            crossKb_node(5) = Kabe1Data(crossNum, 2)
                                        End If

                                        ' Both wall Ys must lie within the segment's Y range
                                        ' widened by SakuzuGosa on each side.
                                        If Re_joint_node(2) - SakuzuGosa <= crossKb_node(2) And Re_joint_node(5) + SakuzuGosa >= crossKb_node(2) And _
                                        Re_joint_node(2) - SakuzuGosa <= crossKb_node(5) And Re_joint_node(5) + SakuzuGosa >= crossKb_node(5) Then

                                            ' Inverse slope dX/dY, truncated to three decimals.
                                            ' The Y change is nonzero here because its absolute
                                            ' value strictly exceeds the absolute X change. For a
                                            ' segment from (0,0) to (500,2000), this gives
                                            ' 500*1000/2000 = 250, so 0.25.
                                            rangeAngle = Fix((Val(Re_joint_node(4)) - Val(Re_joint_node(1))) * 1000 / (Val(Re_joint_node(5)) - Val(Re_joint_node(2)))) / 1000
                                            ' Wall starting at the segment's lower end. The wall's
                                            ' upper Y is projected onto the line, and the
                                            ' predicted X, truncated to one decimal, is compared
                                            ' with the wall's upper X.
                                            If Val(crossKb_node(1)) >= Val(Re_joint_node(1)) - SakuzuGosa And Val(crossKb_node(1)) <= Val(Re_joint_node(1)) + SakuzuGosa And _
                                            Val(crossKb_node(2)) >= Val(Re_joint_node(2)) - SakuzuGosa And Val(crossKb_node(2)) <= Val(Re_joint_node(2)) + SakuzuGosa Then
                                                crossY = Val(crossKb_node(5)) - Val(Re_joint_node(2))
                                                ' For a wall from (0,0) to (250,1000) with slope
                                                ' 0.25, crossY is 1000 and crossX is Fix(250*10)/10
                                                ' = 250, an exact match.
                                                crossX = Fix((crossY * rangeAngle + Val(Re_joint_node(1))) * 10) / 10
                                                If Val(crossKb_node(4)) - SakuzuGosa <= crossX And Val(crossKb_node(4)) + SakuzuGosa >= crossX Then

                                                    crossFlag = 1

                                                    '壁の開口面積
                                                    wallLength = Sqrt(Abs(Val(crossKb_node(1)) - Val(crossKb_node(4))) ^ 2 + Abs(Val(crossKb_node(2)) - Val(crossKb_node(5))) ^ 2)
                                                    ' Area comes from the wall's straight-line length,
                                                    ' as in the shallow branch. The (0,0) to (250,1000)
                                                    ' wall is about 1030.78 long; with column 9 of 2400
                                                    ' that is 247.39, Fix gives 247, so 2.47 is added.
                                                    openingArea = openingArea + Fix(wallLength * Kabe1Data(crossNum, 9) / 10000) / 100


                                                End If
                                            ElseIf Val(crossKb_node(1)) >= Val(Re_joint_node(4)) - SakuzuGosa And Val(crossKb_node(1)) <= Val(Re_joint_node(4)) + SakuzuGosa And _
                                            Val(crossKb_node(2)) >= Val(Re_joint_node(5)) - SakuzuGosa And Val(crossKb_node(2)) <= Val(Re_joint_node(5)) + SakuzuGosa Then

                                                ' Wall starting at the segment's upper end: only
                                                ' that first point's X is checked against the line.
                                                crossY = Val(crossKb_node(2)) - Val(Re_joint_node(2))
                                                crossX = Fix((crossY * rangeAngle + Val(Re_joint_node(1))) * 10) / 10
                                                If Val(crossKb_node(1)) - SakuzuGosa <= crossX And Val(crossKb_node(1)) + SakuzuGosa >= crossX Then

                                                    crossFlag = 1

                                                    '壁の開口面積
                                                    wallLength = Sqrt(Abs(Val(crossKb_node(1)) - Val(crossKb_node(4))) ^ 2 + Abs(Val(crossKb_node(2)) - Val(crossKb_node(5))) ^ 2)
                                                    openingArea = openingArea + Fix(wallLength * Kabe1Data(crossNum, 9) / 10000) / 100

                                                End If
                                            Else

                                                ' General case: the wall's lower end and then its
                                                ' upper end must both project onto the line within
                                                ' SakuzuGosa.
                                                crossY = Val(crossKb_node(2)) - Val(Re_joint_node(2))
                                                crossX = Fix((crossY * rangeAngle + Val(Re_joint_node(1))) * 10) / 10
                                                If Val(crossKb_node(1)) - SakuzuGosa <= crossX And Val(crossKb_node(1)) + SakuzuGosa >= crossX Then
                                                    crossY = Val(crossKb_node(5)) - Val(Re_joint_node(2))
                                                    crossX = Fix((crossY * rangeAngle + Val(Re_joint_node(1))) * 10) / 10
                                                    If Val(crossKb_node(4)) - SakuzuGosa <= crossX And Val(crossKb_node(4)) + SakuzuGosa >= crossX Then

                                                        crossFlag = 1

                                                        '壁の開口面積
                                                        wallLength = Sqrt(Abs(Val(crossKb_node(1)) - Val(crossKb_node(4))) ^ 2 + Abs(Val(crossKb_node(2)) - Val(crossKb_node(5))) ^ 2)
                                                        openingArea = openingArea + Fix(wallLength * Kabe1Data(crossNum, 9) / 10000) / 100

                                                    End If
                                                End If
                                            End If
                                        End If
                                    End If
                                End If
                            Next
                        End If

                        '壁(差し筋)
                        If Kabe2Count <> 0 Then
                            ' Kabe2 pass for a steep segment. It mirrors the shallow Kabe2 pass,
                            ' but predicts X from Y, and Continue For skips walls that fail.
                            For crossNum = 0 To Kabe2Count - 1
                                If Kabe2Data(crossNum, 0) = antiKaidateNum And Val(Kabe2Data(crossNum, 14)) > 1 Then

                                    If Abs(Kabe2Data(crossNum, 4) - Kabe2Data(crossNum, 1)) < Abs(Kabe2Data(crossNum, 5) - Kabe2Data(crossNum, 2)) Then
                                        If Kabe2Data(crossNum, 2) < Kabe2Data(crossNum, 5) Then
                                            crossKb_node(1) = Kabe2Data(crossNum, 1)
                                            crossKb_node(2) = Kabe2Data(crossNum, 2)
                                            crossKb_node(4) = Kabe2Data(crossNum, 4)
                                            crossKb_node(5) = Kabe2Data(crossNum, 5)
                                        Else
                                            crossKb_node(1) = Kabe2Data(crossNum, 4)
                                            crossKb_node(2) = Kabe2Data(crossNum, 5)
                                            crossKb_node(4) = Kabe2Data(crossNum, 1)
                                            crossKb_node(5) = Kabe2Data(crossNum, 2)
                                        End If


                                        If Re_joint_node(2) - SakuzuGosa <= crossKb_node(2) And Re_joint_node(5) + SakuzuGosa >= crossKb_node(2) And _
                                        Re_joint_node(2) - SakuzuGosa <= crossKb_node(5) And Re_joint_node(5) + SakuzuGosa >= crossKb_node(5) Then


                                            rangeAngle = Fix((Val(Re_joint_node(4)) - Val(Re_joint_node(1))) * 1000 / (Val(Re_joint_node(5)) - Val(Re_joint_node(2)))) / 1000

                                            If Val(crossKb_node(1)) >= Val(Re_joint_node(1)) - SakuzuGosa And Val(crossKb_node(1)) <= Val(Re_joint_node(1)) + SakuzuGosa And _
                                            Val(crossKb_node(2)) >= Val(Re_joint_node(2)) - SakuzuGosa And Val(crossKb_node(2)) <= Val(Re_joint_node(2)) + SakuzuGosa Then
                                                crossY = Val(crossKb_node(5)) - Val(Re_joint_node(2))
                                                crossX = Fix((crossY * rangeAngle + Val(Re_joint_node(1))) * 10) / 10
                                                ' The wall is skipped unless its upper end projects
                                                ' onto the line.
                                                If Not (Val(crossKb_node(4)) - SakuzuGosa <= crossX And Val(crossKb_node(4)) + SakuzuGosa >= crossX) Then
                                                    Continue For
                                                End If
                                            ElseIf Val(crossKb_node(1)) >= Val(Re_joint_node(4)) - SakuzuGosa And Val(crossKb_node(1)) <= Val(Re_joint_node(4)) + SakuzuGosa And _
                                            Val(crossKb_node(2)) >= Val(Re_joint_node(5)) - SakuzuGosa And Val(crossKb_node(2)) <= Val(Re_joint_node(5)) + SakuzuGosa Then

                                                crossY = Val(crossKb_node(2)) - Val(Re_joint_node(2))
                                                crossX = Fix((crossY * rangeAngle + Val(Re_joint_node(1))) * 10) / 10
                                                If Not (Val(crossKb_node(1)) - SakuzuGosa <= crossX And Val(crossKb_node(1)) + SakuzuGosa >= crossX) Then
                                                    Continue For
                                                End If
                                            Else

                                                crossY = Val(crossKb_node(2)) - Val(Re_joint_node(2))
                                                crossX = Fix((crossY * rangeAngle + Val(Re_joint_node(1))) * 10) / 10
                                                If Val(crossKb_node(1)) - SakuzuGosa <= crossX And Val(crossKb_node(1)) + SakuzuGosa >= crossX Then
                                                    crossY = Val(crossKb_node(5)) - Val(Re_joint_node(2))
                                                    crossX = Fix((crossY * rangeAngle + Val(Re_joint_node(1))) * 10) / 10
                                                    If Not (Val(crossKb_node(4)) - SakuzuGosa <= crossX And Val(crossKb_node(4)) + SakuzuGosa >= crossX) Then
                                                        Continue For
                                                    End If
                                                Else
                                                    Continue For
                                                End If
                                            End If

                                            '壁の開口面積
                                            If crossFlag = 0 Then
                                                ' First collinear Kabe2 wall when no Kabe1 wall was
                                                ' counted: it is added and flagged.
                                                crossFlag = 1
                                                wallLength = Sqrt(Abs(Val(crossKb_node(1)) - Val(crossKb_node(4))) ^ 2 + Abs(Val(crossKb_node(2)) - Val(crossKb_node(5))) ^ 2)
                                                openingArea = openingArea + Fix(wallLength * Kabe2Data(crossNum, 9) / 10000) / 100
                                            ElseIf crossFlag = 1 Then
                                                ' Later Kabe2 walls are dropped if all four endpoint
                                                ' values equal those of a Kabe1 wall of the level.
                                                ' The comparison order still follows the Kabe1 row's
                                                ' column 1 versus column 4, while crossKb_node here
                                                ' is ordered by Y.
                                                touchFlag = False
                                                For i1 = 0 To Kabe1Count - 1
                                                    If Kabe1Data(i1, 0) = antiKaidateNum Then
                                                        If Kabe1Data(i1, 1) < Kabe1Data(i1, 4) Then
                                                            If crossKb_node(1) = Kabe1Data(i1, 1) And crossKb_node(2) = Kabe1Data(i1, 2) And _
                                                            crossKb_node(4) = Kabe1Data(i1, 4) And crossKb_node(5) = Kabe1Data(i1, 5) Then
                                                                touchFlag = True
                                                                Exit For
                                                            End If
                                                        ElseIf crossKb_node(1) = Kabe1Data(i1, 4) And crossKb_node(2) = Kabe1Data(i1, 5) And _
                                                        crossKb_node(4) = Kabe1Data(i1, 1) And crossKb_node(5) = Kabe1Data(i1, 2) Then
                                                            touchFlag = True
                                                            Exit For
                                                        End If
                                                    End If
                                                Next
                                                If Not touchFlag Then
                                                    wallLength = Sqrt(Abs(Val(crossKb_node(1)) - Val(crossKb_node(4))) ^ 2 + Abs(Val(crossKb_node(2)) - Val(crossKb_node(5))) ^ 2)
                                                    openingArea = openingArea + Fix(wallLength * Kabe2Data(crossNum, 9) / 10000) / 100
                                                End If
                                            End If
                                        End If
                                    End If
                                End If
                            Next
                        End If

                        '壁(控柱CH)内側
                        If Kabe3Count <> 0 Then
                            ' Kabe3 pass for a steep segment, with the same window and projection
                            ' tests.
                            For crossNum = 0 To Kabe3Count - 1
                                If Kabe3Data(crossNum, 0) = antiKaidateNum And Val(Kabe3Data(crossNum, 14)) > 1 Then
                                    If Abs(Kabe3Data(crossNum, 4) - Kabe3Data(crossNum, 1)) < Abs(Kabe3Data(crossNum, 5) - Kabe3Data(crossNum, 2)) Then
                                        If Kabe3Data(crossNum, 2) < Kabe3Data(crossNum, 5) Then
                                            crossKb_node(1) = Kabe3Data(crossNum, 1)
                                            crossKb_node(2) = Kabe3Data(crossNum, 2)
                                            crossKb_node(4) = Kabe3Data(crossNum, 4)
                                            crossKb_node(5) = Kabe3Data(crossNum, 5)
                                        Else
                                            crossKb_node(1) = Kabe3Data(crossNum, 4)
                                            crossKb_node(2) = Kabe3Data(crossNum, 5)
                                            crossKb_node(4) = Kabe3Data(crossNum, 1)
                                            crossKb_node(5) = Kabe3Data(crossNum, 2)
                                        End If

                                        If Re_joint_node(2) - SakuzuGosa <= crossKb_node(2) And Re_joint_node(5) + SakuzuGosa >= crossKb_node(2) And _
                                        Re_joint_node(2) - SakuzuGosa <= crossKb_node(5) And Re_joint_node(5) + SakuzuGosa >= crossKb_node(5) Then

                                            '上線の傾き
                                            rangeAngle = Fix((Val(Re_joint_node(4)) - Val(Re_joint_node(1))) * 1000 / (Val(Re_joint_node(5)) - Val(Re_joint_node(2)))) / 1000

                                            If Val(crossKb_node(1)) >= Val(Re_joint_node(1)) - SakuzuGosa And Val(crossKb_node(1)) <= Val(Re_joint_node(1)) + SakuzuGosa And _
                                            Val(crossKb_node(2)) >= Val(Re_joint_node(2)) - SakuzuGosa And Val(crossKb_node(2)) <= Val(Re_joint_node(2)) + SakuzuGosa Then
                                                crossY = Val(crossKb_node(5)) - Val(Re_joint_node(2))
                                                crossX = Fix((crossY * rangeAngle + Val(Re_joint_node(1))) * 10) / 10
                                                If Not (Val(crossKb_node(4)) - SakuzuGosa <= crossX And Val(crossKb_node(4)) + SakuzuGosa >= crossX) Then
                                                    Continue For
                                                End If
                                            ElseIf Val(crossKb_node(1)) >= Val(Re_joint_node(4)) - SakuzuGosa And Val(crossKb_node(1)) <= Val(Re_joint_node(4)) + SakuzuGosa And _
                                            Val(crossKb_node(2)) >= Val(Re_joint_node(5)) - SakuzuGosa And Val(crossKb_node(2)) <= Val(Re_joint_node(5)) + SakuzuGosa Then

                                                crossY = Val(crossKb_node(2)) - Val(Re_joint_node(2))
                                                crossX = Fix((crossY * rangeAngle + Val(Re_joint_node(1))) * 10) / 10
                                                If Not (Val(crossKb_node(1)) - SakuzuGosa <= crossX And Val(crossKb_node(1)) + SakuzuGosa >= crossX) Then
                                                    Continue For
                                                End If
                                            Else

                                                crossY = Val(crossKb_node(2)) - Val(Re_joint_node(2))
                                                crossX = Fix((crossY * rangeAngle + Val(Re_joint_node(1))) * 10) / 10
                                                If Val(crossKb_node(1)) - SakuzuGosa <= crossX And Val(crossKb_node(1)) + SakuzuGosa >= crossX Then
                                                    crossY = Val(crossKb_node(5)) - Val(Re_joint_node(2))
                                                    crossX = Fix((crossY * rangeAngle + Val(Re_joint_node(1))) * 10) / 10
                                                    If Not (Val(crossKb_node(4)) - SakuzuGosa <= crossX And Val(crossKb_node(4)) + SakuzuGosa >= crossX) Then
                                                        Continue For
                                                    End If
                                                Else
                                                    Continue For
                                                End If
                                            End If

                                            '壁の開口面積
                                            If crossFlag = 0 Then
                                                ' Added directly when no Kabe1 or Kabe2 wall has
                                                ' been counted, and crossFlag is left unchanged.
                                                wallLength = Sqrt(Abs(Val(crossKb_node(1)) - Val(crossKb_node(4))) ^ 2 + Abs(Val(crossKb_node(2)) - Val(crossKb_node(5))) ^ 2)
                                                openingArea = openingArea + Fix(wallLength * Kabe3Data(crossNum, 9) / 10000) / 100
                                            ElseIf crossFlag = 1 Then
                                                ' Otherwise, exact four-value searches over Kabe1
                                                ' and then Kabe2 decide whether the Kabe3 wall is a
                                                ' repeat.
                                                touchFlag = False
                                                For i1 = 0 To Kabe1Count - 1
                                                    If Kabe1Data(i1, 0) = antiKaidateNum Then
                                                        If Kabe1Data(i1, 1) < Kabe1Data(i1, 4) Then
                                                            If crossKb_node(1) = Kabe1Data(i1, 1) And crossKb_node(2) = Kabe1Data(i1, 2) And _
                                                            crossKb_node(4) = Kabe1Data(i1, 4) And crossKb_node(5) = Kabe1Data(i1, 5) Then
                                                                touchFlag = True
                                                                Exit For
                                                            End If
                                                        ElseIf crossKb_node(1) = Kabe1Data(i1, 4) And crossKb_node(2) = Kabe1Data(i1, 5) And _
                                                        crossKb_node(4) = Kabe1Data(i1, 1) And crossKb_node(5) = Kabe1Data(i1, 2) Then
                                                            touchFlag = True
                                                            Exit For
                                                        End If
                                                    End If
                                                Next
                                                If Not touchFlag Then
                                                    For i1 = 0 To Kabe2Count - 1
                                                        If Kabe2Data(i1, 0) = antiKaidateNum Then
                                                            If Kabe2Data(i1, 1) < Kabe2Data(i1, 4) Then
                                                                If crossKb_node(1) = Kabe2Data(i1, 1) And crossKb_node(2) = Kabe2Data(i1, 2) And _
                                                                crossKb_node(4) = Kabe2Data(i1, 4) And crossKb_node(5) = Kabe2Data(i1, 5) Then
                                                                    touchFlag = True
                                                                    Exit For
                                                                End If
                                                            ElseIf crossKb_node(1) = Kabe2Data(i1, 4) And crossKb_node(2) = Kabe2Data(i1, 5) And _
                                                            crossKb_node(4) = Kabe2Data(i1, 1) And crossKb_node(5) = Kabe2Data(i1, 2) Then
                                                                touchFlag = True
                                                                Exit For
                                                            End If
                                                        End If
                                                    Next
                                                    If Not touchFlag Then
                                                        wallLength = Sqrt(Abs(Val(crossKb_node(1)) - Val(crossKb_node(4))) ^ 2 + Abs(Val(crossKb_node(2)) - Val(crossKb_node(5))) ^ 2)
                                                        openingArea = openingArea + Fix(wallLength * Kabe3Data(crossNum, 9) / 10000) / 100
                                                    End If
                                                End If
                                            End If
                                        End If
                                    End If
                                End If
                            Next
                        End If
                    End If
                End If
            End If
        Next


        ' The same Tag that chose the level picks the output box, so each button fills its own
        ' result. A Tag other than 20 to 22 leaves every box untouched.
        Select Case sender.tag
            Case 20
                ' The "0.00" format shows two decimals. Each summed term already carries at most
                ' two, so for example 4.36 plus 3.79 shows as 8.15.
                Text内壁開口面積1.Text = Format(openingArea, "0.00")
            Case 21
                Text内壁開口面積2.Text = Format(openingArea, "0.00")
            Case 22
                Text内壁開口面積3.Text = Format(openingArea, "0.00")
        End Select


    End Sub
#End Region
End Class
