' Holds the installer's shared global state and its startup logic. LoadSettings applies the window
' transparency, finds the game folder from the registry or a saved custom path, checks that folder
' for the game executable and Foundation files, and decides whether the packager form opens.
' LoadBCMod and LoadUnBCMod read a package file into the global data strings and cut a header from
' it for the forms to use. Sounds go through PlaySound, which stays silent until LoadSettings has
' read the SoundFX setting. dlgMsgBox returns the user's choice through the shared gstrAnswer.
Imports Microsoft.VisualBasic.Compatibility.VB6

Module modBCMI
Public Declare Function PlayWave Lib "winmm.dll" Alias "PlaySoundA" (ByVal lpszName As String, ByVal hModule As Integer, ByVal dwFlags As Integer) As Integer
Private Declare Function ShellExecute Lib "shell32.dll" Alias "ShellExecuteA" (ByVal hwnd As Integer, ByVal lpOperation As String, ByVal lpFile As String, ByVal lpParameters As String, ByVal lpDirectory As String, ByVal nShowCmd As Integer) As Integer
Public gstrBCModHeader As String
Public gstrBCModData As String
''' <summary>
''' Set from the command line, or to the bundled Foundation package when the user accepts installing
''' it; a non-empty value makes LoadSettings open the packager at its end.
''' </summary>
Public gstrBCModPath As String
Public gstrUnBCModHeader As String
Public gstrUnBCModData As String
Public gstrGamePath As String
Public gstrTitle As String
Public gstrAnswer As String
Public gstrForm As String
Public gintCounter As Short
Public gintStyle As Short
Public gintAnswer As Short
''' <summary>
''' CheckIfExists increments this for every path it finds missing, including the startup checks in
''' LoadSettings.
''' </summary>
Public gintErrorCount As Short
Public gblnIsBCFolder As Boolean
Public gblnSfx_Enabled As Boolean
Public Const gstrVersion As String = ""
Public Const strURL As String = "http://www.modhelp.example/BC-Mod/Products/BCMI_Help/Index.htm"
Public Const strEmail As String = "modsupport@mail.example"

'UPGRADE_TODO: Declaring a Constant as Long changes behavior. Click for more: 'ms-help://MS.VSCC.v70/dv_commoner/local/redirect.htm?keyword="92AFFCEE-89C9-48E0-BBBE-23D9AA8A91AC"'
Public Const SW_SHOWNORMAL As Short = 1

'UPGRADE_TODO: Declaring a Constant as Long changes behavior. Click for more: 'ms-help://MS.VSCC.v70/dv_commoner/local/redirect.htm?keyword="92AFFCEE-89C9-48E0-BBBE-23D9AA8A91AC"'
Public Const SND_ASYNC As Short = &H1
'UPGRADE_TODO: Declaring a Constant as Long changes behavior. Click for more: 'ms-help://MS.VSCC.v70/dv_commoner/local/redirect.htm?keyword="92AFFCEE-89C9-48E0-BBBE-23D9AA8A91AC"'
Public Const SND_SYNC As Short = &H0

'UPGRADE_TODO: Declaring a Constant as Long changes behavior. Click for more: 'ms-help://MS.VSCC.v70/dv_commoner/local/redirect.htm?keyword="92AFFCEE-89C9-48E0-BBBE-23D9AA8A91AC"'
Public Const SND_LOOP As Short = &H8
'UPGRADE_TODO: Declaring a Constant as Long changes behavior. Click for more: 'ms-help://MS.VSCC.v70/dv_commoner/local/redirect.htm?keyword="92AFFCEE-89C9-48E0-BBBE-23D9AA8A91AC"'
Public Const SND_NOSTOP As Short = &H10

''' <summary>
''' Tells PlaySoundA that the name is a file path; every call here combines it with the other SND
''' flags.
''' </summary>
Public Const SND_FILENAME As Integer = &H20000

Public Function PlaySound(ByVal lpszName As String, ByVal hModule As Integer, ByVal dwFlags As Integer) As Integer

    ' gblnSfx_Enabled is False until LoadSettings reads SoundFX (default True), so sounds
    ' requested before then are skipped.
    If gblnSfx_Enabled = True Then
    	PlayWave(lpszName, hModule, dwFlags)
    End If
    
End Function

Public Function LoadBCMod(ByRef strPath As String) As Object


    frmPackager.DefInstance.lblFile.Text = "Please Wait... Reading File"
    frmPackager.DefInstance.Refresh()

    ' Click plays synchronously, then Scroll loops in the background through SND_LOOP and
    ' SND_ASYNC until another PlaySound call replaces it.
    PlaySound(GetPath() & "\Sfx\Click.wav", 0, SND_FILENAME)
    PlaySound(GetPath() & "\Sfx\Scroll.wav", 0, SND_FILENAME Or SND_LOOP Or SND_ASYNC)

    gstrBCModData = ReadFile(strPath)

    ' The header runs from the first backslash to two characters before the next semicolon, plus
    ' CRLF. In "AB\Hdr12;" the backslash is at 3 and the semicolon at 9, so Mid takes 9-3-2 = 4
    ' characters, giving "\Hdr". Data with no backslash gives Mid a start of 0, which throws.
    gstrBCModHeader = Mid(gstrBCModData, InStr(1, gstrBCModData, "\"), InStr(InStr(1, gstrBCModData, "\"), gstrBCModData, ";") - InStr(1, gstrBCModData, "\") - 2) & vbCrLf

End Function

Public Function LoadUnBCMod(ByRef strPath As String) As Object

    frmPackager.DefInstance.Refresh()

    PlaySound(GetPath() & "\Sfx\Click.wav", 0, SND_FILENAME)
    PlaySound(GetPath() & "\Sfx\Scroll.wav", 0, SND_FILENAME Or SND_LOOP Or SND_ASYNC)

    gstrUnBCModData = ReadFile(strPath)

    ' Uses the same header rule as LoadBCMod; the source file is deleted only after its text is
    ' already held in gstrUnBCModData.
    gstrUnBCModHeader = Mid(gstrUnBCModData, InStr(1, gstrUnBCModData, "\"), InStr(InStr(1, gstrUnBCModData, "\"), gstrUnBCModData, ";") - InStr(1, gstrUnBCModData, "\") - 2) & vbCrLf

    DeleteFile(strPath)

End Function

Public Function LoadSettings() As Object

	' Any failing step, such as a bad Transparency value or a registry or file error, is skipped
	' and the rest of startup still runs.
	On Error Resume Next

    Dim strCheck As String
    Dim strFolderType As String

    With frmMain.DefInstance
        ' Transparency is a percentage: 0 gives opacity 1, and 25 gives 0.75.
        .Opacity = (100 - CDbl(GetSetting("BC-Mod Installer", "Settings", "Transparency", "0"))) / 100

        .Width = 730
        .Height = 580

        .PanelTop.Top = -15
        .PanelBottom.Top = 575
        .PanelLeft.Left = -10
        .PanelRight.Left = 725

        ' The border panels and the colour key are used only at full opacity; any transparency
        ' hides the panels and clears the key.
        If .Opacity <> 1 Then
            .PanelBottom.Visible = False
            .PanelLeft.Visible = False
            .PanelRight.Visible = False
            .PanelTop.Visible = False
            .TransparencyKey = System.Drawing.Color.Empty
        Else
            .PanelBottom.Visible = True
            .PanelLeft.Visible = True
            .PanelRight.Visible = True
            .PanelTop.Visible = True
            .TransparencyKey = System.Drawing.Color.FromArgb(0, 64, 128)
        End If
    End With

	frmMainMenu.DefInstance.Show()

    '//--Grab the Command Line from Windows Explorer (Double Clicks)
    gstrBCModPath = Command()
    ' Explorer passes the double-clicked package path in quotes, so the quotes are stripped before
    ' the path is used.
    gstrBCModPath = Replace(gstrBCModPath, Chr(34), "")

    '//--Grab Bridge Commander Path from Registry
    gstrGamePath = RegValue(Microsoft.Win32.RegistryHive.LocalMachine, ("SOFTWARE\Activision\Star Trek: Bridge Commander\V1.0"), ("INSTALLPATH"), "")

    ' Falls back to the V1.1 registry key only when V1.0 has no install path.
    If gstrGamePath = "" Then gstrGamePath = RegValue(Microsoft.Win32.RegistryHive.LocalMachine, ("SOFTWARE\Activision\Star Trek: Bridge Commander\V1.1"), ("INSTALLPATH"), "")

    '//--Check if stbc.exe Exists
    strCheck = CheckIfExists(gstrGamePath + ("\stbc.exe"))

    ' CheckIfExists signals success only by this exact string. A folder without stbc.exe is
    ' dropped, so the Default branch below treats it as not found.
    If strCheck = "--> OK!" Then
        SaveSetting("BC-Mod Installer", "Settings", "GamePath", gstrGamePath)
    Else
        gstrGamePath = ""
    End If

    '//--Check for Folder Type
    strFolderType = GetSetting("BC-Mod Installer", "Settings", "FolderType", "Default")

    If strFolderType = "Default" Then

        ' With no usable game folder, the choice is switched to Custom with C:\ as the path, and
        ' the options form opens for the user to pick a folder.
        If gstrGamePath = "" Then
            MsgBox("BCMI Lite.NET could not find a Valid BC Folder to install Mods into, Please select a Custom Folder!", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "No Folder Found")
            SaveSetting("BC-Mod Installer", "Settings", "FolderType", "Custom")
            SaveSetting("BC-Mod Installer", "Settings", "CustomPath", "C:\")
            strFolderType = "Custom"
        	frmOptions.DefInstance.Show()
        	frmOptions.DefInstance.BringToFront()
        Else
            SaveSetting("BC-Mod Installer", "Settings", "FolderType", "Default")
            SaveSetting("BC-Mod Installer", "Settings", "GamePath", gstrGamePath)
        End If

    Else

        ' A Custom choice ignores the registry result and uses the saved path, rewriting both
        ' settings so they exist next time.
        gstrGamePath = GetSetting("BC-Mod Installer", "Settings", "CustomPath", "C:\")
        SaveSetting("BC-Mod Installer", "Settings", "FolderType", "Custom")
        SaveSetting("BC-Mod Installer", "Settings", "CustomPath", gstrGamePath)

    End If

    gblnSfx_Enabled = CBool(GetSetting("BC-Mod Installer", "Settings", "SoundFX", CStr(True)))

    '//--Check for a Valid BC Folder
    gblnIsBCFolder = System.IO.File.Exists(gstrGamePath & "\stbc.exe")

    If gblnIsBCFolder = True Then

        '//--Check for Foundation Mod
        strCheck = CheckIfExists(gstrGamePath & ("\scripts\Custom\FoundationConfig.py"))

        If strCheck <> "--> OK!" Then

            PlaySound(GetPath() & "\Sfx\CriticalError.wav", 0, SND_FILENAME Or SND_ASYNC)
            MsgBox("The Newest Foundation System is not installed!!!", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical)

            PlaySound(GetPath() & "\Sfx\Question.wav", 0, SND_FILENAME Or SND_ASYNC)

            strCheck = dlgMsgBox("INSTALL FOUNDATION NOW?", False)

            If strCheck = "Yes" Then

                ' Pointing gstrBCModPath at the bundled Foundation package makes the packager open
                ' on it at the end of this function.
                gstrBCModPath = GetPath() & "\Foundation\Foundation.BCMod"

            Else

                MsgBox("OK Then, Please Select a Copy of BC that has Foundation Installed", MsgBoxStyle.OkOnly + MsgBoxStyle.Information)
                SaveSetting("BC-Mod Installer", "Settings", "FolderType", "Custom")
                frmMainMenu.DefInstance.lblTitle.Text = "Options"
                frmOptions.DefInstance.Show()
                frmOptions.DefInstance.BringToFront()

            End If

        End If

        '//-- Make sure the Quickbattle TGL is not Read only!!!
        CheckReadOnly(gstrGamePath & "\data\TGL\QuickBattle\QuickBattle.TGL")
        '//-- Make sure the Ships TGL is not Read only!!!
        CheckReadOnly(gstrGamePath & "\data\TGL\Ships.TGL")

        '//-- Check for Upgrade
        strCheck = CheckIfExists(gstrGamePath & ("\scripts\Plugins\Custom\Custom.py"))

        ' Custom.py under scripts\Plugins\Custom marks the older layout, which UpgradeBCMI moves
        ' into scripts\Custom.
        If strCheck = "--> OK!" Then
            UpgradeBCMI()
        End If

    End If

    ' Only a command-line path or the Foundation choice opens the packager.
    If gstrBCModPath <> "" Then

        frmPackager.DefInstance.Show()
    End If

    PlaySound(GetPath() & "\Sfx\SystemsOnline.wav", 0, SND_FILENAME Or SND_ASYNC)

End Function

Public Function GotoWeb() As Object
    ' A null operation makes ShellExecute use the default verb, opening the help page in the
    ' default browser.
    ShellExecute(0, vbNullString, strURL, vbNullString, "C:\", SW_SHOWNORMAL)
End Function

Public Function SendEmail() As Object
    ' The mailto: prefix hands the address to the default mail client.
    ShellExecute(0, vbNullString, "mailto:" & strEmail, vbNullString, "C:\", SW_SHOWNORMAL)
End Function

Public Function dlgMsgBox(ByVal strMessage As String, ByVal blnAll As Boolean) As String

    Dim frmPopUp As dlgYesNoAll

    frmPopUp = dlgYesNoAll.DefInstance
    ' The Yes-to-all and No-to-all choices are hidden unless the caller asks for them.
    If Not blnAll Then
        frmPopUp.lblYesToAll.Visible = False
        frmPopUp.lblNoToAll.Visible = False
    End If
    frmPopUp.lblTitle.Text = strMessage

    ' ShowDialog blocks until the dialog closes. The result is then read from gstrAnswer rather
    ' than from the dialog, for example the "Yes" that LoadSettings tests for.
    frmPopUp.ShowDialog()

    frmPopUp.Dispose()
    frmPopUp = Nothing

    '//--Assign User choice to function return
    dlgMsgBox = gstrAnswer

End Function


End Module
