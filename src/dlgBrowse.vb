Friend Class dlgBrowse
	Inherits System.Windows.Forms.Form
	'Class for browsing directories.
	Public tNewPath As String 'this variable stores the path selected in this dialog.
	
	Private Sub cmdCancelButton_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancelButton.Click
		If tBrowseType = "NWN Installation" Then
			frmGeneralSett.Enabled = True
		End If
		If tBrowseType = "override folder" Then
			frmServerSett.Enabled = True
		End If
		Me.Close()
	End Sub
	
	Private Sub cmdOKButton_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOKButton.Click
		Debug.Print("Selected path: " & tNewPath)
		If tBrowseType = "NWN Installation" Then
			frmGeneralSett.txtPath.Text = tNewPath
		End If 
		If tBrowseType = "override folder" Then
			frmServerSett.txtOverridePath.Text = tNewPath
		End If 
		' OK reuses Cancel so the calling form is re-enabled and the dialog closed the same way.
		cmdCancelButton_Click(Me.cmdCancelButton, New System.EventArgs())
	End Sub
	
	Private Sub dirLocation_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles dirLocation.SelectedIndexChanged
		Dim TempDir As String

		'Do some test to the selected string to turn off the OK button if needed.
		TempDir = Me.dirLocation.DirList(Me.dirLocation.DirListIndex)
		Debug.Print("The selected path is " & TempDir)
		
		'Save this path in new var so that it can be used if OK is hit.
		tNewPath = TempDir
		
		If CheckExeRequired Then
			' Dir returns an empty string when nwmain.exe is not in the folder.
			If Not Dir(TempDir & "\nwmain.exe") = "" Then
				Me.cmdOKButton.Enabled = True
				tNewPath = TempDir
			Else
				Me.cmdOKButton.Enabled = False
				tNewPath = ""
			End If
		End If
		
		If CheckAltOverrideRequired Then
			' A folder ending in "override" is refused, e.g. "C:\NWN\override" and also
			' "C:\NWN\myoverride"; any path containing "override.previous" is refused, subfolders
			' included.
			If (Microsoft.VisualBasic.Right(TempDir, 8) = "override") Or InStr(TempDir, "override.previous") > 0 Then
				Me.cmdOKButton.Enabled = False
				tNewPath = ""
			Else
				Me.cmdOKButton.Enabled = True
				tNewPath = TempDir
			End If
		End If
	End Sub

	Function CheckExeRequired()
		If tBrowseType = "NWN Installation" Then
			CheckExeRequired = True
		Else
			CheckExeRequired = False
		End If
	End Function

	Function CheckAltOverrideRequired()
		If tBrowseType = "override folder" Then
			CheckAltOverrideRequired = True
		Else
			CheckAltOverrideRequired = False
		End If
	End Function
	
	
	Private Sub drvVolume_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles drvVolume.SelectedIndexChanged
    Dim i As Short
		Dim s As String
		
		s = Me.drvVolume.Drive
		' For a drive entry such as "c: [System]", i = 2 and s becomes "C:".
		i = InStrRev(s, ":")
		
		s = Mid(s, 1, i)
		s = UCase(s)
		
		'Change the DirListBox path to the drive selected in the driver list box.
		Me.dirLocation.Path = s & "\"
	End Sub
	
	
	Private Sub dlgBrowse_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        If tBrowseType = "NWN Installation" Then
            ' The calling form stays disabled until Cancel or OK re-enables it.
            frmGeneralSett.Enabled = False
        End If
        If tBrowseType = "override folder" Then
            frmServerSett.Enabled = False
        End If
        If CheckExeRequired Then
            Me.cmdOKButton.Enabled = False
        End If
        'Initialize the dlgBrowse to a default value.
        Me.dirLocation.DirListIndex = -1
        ' Runs the selection checks once for the starting folder, so tNewPath and the OK button
        ' match what is shown before the user clicks anything.
        dirLocation_SelectedIndexChanged(Me.dirLocation, New System.EventArgs())
        Me.Text = "Locate " & tBrowseType & "..."
    End Sub
End Class
