' Loads one row of Kabe1Data, chosen by WWorkLine, into the controls of the zokuseihensyu form,
' then searches Kabe2Data and Kabe3Data for a row sharing its key columns 0, 1, 2, 4 and 5. Each
' stored ID column is matched to a combo item by comparing the text before the first double space,
' and column 14 picks which of three radio buttons is checked. The index of the matching Kabe2Data
' row is left in WWorkLineK and that of the Kabe3Data row in WWorkLineK2, or -1 when none matches.
' The related control groups are enabled only when a match exists. WWorkLine must already index a
' valid Kabe1Data row before the call.
Partial Module Module1






    ''' <summary>
    ''' Writes only to the form's controls and to WWorkLineK and WWorkLineK2; it returns nothing.
    ''' </summary>
    Public Sub 壁１属性編集()

        Dim CC As Integer
        ' KK1 and KK2 stay -1 unless a key match is found, so -1 means no matching row.
        Dim KK1 As Integer = -1
        Dim KK2 As Integer = -1
        ' ii lives outside the loops because its value after each For is tested to detect a failed
        ' search.
        Dim ii As Integer = 0
        Dim WKstr1 As String = ""
        Dim WKstr2 As String = ""
        Dim WKstr3 As String = ""

        '壁１

        WWorkLineK = -1
        ' Both indices are reset before the searches so an index from a previously shown row never
        ' survives.
        WWorkLineK2 = -1

        zokuseihensyu.Text壁オフX.Text = ""
        zokuseihensyu.Text壁オフY.Text = ""

        ' Columns 1 to 3 go to the first end's boxes and 4 to 6 to the second's; columns 1, 2, 4
        ' and 5 also serve as the match key below.
        zokuseihensyu.Text壁端部1X.Text = Kabe1Data(WWorkLine, 1)
        zokuseihensyu.Text壁端部1Y.Text = Kabe1Data(WWorkLine, 2)
        zokuseihensyu.Text壁端部1Z.Text = Kabe1Data(WWorkLine, 3)

        zokuseihensyu.Text壁端部2X.Text = Kabe1Data(WWorkLine, 4)
        zokuseihensyu.Text壁端部2Y.Text = Kabe1Data(WWorkLine, 5)
        zokuseihensyu.Text壁端部2Z.Text = Kabe1Data(WWorkLine, 6)

        ' The ID is the text before the first double space, e.g. "105  name" gives "105". The
        ' column must contain a double space, since InStr then returns 0 and Left would get length
        ' -1, which raises an error.
        WKstr1 = Left(Kabe1Data(WWorkLine, 7), InStr(Kabe1Data(WWorkLine, 7), "  ") - 1)
        For ii = 0 To zokuseihensyu.Combo壁パラＩＤ.Items.Count - 1
            WKstr3 = zokuseihensyu.Combo壁パラＩＤ.Items(ii).ToString
            ' The same prefix rule applies to every combo item, so each item must contain a double
            ' space too.
            WKstr2 = Left(WKstr3, InStr(WKstr3, "  ") - 1)
            If WKstr1 = WKstr2 Then
                zokuseihensyu.Combo壁パラＩＤ.Text = WKstr3
                Exit For
            End If
        Next
        ' With no match the For ran to completion and left ii equal to Items.Count, e.g. 3 items
        ' gives ii = 3 > 2, so the selection is cleared; an empty list leaves ii = 0, still
        ' greater than -1.
        If ii > zokuseihensyu.Combo壁パラＩＤ.Items.Count - 1 Then zokuseihensyu.Combo壁パラＩＤ.SelectedIndex = -1

        ' Val gives 0 for empty or non-numeric text, so such rows check the first radio; any value
        ' other than 0 or 1, e.g. 2, checks the third.
        If Val(Kabe1Data(WWorkLine, 14)) = 0 Then
            zokuseihensyu.Radio壁仕様1.Checked = True
            zokuseihensyu.Radio壁仕様2.Checked = False
            zokuseihensyu.Radio壁仕様3.Checked = False
        ElseIf Val(Kabe1Data(WWorkLine, 14)) = 1 Then
            zokuseihensyu.Radio壁仕様1.Checked = False
            zokuseihensyu.Radio壁仕様2.Checked = True
            zokuseihensyu.Radio壁仕様3.Checked = False
        Else
            zokuseihensyu.Radio壁仕様1.Checked = False
            zokuseihensyu.Radio壁仕様2.Checked = False
            zokuseihensyu.Radio壁仕様3.Checked = True

            ' Only the third case loads columns 8 to 13; in the first two cases these controls
            ' keep whatever they held before.
            zokuseihensyu.Text腰壁高.Text = Kabe1Data(WWorkLine, 8)
            zokuseihensyu.Text建具高.Text = Kabe1Data(WWorkLine, 9)
            zokuseihensyu.Text枠断面幅.Text = Kabe1Data(WWorkLine, 10)
            zokuseihensyu.Text枠断面高.Text = Kabe1Data(WWorkLine, 11)

            ' Columns 12 and 13 go through the same prefix match as column 7.
            WKstr1 = Left(Kabe1Data(WWorkLine, 12), InStr(Kabe1Data(WWorkLine, 12), "  ") - 1)
            For ii = 0 To zokuseihensyu.Combo窓上下端材パラＩＤ.Items.Count - 1
                WKstr3 = zokuseihensyu.Combo窓上下端材パラＩＤ.Items(ii).ToString
                WKstr2 = Left(WKstr3, InStr(WKstr3, "  ") - 1)
                If WKstr1 = WKstr2 Then
                    zokuseihensyu.Combo窓上下端材パラＩＤ.Text = WKstr3
                    Exit For
                End If
            Next
            If ii > zokuseihensyu.Combo窓上下端材パラＩＤ.Items.Count - 1 Then zokuseihensyu.Combo窓上下端材パラＩＤ.SelectedIndex = -1

            WKstr1 = Left(Kabe1Data(WWorkLine, 13), InStr(Kabe1Data(WWorkLine, 13), "  ") - 1)
            For ii = 0 To zokuseihensyu.Combo窓上下端材両端接合パラＩＤ.Items.Count - 1
                WKstr3 = zokuseihensyu.Combo窓上下端材両端接合パラＩＤ.Items(ii).ToString
                WKstr2 = Left(WKstr3, InStr(WKstr3, "  ") - 1)
                If WKstr1 = WKstr2 Then
                    zokuseihensyu.Combo窓上下端材両端接合パラＩＤ.Text = WKstr3
                    Exit For
                End If
            Next
            If ii > zokuseihensyu.Combo窓上下端材両端接合パラＩＤ.Items.Count - 1 Then zokuseihensyu.Combo窓上下端材両端接合パラＩＤ.SelectedIndex = -1
        End If

        '壁２都市からのコピー
        For CC = 0 To Kabe2Count - 1
            ' The key compares columns 0, 1, 2, 4 and 5 as text; columns 3 and 6 are not compared,
            ' so rows differing only there still match. And evaluates all five comparisons, and
            ' the first matching row wins.
            If Kabe1Data(WWorkLine, 0) = Kabe2Data(CC, 0) And
               Kabe1Data(WWorkLine, 1) = Kabe2Data(CC, 1) And
               Kabe1Data(WWorkLine, 2) = Kabe2Data(CC, 2) And
               Kabe1Data(WWorkLine, 4) = Kabe2Data(CC, 4) And
               Kabe1Data(WWorkLine, 5) = Kabe2Data(CC, 5) Then
                KK1 = CC
                Exit For
            End If
        Next

        ' With no match the sub controls are disabled and cleared so nothing from the previously
        ' shown row remains visible.
        If KK1 < 0 Then
            WWorkLineK = -1

            zokuseihensyu.Group壁サブ.Enabled = False
            zokuseihensyu.Label壁呼称2.Enabled = False
            zokuseihensyu.Radio壁仕様1s.Checked = False
            zokuseihensyu.Radio壁仕様2s.Checked = False
            zokuseihensyu.Radio壁仕様3s.Checked = False
            zokuseihensyu.Group建具サブ.Enabled = False
            zokuseihensyu.Text建具高s.Text = ""
            zokuseihensyu.Text腰壁高s.Text = ""
            zokuseihensyu.Combo壁パラＩＤs.Enabled = False
            zokuseihensyu.Combo壁パラＩＤs.Text = ""
        Else
            ' The Kabe2Data index is kept at module level for use after this method returns.
            WWorkLineK = KK1

            zokuseihensyu.Group壁サブ.Enabled = True
            zokuseihensyu.Label壁呼称2.Enabled = True
            zokuseihensyu.Combo壁パラＩＤs.Enabled = True

            WKstr1 = Left(Kabe2Data(KK1, 7), InStr(Kabe2Data(KK1, 7), "  ") - 1)
            For ii = 0 To zokuseihensyu.Combo壁パラＩＤs.Items.Count - 1
                WKstr3 = zokuseihensyu.Combo壁パラＩＤs.Items(ii).ToString
                WKstr2 = Left(WKstr3, InStr(WKstr3, "  ") - 1)
                If WKstr1 = WKstr2 Then
                    zokuseihensyu.Combo壁パラＩＤs.Text = WKstr3
                    Exit For
                End If
            Next
            If ii > zokuseihensyu.Combo壁パラＩＤs.Items.Count - 1 Then zokuseihensyu.Combo壁パラＩＤs.SelectedIndex = -1

            ' Same Val mapping as column 14 above; only the third case enables the sub group and
            ' fills columns 8 and 9.
            If Val(Kabe2Data(KK1, 14)) = 0 Then
                zokuseihensyu.Radio壁仕様1s.Checked = True
                zokuseihensyu.Radio壁仕様2s.Checked = False
                zokuseihensyu.Radio壁仕様3s.Checked = False

                zokuseihensyu.Group建具サブ.Enabled = False
                zokuseihensyu.Text建具高s.Text = ""
                zokuseihensyu.Text腰壁高s.Text = ""
            ElseIf Val(Kabe2Data(KK1, 14)) = 1 Then
                zokuseihensyu.Radio壁仕様1s.Checked = False
                zokuseihensyu.Radio壁仕様2s.Checked = True
                zokuseihensyu.Radio壁仕様3s.Checked = False

                zokuseihensyu.Group建具サブ.Enabled = False
                zokuseihensyu.Text建具高s.Text = ""
                zokuseihensyu.Text腰壁高s.Text = ""
            Else
                zokuseihensyu.Radio壁仕様1s.Checked = False
                zokuseihensyu.Radio壁仕様2s.Checked = False
                zokuseihensyu.Radio壁仕様3s.Checked = True

                zokuseihensyu.Group建具サブ.Enabled = True
                zokuseihensyu.Text腰壁高s.Text = Kabe2Data(KK1, 8)
                zokuseihensyu.Text建具高s.Text = Kabe2Data(KK1, 9)

            End If
        End If

        '壁３都市からのコピー
        For CC = 0 To Kabe3Count - 1
            ' The same five-column key is used to find the Kabe3Data row.
            If Kabe1Data(WWorkLine, 0) = Kabe3Data(CC, 0) And
               Kabe1Data(WWorkLine, 1) = Kabe3Data(CC, 1) And
               Kabe1Data(WWorkLine, 2) = Kabe3Data(CC, 2) And
               Kabe1Data(WWorkLine, 4) = Kabe3Data(CC, 4) And
               Kabe1Data(WWorkLine, 5) = Kabe3Data(CC, 5) Then
                KK2 = CC
                Exit For
            End If
        Next

        ' Unlike WWorkLineK, this index is assigned once after the search, so it is -1 exactly
        ' when no row matched.
        WWorkLineK2 = KK2

        ' Mirrors the Kabe2Data handling, using the s2 controls.
        If KK2 < 0 Then
            zokuseihensyu.Group壁サブ2.Enabled = False
            zokuseihensyu.Label壁呼称3.Enabled = False
            zokuseihensyu.Radio壁仕様1s2.Checked = False
            zokuseihensyu.Radio壁仕様2s2.Checked = False
            zokuseihensyu.Radio壁仕様3s2.Checked = False
            zokuseihensyu.Group建具サブ2.Enabled = False
            zokuseihensyu.Text建具高s2.Text = ""
            zokuseihensyu.Text腰壁高s2.Text = ""
            zokuseihensyu.Combo壁パラＩＤs2.Enabled = False
            zokuseihensyu.Combo壁パラＩＤs2.Text = ""
        Else
            zokuseihensyu.Group壁サブ2.Enabled = True
            zokuseihensyu.Label壁呼称3.Enabled = True
            zokuseihensyu.Combo壁パラＩＤs2.Enabled = True

            WKstr1 = Left(Kabe3Data(KK2, 7), InStr(Kabe3Data(KK2, 7), "  ") - 1)
            For ii = 0 To zokuseihensyu.Combo壁パラＩＤs2.Items.Count - 1
                WKstr3 = zokuseihensyu.Combo壁パラＩＤs2.Items(ii).ToString
                WKstr2 = Left(WKstr3, InStr(WKstr3, "  ") - 1)
                If WKstr1 = WKstr2 Then
                    zokuseihensyu.Combo壁パラＩＤs2.Text = WKstr3
                    Exit For
                End If
            Next
            ' Same completed-loop test as above, clearing the s2 combo when no item prefix
            ' matches.
            If ii > zokuseihensyu.Combo壁パラＩＤs2.Items.Count - 1 Then zokuseihensyu.Combo壁パラＩＤs2.SelectedIndex = -1

            If Val(Kabe3Data(KK2, 14)) = 0 Then
                zokuseihensyu.Radio壁仕様1s2.Checked = True
                zokuseihensyu.Radio壁仕様2s2.Checked = False
                zokuseihensyu.Radio壁仕様3s2.Checked = False

                zokuseihensyu.Group建具サブ2.Enabled = False
                zokuseihensyu.Text建具高s2.Text = ""
                zokuseihensyu.Text腰壁高s2.Text = ""
            ElseIf Val(Kabe3Data(KK2, 14)) = 1 Then
                zokuseihensyu.Radio壁仕様1s2.Checked = False
                zokuseihensyu.Radio壁仕様2s2.Checked = True
                zokuseihensyu.Radio壁仕様3s2.Checked = False

                zokuseihensyu.Group建具サブ2.Enabled = False
                zokuseihensyu.Text建具高s2.Text = ""
                zokuseihensyu.Text腰壁高s2.Text = ""
            Else
                zokuseihensyu.Radio壁仕様1s2.Checked = False
                zokuseihensyu.Radio壁仕様2s2.Checked = False
                zokuseihensyu.Radio壁仕様3s2.Checked = True

                zokuseihensyu.Group建具サブ2.Enabled = True
                zokuseihensyu.Text腰壁高s2.Text = Kabe3Data(KK2, 8)
                zokuseihensyu.Text建具高s2.Text = Kabe3Data(KK2, 9)
            End If
        End If

    End Sub

End Module
