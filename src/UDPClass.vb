Imports System.Threading
Imports System.Runtime.InteropServices
Imports System.Net
Imports System.Net.Sockets
Imports System.Text


Public Class UDPClass
#Region "Properties"
    Private _Timeout As Integer = 1000
    Private _ServerResponse As String
    Private _ServerResponseReceived As Boolean = False
    Public Property Timeout() As Integer
        Get
            Return _Timeout
        End Get
        Set(ByVal Value As Integer)
            _Timeout = Value
        End Set
    End Property
    Public ReadOnly Property ServerResponse() As String
        Get
            Return _ServerResponse
        End Get
    End Property
#End Region

#Region "Socket Variables"
    Dim UDPSocket As New Net.Sockets.Socket(AddressFamily.InterNetwork, _
                    Sockets.SocketType.Dgram, _
                    ProtocolType.Udp)
    ''' <summary>
    ''' The upper bound is 4096, so the buffer holds 4097 bytes.
    ''' </summary>
    Private _ReceiveBuffer(4096) As Byte
    Private Host As IPEndPoint
    Private Listen As New IPEndPoint(IPAddress.Any, 0)
#End Region

#Region "Public Methods"
    ''<summary>Connects to the IP, Port pair sets up the socket and starts the receive state machine</summary>
    ''<param name="IP">The IP address of the host</param>
    ''<param name="Port">The Port of the host that is being communicated</param>
    Public Function Connect(ByVal IP As String, ByVal Port As Integer) As Boolean
        Try
            ' IPAddress.Parse takes only a numeric address; a host name makes Connect return
            ' False.
            Host = New IPEndPoint(IPAddress.Parse(IP), Port)
            ' On UDP this sets the default target for Send and accepts datagrams only from that
            ' host.
            UDPSocket.Connect(Host)
            ' Receiving starts before any Send so a fast reply is not missed.
            ReceivePacket()
            Connect = True
        Catch
            Return False
        End Try
    End Function
    ''<summary>Sends a series of bytes through the UDP socket</summary>
    ''<param name="Command">The set of bytes that will be sent to the host</param>
    Public Sub Send(ByVal Command() As Byte)
        ' Cleared before sending so an earlier reply is not taken as the answer; the old text
        ' stays until a new datagram arrives.
        _ServerResponseReceived = False
        UDPSocket.Send(Command)
    End Sub
    ''<summary>Waits for a response up to the value of timeout, then returns the response</summary>
    ''<returns type =  "String">The response if we received it given the timeout (ms) value, otherwise an empty string</returns>
    Public Function WaitForResponse() As String
        If WaitForResponseToBeSent() = False Then
            Return ""
        Else
            Return _ServerResponse
        End If

    End Function

#End Region

#Region "Private Methods"
    ''<summary>Called to start the state machine to accept incoming data</summary>
    Private Sub ReceivePacket()
        UDPSocket.BeginReceiveFrom(_ReceiveBuffer, 0, _ReceiveBuffer.Length, SocketFlags.None, Listen, AddressOf ReceivePacket, Nothing)
    End Sub

    ''<summary>State machine for receipt of bytes through UDPSocket</summary>
    ''<param name="ar">Handled internally, do not modify.</param>
    Private Sub ReceivePacket(ByVal ar As System.IAsyncResult)
        Dim iBytesReceived As Integer

        Try
            ' Runs on a thread-pool thread; Listen is updated with the sender's endpoint.
            iBytesReceived = UDPSocket.EndReceiveFrom(ar, Listen)
            If iBytesReceived > 0 Then
                ' The text is stored before the flag is set, so a waiting caller never reads it empty.
                _ServerResponse = System.Text.Encoding.ASCII.GetString(_ReceiveBuffer, 0, iBytesReceived)
                _ServerResponseReceived = True
                ' Re-armed so later datagrams are also received; each one overwrites
                ' _ServerResponse.
                UDPSocket.BeginReceiveFrom(_ReceiveBuffer, 0, _ReceiveBuffer.Length, SocketFlags.None, Listen, AddressOf ReceivePacket, Nothing)
            Else
                ' Receiving is not re-armed here, so later calls to WaitForResponse wait until the
                ' timeout.
                Console.WriteLine("EOP")
            End If
        Catch ex As Exception
            ' After an error no further receive is started.
            Console.WriteLine(ex.ToString)
        End Try
    End Sub
    ''<summary>Internally called required.</summary>
    ''<returns type="Boolean">True if the internal status determines that there was a response sent within the time period.</returns>
    Private Function WaitForResponseToBeSent() As Boolean
        Dim TimeNow As Long = Environment.TickCount 'Milliseconds elapsed since Windows started
        Do Until (_ServerResponseReceived = True) Or ((Environment.TickCount - TimeNow) >= _Timeout)
            ' Keeps the form responsive while the callback thread sets the flag.
            Application.DoEvents()
        Loop
        ' Written even on timeout, when the value is at least Timeout.
        frmMain.txtPing.Text = CStr(Environment.TickCount - TimeNow) & "ms"
        If _ServerResponseReceived = False Then
            Return False
        Else
            Return True
        End If
    End Function
#End Region


End Class
