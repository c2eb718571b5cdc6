' Draws each damper wall record of the current construction round as a thick coloured line with a
' diamond marker at its midpoint, using the shared Graphics g. Records come from SeisinData, whose
' column 0 is compared with Kaisu to select them. Each record's endpoints are also written to the
' shared SeisinZusi array, with an orientation code in slot 6. The diamond extends 300 units along
' the line and 150 units across it.
Imports System.Runtime.InteropServices

Imports VB = Microsoft.VisualBasic

Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    '
    Private Sub 斜め制震壁表示()

        Dim i As Integer
        Dim tx As Object
        Dim mv As Object
        Dim sinv As Object
        Dim asx() As Integer
        Dim bsx() As Integer
        Dim asy() As Integer
        Dim atx(4) As Object
        Dim aty(4) As Object
        Dim p1 As New System.Drawing.Pen(System.Drawing.ColorTranslator.FromOle(RGB(0, 0, 255)))
        Dim mc As Integer

        ' Only indexes 1 to 4 are used, so slot 0 stays zero.
        ReDim asx(4), bsx(4), asy(4)

        '制震壁データが無い場合には捨てる
        If SeisinCount = 0 Then p1.Dispose() : Exit Sub

        For i = 0 To SeisinCount - 1

            '施工回数が異なるものは処理しない
            If Val(SeisinData(i, 0)) <> Kaisu Then GoTo SeisinSkip
            '制震ダンパー
            p1.Dispose()
            ' Colour rules, checked in order: column 19 equal to 5 gives magenta; endpoints
            ' sharing an x or y give grey; either axis span under 50 gives red; under 100 gives
            ' orange; otherwise cyan. For example, (1000,2000)-(1030,3000) has a span of 30 in x,
            ' so it is red.
            If Val(SeisinData(i, 19)) = 5 Then
                p1 = New System.Drawing.Pen(System.Drawing.ColorTranslator.FromOle(RGB(255, 0, 255)))
            ElseIf SeisinData(i, 1) = SeisinData(i, 4) Or SeisinData(i, 2) = SeisinData(i, 5) Then
                p1 = New System.Drawing.Pen(System.Drawing.ColorTranslator.FromOle(RGB(100, 100, 100)))
            ElseIf Math.Abs(SeisinData(i, 1) - SeisinData(i, 4)) < 50 Or Math.Abs(SeisinData(i, 2) - SeisinData(i, 5)) < 50 Then
                p1 = New System.Drawing.Pen(System.Drawing.ColorTranslator.FromOle(RGB(255, 0, 0)))
            ElseIf Math.Abs(SeisinData(i, 1) - SeisinData(i, 4)) < 100 Or Math.Abs(SeisinData(i, 2) - SeisinData(i, 5)) < 100 Then
                p1 = New System.Drawing.Pen(System.Drawing.ColorTranslator.FromOle(RGB(255, 153, 102)))
            Else
                p1 = New System.Drawing.Pen(System.Drawing.ColorTranslator.FromOle(RGB(128, 255, 255)))
            End If

            ' The width is in drawing units, so a width of 60 matches the 300/150 marker scale.
            p1.Width = 60
            ' Slots 1 to 4 hold x1, y1, x2, y2, and slot 6 receives the orientation code below.
            SeisinZusi(1) = SeisinData(i, 1)
            SeisinZusi(2) = SeisinData(i, 2)
            SeisinZusi(3) = SeisinData(i, 4)
            SeisinZusi(4) = SeisinData(i, 5)

            '傾斜方向の判断
            'Ｖ　１－２　３－４
            '逆Ｖ　１－２　３－４
            '逆Ｌ　１－４　３－６
            '撫で肩Ｌ　４－６　３－１

            If SeisinZusi(1) = SeisinZusi(3) Then
                ' Code 2 means a vertical line (equal x), and code 1 a horizontal one (equal y).
                SeisinZusi(6) = 2
            ElseIf SeisinZusi(2) = SeisinZusi(4) Then
                SeisinZusi(6) = 1
            ElseIf Math.Abs(SeisinZusi(1) - SeisinZusi(3)) >= Math.Abs(SeisinZusi(2) - SeisinZusi(4)) Then
                ' Code 3 means the line is mostly horizontal, and code 4 mostly vertical. Because
                ' the equal-coordinate cases are caught first, the divisors in the code 3 and code
                ' 4 slope formulas are never zero.
                SeisinZusi(6) = 3
            Else
                SeisinZusi(6) = 4
            End If

            ' Despite the name, asx holds both x and y values: x1, y1, x2, y2.
            asx(1) = Int(Val(SeisinZusi(1)))
            asx(2) = Int(Val(SeisinZusi(2)))
            asx(3) = Int(Val(SeisinZusi(3)))
            asx(4) = Int(Val(SeisinZusi(4)))

            'V型の後面で左下がり
            If SeisinZusi(6) = 2 Then
                ' The diamond has its tips 300 above and below the midpoint, and its side points
                ' 150 to the left and right.
                mc = Int((Val(SeisinZusi(2)) + Val(SeisinZusi(4))) / 2)
                g.DrawLine(p1, asx(1), mc - 300, asx(1) + 150, mc)
                g.DrawLine(p1, asx(1), mc - 300, asx(1) - 150, mc)
                g.DrawLine(p1, asx(1), mc + 300, asx(1) + 150, mc)
                g.DrawLine(p1, asx(1), mc + 300, asx(1) - 150, mc)
                g.DrawLine(p1, asx(1), asx(2), asx(3), asx(4))

            ElseIf SeisinZusi(6) = 1 Then
                mc = Int((Val(SeisinZusi(1)) + Val(SeisinZusi(3))) / 2)
                ' This is the same diamond rotated for a horizontal line: tips 300 left and right,
                ' side points 150 up and down.
                g.DrawLine(p1, mc - 300, asx(2), mc, asx(2) + 150)
                g.DrawLine(p1, mc - 300, asx(2), mc, asx(2) - 150)
                g.DrawLine(p1, mc + 300, asx(2), mc, asx(2) + 150)
                g.DrawLine(p1, mc + 300, asx(2), mc, asx(2) - 150)
                g.DrawLine(p1, asx(1), asx(2), asx(3), asx(4))
                '撫で肩Ｌ　４－６　３－１　
            ElseIf SeisinZusi(6) = 4 Then
                atx(0) = (Val(SeisinZusi(1)) + Val(SeisinZusi(3))) / 2
                aty(0) = (Val(SeisinZusi(2)) + Val(SeisinZusi(4))) / 2
                tx = (Val(SeisinZusi(3)) - Val(SeisinZusi(1))) / ( _
                    Val(SeisinZusi(4)) - Val(SeisinZusi(2)))
                mv = Math.Cos(Math.Atan(tx))
                sinv = Math.Sin(Math.Atan(tx))

                ' Vertices 1 and 3 lie 300 units along the line (sin, cos), and vertices 2 and 4
                ' lie 150 units across it. If y2 is less than y1, the signs flip, but the diamond
                ' is symmetric, so the shape is unchanged.
                atx(1) = (-300) * sinv + atx(0)
                aty(1) = (-300) * mv + aty(0)
                atx(2) = (-150) * mv + atx(0)
                aty(2) = (150) * sinv + aty(0)
                atx(3) = (300) * sinv + atx(0)
                aty(3) = (300) * mv + aty(0)
                atx(4) = (150) * mv + atx(0)
                aty(4) = (-150) * sinv + aty(0)

                ' Int rounds toward negative infinity, so negative coordinates move down by up to
                ' one unit.
                bsx(1) = Int(atx(1))
                asy(1) = Int(aty(1))
                bsx(2) = Int(atx(2))
                asy(2) = Int(aty(2))
                bsx(3) = Int(atx(3))
                asy(3) = Int(aty(3))
                bsx(4) = Int(atx(4))
                asy(4) = Int(aty(4))
                g.DrawLine(p1, bsx(1), asy(1), bsx(2), asy(2))
                g.DrawLine(p1, bsx(1), asy(1), bsx(4), asy(4))
                g.DrawLine(p1, bsx(3), asy(3), bsx(2), asy(2))
                g.DrawLine(p1, bsx(3), asy(3), bsx(4), asy(4))
                g.DrawLine(p1, asx(1), asx(2), asx(3), asx(4))

            ElseIf SeisinZusi(6) = 3 Then
                atx(0) = (Val(SeisinZusi(1)) + Val(SeisinZusi(3))) / 2
                aty(0) = (Val(SeisinZusi(2)) + Val(SeisinZusi(4))) / 2
                'tx:tanθ
                '逆Ｌ　１－４　２－３ 
                tx = (Val(SeisinZusi(4)) - Val(SeisinZusi(2))) / ( _
                    Val(SeisinZusi(3)) - Val(SeisinZusi(1)))
                ' Example: (0,0)-(400,300) gives tx = 0.75, cos = 0.8, sin = 0.6 and centre
                ' (200,150). The vertices are (-40,-30), (110,270), (440,330) and (290,30).
                mv = Math.Cos(Math.Atan(tx))
                sinv = Math.Sin(Math.Atan(tx))
                atx(1) = (-300) * mv + atx(0)
                aty(1) = (-300) * sinv + aty(0)
                atx(2) = (-150) * sinv + atx(0)
                aty(2) = (150) * mv + aty(0)
                atx(3) = (300) * mv + atx(0)
                aty(3) = (300) * sinv + aty(0)
                atx(4) = (150) * sinv + atx(0)
                aty(4) = (-150) * mv + aty(0)

                bsx(1) = Int(atx(1))
                asy(1) = Int(aty(1))
                bsx(2) = Int(atx(2))
                asy(2) = Int(aty(2))
                bsx(3) = Int(atx(3))
                asy(3) = Int(aty(3))
                bsx(4) = Int(atx(4))
                asy(4) = Int(aty(4))
                g.DrawLine(p1, bsx(1), asy(1), bsx(2), asy(2))
                g.DrawLine(p1, bsx(1), asy(1), bsx(4), asy(4))
                g.DrawLine(p1, bsx(3), asy(3), bsx(2), asy(2))
                g.DrawLine(p1, bsx(3), asy(3), bsx(4), asy(4))
                g.DrawLine(p1, asx(1), asx(2), asx(3), asx(4))
            End If
' Records from other rounds jump here and keep the current pen undisposed.
SeisinSkip:
        Next i
        ' Disposes whichever pen was created last.
        p1.Dispose()
        Exit Sub
    End Sub

End Class
