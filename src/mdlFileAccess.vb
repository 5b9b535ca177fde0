' Reads and rewrites plain-text settings files through the legacy VB file-number API. Each rewrite
' of nwn.ini or nwnplayer.ini copies the file under tDataPath line by line into a same-named file
' under tLolaPath, substituting matched key lines, then deletes the original and renames the copy
' into its place. The read routines fill shared module-level state (ChatColours, MiscColours,
' TalkModes, server, login and general settings) from per-server logging.ini and server.ini,
' lola.ini and language.ini, splitting lines with GetLolaSetting and the
' GetRed/GetGreen/GetBlue/GetExclude helpers. OpenGeneralIni sets tDataPath and tLanguage, which
' the nwn ini routines and ChangeLanguage read.
Option Strict Off
Option Explicit On
Imports Microsoft.VisualBasic.Compatibility
Module mdlFileAccess
	'DESCRIPTION: This module is used for changing various file access and the INI file.
	
	
	'File Manipulation Section'
	
	'API for the shelling of processes
    Public Declare Function ShellExecute Lib "shell32.dll" Alias "ShellExecuteA" (ByVal hwnd As Integer, ByVal lpOperation As String, ByVal lpFile As String, ByVal lpParameters As String, ByVal lpDirectory As String, ByVal nShowCmd As Integer) As Integer
	
	''' <summary>
	''' Options 1 to 3 match the rows of tLineItems and iSettings in UpdateNWNSettings, and option 4
	''' sets the override folder. Only iDe is written, except that option 1 also reads iSo unless
	''' iSo is 0, as when a missing key is inserted.
	''' </summary>
	Public Sub WriteOption(ByVal iOptNo As Short, ByVal iSetting As Boolean, ByVal iDe As Short, ByVal iSo As Short, Optional ByVal tPath As String = "")
		'DESCRIPTION: Writes one option (iOptNo) from the Source (iSo) file to the
		'Destination (iDe) file. If the source file is to be read, then iSetting
		'determines whether the value read is returned or the opposite value.
		
		Dim tVal As String
		
        '1 - Gore unlock
		If iOptNo = 1 Then
			' Level and Access both become 2 when iSetting is True and 1 otherwise;
			' CheckNWNSetting later treats a Memory Level ending in 2 as on.
			If iSetting = True Then
                PrintLine(iDe, "Memory Level=2")
                PrintLine(iDe, "Memory Access=2")
			Else
                PrintLine(iDe, "Memory Level=1")
                PrintLine(iDe, "Memory Access=1")
			End If
			' Two lines are written for one matched line, so the following source line is read and
			' dropped rather than copied. Nothing is read at end of file or without a source.
			If iSo <> 0 AndAlso Not EOF(iSo) Then tVal = LineInput(iSo)
		End If
		
        '2 - Logging
		If iOptNo = 2 Then
			If iSetting = True Then
                PrintLine(iDe, "ClientChatLogging=1")
			Else
                PrintLine(iDe, "ClientChatLogging=0")
			End If
		End If
		
        '3 - Cam unlock
		If iOptNo = 3 Then
			If iSetting = True Then
                PrintLine(iDe, "UnlockCamera=1")
			Else
                PrintLine(iDe, "UnlockCamera=0")
			End If
		End If
		
        '4 - Override
		If iOptNo = 4 Then
			' True writes the relative default folder, so tPath is used only when iSetting is
			' False. UpdateOverride uses the opposite convention, where an empty path means the
			' default.
			If iSetting = True Then
                PrintLine(iDe, "OVERRIDE=.\override")
			Else
                ' An empty tPath writes OVERRIDE= with no value.
                PrintLine(iDe, "OVERRIDE=" & tPath)
			End If
		End If
		
	End Sub
	
	''' <summary>
	''' Replaces the OVERRIDE= line of nwn.ini with tOPath, or with .\override when tOPath is empty.
	''' Other lines are copied through the temporary file under tLolaPath.
	''' </summary>
	Public Sub UpdateOverride(ByVal tOPath As String)
        Dim tTmpString, tMrkString As String
        Dim iDestLOLA, iSourceNWN As Short
        ' Only row 1 is used. Column 1 is the key prefix and column 2 is the [Alias] header, which
        ' is matched and then copied unchanged.
        Dim tLineItems(1, 2) As String
		
        ' FreeFile returns the same number until that number is opened, so each FileOpen must come
        ' before the next FreeFile call.
        iDestLOLA = FreeFile()
        FileOpen(iDestLOLA, tLolaPath & "\nwn.ini", OpenMode.Output)
        iSourceNWN = FreeFile()
        FileOpen(iSourceNWN, tDataPath & "\nwn.ini", OpenMode.Input)

        tLineItems(1, 1) = "OVERRIDE="
        tLineItems(1, 2) = "[Alias]"

        Do While Not EOF(iSourceNWN)
            tTmpString = LineInput(iSourceNWN)
            tMrkString = tLineItems(1, 1)
            ' This is a prefix match: OVERRIDE=C:\mods matches because its first 9 characters
            ' equal the 9-character key.
            If Left(tTmpString, Len(tMrkString)) = tMrkString Then
                If tOPath = "" Then
                    PrintLine(iDestLOLA, "OVERRIDE=.\override")
                Else
                    PrintLine(iDestLOLA, "OVERRIDE=" & tOPath)
                End If
                ' After the key has been written, the header test is disabled by replacing it with
                ' [[]]. From then on it matches only lines starting with [[]].
                tLineItems(1, 2) = "[[]]"
                ' Clearing the line stops the copy step below from writing the old OVERRIDE line
                ' as well.
                tTmpString = ""
            Else
                tMrkString = tLineItems(1, 2)
                If Left(tTmpString, Len(tMrkString)) = tMrkString Then
                    tLineItems(1, 2) = "[[]]"
                    PrintLine(iDestLOLA, tTmpString)
                    tTmpString = ""
                End If
            End If
            ' Empty source lines also fail this test, so blank lines are not carried into the
            ' rewritten file.
            If Not tTmpString = "" Then PrintLine(iDestLOLA, tTmpString)
        Loop

        FileClose(iSourceNWN, iDestLOLA)
        ' The original is deleted before the rename because Rename raises an error when the target
        ' exists. If the rename then fails, the new file remains only under tLolaPath.
        Kill(tDataPath & "\nwn.ini")
        Rename(tLolaPath & "\nwn.ini", tDataPath & "\nwn.ini")
	End Sub
	
	
	Public Sub UpdateNWNSettings(ByVal iLog As Boolean, ByVal iCam As Boolean, ByVal iGore As Boolean)
		'DESCRIPTION: This updates the NWN Player Ini file. It writes new settings
        'for cam, log and gore mode. Most importantly it passes on your original
        'settings for all this unless you changed these settings in NWN and saved. In
        'that case your modifications, effected in NWN, are preserved
		
        Dim tTmpString, tMrkString As String
        Dim iDestLOLA, iSourceNWN As Short
        ' Rows 1 to 3 each hold a key prefix and the section header before which a missing key is
        ' inserted. Index 0 in both dimensions is unused.
        Dim tLineItems(3, 2) As String
        Dim iLine As Short

        iDestLOLA = FreeFile()
        FileOpen(iDestLOLA, tLolaPath & "\nwnplayer.ini", OpenMode.Output)
        iSourceNWN = FreeFile()
        FileOpen(iSourceNWN, tDataPath & "\nwnplayer.ini", OpenMode.Input)

        tLineItems(1, 1) = "Memory Level="
        ' Memory Level and ClientChatLogging share the [Server Options] header. If both keys are
        ' missing, reaching that header inserts both lines, gore first, then logging.
        tLineItems(1, 2) = "[Server Options]"
        tLineItems(2, 1) = "ClientChatLogging="
        tLineItems(2, 2) = "[Server Options]"
        tLineItems(3, 1) = "UnlockCamera="
        tLineItems(3, 2) = "[Profile]"

        ' The three flags are copied into an array so that each index matches both its tLineItems
        ' row and the option number WriteOption expects.
        Dim iSettings(3) As Boolean
        iSettings(1) = iGore
        iSettings(2) = iLog
        iSettings(3) = iCam

        Do While Not EOF(iSourceNWN)
            tTmpString = LineInput(iSourceNWN)
            ' Rows are tested in order and Exit For stops at the first key found. A header lets
            ' every row whose key is still missing insert its option before it.
            For iLine = 1 To 3
                tMrkString = tLineItems(iLine, 1)
                If Left(tTmpString, Len(tMrkString)) = tMrkString Then
                    tLineItems(iLine, 2) = "[[]]"
                    ' Example: the source line ClientChatLogging=0 with iLog True matches row 2
                    ' and is written as ClientChatLogging=1. The row's header was disabled just
                    ' above, so the option is not inserted again.
                    WriteOption(iLine, iSettings(iLine), iDestLOLA, iSourceNWN)
                    ' Clearing the line stops the original key line from also being copied.
                    tTmpString = ""
                    Exit For
                Else
                    tMrkString = tLineItems(iLine, 2)
                    If Left(tTmpString, Len(tMrkString)) = tMrkString Then
                        tLineItems(iLine, 2) = "[[]]"
                        ' The option goes before the header, which is printed after the loop and so
                        ' ends up at the end of the previous section.
                        WriteOption(iLine, iSettings(iLine), iDestLOLA, 0)
                    End If
                End If
            Next iLine
            If Not tTmpString = "" Then PrintLine(iDestLOLA, tTmpString)
        Loop

        FileClose(iSourceNWN, iDestLOLA)
        ' This uses the same delete-then-rename swap as UpdateOverride.
        Kill(tDataPath & "\nwnplayer.ini")
        Rename(tLolaPath & "\nwnplayer.ini", tDataPath & "\nwnplayer.ini")
	End Sub


	''' <summary>
	''' Reports whether a key is on, scanning nwnplayer.ini under tDataPath only from tStartSection
	''' onward. It returns False when tEndSection is reached before the key.
	''' </summary>
	Public Function CheckNWNSetting(ByVal tSearchString As String, ByVal tStartSection As String, ByVal tEndSection As String) As Boolean
	    Dim iFind As Short
        Dim tKey As String

        iFind = FreeFile()
        FileOpen(iFind, tDataPath & "\nwnplayer.ini", OpenMode.Input)
        tKey = ""
        ' If tStartSection never appears, this loop consumes the whole file. The second loop then
        ' reads nothing, and tKey keeps the last line read.
        Do While Not EOF(iFind)
            tKey = LineInput(iFind)
            If tKey = tStartSection Then Exit Do
        Loop
        Do While Not EOF(iFind)
            tKey = LineInput(iFind)
            ' Prefix test: the key UnlockCamera= matches the line UnlockCamera=1.
            If Left(tKey, Len(tSearchString)) = tSearchString Then
                Exit Do
            ElseIf tKey = tEndSection Then
                FileClose(iFind)
                Return False
            End If
        Loop
        FileClose(iFind)
		
		' Memory Level counts as on at value 2, matching what WriteOption writes for gore, and
		' every other key counts as on at 1. Only the last character is inspected, so Memory
		' Level=12 would also count as on.
		If tSearchString <> "Memory Level=" Then
			If Right(tKey, 1) = "1" Then
				Return True
			Else
				Return False
			End If
		Else
			If Right(tKey, 1) = "2" Then
				Return True
			Else
				Return False
			End If
		End If
	End Function
	
	Public Sub CheckNWNIni()
        ' Each call opens and closes nwnplayer.ini separately and stores its answer in a shared
        ' flag. These read ranges start at different headers from the ones UpdateNWNSettings
        ' inserts before.
        iLoggingEnabled = CheckNWNSetting("ClientChatLogging=", "[Game Options]", "[Server Options]")
        iCamUnlocked = CheckNWNSetting("UnlockCamera=", "[Control Options]", "[Profile]")
        iGoreUnlocked = CheckNWNSetting("Memory Level=", "[Game Options]", "[Server Options]")
    End Sub

    ''' <summary>
    ''' Replaces the first Player Name= and Password= lines after the [Profile] header of
    ''' nwnplayer.ini and copies all other lines unchanged.
    ''' </summary>
    Public Sub ChangeLogin(ByVal tPlayerName As String, ByVal tPlayerPass As String)
        Dim iDestLOLA, iSourceNWN As Short
        Dim tTmpString, tMrkString As String


        iDestLOLA = FreeFile()
        FileOpen(iDestLOLA, tLolaPath & "\nwnplayer.ini", OpenMode.Output)
        iSourceNWN = FreeFile()
        FileOpen(iSourceNWN, tDataPath & "\nwnplayer.ini", OpenMode.Input)
        tMrkString = "[Profile]"
        ' The header line is written before it is tested, so every line up to and including
        ' [Profile] passes through unchanged.
        Do While Not EOF(iSourceNWN)
            tTmpString = LineInput(iSourceNWN)
            PrintLine(iDestLOLA, tTmpString)
            If tTmpString = tMrkString Then
                Exit Do
            End If
        Loop


        ' If [Profile] was not found, both files are reopened, which discards the partial output
        ' and restarts the key search from the first source line. This also happens when [Profile]
        ' is the last line, because EOF is then already true.
        If EOF(iSourceNWN) Then
            Debug.Print("The correct section of the NWN ini file could not be found.")
            FileClose(iSourceNWN, iDestLOLA)
            iSourceNWN = FreeFile()
            FileOpen(iSourceNWN, tDataPath & "\nwnplayer.ini", OpenMode.Input)
            iDestLOLA = FreeFile()
            FileOpen(iDestLOLA, tLolaPath & "\nwnplayer.ini", OpenMode.Output)
        End If

        tMrkString = "Player Name="
        ' Lines before Player Name= are copied. If no such line exists, the rest of the file is
        ' copied, the new line is appended at the end, and the Password search has nothing left to
        ' read.
        Do While Not EOF(iSourceNWN)
            tTmpString = LineInput(iSourceNWN)
            If Not Left(tTmpString, Len(tMrkString)) = tMrkString Then
                PrintLine(iDestLOLA, tTmpString)
            Else
                Exit Do
            End If
        Loop
        ' The old Player Name line read at Exit Do is dropped in favour of this one. The Password
        ' search starts only after that point, so a Password line placed earlier is copied
        ' unchanged.
        PrintLine(iDestLOLA, tMrkString & tPlayerName)

        tMrkString = "Password="
        Do While Not EOF(iSourceNWN)
            tTmpString = LineInput(iSourceNWN)
            If Not Left(tTmpString, Len(tMrkString)) = tMrkString Then
                PrintLine(iDestLOLA, tTmpString)
            Else
                Exit Do
            End If
        Loop
        PrintLine(iDestLOLA, tMrkString & tPlayerPass)

        ' Everything after the Password line is copied verbatim.
        Do While Not EOF(iSourceNWN)
            tTmpString = LineInput(iSourceNWN)
            PrintLine(iDestLOLA, tTmpString)
        Loop

        FileClose(iSourceNWN, iDestLOLA)
        Kill(tDataPath & "\nwnplayer.ini")
        Rename(tLolaPath & "\nwnplayer.ini", tDataPath & "\nwnplayer.ini")
    End Sub

    ''' <summary>
    ''' Fills ChatColours rows 0 to 5 from six consecutive lines in nwnplayer.ini, starting at the
    ''' TalkColor= line. It uses deflog.ini under tLolaPath when that line is missing or is the
    ''' file's last line.
    ''' </summary>
    Public Sub LoadNWNColours()
        Dim iFind As Short
        Dim tTmpString, tMrkString As String

        tTmpString = ""
        iFind = FreeFile()
        FileOpen(iFind, tDataPath & "\nwnplayer.ini", OpenMode.Input)

        tMrkString = "TalkColor="
        Do While Not EOF(iFind)
            tTmpString = LineInput(iFind)
            If Left(tTmpString, Len(tMrkString)) = tMrkString Then
                tMrkString = "Success"
                Exit Do
            End If
        Loop

        'If error condition then read defaults
        If EOF(iFind) Or Not (tMrkString = "Success") Then
            FileClose(iFind)
            iFind = FreeFile()
            FileOpen(iFind, tLolaPath & "\deflog.ini", OpenMode.Input)
            ' The first default line is read here, so both sources enter the loop with the first
            ' colour line already held in tTmpString.
            tTmpString = LineInput(iFind)
        End If

        ChatColoursRow = 0
        Dim iRow As Short
        Do
            iRow = ChatColoursRow
            ChatColours(iRow).Red = GetRed(tTmpString)
            ChatColours(iRow).Green = GetGreen(tTmpString)
            ChatColours(iRow).Blue = GetBlue(tTmpString)
            Debug.Print(VB6.TabLayout(ChatColours(iRow).Red, ChatColours(iRow).Green, ChatColours(iRow).Blue))
            ' When the source runs out early, the last line read is reused for the remaining rows.
            If Not EOF(iFind) Then tTmpString = LineInput(iFind)
            ChatColoursRow = ChatColoursRow + 1
        Loop Until ChatColoursRow > 5

        FileClose(iFind)

        'Set up the drop down selection list
        ChatColours(0).exclude = "Include"
        ChatColours(1).exclude = "Exclude Auto"
        ChatColours(2).exclude = "Ask"
        ChatColours(3).exclude = "Fade Auto"
        ChatColours(4).exclude = "Fade Auto"
        ChatColours(5).exclude = "Ask"
    End Sub

    ''' <summary>
    ''' Loads colour, exclude and BoldSpeaker preferences for tServer from its logging.ini under
    ''' tLolaPath. Default settings loads colours through LoadNWNColours only, and a server without
    ''' the file gets one written by SaveLogIni.
    ''' </summary>
    Public Sub OpenLogIni(ByVal tServer As String)
        Dim iFind, iRow As Short
        Dim tTmpString, tMrkString As String

        On Error GoTo ErrorLabel

        If Not tServer = "Default settings" Then
            ' Dir returns just the file name when the path exists, so comparing it with
            ' logging.ini is an existence check.
            If Dir(tLolaPath & "\" & tServer & "\logging.ini") <> "logging.ini" Then
                Debug.Print("No logging preferences file, creating default settings file")
                LoadNWNColours()
                SaveLogIni(tServer)

            Else
                Debug.Print("Reading preferences file")
                ChatColoursRow = 0

                'ChatColours file
                iFind = FreeFile()
                FileOpen(iFind, tLolaPath & "\" & tServer & "\logging.ini", OpenMode.Input)
                ChatColoursRow = 0
                Do
                    iRow = ChatColoursRow
                    ' Lines are read by position, in the order SaveLogIni writes them: six chat
                    ' rows, then Background, then BoldSpeaker. A short file leaves the remaining
                    ' rows unchanged.
                    If Not EOF(iFind) Then
                        tTmpString = LineInput(iFind)
                        ChatColours(iRow).Red = GetRed(tTmpString)
                        ChatColours(iRow).Green = GetGreen(tTmpString)
                        ChatColours(iRow).Blue = GetBlue(tTmpString)
                        ChatColours(iRow).exclude = GetExclude(tTmpString)
                    Else
                        Debug.Print("File end reached")
                    End If
                    ChatColoursRow = ChatColoursRow + 1
                Loop Until ChatColoursRow > 5
                MiscColoursRow = 0
                iRow = MiscColoursRow
                If Not EOF(iFind) Then
                    tTmpString = LineInput(iFind)
                    MiscColours(iRow).Red = GetRed(tTmpString)
                    MiscColours(iRow).Green = GetGreen(tTmpString)
                    MiscColours(iRow).Blue = GetBlue(tTmpString)
                    MiscColours(iRow).exclude = GetExclude(tTmpString)
                Else
                    Debug.Print("File end reached")
                End If
                ' BoldSpeaker defaults to True when the file ends before its line. CBool reads
                ' back the True or False text that SaveLogIni writes.
                If Not EOF(iFind) Then
                    tTmpString = LineInput(iFind)
                    tMrkString = "BoldSpeaker="
                    iBoldSpeaker = CBool(GetLolaSetting(tTmpString, tMrkString))
                Else
                    iBoldSpeaker = True
                End If

                FileClose(iFind)
            End If
        Else
            LoadNWNColours()
        End If
        Exit Sub

ErrorLabel:
        ' iFind is nonzero only once FreeFile has run for the preferences file, so the close is
        ' skipped for errors raised earlier.
        If iFind <> 0 Then FileClose(iFind)
        MsgBox("Error in OpenLogIni" & vbCr & "Settings: " & tServer & vbCr & "Send this info to Dana at support@launcher.example")
    End Sub

    ''' <summary>
    ''' Writes the lines OpenLogIni reads back, in the same order. Each chat line has the form
    ''' Label=R,G,B,exclude, for example Talk=255,0,0,Include.
    ''' </summary>
    Public Sub SaveLogIni(ByVal tServer As String)
        Dim iFind, iRow As Short

        'ChatColours file
        iFind = FreeFile()
        ' FileOpen in Output mode creates or truncates the file, but the tServer folder under
        ' tLolaPath must already exist.
        FileOpen(iFind, tLolaPath & "\" & tServer & "\logging.ini", OpenMode.Output)
        iRow = 0
        '1 - Talk
        PrintLine(iFind, "Talk=" & ChatColours(iRow).Red & "," & ChatColours(iRow).Green & "," & ChatColours(iRow).Blue & "," & ChatColours(iRow).exclude)
        iRow = 1
        '2 - Shout
        PrintLine(iFind, "Shout=" & ChatColours(iRow).Red & "," & ChatColours(iRow).Green & "," & ChatColours(iRow).Blue & "," & ChatColours(iRow).exclude)
        iRow = 2
        '3 - Whisper
        PrintLine(iFind, "Whisper=" & ChatColours(iRow).Red & "," & ChatColours(iRow).Green & "," & ChatColours(iRow).Blue & "," & ChatColours(iRow).exclude)
        iRow = 3
        '4 - Tell
        PrintLine(iFind, "Tell=" & ChatColours(iRow).Red & "," & ChatColours(iRow).Green & "," & ChatColours(iRow).Blue & "," & ChatColours(iRow).exclude)
        iRow = 4
        '5 - Server
        PrintLine(iFind, "OOC=" & ChatColours(iRow).Red & "," & ChatColours(iRow).Green & "," & ChatColours(iRow).Blue & "," & ChatColours(iRow).exclude)
        iRow = 5
        '6 - Party
        PrintLine(iFind, "Party=" & ChatColours(iRow).Red & "," & ChatColours(iRow).Green & "," & ChatColours(iRow).Blue & "," & ChatColours(iRow).exclude)
        iRow = 0
        '1 - iMisc
        PrintLine(iFind, "Background=" & MiscColours(iRow).Red & "," & MiscColours(iRow).Green & "," & MiscColours(iRow).Blue & ",n/a")

        ' Concatenating a Boolean writes True or False.
        PrintLine(iFind, "BoldSpeaker=" & iBoldSpeaker)

        FileClose(iFind)
    End Sub

    ''' <summary>
    ''' Reads server.ini for tServer by line position. IPAddress and Port must be the first two
    ''' lines; later lines are optional and take defaults when the file ends early.
    ''' </summary>
    Public Sub OpenServerIni(ByVal tServer As String)
        Dim iFind As Short
        Dim tTmpString, tMrkString As String

        tTmpString = tLolaPath & "\" & tServer & "\server.ini"
        iFind = FreeFile()
        FileOpen(iFind, tTmpString, OpenMode.Input)
        ' Each value comes from the next line, with the key it is expected to carry passed to
        ' GetLolaSetting.
        tTmpString = LineInput(iFind)
        tMrkString = "IPAddress="
        tCurServerIP = GetLolaSetting(tTmpString, tMrkString)
        tTmpString = LineInput(iFind)
        tMrkString = "Port="
        tCurServerPort = GetLolaSetting(tTmpString, tMrkString)
        If Not EOF(iFind) Then
            tTmpString = LineInput(iFind)
            tMrkString = "Password="
            tPassword = GetLolaSetting(tTmpString, tMrkString)
        Else
            tPassword = ""
        End If
        If Not EOF(iFind) Then
            tTmpString = LineInput(iFind)
            tMrkString = "UseDMClient="
            ' Flags are set only when the value is exactly the text True.
            iDMmode = (GetLolaSetting(tTmpString, tMrkString) = "True")
        Else
            iDMmode = False
        End If
        If Not EOF(iFind) Then
            tTmpString = LineInput(iFind)
            tMrkString = "UseLastPlayerName="
            iUseLastLogin = (GetLolaSetting(tTmpString, tMrkString) = "True")
        Else
            ' UseLastPlayerName defaults to True, while the other flags default to False.
            iUseLastLogin = True
        End If
        If Not EOF(iFind) Then
            tTmpString = LineInput(iFind)
            tMrkString = "PlayerName="
            tPlayerName = GetLolaSetting(tTmpString, tMrkString)
        Else
            tPlayerName = ""
        End If
        If Not EOF(iFind) Then
            tTmpString = LineInput(iFind)
            tMrkString = "PlayerPass="
            tPlayerPass = GetLolaSetting(tTmpString, tMrkString)
        Else
            tPlayerPass = ""
        End If
        If Not EOF(iFind) Then
            tTmpString = LineInput(iFind)
            tMrkString = "OverrideSwitching="
            iUseOverride = (GetLolaSetting(tTmpString, tMrkString) = "True")
        Else
            iUseOverride = False
        End If
        If Not EOF(iFind) Then
            tTmpString = LineInput(iFind)
            tMrkString = "OverridePath="
            tOverridePath = GetLolaSetting(tTmpString, tMrkString)
        Else
            tOverridePath = ""
        End If
        FileClose(iFind)
    End Sub
	
    ''' <summary>
    ''' Sets TalkModes 0 to 5 to bracketed chat-type labels taken from the six lines after the
    ''' [tLanguage] header in language.ini. When the file is missing, English labels are used
    ''' instead.
    ''' </summary>
    Public Sub ChangeLanguage()
        Dim iFind As Short
        Dim tTmpString, tSourcePath As String
        Dim iMode As Short

        tTmpString = ""
        tSourcePath = tLolaPath & "\language.ini"
        If Not (Dir(tSourcePath) = "language.ini") Then
            TalkModes(0) = "[Talk]"
            TalkModes(1) = "[Shout]"
            TalkModes(2) = "[Whisper]"
            TalkModes(3) = "[Tell]"
            TalkModes(4) = "[Server]"
            TalkModes(5) = "[Party]"
            MsgBox("Error trapped in OpenGeneralIni." & vbCr & "Language file not found - assuming English language" & vbCr & "for detecting chat types.")
            Exit Sub
        Else
            iFind = FreeFile()
            FileOpen(iFind, tSourcePath, OpenMode.Input)

            ' If the header is absent, this loop reaches end of file, and every mode becomes the
            ' last line read wrapped in brackets.
            Do While Not EOF(iFind)
                tTmpString = LineInput(iFind)
                If tTmpString = "[" & tLanguage & "]" Then Exit Do
            Loop

            For iMode = 0 To 5
                ' A section shorter than six lines reuses its previous line for the remaining
                ' modes.
                If Not EOF(iFind) Then
                    tTmpString = LineInput(iFind)
                End If
                TalkModes(iMode) = "[" & tTmpString & "]"
            Next iMode
            FileClose(iFind)
        End If
    End Sub

    ''' <summary>
    ''' Reads lola.ini under tLolaPath by line position. ExitOnLaunch and LastServer must be
    ''' present; the data path, language and resolution lines are optional.
    ''' </summary>
    Public Sub OpenGeneralIni()
        Dim iFind As Short
        Dim tTmpString, tMrkString, tSourcePath As String
        tSourcePath = tLolaPath & "\lola.ini"
        iFind = FreeFile()
        FileOpen(iFind, tSourcePath, OpenMode.Input)
        tTmpString = LineInput(iFind)
        tMrkString = "ExitOnLaunch="
        iExitOnLaunch = (GetLolaSetting(tTmpString, tMrkString) = "True")
        tTmpString = LineInput(iFind)
        tMrkString = "LastServer="
        tLastServer = GetLolaSetting(tTmpString, tMrkString)
        If Not EOF(iFind) Then
            tTmpString = LineInput(iFind)
            tMrkString = "NWNPathInUse="
            tDataPath = GetLolaSetting(tTmpString, tMrkString)
            ' A stored path that no longer exists is discarded, so tDataPath falls back to
            ' tNWNPath below.
            If Not My.Computer.FileSystem.DirectoryExists(tDataPath) Then tDataPath = ""
        End If
        If tDataPath = "" Then tDataPath = tNWNPath
        If Not EOF(iFind) Then
            tTmpString = LineInput(iFind)
            tMrkString = "Language="
            tLanguage = GetLolaSetting(tTmpString, tMrkString)
        End If
        If tLanguage = "" Then tLanguage = "English"
        ' ChangeLanguage runs once tLanguage has its final value. lola.ini stays open meanwhile,
        ' and ChangeLanguage takes its own file number from FreeFile.
        ChangeLanguage()
        If Not EOF(iFind) Then
            tTmpString = LineInput(iFind)
            tMrkString = "Resolution="
            tResolution = GetLolaSetting(tTmpString, tMrkString)
        End If
        ' A missing or empty Resolution line defaults to 96.
        If tResolution = "" Then tResolution = "96"

        FileClose(iFind)
    End Sub

End Module
