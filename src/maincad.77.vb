' Writes the drawing held in CadData to a DXF text file in two passes over records 1 to LineCount.
' The first pass finds the bounding box of the type 2 and 5 records whose column 8 equals MMKai.
' The second pass emits LINE and CIRCLE entities for each record type, with every coordinate
' shifted by the box origin stored in DxfWidthX(0) and DxfWidthY(0). The helper routines called
' during the second pass take no arguments: this method sets form fields such as WorkDataX,
' WorkDataY and KabeNumber before each call, and reads JuhukuHasiraCHKDXF's answer back from
' WorkDataJuhukuCHK. When the user's Templates folder exists and FozonHenkoChk is False, the file
' is first written there and then copied to the path chosen in SaveFileDialog1.
Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Precondition: SaveFileDialog1.FileName must already hold the full target path with at least
    ''' one "\" in it. CadData rows 1 to LineCount must be filled, with column 0 as the type code,
    ''' columns 1 to 4 as X1, Y1, X2, Y2 and column 8 compared against MMKai.
    ''' </summary>
    Private Sub SaveFileDXF()
        Dim sFileName_dxf As String
        Dim fDir As String
        Dim fFUL As String
        ' Declared as Object so it can take the dialog path and be cut down by Mid. After the
        ' folder-splitting loop it holds only the last path segment, which is normally the file
        ' name.
        Dim sFul As Object

        Dim lineK As Integer
        Dim tenK As Integer
        Dim taikameK As Integer
        ' Component differences between a record's two endpoints. They are reused by the
        ' diagonal-wall branches and the type 201 branch, so their values from one record must not
        ' be relied on by the next.
        Dim diffX As Object
        Dim diffY As Object
        ' Unit direction vector, used only by the type 201 branch when column 12 is neither 1 nor
        ' 2.
        Dim dirX As Object
        Dim dirY As Object

        ' Ratio of half of DxfHasiraHaba to the segment length. Multiplying the endpoint
        ' differences by it gives an offset of exactly DxfHasiraHaba/2 perpendicular to the
        ' segment.
        Dim KankakuDXF As Object

        ''//-------------------------------------------------------------------------
        ''//        線　分
        ''//-------------------------------------------------------------------------
        sFileName_dxf = ""
        fDir = ""
        fFUL = ""

        ' With no records there is nothing to export: no file is created or deleted, and the
        ' cursor is never changed.
        If LineCount = 0 Then
            Exit Sub
        End If

        ' The wait cursor stays until the last line of the method.
        Cursor.Current = Cursors.WaitCursor

        ' Clears the 2001 by 30 WorkData table before any record is processed, so state left by an
        ' earlier export cannot leak into this one.
        For lineK = 0 To 2000
            For tenK = 0 To 29
                WorkData(lineK, tenK) = 0
            Next
        Next
        ' Assigning Nothing resets WorkDataCount to the default value of its type.
        WorkDataCount = Nothing

        ''// 出力開始
        taikameK = 0
        ' First pass, bounding box only. It uses the same filter as the LINE branch below (type 2
        ' or 5 with column 8 equal to MMKai). Walls, columns and circles do not widen the box.
        For lineK = 1 To LineCount
            If CadData(lineK, 8) = MMKai And (CadData(lineK, 0) = 2 Or CadData(lineK, 0) = 5) Then
                ' taikameK stays 0 until the first matching record, which seeds both ranges. If no
                ' record matches, DxfWidthX and DxfWidthY keep whatever values they held before
                ' this call.
                If taikameK = 0 Then
                    ''//-------------------------------------------------
                    If CadData(lineK, 1) <= CadData(lineK, 3) Then
                        DxfWidthX(0) = CadData(lineK, 1)
                        DxfWidthX(1) = CadData(lineK, 3)
                    Else
                        DxfWidthX(0) = CadData(lineK, 3)
                        DxfWidthX(1) = CadData(lineK, 1)
                    End If

                    If CadData(lineK, 2) <= CadData(lineK, 4) Then
                        DxfWidthY(0) = CadData(lineK, 2)
                        DxfWidthY(1) = CadData(lineK, 4)
                    Else
                        DxfWidthY(0) = CadData(lineK, 4)
                        DxfWidthY(1) = CadData(lineK, 2)
                    End If
                    ''//-------------------------------------------------
                    taikameK = 1
                Else
                    ''//-------------------------------------------------
                    If CadData(lineK, 1) <= CadData(lineK, 3) Then
                        ' Later records only widen the range: the smaller of the two X values is
                        ' compared against the minimum, and the larger against the maximum.
                        If DxfWidthX(0) > CadData(lineK, 1) Then DxfWidthX(0) = CadData(lineK, 1)
                        If DxfWidthX(1) < CadData(lineK, 3) Then DxfWidthX(1) = CadData(lineK, 3)
                    Else
                        If DxfWidthX(0) > CadData(lineK, 3) Then DxfWidthX(0) = CadData(lineK, 3)
                        If DxfWidthX(1) < CadData(lineK, 1) Then DxfWidthX(1) = CadData(lineK, 1)
                    End If
                    If CadData(lineK, 2) <= CadData(lineK, 4) Then
                        If DxfWidthY(0) > CadData(lineK, 2) Then DxfWidthY(0) = CadData(lineK, 2)
                        If DxfWidthY(1) < CadData(lineK, 4) Then DxfWidthY(1) = CadData(lineK, 4)
                    Else
                        If DxfWidthY(0) > CadData(lineK, 4) Then DxfWidthY(0) = CadData(lineK, 4)
                        If DxfWidthY(1) < CadData(lineK, 2) Then DxfWidthY(1) = CadData(lineK, 2)
                    End If
                    ''//-------------------------------------------------
                End If
            End If
        Next

        ' Moves the origin 2000 units below the smallest X. Every later coordinate subtracts
        ' DxfWidthX(0), so the leftmost line lands at X = 2000. Example: min 1000, max 9000 gives
        ' DxfWidthX(0) = -1000, and X = 1000 is written as 2000.
        DxfWidthX(0) = DxfWidthX(0) - 2000
        ' Replaces the maximum with the span from the new origin. Continuing the example, 9000 -
        ' (-1000) = 10000, which is the drawing width plus the 2000 margin.
        DxfWidthX(1) = DxfWidthX(1) - DxfWidthX(0)

        DxfWidthY(0) = DxfWidthY(0) - 2000
        DxfWidthY(1) = DxfWidthY(1) - DxfWidthY(0)

        ' The full chosen path is kept so the file can be copied to it at the end when the
        ' Templates route is taken.
        sFileName_dxf = SaveFileDialog1.FileName
        DXFDRIVE = ""

        sFul = SaveFileDialog1.FileName

        ' Moves each "\"-terminated folder segment from sFul into DXFDRIVE. For example,
        ' "C:\a\b\plan.dxf" leaves DXFDRIVE = "C:\a\b\" and sFul = "plan.dxf". Only eleven
        ' segments are moved, so a deeper path leaves its remaining folders in sFul.
        For lineK = 0 To 10
            If InStr(sFul, "\") > 0 Then
                DXFDRIVE = DXFDRIVE & Strings.Left(sFul, InStr(sFul, "\"))
                sFul = Mid(sFul, InStr(sFul, "\") + 1)
            Else
                Exit For
            End If
        Next

        ' Drops the trailing "\", so the example becomes "C:\a\b".
        DXFDRIVE = Strings.Left(DXFDRIVE, Len(DXFDRIVE) - 1)

        ' fDir starts as the Templates folder path. It is changed into a file path only on the
        ' branch below, and the final copy step relies on that difference.
        fDir = System.Environment.GetFolderPath(Environment.SpecialFolder.Templates) ''//ユーザのTemplatesフォルダ
        ''// C:\Documents and Settings\ユーザ名\Templates

        If System.IO.Directory.Exists(fDir) And FozonHenkoChk = False Then
            ' The temporary file has the same name as the chosen file but sits in Templates. fFUL
            ' = fDir marks this route for the copy-back at the end of the method.
            fDir = System.Environment.GetFolderPath(Environment.SpecialFolder.Templates) & "\" & sFul
            fFUL = fDir
        Else
            ' Otherwise the file is written straight to the chosen path, and fFUL will not equal
            ' fDir.
            fFUL = sFileName_dxf
        End If

        ' Dir returns an empty string when no file matches, so the old file is deleted only when
        ' one exists.
        If Dir(fFUL) <> "" Then
            System.IO.File.Delete(fFUL)
        End If

        ' fileNO is a form field rather than a local, so the open file number stays visible to the
        ' routines called while the file is open.
        fileNO = FreeFile()

        ' Output mode creates the file or truncates an existing one. Each PrintLine then writes
        ' one value followed by a line break.
        FileOpen(fileNO, fFUL, OpenMode.Output)
        ' DXF is a sequence of line pairs: a group code line followed by its value line. Code 0
        ' starts a section or entity, 2 names it, and 9 names a header variable.
        PrintLine(fileNO, "  0")
        PrintLine(fileNO, "SECTION")
        PrintLine(fileNO, "  2")
        PrintLine(fileNO, "HEADER")
        PrintLine(fileNO, "  9")
        PrintLine(fileNO, "$ACADVER")
        PrintLine(fileNO, "  1")
        ' Fixed drawing-format version string written into $ACADVER.
        PrintLine(fileNO, "AC1009")
        PrintLine(fileNO, "  9")
        ' The insertion base is written as 0, 0, 0 using group codes 10, 20 and 30 for X, Y and Z.
        PrintLine(fileNO, "$INSBASE")
        PrintLine(fileNO, "10")
        PrintLine(fileNO, "0")
        PrintLine(fileNO, "20")
        PrintLine(fileNO, "0")
        PrintLine(fileNO, "30")
        PrintLine(fileNO, "0")

        PrintLine(fileNO, "9")
        ' The extents and limits below are constants. They are not derived from the computed
        ' bounding box in DxfWidthX and DxfWidthY.
        PrintLine(fileNO, "$EXTMIN")
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, "     0")
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, "     0")

        PrintLine(fileNO, "  9")
        PrintLine(fileNO, "$EXTMAX")
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, "59400")
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, "42000")

        PrintLine(fileNO, "  9")
        PrintLine(fileNO, "$LIMMIN")
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, "     0")
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, "     0")
        PrintLine(fileNO, "  9")
        PrintLine(fileNO, "$LIMMAX")
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, "59400")
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, "42000")
        PrintLine(fileNO, "  9")
        ' Global linetype scale. Dash lengths in the LTYPE table below are multiplied by it when
        ' drawn.
        PrintLine(fileNO, "$LTSCALE")
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, "100.0")
        PrintLine(fileNO, "  0")
        PrintLine(fileNO, "ENDSEC")


        ' The TABLES section holds only an LTYPE table. The names defined here (CONTINUOUS,
        ' HIDDEN, DOT, CENTER, DIVIDE) are the only linetype names the entities below may use.
        PrintLine(fileNO, "  0")
        PrintLine(fileNO, "SECTION")
        PrintLine(fileNO, "  2")
        PrintLine(fileNO, "TABLES")

        PrintLine(fileNO, "  0")
        PrintLine(fileNO, "TABLE")
        PrintLine(fileNO, "  2")
        PrintLine(fileNO, "LTYPE")
        PrintLine(fileNO, " 70")
        PrintLine(fileNO, "     2")
        PrintLine(fileNO, "  0")
        ' CONTINUOUS has 0 dash elements (code 73) and a total pattern length of 0.0 (code 40). In
        ' each entry, code 3 is the description and code 72 is the alignment code.
        PrintLine(fileNO, "LTYPE")
        PrintLine(fileNO, "  2")
        PrintLine(fileNO, "CONTINUOUS")
        PrintLine(fileNO, " 70")
        PrintLine(fileNO, "    64")
        PrintLine(fileNO, "  3")
        PrintLine(fileNO, "実線")
        PrintLine(fileNO, " 72")
        PrintLine(fileNO, "    65")
        PrintLine(fileNO, " 73")
        PrintLine(fileNO, "     0")
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, "0.0")
        PrintLine(fileNO, "  0")
        ' HIDDEN: two elements given by code 49, a 2.5 dash and a 2.5 gap (negative means gap),
        ' for a total of 2.5 + 2.5 = 5.0 in code 40.
        PrintLine(fileNO, "LTYPE")
        PrintLine(fileNO, "  2")
        PrintLine(fileNO, "HIDDEN")
        PrintLine(fileNO, " 70")
        PrintLine(fileNO, "    64")
        PrintLine(fileNO, "  3")
        PrintLine(fileNO, "破線")
        PrintLine(fileNO, " 72")
        PrintLine(fileNO, "    65")
        PrintLine(fileNO, " 73")
        PrintLine(fileNO, "     2")
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, "5.0")
        PrintLine(fileNO, " 49")
        PrintLine(fileNO, "2.5")
        PrintLine(fileNO, " 49")
        PrintLine(fileNO, "-2.5")
        PrintLine(fileNO, "  0")
        ' DOT: a 1.25 dash and a 1.25 gap, for a total of 2.50.
        PrintLine(fileNO, "LTYPE")
        PrintLine(fileNO, "  2")
        PrintLine(fileNO, "DOT")
        PrintLine(fileNO, " 70")
        PrintLine(fileNO, "    64")
        PrintLine(fileNO, "  3")
        PrintLine(fileNO, "点線")
        PrintLine(fileNO, " 72")
        PrintLine(fileNO, "    65")
        PrintLine(fileNO, " 73")
        PrintLine(fileNO, "     2")
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, "2.50")
        PrintLine(fileNO, " 49")
        PrintLine(fileNO, "1.25")
        PrintLine(fileNO, " 49")
        PrintLine(fileNO, "-1.25")
        PrintLine(fileNO, "  0")
        ' CENTER: four elements, 6.25 + 1.25 + 1.25 + 1.25 = 10.0. The code 40 total must match
        ' this sum of absolute values if the pattern is edited.
        PrintLine(fileNO, "LTYPE")
        PrintLine(fileNO, "  2")
        PrintLine(fileNO, "CENTER")
        PrintLine(fileNO, " 70")
        PrintLine(fileNO, "    64")
        PrintLine(fileNO, "  3")
        PrintLine(fileNO, "一点鎖線")
        PrintLine(fileNO, " 72")
        PrintLine(fileNO, "    65")
        PrintLine(fileNO, " 73")
        PrintLine(fileNO, "     4")
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, "10.0")
        PrintLine(fileNO, " 49")
        PrintLine(fileNO, "6.25")
        PrintLine(fileNO, " 49")
        PrintLine(fileNO, "-1.25")
        PrintLine(fileNO, " 49")
        PrintLine(fileNO, "1.25")
        PrintLine(fileNO, " 49")
        PrintLine(fileNO, "-1.25")
        PrintLine(fileNO, "  0")
        ' DIVIDE: six elements, 3.25 + 5 × 1.25 = 9.5, matching its code 40 value.
        PrintLine(fileNO, "LTYPE")
        PrintLine(fileNO, "  2")
        PrintLine(fileNO, "DIVIDE")
        PrintLine(fileNO, " 70")
        PrintLine(fileNO, "    64")
        PrintLine(fileNO, "  3")
        PrintLine(fileNO, "二点鎖線")
        PrintLine(fileNO, " 72")
        PrintLine(fileNO, "    65")
        PrintLine(fileNO, " 73")
        PrintLine(fileNO, "     6")
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, "9.5")
        PrintLine(fileNO, " 49")
        PrintLine(fileNO, "3.25")
        PrintLine(fileNO, " 49")
        PrintLine(fileNO, "-1.25")
        PrintLine(fileNO, " 49")
        PrintLine(fileNO, "1.25")
        PrintLine(fileNO, " 49")
        PrintLine(fileNO, "-1.25")
        PrintLine(fileNO, " 49")
        PrintLine(fileNO, "1.25")
        PrintLine(fileNO, " 49")
        PrintLine(fileNO, "-1.25")
        PrintLine(fileNO, "  0")
        PrintLine(fileNO, "ENDTAB")
        PrintLine(fileNO, "  0")
        PrintLine(fileNO, "ENDSEC")

        ' An empty BLOCKS section, followed by the opening of ENTITIES.
        PrintLine(fileNO, "  0")
        PrintLine(fileNO, "SECTION")
        PrintLine(fileNO, "  2")
        PrintLine(fileNO, "BLOCKS")
        PrintLine(fileNO, "  0")
        PrintLine(fileNO, "ENDSEC")
        PrintLine(fileNO, "  0")
        PrintLine(fileNO, "SECTION")
        PrintLine(fileNO, "  2")
        PrintLine(fileNO, "ENTITIES")
        ' This "  0" introduces the first entity. Every entity written below ends with its own "
        ' 0", which introduces the next entity or the closing ENDSEC. Any added entity must keep
        ' this pattern or the file desynchronises.
        PrintLine(fileNO, "  0")
        ''// 出力開始
        For lineK = 1 To LineCount
            ' KabeNumber always holds the index of the record being processed.
            KabeNumber = lineK

            ' Branches are tested in order and each record takes at most one. Types 2 and 5 become
            ' a single LINE on layer "1" with the CENTER linetype and color 6.
            If CadData(lineK, 8) = MMKai And (CadData(lineK, 0) = 2 Or CadData(lineK, 0) = 5) Then ' LINE
                ''//-------------------------------------------------
                PrintLine(fileNO, "LINE")

                PrintLine(fileNO, "  8")
                PrintLine(fileNO, "1")

                PrintLine(fileNO, "  6")
                PrintLine(fileNO, "CENTER")

                PrintLine(fileNO, " 62")
                PrintLine(fileNO, "     6")

                PrintLine(fileNO, " 10")
                ' Codes 10/20 are the start X/Y and 11/21 the end X/Y. Subtracting the box origin
                ' moves the drawing into the positive area computed in the first pass.
                PrintLine(fileNO, CadData(lineK, 1) - DxfWidthX(0))
                PrintLine(fileNO, " 20")
                PrintLine(fileNO, CadData(lineK, 2) - DxfWidthY(0))
                PrintLine(fileNO, " 11")
                PrintLine(fileNO, CadData(lineK, 3) - DxfWidthX(0))
                PrintLine(fileNO, " 21")
                PrintLine(fileNO, CadData(lineK, 4) - DxfWidthY(0))
                PrintLine(fileNO, "  0")
                ''//-------------------------------------------------
            ElseIf CadData(lineK, 0) = 8 Then ' CIRCLE
                ''//-------------------------------------------------
                PrintLine(fileNO, "CIRCLE")

                ' Type 8 is tested without the column 8 check, so circles from every MMKai value
                ' are written. Each is a CIRCLE on layer "13" in color 4.
                PrintLine(fileNO, "  8")
                PrintLine(fileNO, "13")

                PrintLine(fileNO, "  6")
                PrintLine(fileNO, "CONTINUOUS")

                PrintLine(fileNO, " 62")
                PrintLine(fileNO, "     4")

                PrintLine(fileNO, " 10")
                PrintLine(fileNO, CadData(lineK, 1) - DxfWidthX(0))
                PrintLine(fileNO, " 20")
                PrintLine(fileNO, CadData(lineK, 2) - DxfWidthY(0))

                PrintLine(fileNO, " 40")
                ' Code 40 is the radius. It is a fixed 150 for every circle, regardless of the
                ' record's other columns.
                PrintLine(fileNO, "150")
                PrintLine(fileNO, "  0")
                ''//-------------------------------------------------
            ElseIf CadData(lineK, 8) = MMKai And CadData(lineK, 0) = 4 Then
                ''//-------------------------------------------------
                If TaiShindanKOHO = 3 Then
                Else
                    ' Type 4 records are wall segments drawn as a pair of parallel lines. When
                    ' TaiShindanKOHO is not 3, a square is first drawn at each endpoint. Each
                    ' endpoint is checked separately through WorkDataX, WorkDataY and
                    ' JuhukuHasiraCHKDXF.
                    WorkDataX = CadData(lineK, 1)
                    WorkDataY = CadData(lineK, 2)
                    WorkDataJuhukuCHK = False
                    ' The flag is cleared before the call, and a square is drawn only if the call
                    ' sets WorkDataJuhukuCHK to True. The False branch is empty.
                    Call JuhukuHasiraCHKDXF()
                    If WorkDataJuhukuCHK = False Then
                    Else
                        ' Traces a square of side DxfHasiraHaba centered on the point. With
                        ' half-width h: pass 1 draws the top edge (x-h,y+h)→(x+h,y+h), pass 2 the
                        ' bottom edge, pass 3 the left edge (x-h,y+h)→(x-h,y-h) and pass 4 the
                        ' right edge. For example, h = 50 at (2000,2000) gives a top edge from
                        ' (1950,2050) to (2050,2050).
                        For tenK = 1 To 4
                            PrintLine(fileNO, "LINE")

                            PrintLine(fileNO, "  8")
                            PrintLine(fileNO, "2")

                            PrintLine(fileNO, "  6")
                            PrintLine(fileNO, "CONTINUOUS")

                            PrintLine(fileNO, " 62")
                            PrintLine(fileNO, "     2")
                            PrintLine(fileNO, " 10")
                            If tenK = 4 Then
                                PrintLine(fileNO, CadData(lineK, 1) - DxfWidthX(0) + (DxfHasiraHaba / 2))
                            Else
                                PrintLine(fileNO, CadData(lineK, 1) - DxfWidthX(0) - (DxfHasiraHaba / 2))
                            End If
                            PrintLine(fileNO, " 20")
                            If tenK = 2 Then
                                PrintLine(fileNO, CadData(lineK, 2) - DxfWidthY(0) - (DxfHasiraHaba / 2))
                            Else
                                PrintLine(fileNO, CadData(lineK, 2) - DxfWidthY(0) + (DxfHasiraHaba / 2))
                            End If
                            PrintLine(fileNO, " 11")
                            If tenK = 3 Then
                                PrintLine(fileNO, CadData(lineK, 1) - DxfWidthX(0) - (DxfHasiraHaba / 2))
                            Else
                                PrintLine(fileNO, CadData(lineK, 1) - DxfWidthX(0) + (DxfHasiraHaba / 2))
                            End If
                            PrintLine(fileNO, " 21")
                            If tenK = 1 Then
                                PrintLine(fileNO, CadData(lineK, 2) - DxfWidthY(0) + (DxfHasiraHaba / 2))
                            Else
                                PrintLine(fileNO, CadData(lineK, 2) - DxfWidthY(0) - (DxfHasiraHaba / 2))
                            End If
                            PrintLine(fileNO, "  0")
                        Next
                    End If

                    ' Same square for the second endpoint, taken from columns 3 and 4.
                    WorkDataX = CadData(lineK, 3)
                    WorkDataY = CadData(lineK, 4)
                    WorkDataJuhukuCHK = False
                    Call JuhukuHasiraCHKDXF()
                    If WorkDataJuhukuCHK = False Then
                        ' Jumps past the second square when that endpoint fails the check. It
                        ' lands on the same label as the TaiShindanKOHO = 3 path, so the wall
                        ' lines are still drawn.
                        GoTo NextX2
                    End If

                    For tenK = 1 To 4
                        PrintLine(fileNO, "LINE")

                        PrintLine(fileNO, "  8")
                        PrintLine(fileNO, "2")

                        PrintLine(fileNO, "  6")
                        PrintLine(fileNO, "CONTINUOUS")

                        PrintLine(fileNO, " 62")
                        PrintLine(fileNO, "     2")
                        PrintLine(fileNO, " 10")
                        If tenK = 4 Then
                            PrintLine(fileNO, CadData(lineK, 3) - DxfWidthX(0) + (DxfHasiraHaba / 2))
                        Else
                            PrintLine(fileNO, CadData(lineK, 3) - DxfWidthX(0) - (DxfHasiraHaba / 2))
                        End If
                        PrintLine(fileNO, " 20")
                        If tenK = 2 Then
                            PrintLine(fileNO, CadData(lineK, 4) - DxfWidthY(0) - (DxfHasiraHaba / 2))
                        Else
                            PrintLine(fileNO, CadData(lineK, 4) - DxfWidthY(0) + (DxfHasiraHaba / 2))
                        End If
                        PrintLine(fileNO, " 11")
                        If tenK = 3 Then
                            PrintLine(fileNO, CadData(lineK, 3) - DxfWidthX(0) - (DxfHasiraHaba / 2))
                        Else
                            PrintLine(fileNO, CadData(lineK, 3) - DxfWidthX(0) + (DxfHasiraHaba / 2))
                        End If
                        PrintLine(fileNO, " 21")
                        If tenK = 1 Then
                            PrintLine(fileNO, CadData(lineK, 4) - DxfWidthY(0) + (DxfHasiraHaba / 2))
                        Else
                            PrintLine(fileNO, CadData(lineK, 4) - DxfWidthY(0) - (DxfHasiraHaba / 2))
                        End If
                        PrintLine(fileNO, "  0")
                    Next
                End If
' From here on, every type 4 record is drawn. The wall's orientation selects vertical, horizontal
' or diagonal handling. Testing exact equality first means a zero-length segment is treated as
' vertical.
NextX2:
                ' Vertical wall: two lines at X ± DxfHasiraHaba/2, one per pass.
                If CadData(lineK, 1) = CadData(lineK, 3) Then
                    For tenK = 1 To 2
                        PrintLine(fileNO, "LINE")

                        PrintLine(fileNO, "  8")
                        PrintLine(fileNO, "2")

                        PrintLine(fileNO, "  6")
                        ' Column 27 values 58 and 59 switch the line to HIDDEN in color 3; all
                        ' other values use CONTINUOUS in color 2. The same test repeats for every
                        ' wall line below.
                        If CadData(lineK, 27) = 58 Or CadData(lineK, 27) = 59 Then  ''//特殊種類（58,59 筋違い)等による線種
                            PrintLine(fileNO, "HIDDEN")
                            PrintLine(fileNO, " 62")
                            PrintLine(fileNO, "     3")
                        Else
                            PrintLine(fileNO, "CONTINUOUS")
                            PrintLine(fileNO, " 62")
                            PrintLine(fileNO, "     2")
                        End If

                        PrintLine(fileNO, " 10")
                        ' When TaiShindanKOHO is below 3, both ends are pulled inward by half a
                        ' width so the lines stop at the column squares. For example, Y1 = 2000
                        ' and Y2 = 5000 with h = 50 give 2050 to 4950. The comparison keeps this
                        ' correct whichever endpoint is higher.
                        If TaiShindanKOHO < 3 Then ''//筋違い、火打ち筋
                            If tenK = 1 Then
                                PrintLine(fileNO, CadData(lineK, 1) - DxfWidthX(0) - (DxfHasiraHaba / 2))
                            End If
                            If tenK = 2 Then
                                PrintLine(fileNO, CadData(lineK, 1) - DxfWidthX(0) + (DxfHasiraHaba / 2))
                            End If

                            PrintLine(fileNO, " 20")
                            If CadData(lineK, 2) < CadData(lineK, 4) Then
                                PrintLine(fileNO, CadData(lineK, 2) - DxfWidthY(0) + (DxfHasiraHaba / 2))
                            Else
                                PrintLine(fileNO, CadData(lineK, 2) - DxfWidthY(0) - (DxfHasiraHaba / 2))
                            End If

                            PrintLine(fileNO, " 11")
                            If tenK = 1 Then
                                PrintLine(fileNO, CadData(lineK, 3) - DxfWidthX(0) - (DxfHasiraHaba / 2))
                            End If
                            If tenK = 2 Then
                                PrintLine(fileNO, CadData(lineK, 3) - DxfWidthX(0) + (DxfHasiraHaba / 2))
                            End If
                            PrintLine(fileNO, " 21")
                            If CadData(lineK, 2) < CadData(lineK, 4) Then
                                PrintLine(fileNO, CadData(lineK, 4) - DxfWidthY(0) - (DxfHasiraHaba / 2))
                            Else
                                PrintLine(fileNO, CadData(lineK, 4) - DxfWidthY(0) + (DxfHasiraHaba / 2))
                            End If
                        Else
                            ' When TaiShindanKOHO is 3 or more, the lines run the full length
                            ' between the endpoints, because no column squares were drawn to stop
                            ' at.
                            If tenK = 1 Then
                                PrintLine(fileNO, CadData(lineK, 1) - DxfWidthX(0) - (DxfHasiraHaba / 2))
                            End If
                            If tenK = 2 Then
                                PrintLine(fileNO, CadData(lineK, 1) - DxfWidthX(0) + (DxfHasiraHaba / 2))
                            End If

                            PrintLine(fileNO, " 20")
                            PrintLine(fileNO, CadData(lineK, 2) - DxfWidthY(0))

                            PrintLine(fileNO, " 11")
                            If tenK = 1 Then
                                PrintLine(fileNO, CadData(lineK, 3) - DxfWidthX(0) - (DxfHasiraHaba / 2))
                            End If
                            If tenK = 2 Then
                                PrintLine(fileNO, CadData(lineK, 3) - DxfWidthX(0) + (DxfHasiraHaba / 2))
                            End If
                            PrintLine(fileNO, " 21")
                            PrintLine(fileNO, CadData(lineK, 4) - DxfWidthY(0))

                        End If

                        PrintLine(fileNO, "  0")
                    Next

                    ' Only when TaiShindanKOHO is exactly 3, two short caps close the rectangle at
                    ' each end. Values above 3 get full-length side lines but no caps.
                    If TaiShindanKOHO = 3 Then

                        PrintLine(fileNO, "LINE")

                        PrintLine(fileNO, "  8")
                        PrintLine(fileNO, "2")

                        PrintLine(fileNO, "  6")
                        If CadData(lineK, 27) = 58 Or CadData(lineK, 27) = 59 Then  ''//特殊種類（58,59 筋違い)等による線種
                            PrintLine(fileNO, "HIDDEN")
                            PrintLine(fileNO, " 62")
                            PrintLine(fileNO, "     3")
                        Else
                            PrintLine(fileNO, "CONTINUOUS")
                            PrintLine(fileNO, " 62")
                            PrintLine(fileNO, "     2")
                        End If

                        PrintLine(fileNO, " 10")
                        ' Cap across the first endpoint, from X - h to X + h at Y1.
                        PrintLine(fileNO, CadData(lineK, 1) - DxfWidthX(0) - (DxfHasiraHaba / 2))

                        PrintLine(fileNO, " 20")
                        PrintLine(fileNO, CadData(lineK, 2) - DxfWidthY(0))

                        PrintLine(fileNO, " 11")
                        PrintLine(fileNO, CadData(lineK, 1) - DxfWidthX(0) + (DxfHasiraHaba / 2))

                        PrintLine(fileNO, " 21")
                        PrintLine(fileNO, CadData(lineK, 2) - DxfWidthY(0))
                        PrintLine(fileNO, "  0")
                        ''//-------------------------------------------------
                        PrintLine(fileNO, "LINE")

                        PrintLine(fileNO, "  8")
                        PrintLine(fileNO, "2")

                        PrintLine(fileNO, "  6")
                        If CadData(lineK, 27) = 58 Or CadData(lineK, 27) = 59 Then  ''//特殊種類（58,59 筋違い)等による線種
                            PrintLine(fileNO, "HIDDEN")
                            PrintLine(fileNO, " 62")
                            PrintLine(fileNO, "     3")
                        Else
                            PrintLine(fileNO, "CONTINUOUS")
                            PrintLine(fileNO, " 62")
                            PrintLine(fileNO, "     2")
                        End If

                        PrintLine(fileNO, " 10")
                        PrintLine(fileNO, CadData(lineK, 3) - DxfWidthX(0) - (DxfHasiraHaba / 2))

                        PrintLine(fileNO, " 20")
                        PrintLine(fileNO, CadData(lineK, 4) - DxfWidthY(0))

                        PrintLine(fileNO, " 11")
                        PrintLine(fileNO, CadData(lineK, 3) - DxfWidthX(0) + (DxfHasiraHaba / 2))

                        PrintLine(fileNO, " 21")
                        PrintLine(fileNO, CadData(lineK, 4) - DxfWidthY(0))
                        PrintLine(fileNO, "  0")

                    Else

                    End If

                ElseIf CadData(lineK, 2) = CadData(lineK, 4) Then

                    ' Horizontal wall: the mirror of the vertical case, with the two lines at Y ±
                    ' DxfHasiraHaba/2, one per pass.
                    For tenK = 1 To 2
                        PrintLine(fileNO, "LINE")

                        PrintLine(fileNO, "  8")
                        PrintLine(fileNO, "2")

                        PrintLine(fileNO, "  6")
                        If CadData(lineK, 27) = 58 Or CadData(lineK, 27) = 59 Then  ''//特殊種類（58,59 筋違い)等による線種
                            PrintLine(fileNO, "HIDDEN")
                            PrintLine(fileNO, " 62")
                            PrintLine(fileNO, "     3")
                        Else
                            PrintLine(fileNO, "CONTINUOUS")
                            PrintLine(fileNO, " 62")
                            PrintLine(fileNO, "     2")
                        End If

                        PrintLine(fileNO, " 10")
                        ' X ends are pulled inward by half a width. The direction of the shift
                        ' follows whether X1 is left of X2.
                        If TaiShindanKOHO < 3 Then
                            If CadData(lineK, 1) < CadData(lineK, 3) Then
                                PrintLine(fileNO, CadData(lineK, 1) - DxfWidthX(0) + (DxfHasiraHaba / 2))
                            Else
                                PrintLine(fileNO, CadData(lineK, 1) - DxfWidthX(0) - (DxfHasiraHaba / 2))
                            End If

                            PrintLine(fileNO, " 20")
                            If tenK = 1 Then
                                PrintLine(fileNO, CadData(lineK, 2) - DxfWidthY(0) + (DxfHasiraHaba / 2))
                            End If
                            If tenK = 2 Then
                                PrintLine(fileNO, CadData(lineK, 2) - DxfWidthY(0) - (DxfHasiraHaba / 2))
                            End If

                            PrintLine(fileNO, " 11")
                            If CadData(lineK, 1) < CadData(lineK, 3) Then
                                PrintLine(fileNO, CadData(lineK, 3) - DxfWidthX(0) - (DxfHasiraHaba / 2))
                            Else
                                PrintLine(fileNO, CadData(lineK, 3) - DxfWidthX(0) + (DxfHasiraHaba / 2))
                            End If
                            PrintLine(fileNO, " 21")
                            If tenK = 1 Then
                                PrintLine(fileNO, CadData(lineK, 4) - DxfWidthY(0) + (DxfHasiraHaba / 2))
                            End If
                            If tenK = 2 Then
                                PrintLine(fileNO, CadData(lineK, 4) - DxfWidthY(0) - (DxfHasiraHaba / 2))
                            End If
                        Else

                            ' Full-length case. The " 10" tag for this value was already written
                            ' before the If, which both branches share.
                            PrintLine(fileNO, CadData(lineK, 1) - DxfWidthX(0)) ''X1

                            PrintLine(fileNO, " 20")
                            If tenK = 1 Then
                                PrintLine(fileNO, CadData(lineK, 2) - DxfWidthY(0) + (DxfHasiraHaba / 2))
                            End If
                            If tenK = 2 Then
                                PrintLine(fileNO, CadData(lineK, 2) - DxfWidthY(0) - (DxfHasiraHaba / 2))
                            End If

                            PrintLine(fileNO, " 11")

                            PrintLine(fileNO, CadData(lineK, 3) - DxfWidthX(0))

                            PrintLine(fileNO, " 21")
                            If tenK = 1 Then
                                PrintLine(fileNO, CadData(lineK, 4) - DxfWidthY(0) + (DxfHasiraHaba / 2))
                            End If
                            If tenK = 2 Then
                                PrintLine(fileNO, CadData(lineK, 4) - DxfWidthY(0) - (DxfHasiraHaba / 2))
                            End If

                        End If
                        PrintLine(fileNO, "  0")
                    Next

                    ' Vertical caps at X1 and X2, spanning Y ± h, drawn only for TaiShindanKOHO =
                    ' 3.
                    If TaiShindanKOHO = 3 Then
                        PrintLine(fileNO, "LINE")

                        PrintLine(fileNO, "  8")
                        PrintLine(fileNO, "2")

                        PrintLine(fileNO, "  6")
                        If CadData(lineK, 27) = 58 Or CadData(lineK, 27) = 59 Then  ''//特殊種類（58,59 筋違い)等による線種
                            PrintLine(fileNO, "HIDDEN")
                            PrintLine(fileNO, " 62")
                            PrintLine(fileNO, "     3")
                        Else
                            PrintLine(fileNO, "CONTINUOUS")
                            PrintLine(fileNO, " 62")
                            PrintLine(fileNO, "     2")
                        End If

                        PrintLine(fileNO, " 10")
                        PrintLine(fileNO, CadData(lineK, 1) - DxfWidthX(0))

                        PrintLine(fileNO, " 20")
                        PrintLine(fileNO, CadData(lineK, 2) - DxfWidthY(0) + (DxfHasiraHaba / 2))

                        PrintLine(fileNO, " 11")
                        PrintLine(fileNO, CadData(lineK, 1) - DxfWidthX(0))

                        PrintLine(fileNO, " 21")
                        PrintLine(fileNO, CadData(lineK, 2) - DxfWidthY(0) - (DxfHasiraHaba / 2))
                        PrintLine(fileNO, "  0")
                        ''//-------------------------------------------------
                        PrintLine(fileNO, "LINE")

                        PrintLine(fileNO, "  8")
                        PrintLine(fileNO, "2")

                        PrintLine(fileNO, "  6")
                        If CadData(lineK, 27) = 58 Or CadData(lineK, 27) = 59 Then  ''//特殊種類（58,59 筋違い)等による線種
                            PrintLine(fileNO, "HIDDEN")
                            PrintLine(fileNO, " 62")
                            PrintLine(fileNO, "     3")
                        Else
                            PrintLine(fileNO, "CONTINUOUS")
                            PrintLine(fileNO, " 62")
                            PrintLine(fileNO, "     2")
                        End If

                        PrintLine(fileNO, " 10")
                        PrintLine(fileNO, CadData(lineK, 3) - DxfWidthX(0))

                        PrintLine(fileNO, " 20")
                        PrintLine(fileNO, CadData(lineK, 4) - DxfWidthY(0) + (DxfHasiraHaba / 2))

                        PrintLine(fileNO, " 11")
                        PrintLine(fileNO, CadData(lineK, 3) - DxfWidthX(0))

                        PrintLine(fileNO, " 21")
                        PrintLine(fileNO, CadData(lineK, 4) - DxfWidthY(0) - (DxfHasiraHaba / 2))
                        PrintLine(fileNO, "  0")

                    Else

                    End If
                Else

                    ' Diagonal wall. A zero-length segment never reaches this branch (the vertical
                    ' test catches it), so the square root below is never zero here.
                    diffX = CadData(lineK, 1) - CadData(lineK, 3) ''//X軸
                    diffY = CadData(lineK, 2) - CadData(lineK, 4) ''//Y軸

                    ' For example, from (0,0) to (300,400) with DxfHasiraHaba = 100: the
                    ' differences are -300 and -400, the length is 500, so KankakuDXF = 50/500 =
                    ' 0.1.
                    KankakuDXF = DxfHasiraHaba / (2 * Math.Sqrt(diffX ^ 2 + diffY ^ 2))

                    PrintLine(fileNO, "LINE")
                    PrintLine(fileNO, "  8")
                    PrintLine(fileNO, "2")

                    PrintLine(fileNO, "  6")
                    If CadData(lineK, 27) = 58 Or CadData(lineK, 27) = 59 Then  ''//特殊種類（58,59 筋違い)等による線種
                        PrintLine(fileNO, "HIDDEN")
                        PrintLine(fileNO, " 62")
                        PrintLine(fileNO, "     3")
                    Else
                        PrintLine(fileNO, "CONTINUOUS")
                        PrintLine(fileNO, " 62")
                        PrintLine(fileNO, "     2")
                    End If

                    PrintLine(fileNO, " 10")

                    ' First side line, shifted by (diffY·K, -diffX·K). In the example that is
                    ' (-40, 30), a vector of length 50 at right angles to the wall. Diagonal lines
                    ' are not shortened at the ends.
                    PrintLine(fileNO, CadData(lineK, 1) + (diffY * KankakuDXF) - DxfWidthX(0))
                    PrintLine(fileNO, " 20")
                    PrintLine(fileNO, CadData(lineK, 2) - (diffX * KankakuDXF) - DxfWidthY(0))
                    PrintLine(fileNO, " 11")
                    PrintLine(fileNO, CadData(lineK, 3) + (diffY * KankakuDXF) - DxfWidthX(0))
                    PrintLine(fileNO, " 21")
                    PrintLine(fileNO, CadData(lineK, 4) - (diffX * KankakuDXF) - DxfWidthY(0))

                    PrintLine(fileNO, "  0")

                    PrintLine(fileNO, "LINE")
                    PrintLine(fileNO, "  8")
                    PrintLine(fileNO, "2")

                    PrintLine(fileNO, "  6")
                    If CadData(lineK, 27) = 58 Or CadData(lineK, 27) = 59 Then  ''//特殊種類（58,59 筋違い)等による線種
                        PrintLine(fileNO, "HIDDEN")
                        PrintLine(fileNO, " 62")
                        PrintLine(fileNO, "     3")
                    Else
                        PrintLine(fileNO, "CONTINUOUS")
                        PrintLine(fileNO, " 62")
                        PrintLine(fileNO, "     2")
                    End If
                    PrintLine(fileNO, " 10")

                    ' Second side line, shifted by the opposite vector, (40, -30) in the example.
                    ' Together the two lines are DxfHasiraHaba apart.
                    PrintLine(fileNO, CadData(lineK, 1) - (diffY * KankakuDXF) - DxfWidthX(0))
                    PrintLine(fileNO, " 20")
                    PrintLine(fileNO, CadData(lineK, 2) + (diffX * KankakuDXF) - DxfWidthY(0))
                    PrintLine(fileNO, " 11")
                    PrintLine(fileNO, CadData(lineK, 3) - (diffY * KankakuDXF) - DxfWidthX(0))
                    PrintLine(fileNO, " 21")
                    PrintLine(fileNO, CadData(lineK, 4) + (diffX * KankakuDXF) - DxfWidthY(0))
                    PrintLine(fileNO, "  0")

                    ' Diagonal caps for TaiShindanKOHO = 3: at each endpoint, a line joins the two
                    ' shifted points, closing a rotated rectangle.
                    If TaiShindanKOHO = 3 Then
                        PrintLine(fileNO, "LINE")

                        PrintLine(fileNO, "  8")
                        PrintLine(fileNO, "2")


                        PrintLine(fileNO, "  6")
                        If CadData(lineK, 27) = 58 Or CadData(lineK, 27) = 59 Then  ''//特殊種類（58,59 筋違い)等による線種
                            PrintLine(fileNO, "HIDDEN")
                            PrintLine(fileNO, " 62")
                            PrintLine(fileNO, "     3")
                        Else
                            PrintLine(fileNO, "CONTINUOUS")
                            PrintLine(fileNO, " 62")
                            PrintLine(fileNO, "     2")
                        End If

                        PrintLine(fileNO, " 10")

                        ' Cap at the first endpoint, from its + offset point to its - offset
                        ' point.
                        PrintLine(fileNO, CadData(lineK, 1) + (diffY * KankakuDXF) - DxfWidthX(0))
                        PrintLine(fileNO, " 20")
                        PrintLine(fileNO, CadData(lineK, 2) - (diffX * KankakuDXF) - DxfWidthY(0))
                        PrintLine(fileNO, " 11")
                        PrintLine(fileNO, CadData(lineK, 1) - (diffY * KankakuDXF) - DxfWidthX(0))
                        PrintLine(fileNO, " 21")
                        PrintLine(fileNO, CadData(lineK, 2) + (diffX * KankakuDXF) - DxfWidthY(0))

                        PrintLine(fileNO, "  0")

                        ''//-------------------------------------------------
                        PrintLine(fileNO, "LINE")
                        PrintLine(fileNO, "  8")
                        PrintLine(fileNO, "2")

                        PrintLine(fileNO, "  6")
                        If CadData(lineK, 27) = 58 Or CadData(lineK, 27) = 59 Then  ''//特殊種類（58,59 筋違い)等による線種
                            PrintLine(fileNO, "HIDDEN")
                            PrintLine(fileNO, " 62")
                            PrintLine(fileNO, "     3")
                        Else
                            PrintLine(fileNO, "CONTINUOUS")
                            PrintLine(fileNO, " 62")
                            PrintLine(fileNO, "     2")
                        End If

                        PrintLine(fileNO, " 10")

                        PrintLine(fileNO, CadData(lineK, 3) + (diffY * KankakuDXF) - DxfWidthX(0))
                        PrintLine(fileNO, " 20")
                        PrintLine(fileNO, CadData(lineK, 4) - (diffX * KankakuDXF) - DxfWidthY(0))
                        PrintLine(fileNO, " 11")
                        PrintLine(fileNO, CadData(lineK, 3) - (diffY * KankakuDXF) - DxfWidthX(0))
                        PrintLine(fileNO, " 21")
                        PrintLine(fileNO, CadData(lineK, 4) + (diffX * KankakuDXF) - DxfWidthY(0))

                        PrintLine(fileNO, "  0")
                        ''//-------------------------------------------------
                    Else

                    End If
                End If
                ' KabeNumber is set again before the call. KabeBairituHyojiDXF runs while the file
                ' is open, between entities, so any entity it writes must follow the "  0"
                ' pattern.
                KabeNumber = lineK
                Call KabeBairituHyojiDXF()
                ''//-------------------------------------------------
            ElseIf CadData(lineK, 8) = MMKai And CadData(lineK, 0) = 74 Then
                ''//-------------------------------------------------
                If TaiShindanKOHO <> 2 Then ''//タレ壁表示区分
                Else
                    ' Type 74 is exported only when TaiShindanKOHO is 2. It uses the same geometry
                    ' as walls in the inset form, but always on layer "16" as HIDDEN in color 3,
                    ' with no column squares and no caps.
                    If CadData(lineK, 1) = CadData(lineK, 3) Then
                        For tenK = 1 To 2
                            PrintLine(fileNO, "LINE")

                            PrintLine(fileNO, "  8")
                            PrintLine(fileNO, "16")

                            PrintLine(fileNO, "  6")
                            PrintLine(fileNO, "HIDDEN")

                            PrintLine(fileNO, " 62")
                            PrintLine(fileNO, "     3")

                            PrintLine(fileNO, " 10")
                            If tenK = 1 Then
                                PrintLine(fileNO, CadData(lineK, 1) - DxfWidthX(0) - (DxfHasiraHaba / 2))
                            End If
                            If tenK = 2 Then
                                PrintLine(fileNO, CadData(lineK, 1) - DxfWidthX(0) + (DxfHasiraHaba / 2))
                            End If

                            PrintLine(fileNO, " 20")
                            ' Same inward shortening by half a width as the wall branch, chosen by
                            ' which endpoint has the smaller Y.
                            If CadData(lineK, 2) < CadData(lineK, 4) Then
                                PrintLine(fileNO, CadData(lineK, 2) - DxfWidthY(0) + (DxfHasiraHaba / 2))
                            Else
                                PrintLine(fileNO, CadData(lineK, 2) - DxfWidthY(0) - (DxfHasiraHaba / 2))
                            End If

                            PrintLine(fileNO, " 11")
                            If tenK = 1 Then
                                PrintLine(fileNO, CadData(lineK, 3) - DxfWidthX(0) - (DxfHasiraHaba / 2))
                            End If
                            If tenK = 2 Then
                                PrintLine(fileNO, CadData(lineK, 3) - DxfWidthX(0) + (DxfHasiraHaba / 2))
                            End If

                            PrintLine(fileNO, " 21")
                            If CadData(lineK, 2) < CadData(lineK, 4) Then
                                PrintLine(fileNO, CadData(lineK, 4) - DxfWidthY(0) - (DxfHasiraHaba / 2))
                            Else
                                PrintLine(fileNO, CadData(lineK, 4) - DxfWidthY(0) + (DxfHasiraHaba / 2))
                            End If

                            PrintLine(fileNO, "  0")
                        Next
                    ElseIf CadData(lineK, 2) = CadData(lineK, 4) Then
                        For tenK = 1 To 2
                            PrintLine(fileNO, "LINE")

                            PrintLine(fileNO, "  8")
                            PrintLine(fileNO, "16")

                            PrintLine(fileNO, "  6")
                            PrintLine(fileNO, "HIDDEN")

                            PrintLine(fileNO, " 62")
                            PrintLine(fileNO, "     3")

                            PrintLine(fileNO, " 10")
                            If CadData(lineK, 1) < CadData(lineK, 3) Then
                                PrintLine(fileNO, CadData(lineK, 1) - DxfWidthX(0) + (DxfHasiraHaba / 2))
                            Else
                                PrintLine(fileNO, CadData(lineK, 1) - DxfWidthX(0) - (DxfHasiraHaba / 2))
                            End If

                            PrintLine(fileNO, " 20")
                            If tenK = 1 Then
                                PrintLine(fileNO, CadData(lineK, 2) - DxfWidthY(0) + (DxfHasiraHaba / 2))
                            End If
                            If tenK = 2 Then
                                PrintLine(fileNO, CadData(lineK, 2) - DxfWidthY(0) - (DxfHasiraHaba / 2))
                            End If

                            PrintLine(fileNO, " 11")
                            If CadData(lineK, 1) < CadData(lineK, 3) Then
                                PrintLine(fileNO, CadData(lineK, 3) - DxfWidthX(0) - (DxfHasiraHaba / 2))
                            Else
                                PrintLine(fileNO, CadData(lineK, 3) - DxfWidthX(0) + (DxfHasiraHaba / 2))
                            End If

                            PrintLine(fileNO, " 21")
                            If tenK = 1 Then
                                PrintLine(fileNO, CadData(lineK, 4) - DxfWidthY(0) + (DxfHasiraHaba / 2))
                            End If
                            If tenK = 2 Then
                                PrintLine(fileNO, CadData(lineK, 4) - DxfWidthY(0) - (DxfHasiraHaba / 2))
                            End If
                            PrintLine(fileNO, "  0")
                        Next

                    Else

                        ' Same perpendicular-offset construction as the diagonal wall. The two
                        ' lines run the full length with no caps.
                        diffX = CadData(lineK, 1) - CadData(lineK, 3) ''//X軸
                        diffY = CadData(lineK, 2) - CadData(lineK, 4) ''//Y軸
                        KankakuDXF = DxfHasiraHaba / (2 * Math.Sqrt(diffX ^ 2 + diffY ^ 2))
                        ''//-------------------------------------------------

                        PrintLine(fileNO, "LINE")
                        PrintLine(fileNO, "  8")
                        PrintLine(fileNO, "16")

                        PrintLine(fileNO, "  6")
                        PrintLine(fileNO, "HIDDEN")
                        PrintLine(fileNO, " 62")
                        PrintLine(fileNO, "     3")

                        PrintLine(fileNO, " 10")

                        PrintLine(fileNO, CadData(lineK, 1) + (diffY * KankakuDXF) - DxfWidthX(0))
                        PrintLine(fileNO, " 20")
                        PrintLine(fileNO, CadData(lineK, 2) - (diffX * KankakuDXF) - DxfWidthY(0))
                        PrintLine(fileNO, " 11")
                        PrintLine(fileNO, CadData(lineK, 3) + (diffY * KankakuDXF) - DxfWidthX(0))
                        PrintLine(fileNO, " 21")
                        PrintLine(fileNO, CadData(lineK, 4) - (diffX * KankakuDXF) - DxfWidthY(0))

                        PrintLine(fileNO, "  0")

                        ''//-------------------------------------------------
                        PrintLine(fileNO, "LINE")
                        PrintLine(fileNO, "  8")
                        PrintLine(fileNO, "16")

                        PrintLine(fileNO, "  6")
                        PrintLine(fileNO, "HIDDEN")
                        PrintLine(fileNO, " 62")
                        PrintLine(fileNO, "     3")

                        PrintLine(fileNO, " 10")

                        PrintLine(fileNO, CadData(lineK, 1) - (diffY * KankakuDXF) - DxfWidthX(0))
                        PrintLine(fileNO, " 20")
                        PrintLine(fileNO, CadData(lineK, 2) + (diffX * KankakuDXF) - DxfWidthY(0))
                        PrintLine(fileNO, " 11")
                        PrintLine(fileNO, CadData(lineK, 3) - (diffY * KankakuDXF) - DxfWidthX(0))
                        PrintLine(fileNO, " 21")
                        PrintLine(fileNO, CadData(lineK, 4) + (diffX * KankakuDXF) - DxfWidthY(0))
                        PrintLine(fileNO, "  0")
                        ''//-------------------------------------------------
                    End If

                    ' TareKosiHyojiDXF is called only for type 74 records that were drawn, with
                    ' KabeNumber pointing at the current record.
                    KabeNumber = lineK
                    Call TareKosiHyojiDXF()
                End If
                ''//-------------------------------------------------
            ElseIf CadData(lineK, 8) = MMKai And CadData(lineK, 0) = 6 Then

                ''//基本架構記号
                WorkDataX = CadData(lineK, 1)
                ' Type 6 is a single point in columns 1 and 2. It gets the same duplicate check
                ' and square as a wall endpoint, but on layer "4" in color 4, and it is drawn
                ' regardless of TaiShindanKOHO.
                WorkDataY = CadData(lineK, 2)
                WorkDataJuhukuCHK = False
                Call JuhukuHasiraCHKDXF()
                If WorkDataJuhukuCHK = False Then
                Else

                    ' Uses the same four-edge order as the wall endpoint squares: top, bottom,
                    ' left, right.
                    For tenK = 1 To 4
                        PrintLine(fileNO, "LINE")

                        PrintLine(fileNO, "  8")
                        PrintLine(fileNO, "4")

                        PrintLine(fileNO, "  6")
                        PrintLine(fileNO, "CONTINUOUS")

                        PrintLine(fileNO, " 62")
                        PrintLine(fileNO, "     4")

                        PrintLine(fileNO, " 10")

                        If tenK = 4 Then
                            PrintLine(fileNO, CadData(lineK, 1) - DxfWidthX(0) + (DxfHasiraHaba / 2))
                        Else
                            PrintLine(fileNO, CadData(lineK, 1) - DxfWidthX(0) - (DxfHasiraHaba / 2))
                        End If

                        PrintLine(fileNO, " 20")
                        If tenK = 2 Then
                            PrintLine(fileNO, CadData(lineK, 2) - DxfWidthY(0) - (DxfHasiraHaba / 2))
                        Else
                            PrintLine(fileNO, CadData(lineK, 2) - DxfWidthY(0) + (DxfHasiraHaba / 2))
                        End If

                        PrintLine(fileNO, " 11")
                        If tenK = 3 Then
                            PrintLine(fileNO, CadData(lineK, 1) - DxfWidthX(0) - (DxfHasiraHaba / 2))
                        Else
                            PrintLine(fileNO, CadData(lineK, 1) - DxfWidthX(0) + (DxfHasiraHaba / 2))
                        End If

                        PrintLine(fileNO, " 21")
                        If tenK = 1 Then
                            PrintLine(fileNO, CadData(lineK, 2) - DxfWidthY(0) + (DxfHasiraHaba / 2))
                        Else
                            PrintLine(fileNO, CadData(lineK, 2) - DxfWidthY(0) - (DxfHasiraHaba / 2))
                        End If

                        PrintLine(fileNO, "  0")
                    Next
                End If

            ElseIf CadData(lineK, 8) = MMKai And CadData(lineK, 0) = 200 Then
                ' Column 10 picks the style, three LINE records each time. Values 0 to 3 use layer
                ' "20" in color 4, and values 4 to 7 use layer "21" in color 1. Any other value
                ' writes nothing.
                If CadData(lineK, 10) = 0 Or CadData(lineK, 10) = 4 Then
                    For tenK = 1 To 3
                        PrintLine(fileNO, "LINE")
                        PrintLine(fileNO, "  8")
                        If CadData(lineK, 10) = 0 Then
                            PrintLine(fileNO, "20")
                            PrintLine(fileNO, "  6")
                            PrintLine(fileNO, "CONTINUOUS")
                            PrintLine(fileNO, " 62")
                            PrintLine(fileNO, "     4")
                            PrintLine(fileNO, " 10")
                        Else
                            PrintLine(fileNO, "21")
                            PrintLine(fileNO, "  6")
                            PrintLine(fileNO, "CONTINUOUS")
                            PrintLine(fileNO, " 62")
                            PrintLine(fileNO, "     1")
                            PrintLine(fileNO, " 10")
                        End If
                        PrintLine(fileNO, "  0")
                    Next
                ElseIf CadData(lineK, 10) = 1 Or CadData(lineK, 10) = 5 Then
                    For tenK = 1 To 3
                        PrintLine(fileNO, "LINE")
                        PrintLine(fileNO, "  8")
                        If CadData(lineK, 10) = 1 Then
                            PrintLine(fileNO, "20")
                            PrintLine(fileNO, "  6")
                            PrintLine(fileNO, "CONTINUOUS")
                            PrintLine(fileNO, " 62")
                            PrintLine(fileNO, "     4")
                            PrintLine(fileNO, " 10")
                        Else
                            PrintLine(fileNO, "21")
                            PrintLine(fileNO, "  6")
                            PrintLine(fileNO, "CONTINUOUS")
                            PrintLine(fileNO, " 62")
                            PrintLine(fileNO, "     1")
                            PrintLine(fileNO, " 10")
                        End If
                        PrintLine(fileNO, "  0")
                    Next
                ElseIf CadData(lineK, 10) = 2 Or CadData(lineK, 10) = 6 Then
                    For tenK = 1 To 3
                        PrintLine(fileNO, "LINE")
                        PrintLine(fileNO, "  8")
                        If CadData(lineK, 10) = 2 Then
                            PrintLine(fileNO, "20")
                            PrintLine(fileNO, "  6")
                            PrintLine(fileNO, "CONTINUOUS")
                            PrintLine(fileNO, " 62")
                            PrintLine(fileNO, "     4")
                            PrintLine(fileNO, " 10")
                        Else
                            PrintLine(fileNO, "21")
                            PrintLine(fileNO, "  6")
                            PrintLine(fileNO, "CONTINUOUS")
                            PrintLine(fileNO, " 62")
                            PrintLine(fileNO, "     1")
                            PrintLine(fileNO, " 10")
                        End If
                        PrintLine(fileNO, "  0")
                    Next
                ElseIf CadData(lineK, 10) = 3 Or CadData(lineK, 10) = 7 Then
                    For tenK = 1 To 3
                        PrintLine(fileNO, "LINE")
                        PrintLine(fileNO, "  8")
                        If CadData(lineK, 10) = 3 Then
                            PrintLine(fileNO, "20")
                            PrintLine(fileNO, "  6")
                            PrintLine(fileNO, "CONTINUOUS")
                            PrintLine(fileNO, " 62")
                            PrintLine(fileNO, "     4")
                            PrintLine(fileNO, " 10")
                        Else
                            PrintLine(fileNO, "21")
                            PrintLine(fileNO, "  6")
                            PrintLine(fileNO, "CONTINUOUS")
                            PrintLine(fileNO, " 62")
                            PrintLine(fileNO, "     1")
                            PrintLine(fileNO, " 10")
                        End If
                        PrintLine(fileNO, "  0")
                    Next
                End If

            ElseIf CadData(lineK, 8) = MMKai And CadData(lineK, 0) = 201 Then
                ' Type 201 draws a diamond around the point in columns 1 and 2. When column 12 is
                ' 1, the vertices are at X ± 200 and Y ± 100, with each pass joining one long-axis
                ' tip to one short-axis tip.
                If CadData(lineK, 12) = 1 Then
                    For tenK = 1 To 4
                        PrintLine(fileNO, "LINE")
                        PrintLine(fileNO, "  8")
                        PrintLine(fileNO, "22")
                        PrintLine(fileNO, "  6")
                        PrintLine(fileNO, "CONTINUOUS")
                        PrintLine(fileNO, " 62")
                        PrintLine(fileNO, "     1")
                        PrintLine(fileNO, " 10")
                        If tenK = 1 Then
                            PrintLine(fileNO, CadData(lineK, 1) - DxfWidthX(0) - 200)
                            PrintLine(fileNO, " 20")
                            PrintLine(fileNO, CadData(lineK, 2) - DxfWidthY(0))
                            PrintLine(fileNO, " 11")
                            PrintLine(fileNO, CadData(lineK, 1) - DxfWidthX(0))
                            PrintLine(fileNO, " 21")
                            PrintLine(fileNO, CadData(lineK, 2) - DxfWidthY(0) + 100)
                        ElseIf tenK = 2 Then
                            PrintLine(fileNO, CadData(lineK, 1) - DxfWidthX(0) - 200)
                            PrintLine(fileNO, " 20")
                            PrintLine(fileNO, CadData(lineK, 2) - DxfWidthY(0))
                            PrintLine(fileNO, " 11")
                            PrintLine(fileNO, CadData(lineK, 1) - DxfWidthX(0))
                            PrintLine(fileNO, " 21")
                            PrintLine(fileNO, CadData(lineK, 2) - DxfWidthY(0) - 100)
                        ElseIf tenK = 3 Then
                            PrintLine(fileNO, CadData(lineK, 1) - DxfWidthX(0) + 200)
                            PrintLine(fileNO, " 20")
                            PrintLine(fileNO, CadData(lineK, 2) - DxfWidthY(0))
                            PrintLine(fileNO, " 11")
                            PrintLine(fileNO, CadData(lineK, 1) - DxfWidthX(0))
                            PrintLine(fileNO, " 21")
                            PrintLine(fileNO, CadData(lineK, 2) - DxfWidthY(0) + 100)
                        ElseIf tenK = 4 Then
                            PrintLine(fileNO, CadData(lineK, 1) - DxfWidthX(0) + 200)
                            PrintLine(fileNO, " 20")
                            PrintLine(fileNO, CadData(lineK, 2) - DxfWidthY(0))
                            PrintLine(fileNO, " 11")
                            PrintLine(fileNO, CadData(lineK, 1) - DxfWidthX(0))
                            PrintLine(fileNO, " 21")
                            PrintLine(fileNO, CadData(lineK, 2) - DxfWidthY(0) - 100)
                        End If
                        PrintLine(fileNO, "  0")
                    Next
                ElseIf CadData(lineK, 12) = 2 Then
                    ' When column 12 is 2, the diamond is turned upright: tips at Y ± 200 and X ±
                    ' 100.
                    For tenK = 1 To 4
                        PrintLine(fileNO, "LINE")
                        PrintLine(fileNO, "  8")
                        PrintLine(fileNO, "22")
                        PrintLine(fileNO, "  6")
                        PrintLine(fileNO, "CONTINUOUS")
                        PrintLine(fileNO, " 62")
                        PrintLine(fileNO, "     1")
                        PrintLine(fileNO, " 10")
                        If tenK = 1 Then
                            PrintLine(fileNO, CadData(lineK, 1) - DxfWidthX(0))
                            PrintLine(fileNO, " 20")
                            PrintLine(fileNO, CadData(lineK, 2) - DxfWidthY(0) - 200)
                            PrintLine(fileNO, " 11")
                            PrintLine(fileNO, CadData(lineK, 1) - DxfWidthX(0) + 100)
                            PrintLine(fileNO, " 21")
                            PrintLine(fileNO, CadData(lineK, 2) - DxfWidthY(0))
                        ElseIf tenK = 2 Then
                            PrintLine(fileNO, CadData(lineK, 1) - DxfWidthX(0))
                            PrintLine(fileNO, " 20")
                            PrintLine(fileNO, CadData(lineK, 2) - DxfWidthY(0) - 200)
                            PrintLine(fileNO, " 11")
                            PrintLine(fileNO, CadData(lineK, 1) - DxfWidthX(0) - 100)
                            PrintLine(fileNO, " 21")
                            PrintLine(fileNO, CadData(lineK, 2) - DxfWidthY(0))
                        ElseIf tenK = 3 Then
                            PrintLine(fileNO, CadData(lineK, 1) - DxfWidthX(0))
                            PrintLine(fileNO, " 20")
                            PrintLine(fileNO, CadData(lineK, 2) - DxfWidthY(0) + 200)
                            PrintLine(fileNO, " 11")
                            PrintLine(fileNO, CadData(lineK, 1) - DxfWidthX(0) + 100)
                            PrintLine(fileNO, " 21")
                            PrintLine(fileNO, CadData(lineK, 2) - DxfWidthY(0))
                        ElseIf tenK = 4 Then
                            PrintLine(fileNO, CadData(lineK, 1) - DxfWidthX(0))
                            PrintLine(fileNO, " 20")
                            PrintLine(fileNO, CadData(lineK, 2) - DxfWidthY(0) + 200)
                            PrintLine(fileNO, " 11")
                            PrintLine(fileNO, CadData(lineK, 1) - DxfWidthX(0) - 100)
                            PrintLine(fileNO, " 21")
                            PrintLine(fileNO, CadData(lineK, 2) - DxfWidthY(0))
                        End If
                        PrintLine(fileNO, "  0")
                    Next
                Else
                    ' Any other column 12 value orients the diamond along the direction from
                    ' (column 26, column 27) to (column 28, column 29). Only that direction is
                    ' used; the diamond stays centered on columns 1 and 2.
                    diffX = CadData(lineK, 28) - CadData(lineK, 26)
                    diffY = CadData(lineK, 29) - CadData(lineK, 27)
                    ' Normalises the direction. For example, (0,0) to (3,4) gives dirX = 0.6 and
                    ' dirY = 0.8.
                    dirX = diffX / Math.Sqrt(diffX ^ 2 + diffY ^ 2)
                    dirY = diffY / Math.Sqrt(diffX ^ 2 + diffY ^ 2)
                    For tenK = 1 To 4
                        PrintLine(fileNO, "LINE")
                        PrintLine(fileNO, "  8")
                        PrintLine(fileNO, "22")
                        PrintLine(fileNO, "  6")
                        PrintLine(fileNO, "CONTINUOUS")
                        PrintLine(fileNO, " 62")
                        PrintLine(fileNO, "     1")
                        PrintLine(fileNO, " 10")
                        If tenK = 1 Then
                            ' Long tips lie at ±200 along (dirX, dirY), and short tips at ±100
                            ' along the perpendicular (dirY, -dirX). In the example the long tip
                            ' offset is (120,160) and the short tip offset is (80,-60).
                            PrintLine(fileNO, CadData(lineK, 1) - DxfWidthX(0) - 200 * dirX)
                            PrintLine(fileNO, " 20")
                            PrintLine(fileNO, CadData(lineK, 2) - DxfWidthY(0) - 200 * dirY)
                            PrintLine(fileNO, " 11")
                            PrintLine(fileNO, CadData(lineK, 1) - DxfWidthX(0) + 100 * dirY)
                            PrintLine(fileNO, " 21")
                            PrintLine(fileNO, CadData(lineK, 2) - DxfWidthY(0) - 100 * dirX)
                        ElseIf tenK = 2 Then
                            PrintLine(fileNO, CadData(lineK, 1) - DxfWidthX(0) - 200 * dirX)
                            PrintLine(fileNO, " 20")
                            PrintLine(fileNO, CadData(lineK, 2) - DxfWidthY(0) - 200 * dirY)
                            PrintLine(fileNO, " 11")
                            PrintLine(fileNO, CadData(lineK, 1) - DxfWidthX(0) - 100 * dirY)
                            PrintLine(fileNO, " 21")
                            PrintLine(fileNO, CadData(lineK, 2) - DxfWidthY(0) + 100 * dirX)
                        ElseIf tenK = 3 Then
                            PrintLine(fileNO, CadData(lineK, 1) - DxfWidthX(0) + 200 * dirX)
                            PrintLine(fileNO, " 20")
                            PrintLine(fileNO, CadData(lineK, 2) - DxfWidthY(0) + 200 * dirY)
                            PrintLine(fileNO, " 11")
                            PrintLine(fileNO, CadData(lineK, 1) - DxfWidthX(0) + 100 * dirY)
                            PrintLine(fileNO, " 21")
                            PrintLine(fileNO, CadData(lineK, 2) - DxfWidthY(0) - 100 * dirX)
                        ElseIf tenK = 4 Then
                            PrintLine(fileNO, CadData(lineK, 1) - DxfWidthX(0) + 200 * dirX)
                            PrintLine(fileNO, " 20")
                            PrintLine(fileNO, CadData(lineK, 2) - DxfWidthY(0) + 200 * dirY)
                            PrintLine(fileNO, " 11")
                            PrintLine(fileNO, CadData(lineK, 1) - DxfWidthX(0) - 100 * dirY)
                            PrintLine(fileNO, " 21")
                            PrintLine(fileNO, CadData(lineK, 2) - DxfWidthY(0) + 100 * dirX)
                        End If
                        PrintLine(fileNO, "  0")
                    Next
                End If
            End If
        Next

        ' Both routines are called after all records and before the section is closed, while
        ' fileNO is still open.
        Call HeyaHyojiDXF()
        Call SankakuPaintDXF2()

        ' The last entity's trailing "  0" introduces this ENDSEC. Another "  0" then introduces
        ' the EOF marker.
        PrintLine(fileNO, "ENDSEC")
        PrintLine(fileNO, "  0")
        PrintLine(fileNO, "EOF")

        ' The file must be closed before the copy below, or the copy would read a partly flushed
        ' file.
        FileClose(fileNO)

        ' True only on the Templates route, where the file was written under fDir and must now be
        ' moved to the path chosen in the dialog.
        If fFUL = fDir Then
            ' Any existing file at the destination is removed first, so the copy that follows does
            ' not meet an existing file.
            If Dir(sFileName_dxf) <> "" Then
                System.IO.File.Delete(sFileName_dxf)
            End If

            ' Both paths copy and then delete the temporary file. FozonHenkoChk2 selects between
            ' the System.IO calls with overwrite enabled and the Visual Basic FileCopy and Kill
            ' calls.
            If FozonHenkoChk2 = True Then
                System.IO.File.Copy(fDir, sFileName_dxf, True)
                System.IO.File.Delete(fDir)
            Else
                FileCopy(fDir, sFileName_dxf)
                Kill(fDir)
            End If

        End If

        ' Restores the normal cursor once the file is in its final place.
        Cursor.Current = Cursors.Default
    End Sub

End Class
