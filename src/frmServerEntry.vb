Option Compare Text

Public Class frmServerEntry

    Private Sub Label2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label2.Click

    End Sub
    Private Sub TextBox1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtServName.TextChanged

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Gives focus back to the list before closing.
        frmServerEditor.ListView1.Select()
        Me.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddSave.Click
        ' The button caption picks add or edit mode. Option Compare Text makes this test ignore
        ' case.
        If btnAddSave.Text = "Add" Then
            ' The row's text is the server name and its second column is "ip:port", the form that
            ' the load below splits apart again.
            With frmServerEditor.ListView1.Items.Add(txtServName.Text)
                .SubItems.Add(txtIP.Text & ":" & NumPort.Value.ToString)
            End With
            frmServerEditor.TextBox1.Text = ""
            frmServerEditor.TextBox1.Text = "Windows Registry Editor Version 5.00" & Environment.NewLine & Environment.NewLine & "[HKEY_LOCAL_MACHINE\SOFTWARE\COD2 SL]" & Environment.NewLine
            For i = 0 To frmServerEditor.ListView1.Items.Count - 1
                frmServerEditor.TextBox1.Text = frmServerEditor.TextBox1.Text & """" & frmServerEditor.ListView1.Items.Item(i).Text & """"
                If frmServerEditor.ListView1.Items.Item(i).Checked = True Then
                    frmServerEditor.TextBox1.Text = frmServerEditor.TextBox1.Text & "=""*checked*" & frmServerEditor.ListView1.Items.Item(i).SubItems(1).Text & """" & Environment.NewLine
                Else
                    frmServerEditor.TextBox1.Text = frmServerEditor.TextBox1.Text & "=""" & frmServerEditor.ListView1.Items.Item(i).SubItems(1).Text & """" & Environment.NewLine
                End If
            Next
            frmServerEditor.ListView1.Select()
            ' Both columns are refit because the new row may be wider than the current ones.
            frmServerEditor.ListView1.Columns.Item(0).AutoResize(ColumnHeaderAutoResizeStyle.ColumnContent)
            frmServerEditor.ListView1.Columns.Item(1).AutoResize(ColumnHeaderAutoResizeStyle.ColumnContent)
            Me.Close()
        ElseIf btnAddSave.Text = "Save" Then
            Dim b As Integer
            ' Keep the index so the edited item can be selected again after the rebuild.
            b = frmServerEditor.ListView1.SelectedIndices(0)
            ' The selected row is changed in place, so the rebuild below writes it at the same
            ' position with its checkmark unchanged.
            frmServerEditor.ListView1.SelectedItems(0).Text = txtServName.Text
            frmServerEditor.ListView1.SelectedItems(0).SubItems(1).Text = txtIP.Text & ":" & NumPort.Value.ToString
            frmServerEditor.TextBox1.Text = ""
            ' Same rebuild as in add mode, so the text box always mirrors the whole list and not
            ' just the edited row.
            frmServerEditor.TextBox1.Text = "Windows Registry Editor Version 5.00" & Environment.NewLine & Environment.NewLine & "[HKEY_LOCAL_MACHINE\SOFTWARE\COD2 SL]" & Environment.NewLine
            For i = 0 To frmServerEditor.ListView1.Items.Count - 1
                frmServerEditor.TextBox1.Text = frmServerEditor.TextBox1.Text & """" & frmServerEditor.ListView1.Items.Item(i).Text & """"
                If frmServerEditor.ListView1.Items.Item(i).Checked = True Then
                    frmServerEditor.TextBox1.Text = frmServerEditor.TextBox1.Text & "=""*checked*" & frmServerEditor.ListView1.Items.Item(i).SubItems(1).Text & """" & Environment.NewLine
                Else
                    frmServerEditor.TextBox1.Text = frmServerEditor.TextBox1.Text & "=""" & frmServerEditor.ListView1.Items.Item(i).SubItems(1).Text & """" & Environment.NewLine
                End If
            Next

            ' Selecting the row by its kept index puts the highlight back on the edited row before
            ' focus returns to the list.
            frmServerEditor.ListView1.Items.Item(b).Selected = True
            frmServerEditor.ListView1.Select()
            Me.Close()
        End If
    End Sub

    Private Sub frmServerEntry_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Fields are filled only when the title is "Edit Selected", and that needs a selected item
        ' with a second column.
        If Me.Text = "Edit Selected" Then
            txtServName.Text = frmServerEditor.ListView1.SelectedItems(0).Text
            Dim IP As String = ""
            Dim Port As String = ""
            For i = (frmServerEditor.ListView1.SelectedItems(0).SubItems(1).Text.Length) - 5 To frmServerEditor.ListView1.SelectedItems(0).SubItems(1).Text.Length - 1
                Port = Port & frmServerEditor.ListView1.SelectedItems(0).SubItems(1).Text.Chars(i)
            Next
            IP = frmServerEditor.ListView1.SelectedItems(0).SubItems(1).Text.Replace(":" & Port, "")
            txtIP.Text = IP
            ' CDec turns the digit text into the Decimal that the NumericUpDown's Value takes.
            NumPort.Value = CDec(Port)
        End If
    End Sub
End Class
