' Checks shared form state on each Timer1 tick and redraws only when something has changed. A
' pending origin move with a nonzero offset sets HozonCHK, redraws, and then stops the timer.
' Depending on WorkSentakuSyile, a subset of the current values is compared with the snapshot kept
' in WWWork. On any difference the snapshot is refreshed, HozonCHK is set and the screen is
' redrawn.
Option Explicit On
Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        If GentenIDOChk = True Then
            ' If both offsets are zero, the flag and the timer are left as they are, so the check
            ' repeats on the next tick.
            If GentenIDOX <> 0 Or GentenIDOY <> 0 Then
                HozonCHK = True
                GamenSaihyoji()
                System.Windows.Forms.Application.DoEvents()
                GentenIDOChk = False
                Timer1.Enabled = False
            End If
        End If
        If WorkSentakuSyile = 1 Then
            If ZokuHenkoChk = True Then
                HozonCHK = True
                GamenSaihyoji()
                ZokuHenkoChk = False
            End If
        ElseIf WorkSentakuSyile = 0 Or WorkSentakuSyile = 13 Then
            ' WWWork slots 0 to 6 hold the last seen values. Any single difference refreshes all
            ' seven, so the next tick compares against the new state.
            If WWWork(0) <> WWxx1 Or WWWork(1) <> WWxx2 Or WWWork(2) <> WWyy1 Or WWWork(3) <> WWyy2 Or WWWork(4) <> Situmei _
                    Or WWWork(5) <> YukaZokuSei Or WWWork(6) <> SitumeiHyoji Then
                WWWork(0) = WWxx1
                WWWork(1) = WWxx2
                WWWork(2) = WWyy1
                WWWork(3) = WWyy2
                WWWork(4) = Situmei
                WWWork(5) = YukaZokuSei
                WWWork(6) = SitumeiHyoji
                HozonCHK = True
                '2010/6/16 必要箇所だけ再描画
                If CadData(WWorkLine, 0) = 1 Then
                    GamenSaihyoji()
                Else
                    Call YukaSentaku()
                End If
            End If
        ElseIf WorkSentakuSyile = 3 Then
            ' This mode tracks only WWxx1 and WWyy1, in slots 0 and 2.
            If WWWork(0) <> WWxx1 Or WWWork(2) <> WWyy1 Then
                WWWork(0) = WWxx1
                WWWork(2) = WWyy1
                HozonCHK = True
                GamenSaihyoji()
            End If
        ElseIf WorkSentakuSyile = 4 Then
            If WWWork(0) <> WWxx1 Or WWWork(1) <> WWxx2 Or WWWork(2) <> WWyy1 Or WWWork(3) <> WWyy2 Then
                WWWork(0) = WWxx1
                WWWork(1) = WWxx2
                WWWork(2) = WWyy1
                WWWork(3) = WWyy2
                HozonCHK = True
                GamenSaihyoji()
            End If
        ElseIf WorkSentakuSyile = 11 Then
            ' Slot 4 tracks column 9 for record type 12 and column 10 for type 13; other types are
            ' ignored.
            If CadData(WWorkLine, 0) = 12 And WWWork(4) <> CadData(WWorkLine, 9) Then
                WWWork(4) = CadData(WWorkLine, 9)
                HozonCHK = True
                GamenSaihyoji()
            ElseIf CadData(WWorkLine, 0) = 13 And WWWork(4) <> CadData(WWorkLine, 10) Then
                WWWork(4) = CadData(WWorkLine, 10)
                HozonCHK = True
                GamenSaihyoji()
            End If
        ElseIf WorkSentakuSyile = 2 And WorkStyle = 6 Then

        End If
    End Sub
End Class
