Option Strict Off
Option Explicit On
Imports Microsoft.VisualBasic.Compatibility
Imports Microsoft.VisualBasic.Compatibility.VB6
Friend Class frmPackager
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Holds the file-drop list that lstBCMod_MouseUp builds. lstBCMod_MouseDown passes this same
    ''' object to DoDragDrop, so it must be filled before a drag starts.
    ''' </summary>
    Dim dobjFileData As New DataObject()

#Region "Upgrade Support "
    Private Shared m_vb6FormDefInstance As frmPackager
    Private Shared m_InitializingDefInstance As Boolean
    ''' <summary>
    ''' Returns one shared instance. A new form is created on first use, or once the previous one
    ''' has been disposed, so code here that goes through DefInstance always reaches a live form.
    ''' The setter replaces the instance without any check.
    ''' </summary>
    Public Shared Property DefInstance() As frmPackager
        Get
            If m_vb6FormDefInstance Is Nothing OrElse m_vb6FormDefInstance.IsDisposed Then
                ' The flag is true only while the constructor runs.
                m_InitializingDefInstance = True
                m_vb6FormDefInstance = New frmPackager()
                m_InitializingDefInstance = False
            End If
            DefInstance = m_vb6FormDefInstance
        End Get
        Set(ByVal Value As frmPackager)
            m_vb6FormDefInstance = Value
        End Set
    End Property
#End Region

    ''' <summary>
    ''' Runs the automatic action when the form was opened with gstrBCModPath already set (see
    ''' frmPackager_Load). The text of the path picks the mode. ".UnBCMod" uninstalls and ends the
    ''' program, and "Open" only loads and shows the package. "Foundation" installs and returns to
    ''' the main menu, and anything else installs and then ends the program.
    ''' </summary>
    Private Sub DelayAction_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles DelayAction.Tick

        On Error Resume Next

        Dim intFileNo As Short

        ' Disabled first so that the action runs once per load, even though the timer would keep
        ' firing.
        DelayAction.Enabled = False

        ' An uninstall record is handled entirely here. End stops the whole application, so
        ' nothing below runs in this mode.
        If InStr(gstrBCModPath, ".UnBCMod") <> 0 Then
            LoadUnBCMod(gstrBCModPath)
            DefInstance.Refresh()
            UninstallBCMod()

            End
        End If

        ' Selects and loads every listed file whose name appears anywhere in gstrBCModPath.
        ' frmPackager_Load pointed the list at that path's folder, and a nonzero InStr position
        ' counts as True.
        For intFileNo = 0 To lstFileSelect.Items.Count - 1
            If InStr(1, gstrBCModPath, lstFileSelect.Items(intFileNo)) Then

                lstFileSelect.SetSelected(intFileNo, True)
                LoadBCMod(lstFileSelect.Path & "\" & lstFileSelect.Items(lstFileSelect.SelectedIndex))
                PopulateFileList()

            End If
        Next
        DefInstance.Refresh()
        frmMainMenu.DefInstance.Refresh()
        If InStr(gstrBCModPath, "Open") <> 0 Then

            gstrBCModPath = ""
            fraProgress.Visible = False

        Else
            ' Installing reuses the button handler, which works on whatever is selected in
            ' lstFileSelect, so the selection made above decides what gets installed.
            lblInstall_Click(lblInstall, New System.EventArgs())

            ' Foundation mode leaves the application running. The main menu buttons hidden in
            ' frmPackager_Load are shown again, and the path is cleared so that the next opening
            ' of this form is interactive.
            If InStr(gstrBCModPath, "Foundation") Then
                frmMainMenu.DefInstance.lblInstall.Visible = True
                frmMainMenu.DefInstance.lblOptions.Visible = True
                frmMainMenu.DefInstance.lblHelp.Visible = True
                gstrBCModPath = ""
                Close()
            Else
                PlaySound(Support.GetPath() & "\Sfx\ShutDown.wav", 0, SND_FILENAME)
                End
            End If
        End If

    End Sub

    ''' <summary>
    ''' Installs every selected package in lstFileSelect. For each one it first checks that all
    ''' header paths stay inside gstrGamePath. If no uninstall record exists yet, it writes one: a
    ''' banner, the full target paths, a ";" line, then each target's current contents or "***Not
    ''' Shared***", each followed by a "===Next File===" line. It then writes the package's data
    ''' records to those paths, asking before it overwrites an existing file.
    ''' </summary>
    Private Sub lblInstall_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lblInstall.Click

        On Error GoTo lblInstall_Click_Error

        Dim intFileNo As Integer
        Dim intHeadStart As Integer
        Dim intHeadEnd As Integer
        Dim intDataStart As Integer
        Dim intEndFlag As Integer
        Dim blnNewRecord As Boolean
        Dim blnTGLResult As Boolean

        Dim strData As String
        Dim strFolder As String
        Dim strBCModData As String

        Dim strBCDatabase As String
        Dim strCheck As String
        Dim strOverWrite As String

        Dim strTempString As String

        Dim fsoTempFile As System.IO.StreamWriter

        ' The banner ends with a blank line, and the data-start search here and in UninstallBCMod
        ' looks for that blank line before the ";" line.
        strBCDatabase = "#######################################################################################" & vbNewLine
        strBCDatabase = strBCDatabase & "#  Bridge Commander Un-BCMod Uninstall File                                           #" & vbNewLine
        strBCDatabase = strBCDatabase & "#  Created by BC - Mod Installer .NET                                                 #" & vbNewLine
        strBCDatabase = strBCDatabase & "#  Date: " & DateString & "                                                                   #" & vbNewLine
        strBCDatabase = strBCDatabase & "#######################################################################################" & vbNewLine & vbNewLine

        ' Foundation installs start with "YesToAll" and so never prompt. Otherwise strOverWrite is
        ' empty until dlgMsgBox returns an answer such as "Yes", "YesToAll" or "NoToAll".
        If InStr(gstrBCModPath, "Foundation") Then strOverWrite = "YesToAll"

        For intFileNo = 0 To lstFileSelect.Items.Count - 1
            If lstFileSelect.GetSelected(intFileNo) = True Then
                PlaySound(Support.GetPath() & "\Sfx\CommandBeep.wav", 0, SND_FILENAME)
                PlaySound(Support.GetPath() & "\Sfx\Scroll.wav", 0, SND_FILENAME Or SND_LOOP Or SND_ASYNC)
                fraProgress.Visible = True
                lblFile.Text = UCase(lstFileSelect.Path & "\" & lstFileSelect.Items(intFileNo))

                blnNewRecord = False
                ' Each header line is a path relative to gstrGamePath and ends in CRLF. The loop
                ' stops when no further CRLF is found, and each step skips the two CRLF
                ' characters. Any path that resolves outside the game folder raises error 5 before
                ' anything is written, which sends control to the error handler.
                intHeadStart = 1
                Do While intHeadStart
                    intHeadEnd = InStr(intHeadStart, gstrBCModHeader, vbNewLine)
                    If intHeadEnd = 0 Then Exit Do
                    If Not IsInsideFolder(gstrGamePath, gstrGamePath & Mid(gstrBCModHeader, intHeadStart, intHeadEnd - intHeadStart)) Then
                        Err.Raise(5)
                    End If
                    intHeadStart = intHeadEnd + 2
                Loop

                ' Drops the last six characters of the package file name, so "Ship.BCMod" gives
                ' "Ship.UnBCMod" in the Uninstall BC-Mods folder.
                strTempString = gstrGamePath & "\Uninstall BC-Mods\" & Strings.Left(lstFileSelect.Items(intFileNo), Len(lstFileSelect.Items(intFileNo)) - 6) & ".UnBCMod"
                strCheck = CheckIfExists(strTempString)

                DefInstance.Refresh()
                ' An existing record is kept as it is, so a reinstall does not replace the saved
                ' originals with files this package wrote earlier.
                If strCheck = "--> OK!" Then
                    blnNewRecord = False
                Else
                    blnNewRecord = True
                    FolderCreation(gstrGamePath & "\Uninstall BC-Mods\")
                    ' The writer stays open across the install loop below, which appends one saved
                    ' copy per target. It is closed after that loop or in the error handler.
                    fsoTempFile = New System.IO.StreamWriter(strTempString, False, System.Text.Encoding.Default)

                    intHeadStart = 1
                    fsoTempFile.Write(strBCDatabase)

                    Do While intHeadStart
                        intHeadEnd = InStr(intHeadStart, gstrBCModHeader, vbNewLine)
                        If intHeadEnd = 0 Then Exit Do

                        strTempString = gstrGamePath & Mid(gstrBCModHeader, intHeadStart, intHeadEnd - intHeadStart)

                        ' True for ".py" paths that are not ".pyc". If the header has no matching
                        ' ".pyc" line yet, one is appended to gstrBCModHeader along with a "PYC
                        ' DUMMY" data record, so the compiled file is saved in the uninstall
                        ' record too. This loop reaches the appended line itself, and because that
                        ' line contains ".pyc" it adds nothing further.
                        If Not InStr(strTempString, ".py") = 0 And InStr(strTempString, ".pyc") = 0 Then
                            If InStr(gstrBCModHeader, Mid(gstrBCModHeader, intHeadStart, intHeadEnd - intHeadStart) & "c") = 0 Then
                                gstrBCModHeader = gstrBCModHeader & Mid(gstrBCModHeader, intHeadStart, intHeadEnd - intHeadStart) & "c" & vbNewLine
                                strBCModData = strBCModData & "PYC DUMMY" & vbNewLine & "===Next File===" & vbNewLine
                            End If
                        End If

                        fsoTempFile.Write(strTempString & vbNewLine)
                        intHeadStart = intHeadEnd + 2
                    Loop
                    ' The ";" line separates the path list from the saved contents. Readers find
                    ' it and start three characters later, past ";" and its CRLF.
                    fsoTempFile.Write(";" & vbNewLine)
                    ' The dummy records are added only after the loop, at the end of the data,
                    ' which keeps the Nth record aligned with the Nth header line.
                    gstrBCModData = gstrBCModData & strBCModData
                End If

                BCModProgress.Minimum = 0
                BCModProgress.Value = 0
                ' The header length minus its length with CRLFs removed is twice the number of
                ' lines. For three lines, 6 / 2 gives a maximum of 3.
                intHeadEnd = Len(gstrBCModHeader)
                strTempString = Replace(gstrBCModHeader, vbNewLine, "")
                BCModProgress.Maximum = ((intHeadEnd - Len(strTempString)) / 2)

                fraProgress.Refresh()
                intHeadStart = 1
                ' Finds the first blank line, then the first ";" after it, and adds 3 to step over
                ' ";" and its CRLF. With ";" at position 40, the first record begins at 43.
                intDataStart = InStr(InStr(1, gstrBCModData, vbNewLine & vbNewLine) + 1, gstrBCModData, ";") + 3

                Do While intHeadStart
                    intHeadEnd = InStr(intHeadStart, gstrBCModHeader, vbNewLine)
                    ' Each record ends two characters before its marker, which drops the CRLF in
                    ' front of it. The next record starts at intEndFlag + 19: 2 CRLF characters,
                    ' 15 marker characters and the CRLF after the marker.
                    intEndFlag = InStr(intDataStart, gstrBCModData, "===Next File===") - 2
                    If intHeadEnd = 0 Then Exit Do

                    strTempString = gstrGamePath & Mid(gstrBCModHeader, intHeadStart, intHeadEnd - intHeadStart)
                    strData = Mid(gstrBCModData, intDataStart, intEndFlag - intDataStart)
                    strCheck = CheckIfExists(strTempString)

                    lblFile.Text = UCase(strTempString)
                    lblPercent.Text = "SCANNING... " & Format((BCModProgress.Value / BCModProgress.Maximum * 100), "0") & "%"
                    BCModProgress.Value = BCModProgress.Value + 1
                    lblFile.Refresh()
                    lblPercent.Refresh()

                    ' Only a newly created record saves contents. An existing target gets its
                    ' current text, and a missing one gets "***Not Shared***" so that
                    ' UninstallBCMod deletes it rather than restoring it.
                    If blnNewRecord = True Then

                        If strCheck = "--> OK!" Then
                            fsoTempFile.Write(ReadFile(strTempString) & vbNewLine & "===Next File===" & vbNewLine)
                        Else
                            fsoTempFile.Write("***Not Shared***" & vbNewLine & "===Next File===" & vbNewLine)
                        End If
                    End If

                    ' Keeps the path up to and including its last backslash, and makes sure that
                    ' folder exists before writing.
                    strFolder = Mid(strTempString, 1, InStrRev(strTempString, "\"))
                    FolderCreation(strFolder)
                    '''''File Creation
                    If Strings.Right(strTempString, 3) = "TGL" Then
                        ' Paths ending in "TGL" (the check is case-sensitive) are always written
                        ' without asking. Under \ShipTGLs\ in a game folder they are also
                        ' registered through AddShipTGL.
                        WriteFile(strTempString, strData)
                        If InStr(strTempString, "\ShipTGLs\") And gblnIsBCFolder = True Then
                            blnTGLResult = AddShipTGL(strTempString, "Add")
                            If blnTGLResult = True Then
                                AddShipTGL(strTempString, "Add")
                            End If
                        End If
                    ElseIf strCheck = "--> ERROR:  Missing File!!!" Or strOverWrite = "YesToAll" Then

                        ' A "PYC DUMMY" record only reserves a place for the compiled file in the
                        ' uninstall record, so no file is written for it.
                        If strData = "PYC DUMMY" Then
                        Else
                            WriteFile(strTempString, strData)
                        End If

                    ElseIf strOverWrite <> "NoToAll" Then

                        ' An existing file prompts only while no "NoToAll" answer has been given.
                        ' The answer is kept in strOverWrite, so "YesToAll" or "NoToAll" covers
                        ' the rest of this package.
                        Call PlaySound(Support.GetPath() & "\Sfx\Question.wav", 0, SND_FILENAME Or SND_ASYNC)
                        strOverWrite = dlgMsgBox(UCase("File " & Mid(strTempString, InStrRev(strTempString, "\") + 1) & " already exists!!!  Would you like to Overwrite???"), True)
                        Call PlaySound(Support.GetPath() & "\Sfx\Scroll.wav", 0, SND_FILENAME Or SND_LOOP Or SND_ASYNC)

                        If (strOverWrite = "Yes") Or (strOverWrite = "YesToAll") Then

                            If strData = "PYC DUMMY" Then

                            Else
                                WriteFile(strTempString, strData)
                            End If

                        End If

                    End If

                    intHeadStart = intHeadEnd + 2
                    intDataStart = intEndFlag + 19
                Loop
                lblPercent.Text = "INSTALLED"
                BCModProgress.Value = BCModProgress.Maximum
                frmMainMenu.DefInstance.Refresh()
                DefInstance.Refresh()
                PlaySound(Support.GetPath() & "\Sfx\InstComplete.wav", 0, SND_FILENAME)
                ' Closed only when this pass created the record; fsoTempFile is not assigned
                ' otherwise.
                If blnNewRecord = True Then
                    fsoTempFile.Flush()
                    fsoTempFile.Close()
                End If
                frmMainMenu.DefInstance.Refresh()
                DefInstance.Refresh()
            End If
            ' Cleared after each list entry, so the next package starts without a remembered
            ' answer.
            strOverWrite = ""
        Next

        ' In automatic mode the progress frame stays visible with its final text.
        If gstrBCModPath = "" Then
            fraProgress.Visible = False
            lblPercent.Text = "SCANNING..."
        End If

        ' After any install pass in a game folder, FoundationConfig.py from the installer's own
        ' Foundation folder is copied over the game's copy.
        If gblnIsBCFolder = True Then
            strData = Support.GetPath() & "\Foundation\FoundationConfig.py"
            strTempString = gstrGamePath & "\scripts\Custom\FoundationConfig.py"

            CopyFile(strData, strTempString, True)
        End If

        Exit Sub

' Any failure lands here, including a path outside the game folder. A record created during this
' pass is closed and deleted, since a partial file would otherwise pass the existence check on the
' next install. intFileNo still indexes the package being processed, so the rebuilt name matches.
lblInstall_Click_Error:

        Call PlaySound(Support.GetPath() & "\Sfx\CriticalError.wav", 0, SND_FILENAME Or SND_ASYNC)

        MsgBox("An Error Occured while trying to extract!", MsgBoxStyle.Critical)

        If blnNewRecord = True Then
            fsoTempFile.Flush()
            fsoTempFile.Close()

            strTempString = gstrGamePath & "\Uninstall BC-Mods\" & Strings.Left(lstFileSelect.Items(intFileNo), Len(lstFileSelect.Items(intFileNo)) - 6) & ".UnBCMod"

            DeleteFile(strTempString)
        End If

        fraProgress.Visible = False
        lstFileSelect.Refresh()

    End Sub

    ''' <summary>
    ''' Reverses an uninstall record already loaded into gstrUnBCModHeader and gstrUnBCModData, in
    ''' the layout lblInstall_Click writes, where each header line is a full path. TGL files are
    ''' unregistered and deleted, and "***Not Shared***" files are deleted. Any other file gets its
    ''' saved contents back once the user agrees.
    ''' </summary>
    Private Sub UninstallBCMod()

        On Error GoTo UninstallBCMod_Error

        Dim intHeadStart As Integer
        Dim intHeadEnd As Integer
        Dim intDataStart As Integer
        Dim intDataEnd As Integer
        Dim strFile As String
        Dim strData As String
        Dim strOverWrite As String
        Dim strTempString As String

        If InStr(gstrBCModPath, "Foundation") Then strOverWrite = "YesToAll"

        Call PlaySound(Support.GetPath() & "\Sfx\CommandBeep.wav", 0, SND_FILENAME)

        Call PlaySound(Support.GetPath() & "\Sfx\Scroll.wav", 0, SND_FILENAME Or SND_LOOP Or SND_ASYNC)

        BCModProgress.Minimum = 0
        BCModProgress.Value = 0
        intHeadEnd = Len(gstrUnBCModHeader)

        strTempString = Replace(gstrUnBCModHeader, vbNewLine, "")

        ' The progress maximum counts header lines, as in lblInstall_Click.
        BCModProgress.Maximum = ((intHeadEnd - Len(strTempString)) / 2)

        fraProgress.Visible = True
        fraProgress.Refresh()

        intHeadStart = 1
        ' Uses the same record stepping as the install loop. Data starts after the ";" that
        ' follows the banner's blank line, each record ends two characters before its marker, and
        ' the next record starts 19 characters later.
        intDataStart = InStr(InStr(1, gstrUnBCModData, vbNewLine & vbNewLine) + 1, gstrUnBCModData, ";") + 3

        Do While intHeadStart
            intHeadEnd = InStr(intHeadStart, gstrUnBCModHeader, vbNewLine)
            intDataEnd = (InStr(intDataStart, gstrUnBCModData, "===Next File===") - 2)
            If intHeadEnd = 0 Then Exit Do
            strFile = Mid(gstrUnBCModHeader, intHeadStart, intHeadEnd - intHeadStart)
            ' A path that resolves outside the game folder aborts the rest of the uninstall
            ' through the error handler.
            If Not IsInsideFolder(gstrGamePath, strFile) Then Err.Raise(5)
            strData = Mid(gstrUnBCModData, intDataStart, intDataEnd - intDataStart)

            lblFile.Text = UCase(strFile)
            lblPercent.Text = "SCANNING... " & Format((BCModProgress.Value / BCModProgress.Maximum * 100), "0") & "%"
            BCModProgress.Value = BCModProgress.Value + 1

            lblFile.Refresh()
            lblPercent.Refresh()

            ' TGL files are never restored from the record; removing them is enough.
            If Strings.Right(strFile, 3) = "TGL" Then

                If InStr(strFile, "\ShipTGLs\") And gblnIsBCFolder = True Then
                    AddShipTGL(strFile, "Delete")
                End If

                DeleteFile(strFile)
            ElseIf strData = "***Not Shared***" Then
                DeleteFile(strFile)
            Else

                strTempString = Mid(strFile, 1, InStrRev(strFile, "\"))

                FolderCreation(strTempString)

                ' Only "YesToAll" or "NoToAll" skips the question. A plain "Yes" or "No" asks
                ' again at the next shared file.
                If strOverWrite = "YesToAll" Or strOverWrite = "NoToAll" Then
                Else
                    Call PlaySound(Support.GetPath() & "\Sfx\Question.wav", 0, SND_FILENAME Or SND_ASYNC)
                    strOverWrite = dlgMsgBox(UCase("File " & Mid(strFile, InStrRev(strFile, "\") + 1) & " is a Shared File!!!  Would you like to Restore the Old one???"), True)
                    Call PlaySound(Support.GetPath() & "\Sfx\Scroll.wav", 0, SND_FILENAME Or SND_LOOP Or SND_ASYNC)
                End If

                If (strOverWrite = "Yes") Or (strOverWrite = "YesToAll") Then
                    WriteFile(strFile, strData)
                End If

            End If

            intHeadStart = intHeadEnd + 2
            intDataStart = (intDataEnd + 19)
        Loop
        lblPercent.Text = "UN-INSTALLED"
        BCModProgress.Value = BCModProgress.Maximum
        frmMainMenu.DefInstance.Refresh()
        DefInstance.Refresh()
        Call PlaySound(Support.GetPath() & "\Sfx\ModComplete.wav", 0, SND_FILENAME)

        frmMainMenu.DefInstance.Refresh()
        DefInstance.Refresh()
        Exit Sub

UninstallBCMod_Error:

        MsgBox("An Error Occured while trying to extract!", MsgBoxStyle.Critical)
        fraProgress.Visible = False
        lstFileSelect.Refresh()

    End Sub

    Private Sub lblExit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lblExit.Click

        Call PlaySound(Support.GetPath() & "\Sfx\Click.wav", 0, SND_FILENAME Or SND_NOSTOP Or SND_ASYNC)
        Close()

    End Sub

    Private Sub lblExit_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblExit.MouseEnter
        frmPackager_ButtonOn("lblExit")
    End Sub
    Private Sub lblExit_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblExit.MouseLeave
        frmPackager_ButtonOff("lblExit")
    End Sub
    Private Sub lblInstall_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblInstall.MouseEnter
        frmPackager_ButtonOn("lblInstall")
    End Sub
    Private Sub lblInstall_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblInstall.MouseLeave
        frmPackager_ButtonOff("lblInstall")
    End Sub
    Private Sub lblOpen_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblOpen.MouseEnter
        frmPackager_ButtonOn("lblOpen")
    End Sub
    Private Sub lblOpen_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblOpen.MouseLeave
        frmPackager_ButtonOff("lblOpen")
    End Sub

    ''' <summary>
    ''' Places the form at a fixed spot with height 0, and Load_Timer then grows it. When
    ''' gstrBCModPath is set, the folder list is pointed at that path's directory and DelayAction is
    ''' started to run the automatic action. Outside "Open" mode, the buttons here and on the main
    ''' menu are hidden for that run. On Error Resume Next skips any failing step and loading
    ''' continues.
    ''' </summary>
    Private Sub frmPackager_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        On Error Resume Next

        frmMainMenu.DefInstance.Panel.Visible = True

        Call LoadPackagerGfx()
        DefInstance.Top = 185
        DefInstance.Left = 117
        DefInstance.Width = VB6.TwipsToPixelsX(6900)
        DefInstance.Height = 0

        fraBCMod.BackColor = Color.Black

        If gstrBCModPath <> "" Then
            fraProgress.Visible = True
            fraProgress.Refresh()
            lstFileSelect.Path = System.IO.Path.GetDirectoryName(gstrBCModPath)
            DelayAction.Enabled = True
            If InStr(gstrBCModPath, "Open") Then

            Else
                lblOpen.Visible = False
                lblInstall.Visible = False
                lblExit.Visible = False

                frmMainMenu.DefInstance.lblInstall.Visible = False
                frmMainMenu.DefInstance.lblOptions.Visible = False
                frmMainMenu.DefInstance.lblHelp.Visible = False

            End If
        Else
            ' Otherwise reopens the folder that lblOpen_Click saved last, or uses the empty
            ' default when none was saved.
            lstFileSelect.Path = GetSetting("BC-Mod Installer", "Settings", "BC-Mod_LastPath", "")
        End If

        ' gstrForm names the open form; frmPackager_Closed clears it again.
        gstrForm = "Packager"

    End Sub

    Private Sub frmPackager_Closed(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Closed

        frmMainMenu.DefInstance.lblTitle.Text = "MAIN MENU"

        frmMainMenu.DefInstance.lblInstall.Enabled = True
        frmMainMenu.DefInstance.Enabled = True

        gstrForm = ""
        frmMainMenu.DefInstance.Panel.Visible = False

    End Sub

    ''' <summary>
    ''' Grows the form by about 150 twips per tick until it reaches 5055 twips, then sets it to 5065
    ''' and stops the timer. The height passes through pixels on each step, so rounding can shift
    ''' the step size slightly.
    ''' </summary>
    Private Sub Load_Timer_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Load_Timer.Tick

        If VB6.PixelsToTwipsY(DefInstance.Height) < 5055 Then
            DefInstance.Height = VB6.TwipsToPixelsY(VB6.PixelsToTwipsY(DefInstance.Height) + 150)
        Else
            DefInstance.Height = VB6.TwipsToPixelsY(5065)
            Load_Timer.Enabled = False
        End If

    End Sub

    Private Sub lstFileSelect_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lstFileSelect.SelectedIndexChanged
        Call PlaySound(Support.GetPath() & "\Sfx\Click.wav", 0, SND_FILENAME Or SND_NOSTOP Or SND_ASYNC)

    End Sub

    ''' <summary>
    ''' A double-click installs the current selection directly.
    ''' </summary>
    Private Sub lstFileSelect_DoubleClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lstFileSelect.DoubleClick

        lblInstall_Click(lblInstall, New System.EventArgs())

    End Sub

    ''' <summary>
    ''' Lets the user pick a package file and switches the folder list to that file's folder. The
    ''' folder is saved in settings for the next load, and the chosen file is selected and loaded. A
    ''' cancelled or empty choice leaves everything unchanged.
    ''' </summary>
    Private Sub lblOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblOpen.Click

        Dim intFileNo As Integer

        PlaySound(Support.GetPath() & "\Sfx\CommandBeep.wav", 0, SND_FILENAME)

        dlgFileOpen.Title = "Open a BC-Mod File"
        dlgFileOpen.RestoreDirectory = True

        If dlgFileOpen.ShowDialog() = DialogResult.Cancel Then GoTo dlgFileOpen_Exit

        If dlgFileOpen.FileName = "" Then
            GoTo dlgFileOpen_Exit
        End If

        lstFileSelect.Path = System.IO.Path.GetDirectoryName(dlgFileOpen.FileName)
        SaveSetting("BC-Mod Installer", "Settings", "BC-Mod_LastPath", lstFileSelect.Path)

        ' Items are compared by file name only, since the list now shows that folder.
        For intFileNo = 0 To lstFileSelect.Items.Count - 1

            If CStr(lstFileSelect.Items(intFileNo)) = System.IO.Path.GetFileName(dlgFileOpen.FileName) Then
                lstFileSelect.SetSelected(intFileNo, True)
            End If

        Next

        If lstFileSelect.SelectedIndex = -1 Then
        Else
            lblStatus.Text = UCase("Loading... " & lstFileSelect.Items(lstFileSelect.SelectedIndex))
            lblStatus.Visible = True

            LoadBCMod(lstFileSelect.Path & "\" & lstFileSelect.Items(lstFileSelect.SelectedIndex))

            lblStatus.Text = UCase("Viewing:  " & lstFileSelect.Items(lstFileSelect.SelectedIndex))
        End If

        ' Runs even when nothing matched, so the file view shows whatever header is currently
        ' loaded.
        PopulateFileList()
        PlaySound(Support.GetPath() & "\Sfx\OverBeep.wav", 0, SND_FILENAME Or SND_ASYNC)

dlgFileOpen_Exit:

    End Sub

    ''' <summary>
    ''' Rebuilds lstBCMod from gstrBCModHeader, one row per CRLF-terminated line. Each path is split
    ''' at its last backslash into FILE and a PATH that keeps the trailing backslash, so
    ''' "\scripts\Custom\A.py" gives "A.py" and "\scripts\Custom\". Always returns Nothing.
    ''' </summary>
    Private Function PopulateFileList()

        Dim intHeadStart As Integer
        Dim intHeadEnd As Integer

        Dim strTitle As String
        Dim strPath As String

        Dim ColumnLoop As System.Windows.Forms.ColumnHeader

        ' ListView.Clear removes the columns as well as the items, so the columns are added again
        ' on every call.
        lstBCMod.Clear()
        lstBCMod.Columns.Add("FILE", 180, HorizontalAlignment.Left)
        lstBCMod.Columns.Add("PATH", 208, HorizontalAlignment.Left)

        intHeadStart = 1

        Do While intHeadStart

            intHeadEnd = InStr(intHeadStart, gstrBCModHeader, vbNewLine)
            If intHeadEnd = 0 Then Exit Do
            strPath = Mid(gstrBCModHeader, intHeadStart, intHeadEnd - intHeadStart)

            strTitle = Mid(strPath, InStrRev(strPath, "\") + 1)
            strPath = Mid(strPath, 1, InStrRev(strPath, "\"))

            lstBCMod.Items.Add(strTitle)
            lstBCMod.Items(lstBCMod.Items.Count - 1).SubItems.Add(strPath)

            intHeadStart = intHeadEnd + 2
        Loop

        For Each ColumnLoop In lstBCMod.Columns

            ' A width of -2 makes each column fit its header and contents.
            ColumnLoop.Width = -2

        Next ColumnLoop

        PlaySound(Support.GetPath() & "\Sfx\OverBeep.wav", 0, SND_FILENAME Or SND_ASYNC)

        Return Nothing

    End Function

    ''' <summary>
    ''' Every mouse release reloads the selected package and refreshes the file view, even when the
    ''' selection has not changed.
    ''' </summary>
    Private Sub lstFileSelect_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lstFileSelect.MouseUp

        If lstFileSelect.SelectedIndex = -1 Then
        Else
            lblStatus.Text = UCase("Loading... " & lstFileSelect.Items(lstFileSelect.SelectedIndex))
            lblStatus.Visible = True

            LoadBCMod(lstFileSelect.Path & "\" & lstFileSelect.Items(lstFileSelect.SelectedIndex))

            lblStatus.Text = UCase("Viewing:  " & lstFileSelect.Items(lstFileSelect.SelectedIndex))
        End If

        Call PopulateFileList()

    End Sub

    Private Sub lstBCMod_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lstBCMod.MouseDown

        'A press on a row not yet selected lets the list select it (lstBCMod_MouseUp writes it out); a press on the selected rows writes them out afresh and drags them.
        If lstBCMod.GetItemAt(e.X, e.Y) Is Nothing OrElse Not lstBCMod.GetItemAt(e.X, e.Y).Selected Then Exit Sub
        lstBCMod_MouseUp(sender, e)
        ' The call returns once the drag ends; DragDropEffects.All lets the drop target choose the
        ' effect.
        lstBCMod.DoDragDrop(dobjFileData, DragDropEffects.All)

    End Sub

    ''' <summary>
    ''' Extracts the selected rows of lstBCMod into the installer's Temp folder and stores their
    ''' paths as FileDrop data for dragging. gstrGamePath is switched to Temp while this runs and
    ''' restored at the end, so the paths built here and the IsInsideFolder check work against Temp
    ''' instead of the game folder.
    ''' </summary>
    Private Sub lstBCMod_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lstBCMod.MouseUp

        Dim intFileNo As Integer
        Dim intSelectedNo As Integer
        Dim intDataStart As Integer
        Dim intDataEnd As Integer

        Dim strFolder As String
        Dim strCheck As String
        Dim strPath As String
        Dim strData As String
        Dim strGamePath As String

        Dim strFiles() As String

        ReDim strFiles(lstBCMod.SelectedItems.Count - 1)

        strGamePath = gstrGamePath
        gstrGamePath = Support.GetPath() & "\Temp"

        ' Starts after the first ";" in the data, skipping ";" and its CRLF.
        intDataStart = InStr(gstrBCModData, ";") + 3

        ' Every row is walked, selected or not, because the data pointer must step over each
        ' record to stay aligned with the rows, which follow header order.
        For intFileNo = 0 To lstBCMod.Items.Count - 1
            intDataEnd = InStr(intDataStart, gstrBCModData, "===Next File===") - 2
            If lstBCMod.Items(intFileNo).Selected Then
                strFiles(intSelectedNo) = gstrGamePath & lstBCMod.Items(intFileNo).SubItems(1).Text & lstBCMod.Items(intFileNo).Text
                strCheck = CheckIfExists(strFiles(intSelectedNo))

                ' Only missing files are written, so files already in Temp from an earlier drag
                ' are reused as they are. A path that leaves Temp is not written.
                If strCheck = "--> ERROR:  Missing File!!!" And IsInsideFolder(gstrGamePath, strFiles(intSelectedNo)) Then
                    strFolder = gstrGamePath & lstBCMod.Items(intFileNo).SubItems(1).Text
                    FolderCreation(strFolder)
                    strPath = lstFileSelect.Path & "\" & lstFileSelect.Items(lstFileSelect.SelectedIndex)
                    strData = Mid(gstrBCModData, intDataStart, intDataEnd - intDataStart)
                    WriteFile(strFiles(intSelectedNo), strData)
                End If
                intSelectedNo = intSelectedNo + 1
            End If
            intDataStart = intDataEnd + 19
        Next

        ' With autoConvert set to True, a drop target can also read the list in other compatible
        ' formats.
        dobjFileData.SetData(DataFormats.FileDrop, True, strFiles)

        gstrGamePath = strGamePath

    End Sub

    ''' <summary>
    ''' Adds each dropped path to the folder list as a new item.
    ''' </summary>
    Private Sub lstFileSelect_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles lstFileSelect.DragDrop

        Dim Files() As String
        Dim intFileNo As Integer

        Files = CType(e.Data.GetData(DataFormats.FileDrop, False), String())

        MsgBox(Join(Files, vbNewLine))
        For intFileNo = 0 To Files.Length - 1

            lstFileSelect.Items.Add(Files(intFileNo))
            MsgBox(Files(intFileNo))

        Next

    End Sub

    ''' <summary>
    ''' Tells whether strTarget, once made absolute and normalised, lies under strBase; a relative
    ''' target resolves against the current directory. The root always ends in a separator, so
    ''' "C:\BC" rejects "C:\BCX\a", and the comparison ignores case. "C:\BC\..\Windows\a" normalises
    ''' to "C:\Windows\a" and is rejected. Any path GetFullPath refuses gives False.
    ''' </summary>
    Private Function IsInsideFolder(ByVal strBase As String, ByVal strTarget As String) As Boolean

        Dim strRoot As String
        Dim strFull As String

        Try
            strRoot = System.IO.Path.GetFullPath(strBase & "\")
            If Not strRoot.EndsWith(System.IO.Path.DirectorySeparatorChar) Then strRoot = strRoot & System.IO.Path.DirectorySeparatorChar
            strFull = System.IO.Path.GetFullPath(strTarget)
            Return strFull.StartsWith(strRoot, System.StringComparison.OrdinalIgnoreCase)
        Catch
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Accepts only file drops, and shows them as a copy.
    ''' </summary>
    Private Sub lstFileSelect_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles lstFileSelect.DragEnter

        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            e.Effect = DragDropEffects.Copy
        Else
            e.Effect = DragDropEffects.None
        End If

    End Sub
End Class
