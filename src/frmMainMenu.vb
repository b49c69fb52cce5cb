' Main menu screen, shown as an MDI child of frmMain, that routes the user to the options and
' packager sections and animates a row of random digits. Each section's click handler sets the
' shared gstrForm string. The timer and the mouse-down handler read gstrForm to pick which form's
' label blinks or is brought to the front. Dragging anywhere on this form moves the frmMain
' window. DefInstance lazily creates and caches one default instance.
Option Strict Off
Option Explicit On

Imports Microsoft.VisualBasic.Compatibility.VB6

Friend Class frmMainMenu
	Inherits System.Windows.Forms.Form
	
	Private Shared m_vb6FormDefInstance As frmMainMenu
	''' <summary>
	''' True only while the DefInstance getter runs New, so the constructor knows to record itself
	''' as the default instance.
	''' </summary>
	Private Shared m_InitializingDefInstance As Boolean
	
	''' <summary>
	''' Drag state: set by MouseDown, cleared by MouseUp and read by MouseMove. The X and Y fields
	''' hold the grab point in this form's client coordinates.
	''' </summary>
	Public m_MouseMove As Boolean
	Public m_MouseDownX As Integer
	Public m_MouseDownY As Integer
	''' <summary>
	''' Flips on every timer tick. When it is True, the next tick shows the blinking label, so one
	''' blink cycle lasts two ticks.
	''' </summary>
	Public m_blnFlash As Boolean
	
	Public Sub New()
		MyBase.New()
		' An instance that is not built through DefInstance becomes the default only if this class
		' declares the program's entry point. Any reflection failure is ignored.
		If m_vb6FormDefInstance Is Nothing Then
			If m_InitializingDefInstance Then
				m_vb6FormDefInstance = Me
			Else
				Try
					If System.Reflection.Assembly.GetExecutingAssembly.EntryPoint.DeclaringType Is Me.GetType Then
						m_vb6FormDefInstance = Me
					End If
				Catch
				End Try
			End If
		End If
		InitializeComponent()
		' Reading frmMain.DefInstance creates that form if needed, so the parent exists before it
		' is shown.
		Me.MdiParent = frmMain.DefInstance
		frmMain.DefInstance.Show()
	End Sub
	
	Public Shared Property DefInstance() As frmMainMenu
		Get
			' A closed (disposed) form is replaced by a fresh one rather than being returned.
			If m_vb6FormDefInstance Is Nothing OrElse m_vb6FormDefInstance.IsDisposed Then
				m_InitializingDefInstance = True
				m_vb6FormDefInstance = New frmMainMenu()
				m_InitializingDefInstance = False
			End If
			DefInstance = m_vb6FormDefInstance
		End Get
		Set(ByVal Value As frmMainMenu)
			m_vb6FormDefInstance = Value
		End Set
	End Property
	
	Private Sub Digits_Timer_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Digits_Timer.Tick
		Dim x As Integer
		Dim y As Short
		Dim blnMove As Boolean
		
		Randomize()
		' Works on the seven digit labels, indices 0 to 6. Rnd returns values in [0,1), so Int(2 *
		' Rnd) is 0 or 1, giving each label a one-in-two chance of changing.
		For y = 0 To 6
			blnMove = CBool(Int(2 * Rnd))
			If blnMove = True Then
				' CInt rounds, so x falls from 1 (Rnd = 0) up to 1000000 (Rnd near 1).
				x = CInt((999999 * Rnd) + 1)
				lblDigits(y).Text = CStr(x)
				' The beep is tied only to label 0 changing. SND_NOSTOP keeps it from cutting off
				' a sound that is already playing.
				If y = 0 Then PlaySound(Support.GetPath & "\Sfx\BackgroundBeep.wav", 0, SND_FILENAME Or SND_NOSTOP Or SND_ASYNC)
			End If
		Next y
		' An empty gstrForm means no section is open yet, so the menu's own status label blinks.
		If m_blnFlash = True Then
			If gstrForm = "" Then lblStatus.Visible = True
			If gstrForm = "Packager" Then frmPackager.DefInstance.lblStatus.Visible = True
			If gstrForm = "Options" Then frmOptions.DefInstance.lblFolder.Visible = True
			m_blnFlash = False
		Else
			If gstrForm = "" Then lblStatus.Visible = False
			If gstrForm = "Packager" Then frmPackager.DefInstance.lblStatus.Visible = False
			If gstrForm = "Options" Then frmOptions.DefInstance.lblFolder.Visible = False
			m_blnFlash = True
		End If
	End Sub
	
	Private Sub frmMainMenu_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		' Errors in sizing or in LoadMainGfx are skipped silently, and loading carries on.
		On Error Resume Next
		frmMainMenu.DefInstance.Width = 723
		frmMainMenu.DefInstance.Height = 573
		Call LoadMainGfx()
	End Sub
	
	Private Sub imgLogo_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles imgLogo.Click
		frmAbout.DefInstance.ShowDialog()
	End Sub
	
	Private Sub lblExit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lblExit.Click
		Panel.Visible = False
		' Played without SND_ASYNC, so the shutdown sound finishes before End terminates the
		' program.
		PlaySound(Support.GetPath & "\Sfx\ShutDown.wav", 0, SND_FILENAME)
		End
	End Sub
	
	Private Sub lblExit_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblExit.MouseEnter
		Call frmMainMenu_ButtonOn("lblExit")
	End Sub
	
	Private Sub lblExit_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblExit.MouseLeave
		Call frmMainMenu_ButtonOff("lblExit")
	End Sub
	
	Private Sub lblMinimize_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lblMinimize.Click
		' Asynchronous, so the window minimizes without waiting for the sound.
		PlaySound(Support.GetPath & "\Sfx\ErrorBeep.wav", 0, SND_FILENAME Or SND_ASYNC)
		frmMain.DefInstance.WindowState = System.Windows.Forms.FormWindowState.Minimized
		Panel.Visible = False
	End Sub
	
	Private Sub lblMinimize_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblMinimize.MouseEnter
		Call frmMainMenu_ButtonOn("lblMinimize")
	End Sub
	
	Private Sub lblMinimize_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblMinimize.MouseLeave
		Call frmMainMenu_ButtonOff("lblMinimize")
	End Sub
	
	Private Sub lblHelp_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lblHelp.Click
		frmHelp.DefInstance.ShowDialog()
	End Sub
	
	Private Sub lblHelp_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblHelp.MouseEnter
		Call frmMainMenu_ButtonOn("lblHelp")
	End Sub
	
	Private Sub lblHelp_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblHelp.MouseLeave
		Call frmMainMenu_ButtonOff("lblHelp")
	End Sub
	
	Private Sub lblOptions_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lblOptions.Click
		PlaySound(Support.GetPath & "\Sfx\Execute.wav", 0, SND_FILENAME Or SND_ASYNC)
		frmMainMenu.DefInstance.lblTitle.Text = "OPTIONS"
		frmOptions.DefInstance.Show()
		frmOptions.DefInstance.BringToFront()
		' Set after the form is shown. From here on, the timer blinks this section's label and
		' mouse-down raises this form.
		gstrForm = "Options"
	End Sub
	
	Private Sub lblOptions_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblOptions.MouseEnter
		Call frmMainMenu_ButtonOn("lblOptions")
	End Sub
	
	Private Sub lblOptions_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblOptions.MouseLeave
		Call frmMainMenu_ButtonOff("lblOptions")
	End Sub
	
	Private Sub lblInstall_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lblInstall.Click
		PlaySound(Support.GetPath & "\Sfx\Execute.wav", 0, SND_FILENAME Or SND_ASYNC)
		frmMainMenu.DefInstance.lblTitle.Text = "BC-MOD"
		frmPackager.DefInstance.Show()
		frmPackager.DefInstance.BringToFront()
		gstrForm = "Packager"
	End Sub
	
	Private Sub lblInstall_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblInstall.MouseEnter
		Call frmMainMenu_ButtonOn("lblInstall")
	End Sub
	
	Private Sub lblInstall_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblInstall.MouseLeave
		Call frmMainMenu_ButtonOff("lblInstall")
	End Sub
	
	Private Sub frmMainMenu_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseDown
		m_MouseDownX = e.X
		m_MouseDownY = e.Y
		m_MouseMove = True
		' Clicking the menu background would cover the open section, so that form is brought back
		' to the front and Panel is shown again.
		If gstrForm = "Packager" Then
			frmPackager.DefInstance.BringToFront()
			Panel.Visible = True
		End If
		
		If gstrForm = "Options" Then
			frmOptions.DefInstance.BringToFront()
			Panel.Visible = True
		End If
	End Sub
	
	Private Sub frmMainMenu_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseUp
		m_MouseMove = False
	End Sub
	
	
	Private Sub frmMainMenu_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseMove
		Dim LP As Point
		Dim NP As Point
		
		If m_MouseMove = True Then
			LP = frmMain.DefInstance.Location
			' Offsets are measured from the grab point. For example, with a grab at (100,20) and
			' the pointer now at (110,25), frmMain moves by (10,5). Because this form moves with
			' its parent, the pointer ends up at the grab point again.
			NP.X = LP.X + (e.X - m_MouseDownX)
			NP.Y = LP.Y + (e.Y - m_MouseDownY)
			frmMain.DefInstance.Location = NP
		End If
	End Sub
End Class
