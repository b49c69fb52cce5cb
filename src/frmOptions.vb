' Options form that turns sound effects on or off, chooses the default game folder or a custom
' extraction folder, and sets the main window's transparency, storing each value with SaveSetting
' under "BC-Mod Installer\Settings". On load it copies the stored settings into the controls and
' starts at height zero, and Load_Timer then grows it open. While an arrow label is held,
' Scroll_Timer steps the transparency held in m_strTrans in the direction held in m_strDirect and
' applies it to frmMain at once. Save writes everything, calls LoadSettings and closes. On close
' the stored transparency is applied again, so an unsaved scroll is undone.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.Compatibility
Friend Class frmOptions
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' Transparency percent kept as a string and coerced with CDbl or compared to numbers, which
	''' Option Strict Off allows; the scroll timer keeps it between 0 and 90.
	''' </summary>
	Dim m_strTrans As String
	''' <summary>
	''' Either "Left" or "Right"; set on MouseDown and read on each Scroll_Timer tick.
	''' </summary>
	Dim m_strDirect As String
	
#Region "Upgrade Support "
	Private Shared m_vb6FormDefInstance As frmOptions
	Private Shared m_InitializingDefInstance As Boolean
	''' <summary>
	''' Builds a new form when none exists or the last one was disposed, so opening the options
	''' after a close gives a fresh instance; the initializing flag is True only while the
	''' constructor runs.
	''' </summary>
	Public Shared Property DefInstance() As frmOptions
		Get
			If m_vb6FormDefInstance Is Nothing OrElse m_vb6FormDefInstance.IsDisposed Then
				m_InitializingDefInstance = True
				m_vb6FormDefInstance = New frmOptions()
				m_InitializingDefInstance = False
			End If
			DefInstance = m_vb6FormDefInstance
		End Get
		Set(ByVal Value As frmOptions)
			m_vb6FormDefInstance = Value
		End Set
	End Property
#End Region
	
	Private Sub chkSoundFX_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkSoundFX.CheckStateChanged
		' SND_NOSTOP leaves a sound that is already playing alone, and SND_ASYNC returns without
		' waiting for the sound to finish.
		modBCMI.PlaySound(VB6.GetPath & "\Sfx\Click.wav", 0, SND_FILENAME Or SND_NOSTOP Or SND_ASYNC)
	End Sub
	
	Private Sub lblExit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lblExit.Click
		modBCMI.PlaySound(VB6.GetPath & "\Sfx\Click.wav", 0, SND_FILENAME Or SND_NOSTOP Or SND_ASYNC)
		Me.Close()
	End Sub
	
	Private Sub lblLeft_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblLeft.MouseEnter
		modGfx.frmOptions_ButtonOn("lblLeft")
	End Sub
	
	Private Sub lblLeft_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblLeft.MouseLeave
		modGfx.frmOptions_ButtonOff("lblLeft")
	End Sub
	
	Private Sub lblRight_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblRight.MouseEnter
		modGfx.frmOptions_ButtonOn("lblRight")
	End Sub
	
	Private Sub lblRight_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblRight.MouseLeave
		modGfx.frmOptions_ButtonOff("lblRight")
	End Sub
	
	Private Sub lblExit_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblExit.MouseEnter
		modGfx.frmOptions_ButtonOn("lblExit")
	End Sub
	
	Private Sub lblExit_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblExit.MouseLeave
		modGfx.frmOptions_ButtonOff("lblExit")
	End Sub
	
	Private Sub lblSave_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblSave.MouseEnter
		modGfx.frmOptions_ButtonOn("lblSave")
	End Sub
	
	Private Sub lblSave_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblSave.MouseLeave
		modGfx.frmOptions_ButtonOff("lblSave")
	End Sub
	
	Private Sub lblSave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lblSave.Click
		Dim strFolder As String
		
		' Only Checked and Unchecked are handled, so an Indeterminate state leaves the stored
		' SoundFX value as it was.
		Select Case chkSoundFX.CheckState
			Case System.Windows.Forms.CheckState.Checked
				SaveSetting("BC-Mod Installer", "Settings", "SoundFX", 1)
				gblnSfx_Enabled = True
			Case System.Windows.Forms.CheckState.Unchecked
				SaveSetting("BC-Mod Installer", "Settings", "SoundFX", 0)
				gblnSfx_Enabled = False
		End Select
		
		' The folder is the directory list's selected entry, and it is stored under GamePath or
		' CustomPath by mode, so each mode keeps its own remembered folder.
		strFolder = lstDir.DirList(lstDir.DirListIndex)
		If rdoFolder1.Checked Then
			SaveSetting("BC-Mod Installer", "Settings", "FolderType", "Default")
			SaveSetting("BC-Mod Installer", "Settings", "GamePath", strFolder)
		Else
			SaveSetting("BC-Mod Installer", "Settings", "FolderType", "Custom")
			SaveSetting("BC-Mod Installer", "Settings", "CustomPath", strFolder)
		End If
		SaveSetting("BC-Mod Installer", "Settings", "Transparency", m_strTrans)
		
		' The global path takes the chosen folder in either mode.
		gstrGamePath = strFolder
		
		' This call has no SND_ASYNC, so the form closes only after the completion sound has
		' finished.
		PlaySound(VB6.GetPath & "\Sfx\ModComplete.wav", 0, SND_FILENAME)
		LoadSettings()
		Me.Close()
		
	End Sub
	
	Private Sub frmOptions_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		
		' Any step that fails, such as assigning a path that is not valid to the drive or
		' directory list, is skipped and loading goes on.
		On Error Resume Next
		
		Dim strFolderType As String
		
		frmMainMenu.DefInstance.Panel.Visible = True
		
		LoadOptionsGfx()
		
		' A missing SoundFX key gives 1, which is CheckState.Checked.
		chkSoundFX.CheckState = CShort(GetSetting("BC-Mod Installer", "Settings", "SoundFX", 1))
		
		With DefInstance
			.Top = 185
			.Left = 117
			.Width = VB6.TwipsToPixelsX(6900)
			' The form opens at zero height; Load_Timer grows it afterwards.
			.Height = 0
			.BackColor = System.Drawing.Color.Black
		End With
		
		lstDrive.Drive = gstrGamePath
		lstDir.Path = gstrGamePath
		strFolderType = GetSetting("BC-Mod Installer", "Settings", "FolderType", "Default")
		If strFolderType = "Default" Then
			rdoFolder1.Checked = True
			lblFolder.Text = "EXTRACT TO DEFAULT BC FOLDER"
		Else
			rdoFolder2.Checked = True
			lblFolder.Text = "EXTRACT TO CUSTOM FOLDER"
		End If
		
		m_strTrans = GetSetting("BC-Mod Installer", "Settings", "Transparency", "0")
		lblTransPercent.Text = m_strTrans & "% TRANSPARENCY"
		' The bar is 1.86 pixels per percent, so 50 gives 93 and 90 gives 167.4.
		lblTransparency.Width = CDbl(m_strTrans) * 1.86
		
		gstrForm = "Options"
		
	End Sub
	
	Private Sub frmOptions_Closed(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Closed
		
		frmMainMenu.DefInstance.lblTitle.Text = "MAIN MENU"
		frmMainMenu.DefInstance.lblOptions.Enabled = True
		frmMainMenu.DefInstance.Enabled = True
		' The stored value is used rather than m_strTrans, so a stored 30 gives an opacity of 0.7
		' whatever was scrolled without saving.
		frmMain.DefInstance.Opacity = ((100 - CDbl(GetSetting("BC-Mod Installer", "Settings", "Transparency", "0"))) / 100)
		gstrForm = ""
		frmMainMenu.DefInstance.Panel.Visible = False
		
	End Sub
	
	Private Sub Load_Timer_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Load_Timer.Tick
		' Adds 150 twips per tick while the height is under 5055, then sets it to 5065 and stops
		' the timer.
		If VB6.PixelsToTwipsY(DefInstance.Height) < 5055 Then
			DefInstance.Height = VB6.TwipsToPixelsY(VB6.PixelsToTwipsY(DefInstance.Height) + 150)
		Else
			DefInstance.Height = VB6.TwipsToPixelsY(5065)
			Load_Timer.Enabled = False
		End If
	End Sub

	Private Sub lstDir_Change(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lstDir.Change
		modBCMI.PlaySound(VB6.GetPath & "\Sfx\Click.wav", 0, SND_FILENAME Or SND_NOSTOP Or SND_ASYNC)
	End Sub
	
	Private Sub lstDrive_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lstDrive.SelectedIndexChanged
		
		On Error Resume Next
		
		modBCMI.PlaySound(VB6.GetPath & "\Sfx\Click.wav", 0, SND_FILENAME Or SND_NOSTOP Or SND_ASYNC)
		' Takes the first two characters of the drive entry, such as "c:", and opens the directory
		' list at that drive's root; On Error Resume Next skips a drive that cannot be read.
		lstDir.Path = VB.Left(lstDrive.Drive, 2) & "\"
		
	End Sub

	Private Sub rdoFolder1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdoFolder1.CheckedChanged
		
		modBCMI.PlaySound(VB6.GetPath & "\Sfx\Click.wav", 0, SND_FILENAME Or SND_NOSTOP Or SND_ASYNC)
		' In default mode the folder lists are locked and dimmed so the stored GamePath is used.
		lstDir.Enabled = False
		lstDrive.Enabled = False
		lstDir.BackColor = System.Drawing.Color.FromArgb(40, 0, 0)
		lstDrive.BackColor = System.Drawing.Color.FromArgb(40, 0, 0)

		Dim strFolder As String
		strFolder = GetSetting("BC-Mod Installer", "Settings", "GamePath", "C:\")
		
		' Only an explicitly stored empty path lands here, since a missing key yields "C:\". The
		' custom folder is forced, with its own label, and the default option is disabled.
		If strFolder = "" Then
			' Checking the custom option runs its handler, which unlocks the lists and loads
			' CustomPath. Disabling this option then raises EnabledChanged and its message, and
			' Exit Sub keeps the custom label.
			rdoFolder2.Checked = True
			rdoFolder1.Enabled = False
			Exit Sub
		Else
			lstDrive.Drive = strFolder
			lstDir.Path = strFolder
		End If
		
		lblFolder.Text = "EXTRACT TO DEFAULT BC FOLDER"
		
	End Sub
	
	Private Sub rdoFolder1_EnabledChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdoFolder1.EnabledChanged
		' Runs on any change to Enabled; the only change made in this form is the disabling in
		' rdoFolder1_CheckedChanged.
		MsgBox("BC is not installed on your System!  Please resinstall your game!!!", MsgBoxStyle.Exclamation, "Game not Found...")
	End Sub
	
	Private Sub rdoFolder2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdoFolder2.CheckedChanged
		
		lstDir.Enabled = True
		lstDrive.Enabled = True
		lstDir.BackColor = System.Drawing.Color.Black
		lstDrive.BackColor = System.Drawing.Color.Black

		Dim CFolder As String
		' A missing CustomPath falls back to "C:\".
		CFolder = GetSetting("BC-Mod Installer", "Settings", "CustomPath", "C:\")
		
		lstDrive.Drive = CFolder
		lstDir.Path = CFolder
		
		lblFolder.Text = "EXTRACT TO CUSTOM FOLDER"
		
	End Sub
	
	Private Sub lblLeft_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lblLeft.MouseDown
		
		' Holding a value of 90 would make the first tick's bound check stop at once, so it is
		' nudged to 89 before leftward scrolling starts.
		Scroll_Timer.Enabled = True

		If m_strTrans = 90 Then
			m_strTrans = 89
		End If

		m_strDirect = "Left"
		
	End Sub
	
	Private Sub lblLeft_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lblLeft.MouseUp
		
		modBCMI.PlaySound(VB6.GetPath & "\Sfx\Click.wav", 0, SND_FILENAME Or SND_NOSTOP Or SND_ASYNC)
		' Releasing the arrow stops the stepping; the current value stays applied to frmMain but
		' is stored only by Save.
		Scroll_Timer.Enabled = False
		
	End Sub
	
	Private Sub lblRight_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lblRight.MouseDown
	
		Scroll_Timer.Enabled = True
		
		' Same nudge at the low end: a value of 0 becomes 1 so the first tick does not fail the "<
		' 1" check.
		If m_strTrans = 0 Then
			m_strTrans = 1
		End If
		
		m_strDirect = "Right"
		
	End Sub
	
	Private Sub lblRight_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lblRight.MouseUp
		
		modBCMI.PlaySound(VB6.GetPath & "\Sfx\Click.wav", 0, SND_FILENAME Or SND_NOSTOP Or SND_ASYNC)
		Scroll_Timer.Enabled = False
		
	End Sub
	
	Private Sub Scroll_Timer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Scroll_Timer.Tick
		' Holding right from 88 gives 89 and then 90, and the next tick sees 90, beeps without
		' SND_ASYNC and stops the timer. So 90 is the highest reachable value and 0 the lowest.
		If CDbl(m_strTrans) < 1 Or CDbl(m_strTrans) >= 90 Then
			modBCMI.PlaySound(VB6.GetPath & "\Sfx\ErrorBeep.wav", 0, SND_FILENAME Or SND_NOSTOP)
			Scroll_Timer.Enabled = False
		Else
			modBCMI.PlaySound(VB6.GetPath & "\Sfx\Scroll.wav", 0, SND_FILENAME Or SND_NOSTOP Or SND_ASYNC)
			Select Case m_strDirect
				Case "Left"
					' The numeric result is turned back into the string field by implicit
					' conversion.
					m_strTrans = CDbl(m_strTrans) - 1
				Case "Right"
					m_strTrans = CDbl(m_strTrans) + 1
			End Select
			
			lblTransparency.Width = CDbl(m_strTrans) * 1.86
			lblTransPercent.Text = m_strTrans & "% TRANSPARENCY"
			
			' The change is applied live; for example, 25 gives an opacity of 0.75.
			frmMain.DefInstance.Opacity = ((100 - CDbl(m_strTrans)) / 100)
					
		End If
	End Sub

End Class
