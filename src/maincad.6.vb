' One CheckedChanged handler serves every tool radio button on the maincad form and switches the
' drawing tool. It first resets all the tool buttons to the Standard flat style and clears the
' in-progress drawing flags. It then branches on the sender's Tag, and each handled branch stores
' that same number in WorkStyle, gives its button the Popup style and writes status-bar prompts
' that vary with WorkSentakuSyile. Some branches open a second form (OffsetBord or zokuseihensyu)
' or call 属性編集 after locking menus and group boxes, and then exit. The other branches fall through
' to a shared tail that redraws with GamenSaihyoji unless GamenSaihyojiChk asks to skip it once.
Option Strict Off
Option Explicit On
Imports Microsoft.VisualBasic.PowerPacks
Imports VB = Microsoft.VisualBasic
Imports System
Imports System.Math
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports System.Runtime.InteropServices

Partial Public Class maincad
    Inherits System.Windows.Forms.Form


#Region "グループのクリックイベント"
#Region "グループ２"

    ''' <summary>
    ''' The handler runs when a button loses its check as well as when one gains it. The reset code
    ''' below runs both times. Each branch then exits early unless its own button is checked, so
    ''' only the newly chosen tool sets WorkStyle. Under Option Strict Off, sender.tag is resolved
    ''' late-bound, so each button's Tag must hold the number of its branch.
    ''' </summary>
    Private Sub RadioButtonグループ２_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButton補助線.CheckedChanged, RadioButton単線削除.CheckedChanged, RadioButtonエリア削除.CheckedChanged, RadioButton四角床.CheckedChanged, RadioButton移動.CheckedChanged, RadioButton複写.CheckedChanged, RadioButton選択.CheckedChanged, RadioButton三角床.CheckedChanged, RadioButton壁01.CheckedChanged, RadioButton壁02.CheckedChanged, RadioButton壁03.CheckedChanged, RadioButton壁04.CheckedChanged, RadioButton壁05.CheckedChanged, RadioButton壁06.CheckedChanged, RadioButton壁07.CheckedChanged, RadioButton壁08.CheckedChanged, RadioButton壁09.CheckedChanged, RadioButton壁10.CheckedChanged,
        RadioButton平行複写.CheckedChanged, RadioButton単柱.CheckedChanged, RadioButton梁配置.CheckedChanged, RadioButtonＸ方向.CheckedChanged, RadioButtonＹ方向.CheckedChanged, RadioButton通し柱.CheckedChanged, RadioButton出隅柱.CheckedChanged, RadioButton外周点.CheckedChanged, RadioButton準壁2.CheckedChanged, RadioButton準壁3.CheckedChanged, RadioButton準壁4.CheckedChanged, RadioButton準壁5.CheckedChanged, RadioButton準壁6.CheckedChanged, RadioButton多角入力.CheckedChanged,
        RadioButton火打.CheckedChanged, RadioButton耐壁線.CheckedChanged, RadioButton特殊壁.CheckedChanged, RadioButton数値入力.CheckedChanged, RadioButton制震金具.CheckedChanged, RadioButton垂れ壁.CheckedChanged, RadioButton垂腰壁.CheckedChanged, RadioButton壁11.CheckedChanged, RadioButton壁12.CheckedChanged, RadioButton壁13.CheckedChanged, RadioButton壁14.CheckedChanged, RadioButton壁15.CheckedChanged, RadioButton壁16.CheckedChanged, RadioButton壁17.CheckedChanged, RadioButton壁18.CheckedChanged, RadioButton壁19.CheckedChanged, RadioButton壁20.CheckedChanged,
        RadioButton制震壁.CheckedChanged, RadioButton特殊A.CheckedChanged, RadioButton特殊B.CheckedChanged, RadioButton特殊C.CheckedChanged, RadioButton特殊D.CheckedChanged, RadioButton特殊E.CheckedChanged, RadioButton特殊F.CheckedChanged, RadioButton特殊G.CheckedChanged, RadioButton特殊H.CheckedChanged, RadioButton特殊I.CheckedChanged, RadioButton特殊J.CheckedChanged, RadioButton特殊K.CheckedChanged, RadioButton特殊L.CheckedChanged, RadioButton特殊M.CheckedChanged, RadioButton特殊N.CheckedChanged, RadioButton特殊O.CheckedChanged, RadioButton特殊P.CheckedChanged, RadioButton特殊Q.CheckedChanged, RadioButton特殊R.CheckedChanged, RadioButton特殊S.CheckedChanged, RadioButton特殊T.CheckedChanged, RadioButton三角編集.CheckedChanged, RadioButton計測.CheckedChanged, RadioButton選択2.CheckedChanged, RadioButton境界線.CheckedChanged

        Dim i, j As Integer
        Dim myColor As System.Drawing.Color

        '概要は対象外とする
        If ToolStrip概要.Checked = True Then Exit Sub

        'カーソルを砂時計型に
        Cursor.Current = Cursors.WaitCursor

        '上記以外のボタン色を標準に戻す
        RadioButton補助線.FlatStyle = FlatStyle.Standard
        ' Every button in the Handles list is reset here, including the sender, and the matching
        ' branch below sets the chosen one back to Popup. A button added to the Handles clause
        ' needs its own line here too, or it keeps its Popup look after another tool is picked.
        RadioButton単線削除.FlatStyle = FlatStyle.Standard
        RadioButtonエリア削除.FlatStyle = FlatStyle.Standard
        RadioButton四角床.FlatStyle = FlatStyle.Standard
        RadioButton移動.FlatStyle = FlatStyle.Standard
        RadioButton複写.FlatStyle = FlatStyle.Standard
        RadioButton選択.FlatStyle = FlatStyle.Standard
        RadioButton三角床.FlatStyle = FlatStyle.Standard
        RadioButton壁01.FlatStyle = FlatStyle.Standard
        RadioButton壁02.FlatStyle = FlatStyle.Standard
        RadioButton壁03.FlatStyle = FlatStyle.Standard
        RadioButton壁04.FlatStyle = FlatStyle.Standard
        RadioButton壁05.FlatStyle = FlatStyle.Standard
        RadioButton壁06.FlatStyle = FlatStyle.Standard
        RadioButton壁07.FlatStyle = FlatStyle.Standard
        RadioButton壁08.FlatStyle = FlatStyle.Standard
        RadioButton壁09.FlatStyle = FlatStyle.Standard
        RadioButton壁10.FlatStyle = FlatStyle.Standard
        RadioButton平行複写.FlatStyle = FlatStyle.Standard
        RadioButton単柱.FlatStyle = FlatStyle.Standard
        RadioButton梁配置.FlatStyle = FlatStyle.Standard
        RadioButtonＸ方向.FlatStyle = FlatStyle.Standard
        RadioButtonＹ方向.FlatStyle = FlatStyle.Standard
        RadioButton通し柱.FlatStyle = FlatStyle.Standard
        RadioButton出隅柱.FlatStyle = FlatStyle.Standard
        RadioButton外周点.FlatStyle = FlatStyle.Standard
        RadioButton準壁2.FlatStyle = FlatStyle.Standard
        RadioButton準壁3.FlatStyle = FlatStyle.Standard
        RadioButton準壁4.FlatStyle = FlatStyle.Standard
        RadioButton準壁5.FlatStyle = FlatStyle.Standard
        RadioButton準壁6.FlatStyle = FlatStyle.Standard
        RadioButton多角入力.FlatStyle = FlatStyle.Standard
        RadioButton火打.FlatStyle = FlatStyle.Standard
        RadioButton耐壁線.FlatStyle = FlatStyle.Standard
        RadioButton特殊壁.FlatStyle = FlatStyle.Standard
        RadioButton数値入力.FlatStyle = FlatStyle.Standard
        RadioButton制震金具.FlatStyle = FlatStyle.Standard
        RadioButton垂れ壁.FlatStyle = FlatStyle.Standard
        RadioButton垂腰壁.FlatStyle = FlatStyle.Standard
        RadioButton壁11.FlatStyle = FlatStyle.Standard
        RadioButton壁12.FlatStyle = FlatStyle.Standard
        RadioButton壁13.FlatStyle = FlatStyle.Standard
        RadioButton壁14.FlatStyle = FlatStyle.Standard
        RadioButton壁15.FlatStyle = FlatStyle.Standard
        RadioButton壁16.FlatStyle = FlatStyle.Standard
        RadioButton壁17.FlatStyle = FlatStyle.Standard
        RadioButton壁18.FlatStyle = FlatStyle.Standard
        RadioButton壁19.FlatStyle = FlatStyle.Standard
        RadioButton壁20.FlatStyle = FlatStyle.Standard
        RadioButton制震壁.FlatStyle = FlatStyle.Standard
        RadioButton特殊A.FlatStyle = FlatStyle.Standard
        RadioButton特殊B.FlatStyle = FlatStyle.Standard
        RadioButton特殊C.FlatStyle = FlatStyle.Standard
        RadioButton特殊D.FlatStyle = FlatStyle.Standard
        RadioButton特殊E.FlatStyle = FlatStyle.Standard
        RadioButton特殊F.FlatStyle = FlatStyle.Standard
        RadioButton特殊G.FlatStyle = FlatStyle.Standard
        RadioButton特殊H.FlatStyle = FlatStyle.Standard
        RadioButton特殊I.FlatStyle = FlatStyle.Standard
        RadioButton特殊J.FlatStyle = FlatStyle.Standard
        RadioButton特殊K.FlatStyle = FlatStyle.Standard
        RadioButton特殊L.FlatStyle = FlatStyle.Standard
        RadioButton特殊M.FlatStyle = FlatStyle.Standard
        RadioButton特殊N.FlatStyle = FlatStyle.Standard
        RadioButton特殊O.FlatStyle = FlatStyle.Standard
        RadioButton特殊P.FlatStyle = FlatStyle.Standard
        RadioButton特殊Q.FlatStyle = FlatStyle.Standard
        RadioButton特殊R.FlatStyle = FlatStyle.Standard
        RadioButton特殊S.FlatStyle = FlatStyle.Standard
        RadioButton特殊T.FlatStyle = FlatStyle.Standard
        RadioButton三角編集.FlatStyle = FlatStyle.Standard
        RadioButton計測.FlatStyle = FlatStyle.Standard
        RadioButton選択2.FlatStyle = FlatStyle.Standard
        RadioButton境界線.FlatStyle = FlatStyle.Standard

        ' The empty Then branch leaves the room list as it is when a floor button is checked.
        ' Choosing any other tool hides the list.
        If RadioButton三角床.Checked = True Or RadioButton四角床.Checked = True Then
        Else
            List室名一覧.Visible = False
        End If

        Panel属性移動.Visible = False
        SiyoYomikomiChk = False
        ' WorkStyle still holds the previous tool's value at this point, because the new value is
        ' assigned further down. ToriyameIdoCopy therefore runs only when the user leaves move or
        ' copy while it waits for a base point. That state is detected by an exact match on the
        ' status-bar text, so editing that prompt string elsewhere silently disables this step.
        If (WorkStyle = 4 Or WorkStyle = 5) And ToolStripStatusLabel1.Text = "　基準点を左クリック　取り消しは、右クリック" Then
            ToriyameIdoCopy()
            Panel属性移動.Visible = False
        End If
        ' These flags and counters are cleared so that a line, triangle or multi-point input the
        ' previous tool left half-finished does not carry over into the new tool.
        drawFlag = False
        ItijiDataCount = 0
        IdoHukusyaChk = False
        HeikoHukusyaChk = False
        SankakuChk = 0
        TaPointChk = 0

        'グリッドスナップをなしに
        main_bord.Cursor = Cursors.Default

        ' Both floating panels are pinned to the top-left corner of main_bord, so they line up
        ' with the drawing area when a later branch shows them.
        Panel属性移動.Left = main_bord.Left
        Panel属性移動.Top = main_bord.Top
        Panel計測.Left = main_bord.Left
        Panel計測.Top = main_bord.Top
        Panel計測.Visible = False

        '属性変更コマンド無効とする
        属性編集ToolStripMenuItem.Enabled = False

        '更新ボタン　戻る有効とする
        ToolStrip再表示.Enabled = True
        前に戻すToolStripMenuItem.Enabled = False
        前に戻す２ToolStripMenuItem.Enabled = False
        前に戻す３ToolStripMenuItem.Enabled = False

        '表示座標表示は有効とする
        表示座標範囲線表示ToolStripMenuItem.Enabled = True
        ' The floor outline menu is re-enabled only when WorkSentakuSyile is 0. For other values
        ' it keeps whatever state an earlier tool left.
        If WorkSentakuSyile = 0 Then 床外周ライン表示ToolStripMenu.Enabled = True
        補助線表示ToolStripMenuItem.Enabled = True

        '属性ウィンドウは表示しない
        Button属性移動設定.Visible = True

        '補助線
        If sender.tag = 0 Then

            '選択されたかチェック
            If RadioButton補助線.Checked = False Then Exit Sub

            '作業種別を入れる
            WorkStyle = 0

            'ボタン色を反転
            RadioButton補助線.FlatStyle = FlatStyle.Popup

            ' In this branch and every other handled branch, WorkStyle is set to the same number
            ' as the Tag.
            ToolStripStatusLabel3.Text = "補助線"

            '選択種別による補助線の動作
            If WorkSentakuSyile = 7 Then
                ' When WorkSentakuSyile is 7 or 2, the same button starts a different job, with
                ' its own prompts. These cases exit at once, so they skip the help-line display,
                ' the WorkLineCount snapshot, the focus and cursor reset, and the final redraw.
                ToolStripStatusLabel1.Text = "　消去する部屋線の始点を左クリック"
                ToolStripStatusLabel2.Text = "部屋線消去"
                ToolStripStatusLabel3.Text = "消去線"
                Exit Sub

            ElseIf WorkSentakuSyile = 2 Then
                ToolStripStatusLabel1.Text = "　軸組計算する始点を左クリック"
                ToolStripStatusLabel2.Text = "斜め芯入力"
                Exit Sub
            End If

            '補助線表示を有効にする
            If 補助線表示ToolStripMenuItem.Checked = False Then
                補助線表示ToolStripMenuItem.Checked = True
                補助線表示ToolStripMenuItem.Enabled = False
                ' The help-line display is forced on and its menu item is locked, so the lines
                ' stay visible while this tool is active. A redraw happens only when the display
                ' was off; this branch exits before the common tail, so no redraw happens when the
                ' display was already on.
                GamenSaihyoji()
            End If

            ' WorkLineCount records LineCount at the moment the tool starts. The same snapshot is
            ' taken by the floor, move, copy, parallel copy, pillar, beam, polygon, numeric input,
            ' hanging wall and bearing wall branches, but not by the delete branches.
            WorkLineCount = LineCount

            '外周ライン境界線を求めるフラグをOFF
            TansenSakujoChk = False

            'エリア検索用のフラグOFF
            EriaSerchChk = False

            ToolStripStatusLabel1.Text = "　始点を左クリック"
            main_bord.Focus()

            'カーソルを元に戻す
            Cursor.Current = Cursors.Default
            ' Exiting here skips the shared tail, so no second GamenSaihyoji runs.
            Exit Sub

            '削除
        ElseIf sender.tag = 1 Then

            '選択されたかチェック
            If RadioButton単線削除.Checked = False Then Exit Sub

            '作業種別を入れる
            WorkStyle = 1

            'ボタン色を反転
            RadioButton単線削除.FlatStyle = FlatStyle.Popup

            ' Deletion locks the back button and its menu item. The status prompt depends on
            ' WorkSentakuSyile, and any value not listed below falls into the final Else prompt.
            ToolStripStatusLabel3.Text = "削除"

            '更新ボタン　戻る無効とする
            ToolStrip戻る.Enabled = False
            戻るToolStripMenuItem.Enabled = False


            If WorkSentakuSyile = 0 Then
                ' The prompts for 0, 4, 6 and the Else case mention restoring with a right click.
                ' The prompt for 11 points to the back button, and the prompts for 2 and 5 offer
                ' no restore.
                ToolStripStatusLabel1.Text = "　* 床又は補助線を削除 **　枠線内又は補助線を左クリック　削除後右クリックで復帰"

            ElseIf WorkSentakuSyile = 2 Then
                ToolStripStatusLabel1.Text = "　** 通り芯を削除 **　芯を左クリック"

            ElseIf WorkSentakuSyile = 4 Then
                ToolStripStatusLabel1.Text = "　** 垂壁を削除 **　垂壁を左クリック　削除後右クリックで復帰"

            ElseIf WorkSentakuSyile = 5 Then
                ToolStripStatusLabel1.Text = "　** 1/4床を削除 **　枠線を左クリック"

            ElseIf WorkSentakuSyile = 6 Then
                ToolStripStatusLabel1.Text = "　** 小屋裏を削除 **　枠線内を左クリック　削除後右クリックで復帰"

            ElseIf WorkSentakuSyile = 11 Then
                ToolStripStatusLabel1.Text = "　** 床剛性を削除 **　枠線内又は火打を左クリック　削除後「戻る」ボタンで復帰"

            Else
                ToolStripStatusLabel1.Text = "　** 壁又は補助線を削除 **　壁又は補助線を左クリック　削除後右クリックで復帰"

            End If

            'エリア削除
        ElseIf sender.tag = 2 Then

            '選択されたかチェック
            If RadioButtonエリア削除.Checked = False Then Exit Sub

            '作業種別を入れる
            WorkStyle = 2
            ' Area delete takes no WorkLineCount snapshot. It only changes the prompt when
            ' WorkSentakuSyile is 2.
            RadioButtonエリア削除.FlatStyle = FlatStyle.Popup
            ToolStripStatusLabel3.Text = "削除"

            '前に戻るボタン禁止
            ToolStrip戻る.Enabled = False
            戻るToolStripMenuItem.Enabled = False


            If WorkSentakuSyile = 2 Then
                ToolStripStatusLabel1.Text = "　** 斜め芯削除 **エリアで囲む（左ボタンを押しながらマウスを移動して左ボタンを放す）"
            Else
                ToolStripStatusLabel1.Text = "　** エリア削除 **エリアで囲む（左ボタンを押しながらマウスを移動して左ボタンを放す）　削除後、右クリックで復帰"
            End If

            '四角床
        ElseIf sender.tag = 3 Then

            '選択されたかチェック
            If RadioButton四角床.Checked = False Then Exit Sub

            '作業種別を入れる
            WorkStyle = 3
            ' The rectangle tool clears the same two search flags as the help-line tool. Its
            ' status label 3 is set only for WorkSentakuSyile 0 and 6; for other values it keeps
            ' the previous tool's text.
            WorkLineCount = LineCount
            RadioButton四角床.FlatStyle = FlatStyle.Popup
            ToolStripStatusLabel1.Text = "　四角の始点を左クリック"

            '外周ライン境界線を求めるフラグをOFF
            TansenSakujoChk = False

            'エリア検索用のフラグOFF
            EriaSerchChk = False

            If WorkSentakuSyile = 0 Then

                '選択された階の居室登録ファイルが存在する場合
                If Dir(KihonFolder & "\室名一覧.DAT") = "" Then

                    ' Dir returns an empty string when the file does not exist, so the room list
                    ' stays hidden when the current folder has no 室名一覧.DAT.
                    List室名一覧.Visible = False
                Else
                    If Saisyo1Chk = False Then
                        ' The list is made visible only while Saisyo1Chk is False. Its height is
                        ' set in either case.
                        List室名一覧.Visible = True
                    End If
                    ' The height stretches the list down to the bottom edge of main_bord. For
                    ' example, a board at Top 40 with Height 600 and a list at Top 100 gives 40 +
                    ' 600 − 100 = 540.
                    List室名一覧.Height = main_bord.Top + main_bord.Height - List室名一覧.Top
                End If


                ToolStripStatusLabel3.Text = "四角床"
            ElseIf WorkSentakuSyile = 6 Then
                ToolStripStatusLabel3.Text = "四角物置"
            End If

            '移動
        ElseIf sender.tag = 4 Then

            '選択されたかチェック
            If RadioButton移動.Checked = False Then Exit Sub

            '作業種別を入れる
            WorkStyle = 4
            ' Move, copy and parallel copy all disable the back button. For move, the prompt asks
            ' for a click on a floor or storage shape when WorkSentakuSyile is 0 or 6, and for an
            ' area drag in every other case.
            WorkLineCount = LineCount
            RadioButton移動.FlatStyle = FlatStyle.Popup
            ToolStripStatusLabel3.Text = "移動"

            '前に戻るボタン禁止
            ToolStrip戻る.Enabled = False
            戻るToolStripMenuItem.Enabled = False


            '選択種別による移動の挙動
            If WorkSentakuSyile = 0 Then
                ToolStripStatusLabel1.Text = "　床を左クリック"
            ElseIf WorkSentakuSyile = 6 Then
                ToolStripStatusLabel1.Text = "　小屋裏物置を左クリック"
            Else
                ToolStripStatusLabel1.Text = "　移動する線分をエリアで囲む（左ボタンを押しながらマウスを移動して左ボタンを放す）"
            End If


            '複写
        ElseIf sender.tag = 5 Then

            '選択されたかチェック
            If RadioButton複写.Checked = False Then Exit Sub

            '作業種別を入れる
            WorkStyle = 5
            WorkLineCount = LineCount
            RadioButton複写.FlatStyle = FlatStyle.Popup
            ToolStripStatusLabel3.Text = "複写"

            ' ReHukusyaChk is cleared so that each copy session starts fresh. The triangle edit
            ' branch clears it as well.
            ReHukusyaChk = False
            '前に戻るボタン禁止
            ToolStrip戻る.Enabled = False
            戻るToolStripMenuItem.Enabled = False


            '選択種別による複写の挙動
            If WorkSentakuSyile = 0 Then
                ToolStripStatusLabel1.Text = "　床を左クリック"
            ElseIf WorkSentakuSyile = 6 Then
                ToolStripStatusLabel1.Text = "　小屋裏物置を左クリック"
            Else
                ToolStripStatusLabel1.Text = "　複写する線分をエリアで囲む（左ボタンを押しながらマウスを移動して左ボタンを放す）"

            End If


            '選択
        ElseIf sender.tag = 6 Then

            '選択されたかチェック
            If RadioButton選択.Checked = False Then Exit Sub

            '作業種別を入れる
            WorkStyle = 6
            RadioButton選択.FlatStyle = FlatStyle.Popup
            ToolStripStatusLabel3.Text = "編集"
            ' SaisyoChk is set to True when the select tool is chosen, and the redraw button is
            ' disabled. When WorkSentakuSyile is 2, 5 or 6, status label 1 keeps the previous
            ' tool's prompt.
            SaisyoChk = True

            '更新ボタン無効
            ToolStrip再表示.Enabled = False

            '選択種別による編集の挙動
            If WorkSentakuSyile = 1 Then

                '外周ライン外削除確認メニューが有効なら
                If 外周ライン外削除確認ToolStripMenuItem.Checked = True Then
                    ' The wording depends on the 外周ライン外削除確認 menu check: when it is checked, the
                    ' prompt also offers Shift+click.
                    ToolStripStatusLabel1.Text = "　左クリックで、編集壁・補助線指定　Shift＋左クリックで、削除壁等復活"
                Else
                    ToolStripStatusLabel1.Text = "　編集壁又は補助線を左クリック"
                End If

            ElseIf WorkSentakuSyile = 0 Then
                ToolStripStatusLabel1.Text = "　編集床を左クリック"

            ElseIf WorkSentakuSyile = 3 Then
                ToolStripStatusLabel1.Text = "　編集柱を左クリック"

            ElseIf WorkSentakuSyile = 4 Then
                ToolStripStatusLabel1.Text = "　編集垂壁・腰壁を左クリック"

            End If


            '三角床
        ElseIf sender.tag = 7 Then

            '選択されたかチェック
            If RadioButton三角床.Checked = False Then Exit Sub

            '作業種別を入れる
            WorkStyle = 7
            ' The triangle tool mirrors the rectangle branch: it takes the same room-list file
            ' check and height fit, and it sets label 3 only for WorkSentakuSyile 0 and 6. Unlike
            ' the rectangle branch, it does not clear TansenSakujoChk or EriaSerchChk.
            WorkLineCount = LineCount
            RadioButton三角床.FlatStyle = FlatStyle.Popup
            ToolStripStatusLabel1.Text = "　三角の始点を左クリック"

            If WorkSentakuSyile = 0 Then


                '選択された階の居室登録ファイルが存在する場合
                If Dir(KihonFolder & "\室名一覧.DAT") = "" Then

                    List室名一覧.Visible = False
                Else
                    If Saisyo1Chk = False Then
                        List室名一覧.Visible = True
                    End If
                    List室名一覧.Height = main_bord.Top + main_bord.Height - List室名一覧.Top
                End If


                ToolStripStatusLabel3.Text = "三角床"

            ElseIf WorkSentakuSyile = 6 Then

                ToolStripStatusLabel3.Text = "三角物置"
            End If


            '平行複写
        ElseIf sender.tag = 18 Then

            '選択されたかチェック
            If RadioButton平行複写.Checked = False Then Exit Sub

            '作業種別を入れる
            WorkStyle = 18
            WorkLineCount = LineCount
            RadioButton平行複写.FlatStyle = FlatStyle.Popup
            ' The prompt mentions walls only when WorkSentakuSyile is not 0, 6, 10 or 11.
            If WorkSentakuSyile = 0 Or WorkSentakuSyile = 6 Or WorkSentakuSyile = 10 Or WorkSentakuSyile = 11 Then
                ToolStripStatusLabel1.Text = "　距離入力後、複写・移動する線を左クリックで指定　右クリックで解除"
            Else
                ToolStripStatusLabel1.Text = "　距離入力後、複写・移動する壁又は線を左クリックで指定　右クリックで解除"
            End If
            ToolStripStatusLabel3.Text = "平行複・移"

            '前に戻るボタン禁止
            ToolStrip戻る.Enabled = False
            戻るToolStripMenuItem.Enabled = False
            ファイルToolStripMenuItem.Enabled = False
            読込履歴ToolStripMenuItem.Enabled = False
            編集ToolStripMenuItem.Enabled = False
            表示ToolStripMenuItem.Enabled = False
            環境設定ToolStripMenuItem.Enabled = False
            ヘルプToolStripMenuItem.Enabled = False

            ' DoEvents processes pending messages, so the disabled menus repaint before the offset
            ' form opens.
            System.Windows.Forms.Application.DoEvents()

            '入力領域禁止
            Panel入力状態.Enabled = False

            ' Unlike the other dialog branches, this one also disables the input panel, ToolStrip1
            ' and main_bord itself. Nothing in this handler enables them again.
            GroupBox1.Enabled = False
            GroupBox2.Enabled = False
            ToolStrip1.Enabled = False

            main_bord.Enabled = False
            HiutiChk = 1

            ' OffsetBord is shown modelessly, so the handler returns at once. Exiting here skips
            ' the shared redraw, the focus call and the cursor reset.
            OffsetBord.Show()
            Exit Sub

            '単柱
        ElseIf sender.tag = 19 Then

            '選択されたかチェック
            If RadioButton単柱.Checked = False Then Exit Sub

            '作業種別を入れる
            WorkStyle = 19
            ' Same as the beam and hanging wall branches: the menus and both group boxes are
            ' locked, ZokuseiHensyuChk is set, and zokuseihensyu is shown modelessly. ToolStrip1,
            ' main_bord and the input panel stay enabled.
            WorkLineCount = LineCount
            RadioButton単柱.FlatStyle = FlatStyle.Popup
            ToolStripStatusLabel1.Text = "　位置を左クリック"
            ToolStripStatusLabel3.Text = "独立柱"
            '前に戻るボタン禁止
            ToolStrip戻る.Enabled = False
            戻るToolStripMenuItem.Enabled = False
            ファイルToolStripMenuItem.Enabled = False
            読込履歴ToolStripMenuItem.Enabled = False
            編集ToolStripMenuItem.Enabled = False
            表示ToolStripMenuItem.Enabled = False
            環境設定ToolStripMenuItem.Enabled = False
            ヘルプToolStripMenuItem.Enabled = False

            System.Windows.Forms.Application.DoEvents()
            '入力領域禁止

            GroupBox1.Enabled = False
            GroupBox2.Enabled = False
            ZokuseiHensyuChk = True

            zokuseihensyu.Show()
            Exit Sub


            '梁配置
        ElseIf sender.tag = 20 Then

            '選択されたかチェック
            If RadioButton梁配置.Checked = False Then Exit Sub

            '作業種別を入れる
            WorkStyle = 20
            ' The beam branch (tag 20) and the hanging wall branch (tag 37) run the same steps and
            ' show the same label 3 text; only WorkStyle differs.
            WorkLineCount = LineCount
            RadioButton梁配置.FlatStyle = FlatStyle.Popup
            ToolStripStatusLabel1.Text = "　始点を左クリック"
            ToolStripStatusLabel3.Text = "垂壁・腰壁"
            '前に戻るボタン禁止
            ToolStrip戻る.Enabled = False
            戻るToolStripMenuItem.Enabled = False
            ファイルToolStripMenuItem.Enabled = False
            読込履歴ToolStripMenuItem.Enabled = False
            編集ToolStripMenuItem.Enabled = False
            表示ToolStripMenuItem.Enabled = False
            環境設定ToolStripMenuItem.Enabled = False
            ヘルプToolStripMenuItem.Enabled = False

            System.Windows.Forms.Application.DoEvents()
            '入力領域禁止

            GroupBox1.Enabled = False
            GroupBox2.Enabled = False
            ZokuseiHensyuChk = True

            zokuseihensyu.Show()
            Exit Sub

            '梁配置X方向
        ElseIf sender.tag = 21 Then

            '梁配置Y方向
        ElseIf sender.tag = 22 Then

            '通し柱
        ElseIf sender.tag = 23 Then

            '出隅柱
        ElseIf sender.tag = 24 Then

            '外周点
        ElseIf sender.tag = 25 Then

            '準壁2
        ElseIf sender.tag = 26 Then

            '準壁3
        ElseIf sender.tag = 27 Then

            '準壁4
        ElseIf sender.tag = 28 Then

            '準壁5
        ElseIf sender.tag = 29 Then

            '準壁6
        ElseIf sender.tag = 30 Then

            '多角形
        ElseIf sender.tag = 31 Then

            '選択されたかチェック
            If RadioButton多角入力.Checked = False Then Exit Sub

            '作業種別を入れる
            WorkStyle = 31
            ' The polygon tool forces the floor outline display on and then locks that menu item,
            ' redrawing only when the display was off.
            WorkLineCount = LineCount
            RadioButton多角入力.FlatStyle = FlatStyle.Popup
            ToolStripStatusLabel1.Text = "　左クリックで入力、閉じる前の点で右クリックし確定、戻る場合は「Esc」または「戻る」ボタン"
            ToolStripStatusLabel3.Text = "外周ライン"

            If 床外周ライン表示ToolStripMenu.Checked = False Then
                床外周ライン表示ToolStripMenu.Checked = True
                GamenSaihyoji()
            End If
            床外周ライン表示ToolStripMenu.Enabled = False

            'この階に、床外周ラインが存在してたら、自動削除
            If GaisyuChk(Kaisu) = True Then
                ' Existing outline rows for this floor are found by a 300 in column 0 and a match
                ' between column 8 and Kaisu. Answering No keeps them, and the tool stays active.
                If MessageBox.Show("この階に、床外周ラインが存在しています。" & vbCr & vbCr & "削除しますか？" _
                                , "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then
                    Dim LoopJ As Integer
                    ' Each matching row has its columns 0 to 29 set to zero in place; rows are not
                    ' removed here, and DataSeiri is called afterwards. The loop reuses the
                    ' method-level i for the inner column index, which is safe because i is not
                    ' read after this branch.
                    For LoopJ = 1 To LineCount
                        If CadData(LoopJ, 0) = 300 And CadData(LoopJ, 8) = Kaisu Then
                            ''配列初期化
                            For i = 0 To 29
                                CadData(LoopJ, i) = 0
                            Next

                        End If
                    Next

                    ' HozonCHK is set and the floor's GaisyuChk entry is cleared, so the outline
                    ' is no longer counted for this floor. The shared tail then redraws once more
                    ' after GamenSaihyoji here.
                    HozonCHK = True
                    GaisyuChk(Kaisu) = False
                    DataSeiri()
                    GamenSaihyoji()
                End If
            End If

            '梁外周
        ElseIf sender.tag = 32 Then

            '火打
        ElseIf sender.tag = 33 Then

            '耐壁線
        ElseIf sender.tag = 34 Then

            '数値入力
        ElseIf sender.tag = 35 Then

            '選択されたかチェック
            If RadioButton数値入力.Checked = False Then Exit Sub

            '作業種別を入れる
            WorkStyle = 35
            ' Numeric input chooses its prompt from WorkSentakuSyile (0 floor, 6 storage, else
            ' wall). It then calls 属性編集 and exits before the shared redraw.
            WorkLineCount = LineCount
            RadioButton数値入力.FlatStyle = FlatStyle.Popup
            ToolStripStatusLabel3.Text = "数値入力 "

            If WorkSentakuSyile = 0 Then
                ToolStripStatusLabel1.Text = "　床の広さ等を入力後、左クリックで位置指定・右クリックで解除"
            ElseIf WorkSentakuSyile = 6 Then
                ToolStripStatusLabel1.Text = "　物置の広さ等を入力後、左クリックで位置指定・右クリックで解除"
            Else
                ToolStripStatusLabel1.Text = "　壁の長さ等を入力後、左クリックで位置指定・右クリックで解除"
            End If

            属性編集()
            Exit Sub

            '腰壁
        ElseIf sender.tag = 36 Then

            '垂壁
        ElseIf sender.tag = 37 Then

            '選択されたかチェック
            If RadioButton垂れ壁.Checked = False Then Exit Sub

            '作業種別を入れる
            WorkStyle = 37
            ' This follows the same lock-and-show steps as the beam branch; only WorkStyle is
            ' different.
            WorkLineCount = LineCount
            RadioButton垂れ壁.FlatStyle = FlatStyle.Popup
            ToolStripStatusLabel1.Text = "　始点を左クリック "
            ToolStripStatusLabel3.Text = "垂壁・腰壁"

            '前に戻るボタン禁止
            ToolStrip戻る.Enabled = False
            戻るToolStripMenuItem.Enabled = False
            ファイルToolStripMenuItem.Enabled = False
            読込履歴ToolStripMenuItem.Enabled = False
            編集ToolStripMenuItem.Enabled = False
            表示ToolStripMenuItem.Enabled = False
            環境設定ToolStripMenuItem.Enabled = False
            ヘルプToolStripMenuItem.Enabled = False

            System.Windows.Forms.Application.DoEvents()
            '入力領域禁止

            GroupBox1.Enabled = False
            GroupBox2.Enabled = False
            ZokuseiHensyuChk = True

            zokuseihensyu.Show()
            Exit Sub

            '半間壁
        ElseIf sender.tag = 69 Then

            '耐力壁
        ElseIf sender.tag = 47 Then

            '選択されたかチェック
            If RadioButton壁20.Checked = False Then Exit Sub

            '作業種別を入れる
            WorkStyle = 47
            ' Tag 47 belongs to RadioButton壁20. Unlike the other dialog branches, it enables the
            ' input panel and also disables the toolbar's file and floor buttons.
            WorkLineCount = LineCount
            RadioButton壁20.FlatStyle = FlatStyle.Popup
            ToolStripStatusLabel3.Text = "耐力壁"
            '前に戻るボタン禁止
            ToolStrip戻る.Enabled = False
            戻るToolStripMenuItem.Enabled = False
            ファイルToolStripMenuItem.Enabled = False
            読込履歴ToolStripMenuItem.Enabled = False
            編集ToolStripMenuItem.Enabled = False
            表示ToolStripMenuItem.Enabled = False
            環境設定ToolStripMenuItem.Enabled = False
            ヘルプToolStripMenuItem.Enabled = False

            System.Windows.Forms.Application.DoEvents()

            '入力領域許可
            Panel入力状態.Enabled = True

            '全禁止
            GroupBox1.Enabled = False
            GroupBox2.Enabled = False
            ToolStrip新規作成.Enabled = False
            ToolStrip開く.Enabled = False
            ToolStrip保存.Enabled = False
            ToolStrip概要.Enabled = False
            ToolStrip１階.Enabled = False
            ToolStrip２階.Enabled = False
            ToolStrip３階.Enabled = False

            ' Before the form is shown, its specification-load checkbox is reset to unchecked with
            ' the default control colour, its first colour option is selected, and KabeIro is set
            ' to match. This way each bearing-wall session opens with the same defaults.
            SiyoYomikomiChk = False
            zokuseihensyu.Check仕様読込.BackColor = Color.FromKnownColor(KnownColor.Control)
            zokuseihensyu.Check仕様読込.Checked = False
            zokuseihensyu.Radio色0.Checked = True
            KabeIro = 10
            ZokuseiHensyuChk = True

            zokuseihensyu.Show()
            Exit Sub

            '三角編集
        ElseIf sender.tag = 110 Then

            '選択されたかチェック
            If RadioButton三角編集.Checked = False Then Exit Sub

            '作業種別を入れる
            WorkStyle = 110
            ' SentakuZumiChk is cleared so that no earlier selection carries into the vertex edit.
            ' When WorkSentakuSyile is 2 or 5, neither status label is changed.
            RadioButton三角編集.FlatStyle = FlatStyle.Popup
            '選択済フラグ解除
            SentakuZumiChk = False

            If WorkSentakuSyile = 0 Then
                ToolStripStatusLabel1.Text = "　編集する頂点（端点）をエリアで囲む（左ボタンを押しながらマウスを移動して左ボタンを放す）"
                ToolStripStatusLabel3.Text = "三角補助編集"
            ElseIf WorkSentakuSyile = 1 Then
                ToolStripStatusLabel1.Text = "　編集する端点をエリアで囲む（左ボタンを押しながらマウスを移動して左ボタンを放す）"
                ToolStripStatusLabel3.Text = "耐壁補助編集"
            ElseIf WorkSentakuSyile = 3 Or WorkSentakuSyile = 4 Or WorkSentakuSyile = 6 Then
                ToolStripStatusLabel1.Text = "　編集する端点をエリアで囲む（左ボタンを押しながらマウスを移動して左ボタンを放す）"
                ToolStripStatusLabel3.Text = "補助線編集"
            End If

            ReHukusyaChk = False
            '前に戻るボタン禁止
            ToolStrip戻る.Enabled = False
            戻るToolStripMenuItem.Enabled = False

            '計測
        ElseIf sender.tag = 111 Then

            '選択されたかチェック
            If RadioButton計測.Checked = False Then Exit Sub

            '作業種別を入れる
            WorkStyle = 111
            RadioButton計測.FlatStyle = FlatStyle.Popup
            ToolStripStatusLabel1.Text = "　計測の始点を左クリック "
            ToolStripStatusLabel3.Text = "計測"
            '前に戻るボタン禁止
            ToolStrip戻る.Enabled = False
            戻るToolStripMenuItem.Enabled = False
            ' The measuring panel is shown at the board's corner with an empty readout, ready for
            ' the first measured point.
            Panel計測.Visible = True
            Label計測表示.Text = ""

            '選択２
        ElseIf sender.tag = 112 Then

            '選択されたかチェック
            If RadioButton選択2.Checked = False Then Exit Sub

            '作業種別を入れる
            WorkStyle = 112
            RadioButton選択2.FlatStyle = FlatStyle.Popup
            ToolStripStatusLabel1.Text = "　編集する壁をエリアで囲む（左ボタンを押しながらマウスを移動して左ボタンを放す）"
            ToolStripStatusLabel3.Text = "編集2"

        ElseIf sender.tag = 300 Then

            '選択されたかチェック
            If RadioButton境界線.Checked = False Then Exit Sub

            '作業種別を入れる
            WorkStyle = 300
            ' The boundary tool forces the display-range line option on and then locks it, so the
            ' lines being drawn stay visible.
            RadioButton境界線.FlatStyle = FlatStyle.Popup
            ToolStripStatusLabel3.Text = "表示座標範囲"
            ToolStripStatusLabel1.Text = "　始点を左クリック"
            表示座標範囲線表示ToolStripMenuItem.Checked = True
            表示座標範囲線表示ToolStripMenuItem.Enabled = False
        ElseIf sender.tag = 301 Then

            '選択されたかチェック
            If RadioButton外周点.Checked = False Then Exit Sub

            '作業種別を入れる
            WorkStyle = 301
            ' The move panel is shrunk to 135 by 58 and laid out so that only the X and Y text
            ' boxes and their labels show. Its set button, coordinate label, offset label and
            ' coordinate boxes are hidden.
            RadioButton外周点.FlatStyle = FlatStyle.Popup
            ToolStripStatusLabel3.Text = "外周ライン座標"
            ToolStripStatusLabel1.Text = "　外周ラインの角を左クリック"

            If 床外周ライン表示ToolStripMenu.Checked = False Then
                床外周ライン表示ToolStripMenu.Checked = True
                GamenSaihyoji()
            End If
            床外周ライン表示ToolStripMenu.Enabled = False

            RadioButton端点.Checked = True
            Text属性移動Ｘ.Text = ""
            Text属性移動Ｙ.Text = ""
            Panel属性移動.Width = 135
            Panel属性移動.Height = 58
            LabelＸ方向.Left = 12
            LabelＸ方向.Top = 7
            LabelＹ方向.Left = 12
            LabelＹ方向.Top = 30
            Text属性移動Ｘ.Left = 61
            Text属性移動Ｘ.Top = 4
            Text属性移動Ｙ.Left = 61
            Text属性移動Ｙ.Top = 27
            Label97.Left = 114
            Label97.Top = 7
            Label98.Left = 114
            Label98.Top = 30
            Button属性移動設定.Visible = False
            Label座標.Visible = False
            Labelオフセット.Visible = False
            Text属性移動座標Ｘ.Visible = False
            Text属性移動座標Ｙ.Visible = False
            Panel属性移動.Visible = True
            ' Clearing GamenSaihyojiChk makes sure the shared tail redraws, even if the flag was
            ' left True.
            GamenSaihyojiChk = False
            Text属性移動Ｘ.Text = ""
            Text属性移動Ｙ.Text = ""

            ' The loop leaves i at the first outline row for this floor. When there is no such
            ' row, a finished For loop leaves i at LineCount + 1. For example, with LineCount = 0
            ' the body never runs, i stays 1, 1 > 0 holds, and the message appears.
            For i = 1 To LineCount
                If CadData(i, 0) = 300 And CadData(i, 8) = Kaisu Then
                    Exit For
                End If
            Next
            If i > LineCount Then
                MessageBox.Show("この階に、外周ラインは存在していませんので、" & vbCr & "座標を計測する事は、できません。" _
                                , "情報", MessageBoxButtons.OK, MessageBoxIcon.Asterisk, MessageBoxDefaultButton.Button1)
            End If

        End If

        ' GamenSaihyojiChk acts as a one-shot skip: when it is True, the flag is cleared and this
        ' redraw is skipped. Tags whose branches are empty (21 to 30, 32 to 34, 36 and 69) reach
        ' this point after only the common reset, and WorkStyle keeps its previous value.
        If GamenSaihyojiChk = True Then
            GamenSaihyojiChk = False
        Else
            GamenSaihyoji()
        End If
        ' Focus is returned to the drawing board, so key and mouse input go to the board rather
        ' than to the radio button.
        main_bord.Focus()

        'カーソルを元に戻す
        Cursor.Current = Cursors.Default

    End Sub


#End Region
#End Region
End Class
