Partial Public Class zokuseihensyu
    'The combos of this dialog are drawn as maincad draws its own (maincad.Combo壁パラＩＤ_DrawItem).
    Private Sub Combo壁パラＩＤ_DrawItem(sender As Object, e As System.Windows.Forms.DrawItemEventArgs)
        maincad.Combo壁パラＩＤ_DrawItem(sender, e)
    End Sub
End Class
