' Handles the main CAD form's menu actions for settings, loading, saving, tidying duplicate walls
' and the back-data file. All settings live as strings in the shared KankyoSettei array. 初期環境設定
' fills in defaults, and 環境設定読込 turns the array into window geometry and the working fields that
' the drawing and export code reads. The back-data handlers save and restore the three DxfData
' tables and their counts through one fixed-layout array in WorkBack.Datn. Each load and save
' handler ends by resetting HozonTime to 0 and moving focus back to a panel.
Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    '環境設定初期値
    Private Sub 初期環境設定()
        ' Fills default setting strings only at the indexes listed; any other KankyoSettei entry
        ' keeps whatever it already held. Numbers are stored as text and parsed later with Val in
        ' 環境設定読込.
        KankyoSettei(0) = "0" '画面位置
        KankyoSettei(1) = "0"
        KankyoSettei(2) = "900"
        KankyoSettei(3) = "700"
        ' The window-state code is read back by 環境設定読込, where both 0 and 1 give a Normal window
        ' and only 2 maximizes.
        KankyoSettei(4) = "0" '普通0、最小化１、最大化２
        KankyoSettei(19) = "True" '20120805
        KankyoSettei(20) = "1820"   '1820mm(20mm、3尺、６尺、５２尺３寸)
        KankyoSettei(22) = "True"      'ONOFF'既存cad用
        KankyoSettei(24) = "0"
        KankyoSettei(25) = "True"      '玉石等表示チェック
        KankyoSettei(26) = "3"         '慎重目名表示幅
        KankyoSettei(27) = "1"         '表示拡大率
        KankyoSettei(31) = "200"  '200mm間隔
        KankyoSettei(41) = "20"     '棒UP量mm
        KankyoSettei(42) = "15000"  '表示座標拡大率(30000mm)半径（60000mm×60000mm）
        KankyoSettei(43) = "2"      '表示ｽｹｰﾙ表の倍率
        KankyoSettei(44) = "True"
        KankyoSettei(45) = ""
        KankyoSettei(46) = ""
        KankyoSettei(47) = ""
        KankyoSettei(49) = "" '待避Driveをセットする
        KankyoSettei(52) = "True" '20130220
        KankyoSettei(53) = "4"      '20140308
        KankyoSettei(54) = "2"      '20140308
        KankyoSettei(59) = "1"      '20140602
        KankyoSettei(60) = "1"      '20140602
        KankyoSettei(76) = "100"      '20140902
        KankyoSettei(77) = "300"      '20140904
        KankyoSettei(78) = "260"      '20140904
        KankyoSettei(79) = "1"        'DXF出力CAD種別 1～3 '20140902
        KankyoSettei(80) = "10"      '20140903
        '画像記録初期文字数=10　　　文字設定
        KankyoSettei(90) = "False" '20141107
        KankyoSettei(91) = "True" '20141107
        '原基礎
        KankyoSettei(300) = "0"    '原基礎1ATYPE
        KankyoSettei(301) = "0"    '原基礎1B        F1B
        KankyoSettei(302) = "0"    '原基礎2ATYPE
        KankyoSettei(303) = "0"    '原基礎2B        F2B
        KankyoSettei(304) = "0"    '原基礎3ATYPE
        KankyoSettei(305) = "0"    '原基礎3B        F3B
        KankyoSettei(306) = "0"    '原基礎4ATYPE
        KankyoSettei(307) = "0"    '原基礎4B        F4B
        KankyoSettei(308) = "0"    '原基礎5ATYPE
        KankyoSettei(309) = "0"    '原基礎5B        F5B
        KankyoSettei(310) = "0"    '原基礎6ATYPE
        KankyoSettei(311) = "0"    '原基礎6B        F6B
        '原火打ち形式＆針葉樹？
        KankyoSettei(465) = "1"    '原火打ち方法1   20141023
        KankyoSettei(466) = "0"    '針葉No1     20141023
        KankyoSettei(467) = "0"    '針葉No2     20141023
        KankyoSettei(468) = "0"    '針葉No3     20141023
        KankyoSettei(469) = "0"    '針葉No4     20141023
        KankyoSettei(470) = "0"    '針葉No5     20141023
        KankyoSettei(471) = "0"    '針葉No6     20141023
        '部位名設定
        KankyoSettei(480) = "" '20160620
        KankyoSettei(481) = "" '20160620
        KankyoSettei(482) = "" '20160620
        KankyoSettei(483) = "" '20160620
        KankyoSettei(484) = "" '20160620
        KankyoSettei(485) = "" '20160620
        '確認申請書Form出力設定
        KankyoSettei(486) = "2" '20160412
        'ガセットプレート
        KankyoSettei(490) = "1" '20160307
        KankyoSettei(491) = "0" '20160307
        KankyoSettei(492) = "0" '20160307
        '最終火打
        KankyoSettei(496) = "0" '20160308
        KankyoSettei(497) = "0" '20160308
    End Sub
    '環境設定読込
    Private Sub 環境設定読込()
        ' Any runtime error below jumps to Err_routin. Fields already assigned keep their new
        ' values, and the rest keep their previous values.
        On Error GoTo Err_routin
        'ウインドウサイズ設定
        Me.Left = Val(KankyoSettei(0))
        Me.Top = Val(KankyoSettei(1))
        Me.Width = Val(KankyoSettei(2))
        Me.Height = Val(KankyoSettei(3))
        If KankyoSettei(4) = "0" Then
            Me.WindowState = FormWindowState.Normal
        ElseIf KankyoSettei(4) = "1" Then
            Me.WindowState = FormWindowState.Normal
        ElseIf KankyoSettei(4) = "2" Then
            Me.WindowState = FormWindowState.Maximized
        End If
        ' A restored window that would stick out past HyojiGamenW/HyojiGamenH or start at a
        ' negative position is moved to the origin, and its size is kept. Example: Left 1200 with
        ' Width 900 gives 2100, which is larger than a width of 1920, so the form goes to (0,0).
        If Me.WindowState = FormWindowState.Normal Then
            If HyojiGamenW < Me.Width + Me.Left Or _
            HyojiGamenH < Me.Height + Me.Top Or _
            Me.Left < 0 Or _
            Me.Top < 0 Then
                Me.Left = 0
                Me.Top = 0
            End If
        End If
        '20120805
        If KankyoSettei(19) = "False" Then
            GRIDColorUpCHK = False
        Else
            GRIDColorUpCHK = True
        End If
        '1820mm(20mm、3尺、５２尺３寸)
        DfGRIDReg = Val(KankyoSettei(20))
        'ONOFF'既存cad用
        If KankyoSettei(22) = "True" Then
            GRIDONCHK = True
        Else
            GRIDONCHK = False
        End If

        GridColor = Val(KankyoSettei(24))
        '玉石等表示チェック
        If KankyoSettei(25) = "False" Then
            GyokanChk = False
        Else
            GyokanChk = True
        End If
        '慎重目名表示幅
        If Val(KankyoSettei(26)) <= 3 Then
            SitumeiHyoHaba = 3
        Else
            SitumeiHyoHaba = Val(KankyoSettei(26))
        End If
        '表示拡大率
        If Val(KankyoSettei(27)) <= 1 Then
            HyojiKakudairitu = 1
        Else
            HyojiKakudairitu = Val(KankyoSettei(27))
        End If

        '200mm間隔
        Gosa = Val(KankyoSettei(31))
        '棒UP量mm
        SakuzuGosa = Val(KankyoSettei(41)) '0～
        '表示座標拡大率(30000mm)半径（60000mm×60000mm）
        HyojiZahyo = Val(KankyoSettei(42)) '5000～60000
        '表示ｽｹｰﾙ表の倍率
        HyojunBairitu = Val(KankyoSettei(43))
        If KankyoSettei(44) = "True" Then
            IdoKakuninCHK = True
        Else
            IdoKakuninCHK = False
        End If
        DATADRIVE = KankyoSettei(45)
        DXFDRIVE = KankyoSettei(46)
        WEEDRIVE = KankyoSettei(47)
        '読込待避ＤＲＩＶＥ
        If KankyoSettei(49) <> "" Then
            TaihiDRIVE = KankyoSettei(49)
        End If
        '20140113
        '自動保存
        If KankyoSettei(50) = "True" Then
            JidoHozonChk = True
        Else
            JidoHozonChk = False
        End If
        ' A zero or non-numeric interval is written back into the array as "10", so the stored
        ' setting is repaired as well as the working value.
        If Val(KankyoSettei(51)) = 0 Then KankyoSettei(51) = "10"
        JidoHozonTime = Val(KankyoSettei(51))
        '20130220
        If KankyoSettei(52) = "True" Then
            JuhukuUMUChk = True
        Else
            JuhukuUMUChk = False
        End If

        ZoomBaiRitu = Val(KankyoSettei(53))
        ScaleHyoji = Val(KankyoSettei(54))

        '20140602
        If KankyoSettei(59) <> "2" Then
            NanameMojiHyojiChk = True
        Else
            NanameMojiHyojiChk = False
        End If
        If KankyoSettei(60) <> "2" Then
            YkabeMojiHyojiChk = True
        Else
            YkabeMojiHyojiChk = False
        End If
        '20140813
        DxfHasiraHaba = Val(KankyoSettei(76))
        'DXF出力CAD種別 '20140902
        DxfCADType = Val(KankyoSettei(79))
        '20140903
        '画像記録初期文字数=10　　　文字設定
        DxfMojiSu = Val(KankyoSettei(80))
        If KankyoSettei(90) = "True" Then
            FozonHenkoChk = True
        Else
            FozonHenkoChk = False
        End If

        If KankyoSettei(91) = "False" Then
            FozonHenkoChk2 = False
        Else
            FozonHenkoChk2 = True
        End If
        'DXFデータ壁端部未表示
        If KankyoSettei(132) = "True" Then
            DFGaisyuChk = True
        Else
            DFGaisyuChk = False
        End If
        '地域係数
        JisinTiikiKeisu = Val(KankyoSettei(285))
        ' Entries 300 to 311 fill a 6×2 table in pairs: row = (index − 300) \ 2, column = index
        ' mod 2. Example: entry 305 goes to KoFormSettei(2, 1).
        KoFormSettei(0, 0) = Val(KankyoSettei(300))       '原基礎1A        F1A
        KoFormSettei(0, 1) = Val(KankyoSettei(301))       '原基礎1B        F1B
        KoFormSettei(1, 0) = Val(KankyoSettei(302))       '原基礎2A        F2A
        KoFormSettei(1, 1) = Val(KankyoSettei(303))       '原基礎2B        F2B
        KoFormSettei(2, 0) = Val(KankyoSettei(304))       '原基礎3A        F3A
        KoFormSettei(2, 1) = Val(KankyoSettei(305))       '原基礎3B        F3B
        KoFormSettei(3, 0) = Val(KankyoSettei(306))       '原基礎4A        F4A
        KoFormSettei(3, 1) = Val(KankyoSettei(307))       '原基礎4B        F4B
        KoFormSettei(4, 0) = Val(KankyoSettei(308))       '原基礎5A        F5A
        KoFormSettei(4, 1) = Val(KankyoSettei(309))       '原基礎5B        F5B
        KoFormSettei(5, 0) = Val(KankyoSettei(310))       '原基礎6A        F6A
        KoFormSettei(5, 1) = Val(KankyoSettei(311))       '原基礎6B        F6B
        Exit Sub
Err_routin:
        MessageBox.Show("環境設定の読込に不具合が生じました。" & vbCr & vbCr & _
                      "環境設定の内容を削除し、デフォルトの状態で起動するように" & vbCr & _
                      "しましょう。" & vbCr & vbCr & "「ファイル」の「環境設定削除」より操作可能", "環境設定読込", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
    End Sub
    '-----------------------------------------------
    '確認読込操作
    Private Sub フォルダ確認ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles フォルダ確認１ToolStripMenuItem.Click, フォルダ確認２ToolStripMenuItem.Click
        ' Tag is read late-bound. Only 1 and 2 show an information message, but every tag value is
        ' still copied into SelectKabeNo and passed on to 確認読込操作 through that shared field.
        Select Case sender.tag
            Case Is = 1
                MessageBox.Show("耐震診断Converter5の起動フォルダの内容を表示します。" & vbCr & _
                                vbCr & _
                                "他のことはできません。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Case Is = 2
                MessageBox.Show("デフォルトＤＡＴＡフォルダの内容を表示します。" & vbCr & _
                                vbCr & _
                                "他のことはできません。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Select
        SelectKabeNo = sender.tag
        確認読込操作()
        HozonTime = 0
        Panel設計概要.Select()
    End Sub

    Private Sub 終了ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 終了ToolStripMenuItem.Click
        Me.Close()
    End Sub

    Private Sub 壁重複整理ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 壁重複整理ToolStripMenuItem.Click
        ' The dialog defaults to No (Button2), so pressing Enter cancels the tidy-up.
        If MessageBox.Show("壁が重複している場合、ＤＡＴＡを整理します。" & vbCr & _
                           vbCr & _
                           "方法は、後から入力した壁が、削除されます。" & vbCr & _
                           vbCr & _
                           "よろしいですか？", "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If
        Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        ' KabeJuhukuChk stays True only while data tidying, floor-area calculation and redraw run,
        ' and it is cleared afterwards. The per-floor counts are read only after these calls
        ' return.
        KabeJuhukuChk = True
        Call DataSeiri()
        Call YukaMensekiSantei()
        Call GamenSaihyoji()
        KabeJuhukuChk = False
        Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
        ' Zero on all three floors gives one summary message. Otherwise each floor with a positive
        ' count gets its own message.
        If JuhukukabeMaisu1 = 0 And JuhukukabeMaisu2 = 0 And JuhukukabeMaisu3 = 0 Then
            MessageBox.Show("耐力壁は、重複していません。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
        Else
            If JuhukukabeMaisu1 > 0 Then
                MessageBox.Show("１階耐力壁が、重複していましたので、" & vbCr & _
                                JuhukukabeMaisu1 & "　箇所、削除しました。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
            End If
            If JuhukukabeMaisu2 > 0 Then
                MessageBox.Show("２階耐力壁が、重複していましたので、" & vbCr & _
                                JuhukukabeMaisu2 & "　箇所、削除しました。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
            End If
            If JuhukukabeMaisu3 > 0 Then
                MessageBox.Show("３階耐力壁が、重複していましたので、" & vbCr & _
                                JuhukukabeMaisu3 & "　箇所、削除しました。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
            End If
        End If
    End Sub

    Private Sub 開くToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 開くToolStripMenuItem.Click, ToolStrip開く.Click
        ' FileChk 1 marks an open; the save-as handler sets 2 before its own shared routine.
        FileChk = 1
        Call 読込操作()
        HozonTime = 0
        Panel設計概要.Select()
    End Sub
    '----------------------------------------------------
    '保存バックデータ読込
    Private Sub 保存ＤＡＴＡ読込ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 保存ＤＡＴＡ読込ToolStripMenuItem.Click
        ' The array must keep the same 36001-element shape and offsets as in 読込バックデータ保存 so that
        ' FileGet lines up with what FilePut wrote.
        Dim GENArray(36000) '1500+1000+1000
        Dim ii As Integer, JJ As Integer
        Dim readmode As String
        Dim readmode2 As String

        readmode = ""
        readmode2 = ""
        '読込Datnファイル名設定
        readmode = KihonFolder & "\" & "WorkBack" & ".Datn"
        ' Dir returns an empty string when the backup file does not exist, and the load stops
        ' before any table is touched.
        readmode2 = Dir(readmode)
        If readmode2 = "" Then
            MessageBox.Show("保存されているバックデータが、ありません。", "読込エラー", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        fileNO = FreeFile()
        FileOpen(fileNO, readmode, OpenMode.Binary, OpenAccess.Read)
        FileGet(fileNO, GENArray)
        FileClose(fileNO)
        ' Counts are at slots 20–22. The tables begin at 110, 10210 and 10310. Example:
        ' DxfData2(3, 4) comes from 10200 + 30 + 4 = 10234, and table 1 ends at 10109, before
        ' table 2 begins.
        DxfData1count = GENArray(20)
        DxfData2count = GENArray(21)
        DxfData3count = GENArray(22)
        For ii = 1 To 1000
            For JJ = 0 To 9
                DxfData1(ii, JJ) = GENArray(100 + (ii * 10) + JJ)
                DxfData2(ii, JJ) = GENArray(10200 + (ii * 10) + JJ)
                DxfData3(ii, JJ) = GENArray(20300 + (ii * 10) + JJ)
            Next
        Next
        Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
        一般表示ToolStripMenuItem.Checked = False
        一般バックデータ表示ToolStripMenuItem.Checked = False
        バックデータ表示ToolStripMenuItem.Checked = True
        ' These menu items are shown here and hidden again by 読込バックデータ破棄, so their visibility
        ' follows whether back data is loaded.
        ToolStripSeparator27.Visible = True
        一般表示ToolStripMenuItem.Visible = True
        一般バックデータ表示ToolStripMenuItem.Visible = True
        バックデータ表示ToolStripMenuItem.Visible = True
        外周ライン外削除確認ToolStripMenuItem.Visible = True
        ' Pending window messages are processed so the menu changes take effect before the panels
        ' are enabled and the screen is redrawn.
        Application.DoEvents()
        ' The upper/lower floor panel is enabled only when Kaidate is positive, and it is left as
        ' is otherwise.
        If Kaidate > 0 Then
            Panel上下階枠.Enabled = True
        End If
        原点移動ToolStripMenuItem.Enabled = True
        データ２点移動ToolStripMenuItem.Enabled = True
        GamenSaihyoji()
    End Sub

    '-----------------------------------
    Private Sub 読込バックデータ破棄ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 読込バックデータ破棄ToolStripMenuItem.Click
        ' Back data counts as present when any of the three counts is non-zero. The same test
        ' guards the save below.
        If DxfData1count = 0 And DxfData2count = 0 And DxfData3count = 0 Then
            MessageBox.Show("破棄するバックデータが、ありません。", "確認", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        Else
            If MessageBox.Show("読み込んだバックデータを、破棄します。" & vbCr & vbCr & "よろしいですか？", "読込バックデータ破棄", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.No Then
                Exit Sub
            End If
            ' Only the counts are zeroed and the table contents stay in memory, so anything that
            ' reads DxfData treats the counts as the number of valid rows.
            DxfData1count = 0
            DxfData2count = 0
            DxfData3count = 0
            一般表示ToolStripMenuItem.Checked = True
            一般バックデータ表示ToolStripMenuItem.Checked = False
            バックデータ表示ToolStripMenuItem.Checked = False
            ToolStripSeparator27.Visible = False
            一般表示ToolStripMenuItem.Visible = False
            一般バックデータ表示ToolStripMenuItem.Visible = False
            バックデータ表示ToolStripMenuItem.Visible = False
            外周ライン外削除確認ToolStripMenuItem.Visible = False
            GamenSaihyoji()
        End If
    End Sub
    '-----------------------------------
    Private Sub 読込バックデータ保存ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 読込バックデータ保存ToolStripMenuItem.Click
        ' The layout matches the loader: a header in slots 0, 1, 5 and 6, counts in slots 20–22,
        ' and the three 1000×10 tables from 110, 10210 and 10310.
        Dim GENArray(36000) '追加1500+1000+1000+20000
        Dim ii As Integer, JJ As Integer
        Dim writeFILEname As String
        Dim OtherDir As String
        writeFILEname = "" : OtherDir = ""
        ' CkHASP is reset to 0 before any check, so it is cleared even when there is nothing to
        ' save.
        CkHASP = 0
        If DxfData1count = 0 And DxfData2count = 0 And DxfData3count = 0 Then
            MessageBox.Show("保存するバックデータが、ありません。", "確認", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        GENArray(0) = "耐震診断Converter5 BackData" 'ヘッダとファイル種取得
        GENArray(1) = VERSION
        GENArray(5) = "tallavel_a_d_o"
        GENArray(6) = "Copyright(C) Fendetec_Lorritec"
        GENArray(20) = DxfData1count
        GENArray(21) = DxfData2count
        GENArray(22) = DxfData3count
        For ii = 1 To 1000
            For JJ = 0 To 9
                GENArray(100 + (ii * 10) + JJ) = DxfData1(ii, JJ)
                GENArray(10200 + (ii * 10) + JJ) = DxfData2(ii, JJ)
                GENArray(20300 + (ii * 10) + JJ) = DxfData3(ii, JJ)
            Next
        Next
        writeFILEname = KihonFolder & "\" & "WorkBack" & ".Datn"
        OtherDir = Dir(writeFILEname) ''ファイル名存在確認
        ' Any existing backup is deleted first so the binary write starts from an empty file.
        ' FozonHenkoChk2 only chooses between System.IO.File.Delete and Kill.
        If OtherDir <> "" Then '存在
            If FozonHenkoChk2 = True Then
                System.IO.File.Delete(writeFILEname)
            Else
                Kill(writeFILEname)
            End If
        End If
        fileNO = FreeFile()
        FileOpen(fileNO, writeFILEname, OpenMode.Binary, OpenAccess.Write)
        FilePut(fileNO, GENArray)
        FileClose(fileNO)
        Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
        MessageBox.Show("バックデータの保存が、完了しました。", "確認", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub
    Private Sub 上書き保存ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 上書き保存ToolStripMenuItem.Click, ToolStrip保存.Click
        ' Saving is allowed only for these three pairings of foundation type and specification.
        ' The empty branches accept the combination, and only the Else stops the save.
        If Radio基礎1.Checked = True And Radio基礎鉄筋１.Checked = True Then
        ElseIf Radio基礎2.Checked = True And (Radio基礎鉄筋２.Checked = True Or Radio基礎無筋１.Checked = True Or Radio基礎無筋２.Checked = True Or Radio基礎玉石１.Checked = True) Then
        ElseIf Radio基礎3.Checked = True And (Radio基礎無筋３.Checked = True Or Radio基礎玉石２.Checked = True Or Radio基礎その他.Checked = True) Then
        Else
            MessageBox.Show("基礎仕様と、基礎形式で、違いが生じています。" & vbCr & vbCr & "保存を中止します。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        ' When the overview toolbar item is checked, GaiyoSettei3 runs before 階上ＤＡＴＡ削除 and the
        ' save, so both act on the data it sets.
        If ToolStrip概要.Checked = True Then
            GaiyoSettei3() 'sta 20150126
        End If
        Call 階上ＤＡＴＡ削除()
        Call 上書保存操作()
        HozonTime = 0
        If ToolStrip概要.Checked = True Then
            ' Focus goes back to the panel of the selected tab (0, 1 or 2). Any other index leaves
            ' focus where it is.
            If TabControl1.SelectedIndex = 0 Then
                Panel設計概要.Select()
            ElseIf TabControl1.SelectedIndex = 1 Then
                Panel2.Select()
            ElseIf TabControl1.SelectedIndex = 2 Then
                Panel3.Select()
            End If
        End If
    End Sub
    '20160615
    Private Sub 名前を付けて保存ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 名前を付けて保存ToolStripMenuItem.Click
        ' The foundation check is the same as in 上書き保存, so a mismatch also blocks saving under a
        ' new name.
        If Radio基礎1.Checked = True And Radio基礎鉄筋１.Checked = True Then
        ElseIf Radio基礎2.Checked = True And (Radio基礎鉄筋２.Checked = True Or Radio基礎無筋１.Checked = True Or Radio基礎無筋２.Checked = True Or Radio基礎玉石１.Checked = True) Then
        ElseIf Radio基礎3.Checked = True And (Radio基礎無筋３.Checked = True Or Radio基礎玉石２.Checked = True Or Radio基礎その他.Checked = True) Then
        Else
            MessageBox.Show("基礎仕様と、基礎形式で、違いが生じています。" & vbCr & vbCr & "保存を中止します。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        If ToolStrip概要.Checked = True Then
            GaiyoSettei3() 'sta 20150126
        End If
        Call 階上ＤＡＴＡ削除()
        ' FileChk 2 marks a save-as for 名前保存操作, as opposed to the 1 set when opening.
        FileChk = 2
        Call 名前保存操作()
        HozonTime = 0
        If ToolStrip概要.Checked = True Then
            If TabControl1.SelectedIndex = 0 Then
                Panel設計概要.Select()
            ElseIf TabControl1.SelectedIndex = 1 Then
                Panel2.Select()
            ElseIf TabControl1.SelectedIndex = 2 Then
                Panel3.Select()
            End If
        End If
        '20160615
        BukenName = ""
        Me.Text = "耐震診断Converter5"
        Me.Text = Me.Text & "　　" & FileName
    End Sub
End Class
