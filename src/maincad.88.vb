' Turns typed X/Y offsets into a scaled screen point, and saves building-load values from text
' boxes into the shared ChitairyokuKankyo array, which is persisted to "建物重量環境設定.dat" under
' KihonFolder. Most save handlers first show a Yes/No confirmation whose default is No. The
' checked radio button picks the block of array slots that the three text boxes fill. The whole
' array is then rewritten to the file. 初期建物重量環境設定 fills the same slots with default values and
' writes the same file. The menu handler deletes that file and closes the form. All writers share
' one sequence (delete, FreeFile, FileOpen Binary, FilePut, FileClose) and the shared fileNO
' field, so the file is always the whole array as FilePut writes it.
Imports System.IO

Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Handles edits in both the X and the Y box, so both coordinates are recomputed whichever box
    ''' changed.
    ''' </summary>
    Private Sub Text属性移動_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Text属性移動Ｙ.TextChanged, Text属性移動Ｘ.TextChanged
        ' If HyojiKakudairitu is outside 1 to 5, zoomW keeps its default of 0, and both computed
        ' coordinates become 0.
        Dim zoomW As Single

        ' Zoom levels 1 to 5 map to factors 1.0 to 2.0 in steps of 0.25.
        If HyojiKakudairitu = 1 Then
            zoomW = 1.0
        ElseIf HyojiKakudairitu = 2 Then
            zoomW = 1.25
        ElseIf HyojiKakudairitu = 3 Then
            zoomW = 1.5
        ElseIf HyojiKakudairitu = 4 Then
            zoomW = 1.75
        ElseIf HyojiKakudairitu = 5 Then
            zoomW = 2.0
        End If

        ' Only work mode 19 reacts to these boxes; in any other mode, typing changes nothing.
        If WorkStyle = 19 Then
            ' Val reads the leading number and gives 0 for blank or non-numeric text. Example: X
            ' "100", scaleFactor 0.5, level 3 gives Int(100 * 0.5 * 1.5) = 75.
            ptSakuzu(0).X = Int(Val(Text属性移動Ｘ.Text) * scaleFactor * zoomW)
            ' Y is negated after Int, so a positive typed Y gives a negative pixel Y. Int floors,
            ' so 10.3 at factor 1 becomes -10.
            ptSakuzu(0).Y = -Int(Val(Text属性移動Ｙ.Text) * scaleFactor * zoomW)

            ' An offset of exactly (0, 0) clears drawFlag; any nonzero X or Y sets it.
            If (Val(Text属性移動Ｘ.Text) = 0 And Val(Text属性移動Ｙ.Text) = 0) Then
                drawFlag = False
            Else
                drawFlag = True
            End If

            ' ptEnd is reset to the same fixed far-negative point on every edit in this mode.
            ptEnd.X = -500000
            ptEnd.Y = -500000

        End If
    End Sub

    ''' <summary>
    ''' Saves roof finish loads. Radios 11 to 14 write the three boxes to slots 10-12, 13-15, 16-18
    ''' or 19-21. Radio 10 returns without saving. If no radio is checked, the file is still
    ''' rewritten with the array unchanged.
    ''' </summary>
    Private Sub Button地耐力登録2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button地耐力登録2.Click
        Dim fname As String
        Dim ret As String = ""
        fname = ""

        If (Radio屋根仕上11.Checked = True) Then
            ' Button2 as the default makes Enter answer No, so an accidental key press does not
            ' save.
            If (MessageBox.Show("鉄板瓦棒の屋根仕上荷重を、登録します。" + vbCr + vbCr + _
            "屋根葺材・小屋組・天井仕上" + vbCr + vbCr + _
            "よろしいですか？", "確認", _
            MessageBoxButtons.YesNo, MessageBoxIcon.Question, _
            MessageBoxDefaultButton.Button2) = System.Windows.Forms.DialogResult.No) Then Exit Sub

            ' Val stops at the first non-numeric character: "0.3kN" stores 0.3 and "abc" stores 0.
            ChitairyokuKankyo(10) = Val(Text屋根仕上重量11.Text)
            ChitairyokuKankyo(11) = Val(Text屋根仕上重量12.Text)
            ChitairyokuKankyo(12) = Val(Text屋根仕上重量13.Text)
        ElseIf (Radio屋根仕上12.Checked = True) Then
            If (MessageBox.Show("繊維混入セメント瓦の屋根仕上荷重を、登録します。" + vbCr + vbCr + _
            "屋根葺材・小屋組・天井仕上" + vbCr + vbCr + _
            "よろしいですか？", "確認", _
            MessageBoxButtons.YesNo, MessageBoxIcon.Question, _
            MessageBoxDefaultButton.Button2) = System.Windows.Forms.DialogResult.No) Then Exit Sub

            ChitairyokuKankyo(13) = Val(Text屋根仕上重量11.Text)
            ChitairyokuKankyo(14) = Val(Text屋根仕上重量12.Text)
            ChitairyokuKankyo(15) = Val(Text屋根仕上重量13.Text)
        ElseIf (Radio屋根仕上13.Checked = True) Then
            If (MessageBox.Show("瓦屋根（葺き土なし）の仕上荷重を、登録します。" + vbCr + vbCr + _
            "屋根葺材・小屋組・天井仕上" + vbCr + vbCr + _
            "よろしいですか？", "確認", _
            MessageBoxButtons.YesNo, MessageBoxIcon.Question, _
            MessageBoxDefaultButton.Button2) = System.Windows.Forms.DialogResult.No) Then Exit Sub

            ChitairyokuKankyo(16) = Val(Text屋根仕上重量11.Text)
            ChitairyokuKankyo(17) = Val(Text屋根仕上重量12.Text)
            ChitairyokuKankyo(18) = Val(Text屋根仕上重量13.Text)
        ElseIf (Radio屋根仕上14.Checked = True) Then
            If (MessageBox.Show("瓦屋根（葺き土あり）の仕上荷重を、登録します。" + vbCr + vbCr + _
            "屋根葺材・小屋組・天井仕上" + vbCr + vbCr + _
            "よろしいですか？", "確認", _
            MessageBoxButtons.YesNo, MessageBoxIcon.Question, _
            MessageBoxDefaultButton.Button2) = System.Windows.Forms.DialogResult.No) Then Exit Sub

            ChitairyokuKankyo(19) = Val(Text屋根仕上重量11.Text)
            ChitairyokuKankyo(20) = Val(Text屋根仕上重量12.Text)
            ChitairyokuKankyo(21) = Val(Text屋根仕上重量13.Text)
        ElseIf (Radio屋根仕上10.Checked = True) Then
            Exit Sub
        End If

        ' The existing file is deleted first because Binary mode writes from the start without
        ' truncating. Deleting it keeps the file exactly as long as the data just written.
        fname = KihonFolder + "\建物重量環境設定.dat"
        ' Dir returns "" when the file is absent, so File.Delete is only called on a file that
        ' exists.
        ret = Dir(fname)
        If (ret <> "") Then
            File.Delete(fname)
        End If
        ' fileNO is a shared field, so the open, put and close must stay together with no other
        ' file use in between.
        fileNO = FreeFile()
        FileOpen(fileNO, fname, OpenMode.Binary, OpenAccess.Write)
        ' FilePut writes the entire array, so every category's slots are saved with their current
        ' in-memory values, not only the three just edited.
        FilePut(fileNO, ChitairyokuKankyo)
        FileClose(fileNO)
    End Sub

    ''' <summary>
    ''' Saves attic loads to slots 30 and 31. It has no radio choice, so confirming always writes.
    ''' </summary>
    Private Sub Button地耐力登録3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button地耐力登録3.Click
        Dim fname As String
        Dim ret As String = ""
        fname = ""

        If (MessageBox.Show("小屋裏物置仕上荷重を、登録します。" + vbCr + vbCr + _
        "小屋裏荷重・積載荷重" + vbCr + vbCr + _
        "よろしいですか？", "確認", _
        MessageBoxButtons.YesNo, MessageBoxIcon.Question, _
        MessageBoxDefaultButton.Button2) = System.Windows.Forms.DialogResult.No) Then Exit Sub

        ChitairyokuKankyo(30) = Val(Text小屋裏荷重1.Text)
        ChitairyokuKankyo(31) = Val(Text小屋裏積載1.Text)

        fname = KihonFolder + "\建物重量環境設定.dat"
        ret = Dir(fname)
        If (ret <> "") Then
            File.Delete(fname)
        End If
        fileNO = FreeFile()
        FileOpen(fileNO, fname, OpenMode.Binary, OpenAccess.Write)
        FilePut(fileNO, ChitairyokuKankyo)
        FileClose(fileNO)
    End Sub

    ''' <summary>
    ''' Saves exterior wall loads. Radios 11 to 13 map to slots 40-42, 43-45 and 46-48, and radio 10
    ''' returns without saving.
    ''' </summary>
    Private Sub Button地耐力登録4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button地耐力登録4.Click
        Dim fname As String
        Dim ret As String = ""
        fname = ""

        If (Radio外壁仕上11.Checked = True) Then
            If (MessageBox.Show("軽い外壁仕上荷重を、登録します。" + vbCr + vbCr + _
            "外部・内部・軸組" + vbCr + vbCr + _
            "よろしいですか？", "確認", _
            MessageBoxButtons.YesNo, MessageBoxIcon.Question, _
            MessageBoxDefaultButton.Button2) = System.Windows.Forms.DialogResult.No) Then Exit Sub

            ChitairyokuKankyo(40) = Val(Text外壁仕上重量11.Text)
            ChitairyokuKankyo(41) = Val(Text外壁仕上重量12.Text)
            ChitairyokuKankyo(42) = Val(Text外壁仕上重量13.Text)
        ElseIf (Radio外壁仕上12.Checked = True) Then
            If (MessageBox.Show("重い外壁仕上荷重を、登録します。" + vbCr + vbCr + _
            "外部・内部・軸組" + vbCr + vbCr + _
            "よろしいですか？", "確認", _
            MessageBoxButtons.YesNo, MessageBoxIcon.Question, _
            MessageBoxDefaultButton.Button2) = System.Windows.Forms.DialogResult.No) Then Exit Sub

            ChitairyokuKankyo(43) = Val(Text外壁仕上重量11.Text)
            ChitairyokuKankyo(44) = Val(Text外壁仕上重量12.Text)
            ChitairyokuKankyo(45) = Val(Text外壁仕上重量13.Text)
        ElseIf (Radio外壁仕上13.Checked = True) Then
            If (MessageBox.Show("非常に重い外壁仕上荷重を、登録します。" + vbCr + vbCr + _
            "外部・内部・軸組" + vbCr + vbCr + _
            "よろしいですか？", "確認", _
            MessageBoxButtons.YesNo, MessageBoxIcon.Question, _
            MessageBoxDefaultButton.Button2) = System.Windows.Forms.DialogResult.No) Then Exit Sub

            ChitairyokuKankyo(46) = Val(Text外壁仕上重量11.Text)
            ChitairyokuKankyo(47) = Val(Text外壁仕上重量12.Text)
            ChitairyokuKankyo(48) = Val(Text外壁仕上重量13.Text)
        ElseIf (Radio外壁仕上10.Checked = True) Then
            Exit Sub
        End If

        fname = KihonFolder + "\建物重量環境設定.dat"
        ret = Dir(fname)
        If (ret <> "") Then
            File.Delete(fname)
        End If
        fileNO = FreeFile()
        FileOpen(fileNO, fname, OpenMode.Binary, OpenAccess.Write)
        FilePut(fileNO, ChitairyokuKankyo)
        FileClose(fileNO)
    End Sub

    ''' <summary>
    ''' Saves interior wall loads. Radio 11 maps to slots 50-52 and radio 12 to slots 53-55. Radio
    ''' 10 returns without saving.
    ''' </summary>
    Private Sub Button地耐力登録5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button地耐力登録5.Click
        Dim fname As String
        Dim ret As String = ""
        fname = ""

        If (Radio内壁仕上11.Checked = True) Then
            If (MessageBox.Show("軽い内壁仕上荷重を、登録します。" + vbCr + vbCr + _
            "内部・内部・軸組" + vbCr + vbCr + _
            "よろしいですか？", "確認", _
            MessageBoxButtons.YesNo, MessageBoxIcon.Question, _
            MessageBoxDefaultButton.Button2) = System.Windows.Forms.DialogResult.No) Then Exit Sub

            ChitairyokuKankyo(50) = Val(Text内壁仕上重量11.Text)
            ChitairyokuKankyo(51) = Val(Text内壁仕上重量12.Text)
            ChitairyokuKankyo(52) = Val(Text内壁仕上重量13.Text)
        ElseIf (Radio内壁仕上12.Checked = True) Then
            If (MessageBox.Show("重い内壁仕上荷重を、登録します。" + vbCr + vbCr + _
            "内部・内部・軸組" + vbCr + vbCr + _
            "よろしいですか？", "確認", _
            MessageBoxButtons.YesNo, MessageBoxIcon.Question, _
            MessageBoxDefaultButton.Button2) = System.Windows.Forms.DialogResult.No) Then Exit Sub

            ChitairyokuKankyo(53) = Val(Text内壁仕上重量11.Text)
            ChitairyokuKankyo(54) = Val(Text内壁仕上重量12.Text)
            ChitairyokuKankyo(55) = Val(Text内壁仕上重量13.Text)
        ElseIf (Radio内壁仕上10.Checked = True) Then
            Exit Sub
        End If

        fname = KihonFolder + "\建物重量環境設定.dat"
        ret = Dir(fname)
        If (ret <> "") Then
            File.Delete(fname)
        End If
        fileNO = FreeFile()
        FileOpen(fileNO, fname, OpenMode.Binary, OpenAccess.Write)
        FilePut(fileNO, ChitairyokuKankyo)
        FileClose(fileNO)
    End Sub

    ''' <summary>
    ''' Saves floor loads. Radio 11 maps to slots 60-62 and radio 12 to slots 63-65. Radio 10
    ''' returns before anything, including slot 66, is written.
    ''' </summary>
    Private Sub Button地耐力登録6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button地耐力登録6.Click
        Dim fname As String
        Dim ret As String = ""
        fname = ""

        If (Radio床仕上11.Checked = True) Then
            If (MessageBox.Show("板張(根太)仕上荷重を、登録します。" + vbCr + vbCr + _
            "床仕上・床ばり・天井・積載荷重" + vbCr + vbCr + _
            "よろしいですか？", "確認", _
            MessageBoxButtons.YesNo, MessageBoxIcon.Question, _
            MessageBoxDefaultButton.Button2) = System.Windows.Forms.DialogResult.No) Then Exit Sub

            ChitairyokuKankyo(60) = Val(Text床仕上重量11.Text)
            ChitairyokuKankyo(61) = Val(Text床仕上重量12.Text)
            ChitairyokuKankyo(62) = Val(Text床仕上重量13.Text)
        ElseIf (Radio床仕上12.Checked = True) Then
            If (MessageBox.Show("畳敷(床板・根太)仕上荷重を、登録します。" + vbCr + vbCr + _
            "床仕上・床ばり・天井・積載荷重" + vbCr + vbCr + _
            "よろしいですか？", "確認", _
            MessageBoxButtons.YesNo, MessageBoxIcon.Question, _
            MessageBoxDefaultButton.Button2) = System.Windows.Forms.DialogResult.No) Then Exit Sub

            ChitairyokuKankyo(63) = Val(Text床仕上重量11.Text)
            ChitairyokuKankyo(64) = Val(Text床仕上重量12.Text)
            ChitairyokuKankyo(65) = Val(Text床仕上重量13.Text)
        ElseIf (Radio床仕上10.Checked = True) Then
            Exit Sub
        End If

        ' Slot 66 is shared by both floor types. It is overwritten whenever the handler gets this
        ' far, even if no floor radio is checked.
        ChitairyokuKankyo(66) = Val(Text床積載荷重1.Text)

        fname = KihonFolder + "\建物重量環境設定.dat"
        ret = Dir(fname)
        If (ret <> "") Then
            File.Delete(fname)
        End If
        fileNO = FreeFile()
        FileOpen(fileNO, fname, OpenMode.Binary, OpenAccess.Write)
        FilePut(fileNO, ChitairyokuKankyo)
        FileClose(fileNO)
    End Sub

    ''' <summary>
    ''' Saves balcony loads to slots 70 and 71. It has no radio choice, so confirming always writes.
    ''' </summary>
    Private Sub Button地耐力登録7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button地耐力登録7.Click
        Dim fname As String
        Dim ret As String = ""
        fname = ""

        If (MessageBox.Show("バルコニー仕上荷重を、登録します。" + vbCr + vbCr + _
        "床荷重・積載荷重" + vbCr + vbCr + _
        "よろしいですか？", "確認", _
        MessageBoxButtons.YesNo, MessageBoxIcon.Question, _
        MessageBoxDefaultButton.Button2) = System.Windows.Forms.DialogResult.No) Then Exit Sub

        ChitairyokuKankyo(70) = Val(Textバル荷重1.Text)
        ChitairyokuKankyo(71) = Val(Textバル積載1.Text)

        fname = KihonFolder + "\建物重量環境設定.dat"
        ret = Dir(fname)
        If (ret <> "") Then
            File.Delete(fname)
        End If
        fileNO = FreeFile()
        FileOpen(fileNO, fname, OpenMode.Binary, OpenAccess.Write)
        FilePut(fileNO, ChitairyokuKankyo)
        FileClose(fileNO)
    End Sub

    ''' <summary>
    ''' Sets default values for every slot the save handlers use and writes the file. Slots outside
    ''' those ranges, such as 0-9 or 22-29, keep whatever the array already holds.
    ''' </summary>
    Private Sub 初期建物重量環境設定()
        Dim fname As String
        Dim ret As String = ""
        fname = ""

        ' The roof defaults come in the same triples the roof radios use: 10-12, 13-15, 16-18 and
        ' 19-21.
        ChitairyokuKankyo(10) = 0.2
        ChitairyokuKankyo(11) = 0.2
        ChitairyokuKankyo(12) = 0.1
        ChitairyokuKankyo(13) = 0.4
        ChitairyokuKankyo(14) = 0.2
        ChitairyokuKankyo(15) = 0.1
        ChitairyokuKankyo(16) = 0.6
        ChitairyokuKankyo(17) = 0.2
        ChitairyokuKankyo(18) = 0.15
        ChitairyokuKankyo(19) = 1.1
        ChitairyokuKankyo(20) = 0.25
        ChitairyokuKankyo(21) = 0.15
        ' Slots 30 and 31 match the attic handler. Slots 40-48, 50-55, 60-66 and 70-71 below match
        ' the wall, interior, floor and balcony handlers.
        ChitairyokuKankyo(30) = 0.42
        ChitairyokuKankyo(31) = 0.6
        ChitairyokuKankyo(40) = 0.35
        ChitairyokuKankyo(41) = 0.1
        ChitairyokuKankyo(42) = 0.15
        ChitairyokuKankyo(43) = 0.75
        ChitairyokuKankyo(44) = 0.1
        ChitairyokuKankyo(45) = 0.15
        ChitairyokuKankyo(46) = 0.15
        ChitairyokuKankyo(47) = 0.7
        ChitairyokuKankyo(48) = 0.15
        ChitairyokuKankyo(50) = 0.1
        ChitairyokuKankyo(51) = 0.1
        ChitairyokuKankyo(52) = 0.15
        ChitairyokuKankyo(53) = 0.1
        ChitairyokuKankyo(54) = 0.7
        ChitairyokuKankyo(55) = 0.15
        ChitairyokuKankyo(60) = 0.15
        ChitairyokuKankyo(61) = 0.17
        ChitairyokuKankyo(62) = 0.1
        ChitairyokuKankyo(63) = 0.33
        ChitairyokuKankyo(64) = 0.17
        ChitairyokuKankyo(65) = 0.1
        ChitairyokuKankyo(66) = 0.6
        ChitairyokuKankyo(70) = 0.52
        ChitairyokuKankyo(71) = 0.6

        ' Uses the same delete-then-rewrite sequence as the save handlers, so the defaults replace
        ' any saved file completely.
        fname = KihonFolder + "\建物重量環境設定.dat"
        ret = Dir(fname)
        If (ret <> "") Then
            File.Delete(fname)
        End If
        fileNO = FreeFile()
        FileOpen(fileNO, fname, OpenMode.Binary, OpenAccess.Write)
        FilePut(fileNO, ChitairyokuKankyo)
        FileClose(fileNO)
    End Sub

    ''' <summary>
    ''' Deletes the saved load file after confirmation. If the file does not exist, nothing happens
    ''' and the form stays open.
    ''' </summary>
    Private Sub 詳細建物重量環境設定削除ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 詳細建物重量環境設定削除ToolStripMenuItem.Click
        Dim ans As MsgBoxResult

        ans = MessageBox.Show("詳細建物重量環境設定ファイル「建物重量環境設定.dat」を削除します。" + vbCr + vbCr + _
                                "よろしいですか？", "確認", _
                                MessageBoxButtons.YesNo, MessageBoxIcon.Question, _
                                MessageBoxDefaultButton.Button2)

        ' MessageBox.Show returns a DialogResult. Comparing it with MsgBoxResult.Yes works because
        ' both enums give Yes the value 6.
        If (ans = MsgBoxResult.Yes) Then

            If (Dir(KihonFolder + "\建物重量環境設定.dat") <> "") Then
                File.Delete(KihonFolder + "\建物重量環境設定.dat")
                MessageBox.Show("削除が完了しました。" + vbCr + vbCr + _
                                "壁Ｃｈｅｃｋを終了します。" + vbCr + _
                                "再度起動してください。", _
                                "削除完了", MessageBoxButtons.OK, MessageBoxIcon.Information)
                ' The form closes right after deletion, as the message tells the user to restart.
                ' Exit Sub keeps anything else in the handler from running afterwards.
                Me.Close()
                Exit Sub
            End If

        End If
    End Sub

End Class
