Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads the parameter file chosen by ParmRead from KihonFolder into ListBox7, one line per
    ''' item, as Button1_Click does for parm.csv. パラメータ読込 then parses those lines. When the
    ''' file cannot be read, the user is told and ParaChk is set True.
    ''' </summary>
    Private Sub パラメータファイル読込()
        Dim buf As String
        Dim FD As String

        'ParmRead：3=407用 4=412用 5=413用 6=420用 7=435用 8=514用　その他はparm.csv
        If ParmRead = 3 Then
            FD = "\parm407.csv"
        ElseIf ParmRead = 4 Then
            FD = "\parm412.csv"
        ElseIf ParmRead = 5 Then
            FD = "\parm413.csv"
        ElseIf ParmRead = 6 Then
            FD = "\parm420.csv"
        ElseIf ParmRead = 7 Then
            FD = "\parm435.csv"
        ElseIf ParmRead = 8 Then
            FD = "\parm514.csv"
        Else
            FD = "\parm.csv"
        End If

        On Error GoTo Label_Err

        '初期化
        buf = ""
        ListBox7.Items.Clear()
        fileNO = FreeFile()
        'ファイルオープン
        FileOpen(fileNO, KihonFolder & FD, OpenMode.Input)
        Do Until EOF(fileNO)
            buf = LineInput(fileNO)
            ListBox7.Items.Add(buf)
        Loop
        FileClose(fileNO)
        Exit Sub

' A missing or unreadable file ends here. パラメータ読込 closes the form when ParaChk is True.
Label_Err:
        FileClose(fileNO)
        MessageBox.Show("パラメータファイル「" & Mid(FD, 2) & "」が読み込めません。" & vbCr & vbCr & _
                        "フォルダ：" & KihonFolder, _
                        "注意", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        ParaChk = True
    End Sub

End Class
