' Draws the joint ID labels of columns and horizontal members on the board graphics `g`, decodes
' several Base64 text fields in place, and computes a line parallel to a chosen line at a given
' offset. It also dispatches point snapping by style and finishes an area deletion. The label
' routines flip the Y axis with `ScaleTransform(1, -1)` before drawing and flip it back
' afterwards, so stored Y values are negated when placed. Each label is drawn black, or red when
' its ID prefix matches that of `Setugobuselect`. Each routine disposes the brushes and fonts it
' creates.
Imports System.Text
Imports System.Drawing.Imaging


Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Calls one point-finding routine according to `PointStyle`; any value outside 1 to 6 does
    ''' nothing.
    ''' </summary>
    Private Sub PointStyleSelect()
        Select Case PointStyle

            Case 1  '端点
                TanTen()
            Case 2  '交点
                KohTen()
            Case 3  'グリッド点
                GridTen()
            Case 4  '中点
                TyuTen()
            Case 5  '垂線点
                SenjoTen()
            Case 6  '水平垂直点
                SuityokuTen()
        End Select

    End Sub
    ''' <summary>
    ''' Writes the two joint IDs (fields 12 and 13) of each column on the current floor (field 0
    ''' equals `Kaisu`) next to the column point (fields 1 and 2). The ID is the text before the
    ''' first space, so each of these fields must contain a space.
    ''' </summary>
    Private Sub 柱接合部ＩＤ表示()
        Dim i As Integer
        Dim Hight As Integer
        ' Font height defaults to 220 and shrinks as the scale grows: `scaleFactor` 0.08 gives
        ' Fix(8.8 / 0.08) = 110. At exactly 0.04 the formula would also give 220, so the size does
        ' not jump at the boundary.
        Hight = 220
        Dim TextPrintPoint(4) As Integer

        If scaleFactor > 0.04 Then
            Hight = Fix(8.8 / scaleFactor)
        End If

        Dim myFont As New System.Drawing.Font("ＭＳ Ｐゴシック", Hight, FontStyle.Regular)
        Dim TextX As Single
        Dim TextY As Single
        Dim format As New StringFormat()
        Dim myBrush As SolidBrush
        ' This first brush only gives each later `Dispose` an object to release before the brush
        ' is replaced.
        myBrush = New SolidBrush(ColorTranslator.FromOle(RGB(245, 255, 255)))

        Dim textSize As SizeF 'テキストデータサイズ取得用
        Dim StrId As String = ""
        ' With no columns, the font and brush are released and nothing is drawn, so the Y flip is
        ' never applied.
        If HashiraCount = 0 Then
            myFont.Dispose()
            myBrush.Dispose()
            Exit Sub
        End If
        ' Flipping Y here makes text upright; the second flip after the loop restores the
        ' transform, so both calls must stay paired.
        g.ScaleTransform(1, -1)
        For i = 0 To HashiraCount - 1
            '平面・断面判定
            If HashiraData(i, 0) = Kaisu Then
                myBrush.Dispose()

                ' An empty selection draws every label black; otherwise only IDs whose prefix
                ' equals the selection's prefix turn red.
                If Setugobuselect = "" Then
                    myBrush = New SolidBrush(Color.Black)
                ElseIf Strings.Left(HashiraData(i, 12), InStr(HashiraData(i, 12), " ") - 1) = Strings.Left(Setugobuselect, InStr(Setugobuselect, " ") - 1) Then '同じ部材タイプの場合
                    myBrush = New SolidBrush(Color.Red)
                Else
                    myBrush = New SolidBrush(Color.Black)
                End If

                StrId = Strings.Left(HashiraData(i, 12), InStr(HashiraData(i, 12), " ") - 1)
                textSize = g.MeasureString(StrId, myFont, 1000, format)   '文字列の大きさを取得

                TextX = Val(HashiraData(i, 1)) + 100
                ' The first ID is offset +50 and the second is offset -50 minus its measured
                ' height, so the two labels sit on opposite sides of the point without
                ' overlapping.
                TextY = -Val(HashiraData(i, 2)) + 50
                g.DrawString(StrId, myFont, myBrush, TextX, TextY)

                myBrush.Dispose()
                If Setugobuselect = "" Then
                    myBrush = New SolidBrush(Color.Black)
                ElseIf Strings.Left(HashiraData(i, 13), InStr(HashiraData(i, 13), " ") - 1) = Strings.Left(Setugobuselect, InStr(Setugobuselect, " ") - 1) Then '同じ部材タイプの場合
                    myBrush = New SolidBrush(Color.Red)
                Else
                    myBrush = New SolidBrush(Color.Black)
                End If

                StrId = Strings.Left(HashiraData(i, 13), InStr(HashiraData(i, 13), " ") - 1)
                textSize = g.MeasureString(StrId, myFont, 1000, format)   '文字列の大きさを取得

                TextX = Val(HashiraData(i, 1)) + 100
                TextY = -Val(HashiraData(i, 2)) - 50 - textSize.Height
                g.DrawString(StrId, myFont, myBrush, TextX, TextY)

            End If
        Next
        g.ScaleTransform(1, -1)
        myBrush.Dispose()
        myFont.Dispose()
    End Sub
    ''' <summary>
    ''' Writes the joint IDs of each horizontal member on the current floor: field 12 at the start
    ''' point (fields 1, 2) and field 13 at the end point (fields 4, 5). The placement depends on
    ''' whether the member is horizontal, vertical or sloped.
    ''' </summary>
    Private Sub 横架材接合部ＩＤ表示()
        Dim TextPrintPoint(4) As Integer
        Dim Hight As Integer
        Hight = 220
        Dim i As Integer
        Dim AngLines As Double
        Dim AngWork As Double
        If scaleFactor > 0.04 Then
            Hight = Fix(8.8 / scaleFactor)
        End If
        Dim myFont As New System.Drawing.Font("ＭＳ Ｐゴシック", Hight, FontStyle.Regular)
        Dim TextX As Single
        Dim TextY As Single
        Dim format As New StringFormat()
        Dim myBrush As SolidBrush
        myBrush = New SolidBrush(ColorTranslator.FromOle(RGB(245, 255, 255)))
        Dim textSize As SizeF 'テキストデータサイズ取得用
        Dim StrId As String = ""
        AngLines = 0
        AngWork = 0
        If OukaZaiCount = 0 Then
            myFont.Dispose()
            myBrush.Dispose()
            Exit Sub
        End If
        g.ScaleTransform(1, -1)
        For i = 0 To OukaZaiCount - 1
            '平面・断面判定
            If OukaZaiData(i, 0) = Kaisu Then
                ' Equal start and end Y counts as horizontal; a member whose two ends coincide
                ' also takes this branch.
                If OukaZaiData(i, 2) = OukaZaiData(i, 5) Then
                    myBrush.Dispose()

                    If Setugobuselect = "" Then
                        myBrush = New SolidBrush(Color.Black)
                    ElseIf Strings.Left(OukaZaiData(i, 12), InStr(OukaZaiData(i, 12), " ") - 1) = Strings.Left(Setugobuselect, InStr(Setugobuselect, " ") - 1) Then '同じ部材タイプの場合
                        myBrush = New SolidBrush(Color.Red)
                    Else
                        myBrush = New SolidBrush(Color.Black)
                    End If

                    StrId = Strings.Left(OukaZaiData(i, 12), InStr(OukaZaiData(i, 12), " ") - 1)
                    textSize = g.MeasureString(StrId, myFont, 1000, format)   '文字列の大きさを取得

                    TextX = Val(OukaZaiData(i, 1)) + 150
                    TextY = -Val(OukaZaiData(i, 2)) + 100
                    g.DrawString(StrId, myFont, myBrush, TextX, TextY)
                    myBrush.Dispose()

                    If Setugobuselect = "" Then
                        myBrush = New SolidBrush(Color.Black)
                    ElseIf Strings.Left(OukaZaiData(i, 13), InStr(OukaZaiData(i, 13), " ") - 1) = Strings.Left(Setugobuselect, InStr(Setugobuselect, " ") - 1) Then '同じ部材タイプの場合
                        myBrush = New SolidBrush(Color.Red)
                    Else
                        myBrush = New SolidBrush(Color.Black)
                    End If

                    StrId = Strings.Left(OukaZaiData(i, 13), InStr(OukaZaiData(i, 13), " ") - 1)
                    textSize = g.MeasureString(StrId, myFont, 1000, format)   '文字列の大きさを取得

                    ' Subtracting the measured width right-aligns the end label 150 units before
                    ' the end point, mirroring the start label 150 units after the start.
                    TextX = Val(OukaZaiData(i, 4)) - 150 - textSize.Width
                    TextY = -Val(OukaZaiData(i, 5)) + 100
                    g.DrawString(StrId, myFont, myBrush, TextX, TextY)
                ElseIf OukaZaiData(i, 1) = OukaZaiData(i, 4) Then
                    myBrush.Dispose()

                    If Setugobuselect = "" Then
                        myBrush = New SolidBrush(Color.Black)
                    ElseIf Strings.Left(OukaZaiData(i, 12), InStr(OukaZaiData(i, 12), " ") - 1) = Strings.Left(Setugobuselect, InStr(Setugobuselect, " ") - 1) Then '同じ部材タイプの場合
                        myBrush = New SolidBrush(Color.Red)
                    Else
                        myBrush = New SolidBrush(Color.Black)
                    End If

                    StrId = Strings.Left(OukaZaiData(i, 12), InStr(OukaZaiData(i, 12), " ") - 1)
                    textSize = g.MeasureString(StrId, myFont, 1000, format)   '文字列の大きさを取得

                    TextX = Val(OukaZaiData(i, 1))
                    TextY = -Val(OukaZaiData(i, 2)) - 150
                    g.TranslateTransform(TextX, TextY)
                    g.RotateTransform(-90)
                    g.DrawString(StrId, myFont, myBrush, 0, 100)
                    myBrush.Dispose()
                    g.RotateTransform(90)
                    g.TranslateTransform(-TextX, -TextY)

                    If Setugobuselect = "" Then
                        myBrush = New SolidBrush(Color.Black)
                    ElseIf Strings.Left(OukaZaiData(i, 13), InStr(OukaZaiData(i, 13), " ") - 1) = Strings.Left(Setugobuselect, InStr(Setugobuselect, " ") - 1) Then '同じ部材タイプの場合
                        myBrush = New SolidBrush(Color.Red)
                    Else
                        myBrush = New SolidBrush(Color.Black)
                    End If

                    StrId = Strings.Left(OukaZaiData(i, 13), InStr(OukaZaiData(i, 13), " ") - 1)
                    textSize = g.MeasureString(StrId, myFont, 1000, format)   '文字列の大きさを取得

                    TextX = Val(OukaZaiData(i, 4))
                    TextY = -Val(OukaZaiData(i, 5)) + 150
                    g.TranslateTransform(TextX, TextY)
                    g.RotateTransform(-90)
                    ' Drawing at -textSize.Width makes the end label finish at the end point along
                    ' the rotated axis.
                    g.DrawString(StrId, myFont, myBrush, -textSize.Width, 100)
                    g.RotateTransform(90)
                    g.TranslateTransform(-TextX, -TextY)
                Else
                    '文字列の回転

                    AngLines = (Val(OukaZaiData(i, 5)) - Val(OukaZaiData(i, 2))) / (Val(OukaZaiData(i, 4)) - Val(OukaZaiData(i, 1)))
                    ' The slope angle is converted to degrees and truncated to one decimal: dy 300
                    ' and dx 400 give atan 0.75 = 0.6435 rad, so 368.7, Fix 368, and 36.8.
                    AngLines = Math.Atan(AngLines)
                    AngWork = Fix(AngLines * 1800 / 3.141592653589793) / 10

                    ' Angles strictly between -45 and -90 are turned by 180 so the text does not
                    ' read upside down; for example, -60 becomes 120.
                    If AngWork < -45 And AngWork > -90 Then
                        AngWork = 180 + AngWork
                    End If

                    '文字列平面位置
                    myBrush.Dispose()

                    If Setugobuselect = "" Then
                        myBrush = New SolidBrush(Color.Black)
                    ElseIf Strings.Left(OukaZaiData(i, 12), InStr(OukaZaiData(i, 12), " ") - 1) = Strings.Left(Setugobuselect, InStr(Setugobuselect, " ") - 1) Then '同じ部材タイプの場合
                        myBrush = New SolidBrush(Color.Red)
                    Else
                        myBrush = New SolidBrush(Color.Black)
                    End If

                    StrId = Strings.Left(OukaZaiData(i, 12), InStr(OukaZaiData(i, 12), " ") - 1)
                    textSize = g.MeasureString(StrId, myFont, 1000, format)   '文字列の大きさを取得

                    TextX = Val(OukaZaiData(i, 1))
                    TextY = -Val(OukaZaiData(i, 2))
                    g.TranslateTransform(TextX, TextY)
                    ' The rotation is negated because the Y axis is flipped; it is undone before
                    ' the translation so the next label starts from the unrotated frame.
                    g.RotateTransform(-AngWork)
                    g.DrawString(StrId, myFont, myBrush, 150, 100)
                    myBrush.Dispose()
                    g.RotateTransform(AngWork)
                    g.TranslateTransform(-TextX, -TextY)

                    If Setugobuselect = "" Then
                        myBrush = New SolidBrush(Color.Black)
                    ElseIf Strings.Left(OukaZaiData(i, 13), InStr(OukaZaiData(i, 13), " ") - 1) = Strings.Left(Setugobuselect, InStr(Setugobuselect, " ") - 1) Then '同じ部材タイプの場合
                        myBrush = New SolidBrush(Color.Red)
                    Else
                        myBrush = New SolidBrush(Color.Black)
                    End If

                    StrId = Strings.Left(OukaZaiData(i, 13), InStr(OukaZaiData(i, 13), " ") - 1)
                    textSize = g.MeasureString(StrId, myFont, 1000, format)   '文字列の大きさを取得

                    TextX = Val(OukaZaiData(i, 4))
                    TextY = -Val(OukaZaiData(i, 5))
                    g.TranslateTransform(TextX, TextY)
                    g.RotateTransform(-AngWork)
                    ' The end label is shifted by its own width plus 150 so it ends 150 units
                    ' before the end point along the member.
                    g.DrawString(StrId, myFont, myBrush, -textSize.Width - 150, 100)
                    g.RotateTransform(AngWork)
                    g.TranslateTransform(-TextX, -TextY)

                End If
            End If
        Next
        ' Restores the orientation flipped before the loop.
        g.ScaleTransform(1, -1)
        myBrush.Dispose()
        myFont.Dispose()
    End Sub
    ''' <summary>
    ''' Replaces `abcTvPw` and `RG1REED` with the UTF-8 text of their Base64 content. Afterwards the
    ''' fields hold decoded text, so a second call would try to decode text that is no longer
    ''' Base64.
    ''' </summary>
    Private Sub MojiA()

        '記号内容読み取り

        Dim es1() As Byte = Convert.FromBase64String(abcTvPw)
        abcTvPw = System.Text.Encoding.UTF8.GetString(es1)
        es1 = Convert.FromBase64String(RG1REED)
        RG1REED = System.Text.Encoding.UTF8.GetString(es1)

    End Sub
    ''' <summary>
    ''' Decodes `TagWbc`, `RG3REED` and `abeTvPw` in place in the same way as `MojiA`, with the same
    ''' rule against calling it a second time.
    ''' </summary>
    Private Sub MojiC()
        Dim es3() As Byte = Convert.FromBase64String(TagWbc)
        TagWbc = System.Text.Encoding.UTF8.GetString(es3)
        es3 = Convert.FromBase64String(RG3REED)
        RG3REED = System.Text.Encoding.UTF8.GetString(es3)
        es3 = Convert.FromBase64String(abeTvPw)
        abeTvPw = System.Text.Encoding.UTF8.GetString(es3)
    End Sub
    ''' <summary>
    ''' Paints the edges of the area polygon being entered (vertices 1 .. TakakuCount - 1) on the
    ''' board bitmap, as 前に戻る does.
    ''' </summary>
    Private Sub SankakuPaint2()
        Dim i As Integer
        Dim penc As Pen
        penc = New Pen(System.Drawing.ColorTranslator.FromOle(RGB(255, 0, 0)))
        penc.Width = 120
        ' Draws only the open chain from vertex i to i + 1 with a red pen 120 units wide; with
        ' `TakakuCount` below 3 the loop draws nothing.
        For i = 1 To TakakuCount - 2
            g.DrawLine(penc, Int(TakakuX(i)), Int(TakakuY(i)), Int(TakakuX(i + 1)), Int(TakakuY(i + 1)))
        Next
    End Sub
    ''' <summary>
    ''' Builds a copy of line `WorkLine` shifted by `Module1.Oset` perpendicular to it, toward the
    ''' side where the point (`WX`, `WY`) lies, and stores its ends in `wxx1`, `wyy1`, `wxx2` and
    ''' `wyy2`.
    ''' </summary>
    Private Sub HeikoHukusya()
        ' 　直交線から平行線を複写する処理
        ' ax + by = c
        ' 上記を満たない点と(X,Y)との距離を求める
        ' Oset (オフセット値)
        Dim a As Double ' 直条件を求める数式
        Dim b As Double ' 直条件を求める数式
        Dim c As Double ' 直条件を求める数式
        Dim d As Double ' 直条件を求める数式
        Dim e As Double
        Dim f As Double
        Dim i As Double
        Dim j As Double
        Dim k As Double
        Dim l As Double
        Dim X0 As Double = 0
        Dim Y0 As Double = 0
        Dim X1 As Double = 0
        Dim Y1 As Double = 0
        Dim X2 As Double = 0
        Dim Y2 As Double = 0
        Dim X3 As Double
        Dim Y3 As Double
        Dim X4 As Double
        Dim Y4 As Double

        e = 0.000001 ' 誤差
        X0 = WX
        Y0 = WY
        X1 = ZenLineData(WorkLine, 1)       ' 線A１点目のＸ座標
        Y1 = ZenLineData(WorkLine, 2)       ' 線Ａ１点目のＹ座標
        X2 = ZenLineData(WorkLine, 3)       ' 線Ａ２点目のＸ座標
        Y2 = ZenLineData(WorkLine, 4)       ' 線Ａ２点目のＹ座標

        ' (f, i) is the direction vector of the line, and (-i, f) is its left-hand normal.
        f = X2 - X1
        i = Y2 - Y1
        b = -i
        c = f
        d = X1 * i - Y1 * f
        ' 点から線の作交差
        j = f * (Y0 - Y1) - i * (X0 - X1)
        If j > 0 Then
            a = 1
        Else
            a = -1
        End If
        ' 線Ａの追加線の座標
        X3 = X1 - a * i * 1
        Y3 = Y1 + a * f * 1
        X4 = X2 - a * i * 1
        Y4 = Y2 + a * f * 1
        ' 上記の追加線と線Ａ間のへだたり
        k = Math.Sqrt((X4 - X3) ^ 2 + (Y4 - Y3) ^ 2)
        l = Module1.Oset / k
        ' 新たな罫線の座標
        Module1.wxx1 = X1 - a * i * l
        Module1.wyy1 = Y1 + a * f * l
        Module1.wxx2 = X2 - a * i * l
        Module1.wyy2 = Y2 + a * f * l

    End Sub

    ''' <summary>
    ''' Finishes an area selection: it stores the current point as the second corner, deletes within
    ''' the area only when `drawFlag` is set, and always redraws the screen.
    ''' </summary>
    Private Sub EriaSakujo()
        ' 選択範囲内削除
        bDown = False           ' マウスボタンフラグ初期化
        ' PX3 and PY3 are set before `EriaSerch` runs, so the search sees the point just released.
        PX3 = WX                ' 保存バッファへセット
        PY3 = WY
        If drawFlag Then
            EriaSerch() ' Call 選択範囲内描画
        End If
        GamenSaihyoji()  ' 画面再表示・階層・マスタカウント
    End Sub
    ''' <summary>
    ''' Decodes `abdTvPw` and `RG2REED` in place from Base64 to UTF-8 text, the same way as `MojiA`.
    ''' </summary>
    Private Sub MojiB()
        '記号内容読み取り
        Dim es2() As Byte = Convert.FromBase64String(abdTvPw)
        abdTvPw = System.Text.Encoding.UTF8.GetString(es2)
        es2 = Convert.FromBase64String(RG2REED)
        RG2REED = System.Text.Encoding.UTF8.GetString(es2)
    End Sub

End Class
