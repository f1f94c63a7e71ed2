' Queries a game server over UDP with one status request and turns the reply into a classServer
' and a list of classPlayer objects. GetGameInfo connects the owned UDPClass, then
' GetServerDetailsPlayerDetails sends the request, waits, and hands the same reply text to
' ParsePlayers and ParseServer. Both parsers drop the first line; the next line holds
' backslash-separated settings and each later line is one player.
Option Compare Text

Public Class classGameServerResponse

    Public Players As New ArrayList
    Public Server As New classServer
    Private _ServerIP As String
    Private _ServerPort As String
    Dim UDPSocket As New UDPClass
    Public Property Timeout() As Integer
        Get
            Return UDPSocket.Timeout
        End Get
        Set(ByVal Value As Integer)
            UDPSocket.Timeout = Value
        End Set
    End Property


    ''' <summary>
    ''' Returns False when the address cannot be parsed or connected, or when no non-empty reply
    ''' arrives within Timeout.
    ''' </summary>
    Public Function GetGameInfo(ByVal ServerIP As String, ByVal Port As Integer) As Boolean
        Me._ServerIP = ServerIP
        Me._ServerPort = Port
        If UDPSocket.Connect(Me._ServerIP, Port) Then
            If GetServerDetailsPlayerDetails() Then
                Return True
            Else
                Return False
            End If
        Else
            Return False
        End If
    End Function

    Private Function GetServerDetailsPlayerDetails() As Boolean
        Dim sPlayers As String
        Dim sServer As String
        Dim sPlayersServer As String = ""

        If PlayersCommand() Is Nothing = False Then
            UDPSocket.Send(PlayersCommand)
            sPlayersServer = UDPSocket.WaitForResponse
        End If

        sPlayers = sPlayersServer
        sServer = sPlayersServer
        ' A timed-out wait yields an empty string, so nothing is parsed and False is returned.
        If Len(sPlayers) > 0 And Len(sServer) > 0 Then
            ParsePlayers(sPlayers)
            ParseServer(sServer)
            Return True

        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' Count comes from IndexOf plus one, so a missing newline gives zero and nothing is removed.
    ''' </summary>
    Private Sub DelString(ByRef sString As String, Optional ByVal Count As Integer = 1)
        If sString.Length >= Count Then
            sString = sString.Remove(0, Count)
        End If
    End Sub
    ''' <summary>
    ''' The four leading dots are placeholders overwritten with 0xFF bytes, ahead of the request
    ''' name and a closing null byte.
    ''' </summary>
    Private Function PlayersCommand() As Byte()
        Dim message As Byte() = System.Text.Encoding.ASCII.GetBytes("....getstatus" & vbNullChar)
        Dim i As Integer
        For i = 0 To 3
            message(i) = &HFF
        Next i
        Return message
    End Function
    Private Sub ParsePlayers(ByVal ServerResponse As String)
        Dim i As Integer
        Dim Index As Integer
        Dim sPlayers As String
        Dim tmpPlayer As classPlayer
        Dim Attributes As String()

        sPlayers = ServerResponse
        Players = New ArrayList
        DelString(sPlayers, sPlayers.IndexOf(Chr(10)) + 1)
        Dim arrPlayers As String() = Split(sPlayers, vbLf, -1, CompareMethod.Text)
        ' Element 0 is the settings line and the last element is the empty text after the final
        ' newline, so players run from 1 to UBound - 1; for the parts {settings, "5 40 name", ""}
        ' UBound is 2, Index is 1, and one player is read.
        Index = UBound(arrPlayers) - 1
        For i = 1 To Index
            tmpPlayer = New classPlayer
            Attributes = Split(arrPlayers(i), " ", -1, CompareMethod.Text)
            tmpPlayer.Index = i
            ' Each player line starts with frags then ping, separated by spaces.
            tmpPlayer.Frags = Attributes(0)
            tmpPlayer.Ping = Attributes(1)
            tmpPlayer.Name = StripNUM(arrPlayers(i))

            Players.Add(tmpPlayer)
        Next i
        ' A reply with no newline after the header gives Index -1, leaving Activeplayers
        ' unchanged.
        If Index >= 0 Then
            Server.Activeplayers = Index
        End If


    End Sub
    Private Sub ParseServer(ByVal ServerResponse As String)
        Dim i As Object
        Dim sServer As String
        sServer = ServerResponse
        Dim Attributes As Object()
        DelString(sServer, sServer.IndexOf(Chr(10)) + 1)
        Dim ServerDetails() As String = Split(sServer, vbLf, -1, CompareMethod.Text)
        ' The settings line alternates key and value, and a leading backslash makes element 0
        ' empty, so scanning starts at 1.
        Attributes = Split(ServerDetails(0), "\", , CompareMethod.Text)
        Server.IP = Me._ServerIP & ":" & Me._ServerPort
        ' Reading past the end of Attributes raises an error that jumps to NextTag and ends the
        ' scan; Option Compare Text makes the key matches ignore case.
        On Error GoTo NextTag
        For i = 1 To 200
            If Attributes(i) = "sv_hostname" Then Server.Name = Attributes(i + 1)
            If Attributes(i) = "g_gametype" Then Server.GameType = Attributes(i + 1)
            If Attributes(i) = "mapname" Then Server.Map = Attributes(i + 1)
            If Attributes(i) = "sv_maxclients" Then Server.MaxPlayers = Attributes(i + 1)
            If Attributes(i) = "pswrd" Then Server.Password = Attributes(i + 1)
            If Attributes(i) = "sv_minPing" Then Server.minping = Attributes(i + 1)
            If Attributes(i) = "sv_maxPing" Then Server.maxping = Attributes(i + 1)
            If Attributes(i) = "sv_punkbuster" Then Server.punkbuster = Attributes(i + 1)
            If Attributes(i) = "shortversion" Then Server.shortversion = Attributes(i + 1)
            If Attributes(i) = "scr_friendlyfire" Then Server.friendlyfire = Attributes(i + 1)
            If Attributes(i) = "scr_killcam" Then Server.killcam = Attributes(i + 1)
        Next i
NextTag:
    End Sub
End Class
