Option Strict Off
Option Explicit On
Friend Class frmAbout

	Public Sub New()
		MyBase.New()
		' A form becomes the shared default only while none exists; DefInstance's getter sets
		' m_InitializingDefInstance so its own new instance registers here, and otherwise only the
		' entry point's declaring type claims the slot, any reflection failure being swallowed and
		' leaving it empty.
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

    Public Shared Property DefInstance() As frmAbout
        Get
            ' A closed (disposed) default form is replaced on the next access, so callers of
            ' DefInstance get a live form even after the about screen has been shut.
            If m_vb6FormDefInstance Is Nothing OrElse m_vb6FormDefInstance.IsDisposed Then
                m_InitializingDefInstance = True
                m_vb6FormDefInstance = New frmAbout()
                m_InitializingDefInstance = False
            End If
            DefInstance = m_vb6FormDefInstance
        End Get
        Set(ByVal Value As frmAbout)
            m_vb6FormDefInstance = Value
        End Set
    End Property
    Private Shared m_vb6FormDefInstance As frmAbout
    Private Shared m_InitializingDefInstance As Boolean

	Private Sub frmAbout_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
		' The title comes from the assembly's AssemblyTitle attribute and the version from the
		' shared gstrVersion, both read on each load.
		lblTitle.Text = CType(System.Attribute.GetCustomAttribute(GetType(frmAbout).Assembly, GetType(System.Reflection.AssemblyTitleAttribute)), System.Reflection.AssemblyTitleAttribute).Title
		lblVersion.Text = gstrVersion
	End Sub

	''' <summary>
	''' A click on the form or either label closes it.
	''' </summary>
	Private Sub frmAbout_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Click, lblTitle.Click, lblVersion.Click
		Me.Close()
	End Sub
End Class
