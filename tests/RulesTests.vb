Imports System.IO
Imports NWNLaunchandLog

''' <summary>
''' The rules that launch and open log rest on: the chat log's conversion with the colours that
''' logging.ini holds, the count that decides whether a log is filed, and the server checks.
''' </summary>
Public Class RulesTests
    ''' <summary>
    ''' Saves six rows of colours and modes to the Rules server's logging.ini, clears them in
    ''' memory, then reads them back, so the conversions below use only what survived the file. The
    ''' globals are set by hand because no launcher start runs here.
    ''' </summary>
    Private Shared Function Converter() As frmLauncher
        Fresh()
        AddServer("Rules", "IPAddress=127.0.0.1", "Port=5121")
        tLolaPath = LolaPath
        tLanguage = "English"
        ChangeLanguage()
        Dim modes As String() = {"Include", "Ask", "Exclude Auto", "Fade Auto", "Ask", "Include"}
        For row As Short = 0 To 5
            ' Red is 16 times the row, so rows 0 to 5 give 000AFF, 100AFF, 200AFF, 300AFF, 400AFF
            ' and 500AFF; in the file's order these are Talk, Shout, Whisper, Tell, OOC and Party.
            ChatColours(row) = New mdlGlobalVars.RGBColours With {.Red = CByte(16 * row), .Green = 10, .Blue = 255, .exclude = modes(row)}
        Next
        iBoldSpeaker = True
        SaveLogIni("Rules")
        For row As Short = 0 To 5
            ChatColours(row) = New mdlGlobalVars.RGBColours
        Next
        iBoldSpeaker = False
        OpenLogIni("Rules")
        Return New frmLauncher()
    End Function

    <Theory>
    <InlineData("[Sun] Bob: hi", "<B>Bob</B>: hi")>
    <InlineData("[Sun] Bob: <c=red>hi</c> there", "<B>Bob</B>: hi there")>
    <InlineData("[Sun] Bob: [Talk] hi", "<B>Bob</B>:  hi")>
    <InlineData("[Sun] Bob: [Shout] hi", "<B>Bob</B>: <font color=100AFF> hi</font>")>
    <InlineData("[Sun] Bob: [Whisper] hi", "")>
    <InlineData("[Sun] Bob: [Tell] hi", "<B>Bob</B>: <font color=404040> hi</font>")>
    <InlineData("[Sun] Bob: ooc brb", "<B>Bob</B>: <font color=400AFF>ooc brb</font>")>
    <InlineData("[Sun] Bob: a brooch", "<B>Bob</B>: a brooch")>
    <InlineData("[Sun] Bob: hi // lag", "<B>Bob</B>: hi <font color=400AFF>// lag</font>")>
    <InlineData("[Sun] Bob: hi ((afk)) back", "<B>Bob</B>: hi <font color=400AFF>((afk))</font> back")>
    <InlineData("[Sun] Bob: a) ((b", "<B>Bob</B>: a) <font color=400AFF>((b</font>")>
    <InlineData("WARNING: LocalVaultFilter=1", "")>
    <InlineData("GameSpy Connect Failed", "")>
    Public Sub ConvertsALineWithTheSavedColoursAndModes(ByVal raw As String, ByVal html As String)
        ' Some traced cases: Shout is row 1 and gets 100AFF. Whisper, row 2, is Exclude Auto and
        ' gives an empty line. Tell, row 3, is Fade Auto and gets grey 404040 rather than its own
        ' colour. "ooc" at the start, "//" to the end and "(( ))" spans get OOC's 400AFF, but
        ' "ooc" inside a word does not, and an unclosed "((" runs to the line's end.
        Assert.Equal(html, Converter().EditedLine(raw))
    End Sub

    <Fact>
    Public Sub CountsOnlyTheLinesThatAreNotServerNotices()
        Dim form As frmLauncher = Converter()
        Dim log As String = Path.Combine(GamePath, "logs", "nwclientlog1.txt")
        ' A missing log counts as 0, since Fresh leaves the logs folder empty.
        Assert.Equal(0, form.CountTheLines(log))
        File.WriteAllLines(log, {"WARNING: LocalVaultFilter=1", "GameSpy Connect Failed"})
        Assert.Equal(0, form.CountTheLines(log))
        File.AppendAllLines(log, {"[Sun] Bob: hi", ""})
        ' Server notices are not counted but an empty line is, so the two added lines give 2.
        Assert.Equal(2, form.CountTheLines(log))
    End Sub

    <Theory>
    <InlineData("10.0.0.1", 1, "10.0.0.1")>
    <InlineData("10.0.0.1:5122", 5122, "10.0.0.1")>
    <InlineData("10.0.0.1:1", 0, "")>
    <InlineData("10.0.0", 0, "")>
    <InlineData("10.0.0.1.2", 0, "")>
    <InlineData("0.1.2.3", 0, "")>
    <InlineData("10.256.0.1", 0, "")>
    <InlineData("10.0.0.0", 0, "")>
    <InlineData("ten.0.0.1", 0, "")>
    Public Sub ChecksTheServerAddressAndItsPort(ByVal typed As String, ByVal result As Integer, ByVal address As String)
        Dim returned As String = ""
        ' The result is 1 for an address without a port, the port number when one follows a colon,
        ' and 0 otherwise, with returned left empty. Port 1 fails the port check, and so does a
        ' first or last octet of 0 or an octet over 255.
        Assert.Equal(result, ValidServerIP(typed, returned))
        Assert.Equal(address, returned)
    End Sub

    <Theory>
    <InlineData("2", True)>
    <InlineData("32768", True)>
    <InlineData("1", False)>
    <InlineData("32769", False)>
    <InlineData("port", False)>
    Public Sub ChecksThePort(ByVal port As String, ByVal valid As Boolean)
        ' Valid ports run from 2 to 32768, both ends included.
        Assert.Equal(valid, ValidPort(port))
    End Sub

    <Theory>
    <InlineData("", True)>
    <InlineData("pass word", True)>
    <InlineData("a:b", False)>
    <InlineData("a|b", False)>
    Public Sub ChecksPasswordsAndNames(ByVal text As String, ByVal valid As Boolean)
        ' A colon or a bar fails both checks; an empty text passes as a password but not as a
        ' server name.
        Assert.Equal(valid, ValidPass(text))
        Assert.Equal(valid AndAlso text <> "", New frmLauncher().ValidServerName(text))
    End Sub
End Class
