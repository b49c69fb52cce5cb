Option Strict Off
Option Explicit On
Partial Class frmPackager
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
        MdiParent = frmMain.DefInstance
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
    Public WithEvents imgCommandBorder As Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray
    Public WithEvents imgCommand As Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray
    Friend WithEvents File As System.Windows.Forms.ColumnHeader
    Public WithEvents DelayAction As System.Windows.Forms.Timer
    Public WithEvents lstFileSelect As Microsoft.VisualBasic.Compatibility.VB6.FileListBox
    Public WithEvents _imgCommandBorder_0 As System.Windows.Forms.PictureBox
    Public WithEvents imgBoxR As Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray
    Public WithEvents fraBCMod As System.Windows.Forms.Panel
    Public WithEvents lblFile As System.Windows.Forms.Label
    Public WithEvents lblPercent As System.Windows.Forms.Label
    Public WithEvents imgBoxL As Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray
    Public WithEvents fraUpdateProgress As System.Windows.Forms.Panel
    Public WithEvents _imgCommandBorder_1 As System.Windows.Forms.PictureBox
    Public WithEvents fraProgress As System.Windows.Forms.Panel
    Public WithEvents imgLabel As Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray
    Friend WithEvents BCModProgress As System.Windows.Forms.ProgressBar
    Public WithEvents imgLongLabel As Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray
    Public WithEvents lblOpen As System.Windows.Forms.Label
    Friend WithEvents Path As System.Windows.Forms.ColumnHeader
    Friend WithEvents dlgFileOpen As System.Windows.Forms.OpenFileDialog
    Public WithEvents _imgBoxL_0 As System.Windows.Forms.PictureBox
    Friend WithEvents lstBCMod As System.Windows.Forms.ListView
    Friend WithEvents imgProgress As System.Windows.Forms.PictureBox
    Friend WithEvents imgStatus As System.Windows.Forms.PictureBox
    Public WithEvents _imgBoxR_0 As System.Windows.Forms.PictureBox
    Public WithEvents _imgBoxR_1 As System.Windows.Forms.PictureBox
    Public WithEvents _imgBoxL_1 As System.Windows.Forms.PictureBox
    Public WithEvents Load_Timer As System.Windows.Forms.Timer
    Friend WithEvents lblStatus As System.Windows.Forms.Label
    Public WithEvents lblInstall As System.Windows.Forms.Label
    Public WithEvents lblExit As System.Windows.Forms.Label
    ' NOTE: The following procedure is required by the Windows Form Designer
    ' It can be modified using the Windows Form Designer.
    ' Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.fraBCMod = New System.Windows.Forms.Panel()
        Me.lblStatus = New System.Windows.Forms.Label()
        Me.imgStatus = New System.Windows.Forms.PictureBox()
        Me.lstBCMod = New System.Windows.Forms.ListView()
        Me.File = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Path = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.lblOpen = New System.Windows.Forms.Label()
        Me.lstFileSelect = New Microsoft.VisualBasic.Compatibility.VB6.FileListBox()
        Me._imgBoxL_0 = New System.Windows.Forms.PictureBox()
        Me._imgBoxR_0 = New System.Windows.Forms.PictureBox()
        Me.lblExit = New System.Windows.Forms.Label()
        Me._imgBoxL_1 = New System.Windows.Forms.PictureBox()
        Me._imgBoxR_1 = New System.Windows.Forms.PictureBox()
        Me.lblInstall = New System.Windows.Forms.Label()
        Me._imgCommandBorder_0 = New System.Windows.Forms.PictureBox()
        Me.DelayAction = New System.Windows.Forms.Timer(Me.components)
        Me.Load_Timer = New System.Windows.Forms.Timer(Me.components)
        Me.fraProgress = New System.Windows.Forms.Panel()
        Me.fraUpdateProgress = New System.Windows.Forms.Panel()
        Me.BCModProgress = New System.Windows.Forms.ProgressBar()
        Me.lblFile = New System.Windows.Forms.Label()
        Me.lblPercent = New System.Windows.Forms.Label()
        Me.imgProgress = New System.Windows.Forms.PictureBox()
        Me._imgCommandBorder_1 = New System.Windows.Forms.PictureBox()
        Me.imgBoxL = New Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray(Me.components)
        Me.imgBoxR = New Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray(Me.components)
        Me.imgCommand = New Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray(Me.components)
        Me.imgCommandBorder = New Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray(Me.components)
        Me.imgLabel = New Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray(Me.components)
        Me.imgLongLabel = New Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray(Me.components)
        Me.dlgFileOpen = New System.Windows.Forms.OpenFileDialog()
        Me.fraBCMod.SuspendLayout()
        Me.fraProgress.SuspendLayout()
        Me.fraUpdateProgress.SuspendLayout()
        CType(Me.imgBoxL, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgBoxR, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgCommand, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgCommandBorder, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgLabel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgLongLabel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'fraBCMod
        '
        Me.fraBCMod.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.fraBCMod.Controls.AddRange(New System.Windows.Forms.Control() {Me.lblStatus, Me.imgStatus, Me.lstBCMod, Me.lblOpen, Me.lstFileSelect, Me._imgBoxL_0, Me._imgBoxR_0, Me.lblExit, Me._imgBoxL_1, Me._imgBoxR_1, Me.lblInstall, Me._imgCommandBorder_0})
        Me.fraBCMod.Cursor = System.Windows.Forms.Cursors.Default
        Me.fraBCMod.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraBCMod.ForeColor = System.Drawing.SystemColors.WindowText
        Me.fraBCMod.Name = "fraBCMod"
        Me.fraBCMod.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraBCMod.Size = New System.Drawing.Size(465, 353)
        Me.fraBCMod.TabIndex = 0
        Me.fraBCMod.Text = "Frame1"
        '
        'lblStatus
        '
        Me.lblStatus.BackColor = System.Drawing.Color.Black
        Me.lblStatus.Font = New System.Drawing.Font("Swiss911 XCm BT", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStatus.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblStatus.Location = New System.Drawing.Point(40, 8)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(392, 17)
        Me.lblStatus.TabIndex = 28
        Me.lblStatus.Text = "SELECT A BC-MOD"
        Me.lblStatus.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'imgStatus
        '
        Me.imgStatus.Name = "imgStatus"
        Me.imgStatus.Size = New System.Drawing.Size(448, 32)
        Me.imgStatus.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.imgStatus.TabIndex = 27
        Me.imgStatus.TabStop = False
        '
        'lstBCMod
        '
        Me.lstBCMod.Alignment = System.Windows.Forms.ListViewAlignment.SnapToGrid
        Me.lstBCMod.AllowDrop = True
        Me.lstBCMod.BackColor = System.Drawing.Color.Black
        Me.lstBCMod.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lstBCMod.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.File, Me.Path})
        Me.lstBCMod.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstBCMod.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lstBCMod.FullRowSelect = True
        Me.lstBCMod.GridLines = True
        Me.lstBCMod.Location = New System.Drawing.Point(16, 40)
        Me.lstBCMod.Name = "lstBCMod"
        Me.lstBCMod.Size = New System.Drawing.Size(424, 176)
        Me.lstBCMod.TabIndex = 26
        Me.lstBCMod.View = System.Windows.Forms.View.Details
        '
        'File
        '
        Me.File.Text = "FILE"
        Me.File.Width = 208
        '
        'Path
        '
        Me.Path.Text = "PATH"
        Me.Path.Width = 208
        '
        'lblOpen
        '
        Me.lblOpen.BackColor = System.Drawing.Color.Transparent
        Me.lblOpen.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblOpen.Font = New System.Drawing.Font("Swiss911 XCm BT", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOpen.ForeColor = System.Drawing.Color.Black
        Me.lblOpen.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.lblOpen.Location = New System.Drawing.Point(336, 264)
        Me.lblOpen.Name = "lblOpen"
        Me.lblOpen.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblOpen.Size = New System.Drawing.Size(112, 24)
        Me.lblOpen.TabIndex = 25
        Me.lblOpen.Text = "    OPEN BC-MOD"
        Me.lblOpen.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lstFileSelect
        '
        Me.lstFileSelect.BackColor = System.Drawing.Color.Black
        Me.lstFileSelect.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lstFileSelect.Cursor = System.Windows.Forms.Cursors.Default
        Me.lstFileSelect.Font = New System.Drawing.Font("Swiss911 XCm BT", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstFileSelect.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lstFileSelect.Location = New System.Drawing.Point(8, 224)
        Me.lstFileSelect.Name = "lstFileSelect"
        Me.lstFileSelect.Pattern = "*.BCMod"
        Me.lstFileSelect.Size = New System.Drawing.Size(232, 116)
        Me.lstFileSelect.TabIndex = 1
        '
        '_imgBoxL_0
        '
        Me._imgBoxL_0.Cursor = System.Windows.Forms.Cursors.Default
        Me.imgBoxL.SetIndex(Me._imgBoxL_0, CType(0, Short))
        Me._imgBoxL_0.Location = New System.Drawing.Point(0, 32)
        Me._imgBoxL_0.Name = "_imgBoxL_0"
        Me._imgBoxL_0.Size = New System.Drawing.Size(9, 192)
        Me._imgBoxL_0.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me._imgBoxL_0.TabIndex = 15
        Me._imgBoxL_0.TabStop = False
        '
        '_imgBoxR_0
        '
        Me._imgBoxR_0.Cursor = System.Windows.Forms.Cursors.Default
        Me.imgBoxR.SetIndex(Me._imgBoxR_0, CType(0, Short))
        Me._imgBoxR_0.Location = New System.Drawing.Point(440, 32)
        Me._imgBoxR_0.Name = "_imgBoxR_0"
        Me._imgBoxR_0.Size = New System.Drawing.Size(9, 192)
        Me._imgBoxR_0.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me._imgBoxR_0.TabIndex = 16
        Me._imgBoxR_0.TabStop = False
        '
        'lblExit
        '
        Me.lblExit.BackColor = System.Drawing.Color.Transparent
        Me.lblExit.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblExit.Font = New System.Drawing.Font("Swiss911 XCm BT", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblExit.ForeColor = System.Drawing.Color.Black
        Me.lblExit.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.lblExit.Location = New System.Drawing.Point(336, 312)
        Me.lblExit.Name = "lblExit"
        Me.lblExit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblExit.Size = New System.Drawing.Size(112, 24)
        Me.lblExit.TabIndex = 5
        Me.lblExit.Text = "    CANCEL"
        Me.lblExit.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '_imgBoxL_1
        '
        Me._imgBoxL_1.Cursor = System.Windows.Forms.Cursors.Default
        Me.imgBoxL.SetIndex(Me._imgBoxL_1, CType(1, Short))
        Me._imgBoxL_1.Location = New System.Drawing.Point(0, 224)
        Me._imgBoxL_1.Name = "_imgBoxL_1"
        Me._imgBoxL_1.Size = New System.Drawing.Size(9, 112)
        Me._imgBoxL_1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me._imgBoxL_1.TabIndex = 17
        Me._imgBoxL_1.TabStop = False
        '
        '_imgBoxR_1
        '
        Me._imgBoxR_1.Cursor = System.Windows.Forms.Cursors.Default
        Me.imgBoxR.SetIndex(Me._imgBoxR_1, CType(1, Short))
        Me._imgBoxR_1.Location = New System.Drawing.Point(240, 224)
        Me._imgBoxR_1.Name = "_imgBoxR_1"
        Me._imgBoxR_1.Size = New System.Drawing.Size(9, 112)
        Me._imgBoxR_1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me._imgBoxR_1.TabIndex = 18
        Me._imgBoxR_1.TabStop = False
        '
        'lblInstall
        '
        Me.lblInstall.BackColor = System.Drawing.Color.Transparent
        Me.lblInstall.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblInstall.Font = New System.Drawing.Font("Swiss911 XCm BT", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblInstall.ForeColor = System.Drawing.Color.Black
        Me.lblInstall.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.lblInstall.Location = New System.Drawing.Point(336, 288)
        Me.lblInstall.Name = "lblInstall"
        Me.lblInstall.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblInstall.Size = New System.Drawing.Size(112, 24)
        Me.lblInstall.TabIndex = 4
        Me.lblInstall.Text = "    INSTALL BC-MOD"
        Me.lblInstall.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '_imgCommandBorder_0
        '
        Me._imgCommandBorder_0.Cursor = System.Windows.Forms.Cursors.Default
        Me.imgCommandBorder.SetIndex(Me._imgCommandBorder_0, CType(0, Short))
        Me._imgCommandBorder_0.Location = New System.Drawing.Point(252, 213)
        Me._imgCommandBorder_0.Name = "_imgCommandBorder_0"
        Me._imgCommandBorder_0.Size = New System.Drawing.Size(210, 126)
        Me._imgCommandBorder_0.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me._imgCommandBorder_0.TabIndex = 22
        Me._imgCommandBorder_0.TabStop = False
        '
        'DelayAction
        '
        Me.DelayAction.Interval = 3000
        '
        'Load_Timer
        '
        Me.Load_Timer.Enabled = True
        Me.Load_Timer.Interval = 15
        '
        'fraProgress
        '
        Me.fraProgress.BackColor = System.Drawing.Color.Black
        Me.fraProgress.Controls.AddRange(New System.Windows.Forms.Control() {Me.fraUpdateProgress, Me._imgCommandBorder_1})
        Me.fraProgress.Cursor = System.Windows.Forms.Cursors.Default
        Me.fraProgress.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraProgress.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraProgress.Name = "fraProgress"
        Me.fraProgress.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraProgress.Size = New System.Drawing.Size(465, 352)
        Me.fraProgress.TabIndex = 7
        Me.fraProgress.Visible = False
        '
        'fraUpdateProgress
        '
        Me.fraUpdateProgress.BackColor = System.Drawing.Color.Black
        Me.fraUpdateProgress.Controls.AddRange(New System.Windows.Forms.Control() {Me.BCModProgress, Me.lblFile, Me.lblPercent, Me.imgProgress})
        Me.fraUpdateProgress.Cursor = System.Windows.Forms.Cursors.Default
        Me.fraUpdateProgress.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraUpdateProgress.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraUpdateProgress.Location = New System.Drawing.Point(0, 24)
        Me.fraUpdateProgress.Name = "fraUpdateProgress"
        Me.fraUpdateProgress.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraUpdateProgress.Size = New System.Drawing.Size(457, 168)
        Me.fraUpdateProgress.TabIndex = 8
        '
        'BCModProgress
        '
        Me.BCModProgress.Location = New System.Drawing.Point(16, 128)
        Me.BCModProgress.Name = "BCModProgress"
        Me.BCModProgress.Size = New System.Drawing.Size(424, 23)
        Me.BCModProgress.TabIndex = 13
        '
        'lblFile
        '
        Me.lblFile.BackColor = System.Drawing.Color.Transparent
        Me.lblFile.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblFile.Font = New System.Drawing.Font("Swiss911 XCm BT", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFile.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.lblFile.Location = New System.Drawing.Point(8, 48)
        Me.lblFile.Name = "lblFile"
        Me.lblFile.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblFile.Size = New System.Drawing.Size(441, 64)
        Me.lblFile.TabIndex = 11
        '
        'lblPercent
        '
        Me.lblPercent.BackColor = System.Drawing.Color.Transparent
        Me.lblPercent.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPercent.Font = New System.Drawing.Font("Swiss911 XCm BT", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPercent.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblPercent.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblPercent.Location = New System.Drawing.Point(8, 0)
        Me.lblPercent.Name = "lblPercent"
        Me.lblPercent.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPercent.Size = New System.Drawing.Size(440, 40)
        Me.lblPercent.TabIndex = 10
        Me.lblPercent.Text = "Scanning..."
        Me.lblPercent.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'imgProgress
        '
        Me.imgProgress.Location = New System.Drawing.Point(8, 120)
        Me.imgProgress.Name = "imgProgress"
        Me.imgProgress.Size = New System.Drawing.Size(440, 40)
        Me.imgProgress.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.imgProgress.TabIndex = 14
        Me.imgProgress.TabStop = False
        '
        '_imgCommandBorder_1
        '
        Me._imgCommandBorder_1.Cursor = System.Windows.Forms.Cursors.Default
        Me.imgCommandBorder.SetIndex(Me._imgCommandBorder_1, CType(1, Short))
        Me._imgCommandBorder_1.Location = New System.Drawing.Point(252, 213)
        Me._imgCommandBorder_1.Name = "_imgCommandBorder_1"
        Me._imgCommandBorder_1.Size = New System.Drawing.Size(210, 126)
        Me._imgCommandBorder_1.TabIndex = 9
        Me._imgCommandBorder_1.TabStop = False
        '
        'dlgFileOpen
        '
        Me.dlgFileOpen.Filter = "BC-Mod Files (*.BCMod)|*.BCMod"
        '
        'frmPackager
        '
        Me.AllowDrop = True
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(468, 352)
        Me.ControlBox = False
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.fraProgress, Me.fraBCMod})
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmPackager"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Options"
        Me.TopMost = True
        Me.fraBCMod.ResumeLayout(False)
        Me.fraProgress.ResumeLayout(False)
        Me.fraUpdateProgress.ResumeLayout(False)
        CType(Me.imgBoxL, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgBoxR, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgCommand, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgCommandBorder, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgLabel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgLongLabel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
#End Region
End Class
