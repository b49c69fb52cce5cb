''' <summary>The program's start: frmMain's Load, CreateFileType and LoadSettings.</summary>
Public Class StartTests

    <Fact>
    Public Sub StartShowsTheMenuAppliesSettingsAndRegistersFileTypes()
        Dim folder As New GameFolder()
        ' Transparency 25 means 25 percent see-through, so the main form's opacity is checked as 1
        ' - 25/100 = 0.75. SoundFX 0 turns sound effects off.
        folder.SetSetting("Transparency", "25")
        folder.SetSetting("SoundFX", "0")
        folder.Run("", GetType(StartTests), NameOf(MenuIsUpAt75PercentSilent))
        ' A valid game folder is saved as GamePath in Windows form, with FolderType "Default".
        Assert.Equal(GameFolder.WinPath(folder.Game), folder.Setting("GamePath"))
        Assert.Equal("Default", folder.Setting("FolderType"))
        Assert.Equal("BC-Mod", folder.ClassesRootValue(".bcmod", ""))
        Assert.Equal("UnBC-Mod", folder.ClassesRootValue(".unbcmod", ""))
        ' "%L" passes the long path of the clicked file. The open verb appends "Open", which the
        ' packager treats as show-only.
        Assert.EndsWith("\BC-Mod Installer.exe"" ""%L""", folder.ClassesRootValue("bc-mod\shell\install bc-mod\command", ""))
        Assert.EndsWith("""%LOpen""", folder.ClassesRootValue("bc-mod\shell\open bc-mod\command", ""))
        Assert.EndsWith("""%L""", folder.ClassesRootValue("unbc-mod\shell\uninstall bc-mod\command", ""))
    End Sub

    Public Shared Sub MenuIsUpAt75PercentSilent()
        Assert.True(frmMainMenu.DefInstance.Visible)
        Assert.Same(frmMain.DefInstance, frmMainMenu.DefInstance.MdiParent)
        Assert.Equal(0.75, frmMain.DefInstance.Opacity, 2)
        Assert.False(frmMain.DefInstance.PanelTop.Visible)
        Assert.False(gblnSfx_Enabled)
        Assert.True(gblnIsBCFolder)
        ' CreateFileType runs inside the started program. The ClassesRootValue checks after Run
        ' read what it registered.
        CreateFileType()
    End Sub

    <Fact>
    Public Sub WithoutAValidFolderTheCustomFolderAndOptionsAreAskedFor()
        ' For an invalid folder the message is answered with OK. Options then opens, with
        ' FolderType switched to "Custom" and CustomPath set to "C:\".
        Dim folder As New GameFolder(blnValid:=False)
        Dim strOutput As String = folder.Run("", GetType(StartTests), NameOf(OptionsAreOpen), "OK")
        Assert.Contains("could not find a Valid BC Folder", strOutput)
        Assert.Equal("Custom", folder.Setting("FolderType"))
        Assert.Equal("C:\", folder.Setting("CustomPath"))
    End Sub

    Public Shared Sub OptionsAreOpen()
        Assert.True(frmOptions.DefInstance.Visible)
    End Sub

    <Fact>
    Public Sub AnOlderLayoutIsUpgradedAndTheShipTablesMadeWritable()
        Dim folder As New GameFolder()
        ' This is the older layout. Ships sit in scripts\Plugins\Custom beside a Custom.py, and
        ' plugins sit directly in scripts\Plugins. The upgrade moves ships to Custom\Ships and
        ' plugins to Custom\AutoLoad, drops Custom.py and removes Plugins.
        folder.Write("\scripts\Plugins\Custom\Custom.py", "old")
        folder.Write("\scripts\Plugins\Custom\Foo.py", "ship")
        folder.Write("\scripts\Plugins\Bar.py", "plugin")
        IO.Directory.CreateDirectory(folder.FileOf("\scripts\Custom\Ships"))
        IO.Directory.CreateDirectory(folder.FileOf("\scripts\Custom\AutoLoad"))
        ' The read-only flags on both tables must be cleared by the start.
        IO.File.SetAttributes(folder.FileOf("\data\TGL\Ships.TGL"), IO.FileAttributes.ReadOnly)
        IO.File.SetAttributes(folder.FileOf("\data\TGL\QuickBattle\QuickBattle.TGL"), IO.FileAttributes.ReadOnly)
        Dim strOutput As String = folder.Run("", GetType(StartTests), NameOf(OptionsAreClosed), "OK")
        Assert.Contains("has upgraded your files!", strOutput)
        Assert.Equal("ship", folder.Read("\scripts\Custom\Ships\Foo.py"))
        Assert.Equal("plugin", folder.Read("\scripts\Custom\AutoLoad\Bar.py"))
        Assert.False(folder.Exists("\scripts\Custom\Ships\Custom.py"))
        Assert.False(IO.Directory.Exists(folder.FileOf("\scripts\Plugins")))
        Assert.False(IO.File.GetAttributes(folder.FileOf("\data\TGL\Ships.TGL")).HasFlag(IO.FileAttributes.ReadOnly))
        Assert.False(IO.File.GetAttributes(folder.FileOf("\data\TGL\QuickBattle\QuickBattle.TGL")).HasFlag(IO.FileAttributes.ReadOnly))
    End Sub

    Public Shared Sub OptionsAreClosed()
        Assert.False(frmOptions.DefInstance.Visible)
    End Sub

    <Fact>
    Public Sub WithoutFoundationYesInstallsTheBundledPackage()
        Dim folder As New GameFolder(blnFoundation:=False)
        ' "OK" closes the notice and "lblYes" accepts the install. Because no "already exists"
        ' prompt appears, nothing clashed, and an uninstall record for Foundation is written.
        Dim strOutput As String = folder.Run("", GetType(StartTests), NameOf(FoundationIsInstalled), "OK", "lblYes")
        Assert.Contains("The Newest Foundation System is not installed", strOutput)
        Assert.Contains("DIALOG dlgYesNoAll: INSTALL FOUNDATION NOW?", strOutput)
        Assert.DoesNotContain("already exists", strOutput)
        Assert.True(folder.Exists("\scripts\Custom\FoundationConfig.py"))
        Assert.True(folder.Exists("\Uninstall BC-Mods\Foundation.UnBCMod"))
    End Sub

    Public Shared Sub FoundationIsInstalled()
        ' The menu is checked only after gstrBCModPath has been emptied.
        WaitUntil(Function() gstrBCModPath = "")
        Assert.True(frmMainMenu.DefInstance.lblInstall.Visible)
        Assert.True(frmMainMenu.DefInstance.lblOptions.Visible)
        Assert.True(frmMainMenu.DefInstance.lblHelp.Visible)
    End Sub

    <Fact>
    Public Sub WithoutFoundationNoAsksForAnotherFolder()
        Dim folder As New GameFolder(blnFoundation:=False)
        ' Declining Foundation leads to a request for another copy and then to Options. FolderType
        ' becomes "Custom" and Foundation stays uninstalled.
        Dim strOutput As String = folder.Run("", GetType(StartTests), NameOf(OptionsAreOpen), "OK", "lblNo", "OK")
        Assert.Contains("Please Select a Copy of BC that has Foundation Installed", strOutput)
        Assert.Equal("Custom", folder.Setting("FolderType"))
        Assert.False(folder.Exists("\scripts\Custom\FoundationConfig.py"))
    End Sub

End Class
