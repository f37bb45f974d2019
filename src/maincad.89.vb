' Copies the whole CadData value to and from a binary file in TempPath, with KidoPCdaiTotalNo
' choosing which of ten files, TcCadDataUndo1.DAT through TcCadDataUndo10.DAT, is used. Saving
' deletes any existing file of that number and writes CadData with one FilePut. Loading reads it
' back into the same field with one FileGet, so a load returns what the latest save with the same
' number wrote. Both methods keep the open file number in the shared fileNO field. For a
' KidoPCdaiTotalNo outside 1 to 10, neither method touches any file or CadData.
Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    '------------------------------------------------------------------------------------------------
    Private Sub TempCad読込()
        ' Any failure in the read jumps to ErrorHandler instead of reaching the caller.
        On Error GoTo ErrorHandler
        ' The branches differ only in the digit of the file name; for example, a value of 3 reads
        ' TcCadDataUndo3.DAT. Values outside 1 to 10 match no branch, so CadData keeps its current
        ' contents.
        If KidoPCdaiTotalNo = 1 Then
            ' Dir returns an empty string when the file is absent, so a missing snapshot is
            ' skipped silently and CadData is left as it was rather than reset.
            If Dir(TempPath & "TcCadDataUndo1.DAT") <> "" Then
                ' FreeFile picks an unused file number, and it is kept in the shared fileNO so the
                ' error handler can close the same file.
                fileNO = FreeFile()
                FileOpen(fileNO, TempPath & "TcCadDataUndo1.DAT", OpenMode.Binary, OpenAccess.Read)
                ' FileGet fills CadData from the start of the file using the layout of CadData's
                ' own type. That layout must match what FilePut wrote in TempCad保存 for the read to
                ' give back the saved value.
                FileGet(fileNO, CadData)
                FileClose(fileNO)
            End If
        ElseIf KidoPCdaiTotalNo = 2 Then
            If Dir(TempPath & "TcCadDataUndo2.DAT") <> "" Then
                fileNO = FreeFile()
                FileOpen(fileNO, TempPath & "TcCadDataUndo2.DAT", OpenMode.Binary, OpenAccess.Read)
                FileGet(fileNO, CadData)
                FileClose(fileNO)
            End If
        ElseIf KidoPCdaiTotalNo = 3 Then
            If Dir(TempPath & "TcCadDataUndo3.DAT") <> "" Then
                fileNO = FreeFile()
                FileOpen(fileNO, TempPath & "TcCadDataUndo3.DAT", OpenMode.Binary, OpenAccess.Read)
                FileGet(fileNO, CadData)
                FileClose(fileNO)
            End If
        ElseIf KidoPCdaiTotalNo = 4 Then
            If Dir(TempPath & "TcCadDataUndo4.DAT") <> "" Then
                fileNO = FreeFile()
                FileOpen(fileNO, TempPath & "TcCadDataUndo4.DAT", OpenMode.Binary, OpenAccess.Read)
                FileGet(fileNO, CadData)
                FileClose(fileNO)
            End If
        ElseIf KidoPCdaiTotalNo = 5 Then
            If Dir(TempPath & "TcCadDataUndo5.DAT") <> "" Then
                fileNO = FreeFile()
                FileOpen(fileNO, TempPath & "TcCadDataUndo5.DAT", OpenMode.Binary, OpenAccess.Read)
                FileGet(fileNO, CadData)
                FileClose(fileNO)
            End If
        ElseIf KidoPCdaiTotalNo = 6 Then
            If Dir(TempPath & "TcCadDataUndo6.DAT") <> "" Then
                fileNO = FreeFile()
                FileOpen(fileNO, TempPath & "TcCadDataUndo6.DAT", OpenMode.Binary, OpenAccess.Read)
                FileGet(fileNO, CadData)
                FileClose(fileNO)
            End If
        ElseIf KidoPCdaiTotalNo = 7 Then
            If Dir(TempPath & "TcCadDataUndo7.DAT") <> "" Then
                fileNO = FreeFile()
                FileOpen(fileNO, TempPath & "TcCadDataUndo7.DAT", OpenMode.Binary, OpenAccess.Read)
                FileGet(fileNO, CadData)
                FileClose(fileNO)
            End If
        ElseIf KidoPCdaiTotalNo = 8 Then
            If Dir(TempPath & "TcCadDataUndo8.DAT") <> "" Then
                fileNO = FreeFile()
                FileOpen(fileNO, TempPath & "TcCadDataUndo8.DAT", OpenMode.Binary, OpenAccess.Read)
                FileGet(fileNO, CadData)
                FileClose(fileNO)
            End If
        ElseIf KidoPCdaiTotalNo = 9 Then
            If Dir(TempPath & "TcCadDataUndo9.DAT") <> "" Then
                fileNO = FreeFile()
                FileOpen(fileNO, TempPath & "TcCadDataUndo9.DAT", OpenMode.Binary, OpenAccess.Read)
                FileGet(fileNO, CadData)
                FileClose(fileNO)
            End If
        ElseIf KidoPCdaiTotalNo = 10 Then
            If Dir(TempPath & "TcCadDataUndo10.DAT") <> "" Then
                fileNO = FreeFile()
                FileOpen(fileNO, TempPath & "TcCadDataUndo10.DAT", OpenMode.Binary, OpenAccess.Read)
                FileGet(fileNO, CadData)
                FileClose(fileNO)
            End If
        End If
        ' Exit Sub keeps the normal path from falling into the handler below.
        Exit Sub
ErrorHandler:
        ' Closing by fileNO releases the file if the error came while it was open.
        FileClose(fileNO)
        ' A failed read closes this form rather than raising, so the caller sees the method return
        ' normally.
        Me.Close()
    End Sub
    '--------------------------------------------------------------------------
    Private Sub TempCad保存()
        Try
        ' This is the same ten-way choice as TempCad読込, so each number writes the file that the
        ' matching read opens. Any other value writes nothing.
        If KidoPCdaiTotalNo = 1 Then
            ' The old file is removed before writing because opening in Binary mode does not
            ' truncate an existing file. Without the delete, a shorter CadData written over a
            ' longer one would leave old trailing bytes after the new data.
            If (Dir(TempPath & "TcCadDataUndo1.DAT")) <> "" Then
                System.IO.File.Delete(TempPath & "TcCadDataUndo1.DAT")
            End If
            ' A failed delete, open or write closes the file number and raises to the caller.
            ' A failure after the delete leaves this copy with no snapshot file.
            fileNO = FreeFile()
            ' Write access creates the file when it is missing, so after the delete this open
            ' starts from an empty file.
            FileOpen(fileNO, TempPath & "TcCadDataUndo1.DAT", OpenMode.Binary, OpenAccess.Write)
            ' FilePut writes CadData from the start of the file as one record, in the same layout
            ' that FileGet reads back.
            FilePut(fileNO, CadData)
            ' FileClose flushes the data and frees the number, so a later FreeFile in either
            ' method can hand it out again.
            FileClose(fileNO)
        ElseIf KidoPCdaiTotalNo = 2 Then
            If (Dir(TempPath & "TcCadDataUndo2.DAT")) <> "" Then
                System.IO.File.Delete(TempPath & "TcCadDataUndo2.DAT")
            End If
            fileNO = FreeFile()
            FileOpen(fileNO, TempPath & "TcCadDataUndo2.DAT", OpenMode.Binary, OpenAccess.Write)
            FilePut(fileNO, CadData)
            FileClose(fileNO)
        ElseIf KidoPCdaiTotalNo = 3 Then
            If (Dir(TempPath & "TcCadDataUndo3.DAT")) <> "" Then
                System.IO.File.Delete(TempPath & "TcCadDataUndo3.DAT")
            End If
            fileNO = FreeFile()
            FileOpen(fileNO, TempPath & "TcCadDataUndo3.DAT", OpenMode.Binary, OpenAccess.Write)
            FilePut(fileNO, CadData)
            FileClose(fileNO)
        ElseIf KidoPCdaiTotalNo = 4 Then
            If (Dir(TempPath & "TcCadDataUndo4.DAT")) <> "" Then
                System.IO.File.Delete(TempPath & "TcCadDataUndo4.DAT")
            End If
            fileNO = FreeFile()
            FileOpen(fileNO, TempPath & "TcCadDataUndo4.DAT", OpenMode.Binary, OpenAccess.Write)
            FilePut(fileNO, CadData)
            FileClose(fileNO)
        ElseIf KidoPCdaiTotalNo = 5 Then
            If (Dir(TempPath & "TcCadDataUndo5.DAT")) <> "" Then
                System.IO.File.Delete(TempPath & "TcCadDataUndo5.DAT")
            End If
            fileNO = FreeFile()
            FileOpen(fileNO, TempPath & "TcCadDataUndo5.DAT", OpenMode.Binary, OpenAccess.Write)
            FilePut(fileNO, CadData)
            FileClose(fileNO)
        ElseIf KidoPCdaiTotalNo = 6 Then
            If (Dir(TempPath & "TcCadDataUndo6.DAT")) <> "" Then
                System.IO.File.Delete(TempPath & "TcCadDataUndo6.DAT")
            End If
            fileNO = FreeFile()
            FileOpen(fileNO, TempPath & "TcCadDataUndo6.DAT", OpenMode.Binary, OpenAccess.Write)
            FilePut(fileNO, CadData)
            FileClose(fileNO)
        ElseIf KidoPCdaiTotalNo = 7 Then
            If (Dir(TempPath & "TcCadDataUndo7.DAT")) <> "" Then
                System.IO.File.Delete(TempPath & "TcCadDataUndo7.DAT")
            End If
            fileNO = FreeFile()
            FileOpen(fileNO, TempPath & "TcCadDataUndo7.DAT", OpenMode.Binary, OpenAccess.Write)
            FilePut(fileNO, CadData)
            FileClose(fileNO)
        ElseIf KidoPCdaiTotalNo = 8 Then
            If (Dir(TempPath & "TcCadDataUndo8.DAT")) <> "" Then
                System.IO.File.Delete(TempPath & "TcCadDataUndo8.DAT")
            End If
            fileNO = FreeFile()
            FileOpen(fileNO, TempPath & "TcCadDataUndo8.DAT", OpenMode.Binary, OpenAccess.Write)
            FilePut(fileNO, CadData)
            FileClose(fileNO)
        ElseIf KidoPCdaiTotalNo = 9 Then
            If (Dir(TempPath & "TcCadDataUndo9.DAT")) <> "" Then
                System.IO.File.Delete(TempPath & "TcCadDataUndo9.DAT")
            End If
            fileNO = FreeFile()
            FileOpen(fileNO, TempPath & "TcCadDataUndo9.DAT", OpenMode.Binary, OpenAccess.Write)
            FilePut(fileNO, CadData)
            FileClose(fileNO)
        ElseIf KidoPCdaiTotalNo = 10 Then
            If (Dir(TempPath & "TcCadDataUndo10.DAT")) <> "" Then
                System.IO.File.Delete(TempPath & "TcCadDataUndo10.DAT")
            End If
            fileNO = FreeFile()
            FileOpen(fileNO, TempPath & "TcCadDataUndo10.DAT", OpenMode.Binary, OpenAccess.Write)
            FilePut(fileNO, CadData)
            FileClose(fileNO)
        End If
        Catch
            FileClose(fileNO)
            Throw
        End Try
    End Sub
    '------------------------------------------------------------------------------------------------
End Class
