''' <summary>
''' Drives the server editor and entry forms inside the program's test harness. It checks that the
''' rows shown, added, edited, moved and removed, and the saved or exported .reg text, agree with
''' the registry and the main window's list. Editor and Entry are lambdas, so each call reads the
''' current default form instance. Dialog answers are queued in UI.Answers before the step that
''' raises them, and the dialog texts collected in UI.Seen, as "caption: text", are checked
''' afterwards.
''' </summary>
Public Class EditorTests
    Private ReadOnly Editor As Func(Of COD2SM.frmServerEditor) = Function() COD2SM.My.MyProject.Forms.frmServerEditor
    Private ReadOnly Entry As Func(Of COD2SM.frmServerEntry) = Function() COD2SM.My.MyProject.Forms.frmServerEntry

    ''' <summary>The rows as "name=ip:port", a checked one with "*" before it.</summary>
    Private Function Rows(ByVal list As ListView) As String()
        ' The checkmark shows here as a leading "*", while the registry form puts "*checked*"
        ' inside the value, so each form is compared with its own expected strings.
        Return list.Items.Cast(Of ListViewItem)().Select(Function(r) If(r.Checked, "*", "") & r.Text & "=" & r.SubItems(1).Text).ToArray()
    End Function

    Private Function Sorted(ByVal rows As String()) As String()
        ' Sorting by name with the mark stripped makes the check independent of the list's order
        ' where that order is not under test.
        Return rows.OrderBy(Function(r) r.TrimStart("*"c)).ToArray()
    End Function

    Private Function Selected(ByVal text As String) As Action
        ' Returned as an action so the selection can run inside UI.Run; First throws if no row has
        ' that name.
        Return Sub() Editor().ListView1.Items.Cast(Of ListViewItem)().First(Function(r) r.Text = text).Selected = True
    End Function

    ''' <summary>
    ''' Fills the entry form and clicks its button. That button takes the add or the save path,
    ''' depending on how the editor opened the form.
    ''' </summary>
    Private Sub Enter(ByVal name As String, ByVal ip As String, ByVal port As Integer)
        Entry().txtServName.Text = name
        Entry().txtIP.Text = ip
        Entry().NumPort.Value = port
        Entry().btnAddSave.PerformClick()
    End Sub

    <Fact>
    Sub EditorListsTheServersAndKeepsItsSize()
        ' Start seeds the option values h2 and w2 and two list rows. The editor must open at the
        ' stored 400 by 600 and, once closed, store the new width 650 under w2.
        Dim main As COD2SM.frmMain = UI.Start("h2=400;w2=600", "Alpha=*checked*127.0.0.1:28960", "Beta=127.0.0.1:28961")
        UI.Run(Sub()
                   main.btnEdit.PerformClick()
                   Assert.Equal({"*Alpha=127.0.0.1:28960", "Beta=127.0.0.1:28961"}, Sorted(Rows(Editor().ListView1)))
                   Assert.Equal({400, 600}, {Editor().Height, Editor().Width})
                   Editor().Width = 650
                   Editor().Button2.PerformClick()
                   Assert.False(Editor().Visible)
               End Sub)
        Assert.Equal("650", UI.ReadKey(UI.OptionsKey, "w2"))
    End Sub

    <Fact>
    Sub AddEditMoveRemoveAndSaveReachTheRegistryAndTheMainList()
        Dim main As COD2SM.frmMain = UI.Start("", "Alpha=*checked*127.0.0.1:28960", "Beta=127.0.0.1:28961")
        ' The only dialog in the first run is the delete prompt for Beta, so one "Yes" is queued.
        UI.Answers.Enqueue("Yes")
        UI.Run(Sub()
                   main.btnEdit.PerformClick()
                   Dim before As String() = Rows(Editor().ListView1)
                   ' Button4 opens the entry form in add mode, and the new row is appended at the
                   ' end.
                   Editor().Button4.PerformClick()
                   Assert.Equal("Add New", Entry().Text)
                   Enter("Gamma", "127.0.0.1", 28962)
                   Assert.Equal(before.Concat({"Gamma=127.0.0.1:28962"}), Rows(Editor().ListView1))
                   Selected("Gamma")()
                   ' Button6 opens the same form in edit mode, filled from the selected row, and
                   ' saving replaces Gamma with Delta at the same position.
                   Editor().Button6.PerformClick()
                   Assert.Equal({"Gamma", "127.0.0.1", "28962"}, {Entry().txtServName.Text, Entry().txtIP.Text, CStr(Entry().NumPort.Value)})
                   Enter("Delta", "127.0.0.1", 28963)
                   Assert.Equal(before.Concat({"Delta=127.0.0.1:28963"}), Rows(Editor().ListView1))
                   ' Button8 moves the selected row up one place and keeps it selected: Delta goes
                   ' from index 2 to index 1.
                   Editor().Button8.PerformClick()
                   Assert.Equal({before(0), "Delta=127.0.0.1:28963", before(1)}, Rows(Editor().ListView1))
                   Assert.Equal(1, Editor().ListView1.SelectedIndices(0))
                   Selected(before(0).TrimStart("*"c).Split("="c)(0))()
                   ' Button9 moves the selected row down, so Alpha goes from index 0 to index 1.
                   Editor().Button9.PerformClick()
                   Assert.Equal({"Delta=127.0.0.1:28963", before(0), before(1)}, Rows(Editor().ListView1))
                   Selected("Beta")()
                   Editor().Button5.PerformClick()
                   Assert.Equal({"Delta=127.0.0.1:28963", "*Alpha=127.0.0.1:28960"}, Rows(Editor().ListView1))
               End Sub)
        Assert.Equal("Delete Server: Delete Beta ?", UI.Seen.Single())
        UI.Answers.Enqueue("Yes")
        UI.Answers.Enqueue("Yes")
        ' Saving asks twice, once to save and once to leave the editor. Seen keeps every dialog of
        ' the test, so Skip(1) passes over the earlier delete prompt.
        UI.Run(Sub() Editor().Button7.PerformClick())
        Assert.Equal({"Confirmation: Save Changes?", "COD2 SM: Changes Saved. Exit the Editor?"}, UI.Seen.Skip(1))
        Assert.False(UI.Get(Function() Editor().Visible))
        Dim saved As String() = {"*Alpha=127.0.0.1:28960", "Delta=127.0.0.1:28963"}
        Assert.Equal(saved, Sorted(UI.Get(Function() Rows(main.lstServers))))
        ' In the registry the mark is kept as *checked* inside the value, while the main list
        ' shows Alpha as checked.
        Assert.Equal({"Alpha=*checked*127.0.0.1:28960", "Delta=127.0.0.1:28963"}, UI.ListInRegistry())
    End Sub

    <Fact>
    Sub ExportWritesTheListAndRefreshDropsUnsavedEdits()
        Dim main As COD2SM.frmMain = UI.Start("", "Alpha=*checked*127.0.0.1:28960", "Beta=127.0.0.1:28961")
        Dim file As String = IO.Path.Combine(IO.Path.GetTempPath(), "cod2sm-export.reg")
        IO.File.Delete(file)
        ' "OK" answers the message of the first export and "Yes" answers the refresh prompt. The
        ' second export, given Nothing as its file, adds no message to Seen.
        UI.Answers.Enqueue("OK")
        UI.Answers.Enqueue("Yes")
        Dim saved As String() = Nothing
        UI.Run(Sub()
                   main.btnEdit.PerformClick()
                   saved = Rows(Editor().ListView1)
                   UI.SaveAs(Editor().SaveFileDialog1, file)
                   Editor().Button3.PerformClick()
                   Editor().Button4.PerformClick()
                   Enter("Gamma", "127.0.0.1", 28962)
                   UI.SaveAs(Editor().SaveFileDialog1, Nothing)
                   Editor().Button3.PerformClick()
                   ' Button10 reloads the saved list, so the unsaved Gamma row is gone.
                   Editor().Button10.PerformClick()
                   Assert.Equal(saved, Rows(Editor().ListView1))
               End Sub)
        Assert.Equal({"COD2 SM: Registry file exported.", "Confirmation: Do you want to Refresh the Servers? Any Unsaved Changes will be Lost!"}, UI.Seen)
        Assert.Equal({"Windows Registry Editor Version 5.00", "", "[HKEY_LOCAL_MACHINE\SOFTWARE\COD2 SL]"}.Concat(saved.Select(Function(r) """" & r.TrimStart("*"c).Replace("=", """=""") & """")), IO.File.ReadAllLines(file))
    End Sub

    <Fact>
    Sub RowButtonsWithNothingSelectedSaySo()
        Dim main As COD2SM.frmMain = UI.Start("", "Alpha=127.0.0.1:28960")
        UI.Run(Sub()
                   main.btnEdit.PerformClick()
                   Editor().ListView1.SelectedItems.Clear()
                   ' With no row selected, each of the four row buttons must show the error once,
                   ' open no entry form and leave the registry unchanged.
                   For Each rowButton As Button In {Editor().Button5, Editor().Button6, Editor().Button8, Editor().Button9}
                       rowButton.PerformClick()
                   Next
                   Assert.False(Entry().Visible)
               End Sub)
        Assert.Equal(Enumerable.Repeat("Error: Nothing Selected!", 4), UI.Seen)
        Assert.Equal({"Alpha=127.0.0.1:28960"}, UI.ListInRegistry())
    End Sub
End Class
