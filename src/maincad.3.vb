' Sets up the main drawing window when the form loads. It keeps a launch counter file in the temp
' folder, reads the settings, places controls at fixed pixel positions, fills the room-name list
' and three owner-drawn combo boxes, and starts a new drawing. Five startup notices are each shown
' only while their KankyoSettei counter is below 3. When a command-line argument names a .tv5
' file, a hidden lock file beside it decides whether the file opens normally, by force or
' read-only, and the file's folder then becomes DATADRIVE. Refused or cancelled opens jump to
' EEEFL1 to finish the layout, while IWA_END11 closes the form.
Imports System.IO
Imports System.Drawing.Drawing2D
Imports System.Math

Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    Private Sub maincad_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Dim YomikomiFileName1$ = ""
        Dim FolderChk2$ = ""
        Dim KosinFolder2$ = ""
        Dim YomikomiFileName2$
        Dim fcl%
        Dim spacei%
        Dim KidoTime1 As Date
        Dim j%

        ' Any runtime error from here to the end is skipped and the next statement runs, so a
        ' failed file read, copy or delete does not stop the form from loading.
        On Error Resume Next
        HyojiGamenH = Screen.PrimaryScreen.Bounds.Height
        HyojiGamenW = Screen.PrimaryScreen.Bounds.Width
        ' Datechk is taken once, and the counter file's age is measured against it below.
        Datechk = Now
        ' While any process named WeldaVia is listed, the launch counter file is kept. Otherwise it
        ' is deleted and the counts below restart at 1. Both delete branches remove the same file.
        For Each ppp1 As Process In System.Diagnostics.Process.GetProcesses()
            If (ppp1.ProcessName = "WeldaVia") Then
                GoTo JIKANSETTEIY1
            End If
        Next
        If Not Dir(TempPath & "VELRAVEL5KidoPCdai.DAT") = "" Then
            If FozonHenkoChk2 Then
                File.Delete(TempPath & "VELRAVEL5KidoPCdai.DAT")
            ElseIf FozonHenkoChk2 Then
                File.Delete(TempPath & "VELRAVEL5KidoPCdai.DAT")
            Else
                Kill(TempPath & "VELRAVEL5KidoPCdai.DAT")
            End If
        End If
JIKANSETTEIY1:

        ' DateDiff with "d" counts calendar-day boundaries, not 24-hour spans. A file created at
        ' 23:50 and checked at 00:10 gives 1 and is deleted. Abs is needed because the creation
        ' time is the earlier date, which makes the raw difference negative.
        If Not Dir(TempPath & "VELRAVEL5KidoPCdai.DAT") = "" Then
            KidoTime1 = File.GetCreationTime(TempPath & "VELRAVEL5KidoPCdai.DAT")
            If FozonHenkoChk2 Then
                If Abs(DateDiff("d", Datechk, KidoTime1)) >= 1 Then
                    File.Delete(TempPath & "VELRAVEL5KidoPCdai.DAT")
                End If
            Else
                If Abs(DateDiff("d", Datechk, KidoTime1)) >= 1 Then
                    Kill(TempPath & "VELRAVEL5KidoPCdai.DAT")
                End If
            End If
        End If
        ' Both counters are read as the first two lines, raised by one and written back. When the
        ' file is gone, whether it never existed or was just deleted, both restart at 1, so a file
        ' of 4 and 10 becomes 5 and 11.
        If Not Dir(TempPath & "VELRAVEL5KidoPCdai.DAT") = "" Then
            fileNO = FreeFile()
            FileOpen(fileNO, TempPath & "VELRAVEL5KidoPCdai.DAT", OpenMode.Input) 'Fileopen
            KidoPCdai = LineInput(fileNO)
            KidoPCdaiTotalNo = LineInput(fileNO)
            FileClose(fileNO)
            KidoPCdai = KidoPCdai + 1
            KidoPCdaiTotalNo = KidoPCdaiTotalNo + 1
        Else
            KidoPCdai = 1
            KidoPCdaiTotalNo = 1
        End If
        ' Output mode recreates the file each time, so a deleted file reappears with a new
        ' creation time and starts the one-day age window again.
        fileNO = FreeFile()
        FileOpen(fileNO, TempPath & "VELRAVEL5KidoPCdai.DAT", OpenMode.Output) 'Fileopen
        PrintLine(fileNO, KidoPCdai)
        PrintLine(fileNO, KidoPCdaiTotalNo)
        FileClose(fileNO)


        KankyoDataChk = True

        'バージョンを表示する。
        VERSION = "Ver 1.09"
        VERSIONSUB = "h"

        'ホスト名を求める。
        Hostname = System.Net.Dns.GetHostName()

        ' PTypeChk is fixed to 4 here, which makes the Pswkakunin branch below run unless a call
        ' in between changes it.
        PTypeChk = 4 ' 通常使用 
        Dim EnterForm = New Start()
        With EnterForm
            .Show()
            .Refresh()
            .Close() ' これを行わないと，この行でフリーズする
            .Dispose() ' これを行わないと，フォームが残る
        End With

        MojiA()
        MojiB()
        MojiC()
        Pswhenkan()

        Me.Width = 860
        Me.Height = 700
        'フォームの初期設定値
        Me.MinimumSize = New Size(100, 100)
        ' The layout values assume the 860 by 700 form size set just above. GroupBox2 is stacked
        ' directly under GroupBox1, and its top works out to 49 + 84 = 133.
        Me.GroupBox1.Left = 9
        Me.GroupBox1.Top = 49
        Me.GroupBox1.Height = 84

        Me.GroupBox2.Left = 9
        Me.GroupBox2.Top = Me.GroupBox1.Top + Me.GroupBox1.Height
        Me.GroupBox2.Width = 55
        Me.GroupBox2.Height = 130
        Me.Panel座標面積.Left = 75
        Me.Panel座標面積.Top = 55
        Me.Panel座標面積.Width = 765
        Me.Panel座標面積.Height = 21

        Me.main_bord.Left = 75
        Me.main_bord.Top = 78
        Me.main_bord.Width = 765
        Me.main_bord.Height = 555
        Me.List室名一覧.Left = 4
        Me.List室名一覧.Width = 68

        Me.TabControl1.Top = 55
        Me.TabControl1.Width = 850
        Me.TabControl1.Height = 600
        ' With the form at 860 and the tab control at 850, the left edge is (860 - 850) / 2 - 7 =
        ' -2.
        Me.TabControl1.Left = CInt(Int((Me.Width - Me.TabControl1.Width) / 2 - 7))

        Me.Panel設計概要.Left = 0
        Me.Panel設計概要.Top = 0
        Me.Panel設計概要.Width = 820
        Me.Panel設計概要.Height = 530
        Me.Panel設計概要.BackColor = Color.Transparent

        Me.Panel進捗.Left = CInt(Int((Me.Width - Me.Panel進捗.Width) / 2 - 3))
        Me.Panel進捗.Top = CInt(Int((Me.Height - Me.Panel進捗.Height) / 2))

        ' The buttons form a two-column grid with rows 23 pixels apart, from 102 to 194. Buttons
        ' 11 to 20 and A to T share the same cells at left 4 and 27, so the sets overlap. Buttons
        ' 01 to 10 only have their rows set here.
        Me.RadioButton壁01.Top = 102
        Me.RadioButton壁02.Top = 102
        Me.RadioButton壁03.Top = 125
        Me.RadioButton壁04.Top = 125
        Me.RadioButton壁05.Top = 148
        Me.RadioButton壁06.Top = 148
        Me.RadioButton壁07.Top = 171
        Me.RadioButton壁08.Top = 171
        Me.RadioButton壁09.Top = 194
        Me.RadioButton壁10.Top = 194
        Me.RadioButton壁11.Top = 102
        Me.RadioButton壁12.Top = 102
        Me.RadioButton壁13.Top = 125
        Me.RadioButton壁14.Top = 125
        Me.RadioButton壁15.Top = 148
        Me.RadioButton壁16.Top = 148
        Me.RadioButton壁17.Top = 171
        Me.RadioButton壁18.Top = 171
        Me.RadioButton壁19.Top = 194
        Me.RadioButton壁20.Top = 194

        Me.RadioButton壁11.Left = 4
        Me.RadioButton壁12.Left = 27
        Me.RadioButton壁13.Left = 4
        Me.RadioButton壁14.Left = 27
        Me.RadioButton壁15.Left = 4
        Me.RadioButton壁16.Left = 27
        Me.RadioButton壁17.Left = 4
        Me.RadioButton壁18.Left = 27
        Me.RadioButton壁19.Left = 4
        Me.RadioButton壁20.Left = 27

        Me.RadioButton特殊A.Left = 4
        Me.RadioButton特殊B.Left = 27
        Me.RadioButton特殊C.Left = 4
        Me.RadioButton特殊D.Left = 27
        Me.RadioButton特殊E.Left = 4
        Me.RadioButton特殊F.Left = 27
        Me.RadioButton特殊G.Left = 4
        Me.RadioButton特殊H.Left = 27
        Me.RadioButton特殊I.Left = 4
        Me.RadioButton特殊J.Left = 27
        Me.RadioButton特殊K.Left = 4
        Me.RadioButton特殊L.Left = 27
        Me.RadioButton特殊M.Left = 4
        Me.RadioButton特殊N.Left = 27
        Me.RadioButton特殊O.Left = 4
        Me.RadioButton特殊P.Left = 27
        Me.RadioButton特殊Q.Left = 4
        Me.RadioButton特殊R.Left = 27
        Me.RadioButton特殊S.Left = 4
        Me.RadioButton特殊T.Left = 27

        Me.RadioButton特殊A.Top = 102
        Me.RadioButton特殊B.Top = 102
        Me.RadioButton特殊C.Top = 125
        Me.RadioButton特殊D.Top = 125
        Me.RadioButton特殊E.Top = 148
        Me.RadioButton特殊F.Top = 148
        Me.RadioButton特殊G.Top = 171
        Me.RadioButton特殊H.Top = 171
        Me.RadioButton特殊I.Top = 194
        Me.RadioButton特殊J.Top = 194
        Me.RadioButton特殊K.Top = 102
        Me.RadioButton特殊L.Top = 102
        Me.RadioButton特殊M.Top = 125
        Me.RadioButton特殊N.Top = 125
        Me.RadioButton特殊O.Top = 148
        Me.RadioButton特殊P.Top = 148
        Me.RadioButton特殊Q.Top = 171
        Me.RadioButton特殊R.Top = 171
        Me.RadioButton特殊S.Top = 194
        Me.RadioButton特殊T.Top = 194
        Me.RadioButton梁配置.Top = 33
        Me.RadioButton梁配置.Left = 27

        ' ツールバーアイコン
        Me.ToolStrip概要.Image = My.Resources.Settei2
        Me.ToolStrip１階.Image = My.Resources.K1f1
        Me.ToolStrip２階.Image = My.Resources.K2f1
        Me.ToolStrip３階.Image = My.Resources.K3f1
        ' In the "\" form the file dialogs hand over, so DATADRIVE can be compared with it.
        KihonFolder = Replace(My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\WeldaVia", "/", "\")

        ' The Documents subfolder is created on first run so that the copies and the default data
        ' folder below have somewhere to go.
        If Directory.Exists(KihonFolder) Then
        Else
            Directory.CreateDirectory(KihonFolder)
        End If
        Application.DoEvents()
        Siyoban = ""
        If PTypeChk = 4 Then
            Call Pswkakunin() '確認用！！
        End If

        ' When the settings file is missing, 初期環境設定 runs; otherwise 環境設定ファイル runs. 環境設定読込 runs in
        ' both cases, and the values it reads (DATADRIVE, SitumeiHyoHaba, GyokanChk, KankyoSettei)
        ' are used from here on.
        If Dir(KihonFolder & "\耐震診断Con.dat") = "" Then
            初期環境設定()
        Else
            環境設定ファイル()
        End If
        環境設定読込()

        ' A saved data folder that no longer exists, such as an unconnected network drive, falls
        ' back to the WeldaVia folder under Documents.
        If Directory.Exists(DATADRIVE) Then

        Else
            MessageBox.Show("設定されていたドライブ・フォルダが、見つかりません。" & vbCr & _
                            "ネットワークドライブの場合、そのドライブに接続されていません。" & vbCr & _
                            vbCr & _
                            "デフォルトのフォルダに変更します。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            DATADRIVE = KihonFolder
        End If

        '室名一覧
        If SitumeiHyoHaba = 3 Then
            List室名一覧.Width = 68
        ElseIf SitumeiHyoHaba = 4 Then
            List室名一覧.Width = 78
        ElseIf SitumeiHyoHaba = 5 Then
            List室名一覧.Width = 89
        ElseIf SitumeiHyoHaba = 6 Then
            List室名一覧.Width = 100
        End If
        ' Owner drawing with a fixed 17-pixel item height is what gives the wider line spacing
        ' that a later notice mentions.
        If GyokanChk = True Then
            List室名一覧.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
            List室名一覧.ItemHeight = 17
        Else
            List室名一覧.DrawMode = System.Windows.Forms.DrawMode.Normal
        End If
        ' The list is cleared before the two list files are read, so their items are not
        ' duplicated. A blank entry is always added last.
        List室名一覧.Items.Clear()
        Call 室名一覧ファイル１()
        Call 室名一覧ファイル２()
        List室名一覧.Items.Add("")

        ' All three combo boxes share the Combo屋根仕様_DrawItem handler. They need OwnerDrawFixed
        ' mode for that handler to be called.
        Combo屋根仕様.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Combo屋根仕様.ItemHeight = 17
        AddHandler Combo屋根仕様.DrawItem, AddressOf Combo屋根仕様_DrawItem
        Combo壁仕様.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Combo壁仕様.ItemHeight = 17
        AddHandler Combo壁仕様.DrawItem, AddressOf Combo屋根仕様_DrawItem
        Combo築年数.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Combo築年数.ItemHeight = 17
        AddHandler Combo築年数.DrawItem, AddressOf Combo屋根仕様_DrawItem


        Combo屋根仕様.Items.Add("石綿ｽﾚｰﾄ板")
        Combo屋根仕様.Items.Add("鉄板葺等")
        Combo屋根仕様.Items.Add("桟瓦葺等")
        Combo屋根仕様.Items.Add("土葺瓦屋根等")
        Combo屋根仕様.Items.Add("その他")
        Combo壁仕様.Items.Add("ﾗｽﾓﾙﾀﾙ外壁＋ボード内壁")
        Combo壁仕様.Items.Add("土塗外壁＋ボード内壁")
        Combo壁仕様.Items.Add("土塗壁(外壁、内壁とも)")
        Combo壁仕様.Items.Add("その他")
        Combo築年数.Items.Add("西暦")
        Combo築年数.Items.Add("平成")
        Combo築年数.Items.Add("昭和")
        Combo築年数.Items.Add("大正")
        Combo築年数.Items.Add("明治")
        Combo築年数.Items.Add("不明")

        ' Pass 1 handles one element file and pass 2 the other. A file is copied from the program
        ' folder only when it exists there and is missing from the Documents subfolder, so a copy
        ' already there is never overwritten.
        For fcl = 1 To 2
            If fcl = 1 Then
                FolderChk2 = "\芯要素.txt"
            End If
            If fcl = 2 Then
                FolderChk2 = "\外面要素.txt"
            End If

            If Dir(Application.StartupPath & FolderChk2) = "" Then
            Else
                If Dir(KihonFolder & FolderChk2) = "" Then
                    System.IO.File.Copy(Application.StartupPath & FolderChk2, KihonFolder & FolderChk2, True)
                End If
            End If
        Next fcl
        Call 読込記録読込()
        GamenSaihyojiChk = False
        Saisyo1Chk = False
        KabeJuhukuChk = False
        SaisyoScaleChk = False
        YomikomiFormChk = False
        HozonCHK = False

        List室名一覧.Visible = False
        ' 0.033 is the starting scale used by FileNew. The same value comes out of the formula
        ' further down when HyojunBairitu is 2.
        scaleFactor = 0.033
        Call FileNew()
        JikuHyoji = 4
        TabControl1.Focus()
        NyuryokuJoutai2 = ""
        NyuryokuJoutai3 = ""
        NyuryokuJoutai4 = ""


        Panel設計概要.Visible = True
        If PTypeChk = 1 Then
            MessageBox.Show("体験版の制限について" & vbCr & vbCr & _
            "１．体験版の日数制限は、ありません。" & vbCr & _
            "２．DATAの保存は、できます。" & vbCr & _
            "３．WEE2012へＤＡＴＡ出力は、できません。" & vbCr & _
            "４．耐震診断ConverterⅢのDATAは、読込可能です。" & vbCr, "体験版の制限", CType(MessageBoxButtons.OK, MessageBoxButtons), CType(MessageBoxIcon.Exclamation, MessageBoxIcon))

        End If
        ' Each notice keeps a counter in its KankyoSettei slot. While the counter is below 3, it
        ' is raised by one, saved, and the notice shows how many more times it will appear. A
        ' stored 0 becomes 1 and the notice reads 3 - 1 = 2. After the third showing the counter
        ' is 3 and the notice stops. Cancel stores 5, which also stops it.
        If Val(KankyoSettei(468)) < 3 Then
            spacei = Val(KankyoSettei(468))
            ' This notice appears only while at least one of the two text-direction flags is off.
            ' Yes turns both flags on and sets slots 59 and 60 to 1. No changes nothing but the
            ' counter.
            If NanameMojiHyojiChk = False Or YkabeMojiHyojiChk = False Then
                spacei = spacei + 1
                KankyoSettei(468) = spacei
                Select Case MessageBox.Show("壁入力画面で、壁耐力等の表示を" & vbCr & _
                                        "壁の方向に沿った内容に変更します。" & vbCr & _
                                        "今後は、これを標準とします。" & vbCr & vbCr & _
                                        "よろしいですか？" & vbCr & vbCr & _
                                        "支障がある場合は、" & vbCr & _
                                        "環境設定「グリッド・図面」" & vbCr & _
                                        "「壁倍率文字の方向」" & vbCr & _
                                        "でも変更できます。" & vbCr & vbCr & _
                                        "あと " & 3 - spacei & " 回表示します。" & vbCr & vbCr & _
                                        "表示しなくてよい場合は、「キャンセル」" & vbCr & _
                                        "して下さい。", "文字表示", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
                    Case DialogResult.Yes
                        NanameMojiHyojiChk = True
                        KankyoSettei(59) = 1
                        YkabeMojiHyojiChk = True
                        KankyoSettei(60) = 1
                    Case DialogResult.No

                    Case Else
                        KankyoSettei(468) = 5 'チェック
                End Select
            End If
        End If

        ' The remaining four notices follow the same pattern with OK and Cancel. OK keeps the
        ' raised counter, and Cancel stores 5.
        If Val(KankyoSettei(467)) < 3 Then
            spacei = Val(KankyoSettei(467))
            spacei = spacei + 1
            KankyoSettei(467) = spacei
            If MessageBox.Show("Windows10以前の「デスクトップのカスタマイズ」で、" & vbCr & _
                               "文字表示を大きくされている場合、" & vbCr & _
                               "操作途中ですべて表示できないフォームが" & vbCr & _
                               "現れます。" & vbCr & vbCr & _
                               "操作に困る場合は、カスタマイズを、" & vbCr & _
                               "規定（100%）に戻して下さい。" & vbCr & vbCr & _
                               "あと " & 3 - spacei & " 回表示します。" & vbCr & vbCr & _
                               "表示しなくてよい場合は、「キャンセル」" & vbCr & _
                               "して下さい。", "注意", MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1) = DialogResult.OK Then
            Else
                KankyoSettei(467) = 5 'チェック
            End If
        End If

        If Val(KankyoSettei(465)) < 3 Then
            spacei = Val(KankyoSettei(465))
            spacei = spacei + 1
            KankyoSettei(465) = spacei
            If MessageBox.Show("Windows10で画面表示を、125%以上に設定している場合、" & vbCr & _
                               "床・壁等の入力で、マウスの指示が予定外に表示されます。" & vbCr & vbCr & _
                               "「環境設定」「Windows画面表示」で変更すると、" & vbCr & _
                               "予定の位置に表示されます。" & vbCr & _
                               "ディスプレイの種類により、この補正ができない場合もあります。" & vbCr & vbCr & _
                               "その他のWindowsでは、有効でないと思われます。" & vbCr & vbCr & _
                               "あと " & 3 - spacei & " 回表示します。" & vbCr & vbCr & _
                               "表示しなくてよい場合は、「キャンセル」して下さい。" & vbCr & vbCr & _
                               "この内容は、「ヘルプ」でも、確認可能です。", "注意", MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1) = DialogResult.OK Then
            Else
                KankyoSettei(465) = 5 'チェック
            End If
        End If

        If Val(KankyoSettei(496)) < 3 Then
            spacei = Val(KankyoSettei(496))
            spacei = spacei + 1
            KankyoSettei(496) = spacei
            If MessageBox.Show("今回作成するデータは、Wee2012 Ver1.2.0 のものです。" & vbCr & vbCr & _
                                "Wee2012  Ver2 以上で使用する場合、" & vbCr & _
                                "「Wee2012データ出力」で表示される注意書きを" & vbCr & _
                                "よく読んでください。" & vbCr & vbCr & _
                                "あと " & 3 - spacei & " 回表示します。" & vbCr & _
                                "表示しなくてよい場合は、「キャンセル」して下さい。", "注意", MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1) = DialogResult.OK Then
            Else
                KankyoSettei(496) = 5 'チェック
            End If
        End If

        If Val(KankyoSettei(466)) < 3 Then
            spacei = Val(KankyoSettei(466))
            spacei = spacei + 1
            KankyoSettei(466) = spacei
            If MessageBox.Show("床入力画面の室名リストで行間を広くしています。" & vbCr & _
                               "室名が３文字を超えている場合、表示が乱れる場合があります。" & vbCr & vbCr & _
                               "環境設定「DATA・Printer」の「床入力図室名リスト」の" & vbCr & _
                               "チェック有無で、変更できます。" & vbCr & vbCr & _
                               "あと " & 3 - spacei & " 回表示します。" & vbCr & _
                               "表示しなくてよい場合は、「キャンセル」して下さい。", "情報", MessageBoxButtons.OKCancel, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1) = DialogResult.OK Then
            Else
                KankyoSettei(466) = 5 'チェック
            End If
        End If

        Panel設計概要.Select()
        GamenHyojiChk = False
        KanrenFileName = ""
        ' Each argument overwrites the previous one, so only the last command-line argument is
        ' opened. A "/" path of this host is handed on with "\", which the code below splits.
        For Each arg As String In My.Application.CommandLineArgs

            ' Each argument is also written to the console output.
            Console.WriteLine(arg)
            KanrenFileName = Replace(arg, "/", "\")


        Next arg


        If KanrenFileName <> "" Then
            ' Opening a file uses the configured scale instead of the default. A HyojunBairitu of
            ' 2 gives 2 * 0.005 + 0.023 = 0.033.
            scaleFactor = HyojunBairitu * 0.005 + 0.023
            GentenX = 0
            GentenY = 0
            ToolStrip概要.Checked = False
            ToolStrip１階.Checked = False
            ToolStrip２階.Checked = False
            ToolStrip３階.Checked = False
            ' Only the last three characters are compared, lower-cased, so "plan.TV5" is accepted
            ' and any other ending shows the read error.
            If LCase(Strings.Right(KanrenFileName, 3)) = "tv5" Then
                'ファイルは tv5 です
                YomikomiFileName1 = KanrenFileName
                ' Each pass strips one folder. A path with 11 or more backslashes is refused as too deep,
                ' as in the open dialog. "C:\a\b\plan.tv5" needs three passes.
                For fcl = 1 To 11
                    If InStr(YomikomiFileName1, "\") > 0 Then
                        spacei = InStr(YomikomiFileName1, "\")
                        YomikomiFileName1 = Mid(YomikomiFileName1, spacei + 1)
                    Else
                        GoTo FFFL20
                    End If
                Next fcl
                MessageBox.Show("フォルダの階層が深すぎて、読込できません。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                GoTo EEEFL1
FFFL20:
                ' The lock file's name replaces the last three characters, so "C:\a\plan.tv5"
                ' becomes "C:\a\plan.$tv5". Dir is given the Hidden attribute so that it still
                ' finds the file after SetAttr hides it.
                YomikomiFileName = Strings.Left(KanrenFileName, Len(KanrenFileName) - 3)
                YomikomiFileName = YomikomiFileName & "$tv5"
                YomikomiFileName1 = Dir(YomikomiFileName, FileAttribute.Hidden)
                KIdoDate = Now.ToLongDateString
                KidoTime = Now.ToLongTimeString
                ' With no lock file, this PC writes its host name, date and time into a new one,
                ' hides it, and opens the drawing with HAYAIMONOGATI set to True.
                If YomikomiFileName1 = "" Then
                    FileOpen(1, YomikomiFileName, OpenMode.Output)
                    PrintLine(1, Hostname)
                    PrintLine(1, KIdoDate)
                    PrintLine(1, KidoTime)
                    FileClose(1)
                    SetAttr(YomikomiFileName, FileAttribute.Hidden)
                    '    ＰＣ名変更
                    HAYAIMONOGATI = True
                    KanriPCname = YomikomiFileName
                Else
                    ' 優先権 is called with YusenkenChk cleared first. If it comes back True, the
                    ' load jumps to IWA_END11 and the form closes.
                    YusenkenChk = False
                    優先権()
                    If YusenkenChk = True Then
                        GoTo IWA_END11
                    End If
                    ' When the host name equals ZZ(0), two confirmations are needed to force the
                    ' open, and both default to No. Otherwise the user is offered a read-only
                    ' open, and that branch sets HAYAIMONOGATI to False.
                    If Hostname = ZZ(0) Then
                        If MessageBox.Show("既に、このＰＣで、開いています。" & vbCr & vbCr & _
                                   "もし、先回不具合が有り、このＰＣで開いていない場合でも" & vbCr & _
                                   "表示される場合は、強制的に読み込むことができます。" & vbCr & vbCr & _
                                   "読み込みしますか？" & vbCr, "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.Yes Then
                            If MessageBox.Show("選択したファイルを、強制的に読み込みますか？" & vbCr, "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.Yes Then
                                HAYAIMONOGATI = True
                                KanriPCname = YomikomiFileName
                            Else
                                GoTo EEEFL1
                            End If
                        Else
                            GoTo EEEFL1
                        End If
                    ElseIf Hostname <> ZZ(0) Then
                        If MessageBox.Show("既に、" & ZZ(0) & "で、開いています。" & vbCr & vbCr & _
                                   "読込専用で、開きますか？" & vbCr & _
                                   "保存はできません。", "情報", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = DialogResult.Yes Then
                            HAYAIMONOGATI = False
                            KanriPCname = YomikomiFileName
                        Else
                            GoTo EEEFL1
                        End If
                    End If
                End If
                VELRAVEL3Chk = False
                Call data_read()
            Else
                MessageBox.Show("選択したファイルは、読み込みできません。", "読込エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
                GoTo EEEFL1
            End If
            ' DATADRIVE is rebuilt from the opened path, so the file's own folder replaces the
            ' saved data folder. For "C:\a\plan.tv5", the passes give "C:\" and then "C:\a\", then
            ' stop at "plan.tv5". Trimming the last character leaves "C:\a", and FileName becomes
            ' "plan.tv5". The depth check above keeps the backslashes within the 11 passes.
            DATADRIVE = ""
            YomikomiFileName2 = KanrenFileName
            RirekiName = KanrenFileName
            For fcl = 0 To 10
                If InStr(YomikomiFileName2, "\") > 0 Then
                    DATADRIVE = DATADRIVE & Strings.Left(YomikomiFileName2, InStr(YomikomiFileName2, "\"))
                    YomikomiFileName2 = Mid(YomikomiFileName2, InStr(YomikomiFileName2, "\") + 1)
                Else
                    Exit For
                End If
            Next fcl
            DATADRIVE = Strings.Left(DATADRIVE, Len(DATADRIVE) - 1)
            FileName = YomikomiFileName2
            'フォームのテキストを設定する。

            Me.Text = "耐震診断Converter5"
            ' The title becomes the fixed program name, two full-width spaces, and the opened
            ' file's name.
            Me.Text = Me.Text & "　　" & FileName

            Call 読込リスト作成()
            YukaMensekiSantei()
            ' After YukaMensekiSantei runs, the total at index Kaisu is shown with two decimals,
            ' so 52.3 appears as 52.30.
            Label壁量Ｘ.Text = Format(SumYukaMenseki(Kaisu), "0.00")
        End If
' Both a finished open and every refused or cancelled one continue from here. KanrenFileName is
' cleared so the argument is not used again.
EEEFL1:
        GroupBox1.SendToBack() '透明な面を表示（カーソルの為）
        TabControl1.SendToBack() '透明な面を表示（カーソルの為）
        KanrenFileName = ""
        ' The drop panel is sized from the form. With a width of 860, it is 830 wide and its left
        ' edge is Int((860 - 830) / 2) - 8 = 7. BringToFront places it above the tab control.
        Panelドラッグドロップ.Width = Me.Width - 30
        Panelドラッグドロップ.Height = TabControl1.Height
        Panelドラッグドロップ.Left = CInt(Int((Me.Width - Panelドラッグドロップ.Width) / 2) - 8)
        Panelドラッグドロップ.Top = 55
        Panelドラッグドロップ.BringToFront()


        ' The history list is loaded only when KOJIFOLDACount is above zero.
        If KOJIFOLDACount > 0 Then
            履歴リスト読込()
        End If


        表示座標範囲線表示ToolStripMenuItem.ToolTipText = "環境設定で設定した値で、" & vbCrLf & _
                                                   "建物の外に赤い点線を表示します。" & vbCrLf & _
                                                   "「編集」「表示座標範囲外DATA削除」" & vbCrLf & _
                                                   "で、対処できます。"
        建物外周３ｍ線表示ToolStripMenuItem.ToolTipText = "建物の外周を紫点線で表示します。" & vbCrLf & _
                                                "異常と思われる形状ならば、対処が必要です。"
        Me.Panel設計概要.Focus()


        ' Exit Sub keeps a normal load from falling into the close below.
        Exit Sub
IWA_END11:

        ' This point is reached only when 優先権 set YusenkenChk, and the whole form is then closed.
        Me.Close()

    End Sub
End Class
