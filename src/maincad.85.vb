' Applies the offset typed into the move panel to rows of the shared CadData table, where column 0
' holds a kind code, columns 1 to 4 hold the two endpoints and column 8 must equal Kaisu. With
' WorkStyle 110, endpoints lying near the picked points in SankakuData are moved. With WorkStyle
' 0, a single new row is appended. In any other case the rows buffered in ItijiData are shifted
' and appended. SankakuData, SankakuDataCount, ItijiData and ItijiDataCount must already be filled
' by the selection code before this runs. Every path that edits rows ends by flagging HozonCHK,
' re-enabling the back controls, redrawing and hiding the panel.
Partial Public Class maincad
    Inherits Form

    ''' <summary>
    ''' Only the fields named here are reset. PX0 and PY0 are locals, so the base coordinate is
    ''' never carried over from an earlier call.
    ''' </summary>
    Private Sub 線分等属性移動設定()

        WX = 0
        WY = 0
        Dim J As Integer, CC As Integer
        Dim PX0 As Object = 0
        Dim PY0 As Object = 0
        ' Each box is truncated toward zero to one decimal: "12.37" gives 123.7, Fix gives 123,
        ' and the result is 12.3. "-12.37" gives -12.3, and text Val cannot read gives 0.
        WX = Fix(Val(Text属性移動Ｘ.Text) * 10) / 10
        WY = Fix(Val(Text属性移動Ｙ.Text) * 10) / 10
        ' The base coordinate is used only when exactly one point is picked. That endpoint is then
        ' placed at PX0+WX, PY0+WY instead of being shifted.
        PX0 = Fix(Val(Text属性移動座標Ｘ.Text) * 10) / 10
        PY0 = Fix(Val(Text属性移動座標Ｙ.Text) * 10) / 10
        ' Returns before the snapshot, the redraw and hiding the panel when all four boxes read as
        ' zero. The panel stays open.
        If WX = 0 And WY = 0 And PX0 = 0 And PY0 = 0 Then Exit Sub

        ' Called before any CadData change, so whatever it stores reflects the table as it was
        ' before this edit.
        TempCad保存()

        ' Vertex editing. Which row kinds may move depends on GaisyuTenChk, SentakuZumiChk and the
        ' guide-line menu check.
        If WorkSentakuSyile = 0 And WorkStyle = 110 Then
            If SankakuDataCount > 0 Then
                ' When GaisyuTenChk is set, only kind-300 rows are candidates. The flag is cleared
                ' again after the edit.
                If GaisyuTenChk Then
                    If SankakuDataCount = 1 Then
                        For CC = 1 To LineCount
                            ' An endpoint matches when both of its coordinates lie within ±1 of
                            ' the picked point, inclusive. With a pick at (50,20), an endpoint at
                            ' (50.8,19.5) matches and one at (51.2,20) does not. The ElseIf means
                            ' that at most one endpoint per row is touched for each picked point,
                            ' and the start point wins.
                            If CadData(CC, 8) = Kaisu And CadData(CC, 0) = 300 And SankakuData(1, 1) - 1 <= Val(CadData(CC, 1)) And SankakuData(1, 1) + 1 >= Val(CadData(CC, 1)) And SankakuData(1, 2) - 1 <= Val(CadData(CC, 2)) And SankakuData(1, 2) + 1 >= Val(CadData(CC, 2)) Then
                                CadData(CC, 1) = PX0 + WX
                                CadData(CC, 2) = PY0 + WY
                            ElseIf CadData(CC, 8) = Kaisu And CadData(CC, 0) = 300 And SankakuData(1, 1) - 1 <= Val(CadData(CC, 3)) And SankakuData(1, 1) + 1 >= Val(CadData(CC, 3)) And SankakuData(1, 2) - 1 <= Val(CadData(CC, 4)) And SankakuData(1, 2) + 1 >= Val(CadData(CC, 4)) Then
                                CadData(CC, 3) = PX0 + WX
                                CadData(CC, 4) = PY0 + WY
                            End If
                        Next
                    Else
                        ' With several picked points, each matched endpoint is shifted relatively
                        ' by WX, WY, and PX0/PY0 are ignored. The outer loop runs over the points,
                        ' so a row is tested once for each point.
                        For J = 1 To SankakuDataCount
                            For CC = 1 To LineCount
                                If CadData(CC, 8) = Kaisu And CadData(CC, 0) = 300 And SankakuData(J, 1) - 1 <= Val(CadData(CC, 1)) And SankakuData(J, 1) + 1 >= Val(CadData(CC, 1)) And SankakuData(J, 2) - 1 <= Val(CadData(CC, 2)) And SankakuData(J, 2) + 1 >= Val(CadData(CC, 2)) Then
                                    CadData(CC, 1) = CadData(CC, 1) + WX
                                    CadData(CC, 2) = CadData(CC, 2) + WY
                                ElseIf CadData(CC, 8) = Kaisu And CadData(CC, 0) = 300 And SankakuData(J, 1) - 1 <= Val(CadData(CC, 3)) And SankakuData(J, 1) + 1 >= Val(CadData(CC, 3)) And SankakuData(J, 2) - 1 <= Val(CadData(CC, 4)) And SankakuData(J, 2) + 1 >= Val(CadData(CC, 4)) Then
                                    CadData(CC, 3) = CadData(CC, 3) + WX
                                    CadData(CC, 4) = CadData(CC, 4) + WY
                                End If
                            Next
                        Next
                    End If
                Else
                    ' Kind-5 rows are handled here. With one pick, the endpoint is set to the
                    ' absolute position PX0+WX, PY0+WY. With PX0=100 and WX=5 it lands at X=105
                    ' wherever it was before.
                    If SankakuDataCount = 1 Then
                        ' SentakuZumiChk narrows the candidates to kind-5 rows whose column 7 is
                        ' also 5. Guide rows are not included in this case.
                        If SentakuZumiChk Then
                            For CC = 1 To LineCount
                                If CadData(CC, 8) = Kaisu And CadData(CC, 0) = 5 And CadData(CC, 7) = 5 And SankakuData(1, 1) - 1 <= Val(CadData(CC, 1)) And SankakuData(1, 1) + 1 >= Val(CadData(CC, 1)) And SankakuData(1, 2) - 1 <= Val(CadData(CC, 2)) And SankakuData(1, 2) + 1 >= Val(CadData(CC, 2)) Then
                                    CadData(CC, 1) = PX0 + WX
                                    CadData(CC, 2) = PY0 + WY
                                ElseIf CadData(CC, 8) = Kaisu And CadData(CC, 0) = 5 And CadData(CC, 7) = 5 And SankakuData(1, 1) - 1 <= Val(CadData(CC, 3)) And SankakuData(1, 1) + 1 >= Val(CadData(CC, 3)) And SankakuData(1, 2) - 1 <= Val(CadData(CC, 4)) And SankakuData(1, 2) + 1 >= Val(CadData(CC, 4)) Then
                                    CadData(CC, 3) = PX0 + WX
                                    CadData(CC, 4) = PY0 + WY
                                End If
                            Next
                        Else
                            For CC = 1 To LineCount
                                ' Without SentakuZumiChk, kind-1 rows become candidates too, but
                                ' only while the guide-line menu item is checked.
                                If CadData(CC, 8) = Kaisu And (CadData(CC, 0) = 5 Or (補助線表示ToolStripMenuItem.Checked And CadData(CC, 0) = 1)) And SankakuData(1, 1) - 1 <= Val(CadData(CC, 1)) And SankakuData(1, 1) + 1 >= Val(CadData(CC, 1)) And SankakuData(1, 2) - 1 <= Val(CadData(CC, 2)) And SankakuData(1, 2) + 1 >= Val(CadData(CC, 2)) Then
                                    CadData(CC, 1) = PX0 + WX
                                    CadData(CC, 2) = PY0 + WY
                                ElseIf CadData(CC, 8) = Kaisu And (CadData(CC, 0) = 5 Or (補助線表示ToolStripMenuItem.Checked And CadData(CC, 0) = 1)) And SankakuData(1, 1) - 1 <= Val(CadData(CC, 3)) And SankakuData(1, 1) + 1 >= Val(CadData(CC, 3)) And SankakuData(1, 2) - 1 <= Val(CadData(CC, 4)) And SankakuData(1, 2) + 1 >= Val(CadData(CC, 4)) Then
                                    CadData(CC, 3) = PX0 + WX
                                    CadData(CC, 4) = PY0 + WY
                                End If
                            Next
                        End If
                    Else
                        ' Multi-point counterpart of the branch above. It uses the same column-7
                        ' filter and shifts relatively.
                        If SentakuZumiChk Then
                            For J = 1 To SankakuDataCount
                                For CC = 1 To LineCount
                                    If CadData(CC, 8) = Kaisu And CadData(CC, 0) = 5 And CadData(CC, 7) = 5 And SankakuData(J, 1) - 1 <= Val(CadData(CC, 1)) And SankakuData(J, 1) + 1 >= Val(CadData(CC, 1)) And SankakuData(J, 2) - 1 <= Val(CadData(CC, 2)) And SankakuData(J, 2) + 1 >= Val(CadData(CC, 2)) Then
                                        CadData(CC, 1) = CadData(CC, 1) + WX
                                        CadData(CC, 2) = CadData(CC, 2) + WY
                                    ElseIf CadData(CC, 8) = Kaisu And CadData(CC, 0) = 5 And CadData(CC, 7) = 5 And SankakuData(J, 1) - 1 <= Val(CadData(CC, 3)) And SankakuData(J, 1) + 1 >= Val(CadData(CC, 3)) And SankakuData(J, 2) - 1 <= Val(CadData(CC, 4)) And SankakuData(J, 2) + 1 >= Val(CadData(CC, 4)) Then
                                        CadData(CC, 3) = CadData(CC, 3) + WX
                                        CadData(CC, 4) = CadData(CC, 4) + WY
                                    End If
                                Next
                            Next
                        Else
                            For J = 1 To SankakuDataCount
                                For CC = 1 To LineCount
                                    If CadData(CC, 8) = Kaisu And (CadData(CC, 0) = 5 Or (補助線表示ToolStripMenuItem.Checked And CadData(CC, 0) = 1)) And SankakuData(J, 1) - 1 <= Val(CadData(CC, 1)) And SankakuData(J, 1) + 1 >= Val(CadData(CC, 1)) And SankakuData(J, 2) - 1 <= Val(CadData(CC, 2)) And SankakuData(J, 2) + 1 >= Val(CadData(CC, 2)) Then
                                        CadData(CC, 1) = CadData(CC, 1) + WX
                                        CadData(CC, 2) = CadData(CC, 2) + WY
                                    ElseIf CadData(CC, 8) = Kaisu And (CadData(CC, 0) = 5 Or (補助線表示ToolStripMenuItem.Checked And CadData(CC, 0) = 1)) And SankakuData(J, 1) - 1 <= Val(CadData(CC, 3)) And SankakuData(J, 1) + 1 >= Val(CadData(CC, 3)) And SankakuData(J, 2) - 1 <= Val(CadData(CC, 4)) And SankakuData(J, 2) + 1 >= Val(CadData(CC, 4)) Then
                                        CadData(CC, 3) = CadData(CC, 3) + WX
                                        CadData(CC, 4) = CadData(CC, 4) + WY
                                    End If
                                Next
                            Next
                        End If
                    End If
                End If
            End If
            戻るToolStripMenuItem.Enabled = True
            ToolStrip戻る.Enabled = True
            ToolStrip1.Enabled = True
            ' GaisyuTenChk is cleared on every exit from this mode, even when SankakuDataCount was
            ' zero and nothing moved. The kind-300 path must therefore be re-armed for each edit.
            GaisyuTenChk = False
            HozonCHK = True
            drawFlag = False
            IdoHukusyaChk = False
            ' Prompts for the next area selection, so vertex editing can be repeated without
            ' leaving the mode.
            ToolStripStatusLabel1.Text = "　編集する頂点をエリアで囲む（左ボタンを押しながらマウスを移動して左ボタンを放す）"

        ElseIf WorkSentakuSyile = 1 And WorkStyle = 110 Then
            If SankakuDataCount > 0 Then
                If SankakuDataCount = 1 Then
                    For CC = 1 To LineCount
                        ' Endpoint editing for kind-4 rows, plus kind-1 rows when the guide-line
                        ' menu is checked. Matching and single/multi handling follow the vertex
                        ' branch.
                        If CadData(CC, 8) = Kaisu And (CadData(CC, 0) = 4 Or (補助線表示ToolStripMenuItem.Checked And CadData(CC, 0) = 1)) And SankakuData(1, 1) - 1 <= Val(CadData(CC, 1)) And SankakuData(1, 1) + 1 >= Val(CadData(CC, 1)) And SankakuData(1, 2) - 1 <= Val(CadData(CC, 2)) And SankakuData(1, 2) + 1 >= Val(CadData(CC, 2)) Then
                            CadData(CC, 1) = PX0 + WX
                            CadData(CC, 2) = PY0 + WY
                        ElseIf CadData(CC, 8) = Kaisu And (CadData(CC, 0) = 4 Or (補助線表示ToolStripMenuItem.Checked And CadData(CC, 0) = 1)) And SankakuData(1, 1) - 1 <= Val(CadData(CC, 3)) And SankakuData(1, 1) + 1 >= Val(CadData(CC, 3)) And SankakuData(1, 2) - 1 <= Val(CadData(CC, 4)) And SankakuData(1, 2) + 1 >= Val(CadData(CC, 4)) Then
                            CadData(CC, 3) = PX0 + WX
                            CadData(CC, 4) = PY0 + WY
                        End If
                        ' Column 12 is recomputed for every kind-4 row, moved or not, and on any
                        ' layer. 1 means equal Y and is tested first, so a zero-length row gets 1.
                        ' 2 means equal X. 3 means mostly horizontal and 4 mostly vertical.
                        If CadData(CC, 0) = 4 Then
                            If CadData(CC, 2) = CadData(CC, 4) Then
                                CadData(CC, 12) = 1
                            ElseIf CadData(CC, 1) = CadData(CC, 3) Then
                                CadData(CC, 12) = 2
                            Else
                                ' Ties count as horizontal. For (0,0)-(10,3), |dx|=10 ≥ |dy|=3,
                                ' which gives 3. For (0,0)-(3,10) the result is 4.
                                If Math.Abs(CadData(CC, 1) - CadData(CC, 3)) >= Math.Abs(CadData(CC, 2) - CadData(CC, 4)) Then
                                    CadData(CC, 12) = 3
                                Else
                                    CadData(CC, 12) = 4
                                End If
                            End If
                        End If
                    Next
                Else
                    For J = 1 To SankakuDataCount
                        For CC = 1 To LineCount
                            If CadData(CC, 8) = Kaisu And (CadData(CC, 0) = 4 Or (補助線表示ToolStripMenuItem.Checked And CadData(CC, 0) = 1)) And SankakuData(J, 1) - 1 <= Val(CadData(CC, 1)) And SankakuData(J, 1) + 1 >= Val(CadData(CC, 1)) And SankakuData(J, 2) - 1 <= Val(CadData(CC, 2)) And SankakuData(J, 2) + 1 >= Val(CadData(CC, 2)) Then
                                CadData(CC, 1) = CadData(CC, 1) + WX
                                CadData(CC, 2) = CadData(CC, 2) + WY
                            ElseIf CadData(CC, 8) = Kaisu And (CadData(CC, 0) = 4 Or (補助線表示ToolStripMenuItem.Checked And CadData(CC, 0) = 1)) And SankakuData(J, 1) - 1 <= Val(CadData(CC, 3)) And SankakuData(J, 1) + 1 >= Val(CadData(CC, 3)) And SankakuData(J, 2) - 1 <= Val(CadData(CC, 4)) And SankakuData(J, 2) + 1 >= Val(CadData(CC, 4)) Then
                                CadData(CC, 3) = CadData(CC, 3) + WX
                                CadData(CC, 4) = CadData(CC, 4) + WY
                            End If
                            ' Same classification as in the single-point case. Inside the point
                            ' loop it is re-evaluated once per picked point.
                            If CadData(CC, 0) = 4 Then
                                If CadData(CC, 2) = CadData(CC, 4) Then
                                    CadData(CC, 12) = 1
                                ElseIf CadData(CC, 1) = CadData(CC, 3) Then
                                    CadData(CC, 12) = 2
                                Else
                                    If Math.Abs(CadData(CC, 1) - CadData(CC, 3)) >= Math.Abs(CadData(CC, 2) - CadData(CC, 4)) Then
                                        CadData(CC, 12) = 3
                                    Else
                                        CadData(CC, 12) = 4
                                    End If
                                End If
                            End If
                        Next
                    Next
                End If
            End If
            戻るToolStripMenuItem.Enabled = True
            ToolStrip戻る.Enabled = True
            ToolStrip1.Enabled = True
            HozonCHK = True
            drawFlag = False
            IdoHukusyaChk = False
            ToolStripStatusLabel1.Text = "　編集する端点をエリアで囲む（左ボタンを押しながらマウスを移動して左ボタンを放す）"

        ElseIf (WorkSentakuSyile = 3 Or WorkSentakuSyile = 4) And WorkStyle = 110 Then
            If SankakuDataCount > 0 Then
                If SankakuDataCount = 1 Then

                    For CC = 1 To LineCount
                        ' Only guide rows of kind 1 can move in these modes. The menu check is a
                        ' required operand of the And, so nothing moves while it is unchecked.
                        If CadData(CC, 8) = Kaisu And (補助線表示ToolStripMenuItem.Checked And CadData(CC, 0) = 1) And SankakuData(1, 1) - 1 <= Val(CadData(CC, 1)) And SankakuData(1, 1) + 1 >= Val(CadData(CC, 1)) And SankakuData(1, 2) - 1 <= Val(CadData(CC, 2)) And SankakuData(1, 2) + 1 >= Val(CadData(CC, 2)) Then
                            CadData(CC, 1) = PX0 + WX
                            CadData(CC, 2) = PY0 + WY
                        ElseIf CadData(CC, 8) = Kaisu And (補助線表示ToolStripMenuItem.Checked And CadData(CC, 0) = 1) And SankakuData(1, 1) - 1 <= Val(CadData(CC, 3)) And SankakuData(1, 1) + 1 >= Val(CadData(CC, 3)) And SankakuData(1, 2) - 1 <= Val(CadData(CC, 4)) And SankakuData(1, 2) + 1 >= Val(CadData(CC, 4)) Then
                            CadData(CC, 3) = PX0 + WX
                            CadData(CC, 4) = PY0 + WY
                        End If
                    Next
                Else
                    For J = 1 To SankakuDataCount
                        For CC = 1 To LineCount
                            If CadData(CC, 8) = Kaisu And (補助線表示ToolStripMenuItem.Checked And CadData(CC, 0) = 1) And SankakuData(J, 1) - 1 <= Val(CadData(CC, 1)) And SankakuData(J, 1) + 1 >= Val(CadData(CC, 1)) And SankakuData(J, 2) - 1 <= Val(CadData(CC, 2)) And SankakuData(J, 2) + 1 >= Val(CadData(CC, 2)) Then
                                CadData(CC, 1) = CadData(CC, 1) + WX
                                CadData(CC, 2) = CadData(CC, 2) + WY
                            ElseIf CadData(CC, 8) = Kaisu And (補助線表示ToolStripMenuItem.Checked And CadData(CC, 0) = 1) And SankakuData(J, 1) - 1 <= Val(CadData(CC, 3)) And SankakuData(J, 1) + 1 >= Val(CadData(CC, 3)) And SankakuData(J, 2) - 1 <= Val(CadData(CC, 4)) And SankakuData(J, 2) + 1 >= Val(CadData(CC, 4)) Then
                                CadData(CC, 3) = CadData(CC, 3) + WX
                                CadData(CC, 4) = CadData(CC, 4) + WY
                            End If
                        Next
                    Next
                End If
            End If
            戻るToolStripMenuItem.Enabled = True
            ToolStrip戻る.Enabled = True
            ToolStrip1.Enabled = True
            HozonCHK = True
            drawFlag = False
            IdoHukusyaChk = False
            ToolStripStatusLabel1.Text = "　編集する端点をエリアで囲む（左ボタンを押しながらマウスを移動して左ボタンを放す）"

        ElseIf (WorkSentakuSyile = 0 Or WorkSentakuSyile = 1) And WorkStyle = 0 Then
            ' Calls DrawRubberLine with the last start and end, but only when ptEnd holds a real
            ' point. -500000 is the value this check treats as no end point.
            If ptEnd.X <> -500000 Then
                DrawRubberLine(ptStart, ptEnd)
            End If
            ' The new end point is the start point PX1, PY1 offset by the typed amounts. PX0 and
            ' PY0 play no part here.
            PX3 = PX1 + WX
            PY3 = PY1 + WY

            ' The table is capped at 1000 rows. At the cap the panel is closed and the screen
            ' redrawn before returning, so no row is added.
            If LineCount = 1000 Then
                MessageBox.Show("ＤＡＴＡが、許容値に達しています。", "作図不能", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Panel属性移動.Visible = False
                drawFlag = False
                GamenSaihyoji()
                Exit Sub
            End If

            ' The row count is advanced and the kind is set before LineNyuryoku runs, so that call
            ' works on the fresh row.
            LineCount = LineCount + 1
            CadData(LineCount, 0) = 1
            LineNyuryoku()
            ' Columns 5 to 8 are written after LineNyuryoku, so these values are what the row ends
            ' up holding.
            CadData(LineCount, 5) = 0
            CadData(LineCount, 6) = 1
            CadData(LineCount, 7) = 6
            CadData(LineCount, 8) = Kaisu
            ToolStripStatusLabel1.Text = "　始点を左クリック"
            HozonCHK = True
            ToolStrip戻る.Enabled = True
            戻るToolStripMenuItem.Enabled = True
            drawFlag = False
            ' Only the offset boxes are cleared. The base coordinate boxes keep their text for the
            ' next entry.
            Text属性移動Ｘ.Text = ""
            Text属性移動Ｙ.Text = ""

        Else
            ' Copy mode: unshifted copies of the buffered rows are appended first, so the
            ' originals stay in place. With LineCount=100 and three buffered rows, rows 101–103
            ' get the copies and LineCount becomes 103.
            If WorkStyle = 5 And ReHukusyaChk = False Then
                For J = 1 To ItijiDataCount
                    For CC = 0 To 29
                        CadData(LineCount + J, CC) = ItijiData(J, CC)
                    Next
                Next
                LineCount = LineCount + ItijiDataCount
            End If

            ' Both endpoints of every buffered row are shifted, and the row is then appended after
            ' the current end. Continuing the example, rows 104–106 receive the shifted rows and
            ' LineCount ends at 106. ItijiData keeps the shifted values, so a repeat call moves
            ' them further.
            For J = 1 To ItijiDataCount
                ItijiData(J, 1) = ItijiData(J, 1) + WX
                ItijiData(J, 3) = ItijiData(J, 3) + WX
                ItijiData(J, 2) = ItijiData(J, 2) + WY
                ItijiData(J, 4) = ItijiData(J, 4) + WY
                ' For modes 0, 6 and 10 under WorkStyle 5, column 9 is overwritten with a counter.
                ' Kinds 2, 10 and 21 take Kaku4Count, and kind 5 takes Kaku3Count.
                If WorkSentakuSyile = 0 Or WorkSentakuSyile = 6 Or WorkSentakuSyile = 10 Then
                    If WorkStyle = 5 Then
                        If ItijiData(J, 0) = 2 Or ItijiData(J, 0) = 10 Or ItijiData(J, 0) = 21 Then
                            ItijiData(J, 9) = Kaku4Count
                        ElseIf ItijiData(J, 0) = 5 Then
                            ItijiData(J, 9) = Kaku3Count
                        End If
                    End If
                End If
                ' All 30 columns, 0 to 29, are copied, so every attribute of the buffered row
                ' carries over.
                For CC = 0 To 29
                    CadData(LineCount + J, CC) = ItijiData(J, CC)
                Next
            Next
            LineCount = LineCount + ItijiDataCount

            戻るToolStripMenuItem.Enabled = True
            ToolStrip戻る.Enabled = True
            ToolStrip1.Enabled = True
            HozonCHK = True
            drawFlag = False
            IdoHukusyaChk = False
            ' Modes 0, 6 and 10 get the floor prompt, the same grouping used for column 9 above.
            ' All other modes get the segment prompt.
            If WorkSentakuSyile = 0 Or WorkSentakuSyile = 6 Or WorkSentakuSyile = 10 Then
                ToolStripStatusLabel1.Text = "床を指定"
            Else
                ToolStripStatusLabel1.Text = "線分を指定"
            End If

            ' KabeJuhukuChk is raised only for the duration of this DataSeiri call and lowered
            ' right after. The flag therefore affects only this call.
            If WorkSentakuSyile = 1 Then
                KabeJuhukuChk = True
                DataSeiri()
                KabeJuhukuChk = False
            End If
        End If

        ' Reached by every branch except the early return and the capacity exit, which redraws on
        ' its own.
        GamenSaihyoji()
        Panel属性移動.Visible = False

    End Sub
End Class
