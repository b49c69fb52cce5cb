Partial Class frmOptions
#Region "Windows Form Designer generated code "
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
		Me.MdiParent = frmMain.DefInstance
		frmMain.DefInstance.Show()
	End Sub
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
	Public ToolTip1 As System.Windows.Forms.ToolTip
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.chkSoundFX = New System.Windows.Forms.CheckBox
        Me.Load_Timer = New System.Windows.Forms.Timer(Me.components)
        Me.lstDir = New Microsoft.VisualBasic.Compatibility.VB6.DirListBox
        Me.lstDrive = New Microsoft.VisualBasic.Compatibility.VB6.DriveListBox
        Me.lblExit = New System.Windows.Forms.Label
        Me.lblSave = New System.Windows.Forms.Label
        Me._imgBoxL_1 = New System.Windows.Forms.PictureBox
        Me._imgBoxR_1 = New System.Windows.Forms.PictureBox
        Me._imgBoxR_0 = New System.Windows.Forms.PictureBox
        Me._imgBoxL_0 = New System.Windows.Forms.PictureBox
        Me.lblFolder = New System.Windows.Forms.Label
        Me._imgBorder_0 = New System.Windows.Forms.PictureBox
        Me.imgCommandBorder = New System.Windows.Forms.PictureBox
        Me.imgLongLabel = New System.Windows.Forms.PictureBox
        Me._imgBorder_1 = New System.Windows.Forms.PictureBox
        Me._imgBorder_2 = New System.Windows.Forms.PictureBox
        Me.imgBorder = New Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray(Me.components)
        Me.imgBoxL = New Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray(Me.components)
        Me.imgBoxR = New Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray(Me.components)
        Me.imgCommand = New Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray(Me.components)
        Me.rdoFolder1 = New System.Windows.Forms.RadioButton
        Me.rdoFolder2 = New System.Windows.Forms.RadioButton
        Me.lblLeft = New System.Windows.Forms.Label
        Me.lblRight = New System.Windows.Forms.Label
        Me.imgTransparency = New System.Windows.Forms.PictureBox
        Me.lblTransparency = New System.Windows.Forms.Label
        Me.lblTransPercent = New System.Windows.Forms.Label
        Me.Scroll_Timer = New System.Windows.Forms.Timer(Me.components)
        CType(Me.imgBorder, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgBoxL, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgBoxR, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgCommand, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'chkSoundFX
        '
        Me.chkSoundFX.BackColor = System.Drawing.Color.Transparent
        Me.chkSoundFX.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkSoundFX.Font = New System.Drawing.Font("Swiss911 XCm BT", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkSoundFX.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.chkSoundFX.Location = New System.Drawing.Point(16, 272)
        Me.chkSoundFX.Name = "chkSoundFX"
        Me.chkSoundFX.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkSoundFX.Size = New System.Drawing.Size(128, 18)
        Me.chkSoundFX.TabIndex = 7
        Me.chkSoundFX.Text = "ENABLE SoundFX!"
        '
        'Load_Timer
        '
        Me.Load_Timer.Enabled = True
        Me.Load_Timer.Interval = 15
        '
        'lstDir
        '
        Me.lstDir.BackColor = System.Drawing.Color.Black
        Me.lstDir.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lstDir.Cursor = System.Windows.Forms.Cursors.Default
        Me.lstDir.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstDir.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.lstDir.IntegralHeight = False
        Me.lstDir.Location = New System.Drawing.Point(16, 48)
        Me.lstDir.Name = "lstDir"
        Me.lstDir.Size = New System.Drawing.Size(424, 112)
        Me.lstDir.TabIndex = 3
        '
        'lstDrive
        '
        Me.lstDrive.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lstDrive.Cursor = System.Windows.Forms.Cursors.Default
        Me.lstDrive.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstDrive.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lstDrive.Location = New System.Drawing.Point(16, 168)
        Me.lstDrive.Name = "lstDrive"
        Me.lstDrive.Size = New System.Drawing.Size(424, 23)
        Me.lstDrive.TabIndex = 2
        '
        'lblExit
        '
        Me.lblExit.BackColor = System.Drawing.Color.Transparent
        Me.lblExit.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblExit.Font = New System.Drawing.Font("Swiss911 XCm BT", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblExit.ForeColor = System.Drawing.Color.Black
        Me.lblExit.ImageAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.lblExit.Location = New System.Drawing.Point(344, 312)
        Me.lblExit.Name = "lblExit"
        Me.lblExit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblExit.Size = New System.Drawing.Size(112, 24)
        Me.lblExit.TabIndex = 6
        Me.lblExit.Text = "    CANCEL"
        Me.lblExit.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblSave
        '
        Me.lblSave.BackColor = System.Drawing.Color.Transparent
        Me.lblSave.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSave.Font = New System.Drawing.Font("Swiss911 XCm BT", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSave.ForeColor = System.Drawing.Color.Black
        Me.lblSave.ImageAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.lblSave.Location = New System.Drawing.Point(344, 288)
        Me.lblSave.Name = "lblSave"
        Me.lblSave.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSave.Size = New System.Drawing.Size(112, 24)
        Me.lblSave.TabIndex = 5
        Me.lblSave.Text = "    SAVE CHANGES"
        Me.lblSave.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '_imgBoxL_1
        '
        Me._imgBoxL_1.Cursor = System.Windows.Forms.Cursors.Default
        Me.imgBoxL.SetIndex(Me._imgBoxL_1, CType(1, Short))
        Me._imgBoxL_1.Location = New System.Drawing.Point(8, 160)
        Me._imgBoxL_1.Name = "_imgBoxL_1"
        Me._imgBoxL_1.Size = New System.Drawing.Size(9, 35)
        Me._imgBoxL_1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me._imgBoxL_1.TabIndex = 14
        Me._imgBoxL_1.TabStop = False
        '
        '_imgBoxR_1
        '
        Me._imgBoxR_1.Cursor = System.Windows.Forms.Cursors.Default
        Me.imgBoxR.SetIndex(Me._imgBoxR_1, CType(1, Short))
        Me._imgBoxR_1.Location = New System.Drawing.Point(440, 160)
        Me._imgBoxR_1.Name = "_imgBoxR_1"
        Me._imgBoxR_1.Size = New System.Drawing.Size(9, 35)
        Me._imgBoxR_1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me._imgBoxR_1.TabIndex = 15
        Me._imgBoxR_1.TabStop = False
        '
        '_imgBoxR_0
        '
        Me._imgBoxR_0.Cursor = System.Windows.Forms.Cursors.Default
        Me.imgBoxR.SetIndex(Me._imgBoxR_0, CType(0, Short))
        Me._imgBoxR_0.Location = New System.Drawing.Point(440, 40)
        Me._imgBoxR_0.Name = "_imgBoxR_0"
        Me._imgBoxR_0.Size = New System.Drawing.Size(9, 120)
        Me._imgBoxR_0.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me._imgBoxR_0.TabIndex = 16
        Me._imgBoxR_0.TabStop = False
        '
        '_imgBoxL_0
        '
        Me._imgBoxL_0.Cursor = System.Windows.Forms.Cursors.Default
        Me.imgBoxL.SetIndex(Me._imgBoxL_0, CType(0, Short))
        Me._imgBoxL_0.Location = New System.Drawing.Point(8, 40)
        Me._imgBoxL_0.Name = "_imgBoxL_0"
        Me._imgBoxL_0.Size = New System.Drawing.Size(9, 120)
        Me._imgBoxL_0.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me._imgBoxL_0.TabIndex = 17
        Me._imgBoxL_0.TabStop = False
        '
        'lblFolder
        '
        Me.lblFolder.BackColor = System.Drawing.Color.Transparent
        Me.lblFolder.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblFolder.Font = New System.Drawing.Font("Swiss911 XCm BT", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFolder.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblFolder.Location = New System.Drawing.Point(16, 8)
        Me.lblFolder.Name = "lblFolder"
        Me.lblFolder.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblFolder.Size = New System.Drawing.Size(424, 24)
        Me.lblFolder.TabIndex = 4
        Me.lblFolder.Text = "CURRENT FOLDER FOR MODIFICATIONS"
        Me.lblFolder.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_imgBorder_0
        '
        Me._imgBorder_0.Cursor = System.Windows.Forms.Cursors.Default
        Me.imgBorder.SetIndex(Me._imgBorder_0, CType(0, Short))
        Me._imgBorder_0.Location = New System.Drawing.Point(8, 216)
        Me._imgBorder_0.Name = "_imgBorder_0"
        Me._imgBorder_0.Size = New System.Drawing.Size(232, 16)
        Me._imgBorder_0.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me._imgBorder_0.TabIndex = 18
        Me._imgBorder_0.TabStop = False
        '
        'imgCommandBorder
        '
        Me.imgCommandBorder.Cursor = System.Windows.Forms.Cursors.Default
        Me.imgCommandBorder.Location = New System.Drawing.Point(245, 213)
        Me.imgCommandBorder.Name = "imgCommandBorder"
        Me.imgCommandBorder.Size = New System.Drawing.Size(241, 126)
        Me.imgCommandBorder.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.imgCommandBorder.TabIndex = 19
        Me.imgCommandBorder.TabStop = False
        '
        'imgLongLabel
        '
        Me.imgLongLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.imgLongLabel.Location = New System.Drawing.Point(8, 0)
        Me.imgLongLabel.Name = "imgLongLabel"
        Me.imgLongLabel.Size = New System.Drawing.Size(440, 39)
        Me.imgLongLabel.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.imgLongLabel.TabIndex = 20
        Me.imgLongLabel.TabStop = False
        '
        '_imgBorder_1
        '
        Me._imgBorder_1.Cursor = System.Windows.Forms.Cursors.Default
        Me.imgBorder.SetIndex(Me._imgBorder_1, CType(1, Short))
        Me._imgBorder_1.Location = New System.Drawing.Point(8, 280)
        Me._imgBorder_1.Name = "_imgBorder_1"
        Me._imgBorder_1.Size = New System.Drawing.Size(232, 16)
        Me._imgBorder_1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me._imgBorder_1.TabIndex = 21
        Me._imgBorder_1.TabStop = False
        '
        '_imgBorder_2
        '
        Me._imgBorder_2.BackColor = System.Drawing.Color.Transparent
        Me._imgBorder_2.Cursor = System.Windows.Forms.Cursors.Default
        Me.imgBorder.SetIndex(Me._imgBorder_2, CType(2, Short))
        Me._imgBorder_2.Location = New System.Drawing.Point(8, 248)
        Me._imgBorder_2.Name = "_imgBorder_2"
        Me._imgBorder_2.Size = New System.Drawing.Size(232, 16)
        Me._imgBorder_2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me._imgBorder_2.TabIndex = 22
        Me._imgBorder_2.TabStop = False
        '
        'rdoFolder1
        '
        Me.rdoFolder1.BackColor = System.Drawing.Color.Transparent
        Me.rdoFolder1.Font = New System.Drawing.Font("Swiss911 XCm BT", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdoFolder1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.rdoFolder1.Location = New System.Drawing.Point(16, 208)
        Me.rdoFolder1.Name = "rdoFolder1"
        Me.rdoFolder1.Size = New System.Drawing.Size(120, 18)
        Me.rdoFolder1.TabIndex = 24
        Me.rdoFolder1.Text = "DEFAULT FOLDER"
        '
        'rdoFolder2
        '
        Me.rdoFolder2.BackColor = System.Drawing.Color.Transparent
        Me.rdoFolder2.Font = New System.Drawing.Font("Swiss911 XCm BT", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdoFolder2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.rdoFolder2.Location = New System.Drawing.Point(16, 240)
        Me.rdoFolder2.Name = "rdoFolder2"
        Me.rdoFolder2.Size = New System.Drawing.Size(120, 18)
        Me.rdoFolder2.TabIndex = 25
        Me.rdoFolder2.Text = "CUSTOM FOLDER"
        '
        'lblLeft
        '
        Me.lblLeft.Location = New System.Drawing.Point(8, 312)
        Me.lblLeft.Name = "lblLeft"
        Me.lblLeft.Size = New System.Drawing.Size(16, 16)
        Me.lblLeft.TabIndex = 26
        '
        'lblRight
        '
        Me.lblRight.Location = New System.Drawing.Point(224, 312)
        Me.lblRight.Name = "lblRight"
        Me.lblRight.Size = New System.Drawing.Size(16, 16)
        Me.lblRight.TabIndex = 27
        '
        'imgTransparency
        '
        Me.imgTransparency.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.imgTransparency.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.imgTransparency.Location = New System.Drawing.Point(16, 304)
        Me.imgTransparency.Name = "imgTransparency"
        Me.imgTransparency.Size = New System.Drawing.Size(216, 32)
        Me.imgTransparency.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.imgTransparency.TabIndex = 28
        Me.imgTransparency.TabStop = False
        '
        'lblTransparency
        '
        Me.lblTransparency.BackColor = System.Drawing.Color.MidnightBlue
        Me.lblTransparency.Location = New System.Drawing.Point(30, 310)
        Me.lblTransparency.Name = "lblTransparency"
        Me.lblTransparency.Size = New System.Drawing.Size(186, 20)
        Me.lblTransparency.TabIndex = 29
        '
        'lblTransPercent
        '
        Me.lblTransPercent.BackColor = System.Drawing.Color.Transparent
        Me.lblTransPercent.Font = New System.Drawing.Font("Swiss911 XCm BT", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTransPercent.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblTransPercent.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.lblTransPercent.Location = New System.Drawing.Point(64, 296)
        Me.lblTransPercent.Name = "lblTransPercent"
        Me.lblTransPercent.Size = New System.Drawing.Size(120, 18)
        Me.lblTransPercent.TabIndex = 30
        Me.lblTransPercent.Text = "0% TRANSPARENT"
        Me.lblTransPercent.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'Scroll_Timer
        '
        Me.Scroll_Timer.Interval = 50
        '
        'frmOptions
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(468, 352)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.lblExit, Me.lblTransparency, Me.chkSoundFX, Me.lblTransPercent, Me.rdoFolder1, Me._imgBorder_0, Me.rdoFolder2, Me._imgBorder_2, Me._imgBorder_1, Me.lblRight, Me.lblLeft, Me.lstDir, Me.lstDrive, Me.lblSave, Me._imgBoxL_1, Me._imgBoxR_1, Me._imgBoxR_0, Me._imgBoxL_0, Me.lblFolder, Me.imgCommandBorder, Me.imgLongLabel, Me.imgTransparency})
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmOptions"
        Me.ShowInTaskbar = False
        Me.Text = "Options"
        Me.TopMost = True
        CType(Me.imgBorder, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgBoxL, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgBoxR, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgCommand, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Scroll_Timer As System.Windows.Forms.Timer
    Friend WithEvents lblTransPercent As System.Windows.Forms.Label
	Friend WithEvents lblTransparency As System.Windows.Forms.Label
	Friend WithEvents imgTransparency As System.Windows.Forms.PictureBox
    Friend WithEvents lblRight As System.Windows.Forms.Label
	Public WithEvents imgCommand As Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray
    Friend WithEvents lblLeft As System.Windows.Forms.Label
	Friend WithEvents rdoFolder2 As System.Windows.Forms.RadioButton
	Friend WithEvents rdoFolder1 As System.Windows.Forms.RadioButton
	Public WithEvents imgCommandBorder As System.Windows.Forms.PictureBox
	
	'------------------------------------------------------------------------------------------------------------
	'CONTROL DEFINITIONS:
	'------------------------------------------------------------------------------------------------------------
	
	'Standard Control:
	Public WithEvents chkSoundFX As System.Windows.Forms.CheckBox
	Public WithEvents imgBoxL As Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray
	Public WithEvents lblExit As System.Windows.Forms.Label
	Public WithEvents Load_Timer As System.Windows.Forms.Timer
	Public WithEvents imgBoxR As Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray
    Public WithEvents lstDrive As Microsoft.VisualBasic.Compatibility.VB6.DriveListBox
    Public WithEvents lblFolder As System.Windows.Forms.Label
    Public WithEvents lblSave As System.Windows.Forms.Label
    Public WithEvents lstDir As Microsoft.VisualBasic.Compatibility.VB6.DirListBox
    Public WithEvents _imgBoxL_1 As System.Windows.Forms.PictureBox
    Public WithEvents _imgBoxR_1 As System.Windows.Forms.PictureBox
    Public WithEvents _imgBoxR_0 As System.Windows.Forms.PictureBox
    Public WithEvents _imgBoxL_0 As System.Windows.Forms.PictureBox
    Public WithEvents _imgBorder_0 As System.Windows.Forms.PictureBox
    Public WithEvents imgLongLabel As System.Windows.Forms.PictureBox
    Public WithEvents _imgBorder_1 As System.Windows.Forms.PictureBox
    Public WithEvents _imgBorder_2 As System.Windows.Forms.PictureBox
    Public WithEvents imgBorder As Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray
#End Region
End Class
