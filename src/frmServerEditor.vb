' Edits the list of named values under a fixed HKEY_LOCAL_MACHINE\SOFTWARE subkey. Each value name
' is a list item, its data is the second column, and a "*checked*" prefix on the data stands for
' the item's check box. ListSrv loads the list from the registry. Delete and the move buttons
' change only the list and the .reg-format preview in TextBox1, while add and edit open
' frmServerEntry with its caption and button text set. Saving rebuilds the text from the list,
' runs regedit silently once to delete the whole key and once to import the new text, then reloads
' the list.
Option Compare Text
Imports Microsoft.Win32

Public Class frmServerEditor

    ''' <summary>
    ''' Height and width are stored as strings under the options key. frmServerEditor_Load reads them
    ''' back.
    ''' </summary>
    Private Sub frmServerEditor_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        'sav size
        My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\SOFTWARE\COD2 SL-Options\", "h2", Me.Height, RegistryValueKind.String)
        My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\SOFTWARE\COD2 SL-Options\", "w2", Me.Width, RegistryValueKind.String)
    End Sub

    ''' <summary>
    ''' ListSrv fills the list before the size is restored. The stored strings convert implicitly to
    ''' Integer, and the defaults 317 and 509 apply when a value is absent; setting Height and Width
    ''' also raises the Resize handler below.
    ''' </summary>
    Private Sub frmServerEditor_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ListSrv()

        ListView1.Select()

        'get size
        Me.Height = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\COD2 SL-Options\", "h2", "317")
        Me.Width = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\COD2 SL-Options\", "w2", "509")
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub ListView1_Move(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.Move

    End Sub

    Private Sub ListView1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.SelectedIndexChanged
        
    End Sub

    ''' <summary>
    ''' Puts frmServerEntry's default instance into add mode by setting its caption and button text,
    ''' then shows it modeless, so this method returns at once.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        frmServerEntry.Text = "Add New"
        frmServerEntry.btnAddSave.Text = "Add"
        frmServerEntry.Show()
    End Sub

    ''' <summary>
    ''' Removes the selected item from the list only. The registry keeps the value until Button1 or
    ''' Button7 rewrites the key, and Button10 brings it back.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        ' On Error Resume Next lets the SelectedItems(0) lookup fail on an empty selection without
        ' throwing, and it also hides any later error in this method.
        On Error Resume Next
        Dim IndexSelected As Integer = ListView1.SelectedItems(0).Index
        If IndexSelected <= 0 And ListView1.SelectedItems(0).Selected = False Then
            MsgBox("Nothing Selected!", MsgBoxStyle.Critical, "Error")
            Exit Sub
        End If
        ' 32 & 4 is string concatenation giving 324, which as a MsgBoxStyle is YesNo (4) plus
        ' Information (64) plus DefaultButton2 (256), so No is the default button. The same value
        ' appears in the other confirmations.
        If MsgBox("Delete " & ListView1.SelectedItems(0).Text & " ?", 32 & 4, "Delete Server") = MsgBoxResult.Yes Then
            ListView1.SelectedItems(0).Remove()
            TextBox1.Text = ""
            ' The preview is rebuilt from the items left after removal. Names are written
            ' unescaped here, and checked items get the *checked* prefix on their data.
            TextBox1.Text = "Windows Registry Editor Version 5.00" & Environment.NewLine & Environment.NewLine & "[HKEY_LOCAL_MACHINE\SOFTWARE\COD2 SL]" & Environment.NewLine
            Dim iw As Integer

            For iw = 0 To ListView1.Items.Count - 1
                TextBox1.Text = TextBox1.Text & Chr(34) & ListView1.Items(iw).Text & Chr(34)
                If ListView1.Items(iw).Checked = True Then
                    TextBox1.Text = TextBox1.Text & "=" & Chr(34) & "*checked*" & ListView1.Items(iw).SubItems(1).Text & Chr(34) & Environment.NewLine
                Else
                    TextBox1.Text = TextBox1.Text & "=" & Chr(34) & ListView1.Items(iw).SubItems(1).Text & Chr(34) & Environment.NewLine
                End If
            Next
        End If
        ListView1.Select()
    End Sub

    ''' <summary>
    ''' Uses the same selection guard as Button5, then puts frmServerEntry into edit mode through
    ''' its caption and button text.
    ''' </summary>
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        On Error Resume Next
        Dim IndexSelected As Integer = ListView1.SelectedItems(0).Index
        If IndexSelected <= 0 And ListView1.SelectedItems(0).Selected = False Then
            MsgBox("Nothing Selected!", MsgBoxStyle.Critical, "Error")
            Exit Sub
        End If
        frmServerEntry.Text = "Edit Selected"
        frmServerEntry.btnAddSave.Text = "Save"
        frmServerEntry.Show()
    End Sub

    ''' <summary>
    ''' Exports the list as a .reg file at a path the user picks, replacing any existing file with
    ''' ASCII text. The registry itself is not touched.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        If SaveFileDialog1.ShowDialog() <> Windows.Forms.DialogResult.OK Then SaveFileDialog1.FileName = ""
        ' Nothing is written while FileName is empty, as it is after Cancel.
        If SaveFileDialog1.FileName <> "" Then

            Dim iw As Integer
            TextBox1.Text = ""
            TextBox1.Text = "Windows Registry Editor Version 5.00" & Environment.NewLine & Environment.NewLine & "[HKEY_LOCAL_MACHINE\SOFTWARE\COD2 SL]" & Environment.NewLine

            For iw = 0 To ListView1.Items.Count - 1
                ' Backslashes are doubled before quotes are escaped, so the backslash added for a
                ' quote is not doubled again: the name a"b\c is written as "a\"b\\c". The data
                ' column is written as is, without the *checked* prefix.
                TextBox1.Text = TextBox1.Text & Chr(34) & ListView1.Items(iw).Text.Replace("\", "\\").Replace("""", "\""") & Chr(34)
                TextBox1.Text = TextBox1.Text & "=" & Chr(34) & ListView1.Items(iw).SubItems(1).Text & Chr(34) & Environment.NewLine

            Next
            My.Computer.FileSystem.WriteAllText(SaveFileDialog1.FileName, TextBox1.Text, False, System.Text.Encoding.ASCII)
            MsgBox("Registry file exported.", MsgBoxStyle.Information, "COD2 SM")
        End If
    End Sub

    ''' <summary>
    ''' Replaces the whole key with the list contents. The data is written without the *checked*
    ''' prefix, so after ListSrv reloads, every item comes back unchecked.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If MsgBox("Are u sure u want o save the changes u made from the List view?", MsgBoxStyle.YesNo, "Confirmation") = MsgBoxResult.Yes Then
            'delete da #*# Server KEy contents
            'delete #*# Servers 
            'Key
            Dim restart As String = "RegEdit.exe /s C:\codslr.reg"
            ' The leading minus in the section header tells regedit to delete the key with all its
            ' values, so names removed from the list do not survive the import that follows.
            My.Computer.FileSystem.WriteAllText("C:\codslr.reg", "Windows Registry Editor Version 5.00" & Environment.NewLine & Environment.NewLine & "[-HKEY_LOCAL_MACHINE\SOFTWARE\COD2 SL]", True, System.Text.Encoding.ASCII)
            ' Shell's third argument True waits for regedit to exit. The file is therefore deleted
            ' only after it has been read, and the deletion finishes before the new values are
            ' imported. Style 2 starts regedit minimized with focus.
            Shell(restart, 2, True) 'delete #*# subkey
            My.Computer.FileSystem.DeleteFile("C:\codslr.reg", FileIO.UIOption.OnlyErrorDialogs, FileIO.RecycleOption.DeletePermanently)

            'sets the entries again
            TextBox1.Text = ""
            TextBox1.Text = "Windows Registry Editor Version 5.00" & Environment.NewLine & Environment.NewLine & "[HKEY_LOCAL_MACHINE\SOFTWARE\COD2 SL]" & Environment.NewLine

            Dim iw As Integer
            For iw = 0 To ListView1.Items.Count - 1
                ListView1.Items(iw).Selected = True
                ' Same escaping as the export: backslashes first, then quotes.
                TextBox1.Text = TextBox1.Text & Chr(34) & ListView1.SelectedItems(0).Text.Replace("\", "\\").Replace("""", "\""") & Chr(34)
                TextBox1.Text = TextBox1.Text & "=" & Chr(34) & ListView1.SelectedItems(0).SubItems(1).Text & Chr(34) & Environment.NewLine
            Next
            Dim restart1 As String = "RegEdit.exe /s C:\codsl.reg"
            My.Computer.FileSystem.WriteAllText("C:\codsl.reg", TextBox1.Text, True, System.Text.Encoding.ASCII) 'regedit
            Shell(restart1, 2, True) 'delete #*#
            My.Computer.FileSystem.DeleteFile("C:\codsl.reg", FileIO.UIOption.OnlyErrorDialogs, FileIO.RecycleOption.DeletePermanently)
            ' frmMain.getSrv is called only after both imports have finished. ListSrv then reloads
            ' this list from the registry, so the list shows what was actually written.
            frmMain.getSrv()
            MsgBox("Changes Saved.", MsgBoxStyle.OkOnly, "COS2 SL")
            ListSrv()
        End If
    End Sub

    ''' <summary>
    ''' Saves like Button1, but it writes the *checked* prefix for checked items so their check
    ''' boxes survive the reload. Afterwards it offers to close the editor.
    ''' </summary>
    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        If MsgBox("Save Changes?", 32 & 4, "Confirmation") = MsgBoxResult.Yes Then
            TextBox1.Text = ""
            TextBox1.Text = "Windows Registry Editor Version 5.00" & Environment.NewLine & Environment.NewLine & "[HKEY_LOCAL_MACHINE\SOFTWARE\COD2 SL]" & Environment.NewLine

            Dim iw As Integer
            For iw = 0 To ListView1.Items.Count - 1
                TextBox1.Text = TextBox1.Text & Chr(34) & ListView1.Items(iw).Text.Replace("\", "\\").Replace("""", "\""") & Chr(34)
                If ListView1.Items(iw).Checked = True Then
                    TextBox1.Text = TextBox1.Text & "=" & Chr(34) & "*checked*" & ListView1.Items(iw).SubItems(1).Text & Chr(34) & Environment.NewLine
                Else
                    TextBox1.Text = TextBox1.Text & "=" & Chr(34) & ListView1.Items(iw).SubItems(1).Text & Chr(34) & Environment.NewLine
                End If
            Next
            ' The form stays disabled while both regedit runs are waited on, and it is enabled
            ' again only after the reload.
            Me.Enabled = False

            Dim restart As String = "RegEdit.exe /s C:\codslr.reg"
            My.Computer.FileSystem.WriteAllText("C:\codslr.reg", "Windows Registry Editor Version 5.00" & Environment.NewLine & Environment.NewLine & "[-HKEY_LOCAL_MACHINE\SOFTWARE\COD2 SL]", True, System.Text.Encoding.ASCII)
            Shell(restart, 2, True) 'delete #*# subkey
            My.Computer.FileSystem.DeleteFile("C:\codslr.reg", FileIO.UIOption.OnlyErrorDialogs, FileIO.RecycleOption.DeletePermanently)

            Dim restart1 As String = "RegEdit.exe /s C:\codsl.reg"
            My.Computer.FileSystem.WriteAllText("C:\codsl.reg", TextBox1.Text, True, System.Text.Encoding.ASCII) 'regedit
            Shell(restart1, 2, True) 'delete #*#
            My.Computer.FileSystem.DeleteFile("C:\codsl.reg", FileIO.UIOption.OnlyErrorDialogs, FileIO.RecycleOption.DeletePermanently)
            frmMain.getSrv()
            ListSrv()
            Me.Enabled = True
            If MsgBox("Changes Saved. Exit the Editor?", 32 & 4, "COD2 SM") = MsgBoxResult.Yes Then
                Me.Close()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Clears the list and fills it from the key, one item per value name, then rebuilds TextBox1
    ''' and fits both columns. An empty key gives LBound 0 and UBound -1, so the loop never runs and
    ''' the column resize is skipped.
    ''' </summary>
    Public Sub ListSrv()
        Dim count As Object
        Dim strVal As String
        Dim elem As ListViewItem

        ListView1.Items.Clear()
        TextBox1.Text = ""
        ' OpenSubKey with only a name opens the key read-only. It is closed once the names are
        ' read, because each value's data is fetched through My.Computer.Registry.GetValue.
        Dim rk As RegistryKey = Registry.LocalMachine.OpenSubKey("SOFTWARE\COD2 SL")

        ' Call GetValueNames to get a list of all of the 
        ' values in the regisity key.
        Dim vals() As String = rk.GetValueNames()
        rk.Close()
        For count = LBound(vals) To UBound(vals)
            elem = ListView1.Items.Add(vals(count))
            ' A name with no value when read returns the default "Default Value".
            strVal = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\COD2 SL", vals(count), "Default Value")
            ' For data "*checked*abc" the item is checked and shows "abc". Replace removes every
            ' occurrence of the marker, not only the leading one.
            If strVal.StartsWith("*checked*") = True Then
                elem.SubItems.Add(strVal.Replace("*checked*", ""))

                elem.Checked = True
            Else
                elem.SubItems.Add(strVal)
            End If

        Next
        'make da textbox code
        TextBox1.Text = ""
        TextBox1.Text = "Windows Registry Editor Version 5.00" & Environment.NewLine & Environment.NewLine & "[HKEY_LOCAL_MACHINE\SOFTWARE\COD2 SL]" & Environment.NewLine
        Dim c As Integer

        For c = 0 To ListView1.Items.Count - 1
            ListView1.Items(c).Selected = True
            ' This preview writes names unescaped and data without the *checked* prefix, so for
            ' checked items it differs from what Button7 saves.
            TextBox1.Text = TextBox1.Text & Chr(34) & ListView1.SelectedItems(0).Text & Chr(34)
            TextBox1.Text = TextBox1.Text & "=" & Chr(34) & ListView1.SelectedItems(0).SubItems(1).Text & Chr(34) & Environment.NewLine
        Next

        'resize da columns
        If ListView1.Items.Count > 0 Then
            ListView1.Columns(0).AutoResize(ColumnHeaderAutoResizeStyle.ColumnContent)
            ListView1.Columns(1).AutoResize(ColumnHeaderAutoResizeStyle.ColumnContent)

        End If
    End Sub

    ''' <summary>
    ''' Moves the selected item up one place by swapping its name, data and check state with the
    ''' item above. Only the list and TextBox1 change until a save.
    ''' </summary>
    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        On Error Resume Next
        Dim IndexSelected As Integer = ListView1.SelectedItems(0).Index
        If IndexSelected <= 0 And ListView1.SelectedItems(0).Selected = False Then
            MsgBox("Nothing Selected!", MsgBoxStyle.Critical, "Error")
            Exit Sub
        End If

        ' Index >= 1 excludes the top item, which has nothing above it. Selecting item 3 gives
        ' index 3 and i 2.
        If ListView1.SelectedItems(0).Index >= 1 And ListView1.SelectedItems(0).Index <= ListView1.Items.Count Then
            Dim i, index As Integer
            ' Check state is held as a String: the Boolean becomes "True" or "False" here and
            ' converts back on assignment.
            Dim txt, subitem, checked As String
            index = ListView1.SelectedItems(0).Index 'the 1 beind selectd
            i = ListView1.SelectedItems(0).Index - 1 'the <-- above

            'the selectd ho
            txt = ListView1.Items(index).Text
            subitem = ListView1.Items(index).SubItems(1).Text
            checked = ListView1.Items(index).Checked

            'the 1 above
            Dim txt1, subitem1, checked1 As String
            txt1 = ListView1.Items(i).Text
            subitem1 = ListView1.Items(i).SubItems(1).Text
            checked1 = ListView1.Items(i).Checked

            'set da txts and ting nd shyt from ListViewItems
            ListView1.Items(i).Selected = True 'set da items text to listviewtxt1
            ListView1.SelectedItems(0).Checked = checked
            ListView1.SelectedItems(0).Text = txt
            ListView1.SelectedItems(0).SubItems(1).Text = subitem
            ListView1.Items(index).Selected = True
            ListView1.SelectedItems(0).Checked = checked1
            ListView1.SelectedItems(0).Text = txt1
            ListView1.SelectedItems(0).SubItems(1).Text = subitem1

            'make da textbox code
            TextBox1.Text = ""
            TextBox1.Text = "Windows Registry Editor Version 5.00" & Environment.NewLine & Environment.NewLine & "[HKEY_LOCAL_MACHINE\SOFTWARE\COD2 SL]" & Environment.NewLine
            Dim c As Integer

            For c = 0 To ListView1.Items.Count - 1
                TextBox1.Text = TextBox1.Text & Chr(34) & ListView1.Items(c).Text & Chr(34)
                If ListView1.Items(c).Checked = True Then
                    TextBox1.Text = TextBox1.Text & "=" & Chr(34) & "*checked*" & ListView1.Items(c).SubItems(1).Text & Chr(34) & Environment.NewLine
                Else
                    TextBox1.Text = TextBox1.Text & "=" & Chr(34) & ListView1.Items(c).SubItems(1).Text & Chr(34) & Environment.NewLine
                End If
            Next
            ' Reselecting i keeps the selection on the moved entry, so repeated clicks keep moving
            ' it up.
            ListView1.Items(i).Selected = True
        End If
        ListView1.Select()
    End Sub

    ''' <summary>
    ''' Mirrors Button8, swapping the selected item with the one below it.
    ''' </summary>
    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        On Error Resume Next
        Dim IndexSelected As Integer = ListView1.SelectedItems(0).Index
        If IndexSelected <= 0 And ListView1.SelectedItems(0).Selected = False Then
            MsgBox("Nothing Selected!", MsgBoxStyle.Critical, "Error")
            Exit Sub
        End If

        ' Index < Count - 1 excludes the last item: with 5 items, index 4 fails the test and
        ' nothing moves.
        If ListView1.SelectedItems(0).Index >= 0 And ListView1.SelectedItems(0).Index < ListView1.Items.Count - 1 Then
            Dim i, index As Integer
            Dim txt, subitem, checked As String
            index = ListView1.SelectedItems(0).Index 'the 1 beind selectd
            ' i is the row below, the target of the swap.
            i = ListView1.SelectedItems(0).Index + 1 'the <-- below

            'the selectd ho
            txt = ListView1.Items(index).Text
            subitem = ListView1.Items(index).SubItems(1).Text
            checked = ListView1.Items(index).Checked

            'the 1 below
            Dim txt1, subitem1, checked1 As String
            txt1 = ListView1.Items(i).Text
            subitem1 = ListView1.Items(i).SubItems(1).Text
            checked1 = ListView1.Items(i).Checked

            'set da txts and ting nd shyt from ListViewItems
            ListView1.Items(i).Selected = True 'set da items text to listviewtxt1
            ListView1.SelectedItems(0).Checked = checked
            ListView1.SelectedItems(0).Text = txt
            ListView1.SelectedItems(0).SubItems(1).Text = subitem
            ListView1.Items(index).Selected = True
            ListView1.SelectedItems(0).Checked = checked1
            ListView1.SelectedItems(0).Text = txt1
            ListView1.SelectedItems(0).SubItems(1).Text = subitem1

            'make da textbox code
            TextBox1.Text = ""
            TextBox1.Text = "Windows Registry Editor Version 5.00" & Environment.NewLine & Environment.NewLine & "[HKEY_LOCAL_MACHINE\SOFTWARE\COD2 SL]" & Environment.NewLine
            Dim c As Integer

            For c = 0 To ListView1.Items.Count - 1
                TextBox1.Text = TextBox1.Text & Chr(34) & ListView1.Items(c).Text & Chr(34)
                If ListView1.Items(c).Checked = True Then
                    TextBox1.Text = TextBox1.Text & "=" & Chr(34) & "*checked*" & ListView1.Items(c).SubItems(1).Text & Chr(34) & Environment.NewLine
                Else
                    TextBox1.Text = TextBox1.Text & "=" & Chr(34) & ListView1.Items(c).SubItems(1).Text & Chr(34) & Environment.NewLine
                End If
            Next
            ' Reselecting i keeps the moved entry selected, so repeated clicks keep moving it
            ' down.
            ListView1.Items(i).Selected = True
        End If
        ListView1.Select()
    End Sub

    Private Sub Button10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button10.Click
        ' ListSrv reloads from the registry, dropping any deletes, moves or check changes not yet
        ' saved.
        If MsgBox("Do you want to Refresh the Servers? Any Unsaved Changes will be Lost!", 32 & 4, "Confirmation") = MsgBoxResult.Yes Then

            ListSrv()
            ListView1.Select()

        End If
    End Sub

    Private Sub SplitContainer1_Panel2_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs)
    End Sub


    Private Sub frmServerEditor_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' These minimums equal the defaults used in frmServerEditor_Load, so a stored size below them
        ' is raised back on the first resize.
        If Me.Height < 317 Then
            Me.Height = 317
        End If
        If Me.Width < 509 Then
            Me.Width = 509
        End If
    End Sub
End Class
