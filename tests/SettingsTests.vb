Imports System.IO
Imports NWNLaunchandLog.My.MyProject

Public Class SettingsTests
    Implements IDisposable

    ''' <summary>
    ''' xUnit makes a new instance for each test and disposes it afterwards, so every form a test
    ''' opened is closed before the next test. OpenForms is copied with ToList first, because
    ''' closing a form takes it out of that collection and the loop would otherwise be walking a
    ''' collection that changes under it.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        For Each form As Windows.Forms.Form In Windows.Forms.Application.OpenForms.Cast(Of Windows.Forms.Form)().ToList()
            form.Close()
        Next
    End Sub

    ''' <summary>
    ''' Moves the focus from box to next, as the user leaving the box does.
    ''' </summary>
    Private Shared Sub Leave(ByVal box As Windows.Forms.Control, ByVal [next] As Windows.Forms.Control)
        ' Putting the focus on box first makes the second assignment a real focus move, so box's
        ' leave and validation handlers run. When they refuse the value, the focus stays on box,
        ' which the tests check with Assert.Same.
        box.FindForm().ActiveControl = box
        box.FindForm().ActiveControl = [next]
    End Sub

    <Fact>
    Public Sub ServerSettingsLoadCheckBrowseAndSave()
        Fresh()
        AddServer("Alpha", "IPAddress=127.0.0.1", "Port=5121", "Password=pw", "UseDMClient=False",
                  "UseLastPlayerName=True", "PlayerName=", "PlayerPass=", "OverrideSwitching=False", "OverridePath=")
        Directory.CreateDirectory(Path.Combine(GamePath, "override"))
        Directory.CreateDirectory(Path.Combine(GamePath, "hak"))
        Dim launcher = Started()
        ' The launcher is placed far to the right so that the check below can see the settings
        ' form open to its left.
        launcher.Left = 2300
        launcher.cboServer.Text = "Alpha"
        launcher.mnuServSett.PerformClick()
        Dim form = Forms.frmServerSett
        ' The launcher stays disabled while the settings form is open, and is enabled again only
        ' when the form is closed at the end of the test.
        Assert.False(launcher.Enabled)
        Assert.True(form.Left < launcher.Left)
        Assert.Equal({"127.0.0.1", "5121", "pw"}, {form.txtIP.Text, form.txtPort.Text, form.txtPass.Text})
        ' With the values just loaded and override switching off, nothing can be saved yet, and
        ' the override path and browse controls are off.
        Assert.False(form.cmdSave.Enabled Or form.txtOverridePath.Enabled Or form.cmdBrowse.Enabled)

        ' An address with only three parts is refused, so the focus stays in the IP box.
        form.txtIP.Text = "1.2.3"
        Leave(form.txtIP, form.txtPort)
        Assert.Same(form.txtIP, form.ActiveControl)
        ' An address given as IP:port is split on leaving, and the port part goes into the port
        ' box.
        form.txtIP.Text = "10.0.0.5:6000"
        Leave(form.txtIP, form.txtPort)
        Assert.Equal({"10.0.0.5", "6000"}, {form.txtIP.Text, form.txtPort.Text})
        ' A port of 1 is refused in the same way, and so is a password containing a colon further
        ' down.
        form.txtPort.Text = "1"
        Leave(form.txtPort, form.txtPass)
        Assert.Same(form.txtPort, form.ActiveControl)
        form.txtPort.Text = "5122"
        Leave(form.txtPort, form.txtPass)
        form.txtPass.Text = "p:w"
        Leave(form.txtPass, form.txtIP)
        Assert.Same(form.txtPass, form.ActiveControl)
        form.txtPass.Text = "pw"
        ' Turning override switching on and back off leaves it off, but still counts as an edit,
        ' so Save becomes enabled.
        Click(form.chkOverrideSwitch)
        Click(form.chkOverrideSwitch)
        Assert.True(form.cmdSave.Enabled)
        ' Unticking last login turns the player name box into a normal input box, and an empty
        ' name is refused on leaving.
        Click(form.chkLastLogin)
        Assert.Equal(Drawing.SystemColors.Window, form.txtPlayerName.BackColor)
        Leave(form.txtPlayerName, form.txtIP)
        Assert.Same(form.txtPlayerName, form.ActiveControl)
        form.txtPlayerName.Text = "Hero"
        form.txtPlayerPassword.Text = "secret"
        Leave(form.txtPlayerPassword, form.txtIP)

        ' The password label toggles the mask: Chr(0) shows the text plainly and a second click
        ' restores the asterisk.
        Click(form.lblPassword)
        Assert.Equal(Chr(0), form.txtPass.PasswordChar)
        Click(form.lblPassword)
        Assert.Equal("*"c, form.txtPass.PasswordChar)

        Click(form.chkOverrideSwitch)
        Assert.True(form.txtOverridePath.Enabled And form.cmdBrowse.Enabled)
        form.cmdBrowse.PerformClick()
        Dim browse = Forms.dlgBrowse
        Assert.False(form.Enabled)
        browse.dirLocation.Path = GamePath
        ' The override folder itself can't be chosen, so OK stays disabled until hak is picked.
        Pick(browse, "override")
        Assert.False(browse.cmdOKButton.Enabled)
        Pick(browse, "hak")
        browse.cmdOKButton.PerformClick()
        Assert.Equal(Path.Combine(GamePath, "hak"), form.txtOverridePath.Text)
        Assert.True(form.Enabled)

        ' Saving writes server.ini in this fixed key order with the edited values, and the Abandon
        ' button then reads Close.
        form.cmdSave.PerformClick()
        Assert.Equal({"IPAddress=10.0.0.5", "Port=5122", "Password=pw", "UseDMClient=False", "UseLastPlayerName=False", "PlayerName=Hero",
                      "PlayerPass=secret", "OverrideSwitching=True", "OverridePath=" & Path.Combine(GamePath, "hak")},
                     File.ReadAllLines(Path.Combine(LolaPath, "Alpha", "server.ini")))
        Assert.Equal("Close", form.cmdAbandon.Text)
        form.cmdAbandon.PerformClick()
        Assert.True(launcher.Enabled)
    End Sub

    <Fact>
    Public Sub LoggingSettingsStartFromTheGameColoursAndSave()
        Fresh()
        AddServer("Alpha", "IPAddress=127.0.0.1", "Port=5121")
        Dim launcher = Started()
        launcher.Top = 2500
        launcher.cboServer.Text = "Alpha"
        launcher.mnuLogSett.PerformClick()
        Dim form = Forms.frmLogSett
        ' Opening the logging settings creates logging.ini for the chosen server.
        Assert.True(File.Exists(Path.Combine(LolaPath, "Alpha", "logging.ini")))
        ' The colours are compared through ToArgb because Color equality also compares names, not
        ' just the channel values.
        Assert.Equal(Drawing.Color.FromArgb(255, 239, 80).ToArgb(), form.lblColour(1).BackColor.ToArgb())
        Assert.Equal("Exclude Auto", form.cmdMode(1).Text)

        ' cmdMode(0) steps through the modes on each click, and the fourth click comes back round
        ' to "Exclude Auto", the value read back below.
        Dim modes As New List(Of String)
        For i = 1 To 3
            form.cmdMode(0).PerformClick()
            modes.Add(form.cmdMode(0).Text)
        Next
        Assert.Equal({"Exclude Auto", "Fade Auto", "Include"}, modes)
        form.cmdMode(0).PerformClick()
        Dim before As Drawing.Color = form.lblColour(2).BackColor
        ' The test only needs the colour to differ from before, not any particular value.
        Answering(Sub() Click(form.lblColour(2)), "5|OK")
        Dim picked As Drawing.Color = form.lblColour(2).BackColor
        Assert.NotEqual(before, picked)
        form.chkSpeakerBold.CheckState = Windows.Forms.CheckState.Checked
        form.cmdSave.PerformClick()

        ' OpenLogIni reloads the saved file into ChatColours and iBoldSpeaker, so these checks
        ' prove the values were written and read back.
        NWNLaunchandLog.OpenLogIni("Alpha")
        Assert.Equal({picked.R, picked.G, picked.B}, {NWNLaunchandLog.ChatColours(2).Red, NWNLaunchandLog.ChatColours(2).Green, NWNLaunchandLog.ChatColours(2).Blue})
        Assert.Equal("Exclude Auto", NWNLaunchandLog.ChatColours(0).exclude)
        Assert.True(NWNLaunchandLog.iBoldSpeaker)
        ' The third line of logging.ini holds the channel edited above, as its RGB values followed
        ' by Ask.
        Assert.StartsWith("Whisper=" & picked.R & "," & picked.G & "," & picked.B & ",Ask", File.ReadAllLines(Path.Combine(LolaPath, "Alpha", "logging.ini"))(2))
    End Sub

    <Fact>
    Public Sub GeneralSettingsWriteTheGameSettingsLanguageAndFolder()
        Fresh()
        ' A [Deutsch] section with six talk mode names is added, so it is listed after English.
        File.AppendAllText(Path.Combine(LolaPath, "language.ini"), "[Deutsch]" & vbLf & "Sprechen" & vbLf & "Rufen" & vbLf & "Flüstern" & vbLf & "Sagen" & vbLf & "Server" & vbLf & "Gruppe" & vbLf)
        ' A second folder next to the game folder gets the same three game files, so it is taken
        ' as a valid install later in the test.
        Dim other As String = Path.Combine(GamePath, "..", "NWN2")
        Directory.CreateDirectory(other)
        For Each name As String In {"nwmain.exe", "chitin.key", "nwnplayer.ini"}
            File.Copy(Path.Combine(GamePath, name), Path.Combine(other, name))
        Next
        Dim launcher = Started()
        launcher.Top = 2500
        launcher.mnuGenSett.PerformClick()
        Dim form = Forms.frmGeneralSett
        Assert.False(launcher.Enabled)
        Assert.True(form.chkDoLogging.Checked And Not form.chkUnlockCamera.Checked And Not form.chkUnlockGore.Checked)
        Assert.Equal({"English", "Deutsch"}, form.cboLanguage.Items.Cast(Of String)())
        Assert.True(form.optDetected.Checked)
        Click(form.chkUnlockCamera)
        Click(form.chkUnlockGore)
        form.cboLanguage.Text = "Deutsch"
        form.cmdSave.PerformClick()
        Dim player As String() = File.ReadAllLines(Path.Combine(GamePath, "nwnplayer.ini"))
        Assert.Contains("UnlockCamera=1", player)
        Assert.Contains("Memory Level=2", player)
        ' CheckNWNIni rereads nwnplayer.ini and language.ini, so the flags and the bracketed
        ' German talk mode confirm what Save wrote.
        NWNLaunchandLog.CheckNWNIni()
        Assert.True(NWNLaunchandLog.iCamUnlocked And NWNLaunchandLog.iGoreUnlocked And NWNLaunchandLog.iLoggingEnabled)
        Assert.Equal("[Sprechen]", NWNLaunchandLog.TalkModes(0))
        Assert.True(launcher.Enabled)

        Dim playerIni As String = Path.Combine(GamePath, "nwnplayer.ini")
        ' With only the two section headers present, Save adds its keys straight under [Game
        ' Options] and leaves [Server Options] and its line as they were.
        File.WriteAllLines(playerIni, {"[Game Options]", "[Server Options]", "Hide Second Store Item=0"})
        launcher.mnuGenSett.PerformClick()
        Click(Forms.frmGeneralSett.chkUnlockGore)
        Forms.frmGeneralSett.cmdSave.PerformClick()
        Assert.Equal({"[Game Options]", "Memory Level=1", "Memory Access=1", "ClientChatLogging=1", "[Server Options]", "Hide Second Store Item=0"},
                     File.ReadAllLines(playerIni))

        launcher.mnuGenSett.PerformClick()
        form = Forms.frmGeneralSett
        form.optAlternative.Checked = True
        form.txtPath.Text = Path.Combine(GamePath, "logs")
        ' A folder with no game executable is refused with this single message, and Browse won't
        ' accept it either.
        Assert.Equal({"You have not selected a path containing an NWN executable."}, Answering(Sub() form.cmdSave.PerformClick(), "OK"))
        form.cmdBrowse.PerformClick()
        Dim browse = Forms.dlgBrowse
        browse.dirLocation.Path = GamePath
        Pick(browse, "logs")
        Assert.False(browse.cmdOKButton.Enabled)
        browse.dirLocation.Path = Path.Combine(GamePath, "..")
        Pick(browse, "NWN2")
        browse.cmdOKButton.PerformClick()
        ' GetFullPath removes the ".." from other, matching the resolved path that the message and
        ' tDataPath report.
        Assert.Equal("Changed NWN path to:" & Path.GetFullPath(other), Answering(Sub() form.cmdSave.PerformClick(), "OK").Single())
        Assert.Equal(Path.GetFullPath(other), NWNLaunchandLog.tDataPath)
        Assert.Equal(Drawing.Color.FromArgb(192, 0, 0), ImageColour(launcher.pctSou))

        launcher.mnuGenSett.PerformClick()
        Forms.frmGeneralSett.optDetected.Checked = True
        ' Going back to the detected option restores GamePath and reports it as a change too.
        Assert.Equal("Changed NWN path to:" & GamePath, Answering(Sub() Forms.frmGeneralSett.cmdSave.PerformClick(), "OK").Single())
        Assert.Equal(GamePath, NWNLaunchandLog.tDataPath)
        launcher.mnuGenSett.PerformClick()
        ' Abandoning without saving still enables the launcher again.
        Forms.frmGeneralSett.cmdAbandon.PerformClick()
        Assert.True(launcher.Enabled)
    End Sub
End Class
