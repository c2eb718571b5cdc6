' Resets three parallel sets of input controls on maincad, those ending in 1, 2 and 3, to their
' starting state, and supplies two helpers used elsewhere. The reset checks fixed radio buttons
' and check boxes, fills unit-weight boxes from fixed indices of ChitairyokuKankyo, and zeroes the
' boxes that hold areas, lengths and results. VBStrings.LenB measures a string in Shift_JIS bytes.
' TabPageManager records a TabControl's pages once and then hides or shows them by rebuilding the
' page list from that record. Option Strict Off is what lets the reset assign numbers straight to
' Text properties.
Option Strict Off
Imports VB = Microsoft.VisualBasic
Imports VBA = Microsoft.VisualBasic.Strings
Imports System.Net.Mail
Imports System.Text
Imports System.Text.Encoding

Partial Module Module1

    ''' <summary>
    ''' Writes every default without reading the current state, so calling it discards whatever the
    ''' user entered in the three sets.
    ''' </summary>
    Sub 建物重量デフォルト値()
        'ラジオボタン
        maincad.Radio屋根仕上11.Checked = True
        maincad.Radio屋根勾配11.Checked = True
        maincad.Radio軒の出10.Checked = True
        maincad.Radio外壁仕上11.Checked = True
        maincad.Radio内壁仕上11.Checked = True
        maincad.Radio床仕上11.Checked = True

        maincad.Radio屋根仕上21.Checked = True
        maincad.Radio屋根勾配21.Checked = True
        maincad.Radio軒の出20.Checked = True
        maincad.Radio外壁仕上21.Checked = True
        maincad.Radio内壁仕上21.Checked = True
        maincad.Radio床仕上21.Checked = True

        maincad.Radio屋根仕上31.Checked = True
        maincad.Radio屋根勾配31.Checked = True
        maincad.Radio軒の出30.Checked = True
        maincad.Radio外壁仕上31.Checked = True
        maincad.Radio内壁仕上31.Checked = True
        maincad.Radio床仕上31.Checked = True
        '-------------------------------------------------------
        'チェックボックス
        maincad.Check外壁開口面積率1.Checked = True
        maincad.Check内壁開口面積率1.Checked = True

        maincad.Check外壁開口面積率2.Checked = True
        maincad.Check内壁開口面積率2.Checked = True

        maincad.Check外壁開口面積率3.Checked = True
        maincad.Check内壁開口面積率3.Checked = True
        '-------------------------------------------------------
        '荷重入力フレーム
        maincad.Text屋根仕上重量11.Text = Format(ChitairyokuKankyo(10), "0.00")
        maincad.Text屋根仕上重量12.Text = Format(ChitairyokuKankyo(11), "0.00")
        maincad.Text屋根仕上重量13.Text = Format(ChitairyokuKankyo(12), "0.00")
        ' The gradient and eave coefficients are fixed strings here, not values taken from
        ' ChitairyokuKankyo.
        maincad.Text屋根勾配係数1.Text = "1.05"
        maincad.Text軒の出係数1.Text = "1.00"
        ' Under Option Strict Off the Integer 0 is converted implicitly to the string "0". With
        ' Option Strict On this assignment would not compile.
        maincad.Text屋根単位重量1.Text = 0
        maincad.Text屋根面積1.Text = 0
        maincad.Text屋根重量1.Text = 0
        maincad.Text屋根採用重量1.Text = 0

        maincad.Text小屋裏荷重1.Text = Format(ChitairyokuKankyo(30), "0.00")
        maincad.Text小屋裏積載1.Text = Format(ChitairyokuKankyo(31), "0.00")
        maincad.Text小屋裏面積1.Text = 0
        maincad.Text小屋裏重量1.Text = 0

        maincad.Text外壁仕上重量11.Text = Format(ChitairyokuKankyo(40), "0.00")
        maincad.Text外壁仕上重量12.Text = Format(ChitairyokuKankyo(41), "0.00")
        maincad.Text外壁仕上重量13.Text = Format(ChitairyokuKankyo(42), "0.00")
        maincad.Text外壁長1.Text = 0
        ' The outer-wall opening ratio starts at 0.40, while the inner-wall ratio below starts at
        ' 0.60.
        maincad.Text外壁開口率1.Text = "0.40"
        maincad.Text外壁開口面積1.Text = 0
        maincad.Text外壁面積1.Text = 0
        maincad.Text外壁重量1.Text = 0
        maincad.Text外壁採用重量1.Text = 0

        maincad.Text内壁仕上重量11.Text = Format(ChitairyokuKankyo(50), "0.00")
        maincad.Text内壁仕上重量12.Text = Format(ChitairyokuKankyo(51), "0.00")
        maincad.Text内壁仕上重量13.Text = Format(ChitairyokuKankyo(52), "0.00")
        maincad.Text内壁長1.Text = 0
        maincad.Text内壁開口率1.Text = "0.60"
        maincad.Text内壁開口面積1.Text = 0
        maincad.Text内壁面積1.Text = 0
        maincad.Text内壁重量1.Text = 0
        maincad.Text内壁採用重量1.Text = 0

        maincad.Text床仕上重量11.Text = Format(ChitairyokuKankyo(60), "0.00")
        maincad.Text床仕上重量12.Text = Format(ChitairyokuKankyo(61), "0.00")
        maincad.Text床仕上重量13.Text = Format(ChitairyokuKankyo(62), "0.00")
        maincad.Text床面積1.Text = 0
        ' Index 66 is read for this box, so the floor block uses indices 60, 61, 62 and 66 rather
        ' than a contiguous run.
        maincad.Text床積載荷重1.Text = Format(ChitairyokuKankyo(66), "0.00")
        maincad.Text床重量1.Text = 0
        maincad.Text床採用重量1.Text = 0

        maincad.Textバル荷重1.Text = Format(ChitairyokuKankyo(70), "0.00")
        maincad.Textバル積載1.Text = Format(ChitairyokuKankyo(71), "0.00")
        maincad.Textバル面積1.Text = 0
        maincad.Textバル重量1.Text = 0
        maincad.Textバル採用重量1.Text = 0
        '-------------------------------------------------------
        maincad.Text屋根仕上重量21.Text = Format(ChitairyokuKankyo(10), "0.00")
        maincad.Text屋根仕上重量22.Text = Format(ChitairyokuKankyo(11), "0.00")
        maincad.Text屋根仕上重量23.Text = Format(ChitairyokuKankyo(12), "0.00")
        maincad.Text屋根勾配係数2.Text = "1.05"
        maincad.Text軒の出係数2.Text = "1.00"
        maincad.Text屋根単位重量2.Text = 0
        maincad.Text屋根面積2.Text = 0
        maincad.Text屋根重量2.Text = 0
        maincad.Text屋根採用重量2.Text = 0

        maincad.Text小屋裏荷重2.Text = Format(ChitairyokuKankyo(30), "0.00")
        maincad.Text小屋裏積載2.Text = Format(ChitairyokuKankyo(31), "0.00")
        maincad.Text小屋裏面積2.Text = 0
        maincad.Text小屋裏重量2.Text = 0

        maincad.Text外壁仕上重量21.Text = Format(ChitairyokuKankyo(40), "0.00")
        maincad.Text外壁仕上重量22.Text = Format(ChitairyokuKankyo(41), "0.00")
        maincad.Text外壁仕上重量23.Text = Format(ChitairyokuKankyo(42), "0.00")
        maincad.Text外壁長2.Text = 0
        maincad.Text外壁開口率2.Text = "0.40"
        maincad.Text外壁開口面積2.Text = 0
        maincad.Text外壁面積2.Text = 0
        maincad.Text外壁重量2.Text = 0
        maincad.Text外壁採用重量2.Text = 0

        maincad.Text内壁仕上重量21.Text = Format(ChitairyokuKankyo(50), "0.00")
        maincad.Text内壁仕上重量22.Text = Format(ChitairyokuKankyo(51), "0.00")
        maincad.Text内壁仕上重量23.Text = Format(ChitairyokuKankyo(52), "0.00")
        maincad.Text内壁長2.Text = 0
        maincad.Text内壁開口率2.Text = "0.60"
        maincad.Text内壁開口面積2.Text = 0
        maincad.Text内壁面積2.Text = 0
        maincad.Text内壁重量2.Text = 0
        maincad.Text内壁採用重量2.Text = 0

        maincad.Text床仕上重量21.Text = Format(ChitairyokuKankyo(60), "0.00")
        maincad.Text床仕上重量22.Text = Format(ChitairyokuKankyo(61), "0.00")
        maincad.Text床仕上重量23.Text = Format(ChitairyokuKankyo(62), "0.00")
        maincad.Text床面積2.Text = 0
        maincad.Text床積載荷重2.Text = Format(ChitairyokuKankyo(66), "0.00")
        maincad.Text床重量2.Text = 0
        maincad.Text床採用重量2.Text = 0

        maincad.Textバル荷重2.Text = Format(ChitairyokuKankyo(70), "0.00")
        maincad.Textバル積載2.Text = Format(ChitairyokuKankyo(71), "0.00")
        maincad.Textバル面積2.Text = 0
        maincad.Textバル重量2.Text = 0
        maincad.Textバル採用重量2.Text = 0
        '-------------------------------------------------------

        maincad.Text屋根仕上重量31.Text = Format(ChitairyokuKankyo(10), "0.00")
        maincad.Text屋根仕上重量32.Text = Format(ChitairyokuKankyo(11), "0.00")
        maincad.Text屋根仕上重量33.Text = Format(ChitairyokuKankyo(12), "0.00")
        maincad.Text屋根勾配係数3.Text = "1.05"
        maincad.Text軒の出係数3.Text = "1.00"
        maincad.Text屋根単位重量3.Text = 0
        maincad.Text屋根面積3.Text = 0
        maincad.Text屋根重量3.Text = 0
        maincad.Text屋根採用重量3.Text = 0

        maincad.Text小屋裏荷重3.Text = Format(ChitairyokuKankyo(30), "0.00")
        maincad.Text小屋裏積載3.Text = Format(ChitairyokuKankyo(31), "0.00")
        maincad.Text小屋裏面積3.Text = 0
        maincad.Text小屋裏重量3.Text = 0

        maincad.Text外壁仕上重量31.Text = Format(ChitairyokuKankyo(40), "0.00")
        maincad.Text外壁仕上重量32.Text = Format(ChitairyokuKankyo(41), "0.00")
        maincad.Text外壁仕上重量33.Text = Format(ChitairyokuKankyo(42), "0.00")
        maincad.Text外壁長3.Text = 0
        maincad.Text外壁開口率3.Text = "0.40"
        maincad.Text外壁開口面積3.Text = 0
        maincad.Text外壁面積3.Text = 0
        maincad.Text外壁重量3.Text = 0
        maincad.Text外壁採用重量3.Text = 0

        maincad.Text内壁仕上重量31.Text = Format(ChitairyokuKankyo(50), "0.00")
        maincad.Text内壁仕上重量32.Text = Format(ChitairyokuKankyo(51), "0.00")
        maincad.Text内壁仕上重量33.Text = Format(ChitairyokuKankyo(52), "0.00")
        maincad.Text内壁長3.Text = 0
        maincad.Text内壁開口率3.Text = "0.60"
        maincad.Text内壁開口面積3.Text = 0
        maincad.Text内壁面積3.Text = 0
        maincad.Text内壁重量3.Text = 0
        maincad.Text内壁採用重量3.Text = 0

        maincad.Text床仕上重量31.Text = Format(ChitairyokuKankyo(60), "0.00")
        maincad.Text床仕上重量32.Text = Format(ChitairyokuKankyo(61), "0.00")
        maincad.Text床仕上重量33.Text = Format(ChitairyokuKankyo(62), "0.00")
        maincad.Text床面積3.Text = 0
        maincad.Text床積載荷重3.Text = Format(ChitairyokuKankyo(66), "0.00")
        maincad.Text床重量3.Text = 0
        maincad.Text床採用重量3.Text = 0
    End Sub

    Public Class VBStrings
        ''' <summary>
        ''' Returns the byte count under Shift_JIS, where ASCII characters take one byte and
        ''' full-width characters take two. For example, "Aあ" gives 1 + 2 = 3, whereas String.Length
        ''' would give 2. A null argument makes GetByteCount throw ArgumentNullException.
        ''' </summary>
        Public Shared Function LenB(ByVal stTarget As String) As Integer
            Return Encoding.GetEncoding("Shift_JIS").GetByteCount(stTarget)
        End Function
    End Class

    Public Class TabPageManager
        ''' <summary>
        ''' Holds a reference to each page so that a page removed from the control is kept and can
        ''' be added again later.
        ''' </summary>
        Private Class TabPageInfo
            Public TabPage As System.Windows.Forms.TabPage
            Public Visible As Boolean

            Public Sub New(ByVal page As System.Windows.Forms.TabPage, ByVal v As Boolean)
                TabPage = page
                Visible = v
            End Sub
        End Class

        ''' <summary>
        ''' Stores the pages in the order the control had at construction. That order is restored on
        ''' every rebuild.
        ''' </summary>
        Private _tabPageInfos As TabPageInfo() = Nothing
        Private _tabControl As TabControl = Nothing

        ''' <summary>
        ''' Every existing page is recorded as visible. A control with no pages yields an empty
        ''' array, because New TabPageInfo(-1) {} has length 0. Pages added to the control after
        ''' this call are not tracked.
        ''' </summary>
        Public Sub New(ByVal crl As TabControl)
            _tabControl = crl
            _tabPageInfos = New TabPageInfo(_tabControl.TabPages.Count - 1) {}
            Dim i As Integer
            For i = 0 To _tabControl.TabPages.Count - 1
                _tabPageInfos(i) = New TabPageInfo(_tabControl.TabPages(i), True)
            Next
        End Sub

        ''' <summary>
        ''' The index refers to the construction-time order, not to the current TabPages order. An
        ''' index outside that range throws IndexOutOfRangeException.
        ''' </summary>
        Public Sub ChangeTabPageVisible(ByVal index As Integer, ByVal v As Boolean)
            ' Returns early when nothing changes, which avoids clearing and rebuilding the pages.
            If _tabPageInfos(index).Visible = v Then
                Return
            End If
            _tabPageInfos(index).Visible = v
            ' Suspending layout batches the Clear and the Adds into one layout pass.
            _tabControl.SuspendLayout()
            ' Clearing and re-adding in recorded order keeps each page in its original position.
            ' With pages A, B and C, hiding B shows A and C; showing B again restores A, B and C
            ' rather than appending B at the end.
            _tabControl.TabPages.Clear()
            Dim i As Integer
            For i = 0 To _tabPageInfos.Length - 1
                If _tabPageInfos(i).Visible Then
                    _tabControl.TabPages.Add(_tabPageInfos(i).TabPage)
                End If
            Next
            _tabControl.ResumeLayout()
        End Sub
    End Class
End Module
