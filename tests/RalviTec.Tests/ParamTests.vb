Imports System.IO

Public Class ParamTests
    ' The program folder is the runner's own under test, so the shipped parameter files are put into
    ' KihonFolder from beside RalviTec.dll, as maincad_Load copies them from beside RalviTec.exe.
    Private Shared ReadOnly Kihon As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments), "倒壊解析ConvW")
    Private Shared ReadOnly Shipped As String = Path.GetDirectoryName(GetType(maincad).Assembly.Location)
    Private Shared ReadOnly All As String() = {"parm.csv", "parm407.csv", "parm412.csv", "parm413.csv", "parm420.csv", "parm435.csv", "parm514.csv", "倒壊解析Con.dat"}

    ''' <summary>Runs action with only the named shipped files in KihonFolder, and leaves the folder as it found it.</summary>
    Private Shared Sub WithFiles(names As String(), action As Action)
        Directory.CreateDirectory(Kihon)
        Dim kept = All.Where(Function(n) File.Exists(Path.Combine(Kihon, n))).ToDictionary(Function(n) n, Function(n) File.ReadAllBytes(Path.Combine(Kihon, n)))
        For Each n In All
            File.Delete(Path.Combine(Kihon, n))
        Next
        For Each n In names
            File.Copy(Path.Combine(Shipped, n), Path.Combine(Kihon, n))
        Next
        Try
            action()
        Finally
            CloseMain()
            For Each n In All
                File.Delete(Path.Combine(Kihon, n))
            Next
            For Each k In kept
                File.WriteAllBytes(Path.Combine(Kihon, k.Key), k.Value)
            Next
        End Try
    End Sub

    Private Shared Function Items(c As ComboBox) As String()
        Return c.Items.Cast(Of Object).Select(Function(o) o.ToString()).ToArray()
    End Function

    <Fact>
    Public Sub At_start_the_pick_lists_come_from_the_parameter_file()
        ' With no settings file the program starts on ParmRead 8, the 514 file its defaults name.
        WithFiles({"parm.csv", "parm514.csv"},
            Sub()
                Dim m = StartMain()
                Assert.Equal(8, Module1.ParmRead)
                Assert.False(Saw("読み込めません"))
                ' Only the file's lines make these: the built-in lists have no 50073, no 5901 and more floors.
                Assert.Equal({"500  合板W"}, Items(m.Combo床パラＩＤ))
                Assert.Contains("5901  石膏ボード(準耐力)+サイディング", Items(m.Combo準壁パラＩＤ))
                Assert.Equal(8, m.List接合部ＩＤ一覧.Items.Count)
                ' The IDs the settings' defaults name are there, Japanese names read back as written.
                Assert.Equal({"101  E75", "102  E120"}, Items(m.Combo柱パラＩＤ))
                Assert.Contains("203  かど金物CP-T", Items(m.Combo柱両端接合パラＩＤ))
                Assert.Contains("50073  石膏ボード(大壁)", Items(m.Combo有開口壁パラＩＤ))
                Assert.Contains("4001  Voigtダンパー  K=1000kN/m C=2kN s/m", Items(m.Combo制震壁パラＩＤ))
                Assert.Equal({"読込DATAより作成", "601  筋かい30×90", "602  筋かい45×90"}, Items(m.Combo筋かいパラＩＤ))
            End Sub)
    End Sub

    <Fact>
    Public Sub A_missing_chosen_file_is_reported_and_the_window_closes()
        ' parm.csv present, so the lists are to come from a file; parm514.csv, the one ParmRead names, is absent.
        WithFiles({"parm.csv"},
            Sub()
                Dim m = StartMain()
                Assert.True(Saw("注意|パラメータファイル「parm514.csv」が読み込めません。"))
                Assert.True(CBool(GetType(maincad).GetField("ParaChk", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(m)))
                Assert.True(m.IsDisposed OrElse Not m.Visible)
                Assert.Empty(m.Combo柱パラＩＤ.Items)
            End Sub)
    End Sub
End Class
