' Sets up the attribute-editing dialog on load, choosing its layout from shared state. It first
' raises two shared flags and switches twelve combo boxes to owner-drawn mode, all painted by
' Combo壁パラＩＤ_DrawItem. If HojosenYuseiChk is set, it arranges the reference-point, size and
' coordinate groups; otherwise WorkSentakuSyile picks one of six layouts (1/9/14, 0/13, 3, 4, 10,
' 15). Each layout takes its saved position from its own KoFormSettei row and pulls back on screen
' if needed. The non-Hojosen layouts then copy choices from maincad's matching combo boxes before
' calling the matching editing routine. When WorkStyle is 112, every non-Hojosen layout clears and
' disables its endpoint coordinate boxes after that routine has run.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Public Class zokuseihensyu
    Inherits System.Windows.Forms.Form

    Private Sub zokuseihensyu_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' TopMost keeps the dialog above maincad and other windows while it is open.
        Me.TopMost = True
        '属性編集
        ZokuseiHensyuFormChk = True
        SyuryoChk = True
        ZokuseiHensyuFormChk = True
        ' With OwnerDrawFixed, the combo box does not paint item text itself and depends on the
        ' DrawItem handler. All twelve boxes share one handler and a fixed 17-pixel row height.
        Combo柱端部2勝負.DrawMode = DrawMode.OwnerDrawFixed
        Combo柱端部2勝負.ItemHeight = 17
        AddHandler Combo柱端部2勝負.DrawItem, AddressOf Combo壁パラＩＤ_DrawItem
        Combo柱端部1勝負.DrawMode = DrawMode.OwnerDrawFixed
        Combo柱端部1勝負.ItemHeight = 17
        AddHandler Combo柱端部1勝負.DrawItem, AddressOf Combo壁パラＩＤ_DrawItem
        Combo柱両端接合パラＩＤ2.DrawMode = DrawMode.OwnerDrawFixed
        Combo柱両端接合パラＩＤ2.ItemHeight = 17
        AddHandler Combo柱両端接合パラＩＤ2.DrawItem, AddressOf Combo壁パラＩＤ_DrawItem
        Combo柱両端接合パラＩＤ1.DrawMode = DrawMode.OwnerDrawFixed
        Combo柱両端接合パラＩＤ1.ItemHeight = 17
        AddHandler Combo柱両端接合パラＩＤ1.DrawItem, AddressOf Combo壁パラＩＤ_DrawItem
        Combo柱パラＩＤ.DrawMode = DrawMode.OwnerDrawFixed
        Combo柱パラＩＤ.ItemHeight = 17
        AddHandler Combo柱パラＩＤ.DrawItem, AddressOf Combo壁パラＩＤ_DrawItem
        Combo窓上下端材パラＩＤ.DrawMode = DrawMode.OwnerDrawFixed
        Combo窓上下端材パラＩＤ.ItemHeight = 17
        AddHandler Combo窓上下端材パラＩＤ.DrawItem, AddressOf Combo壁パラＩＤ_DrawItem
        Combo窓上下端材両端接合パラＩＤ.DrawMode = DrawMode.OwnerDrawFixed
        Combo窓上下端材両端接合パラＩＤ.ItemHeight = 17
        AddHandler Combo窓上下端材両端接合パラＩＤ.DrawItem, AddressOf Combo壁パラＩＤ_DrawItem

        Combo壁パラＩＤ.DrawMode = DrawMode.OwnerDrawFixed
        Combo壁パラＩＤ.ItemHeight = 17
        AddHandler Combo壁パラＩＤ.DrawItem, AddressOf Combo壁パラＩＤ_DrawItem

        Combo壁パラＩＤs.DrawMode = DrawMode.OwnerDrawFixed
        Combo壁パラＩＤs.ItemHeight = 17
        AddHandler Combo壁パラＩＤs.DrawItem, AddressOf Combo壁パラＩＤ_DrawItem

        Combo壁パラＩＤs2.DrawMode = DrawMode.OwnerDrawFixed
        Combo壁パラＩＤs2.ItemHeight = 17
        AddHandler Combo壁パラＩＤs2.DrawItem, AddressOf Combo壁パラＩＤ_DrawItem

        Combo筋かいパラＩＤ.DrawMode = DrawMode.OwnerDrawFixed
        Combo筋かいパラＩＤ.ItemHeight = 17
        AddHandler Combo筋かいパラＩＤ.DrawItem, AddressOf Combo壁パラＩＤ_DrawItem

        Combo床仕様.DrawMode = DrawMode.OwnerDrawFixed
        Combo床仕様.ItemHeight = 17
        AddHandler Combo床仕様.DrawItem, AddressOf Combo壁パラＩＤ_DrawItem
        ' This branch is the only one that does not look at WorkSentakuSyile, and it never calls
        ' an editing routine or fills any combo box.
        If HojosenYuseiChk Then

            ' A stored value of 0 means no saved position, so the form falls back to 30 pixels
            ' right of and below maincad. Row 6 of KoFormSettei belongs to this layout only.
            If KoFormSettei(6, 0) = 0 Then
                Me.Left = maincad.Left + 30
            Else
                Me.Left = KoFormSettei(6, 0)
            End If
            If KoFormSettei(6, 1) = 0 Then
                Me.Top = maincad.Top + 30
            Else
                Me.Top = KoFormSettei(6, 1)
            End If

            ' The size is set before the bounds test below, because that test measures the right
            ' and bottom edges with the final Width and Height.
            Me.Width = 360
            Me.Height = 220

            ' If any edge leaves the screen, both saved coordinates are reset to 0 and the form
            ' returns to the maincad offset. For example, HyojiGamenW 1920, Left 1700 and Width
            ' 360 give 2060, which is over 1920, so the saved position is dropped.
            If HyojiGamenW < Me.Width + Me.Left Or HyojiGamenH < Me.Height + Me.Top Or Me.Left < 0 Or Me.Top < 0 Then
                KoFormSettei(6, 0) = 0
                Me.Left = maincad.Left + 30
                KoFormSettei(6, 1) = 0
                Me.Top = maincad.Top + 30
            End If

            Group基準点.Visible = True
            ' Panel1 is hidden here so that only the reference-point, size and coordinate groups
            ' show, packed from the top-left corner.
            Panel1.Visible = False
            Group基準点.Top = 6
            Group基準点.Left = 6

            Button計算.Visible = True

            Group大きさ.Visible = True
            Group大きさ.Top = 6
            Group大きさ.Left = 136
            Group基準座標.Visible = True
            Group基準座標.Top = 97
            Group基準座標.Left = 136

            Button設定.Top = 115
            Button設定.Left = 19
            Button終了.Top = 149
            Button終了.Left = 19

            '選択点の拡大表示
            If WWorkLine > -1 Then
                ' The timer starts only when WWorkLine is above -1, and it fires every 500 ms;
                ' otherwise it stays as it was.
                Timer1.Enabled = True
                Timer1.Interval = 500
            End If
        Else
            Dim i As Integer
            ' Values 1, 9 and 14 share one wall layout and KoFormSettei row 1, and differ only in
            ' which wall routine is called at the end.
            If WorkSentakuSyile = 1 Or WorkSentakuSyile = 9 Or WorkSentakuSyile = 14 Then
                If KoFormSettei(1, 0) = 0 Then
                    Me.Left = maincad.Left + 30
                Else
                    Me.Left = KoFormSettei(1, 0)
                End If
                If KoFormSettei(1, 1) = 0 Then
                    Me.Top = maincad.Top + 30
                Else
                    Me.Top = KoFormSettei(1, 1)
                End If

                Me.Width = 519
                Me.Height = 557

                ' This uses the same off-screen rule as the other branches, applied to row 1 and
                ' the 519 by 557 wall form.
                If HyojiGamenW < Me.Width + Me.Left Or HyojiGamenH < Me.Height + Me.Top Or Me.Left < 0 Or Me.Top < 0 Then
                    KoFormSettei(1, 0) = 0
                    Me.Left = maincad.Left + 30
                    KoFormSettei(1, 1) = 0
                    Me.Top = maincad.Top + 30
                End If

                Group壁仕様.Visible = True
                Group壁仕様.Left = 6
                Group壁仕様.Top = 6

                Group有開口壁仕様.Visible = True
                Group有開口壁仕様.Left = 6
                Group有開口壁仕様.Top = 209

                'ボタン
                Button設定.Top = 489
                Button設定.Left = 118
                Button終了.Top = 489
                Button終了.Left = 271

                '集計計算
                Button計算.Visible = True
                Button計算.Top = 0
                ' The calculate button is right-aligned 10 pixels inside the group's right edge,
                ' computed as group Left + group Width - button Width - 10.
                Button計算.Left = Group壁仕様.Left + Group壁仕様.Width - Button計算.Width - 10

                ' maincad's wall IDs are copied into three separate lists, and each list then gets
                ' a trailing empty string item, so a blank choice can be selected in each.
                For i = 0 To maincad.Combo壁パラＩＤ.Items.Count - 1
                    Combo壁パラＩＤ.Items.Add(maincad.Combo壁パラＩＤ.Items(i).ToString())
                Next
                Combo壁パラＩＤ.Items.Add("")
                For i = 0 To maincad.Combo壁パラＩＤ.Items.Count - 1
                    Combo壁パラＩＤs.Items.Add(maincad.Combo壁パラＩＤ.Items(i).ToString())
                Next
                Combo壁パラＩＤs.Items.Add("")
                For i = 0 To maincad.Combo壁パラＩＤ.Items.Count - 1
                    Combo壁パラＩＤs2.Items.Add(maincad.Combo壁パラＩＤ.Items(i).ToString())
                Next
                Combo壁パラＩＤs2.Items.Add("")
                ' Both window-member lists are filled first, and an empty item is appended to each
                ' afterwards, so the blank choice is always last.
                For i = 0 To maincad.Combo窓上下端材パラＩＤ.Items.Count - 1
                    Combo窓上下端材パラＩＤ.Items.Add(maincad.Combo窓上下端材パラＩＤ.Items(i).ToString())
                Next
                For i = 0 To maincad.Combo窓上下端材両端接合パラＩＤ.Items.Count - 1
                    Combo窓上下端材両端接合パラＩＤ.Items.Add(maincad.Combo窓上下端材両端接合パラＩＤ.Items(i).ToString())
                Next
                Combo窓上下端材パラＩＤ.Items.Add("")
                Combo窓上下端材両端接合パラＩＤ.Items.Add("")
                ' DoEvents processes pending window messages, so the newly filled lists and the
                ' laid-out groups are in place before the editing routine runs.
                System.Windows.Forms.Application.DoEvents()
                ' Only the routine that matches the WorkSentakuSyile value is called, after all
                ' lists are filled, so it can select among their items.
                If WorkSentakuSyile = 1 Then
                    Call 壁１属性編集()
                ElseIf WorkSentakuSyile = 9 Then
                    Call 壁２属性編集()
                ElseIf WorkSentakuSyile = 14 Then
                    Call 壁３属性編集()
                End If

                ' This block runs after the editing routine, so it overrides whatever endpoint
                ' text that routine wrote. It then hides the sub-wall and fitting sub-groups and
                ' shows the offset-only check box.
                If WorkStyle = 112 Then

                    Text壁端部1X.Text = ""
                    Text壁端部1Y.Text = ""
                    Text壁端部1Z.Text = ""

                    Text壁端部2X.Text = ""
                    Text壁端部2Y.Text = ""
                    Text壁端部2Z.Text = ""

                    Text壁端部1X.Enabled = False
                    Text壁端部1Y.Enabled = False
                    Text壁端部1Z.Enabled = False

                    Text壁端部2X.Enabled = False
                    Text壁端部2Y.Enabled = False
                    Text壁端部2Z.Enabled = False

                    Group壁サブ.Visible = False
                    Group建具サブ.Visible = False
                    Combo壁パラＩＤs.Visible = False

                    Group壁サブ2.Visible = False
                    Group建具サブ2.Visible = False
                    Combo壁パラＩＤs2.Visible = False
                    Label壁呼称2.Visible = False
                    Label壁呼称3.Visible = False

                    Check構面パラメータOffSetのみ変更.Visible = True

                End If

            ElseIf WorkSentakuSyile = 0 Or WorkSentakuSyile = 13 Then
                If KoFormSettei(0, 0) = 0 Then
                    Me.Left = maincad.Left + 30
                Else
                    Me.Left = KoFormSettei(0, 0)
                End If
                If KoFormSettei(0, 1) = 0 Then
                    Me.Top = maincad.Top + 30
                Else
                    Me.Top = KoFormSettei(0, 1)
                End If

                Me.Width = 720
                Me.Height = 222

                If HyojiGamenW < Me.Width + Me.Left Or HyojiGamenH < Me.Height + Me.Top Or Me.Left < 0 Or Me.Top < 0 Then
                    KoFormSettei(0, 0) = 0
                    Me.Left = maincad.Left + 30
                    KoFormSettei(0, 1) = 0
                    Me.Top = maincad.Top + 30
                End If

                Group床仕様.Visible = True
                Group床仕様.Left = 6
                Group床仕様.Top = 6

                Button設定.Top = 156
                Button設定.Left = 178
                Button終了.Top = 156
                Button終了.Left = 340

                ' This list is cleared before it is filled, so it holds exactly maincad's floor
                ' IDs. Unlike the wall lists, it gets no trailing empty item.
                Combo床仕様.Items.Clear()
                For i = 0 To maincad.Combo床パラＩＤ.Items.Count - 1
                    Combo床仕様.Items.Add(maincad.Combo床パラＩＤ.Items.Item(i).ToString())
                Next
                System.Windows.Forms.Application.DoEvents()
                Call 床属性編集()

                ' For WorkStyle 112, only the six floor endpoint boxes are blanked and disabled;
                ' no group is hidden.
                If WorkStyle = 112 Then

                    Text床端部1X.Text = ""
                    Text床端部1Y.Text = ""
                    Text床端部1Z.Text = ""

                    Text床端部2X.Text = ""
                    Text床端部2Y.Text = ""
                    Text床端部2Z.Text = ""

                    Text床端部1X.Enabled = False
                    Text床端部1Y.Enabled = False
                    Text床端部1Z.Enabled = False
                    Text床端部2X.Enabled = False
                    Text床端部2Y.Enabled = False
                    Text床端部2Z.Enabled = False


                End If

                '集計計算
                Button計算.Visible = True
                Button計算.Top = 0
                ' For example, group Left 6, group Width 700 and button Width 75 place the button
                ' at 6 + 700 - 75 - 10 = 621.
                Button計算.Left = Group床仕様.Left + Group床仕様.Width - Button計算.Width - 10

            ElseIf WorkSentakuSyile = 3 Then
                ' Value 3 uses Group柱仕様 at width 436 with KoFormSettei row 2. Check登り梁 and
                ' Group登り梁 are hidden in this layout only.
                If KoFormSettei(2, 0) = 0 Then
                    Me.Left = maincad.Left + 30
                Else
                    Me.Left = KoFormSettei(2, 0)
                End If
                If KoFormSettei(2, 1) = 0 Then
                    Me.Top = maincad.Top + 30
                Else
                    Me.Top = KoFormSettei(2, 1)
                End If

                Me.Width = 457
                Me.Height = 243
                If HyojiGamenW < Me.Width + Me.Left Or HyojiGamenH < Me.Height + Me.Top Or Me.Left < 0 Or Me.Top < 0 Then
                    KoFormSettei(2, 0) = 0
                    Me.Left = maincad.Left + 30
                    KoFormSettei(2, 1) = 0
                    Me.Top = maincad.Top + 30
                End If
                Group柱仕様.Visible = True
                Group柱仕様.Left = 6
                Group柱仕様.Top = 6
                Group柱仕様.Width = 436

                Check登り梁.Visible = False
                Group登り梁.Visible = False

                Button設定.Top = 173
                Button設定.Left = 80
                Button終了.Top = 173
                Button終了.Left = 270
                '集計計算
                Button計算.Visible = True
                Button計算.Top = 0
                Button計算.Left = Group柱仕様.Left + Group柱仕様.Width - Button計算.Width - 10

                ' The ID list is copied once, and the end-joint list is copied twice so that each
                ' end has its own combo box with the same choices.
                For i = 0 To maincad.Combo柱パラＩＤ.Items.Count - 1
                    Combo柱パラＩＤ.Items.Add(maincad.Combo柱パラＩＤ.Items(i).ToString())
                Next

                For i = 0 To maincad.Combo柱両端接合パラＩＤ.Items.Count - 1
                    Combo柱両端接合パラＩＤ1.Items.Add(maincad.Combo柱両端接合パラＩＤ.Items(i).ToString())
                Next
                For i = 0 To maincad.Combo柱両端接合パラＩＤ.Items.Count - 1
                    Combo柱両端接合パラＩＤ2.Items.Add(maincad.Combo柱両端接合パラＩＤ.Items(i).ToString())
                Next

                ' The two end labels are renamed only in this branch. Each end's combo box is
                ' given exactly two items, "1" and "0", in that order.
                Label1.Text = "柱頭"
                Label7.Text = "柱脚"
                Combo柱端部1勝負.Items.Add("1")
                Combo柱端部1勝負.Items.Add("0")
                Combo柱端部2勝負.Items.Add("1")
                Combo柱端部2勝負.Items.Add("0")
                System.Windows.Forms.Application.DoEvents()
                ' 柱属性編集 runs after every list is filled, so it can select items in them.
                Call 柱属性編集()

                If WorkStyle = 112 Then

                    Text端部1X.Text = ""
                    Text端部1Y.Text = ""
                    Text端部1Z.Text = ""

                    Text端部2X.Text = ""
                    Text端部2Y.Text = ""
                    Text端部2Z.Text = ""

                    Text端部1X.Enabled = False
                    Text端部1Y.Enabled = False
                    Text端部1Z.Enabled = False

                    Text端部2X.Enabled = False
                    Text端部2Y.Enabled = False
                    Text端部2Z.Enabled = False

                    ' Besides clearing the coordinates, WorkStyle 112 unchecks and disables
                    ' Check通し柱, then shows the joint-parameter-only check box.
                    Check通し柱.Checked = False
                    Check通し柱.Enabled = False

                    Check接合部パラメータのみ変更.Visible = True

                End If

            ElseIf WorkSentakuSyile = 4 Then
                ' Value 4 reuses the same Group柱仕様 controls, widened to 588 and retitled, with its
                ' own KoFormSettei row 3.
                If KoFormSettei(3, 0) = 0 Then
                    Me.Left = maincad.Left + 30
                Else
                    Me.Left = KoFormSettei(3, 0)
                End If
                If KoFormSettei(3, 1) = 0 Then
                    Me.Top = maincad.Top + 30
                Else
                    Me.Top = KoFormSettei(3, 1)
                End If

                Me.Width = 609
                Me.Height = 243
                If HyojiGamenW < Me.Width + Me.Left Or HyojiGamenH < Me.Height + Me.Top Or Me.Left < 0 Or Me.Top < 0 Then
                    KoFormSettei(3, 0) = 0
                    Me.Left = maincad.Left + 30
                    KoFormSettei(3, 1) = 0
                    Me.Top = maincad.Top + 30
                End If
                Group柱仕様.Visible = True
                Group柱仕様.Left = 6
                Group柱仕様.Top = 6
                Group柱仕様.Width = 588

                ' Check登り梁 is shown here, but Group登り梁 is left as it was, and Check通し柱 is hidden
                ' further down.
                Check登り梁.Visible = True
                Button設定.Top = 173
                Button設定.Left = 80
                Button終了.Top = 173
                Button終了.Left = 270
                Group柱仕様.Text = "横架材仕様"
                '集計計算
                Button計算.Visible = True
                Button計算.Top = 0
                Button計算.Left = Group柱仕様.Left + Group柱仕様.Width - Button計算.Width - 10
                Check通し柱.Visible = False

                For i = 0 To maincad.Combo柱パラＩＤ.Items.Count - 1
                    Combo柱パラＩＤ.Items.Add(maincad.Combo柱パラＩＤ.Items(i).ToString())
                Next

                For i = 0 To maincad.Combo柱両端接合パラＩＤ.Items.Count - 1
                    Combo柱両端接合パラＩＤ1.Items.Add(maincad.Combo柱両端接合パラＩＤ.Items(i).ToString())
                Next
                For i = 0 To maincad.Combo柱両端接合パラＩＤ.Items.Count - 1
                    Combo柱両端接合パラＩＤ2.Items.Add(maincad.Combo柱両端接合パラＩＤ.Items(i).ToString())
                Next
                ' The end combo boxes get the same "1"/"0" items as in the value 3 branch, but the
                ' end labels keep their existing text.
                Combo柱端部1勝負.Items.Add("1")
                Combo柱端部1勝負.Items.Add("0")
                Combo柱端部2勝負.Items.Add("1")
                Combo柱端部2勝負.Items.Add("0")
                System.Windows.Forms.Application.DoEvents()
                Call 横架材属性編集()

                ' Unlike the value 3 branch, Check通し柱 is not touched here because it is already
                ' hidden in this layout.
                If WorkStyle = 112 Then

                    Text端部1X.Text = ""
                    Text端部1Y.Text = ""
                    Text端部1Z.Text = ""

                    Text端部2X.Text = ""
                    Text端部2Y.Text = ""
                    Text端部2Z.Text = ""

                    Text端部1X.Enabled = False
                    Text端部1Y.Enabled = False
                    Text端部1Z.Enabled = False

                    Text端部2X.Enabled = False
                    Text端部2Y.Enabled = False
                    Text端部2Z.Enabled = False

                    Check接合部パラメータのみ変更.Visible = True

                End If

            ElseIf WorkSentakuSyile = 10 Then
                ' Value 10 uses Group筋かい仕様 at 340 by 235 with KoFormSettei row 4.
                If KoFormSettei(4, 0) = 0 Then
                    Me.Left = maincad.Left + 30
                Else
                    Me.Left = KoFormSettei(4, 0)
                End If
                If KoFormSettei(4, 1) = 0 Then
                    Me.Top = maincad.Top + 30
                Else
                    Me.Top = KoFormSettei(4, 1)
                End If

                Me.Width = 340
                Me.Height = 235

                If HyojiGamenW < Me.Width + Me.Left Or HyojiGamenH < Me.Height + Me.Top Or Me.Left < 0 Or Me.Top < 0 Then
                    KoFormSettei(4, 0) = 0
                    Me.Left = maincad.Left + 30
                    KoFormSettei(4, 1) = 0
                    Me.Top = maincad.Top + 30
                End If

                Group筋かい仕様.Visible = True
                Group筋かい仕様.Left = 6
                Group筋かい仕様.Top = 6

                Button設定.Top = 162
                Button設定.Left = 40
                Button終了.Top = 162
                Button終了.Left = 186

                '集計計算
                Button計算.Visible = True
                Button計算.Top = 0
                Button計算.Left = Group筋かい仕様.Left + Group筋かい仕様.Width - Button計算.Width - 10

                ' The loop starts at 1, so maincad's first item is never copied. For example, 5
                ' items in maincad give 4 items here (indexes 1 to 4).
                For i = 1 To maincad.Combo筋かいパラＩＤ.Items.Count - 1
                    Combo筋かいパラＩＤ.Items.Add(maincad.Combo筋かいパラＩＤ.Items(i).ToString())
                Next
                System.Windows.Forms.Application.DoEvents()
                Call 筋かい属性編集()
                If WorkStyle = 112 Then

                    Text筋端部1X.Text = ""
                    Text筋端部1Y.Text = ""
                    Text筋端部1Z.Text = ""

                    Text筋端部2X.Text = ""
                    Text筋端部2Y.Text = ""
                    Text筋端部2Z.Text = ""

                    Text筋端部1X.Enabled = False
                    Text筋端部1Y.Enabled = False
                    Text筋端部1Z.Enabled = False
                    Text筋端部2X.Enabled = False
                    Text筋端部2Y.Enabled = False
                    Text筋端部2Z.Enabled = False

                    ' In WorkStyle 112 all three radio buttons are unchecked and disabled, so none
                    ' can be chosen.
                    Radio筋かい選択1.Checked = False
                    Radio筋かい選択2.Checked = False
                    Radio筋かい選択3.Checked = False
                    Radio筋かい選択1.Enabled = False
                    Radio筋かい選択2.Enabled = False
                    Radio筋かい選択3.Enabled = False

                End If

            ElseIf WorkSentakuSyile = 15 Then
                ' Value 15 reuses the brace group and form size but keeps its own saved position
                ' in KoFormSettei row 5.
                If KoFormSettei(5, 0) = 0 Then
                    Me.Left = maincad.Left + 30
                Else
                    Me.Left = KoFormSettei(5, 0)
                End If
                If KoFormSettei(5, 1) = 0 Then
                    Me.Top = maincad.Top + 30
                Else
                    Me.Top = KoFormSettei(5, 1)
                End If

                Me.Width = 340
                Me.Height = 235

                If HyojiGamenW < Me.Width + Me.Left Or HyojiGamenH < Me.Height + Me.Top Or Me.Left < 0 Or Me.Top < 0 Then
                    KoFormSettei(5, 0) = 0
                    Me.Left = maincad.Left + 30
                    KoFormSettei(5, 1) = 0
                    Me.Top = maincad.Top + 30
                End If

                Group筋かい仕様.Visible = True
                Group筋かい仕様.Left = 6
                Group筋かい仕様.Top = 6

                Button設定.Top = 162
                Button設定.Left = 40
                Button終了.Top = 162
                Button終了.Left = 186

                '集計計算
                Button計算.Visible = True
                Button計算.Top = 0
                Button計算.Left = Group筋かい仕様.Left + Group筋かい仕様.Width - Button計算.Width - 10

                ' Unlike the brace branch, this loop starts at index 0, so every item of
                ' maincad.Combo制震壁パラＩＤ is copied into the same combo box.
                For i = 0 To maincad.Combo制震壁パラＩＤ.Items.Count - 1
                    Combo筋かいパラＩＤ.Items.Add(maincad.Combo制震壁パラＩＤ.Items(i).ToString())
                Next
                System.Windows.Forms.Application.DoEvents()
                ' The title and label are relabelled, and the three radio buttons are hidden,
                ' before 制震壁属性編集 runs, so that routine sees the controls in this layout.
                Group筋かい仕様.Text = "制振壁仕様"
                Label21.Text = "制振壁のパラメータID"
                Radio筋かい選択1.Visible = False
                Radio筋かい選択2.Visible = False
                Radio筋かい選択3.Visible = False
                Call 制震壁属性編集()
                ' Only the six endpoint boxes are cleared and disabled here; the radio buttons are
                ' already hidden.
                If WorkStyle = 112 Then

                    Text筋端部1X.Text = ""
                    Text筋端部1Y.Text = ""
                    Text筋端部1Z.Text = ""

                    Text筋端部2X.Text = ""
                    Text筋端部2Y.Text = ""
                    Text筋端部2Z.Text = ""

                    Text筋端部1X.Enabled = False
                    Text筋端部1Y.Enabled = False
                    Text筋端部1Z.Enabled = False
                    Text筋端部2X.Enabled = False
                    Text筋端部2Y.Enabled = False
                    Text筋端部2Z.Enabled = False
                End If
            End If
        End If

    End Sub

End Class
