Partial Class frmMain
	'Form overrides dispose to clean up the component list.
	Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Public WithEvents PanelTop As System.Windows.Forms.Panel
	Public WithEvents PanelBottom As System.Windows.Forms.Panel
	Public WithEvents PanelLeft As System.Windows.Forms.Panel
	Public WithEvents PanelRight As System.Windows.Forms.Panel
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Me.PanelTop = New System.Windows.Forms.Panel
		Me.PanelBottom = New System.Windows.Forms.Panel
		Me.PanelLeft = New System.Windows.Forms.Panel
		Me.PanelRight = New System.Windows.Forms.Panel
		Me.SuspendLayout()
		'
		'PanelTop
		'
		Me.PanelTop.BackColor = System.Drawing.Color.Black
		Me.PanelTop.Location = New System.Drawing.Point(0, -15)
		Me.PanelTop.Name = "PanelTop"
		Me.PanelTop.Size = New System.Drawing.Size(730, 20)
		Me.PanelTop.TabIndex = 0
		'
		'PanelBottom
		'
		Me.PanelBottom.BackColor = System.Drawing.Color.Black
		Me.PanelBottom.Location = New System.Drawing.Point(0, 575)
		Me.PanelBottom.Name = "PanelBottom"
		Me.PanelBottom.Size = New System.Drawing.Size(730, 20)
		Me.PanelBottom.TabIndex = 1
		'
		'PanelLeft
		'
		Me.PanelLeft.BackColor = System.Drawing.Color.Black
		Me.PanelLeft.Location = New System.Drawing.Point(-10, 0)
		Me.PanelLeft.Name = "PanelLeft"
		Me.PanelLeft.Size = New System.Drawing.Size(15, 580)
		Me.PanelLeft.TabIndex = 2
		'
		'PanelRight
		'
		Me.PanelRight.BackColor = System.Drawing.Color.Black
		Me.PanelRight.Location = New System.Drawing.Point(725, 0)
		Me.PanelRight.Name = "PanelRight"
		Me.PanelRight.Size = New System.Drawing.Size(15, 580)
		Me.PanelRight.TabIndex = 3
		'
		'frmMain
		'
		Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(128, Byte), Integer))
		Me.ClientSize = New System.Drawing.Size(730, 580)
		Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.PanelTop, Me.PanelBottom, Me.PanelLeft, Me.PanelRight})
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
		Me.IsMdiContainer = True
		Me.Name = "frmMain"
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "BC-Mod Installer"
		Me.ResumeLayout(False)
	End Sub
End Class
