' Cleans up, commits or discards rows of the shared CadData table, and copies form options into
' calculation factors. CadData holds one row per line in rows 1 to LineCount, with 30 columns
' each, and ItijiData holds a temporary block in rows 1 to ItijiDataCount. TareKabeSeiri2 zeroes
' later rows that overlap an earlier matching row. ToriyameIdoCopy appends the temporary block to
' CadData while ToriyameIdoCopy2 drops it, and both then reset the move/copy flags and prompt and
' redraw. GaiyoSettei2 reads radio buttons and text boxes into factors and then enables the input
' panel.
Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Compares each row from LineCount down to 2 with every earlier row and zeroes the later row
    ''' when the two overlap within the tolerance SakuzuGosa. The earlier row is kept, and because
    ''' rows are cleared in place LineCount does not shrink.
    ''' </summary>
    Private Sub TareKabeSeiri2()
        '重なった間仕切り線を処理する
        If LineCount < 2 Then
            ' With fewer than two rows there is no pair to compare.
            Exit Sub
        End If
        Dim w3
        Dim w4
        ' Because ctr descends and ctr2 stays below ctr, a row zeroed at step ctr is never
        ' examined again.
        For ctr = LineCount To 2 Step -1
            For ctr2 = ctr - 1 To 1 Step -1
                ' Only pairs with 74 or 75 in column 0 and equal column 8 values are compared. The
                ' branches below handle rows with equal columns 2 and 4, rows with equal columns 1
                ' and 3 (the same tests with the column roles swapped), and rows with neither.
                If (CadData(ctr, 0) = 74 Or CadData(ctr, 0) = 75) And (CadData(ctr2, 0) = 74 Or CadData(ctr2, 0) = 75) And CadData(ctr, 8) = CadData(ctr2, 8) Then
                    ' Here the column 2 values must differ by at most SakuzuGosa. The first two
                    ' tests shrink ctr2's span by the tolerance at each end, assuming column 1 ≤
                    ' column 3, so touching endpoints do not count. For example, with SakuzuGosa
                    ' 1, spans 0–100 and 100–200 are both kept, but 0–100 and 50–150 remove the
                    ' later row. The last two tests catch one span lying inside the other, widened
                    ' by the tolerance.
                    If CadData(ctr, 2) = CadData(ctr, 4) And CadData(ctr2, 2) = CadData(ctr2, 4) _
                        And CadData(ctr, 2) >= CadData(ctr2, 2) - SakuzuGosa And CadData(ctr, 2) <= CadData(ctr2, 2) + SakuzuGosa Then
                        '縦方向
                        If CadData(ctr, 1) >= CadData(ctr2, 1) + SakuzuGosa And CadData(ctr, 1) <= CadData(ctr2, 3) - SakuzuGosa Then
                            '線2にある
                            GoTo tareka
                        ElseIf CadData(ctr, 3) >= CadData(ctr2, 1) + SakuzuGosa And CadData(ctr, 3) <= CadData(ctr2, 3) - SakuzuGosa Then
                            '線2にある
                            GoTo tareka
                        ElseIf CadData(ctr, 1) >= CadData(ctr2, 1) - SakuzuGosa And CadData(ctr, 1) <= CadData(ctr2, 3) + SakuzuGosa _
                            And CadData(ctr, 3) >= CadData(ctr2, 1) - SakuzuGosa And CadData(ctr, 3) <= CadData(ctr2, 3) + SakuzuGosa Then
                            '線2にある
                            GoTo tareka
                        ElseIf CadData(ctr2, 1) >= CadData(ctr, 1) - SakuzuGosa And CadData(ctr2, 1) <= CadData(ctr, 3) + SakuzuGosa _
                            And CadData(ctr2, 3) >= CadData(ctr, 1) - SakuzuGosa And CadData(ctr2, 3) <= CadData(ctr, 3) + SakuzuGosa Then
                            '線2にある
                            GoTo tareka
                        End If
                    ElseIf CadData(ctr, 1) = CadData(ctr, 3) And CadData(ctr2, 1) = CadData(ctr2, 3) _
                        And CadData(ctr, 1) >= CadData(ctr2, 1) - SakuzuGosa And CadData(ctr, 1) <= CadData(ctr2, 1) + SakuzuGosa Then
                        '横方向
                        If CadData(ctr, 2) >= CadData(ctr2, 2) + SakuzuGosa And CadData(ctr, 2) <= CadData(ctr2, 4) - SakuzuGosa Then
                            '線2にある
                            GoTo tareka
                        ElseIf CadData(ctr, 4) >= CadData(ctr2, 2) + SakuzuGosa And CadData(ctr, 4) <= CadData(ctr2, 4) - SakuzuGosa Then
                            '線2にある
                            GoTo tareka
                        ElseIf CadData(ctr, 2) >= CadData(ctr2, 2) - SakuzuGosa And CadData(ctr, 2) <= CadData(ctr2, 4) + SakuzuGosa _
                            And CadData(ctr, 4) >= CadData(ctr2, 2) - SakuzuGosa And CadData(ctr, 4) <= CadData(ctr2, 4) + SakuzuGosa Then
                            '線2にある
                            GoTo tareka
                        ElseIf CadData(ctr2, 2) >= CadData(ctr, 2) - SakuzuGosa And CadData(ctr2, 2) <= CadData(ctr, 4) + SakuzuGosa _
                            And CadData(ctr2, 4) >= CadData(ctr, 2) - SakuzuGosa And CadData(ctr2, 4) <= CadData(ctr, 4) + SakuzuGosa Then
                            '線2にある
                            GoTo tareka
                        End If
                    Else
                        ' The slanted case applies only when neither row has equal columns 1 and 3
                        ' or equal columns 2 and 4. A slanted row paired with an axis-aligned one
                        ' is never removed, and the divisors below cannot be zero.
                        If CadData(ctr, 1) <> CadData(ctr, 3) And CadData(ctr, 2) <> CadData(ctr, 4) And _
                            CadData(ctr2, 1) <> CadData(ctr2, 3) And CadData(ctr2, 2) <> CadData(ctr2, 4) Then
                            '斜め
                            If CadData(ctr, 1) < CadData(ctr, 3) Then
                                ' w3 (row ctr) and w4 (row ctr2) are the column 2/4 difference
                                ' over the column 1/3 difference. Both branches give the same
                                ' ratio whichever endpoint comes first.
                                w3 = (CadData(ctr, 4) - CadData(ctr, 2)) / (CadData(ctr, 3) - CadData(ctr, 1))
                            Else
                                w3 = (CadData(ctr, 2) - CadData(ctr, 4)) / (CadData(ctr, 1) - CadData(ctr, 3))
                            End If
                            If CadData(ctr2, 1) < CadData(ctr2, 3) Then
                                w4 = (CadData(ctr2, 4) - CadData(ctr2, 2)) / (CadData(ctr2, 3) - CadData(ctr2, 1))
                            Else
                                w4 = (CadData(ctr2, 2) - CadData(ctr2, 4)) / (CadData(ctr2, 1) - CadData(ctr2, 3))
                            End If
                            '傾きが同じ
                            If w3 >= w4 - 0.001 And w3 <= w4 + 0.001 Then

                                ' The slopes must agree within 0.001. An endpoint of ctr must then
                                ' fall strictly inside ctr2's column 1/3 range, shrunk by
                                ' SakuzuGosa. Its column 2/4 value must also lie within SakuzuGosa
                                ' of (x − ctr2 col1) × w4 + ctr2 col2. For example, with w4 0.5
                                ' and ctr2 starting at (0, 0), an endpoint at column 1 = 10 needs
                                ' column 2 within 5 ± SakuzuGosa. The last test checks only ctr2's
                                ' start point against ctr's line.
                                If CadData(ctr, 1) >= Math.Min(Val(CadData(ctr2, 1)), Val(CadData(ctr2, 3))) + SakuzuGosa And CadData(ctr, 1) <= Math.Max(Val(CadData(ctr2, 1)), Val(CadData(ctr2, 3))) - SakuzuGosa Then
                                    '線2にある
                                    If CadData(ctr, 2) >= ((CadData(ctr, 1) - CadData(ctr2, 1)) * w4 + CadData(ctr2, 2)) - SakuzuGosa _
                                        And CadData(ctr, 2) <= (((CadData(ctr, 1) - CadData(ctr2, 1)) * w4 + CadData(ctr2, 2)) + SakuzuGosa) Then
                                        '線2にある
                                        GoTo tareka
                                    End If
                                ElseIf CadData(ctr, 3) >= Math.Min(Val(CadData(ctr2, 1)), Val(CadData(ctr2, 3))) + SakuzuGosa And CadData(ctr, 3) <= Math.Max(Val(CadData(ctr2, 1)), Val(CadData(ctr2, 3))) - SakuzuGosa Then
                                    '線2にある
                                    If CadData(ctr, 4) >= ((CadData(ctr, 3) - CadData(ctr2, 1)) * w4 + CadData(ctr2, 2)) - SakuzuGosa _
                                        And CadData(ctr, 4) <= (((CadData(ctr, 3) - CadData(ctr2, 1)) * w4 + CadData(ctr2, 2)) + SakuzuGosa) Then
                                        '線2にある
                                        GoTo tareka
                                    End If
                                ElseIf CadData(ctr2, 1) >= Math.Min(Val(CadData(ctr, 1)), Val(CadData(ctr, 3))) - SakuzuGosa And CadData(ctr2, 1) <= Math.Max(Val(CadData(ctr, 1)), Val(CadData(ctr, 3))) + SakuzuGosa _
                                And CadData(ctr2, 3) >= Math.Min(Val(CadData(ctr, 1)), Val(CadData(ctr, 3))) - SakuzuGosa And CadData(ctr2, 3) <= Math.Max(Val(CadData(ctr, 1)), Val(CadData(ctr, 3))) + SakuzuGosa Then
                                    '線1にある
                                    If CadData(ctr2, 2) >= ((CadData(ctr2, 1) - CadData(ctr, 1)) * w3 + CadData(ctr, 2)) - SakuzuGosa _
                                        And CadData(ctr2, 2) <= (((CadData(ctr2, 1) - CadData(ctr, 1)) * w3 + CadData(ctr, 2)) + SakuzuGosa) Then
                                        '線1にある
                                        GoTo tareka
                                    End If
                                End If

                            End If
                        End If
                    End If
                End If
            Next ctr2
            ' Reached only when no earlier row matched, so the clearing below is skipped.
            Continue For
' Any match jumps here out of the inner loop, so the remaining comparisons for row ctr are
' skipped.
tareka:
            ' Column 0 becomes 0 too, so the row no longer carries type 74 or 75.
            For ctr3 As Integer = 0 To 29
                CadData(ctr, ctr3) = 0
            Next ctr3
        Next ctr


    End Sub

    ''' <summary>
    ''' Each of ItijiData rows 1 to ItijiDataCount is copied after row LineCount in CadData and then
    ''' cleared. For example, with LineCount 10 and ItijiDataCount 3, the rows land at 11 to 13 and
    ''' LineCount becomes 13.
    ''' </summary>
    Private Sub ToriyameIdoCopy()
        '移動初期化
        For ctr1 = 1 To ItijiDataCount
            For ctr2 = 0 To 29
                ' Uses LineCount before it is raised below; raising it first would leave a gap of
                ' empty rows.
                CadData(LineCount + ctr1, ctr2) = ItijiData(ctr1, ctr2)
                ItijiData(ctr1, ctr2) = 0
            Next ctr2
        Next ctr1

        drawFlag = False
        IdoHukusyaChk = False
        ' WorkStyle 4 prompts for segments to move and 5 for segments to copy, while
        ' WorkSentakuSyile 0 or 6 asks for a left click on a floor instead. Any other WorkStyle
        ' leaves the label unchanged.
        If WorkStyle = 4 Then
            If WorkSentakuSyile = 0 Or WorkSentakuSyile = 6 Then
                ToolStripStatusLabel1.Text = "　床を左クリック"
            Else
                ToolStripStatusLabel1.Text = "　移動する線分をエリアで囲む（左ボタンを押しながらマウスを移動して左ボタンを放す）"
            End If
        ElseIf WorkStyle = 5 Then
            If WorkSentakuSyile = 0 Or WorkSentakuSyile = 6 Then
                ToolStripStatusLabel1.Text = "　床を左クリック"
            Else
                ToolStripStatusLabel1.Text = "　複写する線分をエリアで囲む（左ボタンを押しながらマウスを移動して左ボタンを放す）"
            End If
        End If
        EriaSerchChk = False
        ' Must come before ItijiDataCount is zeroed, since the sum depends on it.
        LineCount = LineCount + ItijiDataCount
        ItijiDataCount = 0
        GamenSaihyoji()

    End Sub
    ''' <summary>
    ''' Clears the ItijiData rows without touching CadData or LineCount, then resets the same flags
    ''' and prompt as ToriyameIdoCopy.
    ''' </summary>
    Private Sub ToriyameIdoCopy2()
        '移動初期化
        For ctr1 = 1 To ItijiDataCount
            For ctr2 = 0 To 29
                ItijiData(ctr1, ctr2) = 0
            Next ctr2
        Next ctr1
        drawFlag = False
        IdoHukusyaChk = False
        If WorkStyle = 4 Then
            If WorkSentakuSyile = 0 Or WorkSentakuSyile = 6 Then
                ToolStripStatusLabel1.Text = "　床を左クリック"
            Else
                ToolStripStatusLabel1.Text = "　移動する線分をエリアで囲む（左ボタンを押しながらマウスを移動して左ボタンを放す）"
            End If
        ElseIf WorkStyle = 5 Then
            If WorkSentakuSyile = 0 Or WorkSentakuSyile = 6 Then
                ToolStripStatusLabel1.Text = "　床を左クリック"
            Else
                ToolStripStatusLabel1.Text = "　複写する線分をエリアで囲む（左ボタンを押しながらマウスを移動して左ボタンを放す）"
            End If
        End If
        EriaSerchChk = False
        ' Zeroed only after the clearing loop, which uses it as its bound.
        ItijiDataCount = 0
        GamenSaihyoji()

    End Sub
#Region "計算所"
    ''' <summary>
    ''' Does nothing while SaiKeisanCHK is True. A factor whose radio group has nothing checked
    ''' keeps its earlier value.
    ''' </summary>
    Private Sub GaiyoSettei2()
        If SaiKeisanCHK = True Then
            Exit Sub
        End If

        FocusCHK = False

        ' Val yields 0 for empty or non-numeric text, so a custom value not above 0 falls back to
        ' 1 and the box is rewritten.
        If Radio地域係数10.Checked = True Then
            '地域係数
            JisinTiikiKeisu = 1.0
        ElseIf Radio地域係数09.Checked = True Then
            '地域係数
            JisinTiikiKeisu = 0.9
        ElseIf Radio地域係数08.Checked = True Then
            '地域係数
            JisinTiikiKeisu = 0.8
        ElseIf Radio地域係数07.Checked = True Then
            '地域係数
            JisinTiikiKeisu = 0.7
        ElseIf Radio地域係数他.Checked = True Then
            '地域係数
            If Val(Text地域係数他.Text) > 0 Then
                JisinTiikiKeisu = Val(Text地域係数他.Text)
            Else
                JisinTiikiKeisu = 1.0
                Text地域係数他.Text = "1"
            End If
        End If

        ' The custom ground factor falls back to 1.5, which is written back to the box.
        If Radio地盤割増1.Checked = True Then
            '地盤割増1
            JibanBairitu = 1
        ElseIf Radio地盤割増2.Checked = True Then
            '地盤割増2
            If Val(Text地盤割増係数.Text) > 0 Then
                JibanBairitu = Val(Text地盤割増係数.Text)
            Else
                JibanBairitu = 1.5
                Text地盤割増係数.Text = "1.5"
            End If
        End If


        ' Only option 2 updates SekisetuHukasa, dividing the entry by 100, so "150" gives 1.5. An
        ' entry not above 0 gives 1 and resets the box to "100".
        If Radio積雪一般.Checked = True Then
            'ラジオ積雪一般
            TasetuTiku = 1
        ElseIf Radio積雪多雪.Checked = True Then
            'ラジオ積雪多雪
            TasetuTiku = 2
            If Val(Text最深積雪量.Text) > 0 Then
                SekisetuHukasa = Val(Text最深積雪量.Text) / 100
            Else
                SekisetuHukasa = 1
                Text最深積雪量.Text = "100"
            End If
        End If

        ' One storey forces both entries to 1, two storeys takes index 1 from its radios and fixes
        ' index 2 at 1, and three storeys takes both from radios. If neither radio of a pair is
        ' checked, that entry is unchanged.
        If Radio平家建.Checked = True Then
            '形状のタブ
            DfTanpenWarimasi(1) = 1
            DfTanpenWarimasi(2) = 1
        ElseIf Radio２階建.Checked = True Then
            If Radio形状１階100.Checked = True Then DfTanpenWarimasi(1) = 1.0
            If Radio形状１階113.Checked = True Then DfTanpenWarimasi(1) = 1.13
            DfTanpenWarimasi(2) = 1.0
        ElseIf Radio３階建.Checked = True Then
            If Radio形状１階100.Checked = True Then DfTanpenWarimasi(1) = 1.0
            If Radio形状１階113.Checked = True Then DfTanpenWarimasi(1) = 1.13
            If Radio形状２階100.Checked = True Then DfTanpenWarimasi(2) = 1.0
            If Radio形状２階113.Checked = True Then DfTanpenWarimasi(2) = 1.13
        End If

        ' The Enabled state is only ever cleared here, never set.
        If Kaidate = 0 Then
            RadioButton下階.Enabled = False
            RadioButton当階.Enabled = False
            RadioButton上階.Enabled = False
        Else
            RadioButton当階.Checked = True
        End If

        GroupBox1.Visible = True
        GroupBox2.Visible = True
        ' DoEvents lets pending window messages run, so the shown groups paint before the panel is
        ' enabled.
        Application.DoEvents()
        Panel入力状態.Enabled = True
        Application.DoEvents()



    End Sub
#End Region
End Class
