' Draws plan marks from the form's row tables: lines from HojosenData, squares and circles from
' HashiraData, and a single red marker from KijuntenData. Each routine reads cells with Val and
' floors them with Int, keeps the rows whose column 0 matches Kaisu or a value derived from Kaisu
' and Kaidate, and draws fixed-size shapes centred on the row's X and Y in columns 1 and 2. A
' column 14 value of 100 adds a 500-wide circle around a row's point. The routines share no state
' beyond these tables, counts and Kaisu/Kaidate, so they can be called in any order.
Partial Public Class maincad
    Inherits Form

    Private Sub 補助線表示()

        Dim GPen As New Pen(ColorTranslator.FromOle(RGB(51, 0, 204)))
        Dim i As Integer
        Dim KJ(6) As Integer 'K:座標セットJ:ポイントNo.
        ' HojosenCount is the number of HojosenData rows scanned; zero exits before the loop.
        If HojosenCount = 0 Then Exit Sub

        For i = 0 To HojosenCount - 1
            ' Only rows whose column 0 equals Kaisu are drawn; a blank or non-numeric cell reads
            ' as 0 through Val.
            If Val(HojosenData(i, 0)) = Kaisu Then
                ' The previous pen is disposed before the next one replaces it, so each matching
                ' row gets a fresh pen whose colour depends on column 9.
                GPen.Dispose()
                ' Column 9 equal to 5 draws the line magenta; any other value, blank included,
                ' draws it green.
                If Val(HojosenData(i, 9)) = 5 Then
                    GPen = New Pen(ColorTranslator.FromOle(RGB(255, 0, 255)))
                Else
                    GPen = New Pen(ColorTranslator.FromOle(RGB(0, 150, 0)))
                End If
                GPen.Width = 20.0!
                ' Endpoints come from columns 1,2 (start) and 4,5 (end); column 3 is not read. Int
                ' floors, so 1234.7 gives 1234 and -0.5 gives -1.
                KJ(1) = Int(Val(HojosenData(i, 1)))
                KJ(2) = Int(Val(HojosenData(i, 2)))
                KJ(3) = Int(Val(HojosenData(i, 4)))
                KJ(4) = Int(Val(HojosenData(i, 5)))
                g.DrawLine(GPen, KJ(1), KJ(2), KJ(3), KJ(4))

            End If
        Next
        ' Disposes whichever pen was assigned last, the initial one if no row matched.
        GPen.Dispose()
    End Sub
    Private Sub 柱表示()

        Dim GPen As New Pen(ColorTranslator.FromOle(RGB(51, 0, 204)))
        Dim Bbrush As New SolidBrush(ColorTranslator.FromOle(RGB(245, 255, 255)))
        Dim i, j As Integer
        Dim KJ(6) As Integer 'K:座標セットJ:ポイントNo.

        Dim crc As Rectangle

        GPen.Dispose()
        ' This gray 20-wide pen draws the Kaisu = 4 outlines; the other branch swaps in a coloured
        ' pen per row.
        GPen = New Pen(ColorTranslator.FromOle(RGB(100, 100, 100)))
        GPen.Width = 20.0!

        If HashiraCount = 0 Then Exit Sub

        For i = 0 To HashiraCount - 1

            ' Kaisu = 4 draws only outlines chosen through Kaidate; any other Kaisu draws the rows
            ' whose column 0 equals Kaisu.
            If Kaisu = 4 Then
                ' Rows with column 0 = Kaidate + 1 get a 200-by-200 square centred on their point,
                ' e.g. X 3000, Y 2000 gives corners 2900,1900 and 3100,2100.
                If Val(HashiraData(i, 0)) = Kaidate + 1 Then
                    crc.X = Int(Val(HashiraData(i, 1))) - 100
                    crc.Y = Int(Val(HashiraData(i, 2))) - 100
                    crc.Width = 200
                    crc.Height = 200
                    g.DrawRectangle(GPen, crc)
                End If
                ' For Kaidate 0 or 1, rows with column 0 = 1 and column 14 = 100 also get a square
                ' and circle; with Kaidate 0 such a row is outlined twice.
                If Kaidate < 2 And Val(HashiraData(i, 0)) = 1 And Val(HashiraData(i, 14)) = 100 Then
                    crc.X = Int(Val(HashiraData(i, 1))) - 100
                    crc.Y = Int(Val(HashiraData(i, 2))) - 100
                    crc.Width = 200
                    crc.Height = 200
                    g.DrawRectangle(GPen, crc)
                    For j = 1 To 2 '座標Ｘ〜Ｙ
                        KJ(j) = Int(Val(HashiraData(i, j)))
                    Next
                    ' The box starts 250 left of and above the point and is 500 wide, so the
                    ' circle has radius 250 around the point.
                    g.DrawEllipse(GPen, KJ(1) - 125 * 2, KJ(2) - 125 * 2, 500, 500)

                End If
            Else
                '[作図]
                If Val(HashiraData(i, 0)) = Kaisu Then
                    Bbrush.Dispose()
                    GPen.Dispose()
                    ' Column 19 equal to 5 colours fill and outline magenta, otherwise blue; brush
                    ' and pen are disposed and recreated for each matching row.
                    If Val(HashiraData(i, 19)) = 5 Then 'FromHojo
                        Bbrush = New SolidBrush(ColorTranslator.FromOle(RGB(255, 0, 255)))
                        GPen = New Pen(ColorTranslator.FromOle(RGB(255, 0, 255)))
                    Else
                        Bbrush = New SolidBrush(ColorTranslator.FromOle(RGB(0, 0, 255)))
                        GPen = New Pen(ColorTranslator.FromOle(RGB(0, 0, 255)))
                    End If
                    GPen.Width = 30.0!
                    For j = 1 To 2 '座標Ｘ〜Ｙ
                        KJ(j) = Int(Val(HashiraData(i, j)))
                    Next
                    ' Filling before drawing the 30-wide outline keeps the outline on top of the
                    ' fill.
                    g.FillRectangle(Bbrush, KJ(1) - 100, KJ(2) - 100, 200, 200)
                    crc.X = Int(Val(HashiraData(i, 1))) - 100
                    crc.Y = Int(Val(HashiraData(i, 2))) - 100
                    crc.Width = 200
                    crc.Height = 200
                    g.DrawRectangle(GPen, crc)
                    '通し柱
                    If Val(HashiraData(i, 14)) = 100 Then
                        g.DrawEllipse(GPen, KJ(1) - 125 * 2, KJ(2) - 125 * 2, 500, 500)
                    End If
                End If
                '小屋裏
                If Kaisu = 2 And Val(HashiraData(i, 0)) = 1 And Val(HashiraData(i, 14)) = 100 Then
                    ' This case needs column 0 = 1 while the block above needs column 0 = Kaisu =
                    ' 2, so a row matches at most one; it paints the square white and adds a blue
                    ' circle.
                    Bbrush.Dispose()
                    GPen.Dispose()
                    Bbrush = New SolidBrush(ColorTranslator.FromOle(RGB(255, 255, 255)))
                    GPen = New Pen(ColorTranslator.FromOle(RGB(0, 0, 255)))
                    GPen.Width = 30.0!
                    For j = 1 To 2 '座標Ｘ〜Ｙ
                        KJ(j) = Int(Val(HashiraData(i, j)))
                    Next
                    g.FillRectangle(Bbrush, KJ(1) - 100, KJ(2) - 100, 200, 200)
                    g.DrawEllipse(GPen, KJ(1) - 125 * 2, KJ(2) - 125 * 2, 500, 500)
                    crc.X = Int(Val(HashiraData(i, 1))) - 100
                    crc.Y = Int(Val(HashiraData(i, 2))) - 100
                    crc.Width = 200
                    crc.Height = 200
                    g.DrawRectangle(GPen, crc)
                End If

            End If
        Next
        ' Releases whichever pen and brush were assigned last.
        GPen.Dispose()
        Bbrush.Dispose()
    End Sub
    Private Sub 柱表示2() '最上階の通し柱を省く

        Dim GPen As New Pen(ColorTranslator.FromOle(RGB(51, 0, 204)))
        Dim Bbrush As New SolidBrush(ColorTranslator.FromOle(RGB(245, 255, 255)))
        Dim i, j As Integer
        Dim KJ(6) As Integer 'K:座標セットJ:ポイントNo.
        Dim crc As Rectangle

        ' This gray pen serves every shape below, outlines in both branches included.
        GPen = New Pen(ColorTranslator.FromOle(RGB(100, 100, 100)))
        GPen.Width = 20.0!
        If HashiraCount = 0 Then Exit Sub

        For i = 0 To HashiraCount - 1

            If Kaisu = 4 Then

                ' With Kaisu = 4 only rows with column 0 = 1 and column 14 = 100 are drawn, and
                ' only when Kaidate is 1; no outline is drawn for column 0 = Kaidate + 1.
                If Kaidate = 1 And Val(HashiraData(i, 0)) = 1 And Val(HashiraData(i, 14)) = 100 Then
                    crc.X = Int(Val(HashiraData(i, 1))) - 100
                    crc.Y = Int(Val(HashiraData(i, 2))) - 100
                    crc.Width = 200
                    crc.Height = 200
                    g.DrawRectangle(GPen, crc)
                    For j = 1 To 2 '座標Ｘ〜Ｙ
                        KJ(j) = Int(Val(HashiraData(i, j)))
                    Next
                    g.DrawEllipse(GPen, KJ(1) - 125 * 2, KJ(2) - 125 * 2, 500, 500)
                End If
            Else
                '[作図]
                If Val(HashiraData(i, 0)) = Kaisu Then

                    ' Matching rows are filled gray and outlined with the same gray pen; column 19
                    ' is not consulted here.
                    Bbrush = New SolidBrush(ColorTranslator.FromOle(RGB(100, 100, 100)))
                    For j = 1 To 2 '座標Ｘ〜Ｙ
                        KJ(j) = Int(Val(HashiraData(i, j)))
                    Next
                    g.FillRectangle(Bbrush, KJ(1) - 100, KJ(2) - 100, 200, 200)

                    crc.X = Int(Val(HashiraData(i, 1))) - 100
                    crc.Y = Int(Val(HashiraData(i, 2))) - 100
                    crc.Width = 200
                    crc.Height = 200
                    g.DrawRectangle(GPen, crc)
                    If Val(HashiraData(i, 14)) = 100 Then
                        g.DrawEllipse(GPen, KJ(1) - 125 * 2, KJ(2) - 125 * 2, 500, 500)
                    End If

                End If
                ' When Kaisu is 2, column 0 = 1 rows with column 14 = 100 get a white square and
                ' circle; they cannot match the block above, which needs column 0 = 2.
                If Kaisu = 2 And Val(HashiraData(i, 0)) = 1 And Val(HashiraData(i, 14)) = 100 Then
                    Bbrush = New SolidBrush(ColorTranslator.FromOle(RGB(255, 255, 255)))

                    For j = 1 To 2 '座標Ｘ〜Ｙ
                        KJ(j) = Int(Val(HashiraData(i, j)))
                    Next
                    g.FillRectangle(Bbrush, KJ(1) - 100, KJ(2) - 100, 200, 200)
                    g.DrawEllipse(GPen, KJ(1) - 125 * 2, KJ(2) - 125 * 2, 500, 500)
                    crc.X = Int(Val(HashiraData(i, 1))) - 100
                    crc.Y = Int(Val(HashiraData(i, 2))) - 100
                    crc.Width = 200
                    crc.Height = 200
                    g.DrawRectangle(GPen, crc)
                End If
            End If
        Next
    End Sub
    Private Sub 柱表示3() '直上　2015.1.14修正（通し柱表示）
        Dim GPen As New Pen(ColorTranslator.FromOle(RGB(51, 0, 204)))
        Dim Bbrush As New SolidBrush(ColorTranslator.FromOle(RGB(255, 255, 255)))
        Dim i, j As Integer
        Dim KJ(6) As Integer 'K:座標セットJ:ポイントNo.
        Dim crc As Rectangle

        GPen = New Pen(ColorTranslator.FromOle(RGB(100, 100, 100)))
        GPen.Width = 20.0!

        If HashiraCount = 0 Then Exit Sub


        For i = 0 To HashiraCount - 1

            ' For Kaisu 2 or 3 the rows with column 0 = Kaisu - 1 are outlined in gray; Kaisu
            ' values other than 2, 3 or 4 draw nothing.
            If (Kaisu = 2 Or Kaisu = 3) And Val(HashiraData(i, 0)) = Kaisu - 1 Then '2,3階のみ


                crc.X = Int(Val(HashiraData(i, 1))) - 100
                crc.Y = Int(Val(HashiraData(i, 2))) - 100
                crc.Width = 200
                crc.Height = 200
                g.DrawRectangle(GPen, crc)

                '通し柱
                If Val(HashiraData(i, 0)) = 1 And Val(HashiraData(i, 14)) = 100 Then
                    ' Only column 0 = 1 rows can get the circle, so with Kaisu 3 the outlined
                    ' column 0 = 2 rows never do.
                    For j = 1 To 2 '座標Ｘ〜Ｙ
                        KJ(j) = Int(Val(HashiraData(i, j)))
                    Next
                    g.DrawEllipse(GPen, KJ(1) - 125 * 2, KJ(2) - 125 * 2, 500, 500)
                End If

            ElseIf Kaisu = 4 Then
                Dim Kcnt As Integer
                ' Kaidate 0, 1 and 2 map to Kcnt 1, 2 and 3, so the outlined rows are those with
                ' column 0 = Kaidate + 1.
                If Kaidate = 0 Then
                    Kcnt = 1
                ElseIf Kaidate = 1 Then
                    Kcnt = 2
                ElseIf Kaidate = 2 Then
                    Kcnt = 3
                End If

                If Val(HashiraData(i, 0)) = Kcnt Then

                    crc.X = Int(Val(HashiraData(i, 1))) - 100
                    crc.Y = Int(Val(HashiraData(i, 2))) - 100
                    crc.Width = 200
                    crc.Height = 200
                    g.DrawRectangle(GPen, crc)

                End If

                ' Kcnt < 3 holds for Kaidate 0 or 1, so with Kaidate 2 the column 0 = 1 circles
                ' are left out.
                If Kcnt < 3 And Val(HashiraData(i, 0)) = 1 And Val(HashiraData(i, 14)) = 100 Then
                    crc.X = Int(Val(HashiraData(i, 1))) - 100
                    crc.Y = Int(Val(HashiraData(i, 2))) - 100
                    crc.Width = 200
                    crc.Height = 200
                    g.DrawRectangle(GPen, crc)
                    For j = 1 To 2 '座標Ｘ〜Ｙ
                        KJ(j) = Int(Val(HashiraData(i, j)))
                    Next
                    g.DrawEllipse(GPen, KJ(1) - 125 * 2, KJ(2) - 125 * 2, 500, 500)
                End If
            End If

        Next
    End Sub
    Private Sub 通し柱表示() '直上
        Dim GPen As New Pen(ColorTranslator.FromOle(RGB(51, 0, 204)))
        Dim Bbrush As New SolidBrush(ColorTranslator.FromOle(RGB(255, 255, 255)))
        Dim i, j As Integer
        Dim KJ(6) As Integer 'K:座標セットJ:ポイントNo.

        GPen = New Pen(ColorTranslator.FromOle(RGB(100, 100, 100)))
        GPen.Width = 20.0!

        If HashiraCount = 0 Then Exit Sub

        For i = 0 To HashiraCount - 1

            ' The test does not depend on the row, so with Kaidate = 2 and Kaisu 3 or more every
            ' row is skipped and nothing is drawn.
            If Kaidate = 2 And Kaisu >= 3 Then Continue For

            ' Only the circle is drawn here, no square, for rows with column 0 = 1 and column 14 =
            ' 100.
            If Val(HashiraData(i, 0)) = 1 And Val(HashiraData(i, 14)) = 100 Then
                For j = 1 To 2 '座標Ｘ〜Ｙ
                    KJ(j) = Int(Val(HashiraData(i, j)))
                Next
                g.DrawEllipse(GPen, KJ(1) - 125 * 2, KJ(2) - 125 * 2, 500, 500)
            End If
        Next
    End Sub

    Private Sub 基準点表示()

        Dim GPen As New Pen(ColorTranslator.FromOle(RGB(255, 0, 0)))
        Dim Bbrush As New SolidBrush(ColorTranslator.FromOle(RGB(245, 255, 255)))
        Dim KJ(6) As Integer 'K:座標セットJ:ポイントNo.

        GPen = New Pen(ColorTranslator.FromOle(RGB(255, 0, 0)))
        GPen.Width = 30.0!


        ' A zero in KijuntenData(0) exits without drawing.
        If KijuntenData(0) = 0 Then Exit Sub

        '座標Ｘ〜Ｙ
        KJ(1) = Int(Val(KijuntenData(1)) * 1000)
        ' Unlike HashiraData, these X and Y values are multiplied by 1000 before flooring, e.g.
        ' 2.5 becomes 2500.
        KJ(2) = Int(Val(KijuntenData(2)) * 1000)
        ' Two red circles of radius 200 and 100 centred on the point.
        g.DrawEllipse(GPen, KJ(1) - 100 * 2, KJ(2) - 100 * 2, 400, 400)
        g.DrawEllipse(GPen, KJ(1) - 100, KJ(2) - 100, 200, 200)
        ' The two diagonals run from 250 short to 250 past the point on both axes, crossing at the
        ' centre and reaching beyond the outer circle.
        g.DrawLine(GPen, KJ(1) - 125 * 2, KJ(2) - 125 * 2, KJ(1) + 125 * 2, KJ(2) + 125 * 2)
        g.DrawLine(GPen, KJ(1) - 125 * 2, KJ(2) + 125 * 2, KJ(1) + 125 * 2, KJ(2) - 125 * 2)
    End Sub
End Class
