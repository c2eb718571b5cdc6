Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    ' 平行複写: ZenLineData row (from 0) of the line picked by the first click, kept for the side click.
    Dim HeikoWorkLine As Integer

    ''' <summary>
    ''' Release on the board for the editing tools: 単線削除 (1), エリア削除 (2), 移動 (4), 複写 (5), 編集 (6),
    ''' 編集2 (112) and 平行複写 (18). main_bord_MouseUp has already set WX, WY from the release point.
    ''' </summary>
    Private Sub 編集系MouseUp(ByVal e As System.Windows.Forms.MouseEventArgs)
        Dim dat(,) As Object
        Dim i, j, k, n, cnt As Integer
        Dim x1, y1, x2, y2 As Double
        Dim KobetuNo As Object
        Dim HojoMae As Boolean

        If e.Button <> MouseButtons.Left And e.Button <> MouseButtons.Right Then Exit Sub
        Select Case WorkStyle
            Case 1 '単線削除
                If e.Button = MouseButtons.Right Then
                    削除後復帰()
                    Exit Sub
                End If
                If WorkSentakuSyile = 11 Then
                    ' The whole area (every row of its group) goes, kept in ItijiData rows 1 to n for 戻る.
                    KabeNumber = 1
                    WorkLine = 0
                    多角形点内外()
                    If WorkLine = 0 Then
                        Console.Beep()
                        Exit Sub
                    End If
                    KobetuNo = MensekiData(WorkLine - 1, 8)
                    n = 0
                    For i = 0 To MensekiCount - 1
                        If MensekiData(i, 8) = KobetuNo Then
                            n = n + 1
                            For j = 0 To 9
                                ItijiData(n, j) = MensekiData(i, j)
                                MensekiData(i, j) = 0
                            Next
                        End If
                    Next
                    ItijiDataCount = n
                    WorkLine = 0
                    ＤＡＴＡ整理()
                    ToolStrip戻る.Enabled = True
                    戻るToolStripMenuItem.Enabled = True
                Else
                    TansenSakujoChk = False
                    TansenSakujo()
                    If TansenSakujoChk = False Then Exit Sub
                End If
                HozonCHK = True
                GamenSaihyoji()
                全ライン整理()
                If PointStyle = 2 Then KohTenSerch()

            Case 2 'エリア削除
                If e.Button = MouseButtons.Right Then
                    削除後復帰()
                    Exit Sub
                End If
                If bDown = False Then Exit Sub
                If ptEnd.X <> -500000 Then DrawRubberLine(ptStart, ptEnd)
                EriaSakujo()
                drawFlag = False
                ptEnd.X = -500000
                ptEnd.Y = -500000
                全ライン整理()
                If PointStyle = 2 Then KohTenSerch()

            Case 4, 5 '移動・複写
                If e.Button = MouseButtons.Right Then
                    If IdoHukusyaChk = False Then Exit Sub
                    If drawFlag And ptEnd.X <> -500000 Then DrawRubberLine(ptStart, ptEnd)
                    ToriyameIdoCopy()
                    Panel属性移動.Visible = False
                    ToolStrip1.Enabled = True
                    ptEnd.X = -500000
                    ptEnd.Y = -500000
                    Exit Sub
                End If

                If IdoHukusyaChk = False Then
                    ' End of the area drag: mark what lies wholly inside and keep it in ItijiData rows 0 to n-1.
                    If bDown = False Then Exit Sub
                    bDown = False
                    drawFlag = False
                    If ptEnd.X <> -500000 Then DrawRubberLine(ptStart, ptEnd)
                    ptEnd.X = -500000
                    ptEnd.Y = -500000
                    If PX1 < WX Then
                        x1 = PX1 : x2 = WX
                    Else
                        x1 = WX : x2 = PX1
                    End If
                    If PY1 < WY Then
                        y1 = PY1 : y2 = WY
                    Else
                        y1 = WY : y2 = PY1
                    End If
                    ' Guide lines keep their mark in column 9, members in column 19.
                    If HojosenYuseiChk Then
                        j = 9
                    Else
                        j = 19
                    End If
                    dat = 種別データ(cnt, HojosenYuseiChk)
                    n = 0
                    For i = 0 To cnt - 1
                        dat(i, j) = 0
                        If 枠内(dat, i, x1, y1, x2, y2, WorkSentakuSyile = 3 And Not HojosenYuseiChk, False) Then
                            dat(i, j) = 5
                            For k = 0 To j
                                ItijiData(n, k) = dat(i, k)
                            Next
                            n = n + 1
                        End If
                    Next
                    ItijiDataCount = n
                    GamenSaihyoji()
                    If n = 0 Then
                        Console.Beep()
                        Exit Sub
                    End If
                    IdoHukusyaChk = True
                    ' ItijiData now holds the new selection, so the last move or copy can no longer be taken back.
                    ToolStrip戻る.Enabled = False
                    戻るToolStripMenuItem.Enabled = False
                    ToolStripStatusLabel1.Text = "　基準点を左クリック　取り消しは、右クリック"
                    ' The offset can be typed instead (Enter or 設定 go to 線分等属性移動設定).
                    補助線オフセット表示()

                ElseIf drawFlag = False Then
                    ' Base point. The prompt stays as it is: the cancel checks of the mode buttons compare it.
                    PointStyleSelect()
                    WX = Fix(WX * 10) / 10
                    WY = Fix(WY * 10) / 10
                    PX1 = WX
                    PY1 = WY
                    ptStart = 作図画素(WX, WY)
                    drawFlag = True
                    ptEnd.X = -500000
                    ptEnd.Y = -500000

                Else
                    ' Destination: the offset goes through the panel's boxes to 線分等属性移動設定, as if typed.
                    PointStyleSelect()
                    x1 = Math.Round((WX - PX1) * 10) / 10
                    y1 = Math.Round((WY - PY1) * 10) / 10
                    If x1 = 0 And y1 = 0 Then
                        Console.Beep()
                        Exit Sub
                    End If
                    If 複写容量超過() Then Exit Sub
                    If ptEnd.X <> -500000 Then DrawRubberLine(ptStart, ptEnd)
                    ptEnd.X = -500000
                    ptEnd.Y = -500000
                    PX3 = WX
                    PY3 = WY
                    Text属性移動座標Ｘ.Text = ""
                    Text属性移動座標Ｙ.Text = ""
                    Text属性移動Ｘ.Text = Trim(Str(x1))
                    Text属性移動Ｙ.Text = Trim(Str(y1))
                    ' Leaves WX, WY holding the offset, which 前に戻る takes back off.
                    線分等属性移動設定()
                    Text属性移動Ｘ.Text = ""
                    Text属性移動Ｙ.Text = ""
                    全ライン整理()
                    If PointStyle = 2 Then KohTenSerch()
                End If

            Case 6 '編集
                If e.Button <> MouseButtons.Left Or WorkSentakuSyile = 11 Then Exit Sub
                HojoMae = HojosenYuseiChk
                n = WWorkLine
                HojosenYuseiChk = False
                SentakuZumiChk = False
                ' Shift+click on a brace turns its direction instead of selecting it.
                If WorkSentakuSyile = 10 Then ShiftDownChk = (Control.ModifierKeys And Keys.Shift) = Keys.Shift
                If WorkSentakuSyile = 3 Then
                    TenSentaku()
                ElseIf WorkSentakuSyile = 4 Then
                    HariSentaku()
                Else
                    TansenSentaku()
                End If
                If WorkSentakuSyile = 10 And ShiftDownChk Then
                    ShiftDownChk = False
                    If SentakuZumiChk Then HozonCHK = True
                    Exit Sub
                End If
                ' No member hit: a guide line shown there is picked instead.
                If SentakuZumiChk = False And 補助線表示ToolStripMenuItem.Checked Then
                    HojosenYuseiChk = True
                    TansenSentaku()
                    ' TansenSentaku stops at once while the kind has no members, so the guide is looked up here then.
                    If SentakuZumiChk = False Then
                        TansenSentakuKaijo()
                        LineSarch()
                        If WorkLine <> 0 Then
                            WWorkLine = WorkLine - 1
                            WorkLine = 0
                            HojosenData(WWorkLine, 9) = 5
                            WWxx1 = HojosenData(WWorkLine, 1)
                            WWyy1 = HojosenData(WWorkLine, 2)
                            WWxx2 = HojosenData(WWorkLine, 4)
                            WWyy2 = HojosenData(WWorkLine, 5)
                            SentakuZumiChk = True
                            GamenSaihyoji()
                        End If
                    End If
                End If
                If SentakuZumiChk = False Then
                    ' Nothing picked: an open dialog stays with what it was opened for.
                    HojosenYuseiChk = HojoMae
                    WWorkLine = n
                    Exit Sub
                End If
                If ZokuseiHensyuFormChk And HojosenYuseiChk <> HojoMae Then
                    ' The open dialog is laid out for the other kind (guide line or member): it is opened anew.
                    n = WWorkLine
                    HojosenYuseiChk = HojoMae
                    zokuseihensyu.Close()
                    HojosenYuseiChk = Not HojoMae
                    WWorkLine = n
                End If
                属性編集()

            Case 112 '編集2
                If e.Button <> MouseButtons.Left Or bDown = False Then Exit Sub
                bDown = False
                ' While the dialog is open the drag only ends here.
                If IdoHukusyaChk Then Exit Sub
                drawFlag = False
                If ptEnd.X <> -500000 Then DrawRubberLine(ptStart, ptEnd)
                ptEnd.X = -500000
                ptEnd.Y = -500000
                If PX1 < WX Then
                    x1 = PX1 : x2 = WX
                Else
                    x1 = WX : x2 = PX1
                End If
                If PY1 < WY Then
                    y1 = PY1 : y2 = WY
                Else
                    y1 = WY : y2 = PY1
                End If
                dat = 種別データ(cnt, False)
                WWorkLine = -1
                For i = 0 To cnt - 1
                    dat(i, 19) = 0
                    If 枠内(dat, i, x1, y1, x2, y2, WorkSentakuSyile = 3, False) Then
                        dat(i, 19) = 5
                        If WWorkLine = -1 Then WWorkLine = i
                    End If
                Next
                GamenSaihyoji()
                If WWorkLine = -1 Then
                    Console.Beep()
                    Exit Sub
                End If
                IdoHukusyaChk = True
                属性編集2()

            Case 18 '平行複写
                If e.Button = MouseButtons.Right Then
                    If drawFlag Then
                        If ptEnd.X <> -500000 Then DrawRubberLine(ptStart, ptEnd)
                        drawFlag = False
                        ptEnd.X = -500000
                        ptEnd.Y = -500000
                        ToolStripStatusLabel1.Text = "　距離を入力後、複写・移動する線を左クリックで指定"
                    Else
                        ' Closing OffsetBord gives the window back and returns to 編集.
                        OffSetBordHyoji()
                    End If
                    Exit Sub
                End If

                If drawFlag = False Then
                    ' The line to copy or move; PointStyleLineSarch also puts WX, WY onto it. The distance is taken
                    ' from OffsetBord's box as it stands (its ＯＫ button is hidden).
                    If HeikoHukusyaChk Then Oset = Val(RalviTec.OffsetBord.Text平行距離.Text)
                    If Oset <= 0 Then
                        Console.Beep()
                        Exit Sub
                    End If
                    PointStyleLineSarch()
                    If WorkLine = 0 Then
                        Console.Beep()
                        Exit Sub
                    End If
                    HeikoWorkLine = WorkLine - 1
                    ptHukusya1 = main_bord.PointToScreen(作図画素(ZenLineData(HeikoWorkLine, 1), ZenLineData(HeikoWorkLine, 2)))
                    ptHukusya2 = main_bord.PointToScreen(作図画素(ZenLineData(HeikoWorkLine, 3), ZenLineData(HeikoWorkLine, 4)))
                    KakudaiKaisu = 0
                    ptStart = 作図画素(WX, WY)
                    drawFlag = True
                    ptEnd.X = -500000
                    ptEnd.Y = -500000
                    ToolStripStatusLabel1.Text = "　複写・移動する側を左クリック　取り消しは、右クリック"
                    Exit Sub
                End If

                ' The side: the unsnapped release point says on which side of the line the new one lies.
                If ptEnd.X <> -500000 Then DrawRubberLine(ptStart, ptEnd)
                drawFlag = False
                ptEnd.X = -500000
                ptEnd.Y = -500000
                ToolStripStatusLabel1.Text = "　距離を入力後、複写・移動する線を左クリックで指定"
                WorkLine = HeikoWorkLine
                HeikoHukusya()
                If CopyMoveChk = 0 Then
                    If HojosenCount >= 199 Then
                        MessageBox.Show("ＤＡＴＡが、許容値に達しています。", "作図不能", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        Exit Sub
                    End If
                    補助線書込(HojosenCount, wxx1, wyy1, wxx2, wyy2)
                    HojosenCount = HojosenCount + 1
                Else
                    ' Only a guide line is moved: its own row is rewritten.
                    n = -1
                    If ZenLineData(HeikoWorkLine, 0) = 100 Then
                        For i = 0 To HojosenCount - 1
                            If HojosenData(i, 0) = Kaisu And HojosenData(i, 1) = ZenLineData(HeikoWorkLine, 1) And HojosenData(i, 2) = ZenLineData(HeikoWorkLine, 2) _
                               And HojosenData(i, 4) = ZenLineData(HeikoWorkLine, 3) And HojosenData(i, 5) = ZenLineData(HeikoWorkLine, 4) Then
                                n = i
                                Exit For
                            End If
                        Next
                    End If
                    If n = -1 Then
                        Console.Beep()
                        Exit Sub
                    End If
                    補助線書込(n, wxx1, wyy1, wxx2, wyy2)
                End If
                PX3 = WX
                PY3 = WY
                HozonCHK = True
                GamenSaihyoji()
                全ライン整理()
                If PointStyle = 2 Then KohTenSerch()
        End Select
    End Sub

    ''' <summary>
    ''' Deletes every member of the current kind on the shown storey inside the rectangle dragged from
    ''' (PX1, PY1) to (PX3, PY3), and the guide lines there when HojosenYuseiChk is set. Dragged downward
    ''' (DrawstyleChk False) a line goes when both ends are inside, dragged upward when either end is.
    ''' </summary>
    Private Sub EriaSerch()
        Dim dat(,) As Object
        Dim i, j, cnt, n As Integer
        Dim x1, y1, x2, y2 As Double

        If PX1 < PX3 Then
            x1 = PX1 : x2 = PX3
        Else
            x1 = PX3 : x2 = PX1
        End If
        If PY1 < PY3 Then
            y1 = PY1 : y2 = PY3
        Else
            y1 = PY3 : y2 = PY1
        End If
        If x1 = x2 And y1 = y2 Then Exit Sub

        n = 0
        dat = 種別データ(cnt, False)
        For i = 0 To cnt - 1
            If 枠内(dat, i, x1, y1, x2, y2, WorkSentakuSyile = 3, DrawstyleChk) Then
                For j = 0 To 19
                    dat(i, j) = 0
                Next
                n = n + 1
            End If
        Next
        If HojosenYuseiChk Then
            For i = 0 To HojosenCount - 1
                If 枠内(HojosenData, i, x1, y1, x2, y2, False, DrawstyleChk) Then
                    For j = 0 To 9
                        HojosenData(i, j) = 0
                    Next
                    n = n + 1
                End If
            Next
        End If
        If n > 0 Then
            ＤＡＴＡ整理２()
            EriaSerchChk = True
            HozonCHK = True
        End If
    End Sub

    ''' <summary>
    ''' The 移動/複写 of floors (WorkSentakuSyile 0 or 13), or of guide lines then, for 線分等属性移動設定:
    ''' the rows kept in ItijiData go by (WX, WY), as that routine does for columns and beams.
    ''' </summary>
    Private Sub 水平構面移動複写()
        Dim dat(,) As Object
        Dim i, j, cnt, m As Integer

        If HojosenYuseiChk Then
            m = 9
        Else
            m = 19
        End If
        If WorkStyle = 4 Then
            dat = 種別データ(cnt, HojosenYuseiChk)
            For i = 0 To cnt - 1
                If dat(i, m) = 5 Then
                    For j = 0 To m
                        dat(i, j) = 0
                    Next
                End If
            Next
            Call ＤＡＴＡ整理()
        End If
        dat = 種別データ(cnt, HojosenYuseiChk)
        For i = 0 To ItijiDataCount - 1
            For j = 0 To m - 1
                dat(cnt + i, j) = ItijiData(i, j)
            Next
            dat(cnt + i, 1) = ItijiData(i, 1) + WX
            dat(cnt + i, 2) = ItijiData(i, 2) + WY
            dat(cnt + i, 4) = ItijiData(i, 4) + WX
            dat(cnt + i, 5) = ItijiData(i, 5) + WY
            dat(cnt + i, m) = 0
        Next
        If HojosenYuseiChk Then
            HojosenCount = HojosenCount + ItijiDataCount
        ElseIf WorkSentakuSyile = 0 Then
            YukaCount = YukaCount + ItijiDataCount
        Else
            Yuka2Count = Yuka2Count + ItijiDataCount
        End If
        ' Clears the marks a copy leaves on the originals and asks for the next area.
        ToriyameIdoCopy()
        HozonCHK = True
        ToolStrip戻る.Enabled = True
        戻るToolStripMenuItem.Enabled = True
    End Sub

    ''' <summary>The table of the kind in WorkSentakuSyile (the guide lines when hojo) and its count.</summary>
    Private Function 種別データ(ByRef cnt As Integer, ByVal hojo As Boolean) As Object(,)
        cnt = 0
        If hojo Then
            cnt = HojosenCount : Return HojosenData
        End If
        Select Case WorkSentakuSyile
            Case 0 : cnt = YukaCount : Return YukaData
            Case 13 : cnt = Yuka2Count : Return Yuka2Data
            Case 1 : cnt = Kabe1Count : Return Kabe1Data
            Case 9 : cnt = Kabe2Count : Return Kabe2Data
            Case 14 : cnt = Kabe3Count : Return Kabe3Data
            Case 3 : cnt = HashiraCount : Return HashiraData
            Case 4 : cnt = OukaZaiCount : Return OukaZaiData
            Case 10 : cnt = SujikaiCount : Return SujikaiData
            Case 15 : cnt = SeisinCount : Return SeisinData
        End Select
        Return Nothing
    End Function

    ''' <summary>
    ''' Row i of dat lies on the shown storey inside x1..x2, y1..y2: a column (ten) by its point, a line by
    ''' both ends, or by either end when katahou.
    ''' </summary>
    Private Function 枠内(ByVal dat(,) As Object, ByVal i As Integer, ByVal x1 As Double, ByVal y1 As Double, ByVal x2 As Double, ByVal y2 As Double, ByVal ten As Boolean, ByVal katahou As Boolean) As Boolean
        Dim s, t As Boolean
        If dat(i, 0) <> Kaisu Then Return False
        s = x1 <= dat(i, 1) And dat(i, 1) <= x2 And y1 <= dat(i, 2) And dat(i, 2) <= y2
        If ten Then Return s
        t = x1 <= dat(i, 4) And dat(i, 4) <= x2 And y1 <= dat(i, 5) And dat(i, 5) <= y2
        If katahou Then Return s Or t
        Return s And t
    End Function

    ''' <summary>
    ''' Writes guide line row r on the shown storey in the order 線分等属性移動設定 stores one: level lines
    ''' from the smaller X, plumb lines from the smaller Y, slanted ones along their longer extent.
    ''' </summary>
    Private Sub 補助線書込(ByVal r As Integer, ByVal xa As Double, ByVal ya As Double, ByVal xb As Double, ByVal yb As Double)
        Dim j As Integer
        If Int(ya * 10) / 10 = Int(yb * 10) / 10 Then
            yb = ya
        ElseIf Int(xa * 10) / 10 = Int(xb * 10) / 10 Then
            xb = xa
        End If
        If (Math.Abs(xa - xb) >= Math.Abs(ya - yb) And xa > xb) Or (Math.Abs(xa - xb) < Math.Abs(ya - yb) And ya > yb) Then
            HojosenData(r, 1) = 作図丸め(xb)
            HojosenData(r, 2) = 作図丸め(yb)
            HojosenData(r, 4) = 作図丸め(xa)
            HojosenData(r, 5) = 作図丸め(ya)
        Else
            HojosenData(r, 1) = 作図丸め(xa)
            HojosenData(r, 2) = 作図丸め(ya)
            HojosenData(r, 4) = 作図丸め(xb)
            HojosenData(r, 5) = 作図丸め(yb)
        End If
        HojosenData(r, 0) = Kaisu
        HojosenData(r, 3) = 0
        For j = 6 To 9
            HojosenData(r, j) = 0
        Next
    End Sub

    ''' <summary>「削除後右クリックで復帰」: back to the tool the kind's button starts with.</summary>
    Private Sub 削除後復帰()
        Select Case WorkSentakuSyile
            Case 0, 13 : RadioButton四角床.Checked = True
            Case 1, 9, 14 : RadioButton耐力壁.Checked = True
            Case 3 : RadioButton単柱.Checked = True
            Case 4 : RadioButton横架材.Checked = True
            Case 10 : RadioButton片筋かい.Checked = True
            Case 15 : RadioButton制震壁.Checked = True
            Case 11
                If Kaisu = 4 Then
                    RadioButton多角入力4.Checked = True
                Else
                    RadioButton多角入力1.Checked = True
                End If
            Case 12 : RadioButton外壁ライン.Checked = True
        End Select
    End Sub

End Class
