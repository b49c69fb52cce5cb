Partial Class frmMainMenu
    Inherits System.Windows.Forms.Form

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
    Friend WithEvents lblStatus As System.Windows.Forms.Label
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents _lblDigits_1 As System.Windows.Forms.Label
    Friend WithEvents imgOnline As System.Windows.Forms.PictureBox
    Public WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents lblMinimize As System.Windows.Forms.Label
    Friend WithEvents lblExit As System.Windows.Forms.Label
    Friend WithEvents Panel As System.Windows.Forms.Panel
    Public WithEvents lblDigits As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
    Public WithEvents imgButton As Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray
    Public WithEvents imgLogo As System.Windows.Forms.PictureBox
    Public WithEvents lblInstall As System.Windows.Forms.Label
    Public WithEvents lblOptions As System.Windows.Forms.Label
    Public WithEvents lblHelp As System.Windows.Forms.Label
    Public WithEvents Digits_Timer As System.Windows.Forms.Timer
    Public WithEvents _lblDigits_2 As System.Windows.Forms.Label
    Public WithEvents MainMenu_Timer As System.Windows.Forms.Timer
    Public WithEvents _lblDigits_6 As System.Windows.Forms.Label
    Public WithEvents _lblDigits_5 As System.Windows.Forms.Label
    Public WithEvents _lblDigits_4 As System.Windows.Forms.Label
    Public WithEvents _lblDigits_3 As System.Windows.Forms.Label
    Public WithEvents _lblDigits_0 As System.Windows.Forms.Label
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.lblTitle = New System.Windows.Forms.Label
        Me.lblInstall = New System.Windows.Forms.Label
        Me.lblOptions = New System.Windows.Forms.Label
        Me.lblHelp = New System.Windows.Forms.Label
        Me.lblMinimize = New System.Windows.Forms.Label
        Me.lblExit = New System.Windows.Forms.Label
        Me.imgLogo = New System.Windows.Forms.PictureBox
        Me.lblStatus = New System.Windows.Forms.Label
        Me.imgOnline = New System.Windows.Forms.PictureBox
        Me.Label1 = New System.Windows.Forms.Label
        Me._lblDigits_0 = New System.Windows.Forms.Label
        Me._lblDigits_1 = New System.Windows.Forms.Label
        Me._lblDigits_2 = New System.Windows.Forms.Label
        Me._lblDigits_3 = New System.Windows.Forms.Label
        Me._lblDigits_4 = New System.Windows.Forms.Label
        Me._lblDigits_5 = New System.Windows.Forms.Label
        Me._lblDigits_6 = New System.Windows.Forms.Label
        Me.Panel = New System.Windows.Forms.Panel
        Me.Digits_Timer = New System.Windows.Forms.Timer(Me.components)
        Me.MainMenu_Timer = New System.Windows.Forms.Timer(Me.components)
        Me.lblDigits = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
        Me.imgButton = New Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray(Me.components)
        CType(Me.lblDigits, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgButton, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblTitle
        '
        Me.lblTitle.BackColor = System.Drawing.Color.Transparent
        Me.lblTitle.Font = New System.Drawing.Font("Swiss911 XCm BT", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitle.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblTitle.Location = New System.Drawing.Point(200, 120)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(400, 40)
        Me.lblTitle.TabIndex = 0
        Me.lblTitle.Text = "MAIN MENU"
        Me.lblTitle.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblInstall
        '
        Me.lblInstall.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblInstall.Font = New System.Drawing.Font("Swiss911 XCm BT", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblInstall.ForeColor = System.Drawing.Color.Black
        Me.lblInstall.ImageAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblInstall.Location = New System.Drawing.Point(8, 200)
        Me.lblInstall.Name = "lblInstall"
        Me.lblInstall.Size = New System.Drawing.Size(100, 30)
        Me.lblInstall.TabIndex = 1
        Me.lblInstall.Text = "INSTALL"
        Me.lblInstall.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblOptions
        '
        Me.lblOptions.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblOptions.Font = New System.Drawing.Font("Swiss911 XCm BT", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOptions.ForeColor = System.Drawing.Color.Black
        Me.lblOptions.ImageAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblOptions.Location = New System.Drawing.Point(8, 240)
        Me.lblOptions.Name = "lblOptions"
        Me.lblOptions.Size = New System.Drawing.Size(100, 30)
        Me.lblOptions.TabIndex = 2
        Me.lblOptions.Text = "OPTIONS"
        Me.lblOptions.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblHelp
        '
        Me.lblHelp.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblHelp.Font = New System.Drawing.Font("Swiss911 XCm BT", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHelp.ForeColor = System.Drawing.Color.Black
        Me.lblHelp.ImageAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblHelp.Location = New System.Drawing.Point(8, 280)
        Me.lblHelp.Name = "lblHelp"
        Me.lblHelp.Size = New System.Drawing.Size(100, 30)
        Me.lblHelp.TabIndex = 3
        Me.lblHelp.Text = "HELP"
        Me.lblHelp.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblMinimize
        '
        Me.lblMinimize.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblMinimize.Font = New System.Drawing.Font("Swiss911 XCm BT", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMinimize.ForeColor = System.Drawing.Color.Black
        Me.lblMinimize.Location = New System.Drawing.Point(656, 8)
        Me.lblMinimize.Name = "lblMinimize"
        Me.lblMinimize.Size = New System.Drawing.Size(25, 25)
        Me.lblMinimize.TabIndex = 4
        Me.lblMinimize.Text = "_"
        Me.lblMinimize.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblExit
        '
        Me.lblExit.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblExit.Font = New System.Drawing.Font("Swiss911 XCm BT", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblExit.ForeColor = System.Drawing.Color.Black
        Me.lblExit.Location = New System.Drawing.Point(688, 8)
        Me.lblExit.Name = "lblExit"
        Me.lblExit.Size = New System.Drawing.Size(25, 25)
        Me.lblExit.TabIndex = 5
        Me.lblExit.Text = "X"
        Me.lblExit.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'imgLogo
        '
        Me.imgLogo.BackColor = System.Drawing.Color.MidnightBlue
        Me.imgLogo.Cursor = System.Windows.Forms.Cursors.Hand
        Me.imgLogo.Location = New System.Drawing.Point(8, 8)
        Me.imgLogo.Name = "imgLogo"
        Me.imgLogo.Size = New System.Drawing.Size(100, 100)
        Me.imgLogo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.imgLogo.TabIndex = 6
        Me.imgLogo.TabStop = False
        '
        'lblStatus
        '
        Me.lblStatus.BackColor = System.Drawing.Color.Black
        Me.lblStatus.Font = New System.Drawing.Font("Swiss911 XCm BT", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStatus.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblStatus.Location = New System.Drawing.Point(125, 532)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(444, 24)
        Me.lblStatus.TabIndex = 7
        Me.lblStatus.Text = "SYSTEMS ONLINE"
        Me.lblStatus.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'imgOnline
        '
        Me.imgOnline.Location = New System.Drawing.Point(117, 528)
        Me.imgOnline.Name = "imgOnline"
        Me.imgOnline.Size = New System.Drawing.Size(460, 32)
        Me.imgOnline.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.imgOnline.TabIndex = 8
        Me.imgOnline.TabStop = False
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Swiss911 XCm BT", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(580, 160)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(140, 20)
        Me.Label1.TabIndex = 9
        Me.Label1.Text = "ACCESS CODES"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lblDigits_0
        '
        Me._lblDigits_0.BackColor = System.Drawing.Color.Transparent
        Me._lblDigits_0.Font = New System.Drawing.Font("Swiss911 XCm BT", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblDigits_0.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.lblDigits.SetIndex(Me._lblDigits_0, CType(0, Short))
        Me._lblDigits_0.Location = New System.Drawing.Point(600, 185)
        Me._lblDigits_0.Name = "_lblDigits_0"
        Me._lblDigits_0.Size = New System.Drawing.Size(100, 20)
        Me._lblDigits_0.TabIndex = 10
        Me._lblDigits_0.Text = "000000"
        Me._lblDigits_0.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lblDigits_1
        '
        Me._lblDigits_1.BackColor = System.Drawing.Color.Transparent
        Me._lblDigits_1.Font = New System.Drawing.Font("Swiss911 XCm BT", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblDigits_1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.lblDigits.SetIndex(Me._lblDigits_1, CType(1, Short))
        Me._lblDigits_1.Location = New System.Drawing.Point(600, 210)
        Me._lblDigits_1.Name = "_lblDigits_1"
        Me._lblDigits_1.Size = New System.Drawing.Size(100, 20)
        Me._lblDigits_1.TabIndex = 11
        Me._lblDigits_1.Text = "000000"
        Me._lblDigits_1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lblDigits_2
        '
        Me._lblDigits_2.BackColor = System.Drawing.Color.Transparent
        Me._lblDigits_2.Font = New System.Drawing.Font("Swiss911 XCm BT", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblDigits_2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.lblDigits.SetIndex(Me._lblDigits_2, CType(2, Short))
        Me._lblDigits_2.Location = New System.Drawing.Point(600, 235)
        Me._lblDigits_2.Name = "_lblDigits_2"
        Me._lblDigits_2.Size = New System.Drawing.Size(100, 20)
        Me._lblDigits_2.TabIndex = 12
        Me._lblDigits_2.Text = "000000"
        Me._lblDigits_2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lblDigits_3
        '
        Me._lblDigits_3.BackColor = System.Drawing.Color.Transparent
        Me._lblDigits_3.Font = New System.Drawing.Font("Swiss911 XCm BT", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblDigits_3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.lblDigits.SetIndex(Me._lblDigits_3, CType(3, Short))
        Me._lblDigits_3.Location = New System.Drawing.Point(600, 260)
        Me._lblDigits_3.Name = "_lblDigits_3"
        Me._lblDigits_3.Size = New System.Drawing.Size(100, 20)
        Me._lblDigits_3.TabIndex = 13
        Me._lblDigits_3.Text = "000000"
        Me._lblDigits_3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lblDigits_4
        '
        Me._lblDigits_4.BackColor = System.Drawing.Color.Transparent
        Me._lblDigits_4.Font = New System.Drawing.Font("Swiss911 XCm BT", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblDigits_4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.lblDigits.SetIndex(Me._lblDigits_4, CType(4, Short))
        Me._lblDigits_4.Location = New System.Drawing.Point(600, 285)
        Me._lblDigits_4.Name = "_lblDigits_4"
        Me._lblDigits_4.Size = New System.Drawing.Size(100, 20)
        Me._lblDigits_4.TabIndex = 14
        Me._lblDigits_4.Text = "000000"
        Me._lblDigits_4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lblDigits_5
        '
        Me._lblDigits_5.BackColor = System.Drawing.Color.Transparent
        Me._lblDigits_5.Font = New System.Drawing.Font("Swiss911 XCm BT", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblDigits_5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.lblDigits.SetIndex(Me._lblDigits_5, CType(5, Short))
        Me._lblDigits_5.Location = New System.Drawing.Point(600, 310)
        Me._lblDigits_5.Name = "_lblDigits_5"
        Me._lblDigits_5.Size = New System.Drawing.Size(100, 20)
        Me._lblDigits_5.TabIndex = 15
        Me._lblDigits_5.Text = "000000"
        Me._lblDigits_5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lblDigits_6
        '
        Me._lblDigits_6.BackColor = System.Drawing.Color.Transparent
        Me._lblDigits_6.Font = New System.Drawing.Font("Swiss911 XCm BT", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblDigits_6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.lblDigits.SetIndex(Me._lblDigits_6, CType(6, Short))
        Me._lblDigits_6.Location = New System.Drawing.Point(600, 335)
        Me._lblDigits_6.Name = "_lblDigits_6"
        Me._lblDigits_6.Size = New System.Drawing.Size(100, 20)
        Me._lblDigits_6.TabIndex = 16
        Me._lblDigits_6.Text = "000000"
        Me._lblDigits_6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel
        '
        Me.Panel.BackColor = System.Drawing.Color.Black
        Me.Panel.Location = New System.Drawing.Point(117, 185)
        Me.Panel.Name = "Panel"
        Me.Panel.Size = New System.Drawing.Size(460, 337)
        Me.Panel.TabIndex = 17
        Me.Panel.Visible = False
        '
        'Digits_Timer
        '
        Me.Digits_Timer.Enabled = True
        Me.Digits_Timer.Interval = 500
        '
        'MainMenu_Timer
        '
        Me.MainMenu_Timer.Enabled = False
        '
        'frmMainMenu
        '
        Me.BackColor = System.Drawing.Color.Black
        Me.ClientSize = New System.Drawing.Size(723, 573)
        Me.ControlBox = False
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.lblTitle, Me.lblInstall, Me.lblOptions, Me.lblHelp, Me.lblMinimize, Me.lblExit, Me.imgLogo, Me.lblStatus, Me.imgOnline, Me.Label1, Me._lblDigits_0, Me._lblDigits_1, Me._lblDigits_2, Me._lblDigits_3, Me._lblDigits_4, Me._lblDigits_5, Me._lblDigits_6, Me.Panel})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmMainMenu"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Location = New System.Drawing.Point(0, 0)
        Me.ShowInTaskbar = False
        Me.Text = "Main Menu"
        CType(Me.lblDigits, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgButton, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
