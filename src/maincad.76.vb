' Reads the DXF text file picked in OpenFileDialog1 and loads its LINE, CIRCLE and TEXT/MTEXT
' entities into DxfData1, DxfData2 or DxfData3. Kaisu picks the array, and rows are stored only
' while JikuHyoji is 0. The read loop is a line-by-line state machine: a group-code line arms a
' flag, and the value line after it is stored in the row of the entity being parsed. After the
' file is closed, the same rows are scanned for their coordinate extents, DXF_GentenIchi picks an
' origin, every stored point is shifted by it, and DxfWidthY and DxfHeightY receive the shifted
' span. For Kaisu 2 and 3, text rows whose string is DxfMojiSu characters or longer are then
' removed and the rest compacted.
Imports Microsoft.VisualBasic.PowerPacks


Partial Public Class maincad
    Inherits System.Windows.Forms.Form




    'DXFファイルの読込
    Private Sub data_readDXF()

        ' inMsg holds the current line and prevMsg the one before it, so an entity name counts
        ' only when it follows a group code 0 line; prevMsg starts empty, so the very first line
        ' can never be taken as an entity name.
        Dim inMsg As String
        Dim prevMsg As String = ""
        Dim dd As Double
        Dim nn As Integer
        ' These flags are the parser state: iikale, Circleflag and TEXTflag mark which entity is
        ' open, and the others are one-shot flags set by a group-code line and cleared once the
        ' value line after it has been consumed.
        Dim iikale As Boolean
        Dim Circleflag As Boolean
        Dim shuseki As Boolean
        Dim TEXTflag As Boolean
        Dim ote_Color As Boolean
        Dim yoko_c As Boolean
        Dim yoko_m As Boolean
        Dim tate_c As Boolean
        Dim tate_m As Boolean
        Dim Line_Color As Boolean
        Dim mozi_dou As Boolean
        Dim hiddenrine As Boolean
        Dim hiddenmozi As Boolean
        Dim fontcode As String
        ' After reading, xmaxzz holds the largest and ymaxzz the smallest value seen in columns 2
        ' and 4, while Xbs holds the largest and Ybs the smallest in columns 1 and 3; with no rows
        ' they stay 0.
        Dim xmaxzz As Double
        Dim ymaxzz As Double
        Dim Xbs As Double
        Dim Ybs As Double
        ' TeTen is later subtracted from columns 1 and 3 and SeTen from columns 2 and 4 of each
        ' row; both stay 0 when DXF_GentenIchi is not 0 to 4, so the coordinates are left
        ' unshifted.
        Dim TeTen As Double
        Dim SeTen As Double

        xmaxzz = 0
        ymaxzz = 0
        Xbs = 0
        Ybs = 0
        TeTen = 0
        SeTen = 0

        ' Scratch table for the compaction pass at the end; rows 1 to 1000 cover the capped entity
        ' count and columns 0 to 9 hold one full row, while row 0 is not used because rows are
        ' numbered from 1.
        Dim Temp(1000, 9) As Object
        Dim varl As Double
        Dim yoko_moji As String


        ' A runtime error from here on jumps to the handler at the end, which closes the file and
        ' restores the cursor without a message; rows already written stay in the arrays, and the
        ' count variables keep their earlier values if the error hit before they were set.
        On Error GoTo dxftomaincad_err
        YomiChk = 2

        ' The wait cursor is reset to Default on each exit path: the missing-file branch, the
        ' normal end and the error handler.
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        Circleflag = False
        yoko_c = False
        Line_Color = False
        mozi_dou = False
        TEXTflag = False
        iikale = False
        yoko_m = False
        tate_c = False
        tate_m = False
        shuseki = False
        hiddenrine = False
        hiddenmozi = False
        nn = 0

        ' Only the path already chosen in OpenFileDialog1 is read; this method does not open the
        ' dialog itself.
        yoko_moji = OpenFileDialog1.FileName

        '存在するか調べる
        If Dir(yoko_moji) = "" Then
            ' When Dir finds no matching file, the method returns here before opening anything, so
            ' the arrays and counts keep their earlier contents.
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
            MessageBox.Show("ファイルがありません。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        '存在し有ればオープン
        fileNO = FreeFile()
        ' fileNO is a class-level file number taken from FreeFile; it is closed after the read
        ' loop or in the error handler.
        FileOpen(fileNO, yoko_moji, OpenMode.Input)
        Dim dxfloop1_err As Integer

        '　終わりまでループ
        Do Until EOF(fileNO)
            '   データの１行を読込
            inMsg = LineInput(fileNO)
            '   読み込んだのは何？
            If iikale = False And Circleflag = False And TEXTflag = False And Trim(prevMsg) = "0" Then
                ' A new entity is recognised only when no entity is open and the previous line was
                ' group code 0 (Trim accepts padded forms such as "  0"). The name is compared
                ' after UCase, so "line" and "LINE" both match. Any other entity name leaves all
                ' three flags off, so its group codes are skipped until the next recognised name.
                If UCase(inMsg) = "LINE" Then
                    '       線分なら・・・
                    iikale = True
                    ' Opening one kind clears the other two flags, so only one entity is parsed at
                    ' a time.
                    Circleflag = False
                    TEXTflag = False
                    '           カウント
                    nn = nn + 1
                    ' 表示データの数の制限          
                    If nn = 1001 Then
                        ' nn is incremented before this check, so the 1001st entity trips the cap:
                        ' nn goes back to 1000, nothing is written for that entity, and Exit Do
                        ' ends reading early but still closes the file and post-processes the
                        ' first 1000 rows.
                        MsgBox("読込ＤＡＴＡが、許容制限を越えました。" & vbCrLf & vbCrLf & "全ては表示されません。", vbInformation, "読込制限")
                        nn = 1000
                        Exit Do
                    End If
                    '           画面へ（省略）
                    If JikuHyoji = 1 Then
                        '               '座標なし
                    ElseIf (JikuHyoji = 2) Then
                        '               '座標変換あり
                    Else
                        If JikuHyoji = 0 And Kaisu = 1 Then
                            ' Column 0 records the entity kind: 1 for LINE, 2 for CIRCLE, 3 for
                            ' TEXT or MTEXT. Only column 0 is written here, so the other columns
                            ' of the row keep whatever an earlier read left there until the
                            ' matching group code arrives. With JikuHyoji 1 or 2 the entity is
                            ' counted but nothing is stored.
                            DxfData1(nn, 0) = 1
                        ElseIf JikuHyoji = 0 And Kaisu = 2 Then
                            DxfData2(nn, 0) = 1
                        ElseIf JikuHyoji = 0 And Kaisu = 3 Then
                            DxfData3(nn, 0) = 1
                        End If
                    End If
                ElseIf UCase(inMsg) = "CIRCLE" Then
                    '       円なら・・・
                    iikale = False
                    Circleflag = True
                    TEXTflag = False
                    '            カウント
                    nn = nn + 1
                    ' 表示データの数の制限          
                    If nn = 1001 Then
                        MsgBox("読込ＤＡＴＡが、許容制限を越えました。" & vbCrLf & vbCrLf & "全ては表示されません。", vbInformation, "読込制限")
                        nn = 1000
                        Exit Do
                    End If
                    '           画面へ（省略）
                    If JikuHyoji = 1 Then
                        '               '座標なし
                    ElseIf (JikuHyoji = 2) Then
                        '               '座標変換あり
                    Else
                        If JikuHyoji = 0 And Kaisu = 1 Then
                            ' CIRCLE rows are tagged 2; their column 3 later takes the radius
                            ' instead of an end point.
                            DxfData1(nn, 0) = 2
                        ElseIf JikuHyoji = 0 And Kaisu = 2 Then
                            DxfData2(nn, 0) = 2
                        ElseIf JikuHyoji = 0 And Kaisu = 3 Then
                            DxfData3(nn, 0) = 2
                        End If
                    End If
                ElseIf UCase(inMsg) = "TEXT" Or UCase(inMsg) = "MTEXT" Then
                    ' TEXT and MTEXT share kind 3 and the same parsing; column 3 takes the height
                    ' and column 6 the text string.
                    iikale = False
                    Circleflag = False
                    TEXTflag = True
                    '            カウント
                    nn = nn + 1
                    ' 表示データの数の制限          
                    If nn = 1001 Then
                        MsgBox("読込ＤＡＴＡが、許容制限を越えました。" & vbCrLf & vbCrLf & "全ては表示されません。", vbInformation, "読込制限")
                        nn = 1000
                        Exit Do
                    End If
                    '           画面へ（省略）
                    If JikuHyoji = 1 Then
                        '               '座標なし
                    ElseIf (JikuHyoji = 2) Then
                        '               '座標変換あり
                    Else
                        If JikuHyoji = 0 And Kaisu = 1 Then
                            DxfData1(nn, 0) = 3
                        ElseIf JikuHyoji = 0 And Kaisu = 2 Then
                            DxfData2(nn, 0) = 3
                        ElseIf JikuHyoji = 0 And Kaisu = 3 Then
                            DxfData3(nn, 0) = 3
                        End If
                    End If
                Else

                End If

            End If

            ' LINE attributes come from DXF group codes: 6 linetype name, 62 colour number, 10/20
            ' start point, 11/21 end point. Codes are matched as the exact padded strings in the
            ' file, such as "  6" and " 10", so code lines padded differently are not recognised.
            If iikale Then
                ' Group code 6 arms Line_Color, so the next line is read as the linetype name.
                If inMsg = "  6" Then    '線分
                    Line_Color = True  '線の種類　色有り
                Else
                    If Line_Color = True Then
                        ' Linetype names map to a number in column 6: HIDDEN, DASHED2 and DASHED3
                        ' give 1; DOT and DASHED1 give 2; CENTER, CENTER1, CENTER2 and DASHDOT
                        ' give 3; DIVIDE, PHANTOM1 and PHANTOM2 give 4. Unlike the entity name
                        ' test, this comparison is case-sensitive.
                        If inMsg = "HIDDEN" Or inMsg = "DASHED2" Or inMsg = "DASHED3" Then
                            If JikuHyoji = 1 Then
                                '                           '座標なし
                            ElseIf JikuHyoji = 0 And Kaisu = 1 Then
                                DxfData1(nn, 6) = 1
                            ElseIf JikuHyoji = 0 And Kaisu = 2 Then
                                DxfData2(nn, 6) = 1
                            ElseIf JikuHyoji = 0 And Kaisu = 3 Then
                                DxfData3(nn, 6) = 1
                            End If
                        ElseIf inMsg = "DOT" Or inMsg = "DASHED1" Then
                            If JikuHyoji = 1 Then
                                '                           '座標なし
                            ElseIf JikuHyoji = 0 And Kaisu = 1 Then
                                DxfData1(nn, 6) = 2
                            ElseIf JikuHyoji = 0 And Kaisu = 2 Then
                                DxfData2(nn, 6) = 2
                            ElseIf JikuHyoji = 0 And Kaisu = 3 Then
                                DxfData3(nn, 6) = 2
                            End If
                        ElseIf inMsg = "CENTER" Or inMsg = "CENTER1" Or inMsg = "CENTER2" Or inMsg = "DASHDOT" Then
                            If JikuHyoji = 1 Then
                                '                           '座標なし
                            ElseIf JikuHyoji = 0 And Kaisu = 1 Then
                                DxfData1(nn, 6) = 3
                            ElseIf JikuHyoji = 0 And Kaisu = 2 Then
                                DxfData2(nn, 6) = 3
                            ElseIf JikuHyoji = 0 And Kaisu = 3 Then
                                DxfData3(nn, 6) = 3
                            End If
                        ElseIf inMsg = "DIVIDE" Or (inMsg = "PHANTOM1") Or (inMsg = "PHANTOM2") Then
                            If JikuHyoji = 1 Then
                                '                           '座標なし
                            ElseIf JikuHyoji = 0 And Kaisu = 1 Then
                                DxfData1(nn, 6) = 4
                            ElseIf JikuHyoji = 0 And Kaisu = 2 Then
                                DxfData2(nn, 6) = 4
                            ElseIf JikuHyoji = 0 And Kaisu = 3 Then
                                DxfData3(nn, 6) = 4
                            End If
                        Else
                            ' Any other linetype name, such as CONTINUOUS, stores 0.
                            If JikuHyoji = 1 Then
                                '                           '座標なし
                            ElseIf JikuHyoji = 0 And Kaisu = 1 Then
                                DxfData1(nn, 6) = 0
                            ElseIf JikuHyoji = 0 And Kaisu = 2 Then
                                DxfData2(nn, 6) = 0
                            ElseIf JikuHyoji = 0 And Kaisu = 3 Then
                                DxfData3(nn, 6) = 0
                            End If
                        End If

                        ' Cleared after one value line, so the linetype is read once for each
                        ' group code 6.
                        Line_Color = False
                    ElseIf inMsg = " 62" Then
                        ' Group code 62 arms mozi_dou, so the colour number after it is consumed
                        ' here and cannot be mistaken for another group code.
                        mozi_dou = True
                    ElseIf mozi_dou = True Then
                        ' Val turns the colour line into a number, giving 0 for non-numeric text;
                        ' every branch leaves the arrays untouched, so the colour is read but not
                        ' stored.
                        If Val(inMsg) = 5 Then
                            '                   '座標なし
                            If JikuHyoji = 1 Then

                            End If
                        ElseIf Val(inMsg) = 3 Then
                            '               '座標なし
                            If JikuHyoji = 1 Then

                            End If
                        ElseIf Val(inMsg) = 4 Then
                            '               '座標なし
                            If JikuHyoji = 1 Then

                            End If
                        ElseIf Val(inMsg) = 1 Then
                            '               '座標なし
                            If JikuHyoji = 1 Then

                            End If
                        ElseIf Val(inMsg) = 6 Then
                            '               '座標なし
                            If JikuHyoji = 1 Then

                            End If
                        ElseIf Val(inMsg) = 2 Then
                            '               '座標なし
                            If JikuHyoji = 1 Then

                            End If
                        Else
                            '               '座標なし
                            If JikuHyoji = 1 Then

                            End If
                        End If
                        ' Cleared so that only the single line after group code 62 is treated as
                        ' the colour.
                        mozi_dou = False
                    ElseIf inMsg = " 10" Then '線分
                        ' Group code 10 comes before the start X value.
                        yoko_c = True
                    ElseIf yoko_c = True Then ''開始横座標
                        If JikuHyoji = 1 Then
                            '                   '座標なし
                        ElseIf JikuHyoji = 0 And Kaisu = 1 Then
                            ' Coordinates are cut to one decimal toward zero: "12.37" becomes
                            ' Fix(123.7) / 10 = 12.3, and "-12.37" becomes Fix(-123.7) / 10 =
                            ' -12.3. Column 1 holds the start X.
                            DxfData1(nn, 1) = Fix(Val(inMsg) * 10) / 10
                        ElseIf JikuHyoji = 0 And Kaisu = 2 Then
                            DxfData2(nn, 1) = Fix(Val(inMsg) * 10) / 10
                        ElseIf JikuHyoji = 0 And Kaisu = 3 Then
                            DxfData3(nn, 1) = Fix(Val(inMsg) * 10) / 10
                        End If
                        ' Each armed flag is cleared after its one value line, so a group code
                        ' affects only the line that follows it.
                        yoko_c = False
                    ElseIf inMsg = " 20" Then '開始縦座標
                        tate_c = True
                    ElseIf tate_c = True Then
                        If JikuHyoji = 1 Then
                            '                   '座標なし
                        ElseIf JikuHyoji = 0 And Kaisu = 1 Then
                            ' Column 2 holds the start Y, truncated the same way.
                            DxfData1(nn, 2) = Fix(Val(inMsg) * 10) / 10
                        ElseIf JikuHyoji = 0 And Kaisu = 2 Then
                            DxfData2(nn, 2) = Fix(Val(inMsg) * 10) / 10
                        ElseIf JikuHyoji = 0 And Kaisu = 3 Then
                            DxfData3(nn, 2) = Fix(Val(inMsg) * 10) / 10
                        End If
                        tate_c = False
                    ElseIf inMsg = " 11" Then  '終点横座標
                        yoko_m = True
                    ElseIf yoko_m = True Then
                        If JikuHyoji = 1 Then
                            '                   '座標なし
                        ElseIf JikuHyoji = 0 And Kaisu = 1 Then
                            ' Column 3 holds the end X from group code 11.
                            DxfData1(nn, 3) = Fix(Val(inMsg) * 10) / 10
                        ElseIf JikuHyoji = 0 And Kaisu = 2 Then
                            DxfData2(nn, 3) = Fix(Val(inMsg) * 10) / 10
                        ElseIf JikuHyoji = 0 And Kaisu = 3 Then
                            DxfData3(nn, 3) = Fix(Val(inMsg) * 10) / 10
                        End If
                        yoko_m = False
                    ElseIf inMsg = " 21" Then '終点縦座標
                        tate_m = True
                    ElseIf tate_m = True Then
                        If JikuHyoji = 1 Then
                            '                   '座標なし
                        ElseIf JikuHyoji = 0 And Kaisu = 1 Then
                            ' Column 4 holds the end Y from group code 21.
                            DxfData1(nn, 4) = Fix(Val(inMsg) * 10) / 10
                        ElseIf JikuHyoji = 0 And Kaisu = 2 Then
                            DxfData2(nn, 4) = Fix(Val(inMsg) * 10) / 10
                        ElseIf JikuHyoji = 0 And Kaisu = 3 Then
                            DxfData3(nn, 4) = Fix(Val(inMsg) * 10) / 10
                        End If
                        tate_m = False
                        ' Group code 21 closes the LINE, so later codes of the same entity are
                        ' ignored and a new entity name can be recognised. If a LINE never
                        ' supplies code 21, it stays open and the coordinates of the entities that
                        ' follow overwrite this same row.
                        iikale = False
                    End If
                End If
            ElseIf Circleflag = True Then
                ' CIRCLE parsing repeats the LINE rules for codes 6, 62, 10 and 20; group code 40
                ' is read as the radius and ends the entity.
                If inMsg = "  6" Then    '線分
                    Line_Color = True  '線の種類　色有り
                Else
                    If Line_Color = True Then
                        ' Same linetype-to-number mapping as for LINE, stored in column 6 of the
                        ' circle row.
                        If inMsg = "HIDDEN" Or inMsg = "DASHED2" Or inMsg = "DASHED3" Then
                            If JikuHyoji = 1 Then
                                '                           '座標なし
                            ElseIf JikuHyoji = 0 And Kaisu = 1 Then
                                DxfData1(nn, 6) = 1
                            ElseIf JikuHyoji = 0 And Kaisu = 2 Then
                                DxfData2(nn, 6) = 1
                            ElseIf JikuHyoji = 0 And Kaisu = 3 Then
                                DxfData3(nn, 6) = 1
                            End If
                        ElseIf inMsg = "DOT" Or inMsg = "DASHED1" Then
                            If JikuHyoji = 1 Then
                                '                           '座標なし
                            ElseIf JikuHyoji = 0 And Kaisu = 1 Then
                                DxfData1(nn, 6) = 2
                            ElseIf JikuHyoji = 0 And Kaisu = 2 Then
                                DxfData2(nn, 6) = 2
                            ElseIf JikuHyoji = 0 And Kaisu = 3 Then
                                DxfData3(nn, 6) = 2
                            End If
                        ElseIf inMsg = "CENTER" Or inMsg = "CENTER1" Or inMsg = "CENTER2" Or inMsg = "DASHDOT" Then
                            If JikuHyoji = 1 Then
                                '                           '座標なし
                            ElseIf JikuHyoji = 0 And Kaisu = 1 Then
                                DxfData1(nn, 6) = 3
                            ElseIf JikuHyoji = 0 And Kaisu = 2 Then
                                DxfData2(nn, 6) = 3
                            ElseIf JikuHyoji = 0 And Kaisu = 3 Then
                                DxfData3(nn, 6) = 3
                            End If
                        ElseIf inMsg = "DIVIDE" Or (inMsg = "PHANTOM1") Or (inMsg = "PHANTOM2") Then
                            If JikuHyoji = 1 Then
                                '                           '座標なし
                            ElseIf JikuHyoji = 0 And Kaisu = 1 Then
                                DxfData1(nn, 6) = 4
                            ElseIf JikuHyoji = 0 And Kaisu = 2 Then
                                DxfData2(nn, 6) = 4
                            ElseIf JikuHyoji = 0 And Kaisu = 3 Then
                                DxfData3(nn, 6) = 4
                            End If
                        Else
                            If JikuHyoji = 1 Then
                                '                           '座標なし
                            ElseIf JikuHyoji = 0 And Kaisu = 1 Then
                                DxfData1(nn, 6) = 0
                            ElseIf JikuHyoji = 0 And Kaisu = 2 Then
                                DxfData2(nn, 6) = 0
                            ElseIf JikuHyoji = 0 And Kaisu = 3 Then
                                DxfData3(nn, 6) = 0
                            End If
                        End If

                        Line_Color = False
                    ElseIf inMsg = " 62" Then
                        mozi_dou = True
                    ElseIf mozi_dou = True Then
                        If Val(inMsg) = 5 Then
                            '                   '座標なし
                            If JikuHyoji = 1 Then

                            End If
                        ElseIf Val(inMsg) = 3 Then
                            '               '座標なし
                            If JikuHyoji = 1 Then

                            End If
                        ElseIf Val(inMsg) = 4 Then
                            '               '座標なし
                            If JikuHyoji = 1 Then

                            End If
                        ElseIf Val(inMsg) = 1 Then
                            '               '座標なし
                            If JikuHyoji = 1 Then

                            End If
                        ElseIf Val(inMsg) = 6 Then
                            '               '座標なし
                            If JikuHyoji = 1 Then

                            End If
                        ElseIf Val(inMsg) = 2 Then
                            '               '座標なし
                            If JikuHyoji = 1 Then

                            End If
                        Else
                            '               '座標なし
                            If JikuHyoji = 1 Then

                            End If
                        End If
                        mozi_dou = False
                    ElseIf inMsg = " 10" Then '線分
                        yoko_c = True
                    ElseIf yoko_c = True Then ''開始横座標
                        If JikuHyoji = 1 Then
                            '                   '座標なし
                        ElseIf JikuHyoji = 0 And Kaisu = 1 Then
                            ' Column 1 holds the centre X and column 2 the centre Y, both
                            ' truncated to one decimal toward zero.
                            DxfData1(nn, 1) = Fix(Val(inMsg) * 10) / 10
                        ElseIf JikuHyoji = 0 And Kaisu = 2 Then
                            DxfData2(nn, 1) = Fix(Val(inMsg) * 10) / 10
                        ElseIf JikuHyoji = 0 And Kaisu = 3 Then
                            DxfData3(nn, 1) = Fix(Val(inMsg) * 10) / 10
                        End If
                        yoko_c = False
                    ElseIf inMsg = " 20" Then '開始縦座標
                        tate_c = True
                    ElseIf tate_c = True Then
                        If JikuHyoji = 1 Then
                            '                   '座標なし
                        ElseIf JikuHyoji = 0 And Kaisu = 1 Then
                            DxfData1(nn, 2) = Fix(Val(inMsg) * 10) / 10
                        ElseIf JikuHyoji = 0 And Kaisu = 2 Then
                            DxfData2(nn, 2) = Fix(Val(inMsg) * 10) / 10
                        ElseIf JikuHyoji = 0 And Kaisu = 3 Then
                            DxfData3(nn, 2) = Fix(Val(inMsg) * 10) / 10
                        End If
                        tate_c = False
                    ElseIf inMsg = " 40" Then '半径
                        ' Group code 40 arms shuseki for the radius line that follows.
                        shuseki = True
                    ElseIf shuseki = True Then
                        If JikuHyoji = 1 Then
                            '                   '座標なし
                        ElseIf JikuHyoji = 0 And Kaisu = 1 Then
                            ' Column 3 holds the radius, truncated like the coordinates; the
                            ' origin shift later leaves it unchanged.
                            DxfData1(nn, 3) = Fix(Val(inMsg) * 10) / 10
                        ElseIf JikuHyoji = 0 And Kaisu = 2 Then
                            DxfData2(nn, 3) = Fix(Val(inMsg) * 10) / 10
                        ElseIf JikuHyoji = 0 And Kaisu = 3 Then
                            DxfData3(nn, 3) = Fix(Val(inMsg) * 10) / 10
                        End If
                        shuseki = False
                        ' Reading the radius closes the CIRCLE; a circle without group code 40
                        ' keeps Circleflag set, and the next entity's values land in this row.
                        Circleflag = False
                    End If
                End If
            ElseIf TEXTflag = True Then
                ' TEXT rows take no linetype; group codes 62, 10, 20, 40 and 1 are read, and group
                ' code 1 ends the entity.
                If inMsg = " 62" Then
                    mozi_dou = True
                ElseIf mozi_dou = True Then
                    If Val(inMsg) = 5 Then
                        '           '座標なし
                        If JikuHyoji = 1 Then

                        End If
                    ElseIf Val(inMsg) = 3 Then
                        '           '座標なし
                        If JikuHyoji = 1 Then

                        End If
                    ElseIf Val(inMsg) = 4 Then
                        '           '座標なし
                        If JikuHyoji = 1 Then

                        End If
                    ElseIf Val(inMsg) = 1 Then
                        '           '座標なし
                        If JikuHyoji = 1 Then

                        End If
                    ElseIf Val(inMsg) = 6 Then
                        '           '座標なし
                        If JikuHyoji = 1 Then

                        End If
                    ElseIf Val(inMsg) = 2 Then
                        '           '座標なし
                        If JikuHyoji = 1 Then

                        End If
                    Else
                        '           '座標なし
                        If JikuHyoji = 1 Then

                        End If
                    End If
                    mozi_dou = False
                ElseIf inMsg = " 10" Then '線分
                    yoko_c = True
                ElseIf yoko_c = True Then ''開始横座標
                    If JikuHyoji = 1 Then
                        '               '座標なし
                    ElseIf JikuHyoji = 0 And Kaisu = 1 Then
                        DxfData1(nn, 1) = Fix(Val(inMsg) * 10) / 10
                    ElseIf JikuHyoji = 0 And Kaisu = 2 Then
                        DxfData2(nn, 1) = Fix(Val(inMsg) * 10) / 10
                    ElseIf JikuHyoji = 0 And Kaisu = 3 Then
                        DxfData3(nn, 1) = Fix(Val(inMsg) * 10) / 10
                    End If
                    yoko_c = False

                ElseIf inMsg = " 20" Then '開始縦座標
                    tate_c = True
                ElseIf tate_c = True Then
                    If JikuHyoji = 1 Then
                        '               '座標なし
                    ElseIf JikuHyoji = 0 And Kaisu = 1 Then
                        ' Columns 1 and 2 hold the insertion point, truncated to one decimal.
                        DxfData1(nn, 2) = Fix(Val(inMsg) * 10) / 10
                    ElseIf JikuHyoji = 0 And Kaisu = 2 Then
                        DxfData2(nn, 2) = Fix(Val(inMsg) * 10) / 10
                    ElseIf JikuHyoji = 0 And Kaisu = 3 Then
                        DxfData3(nn, 2) = Fix(Val(inMsg) * 10) / 10
                    End If
                    tate_c = False
                ElseIf inMsg = " 40" Then '文字高さ
                    ' Here group code 40 is the text height.
                    shuseki = True
                ElseIf shuseki = True Then
                    If JikuHyoji = 1 Then
                        '               '座標なし
                    ElseIf JikuHyoji = 0 And Kaisu = 1 Then
                        ' Column 3 holds the height, truncated to one decimal and left unshifted
                        ' by the origin step.
                        DxfData1(nn, 3) = Fix(Val(inMsg) * 10) / 10
                    ElseIf JikuHyoji = 0 And Kaisu = 2 Then
                        DxfData2(nn, 3) = Fix(Val(inMsg) * 10) / 10
                    ElseIf JikuHyoji = 0 And Kaisu = 3 Then
                        DxfData3(nn, 3) = Fix(Val(inMsg) * 10) / 10
                    End If
                    shuseki = False
                ElseIf inMsg = "  1" Then '小文字名
                    ' Group code 1 arms hiddenmozi, so the next line is taken as the text content.
                    hiddenmozi = True
                ElseIf hiddenmozi = True Then
                    If JikuHyoji = 1 Then
                        '               '座標なし
                    ElseIf JikuHyoji = 0 And Kaisu = 1 Then
                        ' When the string contains both braces, the part after the first ";" is
                        ' kept and its last character dropped: "{\fA;ABC}" gives "ABC}" and then
                        ' "ABC". With braces but no ";", InStr returns 0, Mid starts at 1 and only
                        ' the last character is removed, so "{ABC}" gives "{ABC".
                        If InStr(inMsg, "{") > 0 And InStr(inMsg, "}") > 0 Then
                            fontcode = Mid(inMsg, InStr(inMsg, ";") + 1)
                            DxfData1(nn, 6) = Strings.Left(fontcode, Len(fontcode) - 1)
                        Else
                            ' A string without both braces is stored unchanged, so column 6 holds
                            ' a string for text rows but a linetype number for line and circle
                            ' rows.
                            DxfData1(nn, 6) = inMsg
                        End If
                    ElseIf JikuHyoji = 0 And Kaisu = 2 Then
                        If InStr(inMsg, "{") > 0 And InStr(inMsg, "}") > 0 Then
                            fontcode = Mid(inMsg, InStr(inMsg, ";") + 1)
                            DxfData2(nn, 6) = Strings.Left(fontcode, Len(fontcode) - 1)
                        Else
                            DxfData2(nn, 6) = inMsg
                        End If
                    ElseIf JikuHyoji = 0 And Kaisu = 3 Then
                        If InStr(inMsg, "{") > 0 And InStr(inMsg, "}") > 0 Then
                            fontcode = Mid(inMsg, InStr(inMsg, ";") + 1)
                            DxfData3(nn, 6) = Strings.Left(fontcode, Len(fontcode) - 1)
                        Else
                            DxfData3(nn, 6) = inMsg
                        End If
                    End If
                    ' Reading the content closes the TEXT entity; only the line after group code 1
                    ' is stored as the text.
                    hiddenmozi = False
                    TEXTflag = False
                End If
            End If

            ' prevMsg is updated last, so the entity test at the top of the next pass sees this
            ' line as the one before it.
            prevMsg = inMsg
        Loop

        ' The file is closed here both at end of file and after the 1000-entity cap.
        FileClose(fileNO)

        ' Post-processing also runs only for JikuHyoji 0, works only on the array picked by Kaisu,
        ' and uses the entity count nn as its row count.
        If JikuHyoji = 1 Then

        ElseIf JikuHyoji = 0 And Kaisu = 1 Then
            ' The stored row count is recorded before the extent scan; a file with no recognised
            ' entities gives 0, and the scan and shift loops do not run.
            DxfData1count = nn
            xmaxzz = 0
            ymaxzz = 0
            ' The first row seeds the four extents and later rows widen them. LINE rows contribute
            ' both end points, while CIRCLE and TEXT rows contribute only columns 1 and 2, so a
            ' radius or a text height does not enlarge the extents.
            For i = 1 To nn
                If i = 1 Then
                    ' For a line from (1, 2) to (5, 8), columns 2 and 4 are 2 and 8, giving xmaxzz
                    ' 8 and ymaxzz 2; columns 1 and 3 are 1 and 5, giving Xbs 5 and Ybs 1.
                    If DxfData1(i, 0) = 1 Then
                        If DxfData1(i, 2) < DxfData1(i, 4) Then
                            xmaxzz = DxfData1(i, 4)
                            ymaxzz = DxfData1(i, 2)
                        Else
                            xmaxzz = DxfData1(i, 2)
                            ymaxzz = DxfData1(i, 4)
                        End If
                        If DxfData1(i, 1) < DxfData1(i, 3) Then
                            Xbs = DxfData1(i, 3)
                            Ybs = DxfData1(i, 1)
                        Else
                            Xbs = DxfData1(i, 1)
                            Ybs = DxfData1(i, 3)
                        End If
                    Else
                        ' A first row that is not a line seeds both the maximum and the minimum
                        ' from its single point.
                        xmaxzz = DxfData1(i, 2)
                        ymaxzz = DxfData1(i, 2)
                        Xbs = DxfData1(i, 1)
                        Ybs = DxfData1(i, 1)
                    End If
                Else
                    ' Each pair is ordered first, so only its larger value can raise a maximum and
                    ' only its smaller value can lower a minimum.
                    If DxfData1(i, 0) = 1 Then
                        If DxfData1(i, 2) < DxfData1(i, 4) Then
                            If xmaxzz < DxfData1(i, 4) Then
                                xmaxzz = DxfData1(i, 4)
                            End If
                            If ymaxzz > DxfData1(i, 2) Then
                                ymaxzz = DxfData1(i, 2)
                            End If
                        Else
                            If xmaxzz < DxfData1(i, 2) Then
                                xmaxzz = DxfData1(i, 2)
                            End If
                            If ymaxzz > DxfData1(i, 4) Then
                                ymaxzz = DxfData1(i, 4)
                            End If
                        End If
                        If DxfData1(i, 1) < DxfData1(i, 3) Then
                            If Xbs < DxfData1(i, 3) Then
                                Xbs = DxfData1(i, 3)
                            End If
                            If Ybs > DxfData1(i, 1) Then
                                Ybs = DxfData1(i, 1)
                            End If
                        Else
                            If Xbs < DxfData1(i, 1) Then
                                Xbs = DxfData1(i, 1)
                            End If
                            If Ybs > DxfData1(i, 3) Then
                                Ybs = DxfData1(i, 3)
                            End If
                        End If
                    Else
                        If xmaxzz < DxfData1(i, 2) Then
                            xmaxzz = DxfData1(i, 2)
                        End If
                        If ymaxzz > DxfData1(i, 2) Then
                            ymaxzz = DxfData1(i, 2)
                        End If
                        If Xbs < DxfData1(i, 1) Then
                            Xbs = DxfData1(i, 1)
                        End If
                        If Ybs > DxfData1(i, 1) Then
                            Ybs = DxfData1(i, 1)
                        End If
                    End If
                End If
            Next i
            ' DXF_GentenIchi picks the extents that become the origin: 0 uses Ybs and xmaxzz, 1
            ' uses Xbs and xmaxzz, 2 uses Ybs and ymaxzz, 3 uses Xbs and ymaxzz, and 4 uses the
            ' midpoint of each pair. Each offset is truncated to one decimal toward zero.
            If DXF_GentenIchi = 0 Then
                TeTen = Fix(Ybs * 10) / 10
                SeTen = Fix(xmaxzz * 10) / 10
            ElseIf DXF_GentenIchi = 1 Then
                TeTen = Fix(Xbs * 10) / 10
                SeTen = Fix(xmaxzz * 10) / 10
            ElseIf DXF_GentenIchi = 2 Then
                TeTen = Fix(Ybs * 10) / 10
                SeTen = Fix(ymaxzz * 10) / 10
            ElseIf DXF_GentenIchi = 3 Then
                TeTen = Fix(Xbs * 10) / 10
                SeTen = Fix(ymaxzz * 10) / 10
            ElseIf DXF_GentenIchi = 4 Then
                ' With the example line alone, mode 4 gives TeTen = Fix((5 + 1) * 10 / 2) / 10 = 3
                ' and SeTen = Fix((8 + 2) * 10 / 2) / 10 = 5.
                TeTen = Fix(((Xbs + Ybs) * 10) / 2) / 10
                SeTen = Fix(((xmaxzz + ymaxzz) * 10) / 2) / 10
            End If
            ' DxfWidthY and DxfHeightY hold the extents measured from the new origin; in the mode
            ' 4 example they become (-2, 2) and (-3, 3). All three Kaisu branches write these same
            ' two arrays, so each read overwrites them.
            DxfWidthY(0) = Ybs - TeTen
            DxfWidthY(1) = Xbs - TeTen
            DxfHeightY(0) = ymaxzz - SeTen
            DxfHeightY(1) = xmaxzz - SeTen

            ' The shift subtracts TeTen from columns 1 and 3 and SeTen from columns 2 and 4;
            ' afterwards the mode 4 example line runs from (-2, -3) to (2, 3).
            For i = 1 To nn
                If DxfData1(i, 0) = 1 Then
                    DxfData1(i, 2) = DxfData1(i, 2) - SeTen
                    DxfData1(i, 4) = DxfData1(i, 4) - SeTen
                    DxfData1(i, 1) = DxfData1(i, 1) - TeTen
                    DxfData1(i, 3) = DxfData1(i, 3) - TeTen
                Else
                    ' Circle and text rows shift only their point in columns 1 and 2; column 3
                    ' holds a size and stays as read.
                    DxfData1(i, 2) = DxfData1(i, 2) - SeTen
                    DxfData1(i, 1) = DxfData1(i, 1) - TeTen
                End If
            Next i


        ElseIf JikuHyoji = 0 And Kaisu = 2 Then
            ' Same extent scan, origin choice and shift as for Kaisu 1, applied to DxfData2.
            DxfData2count = nn
            xmaxzz = 0
            ymaxzz = 0
            For i = 1 To nn
                If i = 1 Then
                    If DxfData2(i, 0) = 1 Then
                        If DxfData2(i, 2) < DxfData2(i, 4) Then
                            xmaxzz = DxfData2(i, 4)
                            ymaxzz = DxfData2(i, 2)
                        Else
                            xmaxzz = DxfData2(i, 2)
                            ymaxzz = DxfData2(i, 4)
                        End If
                        If DxfData2(i, 1) < DxfData2(i, 3) Then
                            Xbs = DxfData2(i, 3)
                            Ybs = DxfData2(i, 1)
                        Else
                            Xbs = DxfData2(i, 1)
                            Ybs = DxfData2(i, 3)
                        End If
                    Else
                        xmaxzz = DxfData2(i, 2)
                        ymaxzz = DxfData2(i, 2)
                        Xbs = DxfData2(i, 1)
                        Ybs = DxfData2(i, 1)
                    End If
                Else
                    If DxfData2(i, 0) = 1 Then
                        If DxfData2(i, 2) < DxfData2(i, 4) Then
                            If xmaxzz < DxfData2(i, 4) Then
                                xmaxzz = DxfData2(i, 4)
                            End If
                            If ymaxzz > DxfData2(i, 2) Then
                                ymaxzz = DxfData2(i, 2)
                            End If
                        Else
                            If xmaxzz < DxfData2(i, 2) Then
                                xmaxzz = DxfData2(i, 2)
                            End If
                            If ymaxzz > DxfData2(i, 4) Then
                                ymaxzz = DxfData2(i, 4)
                            End If
                        End If
                        If DxfData2(i, 1) < DxfData2(i, 3) Then
                            If Xbs < DxfData2(i, 3) Then
                                Xbs = DxfData2(i, 3)
                            End If
                            If Ybs > DxfData2(i, 1) Then
                                Ybs = DxfData2(i, 1)
                            End If
                        Else
                            If Xbs < DxfData2(i, 1) Then
                                Xbs = DxfData2(i, 1)
                            End If
                            If Ybs > DxfData2(i, 3) Then
                                Ybs = DxfData2(i, 3)
                            End If
                        End If
                    Else
                        If xmaxzz < DxfData2(i, 2) Then
                            xmaxzz = DxfData2(i, 2)
                        End If
                        If ymaxzz > DxfData2(i, 2) Then
                            ymaxzz = DxfData2(i, 2)
                        End If
                        If Xbs < DxfData2(i, 1) Then
                            Xbs = DxfData2(i, 1)
                        End If
                        If Ybs > DxfData2(i, 1) Then
                            Ybs = DxfData2(i, 1)
                        End If
                    End If
                End If
            Next i

            If DXF_GentenIchi = 0 Then
                TeTen = Fix(Ybs * 10) / 10
                SeTen = Fix(xmaxzz * 10) / 10
            ElseIf DXF_GentenIchi = 1 Then
                TeTen = Fix(Xbs * 10) / 10
                SeTen = Fix(xmaxzz * 10) / 10
            ElseIf DXF_GentenIchi = 2 Then
                TeTen = Fix(Ybs * 10) / 10
                SeTen = Fix(ymaxzz * 10) / 10
            ElseIf DXF_GentenIchi = 3 Then
                TeTen = Fix(Xbs * 10) / 10
                SeTen = Fix(ymaxzz * 10) / 10
            ElseIf DXF_GentenIchi = 4 Then
                TeTen = Fix(((Xbs + Ybs) * 10) / 2) / 10
                SeTen = Fix(((xmaxzz + ymaxzz) * 10) / 2) / 10
            End If
            DxfWidthY(0) = Ybs - TeTen
            DxfWidthY(1) = Xbs - TeTen
            DxfHeightY(0) = ymaxzz - SeTen
            DxfHeightY(1) = xmaxzz - SeTen

            For i = 1 To nn
                If DxfData2(i, 0) = 1 Then
                    DxfData2(i, 2) = DxfData2(i, 2) - SeTen
                    DxfData2(i, 4) = DxfData2(i, 4) - SeTen
                    DxfData2(i, 1) = DxfData2(i, 1) - TeTen
                    DxfData2(i, 3) = DxfData2(i, 3) - TeTen
                Else
                    DxfData2(i, 2) = DxfData2(i, 2) - SeTen
                    DxfData2(i, 1) = DxfData2(i, 1) - TeTen
                End If
            Next i

        ElseIf JikuHyoji = 0 And Kaisu = 3 Then
            ' Same extent scan, origin choice and shift as for Kaisu 1, applied to DxfData3.
            DxfData3count = nn
            xmaxzz = 0
            ymaxzz = 0
            For i = 1 To nn
                If i = 1 Then
                    If DxfData3(i, 0) = 1 Then
                        If DxfData3(i, 2) < DxfData3(i, 4) Then
                            xmaxzz = DxfData3(i, 4)
                            ymaxzz = DxfData3(i, 2)
                        Else
                            xmaxzz = DxfData3(i, 2)
                            ymaxzz = DxfData3(i, 4)
                        End If
                        If DxfData3(i, 1) < DxfData3(i, 3) Then
                            Xbs = DxfData3(i, 3)
                            Ybs = DxfData3(i, 1)
                        Else
                            Xbs = DxfData3(i, 1)
                            Ybs = DxfData3(i, 3)
                        End If
                    Else
                        xmaxzz = DxfData3(i, 2)
                        ymaxzz = DxfData3(i, 2)
                        Xbs = DxfData3(i, 1)
                        Ybs = DxfData3(i, 1)
                    End If
                Else
                    If DxfData3(i, 0) = 1 Then
                        If DxfData3(i, 2) < DxfData3(i, 4) Then
                            If xmaxzz < DxfData3(i, 4) Then
                                xmaxzz = DxfData3(i, 4)
                            End If
                            If ymaxzz > DxfData3(i, 2) Then
                                ymaxzz = DxfData3(i, 2)
                            End If
                        Else
                            If xmaxzz < DxfData3(i, 2) Then
                                xmaxzz = DxfData3(i, 2)
                            End If
                            If ymaxzz > DxfData3(i, 4) Then
                                ymaxzz = DxfData3(i, 4)
                            End If
                        End If
                        If DxfData3(i, 1) < DxfData3(i, 3) Then
                            If Xbs < DxfData3(i, 3) Then
                                Xbs = DxfData3(i, 3)
                            End If
                            If Ybs > DxfData3(i, 1) Then
                                Ybs = DxfData3(i, 1)
                            End If
                        Else
                            If Xbs < DxfData3(i, 1) Then
                                Xbs = DxfData3(i, 1)
                            End If
                            If Ybs > DxfData3(i, 3) Then
                                Ybs = DxfData3(i, 3)
                            End If
                        End If
                    Else
                        If xmaxzz < DxfData3(i, 2) Then
                            xmaxzz = DxfData3(i, 2)
                        End If
                        If ymaxzz > DxfData3(i, 2) Then
                            ymaxzz = DxfData3(i, 2)
                        End If
                        If Xbs < DxfData3(i, 1) Then
                            Xbs = DxfData3(i, 1)
                        End If
                        If Ybs > DxfData3(i, 1) Then
                            Ybs = DxfData3(i, 1)
                        End If
                    End If
                End If
            Next i
            If DXF_GentenIchi = 0 Then
                TeTen = Fix(Ybs * 10) / 10
                SeTen = Fix(xmaxzz * 10) / 10
            ElseIf DXF_GentenIchi = 1 Then
                TeTen = Fix(Xbs * 10) / 10
                SeTen = Fix(xmaxzz * 10) / 10
            ElseIf DXF_GentenIchi = 2 Then
                TeTen = Fix(Ybs * 10) / 10
                SeTen = Fix(ymaxzz * 10) / 10
            ElseIf DXF_GentenIchi = 3 Then
                TeTen = Fix(Xbs * 10) / 10
                SeTen = Fix(ymaxzz * 10) / 10
            ElseIf DXF_GentenIchi = 4 Then
                TeTen = Fix(((Xbs + Ybs) * 10) / 2) / 10
                SeTen = Fix(((xmaxzz + ymaxzz) * 10) / 2) / 10
            End If
            DxfWidthY(0) = Ybs - TeTen
            DxfWidthY(1) = Xbs - TeTen
            DxfHeightY(0) = ymaxzz - SeTen
            DxfHeightY(1) = xmaxzz - SeTen

            For i = 1 To nn
                If DxfData3(i, 0) = 1 Then
                    DxfData3(i, 2) = DxfData3(i, 2) - SeTen
                    DxfData3(i, 4) = DxfData3(i, 4) - SeTen
                    DxfData3(i, 1) = DxfData3(i, 1) - TeTen
                    DxfData3(i, 3) = DxfData3(i, 3) - TeTen
                Else
                    DxfData3(i, 2) = DxfData3(i, 2) - SeTen
                    DxfData3(i, 1) = DxfData3(i, 1) - TeTen
                End If
            Next i
        End If

        ' Temp is cleared, and nn is reused as the write index for the compaction that follows.
        For i = 0 To 1000
            For j = 0 To 9
                Temp(i, j) = 0
            Next j
        Next i
        nn = 0

        ' Text filtering applies only to Kaisu 2 and 3; DxfData1 keeps all of its text rows.
        If JikuHyoji = 1 Then

        ElseIf JikuHyoji = 0 And Kaisu = 2 Then
            If Not DxfData2count = 0 Then
                For i = 1 To DxfData2count
                    ' A TEXT/MTEXT row whose column 6 is DxfMojiSu characters or longer is
                    ' dropped, and every other row is copied into Temp. For example, with
                    ' DxfMojiSu 5, "AB" stays and "ABCDE" is dropped.
                    If DxfData2(i, 0) = 3 And Len(DxfData2(i, 6)) >= DxfMojiSu Then
                        Continue For
                    Else

                        ' Kept rows are packed from row 1 upward with all ten columns, in their
                        ' original order.
                        nn = nn + 1
                        For ii = 0 To 9
                            Temp(nn, ii) = DxfData2(i, ii)
                        Next ii
                    End If
                Next i
                ' The count shrinks to the kept rows; rows past the new count keep their earlier
                ' contents, because only rows 1 to the new count are copied back.
                DxfData2count = nn
                For i = 1 To DxfData2count
                    For j = 0 To 9
                        DxfData2(i, j) = Temp(i, j)
                    Next j
                Next i
            End If

        ElseIf JikuHyoji = 0 And Kaisu = 3 Then
            ' Same text filter and compaction, applied to DxfData3.
            If Not DxfData3count = 0 Then

                For i = 1 To DxfData3count
                    If DxfData3(i, 0) = 3 And Len(DxfData3(i, 6)) >= DxfMojiSu Then
                        Continue For
                    Else
                        nn = nn + 1
                        For ii = 0 To 9
                            Temp(nn, ii) = DxfData3(i, ii)
                        Next ii
                    End If
                Next i
                DxfData3count = nn
                For i = 1 To DxfData3count
                    For j = 0 To 9
                        DxfData3(i, j) = Temp(i, j)
                    Next j
                Next i
            End If

        End If

        ' On normal completion only the cursor needs restoring, because the file was already
        ' closed after the read loop.
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default

        ' Exit Sub keeps the normal path from running into the error handler below.
        Exit Sub
dxftomaincad_err:
        ' The error path closes the file and resets the cursor but shows no message, leaving the
        ' arrays and counts in whatever state they had reached.
        FileClose(fileNO)
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
    End Sub


End Class
