Imports System.IO
Imports System.Reflection
Imports WeldaVia

''' <summary>File, history and background-data jobs, run from the program's start.</summary>
Public Class FileTests
    ''' <summary>
    ''' Writes a two-storey plan the way savefileALL (maincad.73.vb) writes one: two Object arrays
    ''' of 36001 slots put one after the other. Each floor has a 3640 x 3640 rectangle floor and a
    ''' horizontal and a vertical wall; extra CadData rows are appended as given.
    ''' </summary>
    Friend Shared Sub WritePlan(path As String, ParamArray extra()() As Object)
        ' Both buffers have 36001 slots, because a VB array bound is its upper index. Slots not
        ' assigned below stay Nothing in the written arrays.
        Dim dwbuf(36000), FileDwbuf(36000) As Object
        dwbuf(0) = "耐震診断Converter５" : dwbuf(1) = "Ver 1.09"
        ' Slots 20-35 are filled with empty strings.
        For gyo = 0 To 15 : dwbuf(gyo + 20) = "" : Next
        dwbuf(100) = 0 : dwbuf(101) = 1 : dwbuf(102) = 1 : dwbuf(103) = 1 : dwbuf(104) = 1 : dwbuf(105) = 1
        dwbuf(106) = 0 : dwbuf(108) = False : dwbuf(110) = 1 : dwbuf(111) = 1 : dwbuf(112) = 1 : dwbuf(113) = 1
        dwbuf(114) = 1 : dwbuf(115) = 2 : dwbuf(116) = 0 : dwbuf(151) = 1 : dwbuf(152) = 1
        Dim rows As New List(Of Object())
        ' Two storeys give 2 × (4 edges + 2 walls) = 12 rows, the LineCount that AssertLoaded
        ' expects. Floor kai gets rectangle number kai, so floor 1 holds rectangle 1 and floor 2
        ' holds rectangle 2.
        For kai = 1 To 2
            rows.AddRange(Floor(kai, kai, 0, 0, 3640))
            rows.Add(Wall(kai, 0, 0, 1820, 0, 1))
            rows.Add(Wall(kai, 0, 0, 0, 1820, 2))
        Next
        ' Extra rows follow the twelve built-in ones, from row 13 on. NewPlan passes an empty
        ' array when it is given none.
        rows.AddRange(extra)
        ' Row i (counted from 1) fills slots 1000 + 40*i through +29, so row 1 sits at 1040-1069
        ' and row 12 at 1480-1509. The ten slots after each row stay unset, and columns past a
        ' short row's length are written as 0, so a 19-entry Wall row gets zeros in columns 19-29.
        For i = 1 To rows.Count
            For j = 0 To 29
                dwbuf(1000 + i * 40 + j) = If(j < rows(i - 1).Length, rows(i - 1)(j), 0)
            Next
        Next
        ' Slot 200 holds the row count. Slot 201 holds the highest rectangle number (column 9)
        ' among edge rows: 2 for the plain plan and 3 when Floor(1, 3, ...) is appended. Max needs
        ' at least one edge row, and the two built-in floors supply them.
        dwbuf(200) = rows.Count : dwbuf(201) = rows.Where(Function(r) r(0) = 2).Max(Function(r) r(9))
        ' Slot 208 counts wall rows: 4 for the plain plan and 5 when one duplicate wall is
        ' appended.
        dwbuf(202) = 1820 : dwbuf(203) = 0 : dwbuf(204) = 0.3 : dwbuf(208) = rows.Where(Function(r) r(0) = 4).Count
        dwbuf(234) = 0 : dwbuf(237) = "" : dwbuf(238) = "" : dwbuf(239) = 1 : dwbuf(240) = 1 : dwbuf(560) = "False"
        For i = 509 To 534 : dwbuf(i) = 0 : Next
        For i = 600 To 603 : dwbuf(i) = "" : Next
        ' Slots 610-626 get Booleans, True only at 610, 615 and 619.
        For i = 610 To 626 : dwbuf(i) = (i = 610 Or i = 615 Or i = 619) : Next
        ' FileDwbuf slots 13000-13500 start blank. Slot 13003 is what a .tv5 shows in Text所在地 and
        ' slot 13008 what a .tv3 shows there, which is how the two Open tests tell which slots
        ' were read.
        For gyo = 0 To 500 : FileDwbuf(13000 + gyo) = "" : Next
        FileDwbuf(13003) = "Matsuyama" : FileDwbuf(13007) = "Test house" : FileDwbuf(13008) = "Owner"
        FileDwbuf(35900) = False : FileDwbuf(35901) = False
        For i = 0 To 44 : FileDwbuf(35910 + i) = 0 : Next
        ' FreeFile gives an unused file number. FilePut in Binary mode writes the two arrays back
        ' to back, the second starting where the first ends.
        Dim n = FreeFile()
        FileOpen(n, path, OpenMode.Binary, OpenAccess.Write)
        FilePut(n, dwbuf)
        FilePut(n, FileDwbuf)
        FileClose(n)
    End Sub

    ''' <summary>The four edge rows (type 2) of rectangle floor no on floor kai, as 四角床 input writes them.</summary>
    Friend Shared Function Floor(kai As Integer, no As Integer, x As Double, y As Double, size As Double) As Object()()
        ' c lists five corners that go round and return to the start, so edge e runs from point e
        ' to point e + 1. For x = y = 0 and size 3640 the edges are (0,0)-(3640,0),
        ' (3640,0)-(3640,3640), (3640,3640)-(0,3640) and (0,3640)-(0,0).
        Dim c = {x, y, x + size, y, x + size, y + size, x, y + size, x, y}
        ' In each edge row, column 0 is the type 2, columns 1-4 are the end points, column 8 is
        ' the floor kai and column 9 is the rectangle number no, which WritePlan reads for slot
        ' 201. The remaining columns are fixed values.
        Return Enumerable.Range(0, 4).Select(Function(e) New Object() {2, c(e * 2), c(e * 2 + 1), c(e * 2 + 2), c(e * 2 + 3), "居間", 1, 7, kai, no, 8}).ToArray()
    End Function

    ''' <summary>A bearing-wall row (type 4) as wall input writes it; dir 1 is along x, 2 along y.</summary>
    Friend Shared Function Wall(kai As Integer, x1 As Double, y1 As Double, x2 As Double, y2 As Double, dir As Integer) As Object()
        ' Column 8 holds the floor and column 12 the direction. The row has 19 entries, and
        ' WritePlan pads it to 30 with zeros.
        Return {4, x1, y1, x2, y2, 0, 2, 0, kai, 0, 0, 0, dir, 0, 0, 0, 0, 0, 1}
    End Function

    ''' <summary>A DXF with one LINE, CIRCLE, TEXT and MTEXT, spanning x 1000-5000 and y 2000-6000.</summary>
    Friend Shared Sub WriteDxf(path As String)
        ' The DXF group codes used here are 0 to start an entity, 8 for layer, 6 for line type,
        ' 10/20/30 for the first point, 11/21/31 for the second point, 40 for radius or text
        ' height, and 1 for text. The LINE runs x 1000-5000 at y 2000, the CIRCLE covers y
        ' 3500-4500, and both texts sit at y 6000, which gives the stated bounds. The MTEXT
        ' carries a font code in front of its text HALL.
        File.WriteAllLines(path, {"  0", "SECTION", "  2", "ENTITIES",
            "  0", "LINE", "  8", "0", "  6", "DASHED1", " 10", "1000.0", " 20", "2000.0", " 30", "0.0", " 11", "5000.0", " 21", "2000.0", " 31", "0.0",
            "  0", "CIRCLE", "  8", "0", " 10", "3000.0", " 20", "4000.0", " 30", "0.0", " 40", "500.0",
            "  0", "TEXT", "  8", "0", " 10", "1000.0", " 20", "6000.0", " 30", "0.0", " 40", "250.0", "  1", "ROOM",
            "  0", "MTEXT", "  8", "0", " 10", "4000.0", " 20", "6000.0", " 30", "0.0", " 40", "200.0", "  1", "{\fMS Gothic|b0;HALL}",
            "  0", "ENDSEC", "  0", "EOF"})
    End Sub

    ''' <summary>A new empty folder of its own for one test.</summary>
    Friend Shared Function NewFolder() As String
        ' A GUID in N format is 32 hex digits without hyphens, so each call gets a folder that no
        ' other test shares. CreateDirectory also creates the WeldaVia.Tests parent if it is
        ' missing.
        Dim d = Path.Combine(Path.GetTempPath(), "WeldaVia.Tests", Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(d)
        Return d
    End Function

    ''' <summary>
    ''' Writes house.&lt;ext&gt; into a fresh folder. ext decides whether the program handles the
    ''' file as .tv5 or .tv3, and extra rows are appended after the twelve built-in ones.
    ''' </summary>
    Friend Shared Function NewPlan(Optional ext As String = "tv5", Optional extra()() As Object = Nothing) As String
        Dim p = Path.Combine(NewFolder(), "house." & ext)
        ' If turns a missing extra into an empty array, so WritePlan adds no rows.
        WritePlan(p, If(extra, {}))
        Return p
    End Function

    ''' <summary>The lock file the program keeps beside a .tv5 it opened.</summary>
    Friend Shared Function LockOf(plan As String) As String
        ' Drops the last three characters (the extension) and appends $tv5, so C:\t\house.tv5
        ' becomes C:\t\house.$tv5. A .tv3 name maps to the same lock name, which the tv3 test
        ' checks is never created.
        Return plan.Substring(0, plan.Length - 3) & "$tv5"
    End Function

    ''' <summary>The path as the program holds it once handed over: with "\".</summary>
    Friend Shared Function Held(p As String) As String
        ' Assertions compare paths the program stores through this, so a path built with forward
        ' slashes still matches.
        Return p.Replace("/", "\")
    End Function

    ''' <summary>Works a file dialog of this host: types the path into its file-name box and presses Open/Save.</summary>
    Friend Shared Function Pick(p As String) As Action(Of Form)
        ' The first editable (DropDown) combo box is taken as the file-name box. The button is
        ' found by its English caption Open or Save, so a dialog with other captions is not
        ' worked.
        Return Sub(d)
                   AllOf(Of ComboBox)(d).First(Function(b) b.DropDownStyle = ComboBoxStyle.DropDown).Text = p
                   AllOf(Of Button)(d).First(Function(b) b.Text = "Open" Or b.Text = "Save").PerformClick()
               End Sub
    End Function

    ''' <summary>
    ''' Does a depth-first search of the whole control tree below c, excluding c itself. A match's
    ''' own children are searched too, and results list parents before their children.
    ''' </summary>
    Private Shared Function AllOf(Of T As Control)(c As Control) As List(Of T)
        Dim found As New List(Of T)
        For Each child As Control In c.Controls
            If TypeOf child Is T Then found.Add(CType(child, T))
            found.AddRange(AllOf(Of T)(child))
        Next
        Return found
    End Function

    ''' <summary>Raises a protected On... event method of a control or menu item as the user's action does.</summary>
    Friend Shared Sub Raise(target As Object, method As String, args As EventArgs)
        ' GetMethod looks for a non-public instance method whose one parameter is exactly the
        ' runtime type of args, so OnMouseUp needs a MouseEventArgs and OnDragDrop a
        ' DragEventArgs. Ui.Pump then lets the handlers' queued work run before the caller
        ' asserts.
        target.GetType().GetMethod(method, BindingFlags.NonPublic Or BindingFlags.Instance, Nothing, {args.GetType()}, Nothing).Invoke(target, {args})
        Ui.Pump()
    End Sub

    ''' <summary>The captions and texts of the dialogs answered so far, line breaks left out.</summary>
    Friend Shared Function Said() As String()
        ' Removing CR and LF lets an assertion give a multi-line message as one string.
        Return Ui.Seen.Select(Function(t) t.Replace(vbCr, "").Replace(vbLf, "")).ToArray()
    End Function

    ''' <summary>Starts the program without settings, history or saved background data.</summary>
    Friend Shared Function StartFresh() As maincad
        ' Deletes the two files kept in MyDocuments\WeldaVia so no history or saved background
        ' data from an earlier run reaches the new instance. withoutSettings keeps settings out as
        ' well.
        Dim kihon = Path.Combine(My.Computer.FileSystem.SpecialDirectories.MyDocuments, "WeldaVia")
        For Each f In {"読込記録.dat", "WorkBack.Datn"}
            If File.Exists(Path.Combine(kihon, f)) Then File.Delete(Path.Combine(kihon, f))
        Next
        Return App.Start(withoutSettings:=True)
    End Function

    ''' <summary>
    ''' The file pick is handed to Ui before the replies, so the file dialog gets the path and later
    ''' prompts, such as the lock questions, get the replies in order. The click then runs the open
    ''' command.
    ''' </summary>
    Friend Shared Sub OpenByDialog(f As maincad, plan As String, ParamArray replies() As Object)
        Ui.Answer(Pick(plan))
        Ui.Answer(replies)
        App.Click(f.開くToolStripMenuItem)
    End Sub

    Private Shared Sub AssertLoaded(f As maincad, plan As String)
        ' Twelve rows is the plan WritePlan builds without extras. Kaidate 1 stands for a
        ' two-storey building, as Floor_count_enables_the_floor_pages shows.
        Assert.Equal(12, LineCount)
        Assert.Equal(1, Kaidate)
        ' FileName keeps the plan's own extension, so a .tv3 gives house.tv3.
        Assert.Equal("house." & plan.Substring(plan.Length - 3), FileName)
        Assert.Equal(Held(Path.GetDirectoryName(plan)), DATADRIVE)
        ' The window caption is the program name, two full-width spaces and the file name.
        Assert.Equal("耐震診断Converter5　　" & FileName, f.Text)
        ' KOJIFOLDA(0) is the newest history entry and holds the full path with backslashes.
        Assert.Equal(Held(plan), KOJIFOLDA(0))
    End Sub

    Private Shared Sub AssertOwnLock(plan As String)
        ' Taking the lock sets HAYAIMONOGATI, KanriPCname holds the lock path, and the lock file's
        ' first line is this machine's host name.
        Assert.True(HAYAIMONOGATI)
        Assert.Equal(Held(LockOf(plan)), KanriPCname)
        Assert.Equal(System.Net.Dns.GetHostName(), File.ReadAllLines(LockOf(plan))(0))
    End Sub

    ' ---- open through the dialog ----

    <Fact>
    Public Sub Open_a_tv5_loads_the_plan_and_takes_its_lock()
        ' Opening with no lock present must create this host's lock and show the plan in the
        ' history menu.
        Dim plan = NewPlan()
        Ui.Run(Sub()
                   Dim f = StartFresh()
                   OpenByDialog(f, plan)
                   AssertLoaded(f, plan)
                   AssertOwnLock(plan)
                   Assert.Equal("Matsuyama", f.Text所在地.Text)
                   Assert.True(f.読込履歴ToolStripMenuItem.Available And f.読込履歴01ToolStripMenuItem.Available)
               End Sub)
    End Sub

    <Fact>
    Public Sub Open_a_tv3_reads_its_own_slots_and_takes_no_lock()
        ' The .tv3 plan has the same bytes under another extension. Its Text所在地 comes from slot
        ' 13008, and no lock is created.
        Dim plan = NewPlan("tv3")
        Ui.Run(Sub()
                   Dim f = StartFresh()
                   OpenByDialog(f, plan)
                   AssertLoaded(f, plan)
                   Assert.Equal("Owner", f.Text所在地.Text)
                   Assert.False(HAYAIMONOGATI)
                   Assert.False(File.Exists(LockOf(plan)))
               End Sub)
    End Sub

    <Fact>
    Public Sub Cancelling_the_open_dialog_leaves_the_floor_page_editable()
        ' Once a plan is loaded and the floor-1 page is shown, cancelling the open dialog must
        ' leave the menus and input panel enabled and the 12 rows in place.
        Dim plan = NewPlan()
        Ui.Run(Sub()
                   Dim f = StartFresh()
                   OpenByDialog(f, plan)
                   App.Click(f.ToolStrip１階)
                   Ui.Answer(DialogResult.Cancel)
                   App.Click(f.開くToolStripMenuItem)
                   Assert.True(f.編集ToolStripMenuItem.Enabled And f.表示ToolStripMenuItem.Enabled And f.Panel入力状態.Enabled)
                   Assert.Equal(12, LineCount)
               End Sub)
    End Sub

    <Fact>
    Public Sub Open_refuses_a_file_of_another_format()
        ' A text file with the .tv5 extension lacks the buffer layout, so the open must stop with
        ' a message and load no rows.
        Dim bad = Path.Combine(NewFolder(), "note.tv5")
        File.WriteAllText(bad, "not a plan")
        Ui.Run(Sub()
                   Dim f = StartFresh()
                   OpenByDialog(f, bad)
                   Assert.Contains("注意: 読込ファイルの形式が違います。", Said())
                   Assert.Equal(0, LineCount)
               End Sub)
    End Sub

    <Fact>
    Public Sub Open_refuses_a_path_more_than_eleven_folders_deep()
        ' The plan sits eleven folders below a fresh test folder. The open must refuse with a
        ' message and create no lock.
        Dim deep = Path.Combine(NewFolder(), "a", "b", "c", "d", "e", "f", "g", "h", "i", "j", "k")
        Directory.CreateDirectory(deep)
        Dim plan = Path.Combine(deep, "house.tv5")
        WritePlan(plan)
        Ui.Run(Sub()
                   Dim f = StartFresh()
                   OpenByDialog(f, plan)
                   Assert.Contains("注意: フォルダの階層が深すぎて、読込できません。", Said())
                   Assert.Equal(0, LineCount)
                   Assert.False(File.Exists(LockOf(plan)))
               End Sub)
    End Sub

    ' ---- lock-file rules ----

    <Theory>
    <InlineData(False, False)>
    <InlineData(True, False)>
    <InlineData(True, True)>
    Public Sub A_lock_of_this_host_needs_two_yes_answers(first As Boolean, second As Boolean)
        ' The lock names this host and has the usual three lines. Only (True, True), two Yes
        ' answers in a row, loads the 12 rows and takes the lock over; (False, False) and (True,
        ' False) leave 0 rows.
        Dim plan = NewPlan()
        File.WriteAllLines(LockOf(plan), {System.Net.Dns.GetHostName(), "date", "time"})
        Ui.Run(Sub()
                   Dim f = StartFresh()
                   OpenByDialog(f, plan, If(first, DialogResult.Yes, DialogResult.No), If(second, DialogResult.Yes, DialogResult.No))
                   Assert.Equal(If(first And second, 12, 0), LineCount)
                   If first And second Then AssertOwnLock(plan)
               End Sub)
    End Sub

    <Fact>
    Public Sub A_lock_of_another_host_opens_read_only_and_is_left_in_place()
        Dim plan = NewPlan()
        ' With a lock from another host, one Yes opens the plan read-only without HAYAIMONOGATI.
        ' Starting a new plan afterwards must not delete that lock.
        File.WriteAllLines(LockOf(plan), {"otherpc", "date", "time"})
        Ui.Run(Sub()
                   Dim f = StartFresh()
                   OpenByDialog(f, plan, DialogResult.Yes)
                   Assert.Equal(12, LineCount)
                   Assert.False(HAYAIMONOGATI)
                   Ui.Answer(DialogResult.Yes)
                   App.Click(f.新規作成ToolStripMenuItem)
                   Assert.Equal("otherpc", File.ReadAllLines(LockOf(plan))(0))
               End Sub)
    End Sub

    <Fact>
    Public Sub Opening_another_plan_read_only_releases_the_lock_of_the_plan_before()
        Dim plan = NewPlan()
        Dim other = NewPlan()
        ' Opening other read-only while plan holds this host's lock must delete plan's lock and
        ' leave other's lock as it is.
        File.WriteAllLines(LockOf(other), {"otherpc", "date", "time"})
        Ui.Run(Sub()
                   Dim f = StartFresh()
                   OpenByDialog(f, plan)
                   AssertOwnLock(plan)
                   OpenByDialog(f, other, DialogResult.Yes)
                   Assert.False(File.Exists(LockOf(plan)))
                   Assert.Equal("otherpc", File.ReadAllLines(LockOf(other))(0))
               End Sub)
    End Sub

    <Fact>
    Public Sub A_broken_lock_is_deleted_and_the_program_closes()
        Dim plan = NewPlan()
        ' A lock with only the host line is handled as broken. After OK and Yes the lock is
        ' deleted and the form is either disposed or hidden.
        File.WriteAllLines(LockOf(plan), {"otherpc"})
        Ui.Run(Sub()
                   Dim f = StartFresh()
                   OpenByDialog(f, plan, DialogResult.OK, DialogResult.Yes)
                   Assert.False(File.Exists(LockOf(plan)))
                   Assert.True(f.IsDisposed Or Not f.Visible)
               End Sub)
    End Sub

    <Fact>
    Public Sub Exit_removes_the_own_lock()
        Dim plan = NewPlan()
        Ui.Run(Sub()
                   Dim f = StartFresh()
                   OpenByDialog(f, plan)
                   Assert.True(File.Exists(LockOf(plan)))
                   ' Yes confirms the exit prompt, and leaving must delete this host's lock.
                   Ui.Answer(DialogResult.Yes)
                   App.Click(f.終了ToolStripMenuItem)
                   Assert.False(File.Exists(LockOf(plan)))
               End Sub)
    End Sub

    ' ---- new plan ----

    <Fact>
    Public Sub New_clears_the_plan_and_releases_the_lock()
        Dim plan = NewPlan()
        Ui.Run(Sub()
                   Dim f = StartFresh()
                   OpenByDialog(f, plan)
                   ' Once confirmed, New empties the rows and file name, sets the caption back to
                   ' the bare program name, and removes the lock.
                   Ui.Answer(DialogResult.Yes)
                   App.Click(f.ToolStrip新規作成)
                   Assert.Equal(0, LineCount)
                   Assert.Equal("", FileName)
                   Assert.Equal("耐震診断Converter5", f.Text)
                   Assert.False(File.Exists(LockOf(plan)))
               End Sub)
    End Sub

    ' ---- default and retreat folders, data folder to the clipboard ----

    <Fact>
    Public Sub Default_and_retreat_folders_swap_the_open_folder()
        Dim plan = NewPlan()
        Dim seenFolder As String = ""
        Ui.Run(Sub()
                   Dim f = StartFresh()
                   OpenByDialog(f, plan)
                   ' These are the answers for the default-folder command: two Yes prompts, then
                   ' the file dialog, which records DATADRIVE while it is open and is cancelled.
                   Ui.Answer(DialogResult.Yes, DialogResult.Yes, New Action(Of Form)(Sub(d)
                                                                                          seenFolder = DATADRIVE
                                                                                          d.DialogResult = DialogResult.Cancel
                                                                                      End Sub))
                   App.Click(f.デフォルトフォルダToolStripMenuItem)
                   ' While the dialog was open the data folder was KihonFolder, and the plan's
                   ' folder had moved into TaihiDRIVE. The retreat-folder command then reopens the
                   ' plan from there.
                   Assert.Equal(KihonFolder, seenFolder)
                   Assert.Equal(Held(Path.GetDirectoryName(plan)), TaihiDRIVE)
                   Ui.Answer(DialogResult.Yes, Pick(plan))
                   App.Click(f.退避フォルダToolStripMenuItem)
                   Assert.Equal(12, LineCount)
                   Assert.Equal(Held(Path.GetDirectoryName(plan)), DATADRIVE)
               End Sub)
    End Sub

    <Fact>
    Public Sub A_plan_opened_from_the_default_folder_is_known_to_be_there()
        ' The plan goes straight into MyDocuments\WeldaVia, the folder StartFresh cleans, under a
        ' GUID name so it meets no other file.
        Dim plan = Path.Combine(My.Computer.FileSystem.SpecialDirectories.MyDocuments, "WeldaVia", Guid.NewGuid().ToString("N") & ".tv5")
        WritePlan(plan)
        Try
            Ui.Run(Sub()
                       Dim f = StartFresh()
                       OpenByDialog(f, plan)
                       ' With the data folder already the default one, the command shows a folder
                       ' notice (answered OK) and then a dialog (answered Cancel). Reverse,
                       ' Skip(1) and First pick that notice as the second-to-last text, and
                       ' TaihiDRIVE stays empty.
                       Ui.Answer(DialogResult.OK, DialogResult.Cancel)
                       App.Click(f.デフォルトフォルダToolStripMenuItem)
                       Assert.StartsWith("フォルダ確認: 現在のフォルダが、", Said().Reverse().Skip(1).First())
                       Assert.Equal("", TaihiDRIVE)
                   End Sub)
        Finally
            ' Both files are removed even when an assertion fails. File.Delete does nothing for a
            ' path that does not exist.
            File.Delete(plan)
            File.Delete(LockOf(plan))
        End Try
    End Sub

    <Fact>
    Public Sub Copy_folder_puts_the_data_folder_on_the_clipboard()
        Dim plan = NewPlan()
        Ui.Run(Sub()
                   Dim f = StartFresh()
                   OpenByDialog(f, plan)
                   Ui.Answer(DialogResult.Yes)
                   App.Click(f.フォルダクリップToolStripMenuItem)
                   ' The clipboard must hold the plan's folder, and that folder must exist.
                   Assert.Equal(Path.GetDirectoryName(plan), Clipboard.GetText())
                   Assert.True(Directory.Exists(Clipboard.GetText()))
               End Sub)
    End Sub

    ' ---- the trial refuses to save and export ----

    Private Shared Function OpenOnFloor1(plan As String) As maincad
        ' Loads the plan and shows the floor-1 page, where the save and export commands below are
        ' run.
        Dim f = StartFresh()
        OpenByDialog(f, plan)
        App.Click(f.ToolStrip１階)
        Return f
    End Function

    <Fact>
    Public Sub Save_and_save_as_write_nothing_in_the_trial()
        Dim plan = NewPlan()
        ' The file's bytes must match before and after, and the dialog count must not grow, so
        ' save and save-as neither write nor ask anything while PTypeChk is 1.
        Dim before = File.ReadAllBytes(plan)
        Ui.Run(Sub()
                   Dim f = OpenOnFloor1(plan)
                   Dim shown = Ui.Seen.Count
                   App.Click(f.ToolStrip保存)
                   App.Click(f.名前を付けて保存ToolStripMenuItem)
                   Assert.Equal(shown, Ui.Seen.Count)
                   Assert.Equal(1, PTypeChk)
               End Sub)
        Assert.Equal(before, File.ReadAllBytes(plan))
    End Sub

    <Fact>
    Public Sub Wee_and_plan_dxf_export_refuse_in_the_trial()
        Dim plan = NewPlan()
        Ui.Run(Sub()
                   Dim f = OpenOnFloor1(plan)
                   ' Clearing Seen first leaves exactly three refusal texts, one for each export
                   ' command in click order.
                   Ui.Seen.Clear()
                   App.Click(f.WEEデータ出力ToolStripMenu)
                   App.Click(f.ＤＸＦ出力当階ToolStripMenuItem)
                   App.Click(f.ＤＸＦ出力全階ToolStripMenuItem)
                   Assert.Equal({"確認: 体験版なので、出力できません。", "確認: 体験版なので、出力できません。", "確認: 体験版なので、出力できません。"}, Said())
               End Sub)
    End Sub

    ' ---- DXF as background data, five origins ----

    <Theory>
    <InlineData("原点左上", 0, -4000)>
    <InlineData("原点右上", -4000, -4000)>
    <InlineData("原点左下", 0, 0)>
    <InlineData("原点右下", -4000, 0)>
    <InlineData("原点中央", -2000, -2000)>
    Public Sub Dxf_import_moves_the_drawing_to_the_chosen_origin(item As String, x As Double, y As Double)
        ' The DXF spans x 1000-5000 and y 2000-6000, and each origin command shifts it so that a
        ' chosen point lands on 0,0. Lower left shifts the LINE start by (1000, 2000) to 0,0;
        ' upper left by (1000, 6000) to 0,-4000; upper right by (5000, 6000) to -4000,-4000; lower
        ' right by (5000, 2000) to -4000,0; and centre by (3000, 4000) to -2000,-2000.
        Dim plan = NewPlan()
        Dim dxf = Path.Combine(NewFolder(), "site.dxf")
        WriteDxf(dxf)
        Ui.Run(Sub()
                   Dim f = OpenOnFloor1(plan)
                   ' The board image is copied before the import so Pixels can show that the
                   ' background was drawn.
                   Dim before = CType(f.main_bord.Image.Clone(), Bitmap)
                   Ui.Answer(Pick(dxf))
                   ' The menu item is read from the form's non-public field named "_" & item &
                   ' "ToolStripMenuItem", because the item differs from case to case.
                   App.Click(CType(f.GetType().GetField("_" & item & "ToolStripMenuItem", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f), ToolStripItem))
                   Assert.Equal(4, DxfData1count)
                   ' Row 1 is the LINE, and its end keeps the 4000 length along x with y
                   ' unchanged.
                   Assert.Equal({x, y, x + 4000, y}, {DxfData1(1, 1), DxfData1(1, 2), DxfData1(1, 3), DxfData1(1, 4)})
                   Assert.True(f.バックデータ表示ToolStripMenuItem.Checked)
                   Assert.Equal(Held(Path.GetDirectoryName(dxf)), DXFDRIVE)
                   Assert.NotEqual(Pixels(before), Pixels(CType(f.main_bord.Image, Bitmap)))
               End Sub)
    End Sub

    ''' <summary>
    ''' Adds up the RGB of every second pixel across and down, with alpha masked off. The sum is
    ''' coarse: a change that falls only on skipped pixels goes unseen.
    ''' </summary>
    Private Shared Function Pixels(b As Bitmap) As Long
        Dim n As Long = 0
        For px = 0 To b.Width - 1 Step 2
            For py = 0 To b.Height - 1 Step 2
                n += b.GetPixel(px, py).ToArgb() And &HFFFFFF
            Next
        Next
        Return n
    End Function

    <Fact>
    Public Sub Dxf_reader_keeps_kind_line_type_radius_and_text()
        Dim plan = NewPlan()
        Dim dxf = Path.Combine(NewFolder(), "site.dxf")
        WriteDxf(dxf)
        Ui.Run(Sub()
                   Dim f = OpenOnFloor1(plan)
                   Ui.Answer(Pick(dxf))
                   App.Click(f.原点左下ToolStripMenuItem)
                   Assert.Equal({1, 2, 3, 3}, {DxfData1(1, 0), DxfData1(2, 0), DxfData1(3, 0), DxfData1(4, 0)})
                   Assert.Equal(2, DxfData1(1, 6))
                   ' With the lower-left origin, the circle centre (3000, 4000) shifts by (1000,
                   ' 2000) to (2000, 2000), and the radius 500 is kept.
                   Assert.Equal({2000.0, 2000.0, 500.0}, {DxfData1(2, 1), DxfData1(2, 2), DxfData1(2, 3)})
                   ' The MTEXT font code is dropped, leaving HALL. Column 3 of a text row holds
                   ' the height 250.
                   Assert.Equal({"ROOM", "HALL"}, {DxfData1(3, 6), DxfData1(4, 6)})
                   Assert.Equal(250.0, DxfData1(3, 3))
               End Sub)
    End Sub

    <Fact>
    Public Sub Dxf_reader_takes_a_layer_named_text_for_no_entity_and_keeps_decimals()
        Dim plan = NewPlan()
        Dim dxf = Path.Combine(NewFolder(), "site.dxf")
        ' The TABLES section defines a layer named TEXT. Only the LINE in ENTITIES may become a
        ' row, so the layer's name must not be read as a text entity.
        File.WriteAllLines(dxf, {"  0", "SECTION", "  2", "TABLES", "  0", "LAYER", "  2", "TEXT", " 70", "0", "  0", "ENDSEC",
            "  0", "SECTION", "  2", "ENTITIES",
            "  0", "LINE", "  8", "0", " 10", "1000.7", " 20", "2000.7", " 30", "0.0", " 11", "5000.0", " 21", "2000.7", " 31", "0.0",
            "  0", "ENDSEC", "  0", "EOF"})
        Ui.Run(Sub()
                   Dim f = OpenOnFloor1(plan)
                   Ui.Answer(Pick(dxf))
                   App.Click(f.原点左下ToolStripMenuItem)
                   Assert.Equal(1, DxfData1count)
                   ' Lower left is (1000.7, 2000.7) here, so the LINE becomes (0, 0)-(3999.3, 0),
                   ' because 5000.0 - 1000.7 = 3999.3. That value only holds if decimals are kept.
                   ' Values are rounded to one place before comparing.
                   Assert.Equal({1.0, 0.0, 0.0, 3999.3, 0.0}, Enumerable.Range(0, 5).Select(Function(j) Math.Round(CDbl(DxfData1(1, j)), 1)).ToArray())
               End Sub)
    End Sub

    ' ---- background data saved, discarded, reloaded ----

    <Fact>
    Public Sub Background_data_is_saved_discarded_and_reloaded()
        Dim plan = NewPlan()
        Dim dxf = Path.Combine(NewFolder(), "site.dxf")
        WriteDxf(dxf)
        Ui.Run(Sub()
                   Dim f = OpenOnFloor1(plan)
                   Ui.Answer(Pick(dxf))
                   App.Click(f.原点左下ToolStripMenuItem)
                   ' Saves the imported rows, discards them after Yes, and then reloads the saved
                   ' copy. OnMouseEnter is raised on the parent menu, as hovering does, before the
                   ' reload item is clicked.
                   App.Click(f.読込バックデータ保存ToolStripMenuItem)
                   Assert.Contains("確認: バックデータの保存が、完了しました。", Said())
                   Ui.Answer(DialogResult.Yes)
                   App.Click(f.読込バックデータ破棄ToolStripMenuItem)
                   Assert.Equal(0, DxfData1count)
                   Assert.False(f.バックデータ表示ToolStripMenuItem.Checked)
                   Raise(f.バックＤＡＴＡ読込ToolStripMenuItem, "OnMouseEnter", EventArgs.Empty)
                   App.Click(f.保存ＤＡＴＡ読込ToolStripMenuItem)
                   Assert.Equal(4, DxfData1count)
                   ' The reloaded rows equal the lower-left import: the LINE from 0,0 to 4000,0,
                   ' and HALL in row 4.
                   Assert.Equal({1, 0.0, 0.0, 4000.0, 0.0, "HALL"}, {DxfData1(1, 0), DxfData1(1, 1), DxfData1(1, 2), DxfData1(1, 3), DxfData1(1, 4), DxfData1(4, 6)})
                   Assert.True(f.バックデータ表示ToolStripMenuItem.Checked)
               End Sub)
    End Sub

    <Fact>
    Public Sub Background_data_jobs_say_so_when_there_is_none()
        Dim plan = NewPlan()
        Ui.Run(Sub()
                   Dim f = OpenOnFloor1(plan)
                   Ui.Seen.Clear()
                   ' With nothing imported, save and discard each report that there is nothing.
                   ' After the parent menu is entered, the reload item must be disabled.
                   App.Click(f.読込バックデータ保存ToolStripMenuItem)
                   App.Click(f.読込バックデータ破棄ToolStripMenuItem)
                   Raise(f.バックＤＡＴＡ読込ToolStripMenuItem, "OnMouseEnter", EventArgs.Empty)
                   Assert.False(f.保存ＤＡＴＡ読込ToolStripMenuItem.Enabled)
                   Assert.Equal({"確認: 保存するバックデータが、ありません。", "確認: 破棄するバックデータが、ありません。"}, Said())
               End Sub)
    End Sub

    ' ---- wall and floor tidy-up ----

    <Theory>
    <InlineData(False, "情報: 耐力壁は、重複していません。")>
    <InlineData(True, "情報: ２階耐力壁が、重複していましたので、1　箇所、削除しました。")>
    Public Sub Duplicate_walls_are_removed_keeping_the_first(duplicate As Boolean, message As String)
        ' The extra row repeats floor 2's horizontal wall, giving five wall rows, and the tidy-up
        ' keeps four. Without it there are four already, and the no-duplicate message comes last.
        Dim plan = NewPlan(extra:=If(duplicate, {Wall(2, 0, 0, 1820, 0, 1)}, {}))
        Ui.Run(Sub()
                   Dim f = OpenOnFloor1(plan)
                   Ui.Seen.Clear()
                   Ui.Answer(DialogResult.Yes)
                   App.Click(f.壁重複整理ToolStripMenuItem)
                   Assert.Equal(message, Said().Last())
                   Assert.Equal(4, Enumerable.Range(1, LineCount).Count(Function(i) CadData(i, 0) = 4))
               End Sub)
    End Sub

    <Theory>
    <InlineData(False, 1, "情報: 四角床に、不具合が生じていましたので、1 箇所、削除しました。")>
    <InlineData(True, 2, "情報: 四角床・三角床の重複が、確認できましたので、削除しました。箇所数＝  1")>
    Public Sub Floor_tidy_up_removes_broken_and_overlapping_floors(overlap As Boolean, floors As Integer, message As String)
        ' With overlap, a third rectangle (no 3) exactly covering floor 1's is added; one of the
        ' two goes, leaving 2 rectangles and 8 edge rows. Without it, row 1 loses its type, which
        ' leaves floor 1's rectangle with three edges; that rectangle is deleted, leaving 1
        ' rectangle and 4 edge rows.
        Dim plan = NewPlan(extra:=If(overlap, Floor(1, 3, 0, 0, 3640), {}))
        Ui.Run(Sub()
                   Dim f = OpenOnFloor1(plan)
                   ' A floor left with three edges, as deleting one edge line leaves it.
                   If Not overlap Then CadData(1, 0) = 0
                   Ui.Seen.Clear()
                   App.Click(f.部屋整理ToolStripMenuItem)
                   Assert.Contains(message, Said())
                   Assert.Equal(floors, Kaku4Count)
                   Assert.Equal(floors * 4, Enumerable.Range(1, LineCount).Count(Function(i) CadData(i, 0) = 2))
               End Sub)
    End Sub

    <Fact>
    Public Sub A_diagonal_hanging_wall_on_another_is_dropped_and_a_triangle_of_four_rows_cleared()
        ' tri builds a floor-1 row of the given type, and one type-5 row plus two type-51 rows
        ' make the triangle. The two type-74 rows lie on the same line y = x / 2, and the second
        ' overlaps the first from (910,455) to (1820,910).
        Dim tri = Function(type As Integer) New Object() {type, 0, 0, 1820, 0, "居間", 1, 7, 1, 1}
        Dim plan = NewPlan(extra:={tri(5), tri(51), tri(51), New Object() {74, 1820, 910, 0, 0, 0, 0, 0, 1}, New Object() {74, 910, 455, 2730, 1365, 0, 0, 0, 1}})
        Ui.Run(Sub()
                   Dim f = OpenOnFloor1(plan)
                   ' After loading, only the first of the two hanging walls remains.
                   Assert.Equal({"1820,910-0,0"}, Board.Rows(74))
                   ' A fourth row on the triangle, as a copied edge leaves it.
                   Dim edge = Enumerable.Range(1, LineCount).First(Function(i) CadData(i, 0) = 51)
                   ' Appending a copy of one 51 row gives the triangle four rows. The tidy-up
                   ' reports the triangle as broken and clears it, leaving no 51 rows.
                   LineCount += 1
                   For j = 0 To 29 : CadData(LineCount, j) = CadData(edge, j) : Next
                   Ui.Seen.Clear()
                   App.Click(f.部屋整理ToolStripMenuItem)
                   Assert.Contains("情報: 三角床に、不具合が生じていましたので、1 箇所、削除しました。", Said())
                   Assert.Empty(Board.Rows(51))
               End Sub)
    End Sub

    ' ---- settings deleted, folders browsed ----

    <Fact>
    Public Sub Delete_settings_removes_the_file_and_closes()
        ' A first exit writes the settings file, and the program is then started with it. Deleting
        ' settings after Yes, OK and Yes must remove the file and hide the form.
        Ui.Run(Sub()
                   Dim f = StartFresh()
                   Ui.Answer(DialogResult.Yes)
                   App.Click(f.終了ToolStripMenuItem)
                   Assert.True(File.Exists(App.SettingsFile))
                   f = App.Start()
                   Ui.Answer(DialogResult.Yes, DialogResult.OK, DialogResult.Yes)
                   App.Click(f.環境設定削除ToolStripMenuItem)
                   Assert.False(File.Exists(App.SettingsFile))
                   Assert.False(f.Visible)
               End Sub)
    End Sub

    <Theory>
    <InlineData("1", "耐震診断Converter5フォルダ内確認")>
    <InlineData("2", "ﾃﾞﾌｫﾙﾄDATAﾌｫﾙﾀﾞ内確認")>
    Public Sub Browse_shows_the_program_or_data_folder(tag As String, title As String)
        ' The answers are OK, then the folder dialog, which records its caption and
        ' OpenFileDialog1's starting folder before cancelling. Tag 1 expects the program folder,
        ' tag 2 expects KihonFolder, and the File menu must stay enabled afterwards.
        Dim listed As New List(Of String)
        Ui.Run(Sub()
                   Dim f = StartFresh()
                   Ui.Answer(DialogResult.OK, New Action(Of Form)(Sub(d)
                                                                      listed.Add(d.Text)
                                                                      listed.Add(f.OpenFileDialog1.InitialDirectory)
                                                                      d.DialogResult = DialogResult.Cancel
                                                                  End Sub))
                   App.Click(If(tag = "1", f.フォルダ確認１ToolStripMenuItem, f.フォルダ確認２ToolStripMenuItem))
                   Assert.Equal({title, If(tag = "1", Application.StartupPath, KihonFolder)}, listed.ToArray())
                   Assert.True(f.ファイルToolStripMenuItem.Enabled)
               End Sub)
    End Sub

    ' ---- recent files ----

    <Fact>
    Public Sub A_recent_entry_reopens_its_plan()
        ' After New, a left mouse-up on history entry 01 reopens the plan and takes its lock
        ' again.
        Dim plan = NewPlan()
        Ui.Run(Sub()
                   Dim f = StartFresh()
                   OpenByDialog(f, plan)
                   Ui.Answer(DialogResult.Yes)
                   App.Click(f.新規作成ToolStripMenuItem)
                   Raise(f.読込履歴01ToolStripMenuItem, "OnMouseUp", New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0))
                   AssertLoaded(f, plan)
                   AssertOwnLock(plan)
               End Sub)
    End Sub

    <Fact>
    Public Sub A_recent_entry_whose_file_is_gone_is_offered_for_removal()
        ' Entry 01 is the newest plan and 02 the one before, so once other is opened, 02 names
        ' plan, whose file is then deleted. Yes removes that entry, leaving other as the only one.
        Dim plan = NewPlan()
        Dim other = NewPlan()
        Ui.Run(Sub()
                   Dim f = StartFresh()
                   OpenByDialog(f, plan)
                   OpenByDialog(f, other)
                   File.Delete(plan)
                   Ui.Answer(DialogResult.Yes)
                   Raise(f.読込履歴02ToolStripMenuItem, "OnMouseUp", New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0))
                   Assert.Contains("確認: 読込予定のファイルが、存在していません。この内容を削除しますか？", Said())
                   Assert.Equal(1, KOJIFOLDACount)
                   Assert.Equal(Held(other), KOJIFOLDA(0))
               End Sub)
    End Sub

    ''' <summary>
    ''' A right mouse-up on entry 01 (other, the newest) answered Yes removes just that entry, so
    ''' plan becomes entry 0 and entry 02 is hidden. Clearing with Yes empties the history and
    ''' disables its menu.
    ''' </summary>
    <Fact>
    Public Sub Right_click_removes_one_entry_and_clear_removes_all()
        Dim plan = NewPlan()
        Dim other = NewPlan()
        Ui.Run(Sub()
                   Dim f = StartFresh()
                   OpenByDialog(f, plan)
                   OpenByDialog(f, other)
                   Assert.Equal(2, KOJIFOLDACount)
                   Ui.Answer(DialogResult.Yes)
                   Raise(f.読込履歴01ToolStripMenuItem, "OnMouseUp", New MouseEventArgs(MouseButtons.Right, 1, 0, 0, 0))
                   Assert.Equal({1, Held(plan)}, {KOJIFOLDACount, KOJIFOLDA(0)})
                   Assert.False(f.読込履歴02ToolStripMenuItem.Available)
                   Ui.Answer(DialogResult.Yes)
                   App.Click(f.読込履歴クリアToolStripMenuItem)
                   Assert.Equal(0, KOJIFOLDACount)
                   Assert.False(f.読込履歴ToolStripMenuItem.Enabled)
               End Sub)
    End Sub

    ' ---- drop on the help panel ----

    <Fact>
    Public Sub A_tv5_dropped_on_the_help_panel_is_opened()
        ' The help command shows the drop panel. Dropping a file list that holds the plan opens it
        ' as the dialog does and hides the panel.
        Dim plan = NewPlan()
        Ui.Run(Sub()
                   Dim f = StartFresh()
                   App.Click(f.ヘルプToolStripMenuItem1)
                   Assert.True(f.Panelドラッグドロップ.Visible)
                   Dim data As New DataObject(DataFormats.FileDrop, New String() {plan})
                   Raise(f.Panelドラッグドロップ, "OnDragDrop", New DragEventArgs(data, 0, 0, 0, DragDropEffects.Copy, DragDropEffects.Copy))
                   AssertLoaded(f, plan)
                   AssertOwnLock(plan)
                   Assert.False(f.Panelドラッグドロップ.Visible)
               End Sub)
    End Sub
End Class
