' Loads one stored record, chosen by the shared row index WWorkLine, into the attribute-editing
' form zokuseihensyu, and separately tidies the shared pillar table. Each loader clears the two
' offset boxes, copies columns 1–6 into the two endpoint X/Y/Z boxes, then picks the combo item
' whose leading ID matches the ID in column 7. The caller must set WWorkLine first, and for floors
' also WorkSentakuSyile, which chooses YukaData (0) or Yuka2Data (13). HashiraJuhuku clears
' duplicate pillar records in HashiraData, packs the survivors to the front and resets
' HashiraCount to match.
Imports System.Drawing.Printing
Imports Microsoft.VisualBasic.PowerPacks.Printing.Compatibility.VB6
Partial Module Module1
#Region "概決定"


''''缺込ＣＯＭ対応による追加''''''''''''''

Public Sub 床属性編集()
        ' Fills the floor controls from the selected row; a WorkSentakuSyile value other than 0 or
        ' 13 falls through both branches and leaves the form unchanged.
        Dim i As Integer
        Dim kari1 As String
        Dim kari2 As String
        Dim moji As String
        i = 0
        If WorkSentakuSyile = 0 Then                        '床

            zokuseihensyu.Text床オフX.Text = ""                    '床属性編集オフセット（省略）
            zokuseihensyu.Text床オフY.Text = ""

            zokuseihensyu.Text床端部1X.Text = YukaData(WWorkLine, 1)   '床属性編集  の端部
            zokuseihensyu.Text床端部1Y.Text = YukaData(WWorkLine, 2)
            zokuseihensyu.Text床端部1Z.Text = YukaData(WWorkLine, 3)
            zokuseihensyu.Text床端部2X.Text = YukaData(WWorkLine, 4)
            zokuseihensyu.Text床端部2Y.Text = YukaData(WWorkLine, 5)
            zokuseihensyu.Text床端部2Z.Text = YukaData(WWorkLine, 6)

            kari1 = YukaData(WWorkLine, 17)                '傾斜構面
            ' Column 17 holds the slope flag as the text "True", and column 18 holds an arrow
            ' naming the slope direction; an arrow matching none of the four sets no radio button
            ' here.
            If kari1 = "True" Then
                zokuseihensyu.Check傾斜構面.Checked = True

                If YukaData(WWorkLine, 18) = "←" Then
                    zokuseihensyu.Radio傾斜構面X1.Checked = True
                End If

                If YukaData(WWorkLine, 18) = "→" Then
                    zokuseihensyu.Radio傾斜構面X2.Checked = True
                End If

                If YukaData(WWorkLine, 18) = "↓" Then
                    zokuseihensyu.Radio傾斜構面Y1.Checked = True
                End If

                If YukaData(WWorkLine, 18) = "↑" Then
                    zokuseihensyu.Radio傾斜構面Y2.Checked = True
                End If

            Else
                zokuseihensyu.Check傾斜構面.Checked = False
            End If

            ' The ID is the text before the first double space; for example "A12  text" gives
            ' "A12". Column 7 and every combo item must contain a double space, because otherwise
            ' InStr returns 0 and Left gets a length of -1, which raises an error.
            kari1 = Left(YukaData(WWorkLine, 7), InStr(YukaData(WWorkLine, 7), "  ") - 1)   '床属性編築  の下地ＩＤ選択
            For i = 0 To zokuseihensyu.Combo床仕様.Items.Count - 1
                moji = zokuseihensyu.Combo床仕様.Items(i).ToString
                kari2 = Left(moji, InStr(moji, "  ") - 1)      '床属性編集　の下地ＩＤの比較
                ' The first matching item wins; GoTo leaves the loop with i still holding that
                ' item's index, which ToroKo then assigns to SelectedIndex.
                If kari1 = kari2 Then
                    GoTo ToroKo
                End If
            Next
            zokuseihensyu.Combo床仕様.SelectedIndex = -1
            ' Skipping ToroKo on a miss matters because after a completed loop i equals
            ' Items.Count, which is not a valid SelectedIndex.
            GoTo EndIk

ToroKo:     zokuseihensyu.Combo床仕様.SelectedIndex = i

        ElseIf WorkSentakuSyile = 13 Then                        '床

            zokuseihensyu.Text床オフX.Text = ""                    '床属性編集オフセット（省略）
            zokuseihensyu.Text床オフY.Text = ""

            zokuseihensyu.Text床端部1X.Text = Yuka2Data(WWorkLine, 1)   '床属性編集  の端部
            zokuseihensyu.Text床端部1Y.Text = Yuka2Data(WWorkLine, 2)
            zokuseihensyu.Text床端部1Z.Text = Yuka2Data(WWorkLine, 3)
            zokuseihensyu.Text床端部2X.Text = Yuka2Data(WWorkLine, 4)
            zokuseihensyu.Text床端部2Y.Text = Yuka2Data(WWorkLine, 5)
            zokuseihensyu.Text床端部2Z.Text = Yuka2Data(WWorkLine, 6)

            kari1 = Yuka2Data(WWorkLine, 17)                '傾斜構面
            If kari1 = "True" Then
                zokuseihensyu.Check傾斜構面.Checked = True

                If Yuka2Data(WWorkLine, 18) = "←" Then
                    zokuseihensyu.Radio傾斜構面X1.Checked = True
                End If

                If Yuka2Data(WWorkLine, 18) = "→" Then
                    zokuseihensyu.Radio傾斜構面X2.Checked = True
                End If

                If Yuka2Data(WWorkLine, 18) = "↓" Then
                    zokuseihensyu.Radio傾斜構面Y1.Checked = True
                End If

                If Yuka2Data(WWorkLine, 18) = "↑" Then
                    zokuseihensyu.Radio傾斜構面Y2.Checked = True
                End If

            Else
                zokuseihensyu.Check傾斜構面.Checked = False
            End If

            kari1 = Left(Yuka2Data(WWorkLine, 7), InStr(Yuka2Data(WWorkLine, 7), "  ") - 1)   '床属性編築  の下地ＩＤ選択
            For i = 0 To zokuseihensyu.Combo床仕様.Items.Count - 1
                moji = zokuseihensyu.Combo床仕様.Items(i).ToString
                kari2 = Left(moji, InStr(moji, "  ") - 1)      '床属性編集　の下地ＩＤの比較
                If kari1 = kari2 Then
                    GoTo ToroKo2
                End If
            Next
            zokuseihensyu.Combo床仕様.SelectedIndex = -1
            GoTo EndIk

ToroKo2:     zokuseihensyu.Combo床仕様.SelectedIndex = i

        End If
EndIk:
End Sub
Public Sub 筋かい属性編集()
        ' Fills the brace controls from row WWorkLine of SujikaiData and then sets one of three
        ' brace-choice radio buttons from column 8.
        Dim i As Integer
        Dim kari1 As String
        Dim kari2 As String
        Dim moji As String
        i = 0
        zokuseihensyu.Text筋オフX.Text = ""                    '筋属性編集オフセット（省略）
        zokuseihensyu.Text筋オフY.Text = ""

        zokuseihensyu.Text筋端部1X.Text = SujikaiData(WWorkLine, 1)   '筋属性編集  の端部
        zokuseihensyu.Text筋端部1Y.Text = SujikaiData(WWorkLine, 2)
        zokuseihensyu.Text筋端部1Z.Text = SujikaiData(WWorkLine, 3)
        zokuseihensyu.Text筋端部2X.Text = SujikaiData(WWorkLine, 4)
        zokuseihensyu.Text筋端部2Y.Text = SujikaiData(WWorkLine, 5)
        zokuseihensyu.Text筋端部2Z.Text = SujikaiData(WWorkLine, 6)

        kari1 = Left(SujikaiData(WWorkLine, 7), InStr(SujikaiData(WWorkLine, 7), "  ") - 1)   '筋かい属性編築  の下地ＩＤ選択
        For i = 0 To zokuseihensyu.Combo筋かいパラＩＤ.Items.Count - 1
            moji = zokuseihensyu.Combo筋かいパラＩＤ.Items(i).ToString
            kari2 = Left(moji, InStr(moji, "  ") - 1)      '筋かい属性編集　の下地ＩＤの比較
            If kari1 = kari2 Then
                GoTo ToroKo
            End If
        Next
        zokuseihensyu.Combo筋かいパラＩＤ.SelectedIndex = -1
        GoTo EndIk

ToroKo:
        ' Unlike the floor loader, this sets Text to the matched item string; moji still holds
        ' that item because GoTo left the loop before the next assignment.
        zokuseihensyu.Combo筋かいパラＩＤ.Text = moji
EndIk:
        ' EndIk is reached on both match and miss, so column 8 is always applied; Val reads the
        ' text as a number, and any value other than 1, 2 or 3 leaves all three buttons as they
        ' were.
        If Val(SujikaiData(WWorkLine, 8)) = 1 Then
            zokuseihensyu.Radio筋かい選択1.Checked = True
            zokuseihensyu.Radio筋かい選択2.Checked = False
            zokuseihensyu.Radio筋かい選択3.Checked = False
        ElseIf Val(SujikaiData(WWorkLine, 8)) = 2 Then
            zokuseihensyu.Radio筋かい選択1.Checked = False
            zokuseihensyu.Radio筋かい選択2.Checked = True
            zokuseihensyu.Radio筋かい選択3.Checked = False
        ElseIf Val(SujikaiData(WWorkLine, 8)) = 3 Then
            zokuseihensyu.Radio筋かい選択1.Checked = False
            zokuseihensyu.Radio筋かい選択2.Checked = False
            zokuseihensyu.Radio筋かい選択3.Checked = True
        End If

    End Sub

    Public Sub 制震壁属性編集()
        ' Loads a row of SeisinData into the same brace text boxes and combo that 筋かい属性編集 uses,
        ' but has no column-8 radio step.
        Dim i As Integer
        Dim kari1 As String
        Dim kari2 As String
        Dim moji As String
        i = 0
        zokuseihensyu.Text筋オフX.Text = ""                    '筋属性編集オフセット（省略）
        zokuseihensyu.Text筋オフY.Text = ""

        zokuseihensyu.Text筋端部1X.Text = SeisinData(WWorkLine, 1)   '筋属性編集  の端部
        zokuseihensyu.Text筋端部1Y.Text = SeisinData(WWorkLine, 2)
        zokuseihensyu.Text筋端部1Z.Text = SeisinData(WWorkLine, 3)
        zokuseihensyu.Text筋端部2X.Text = SeisinData(WWorkLine, 4)
        zokuseihensyu.Text筋端部2Y.Text = SeisinData(WWorkLine, 5)
        zokuseihensyu.Text筋端部2Z.Text = SeisinData(WWorkLine, 6)

        kari1 = Left(SeisinData(WWorkLine, 7), InStr(SeisinData(WWorkLine, 7), "  ") - 1)   '制震壁属性編築  の下地ＩＤ選択
        For i = 0 To zokuseihensyu.Combo筋かいパラＩＤ.Items.Count - 1
            moji = zokuseihensyu.Combo筋かいパラＩＤ.Items(i).ToString
            kari2 = Left(moji, InStr(moji, "  ") - 1)      '制震壁属性編集　の下地ＩＤの比較
            If kari1 = kari2 Then
                GoTo ToroKo
            End If
        Next
        zokuseihensyu.Combo筋かいパラＩＤ.SelectedIndex = -1
        GoTo EndIk

ToroKo:
        zokuseihensyu.Combo筋かいパラＩＤ.Text = moji
EndIk:
    End Sub

    Public Sub HashiraJuhuku()
        ' Working buffer of 1001 records of 20 fields that receives the surviving pillars before
        ' they are written back.
        Dim KariData(1000, 19)
        Dim i, j As Integer
        Dim k As Integer
        Dim m As Integer
        'ここからは中寸法入力の際に同じX、Y座標に柱が重複すると複数の柱が現れる為、前に置いた柱を消す処理
        '柱WをX=　Y=　　以外の時（省略）  中寸法を作成した時:2012年12/15日より
        For i = 0 To HashiraCount - 1
            For j = 0 To HashiraCount - 1
                ' Records matching in columns 0–2 are duplicates, and the later one is cleared.
                ' For example, if rows 3 and 7 match, row 3 is reached first as i and clears row
                ' 7, so the earlier entry survives.
                If HashiraData(i, 0) = HashiraData(j, 0) And HashiraData(i, 1) = HashiraData(j, 1) And HashiraData(i, 2) = HashiraData(j, 2) Then   '同じＸ．ＹのデータをX=　Y=　　抜き
                    If i <> j Then
                        For m = 0 To 19
                            HashiraData(j, m) = 0                 '前に入力した柱が残る様に後の入力柱を削除
                        Next
                    End If
                ElseIf HashiraData(i, 14) = 100 And HashiraData(i, 1) = HashiraData(j, 1) And HashiraData(i, 2) = HashiraData(j, 2) Then    '１００の時は建具削除で消した柱なので例外なし(CW,CXは後を残し、CAを手で削除しても同じ場所に再作成はその配置の操作しなければ無い。同じ場所にCW,XSを２つこのミリ用だけで作成した場合は残る。この２つに関してはいたしかたなしにして置く）
                    If i <> j Then
                        For m = 0 To 19
                            HashiraData(j, m) = 0                 'X=　Y=をいっこで、あとをWA削除した時に復活しないように（0103）
                        Next
                    End If
                End If
            Next
        Next
        For i = 0 To 1000                             '配列要素数分のループ
            For j = 0 To 19                             '１レコードは20項目　なので
                KariData(i, j) = 0                                  '内容を消去
            Next
        Next
        ' k is the index of the last record copied into KariData; -1 means none has been copied
        ' yet.
        k = -1  '配列がもしゼロなら
        For i = 0 To HashiraCount - 1                             'WAだけを拾う
            ' Records with 0 in column 0, including every record cleared above, are dropped here;
            ' the survivors keep their original relative order.
            If HashiraData(i, 0) <> 0 Then
                k = k + 1
                For j = 0 To 19                             '項目２０個その一組を
                    KariData(k, j) = HashiraData(i, j)                      '一レコード
                Next j
            End If
        Next

        '元配列をクリアー

        For i = 0 To 500
            ' Rows 0–500 are all zeroed before the copy-back, so rows past the survivors end up
            ' blank; HashiraData therefore needs at least 501 rows.
            For j = 0 To 19
                HashiraData(i, j) = 0
            Next
        Next
        '元の配列へＷＡだけを戻す。その数だけ戻す。
        If k > -1 Then                                          'データが一つ以上有れば
            For i = 0 To k
                For j = 0 To 19
                    HashiraData(i, j) = KariData(i, j)
                Next
            Next
            ' The count becomes the number of survivors; for example, five records with one
            ' duplicate leave k = 3 and HashiraCount = 4.
            HashiraCount = k + 1
        Else
            HashiraCount = 0
        End If

    End Sub

#End Region

End Module
