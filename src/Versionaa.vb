''' <summary>
''' Shows the program's version and registration state and lets a trial user turn the program into
''' the registered build. Form load picks trial or registered layout from PTypeChk, and
''' Button登録_Click checks an entered unlock key against Time_PASSWORD(0) and Time_PASSWORD(3). On a
''' match, the click handler sets PTypeChk to 10, hides the registration controls and stores the key
''' with SaveSetting. Form width and height double as view state: the width toggles the
''' mail-template list and the height toggles the key entry row. VersionFormChk is True while the
''' form is open.
''' </summary>
Public Class Versionaa

    Private Sub Versionaa_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.Width = 362
        Me.Height = 270
        ' Centres the form horizontally over maincad and places it 100 pixels below maincad's top;
        ' Int truncates the half-width offset.
        Me.Left = Int(maincad.Left + (maincad.Width - Me.Width) / 2)
        Me.Top = maincad.Top + 100

        Labelバージョン.Text = VERSION & VERSIONSUB

        VersionFormChk = True

        ' Only PTypeChk values 1 and 10 set this label; any other value leaves the text from the
        ' designer.
        If PTypeChk = 1 Then Label仕様２.Text = "体 験 版"
        If PTypeChk = 10 Then Label仕様２.Text = "正 規 版"

        If PTypeChk = 1 Then
            LabelHASP.Text = "特定ＰＣ請求キー"
            Text請求PC.Text = Time_PASSWORD(1)
        ElseIf PTypeChk = 10 Then
            Text請求PC.Text = "ソフトウエアプロテクト版"
            LabelHASP.Visible = False
            Button登録表示.Visible = False
            Buttonメール添付内容作成.Visible = False
            Label5.Visible = False
            Text登録PC.Visible = False
        End If

        ' The link covers the first 33 characters of the label, and its LinkData is the target
        ' that LinkLabel1_LinkClicked opens.
        LinkLabel1.Links.Add(0, 33, "www.author-site.example/index.htm")
        TextBox1.Text = "author@author-site.example"

        ListBox1.Items.Clear()

        ListBox1.Items.Add("////////////////////////////////////////////////////////////////")
        ListBox1.Items.Add("1. ソフトウェア名　　：　「耐震Converter５」")
        ListBox1.Items.Add("2. 振り込んだ日　　　：  　　年  月  日")
        ListBox1.Items.Add("3. 振り込み人名　　　：　")
        ListBox1.Items.Add("4. 振り込み金額　　　：　4,400円(消費税10%含む)")
        ListBox1.Items.Add("5. 登録者名　　　　　：　")
        ListBox1.Items.Add("6. メールアドレス　　：　")
        ' The template carries the same request key that Text請求PC shows in trial mode.
        ListBox1.Items.Add("7. 特定PC請求キー　　：　" & Time_PASSWORD(1))
        ListBox1.Items.Add("////////////////////////////////////////////////////////////////")
        ListBox1.Items.Add("消費税が変更された場合は、再計算が必要です。")


    End Sub

    Private Sub Versionaa_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing

        VersionFormChk = False
        ' Closing clears the open flag and re-enables maincad so the main window takes input
        ' again.
        maincad.Enabled = True

    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked

        ' Any failure of Process.Start jumps to L0, which just exits without a message.
        On Error GoTo L0

        Dim Adr As String

        Adr = LinkLabel1.Links(0).LinkData.ToString
        System.Diagnostics.Process.Start(Adr)

return1:
        Exit Sub
L0:
        GoTo return1
    End Sub

    Private Sub Button登録表示_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button登録表示.Click

        ' Height 270 means collapsed and 350 means the entry row is shown; a successful
        ' registration also resets it to 270.
        If Me.Height = 270 Then
            Me.Height = 350
            Button登録表示.Text = "登録欄非表示"
            Label5.Visible = True
            Text登録PC.Visible = True
            Button登録.Visible = True
            MessageBox.Show("Windowsの「デスクトップのカスタマイズ」で、" & vbCr & "テキスト文字表示を125%・150%にされている場合、" & vbCr & "登録欄が表示できない場合があります。" & vbCr & vbCr & "操作に困る場合は、カスタマイズを、" & vbCr & "規定（100%）に戻して下さい。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Else
            Me.Height = 270
            Button登録表示.Text = "登録欄表示"
            Label5.Visible = False
            Text登録PC.Visible = False
            Button登録.Visible = False
        End If


    End Sub

    Private Sub Button登録_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button登録.Click

        Dim P1, P2, P3 As String
        Dim i, iM, iMMa As Integer

        Dim Passwd As String
        Passwd = Trim(Text登録PC.Text)

        If Passwd = "" Then Exit Sub

        MessageBox.Show("特定ＰＣ解除キーの登録を行います。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)

        P1 = ""
        P2 = ""
        P3 = ""

        ' PTypeChk is forced to 1 first, so every early exit below leaves the trial state.
        PTypeChk = 1

        If InStr(Passwd, "#") = 0 Then
            MessageBox.Show("特定ＰＣ解除キーに誤りがあります。", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Stop)
            Exit Sub
        End If

        ' Text after the first '#' is dropped, and the '#' is kept; the 3-character suffix test at
        ' 120 therefore only passes if abdTvPw ends in '#'.
        Passwd = Microsoft.VisualBasic.Left(Passwd, InStr(Passwd, "#"))

        If Microsoft.VisualBasic.Left(Passwd, 5) <> abcTvPw Then
            MessageBox.Show("特定ＰＣ解除キーに誤りがあります。", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Stop)
            Exit Sub
        End If
        If Microsoft.VisualBasic.Right(Passwd, 3) <> abdTvPw Then
            MessageBox.Show("特定ＰＣ解除キーに誤りがあります。", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Stop)
            Exit Sub
        End If

        PASSWORD1 = Passwd

        ' The prefix check passed, so the suffix test here is always true and P2 becomes the text
        ' between prefix and suffix.
        P2 = Mid(Passwd, 6)
        If Microsoft.VisualBasic.Right(P2, 3) = abdTvPw Then
            P1 = Microsoft.VisualBasic.Left(P2, InStr(P2, abdTvPw) - 1)
            P2 = P1
            P1 = ""
        End If

        For i = 1 To Len(P2)
            P3 = Mid(P2, i, 1)
            If P3 <> "-" Then P1 = P1 + P3
        Next i

        P2 = ""
        P3 = ""

        ' ChrW turns each two-digit chunk into the character with that code; for example "51"
        ' gives "3".
        For i = 1 To Len(P1) Step 2
            P2 = P2 + ChrW(Mid(P1, i, 2))
        Next i

        ' The decoded number is halved, then digit pairs are reordered 1-2, 5-6, 7-8, 3-4, so
        ' "12345678" becomes "12567834".
        P2 = Trim(Str(Val(P2) / 2))
        P3 = P3 + Mid(P2, 1, 2)
        P3 = P3 + Mid(P2, 5, 2)
        P3 = P3 + Mid(P2, 7, 2)
        P3 = P3 + Mid(P2, 3, 2)

        If Microsoft.VisualBasic.Right(PASSWORD1, 3) = abdTvPw Then P1 = Trim(Str(Val(P3) - TagWbb))

        ' Left-pads to 8 digits, so "1234" becomes "00001234", because the pair slicing below
        ' expects exactly 8.
        If Len(P1) < 8 Then
            iMMa = 8 - Len(P1)
            For iM = 1 To iMMa
                P1 = "0" + P1
            Next iM
        End If

        P2 = ""
        P2 = P2 + Mid(P1, 1, 2)
        P2 = P2 + Mid(P1, 7, 2)
        P2 = P2 + Mid(P1, 5, 2)
        P2 = P2 + Mid(P1, 3, 2)

        ' The pairs are reordered 1-2, 7-8, 5-6, 3-4, multiplied by 3 and padded to 8 digits
        ' again.
        P2 = Trim(Str(Val(P2) * 3))

        If Len(P2) < 8 Then
            iMMa = 8 - Len(P2)
            For i = 1 To iMMa
                P2 = "0" + P2
            Next i
        End If

        ' The key is accepted only when the result equals both Time_PASSWORD(0) and
        ' Time_PASSWORD(3).
        If Str(P2) = Str(Time_PASSWORD(0)) And Str(P2) = Str(Time_PASSWORD(3)) Then  'VersionとUpdate
            MessageBox.Show("ご登録、ありがとうございました。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
            PTypeChk = 10 'プロテクト版
            Label仕様２.Text = "正 規 版"
            Text請求PC.Text = "ソフトウエアプロテクト版"
            LabelHASP.Visible = False
            Text登録PC.Visible = False
            Button登録表示.Visible = False
            Buttonメール添付内容作成.Visible = False
            Me.Height = 270
            ' The whole key up to and including '#' is persisted, not the decoded value.
            SaveSetting(RG1REED, RG2REED, RG3REED, PASSWORD1)
        Else
            PASSWORD1 = ""
            PTypeChk = 1
        End If

        If PTypeChk <> 10 Then
            MessageBox.Show("登録できません。" & vbCr & vbCr & "ＰＣに表示される特定ＰＣ請求キーと、" & vbCr & "解除キーを作成する元の特定ＰＣ請求キーが、" & vbCr & "違ってます。" & vbCr & vbCr & "ユーザー様の転記ミスです。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If

    End Sub

    ''' <summary>
    ''' Widening to 700 reveals the template list and its buttons; ButtonCopy and Button戻る restore
    ''' width 362.
    ''' </summary>
    Private Sub Buttonメール添付内容作成_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Buttonメール添付内容作成.Click

        Me.Width = 700
        ListBox1.Visible = True
        ButtonCopy.Visible = True
        Button戻る.Visible = True


    End Sub

    Private Sub ButtonCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCopy.Click

        'クリップボードにコピー
        Dim i As Integer
        Dim s As String = ""
        For i = 0 To ListBox1.Items.Count - 1
            ' Lines are joined with CR LF, and passing True keeps the clipboard data after the
            ' program exits.
            s &= ListBox1.Items(i).ToString & vbCr & vbLf
        Next
        Clipboard.SetDataObject(s, True)

        Me.Width = 362
        ListBox1.Visible = False
        ButtonCopy.Visible = False
        Button戻る.Visible = False

        MessageBox.Show("購入時のメール送信要領を、" & vbCr & "クリップボードに作成しました。" & vbCr & vbCr & "使用するメーラーを開いて、" & vbCr & "右クリック「貼付」で、送信要領が" & vbCr & "書かれます。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)

    End Sub

    Private Sub Button戻る_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button戻る.Click

        Me.Width = 362
        ListBox1.Visible = False
        ButtonCopy.Visible = False
        Button戻る.Visible = False

    End Sub

    Private Sub Text請求PC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Text請求PC.Click

        ' Selecting everything on click lets the user copy the request key in one step.
        Text請求PC.SelectAll()

    End Sub
End Class
