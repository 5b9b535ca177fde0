<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlgBrowse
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
    Public WithEvents dirLocation As Microsoft.VisualBasic.Compatibility.VB6.DirListBox
    Public WithEvents drvVolume As Microsoft.VisualBasic.Compatibility.VB6.DriveListBox
    Public WithEvents cmdCancelButton As System.Windows.Forms.Button
    Public WithEvents cmdOKButton As System.Windows.Forms.Button
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
        Me.dirLocation = New Microsoft.VisualBasic.Compatibility.VB6.DirListBox
        Me.drvVolume = New Microsoft.VisualBasic.Compatibility.VB6.DriveListBox
        Me.cmdCancelButton = New System.Windows.Forms.Button
        Me.cmdOKButton = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'dirLocation
        '
        Me.dirLocation.BackColor = System.Drawing.SystemColors.Window
        Me.dirLocation.Cursor = System.Windows.Forms.Cursors.Default
        Me.dirLocation.ForeColor = System.Drawing.SystemColors.WindowText
        Me.dirLocation.FormattingEnabled = True
        Me.dirLocation.IntegralHeight = False
        Me.dirLocation.Location = New System.Drawing.Point(8, 36)
        Me.dirLocation.Name = "dirLocation"
        Me.dirLocation.Size = New System.Drawing.Size(189, 147)
        Me.dirLocation.TabIndex = 3
        '
        'drvVolume
        '
        Me.drvVolume.BackColor = System.Drawing.SystemColors.Window
        Me.drvVolume.Cursor = System.Windows.Forms.Cursors.Default
        Me.drvVolume.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.drvVolume.ForeColor = System.Drawing.SystemColors.WindowText
        Me.drvVolume.FormattingEnabled = True
        Me.drvVolume.Location = New System.Drawing.Point(8, 12)
        Me.drvVolume.Name = "drvVolume"
        Me.drvVolume.Size = New System.Drawing.Size(189, 21)
        Me.drvVolume.TabIndex = 2
        '
        'cmdCancelButton
        '
        Me.cmdCancelButton.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCancelButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCancelButton.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdCancelButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCancelButton.Location = New System.Drawing.Point(18, 189)
        Me.cmdCancelButton.Name = "cmdCancelButton"
        Me.cmdCancelButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCancelButton.Size = New System.Drawing.Size(81, 25)
        Me.cmdCancelButton.TabIndex = 1
        Me.cmdCancelButton.Text = "Cancel"
        Me.cmdCancelButton.UseVisualStyleBackColor = False
        '
        'cmdOKButton
        '
        Me.cmdOKButton.BackColor = System.Drawing.SystemColors.Control
        Me.cmdOKButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdOKButton.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdOKButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdOKButton.Location = New System.Drawing.Point(114, 189)
        Me.cmdOKButton.Name = "cmdOKButton"
        Me.cmdOKButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdOKButton.Size = New System.Drawing.Size(81, 25)
        Me.cmdOKButton.TabIndex = 0
        Me.cmdOKButton.Text = "OK"
        Me.cmdOKButton.UseVisualStyleBackColor = False
        '
        'dlgBrowse
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(207, 226)
        Me.ControlBox = False
        Me.Controls.Add(Me.dirLocation)
        Me.Controls.Add(Me.drvVolume)
        Me.Controls.Add(Me.cmdCancelButton)
        Me.Controls.Add(Me.cmdOKButton)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Location = New System.Drawing.Point(184, 250)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "dlgBrowse"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Locate...."
        Me.ResumeLayout(False)

    End Sub
#End Region 
End Class
