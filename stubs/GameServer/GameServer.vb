' Stand-in for a game server, which is not rebuilt here: "GameServer.exe PORT FILE" listens on
' 127.0.0.1 at PORT and answers each datagram "\xFF\xFF\xFF\xFFgetstatus" with a status reply built
' from the settings file FILE (its format is written at the top of server.cfg beside this file).
Module GameServer
    Sub Main(ByVal args As String())
        Dim latin As Text.Encoding = Text.Encoding.GetEncoding(28591)
        Dim udp As New Net.Sockets.UdpClient(New Net.IPEndPoint(Net.IPAddress.Loopback, CInt(args(0))))
        Do
            Dim from As Net.IPEndPoint = Nothing
            If latin.GetString(udp.Receive(from)).StartsWith(New String(Chr(255), 4) & "getstatus") Then
                Dim reply As Byte() = latin.GetBytes(StatusReply(args(1)))
                udp.Send(reply, reply.Length, from)
            End If
        Loop
    End Sub

    ''' <summary>
    ''' The header line, then every setting as \key\value on one line, then a line per player:
    ''' score, ping and the quoted name.
    ''' </summary>
    Function StatusReply(ByVal file As String) As String
        Dim settings As String = ""
        Dim players As String = ""
        For Each line As String In IO.File.ReadAllLines(file)
            If line.Trim() = "" Or line.StartsWith("#") Then Continue For
            Dim parts As String() = line.Split(New Char() {" "c}, 2)
            If parts(0) = "player" Then
                Dim fields As String() = parts(1).Split(New Char() {" "c}, 3)
                players &= fields(0) & " " & fields(1) & " """ & fields(2) & """" & vbLf
            Else
                settings &= "\" & parts(0) & "\" & If(parts.Length > 1, parts(1), "")
            End If
        Next
        Return New String(Chr(255), 4) & "statusResponse" & vbLf & settings & vbLf & players
    End Function
End Module
