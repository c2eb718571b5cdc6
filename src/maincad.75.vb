' These are menu handlers on the form that delete stored building elements from shared
' two-dimensional tables, either for the floor held in Kaisu or for every floor. Each table keeps
' one element per row in twenty columns, with the floor value in column 0, and a separate count of
' used rows; the handlers keep rows 0 to count-1 packed. A shown-floor delete blanks the matching
' rows, copies the rows whose floor is still non-zero into a local Template buffer in order,
' clears the table, copies them back and resets the count. An all-floor delete only clears the
' table and sets the count to 0. Floor and wall deletes pick their table by WorkSentakuSyile, and
' every change ends with GamenSaihyoji, plus 全ライン整理 and, when PointStyle is 2, KohTenSerch for all
' kinds except pillars.
Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Deletes every pillar row whose column 0 equals Kaisu and repacks HashiraData so the
    ''' surviving rows keep their relative order from row 0. Only GamenSaihyoji runs afterwards;
    ''' unlike the other element kinds, this handler calls neither 全ライン整理 nor KohTenSerch.
    ''' </summary>
    Private Sub 単柱削除表示階ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles 単柱削除表示階ToolStripMenuItem.Click

        Dim i, j, n As Integer
        ' Scratch buffer for the survivors, indexed by packed position rather than by original
        ' row.
        Dim Template(1001, 19) As Object

        ' With no pillars the handler returns before any prompt, so nothing is asked or redrawn.
        If HashiraCount = 0 Then Exit Sub

        ' Button2 makes No the default, so pressing Enter cancels; answering No leaves
        ' HashiraData, HashiraCount and the screen untouched.
        If MessageBox.Show("柱　表示階データを削除します。" & vbCr & vbCr & "よろしいですか？", "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then Exit Sub

        ' Object array cells start as Nothing, so every Template cell is set to numeric 0 first.
        For i = 0 To 1001
            For j = 0 To 19
                Template(i, j) = 0
            Next j
        Next i

        'data structure check
        '   0	階
        '   1	1:Enable, 0:Disable
        '   2	x1: start point base grid for x
        '   3	x2: start point distance from the grid
        '   4	y1: start point base grid for y
        '   5	y2: start point distance from the grid
        '   6	Angle: start point angle
        '   7	Base Height
        '   8	x1: end point base grid for x
        '   9	x2: end point distance from the grid
        '   10	y1: end point base grid for y
        '   11	y2: end point distance from the grid
        '   12	Angle: end point angle
        '   13	Top Height
        '   14	主柱寸法
        '   15	柱種類
        ' 0=大黒
        ' 1=管柱
        ' 2=LVL
        ' 3=軸組　ラインなし
        ' 4=軸組　ラインあり
        ' 2012（TypeNo > 10）  10=通柱,  11=There!!

        '   16	通し柱タイプ
        ' 0=通しなし、
        ' 1=土台-1階
        ' 2=土台-2階
        ' 3=土台-3階
        ' 4=土台-4階
        ' 5=1階-2階
        ' 6=1階-3階
        ' 7=1階-4階
        ' 8=2階-3階
        ' 9=2階-4階
        ' 10=3階-4階

        '   17 H
        '   18 L
        '   19 もしくは壁記号

        For i = 0 To HashiraCount - 1
            ' First pass blanks rows on the shown floor in place; setting column 0 to 0 is what
            ' makes the next pass skip them.
            If HashiraData(i, 0) = Kaisu Then
                For j = 0 To 19
                    HashiraData(i, j) = 0
                Next j
            End If
        Next i

        ' n is the index of the last row written to Template, so -1 means none yet and n+1 is the
        ' survivor count. Example: HashiraCount 5 with floors 1,2,1,3,2 and Kaisu 2 blanks rows 1
        ' and 4, leaving n = 2 and Template rows with floors 1,1,3.
        n = -1
        For i = 0 To HashiraCount - 1
            ' The test keeps any non-zero floor, so a row whose column 0 was already 0 before this
            ' call is also dropped, not only the rows blanked above.
            If HashiraData(i, 0) <> 0 Then
                n = n + 1
                For j = 0 To 19
                    Template(n, j) = HashiraData(i, j)
                Next j
            End If
        Next i

        ' Rows 0 to 500 are wiped, not just up to the old count, so every row past the new count
        ' reads as zero after the copy back.
        For i = 0 To 500
            For j = 0 To 19
                HashiraData(i, j) = 0
            Next j
        Next i

        ' n stays -1 when every pillar was on the shown floor, leaving the cleared table and a
        ' count of 0.
        If n > -1 Then
            For i = 0 To n
                For j = 0 To 19
                    HashiraData(i, j) = Template(i, j)
                Next j
            Next i
            ' The count follows the packed rows, so later loops over 0 to HashiraCount-1 see only
            ' the survivors.
            HashiraCount = n + 1
        Else
            HashiraCount = 0
        End If

        ' Called only after table and count agree again.
        GamenSaihyoji()

    End Sub

    ''' <summary>
    ''' Deletes pillars on every floor; no compaction is needed because nothing survives, so the
    ''' same empty check and No-default prompt lead straight to clearing rows 0 to 500.
    ''' </summary>
    Private Sub 単柱削除全階ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles 単柱削除全階ToolStripMenuItem.Click

        Dim i, j As Integer

        If HashiraCount = 0 Then Exit Sub

        If MessageBox.Show("柱　全階階データを削除します。" & vbCr & vbCr & "よろしいですか？", "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then Exit Sub


        For i = 0 To 500
            For j = 0 To 19
                HashiraData(i, j) = 0
            Next j
        Next i

        ' Without this reset the count would still cover rows that are now all zero.
        HashiraCount = 0

        GamenSaihyoji()

    End Sub

    ''' <summary>
    ''' Same shown-floor delete as for pillars, applied to OukaZaiData and OukaZaiCount, but
    ''' followed by GamenSaihyoji, 全ライン整理 and, only when PointStyle is 2, KohTenSerch.
    ''' </summary>
    Private Sub 横架材削除表示階ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles 横架材削除表示階ToolStripMenuItem.Click

        Dim i, j, n As Integer
        Dim Template(1001, 19) As Object

        ' An empty table exits before the prompt and before any redraw.
        If OukaZaiCount = 0 Then Exit Sub

        If MessageBox.Show("横架材　表示階データを削除します。" & vbCr & vbCr & "よろしいですか？", "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then Exit Sub

        For i = 0 To 1001
            For j = 0 To 19
                Template(i, j) = 0
            Next j
        Next i

        ' data structure check
        '    0      0 or Kai number
        '    1      L1 Y:1, N:0
        '    2      L1 H1:X座標１　基点
        '    3      L1 H2:　　１　座標
        '    4      L1 V1:Y座標１　基点
        '    5      L1 V2:　　１　座標
        '    6      L1 X:始点角度
        '    7      L1 H:天端位置
        '    8      L1 H1:X座標２　基点
        '    9      L1 H2:　　２　座標
        '   10      L1 V1:Y座標２　基点
        '   11      L1 V2:　　２　座標
        '   12      L1 X:終点角度
        '   13      L1 H:終点高さ
        '   14      L1 Thickness WxH
        '            method No  UD-EX,XX,
        '   15      L1 Top mejirook, Bottom mejirook        ' 0 or 1
        '   16      L1 Yoko type   1 to 9
        '   17      height for kohbai
        '   18      度外　Y/N
        '   19      n/a

        For i = 0 To OukaZaiCount - 1
            ' Matching rows get column 0 set to 0, marking them for removal in the compaction
            ' pass.
            If OukaZaiData(i, 0) = Kaisu Then
                For j = 0 To 19
                    OukaZaiData(i, j) = 0
                Next j
            End If
        Next i


        ' Same packing as for pillars: n ends at the last filled Template index, and rows keep
        ' their original order.
        n = -1
        For i = 0 To OukaZaiCount - 1
            If OukaZaiData(i, 0) <> 0 Then
                n = n + 1
                For j = 0 To 19
                    Template(n, j) = OukaZaiData(i, j)
                Next j
            End If
        Next i

        ' Rows 0 to 800 are cleared here, a larger range than the pillar, brace and floor tables
        ' use.
        For i = 0 To 800
            For j = 0 To 19
                OukaZaiData(i, j) = 0
            Next j
        Next i

        ' When n is -1 no row is copied back and the count becomes 0.
        If n > -1 Then
            For i = 0 To n
                For j = 0 To 19
                    OukaZaiData(i, j) = Template(i, j)
                Next j
            Next i
            OukaZaiCount = n + 1
        Else
            OukaZaiCount = 0
        End If

        ' Order is fixed as GamenSaihyoji, then 全ライン整理, then the PointStyle-dependent KohTenSerch.
        GamenSaihyoji()
        全ライン整理()
        If PointStyle = 2 Then
            KohTenSerch()
        End If

    End Sub

    ''' <summary>
    ''' Deletes horizontal members on every floor by zeroing rows 0 to 800 and resetting
    ''' OukaZaiCount, then runs the same three follow-up calls.
    ''' </summary>
    Private Sub 横架材削除全階ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles 横架材削除全階ToolStripMenuItem.Click

        Dim i, j As Integer

        If OukaZaiCount = 0 Then Exit Sub

        If MessageBox.Show("横架材　全階階データを削除します。" & vbCr & vbCr & "よろしいですか？", "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then Exit Sub


        For i = 0 To 800
            For j = 0 To 19
                OukaZaiData(i, j) = 0
            Next j
        Next i

        OukaZaiCount = 0

        GamenSaihyoji()
        全ライン整理()
        If PointStyle = 2 Then
            KohTenSerch()
        End If

    End Sub

    ''' <summary>
    ''' Shown-floor delete for SujikaiData, packing the survivors through Template exactly like the
    ''' pillar and member handlers.
    ''' </summary>
    Private Sub 筋かい削除表示階ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles 筋かい削除表示階ToolStripMenuItem.Click

        Dim i, j, n As Integer
        Dim Template(1001, 19) As Object

        ' No braces means no prompt and no redraw.
        If SujikaiCount = 0 Then Exit Sub

        If MessageBox.Show("筋かい　表示階データを削除します。" & vbCr & vbCr & "よろしいですか？", "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then Exit Sub

        For i = 0 To 1001
            For j = 0 To 19
                Template(i, j) = 0
            Next j
        Next i

        ' data structure check
        '   0	0 or Kai Number
        '   1	始点基準線 V1
        '   2	 H1
        '   3	終点基準線 V2
        '   4	 H2
        '   5	Y=V1+X(V2-V1)/(H2-H1) for V2
        '   6	　for H2

        For i = 0 To SujikaiCount - 1
            ' Blanking column 0 here is what drops the row in the packing pass below.
            If SujikaiData(i, 0) = Kaisu Then
                For j = 0 To 19
                    SujikaiData(i, j) = 0
                Next j
            End If
        Next i


        ' Example: SujikaiCount 3 with floors 2,2,1 and Kaisu 2 leaves n = 0 and only the floor-1
        ' row, moved to row 0.
        n = -1
        For i = 0 To SujikaiCount - 1
            If SujikaiData(i, 0) <> 0 Then
                n = n + 1
                For j = 0 To 19
                    Template(n, j) = SujikaiData(i, j)
                Next j
            End If
        Next i

        ' The brace table is cleared over rows 0 to 500 before the survivors are written back.
        For i = 0 To 500
            For j = 0 To 19
                SujikaiData(i, j) = 0
            Next j
        Next i

        If n > -1 Then
            For i = 0 To n
                For j = 0 To 19
                    SujikaiData(i, j) = Template(i, j)
                Next j
            Next i
            ' The new count equals the number of packed rows, n+1.
            SujikaiCount = n + 1
        Else
            SujikaiCount = 0
        End If

        ' Same follow-up sequence as the horizontal-member delete.
        GamenSaihyoji()
        全ライン整理()
        If PointStyle = 2 Then
            KohTenSerch()
        End If

    End Sub

    ''' <summary>
    ''' All-floor brace delete: clears rows 0 to 500, sets SujikaiCount to 0 and runs the follow-up
    ''' calls.
    ''' </summary>
    Private Sub 筋かい削除全階ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles 筋かい削除全階ToolStripMenuItem.Click

        Dim i, j As Integer

        If SujikaiCount = 0 Then Exit Sub

        If MessageBox.Show("筋かい　全階階データを削除します。" & vbCr & vbCr & "よろしいですか？", "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then Exit Sub

        For i = 0 To 500
            For j = 0 To 19
                SujikaiData(i, j) = 0
            Next j
        Next i

        SujikaiCount = 0

        GamenSaihyoji()
        全ライン整理()
        If PointStyle = 2 Then
            KohTenSerch()
        End If

    End Sub

    ''' <summary>
    ''' Shown-floor delete for SeisinData and SeisinCount, with the same blank, pack and copy-back
    ''' steps.
    ''' </summary>
    Private Sub 制震壁削除表示階ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles 制震壁削除表示階ToolStripMenuItem.Click

        Dim i, j, n As Integer
        Dim Template(1001, 19) As Object

        If SeisinCount = 0 Then Exit Sub

        If MessageBox.Show("制振壁　表示階データを削除します。" & vbCr & vbCr & "よろしいですか？", "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then Exit Sub

        For i = 0 To 1001
            For j = 0 To 19
                Template(i, j) = 0
            Next j
        Next i

        ' data structure check
        '   0	0 or Kai Number
        '   1	1 or 0 for Enable or Disable
        '   2	Start point, base gridline number for x
        '   3	Start point, distance from the gridline for x
        '   4	Start point, base gridline number for Y
        '   5	Start point, distance from the gridline for Y
        '   6	Start point, Angle in degree, "0" to "179"
        '   7	Start point, Base Height
        '   8	End point, base gridline number for x
        '   9	End point, distance from the gridline for x
        '   10	End point, base gridline number for Y
        '   11	End point, distance from the gridline for Y
        '   12	End point, Angle in degree, "0" to "179"
        '   13	End point, Top Height
        '   14	Width(L)
        '   15	Type#
        '   16	H
        '   17	L
        '   18	n/a
        '   19	n/a


        For i = 0 To SeisinCount - 1
            ' Rows on Kaisu are zeroed across all twenty columns, so column 0 becomes 0.
            If SeisinData(i, 0) = Kaisu Then
                For j = 0 To 19
                    SeisinData(i, j) = 0
                Next j
            End If
        Next i


        ' Survivors are packed into Template from index 0 in their original order.
        n = -1
        For i = 0 To SeisinCount - 1
            If SeisinData(i, 0) <> 0 Then
                n = n + 1
                For j = 0 To 19
                    Template(n, j) = SeisinData(i, j)
                Next j
            End If
        Next i

        ' Only rows 0 to 100 are cleared and refilled here, the smallest range in this file.
        For i = 0 To 100
            For j = 0 To 19
                SeisinData(i, j) = 0
            Next j
        Next i

        If n > -1 Then
            For i = 0 To n
                For j = 0 To 19
                    SeisinData(i, j) = Template(i, j)
                Next j
            Next i
            ' SeisinCount becomes the number of rows copied back.
            SeisinCount = n + 1
        Else
            SeisinCount = 0
        End If

        GamenSaihyoji()
        全ライン整理()
        If PointStyle = 2 Then
            KohTenSerch()
        End If

    End Sub

    ''' <summary>
    ''' All-floor delete for SeisinData: rows 0 to 100 are zeroed, the count reset, and the
    ''' follow-up calls run.
    ''' </summary>
    Private Sub 制震壁削除全階ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles 制震壁削除全階ToolStripMenuItem.Click

        Dim i, j As Integer

        If SeisinCount = 0 Then Exit Sub

        If MessageBox.Show("制振壁　全階階データを削除します。" & vbCr & vbCr & "よろしいですか？", "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then Exit Sub

        For i = 0 To 100
            For j = 0 To 19
                SeisinData(i, j) = 0
            Next j
        Next i

        SeisinCount = 0

        GamenSaihyoji()
        全ライン整理()
        If PointStyle = 2 Then
            KohTenSerch()
        End If

    End Sub

    ''' <summary>
    ''' WorkSentakuSyile 0 selects YukaData and 13 selects Yuka2Data, and the prompt text follows
    ''' the same choice. For any other value no prompt is shown, the helper changes nothing, and the
    ''' redraw calls still run.
    ''' </summary>
    Private Sub 四角床削除表示階ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles 四角床削除表示階ToolStripMenuItem.Click

        If WorkSentakuSyile = 0 Then
            ' The empty-count check is inside the helper, after this prompt, so the prompt appears
            ' even when the selected table is empty.
            If MessageBox.Show("水平構面１　表示階データを削除します。" & vbCr & vbCr & "よろしいですか？", "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then Exit Sub
        ElseIf WorkSentakuSyile = 13 Then
            If MessageBox.Show("水平構面２　表示階データを削除します。" & vbCr & vbCr & "よろしいですか？", "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then Exit Sub
        End If


        表示階床削除ＤＡＴＡ整理()
        ' Runs whether or not the helper changed any data.
        GamenSaihyoji()
        全ライン整理()
        If PointStyle = 2 Then
            KohTenSerch()
        End If
    End Sub

    ''' <summary>
    ''' Reads WorkSentakuSyile again to pick YukaData or Yuka2Data and applies the same shown-floor
    ''' blank, pack and copy-back steps. An empty selected table, or any other selector value, makes
    ''' it return with nothing changed.
    ''' </summary>
    Private Sub 表示階床削除ＤＡＴＡ整理()

        Dim i, j, n As Integer
        Dim Template(1001, 19) As Object

        ' Branch for YukaData; the Exit Sub leaves only this helper, so the caller's redraw still
        ' happens.
        If WorkSentakuSyile = 0 Then
            If YukaCount = 0 Then Exit Sub

            For i = 0 To 1001
                For j = 0 To 19
                    Template(i, j) = 0
                Next j
            Next i

            '   0	Gaikaku ,Naigaku j, w / Kai Number
            '   1	Y/N
            '   2	法  hi:　始点	基礎番号Ｘ
            '   3	            座標
            '   4	           　Ｙ
            '   5	            座標
            '   6	           　角度
            '   7	      hj:    天端高さ
            '   8	           　基礎番号
            '   9	           　座標
            '  10	           　Ｙ
            '  11	           　座標
            '  12	           　角度
            '  13	      hk:   天端高さ
            '  14	勾配の位置

            For i = 0 To YukaCount - 1
                ' Rows on the shown floor are blanked so column 0 reads 0 for the packing pass.
                If YukaData(i, 0) = Kaisu Then
                    For j = 0 To 19
                        YukaData(i, j) = 0
                    Next j
                End If
            Next i


            ' n counts kept rows minus one; rows whose floor was already 0 are also dropped here.
            n = -1
            For i = 0 To YukaCount - 1
                If YukaData(i, 0) <> 0 Then
                    n = n + 1
                    For j = 0 To 19
                        Template(n, j) = YukaData(i, j)
                    Next j
                End If
            Next i

            ' Rows 0 to 500 are cleared before the packed rows are written back.
            For i = 0 To 500
                For j = 0 To 19
                    YukaData(i, j) = 0
                Next j
            Next i

            ' If no row survives, YukaData stays cleared and YukaCount becomes 0.
            If n > -1 Then
                For i = 0 To n
                    For j = 0 To 19
                        YukaData(i, j) = Template(i, j)
                    Next j
                Next i
                YukaCount = n + 1
            Else
                YukaCount = 0
            End If

        ElseIf WorkSentakuSyile = 13 Then

            ' Branch for Yuka2Data, which goes through the same steps as YukaData.
            If Yuka2Count = 0 Then Exit Sub

            For i = 0 To 1001
                For j = 0 To 19
                    Template(i, j) = 0
                Next j
            Next i

            '   0	Gaikaku ,Naigaku j, w / Kai Number
            '   1	Y/N
            '   2	法  hi:　始点	基礎番号Ｘ
            '   3	            座標
            '   4	           　Ｙ
            '   5	            座標
            '   6	           　角度
            '   7	      hj:    天端高さ
            '   8	           　基礎番号
            '   9	           　座標
            '  10	           　Ｙ
            '  11	           　座標
            '  12	           　角度
            '  13	      hk:   天端高さ
            '  14	勾配の位置

            For i = 0 To Yuka2Count - 1
                ' Rows on Kaisu are zeroed so the next pass skips them.
                If Yuka2Data(i, 0) = Kaisu Then
                    For j = 0 To 19
                        Yuka2Data(i, j) = 0
                    Next j
                End If
            Next i


            ' Survivors go to Template in their original order, starting at index 0.
            n = -1
            For i = 0 To Yuka2Count - 1
                If Yuka2Data(i, 0) <> 0 Then
                    n = n + 1
                    For j = 0 To 19
                        Template(n, j) = Yuka2Data(i, j)
                    Next j
                End If
            Next i

            For i = 0 To 500
                For j = 0 To 19
                    Yuka2Data(i, j) = 0
                Next j
            Next i

            ' Yuka2Count becomes n+1, or 0 when nothing was kept.
            If n > -1 Then
                For i = 0 To n
                    For j = 0 To 19
                        Yuka2Data(i, j) = Template(i, j)
                    Next j
                Next i
                Yuka2Count = n + 1
            Else
                Yuka2Count = 0
            End If
        End If

    End Sub

    ''' <summary>
    ''' All-floor floor delete; the empty check and prompt sit inside each branch, so an empty table
    ''' or a No answer exits before any redraw. A selector value other than 0 or 13 clears nothing,
    ''' yet the redraw calls still run.
    ''' </summary>
    Private Sub 四角床削除全階ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles 四角床削除全階ToolStripMenuItem.Click

        Dim i, j As Integer

        If WorkSentakuSyile = 0 Then
            If YukaCount = 0 Then Exit Sub

            If MessageBox.Show("水平構面１　全階階データを削除します。" & vbCr & vbCr & "よろしいですか？", "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then Exit Sub

            ' Every YukaData row up to 500 is zeroed, so no compaction is needed.
            For i = 0 To 500
                For j = 0 To 19
                    YukaData(i, j) = 0
                Next j
            Next i

            YukaCount = 0

        ElseIf WorkSentakuSyile = 13 Then

            If Yuka2Count = 0 Then Exit Sub

            If MessageBox.Show("水平構面２　全階階データを削除します。" & vbCr & vbCr & "よろしいですか？", "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then Exit Sub

            ' Same clearing for Yuka2Data when WorkSentakuSyile is 13.
            For i = 0 To 500
                For j = 0 To 19
                    Yuka2Data(i, j) = 0
                Next j
            Next i

            Yuka2Count = 0

        End If


        ' Reached after either branch, and also for other WorkSentakuSyile values.
        GamenSaihyoji()
        全ライン整理()
        If PointStyle = 2 Then
            KohTenSerch()
        End If

    End Sub

    ''' <summary>
    ''' Shown-floor wall delete where WorkSentakuSyile 1, 9 and 14 pick Kabe1Data, Kabe2Data and
    ''' Kabe3Data. An empty table or a No answer leaves the whole handler before the redraw; any
    ''' other selector value skips straight to the redraw.
    ''' </summary>
    Private Sub 壁削除表示階ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles 壁削除表示階ToolStripMenuItem.Click

        Dim i, j, n As Integer
        ' One buffer serves all three branches because only one branch runs per call.
        Dim Template(1001, 19) As Object


        ' Kabe1 branch; its count check and prompt come before Template is zeroed.
        If WorkSentakuSyile = 1 Then
            If Kabe1Count = 0 Then Exit Sub

            If MessageBox.Show("壁１　表示階データを削除します。" & vbCr & vbCr & "よろしいですか？", "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then Exit Sub

            For i = 0 To 1001
                For j = 0 To 19
                    Template(i, j) = 0
                Next j
            Next i

            '   0	Gaikaku ,Naigaku j, w / Kai Number
            '   1	Y/N
            '   2	法  hi:　始点	基礎番号Ｘ
            '   3	            座標
            '   4	           　Ｙ
            '   5	            座標
            '   6	           　角度
            '   7	      hj:    天端高さ
            '   8	           　基礎番号
            '   9	           　座標
            '  10	           　Ｙ
            '  11	           　座標
            '  12	           　角度
            '  13	      hk:   天端高さ
            '  14	勾配の位置

            For i = 0 To Kabe1Count - 1
                ' Rows on the shown floor get column 0 set to 0, marking them for removal.
                If Kabe1Data(i, 0) = Kaisu Then
                    For j = 0 To 19
                        Kabe1Data(i, j) = 0
                    Next j
                End If
            Next i


            ' Example: Kabe1Count 4 with floors 1,1,2,1 and Kaisu 1 leaves n = 0 and the floor-2
            ' row alone at row 0.
            n = -1
            For i = 0 To Kabe1Count - 1
                If Kabe1Data(i, 0) <> 0 Then
                    n = n + 1
                    For j = 0 To 19
                        Template(n, j) = Kabe1Data(i, j)
                    Next j
                End If
            Next i

            ' The whole range 0 to 500 is cleared so no stale wall rows remain past the new count.
            For i = 0 To 500
                For j = 0 To 19
                    Kabe1Data(i, j) = 0
                Next j
            Next i

            ' n of -1 means every wall was on the shown floor, and the count becomes 0.
            If n > -1 Then
                For i = 0 To n
                    For j = 0 To 19
                        Kabe1Data(i, j) = Template(i, j)
                    Next j
                Next i
                Kabe1Count = n + 1
            Else
                Kabe1Count = 0
            End If

        ElseIf WorkSentakuSyile = 9 Then

            ' Kabe2 branch; an empty table returns before the prompt.
            If Kabe2Count = 0 Then Exit Sub

            If MessageBox.Show("壁２　表示階データを削除します。" & vbCr & vbCr & "よろしいですか？", "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then Exit Sub

            For i = 0 To 1001
                For j = 0 To 19
                    Template(i, j) = 0
                Next j
            Next i

            '   0	Gaikaku ,Naigaku j, w / Kai Number
            '   1	Y/N
            '   2	法  hi:　始点	基礎番号Ｘ
            '   3	            座標
            '   4	           　Ｙ
            '   5	            座標
            '   6	           　角度
            '   7	      hj:    天端高さ
            '   8	           　基礎番号
            '   9	           　座標
            '  10	           　Ｙ
            '  11	           　座標
            '  12	           　角度
            '  13	      hk:   天端高さ
            '  14	勾配の位置

            For i = 0 To Kabe2Count - 1
                ' Same blanking by floor for Kabe2Data.
                If Kabe2Data(i, 0) = Kaisu Then
                    For j = 0 To 19
                        Kabe2Data(i, j) = 0
                    Next j
                End If
            Next i


            ' Packs the Kabe2 rows that still have a floor value into Template.
            n = -1
            For i = 0 To Kabe2Count - 1
                If Kabe2Data(i, 0) <> 0 Then
                    n = n + 1
                    For j = 0 To 19
                        Template(n, j) = Kabe2Data(i, j)
                    Next j
                End If
            Next i

            For i = 0 To 500
                For j = 0 To 19
                    Kabe2Data(i, j) = 0
                Next j
            Next i


            ' Copies the packed rows back and resets Kabe2Count to match.
            If n > -1 Then
                For i = 0 To n
                    For j = 0 To 19
                        Kabe2Data(i, j) = Template(i, j)
                    Next j
                Next i
                Kabe2Count = n + 1
            Else
                Kabe2Count = 0
            End If

        ElseIf WorkSentakuSyile = 14 Then

            ' Kabe3 branch, with the same steps as the other two wall tables.
            If Kabe3Count = 0 Then Exit Sub

            If MessageBox.Show("壁３　表示階データを削除します。" & vbCr & vbCr & "よろしいですか？", "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then Exit Sub

            For i = 0 To 1001
                For j = 0 To 19
                    Template(i, j) = 0
                Next j
            Next i

            '   0	Gaikaku ,Naigaku j, w / Kai Number
            '   1	Y/N
            '   2	法  hi:　始点	基礎番号Ｘ
            '   3	            座標
            '   4	           　Ｙ
            '   5	            座標
            '   6	           　角度
            '   7	      hj:    天端高さ
            '   8	           　基礎番号
            '   9	           　座標
            '  10	           　Ｙ
            '  11	           　座標
            '  12	           　角度
            '  13	      hk:   天端高さ
            '  14	勾配の位置

            For i = 0 To Kabe3Count - 1
                ' Rows with column 0 equal to Kaisu are zeroed across all twenty columns.
                If Kabe3Data(i, 0) = Kaisu Then
                    For j = 0 To 19
                        Kabe3Data(i, j) = 0
                    Next j
                End If
            Next i

            ' n ends at the index of the last Kabe3 row kept.
            n = -1
            For i = 0 To Kabe3Count - 1
                If Kabe3Data(i, 0) <> 0 Then
                    n = n + 1
                    For j = 0 To 19
                        Template(n, j) = Kabe3Data(i, j)
                    Next j
                End If
            Next i

            For i = 0 To 500
                For j = 0 To 19
                    Kabe3Data(i, j) = 0
                Next j
            Next i


            ' Kabe3Count becomes n+1 after the copy back, or 0 when n is -1.
            If n > -1 Then
                For i = 0 To n
                    For j = 0 To 19
                        Kabe3Data(i, j) = Template(i, j)
                    Next j
                Next i
                Kabe3Count = n + 1
            Else
                Kabe3Count = 0
            End If
        End If


        ' Runs after any of the three wall branches, and also when the selector matched none of
        ' them.
        GamenSaihyoji()
        全ライン整理()
        If PointStyle = 2 Then
            KohTenSerch()
        End If

    End Sub

End Class
