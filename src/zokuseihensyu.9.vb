' Partial form class code that turns the position and size text boxes into the four-value WWork
' array, and switches which editing controls can be used. ZahyoHenko reads TextＸ/Ｙ座標基準, オフセット, 方向長
' and 方向増減 through Val. It picks a layout from Kijunten and writes the X ends to WWork(0) and
' WWork(1) and the Y ends to WWork(2) and WWork(3). WWorkLine and WorkSentakuSyile choose between
' three formula sets. The two CheckedChanged handlers only flip Enabled flags on controls and
' leave the values already typed in them untouched.
Partial Public Class zokuseihensyu
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Val gives 0 for an empty or non-numeric box, so a blank field counts as zero rather than
    ''' raising an error. In the first two branches, each axis has an anchor (座標基準 plus オフセット) and
    ''' an extent (方向長 plus 方向増減). Kijunten then decides whether the extent is centred on the anchor
    ''' or lies wholly to one side. A Kijunten value with no matching Case leaves WWork holding
    ''' whatever it held before the call.
    ''' </summary>
    Private Sub ZahyoHenko()
        ' In this branch the offset and increment boxes are never cleared, so calling again with
        ' the same text gives the same WWork.
        If WWorkLine <> 0 Then
            Select Case Kijunten
                Case 0
                    ' For Kijunten 0 both axes are centred on the anchor, and WWyy1 versus WWyy2
                    ' only decides which X end goes first. Example: X base 100, offset 10, length
                    ' 40, increment 0 gives anchor 110 and half-extent 20, so WWork(0)=90 and
                    ' WWork(1)=130 here.
                    If WWyy1 < WWyy2 Then
                        WWork(0) = Val(TextＸ座標基準.Text) + Val(TextＸ座標オフセット.Text) - (Val(TextＸ方向長.Text) + Val(TextＸ方向増減.Text)) / 2
                        WWork(1) = Val(TextＸ座標基準.Text) + Val(TextＸ座標オフセット.Text) + (Val(TextＸ方向長.Text) + Val(TextＸ方向増減.Text)) / 2
                        WWork(2) = Val(TextＹ座標基準.Text) + Val(TextＹ座標オフセット.Text) - (Val(TextＹ方向長.Text) + Val(TextＹ方向増減.Text)) / 2
                        WWork(3) = Val(TextＹ座標基準.Text) + Val(TextＹ座標オフセット.Text) + (Val(TextＹ方向長.Text) + Val(TextＹ方向増減.Text)) / 2
                    Else
                        ' Same numbers as above come out reversed here (WWork(0)=130,
                        ' WWork(1)=90), while the Y ends keep their low-then-high order.
                        WWork(0) = Val(TextＸ座標基準.Text) + Val(TextＸ座標オフセット.Text) + (Val(TextＸ方向長.Text) + Val(TextＸ方向増減.Text)) / 2
                        WWork(1) = Val(TextＸ座標基準.Text) + Val(TextＸ座標オフセット.Text) - (Val(TextＸ方向長.Text) + Val(TextＸ方向増減.Text)) / 2
                        WWork(2) = Val(TextＹ座標基準.Text) + Val(TextＹ座標オフセット.Text) - (Val(TextＹ方向長.Text) + Val(TextＹ方向増減.Text)) / 2
                        WWork(3) = Val(TextＹ座標基準.Text) + Val(TextＹ座標オフセット.Text) + (Val(TextＹ方向長.Text) + Val(TextＹ方向増減.Text)) / 2
                    End If
                ' Cases 1 and 2 keep X centred and run the full Y extent below (case 1) or above
                ' (case 2) the Y anchor, with the anchor as one of the Y ends.
                Case 1
                    WWork(0) = Val(TextＸ座標基準.Text) + Val(TextＸ座標オフセット.Text) - (Val(TextＸ方向長.Text) + Val(TextＸ方向増減.Text)) / 2
                    WWork(1) = Val(TextＸ座標基準.Text) + Val(TextＸ座標オフセット.Text) + (Val(TextＸ方向長.Text) + Val(TextＸ方向増減.Text)) / 2
                    WWork(2) = Val(TextＹ座標基準.Text) + Val(TextＹ座標オフセット.Text) - (Val(TextＹ方向長.Text) + Val(TextＹ方向増減.Text))
                    WWork(3) = Val(TextＹ座標基準.Text) + Val(TextＹ座標オフセット.Text)
                Case 2
                    WWork(0) = Val(TextＸ座標基準.Text) + Val(TextＸ座標オフセット.Text) - (Val(TextＸ方向長.Text) + Val(TextＸ方向増減.Text)) / 2
                    WWork(1) = Val(TextＸ座標基準.Text) + Val(TextＸ座標オフセット.Text) + (Val(TextＸ方向長.Text) + Val(TextＸ方向増減.Text)) / 2
                    WWork(2) = Val(TextＹ座標基準.Text) + Val(TextＹ座標オフセット.Text)
                    WWork(3) = Val(TextＹ座標基準.Text) + Val(TextＹ座標オフセット.Text) + (Val(TextＹ方向長.Text) + Val(TextＹ方向増減.Text))
                ' Cases 3 and 4 keep Y centred and run the full X extent to the right of (case 3)
                ' or left of (case 4) the X anchor.
                Case 3
                    WWork(0) = Val(TextＸ座標基準.Text) + Val(TextＸ座標オフセット.Text)
                    WWork(1) = Val(TextＸ座標基準.Text) + Val(TextＸ座標オフセット.Text) + (Val(TextＸ方向長.Text) + Val(TextＸ方向増減.Text))
                    WWork(2) = Val(TextＹ座標基準.Text) + Val(TextＹ座標オフセット.Text) - (Val(TextＹ方向長.Text) + Val(TextＹ方向増減.Text)) / 2
                    WWork(3) = Val(TextＹ座標基準.Text) + Val(TextＹ座標オフセット.Text) + (Val(TextＹ方向長.Text) + Val(TextＹ方向増減.Text)) / 2
                Case 4
                    WWork(0) = Val(TextＸ座標基準.Text) + Val(TextＸ座標オフセット.Text) - (Val(TextＸ方向長.Text) + Val(TextＸ方向増減.Text))
                    WWork(1) = Val(TextＸ座標基準.Text) + Val(TextＸ座標オフセット.Text)
                    WWork(2) = Val(TextＹ座標基準.Text) + Val(TextＹ座標オフセット.Text) - (Val(TextＹ方向長.Text) + Val(TextＹ方向増減.Text)) / 2
                    WWork(3) = Val(TextＹ座標基準.Text) + Val(TextＹ座標オフセット.Text) + (Val(TextＹ方向長.Text) + Val(TextＹ方向増減.Text)) / 2
                Case 5
                    WWork(0) = Val(TextＸ座標基準.Text) + Val(TextＸ座標オフセット.Text) - (Val(TextＸ方向長.Text) + Val(TextＸ方向増減.Text))
                    WWork(1) = Val(TextＸ座標基準.Text) + Val(TextＸ座標オフセット.Text)
                    WWork(2) = Val(TextＹ座標基準.Text) + Val(TextＹ座標オフセット.Text) - (Val(TextＹ方向長.Text) + Val(TextＹ方向増減.Text))
                    WWork(3) = Val(TextＹ座標基準.Text) + Val(TextＹ座標オフセット.Text)
                ' Unlike case 5, the Y end placed beyond the anchor goes into WWork(2), so here
                ' WWork(2) is greater than WWork(3) whenever the extent is positive.
                Case 6
                    WWork(0) = Val(TextＸ座標基準.Text) + Val(TextＸ座標オフセット.Text) - (Val(TextＸ方向長.Text) + Val(TextＸ方向増減.Text))
                    WWork(1) = Val(TextＸ座標基準.Text) + Val(TextＸ座標オフセット.Text)
                    WWork(2) = Val(TextＹ座標基準.Text) + Val(TextＹ座標オフセット.Text) + (Val(TextＹ方向長.Text) + Val(TextＹ方向増減.Text))
                    WWork(3) = Val(TextＹ座標基準.Text) + Val(TextＹ座標オフセット.Text)
                Case 7
                    WWork(0) = Val(TextＸ座標基準.Text) + Val(TextＸ座標オフセット.Text)
                    WWork(1) = Val(TextＸ座標基準.Text) + Val(TextＸ座標オフセット.Text) + (Val(TextＸ方向長.Text) + Val(TextＸ方向増減.Text))
                    WWork(2) = Val(TextＹ座標基準.Text) + Val(TextＹ座標オフセット.Text)
                    WWork(3) = Val(TextＹ座標基準.Text) + Val(TextＹ座標オフセット.Text) + (Val(TextＹ方向長.Text) + Val(TextＹ方向増減.Text))
                ' Here WWork(3) is the anchor minus the extent, so WWork(3) ends up below WWork(2)
                ' for a positive extent.
                Case 8
                    WWork(0) = Val(TextＸ座標基準.Text) + Val(TextＸ座標オフセット.Text)
                    WWork(1) = Val(TextＸ座標基準.Text) + Val(TextＸ座標オフセット.Text) + (Val(TextＸ方向長.Text) + Val(TextＸ方向増減.Text))
                    WWork(2) = Val(TextＹ座標基準.Text) + Val(TextＹ座標オフセット.Text)
                    WWork(3) = Val(TextＹ座標基準.Text) + Val(TextＹ座標オフセット.Text) - (Val(TextＹ方向長.Text) + Val(TextＹ方向増減.Text))
            End Select
        Else
            ' With WorkSentakuSyile 0 the same anchor-plus-extent formulas apply, but no
            ' WWyy1/WWyy2 test is made: for Kijunten 0, WWork(0) is always the lower X end.
            If WorkSentakuSyile = 0 Then
                Select Case Kijunten
                    Case 0
                        WWork(0) = Val(TextＸ座標基準.Text) + Val(TextＸ座標オフセット.Text) - (Val(TextＸ方向長.Text) + Val(TextＸ方向増減.Text)) / 2
                        WWork(1) = Val(TextＸ座標基準.Text) + Val(TextＸ座標オフセット.Text) + (Val(TextＸ方向長.Text) + Val(TextＸ方向増減.Text)) / 2
                        WWork(2) = Val(TextＹ座標基準.Text) + Val(TextＹ座標オフセット.Text) - (Val(TextＹ方向長.Text) + Val(TextＹ方向増減.Text)) / 2
                        WWork(3) = Val(TextＹ座標基準.Text) + Val(TextＹ座標オフセット.Text) + (Val(TextＹ方向長.Text) + Val(TextＹ方向増減.Text)) / 2
                    Case 1
                        WWork(0) = Val(TextＸ座標基準.Text) + Val(TextＸ座標オフセット.Text) - (Val(TextＸ方向長.Text) + Val(TextＸ方向増減.Text)) / 2
                        WWork(1) = Val(TextＸ座標基準.Text) + Val(TextＸ座標オフセット.Text) + (Val(TextＸ方向長.Text) + Val(TextＸ方向増減.Text)) / 2
                        WWork(2) = Val(TextＹ座標基準.Text) + Val(TextＹ座標オフセット.Text) - (Val(TextＹ方向長.Text) + Val(TextＹ方向増減.Text))
                        WWork(3) = Val(TextＹ座標基準.Text) + Val(TextＹ座標オフセット.Text)
                    Case 2
                        WWork(0) = Val(TextＸ座標基準.Text) + Val(TextＸ座標オフセット.Text) - (Val(TextＸ方向長.Text) + Val(TextＸ方向増減.Text)) / 2
                        WWork(1) = Val(TextＸ座標基準.Text) + Val(TextＸ座標オフセット.Text) + (Val(TextＸ方向長.Text) + Val(TextＸ方向増減.Text)) / 2
                        WWork(2) = Val(TextＹ座標基準.Text) + Val(TextＹ座標オフセット.Text)
                        ' Written without brackets, but the sum is the same as anchor plus (方向長 +
                        ' 方向増減).
                        WWork(3) = Val(TextＹ座標基準.Text) + Val(TextＹ座標オフセット.Text) + Val(TextＹ方向長.Text) + Val(TextＹ方向増減.Text)
                    Case 3
                        WWork(0) = Val(TextＸ座標基準.Text) + Val(TextＸ座標オフセット.Text)
                        WWork(1) = Val(TextＸ座標基準.Text) + Val(TextＸ座標オフセット.Text) + Val(TextＸ方向長.Text) + Val(TextＸ方向増減.Text)
                        WWork(2) = Val(TextＹ座標基準.Text) + Val(TextＹ座標オフセット.Text) - (Val(TextＹ方向長.Text) + Val(TextＹ方向増減.Text)) / 2
                        WWork(3) = Val(TextＹ座標基準.Text) + Val(TextＹ座標オフセット.Text) + (Val(TextＹ方向長.Text) + Val(TextＹ方向増減.Text)) / 2
                    Case 4
                        WWork(0) = Val(TextＸ座標基準.Text) + Val(TextＸ座標オフセット.Text) - (Val(TextＸ方向長.Text) + Val(TextＸ方向増減.Text))
                        WWork(1) = Val(TextＸ座標基準.Text) + Val(TextＸ座標オフセット.Text)
                        WWork(2) = Val(TextＹ座標基準.Text) + Val(TextＹ座標オフセット.Text) - (Val(TextＹ方向長.Text) + Val(TextＹ方向増減.Text)) / 2
                        WWork(3) = Val(TextＹ座標基準.Text) + Val(TextＹ座標オフセット.Text) + (Val(TextＹ方向長.Text) + Val(TextＹ方向増減.Text)) / 2
                    Case 5
                        WWork(0) = Val(TextＸ座標基準.Text) + Val(TextＸ座標オフセット.Text) - (Val(TextＸ方向長.Text) + Val(TextＸ方向増減.Text))
                        WWork(1) = Val(TextＸ座標基準.Text) + Val(TextＸ座標オフセット.Text)
                        WWork(2) = Val(TextＹ座標基準.Text) + Val(TextＹ座標オフセット.Text) - (Val(TextＹ方向長.Text) + Val(TextＹ方向増減.Text))
                        WWork(3) = Val(TextＹ座標基準.Text) + Val(TextＹ座標オフセット.Text)
                    ' In this branch case 6 puts the anchor in WWork(2) and the anchor plus extent
                    ' in WWork(3), keeping Y in low-then-high order.
                    Case 6
                        WWork(0) = Val(TextＸ座標基準.Text) + Val(TextＸ座標オフセット.Text) - (Val(TextＸ方向長.Text) + Val(TextＸ方向増減.Text))
                        WWork(1) = Val(TextＸ座標基準.Text) + Val(TextＸ座標オフセット.Text)
                        WWork(2) = Val(TextＹ座標基準.Text) + Val(TextＹ座標オフセット.Text)
                        WWork(3) = Val(TextＹ座標基準.Text) + Val(TextＹ座標オフセット.Text) + (Val(TextＹ方向長.Text) + Val(TextＹ方向増減.Text))
                    Case 7
                        WWork(0) = Val(TextＸ座標基準.Text) + Val(TextＸ座標オフセット.Text)
                        WWork(1) = Val(TextＸ座標基準.Text) + Val(TextＸ座標オフセット.Text) + (Val(TextＸ方向長.Text) + Val(TextＸ方向増減.Text))
                        WWork(2) = Val(TextＹ座標基準.Text) + Val(TextＹ座標オフセット.Text)
                        WWork(3) = Val(TextＹ座標基準.Text) + Val(TextＹ座標オフセット.Text) + (Val(TextＹ方向長.Text) + Val(TextＹ方向増減.Text))
                    ' Here case 8 stores anchor minus extent in WWork(2) and the anchor in
                    ' WWork(3).
                    Case 8
                        WWork(0) = Val(TextＸ座標基準.Text) + Val(TextＸ座標オフセット.Text)
                        WWork(1) = Val(TextＸ座標基準.Text) + Val(TextＸ座標オフセット.Text) + (Val(TextＸ方向長.Text) + Val(TextＸ方向増減.Text))
                        WWork(2) = Val(TextＹ座標基準.Text) + Val(TextＹ座標オフセット.Text) - (Val(TextＹ方向長.Text) + Val(TextＹ方向増減.Text))
                        WWork(3) = Val(TextＹ座標基準.Text) + Val(TextＹ座標オフセット.Text)
                End Select
                ' Once folded into WWork, the offsets and increments are cleared to "0.0". A
                ' second call with unchanged base and length text would then give coordinates
                ' without them.
                TextＸ座標オフセット.Text = "0.0"
                TextＹ座標オフセット.Text = "0.0"
                TextＸ方向増減.Text = "0.0"
                TextＹ方向増減.Text = "0.0"
            Else
                ' Only Kijunten 1 to 4 are handled. The offsets are ignored, and one axis
                ' collapses to its base value, so the result has zero width on that axis. Other
                ' Kijunten values leave WWork untouched, but the boxes below are still cleared.
                Select Case Kijunten
                    Case 1
                        ' Example for case 1: Y base 50, length 30, increment 5 gives WWork(2)=15
                        ' and WWork(3)=50, with both X ends at the X base.
                        WWork(0) = Val(TextＸ座標基準.Text)
                        WWork(1) = Val(TextＸ座標基準.Text)
                        WWork(2) = Val(TextＹ座標基準.Text) - Val(TextＹ方向長.Text) - Val(TextＹ方向増減.Text)
                        WWork(3) = Val(TextＹ座標基準.Text)
                    Case 2
                        WWork(0) = Val(TextＸ座標基準.Text)
                        WWork(1) = Val(TextＸ座標基準.Text)
                        WWork(2) = Val(TextＹ座標基準.Text)
                        WWork(3) = Val(TextＹ座標基準.Text) + Val(TextＹ方向長.Text) + Val(TextＹ方向増減.Text)
                    Case 3
                        WWork(0) = Val(TextＸ座標基準.Text)
                        WWork(1) = Val(TextＸ座標基準.Text) + Val(TextＸ方向長.Text) + Val(TextＸ方向増減.Text)
                        WWork(2) = Val(TextＹ座標基準.Text)
                        WWork(3) = Val(TextＹ座標基準.Text)
                    Case 4
                        ' Case 4 extends left of the X base: X base 50, length 30, increment 5
                        ' gives WWork(0)=15 and WWork(1)=50.
                        WWork(0) = Val(TextＸ座標基準.Text) - Val(TextＸ方向長.Text) - Val(TextＸ方向増減.Text)
                        WWork(1) = Val(TextＸ座標基準.Text)
                        WWork(2) = Val(TextＹ座標基準.Text)
                        WWork(3) = Val(TextＹ座標基準.Text)
                End Select
                ' Cleared whichever Case ran, including the Kijunten values that matched nothing
                ' and so left WWork unchanged.
                TextＸ座標オフセット.Text = "0.0"
                TextＹ座標オフセット.Text = "0.0"
                TextＸ方向増減.Text = "0.0"
                TextＹ方向増減.Text = "0.0"
            End If
        End If
    End Sub

    ''' <summary>
    ''' Runs on every check or uncheck, and only toggles Enabled on the column end, section size and
    ''' parameter ID controls.
    ''' </summary>
    Private Sub Check接合部パラメータのみ変更_CheckedChanged(sender As Object, e As EventArgs) Handles Check接合部パラメータのみ変更.CheckedChanged
        ' Checked disables the five column-related controls. Unchecked re-enables all five, so
        ' their Enabled state always matches the box.
        If Check接合部パラメータのみ変更.Checked Then
            Combo柱端部1勝負.Enabled = False
            Combo柱端部2勝負.Enabled = False
            Text柱断面幅.Enabled = False
            Text柱断面高.Enabled = False
            Combo柱パラＩＤ.Enabled = False
        Else
            Combo柱端部1勝負.Enabled = True
            Combo柱端部2勝負.Enabled = True
            Text柱断面幅.Enabled = True
            Text柱断面高.Enabled = True
            Combo柱パラＩＤ.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Checking disables both wall groups. Unchecking does not simply reverse this, because the
    ''' opening-wall group depends on the radio button.
    ''' </summary>
    Private Sub Check構面パラメータOffSetのみ変更_CheckedChanged(sender As Object, e As EventArgs) Handles Check構面パラメータOffSetのみ変更.CheckedChanged
        If Check構面パラメータOffSetのみ変更.Checked Then
            Group壁メイン.Enabled = False
            Group有開口壁仕様.Enabled = False
        Else
            Group壁メイン.Enabled = True
            ' Unless Radio壁仕様3 is checked, Group有開口壁仕様 keeps its current Enabled state, so it
            ' stays disabled after an uncheck that followed a check.
            If Radio壁仕様3.Checked Then
                Group有開口壁仕様.Enabled = True
            End If
        End If
    End Sub
End Class
