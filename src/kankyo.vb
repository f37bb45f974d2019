' Environment-settings dialog that copies shared application settings into its controls, lets the
' user change them, and on confirmation writes them back to the shared variables, to the
' KankyoSettei array and to a binary file in KihonFolder. Load sets each control from its global,
' and the CheckedChanged handlers then give the selected option a light cyan background;
' KanSaisyoChk keeps code-driven changes during Load from raising the display-scale warning.
' However the form closes, FormClosing re-enables the main window's menus and panels and clears
' KankyoFormChk, which Load sets. The shared registry helpers find the shell command tied to a
' file extension under HKEY_CLASSES_ROOT. Load uses them to decide which of the register and
' unregister buttons for .tv5 files to enable, and those buttons create or delete the keys the
' helpers read.
Imports Microsoft.Win32 'これは追加するimport

Public Class kankyo
    Dim _tabPageManager As TabPageManager '<------(1)追記 TabPageManagerクラスのインスタンス
    Dim ItiohZoomBaiRitu
    Dim DfXJikumei
    Dim DfYJikumei
    Dim DfSinGenten
    Dim L1HasiraCHKDF As Boolean
    ''' <summary>
    ''' True only while Load is copying settings into the controls, so Radio表示_CheckedChanged skips
    ''' its display-scale warning for changes made by code.
    ''' </summary>
    Dim KanSaisyoChk As Boolean = False
    ''' <summary>
    ''' Set to 1 right after the display-scale warning is shown, and set back to 0 by the next
    ''' handler call that reaches the final branch.
    ''' </summary>
    Dim HyojiKaisu As Integer

    ' Function FindAssociatedCommand関数として定義する
    Public Shared Function FindAssociatedCommand(ByVal fileNameTyosa As String, ByVal extra As String) As String
        ' There are two lookup routes: a shell key directly under the extension, or a file type
        ' named by the extension key's default value. Example: when .tv5 has no shell subkey, as
        ' Button1 leaves it, the default value (ProductName plus ".0") is read, and the command
        ' under that key's shell\open\command comes back as a quoted executable path followed by
        ' "%1".
        Dim ext As String = System.IO.Path.GetExtension(fileNameTyosa)

        '先頭が「.」でなければ、ディスクドライブであるなどと判断
        If (ext.Length = 0 OrElse ext(0) <> "."c) Then
            ' A name without an extension, such as a folder or drive path, gives an empty string,
            ' which callers treat as no association.
            Return String.Empty
        End If

        'HKEY_CLASSES_ROOTにシェルを開くコマンドが登録されているかどうかに
        'よってファイルタイプを調べる方法を分ける
        If (ExistClassesRootKey(ext + "\shell")) Then
            '.hoge\shell以下にキーが存在する場合、\shellの規定値から情報を得る
            '=.hoge\shell\openVS\command\(省略時）の値から情報を得る
            Return GetShellCommandFromClassesRoot(ext, extra)
        Else
            '.hoge\shell以下にキーが存在しないか.hogeキーの下に
            'ファイルタイプを表す文字列の記録されているレジストリを.hogeキー
            '規定値から調べ、\shellの規定値からコマンドラインを得る。
            Dim str As String = GetDefaultValueFromClassesRoot(ext)
            ' An extension key with no default value names no file type, so there is nothing
            ' further to look up.
            If (str.Length = 0) Then
                Return String.Empty
            End If

            Return GetShellCommandFromClassesRoot(str, extra)
        End If
    End Function

    '指定されたフォーマットのコマンドを検索する（overload)
    Public Shared Function FindAssociatedCommand(ByVal fileNameTyosa As String) As String
        ' Passes "open" explicitly, so the default-verb lookup in GetShellCommandFromClassesRoot
        ' is not used.
        Return FindAssociatedCommand(fileNameTyosa, "open")
    End Function

    'HKEY_CLASSES_ROOTの下にキーが存在するかどうかを返す
    Private Shared Function ExistClassesRootKey(ByVal keyName As String) As Boolean
        ' The key is opened only to test that it exists and is closed at once, so no handle stays
        ' open.
        Dim regKey As RegistryKey = Registry.ClassesRoot.OpenSubKey(keyName)
        If (regKey Is Nothing) Then
            Return False
        Else
            regKey.Close()
            Return True
        End If
    End Function

    'HKEY_CLASSES_ROOTの下のキーの規定値から文字列を得る
    Private Shared Function GetDefaultValueFromClassesRoot(ByVal keyName As String) As String
        Dim regKey As RegistryKey = Registry.ClassesRoot.OpenSubKey(keyName)
        If (regKey Is Nothing) Then
            Return String.Empty
        End If

        ' An empty name reads the key's default value, and the second argument makes an unset
        ' default come back as an empty string instead of Nothing.
        Dim ret As String = DirectCast(regKey.GetValue(String.Empty, String.Empty), String)
        regKey.Close()

        Return ret
    End Function

    '.hogeファイルを開くコマンドを返す
    Private Shared Function GetShellCommandFromClassesRoot(ByVal fileType As String, ByVal extra As String) As String
        ' An empty verb means the file type's own default verb is used. Example: a shell default
        ' of "edit,1" gives "edit". An unset default splits into one empty piece and falls back to
        ' "open".
        If (extra.Length = 0) Then
            'レジストリの.hoge\shell以下の規定値が設定されている場合、コンマより前が「省略時の動詞」
            '.hoge\shellの規定値がコンマで区切られており、後半部分に省略時のアイコンインデックス
            '(ファイルアイコンを変更する場合用)
            '省略時の動詞が記録されていない場合、openを使用
            '注意；記録されているのが、openであっても別の動詞であっても.hoge\shell\<動詞>\commandから
            'コマンドを取り出す
            extra = GetDefaultValueFromClassesRoot(fileType + "\shell").Split(","c)(0)
            If (extra.Length = 0) Then
                extra = "open"
            End If
        End If

        ' Example: file type ".tv5" with verb "open" reads the default value of
        ' .tv5\shell\open\command, and gives an empty string when that key is absent.
        Return GetDefaultValueFromClassesRoot(String.Format("{0}\shell\{1}\command", fileType, extra))
    End Function
    '******************************************************************************************
    '   サブルーチン　Form_Load()
    '   機能  :  環境設定の初期処理
    '******************************************************************************************
    Private Sub kankyo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim i As Integer
        Dim Kaku, MojiLenWork, TyosaStr, TyosaStr2 As String
        Dim TyosaStrWork As String = ""

        ' KankyoFormChk marks the dialog as open until FormClosing clears it. KanSaisyoChk stays
        ' True until the end of Load, so the assignments below cannot raise the display-scale
        ' warning.
        KankyoFormChk = True
        KanSaisyoChk = True
        HyojiKaisu = 0

        '環境設定フォームを現在の座標に基づき表示する
        Me.Left = maincad.Left + 130
        Me.Top = maincad.Top + 70

        Me.Width = 425 '横 幅
        Me.Height = 440 '高 さ
        Me.Text = "　環境設定"

        'グリッド
        Textグリッド寸法.Text = KankyoSettei(20)
        ' Setting Checked fires Radioグリッド線色_CheckedChanged, which highlights the chosen colour.
        ' The grid-off branch runs after these lines so that it can clear that highlight again.
        If GridColor = 0 Then Radioグリッド淡.Checked = True
        If GridColor = 1 Then Radioグリッドやや淡.Checked = True
        If GridColor = 2 Then Radioグリッドやや濃.Checked = True
        If GridColor = 3 Then Radioグリッド濃.Checked = True
        If GRIDONCHK = True Then
            Checkグリッド表示.Checked = True
        Else
            Checkグリッド表示.Checked = False
            Radioグリッド淡.Enabled = False
            Radioグリッドやや淡.Enabled = False
            Radioグリッド濃.Enabled = False
            Radioグリッドやや濃.Enabled = False
            Radioグリッド淡.BackColor = Control.DefaultBackColor
            Radioグリッドやや淡.BackColor = Control.DefaultBackColor
            Radioグリッドやや濃.BackColor = Control.DefaultBackColor
            Radioグリッド濃.BackColor = Control.DefaultBackColor
        End If

        Check視認性向上.Checked = GRIDColorUpCHK
        Check室名リスト行間.Checked = GyokanChk
        ' In this group and the radio groups below, a stored value outside the listed numbers
        ' leaves every button of the group unchecked.
        If SitumeiHyoHaba = 3 Then Radio文字3.Checked = True
        If SitumeiHyoHaba = 4 Then Radio文字4.Checked = True
        If SitumeiHyoHaba = 5 Then Radio文字5.Checked = True
        If SitumeiHyoHaba = 6 Then Radio文字6.Checked = True


        ' Numbers are shown as text here; Button設定 parses them back with Val.
        Text吸着距離.Text = Gosa
        Text作図誤差.Text = SakuzuGosa

        ''【終了前に実行】（［標準時］以降の設定を行った場合、環境設定で選択していれば、標準時をレジュームする）
        '標準時
        If HyojunBairitu = 1 Then Radio画面標準１.Checked = True
        If HyojunBairitu = 2 Then Radio画面標準２.Checked = True
        If HyojunBairitu = 3 Then Radio画面標準３.Checked = True
        If HyojunBairitu = 4 Then Radio画面標準４.Checked = True
        If HyojunBairitu = 5 Then Radio画面標準５.Checked = True

        If ZoomBaiRitu = 2 Then Radio拡大倍率２.Checked = True
        If ZoomBaiRitu = 3 Then Radio拡大倍率３.Checked = True
        If ZoomBaiRitu = 4 Then Radio拡大倍率４.Checked = True
        If ZoomBaiRitu = 5 Then Radio拡大倍率５.Checked = True
        If ZoomBaiRitu = 6 Then Radio拡大倍率６.Checked = True
        If NanameMojiHyojiChk = True Then Check斜め表示.Checked = True Else Check斜め表示.Checked = False
        If YkabeMojiHyojiChk = True Then CheckＹ方向表示.Checked = True Else CheckＹ方向表示.Checked = False
        If HyojiKakudairitu = 1 Then Radio表示1.Checked = True
        If HyojiKakudairitu = 2 Then Radio表示2.Checked = True
        If HyojiKakudairitu = 3 Then Radio表示3.Checked = True
        If HyojiKakudairitu = 4 Then Radio表示4.Checked = True
        If HyojiKakudairitu = 5 Then Radio表示5.Checked = True

        Check矢印操作.Checked = IdoKakuninCHK
        Text表示座標.Text = HyojiZahyo
        Check床重複.Checked = JuhukuUMUChk

        If FozonHenkoChk = True Then
            Check保存方法変更.Checked = True
        Else
            Check保存方法変更.Checked = False
        End If
        ' When the second save option is on, the first one and its label are locked, the same rule
        ' Check保存方式変更_CheckedChanged applies.
        If FozonHenkoChk2 = True Then
            Check保存方式変更.Checked = True
            Check保存方法変更.Enabled = False
            Label23.Enabled = False
        Else
            Check保存方式変更.Checked = False
        End If

        TextＤＸＦ文字制限.Text = DxfMojiSu

        ' A PTypeChk of 1 disables the file-association controls and skips the registry lookup
        ' entirely.
        If PTypeChk = 1 Then '専用版の場合
            GroupBox3.Enabled = False
            Button1.Enabled = False
            Button2.Enabled = False
        Else '個人版の場合
            '関連付けされているコマンド
            TyosaStr = FindAssociatedCommand("Test.tv5", "open")
            ' Both the registered command and the running path are lowercased, so the InStr checks
            ' below ignore differences in case.
            TyosaStrWork = TyosaStr.ToLower '小文字
            '起動場所の名称
            TyosaStr = System.Windows.Forms.Application.ExecutablePath
            TyosaStr2 = TyosaStr.ToLower '小文字
            ' The full lowercase path is kept to tell whether the association points at this exact
            ' location or only at a program with the same file name.
            MojiLenWork = TyosaStr.ToLower '小文字
            ' Strips at most 11 leading folders to leave the executable's file name. For example,
            ' "c:\tools\velravel\app.exe" becomes "app.exe" after three passes. A deeper path keeps its
            ' remaining folders.
            For n As Integer = 0 To 10
                '１０回検索してファイル名を取り出す
                If InStr(TyosaStr2, IO.Path.DirectorySeparatorChar) > 0 Then
                    TyosaStr2 = Mid(TyosaStr2, InStr(TyosaStr2, IO.Path.DirectorySeparatorChar) + 1)
                Else
                    '検索場所のサブフォルダーが無くなった時
                    Exit For
                End If
            Next

            ' With no registered command only registering makes sense, so the remove button is
            ' disabled. Otherwise registering is disabled and the command is checked against this
            ' executable.
            If TyosaStrWork = "" Then
                Button2.Enabled = False
            Else
                Button1.Enabled = False
                ' InStr returns 0 when the text is absent. Example: a command of
                ' "\"c:\apps\x.exe\" \"%1\"" contains "x.exe"; if the program now runs from
                ' d:\work\x.exe, the full path is not found and the relocation notice is shown.
                If InStr(TyosaStrWork, TyosaStr2) > 0 Then
                    ' 現在の場所
                    If InStr(TyosaStrWork, MojiLenWork) > 0 Then
                        '一致した時
                    Else
                        MessageBox.Show("関連付けした時の起動場所と違っていますので、" & Chr(13) & "エクスプローラ等でファイルをダブルクリックしても、" & Chr(13) & "起動できません。" & Chr(13) & Chr(13) & "一度、関連付けを解除して、「耐震診断Converter5」" & Chr(13) & "を一旦終了し、再度起動後、設定して下さい。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    End If
                Else
                    '別のソフトに関連付け
                    MessageBox.Show("既に他のソフトに関連付けされています。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    ' A command for some other executable leaves both buttons disabled, so this
                    ' dialog cannot overwrite or remove that association.
                    Button2.Enabled = False
                End If


            End If
        End If

        ' From here on, user changes to the display-scale buttons may raise the warning.
        KanSaisyoChk = False
    End Sub
    '******************************************************************************************
    '   サブルーチン　Form_FormClosing()
    '   機能  : 環境設定 終了
    '******************************************************************************************
    Private Sub kankyo_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        Dim i As Integer
        Dim k As String = ""

        'メニュー（ファイル、編集、表示、環境設定、ヘルプ）を有効化する
        maincad.ファイルToolStripMenuItem.Enabled = True
        ' This runs whichever way the dialog closes, including through Button設定 and Buttonキャンセル.
        ' The history menu comes back only when KOJIFOLDACount is above 0.
        If KOJIFOLDACount > 0 Then maincad.読込履歴ToolStripMenuItem.Enabled = True

        ' The edit and view menus, and the input panel below, are re-enabled only when JikuHyoji
        ' is 0.
        If JikuHyoji = 0 Then
            maincad.編集ToolStripMenuItem.Enabled = True
            maincad.表示ToolStripMenuItem.Enabled = True
        End If

        maincad.環境設定ToolStripMenuItem.Enabled = True
        maincad.ヘルプToolStripMenuItem.Enabled = True

        ' Pending window messages are processed before the remaining main-window controls are
        ' enabled.
        System.Windows.Forms.Application.DoEvents()
        '入力状態を有効化する
        If JikuHyoji = 0 Then maincad.Panel入力状態.Enabled = True
        '一覧表、モード、ツールを有効化する
        maincad.GroupBox1.Enabled = True
        maincad.GroupBox2.Enabled = True
        maincad.ToolStrip1.Enabled = True
        maincad.Panel座標面積.Enabled = True

        maincad.main_bord.Enabled = True
        maincad.TabControl1.Enabled = True

        '変数を初期化する
        KankyoFormChk = False
    End Sub


    '******************************************************************************************
    '   サブルーチン　Button設定_Click()
    '   機能  :  環境設定の登録
    '******************************************************************************************
    Private Sub Button設定_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button設定.Click
        Dim i As Integer
        Dim Fokuu, FName As String

        ' No is the default button, so pressing Enter cancels. On No nothing changes and the
        ' dialog stays open.
        If MessageBox.Show("設定した内容で、環境設定に登録します。" + vbCr + vbCr + _
                           "よろしいですか？", "確認", _
                           MessageBoxButtons.YesNo, MessageBoxIcon.Question, _
                           MessageBoxDefaultButton.Button2) = System.Windows.Forms.DialogResult.No Then Exit Sub

        '--------------------------------------
        If Radio文字3.Checked = True Then
            ' Each character-count choice also sets the width of List室名一覧: 3 gives 68, 4 gives 78,
            ' 5 gives 89 and 6 gives 100 pixels.
            SitumeiHyoHaba = 3
            KankyoSettei(26) = "3"
            maincad.List室名一覧.Width = 68
        End If
        If Radio文字4.Checked = True Then
            SitumeiHyoHaba = 4
            KankyoSettei(26) = "4"
            maincad.List室名一覧.Width = 78
        End If
        If Radio文字5.Checked = True Then
            SitumeiHyoHaba = 5
            KankyoSettei(26) = "5"
            maincad.List室名一覧.Width = 89
        End If
        If Radio文字6.Checked = True Then
            SitumeiHyoHaba = 6
            KankyoSettei(26) = "6"
            maincad.List室名一覧.Width = 100
        End If
        ' With line spacing on, List室名一覧 switches to fixed owner drawing with 17-pixel items.
        If Check室名リスト行間.Checked = True Then
            GyokanChk = True
            KankyoSettei(25) = "True"
            maincad.List室名一覧.DrawMode = DrawMode.OwnerDrawFixed
            maincad.List室名一覧.ItemHeight = 17
        Else
            GyokanChk = False
            KankyoSettei(25) = "False"
            maincad.List室名一覧.DrawMode = DrawMode.Normal
        End If

        '「視認性向上」
        KankyoSettei(19) = Check視認性向上.Checked
        ' The checkbox state is stored first and the global is then derived from the stored "True"
        ' form, so the global matches what gets saved.
        If KankyoSettei(19) = "True" Then
            GRIDColorUpCHK = True
        Else
            GRIDColorUpCHK = False
        End If

        'グリッド１間寸法
        DfGRIDReg = Fix(Val(Textグリッド寸法.Text) * 10) / 10
        ' The grid size is truncated, not rounded, to one decimal: "12.37" gives Fix(123.7)/10 =
        ' 12.3, and GRID, a quarter of that, is 3.075. Empty text gives 0.
        KankyoSettei(20) = DfGRIDReg
        DfGRID = DfGRIDReg
        GRID = DfGRID / 4
        maincad.Text１間寸法.Text = DfGRID


        'グリッドの線色
        If Radioグリッド淡.Checked = True Then KankyoSettei(24) = 0
        If Radioグリッドやや淡.Checked = True Then KankyoSettei(24) = 1
        If Radioグリッドやや濃.Checked = True Then KankyoSettei(24) = 2
        If Radioグリッド濃.Checked = True Then KankyoSettei(24) = 3
        ' GridColor is read back from KankyoSettei(24), so with no colour button checked it takes
        ' the value already stored there.
        GridColor = Val(KankyoSettei(24))
        'グリッド表示
        KankyoSettei(22) = Checkグリッド表示.Checked
        If KankyoSettei(22) = "True" Then
            GRIDONCHK = True
        Else
            GRIDONCHK = False
        End If

        '吸着距離
        If Val(Text吸着距離.Text) < 50 Then
            ' The snap distance has a floor of 50 and no ceiling: "30" saves 50, "80" saves 80 and
            ' empty text saves 50.
            KankyoSettei(31) = 50
        Else
            KankyoSettei(31) = Val(Text吸着距離.Text)
        End If
        Gosa = Val(KankyoSettei(31))

        '作図誤差
        If Text作図誤差.Text = "" Then
            ' Drawing-tolerance values above 0 and below 50 are kept as typed, 50 or more is
            ' capped at 50, and empty or non-positive input falls back to 20. Example: "35" saves
            ' 35, "60" saves 50 and "0" saves 20.
            KankyoSettei(41) = 20
        ElseIf Val(Text作図誤差.Text) >= 50 Then
            KankyoSettei(41) = 50
        ElseIf Val(Text作図誤差.Text) <= 0 Then
            KankyoSettei(41) = 20
        Else
            KankyoSettei(41) = Val(Text作図誤差.Text)
        End If
        '作図誤差
        SakuzuGosa = Val(KankyoSettei(41))

        ''【終了前に実行】（［標準時］以降の設定を行った場合、環境設定で選択していれば、標準時をレジュームする）
        '標準時
        If Radio画面標準１.Checked = True Then KankyoSettei(43) = 1
        If Radio画面標準２.Checked = True Then KankyoSettei(43) = 2
        If Radio画面標準３.Checked = True Then KankyoSettei(43) = 3
        If Radio画面標準４.Checked = True Then KankyoSettei(43) = 4
        If Radio画面標準５.Checked = True Then KankyoSettei(43) = 5
        ' HyojunBairitu is read from KankyoSettei(43), so with no button checked it takes whatever
        ' that entry already held; ZoomBaiRitu below works the same way with entry 53.
        HyojunBairitu = Val(KankyoSettei(43))
        'Zoom画面
        KankyoSettei(44) = Check矢印操作.Checked
        If KankyoSettei(44) = "True" Then
            IdoKakuninCHK = True
        Else
            IdoKakuninCHK = False
        End If

        If Radio拡大倍率２.Checked = True Then KankyoSettei(53) = 2
        If Radio拡大倍率３.Checked = True Then KankyoSettei(53) = 3
        If Radio拡大倍率４.Checked = True Then KankyoSettei(53) = 4
        If Radio拡大倍率５.Checked = True Then KankyoSettei(53) = 5
        If Radio拡大倍率６.Checked = True Then KankyoSettei(53) = 6
        ZoomBaiRitu = Val(KankyoSettei(53))

        If Check斜め表示.Checked = True Then
            NanameMojiHyojiChk = True
            ' These two flags are stored as "1" for on and "2" for off, unlike the "True"/"False"
            ' entries elsewhere.
            KankyoSettei(59) = "1"
        Else
            NanameMojiHyojiChk = False
            KankyoSettei(59) = "2"
        End If
        If CheckＹ方向表示.Checked = True Then
            YkabeMojiHyojiChk = True
            KankyoSettei(60) = "1"
        Else
            YkabeMojiHyojiChk = False
            KankyoSettei(60) = "2"
        End If
        ' With no button checked, HyojiKakudairitu keeps its current value, and that value is
        ' still written to KankyoSettei(27).
        If Radio表示1.Checked = True Then
            HyojiKakudairitu = 1
        ElseIf Radio表示2.Checked = True Then
            HyojiKakudairitu = 2
        ElseIf Radio表示3.Checked = True Then
            HyojiKakudairitu = 3
        ElseIf Radio表示4.Checked = True Then
            HyojiKakudairitu = 4
        ElseIf Radio表示5.Checked = True Then
            HyojiKakudairitu = 5
        End If
        KankyoSettei(27) = HyojiKakudairitu
        'Zoom画面
        KankyoSettei(52) = Check床重複.Checked
        If KankyoSettei(52) = "True" Then
            JuhukuUMUChk = True
        Else
            JuhukuUMUChk = False
        End If

        ' These two text boxes are saved exactly as typed, while the globals get their numeric
        ' value through Val.
        KankyoSettei(42) = Text表示座標.Text
        HyojiZahyo = Val(KankyoSettei(42))

        KankyoSettei(80) = TextＤＸＦ文字制限.Text
        DxfMojiSu = Val(KankyoSettei(80))

        If Check保存方法変更.Checked = True Then
            FozonHenkoChk = True
        Else
            FozonHenkoChk = False
        End If
        KankyoSettei(90) = FozonHenkoChk
        If Check保存方式変更.Checked = True Then
            FozonHenkoChk2 = True
        Else
            FozonHenkoChk2 = False
        End If
        KankyoSettei(91) = FozonHenkoChk2

        '登録----------------------------------------------
        Fokuu = ""
        FName = ""
        FName = KihonFolder + "\耐震診断Con.dat"

        ' Dir with attribute 0 returns the file name when a normal file exists and an empty string
        ' otherwise. Deleting the file first means the binary write starts from an empty file
        ' instead of writing over the existing one in place.
        Fokuu = Dir(FName, &H0)
        If Not Fokuu = "" Then
            System.IO.File.Delete(FName)
        End If
        ' FilePut writes the whole KankyoSettei array as one binary record through file number 1,
        ' so it has to be read back with the same array layout.
        FileOpen(1, FName, OpenMode.Binary, OpenAccess.Write)
        FilePut(1, KankyoSettei)
        FileClose(1)

        ' Close raises FormClosing, which restores the main window.
        Close()
    End Sub
    '******************************************************************************************
    '   サブルーチン　Buttonキャンセル_Click()
    '   機能  :  環境設定のキャンセル
    '******************************************************************************************
    Private Sub Buttonキャンセル_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Buttonキャンセル.Click

        ' Nothing is saved, but FormClosing still runs and restores the main window.
        Close() 'キャンセル

    End Sub
    '******************************************************************************************
    '   サブルーチン　Check視認性向上_CheckedC
    '   機能  :  
    '******************************************************************************************
    Private Sub Check視認性向上_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Check視認性向上.CheckedChanged
        ' The light cyan value (192, 255, 255) is the same highlight every option group in this
        ' dialog uses.
        If Check視認性向上.Checked = True Then
            Check視認性向上.BackColor = Color.FromArgb(192, 255, 255)
        Else
            Check視認性向上.BackColor = Control.DefaultBackColor
        End If
    End Sub

    '******************************************************************************************
    '   サブルーチン　Radioグリッド線色_Checked
    '   機能  :  
    '******************************************************************************************
    Private Sub Radioグリッド線色_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Radioグリッド濃.CheckedChanged, Radioグリッドやや濃.CheckedChanged, Radioグリッドやや淡.CheckedChanged, Radioグリッド淡.CheckedChanged
        ' All four buttons are cleared first so that only one stays highlighted. Tag is read
        ' late-bound, so each button's Tag must hold the number in its Case (1 to 4 here).
        Radioグリッド淡.BackColor = Control.DefaultBackColor
        Radioグリッドやや淡.BackColor = Control.DefaultBackColor
        Radioグリッドやや濃.BackColor = Control.DefaultBackColor
        Radioグリッド濃.BackColor = Control.DefaultBackColor

        Select Case sender.tag
            Case 1
                Radioグリッド淡.BackColor = Color.FromArgb(192, 255, 255)
            Case 2
                Radioグリッドやや淡.BackColor = Color.FromArgb(192, 255, 255)
            Case 3
                Radioグリッドやや濃.BackColor = Color.FromArgb(192, 255, 255)
            Case 4
                Radioグリッド濃.BackColor = Color.FromArgb(192, 255, 255)
        End Select
    End Sub

    '******************************************************************************************
    '   サブルーチン　Radio標準時_Checked
    '   機能  :  
    '******************************************************************************************
    Private Sub Radio画面標準_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Radio画面標準１.CheckedChanged, Radio画面標準２.CheckedChanged, Radio画面標準３.CheckedChanged, Radio画面標準４.CheckedChanged, Radio画面標準５.CheckedChanged
        ' Tags 1 to 5 map to the five standard-scale buttons in order.
        Radio画面標準１.BackColor = Control.DefaultBackColor
        Radio画面標準２.BackColor = Control.DefaultBackColor
        Radio画面標準３.BackColor = Control.DefaultBackColor
        Radio画面標準４.BackColor = Control.DefaultBackColor
        Radio画面標準５.BackColor = Control.DefaultBackColor

        Select Case sender.tag
            Case 1
                Radio画面標準１.BackColor = Color.FromArgb(192, 255, 255)
            Case 2
                Radio画面標準２.BackColor = Color.FromArgb(192, 255, 255)
            Case 3
                Radio画面標準３.BackColor = Color.FromArgb(192, 255, 255)
            Case 4
                Radio画面標準４.BackColor = Color.FromArgb(192, 255, 255)
            Case 5
                Radio画面標準５.BackColor = Color.FromArgb(192, 255, 255)
        End Select
    End Sub

    '******************************************************************************************
    '   サブルーチン　Radio拡大倍率_Checked
    '   機能  :  
    '******************************************************************************************
    Private Sub Radio拡大倍率_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Radio拡大倍率２.CheckedChanged, Radio拡大倍率３.CheckedChanged, Radio拡大倍率４.CheckedChanged, Radio拡大倍率５.CheckedChanged, Radio拡大倍率６.CheckedChanged
        ' Tags here run from 2 to 6, the same numbers the buttons carry in their names, not their
        ' positions.
        Radio拡大倍率２.BackColor = Control.DefaultBackColor
        Radio拡大倍率３.BackColor = Control.DefaultBackColor
        Radio拡大倍率４.BackColor = Control.DefaultBackColor
        Radio拡大倍率５.BackColor = Control.DefaultBackColor
        Radio拡大倍率６.BackColor = Control.DefaultBackColor

        Select Case sender.tag
            Case 2
                Radio拡大倍率２.BackColor = Color.FromArgb(192, 255, 255)
            Case 3
                Radio拡大倍率３.BackColor = Color.FromArgb(192, 255, 255)
            Case 4
                Radio拡大倍率４.BackColor = Color.FromArgb(192, 255, 255)
            Case 5
                Radio拡大倍率５.BackColor = Color.FromArgb(192, 255, 255)
            Case 6
                Radio拡大倍率６.BackColor = Color.FromArgb(192, 255, 255)
        End Select
    End Sub
    '******************************************************************************************
    '   サブルーチン　grid表示_Checked
    '   機能  :  
    '******************************************************************************************
    Private Sub Checkグリッド表示_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Checkグリッド表示.CheckedChanged
        ' Turning the grid on re-enables the colour buttons and Check視認性向上 and restores the
        ' highlight of whichever are checked. Turning it off greys them and removes every
        ' highlight, so a disabled choice never looks selected.
        If Checkグリッド表示.Checked = True Then
            Radioグリッド濃.Enabled = True
            Radioグリッドやや濃.Enabled = True
            Radioグリッドやや淡.Enabled = True
            Radioグリッド淡.Enabled = True
            Check視認性向上.Enabled = True
            If Radioグリッド淡.Checked = True Then Radioグリッド淡.BackColor = Color.FromArgb(192, 255, 255)
            If Radioグリッドやや淡.Checked = True Then Radioグリッドやや淡.BackColor = Color.FromArgb(192, 255, 255)
            If Radioグリッドやや濃.Checked = True Then Radioグリッドやや濃.BackColor = Color.FromArgb(192, 255, 255)
            If Radioグリッド濃.Checked = True Then Radioグリッド濃.BackColor = Color.FromArgb(192, 255, 255)
            If Check視認性向上.Checked = True Then Check視認性向上.BackColor = Color.FromArgb(192, 255, 255)
        Else
            Radioグリッド淡.Enabled = False
            Radioグリッドやや淡.Enabled = False
            Radioグリッドやや濃.Enabled = False
            Radioグリッド濃.Enabled = False
            Check視認性向上.Enabled = False
            Radioグリッド淡.BackColor = Control.DefaultBackColor
            Radioグリッドやや淡.BackColor = Control.DefaultBackColor
            Radioグリッドやや濃.BackColor = Control.DefaultBackColor
            Radioグリッド濃.BackColor = Control.DefaultBackColor
            Check視認性向上.BackColor = Control.DefaultBackColor
        End If
    End Sub
    '******************************************************************************************
    '   サブルーチン　Text数字以外_KeyPress()
    '   機能  : コード値Val(0 to 9) = 48 to 57
    '           コード値Val(BackSpace) = 8、ピリオドのみとする
    '******************************************************************************************
    Private Sub Text数字以外_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text吸着距離.KeyPress, Text作図誤差.KeyPress, Textグリッド寸法.KeyPress, Text表示座標.KeyPress, TextＤＸＦ文字制限.KeyPress
        ' Only digits, Backspace and the period get through; setting Handled throws away any other
        ' key. A second period can still be typed, and Val then stops there, so "1.2.3" reads as
        ' 1.2. Pasted text does not pass through KeyPress.
        If e.KeyChar < "0" Or e.KeyChar > "9" Then '48 to 57(0 to 9)
            If e.KeyChar <> vbBack And e.KeyChar <> "." Then
                e.Handled = True ' ０～９、バックスペース、ピリオド以外は拒否
            End If
        End If
    End Sub
    ''******************************************************************************************
    ''   サブルーチン　Radio文字_CheckedChanged()
    ''   機能  :
    ''******************************************************************************************
    Private Sub Radio文字_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Radio文字3.CheckedChanged, Radio文字4.CheckedChanged, Radio文字5.CheckedChanged, Radio文字6.CheckedChanged
        ' Tags 3 to 6 match the character counts of the four buttons.
        Radio文字3.BackColor = Control.DefaultBackColor
        Radio文字4.BackColor = Control.DefaultBackColor
        Radio文字5.BackColor = Control.DefaultBackColor
        Radio文字6.BackColor = Control.DefaultBackColor
        Select Case sender.tag
            Case 3
                Radio文字3.BackColor = Color.FromArgb(192, 255, 255)
            Case 4
                Radio文字4.BackColor = Color.FromArgb(192, 255, 255)
            Case 5
                Radio文字5.BackColor = Color.FromArgb(192, 255, 255)
            Case 6
                Radio文字6.BackColor = Color.FromArgb(192, 255, 255)
        End Select
    End Sub

    '******************************************************************************************
    '   サブルーチン　Button1_Click
    '   機能  :　TV5ファイルを関連付に追加
    '******************************************************************************************
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim extString, execString, execString2, productString As String
        Dim androidString As String
        Dim iconNo As Integer

        If MessageBox.Show("耐震診断Converter5のファイルに" & Chr(13) & "関連付けします。" & Chr(13) & Chr(13) & _
                           "今後、エクスプローラ等で、ファイルを" & Chr(13) & "ダブルクリックすることにより、起動します。" & Chr(13) & Chr(13) & _
                           "よろしいですか？", _
                           "確認", _
                           MessageBoxButtons.YesNo, MessageBoxIcon.Question, _
                           MessageBoxDefaultButton.Button2) = System.Windows.Forms.DialogResult.No Then Exit Sub

        '関連ファイル名(任意に設定)
        extString = ".tv5"
        '関連プログラム
        execString = """" + Application.ExecutablePath + """ ""%1"""
        ' The command quotes both the executable path and %1, so paths with spaces reach the
        ' program as one argument; the shell replaces %1 with the path of the opened file. The
        ' ProgID is the product name plus ".0".
        productString = Application.ProductName + ".0"
        androidString = "VELRAVEL5 File"
        execString2 = "open"

        ' Any failure in the registry writes below, such as being denied write access to
        ' HKEY_CLASSES_ROOT, jumps to Err000 to show the instructions for running elevated; keys
        ' written before the failure are left in place.
        On Error GoTo Err000

        '・HKEY_CLASSES_ROOT\.hogeの規定値に\.hogeの規定値が書き込まれる。
        Dim regkey As RegistryKey
        Dim keyName As String

        Dim appPath As String = Application.ExecutablePath
        'アイコンのインデックスの設定
        iconNo = 0


        '.hogeキーを作成
        Dim root As RegistryKey = Registry.ClassesRoot
        ' The keys are built in this order: the .tv5 default names the ProgID, the ProgID default
        ' holds the type description, shell\open holds the menu text, shell\open\command holds the
        ' launch command and DefaultIcon holds the executable path. FindAssociatedCommand later
        ' reaches the command key through the .tv5 default.
        Dim subKey As RegistryKey = root.CreateSubKey(extString)
        subKey.SetValue("", productString)
        subKey.Close()

        '.hoge\shell以下にキーを作成
        Dim shellKey As RegistryKey = root.CreateSubKey(productString)
        shellKey.SetValue("", androidString)
        shellKey.Close()

        '.hoge.bar\shell\open\の規定値を作成
        Dim openKey As RegistryKey = root.CreateSubKey(productString + "\shell\" + execString2)
        openKey.SetValue("", "耐震診断Con.5 で開く(&O)")
        openKey.Close()

        '.hogefile\shell\open\command以下にhoge.barファイルを開くコマンドラインを作成
        '(enter)実行するコマンドを作成する”C:\...\Hogemonopad”の設定
        regkey = root.CreateSubKey(productString + "\shell\" + execString2 + "\command")
        regkey.SetValue("", execString)
        regkey.Close()

        'アイコンの登録
        'レジストリのデフォルトアイコンの規定値の設定(\.hogefile\DefaultIcon\規定値)
        subKey = root.CreateSubKey(productString + "\DefaultIcon")
        ' appPath followed by ",0" selects icon index 0 inside the executable.
        subKey.SetValue("", appPath + "," & iconNo.ToString)
        subKey.Close()


        MessageBox.Show("耐震診断Converter5のファイルに" & Chr(13) & "関連付けしました。" & Chr(13), "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)

        ' Both buttons stay disabled until the dialog is opened again, when Load checks the
        ' registry afresh.
        Button1.Enabled = False
        Button2.Enabled = False

        Exit Sub

' Reached only through On Error; the sub ends after this message.
Err000:
        MessageBox.Show("関連付けの設定を行う場合、" & Chr(13) & "「管理者として実行」する必要があります。" & Chr(13) & Chr(13) & _
                        "方法" & Chr(13) & "１．「耐震診断Converter5」を一旦終了します" & Chr(13) & _
                        "２．「デスクトップのショートカット」または" & Chr(13) & "　　「すべてのプログラム」から「耐震診断Converter5」を" & Chr(13) & "　　探して、右クリック" & Chr(13) & _
                        "３．表示されるリストから「プロパティ」を左クリック" & Chr(13) & "４．表示されたフォームより「互換性」を選択" & Chr(13) & _
                        "５．「管理者としてこのプログラムを実行する」にチェックを" & Chr(13) & "　　付け、下段の「ＯＫ」をクリックして終了" & Chr(13) & _
                        "６．「デスクトップのショートカット」等から" & Chr(13) & "　　「耐震診断Converter５」を起動する" & Chr(13) & _
                        "７．「ユーザーアカウント制御」フォームでは、「はい」を" & Chr(13) & "　　クリックする" & Chr(13) & _
                        "８．起動後、ここの関連付けを実行する" & Chr(13) & Chr(13) & _
                        "今後、関連付けに関係なければ、" & Chr(13) & "「管理者として実行」する必要はありませんので、" & Chr(13) & _
                        "上記３番の「プロパティ」４番の「互換性」より「管理者と" & Chr(13) & "してこのプログラムを実行する」のチェックを外します。" & Chr(13) & Chr(13) & _
                        "詳細は、操作説明書「環境設定」で確認できます。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub
    '******************************************************************************************
    '   サブルーチン　Button2_Click()
    '   機能  : 
    '******************************************************************************************
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim extString, productString As String

        If MessageBox.Show("耐震診断Converter5の" & Chr(13) & "関連付けを解除します。" & Chr(13) & Chr(13) & _
                           "よろしいですか？", _
                           "確認", _
                           MessageBoxButtons.YesNo, MessageBoxIcon.Question, _
                           MessageBoxDefaultButton.Button2) = System.Windows.Forms.DialogResult.No Then Exit Sub

        ' These names must match what Button1 registered, or the keys to delete will not be found.
        extString = ".tv5"
        productString = Application.ProductName + ".0"

        On Error GoTo Err000
        '.hogeキーの削除
        Dim root As RegistryKey = Registry.ClassesRoot
        ' DeleteSubKeyTree raises an error for a missing key, and that also lands in Err000. If
        ' the first deletion succeeds and the second fails, the .tv5 key is already gone.
        root.DeleteSubKeyTree(extString)

        '.hogefileキーの削除
        root.DeleteSubKeyTree(productString)

        MessageBox.Show("耐震診断Converter5の" & Chr(13) & "関連付けを解除しました。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)

        Button1.Enabled = False
        Button2.Enabled = False
        Exit Sub

Err000:

        MessageBox.Show("関連付けの解除を行う場合、" & Chr(13) & "「管理者として実行」する必要があります。" & Chr(13) & Chr(13) & _
                        "方法" & Chr(13) & "１．「耐震診断Converter5」を一旦終了します" & Chr(13) & _
                        "２．「デスクトップのショートカット」または" & Chr(13) & "　　「すべてのプログラム」から「耐震診断Converter5」を" & Chr(13) & "　　探して、右クリック" & Chr(13) & _
                        "３．表示されるリストから「プロパティ」を左クリック" & Chr(13) & "４．表示されたフォームより「互換性」を選択" & Chr(13) & _
                        "５．「管理者としてこのプログラムを実行する」にチェックを" & Chr(13) & "　　付け、下段の「ＯＫ」をクリックして終了" & Chr(13) & _
                        "６．「デスクトップのショートカット」等から" & Chr(13) & "　　「耐震診断Converter５」を起動する" & Chr(13) & _
                        "７．「ユーザーアカウント制御」フォームでは、「はい」を" & Chr(13) & "　　クリックする" & Chr(13) & _
                        "８．起動後、ここの関連付けを実行する" & Chr(13) & Chr(13) & _
                        "今後、関連付けに関係なければ、" & Chr(13) & "「管理者として実行」する必要はありませんので、" & Chr(13) & _
                        "上記３番の「プロパティ」４番の「互換性」より「管理者と" & Chr(13) & "してこのプログラムを実行する」のチェックを外します。" & Chr(13) & Chr(13) & _
                        "詳細は、操作説明書「環境設定」で確認できます。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)

    End Sub
    '******************************************************************************************
    '   サブルーチン　Button3_Click
    '   機能　：　関連付け調査
    '******************************************************************************************
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim tyousaStr, tyousaStr2 As String

        ' Shows the raw lookup result, which is empty when no association exists, without
        ' comparing it to this executable.
        tyousaStr = FindAssociatedCommand("Test.tv5", "open")
        MessageBox.Show("MessageText   tyousa  " + tyousaStr, "TitleText", MessageBoxButtons.OK, MessageBoxIcon.None, MessageBoxDefaultButton.Button1)
    End Sub

    Private Sub Check保存方式変更_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Check保存方式変更.CheckedChanged
        ' Check保存方法変更 and its label are locked while the other save option is on, the same rule
        ' Load applies.
        If Check保存方式変更.Checked = True Then
            Check保存方法変更.Enabled = False
            Label23.Enabled = False
        Else
            Check保存方法変更.Enabled = True
            Label23.Enabled = True
        End If

    End Sub
    '******************************************************************************************
    '   サブルーチン　Radio表示_CheckedChanged
    '   機能  :  
    '******************************************************************************************
    Private Sub Radio表示_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles Radio表示5.CheckedChanged, Radio表示4.CheckedChanged, Radio表示3.CheckedChanged, Radio表示2.CheckedChanged, Radio表示1.CheckedChanged
        ' Tags 1 to 5 pick which display-scale button to highlight.
        Radio表示1.BackColor = Control.DefaultBackColor
        Radio表示2.BackColor = Control.DefaultBackColor
        Radio表示3.BackColor = Control.DefaultBackColor
        Radio表示4.BackColor = Control.DefaultBackColor
        Radio表示5.BackColor = Control.DefaultBackColor

        Select Case sender.tag
            Case 1
                Radio表示1.BackColor = Color.FromArgb(192, 255, 255)
            Case 2
                Radio表示2.BackColor = Color.FromArgb(192, 255, 255)
            Case 3
                Radio表示3.BackColor = Color.FromArgb(192, 255, 255)
            Case 4
                Radio表示4.BackColor = Color.FromArgb(192, 255, 255)
            Case 5
                Radio表示5.BackColor = Color.FromArgb(192, 255, 255)
        End Select

        '20170105　起動時にWindows画面表示に100%以外で警告表示する
        If KanSaisyoChk = True Then
        ElseIf Radio表示1.Checked = True Then
        ElseIf HyojiKaisu = 0 And sender.tag > 1 Then
            ' The warning appears only after Load has finished, while Radio表示1 is unchecked, when
            ' the sender's Tag is above 1 and HyojiKaisu is 0. Setting HyojiKaisu to 1 sends the
            ' next call to the final branch, which resets it, so the two handler calls raised by
            ' one switch between buttons show the message at most once.
            MessageBox.Show("Windows10で画面表示を、" & Chr(13) & "125%以上に設定している場合、有効です。" & Chr(13) & Chr(13) &
                        "必ず、Windows画面、右クリック、「ディスプレイ設定」" & Chr(13) & "「テキスト、アプリ、その他の項目のサイズを変更する」" & Chr(13) & "に表示されている拡大率と、同じ数値を選択しましょう。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
            HyojiKaisu = 1
        Else
            HyojiKaisu = 0
        End If

    End Sub
End Class
