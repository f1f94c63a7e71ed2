Imports System.Reflection
Imports System.Threading
Imports Microsoft.Win32

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Drives the program's own forms as the program joins them: all of it runs on one thread with a
''' message loop, because the default form instances (frmMain, frmServerInfo...) belong to the
''' thread that uses them. Message boxes are answered as a user would, from Answers.
''' </summary>
Module UI
    Public ReadOnly Here As String = AppDomain.CurrentDomain.BaseDirectory
    Public Const ListKey As String = "SOFTWARE\COD2 SL"
    Public Const OptionsKey As String = "SOFTWARE\COD2 SL-Options"
    ''' <summary>The button to press on each message box, in order; with none left, the last button.</summary>
    Public ReadOnly Answers As New Queue(Of String)
    ''' <summary>Each message box shown, as its caption, a colon and its text.</summary>
    Public ReadOnly Seen As New List(Of String)
    Private Pump As Control
    Private ReadOnly Hidden As BindingFlags = BindingFlags.NonPublic Or BindingFlags.Instance

    Sub Run(ByVal action As Action)
        If Pump Is Nothing Then
            Dim ready As New ManualResetEvent(False)
            Dim loopThread As New Thread(Sub()
                                             Pump = New Control()
                                             Pump.CreateControl()
                                             Dim answering As New Windows.Forms.Timer With {.Interval = 50}
                                             AddHandler answering.Tick, AddressOf AnswerBoxes
                                             answering.Start()
                                             ready.Set()
                                             Application.Run()
                                         End Sub)
            loopThread.IsBackground = True
            loopThread.Start()
            ready.WaitOne()
        End If
        Dim failure As Exception = Nothing
        Pump.Invoke(Sub()
                        Try
                            action()
                        Catch ex As Exception
                            failure = ex
                        End Try
                    End Sub)
        If failure IsNot Nothing Then Throw New Exception(failure.Message, failure)
    End Sub

    Function [Get](Of T)(ByVal read As Func(Of T)) As T
        Dim result As T
        Run(Sub() result = read())
        Return result
    End Function

    Private Sub AnswerBoxes(ByVal sender As Object, ByVal e As EventArgs)
        For Each box As Form In New List(Of Form)(Application.OpenForms.Cast(Of Form)())
            If box.GetType().Name <> "MessageBoxForm" OrElse Not box.Visible Then Continue For
            Seen.Add(box.Text & ": " & CStr(box.GetType().GetField("msgbox_text", Hidden).GetValue(box)))
            Dim buttons As List(Of Button) = CType(box.GetType().GetField("buttons", Hidden).GetValue(box), Button()).Where(Function(b) b IsNot Nothing).ToList()
            Dim wanted As String = If(Answers.Count > 0, Answers.Dequeue(), buttons.Last().Text)
            buttons.First(Function(b) b.Text.Replace("&", "") = wanted).PerformClick()
        Next
    End Sub

    ''' <summary>Types a path into the save dialog once it shows, and presses its Save button.</summary>
    Sub SaveAs(ByVal dialog As FileDialog, ByVal path As String)
        Dim typing As New Windows.Forms.Timer With {.Interval = 100}
        AddHandler typing.Tick, Sub()
                                    Dim save As Button = CType(GetType(FileDialog).GetField("openSaveButton", Hidden).GetValue(dialog), Button)
                                    If Not save.CanSelect Then Return
                                    typing.Stop()
                                    CType(GetType(FileDialog).GetField("fileNameComboBox", Hidden).GetValue(dialog), ComboBox).Text = path
                                    save.PerformClick()
                                End Sub
        typing.Start()
    End Sub

    ''' <summary>Raises a control's event as the user's click, key or mouse would, by its On... method.</summary>
    Sub Raise(ByVal target As Object, ByVal onEvent As String, ByVal args As EventArgs)
        target.GetType().GetMethod(onEvent, Hidden, Nothing, New Type() {args.GetType()}, Nothing).Invoke(target, New Object() {args})
    End Sub

    ''' <summary>
    ''' Closes the program's windows, writes the options (agreement accepted, no launch timers, no
    ''' status check at start, then "name=value" pairs separated by ";") and the servers as
    ''' "name=ip:port" pairs, and opens the main window as the program starts it.
    ''' </summary>
    Function Start(ByVal options As String, ParamArray servers As String()) As COD2SM.frmMain
        Run(Sub()
                For Each f As Form In New List(Of Form)(Application.OpenForms.Cast(Of Form)())
                    f.Close()
                Next
                Seen.Clear()
                ' The program writes its .reg files to C:\; under MONO_IOMAP that is the folder C: here.
                IO.Directory.CreateDirectory(IO.Path.Combine(Here, "C:"))
                WriteKey(OptionsKey, ("LIC=YES;1PN=False;3AE=False;4CS=False;5CM=0;" & options).Split(";"c))
                WriteKey(ListKey, servers)
                COD2SM.My.MyProject.Forms.frmMain.Show()
            End Sub)
        Return [Get](Function() COD2SM.My.MyProject.Forms.frmMain)
    End Function

    Sub WriteKey(ByVal path As String, ByVal pairs As String())
        Registry.LocalMachine.DeleteSubKeyTree(path, False)
        Dim key As RegistryKey = Registry.LocalMachine.CreateSubKey(path)
        For Each pair As String In pairs.Where(Function(p) p.Contains("="))
            Dim parts As String() = pair.Split(New Char() {"="c}, 2)
            If parts(1) = "" Then key.DeleteValue(parts(0), False) Else key.SetValue(parts(0), parts(1))
        Next
        key.Close()
    End Sub

    ''' <summary>The servers in the registry as "name=value", in name order.</summary>
    Function ListInRegistry() As String()
        Using key As RegistryKey = Registry.LocalMachine.OpenSubKey(ListKey)
            Return key.GetValueNames().OrderBy(Function(n) n).Select(Function(n) n & "=" & CStr(key.GetValue(n))).ToArray()
        End Using
    End Function

    Function ReadKey(ByVal path As String, ByVal name As String) As String
        ' Opened and closed here: a key left open keeps Mono from seeing what RegEdit.exe imports.
        Using key As RegistryKey = Registry.LocalMachine.OpenSubKey(path)
            Return CStr(key.GetValue(name))
        End Using
    End Function
End Module

''' <summary>
''' The stand-in game server on 127.0.0.1 at a port, answering from a copy of the sample settings
''' file (Settings) that a test may change; it is stopped on Dispose.
''' </summary>
Class StandInServer
    Implements IDisposable
    Public ReadOnly Settings As String = IO.Path.GetTempFileName()
    Private ReadOnly Server As Process

    Sub New(ByVal port As Integer)
        IO.File.Copy(IO.Path.Combine(Here, "server.cfg"), Settings, True)
        Server = Process.Start("mono", """" & IO.Path.Combine(Here, "GameServer.exe") & """ " & port & " " & Settings)
        Dim query As Byte() = Text.Encoding.GetEncoding(28591).GetBytes(New String(Chr(255), 4) & "getstatus")
        Using probe As New Net.Sockets.UdpClient()
            probe.Client.ReceiveTimeout = 200
            For attempt As Integer = 1 To 50
                Try
                    probe.Send(query, query.Length, "127.0.0.1", port)
                    probe.Receive(Nothing)
                    Exit For
                Catch ex As Net.Sockets.SocketException
                End Try
            Next
        End Using
    End Sub

    Sub Dispose() Implements IDisposable.Dispose
        Server.Kill()
        IO.File.Delete(Settings)
    End Sub
End Class
