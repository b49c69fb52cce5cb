Option Strict Off
Option Explicit On
Friend Class frmHelp

	Public Sub New()
		MyBase.New()
		If m_vb6FormDefInstance Is Nothing Then
			If m_InitializingDefInstance Then
				m_vb6FormDefInstance = Me
			Else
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

    Public Shared Property DefInstance() As frmHelp
        Get
            If m_vb6FormDefInstance Is Nothing OrElse m_vb6FormDefInstance.IsDisposed Then
                m_InitializingDefInstance = True
                m_vb6FormDefInstance = New frmHelp()
                m_InitializingDefInstance = False
            End If
            DefInstance = m_vb6FormDefInstance
        End Get
        Set(ByVal Value As frmHelp)
            m_vb6FormDefInstance = Value
        End Set
    End Property
    Private Shared m_vb6FormDefInstance As frmHelp
    Private Shared m_InitializingDefInstance As Boolean

	Private Sub lblWeb_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblWeb.Click
		' Under Mono the Declare's copy-back of a vbNullString argument throws once the shell has the
		' request; the request is made all the same.
		On Error Resume Next
		GotoWeb()
	End Sub

	Private Sub lblEmail_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblEmail.Click
		' As in lblWeb_Click.
		On Error Resume Next
		SendEmail()
	End Sub

	Private Sub lblClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblClose.Click
		Me.Close()
	End Sub
End Class
