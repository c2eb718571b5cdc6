Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    '===============================================================================
    '     床と横架材の検討
    '===============================================================================
    ''' <summary>
    ''' Checks that every floor (YukaData, then Yuka2Data) sits on beams of its own storey's level:
    ''' each edge of the floor rectangle (1,2)-(4,5) must lie on OukaZaiData rows whose column 0
    ''' equals the floor's storey. Stops at the first edge that does not, with a warning, and sets
    ''' HenkanTyusiChk.
    ''' </summary>
    Private Sub 床と横架材の検討()
        Dim n, i, e As Integer
        Dim Kai As Integer
        Dim X1, Y1, X2, Y2 As Double
        Dim PX, PY As Double
        Dim Data(,) As Object
        Dim Count As Integer

        ' With no floors or no beams the check returns at once and HenkanTyusiChk is untouched.
        If YukaCount = 0 And Yuka2Count = 0 Then
            Exit Sub
        End If
        If OukaZaiCount = 0 Then
            Exit Sub
        End If

        For n = 1 To 2
            If n = 1 Then
                Data = YukaData
                Count = YukaCount
            Else
                Data = Yuka2Data
                Count = Yuka2Count
            End If
            For i = 0 To Count - 1
                Kai = Val(Data(i, 0))
                ' The four edges, in the order bottom, right, top, left.
                For e = 1 To 4
                    If e = 1 Then
                        X1 = Val(Data(i, 1)) : Y1 = Val(Data(i, 2)) : X2 = Val(Data(i, 4)) : Y2 = Val(Data(i, 2))
                    ElseIf e = 2 Then
                        X1 = Val(Data(i, 4)) : Y1 = Val(Data(i, 2)) : X2 = Val(Data(i, 4)) : Y2 = Val(Data(i, 5))
                    ElseIf e = 3 Then
                        X1 = Val(Data(i, 4)) : Y1 = Val(Data(i, 5)) : X2 = Val(Data(i, 1)) : Y2 = Val(Data(i, 5))
                    Else
                        X1 = Val(Data(i, 1)) : Y1 = Val(Data(i, 5)) : X2 = Val(Data(i, 1)) : Y2 = Val(Data(i, 2))
                    End If
                    If 横架材上検討(Kai, X1, Y1, X2, Y2, PX, PY) = False Then
                        MessageBox.Show(Mid("１２３Ｒ", Kai, 1) & "階床の辺で、横架材に載っていない箇所があります。" & vbCr & vbCr & "座標： X = " & PX & "   Y = " & PY, "注意", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        HenkanTyusiChk = True
                        Exit Sub
                    End If
                Next
            Next
        Next
    End Sub

    '===============================================================================
    '     壁と横架材柱の検討
    '===============================================================================
    ''' <summary>
    ''' Checks every wall (Kabe1Data, Kabe2Data, Kabe3Data): a beam under it (level = its storey,
    ''' 1 being the sill), a beam over it (the next level, or 4 on the top storey Kaidate + 1) and a
    ''' column at each end. Stops at the first fault with a warning and sets HenkanTyusiChk.
    ''' </summary>
    Private Sub 壁と横架材柱の検討()
        Dim n, i, e, hi As Integer
        Dim Kai, Ue As Integer
        Dim X1, Y1, X2, Y2 As Double
        Dim PX, PY As Double
        Dim Data(,) As Object
        Dim Count As Integer
        Dim Kaimei As String

        ' With no walls, no beams or no columns the check returns at once, as its siblings do.
        If Kabe1Count = 0 And Kabe2Count = 0 And Kabe3Count = 0 Then
            Exit Sub
        End If
        If OukaZaiCount = 0 Then
            Exit Sub
        End If
        If HashiraCount = 0 Then
            Exit Sub
        End If

        For n = 1 To 3
            If n = 1 Then
                Data = Kabe1Data
                Count = Kabe1Count
            ElseIf n = 2 Then
                Data = Kabe2Data
                Count = Kabe2Count
            Else
                Data = Kabe3Data
                Count = Kabe3Count
            End If
            For i = 0 To Count - 1
                Kai = Val(Data(i, 0))
                Kaimei = Mid("１２３Ｒ", Kai, 1) & "階壁"
                X1 = Val(Data(i, 1))
                Y1 = Val(Data(i, 2))
                X2 = Val(Data(i, 4))
                Y2 = Val(Data(i, 5))

                '壁下の横架材（１階は土台）
                If 横架材上検討(Kai, X1, Y1, X2, Y2, PX, PY) = False Then
                    MessageBox.Show(Kaimei & "の下に、横架材がない箇所があります。" & vbCr & vbCr & "座標： X = " & PX & "   Y = " & PY, "注意", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    HenkanTyusiChk = True
                    Exit Sub
                End If

                '壁上の横架材（最上階は屋根の横架材）
                If Kai = Val(Kaidate) + 1 Then
                    Ue = 4
                Else
                    Ue = Kai + 1
                End If
                If 横架材上検討(Ue, X1, Y1, X2, Y2, PX, PY) = False Then
                    MessageBox.Show(Kaimei & "の上に、横架材がない箇所があります。" & vbCr & vbCr & "座標： X = " & PX & "   Y = " & PY, "注意", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    HenkanTyusiChk = True
                    Exit Sub
                End If

                '壁の両端の柱（通し柱は１階の柱として全階に立つ）
                For e = 1 To 2
                    If e = 1 Then
                        PX = X1
                        PY = Y1
                    Else
                        PX = X2
                        PY = Y2
                    End If
                    For hi = 0 To HashiraCount - 1
                        If Val(HashiraData(hi, 0)) = Kai Or (Val(HashiraData(hi, 0)) = 1 And Val(HashiraData(hi, 14)) = 100) Then
                            If Math.Abs(Val(HashiraData(hi, 1)) - PX) <= SakuzuGosa And Math.Abs(Val(HashiraData(hi, 2)) - PY) <= SakuzuGosa Then
                                Exit For
                            End If
                        End If
                    Next
                    ' The loop runs to HashiraCount only when no column stands at this end.
                    If hi > HashiraCount - 1 Then
                        MessageBox.Show(Kaimei & "の端部に、柱がない箇所があります。" & vbCr & vbCr & "座標： X = " & PX & "   Y = " & PY, "注意", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        HenkanTyusiChk = True
                        Exit Sub
                    End If
                Next
            Next
        Next
    End Sub

    ''' <summary>
    ''' True when the line (X1,Y1)-(X2,Y2) lies along its whole length on beams of level Kai
    ''' (OukaZaiData column 0), allowing SakuzuGosa off the line and between beams. Beams whose
    ''' column 17 is "True" are skipped. On False, PX and PY give the first point with no beam,
    ''' to 0.1 mm.
    ''' </summary>
    Private Function 横架材上検討(ByVal Kai As Integer, ByVal X1 As Double, ByVal Y1 As Double, ByVal X2 As Double, ByVal Y2 As Double, ByRef PX As Double, ByRef PY As Double) As Boolean
        Dim oi As Integer
        Dim L, T, T1, T2, D1, D2, Tmp As Double
        Dim Hyouban As String
        Dim Found As Boolean

        L = Math.Sqrt((X2 - X1) ^ 2 + (Y2 - Y1) ^ 2)
        ' T is the distance along the line covered so far. Each pass takes a beam on the line that
        ' reaches T and carries past it, until T reaches the far end.
        T = 0
        Do While T < L - SakuzuGosa
            Found = False
            For oi = 0 To OukaZaiCount - 1
                Hyouban = OukaZaiData(oi, 17)
                If Hyouban = "True" Then
                    Continue For
                End If
                If Val(OukaZaiData(oi, 0)) <> Kai Then
                    Continue For
                End If
                ' Distances of the beam's two ends from the line; both must be within SakuzuGosa.
                D1 = ((X2 - X1) * (Val(OukaZaiData(oi, 2)) - Y1) - (Y2 - Y1) * (Val(OukaZaiData(oi, 1)) - X1)) / L
                D2 = ((X2 - X1) * (Val(OukaZaiData(oi, 5)) - Y1) - (Y2 - Y1) * (Val(OukaZaiData(oi, 4)) - X1)) / L
                If Math.Abs(D1) <= SakuzuGosa And Math.Abs(D2) <= SakuzuGosa Then
                    ' The beam's ends measured along the line, smaller first.
                    T1 = ((X2 - X1) * (Val(OukaZaiData(oi, 1)) - X1) + (Y2 - Y1) * (Val(OukaZaiData(oi, 2)) - Y1)) / L
                    T2 = ((X2 - X1) * (Val(OukaZaiData(oi, 4)) - X1) + (Y2 - Y1) * (Val(OukaZaiData(oi, 5)) - Y1)) / L
                    If T1 > T2 Then
                        Tmp = T1
                        T1 = T2
                        T2 = Tmp
                    End If
                    If T1 - SakuzuGosa <= T And T2 > T Then
                        T = T2
                        Found = True
                    End If
                End If
            Next
            If Found = False Then
                PX = Math.Round(X1 + (X2 - X1) * T / L, 1)
                PY = Math.Round(Y1 + (Y2 - Y1) * T / L, 1)
                Return False
            End If
        Loop
        Return True
    End Function

End Class
