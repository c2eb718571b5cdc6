' Handles mouse input on the form: when JikuHyoji is 0 or 4 every handler returns at once.
' Otherwise, releasing the left button clears IsDragging, and any button release sets MouseIdoChk.
Partial Public Class maincad
    Inherits System.Windows.Forms.Form


    '----  LButtonDown
    Private Sub maincad_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseDown
        If JikuHyoji = 0 Or JikuHyoji = 4 Then Exit Sub


    End Sub

    '----  MouseMove
    Private Sub maincad_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseMove

    End Sub

    '----  LButtonUp
    Private Sub maincad_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseUp
        If JikuHyoji = 0 Or JikuHyoji = 4 Then Exit Sub
        ' Only a left-button release ends dragging.
        If e.Button = Windows.Forms.MouseButtons.Left Then
            IsDragging = False
        End If
        If JikuHyoji = 0 Or JikuHyoji = 4 Then Exit Sub
        ' Set on release of any mouse button, not only the left one.
        MouseIdoChk = True
    End Sub

End Class
