' Contains the load-conditions panel handlers. The combo handler returns focus to the panel
' whenever one of many parameter or size combos changes. The reset button copies one parameter
' combo's text into the joint ID list, chosen by WorkSentakuSyile. It then saves that text in
' Setugobuselect and calls GamenSaihyoji.
Partial Public Class maincad
    Inherits System.Windows.Forms.Form


    'Panel読込条件 Start##################################################################################################################################

#Region "Panel読込条件"

    'ＤＡＴＡ読込み始まり
#Region "ＤＡＴＡ読込み"

    Private Sub Combo通し柱部材寸法_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Combo通し柱部材寸法.SelectedIndexChanged, Combo２階梁材寸法.SelectedIndexChanged, Combo制震壁パラＩＤ.SelectedIndexChanged, Combo土台横架材パラＩＤ.SelectedIndexChanged, Combo土台部材寸法.SelectedIndexChanged, Combo窓上下端材パラＩＤ.SelectedIndexChanged, Combo窓上下端材寸法.SelectedIndexChanged, Combo窓上下端材両端接合パラＩＤ.SelectedIndexChanged, Combo壁パラＩＤ.SelectedIndexChanged, Combo床パラＩＤ.SelectedIndexChanged, Combo柱パラＩＤ.SelectedIndexChanged, Combo柱両端接合パラＩＤ.SelectedIndexChanged, Combo柱部材寸法.SelectedIndexChanged, Combo横架材パラＩＤ.SelectedIndexChanged, Combo横架材両端接合パラＩＤ.SelectedIndexChanged, Combo準壁パラＩＤ.SelectedIndexChanged, Combo有開口壁パラＩＤ.SelectedIndexChanged, ComboＲ階梁材寸法.SelectedIndexChanged, Combo３階梁材寸法.SelectedIndexChanged
        ' Setting ActiveControl takes keyboard focus off whichever listed combo just changed.
        Me.ActiveControl = Panel読込条件
    End Sub

    '部材・接合部のデータを初期値に初期化するボタン
    Private Sub Button部材初期値_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button部材初期値.Click
        Dim i As Integer
        Dim Hairetu As String, HairetuID As String, Hairetu2 As String

        Hairetu = "" : HairetuID = "" : Hairetu2 = ""

        ' Values 0 and 13 copy the floor ID, and 1, 9 and 14 copy the wall ID. Values 3 and 4 copy
        ' the column-end and beam-end joint IDs, 10 copies the brace ID or searches for one, and
        ' 15 copies the damping-wall ID. Any other value leaves the list's text unchanged.
        If WorkSentakuSyile = 0 Then '2F915
            Combo接合部ＩＤ一覧.Text = Combo床パラＩＤ.Text
        ElseIf WorkSentakuSyile = 13 Then '1F915
            Combo接合部ＩＤ一覧.Text = Combo床パラＩＤ.Text
        ElseIf WorkSentakuSyile = 1 Then 'FH05
            Combo接合部ＩＤ一覧.Text = Combo壁パラＩＤ.Text
        ElseIf WorkSentakuSyile = 9 Then 'SP12LIFE
            Combo接合部ＩＤ一覧.Text = Combo壁パラＩＤ.Text
        ElseIf WorkSentakuSyile = 14 Then 'SRC
            Combo接合部ＩＤ一覧.Text = Combo壁パラＩＤ.Text
            'FH71用
        ElseIf WorkSentakuSyile = 3 Then 'FH71、？
            Combo接合部ＩＤ一覧.Text = Combo柱両端接合パラＩＤ.Text
        ElseIf WorkSentakuSyile = 4 Then 'FH71用
            Combo接合部ＩＤ一覧.Text = Combo横架材両端接合パラＩＤ.Text
        ElseIf WorkSentakuSyile = 10 Then '木振れ止め
            If Combo筋かいパラＩＤ.Text = "読込DATAより作成" Then
                HairetuID = "602"
                For i = 0 To Combo接合部ＩＤ一覧.Items.Count - 1
                    Hairetu = Me.Combo接合部ＩＤ一覧.Items(i).ToString
                    ' The ID is the text before the first double space, so "602  abc" gives "602".
                    ' Every item must contain a double space, since otherwise Left is given a
                    ' length of -1.
                    Hairetu2 = Microsoft.VisualBasic.Left(Hairetu, InStr(Hairetu, "  ") - 1)
                    If HairetuID = Hairetu2 Then
                        GoTo OKMake接合部ＩＤ
                    End If
                Next i
                ' When no item has ID 602, the selection is cleared, and whatever text the list
                ' then shows is what gets saved.
                Combo接合部ＩＤ一覧.SelectedIndex = -1
                GoTo NGExit
OKMake接合部ＩＤ:
                Combo接合部ＩＤ一覧.Text = Hairetu
            Else
                Combo接合部ＩＤ一覧.Text = Combo筋かいパラＩＤ.Text
            End If
        ElseIf WorkSentakuSyile = 15 Then '制震壁
            Combo接合部ＩＤ一覧.Text = Combo制震壁パラＩＤ.Text
        End If
NGExit:
        ' All branches end here, so the list's text is saved before GamenSaihyoji runs.
        Setugobuselect = Combo接合部ＩＤ一覧.Text
        Call GamenSaihyoji()

    End Sub

#End Region

#End Region


End Class
