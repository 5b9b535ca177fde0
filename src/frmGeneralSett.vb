' Settings dialog for the shared launcher values: the game install path, the language, logging,
' camera and gore unlocks, and close on launch. Load reads the language list from language.ini,
' copies the shared values into the controls, places the form next to frmLauncher and disables the
' launcher until Save or Abandon re-enables it and closes the form. Every control's change handler
' calls CheckForChange, which enables Save when something differs from the stored values. Save
' checks a new path for nwmain.exe before applying anything, then writes back the flags and the
' language and calls the helpers that act on them.
Option Strict Off
Option Explicit On
Imports Microsoft.VisualBasic.Compatibility

Partial Friend Class frmGeneralSett
	Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Called from each checkbox, the combo and the path box, and from the radio buttons, so Save
    ''' tracks the controls after every edit.
    ''' </summary>
    Private Sub CheckForChange()
        ' Apply is enabled only while some control or the path differs from the stored settings;
        ' any CheckState but Unchecked counts as on.
        If iLoggingEnabled = (chkDoLogging.CheckState <> CheckState.Unchecked) And iCamUnlocked = (chkUnlockCamera.CheckState <> CheckState.Unchecked) And iGoreUnlocked = (chkUnlockGore.CheckState <> CheckState.Unchecked) And iExitOnLaunch = (chkCloseLola.CheckState <> CheckState.Unchecked) And cboLanguage.Text = tLanguage And txtPath.Text = tDataPath Then
            cmdSave.Enabled = False
        Else
            cmdSave.Enabled = True
        End If

    End Sub

    Private Sub cboLanguage_SelectedIndexChanged(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles cboLanguage.SelectedIndexChanged
        CheckForChange()
    End Sub

    Private Sub chkCloseLola_CheckStateChanged(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles chkCloseLola.CheckStateChanged
        CheckForChange()
    End Sub

    Private Sub chkDoLogging_CheckStateChanged(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles chkDoLogging.CheckStateChanged
        CheckForChange()
    End Sub

    Private Sub chkUnlockCamera_CheckStateChanged(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles chkUnlockCamera.CheckStateChanged
        CheckForChange()
    End Sub

    Private Sub chkUnlockGore_CheckStateChanged(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles chkUnlockGore.CheckStateChanged
        CheckForChange()
    End Sub

    Private Sub cmdAbandon_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles cmdAbandon.Click
        frmLauncher.Enabled = True
        Me.Close()
    End Sub

    Private Sub cmdBrowse_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles cmdBrowse.Click
        tBrowseType = "NWN Installation"
        ' Sets the shared tBrowseType before showing dlgBrowse; Show is modeless and returns at
        ' once.
        dlgBrowse.Show()
    End Sub

    Private Sub cmdSave_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles cmdSave.Click
        Dim PathTest As String

        If tDataPath <> txtPath.Text Then                        'User has selected a new path
            PathTest = txtPath.Text
            ' Dir gives back the bare file name when the file exists and an empty string when it
            ' does not, so only a folder that directly holds nwmain.exe passes.
            PathTest = Dir(PathTest & "\" & "nwmain.exe")    'Check if its valid
            If PathTest = "nwmain.exe" Then
                tDataPath = txtPath.Text
                Call CheckNWNIni()                       'Check nwn.ini
                MsgBox("Changed NWN path to:" & txtPath.Text)
                frmLauncher.Enabled = True
                Call IndicateInstall()
                ' Close does not leave the sub, so after a path change the flags and language
                ' below are still applied.
                Me.Close()
            Else
                MsgBox("You have not selected a path containing an NWN executable.")
                ' A bad path leaves every setting, the flags and language included, unchanged and
                ' keeps the dialog open.
                Exit Sub
            End If
        End If

        iExitOnLaunch = (chkCloseLola.CheckState <> CheckState.Unchecked)
        If iLoggingEnabled <> chkDoLogging.CheckState Or iCamUnlocked <> chkUnlockCamera.CheckState Or iGoreUnlocked <> chkUnlockGore.CheckState Then
            ' Each checkbox is reduced to a Boolean, with Indeterminate counting as on, before
            ' being handed to UpdateNWNSettings.
            Call UpdateNWNSettings((chkDoLogging.CheckState <> CheckState.Unchecked), (chkUnlockCamera.CheckState <> CheckState.Unchecked), (chkUnlockGore.CheckState <> CheckState.Unchecked))
        End If
        ' The stored flags are updated only after the call, so the comparison above still sees the
        ' old values.
        iLoggingEnabled = (chkDoLogging.CheckState <> CheckState.Unchecked)
        iCamUnlocked = (chkUnlockCamera.CheckState <> CheckState.Unchecked)
        iGoreUnlocked = (chkUnlockGore.CheckState <> CheckState.Unchecked)

        If tLanguage <> cboLanguage.Text Then
            tLanguage = cboLanguage.Text
            Call ChangeLanguage()
        End If

        frmLauncher.Enabled = True
        Me.Close()
    End Sub

    Private Sub txtPath_TextChanged(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles txtPath.TextChanged
        CheckForChange()
    End Sub

    'Build the list of languages
    Private Sub GetLanguageList()
        Dim FName As String, TitleString As String
        Dim tChar As String
        Dim EndLen As Short
        Dim FileNo As Short

        cboLanguage.Items.Clear()
        ' Without the file, English is the only choice offered.
        FName = tLolaPath & "\language.ini"
        If Dir(FName) <> "language.ini" Then
            cboLanguage.Items.Add("English")
            Exit Sub
        End If
        FileNo = FreeFile()
        FileOpen(FileNo, FName, OpenMode.Input)
        Do While Not EOF(FileNo)
            TitleString = LineInput(FileNo)
            tChar = Mid(TitleString, 1, 1)
            ' A line is taken only when it both starts with "[" and ends with "]"; for "[Deutsch]"
            ' the length is 9, so Mid(…, 2, 7) yields "Deutsch". A line of just "[" fails the end
            ' test, and "[]" adds an empty entry.
            If tChar = "[" Then
                EndLen = Len(TitleString)
                tChar = Mid(TitleString, EndLen, 1)
                If tChar = "]" Then
                    cboLanguage.Items.Add(Mid(TitleString, 2, EndLen - 2))
                End If
            End If
        Loop
        FileClose(FileNo)
    End Sub

    Private Sub frmGeneralSett_Load(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles MyBase.Load
        Dim Lcv As Short
        Dim LItem As String
        Dim mTop As Single

        Call GetLanguageList()

        ' Both tops are compared in twips; Me.Top is converted back to pixels afterwards.
        mTop = VB6.PixelsToTwipsY(frmLauncher.Top)

        ' With less room above the launcher than this form's height, the form opens just below the
        ' launcher; otherwise it sits directly above it.
        If mTop < VB6.PixelsToTwipsY(Me.Height) Then
            mTop = mTop + VB6.PixelsToTwipsY(frmLauncher.Height)
        Else
            mTop = mTop - VB6.PixelsToTwipsY(Me.Height)
        End If
        Me.Top = VB6.TwipsToPixelsY(mTop)
        Me.Left = frmLauncher.Left

        ' Setting these fires CheckStateChanged and so CheckForChange, which is why Save is
        ' disabled again at the end of Load.
        If iExitOnLaunch Then chkCloseLola.CheckState = System.Windows.Forms.CheckState.Checked
        If iLoggingEnabled Then chkDoLogging.CheckState = System.Windows.Forms.CheckState.Checked
        If iCamUnlocked Then chkUnlockCamera.CheckState = System.Windows.Forms.CheckState.Checked
        If iGoreUnlocked Then chkUnlockGore.CheckState = System.Windows.Forms.CheckState.Checked

        ' Lcv ends as the one-based position of the match, so SelectedIndex is Lcv - 1. With no
        ' match it selects the last item, and with an empty list Lcv stays 0 and the index is -1,
        ' meaning no selection.
        Do While cboLanguage.Items.Count > Lcv
            LItem = VB6.GetItemString(cboLanguage, Lcv)
            Debug.Print(LItem)
            Lcv = Lcv + 1
            If tLanguage = LItem Then Exit Do
        Loop
        Debug.Print("Picked Language: " & Lcv)
        cboLanguage.SelectedIndex = Lcv - 1
        txtPath.Text = tDataPath
        ' A stored path equal to the detected one picks the Detected option and hides the path box
        ' and Browse button.
        If tDataPath = tNWNPath Then
            optDetected.Checked = True
            txtPath.Visible = False
            cmdBrowse.Visible = False
        Else
            optAlternative.Checked = True
            txtPath.Visible = True
            cmdBrowse.Visible = True
        End If
        frmLauncher.Enabled = False
        ' Must stay last, because the control assignments above raise change events that can
        ' enable Save.
        cmdSave.Enabled = False
    End Sub

    Private Sub optAlternative_CheckedChanged(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles optAlternative.CheckedChanged
        If eventSender.Checked Then
            txtPath.Visible = True
            cmdBrowse.Visible = True
            ' When the stored path is the detected one, switching to Alternative enables Save at
            ' once, before any path is chosen.
            If tDataPath = tNWNPath Then
                cmdSave.Enabled = True
            Else
                CheckForChange()
            End If
        End If
    End Sub

    Private Sub optDetected_CheckedChanged(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles optDetected.CheckedChanged
        If eventSender.Checked Then
            ' Apply reads the path box, so it takes the detected install.
            txtPath.Text = tNWNPath
            txtPath.Visible = False
            cmdBrowse.Visible = False
            CheckForChange()
        End If
    End Sub
End Class
