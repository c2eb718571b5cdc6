' Switches the form between an X-direction and a Y-direction mode. The sender's Tag is stored as
' the mode, and the reference-point radios, length and increment inputs, and buttons are shown or
' enabled for that axis only. The active direction button is then marked with Popup style.
Partial Public Class zokuseihensyu
    Inherits System.Windows.Forms.Form

    Private Sub RadioButtonＸＹ方向_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButtonＸ方向.CheckedChanged, RadioButtonＹ方向.CheckedChanged

        ' Both buttons are reset first so that only the branch matching the tag restyles its own
        ' button as Popup.
        RadioButtonＸ方向.FlatStyle = FlatStyle.Standard
        RadioButtonＹ方向.FlatStyle = FlatStyle.Standard

        ' Tag 0 selects the X branch and Tag 1 the Y branch; SutiNyurokuData(0) keeps that value.
        SutiNyurokuData(0) = sender.tag

        If sender.tag = 0 Then
            Radio基準ＬＵ.Visible = False
            Radio基準ＬＭ.Visible = True
            Radio基準ＬＤ.Visible = False
            Radio基準ＣＵ.Visible = False
            Radio基準ＣＤ.Visible = False
            Radio基準ＲＵ.Visible = False
            Radio基準ＲＭ.Visible = True
            Radio基準ＲＤ.Visible = False

            ' When WorkSentakuSyile is 1 and WorkStyle is 35, the left-middle reference is the
            ' default. Otherwise Radio基準ＣＭ is checked, and this handler leaves its visibility
            ' unchanged.
            If WorkSentakuSyile = 1 And WorkStyle = 35 Then
                Radio基準ＬＭ.Checked = True
            Else
                Radio基準ＣＭ.Checked = True
            End If

            TextＸ方向長.Enabled = True
            TextＹ方向長.Enabled = False
            Text斜め軸長.Enabled = False
            Button7.Enabled = False
            Label4.Enabled = False
            TextＸ方向増減.Enabled = True
            TextＹ方向増減.Enabled = False
            ' Disabled axes get their increment reset to "0.0", so no stale offset remains in the
            ' Y and diagonal boxes.
            TextＹ方向増減.Text = "0.0"
            Text斜め軸増減.Enabled = False
            Text斜め軸増減.Text = "0.0"
            Button1.Enabled = True
            Button2.Enabled = False
            Button3.Enabled = False
            Button4.Enabled = True
            Button5.Enabled = False
            Button6.Enabled = False

            RadioButtonＸ方向.FlatStyle = FlatStyle.Popup

        ElseIf sender.tag = 1 Then
            Radio基準ＬＵ.Visible = False
            Radio基準ＬＭ.Visible = False
            Radio基準ＬＤ.Visible = False
            Radio基準ＣＵ.Visible = True
            Radio基準ＣＤ.Visible = True
            Radio基準ＲＵ.Visible = False
            Radio基準ＲＭ.Visible = False
            Radio基準ＲＤ.Visible = False

            If WorkSentakuSyile = 1 And WorkStyle = 35 Then
                Radio基準ＣＤ.Checked = True
            Else
                Radio基準ＣＭ.Checked = True
            End If

            TextＸ方向長.Enabled = False
            TextＹ方向長.Enabled = True
            Text斜め軸長.Enabled = False
            Button7.Enabled = False
            Label4.Enabled = False
            TextＸ方向増減.Enabled = False
            TextＸ方向増減.Text = "0.0"
            TextＹ方向増減.Enabled = True
            Text斜め軸増減.Enabled = False
            Text斜め軸増減.Text = "0.0"
            Button1.Enabled = False
            Button2.Enabled = True
            Button3.Enabled = False
            Button4.Enabled = False
            Button5.Enabled = True
            Button6.Enabled = False

            RadioButtonＹ方向.FlatStyle = FlatStyle.Popup

        End If

        ' Under the same WorkSentakuSyile = 1 and WorkStyle = 35 case, the existing lengths are
        ' kept. Any other combination clears all three length boxes, and this runs even for tags
        ' other than 0 or 1.
        If WorkSentakuSyile = 1 And WorkStyle = 35 Then
        Else
            TextＸ方向長.Text = "0.0"
            TextＹ方向長.Text = "0.0"
            Text斜め軸長.Text = "0.0"
        End If

    End Sub

End Class
