Imports System.IO
Imports WeldaVia

''' <summary>Settings dialog kankyo, file association, help notices, version dialog.</summary>
Public Class SettingsTests
    ''' <summary>
    ''' Each read goes through the form's default instance, so once the menu has opened the dialog
    ''' this returns that same open instance, and a test can find it again later.
    ''' </summary>
    Private Shared ReadOnly Property Dialog As kankyo
        Get
            Return Global.WeldaVia.My.MyProject.Forms.kankyo
        End Get
    End Property

    ''' <summary>Opens 環境設定 from the menu and returns the dialog.</summary>
    Private Shared Function OpenSettings(f As maincad) As kankyo
        ' The menu handler shows the dialog without blocking, since the test fills its fields as
        ' soon as this call returns.
        App.Click(f.環境設定ToolStripMenuItem)
        Return Dialog
    End Function

    <Fact>
    Public Sub Settings_changed_and_registered_are_kept_over_a_restart()
        Ui.Run(Sub()
                   Dim f = App.Start(withoutSettings:=True)
                   Dim k = OpenSettings(f)
                   k.Textグリッド寸法.Text = "2000"
                   k.Text吸着距離.Text = "300"
                   k.Radio拡大倍率３.Checked = True
                   k.Radio画面標準４.Checked = True
                   k.Radioグリッド濃.Checked = True
                   k.Checkグリッド表示.Checked = False
                   k.Check斜め表示.Checked = False
                   k.Radio文字5.Checked = True
                   ' The 設定 button asks for confirmation in a modal box; Yes is queued so Ui's
                   ' timer presses it and the values are stored.
                   Ui.Answer(DialogResult.Yes)
                   k.Button設定.PerformClick()
                   ' Lets the dialog's closing and the main form's re-enabling be processed before
                   ' their state is checked.
                   Ui.Pump()
                   Assert.False(k.Visible)
                   Assert.True(f.TabControl1.Enabled)
                   Assert.Equal("2000", f.Text１間寸法.Text)
                   Assert.Equal(500.0, CDbl(GRID))

                   ' A new process starts with an empty settings array and reads the file.
                   Array.Clear(KankyoSettei, 0, KankyoSettei.Length)
                   ' Started without the flag, the program reads the file that 設定 wrote, so each
                   ' value below shows that a setting survived the restart.
                   f = App.Start()
                   Assert.Equal(2000.0, CDbl(DfGRIDReg))
                   Assert.Equal("2000", f.Text１間寸法.Text)
                   Assert.Equal(300, Gosa)
                   Assert.Equal(3, CInt(ZoomBaiRitu))
                   Assert.Equal(4, CInt(HyojunBairitu))
                   Assert.Equal(3, CInt(GridColor))
                   Assert.False(GRIDONCHK)
                   Assert.False(NanameMojiHyojiChk)
                   Assert.Equal(89, f.List室名一覧.Width)
                   k = OpenSettings(f)
                   Assert.Equal("2000", k.Textグリッド寸法.Text)
                   Assert.True(k.Radio拡大倍率３.Checked)
                   ' Closed again because the default instance is shared with every later test on
                   ' the same UI thread.
                   k.Buttonキャンセル.PerformClick()
               End Sub)
    End Sub

    <Fact>
    Public Sub Cancel_or_answering_No_keeps_the_old_settings()
        Ui.Run(Sub()
                   Dim f = App.Start(withoutSettings:=True)
                   Dim k = OpenSettings(f)
                   k.Textグリッド寸法.Text = "1500"
                   ' No refuses the confirmation, so the dialog stays open with nothing stored,
                   ' and only キャンセル closes it.
                   Ui.Answer(DialogResult.No)
                   k.Button設定.PerformClick()
                   Ui.Pump()
                   Assert.True(k.Visible)
                   k.Buttonキャンセル.PerformClick()
                   Ui.Pump()
                   Assert.False(k.Visible)
                   Assert.True(f.TabControl1.Enabled)
                   ' Neither path writes the settings file, and the grid keeps the 1820 default
                   ' that the defaults test also expects.
                   Assert.False(File.Exists(App.SettingsFile))
                   Assert.Equal(1820.0, CDbl(DfGRIDReg))
                   ' Reopening shows the stored grid, not the 1500 that was typed before
                   ' cancelling.
                   Assert.Equal("1820", OpenSettings(f).Textグリッド寸法.Text)
                   Dialog.Buttonキャンセル.PerformClick()
               End Sub)
    End Sub

    <Fact>
    Public Sub Without_a_settings_file_the_defaults_apply()
        Ui.Run(Sub()
                   App.Start(withoutSettings:=True)
                   ' These are the values used when no settings file is read; the other tests
                   ' compare against them.
                   Assert.Equal(1820.0, CDbl(DfGRIDReg))
                   Assert.Equal(200, Gosa)
                   Assert.Equal(20.0, CDbl(SakuzuGosa))
                   Assert.Equal(4, CInt(ZoomBaiRitu))
                   Assert.Equal(2, CInt(HyojunBairitu))
                   Assert.True(GRIDONCHK)
                   Assert.Equal(15000.0, CDbl(HyojiZahyo))
               End Sub)
    End Sub

    ''' <summary>The snap distance has a floor of 50; the drawing tolerance runs 1 to 50, blank or 0 giving 20.</summary>
    <Theory>
    <InlineData("10", "5", 50, 5)>
    <InlineData("120", "80", 120, 50)>
    <InlineData("60", "0", 60, 20)>
    <InlineData("60", "", 60, 20)>
    Public Sub Snap_distance_and_tolerance_are_held_in_range(snap As String, tolerance As String, wantSnap As Integer, wantTolerance As Integer)
        ' For example, snap 10 is raised to 50 while tolerance 5 is kept; 120 and 80 give 120 and
        ' a tolerance cut to 50; a tolerance of 0 or blank gives 20.
        Ui.Run(Sub()
                   Dim f = App.Start(withoutSettings:=True)
                   Dim k = OpenSettings(f)
                   k.Text吸着距離.Text = snap
                   k.Text作図誤差.Text = tolerance
                   Ui.Answer(DialogResult.Yes)
                   ' No Pump is needed here: PerformClick runs the handler at once and the timer
                   ' answers the confirmation inside its modal loop, so the globals are set when
                   ' the call returns.
                   k.Button設定.PerformClick()
                   Assert.Equal(wantSnap, Gosa)
                   Assert.Equal(CDbl(wantTolerance), CDbl(SakuzuGosa))
               End Sub)
    End Sub

    <Fact>
    Public Sub File_association_is_refused_in_the_trial()
        Ui.Run(Sub()
                   Dim f = App.Start(withoutSettings:=True)
                   Dim k = OpenSettings(f)
                   Assert.False(k.GroupBox3.Enabled)
                   Assert.False(k.Button1.Enabled)
                   Assert.False(k.Button2.Enabled)
                   Ui.Seen.Clear()
                   ' PerformClick on a disabled button raises no Click, so no dialog opens and
                   ' Seen stays empty.
                   k.Button1.PerformClick()
                   Ui.Pump()
                   Assert.Empty(Ui.Seen)
                   k.Buttonキャンセル.PerformClick()
               End Sub)
    End Sub

    <Fact>
    Public Sub Help_notices_show_their_text()
        Ui.Run(Sub()
                   Dim f = App.Start(withoutSettings:=True)
                   Ui.Seen.Clear()
                   ' Each item shows one modal notice that the timer closes with OK, so Seen holds
                   ' the three texts in click order.
                   App.Click(f.起動不具合ToolStripMenuItem)
                   App.Click(f.赤枠異常ToolStripMenuItem)
                   App.Click(f.免責ToolStripMenuItem)
                   Assert.Equal(3, Ui.Seen.Count)
                   Assert.Contains("環境設定削除", Ui.Seen(0))
                   Assert.Contains("125%", Ui.Seen(1))
                   Assert.StartsWith("プログラム使用上の免責", Ui.Seen(2))
               End Sub)
    End Sub

    <Fact>
    Public Sub Version_dialog_shows_the_trial_and_its_request_key_and_copies_the_mail_text()
        Ui.Run(Sub()
                   Dim f = App.Start(withoutSettings:=True)
                   ' The version dialog opens without blocking and disables the main form until it
                   ' closes, as the Enabled checks before and after show.
                   App.Click(f.バージョン情報ToolStripMenuItem)
                   Dim v = Global.WeldaVia.My.MyProject.Forms.Versionaa
                   Assert.False(f.Enabled)
                   Assert.Equal("体 験 版", v.Label仕様２.Text)
                   Assert.StartsWith("T5CV-", v.Text請求PC.Text)
                   ' Building the mail text fills and shows the list; copying puts the text on the
                   ' clipboard, hides the list and ends with a message box whose caption is
                   ' checked last.
                   v.Buttonメール添付内容作成.PerformClick()
                   Assert.True(v.ListBox1.Visible)
                   Assert.Contains("7. 特定PC請求キー　　：　" & v.Text請求PC.Text, v.ListBox1.Items.Cast(Of String)())
                   v.ButtonCopy.PerformClick()
                   ' Clipboard access works here because Ui runs every body on an STA thread.
                   Assert.Contains(v.Text請求PC.Text, Clipboard.GetText())
                   Assert.False(v.ListBox1.Visible)
                   Assert.StartsWith("情報", Ui.Seen.Last())
                   v.Close()
                   Assert.True(f.Enabled)
               End Sub)
    End Sub

    <Theory>
    <InlineData("T5CV-5557-5252")>
    <InlineData("XXXXX-12-34#abc")>
    Public Sub A_wrong_key_is_refused(key As String)
        Ui.Run(Sub()
                   Dim f = App.Start(withoutSettings:=True)
                   App.Click(f.バージョン情報ToolStripMenuItem)
                   Dim v = Global.WeldaVia.My.MyProject.Forms.Versionaa
                   ' The key entry box stays hidden until 登録表示 reveals it.
                   v.Button登録表示.PerformClick()
                   Assert.True(v.Text登録PC.Visible)
                   v.Text登録PC.Text = key
                   ' Both keys get the same refusal, and the program stays at the trial level it
                   ' starts at, PTypeChk 1.
                   v.Button登録.PerformClick()
                   Assert.Contains("特定ＰＣ解除キーに誤りがあります。", Ui.Seen.Last())
                   Assert.Equal(1, PTypeChk)
                   Assert.Equal("体 験 版", v.Label仕様２.Text)
                   v.Close()
               End Sub)
    End Sub
End Class
