Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    '壁Check・耐震Check データ読込

    ''' <summary>
    ''' 壁Check (.kkbn, .kkb). The file is read into the import model by CheckData_read.
    ''' </summary>
    Private Sub Kabedata_read()
        Call CheckData_read()
    End Sub

    ''' <summary>
    ''' 壁Check for the collapse analysis (.kkbw). Nothing tells it from .kkbn, so it is read the same way.
    ''' </summary>
    Private Sub 壁倒壊解析_read()
        Call Kabedata_read()
    End Sub

    ''' <summary>
    ''' 耐震Check (.ta5n, .ta3). The file is read into the import model by CheckData_read.
    ''' </summary>
    Private Sub Taishindata_read()
        Call CheckData_read()
    End Sub

    ''' <summary>
    ''' 耐震Check for the collapse analysis (.ta5w, .ta3w). Nothing tells it from .ta5n, so it is read the
    ''' same way.
    ''' </summary>
    Private Sub 耐震倒壊解析_read()
        Call Taishindata_read()
    End Sub

    ''' <summary>
    ''' Reads a 壁Check / 耐震Check file in the layout that README describes, the real files' layout not
    ''' being known (FileGet in Binary mode):
    ''' an Object array of 101 slots holding the overview at the .tkcn slot numbers (20 建物名称, 21 所在地,
    ''' 30 YaneSyurui, 31 Kaidate, 32 柱間寸法, 40 to 42 階高), then LineCount (Integer), then CadData
    ''' whole. Rows 1 to LineCount: column 0 the kind (4 wall, 74 hanging wall, 75 waist wall, 6 column),
    ''' columns 1 to 4 the ends X1, Y1, X2, Y2 (a column uses 1 and 2), column 8 the storey, column 10 the
    ''' wall code of KabeTuyosaSantei. The rows are tidied, then become Kabe1Data walls and HashiraData
    ''' columns with the 部材初期値 attributes; the other rows stay in CadData for the floor checks.
    ''' Any error, a file of another layout included, ends in Label_Err2 as in data_read.
    ''' </summary>
    Private Sub CheckData_read()

        Dim buffer1(100) As Object
        Dim Takasa(3) As Double
        Dim i, k As Integer
        Dim sFile As String

        On Error GoTo Label_Err2

        Cursor.Current = Cursors.WaitCursor
        ' The same source as data_read: 110 the dropped file, 111 the history entry, else the dialog.
        If FileChk = 110 Then
            sFile = ListBox1.Items.Item(0).ToString()
        ElseIf FileChk = 111 Then
            sFile = RirekiName
        Else
            sFile = OpenFileDialog1.FileName
        End If

        Panel進捗.Visible = True
        Label進捗.Text = "ＤＡＴＡ読込中"
        Application.DoEvents()
        Panel設計概要.Visible = False

        fileNO = FreeFile()
        FileOpen(fileNO, sFile, OpenMode.Binary, OpenAccess.Read)
        FileGet(fileNO, buffer1)
        FileGet(fileNO, LineCount)
        FileGet(fileNO, CadData)
        FileClose(fileNO)

        Text建物名称.Text = buffer1(20)
        Text所在地.Text = buffer1(21)
        YaneSyurui = buffer1(30)
        Kaidate = buffer1(31)
        If YaneSyurui = 0 Then
            Radio軽い建物.Checked = True
        ElseIf YaneSyurui = 1 Then
            Radio重い建物.Checked = True
        ElseIf YaneSyurui = 2 Then
            Radio非常に重い建物.Checked = True
        End If
        If Kaidate = 0 Then
            Radio平家建.Checked = True
        ElseIf Kaidate = 1 Then
            Radio２階建.Checked = True
        ElseIf Kaidate = 2 Then
            Radio３階建.Checked = True
        End If
        Text柱間寸法.Text = buffer1(32)
        GRID = Val(buffer1(32)) / 2
        Text１階高.Text = buffer1(40)
        Text２階高.Text = buffer1(41)
        Text３階高.Text = buffer1(42)

        '取込データの整理（向き、重複する壁・垂れ壁・柱）
        KabeSeiri1()
        KabeSeiri2()
        TareKabeSeiri2()
        HasiraSeiri2()

        ' Storey k spans Takasa(k - 1) to Takasa(k), as Button階高一括変更 sets it. A storey outside 1 to
        ' 3 falls outside Takasa and ends in Label_Err2.
        Takasa(1) = Val(Text１階高.Text)
        Takasa(2) = Takasa(1) + Val(Text２階高.Text)
        Takasa(3) = Takasa(2) + Val(Text３階高.Text)

        ' Rows blanked by the tidying have kind 0 and are passed over. The attributes come from the
        ' 部材初期値 boxes as Button初期値一括変更 assigns them.
        For i = 1 To LineCount
            k = CadData(i, 8)
            If CadData(i, 0) = 4 Or CadData(i, 0) = 74 Or CadData(i, 0) = 75 Then
                Kabe1Data(Kabe1Count, 0) = k
                Kabe1Data(Kabe1Count, 1) = CadData(i, 1)
                Kabe1Data(Kabe1Count, 2) = CadData(i, 2)
                Kabe1Data(Kabe1Count, 3) = Takasa(k - 1)
                Kabe1Data(Kabe1Count, 4) = CadData(i, 3)
                Kabe1Data(Kabe1Count, 5) = CadData(i, 4)
                Kabe1Data(Kabe1Count, 6) = Takasa(k)
                If CadData(i, 0) = 4 Then
                    ' A wall code with a multiplier is a bearing wall (kind 0), one without a
                    ' quasi-wall (kind 1).
                    KabeKyodo1 = CadData(i, 10)
                    KabeTuyosaSantei()
                    If Val(KabeKyodo2) > 0 Then
                        Kabe1Data(Kabe1Count, 14) = 0
                        Kabe1Data(Kabe1Count, 7) = Combo壁パラＩＤ.Text
                    Else
                        Kabe1Data(Kabe1Count, 14) = 1
                        Kabe1Data(Kabe1Count, 7) = Combo準壁パラＩＤ.Text
                    End If
                Else
                    ' A hanging wall alone is the sweep-out opening (kind 2); with a waist wall it is
                    ' the large window (kind 3).
                    If CadData(i, 0) = 74 Then
                        Kabe1Data(Kabe1Count, 14) = 2
                        Kabe1Data(Kabe1Count, 8) = Val(Text掃出窓下.Text)
                        Kabe1Data(Kabe1Count, 9) = Val(Text掃出建具.Text)
                    Else
                        Kabe1Data(Kabe1Count, 14) = 3
                        Kabe1Data(Kabe1Count, 8) = Val(Text窓大窓下.Text)
                        Kabe1Data(Kabe1Count, 9) = Val(Text窓大建具.Text)
                    End If
                    Kabe1Data(Kabe1Count, 7) = Combo有開口壁パラＩＤ.Text
                    作図寸法分割(Combo窓上下端材寸法.Text, Kabe1Data(Kabe1Count, 10), Kabe1Data(Kabe1Count, 11))
                    Kabe1Data(Kabe1Count, 12) = Combo窓上下端材パラＩＤ.Text
                    Kabe1Data(Kabe1Count, 13) = Combo窓上下端材両端接合パラＩＤ.Text
                End If
                Kabe1Count = Kabe1Count + 1
            ElseIf CadData(i, 0) = 6 Then
                HashiraData(HashiraCount, 0) = k
                HashiraData(HashiraCount, 1) = CadData(i, 1)
                HashiraData(HashiraCount, 2) = CadData(i, 2)
                HashiraData(HashiraCount, 3) = Takasa(k - 1)
                HashiraData(HashiraCount, 4) = CadData(i, 1)
                HashiraData(HashiraCount, 5) = CadData(i, 2)
                HashiraData(HashiraCount, 6) = Takasa(k)
                HashiraData(HashiraCount, 9) = Microsoft.VisualBasic.Left(Combo柱部材寸法.Text, InStr(Combo柱部材寸法.Text, "*") - 1)
                HashiraData(HashiraCount, 10) = Microsoft.VisualBasic.Mid(Combo柱部材寸法.Text, InStr(Combo柱部材寸法.Text, "*") + 1)
                HashiraData(HashiraCount, 11) = Combo柱パラＩＤ.Text
                HashiraData(HashiraCount, 12) = Combo柱両端接合パラＩＤ.Text
                HashiraData(HashiraCount, 13) = Combo柱両端接合パラＩＤ.Text
                HashiraCount = HashiraCount + 1
            End If
        Next

        TabControl1.Visible = True
        詳細建物重量デフォルト読込ToolStripMenuItem.Enabled = True
        TabControl1.SelectedTab = TabControl1.TabPages(0)

        ToolStrip概要.Checked = True
        ToolStrip概要.Image = My.Resources.Settei2
        ToolStrip１階.Image = My.Resources.K1f1
        ToolStrip２階.Image = My.Resources.K2f1
        ToolStrip３階.Image = My.Resources.K3f1
        ToolStripＲ階.Image = My.Resources.KRf1
        ToolStrip１階.Enabled = True
        ToolStripＲ階.Enabled = True
        Select Case Kaidate
            Case 0
                ToolStrip２階.Enabled = False
                ToolStrip３階.Enabled = False
            Case 1
                ToolStrip２階.Enabled = True
                ToolStrip３階.Enabled = False
            Case 2
                ToolStrip２階.Enabled = True
                ToolStrip３階.Enabled = True
        End Select
        HozonCHK = False

        Cursor.Current = Cursors.Default
        Panel進捗.Visible = False
        Panel設計概要.Visible = True
        Exit Sub

Label_Err2:
        FileClose(fileNO)
        Cursor.Current = Cursors.Default
        If SaisyoYomiChk = False Then
            MessageBox.Show("読込ファイルの形式が違います。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
        Panel進捗.Visible = False
        FileNew()

    End Sub
End Class
