Imports System.IO
Imports WeldaVia

Public Class StartAndExitTests
    <Fact>
    Public Sub Start_shows_a_new_empty_building_on_the_overview_page()
        Ui.Run(Sub()
                   Dim f = App.Start(withoutSettings:=True)
                   ' With no file open the title is the bare program name; opening a file appends
                   ' its name, as the command-line test checks.
                   Assert.Equal("耐震診断Converter5", f.Text)
                   Assert.Equal(1, Kaisu)
                   ' Kaisu 1 and LineCount 0 mark a new, empty building.
                   Assert.Equal(0, LineCount)
                   Assert.True(f.TabControl1.Visible)
                   Assert.False(f.main_bord.Visible)
                   Assert.Equal(1, PTypeChk)
                   Assert.DoesNotContain(Ui.Seen, Function(t) t.Contains("読込エラー"))
               End Sub)
    End Sub

    <Fact>
    Public Sub Exit_asks_first_then_writes_the_settings_file()
        Ui.Run(Sub()
                   Dim f = App.Start(withoutSettings:=True)
                   ' No refuses the exit, so the window stays and the settings file is not yet
                   ' written; only the exit confirmed with Yes writes it.
                   Ui.Answer(DialogResult.No)
                   App.Click(f.終了ToolStripMenuItem)
                   Assert.True(f.Visible)
                   Assert.False(File.Exists(App.SettingsFile))
                   Ui.Answer(DialogResult.Yes)
                   App.Click(f.終了ToolStripMenuItem)
                   Assert.True(File.Exists(App.SettingsFile))
               End Sub)
    End Sub
End Class

Public Class StartWithFileTests
    <Fact>
    Public Sub Start_with_a_tv5_argument_opens_it()
        Dim plan = FileTests.NewPlan()
        ' InternalCommandLine is the non-public property behind CommandLineArgs; setting it makes
        ' the program see the plan path as its argument.
        Dim args = GetType(ApplicationServices.ConsoleApplicationBase).GetProperty("InternalCommandLine", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        Ui.Run(Sub()
                   Dim given = Global.WeldaVia.My.Application.CommandLineArgs
                   args.SetValue(Global.WeldaVia.My.Application, New ObjectModel.ReadOnlyCollection(Of String)({plan}))
                   Try
                       Dim f = FileTests.StartFresh()
                       Assert.Equal(12, LineCount)
                       Assert.Equal("耐震診断Converter5　　house.tv5", f.Text)
                       Assert.Equal({FileTests.Held(Path.GetDirectoryName(plan)), "house.tv5", FileTests.Held(plan)}, {DATADRIVE, FileName, KOJIFOLDA(0)})
                       ' Opening the plan writes a lock file whose first line is this machine's
                       ' host name.
                       Assert.Equal(System.Net.Dns.GetHostName(), File.ReadAllLines(FileTests.LockOf(plan))(0))
                   Finally
                       ' Restored in Finally so that later tests start with no argument even when
                       ' an assertion fails.
                       args.SetValue(Global.WeldaVia.My.Application, given)
                   End Try
               End Sub)
    End Sub
End Class
