' Draws the ID labels of three wall lists onto the shared Graphics g, one method per list, with
' the same steps in each. Only rows whose column 0 equals Kaisu are drawn. The text is the part of
' column 7 before its first space, placed at the midpoint of the segment given by columns 1,2 and
' 4,5. A label turns red when that prefix equals the prefix of Setugobuselect and is black
' otherwise. Each method flips g's y axis once on entry and once on exit, so g is left as it was
' found.
Partial Public Class maincad
    Inherits System.Windows.Forms.Form

#Region "描画メソッド"
    ''' <summary>
    ''' Labels the first wall list; the second and third list methods differ from this one only in
    ''' the offset that puts the text beside the line.
    ''' </summary>
    Private Sub 壁１部材ＩＤ表示()
        Dim th As Double
        Dim p(4) As Integer
        Dim myFont As Font
        ' Font size is in drawing units and shrinks as scaleFactor grows: at 0.1 it is
        ' Fix(8.8/0.1) = 88, while at 0.04 or below it stays at 220.
        Dim FontHi As Integer = 220
        If scaleFactor > 0.04 Then    '0.04時判定IDを表示
            FontHi = Fix(8.8 / scaleFactor)
        End If
        myFont = New Font("ＭＳ Ｐゴシック", FontHi, FontStyle.Regular)
        Dim drawBrush As System.Drawing.SolidBrush
        Dim px, py As Single
        Dim sf As New System.Drawing.StringFormat()
        ' This first brush only exists so that the Dispose at the top of each matching row has a
        ' brush to release; every label is drawn with a brush made afterwards.
        drawBrush = New System.Drawing.SolidBrush(System.Drawing.ColorTranslator.FromOle(RGB(245, 255, 255)))
        Dim sz As SizeF
        Dim sText As String = ""
        th = 0
        Dim th2 As Double = 0
        Dim ii As Integer
        ' Returns before the y flip, so the two ScaleTransform calls always come in pairs and g is
        ' never left mirrored.
        If Kabe1Count = 0 Then
            drawBrush.Dispose()
            myFont.Dispose()
            sf.Dispose()
            Exit Sub
        End If
        ' Flipping y here keeps the text upright, which is why every y coordinate below is negated
        ' before use.
        g.ScaleTransform(1, -1)
        For ii = 0 To Kabe1Count - 1
            If Kabe1Data(ii, 0) = Kaisu Then
                ' Each matching row releases the previous row's brush before one of the branches
                ' below builds a new one, so only one brush is alive at a time.
                drawBrush.Dispose()
                ' Equal y at both ends means a horizontal segment, and the label is drawn without
                ' rotation.
                If Kabe1Data(ii, 2) = Kabe1Data(ii, 5) Then
                    ' An empty selection draws everything black and skips the prefix test.
                    If Setugobuselect = "" Then
                        drawBrush = New System.Drawing.SolidBrush(Color.Black)
                    ElseIf Strings.Left(Kabe1Data(ii, 7), InStr(Kabe1Data(ii, 7), " ") - 1) = Strings.Left(Setugobuselect, InStr(Setugobuselect, " ") - 1) Then
                        drawBrush = New System.Drawing.SolidBrush(Color.Red)
                    Else
                        drawBrush = New System.Drawing.SolidBrush(Color.Black)
                    End If
                    sText = Strings.Left(Kabe1Data(ii, 7), InStr(Kabe1Data(ii, 7), " ") - 1)
                    ' Measuring first lets the label be centred on the segment's midpoint; 1000 is
                    ' the layout width passed to MeasureString.
                    sz = g.MeasureString(sText, myFont, 1000, sf)
                    px = (Val(Kabe1Data(ii, 1)) + Val(Kabe1Data(ii, 4))) / 2 - sz.Width / 2
                    ' The text box ends 50 units before the line in the flipped y direction, so
                    ' for this list labels sit on that side of the wall.
                    py = -Val(Kabe1Data(ii, 2)) - 50 - sz.Height
                    g.DrawString(sText, myFont, drawBrush, px, py)
                ElseIf Kabe1Data(ii, 1) = Kabe1Data(ii, 4) Then
                    If Setugobuselect = "" Then
                        drawBrush = New System.Drawing.SolidBrush(Color.Black)
                    ElseIf Strings.Left(Kabe1Data(ii, 7), InStr(Kabe1Data(ii, 7), " ") - 1) = Strings.Left(Setugobuselect, InStr(Setugobuselect, " ") - 1) Then
                        drawBrush = New System.Drawing.SolidBrush(Color.Red)
                    Else
                        drawBrush = New System.Drawing.SolidBrush(Color.Black)
                    End If
                    sText = Strings.Left(Kabe1Data(ii, 7), InStr(Kabe1Data(ii, 7), " ") - 1)
                    sz = g.MeasureString(sText, myFont, 1000, sf)
                    px = Val(Kabe1Data(ii, 1))
                    py = -(Val(Kabe1Data(ii, 2)) + Val(Kabe1Data(ii, 5))) / 2
                    ' Moving the origin to the midpoint and then rotating turns the label about
                    ' that point. The two undo calls below run in reverse order so g returns to
                    ' the unrotated flipped state.
                    g.TranslateTransform(px, py)
                    g.RotateTransform(-90)
                    ' Drawn around the new origin: centred across the width and raised by its
                    ' height plus 50, matching the horizontal case.
                    g.DrawString(sText, myFont, drawBrush, -sz.Width / 2, -sz.Height - 50)
                    g.RotateTransform(90)
                    g.TranslateTransform(-px, -py)
                Else
                    ' The slope is rise over run between the two ends, so Atan gives an angle
                    ' strictly between -90 and 90 degrees.
                    th = (Val(Kabe1Data(ii, 5)) - Val(Kabe1Data(ii, 2))) / (Val(Kabe1Data(ii, 4)) - Val(Kabe1Data(ii, 1)))
                    th = Math.Atan(th)
                    ' The angle is converted to degrees and truncated toward zero to one decimal
                    ' place. For ends (0,0) and (1000,1000), Atan(1)*1800/π = 450, which gives
                    ' 45.0.
                    th2 = (Fix(th * 1800 / Math.PI)) / 10
                    ' Steeper downward slopes are turned half a circle. For a slope of -2, Atan
                    ' gives -63.43 degrees, which truncates to -63.4 and becomes 116.6. Angles
                    ' from -45 up to 90 are left unchanged.
                    If th2 < -45 And th2 > -90 Then
                        th2 = 180 + th2
                    End If

                    If Setugobuselect = "" Then
                        drawBrush = New System.Drawing.SolidBrush(Color.Black)
                    ElseIf Strings.Left(Kabe1Data(ii, 7), InStr(Kabe1Data(ii, 7), " ") - 1) = Strings.Left(Setugobuselect, InStr(Setugobuselect, " ") - 1) Then
                        drawBrush = New System.Drawing.SolidBrush(Color.Red)
                    Else
                        drawBrush = New System.Drawing.SolidBrush(Color.Black)
                    End If
                    sText = Strings.Left(Kabe1Data(ii, 7), InStr(Kabe1Data(ii, 7), " ") - 1)
                    sz = g.MeasureString(sText, myFont, 1000, sf)
                    ' The pivot is the true midpoint here, because the text is centred on it after
                    ' rotating instead of before.
                    px = (Val(Kabe1Data(ii, 1)) + Val(Kabe1Data(ii, 4))) / 2
                    py = -(Val(Kabe1Data(ii, 2)) + Val(Kabe1Data(ii, 5))) / 2
                    g.TranslateTransform(px, py)
                    ' The rotation is negated because the y axis is flipped, so the text follows
                    ' the line's visible direction.
                    g.RotateTransform(-th2)
                    g.DrawString(sText, myFont, drawBrush, -sz.Width / 2, -sz.Height - 50)
                    g.RotateTransform(th2)
                    g.TranslateTransform(-px, -py)
                End If
            End If
        Next
        ' The second flip undoes the one before the loop.
        g.ScaleTransform(1, -1)
        drawBrush.Dispose()
        myFont.Dispose()
        sf.Dispose()
    End Sub

    ''' <summary>
    ''' Same as the first list, but labels go 80 units onto the other side of the line.
    ''' </summary>
    Private Sub 壁２部材ＩＤ表示()
        Dim th As Double
        Dim p(4) As Integer
        Dim myFont As Font
        Dim FontHi As Integer = 220
        If scaleFactor > 0.04 Then    '0.04時判定IDを表示
            FontHi = Fix(8.8 / scaleFactor)
        End If
        myFont = New Font("ＭＳ Ｐゴシック", FontHi, FontStyle.Regular)
        Dim drawBrush As System.Drawing.SolidBrush
        Dim px, py As Single
        Dim sf As New System.Drawing.StringFormat()
        drawBrush = New System.Drawing.SolidBrush(System.Drawing.ColorTranslator.FromOle(RGB(245, 255, 255)))
        Dim sz As SizeF
        Dim sText As String = ""
        th = 0
        Dim th2 As Double = 0
        Dim ii As Integer
        ' An empty second list exits before flipping g, which keeps the transform pair balanced.
        If Kabe2Count = 0 Then
            drawBrush.Dispose()
            myFont.Dispose()
            sf.Dispose()
            Exit Sub
        End If
        g.ScaleTransform(1, -1)
        For ii = 0 To Kabe2Count - 1
            If Kabe2Data(ii, 0) = Kaisu Then
                drawBrush.Dispose()
                If Kabe2Data(ii, 2) = Kabe2Data(ii, 5) Then
                    If Setugobuselect = "" Then
                        drawBrush = New System.Drawing.SolidBrush(Color.Black)
                    ElseIf Strings.Left(Kabe2Data(ii, 7), InStr(Kabe2Data(ii, 7), " ") - 1) = Strings.Left(Setugobuselect, InStr(Setugobuselect, " ") - 1) Then
                        drawBrush = New System.Drawing.SolidBrush(Color.Red)
                    Else
                        drawBrush = New System.Drawing.SolidBrush(Color.Black)
                    End If
                    sText = Strings.Left(Kabe2Data(ii, 7), InStr(Kabe2Data(ii, 7), " ") - 1)
                    sz = g.MeasureString(sText, myFont, 1000, sf)
                    px = (Val(Kabe2Data(ii, 1)) + Val(Kabe2Data(ii, 4))) / 2 - sz.Width / 2
                    ' Adding 80 to the negated y puts the top of the text 80 units past the line,
                    ' on the opposite side from the first list's labels.
                    py = -Val(Kabe2Data(ii, 2)) + 80
                    g.DrawString(sText, myFont, drawBrush, px, py)
                ElseIf Kabe2Data(ii, 1) = Kabe2Data(ii, 4) Then
                    If Setugobuselect = "" Then
                        drawBrush = New System.Drawing.SolidBrush(Color.Black)
                    ElseIf Strings.Left(Kabe2Data(ii, 7), InStr(Kabe2Data(ii, 7), " ") - 1) = Strings.Left(Setugobuselect, InStr(Setugobuselect, " ") - 1) Then
                        drawBrush = New System.Drawing.SolidBrush(Color.Red)
                    Else
                        drawBrush = New System.Drawing.SolidBrush(Color.Black)
                    End If
                    sText = Strings.Left(Kabe2Data(ii, 7), InStr(Kabe2Data(ii, 7), " ") - 1)
                    sz = g.MeasureString(sText, myFont, 1000, sf)
                    px = Val(Kabe2Data(ii, 1))
                    py = -(Val(Kabe2Data(ii, 2)) + Val(Kabe2Data(ii, 5))) / 2
                    g.TranslateTransform(px, py)
                    g.RotateTransform(-90)
                    ' The fixed 80 offset in rotated space keeps vertical labels on the same side
                    ' as the horizontal ones for this list.
                    g.DrawString(sText, myFont, drawBrush, -sz.Width / 2, 80)
                    g.RotateTransform(90)
                    g.TranslateTransform(-px, -py)
                Else
                    th = (Val(Kabe2Data(ii, 5)) - Val(Kabe2Data(ii, 2))) / (Val(Kabe2Data(ii, 4)) - Val(Kabe2Data(ii, 1)))
                    th = Math.Atan(th)
                    th2 = (Fix(th * 1800 / Math.PI)) / 10
                    ' The same adjustment as for the first list turns steep downward angles by 180
                    ' degrees.
                    If th2 < -45 And th2 > -90 Then
                        th2 = 180 + th2
                    End If

                    If Setugobuselect = "" Then
                        drawBrush = New System.Drawing.SolidBrush(Color.Black)
                    ElseIf Strings.Left(Kabe2Data(ii, 7), InStr(Kabe2Data(ii, 7), " ") - 1) = Strings.Left(Setugobuselect, InStr(Setugobuselect, " ") - 1) Then
                        drawBrush = New System.Drawing.SolidBrush(Color.Red)
                    Else
                        drawBrush = New System.Drawing.SolidBrush(Color.Black)
                    End If
                    sText = Strings.Left(Kabe2Data(ii, 7), InStr(Kabe2Data(ii, 7), " ") - 1)
                    sz = g.MeasureString(sText, myFont, 1000, sf)
                    px = (Val(Kabe2Data(ii, 1)) + Val(Kabe2Data(ii, 4))) / 2
                    py = -(Val(Kabe2Data(ii, 2)) + Val(Kabe2Data(ii, 5))) / 2
                    g.TranslateTransform(px, py)
                    g.RotateTransform(-th2)
                    ' Diagonal labels use the 80 offset as well, and the two undo calls below
                    ' reverse the rotate and then the translate.
                    g.DrawString(sText, myFont, drawBrush, -sz.Width / 2, 80)
                    g.RotateTransform(th2)
                    g.TranslateTransform(-px, -py)
                End If
            End If
        Next
        ' Restores g's orientation before the font and string format are released.
        g.ScaleTransform(1, -1)
        drawBrush.Dispose()
        myFont.Dispose()
        sf.Dispose()
    End Sub

    ''' <summary>
    ''' Labels the third list with the same 80 unit offset as the second, so the two lists look the
    ''' same.
    ''' </summary>
    Private Sub 壁３部材ＩＤ表示()
        Dim th As Double
        Dim p(4) As Integer
        Dim myFont As Font
        Dim FontHi As Integer = 220
        If scaleFactor > 0.04 Then    '0.04時判定IDを表示
            FontHi = Fix(8.8 / scaleFactor)
        End If
        myFont = New Font("ＭＳ Ｐゴシック", FontHi, FontStyle.Regular)
        Dim drawBrush As System.Drawing.SolidBrush
        Dim px, py As Single
        Dim sf As New System.Drawing.StringFormat()
        drawBrush = New System.Drawing.SolidBrush(System.Drawing.ColorTranslator.FromOle(RGB(245, 255, 255)))
        Dim sz As SizeF
        Dim sText As String = ""
        th = 0
        Dim th2 As Double = 0
        Dim ii As Integer
        ' Stops with nothing drawn when the third list is empty.
        If Kabe3Count = 0 Then
            drawBrush.Dispose()
            myFont.Dispose()
            sf.Dispose()
            Exit Sub
        End If
        g.ScaleTransform(1, -1)
        For ii = 0 To Kabe3Count - 1
            If Kabe3Data(ii, 0) = Kaisu Then
                drawBrush.Dispose()
                If Kabe3Data(ii, 2) = Kabe3Data(ii, 5) Then
                    If Setugobuselect = "" Then
                        drawBrush = New System.Drawing.SolidBrush(Color.Black)
                    ElseIf Strings.Left(Kabe3Data(ii, 7), InStr(Kabe3Data(ii, 7), " ") - 1) = Strings.Left(Setugobuselect, InStr(Setugobuselect, " ") - 1) Then
                        drawBrush = New System.Drawing.SolidBrush(Color.Red)
                    Else
                        drawBrush = New System.Drawing.SolidBrush(Color.Black)
                    End If
                    sText = Strings.Left(Kabe3Data(ii, 7), InStr(Kabe3Data(ii, 7), " ") - 1)
                    sz = g.MeasureString(sText, myFont, 1000, sf)
                    px = (Val(Kabe3Data(ii, 1)) + Val(Kabe3Data(ii, 4))) / 2 - sz.Width / 2
                    ' Horizontal third list labels sit 80 units past the line, as in the second
                    ' list.
                    py = -Val(Kabe3Data(ii, 2)) + 80
                    g.DrawString(sText, myFont, drawBrush, px, py)
                ElseIf Kabe3Data(ii, 1) = Kabe3Data(ii, 4) Then
                    If Setugobuselect = "" Then
                        drawBrush = New System.Drawing.SolidBrush(Color.Black)
                    ElseIf Strings.Left(Kabe3Data(ii, 7), InStr(Kabe3Data(ii, 7), " ") - 1) = Strings.Left(Setugobuselect, InStr(Setugobuselect, " ") - 1) Then
                        drawBrush = New System.Drawing.SolidBrush(Color.Red)
                    Else
                        drawBrush = New System.Drawing.SolidBrush(Color.Black)
                    End If
                    sText = Strings.Left(Kabe3Data(ii, 7), InStr(Kabe3Data(ii, 7), " ") - 1)
                    sz = g.MeasureString(sText, myFont, 1000, sf)
                    px = Val(Kabe3Data(ii, 1))
                    py = -(Val(Kabe3Data(ii, 2)) + Val(Kabe3Data(ii, 5))) / 2
                    g.TranslateTransform(px, py)
                    g.RotateTransform(-90)
                    g.DrawString(sText, myFont, drawBrush, -sz.Width / 2, 80)
                    g.RotateTransform(90)
                    g.TranslateTransform(-px, -py)
                Else
                    ' No run of zero reaches this division, since vertical rows take the branch
                    ' above.
                    th = (Val(Kabe3Data(ii, 5)) - Val(Kabe3Data(ii, 2))) / (Val(Kabe3Data(ii, 4)) - Val(Kabe3Data(ii, 1)))
                    th = Math.Atan(th)
                    th2 = (Fix(th * 1800 / Math.PI)) / 10
                    ' Angles between -45 and -90 are shifted by 180 degrees here as well.
                    If th2 < -45 And th2 > -90 Then
                        th2 = 180 + th2
                    End If

                    If Setugobuselect = "" Then
                        drawBrush = New System.Drawing.SolidBrush(Color.Black)
                    ElseIf Strings.Left(Kabe3Data(ii, 7), InStr(Kabe3Data(ii, 7), " ") - 1) = Strings.Left(Setugobuselect, InStr(Setugobuselect, " ") - 1) Then
                        drawBrush = New System.Drawing.SolidBrush(Color.Red)
                    Else
                        drawBrush = New System.Drawing.SolidBrush(Color.Black)
                    End If
                    sText = Strings.Left(Kabe3Data(ii, 7), InStr(Kabe3Data(ii, 7), " ") - 1)
                    sz = g.MeasureString(sText, myFont, 1000, sf)
                    px = (Val(Kabe3Data(ii, 1)) + Val(Kabe3Data(ii, 4))) / 2
                    py = -(Val(Kabe3Data(ii, 2)) + Val(Kabe3Data(ii, 5))) / 2
                    g.TranslateTransform(px, py)
                    ' Rotation about the midpoint, undone in reverse order below.
                    g.RotateTransform(-th2)
                    g.DrawString(sText, myFont, drawBrush, -sz.Width / 2, 80)
                    g.RotateTransform(th2)
                    g.TranslateTransform(-px, -py)
                End If
            End If
        Next
        ' The final flip leaves g as the caller gave it.
        g.ScaleTransform(1, -1)
        drawBrush.Dispose()
        myFont.Dispose()
        sf.Dispose()
    End Sub
#End Region
End Class
