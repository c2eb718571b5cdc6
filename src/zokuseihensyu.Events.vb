Partial Public Class zokuseihensyu
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Opens the 数値計算 calculator (zokuseihensyu1 in mode 3), docked to the right of this dialog.
    ''' </summary>
    Private Sub Button計算_Click(sender As Object, e As EventArgs) Handles Button計算.Click
        FromZokuseiHensyu1 = 3
        zokuseihensyu1.Show()
    End Sub

    ''' <summary>
    ''' Keeps the 数値計算 window 10 px to the right of this dialog while it is moved, the place
    ''' zokuseihensyu1 takes when it opens in mode 3.
    ''' </summary>
    Private Sub zokuseihensyu_Move(sender As Object, e As EventArgs) Handles Me.Move
        If ZokuseiHensyu1FormChk And FromZokuseiHensyu1 = 3 Then
            zokuseihensyu1.Left = Me.Left + Me.Width + 10
            zokuseihensyu1.Top = Me.Top
        End If
    End Sub

    ''' <summary>
    ''' The direction buttons of a sloped floor are shown only while the box is checked.
    ''' </summary>
    Private Sub Check傾斜構面_CheckedChanged(sender As Object, e As EventArgs) Handles Check傾斜構面.CheckedChanged
        If Check傾斜構面.Checked Then
            Group傾斜構面.Visible = True
        Else
            Group傾斜構面.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' The direction buttons of a sloped beam are shown only while the box is checked.
    ''' </summary>
    Private Sub Check登り梁_CheckedChanged(sender As Object, e As EventArgs) Handles Check登り梁.CheckedChanged
        If Check登り梁.Checked Then
            Group登り梁.Visible = True
        Else
            Group登り梁.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Tints the chosen slope direction (Tag 1 X1, 2 X2, 3 Y1, 4 Y2). Only the button being
    ''' checked acts, so the order in which the two buttons raise the event does not matter.
    ''' </summary>
    Private Sub Radio傾斜構面_CheckedChanged(sender As Object, e As EventArgs) Handles Radio傾斜構面X1.CheckedChanged, Radio傾斜構面X2.CheckedChanged, Radio傾斜構面Y1.CheckedChanged, Radio傾斜構面Y2.CheckedChanged
        If sender.Checked = False Then Exit Sub

        Radio傾斜構面X1.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control)
        Radio傾斜構面X2.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control)
        Radio傾斜構面Y1.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control)
        Radio傾斜構面Y2.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control)

        If sender.tag = 1 Then
            Radio傾斜構面X1.BackColor = System.Drawing.Color.FromArgb(192, 255, 255)
        End If
        If sender.tag = 2 Then
            Radio傾斜構面X2.BackColor = System.Drawing.Color.FromArgb(192, 255, 255)
        End If
        If sender.tag = 3 Then
            Radio傾斜構面Y1.BackColor = System.Drawing.Color.FromArgb(192, 255, 255)
        End If
        If sender.tag = 4 Then
            Radio傾斜構面Y2.BackColor = System.Drawing.Color.FromArgb(192, 255, 255)
        End If
    End Sub

    ''' <summary>
    ''' Tints the chosen sloped-beam direction (Tag 1 X1, 2 X2, 3 Y1, 4 Y2), as above.
    ''' </summary>
    Private Sub Radio登り梁_CheckedChanged(sender As Object, e As EventArgs) Handles Radio登り梁X1.CheckedChanged, Radio登り梁X2.CheckedChanged, Radio登り梁Y1.CheckedChanged, Radio登り梁Y2.CheckedChanged
        If sender.Checked = False Then Exit Sub

        Radio登り梁X1.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control)
        Radio登り梁X2.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control)
        Radio登り梁Y1.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control)
        Radio登り梁Y2.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control)

        If sender.tag = 1 Then
            Radio登り梁X1.BackColor = System.Drawing.Color.FromArgb(192, 255, 255)
        End If
        If sender.tag = 2 Then
            Radio登り梁X2.BackColor = System.Drawing.Color.FromArgb(192, 255, 255)
        End If
        If sender.tag = 3 Then
            Radio登り梁Y1.BackColor = System.Drawing.Color.FromArgb(192, 255, 255)
        End If
        If sender.tag = 4 Then
            Radio登り梁Y2.BackColor = System.Drawing.Color.FromArgb(192, 255, 255)
        End If
    End Sub

    ''' <summary>
    ''' Takes the focus off a parameter list when the pointer leaves it, so the mouse wheel cannot
    ''' change it unnoticed. The focus goes to the list's own group box.
    ''' </summary>
    Private Sub Combo壁パラＩＤ_MouseLeave(sender As Object, e As EventArgs) Handles _
 Combo壁パラＩＤ.MouseLeave, Combo壁パラＩＤs.MouseLeave, Combo壁パラＩＤs2.MouseLeave, Combo床仕様.MouseLeave, _
 Combo柱パラＩＤ.MouseLeave, Combo柱両端接合パラＩＤ1.MouseLeave, Combo柱両端接合パラＩＤ2.MouseLeave, Combo柱端部1勝負.MouseLeave, _
 Combo柱端部2勝負.MouseLeave, Combo窓上下端材パラＩＤ.MouseLeave, Combo窓上下端材両端接合パラＩＤ.MouseLeave, Combo筋かいパラＩＤ.MouseLeave

        Me.ActiveControl = sender.Parent
    End Sub

    ''' <summary>
    ''' After a choice the focus also leaves the list, for the same reason.
    ''' </summary>
    Private Sub Combo壁パラＩＤ_SelectedIndexChanged(sender As Object, e As EventArgs) Handles _
 Combo壁パラＩＤ.SelectedIndexChanged, Combo壁パラＩＤs.SelectedIndexChanged, Combo壁パラＩＤs2.SelectedIndexChanged, Combo床仕様.SelectedIndexChanged, _
 Combo柱パラＩＤ.SelectedIndexChanged, Combo柱両端接合パラＩＤ1.SelectedIndexChanged, Combo柱両端接合パラＩＤ2.SelectedIndexChanged, Combo柱端部1勝負.SelectedIndexChanged, _
 Combo柱端部2勝負.SelectedIndexChanged, Combo窓上下端材パラＩＤ.SelectedIndexChanged, Combo窓上下端材両端接合パラＩＤ.SelectedIndexChanged, Combo筋かいパラＩＤ.SelectedIndexChanged

        Me.ActiveControl = sender.Parent
    End Sub

    ''' <summary>
    ''' Selects the whole text when one of the input boxes is entered, so a typed value replaces it.
    ''' All these boxes share this handler and work on sender.
    ''' </summary>
    Private Sub Text入力_Enter(sender As Object, e As EventArgs) Handles _
 Text床オフX.Enter, Text床オフY.Enter, Text床端部1X.Enter, Text床端部1Y.Enter, _
 Text床端部1Z.Enter, Text床端部2X.Enter, Text床端部2Y.Enter, Text床端部2Z.Enter, _
 Text建具高.Enter, Text建具高s.Enter, Text建具高s2.Enter, Text斜め軸増減.Enter, _
 Text斜め軸長.Enter, Text枠断面幅.Enter, Text枠断面高.Enter, Text柱オフX.Enter, _
 Text柱オフY.Enter, Text柱断面幅.Enter, Text柱断面高.Enter, Text端部1X.Enter, _
 Text端部1Y.Enter, Text端部1Z.Enter, Text端部2X.Enter, Text端部2Y.Enter, _
 Text端部2Z.Enter, Text筋オフX.Enter, Text筋オフY.Enter, Text筋端部1X.Enter, _
 Text筋端部1Y.Enter, Text筋端部1Z.Enter, Text筋端部2X.Enter, Text筋端部2Y.Enter, _
 Text筋端部2Z.Enter, Text腰壁高.Enter, Text腰壁高s.Enter, Text腰壁高s2.Enter, _
 TextＸ座標オフセット.Enter, TextＸ座標基準.Enter, TextＸ方向増減.Enter, TextＸ方向長.Enter, _
 TextＹ座標オフセット.Enter, TextＹ座標基準.Enter, TextＹ方向増減.Enter, TextＹ方向長.Enter

        'テキストが選択されている状態にする
        sender.SelectAll()

        ' A mouse click that enters the box would clear the SelectAll on its following MouseDown,
        ' so this flag makes MouseDown select everything again, once.
        If Control.MouseButtons <> Windows.Forms.MouseButtons.None Then
            m_bFlag = True
        End If

    End Sub

    Private Sub Text入力_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles _
 Text床オフX.MouseDown, Text床オフY.MouseDown, Text床端部1X.MouseDown, Text床端部1Y.MouseDown, _
 Text床端部1Z.MouseDown, Text床端部2X.MouseDown, Text床端部2Y.MouseDown, Text床端部2Z.MouseDown, _
 Text建具高.MouseDown, Text建具高s.MouseDown, Text建具高s2.MouseDown, Text斜め軸増減.MouseDown, _
 Text斜め軸長.MouseDown, Text枠断面幅.MouseDown, Text枠断面高.MouseDown, Text柱オフX.MouseDown, _
 Text柱オフY.MouseDown, Text柱断面幅.MouseDown, Text柱断面高.MouseDown, Text端部1X.MouseDown, _
 Text端部1Y.MouseDown, Text端部1Z.MouseDown, Text端部2X.MouseDown, Text端部2Y.MouseDown, _
 Text端部2Z.MouseDown, Text筋オフX.MouseDown, Text筋オフY.MouseDown, Text筋端部1X.MouseDown, _
 Text筋端部1Y.MouseDown, Text筋端部1Z.MouseDown, Text筋端部2X.MouseDown, Text筋端部2Y.MouseDown, _
 Text筋端部2Z.MouseDown, Text腰壁高.MouseDown, Text腰壁高s.MouseDown, Text腰壁高s2.MouseDown, _
 TextＸ座標オフセット.MouseDown, TextＸ座標基準.MouseDown, TextＸ方向増減.MouseDown, TextＸ方向長.MouseDown, _
 TextＹ座標オフセット.MouseDown, TextＹ座標基準.MouseDown, TextＹ方向増減.MouseDown, TextＹ方向長.MouseDown

        If m_bFlag Then
            sender.SelectAll()
            m_bFlag = False
        End If

    End Sub

End Class
