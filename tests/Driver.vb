''' <summary>
''' For the paths that end the program (End), the tests run the launcher in a process of its own:
''' this program starts it, selects the server given as "server=name", then clicks the menu entries
''' named.
''' </summary>
Module Driver
    Sub Main(ByVal args() As String)
        Dim form = Launcher()
        form.Show()
        For Each arg As String In args
            If arg.StartsWith("server=") Then
                form.cboServer.Text = arg.Substring(7)
            Else
                CType(CallByName(form, arg, CallType.Get), Windows.Forms.ToolStripMenuItem).PerformClick()
            End If
        Next
    End Sub
End Module
