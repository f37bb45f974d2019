' Loads wall-element item lists from text files in KihonFolder into the form's combo boxes. When a
' file is missing or fails to read, it falls back to the default copy in the startup folder. The
' FormClosing handler writes the form's values into ZokuseiData and re-enables the main form's
' menus and tool strips according to WorkStyle and SyuryoChk. It also releases the current
' selection, resets shared counters and saves the form position. 回転値算定 builds four corner points
' from WWork, rotates them by the typed angle, and stores the angle, lengths and rotated corners
' in shared arrays.
Imports System.IO
Imports System.Drawing.Drawing2D

Partial Public Class zokuseihensyu
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Appends one item per line of the file to both Combo耐震Ｃｏｎ1 and Combo耐震Ｃｏｎ3, so calling it
    ''' again without clearing the lists repeats every entry.
    ''' </summary>
    Private Sub 壁要素ファイル１()

        ' A runtime error while reading jumps to the recovery label, which discards the working
        ' file and then falls through into the default-copy branch.
        On Error GoTo Err耐震Ｃｏｎ

        Dim ItemComment As String
        Dim Bun1 As String
        Bun1 = "\外面要素.txt"

        ' A missing file goes straight to the default-copy branch without the warning, since there
        ' is nothing to discard.
        If Dir(KihonFolder & Bun1) = "" Then GoTo Err耐震ConEND

        fileNO = FreeFile()

        FileOpen(fileNO, KihonFolder & Bun1, OpenMode.Input)

        ' LineInput strips the line terminator, so every text line, including a blank one, becomes
        ' one combo item.
        Do While Not EOF(fileNO)
            ItemComment = LineInput(fileNO)
            Combo耐震Ｃｏｎ1.Items.Add(ItemComment)
            Combo耐震Ｃｏｎ3.Items.Add(ItemComment)
        Loop

        FileClose(fileNO)

        Exit Sub

Err耐震Ｃｏｎ:

        FileClose(fileNO)

        ' Clearing drops items added before the error, so partial contents never mix with the
        ' default list loaded afterwards.
        Combo耐震Ｃｏｎ1.Items.Clear()
        Combo耐震Ｃｏｎ3.Items.Clear()

        Dim SagyoStr As String

        ' Mid from position 2 drops the leading backslash, so the message shows only the file
        ' name.
        SagyoStr = Mid(Bun1, 2)
        MessageBox.Show(SagyoStr & " に不具合が、生じています。" & vbCr & vbCr & _
        "今までの " & SagyoStr & " を破棄し、" & vbCr & "デフォルトの " & SagyoStr & " で読み込みます。", _
        "注意", MessageBoxButtons.OK, MessageBoxIcon.Warning)

        File.Delete(KihonFolder & Bun1)

' Reached either by the missing-file jump or by falling through from the error handler.
Err耐震ConEND:


        ' The startup-folder file overwrites the working copy in KihonFolder (overwrite True) and
        ' is then read exactly like the first attempt.
        If Dir(Application.StartupPath & Bun1) <> "" Then

            File.Copy(Application.StartupPath & Bun1, KihonFolder & Bun1, True)

            fileNO = FreeFile()

            FileOpen(fileNO, KihonFolder & Bun1, OpenMode.Input)

            Do While Not EOF(fileNO)
                ItemComment = LineInput(fileNO)
                Combo耐震Ｃｏｎ1.Items.Add(ItemComment)
                Combo耐震Ｃｏｎ3.Items.Add(ItemComment)
            Loop

            FileClose(fileNO)

        Else

            MessageBox.Show("本体フォルダに、壁要素関連のファイルがありません。" & vbCr & "再度、インストールする必要があります。", _
            "注意", MessageBoxButtons.OK, MessageBoxIcon.Warning)

            ' YosoUmuChk is set True only when neither the working file nor a default copy was
            ' available.
            YosoUmuChk = True

            Exit Sub

        End If

    End Sub

    ''' <summary>
    ''' Same load-and-recover sequence as 壁要素ファイル１, for the file named in Bun1 here and the single
    ''' list Combo耐震Ｃｏｎ2.
    ''' </summary>
    Private Sub 壁要素ファイル２()

        On Error GoTo Err耐震Ｃｏｎ

        Dim ItemComment As String
        Dim Bun1 As String

        Bun1 = "\芯要素.txt"
        If Dir(KihonFolder & Bun1) = "" Then GoTo Err耐震ConEND

        fileNO = FreeFile()

        FileOpen(fileNO, KihonFolder & Bun1, OpenMode.Input)

        Do While Not EOF(fileNO)
            ItemComment = LineInput(fileNO)
            Combo耐震Ｃｏｎ2.Items.Add(ItemComment)
        Loop

        FileClose(fileNO)

        Exit Sub

Err耐震Ｃｏｎ:

        FileClose(fileNO)

        ' Only Combo耐震Ｃｏｎ2 is cleared, so lists filled by 壁要素ファイル１ are left as they are.
        Combo耐震Ｃｏｎ2.Items.Clear()

        Dim SagyoStr As String

        SagyoStr = Mid(Bun1, 2)
        MessageBox.Show(SagyoStr & " に不具合が、生じています。" & vbCr & vbCr & _
        "今までの " & SagyoStr & " を破棄し、" & vbCr & "デフォルトの " & SagyoStr & " で読み込みます。", _
        "注意", MessageBoxButtons.OK, MessageBoxIcon.Warning)

        File.Delete(KihonFolder & Bun1)

Err耐震ConEND:

        If Dir(Application.StartupPath & Bun1) <> "" Then

            File.Copy(Application.StartupPath & Bun1, KihonFolder & Bun1, True)

            fileNO = FreeFile()

            FileOpen(fileNO, KihonFolder & Bun1, OpenMode.Input)

            Do While Not EOF(fileNO)
                ItemComment = LineInput(fileNO)
                Combo耐震Ｃｏｎ2.Items.Add(ItemComment)
            Loop

            FileClose(fileNO)

        Else

            MessageBox.Show("本体フォルダに、壁要素関連のファイルがありません。" & vbCr & "再度、インストールする必要があります。", _
            "注意", MessageBoxButtons.OK, MessageBoxIcon.Warning)

            YosoUmuChk = True

            Exit Sub

        End If

    End Sub

    Private Sub zokuseihensyu_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        Dim Bunki As String

        Bunki = ""

        ' Only WorkSentakuSyile 1 copies the form values into ZokuseiData, writing indices 0 to 12
        ' and 16 and leaving 13 to 15 untouched. For 1, 3 and 4, a set ZokuseiHensyuChk is
        ' cleared, the main selection radio is reset and SyuryoChk is raised.
        If WorkSentakuSyile = 1 Then

            ZokuseiData(0) = Combo耐震Ｃｏｎ1.Text '耐震Ｃｏｎ番号1
            ZokuseiData(1) = Combo耐震Ｃｏｎ2.Text '耐震Ｃｏｎ番号2
            ZokuseiData(2) = Combo耐震Ｃｏｎ3.Text '耐震Ｃｏｎ番号3
            ZokuseiData(3) = Label耐震Ｃｏｎ1.Text
            ZokuseiData(4) = Label耐震Ｃｏｎ2.Text
            ZokuseiData(5) = Label耐震Ｃｏｎ3.Text
            ZokuseiData(6) = Label耐震Ｃｏｎ合計.Text
            '2012．8．27追加------*********------*************------*********------*******
            ZokuseiData(7) = Combo耐震Ｃｏｎ4.Text
            ZokuseiData(8) = Combo耐震Ｃｏｎ5.Text
            ' The radio state is kept as the text "True" or "False", matching the string values in
            ' the other slots.
            If Radio現況.Checked = True Then
                ZokuseiData(9) = "True"
            Else
                ZokuseiData(9) = "False"
            End If
            ZokuseiData(10) = Text耐力1.Text
            ZokuseiData(11) = Text耐力2.Text
            ZokuseiData(12) = Text耐力3.Text
            '2012．8．27------******--------**********-------*********-------********
            ZokuseiData(16) = KabeIro
            If ZokuseiHensyuChk = True Then
                ZokuseiHensyuChk = False
                maincad.RadioButton選択.Checked = True 'デフォルト
                SyuryoChk = True
            End If
        ElseIf WorkSentakuSyile = 3 Then
            If ZokuseiHensyuChk = True Then
                ZokuseiHensyuChk = False
                maincad.RadioButton選択.Checked = True 'デフォルト
                SyuryoChk = True
            End If
        ElseIf WorkSentakuSyile = 4 Then
            If ZokuseiHensyuChk = True Then
                ZokuseiHensyuChk = False
                maincad.RadioButton選択.Checked = True 'デフォルト
                SyuryoChk = True
            End If
        End If

        '------23.5/20

        If WorkStyle <> 35 And SyuryoChk = True Then
            ' Runs only when WorkStyle is not 35 and SyuryoChk is set, whether it was set just
            ' above or earlier. It re-enables the main form's menus, panels and tool buttons.
            maincad.ファイルToolStripMenuItem.Enabled = True
            If KOJIFOLDACount > 0 Then maincad.読込履歴ToolStripMenuItem.Enabled = True
            maincad.編集ToolStripMenuItem.Enabled = True
            maincad.表示ToolStripMenuItem.Enabled = True
            maincad.環境設定ToolStripMenuItem.Enabled = True
            maincad.ヘルプToolStripMenuItem.Enabled = True

            ' DoEvents lets the main form process pending messages after the menus are enabled and
            ' before the panels and tool strips follow.
            Application.DoEvents()

            maincad.Panel入力状態.Enabled = True
            maincad.GroupBox1.Enabled = True
            maincad.GroupBox2.Enabled = True
            maincad.ToolStrip1.Enabled = True
            maincad.TabControl1.Enabled = True
            maincad.Timer1.Enabled = False
            SentakuZumiChk = False
            maincad.ToolStrip新規作成.Enabled = True
            maincad.ToolStrip開く.Enabled = True
            maincad.ToolStrip保存.Enabled = True
            maincad.ToolStrip概要.Enabled = True
            maincad.ToolStrip１階.Enabled = True
            ' Floor buttons follow Kaidate: 0 enables only the first floor, 1 adds the second, and
            ' 2 adds the second and third.
            If Kaidate >= 1 Then maincad.ToolStrip２階.Enabled = True
            If Kaidate = 2 Then maincad.ToolStrip３階.Enabled = True
        End If

        '------23.5/20

        If WorkStyle <> 35 Then

            ' The selection released depends on WorkSentakuSyile. For 2 with WorkStyle 6, only the
            ' X-direction radio is reset. Any value not listed releases both the point and the
            ' single-line selections.
            If WorkSentakuSyile = 1 Then

                TansenSentakuKaijo()

            ElseIf WorkSentakuSyile = 11 Then

                YukaGoseiHyoji()

            ElseIf WorkSentakuSyile = 4 Then

                HariSentakuKaijo()

            ElseIf WorkSentakuSyile = 2 And WorkStyle = 6 Then

                maincad.RadioButtonＸ方向.Checked = True

            Else

                TenSentakuKaijo()
                TansenSentakuKaijo()

            End If

            ' The status-bar prompt is set only for WorkStyle 6, and only for selection kinds 0,
            ' 1, 3 and 4.
            If WorkStyle = 6 Then

                If WorkSentakuSyile = 1 Then

                    maincad.ToolStripStatusLabel1.Text = "　編集壁・補助線を左クリック"

                ElseIf WorkSentakuSyile = 0 Then

                    maincad.ToolStripStatusLabel1.Text = "　編集床を左クリック"

                ElseIf WorkSentakuSyile = 3 Then

                    maincad.ToolStripStatusLabel1.Text = "　編集柱を左クリック"

                ElseIf WorkSentakuSyile = 4 Then

                    maincad.ToolStripStatusLabel1.Text = "　編集垂壁・腰壁を左クリック"

                End If

            End If

        ElseIf SyuryoChk = True Then

            ' For WorkStyle 35, this branch also clears drawFlag. Unlike the other branch, it
            ' leaves Panel入力状態 and the file and floor tool buttons as they are.
            maincad.RadioButton選択.Checked = True 'デフォルト
            drawFlag = False

            If WorkSentakuSyile = 1 Then

                maincad.ToolStripStatusLabel1.Text = "　編集壁・補助線を左クリック"

            ElseIf WorkSentakuSyile = 0 Then

                maincad.ToolStripStatusLabel1.Text = "　編集床を左クリック"

            ElseIf WorkSentakuSyile = 3 Then

                maincad.ToolStripStatusLabel1.Text = "　編集柱を左クリック"

            ElseIf WorkSentakuSyile = 4 Then

                maincad.ToolStripStatusLabel1.Text = "　編集垂壁・腰壁を左クリック"

            End If

            maincad.ファイルToolStripMenuItem.Enabled = True
            If KOJIFOLDACount > 0 Then maincad.読込履歴ToolStripMenuItem.Enabled = True
            maincad.編集ToolStripMenuItem.Enabled = True
            maincad.表示ToolStripMenuItem.Enabled = True
            maincad.環境設定ToolStripMenuItem.Enabled = True
            maincad.ヘルプToolStripMenuItem.Enabled = True

            maincad.GroupBox1.Enabled = True
            maincad.GroupBox2.Enabled = True
            maincad.ToolStrip1.Enabled = True
            maincad.TabControl1.Enabled = True
            maincad.Timer1.Enabled = False
            SentakuZumiChk = False

        End If

        ' Saves the form position in the KoFormSettei row for this kind: 0 to row 0, 1 to row 1, 3
        ' to row 2 and 4 to row 3. Any other value stores nothing.
        If WorkSentakuSyile = 1 Then

            KoFormSettei(1, 0) = Me.Left
            KoFormSettei(1, 1) = Me.Top

        ElseIf WorkSentakuSyile = 0 Then

            KoFormSettei(0, 0) = Me.Left
            KoFormSettei(0, 1) = Me.Top

        ElseIf WorkSentakuSyile = 3 Then

            KoFormSettei(2, 0) = Me.Left
            KoFormSettei(2, 1) = Me.Top

        ElseIf WorkSentakuSyile = 4 Then

            KoFormSettei(3, 0) = Me.Left
            KoFormSettei(3, 1) = Me.Top

        End If

        If ZokuseiHensyu1FormChk = True Then

            zokuseihensyu1.Close()

        End If

        ' Shared counters and ZokuseiHensyuFormChk are reset so the next opening of the form
        ' starts from a clean state.
        YukaZokuSei = 0
        WWorkLine = 0

        SentakuKaku4Count = 0
        SentakuKaku3Count = 0

        ZokuseiHensyuFormChk = False

        '移動複写

        If WorkStyle = 112 Then

            ' DoEvents between the two radio changes lets the first change's handlers finish
            ' before the second radio is checked.
            IdoHukusyaChk = False
            maincad.RadioButton選択.Checked = True 'デフォルト
            Application.DoEvents()
            maincad.RadioButton選択2.Checked = True

        End If

    End Sub

    Private Sub 回転値算定()
        Dim J As Integer
        Dim haikaku As Object
        Dim Cos_theta As Object
        Dim Sin_theta As Object

        Const PI = 3.14159265
        Dim WorkTani As Object

        WorkTani = PI / 180

        '' 座標変換  
        ZahyoHenko()

        ' The corners are taken from WWork after ZahyoHenko and stored as pairs in row 1: (WWork0,
        ' WWork3), (WWork1, WWork3), (WWork1, WWork2), (WWork0, WWork2). The first value of each
        ' pair is treated as x by the rotation below.
        KaitenKeisan(1, 0) = WWork(0)
        KaitenKeisan(1, 1) = WWork(3)
        KaitenKeisan(1, 2) = WWork(1)
        KaitenKeisan(1, 3) = WWork(3)
        KaitenKeisan(1, 4) = WWork(1)
        KaitenKeisan(1, 5) = WWork(2)
        KaitenKeisan(1, 6) = WWork(0)
        KaitenKeisan(1, 7) = WWork(2)

        ' An empty box means 0. An angle outside the open range -90 to 90 is reset to 0, so 45
        ' stays and 90 becomes 0. Val turns non-numeric text into 0, and the box is rewritten with
        ' the accepted value.
        If Text回転角度.Text = "" Then
            HooiKaiten = 0
            Text回転角度.Text = "0"
        Else
            If Val(Text回転角度.Text) > -90 And Val(Text回転角度.Text) < 90 Then
                HooiKaiten = Val(Text回転角度.Text)
            Else
                HooiKaiten = 0
            End If
            Text回転角度.Text = HooiKaiten
        End If

        ' Converts degrees to radians. For example, 30 gives about 0.5236, with cos 0.866 and sin
        ' 0.5.
        haikaku = HooiKaiten * WorkTani
        Cos_theta = Math.Cos(haikaku)
        Sin_theta = Math.Sin(haikaku)

        For J = 0 To 3

            ' Rotates each corner about the origin of the converted coordinates: x' = x·cos −
            ' y·sin, y' = x·sin + y·cos. For example, (10, 0) at 30 degrees becomes (8.66, 5).
            KaitenKeisan(0, J * 2) = KaitenKeisan(1, J * 2) * Cos_theta - KaitenKeisan(1, _
            J * 2 + 1 _
            ) * Sin_theta
            KaitenKeisan(0, J * 2 + 1) = KaitenKeisan(1, J * 2) * Sin_theta + KaitenKeisan(1 _
            , J * 2 + 1) * Cos_theta

        Next J

        ' Slots 17 to 19 hold the accepted angle and the X and Y lengths. Non-numeric length text
        ' is stored as 0 by Val.
        SutiNyurokuData(17) = HooiKaiten

        SutiNyurokuData(18) = Val(TextＸ方向長.Text)
        SutiNyurokuData(19) = Val(TextＹ方向長.Text)

        ''--------------

        SutiNyurokuZahyo(0, 0) = KaitenKeisan(0, 0)
        ' Copies the rotated corners into SutiNyurokuZahyo, one row per corner, in the same order
        ' they were built from WWork.
        SutiNyurokuZahyo(0, 1) = KaitenKeisan(0, 1)

        SutiNyurokuZahyo(1, 0) = KaitenKeisan(0, 2)
        SutiNyurokuZahyo(1, 1) = KaitenKeisan(0, 3)

        SutiNyurokuZahyo(2, 0) = KaitenKeisan(0, 4)
        SutiNyurokuZahyo(2, 1) = KaitenKeisan(0, 5)

        SutiNyurokuZahyo(3, 0) = KaitenKeisan(0, 6)
        SutiNyurokuZahyo(3, 1) = KaitenKeisan(0, 7)

    End Sub

End Class
