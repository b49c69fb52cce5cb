Partial Class dlgYesNoAll
	Inherits System.Windows.Forms.Form

	'Form overrides dispose to clean up the component list.
	Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
		If disposing Then
			If Not components Is Nothing Then components.Dispose()
		End If
		MyBase.Dispose(disposing)
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer

    Friend WithEvents imgTitle As System.Windows.Forms.PictureBox
    Friend WithEvents Load_Timer As System.Windows.Forms.Timer
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents lblYesToAll As System.Windows.Forms.Label
    Friend WithEvents lblYes As System.Windows.Forms.Label
	Friend WithEvents lblNoToAll As System.Windows.Forms.Label
	Friend WithEvents lblNo As System.Windows.Forms.Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.lblYesToAll = New System.Windows.Forms.Label
        Me.lblYes = New System.Windows.Forms.Label
        Me.lblNo = New System.Windows.Forms.Label
        Me.lblNoToAll = New System.Windows.Forms.Label
        Me.lblTitle = New System.Windows.Forms.Label
        Me.Load_Timer = New System.Windows.Forms.Timer(Me.components)
        Me.imgTitle = New System.Windows.Forms.PictureBox
        Me.SuspendLayout()
        '
        'lblYesToAll
        '
        Me.lblYesToAll.BackColor = System.Drawing.Color.Transparent
        Me.lblYesToAll.Font = New System.Drawing.Font("Swiss911 XCm BT", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblYesToAll.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblYesToAll.Location = New System.Drawing.Point(24, 80)
        Me.lblYesToAll.Name = "lblYesToAll"
        Me.lblYesToAll.Size = New System.Drawing.Size(97, 30)
        Me.lblYesToAll.TabIndex = 0
        Me.lblYesToAll.Text = "YES TO ALL"
        Me.lblYesToAll.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblYes
        '
        Me.lblYes.BackColor = System.Drawing.Color.Transparent
        Me.lblYes.Font = New System.Drawing.Font("Swiss911 XCm BT", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblYes.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblYes.Location = New System.Drawing.Point(128, 80)
        Me.lblYes.Name = "lblYes"
        Me.lblYes.Size = New System.Drawing.Size(97, 30)
        Me.lblYes.TabIndex = 1
        Me.lblYes.Text = "YES"
        Me.lblYes.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblNo
        '
        Me.lblNo.BackColor = System.Drawing.Color.Transparent
        Me.lblNo.Font = New System.Drawing.Font("Swiss911 XCm BT", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNo.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblNo.Location = New System.Drawing.Point(232, 80)
        Me.lblNo.Name = "lblNo"
        Me.lblNo.Size = New System.Drawing.Size(97, 30)
        Me.lblNo.TabIndex = 2
        Me.lblNo.Text = "NO"
        Me.lblNo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblNoToAll
        '
        Me.lblNoToAll.BackColor = System.Drawing.Color.Transparent
        Me.lblNoToAll.Font = New System.Drawing.Font("Swiss911 XCm BT", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNoToAll.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblNoToAll.Location = New System.Drawing.Point(336, 80)
        Me.lblNoToAll.Name = "lblNoToAll"
        Me.lblNoToAll.Size = New System.Drawing.Size(97, 30)
        Me.lblNoToAll.TabIndex = 3
        Me.lblNoToAll.Text = "NO TO ALL"
        Me.lblNoToAll.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblTitle
        '
        Me.lblTitle.BackColor = System.Drawing.Color.Transparent
        Me.lblTitle.Font = New System.Drawing.Font("Swiss911 XCm BT", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitle.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblTitle.Location = New System.Drawing.Point(8, 16)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(448, 48)
        Me.lblTitle.TabIndex = 4
        Me.lblTitle.Text = "TITLE TEXT FOR DIALOG"
        Me.lblTitle.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Load_Timer
        '
        Me.Load_Timer.Enabled = True
        Me.Load_Timer.Interval = 10
        '
        'imgTitle
        '
        Me.imgTitle.Name = "imgTitle"
        Me.imgTitle.Size = New System.Drawing.Size(464, 80)
        Me.imgTitle.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.imgTitle.TabIndex = 5
        Me.imgTitle.TabStop = False
        '
        'dlgYesNoAll
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.Black
        Me.ClientSize = New System.Drawing.Size(464, 112)
        Me.ControlBox = False
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.lblTitle, Me.lblNoToAll, Me.lblNo, Me.lblYes, Me.lblYesToAll, Me.imgTitle})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "dlgYesNoAll"
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.TransparencyKey = System.Drawing.Color.Silver
        Me.ResumeLayout(False)

    End Sub
End Class
