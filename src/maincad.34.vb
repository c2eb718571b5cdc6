' Draws text labels and thick lines for the current floor (Kaisu) onto the shared Graphics g. The
' labels are ID labels for bracing members and size labels for horizontal members and columns; the
' lines come from the MensekiData and KabetyoData tables. Each routine walks its table up to its
' count, keeps only rows whose column 0 equals Kaisu, and takes end points from columns 1, 2, 4
' and 5. The label routines flip g vertically and negate y to match, then apply the same flip
' again before returning, so g ends as it started.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports System.Drawing
Imports System.Drawing.Drawing2D
Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Labels each bracing member on the current floor with the first word of column 7, set beside
    ''' the member's midpoint and turned to run along it. Horizontal, vertical and sloped members
    ''' each take their own branch.
    ''' </summary>
    Private Sub 筋かい部材ＩＤ表示()
        Dim i As Integer
        Dim X(4) As Integer
        Dim Ss As Single, Ts As Single, Muki As Double
        Dim vlin As Double
        Dim Height As Integer
        Dim myFont As Font
        ' Text height is in drawing units: 220 by default, or 8.8 / scaleFactor truncated once
        ' scaleFactor passes 0.04. For example, scaleFactor 0.08 gives 110, so labels keep a
        ' steady size on screen as the scale changes.
        Height = 220
        If scaleFactor > 0.04 Then
            Height = Fix(8.8 / scaleFactor)
        End If
        myFont = New System.Drawing.Font("ＭＳ Ｐゴシック", Height, FontStyle.Regular)
        Dim myBrush As SolidBrush
        Dim sf As New StringFormat
        ' This brush never draws: it is disposed on the early exit or right after the flip, and
        ' each label then makes its own brush.
        myBrush = New SolidBrush(System.Drawing.ColorTranslator.FromOle(RGB(245, 255, 255)))
        Dim size As SizeF
        Dim Val2 As String

        Val2 = ""

        vlin = 0# : Muki = 0#
        ' With no bracing rows, the font, format and brush are released and the routine returns
        ' before g is flipped, so no undo is needed.
        If SujikaiCount = 0 Then myFont.Dispose() : sf.Dispose() : myBrush.Dispose() : Exit Sub

        ' Flips y for text drawing; every y coordinate below is negated to match, and the second
        ' flip at the end cancels this one.
        g.ScaleTransform(1, -1)
        myBrush.Dispose()

        For i = 0 To SujikaiCount - 1
            If SujikaiData(i, 0) = Kaisu Then
                ' Equal y ends (columns 2 and 5) mean a horizontal member. The label is centred on
                ' the x midpoint, and because Ts is the top edge (-y - 50 - text height), the
                ' text's bottom sits 50 units from the line.
                If SujikaiData(i, 2) = SujikaiData(i, 5) Then
                    ' Red marks the member whose first word matches the first word of
                    ' Setugobuselect; with nothing selected, every label is black.
                    If Setugobuselect = "" Then
                        myBrush = New SolidBrush(Color.Black)
                    Else
                        If VB.Left(SujikaiData(i, 7), InStr(SujikaiData(i, 7), " ") - 1) = VB.Left(Setugobuselect, InStr(Setugobuselect, " ") - 1) Then
                            myBrush = New SolidBrush(Color.Red)
                        Else
                            myBrush = New SolidBrush(Color.Black)
                        End If
                    End If
                    ' The label is column 7 up to, but not including, its first space; for
                    ' example, "B12 x" gives "B12".
                    Val2 = VB.Left(SujikaiData(i, 7), InStr(SujikaiData(i, 7), " ") - 1)
                    size = g.MeasureString(Val2, myFont, 1000, sf)
                    Ss = (Val(SujikaiData(i, 1)) + Val(SujikaiData(i, 4))) / 2 - size.Width / 2
                    Ts = -Val(SujikaiData(i, 2)) - 50 - size.Height
                    g.DrawString(Val2, myFont, myBrush, Ss, Ts)
                    myBrush.Dispose()
                ElseIf SujikaiData(i, 1) = SujikaiData(i, 4) Then
                    If Setugobuselect = "" Then
                        myBrush = New SolidBrush(Color.Black)
                    Else
                        If VB.Left(SujikaiData(i, 7), InStr(SujikaiData(i, 7), " ") - 1) = VB.Left(Setugobuselect, InStr(Setugobuselect, " ") - 1) Then
                            myBrush = New SolidBrush(Color.Red)
                        Else
                            myBrush = New SolidBrush(Color.Black)
                        End If
                    End If
                    Val2 = VB.Left(SujikaiData(i, 7), InStr(SujikaiData(i, 7), " ") - 1)
                    size = g.MeasureString(Val2, myFont, 1000, sf)
                    Ss = Val(SujikaiData(i, 1))
                    Ts = (-(Val(SujikaiData(i, 2)) + Val(SujikaiData(i, 5))) / 2)
                    g.TranslateTransform(Ss, Ts)
                    g.RotateTransform(-90)
                    g.DrawString(Val2, myFont, myBrush, -size.Width / 2, -size.Height - 50)
                    myBrush.Dispose()
                    g.RotateTransform(90)
                    g.TranslateTransform(-Ss, -Ts)
                Else
                    ' For a sloped member, the angle is atan of dy/dx in degrees, truncated to one
                    ' decimal. Worked example: dx 1000 and dy -2000 give atan(-2) = -63.43
                    ' degrees, and Fix(-634.3) / 10 = -63.4. That lies between -45 and -90, so it
                    ' becomes 116.6.
                    vlin = (Val(SujikaiData(i, 5)) - Val(SujikaiData(i, 2))) / (Val(SujikaiData(i, 4)) - Val(SujikaiData(i, 1)))
                    vlin = System.Math.Atan(vlin)
                    Muki = Fix(vlin * 1800 / Math.PI) / 10
                    If Muki < -45 And Muki > -90 Then Muki = 180 + Muki
                    If Setugobuselect = "" Then
                        myBrush = New SolidBrush(Color.Black)
                    Else
                        If VB.Left(SujikaiData(i, 7), InStr(SujikaiData(i, 7), " ") - 1) = VB.Left(Setugobuselect, InStr(Setugobuselect, " ") - 1) Then
                            myBrush = New SolidBrush(Color.Red)
                        Else
                            myBrush = New SolidBrush(Color.Black)
                        End If
                    End If
                    Val2 = VB.Left(SujikaiData(i, 7), InStr(SujikaiData(i, 7), " ") - 1)
                    size = g.MeasureString(Val2, myFont, 1000, sf)
                    Ss = (Val(SujikaiData(i, 1)) + Val(SujikaiData(i, 4))) / 2
                    Ts = (-(Val(SujikaiData(i, 2)) + Val(SujikaiData(i, 5))) / 2)

                    g.TranslateTransform(Ss, Ts)
                    ' Rotating by -Muki lines the text up with the member; rotating back by Muki
                    ' and translating back restore g before the next row.
                    g.RotateTransform(-Muki)
                    g.DrawString(Val2, myFont, myBrush, -size.Width / 2, -size.Height - 50)
                    myBrush.Dispose()
                    g.RotateTransform(Muki)
                    g.TranslateTransform(-Ss, -Ts)
                End If
            End If
        Next
        ' This second flip cancels the first, leaving g with the transform it had on entry.
        g.ScaleTransform(1, -1)
        myFont.Dispose()
        sf.Dispose()
    End Sub
    ''' <summary>
    ''' Labels each horizontal member on the current floor with its size, columns 9 and 10 joined by
    ''' "*" (105 and 240 give "105*240"). Placement and angle rules match the bracing labels, but
    ''' every label is black.
    ''' </summary>
    Private Sub 横架材部材寸法表示()
        Dim i As Integer
        Dim X(4) As Integer
        Dim Ss As Single, Ts As Single, Muki As Double
        Dim vlin As Double
        Dim Height As Integer
        Dim myFont As Font
        Height = 220
        If scaleFactor > 0.04 Then
            Height = Fix(8.8 / scaleFactor)
        End If
        myFont = New System.Drawing.Font("ＭＳ Ｐゴシック", Height, FontStyle.Regular)
        Dim myBrush As SolidBrush
        Dim sf As New StringFormat
        myBrush = New SolidBrush(System.Drawing.ColorTranslator.FromOle(RGB(245, 255, 255)))
        Dim size As SizeF
        Dim Val2 As String

        '寸法を表示
        Val2 = ""

        vlin = 0# : Muki = 0#
        If OukaZaiCount = 0 Then myFont.Dispose() : sf.Dispose() : myBrush.Dispose() : Exit Sub
        myBrush.Dispose()
        ' One black brush serves every label in this routine and is disposed after the loop.
        myBrush = New SolidBrush(Color.Black)
        g.ScaleTransform(1, -1)

        For i = 0 To OukaZaiCount - 1

            If OukaZaiData(i, 0) = Kaisu Then
                If OukaZaiData(i, 2) = OukaZaiData(i, 5) Then

                    Val2 = OukaZaiData(i, 9) & "*" & OukaZaiData(i, 10)
                    size = g.MeasureString(Val2, myFont, 3000, sf)
                    Ss = (Val(OukaZaiData(i, 1)) + Val(OukaZaiData(i, 4))) / 2 - size.Width / 2
                    Ts = -Val(OukaZaiData(i, 2)) - 50 - size.Height
                    g.DrawString(Val2, myFont, myBrush, Ss, Ts)
                ElseIf OukaZaiData(i, 1) = OukaZaiData(i, 4) Then
                    Val2 = OukaZaiData(i, 9) & "*" & OukaZaiData(i, 10)
                    size = g.MeasureString(Val2, myFont, 3000, sf)
                    Ss = Val(OukaZaiData(i, 1))
                    Ts = (-(Val(OukaZaiData(i, 2)) + Val(OukaZaiData(i, 5))) / 2)
                    g.TranslateTransform(Ss, Ts)
                    g.RotateTransform(-90)
                    g.DrawString(Val2, myFont, myBrush, -size.Width / 2, -size.Height - 50)
                    g.RotateTransform(90)
                    g.TranslateTransform(-Ss, -Ts)
                Else
                    ' Uses the same one-decimal angle as the bracing labels: values between -45
                    ' and -90 degrees are shifted by 180 before rotating.
                    vlin = (Val(OukaZaiData(i, 5)) - Val(OukaZaiData(i, 2))) / (Val(OukaZaiData(i, 4)) - Val(OukaZaiData(i, 1)))
                    vlin = System.Math.Atan(vlin)
                    Muki = Fix(vlin * 1800 / Math.PI) / 10
                    If Muki < -45 And Muki > -90 Then Muki = 180 + Muki
                    Val2 = OukaZaiData(i, 9) & "*" & OukaZaiData(i, 10)
                    size = g.MeasureString(Val2, myFont, 3000, sf)
                    Ss = (Val(OukaZaiData(i, 1)) + Val(OukaZaiData(i, 4))) / 2
                    Ts = (-(Val(OukaZaiData(i, 2)) + Val(OukaZaiData(i, 5))) / 2)

                    g.TranslateTransform(Ss, Ts)
                    g.RotateTransform(-Muki)
                    g.DrawString(Val2, myFont, myBrush, -size.Width / 2, -size.Height - 50)
                    g.RotateTransform(Muki)
                    g.TranslateTransform(-Ss, -Ts)
                End If
            End If
        Next

        g.ScaleTransform(1, -1)
        myFont.Dispose()
        sf.Dispose()
        myBrush.Dispose()

    End Sub
    ''' <summary>
    ''' Labels each column on the current floor with "column 9*column 10", centred on the column's
    ''' point (columns 1 and 2), with the text's bottom 60 units from the point.
    ''' </summary>
    Private Sub 柱部材寸法表示()
        Dim i As Integer
        Dim X(4) As Integer
        Dim Ss As Single, Ts As Single
        Dim Height As Integer
        Dim myFont As Font
        Height = 220
        If scaleFactor > 0.04 Then
            Height = Fix(8.8 / scaleFactor)
        End If
        myFont = New System.Drawing.Font("ＭＳ Ｐゴシック", Height, FontStyle.Regular)
        Dim myBrush As SolidBrush
        Dim sf As New StringFormat
        myBrush = New SolidBrush(System.Drawing.ColorTranslator.FromOle(RGB(245, 255, 255)))
        Dim size As SizeF
        Dim Val2 As String

        '寸法を表示
        Val2 = ""

        ' With no column rows, resources are released and the routine returns before any flip.
        If HashiraCount = 0 Then myFont.Dispose() : sf.Dispose() : myBrush.Dispose() : Exit Sub
        myBrush.Dispose()
        myBrush = New SolidBrush(Color.Black)
        g.ScaleTransform(1, -1)

        For i = 0 To HashiraCount - 1

            If HashiraData(i, 0) = Kaisu Then

                Val2 = HashiraData(i, 9) & "*" & HashiraData(i, 10)
                size = g.MeasureString(Val2, myFont, 3000, sf)
                Ss = Val(HashiraData(i, 1)) - size.Width / 2
                Ts = -Val(HashiraData(i, 2)) - 60 - size.Height
                g.DrawString(Val2, myFont, myBrush, Ss, Ts)
            End If
        Next

        g.ScaleTransform(1, -1)
        myFont.Dispose()
        sf.Dispose()
        myBrush.Dispose()
    End Sub
    ''' <summary>
    ''' Draws floor-area lines on the current floor, 120 units wide and coloured by the type in
    ''' column 7. The passes run in a fixed order so later ones paint over earlier ones where lines
    ''' overlap: types 2 and 3, then 4, then 1, then rows whose column 9 is 5. g is not flipped
    ''' here, so y is used as stored.
    ''' </summary>
    Private Sub 床面積ライン表示()
        Dim myPen1 As Pen
        Dim i As Integer

        myPen1 = New Pen(System.Drawing.ColorTranslator.FromOle(RGB(0, 0, 255)))
        Dim X(4) As Integer

        If MensekiCount = 0 Then myPen1.Dispose() : Exit Sub

        For i = 0 To MensekiCount - 1

            ' Column 0 goes through Val before the comparison, so the text "1" matches floor 1,
            ' and text that is not a number counts as 0.
            If Val(MensekiData(i, 0)) = Kaisu Then
                If Val(MensekiData(i, 7)) = 2 Then
                    myPen1.Dispose()
                    myPen1 = New Pen(System.Drawing.ColorTranslator.FromOle(RGB(153, 51, 204)))
                ElseIf Val(MensekiData(i, 7)) = 3 Then
                    myPen1.Dispose()
                    myPen1 = New Pen(System.Drawing.ColorTranslator.FromOle(RGB(204, 153, 102)))
                Else
                    ' The first pass draws only types 2 and 3; every other row is left to the
                    ' later passes.
                    Continue For
                End If
                myPen1.Width = 120
                ' Int rounds toward negative infinity, so 12.7 gives 12 and -12.7 gives -13.
                X(1) = Int(Val(MensekiData(i, 1)))
                X(2) = Int(Val(MensekiData(i, 2)))
                X(3) = Int(Val(MensekiData(i, 4)))
                X(4) = Int(Val(MensekiData(i, 5)))
                g.DrawLine(myPen1, X(1), X(2), X(3), X(4))
            End If
        Next i
        ' Type 4 lines are drawn after types 2 and 3, so they lie on top of them.
        For i = 0 To MensekiCount - 1
            If Val(MensekiData(i, 0)) = Kaisu Then
                If Val(MensekiData(i, 7)) = 4 Then
                    myPen1.Dispose()
                    myPen1 = New Pen(System.Drawing.ColorTranslator.FromOle(RGB(0, 128, 0)))
                    myPen1.Width = 120
                    X(1) = Int(Val(MensekiData(i, 1)))
                    X(2) = Int(Val(MensekiData(i, 2)))
                    X(3) = Int(Val(MensekiData(i, 4)))
                    X(4) = Int(Val(MensekiData(i, 5)))
                    g.DrawLine(myPen1, X(1), X(2), X(3), X(4))
                End If
            End If
        Next
        For i = 0 To MensekiCount - 1
            If Val(MensekiData(i, 0)) = Kaisu Then
                If Val(MensekiData(i, 7)) = 1 Then
                    ' Each line gets a new pen, and the previous pen is disposed first, so only
                    ' one pen is alive at a time.
                    myPen1.Dispose()
                    myPen1 = New Pen(System.Drawing.ColorTranslator.FromOle(RGB(0, 0, 255)))
                    myPen1.Width = 120
                    X(1) = Int(Val(MensekiData(i, 1)))
                    X(2) = Int(Val(MensekiData(i, 2)))
                    X(3) = Int(Val(MensekiData(i, 4)))
                    X(4) = Int(Val(MensekiData(i, 5)))
                    g.DrawLine(myPen1, X(1), X(2), X(3), X(4))
                End If
            End If
        Next
        ' The last pass tests column 9, not column 7, for the value 5. Such rows are drawn over
        ' all earlier passes, and a row that also has type 1 to 4 in column 7 is drawn twice.
        For i = 0 To MensekiCount - 1
            If Val(MensekiData(i, 0)) = Kaisu Then
                If Val(MensekiData(i, 9)) = 5 Then
                    myPen1.Dispose()
                    myPen1 = New Pen(System.Drawing.ColorTranslator.FromOle(RGB(255, 0, 255)))
                    myPen1.Width = 120
                    X(1) = Int(Val(MensekiData(i, 1)))
                    X(2) = Int(Val(MensekiData(i, 2)))
                    X(3) = Int(Val(MensekiData(i, 4)))
                    X(4) = Int(Val(MensekiData(i, 5)))
                    g.DrawLine(myPen1, X(1), X(2), X(3), X(4))
                End If
            End If
        Next
        ' Releases the pen made last, or the initial pen if no row was drawn.
        myPen1.Dispose()
    End Sub
    ''' <summary>
    ''' Draws wall-length lines on the current floor, 120 units wide: rows with type 2 in column 7
    ''' come first, then type 1 lines on top of them.
    ''' </summary>
    Private Sub 壁長ライン表示()
        Dim myPen1 As Pen
        Dim i As Integer
        myPen1 = New Pen(System.Drawing.ColorTranslator.FromOle(RGB(0, 0, 255)))
        Dim X(4) As Integer

        ' With no wall-length rows, only the initial pen exists, so it is the only thing released
        ' before returning.
        If KabetyoCount = 0 Then myPen1.Dispose() : Exit Sub
        For i = 0 To KabetyoCount - 1
            If Val(KabetyoData(i, 0)) = Kaisu Then
                If Val(KabetyoData(i, 7)) = 2 Then
                    myPen1.Dispose()
                    myPen1 = New Pen(System.Drawing.ColorTranslator.FromOle(RGB(153, 51, 204)))
                    myPen1.Width = 120
                    X(1) = Int(Val(KabetyoData(i, 1)))
                    X(2) = Int(Val(KabetyoData(i, 2)))
                    X(3) = Int(Val(KabetyoData(i, 4)))
                    X(4) = Int(Val(KabetyoData(i, 5)))
                    g.DrawLine(myPen1, X(1), X(2), X(3), X(4))
                End If
            End If
        Next
        For i = 0 To KabetyoCount - 1
            If Val(KabetyoData(i, 0)) = Kaisu Then
                If Val(KabetyoData(i, 7)) = 1 Then
                    myPen1.Dispose()
                    myPen1 = New Pen(System.Drawing.ColorTranslator.FromOle(RGB(0, 0, 255)))
                    myPen1.Width = 120
                    X(1) = Int(Val(KabetyoData(i, 1)))
                    X(2) = Int(Val(KabetyoData(i, 2)))
                    X(3) = Int(Val(KabetyoData(i, 4)))
                    X(4) = Int(Val(KabetyoData(i, 5)))
                    g.DrawLine(myPen1, X(1), X(2), X(3), X(4))
                End If
            End If
        Next
        ' Releases the pen made last, or the initial pen if no row matched.
        myPen1.Dispose()
    End Sub
End Class
