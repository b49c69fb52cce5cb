''' <summary>The Options screen and the Yes/No/All dialog.</summary>
Public Class OptionsTests

    <Fact>
    Public Sub OptionsOpenWithTheStoredSettings()
        ' These values are written into the child's registry before it starts, so LoadSettings
        ' reads them: sound off, a custom folder that is the game folder itself, 30% transparency.
        Dim folder As New GameFolder()
        folder.SetSetting("SoundFX", "0")
        folder.SetSetting("FolderType", "Custom")
        folder.SetSetting("CustomPath", GameFolder.WinPath(folder.Game))
        folder.SetSetting("Transparency", "30")
        folder.Run("", GetType(OptionsTests), NameOf(StoredSettingsAreShown))
    End Sub

    Public Shared Sub StoredSettingsAreShown()
        ClickOn(frmMainMenu.DefInstance.lblOptions)
        With frmOptions.DefInstance
            Assert.Equal(CheckState.Unchecked, .chkSoundFX.CheckState)
            Assert.True(.rdoFolder2.Checked)
            Assert.Equal(gstrGamePath, .lstDir.Path)
            ' The game folder holds only these two folders (stbc.exe is a file), listed sorted
            ' ignoring case.
            Assert.Equal({"data", "scripts"}, .lstDir.Items.Cast(Of String)())
            ' The game path is rooted at "\" on Linux, so that is the drive that holds it.
            Assert.Equal("\", .lstDrive.Drive)
            Assert.Equal("30% TRANSPARENCY", .lblTransPercent.Text)
            ' 30 × 1.86 = 55.8, which CInt rounds to 56, the same scale Hold checks.
            Assert.Equal(56, .lblTransparency.Width)
        End With
    End Sub

    <Fact>
    Public Sub SoundFXIsStoredAndSwitchesPlaySound()
        Dim folder As New GameFolder()
        Dim strOutput As String = folder.Run("", GetType(OptionsTests), NameOf(SoundOffThenOn))
        Assert.DoesNotContain("Silent.wav", strOutput)
        Assert.Contains("PlaySound: Heard.wav", strOutput)
        Assert.Equal("1", folder.Setting("SoundFX"))
    End Sub

    Public Shared Sub SoundOffThenOn()
        ClickOn(frmMainMenu.DefInstance.lblOptions)
        frmOptions.DefInstance.chkSoundFX.Checked = False
        ClickOn(frmOptions.DefInstance.lblSave)
        ' GetSetting reads the same registry the child writes, so the saved value is visible at
        ' once.
        Assert.Equal("0", GetSetting("BC-Mod Installer", "Settings", "SoundFX"))
        PlaySound("Silent.wav", 0, SND_FILENAME)
        ClickOn(frmMainMenu.DefInstance.lblOptions)
        frmOptions.DefInstance.chkSoundFX.Checked = True
        ClickOn(frmOptions.DefInstance.lblSave)
        PlaySound("Heard.wav", 0, SND_FILENAME)
    End Sub

    <Fact>
    Public Sub ACustomFolderIsStoredInstalledIntoAndLeftForTheDefault()
        Dim folder As New GameFolder()
        ' The custom folder is a second valid game folder: stbc.exe and FoundationConfig.py copied
        ' from the default one.
        Dim strCustom As String = IO.Path.Combine(folder.Root, "custom")
        IO.Directory.CreateDirectory(IO.Path.Combine(strCustom, "scripts", "Custom"))
        IO.File.Copy(folder.FileOf("\stbc.exe"), IO.Path.Combine(strCustom, "stbc.exe"))
        IO.File.Copy(folder.FileOf("\scripts\Custom\FoundationConfig.py"), IO.Path.Combine(strCustom, "scripts", "Custom", "FoundationConfig.py"))
        folder.Package("Bar", "\data\readme.txt", "bar")
        folder.SetSetting("BC-Mod_LastPath", GameFolder.WinPath(folder.Mods))
        folder.Run("", GetType(OptionsTests), NameOf(ChooseCustomInstallThenDefault))
        Assert.Equal("bar", IO.File.ReadAllText(IO.Path.Combine(strCustom, "data", "readme.txt")))
        Assert.False(folder.Exists("\data\readme.txt"))
        Assert.Equal(GameFolder.WinPath(strCustom), folder.Setting("CustomPath"))
        Assert.Equal("Default", folder.Setting("FolderType"))
    End Sub

    Public Shared Sub ChooseCustomInstallThenDefault()
        Dim strGame As String = gstrGamePath
        ClickOn(frmMainMenu.DefInstance.lblOptions)
        With frmOptions.DefInstance
            .rdoFolder2.Checked = True
            .lstDrive.SelectedItem = "\"
            ' Walks the folder list down from the root: for "\tmp\bcmi-x\bc", InStrRev gives 12
            ' and Mid(s, 2, 11) gives "tmp\bcmi-x\", so the split yields tmp, bcmi-x and custom,
            ' each selected then double-clicked to descend one level.
            For Each strFolder As String In Split(Mid(strGame, 2, InStrRev(strGame, "\") - 1) & "custom", "\")
                .lstDir.SelectedItem = strFolder
                Raise(.lstDir, "OnDoubleClick")
            Next
            ClickOn(.lblSave)
        End With
        Assert.Equal("Custom", GetSetting("BC-Mod Installer", "Settings", "FolderType"))
        ' Bar is installed through the packager while FolderType is Custom.
        PackagerTests.InstallEachPackage()
        ClickOn(frmPackager.DefInstance.lblExit)
        ClickOn(frmMainMenu.DefInstance.lblOptions)
        frmOptions.DefInstance.rdoFolder1.Checked = True
        ClickOn(frmOptions.DefInstance.lblSave)
        ' Returning to Default must restore gstrGamePath to the registry's game folder, while
        ' CustomPath stays stored.
        Assert.Equal(strGame, gstrGamePath)
    End Sub

    <Fact>
    Public Sub TransparencyScrollsPreviewsSavesAndCancels()
        Dim folder As New GameFolder()
        Dim strOutput As String = folder.Run("", GetType(OptionsTests), NameOf(ScrollSaveScrollCancel))
        Assert.Equal("0", folder.Setting("Transparency"))
    End Sub

    ''' <summary>Holds an arrow until the value has moved at least that far, or the scroll stops by itself; returns the value.</summary>
    Private Shared Function Hold(ByVal arrow As Label, ByVal intUntil As Integer) As Integer
        ' Holding the arrow lets Scroll_Timer move m_strTrans; the wait ends at intUntil or when
        ' the timer stops itself at a limit.
        Raise(arrow, "OnMouseDown", Mouse())
        WaitUntil(Function() Not frmOptions.DefInstance.Scroll_Timer.Enabled OrElse CInt(FieldOf(frmOptions.DefInstance, "m_strTrans")) = intUntil)
        Raise(arrow, "OnMouseUp", Mouse())
        Dim intValue As Integer = CInt(FieldOf(frmOptions.DefInstance, "m_strTrans"))
        Assert.Equal(intValue & "% TRANSPARENCY", frmOptions.DefInstance.lblTransPercent.Text)
        ' Each step must update all three together: for 3, the label reads "3% TRANSPARENCY", the
        ' bar width is CInt(5.58) = 6, and the opacity is 0.97.
        Assert.Equal(CInt(intValue * 1.86), frmOptions.DefInstance.lblTransparency.Width)
        Assert.Equal((100 - intValue) / 100, frmMain.DefInstance.Opacity, 2)
        Return intValue
    End Function

    Public Shared Sub ScrollSaveScrollCancel()
        ClickOn(frmMainMenu.DefInstance.lblOptions)
        Dim intSaved As Integer = Hold(frmOptions.DefInstance.lblRight, 3)
        ' The timer can tick once more between the wait and the release, so 3 or 4 is accepted.
        Assert.InRange(intSaved, 3, 4)
        ClickOn(frmOptions.DefInstance.lblSave)
        Assert.Equal(CStr(intSaved), GetSetting("BC-Mod Installer", "Settings", "Transparency"))
        ClickOn(frmMainMenu.DefInstance.lblOptions)
        Hold(frmOptions.DefInstance.lblRight, intSaved + 3)
        ' Exit discards the unsaved scroll, so the opacity must return to the saved value.
        ClickOn(frmOptions.DefInstance.lblExit)
        Assert.Equal((100 - intSaved) / 100, frmMain.DefInstance.Opacity, 2)
        ClickOn(frmMainMenu.DefInstance.lblOptions)
        ' −1 is never reached going left, so the hold lasts until the timer stops, which must be
        ' at 0.
        Assert.Equal(0, Hold(frmOptions.DefInstance.lblLeft, -1))
        ClickOn(frmOptions.DefInstance.lblSave)
    End Sub

    <Fact>
    Public Sub TheYesNoAllDialogReturnsTheAnswerClicked()
        Dim strOutput As String = New GameFolder().Run("", GetType(OptionsTests), NameOf(AskSixTimes))
        Assert.Contains("DIALOG dlgYesNoAll: Q1 | NO TO ALL | NO | YES | YES TO ALL -> lblYes", strOutput)
        Assert.Contains("DIALOG dlgYesNoAll: Q6 | NO | YES -> lblYes", strOutput)
    End Sub

    Public Shared Sub AskSixTimes()
        ' One answer per dialog, in order; "Close" shuts Q5 without a button, and dlgMsgBox must
        ' then return "No".
        Answer("lblYes", "lblYesToAll", "lblNo", "lblNoToAll", "Close", "lblYes")
        ' ToArray runs the lazy Select, asking Q1 to Q5 in order so each takes the next queued
        ' answer.
        Assert.Equal({"Yes", "YesToAll", "No", "NoToAll", "No"}, {"Q1", "Q2", "Q3", "Q4", "Q5"}.Select(Function(q) dlgMsgBox(q, True)).ToArray())
        ' With False, the dialog shows only NO and YES.
        Assert.Equal("Yes", dlgMsgBox("Q6", False))
    End Sub

End Class
