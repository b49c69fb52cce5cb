' A four-choice dialog. It fades in, highlights its four label buttons on hover, can be dragged by
' its body, and writes the chosen answer to the shared gstrAnswer before closing. Load sets
' opacity to zero, starts Load_Timer, loads the graphics, sets the default answer and positions
' the dialog against frmMain. The timer then raises opacity until the form is opaque. The load,
' timer and drag code work through DefInstance rather than Me.
Option Strict Off
Option Explicit On
Friend Class dlgYesNoAll

	Private m_MouseMove As Boolean
	Private m_MouseDownX As Integer
	Private m_MouseDownY As Integer
	Public Sub New()
		MyBase.New()
		' The first instance becomes the default instance only while DefInstance itself is
		' building it, or when this form's type declares the assembly's entry point.
		If m_vb6FormDefInstance Is Nothing Then
			If m_InitializingDefInstance Then
				m_vb6FormDefInstance = Me
			Else
				' Any failure while reading the entry point is swallowed, so construction still
				' finishes.
				Try
					'For the start-up form, the first instance created is the default instance.
					If System.Reflection.Assembly.GetExecutingAssembly.EntryPoint.DeclaringType Is Me.GetType Then
						m_vb6FormDefInstance = Me
					End If
				Catch
				End Try
			End If
		End If
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub

    Public Shared Property DefInstance() As dlgYesNoAll
        Get
            ' A missing or disposed default instance, for example one that was closed, is rebuilt
            ' here. The flag makes the constructor adopt the new form as the default.
            If m_vb6FormDefInstance Is Nothing OrElse m_vb6FormDefInstance.IsDisposed Then
                m_InitializingDefInstance = True
                m_vb6FormDefInstance = New dlgYesNoAll()
                m_InitializingDefInstance = False
            End If
            DefInstance = m_vb6FormDefInstance
        End Get
        Set(ByVal Value As dlgYesNoAll)
            m_vb6FormDefInstance = Value
        End Set
    End Property
    Private Shared m_vb6FormDefInstance As dlgYesNoAll
    Private Shared m_InitializingDefInstance As Boolean

    Private Sub Load_Timer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Load_Timer.Tick
        ' Each tick adds 0.03, so it takes about 34 ticks for opacity to reach 1, starting from
        ' the 0 set in Load.
        Me.Opacity += 0.03

        If Me.Opacity >= 1 Then
            dlgYesNoAll.DefInstance.Refresh()
            dlgYesNoAll.DefInstance.Update()
            ' The timer stops only once full opacity is reached.
            Load_Timer.Enabled = False
        End If
    End Sub

    Private Sub lblYesToAll_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblYesToAll.MouseEnter
		' Each label's enter and leave pair passes that label's name to the shared on and off
		' highlight routines.
		Call dlgYesNoAll_ButtonOn("lblYesToAll")
	End Sub

	Private Sub lblYesToAll_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblYesToAll.MouseLeave
		Call dlgYesNoAll_ButtonOff("lblYesToAll")
	End Sub

	Private Sub lblYes_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblYes.MouseEnter
		Call dlgYesNoAll_ButtonOn("lblYes")
	End Sub

	Private Sub lblYes_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblYes.MouseLeave
		Call dlgYesNoAll_ButtonOff("lblYes")
	End Sub

	Private Sub lblNo_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblNo.MouseEnter
		Call dlgYesNoAll_ButtonOn("lblNo")
	End Sub

	Private Sub lblNo_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblNo.MouseLeave
		Call dlgYesNoAll_ButtonOff("lblNo")
	End Sub

	Private Sub lblNoToAll_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblNoToAll.MouseEnter
		Call dlgYesNoAll_ButtonOn("lblNoToAll")
	End Sub

	Private Sub lblNoToAll_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblNoToAll.MouseLeave
		Call dlgYesNoAll_ButtonOff("lblNoToAll")
	End Sub

	Private Sub lblYesToAll_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblYesToAll.Click
		' Each click stores its answer text and closes the dialog. Closing any other way leaves
		' the "No" set in Load.
		gstrAnswer = "YesToAll"
		Me.Close()
	End Sub

	Private Sub lblYes_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblYes.Click
		gstrAnswer = "Yes"
		Me.Close()
	End Sub

	Private Sub lblNo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblNo.Click
		gstrAnswer = "No"
		Me.Close()
	End Sub

	Private Sub lblNoToAll_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblNoToAll.Click
		gstrAnswer = "NoToAll"
		Me.Close()
	End Sub

	Private Sub dlgYesNoAll_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseDown
		' Records where the press landed inside the form so that later moves keep that offset.
		m_MouseDownX = e.X
		m_MouseDownY = e.Y
		m_MouseMove = True
	End Sub

	Private Sub dlgYesNoAll_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseUp
		m_MouseMove = False
	End Sub

	Private Sub dlgYesNoAll_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseMove
		Dim NewLoc As System.Drawing.Point

		If m_MouseMove = True Then
			' Worked example: the form is at X=100 and was pressed at e.X=20. If the mouse is now
			' at e.X=35, the form moves to X=115.
			NewLoc.X = dlgYesNoAll.DefInstance.Location.X + (e.X - m_MouseDownX)
			NewLoc.Y = dlgYesNoAll.DefInstance.Location.Y + (e.Y - m_MouseDownY)
			dlgYesNoAll.DefInstance.Location = NewLoc
		End If
	End Sub

	Private Sub dlgYesNoAll_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
		dlgYesNoAll.DefInstance.Opacity = 0
		Load_Timer.Enabled = True

		Call LoadYesNoAllGfx()
		' The answer defaults to "No" until a label is clicked.
		gstrAnswer = "No"
        ' Places the dialog at a fixed offset of 118 by 299 from frmMain's top-left corner.
        dlgYesNoAll.DefInstance.Left = frmMain.DefInstance.Left + 118
        dlgYesNoAll.DefInstance.Top = frmMain.DefInstance.Top + 299
	End Sub
End Class
