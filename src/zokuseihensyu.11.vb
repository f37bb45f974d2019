' Partial form class that handles attribute-editing inputs: it keeps the room-name list file
' 室名一覧.DAT and the combo box in sync, rescales X/Y lengths from an edited diagonal length, filters
' numeric key input, and turns radio-button choices into numeric form-level values. The room-name
' handler reads the file into the shared aaa buffer, edits the buffer, rewrites the file, and then
' reloads both Combo部屋名 and maincad.List室名一覧 from it. The length handler keeps KabeKobaiX,
' KabeKobaiY and KabeKobaiXY as a ratio that later recalculations depend on. The radio handlers
' rely on each button's Tag to pick the stored value, so Tags must match the mappings below.
Partial Public Class zokuseihensyu
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Late-bound Object fields. YukaRitu1 holds the factor picked by the 火打 radio group. The three
    ''' KabeKobai values hold the current X, Y and diagonal lengths, and tag 7 of
    ''' Button大きさ長さ算定_Click uses them as a ratio.
    ''' </summary>
    Dim YukaRitu1, KabeKobaiXY, KabeKobaiX, KabeKobaiY As Object
    ''' <summary>
    ''' Each of these holds a 1-based choice from its radio group, computed as the sender's Tag plus
    ''' 1, so Tags must start at 0 within each group.
    ''' </summary>
    Dim WHasiraHaba, WHasiraZaisyu, WKabeAtuX, WKabeAtuY, WHutanHabaX, WHutanHabaY As Object

    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Check回転.CheckedChanged
        ' When WorkSentakuSyile is 1, rotation and the Y direction exclude each other: checking
        ' rotation forces the X direction and locks Y until rotation is cleared.
        If WorkSentakuSyile = 1 Then
            If Check回転.Checked Then
                RadioButtonＸ方向.Checked = True
                RadioButtonＹ方向.Enabled = False
            Else
                RadioButtonＹ方向.Enabled = True
            End If
        End If
        ' The rotation-angle label and input stay enabled only while rotation is checked, whatever
        ' WorkSentakuSyile is.
        If Check回転.Checked = False Then
            Label12.Enabled = False
            Label13.Enabled = False
            Text回転角度.Enabled = False
        Else
            Label12.Enabled = True
            Label13.Enabled = True
            Text回転角度.Enabled = True
        End If
    End Sub



    Private Sub Combo部屋名_Click(sender As System.Object, e As System.EventArgs) Handles Combo部屋名.Click
        ' When Kaidate is 0, the names Bal, OH and 吹抜 are refused and the text is cleared after
        ' the warning.
        If Kaidate = 0 And (Combo部屋名.Text = "Bal" Or Combo部屋名.Text = "OH" Or Combo部屋名.Text = "吹抜") Then
            MessageBox.Show("平家建の場合、該当の部屋名では、入力できません。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Combo部屋名.Text = ""
        End If
    End Sub

    Private Sub Button部屋名追加_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button部屋名追加.Click, Button部屋名削除.Click, ButtonRadio部屋名Bal.Click
        ' A runtime error anywhere below, including file I/O on a damaged 室名一覧.DAT, jumps to ERR1.
        On Error GoTo ERR1

        Dim aa As Integer
        Dim bb As Object
        Dim cc As String

        ' Clears all 101 slots of the shared buffer. An empty string marks the end of the list for
        ' the add and delete loops, so stale entries must not survive.
        For aa = 0 To 100
            aaa(aa) = ""
        Next

        ' With no list file, delete (tag 1) exits quietly, while add starts from the empty buffer.
        If Dir(KihonFolder & "\室名一覧.DAT", FileAttribute.Normal) = "" Then
            If sender.tag = 1 Then
                Exit Sub
            End If
        Else
            fileNO = FreeFile()
            FileOpen(fileNO, KihonFolder & "\室名一覧.DAT", OpenMode.Input)
            Dim xy As Integer
            xy = 0
            ' Reads at most 101 lines (slots 0 to 100). Any further lines are dropped when the
            ' file is rewritten.
            Do Until EOF(fileNO)
                aaa(xy) = LineInput(fileNO)
                xy = xy + 1
                If xy = 101 Then Exit Do
            Loop
            FileClose(fileNO)
        End If

        ' Tag 0 means add, tag 1 means delete, and tag 2 means the Bal shortcut button.
        If sender.tag = 0 Then

            If MessageBox.Show("この室名を、「室名一覧」に追加登録します。" & vbCrLf & vbCrLf & "よろしいですか？", "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then Exit Sub

            cc = Dir(KihonFolder & "\室名一覧.DAT", FileAttribute.Normal)
            If cc <> "" Then
                ' Finds the first empty slot, which becomes the insert position. An exact match to
                ' the combo text cancels the add, so the list never gains a duplicate through this
                ' path.
                For aa = 0 To 100
                    If aaa(aa) = "" Then Exit For
                    If Combo部屋名.Text = aaa(aa) Then
                        MessageBox.Show("既に登録済みです。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Exit Sub
                    End If
                Next aa
                bb = aa
                ' The For loop ends with aa = 101 only when all 101 slots are filled, so the list
                ' is full.
                If bb = 101 Then
                    MessageBox.Show("既に可能登録件数が一杯で、追加できません。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Sub
                End If
            Else
                ' No file means the new name goes into slot 0.
                bb = 0
            End If

            ' After the store, bb is the entry count. For example, three existing names put the
            ' new one in slot 3, and bb becomes 4.
            aaa(bb) = Combo部屋名.Text
            bb = bb + 1

            Combo部屋名.Items.Clear()

            ' The file is deleted and rewritten from the buffer, and the combo items are rebuilt
            ' in the same pass, so the two stay identical.
            If Dir(KihonFolder & "\室名一覧.DAT", FileAttribute.Normal) <> "" Then
                System.IO.File.Delete(KihonFolder & "\室名一覧.DAT")
            End If
            fileNO = FreeFile()
            FileOpen(fileNO, KihonFolder & "\室名一覧.DAT", OpenMode.Output)
            If bb = 0 Then
            Else
                For aa = 0 To bb - 1
                    PrintLine(fileNO, aaa(aa))
                    Combo部屋名.Items.Add(aaa(aa))
                Next
            End If
            FileClose(fileNO)
            ' Shows the name just added, which is the last entry written.
            Combo部屋名.Text = aaa(bb - 1)

            ' The main form's list is reloaded from the rewritten file, with a blank item added
            ' before and after the names.
            maincad.List室名一覧.Items.Clear()
            fileNO = FreeFile()
            FileOpen(fileNO, KihonFolder & "\室名一覧.DAT", OpenMode.Input)
            maincad.List室名一覧.Items.Add("")
            Do While Not EOF(fileNO)
                maincad.List室名一覧.Items.Add(LineInput(fileNO))
            Loop
            FileClose(fileNO)
            maincad.List室名一覧.Items.Add("")

        ElseIf sender.tag = 1 Then

            If MessageBox.Show("この室名を、「室名一覧」から削除します。" & vbCrLf & vbCrLf & "よろしいですか？", "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then Exit Sub

            ' The search loop stops at a match, but its index is not used later. The rewrite below
            ' does the real removal.
            cc = Dir(KihonFolder & "\室名一覧.DAT", FileAttribute.Normal)
            If cc <> "" Then
                For aa = 0 To 100
                    If Combo部屋名.Text = aaa(aa) Then Exit For
                Next aa
            Else
                MessageBox.Show("削除できるＤＡＴＡがありません。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
            Dim kono将来 As String
            kono将来 = Combo部屋名.Text
            Combo部屋名.Items.Clear()

            If Dir(KihonFolder & "\室名一覧.DAT", FileAttribute.Normal) <> "" Then
                System.IO.File.Delete(KihonFolder & "\室名一覧.DAT")
            End If
            fileNO = FreeFile()
            FileOpen(fileNO, KihonFolder & "\室名一覧.DAT", OpenMode.Output)
            ' Rewrites every entry up to the first empty slot, skipping each one equal to the
            ' saved combo text, so every copy of that name is removed.
            For aa = 0 To 100
                If aaa(aa) = "" Then Exit For
                If kono将来 = aaa(aa) Then
                Else
                    PrintLine(fileNO, aaa(aa))
                    Combo部屋名.Items.Add(aaa(aa))
                End If
            Next aa
            FileClose(fileNO)

            maincad.List室名一覧.Items.Clear()
            fileNO = FreeFile()
            FileOpen(fileNO, KihonFolder & "\室名一覧.DAT", OpenMode.Input)
            maincad.List室名一覧.Items.Add("")
            Do While Not EOF(fileNO)
                maincad.List室名一覧.Items.Add(LineInput(fileNO))
            Loop
            FileClose(fileNO)
            maincad.List室名一覧.Items.Add("")

        ElseIf sender.tag = 2 Then
            ' Same one-story rule as Combo部屋名_Click: Bal is allowed only when Kaidate is not 0.
            If Kaidate = 0 Then
                MessageBox.Show("平家建の場合、入力できません。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Combo部屋名.Text = ""
            Else
                Combo部屋名.Text = "Bal"
            End If
        End If

        Exit Sub
' Closes whatever handle fileNO holds so a failed read or write does not leave the file open, then
' tells the user the list file may be damaged.
ERR1:
        FileClose(fileNO)
        MessageBox.Show("「室名一覧.DAT」のファイルが、壊れている可能性があります。" & vbCrLf & vbCrLf & _
                        "一旦フォルダから削除し、新しい「室名一覧.DAT」を、入れて下さい。", "読込不能", MessageBoxButtons.OK, MessageBoxIcon.Error)

    End Sub


    Private Sub Button大きさ長さ算定_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click, Button2.Click, Button3.Click, Button4.Click, Button5.Click, Button6.Click, Button7.Click
        ' Tag 7 applies the diagonal increment, then rescales X and Y so they keep the stored
        ' ratio. Tags 1–3 save the increment boxes into ZoGenChi(0..2), and tags 4–6 put the saved
        ' values back into the boxes.
        If sender.tag = 7 Then
            If Val(Text斜め軸長.Text) + Val(Text斜め軸増減.Text) <= 0 Then MessageBox.Show("長さが、０以下なので、処理できません。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Warning) : Exit Sub
            ' A zero in any stored length would make the ratio meaningless or divide by zero, so
            ' nothing changes in that case.
            If KabeKobaiX = 0 Or KabeKobaiY = 0 Or KabeKobaiXY = 0 Then Exit Sub
            Text斜め軸長.Text = Val(Text斜め軸長.Text) + Val(Text斜め軸増減.Text)
            Text斜め軸増減.Text = "0.0"
            ' Example: the stored X, Y and diagonal are 3, 4 and 5, the diagonal is 5.0 and the
            ' increment is 5. The new diagonal is 10, X = 3*10/5 = 6.0 and Y = 4*10/5 = 8.0.
            TextＸ方向長.Text = Format(Math.Abs(KabeKobaiX * Val(Text斜め軸長.Text) / KabeKobaiXY), "0.0")
            TextＹ方向長.Text = Format(Math.Abs(KabeKobaiY * Val(Text斜め軸長.Text) / KabeKobaiXY), "0.0")

            ' The stored ratio is replaced by the new one-decimal lengths (6, 8, 10 in the example
            ' above), so the next increment scales from these values. Fix truncates toward zero.
            KabeKobaiX = Fix(Val(TextＸ方向長.Text) * 10) / 10
            KabeKobaiY = Fix(Val(TextＹ方向長.Text) * 10) / 10
            KabeKobaiXY = Fix(Val(Text斜め軸長.Text) * 10) / 10

        Else
            If sender.tag = 1 Then
                ZoGenChi(0) = Val(TextＸ方向増減.Text)
            ElseIf sender.tag = 2 Then
                ZoGenChi(1) = Val(TextＹ方向増減.Text)
            ElseIf sender.tag = 3 Then
                ZoGenChi(2) = Val(Text斜め軸増減.Text)

            ElseIf sender.tag = 4 Then
                TextＸ方向増減.Text = Format(ZoGenChi(0), "0.0")
            ElseIf sender.tag = 5 Then
                TextＹ方向増減.Text = Format(ZoGenChi(1), "0.0")
            ElseIf sender.tag = 6 Then
                Text斜め軸増減.Text = Format(ZoGenChi(2), "0.0")
            End If
        End If
    End Sub

    Private Sub Text数字以外_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles TextＸ方向増減.KeyPress, TextＹ方向増減.KeyPress, Text斜め軸増減.KeyPress, Text斜め軸長.KeyPress, TextＸ方向長.KeyPress, TextＹ方向長.KeyPress, TextＸ座標基準.KeyPress, TextＹ座標基準.KeyPress, TextＸ座標オフセット.KeyPress, TextＹ座標オフセット.KeyPress, Text回転角度.KeyPress, Text耐力1.KeyPress, Text耐力2.KeyPress, Text耐力3.KeyPress
        ' Only digits, backspace, '.' and '-' get through. Other keys are marked handled so the
        ' box ignores them. The position and count of '.' and '-' are not checked here.
        If e.KeyChar < "0" Or e.KeyChar > "9" Then
            If e.KeyChar <> vbBack And e.KeyChar <> "." And e.KeyChar <> "-" Then
                e.Handled = True
            End If
        End If
    End Sub
    Private Sub Radio面材_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Radio面材１.CheckedChanged, Radio面材２.CheckedChanged, Radio面材３.CheckedChanged, Radio面材４.CheckedChanged, Radio面材５.CheckedChanged, Radio面材６.CheckedChanged, Radio面材７.CheckedChanged, Radio面材８.CheckedChanged, Radio面材９.CheckedChanged, Radio面材１０.CheckedChanged, Radio面材１１.CheckedChanged, Radio面材１２.CheckedChanged, Radio面材１３.CheckedChanged, Radio面材１４.CheckedChanged, Radio面材１５.CheckedChanged, Radio面材１６.CheckedChanged, Radio面材０.CheckedChanged
    End Sub

    Private Sub Radio火打_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Radio火打無.CheckedChanged, Radio火打23.CheckedChanged, Radio火打20.CheckedChanged, Radio火打19.CheckedChanged, Radio火打18.CheckedChanged, Radio火打17.CheckedChanged, Radio火打22.CheckedChanged, Radio火打21.CheckedChanged, Radio火打25.CheckedChanged, Radio火打24.CheckedChanged

        ' Every option is reset to the default control colour first, so only the one chosen below
        ' stays highlighted.
        Radio火打17.BackColor = Color.FromKnownColor(KnownColor.Control)
        Radio火打18.BackColor = Color.FromKnownColor(KnownColor.Control)
        Radio火打19.BackColor = Color.FromKnownColor(KnownColor.Control)
        Radio火打20.BackColor = Color.FromKnownColor(KnownColor.Control)
        Radio火打21.BackColor = Color.FromKnownColor(KnownColor.Control)
        Radio火打22.BackColor = Color.FromKnownColor(KnownColor.Control)
        Radio火打23.BackColor = Color.FromKnownColor(KnownColor.Control)
        Radio火打24.BackColor = Color.FromKnownColor(KnownColor.Control)
        Radio火打25.BackColor = Color.FromKnownColor(KnownColor.Control)
        Radio火打無.BackColor = Color.FromKnownColor(KnownColor.Control)
        ' The Tag, not the control name, picks the value: tags 0–8 map to Radio火打17–25 with
        ' YukaRitu1 from 0.8 down to 0.15, and tag 9 (Radio火打無) gives 0. Any other Tag leaves
        ' YukaRitu1 and the highlight unchanged.
        Select Case sender.tag
            Case 0
                Radio火打17.BackColor = Color.FromArgb(192, 255, 255)
                YukaRitu1 = 0.8
            Case 1
                Radio火打18.BackColor = Color.FromArgb(192, 255, 255)
                YukaRitu1 = 0.6
            Case 2
                Radio火打19.BackColor = Color.FromArgb(192, 255, 255)
                YukaRitu1 = 0.5
            Case 3
                Radio火打20.BackColor = Color.FromArgb(192, 255, 255)
                YukaRitu1 = 0.48
            Case 4
                Radio火打21.BackColor = Color.FromArgb(192, 255, 255)
                YukaRitu1 = 0.36
            Case 5
                Radio火打22.BackColor = Color.FromArgb(192, 255, 255)
                YukaRitu1 = 0.3
            Case 6
                Radio火打23.BackColor = Color.FromArgb(192, 255, 255)
                YukaRitu1 = 0.24
            Case 7
                Radio火打24.BackColor = Color.FromArgb(192, 255, 255)
                YukaRitu1 = 0.18
            Case 8
                Radio火打25.BackColor = Color.FromArgb(192, 255, 255)
                YukaRitu1 = 0.15
            Case 9
                Radio火打無.BackColor = Color.FromArgb(192, 255, 255)
                YukaRitu1 = 0
        End Select

    End Sub

    Private Sub Radio柱小径_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Radio柱小径6.CheckedChanged, Radio柱小径5.CheckedChanged, Radio柱小径4.CheckedChanged, Radio柱小径3.CheckedChanged, Radio柱小径2.CheckedChanged, Radio柱小径1.CheckedChanged
        ' The Tag gives the 1-based choice stored in WHasiraHaba.
        WHasiraHaba = sender.tag + 1
        ' Tag 0 allows only option 3 for both 垂腰壁 groups, so it is selected and options 1 and 2
        ' are disabled. Any other tag enables them again without changing the selection.
        If sender.tag = 0 Then
            Radio垂腰壁X3.Checked = True
            Radio垂腰壁Y3.Checked = True
            Radio垂腰壁X1.Enabled = False
            Radio垂腰壁X2.Enabled = False
            Radio垂腰壁Y1.Enabled = False
            Radio垂腰壁Y2.Enabled = False
        Else
            Radio垂腰壁X1.Enabled = True
            Radio垂腰壁X2.Enabled = True
            Radio垂腰壁Y1.Enabled = True
            Radio垂腰壁Y2.Enabled = True
        End If

    End Sub

    Private Sub Radio柱材質_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Radio柱材質3.CheckedChanged, Radio柱材質2.CheckedChanged, Radio柱材質1.CheckedChanged
        ' Stores the 1-based choice from the Tag, as the other radio groups below also do.
        WHasiraZaisyu = sender.tag + 1
    End Sub

    Private Sub Radio垂壁厚X_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Radio垂壁厚X3.CheckedChanged, Radio垂壁厚X2.CheckedChanged, Radio垂壁厚X1.CheckedChanged, Radio垂壁厚X6.CheckedChanged, Radio垂壁厚X5.CheckedChanged, Radio垂壁厚X4.CheckedChanged
        WKabeAtuX = sender.tag + 1
    End Sub
    Private Sub Radio垂壁厚Y_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Radio垂壁厚Y3.CheckedChanged, Radio垂壁厚Y2.CheckedChanged, Radio垂壁厚Y1.CheckedChanged, Radio垂壁厚Y6.CheckedChanged, Radio垂壁厚Y5.CheckedChanged, Radio垂壁厚Y4.CheckedChanged
        WKabeAtuY = sender.tag + 1
    End Sub

    Private Sub Radio垂壁LX_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Radio垂壁LX1.CheckedChanged, Radio垂壁LX2.CheckedChanged
        ' Both buttons in this group write to the same field, so the value reflects the handler
        ' call that ran last.
        WHutanHabaX = sender.tag + 1
    End Sub

    Private Sub Radio垂壁LY_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Radio垂壁LY1.CheckedChanged, Radio垂壁LY2.CheckedChanged
        WHutanHabaY = sender.tag + 1
    End Sub

End Class
