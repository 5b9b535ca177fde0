' Stand-in for the Visual Basic run-time's ChDrive, which Mono's run-time refuses for every drive
' letter. Compiled into the program, where its unqualified ChDrive calls reach it first. Unix has a
' single root, so there is no drive to change; on Windows it hands on to the run-time's own.
Public Module DriveStandIn
    Public Sub ChDrive(ByVal Drive As String)
        If IO.Path.DirectorySeparatorChar = "\"c Then FileSystem.ChDrive(Drive)
    End Sub
End Module
