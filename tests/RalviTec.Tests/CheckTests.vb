Imports System.Reflection

Public Class CheckTests
    ' A one-storey model (Kaidate 0): floor (0,0)-(1820,1820) on the sills, the bottom sill in two pieces;
    ' a wall (0,0)-(1820,0) on the sill, under a roof beam (level 4), between two columns.
    Private Shared Sub Model()
        Array.Clear(HashiraData, 0, HashiraData.Length)
        Array.Clear(OukaZaiData, 0, OukaZaiData.Length)
        Array.Clear(YukaData, 0, YukaData.Length)
        Array.Clear(Yuka2Data, 0, Yuka2Data.Length)
        Array.Clear(Kabe1Data, 0, Kabe1Data.Length)
        Array.Clear(Kabe2Data, 0, Kabe2Data.Length)
        Array.Clear(Kabe3Data, 0, Kabe3Data.Length)
        Kaidate = 0
        SakuzuGosa = 5
        Row(HashiraData, 0, 1, 0, 0, 0, 0)
        Row(HashiraData, 1, 1, 1820, 0, 1820, 0)
        HashiraCount = 2
        Row(OukaZaiData, 0, 1, 0, 0, 910, 0)
        Row(OukaZaiData, 1, 1, 910, 0, 1820, 0)
        Row(OukaZaiData, 2, 1, 1820, 0, 1820, 1820)
        Row(OukaZaiData, 3, 1, 1820, 1820, 0, 1820)
        Row(OukaZaiData, 4, 1, 0, 1820, 0, 0)
        Row(OukaZaiData, 5, 4, 0, 0, 1820, 0)
        OukaZaiCount = 6
        Row(YukaData, 0, 1, 0, 0, 1820, 1820)
        YukaCount = 1
        Yuka2Count = 0
        Row(Kabe1Data, 0, 1, 0, 0, 1820, 0)
        Kabe1Count = 1
        Kabe2Count = 0
        Kabe3Count = 0
    End Sub

    Private Shared Sub Row(t(,) As Object, i As Integer, level As Integer, x1 As Double, y1 As Double, x2 As Double, y2 As Double)
        t(i, 0) = level : t(i, 1) = x1 : t(i, 2) = y1 : t(i, 4) = x2 : t(i, 5) = y2
    End Sub

    ''' <summary>Runs the check as the wallstat export does (flag cleared first); returns HenkanTyusiChk.</summary>
    Private Shared Function Run(m As maincad, check As String) As Boolean
        Dim flag = GetType(maincad).GetField("HenkanTyusiChk", BindingFlags.NonPublic Or BindingFlags.Instance)
        flag.SetValue(m, False)
        Boxes.Clear()
        Answering(Sub() CallPrivate(m, check))
        Return CBool(flag.GetValue(m))
    End Function

    <Fact>
    Public Sub Floors_must_lie_on_beams_of_their_storey()
        Using m As New maincad
            Model()
            Assert.False(Run(m, "床と横架材の検討"))
            Assert.Empty(Boxes)
            ' The left sill gone: the left edge, walked from its top end, has no beam.
            OukaZaiData(4, 0) = 2
            Assert.True(Run(m, "床と横架材の検討"))
            Assert.True(Saw("注意|１階床の辺で、横架材に載っていない箇所があります。" & vbCr & vbCr & "座標： X = 0   Y = 1820"))
            ' A beam marked True in column 17 does not count; a Yuka2Data floor is checked too.
            Model()
            OukaZaiData(3, 17) = "True"
            YukaCount = 0
            Row(Yuka2Data, 0, 1, 0, 0, 1820, 1820)
            Yuka2Count = 1
            Assert.True(Run(m, "床と横架材の検討"))
            Assert.True(Saw("座標： X = 1820   Y = 1820"))
        End Using
    End Sub

    <Fact>
    Public Sub Walls_need_beams_under_and_over_and_columns_at_both_ends()
        Using m As New maincad
            Model()
            Assert.False(Run(m, "壁と横架材柱の検討"))
            Assert.Empty(Boxes)
            ' Two storeys: the storey-1 wall now needs a level-2 beam over it, not the roof's.
            Kaidate = 1
            Assert.True(Run(m, "壁と横架材柱の検討"))
            Assert.True(Saw("注意|１階壁の上に、横架材がない箇所があります。" & vbCr & vbCr & "座標： X = 0   Y = 0"))
            ' Sill only under half the wall.
            Model()
            OukaZaiData(1, 0) = 2
            Assert.True(Run(m, "壁と横架材柱の検討"))
            Assert.True(Saw("１階壁の下に、横架材がない箇所があります。" & vbCr & vbCr & "座標： X = 910   Y = 0"))
            ' No column at the far end.
            Model()
            HashiraData(1, 1) = 1000
            Assert.True(Run(m, "壁と横架材柱の検討"))
            Assert.True(Saw("１階壁の端部に、柱がない箇所があります。" & vbCr & vbCr & "座標： X = 1820   Y = 0"))
        End Using
    End Sub

    <Fact>
    Public Sub A_through_column_stands_at_a_storey_2_wall_end()
        Using m As New maincad
            Model()
            Kaidate = 1
            ' Storey-2 wall on level-2 beam, under the roof; its ends on the storey-1 columns, one of them through.
            Row(OukaZaiData, 0, 2, 0, 0, 1820, 0)
            Row(Kabe1Data, 0, 2, 0, 0, 1820, 0)
            HashiraData(0, 14) = 100
            Row(HashiraData, 2, 2, 1820, 0, 1820, 0)
            HashiraCount = 3
            Assert.False(Run(m, "壁と横架材柱の検討"))
            HashiraData(0, 14) = 0
            Assert.True(Run(m, "壁と横架材柱の検討"))
            Assert.True(Saw("２階壁の端部に、柱がない箇所があります。" & vbCr & vbCr & "座標： X = 0   Y = 0"))
        End Using
    End Sub
End Class
