Option Compare Text

''' <summary>
''' Edits the options under HKLM\SOFTWARE\COD2 SL-Options: 1PN, 3AE and 4CS as "True" or "False",
''' 5CM as "0" (all), "1" (checked) or "2" (unchecked servers).
''' </summary>
Public Class frmOptions

    ''' <summary>
    ''' Each box is ticked only when its stored text equals "True", and Option Compare Text makes
    ''' that test ignore case. A missing value under an existing key falls back to "True", so all
    ''' three show ticked until saved otherwise.
    ''' </summary>
    Private Sub frmOptions_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        chk1PN.Checked = (My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\COD2 SL-Options\", "1PN", "True") = "True")
        chk3AE.Checked = (My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\COD2 SL-Options\", "3AE", "True") = "True")
        chk4CS.Checked = (My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\COD2 SL-Options\", "4CS", "True") = "True")
        ' Only "1" and "2" are used as given; any other stored text, a missing value included,
        ' selects index 0 (all servers), so CInt never sees text it cannot convert.
        Dim cm As String = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\COD2 SL-Options\", "5CM", "0")
        If cm = "1" Or cm = "2" Then
            cmb5CM.SelectedIndex = CInt(cm)
        Else
            cmb5CM.SelectedIndex = 0
        End If
    End Sub

    ''' <summary>
    ''' Writes every setting as string text. Boolean.ToString gives "True" or "False", which is what
    ''' the load compares against, and the combo index gives "0" to "2". Cancel writes nothing.
    ''' </summary>
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\SOFTWARE\COD2 SL-Options\", "1PN", chk1PN.Checked.ToString, Microsoft.Win32.RegistryValueKind.String)
        My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\SOFTWARE\COD2 SL-Options\", "3AE", chk3AE.Checked.ToString, Microsoft.Win32.RegistryValueKind.String)
        My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\SOFTWARE\COD2 SL-Options\", "4CS", chk4CS.Checked.ToString, Microsoft.Win32.RegistryValueKind.String)
        My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\SOFTWARE\COD2 SL-Options\", "5CM", cmb5CM.SelectedIndex.ToString, Microsoft.Win32.RegistryValueKind.String)
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub
End Class
