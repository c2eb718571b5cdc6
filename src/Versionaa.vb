''' <summary>
''' An about and registration dialog that shows the version and whether the copy is the trial
''' (PTypeChk 1) or full (PTypeChk 10) edition, and lets a trial user register. The registration key
''' typed into Text登録PC is cut down, reordered and checked against Time_PASSWORD; on a match it is
''' saved with SaveSetting and the dialog switches to its full-edition layout. Height 270 or 350
''' hides or shows the key entry area, and width 362 or 700 hides or shows a purchase-mail template.
''' VersionFormChk marks the dialog as open until FormClosing clears it and re-enables maincad.
''' </summary>
Public Class Versionaa

    Private Sub Versionaa_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.Width = 362
        Me.Height = 270

        ' Centres the dialog horizontally over maincad and places it 100 pixels below maincad's
        ' top edge.
        Me.Left = CInt(Int(maincad.Left + (maincad.Width - Me.Width) / 2))
        Me.Top = maincad.Top + 100

        Labelバージョン.Text = VERSION & VERSIONSUB

        VersionFormChk = True

        ' Only the values 1 and 10 change the labels; any other PTypeChk leaves the designer text.
        If PTypeChk = 1 Then
            Label仕様２.Text = "体 験 版"
        End If
        If PTypeChk = 10 Then
            Label仕様２.Text = "正 規 版"
        End If

        If PTypeChk = 1 Then
            LabelHASP.Text = "特定ＰＣ請求キー"
            Text請求PC.Text = CStr(Time_PASSWORD(1))
        ElseIf PTypeChk = 10 Then
            Text請求PC.Text = "ソフトウエアプロテクト版"
            LabelHASP.Visible = False
            Button登録表示.Visible = False
            Buttonメール添付内容作成.Visible = False
            Label5.Visible = False
            Text登録PC.Visible = False
        End If

        'リンクラベルの初期化
        LinkLabel1.Links.Add(0, 33, "www.structure-app.example/index.htm") 'リンクの追加
        'Textメールアドレス
        TextBox1.Text = "info@structure-app.example"

        '-----------------------------------------------------------------------------
        ListBox1.Items.Clear()
        ListBox1.Items.Add("////////////////////////////////////////////////////////////////")
        ListBox1.Items.Add("1. ソフトウェア名　　：　「倒壊解析Converter for wallstat」")
        ListBox1.Items.Add("2. 振り込んだ日　　　：  　　年  月  日")
        ListBox1.Items.Add("3. 振り込み人名　　　：　")
        ListBox1.Items.Add("4. 振り込み金額　　　：　11,000円(消費税10%含む)")
        ListBox1.Items.Add("5. 登録者名　　　　　：　")
        ListBox1.Items.Add("6. メールアドレス　　：　")
        ' The purchase-mail template carries the same request key, Time_PASSWORD(1), that trial
        ' mode shows in Text請求PC.
        ListBox1.Items.Add("7. 特定PC請求キー　　：　" & Time_PASSWORD(1))
        ListBox1.Items.Add("////////////////////////////////////////////////////////////////")
        ListBox1.Items.Add("消費税が変更された場合は、再計算が必要です。")

    End Sub

    Private Sub Versionaa_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        VersionFormChk = False
        maincad.Enabled = True
    End Sub

    '---------------------------------------------------------------------------------------------
    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        Dim urls As String
        ' Any failure while reading the link or launching it jumps to L0, so a click that cannot
        ' open anything does nothing.
        On Error GoTo L0
        urls = LinkLabel1.Links(0).LinkData.ToString
        System.Diagnostics.Process.Start(urls)
L0:
    End Sub

    Private Sub Button登録表示_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button登録表示.Click

        ' The current height is the toggle state, so other code that changes Height away from 270
        ' or 350 changes which branch runs next.
        If Me.Height = 270 Then
            Me.Height = 350
            Button登録表示.Text = "登録欄非表示"
            Label5.Visible = True
            Text登録PC.Visible = True
            Button登録.Visible = True

            MessageBox.Show("Windowsの「デスクトップのカスタマイズ」で、" & vbCr & _
                            "テキスト文字表示を125%・150%にされている場合、" & vbCr & _
                            "登録欄が表示できない場合があります。" & vbCr & vbCr & _
                            "操作に困る場合は、カスタマイズを、" & vbCr & _
                            "規定（100%）に戻して下さい。", "注意", _
                            MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Else
            Me.Height = 270
            Button登録表示.Text = "登録欄表示"
            Label5.Visible = False
            Text登録PC.Visible = False
            Button登録.Visible = False
        End If

    End Sub

    Private Sub Button登録_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button登録.Click

        Dim kk As Integer
        Dim validstr As String
        Dim str0 As String
        Dim str1 As String
        Dim str2 As String

        str0 = Trim(Text登録PC.Text)

        ' An empty entry exits without any message, and PTypeChk is not touched.
        If str0 = "" Then
            Exit Sub
        End If

        MessageBox.Show("特定ＰＣ解除キーの登録を行います。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)

        validstr = ""
        str1 = ""
        str2 = ""
        ' PTypeChk is reset to trial before checking, so every early error exit below leaves the
        ' program in trial mode.
        PTypeChk = 1

        If InStr(str0, "#") = 0 Then
            MessageBox.Show("特定ＰＣ解除キーに誤りがあります。", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        ' Everything after the first "#" is dropped, but the "#" itself is kept. This means
        ' abdTvPw can only match below if it ends in "#".
        str0 = Strings.Left(str0, InStr(str0, "#"))

        If Strings.Left(str0, 5) <> abcTvPw Then
            MessageBox.Show("特定ＰＣ解除キーに誤りがあります。", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        If Strings.Right(str0, 3) <> abdTvPw Then
            MessageBox.Show("特定ＰＣ解除キーに誤りがあります。", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        PASSWORD1 = str0
        ' Drops the five-character prefix. If the remainder ends in the suffix, it is cut at the
        ' first place the suffix occurs.
        str1 = Mid(str0, 6)

        If Strings.Right(str1, 3) = abdTvPw Then
            validstr = Strings.Left(str1, InStr(str1, abdTvPw) - 1)
            str1 = validstr
            validstr = ""
        End If

        For kk = 1 To Len(str1)
            str0 = Mid(str1, kk, 1)
            If str0 <> "-" Then
                validstr = validstr & str0
            End If
        Next

        str1 = ""
        str2 = ""

        For kk = 1 To Len(validstr) Step 2
            ' Each two-digit pair is read as a character code, for example "49" becomes ChrW(49),
            ' which is "1". The joined characters are then halved as a number.
            str1 = str1 & ChrW(CInt(Mid(validstr, kk, 2)))
        Next
        str1 = Trim(Str(Val(str1) / 2))

        ' Rebuilds the value from two-character chunks in the order 1, 3, 4, 2. For example,
        ' "12345678" becomes "12567834".
        str2 = str2 & Mid(str1, 1, 2)
        str2 = str2 & Mid(str1, 5, 2)
        str2 = str2 & Mid(str1, 7, 2)
        str2 = str2 & Mid(str1, 3, 2)

        If Strings.Right(PASSWORD1, 3) = abdTvPw Then
            validstr = Trim(Str(Val(str2) - TagWbb))
        End If

        ' Left-pads to eight digits, for example "1234567" becomes "01234567", so the chunk
        ' positions used below always exist.
        If Len(validstr) < 8 Then
            For kk = 1 To 8 - Len(validstr)
                validstr = "0" & validstr
            Next
        End If

        str1 = ""
        ' Reorders the chunks again, this time as 1, 4, 3, 2. For example, "12567834" becomes
        ' "12347856". The result is tripled and padded to eight digits before it is compared.
        str1 = str1 & Mid(validstr, 1, 2)
        str1 = str1 & Mid(validstr, 7, 2)
        str1 = str1 & Mid(validstr, 5, 2)
        str1 = str1 & Mid(validstr, 3, 2)

        str1 = Trim(Str(Val(str1) * 3))

        If Len(str1) < 8 Then
            For kk = 1 To 8 - Len(str1)
                str1 = "0" & str1
            Next
        End If

        ' A key is accepted only when the result equals both Time_PASSWORD(0) and
        ' Time_PASSWORD(3).
        If Str(str1) = Str(Time_PASSWORD(0)) And Str(str1) = Str(Time_PASSWORD(3)) Then

            MessageBox.Show("ご登録、ありがとうございました。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
            PTypeChk = 10

            Label仕様２.Text = "正 規 版"
            Text請求PC.Text = "ソフトウエアプロテクト版"
            LabelHASP.Visible = False
            Text登録PC.Visible = False
            Button登録表示.Visible = False
            Buttonメール添付内容作成.Visible = False

            Me.Height = 270

            ' Persists the accepted key under the RG1REED/RG2REED/RG3REED settings path. A failed
            ' key instead clears PASSWORD1.
            SaveSetting(RG1REED, RG2REED, RG3REED, PASSWORD1)

        Else

            PASSWORD1 = ""
            PTypeChk = 1

        End If

        If PTypeChk <> 10 Then
            MessageBox.Show("登録できません。" & vbCr & vbCr & _
                            "ＰＣに表示される特定ＰＣ請求キーと、" & vbCr & _
                            "解除キーを作成する元の特定ＰＣ請求キーが、" & vbCr & _
                            "違ってます。" & vbCr & vbCr & _
                            "ユーザー様の転記ミスです。", "注意", _
                            MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

    End Sub

    Private Sub Buttonメール添付内容作成_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Buttonメール添付内容作成.Click

        ' Widening to 700 reveals the template list and its buttons. Both ButtonCopy and Button戻る
        ' restore width 362.
        Me.Width = 700
        ListBox1.Visible = True
        ButtonCopy.Visible = True
        Button戻る.Visible = True

    End Sub

    Private Sub ButtonCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCopy.Click

        Dim i As Integer
        Dim cstring As String

        cstring = ""

        For i = 0 To ListBox1.Items.Count - 1
            cstring = cstring & ListBox1.Items(i).ToString & vbCrLf
        Next i

        ' Each list line is joined with CRLF. Passing True keeps the text on the clipboard after
        ' the program exits.
        Clipboard.SetDataObject(cstring, True)

        Me.Width = 362
        ListBox1.Visible = False
        ButtonCopy.Visible = False
        Button戻る.Visible = False

        MessageBox.Show("購入時のメール送信要領を、" & vbCr & _
                        "クリップボードに作成しました。" & vbCr & vbCr & _
                        "使用するメーラーを開いて、" & vbCr & _
                        "右クリック「貼付」で、送信要領が" & vbCr & _
                        "書かれます。", "情報", _
                        MessageBoxButtons.OK, MessageBoxIcon.Information)

    End Sub

    Private Sub Button戻る_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button戻る.Click
        Me.Width = 362
        ListBox1.Visible = False
        ButtonCopy.Visible = False
        Button戻る.Visible = False
    End Sub

    Private Sub Text請求PC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Text請求PC.Click
        Text請求PC.SelectAll()
    End Sub
End Class
