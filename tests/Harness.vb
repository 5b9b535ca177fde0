Imports System.Diagnostics
Imports System.IO
Imports System.Windows.Forms

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Lays out what the program reads: Lola's folder is this test's output folder, as the program's
''' own folder is its output folder; the game folder is a fresh copy of the stand-in under "c:",
''' which the registry stand-in names.
''' </summary>
Friend Module Harness
    Public ReadOnly LolaPath As String = Path.GetDirectoryName(GetType(NWNLaunchandLog.frmLauncher).Assembly.Location)
    Private ReadOnly Repository As String = Path.Combine(LolaPath, "..", "..", "..", "..")
    Public GamePath As String

    ''' <summary>
    ''' Starts from the shipped lola.ini and language.ini, or from lolaIni's lines split at "|".
    ''' </summary>
    Public Sub Fresh(Optional ByVal lolaIni As String = Nothing)
        For Each folder As String In Directory.GetDirectories(LolaPath)
            If Path.GetFileName(folder) <> "ui" Then Directory.Delete(folder, True)
        Next
        For Each name As String In {"lola.ini", "language.ini"}
            File.Copy(Path.Combine(Repository, "src", name), Path.Combine(LolaPath, name), True)
        Next
        If lolaIni IsNot Nothing Then File.WriteAllText(Path.Combine(LolaPath, "lola.ini"), lolaIni.Replace("|", vbLf) & vbLf)
        Dim root As String = Path.Combine(Path.GetTempPath(), "lola-tests")
        If Directory.Exists(root) Then Directory.Delete(root, True)
        GamePath = Path.Combine(root, "c:", "NWN")
        Directory.CreateDirectory(Path.Combine(GamePath, "logs"))
        Dim stubs As String = Path.Combine(Repository, "stubs", "nwn")
        For Each name As String In {"chitin.key", "xp1.key", "xp2.key", "nwn.ini", "nwnplayer.ini"}
            File.Copy(Path.Combine(stubs, name), Path.Combine(GamePath, name))
        Next
        For Each name As String In {"nwmain.exe", "nwtoolset.exe"}
            File.Copy(Path.Combine(LolaPath, "nwmain.exe"), Path.Combine(GamePath, name))
        Next
        Dim registry As String = Path.Combine(root, "lola.reg")
        File.WriteAllText(registry, "[HKEY_LOCAL_MACHINE\Software\BioWare\NWN\Neverwinter]" & vbLf & """Location""=""" & GamePath & """" & vbLf)
        Environment.SetEnvironmentVariable("LOLA_REGISTRY", registry)
    End Sub

    Public Sub AddServer(ByVal name As String, ParamArray lines() As String)
        Directory.CreateDirectory(Path.Combine(LolaPath, name))
        File.WriteAllLines(Path.Combine(LolaPath, name, "server.ini"), lines)
    End Sub

    Public Function Launcher() As NWNLaunchandLog.frmLauncher
        Return NWNLaunchandLog.My.MyProject.Forms.frmLauncher
    End Function

    Public Sub Click(ByVal control As Control)
        GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(control, {EventArgs.Empty})
    End Sub

    ''' <summary>
    ''' Runs action while answering the dialogs it opens, in order: each answer is the caption of the
    ''' button to press, after "text|" typed into the dialog's text or file name box, or "N|" picking
    ''' the colour dialog's base colour N. Returns what each dialog said, and fails on a dialog with no
    ''' answer left or an answer left unused.
    ''' </summary>
    Public Function Answering(ByVal action As Action, ParamArray answers() As String) As List(Of String)
        Dim said As New List(Of String)
        Dim pending As New Queue(Of String)(answers)
        Dim timer As New Timer With {.Interval = 100}
        AddHandler timer.Tick,
            Sub()
                Dim dialog As Form = Application.OpenForms.Cast(Of Form)().LastOrDefault(Function(f) f.Modal)
                If dialog Is Nothing Then Exit Sub
                Dim message = dialog.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                Dim label As Label = dialog.Controls.OfType(Of Label)().FirstOrDefault()
                said.Add(If(message IsNot Nothing, CStr(message.GetValue(dialog)), If(dialog.Text = "" AndAlso label IsNot Nothing, label.Text, dialog.Text)))
                If pending.Count = 0 Then
                    said.Add("(no answer left)")
                    dialog.Close()
                    Exit Sub
                End If
                Dim answer As String = pending.Dequeue()
                Dim bar As Integer = answer.LastIndexOf("|"c)
                Dim swatches As Control = dialog.Controls.Cast(Of Control)().FirstOrDefault(Function(c) c.GetType().Name = "BaseColorControl")
                If bar >= 0 AndAlso swatches IsNot Nothing Then
                    Click(swatches.Controls(CInt(answer.Substring(0, bar))))
                    answer = answer.Substring(bar + 1)
                ElseIf bar >= 0 Then
                    Dim box As Control = dialog.Controls.Cast(Of Control)().First(Function(c) TypeOf c Is TextBox OrElse
                        (TypeOf c Is ComboBox AndAlso CType(c, ComboBox).DropDownStyle = ComboBoxStyle.DropDown))
                    box.Text = answer.Substring(0, bar)
                    answer = answer.Substring(bar + 1)
                End If
                dialog.Controls.OfType(Of Button)().First(Function(b) b.Text.Replace("&", "") = answer).PerformClick()
            End Sub
        timer.Start()
        Try
            action()
        Finally
            timer.Dispose()
        End Try
        Assert.DoesNotContain("(no answer left)", said)
        Assert.Empty(pending)
        Return said
    End Function

    ''' <summary>
    ''' Shows the launcher as the program starts it, answering the start's dialogs.
    ''' </summary>
    Public Function Started(ParamArray answers() As String) As NWNLaunchandLog.frmLauncher
        Dim form As NWNLaunchandLog.frmLauncher = Launcher()
        Answering(Sub() form.Show(), answers)
        Return form
    End Function

    Public Sub RunInOwnProcess(ParamArray args() As String)
        Dim start As New ProcessStartInfo("mono", """" & GetType(Harness).Assembly.Location & """ " & String.Join(" ", args)) With {.UseShellExecute = False}
        Using child As Process = Process.Start(start)
            Assert.True(child.WaitForExit(60000))
            Assert.Equal(0, child.ExitCode)
        End Using
    End Sub

    ''' <summary>
    ''' Picks the subfolder named in the folder browser, as a click on it does.
    ''' </summary>
    Public Sub Pick(ByVal browse As NWNLaunchandLog.dlgBrowse, ByVal name As String)
        browse.dirLocation.DirListIndex = Enumerable.Range(0, browse.dirLocation.Items.Count).First(Function(i) Path.GetFileName(browse.dirLocation.DirList(i)) = name)
    End Sub

    Public Sub WaitForFile(ByVal file As String)
        Threading.SpinWait.SpinUntil(Function() IO.File.Exists(file) AndAlso New FileInfo(file).Length > 0, 30000)
    End Sub

    Public Function ImageColour(ByVal box As PictureBox) As Drawing.Color
        Return CType(box.Image, Drawing.Bitmap).GetPixel(0, 0)
    End Function
End Module
