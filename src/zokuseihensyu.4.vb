' Sets up one form for several editing modes when it loads, driven entirely by shared state.
' WorkSentakuSyile picks the branch (1, 0, 3 or 4), and ZokuseiHensyuChk and WorkStyle (35 or 112)
' pick the layout inside it. The handler zeroes shared input arrays and wires the owner-drawn
' combo handler. It places the form from KoFormSettei or relative to maincad, then refills
' controls from ZokuseiData, SutiNyurokuData or the CadData row WWorkLine. The reference-point
' radios are shown and checked from Kijunten and the endpoints WWxx1/WWxx2/WWyy1/WWyy2. If either
' 壁要素ファイル call leaves YosoUmuChk True, the form closes before any layout happens.
Option Strict Off
Option Explicit On
Partial Public Class zokuseihensyu
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Every decision here reads module-level variables, so WorkSentakuSyile, WorkStyle,
    ''' ZokuseiHensyuChk, WWorkLine, Kijunten and the endpoint variables must be set before the form
    ''' is shown. The handler ends either at Exit Sub or by closing the form at EXIT_Renamed.
    ''' </summary>
    Private Sub zokuseihensyu_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim I As Integer
        Dim work As String

        ' Keeps the form above non-topmost windows, including the maincad window it is placed
        ' against further down.
        Me.TopMost = True

        ' The shared flag is raised here and raised again after the text fields are reset, so it
        ' is already True before any branch runs.
        ZokuseiHensyuFormChk = True

        SyuryoChk = True

        ' These three start hidden. Each branch below makes visible only the groups and panels its
        ' own layout uses.
        Panel1.Visible = False
        Group床属性.Visible = False
        Group通芯名.Visible = False

        '通し芯の位置の初期設定
        For I = 0 To 7
            ' Clears both rows of KaitenKeisan for columns 0 through 7, which is sixteen entries
            ' in all.
            KaitenKeisan(0, I) = 0
            KaitenKeisan(1, I) = 0
        Next
        '回転角度
        Text回転角度.Text = ""

        '任意軸名
        Text任意軸名.Text = ""

        '斜め軸増減
        Text斜め軸増減.Text = "0.0"

        ' Starts empty on every load. Nothing in this handler fills it.
        Label通り芯元.Text = ""

        ' Takes a copy of Kijunten before the branches below can overwrite it. The WorkStyle 35
        ' wall layout picks its reference radio from this copy, not from the possibly forced
        ' Kijunten.
        Dfkijunten = Kijunten

        '回転があるか？
        If SutiNyurokuData(20) = 1 Then
            ' Only the exact value 1 in SutiNyurokuData(20) ticks the rotation box. Any other
            ' value, including 0, leaves it clear.
            Check回転.Checked = True
        Else
            Check回転.Checked = False
        End If

        ' The angle label pair and the angle text box follow the check box, so the angle can be
        ' typed only when Check回転 is ticked.
        If (Check回転.Checked = False) Then
            Label12.Enabled = False
            Label13.Enabled = False
            Text回転角度.Enabled = False
        Else
            Label12.Enabled = True
            Label13.Enabled = True
            Text回転角度.Enabled = True
        End If

        ' Entries 17–19 of SutiNyurokuData and all four coordinate pairs of SutiNyurokuZahyo (rows
        ' 0–3, columns 0–1) are zeroed, so each load starts numeric input from nothing.
        SutiNyurokuData(17) = 0
        SutiNyurokuData(18) = 0
        SutiNyurokuData(19) = 0
        SutiNyurokuZahyo(0, 0) = 0
        SutiNyurokuZahyo(0, 1) = 0
        SutiNyurokuZahyo(1, 0) = 0
        SutiNyurokuZahyo(1, 1) = 0
        SutiNyurokuZahyo(2, 0) = 0
        SutiNyurokuZahyo(2, 1) = 0
        SutiNyurokuZahyo(3, 0) = 0
        SutiNyurokuZahyo(3, 1) = 0


        ' All five 耐震Con combos become owner-drawn with a fixed 17-pixel row, and all share the
        ' Combo耐震Ｃｏｎ1_DrawItem handler. Changing the handler's drawing therefore changes every one
        ' of them.
        Combo耐震Ｃｏｎ1.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Combo耐震Ｃｏｎ1.ItemHeight = 17
        AddHandler Combo耐震Ｃｏｎ1.DrawItem, New DrawItemEventHandler(AddressOf Combo耐震Ｃｏｎ1_DrawItem)

        Combo耐震Ｃｏｎ2.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Combo耐震Ｃｏｎ2.ItemHeight = 17
        AddHandler Combo耐震Ｃｏｎ2.DrawItem, New DrawItemEventHandler(AddressOf Combo耐震Ｃｏｎ1_DrawItem)

        Combo耐震Ｃｏｎ3.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Combo耐震Ｃｏｎ3.ItemHeight = 17
        AddHandler Combo耐震Ｃｏｎ3.DrawItem, New DrawItemEventHandler(AddressOf Combo耐震Ｃｏｎ1_DrawItem)

        Combo耐震Ｃｏｎ4.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Combo耐震Ｃｏｎ4.ItemHeight = 17
        AddHandler Combo耐震Ｃｏｎ4.DrawItem, New DrawItemEventHandler(AddressOf Combo耐震Ｃｏｎ1_DrawItem)

        Combo耐震Ｃｏｎ5.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Combo耐震Ｃｏｎ5.ItemHeight = 17
        AddHandler Combo耐震Ｃｏｎ5.DrawItem, New DrawItemEventHandler(AddressOf Combo耐震Ｃｏｎ1_DrawItem)

        ' The three 耐力 boxes stack 25 pixels apart at x 400 and start hidden holding "0". A box
        ' replaces the matching Label耐震Con only when that slot's code is 60.
        Text耐力1.Top = 5
        Text耐力1.Left = 400
        Text耐力2.Top = 30
        Text耐力2.Left = 400
        Text耐力3.Top = 55
        Text耐力3.Left = 400

        Text耐力1.Text = "0"
        Text耐力2.Text = "0"
        Text耐力3.Text = "0"

        Text耐力1.Visible = False
        Text耐力2.Visible = False
        Text耐力3.Visible = False
        ' Fixed starting positions for the three groups. Some branches move or hide them
        ' afterwards.
        Group基準点.Left = 6
        Group基準点.Top = 6
        Group大きさ.Left = 136
        Group大きさ.Top = 6
        Group基準座標.Left = 136
        Group基準座標.Top = 97
        ' The length, reference, offset and 増減 fields all start at "0.0", and the numeric-input
        ' layouts then overwrite several of them.
        TextＸ方向長.Text = "0.0"
        TextＹ方向長.Text = "0.0"
        TextＸ座標基準.Text = "0.0"
        TextＹ座標基準.Text = "0.0"

        Text斜め軸長.Text = "0.0"

        TextＸ座標オフセット.Text = "0.0"
        TextＹ座標オフセット.Text = "0.0"

        TextＸ方向増減.Text = "0.0"
        TextＹ方向増減.Text = "0.0"

        Text斜め軸増減.Text = "0.0"

        ZokuseiHensyuFormChk = True

        ' The timer is touched only when ZokuseiHensyuChk is False. It runs at 500 ms unless
        ' WorkStyle is 35; when ZokuseiHensyuChk is True, the timer keeps whatever state it
        ' already had.
        If ZokuseiHensyuChk = False Then

            If WorkStyle = 35 Then

                Timer1.Enabled = False

            Else

                Timer1.Enabled = True

            End If

            Timer1.Interval = 500 '0.5秒間隔

        End If

        ' WorkStyle 112 switches the timer off whatever the block above decided.
        If WorkStyle = 112 Then

            Timer1.Enabled = False

        End If

        ' With SindanNaiyoChk at 0, Radio補強 and Radio柱補強 cannot be chosen. This leaves their 現況
        ' counterparts as the only options.
        If SindanNaiyoChk = 0 Then
            Radio補強.Enabled = False
            Radio柱補強.Enabled = False
        End If

        ' Branch for WorkSentakuSyile 1. It fills the 耐震Con panel and chooses one of three
        ' layouts: WorkStyle 112, WorkStyle 35, or any other style.
        If WorkSentakuSyile = 1 Then

            ' Row 1 of KoFormSettei holds the saved Left/Top for this branch, and a zero in either
            ' column means nothing is saved. For example, KoFormSettei(1,0)=0 with
            ' maincad.Left=200 gives Left=230, while a stored 350 is used as is.
            If KoFormSettei(1, 0) = 0 Then
                Left = My.Forms.maincad.Left + 30
            Else
                Left = KoFormSettei(1, 0)
            End If
            If KoFormSettei(1, 1) = 0 Then
                Top = My.Forms.maincad.Top + 30
            Else
                Top = KoFormSettei(1, 1)
            End If

            ' Only combos 1–3 are cleared before the two 壁要素ファイル calls. Combos 4 and 5 are not
            ' cleared here and receive fixed items below.
            Combo耐震Ｃｏｎ1.Items.Clear()

            Combo耐震Ｃｏｎ2.Items.Clear()

            Combo耐震Ｃｏｎ3.Items.Clear()

            ' YosoUmuChk is reset before each call. If a call leaves it True, the load jumps to
            ' EXIT_Renamed and closes the form, skipping every later step of setup.
            YosoUmuChk = False
            '要素ファイル１(10文字)
            壁要素ファイル１()
            If YosoUmuChk = True Then GoTo EXIT_Renamed


            YosoUmuChk = False
            ' 要素ファイル2(14文字)
            壁要素ファイル２()
            If YosoUmuChk = True Then GoTo EXIT_Renamed

            ' The fixed entries of combos 4 and 5 match the CadData codes 0–4 and 0–3 that the
            ' WorkStyle 112 layout turns back into these exact strings. Keep the text identical in
            ' both places.
            Combo耐震Ｃｏｎ4.Items.Add("概要の接合部仕様")
            Combo耐震Ｃｏｎ4.Items.Add("接合部　Ⅰ")
            Combo耐震Ｃｏｎ4.Items.Add("接合部　Ⅱ")
            Combo耐震Ｃｏｎ4.Items.Add("接合部　Ⅲ")
            Combo耐震Ｃｏｎ4.Items.Add("接合部　Ⅳ")

            Combo耐震Ｃｏｎ5.Items.Add("概要の基礎仕様")
            Combo耐震Ｃｏｎ5.Items.Add("基礎　Ⅰ")
            Combo耐震Ｃｏｎ5.Items.Add("基礎　Ⅱ")
            Combo耐震Ｃｏｎ5.Items.Add("基礎　Ⅲ")

            'データがなければ
            If ZokuseiData(6) = "" Then

                ' An empty ZokuseiData(6) is taken as "no saved attributes". Combos 1–3 lose their
                ' selection, the three labels show "0", the total shows "0.00", Radio現況 is
                ' selected, and combos 4 and 5 show their first entry.
                Combo耐震Ｃｏｎ1.SelectedIndex = -1
                Combo耐震Ｃｏｎ2.SelectedIndex = -1
                Combo耐震Ｃｏｎ3.SelectedIndex = -1

                Label耐震Ｃｏｎ1.Text = "0"
                Label耐震Ｃｏｎ2.Text = "0"
                Label耐震Ｃｏｎ3.Text = "0"
                Label耐震Ｃｏｎ合計.Text = "0.00"

                Radio現況.Checked = True 'デフォルトは現況

                Combo耐震Ｃｏｎ4.Text = "概要の接合部仕様"
                Combo耐震Ｃｏｎ5.Text = "概要の基礎仕様"

            Else

                ' With saved data, slots 0–2 restore the combo texts (an empty slot clears the
                ' selection instead), slots 3–6 restore the labels and the total, and slots 7–8
                ' restore combos 4 and 5.
                If ZokuseiData(0) = "" Then
                    Combo耐震Ｃｏｎ1.SelectedIndex = -1
                Else
                    Combo耐震Ｃｏｎ1.Text = ZokuseiData(0)
                End If
                If ZokuseiData(1) = "" Then
                    Combo耐震Ｃｏｎ2.SelectedIndex = -1
                Else
                    Combo耐震Ｃｏｎ2.Text = ZokuseiData(1)
                End If
                If ZokuseiData(2) = "" Then
                    Combo耐震Ｃｏｎ3.SelectedIndex = -1
                Else
                    Combo耐震Ｃｏｎ3.Text = ZokuseiData(2)
                End If

                Label耐震Ｃｏｎ1.Text = ZokuseiData(3)
                Label耐震Ｃｏｎ2.Text = ZokuseiData(4)
                Label耐震Ｃｏｎ3.Text = ZokuseiData(5)
                Label耐震Ｃｏｎ合計.Text = ZokuseiData(6)

                Combo耐震Ｃｏｎ4.Text = ZokuseiData(7)

                Combo耐震Ｃｏｎ5.Text = ZokuseiData(8)

                ' Only the exact string "True" in slot 9 selects Radio現況. Anything else, including
                ' an empty slot, selects Radio補強.
                If ZokuseiData(9) = "True" Then
                    Radio現況.Checked = True
                Else
                    Radio補強.Checked = True
                End If

                ' Val of slot 16 from 11 to 19 checks Radio色1 to Radio色9. Any other value checks
                ' Radio色0, including an empty slot, since Val("") is 0. For example, "14" checks
                ' Radio色4.
                If Val(ZokuseiData(16)) = 11 Then
                    Radio色1.Checked = True
                ElseIf Val(ZokuseiData(16)) = 12 Then
                    Radio色2.Checked = True
                ElseIf Val(ZokuseiData(16)) = 13 Then
                    Radio色3.Checked = True
                ElseIf Val(ZokuseiData(16)) = 14 Then
                    Radio色4.Checked = True
                ElseIf Val(ZokuseiData(16)) = 15 Then
                    Radio色5.Checked = True
                ElseIf Val(ZokuseiData(16)) = 16 Then
                    Radio色6.Checked = True
                ElseIf Val(ZokuseiData(16)) = 17 Then
                    Radio色7.Checked = True
                ElseIf Val(ZokuseiData(16)) = 18 Then
                    Radio色8.Checked = True
                ElseIf Val(ZokuseiData(16)) = 19 Then
                    Radio色9.Checked = True
                Else
                    Radio色0.Checked = True
                End If
                ' For each non-empty slot among 0–2, the text before the first space is read as a
                ' code. For example, "60 abc" gives work="60", and code 60 swaps the label for the
                ' editable 耐力 box filled from slot 10, 11 or 12.
                If Len(ZokuseiData(0)) > 0 Then
                    work = Strings.Left(ZokuseiData(0), InStr(ZokuseiData(0), " ") - 1)
                    If Val(work) = 60 Then
                        ' DoEvents lets pending window messages run before the 耐力 box is made
                        ' visible.
                        System.Windows.Forms.Application.DoEvents()
                        Text耐力1.Visible = True
                        Text耐力1.Text = ZokuseiData(10)
                        Label耐震Ｃｏｎ1.Visible = False
                    End If
                End If
                If Len(ZokuseiData(1)) > 0 Then
                    work = Strings.Left(ZokuseiData(1), InStr(ZokuseiData(1), " ") - 1)
                    If Val(work) = 60 Then
                        System.Windows.Forms.Application.DoEvents()
                        Text耐力2.Visible = True
                        Text耐力2.Text = ZokuseiData(11)
                        Label耐震Ｃｏｎ2.Visible = False
                    End If
                End If
                If Len(ZokuseiData(2)) > 0 Then
                    work = Strings.Left(ZokuseiData(2), InStr(ZokuseiData(2), " ") - 1)
                    If Val(work) = 60 Then
                        System.Windows.Forms.Application.DoEvents()
                        Text耐力3.Visible = True
                        Text耐力3.Text = ZokuseiData(12)
                        Label耐震Ｃｏｎ3.Visible = False
                    End If
                End If

            End If

            ' The WorkStyle 112 layout is a compact 463×282 form that takes its values from the
            ' CadData row WWorkLine. These values override anything restored from ZokuseiData
            ' above.
            If WorkStyle = 112 Then

                Width = 463
                Height = 282


                ' This bounds check repeats in every layout. If the right or bottom edge passes
                ' HyojiGamenW/HyojiGamenH, or Left/Top is negative, the saved position is cleared
                ' to 0 and the form moves to maincad +30. For example, HyojiGamenW=1024, Left=700
                ' and Width=463 gives 1163>1024, so the position is reset.
                If HyojiGamenW < Width + Left Or HyojiGamenH < Height + Top Or Left < 0 Or Top < 0 Then
                    KoFormSettei(1, 0) = 0
                    Left = My.Forms.maincad.Left + 30
                    KoFormSettei(1, 1) = 0
                    Top = My.Forms.maincad.Top + 30
                End If

                Panel耐震Con.Visible = True 'パネル

                Button設定.Left = 60
                Button設定.Top = 215
                Button終了.Left = 227
                Button終了.Top = 215

                Panel耐震Con.Left = 6
                Panel耐震Con.Top = 6

                ' CadData column 9 uses the same 11–19 colour mapping as ZokuseiData(16). Any
                ' other value falls back to Radio色0.
                If CadData(WWorkLine, 9) = 11 Then
                    Radio色1.Checked = True
                ElseIf CadData(WWorkLine, 9) = 12 Then
                    Radio色2.Checked = True
                ElseIf CadData(WWorkLine, 9) = 13 Then
                    Radio色3.Checked = True
                ElseIf CadData(WWorkLine, 9) = 14 Then
                    Radio色4.Checked = True
                ElseIf CadData(WWorkLine, 9) = 15 Then
                    Radio色5.Checked = True
                ElseIf CadData(WWorkLine, 9) = 16 Then
                    Radio色6.Checked = True
                ElseIf CadData(WWorkLine, 9) = 17 Then
                    Radio色7.Checked = True
                ElseIf CadData(WWorkLine, 9) = 18 Then
                    Radio色8.Checked = True
                ElseIf CadData(WWorkLine, 9) = 19 Then
                    Radio色9.Checked = True
                Else
                    Radio色0.Checked = True
                End If

                ' Columns 27, 28 and 29 hold the codes for combos 1, 2 and 3. A value of -1 means
                ' none: the selection is cleared, the label shows "0" and the 耐力 box is hidden.
                If CadData(WWorkLine, 27) = -1 Then
                    Combo耐震Ｃｏｎ1.SelectedIndex = -1
                    Label耐震Ｃｏｎ1.Text = "0"
                    Text耐力1.Text = "0"
                    Label耐震Ｃｏｎ1.Visible = True
                    Text耐力1.Visible = False
                Else
                    ' Each item's text before its first space is compared with the code. Str puts
                    ' a leading space before non-negative numbers, so Trim is needed; for example,
                    ' 60 gives " 60" and then "60". The first match wins, and no match leaves the
                    ' combo text unchanged.
                    For I = 0 To Combo耐震Ｃｏｎ1.Items.Count - 1
                        If Trim(Str(CadData(WWorkLine, 27))) = Strings.Left(Combo耐震Ｃｏｎ1.Items(I).ToString, InStr(Combo耐震Ｃｏｎ1.Items(I).ToString, " ") - 1) Then
                            Combo耐震Ｃｏｎ1.Text = Combo耐震Ｃｏｎ1.Items(I).ToString
                            Exit For
                        End If
                    Next

                    ' Code 60 shows the stored value from column 13 in the editable box and hides
                    ' the label. The slots for combos 2 and 3 use columns 14 and 15 in the same
                    ' way.
                    If Val(CadData(WWorkLine, 27)) = 60 Then
                        Text耐力1.Text = CadData(WWorkLine, 13)
                        Text耐力1.Visible = True
                        Label耐震Ｃｏｎ1.Text = "0"
                        Label耐震Ｃｏｎ1.Visible = False
                    Else
                        ' KabeTuyosaSantei takes no arguments. The code is placed in KabeKyodo1
                        ' before the call, and the label then shows KabeKyodo2, so the order of
                        ' these three statements matters.
                        KabeKyodo1 = CadData(WWorkLine, 27)
                        KabeTuyosaSantei()
                        Label耐震Ｃｏｎ1.Text = KabeKyodo2
                        Label耐震Ｃｏｎ1.Visible = True
                        Text耐力1.Text = "0"
                        Text耐力1.Visible = False
                    End If

                End If
                ' Same handling as the first slot, with column 28 giving the code and column 14
                ' giving the value for code 60.
                If CadData(WWorkLine, 28) = -1 Then
                    Combo耐震Ｃｏｎ2.SelectedIndex = -1
                    Label耐震Ｃｏｎ2.Text = "0"
                    Text耐力2.Text = "0"
                    Label耐震Ｃｏｎ2.Visible = True
                    Text耐力2.Visible = False
                Else
                    For I = 0 To Combo耐震Ｃｏｎ2.Items.Count - 1
                        If Trim(Str(CadData(WWorkLine, 28))) = Strings.Left(Combo耐震Ｃｏｎ2.Items(I).ToString, InStr(Combo耐震Ｃｏｎ2.Items(I).ToString, " ") - 1) Then
                            Combo耐震Ｃｏｎ2.Text = Combo耐震Ｃｏｎ2.Items(I).ToString
                            Exit For
                        End If
                    Next
                    If Val(CadData(WWorkLine, 28)) = 60 Then
                        Text耐力2.Text = CadData(WWorkLine, 14)
                        Text耐力2.Visible = True
                        Label耐震Ｃｏｎ2.Text = "0"
                        Label耐震Ｃｏｎ2.Visible = False
                    Else
                        KabeKyodo1 = CadData(WWorkLine, 28)
                        KabeTuyosaSantei()
                        Label耐震Ｃｏｎ2.Text = KabeKyodo2
                        Label耐震Ｃｏｎ2.Visible = True
                        Text耐力2.Text = "0"
                        Text耐力2.Visible = False
                    End If

                End If
                ' Same handling again, with column 29 giving the code and column 15 giving the
                ' value for code 60.
                If CadData(WWorkLine, 29) = -1 Then
                    Combo耐震Ｃｏｎ3.SelectedIndex = -1
                    Label耐震Ｃｏｎ3.Text = "0"
                    Text耐力3.Text = "0"
                    Label耐震Ｃｏｎ3.Visible = True
                    Text耐力3.Visible = False
                Else
                    For I = 0 To Combo耐震Ｃｏｎ3.Items.Count - 1
                        If Trim(Str(CadData(WWorkLine, 29))) = Strings.Left(Combo耐震Ｃｏｎ3.Items(I).ToString, InStr(Combo耐震Ｃｏｎ3.Items(I).ToString, " ") - 1) Then
                            Combo耐震Ｃｏｎ3.Text = Combo耐震Ｃｏｎ3.Items(I).ToString
                            Exit For
                        End If
                    Next
                    If Val(CadData(WWorkLine, 29)) = 60 Then
                        Text耐力3.Text = CadData(WWorkLine, 15)
                        Text耐力3.Visible = True
                        Label耐震Ｃｏｎ3.Text = "0"
                        Label耐震Ｃｏｎ3.Visible = False
                    Else
                        KabeKyodo1 = CadData(WWorkLine, 29)

                        KabeTuyosaSantei()
                        Label耐震Ｃｏｎ3.Text = KabeKyodo2
                        Label耐震Ｃｏｎ3.Visible = True
                        Text耐力3.Text = "0"
                        Text耐力3.Visible = False
                    End If

                End If
                ' Only the value 100 in column 26 selects Radio補強. Every other value selects
                ' Radio現況.
                If CadData(WWorkLine, 26) = 100 Then
                    Radio補強.Checked = True
                Else
                    Radio現況.Checked = True
                End If

                ' Column 16 values 0–4 and column 23 values 0–3 pick the texts for combos 4 and 5.
                ' Values outside those ranges leave whatever text was set earlier.
                If CadData(WWorkLine, 16) = 0 Then
                    Combo耐震Ｃｏｎ4.Text = "概要の接合部仕様"
                ElseIf CadData(WWorkLine, 16) = 1 Then
                    Combo耐震Ｃｏｎ4.Text = "接合部　Ⅰ"
                ElseIf CadData(WWorkLine, 16) = 2 Then
                    Combo耐震Ｃｏｎ4.Text = "接合部　Ⅱ"
                ElseIf CadData(WWorkLine, 16) = 3 Then
                    Combo耐震Ｃｏｎ4.Text = "接合部　Ⅲ"
                ElseIf CadData(WWorkLine, 16) = 4 Then
                    Combo耐震Ｃｏｎ4.Text = "接合部　Ⅳ"
                End If

                If CadData(WWorkLine, 23) = 0 Then
                    Combo耐震Ｃｏｎ5.Text = "概要の基礎仕様"
                ElseIf CadData(WWorkLine, 23) = 1 Then
                    Combo耐震Ｃｏｎ5.Text = "基礎　Ⅰ"
                ElseIf CadData(WWorkLine, 23) = 2 Then
                    Combo耐震Ｃｏｎ5.Text = "基礎　Ⅱ"
                ElseIf CadData(WWorkLine, 23) = 3 Then
                    Combo耐震Ｃｏｎ5.Text = "基礎　Ⅲ"
                End If

            Else

                ' Layouts other than 112 show the 斜め軸 fields and their buttons, and move the
                ' length and 増減 rows to fixed positions.
                Text斜め軸長.Visible = True
                Button7.Visible = True
                Button7.Enabled = True
                Label4.Enabled = True

                TextＸ方向長.Top = 16
                TextＹ方向長.Top = 38
                Label2.Top = 19
                Label3.Top = 41
                Text斜め軸増減.Visible = True
                Button3.Visible = True
                Button6.Visible = True
                TextＸ方向増減.Top = 16
                TextＹ方向増減.Top = 38
                Button1.Top = 14
                Button2.Top = 36
                Button4.Top = 14
                Button5.Top = 36

                ' When Kaisu is above 1, combo 5 and its label are hidden.
                If Kaisu > 1 Then

                    Label耐震Ｃｏｎ5.Visible = False
                    Combo耐震Ｃｏｎ5.Visible = False

                End If

                ' SeisinHyojiChk becomes True as soon as any CadData row from 1 to LineCount has
                ' 201 in column 0. The scan stops at the first hit, and with LineCount 0 the flag
                ' stays False.
                SeisinHyojiChk = False

                For I = 1 To LineCount
                    If CadData(I, 0) = 201 Then
                        SeisinHyojiChk = True
                        Exit For
                    End If
                Next


                ' Three layouts follow. The full interactive form is 463×419, the ZokuseiHensyuChk
                ' panel-only form is 467×245, and the WorkStyle 35 numeric-input form is 463×466.
                If WorkStyle <> 35 Then

                    If ZokuseiHensyuChk = False Then

                        Width = 463

                        Height = 419

                        If HyojiGamenW < Width + Left Or HyojiGamenH < Height + Top Or Left < 0 Or Top < 0 Then
                            KoFormSettei(1, 0) = 0
                            Left = My.Forms.maincad.Left + 30
                            KoFormSettei(1, 1) = 0
                            Top = My.Forms.maincad.Top + 30
                        End If

                        Group基準点.Visible = True
                        Group大きさ.Visible = True
                        Group基準座標.Visible = True

                        Panel耐震Con.Visible = True
                        Button計算.Visible = True

                        Panel耐震Con.Left = 6
                        Panel耐震Con.Top = 185


                        Button終了.Left = 22
                        Button終了.Top = 133

                        Button設定.Left = 22
                        Button設定.Top = 103

                        ' All nine reference radios are hidden, and then three of them are shown
                        ' along the element, chosen by comparing the endpoints WWxx1/WWxx2 and
                        ' WWyy1/WWyy2.
                        Radio基準ＬＵ.Visible = False
                        Radio基準ＬＭ.Visible = False
                        Radio基準ＬＤ.Visible = False
                        Radio基準ＣＵ.Visible = False
                        Radio基準ＣＭ.Visible = False
                        Radio基準ＣＤ.Visible = False
                        Radio基準ＲＵ.Visible = False
                        Radio基準ＲＭ.Visible = False
                        Radio基準ＲＤ.Visible = False

                        ' Equal x is tested first, so coincident endpoints also land here.
                        ' Kijunten is forced into {1,2}, defaulting to 1.
                        If WWxx1 = WWxx2 Then

                            Radio基準ＣＵ.Visible = True
                            Radio基準ＣＭ.Visible = True
                            Radio基準ＣＤ.Visible = True

                            If Kijunten <> 1 And Kijunten <> 2 Then
                                Kijunten = 1
                            End If


                        ElseIf WWyy1 = WWyy2 Then

                            ' With equal y, Kijunten is forced into {3,4}, defaulting to 3.
                            Radio基準ＬＭ.Visible = True
                            Radio基準ＣＭ.Visible = True
                            Radio基準ＲＭ.Visible = True


                            If Kijunten <> 3 And Kijunten <> 4 Then
                                Kijunten = 3
                            End If

                        ElseIf WWyy1 < WWyy2 Then

                            ' For slanted elements, the two diagonal pairs are LD/RU (codes 5 and
                            ' 7) and LU/RD (codes 6 and 8). For example, (0,0)–(10,10) has y1<y2
                            ' and x1<x2, so LD/CM/RU are shown and a Kijunten of 2 becomes 5.
                            If WWxx1 < WWxx2 Then

                                Radio基準ＬＤ.Visible = True
                                Radio基準ＣＭ.Visible = True
                                Radio基準ＲＵ.Visible = True


                                If Kijunten <> 5 And Kijunten <> 7 Then
                                    Kijunten = 5
                                End If

                            Else

                                Radio基準ＬＵ.Visible = True
                                Radio基準ＣＭ.Visible = True
                                Radio基準ＲＤ.Visible = True

                                If Kijunten <> 6 And Kijunten <> 8 Then
                                    Kijunten = 6
                                End If

                            End If

                        ElseIf WWyy1 > WWyy2 Then

                            ' With y1>y2, the choice mirrors the case above: x1<x2 gives the LU/RD
                            ' pair and otherwise the LD/RU pair.
                            If WWxx1 < WWxx2 Then

                                Radio基準ＬＵ.Visible = True
                                Radio基準ＣＭ.Visible = True
                                Radio基準ＲＤ.Visible = True

                                If Kijunten <> 6 And Kijunten <> 8 Then
                                    Kijunten = 6
                                End If

                            Else

                                Radio基準ＬＤ.Visible = True
                                Radio基準ＣＭ.Visible = True
                                Radio基準ＲＵ.Visible = True

                                If Kijunten <> 5 And Kijunten <> 7 Then
                                    Kijunten = 5
                                End If

                            End If

                        End If

                        ' Each code kept by the step above checks its matching radio here.
                        If Kijunten = 2 Then
                            ' Every endpoint case above forces Kijunten into a pair, so Radio基準ＣＭ
                            ' is never checked in this layout. For example, Kijunten 7 checks
                            ' Radio基準ＬＤ.
                            Radio基準ＣＤ.Checked = True
                        End If

                        If Kijunten = 4 Then
                            Radio基準ＲＭ.Checked = True
                        End If

                        If Kijunten = 7 Then
                            Radio基準ＬＤ.Checked = True
                        End If

                        If Kijunten = 8 Then
                            Radio基準ＬＵ.Checked = True
                        End If

                        If Kijunten = 1 Then
                            Radio基準ＣＵ.Checked = True
                        End If

                        If Kijunten = 3 Then
                            Radio基準ＬＭ.Checked = True
                        End If

                        If Kijunten = 5 Then
                            Radio基準ＲＵ.Checked = True
                        End If

                        If Kijunten = 6 Then
                            Radio基準ＲＤ.Checked = True
                        End If

                    Else

                        ' The panel-only layout hides the three groups and both buttons, leaving
                        ' just Panel耐震Con at the top left.
                        Text = "耐力壁仕様"

                        Width = 467
                        Height = 245


                        If HyojiGamenW < Width + Left Or HyojiGamenH < Height + Top Or Left < 0 Or Top < 0 Then
                            KoFormSettei(1, 0) = 0
                            Left = My.Forms.maincad.Left + 30
                            KoFormSettei(1, 1) = 0
                            Top = My.Forms.maincad.Top + 30
                        End If

                        Panel耐震Con.Visible = True
                        Panel耐震Con.Left = 9
                        Panel耐震Con.Top = 6

                        Group基準点.Visible = False
                        Group大きさ.Visible = False
                        Group基準座標.Visible = False
                        Button設定.Visible = False
                        Button終了.Visible = False

                    End If

                Else

                    ' The WorkStyle 35 layout shows Panel1 and Group回転, renames Button設定 and
                    ' Group基準座標, and zeroes the four endpoint variables.
                    Width = 463
                    Height = 466

                    If HyojiGamenW < Width + Left Or HyojiGamenH < Height + Top Or Left < 0 Or Top < 0 Then
                        KoFormSettei(1, 0) = 0
                        Left = My.Forms.maincad.Left + 30
                        KoFormSettei(1, 1) = 0
                        Top = My.Forms.maincad.Top + 30
                    End If


                    Group基準点.Visible = True
                    Group大きさ.Visible = True
                    Group基準座標.Visible = True

                    Panel耐震Con.Visible = True
                    Button計算.Visible = True

                    Panel耐震Con.Left = 6
                    Panel耐震Con.Top = 231

                    Button終了.Left = 22
                    Button終了.Top = 133

                    Button設定.Left = 22
                    Button設定.Top = 103


                    Text = "耐力壁数値入力"

                    Panel1.Visible = True

                    Button設定.Text = "入　　力"
                    Group基準座標.Text = "オフセット(mm)"

                    WWxx1 = 0
                    WWxx2 = 0
                    WWyy1 = 0
                    WWyy2 = 0

                    ' SutiNyurokuData(0) selects the X direction with 0 and the Y direction with
                    ' 1. Any other value leaves both radios as they were.
                    If SutiNyurokuData(0) = 0 Then
                        RadioButtonＸ方向.Checked = True
                    End If
                    If SutiNyurokuData(0) = 1 Then
                        RadioButtonＹ方向.Checked = True

                    End If

                    TextＸ座標オフセット.Visible = False
                    TextＹ座標オフセット.Visible = False

                    ' A zero length falls back to twice GRID. For example, GRID 455 gives "910.0";
                    ' otherwise the stored length is shown with one decimal.
                    If SutiNyurokuData(3) = 0 Then
                        TextＸ方向長.Text = Format(GRID * 2, "0.0")
                    Else
                        TextＸ方向長.Text = Format(SutiNyurokuData(3), "0.0")

                    End If

                    If SutiNyurokuData(4) = 0 Then
                        TextＹ方向長.Text = Format(GRID * 2, "0.0")
                    Else
                        TextＹ方向長.Text = Format(SutiNyurokuData(4), "0.0")
                    End If

                    TextＸ方向増減.Text = Format(SutiNyurokuData(21), "0.0")
                    TextＹ方向増減.Text = Format(SutiNyurokuData(22), "0.0")

                    '回転
                    Text回転角度.Text = HooiKaiten

                    ' Radio基準ＣＭ is disabled and greyed. The reference radio comes from Dfkijunten:
                    ' the X direction accepts only 3 or 4, and the Y direction only 1 or 2. Other
                    ' values leave no radio checked by this code.
                    Radio基準ＣＭ.Enabled = False
                    Radio基準ＣＭ.BackColor = Color.DarkGray
                    If RadioButtonＸ方向.Checked = True Then
                        If Dfkijunten = 3 Or Dfkijunten = 4 Then
                            If Dfkijunten = 3 Then
                                Radio基準ＬＭ.Checked = True
                            End If
                            If Dfkijunten = 4 Then
                                Radio基準ＲＭ.Checked = True
                            End If
                        End If
                    ElseIf RadioButtonＹ方向.Checked = True Then
                        If Dfkijunten = 1 Then
                            Radio基準ＣＵ.Checked = True
                        End If
                        If Dfkijunten = 2 Then
                            Radio基準ＣＤ.Checked = True
                        End If
                    End If
                    ' Button7 and Label4 are disabled in this layout.
                    Button7.Enabled = False
                    Label4.Enabled = False

                    TextＸ座標オフセット.Visible = False
                    TextＹ座標オフセット.Visible = False

                    ' Group回転 sits under the reference groups at 342 pixels wide.
                    Group回転.Left = 6
                    Group回転.Top = 184
                    Group回転.Width = 342
                    Group回転.Visible = True

                    ' The lengths are written again under the same zero-means-GRID×2 rule. The 増減
                    ' values pass through Val before formatting.
                    If SutiNyurokuData(3) = 0 Then
                        TextＸ方向長.Text = Format(GRID * 2, "0.0")
                    Else
                        TextＸ方向長.Text = Format(SutiNyurokuData(3), "0.0")

                    End If


                    If SutiNyurokuData(4) = 0 Then
                        TextＹ方向長.Text = Format(GRID * 2, "0.0")
                    Else
                        TextＹ方向長.Text = Format(SutiNyurokuData(4), "0.0")

                    End If

                    TextＸ方向増減.Text = Format(Val(SutiNyurokuData(21)), "0.0")
                    TextＹ方向増減.Text = Format(Val(SutiNyurokuData(22)), "0.0")

                End If

                ' Both groups stay hidden in every layout of this branch.
                Group部屋名.Visible = False
                Group物置高.Visible = False

            End If
            ' Focus goes to Panel耐震Con, so keyboard input starts inside the panel.
            ActiveControl = Panel耐震Con

        Else


            ' Branch for WorkSentakuSyile 0. It uses row 0 of KoFormSettei, a 363×340 form, and
            ' the Group部屋名 controls.
            If WorkSentakuSyile = 0 Then

                Width = 363
                Height = 340

                ' Same zero-means-unsaved rule as the other branches, applied to row 0.
                If KoFormSettei(0, 0) = 0 Then
                    Left = My.Forms.maincad.Left + 30
                Else
                    Left = KoFormSettei(0, 0)
                End If
                If KoFormSettei(0, 1) = 0 Then
                    Top = My.Forms.maincad.Top + 30
                Else
                    Top = KoFormSettei(0, 1)
                End If

                If HyojiGamenW < Width + Left Or HyojiGamenH < Height + Top Or Left < 0 Or Top < 0 Then
                    KoFormSettei(0, 0) = 0
                    Left = My.Forms.maincad.Left + 30
                    KoFormSettei(0, 1) = 0
                    Top = My.Forms.maincad.Top + 30
                End If

                Button設定.Left = 56
                Button設定.Top = 267
                Button終了.Left = 190
                Button終了.Top = 267

                Group部屋名.Left = 6
                Group部屋名.Top = 97

                Group基準点.Visible = True
                Group大きさ.Visible = True
                Group基準座標.Visible = True
                Group部屋名.Visible = True
                Button計算.Visible = True

                ' Combo部屋名 is owner-drawn with 15-pixel rows through the same draw handler as the
                ' 耐震Con combos.
                Combo部屋名.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
                Combo部屋名.ItemHeight = 15
                AddHandler Combo部屋名.DrawItem, New DrawItemEventHandler(AddressOf Combo耐震Ｃｏｎ1_DrawItem)

                Combo部屋名.Items.Clear()

                ' When Dir finds 室名一覧.DAT under KihonFolder, each line becomes one item, blank
                ' lines included. A missing file leaves the list empty.
                If Dir(KihonFolder & "\室名一覧.DAT") = "" Then
                Else
                    fileNO = FreeFile()
                    FileOpen(fileNO, KihonFolder & "\室名一覧.DAT", OpenMode.Input)
                    Do While Not EOF(fileNO)
                        Combo部屋名.Items.Add(LineInput(fileNO))
                    Loop
                    FileClose(fileNO)
                End If

                ' Situmei is shown as the text after the list is filled, whether or not it matches
                ' an item.
                Combo部屋名.Text = Situmei

                ' Values 0–4 of SutiNyurokuData(16), shifted by 3 to the range 3–7, check
                ' RadioButton9 to RadioButton13. For example, 2 gives 5, which checks
                ' RadioButton11; other values check nothing.
                If SutiNyurokuData(16) + 3 = 3 Then
                    RadioButton9.Checked = True
                End If
                If SutiNyurokuData(16) + 3 = 4 Then
                    RadioButton10.Checked = True
                End If
                If SutiNyurokuData(16) + 3 = 5 Then
                    RadioButton11.Checked = True
                End If
                If SutiNyurokuData(16) + 3 = 6 Then
                    RadioButton12.Checked = True
                End If
                If SutiNyurokuData(16) + 3 = 7 Then
                    RadioButton13.Checked = True
                End If

                ' YukaHojosenChk is True only when column 0 of the CadData row WWorkLine is 1.
                If CadData(WWorkLine, 0) = 1 Then
                    YukaHojosenChk = True
                Else
                    YukaHojosenChk = False
                End If

                ' The WorkStyle 35 layout shrinks the form to 362×293 and fills it from
                ' SutiNyurokuData entries 7, 8, 9, 21 and 22. The room name from entry 9 replaces
                ' Situmei, and all 斜め軸 controls are disabled.
                If WorkStyle = 35 Then

                    Width = 362
                    Height = 293

                    Group回転.Visible = True
                    Group回転.Left = 6
                    Group回転.Top = 184

                    Group部屋種類.Visible = True
                    Group部屋種類.Left = 255
                    Group部屋種類.Top = 184

                    Button設定.Top = 227
                    Button設定.Left = 22
                    Button終了.Top = 227
                    Button終了.Left = 136

                    Text = "床数値入力"

                    Button設定.Text = "入　　力"
                    Group基準座標.Text = "オフセット(mm)"

                    Combo部屋名.Text = SutiNyurokuData(9)

                    WWxx1 = 0
                    WWxx2 = 0
                    WWyy1 = 0
                    WWyy2 = 0

                    TextＸ座標オフセット.Visible = False
                    TextＹ座標オフセット.Visible = False

                    TextＸ方向長.Text = Format(SutiNyurokuData(7), "0.0")
                    TextＹ方向長.Text = Format(SutiNyurokuData(8), "0.0")

                    TextＸ方向増減.Text = Format(SutiNyurokuData(21), "0.0")
                    TextＹ方向増減.Text = Format(SutiNyurokuData(22), "0.0")

                    '回転
                    Text回転角度.Text = HooiKaiten

                    Text斜め軸長.Enabled = False
                    Text斜め軸増減.Enabled = False
                    Button7.Enabled = False
                    Label4.Enabled = False
                    Button3.Enabled = False
                    Button6.Enabled = False

                End If

                ' Nothing forces Kijunten in this branch, so each of the codes 0–8 checks one
                ' radio, with 0 checking Radio基準ＣＭ. Codes outside that range check none.
                If Kijunten = 8 Then
                    Radio基準ＬＵ.Checked = True
                End If

                If Kijunten = 3 Then
                    Radio基準ＬＭ.Checked = True
                End If

                If Kijunten = 7 Then
                    Radio基準ＬＤ.Checked = True
                End If

                If Kijunten = 1 Then
                    Radio基準ＣＵ.Checked = True
                End If

                If Kijunten = 0 Then
                    Radio基準ＣＭ.Checked = True
                End If

                If Kijunten = 2 Then
                    Radio基準ＣＤ.Checked = True
                End If

                If Kijunten = 5 Then
                    Radio基準ＲＵ.Checked = True
                End If

                If Kijunten = 4 Then
                    Radio基準ＲＭ.Checked = True
                End If

                If Kijunten = 6 Then
                    Radio基準ＲＤ.Checked = True
                End If

            ElseIf WorkSentakuSyile = 3 Then


                ' Branch for WorkSentakuSyile 3. It uses row 2 of KoFormSettei and gives the two
                ' 現況/補強 radios tooltips for this mode.
                If KoFormSettei(2, 0) = 0 Then
                    Left = My.Forms.maincad.Left + 30
                Else
                    Left = KoFormSettei(2, 0)
                End If
                If KoFormSettei(2, 1) = 0 Then
                    Top = My.Forms.maincad.Top + 30
                Else
                    Top = KoFormSettei(2, 1)
                End If

                ToolTip1.SetToolTip(Radio柱現況, "現況の柱の場合")
                ToolTip1.SetToolTip(Radio柱補強, "改修・補強する柱の場合")

                ' The interactive layout is 486×223, with Group基準座標 above Panel耐震Con柱. Button計算 is
                ' aligned 40 pixels in from the group's right edge; for example, Left 9 and Width
                ' 230 give 199.
                If ZokuseiHensyuChk = False Then


                    Width = 486
                    Height = 223


                    If HyojiGamenW < Width + Left Or HyojiGamenH < Height + Top Or Left < 0 Or Top < 0 Then
                        KoFormSettei(2, 0) = 0
                        Left = My.Forms.maincad.Left + 30
                        KoFormSettei(2, 1) = 0
                        Top = My.Forms.maincad.Top + 30
                    End If

                    Panel耐震Con柱.Visible = True
                    Panel耐震Con柱.Top = 97
                    Panel耐震Con柱.Left = 9
                    Panel耐震Con柱.Height = 90

                    Group垂れ壁仕様1.Visible = False
                    Group垂れ壁仕様2.Visible = False

                    ' Radio柱1 and Radio柱現況 are reset on every load in both layouts of this branch.
                    Radio柱1.Checked = True
                    Radio柱現況.Checked = True

                    Button設定.Top = 15
                    Button設定.Left = 247

                    Button終了.Top = 50
                    Button終了.Left = 247

                    Group基準座標.Visible = True
                    Group基準座標.Top = 9
                    Group基準座標.Left = 9
                    Button計算.Visible = True

                    Button計算.Left = Group基準座標.Left + Group基準座標.Width - 40


                Else

                    ' With ZokuseiHensyuChk True, the form is 486×134, holds only the panel, and
                    ' hides both action buttons.
                    Width = 486
                    Height = 134


                    If HyojiGamenW < Width + Left Or HyojiGamenH < Height + Top Or Left < 0 Or Top < 0 Then
                        KoFormSettei(2, 0) = 0
                        Left = My.Forms.maincad.Left + 30
                        KoFormSettei(2, 1) = 0
                        Top = My.Forms.maincad.Top + 30
                    End If


                    Button設定.Visible = False
                    Button終了.Visible = False

                    Panel耐震Con柱.Visible = True
                    Panel耐震Con柱.Top = 9
                    Panel耐震Con柱.Left = 9
                    Panel耐震Con柱.Height = 90

                    Group垂れ壁仕様1.Visible = False
                    Group垂れ壁仕様2.Visible = False

                    Radio柱1.Checked = True
                    Radio柱現況.Checked = True

                    Text = "柱仕様"

                End If

            ElseIf WorkSentakuSyile = 4 Then
                ' Branch for WorkSentakuSyile 4. It uses row 3 of KoFormSettei and gives the same
                ' two radios different tooltips.
                If KoFormSettei(3, 0) = 0 Then
                    Left = My.Forms.maincad.Left + 30
                Else
                    Left = KoFormSettei(3, 0)
                End If
                If KoFormSettei(3, 1) = 0 Then
                    Top = My.Forms.maincad.Top + 30
                Else
                    Top = KoFormSettei(3, 1)
                End If

                ToolTip1.SetToolTip(Radio柱現況, "現況の垂れ壁・腰壁の場合")
                ToolTip1.SetToolTip(Radio柱補強, "改修・補強する垂れ壁・腰壁の場合")

                ' The interactive layout is 486×312. It shows both 垂れ壁 groups, hides Group柱仕様 and
                ' disables all 斜め軸 controls.
                If ZokuseiHensyuChk = False Then

                    Width = 486
                    Height = 312

                    If HyojiGamenW < Width + Left Or HyojiGamenH < Height + Top Or Left < 0 Or Top < 0 Then
                        KoFormSettei(3, 0) = 0
                        Left = My.Forms.maincad.Left + 30
                        KoFormSettei(3, 1) = 0
                        Top = My.Forms.maincad.Top + 30
                    End If

                    Panel耐震Con柱.Top = 185
                    Panel耐震Con柱.Left = 6
                    Panel耐震Con柱.Height = 90

                    Group垂れ壁仕様1.Visible = True
                    Group垂れ壁仕様2.Visible = True

                    Group垂れ壁仕様1.Top = 8
                    Group垂れ壁仕様2.Top = 8

                    Panel耐震Con柱.Visible = True
                    Group柱仕様.Visible = False

                    Group基準点.Visible = True
                    Group大きさ.Visible = True
                    Group基準座標.Visible = True

                    Button計算.Visible = True

                    Radio基準ＬＵ.Visible = False
                    Radio基準ＬＭ.Visible = False
                    Radio基準ＬＤ.Visible = False
                    Radio基準ＣＵ.Visible = False
                    Radio基準ＣＭ.Visible = False
                    Radio基準ＣＤ.Visible = False
                    Radio基準ＲＵ.Visible = False
                    Radio基準ＲＭ.Visible = False
                    Radio基準ＲＤ.Visible = False

                    Text斜め軸長.Enabled = False
                    Text斜め軸増減.Enabled = False
                    Button3.Enabled = False
                    Button6.Enabled = False
                    Button7.Enabled = False
                    Label4.Enabled = False

                    ' With equal x, only the Y length and Y 増減 can be edited through
                    ' Button2/Button5, and Kijunten is forced into {1,2}. With equal y this is
                    ' mirrored and Kijunten is forced into {3,4}. If neither is equal, no radio is
                    ' shown and Kijunten is kept as it was.
                    If WWxx1 = WWxx2 Then

                        Radio基準ＣＵ.Visible = True
                        Radio基準ＣＭ.Visible = True
                        Radio基準ＣＤ.Visible = True

                        TextＸ方向長.Enabled = False
                        TextＹ方向長.Enabled = True
                        TextＸ方向増減.Enabled = False
                        TextＸ方向増減.Text = "0.0"
                        TextＹ方向増減.Enabled = True
                        TextＹ方向増減.Text = "0.0"

                        Button1.Enabled = False
                        Button4.Enabled = False
                        Button2.Enabled = True
                        Button5.Enabled = True

                        If Kijunten <> 1 And Kijunten <> 2 Then
                            Kijunten = 1
                        End If

                    ElseIf WWyy1 = WWyy2 Then

                        Radio基準ＬＭ.Visible = True
                        Radio基準ＣＭ.Visible = True
                        Radio基準ＲＭ.Visible = True

                        TextＸ方向長.Enabled = True
                        TextＹ方向長.Enabled = False
                        TextＸ方向増減.Enabled = True
                        TextＸ方向増減.Text = "0.0"
                        TextＹ方向増減.Enabled = False
                        TextＹ方向増減.Text = "0.0"
                        Button1.Enabled = True
                        Button4.Enabled = True
                        Button2.Enabled = False
                        Button5.Enabled = False

                        If Kijunten <> 3 And Kijunten <> 4 Then
                            Kijunten = 3
                        End If

                    End If


                    ' These checks run whichever endpoint case applied, so a Kijunten kept from
                    ' before is still mapped to its radio.
                    If Kijunten = 8 Then
                        Radio基準ＬＵ.Checked = True
                    End If

                    If Kijunten = 3 Then
                        Radio基準ＬＭ.Checked = True
                    End If

                    If Kijunten = 7 Then
                        Radio基準ＬＤ.Checked = True
                    End If

                    If Kijunten = 1 Then
                        Radio基準ＣＵ.Checked = True
                    End If

                    If Kijunten = 0 Then
                        Radio基準ＣＭ.Checked = True
                    End If

                    If Kijunten = 2 Then
                        Radio基準ＣＤ.Checked = True
                    End If

                    If Kijunten = 5 Then
                        Radio基準ＲＵ.Checked = True
                    End If

                    If Kijunten = 4 Then
                        Radio基準ＲＭ.Checked = True
                    End If

                    If Kijunten = 6 Then
                        Radio基準ＲＤ.Checked = True
                    End If


                Else

                    ' The compact form is 486×134, with the 垂れ壁 groups shown, defaults Radio垂壁1
                    ' and Radio垂壁耐1 selected, and no action buttons.
                    Width = 486
                    Height = 134


                    If HyojiGamenW < Width + Left Or HyojiGamenH < Height + Top Or Left < 0 Or Top < 0 Then
                        KoFormSettei(3, 0) = 0
                        Left = My.Forms.maincad.Left + 30
                        KoFormSettei(3, 1) = 0
                        Top = My.Forms.maincad.Top + 30
                    End If


                    Panel耐震Con柱.Top = 9
                    Panel耐震Con柱.Left = 9
                    Panel耐震Con柱.Height = 90

                    Group垂れ壁仕様1.Visible = True
                    Group垂れ壁仕様2.Visible = True

                    Group垂れ壁仕様1.Top = 8
                    Group垂れ壁仕様2.Top = 8

                    Panel耐震Con柱.Visible = True

                    Radio垂壁1.Checked = True
                    Radio垂壁耐1.Checked = True

                    Group柱仕様.Visible = False

                    Radio柱現況.Checked = True
                    Text = "垂壁・腰壁仕様"

                    Button設定.Visible = False
                    Button終了.Visible = False

                End If

            End If

        End If
        ' Stops the normal path here so that it never falls into the close below.
        Exit Sub
EXIT_Renamed:
        ' Reached only through the GoTo taken when a 壁要素ファイル call leaves YosoUmuChk True. In that
        ' case the form closes during its own Load.
        Me.Close()
    End Sub
End Class
