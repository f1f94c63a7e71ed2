' Stand-in for members of Visual Basic's runtime for Mono that fail here. Built into the program
' off Windows, it puts these classes in place of My.Computer.FileSystem and My.Computer.Registry:
' - FileSystem.DeleteFile(file, showUI, recycle) of the runtime deletes a directory of that name,
'   not the file. The other calls go on to the runtime.
' - Mono's Registry.GetValue and SetValue leave their key open, and while a key is open Mono keeps
'   it in memory: the program would never see what the registry editor (another process) imports,
'   and would write its old copy back at exit. Here each value opens its key and closes it again.
' - Mono's RegistryKey.SetValue refuses a number for a string value, where Windows writes its text.
Namespace My
    Partial Friend Class MyComputer
        Public Shadows ReadOnly Property FileSystem() As FileSystemStandIn
            Get
                Return New FileSystemStandIn(MyBase.FileSystem)
            End Get
        End Property

        Public Shadows ReadOnly Property Registry() As RegistryStandIn
            Get
                Return New RegistryStandIn()
            End Get
        End Property
    End Class

    Friend Class FileSystemStandIn
        Private ReadOnly Runtime As Microsoft.VisualBasic.MyServices.FileSystemProxy

        Public Sub New(ByVal runtime As Microsoft.VisualBasic.MyServices.FileSystemProxy)
            Me.Runtime = runtime
        End Sub

        Public Function FileExists(ByVal file As String) As Boolean
            Return Runtime.FileExists(file)
        End Function

        Public Sub WriteAllText(ByVal file As String, ByVal text As String, ByVal append As Boolean, ByVal encoding As System.Text.Encoding)
            Runtime.WriteAllText(file, text, append, encoding)
        End Sub

        ''' <summary>Mono's File.Delete does not map backslashes as MONO_IOMAP does for the other calls.</summary>
        Public Sub DeleteFile(ByVal file As String, ByVal showUI As FileIO.UIOption, ByVal recycle As FileIO.RecycleOption)
            System.IO.File.Delete(file.Replace("\"c, System.IO.Path.DirectorySeparatorChar))
        End Sub
    End Class

    ''' <summary>The program names only keys under HKEY_LOCAL_MACHINE.</summary>
    Friend Class RegistryStandIn
        Public ReadOnly Property LocalMachine() As Microsoft.Win32.RegistryKey
            Get
                Return Microsoft.Win32.Registry.LocalMachine
            End Get
        End Property

        Public Function GetValue(ByVal keyName As String, ByVal valueName As String, ByVal defaultValue As Object) As Object
            Using key As Microsoft.Win32.RegistryKey = LocalMachine.OpenSubKey(SubKeyName(keyName))
                If key Is Nothing Then Return Nothing
                Return key.GetValue(valueName, defaultValue)
            End Using
        End Function

        ''' <summary>Without a kind, the program's values are strings; Mono refuses an unknown kind.</summary>
        Public Sub SetValue(ByVal keyName As String, ByVal valueName As String, ByVal value As Object, Optional ByVal valueKind As Microsoft.Win32.RegistryValueKind = Microsoft.Win32.RegistryValueKind.String)
            If valueKind = Microsoft.Win32.RegistryValueKind.String Then value = CStr(value)
            Using key As Microsoft.Win32.RegistryKey = LocalMachine.CreateSubKey(SubKeyName(keyName))
                key.SetValue(valueName, value, valueKind)
            End Using
        End Sub

        ''' <summary>"HKEY_LOCAL_MACHINE\SOFTWARE\COD2 SL-Options\" gives "SOFTWARE\COD2 SL-Options".</summary>
        Private Function SubKeyName(ByVal keyName As String) As String
            Return keyName.Substring(keyName.IndexOf("\") + 1).TrimEnd("\"c)
        End Function
    End Class
End Namespace
