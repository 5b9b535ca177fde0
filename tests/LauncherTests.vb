Imports System.IO

Public Class LauncherTests
    Implements IDisposable

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Closing the default form lets the next Launcher() call build a new one.
        Launcher().Close()
    End Sub

    <Fact>
    Public Sub StartListsServersAndShowsTheGamePartsFound()
        Fresh()
        AddServer("Alpha", "IPAddress=127.0.0.1", "Port=5121")
        ' A folder without server.ini is reported in txtPeek and left out of the list.
        Directory.CreateDirectory(Path.Combine(LolaPath, "Stray"))
        ' Removing xp2.key turns the Hotu light red (192,0,0), while Nwn and Sou, whose files
        ' remain, stay green (0,192,0).
        File.Delete(Path.Combine(GamePath, "xp2.key"))
        Dim form = Started()
        Assert.Equal({"Alpha"}, form.cboServer.Items.Cast(Of String)())
        Assert.Contains("Stray: no INI file", form.txtPeek.Text)
        Assert.Equal(Drawing.Color.FromArgb(0, 192, 0), ImageColour(form.pctNwn))
        Assert.Equal(Drawing.Color.FromArgb(0, 192, 0), ImageColour(form.pctSou))
        Assert.Equal(Drawing.Color.FromArgb(192, 0, 0), ImageColour(form.pctHotu))
        Assert.True(form.mnuOpenToolset.Enabled)
    End Sub

    <Fact>
    Public Sub AddServerChecksNameAddressAndPortThenRestoresADeletedOne()
        Fresh()
        Dim form = Started()
        ' The dialogs come in this order: 0 name, 1 error for a/b, 2 name, 3 address, 4 error for
        ' 1.2.3, 5 address, 6 port, 7 port again (since 1 is out of range and no error is shown),
        ' 8 confirmation.
        Dim said = Answering(Sub() form.CmdAddServer.PerformClick(),
                             "a/b|OK", "Retry", "Beta|OK", "1.2.3|OK", "Retry", "10.0.0.1|OK", "1|OK", "5121|OK", "OK")
        Assert.StartsWith("Sorry, you need to enter a valid name", said(1))
        Assert.StartsWith("Sorry, you need to enter a valid dotted IP address", said(4))
        Assert.Equal("Beta directory created", said(8))
        Assert.Equal({"IPAddress=10.0.0.1", "Port=5121"}, File.ReadAllLines(Path.Combine(LolaPath, "Beta", "server.ini")))
        Assert.Equal({"Beta"}, form.cboServer.Items.Cast(Of String)())

        form.cboServer.Text = "Beta"
        form.CmdDelServer.PerformClick()
        ' A port typed after the address skips the port prompt, so only three dialogs appear.
        Answering(Sub() form.mnuAddServer.PerformClick(), "Gamma|OK", "10.0.0.2:5122|OK", "OK")
        Assert.Equal({"IPAddress=10.0.0.2", "Port=5122"}, File.ReadAllLines(Path.Combine(LolaPath, "Gamma", "server.ini")))
        ' Beta's folder still holds server.bak, so the name is found and Yes restores it instead
        ' of creating a new one.
        said = Answering(Sub() form.mnuAddServer.PerformClick(), "Beta|OK", "Yes", "OK")
        Assert.StartsWith("This server name is already recorded.", said(1))
        Assert.Equal("The Beta server has been added back to the list.", said(2))
        Assert.Equal({"Beta", "Gamma"}, form.cboServer.Items.Cast(Of String)().OrderBy(Function(name) name))
    End Sub

    <Fact>
    Public Sub SelectingAServerEnablesItsButtonsAndDeletingItKeepsABackup()
        Fresh()
        AddServer("Alpha", "IPAddress=127.0.0.1", "Port=5121")
        Dim form = Started()
        ' Launch, delete and server settings stay off until a server is chosen.
        Assert.False(form.pctLaunch.Enabled Or form.mnuLaunch.Enabled Or form.CmdDelServer.Enabled Or form.mnuServSett.Enabled)
        form.cboServer.Text = "Alpha"
        Assert.True(form.pctLaunch.Enabled And form.mnuLaunch.Enabled And form.pctLogging.Enabled And form.mnuLogSett.Enabled)
        Assert.True(form.CmdDelServer.Enabled And form.pctServer.Enabled And form.mnuServSett.Enabled)
        ' Deleting renames server.ini to server.bak and keeps the folder and its logs.
        form.CmdDelServer.PerformClick()
        Assert.True(File.Exists(Path.Combine(LolaPath, "Alpha", "server.bak")))
        Assert.False(File.Exists(Path.Combine(LolaPath, "Alpha", "server.ini")))
        Assert.Empty(form.cboServer.Items)
        Assert.Equal("The server Alpha has been removed from your list, but the settings and log files still exist.", form.txtPeek.Text)
    End Sub

    <Fact>
    Public Sub ResolutionAboutAndClearingTheMessages()
        Fresh()
        Dim form = Started()
        form.mnuRes120.PerformClick()
        Assert.True(form.mnuRes120.Checked And Not form.mnuRes96.Checked)
        Assert.EndsWith("/ui/Default120/", NWNLaunchandLog.tUIPath)
        Assert.StartsWith("Lola v", Answering(Sub() form.mnuAbout.PerformClick(), "OK")(0))
        form.txtPeek.Text = "something"
        ' Double-clicking txtPeek clears it; OnDoubleClick is protected, so it is called through
        ' reflection.
        GetType(Windows.Forms.Control).GetMethod("OnDoubleClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(form.txtPeek, {EventArgs.Empty})
        Assert.Equal("", form.txtPeek.Text)
    End Sub

    <Fact>
    Public Sub ExitSavesTheSettings()
        Fresh("ExitOnLaunch=False|LastServer=Old|NWNPathInUse=|Language=English|Resolution=96")
        RunInOwnProcess("mnuRes120", "mnuExit")
        Assert.Equal({"ExitOnLaunch=False", "LastServer=", "NWNPathInUse=" & GamePath, "Language=English", "Resolution=120"},
                     File.ReadAllLines(Path.Combine(LolaPath, "lola.ini")))
    End Sub
End Class
