' Stand-in for Windows' registry editor RegEdit.exe, which is not on this machine:
' "RegEdit.exe /s FILE" imports the .reg file FILE into the registry that Mono provides. A line
' "[-KEY]" deletes KEY with its subkeys, "[KEY]" opens or creates KEY, and a line "name"="value"
' sets a string value under the key opened last (a \ escapes a \ or " in them). Only
' HKEY_LOCAL_MACHINE keys are written by the program; the header line is skipped.
Module RegEdit
    Sub Main(ByVal args As String())
        Dim key As Microsoft.Win32.RegistryKey = Nothing
        For Each line As String In IO.File.ReadAllLines(args(args.Length - 1))
            If line.StartsWith("[") Then
                If key IsNot Nothing Then key.Close()
                key = Nothing
                Dim path As String = line.Substring(line.IndexOf("\") + 1).TrimEnd("]"c)
                If line.StartsWith("[-") Then
                    Microsoft.Win32.Registry.LocalMachine.DeleteSubKeyTree(path, False)
                Else
                    key = Microsoft.Win32.Registry.LocalMachine.CreateSubKey(path)
                End If
            ElseIf line.StartsWith("""") And key IsNot Nothing Then
                Dim parts As String() = line.Split(New String() {"""="""}, 2, StringSplitOptions.None)
                key.SetValue(Unescape(parts(0).Substring(1)), Unescape(parts(1).Substring(0, parts(1).Length - 1)))
            End If
        Next
        If key IsNot Nothing Then key.Close()
    End Sub

    ' In a .reg string, a backslash stands before each \ and " that belongs to the text.
    Function Unescape(ByVal text As String) As String
        Return System.Text.RegularExpressions.Regex.Replace(text, "\\(.)", "$1")
    End Function
End Module
