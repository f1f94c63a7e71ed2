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
    Private ReadOnly Steps As New Concurrent.BlockingCollection(Of Action)
    Private Started As Boolean
    Private PumpFailure As Exception
    Private ReadOnly Hidden As BindingFlags = BindingFlags.NonPublic Or BindingFlags.Instance

    Sub Run(ByVal action As Action)
        If Not Started Then
            Started = True
            Dim programThread As New Thread(AddressOf Pump) With {.IsBackground = True}
            programThread.Start()
        End If
        Dim done As New ManualResetEventSlim()
        Dim failure As Exception = Nothing
        Steps.Add(Sub()
                      Try
                          action()
                      Catch ex As Exception
                          failure = ex
                      End Try
                      done.Set()
                  End Sub)
        While Not done.Wait(1000)
            If PumpFailure IsNot Nothing Then Throw New Exception("The program's thread failed", PumpFailure)
        End While
        failure = If(failure, PumpFailure)
        PumpFailure = Nothing
        If failure IsNot Nothing Then Throw New Exception(failure.Message, failure)
    End Sub

    ''' <summary>The program's thread: it handles the windows' messages and takes the tests' steps in turn.</summary>
    Private Sub Pump()
        Dim answering As New Windows.Forms.Timer With {.Interval = 50}
        AddHandler answering.Tick, AddressOf AnswerBoxes
        answering.Start()
        ' An exception in an event fails the step that runs, instead of opening Mono's error window.
        AddHandler Application.ThreadException, Sub(sender, e) PumpFailure = e.Exception
        Try
            Do
                Application.DoEvents()
                Dim nextStep As Action = Nothing
                If Steps.TryTake(nextStep, 10) Then nextStep()
            Loop
        Catch ex As Exception
            PumpFailure = ex
        End Try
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

    ''' <summary>Types a path into the save dialog once it shows, and presses its Save button; with no path, its Cancel button.</summary>
    Sub SaveAs(ByVal dialog As FileDialog, ByVal path As String)
        Dim typing As New Windows.Forms.Timer With {.Interval = 100}
        AddHandler typing.Tick, Sub()
                                    Dim save As Button = CType(GetType(FileDialog).GetField("openSaveButton", Hidden).GetValue(dialog), Button)
                                    If Not save.CanSelect Then Return
                                    typing.Stop()
                                    If path Is Nothing Then CType(GetType(FileDialog).GetField("cancelButton", Hidden).GetValue(dialog), Button).PerformClick() : Return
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
                CloseAll()
                Seen.Clear()
                ' The program writes its .reg files to C:\; under MONO_IOMAP that is the folder C: here.
                IO.Directory.CreateDirectory(IO.Path.Combine(Here, "C:"))
                WriteKey(OptionsKey, ("LIC=YES;1PN=False;3AE=False;4CS=False;5CM=0;" & options).Split(";"c))
                WriteKey(ListKey, servers)
            End Sub)
        Return Reopen()
    End Function

    ''' <summary>Closes the program's windows and opens the main window again, as a restart does.</summary>
    Function Reopen() As COD2SM.frmMain
        Run(Sub()
                CloseAll()
                COD2SM.My.MyProject.Forms.frmMain.Show()
            End Sub)
        Return [Get](Function() COD2SM.My.MyProject.Forms.frmMain)
    End Function

    Sub CloseAll()
        For Each f As Form In New List(Of Form)(Application.OpenForms.Cast(Of Form)())
            f.Close()
        Next
    End Sub

    ''' <summary>The lines that the game client stand-in logged, waiting up to 10 s for count of them.</summary>
    Function ClientLog(ByVal count As Integer) As String()
        Dim log As String = IO.Path.Combine(Here, "CoD2MP_s.log")
        For attempt As Integer = 1 To 100
            If IO.File.Exists(log) AndAlso IO.File.ReadAllLines(log).Length >= count Then Exit For
            Thread.Sleep(100)
        Next
        Return If(IO.File.Exists(log), IO.File.ReadAllLines(log), New String() {})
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
                    If attempt = 50 Then Throw
                End Try
            Next
        End Using
    End Sub

    Sub Dispose() Implements IDisposable.Dispose
        Server.Kill()
        Server.WaitForExit()
        IO.File.Delete(Settings)
    End Sub
End Class

''' <summary>
''' The built program started from a folder as a user starts it, in a process of its own, so that
''' its End is never reached in the test process; xdotool finds its windows, clicks and types.
''' </summary>
Class RunningProgram
    Implements IDisposable
    Public ReadOnly Program As Process

    Sub New(Optional ByVal folder As String = Nothing)
        UI.Run(AddressOf CloseAll)
        Dim start As New ProcessStartInfo("mono", "COD2SM.exe") With {.WorkingDirectory = If(folder, Here), .UseShellExecute = False}
        start.EnvironmentVariables("MONO_IOMAP") = "all"
        Program = Process.Start(start)
    End Sub

    ''' <summary>Waits up to 20 s for a shown window whose name matches, then 1 s more, and returns its id.</summary>
    Function Window(ByVal name As String) As String
        For attempt As Integer = 1 To 200
            Dim found As String = Xdo("search --onlyvisible --name """ & name & """")
            If found <> "" Then
                ' Gives the program time to finish what it does once the window shows.
                Thread.Sleep(1000)
                Return found.Split(CChar(vbLf))(0)
            End If
            Thread.Sleep(100)
        Next
        Throw New TimeoutException("No window " & name)
    End Function

    Shared Function Xdo(ByVal arguments As String) As String
        Using xdotool As Process = Process.Start(New ProcessStartInfo("xdotool", arguments) With {.UseShellExecute = False, .RedirectStandardOutput = True})
            Dim output As String = xdotool.StandardOutput.ReadToEnd()
            xdotool.WaitForExit()
            Return output.Trim()
        End Using
    End Function

    Sub Click(ByVal window As String, ByVal x As Integer, ByVal y As Integer)
        Xdo("mousemove --window " & window & " " & x & " " & y & " click 1")
        Thread.Sleep(300)
    End Sub

    Function Ended() As Boolean
        Return Program.WaitForExit(15000)
    End Function

    Sub Dispose() Implements IDisposable.Dispose
        If Not Program.HasExited Then Program.Kill()
    End Sub
End Class
