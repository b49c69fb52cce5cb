Partial Class frmMainMenu
    Inherits System.Windows.Forms.Form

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
End Class
