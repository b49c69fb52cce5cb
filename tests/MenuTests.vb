''' <summary>The main menu's buttons, the help and about screens, and the sound switch.</summary>
Public Class MenuTests

    <Fact>
    Public Sub InstallAndOptionsOpenTheirScreens()
        ' Run asserts the child ended with code 0 and wrote "SCENARIO DONE"; no command-line
        ' argument is passed.
        Call New GameFolder().Run("", GetType(MenuTests), NameOf(OpenPackagerThenOptions))
    End Sub

    ''' <summary>
    ''' Runs in the child on the UI thread; each click must switch the menu title and gstrForm
    ''' together, and the packager's Exit must restore "MAIN MENU".
    ''' </summary>
    Public Shared Sub OpenPackagerThenOptions()
        ClickOn(frmMainMenu.DefInstance.lblInstall)
        Assert.True(frmPackager.DefInstance.Visible)
        Assert.Equal("BC-MOD", frmMainMenu.DefInstance.lblTitle.Text)
        Assert.Equal("Packager", gstrForm)
        ClickOn(frmPackager.DefInstance.lblExit)
        Assert.Equal("MAIN MENU", frmMainMenu.DefInstance.lblTitle.Text)
        ClickOn(frmMainMenu.DefInstance.lblOptions)
        Assert.True(frmOptions.DefInstance.Visible)
        Assert.Equal("OPTIONS", frmMainMenu.DefInstance.lblTitle.Text)
        Assert.Equal("Options", gstrForm)
    End Sub

    <Fact>
    Public Sub DraggingTheMenuMovesTheMainWindow()
        Call New GameFolder().Run("", GetType(MenuTests), NameOf(DragTheMenu))
    End Sub

    ''' <summary>
    ''' Press at (100,50), move to (110,45): the main window must shift by the pointer's offset from
    ''' the press point, +10 in X and −5 in Y, and the release must not move it further.
    ''' </summary>
    Public Shared Sub DragTheMenu()
        Dim start As Point = frmMain.DefInstance.Location
        Raise(frmMainMenu.DefInstance, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, 100, 50, 0))
        Raise(frmMainMenu.DefInstance, "OnMouseMove", New MouseEventArgs(MouseButtons.Left, 0, 110, 45, 0))
        Raise(frmMainMenu.DefInstance, "OnMouseUp", Mouse())
        Assert.Equal(New Point(start.X + 10, start.Y - 5), frmMain.DefInstance.Location)
    End Sub

    <Fact>
    Public Sub HelpButtonsReachTheShellAndTheLogoShowsAbout()
        ' Both shell requests must appear in the child's output, along with the DIALOG line
        ' Harness writes when it answers the about screen.
        Dim strOutput As String = New GameFolder().Run("", GetType(MenuTests), NameOf(UseHelpThenAbout))
        Assert.Contains("ShellExecute: (default) " & strURL, strOutput)
        Assert.Contains("ShellExecute: (default) mailto:" & strEmail, strOutput)
        Assert.Contains("DIALOG frmAbout: BC-Mod Installer", strOutput)
    End Sub

    ''' <summary>
    ''' Answers are queued before each click because ClickOn does not return while the modal dialog
    ''' is open; Harness's timer answers it from the queue, matching button texts with "&amp;"
    ''' removed, and "frmAbout" matches the form's own name, so its OnClick runs frmAbout_Click.
    ''' </summary>
    Public Shared Sub UseHelpThenAbout()
        Answer("ONLINE HELP", "E-MAIL SUPPORT", "CLOSE")
        ClickOn(frmMainMenu.DefInstance.lblHelp)
        Answer("frmAbout")
        ClickOn(frmMainMenu.DefInstance.imgLogo)
    End Sub

    <Fact>
    Public Sub PlaySoundReachesTheStandInOnlyWithSoundFXOn()
        Dim strOutput As String = New GameFolder().Run("", GetType(MenuTests), NameOf(PlayWithSoundFXOffThenOn))
        Assert.Contains("Sfx\SystemsOnline.wav", strOutput)
        Assert.Contains("Sfx\Execute.wav", strOutput)
        Assert.Contains("PlaySound: Heard.wav", strOutput)
        Assert.DoesNotContain("Silent.wav", strOutput)
    End Sub

    Public Shared Sub PlayWithSoundFXOffThenOn()
        ClickOn(frmMainMenu.DefInstance.lblOptions)
        gblnSfx_Enabled = False
        PlaySound("Silent.wav", 0, SND_FILENAME)
        gblnSfx_Enabled = True
        PlaySound("Heard.wav", 0, SND_FILENAME)
    End Sub

End Class
