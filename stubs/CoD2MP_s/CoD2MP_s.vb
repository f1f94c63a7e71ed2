' Stand-in for the game's multiplayer client CoD2MP_s.exe, which is not on this machine: it prints
' the arguments it was started with on one line, appends the same line to CoD2MP_s.log beside
' itself, and exits.
Module CoD2MP_s
    Sub Main(ByVal args As String())
        Dim line As String = String.Join(" ", args)
        Console.WriteLine(line)
        ' The program starts it as "folder\CoD2MP_s.exe", so its own path can hold a backslash.
        Dim folder As String = IO.Path.GetDirectoryName(Reflection.Assembly.GetEntryAssembly().Location.Replace("\"c, IO.Path.DirectorySeparatorChar))
        IO.File.AppendAllText(IO.Path.Combine(folder, "CoD2MP_s.log"), line & Environment.NewLine)
    End Sub
End Module
