' Deletes the entered display coordinate range line: if KyokaiData marks one, it is shown, then on
' confirmation zeroed, menus updated, saving flagged and the screen redrawn.
Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    Private Sub 表示座標範囲線削除ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 表示座標範囲線削除ToolStripMenuItem.Click

        ' A value of 1000 here marks an entered range line.
        If KyokaiData(1, 0) <> 1000 Then
            MessageBox.Show("入力された表示座標範囲線は、有りません。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
            Exit Sub
        End If

        '不可視の場合は可視を反転
        If 表示座標範囲線表示ToolStripMenuItem.Checked = False Then
            表示座標範囲線表示ToolStripMenuItem.Checked = True
            ' Redraw first so the line is visible while the user confirms.
            Call GamenSaihyoji()
        End If

        If MessageBox.Show("入力した表示座標範囲線を、削除します。" & vbCr & vbCr & "よろしいですか？", "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then

            ' Zeroing all 25 entries also clears the 1000 marker.
            For ix = 0 To 4
                For iy = 0 To 4
                    KyokaiData(ix, iy) = 0
                Next
            Next

            表示座標範囲線表示ToolStripMenuItem.Checked = True
            表示座標範囲線表示ToolStripMenuItem.Enabled = True
            表示座標範囲線削除ToolStripMenuItem.Enabled = False

            '保存確認
            HozonCHK = True

            '表示
            Call GamenSaihyoji()

        End If

    End Sub

End Class
