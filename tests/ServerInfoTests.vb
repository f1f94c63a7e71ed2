Public Class ServerInfoTests
    Private ReadOnly Info As Func(Of COD2SM.frmServerInfo) = Function() COD2SM.My.MyProject.Forms.frmServerInfo

    Private Function Players() As String
        ' Each player is joined as its three columns, "name frags ping", and the players are
        ' separated by commas, so one string check covers both order and content.
        Return String.Join(",", Info().ListView1.Items.Cast(Of ListViewItem)().Select(Function(r) r.Text & " " & r.SubItems(1).Text & " " & r.SubItems(2).Text))
    End Function

    <Fact>
    Sub ServerInfoShowsTheReplyAndSortsItsPlayers()
        Using server As New StandInServer(28970)
            Dim main As COD2SM.frmMain = UI.Start("", "Up=127.0.0.1:28970")
            UI.Run(Sub()
                       main.lstServers.Items(0).Selected = True
                       main.btnServInfo.PerformClick()
                       Assert.Equal({"Stand-in Test Server", "127.0.0.1:28970", "1.3", "3/16", "TDM/MP_TOUJANE", "NO", "YES", "YES", "REFLECT", "0ms/250ms"},
                                    {Info().txtname.Text, Info().txtIPa.Text, Info().txtSV.Text, Info().txtPlayers.Text, Info().txtMAP.Text, Info().txtPass.Text, Info().txtPunkbuster.Text, Info().txtKillCam.Text, Info().txtFF.Text, Info().txtLMPing.Text})
                       Assert.Matches("^\d+ms$", Info().txtPing.Text)
                       ' The first order is by frags, highest first (20, 12, 7), and choosing NAME
                       ' re-sorts by name. A click on column 1 sets the combo to FRAGS and a click
                       ' on column 0 sets it back to NAME, re-sorting each time.
                       Assert.Equal("Kowalski 20 30,SargeMiller 12 48,Private Ryan 7 65", Players())
                       Info().cmbSrt.Text = "NAME"
                       Assert.Equal("Kowalski 20 30,Private Ryan 7 65,SargeMiller 12 48", Players())
                       UI.Raise(Info().ListView1, "OnColumnClick", New ColumnClickEventArgs(1))
                       Assert.Equal("FRAGS", Info().cmbSrt.Text)
                       Assert.Equal("Kowalski 20 30,SargeMiller 12 48,Private Ryan 7 65", Players())
                       UI.Raise(Info().ListView1, "OnColumnClick", New ColumnClickEventArgs(0))
                       Assert.Equal("NAME", Info().cmbSrt.Text)
                       Assert.Equal("Kowalski 20 30,Private Ryan 7 65,SargeMiller 12 48", Players())
                       Info().btnClose.PerformClick()
                       Assert.False(Info().Visible)
                   End Sub)
        End Using
    End Sub

    <Fact>
    Sub RefreshNextAndPrevQueryAgainAndShowAnOfflineServer()
        Using server As New StandInServer(28970)
            Dim main As COD2SM.frmMain = UI.Start("", "Up=127.0.0.1:28970", "Down=127.0.0.1:28999")
            ' The main list's order is not fixed, so upFirst records where Up landed. The Next and
            ' Prev buttons are then picked so the first step reaches Down and the second returns
            ' to Up.
            Dim upFirst As Boolean = UI.Get(Function() main.lstServers.Items(0).Text = "Up")
            UI.Run(Sub()
                       main.lstServers.Items(If(upFirst, 0, 1)).Selected = True
                       UI.Raise(main.lstServers, "OnMouseClick", New MouseEventArgs(MouseButtons.Right, 1, 5, 5, 0))
                       main.ServerInfoToolStripMenuItem.PerformClick()
                   End Sub)
            ' A fourth player is added to the served settings. Refresh must query again, show 4/16
            ' and list the name with its colour codes removed.
            IO.File.AppendAllText(server.Settings, "player 1 99 ^5New^7comer" & vbLf)
            Threading.Thread.Sleep(400)
            UI.Run(Sub() Info().btnRefresh.PerformClick())
            Assert.Equal("4/16", UI.Get(Function() Info().txtPlayers.Text))
            Assert.Contains("Newcomer 1 99", UI.Get(Function() Players()))
            Threading.Thread.Sleep(400)
            UI.Run(Sub() Call If(upFirst, Info().btnNext, Info().btnPrev).PerformClick())
            ' The server that does not reply shows "Server Offline!" with an empty player count
            ' and list, and the main list's selection follows the move to Down.
            Assert.Equal({"Server Offline!", "", ""}, UI.Get(Function() {Info().txtname.Text, Info().txtPlayers.Text, Players()}))
            Assert.Equal("Down", UI.Get(Function() main.lstServers.SelectedItems(0).Text))
            Threading.Thread.Sleep(400)
            UI.Run(Sub() Call If(upFirst, Info().btnPrev, Info().btnNext).PerformClick())
            Assert.Equal("Stand-in Test Server", UI.Get(Function() Info().txtname.Text))
            ' Back on Up, the title must end with the selected row's name after a closing bracket.
            Assert.EndsWith("] Up", UI.Get(Function() Info().Text))
        End Using
    End Sub

    <Fact>
    Sub ServerInfoWithNothingSelectedSaysSo()
        Dim main As COD2SM.frmMain = UI.Start("", "Up=127.0.0.1:28970")
        ' No server runs in this test, but with no row selected only the error dialog appears and
        ' the window stays hidden.
        UI.Run(Sub() main.btnServInfo.PerformClick())
        Assert.Equal({"Error: No Server Selected!"}, UI.Seen)
        Assert.False(UI.Get(Function() Info().Visible))
    End Sub
End Class
