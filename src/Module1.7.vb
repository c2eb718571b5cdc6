' Loads the attribute-edit form zokuseihensyu with the wall 3 record at row WWorkLine. It then
' looks for wall 1 and wall 2 records at the same position and fills the form's two sub panels
' from them. Each parameter-ID combo is set by comparing the text before the first double space in
' the stored value with the same prefix of each list item. Column 14 of each record picks one of
' three specification radio buttons, and only the third shows the height fields. The matched row
' indices are left in WWorkLineK and WWorkLineK2, or -1 when no record matches.
Partial Module Module1


    ''' <summary>
    ''' Reads Kabe3Data at row WWorkLine, plus Kabe1Data/Kabe1Count and Kabe2Data/Kabe2Count. It
    ''' writes only form controls and WWorkLineK/WWorkLineK2, so WWorkLine must be a valid Kabe3Data
    ''' row before the call.
    ''' </summary>
    Sub 壁３属性編集()
        Dim ii As Integer = 0
        ' Index of the matching wall 1 row, or -1. It stays -1 when Kabe1Count is 0, because the
        ' search loop then never runs.
        Dim WorkLine1 As Integer = -1
        Dim WorkLine2 As Integer = -1
        Dim jj As Integer = 0
        Dim csv1 As String = ""
        Dim csv2 As String = ""
        Dim csv3 As String = ""

        ' Both are set to -1 before the searches, so they read -1 until a matching row is found.
        WWorkLineK = -1
        WWorkLineK2 = -1

        ' The offset boxes are emptied and nothing in this routine refills them.
        zokuseihensyu.Text壁オフX.Text = ""
        zokuseihensyu.Text壁オフY.Text = ""

        ' The main panel is relabelled wall 3 and the two sub panels wall 1 and wall 2, matching
        ' the records written into them below.
        zokuseihensyu.Group壁メイン.Text = "壁３"      '20170522
        zokuseihensyu.Group壁サブ.Text = "壁１"
        zokuseihensyu.Group壁サブ2.Text = "壁２"

        zokuseihensyu.Label壁呼称1.Text = "壁３"  '20170612
        zokuseihensyu.Label壁呼称2.Text = "壁１"
        zokuseihensyu.Label壁呼称3.Text = "壁２"

        zokuseihensyu.Group建具メイン.Text = "壁３ (mm)"       '20170612 
        zokuseihensyu.Group建具サブ.Text = "壁１ (mm)"
        zokuseihensyu.Group建具サブ2.Text = "壁２ (mm)"

        ' Columns 1–3 and 4–6 hold X, Y, Z of the wall's two end points. The X and Y pairs are
        ' reused below as the key for finding the wall 1 and wall 2 rows.
        zokuseihensyu.Text壁端部1X.Text = Kabe3Data(WWorkLine, 1)
        zokuseihensyu.Text壁端部1Y.Text = Kabe3Data(WWorkLine, 2)
        zokuseihensyu.Text壁端部1Z.Text = Kabe3Data(WWorkLine, 3)
        zokuseihensyu.Text壁端部2X.Text = Kabe3Data(WWorkLine, 4)
        zokuseihensyu.Text壁端部2Y.Text = Kabe3Data(WWorkLine, 5)
        zokuseihensyu.Text壁端部2Z.Text = Kabe3Data(WWorkLine, 6)

        ' The key is the text before the first pair of spaces in column 7. The stored value and
        ' every combo item must contain two consecutive spaces, otherwise InStr returns 0 and Left
        ' is given a length of -1, which raises an error.
        csv1 = Left(Kabe3Data(WWorkLine, 7), InStr(Kabe3Data(WWorkLine, 7), "  ") - 1)
        jj = 0
        ' Linear search. Exit For leaves ii on the matching item and csv3 holding that item's full
        ' text.
        For ii = jj To zokuseihensyu.Combo壁パラＩＤ.Items.Count - 1
            csv3 = zokuseihensyu.Combo壁パラＩＤ.Items(ii).ToString
            csv2 = Left(csv3, InStr(csv3, "  ") - 1)
            If csv1 = csv2 Then
                Exit For
            End If
        Next
        ' With no match the For loop runs to completion and leaves ii equal to Items.Count. For
        ' example, with 3 items and no match, ii ends at 3 and the selection is cleared. An empty
        ' list gives ii = 0 = Count and takes the same path.
        If ii = zokuseihensyu.Combo壁パラＩＤ.Items.Count Then
            zokuseihensyu.Combo壁パラＩＤ.SelectedIndex = -1
        Else
            zokuseihensyu.Combo壁パラＩＤ.Text = csv3
        End If

        '建具１高さ
        If Val(Kabe3Data(WWorkLine, 14)) = 0 Then
            ' Val reads blank or non-numeric text as 0, so such records get specification 1. A
            ' value of 1 gives specification 2, and any other value gives specification 3.
            zokuseihensyu.Radio壁仕様1.Checked = True
            zokuseihensyu.Radio壁仕様2.Checked = False
            zokuseihensyu.Radio壁仕様3.Checked = False
        ElseIf Val(Kabe3Data(WWorkLine, 14)) = 1 Then
            zokuseihensyu.Radio壁仕様1.Checked = False
            zokuseihensyu.Radio壁仕様2.Checked = True
            zokuseihensyu.Radio壁仕様3.Checked = False
        Else
            ' Only this third branch writes the height, frame and joint fields. In the other two
            ' branches those controls keep whatever they held before.
            zokuseihensyu.Radio壁仕様1.Checked = False
            zokuseihensyu.Radio壁仕様2.Checked = False
            zokuseihensyu.Radio壁仕様3.Checked = True

            '腰壁高
            zokuseihensyu.Text腰壁高.Text = Kabe3Data(WWorkLine, 8)

            '建具高
            zokuseihensyu.Text建具高.Text = Kabe3Data(WWorkLine, 9)

            '枠断面幅
            zokuseihensyu.Text枠断面幅.Text = Kabe3Data(WWorkLine, 10)

            '枠断面高
            zokuseihensyu.Text枠断面高.Text = Kabe3Data(WWorkLine, 11)

            ' Columns 12 and 13 are matched to their combos with the same double-space prefix
            ' search used for column 7.
            csv1 = Left(Kabe3Data(WWorkLine, 12), InStr(Kabe3Data(WWorkLine, 12), "  ") - 1)
            jj = 0
            For ii = jj To zokuseihensyu.Combo窓上下端材パラＩＤ.Items.Count - 1
                csv3 = zokuseihensyu.Combo窓上下端材パラＩＤ.Items(ii).ToString
                csv2 = Left(csv3, InStr(csv3, "  ") - 1)
                If csv1 = csv2 Then
                    Exit For
                End If
            Next
            If ii = zokuseihensyu.Combo窓上下端材パラＩＤ.Items.Count Then
                zokuseihensyu.Combo窓上下端材パラＩＤ.SelectedIndex = -1
            Else
                zokuseihensyu.Combo窓上下端材パラＩＤ.Text = csv3
            End If


            csv1 = Left(Kabe3Data(WWorkLine, 13), InStr(Kabe3Data(WWorkLine, 13), "  ") - 1)
            jj = 0
            For ii = jj To zokuseihensyu.Combo窓上下端材両端接合パラＩＤ.Items.Count - 1
                csv3 = zokuseihensyu.Combo窓上下端材両端接合パラＩＤ.Items(ii).ToString
                csv2 = Left(csv3, InStr(csv3, "  ") - 1)
                If csv1 = csv2 Then
                    Exit For
                End If
            Next
            If ii = zokuseihensyu.Combo窓上下端材両端接合パラＩＤ.Items.Count Then
                zokuseihensyu.Combo窓上下端材両端接合パラＩＤ.SelectedIndex = -1
            Else
                zokuseihensyu.Combo窓上下端材両端接合パラＩＤ.Text = csv3
            End If

        End If

        ' A row matches when column 0 and both end points' X and Y equal those of the wall 3 row;
        ' the Z columns 3 and 6 are not compared. The first match wins, and the Else keeps
        ' WorkLine1 at -1 while nothing has matched.
        For ii = 0 To Kabe1Count - 1
            If Kabe3Data(WWorkLine, 0) = Kabe1Data(ii, 0) _
              And Kabe3Data(WWorkLine, 1) = Kabe1Data(ii, 1) _
              And Kabe3Data(WWorkLine, 2) = Kabe1Data(ii, 2) _
              And Kabe3Data(WWorkLine, 4) = Kabe1Data(ii, 4) _
              And Kabe3Data(WWorkLine, 5) = Kabe1Data(ii, 5) Then
                WorkLine1 = ii
                Exit For
            Else
                WorkLine1 = -1
            End If
        Next
        ' Puts the index in module-level state; -1 means there is no wall 1 row.
        WWorkLineK = WorkLine1

        If WorkLine1 > -1 Then
            ' A matching wall 1 row enables its panel, label and combo. The Else branch disables
            ' them and clears every sub-panel value instead.
            zokuseihensyu.Group壁サブ.Enabled = True        '20160901
            zokuseihensyu.Label壁呼称2.Enabled = True        '20160901
            zokuseihensyu.Combo壁パラＩＤs.Enabled = True        '20161004

            ' Same prefix lookup as for wall 3, taken from the wall 1 row's column 7.
            csv1 = Left(Kabe1Data(WorkLine1, 7), InStr(Kabe1Data(WorkLine1, 7), "  ") - 1)
            jj = 0
            For ii = jj To zokuseihensyu.Combo壁パラＩＤs.Items.Count - 1
                csv3 = zokuseihensyu.Combo壁パラＩＤs.Items(ii).ToString
                csv2 = Left(csv3, InStr(csv3, "  ") - 1)
                If csv1 = csv2 Then
                    Exit For
                End If
            Next
            If ii = zokuseihensyu.Combo壁パラＩＤs.Items.Count Then
                zokuseihensyu.Combo壁パラＩＤs.SelectedIndex = -1
            Else
                zokuseihensyu.Combo壁パラＩＤs.Text = csv3
            End If


            '建具１高さ
            If Val(Kabe1Data(WorkLine1, 14)) = 0 Then
                ' Unlike the main panel, specifications 1 and 2 here disable the opening sub-group
                ' and empty its two height boxes, so stale values are not shown.
                zokuseihensyu.Radio壁仕様1s.Checked = True
                zokuseihensyu.Radio壁仕様2s.Checked = False
                zokuseihensyu.Radio壁仕様3s.Checked = False
                zokuseihensyu.Group建具サブ.Enabled = False             '20210923
                zokuseihensyu.Text建具高s.Text = ""
                zokuseihensyu.Text腰壁高s.Text = ""

            ElseIf Val(Kabe1Data(WorkLine1, 14)) = 1 Then
                zokuseihensyu.Radio壁仕様1s.Checked = False
                zokuseihensyu.Radio壁仕様2s.Checked = True
                zokuseihensyu.Radio壁仕様3s.Checked = False
                zokuseihensyu.Group建具サブ.Enabled = False             '20210923
                zokuseihensyu.Text建具高s.Text = ""
                zokuseihensyu.Text腰壁高s.Text = ""
            Else
                zokuseihensyu.Radio壁仕様1s.Checked = False
                zokuseihensyu.Radio壁仕様2s.Checked = False
                zokuseihensyu.Radio壁仕様3s.Checked = True

                ' Specification 3 enables the group and shows columns 8 and 9. The frame and joint
                ' columns 10–13 are not shown for wall 1.
                zokuseihensyu.Group建具サブ.Enabled = True             '20210923

                '腰壁高
                zokuseihensyu.Text腰壁高s.Text = Kabe1Data(WorkLine1, 8)
                '建具１高さ
                zokuseihensyu.Text建具高s.Text = Kabe1Data(WorkLine1, 9)
            End If
        Else
            zokuseihensyu.Group壁サブ.Enabled = False              '20160901
            zokuseihensyu.Label壁呼称2.Enabled = False              '20160901
            ' All three radios are unchecked, so no specification appears selected when there is
            ' no wall 1 row.
            zokuseihensyu.Radio壁仕様1s.Checked = False
            zokuseihensyu.Radio壁仕様2s.Checked = False
            zokuseihensyu.Radio壁仕様3s.Checked = False
            zokuseihensyu.Group建具サブ.Enabled = False             '20210923
            zokuseihensyu.Text建具高s.Text = ""
            zokuseihensyu.Text腰壁高s.Text = ""
            zokuseihensyu.Combo壁パラＩＤs.Enabled = False              '20161004
            zokuseihensyu.Combo壁パラＩＤs.Text = ""
        End If

        ' Same key and first-match rule as the wall 1 search, applied to Kabe2Data. A Kabe2Count
        ' of 0 leaves WorkLine2 at its initial -1.
        For ii = 0 To Kabe2Count - 1
            If Kabe3Data(WWorkLine, 0) = Kabe2Data(ii, 0) _
              And Kabe3Data(WWorkLine, 1) = Kabe2Data(ii, 1) _
              And Kabe3Data(WWorkLine, 2) = Kabe2Data(ii, 2) _
              And Kabe3Data(WWorkLine, 4) = Kabe2Data(ii, 4) _
              And Kabe3Data(WWorkLine, 5) = Kabe2Data(ii, 5) Then
                WorkLine2 = ii
                Exit For
            Else
                WorkLine2 = -1
            End If
        Next
        WWorkLineK2 = WorkLine2
        ' The wall 2 panel is filled exactly like the wall 1 panel, using the s2 controls and
        ' columns 7, 8, 9 and 14 of the matched row.
        If WorkLine2 > -1 Then
            zokuseihensyu.Group壁サブ2.Enabled = True              '20160901
            zokuseihensyu.Label壁呼称3.Enabled = True              '20160901
            zokuseihensyu.Combo壁パラＩＤs2.Enabled = True              '20160901

            csv1 = Left(Kabe2Data(WorkLine2, 7), InStr(Kabe2Data(WorkLine2, 7), "  ") - 1)
            jj = 0
            For ii = jj To zokuseihensyu.Combo壁パラＩＤs2.Items.Count - 1
                csv3 = zokuseihensyu.Combo壁パラＩＤs2.Items(ii).ToString
                csv2 = Left(csv3, InStr(csv3, "  ") - 1)
                If csv1 = csv2 Then
                    Exit For
                End If
            Next
            If ii = zokuseihensyu.Combo壁パラＩＤs2.Items.Count Then
                zokuseihensyu.Combo壁パラＩＤs2.SelectedIndex = -1
            Else
                zokuseihensyu.Combo壁パラＩＤs2.Text = csv3
            End If


            '建具１高さ
            If Val(Kabe2Data(WorkLine2, 14)) = 0 Then
                ' Specifications 1 and 2 disable the wall 2 opening group and clear its heights;
                ' specification 3 below enables it.
                zokuseihensyu.Radio壁仕様1s2.Checked = True
                zokuseihensyu.Radio壁仕様2s2.Checked = False
                zokuseihensyu.Radio壁仕様3s2.Checked = False

                zokuseihensyu.Group建具サブ2.Enabled = False
                zokuseihensyu.Text建具高s2.Text = ""
                zokuseihensyu.Text腰壁高s2.Text = ""
            ElseIf Val(Kabe2Data(WorkLine2, 14)) = 1 Then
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

                '腰壁高
                zokuseihensyu.Text腰壁高s2.Text = Kabe2Data(WorkLine2, 8)
                '建具１高さ
                zokuseihensyu.Text建具高s2.Text = Kabe2Data(WorkLine2, 9)
            End If
        Else
            ' Mirrors the wall 1 Else branch: the panel, label and combo are disabled, all radios
            ' are unchecked and the text fields are emptied.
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
        End If


    End Sub

End Module
