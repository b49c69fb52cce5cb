Imports System.IO

''' <summary>The packager: open, view, install, refuse, command line, uninstall, drag out, ship tables.</summary>
Public Class PackagerTests

    ''' <summary>Selects a package in the packager's list as a click does.</summary>
    Private Shared Sub Choose(ByVal strPackage As String)
        ' Setting SelectedItem alone does not run the list's click handling, so a mouse-up event
        ' is raised on the list as well; the packager reacts to that event to fill the file rows
        ' of the chosen package.
        frmPackager.DefInstance.lstFileSelect.SelectedItem = strPackage
        Raise(frmPackager.DefInstance.lstFileSelect, "OnMouseUp", Mouse())
    End Sub

    Private Shared Function Rows() As String()
        ' Each row's sub-item text comes before the row's own text, so the two join into the full
        ' path as it was packaged, for example "\scripts\Custom\Ships\" and "Foo.py" give
        ' "\scripts\Custom\Ships\Foo.py".
        Return frmPackager.DefInstance.lstBCMod.Items.Cast(Of ListViewItem)().Select(Function(i) i.SubItems(1).Text & i.Text).ToArray()
    End Function

    <Fact>
    Public Sub OpenShowsTheFolderAndEachPackagesFiles()
        Dim folder As New GameFolder()
        folder.Package("Bar", "\data\readme.txt", "bar")
        folder.Package("Foo", "\scripts\Custom\Ships\Foo.py", "foo", "\data\Foo.txt", "text")
        ' The last argument is the answer given to the open-file step: the path of Foo.BCMod.
        ' After the run, the Mods folder must have been remembered under BC-Mod_LastPath in its
        ' Windows form.
        folder.Run("", GetType(PackagerTests), NameOf(OpenFooThenViewBar), "file:" & Path.Combine(folder.Mods, "Foo.BCMod"))
        Assert.Equal(GameFolder.WinPath(folder.Mods), folder.Setting("BC-Mod_LastPath"))
    End Sub

    Public Shared Sub OpenFooThenViewBar()
        ClickOn(frmMainMenu.DefInstance.lblInstall)
        ClickOn(frmPackager.DefInstance.lblOpen)
        ' The list holds every package in the opened folder in name order. The package that was
        ' opened is the one selected, and its files fill the rows.
        Assert.Equal({"Bar.BCMod", "Foo.BCMod"}, frmPackager.DefInstance.lstFileSelect.Items.Cast(Of String)())
        Assert.Equal("Foo.BCMod", frmPackager.DefInstance.lstFileSelect.SelectedItem)
        Assert.Equal({"\scripts\Custom\Ships\Foo.py", "\data\Foo.txt"}, Rows())
        Choose("Bar.BCMod")
        Assert.Equal({"\data\readme.txt"}, Rows())
    End Sub

    ''' <summary>Installs each package in the folder the packager remembers, by double-click.</summary>
    Public Shared Sub InstallEachPackage()
        ClickOn(frmMainMenu.DefInstance.lblInstall)
        ' The names are copied into an array first, so the loop does not enumerate the live item
        ' collection while each install runs.
        For Each strPackage As String In frmPackager.DefInstance.lstFileSelect.Items.Cast(Of String)().ToArray()
            Choose(strPackage)
            Raise(frmPackager.DefInstance.lstFileSelect, "OnDoubleClick")
        Next
    End Sub

    Public Shared Sub InstallShowingFullProgress()
        InstallEachPackage()
        ' A completed install must leave the progress bar at its maximum.
        Assert.Equal(frmPackager.DefInstance.BCModProgress.Maximum, frmPackager.DefInstance.BCModProgress.Value)
    End Sub

    <Fact>
    Public Sub InstallWritesTheFilesAndTheUninstallRecord()
        Dim folder As New GameFolder()
        Dim strGame As String = GameFolder.WinPath(folder.Game)
        folder.Write("\data\readme.txt", "old readme")
        folder.Package("Bar", "\data\readme.txt", "new readme", "\scripts\Custom\Bar.py", "print(1)")
        folder.SetSetting("BC-Mod_LastPath", GameFolder.WinPath(folder.Mods))
        ' An empty command line starts at the menu. The single answer "lblYes" meets the overwrite
        ' prompt for the readme that already exists.
        Dim strOutput As String = folder.Run("", GetType(PackagerTests), NameOf(InstallShowingFullProgress), "lblYes")
        Assert.Contains("Sfx\InstComplete.wav", strOutput)
        Assert.Contains("DIALOG dlgYesNoAll: FILE README.TXT ALREADY EXISTS!!!  WOULD YOU LIKE TO OVERWRITE??? | NO TO ALL | NO | YES | YES TO ALL -> lblYes", strOutput)
        Assert.Equal("new readme", folder.Read("\data\readme.txt"))
        Assert.Equal("print(1)", folder.Read("\scripts\Custom\Bar.py"))
        ' The uninstall record lists the absolute path of each installed file, plus a .pyc beside
        ' the .py, and then a ";" line. After that comes one block per file, each ended by
        ' "===Next File===": readme.txt keeps its old text "old readme", while Bar.py and Bar.pyc,
        ' which did not exist before, are marked "***Not Shared***".
        Assert.EndsWith(strGame & "\data\readme.txt" & vbCrLf & strGame & "\scripts\Custom\Bar.py" & vbCrLf & strGame & "\scripts\Custom\Bar.pyc" & vbCrLf & ";" & vbCrLf &
                        "old readme" & vbCrLf & "===Next File===" & vbCrLf & "***Not Shared***" & vbCrLf & "===Next File===" & vbCrLf & "***Not Shared***" & vbCrLf & "===Next File===" & vbCrLf,
                        folder.Read("\Uninstall BC-Mods\Bar.UnBCMod"))
    End Sub

    <Fact>
    Public Sub OverwriteAnswersAreHonoured()
        Dim folder As New GameFolder()
        For Each strFile As String In {"\data\a.txt", "\data\b.txt", "\data\c.txt", "\data\d.txt", "\data\e.txt"}
            folder.Write(strFile, "old")
        Next
        ' Five existing files receive three dialog answers in package order. "Three" sorts before
        ' "Two", so: a gets No and stays old; b gets Yes To All and so does c, without a prompt;
        ' in Two, d gets No To All and e is skipped. That gives old,new,new,old,old and exactly
        ' three dialogs.
        folder.Package("Three", "\data\a.txt", "new", "\data\b.txt", "new", "\data\c.txt", "new")
        folder.Package("Two", "\data\d.txt", "new", "\data\e.txt", "new")
        folder.SetSetting("BC-Mod_LastPath", GameFolder.WinPath(folder.Mods))
        Dim strOutput As String = folder.Run("", GetType(PackagerTests), NameOf(InstallEachPackage), "lblNo", "lblYesToAll", "lblNoToAll")
        Assert.Equal({"old", "new", "new", "old", "old"}, {"a", "b", "c", "d", "e"}.Select(Function(s) folder.Read("\data\" & s & ".txt")))
        Assert.Equal(3, Split(strOutput, "DIALOG dlgYesNoAll").Length - 1)
    End Sub

    <Fact>
    Public Sub APackageReachingOutsideTheGameFolderIsRefused()
        Dim folder As New GameFolder()
        ' "\..\evil.py" points one level above the game folder, into folder.Root. The whole
        ' package must be refused: neither the harmless file nor the uninstall record may appear.
        folder.Package("Evil", "\data\fine.txt", "fine", "\..\evil.py", "evil")
        folder.SetSetting("BC-Mod_LastPath", GameFolder.WinPath(folder.Mods))
        Dim strOutput As String = folder.Run("", GetType(PackagerTests), NameOf(InstallEachPackage), "OK")
        Assert.Contains("An Error Occured while trying to extract!", strOutput)
        Assert.False(File.Exists(Path.Combine(folder.Root, "evil.py")))
        Assert.False(folder.Exists("\data\fine.txt"))
        Assert.False(folder.Exists("\Uninstall BC-Mods\Evil.UnBCMod"))
    End Sub

    <Fact>
    Public Sub ACommandLinePackageIsOpenedOrInstalled()
        Dim folder As New GameFolder()
        Dim strBar As String = folder.Package("Bar", "\data\readme.txt", "bar")
        ' A command line ending in "Open" after the package name only shows the package. It
        ' matches the "%LOpen" verb registered at start, so nothing may be written to the game
        ' folder.
        folder.Run(Path.Combine(folder.Mods, "Bar.BCModOpen"), GetType(PackagerTests), NameOf(BarIsShownNotInstalled))
        Assert.False(folder.Exists("\data\readme.txt"))
        ' The plain package path installs with no answers needed, because readme.txt did not exist
        ' yet.
        folder.Run(strBar, Nothing, Nothing)
        Assert.Equal("bar", folder.Read("\data\readme.txt"))
    End Sub

    Public Shared Sub BarIsShownNotInstalled()
        WaitUntil(Function() gstrBCModPath = "")
        Assert.Equal("Bar.BCMod", frmPackager.DefInstance.lstFileSelect.SelectedItem)
        Assert.Equal({"\data\readme.txt"}, Rows())
        ' A hidden progress frame shows that no install was started.
        Assert.False(frmPackager.DefInstance.fraProgress.Visible)
    End Sub

    <Fact>
    Public Sub AnUninstallFileRestoresTheGameFolder()
        Dim folder As New GameFolder()
        folder.Write("\data\readme.txt", "original")
        ' The snapshot is taken before the package is installed. Uninstalling must bring the game
        ' folder back to exactly this state.
        Dim before As String() = Snapshot(folder)
        Dim strBar As String = folder.Package("Bar", "\data\readme.txt", "new", "\scripts\Custom\Bar.py", "print(1)")
        folder.Run(strBar, Nothing, Nothing, "lblYes")
        ' A .pyc is written as if the game had compiled the script. The record lists Bar.pyc, so
        ' uninstall removes it too.
        folder.Write("\scripts\Custom\Bar.pyc", "compiled")
        Assert.Equal("new", folder.Read("\data\readme.txt"))
        Dim strOutput As String = folder.Run(GameFolder.WinPath(folder.Game) & "\Uninstall BC-Mods\Bar.UnBCMod", Nothing, Nothing, "lblYesToAll")
        ' readme.txt held other text before the install, so uninstall asks about it as a shared
        ' file. "lblYesToAll" lets it restore "original".
        Assert.Contains("DIALOG dlgYesNoAll: FILE README.TXT IS A SHARED FILE!!!", strOutput)
        Assert.Equal(before, Snapshot(folder))
        File.WriteAllText(Path.Combine(folder.Root, "other.txt"), "another game's file")
        ' This is a hand-made record naming a file outside the game folder. Running it must end in
        ' the extract error and leave that file unchanged.
        File.WriteAllText(Path.Combine(folder.Mods, "Other.UnBCMod"), "Another game's record" & vbCrLf & vbCrLf & GameFolder.WinPath(Path.Combine(folder.Root, "other.txt")) & vbCrLf & ";" & vbCrLf & "***Not Shared***" & vbCrLf & "===Next File===" & vbCrLf)
        strOutput = folder.Run(GameFolder.WinPath(Path.Combine(folder.Mods, "Other.UnBCMod")), Nothing, Nothing, "OK")
        Assert.Contains("An Error Occured while trying to extract!", strOutput)
        Assert.Equal("another game's file", File.ReadAllText(Path.Combine(folder.Root, "other.txt")))
    End Sub

    ''' <summary>Each file of the game folder with its text.</summary>
    Private Shared Function Snapshot(ByVal folder As GameFolder) As String()
        ' Only files are listed, so empty folders left behind by uninstall do not count. Sorting
        ' makes the comparison independent of enumeration order.
        Return Directory.GetFiles(folder.Game, "*", SearchOption.AllDirectories).OrderBy(Function(f) f).Select(Function(f) f & "=" & File.ReadAllText(f)).ToArray()
    End Function

    <Fact>
    Public Sub ClickingFileRowsWritesThemForDragging()
        Dim folder As New GameFolder()
        folder.Package("Foo", "\scripts\Custom\Ships\Foo.py", "foo", "\data\Foo.txt", "text")
        folder.SetSetting("BC-Mod_LastPath", GameFolder.WinPath(folder.Mods))
        folder.Run("", GetType(PackagerTests), NameOf(ClickFooPyCtrlClickFooTxtThenDrag))
    End Sub

    Public Shared Sub ClickFooPyCtrlClickFooTxtThenDrag()
        Dim strTemp As String = Microsoft.VisualBasic.Compatibility.VB6.GetPath() & "\Temp"
        Dim dropped As String() = Nothing
        ' The Temp folder is emptied first, so each File.Exists wait below can only be met by a
        ' file written during this run.
        If Directory.Exists(strTemp) Then Directory.Delete(strTemp, True)
        ClickOn(frmMainMenu.DefInstance.lblInstall)
        Choose("Foo.BCMod")
        ' The rows are only usable once Load_Timer has stopped.
        WaitUntil(Function() Not frmPackager.DefInstance.Load_Timer.Enabled)
        ' A single click writes only that row's file into Temp and makes it the whole drag list.
        MouseOnRow(0, "click 1")
        WaitUntil(Function() File.Exists(strTemp & "\scripts\Custom\Ships\Foo.py"))
        Assert.Equal({strTemp & "\scripts\Custom\Ships\Foo.py"}, Dragged())
        Assert.Equal("foo", File.ReadAllText(strTemp & "\scripts\Custom\Ships\Foo.py"))
        Assert.False(File.Exists(strTemp & "\data\Foo.txt"))
        ' A Ctrl-click adds the second row. The drag list then holds both files in click order,
        ' and the first stays in Temp.
        MouseOnRow(1, "keydown ctrl sleep 0.5 click 1 sleep 0.5 keyup ctrl")
        WaitUntil(Function() File.Exists(strTemp & "\data\Foo.txt"))
        Assert.Equal({strTemp & "\scripts\Custom\Ships\Foo.py", strTemp & "\data\Foo.txt"}, Dragged())
        Assert.Equal("text", File.ReadAllText(strTemp & "\data\Foo.txt"))
        ' The handler keeps the file list that arrives when a drag re-enters the list itself. That
        ' list must equal the one the form prepared.
        AddHandler frmPackager.DefInstance.lstBCMod.DragEnter, Sub(s, e) dropped = CType(e.Data.GetData(DataFormats.FileDrop), String())
        ' The mouse is pressed, moved twice by (5,10) with pauses so the program sees each event,
        ' and released on the list.
        MouseOnRow(0, "mousedown 1 sleep 0.5 mousemove_relative 5 10 sleep 0.5 mousemove_relative 5 10 sleep 0.5 mouseup 1")
        WaitUntil(Function() dropped IsNot Nothing)
        Assert.Equal(Dragged(), dropped)
    End Sub

    ''' <summary>Points the real mouse (xdotool on the display) at a row of FILE/PATH and does the actions there while the program runs.</summary>
    Private Shared Sub MouseOnRow(ByVal intRow As Integer, ByVal strActions As String)
        Dim row As Rectangle = frmPackager.DefInstance.lstBCMod.Items(intRow).Bounds
        ' The point is 10 pixels in from the row's left edge and at its vertical centre, turned
        ' into screen coordinates as xdotool needs.
        Dim at As Point = frmPackager.DefInstance.lstBCMod.PointToScreen(New Point(row.Left + 10, row.Top + row.Height \ 2))
        Dim xdotool As Process = Process.Start("xdotool", "mousemove " & at.X & " " & at.Y & " " & strActions)
        ' Waiting for xdotool to exit ensures every action in the string has been sent before the
        ' caller checks anything.
        WaitUntil(Function() xdotool.HasExited)
    End Sub

    Private Shared Function Dragged() As String()
        Return CType(CType(FieldOf(frmPackager.DefInstance, "dobjFileData"), DataObject).GetData(DataFormats.FileDrop), String())
    End Function

    Private Shared Function ShipTable(ByVal ParamArray strNames() As String) As String
        ' Each name becomes "name, tab, name text, tab", and lines are joined by LF. For example,
        ' ShipTable("Foo","QBFoo") gives "Foo\tFoo text\t" and "QBFoo\tQBFoo text\t" on two lines.
        Return Join(strNames.Select(Function(s) s & vbTab & s & " text" & vbTab).ToArray(), vbLf)
    End Function

    Private Shared Function Entries(ByVal folder As GameFolder, ByVal strTable As String) As String()
        ' Only the first tab-separated field of each line is kept, which is the entry's key.
        Return File.ReadAllLines(folder.FileOf(strTable)).Select(Function(l) Split(l, vbTab)(0)).ToArray()
    End Function

    <Fact>
    Public Sub AShipTableIsAddedOnceAndRemovedOnUninstall()
        Dim folder As New GameFolder()
        Dim strFoo As String = folder.Package("Foo", "\scripts\Custom\Ships\Foo.py", "foo", "\ShipTGLs\Foo.TGL", ShipTable("Foo", "Foo Description", "QBFoo"))
        ' The package is installed twice; the second run answers the overwrite prompt. The tables
        ' must still gain each entry only once beside the existing "Galaxy".
        folder.Run(strFoo, Nothing, Nothing)
        folder.Run(strFoo, Nothing, Nothing, "lblYes")
        Assert.Equal({"Galaxy", "Foo", "Foo Description"}, Entries(folder, "\data\TGL\Ships.TGL"))
        Assert.Equal({"Galaxy", "Foo"}, Entries(folder, "\data\TGL\QuickBattle\QuickBattle.TGL"))
        ' Uninstall removes the added entries from both tables and deletes the package's own TGL.
        folder.Run(GameFolder.WinPath(folder.Game) & "\Uninstall BC-Mods\Foo.UnBCMod", Nothing, Nothing)
        Assert.Equal({"Galaxy"}, Entries(folder, "\data\TGL\Ships.TGL"))
        Assert.Equal({"Galaxy"}, Entries(folder, "\data\TGL\QuickBattle\QuickBattle.TGL"))
        Assert.False(folder.Exists("\ShipTGLs\Foo.TGL"))
    End Sub

    <Fact>
    Public Sub AShipTableMissingAnEntryEndsInTheTableError()
        Dim folder As New GameFolder()
        ' Each table lacks one of the three entries a ship table needs. Installing must show the
        ' invalid-file message and leave Ships.TGL untouched.
        Dim strOutput As String = folder.Run(folder.Package("Foo", "\ShipTGLs\Foo.TGL", ShipTable("Foo", "QBFoo")), Nothing, Nothing, "OK")
        Assert.Contains("DIALOG MessageBoxForm: Your Foo file is not Valid with BCMI .NET, Please make a new one!", strOutput)
        Assert.Equal({"Galaxy"}, Entries(folder, "\data\TGL\Ships.TGL"))
        strOutput = folder.Run(folder.Package("Bar", "\ShipTGLs\Bar.TGL", ShipTable("Bar", "Bar Description")), Nothing, Nothing, "OK")
        Assert.Contains("DIALOG MessageBoxForm: Your Bar file is not Valid with BCMI .NET, Please make a new one!", strOutput)
        Assert.Equal({"Galaxy"}, Entries(folder, "\data\TGL\Ships.TGL"))
    End Sub

End Class
