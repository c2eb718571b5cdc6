' Handles the input controls of this attribute-editing form. Slope-ratio fields KabeKobaiX,
' KabeKobaiY and KabeKobaiXY are used to rescale the X and Y lengths from an edited diagonal
' length, and the ZoGenChi array keeps increment values between button presses. Keystroke filters
' keep the numeric boxes to numeric characters. Wall-type radios enable or clear the opening
' groups, copying frame size and parameter IDs from the maincad form. Column end heights come from
' maincad's floor heights, chosen by the story count Kaisu.
Imports System.Math

Partial Public Class zokuseihensyu
    Inherits System.Windows.Forms.Form

    Private Sub Combo部屋名_Click(sender As System.Object, e As System.EventArgs)
    End Sub

    Private Sub Button部屋名追加_Click(sender As System.Object, e As System.EventArgs)
    End Sub

    ''' <summary>
    ''' Seven buttons share this handler and are told apart by their late-bound Tag. Tag 7 applies
    ''' the diagonal increment and rescales X and Y. Tags 1 to 3 store the current increment texts,
    ''' and tags 4 to 6 write the stored values back.
    ''' </summary>
    Private Sub Button大きさ長さ算定_Click(sender As System.Object, e As System.EventArgs) Handles Button6.Click, Button3.Click, Button5.Click, Button2.Click, Button4.Click, Button7.Click, Button1.Click
        If sender.tag = 7 Then
            ' A new length of zero or less is refused before any field changes.
            If Val(Text斜め軸長.Text) + Val(Text斜め軸増減.Text) <= 0 Then
                MessageBox.Show("長さが、０以下なので、処理できません。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            ElseIf KabeKobaiX = 0 Or KabeKobaiY = 0 Or KabeKobaiXY = 0 Then
                Exit Sub
            End If
            ' The new diagonal is the old value plus the increment, so 10 plus 2.5 gives 12.5. The
            ' increment is then reset so a second press does not add it again.
            Text斜め軸長.Text = Val(Text斜め軸長.Text) + Val(Text斜め軸増減.Text)
            Text斜め軸増減.Text = "0.0"
            ' X and Y keep the stored ratio: with ratios 3, 4 and 5 and a diagonal of 10, X
            ' becomes 6.0 and Y becomes 8.0.
            TextＸ方向長.Text = Format(Abs(KabeKobaiX * Val(Text斜め軸長.Text) / KabeKobaiXY), "0.0")
            TextＹ方向長.Text = Format(Abs(KabeKobaiY * Val(Text斜め軸長.Text) / KabeKobaiXY), "0.0")

            ' The ratios are replaced by the new lengths, truncated toward zero to one decimal
            ' (12.37 becomes 12.3), so the next press scales from these values.
            KabeKobaiX = (Fix(Val(TextＸ方向長.Text) * 10)) / 10
            KabeKobaiY = (Fix(Val(TextＹ方向長.Text) * 10)) / 10
            KabeKobaiXY = (Fix(Val(Text斜め軸長.Text) * 10)) / 10

        ElseIf sender.tag = 1 Then
            ' ZoGenChi slots 0, 1 and 2 hold the X, Y and diagonal increments. Val reads the
            ' leading number and gives 0 for non-numeric text.
            ZoGenChi(0) = Val(TextＸ方向増減.Text)
        ElseIf sender.tag = 2 Then
            ZoGenChi(1) = Val(TextＹ方向増減.Text)
        ElseIf sender.tag = 3 Then
            ZoGenChi(2) = Val(Text斜め軸増減.Text)
        ElseIf sender.tag = 4 Then
            TextＸ方向増減.Text = Format(ZoGenChi(0), "0.0")
        ElseIf sender.tag = 5 Then
            TextＹ方向増減.Text = Format(ZoGenChi(1), "0.0")
        ElseIf sender.tag = 6 Then
            Text斜め軸増減.Text = Format(ZoGenChi(2), "0.0")
        End If

    End Sub
    ''' <summary>
    ''' Only digits, backspace, "." and "-" reach these boxes. Setting Handled to True drops every
    ''' other key.
    ''' </summary>
    Private Sub Text数字以外_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles Text斜め軸増減.KeyPress, TextＹ方向増減.KeyPress, TextＸ方向増減.KeyPress, Text斜め軸長.KeyPress, TextＹ方向長.KeyPress, TextＸ方向長.KeyPress, TextＹ座標オフセット.KeyPress, TextＹ座標基準.KeyPress, TextＸ座標オフセット.KeyPress, TextＸ座標基準.KeyPress, Text端部1Y.KeyPress, Text端部2Y.KeyPress, Text端部1X.KeyPress, Text端部2X.KeyPress, Text筋端部1Y.KeyPress, Text筋端部2Y.KeyPress, Text筋端部1X.KeyPress, Text筋端部2X.KeyPress, Text壁端部1Y.KeyPress, Text壁端部2Y.KeyPress, Text壁端部1X.KeyPress, Text壁端部2X.KeyPress, Text柱オフY.KeyPress, Text柱オフX.KeyPress, Text筋オフY.KeyPress, Text筋オフX.KeyPress, Text壁オフY.KeyPress, Text壁オフX.KeyPress, Text床オフY.KeyPress, Text床オフX.KeyPress

        'e.keychar=0から始まる。0～9は、16進数文字で 30～39、8はBS、46は「.」　45は「-」
        '45マイナス。43はプラス

        If e.KeyChar < "0" Or "9" < e.KeyChar Then
            If e.KeyChar <> vbBack And e.KeyChar <> "." And e.KeyChar <> "-" Then
                e.Handled = True   '無効にする
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same filter without "-", so heights, section sizes and Z ends cannot be typed as negative.
    ''' </summary>
    Private Sub Text数字以外サブ_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles Text端部2Z.KeyPress, Text端部1Z.KeyPress, Text柱断面高.KeyPress, Text柱断面幅.KeyPress, Text筋端部2Z.KeyPress, Text筋端部1Z.KeyPress, Text腰壁高.KeyPress, Text建具高.KeyPress, Text枠断面高.KeyPress, Text枠断面幅.KeyPress, Text壁端部2Z.KeyPress, Text壁端部1Z.KeyPress, Text腰壁高s.KeyPress, Text建具高s.KeyPress, Text腰壁高s2.KeyPress, Text建具高s2.KeyPress
        If e.KeyChar < "0" Or "9" < e.KeyChar Then
            If e.KeyChar <> vbBack And e.KeyChar <> "." Then
                e.Handled = True   '無効にする
            End If
        End If
    End Sub

    Private Sub Radio火打_CheckedChanged(sender As System.Object, e As System.EventArgs)

    End Sub

    Private Sub Radio柱小径_CheckedChanged(sender As System.Object, e As System.EventArgs)

    End Sub
    Private Sub Radio柱材質_CheckedChanged(sender As System.Object, e As System.EventArgs)
    End Sub

    Private Sub Radio垂壁厚X_CheckedChanged(sender As System.Object, e As System.EventArgs)

    End Sub

    Private Sub Radio垂壁厚Y_CheckedChanged(sender As System.Object, e As System.EventArgs)

    End Sub

    Private Sub Radio垂壁LX_CheckedChanged(sender As System.Object, e As System.EventArgs)

    End Sub

    Private Sub Radio垂壁LY_CheckedChanged(sender As System.Object, e As System.EventArgs)

    End Sub

    Private Sub Radio垂腰壁X_CheckedChanged(sender As System.Object, e As System.EventArgs)

    End Sub

    Private Sub Radio垂腰壁Y_CheckedChanged(sender As System.Object, e As System.EventArgs)

    End Sub

    Private Sub Radio接仕変_CheckedChanged(sender As System.Object, e As System.EventArgs)

    End Sub

    Private Sub Radio基仕変_CheckedChanged(sender As System.Object, e As System.EventArgs)

    End Sub

    Private Sub Radio劣変_CheckedChanged(sender As System.Object, e As System.EventArgs)

    End Sub

    Private Sub Radio柱_CheckedChanged(sender As System.Object, e As System.EventArgs)

    End Sub


    Private Sub Radio垂壁耐_CheckedChanged(sender As System.Object, e As System.EventArgs)

    End Sub

    Private Sub Radio垂壁_CheckedChanged(sender As System.Object, e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Each switch raises CheckedChanged on both the old and the new radio, so this runs twice. The
    ''' outcome depends only on whether Radio壁仕様3 is checked.
    ''' </summary>
    Private Sub Radio壁仕様1_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles Radio壁仕様3.CheckedChanged, Radio壁仕様2.CheckedChanged, Radio壁仕様1.CheckedChanged
        If Radio壁仕様3.Checked Then
            Group有開口壁仕様.Enabled = True
            ' The size text must have the form "width*height", so "105*120" gives 105 and 120.
            ' With no "*", both are left as they are, empty after the Else branch below.
            If InStr(maincad.Combo窓上下端材寸法.Text, "*") > 0 Then
                ' Width is the text before the first "*" and height is the text after it.
                Text枠断面幅.Text = Strings.Left(maincad.Combo窓上下端材寸法.Text, InStr(maincad.Combo窓上下端材寸法.Text, "*") - 1)
                Text枠断面高.Text = Mid(maincad.Combo窓上下端材寸法.Text, InStr(maincad.Combo窓上下端材寸法.Text, "*") + 1)
            End If
            ' The parameter IDs are copied whether or not the size text contains "*".
            Combo窓上下端材パラＩＤ.Text = maincad.Combo窓上下端材パラＩＤ.Text
            Combo窓上下端材両端接合パラＩＤ.Text = maincad.Combo窓上下端材両端接合パラＩＤ.Text
        Else
            ' Clearing the fields keeps values out of the disabled group.
            Group有開口壁仕様.Enabled = False
            Text建具高.Text = ""
            Text腰壁高.Text = ""
            Text枠断面幅.Text = ""
            Text枠断面高.Text = ""
            Combo窓上下端材パラＩＤ.Text = ""
            Combo窓上下端材両端接合パラＩＤ.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Same enable-or-clear pattern for the first sub group, without copying anything from maincad.
    ''' </summary>
    Private Sub Radio壁仕様1s_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles Radio壁仕様1s.CheckedChanged, Radio壁仕様3s.CheckedChanged, Radio壁仕様2s.CheckedChanged
        If Radio壁仕様3s.Checked Then
            Group建具サブ.Enabled = True
        Else
            Group建具サブ.Enabled = False
            Text建具高s.Text = ""
            Text腰壁高s.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Same pattern for the second sub group.
    ''' </summary>
    Private Sub Radio壁仕様1s2_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles Radio壁仕様1s2.CheckedChanged, Radio壁仕様3s2.CheckedChanged, Radio壁仕様2s2.CheckedChanged
        If Radio壁仕様3s2.Checked Then
            Group建具サブ2.Enabled = True
        Else
            Group建具サブ2.Enabled = False
            Text建具高s2.Text = ""
            Text腰壁高s2.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' A through column with Kaisu of 2 or less runs from 0 to the sum of floors 1 and 2, so 2900
    ''' plus 2800 gives 5700. With Kaisu 3 the Z ends are left unchanged.
    ''' </summary>
    Private Sub Check通し柱_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles Check通し柱.CheckedChanged
        If Check通し柱.Checked = True Then
            If Kaisu <= 2 Then
                Text端部2Z.Text = Val(maincad.Text１階高.Text) + Val(maincad.Text２階高.Text)
                Text端部1Z.Text = "0"
            End If
        ElseIf Check通し柱.Checked = False Then
            ' Unchecked, the column spans only the top story: with Kaisu 2 the bottom is 2900 and
            ' the top is 5700.
            If Kaisu = 1 Then
                Text端部2Z.Text = Val(maincad.Text１階高.Text)
                Text端部1Z.Text = "0"
            ElseIf Kaisu = 2 Then
                Text端部2Z.Text = Val(maincad.Text１階高.Text) + Val(maincad.Text２階高.Text)
                Text端部1Z.Text = Val(maincad.Text１階高.Text)
            ElseIf Kaisu = 3 Then
                Text端部2Z.Text = Val(maincad.Text１階高.Text) + Val(maincad.Text２階高.Text) + Val(maincad.Text３階高.Text)
                Text端部1Z.Text = Val(maincad.Text１階高.Text) + Val(maincad.Text２階高.Text)
            End If
        End If
    End Sub

End Class
