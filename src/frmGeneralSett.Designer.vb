<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Friend Class frmGeneralSett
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
	Public WithEvents cboLanguage As System.Windows.Forms.ComboBox
	Public WithEvents cmdBrowse As System.Windows.Forms.Button
    Public WithEvents txtPath As System.Windows.Forms.TextBox
	Public WithEvents optAlternative As System.Windows.Forms.RadioButton
	Public WithEvents optDetected As System.Windows.Forms.RadioButton
	Public WithEvents chkUnlockGore As System.Windows.Forms.CheckBox
	Public WithEvents chkUnlockCamera As System.Windows.Forms.CheckBox
	Public WithEvents chkDoLogging As System.Windows.Forms.CheckBox
	Public WithEvents chkCloseLola As System.Windows.Forms.CheckBox
	Public WithEvents cmdAbandon As System.Windows.Forms.Button
	Public WithEvents cmdSave As System.Windows.Forms.Button
    Public WithEvents lblLanguage As System.Windows.Forms.Label
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmGeneralSett))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.txtPath = New System.Windows.Forms.TextBox
        Me.cmdAbandon = New System.Windows.Forms.Button
        Me.cmdSave = New System.Windows.Forms.Button
        Me.cboLanguage = New System.Windows.Forms.ComboBox
        Me.cmdBrowse = New System.Windows.Forms.Button
        Me.optAlternative = New System.Windows.Forms.RadioButton
        Me.optDetected = New System.Windows.Forms.RadioButton
        Me.chkUnlockGore = New System.Windows.Forms.CheckBox
        Me.chkUnlockCamera = New System.Windows.Forms.CheckBox
        Me.chkDoLogging = New System.Windows.Forms.CheckBox
        Me.chkCloseLola = New System.Windows.Forms.CheckBox
        Me.lblLanguage = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'txtPath
        '
        Me.txtPath.AcceptsReturn = True
        Me.txtPath.BackColor = System.Drawing.SystemColors.GrayText
        Me.txtPath.CausesValidation = False
        Me.txtPath.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPath.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPath.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtPath.Location = New System.Drawing.Point(24, 120)
        Me.txtPath.MaxLength = 0
        Me.txtPath.Name = "txtPath"
        Me.txtPath.ReadOnly = True
        Me.txtPath.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPath.Size = New System.Drawing.Size(137, 20)
        Me.txtPath.TabIndex = 8
        Me.ToolTip1.SetToolTip(Me.txtPath, "Path to alternative override folder")
        '
        'cmdAbandon
        '
        Me.cmdAbandon.BackColor = System.Drawing.Color.FromArgb(CType(CType(161, Byte), Integer), CType(CType(120, Byte), Integer), CType(CType(147, Byte), Integer))
        Me.cmdAbandon.CausesValidation = False
        Me.cmdAbandon.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdAbandon.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdAbandon.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdAbandon.Location = New System.Drawing.Point(104, 176)
        Me.cmdAbandon.Name = "cmdAbandon"
        Me.cmdAbandon.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdAbandon.Size = New System.Drawing.Size(81, 25)
        Me.cmdAbandon.TabIndex = 1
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
        Me.cmdSave.Location = New System.Drawing.Point(16, 176)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdSave.Size = New System.Drawing.Size(81, 25)
        Me.cmdSave.TabIndex = 0
        Me.cmdSave.Text = "Apply"
        Me.ToolTip1.SetToolTip(Me.cmdSave, "Save changes to the server settings")
        Me.cmdSave.UseVisualStyleBackColor = False
        '
        'cboLanguage
        '
        Me.cboLanguage.BackColor = System.Drawing.Color.FromArgb(CType(CType(161, Byte), Integer), CType(CType(120, Byte), Integer), CType(CType(147, Byte), Integer))
        Me.cboLanguage.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboLanguage.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLanguage.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cboLanguage.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboLanguage.Location = New System.Drawing.Point(88, 148)
        Me.cboLanguage.Name = "cboLanguage"
        Me.cboLanguage.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboLanguage.Size = New System.Drawing.Size(97, 21)
        Me.cboLanguage.TabIndex = 10
        '
        'cmdBrowse
        '
        Me.cmdBrowse.BackColor = System.Drawing.SystemColors.Control
        Me.cmdBrowse.CausesValidation = False
        Me.cmdBrowse.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdBrowse.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdBrowse.Font = New System.Drawing.Font("Courier New", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdBrowse.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdBrowse.Location = New System.Drawing.Point(164, 120)
        Me.cmdBrowse.Name = "cmdBrowse"
        Me.cmdBrowse.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdBrowse.Size = New System.Drawing.Size(21, 21)
        Me.cmdBrowse.TabIndex = 9
        Me.cmdBrowse.Text = "…"
        Me.cmdBrowse.UseVisualStyleBackColor = False
        '
        'optAlternative
        '
        Me.optAlternative.BackColor = System.Drawing.Color.FromArgb(CType(CType(161, Byte), Integer), CType(CType(120, Byte), Integer), CType(CType(147, Byte), Integer))
        Me.optAlternative.Cursor = System.Windows.Forms.Cursors.Default
        Me.optAlternative.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.optAlternative.ForeColor = System.Drawing.SystemColors.WindowText
        Me.optAlternative.Location = New System.Drawing.Point(8, 96)
        Me.optAlternative.Name = "optAlternative"
        Me.optAlternative.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optAlternative.Size = New System.Drawing.Size(185, 17)
        Me.optAlternative.TabIndex = 7
        Me.optAlternative.TabStop = True
        Me.optAlternative.Text = "Use the following install of NWN"
        Me.optAlternative.UseVisualStyleBackColor = False
        '
        'optDetected
        '
        Me.optDetected.BackColor = System.Drawing.Color.FromArgb(CType(CType(161, Byte), Integer), CType(CType(120, Byte), Integer), CType(CType(147, Byte), Integer))
        Me.optDetected.Cursor = System.Windows.Forms.Cursors.Default
        Me.optDetected.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.optDetected.ForeColor = System.Drawing.SystemColors.WindowText
        Me.optDetected.Location = New System.Drawing.Point(8, 80)
        Me.optDetected.Name = "optDetected"
        Me.optDetected.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optDetected.Size = New System.Drawing.Size(177, 13)
        Me.optDetected.TabIndex = 6
        Me.optDetected.TabStop = True
        Me.optDetected.Text = "Use detected install of NWN"
        Me.optDetected.UseVisualStyleBackColor = False
        '
        'chkUnlockGore
        '
        Me.chkUnlockGore.BackColor = System.Drawing.Color.FromArgb(CType(CType(161, Byte), Integer), CType(CType(120, Byte), Integer), CType(CType(147, Byte), Integer))
        Me.chkUnlockGore.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkUnlockGore.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkUnlockGore.ForeColor = System.Drawing.SystemColors.WindowText
        Me.chkUnlockGore.Location = New System.Drawing.Point(8, 56)
        Me.chkUnlockGore.Name = "chkUnlockGore"
        Me.chkUnlockGore.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkUnlockGore.Size = New System.Drawing.Size(153, 13)
        Me.chkUnlockGore.TabIndex = 5
        Me.chkUnlockGore.Text = "Unlock gore and chunking"
        Me.chkUnlockGore.UseVisualStyleBackColor = False
        '
        'chkUnlockCamera
        '
        Me.chkUnlockCamera.BackColor = System.Drawing.Color.FromArgb(CType(CType(161, Byte), Integer), CType(CType(120, Byte), Integer), CType(CType(147, Byte), Integer))
        Me.chkUnlockCamera.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkUnlockCamera.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkUnlockCamera.ForeColor = System.Drawing.SystemColors.WindowText
        Me.chkUnlockCamera.Location = New System.Drawing.Point(8, 40)
        Me.chkUnlockCamera.Name = "chkUnlockCamera"
        Me.chkUnlockCamera.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkUnlockCamera.Size = New System.Drawing.Size(105, 13)
        Me.chkUnlockCamera.TabIndex = 4
        Me.chkUnlockCamera.Text = "Unlock camera"
        Me.chkUnlockCamera.UseVisualStyleBackColor = False
        '
        'chkDoLogging
        '
        Me.chkDoLogging.BackColor = System.Drawing.Color.FromArgb(CType(CType(161, Byte), Integer), CType(CType(120, Byte), Integer), CType(CType(147, Byte), Integer))
        Me.chkDoLogging.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkDoLogging.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkDoLogging.ForeColor = System.Drawing.SystemColors.WindowText
        Me.chkDoLogging.Location = New System.Drawing.Point(8, 24)
        Me.chkDoLogging.Name = "chkDoLogging"
        Me.chkDoLogging.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkDoLogging.Size = New System.Drawing.Size(105, 13)
        Me.chkDoLogging.TabIndex = 3
        Me.chkDoLogging.Text = "Enable logging"
        Me.chkDoLogging.UseVisualStyleBackColor = False
        '
        'chkCloseLola
        '
        Me.chkCloseLola.BackColor = System.Drawing.Color.FromArgb(CType(CType(161, Byte), Integer), CType(CType(120, Byte), Integer), CType(CType(147, Byte), Integer))
        Me.chkCloseLola.CausesValidation = False
        Me.chkCloseLola.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkCloseLola.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkCloseLola.ForeColor = System.Drawing.SystemColors.WindowText
        Me.chkCloseLola.Location = New System.Drawing.Point(8, 8)
        Me.chkCloseLola.Name = "chkCloseLola"
        Me.chkCloseLola.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkCloseLola.Size = New System.Drawing.Size(153, 13)
        Me.chkCloseLola.TabIndex = 2
        Me.chkCloseLola.Text = "Close Lola after launching"
        Me.chkCloseLola.UseVisualStyleBackColor = False
        '
        'lblLanguage
        '
        Me.lblLanguage.BackColor = System.Drawing.Color.Transparent
        Me.lblLanguage.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblLanguage.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLanguage.Location = New System.Drawing.Point(32, 150)
        Me.lblLanguage.Name = "lblLanguage"
        Me.lblLanguage.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblLanguage.Size = New System.Drawing.Size(65, 17)
        Me.lblLanguage.TabIndex = 11
        Me.lblLanguage.Text = "Language"
        '
        'frmGeneralSett
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(161, Byte), Integer), CType(CType(120, Byte), Integer), CType(CType(147, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(202, 212)
        Me.ControlBox = False
        Me.Controls.Add(Me.cboLanguage)
        Me.Controls.Add(Me.cmdBrowse)
        Me.Controls.Add(Me.txtPath)
        Me.Controls.Add(Me.optAlternative)
        Me.Controls.Add(Me.optDetected)
        Me.Controls.Add(Me.chkUnlockGore)
        Me.Controls.Add(Me.chkUnlockCamera)
        Me.Controls.Add(Me.chkDoLogging)
        Me.Controls.Add(Me.chkCloseLola)
        Me.Controls.Add(Me.cmdAbandon)
        Me.Controls.Add(Me.cmdSave)
        Me.Controls.Add(Me.lblLanguage)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(3, 22)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmGeneralSett"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "General Settings"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region 
End Class
