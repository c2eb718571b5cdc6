' Keeps the load-history submenu in step with the KOJIFOLDA array of paths and its KOJIFOLDACount
' count. 履歴リスト読込 hides all twenty fixed entries and the clear item, then shows and labels one
' entry per stored path, enabling the parent menu only when there is at least one. The clear
' handler asks for confirmation, deletes 読込記録.dat under KihonFolder, empties the array and the
' count, and hides the same items. That leaves the menu exactly as 履歴リスト読込 leaves it for a count
' of zero.
Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Only reads state: the menu reflects KOJIFOLDA and KOJIFOLDACount as they stand at the moment
    ''' of the call.
    ''' </summary>
    Private Sub 履歴リスト読込()
        ' Everything is hidden and the parent disabled first, so entries left from a longer
        ' earlier list disappear when the list shrinks; for example, going from 5 paths to 3 hides
        ' items 04 and 05.
        Me.読込履歴ToolStripMenuItem.Enabled = False
        Me.読込履歴01ToolStripMenuItem.Visible = False
        Me.読込履歴02ToolStripMenuItem.Visible = False
        Me.読込履歴03ToolStripMenuItem.Visible = False
        Me.読込履歴04ToolStripMenuItem.Visible = False
        Me.読込履歴05ToolStripMenuItem.Visible = False
        Me.読込履歴06ToolStripMenuItem.Visible = False
        Me.読込履歴07ToolStripMenuItem.Visible = False
        Me.読込履歴08ToolStripMenuItem.Visible = False
        Me.読込履歴09ToolStripMenuItem.Visible = False
        Me.読込履歴10ToolStripMenuItem.Visible = False
        Me.読込履歴11ToolStripMenuItem.Visible = False
        Me.読込履歴12ToolStripMenuItem.Visible = False
        Me.読込履歴13ToolStripMenuItem.Visible = False
        Me.読込履歴14ToolStripMenuItem.Visible = False
        Me.読込履歴15ToolStripMenuItem.Visible = False
        Me.読込履歴16ToolStripMenuItem.Visible = False
        Me.読込履歴17ToolStripMenuItem.Visible = False
        Me.読込履歴18ToolStripMenuItem.Visible = False
        Me.読込履歴19ToolStripMenuItem.Visible = False
        Me.読込履歴20ToolStripMenuItem.Visible = False
        Me.読込履歴クリアToolStripMenuItem.Visible = False
        ' With a count of zero or less the loop is skipped, so the parent stays disabled and the
        ' clear item stays hidden.
        If KOJIFOLDACount > 0 Then
            For i As Integer = 0 To KOJIFOLDACount - 1
                ' Loop index i fills menu item i+1 from KOJIFOLDA(i). A count above 20 lets i
                ' reach 20 or more, which matches no branch, so only the first twenty paths appear
                ' and KOJIFOLDA is not read past index 19.
                If i = 0 Then
                    Me.読込履歴01ToolStripMenuItem.Visible = True
                    ' Trim drops leading and trailing spaces, so a stored path with surrounding
                    ' blanks is shown without them.
                    Me.読込履歴01ToolStripMenuItem.Text = Trim(KOJIFOLDA(0))
                ElseIf i = 1 Then
                    Me.読込履歴02ToolStripMenuItem.Visible = True
                    Me.読込履歴02ToolStripMenuItem.Text = Trim(KOJIFOLDA(1))
                ElseIf i = 2 Then
                    Me.読込履歴03ToolStripMenuItem.Visible = True
                    Me.読込履歴03ToolStripMenuItem.Text = Trim(KOJIFOLDA(2))
                ElseIf i = 3 Then
                    Me.読込履歴04ToolStripMenuItem.Visible = True
                    Me.読込履歴04ToolStripMenuItem.Text = Trim(KOJIFOLDA(3))
                ElseIf i = 4 Then
                    Me.読込履歴05ToolStripMenuItem.Visible = True
                    Me.読込履歴05ToolStripMenuItem.Text = Trim(KOJIFOLDA(4))
                ElseIf i = 5 Then
                    Me.読込履歴06ToolStripMenuItem.Visible = True
                    Me.読込履歴06ToolStripMenuItem.Text = Trim(KOJIFOLDA(5))
                ElseIf i = 6 Then
                    Me.読込履歴07ToolStripMenuItem.Visible = True
                    Me.読込履歴07ToolStripMenuItem.Text = Trim(KOJIFOLDA(6))
                ElseIf i = 7 Then
                    Me.読込履歴08ToolStripMenuItem.Visible = True
                    Me.読込履歴08ToolStripMenuItem.Text = Trim(KOJIFOLDA(7))
                ElseIf i = 8 Then
                    Me.読込履歴09ToolStripMenuItem.Visible = True
                    Me.読込履歴09ToolStripMenuItem.Text = Trim(KOJIFOLDA(8))
                ElseIf i = 9 Then
                    Me.読込履歴10ToolStripMenuItem.Visible = True
                    Me.読込履歴10ToolStripMenuItem.Text = Trim(KOJIFOLDA(9))
                ElseIf i = 10 Then
                    Me.読込履歴11ToolStripMenuItem.Visible = True
                    Me.読込履歴11ToolStripMenuItem.Text = Trim(KOJIFOLDA(10))
                ElseIf i = 11 Then
                    Me.読込履歴12ToolStripMenuItem.Visible = True
                    Me.読込履歴12ToolStripMenuItem.Text = Trim(KOJIFOLDA(11))
                ElseIf i = 12 Then
                    Me.読込履歴13ToolStripMenuItem.Visible = True
                    Me.読込履歴13ToolStripMenuItem.Text = Trim(KOJIFOLDA(12))
                ElseIf i = 13 Then
                    Me.読込履歴14ToolStripMenuItem.Visible = True
                    Me.読込履歴14ToolStripMenuItem.Text = Trim(KOJIFOLDA(13))
                ElseIf i = 14 Then
                    Me.読込履歴15ToolStripMenuItem.Visible = True
                    Me.読込履歴15ToolStripMenuItem.Text = Trim(KOJIFOLDA(14))
                ElseIf i = 15 Then
                    Me.読込履歴16ToolStripMenuItem.Visible = True
                    Me.読込履歴16ToolStripMenuItem.Text = Trim(KOJIFOLDA(15))
                ElseIf i = 16 Then
                    Me.読込履歴17ToolStripMenuItem.Visible = True
                    Me.読込履歴17ToolStripMenuItem.Text = Trim(KOJIFOLDA(16))
                ElseIf i = 17 Then
                    Me.読込履歴18ToolStripMenuItem.Visible = True
                    Me.読込履歴18ToolStripMenuItem.Text = Trim(KOJIFOLDA(17))
                ElseIf i = 18 Then
                    Me.読込履歴19ToolStripMenuItem.Visible = True
                    Me.読込履歴19ToolStripMenuItem.Text = Trim(KOJIFOLDA(18))
                ElseIf i = 19 Then
                    Me.読込履歴20ToolStripMenuItem.Visible = True
                    Me.読込履歴20ToolStripMenuItem.Text = Trim(KOJIFOLDA(19))
                End If
            Next
            ' Reached only when the count is positive, so the clear command appears only when
            ' there is something to clear.
            Me.読込履歴クリアToolStripMenuItem.Visible = True
            Me.読込履歴ToolStripMenuItem.Enabled = True
        End If
    End Sub

    Private Sub 読込履歴クリアToolStripMenuItem_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 読込履歴クリアToolStripMenuItem.Click

        ' Only an explicit No aborts; Yes, which is also the default button, continues with the
        ' deletion.
        If MessageBox.Show("全読込履歴を削除します。" & vbCr & vbCr & "よろしいですか？", "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = DialogResult.No Then
            Exit Sub
        End If

        '読込データファイル消去
        Dim FileSearch As String
        ' Dir returns an empty string when no file matches, so the delete runs only if the history
        ' file is present.
        FileSearch = Dir(KihonFolder & "\読込記録.dat")
        If FileSearch <> "" Then
            System.IO.File.Delete(KihonFolder & "\読込記録.dat")
        End If
        ' Indices 0 to 19 cover every slot the menu can display, matching the twenty history
        ' items.
        For i As Integer = 0 To 19
            KOJIFOLDA(i) = ""
        Next
        ' Resetting the count to zero keeps a later call to 履歴リスト読込 from showing the emptied
        ' slots.
        KOJIFOLDACount = 0
        ' Same hiding sequence as the start of 履歴リスト読込, repeated here rather than called, so a new
        ' history item must be added in both places.
        Me.読込履歴ToolStripMenuItem.Enabled = False
        Me.読込履歴01ToolStripMenuItem.Visible = False
        Me.読込履歴02ToolStripMenuItem.Visible = False
        Me.読込履歴03ToolStripMenuItem.Visible = False
        Me.読込履歴04ToolStripMenuItem.Visible = False
        Me.読込履歴05ToolStripMenuItem.Visible = False
        Me.読込履歴06ToolStripMenuItem.Visible = False
        Me.読込履歴07ToolStripMenuItem.Visible = False
        Me.読込履歴08ToolStripMenuItem.Visible = False
        Me.読込履歴09ToolStripMenuItem.Visible = False
        Me.読込履歴10ToolStripMenuItem.Visible = False
        Me.読込履歴11ToolStripMenuItem.Visible = False
        Me.読込履歴12ToolStripMenuItem.Visible = False
        Me.読込履歴13ToolStripMenuItem.Visible = False
        Me.読込履歴14ToolStripMenuItem.Visible = False
        Me.読込履歴15ToolStripMenuItem.Visible = False
        Me.読込履歴16ToolStripMenuItem.Visible = False
        Me.読込履歴17ToolStripMenuItem.Visible = False
        Me.読込履歴18ToolStripMenuItem.Visible = False
        Me.読込履歴19ToolStripMenuItem.Visible = False
        Me.読込履歴20ToolStripMenuItem.Visible = False
        Me.読込履歴クリアToolStripMenuItem.Visible = False
    End Sub

End Class
