' Lets the four attribute-move boxes accept only digits, backspace, period and minus, and runs
' 線分等属性移動設定 on Enter or a button click.
Option Strict Off
Option Explicit On

Partial Public Class maincad
    Inherits System.Windows.Forms.Form
    Private Sub Text数字以外３_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text属性移動Ｘ.KeyPress, Text属性移動Ｙ.KeyPress, Text属性移動座標Ｘ.KeyPress, Text属性移動座標Ｙ.KeyPress
        If e.KeyChar = Chr(13) Then 'CRなら

            e.Handled = True
            線分等属性移動設定()

        ElseIf (e.KeyChar < "0" Or e.KeyChar > "9") And e.KeyChar <> Chr(8) And e.KeyChar <> "." And e.KeyChar <> "-" Then
            e.Handled = True
            'ＢＳなら入力を許可
            '数字のみ
        End If
    End Sub

    Private Sub Button属性移動設定_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button属性移動設定.Click
        線分等属性移動設定()
    End Sub
End Class
