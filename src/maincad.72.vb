' Loads a saved design file into the form. The path comes from the list box, the history name, the
' related file name or the open-file dialog. Two 36001-element Object arrays are read from that
' file in VB binary mode and copied slot by slot into shared fields, CadData rows, EhimeSyosiki,
' KyokaiData and the form's controls: datai holds the settings, site notes, check states and
' CadData rows 1–700, and dataj holds rows 701–1000, EhimeSyosiki and KyokaiData. The CadData rows
' are then normalised and the radio buttons, check boxes and toolstrip buttons are set from the
' loaded values. Rows whose column 8 lies at or above Kaidate + 2 are cleared after a warning, and
' any runtime error jumps to a handler that closes the file and calls FileNew.
Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    '   (*データの読込み
    Private Sub data_read()


        Dim i, j, k As Integer
        ' Declared with upper bound 36000, so each array has slots 0 to 36000. FileGet fills them
        ' in order, so their size and order must match the layout of the file being read.
        Dim datai(36000), dataj(36000), tmp As Object
        Dim filename As String
        filename = ""
        tmp = 0

        ' EhimeSyosiki is blanked before anything is read, so a load that stops early does not
        ' leave values from the previous file in slots 0–500.
        For i = 0 To 500
            EhimeSyosiki(i) = ""
        Next i

        ' From here on any runtime error jumps to ErrorExit, including a failed read or a failed
        ' conversion while an Object slot is assigned to a typed field or control.
        On Error GoTo ErrorExit

        Cursor.Current = Cursors.WaitCursor

        ' The source is chosen by FileChk: 110 takes the first list box item and 111 takes
        ' RirekiName. Any other value uses KanrenFileName when it is non-empty, and otherwise the
        ' open-file dialog's last name.
        If FileChk = 110 Then
            filename = ListBox1.Items(0).ToString
        ElseIf FileChk = 111 Then
            filename = RirekiName
        Else
            If KanrenFileName <> "" Then
                filename = KanrenFileName
            Else
                filename = OpenFileDialog1.FileName
            End If
        End If

        ' Dir returns an empty string when nothing matches the path. Nothing is loaded then, but
        ' execution still runs past the End If, so the panels are reset and the LineCount check
        ' runs against data already in memory.
        If Dir(filename) = "" Then
            Cursor.Current = Cursors.Default
            MessageBox.Show("ファイルがありません。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Else

            ProgressBar進捗.Value = 0
            Panel進捗.Visible() = True
            Label進捗.Text = "ＤＡＴＡ読込中"
            Application.DoEvents()

            Panel設計概要.Visible() = False

            ' FreeFile supplies an unused file number. The same fileNO is closed again in
            ' ErrorExit.
            fileNO = FreeFile()

            FileOpen(fileNO, filename, OpenMode.Binary, OpenAccess.Read)

            ' datai is read before dataj because the two blocks are stored one after the other.
            ' Swapping these calls would put each block into the other array.
            FileGet(fileNO, datai)
            FileGet(fileNO, dataj)

            FileClose(fileNO)


            ProgressBar進捗.Value = 10

            '=============================================================
            '      設計概要
            '=============================================================

            For i = 0 To 15
                ' Slots 20–35 fill Komoku(0) to Komoku(15); the last two of these also become the
                ' roof and wall combo texts.
                Komoku(i) = datai(i + 20)
            Next i


            Combo屋根仕様.Text = Komoku(14)
            Combo壁仕様.Text = Komoku(15)

            SaisyoChk = False
            YaneSyurui = datai(100)
            Kaidate = datai(101)
            JibanBairitu = datai(103)
            JisinTiikiKeisu = datai(104)
            TasetuTiku = datai(105)
            SekisetuHukasa = datai(106)  '3ｍ 
            ' This is a string comparison with "True". When the slot holds anything else,
            ' WYukaSiyoHukinuke keeps its value from before this call, and the check box is later
            ' set from that value.
            If datai(108) = "True" Then
                WYukaSiyoHukinuke = datai(108)
                Check４ｍ吹抜.Checked = True
            End If

            TaiShindanKOHO = datai(111)
            WYukaSiyo = datai(112)
            WSetugoNo = datai(113)
            KonKozoWarimasi = datai(114)
            ' Val turns an empty or non-numeric slot into 0 instead of raising an error.
            DfRekkaKeisu = Val(datai(116))

            DfTanpenWarimasi(1) = datai(151)
            DfTanpenWarimasi(2) = datai(152)

            ' LineCount is the number of CadData rows in use. It is capped at 1000 further down.
            LineCount = datai(200)
            Kaku4Count = datai(201)
            DfGRID = datai(202)            '１間寸法

            YukaGoseiCount = datai(203)         '床材料組Count 2012.11.08

            SaisyoChk = False

            ProgressBar進捗.Value = 20

            ' Val guards against an empty or non-numeric slot. A zero or negative count is stored
            ' as 0.
            If Val(datai(208)) > 0 Then
                KabeCount = datai(208)
            Else
                KabeCount = 0
            End If

            SaisyoChk = True

            '1.8@2.7 による選択　2011.09.27
            SindanNaiyoChk = datai(234)

            ' Only 0 selects the current-state radio; every other value selects the reinforcement
            ' radio.
            If SindanNaiyoChk = 0 Then
                Radio現況診断.Checked = True
            Else
                Radio補強計算.Checked = True
            End If
            Combo築年数.Text = datai(237)
            Text築年.Text = datai(238)

            KisoBunRui = datai(239)
            HasiraHabaChk = datai(240)

            Text調査年月日1.Text = datai(250)
            Text調査年月日2.Text = datai(251)
            Text調査年月日3.Text = datai(252)

            ProgressBar進捗.Value = 30


            '地盤等の注意事項
            Text地盤注意事項.Text = datai(600)
            Text地形注意事項.Text = datai(601)
            Text基礎注意事項.Text = datai(602)
            Textその他注意事項.Text = datai(603)

            ' Each of slots 610–618 checks its own radio only when it converts to True. A slot
            ' that is False leaves the radio as it was, so if no slot is True the previous
            ' selection stays.
            If datai(610) = True Then
                Radio地盤良い.Checked = True
            End If
            If datai(611) = True Then
                Radio地盤普通.Checked = True
            End If
            If datai(612) = True Then
                Radio地盤悪い１.Checked = True
            End If
            If datai(613) = True Then
                Radio地盤悪い２.Checked = True
            End If
            If datai(614) = True Then
                Radio地盤悪い３.Checked = True
            End If
            If datai(615) = True Then
                Radio地形平坦.Checked = True
            End If
            If datai(616) = True Then
                Radio地形がけ１.Checked = True
            End If
            If datai(617) = True Then
                Radio地形がけ２.Checked = True
            End If
            If datai(618) = True Then
                Radio地形がけ３.Checked = True
            End If

            '-----------------------------
            ProgressBar進捗.Value = 40
            k = 0

            '改良の為700として配列変更  2012.10

            For i = 1 To 700
                For j = 0 To 29 '改良の為29に配列変更  2012.02
                    ' Each row occupies 40 slots starting at 1000, of which only columns 0–29 are
                    ' copied. For example, row 2, column 5 reads datai(1000 + 80 + 5) =
                    ' datai(1085), and row 700, column 29 reads datai(29029).
                    CadData(i, j) = datai(1000 + (i * 40 + j))
                Next
                '過去のデータ対応 2012.06
                If CadData(i, 0) = 6 And Val(CadData(i, 29)) = 0 Then
                    ' A row whose column 0 is 6 or 74 and whose column 29 reads as 0 through Val
                    ' (empty included) gets 1 in column 29. Rows of other types keep their stored
                    ' value.
                    CadData(i, 29) = 1
                End If
                If CadData(i, 0) = 74 And Val(CadData(i, 29)) = 0 Then
                    CadData(i, 29) = 1
                End If
            Next

            For i = 1 To 300

                For j = 0 To 29 '改良の為29に配列変更  2012.02

                    ' Rows 701–1000 use the same 40-slot stride in dataj, starting at 0. Row 701
                    ' reads dataj(40..69) and row 1000 reads dataj(12000..12029), which ends below
                    ' the EhimeSyosiki block at 13000.
                    CadData(i + 700, j) = dataj((i * 40) + j)

                Next

                '過去のデータ対応 2012.06
                If CadData(i + 700, 0) = 6 And Val(CadData(i + 700, 29)) = 0 Then
                    ' This applies the same column-29 default as for the first 700 rows.
                    CadData(i + 700, 29) = 1
                End If
                If CadData(i + 700, 0) = 74 And Val(CadData(i + 700, 29)) = 0 Then
                    CadData(i + 700, 29) = 1
                End If

            Next

            For i = 0 To 500
                ' EhimeSyosiki(0..500) is taken from dataj(13000..13500).
                EhimeSyosiki(i) = dataj(13000 + i)
            Next

            ' The location and client texts use swapped slots (3 and 8) depending on VELRAVEL3Chk. The
            ' building name is slot 7 in both cases.
            If VELRAVEL3Chk = False Then

                Text所在地.Text = EhimeSyosiki(3)
                Text建物名称.Text = EhimeSyosiki(7)
                Text依頼者.Text = EhimeSyosiki(8)

            Else

                Text所在地.Text = EhimeSyosiki(8)
                Text建物名称.Text = EhimeSyosiki(7)
                Text依頼者.Text = EhimeSyosiki(3)

            End If

            '2010.11.18 追加
            '講習会情報　2010.11.15

            If EhimeSyosiki(496) = "True" Then
                ' Each slot from 496 to 498 checks its radio only when it holds exactly "True".
                ' Otherwise the previous selection is left in place.
                Radio講習会1.Checked = True
            End If
            If EhimeSyosiki(497) = "True" Then
                Radio講習会2.Checked = True
            End If
            If EhimeSyosiki(498) = "True" Then
                Radio講習会3.Checked = True
            End If

            ' Slots 490–495 go straight into the diagnostician and course text boxes.
            Text診断者名前.Text = EhimeSyosiki(490)
            Text診断者所属.Text = EhimeSyosiki(491)
            Text診断者連絡先.Text = EhimeSyosiki(492)
            Text診断者電話.Text = EhimeSyosiki(493)
            Text講習番号.Text = EhimeSyosiki(494)
            Text公共団体.Text = EhimeSyosiki(495)

            ProgressBar進捗.Value = 50

            ' 1000 equals the 700 + 300 rows filled above, so the loops bounded by LineCount stay
            ' within loaded rows.
            If LineCount > 1000 Then '改良の為300から1000として変更 2012.02
                LineCount = 1000
            End If

            '通りライン対応 2011.02.08 以下追加
            If LineCount <> 0 Then
                For i = 1 To LineCount
                    ' This only covers rows 1 to LineCount. Rows of type 6 past LineCount keep
                    ' their stored column 7.
                    If CadData(i, 0) = 6 And CadData(i, 7) <> 26 Then
                        CadData(i, 7) = 26    ' ライン色に処理 2011.01.06
                    End If
                Next
            End If

            '柱対応 2011.07.25
            Dim j1 As Integer
            ' Rows of type 5 are renumbered in column 9 in groups of three, taken in order of
            ' their old number from 1 to 50. For example, three rows numbered 1 become 1, and the
            ' next three matches, say numbered 2, become 2. If a number has fewer than three rows,
            ' the group carries on into the next number, so those rows share the same new value.
            k = 0
            j1 = 0
            For j = 1 To 50  '柱位置番号05.25 MAX50
                For i = 1 To LineCount '行数
                    If CadData(i, 0) = 5 And CadData(i, 9) = j Then

                        ' k starts at 0 and is raised to 1 only at the very first match, so the
                        ' numbering begins at 1.
                        If j1 = 0 And k = 0 Then
                            k = 1
                        End If
                        j1 = j1 + 1
                        CadData(i, 9) = k
                        ' After the loops, Kaku3Count holds the last group number assigned. When
                        ' no row matches it keeps its value from before this call.
                        Kaku3Count = k
                        ' After the third match of a group, the inner scan stops and the next old
                        ' number is searched.
                        If j1 = 3 Then
                            k = k + 1
                            j1 = 0
                            Exit For
                        End If
                    End If
                Next
            Next
            '基礎対応 2010.09.07
            '基礎開始位置を左下に対応 2010.07.09
            If LineCount <> 0 Then
                For i = 1 To LineCount
                    ' For type 4 rows, the point pair is reordered so the smaller value comes
                    ' first. If columns 1 and 3 are equal, columns 2 and 4 are swapped when
                    ' needed; if columns 2 and 4 are equal, columns 1 and 3 are. For example, (5,
                    ' 10)-(5, 2) becomes (5, 2)-(5, 10).
                    If CadData(i, 0) = 4 And CadData(i, 1) = CadData(i, 3) And CadData(i, 2) > CadData(i, 4) Then
                        ' datai(30000) serves as the swap temporary. It lies above the highest
                        ' CadData slot read (29029) and is not read again later.
                        datai(30000) = CadData(i, 2)
                        CadData(i, 2) = CadData(i, 4)
                        CadData(i, 4) = datai(30000)
                    ElseIf CadData(i, 0) = 4 And CadData(i, 2) = CadData(i, 4) And CadData(i, 1) > CadData(i, 3) Then
                        datai(30000) = CadData(i, 1)
                        CadData(i, 1) = CadData(i, 3)
                        CadData(i, 3) = datai(30000)
                    End If
                Next
            End If

            ' Flags 1–3 are cleared first, so only the type 300 rows of this file can set them.
            GaisyuChk(1) = False     '2011.12 
            GaisyuChk(2) = False
            GaisyuChk(3) = False
            If LineCount <> 0 Then
                For i = 1 To LineCount
                    If CadData(i, 0) = 300 Then
                        ' Column 8 of the row picks which flag is set.
                        GaisyuChk(CadData(i, 8)) = True
                    End If

                Next
            End If

            '屋根仕様
            If YaneSyurui = 0 Then
                ' YaneSyurui 0, 1 and 2 map to the three weight radios. Any other value leaves
                ' them as they were.
                Radio軽い建物.Checked = True
            ElseIf YaneSyurui = 1 Then
                Radio重い建物.Checked = True
            ElseIf YaneSyurui = 2 Then '2011.04.25
                Radio非常に重い建物.Checked = True
            End If

            '建物階
            If Kaidate = 0 Then
                ' Kaidate 0, 1 and 2 select the one-, two- and three-storey radios. With 0, the
                ' shape radios are not touched. With 1, only the first-floor one is set; with 2,
                ' both first and second are set.
                Radio平家建.Checked = True
            ElseIf Kaidate = 1 Then
                Radio２階建.Checked = True

                '形状割増

                If DfTanpenWarimasi(1) = 1 Then
                    Radio形状１階100.Checked = True
                Else
                    Radio形状１階113.Checked = True

                End If

            ElseIf Kaidate = 2 Then
                Radio３階建.Checked = True


                '形状割増


                If DfTanpenWarimasi(1) = 1 Then
                    Radio形状１階100.Checked = True
                Else
                    Radio形状１階113.Checked = True

                End If
                If DfTanpenWarimasi(2) = 1 Then
                    Radio形状２階100.Checked = True
                Else
                    Radio形状２階113.Checked = True
                End If
            End If

            ProgressBar進捗.Value = 60

            '東北対応　2011.03.18
            '初期設定
            If dataj(35900) = "True" Then
                ' Only the exact string "True" checks the box. Anything else, including an empty
                ' slot, unchecks it.
                Check震度液状1.Checked = True
            Else
                Check震度液状1.Checked = False
            End If
            If dataj(35901) = "True" Then
                Check震度液状2.Checked = True
            Else
                Check震度液状2.Checked = False

            End If

            '震度液状選択 2011.09.01

            For i = 0 To 4
                For j = 0 To 4
                    ' KyokaiData(i, j) comes from dataj(35910 + 10·i + j). For example, (1, 0)
                    ' reads dataj(35920) and (4, 4) reads dataj(35954).
                    KyokaiData(i, j) = dataj(35910 + (i * 10) + j)
                Next j
            Next i

            ' Only the value 1000 in KyokaiData(1, 0) enables the range-line delete item and
            ' checks the display item. Otherwise both are left as they are.
            If KyokaiData(1, 0) = 1000 Then
                表示座標範囲線削除ToolStripMenuItem.Enabled = True
                表示座標範囲線表示ToolStripMenuItem.Checked = True

            End If


            '地盤割増処理
            JibanBairitu = datai(103)
            ' Exactly 1 selects the first radio. Any other value, 0 included, shows the stored
            ' multiplier in the text box.
            If JibanBairitu = 1 Then
                Radio地盤割増1.Checked = True
            Else
                Radio地盤割増2.Checked = True
                JibanBairitu = datai(103)
                Text地盤割増係数.Text = JibanBairitu
                Text地盤割増係数.Visible = True

            End If

            '地域係数設定
            If JisinTiikiKeisu = 1 Then
                ' The comparisons are exact. A stored value such as 0.85 falls through to the
                ' other-value radio and is shown in its text box.
                Radio地域係数10.Checked = True
            ElseIf JisinTiikiKeisu = 0.9 Then
                Radio地域係数09.Checked = True
            ElseIf JisinTiikiKeisu = 0.8 Then
                Radio地域係数08.Checked = True
            ElseIf JisinTiikiKeisu = 0.7 Then
                Radio地域係数07.Checked = True
            Else
                Radio地域係数他.Checked = True
                JisinTiikiKeisu = datai(104)
                Text地域係数他.Text = JisinTiikiKeisu
                Text地域係数他.Visible = True

            End If

            '耐力壁割増
            KonKozoWarimasi = datai(114)
            ' Only a stored value equal to 1.2 checks the box.
            If KonKozoWarimasi = 1.2 Then
                Check非木造割増.Checked = True
            Else
                Check非木造割増.Checked = False
            End If

            '対象診断構法選択処理
            If TaiShindanKOHO = 1 Then
                ' Values other than 1 and 2 leave both method radios unchanged.
                Radio在来軸組.Checked = True
            ElseIf TaiShindanKOHO = 2 Then
                Radio伝統構法.Checked = True
            End If

            '基礎分類
            SaisyoChk = False

            ' SaisyoChk is False while the KisoBunRui radio is set and is restored to True right
            ' after. Values outside 1–3 leave the three radios unchanged.
            If KisoBunRui = 1 Then
                Radio基礎1.Checked = True
            ElseIf KisoBunRui = 2 Then
                Radio基礎2.Checked = True
            ElseIf KisoBunRui = 3 Then
                Radio基礎3.Checked = True
            End If

            SaisyoChk = True

            ' Slots 619–626 each check one foundation radio when True. A slot that is not True
            ' leaves its radio unchanged.
            If datai(619) = True Then
                Radio基礎鉄筋１.Checked = True
            End If

            If datai(620) = True Then
                Radio基礎鉄筋２.Checked = True
            End If

            If datai(621) = True Then
                Radio基礎無筋１.Checked = True
            End If

            If datai(622) = True Then
                Radio基礎無筋２.Checked = True
            End If

            If datai(623) = True Then
                Radio基礎無筋３.Checked = True
            End If

            If datai(624) = True Then
                Radio基礎玉石１.Checked = True
            End If

            If datai(625) = True Then
                Radio基礎玉石２.Checked = True
            End If

            If datai(626) = True Then
                Radio基礎その他.Checked = True
            End If

            '床仕様
            If WYukaSiyo = 1 Then
                Radio床仕様１.Checked = True
            ElseIf WYukaSiyo = 2 Then
                Radio床仕様２.Checked = True
            ElseIf WYukaSiyo = 3 Then
                Radio床仕様３.Checked = True
            End If

            ' The box follows WYukaSiyoHukinuke, which was set above only when datai(108) was
            ' "True".
            If WYukaSiyoHukinuke = True Then
                Check４ｍ吹抜.Checked = True
            Else
                Check４ｍ吹抜.Checked = False
            End If

            ProgressBar進捗.Value = 70

            '接合部
            If WSetugoNo = 1 Then
                ' WSetugoNo 1–4 select the joint radios. Other values leave them as they were.
                Radio接合一般１.Checked = True
            ElseIf WSetugoNo = 2 Then
                Radio接合一般２.Checked = True
            ElseIf WSetugoNo = 3 Then
                Radio接合一般３.Checked = True
            ElseIf WSetugoNo = 4 Then
                Radio接合一般４.Checked = True
            End If

            '柱
            If HasiraHabaChk = 1 Then
                ' Only 1 selects the under-120 radio; any other value selects the 120-or-more
                ' radio.
                Radio柱120未満.Checked = True
            Else
                Radio柱120以上.Checked = True
            End If

            TasetuTiku = datai(105)
            '多雪地域
            If TasetuTiku = 2 Then
                Radio積雪多雪.Checked = True
                Text最深積雪量.Visible = True
                SekisetuHukasa = datai(106)
                If SekisetuHukasa = 0 Then
                    Text最深積雪量.Text = ""
                Else
                    ' The stored depth is shown multiplied by 100; for example, 1.5 displays as
                    ' 150. A depth of 0 shows an empty box instead of 0.
                    Text最深積雪量.Text = SekisetuHukasa * 100
                End If

            Else
                Radio積雪一般.Checked = True
                Text最深積雪量.Text = ""
                SekisetuHukasa = 0
            End If

            '１間寸法
            Text１間寸法.Text = Format(DfGRID, "0.0")

            ProgressBar進捗.Value = 80

            '劣化チェック作成

            If datai(560) = "True" Then
                Radio築10年未満.Checked = True
            Else
                Radio築10年以上.Checked = True
            End If


            ' Slots 509–521 feed only the check set that matches the selected age radio. The other
            ' set's boxes are not touched here.
            If Radio築10年未満.Checked = True Then


                '劣化チェック追加
                '築１０年未満

                If datai(509) = 1 Then
                    ' Each of these boxes is checked only when its slot equals 1.
                    Check劣化１０未満１.Checked = True
                Else
                    Check劣化１０未満１.Checked = False
                End If

                If datai(510) = 1 Then
                    Check劣化１０未満２.Checked = True
                Else
                    Check劣化１０未満２.Checked = False
                End If

                If datai(511) = 1 Then
                    Check劣化１０未満３.Checked = True
                Else
                    Check劣化１０未満３.Checked = False
                End If

                If datai(512) = 1 Then
                    Check劣化１０未満４.Checked = True
                Else
                    Check劣化１０未満４.Checked = False
                End If

                If datai(513) = 1 Then
                    Check劣化１０未満５.Checked = True
                Else
                    Check劣化１０未満５.Checked = False
                End If

                If datai(514) = 1 Then
                    Check劣化１０未満６.Checked = True
                Else
                    Check劣化１０未満６.Checked = False
                End If

                If datai(515) = 1 Then
                    Check劣化１０未満７.Checked = True
                Else
                    Check劣化１０未満７.Checked = False
                End If

                If datai(516) = 1 Then
                    Check劣化１０未満８.Checked = True
                Else
                    Check劣化１０未満８.Checked = False
                End If

                If datai(517) = 1 Then
                    Check劣化１０未満９.Checked = True
                Else
                    Check劣化１０未満９.Checked = False
                End If

                If datai(518) = 1 Then
                    Check劣化１０未満１０.Checked = True
                Else
                    Check劣化１０未満１０.Checked = False
                End If

                If datai(519) = 1 Then
                    Check劣化１０未満１１.Checked = True
                Else
                    Check劣化１０未満１１.Checked = False
                End If

                If datai(520) = 1 Then
                    Check劣化１０未満１２.Checked = True
                Else
                    Check劣化１０未満１２.Checked = False
                End If

                If datai(521) = 1 Then
                    Check劣化１０未満１３.Checked = True
                Else
                    Check劣化１０未満１３.Checked = False
                End If


            Else
                '築１０年以上
                '劣化チェック追加

                If datai(509) = 1 Then
                    Check劣化１０以上１.Checked = True
                Else
                    Check劣化１０以上１.Checked = False
                End If

                If datai(510) = 1 Then
                    Check劣化１０以上２.Checked = True
                Else
                    Check劣化１０以上２.Checked = False
                End If

                If datai(511) = 1 Then
                    Check劣化１０以上３.Checked = True
                Else
                    Check劣化１０以上３.Checked = False
                End If

                If datai(512) = 1 Then
                    Check劣化１０以上４.Checked = True
                Else
                    Check劣化１０以上４.Checked = False
                End If

                If datai(513) = 1 Then
                    Check劣化１０以上５.Checked = True
                Else
                    Check劣化１０以上５.Checked = False
                End If

                If datai(514) = 1 Then
                    Check劣化１０以上６.Checked = True
                Else
                    Check劣化１０以上６.Checked = False
                End If

                If datai(515) = 1 Then
                    Check劣化１０以上７.Checked = True
                Else
                    Check劣化１０以上７.Checked = False
                End If

                If datai(516) = 1 Then
                    Check劣化１０以上８.Checked = True
                Else
                    Check劣化１０以上８.Checked = False
                End If

                If datai(517) = 1 Then
                    Check劣化１０以上９.Checked = True
                Else
                    Check劣化１０以上９.Checked = False
                End If

                If datai(518) = 1 Then
                    Check劣化１０以上１０.Checked = True
                Else
                    Check劣化１０以上１０.Checked = False
                End If

                If datai(519) = 1 Then
                    Check劣化１０以上１１.Checked = True
                Else
                    Check劣化１０以上１１.Checked = False
                End If

                If datai(520) = 1 Then
                    Check劣化１０以上１２.Checked = True
                Else
                    Check劣化１０以上１２.Checked = False
                End If

                If datai(521) = 1 Then
                    Check劣化１０以上１３.Checked = True
                Else
                    Check劣化１０以上１３.Checked = False
                End If

            End If

            '劣化点数
            If datai(522) = 1 Then
                ' Slots 522–534 are loaded into the thirteen score boxes whichever age radio is
                ' selected. A box is checked only when its slot equals 1.
                Check劣化点数１.Checked = True
            Else
                Check劣化点数１.Checked = False
            End If

            If datai(523) = 1 Then
                Check劣化点数２.Checked = True
            Else
                Check劣化点数２.Checked = False
            End If

            If datai(524) = 1 Then
                Check劣化点数３.Checked = True
            Else
                Check劣化点数３.Checked = False
            End If

            If datai(525) = 1 Then
                Check劣化点数４.Checked = True
            Else
                Check劣化点数４.Checked = False
            End If

            If datai(526) = 1 Then
                Check劣化点数５.Checked = True
            Else
                Check劣化点数５.Checked = False
            End If

            If datai(527) = 1 Then
                Check劣化点数６.Checked = True
            Else
                Check劣化点数６.Checked = False
            End If

            If datai(528) = 1 Then
                Check劣化点数７.Checked = True
            Else
                Check劣化点数７.Checked = False
            End If

            If datai(529) = 1 Then
                Check劣化点数８.Checked = True
            Else
                Check劣化点数８.Checked = False
            End If

            If datai(530) = 1 Then
                Check劣化点数９.Checked = True
            Else
                Check劣化点数９.Checked = False
            End If

            If datai(531) = 1 Then
                Check劣化点数１０.Checked = True
            Else
                Check劣化点数１０.Checked = False
            End If

            If datai(532) = 1 Then
                Check劣化点数１１.Checked = True
            Else
                Check劣化点数１１.Checked = False
            End If

            If datai(533) = 1 Then
                Check劣化点数１２.Checked = True
            Else
                Check劣化点数１２.Checked = False
            End If

            If datai(534) = 1 Then
                Check劣化点数１３.Checked = True
            Else
                Check劣化点数１３.Checked = False
            End If


            ProgressBar進捗.Value = 90

            TabControl1.Visible() = True
            ' The first tab is shown again after a load, with the summary toolstrip button marked
            ' and all four buttons given their default images.
            TabControl1.SelectedTab = TabControl1.TabPages(0)

            ToolStrip概要.Checked = True

            ToolStrip概要.Image = My.Resources.Settei2
            ToolStrip１階.Image = My.Resources.K1f1
            ToolStrip２階.Image = My.Resources.K2f1
            ToolStrip３階.Image = My.Resources.K3f1

            Select Case Kaidate
                ' Kaidate enables the floor buttons up to the storey count. Values outside 0–2
                ' leave the enabled states as they were.
                Case 0
                    ToolStrip１階.Enabled = True
                    ToolStrip２階.Enabled = False
                    ToolStrip３階.Enabled = False
                Case 1
                    ToolStrip１階.Enabled = True
                    ToolStrip２階.Enabled = True
                    ToolStrip３階.Enabled = False
                Case 2
                    ToolStrip１階.Enabled = True
                    ToolStrip２階.Enabled = True
                    ToolStrip３階.Enabled = True
            End Select


            ' These flags are reset only on the path where a file was actually read.
            SaisyoChk = True

            HozonCHK = False

            GaiyoSetteiCHK = False

            Cursor.Current = Cursors.Default
        End If

        ' This step runs whether or not the file was found.
        ProgressBar進捗.Value = 100
        Panel進捗.Visible() = False
        Panel設計概要.Visible() = True

        ' With no rows in use there is nothing above the storey count to check.
        If LineCount = 0 Then
            Exit Sub
        End If

        ' The first row whose column 8 is at least Kaidate + 2 jumps to ChkData. For example, with
        ' Kaidate = 1, any row with column 8 of 3 or more triggers the warning.
        For i = 0 To LineCount
            If CadData(i, 8) >= Kaidate + 2 Then
                GoTo ChkData
            End If
        Next

        ' This is reached only when no row lies above the storey count.
        SaisyoChk = False
        Exit Sub

ChkData:
        ' The warning is informational only; the rows are cleared below without any choice.
        MessageBox.Show("選択されている階数より、上部にＤＡＴＡが存在します。" & vbCr & vbCr & _
                        "階上のＤＡＴＡを削除します。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Warning)

        For i = 0 To LineCount
            ' Besides rows at or above Kaidate + 2, every row of type 8 is also cleared, but only
            ' on this path. All 30 columns are zeroed, so the row reads as type 0 afterwards.
            If CadData(i, 8) >= Kaidate + 2 Or CadData(i, 0) = 8 Then

                For j = 0 To 29 '改良の為29に配列変更  2012.02
                    CadData(i, j) = 0
                Next

            End If
        Next
        SaisyoChk = False

        Exit Sub

ErrorExit:
        ' On error, the file handle is closed and the cursor restored before any message is shown.
        FileClose(fileNO)
        Cursor.Current = Cursors.Default

        ' When SaisyoYomiChk is True, the format warning is suppressed and the load fails
        ' silently.
        If SaisyoYomiChk = False Then ' 2012.11
            MessageBox.Show("読込ファイルの形式が違います。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If

        Panel進捗.Visible() = False
        ' Every failed load ends here with the progress panel hidden and FileNew called.
        FileNew()

    End Sub
End Class
