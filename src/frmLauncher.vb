Partial Friend Class frmLauncher
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Full path chosen in the open dialog by pctOpenLog_Click, or "" when the dialog was
    ''' cancelled.
    ''' </summary>
    Private tOpenname As String
    Private tSavename As String

    ''' <summary>
    ''' Starts the program with the given arguments and blocks the calling UI thread until the
    ''' program has gone idle and then exited, so callers hide and disable the form around this
    ''' call. WaitForExit returns only after the process ends, so the HasExited result is True
    ''' whenever the call returns normally.
    ''' </summary>
    Public Function ExecCmd(ByRef cmdline As String, ByRef arguments As String) As Boolean
        Dim myprocess As System.Diagnostics.Process
        Dim p As New System.Diagnostics.ProcessStartInfo

        p.FileName = cmdline
        p.Arguments = arguments
        myprocess = System.Diagnostics.Process.Start(p)
        myprocess.WaitForInputIdle()
        myprocess.WaitForExit()

        Return myprocess.HasExited
    End Function

    ''' <summary>
    ''' Reads a named value from a key under HKEY_LOCAL_MACHINE: opens the key with query-only
    ''' access, reads the value through QueryValueEx, then closes the key. vValue starts as "", and
    ''' that is what comes back if the helper leaves it unset. frmLauncher_Load uses this to find
    ''' the install location.
    ''' </summary>
    Public Function QueryValue(ByRef sKeyName As String, ByRef sValueName As String) As Object
        Dim hKey As Integer         ' handle of opened key
        Dim vValue As String     ' setting of queried value

        vValue = ""
        RegOpenKeyEx(HKEY_LOCAL_MACHINE, sKeyName, 0, KEY_QUERY_VALUE, hKey)
        QueryValueEx(hKey, sValueName, vValue)
        ' Closing the key before returning releases the handle that RegOpenKeyEx took, on every
        ' call.
        RegCloseKey(hKey)
        QueryValue = vValue
    End Function

    ''' <summary>
    ''' Same open, read, close sequence as QueryValue, but rooted at HKEY_CLASSES_ROOT.
    ''' </summary>
    Public Function AltQueryValue(ByRef sKeyName As String, ByRef sValueName As String) As Object
        Dim hKey As Integer         ' handle of opened key
        Dim vValue As String    ' setting of queried value

        vValue = ""
        RegOpenKeyEx(HKEY_CLASSES_ROOT, sKeyName, 0, KEY_QUERY_VALUE, hKey)
        QueryValueEx(hKey, sValueName, vValue)
        RegCloseKey(hKey)
        AltQueryValue = vValue
    End Function

    ''' <summary>
    ''' Whenever the box holds a server name, enables the per-server pictures and their menu
    ''' entries, swapping each bitmap between its _df (enabled) and _ds (disabled) form. Launch also
    ''' needs the data folder tDataPath.
    ''' </summary>
    Private Sub cboServer_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboServer.SelectedIndexChanged
        If cboServer.Text <> "" Then
            pctLaunch.Enabled = True
            If tDataPath <> "" Then
                pctLaunch.Image = Image.FromFile(tUIPath & "launch_df.bmp")
                mnuLaunch.Enabled = True
            End If
            pctLogging.Enabled = True
            pctLogging.Image = Image.FromFile(tUIPath & "logging_df.bmp")
            mnuLogSett.Enabled = True
            CmdDelServer.Enabled = True
            pctServer.Enabled = True
            pctServer.Image = Image.FromFile(tUIPath & "server_df.bmp")
            mnuServSett.Enabled = True
        Else
            If tDataPath <> "" Then
                pctLaunch.Enabled = False
                pctLaunch.Image = Image.FromFile(tUIPath & "launch_df.bmp")
                mnuLaunch.Enabled = False
            Else
                pctLaunch.Enabled = False
                pctLaunch.Image = Image.FromFile(tUIPath & "launch_ds.bmp")
                mnuLaunch.Enabled = False
            End If
            pctLogging.Enabled = False
            pctLogging.Image = Image.FromFile(tUIPath & "logging_ds.bmp")
            mnuLogSett.Enabled = False
            CmdDelServer.Enabled = False
            pctServer.Enabled = False
            pctServer.Image = Image.FromFile(tUIPath & "server_ds.bmp")
            mnuServSett.Enabled = False
        End If

        ' Final guard: without a data folder Launch always ends disabled, overriding the True set
        ' in the first branch.
        If tDataPath = "" Then
            pctLaunch.Enabled = False
            pctLaunch.Image = Image.FromFile(tUIPath & "launch_ds.bmp")
            mnuLaunch.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' The name becomes a folder under tLolaPath, so an empty string and the nine characters
    ''' Windows forbids in file names are rejected. For example, "Main/Test" fails on the slash
    ''' while "Main Test" passes.
    ''' </summary>
    Public Function ValidServerName(ByRef tString As String)
        If tString = "" Then
            Return False
        Else
            If InStr(tString, "/") > 0 Or InStr(tString, "\") > 0 Or InStr(tString, ":") > 0 Or InStr(tString, "*") > 0 Or InStr(tString, "?") > 0 Or InStr(tString, """") > 0 Or InStr(tString, "<") > 0 Or InStr(tString, ">") > 0 Or InStr(tString, "|") > 0 Then
                Return False
            Else
                Return True
            End If
        End If
    End Function

    ''' <summary>
    ''' Undoes CmdDelServer_Click. If server.bak is still in the folder, it is renamed back to
    ''' server.ini, which is what GetServerList needs to list the server again. If the backup is
    ''' gone, ConfigureServer asks for fresh settings.
    ''' </summary>
    Private Sub RestoreServer(ByRef tResName As String)
        Dim tInipath As String
        Dim tbakPath As String

        tbakPath = tLolaPath & "\" & tResName & "\server.bak"
        If Dir(tbakPath) <> "" Then
            tInipath = tLolaPath & "\" & tResName & "\server.ini"
            Rename(tbakPath, tInipath)
            MsgBox("The " & tResName & " server has been added back to the list.")
            GetServerList()
        Else
            MsgBox("Sorry, but the settings for the " & tResName & " server have been erased.  You will now be prompted for settings.")
            Call ConfigureServer(tResName)
        End If
    End Sub

    ''' <summary>
    ''' Hides a server rather than deleting it. Renaming server.ini to server.bak makes
    ''' GetServerList drop the folder from the box while its files stay on disk, so RestoreServer
    ''' can bring it back. cboServer_SelectedIndexChanged keeps this button disabled while no name
    ''' is selected.
    ''' </summary>
    Private Sub CmdDelServer_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdDelServer.Click
        Dim tResName As String
        Dim tInipath As String
        Dim tbakPath As String

        tResName = cboServer.Text
        tInipath = tLolaPath & "\" & tResName & "\server.ini"
        tbakPath = tLolaPath & "\" & tResName & "\server.bak"
        Rename(tInipath, tbakPath)
        GetServerList()
        txtPeek.Text = "The server " & tResName & " has been removed from your list, but the settings and log files still exist."
    End Sub

    Private Sub CmdAddServer_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdAddServer.Click
        Dim tResName As String
        Dim iUserInput As Short

        ' Cancelling the input box gives "", which fails ValidServerName, so the user lands in the
        ' retry prompt; only Cancel there leaves the sub.
        tResName = InputBox("Enter a name for this server.", "Server Name")

        While Not ValidServerName(tResName)
            iUserInput = MsgBox("Sorry, you need to enter a valid name, without using the following characters: / \ : * ? "" < > |", MsgBoxStyle.RetryCancel)
            If iUserInput = MsgBoxResult.Cancel Then
                Exit Sub
            End If
            tResName = InputBox("Enter a name for this server.", "Server Name")
        End While

        ' Dir with the Directory attribute also matches plain files, so GetAttr separates an
        ' existing server folder from a file of the same name.
        If Dir(tLolaPath & "\" & tResName, FileAttribute.Directory) <> "" Then
            If (GetAttr(tLolaPath & "\" & tResName) And FileAttribute.Directory) = FileAttribute.Directory Then

                iUserInput = _
                MsgBox _
                    ("This server name is already recorded. " & _
                     "If it does not show on your list of servers " & _
                     "e.g. because you deleted it from the list, " & _
                     "then click Yes to restore it. Otherwise click No.", _
                     MsgBoxStyle.YesNo)

                If iUserInput = MsgBoxResult.Yes Then
                    Call RestoreServer(tResName)
                End If
            Else
                MsgBox _
                    ("Sorry, you can't use that name because it is listed as a file in your Lola directory.")
            End If
        Else
            ' A new name goes straight to configuration; SaveServer creates the folder later.
            ConfigureServer(tResName)
        End If
    End Sub
    ''' <summary>
    ''' Asks for the address until ValidServerIP accepts it or the user cancels. A result of 0 is
    ''' treated as invalid and 1 as an address without a port. Any other value is taken as the port
    ''' itself and saved at once, so only the 1 case falls through to the separate port prompt.
    ''' </summary>
    Private Sub ConfigureServer(ByRef tServerName As String)
        Dim tIPAddress As String
        Dim tAddressInput As String
        Dim tPort As String
        Dim iUserInput As Short

        tPort = ""

        iUserInput = 0
        tIPAddress = ""
        Do Until iUserInput = 1
            tAddressInput = InputBox("Enter the IP Address of this server.", "IP Address")
            iUserInput = ValidServerIP(tAddressInput, tIPAddress)

            Select Case iUserInput
                Case 0
                    iUserInput = MsgBox("Sorry, you need to enter a valid dotted IP address (you can also include the server port with a colon (:) e.g. 100.100.100.100:5121", MsgBoxStyle.RetryCancel)
                    If iUserInput = MsgBoxResult.Cancel Then
                        Exit Sub
                    Else
                        ' Reset so the MsgBox return code is not read as a ValidServerIP result by
                        ' the loop test; MsgBoxResult.OK equals 1, which would end the loop.
                        iUserInput = 0
                    End If
                Case 1
                Case Else
                    ' Str puts a leading space before a positive number, so 5121 becomes " 5121";
                    ' SaveServer strips that space before writing.
                    tPort = Str(iUserInput)
                    Call SaveServer(tServerName, tIPAddress, tPort)
                    Exit Sub
            End Select
        Loop

        ' After an address without a port, tPort is still "", and the prompt repeats until
        ' ValidPort accepts the text.
        Do While Not ValidPort(tPort)
            tPort = InputBox("Enter the Port (default 5121) for this server.", "Port")
        Loop

        Call SaveServer(tServerName, tIPAddress, tPort)
    End Sub

    ''' <summary>
    ''' Creates the server folder if needed, writes server.ini with an IPAddress= line and a Port=
    ''' line, and refreshes the box so the server appears.
    ''' </summary>
    Private Sub SaveServer(ByRef tName As String, ByRef tIP As String, ByRef tPort As String)
        Dim iFileNo As Short
        Dim tDirPath As String

        tDirPath = tLolaPath & "\" & tName

        ' An existing folder only triggers a notice; the INI is written in either case.
        If Dir(tDirPath, FileAttribute.Directory) <> "" Then
            If (GetAttr(tDirPath) And FileAttribute.Directory) = FileAttribute.Directory Then
                MsgBox(tName & " directory is present")
            End If
        Else
            MkDir(tDirPath)
            MsgBox(tName & " directory created")
        End If

        ' Drops characters from the front while any space remains: " 5121" becomes "5121" after
        ' one pass.
        While (InStr(1, tPort, " ") > 0)
            tPort = Mid(tPort, 2)
        End While

        iFileNo = FreeFile()
        ' OpenMode.Output replaces any earlier server.ini in full.
        FileOpen(iFileNo, tLolaPath & "\" & tName & "\server.ini", OpenMode.Output)
        PrintLine(iFileNo, "IPAddress=" & tIP)
        PrintLine(iFileNo, "Port=" & tPort)
        FileClose(iFileNo)

        Call GetServerList()
    End Sub

    ''' <summary>
    ''' Runs the toolset from the data folder with the selected server's override applied, then
    ''' clears the override once the toolset exits. The form stays hidden and disabled for the whole
    ''' run because ExecCmd blocks.
    ''' </summary>
    Sub mnuOpenToolset_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuOpenToolset.Click
        Dim tToolsetPath As String
        Dim iDriveLetterLoc As Short
        Dim tDriveCommand As String

        tToolsetPath = tDataPath & "\nwtoolset.exe"
        ' The drive is the text before the last colon: for "D:\Data" the colon is at 2, so Mid
        ' takes 1 character and gives "D".
        iDriveLetterLoc = InStrRev(tDataPath, ":")
        tDriveCommand = Mid(tDataPath, 1, iDriveLetterLoc - 1)
        tDriveCommand = UCase(tDriveCommand)

        tLaunchServer = cboServer.Text
        If Not (tLaunchServer = "") Then
            ' OpenServerIni runs first so that OverrideCheck acts on this server's settings.
            OpenServerIni(tLaunchServer)
            Call OverrideCheck()
        End If

        Me.Visible = False
        Me.Enabled = False
        ' Setting the current drive and folder to the data folder makes the toolset start with it
        ' as its working directory.
        ChDrive(tDriveCommand)
        ChDir(tDataPath)
        Call Me.ExecCmd(tToolsetPath, "")

        ' With iUseOverride cleared, OverrideCheck calls UpdateOverride with "", the same reset
        ' used after a launch and at startup.
        iUseOverride = False
        If Not (tLaunchServer = "") Then
            Call OverrideCheck()
        End If
        Me.Enabled = True
        Me.Visible = True

    End Sub

    ''' <summary>
    ''' Saves the general settings with an empty last-server entry; End then terminates the whole
    ''' application at once.
    ''' </summary>
    Private Sub pctExit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles pctExit.Click
        SaveGeneralIni("")
        End
    End Sub

    ''' <summary>
    ''' Rows 1 to 5 of TalkModes are markers. For each marker found, its first occurrence becomes an
    ''' opening font tag and a closing tag is added at the end of the line, so the colour runs from
    ''' the marker to the end. "Exclude Auto" on that row drops the whole line, "Fade Auto" uses
    ''' 404040, and otherwise HexRGB supplies the row's colour. TalkModesRow is shared state, reset
    ''' to 1 on each call.
    ''' </summary>
    Public Function EditOutSWTP(ByVal tRawLine As String) As String
        Dim iLocBreaker As Short
        Dim tLeftHalf As String
        Dim tRightHalf As String
        Dim sColourTochange As String

        TalkModesRow = 1

        While TalkModesRow <= 5
            iLocBreaker = InStr(tRawLine, TalkModes(TalkModesRow))
            If iLocBreaker > 0 Then
                If ChatColours(TalkModesRow).exclude = "Exclude Auto" Then
                    Return ""
                End If
                If ChatColours(TalkModesRow).exclude = "Fade Auto" Then
                    sColourTochange = "404040"
                Else
                    sColourTochange = HexRGB(ChatColours, TalkModesRow)
                End If
                ' Example: in "Bob: XYZhi" with a 3-character marker at 6, Left keeps "Bob: " and
                ' Mid from 9 gives "hi", so the result is "Bob: <font color=C>hi</font>".
                tLeftHalf = Strings.Left(tRawLine, iLocBreaker - 1) & "<font color=" & sColourTochange & ">"
                tRightHalf = Mid(tRawLine, iLocBreaker + Len(TalkModes(TalkModesRow))) & "</font>"
                tRawLine = tLeftHalf & tRightHalf
            End If
            TalkModesRow = TalkModesRow + 1
        End While

        Return tRawLine
    End Function

    ''' <summary>
    ''' Removes the first occurrence of the row-0 marker and leaves that text uncoloured;
    ''' ChatConvert already uses ChatColours(0) as the page text colour. "Exclude Auto" on row 0
    ''' drops the line.
    ''' </summary>
    Public Function EditOutTalk(ByVal tRawLine As String) As String
        Dim iLocBreaker As Short
        Dim tLeftHalf As String
        Dim tRightHalf As String

        iLocBreaker = InStr(tRawLine, TalkModes(0))

        If iLocBreaker > 0 Then
            If ChatColours(0).exclude = "Exclude Auto" Then
                Return ""
            End If
            tLeftHalf = Strings.Left(tRawLine, iLocBreaker - 1)
            tRightHalf = Mid(tRawLine, iLocBreaker + Len(TalkModes(0)))
            tRawLine = tLeftHalf & tRightHalf
        End If
        Return tRawLine
    End Function

    ''' <summary>
    ''' Removes a leading bracketed prefix together with the one character after the closing
    ''' bracket, then optionally bolds the speaker. Example: in "[Srv] Bob: hi" the "]" is at 5, Mid
    ''' from 7 gives "Bob: hi", and with iBoldSpeaker set the line becomes "&lt;B&gt;Bob&lt;/B&gt;:
    ''' hi".
    ''' </summary>
    Public Function EditOutPlName(ByVal tRawLine As String) As String
        Dim iLocBreaker As Short
        Dim tLeftHalf As String
        Dim tRightHalf As String

        If Strings.Left(tRawLine, 1) = "[" Then
            iLocBreaker = InStr(tRawLine, "]")
            tRawLine = Mid(tRawLine, iLocBreaker + 2)
        End If

        If iBoldSpeaker Then
            ' Only the first colon counts, so the bold covers the text before it and the colon
            ' stays outside the tag.
            iLocBreaker = InStr(tRawLine, ":")
            If iLocBreaker > 0 Then
                tLeftHalf = "<B>" & Strings.Left(tRawLine, iLocBreaker - 1)
                tRightHalf = "</B>" & Mid(tRawLine, iLocBreaker)
                tRawLine = tLeftHalf & tRightHalf
            End If
        End If
        Return tRawLine
    End Function

    ''' <summary>
    ''' Removes each "&lt;" together with its closing part, then removes any leftover "&gt;". A
    ''' "&lt;/c" or "&lt;/C" sequence is cut as three characters. Any other "&lt;" is cut up to the
    ''' first "&gt;" in the whole line, or alone if that "&gt;" comes before it. Example:
    ''' "&lt;c123&gt;Hi&lt;/c&gt;" becomes "Hi&lt;/c&gt;", then "Hi&gt;", then "Hi".
    ''' </summary>
    Public Function EditOutColourTags(ByVal tRawLine As String) As String
        Dim tLeftHalf As String
        Dim tRightHalf As String
        Dim iLocBreaker As Short
        Dim iLocEnd As Short
        Dim tEscape As String

        iLocBreaker = InStr(tRawLine, "<")

        While iLocBreaker > 0
            tEscape = Mid(tRawLine, iLocBreaker + 1, 2)
            If (tEscape = "/c") Or (tEscape = "/C") Then
                iLocEnd = iLocBreaker + 2
            Else
                iLocEnd = InStr(tRawLine, ">")
                If iLocEnd < iLocBreaker Then iLocEnd = iLocBreaker
            End If
            tLeftHalf = Strings.Left(tRawLine, iLocBreaker - 1)
            tRightHalf = Mid(tRawLine, iLocEnd + 1)
            tRawLine = tLeftHalf & tRightHalf

            iLocBreaker = InStr(tRawLine, "<")
        End While

        ' This second pass removes the ">" left behind by the three-character "</c" cut and any
        ' other stray ones.
        iLocEnd = InStr(tRawLine, ">")
        While iLocEnd > 0
            tLeftHalf = Strings.Left(tRawLine, iLocEnd - 1)
            tRightHalf = Mid(tRawLine, iLocEnd + 1)
            tRawLine = tLeftHalf & tRightHalf

            iLocEnd = InStr(tRawLine, ">")
        End While
        Return tRawLine
    End Function

    ''' <summary>
    ''' True only for ASCII letters A to Z (65 to 90) and a to z (97 to 122). Asc reads just the
    ''' first character, so callers may pass a longer tail of a string.
    ''' </summary>
    Public Function IsAlpha(ByRef tChar As String) As Boolean
        Dim AscChar As Short
        Dim bFlag As Boolean

        bFlag = False
        AscChar = Asc(tChar)
        If (AscChar >= 65) And (AscChar <= 90) Then bFlag = True
        If (AscChar >= 97) And (AscChar <= 122) Then bFlag = True
        Return bFlag
    End Function

    ''' <summary>
    ''' Colours OOC text with ChatColours(4), the same row EditOutSWTP uses for mode 4. With an end
    ''' marker after the start, the colour runs to its last occurrence and the rest of the line
    ''' follows uncoloured. Without one, it runs to the end of the line.
    ''' </summary>
    Public Function EditOOC(ByVal tRawLine As String, ByVal tOOCDel1 As String, ByVal tOOCDel2 As String, ByVal bAlphaTest As Boolean)
        Dim iLocStart As Short
        Dim iLocEnd As Short
        Dim tStartHTML As String
        Dim tRightHalf As String
        Dim sColourTochange As String

        iLocStart = InStr(tRawLine, tOOCDel1)
        If (iLocStart > 0) Then
            If ChatColours(4).exclude = "Exclude Auto" Then Return ""
            If ChatColours(4).exclude = "Fade Auto" Then
                sColourTochange = "404040"
            Else
                sColourTochange = HexRGB(ChatColours, 4)
            End If

            ' With bAlphaTest set, a marker right after a letter, as in "mooc", counts as part of
            ' a word and the line is returned unchanged. EditedLine relies on that unchanged
            ' return to try the next marker.
            If bAlphaTest Then
                If iLocStart > 1 AndAlso IsAlpha(Mid(tRawLine, iLocStart - 1)) Then
                    Return tRawLine
                End If
            End If
        Else
            Return tRawLine
        End If

        tStartHTML = Strings.Left(tRawLine, iLocStart - 1) & "<font color=" & sColourTochange & ">"

        If Not tOOCDel2 = "" Then
            iLocEnd = InStrRev(tRawLine, tOOCDel2)
            If iLocEnd > iLocStart Then
                ' Example with markers "((" and ")": in "Bob: ((brb)) ok" the start is 6 and the
                ' last ")" is at 12, so the 7 characters "((brb))" are wrapped and " ok" follows
                ' after "</font>".
                tRightHalf = Mid(tRawLine, iLocStart, iLocEnd - iLocStart + 1) & "</font>" & Mid(tRawLine, iLocEnd + 1)
            Else
                tRightHalf = Mid(tRawLine, iLocStart) & "</font>"
            End If
        Else
            tRightHalf = Mid(tRawLine, iLocStart) & "</font>"
        End If

        Return tStartHTML & tRightHalf
    End Function

    ''' <summary>
    ''' Turns one raw log line into HTML, or "" when the line should be left out. The order matters:
    ''' EditOutColourTags removes every &lt; and &gt;, so it must run before the steps that add font
    ''' and bold tags. Only one OOC marker is applied: "ooc" when not inside a word, then "//", then
    ''' "((" up to ")"; the first one that changes the line wins.
    ''' </summary>
    Public Function EditedLine(ByVal tRawLine As String) As String
        Dim tPhase1 As String
        Dim tPhase2 As String

        Dim ContainsFilterString As String
        Dim ContainsFailString As String

        ' CountTheLines skips the same two strings, so a log holding only such lines counts as
        ' empty there.
        ContainsFilterString = "WARNING: LocalVaultFilter="
        ContainsFailString = "GameSpy Connect Failed"

        ' don't include in HTML file any lines containing server info
        If InStr(tRawLine, ContainsFilterString) > 0 Or _
            InStr(tRawLine, ContainsFailString) > 0 Then
            Return ""
        End If

        tPhase1 = tRawLine                 'tPhase1 is an editing aid

        tPhase1 = EditOutColourTags(tPhase1)
        tPhase1 = EditOutPlName(tPhase1)
        tPhase1 = EditOutTalk(tPhase1)
        tPhase1 = EditOutSWTP(tPhase1)

        tPhase2 = EditOOC(tPhase1, "ooc", "", True)
        ' EditOOC returns its input unchanged when its marker is absent or rejected, so equality
        ' here means try the next marker.
        If tPhase2 = tPhase1 Then
            tPhase2 = EditOOC(tPhase1, "//", "", False)
        Else
            Return tPhase2
        End If
        If tPhase2 = tPhase1 Then
            tPhase2 = EditOOC(tPhase1, "((", ")", False)
        Else
            Return tPhase2
        End If

        Return tPhase2
    End Function

    ''' <summary>
    ''' Counts the lines of a text file that contain neither server-info string; a missing file
    ''' gives 0. pctlaunch_Click and frmLauncher_Load read 0 as meaning there is no session log to
    ''' process.
    ''' </summary>
    Public Function CountTheLines(ByRef tCountFile As String)
        Dim iLineCount As Short
        Dim iFileNo As Short
        Dim sLine As String
        Dim ContainsFilterString As String
        Dim ContainsFailString As String

        iFileNo = FreeFile()

        If Dir(tCountFile) = "" Then Return 0

        ContainsFilterString = "WARNING: LocalVaultFilter="
        ContainsFailString = "GameSpy Connect Failed"

        FileOpen(iFileNo, tCountFile, OpenMode.Input)
        Do Until EOF(iFileNo)
            sLine = LineInput(iFileNo)
            ' don't count lines containing server info
            If InStr(sLine, ContainsFilterString) = 0 And _
                InStr(sLine, ContainsFailString) = 0 Then
                iLineCount = iLineCount + 1
            End If
        Loop
        FileClose(iFileNo)

        Return iLineCount
    End Function

    ''' <summary>
    ''' Reads tPath &amp; name &amp; ".txt" and writes ".htm" beside it, one converted line plus
    ''' &lt;BR&gt; per output line, skipping lines that EditedLine empties. The background comes
    ''' from MiscColours(0) and the default text colour from ChatColours(0). Afterwards it enters a
    ''' prompt state: cmdFade and cmdInclude become Yes and No, log, launch and the server box are
    ''' disabled, and tmrTimeout starts.
    ''' </summary>
    Private Sub ChatConvert(ByRef tPath As String, ByRef tChatFileName As String)
        Dim iTXTfileNo As Short
        Dim iHTMfileNo As Short
        Dim LeftBG As String
        Dim LeftText As String
        Dim OutFileLine As String
        Dim RawFileLine As String   'must dim as string for delimiter to print as " not cr lf

        iTXTfileNo = FreeFile()
        FileOpen(iTXTfileNo, tPath & tChatFileName & ".txt", OpenMode.Input)

        ' FreeFile is called again only after the first FileOpen, so it returns a different number
        ' for the second file.
        iHTMfileNo = FreeFile()
        ' Kept in a shared field so cmdFade_Click can open this page if the user answers Yes.
        tLastHTMLfile = tPath & tChatFileName & ".htm"
        FileOpen(iHTMfileNo, tLastHTMLfile, OpenMode.Output)

        LeftBG = HexRGB(MiscColours, 0)
        LeftText = HexRGB(ChatColours, 0)

        Call PrintLine(iHTMfileNo, "<HTML><BODY BGCOLOR=" & LeftBG & " TEXT=" & LeftText & ">" & Chr(13))
        Call PrintLine(iHTMfileNo, "<!-- Generated by Lola ChatConvert Function -->")

        Do Until EOF(iTXTfileNo)
            RawFileLine = LineInput(iTXTfileNo)
            OutFileLine = EditedLine(RawFileLine)
            If Not OutFileLine = "" Then
                Call PrintLine(iHTMfileNo, (OutFileLine & "<BR>" & Chr(13)))
            End If
        Loop

        Call PrintLine(iHTMfileNo, "</BODY></HTML>")

        FileClose(iHTMfileNo)
        FileClose(iTXTfileNo)

        txtPeek.Text = txtPeek.Text & "Successfully converted log file to HTML."
        txtPeek.Text = txtPeek.Text & " View file?"
        tmrTimeout.Enabled = True
        cmdFade.Visible = True
        cmdFade.Enabled = True
        cmdFade.Text = "Yes"
        cmdInclude.Visible = True
        cmdInclude.Enabled = True
        cmdInclude.Text = "No"
        cboServer.Enabled = False

        pctOpenLog.Enabled = False
        pctOpenLog.Image = Image.FromFile(tUIPath & "openlog_ds.bmp")
        pctLaunch.Enabled = False
        pctLaunch.Image = Image.FromFile(tUIPath & "launch_ds.bmp")
        mnuOpenLog.Enabled = False
        mnuLaunch.Enabled = False
        mnuOpenToolset.Enabled = False
    End Sub

    ''' <summary>
    ''' Rebuilds the server box from the subfolders of tLolaPath, skipping ".", ".." and "ui", the
    ''' bitmap folder under tUIPath, and then removes each entry whose folder has no server.ini.
    ''' Folders holding only server.bak are hidden servers and are dropped silently; those with
    ''' neither file are also reported in txtPeek. The Logging and Server pictures are disabled
    ''' while the selection is cleared.
    ''' </summary>
    Private Sub GetServerList()
        Dim tDirName As String
        Dim iListIndex As Short

        pctLogging.Enabled = False
        pctLogging.Image = Image.FromFile(tUIPath & "logging_ds.bmp")
        pctServer.Enabled = False
        pctServer.Image = Image.FromFile(tUIPath & "server_ds.bmp")

        cboServer.Items.Clear()
        ChDir(tLolaPath)
        tDirName = Dir(tLolaPath & "\*.*", FileAttribute.Directory)
        While Not tDirName = ""
            If Not tDirName = ".." And Not tDirName = "." And Not tDirName = "" And Not tDirName = "ui" Then
                ' Dir with the Directory attribute also returns files, so GetAttr keeps only real
                ' folders.
                If (GetAttr(tLolaPath & "\" & tDirName) And FileAttribute.Directory) = FileAttribute.Directory Then
                    cboServer.Items.Add(tDirName)
                End If
            End If
            tDirName = Dir()
        End While

        txtPeek.Text = ""

        iListIndex = 0
        While iListIndex <= cboServer.Items.Count
            tDirName = Compatibility.VB6.Support.GetItemString(cboServer, iListIndex)
            If Not tDirName = "" Then
                If Dir(tLolaPath & "\" & tDirName & "\server.ini") = "" Then
                    If Dir(tLolaPath & "\" & tDirName & "\server.bak") = "" Then
                        txtPeek.Text = txtPeek.Text & tDirName & ": no INI file" & vbCrLf
                    End If
                    ' The index is not advanced after RemoveAt, because the next item moves into
                    ' this slot.
                    cboServer.Items.RemoveAt(iListIndex)
                Else
                    iListIndex = iListIndex + 1
                End If
            Else
                iListIndex = iListIndex + 1
            End If
        End While
    End Sub

    ''' <summary>
    ''' Ends the prompt state that ChatConvert starts: stops the timer, hides the two prompt buttons
    ''' with their Fade and Include captions restored, and re-enables open-log, the server box and
    ''' the menus.
    ''' </summary>
    Private Sub UnlockControls()
        tmrTimeout.Enabled = False
        cmdFade.Visible = False
        cmdFade.Enabled = False
        cmdFade.Text = "Fade"
        cmdInclude.Visible = False
        cmdInclude.Enabled = False
        cmdInclude.Text = "Include"
        pctOpenLog.Enabled = True
        pctOpenLog.Image = Image.FromFile(tUIPath & "openlog_df.bmp")
        ' Launch needs a selected server and the game folder, as the selection handler sets it.
        cboServer_SelectedIndexChanged(cboServer, New System.EventArgs())
        cboServer.Enabled = True
        mnuOpenLog.Enabled = True

        ' The toolset menu entry needs the game folder.
        If tDataPath <> "" Then
            mnuOpenToolset.Enabled = True
        End If
        txtPeek.Text = ""
    End Sub

    ''' <summary>
    ''' While the prompt is up, the caption is "Yes" and the last HTML file is opened with the
    ''' shell's Open verb; window style 1 shows it normally. Every click then ends the prompt.
    ''' </summary>
    Private Sub cmdFade_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdFade.Click
        If cmdFade.Text = "Yes" Then
            If Not tLastHTMLfile = "" Then
                ShellExecute(Me.Handle.ToInt32, "Open", tLastHTMLfile, "", My.Application.Info.DirectoryPath, 1)
            End If
        End If
        UnlockControls()

    End Sub

    ''' <summary>
    ''' Acts only while the caption is "No", which is set only during the prompt state.
    ''' </summary>
    Private Sub cmdInclude_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdInclude.Click
        If cmdInclude.Text = "No" Then
            UnlockControls()
        End If
    End Sub

    Private Sub pctLogging_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles pctLogging.MouseDown
        ' Converts the MouseButtons flag to a small number: Left (&H100000) becomes 1. Only a left
        ' press shows the pressed (_dn) image, and MouseUp restores _df. The handlers below follow
        ' the same pattern.
        Dim Button As Short = eventArgs.Button \ &H100000

        If Button = System.Windows.Forms.MouseButtons.Left \ &H100000 Then pctLogging.Image = Image.FromFile(tUIPath & "logging_dn.bmp")
    End Sub

    Private Sub pctLogging_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles pctLogging.MouseUp
        Dim Button As Short = eventArgs.Button \ &H100000

        If Button = System.Windows.Forms.MouseButtons.Left \ &H100000 Then pctLogging.Image = Image.FromFile(tUIPath & "logging_df.bmp")
    End Sub

    Private Sub pctServer_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles pctServer.MouseDown
        Dim Button As Short = eventArgs.Button \ &H100000

        If Button = System.Windows.Forms.MouseButtons.Left \ &H100000 Then pctServer.Image = Image.FromFile(tUIPath & "server_dn.bmp")
    End Sub

    Private Sub pctServer_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles pctServer.MouseUp
        Dim Button As Short = eventArgs.Button \ &H100000

        If Button = System.Windows.Forms.MouseButtons.Left \ &H100000 Then pctServer.Image = Image.FromFile(tUIPath & "server_df.bmp")
    End Sub

    Private Sub pctGeneral_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles pctGeneral.MouseDown
        Dim Button As Short = eventArgs.Button \ &H100000

        If Button = System.Windows.Forms.MouseButtons.Left \ &H100000 Then pctGeneral.Image = Image.FromFile(tUIPath & "general_dn.bmp")
    End Sub

    Private Sub pctGeneral_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles pctGeneral.MouseUp
        Dim Button As Short = eventArgs.Button \ &H100000

        If Button = System.Windows.Forms.MouseButtons.Left \ &H100000 Then pctGeneral.Image = Image.FromFile(tUIPath & "general_df.bmp")
    End Sub

    Private Sub pctOpenLog_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles pctOpenLog.MouseDown
        Dim Button As Short = eventArgs.Button \ &H100000

        If Button = System.Windows.Forms.MouseButtons.Left \ &H100000 Then pctOpenLog.Image = Image.FromFile(tUIPath & "openlog_dn.bmp")
    End Sub

    Private Sub pctOpenLog_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles pctOpenLog.MouseUp
        Dim Button As Short = eventArgs.Button \ &H100000

        If Button = System.Windows.Forms.MouseButtons.Left \ &H100000 Then pctOpenLog.Image = Image.FromFile(tUIPath & "openlog_df.bmp")
    End Sub

    Private Sub pctLaunch_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles pctLaunch.MouseDown
        Dim Button As Short = eventArgs.Button \ &H100000

        If Button = System.Windows.Forms.MouseButtons.Left \ &H100000 Then pctLaunch.Image = Image.FromFile(tUIPath & "launch_dn.bmp")
    End Sub

    Private Sub pctLaunch_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles pctLaunch.MouseUp
        Dim Button As Short = eventArgs.Button \ &H100000

        If Button = System.Windows.Forms.MouseButtons.Left \ &H100000 Then pctLaunch.Image = Image.FromFile(tUIPath & "launch_df.bmp")
    End Sub

    Private Sub pctExit_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles pctExit.MouseDown
        Dim Button As Short = eventArgs.Button \ &H100000

        If Button = System.Windows.Forms.MouseButtons.Left \ &H100000 Then pctExit.Image = Image.FromFile(tUIPath & "exit_dn.bmp")
    End Sub

    Private Sub pctExit_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles pctExit.MouseUp
        Dim Button As Short = eventArgs.Button \ &H100000

        If Button = System.Windows.Forms.MouseButtons.Left \ &H100000 Then pctExit.Image = Image.FromFile(tUIPath & "exit_df.bmp")
    End Sub

    ''' <summary>
    ''' ChatConvert enables the timer and UnlockControls disables it, so the timer fires only during
    ''' the prompt, and an unanswered prompt clears itself.
    ''' </summary>
    Private Sub tmrTimeout_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles tmrTimeout.Tick
        UnlockControls()
    End Sub

    ''' <summary>
    ''' Lets the user pick a log, starting in the selected server's folder or in tLolaPath. It then
    ''' loads that server's log settings, or the "Default settings" profile when no server is
    ''' selected, and converts the file.
    ''' </summary>
    Private Sub pctOpenLog_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles pctOpenLog.Click
        Dim iDirPathEnd As Short
        Dim tInDir As String
        Dim tLogFilename As String
        Dim iNameEnd As Short

        tLaunchServer = cboServer.Text
        If Not (tLaunchServer = "") Then
            dlgOpenOpen.InitialDirectory = tLolaPath & "\" & tLaunchServer
        Else
            dlgOpenOpen.InitialDirectory = tLolaPath
        End If
        ' Cancel leaves the last file name in the dialog, so it converts nothing.
        If dlgOpenOpen.ShowDialog() = DialogResult.OK Then tOpenname = dlgOpenOpen.FileName Else tOpenname = ""
        If Not (tOpenname = "") Then
            ' Example: for "D:\x\chat.txt" the last "\" is at 5 and the "." at 10, so the folder
            ' is "D:\x\" and Mid from 6 for 10 - 5 - 1 = 4 characters gives "chat". ChatConvert
            ' appends ".txt" and ".htm" to this bare name.
            iDirPathEnd = InStrRev(tOpenname, "\")
            tInDir = Strings.Left(tOpenname, iDirPathEnd)
            iNameEnd = InStrRev(tOpenname, ".")
            tLogFilename = Mid(tOpenname, iDirPathEnd + 1, iNameEnd - iDirPathEnd - 1)
            txtPeek.Text = ""
            If tLaunchServer = "" Then
                Call OpenLogIni("Default settings")
            Else
                Call OpenLogIni(tLaunchServer)
            End If
            ChatConvert(tInDir, tLogFilename)
        End If
    End Sub

    ''' <summary>
    ''' Overwrites lola.ini with five key=value lines. pctlaunch_Click passes the launched server as
    ''' LastServer before exiting, and pctExit_Click passes "".
    ''' </summary>
    Private Sub SaveGeneralIni(ByVal tServerName As String)
        Dim iFileNo As Short

        iFileNo = FreeFile()

        FileOpen(iFileNo, tLolaPath & "\lola.ini", OpenMode.Output)
        PrintLine(iFileNo, "ExitOnLaunch=" & iExitOnLaunch)
        PrintLine(iFileNo, "LastServer=" & tServerName)
        PrintLine(iFileNo, "NWNPathInUse=" & tDataPath)
        PrintLine(iFileNo, "Language=" & tLanguage)
        PrintLine(iFileNo, "Resolution=" & tResolution)
        FileClose(iFileNo)
    End Sub

    ''' <summary>
    ''' Writes tPath as the only line of originalpath.txt in tDestFolder; GetPathReminder reads such
    ''' a file back from the override folder.
    ''' </summary>
    Private Sub AddPathReminder(ByRef tPath As String, ByRef tDestFolder As String)
        Dim iFileNo As Short

        iFileNo = FreeFile()
        FileOpen(iFileNo, tDestFolder & "\originalpath.txt", OpenMode.Output)
        PrintLine(iFileNo, tPath)
        FileClose(iFileNo)
    End Sub

    ''' <summary>
    ''' Returns the first line of originalpath.txt in the data folder's override subfolder, or ""
    ''' when the file is missing or empty.
    ''' </summary>
    Public Function GetPathReminder() As String
      Dim Filepath As String
      Dim iFileNo As Integer
      Dim sPath As String

      ' Any error jumps to L0, which closes the file, breaks into an attached debugger and gives "".
      On Error GoTo L0

      Filepath = tDataPath & "\override\originalpath.txt"

      If Dir(Filepath) = "" Then Return ""

      iFileNo = FreeFile()
      FileOpen(iFileNo, Filepath, OpenMode.Input)
      If Not EOF(iFileNo) Then
        sPath = LineInput(iFileNo)
        FileClose(iFileNo)
        Return sPath
      Else
        FileClose(iFileNo)
        Return ""
      End If

L0:
        ' iFileNo is still 0 until FreeFile runs, so a handle is closed only if one was taken.
        If iFileNo <> 0 Then FileClose(iFileNo)
        Debugger.Break()
        Return ""
    End Function

    ''' <summary>
    ''' When iUseOverride is set and the folder exists, applies the server's override folder; when
    ''' it is not set, clears the override through UpdateOverride(""). A missing folder only shows a
    ''' message and leaves the current override as it was. Callers clear iUseOverride and call this
    ''' again after the game or toolset exits.
    ''' </summary>
    Private Sub OverrideCheck()
        If iUseOverride Then
            If My.Computer.FileSystem.DirectoryExists(tOverridePath) Then
                Call UpdateOverride(tOverridePath)
            Else
                txtPeek.Text = "The override folder selected for this server does not exist.  Check server settings."
            End If
        Else
            Call UpdateOverride("")
        End If
    End Sub

    Private Sub pctlaunch_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles pctLaunch.Click
        Dim tCliCommands As String
        Dim tPath As String
        Dim iDriveLetterLoc As Short
        Dim tDriveCommand As String
        Dim tClientLog As String

        tCliCommands = ""
        tLaunchServer = cboServer.Text
        Call OpenServerIni(tLaunchServer)
        ' ChangeLogin is skipped when the server's settings say to reuse the last login.
        If Not (iUseLastLogin) Then
            Call ChangeLogin(tPlayerName, tPlayerPass)
        End If

        If tCurServerIP = "" Then
            txtPeek.Text = "Could not find the server IP address in the INI file."
        ElseIf tCurServerPort = "" Then
            txtPeek.Text = "Could not find the server port in the INI file."
        Else
            Call OverrideCheck()
            ' The trailing space separates the program from its arguments when Shell joins them;
            ' ExecCmd gets Trim(tPath) because it passes the arguments separately.
            tPath = tDataPath & "\nwmain.exe "
            ' Example: DM mode, server A, port 5121 and password P give "-dmc +connect A:5121
            ' +password P". With Do-not-connect checked, only "-dmc " remains.
            If iDMmode Then tCliCommands = "-dmc "
            If chkDoNotConnect.CheckState = CheckState.Unchecked Then
                tCliCommands = tCliCommands & "+connect " & tCurServerIP & ":" & tCurServerPort
                If Not tPassword = "" Then
                    tCliCommands = tCliCommands & " +password " & tPassword
                End If
            End If

            txtPeek.Text = ""

            iDriveLetterLoc = InStrRev(tDataPath, ":")
            tDriveCommand = Mid(tDataPath, 1, iDriveLetterLoc - 1)
            tDriveCommand = UCase(tDriveCommand)
            ChDrive(tDriveCommand)
            ChDir(tDataPath)
            If iExitOnLaunch Then
                ' Shell does not wait here and End follows, so log filing never runs on this path.
                ' The saved last server lets frmLauncher_Load offer the waiting log on the next
                ' start.
                Call SaveGeneralIni(tLaunchServer)
                Shell _
                  (tPath & tCliCommands, AppWinStyle.MinimizedFocus, , -1)
                End
            Else
                Me.Visible = False
                Me.Enabled = False

                Call ExecCmd(Trim(tPath), tCliCommands)

                ' Clears the override once the client has exited.
                iUseOverride = False
                Call OverrideCheck()
                Me.Enabled = True
                Me.Visible = True
            End If
            ' A missing log, an empty one, or one holding only server-info lines gets a message
            ' instead of being filed.
            tClientLog = tDataPath & "\logs\nwclientlog1.txt"
            If CountTheLines(tClientLog) = 0 Then
                txtPeek.Text = "The log file from this session is empty."
            Else
                Call OpenLogIni(tLaunchServer)
                CopyLogFile(tLaunchServer)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Moves the client log into the server folder under a name built from the current date and
    ''' time, creating the folder if needed, then converts the log. Rename moves rather than copies,
    ''' so the logs folder no longer holds the file and the startup check will not offer it again.
    ''' </summary>
    Private Sub CopyLogFile(ByRef tDest_Dir As String)
        Dim tClientLogPath As String
        Dim tclientLogName As String
        Dim tDestPath As String
        Dim tDateString As String

        tDateString = Compatibility.VB6.Support.Format(Now(), "yy-mm-dd") & "'" & Compatibility.VB6.Support.Format(Now(), "HHMM-SS")


        If Dir(tLolaPath & "\" & tDest_Dir, FileAttribute.Directory) = "" Then
            MkDir(tLolaPath & "\" & tDest_Dir)
            MsgBox(tDest_Dir & " directory created")
        End If

        ' From here tDest_Dir is the full folder path with a trailing "\", which ChatConvert joins
        ' directly to the bare file name.
        tDest_Dir = tLolaPath & "\" & tDest_Dir & "\"

        tclientLogName = tDateString & ".txt"

        tClientLogPath = tDataPath & "\logs\nwclientlog1.txt"
        tDestPath = tDest_Dir & tclientLogName
        Rename(tClientLogPath, tDestPath)

        txtPeek.Text = "Successfully copied log file." & vbCrLf
        Call ChatConvert(tDest_Dir, tDateString)
    End Sub

    Private Sub pctGeneral_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles pctGeneral.Click
        frmGeneralSett.Show()
    End Sub

    ''' <summary>
    ''' Loads the selected server's log settings before the settings form opens.
    ''' </summary>
    Private Sub PctLogging_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles pctLogging.Click
        tLaunchServer = cboServer.Text
        Call OpenLogIni(tLaunchServer)
        frmLogSett.Show()
    End Sub

    ''' <summary>
    ''' Stores the selected name in the shared tLaunchServer before showing the server settings
    ''' form.
    ''' </summary>
    Private Sub pctServer_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles pctServer.Click
        tLaunchServer = cboServer.Text
        frmServerSett.Show()
    End Sub

    ''' <summary>
    ''' Startup order: set the exclude-mode labels, find the program folder and install location,
    ''' show the form, read the general INI, load the bitmaps for the saved resolution, and list the
    ''' servers. If a data folder is set, it then checks the game INI and offers to file a log left
    ''' by an exit-on-launch session. bStartup stays True throughout, so the resolution handlers
    ''' reload even when the value already matches.
    ''' </summary>
    Private Sub frmLauncher_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim tReply As Short


        bStartup = True

        ' These are the labels compared elsewhere, such as "Exclude Auto" and "Fade Auto" in the
        ' chat editing functions.
        ExcludeModes(0) = "Include"
        ExcludeModes(1) = "Exclude Auto"
        ExcludeModes(2) = "Fade Auto"
        ExcludeModes(3) = "Ask"
        ExcludeModes(4) = "Exclude"
        ExcludeModes(5) = "Fade"
        tLolaPath = My.Application.Info.DirectoryPath
        tNWNPath = QueryValue("Software\BioWare\NWN\Neverwinter", "Location")

        ' Shows and paints the window before the INI work, so the steps below run and show their
        ' message boxes over a visible form.
        Me.Show()
        Me.Refresh()
        OpenGeneralIni()
        ' The resolution handler sets tUIPath and loads every bitmap; GetServerList below needs
        ' tUIPath.
        If tResolution = "96" Then mnuRes96_Click(mnuRes96, New System.EventArgs())
        If tResolution = "120" Then mnuRes120_Click(mnuRes120, New System.EventArgs())

        Call GetServerList()
        If Not tDataPath = "" Then
            Call CheckNWNIni()

            dlgOpenOpen.CheckFileExists = True
            dlgOpenOpen.InitialDirectory = tDataPath & "\logs\"

            If iExitOnLaunch And Not tLastServer = "" Then
                If CountTheLines(tDataPath & "\logs\nwclientlog1.txt") > 0 Then
                    tReply = MsgBox("There is a log file waiting to be processed." & Chr(13) & _
                                            "Would you like to associate it with the last server you launched, " & tLastServer & "?", _
                                            vbYesNo, "Log File awaits processing")
                End If
            End If

            ' tReply stays 0 unless the prompt was shown, so this branch runs only after an
            ' explicit Yes.
            If tReply = MsgBoxResult.Yes Then
                cboServer.Text = tLastServer
                Call OpenLogIni(tLastServer)
                CopyLogFile(tLastServer)
            End If

            ' Clears any override left over from an earlier session.
            iUseOverride = False
            Call OverrideCheck()
        Else
            MsgBox("NWN installation not detected!" & Chr(13) & _
                                    "Please open General Preferences and select a valid installation.", _
                                    MsgBoxStyle.OkOnly, _
                                    "Where is NWN?")
        End If
        bStartup = False
    End Sub

    ''' <summary>
    ''' Resets each picture control to its starting look from tUIPath. Panels and always-available
    ''' buttons get _df images; the server-dependent ones get _ds images and stay disabled until
    ''' cboServer_SelectedIndexChanged enables them.
    ''' </summary>
    Public Sub LoadInterface()
        pctLogging.Enabled = False
        pctLogging.BorderStyle = BorderStyle.None
        pctLogging.Image = Image.FromFile(tUIPath & "logging_ds.bmp")
        pctServer.Enabled = False
        pctServer.BorderStyle = BorderStyle.None
        pctServer.Image = Image.FromFile(tUIPath & "server_ds.bmp")
        pctGeneral.BorderStyle = BorderStyle.None
        pctGeneral.Image = Image.FromFile(tUIPath & "general_df.bmp")
        pctLaunch.Enabled = False
        pctLaunch.BorderStyle = BorderStyle.None
        pctLaunch.Image = Image.FromFile(tUIPath & "launch_ds.bmp")
        pctOpenLog.BorderStyle = BorderStyle.None
        pctOpenLog.Image = Image.FromFile(tUIPath & "openlog_df.bmp")
        pctExit.BorderStyle = BorderStyle.None
        pctExit.Image = Image.FromFile(tUIPath & "exit_df.bmp")
        pctSettPnl.BorderStyle = BorderStyle.None
        pctSettPnl.Image = Image.FromFile(tUIPath & "settings_pnl.bmp")
        pctServPnl.BorderStyle = BorderStyle.None
        pctServPnl.Image = Image.FromFile(tUIPath & "servers_pnl.bmp")
        pctActPnl.BorderStyle = BorderStyle.None
        pctActPnl.Image = Image.FromFile(tUIPath & "actions_pnl.bmp")

        Call IndicateInstall()
    End Sub


    Public Sub mnuAbout_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuAbout.Click
      ' The version is shown as major.minor.revision from the assembly information.
      MsgBox("Lola v" & My.Application.Info.Version.Major & "." _
      & My.Application.Info.Version.Minor & "." _
      & My.Application.Info.Version.Revision & Chr(13) & _
        "Written by Pat Sample" & Chr(13) & _
          Chr(13) & _
        "Testers: Alex, Jordan, Casey", _
          vbOKOnly, "About Lola")
    End Sub

    ''' <summary>
    ''' This and the menu handlers below forward to the matching picture or button handler, so menu
    ''' and click share one code path.
    ''' </summary>
    Public Sub mnuAddServer_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuAddServer.Click
      CmdAddServer_Click(CmdAddServer, New System.EventArgs())
    End Sub

    Public Sub mnuExit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuExit.Click
      pctExit_Click(pctExit, New System.EventArgs())
    End Sub

    Public Sub mnuGenSett_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuGenSett.Click
      pctGeneral_Click(pctGeneral, New System.EventArgs())
    End Sub

    Public Sub mnuLaunch_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuLaunch.Click
      pctlaunch_Click(pctLaunch, New System.EventArgs())
    End Sub

    Public Sub mnuLogSett_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuLogSett.Click
      PctLogging_Click(pctLogging, New System.EventArgs())
    End Sub

    Public Sub mnuOpenLog_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuOpenLog.Click
      pctOpenLog_Click(pctOpenLog, New System.EventArgs())
    End Sub

    Public Sub mnuServSett_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuServSett.Click
      pctServer_Click(pctServer, New System.EventArgs())
    End Sub

    Public Sub mnuRes96_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuRes96.Click
      ' The Or bStartup test lets startup reload the bitmap set even when the saved resolution is
      ' already "96".
      If tResolution <> "96" Or bStartup Then
            tResolution = "96"
            tUIPath = tLolaPath & "/ui/Default/"
            Call LoadInterface()
            mnuRes96.Checked = True
            mnuRes120.Checked = False
        End If
    End Sub

    Public Sub mnuRes120_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuRes120.Click
      ' Same as mnuRes96_Click, but with the Default120 bitmap folder.
      If tResolution <> "120" Or bStartup Then
            tResolution = "120"
            tUIPath = tLolaPath & "/ui/Default120/"
            Call LoadInterface()
            mnuRes96.Checked = False
            mnuRes120.Checked = True
        End If

    End Sub

    Private Sub txtPeek_DoubleClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtPeek.DoubleClick
        ' Double-clicking clears the status text.
        txtPeek.Text = ""
    End Sub

End Class
