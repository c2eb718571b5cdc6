' Computes floor and balcony areas from the line segments in MensekiData and turns them into floor
' weights on the form. The area handlers choose a floor number, either from Kaidate or fixed. They
' check that at least one segment of the wanted kind (column 7) exists for that floor. They then
' chain each group's segments (column 8) into a vertex list in the shared TakakuX, TakakuY and
' TakakuCount fields and add up the absolute shoelace area of every group. The weight handlers
' multiply by the area already shown in a text box, so the matching area must be filled in first.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports System.Runtime.InteropServices

Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    Private Sub Button床面積計算2_Click(sender As System.Object, e As System.EventArgs) Handles Button床面積計算2.Click
        Dim i As Integer
        Dim j As Integer
        Dim m As Integer
        Dim Kaisu As Integer

        Dim Houmen As Double
        Dim Mensekix As Double

        i = 0
        j = 0
        m = 0
        Kaisu = 0
        Houmen = 0
        Mensekix = 0

        ' Kaidate 1 measures floor 1 and Kaidate 2 measures floor 2. Any other value leaves Kaisu
        ' at 0, so unless rows for floor 0 exist, no message appears and the handler ends at
        ' lavel_9999 without touching the text box.
        If Kaidate = 1 Then
            Kaisu = 1
        ElseIf Kaidate = 2 Then
            Kaisu = 2
        End If

        ' This is only a presence check. The first row that matches the floor, kind 1 and any
        ' group number from 1 to KobetuMensekiCount jumps straight to the calculation.
        For m = 1 To KobetuMensekiCount
            For j = 0 To MensekiCount - 1
                If MensekiData(j, 0) = Kaisu And MensekiData(j, 7) = 1 And MensekiData(j, 8) = m Then
                    GoTo lavel_1000
                End If
            Next j
        Next m

        ' No matching segment was found, so the message names the floor whose outline is missing.
        If Kaisu = 2 Then
            MessageBox.Show("２階の床面積ラインは、入力されていません。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub

        ElseIf Kaisu = 1 Then
            MessageBox.Show("１階の床面積ラインは、入力されていません。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        ' Reached only when Kaisu is 0, which skips the calculation.
        GoTo lavel_9999

lavel_1000:
        For m = 1 To KobetuMensekiCount
            ' TakakuCount is always one past the last stored vertex. Resetting it to 1 for each
            ' group makes a group with no matching rows skip the area step below.
            TakakuCount = 1
            Houmen = 0
            For i = 0 To MensekiCount - 1
                If MensekiData(i, 0) = Kaisu And MensekiData(i, 7) = 1 And MensekiData(i, 8) = m Then
                    ' Segments must be stored end to end in row order. The first one gives both
                    ' its start (columns 1 and 2) and its end (columns 4 and 5), and later ones
                    ' give only their end. A square drawn as four segments yields vertices 1 to 5
                    ' with TakakuCount = 6, where vertex 5 is the return to the start.
                    If TakakuCount = 1 Then
                        TakakuX(1) = MensekiData(i, 1)
                        TakakuY(1) = MensekiData(i, 2)
                        TakakuX(2) = MensekiData(i, 4)
                        TakakuY(2) = MensekiData(i, 5)
                        TakakuCount = 3
                    Else
                        TakakuX(TakakuCount) = MensekiData(i, 4)
                        TakakuY(TakakuCount) = MensekiData(i, 5)
                        TakakuCount = TakakuCount + 1
                    End If
                End If
            Next i

            If TakakuCount > 1 Then
                ' If the last vertex lies within SakuzuGosa of the first in both X and Y, the
                ' outline is closed. The last vertex is snapped onto vertex 1 and dropped from the
                ' count, so the square keeps vertices 1 to 4 and TakakuCount becomes 5. Otherwise,
                ' the sum still wraps from the last vertex back to vertex 1.
                If TakakuX(TakakuCount - 1) >= TakakuX(1) - SakuzuGosa And _
                    TakakuX(TakakuCount - 1) <= TakakuX(1) + SakuzuGosa And _
                   TakakuY(TakakuCount - 1) >= TakakuY(1) - SakuzuGosa And _
                    TakakuY(TakakuCount - 1) <= TakakuY(1) + SakuzuGosa Then

                    TakakuX(TakakuCount - 1) = TakakuX(1)
                    TakakuY(TakakuCount - 1) = TakakuY(1)
                    TakakuCount = TakakuCount - 1
                Else
                    TakakuX(TakakuCount) = TakakuX(1)
                    TakakuY(TakakuCount) = TakakuY(1)
                End If

                ' Shoelace sum of Y(i) * (X(next) - X(previous)). Vertex 1 uses the last vertex as
                ' its previous one, and the last vertex uses vertex 1 as its next one. For the
                ' square (0,0), (1000,0), (1000,1000), (0,1000) the terms are 0, 0, 1000000 and
                ' 1000000, giving 2000000. The sign follows the drawing direction, hence the Abs
                ' below.
                For i = 1 To TakakuCount - 1
                    If i = 1 Then
                        Houmen = (TakakuX(i + 1) - TakakuX(TakakuCount - 1)) * TakakuY(i)
                    ElseIf i = TakakuCount - 1 Then
                        Houmen = Houmen + (TakakuX(1) - TakakuX(i - 1)) * TakakuY(i)
                    Else
                        Houmen = Houmen + (TakakuX(i + 1) - TakakuX(i - 1)) * TakakuY(i)
                    End If
                Next i

                Mensekix = Mensekix + System.Math.Abs(Houmen)
            End If
        Next m

        ' Dividing by 2 completes the shoelace formula, and the remaining 1000000 rescales the
        ' coordinate units, so the square above gives 1.
        Mensekix = Mensekix / 2000000.0#
        ' Rounds up to two decimals unless the excess is under a tenth of a hundredth. 12.345
        ' becomes 12.35, while 12.3405 and 12.34 both stay 12.34.
        Mensekix = Fix(Mensekix * 100 + 0.9) / 100.0#
        Text床面積2.Text = Format(Mensekix, "0.00")
lavel_9999:
    End Sub

    ''' <summary>
    ''' Same calculation as the handler above, but always for floor 1 and kind 1, whatever Kaidate
    ''' holds, and it writes to Text床面積3.
    ''' </summary>
    Private Sub Button床面積計算3_Click(sender As System.Object, e As System.EventArgs) Handles Button床面積計算3.Click
        Dim i As Integer
        Dim j As Integer
        Dim m As Integer
        Dim Kaisu As Integer

        Dim Houmen As Double
        Dim Mensekix As Double

        i = 0
        j = 0
        m = 0
        Kaisu = 0
        Houmen = 0
        Mensekix = 0

        Kaisu = 1
        For m = 1 To KobetuMensekiCount
            For j = 0 To MensekiCount - 1
                If MensekiData(j, 0) = Kaisu And MensekiData(j, 7) = 1 And MensekiData(j, 8) = m Then
                    GoTo lavel_1000
                End If
            Next j
        Next m

        ' No floor 1 outline exists, so the handler stops before changing the text box.
        MessageBox.Show("１階の床面積ラインは、入力されていません。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Exit Sub

lavel_1000:
        For m = 1 To KobetuMensekiCount
            TakakuCount = 1
            Houmen = 0
            For i = 0 To MensekiCount - 1
                If MensekiData(i, 0) = Kaisu And MensekiData(i, 7) = 1 And MensekiData(i, 8) = m Then
                    If TakakuCount = 1 Then
                        TakakuX(1) = MensekiData(i, 1)
                        TakakuY(1) = MensekiData(i, 2)
                        TakakuX(2) = MensekiData(i, 4)
                        TakakuY(2) = MensekiData(i, 5)
                        TakakuCount = 3
                    Else
                        TakakuX(TakakuCount) = MensekiData(i, 4)
                        TakakuY(TakakuCount) = MensekiData(i, 5)
                        TakakuCount = TakakuCount + 1
                    End If
                End If
            Next i

            If TakakuCount > 1 Then
                If TakakuX(TakakuCount - 1) >= TakakuX(1) - SakuzuGosa And _
                    TakakuX(TakakuCount - 1) <= TakakuX(1) + SakuzuGosa And _
                   TakakuY(TakakuCount - 1) >= TakakuY(1) - SakuzuGosa And _
                    TakakuY(TakakuCount - 1) <= TakakuY(1) + SakuzuGosa Then

                    TakakuX(TakakuCount - 1) = TakakuX(1)
                    TakakuY(TakakuCount - 1) = TakakuY(1)
                    TakakuCount = TakakuCount - 1
                Else
                    TakakuX(TakakuCount) = TakakuX(1)
                    TakakuY(TakakuCount) = TakakuY(1)
                End If

                For i = 1 To TakakuCount - 1
                    If i = 1 Then
                        Houmen = (TakakuX(i + 1) - TakakuX(TakakuCount - 1)) * TakakuY(i)
                    ElseIf i = TakakuCount - 1 Then
                        Houmen = Houmen + (TakakuX(1) - TakakuX(i - 1)) * TakakuY(i)
                    Else
                        Houmen = Houmen + (TakakuX(i + 1) - TakakuX(i - 1)) * TakakuY(i)
                    End If
                Next i

                Mensekix = Mensekix + System.Math.Abs(Houmen)
            End If
        Next m

        Mensekix = Mensekix / 2000000.0#
        Mensekix = Fix(Mensekix * 100 + 0.9) / 100.0#
        Text床面積3.Text = Format(Mensekix, "0.00")
    End Sub

    ''' <summary>
    ''' Val reads the leading number of each box and yields 0 for empty or non-numeric text.
    ''' Finishes of 0.5, 0.3 and 0.2 plus a live load of 1.8 over an area of 10 give 28, shown as
    ''' 28.00.
    ''' </summary>
    Private Sub Button床重量計算1_Click(sender As System.Object, e As System.EventArgs) Handles Button床重量計算1.Click
        Dim Jyuryo As Single

        Jyuryo = 0

        Jyuryo = (Val(Text床仕上重量11.Text) + Val(Text床仕上重量12.Text) + Val(Text床仕上重量13.Text) + Val(Text床積載荷重1.Text)) _
                 * Val(Text床面積1.Text)
        ' Same round-up step as the area handlers, applied to a Single value.
        Jyuryo = Fix(Jyuryo * 100 + 0.9) / 100.0#

        Text床重量1.Text = Format(Jyuryo, "0.00")
        ' The adopted weight box is overwritten as well, so any value typed there is replaced on
        ' each press.
        Text床採用重量1.Text = Format(Jyuryo, "0.00")
    End Sub

    ''' <summary>
    ''' Same formula using the second row of finish, load and area boxes.
    ''' </summary>
    Private Sub Button床重量計算2_Click(sender As System.Object, e As System.EventArgs) Handles Button床重量計算2.Click
        Dim Jyuryo As Single

        Jyuryo = 0

        Jyuryo = (Val(Text床仕上重量21.Text) + Val(Text床仕上重量22.Text) + Val(Text床仕上重量23.Text) + Val(Text床積載荷重2.Text)) _
                 * Val(Text床面積2.Text)
        Jyuryo = Fix(Jyuryo * 100 + 0.9) / 100.0#

        Text床重量2.Text = Format(Jyuryo, "0.00")
        Text床採用重量2.Text = Format(Jyuryo, "0.00")
    End Sub

    ''' <summary>
    ''' Same formula using the third row of finish, load and area boxes.
    ''' </summary>
    Private Sub Button床重量計算3_Click(sender As System.Object, e As System.EventArgs) Handles Button床重量計算3.Click
        Dim Jyuryo As Single

        Jyuryo = 0

        Jyuryo = (Val(Text床仕上重量31.Text) + Val(Text床仕上重量32.Text) + Val(Text床仕上重量33.Text) + Val(Text床積載荷重3.Text)) _
                 * Val(Text床面積3.Text)
        Jyuryo = Fix(Jyuryo * 100 + 0.9) / 100.0#

        Text床重量3.Text = Format(Jyuryo, "0.00")
        Text床採用重量3.Text = Format(Jyuryo, "0.00")
    End Sub

    ''' <summary>
    ''' Balcony area uses kind 2 in column 7. Kaidate 1 measures floor 2 and Kaidate 2 measures
    ''' floor 3, and any other value ends at lavel_9999 unless rows for floor 0 exist.
    ''' </summary>
    Private Sub Buttonバル床面積計算1_Click(sender As System.Object, e As System.EventArgs) Handles Buttonバル床面積計算1.Click
        Dim i As Integer
        Dim j As Integer
        Dim m As Integer
        Dim Kaisu As Integer

        Dim Houmen As Double
        Dim Mensekix As Double

        i = 0
        j = 0
        m = 0
        Kaisu = 0
        Houmen = 0
        Mensekix = 0

        If Kaidate = 1 Then
            Kaisu = 2
        ElseIf Kaidate = 2 Then
            Kaisu = 3
        End If

        For m = 1 To KobetuMensekiCount
            For j = 0 To MensekiCount - 1
                If MensekiData(j, 0) = Kaisu And MensekiData(j, 7) = 2 And MensekiData(j, 8) = m Then
                    GoTo lavel_1000
                End If
            Next j
        Next m

        If Kaisu = 3 Then
            MessageBox.Show("３階のバルコニーラインは、入力されていません。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub

        ElseIf Kaisu = 2 Then
            MessageBox.Show("２階のバルコニーラインは、入力されていません。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        GoTo lavel_9999

lavel_1000:
        For m = 1 To KobetuMensekiCount
            TakakuCount = 1
            Houmen = 0
            For i = 0 To MensekiCount - 1
                ' Vertex chaining is the same as for floors, filtered on kind 2 instead of kind 1.
                If MensekiData(i, 0) = Kaisu And MensekiData(i, 7) = 2 And MensekiData(i, 8) = m Then
                    If TakakuCount = 1 Then
                        TakakuX(1) = MensekiData(i, 1)
                        TakakuY(1) = MensekiData(i, 2)
                        TakakuX(2) = MensekiData(i, 4)
                        TakakuY(2) = MensekiData(i, 5)
                        TakakuCount = 3
                    Else
                        TakakuX(TakakuCount) = MensekiData(i, 4)
                        TakakuY(TakakuCount) = MensekiData(i, 5)
                        TakakuCount = TakakuCount + 1
                    End If
                End If
            Next i

            If TakakuCount > 1 Then
                If TakakuX(TakakuCount - 1) >= TakakuX(1) - SakuzuGosa And _
                    TakakuX(TakakuCount - 1) <= TakakuX(1) + SakuzuGosa And _
                   TakakuY(TakakuCount - 1) >= TakakuY(1) - SakuzuGosa And _
                    TakakuY(TakakuCount - 1) <= TakakuY(1) + SakuzuGosa Then

                    TakakuX(TakakuCount - 1) = TakakuX(1)
                    TakakuY(TakakuCount - 1) = TakakuY(1)
                    TakakuCount = TakakuCount - 1
                Else
                    TakakuX(TakakuCount) = TakakuX(1)
                    TakakuY(TakakuCount) = TakakuY(1)
                End If

                For i = 1 To TakakuCount - 1
                    If i = 1 Then
                        Houmen = (TakakuX(i + 1) - TakakuX(TakakuCount - 1)) * TakakuY(i)
                    ElseIf i = TakakuCount - 1 Then
                        Houmen = Houmen + (TakakuX(1) - TakakuX(i - 1)) * TakakuY(i)
                    Else
                        Houmen = Houmen + (TakakuX(i + 1) - TakakuX(i - 1)) * TakakuY(i)
                    End If
                Next i

                Mensekix = Mensekix + System.Math.Abs(Houmen)
            End If
        Next m

        ' Same scaling and rounding as the floor areas; only the target box differs.
        Mensekix = Mensekix / 2000000.0#
        Mensekix = Fix(Mensekix * 100 + 0.9) / 100.0#
        Textバル面積1.Text = Format(Mensekix, "0.00")
lavel_9999:
    End Sub
End Class
