' Opens the attribute-edit dialog, undoes the last drawing step, and polls for edits made in the
' dialog so the drawing can be redrawn. 属性編集 copies the selection's current values into WWWork,
' locks the main menus and group boxes, and shows zokuseihensyu. For every WorkStyle except 35 it
' also starts Timer1. Each tick, Timer1_Tick compares WWWork with the live globals or CadData; on
' a difference it refreshes the copy, sets HozonCHK and redraws. 前に戻る picks how to reverse the
' last action from WorkStyle and WorkSentakuSyile, and disables both undo entries once no earlier
' step is left.
Imports System.Drawing.Drawing2D
Imports System.Runtime.InteropServices
Imports System.Drawing.Printing
Imports System.Drawing
Imports System.Drawing.Color
Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    Private Sub 属性編集()

        ' WorkStyle 35 records no values but still locks the menus and shows the dialog; it clears
        ' drawFlag instead of starting the timer.
        If WorkStyle = 35 Then
        ElseIf WorkSentakuSyile = 1 Then '通常
            ' With no selected row (WWorkLine 0), nothing opens and the menus stay enabled.
            If WWorkLine = 0 Then Exit Sub
            WWWork(0) = WWxx1
            WWWork(1) = WWxx2
            WWWork(2) = WWyy1
            WWWork(3) = WWyy2
            ' In this mode slots 4–6 hold columns 9–11 of the selected row, not the room-name
            ' globals used by mode 0.
            WWWork(4) = CadData(WWorkLine, 9)
            WWWork(5) = CadData(WWorkLine, 10)
            WWWork(6) = CadData(WWorkLine, 11)

        ElseIf WorkSentakuSyile = 0 Then '全体
            ' The nested single-line If exits only when the row type is not 1 and both selection
            ' counts are zero; a type-1 row always goes on.
            If CadData(WWorkLine, 0) <> 1 Then If SentakuKaku4Count = 0 And SentakuKaku3Count = 0 Then Exit Sub

            WWWork(0) = WWxx1
            WWWork(1) = WWxx2
            WWWork(2) = WWyy1
            WWWork(3) = WWyy2
            ' Slots 4–6 are exactly the three globals that Timer1_Tick compares in mode 0, so both
            ' lists must stay in step.
            WWWork(4) = Situmei
            WWWork(5) = YukaZokuSei
            WWWork(6) = SitumeiHyoji

        ElseIf WorkSentakuSyile = 6 Then '一括
        ElseIf WorkSentakuSyile = 3 Then '起工柱
            If WWorkLine = 0 Then Exit Sub
            ' Only slots 0 and 2 are filled here, which matches the two-field check in
            ' Timer1_Tick.
            WWWork(0) = WWxx1
            WWWork(2) = WWyy1
            ' Slot 4 is set only for type-400 rows; for other rows it keeps whatever it held
            ' before.
            If CadData(WWorkLine, 0) = 400 Then
                WWWork(4) = CadData(WWorkLine, 11)
            End If
        ElseIf WorkSentakuSyile = 4 Then '円弧
            If WWorkLine = 0 Then Exit Sub
            WWWork(0) = WWxx1
            WWWork(1) = WWxx2
            WWWork(2) = WWyy1
            WWWork(3) = WWyy2
        ElseIf WorkSentakuSyile = 11 Then '文字
            If WWorkLine = 0 Then Exit Sub
            ' Type-12 text stores its coordinates and column 9, while type-13 stores only column
            ' 10. Timer1_Tick reads the same column for each type.
            If CadData(WWorkLine, 0) = 12 Then
                WWWork(0) = WWxx1
                WWWork(1) = WWxx2
                WWWork(2) = WWyy1
                WWWork(3) = WWyy2
                WWWork(4) = CadData(WWorkLine, 9)
            ElseIf CadData(WWorkLine, 0) = 13 Then
                WWWork(4) = CadData(WWorkLine, 10)
            End If
        Else
            ' Modes not listed leave without opening the dialog; mode 6 goes on with nothing
            ' recorded.
            Exit Sub
        End If
        ファイルToolStripMenuItem.Enabled = False
        読込履歴ToolStripMenuItem.Enabled = False
        編集ToolStripMenuItem.Enabled = False
        表示ToolStripMenuItem.Enabled = False
        環境設定ToolStripMenuItem.Enabled = False
        ヘルプToolStripMenuItem.Enabled = False
        ' Disabling the menus and both group boxes keeps another command from starting while the
        ' dialog is open.
        GroupBox1.Enabled = False
        GroupBox2.Enabled = False
        If WorkStyle <> 35 Then
            ' Timer1_Tick checks every 500 ms for changes the dialog has made.
            Timer1.Enabled = True
            Timer1.Interval = 500
        Else
            drawFlag = False
        End If
        Call zokuseihensyu.Show()
    End Sub
    ''' <summary>
    ''' Opens the same dialog with no value snapshot and no timer; it also disables ToolStrip1 and
    ''' clears the spec-load check and its colour.
    ''' </summary>
    Private Sub 属性編集2()
        ZokuseiHensyuChk = False
        ファイルToolStripMenuItem.Enabled = False
        読込履歴ToolStripMenuItem.Enabled = False
        編集ToolStripMenuItem.Enabled = False
        表示ToolStripMenuItem.Enabled = False
        環境設定ToolStripMenuItem.Enabled = False
        ヘルプToolStripMenuItem.Enabled = False
        GroupBox1.Enabled = False
        GroupBox2.Enabled = False
        ToolStrip1.Enabled = False

        SiyoYomikomiChk = False
        zokuseihensyu.Check仕様読込.BackColor = Color.FromKnownColor(KnownColor.Control)
        zokuseihensyu.Check仕様読込.Checked = False
        zokuseihensyu.Radio色0.Checked = True
        KabeIro = 10     '10灰 '0黒、 
        Call zokuseihensyu.Show()
    End Sub
    Private Sub 前に戻る()
        If WorkStyle = 0 Or WorkStyle = 3 Or WorkStyle = 5 Or
            WorkStyle = 6 Or WorkStyle = 7 Or WorkStyle = 8 Or WorkStyle = 9 Or WorkStyle = 10 Or WorkStyle = 11 Or WorkStyle = 12 Or
            WorkStyle = 13 Or WorkStyle = 14 Or WorkStyle = 15 Or WorkStyle = 16 Or WorkStyle = 17 Or WorkStyle = 25 Or WorkStyle = 26 Or
            WorkStyle = 27 Or WorkStyle = 28 Or WorkStyle = 29 Or WorkStyle = 30 Or WorkStyle = 34 Or WorkStyle = 47 Then '線種のとき複写移動コピー以外のとき***

            Dim KabeHasiraModoru As Boolean = False
            ' After a copy or move, the row at WorkLine gets back all 30 columns from ItijiData
            ' row 1. There is only one saved row, so both undo entries are disabled afterwards.
            If CopyMoveChk = 1 Then '複写、移動

                For i = 0 To 29

                    CadData(WorkLine, i) = ItijiData(1, i)
                Next
                CopyMoveChk = 0
                戻るToolStripMenuItem.Enabled = False
                ToolStrip戻る.Enabled = False
            Else
                '通常
                If CadData(LineCount, 0) = 1 _
                    Or CadData(LineCount, 0) = 4 Or
                    CadData(LineCount, 0) = 6 Or
                    CadData(LineCount, 0) = 74 Or CadData(LineCount, 0) = 75 Then '円弧、井戸、立面、切断
                    ' These element types use one row, so only the last row is zeroed.
                    For i = 0 To 29
                        CadData(LineCount, i) = 0
                    Next

                ElseIf CadData(LineCount, 0) = 2 Then '壁芯 
                    ' Wall-core entries take up to four trailing rows; each of the last four rows
                    ' that has type 2 is zeroed. With LineCount 20 that checks rows 20 to 17.
                    For k = 0 To 3
                        If CadData(LineCount - k, 0) = 2 Then
                            For i = 0 To 29
                                CadData(LineCount - k, i) = 0
                            Next
                        End If
                    Next
                    ' Undo stays on only if rows remain above WorkLineCount after the four:
                    ' WorkLineCount 10 and LineCount 20 gives 10 < 16, so it stays enabled.
                    If WorkLineCount < LineCount - 4 Then
                    Else
                        戻るToolStripMenuItem.Enabled = False
                        ToolStrip戻る.Enabled = False
                    End If
                    ' This flag skips the check below, which would look at row LineCount-1, a row
                    ' this branch may just have zeroed.
                    KabeHasiraModoru = True

                ElseIf CadData(LineCount, 0) = 5 Then '柱 
                    ' Pillars take up to three trailing rows, with the same test and the same
                    ' enable rule as walls, using offset 3.
                    For k = 0 To 2
                        If CadData(LineCount - k, 0) = 5 Then
                            For i = 0 To 29
                                CadData(LineCount - k, i) = 0
                            Next
                        End If
                    Next
                    If WorkLineCount < LineCount - 3 Then
                    Else
                        戻るToolStripMenuItem.Enabled = False
                        ToolStrip戻る.Enabled = False
                    End If
                    KabeHasiraModoru = True

                ElseIf CadData(LineCount, 0) = 11 Then '文字 
                    ' For text rows only columns 0–15 are zeroed.
                    For i = 0 To 15
                        CadData(LineCount, i) = 0
                    Next
                End If
            End If
            If KabeHasiraModoru = False Then
                ' Undo stays enabled when the row before the last one is an undoable one-row type
                ' and still lies above WorkLineCount; LineCount has not been lowered yet at this
                ' point.
                If (CadData(LineCount - 1, 0) = 1 Or
                   CadData(LineCount - 1, 0) = 4 Or
                    CadData(LineCount - 1, 0) = 6 Or
                    CadData(LineCount - 1, 0) = 74 Or CadData(LineCount - 1, 0) = 75) And (WorkLineCount < LineCount - 1) Then
                ElseIf (CadData(LineCount - 1, 0) = 11) And (WorkLineCount < LineCount - 1) Then
                Else
                    戻るToolStripMenuItem.Enabled = False
                    ToolStrip戻る.Enabled = False
                End If
            End If
            DataSeiri()

        ElseIf WorkStyle = 4 Then '基準点移動
            ' DataSeiri runs first. Then the last ItijiDataCount rows are moved back by the copy
            ' offset: ItijiDataCount 3 with LineCount 50 shifts rows 50, 49 and 48.
            DataSeiri()
            If ItijiDataCount <> 0 Then

                For j = LineCount To LineCount - ItijiDataCount + 1 Step -1

                    CadData(j, 1) = CadData(j, 1) - 移動複写X
                    CadData(j, 3) = CadData(j, 3) - 移動複写X

                    CadData(j, 2) = CadData(j, 2) - 移動複写Y
                    CadData(j, 4) = CadData(j, 4) - 移動複写Y
                    ' Wall rows (type 4) also call KabeBairituHyoji2, with KabeNumber set to that
                    ' row.
                    If CadData(j, 0) = 4 Then
                        KabeNumber = j
                        Call KabeBairituHyoji2()
                    End If
                Next
            End If
            戻るToolStripMenuItem.Enabled = False
            ToolStrip戻る.Enabled = False
        ElseIf WorkSentakuSyile = 0 And WorkStyle = 31 Then '高さ入力
            ' A height polyline is being entered, so the last point is dropped and the rest is
            ' drawn again.
            If TakakuNyurokuChk = True Then
                Dim wk(6) As Integer
                Dim myPen As Pen
                myPen = New Pen(System.Drawing.ColorTranslator.FromOle(RGB(255, 0, 255)))
                ' The pen width is 5*16 = 80.
                myPen.Width = 5 * 16

                ' When not drawing, it returns at once and skips the closing redraw and the
                ' ItijiDataCount reset.
                If drawFlag = False Then myPen.Dispose() : Exit Sub
                ' Points start at index 1. With TakakuCount 5 the count drops to 4 and segments
                ' 1–2 and 2–3 are drawn; point 3 becomes the new start.
                If TakakuCount > 2 Then

                    GamenSaihyoji()
                    TakakuCount = TakakuCount - 1
                    For i As Integer = 1 To TakakuCount - 2
                        wk(1) = Int(Val(TakakuX(i)))
                        wk(2) = Int(Val(TakakuY(i)))
                        wk(3) = Int(Val(TakakuX(i + 1)))
                        wk(4) = Int(Val(TakakuY(i + 1)))
                        g.DrawLine(myPen, wk(1), wk(2), wk(3), wk(4))
                    Next
                    myPen.Dispose()
                    PX1 = TakakuX(TakakuCount - 1)
                    PY1 = TakakuY(TakakuCount - 1)

                    w = main_bord.Width
                    h = main_bord.Height

                    ' The model point is mapped to the screen. cx is the left edge and ay the top
                    ' edge in model units, shifted by GentenX/Y. With w 1000 and GentenX 0, cx is
                    ' -500, so model X 100 becomes (100+500)*scaleFactor.
                    w = Int(w / scaleFactor)
                    h = Int(h / scaleFactor)
                    ' Calculate the center of the picture box
                    Dim cx As Integer = Int(-w / 2 - (w * GentenX))
                    Dim ay As Integer = Int((h / 2) + (h * GentenY))
                    ptStart.X = (TakakuX(TakakuCount - 1) - cx) * scaleFactor
                    ptStart.Y = (ay - TakakuY(TakakuCount - 1)) * scaleFactor
                    drawFlag = True
                    ptEnd.X = -500000
                    ptEnd.Y = -500000
                    ' Returning here skips the closing GamenSaihyoji and the ItijiDataCount reset.
                    Exit Sub
                Else
                    ' With two or fewer points, the whole height entry is cancelled.
                    TakakuCount = 0
                    drawFlag = False
                    Sankaku = 0    '三角表示解除
                    myPen.Dispose()
                End If

            Else
                ' No entry is in progress. If the last row is a height (type 300) on the current
                ' floor Kaisu, every type-300 row of that floor is zeroed.
                If CadData(LineCount, 0) = 300 And CadData(LineCount, 8) = Kaisu Then
                    For i = 1 To LineCount
                        If CadData(i, 0) = 300 And CadData(i, 8) = Kaisu Then
                            For j = 0 To 29
                                CadData(i, j) = 0
                            Next
                        End If
                    Next
                End If
                戻るToolStripMenuItem.Enabled = False
                ToolStrip戻る.Enabled = False
                ' The GaisyuChk flag for the current floor is cleared along with the undo entries,
                ' and DataSeiri runs.
                GaisyuChk(Kaisu) = False
                DataSeiri()
            End If
        ElseIf (WorkSentakuSyile = 0 Or WorkSentakuSyile = 1 Or WorkSentakuSyile = 3 Or WorkSentakuSyile = 4 Or WorkSentakuSyile = 6 _
                  Or WorkSentakuSyile = 11) And WorkStyle = 110 Then
            ' WorkStyle 110 restores the drawing from the temporary copy and then deletes that
            ' copy, so this is a single-step undo.
            If SankakuDataCount > 0 Then
                Call TempCad読込()
                Call TempCad削除()
                SankakuDataCount = 0
                戻るToolStripMenuItem.Enabled = False
                ToolStrip戻る.Enabled = False
            End If
        End If
        GamenSaihyoji()
        ' Mode 5 keeps ItijiDataCount; every other mode resets it.
        If WorkSentakuSyile <> 5 Then
            ItijiDataCount = 0
        End If
    End Sub

    ''' <summary>
    ''' Polls for changes made in the attribute dialog and redraws when it finds one.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        If GentenIDOChk = True Then
            ' For an origin move, the timer turns itself off once either offset is nonzero.
            ' DoEvents lets the redraw paint before that.
            If GentenIDOX <> 0 Or GentenIDOY <> 0 Then
                HozonCHK = True
                Call GamenSaihyoji()
                System.Windows.Forms.Application.DoEvents()

                GentenIDOChk = False
                Timer1.Enabled = False
            End If
        End If
        ' Mode 1 relies on the ZokuHenkoChk flag instead of comparing the stored values.
        If WorkSentakuSyile = 1 Then
            If ZokuHenkoChk = True Then
                HozonCHK = True
                Call GamenSaihyoji()
                ZokuHenkoChk = False
            End If
        ElseIf WorkSentakuSyile = 0 Then
            '属性変更

            If WWWork(0) <> WWxx1 Or WWWork(1) <> WWxx2 Or WWWork(2) <> WWyy1 Or WWWork(3) <> WWyy2 _
                                              Or WWWork(4) <> Situmei Or WWWork(5) <> YukaZokuSei _
                                              Or WWWork(6) <> SitumeiHyoji Then
                WWWork(0) = WWxx1
                WWWork(1) = WWxx2
                WWWork(2) = WWyy1
                WWWork(3) = WWyy2
                WWWork(4) = Situmei
                WWWork(5) = YukaZokuSei
                WWWork(6) = SitumeiHyoji
                HozonCHK = True
                ' A change on a type-1 row only redraws; any other row goes through YukaSentaku.
                If CadData(WWorkLine, 0) = 1 Then
                    GamenSaihyoji()
                Else
                    Call YukaSentaku()
                End If

            End If
        ElseIf WorkSentakuSyile = 6 Then '一括

        ElseIf WorkSentakuSyile = 3 Then '起工柱
            If WWWork(0) <> WWxx1 Or WWWork(2) <> WWyy1 Then
                WWWork(0) = WWxx1
                WWWork(2) = WWyy1
                HozonCHK = True
                Call GamenSaihyoji()
            End If

        ElseIf WorkSentakuSyile = 4 Then '円弧
            If WWWork(0) <> WWxx1 Or WWWork(1) <> WWxx2 Or WWWork(2) <> WWyy1 Or WWWork(3) <> WWyy2 Then
                WWWork(0) = WWxx1
                WWWork(1) = WWxx2
                WWWork(2) = WWyy1
                WWWork(3) = WWyy2
                HozonCHK = True
                Call GamenSaihyoji()
            End If
        ElseIf WorkSentakuSyile = 11 Then '文字
            ' The column compared depends on the row type: 9 for type 12 and 10 for type 13, as
            ' stored by 属性編集.
            If CadData(WWorkLine, 0) = 12 And WWWork(4) <> CadData(WWorkLine, 9) Then
                WWWork(4) = CadData(WWorkLine, 9)
                HozonCHK = True
                Call GamenSaihyoji()
            ElseIf CadData(WWorkLine, 0) = 13 And WWWork(4) <> CadData(WWorkLine, 10) Then
                WWWork(4) = CadData(WWorkLine, 10)
                HozonCHK = True
                Call GamenSaihyoji()
            End If
        ElseIf WorkSentakuSyile = 2 And WorkStyle = 6 Then '部分
        End If

    End Sub

End Class
