' A small tool window with two layouts, chosen by FromZokuseiHensyu1 when it loads. Mode 1 enters
' an X/Y distance for moving the building's origin. Mode 3 is a five-line adding pad that opens
' beside the zokuseihensyu form. Load sets ZokuseiHensyu1FormChk and places the window. The shared
' button handler checks the origin move and starts it, then closes the form. FormClosing either
' hands focus back to zokuseihensyu (mode 3) or re-enables maincad's menus and panels and saves
' the window position.
Option Strict Off
Option Explicit On
Public Class zokuseihensyu1

    Dim ModoruChk As Boolean
    ''' <summary>
    ''' Set when a text box gets focus with a mouse button held down, so the MouseDown that follows
    ''' selects all the text once; it is then cleared.
    ''' </summary>
    Dim m_bFlag As Boolean = False

    Private Sub zokuseihensyu1_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        Me.TopMost = True
        'MDI全体で一瞬表示した後に最適起動位置に移動する為
        If KoFormSettei(7, 0) = 0 Then
            Me.Left = maincad.Left + 75
        Else
            Me.Left = KoFormSettei(7, 0)
        End If
        If KoFormSettei(7, 1) = 0 Then
            Me.Top = maincad.Top + 75
        Else
            Me.Top = KoFormSettei(7, 1)
        End If

        '属性編集２　フォーム使用中　チェック
        ZokuseiHensyu1FormChk = True

        If FromZokuseiHensyu1 = 0 Then

        ElseIf FromZokuseiHensyu1 = 1 Then
            Text = "　原点移動"
            Me.Width = 271
            Me.Height = 120
            ' If the mode 1 window would reach past the screen or sit above or left of it, the
            ' saved position is cleared and the window goes back to the default spot. The next
            ' FormClosing saves the new position again.
            If HyojiGamenW < Me.Width + Me.Left Or HyojiGamenH < Me.Height + Me.Top Or Me.Left < 0 Or Me.Top < 0 Then
                KoFormSettei(7, 0) = 0
                Me.Left = maincad.Left + 75
                KoFormSettei(7, 1) = 0
                Me.Top = maincad.Top + 75
            End If
            ButtonＯＫ.Left = 172
            ButtonＯＫ.Top = 10
            Buttonキャンセル.Left = 172
            Buttonキャンセル.Top = 35
            Button図示.Left = 172
            Button図示.Top = 60
            Button図示.Text = "位置指定"
            Group移動量.Left = 8
            Group移動量.Top = 4
            Group移動量.Visible = True

            If GenTenSousaCHK = True Then
                GenTenSousaCHK = False
            End If

            ' Fills the distance boxes from GenTenSousaX/Y, which are shown here as the starting
            ' values.
            Text移動Ｘ.Text = GenTenSousaX
            Text移動Ｙ.Text = GenTenSousaY

        ElseIf FromZokuseiHensyu1 = 2 Then

        ElseIf FromZokuseiHensyu1 = 3 Then
            Text = "　数値計算"
            Me.Width = 175
            Me.Height = 185
            ' Mode 3 does not use the saved position; it always opens 10 px to the right of
            ' zokuseihensyu, level with its top.
            Me.Left = zokuseihensyu.Left + zokuseihensyu.Width + 10
            Me.Top = zokuseihensyu.Top

            Group計算.Visible = True
            Group計算.Left = 8
            Group計算.Top = 4
            Me.TopMost = True

        End If


    End Sub

    Private Sub zokuseihensyu1_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        Dim resp As String
        resp = ""

        ' Mode 3 leaves maincad as it is and passes the "in use" flag back to zokuseihensyu. Every
        ' other mode re-enables the main window's controls and redraws it.
        If FromZokuseiHensyu1 = 3 Then
            ZokuseiHensyu1FormChk = False
            ZokuseiHensyuFormChk = True
            zokuseihensyu.BringToFront()

        Else


            maincad.ファイルToolStripMenuItem.Enabled = True
            ' The reading-history menu is enabled only if KOJIFOLDACount is above zero.
            If KOJIFOLDACount > 0 Then
                maincad.読込履歴ToolStripMenuItem.Enabled = True
            End If
            maincad.編集ToolStripMenuItem.Enabled = True
            maincad.表示ToolStripMenuItem.Enabled = True
            maincad.環境設定ToolStripMenuItem.Enabled = True
            maincad.ヘルプToolStripMenuItem.Enabled = True

            If maincad.Combo接合部ＩＤ一覧.Visible = True Then
                maincad.Combo接合部ＩＤ一覧.Enabled = True
                maincad.Button部材初期値.Enabled = True
            End If

            ' The close position is saved in KoFormSettei(7, *).
            KoFormSettei(7, 0) = Me.Left
            KoFormSettei(7, 1) = Me.Top
            Application.DoEvents()

            maincad.Panel入力状態.Enabled = True
            maincad.GroupBox1.Enabled = True
            maincad.GroupBox2.Enabled = True
            maincad.ToolStrip1.Enabled = True
            maincad.main_bord.Enabled = True

            If FromZokuseiHensyu1 = 1 And GenTenSousaCHK = True Then
            End If


            ZokuseiHensyu1FormChk = False

            maincad.GamenSaihyoji() '再表示


        End If

    End Sub

    ''' <summary>
    ''' Sets HozonCHK and ModoruChk before it calls GentenIDOALL.
    ''' </summary>
    Private Sub GentenIDO()
        HozonCHK = True

        ModoruChk = True
        GentenIDOALL()

    End Sub

    Private Sub Text数字以外２_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) _
    Handles Text基準Ｙ.KeyPress, Text基準Ｘ.KeyPress, Text移動Ｙ.KeyPress, Text移動Ｘ.KeyPress, Text合計.KeyPress, _
        Text計算5.KeyPress, Text計算4.KeyPress, Text計算3.KeyPress, Text計算2.KeyPress, Text計算1.KeyPress


        ' Allows only digits, backspace, '.' and '-'. Other control keys are also blocked, because
        ' they fall outside 0–9.
        If (e.KeyChar < "0" Or "9" < e.KeyChar) AndAlso (e.KeyChar <> ControlChars.Back _
        And e.KeyChar <> "." And e.KeyChar <> "-") Then
            '押されたキーが 0～9以外で、バックスペースキーでなく、
            'コードが46のキー(「.」)でない時は、イベントをキャンセルする
            e.Handled = True
        End If


    End Sub

    ''' <summary>
    ''' One handler serves all three buttons, which are told apart by Tag: 1 stops the move timer, 2
    ''' starts picking the position on screen, and 0 checks and runs the move. After any of these
    ''' the form closes.
    ''' </summary>
    Private Sub Button設定_Click(sender As System.Object, e As System.EventArgs) Handles ButtonＯＫ.Click, Button図示.Click, Buttonキャンセル.Click


        If FromZokuseiHensyu1 = 0 Then

        ElseIf FromZokuseiHensyu1 = 1 Then
            If sender.tag = 1 Then
                GentenIDOChk = False
                maincad.Timer1.Enabled = False
            ElseIf sender.tag = 2 Then
                GenTenSousaCHK = True
                maincad.ToolStripStatusLabel1.Text = "　新しい原点の位置を指定"
                maincad.ToolStripStatusLabel2.Text = "原点移動"


            ElseIf sender.tag = 0 Then

                ' Val reads only the leading number, and an empty box counts as 0. The message
                ' calls 15000 "15 m", so an entry of 16000 or -16000 in either box shows the
                ' warning and keeps the form open.
                If Math.Abs(Val(Text移動Ｘ.Text)) > 15000 Or Math.Abs(Val(Text移動Ｙ.Text)) > 15000 Then
                    MessageBox.Show("１回に移動できる最大値は 15m 迄です。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Sub
                End If

                GentenIDOX = Val(Text移動Ｘ.Text)
                GentenIDOY = Val(Text移動Ｙ.Text)

                ' Cancelling here keeps the form open so the user can change the values.
                If MessageBox.Show("建物を移動します。" & Chr(13) & "Ｘ方向：　" & Text移動Ｘ.Text & Chr(13) & "Ｙ方向：　" & Text移動Ｙ.Text & Chr(13) & Chr(13) & "よろしいですか？", _
                               "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, _
                               MessageBoxDefaultButton.Button2) = DialogResult.No Then
                    Exit Sub
                End If

                ' A move of 0, 0 does nothing, but the form still closes below.
                If GentenIDOX = 0 And GentenIDOY = 0 Then
                Else
                    maincad.Timer1.Enabled = True
                    maincad.Timer1.Interval = 500

                    GentenIDO()
                    GentenIDOChk = True

                End If


            End If

        ElseIf FromZokuseiHensyu1 = 2 Then


        End If


        ' Tag 2 also gets here, so the form closes while GenTenSousaCHK stays True for picking the
        ' origin.
        Application.DoEvents()
        Me.Close()

    End Sub

    Private Sub Text基準Ｘ_Enter(sender As System.Object, e As System.EventArgs) Handles Text基準Ｙ.Enter, Text基準Ｘ.Enter, Text移動Ｙ.Enter, Text移動Ｘ.Enter, _
        Text合計.Enter, Text計算5.Enter, Text計算4.Enter, Text計算3.Enter, Text計算2.Enter, Text計算1.Enter
        ' Tags 1–4 are the reference and move boxes, and tags 21–26 are the calculation boxes and
        ' the total.
        If sender.tag = 1 Then
            Text基準Ｘ.SelectAll()
        ElseIf sender.tag = 2 Then
            Text基準Ｙ.SelectAll()
        ElseIf sender.tag = 3 Then
            Text移動Ｘ.SelectAll()
        ElseIf sender.tag = 4 Then
            Text移動Ｙ.SelectAll()

        ElseIf sender.tag = 21 Then
            Text計算1.SelectAll()
        ElseIf sender.tag = 22 Then
            Text計算2.SelectAll()
        ElseIf sender.tag = 23 Then
            Text計算3.SelectAll()
        ElseIf sender.tag = 24 Then
            Text計算4.SelectAll()
        ElseIf sender.tag = 25 Then
            Text計算5.SelectAll()
        ElseIf sender.tag = 26 Then
            Text合計.SelectAll()


        End If


        'マウスボタンが押されているかを調べる
        If MouseButtons <> Windows.Forms.MouseButtons.None Then
            'マウスボタンが押されていれば、
            'フラグをたてる
            m_bFlag = True
        End If

    End Sub

    ''' <summary>
    ''' Without this second SelectAll, the click that gave the box focus would put the caret where
    ''' the user clicked and undo the selection made in Enter.
    ''' </summary>
    Private Sub Text基準Ｘ_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Text基準Ｙ.MouseDown, Text基準Ｘ.MouseDown, _
        Text移動Ｙ.MouseDown, Text移動Ｘ.MouseDown, Text合計.MouseDown, _
        Text計算5.MouseDown, Text計算4.MouseDown, Text計算3.MouseDown, Text計算2.MouseDown, Text計算1.MouseDown


        If m_bFlag Then
            If sender.tag = 1 Then
                Text基準Ｘ.SelectAll()
            ElseIf sender.tag = 2 Then
                Text基準Ｙ.SelectAll()
            ElseIf sender.tag = 3 Then
                Text移動Ｘ.SelectAll()
            ElseIf sender.tag = 4 Then
                Text移動Ｙ.SelectAll()

            ElseIf sender.tag = 21 Then
                Text計算1.SelectAll()
            ElseIf sender.tag = 22 Then
                Text計算2.SelectAll()
            ElseIf sender.tag = 23 Then
                Text計算3.SelectAll()
            ElseIf sender.tag = 24 Then
                Text計算4.SelectAll()
            ElseIf sender.tag = 25 Then
                Text計算5.SelectAll()
            ElseIf sender.tag = 26 Then
                Text合計.SelectAll()

            End If

            ' Cleared after one use, so later clicks place the caret as usual.
            m_bFlag = False
        End If

    End Sub

    Private Sub Text計算1_TextChanged(sender As System.Object, e As System.EventArgs) Handles Text計算1.TextChanged, Text計算2.TextChanged, Text計算3.TextChanged, _
        Text計算4.TextChanged, Text計算5.TextChanged

        ' Any change in a calculation box recalculates the total. For example, "1.5", "2", "",
        ' "-3", "" gives 0.5. An edit typed straight into Text合計 stays only until the next change
        ' in one of these boxes.
        Text合計.Text = Val(Text計算1.Text) + Val(Text計算2.Text) + Val(Text計算3.Text) + Val(Text計算4.Text) + Val(Text計算5.Text)

    End Sub

    Private Sub Buttonクリア_Click(sender As System.Object, e As System.EventArgs) Handles Buttonクリア.Click

        ' Each assignment fires TextChanged, so the total ends at 0 once all five boxes are empty.
        Text計算1.Text = ""
        Text計算2.Text = ""
        Text計算3.Text = ""
        Text計算4.Text = ""
        Text計算5.Text = ""

    End Sub


End Class
