' Declares the ANSI advapi32 registry functions together with constants for root keys, value
' types, access rights and error codes. Two wrappers read and write string and DWORD values on a
' key handle that is already open. Several aliases of RegQueryValueExA and RegSetValueExA let the
' same API take a String buffer, an Integer by reference, or a null pointer. QueryValueEx asks
' first for the type and size with a null buffer, then reads into a buffer of that size. Neither
' wrapper opens or closes keys; handles come from RegOpenKeyEx or RegCreateKeyEx and are released
' with RegCloseKey.
Option Strict Off
Option Explicit On

Module mdlRegistry
    Public Const REG_SZ As Integer = 1
    Public Const REG_DWORD As Integer = 4

    ''' <summary>
    ''' With the high bit set these literals are negative as Integer; they are predefined root
    ''' handles passed straight to the API.
    ''' </summary>
    Public Const HKEY_CLASSES_ROOT As Integer = &H80000000
    Public Const HKEY_CURRENT_USER As Integer = &H80000001
    Public Const HKEY_LOCAL_MACHINE As Integer = &H80000002
    Public Const HKEY_USERS As Integer = &H80000003

    ''' <summary>
    ''' Win32 return codes; in this module only ERROR_NONE is compared against.
    ''' </summary>
    Public Const ERROR_NONE As Short = 0
    Public Const ERROR_BADDB As Short = 1
    Public Const ERROR_BADKEY As Short = 2
    Public Const ERROR_CANTOPEN As Short = 3
    Public Const ERROR_CANTREAD As Short = 4
    Public Const ERROR_CANTWRITE As Short = 5
    Public Const ERROR_OUTOFMEMORY As Short = 6
    Public Const ERROR_ARENA_TRASHED As Short = 7
    Public Const ERROR_ACCESS_DENIED As Short = 8
    Public Const ERROR_INVALID_PARAMETERS As Short = 87
    Public Const ERROR_NO_MORE_ITEMS As Short = 259

    Public Const KEY_QUERY_VALUE As Short = &H1S
    Public Const KEY_SET_VALUE As Short = &H2S
    Public Const KEY_ALL_ACCESS As Short = &H3FS

    Public Const REG_OPTION_NON_VOLATILE As Short = 0

    Public Declare Function RegCloseKey Lib "advapi32.dll" (ByVal hKey As Integer) As Integer
    Public Declare Function RegCreateKeyEx Lib "advapi32.dll" Alias "RegCreateKeyExA" (ByVal hKey As Integer, ByVal lpSubKey As String, ByVal Reserved As Integer, ByVal lpClass As String, ByVal dwOptions As Integer, ByVal samDesired As Integer, ByVal lpSecurityAttributes As Integer, ByRef phkResult As Integer, ByRef lpdwDisposition As Integer) As Integer
    Public Declare Function RegOpenKeyEx Lib "advapi32.dll" Alias "RegOpenKeyExA" (ByVal hKey As Integer, ByVal lpSubKey As String, ByVal ulOptions As Integer, ByVal samDesired As Integer, ByRef phkResult As Integer) As Integer
    Public Declare Function RegQueryValueExString Lib "advapi32.dll" Alias "RegQueryValueExA" (ByVal hKey As Integer, ByVal lpValueName As String, ByVal lpReserved As Integer, ByRef lpType As Integer, ByVal lpData As String, ByRef lpcbData As Integer) As Integer
    Public Declare Function RegQueryValueExLong Lib "advapi32.dll" Alias "RegQueryValueExA" (ByVal hKey As Integer, ByVal lpValueName As String, ByVal lpReserved As Integer, ByRef lpType As Integer, ByRef lpData As Integer, ByRef lpcbData As Integer) As Integer
    ''' <summary>
    ''' lpData is passed ByVal as Integer, so a 0 argument sends a null buffer and the API reports
    ''' only the type and the needed size in lpcbData.
    ''' </summary>
    Public Declare Function RegQueryValueExNULL Lib "advapi32.dll" Alias "RegQueryValueExA" (ByVal hKey As Integer, ByVal lpValueName As String, ByVal lpReserved As Integer, ByRef lpType As Integer, ByVal lpData As Integer, ByRef lpcbData As Integer) As Integer
    Public Declare Function RegSetValueExString Lib "advapi32.dll" Alias "RegSetValueExA" (ByVal hKey As Integer, ByVal lpValueName As String, ByVal Reserved As Integer, ByVal dwType As Integer, ByVal lpValue As String, ByVal cbData As Integer) As Integer
    Public Declare Function RegSetValueExLong Lib "advapi32.dll" Alias "RegSetValueExA" (ByVal hKey As Integer, ByVal lpValueName As String, ByVal Reserved As Integer, ByVal dwType As Integer, ByRef lpValue As Integer, ByVal cbData As Integer) As Integer
    ''' <summary>
    ''' A string gets a trailing Chr(0) that is counted in cbData, so "abc" is stored as 4 bytes; a
    ''' DWORD is converted to Integer and written as 4 bytes. Any other lType matches no Case and
    ''' returns 0 without writing.
    ''' </summary>
    Public Function SetValueEx(ByVal hKey As Integer, ByRef sValueName As String, ByRef lType As Integer, ByRef vValue As Object) As Integer
        Dim lValue As Integer
        Dim lResult As Integer
        Dim sValue As String
        Select Case lType
            Case REG_SZ
                sValue = vValue & Chr(0)
                lResult = RegSetValueExString(hKey, sValueName, 0, lType, sValue, Len(sValue))
            Case REG_DWORD
                lValue = vValue
                lResult = RegSetValueExLong(hKey, sValueName, 0, lType, lValue, 4)
        End Select
        SetValueEx = lResult
        Exit Function
    End Function 'SetValueEx
    Public Function QueryValueEx(ByVal lhKey As Integer, ByVal szValueName As String, ByRef vValue As Object) As Integer
        Dim cch As Integer
        Dim lrc As Integer
        Dim lType As Integer
        ' Any runtime error, including the raise below, jumps to the handler, which resumes at the
        ' exit label and returns whatever lrc holds at that point.
        On Error GoTo QueryValueExError

        'Determine the size and type of data to be read
        lrc = RegQueryValueExNULL(lhKey, szValueName, 0, lType, 0, cch)
        ' When the size query fails, raising skips the type dispatch, and lrc keeps the API's
        ' error code as the return value.
        If lrc <> ERROR_NONE Then Err.Raise(5)

        Select Case lType
            'For strings
            Case REG_SZ
                ' cch from the size query counts the terminating null, so reading "abc" gives cch
                ' 4, and Left(sValue, cch - 1) returns "abc".
                Dim sValue As New String(Chr(0), cch)
                lrc = RegQueryValueExString(lhKey, szValueName, 0, lType, sValue, cch)
                If lrc = ERROR_NONE Then
                    vValue = Left(sValue, cch - 1)
                Else
                    vValue = ""
                End If

            Case REG_DWORD
                Dim lValue As Integer
                ' On failure vValue is left unchanged, and the error code is returned.
                lrc = RegQueryValueExLong(lhKey, szValueName, 0, lType, lValue, cch)
                If lrc = ERROR_NONE Then vValue = lValue

            ' Types such as REG_BINARY return -1 and leave vValue untouched.
            Case Else
                'All other data types not supported
                lrc = -1
        End Select

QueryValueExExit:
        QueryValueEx = lrc
        Exit Function

QueryValueExError:
        Resume QueryValueExExit
    End Function
End Module
