' Checks whether any line segment on the current floor overlaps the four-point shape held in
' SankakuX and SankakuY. For each qualifying segment it runs a horizontal line through each
' endpoint's y across the visible board width and intersects it with the shape's three edges. When
' two crossings are found, it tests whether the segment's x ends fall between them. A hit sets
' YukaJuhukuUMU to True and returns at once; the routine never sets the flag to False. The shared
' arrays aaaX and aaaY take the shape's vertices in slots 0 to 3 and the latest crossing in slot
' 4.
Imports System.Math
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing
Imports Microsoft.VisualBasic.PowerPacks

Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Margin that shrinks the crossing interval: a segment end must lie more than this far inside
    ''' it to count as an overlap.
    ''' </summary>
    Private JuhukuGosa As Object

    '[YukaJuhukuCHK3]面積重複配置チェック
    Private Sub YukaJuhukuCHK3()

        Dim s1 As Double
        Dim s2 As Double
        Dim s3 As Double
        Dim s4 As Double

        Dim xx(1) As Double
        Dim yy(1) As Double
        Dim kk As Integer
        Dim pp As Integer

        Dim X1 As Double = 0
        Dim X2 As Double = 0

        Dim Y1 As Double = 0
        Dim Y2 As Double = 0

        Dim XA As Double = 0
        Dim XB As Double = 0

        Dim YA As Double = 0
        Dim YB As Double = 0

        Dim Line定規A As Double
        Dim Line定規B As Double
        Dim Line定規C As Double

        Dim Line部品A As Double
        Dim Line部品B As Double
        Dim Line部品C As Double

        Dim xde As Double      '連立方程式のｘ 答え
        Dim yde As Double      '連立方程式のｙ 答え

        Dim nh As Double

        Dim keta As Double

        Dim nn As Integer

        ' Threshold below which the determinant is treated as zero, meaning the two lines are
        ' parallel.
        keta = 0.000001
        '-----------------------

        If WorkStyle = 3 Then Exit Sub
        If LineCount = 0 Then Exit Sub

        ' kk and pp are the left and right x limits of the visible board, shifted by the origin
        ' offset GentenX; for example w = 100 and GentenX = 0 give kk = -50 and pp = 50.
        w = Int(main_bord.Width / scaleFactor)              'インチ単位
        kk = Int(-w / 2 - w * GentenX) 'ｘ１
        pp = Int(w / 2 - w * GentenX)  'ｘ２

        aaaX(0) = SankakuX(0)
        aaaY(0) = SankakuY(0)

        aaaX(1) = SankakuX(1)
        aaaY(1) = SankakuY(1)

        aaaX(2) = SankakuX(2)
        aaaY(2) = SankakuY(2)

        aaaX(3) = SankakuX(3)
        aaaY(3) = SankakuY(3)
        ' Only segments whose column 8 equals Kaisu and whose type code in column 0 is 2, 21, 5 or
        ' 51 are tested; columns 1 and 3 hold x values and columns 2 and 4 hold y values.
        For jj As Integer = 1 To LineCount
            If CadData(jj, 8) = Kaisu And (CadData(jj, 0) = 2 Or CadData(jj, 0) = 21 Or CadData(jj, 0) = 5 Or CadData(jj, 0) = 51) Then
                If WorkStyle = 3 And CadData(jj, 9) = Kaku4Count Then Continue For
                If WorkStyle = 7 And CadData(jj, 9) = Kaku3Count Then Continue For
                For aa As Integer = 0 To 1
                    X1 = kk

                    Y1 = CadData(jj, (2 + aa * 2))
                    X2 = pp

                    Y2 = CadData(jj, (2 + aa * 2))

                    '２点を通る直線の公式は（Y2-Y1）*（Ｘ-Ｘ1）-（Ｘ2-Ｘ1）*（Y-Y1）=0
                    'Ａ*Ｘ＋Ｂ*Ｙ＝Ｃと置いてあげると

                    'Ａ = -(Y2 - Y1)
                    'Ｂ =  (X2 - X1)
                    'Ｃ = (Y2 - Y1) * X1 - (X2 - X1) * Y1
                    s1 = X2 - X1
                    ' The probe line is horizontal, so s2 is always 0 and the ruler line's A
                    ' coefficient is 0.
                    s2 = Y2 - Y1

                    Line定規A = -s2
                    Line定規B = s1
                    Line定規C = X1 * Y2 - X2 * Y1

                    nn = 0
                    For dd As Integer = 0 To 2
                        XA = aaaX(dd)
                        YA = aaaY(dd)
                        XB = aaaX(dd + 1)
                        YB = aaaY(dd + 1)

                        s3 = XB - XA
                        s4 = YB - YA

                        Line部品A = -s4
                        Line部品B = s3
                        Line部品C = XA * YB - XB * YA

                        '線分が平行な時の条件分岐
                        '（a*d-c*b）がゼロと等しい場合は平行だから解なし
                        nh = Line定規A * Line部品B - Line部品A * Line定規B
                        ' Since the ruler's A is 0, nh equals s4 * s1, so nh is 0 only when the
                        ' shape's edge is horizontal too.
                        If Abs(nh) < keta Then
                            Continue For
                        End If

                        '連立方程式の解を求める
                        'x=(c*f-d*e)/（a*d-c*b),y=（e*b-a*f)/（a*d-c*b）  となる

                        xde = (Line定規B * Line部品C - Line部品B * Line定規C) / nh
                        yde = (Line部品A * Line定規C - Line定規A * Line部品C) / nh

                        ' The crossing is truncated toward zero to one decimal, so 12.37 becomes
                        ' 12.3 and -12.37 becomes -12.3.
                        aaaX(4) = Fix(xde * 10) / 10
                        aaaY(4) = Fix(yde * 10) / 10


                        '交点が線分上にあるか？
                        If aaaX(dd) = aaaX(dd + 1) Then
                            ' For a vertical edge only the y range is checked. When the edge runs
                            ' in descending order, the comparisons are strict, so a crossing
                            ' exactly at an end is rejected.
                            If Not ((aaaY(dd) <= aaaY(dd + 1) And aaaY(dd) <= aaaY(4) And aaaY(4) <= aaaY(dd + 1)) OrElse _
                            (aaaY(dd) > aaaY(dd + 1) And aaaY(dd) > aaaY(4) And aaaY(4) > aaaY(dd + 1))) Then Continue For
                        ElseIf (aaaX(dd) <= aaaX(dd + 1) And aaaX(dd) <= aaaX(4) And aaaX(4) <= aaaX(dd + 1)) OrElse _
                        (aaaX(dd) > aaaX(dd + 1) And aaaX(dd) > aaaX(4) And aaaX(4) > aaaX(dd + 1)) Then
                            If Not ((aaaY(dd) <= aaaY(dd + 1) And aaaY(dd) <= aaaY(4) And aaaY(4) <= aaaY(dd + 1)) OrElse _
                            (aaaY(dd) > aaaY(dd + 1) And aaaY(dd) > aaaY(4) And aaaY(4) > aaaY(dd + 1))) Then Continue For
                        Else
                            Continue For
                        End If

                        ' Up to two crossings are collected per probe line.
                        xx(nn) = aaaX(4)
                        yy(nn) = aaaY(4)
                        nn = nn + 1
                        '1999/10/20
                        If nn = 2 Then
                            If xx(0) < xx(1) Then
                                ' With crossings at x = 10 and 30 and a margin of 0.5, an end at x
                                ' = 20 flags an overlap but an end at 10.3 does not.
                                If (CadData(jj, 1) > xx(0) + JuhukuGosa And CadData(jj, 1) < xx(1) - JuhukuGosa) Or _
                                (CadData(jj, 3) > xx(0) + JuhukuGosa And CadData(jj, 3) < xx(1) - JuhukuGosa) Then
                                    YukaJuhukuUMU = True
                                    Exit Sub
                                End If
                            Else
                                If (CadData(jj, 1) < xx(0) - JuhukuGosa And CadData(jj, 1) > xx(1) + JuhukuGosa) Or _
                                (CadData(jj, 3) < xx(0) - JuhukuGosa And CadData(jj, 3) > xx(1) + JuhukuGosa) Then
                                    YukaJuhukuUMU = True
                                    Exit Sub
                                End If
                            End If
                            ' Once two crossings are found, no further edges are examined for this
                            ' y.
                            Exit For
                        End If
                    Next ' dd
                Next ' aa
            End If
        Next
    End Sub
End Class
