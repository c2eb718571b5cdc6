' Three handlers share this file. The Enter and MouseDown handlers, shared by all the listed input
' boxes, work together through m_bFlag so that clicking into a box leaves its whole text selected,
' just as entering it by keyboard does. The menu handler deletes members lying outside the
' display-range frame. It first checks that a frame exists in KyokaiData, makes the frame visible
' and asks for confirmation. It then takes the frame's bounding box, zeroes column 0 of each row
' with an end outside it across ten member tables, packs the tables with ＤＡＴＡ整理２, and redraws.
Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Selects the whole text when one of the input boxes is entered, so a typed value replaces it.
    ''' All these boxes share this handler and work on sender.
    ''' </summary>
    Private Sub Text入力_Enter(sender As Object, e As EventArgs) Handles _
 Textバル採用重量1.Enter, Textバル採用重量2.Enter, Textバル積載1.Enter, Textバル積載2.Enter, _
 Textバル荷重1.Enter, Textバル荷重2.Enter, Textバル重量2.Enter, Textバル面積2.Enter, _
 Text内壁仕上重量11.Enter, Text内壁仕上重量12.Enter, Text内壁仕上重量13.Enter, Text内壁仕上重量21.Enter, _
 Text内壁仕上重量22.Enter, Text内壁仕上重量23.Enter, Text内壁仕上重量31.Enter, Text内壁仕上重量32.Enter, _
 Text内壁仕上重量33.Enter, Text内壁採用重量1.Enter, Text内壁採用重量2.Enter, Text内壁採用重量3.Enter, _
 Text内壁重量1.Enter, Text内壁重量2.Enter, Text内壁重量3.Enter, Text内壁長1.Enter, _
 Text内壁長2.Enter, Text内壁長3.Enter, Text内壁開口率1.Enter, Text内壁開口率2.Enter, _
 Text内壁開口率3.Enter, Text内壁開口面積1.Enter, Text内壁開口面積2.Enter, Text内壁開口面積3.Enter, _
 Text内壁面積1.Enter, Text内壁面積2.Enter, Text内壁面積3.Enter, Text単位内壁.Enter, _
 Text単位外壁.Enter, Text単位屋根.Enter, Text単位床.Enter, Text単位積載.Enter, _
 Text外壁仕上重量11.Enter, Text外壁仕上重量12.Enter, Text外壁仕上重量13.Enter, Text外壁仕上重量21.Enter, _
 Text外壁仕上重量22.Enter, Text外壁仕上重量23.Enter, Text外壁仕上重量31.Enter, Text外壁仕上重量32.Enter, _
 Text外壁仕上重量33.Enter, Text外壁採用重量1.Enter, Text外壁採用重量2.Enter, Text外壁採用重量3.Enter, _
 Text外壁重量1.Enter, Text外壁重量2.Enter, Text外壁重量3.Enter, Text外壁長1.Enter, _
 Text外壁長2.Enter, Text外壁長3.Enter, Text外壁開口率1.Enter, Text外壁開口率2.Enter, _
 Text外壁開口率3.Enter, Text外壁開口面積1.Enter, Text外壁開口面積2.Enter, Text外壁開口面積3.Enter, _
 Text外壁面積1.Enter, Text外壁面積2.Enter, Text外壁面積3.Enter, Text小屋裏積載1.Enter, _
 Text小屋裏積載3.Enter, Text小屋裏荷重1.Enter, Text小屋裏荷重3.Enter, Text小屋裏重量3.Enter, _
 Text小屋裏面積1.Enter, Text小屋裏面積3.Enter, Text屋根仕上重量11.Enter, Text屋根仕上重量31.Enter, _
 Text屋根仕上重量32.Enter, Text屋根仕上重量33.Enter, Text屋根勾配係数1.Enter, Text屋根勾配係数3.Enter, _
 Text屋根単位重量1.Enter, Text屋根単位重量2.Enter, Text屋根単位重量3.Enter, Text屋根採用重量1.Enter, _
 Text屋根採用重量3.Enter, Text屋根重量1.Enter, Text屋根重量2.Enter, Text屋根重量3.Enter, _
 Text屋根面積1.Enter, Text屋根面積2.Enter, Text屋根面積3.Enter, Text属性移動座標Ｘ.Enter, _
 Text属性移動座標Ｙ.Enter, Text属性移動Ｘ.Enter, Text属性移動Ｙ.Enter, Text床仕上重量11.Enter, _
 Text床仕上重量12.Enter, Text床仕上重量13.Enter, Text床仕上重量21.Enter, Text床仕上重量22.Enter, _
 Text床仕上重量23.Enter, Text床仕上重量31.Enter, Text床仕上重量32.Enter, Text床仕上重量33.Enter, _
 Text床採用重量2.Enter, Text床採用重量3.Enter, Text床積載荷重2.Enter, Text床積載荷重3.Enter, _
 Text床重量2.Enter, Text床重量3.Enter, Text床面積2.Enter, Text床面積3.Enter, _
 Text建物名称.Enter, Text所在地.Enter, Text柱間寸法.Enter, Text軒の出係数1.Enter, _
 Text軒の出係数3.Enter, Text１階床面積.Enter, Text１階建物重量.Enter, Text１階高.Enter, _
 Text２階床面積.Enter, Text２階建物重量.Enter, Text２階高.Enter, Text３階床面積.Enter, _
 Text３階建物重量.Enter, Text３階高.Enter, TextＲ階建物重量.Enter

        'テキストが選択されている状態にする
        sender.SelectAll()

        ' A button still pressed means the box was entered by a mouse click; Enter fires before
        ' that click's MouseDown, which places the caret and would drop the selection just made,
        ' so the flag asks MouseDown to select again. Entry by Tab leaves the flag False.
        If Control.MouseButtons <> Windows.Forms.MouseButtons.None Then
            m_bFlag = True
        End If

    End Sub

    Private Sub Text入力_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles _
 Textバル採用重量1.MouseDown, Textバル採用重量2.MouseDown, Textバル積載1.MouseDown, Textバル積載2.MouseDown, _
 Textバル荷重1.MouseDown, Textバル荷重2.MouseDown, Textバル重量2.MouseDown, Textバル面積2.MouseDown, _
 Text内壁仕上重量11.MouseDown, Text内壁仕上重量12.MouseDown, Text内壁仕上重量13.MouseDown, Text内壁仕上重量21.MouseDown, _
 Text内壁仕上重量22.MouseDown, Text内壁仕上重量23.MouseDown, Text内壁仕上重量31.MouseDown, Text内壁仕上重量32.MouseDown, _
 Text内壁仕上重量33.MouseDown, Text内壁採用重量1.MouseDown, Text内壁採用重量2.MouseDown, Text内壁採用重量3.MouseDown, _
 Text内壁重量1.MouseDown, Text内壁重量2.MouseDown, Text内壁重量3.MouseDown, Text内壁長1.MouseDown, _
 Text内壁長2.MouseDown, Text内壁長3.MouseDown, Text内壁開口率1.MouseDown, Text内壁開口率2.MouseDown, _
 Text内壁開口率3.MouseDown, Text内壁開口面積1.MouseDown, Text内壁開口面積2.MouseDown, Text内壁開口面積3.MouseDown, _
 Text内壁面積1.MouseDown, Text内壁面積2.MouseDown, Text内壁面積3.MouseDown, Text単位内壁.MouseDown, _
 Text単位外壁.MouseDown, Text単位屋根.MouseDown, Text単位床.MouseDown, Text単位積載.MouseDown, _
 Text外壁仕上重量11.MouseDown, Text外壁仕上重量12.MouseDown, Text外壁仕上重量13.MouseDown, Text外壁仕上重量21.MouseDown, _
 Text外壁仕上重量22.MouseDown, Text外壁仕上重量23.MouseDown, Text外壁仕上重量31.MouseDown, Text外壁仕上重量32.MouseDown, _
 Text外壁仕上重量33.MouseDown, Text外壁採用重量1.MouseDown, Text外壁採用重量2.MouseDown, Text外壁採用重量3.MouseDown, _
 Text外壁重量1.MouseDown, Text外壁重量2.MouseDown, Text外壁重量3.MouseDown, Text外壁長1.MouseDown, _
 Text外壁長2.MouseDown, Text外壁長3.MouseDown, Text外壁開口率1.MouseDown, Text外壁開口率2.MouseDown, _
 Text外壁開口率3.MouseDown, Text外壁開口面積1.MouseDown, Text外壁開口面積2.MouseDown, Text外壁開口面積3.MouseDown, _
 Text外壁面積1.MouseDown, Text外壁面積2.MouseDown, Text外壁面積3.MouseDown, Text小屋裏積載1.MouseDown, _
 Text小屋裏積載3.MouseDown, Text小屋裏荷重1.MouseDown, Text小屋裏荷重3.MouseDown, Text小屋裏重量3.MouseDown, _
 Text小屋裏面積1.MouseDown, Text小屋裏面積3.MouseDown, Text屋根仕上重量11.MouseDown, Text屋根仕上重量31.MouseDown, _
 Text屋根仕上重量32.MouseDown, Text屋根仕上重量33.MouseDown, Text屋根勾配係数1.MouseDown, Text屋根勾配係数3.MouseDown, _
 Text屋根単位重量1.MouseDown, Text屋根単位重量2.MouseDown, Text屋根単位重量3.MouseDown, Text屋根採用重量1.MouseDown, _
 Text屋根採用重量3.MouseDown, Text屋根重量1.MouseDown, Text屋根重量2.MouseDown, Text屋根重量3.MouseDown, _
 Text屋根面積1.MouseDown, Text屋根面積2.MouseDown, Text屋根面積3.MouseDown, Text属性移動座標Ｘ.MouseDown, _
 Text属性移動座標Ｙ.MouseDown, Text属性移動Ｘ.MouseDown, Text属性移動Ｙ.MouseDown, Text床仕上重量11.MouseDown, _
 Text床仕上重量12.MouseDown, Text床仕上重量13.MouseDown, Text床仕上重量21.MouseDown, Text床仕上重量22.MouseDown, _
 Text床仕上重量23.MouseDown, Text床仕上重量31.MouseDown, Text床仕上重量32.MouseDown, Text床仕上重量33.MouseDown, _
 Text床採用重量2.MouseDown, Text床採用重量3.MouseDown, Text床積載荷重2.MouseDown, Text床積載荷重3.MouseDown, _
 Text床重量2.MouseDown, Text床重量3.MouseDown, Text床面積2.MouseDown, Text床面積3.MouseDown, _
 Text建物名称.MouseDown, Text所在地.MouseDown, Text柱間寸法.MouseDown, Text軒の出係数1.MouseDown, _
 Text軒の出係数3.MouseDown, Text１階床面積.MouseDown, Text１階建物重量.MouseDown, Text１階高.MouseDown, _
 Text２階床面積.MouseDown, Text２階建物重量.MouseDown, Text２階高.MouseDown, Text３階床面積.MouseDown, _
 Text３階建物重量.MouseDown, Text３階高.MouseDown, TextＲ階建物重量.MouseDown

        ' Only the first MouseDown after a click-entry reselects. Clearing the flag lets later
        ' clicks in the same box place the caret normally instead of selecting everything each
        ' time.
        If m_bFlag Then
            sender.SelectAll()
            m_bFlag = False
        End If

    End Sub

    ''' <summary>
    ''' Deletes every member that lies outside the display-range frame (KyokaiData rows 1 to 4,
    ''' x1, y1, x2, y2 in columns 1 to 4), on every floor. A member with either end outside the
    ''' frame is removed; an end on the frame counts as inside. Guide lines, columns, beams, braces,
    ''' floors, walls and damper walls are searched, and ＤＡＴＡ整理２ packs them afterwards.
    ''' </summary>
    Private Sub 表示座標範囲外削除ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 表示座標範囲外削除ToolStripMenuItem.Click
        ' ii serves both as the frame-row index (1 to 4) and as the table index (0 to 9); x steps
        ' over the X columns 1 and 3 of a frame edge.
        Dim i, ii, x As Integer
        Dim Xmin, Ymin, Xmax, Ymax As Double

        ' Only the value 1000 in KyokaiData(1, 0) counts as a frame being present.
        If KyokaiData(1, 0) <> 1000 Then
            ' Nothing has been changed yet at this point, so leaving here touches no data.
            MessageBox.Show("入力された表示座標範囲線は、有りません。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
            Exit Sub
        End If

        '不可視の場合は可視を反転
        If 表示座標範囲線表示ToolStripMenuItem.Checked = False Then
            表示座標範囲線表示ToolStripMenuItem.Checked = True
            ' Redraw so the user can see the frame before confirming the delete.
            Call GamenSaihyoji()
        End If

        ' Button2 is the default, so pressing Enter at this prompt answers No and deletes nothing.
        If MessageBox.Show("表示座標範囲線の外側のＤＡＴＡを、削除します。" & vbCr & vbCr & "よろしいですか？", "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        '表示座標範囲（四辺の端点の最小・最大）
        Xmin = Val(KyokaiData(1, 1)) : Xmax = Xmin
        ' Min and max both start at the first corner of edge 1, so the box is built only from
        ' frame points. For a frame drawn from (0, 0) to (9100, 7280), the four edges give Xmin 0,
        ' Xmax 9100, Ymin 0 and Ymax 7280.
        Ymin = Val(KyokaiData(1, 2)) : Ymax = Ymin
        ' Each edge row holds its start at columns 1, 2 and its end at columns 3, 4, so x = 1
        ' reads the start and x = 3 reads the end; Y is always the column after X.
        For ii = 1 To 4
            For x = 1 To 3 Step 2
                If Val(KyokaiData(ii, x)) < Xmin Then Xmin = Val(KyokaiData(ii, x))
                If Val(KyokaiData(ii, x)) > Xmax Then Xmax = Val(KyokaiData(ii, x))
                If Val(KyokaiData(ii, x + 1)) < Ymin Then Ymin = Val(KyokaiData(ii, x + 1))
                If Val(KyokaiData(ii, x + 1)) > Ymax Then Ymax = Val(KyokaiData(ii, x + 1))
            Next
        Next

        ' Every table keeps a member's two ends in columns 1, 2 and 4, 5 (a column has the same
        ' X, Y at both; a floor keeps its minimum and maximum corners). A zero in column 0 marks
        ' the row for ＤＡＴＡ整理２.
        Dim Tables() As Object = {HojosenData, HashiraData, OukaZaiData, SujikaiData, YukaData, Yuka2Data, Kabe1Data, Kabe2Data, Kabe3Data, SeisinData}
        ' Counts are read here, before any change, and their order must match Tables entry for
        ' entry. Arrays are reference types, so writing through Data changes the form's own
        ' tables.
        Dim Counts() As Integer = {HojosenCount, HashiraCount, OukaZaiCount, SujikaiCount, YukaCount, Yuka2Count, Kabe1Count, Kabe2Count, Kabe3Count, SeisinCount}
        Dim Data As Object

        ' Data is declared As Object, so the two-index access below is late-bound and works for
        ' every table, whatever its column count.
        For ii = 0 To 9
            Data = Tables(ii)
            For i = 0 To Counts(ii) - 1
                ' An end lying exactly on the frame passes, because the tests are strict. With
                ' Xmin = 0, a beam from (-100, 500) to (900, 500) is marked, while one from (0,
                ' 500) to (900, 500) is kept.
                If Data(i, 1) < Xmin Or Data(i, 1) > Xmax Or Data(i, 2) < Ymin Or Data(i, 2) > Ymax _
                Or Data(i, 4) < Xmin Or Data(i, 4) > Xmax Or Data(i, 5) < Ymin Or Data(i, 5) > Ymax Then
                    Data(i, 0) = 0
                End If
            Next
        Next

        ' Marking finishes across all ten tables before this single packing call runs; until then
        ' the marked rows remain in place with column 0 set to zero.
        Call ＤＡＴＡ整理２()

        '保存確認
        HozonCHK = True

        '表示
        Call GamenSaihyoji()
        全ライン整理()
        ' With PointStyle 2, the point search is run again on the reduced data, just as 作図後処理 does
        ' after each drawing click.
        If PointStyle = 2 Then
            KohTenSerch()
        End If

    End Sub

End Class
