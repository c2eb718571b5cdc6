''' <summary>
''' Shows a fixed notice in a dialog placed over maincad; wallstatFormChk stays True while it is
''' open, and closing clears it and re-enables maincad.
''' </summary>
Public Class wallstatHP

    Private Sub wallstatHP_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Centres the dialog horizontally on maincad, with Int dropping the half pixel: widths 800
        ' and 401 at Left 0 give 199.
        Me.Left = CInt(Int(maincad.Left + (maincad.Width - Me.Width) / 2))
        Me.Top = maincad.Top + 100

        wallstatFormChk = True

        Textwallstat.Text = "「ファイル」「wallstatデータ出力」で、" & vbCrLf _
                          & "wallstatの入力データ（wallstat用ﾌｧｲﾙ (*.csv)）を出力します。" & vbCrLf _
                          & "体験版では、「wallstat」へDATA出力は、できません。" & vbCrLf & vbCrLf _
                          & "２０１９年４月７日付けで、「wallstat412」が" & vbCrLf _
                          & "正規公開されています。" & vbCrLf _
                          & "これ以降が、公開されていれば、そちらをお使い下さい。"

    End Sub

    ''' <summary>
    ''' Runs on every close, Button終了 included, so maincad is re-enabled whichever way the dialog
    ''' ends.
    ''' </summary>
    Private Sub wallstatHP_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        wallstatFormChk = False
        maincad.Enabled = True
    End Sub

    Private Sub Button終了_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button終了.Click
        Me.Close()
    End Sub
End Class
