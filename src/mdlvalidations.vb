Option Strict Off
Option Explicit On
Module mdlValidations
    ''' <summary>
    ''' Rejects any of / \ : * ? &lt; &gt; | and passes everything else, including an empty string.
    ''' </summary>
    Public Function ValidPass(ByRef tString As String) As Boolean
        'Check to see if input string contains any invalid characters
        If InStr(tString, "/") > 0 _
            Or InStr(tString, "\") > 0 _
            Or InStr(tString, ":") > 0 _
            Or InStr(tString, "*") > 0 _
            Or InStr(tString, "?") > 0 _
            Or InStr(tString, "<") > 0 _
            Or InStr(tString, ">") > 0 _
            Or InStr(tString, "|") > 0 _
            Then
            Return False
        Else
            Return True
        End If
    End Function
    ''' <summary>
    ''' Returns 0 when invalid, 1 for a plain address with tReturnedIP set to tIP, or the port
    ''' number when ":port" follows, with tReturnedIP set to the text before the colon. ValidPort
    ''' allows only 2 to 32768, so a port is never confused with 1. Any other failed check leaves
    ''' the default of 0.
    ''' </summary>
    Public Function ValidServerIP(ByVal tIP As String, ByRef tReturnedIP As String) As Integer
        Dim iPeriodsFound As Short
        Dim iIPchar As Short
        iIPchar = 1
        iPeriodsFound = 0
        Dim singlePart As String
        Dim testString As String

        testString = tIP

        ' Each pass strips one leading "octet." part. When no period remains, testString holds the
        ' last octet plus any ":port".
        While iIPchar > 0
            iIPchar = InStr(testString, ".")
            If iIPchar > 0 Then
                singlePart = Mid(testString, 1, iIPchar - 1)
                If IsNumeric(singlePart) Then
                    If (singlePart > 0 And singlePart < 256) Or (singlePart = 0 And iPeriodsFound > 0) Then
                        testString = Mid(testString, iIPchar + 1)
                        iPeriodsFound = iPeriodsFound + 1
                    Else
                        ValidServerIP = 0
                        Exit Function
                    End If
                Else
                    '   Not numeric (should be, we're dealing with IP addresses)
                    ValidServerIP = 0
                    Exit Function
                End If
            End If
        End While

        If iPeriodsFound <> 3 Then
            ValidServerIP = 0
            Exit Function
        Else
            'Ok... check if this has it's own port designation, we'll check the per-part values for this later
            iIPchar = InStr(tIP, ":")
            If iIPchar > 0 Then

                singlePart = Mid(tIP, iIPchar + 1)
                testString = Mid(testString, 1, InStr(testString, ":") - 1)
                If IsNumeric(testString) Then
                    If testString > 0 And testString < 256 Then
                        If ValidPort(singlePart) Then
                            tReturnedIP = Mid(tIP, 1, iIPchar - 1)
                            ValidServerIP = Val(singlePart)
                            'Trust that user knows what they're doing and let them connect to their port
                        End If
                    End If
                End If
            Else
                'No separate port for server exists, make sure that the value given is a valid IP
                singlePart = testString
                If IsNumeric(singlePart) Then
                    If singlePart > 0 And singlePart < 256 Then
                        tReturnedIP = tIP
                        ValidServerIP = 1

                    Else
                        ValidServerIP = 0
                    End If
                End If
            End If
        End If

    End Function
    Public Function ValidPort(ByRef tPort As String)
        If Not IsNumeric(tPort) Then
            ValidPort = False
        Else
            ' Both bounds are inclusive: 2 and 32768 pass, while 1 and 32769 fail.
            If Val(tPort) < 2 Or Val(tPort) > 32768 Then
                ValidPort = False
            Else
                ValidPort = True
            End If
        End If
    End Function
End Module
