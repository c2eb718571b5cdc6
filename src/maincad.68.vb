Partial Public Class maincad
    Inherits Form

    ''' <summary>
    ''' Loads CadData from this workstation's undo file. If the file does not exist, CadData is left
    ''' unchanged. If KidoPCdaiTotalNo is outside 1 to 10, nothing is read.
    ''' </summary>
    Private Sub TempCad読込()
        ' The chain picks one file per value of KidoPCdaiTotalNo, and the branches differ only in
        ' the number in the file name. For example, a value of 3 reads TempPath +
        ' "KTconWUndo3.DAT". TempPath is joined to the name with no separator added, so it must
        ' already end with one.
        If KidoPCdaiTotalNo = 1 Then
            ' Dir$ returns an empty string when no file matches, so a missing undo file is skipped
            ' instead of raising an error on open.
            If Dir$(TempPath + "KTconWUndo1.DAT") <> "" Then
                ' A new file number is taken on every call, so no number stays reserved between
                ' loads.
                fileNO = FreeFile()
                ' Opening with read access only leaves the file's bytes untouched. FileGet then
                ' starts at the first byte, which is where FilePut began writing.
                FileOpen(fileNO, TempPath + "KTconWUndo1.DAT", OpenMode.Binary, OpenAccess.Read)
                ' FileGet reads back the binary layout written by FilePut in TempCad保存, so CadData
                ' must have the same type and shape on both sides.
                FileGet(fileNO, CadData)
                ' The file is closed before the method returns, so a later TempCad保存 can delete
                ' and recreate the same file.
                FileClose(fileNO)
            End If
        ElseIf KidoPCdaiTotalNo = 2 Then
            ' This branch and the ones below follow the same four steps as the first branch: check
            ' the file exists, take a file number, read CadData, then close.
            If Dir$(TempPath + "KTconWUndo2.DAT") <> "" Then
                fileNO = FreeFile()
                FileOpen(fileNO, TempPath + "KTconWUndo2.DAT", OpenMode.Binary, OpenAccess.Read)
                FileGet(fileNO, CadData)
                FileClose(fileNO)
            End If
        ElseIf KidoPCdaiTotalNo = 3 Then
            ' Only this branch's file is read. Undo files kept under other numbers are left alone.
            If Dir$(TempPath + "KTconWUndo3.DAT") <> "" Then
                fileNO = FreeFile()
                FileOpen(fileNO, TempPath + "KTconWUndo3.DAT", OpenMode.Binary, OpenAccess.Read)
                FileGet(fileNO, CadData)
                FileClose(fileNO)
            End If
        ElseIf KidoPCdaiTotalNo = 4 Then
            If Dir$(TempPath + "KTconWUndo4.DAT") <> "" Then
                fileNO = FreeFile()
                FileOpen(fileNO, TempPath + "KTconWUndo4.DAT", OpenMode.Binary, OpenAccess.Read)
                FileGet(fileNO, CadData)
                FileClose(fileNO)
            End If
        ElseIf KidoPCdaiTotalNo = 5 Then
            If Dir$(TempPath + "KTconWUndo5.DAT") <> "" Then
                fileNO = FreeFile()
                FileOpen(fileNO, TempPath + "KTconWUndo5.DAT", OpenMode.Binary, OpenAccess.Read)
                FileGet(fileNO, CadData)
                FileClose(fileNO)
            End If
        ElseIf KidoPCdaiTotalNo = 6 Then
            If Dir$(TempPath + "KTconWUndo6.DAT") <> "" Then
                fileNO = FreeFile()
                FileOpen(fileNO, TempPath + "KTconWUndo6.DAT", OpenMode.Binary, OpenAccess.Read)
                FileGet(fileNO, CadData)
                FileClose(fileNO)
            End If
        ElseIf KidoPCdaiTotalNo = 7 Then
            ' Value 7 maps to "KTconWUndo7.DAT". The number is written into the literal here
            ' rather than built from KidoPCdaiTotalNo.
            If Dir$(TempPath + "KTconWUndo7.DAT") <> "" Then
                fileNO = FreeFile()
                FileOpen(fileNO, TempPath + "KTconWUndo7.DAT", OpenMode.Binary, OpenAccess.Read)
                FileGet(fileNO, CadData)
                FileClose(fileNO)
            End If
        ElseIf KidoPCdaiTotalNo = 8 Then
            If Dir$(TempPath + "KTconWUndo8.DAT") <> "" Then
                fileNO = FreeFile()
                FileOpen(fileNO, TempPath + "KTconWUndo8.DAT", OpenMode.Binary, OpenAccess.Read)
                FileGet(fileNO, CadData)
                FileClose(fileNO)
            End If
        ElseIf KidoPCdaiTotalNo = 9 Then
            If Dir$(TempPath + "KTconWUndo9.DAT") <> "" Then
                fileNO = FreeFile()
                FileOpen(fileNO, TempPath + "KTconWUndo9.DAT", OpenMode.Binary, OpenAccess.Read)
                FileGet(fileNO, CadData)
                FileClose(fileNO)
            End If
        ElseIf KidoPCdaiTotalNo = 10 Then
            ' Ten is the highest value handled. Values such as 0 or 11 match no branch.
            If Dir$(TempPath + "KTconWUndo10.DAT") <> "" Then
                fileNO = FreeFile()
                FileOpen(fileNO, TempPath + "KTconWUndo10.DAT", OpenMode.Binary, OpenAccess.Read)
                FileGet(fileNO, CadData)
                FileClose(fileNO)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Writes CadData to this workstation's undo file, replacing any earlier copy. If
    ''' KidoPCdaiTotalNo is outside 1 to 10, nothing is written.
    ''' </summary>
    Private Sub TempCad保存()

        ' Each value from 1 to 10 maps to the same file name that TempCad読込 uses for it. A save
        ' followed by a load with an unchanged KidoPCdaiTotalNo therefore reads back what was
        ' written, and saves under different numbers never touch each other's file.
        If KidoPCdaiTotalNo = 1 Then
            ' Delete first because Binary mode does not truncate: writing a shorter CadData over
            ' an old, longer file would leave the old trailing bytes behind.
            If Dir$(TempPath + "KTconWUndo1.DAT") <> "" Then
                ' Once the old file is removed, the FileOpen below starts from an empty file. Its
                ' final length then equals exactly what FilePut writes.
                IO.File.Delete(TempPath + "KTconWUndo1.DAT")
            End If
            ' FreeFile gives the next unused file number. It is kept in the shared field fileNO
            ' until FileClose releases it.
            fileNO = FreeFile()
            ' The file was deleted just above, so opening it for writing creates it new. Writing
            ' begins at the first byte, matching where FileGet starts reading.
            FileOpen(fileNO, TempPath + "KTconWUndo1.DAT", OpenMode.Binary, OpenAccess.Write)
            ' The file size and layout follow CadData's current contents.
            FilePut(fileNO, CadData)
            ' Closing releases fileNO and finishes the write, so a later TempCad読込 that opens this
            ' file sees the complete CadData.
            FileClose(fileNO)
        ElseIf KidoPCdaiTotalNo = 2 Then
            ' The second number keeps its own file. The steps are identical to the first branch:
            ' delete, take a number, write, close.
            If Dir$(TempPath + "KTconWUndo2.DAT") <> "" Then
                IO.File.Delete(TempPath + "KTconWUndo2.DAT")
            End If
            fileNO = FreeFile()
            FileOpen(fileNO, TempPath + "KTconWUndo2.DAT", OpenMode.Binary, OpenAccess.Write)
            FilePut(fileNO, CadData)
            FileClose(fileNO)
        ElseIf KidoPCdaiTotalNo = 3 Then
            If Dir$(TempPath + "KTconWUndo3.DAT") <> "" Then
                IO.File.Delete(TempPath + "KTconWUndo3.DAT")
            End If
            fileNO = FreeFile()
            FileOpen(fileNO, TempPath + "KTconWUndo3.DAT", OpenMode.Binary, OpenAccess.Write)
            FilePut(fileNO, CadData)
            FileClose(fileNO)
        ElseIf KidoPCdaiTotalNo = 4 Then
            If Dir$(TempPath + "KTconWUndo4.DAT") <> "" Then
                IO.File.Delete(TempPath + "KTconWUndo4.DAT")
            End If
            fileNO = FreeFile()
            FileOpen(fileNO, TempPath + "KTconWUndo4.DAT", OpenMode.Binary, OpenAccess.Write)
            FilePut(fileNO, CadData)
            FileClose(fileNO)
        ElseIf KidoPCdaiTotalNo = 5 Then
            If Dir$(TempPath + "KTconWUndo5.DAT") <> "" Then
                IO.File.Delete(TempPath + "KTconWUndo5.DAT")
            End If
            ' A fresh number is taken again here, because the earlier branches' numbers were each
            ' released by their FileClose.
            fileNO = FreeFile()
            FileOpen(fileNO, TempPath + "KTconWUndo5.DAT", OpenMode.Binary, OpenAccess.Write)
            FilePut(fileNO, CadData)
            FileClose(fileNO)
        ElseIf KidoPCdaiTotalNo = 6 Then
            If Dir$(TempPath + "KTconWUndo6.DAT") <> "" Then
                IO.File.Delete(TempPath + "KTconWUndo6.DAT")
            End If
            fileNO = FreeFile()
            FileOpen(fileNO, TempPath + "KTconWUndo6.DAT", OpenMode.Binary, OpenAccess.Write)
            FilePut(fileNO, CadData)
            FileClose(fileNO)
        ElseIf KidoPCdaiTotalNo = 7 Then
            If Dir$(TempPath + "KTconWUndo7.DAT") <> "" Then
                IO.File.Delete(TempPath + "KTconWUndo7.DAT")
            End If
            fileNO = FreeFile()
            FileOpen(fileNO, TempPath + "KTconWUndo7.DAT", OpenMode.Binary, OpenAccess.Write)
            FilePut(fileNO, CadData)
            FileClose(fileNO)
        ElseIf KidoPCdaiTotalNo = 8 Then
            If Dir$(TempPath + "KTconWUndo8.DAT") <> "" Then
                IO.File.Delete(TempPath + "KTconWUndo8.DAT")
            End If
            fileNO = FreeFile()
            ' Value 8 writes "KTconWUndo8.DAT", the same file the eighth branch of TempCad読込
            ' reads.
            FileOpen(fileNO, TempPath + "KTconWUndo8.DAT", OpenMode.Binary, OpenAccess.Write)
            FilePut(fileNO, CadData)
            FileClose(fileNO)
        ElseIf KidoPCdaiTotalNo = 9 Then
            If Dir$(TempPath + "KTconWUndo9.DAT") <> "" Then
                IO.File.Delete(TempPath + "KTconWUndo9.DAT")
            End If
            fileNO = FreeFile()
            FileOpen(fileNO, TempPath + "KTconWUndo9.DAT", OpenMode.Binary, OpenAccess.Write)
            FilePut(fileNO, CadData)
            FileClose(fileNO)
        ElseIf KidoPCdaiTotalNo = 10 Then
            ' Ten is the last value handled. For any other number none of the delete, open or
            ' write steps run, and no file under TempPath changes.
            If Dir$(TempPath + "KTconWUndo10.DAT") <> "" Then
                IO.File.Delete(TempPath + "KTconWUndo10.DAT")
            End If
            fileNO = FreeFile()
            FileOpen(fileNO, TempPath + "KTconWUndo10.DAT", OpenMode.Binary, OpenAccess.Write)
            FilePut(fileNO, CadData)
            FileClose(fileNO)
        End If
    End Sub

    ''' <summary>
    ''' The body is empty, so a call returns at once without reading any file or changing CadData,
    ''' fileNO or any other field.
    ''' </summary>
    Private Sub 壁仕様読込()

    End Sub
End Class
