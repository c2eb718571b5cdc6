' Copies one record, the row WWorkLine of HashiraData or of OukaZaiData, into the controls of the
' zokuseihensyu form. WWorkLine must point at the wanted row before either routine is called.
' Fields 1–6 go to the six end-point text boxes. Fields 7–8 are turned into "1" or "0" for the two
' combos, and fields 9–10 go to two size boxes. Fields 11–13 are matched by their ID prefix
' against the items of three combos. 横架材属性編集 also sets a checkbox and radio buttons, and it can
' relabel two labels from the end coordinates.
Partial Module Module1

    Public Sub 柱属性編集()
        Dim i As Integer
        Dim str柱ID, str柱ID2 As String
        Dim wstr As String
        ' The offset boxes are blanked so values from a record shown earlier do not stay on
        ' screen.
        zokuseihensyu.Text柱オフX.Text = ""
        zokuseihensyu.Text柱オフY.Text = ""
        zokuseihensyu.Text端部1X.Text = HashiraData(WWorkLine, 1)
        zokuseihensyu.Text端部1Y.Text = HashiraData(WWorkLine, 2)
        zokuseihensyu.Text端部1Z.Text = HashiraData(WWorkLine, 3)
        zokuseihensyu.Text端部2X.Text = HashiraData(WWorkLine, 4)
        zokuseihensyu.Text端部2Y.Text = HashiraData(WWorkLine, 5)
        zokuseihensyu.Text端部2Z.Text = HashiraData(WWorkLine, 6)
        ' Val turns the text into a number, so "1" or "1.0" shows "1", while "2", an empty string
        ' or non-numeric text (Val gives 0) all show "0".
        If Val(HashiraData(WWorkLine, 7)) = 1 Then
            zokuseihensyu.Combo柱端部1勝負.Text = "1"
        Else
            zokuseihensyu.Combo柱端部1勝負.Text = "0"
        End If
        If Val(HashiraData(WWorkLine, 8)) = 1 Then
            zokuseihensyu.Combo柱端部2勝負.Text = "1"
        Else
            zokuseihensyu.Combo柱端部2勝負.Text = "0"
        End If
        zokuseihensyu.Text柱断面幅.Text = HashiraData(WWorkLine, 9)
        zokuseihensyu.Text柱断面高.Text = HashiraData(WWorkLine, 10)

        ' The ID is the text before the first double space, so "12  name" gives "12". The field
        ' must contain a double space, or InStr returns 0 and Left is asked for length -1, which
        ' raises an error.
        str柱ID = Left(HashiraData(WWorkLine, 11), InStr(HashiraData(WWorkLine, 11), "  ") - 1)
        ' This is a linear search comparing ID prefixes the same way. Each combo item must also
        ' contain a double space. The first matching item wins, and its full text is shown.
        For i = 0 To zokuseihensyu.Combo柱パラＩＤ.Items.Count - 1
            wstr = zokuseihensyu.Combo柱パラＩＤ.Items(i).ToString
            str柱ID2 = Left(wstr, InStr(wstr, "  ") - 1)
            If str柱ID = str柱ID2 Then
                zokuseihensyu.Combo柱パラＩＤ.Text = wstr
                Exit For
            End If
        Next
        ' When Exit For never runs, the loop leaves i one past the last index, equal to Count.
        ' This also holds for an empty list, where i stays 0. Either way it means no match, so the
        ' selection is cleared.
        If i = zokuseihensyu.Combo柱パラＩＤ.Items.Count Then
            zokuseihensyu.Combo柱パラＩＤ.SelectedIndex = -1
        End If
        ' The same prefix match is repeated for field 12, and then field 13, against the other two
        ' combos.
        str柱ID = Left(HashiraData(WWorkLine, 12), InStr(HashiraData(WWorkLine, 12), "  ") - 1)
        For i = 0 To zokuseihensyu.Combo柱両端接合パラＩＤ1.Items.Count - 1
            wstr = zokuseihensyu.Combo柱両端接合パラＩＤ1.Items(i).ToString
            str柱ID2 = Left(wstr, InStr(wstr, "  ") - 1)
            If str柱ID = str柱ID2 Then
                zokuseihensyu.Combo柱両端接合パラＩＤ1.Text = wstr
                Exit For
            End If
        Next
        If i = zokuseihensyu.Combo柱両端接合パラＩＤ1.Items.Count Then
            zokuseihensyu.Combo柱両端接合パラＩＤ1.SelectedIndex = -1
        End If
        str柱ID = Left(HashiraData(WWorkLine, 13), InStr(HashiraData(WWorkLine, 13), "  ") - 1)
        For i = 0 To zokuseihensyu.Combo柱両端接合パラＩＤ2.Items.Count - 1
            wstr = zokuseihensyu.Combo柱両端接合パラＩＤ2.Items(i).ToString
            str柱ID2 = Left(wstr, InStr(wstr, "  ") - 1)
            If str柱ID = str柱ID2 Then
                zokuseihensyu.Combo柱両端接合パラＩＤ2.Text = wstr
                Exit For
            End If
        Next
        If i = zokuseihensyu.Combo柱両端接合パラＩＤ2.Items.Count Then
            zokuseihensyu.Combo柱両端接合パラＩＤ2.SelectedIndex = -1
        End If

        ' Only a field 14 value equal to 100 checks the box; every other value clears it.
        If HashiraData(WWorkLine, 14) = 100 Then
            zokuseihensyu.Check通し柱.Checked = True
        Else
            zokuseihensyu.Check通し柱.Checked = False
        End If

    End Sub
    ''' <summary>
    ''' Fills the same controls from OukaZaiData. Instead of the field 14 check, it handles fields
    ''' 17–18 and relabels the end labels.
    ''' </summary>
    Public Sub 横架材属性編集()
        Dim i As Integer
        Dim str柱ID, str柱ID2 As String
        Dim wstr As String
        zokuseihensyu.Text柱オフX.Text = ""
        zokuseihensyu.Text柱オフY.Text = ""
        zokuseihensyu.Text端部1X.Text = OukaZaiData(WWorkLine, 1)
        zokuseihensyu.Text端部1Y.Text = OukaZaiData(WWorkLine, 2)
        zokuseihensyu.Text端部1Z.Text = OukaZaiData(WWorkLine, 3)
        zokuseihensyu.Text端部2X.Text = OukaZaiData(WWorkLine, 4)
        zokuseihensyu.Text端部2Y.Text = OukaZaiData(WWorkLine, 5)
        zokuseihensyu.Text端部2Z.Text = OukaZaiData(WWorkLine, 6)
        If Val(OukaZaiData(WWorkLine, 7)) = 1 Then
            zokuseihensyu.Combo柱端部1勝負.Text = "1"
        Else
            zokuseihensyu.Combo柱端部1勝負.Text = "0"
        End If
        If Val(OukaZaiData(WWorkLine, 8)) = 1 Then
            zokuseihensyu.Combo柱端部2勝負.Text = "1"
        Else
            zokuseihensyu.Combo柱端部2勝負.Text = "0"
        End If
        zokuseihensyu.Text柱断面幅.Text = OukaZaiData(WWorkLine, 9)
        zokuseihensyu.Text柱断面高.Text = OukaZaiData(WWorkLine, 10)

        ' The box is checked only when field 17 is exactly the text "True". Field 18's arrow then
        ' picks one radio button. If no arrow matches, or field 17 is not "True", the radio
        ' buttons keep their previous state.
        str柱ID = OukaZaiData(WWorkLine, 17)
        If str柱ID = "True" Then
            zokuseihensyu.Check登り梁.Checked = True
            If OukaZaiData(WWorkLine, 18) = "←" Then
                zokuseihensyu.Radio登り梁X1.Checked = True
            End If
            If OukaZaiData(WWorkLine, 18) = "→" Then
                zokuseihensyu.Radio登り梁X2.Checked = True
            End If
            If OukaZaiData(WWorkLine, 18) = "↓" Then
                zokuseihensyu.Radio登り梁Y1.Checked = True
            End If
            If OukaZaiData(WWorkLine, 18) = "↑" Then
                zokuseihensyu.Radio登り梁Y2.Checked = True
            End If
        Else
            zokuseihensyu.Check登り梁.Checked = False
        End If

        ' When fields 1 and 4 are equal, the first label pair is used; otherwise, when fields 2
        ' and 5 are equal, the second pair is used. For example, ends (0,0) and (0,910) take the
        ' first pair. If neither pair of fields is equal, the labels keep whatever text they
        ' already had.
        If OukaZaiData(WWorkLine, 1) = OukaZaiData(WWorkLine, 4) Then
            zokuseihensyu.Label1.Text = "端部上"
            zokuseihensyu.Label7.Text = "端部下"
        ElseIf OukaZaiData(WWorkLine, 2) = OukaZaiData(WWorkLine, 5) Then
            zokuseihensyu.Label1.Text = "端部右"
            zokuseihensyu.Label7.Text = "端部左"
        End If

        ' Fields 11–13 use the same prefix search and no-match reset as in 柱属性編集.
        str柱ID = Left(OukaZaiData(WWorkLine, 11), InStr(OukaZaiData(WWorkLine, 11), "  ") - 1)
        For i = 0 To zokuseihensyu.Combo柱パラＩＤ.Items.Count - 1
            wstr = zokuseihensyu.Combo柱パラＩＤ.Items(i).ToString
            str柱ID2 = Left(wstr, InStr(wstr, "  ") - 1)
            If str柱ID = str柱ID2 Then
                zokuseihensyu.Combo柱パラＩＤ.Text = wstr
                Exit For
            End If
        Next
        If i = zokuseihensyu.Combo柱パラＩＤ.Items.Count Then
            zokuseihensyu.Combo柱パラＩＤ.SelectedIndex = -1
        End If
        str柱ID = Left(OukaZaiData(WWorkLine, 12), InStr(OukaZaiData(WWorkLine, 12), "  ") - 1)
        For i = 0 To zokuseihensyu.Combo柱両端接合パラＩＤ1.Items.Count - 1
            wstr = zokuseihensyu.Combo柱両端接合パラＩＤ1.Items(i).ToString
            str柱ID2 = Left(wstr, InStr(wstr, "  ") - 1)
            If str柱ID = str柱ID2 Then
                zokuseihensyu.Combo柱両端接合パラＩＤ1.Text = wstr
                Exit For
            End If
        Next
        If i = zokuseihensyu.Combo柱両端接合パラＩＤ1.Items.Count Then
            zokuseihensyu.Combo柱両端接合パラＩＤ1.SelectedIndex = -1
        End If
        str柱ID = Left(OukaZaiData(WWorkLine, 13), InStr(OukaZaiData(WWorkLine, 13), "  ") - 1)
        For i = 0 To zokuseihensyu.Combo柱両端接合パラＩＤ2.Items.Count - 1
            wstr = zokuseihensyu.Combo柱両端接合パラＩＤ2.Items(i).ToString
            str柱ID2 = Left(wstr, InStr(wstr, "  ") - 1)
            If str柱ID = str柱ID2 Then
                zokuseihensyu.Combo柱両端接合パラＩＤ2.Text = wstr
                Exit For
            End If
        Next
        If i = zokuseihensyu.Combo柱両端接合パラＩＤ2.Items.Count Then
            zokuseihensyu.Combo柱両端接合パラＩＤ2.SelectedIndex = -1
        End If

    End Sub

End Module
