' Bulk-rewrites the stored height values of loaded elements so they agree with the storey heights
' typed into Text１階高, Text２階高 and Text３階高. A single button handler asks for a Yes/No confirmation
' and then walks each element array row by row. For each row it reads the level code in column 0
' and writes heights into columns 3 and 6. The arrays, their counts and Kaidate are class state
' shared with the rest of maincad, and this handler writes only columns 3 and 6. The text boxes
' are re-read with Val on every assignment, so the values used are those on screen when the button
' is clicked.
Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Level codes 1, 2 and 3 map to cumulative base heights 0, H1 and H1+H2, where H1 to H3 are
    ''' the three text box values. Rows with any other code in column 0 keep their old heights.
    ''' Yuka, Yuka2 and OukaZai rows get one height in both columns, while the other groups get a
    ''' bottom in column 3 and a top in column 6.
    ''' </summary>
    Private Sub Button階高一括変更_Click(sender As Object, e As EventArgs) Handles Button階高一括変更.Click

        ' Returns without asking when all nine of these counts are zero; SeisinCount is part
        ' of this check.
        If YukaCount = 0 And Yuka2Count = 0 And Kabe1Count = 0 And Kabe2Count = 0 And Kabe3Count = 0 And HashiraCount = 0 And SujikaiCount = 0 And OukaZaiCount = 0 And SeisinCount = 0 Then Exit Sub

        Dim msg As String
        Dim ret As Integer
        Dim i As Integer

        msg = "既読ＤＡＴＡの階高を一括変更します。" & vbCr & vbCr & "よろしいですか？"
        ' Button2 makes No the default, so pressing Enter cancels without changing any data.
        ret = MessageBox.Show(msg, "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
        If ret = vbNo Then
            Exit Sub
        End If

        '床
        If YukaCount <> 0 Then
            ' Both columns receive the same level. For example, with heights 2900, 2800 and 2700,
            ' a row coded 3 gets 5700 in columns 3 and 6.
            For i = 0 To YukaCount - 1
                If YukaData(i, 0) = 1 Then
                    YukaData(i, 3) = 0
                    YukaData(i, 6) = 0
                ElseIf YukaData(i, 0) = 2 Then
                    ' Val reads the leading numeric part of the text, and text with no leading
                    ' number yields 0, which then adds 0 to every sum it appears in.
                    YukaData(i, 3) = Val(Text１階高.Text)
                    YukaData(i, 6) = Val(Text１階高.Text)
                ElseIf YukaData(i, 0) = 3 Then
                    YukaData(i, 3) = Val(Text１階高.Text) + Val(Text２階高.Text)
                    YukaData(i, 6) = Val(Text１階高.Text) + Val(Text２階高.Text)
                ElseIf YukaData(i, 0) = 4 Then
                    ' Code 4 depends on Kaidate rather than on a fixed level: 0 gives H1, 1 gives
                    ' H1+H2 and 2 gives H1+H2+H3, which is 8400 with the example heights. Any
                    ' other Kaidate value leaves the row unchanged.
                    If Kaidate = 0 Then
                        YukaData(i, 3) = Val(Text１階高.Text)
                        YukaData(i, 6) = Val(Text１階高.Text)
                    ElseIf Kaidate = 1 Then
                        YukaData(i, 3) = Val(Text１階高.Text) + Val(Text２階高.Text)
                        YukaData(i, 6) = Val(Text１階高.Text) + Val(Text２階高.Text)
                    ElseIf Kaidate = 2 Then
                        YukaData(i, 3) = Val(Text１階高.Text) + Val(Text２階高.Text) + Val(Text３階高.Text)
                        YukaData(i, 6) = Val(Text１階高.Text) + Val(Text２階高.Text) + Val(Text３階高.Text)
                    End If
                End If

            Next
        End If
        '2重床
        If Yuka2Count <> 0 Then
            ' Same level rules as the Yuka loop, including the Kaidate-dependent code 4.
            For i = 0 To Yuka2Count - 1
                If Yuka2Data(i, 0) = 1 Then
                    Yuka2Data(i, 3) = 0
                    Yuka2Data(i, 6) = 0
                ElseIf Yuka2Data(i, 0) = 2 Then
                    Yuka2Data(i, 3) = Val(Text１階高.Text)
                    Yuka2Data(i, 6) = Val(Text１階高.Text)
                ElseIf Yuka2Data(i, 0) = 3 Then
                    Yuka2Data(i, 3) = Val(Text１階高.Text) + Val(Text２階高.Text)
                    Yuka2Data(i, 6) = Val(Text１階高.Text) + Val(Text２階高.Text)
                ElseIf Yuka2Data(i, 0) = 4 Then
                    If Kaidate = 0 Then
                        Yuka2Data(i, 3) = Val(Text１階高.Text)
                        Yuka2Data(i, 6) = Val(Text１階高.Text)
                    ElseIf Kaidate = 1 Then
                        Yuka2Data(i, 3) = Val(Text１階高.Text) + Val(Text２階高.Text)
                        Yuka2Data(i, 6) = Val(Text１階高.Text) + Val(Text２階高.Text)
                    ElseIf Kaidate = 2 Then
                        Yuka2Data(i, 3) = Val(Text１階高.Text) + Val(Text２階高.Text) + Val(Text３階高.Text)
                        Yuka2Data(i, 6) = Val(Text１階高.Text) + Val(Text２階高.Text) + Val(Text３階高.Text)
                    End If
                End If

            Next
        End If
        '横架材
        If OukaZaiCount <> 0 Then
            ' Same level rules as the Yuka loop; OukaZai rows also get identical values in columns
            ' 3 and 6.
            For i = 0 To OukaZaiCount - 1
                If OukaZaiData(i, 0) = 1 Then
                    OukaZaiData(i, 3) = 0
                    OukaZaiData(i, 6) = 0
                ElseIf OukaZaiData(i, 0) = 2 Then
                    OukaZaiData(i, 3) = Val(Text１階高.Text)
                    OukaZaiData(i, 6) = Val(Text１階高.Text)
                ElseIf OukaZaiData(i, 0) = 3 Then
                    OukaZaiData(i, 3) = Val(Text１階高.Text) + Val(Text２階高.Text)
                    OukaZaiData(i, 6) = Val(Text１階高.Text) + Val(Text２階高.Text)
                ElseIf OukaZaiData(i, 0) = 4 Then
                    If Kaidate = 0 Then
                        OukaZaiData(i, 3) = Val(Text１階高.Text)
                        OukaZaiData(i, 6) = Val(Text１階高.Text)
                    ElseIf Kaidate = 1 Then
                        OukaZaiData(i, 3) = Val(Text１階高.Text) + Val(Text２階高.Text)
                        OukaZaiData(i, 6) = Val(Text１階高.Text) + Val(Text２階高.Text)
                    ElseIf Kaidate = 2 Then
                        OukaZaiData(i, 3) = Val(Text１階高.Text) + Val(Text２階高.Text) + Val(Text３階高.Text)
                        OukaZaiData(i, 6) = Val(Text１階高.Text) + Val(Text２階高.Text) + Val(Text３階高.Text)
                    End If
                End If

            Next
        End If
        '壁1
        If Kabe1Count <> 0 Then
            ' Column 3 takes the bottom of the row's storey and column 6 its top, so a row coded 2
            ' with the example heights spans 2900 to 5700. There is no code 4 case here, so such
            ' rows keep their old values.
            For i = 0 To Kabe1Count - 1
                If Kabe1Data(i, 0) = 1 Then
                    Kabe1Data(i, 3) = 0
                    Kabe1Data(i, 6) = Val(Text１階高.Text)
                ElseIf Kabe1Data(i, 0) = 2 Then
                    Kabe1Data(i, 3) = Val(Text１階高.Text)
                    Kabe1Data(i, 6) = Val(Text１階高.Text) + Val(Text２階高.Text)
                ElseIf Kabe1Data(i, 0) = 3 Then
                    Kabe1Data(i, 3) = Val(Text１階高.Text) + Val(Text２階高.Text)
                    Kabe1Data(i, 6) = Val(Text１階高.Text) + Val(Text２階高.Text) + Val(Text３階高.Text)
                End If

            Next
        End If
        '壁2
        If Kabe2Count <> 0 Then
            ' Same bottom/top rule as the Kabe1 loop; only codes 1 to 3 are rewritten.
            For i = 0 To Kabe2Count - 1
                If Kabe2Data(i, 0) = 1 Then
                    Kabe2Data(i, 3) = 0
                    Kabe2Data(i, 6) = Val(Text１階高.Text)
                ElseIf Kabe2Data(i, 0) = 2 Then
                    Kabe2Data(i, 3) = Val(Text１階高.Text)
                    Kabe2Data(i, 6) = Val(Text１階高.Text) + Val(Text２階高.Text)
                ElseIf Kabe2Data(i, 0) = 3 Then
                    Kabe2Data(i, 3) = Val(Text１階高.Text) + Val(Text２階高.Text)
                    Kabe2Data(i, 6) = Val(Text１階高.Text) + Val(Text２階高.Text) + Val(Text３階高.Text)
                End If

            Next
        End If
        '壁3
        If Kabe3Count <> 0 Then
            ' Same bottom/top rule as the Kabe1 loop; only codes 1 to 3 are rewritten.
            For i = 0 To Kabe3Count - 1
                If Kabe3Data(i, 0) = 1 Then
                    Kabe3Data(i, 3) = 0
                    Kabe3Data(i, 6) = Val(Text１階高.Text)
                ElseIf Kabe3Data(i, 0) = 2 Then
                    Kabe3Data(i, 3) = Val(Text１階高.Text)
                    Kabe3Data(i, 6) = Val(Text１階高.Text) + Val(Text２階高.Text)
                ElseIf Kabe3Data(i, 0) = 3 Then
                    Kabe3Data(i, 3) = Val(Text１階高.Text) + Val(Text２階高.Text)
                    Kabe3Data(i, 6) = Val(Text１階高.Text) + Val(Text２階高.Text) + Val(Text３階高.Text)
                End If

            Next
        End If
        '筋交い
        If SujikaiCount <> 0 Then
            ' Same bottom/top rule as the wall loops, so a row coded 3 spans H1+H2 to H1+H2+H3.
            For i = 0 To SujikaiCount - 1
                If SujikaiData(i, 0) = 1 Then
                    SujikaiData(i, 3) = 0
                    SujikaiData(i, 6) = Val(Text１階高.Text)
                ElseIf SujikaiData(i, 0) = 2 Then
                    SujikaiData(i, 3) = Val(Text１階高.Text)
                    SujikaiData(i, 6) = Val(Text１階高.Text) + Val(Text２階高.Text)
                ElseIf SujikaiData(i, 0) = 3 Then
                    SujikaiData(i, 3) = Val(Text１階高.Text) + Val(Text２階高.Text)
                    SujikaiData(i, 6) = Val(Text１階高.Text) + Val(Text２階高.Text) + Val(Text３階高.Text)
                End If

            Next
        End If
        '柱
        If HashiraCount <> 0 Then
            For i = 0 To HashiraCount - 1
                If HashiraData(i, 0) = 1 Then
                    ' A level-1 row with 100 in column 14 gets a top of H1+H2 instead of H1, so it
                    ' spans the first two storeys, for example 0 to 5700 with the example heights.
                    If HashiraData(i, 14) = 100 Then
                        HashiraData(i, 3) = 0
                        HashiraData(i, 6) = Val(Text１階高.Text) + Val(Text２階高.Text)
                    Else
                        HashiraData(i, 3) = 0
                        HashiraData(i, 6) = Val(Text１階高.Text)
                    End If
                ElseIf HashiraData(i, 0) = 2 Then
                    ' Codes 2 and 3 follow the single-storey bottom/top rule whatever column 14
                    ' holds.
                    HashiraData(i, 3) = Val(Text１階高.Text)
                    HashiraData(i, 6) = Val(Text１階高.Text) + Val(Text２階高.Text)
                ElseIf HashiraData(i, 0) = 3 Then
                    HashiraData(i, 3) = Val(Text１階高.Text) + Val(Text２階高.Text)
                    HashiraData(i, 6) = Val(Text１階高.Text) + Val(Text２階高.Text) + Val(Text３階高.Text)
                End If

            Next
        End If
        '真束
        If SeisinCount <> 0 Then
            ' This loop runs whenever SeisinCount is non-zero, a count the guard at the top
            ' also tests.
            For i = 0 To SeisinCount - 1
                ' Same rules as the Hashira loop, including the two-storey span when column 14 is
                ' 100 on a level-1 row.
                If SeisinData(i, 0) = 1 Then
                    If SeisinData(i, 14) = 100 Then
                        SeisinData(i, 3) = 0
                        SeisinData(i, 6) = Val(Text１階高.Text) + Val(Text２階高.Text)
                    Else
                        SeisinData(i, 3) = 0
                        SeisinData(i, 6) = Val(Text１階高.Text)
                    End If
                ElseIf SeisinData(i, 0) = 2 Then
                    SeisinData(i, 3) = Val(Text１階高.Text)
                    SeisinData(i, 6) = Val(Text１階高.Text) + Val(Text２階高.Text)
                ElseIf SeisinData(i, 0) = 3 Then
                    SeisinData(i, 3) = Val(Text１階高.Text) + Val(Text２階高.Text)
                    SeisinData(i, 6) = Val(Text１階高.Text) + Val(Text２階高.Text) + Val(Text３階高.Text)
                End If

            Next
        End If
        ' Shown once after all groups are processed, even when no row carried a recognised code.
        MessageBox.Show("終了しました。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)

    End Sub


End Class
