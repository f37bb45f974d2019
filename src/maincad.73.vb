' Packs the form's current seismic-diagnosis settings, inspection notes and CAD grid data into two
' large Object buffers and writes them in binary to a file. savefileALL runs only if PTypeChk is
' 10, checked once before packing and again before writing. dwbuf receives the header,
' coefficients, checkbox states and CadData rows 1–700; FileDwbuf receives CadData rows 701–1000,
' EhimeSyosiki and KyokaiData. Along the way it updates shared fields such as JibanBairitu,
' JisinTiikiKeisu, SekisetuHukasa, DfRekkaKeisu, DATADRIVE and FileName. The target path comes
' from FileChk, and the file is first written to the Templates folder and then copied to the
' target when that folder exists and FozonHenkoChk is False.
Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    Private Sub savefileALL()

        Dim tempstr As String
        Dim gyo As Integer, ketasuu As Integer
        Dim newfile As String
        Dim myDocPath As String
        Dim dwbuf(), FileDwbuf() As Object
        Dim dirchk As String

        '//////////////////////////////////////////

        If PTypeChk <> 1 Then Pswkakunin() '管理者関連
        ' Saving continues only when PTypeChk equals 10 after the optional Pswkakunin call; any
        ' other value returns before anything is packed or written.
        If PTypeChk <> 10 Then Exit Sub

        ' Both buffers hold indexes 0 to 36000. The highest slots used are 29029 in dwbuf and
        ' 35954 in FileDwbuf, and unassigned slots stay Nothing.
        ReDim dwbuf(36000), FileDwbuf(36000)

        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        '------変換ファイル用ヘッダー書き込み------

        dwbuf(0) = "耐震診断Converter５"
        dwbuf(1) = VERSION
        dwbuf(5) = "example_maker"
        dwbuf(6) = "Copyright(C) Example_Author"

        'ユーザー定義データ(その他)

        Komoku(14) = Me.Combo屋根仕様.Text
        Komoku(15) = Me.Combo壁仕様.Text

        ' Komoku(0..15) fills dwbuf(20..35); items 14 and 15 are refreshed from the combo boxes
        ' just before.
        For gyo = 0 To 15
            dwbuf(gyo + 20) = Komoku(gyo)
        Next gyo

        '新規のEhimeSyosikiはこれで足りる

        dwbuf(100) = YaneSyurui
        dwbuf(101) = Kaidate

        dwbuf(102) = 1 'DF_GDL(指定なしは全部1)
        '地盤割増して地域係数をかけないと構造部材につかない

        If Radio地盤割増1.Checked = True Then

            ' The ground multiplier is 1 when the first radio is checked. Otherwise a typed value
            ' above 1.0 is used, so "1.2" gives 1.2, and blank or values of 1 or less fall back to
            ' 1.5.
            JibanBairitu = 1

        ElseIf Val(Text地盤割増係数.Text) > 1.0 Then

            JibanBairitu = Val(Text地盤割増係数.Text)

        Else

            JibanBairitu = 1.5

        End If

        dwbuf(103) = JibanBairitu

        ' When this radio is unchecked, JisinTiikiKeisu keeps its existing value. A typed "0" or
        ' blank becomes 1, and the text box is reset to match.
        If Radio地域係数他.Checked = True Then

            If Val(Text地域係数他.Text) > 0 Then

                JisinTiikiKeisu = Val(Text地域係数他.Text)

            Else

                JisinTiikiKeisu = 1
                Text地域係数他.Text = "1"

            End If

        End If

        dwbuf(104) = JisinTiikiKeisu

        dwbuf(105) = TasetuTiku 'Df_tgrID

        ' Snow depth is typed in centimetres and stored in metres, so 150 becomes 1.5. A
        ' non-positive entry becomes 1 and shows "100", and any TasetuTiku other than 2 stores 0
        ' and clears the box.
        If TasetuTiku = 2 Then

            If Val(Text最深積雪量.Text) > 0 Then

                SekisetuHukasa = Val(Text最深積雪量.Text) / 100 'Df_hukasa

            Else

                SekisetuHukasa = 1
                Text最深積雪量.Text = "100"

            End If

        Else

            SekisetuHukasa = 0
            Text最深積雪量.Text = ""

        End If

        dwbuf(106) = SekisetuHukasa


        dwbuf(108) = WYukaSiyoHukinuke 'Df_YukaID

        ' Slots 102, 110 and 115 always receive fixed numbers, regardless of form state.
        dwbuf(110) = 1 'Df_trID

        dwbuf(111) = TaiShindanKOHO '担保耐力補正(0:なし 1:あり)

        dwbuf(112) = WYukaSiyo '床仕様番号(数字はあるけど利用はしていない)

        dwbuf(113) = WSetugoNo '接合部仕様番号(数字はあるけど利用はしていない)

        dwbuf(114) = KonKozoWarimasi '混構造補正係数

        dwbuf(115) = 2 '「補正係数の２重取り」用

        ' In direct-input mode, a positive DfRekkaKeisu is saved as it is; otherwise the label
        ' value is both saved and copied into DfRekkaKeisu. Other modes save the label value and
        ' leave DfRekkaKeisu untouched.
        If SindanNaiyoChk = 1 Then '直接任意入力

            If DfRekkaKeisu > 0 Then

                dwbuf(116) = DfRekkaKeisu

            Else

                DfRekkaKeisu = Val(Label劣化計算値.Text)
                dwbuf(116) = Val(Label劣化計算値.Text)

            End If

        Else

            dwbuf(116) = Val(Label劣化計算値.Text)

        End If

        dwbuf(151) = DfTanpenWarimasi(1)
        dwbuf(152) = DfTanpenWarimasi(2)
        '負担幅も２倍保持

        dwbuf(200) = LineCount
        dwbuf(201) = Kaku4Count
        dwbuf(202) = DfGRID
        dwbuf(203) = YukaGoseiCount '何か仮定す
        ' Slot 204 is always 0.3; the counts in neighbouring slots come from shared fields.
        dwbuf(204) = 0.3
        dwbuf(208) = KabeCount '壁"面量
        dwbuf(234) = SindanNaiyoChk '診断内容
        dwbuf(237) = Combo築年数.Text
        dwbuf(238) = Text築年.Text
        dwbuf(239) = KisoBunRui '基礎分類
        dwbuf(240) = HasiraHabaChk '柱幅
        dwbuf(250) = Text調査年月日1.Text
        dwbuf(251) = Text調査年月日2.Text
        dwbuf(252) = Text調査年月日3.Text

        '値保持用・・・・・・・・・・・・２２０まで使用----------マイナス補正用

        If Radio築10年未満.Checked = True Then

            ' The age flag is stored as the strings "True" or "False", unlike slots 610–626, which
            ' hold Boolean Checked values.
            dwbuf(560) = "True"

        Else

            dwbuf(560) = "False"

        End If

        ' Both checkbox groups write to the same slots 509–521, so only the group matching the
        ' selected age radio is saved.
        If Radio築10年未満.Checked = True Then

            If Check劣化１０未満１.Checked = True Then dwbuf(509) = 1 Else dwbuf(509) = 0
            If Check劣化１０未満２.Checked = True Then dwbuf(510) = 1 Else dwbuf(510) = 0
            If Check劣化１０未満３.Checked = True Then dwbuf(511) = 1 Else dwbuf(511) = 0
            If Check劣化１０未満４.Checked = True Then dwbuf(512) = 1 Else dwbuf(512) = 0
            If Check劣化１０未満５.Checked = True Then dwbuf(513) = 1 Else dwbuf(513) = 0
            If Check劣化１０未満６.Checked = True Then dwbuf(514) = 1 Else dwbuf(514) = 0
            If Check劣化１０未満７.Checked = True Then dwbuf(515) = 1 Else dwbuf(515) = 0
            If Check劣化１０未満８.Checked = True Then dwbuf(516) = 1 Else dwbuf(516) = 0
            If Check劣化１０未満９.Checked = True Then dwbuf(517) = 1 Else dwbuf(517) = 0
            If Check劣化１０未満１０.Checked = True Then dwbuf(518) = 1 Else dwbuf(518) = 0
            If Check劣化１０未満１１.Checked = True Then dwbuf(519) = 1 Else dwbuf(519) = 0
            If Check劣化１０未満１２.Checked = True Then dwbuf(520) = 1 Else dwbuf(520) = 0
            If Check劣化１０未満１３.Checked = True Then dwbuf(521) = 1 Else dwbuf(521) = 0

        Else

            If Check劣化１０以上１.Checked = True Then dwbuf(509) = 1 Else dwbuf(509) = 0
            If Check劣化１０以上２.Checked = True Then dwbuf(510) = 1 Else dwbuf(510) = 0
            If Check劣化１０以上３.Checked = True Then dwbuf(511) = 1 Else dwbuf(511) = 0
            If Check劣化１０以上４.Checked = True Then dwbuf(512) = 1 Else dwbuf(512) = 0
            If Check劣化１０以上５.Checked = True Then dwbuf(513) = 1 Else dwbuf(513) = 0
            If Check劣化１０以上６.Checked = True Then dwbuf(514) = 1 Else dwbuf(514) = 0
            If Check劣化１０以上７.Checked = True Then dwbuf(515) = 1 Else dwbuf(515) = 0
            If Check劣化１０以上８.Checked = True Then dwbuf(516) = 1 Else dwbuf(516) = 0
            If Check劣化１０以上９.Checked = True Then dwbuf(517) = 1 Else dwbuf(517) = 0
            If Check劣化１０以上１０.Checked = True Then dwbuf(518) = 1 Else dwbuf(518) = 0
            If Check劣化１０以上１１.Checked = True Then dwbuf(519) = 1 Else dwbuf(519) = 0
            If Check劣化１０以上１２.Checked = True Then dwbuf(520) = 1 Else dwbuf(520) = 0
            If Check劣化１０以上１３.Checked = True Then dwbuf(521) = 1 Else dwbuf(521) = 0

        End If

        If Check劣化点数１.Checked = True Then dwbuf(522) = 1 Else dwbuf(522) = 0
        If Check劣化点数２.Checked = True Then dwbuf(523) = 1 Else dwbuf(523) = 0
        If Check劣化点数３.Checked = True Then dwbuf(524) = 1 Else dwbuf(524) = 0
        If Check劣化点数４.Checked = True Then dwbuf(525) = 1 Else dwbuf(525) = 0
        If Check劣化点数５.Checked = True Then dwbuf(526) = 1 Else dwbuf(526) = 0
        If Check劣化点数６.Checked = True Then dwbuf(527) = 1 Else dwbuf(527) = 0
        If Check劣化点数７.Checked = True Then dwbuf(528) = 1 Else dwbuf(528) = 0
        If Check劣化点数８.Checked = True Then dwbuf(529) = 1 Else dwbuf(529) = 0
        If Check劣化点数９.Checked = True Then dwbuf(530) = 1 Else dwbuf(530) = 0
        If Check劣化点数１０.Checked = True Then dwbuf(531) = 1 Else dwbuf(531) = 0
        If Check劣化点数１１.Checked = True Then dwbuf(532) = 1 Else dwbuf(532) = 0
        If Check劣化点数１２.Checked = True Then dwbuf(533) = 1 Else dwbuf(533) = 0
        If Check劣化点数１３.Checked = True Then dwbuf(534) = 1 Else dwbuf(534) = 0

        dwbuf(600) = Text地盤注意事項.Text
        dwbuf(601) = Text地形注意事項.Text
        dwbuf(602) = Text基礎注意事項.Text
        dwbuf(603) = Textその他注意事項.Text


        dwbuf(610) = Radio地盤良い.Checked '地盤状態１
        dwbuf(611) = Radio地盤普通.Checked '地盤状態２
        dwbuf(612) = Radio地盤悪い１.Checked '地盤状態３
        dwbuf(613) = Radio地盤悪い２.Checked '地盤状態４
        dwbuf(614) = Radio地盤悪い３.Checked
        dwbuf(615) = Radio地形平坦.Checked
        dwbuf(616) = Radio地形がけ１.Checked
        dwbuf(617) = Radio地形がけ２.Checked
        dwbuf(618) = Radio地形がけ３.Checked
        dwbuf(619) = Radio基礎鉄筋１.Checked
        dwbuf(620) = Radio基礎鉄筋２.Checked
        dwbuf(621) = Radio基礎無筋１.Checked
        dwbuf(622) = Radio基礎無筋２.Checked
        dwbuf(623) = Radio基礎無筋３.Checked
        dwbuf(624) = Radio基礎玉石１.Checked
        dwbuf(625) = Radio基礎玉石２.Checked
        dwbuf(626) = Radio基礎その他.Checked

        '------ＣＡＤ入力データのヘッダー書き込み------


        For gyo = 1 To 700

            ' Each CadData row gets a 40-slot stride, of which columns 0–29 are used. Row g,
            ' column k lands at 1000+40g+k, so row 2, column 3 goes to 1083, and row 700 ends at
            ' 29029.
            For ketasuu = 0 To 29

                dwbuf(1000 + (gyo * 40) + ketasuu) = CadData(gyo, ketasuu)

            Next ketasuu

        Next gyo

        ' Rows 701–1000 go to FileDwbuf at 40g+k, so row 701 starts at slot 40 and row 1000 ends
        ' at 12029, below the 13000 block.
        For gyo = 1 To 300

            For ketasuu = 0 To 29

                FileDwbuf(gyo * 40 + ketasuu) = CadData(gyo + 700, ketasuu)

            Next ketasuu

        Next gyo


        '-----------保持用データ------------

        EhimeSyosiki(3) = Text所在地.Text
        EhimeSyosiki(7) = Text建物名称.Text
        EhimeSyosiki(8) = Text依頼者.Text


        EhimeSyosiki(490) = Text診断者名前.Text
        EhimeSyosiki(491) = Text診断者所属.Text
        EhimeSyosiki(492) = Text診断者連絡先.Text
        EhimeSyosiki(493) = Text診断者電話.Text
        EhimeSyosiki(494) = Text講習番号.Text
        EhimeSyosiki(495) = Text公共団体.Text

        EhimeSyosiki(496) = Radio講習会1.Checked
        EhimeSyosiki(497) = Radio講習会2.Checked
        EhimeSyosiki(498) = Radio講習会3.Checked

        ' EhimeSyosiki(0..500) maps to FileDwbuf(13000..13500), after items 3, 7, 8 and 490–498
        ' are refreshed from the form.
        For gyo = 0 To 500
            FileDwbuf(13000 + gyo) = EhimeSyosiki(gyo)
        Next gyo


        FileDwbuf(35900) = Check震度液状1.Checked
        FileDwbuf(35901) = Check震度液状2.Checked

        For gyo = 0 To 4 '損傷度
            For ketasuu = 0 To 4 '処分方針
                ' KyokaiData(g,k) maps to 35910+10g+k, so the 5×5 grid spans 35910 to 35954.
                FileDwbuf(35910 + (gyo * 10) + ketasuu) = KyokaiData(gyo, ketasuu)
            Next ketasuu
        Next gyo


        '----店ファイルに書き込み
        newfile = ""

        ' With FileChk 2, the dialog path is split at backslashes, with at most eleven split off.
        ' For example, "C:\a\b.dat" builds DATADRIVE "C:\a\" and leaves "b.dat" as FileName.
        If FileChk = 2 Then

            newfile = SaveFileDialog1.FileName
            DATADRIVE = ""

            tempstr = SaveFileDialog1.FileName

            For gyo = 0 To 10

                If InStr(tempstr, "\") > 0 Then

                    DATADRIVE = DATADRIVE & Microsoft.VisualBasic.Left(tempstr, InStr(tempstr, "\"))
                    tempstr = Mid(tempstr, InStr(tempstr, "\") + 1)

                Else

                    Exit For

                End If

            Next gyo

            ' Drops the trailing backslash, so "C:\a\" becomes "C:\a".
            DATADRIVE = Microsoft.VisualBasic.Left(DATADRIVE, Len(DATADRIVE) - 1)

            FileName = tempstr

        ElseIf FileChk = 3 Then

            ' FileChk 3 rebuilds the path from the DATADRIVE and FileName already held. Any other
            ' FileChk value leaves newfile as the empty string.
            newfile = DATADRIVE & "\" & FileName

        ElseIf FileChk = 10 Then


        End If

        dirchk = Dir(newfile)
        ' Permission is checked again right before any existing file is deleted or written.
        If PTypeChk <> 1 Then Pswkakunin() '管理者関連
        If PTypeChk <> 10 Then Exit Sub


        myDocPath = System.Environment.GetFolderPath(System.Environment.SpecialFolder.Templates) 'テンプレートフォルダだから持たないかも？

        ' Dir returns "" when nothing matches, so the deletion happens only if the target already
        ' exists.
        If Dir(newfile) <> "" Then IO.File.Delete(newfile)

        ' The Templates folder is used as a staging location under the bare FileName, and any
        ' leftover file of that name is removed first.
        If IO.Directory.Exists(myDocPath) = True And FozonHenkoChk = False Then 'Mydocがある場合
            myDocPath = System.Environment.GetFolderPath(System.Environment.SpecialFolder.Templates) & "\" & FileName
            If Dir(myDocPath) <> "" Then IO.File.Delete(myDocPath) 'PITファイルがある場合は削除
            fileNO = FreeFile()
            FileOpen(fileNO, myDocPath, OpenMode.Binary, OpenAccess.Write)
            ' dwbuf is written before FileDwbuf, so a reader must take them back in the same order
            ' and sizes.
            FilePut(fileNO, dwbuf)
            FilePut(fileNO, FileDwbuf)
            FileClose(fileNO)

            If Dir(newfile) <> "" Then IO.File.Delete(newfile) '保存確認

            ' Both branches copy the staged file to newfile and then remove the staged copy; the
            ' first overwrites explicitly through IO.File.Copy.
            If FozonHenkoChk2 = True Then
                IO.File.Copy(myDocPath, newfile, True)
                IO.File.Delete(myDocPath)
            Else
                FileCopy(myDocPath, newfile)
                Kill(myDocPath)
            End If

        Else

            ' Writes straight to newfile when the Templates folder is absent or FozonHenkoChk is
            ' True.
            fileNO = FreeFile()
            FileOpen(fileNO, newfile, OpenMode.Binary, OpenAccess.Write)
            FilePut(fileNO, dwbuf)
            FilePut(fileNO, FileDwbuf)
            FileClose(fileNO)

        End If

        ' Restores the normal cursor after a completed write.
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default

    End Sub

End Class
