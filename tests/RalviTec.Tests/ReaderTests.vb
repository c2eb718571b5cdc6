' 壁Check / 耐震Check import: Kabedata_read, 壁倒壊解析_read, Taishindata_read, 耐震倒壊解析_read.
Imports System.IO

Public Class ReaderTests
    ''' <summary>
    ''' Writes a file in the readers' layout with FilePut in Binary mode: the overview slots (.tkcn slot
    ''' numbers), LineCount, CadData. A row is {kind, X1, Y1, X2, Y2, storey, wall code} into columns
    ''' 0, 1, 2, 3, 4, 8, 10 of rows 1 on. The path keeps the program's "\" folder separator.
    ''' </summary>
    Private Shared Function CheckFile(name As String, ParamArray rows()() As Object) As String
        Dim folder = Path.Combine(Environment.GetEnvironmentVariable("HOME"), "readers")
        Directory.CreateDirectory(folder)
        Dim file = folder & "\" & name
        Dim head(100) As Object
        head(20) = "試験邸" : head(30) = 1 : head(31) = 1 : head(32) = "910"
        head(40) = "2900" : head(41) = "2800" : head(42) = "2700"
        Dim cad(1000, 38) As Object
        Dim cols() As Integer = {0, 1, 2, 3, 4, 8, 10}
        For i = 0 To rows.Length - 1
            For j = 0 To cols.Length - 1
                cad(i + 1, cols(j)) = rows(i)(j)
            Next
        Next
        If FileSystem.Dir(file) <> "" Then FileSystem.Kill(file)
        Dim fn = FreeFile()
        FileOpen(fn, file, OpenMode.Binary, OpenAccess.Write)
        FilePut(fn, head)
        FilePut(fn, rows.Length)
        FilePut(fn, cad)
        FileClose(fn)
        Return file
    End Function

    ''' <summary>Drops one file on the start panel, as the user does.</summary>
    Private Shared Sub Drop(m As maincad, file As String)
        Dim e As New DragEventArgs(New DataObject(DataFormats.FileDrop, New String() {file}), 0, 0, 0, DragDropEffects.Copy, DragDropEffects.Copy)
        Answering(Sub() CallPrivate(m, "Panelドラッグドロップ_DragDrop", m.Panelドラッグドロップ, e))
    End Sub

    ''' <summary>Opens history entry 1, as a left click on it does.</summary>
    Private Shared Sub FromHistory(m As maincad, file As String)
        Module1.KOJIFOLDA(0) = file
        Answering(Sub() CallPrivate(m, "読込履歴ToolStripMenuItem_MouseUp", m.読込履歴01ToolStripMenuItem, New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0)))
    End Sub

    Private Shared ReadOnly House()() As Object = {
        New Object() {4, 0, 0, 1820, 0, 1, "2"},
        New Object() {4, 0, 0, 1820, 0, 1, "2"},
        New Object() {4, 0, 0, 0, 910, 2, "0"},
        New Object() {75, 1820, 0, 1820, 910, 2, ""},
        New Object() {6, 0, 0, 0, 0, 1, ""},
        New Object() {6, 1820, 910, 0, 0, 2, ""}}

    <Fact>
    Public Sub A_dropped_wall_check_file_gives_its_walls_and_columns_on_their_storeys()
        Dim m = StartMain()
        Drop(m, CheckFile("wall.kkbn", House))

        Assert.False(Saw("形式が違います"))
        Assert.Equal(1, CInt(Module1.Kaidate))
        Assert.True(m.Radio重い建物.Checked)
        Assert.Equal(455.0, CDbl(Module1.GRID))
        Assert.True(m.ToolStrip２階.Enabled)
        Assert.Contains("wall.kkbn", m.Text)
        ' The duplicate wall is tidied away: a bearing wall on 1F, a quasi-wall and a window wall on 2F.
        Assert.Equal(3, Module1.Kabe1Count)
        Assert.Equal({1, 0, 0, 0, 1820, 0, 2900, 0}, {0, 1, 2, 3, 4, 5, 6, 14}.Select(Function(c) CInt(Module1.Kabe1Data(0, c))))
        Assert.Equal(m.Combo壁パラＩＤ.Text, Module1.Kabe1Data(0, 7))
        Assert.Equal({2, 2900, 5700, 1}, {0, 3, 6, 14}.Select(Function(c) CInt(Module1.Kabe1Data(1, c))))
        Assert.Equal(m.Combo準壁パラＩＤ.Text, Module1.Kabe1Data(1, 7))
        Assert.Equal({2, 3}, {0, 14}.Select(Function(c) CInt(Module1.Kabe1Data(2, c))))
        Assert.Equal(m.Combo有開口壁パラＩＤ.Text, Module1.Kabe1Data(2, 7))
        Assert.Equal(2, Module1.HashiraCount)
        Assert.Equal({1, 0, 0, 0, 2900}, {0, 1, 2, 3, 6}.Select(Function(c) CInt(Module1.HashiraData(0, c))))
        Assert.Equal({2, 1820, 910, 2900, 5700}, {0, 1, 2, 3, 6}.Select(Function(c) CInt(Module1.HashiraData(1, c))))
        Assert.Equal(m.Combo柱パラＩＤ.Text, Module1.HashiraData(1, 11))
        CloseMain()
    End Sub

    <Fact>
    Public Sub Overlapping_walls_of_a_check_file_are_tidied_without_losing_any_part_of_them()
        Dim m = StartMain()
        Drop(m, CheckFile("overlap.kkbn",
            New Object() {4, 910, 0, 1820, 0, 1, "2"}, New Object() {4, 0, 0, 3640, 0, 1, "2"},
            New Object() {4, 0, 1820, 1820, 1820, 1, "2"}, New Object() {4, 910, 1820, 2730, 1820, 1, "2"},
            New Object() {4, 0, 3640, 1820, 4550, 1, "2"}, New Object() {4, 0, 3640, 1820, 4550, 1, "2"},
            New Object() {4, 5000, 0, 5455, 1820, 1, "2"}, New Object() {4, 5455, 1820, 5000, 0, 1, "2"}))
        ' The short wall inside the long one goes, the overlapping one keeps its part beyond the
        ' other, and of the two same slanted walls (the steep pair stored end to end) one stays.
        Assert.Equal(5, Module1.Kabe1Count)
        Dim ends = Enumerable.Range(0, 5).Select(Function(r) String.Join(",", {1, 2, 4, 5}.Select(Function(c) CInt(Module1.Kabe1Data(r, c)))))
        Assert.Equal({"0,0,3640,0", "0,1820,1820,1820", "1820,1820,2730,1820", "0,3640,1820,4550", "5000,0,5455,1820"}, ends)
        CloseMain()
    End Sub

    <Fact>
    Public Sub A_ta3w_seismic_check_file_is_read_from_the_history_and_by_drag_and_drop()
        Dim m = StartMain()
        Dim file = CheckFile("house.ta3w", House)
        FromHistory(m, file)
        Assert.Equal(3, Module1.Kabe1Count)
        Assert.Equal(2, Module1.HashiraCount)

        m = StartMain()
        Drop(m, file)
        Assert.Equal(3, Module1.Kabe1Count)
        Assert.Equal(2, Module1.HashiraCount)
        Assert.False(Saw("形式が違います"))
        CloseMain()
    End Sub

    <Fact>
    Public Sub A_file_of_another_layout_ends_in_the_wrong_format_message_and_a_cleared_form()
        Dim m = StartMain()
        Dim folder = Path.Combine(Environment.GetEnvironmentVariable("HOME"), "readers")
        Directory.CreateDirectory(folder)
        Dim file = folder & "\other.ta5n"
        Using w As New StreamWriter(file)
            w.WriteLine("X,Y,壁倍率")
            w.WriteLine("0,0,2.5")
        End Using
        Module1.Kabe1Count = 5
        Drop(m, file)
        Assert.True(Saw("読込ファイルの形式が違います。"))
        Assert.Equal(0, Module1.Kabe1Count)
        CloseMain()
    End Sub
End Class
