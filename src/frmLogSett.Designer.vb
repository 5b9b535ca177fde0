<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmLogSett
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
    Public WithEvents chkSpeakerBold As System.Windows.Forms.CheckBox
	Public WithEvents _cmdMode_0 As System.Windows.Forms.Button
	Public WithEvents _cmdMode_5 As System.Windows.Forms.Button
	Public WithEvents _cmdMode_4 As System.Windows.Forms.Button
	Public WithEvents _cmdMode_3 As System.Windows.Forms.Button
	Public WithEvents _cmdMode_2 As System.Windows.Forms.Button
	Public WithEvents _cmdMode_1 As System.Windows.Forms.Button
	Public WithEvents cmdCancel As System.Windows.Forms.Button
	Public WithEvents cmdSave As System.Windows.Forms.Button
Public dlgColourColor As System.Windows.Forms.ColorDialog
	Public WithEvents lblBackground As System.Windows.Forms.Label
	Public WithEvents _lblColour_6 As System.Windows.Forms.Label
	Public WithEvents _lblColour_5 As System.Windows.Forms.Label
	Public WithEvents lblParty As System.Windows.Forms.Label
	Public WithEvents _lblColour_0 As System.Windows.Forms.Label
	Public WithEvents lblTalk As System.Windows.Forms.Label
	Public WithEvents _lblColour_2 As System.Windows.Forms.Label
	Public WithEvents _lblColour_4 As System.Windows.Forms.Label
	Public WithEvents _lblColour_3 As System.Windows.Forms.Label
	Public WithEvents _lblColour_1 As System.Windows.Forms.Label
	Public WithEvents lblWhisper As System.Windows.Forms.Label
	Public WithEvents lblShout As System.Windows.Forms.Label
	Public WithEvents lblTell As System.Windows.Forms.Label
	Public WithEvents lblOOC As System.Windows.Forms.Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
    Public WithEvents cmdMode As Microsoft.VisualBasic.Compatibility.VB6.ButtonArray
    Public WithEvents lblColour As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmLogSett))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.chkSpeakerBold = New System.Windows.Forms.CheckBox
        Me.lblBackground = New System.Windows.Forms.Label
        Me._cmdMode_0 = New System.Windows.Forms.Button
        Me._cmdMode_5 = New System.Windows.Forms.Button
        Me._cmdMode_4 = New System.Windows.Forms.Button
        Me._cmdMode_3 = New System.Windows.Forms.Button
        Me._cmdMode_2 = New System.Windows.Forms.Button
        Me._cmdMode_1 = New System.Windows.Forms.Button
        Me.cmdCancel = New System.Windows.Forms.Button
        Me.cmdSave = New System.Windows.Forms.Button
        Me.dlgColourColor = New System.Windows.Forms.ColorDialog
        Me._lblColour_6 = New System.Windows.Forms.Label
        Me._lblColour_5 = New System.Windows.Forms.Label
        Me.lblParty = New System.Windows.Forms.Label
        Me._lblColour_0 = New System.Windows.Forms.Label
        Me.lblTalk = New System.Windows.Forms.Label
        Me._lblColour_2 = New System.Windows.Forms.Label
        Me._lblColour_4 = New System.Windows.Forms.Label
        Me._lblColour_3 = New System.Windows.Forms.Label
        Me._lblColour_1 = New System.Windows.Forms.Label
        Me.lblWhisper = New System.Windows.Forms.Label
        Me.lblShout = New System.Windows.Forms.Label
        Me.lblTell = New System.Windows.Forms.Label
        Me.lblOOC = New System.Windows.Forms.Label
        Me.cmdMode = New Microsoft.VisualBasic.Compatibility.VB6.ButtonArray(Me.components)
        Me.lblColour = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
        CType(Me.cmdMode, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblColour, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'chkSpeakerBold
        '
        Me.chkSpeakerBold.BackColor = System.Drawing.Color.FromArgb(CType(CType(161, Byte), Integer), CType(CType(120, Byte), Integer), CType(CType(147, Byte), Integer))
        Me.chkSpeakerBold.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkSpeakerBold.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkSpeakerBold.ForeColor = System.Drawing.SystemColors.WindowText
        Me.chkSpeakerBold.Location = New System.Drawing.Point(248, 42)
        Me.chkSpeakerBold.Name = "chkSpeakerBold"
        Me.chkSpeakerBold.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkSpeakerBold.Size = New System.Drawing.Size(113, 13)
        Me.chkSpeakerBold.TabIndex = 22
        Me.chkSpeakerBold.Text = "Bold Speaker"
        Me.ToolTip1.SetToolTip(Me.chkSpeakerBold, "Check this if you want the speaker (character name) of each line to be emphasised.")
        Me.chkSpeakerBold.UseVisualStyleBackColor = False
        '
        'lblBackground
        '
        Me.lblBackground.BackColor = System.Drawing.Color.Transparent
        Me.lblBackground.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblBackground.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblBackground.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblBackground.Location = New System.Drawing.Point(248, 12)
        Me.lblBackground.Name = "lblBackground"
        Me.lblBackground.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblBackground.Size = New System.Drawing.Size(67, 17)
        Me.lblBackground.TabIndex = 21
        Me.lblBackground.Text = "Background"
        Me.ToolTip1.SetToolTip(Me.lblBackground, "This colour will be used in the background of finished HTML files")
        '
        '_cmdMode_0
        '
        Me._cmdMode_0.BackColor = System.Drawing.Color.FromArgb(CType(CType(161, Byte), Integer), CType(CType(120, Byte), Integer), CType(CType(147, Byte), Integer))
        Me._cmdMode_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdMode_0.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me._cmdMode_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdMode.SetIndex(Me._cmdMode_0, CType(0, Short))
        Me._cmdMode_0.Location = New System.Drawing.Point(128, 8)
        Me._cmdMode_0.Name = "_cmdMode_0"
        Me._cmdMode_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdMode_0.Size = New System.Drawing.Size(97, 25)
        Me._cmdMode_0.TabIndex = 19
        Me._cmdMode_0.TabStop = False
        Me._cmdMode_0.UseVisualStyleBackColor = False
        '
        '_cmdMode_5
        '
        Me._cmdMode_5.BackColor = System.Drawing.Color.FromArgb(CType(CType(161, Byte), Integer), CType(CType(120, Byte), Integer), CType(CType(147, Byte), Integer))
        Me._cmdMode_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdMode_5.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me._cmdMode_5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdMode.SetIndex(Me._cmdMode_5, CType(5, Short))
        Me._cmdMode_5.Location = New System.Drawing.Point(128, 133)
        Me._cmdMode_5.Name = "_cmdMode_5"
        Me._cmdMode_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdMode_5.Size = New System.Drawing.Size(97, 25)
        Me._cmdMode_5.TabIndex = 16
        Me._cmdMode_5.UseVisualStyleBackColor = False
        '
        '_cmdMode_4
        '
        Me._cmdMode_4.BackColor = System.Drawing.Color.FromArgb(CType(CType(161, Byte), Integer), CType(CType(120, Byte), Integer), CType(CType(147, Byte), Integer))
        Me._cmdMode_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdMode_4.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me._cmdMode_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdMode.SetIndex(Me._cmdMode_4, CType(4, Short))
        Me._cmdMode_4.Location = New System.Drawing.Point(128, 108)
        Me._cmdMode_4.Name = "_cmdMode_4"
        Me._cmdMode_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdMode_4.Size = New System.Drawing.Size(97, 25)
        Me._cmdMode_4.TabIndex = 15
        Me._cmdMode_4.UseVisualStyleBackColor = False
        '
        '_cmdMode_3
        '
        Me._cmdMode_3.BackColor = System.Drawing.Color.FromArgb(CType(CType(161, Byte), Integer), CType(CType(120, Byte), Integer), CType(CType(147, Byte), Integer))
        Me._cmdMode_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdMode_3.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me._cmdMode_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdMode.SetIndex(Me._cmdMode_3, CType(3, Short))
        Me._cmdMode_3.Location = New System.Drawing.Point(128, 83)
        Me._cmdMode_3.Name = "_cmdMode_3"
        Me._cmdMode_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdMode_3.Size = New System.Drawing.Size(97, 25)
        Me._cmdMode_3.TabIndex = 14
        Me._cmdMode_3.UseVisualStyleBackColor = False
        '
        '_cmdMode_2
        '
        Me._cmdMode_2.BackColor = System.Drawing.Color.FromArgb(CType(CType(161, Byte), Integer), CType(CType(120, Byte), Integer), CType(CType(147, Byte), Integer))
        Me._cmdMode_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdMode_2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me._cmdMode_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdMode.SetIndex(Me._cmdMode_2, CType(2, Short))
        Me._cmdMode_2.Location = New System.Drawing.Point(128, 58)
        Me._cmdMode_2.Name = "_cmdMode_2"
        Me._cmdMode_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdMode_2.Size = New System.Drawing.Size(97, 25)
        Me._cmdMode_2.TabIndex = 13
        Me._cmdMode_2.UseVisualStyleBackColor = False
        '
        '_cmdMode_1
        '
        Me._cmdMode_1.BackColor = System.Drawing.Color.FromArgb(CType(CType(161, Byte), Integer), CType(CType(120, Byte), Integer), CType(CType(147, Byte), Integer))
        Me._cmdMode_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdMode_1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me._cmdMode_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdMode.SetIndex(Me._cmdMode_1, CType(1, Short))
        Me._cmdMode_1.Location = New System.Drawing.Point(128, 33)
        Me._cmdMode_1.Name = "_cmdMode_1"
        Me._cmdMode_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdMode_1.Size = New System.Drawing.Size(97, 25)
        Me._cmdMode_1.TabIndex = 12
        Me._cmdMode_1.UseVisualStyleBackColor = False
        '
        'cmdCancel
        '
        Me.cmdCancel.BackColor = System.Drawing.Color.FromArgb(CType(CType(161, Byte), Integer), CType(CType(120, Byte), Integer), CType(CType(147, Byte), Integer))
        Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCancel.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCancel.Location = New System.Drawing.Point(152, 170)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCancel.Size = New System.Drawing.Size(57, 24)
        Me.cmdCancel.TabIndex = 10
        Me.cmdCancel.Text = "Cancel"
        Me.cmdCancel.UseVisualStyleBackColor = False
        '
        'cmdSave
        '
        Me.cmdSave.BackColor = System.Drawing.Color.FromArgb(CType(CType(161, Byte), Integer), CType(CType(120, Byte), Integer), CType(CType(147, Byte), Integer))
        Me.cmdSave.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdSave.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdSave.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSave.Location = New System.Drawing.Point(88, 170)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdSave.Size = New System.Drawing.Size(57, 24)
        Me.cmdSave.TabIndex = 9
        Me.cmdSave.Text = "Save"
        Me.cmdSave.UseVisualStyleBackColor = False
        '
        '_lblColour_6
        '
        Me._lblColour_6.BackColor = System.Drawing.Color.FromArgb(CType(CType(161, Byte), Integer), CType(CType(120, Byte), Integer), CType(CType(147, Byte), Integer))
        Me._lblColour_6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblColour_6.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblColour_6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblColour.SetIndex(Me._lblColour_6, CType(6, Short))
        Me._lblColour_6.Location = New System.Drawing.Point(328, 8)
        Me._lblColour_6.Name = "_lblColour_6"
        Me._lblColour_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblColour_6.Size = New System.Drawing.Size(33, 25)
        Me._lblColour_6.TabIndex = 20
        '
        '_lblColour_5
        '
        Me._lblColour_5.BackColor = System.Drawing.Color.FromArgb(CType(CType(161, Byte), Integer), CType(CType(120, Byte), Integer), CType(CType(147, Byte), Integer))
        Me._lblColour_5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblColour_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblColour_5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblColour.SetIndex(Me._lblColour_5, CType(5, Short))
        Me._lblColour_5.Location = New System.Drawing.Point(88, 133)
        Me._lblColour_5.Name = "_lblColour_5"
        Me._lblColour_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblColour_5.Size = New System.Drawing.Size(33, 25)
        Me._lblColour_5.TabIndex = 8
        '
        'lblParty
        '
        Me.lblParty.BackColor = System.Drawing.Color.Transparent
        Me.lblParty.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblParty.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblParty.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblParty.Location = New System.Drawing.Point(8, 135)
        Me.lblParty.Name = "lblParty"
        Me.lblParty.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblParty.Size = New System.Drawing.Size(67, 20)
        Me.lblParty.TabIndex = 1
        Me.lblParty.Text = "Party"
        Me.lblParty.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        '_lblColour_0
        '
        Me._lblColour_0.BackColor = System.Drawing.Color.FromArgb(CType(CType(161, Byte), Integer), CType(CType(120, Byte), Integer), CType(CType(147, Byte), Integer))
        Me._lblColour_0.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblColour_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblColour_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblColour.SetIndex(Me._lblColour_0, CType(0, Short))
        Me._lblColour_0.Location = New System.Drawing.Point(88, 8)
        Me._lblColour_0.Name = "_lblColour_0"
        Me._lblColour_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblColour_0.Size = New System.Drawing.Size(33, 25)
        Me._lblColour_0.TabIndex = 18
        '
        'lblTalk
        '
        Me.lblTalk.BackColor = System.Drawing.Color.Transparent
        Me.lblTalk.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTalk.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTalk.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblTalk.Location = New System.Drawing.Point(8, 10)
        Me.lblTalk.Name = "lblTalk"
        Me.lblTalk.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTalk.Size = New System.Drawing.Size(67, 20)
        Me.lblTalk.TabIndex = 17
        Me.lblTalk.Text = "Talk"
        Me.lblTalk.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        '_lblColour_2
        '
        Me._lblColour_2.BackColor = System.Drawing.Color.FromArgb(CType(CType(161, Byte), Integer), CType(CType(120, Byte), Integer), CType(CType(147, Byte), Integer))
        Me._lblColour_2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblColour_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblColour_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblColour.SetIndex(Me._lblColour_2, CType(2, Short))
        Me._lblColour_2.Location = New System.Drawing.Point(88, 58)
        Me._lblColour_2.Name = "_lblColour_2"
        Me._lblColour_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblColour_2.Size = New System.Drawing.Size(33, 25)
        Me._lblColour_2.TabIndex = 11
        '
        '_lblColour_4
        '
        Me._lblColour_4.BackColor = System.Drawing.Color.FromArgb(CType(CType(161, Byte), Integer), CType(CType(120, Byte), Integer), CType(CType(147, Byte), Integer))
        Me._lblColour_4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblColour_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblColour_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblColour.SetIndex(Me._lblColour_4, CType(4, Short))
        Me._lblColour_4.Location = New System.Drawing.Point(88, 108)
        Me._lblColour_4.Name = "_lblColour_4"
        Me._lblColour_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblColour_4.Size = New System.Drawing.Size(33, 25)
        Me._lblColour_4.TabIndex = 7
        '
        '_lblColour_3
        '
        Me._lblColour_3.BackColor = System.Drawing.Color.FromArgb(CType(CType(161, Byte), Integer), CType(CType(120, Byte), Integer), CType(CType(147, Byte), Integer))
        Me._lblColour_3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblColour_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblColour_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblColour.SetIndex(Me._lblColour_3, CType(3, Short))
        Me._lblColour_3.Location = New System.Drawing.Point(88, 83)
        Me._lblColour_3.Name = "_lblColour_3"
        Me._lblColour_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblColour_3.Size = New System.Drawing.Size(33, 25)
        Me._lblColour_3.TabIndex = 6
        '
        '_lblColour_1
        '
        Me._lblColour_1.BackColor = System.Drawing.Color.FromArgb(CType(CType(161, Byte), Integer), CType(CType(120, Byte), Integer), CType(CType(147, Byte), Integer))
        Me._lblColour_1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblColour_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblColour_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblColour.SetIndex(Me._lblColour_1, CType(1, Short))
        Me._lblColour_1.Location = New System.Drawing.Point(88, 33)
        Me._lblColour_1.Name = "_lblColour_1"
        Me._lblColour_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblColour_1.Size = New System.Drawing.Size(33, 25)
        Me._lblColour_1.TabIndex = 5
        '
        'lblWhisper
        '
        Me.lblWhisper.BackColor = System.Drawing.Color.Transparent
        Me.lblWhisper.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblWhisper.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblWhisper.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblWhisper.Location = New System.Drawing.Point(8, 60)
        Me.lblWhisper.Name = "lblWhisper"
        Me.lblWhisper.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblWhisper.Size = New System.Drawing.Size(67, 20)
        Me.lblWhisper.TabIndex = 4
        Me.lblWhisper.Text = "Whisper"
        Me.lblWhisper.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblShout
        '
        Me.lblShout.BackColor = System.Drawing.Color.Transparent
        Me.lblShout.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblShout.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblShout.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblShout.Location = New System.Drawing.Point(8, 35)
        Me.lblShout.Name = "lblShout"
        Me.lblShout.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblShout.Size = New System.Drawing.Size(67, 20)
        Me.lblShout.TabIndex = 3
        Me.lblShout.Text = "Shout"
        Me.lblShout.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblTell
        '
        Me.lblTell.BackColor = System.Drawing.Color.Transparent
        Me.lblTell.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTell.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTell.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblTell.Location = New System.Drawing.Point(8, 85)
        Me.lblTell.Name = "lblTell"
        Me.lblTell.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTell.Size = New System.Drawing.Size(67, 20)
        Me.lblTell.TabIndex = 2
        Me.lblTell.Text = "Tell"
        Me.lblTell.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblOOC
        '
        Me.lblOOC.BackColor = System.Drawing.Color.Transparent
        Me.lblOOC.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblOOC.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblOOC.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblOOC.Location = New System.Drawing.Point(8, 110)
        Me.lblOOC.Name = "lblOOC"
        Me.lblOOC.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblOOC.Size = New System.Drawing.Size(67, 20)
        Me.lblOOC.TabIndex = 0
        Me.lblOOC.Text = "OOC"
        Me.lblOOC.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'frmLogSett
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(161, Byte), Integer), CType(CType(120, Byte), Integer), CType(CType(147, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(444, 206)
        Me.Controls.Add(Me.chkSpeakerBold)
        Me.Controls.Add(Me._cmdMode_0)
        Me.Controls.Add(Me._cmdMode_5)
        Me.Controls.Add(Me._cmdMode_4)
        Me.Controls.Add(Me._cmdMode_3)
        Me.Controls.Add(Me._cmdMode_2)
        Me.Controls.Add(Me._cmdMode_1)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdSave)
        Me.Controls.Add(Me.lblBackground)
        Me.Controls.Add(Me._lblColour_6)
        Me.Controls.Add(Me._lblColour_5)
        Me.Controls.Add(Me.lblParty)
        Me.Controls.Add(Me._lblColour_0)
        Me.Controls.Add(Me.lblTalk)
        Me.Controls.Add(Me._lblColour_2)
        Me.Controls.Add(Me._lblColour_4)
        Me.Controls.Add(Me._lblColour_3)
        Me.Controls.Add(Me._lblColour_1)
        Me.Controls.Add(Me.lblWhisper)
        Me.Controls.Add(Me.lblShout)
        Me.Controls.Add(Me.lblTell)
        Me.Controls.Add(Me.lblOOC)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(3, 24)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmLogSett"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Logging Options"
        CType(Me.cmdMode, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblColour, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
#End Region 
End Class
