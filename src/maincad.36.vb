' Picks and unpicks drawing rows held in CadData, where column 0 holds a row's kind, column 8 is
' compared with Kaisu, and column 7 is set to 5 on a picked row and back to a display value when
' the pick is cleared. The pick routines reset earlier pick state and redraw through
' GamenSaihyoji. They then test rows against the click position WX, WY or a search result, mark a
' hit and paint a highlight on g. On success they set SentakuZumiChk and enable
' 属性編集ToolStripMenuItem. The shared WW* fields and WWorkLine receive the picked coordinates and
' row index, and Console.Beep signals a miss.
Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns every row with column 7 = 5 to a display value chosen by its kind, setting
    ''' main_bord.ForeColor to the matching KabeColorNO entry as it goes, and redraws once at the
    ''' end. For kind 4 the value comes from column 9: 3 gives 12, 15 gives 54, and 21 or more gives
    ''' 20.
    ''' </summary>
    Private Sub TansenSentakuKaijo()
        Dim idx As Integer
        For idx = 1 To LineCount
            If CadData(idx, 7) = 5 And CadData(idx, 0) = 4 Then
                If CadData(idx, 9) < 11 Then
                    main_bord.ForeColor = KabeColorNO(CadData(idx, 9) + 9)
                    CadData(idx, 7) = CadData(idx, 9) + 9
                ElseIf CadData(idx, 9) < 21 Then
                    main_bord.ForeColor = KabeColorNO(CadData(idx, 9) + 39)
                    CadData(idx, 7) = CadData(idx, 9) + 39
                Else
                    main_bord.ForeColor = KabeColorNO(20)
                    CadData(idx, 7) = 20
                End If
            ElseIf CadData(idx, 7) = 5 And CadData(idx, 0) = 1 Then
                ' Kind 1 rows go back to 6 without touching ForeColor.
                CadData(idx, 7) = 6
            ElseIf CadData(idx, 7) = 5 And CadData(idx, 0) = 12 Then
                main_bord.ForeColor = KabeColorNO(25)
                CadData(idx, 7) = 25
            ElseIf CadData(idx, 7) = 5 And CadData(idx, 0) = 13 Then
                main_bord.ForeColor = KabeColorNO(28)
                CadData(idx, 7) = 28
            ElseIf CadData(idx, 7) = 5 And CadData(idx, 0) = 14 Then
            End If
        Next idx
        GamenSaihyoji()
    End Sub
    Private Sub TenSentaku()
        Dim ten(4) As Integer
        Dim x As Integer
        Dim myBrush As New SolidBrush(ColorTranslator.FromOle(RGB(255, 0, 255)))
        Dim myPen As New Pen(ColorTranslator.FromOle(RGB(255, 0, 255)))

        ' Both drawing objects exist before this check, so every exit path has to dispose them.
        If LineCount = 0 Then myBrush.Dispose() : myPen.Dispose() : Exit Sub
        Dim i As Integer

        GamenSaihyoji()
        ' Clearing earlier point picks after the redraw repaints their markers in the unpicked
        ' style.
        TenSentakuKaijo()
        ' With WorkSentakuSyile 1 and Shift held, the click goes to SakujoTanTen instead of
        ' picking. In WorkStyle 6 the row ItijiData(WorkLine) is then appended, unless a row with
        ' the same kind, column 8 and coordinates already exists.
        If WorkSentakuSyile = 1 And ShiftDownChk = True Then
            SakujoTanTen()
            If WorkStyle = 6 Then
                WWorkLine = WorkLine
                For i = 1 To LineCount
                    If CadData(i, 0) = ItijiData(WorkLine, 0) And CadData(i, 8) = ItijiData(WorkLine, 8) Then
                        If CadData(i, 1) = ItijiData(WorkLine, 1) And CadData(i, 2) = ItijiData(WorkLine, 2) Then
                            Console.Beep()
                            myBrush.Dispose()
                            myPen.Dispose()
                            Exit Sub
                        End If
                    End If
                Next i
                ' The copy fills columns 0 through 29 of the new last row, so CadData must already
                ' have room for LineCount + 1 rows.
                LineCount += 1
                For i = 0 To 29
                    CadData(LineCount, i) = ItijiData(WorkLine, i)
                Next i
                GamenSaihyoji()
            End If
        Else
            TanTen()
            For x = 1 To LineCount
                ' Only the first kind-6 row whose stored coordinates equal WX and WY exactly is
                ' picked. Exit For leaves x at that row, while a full pass leaves x at LineCount +
                ' 1, which the check after the loop uses to detect a miss.
                If CadData(x, 0) = 6 And CadData(x, 8) = Kaisu And CadData(x, 1) = WX And CadData(x, 2) = WY Then
                    CadData(x, 7) = 5
                    ten(1) = Int(Val(CadData(x, 1)))
                    ten(2) = Int(Val(CadData(x, 2)))
                    ' The marker is a 160-unit filled square centred on the point with a 200-unit
                    ' outline. For a point at (1000, 500) the fill spans 920..1080 by 420..580.
                    g.FillRectangle(myBrush, ten(1) - 80, ten(2) - 80, 160, 160)
                    myPen.Width = 40
                    g.DrawRectangle(myPen, ten(1) - 100, ten(2) - 100, 200, 200)

                    If WorkStyle = 6 Then '接続動作
                        WWorkLine = x
                        WWxx1 = CadData(x, 1)
                        WWyy1 = CadData(x, 2)
                    End If

                    Exit For
                End If
            Next x
            If x > LineCount Then myBrush.Dispose() : myPen.Dispose() : Exit Sub
            属性編集ToolStripMenuItem.Enabled = True
            SentakuZumiChk = True
            WorkLine = 0
        End If
        myBrush.Dispose()
        myPen.Dispose()
    End Sub
    ''' <summary>
    ''' Repaints each picked point row in its unpicked style without a full redraw. Kind 6 gets
    ''' column 7 = 26 and a teal 160-unit square, and kind 400 gets 18 and a blue 200-unit circle.
    ''' One brush serves both by changing its colour before each fill.
    ''' </summary>
    Private Sub TenSentakuKaijo()
        Dim ten(4) As Integer
        Dim x As Integer
        Dim myBrush As New SolidBrush(ColorTranslator.FromOle(RGB(245, 255, 255)))
        For x = 1 To LineCount
            If CadData(x, 7) = 5 And CadData(x, 0) = 6 Then


                CadData(x, 7) = 26
                ten(1) = Int(Val(CadData(x, 1)))
                ten(2) = Int(Val(CadData(x, 2)))
                myBrush.Color = ColorTranslator.FromOle(RGB(0, 153, 153))
                g.FillRectangle(myBrush, ten(1) - 80, ten(2) - 80, 160, 160)


            ElseIf CadData(x, 7) = 5 And CadData(x, 0) = 400 Then
                CadData(x, 7) = 18

                ten(1) = Int(Val(CadData(x, 1)))
                ten(2) = Int(Val(CadData(x, 2)))
                myBrush.Color = ColorTranslator.FromOle(RGB(0, 0, 255))
                g.FillEllipse(myBrush, ten(1) - 100, ten(2) - 100, 200, 200)
            End If
        Next x
        myBrush.Dispose()
    End Sub
    ''' <summary>
    ''' Picks a floor region by trying YukaEriaSerch, YukaEriaSerch4 and then YukaEriaSerch1,
    ''' stopping at the first that leaves a nonzero count. Matching rows with column 8 = Kaisu and
    ''' column 9 equal to that count get column 7 = 5 and column 10 = 4; these are kind 2 for the
    ''' first two searches and kind 5 after the last. Their columns 5, 14 and 15 are copied to
    ''' Situmei, SitumeiHyoji and YukaZokuSei, so when several rows match the last one's values
    ''' remain.
    ''' </summary>
    Private Sub YukaSentaku()
        Dim i As Integer


        If Kaku3Count = 0 And Kaku4Count = 0 Then
            Exit Sub
        End If


        KaitenChk = False
        SentakuKaku3Count = 0
        SentakuKaku4Count = 0

        SentakuZumiChk = False

        GamenSaihyoji()
        ' In WorkStyle 110 the routine only resets and redraws.
        If WorkStyle = 110 Then Exit Sub

        '角度3角4が選択された場合


        YukaEriaSerch()

        ' The first search only picks rows with column 11 = 0. SentakuZumiChk is set after the
        ' loop even when WorkSentakuSyile is not 0 and no row was marked.
        If SentakuKaku4Count = 0 Then

        Else
            For i = 1 To LineCount
                '色番、床、4角、回数すべてが同じであれば床のラインを選択する。

                If WorkSentakuSyile = 0 And CadData(i, 9) = SentakuKaku4Count And CadData(i, 0) = 2 And CadData(i, 8) = Kaisu And CadData(i, 11) = 0 Then

                    CadData(i, 7) = 5
                    CadData(i, 10) = 4

                    WWxx1 = wxx1
                    WWyy1 = wyy1
                    WWyy2 = wyy2
                    WWxx2 = wxx2
                    Situmei = CadData(i, 5)
                    SitumeiHyoji = CadData(i, 14)
                    YukaZokuSei = CadData(i, 15)
                End If
            Next i
            属性編集ToolStripMenuItem.Enabled = True
            SentakuZumiChk = True

            Exit Sub
        End If

        ' The second search covers rows with a nonzero column 11 and additionally sets KaitenChk.
        YukaEriaSerch4()
        If SentakuKaku4Count = 0 Then GoTo sub1
        For i = 1 To LineCount
            '色番、床、4角、回数すべてが同じであれば床のラインを選択する。

            If WorkSentakuSyile = 0 And CadData(i, 9) = SentakuKaku4Count And CadData(i, 0) = 2 And CadData(i, 8) = Kaisu And CadData(i, 11) <> 0 Then
                KaitenChk = True
                CadData(i, 7) = 5
                CadData(i, 10) = 4

                WWxx1 = wxx1
                WWyy1 = wyy1
                WWyy2 = wyy2
                WWxx2 = wxx2
                Situmei = CadData(i, 5)
                SitumeiHyoji = CadData(i, 14)
                YukaZokuSei = CadData(i, 15)
            End If
        Next i
        属性編集ToolStripMenuItem.Enabled = True
        SentakuZumiChk = True

        Exit Sub
sub1:
        Situmei2 = ""
        YukaEriaSerch1()


        If SentakuKaku3Count > 0 Then
            ' SentakuZumiChk was reset to False above, so kind-5 rows are marked here only if one
            ' of the calls made since then set it.
            If WorkSentakuSyile = 0 And SentakuZumiChk = True Then

                For i = 1 To LineCount
                    '色番、床、4角、回数すべてが同じであれば床のラインを選択する。

                    If CadData(i, 9) = SentakuKaku3Count And CadData(i, 0) = 5 And CadData(i, 8) = Kaisu Then
                        CadData(i, 7) = 5
                        CadData(i, 10) = 4

                        WWxx1 = wxx1
                        WWyy1 = wyy1
                        WWyy2 = wyy2
                        WWxx2 = wxx2
                        Situmei = CadData(i, 5)
                        SitumeiHyoji = CadData(i, 14)
                        YukaZokuSei = CadData(i, 15)
                    End If
                Next i
            End If
        End If

        ' A miss, with both counts zero, clears the flag, zeroes the WW coordinates and beeps.
        If SentakuKaku4Count = 0 And SentakuKaku3Count = 0 Then SentakuZumiChk = False
        If SentakuZumiChk = True Then GoTo ex1

        WWxx1 = 0
        WWyy1 = 0
        WWyy2 = 0
        WWxx2 = 0
        Console.Beep()
ex1:
    End Sub
    ''' <summary>
    ''' Runs the same guard and reset as YukaSentaku but only calls YukaEriaSerch4 and, if that
    ''' leaves SentakuZumiChk False, YukaEriaSerch1. It marks no rows itself and beeps when neither
    ''' search set the flag.
    ''' </summary>
    Private Sub YukaSentaku2()


        If Kaku3Count = 0 And Kaku4Count = 0 Then
            Exit Sub
        End If


        KaitenChk = False
        SentakuKaku3Count = 0
        SentakuKaku4Count = 0

        SentakuZumiChk = False

        GamenSaihyoji()


        '角度3角4が選択された場合


        YukaEriaSerch4()


        If SentakuZumiChk = True Then GoTo ex2


        Situmei2 = ""
        YukaEriaSerch1()


ex2:
        If SentakuZumiChk = True Then GoTo ex1

        Console.Beep()
ex1:
    End Sub
    ''' <summary>
    ''' Picks the first kind-74 row with column 8 = Kaisu whose widened box contains the click. It
    ''' marks that row with column 7 = 5 and column 10 = 4, outlines it, and stores its endpoints in
    ''' WW* and its index in WWorkLine.
    ''' </summary>
    Private Sub HariSentaku()
        Dim dpicf As Rectangle
        Dim myBrush As SolidBrush
        Dim myPen As Pen
        Dim x As Integer
        If LineCount = 0 Then Exit Sub
        HariSentakuKaijo()
        GamenSaihyoji()
        myPen = New Pen(ColorTranslator.FromOle(RGB(51, 0, 204)))
        myBrush = New SolidBrush(ColorTranslator.FromOle(RGB(245, 255, 255)))


        For x = 1 To LineCount
            If Val(CadData(x, 8)) = Kaisu And Val(CadData(x, 0)) = 74 Then
                ' The hit test spans columns 1 and 3 and columns 2 and 4 from the lower to the
                ' higher value, widened by 60 on each side.
                wxx1 = Math.Min(Val(CadData(x, 1)), Val(CadData(x, 3))) - 60
                wyy1 = Math.Min(Val(CadData(x, 2)), Val(CadData(x, 4))) - 60
                wxx2 = Math.Max(Val(CadData(x, 1)), Val(CadData(x, 3))) + 60
                wyy2 = Math.Max(Val(CadData(x, 2)), Val(CadData(x, 4))) + 60
                ' The comparisons are strict, so a click exactly on the widened edge misses. For
                ' endpoints (100, 200) and (500, 200) the box is 40..560 by 140..260, so a click
                ' at (300, 250) hits.
                If wxx1 < WX And WX < wxx2 And wyy1 < WY And WY < wyy2 Then

                    CadData(x, 7) = 5
                    CadData(x, 10) = 4

                    ' The highlight rectangle repeats the hit box in integers. For the example
                    ' above it starts at (40, 140) and is 520 wide and 120 high, the span plus 60
                    ' on each side.
                    If Val(CadData(x, 1)) < Val(CadData(x, 3)) Then
                        dpicf.X = Int(Val(CadData(x, 1))) - 60
                    Else
                        dpicf.X = Int(Val(CadData(x, 3))) - 60
                    End If

                    If Val(CadData(x, 2)) < Val(CadData(x, 4)) Then
                        dpicf.Y = Int(Val(CadData(x, 2))) - 60
                    Else
                        dpicf.Y = Int(Val(CadData(x, 4))) - 60
                    End If
                    dpicf.Width = Int(Math.Abs(Val(CadData(x, 1)) - Val(CadData(x, 3)))) + 120
                    dpicf.Height = Int(Math.Abs(Val(CadData(x, 2)) - Val(CadData(x, 4)))) + 120

                    myBrush.Color = ColorTranslator.FromOle(RGB(255, 204, 255))
                    g.FillRectangle(myBrush, dpicf)
                    myPen.Color = ColorTranslator.FromOle(RGB(255, 0, 255))
                    g.DrawRectangle(myPen, dpicf)


                    WWxx1 = CadData(x, 1)
                    WWyy1 = CadData(x, 2)
                    WWxx2 = CadData(x, 3)
                    WWyy2 = CadData(x, 4)
                    WWorkLine = x
                    Exit For
                End If
            End If
        Next x
        ' As in TenSentaku, x past LineCount means no row was hit, and the jump still reaches the
        ' disposal at ex1.
        If x > LineCount Then
            Console.Beep()
            GoTo ex1
        End If

        属性編集ToolStripMenuItem.Enabled = True
        SentakuZumiChk = True
ex1:
        myBrush.Dispose()
        myPen.Dispose()
    End Sub
    ''' <summary>
    ''' Resets every row of kind 7 or 74, selected or not.
    ''' </summary>
    Private Sub HariSentakuKaijo()
        Dim i As Integer
        For i = 1 To LineCount

            ' HariSentaku calls this before its hit test, so only the new hit ends up with 5 and
            ' 4.
            If CadData(i, 0) = 7 Or CadData(i, 0) = 74 Then
                CadData(i, 7) = 31
                CadData(i, 10) = 0

            End If
        Next i
    End Sub
End Class
