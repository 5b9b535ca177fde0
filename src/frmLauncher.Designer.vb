<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmLauncher
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    Public ToolTip1 As ToolTip
    Public WithEvents pctExit As PictureBox
    Public WithEvents pctLaunch As PictureBox
    Public WithEvents pctServer As PictureBox
    Public WithEvents pctOpenLog As PictureBox
    Public WithEvents pctGeneral As PictureBox
    Public WithEvents pctLogging As PictureBox
    Public WithEvents pctNwn As PictureBox
    Public WithEvents pctSou As PictureBox
    Public WithEvents pctHotu As PictureBox
    Public WithEvents tmrTimeout As Timer
    Public WithEvents chkDoNotConnect As CheckBox
    Public WithEvents cmdAddTest As Button
    Public WithEvents Check1 As CheckBox
    Public WithEvents cmdInclude As Button
    Public WithEvents cmdFade As Button
    Public WithEvents cmdExclude As Button
    Public WithEvents CmdDelServer As Button
    Public WithEvents CmdAddServer As Button
    Public WithEvents cboServer As ComboBox
    Public dlgOpenOpen As OpenFileDialog
    Public dlgSaveOpen As OpenFileDialog
    Public dlgSaveSave As SaveFileDialog
    Public dlgSaveFont As FontDialog
    Public dlgSaveColor As ColorDialog
    Public dlgSavePrint As PrintDialog
    Public WithEvents txtPeek As TextBox
    Public WithEvents pctSettPnl As PictureBox
    Public WithEvents pctServPnl As PictureBox
    Public WithEvents pctActPnl As PictureBox
    Public WithEvents mnuOpenLog As ToolStripMenuItem
    Public WithEvents mnuOpenToolset As ToolStripMenuItem
    Public WithEvents mnuExit As ToolStripMenuItem
    Public WithEvents mnuFile As ToolStripMenuItem
    Public WithEvents mnuLogSett As ToolStripMenuItem
    Public WithEvents mnuServSett As ToolStripMenuItem
    Public WithEvents mnuGenSett As ToolStripMenuItem
    Public WithEvents mnuRes96 As ToolStripMenuItem
    Public WithEvents mnuRes120 As ToolStripMenuItem
    Public WithEvents mnuResolution As ToolStripMenuItem
    Public WithEvents mnuSettings As ToolStripMenuItem
    Public WithEvents mnuAddServer As ToolStripMenuItem
    Public WithEvents mnuLaunch As ToolStripMenuItem
    Public WithEvents mnuServer As ToolStripMenuItem
    Public WithEvents mnuAbout As ToolStripMenuItem
    Public WithEvents mnuHelp As ToolStripMenuItem
    Public WithEvents MainMenu1 As MenuStrip
  'NOTE: The following procedure is required by the Windows Form Designer
  'It can be modified using the Windows Form Designer.
  'Do not modify it using the code editor.
  <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
    Me.components = New System.ComponentModel.Container
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmLauncher))
    Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
    Me.pctExit = New System.Windows.Forms.PictureBox
    Me.pctLaunch = New System.Windows.Forms.PictureBox
    Me.pctServer = New System.Windows.Forms.PictureBox
    Me.pctOpenLog = New System.Windows.Forms.PictureBox
    Me.pctGeneral = New System.Windows.Forms.PictureBox
    Me.pctLogging = New System.Windows.Forms.PictureBox
    Me.chkDoNotConnect = New System.Windows.Forms.CheckBox
    Me.cmdAddTest = New System.Windows.Forms.Button
    Me.Check1 = New System.Windows.Forms.CheckBox
    Me.CmdDelServer = New System.Windows.Forms.Button
    Me.CmdAddServer = New System.Windows.Forms.Button
    Me.txtPeek = New System.Windows.Forms.TextBox
    Me.pctNwn = New System.Windows.Forms.PictureBox
    Me.pctSou = New System.Windows.Forms.PictureBox
    Me.pctHotu = New System.Windows.Forms.PictureBox
    Me.tmrTimeout = New System.Windows.Forms.Timer(Me.components)
    Me.cmdInclude = New System.Windows.Forms.Button
    Me.cmdFade = New System.Windows.Forms.Button
    Me.cmdExclude = New System.Windows.Forms.Button
    Me.cboServer = New System.Windows.Forms.ComboBox
    Me.dlgOpenOpen = New System.Windows.Forms.OpenFileDialog
    Me.dlgSaveOpen = New System.Windows.Forms.OpenFileDialog
    Me.dlgSaveSave = New System.Windows.Forms.SaveFileDialog
    Me.dlgSaveFont = New System.Windows.Forms.FontDialog
    Me.dlgSaveColor = New System.Windows.Forms.ColorDialog
    Me.dlgSavePrint = New System.Windows.Forms.PrintDialog
    Me.pctSettPnl = New System.Windows.Forms.PictureBox
    Me.pctServPnl = New System.Windows.Forms.PictureBox
    Me.pctActPnl = New System.Windows.Forms.PictureBox
    Me.MainMenu1 = New System.Windows.Forms.MenuStrip
    Me.mnuFile = New System.Windows.Forms.ToolStripMenuItem
    Me.mnuOpenLog = New System.Windows.Forms.ToolStripMenuItem
    Me.mnuOpenToolset = New System.Windows.Forms.ToolStripMenuItem
    Me.mnuExit = New System.Windows.Forms.ToolStripMenuItem
    Me.mnuSettings = New System.Windows.Forms.ToolStripMenuItem
    Me.mnuLogSett = New System.Windows.Forms.ToolStripMenuItem
    Me.mnuServSett = New System.Windows.Forms.ToolStripMenuItem
    Me.mnuGenSett = New System.Windows.Forms.ToolStripMenuItem
    Me.mnuResolution = New System.Windows.Forms.ToolStripMenuItem
    Me.mnuRes96 = New System.Windows.Forms.ToolStripMenuItem
    Me.mnuRes120 = New System.Windows.Forms.ToolStripMenuItem
    Me.mnuServer = New System.Windows.Forms.ToolStripMenuItem
    Me.mnuAddServer = New System.Windows.Forms.ToolStripMenuItem
    Me.mnuLaunch = New System.Windows.Forms.ToolStripMenuItem
    Me.mnuHelp = New System.Windows.Forms.ToolStripMenuItem
    Me.mnuAbout = New System.Windows.Forms.ToolStripMenuItem
    CType(Me.pctExit, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.pctLaunch, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.pctServer, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.pctOpenLog, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.pctGeneral, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.pctLogging, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.pctNwn, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.pctSou, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.pctHotu, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.pctSettPnl, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.pctServPnl, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.pctActPnl, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.MainMenu1.SuspendLayout()
    Me.SuspendLayout()
    '
    'pctExit
    '
    Me.pctExit.BackColor = System.Drawing.SystemColors.Control
    Me.pctExit.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.pctExit.Cursor = System.Windows.Forms.Cursors.Default
    Me.pctExit.ForeColor = System.Drawing.SystemColors.ControlText
    Me.pctExit.Location = New System.Drawing.Point(268, 177)
    Me.pctExit.Name = "pctExit"
    Me.pctExit.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.pctExit.Size = New System.Drawing.Size(60, 20)
    Me.pctExit.TabIndex = 18
    Me.pctExit.TabStop = False
    Me.ToolTip1.SetToolTip(Me.pctExit, "Exits the program and saves any configuration changes")
    '
    'pctLaunch
    '
    Me.pctLaunch.BackColor = System.Drawing.SystemColors.Control
    Me.pctLaunch.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.pctLaunch.Cursor = System.Windows.Forms.Cursors.Default
    Me.pctLaunch.ForeColor = System.Drawing.SystemColors.ControlText
    Me.pctLaunch.Location = New System.Drawing.Point(268, 153)
    Me.pctLaunch.Name = "pctLaunch"
    Me.pctLaunch.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.pctLaunch.Size = New System.Drawing.Size(60, 20)
    Me.pctLaunch.TabIndex = 17
    Me.pctLaunch.TabStop = False
    Me.ToolTip1.SetToolTip(Me.pctLaunch, "Launch NWN")
    '
    'pctServer
    '
    Me.pctServer.BackColor = System.Drawing.SystemColors.Control
    Me.pctServer.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.pctServer.Cursor = System.Windows.Forms.Cursors.Default
    Me.pctServer.ForeColor = System.Drawing.SystemColors.ControlText
    Me.pctServer.Location = New System.Drawing.Point(21, 153)
    Me.pctServer.Name = "pctServer"
    Me.pctServer.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.pctServer.Size = New System.Drawing.Size(60, 20)
    Me.pctServer.TabIndex = 16
    Me.pctServer.TabStop = False
    Me.ToolTip1.SetToolTip(Me.pctServer, "Change the connection details for this server")
    '
    'pctOpenLog
    '
    Me.pctOpenLog.BackColor = System.Drawing.SystemColors.Control
    Me.pctOpenLog.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.pctOpenLog.Cursor = System.Windows.Forms.Cursors.Default
    Me.pctOpenLog.ForeColor = System.Drawing.Color.Black
    Me.pctOpenLog.Location = New System.Drawing.Point(268, 129)
    Me.pctOpenLog.Name = "pctOpenLog"
    Me.pctOpenLog.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.pctOpenLog.Size = New System.Drawing.Size(60, 20)
    Me.pctOpenLog.TabIndex = 15
    Me.pctOpenLog.TabStop = False
    Me.ToolTip1.SetToolTip(Me.pctOpenLog, "Convert a log file to HTML")
    '
    'pctGeneral
    '
    Me.pctGeneral.BackColor = System.Drawing.SystemColors.Control
    Me.pctGeneral.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.pctGeneral.Cursor = System.Windows.Forms.Cursors.Default
    Me.pctGeneral.ForeColor = System.Drawing.SystemColors.ControlText
    Me.pctGeneral.Location = New System.Drawing.Point(21, 177)
    Me.pctGeneral.Name = "pctGeneral"
    Me.pctGeneral.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.pctGeneral.Size = New System.Drawing.Size(60, 20)
    Me.pctGeneral.TabIndex = 14
    Me.pctGeneral.TabStop = False
    Me.ToolTip1.SetToolTip(Me.pctGeneral, "Alter general configuration")
    '
    'pctLogging
    '
    Me.pctLogging.BackColor = System.Drawing.SystemColors.Control
    Me.pctLogging.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.pctLogging.Cursor = System.Windows.Forms.Cursors.Default
    Me.pctLogging.ForeColor = System.Drawing.SystemColors.ControlText
    Me.pctLogging.Location = New System.Drawing.Point(21, 129)
    Me.pctLogging.Name = "pctLogging"
    Me.pctLogging.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.pctLogging.Size = New System.Drawing.Size(60, 20)
    Me.pctLogging.TabIndex = 13
    Me.pctLogging.TabStop = False
    Me.ToolTip1.SetToolTip(Me.pctLogging, "Change the logging options for this server")
    '
    'chkDoNotConnect
    '
    Me.chkDoNotConnect.BackColor = System.Drawing.Color.FromArgb(CType(CType(161, Byte), Integer), CType(CType(120, Byte), Integer), CType(CType(147, Byte), Integer))
    Me.chkDoNotConnect.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
    Me.chkDoNotConnect.Cursor = System.Windows.Forms.Cursors.Default
    Me.chkDoNotConnect.FlatStyle = System.Windows.Forms.FlatStyle.System
    Me.chkDoNotConnect.ForeColor = System.Drawing.SystemColors.WindowText
    Me.chkDoNotConnect.Location = New System.Drawing.Point(104, 177)
    Me.chkDoNotConnect.Name = "chkDoNotConnect"
    Me.chkDoNotConnect.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.chkDoNotConnect.Size = New System.Drawing.Size(113, 13)
    Me.chkDoNotConnect.TabIndex = 1
    Me.chkDoNotConnect.Text = "Just launch NWN"
    Me.chkDoNotConnect.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
    Me.ToolTip1.SetToolTip(Me.chkDoNotConnect, "Check this box if you don't want Lola to connect to the server")
    Me.chkDoNotConnect.UseVisualStyleBackColor = False
    '
    'cmdAddTest
    '
    Me.cmdAddTest.BackColor = System.Drawing.SystemColors.Control
    Me.cmdAddTest.Cursor = System.Windows.Forms.Cursors.Default
    Me.cmdAddTest.FlatStyle = System.Windows.Forms.FlatStyle.System
    Me.cmdAddTest.ForeColor = System.Drawing.SystemColors.ControlText
    Me.cmdAddTest.Location = New System.Drawing.Point(104, 129)
    Me.cmdAddTest.Name = "cmdAddTest"
    Me.cmdAddTest.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.cmdAddTest.Size = New System.Drawing.Size(57, 21)
    Me.cmdAddTest.TabIndex = 9
    Me.cmdAddTest.Text = "Test"
    Me.ToolTip1.SetToolTip(Me.cmdAddTest, "Remove a server from the list")
    Me.cmdAddTest.UseVisualStyleBackColor = False
    Me.cmdAddTest.Visible = False
    '
    'Check1
    '
    Me.Check1.BackColor = System.Drawing.Color.FromArgb(CType(CType(161, Byte), Integer), CType(CType(120, Byte), Integer), CType(CType(147, Byte), Integer))
    Me.Check1.Cursor = System.Windows.Forms.Cursors.Default
    Me.Check1.FlatStyle = System.Windows.Forms.FlatStyle.System
    Me.Check1.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Check1.Location = New System.Drawing.Point(272, 97)
    Me.Check1.Name = "Check1"
    Me.Check1.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.Check1.Size = New System.Drawing.Size(49, 13)
    Me.Check1.TabIndex = 8
    Me.Check1.Text = "All"
    Me.ToolTip1.SetToolTip(Me.Check1, "Your selection will be applied to all instances of this speaker")
    Me.Check1.UseVisualStyleBackColor = False
    Me.Check1.Visible = False
    '
    'CmdDelServer
    '
    Me.CmdDelServer.BackColor = System.Drawing.Color.Blue
    Me.CmdDelServer.Cursor = System.Windows.Forms.Cursors.Default
    Me.CmdDelServer.Enabled = False
    Me.CmdDelServer.FlatStyle = System.Windows.Forms.FlatStyle.System
    Me.CmdDelServer.ForeColor = System.Drawing.SystemColors.ControlText
    Me.CmdDelServer.Location = New System.Drawing.Point(176, 129)
    Me.CmdDelServer.Name = "CmdDelServer"
    Me.CmdDelServer.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.CmdDelServer.Size = New System.Drawing.Size(33, 21)
    Me.CmdDelServer.TabIndex = 4
    Me.CmdDelServer.Text = "Del"
    Me.ToolTip1.SetToolTip(Me.CmdDelServer, "Remove a server from the list")
    Me.CmdDelServer.UseVisualStyleBackColor = False
    '
    'CmdAddServer
    '
    Me.CmdAddServer.BackColor = System.Drawing.Color.FromArgb(CType(CType(161, Byte), Integer), CType(CType(120, Byte), Integer), CType(CType(147, Byte), Integer))
    Me.CmdAddServer.Cursor = System.Windows.Forms.Cursors.Default
    Me.CmdAddServer.FlatStyle = System.Windows.Forms.FlatStyle.System
    Me.CmdAddServer.ForeColor = System.Drawing.SystemColors.ControlText
    Me.CmdAddServer.Location = New System.Drawing.Point(216, 129)
    Me.CmdAddServer.Name = "CmdAddServer"
    Me.CmdAddServer.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.CmdAddServer.Size = New System.Drawing.Size(33, 21)
    Me.CmdAddServer.TabIndex = 3
    Me.CmdAddServer.Text = "Add"
    Me.ToolTip1.SetToolTip(Me.CmdAddServer, "Add a new server to the list")
    Me.CmdAddServer.UseVisualStyleBackColor = False
    '
    'txtPeek
    '
    Me.txtPeek.AcceptsReturn = True
    Me.txtPeek.BackColor = System.Drawing.SystemColors.ControlLight
    Me.txtPeek.Cursor = System.Windows.Forms.Cursors.IBeam
    Me.txtPeek.ForeColor = System.Drawing.SystemColors.WindowText
    Me.txtPeek.Location = New System.Drawing.Point(12, 27)
    Me.txtPeek.MaxLength = 0
    Me.txtPeek.Multiline = True
    Me.txtPeek.Name = "txtPeek"
    Me.txtPeek.ReadOnly = True
    Me.txtPeek.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.txtPeek.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
    Me.txtPeek.Size = New System.Drawing.Size(313, 64)
    Me.txtPeek.TabIndex = 2
    Me.ToolTip1.SetToolTip(Me.txtPeek, "If there is a message here, you can double-click to remove it.")
    '
    'pctNwn
    '
    Me.pctNwn.BackColor = System.Drawing.SystemColors.Control
    Me.pctNwn.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.pctNwn.Cursor = System.Windows.Forms.Cursors.Default
    Me.pctNwn.ForeColor = System.Drawing.SystemColors.ControlText
    Me.pctNwn.Location = New System.Drawing.Point(12, 97)
    Me.pctNwn.Name = "pctNwn"
    Me.pctNwn.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.pctNwn.Size = New System.Drawing.Size(30, 10)
    Me.pctNwn.TabIndex = 12
    Me.pctNwn.TabStop = False
    '
    'pctSou
    '
    Me.pctSou.BackColor = System.Drawing.SystemColors.Control
    Me.pctSou.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.pctSou.Cursor = System.Windows.Forms.Cursors.Default
    Me.pctSou.ForeColor = System.Drawing.SystemColors.ControlText
    Me.pctSou.Location = New System.Drawing.Point(44, 97)
    Me.pctSou.Name = "pctSou"
    Me.pctSou.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.pctSou.Size = New System.Drawing.Size(30, 10)
    Me.pctSou.TabIndex = 11
    Me.pctSou.TabStop = False
    '
    'pctHotu
    '
    Me.pctHotu.BackColor = System.Drawing.SystemColors.Control
    Me.pctHotu.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.pctHotu.Cursor = System.Windows.Forms.Cursors.Default
    Me.pctHotu.ForeColor = System.Drawing.SystemColors.ControlText
    Me.pctHotu.Location = New System.Drawing.Point(76, 97)
    Me.pctHotu.Name = "pctHotu"
    Me.pctHotu.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.pctHotu.Size = New System.Drawing.Size(30, 10)
    Me.pctHotu.TabIndex = 10
    Me.pctHotu.TabStop = False
    '
    'tmrTimeout
    '
    Me.tmrTimeout.Interval = 8000
    '
    'cmdInclude
    '
    Me.cmdInclude.BackColor = System.Drawing.Color.FromArgb(CType(CType(161, Byte), Integer), CType(CType(120, Byte), Integer), CType(CType(147, Byte), Integer))
    Me.cmdInclude.Cursor = System.Windows.Forms.Cursors.Default
    Me.cmdInclude.Enabled = False
    Me.cmdInclude.FlatStyle = System.Windows.Forms.FlatStyle.System
    Me.cmdInclude.ForeColor = System.Drawing.SystemColors.ControlText
    Me.cmdInclude.Location = New System.Drawing.Point(163, 91)
    Me.cmdInclude.Name = "cmdInclude"
    Me.cmdInclude.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.cmdInclude.Size = New System.Drawing.Size(51, 21)
    Me.cmdInclude.TabIndex = 7
    Me.cmdInclude.Text = "Include"
    Me.cmdInclude.UseVisualStyleBackColor = False
    Me.cmdInclude.Visible = False
    '
    'cmdFade
    '
    Me.cmdFade.BackColor = System.Drawing.Color.FromArgb(CType(CType(161, Byte), Integer), CType(CType(120, Byte), Integer), CType(CType(147, Byte), Integer))
    Me.cmdFade.Cursor = System.Windows.Forms.Cursors.Default
    Me.cmdFade.Enabled = False
    Me.cmdFade.FlatStyle = System.Windows.Forms.FlatStyle.System
    Me.cmdFade.ForeColor = System.Drawing.SystemColors.ControlText
    Me.cmdFade.Location = New System.Drawing.Point(111, 91)
    Me.cmdFade.Name = "cmdFade"
    Me.cmdFade.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.cmdFade.Size = New System.Drawing.Size(51, 21)
    Me.cmdFade.TabIndex = 6
    Me.cmdFade.Text = "Fade"
    Me.cmdFade.UseVisualStyleBackColor = False
    Me.cmdFade.Visible = False
    '
    'cmdExclude
    '
    Me.cmdExclude.BackColor = System.Drawing.Color.FromArgb(CType(CType(161, Byte), Integer), CType(CType(120, Byte), Integer), CType(CType(147, Byte), Integer))
    Me.cmdExclude.Cursor = System.Windows.Forms.Cursors.Default
    Me.cmdExclude.Enabled = False
    Me.cmdExclude.FlatStyle = System.Windows.Forms.FlatStyle.System
    Me.cmdExclude.ForeColor = System.Drawing.SystemColors.ControlText
    Me.cmdExclude.Location = New System.Drawing.Point(215, 91)
    Me.cmdExclude.Name = "cmdExclude"
    Me.cmdExclude.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.cmdExclude.Size = New System.Drawing.Size(51, 21)
    Me.cmdExclude.TabIndex = 5
    Me.cmdExclude.Text = "Exclude"
    Me.cmdExclude.UseVisualStyleBackColor = False
    Me.cmdExclude.Visible = False
    '
    'cboServer
    '
    Me.cboServer.BackColor = System.Drawing.Color.FromArgb(CType(CType(161, Byte), Integer), CType(CType(120, Byte), Integer), CType(CType(147, Byte), Integer))
    Me.cboServer.Cursor = System.Windows.Forms.Cursors.Default
    Me.cboServer.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
    Me.cboServer.ForeColor = System.Drawing.SystemColors.WindowText
    Me.cboServer.Location = New System.Drawing.Point(104, 153)
    Me.cboServer.Name = "cboServer"
    Me.cboServer.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.cboServer.Size = New System.Drawing.Size(145, 21)
    Me.cboServer.TabIndex = 0
    '
    'dlgOpenOpen
    '
    Me.dlgOpenOpen.Filter = "NWN log files|*.txt"
    Me.dlgOpenOpen.Title = "Open Log File"
    '
    'dlgSaveOpen
    '
    Me.dlgSaveOpen.Filter = "HTML files|*.htm"
    Me.dlgSaveOpen.InitialDirectory = "C:\Games\NeverwinterNights\NWN\logs\"
    Me.dlgSaveOpen.Title = "Save HTML File"
    '
    'pctSettPnl
    '
    Me.pctSettPnl.BackColor = System.Drawing.SystemColors.Control
    Me.pctSettPnl.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.pctSettPnl.Cursor = System.Windows.Forms.Cursors.Default
    Me.pctSettPnl.ForeColor = System.Drawing.SystemColors.ControlText
    Me.pctSettPnl.Location = New System.Drawing.Point(12, 113)
    Me.pctSettPnl.Name = "pctSettPnl"
    Me.pctSettPnl.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.pctSettPnl.Size = New System.Drawing.Size(80, 98)
    Me.pctSettPnl.TabIndex = 19
    Me.pctSettPnl.TabStop = False
    '
    'pctServPnl
    '
    Me.pctServPnl.BackColor = System.Drawing.SystemColors.Control
    Me.pctServPnl.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.pctServPnl.Cursor = System.Windows.Forms.Cursors.Default
    Me.pctServPnl.ForeColor = System.Drawing.SystemColors.ControlText
    Me.pctServPnl.Location = New System.Drawing.Point(96, 113)
    Me.pctServPnl.Name = "pctServPnl"
    Me.pctServPnl.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.pctServPnl.Size = New System.Drawing.Size(160, 90)
    Me.pctServPnl.TabIndex = 20
    Me.pctServPnl.TabStop = False
    '
    'pctActPnl
    '
    Me.pctActPnl.BackColor = System.Drawing.SystemColors.Control
    Me.pctActPnl.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.pctActPnl.Cursor = System.Windows.Forms.Cursors.Default
    Me.pctActPnl.ForeColor = System.Drawing.SystemColors.ControlText
    Me.pctActPnl.Location = New System.Drawing.Point(260, 113)
    Me.pctActPnl.Name = "pctActPnl"
    Me.pctActPnl.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.pctActPnl.Size = New System.Drawing.Size(80, 98)
    Me.pctActPnl.TabIndex = 21
    Me.pctActPnl.TabStop = False
    '
    'MainMenu1
    '
    Me.MainMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFile, Me.mnuSettings, Me.mnuServer, Me.mnuHelp})
    Me.MainMenu1.Location = New System.Drawing.Point(0, 0)
    Me.MainMenu1.Name = "MainMenu1"
    Me.MainMenu1.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
    Me.MainMenu1.Size = New System.Drawing.Size(347, 24)
    Me.MainMenu1.TabIndex = 22
    '
    'mnuFile
    '
    Me.mnuFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuOpenLog, Me.mnuOpenToolset, Me.mnuExit})
    Me.mnuFile.Name = "mnuFile"
    Me.mnuFile.Size = New System.Drawing.Size(32, 20)
    Me.mnuFile.Text = "&File"
    '
    'mnuOpenLog
    '
    Me.mnuOpenLog.Name = "mnuOpenLog"
    Me.mnuOpenLog.Size = New System.Drawing.Size(142, 22)
    Me.mnuOpenLog.Text = "&Open Log"
    '
    'mnuOpenToolset
    '
    Me.mnuOpenToolset.Name = "mnuOpenToolset"
    Me.mnuOpenToolset.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.T), System.Windows.Forms.Keys)
    Me.mnuOpenToolset.Size = New System.Drawing.Size(142, 22)
    Me.mnuOpenToolset.Text = "&Toolset"
    '
    'mnuExit
    '
    Me.mnuExit.Name = "mnuExit"
    Me.mnuExit.Size = New System.Drawing.Size(142, 22)
    Me.mnuExit.Text = "E&xit"
    '
    'mnuSettings
    '
    Me.mnuSettings.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuLogSett, Me.mnuServSett, Me.mnuGenSett, Me.mnuResolution})
    Me.mnuSettings.Name = "mnuSettings"
    Me.mnuSettings.Size = New System.Drawing.Size(50, 20)
    Me.mnuSettings.Text = "S&ettings"
    '
    'mnuLogSett
    '
    Me.mnuLogSett.Enabled = False
    Me.mnuLogSett.Name = "mnuLogSett"
    Me.mnuLogSett.Size = New System.Drawing.Size(121, 22)
    Me.mnuLogSett.Text = "&Logging"
    '
    'mnuServSett
    '
    Me.mnuServSett.Enabled = False
    Me.mnuServSett.Name = "mnuServSett"
    Me.mnuServSett.Size = New System.Drawing.Size(121, 22)
    Me.mnuServSett.Text = "&Server"
    '
    'mnuGenSett
    '
    Me.mnuGenSett.Name = "mnuGenSett"
    Me.mnuGenSett.Size = New System.Drawing.Size(121, 22)
    Me.mnuGenSett.Text = "&General"
    '
    'mnuResolution
    '
    Me.mnuResolution.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
    Me.mnuResolution.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuRes96, Me.mnuRes120})
    Me.mnuResolution.Name = "mnuResolution"
    Me.mnuResolution.Size = New System.Drawing.Size(121, 22)
    Me.mnuResolution.Text = "&Resolution"
    '
    'mnuRes96
    '
    Me.mnuRes96.Checked = True
    Me.mnuRes96.CheckState = System.Windows.Forms.CheckState.Checked
    Me.mnuRes96.Name = "mnuRes96"
    Me.mnuRes96.Size = New System.Drawing.Size(109, 22)
    Me.mnuRes96.Text = "&96 dpi"
    Me.mnuRes96.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
    '
    'mnuRes120
    '
    Me.mnuRes120.Name = "mnuRes120"
    Me.mnuRes120.Size = New System.Drawing.Size(109, 22)
    Me.mnuRes120.Text = "&120 dpi"
    '
    'mnuServer
    '
    Me.mnuServer.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuAddServer, Me.mnuLaunch})
    Me.mnuServer.Name = "mnuServer"
    Me.mnuServer.Size = New System.Drawing.Size(45, 20)
    Me.mnuServer.Text = "Se&rver"
    '
    'mnuAddServer
    '
    Me.mnuAddServer.Name = "mnuAddServer"
    Me.mnuAddServer.Size = New System.Drawing.Size(107, 22)
    Me.mnuAddServer.Text = "&Add"
    '
    'mnuLaunch
    '
    Me.mnuLaunch.Enabled = False
    Me.mnuLaunch.Name = "mnuLaunch"
    Me.mnuLaunch.Size = New System.Drawing.Size(107, 22)
    Me.mnuLaunch.Text = "Lau&nch"
    '
    'mnuHelp
    '
    Me.mnuHelp.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuAbout})
    Me.mnuHelp.Name = "mnuHelp"
    Me.mnuHelp.Size = New System.Drawing.Size(36, 20)
    Me.mnuHelp.Text = "&Help"
    '
    'mnuAbout
    '
    Me.mnuAbout.Name = "mnuAbout"
    Me.mnuAbout.Size = New System.Drawing.Size(123, 22)
    Me.mnuAbout.Text = "A&bout Lola"
    '
    'frmLauncher
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(161, Byte), Integer), CType(CType(120, Byte), Integer), CType(CType(147, Byte), Integer))
    Me.ClientSize = New System.Drawing.Size(347, 224)
    Me.Controls.Add(Me.pctExit)
    Me.Controls.Add(Me.pctLaunch)
    Me.Controls.Add(Me.pctServer)
    Me.Controls.Add(Me.pctOpenLog)
    Me.Controls.Add(Me.pctGeneral)
    Me.Controls.Add(Me.pctLogging)
    Me.Controls.Add(Me.pctNwn)
    Me.Controls.Add(Me.pctSou)
    Me.Controls.Add(Me.pctHotu)
    Me.Controls.Add(Me.chkDoNotConnect)
    Me.Controls.Add(Me.cmdAddTest)
    Me.Controls.Add(Me.Check1)
    Me.Controls.Add(Me.cmdInclude)
    Me.Controls.Add(Me.cmdFade)
    Me.Controls.Add(Me.cmdExclude)
    Me.Controls.Add(Me.CmdDelServer)
    Me.Controls.Add(Me.CmdAddServer)
    Me.Controls.Add(Me.cboServer)
    Me.Controls.Add(Me.txtPeek)
    Me.Controls.Add(Me.pctSettPnl)
    Me.Controls.Add(Me.pctServPnl)
    Me.Controls.Add(Me.pctActPnl)
    Me.Controls.Add(Me.MainMenu1)
    Me.Cursor = System.Windows.Forms.Cursors.Default
    Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
    Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
    Me.Location = New System.Drawing.Point(4, 140)
    Me.MaximizeBox = False
    Me.MinimizeBox = False
    Me.Name = "frmLauncher"
    Me.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
    Me.Text = "Lola"
    Me.TransparencyKey = System.Drawing.Color.Blue
    CType(Me.pctExit, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.pctLaunch, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.pctServer, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.pctOpenLog, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.pctGeneral, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.pctLogging, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.pctNwn, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.pctSou, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.pctHotu, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.pctSettPnl, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.pctServPnl, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.pctActPnl, System.ComponentModel.ISupportInitialize).EndInit()
    Me.MainMenu1.ResumeLayout(False)
    Me.MainMenu1.PerformLayout()
    Me.ResumeLayout(False)
    Me.PerformLayout()

  End Sub
#End Region 
End Class
