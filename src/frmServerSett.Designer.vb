<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmServerSett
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
	Public ToolTip1 As System.Windows.Forms.ToolTip
	Public WithEvents txtOverridePath As System.Windows.Forms.TextBox
	Public WithEvents cmdBrowse As System.Windows.Forms.Button
	Public WithEvents chkOverrideSwitch As System.Windows.Forms.CheckBox
	Public WithEvents chkLastLogin As System.Windows.Forms.CheckBox
	Public WithEvents txtPlayerPassword As System.Windows.Forms.TextBox
	Public WithEvents txtPlayerName As System.Windows.Forms.TextBox
	Public WithEvents chkDM As System.Windows.Forms.CheckBox
	Public WithEvents txtPass As System.Windows.Forms.TextBox
	Public WithEvents cmdAbandon As System.Windows.Forms.Button
	Public WithEvents cmdSave As System.Windows.Forms.Button
	Public WithEvents txtPort As System.Windows.Forms.TextBox
	Public WithEvents txtIP As System.Windows.Forms.TextBox
	Public WithEvents lblPlayerName As System.Windows.Forms.Label
	Public WithEvents lblPlPassword As System.Windows.Forms.Label
	Public WithEvents lblPassword As System.Windows.Forms.Label
	Public WithEvents lblPort As System.Windows.Forms.Label
	Public WithEvents lblIPAddress As System.Windows.Forms.Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmServerSett))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.txtOverridePath = New System.Windows.Forms.TextBox
        Me.chkOverrideSwitch = New System.Windows.Forms.CheckBox
        Me.chkLastLogin = New System.Windows.Forms.CheckBox
        Me.txtPlayerPassword = New System.Windows.Forms.TextBox
        Me.txtPlayerName = New System.Windows.Forms.TextBox
        Me.chkDM = New System.Windows.Forms.CheckBox
        Me.txtPass = New System.Windows.Forms.TextBox
        Me.cmdAbandon = New System.Windows.Forms.Button
        Me.cmdSave = New System.Windows.Forms.Button
        Me.txtPort = New System.Windows.Forms.TextBox
        Me.txtIP = New System.Windows.Forms.TextBox
        Me.cmdBrowse = New System.Windows.Forms.Button
        Me.lblPlayerName = New System.Windows.Forms.Label
        Me.lblPlPassword = New System.Windows.Forms.Label
        Me.lblPassword = New System.Windows.Forms.Label
        Me.lblPort = New System.Windows.Forms.Label
        Me.lblIPAddress = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'txtOverridePath
        '
        Me.txtOverridePath.AcceptsReturn = True
        Me.txtOverridePath.BackColor = System.Drawing.SystemColors.GrayText
        Me.txtOverridePath.CausesValidation = False
        Me.txtOverridePath.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtOverridePath.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtOverridePath.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtOverridePath.Location = New System.Drawing.Point(16, 264)
        Me.txtOverridePath.MaxLength = 0
        Me.txtOverridePath.Name = "txtOverridePath"
        Me.txtOverridePath.ReadOnly = True
        Me.txtOverridePath.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtOverridePath.Size = New System.Drawing.Size(177, 20)
        Me.txtOverridePath.TabIndex = 16
        Me.ToolTip1.SetToolTip(Me.txtOverridePath, "Path to alternative override folder")
        '
        'chkOverrideSwitch
        '
        Me.chkOverrideSwitch.BackColor = System.Drawing.Color.FromArgb(CType(CType(161, Byte), Integer), CType(CType(120, Byte), Integer), CType(CType(147, Byte), Integer))
        Me.chkOverrideSwitch.CausesValidation = False
        Me.chkOverrideSwitch.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkOverrideSwitch.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkOverrideSwitch.ForeColor = System.Drawing.SystemColors.WindowText
        Me.chkOverrideSwitch.Location = New System.Drawing.Point(16, 232)
        Me.chkOverrideSwitch.Name = "chkOverrideSwitch"
        Me.chkOverrideSwitch.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkOverrideSwitch.Size = New System.Drawing.Size(149, 21)
        Me.chkOverrideSwitch.TabIndex = 14
        Me.chkOverrideSwitch.Text = "Enable 'override' switching"
        Me.ToolTip1.SetToolTip(Me.chkOverrideSwitch, "Check this box to select an alternative override folder")
        Me.chkOverrideSwitch.UseVisualStyleBackColor = False
        '
        'chkLastLogin
        '
        Me.chkLastLogin.BackColor = System.Drawing.Color.FromArgb(CType(CType(161, Byte), Integer), CType(CType(120, Byte), Integer), CType(CType(147, Byte), Integer))
        Me.chkLastLogin.Checked = True
        Me.chkLastLogin.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkLastLogin.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkLastLogin.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkLastLogin.ForeColor = System.Drawing.SystemColors.WindowText
        Me.chkLastLogin.Location = New System.Drawing.Point(16, 136)
        Me.chkLastLogin.Name = "chkLastLogin"
        Me.chkLastLogin.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkLastLogin.Size = New System.Drawing.Size(121, 17)
        Me.chkLastLogin.TabIndex = 11
        Me.chkLastLogin.Text = "Use last player login"
        Me.ToolTip1.SetToolTip(Me.chkLastLogin, "Uncheck this box to enter a specific player name and password")
        Me.chkLastLogin.UseVisualStyleBackColor = False
        '
        'txtPlayerPassword
        '
        Me.txtPlayerPassword.AcceptsReturn = True
        Me.txtPlayerPassword.BackColor = System.Drawing.SystemColors.GrayText
        Me.txtPlayerPassword.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPlayerPassword.Enabled = False
        Me.txtPlayerPassword.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPlayerPassword.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtPlayerPassword.Location = New System.Drawing.Point(80, 200)
        Me.txtPlayerPassword.MaxLength = 0
        Me.txtPlayerPassword.Name = "txtPlayerPassword"
        Me.txtPlayerPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtPlayerPassword.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPlayerPassword.Size = New System.Drawing.Size(129, 20)
        Me.txtPlayerPassword.TabIndex = 10
        Me.ToolTip1.SetToolTip(Me.txtPlayerPassword, "Enter your password")
        '
        'txtPlayerName
        '
        Me.txtPlayerName.AcceptsReturn = True
        Me.txtPlayerName.BackColor = System.Drawing.SystemColors.GrayText
        Me.txtPlayerName.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPlayerName.Enabled = False
        Me.txtPlayerName.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPlayerName.Location = New System.Drawing.Point(80, 168)
        Me.txtPlayerName.MaxLength = 0
        Me.txtPlayerName.Name = "txtPlayerName"
        Me.txtPlayerName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPlayerName.Size = New System.Drawing.Size(129, 20)
        Me.txtPlayerName.TabIndex = 9
        Me.ToolTip1.SetToolTip(Me.txtPlayerName, "Enter your NWN login for GameSpy")
        '
        'chkDM
        '
        Me.chkDM.BackColor = System.Drawing.Color.FromArgb(CType(CType(161, Byte), Integer), CType(CType(120, Byte), Integer), CType(CType(147, Byte), Integer))
        Me.chkDM.CausesValidation = False
        Me.chkDM.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkDM.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkDM.ForeColor = System.Drawing.SystemColors.WindowText
        Me.chkDM.Location = New System.Drawing.Point(16, 104)
        Me.chkDM.Name = "chkDM"
        Me.chkDM.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkDM.Size = New System.Drawing.Size(73, 21)
        Me.chkDM.TabIndex = 5
        Me.chkDM.Text = "DM Mode"
        Me.ToolTip1.SetToolTip(Me.chkDM, "Check this box to connect to the server using the DM Client (password required)")
        Me.chkDM.UseVisualStyleBackColor = False
        '
        'txtPass
        '
        Me.txtPass.AcceptsReturn = True
        Me.txtPass.BackColor = System.Drawing.SystemColors.Window
        Me.txtPass.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPass.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPass.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtPass.Location = New System.Drawing.Point(80, 72)
        Me.txtPass.MaxLength = 0
        Me.txtPass.Name = "txtPass"
        Me.txtPass.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtPass.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPass.Size = New System.Drawing.Size(129, 20)
        Me.txtPass.TabIndex = 2
        Me.ToolTip1.SetToolTip(Me.txtPass, "Leave blank if server does not require a password")
        '
        'cmdAbandon
        '
        Me.cmdAbandon.BackColor = System.Drawing.Color.FromArgb(CType(CType(161, Byte), Integer), CType(CType(120, Byte), Integer), CType(CType(147, Byte), Integer))
        Me.cmdAbandon.CausesValidation = False
        Me.cmdAbandon.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdAbandon.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdAbandon.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdAbandon.Location = New System.Drawing.Point(120, 296)
        Me.cmdAbandon.Name = "cmdAbandon"
        Me.cmdAbandon.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdAbandon.Size = New System.Drawing.Size(97, 25)
        Me.cmdAbandon.TabIndex = 4
        Me.cmdAbandon.Text = "Close"
        Me.ToolTip1.SetToolTip(Me.cmdAbandon, "Leave settings as they are")
        Me.cmdAbandon.UseVisualStyleBackColor = False
        '
        'cmdSave
        '
        Me.cmdSave.BackColor = System.Drawing.Color.FromArgb(CType(CType(161, Byte), Integer), CType(CType(120, Byte), Integer), CType(CType(147, Byte), Integer))
        Me.cmdSave.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdSave.Enabled = False
        Me.cmdSave.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdSave.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSave.Location = New System.Drawing.Point(16, 296)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdSave.Size = New System.Drawing.Size(97, 25)
        Me.cmdSave.TabIndex = 3
        Me.cmdSave.Text = "Save Changes"
        Me.ToolTip1.SetToolTip(Me.cmdSave, "Save changes to the server settings")
        Me.cmdSave.UseVisualStyleBackColor = False
        '
        'txtPort
        '
        Me.txtPort.AcceptsReturn = True
        Me.txtPort.BackColor = System.Drawing.SystemColors.Window
        Me.txtPort.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPort.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPort.Location = New System.Drawing.Point(80, 40)
        Me.txtPort.MaxLength = 0
        Me.txtPort.Name = "txtPort"
        Me.txtPort.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPort.Size = New System.Drawing.Size(65, 20)
        Me.txtPort.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.txtPort, "Enter the port number")
        '
        'txtIP
        '
        Me.txtIP.AcceptsReturn = True
        Me.txtIP.BackColor = System.Drawing.SystemColors.Window
        Me.txtIP.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtIP.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtIP.Location = New System.Drawing.Point(80, 8)
        Me.txtIP.MaxLength = 0
        Me.txtIP.Name = "txtIP"
        Me.txtIP.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtIP.Size = New System.Drawing.Size(129, 20)
        Me.txtIP.TabIndex = 0
        Me.ToolTip1.SetToolTip(Me.txtIP, "Enter an IP address")
        '
        'cmdBrowse
        '
        Me.cmdBrowse.BackColor = System.Drawing.Color.FromArgb(CType(CType(161, Byte), Integer), CType(CType(120, Byte), Integer), CType(CType(147, Byte), Integer))
        Me.cmdBrowse.CausesValidation = False
        Me.cmdBrowse.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdBrowse.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdBrowse.Font = New System.Drawing.Font("Courier New", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdBrowse.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdBrowse.Location = New System.Drawing.Point(196, 264)
        Me.cmdBrowse.Name = "cmdBrowse"
        Me.cmdBrowse.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdBrowse.Size = New System.Drawing.Size(21, 21)
        Me.cmdBrowse.TabIndex = 15
        Me.cmdBrowse.Text = "…"
        Me.cmdBrowse.UseVisualStyleBackColor = False
        '
        'lblPlayerName
        '
        Me.lblPlayerName.BackColor = System.Drawing.Color.FromArgb(CType(CType(161, Byte), Integer), CType(CType(120, Byte), Integer), CType(CType(147, Byte), Integer))
        Me.lblPlayerName.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPlayerName.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPlayerName.Location = New System.Drawing.Point(16, 168)
        Me.lblPlayerName.Name = "lblPlayerName"
        Me.lblPlayerName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPlayerName.Size = New System.Drawing.Size(65, 21)
        Me.lblPlayerName.TabIndex = 13
        Me.lblPlayerName.Text = "Player Name"
        '
        'lblPlPassword
        '
        Me.lblPlPassword.BackColor = System.Drawing.Color.FromArgb(CType(CType(161, Byte), Integer), CType(CType(120, Byte), Integer), CType(CType(147, Byte), Integer))
        Me.lblPlPassword.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPlPassword.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPlPassword.Location = New System.Drawing.Point(16, 200)
        Me.lblPlPassword.Name = "lblPlPassword"
        Me.lblPlPassword.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPlPassword.Size = New System.Drawing.Size(57, 21)
        Me.lblPlPassword.TabIndex = 12
        Me.lblPlPassword.Text = "Password"
        '
        'lblPassword
        '
        Me.lblPassword.BackColor = System.Drawing.Color.FromArgb(CType(CType(161, Byte), Integer), CType(CType(120, Byte), Integer), CType(CType(147, Byte), Integer))
        Me.lblPassword.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPassword.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lblPassword.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPassword.Location = New System.Drawing.Point(16, 72)
        Me.lblPassword.Name = "lblPassword"
        Me.lblPassword.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPassword.Size = New System.Drawing.Size(57, 21)
        Me.lblPassword.TabIndex = 8
        Me.lblPassword.Text = "Password"
        Me.lblPassword.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblPort
        '
        Me.lblPort.BackColor = System.Drawing.Color.FromArgb(CType(CType(161, Byte), Integer), CType(CType(120, Byte), Integer), CType(CType(147, Byte), Integer))
        Me.lblPort.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPort.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lblPort.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPort.Location = New System.Drawing.Point(16, 40)
        Me.lblPort.Name = "lblPort"
        Me.lblPort.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPort.Size = New System.Drawing.Size(57, 21)
        Me.lblPort.TabIndex = 7
        Me.lblPort.Text = "Port"
        Me.lblPort.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblIPAddress
        '
        Me.lblIPAddress.BackColor = System.Drawing.Color.FromArgb(CType(CType(161, Byte), Integer), CType(CType(120, Byte), Integer), CType(CType(147, Byte), Integer))
        Me.lblIPAddress.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblIPAddress.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lblIPAddress.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblIPAddress.Location = New System.Drawing.Point(16, 8)
        Me.lblIPAddress.Name = "lblIPAddress"
        Me.lblIPAddress.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblIPAddress.Size = New System.Drawing.Size(57, 21)
        Me.lblIPAddress.TabIndex = 6
        Me.lblIPAddress.Text = "IP Address"
        Me.lblIPAddress.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'frmServerSett
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(161, Byte), Integer), CType(CType(120, Byte), Integer), CType(CType(147, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(231, 329)
        Me.Controls.Add(Me.txtOverridePath)
        Me.Controls.Add(Me.cmdBrowse)
        Me.Controls.Add(Me.chkOverrideSwitch)
        Me.Controls.Add(Me.chkLastLogin)
        Me.Controls.Add(Me.txtPlayerPassword)
        Me.Controls.Add(Me.txtPlayerName)
        Me.Controls.Add(Me.chkDM)
        Me.Controls.Add(Me.txtPass)
        Me.Controls.Add(Me.cmdAbandon)
        Me.Controls.Add(Me.cmdSave)
        Me.Controls.Add(Me.txtPort)
        Me.Controls.Add(Me.txtIP)
        Me.Controls.Add(Me.lblPlayerName)
        Me.Controls.Add(Me.lblPlPassword)
        Me.Controls.Add(Me.lblPassword)
        Me.Controls.Add(Me.lblPort)
        Me.Controls.Add(Me.lblIPAddress)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(3, 22)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmServerSett"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Server Settings"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region 
End Class
