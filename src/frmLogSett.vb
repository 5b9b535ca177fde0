Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6

Friend Class frmLogSett
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Splits an OLE colour (red in the low byte, then green, then blue) into its three bytes.
    ''' Example: 9664673 gives red 161, green 120, blue 147.
    ''' </summary>
    Public Sub GetRGBValues(ByVal lColor As Integer, ByRef Red As Byte, ByRef Green As Byte, ByRef Blue As Byte)
        Dim i As Integer

        On Error GoTo L0
        ' Integer division by 256 leaves the low byte as the remainder: 9664673 / 256 = 37752, and
        ' 9664673 - 37752*256 = 161.
        i = Int(lColor / 256)
        Red = lColor - (i * 256)
        lColor = i
        i = Int(lColor / 256)
        Green = lColor - (i * 256)
        Blue = i

        Exit Sub
        'Error handing
L0:
        Dim strText As String
        strText = "Error in Logging GetRGBValues" & vbNewLine & "Initial colour value was " & lColor & vbNewLine & _
        "Red value determined to be " & Red & vbNewLine & "Green value determined to be " & Green _
         & vbNewLine & "Blue value determined to be " & Blue & vbNewLine & "Send this info to Jordan at admin@launcher.example"
        ' Errors are not raised; they are appended to the launcher's txtPeek box, and the caller
        ' carries on with whatever bytes were already set.
        frmLauncher.txtPeek.Text = frmLauncher.txtPeek.Text & vbNewLine & strText

    End Sub

    Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
        Me.Close()
    End Sub

    Private Sub cmdMode_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdMode.Click
        Dim Index As Short = cmdMode.GetIndex(eventSender)
        Dim ModeCtr As Short
        Dim i As Short

        Dim ThisMode As String
        'Read in button's text
        ThisMode = cmdMode(Index).Text

        'Look for current button text in excludemodes
        For i = 0 To 2
            ' There is no early exit, so if the text appears in more than one slot the last match
            ' decides.
            If ExcludeModes(i) = ThisMode Then ModeCtr = i + 1
        Next i

        ' Text matching slot 2 wraps round to slot 0, and text matching no slot leaves ModeCtr at
        ' 0, so it also shows slot 0.
        If ModeCtr > 2 Then ModeCtr = 0
        cmdMode(Index).Text = ExcludeModes(ModeCtr)
    End Sub

    Private Sub cmdSave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSave.Click
        Dim sIndex As Integer

        'Run through chat colours
        ChatColoursRow = 0 'Set to be start of ChatColours array
        ' Chat channels use indices 0 to 5 in both control arrays; ToOle gives the red-low integer
        ' GetRGBValues expects.
        Do
            sIndex = ChatColoursRow 'sIndex is current ChatColoursRow
            'Save current colour into global variables
            GetRGBValues(ColorTranslator.ToOle(lblColour(ChatColoursRow).BackColor), ChatColours(sIndex).Red, ChatColours(sIndex).Green, ChatColours(sIndex).Blue)
            'Save current mode into global variables
            ChatColours(sIndex).exclude = cmdMode(ChatColoursRow).Text
            ChatColoursRow = ChatColoursRow + 1 'Add one to ChatColoursRow
        Loop Until ChatColoursRow > 5
        'Run through misc colours
        MiscColoursRow = 0 'Set to be start of MiscColours array
        ' Misc colours start at label index 6, so this loop runs once, for the background label.
        Do
            sIndex = MiscColoursRow 'sIndex is current MiscColoursRow
            'Save colour
            GetRGBValues(ColorTranslator.ToOle(lblColour(MiscColoursRow + 6).BackColor), MiscColours(sIndex).Red, MiscColours(sIndex).Green, MiscColours(sIndex).Blue)
            MiscColoursRow = MiscColoursRow + 1 'Add one to MiscColoursRow
        Loop Until MiscColoursRow > 0

        'Save chkSpeakerBold checkbox
        iBoldSpeaker = chkSpeakerBold.CheckState

        'Save settings to ini file
        SaveLogIni(tLaunchServer)

        'Unload form
        Me.Close()
    End Sub

    Private Sub frmLogSett_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim CurrentRow As Integer

        On Error GoTo LoadError
        lblTalk.Text = TalkModes(0)
        lblShout.Text = TalkModes(1)
        lblWhisper.Text = TalkModes(2)
        lblTell.Text = TalkModes(3)
        lblParty.Text = TalkModes(5)
        'TalkModes(4) is OOC which is already loaded.
        Me.Text = "Logging Options - " & tLaunchServer

        'Set top/left so the start of the controll
        Dim sngTop As Single
        sngTop = VB6.PixelsToTwipsY(frmLauncher.Top)
        ' If the launcher sits too near the top to fit this form above it, the form goes below the
        ' launcher; otherwise it goes directly above.
        If sngTop < VB6.PixelsToTwipsY(Me.Height) Then
            sngTop = sngTop + VB6.PixelsToTwipsY(frmLauncher.Height)
        Else
            sngTop = sngTop - VB6.PixelsToTwipsY(Me.Height)
        End If
        Me.Top = VB6.TwipsToPixelsY(sngTop)

        Me.Left = frmLauncher.Left

        'Set default chat colours
        ChatColoursRow = 0 'Set to be start of ChatColours array
        Do
            CurrentRow = ChatColoursRow
            ' RGB packs the bytes red-low, which is the layout FromOle reads back.
            lblColour(ChatColoursRow).BackColor = ColorTranslator.FromOle(RGB(ChatColours(CurrentRow).Red, ChatColours(CurrentRow).Green, ChatColours(CurrentRow).Blue))
            cmdMode(ChatColoursRow).Text = ChatColours(CurrentRow).exclude
            ChatColoursRow = ChatColoursRow + 1 'Add one to ChatColoursRow
        Loop Until ChatColoursRow > 5

        'Set default misc colours
        MiscColoursRow = 0 'Set to be start of MiscColours array
        CurrentRow = MiscColoursRow
        lblColour(MiscColoursRow + 6).BackColor = ColorTranslator.FromOle(RGB(MiscColours(CurrentRow).Red, MiscColours(CurrentRow).Green, MiscColours(CurrentRow).Blue))

        'Set chkSpeakerBold checkbox
        If iBoldSpeaker Then
            chkSpeakerBold.CheckState = System.Windows.Forms.CheckState.Checked
        Else
            chkSpeakerBold.CheckState = System.Windows.Forms.CheckState.Unchecked
        End If

        Exit Sub

' An error ends the load early, leaving later labels and buttons at their designer defaults.
LoadError:
        Dim strText As String
        strText = "Error in Logging Form_Load" & vbNewLine & "Launch server was '" & tLaunchServer _
        & "'" & vbNewLine & "Stopped at chat colour " & ChatColoursRow & vbNewLine & "Colours are " _
         & ChatColours(ChatColoursRow).Red & "," & ChatColours(ChatColoursRow).Green & "," & ChatColours(ChatColoursRow).Blue _
         & vbNewLine & "Exclude was set to " & ChatColours(ChatColoursRow).exclude & vbNewLine & "Send this info to Jordan at admin@launcher.example"
        frmLauncher.txtPeek.Text = frmLauncher.txtPeek.Text & vbNewLine & strText
    End Sub

    Private Sub lblColour_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lblColour.Click
        'When the user clicks on a lblcolour to change the colour
        Dim Index As Short = lblColour.GetIndex(eventSender)
        dlgColourColor.AnyColor = True
        dlgColourColor.Color = lblColour(Index).BackColor
        dlgColourColor.ShowDialog()
        ' Cancelling leaves Color at the value set before ShowDialog, so the label keeps its
        ' colour.
        lblColour(Index).BackColor = dlgColourColor.Color
    End Sub

End Class
