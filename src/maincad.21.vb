' Picks single drawing elements for the current work category in WorkSentakuSyile: lines through
' LineSarch, columns by an exact point match, beams by a padded bounding box, and floors through
' 床エリア選択. The line, column and beam pickers first call their matching Kaijo routine, which zeroes
' the selection flags of that category (column 19, or column 9 of HojosenData), and then call
' GamenSaihyoji. On a hit they set the element's flag to 5 and SentakuZumiChk to True, then call
' GamenSaihyoji again. The hit's index and endpoints are left in WWorkLine and WWxx1..WWyy2 for
' later steps. A miss is signalled with Console.Beep in most categories.
Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    Private Sub TansenSentaku()
        ' Returns before anything is cleared or redrawn when the chosen line category is empty.
        ' Categories 0, 4 and 13 have no such guard and go on to LineSarch.
        If WorkSentakuSyile = 1 Then
            If Kabe1Count = 0 Then

                Return
            End If
        ElseIf WorkSentakuSyile = 9 Then
            If Kabe2Count = 0 Then

                Return
            End If
        ElseIf WorkSentakuSyile = 14 Then
            If Kabe3Count = 0 Then

                Return
            End If
        ElseIf WorkSentakuSyile = 10 Then
            If SujikaiCount = 0 Then

                Return
            End If
        ElseIf WorkSentakuSyile = 15 Then
            If SeisinCount = 0 Then

                Return
            End If
        End If
        TansenSentakuKaijo()
        GamenSaihyoji()
        ' After LineSarch, WorkLine is read as a 1-based hit number, where 0 means no hit. That is
        ' why the index becomes WorkLine - 1 below.
        LineSarch()
        WWorkLine = -1
        ' A miss only beeps outside HojosenYuseiChk mode and only for categories 0, 1, 4, 9, 10,
        ' 14 and 15.
        If WorkLine = 0 And HojosenYuseiChk = False Then
            If WorkSentakuSyile = 0 Or WorkSentakuSyile = 1 Or WorkSentakuSyile = 4 Or WorkSentakuSyile = 9 Or WorkSentakuSyile = 10 Or WorkSentakuSyile = 14 Or WorkSentakuSyile = 15 Then
                Console.Beep()
            End If
        End If

        If WorkLine <> 0 Then
            If SiyoYomikomiChk = False Then
                ' Flags and WWorkLine are set only when WorkStyle is 6. In other styles a hit only
                ' redraws and resets WorkLine.
                If WorkStyle = 6 Then
                    SentakuZumiChk = True
                    WWorkLine = WorkLine - 1
                    If HojosenYuseiChk Then
                        HojosenData(WWorkLine, 9) = 5
                        ' Puts the endpoints in a fixed order. A vertical line gets its smaller y
                        ' first and a horizontal line its smaller x first. For example,
                        ' (100,500)-(100,200) gives WWyy1=200 and WWyy2=500. A sloped line keeps
                        ' its stored order.
                        If HojosenData(WWorkLine, 1) = HojosenData(WWorkLine, 4) Then
                            If HojosenData(WWorkLine, 2) < HojosenData(WWorkLine, 5) Then
                                WWxx1 = HojosenData(WWorkLine, 1)
                                WWxx2 = HojosenData(WWorkLine, 4)
                                WWyy1 = HojosenData(WWorkLine, 2)
                                WWyy2 = HojosenData(WWorkLine, 5)
                            Else
                                WWxx1 = HojosenData(WWorkLine, 4)
                                WWxx2 = HojosenData(WWorkLine, 1)
                                WWyy1 = HojosenData(WWorkLine, 5)
                                WWyy2 = HojosenData(WWorkLine, 2)
                            End If
                        ElseIf HojosenData(WWorkLine, 2) = HojosenData(WWorkLine, 5) Then
                            If HojosenData(WWorkLine, 1) < HojosenData(WWorkLine, 4) Then
                                WWxx1 = HojosenData(WWorkLine, 1)
                                WWxx2 = HojosenData(WWorkLine, 4)
                                WWyy1 = HojosenData(WWorkLine, 2)
                                WWyy2 = HojosenData(WWorkLine, 5)
                            Else
                                WWxx1 = HojosenData(WWorkLine, 4)
                                WWxx2 = HojosenData(WWorkLine, 1)
                                WWyy1 = HojosenData(WWorkLine, 5)
                                WWyy2 = HojosenData(WWorkLine, 2)
                            End If
                        Else
                            WWxx1 = HojosenData(WWorkLine, 1)
                            WWxx2 = HojosenData(WWorkLine, 4)
                            WWyy1 = HojosenData(WWorkLine, 2)
                            WWyy2 = HojosenData(WWorkLine, 5)
                        End If
                    ElseIf WorkSentakuSyile = 10 Then
                        ' With Shift held, a Sujikai line is not selected. Instead column 8 cycles
                        ' 1→2→3→1, and any other value stays unchanged.
                        If ShiftDownChk Then
                            If SujikaiData(WWorkLine, 8) = 1 Then
                                SujikaiData(WWorkLine, 8) = 2
                            ElseIf SujikaiData(WWorkLine, 8) = 2 Then
                                SujikaiData(WWorkLine, 8) = 3
                            ElseIf SujikaiData(WWorkLine, 8) = 3 Then
                                SujikaiData(WWorkLine, 8) = 1
                            End If
                        Else
                            SujikaiData(WWorkLine, 19) = 5

                        End If
                    ElseIf WorkSentakuSyile = 4 Then
                        OukaZaiData(WWorkLine, 19) = 5

                    ElseIf WorkSentakuSyile = 1 Then
                        Kabe1Data(WWorkLine, 19) = 5

                    ElseIf WorkSentakuSyile = 9 Then
                        Kabe2Data(WWorkLine, 19) = 5

                    ElseIf WorkSentakuSyile = 14 Then
                        Kabe3Data(WWorkLine, 19) = 5

                    ElseIf WorkSentakuSyile = 15 Then
                        SeisinData(WWorkLine, 19) = 5

                    ElseIf WorkSentakuSyile = 0 Then
                        YukaData(WWorkLine, 19) = 5

                    ElseIf WorkSentakuSyile = 13 Then
                        Yuka2Data(WWorkLine, 19) = 5

                    End If
                End If
                GamenSaihyoji()
                SentakuZumiChk = True
                ' WorkLine is cleared so the next pick starts from no hit.
                WorkLine = 0
            End If
        End If
    End Sub
    Private Sub TansenSentakuKaijo()

        ' HojosenYuseiChk mode wins over the category, so only HojosenData flags are cleared then.
        ' Category 4 beams are cleared by HariSentakuKaijo instead.
        If HojosenYuseiChk Then
            For i = 0 To HojosenCount - 1
                HojosenData(i, 9) = 0
            Next
        ElseIf WorkSentakuSyile = 1 Then
            For i = 0 To Kabe1Count - 1
                Kabe1Data(i, 19) = 0
            Next i
        ElseIf WorkSentakuSyile = 9 Then
            For i = 0 To Kabe2Count - 1
                Kabe2Data(i, 19) = 0
            Next
        ElseIf WorkSentakuSyile = 14 Then
            For i = 0 To Kabe3Count - 1
                Kabe3Data(i, 19) = 0
            Next
        ElseIf WorkSentakuSyile = 15 Then
            For i = 0 To SeisinCount - 1
                SeisinData(i, 19) = 0
            Next
        ElseIf WorkSentakuSyile = 10 Then
            For i = 0 To SujikaiCount - 1
                SujikaiData(i, 19) = 0
            Next
        ElseIf WorkSentakuSyile = 0 Or WorkSentakuSyile = 13 Then
            YukaSentakuKaijo()
        End If
    End Sub
    Private Sub TenSentaku()

        ' Only category 3 with no columns returns early. In any other category the loop below
        ' simply finds nothing.
        If WorkSentakuSyile = 3 And HashiraCount = 0 Then
            Return
        End If
        TenSentakuKaijo()
        GamenSaihyoji()
        TanTen()
        ' A column matches only when its floor equals Kaisu and its coordinates equal WX and WY
        ' exactly. Only the first match is flagged before jumping out.
        For i = 0 To HashiraCount - 1
            If HashiraData(i, 0) = Kaisu And HashiraData(i, 1) = WX And HashiraData(i, 2) = WY Then
                HashiraData(i, 19) = 5
                If WorkStyle = 6 Then
                    WWorkLine = i
                    WWxx1 = HashiraData(i, 1)
                    WWyy1 = HashiraData(i, 2)
                End If
                GoTo 選択配列落

            End If
        Next

        ' Reached only when no column matched. It beeps and leaves the flags as cleared.
        Console.Beep()
        Return

選択配列落:
        SentakuZumiChk = True
        WorkLine = 0
        GamenSaihyoji()
    End Sub
    Private Sub TenSentakuKaijo()
        If WorkSentakuSyile = 3 Then
            For i = 0 To HashiraCount - 1
                HashiraData(i, 19) = 0
            Next
        End If

    End Sub
    Private Sub YukaSentakuKaijo()
        If WorkSentakuSyile = 0 Then
            For i = 0 To YukaCount - 1
                YukaData(i, 19) = 0
            Next
        ElseIf WorkSentakuSyile = 13 Then
            For i = 0 To Yuka2Count - 1
                Yuka2Data(i, 19) = 0
            Next
        End If

    End Sub
    ''' <summary>
    ''' Only the floor flags are cleared here. What gets picked is decided by 床エリア選択.
    ''' </summary>
    Private Sub YukaSentaku()

        YukaSentakuKaijo()
        GamenSaihyoji()
        床エリア選択()
    End Sub
    Private Sub HariSentaku()
        If OukaZaiCount = 0 Then
            Return
        End If
        HariSentakuKaijo()
        GamenSaihyoji()

        For i = 0 To OukaZaiCount - 1
            ' Coordinates are stored so that they need Val. Only beams on the current floor Kaisu
            ' are tested.
            If Val(OukaZaiData(i, 0)) = Kaisu Then
                ' The hit box is the rectangle between the endpoints (1,2) and (4,5), widened by
                ' 60 on every side, with the first endpoint taken as the low corner. For a beam
                ' from (1000,2000) to (3000,2000), the box spans x 940..3060 and y 1940..2060, so
                ' a click at (1500,2050) hits it.
                wxx1 = Val(OukaZaiData(i, 1)) - 60
                wyy1 = Val(OukaZaiData(i, 2)) - 60
                wxx2 = Val(OukaZaiData(i, 4)) + 60
                wyy2 = Val(OukaZaiData(i, 5)) + 60
                ' Strict comparisons mean a point exactly on the widened edge is not a hit.
                If wxx1 < WX And WX < wxx2 And wyy1 < WY And WY < wyy2 Then
                    OukaZaiData(i, 19) = 5
                    WWxx1 = OukaZaiData(i, 1)
                    WWyy1 = OukaZaiData(i, 2)
                    WWxx2 = OukaZaiData(i, 4)
                    WWyy2 = OukaZaiData(i, 5)
                    ' Unlike the line picker, WWorkLine and the endpoints are stored whatever
                    ' WorkStyle is, and WorkLine is not reset.
                    WWorkLine = i
                    GoTo 選択配列落

                End If
            End If
        Next

        Console.Beep()
        Return

選択配列落:
        SentakuZumiChk = True
        GamenSaihyoji()
    End Sub
    Private Sub HariSentakuKaijo()

        For i = 0 To OukaZaiCount - 1
            ' Only flags equal to 5 are reset. Any other value in column 19 is left as it is.
            If OukaZaiData(i, 19) = 5 Then
                OukaZaiData(i, 19) = 0
            End If
        Next

    End Sub
End Class
