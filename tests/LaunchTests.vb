Imports System.Diagnostics
Imports System.IO
Imports System.Threading.Tasks

Public Class LaunchTests
    Implements IDisposable

    ''' <summary>
    ''' xUnit builds a new instance for each test and disposes it afterwards. Closing the default
    ''' form here lets My.Forms create a new one on the next Launcher() call, so each test starts
    ''' with a launcher that has not run yet.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Launcher().Close()
    End Sub

    Private Shared Function Game(ByVal name As String) As String
        Return File.ReadAllText(Path.Combine(GamePath, name))
    End Function

    Private Shared Function ServerWithOverride(ByVal password As String) As String
        ' The override folder sits beside the game folder, and the path keeps its ".." as written,
        ' because the assertions expect nwn.ini to hold exactly this string.
        Dim overridePath As String = Path.Combine(GamePath, "..", "alpha-hak")
        Directory.CreateDirectory(overridePath)
        AddServer("Alpha", "IPAddress=127.0.0.1", "Port=5121", "Password=" & password, "UseDMClient=True",
                  "UseLastPlayerName=False", "PlayerName=Hero", "PlayerPass=secret", "OverrideSwitching=True", "OverridePath=" & overridePath)
        Return overridePath
    End Function

    ''' <summary>
    ''' Watches nwn.ini while the game runs (the launcher waits for it on its own thread).
    ''' </summary>
    Private Shared Function OverrideDuringSession() As Task(Of String)
        Return Task.Run(Function()
                            WaitForFile(Path.Combine(GamePath, "logs", "nwclientlog1.txt"))
                            Return Game("nwn.ini")
                        End Function)
    End Function

    <Fact>
    Public Sub LaunchConnectsThenFilesAndConvertsTheLog()
        Fresh()
        Dim overridePath As String = ServerWithOverride("pw")
        File.WriteAllLines(Path.Combine(LolaPath, "Alpha", "logging.ini"), {"Talk=10,11,12,Include", "Shout=1,1,1,Include", "Whisper=1,1,1,Include",
                           "Tell=1,1,1,Include", "OOC=1,1,1,Include", "Party=1,1,1,Include", "Background=1,2,3,n/a", "BoldSpeaker=True"})
        ' With no answers, Started fails if the start opens any dialog.
        Dim form = Started()
        form.cboServer.Text = "Alpha"
        Dim during = OverrideDuringSession()
        form.mnuLaunch.PerformClick()

        ' While the session runs, nwn.ini names the server's override folder; afterwards it is
        ' back to .\override.
        Assert.Contains("OVERRIDE=" & overridePath & vbCrLf, during.Result)
        Assert.Contains("OVERRIDE=.\override" & vbCrLf, Game("nwn.ini"))
        Assert.Contains("Player Name=Hero" & vbCrLf & "Password=secret" & vbCrLf, Game("nwnplayer.ini"))
        ' The log is moved, not copied: it leaves logs and is filed once in the server's folder.
        ' Its name is three two-digit fields, an apostrophe, four digits, a dash and two digits.
        Assert.False(File.Exists(Path.Combine(GamePath, "logs", "nwclientlog1.txt")))
        Dim filed As String = Directory.GetFiles(Path.Combine(LolaPath, "Alpha"), "*.txt").Single()
        Assert.Matches("^\d\d-\d\d-\d\d'\d{4}-\d\d\.txt$", Path.GetFileName(filed))
        ' The arguments follow server.ini: -dmc, then +connect address:port, then +password.
        Assert.Equal("[Talk] nwmain.exe: -dmc +connect 127.0.0.1:5121 +password pw", File.ReadAllText(filed).Trim())
        Dim html As String = File.ReadAllText(Path.ChangeExtension(filed, ".htm"))
        Assert.StartsWith("<HTML><BODY BGCOLOR=010203 TEXT=0A0B0C>", html)
        Assert.Contains("<B>nwmain.exe</B>: -dmc +connect 127.0.0.1:5121 +password pw<BR>", html)
        ' After converting, the launcher asks in txtPeek and turns cmdFade and cmdInclude into Yes
        ' and No.
        Assert.Contains("Successfully converted log file to HTML. View file?", form.txtPeek.Text)
        Assert.True(form.cmdFade.Visible And form.cmdInclude.Visible)
        Assert.Equal({"Yes", "No"}, {form.cmdFade.Text, form.cmdInclude.Text})
    End Sub

    <Fact>
    Public Sub JustLaunchSendsNoConnectAndAnEmptyLogIsNotFiled()
        Fresh()
        ' This password puts a server notice into the only log line, so the session counts as
        ' empty and nothing is filed.
        ServerWithOverride("GameSpy Connect Failed")
        Dim form = Started()
        form.cboServer.Text = "Alpha"
        form.mnuLaunch.PerformClick()
        Assert.Equal("The log file from this session is empty.", form.txtPeek.Text)
        Assert.Empty(Directory.GetFiles(Path.Combine(LolaPath, "Alpha"), "*.txt"))

        File.Delete(Path.Combine(GamePath, "logs", "nwclientlog1.txt"))
        ' With the box checked, only -dmc is passed, with no connect or password, so the line
        ' counts and is filed.
        Click(form.chkDoNotConnect)
        form.mnuLaunch.PerformClick()
        Dim filed As String = Directory.GetFiles(Path.Combine(LolaPath, "Alpha"), "*.txt").Single()
        Assert.Equal("[Talk] nwmain.exe: -dmc", File.ReadAllText(filed).Trim())
    End Sub

    <Fact>
    Public Sub ExitOnLaunchStartsTheGameAndTheNextStartFilesItsLog()
        ' ExitOnLaunch ends the launcher's process after starting the game, so Driver runs it in a
        ' separate process.
        Fresh("ExitOnLaunch=True|LastServer=|NWNPathInUse=|Language=English|Resolution=96")
        AddServer("Alpha", "IPAddress=127.0.0.1", "Port=5121")
        RunInOwnProcess("server=Alpha", "mnuLaunch")
        Assert.Contains("LastServer=Alpha", File.ReadAllLines(Path.Combine(LolaPath, "lola.ini")))
        Dim log As String = Path.Combine(GamePath, "logs", "nwclientlog1.txt")
        WaitForFile(log)

        ' A new start finds the waiting log and asks; Yes files and converts it.
        Dim said As List(Of String) = Answering(Sub() Launcher().Show(), "Yes")
        Assert.StartsWith("There is a log file waiting to be processed.", said(0))
        Assert.False(File.Exists(log))
        Dim filed As String = Directory.GetFiles(Path.Combine(LolaPath, "Alpha"), "*.txt").Single()
        Assert.Equal("[Talk] nwmain.exe: +connect 127.0.0.1:5121", File.ReadAllText(filed).Trim())
        Assert.True(File.Exists(Path.ChangeExtension(filed, ".htm")))
    End Sub

    <Fact>
    Public Sub OpenLogConvertsWithTheDefaultOrTheServersColours()
        Fresh()
        AddServer("Alpha", "IPAddress=127.0.0.1", "Port=5121")
        File.WriteAllLines(Path.Combine(LolaPath, "Alpha", "logging.ini"), {"Talk=10,11,12,Include", "Shout=1,1,1,Include", "Whisper=1,1,1,Exclude Auto"})
        Dim log As String = Path.Combine(GamePath, "logs", "chat.txt")
        File.WriteAllLines(log, {"[Sun] Bob: [Whisper] hey", "WARNING: LocalVaultFilter=x"})
        Dim form = Started()
        ' The answer types the log's path into the file dialog and presses Open.
        Answering(Sub() form.mnuOpenLog.PerformClick(), log & "|Open")
        Dim html As String = File.ReadAllText(Path.ChangeExtension(log, ".htm"))
        ' With no server chosen, the default colours apply: text F0F0F0, whispers greyed with
        ' 808080 rather than dropped, and the LocalVaultFilter warning removed.
        Assert.Contains("TEXT=F0F0F0>", html)
        Assert.Contains(": <font color=808080> hey</font><BR>", html)
        Assert.DoesNotContain("LocalVaultFilter", html)
        Assert.Contains("View file?", form.txtPeek.Text)

        form.cmdInclude.PerformClick()
        Assert.False(form.pctLaunch.Enabled Or form.mnuLaunch.Enabled)
        form.cboServer.Text = "Alpha"
        Answering(Sub() form.mnuOpenLog.PerformClick(), log & "|Open")
        html = File.ReadAllText(Path.ChangeExtension(log, ".htm"))
        ' Once Alpha is chosen, its logging.ini applies: Talk's colour becomes the text, and
        ' Whisper's Exclude Auto drops Bob's line.
        Assert.Contains("TEXT=0A0B0C>", html)
        Assert.DoesNotContain("Bob", html)
        form.cmdInclude.PerformClick()
        File.Delete(Path.ChangeExtension(log, ".htm"))
        Answering(Sub() form.mnuOpenLog.PerformClick(), "Cancel")
        Assert.False(File.Exists(Path.ChangeExtension(log, ".htm")))
    End Sub

    <Fact>
    Public Sub ViewOpensTheHtmlAndNoOrTheTimeoutClosesThePrompt()
        Fresh()
        AddServer("Alpha", "IPAddress=127.0.0.1", "Port=5121")
        Dim marker As String = Path.Combine(GamePath, "opened.txt")
        Dim opener As String = Path.Combine(GamePath, "opener.sh")
        ' LOLA_OPEN_WITH names the program that opens the HTML. This script writes its first
        ' argument and its working directory to marker, so the test sees which file was opened and
        ' from where.
        File.WriteAllText(opener, "#!/bin/sh" & vbLf & "echo ""$1 $(pwd)"" > '" & marker & "'" & vbLf)
        Process.Start("chmod", "+x """ & opener & """").WaitForExit()
        Environment.SetEnvironmentVariable("LOLA_OPEN_WITH", opener)
        Dim form = Started()
        form.cboServer.Text = "Alpha"
        form.mnuLaunch.PerformClick()
        form.cmdFade.PerformClick()
        WaitForFile(marker)
        Assert.Equal(Directory.GetFiles(Path.Combine(LolaPath, "Alpha"), "*.htm").Single() & " " & LolaPath, File.ReadAllText(marker).Trim())
        Assert.False(form.cmdFade.Visible Or form.cmdInclude.Visible)
        Assert.True(form.mnuOpenLog.Enabled)

        Dim log As String = Path.Combine(GamePath, "logs", "chat.txt")
        File.WriteAllLines(log, {"Bob: hi"})
        Answering(Sub() form.mnuOpenLog.PerformClick(), log & "|Open")
        form.cmdInclude.PerformClick()
        Assert.False(form.cmdFade.Visible Or form.cmdInclude.Visible)

        Answering(Sub() form.mnuOpenLog.PerformClick(), log & "|Open")
        ' No answer is given this time. The loop pumps messages so the form's timer can run;
        ' within 20 seconds the prompt must hide itself and cmdFade's caption return to Fade.
        Dim deadline As Date = Now.AddSeconds(20)
        While form.cmdFade.Visible AndAlso Now < deadline
            Windows.Forms.Application.DoEvents()
            Threading.Thread.Sleep(50)
        End While
        Assert.False(form.cmdFade.Visible)
        Assert.Equal("Fade", form.cmdFade.Text)
    End Sub

    <Fact>
    Public Sub ToolsetRunsWithTheServersOverrideAndRevertsIt()
        Fresh()
        Dim overridePath As String = ServerWithOverride("pw")
        Dim form = Started()
        form.cboServer.Text = "Alpha"
        Dim during = OverrideDuringSession()
        ' The toolset gets the same override switch and revert as a launch, and the copy named
        ' nwtoolset.exe writes that name in its log line.
        form.mnuOpenToolset.PerformClick()
        Assert.Contains("OVERRIDE=" & overridePath & vbCrLf, during.Result)
        Assert.Contains("OVERRIDE=.\override" & vbCrLf, Game("nwn.ini"))
        Assert.Contains("nwtoolset.exe: ", File.ReadAllText(Path.Combine(GamePath, "logs", "nwclientlog1.txt")))
        Assert.True(form.Visible And form.Enabled)
    End Sub
End Class
