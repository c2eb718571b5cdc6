' Draws a rhombus marker over each segment in SeisinData whose column 0 equals Kaisu, using the
' shared Graphics g. The endpoints of each matching row are copied into the shared SeisinZusi
' array, which is overwritten per row, and are sorted into one of four orientations. The segment
' is then drawn with a rhombus centred on its midpoint, reaching 300 units along it and 150 units
' to each side.
Imports Microsoft.VisualBasic.PowerPacks


Partial Public Class maincad

    Inherits System.Windows.Forms.Form

#Region "制震壁表示"
    '******************************************
    '*　制震壁を表示
    '******************************************
    Private Sub 制震壁表示2()
        Dim i As Integer
        ' ZushiT and ZushiF hold the rhombus centre at index 0 and its vertices at 1 to 4
        ' unrounded; Ten2 and Ten3 take their floored x and y, Ten1 the floored endpoints, and
        ' index 0 of each Ten array is unused.
        Dim ZushiT(4) As Object
        Dim ZushiF(4) As Object
        Dim Ten1() As Integer
        Dim Ten2() As Integer
        Dim Ten3() As Integer

        ' This blue pen is never drawn with, since the first matching row replaces it; each exit
        ' path disposes whichever pen is current.
        Dim Pen1 As System.Drawing.Pen = New System.Drawing.Pen(System.Drawing.ColorTranslator.FromOle(RGB(0, 0, 255)))
        Dim Dx As Object
        Dim Dy As Object
        Dim K As Object
        Dim P As Integer

        ReDim Ten1(4)
        ReDim Ten2(4)
        ReDim Ten3(4)

        If SeisinCount = 0 Then Pen1.Dispose() : Exit Sub

        For i = 0 To SeisinCount - 1
            ' Columns 1, 2, 4 and 5 give x1, y1, x2, y2; column 3 is not read.
            If Val(SeisinData(i, 0)) = Kaisu Then
                Pen1.Dispose()
                Pen1 = New System.Drawing.Pen(System.Drawing.ColorTranslator.FromOle(RGB(150, 150, 150)))
                Pen1.Width = 50
                SeisinZusi(1) = SeisinData(i, 1)
                SeisinZusi(2) = SeisinData(i, 2)
                SeisinZusi(3) = SeisinData(i, 4)
                SeisinZusi(4) = SeisinData(i, 5)
                ' The equality tests run first, so a zero-length segment counts as vertical (2).
                ' This order also keeps the slope divisions below safe, because case 3 implies x1
                ' ≠ x2 and case 4 implies y1 ≠ y2.
                If SeisinZusi(1) = SeisinZusi(3) Then
                    SeisinZusi(6) = 2
                ElseIf SeisinZusi(2) = SeisinZusi(4) Then
                    SeisinZusi(6) = 1
                ElseIf Math.Abs(SeisinZusi(1) - SeisinZusi(3)) >= Math.Abs(SeisinZusi(2) - SeisinZusi(4)) Then
                    SeisinZusi(6) = 3
                Else
                    SeisinZusi(6) = 4
                End If
                Ten1(1) = Int(Val(SeisinZusi(1)))
                Ten1(2) = Int(Val(SeisinZusi(2)))
                Ten1(3) = Int(Val(SeisinZusi(3)))
                Ten1(4) = Int(Val(SeisinZusi(4)))

                If SeisinZusi(6) = 2 Then
                    ' Axis-aligned segments need no trigonometry: P is the floored midpoint on the
                    ' long axis.
                    P = Int((Val(SeisinZusi(2)) + Val(SeisinZusi(4))) / 2)
                    g.DrawLine(Pen1, Ten1(1), P - 300, Ten1(1) + 150, P)
                    g.DrawLine(Pen1, Ten1(1), P - 300, Ten1(1) - 150, P)
                    g.DrawLine(Pen1, Ten1(1), P + 300, Ten1(1) + 150, P)
                    g.DrawLine(Pen1, Ten1(1), P + 300, Ten1(1) - 150, P)
                    g.DrawLine(Pen1, Ten1(1), Ten1(2), Ten1(3), Ten1(4))
                ElseIf SeisinZusi(6) = 1 Then
                    P = Int((Val(SeisinZusi(1)) + Val(SeisinZusi(3))) / 2)
                    g.DrawLine(Pen1, P - 300, Ten1(2), P, Ten1(2) + 150)
                    g.DrawLine(Pen1, P - 300, Ten1(2), P, Ten1(2) - 150)
                    g.DrawLine(Pen1, P + 300, Ten1(2), P, Ten1(2) + 150)
                    g.DrawLine(Pen1, P + 300, Ten1(2), P, Ten1(2) - 150)
                    g.DrawLine(Pen1, Ten1(1), Ten1(2), Ten1(3), Ten1(4))
                ElseIf SeisinZusi(6) = 4 Then
                    ZushiT(0) = (Val(SeisinZusi(1)) + Val(SeisinZusi(3))) / 2
                    ZushiF(0) = (Val(SeisinZusi(2)) + Val(SeisinZusi(4))) / 2
                    ' With K = dx/dy, (Dy, Dx) is a unit vector along the segment, possibly
                    ' reversed, which only swaps vertices 1 and 3, and (-Dx, Dy) is perpendicular
                    ' to it.
                    K = (Val(SeisinZusi(3)) - Val(SeisinZusi(1))) / (Val(SeisinZusi(4)) - Val(SeisinZusi(2)))
                    Dx = Math.Cos(Math.Atan(K))
                    Dy = Math.Sin(Math.Atan(K))
                    ZushiT(1) = (-300 * Dy) + ZushiT(0)  '*****  1行目上左    ****
                    ZushiF(1) = (-300 * Dx) + ZushiF(0)
                    ZushiT(2) = (-150 * Dx) + ZushiT(0)  '*****  2行目下左    ****
                    ZushiF(2) = (150 * Dy) + ZushiF(0)
                    ZushiT(3) = (300 * Dy) + ZushiT(0)  '*****  3行目上右    ****
                    ZushiF(3) = (300 * Dx) + ZushiF(0)
                    ZushiT(4) = (150 * Dx) + ZushiT(0)  '*****  4行目下右    ****
                    ZushiF(4) = (-150 * Dy) + ZushiF(0)
                    Ten2(1) = Int(ZushiT(1))
                    Ten3(1) = Int(ZushiF(1))
                    Ten2(2) = Int(ZushiT(2))
                    Ten3(2) = Int(ZushiF(2))
                    Ten2(3) = Int(ZushiT(3))
                    Ten3(3) = Int(ZushiF(3))
                    Ten2(4) = Int(ZushiT(4))
                    Ten3(4) = Int(ZushiF(4))
                    g.DrawLine(Pen1, Ten2(1), Ten3(1), Ten2(2), Ten3(2))
                    g.DrawLine(Pen1, Ten2(1), Ten3(1), Ten2(4), Ten3(4))
                    g.DrawLine(Pen1, Ten2(3), Ten3(3), Ten2(2), Ten3(2))
                    g.DrawLine(Pen1, Ten2(3), Ten3(3), Ten2(4), Ten3(4))
                    g.DrawLine(Pen1, Ten1(1), Ten1(2), Ten1(3), Ten1(4))
                ElseIf SeisinZusi(6) = 3 Then
                    ZushiT(0) = (Val(SeisinZusi(1)) + Val(SeisinZusi(3))) / 2
                    ZushiF(0) = (Val(SeisinZusi(2)) + Val(SeisinZusi(4))) / 2
                    ' Mirror of case 4: (Dx, Dy) runs along the segment and (-Dy, Dx) across it.
                    ' For (0,0) to (1000,400), K = 0.4, Dx ≈ 0.9285 and Dy ≈ 0.3714, and the
                    ' centre is (500,200). Vertex 1 ≈ (221.45, 88.58) floors to (221, 88), and
                    ' vertex 2 ≈ (444.29, 339.28) floors to (444, 339).
                    K = (Val(SeisinZusi(4)) - Val(SeisinZusi(2))) / (Val(SeisinZusi(3)) - Val(SeisinZusi(1)))
                    Dx = Math.Cos(Math.Atan(K))
                    Dy = Math.Sin(Math.Atan(K))
                    ZushiT(1) = (-300 * Dx) + ZushiT(0)  '*****  1行目上左    ****
                    ZushiF(1) = (-300 * Dy) + ZushiF(0)
                    ZushiT(2) = (-150 * Dy) + ZushiT(0)  '*****  2行目下左    ****
                    ZushiF(2) = (150 * Dx) + ZushiF(0)
                    ZushiT(3) = (300 * Dx) + ZushiT(0)  '*****  3行目上右    ****
                    ZushiF(3) = (300 * Dy) + ZushiF(0)
                    ZushiT(4) = (150 * Dy) + ZushiT(0)  '*****  4行目下右    ****
                    ZushiF(4) = (-150 * Dx) + ZushiF(0)
                    ' Int floors toward negative infinity, so -0.4 becomes -1.
                    Ten2(1) = Int(ZushiT(1))
                    Ten3(1) = Int(ZushiF(1))
                    Ten2(2) = Int(ZushiT(2))
                    Ten3(2) = Int(ZushiF(2))
                    Ten2(3) = Int(ZushiT(3))
                    Ten3(3) = Int(ZushiF(3))
                    Ten2(4) = Int(ZushiT(4))
                    Ten3(4) = Int(ZushiF(4))
                    ' Each long-axis vertex (1, 3) is joined to both short-axis vertices (2, 4) to
                    ' close the rhombus, then the segment is drawn through it.
                    g.DrawLine(Pen1, Ten2(1), Ten3(1), Ten2(2), Ten3(2))
                    g.DrawLine(Pen1, Ten2(1), Ten3(1), Ten2(4), Ten3(4))
                    g.DrawLine(Pen1, Ten2(3), Ten3(3), Ten2(2), Ten3(2))
                    g.DrawLine(Pen1, Ten2(3), Ten3(3), Ten2(4), Ten3(4))
                    g.DrawLine(Pen1, Ten1(1), Ten1(2), Ten1(3), Ten1(4))
                End If
            End If
        Next
        ' Disposes the last matching row's pen, or the blue pen if no row matched.
        Pen1.Dispose()

    End Sub
#End Region

End Class
