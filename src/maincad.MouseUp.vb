Partial Public Class maincad
    Inherits System.Windows.Forms.Form

#Region "マウスボタンを放した時の処理（作図）"

    ''' <summary>
    ''' Every click on the board takes effect here, when the button is released. WX and WY are
    ''' worked out from the release point exactly as MouseDown does (unsnapped, cut to 0.1). The
    ''' delete, move, copy, edit and parallel-copy tools go to 編集系MouseUp; the drawing tools are
    ''' handled below: the first left click fixes the start point (drawFlag), the second one snaps
    ''' the end point and appends the member as the last row of its table, so １つ戻る takes it
    ''' back. A right click drops a pending start point, or closes an area polygon.
    ''' </summary>
    Private Sub main_bord_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles main_bord.MouseUp
        Dim xl As Integer, yl As Integer

        '概要表示・原点指定中・ボード無効の時は何もしない
        If ToolStrip概要.Checked Or JikuHyoji = 4 Or main_bord.Enabled = False _
           Or (FromZokuseiHensyu1 = 1 And ZokuseiHensyu1FormChk) Then
            bDown = False
            Exit Sub
        End If

        '座標変換（MouseDown と同じ）
        w = Int(main_bord.Width / scaleFactor)
        h = Int(main_bord.Height / scaleFactor)
        xl = Int(-w / 2 - w * GentenX)
        yl = Int(h / 2 + h * GentenY)
        WX = e.X / scaleFactor + xl
        WY = yl - e.Y / scaleFactor
        WX = Fix(WX * 10) / 10
        WY = Fix(WY * 10) / 10

        '削除・エリア削除・移動・複写・編集・編集2・平行複写
        If WorkStyle = 1 Or WorkStyle = 2 Or WorkStyle = 4 Or WorkStyle = 5 Or WorkStyle = 6 _
           Or WorkStyle = 112 Or WorkStyle = 18 Then
            Call 編集系MouseUp(e)
            main_bord.Focus()
            Exit Sub
        End If

        Select Case e.Button
            Case MouseButtons.Left
                Select Case WorkStyle
                    Case 0, 20, 28, 29, 36, 37, 42 To 48, 69 '補助線・横架材・壁長・筋かい・壁・制振壁
                        Call 線入力クリック()
                    Case 3, 300 '水平構面・表示座標範囲
                        Call 四角入力クリック()
                    Case 25, 26, 27, 30 '床面積・バルコニー・小屋裏・屋根
                        If WorkSentakuSyile = 11 Then Call 多角形点入力()
                    Case 19 '独立柱
                        Call 独立柱入力()
                    Case 34 '基準点
                        Call 基準点入力()
                End Select

            Case MouseButtons.Right
                Select Case WorkStyle
                    Case 25, 26, 27, 30
                        '閉じる前の点で右クリックし確定
                        If WorkSentakuSyile = 11 Then Call 多角形確定()
                    Case 0, 3, 20, 28, 29, 36, 37, 42 To 48, 69, 300
                        '始点の取り消し
                        If drawFlag = True Then
                            If ptEnd.X <> -500000 Then DrawRubberLine(ptStart, ptEnd)
                            drawFlag = False
                            ptEnd = New Point(-500000, -500000)
                            If WorkStyle = 0 Then Call 補助線オフセット非表示()
                            ToolStripStatusLabel1.Text = 作図始点表示()
                        End If
                End Select
        End Select

        main_bord.Focus()
    End Sub

    ''' <summary>
    ''' Two-click tools: the first click keeps the snapped start point, the second snaps the end
    ''' point (still with drawFlag set, so 直角点 drops its perpendicular from the start) and
    ''' stores the line. A refused end point leaves the start point pending.
    ''' </summary>
    Private Sub 線入力クリック()
        Dim X1 As Object, Y1 As Object, X2 As Object, Y2 As Object

        Call PointStyleSelect()

        If drawFlag = False Then
            '始点
            PX1 = 作図丸め(WX)
            PY1 = 作図丸め(WY)
            ptStart = 作図画素(PX1, PY1)
            drawFlag = True
            ptEnd = New Point(-500000, -500000)
            If WorkStyle = 0 Then Call 補助線オフセット表示()
            ToolStripStatusLabel1.Text = "　終点を左クリック　取り消しは、右クリック"
            LabelＸ座標.Text = PX1
            LabelＹ座標.Text = PY1
            Exit Sub
        End If

        '終点
        X1 = PX1 : Y1 = PY1
        X2 = 作図丸め(WX) : Y2 = 作図丸め(WY)
        '水平垂直（補助線のみ）
        If WorkStyle = 0 And ShiftDownChk Then
            If Math.Abs(X2 - X1) <= Math.Abs(Y2 - Y1) Then
                X2 = X1
            Else
                Y2 = Y1
            End If
        End If
        '壁・制振壁・筋かいはＲ階に置かない
        If Kaisu = 4 And ((WorkStyle >= 42 And WorkStyle <= 48) Or WorkStyle = 36 Or WorkStyle = 69) Then
            Console.Beep()
            Exit Sub
        End If
        '長さ０は不可
        If Math.Abs(X2 - X1) < 0.1 And Math.Abs(Y2 - Y1) < 0.1 Then
            Console.Beep()
            Exit Sub
        End If

        If ptEnd.X <> -500000 Then DrawRubberLine(ptStart, ptEnd)
        ptEnd = New Point(-500000, -500000)

        If WorkStyle = 0 Then
            '補助線：水平・垂直はそろえ、主方向の小さい方を始点にする（補助線書込）
            If 作図行追加(X1, Y1, X2, Y2) = False Then Exit Sub
            Call 補助線書込(HojosenCount - 1, X1, Y1, X2, Y2)
            Call 補助線オフセット非表示()
        Else
            '線分の向きをそろえる（縦：Ｙ昇順、横：Ｘ昇順、斜め：Ｙ昇順）
            ZahyoChi(0) = Kaisu
            ZahyoChi(1) = X1 : ZahyoChi(2) = Y1 : ZahyoChi(3) = X2 : ZahyoChi(4) = Y2
            Call LineNyuryoku2()

            '壁・制振壁・筋かいは両端に柱が必要
            If (WorkStyle >= 42 And WorkStyle <= 48) Or WorkStyle = 36 Or WorkStyle = 69 Then
                ZahyoChi(1) = ModoriChi(1) : ZahyoChi(2) = ModoriChi(2)
                ZahyoChi(3) = ModoriChi(3) : ZahyoChi(4) = ModoriChi(4)
                ModoriChi(0) = 0
                Call 柱有無確認()
                If ModoriChi(0) < 2 Then
                    Console.Beep()
                    MessageBox.Show("両端に柱がありません。", "作図不能", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Sub
                End If
            End If

            If 作図行追加(ModoriChi(1), ModoriChi(2), ModoriChi(3), ModoriChi(4)) = False Then Exit Sub
        End If

        drawFlag = False
        PX3 = X2
        PY3 = Y2
        LabelＸ座標.Text = X2
        LabelＹ座標.Text = Y2
        Call 作図後処理()
    End Sub

    ''' <summary>
    ''' 水平構面 (3) and 表示座標範囲 (300): two clicks at opposite corners. Floors are stored
    ''' as min/max corners (LineSarch tests containment that way); the display range replaces
    ''' the four edges in KyokaiData.
    ''' </summary>
    Private Sub 四角入力クリック()
        Dim X1 As Object, Y1 As Object, X2 As Object, Y2 As Object
        Dim i As Integer, j As Integer

        Call PointStyleSelect()
        WX = 作図丸め(WX)
        WY = 作図丸め(WY)

        If drawFlag = False Then
            PX1 = WX
            PY1 = WY
            ptStart = 作図画素(PX1, PY1)
            drawFlag = True
            ptEnd = New Point(-500000, -500000)
            If WorkStyle = 3 Then
                ToolStripStatusLabel1.Text = "　四角の終点を左クリック　取り消しは、右クリック"
            Else
                ToolStripStatusLabel1.Text = "　終点を左クリック　取り消しは、右クリック"
            End If
            LabelＸ座標.Text = WX
            LabelＹ座標.Text = WY
            Exit Sub
        End If

        If PX1 < WX Then
            X1 = PX1 : X2 = WX
        Else
            X1 = WX : X2 = PX1
        End If
        If PY1 < WY Then
            Y1 = PY1 : Y2 = WY
        Else
            Y1 = WY : Y2 = PY1
        End If
        '幅・奥行０は不可
        If X1 = X2 Or Y1 = Y2 Then
            Console.Beep()
            Exit Sub
        End If

        If ptEnd.X <> -500000 Then DrawRubberLine(ptStart, ptEnd)
        ptEnd = New Point(-500000, -500000)

        If WorkStyle = 3 Then
            If 作図行追加(X1, Y1, X2, Y2) = False Then Exit Sub
        Else
            '表示座標範囲は１つだけ（上書き）
            For i = 0 To 4
                For j = 0 To 4
                    KyokaiData(i, j) = 0
                Next
            Next
            KyokaiData(1, 0) = 1000
            KyokaiData(1, 1) = X1 : KyokaiData(1, 2) = Y1 : KyokaiData(1, 3) = X2 : KyokaiData(1, 4) = Y1
            KyokaiData(2, 1) = X2 : KyokaiData(2, 2) = Y1 : KyokaiData(2, 3) = X2 : KyokaiData(2, 4) = Y2
            KyokaiData(3, 1) = X2 : KyokaiData(3, 2) = Y2 : KyokaiData(3, 3) = X1 : KyokaiData(3, 4) = Y2
            KyokaiData(4, 1) = X1 : KyokaiData(4, 2) = Y2 : KyokaiData(4, 3) = X1 : KyokaiData(4, 4) = Y1
            表示座標範囲線削除ToolStripMenuItem.Enabled = True
        End If

        drawFlag = False
        PX3 = WX
        PY3 = WY
        LabelＸ座標.Text = WX
        LabelＹ座標.Text = WY
        Call 作図後処理()
    End Sub

    ''' <summary>
    ''' 独立柱 (19): one click places a column at the snapped point shifted by the offsets typed
    ''' in the 補助座標 panel. drawFlag and ptSakuzu(0) belong to that offset preview and stay.
    ''' </summary>
    Private Sub 独立柱入力()
        Dim X As Object, Y As Object
        Dim i As Integer

        Call PointStyleSelect()
        X = 作図丸め(WX + Val(Text属性移動Ｘ.Text))
        Y = 作図丸め(WY + Val(Text属性移動Ｙ.Text))
        'Ｒ階は下階柱の表示のみ
        If Kaisu = 4 Then
            Console.Beep()
            Exit Sub
        End If

        If ptEnd.X <> -500000 Then DrawRubberLine(ptStart, ptEnd)
        ptEnd = New Point(-500000, -500000)

        '重複確認（２階では通し柱も）
        For i = 0 To HashiraCount - 1
            If HashiraData(i, 0) = Kaisu Or (Kaisu = 2 And HashiraData(i, 0) = 1 And HashiraData(i, 14) = 100) Then
                If Math.Abs(HashiraData(i, 1) - X) <= SakuzuGosa And Math.Abs(HashiraData(i, 2) - Y) <= SakuzuGosa Then
                    MessageBox.Show("既入力柱と重複するので、無視します。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Sub
                End If
            End If
        Next

        If 作図行追加(X, Y, X, Y) = False Then Exit Sub

        PX3 = X
        PY3 = Y
        LabelＸ座標.Text = X
        LabelＹ座標.Text = Y
        Call 作図後処理()
    End Sub

    ''' <summary>
    ''' 基準点 (34): the reference point of the wallstat export, kept in metres.
    ''' </summary>
    Private Sub 基準点入力()
        Call PointStyleSelect()
        WX = 作図丸め(WX)
        WY = 作図丸め(WY)
        KijuntenData(0) = 1
        KijuntenData(1) = WX / 1000
        KijuntenData(2) = WY / 1000
        PX3 = WX
        PY3 = WY
        LabelＸ座標.Text = WX
        LabelＹ座標.Text = WY
        Call 作図後処理()
    End Sub

    ''' <summary>
    ''' Area polygons (25/26/27/30): each left click adds a vertex in TakakuX/TakakuY(1 ..
    ''' TakakuCount - 1); the edges drawn so far are painted by SankakuPaint2.
    ''' </summary>
    Private Sub 多角形点入力()
        Call PointStyleSelect()
        WX = 作図丸め(WX)
        WY = 作図丸め(WY)

        If TakakuNyurokuChk = False Or drawFlag = False Then
            '最初の点
            TakakuX(1) = WX
            TakakuY(1) = WY
            TakakuCount = 2
            TakakuNyurokuChk = True
            Sankaku = 0
        Else
            '直前の点と同じ点は無視
            If WX = TakakuX(TakakuCount - 1) And WY = TakakuY(TakakuCount - 1) Then Exit Sub
            '右クリックの点の分を残す
            If TakakuCount >= 100 Then
                Console.Beep()
                Exit Sub
            End If
            If ptEnd.X <> -500000 Then DrawRubberLine(ptStart, ptEnd)
            TakakuX(TakakuCount) = WX
            TakakuY(TakakuCount) = WY
            TakakuCount = TakakuCount + 1
            Sankaku = 1
        End If

        PX1 = WX
        PY1 = WY
        ptStart = 作図画素(WX, WY)
        If TakakuCount = 2 Then
            ptTotyu = main_bord.PointToScreen(ptStart)
            KakudaiKaisu = 0
        End If
        drawFlag = True
        ptEnd = New Point(-500000, -500000)
        LabelＸ座標.Text = WX
        LabelＹ座標.Text = WY
        ToolStrip戻る.Enabled = True
        戻るToolStripMenuItem.Enabled = True
        If TakakuCount > 2 Then
            GamenSaihyoji()
            main_bord.Refresh()
        End If
    End Sub

    ''' <summary>
    ''' Right click on a polygon: the point is the last vertex unless it lies on the last or the
    ''' first one. Needs three vertices; stores one MensekiData row per edge in drawing order,
    ''' the last edge back to vertex 1, all in a new group.
    ''' </summary>
    Private Sub 多角形確定()
        Dim n As Integer, i As Integer, k As Integer
        Dim Tuika As Boolean

        If TakakuNyurokuChk = False Or drawFlag = False Then Exit Sub

        Call PointStyleSelect()
        WX = 作図丸め(WX)
        WY = 作図丸め(WY)
        n = TakakuCount - 1
        Tuika = True
        If Math.Abs(WX - TakakuX(n)) <= SakuzuGosa And Math.Abs(WY - TakakuY(n)) <= SakuzuGosa Then Tuika = False
        If Math.Abs(WX - TakakuX(1)) <= SakuzuGosa And Math.Abs(WY - TakakuY(1)) <= SakuzuGosa Then Tuika = False
        If Tuika Then n = n + 1
        If n < 3 Then
            Console.Beep()
            Exit Sub
        End If
        If MensekiCount + n > 200 Then
            MessageBox.Show("ＤＡＴＡが、許容値に達しています。", "作図不能", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        If ptEnd.X <> -500000 Then DrawRubberLine(ptStart, ptEnd)
        If Tuika Then
            TakakuX(TakakuCount) = WX
            TakakuY(TakakuCount) = WY
            TakakuCount = TakakuCount + 1
        End If

        KobetuMensekiCount = KobetuMensekiCount + 1
        For i = 1 To n
            If i = n Then
                k = 1
            Else
                k = i + 1
            End If
            MensekiData(MensekiCount, 0) = Kaisu
            MensekiData(MensekiCount, 1) = TakakuX(i)
            MensekiData(MensekiCount, 2) = TakakuY(i)
            MensekiData(MensekiCount, 3) = 0
            MensekiData(MensekiCount, 4) = TakakuX(k)
            MensekiData(MensekiCount, 5) = TakakuY(k)
            MensekiData(MensekiCount, 6) = 0
            ' 1 床面積、2 バルコニー、3 小屋裏、4 屋根
            Select Case WorkStyle
                Case 25 : MensekiData(MensekiCount, 7) = 1
                Case 26 : MensekiData(MensekiCount, 7) = 2
                Case 27 : MensekiData(MensekiCount, 7) = 3
                Case 30 : MensekiData(MensekiCount, 7) = 4
            End Select
            MensekiData(MensekiCount, 8) = KobetuMensekiCount
            MensekiData(MensekiCount, 9) = 0
            MensekiCount = MensekiCount + 1
        Next

        TakakuNyurokuChk = False
        TakakuCount = 0
        Sankaku = 0
        drawFlag = False
        PX3 = WX
        PY3 = WY
        LabelＸ座標.Text = WX
        LabelＹ座標.Text = WY
        Call 作図後処理()
    End Sub

    ''' <summary>
    ''' Appends the member drawn with the current tool as the last row of its table: (X1, Y1) -
    ''' (X2, Y2) already snapped and ordered (a column has both ends equal). IDs come from the
    ''' ID picked in the toolbar list (Setugobuselect) or the 部材初期値 panel, sizes "幅*せい"
    ''' are split at "*", Z from the storey heights. False (after a message) when an ID or size is
    ''' not set or the table is full.
    ''' </summary>
    Private Function 作図行追加(ByVal X1 As Object, ByVal Y1 As Object, ByVal X2 As Object, ByVal Y2 As Object) As Boolean
        Dim Tbl(,) As Object = Nothing
        Dim N As Integer, Genkai As Integer, j As Integer
        Dim R(19) As Object
        Dim OK As Boolean = True
        Dim Sunpo As String = ""
        Dim H1 As Single = Val(Text１階高.Text), H2 As Single = Val(Text２階高.Text), H3 As Single = Val(Text３階高.Text)
        Dim Yuka As Single, Takasa As Single

        '階の床高さと階高（Ｒ階は屋根の高さ）
        Select Case Kaisu
            Case 1 : Yuka = 0 : Takasa = H1
            Case 2 : Yuka = H1 : Takasa = H2
            Case 3 : Yuka = H1 + H2 : Takasa = H3
            Case Else
                If Kaidate = 0 Then
                    Yuka = H1
                ElseIf Kaidate = 1 Then
                    Yuka = H1 + H2
                Else
                    Yuka = H1 + H2 + H3
                End If
                Takasa = 0
        End Select

        For j = 0 To 19
            R(j) = 0
        Next
        R(0) = Kaisu
        R(1) = 作図丸め(X1) : R(2) = 作図丸め(Y1)
        R(4) = 作図丸め(X2) : R(5) = 作図丸め(Y2)
        '柱・壁・筋かい・制振壁は床から階高まで、横架材・水平構面は床の高さ
        R(3) = Yuka
        R(6) = Yuka + Takasa

        Select Case WorkStyle
            Case 0 '補助線
                Tbl = HojosenData : N = HojosenCount : Genkai = 199
                R(3) = 0 : R(6) = 0
            Case 3 '水平構面
                If WorkSentakuSyile = 13 Then
                    Tbl = Yuka2Data : N = Yuka2Count
                Else
                    Tbl = YukaData : N = YukaCount
                End If
                Genkai = 500
                R(6) = Yuka
                R(7) = 作図ＩＤ(Combo床パラＩＤ.Text)
                R(17) = "" : R(18) = ""
                OK = 作図ＩＤ有(R(7))
            Case 19 '独立柱
                Tbl = HashiraData : N = HashiraCount : Genkai = 500
                OK = 作図寸法分割(Combo柱部材寸法.Text, R(9), R(10))
                R(11) = Combo柱パラＩＤ.Text
                R(12) = 作図ＩＤ(Combo柱両端接合パラＩＤ.Text)
                R(13) = R(12)
                OK = OK And 作図ＩＤ有(R(11)) And 作図ＩＤ有(R(12))
            Case 20, 37 '横架材（１階は土台）
                Tbl = OukaZaiData : N = OukaZaiCount : Genkai = 800
                R(6) = Yuka
                Select Case Kaisu
                    Case 1 : Sunpo = Combo土台部材寸法.Text
                    Case 2 : Sunpo = Combo２階梁材寸法.Text
                    Case 3 : Sunpo = Combo３階梁材寸法.Text
                    Case Else : Sunpo = ComboＲ階梁材寸法.Text
                End Select
                OK = 作図寸法分割(Sunpo, R(9), R(10))
                If Kaisu = 1 Then
                    R(11) = Combo土台横架材パラＩＤ.Text
                Else
                    R(11) = Combo横架材パラＩＤ.Text
                End If
                R(12) = 作図ＩＤ(Combo横架材両端接合パラＩＤ.Text)
                R(13) = R(12)
                R(17) = "" : R(18) = ""
                OK = OK And 作図ＩＤ有(R(11)) And 作図ＩＤ有(R(12))
            Case 28, 29 '外壁長・内壁長
                Tbl = KabetyoData : N = KabetyoCount : Genkai = 200
                R(3) = 0 : R(6) = 0
                If WorkStyle = 28 Then
                    R(7) = 1
                Else
                    R(7) = 2
                End If
            Case 36, 69 '筋かい（たすき 3、片 1）
                Tbl = SujikaiData : N = SujikaiCount : Genkai = 500
                If Trim(Setugobuselect) <> "" Then
                    R(7) = Trim(Setugobuselect)
                ElseIf Combo筋かいパラＩＤ.Text = "読込DATAより作成" Then
                    'ＩＤ 602 の項目
                    R(7) = ""
                    For j = 0 To Combo筋かいパラＩＤ.Items.Count - 1
                        Sunpo = Combo筋かいパラＩＤ.Items(j).ToString
                        If InStr(Sunpo, "  ") > 0 AndAlso Microsoft.VisualBasic.Left(Sunpo, InStr(Sunpo, "  ") - 1) = "602" Then
                            R(7) = Sunpo
                            Exit For
                        End If
                    Next
                Else
                    R(7) = Combo筋かいパラＩＤ.Text
                End If
                If WorkStyle = 36 Then
                    R(8) = 3
                Else
                    R(8) = 1
                End If
                OK = 作図ＩＤ有(R(7))
            Case 42 To 47 '壁（種類 0 耐力壁～5 小窓）
                If WorkSentakuSyile = 9 Then
                    Tbl = Kabe2Data : N = Kabe2Count
                ElseIf WorkSentakuSyile = 14 Then
                    Tbl = Kabe3Data : N = Kabe3Count
                Else
                    Tbl = Kabe1Data : N = Kabe1Count
                End If
                Genkai = 500
                R(14) = 47 - WorkStyle
                Select Case WorkStyle
                    Case 47 : R(7) = 作図ＩＤ(Combo壁パラＩＤ.Text)
                    Case 46 : R(7) = 作図ＩＤ(Combo準壁パラＩＤ.Text)
                    Case Else
                        R(7) = 作図ＩＤ(Combo有開口壁パラＩＤ.Text)
                        '腰壁高・建具高
                        Select Case WorkStyle
                            Case 45 : R(8) = Val(Text掃出窓下.Text) : R(9) = Val(Text掃出建具.Text)
                            Case 44 : R(8) = Val(Text窓大窓下.Text) : R(9) = Val(Text窓大建具.Text)
                            Case 43 : R(8) = Val(Text窓中窓下.Text) : R(9) = Val(Text窓中建具.Text)
                            Case 42 : R(8) = Val(Text窓小窓下.Text) : R(9) = Val(Text窓小建具.Text)
                        End Select
                        OK = 作図寸法分割(Combo窓上下端材寸法.Text, R(10), R(11))
                        R(12) = Combo窓上下端材パラＩＤ.Text
                        R(13) = Combo窓上下端材両端接合パラＩＤ.Text
                        OK = OK And 作図ＩＤ有(R(12)) And 作図ＩＤ有(R(13))
                End Select
                OK = OK And 作図ＩＤ有(R(7))
            Case 48 '制振壁
                Tbl = SeisinData : N = SeisinCount : Genkai = 100
                R(7) = 作図ＩＤ(Combo制震壁パラＩＤ.Text)
                OK = 作図ＩＤ有(R(7))
        End Select
        If Tbl Is Nothing Then Return False

        If OK = False Then
            Console.Beep()
            MessageBox.Show("部材初期値のパラメータＩＤ・部材寸法が設定されていません。", "作図不能", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        End If
        If N >= Genkai Then
            If WorkStyle = 3 And WorkSentakuSyile = 13 Then
                MessageBox.Show("水平構面２は、全階で５００箇所以上配置できませんので、" & vbCr & _
                    "配置しません。" & vbCr, "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
            ElseIf WorkStyle = 3 Then
                MessageBox.Show("水平構面１は、全階で５００箇所以上配置できませんので、" & vbCr & _
                    "配置しません。" & vbCr, "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                MessageBox.Show("ＤＡＴＡが、許容値に達しています。", "作図不能", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
            Return False
        End If

        For j = 0 To UBound(Tbl, 2)
            Tbl(N, j) = R(j)
        Next
        Select Case WorkStyle
            Case 0 : HojosenCount = HojosenCount + 1
            Case 3
                If WorkSentakuSyile = 13 Then
                    Yuka2Count = Yuka2Count + 1
                Else
                    YukaCount = YukaCount + 1
                End If
            Case 19 : HashiraCount = HashiraCount + 1
            Case 20, 37 : OukaZaiCount = OukaZaiCount + 1
            Case 28, 29 : KabetyoCount = KabetyoCount + 1
            Case 36, 69 : SujikaiCount = SujikaiCount + 1
            Case 42 To 47
                If WorkSentakuSyile = 9 Then
                    Kabe2Count = Kabe2Count + 1
                ElseIf WorkSentakuSyile = 14 Then
                    Kabe3Count = Kabe3Count + 1
                Else
                    Kabe1Count = Kabe1Count + 1
                End If
            Case 48 : SeisinCount = SeisinCount + 1
        End Select
        Return True
    End Function

    ''' <summary>
    ''' After a stored click: save flag, undo (where １つ戻る can take it back), start prompt,
    ''' redraw and the snap lists.
    ''' </summary>
    Private Sub 作図後処理()
        HozonCHK = True
        ' 壁長ライン・表示座標範囲・基準点、面積ラインモードの補助線は戻せない
        If Not (WorkStyle = 28 Or WorkStyle = 29 Or WorkStyle = 300 Or WorkStyle = 34 _
                Or (WorkStyle = 0 And WorkSentakuSyile = 11)) Then
            ToolStrip戻る.Enabled = True
            戻るToolStripMenuItem.Enabled = True
        End If
        bDown = False
        ptEnd = New Point(-500000, -500000)
        ToolStripStatusLabel1.Text = 作図始点表示()
        Call GamenSaihyoji()
        Call 全ライン整理()
        If PointStyle = 2 Then KohTenSerch()
    End Sub

    ''' <summary>The start prompt each drawing tool sets when it is chosen.</summary>
    Private Function 作図始点表示() As String
        Select Case WorkStyle
            Case 3 : Return "　四角の始点を左クリック"
            Case 19 : Return "　位置を左クリック"
            Case 34 : Return "　基準点を左クリック "
            Case 36, 37, 42 To 48, 69 : Return "　始点を左クリック "
            Case 25, 26, 27, 30 : Return "　左クリックで入力、閉じる前の点で右クリックし確定、戻る場合は「Esc」または「戻る」ボタン"
            Case Else : Return "　始点を左クリック"
        End Select
    End Function

    ''' <summary>
    ''' 補助線: after the start click the offset panel (designer layout; 独立柱 shrinks it) lets
    ''' the end point be typed instead (Enter or 設定). The boxes start empty.
    ''' </summary>
    Private Sub 補助線オフセット表示()
        Panel属性移動.Width = 210
        Panel属性移動.Height = 103
        LabelＸ方向.Left = 12 : LabelＸ方向.Top = 30
        LabelＹ方向.Left = 12 : LabelＹ方向.Top = 53
        Text属性移動Ｘ.Left = 126 : Text属性移動Ｘ.Top = 27
        Text属性移動Ｙ.Left = 126 : Text属性移動Ｙ.Top = 50
        Label97.Left = 182 : Label97.Top = 30
        Label98.Left = 182 : Label98.Top = 53
        Text属性移動Ｘ.Text = "" : Text属性移動Ｙ.Text = ""
        Text属性移動座標Ｘ.Text = "" : Text属性移動座標Ｙ.Text = ""
        Label座標.Visible = True
        Labelオフセット.Visible = True
        Text属性移動座標Ｘ.Visible = True
        Text属性移動座標Ｙ.Visible = True
        Button属性移動設定.Visible = True
        Panel属性移動.Visible = True
        ToolStrip1.Enabled = False
    End Sub

    Private Sub 補助線オフセット非表示()
        Panel属性移動.Visible = False
        ToolStrip1.Enabled = True
        Text属性移動Ｘ.Text = "" : Text属性移動Ｙ.Text = ""
        Text属性移動座標Ｘ.Text = "" : Text属性移動座標Ｙ.Text = ""
    End Sub

    ''' <summary>Model point to board pixel (the inverse of the conversion in MouseDown).</summary>
    Private Function 作図画素(ByVal X As Object, ByVal Y As Object) As Point
        Dim gw As Integer = Int(main_bord.Width / scaleFactor)
        Dim gh As Integer = Int(main_bord.Height / scaleFactor)
        Dim xl As Integer = Int(-gw / 2 - gw * GentenX)
        Dim yl As Integer = Int(gh / 2 + gh * GentenY)
        Return New Point(CInt((X - xl) * scaleFactor), CInt((yl - Y) * scaleFactor))
    End Function

    ''' <summary>Keeps one decimal; a value just under a tenth (12.29999) counts as 12.3.</summary>
    Private Function 作図丸め(ByVal v As Object) As Object
        Return Int((v * 10) + 0.1) / 10
    End Function

    ''' <summary>The ID picked in the toolbar list wins over the 部材初期値 value.</summary>
    Private Function 作図ＩＤ(ByVal Syokiti As String) As String
        If Trim(Setugobuselect) <> "" Then Return Trim(Setugobuselect)
        Return Syokiti
    End Function

    ''' <summary>An ID must read 「ID␣␣name」: the lists and the export cut it at the spaces.</summary>
    Private Function 作図ＩＤ有(ByVal ID As Object) As Boolean
        Return InStr(CStr(ID), "  ") > 1
    End Function

    ''' <summary>"105*240" gives "105" and "240"; False when there is no "*".</summary>
    Private Function 作図寸法分割(ByVal Sunpo As String, ByRef Haba As Object, ByRef Se As Object) As Boolean
        If InStr(Sunpo, "*") = 0 Then Return False
        Haba = Microsoft.VisualBasic.Left(Sunpo, InStr(Sunpo, "*") - 1)
        Se = Microsoft.VisualBasic.Mid(Sunpo, InStr(Sunpo, "*") + 1)
        Return True
    End Function

#End Region

End Class
