Imports System.Threading

Public Class MainWindowTests
    ''' <summary>
    ''' A right click at (5, 5), raised through the list's protected OnMouseClick to open its
    ''' context menu.
    ''' </summary>
    Private ReadOnly RightClick As New MouseEventArgs(MouseButtons.Right, 1, 5, 5, 0)
    ''' <summary>
    ''' Option value names read back as the saved window and column sizes; index 2 is the first
    ''' column's width.
    ''' </summary>
    Private ReadOnly Sizes As String() = {"h", "w", "c1w", "c2w", "c3w"}

    Private Function Marks(ByVal main As COD2SM.frmMain) As String()
        ' Sorted by name, each as for example "Alpha:True", so the check does not depend on the
        ' list's order.
        Return main.lstServers.Items.Cast(Of ListViewItem)().OrderBy(Function(r) r.Text).Select(Function(r) r.Text & ":" & r.Checked).ToArray()
    End Function

    <Fact>
    Sub SelectingAServerShowsItAndSetsTheJoinCommand()
        Dim main As COD2SM.frmMain = UI.Start("", "Alpha=127.0.0.1:28960", "Beta=127.0.0.1:28961")
        UI.Run(Sub()
                   main.lstServers.Items.Cast(Of ListViewItem)().First(Function(r) r.Text = "Beta").Selected = True
                   Assert.Equal("Beta", main.lblSelServ.Text)
                   ' The join command is the client's path in the program's folder, followed by
                   ' "connect" and the row's address. The trailing "/" of Here is trimmed, and a
                   ' backslash joins the folder to the file name.
                   Assert.Equal(UI.Here.TrimEnd("/"c) & "\CoD2MP_s.exe connect 127.0.0.1:28961", main.txtGcom.Text)
               End Sub)
    End Sub

    <Fact>
    Sub CheckMarksAreSavedAndSurviveARestart()
        Dim main As COD2SM.frmMain = UI.Start("", "Alpha=*checked*127.0.0.1:28960", "Beta=127.0.0.1:28961")
        UI.Run(Sub()
                   For Each row As ListViewItem In main.lstServers.Items
                       ' Toggling the checkmarks writes the list to the registry with no save
                       ' step: Alpha loses *checked* and Beta gains it.
                       row.Checked = Not row.Checked
                   Next
               End Sub)
        Assert.Equal({"Alpha=127.0.0.1:28960", "Beta=*checked*127.0.0.1:28961"}, UI.ListInRegistry())
        ' Reopen starts the program again, so these marks are read back from the registry.
        main = UI.Reopen()
        Assert.Equal({"Alpha:False", "Beta:True"}, UI.Get(Function() Marks(main)))
        UI.Run(Sub()
                   UI.Raise(main.lstServers, "OnMouseClick", RightClick)
                   ' After the right click, AToolStripMenuItem checks every row, and
                   ' NoneToolStripMenuItem below clears them all, each written at once.
                   main.AToolStripMenuItem.PerformClick()
               End Sub)
        Assert.Equal({"Alpha=*checked*127.0.0.1:28960", "Beta=*checked*127.0.0.1:28961"}, UI.ListInRegistry())
        UI.Run(Sub() main.NoneToolStripMenuItem.PerformClick())
        Assert.Equal({"Alpha=127.0.0.1:28960", "Beta=127.0.0.1:28961"}, UI.ListInRegistry())
    End Sub

    <Fact>
    Sub EveryJoinEntryPointStartsTheClientWithTheSelectedAddress()
        IO.File.Delete(IO.Path.Combine(UI.Here, "CoD2MP_s.log"))
        Dim main As COD2SM.frmMain = UI.Start("1PN=True", "Alpha=127.0.0.1:28960")
        ' The four ways to join: the Launch button, Enter on the list, the context menu's Join
        ' item, and Launch in the Server Info window.
        Dim entryPoints As Action() = {
            Sub() main.btnLaunch.PerformClick(),
            Sub() UI.Raise(main.lstServers, "OnKeyDown", New KeyEventArgs(Keys.Enter)),
            Sub()
                UI.Raise(main.lstServers, "OnMouseClick", RightClick)
                main.JoinServerToolStripMenuItem.PerformClick()
            End Sub,
            Sub()
                main.btnServInfo.PerformClick()
                COD2SM.My.MyProject.Forms.frmServerInfo.btnLaunch.PerformClick()
            End Sub}
        UI.Run(Sub() main.lstServers.Items(0).Selected = True)
        ' Each start appends one line to the client's log, so after the n-th join the log holds n
        ' identical connect lines.
        For joins As Integer = 1 To entryPoints.Length
            UI.Run(entryPoints(joins - 1))
            Assert.Equal(Enumerable.Repeat("connect 127.0.0.1:28960", joins), UI.ClientLog(joins))
        Next
        ' After a join the program leaves tmrPressNO enabled.
        Assert.True(UI.Get(Function() main.tmrPressNO.Enabled))
        UI.Answers.Enqueue("Yes")
        UI.Run(Sub()
                   ' With nothing selected, Launch asks first. After "Yes" the client starts a
                   ' fifth time with no arguments, so the log's fifth line is empty.
                   main.lstServers.SelectedItems.Clear()
                   main.btnLaunch.PerformClick()
               End Sub)
        Assert.Equal({"No Server Selected: No Server Selected. Launch COD2 Multiplayer?"}, UI.Seen)
        Assert.Equal("", UI.ClientLog(5)(4))
    End Sub

    <Fact>
    Sub ExitSavesTheSizesAndTheNextStartRestoresThem()
        ' LIC=YES skips the agreement window, as the decline test shows. The size values are not
        ' written, so the first run starts from its own widths, and the assertion below needs c1w
        ' to differ from 202 after the drag.
        UI.WriteKey(UI.OptionsKey, {"LIC=YES", "1PN=False", "3AE=False", "4CS=False", "5CM=0"})
        UI.WriteKey(UI.ListKey, {"Alpha=127.0.0.1:28960"})
        ' RunningProgram runs the built program as a separate process, driven through Xdo by
        ' window title and pixel positions.
        Using program As New RunningProgram()
            Dim window As String = program.Window("^COD2 Server Manager$")
            RunningProgram.Xdo("windowsize " & window & " 600 300")
            ' The pauses give the window and the program time to handle each resize and drag
            ' before the next step.
            Thread.Sleep(500)
            ' Drags the border between the first two column headers 50 pixels to the right.
            RunningProgram.Xdo("mousemove --window " & window & " 217 41 sleep 0.3 mousedown 1 sleep 0.3 mousemove_relative -- 25 0 sleep 0.3 mousemove_relative -- 25 0 sleep 0.3 mouseup 1")
            Thread.Sleep(500)
            ' The click near the bottom right of the 600 by 300 window must end the program, and
            ' the sizes are saved on that exit.
            program.Click(window, 551, 276)
            Assert.True(program.Ended())
        End Using
        Dim saved As String() = Sizes.Select(Function(n) UI.ReadKey(UI.OptionsKey, n)).ToArray()
        Assert.NotEqual("202", saved(2))
        ' A second run must open at the saved 600 by 300 and, when it ends, write back the same
        ' five values it read.
        Using program As New RunningProgram()
            Dim window As String = program.Window("^COD2 Server Manager$")
            Assert.Contains("Geometry: 600x300", RunningProgram.Xdo("getwindowgeometry " & window))
            program.Click(window, 551, 276)
            Assert.True(program.Ended())
        End Using
        Assert.Equal(saved, Sizes.Select(Function(n) UI.ReadKey(UI.OptionsKey, n)))
    End Sub

    <Fact>
    Sub JoinWithAutoExitCountsDownAndEnds()
        IO.File.Delete(IO.Path.Combine(UI.Here, "CoD2MP_s.log"))
        UI.WriteKey(UI.OptionsKey, {"LIC=YES", "1PN=True", "3AE=True", "4CS=False", "5CM=0"})
        UI.WriteKey(UI.ListKey, {"Alpha=127.0.0.1:28960"})
        Using program As New RunningProgram()
            Dim window As String = program.Window("^COD2 Server Manager$")
            ' Clicks a row and then the join control by position. With these options the title
            ' counts down and the program ends on its own.
            program.Click(window, 60, 61)
            program.Click(window, 58, 199)
            program.Window("^App will close in [0-9] seconds...$")
            Assert.True(program.Ended())
        End Using
        Assert.Equal({"connect 127.0.0.1:28960"}, UI.ClientLog(1))
        ' Ending after a join still stores every size value.
        Assert.DoesNotContain(Nothing, Sizes.Select(Function(n) UI.ReadKey(UI.OptionsKey, n)))
    End Sub

    <Fact>
    Sub DecliningTheAgreementEndsTheProgram()
        ' Without LIC the agreement window appears. The key n declines it, the program ends, and
        ' LIC stays unwritten.
        UI.WriteKey(UI.OptionsKey, {"1PN=False", "3AE=False", "4CS=False", "5CM=0"})
        Using program As New RunningProgram()
            RunningProgram.Xdo("windowfocus " & program.Window("License Agreement") & " key n")
            Assert.True(program.Ended())
        End Using
        Assert.Null(UI.ReadKey(UI.OptionsKey, "LIC"))
    End Sub

    <Fact>
    Sub WithoutTheGameClientTheProgramSaysSoAndEnds()
        UI.WriteKey(UI.OptionsKey, {"LIC=YES"})
        Dim folder As String = IO.Path.Combine(IO.Path.GetTempPath(), "cod2sm-without-client")
        IO.Directory.CreateDirectory(folder)
        ' The copy holds only the program and its System.*.dll files, with no client beside it.
        ' The program shows its not-found message, Return dismisses it, and it ends before writing
        ' any option, 1PN included.
        For Each file As String In IO.Directory.GetFiles(UI.Here, "System.*.dll").Concat({IO.Path.Combine(UI.Here, "COD2SM.exe")})
            IO.File.Copy(file, IO.Path.Combine(folder, IO.Path.GetFileName(file)), True)
        Next
        Using program As New RunningProgram(folder)
            RunningProgram.Xdo("windowfocus " & program.Window("Not found in current directory") & " key Return")
            Assert.True(program.Ended())
        End Using
        Assert.Null(UI.ReadKey(UI.OptionsKey, "1PN"))
    End Sub
End Class
