' Finds the first column whose field 14 is 100 that sits inside the span of a beam whose field 0
' is 2, rather than at one of the beam's ends. Each beam is classed as running along X (its end Ys
' agree), along Y (its end Xs agree) or diagonal, and each class is tested against the column
' using the shared tolerance SakuzuGosa. The class of the first hit picks the warning text. The
' inner loop stops at the first crossing beam and the outer loop stops after one message. A
' crossing sets HenkanTyusiChk to True; without one, the flag is left untouched.
Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    '------------------------------------------------------------------------------------------------------------
    Private Sub 通し柱と横架材の検討()
        Dim i, j, K As Integer
        Dim RETURN_VALUE As Integer
        Dim MinX, MinY As Single
        Dim M As Double
        ' Only slots 1, 2, 4 and 5 are used, mirroring the beam's X and Y fields at each end after
        ' the ends are reordered.
        Dim VAR(5) As Single
        ' With no columns or no beams there is nothing to compare, so the flag keeps whatever
        ' value it had.
        If HashiraCount = 0 Then Exit Sub
        If OukaZaiCount = 0 Then Exit Sub
        For i = 0 To HashiraCount - 1
            ' Reset for each column. The outer loop exits as soon as this becomes non-zero, so a
            ' non-zero value after the loop means some column crossed a beam.
            RETURN_VALUE = 0
            If HashiraData(i, 14) = 100 Then
                For j = 0 To OukaZaiCount - 1
                    ' Only beams with field 0 equal to 2 are checked; the warnings call these
                    ' second-floor beams.
                    If OukaZaiData(j, 0) = 2 Then
                        ' The beam's end Ys agree within SakuzuGosa, so it runs along X, and the
                        ' column's Y must lie on that line.
                        If Val(OukaZaiData(j, 2)) >= (Val(OukaZaiData(j, 5)) - SakuzuGosa) And Val(OukaZaiData(j, 2)) <= (Val(OukaZaiData(j, 5)) + SakuzuGosa) Then
                            If Val(HashiraData(i, 2)) >= (Val(OukaZaiData(j, 2)) - SakuzuGosa) And Val(HashiraData(i, 2)) <= (Val(OukaZaiData(j, 2)) + SakuzuGosa) Then
                                ' Beams may be stored with either end first, so both orders of the
                                ' X values are handled.
                                If Val(OukaZaiData(j, 1)) < Val(OukaZaiData(j, 4)) Then
                                    ' The column's X must lie inside the span by more than the
                                    ' tolerance at both ends, so a column at a beam end is not
                                    ' reported. With SakuzuGosa 5 and a beam from X 0 to 1000, X 3
                                    ' counts as an end and X 500 as a crossing.
                                    If Val(HashiraData(i, 1)) >= (Val(OukaZaiData(j, 1)) + SakuzuGosa) And Val(HashiraData(i, 1)) <= (Val(OukaZaiData(j, 4)) - SakuzuGosa) Then
                                        RETURN_VALUE = 1
                                        Exit For
                                    End If
                                Else
                                    If Val(HashiraData(i, 1)) >= (Val(OukaZaiData(j, 4)) + SakuzuGosa) And Val(HashiraData(i, 1)) <= (Val(OukaZaiData(j, 1)) - SakuzuGosa) Then
                                        RETURN_VALUE = 1
                                        Exit For
                                    End If
                                End If
                            End If
                        ElseIf Val(OukaZaiData(j, 1)) >= (Val(OukaZaiData(j, 4)) - SakuzuGosa) And Val(OukaZaiData(j, 1)) <= (Val(OukaZaiData(j, 4)) + SakuzuGosa) Then
                            ' The beam's end Xs agree, so it runs along Y; the same test runs with
                            ' the axes swapped and gives 2.
                            If Val(HashiraData(i, 1)) >= (Val(OukaZaiData(j, 1)) - SakuzuGosa) And Val(HashiraData(i, 1)) <= (Val(OukaZaiData(j, 1)) + SakuzuGosa) Then
                                If Val(OukaZaiData(j, 2)) < Val(OukaZaiData(j, 5)) Then
                                    If Val(HashiraData(i, 2)) >= (Val(OukaZaiData(j, 2)) + SakuzuGosa) And Val(HashiraData(i, 2)) <= (Val(OukaZaiData(j, 5)) - SakuzuGosa) Then
                                        RETURN_VALUE = 2
                                        Exit For
                                    End If
                                Else
                                    If Val(HashiraData(i, 2)) >= (Val(OukaZaiData(j, 5)) + SakuzuGosa) And Val(HashiraData(i, 2)) <= (Val(OukaZaiData(j, 2)) - SakuzuGosa) Then
                                        RETURN_VALUE = 2
                                        Exit For
                                    End If
                                End If
                            End If
                        Else
                            ' Neither axis-aligned test matched, so the beam is treated as a line
                            ' measured along its longer extent. The earlier tests already ruled
                            ' out a near-zero change on either axis, so the slope divisor below
                            ' cannot be zero.
                            If Math.Abs(OukaZaiData(j, 4) - OukaZaiData(j, 1)) >= Math.Abs(OukaZaiData(j, 5) - OukaZaiData(j, 2)) Then
                                ' The ends are copied so that VAR(1) and VAR(2) hold the end with
                                ' the smaller X, letting VAR(1) act as the range minimum and
                                ' VAR(4) as the maximum.
                                If OukaZaiData(j, 1) < OukaZaiData(j, 4) Then
                                    VAR(1) = CSng(OukaZaiData(j, 1))
                                    VAR(2) = CSng(OukaZaiData(j, 2))
                                    VAR(4) = CSng(OukaZaiData(j, 4))
                                    VAR(5) = CSng(OukaZaiData(j, 5))
                                Else
                                    VAR(1) = CSng(OukaZaiData(j, 4))
                                    VAR(2) = CSng(OukaZaiData(j, 5))
                                    VAR(4) = CSng(OukaZaiData(j, 1))
                                    VAR(5) = CSng(OukaZaiData(j, 2))
                                End If
                                ' The column's X values in fields 1 and 4 must both fall within
                                ' the beam's X range, widened by the tolerance.
                                If VAR(1) - SakuzuGosa <= HashiraData(i, 1) And VAR(4) + SakuzuGosa >= HashiraData(i, 1) And VAR(1) - SakuzuGosa <= HashiraData(i, 4) And VAR(4) + SakuzuGosa >= HashiraData(i, 4) Then
                                    ' A column at either beam end, within tolerance, counts as a
                                    ' joint and falls through the empty branches without setting a
                                    ' result.
                                    If Val(HashiraData(i, 1)) >= (Val(VAR(1)) - SakuzuGosa) And Val(HashiraData(i, 1)) <= (Val(VAR(1)) + SakuzuGosa) And Val(HashiraData(i, 2)) >= (Val(VAR(2)) - SakuzuGosa) And Val(HashiraData(i, 2)) <= (Val(VAR(2)) + SakuzuGosa) Then
                                    ElseIf Val(HashiraData(i, 1)) >= (Val(VAR(4)) - SakuzuGosa) And Val(HashiraData(i, 1)) <= (Val(VAR(4)) + SakuzuGosa) And Val(HashiraData(i, 2)) >= (Val(VAR(5)) - SakuzuGosa) And Val(HashiraData(i, 2)) <= (Val(VAR(5)) + SakuzuGosa) Then
                                    Else
                                        ' The slope is truncated to three decimals and the Y at
                                        ' the column's X to one decimal. For example, beam
                                        ' (0,0)-(1000,500) gives M = 0.5, and a column at X 400
                                        ' gives MinY 200, so a column with Y within SakuzuGosa of
                                        ' 200 counts as a crossing.
                                        M = Fix((Val(VAR(5)) - Val(VAR(2))) * 1000 / (Val(VAR(4)) - Val(VAR(1)))) / 1000
                                        MinX = CSng(Val(HashiraData(i, 1)) - Val(VAR(1)))
                                        MinY = CSng(Fix((MinX * M + Val(VAR(2))) * 10) / 10)
                                        If Val(HashiraData(i, 2)) - SakuzuGosa <= MinY And Val(HashiraData(i, 2)) + SakuzuGosa >= MinY Then
                                            RETURN_VALUE = 3
                                            Exit For
                                        End If
                                    End If
                                End If
                            Else
                                ' Beams that change more in Y are ordered by Y, and the same steps
                                ' run with the axes swapped, solving for X from the column's Y.
                                If OukaZaiData(j, 2) < OukaZaiData(j, 5) Then
                                    VAR(1) = CSng(OukaZaiData(j, 1))
                                    VAR(2) = CSng(OukaZaiData(j, 2))
                                    VAR(4) = CSng(OukaZaiData(j, 4))
                                    VAR(5) = CSng(OukaZaiData(j, 5))
                                Else
                                    VAR(1) = CSng(OukaZaiData(j, 4))
                                    VAR(2) = CSng(OukaZaiData(j, 5))
                                    VAR(4) = CSng(OukaZaiData(j, 1))
                                    VAR(5) = CSng(OukaZaiData(j, 2))
                                End If
                                If VAR(2) - SakuzuGosa <= HashiraData(i, 2) And VAR(5) + SakuzuGosa >= HashiraData(i, 2) And VAR(2) - SakuzuGosa <= HashiraData(i, 5) And VAR(5) + SakuzuGosa >= HashiraData(i, 5) Then
                                    If Val(HashiraData(i, 1)) >= (Val(VAR(1)) - SakuzuGosa) And Val(HashiraData(i, 1)) <= (Val(VAR(1)) + SakuzuGosa) And Val(HashiraData(i, 2)) >= (Val(VAR(2)) - SakuzuGosa) And Val(HashiraData(i, 2)) <= (Val(VAR(2)) + SakuzuGosa) Then
                                    ElseIf Val(HashiraData(i, 1)) >= (Val(VAR(4)) - SakuzuGosa) And Val(HashiraData(i, 1)) <= (Val(VAR(4)) + SakuzuGosa) And Val(HashiraData(i, 2)) >= (Val(VAR(5)) - SakuzuGosa) And Val(HashiraData(i, 2)) <= (Val(VAR(5)) + SakuzuGosa) Then
                                    Else
                                        ' Here M is the change in X per unit of Y. For example,
                                        ' beam (0,0)-(500,1000) and a column at Y 400 give M = 0.5
                                        ' and MinX 200.
                                        M = Fix((Val(VAR(4)) - Val(VAR(1))) * 1000 / (Val(VAR(5)) - Val(VAR(2)))) / 1000
                                        MinY = CSng(Val(HashiraData(i, 2)) - Val(VAR(2)))
                                        MinX = CSng(Fix((MinY * M + Val(VAR(1))) * 10) / 10)
                                        If Val(HashiraData(i, 1)) - SakuzuGosa <= MinX And Val(HashiraData(i, 1)) + SakuzuGosa >= MinX Then
                                            RETURN_VALUE = 3
                                            Exit For
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    End If
                Next
            End If
            ' Only the first crossing column is reported; the message names the beam direction and
            ' the column's coordinates, then the outer loop stops.
            If RETURN_VALUE = 1 Then
                MessageBox.Show("２階Ｘ方向横架材と、通し柱が、交差しています。" & vbCr & vbCr & _
                "座標： X = " & HashiraData(i, 1) & "   Y = " & HashiraData(i, 2), _
                "注意", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit For
            ElseIf RETURN_VALUE = 2 Then
                MessageBox.Show("２階Ｙ方向横架材と、通し柱が、交差しています。" & vbCr & vbCr & _
                "座標： X = " & HashiraData(i, 1) & "   Y = " & HashiraData(i, 2), _
                "注意", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit For
            ElseIf RETURN_VALUE = 3 Then
                MessageBox.Show("２階斜め方向横架材と、通し柱が、交差しています。" & vbCr & vbCr & _
                "座標： X = " & HashiraData(i, 1) & "   Y = " & HashiraData(i, 2), _
                "注意", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit For
            End If
        Next
        ' A non-zero result can only come from one of the exits above, so HenkanTyusiChk is set
        ' only after a warning was shown; this method never clears it.
        If RETURN_VALUE = 0 Then Exit Sub
        HenkanTyusiChk = True
    End Sub

End Class
