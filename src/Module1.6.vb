Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Module Module1

    ''' <summary>
    ''' Loads record WWorkLine of Kabe2Data into the zokuseihensyu form as the main wall, then looks
    ''' for a record with the same key in Kabe1Data and in Kabe3Data and fills the two sub groups
    ''' from them. The found indices are left in WWorkLineK and WWorkLineK2, or -1 when there is no
    ''' match.
    ''' </summary>
    Public Sub 壁２属性編集()
        Dim i As Integer
        Dim ID, ID1, Str As String
        Dim work As Integer
        ' k and k2 start at -1, the value that means "no matching record" in both the lookup loops
        ' and the shared WWorkLineK / WWorkLineK2 fields.
        Dim k As Integer = -1
        Dim k2 As Integer = -1

        i = 0
        ID1 = ""
        ID = ""
        Str = ""

        ' Both shared indices are reset before any lookup, so a caller never sees an index left
        ' over from a previously loaded record while this routine runs.
        WWorkLineK = -1
        WWorkLineK2 = -1

        ' コントロール初期化
        zokuseihensyu.Text壁オフX.Text = ""
        ' The group and label captions are rewritten on every call because these same form
        ' controls are given the 壁２ / 壁１ headings here.
        zokuseihensyu.Text壁オフY.Text = ""
        zokuseihensyu.Group壁メイン.Text = "壁２"
        zokuseihensyu.Group壁サブ.Text = "壁１"
        zokuseihensyu.Label壁呼称1.Text = "壁２"
        zokuseihensyu.Label壁呼称2.Text = "壁１"
        zokuseihensyu.Group建具メイン.Text = "壁２ (mm)"
        zokuseihensyu.Group建具サブ.Text = "壁１ (mm)"

        ' ２メインデータセット
        zokuseihensyu.Text壁端部1X.Text = Kabe2Data(WWorkLine, 1)
        ' Columns 1–6 of a record hold the two end points as X, Y, Z text, and they are copied
        ' into the boxes unchanged.
        zokuseihensyu.Text壁端部1Y.Text = Kabe2Data(WWorkLine, 2)
        zokuseihensyu.Text壁端部1Z.Text = Kabe2Data(WWorkLine, 3)
        zokuseihensyu.Text壁端部2X.Text = Kabe2Data(WWorkLine, 4)
        zokuseihensyu.Text壁端部2Y.Text = Kabe2Data(WWorkLine, 5)
        zokuseihensyu.Text壁端部2Z.Text = Kabe2Data(WWorkLine, 6)

        ' Column 7 stores the parameter ID followed by a two-space gap, so Left up to InStr-1
        ' keeps only the ID; for example "A01  text" gives InStr 4 and Left 3, which is "A01".
        ID1 = Left(Kabe2Data(WWorkLine, 7), InStr(Kabe2Data(WWorkLine, 7), "  ") - 1)
        ' Each combo item is cut the same way, and the first item whose ID part equals ID1 is
        ' shown by setting the combo's Text to the whole item string.
        For i = 0 To zokuseihensyu.Combo壁パラＩＤ.Items.Count - 1
            Str = zokuseihensyu.Combo壁パラＩＤ.Items(i).ToString
            ID = Left(Str, InStr(Str, "  ") - 1)
            If ID1 = ID Then
                GoTo KHANTEI040
            End If
        Next i
        ' When no item matches, the selection is cleared; Str then holds the last item but is not
        ' used.
        zokuseihensyu.Combo壁パラＩＤ.SelectedIndex = -1
        GoTo KHANTEI041
KHANTEI040:
        zokuseihensyu.Combo壁パラＩＤ.Text = Str
KHANTEI041:

        ' Val of column 14 picks the wall type: 0 selects the first radio button, 1 the second,
        ' and any other value the third. Val turns empty or non-numeric text into 0, so such a
        ' record shows as the first type.
        If Val(Kabe2Data(WWorkLine, 14)) = 0 Then
            zokuseihensyu.Radio壁仕様1.Checked = True
            zokuseihensyu.Radio壁仕様2.Checked = False
            zokuseihensyu.Radio壁仕様3.Checked = False
        ElseIf Val(Kabe2Data(WWorkLine, 14)) = 1 Then
            zokuseihensyu.Radio壁仕様1.Checked = False
            zokuseihensyu.Radio壁仕様2.Checked = True
            zokuseihensyu.Radio壁仕様3.Checked = False
        Else
            ' Only the third type carries opening data. In the first two cases the main 腰壁高, 建具高
            ' and frame boxes are not touched here, so they keep whatever they held.
            zokuseihensyu.Radio壁仕様1.Checked = False
            zokuseihensyu.Radio壁仕様2.Checked = False
            zokuseihensyu.Radio壁仕様3.Checked = True
            ' Columns 8–11 are heights and frame section sizes, copied as text into the main
            ' opening boxes.
            zokuseihensyu.Text腰壁高.Text = Kabe2Data(WWorkLine, 8)
            zokuseihensyu.Text建具高.Text = Kabe2Data(WWorkLine, 9)
            zokuseihensyu.Text枠断面幅.Text = Kabe2Data(WWorkLine, 10)
            zokuseihensyu.Text枠断面高.Text = Kabe2Data(WWorkLine, 11)
            ' Column 12 is a combo ID with the same "ID  text" layout and is matched in the same
            ' way as column 7.
            ID1 = Left(Kabe2Data(WWorkLine, 12), InStr(Kabe2Data(WWorkLine, 12), "  ") - 1)
            For i = 0 To zokuseihensyu.Combo窓上下端材パラＩＤ.Items.Count - 1
                Str = zokuseihensyu.Combo窓上下端材パラＩＤ.Items(i).ToString
                ID = Left(Str, InStr(Str, "  ") - 1)
                If ID1 = ID Then
                    GoTo KHANTEI060
                End If
            Next i
            zokuseihensyu.Combo窓上下端材パラＩＤ.SelectedIndex = -1
            GoTo KHANTEI061
KHANTEI060:
            zokuseihensyu.Combo窓上下端材パラＩＤ.Text = Str
KHANTEI061:
            ' Column 13 is matched the same way against its own combo list. Both of its outcomes
            ' jump past the End If to KHANTEI063.
            ID1 = Left(Kabe2Data(WWorkLine, 13), InStr(Kabe2Data(WWorkLine, 13), "  ") - 1)
            For i = 0 To zokuseihensyu.Combo窓上下端材両端接合パラＩＤ.Items.Count - 1
                Str = zokuseihensyu.Combo窓上下端材両端接合パラＩＤ.Items(i).ToString
                ID = Left(Str, InStr(Str, "  ") - 1)
                If ID1 = ID Then
                    GoTo KHANTEI062
                End If
            Next i
            zokuseihensyu.Combo窓上下端材両端接合パラＩＤ.SelectedIndex = -1
            GoTo KHANTEI063
KHANTEI062:
            zokuseihensyu.Combo窓上下端材両端接合パラＩＤ.Text = Str
        End If
KHANTEI063:

        ' １サブデータ取得
        For work = 0 To Kabe1Count - 1
            ' A Kabe1Data record counts as the same wall when columns 0, 1, 2, 4 and 5 are equal
            ' as strings; the Z values in columns 3 and 6 are not compared. The first matching
            ' index wins. Because And is used rather than AndAlso, all five comparisons are
            ' evaluated each time.
            If Kabe2Data(WWorkLine, 0) = Kabe1Data(work, 0) And Kabe2Data(WWorkLine, 1) = Kabe1Data(work, 1) And Kabe2Data(WWorkLine, 2) = Kabe1Data(work, 2) And Kabe2Data(WWorkLine, 4) = Kabe1Data(work, 4) And Kabe2Data(WWorkLine, 5) = Kabe1Data(work, 5) Then
                k = work
                GoTo KHANTEI4
            End If
        Next work
        ' The lookup runs to here only after checking every record without a match.
        k = -1
KHANTEI4:
        ' The index is stored in the module-level WWorkLineK, so later code can tell which
        ' Kabe1Data record is shown in the sub group.
        WWorkLineK = k
        ' ２サブデータセット
        If k > -1 Then
            ' A match enables the sub group and fills it from Kabe1Data(k), using the same ID cut
            ' and combo matching as the main data.
            zokuseihensyu.Group壁サブ.Enabled = True
            zokuseihensyu.Label壁呼称2.Enabled = True
            zokuseihensyu.Combo壁パラＩＤs.Enabled = True
            ID1 = Left(Kabe1Data(k, 7), InStr(Kabe1Data(k, 7), "  ") - 1)
            For i = 0 To zokuseihensyu.Combo壁パラＩＤs.Items.Count - 1
                Str = zokuseihensyu.Combo壁パラＩＤs.Items(i).ToString
                ID = Left(Str, InStr(Str, "  ") - 1)
                If ID1 = ID Then
                    GoTo KHANTEI41
                End If
            Next i
            zokuseihensyu.Combo壁パラＩＤs.SelectedIndex = -1
            GoTo KHANTEI42
KHANTEI41:
            zokuseihensyu.Combo壁パラＩＤs.Text = Str
KHANTEI42:
            ' The sub wall type follows the same 0 / 1 / other rule on column 14. Unlike the main
            ' block, the first two cases disable the opening group and blank both of its boxes.
            If Val(Kabe1Data(k, 14)) = 0 Then
                zokuseihensyu.Radio壁仕様1s.Checked = True
                zokuseihensyu.Radio壁仕様2s.Checked = False
                zokuseihensyu.Radio壁仕様3s.Checked = False
                zokuseihensyu.Group建具サブ.Enabled = False
                zokuseihensyu.Text建具高s.Text = ""
                zokuseihensyu.Text腰壁高s.Text = ""
            ElseIf Val(Kabe1Data(k, 14)) = 1 Then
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
                zokuseihensyu.Text腰壁高s.Text = Kabe1Data(k, 8)
                zokuseihensyu.Text建具高s.Text = Kabe1Data(k, 9)
            End If
        Else
            ' With no match, every sub control is disabled and emptied, so nothing from a
            ' previously loaded record stays visible.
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
        End If

        ' ２サブデータ取得
        For work = 0 To Kabe3Count - 1
            ' The second sub group uses the same five-column key, this time against Kabe3Data over
            ' Kabe3Count records.
            If Kabe2Data(WWorkLine, 0) = Kabe3Data(work, 0) And Kabe2Data(WWorkLine, 1) = Kabe3Data(work, 1) And Kabe2Data(WWorkLine, 2) = Kabe3Data(work, 2) And Kabe2Data(WWorkLine, 4) = Kabe3Data(work, 4) And Kabe2Data(WWorkLine, 5) = Kabe3Data(work, 5) Then
                k2 = work
                GoTo KHANTEI2024
            End If
        Next work
        k2 = -1
KHANTEI2024:
        ' WWorkLineK2 receives the Kabe3Data index, or -1 when there is no match, in the same way
        ' as WWorkLineK.
        WWorkLineK2 = k2
        ' ２サブ２データセット
        If k2 > -1 Then
            zokuseihensyu.Group壁サブ2.Enabled = True
            zokuseihensyu.Label壁呼称3.Enabled = True
            zokuseihensyu.Combo壁パラＩＤs2.Enabled = True
            ID1 = Left(Kabe3Data(k2, 7), InStr(Kabe3Data(k2, 7), "  ") - 1)
            For i = 0 To zokuseihensyu.Combo壁パラＩＤs2.Items.Count - 1
                Str = zokuseihensyu.Combo壁パラＩＤs2.Items(i).ToString
                ID = Left(Str, InStr(Str, "  ") - 1)
                If ID1 = ID Then
                    GoTo KHANTEI241
                End If
            Next i
            zokuseihensyu.Combo壁パラＩＤs2.SelectedIndex = -1
            GoTo KHANTEI242
KHANTEI241:
            zokuseihensyu.Combo壁パラＩＤs2.Text = Str
KHANTEI242:
            ' Column 14 of Kabe3Data drives the s2 radio buttons and opening group by the same
            ' rule as the first sub group.
            If Val(Kabe3Data(k2, 14)) = 0 Then
                zokuseihensyu.Radio壁仕様1s2.Checked = True
                zokuseihensyu.Radio壁仕様2s2.Checked = False
                zokuseihensyu.Radio壁仕様3s2.Checked = False
                zokuseihensyu.Group建具サブ2.Enabled = False
                zokuseihensyu.Text建具高s2.Text = ""
                zokuseihensyu.Text腰壁高s2.Text = ""
            ElseIf Val(Kabe3Data(k2, 14)) = 1 Then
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
                zokuseihensyu.Text腰壁高s2.Text = Kabe3Data(k2, 8)
                zokuseihensyu.Text建具高s2.Text = Kabe3Data(k2, 9)
            End If
        Else
            ' With no Kabe3Data match, the whole second sub group is disabled and its text and
            ' selections are cleared.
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
