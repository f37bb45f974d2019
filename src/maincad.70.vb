' GamenSaihyoji rebuilds the picture in main_bord from scratch on each call. It creates a new
' bitmap and a Graphics whose origin is shifted by GentenX and GentenY and scaled by scaleFactor
' with y pointing up. On that surface it draws, in order, the grid, the axes, the content for the
' current WorkSentakuSyile, the range markers, the auxiliary lines, and then a white margin frame
' with coordinate labels. The visible area in drawing units, GridX_Min to GridX_Max by GridY_Min
' to GridY_Max, is derived once and reused to clip grid lines and to place labels. Calls run in a
' fixed sequence and later drawing paints over earlier drawing. Besides the image, the method
' writes W, H, SaisyoScaleChk, the text of Label壁量Ｘ and column 7 of CadData.
Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    '画面表示()
    Public Sub GamenSaihyoji()
        Dim bit As Bitmap
        ' G(1) to G(4) hold the integer end points of one line at a time; index 0 is not used.
        Dim G(4) As Integer
        Dim myFont As System.Drawing.Font
        Dim GridDim, GridDim1, GridDash, PitchAdd, PitchAdd1, KaitenNo, GridColorChk As Integer
        Dim myPen As System.Drawing.Pen
        Dim TextX, TextY As Single
        Dim SF As System.Drawing.StringFormat
        Dim Text_Size As SizeF
        ' The elements are Object, so the minimum and maximum comparisons further down are
        ' late-bound.
        Dim wMaxWidth(3) As Object
        Dim G1 As Graphics
        Dim GridX_Min, GridX_Max, GridY_Min, GridY_Max, X1 As Integer

        ' Any runtime error is skipped and execution resumes at the next statement. This includes
        ' an error raised inside a called routine that does not handle it, so a failing step
        ' leaves its part of the picture undrawn instead of stopping the redraw.
        On Error Resume Next

        ' A picture box narrower or shorter than 10 pixels is left untouched. GamenHyojiChk set to
        ' True also suppresses the whole redraw.
        If main_bord.Width < 10 Then
            Exit Sub
        End If
        If main_bord.Height < 10 Then
            Exit Sub
        End If
        If GamenHyojiChk = True Then
            Exit Sub
        End If

        ' A fresh bitmap of the current control size replaces the image on every call, so nothing
        ' from the previous frame survives and every layer below must be drawn again.
        bit = New Bitmap(main_bord.Width, main_bord.Height)
        main_bord.Image = bit

        'Graphicsオブジェクトを作成する
        G1 = System.Drawing.Graphics.FromImage(main_bord.Image)
        ' The same Graphics object is also kept in the field g, so the transforms applied to G1
        ' below also apply to any drawing done through g during this call.
        Me.g = G1

        '文字列をアンチエイリアスにする
        G1.TextRenderingHint = Drawing.Text.TextRenderingHint.AntiAlias

        '倍率の初期設定
        If SaisyoScaleChk = False Then

            ' This runs only until SaisyoScaleChk is set, so a zoom level changed elsewhere is not
            ' reset on later redraws. For example, HyojunBairitu 2 gives 2 * 0.005 + 0.023 =
            ' 0.033.
            scaleFactor = HyojunBairitu * 0.005 + 0.023
            SaisyoScaleChk = True
        End If

        ' W and H are not locals; here they hold pixels. GentenX and GentenY shift the origin by a
        ' fraction of that size: W 800 with GentenX 0.1 puts x = 0 at pixel 400 + 80 = 480. The
        ' negative y scale makes y grow upwards.
        W = main_bord.Width
        H = main_bord.Height

        '原点をPictureboxの中心に移動
        G1.TranslateTransform(W / 2 + W * GentenX, H / 2 + H * GentenY)

        'スケールを自由に設定する
        G1.ScaleTransform(scaleFactor, -scaleFactor)

        '画面W,H
        W = Int(W / scaleFactor)
        ' From here W and H are in drawing units, for example 800 pixels at scaleFactor 0.04
        ' become 20000. The four bounds below invert the transform: pixel column 0 maps back to
        ' -W/2 - W*GentenX, and because y is flipped, pixel row 0 maps to H/2 + H*GentenY.
        H = Int(H / scaleFactor)

        'グリッドのX座標基線
        GridX_Min = Int(-W / 2 - W * GentenX) '画面一番左

        'グリッドのX座標基線
        GridX_Max = Int(W / 2 - W * GentenX) '画面一番右

        'グリッドのY座標基線
        GridY_Max = Int(H / 2 + H * GentenY) '画面一番上

        'グリッドのY座標基線
        GridY_Min = Int(-H / 2 + H * GentenY) '画面一番下


        ' This is the light default pen. In the grid loops it remains only if GridColor is outside
        ' 0 to 3, since each branch otherwise replaces it.
        myPen = New Pen(System.Drawing.ColorTranslator.FromOle( _
                    RGB(240, 240, 240)))

        ' With GRIDONCHK False no grid is drawn, only the axes below.
        If GRIDONCHK = False Then

        Else

            'グリッドの表示
            If GridBunkatu = 2 Or GridBunkatu = 4 Then
                ' Vertical lines go at every multiple of GRID, mirrored about x = 0. GridColorChk
                ' starts at 1, so the first step takes the dashed branch, and the flag then
                ' toggles. That gives dashed lines at odd multiples and solid ones at even
                ' multiples: GRID 910 gives dashed at 910 and solid at 1820.
                GridDash = 1
                GridColorChk = 1
                ' There are at most 200 steps. Each position is computed from PitchAdd directly
                ' and truncated by Int rather than accumulated, so rounding does not build up.
                For PitchAdd = 1 To 200
                    GridDim = Int(Val(GRID) * PitchAdd)

                    ' The loop ends only when both -GridDim and GridDim are outside the view. With
                    ' a shifted origin the nearer side stops drawing while the farther side
                    ' continues.
                    If (-GridDim) < GridX_Min And GridDim > GridX_Max Then
                        Exit For
                    End If

                    ' A flag of 0 means the previous line was dashed, so this one is solid, one
                    ' shade darker when GRIDColorUpCHK is set.
                    If GridColorChk = 0 Then
                        GridColorChk = 1
                        If GRIDColorUpCHK = True Then
                            ' GridColor 0 to 3 selects progressively darker greys. Any other value
                            ' keeps the previous pen's colour and only its dash style changes.
                            Select Case GridColor
                                Case 0
                                    myPen = New Pen(System.Drawing.ColorTranslator.FromOle( _
                                            RGB(206, 206, 206)))
                                Case 1
                                    myPen = New Pen(System.Drawing.ColorTranslator.FromOle( _
                                            RGB(170, 170, 170)))
                                Case 2
                                    myPen = New Pen(System.Drawing.ColorTranslator.FromOle( _
                                            RGB(122, 122, 122)))
                                Case 3
                                    myPen = New Pen(System.Drawing.ColorTranslator.FromOle( _
                                            RGB(122, 122, 122)))
                            End Select
                        Else
                            Select Case GridColor
                                Case 0
                                    myPen = New Pen(System.Drawing.ColorTranslator.FromOle( _
                                            RGB(230, 230, 230)))
                                Case 1
                                    myPen = New Pen(System.Drawing.ColorTranslator.FromOle( _
                                            RGB(206, 206, 206)))
                                Case 2
                                    myPen = New Pen(System.Drawing.ColorTranslator.FromOle( _
                                            RGB(170, 170, 170)))
                                Case 3
                                    myPen = New Pen(System.Drawing.ColorTranslator.FromOle( _
                                            RGB(122, 122, 122)))
                            End Select
                        End If
                        myPen.DashStyle = System.Drawing.Drawing2D.DashStyle.Solid
                    Else
                        ' The flag is cleared before the Continue For below, so the solid and
                        ' dashed alternation still holds when dashed lines are skipped.
                        GridColorChk = 0
                        Select Case GridColor
                            Case 0
                                myPen = New Pen(System.Drawing.ColorTranslator.FromOle( _
                                        RGB(230, 230, 230)))
                            Case 1
                                myPen = New Pen(System.Drawing.ColorTranslator.FromOle( _
                                        RGB(206, 206, 206)))
                            Case 2
                                myPen = New Pen(System.Drawing.ColorTranslator.FromOle( _
                                        RGB(170, 170, 170)))
                            Case 3
                                myPen = New Pen(System.Drawing.ColorTranslator.FromOle( _
                                        RGB(122, 122, 122)))
                        End Select
                        myPen.DashStyle = System.Drawing.Drawing2D.DashStyle.Dash
                        'グリッドが細かい場合は表示を減らす
                        If scaleFactor < 0.025 Then
                            ' Below scaleFactor 0.025, that is more than 40 drawing units per
                            ' pixel, dashed lines are skipped and only the solid ones remain.
                            Continue For
                        End If
                    End If

                    ' A line is drawn only if it lies strictly inside the view, once at +GridDim
                    ' and once at -GridDim. The loop starts at 1, so nothing is drawn at 0, where
                    ' the orange axis goes.
                    If GridDim < GridX_Max Then
                        G1.DrawLine(myPen, GridDim, GridY_Min, GridDim, GridY_Max)
                    End If
                    If (-GridDim) > GridX_Min Then
                        G1.DrawLine(myPen, (-GridDim), GridY_Min, (-GridDim), GridY_Max)
                    End If
                Next

                ' Horizontal lines use the same scheme, bounded by GridY_Min and GridY_Max.
                GridDash = 1
                GridColorChk = 1
                For PitchAdd = 1 To 200
                    GridDim = Int(Val(GRID) * PitchAdd)

                    If (-GridDim) < GridY_Min And GridDim > GridY_Max Then
                        Exit For
                    End If

                    If GridColorChk = 0 Then

                        GridColorChk = 1

                        If GRIDColorUpCHK = True Then
                            Select Case GridColor
                                Case 0
                                    myPen = New Pen(System.Drawing.ColorTranslator.FromOle( _
                                            RGB(206, 206, 206)))
                                Case 1
                                    myPen = New Pen(System.Drawing.ColorTranslator.FromOle( _
                                            RGB(170, 170, 170)))
                                Case 2
                                    myPen = New Pen(System.Drawing.ColorTranslator.FromOle( _
                                            RGB(122, 122, 122)))
                                Case 3
                                    myPen = New Pen(System.Drawing.ColorTranslator.FromOle( _
                                            RGB(122, 122, 122)))
                            End Select
                        Else
                            Select Case GridColor
                                Case 0
                                    myPen = New Pen(System.Drawing.ColorTranslator.FromOle( _
                                            RGB(230, 230, 230)))
                                Case 1
                                    myPen = New Pen(System.Drawing.ColorTranslator.FromOle( _
                                            RGB(206, 206, 206)))
                                Case 2
                                    myPen = New Pen(System.Drawing.ColorTranslator.FromOle( _
                                            RGB(170, 170, 170)))
                                Case 3
                                    myPen = New Pen(System.Drawing.ColorTranslator.FromOle( _
                                            RGB(122, 122, 122)))
                            End Select
                        End If

                        myPen.DashStyle = System.Drawing.Drawing2D.DashStyle.Solid
                    Else

                        GridColorChk = 0
                        Select Case GridColor
                            Case 0
                                myPen = New Pen(System.Drawing.ColorTranslator.FromOle( _
                                        RGB(230, 230, 230)))
                            Case 1
                                myPen = New Pen(System.Drawing.ColorTranslator.FromOle( _
                                        RGB(206, 206, 206)))
                            Case 2
                                myPen = New Pen(System.Drawing.ColorTranslator.FromOle( _
                                        RGB(170, 170, 170)))
                            Case 3
                                myPen = New Pen(System.Drawing.ColorTranslator.FromOle( _
                                        RGB(122, 122, 122)))
                        End Select
                        myPen.DashStyle = System.Drawing.Drawing2D.DashStyle.Dash
                        'グリッドが細かい場合は表示を減らす
                        If scaleFactor < 0.025 Then
                            Continue For
                        End If
                    End If

                    If GridDim < GridY_Max Then
                        G1.DrawLine(myPen, GridX_Min, GridDim, GridX_Max, GridDim)
                    End If
                    If (-GridDim) > GridY_Min Then
                        G1.DrawLine(myPen, GridX_Min, (-GridDim), GridX_Max, (-GridDim))
                    End If
                Next

                'グリッド１/3間隔の場合
            ElseIf GridBunkatu = 3 Or GridBunkatu = 6 Then

                ' The step here is two thirds of GRID, truncated at each position: GRID 910 gives
                ' 606, 1213 and 1820, the last of them solid.
                GridDash = 1
                GridColorChk = 1
                For PitchAdd = 1 To 200
                    GridDim = Int(Val(GRID) * PitchAdd * 2 / 3)

                    If (-GridDim) < GridX_Min And GridDim > GridX_Max Then
                        Exit For
                    End If

                    If GridColorChk = 0 Then

                        GridColorChk = 1

                        If GRIDColorUpCHK = True Then
                            Select Case GridColor
                                Case 0
                                    myPen = New Pen(System.Drawing.ColorTranslator.FromOle( _
                                            RGB(206, 206, 206)))
                                Case 1
                                    myPen = New Pen(System.Drawing.ColorTranslator.FromOle( _
                                            RGB(170, 170, 170)))
                                Case 2
                                    myPen = New Pen(System.Drawing.ColorTranslator.FromOle( _
                                            RGB(122, 122, 122)))
                                Case 3
                                    myPen = New Pen(System.Drawing.ColorTranslator.FromOle( _
                                            RGB(122, 122, 122)))
                            End Select
                        Else
                            Select Case GridColor
                                Case 0
                                    myPen = New Pen(System.Drawing.ColorTranslator.FromOle( _
                                            RGB(230, 230, 230)))
                                Case 1
                                    myPen = New Pen(System.Drawing.ColorTranslator.FromOle( _
                                            RGB(206, 206, 206)))
                                Case 2
                                    myPen = New Pen(System.Drawing.ColorTranslator.FromOle( _
                                            RGB(170, 170, 170)))
                                Case 3
                                    myPen = New Pen(System.Drawing.ColorTranslator.FromOle( _
                                            RGB(122, 122, 122)))
                            End Select
                        End If

                        myPen.DashStyle = System.Drawing.Drawing2D.DashStyle.Solid
                    Else
                        ' This branch has no toggle; GridColorChk stays 1 until the counter below
                        ' clears it.
                        Select Case GridColor
                            Case 0
                                myPen = New Pen(System.Drawing.ColorTranslator.FromOle( _
                                        RGB(230, 230, 230)))
                            Case 1
                                myPen = New Pen(System.Drawing.ColorTranslator.FromOle( _
                                        RGB(206, 206, 206)))
                            Case 2
                                myPen = New Pen(System.Drawing.ColorTranslator.FromOle( _
                                        RGB(170, 170, 170)))
                            Case 3
                                myPen = New Pen(System.Drawing.ColorTranslator.FromOle( _
                                        RGB(122, 122, 122)))
                        End Select
                        myPen.DashStyle = System.Drawing.Drawing2D.DashStyle.Dash

                        ' GridDash counts dashed lines, and when it reaches 3 the next line is
                        ' solid. Starting and restarting it at 1 puts a solid line at every
                        ' third step, that is every 2 * GRID.
                        GridDash += 1
                        If GridDash = 3 Then
                            GridColorChk = 0
                            GridDash = 1
                        End If

                        'グリッドが細かい場合は表示を減らす
                        If scaleFactor < 0.025 Then
                            ' The counter is advanced before this skip, so hiding dashed lines at
                            ' small scales does not shift where the solid lines fall.
                            Continue For
                        End If
                    End If

                    If GridDim < GridX_Max Then
                        G1.DrawLine(myPen, GridDim, GridY_Min, GridDim, GridY_Max)
                    End If
                    If (-GridDim) > GridX_Min Then
                        G1.DrawLine(myPen, (-GridDim), GridY_Min, (-GridDim), GridY_Max)
                    End If
                Next

                ' The horizontal counterpart uses the same two-thirds step, with the counter and
                ' flag restarted.
                GridDash = 1
                GridColorChk = 1
                For PitchAdd = 1 To 200
                    GridDim = Int(Val(GRID) * PitchAdd * 2 / 3)

                    If (-GridDim) < GridY_Min And GridDim > GridY_Max Then
                        Exit For
                    End If

                    If GridColorChk = 0 Then
                        GridColorChk = 1

                        If GRIDColorUpCHK = True Then
                            Select Case GridColor
                                Case 0
                                    myPen = New Pen(System.Drawing.ColorTranslator.FromOle( _
                                            RGB(206, 206, 206)))
                                Case 1
                                    myPen = New Pen(System.Drawing.ColorTranslator.FromOle( _
                                            RGB(170, 170, 170)))
                                Case 2
                                    myPen = New Pen(System.Drawing.ColorTranslator.FromOle( _
                                            RGB(122, 122, 122)))
                                Case 3
                                    myPen = New Pen(System.Drawing.ColorTranslator.FromOle( _
                                            RGB(122, 122, 122)))
                            End Select
                        Else
                            Select Case GridColor
                                Case 0
                                    myPen = New Pen(System.Drawing.ColorTranslator.FromOle( _
                                            RGB(230, 230, 230)))
                                Case 1
                                    myPen = New Pen(System.Drawing.ColorTranslator.FromOle( _
                                            RGB(206, 206, 206)))
                                Case 2
                                    myPen = New Pen(System.Drawing.ColorTranslator.FromOle( _
                                            RGB(170, 170, 170)))
                                Case 3
                                    myPen = New Pen(System.Drawing.ColorTranslator.FromOle( _
                                            RGB(122, 122, 122)))
                            End Select
                        End If

                        myPen.DashStyle = System.Drawing.Drawing2D.DashStyle.Solid
                    Else
                        Select Case GridColor
                            Case 0
                                myPen = New Pen(System.Drawing.ColorTranslator.FromOle( _
                                        RGB(230, 230, 230)))
                            Case 1
                                myPen = New Pen(System.Drawing.ColorTranslator.FromOle( _
                                        RGB(206, 206, 206)))
                            Case 2
                                myPen = New Pen(System.Drawing.ColorTranslator.FromOle( _
                                        RGB(170, 170, 170)))
                            Case 3
                                myPen = New Pen(System.Drawing.ColorTranslator.FromOle( _
                                        RGB(122, 122, 122)))
                        End Select
                        myPen.DashStyle = System.Drawing.Drawing2D.DashStyle.Dash

                        GridDash += 1
                        If GridDash = 3 Then
                            GridColorChk = 0
                            GridDash = 1
                        End If

                        'グリッドが細かい場合は表示を減らす
                        If scaleFactor < 0.025 Then
                            Continue For
                        End If
                    End If

                    If GridDim < GridY_Max Then
                        G1.DrawLine(myPen, GridX_Min, GridDim, GridX_Max, GridDim)
                    End If
                    If (-GridDim) > GridY_Min Then
                        G1.DrawLine(myPen, GridX_Min, (-GridDim), GridX_Max, (-GridDim))
                    End If
                Next
            End If
        End If

        'X方向軸
        G1.DrawLine(Pens.Orange, GridX_Min, 0, GridX_Max, 0)

        'Y方向軸
        G1.DrawLine(Pens.Orange, 0, GridY_Min, 0, GridY_Max)


        '面積計算

        If WorkSentakuSyile = 2 Or WorkSentakuSyile = 4 Or WorkSentakuSyile = 5 Or WorkSentakuSyile = 7 Or WorkSentakuSyile = 8 Or WorkSentakuSyile = 11 Then
            '以下の場合は、壁の面積は計算しない
        Else
            ' YukaMensekiSantei runs for every WorkSentakuSyile except 2, 4, 5, 7, 8 and 11, and
            ' it runs before any drawing for the current mode.
            YukaMensekiSantei()
        End If

        ' Modes 1 and 3, and mode 4 only when TaiShindanKOHO is 2, share this branch. Modes 0, 7
        ' and 11 are handled in the Else, and any other mode draws nothing here.
        If WorkSentakuSyile = 1 Or WorkSentakuSyile = 3 Or (WorkSentakuSyile = 4 And TaiShindanKOHO = 2) Then

            ' Mode 1 with 外周ライン外削除確認 checked takes this fixed sequence and ignores the back-data
            ' menus.
            If WorkSentakuSyile = 1 And 外周ライン外削除確認ToolStripMenuItem.Checked = True Then
                HeyaHiHyoji()
                HeyameiHiHyoji()
                HeyaSyokyoHiHyoji1()
                KabeHiHyoji3()
                KabeHyoji()
            Else
                'バックデータ表示を行う
                If バックデータ表示ToolStripMenuItem.Checked = True Then
                    ' Both back-data menu items lead to the same two calls, with DXFHeyaHyoji2
                    ' drawn first.
                    DXFHeyaHyoji2()
                    DXFHeyaHyoji()
                Else
                    If 一般バックデータ表示ToolStripMenuItem.Checked = True Then
                        DXFHeyaHyoji2()
                        DXFHeyaHyoji()
                    Else
                        '壁を表示する
                        KabeHiHyoji2()
                        ' With GenHasiraKabeHyoji False, HeyaHiHyoji is skipped. If
                        ' GenHasiraKabeNo is also 2, HeyaSyokyoHiHyoji3 below is skipped as well.
                        If GenHasiraKabeHyoji = True Then
                            HeyaHiHyoji()
                        End If
                        HeyameiHiHyoji2()

                        If GenHasiraKabeNo = 2 And GenHasiraKabeHyoji = False Then
                        Else
                            HeyaSyokyoHiHyoji3()
                        End If
                    End If
                    ' This test sits outside the 一般バックデータ test, so KabeHyoji follows both the
                    ' general back-data path and the wall path, but not the バックデータ path.
                    If GenHasiraKabeHyoji = True Then
                        KabeHyoji()
                    End If
                End If
            End If


        Else

            ' In mode 0, when either of the two radio buttons is checked, no back data and no
            ' SitanoKaiHyoji are drawn first, only the four room-related calls.
            If WorkSentakuSyile = 0 Then
                '通常の処理床入力時
                If RadioButton多角入力.Checked = True Or RadioButton外周点.Checked = True Then
                    '多角入力の時は
                    HeyaHyoji()
                    Kaiten4Paint2()
                    SankakuPaint2()
                    HeyaSyokyoHiHyoji1()
                Else
                    'バックデータ表示を行う
                    If バックデータ表示ToolStripMenuItem.Checked = True Then
                        DXFHeyaHyoji2()
                        DXFHeyaHyoji()
                    Else
                        If 一般バックデータ表示ToolStripMenuItem.Checked = True Then
                            DXFHeyaHyoji2()
                            DXFHeyaHyoji()
                        Else
                            '下の絵を表示
                            SitanoKaiHyoji()
                        End If

                        '部屋情報を表示する
                        HeyaHyoji()
                        ' These are the same four calls in the same order as the radio-button
                        ' branch, drawn here on top of the back data or the SitanoKaiHyoji output.
                        Kaiten4Paint2()
                        SankakuPaint2()
                        HeyaSyokyoHiHyoji1()

                        ' KabeHiHyoji1 comes last, so it overlays the room drawing.
                        If 床入力時柱壁表示ToolStripMenuItem.Checked = True Then
                            KabeHiHyoji1()
                        End If
                    End If
                End If
                ' Mode 0 is not in the skip list above, so YukaMensekiSantei has already run when
                ' this label is set. It shows SumYukaMenseki for the current Kaisu with two
                ' decimals, so 45.678 appears as 45.68.
                Label壁量Ｘ.Text = Format(SumYukaMenseki(Kaisu), "0.00")
            ElseIf WorkSentakuSyile = 7 Then
                '下絵入力時
                HeyaHiHyoji()
                HeyameiHiHyoji()
                KabeHiHyoji1()
                HeyaSyokyoHyoji()
            ElseIf WorkSentakuSyile = 11 Then
                '床組入力時
                HeyaHiHyoji()
                HeyaSyokyoHiHyoji2()

                ' Mode 11 draws either KabeHiHyoji1 or HeyaHiHyoji2, then HiutiHyoji and
                ' YukaGoseiHyoji on top.
                If 床入力時柱壁表示ToolStripMenuItem.Checked = True Then
                    KabeHiHyoji1()
                Else
                    HeyaHiHyoji2()
                End If

                '火打ち・基礎ラインを表示
                HiutiHyoji()
                '床組を表示
                YukaGoseiHyoji()
            End If
        End If

        '表示範囲座標を表示する
        If 表示座標範囲線表示ToolStripMenuItem.Checked = True Then
            ' KyokaiData(1, 0) = 1000 selects four explicit segments, with rows 1 to 4 holding x1,
            ' y1, x2, y2 in columns 1 to 4. The pen width of 50 is in drawing units, so it scales
            ' with zoom: about 2 pixels at scaleFactor 0.04.
            If KyokaiData(1, 0) = 1000 Then
                myPen = New Pen(Color.Red)
                myPen.DashStyle = System.Drawing.Drawing2D.DashStyle.Solid
                myPen.Width = 50
                ' CadCount is not declared in this method, so the loop leaves its final value in
                ' that outside variable. The same holds for X and CountCad further down.
                For CadCount = 1 To 4
                    For X1 = 1 To 4
                        G(X1) = Int(Val(KyokaiData(CadCount, X1)))
                    Next X1
                    G1.DrawLine(myPen, G(1), G(2), G(3), G(4))
                Next CadCount
            Else
                myPen = New Pen(Color.Red)
                myPen.DashStyle = System.Drawing.Drawing2D.DashStyle.Dot
                ' Otherwise a dotted square centred on the origin is drawn with half side
                ' HyojiZahyo, so HyojiZahyo 10000 puts its corners at ±10000.
                G(1) = Int(HyojiZahyo)
                G1.DrawLine(myPen, -G(1), -G(1), G(1), -G(1))
                G1.DrawLine(myPen, -G(1), G(1), G(1), G(1))
                G1.DrawLine(myPen, -G(1), -G(1), -G(1), G(1))
                G1.DrawLine(myPen, G(1), -G(1), G(1), G(1))
            End If
        End If

        If 建物外周３ｍ線表示ToolStripMenuItem.Checked = True Then

            ' wMaxWidth collects a bounding box: indices 0 and 2 hold the minimum x and y, and 1
            ' and 3 the maximum x and y. Kaidate 0 takes entry 1 only, Kaidate 1 combines entries
            ' 1 and 2, and Kaidate 2 entries 1 to 3. For example, MaxWidthX1 values of -5000 and
            ' -6000 yield -6000.
            If Kaidate = 0 Then
                wMaxWidth(0) = MaxWidthX1(1)
                wMaxWidth(1) = MaxWidthX2(1)
                wMaxWidth(2) = MaxWidthY1(1)
                wMaxWidth(3) = MaxWidthY2(1)

            ElseIf Kaidate = 1 Then
                If MaxWidthX1(1) < MaxWidthX1(2) Then
                    wMaxWidth(0) = MaxWidthX1(1)
                Else
                    wMaxWidth(0) = MaxWidthX1(2)
                End If
                If MaxWidthX2(1) > MaxWidthX2(2) Then
                    wMaxWidth(1) = MaxWidthX2(1)
                Else
                    wMaxWidth(1) = MaxWidthX2(2)
                End If
                If MaxWidthY1(1) < MaxWidthY1(2) Then
                    wMaxWidth(2) = MaxWidthY1(1)
                Else
                    wMaxWidth(2) = MaxWidthY1(2)
                End If
                If MaxWidthY2(1) > MaxWidthY2(2) Then
                    wMaxWidth(3) = MaxWidthY2(1)
                Else
                    wMaxWidth(3) = MaxWidthY2(2)
                End If

            ElseIf Kaidate = 2 Then
                If MaxWidthX1(1) < MaxWidthX1(2) Then
                    wMaxWidth(0) = MaxWidthX1(1)
                Else
                    wMaxWidth(0) = MaxWidthX1(2)
                End If
                ' The third entry is folded into the result of the first two, keeping the smaller
                ' minimum and the larger maximum.
                If wMaxWidth(0) > MaxWidthX1(3) Then
                    wMaxWidth(0) = MaxWidthX1(3)
                End If
                If MaxWidthX2(1) > MaxWidthX2(2) Then
                    wMaxWidth(1) = MaxWidthX2(1)
                Else
                    wMaxWidth(1) = MaxWidthX2(2)
                End If
                If wMaxWidth(1) < MaxWidthX2(3) Then
                    wMaxWidth(1) = MaxWidthX2(3)
                End If

                If MaxWidthY1(1) < MaxWidthY1(2) Then
                    wMaxWidth(2) = MaxWidthY1(1)
                Else
                    wMaxWidth(2) = MaxWidthY1(2)
                End If
                If wMaxWidth(2) > MaxWidthY1(3) Then
                    wMaxWidth(2) = MaxWidthY1(3)
                End If
                If MaxWidthY2(1) > MaxWidthY2(2) Then
                    wMaxWidth(3) = MaxWidthY2(1)
                Else
                    wMaxWidth(3) = MaxWidthY2(2)
                End If
                If wMaxWidth(3) < MaxWidthY2(3) Then
                    wMaxWidth(3) = MaxWidthY2(3)
                End If

            End If

            ' The rectangle is drawn only when all four values are non-zero, so a bound lying
            ' exactly at 0 also hides it.
            If wMaxWidth(0) <> 0 And wMaxWidth(1) <> 0 And wMaxWidth(2) <> 0 And wMaxWidth(3) <> 0 Then
                myPen = New Pen(Color.Purple)
                myPen.DashStyle = System.Drawing.Drawing2D.DashStyle.Dot

                ' G(1) and G(2) receive the minimum and maximum x, and G(3) and G(4) the minimum
                ' and maximum y, so the four lines below close a rectangle.
                For CadCount = 1 To 4
                    G(CadCount) = Int(Val(wMaxWidth(CadCount - 1)))
                Next

                G1.DrawLine(myPen, G(1), G(3), G(2), G(3))
                G1.DrawLine(myPen, G(1), G(4), G(2), G(4))
                G1.DrawLine(myPen, G(1), G(3), G(1), G(4))
                G1.DrawLine(myPen, G(2), G(3), G(2), G(4))
            End If
        End If

        '補助線カット
        If バックデータ表示ToolStripMenuItem.Checked = False And 補助線表示ToolStripMenuItem.Checked = True Then
            ' Auxiliary lines are rows 1 to LineCount of CadData. Column 0 = 1 marks a row to
            ' draw, and columns 1 to 4 hold x1, y1, x2, y2. The redraw also writes column 7, so it
            ' changes the data, not just the picture.
            If LineCount <> 0 Then
                For CountCad = 1 To LineCount
                    ' Mode 2 draws every marked row in dark grey regardless of column 8 and sets
                    ' its column 7 to 3.
                    If WorkSentakuSyile = 2 Then
                        If CadData(CountCad, 0) = 1 Then
                            CadData(CountCad, 7) = 3
                            myPen = New Pen(System.Drawing.ColorTranslator.FromOle( _
                                    RGB(100, 100, 100)))
                            For X = 1 To 4
                                G(X) = Int(Val(CadData(CountCad, X)))
                            Next X
                            G1.DrawLine(myPen, G(1), G(2), G(3), G(4))
                        End If
                    Else

                        ' Other modes draw only marked rows whose column 8 equals the current
                        ' Kaisu.
                        If CadData(CountCad, 8) = Kaisu And CadData(CountCad, 0) = 1 Then
                            ' In modes 0 and 1 with WorkStyle 6, a row whose column 7 is already 5
                            ' keeps that value and is drawn magenta at width 80. Every other drawn
                            ' row is set to 6 and drawn blue, and from then on it no longer
                            ' matches 5 on later redraws.
                            If (WorkSentakuSyile = 0 Or WorkSentakuSyile = 1) And WorkStyle = 6 And CadData(CountCad, 7) = 5 Then
                                myPen = New Pen(System.Drawing.ColorTranslator.FromOle( _
                                         RGB(255, 0, 255)))
                                myPen.Width = 80
                            Else
                                CadData(CountCad, 7) = 6
                                myPen = New Pen(System.Drawing.ColorTranslator.FromOle( _
                                      RGB(51, 153, 255)))
                            End If
                            For X = 1 To 4
                                G(X) = Int(Val(CadData(CountCad, X)))
                            Next X
                            G1.DrawLine(myPen, G(1), G(2), G(3), G(4))
                        End If
                    End If
                Next CountCad
            End If
        End If

        If WorkSentakuSyile = 0 Then
            '床直下外周ライン
            If バックデータ表示ToolStripMenuItem.Checked = False Then
                ' The outline call happens only in mode 0 with the back-data menu unchecked.
                If 床外周ライン表示ToolStripMenu.Checked = True Then
                    HeyaGaisyLine()
                End If
            End If

        End If

        ' Past a zoom limit of 0.04 + 0.005 * ScaleHyoji the method ends here without the white
        ' frame or any labels, for example ScaleHyoji 2 at scaleFactor 0.052. ScaleHyoji values
        ' outside 0 to 4 never stop here.
        If ScaleHyoji = 0 And scaleFactor > 0.04 Then
            Exit Sub
        End If
        If ScaleHyoji = 1 And scaleFactor > 0.045 Then
            Exit Sub
        End If
        If ScaleHyoji = 2 And scaleFactor > 0.05 Then
            Exit Sub
        End If
        If ScaleHyoji = 3 And scaleFactor > 0.055 Then
            Exit Sub
        End If
        If ScaleHyoji = 4 And scaleFactor > 0.06 Then
            Exit Sub
        End If

        Dim Size_Bunkai As Integer
        Dim Kaisu_Text As String
        '文字
        Size_Bunkai = 300
        myFont = New System.Drawing.Font("ＭＳ ゴシック", Size_Bunkai, _
                               Drawing.FontStyle.Regular)
        ' This default StringFormat is passed to every MeasureString call below.
        SF = New System.Drawing.StringFormat()
        Dim GX_Waku, GY_Waku As Integer
        ' The margins are fixed pixel sizes converted to drawing units: 45 pixels for the bottom
        ' and left bands, 25 pixels for the top and right. At scaleFactor 0.04 that is 1125 and
        ' 625 units.
        GX_Waku = Int(45 / scaleFactor)
        GY_Waku = Int(25 / scaleFactor)

        ' Four white bands cover the grid and content along the edges. Because y grows upwards,
        ' the band starting at GridY_Max - GY_Waku is the top one, and the band starting at
        ' GridY_Min is the bottom one.
        G1.FillRectangle( _
            Brushes.White, _
            GridX_Min, _
            GridY_Max - GY_Waku, _
            GridX_Max - GridX_Min, _
            GY_Waku)

        G1.FillRectangle( _
            Brushes.White, _
            GridX_Min, _
            GridY_Min, _
            (GridX_Max - GridX_Min), _
            GX_Waku)

        G1.FillRectangle( _
            Brushes.White, _
            GridX_Min, _
            GridY_Min, _
            GX_Waku, _
            GridY_Max - GridY_Min)

        G1.FillRectangle( _
            Brushes.White, _
            GridX_Max - GY_Waku, _
            GridY_Min, _
            GY_Waku, _
            GridY_Max - GridY_Min)

        ' The orange border runs along the inner edges of the bands, and the labels below are
        ' placed relative to this inner rectangle.
        G1.DrawRectangle( _
           Pens.Orange, _
           GridX_Min + GX_Waku, _
           GridY_Min + GX_Waku, _
           GridX_Max - GridX_Min - GX_Waku - GY_Waku, _
           GridY_Max - GridY_Min - GX_Waku - GY_Waku)


        ' Flipping y again makes y grow downwards so text is not drawn mirrored. From here a
        ' position y is passed as -y, which is why the label Y values are negated.
        G1.ScaleTransform(1, -1)

        Size_Bunkai = 250
        ' Font sizes are in drawing units too. Above scaleFactor 0.04 the size is cut so that size
        ' times scaleFactor stays at 250 * 0.04 = 10; scaleFactor 0.05 gives 200. At or below 0.04
        ' the text shrinks with the zoom.
        If scaleFactor > 0.04 Then
            Size_Bunkai = Fix(Size_Bunkai * 0.04 / scaleFactor)
        End If
        myFont = New System.Drawing.Font("ＭＳ Ｐゴシック", Size_Bunkai, _
                               Drawing.FontStyle.Regular)
        ' Y0 is drawn only if y = 0 lies inside the inner rectangle. It ends at the rectangle's
        ' left edge and is centred on y = 0.
        If GridY_Min + GX_Waku < 0 And GridY_Max - GY_Waku > 0 Then
            Kaisu_Text = "Y0"
            Text_Size = G1.MeasureString(Kaisu_Text, myFont, 3000, SF)
            TextX = (GridX_Min + GX_Waku) - Math.Round(Text_Size.Width, 0)
            TextY = -Math.Round(Text_Size.Height / 2, 0)
            G1.DrawString(Kaisu_Text, myFont, Brushes.Red, TextX, TextY)
        End If

        ' X0 is centred on x = 0 and placed 3 pixels below the inner rectangle's bottom edge,
        ' whose flipped y is -GridY_Min - GX_Waku.
        If GridX_Min + GX_Waku < 0 And GridX_Max - GY_Waku > 0 Then
            Kaisu_Text = "X0"
            Text_Size = G1.MeasureString(Kaisu_Text, myFont, 3000, SF)
            TextX = -Math.Round(Text_Size.Width / 2, 0)
            TextY = -GridY_Min - GX_Waku + Int(3 / scaleFactor)
            G1.DrawString(Kaisu_Text, myFont, Brushes.Red, TextX, TextY)

            Size_Bunkai = 350
            If scaleFactor > 0.04 Then
                Size_Bunkai = Fix(Size_Bunkai * 0.04 / scaleFactor)
            End If
            myFont = New System.Drawing.Font("ＭＳ Ｐゴシック", Size_Bunkai, _
                                   Drawing.FontStyle.Regular)
            ' The floor caption is drawn inside the X0 test, so it appears only when x = 0 is in
            ' view. A Kaisu other than 1 to 3 leaves Kaisu_Text holding X0, which is then drawn
            ' again in the larger font.
            If Kaisu = 1 Then
                Kaisu_Text = "１階"
            End If
            If Kaisu = 2 Then
                Kaisu_Text = "２階"
            End If
            If Kaisu = 3 Then
                Kaisu_Text = "３階"
            End If
            Text_Size = G1.MeasureString(Kaisu_Text, myFont, 3000, SF)
            TextX = -Math.Round(Text_Size.Width / 2, 0)
            ' This puts the caption's bottom edge 3 pixels above the inner rectangle's top edge,
            ' centred on x = 0.
            TextY = -GridY_Max + GY_Waku - Int(3 / scaleFactor + Text_Size.Height)
            G1.DrawString(Kaisu_Text, myFont, Brushes.Red, TextX, TextY)

        End If

        'Y軸文字
        Size_Bunkai = 200
        If scaleFactor > 0.04 Then
            Size_Bunkai = Fix(Size_Bunkai * 0.04 / scaleFactor)
        End If
        myFont = New System.Drawing.Font("ＭＳ Ｐゴシック", Size_Bunkai, _
                               Drawing.FontStyle.Regular)
        ' This loop labels x positions below the inner rectangle, and the next loop labels y
        ' positions to its left. The step is 2 * GRID, matching the solid lines of both grid
        ' modes: GRID 910 gives 1820, 3640 and their negatives, up to 100 labels per side.
        For PitchAdd = 1 To 100
            GridDim = Int(Val(GRID) * PitchAdd * 2)

            ' The loop stops once both signs lie outside the inner rectangle, and a label is drawn
            ' only when its position is strictly inside it.
            If -GridDim < GridX_Min + GX_Waku And GridDim > GridX_Max - GY_Waku Then
                Exit For
            End If

            If GridDim < GridX_Max - GY_Waku And GridDim > GridX_Min + GX_Waku Then
                Kaisu_Text = CStr(GridDim)
                Text_Size = G1.MeasureString(Kaisu_Text, myFont, 4000, SF)
                ' Each label is centred horizontally on its grid line, on the same vertical offset
                ' as X0.
                TextX = GridDim - Math.Round(Text_Size.Width / 2, 0)
                TextY = -GridY_Min - GX_Waku + Int(3 / scaleFactor)
                G1.DrawString(Kaisu_Text, myFont, Brushes.Black, TextX, TextY)
            End If

            If -GridDim > GridX_Min + GX_Waku And -GridDim < GridX_Max - GY_Waku Then
                Kaisu_Text = "-" + CStr(GridDim)
                Text_Size = G1.MeasureString(Kaisu_Text, myFont, 4000, SF)
                TextX = -GridDim - Math.Round(Text_Size.Width / 2, 0)
                TextY = -GridY_Min - GX_Waku + Int(3 / scaleFactor)
                G1.DrawString(Kaisu_Text, myFont, Brushes.Black, TextX, TextY)
            End If
        Next

        For PitchAdd = 1 To 100
            GridDim = Int(Val(GRID) * PitchAdd * 2)

            If -GridDim < GridY_Min + GX_Waku And GridDim > GridY_Max - GY_Waku Then
                Exit For
            End If

            If GridDim < GridY_Max - GY_Waku And GridDim > GridY_Min + GX_Waku Then
                Kaisu_Text = CStr(GridDim)
                Text_Size = G1.MeasureString(Kaisu_Text, myFont, 4000, SF)
                ' The label is right-aligned 3 pixels left of the inner rectangle and vertically
                ' centred on its line. In the flipped space, y = GridDim is written as -GridDim.
                TextX = GridX_Min + GX_Waku - Math.Round(Text_Size.Width, 0) - Int(3 / scaleFactor)
                TextY = -GridDim - Math.Round(Text_Size.Height / 2, 0)
                G1.DrawString(Kaisu_Text, myFont, Brushes.Black, TextX, TextY)
            End If

            If -GridDim > GridY_Min + GX_Waku And -GridDim < GridY_Max - GY_Waku Then
                Kaisu_Text = "-" + CStr(GridDim)
                Text_Size = G1.MeasureString(Kaisu_Text, myFont, 4000, SF)
                TextX = GridX_Min + GX_Waku - Math.Round(Text_Size.Width, 0) - Int(3 / scaleFactor)
                ' For the negative value the sign flips back, so y = -GridDim is placed at
                ' +GridDim.
                TextY = GridDim - Math.Round(Text_Size.Height / 2, 0)
                G1.DrawString(Kaisu_Text, myFont, Brushes.Black, TextX, TextY)
            End If
        Next

        ' The two flips cancel, leaving G1, and therefore g, with y pointing up as it was before
        ' the labels.
        G1.ScaleTransform(1, -1)

    End Sub
End Class
