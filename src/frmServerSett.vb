' A settings dialog for one server. On load it places itself beside frmLauncher and fills its
' controls from shared variables such as tCurServerIP and tPlayerName, which OpenServerIni sets.
' It then disables the launcher until the Close/Cancel button is clicked. Change handlers compare
' each control with those variables to enable Save and relabel the other button "Cancel". Save
' copies the controls back into the variables and rewrites server.ini. The Validating handlers
' keep focus in a box whose text fails ValidPass, ValidPort or ValidServerIP.
Option Strict Off
Option Explicit On
Friend Class frmServerSett
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' Starts from disabled and enables Save while a checkbox, the override path or a text box
	''' differs from its saved value.
	''' </summary>
	Private Sub CheckForSave()
		
		cmdSave.Enabled = False
		cmdAbandon.Text = "Close"
		
		If (chkLastLogin.CheckState = System.Windows.Forms.CheckState.Checked And Not iUseLastLogin) Or (chkOverrideSwitch.CheckState = System.Windows.Forms.CheckState.Checked And Not iUseOverride) Then
			cmdSave.Enabled = True
			cmdAbandon.Text = "Cancel"
		End If
		
		If (chkLastLogin.CheckState = System.Windows.Forms.CheckState.Unchecked And iUseLastLogin) Or (chkOverrideSwitch.CheckState = System.Windows.Forms.CheckState.Unchecked And iUseOverride) Then
			cmdSave.Enabled = True
			cmdAbandon.Text = "Cancel"
		End If
		
		' A string that differs from its saved copy also enables Save. Because the method first
		' resets to disabled, reverting every box and checkbox to its saved value disables Save
		' again.
		If tOverridePath <> txtOverridePath.Text Or tCurServerIP <> txtIP.Text Or tCurServerPort <> txtPort.Text Or tPassword <> txtPass.Text Or tPlayerName <> txtPlayerName.Text Or tPlayerPass <> txtPlayerPassword.Text Then
			cmdSave.Enabled = True
			cmdAbandon.Text = "Cancel"
		End If
		
	End Sub
	
	Private Sub chkLastLogin_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkLastLogin.CheckStateChanged
		
		' Under Option Strict Off any nonzero CheckState is True, so Indeterminate acts like
		' Checked. When it is set, the stored last login replaces the typed one, so both player
		' boxes are greyed out.
		If chkLastLogin.CheckState Then
			txtPlayerName.Enabled = False
			txtPlayerName.BackColor = System.Drawing.SystemColors.GrayText
			txtPlayerPassword.Enabled = False
			txtPlayerPassword.BackColor = System.Drawing.SystemColors.GrayText
			chkLastLogin.Text = "Use last player login"
		Else
			txtPlayerName.Enabled = True
			txtPlayerName.BackColor = System.Drawing.SystemColors.Window
			txtPlayerPassword.Enabled = True
			txtPlayerPassword.BackColor = System.Drawing.SystemColors.Window
			chkLastLogin.Text = "Use this player login"
		End If
		
		Call CheckForSave()
		
	End Sub
	
	Private Sub chkOverrideSwitch_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkOverrideSwitch.CheckStateChanged
		
		' The path box and Browse button are only usable while override switching is on.
		If chkOverrideSwitch.CheckState Then
			txtOverridePath.Enabled = True
			cmdBrowse.Enabled = True
			txtOverridePath.BackColor = System.Drawing.SystemColors.Window
		Else
			txtOverridePath.Enabled = False
			cmdBrowse.Enabled = False
			txtOverridePath.BackColor = System.Drawing.SystemColors.GrayText
		End If
		
		Call CheckForSave()
		
	End Sub
	
	Private Sub cmdAbandon_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdAbandon.Click
		
		' Load disabled the launcher, so it must be re-enabled here or it stays locked after this
		' form closes.
		frmLauncher.Enabled = True
		Me.Close()
		
	End Sub
	
	Private Sub cmdBrowse_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdBrowse.Click
		
		' The shared tBrowseType is set before dlgBrowse is shown. Show does not wait, so this
		' handler returns at once.
		tBrowseType = "override folder"
		dlgBrowse.Show()
		
	End Sub
	
	Private Sub cmdSave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSave.Click
		
		Dim tCurServer As String
		Dim sFileNumber As Short
		
		' The saved copies are updated first. Later CheckForSave and TextChanged comparisons then
		' treat the values just written as unchanged.
		tCurServerIP = txtIP.Text
		tCurServerPort = txtPort.Text
		tPassword = txtPass.Text
		iDMmode = CBool(chkDM.CheckState)
		iUseLastLogin = CBool(chkLastLogin.CheckState)
		tPlayerName = txtPlayerName.Text
		tPlayerPass = txtPlayerPassword.Text
		iUseOverride = CBool(chkOverrideSwitch.CheckState)
		tOverridePath = txtOverridePath.Text
		
		cmdSave.Enabled = False
		cmdAbandon.Text = "Close"
		
		' The file goes under tLolaPath in a folder named after the launcher's current combo text.
		' OpenMode.Output replaces any existing server.ini there.
		tCurServer = frmLauncher.cboServer.Text
		sFileNumber = FreeFile
		FileOpen(sFileNumber, tLolaPath & "\" & tCurServer & "\server.ini", OpenMode.Output)
		PrintLine(sFileNumber, "IPAddress=" & tCurServerIP)
		PrintLine(sFileNumber, "Port=" & tCurServerPort)
		PrintLine(sFileNumber, "Password=" & tPassword)
		' Concatenating a Boolean writes the text "True" or "False".
		PrintLine(sFileNumber, "UseDMClient=" & iDMmode)
		PrintLine(sFileNumber, "UseLastPlayerName=" & iUseLastLogin)
		PrintLine(sFileNumber, "PlayerName=" & tPlayerName)
		PrintLine(sFileNumber, "PlayerPass=" & tPlayerPass)
		PrintLine(sFileNumber, "OverrideSwitching=" & iUseOverride)
		PrintLine(sFileNumber, "OverridePath=" & tOverridePath)
		
		FileClose(sFileNumber)
		
	End Sub
	
	Private Sub frmServerSett_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		
		Dim sPos As Single

		
		' Positions are worked in twips; at 15 twips per pixel a launcher at Left 100 is 1500. If
		' that is less than this form's width, the form goes right of the launcher, otherwise left
		' of it.
		sPos = Microsoft.VisualBasic.Compatibility.VB6.PixelsToTwipsX(frmLauncher.Left)
		
		If sPos < Microsoft.VisualBasic.Compatibility.VB6.PixelsToTwipsX(Me.Width) Then
			sPos = sPos + Microsoft.VisualBasic.Compatibility.VB6.PixelsToTwipsX(frmLauncher.Width)
		Else
			sPos = sPos - Microsoft.VisualBasic.Compatibility.VB6.PixelsToTwipsX(Me.Width)
		End If
		
		Me.Left = Microsoft.VisualBasic.Compatibility.VB6.TwipsToPixelsX(sPos)
		
		' The form's top edge is aligned with the launcher's.
		Me.Top = frmLauncher.Top
		
		Me.Text = "Server Settings - " & tLaunchServer
		
		' Must run before the controls are filled. The handlers fired by the assignments below
		' compare against these values, and CheckForSave at the end leaves Save disabled.
		Call OpenServerIni(tLaunchServer)


		' Each assignment fires its TextChanged handler. Those handlers compare against the values
		' just loaded, so they find no change.
		txtIP.Text = tCurServerIP
		txtPort.Text = tCurServerPort
		txtPass.Text = tPassword
		
		If iDMmode Then
			chkDM.CheckState = System.Windows.Forms.CheckState.Checked
		Else
			chkDM.CheckState = System.Windows.Forms.CheckState.Unchecked
		End If
		
		' Setting CheckState fires the CheckStateChanged handler only when the state actually
		' changes.
		If iUseLastLogin Then
			chkLastLogin.CheckState = System.Windows.Forms.CheckState.Checked
		Else
			' If the box is already Unchecked, the handler does not run. The player boxes are
			' therefore enabled directly here.
			chkLastLogin.CheckState = System.Windows.Forms.CheckState.Unchecked
			txtPlayerName.Enabled = True
			txtPlayerName.BackColor = System.Drawing.SystemColors.Window
			txtPlayerPassword.Enabled = True
			txtPlayerPassword.BackColor = System.Drawing.SystemColors.Window
		End If
		
		txtPlayerName.Text = tPlayerName
		txtPlayerPassword.Text = tPlayerPass
		' The path box and Browse button are set explicitly for the same reason: the checkbox
		' assignment may not raise an event.
		If iUseOverride Then
			txtOverridePath.Enabled = True
			cmdBrowse.Enabled = True
			txtOverridePath.BackColor = System.Drawing.SystemColors.Window
			chkOverrideSwitch.CheckState = System.Windows.Forms.CheckState.Checked
		Else
			txtOverridePath.Enabled = False
			cmdBrowse.Enabled = False
			txtOverridePath.BackColor = System.Drawing.SystemColors.GrayText
			chkOverrideSwitch.CheckState = System.Windows.Forms.CheckState.Unchecked
		End If
		txtOverridePath.Text = tOverridePath
		Call CheckForSave()
		
		' The launcher stays disabled until cmdAbandon_Click re-enables it.
		frmLauncher.Enabled = False
		
	End Sub
	
	Private Sub lblPlPassword_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lblPlPassword.Click
		
		' Clicking the label toggles masking. Chr(0) as PasswordChar shows the text plainly, and
		' "*" hides it again.
		If txtPlayerPassword.PasswordChar = "*" Then
			txtPlayerPassword.PasswordChar = Chr(0)
		Else
			txtPlayerPassword.PasswordChar = "*"
		End If
		
	End Sub
	
	Private Sub txtOverridePath_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtOverridePath.TextChanged
		
		Call CheckForSave()
		
	End Sub
	
	Private Sub txtPass_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtPass.TextChanged
		
		' This handler only enables Save. Any later CheckForSave call recomputes both buttons from
		' every field.
		If txtPass.Text <> tPassword Then
			cmdSave.Enabled = True
		End If
		
	End Sub
	
	Private Sub lblPassword_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lblPassword.Click
		
		If txtPass.PasswordChar = "*" Then
			txtPass.PasswordChar = Chr(0)
		Else
			txtPass.PasswordChar = "*"
		End If
		
	End Sub
	
	Private Sub txtPass_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtPass.Validating
		
		Dim Cancel As Boolean = eventArgs.Cancel
		Dim sMessage As String
		
		Cancel = True  'assume invalid until tested
		sMessage = txtPass.Text
		' In DM mode an empty password is rejected. Otherwise an empty one passes, for example ""
		' with DM off leaves Cancel False, and any non-empty text must pass ValidPass.
		If CBool(chkDM.CheckState) = True Then  'it's a dm client so is pw required?
			If sMessage = "" Then GoTo EventExitSub
		End If
		If sMessage <> "" Then    'pw field can be empty
			If Not ValidPass(sMessage) Then GoTo EventExitSub
		End If
		Cancel = False
		
EventExitSub: 
		eventArgs.Cancel = Cancel
		
	End Sub
	
	Private Sub txtPlayerName_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtPlayerName.TextChanged
		
		If txtPlayerName.Text <> tPlayerName Then
			cmdSave.Enabled = True
			cmdAbandon.Text = "Cancel"
		End If
		
	End Sub
	
	Private Sub txtPlayerName_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtPlayerName.Validating
		
		Dim Cancel As Boolean = eventArgs.Cancel
		Dim sMessage As String
		
		Cancel = True  'assume invalid until tested
		sMessage = txtPlayerName.Text
		' An empty player name is always rejected. A non-empty one is checked with ValidPass.
		If sMessage <> "" Then    'playername can't be empty
			If Not ValidPass(sMessage) Then GoTo EventExitSub
		Else
			GoTo EventExitSub
		End If
		Cancel = False
		
EventExitSub: 
		eventArgs.Cancel = Cancel
		
	End Sub
	
	Private Sub txtPlayerPassword_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtPlayerPassword.TextChanged
		
		If txtPlayerPassword.Text <> tPlayerPass Then
			cmdSave.Enabled = True
			cmdAbandon.Text = "Cancel"
		End If
		
	End Sub
	
	Private Sub txtPlayerPassword_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtPlayerPassword.Validating
		
		Dim Cancel As Boolean = eventArgs.Cancel
		Dim sMessage As String
		
		Cancel = True  'assume invalid until tested
		sMessage = txtPlayerPassword.Text
		' The player password follows the same rule: it cannot be empty and must pass ValidPass.
		If sMessage <> "" Then
			If Not ValidPass(sMessage) Then GoTo EventExitSub
		Else
			GoTo EventExitSub
		End If
		Cancel = False
		
EventExitSub: 
		eventArgs.Cancel = Cancel
		
	End Sub
	
	Private Sub txtPort_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtPort.TextChanged
		
		If txtPort.Text <> tCurServerPort Then
			cmdSave.Enabled = True
			cmdAbandon.Text = "Cancel"
		End If
		
	End Sub
	
	Private Sub txtIP_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtIP.TextChanged
		
		If txtIP.Text <> tCurServerIP Then
			cmdSave.Enabled = True
			cmdAbandon.Text = "Cancel"
		End If
		
	End Sub
	
	Private Sub txtIP_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtIP.Validating
		
		Dim Cancel As Boolean = eventArgs.Cancel
		Dim sMessage As String
		Dim iResult As Short
		Dim tNewIP As String
		
		tNewIP = ""
		sMessage = txtIP.Text
		' ValidServerIP returns 0 to reject the text and keep focus, and 1 to accept it as typed.
		' Any other value is written into the port box, and tNewIP replaces the address. For
		' example, a return of 2000 puts "2000" in txtPort.
		iResult = ValidServerIP(sMessage, tNewIP)
		Select Case iResult
			Case 0
				Cancel = True
			Case 1
				Cancel = False
			Case Else
				Cancel = False
				'we have a result so put values in their boxes
				txtPort.Text = iResult
				txtIP.Text = tNewIP
		End Select
		eventArgs.Cancel = Cancel
		
	End Sub
	
	Private Sub txtPort_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtPort.Validating
		
		Dim Cancel As Boolean = eventArgs.Cancel
		Dim sMessage As String
		
		sMessage = txtPort.Text
		' Setting Cancel to True keeps focus in the port box until ValidPort accepts its text.
		If Not ValidPort(sMessage) Then
			Cancel = True
		Else
			Cancel = False
		End If
		
		eventArgs.Cancel = Cancel
		
	End Sub
End Class
