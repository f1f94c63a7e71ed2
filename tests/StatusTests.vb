''' <summary>
''' Rows: A checked and answering, B checked with nothing behind it, C unchecked and answering,
''' D unchecked with nothing behind it. Statuses are read in name order.
''' </summary>
Public Class StatusTests
    ''' <summary>
    ''' A and C point at port 28970, where each status test starts a server, while B and D point at
    ''' 28999, where nothing answers; only A and B carry the checked mark.
    ''' </summary>
    Private ReadOnly Rows As String() = {"A=*checked*127.0.0.1:28970", "B=*checked*127.0.0.1:28999", "C=127.0.0.1:28970", "D=127.0.0.1:28999"}

    ''' <summary>
    ''' Joins the third column of the rows sorted by name, so a row that was not queried shows as an
    ''' empty entry, as in ",,OK,".
    ''' </summary>
    Private Function Statuses(ByVal main As COD2SM.frmMain) As String
        Return UI.Get(Function() String.Join(",", main.lstServers.Items.Cast(Of ListViewItem)().OrderBy(Function(r) r.Text).Select(Function(r) r.SubItems(2).Text)))
    End Function

    ''' <summary>Opens the menu as a user does, clears the statuses, picks the item.</summary>
    Private Function StatusAfter(ByVal main As COD2SM.frmMain, ByVal open As Action, ByVal item As Func(Of ToolStripMenuItem)) As String
        UI.Run(Sub()
                   For Each row As ListViewItem In main.lstServers.Items
                       row.SubItems(2).Text = ""
                       ' Only C is selected before each pick, so the Selected entries must mark C
                       ' alone and leave the other rows empty.
                       row.Selected = (row.Text = "C")
                   Next
                   open()
                   item().PerformClick()
               End Sub)
        Return Statuses(main)
    End Function

    <Fact>
    Sub EachStatusEntryPointMarksItsRows()
        Using server As New StandInServer(28970)
            Dim main As COD2SM.frmMain = UI.Start("", Rows)
            Dim button As Action = Sub() main.btnRfrsh.PerformClick()
            ' A right click on the list is the second way to reach the status items, and it must
            ' give the same four results as the refresh button's menu.
            Dim rightClick As Action = Sub() UI.Raise(main.lstServers, "OnMouseClick", New MouseEventArgs(MouseButtons.Right, 1, 5, 5, 0))
            ' All: the answering rows read OK and the silent ones read OFFLINE, whether they are
            ' checked or not.
            Assert.Equal("OK,OFFLINE,OK,OFFLINE", StatusAfter(main, button, Function() main.AllServeraToolStripMenuItem))
            Assert.Equal(",,OK,", StatusAfter(main, button, Function() main.SelectedServerToolStripMenuItem))
            Assert.Equal("OK,OFFLINE,,", StatusAfter(main, button, Function() main.CheckedServersToolStripMenuItem))
            Assert.Equal(",,OK,OFFLINE", StatusAfter(main, button, Function() main.UncheckedServersToolStripMenuItem))
            Assert.Equal("OK,OFFLINE,OK,OFFLINE", StatusAfter(main, rightClick, Function() main.AllServersStatusToolStripMenuItem))
            Assert.Equal(",,OK,", StatusAfter(main, rightClick, Function() main.GetStatusToolStripMenuItem))
            Assert.Equal("OK,OFFLINE,,", StatusAfter(main, rightClick, Function() main.CheckedServersStatus))
            Assert.Equal(",,OK,OFFLINE", StatusAfter(main, rightClick, Function() main.UncheckedServersStatus))
            ' With no row selected, the Selected item must show one error box and mark nothing;
            ' Cancel only closes menuSrvs.
            UI.Run(Sub()
                       main.btnRfrsh.PerformClick()
                       Assert.True(main.menuSrvs.Visible)
                       main.CancelToolStripMenuItem.PerformClick()
                       Assert.False(main.menuSrvs.Visible)
                       main.lstServers.SelectedItems.Clear()
                       main.SelectedServerToolStripMenuItem.PerformClick()
                   End Sub)
            ' Seen holds only this box because UI.Start cleared it and no earlier pick may show
            ' one.
            Assert.Equal({"Error: No Server Selected!"}, UI.Seen)
        End Using
    End Sub

    <Fact>
    Sub AReplyWithoutAServerNameIsOffline()
        Using server As New StandInServer(28972)
            ' Replaces the settings the server answers from with a single mapname line, so its
            ' reply carries no server name.
            IO.File.WriteAllText(server.Settings, "mapname mp_toujane" & vbLf)
            Dim main As COD2SM.frmMain = UI.Start("", "A=*checked*127.0.0.1:28972", "C=127.0.0.1:28972")
            Dim button As Action = Sub() main.btnRfrsh.PerformClick()
            Dim rightClick As Action = Sub() UI.Raise(main.lstServers, "OnMouseClick", New MouseEventArgs(MouseButtons.Right, 1, 5, 5, 0))
            Assert.Equal("OFFLINE,", StatusAfter(main, button, Function() main.CheckedServersToolStripMenuItem))
            Assert.Equal(",OFFLINE", StatusAfter(main, button, Function() main.UncheckedServersToolStripMenuItem))
            Assert.Equal("OFFLINE,OFFLINE", StatusAfter(main, button, Function() main.AllServeraToolStripMenuItem))
            Assert.Equal(",OFFLINE", StatusAfter(main, button, Function() main.SelectedServerToolStripMenuItem))
            Assert.Equal(",OFFLINE", StatusAfter(main, rightClick, Function() main.GetStatusToolStripMenuItem))
            UI.Run(Sub() main.btnServInfo.PerformClick())
            ' With C still selected from the last pick, the info window must also report the
            ' nameless reply as offline.
            Assert.Equal("Server Offline!", UI.Get(Function() COD2SM.My.MyProject.Forms.frmServerInfo.txtname.Text))
        End Using
    End Sub

    <Fact>
    Sub StatusCheckAtStartFollows4CSAnd5CM()
        Using server As New StandInServer(28970)
            ' Each Start reopens the main window. With 4CS False nothing is queried at start;
            ' otherwise 5CM picks the rows: 0 all, 1 checked, 2 unchecked.
            Assert.Equal(",,,", Statuses(UI.Start("4CS=False", Rows)))
            Assert.Equal("OK,OFFLINE,OK,OFFLINE", Statuses(UI.Start("4CS=True;5CM=0", Rows)))
            Assert.Equal("OK,OFFLINE,,", Statuses(UI.Start("4CS=True;5CM=1", Rows)))
            Assert.Equal(",,OK,OFFLINE", Statuses(UI.Start("4CS=True;5CM=2", Rows)))
        End Using
    End Sub
End Class
