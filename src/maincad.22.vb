' Draws the rectangular rows of the current storey onto the shared Graphics g, reading rows from
' YukaData or Yuka2Data, where column 0 must equal Kaisu and columns 1/2 and 4/5 hold opposite
' corners. 床表示 fills and outlines each rectangle, 床部材ＩＤ表示 writes a centred label in each one, and
' 床表示2 draws crossed diagonals plus labels for both tables at once. WorkSentakuSyile picks the
' table for the first two methods: only 0 and 13 draw anything. Column 17 equal to "True" switches
' the label to column 18, and column 19 equal to 5 selects magenta highlighting. Text is drawn
' under a temporary ScaleTransform(1, -1), and every path flips it back, so g keeps the transform
' it came in with.
Imports System

Imports RalviTec.Module1
Partial Public Class maincad
    Inherits System.Windows.Forms.Form

#Region "宣言"
#End Region

    ''' <summary>
    ''' Writes one label per row of the current storey at the midpoint of its rectangle. Black is
    ''' the default colour, red marks the row matching Setugobuselect and magenta marks column 19 =
    ''' 5. Every exit path disposes the font, format and brush and undoes the Y flip.
    ''' </summary>
    Private Sub 床部材ＩＤ表示()
        Dim buf(0 To 4) As Integer
        Dim fnt As Font
        Dim s1 As String = ""
        Dim s2_2 As String = ""
        ' 220 applies when scaleFactor is 0.04 or less. Above that, 8.8 / scaleFactor is
        ' truncated, so 0.04 gives 220 and 0.05 gives 176, and the size changes without a jump at
        ' the threshold.
        Dim fntsize As Integer = 220
        Dim i As Integer
        Dim soridstr As SolidBrush
        Dim fx As Single
        Dim fy As Single
        Dim sf As StringFormat
        Dim siz As SizeF
        If scaleFactor > 0.04 Then
            fntsize = Fix(8.8 / scaleFactor)
        End If
        fnt = New Font("ＭＳ Ｐゴシック", fntsize, Drawing.FontStyle.Regular)
        sf = New StringFormat()

        ' This brush is only a placeholder so the first Dispose inside the loop has an object to
        ' release. It is also what the final Dispose frees when no row matches Kaisu.
        soridstr = New SolidBrush(ColorTranslator.FromOle(RGB(245, 255, 255)))
        ' Text would appear mirrored under the drawing's Y direction, so Y is flipped here for the
        ' labels. Every later exit must apply the same flip again to restore g.
        g.ScaleTransform(1, -1)

        If WorkSentakuSyile = 0 Then
            ' An empty table exits early, but it must still undo the flip, because g is shared
            ' with the other drawing routines.
            If YukaCount = 0 Then
                g.ScaleTransform(1, -1)
                soridstr.Dispose()
                sf.Dispose()
                fnt.Dispose()
                Exit Sub
            End If
            For i = 0 To YukaCount - 1 Step 1
                If YukaData(i, 0) = Kaisu Then
                    ' The brush from the previous row is released before a new one is chosen, so
                    ' exactly one brush is alive at a time.
                    soridstr.Dispose()
                    s2_2 = YukaData(i, 17)
                    If s2_2 = "True" Then
                        ' Column 19 = 5 takes priority: magenta is used whatever Setugobuselect
                        ' holds.
                        If Val(YukaData(i, 19)) = 5 Then
                            soridstr = New SolidBrush(ColorTranslator.FromOle(RGB(255, 0, 255)))
                        Else
                            If Setugobuselect = "" Then
                                soridstr = New SolidBrush(Color.Black)
                            Else
                                ' Only the text before the first space is compared. For example,
                                ' column 7 "A12 xyz" and Setugobuselect "A12 abc" both give "A12",
                                ' so this row turns red.
                                If Strings.Left(YukaData(i, 7), InStr(YukaData(i, 7), " ") - 1) = Strings.Left(Setugobuselect, InStr(Setugobuselect, " ") - 1) Then
                                    soridstr = New SolidBrush(Color.Red)
                                Else
                                    soridstr = New SolidBrush(Color.Black)
                                End If
                            End If
                        End If
                        ' With column 17 "True", the label is column 18 taken verbatim. Otherwise
                        ' it is the first space-delimited token of column 7.
                        s1 = YukaData(i, 18)
                    Else
                        If Val(YukaData(i, 19)) = 5 Then
                            soridstr = New SolidBrush(ColorTranslator.FromOle(RGB(255, 0, 255)))
                        Else
                            If Setugobuselect = "" Then
                                soridstr = New SolidBrush(Color.Black)
                            Else
                                If Strings.Left(YukaData(i, 7), InStr(YukaData(i, 7), " ") - 1) = Strings.Left(Setugobuselect, InStr(Setugobuselect, " ") - 1) Then
                                    soridstr = New SolidBrush(Color.Red)
                                Else
                                    soridstr = New SolidBrush(Color.Black)
                                End If
                            End If
                        End If
                        s1 = Strings.Left(YukaData(i, 7), InStr(YukaData(i, 7), " ") - 1)
                    End If
                    ' The centre is the truncated average of the two corners. Corners (100,200)
                    ' and (301,400) give Int(200.5)=200 and 300.
                    buf(1) = Int(((Val(YukaData(i, 1))) + (Val(YukaData(i, 4)))) / 2)
                    buf(2) = Int((Val(YukaData(i, 2)) + Val(YukaData(i, 5))) / 2)
                    ' Layout width is capped at 1000 units. The measured size is used only to
                    ' centre the text, not to clip it.
                    siz = g.MeasureString(s1, fnt, 1000, sf)

                    fx = buf(1) - Math.Round(siz.Width / 2, 0)
                    ' Y is negated because of the flip at the start. Half the measured width and
                    ' height is then subtracted so the text's centre, not its top-left corner,
                    ' sits on the midpoint.
                    fy = -buf(2) - Math.Round(siz.Height / 2, 0)

                    g.DrawString(s1, fnt, soridstr, fx, fy)
                End If
            Next
        ElseIf WorkSentakuSyile = 13 Then
            ' This branch repeats the same colour and label rules for Yuka2Data. Any change to one
            ' branch has to be copied to the other to keep both tables consistent.
            If Yuka2Count = 0 Then
                g.ScaleTransform(1, -1)
                soridstr.Dispose()
                sf.Dispose()
                fnt.Dispose()
                Exit Sub
            End If
            For i = 0 To Yuka2Count - 1 Step 1
                If Yuka2Data(i, 0) = Kaisu Then
                    soridstr.Dispose()
                    s2_2 = Yuka2Data(i, 17)
                    If s2_2 = "True" Then
                        If Val(Yuka2Data(i, 19)) = 5 Then
                            soridstr = New SolidBrush(ColorTranslator.FromOle(RGB(255, 0, 255)))
                        Else
                            If Setugobuselect = "" Then
                                soridstr = New SolidBrush(Color.Black)
                            Else
                                If Strings.Left(Yuka2Data(i, 7), InStr(Yuka2Data(i, 7), " ") - 1) = Strings.Left(Setugobuselect, InStr(Setugobuselect, " ") - 1) Then
                                    soridstr = New SolidBrush(Color.Red)
                                Else
                                    soridstr = New SolidBrush(Color.Black)
                                End If
                            End If
                        End If
                        s1 = Yuka2Data(i, 18)
                    Else
                        If Val(Yuka2Data(i, 19)) = 5 Then
                            soridstr = New SolidBrush(ColorTranslator.FromOle(RGB(255, 0, 255)))
                        Else
                            If Setugobuselect = "" Then
                                soridstr = New SolidBrush(Color.Black)
                            Else
                                If Strings.Left(Yuka2Data(i, 7), InStr(Yuka2Data(i, 7), " ") - 1) = Strings.Left(Setugobuselect, InStr(Setugobuselect, " ") - 1) Then
                                    soridstr = New SolidBrush(Color.Red)
                                Else
                                    soridstr = New SolidBrush(Color.Black)
                                End If
                            End If
                        End If
                        s1 = Strings.Left(Yuka2Data(i, 7), InStr(Yuka2Data(i, 7), " ") - 1)
                    End If
                    buf(1) = Int(((Val(Yuka2Data(i, 1))) + (Val(Yuka2Data(i, 4)))) / 2)
                    buf(2) = Int((Val(Yuka2Data(i, 2)) + Val(Yuka2Data(i, 5))) / 2)
                    siz = g.MeasureString(s1, fnt, 1000, sf)

                    fx = buf(1) - Math.Round(siz.Width / 2, 0)
                    fy = -buf(2) - Math.Round(siz.Height / 2, 0)

                    g.DrawString(s1, fnt, soridstr, fx, fy)
                End If
            Next
        End If
        ' This restores the original orientation of g before the resources are released.
        g.ScaleTransform(1, -1)
        soridstr.Dispose()
        sf.Dispose()
        fnt.Dispose()
    End Sub

    ''' <summary>
    ''' Fills and outlines each rectangle of the current storey, drawing all rows first and then
    ''' redrawing the column 19 = 5 rows in magenta. The table is chosen by WorkSentakuSyile as in
    ''' 床部材ＩＤ表示.
    ''' </summary>
    Private Sub 床表示()
        Dim buf(0 To 4) As Integer
        Dim i As Integer
        Dim soridstr As SolidBrush
        Dim pn As Pen
        Dim r As Rectangle
        Dim s As String = ""
        Dim s2 As String = ""

        pn = New Pen(ColorTranslator.FromOle(RGB(51, 0, 204)))
        soridstr = New SolidBrush(ColorTranslator.FromOle(RGB(245, 255, 255)))

        If WorkSentakuSyile = 0 Then
            If YukaCount = 0 Then
                pn.Dispose()
                soridstr.Dispose()
                Exit Sub
            End If
            For i = 0 To YukaCount - 1 Step 1
                If YukaData(i, 0) = Kaisu Then
                    ' Columns 1/2 give the origin and the absolute coordinate differences give the
                    ' size. For example, corners (100,200) and (400,600) yield X 100, Y 200, W
                    ' 300, H 400.
                    r.X = Int(Val(YukaData(i, 1)))
                    r.Y = Int(Val(YukaData(i, 2)))
                    r.Width = Int(Math.Abs(Val(YukaData(i, 1)) - Val(YukaData(i, 4))))
                    r.Height = Int(Math.Abs(Val(YukaData(i, 2)) - Val(YukaData(i, 5))))
                    s = YukaData(i, 17)
                    soridstr.Dispose()
                    pn.Dispose()
                    ' Column 17 "True" gives a light violet fill, and any other value gives the
                    ' pale default.
                    If s = "True" Then
                        soridstr = New SolidBrush(ColorTranslator.FromOle(RGB(192, 192, 255)))
                    Else
                        soridstr = New SolidBrush(ColorTranslator.FromOle(RGB(245, 255, 255)))
                    End If
                    pn = New Pen(ColorTranslator.FromOle(RGB(0, 0, 255)))
                    g.FillRectangle(soridstr, r)
                    ' The width is in the same world units as the coordinates, so its on-screen
                    ' thickness follows the current scale.
                    pn.Width = 10
                    g.DrawRectangle(pn, r)
                End If
            Next
            ' This second pass runs after every ordinary rectangle is drawn, so highlighted
            ' rectangles end up on top of any overlapping neighbours.
            For i = 0 To YukaCount - 1 Step 1
                If YukaData(i, 0) = Kaisu Then
                    r.X = Int(Val(YukaData(i, 1)))
                    r.Y = Int(Val(YukaData(i, 2)))
                    r.Width = Int(Math.Abs(Val(YukaData(i, 1)) - Val(YukaData(i, 4))))
                    r.Height = Int(Math.Abs(Val(YukaData(i, 2)) - Val(YukaData(i, 5))))

                    If Val(YukaData(i, 19)) = 5 Then
                        pn.Dispose()
                        soridstr.Dispose()
                        pn = New Pen(ColorTranslator.FromOle(RGB(255, 0, 255)))
                        soridstr = New SolidBrush(ColorTranslator.FromOle(RGB(255, 204, 255)))
                        g.FillRectangle(soridstr, r)
                        pn.Width = 10
                        g.DrawRectangle(pn, r)
                    End If
                End If

            Next
        ElseIf WorkSentakuSyile = 13 Then
            If Yuka2Count = 0 Then
                pn.Dispose()
                soridstr.Dispose()
                Exit Sub
            End If
            For i = 0 To Yuka2Count - 1 Step 1
                If Yuka2Data(i, 0) = Kaisu Then
                    r.X = Int(Val(Yuka2Data(i, 1)))
                    r.Y = Int(Val(Yuka2Data(i, 2)))
                    r.Width = Int(Math.Abs(Val(Yuka2Data(i, 1)) - Val(Yuka2Data(i, 4))))
                    r.Height = Int(Math.Abs(Val(Yuka2Data(i, 2)) - Val(Yuka2Data(i, 5))))

                    soridstr.Dispose()
                    pn.Dispose()
                    ' Rows of the second table always get the same pale yellow fill. Column 17 is
                    ' not consulted here.
                    soridstr = New SolidBrush(ColorTranslator.FromOle(RGB(255, 255, 212)))
                    pn = New Pen(ColorTranslator.FromOle(RGB(0, 0, 255)))
                    g.FillRectangle(soridstr, r)
                    pn.Width = 10
                    g.DrawRectangle(pn, r)
                End If
            Next
            For i = 0 To Yuka2Count - 1 Step 1
                If Yuka2Data(i, 0) = Kaisu Then
                    r.X = Int(Val(Yuka2Data(i, 1)))
                    r.Y = Int(Val(Yuka2Data(i, 2)))
                    r.Width = Int(Math.Abs(Val(Yuka2Data(i, 1)) - Val(Yuka2Data(i, 4))))
                    r.Height = Int(Math.Abs(Val(Yuka2Data(i, 2)) - Val(Yuka2Data(i, 5))))

                    If Val(Yuka2Data(i, 19)) = 5 Then
                        pn.Dispose()
                        soridstr.Dispose()
                        pn = New Pen(ColorTranslator.FromOle(RGB(255, 0, 255)))
                        soridstr = New SolidBrush(ColorTranslator.FromOle(RGB(255, 204, 255)))
                        g.FillRectangle(soridstr, r)
                        pn.Width = 10
                        g.DrawRectangle(pn, r)
                    End If
                End If
            Next

        End If
        pn.Dispose()
        soridstr.Dispose()
    End Sub

    ''' <summary>
    ''' Draws crossed diagonals and labels for both tables regardless of WorkSentakuSyile. Yuka2Data
    ''' comes first with wide orange lines, then YukaData with narrower grey lines over it. A label
    ''' is drawn only when column 17 is "True".
    ''' </summary>
    Private Sub 床表示2()
        Dim i As Integer
        Dim soridstr As SolidBrush
        Dim pn As Pen
        Dim r() As Integer = New Integer(4) {}
        Dim s As String = ""
        Dim s2 As String = ""
        Dim fntsize As Integer = 220
        Dim fnt As Font
        Dim fx As Single
        Dim fy As Single
        Dim sf As StringFormat
        Dim siz As SizeF
        pn = New Pen(ColorTranslator.FromOle(RGB(100, 100, 100)))
        soridstr = New SolidBrush(ColorTranslator.FromOle(RGB(245, 255, 255)))

        If scaleFactor > 0.04 Then
            fntsize = Fix(8.8 / scaleFactor)
        End If
        fnt = New Font("ＭＳ Ｐゴシック", fntsize, Drawing.FontStyle.Regular)
        sf = New StringFormat()

        ' An empty Yuka2Data only skips its own pass. It does not exit, because YukaData still has
        ' to be drawn.
        If Yuka2Count <> 0 Then
            For i = 0 To Yuka2Count - 1 Step 1
                If Yuka2Data(i, 0) = Kaisu Then
                    pn.Dispose()
                    pn = New Pen(ColorTranslator.FromOle(RGB(255, 170, 0)))
                    pn.Width = 80
                    r(1) = Int(Val(Yuka2Data(i, 1)))
                    r(2) = Int(Val(Yuka2Data(i, 2)))
                    r(3) = Int(Val(Yuka2Data(i, 4)))
                    r(4) = Int(Val(Yuka2Data(i, 5)))
                    ' The two diagonals join opposite corners, (1,2)-(4,5) and (1,5)-(4,2),
                    ' forming an X over the rectangle.
                    g.DrawLine(pn, r(1), r(2), r(3), r(4))
                    g.DrawLine(pn, r(1), r(4), r(3), r(2))
                    s2 = Yuka2Data(i, 17)
                    If s2 = "True" Then

                        s = Yuka2Data(i, 18)

                        soridstr.Dispose()
                        soridstr = New SolidBrush(ColorTranslator.FromOle(RGB(0, 0, 0)))

                        ' The flip is applied and undone for each label individually, so the
                        ' following DrawLine calls still use the unflipped orientation.
                        g.ScaleTransform(1, -1)

                        ' The corner values in r are overwritten with the centre, which is safe
                        ' only because both diagonals for this row have already been drawn.
                        r(1) = Int((Val(Yuka2Data(i, 1)) + Val(Yuka2Data(i, 4))) / 2)
                        r(2) = Int((Val(Yuka2Data(i, 2)) + Val(Yuka2Data(i, 5))) / 2)
                        siz = g.MeasureString(s, fnt, 1000, sf)

                        fx = r(1) - Math.Round(siz.Width / 2, 0)
                        fy = -r(2) - Math.Round(siz.Height / 2, 0)

                        g.DrawString(s, fnt, soridstr, fx, fy)
                        g.ScaleTransform(1, -1)
                    End If
                End If
            Next
        End If

        ' Returning here after the Yuka2Data pass still has to release all four resources created
        ' above.
        If YukaCount = 0 Then
            pn.Dispose()
            soridstr.Dispose()
            sf.Dispose()
            fnt.Dispose()
            Exit Sub
        End If
        For i = 0 To YukaCount - 1 Step 1
            If YukaData(i, 0) = Kaisu Then
                pn.Dispose()
                pn = New Pen(ColorTranslator.FromOle(RGB(100, 100, 100)))
                pn.Width = 40
                r(1) = Int(Val(YukaData(i, 1)))
                r(2) = Int(Val(YukaData(i, 2)))
                r(3) = Int(Val(YukaData(i, 4)))
                r(4) = Int(Val(YukaData(i, 5)))
                g.DrawLine(pn, r(1), r(2), r(3), r(4))
                g.DrawLine(pn, r(1), r(4), r(3), r(2))
                s2 = YukaData(i, 17)
                ' The label text comes from column 18 as is. Rows without the flag show only their
                ' diagonals.
                If s2 = "True" Then

                    s = YukaData(i, 18)

                    soridstr.Dispose()
                    soridstr = New SolidBrush(ColorTranslator.FromOle(RGB(0, 0, 0)))

                    g.ScaleTransform(1, -1)

                    r(1) = Int((Val(YukaData(i, 1)) + Val(YukaData(i, 4))) / 2)
                    r(2) = Int((Val(YukaData(i, 2)) + Val(YukaData(i, 5))) / 2)
                    siz = g.MeasureString(s, fnt, 1000, sf)

                    fx = r(1) - Math.Round(siz.Width / 2, 0)
                    fy = -r(2) - Math.Round(siz.Height / 2, 0)

                    g.DrawString(s, fnt, soridstr, fx, fy)
                    g.ScaleTransform(1, -1)
                End If

            End If
        Next

        pn.Dispose()
        soridstr.Dispose()
        sf.Dispose()
        fnt.Dispose()
    End Sub
End Class
