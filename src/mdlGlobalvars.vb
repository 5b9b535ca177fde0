' Holds the launcher's shared state as module-level variables: server and login details, paths to
' game data and UI images, option flags, and colour tables for chat talk modes. The helpers split
' colour lines of the form name=R,G,B,exclude into their parts, format an RGBColours entry as six
' hex digits, and return the text after a setting key in a line. IndicateInstall reads tDataPath
' and tUIPath, so both must be set before it runs. It then swaps images on frmLauncher's picture
' boxes and enables the toolset menu depending on which files exist in the data folder.
Option Strict Off
Option Explicit On
Module mdlGlobalVars
    Public tCurServerIP As String
    Public tCurServerPort As String
    Public tPassword As String
    Public iDMmode As Boolean
    Public iUseLastLogin As Boolean
    Public tPlayerName As String
    Public tPlayerPass As String
    Public iUseOverride As Boolean
    Public tOverridePath As String
    Public tBrowseType As String
    Public tLaunchServer As String
    Public tLastHTMLfile As String
    Public tLastServer As String
    Public iExitOnLaunch As Boolean
    Public iLoggingEnabled As Boolean
    Public iCamUnlocked As Boolean
    Public iGoreUnlocked As Boolean
    Public iBoldSpeaker As Boolean
    Public tLolaPath As String
    Public tNWNPath As String
    Public tDataPath As String
    Public tUIPath As String
    Public tBrowserPath As String
    Public tLanguage As String
    Public tResolution As String
    Public bStartup As Boolean

    'Colours array/variables
    'Talk modes
    Structure RGBColours
        Dim Red As Byte
        Dim Green As Byte
        Dim Blue As Byte
        Dim exclude As String
    End Structure
    ''' <summary>
    ''' Upper bound 6 gives seven entries in each of these parallel arrays, indexed 0 to 6.
    ''' </summary>
    Public TalkModes(6) As String
    Public ExcludeModes(6) As String
    Public ChatColours(6) As RGBColours
    Public TalkModesRow As Short
    Public ChatColoursRow As Short
    'Misc
    Public MiscColours(1) As RGBColours
    Public MiscColoursRow As Short

    ''' <summary>
    ''' Each byte goes through Hex, gets a leading "0" and is cut to its last two characters, so
    ''' small values keep two digits; Red 10, Green 255, Blue 0 gives "0A" &amp; "FF" &amp; "00" =
    ''' "0AFF00".
    ''' </summary>
    Public Function HexRGB(ByRef ColourArray() As RGBColours, ByVal ColourRow As Short)
        HexRGB = Right("0" & Hex(ColourArray(ColourRow).Red), 2) & Right("0" & Hex(ColourArray(ColourRow).Green), 2) & Right("0" & Hex(ColourArray(ColourRow).Blue), 2)
    End Function

    'Exports InStr for readability
    Public Function GetRed(ByVal tLine As String) As Integer
        Dim iComma1 As Short
        Dim iComma2 As Short
        ' Red lies between the first "=" and the next comma; for "Say=255,128,0" the start is 5,
        ' the comma is at 8, and Mid reads "255".
        iComma1 = 1 + InStr(1, tLine, "=")
        iComma2 = InStr(iComma1, tLine, ",")

        GetRed = Val(Mid(tLine, iComma1, iComma2 - iComma1))
    End Function
    Public Function GetGreen(ByVal tLine As String) As Integer
        Dim iComma1 As Short
        Dim iComma2 As Short
        ' Green starts after the first comma in the whole line, so the part before "=" must
        ' contain no comma; in the same example it reads from 9 up to the comma at 12, giving
        ' "128".
        iComma1 = 1 + InStr(1, tLine, ",")
        iComma2 = InStr(iComma1, tLine, ",")

        GetGreen = Val(Mid(tLine, iComma1, iComma2 - iComma1))
    End Function
    Public Function GetBlue(ByVal tLine As String) As Integer
        Dim iComma1 As Short
        Dim iComma2 As Short
        iComma1 = 1 + InStr(1, tLine, ",")
        ' The search resumes just past the first comma, which finds the second comma, so blue
        ' begins after it.
        iComma1 = 1 + InStr(iComma1, tLine, ",")
        iComma2 = InStr(iComma1, tLine, ",")
        ' In "Say=255,128,0" blue starts at 13 and no comma follows, so InStr returns 0; the end
        ' becomes 16 and Mid stops at the end of the string, giving "0".
        If iComma2 < iComma1 Then
            'No comma after the blue value, so read up to three digits
            iComma2 = iComma1 + 3
        End If

        GetBlue = Val(Mid(tLine, iComma1, iComma2 - iComma1))
    End Function
    Public Function GetExclude(ByVal tLine As String) As String
        Dim iComma1 As Short
        ' Skips three commas and returns the rest; with only two commas the third InStr gives 0,
        ' the start falls back to 1, and the whole line is returned.
        iComma1 = 1 + InStr(1, tLine, ",")
        iComma1 = 1 + InStr(iComma1, tLine, ",")
        iComma1 = 1 + InStr(iComma1, tLine, ",")

        GetExclude = Mid(tLine, iComma1)
    End Function
    ''' <summary>
    ''' Matches tSetting anywhere in the line with case-sensitive comparison and returns everything
    ''' after it; "Lang=en" with "Lang=" gives "en", and no match gives "".
    ''' </summary>
    Public Function GetLolaSetting(ByRef tSearchLine As String, ByRef tSetting As String) As String
        Dim iLen As Short
        Dim iStartSpot As Short
        iLen = Len(tSetting)

        iStartSpot = InStr(tSearchLine, tSetting)
        If iStartSpot > 0 Then
            GetLolaSetting = Mid(tSearchLine, iStartSpot + iLen)
        Else
            GetLolaSetting = ""
        End If
    End Function

    ''' <summary>
    ''' Dir returns only the bare name of a matching file, or "" when none exists, so each test
    ''' compares against the file name. tDataPath gets a backslash added, but tUIPath is joined
    ''' directly and must already end with a separator.
    ''' </summary>
    Public Sub IndicateInstall()
        'Check for installations of games and extensions
        If Dir(tDataPath & "\chitin.key") = "chitin.key" Then
            frmLauncher.pctNwn.BorderStyle = System.Windows.Forms.BorderStyle.None
            frmLauncher.pctNwn.Image = System.Drawing.Image.FromFile(tUIPath & "nwn_g.bmp")
        Else
            frmLauncher.pctNwn.Image = System.Drawing.Image.FromFile(tUIPath & "nwn_r.bmp")
        End If
        frmLauncher.pctNwn.BorderStyle = System.Windows.Forms.BorderStyle.None
        If Dir(tDataPath & "\xp1.key") = "xp1.key" Then
            frmLauncher.pctSou.Image = System.Drawing.Image.FromFile(tUIPath & "sou_g.bmp")
        Else
            frmLauncher.pctSou.Image = System.Drawing.Image.FromFile(tUIPath & "sou_r.bmp")
        End If
        frmLauncher.pctSou.BorderStyle = System.Windows.Forms.BorderStyle.None
        If Dir(tDataPath & "\xp2.key") = "xp2.key" Then
            frmLauncher.pctHotu.Image = System.Drawing.Image.FromFile(tUIPath & "hotu_g.bmp")
        Else
            frmLauncher.pctHotu.Image = System.Drawing.Image.FromFile(tUIPath & "hotu_r.bmp")
        End If
        frmLauncher.pctHotu.BorderStyle = System.Windows.Forms.BorderStyle.None

        ' The toolset menu item is enabled only when nwtoolset.exe is in the data folder.
        If Dir(tDataPath & "\nwtoolset.exe") = "nwtoolset.exe" Then
            frmLauncher.mnuOpenToolset.Enabled = True
        Else
            frmLauncher.mnuOpenToolset.Enabled = False
        End If
    End Sub
End Module
