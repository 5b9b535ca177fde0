' Stand-in for the game's programs (nwmain.exe and nwtoolset.exe), not the game: like the game, it
' writes the session's chat log, here one line holding the arguments it was given, stays running
' for a moment as a session would and ends by itself.
Module nwmain
    Sub Main(ByVal args() As String)
        System.IO.Directory.CreateDirectory("logs")
        System.IO.File.AppendAllText(System.IO.Path.Combine("logs", "nwclientlog1.txt"),
            "[Talk] " & AppDomain.CurrentDomain.FriendlyName.Split("\"c, "/"c).Last() & ": " & String.Join(" ", args) & Environment.NewLine)
        System.Threading.Thread.Sleep(1500)
    End Sub
End Module
