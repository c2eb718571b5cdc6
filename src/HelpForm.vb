''' <summary>
''' Shows a fixed block of help text beside the main window and keeps the shared HelpFormChk flag
''' True for as long as it is open. Load positions the form against maincad, sets the flag and fills
''' Textヘルプ. Closing by the button or any other way runs FormClosing, which clears the flag and
''' enables maincad again.
''' </summary>
Public Class HelpForm

    Private Sub HelpForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Centres the form horizontally on maincad. With maincad.Left 100, Width 1000 and this
        ' form 400 wide, Left = 100 + (1000 - 400) / 2 = 400. Int drops any half pixel before
        ' CInt.
        Me.Left = CInt(Int(maincad.Left + (maincad.Width - Me.Width) / 2))
        ' The vertical position is a fixed 100 pixels below maincad's top, not centred.
        Me.Top = maincad.Top + 100

        ' Stays True until FormClosing resets it. The help text that follows is a constant string,
        ' rebuilt on each Load.
        HelpFormChk = True

        'ヘルプメニューの各項目と同じ内容
        Textヘルプ.Text = "・詳細建物重量から各階重量" & vbCrLf & vbCrLf _
                      & "詳細建物重量から、各階重量の算定方法" & vbCrLf & vbCrLf _
                      & "３階建てを例とします。その他は、これに準じます。" & vbCrLf & vbCrLf _
                      & "Ｒ階重量＝Ｒ階屋根採用重量（小屋裏物置含む）" & vbCrLf _
                      & "　　　　　＋（３階外壁採用重量＋３階内壁採用重量）／２" & vbCrLf & vbCrLf _
                      & "３階重量＝（３階外壁採用重量＋３階内壁採用重量）／２" & vbCrLf _
                      & "　　　　　＋３階床採用重量＋３階バルコニー採用重量" & vbCrLf _
                      & "　　　　　＋２階屋根採用重量（小屋裏物置含む）" & vbCrLf _
                      & "　　　　　＋（２階外壁採用重量＋２階内壁採用重量）／２" & vbCrLf & vbCrLf _
                      & "２階重量＝（２階外壁採用重量＋２階内壁採用重量）／２" & vbCrLf _
                      & "　　　　　＋２階床採用重量＋２階バルコニー採用重量" & vbCrLf _
                      & "　　　　　＋１階屋根採用重量（小屋裏物置含む）" & vbCrLf _
                      & "　　　　　＋（１階外壁採用重量＋１階内壁採用重量）／２" & vbCrLf & vbCrLf _
                      & "１階重量＝（１階外壁採用重量＋１階内壁採用重量）／２" & vbCrLf _
                      & "　　　　　＋１階床採用重量" & vbCrLf & vbCrLf & vbCrLf _
                      & "・起動状態が、今までと違う場合" & vbCrLf & vbCrLf _
                      & "・起動時に、今までと違う画面や、読込・保存ができない等、" & vbCrLf _
                      & "　不具合を感じ場合" & vbCrLf _
                      & "・環境設定の内容で、変更できないような内容になった場合" & vbCrLf & vbCrLf _
                      & "「ファイル」「環境設定削除」より、現在の環境設定を削除し" & vbCrLf _
                      & "て、起動し直すと、デフォルトに戻りますが、それまで設定し" & vbCrLf _
                      & "た内容は、なくなりますので、再度、設定が必要となります。" & vbCrLf & vbCrLf _
                      & "この現象が出る場合は、ＨＤＤに不具合が生じているかもし" & vbCrLf _
                      & "れませんので、スキャンディスク等を考慮された方が、" & vbCrLf _
                      & "良いかもしれません。" & vbCrLf & vbCrLf & vbCrLf _
                      & "・入力時、赤枠・赤線が予定と違う位置の場合" & vbCrLf & vbCrLf _
                      & "Windows10で画面表示を、125%以上に設定している場合、" & vbCrLf _
                      & "床・壁等の入力で、マウスの指示が予定外に表示されます。" & vbCrLf & vbCrLf _
                      & "「環境設定」「Windows画面表示」で変更すると、" & vbCrLf _
                      & "予定の位置に表示されます。" & vbCrLf _
                      & "ディスプレイの種類により、この補正ができない場合もあります。" & vbCrLf & vbCrLf _
                      & "その他のWindowsでは、有効でないと思われます。" & vbCrLf & vbCrLf & vbCrLf _
                      & "プログラム使用上の免責" & vbCrLf & vbCrLf _
                      & "このプログラムを使って生じた金銭的なトラブルまでは" & vbCrLf _
                      & "関知しませんのでご了承下さい。" & vbCrLf & vbCrLf _
                      & "このプログラムをインストール等した際に、Ｗｉｎｄｏｗｓ" & vbCrLf _
                      & "自体が動かなくなったり、その他のプログラムが動かなく" & vbCrLf _
                      & "なっても、当方には責任はありませんので、" & vbCrLf _
                      & "各自で修復して下さい。" & vbCrLf & vbCrLf _
                      & "当方の責任は、プログラム上のバグの修正のみ" & vbCrLf _
                      & "とさせていただきます。"

    End Sub

    Private Sub HelpForm_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' Cleared here rather than in the button handler, so closing from the title bar resets it
        ' too.
        HelpFormChk = False
        ' Enables maincad again so the main window takes input after the help closes.
        maincad.Enabled = True
    End Sub

    Private Sub Button終了_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button終了.Click
        ' Close raises FormClosing, which does the clean-up.
        Me.Close()
    End Sub
End Class
