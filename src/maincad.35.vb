' Draws the floor-plan symbols and labels for wall records in Module1.SeisinData onto the shared
' Graphics g, keeping only rows whose column 0 equals the current Module1.Kaisu. Both routines
' take one end point from columns 1 and 2 and the other from columns 4 and 5. 制震壁表示 classifies
' each wall as horizontal, vertical or diagonal, draws a diamond at its midpoint plus the wall
' line, and leaves the last wall's data in Module1.SeisinZusi. 制震壁ＩＤ表示 writes each wall's label
' beside its midpoint, aligned with the wall and shown in red when it matches Setugobuselect.
Partial Public Class maincad
    Inherits System.Windows.Forms.Form

	'
	'　制震壁番号の表示
	'
	Private Sub 制震壁ＩＤ表示()
		Dim KaitenPoint(4) As Integer
		Dim angle As Double
		Dim kyori As Double
		Dim X As Single, Y As Single
		Dim i As Integer, I1 As Integer
		Dim str As String
		Dim F_sn As Integer
		' Font size shrinks as scaleFactor grows, for example 8.8 / 0.08 gives 110; at 0.04 or
		' below it stays at 220.
		F_sn = 220
		If Module1.scaleFactor > 0.04 Then
			F_sn = Fix(8.8 / Module1.scaleFactor)
		End If

		Dim myFont As New Font("ＭＳ Ｐゴシック", F_sn, FontStyle.Regular)
		Dim rectF As Drawing.RectangleF
		Dim sf As New Drawing.StringFormat()
		Dim mycolor As New Drawing.SolidBrush(System.Drawing.ColorTranslator.FromOle(RGB(245, 255, 255)))
		Dim Msz As Drawing.SizeF
		str = ""
		kyori = 0
		angle = 0
		' With no walls, the GDI objects are released before leaving so nothing leaks.
		If Module1.SeisinCount = 0 Then myFont.Dispose() : sf.Dispose() : mycolor.Dispose() : Exit Sub
		' Flips Y so text is not drawn mirrored; wall Y values are negated below to match, and the
		' flip is undone after the loop.
		g.ScaleTransform(1, -1)
		For i1 = 0 To (Module1.SeisinCount - 1)
			If (Module1.SeisinData(i1, 0) = Module1.Kaisu) Then
				If Module1.SeisinData(i1, 2) = Module1.SeisinData(i1, 5) Then
					mycolor.Dispose()
					' The brush is recreated for every wall. The label is red only when the text
					' before the first space in column 7 equals the text before the first space in
					' Setugobuselect. Both strings need a space, since Strings.Left throws on a
					' negative length.
					If Setugobuselect = "" Then
						mycolor = New Drawing.SolidBrush(Color.Black)
					Else
						If (Strings.Left(Module1.SeisinData(i1, 7), InStr(Module1.SeisinData(i1, 7), " ") - 1) = Strings.Left(Setugobuselect, InStr(Setugobuselect, " ") - 1)) = True Then
							mycolor = New Drawing.SolidBrush(Color.Red)
						Else
							mycolor = New Drawing.SolidBrush(Color.Black)
						End If
					End If
					str = Strings.Left(Module1.SeisinData(i1, 7), InStr(Module1.SeisinData(i1, 7), " ") - 1)
					Msz = g.MeasureString(str, myFont, 1000, sf)
					' Centres the label horizontally on the wall's midpoint.
					X = (Val(Module1.SeisinData(i1, 1)) + Val(Module1.SeisinData(i1, 4))) / 2 - Msz.Width / 2
					' In flipped space the text's bottom edge sits 50 units beyond the wall line.
					Y = -Val(Module1.SeisinData(i1, 2)) - 50 - Msz.Height
					g.DrawString(str, myFont, mycolor, X, Y)
				ElseIf Module1.SeisinData(i1, 1) = Module1.SeisinData(i1, 4) Then
					mycolor.Dispose()
					If Setugobuselect = "" Then
						mycolor = New Drawing.SolidBrush(Color.Black)
					Else
						If (Strings.Left(Module1.SeisinData(i1, 7), InStr(Module1.SeisinData(i1, 7), " ") - 1) = Strings.Left(Setugobuselect, InStr(Setugobuselect, " ") - 1)) = True Then
							mycolor = New Drawing.SolidBrush(Color.Red)
						Else
							mycolor = New Drawing.SolidBrush(Color.Black)
						End If
					End If
					str = Strings.Left(Module1.SeisinData(i1, 7), InStr(Module1.SeisinData(i1, 7), " ") - 1)
					Msz = g.MeasureString(str, myFont, 1000, sf)
					X = Val(Module1.SeisinData(i1, 1))
					Y = -((Val(Module1.SeisinData(i1, 2)) + Val(Module1.SeisinData(i1, 5))) / 2)
					' Translate, then rotate; they are undone in reverse order so g returns to its
					' flipped state for the next wall.
					g.TranslateTransform(X, Y)
					g.RotateTransform(-90)
					g.DrawString(str, myFont, mycolor, -Msz.Width / 2, -Msz.Height - 50)
					g.RotateTransform(90)
					g.TranslateTransform(-X, -Y)
				Else
					' Diagonal wall, so the x values differ and dx is not zero. The slope dy/dx is
					' turned into an angle.
					kyori = (Val(Module1.SeisinData(i1, 5)) - Val(Module1.SeisinData(i1, 2))) / (Val(Module1.SeisinData(i1, 4)) - Val(Module1.SeisinData(i1, 1)))
					kyori = Math.Atan(kyori)
					' Angle in degrees truncated to one decimal. For example, a slope of 1 gives
					' atan = π/4, then Fix(450)/10 = 45.0.
					angle = Fix(kyori * 1800 / Math.PI) / 10
					' An angle such as -60 becomes 120; angles from -45 to 90 are left as they
					' are.
					If angle < -45 And angle > -90 Then angle += 180
					mycolor.Dispose()
					If Setugobuselect = "" Then
						mycolor = New Drawing.SolidBrush(Color.Black)
					Else
						If (Strings.Left(Module1.SeisinData(i1, 7), InStr(Module1.SeisinData(i1, 7), " ") - 1) = Strings.Left(Setugobuselect, InStr(Setugobuselect, " ") - 1)) = True Then
							mycolor = New Drawing.SolidBrush(Color.Red)
						Else
							mycolor = New Drawing.SolidBrush(Color.Black)
						End If
					End If
					str = Strings.Left(Module1.SeisinData(i1, 7), InStr(Module1.SeisinData(i1, 7), " ") - 1)
					Msz = g.MeasureString(str, myFont, 1000, sf)
					X = (Val(Module1.SeisinData(i1, 1)) + Val(Module1.SeisinData(i1, 4))) / 2
					Y = -((Val(Module1.SeisinData(i1, 2)) + Val(Module1.SeisinData(i1, 5))) / 2)

					g.TranslateTransform(X, Y)
					' Rotation is negated because Y has been flipped.
					g.RotateTransform(-angle)
					g.DrawString(str, myFont, mycolor, -Msz.Width / 2, -Msz.Height - 50)
					g.RotateTransform(angle)
					g.TranslateTransform(-X, -Y)
				End If
			End If
		Next
		' Second flip restores g's original orientation.
		g.ScaleTransform(1, -1)
		myFont.Dispose()
		sf.Dispose()
		mycolor.Dispose()
	End Sub
	'
	'　制震壁の表示
	'
	Private Sub 制震壁表示()
		Dim mypen As System.Drawing.Pen
		Dim i As Integer
		Dim KaitenPoint(4) As Integer
		Dim KaitenPointx(4), KaitenPointy(4)
		Dim Pointx(4), Pointy(4) As Integer
		Dim tyuten As Integer
		Dim angle1, angle2, angle3
		Dim sina, cosa
		mypen = New System.Drawing.Pen(System.Drawing.ColorTranslator.FromOle(RGB(0, 0, 255)))
		If Module1.SeisinCount = 0 Then mypen.Dispose() : Exit Sub
		For i = 0 To (Module1.SeisinCount - 1)
			If Val(Module1.SeisinData(i, 0)) = Module1.Kaisu Then
				mypen.Dispose()
				' Rows whose column 19 equals 5 get a magenta pen; all others get green. The pen
				' width of 50 is in g's units.
				If Val(Module1.SeisinData(i, 19)) = 5 Then
					mypen = New System.Drawing.Pen(System.Drawing.ColorTranslator.FromOle(RGB(255, 0, 255)))
				Else
					mypen = New System.Drawing.Pen(System.Drawing.ColorTranslator.FromOle(RGB(0, 153, 102)))
				End If
				mypen.Width = 50
				' The end points are copied into the shared Module1.SeisinZusi, which is
				' overwritten on every matching row.
				Module1.SeisinZusi(1) = Module1.SeisinData(i, 1)
				Module1.SeisinZusi(2) = Module1.SeisinData(i, 2)
				Module1.SeisinZusi(3) = Module1.SeisinData(i, 4)
				Module1.SeisinZusi(4) = Module1.SeisinData(i, 5)
				' SeisinZusi(6) orientation code: 2 is vertical, 1 is horizontal, 3 is diagonal
				' with |dx| >= |dy|, 4 is diagonal with |dx| < |dy|.
				If Module1.SeisinZusi(1) = Module1.SeisinZusi(3) Then
					Module1.SeisinZusi(6) = 2
				Else
					If Module1.SeisinZusi(2) = Module1.SeisinZusi(4) Then
						Module1.SeisinZusi(6) = 1
					Else
						If Math.Abs(Module1.SeisinZusi(1) - Module1.SeisinZusi(3)) >= Math.Abs(Module1.SeisinZusi(2) - Module1.SeisinZusi(4)) Then
							Module1.SeisinZusi(6) = 3
						Else
							Module1.SeisinZusi(6) = 4
						End If
					End If
				End If
				KaitenPoint(1) = Int(Val(Module1.SeisinZusi(1)))
				KaitenPoint(2) = Int(Val(Module1.SeisinZusi(2)))
				KaitenPoint(3) = Int(Val(Module1.SeisinZusi(3)))
				KaitenPoint(4) = Int(Val(Module1.SeisinZusi(4)))
				' For axis-aligned walls the diamond spans 300 along the wall and 150 across it on
				' each side of the midpoint. Unlike the labels, the drawing uses g without a Y
				' flip.
				If Module1.SeisinZusi(6) = 2 Then
					tyuten = Int((Val(Module1.SeisinZusi(2)) + Val(Module1.SeisinZusi(4))) / 2)
					g.DrawLine(mypen, KaitenPoint(1), tyuten - 300, KaitenPoint(1) + 150, tyuten)
					g.DrawLine(mypen, KaitenPoint(1), tyuten - 300, KaitenPoint(1) - 150, tyuten)
					g.DrawLine(mypen, KaitenPoint(1), tyuten + 300, KaitenPoint(1) + 150, tyuten)
					g.DrawLine(mypen, KaitenPoint(1), tyuten + 300, KaitenPoint(1) - 150, tyuten)
					g.DrawLine(mypen, KaitenPoint(1), KaitenPoint(2), KaitenPoint(3), KaitenPoint(4))
				ElseIf Module1.SeisinZusi(6) = 1 Then
					tyuten = Int((Val(Module1.SeisinZusi(1)) + Val(Module1.SeisinZusi(3))) / 2)
					g.DrawLine(mypen, tyuten - 300, KaitenPoint(2), tyuten, KaitenPoint(2) + 150)
					g.DrawLine(mypen, tyuten - 300, KaitenPoint(2), tyuten, KaitenPoint(2) - 150)
					g.DrawLine(mypen, tyuten + 300, KaitenPoint(2), tyuten, KaitenPoint(2) + 150)
					g.DrawLine(mypen, tyuten + 300, KaitenPoint(2), tyuten, KaitenPoint(2) - 150)
					g.DrawLine(mypen, KaitenPoint(1), KaitenPoint(2), KaitenPoint(3), KaitenPoint(4))
				ElseIf Module1.SeisinZusi(6) = 4 Then
					' Steep diagonal: the ratio dx/dy uses the larger component as divisor, so it
					' stays within [-1, 1]. Its arctangent is the angle from the Y axis.
					KaitenPointx(0) = (Val(Module1.SeisinZusi(1)) + Val(Module1.SeisinZusi(3))) / 2
					KaitenPointy(0) = (Val(Module1.SeisinZusi(2)) + Val(Module1.SeisinZusi(4))) / 2
					angle1 = (Val(Module1.SeisinZusi(3)) - Val(Module1.SeisinZusi(1))) / (Val(Module1.SeisinZusi(4)) - Val(Module1.SeisinZusi(2)))
					cosa = Math.Cos(Math.Atan(angle1))
					sina = Math.Sin(Math.Atan(angle1))
					' Points 1 and 3 lie 300 along the wall direction (sin, cos); points 2 and 4
					' lie 150 along the perpendicular.
					KaitenPointx(1) = -300 * sina + KaitenPointx(0)
					KaitenPointy(1) = -300 * cosa + KaitenPointy(0)
					KaitenPointx(2) = -150 * cosa + KaitenPointx(0)
					KaitenPointy(2) = 150 * sina + KaitenPointy(0)
					KaitenPointx(3) = 300 * sina + KaitenPointx(0)
					KaitenPointy(3) = 300 * cosa + KaitenPointy(0)
					KaitenPointx(4) = 150 * cosa + KaitenPointx(0)
					KaitenPointy(4) = -150 * sina + KaitenPointy(0)
					Pointx(1) = Int(KaitenPointx(1))
					Pointy(1) = Int(KaitenPointy(1))
					Pointx(2) = Int(KaitenPointx(2))
					Pointy(2) = Int(KaitenPointy(2))
					Pointx(3) = Int(KaitenPointx(3))
					Pointy(3) = Int(KaitenPointy(3))
					Pointx(4) = Int(KaitenPointx(4))
					Pointy(4) = Int(KaitenPointy(4))
					g.DrawLine(mypen, Pointx(1), Pointy(1), Pointx(2), Pointy(2))
					g.DrawLine(mypen, Pointx(1), Pointy(1), Pointx(4), Pointy(4))
					g.DrawLine(mypen, Pointx(3), Pointy(3), Pointx(2), Pointy(2))
					g.DrawLine(mypen, Pointx(3), Pointy(3), Pointx(4), Pointy(4))
					g.DrawLine(mypen, KaitenPoint(1), KaitenPoint(2), KaitenPoint(3), KaitenPoint(4))
				ElseIf Module1.SeisinZusi(6) = 3 Then
					' Shallow diagonal: same construction with dy/dx, so the angle is measured
					' from the X axis and the direction is (cos, sin).
					KaitenPointx(0) = (Val(Module1.SeisinZusi(1)) + Val(Module1.SeisinZusi(3))) / 2
					KaitenPointy(0) = (Val(Module1.SeisinZusi(2)) + Val(Module1.SeisinZusi(4))) / 2
					angle1 = (Val(Module1.SeisinZusi(4)) - Val(Module1.SeisinZusi(2))) / (Val(Module1.SeisinZusi(3)) - Val(Module1.SeisinZusi(1)))
					cosa = Math.Cos(Math.Atan(angle1))
					sina = Math.Sin(Math.Atan(angle1))
					' Example: (0,0)-(1000,500) gives midpoint (500,250), cos ≈ 0.894 and sin ≈
					' 0.447, so point 1 ≈ (231.7, 115.8).
					KaitenPointx(1) = -300 * cosa + KaitenPointx(0)
					KaitenPointy(1) = -300 * sina + KaitenPointy(0)
					KaitenPointx(2) = -150 * sina + KaitenPointx(0)
					KaitenPointy(2) = 150 * cosa + KaitenPointy(0)
					KaitenPointx(3) = 300 * cosa + KaitenPointx(0)
					KaitenPointy(3) = 300 * sina + KaitenPointy(0)
					KaitenPointx(4) = 150 * sina + KaitenPointx(0)
					KaitenPointy(4) = -150 * cosa + KaitenPointy(0)
					' Int floors each vertex, so point 1 in the example becomes (231, 115).
					Pointx(1) = Int(KaitenPointx(1))
					Pointy(1) = Int(KaitenPointy(1))
					Pointx(2) = Int(KaitenPointx(2))
					Pointy(2) = Int(KaitenPointy(2))
					Pointx(3) = Int(KaitenPointx(3))
					Pointy(3) = Int(KaitenPointy(3))
					Pointx(4) = Int(KaitenPointx(4))
					Pointy(4) = Int(KaitenPointy(4))

					g.DrawLine(mypen, Pointx(1), Pointy(1), Pointx(2), Pointy(2))
					g.DrawLine(mypen, Pointx(1), Pointy(1), Pointx(4), Pointy(4))
					g.DrawLine(mypen, Pointx(3), Pointy(3), Pointx(2), Pointy(2))
					g.DrawLine(mypen, Pointx(3), Pointy(3), Pointx(4), Pointy(4))
					g.DrawLine(mypen, KaitenPoint(1), KaitenPoint(2), KaitenPoint(3), KaitenPoint(4))
				End If
			End If
		Next
		' Releases the last pen created in the loop, or the initial blue pen if no row matched the
		' floor.
		mypen.Dispose()
	End Sub
End Class
