''' <summary>The rules under the status checks and Server Info: the reply's parsing, names, sorting.</summary>
Public Class ParsingTests
    <Fact>
    Sub ReplyKeysAnyCaseNoPlayersAndNoReply()
        Using server As New StandInServer(28971)
            ' Setting names in any case must still map, the unknown line is ignored, and with no
            ' player lines the reply gives 0 active players and an empty list.
            IO.File.WriteAllText(server.Settings, "SV_HOSTNAME Quiet" & vbLf & "Sv_MaxClients 8" & vbLf & "unknown 1" & vbLf & "mapname mp_dawnville" & vbLf)
            Dim reply As COD2SM.classGameServerResponse = UI.Get(Function() New COD2SM.classGameServerResponse)
            Assert.True(UI.Get(Function() reply.GetGameInfo("127.0.0.1", 28971)))
            Assert.Equal({"Quiet", "8", "0", "mp_dawnville", "127.0.0.1:28971"}, {reply.Server.Name, CStr(reply.Server.MaxPlayers), reply.Server.Activeplayers, reply.Server.Map, reply.Server.IP})
            Assert.Empty(reply.Players)
            ' Nothing answers on port 28999, so GetGameInfo must return False.
            Assert.False(UI.Get(Function() New COD2SM.classGameServerResponse().GetGameInfo("127.0.0.1", 28999)))
        End Using
    End Sub

    <Fact>
    Sub PlayerNamesLoseTheirScoreQuotesAndColourCodes()
        Assert.Equal("^3Sarge Miller", COD2SM.Module1.StripNUM("12 48 ""^3Sarge Miller"""))
        Dim unquoted As String = Nothing
        ' The call runs on its own thread with a five-second limit, so a call that never returns
        ' ends in a failed assertion instead of a stalled test run.
        Dim stripping As New Threading.Thread(Sub() unquoted = COD2SM.Module1.StripNUM("12 48 Sarge"))
        stripping.Start()
        If Not stripping.Join(5000) Then stripping.Abort()
        Assert.Equal("", unquoted)
        Dim info As COD2SM.frmServerInfo = UI.Get(Function() COD2SM.My.MyProject.Forms.frmServerInfo)
        Assert.Equal("Sarge Miller", UI.Get(Function() info.StripCol("^3Sarge ^7Miller")))
        ' A doubled caret followed by digits must also leave only the name.
        Assert.Equal("Name", UI.Get(Function() info.StripCol("^^91Name")))
    End Sub

    <Fact>
    Sub SorterComparesNumbersByValueAndTextAsTextInBothOrders()
        Dim up As New COD2SM.ClassSorter.ListViewComparer(1, SortOrder.Ascending)
        Dim down As New COD2SM.ClassSorter.ListViewComparer(1, SortOrder.Descending)
        Dim row As Func(Of String, ListViewItem) = Function(cell) New ListViewItem({"name", cell})
        ' "9" before "10" shows a numeric comparison, since text order would put "10" first. "9"
        ' after "10x" shows that a non-number cell falls back to text order. A row with no second
        ' column sorts before a row with "0".
        Assert.True(up.Compare(row("9"), row("10")) < 0)
        Assert.True(down.Compare(row("9"), row("10")) > 0)
        Assert.True(up.Compare(row("b"), row("A")) > 0)
        Assert.True(down.Compare(row("b"), row("A")) < 0)
        Assert.True(up.Compare(row("9"), row("10x")) > 0)
        Assert.True(up.Compare(New ListViewItem("only a name"), row("0")) < 0)
    End Sub
End Class
