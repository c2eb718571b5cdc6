' Snaps the shared coordinates WX and WY in place to the nearest point of a grid with spacing
' GRID, where GridBunkatu picks the subdivision. A value of 2 gives multiples of GRID, 3 gives
' thirds of each 2*GRID span, 4 adds half steps of GRID, and 6 adds third steps of GRID. For each
' axis, Fix splits off the whole-period part, the remainder's magnitude is compared with the
' midpoints between candidate points, and the chosen step is applied away from zero so the sign is
' kept. Any other GridBunkatu value leaves WX and WY unchanged.
Imports System.Math

Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    '------------------------------------------------------------------------------
    Private Sub GridTen()

        ' Holds the signed remainder of one axis inside its grid period, and is reused for Y after
        ' X.
        Dim X As Object
        ' Only the GridBunkatu = 2 branch uses this copy of GRID.
        Dim GRIDX As Single

        '▼等間隔
        If GridBunkatu = 2 Then
            GRIDX = GRID
            ' Fix truncates toward zero, so the remainder has the sign of WX. For example, with
            ' GRID = 10 and WX = -13, Fix gives -1 and X = -3.
            X = WX - Fix(WX / GRIDX) * GRIDX
            ' A remainder of exactly half a step rounds toward zero.
            If Abs(X) <= GRIDX / 2 Then
                WX = Fix(WX / GRIDX) * GRIDX
            ElseIf Abs(X) > GRIDX / 2 Then
                If WX < 0 Then
                    ' For negative values, the next grid line away from zero is one period further
                    ' down. With WX = -17 and GRID = 10 this gives (-1 - 1) * 10 = -20.
                    WX = (Fix(WX / GRIDX) - 1) * GRIDX
                Else
                    WX = (Fix(WX / GRIDX) + 1) * GRIDX
                End If
            Else
                ' This branch runs only when neither comparison holds, as with a NaN remainder.
                ' Exiting here leaves WY unsnapped as well.
                Console.Beep()
                Exit Sub
            End If
            X = WY - Fix(WY / GRIDX) * GRIDX
            If Abs(X) <= GRIDX / 2 Then
                WY = Fix(WY / GRIDX) * GRIDX
            ElseIf Abs(X) > GRIDX / 2 Then
                If WY < 0 Then
                    WY = (Fix(WY / GRIDX) - 1) * GRIDX
                Else
                    WY = (Fix(WY / GRIDX) + 1) * GRIDX
                End If
            Else
                ' Unlike the X branch, nothing is skipped after this, so the Sub simply ends.
                Console.Beep()
            End If
            '▼三分割
        ElseIf GridBunkatu = 3 Then
            ' The period here is 2*GRID. Its snap points are 0, 2*GRID/3, 4*GRID/3 and 2*GRID, and
            ' the thresholds GRID/3, GRID and 5*GRID/3 are the midpoints between them.
            X = WX - Fix(WX / (GRID * 2)) * GRID * 2
            If Abs(X) <= GRID / 3 Then
                WX = Fix(WX / (GRID * 2)) * GRID * 2
            ElseIf Abs(X) <= GRID Then
                If WX < 0 Then
                    ' The offset is rounded to one decimal. With GRID = 10, Fix(66.67 + 0.5) / 10
                    ' = 6.7, so WX = -25 gives X = -5 and a result of -20 - 6.7 = -26.7.
                    WX = Fix(WX / (GRID * 2)) * GRID * 2 - Fix((GRID * 2 * 10 / 3) + 0.5) / 10
                Else
                    WX = Fix(WX / (GRID * 2)) * GRID * 2 + Fix((GRID * 2 * 10 / 3) + 0.5) / 10
                End If
            ElseIf Abs(X) <= GRID * 5 / 3 Then
                If WX < 0 Then
                    ' The second point, 4*GRID/3, is rounded the same way. With GRID = 10 it is
                    ' Fix(133.33 + 0.5) / 10 = 13.3.
                    WX = Fix(WX / (GRID * 2)) * GRID * 2 - Fix((GRID * 4 * 10 / 3) + 0.5) / 10
                Else
                    WX = Fix(WX / (GRID * 2)) * GRID * 2 + Fix((GRID * 4 * 10 / 3) + 0.5) / 10
                End If
            ElseIf Abs(X) > GRID * 5 / 3 Then
                If WX < 0 Then
                    WX = (Fix(WX / (GRID * 2)) - 1) * GRID * 2
                Else
                    WX = (Fix(WX / (GRID * 2)) + 1) * GRID * 2
                End If
            Else
                Console.Beep()
                Exit Sub
            End If

            ' Y is snapped exactly as X, against the same 2*GRID period.
            X = WY - Fix(WY / (GRID * 2)) * GRID * 2
            If Abs(X) <= GRID / 3 Then
                WY = Fix(WY / (GRID * 2)) * GRID * 2
            ElseIf Abs(X) <= GRID Then
                If WY < 0 Then
                    WY = Fix(WY / (GRID * 2)) * GRID * 2 - Fix((GRID * 2 * 10 / 3) + 0.5) / 10
                Else
                    WY = Fix(WY / (GRID * 2)) * GRID * 2 + Fix((GRID * 2 * 10 / 3) + 0.5) / 10
                End If
            ElseIf Abs(X) <= GRID * 5 / 3 Then
                If WY < 0 Then
                    WY = Fix(WY / (GRID * 2)) * GRID * 2 - Fix((GRID * 4 * 10 / 3) + 0.5) / 10
                Else
                    WY = Fix(WY / (GRID * 2)) * GRID * 2 + Fix((GRID * 4 * 10 / 3) + 0.5) / 10
                End If
            ElseIf Abs(X) > GRID * 5 / 3 Then
                If WY < 0 Then
                    WY = (Fix(WY / (GRID * 2)) - 1) * GRID * 2
                Else
                    WY = (Fix(WY / (GRID * 2)) + 1) * GRID * 2
                End If
            Else
                Console.Beep()
            End If


            '▼四分割
        ElseIf GridBunkatu = 4 Then
            ' The period is GRID, with the points 0, GRID/2 and GRID, split at GRID/4 and
            ' 3*GRID/4.
            X = WX - Fix(WX / GRID) * GRID
            If Abs(X) <= GRID / 4 Then
                WX = Fix(WX / GRID) * GRID
            ElseIf Abs(X) <= GRID * 3 / 4 Then
                If WX < 0 Then
                    ' Half of GRID is rounded to one decimal. With GRID = 5 this is Fix(25.5) / 10
                    ' = 2.5.
                    WX = Fix(WX / GRID) * GRID - Fix((GRID * 10 / 2) + 0.5) / 10
                Else
                    WX = Fix(WX / GRID) * GRID + Fix((GRID * 10 / 2) + 0.5) / 10
                End If
            ElseIf Abs(X) > GRID * 3 / 4 Then
                If WX < 0 Then
                    WX = (Fix(WX / GRID) - 1) * GRID
                Else
                    WX = (Fix(WX / GRID) + 1) * GRID
                End If
            Else
                Console.Beep()
                Exit Sub
            End If
            X = WY - Fix(WY / GRID) * GRID
            If Abs(X) <= GRID / 4 Then
                WY = Fix(WY / GRID) * GRID
            ElseIf Abs(X) <= GRID * 3 / 4 Then
                If WY < 0 Then
                    WY = Fix(WY / GRID) * GRID - Fix((GRID * 10 / 2) + 0.5) / 10
                Else
                    WY = Fix(WY / GRID) * GRID + Fix((GRID * 10 / 2) + 0.5) / 10
                End If
            ElseIf Abs(X) > GRID * 3 / 4 Then
                If WY < 0 Then
                    WY = (Fix(WY / GRID) - 1) * GRID
                Else
                    WY = (Fix(WY / GRID) + 1) * GRID
                End If
            Else
                Console.Beep()
            End If
            '▼六分割
        ElseIf GridBunkatu = 6 Then
            ' The period is GRID, with the points 0, GRID/3, 2*GRID/3 and GRID, split at GRID/6,
            ' GRID/2 and 5*GRID/6.
            X = WX - Fix(WX / GRID) * GRID
            If Abs(X) <= GRID / 6 Then
                WX = Fix(WX / GRID) * GRID
            ElseIf Abs(X) <= GRID / 2 Then
                If WX < 0 Then
                    ' With GRID = 10, this step is Fix(33.33 + 0.5) / 10 = 3.3.
                    WX = Fix(WX / GRID) * GRID - Fix((GRID * 10 / 3) + 0.5) / 10
                Else
                    WX = Fix(WX / GRID) * GRID + Fix((GRID * 10 / 3) + 0.5) / 10
                End If
            ElseIf Abs(X) <= GRID * 5 / 6 Then
                If WX < 0 Then
                    ' With GRID = 10, this step is Fix(66.67 + 0.5) / 10 = 6.7.
                    WX = Fix(WX / GRID) * GRID - Fix((GRID * 10 * 2 / 3) + 0.5) / 10
                Else
                    WX = Fix(WX / GRID) * GRID + Fix((GRID * 10 * 2 / 3) + 0.5) / 10
                End If
            ElseIf Abs(X) > GRID * 5 / 6 Then
                If WX < 0 Then
                    WX = (Fix(WX / GRID) - 1) * GRID
                Else
                    WX = (Fix(WX / GRID) + 1) * GRID
                End If
            Else
                Console.Beep()
                Exit Sub
            End If
            X = WY - Fix(WY / GRID) * GRID
            If Abs(X) <= GRID / 6 Then
                WY = Fix(WY / GRID) * GRID
            ElseIf Abs(X) <= GRID / 2 Then
                If WY < 0 Then
                    WY = Fix(WY / GRID) * GRID - Fix((GRID * 10 / 3) + 0.5) / 10
                Else
                    WY = Fix(WY / GRID) * GRID + Fix((GRID * 10 / 3) + 0.5) / 10
                End If
            ElseIf Abs(X) <= GRID * 5 / 6 Then
                If WY < 0 Then
                    WY = Fix(WY / GRID) * GRID - Fix((GRID * 10 * 2 / 3) + 0.5) / 10
                Else
                    WY = Fix(WY / GRID) * GRID + Fix((GRID * 10 * 2 / 3) + 0.5) / 10
                End If
            ElseIf Abs(X) > GRID * 5 / 6 Then
                If WY < 0 Then
                    WY = (Fix(WY / GRID) - 1) * GRID
                Else
                    WY = (Fix(WY / GRID) + 1) * GRID
                End If
            Else
                ' As in the other modes, a failed Y comparison only beeps and leaves WY as it was.
                Console.Beep()
            End If
        End If

    End Sub
End Class
