' Stand-in for the game's multiplayer client CoD2MP_s.exe, which is not on this machine: it prints
' the arguments it was started with on one line, appends the same line to CoD2MP_s.log beside
' itself, and exits.
Module CoD2MP_s
    Sub Main(ByVal args As String())
        Dim line As String = String.Join(" ", args)
        Console.WriteLine(line)
        IO.File.AppendAllText(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "CoD2MP_s.log"), line & Environment.NewLine)
    End Sub
End Module
