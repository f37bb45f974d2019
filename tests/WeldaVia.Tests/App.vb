Imports System.IO
Imports WeldaVia

''' <summary>Starts and drives the program as a user does, on the UI thread of Ui.</summary>
Friend Module App
    Friend ReadOnly Property SettingsFile As String
        Get
            Return Path.Combine(My.Computer.FileSystem.SpecialDirectories.MyDocuments, "WeldaVia", "耐震診断Con.dat")
        End Get
    End Property

    ''' <summary>The program's main form: its default instance, as the program's own code uses it.</summary>
    Friend ReadOnly Property Main As maincad
        Get
            Return Global.WeldaVia.My.MyProject.Forms.maincad
        End Get
    End Property

    ''' <summary>
    ''' Starts the program afresh through maincad's own Load (the start-up notices answered
    ''' with OK), optionally without a settings file, and returns its main window.
    ''' </summary>
    Friend Function Start(Optional withoutSettings As Boolean = False) As maincad
        If Global.WeldaVia.My.Application.CommandLineArgs.SequenceEqual(Environment.GetCommandLineArgs().Skip(1)) Then
            ' The test host's own arguments are no plan: the program starts as with none.
            GetType(ApplicationServices.ConsoleApplicationBase).GetProperty("InternalCommandLine", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).SetValue(Global.WeldaVia.My.Application, New ObjectModel.ReadOnlyCollection(Of String)({}))
        End If
        If Global.WeldaVia.My.MyProject.Forms.m_maincad IsNot Nothing Then Global.WeldaVia.My.MyProject.Forms.maincad = Nothing
        If withoutSettings AndAlso File.Exists(SettingsFile) Then File.Delete(SettingsFile)
        ' The start copies the wall-spec lists from Application.StartupPath, which under the test
        ' host is the host's folder: they are put there from beside the test build, as the start would.
        Dim data = Path.Combine(My.Computer.FileSystem.SpecialDirectories.MyDocuments, "WeldaVia")
        Directory.CreateDirectory(data)
        For Each name In {"外面要素.txt", "芯要素.txt"}
            File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, name), Path.Combine(data, name), True)
        Next
        Dim f = Main
        f.Show()
        Ui.Pump(200)
        Return f
    End Function

    ''' <summary>Clicks a menu item or tool button as a user does.</summary>
    Friend Sub Click(item As ToolStripItem)
        item.PerformClick()
        Ui.Pump()
    End Sub
End Module
