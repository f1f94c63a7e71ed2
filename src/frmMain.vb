Option Compare Text

Public Class frmMain

    ''' <summary>
    ''' Seconds left in the close countdown that tmrCOUNT_Tick shows in the title bar. It starts at
    ''' 15, but a launch with option 3AE set to "True" resets it to 3, and every time tmrPressNO
    ''' dismisses the game's dialog it is set back to 3.
    ''' </summary>
    Private count = 15
    ''' <summary>
    ''' Option strings read from the COD2 SL-Options registry key. Load and Button1_Click fill them,
    ''' and frmMain_Shown reads kv4 and kv5. They are untyped, so the comparisons with "True", "NOT"
    ''' or "" are done late-bound, and Option Compare Text makes those string comparisons ignore
    ''' case.
    ''' </summary>
    Private kv1, kv3, kv4, kv5, kv6

#Region "Dlls Declaration"
    ''' <summary>
    ''' Win32 lookup of a top-level window by class name and exact title. tmrPressNO uses it to find
    ''' the game's dialog.
    ''' </summary>
    Private Declare Auto Function FindWindow Lib "user32.dll" ( _
    ByVal lpClassName As String, _
    ByVal lpWindowName As String) As IntPtr

    ''' <summary>
    ''' Alias of FindWindow that takes the title argument as an IntPtr, so IntPtr.Zero can be passed
    ''' to match on class name alone.
    ''' </summary>
    Private Declare Auto Function FindWindowByClass Lib "user32.dll" Alias _
    "FindWindow"(ByVal lpClassName As String, ByVal _
    zero As IntPtr) As IntPtr

    ''' <summary>
    ''' Alias of FindWindow that takes the class argument as an IntPtr, so IntPtr.Zero can be passed
    ''' to match on title alone.
    ''' </summary>
    Private Declare Auto Function FindWindowByCaption Lib "user32.dll" Alias _
    "FindWindow"(ByVal zero As IntPtr, ByVal lpWindowName As String) As IntPtr

    ''' <summary>
    ''' Win32 search among the child windows of parentHandle, starting after childAfter (IntPtr.Zero
    ''' means from the first child). tmrPressNO uses it to find a button by its class and caption.
    ''' </summary>
    Private Declare Auto Function FindWindowEx Lib "user32.dll" ( _
    ByVal parentHandle As IntPtr, _
    ByVal childAfter As IntPtr, _
    ByVal lclassName As String, _
    ByVal windowTitle As String) As IntPtr
#End Region

    Private Sub frmMain_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress

    End Sub

    ''' <summary>
    ''' Runs only when CoD2MP_s.exe sits in the application's own folder; otherwise it shows an
    ''' error and ends the process. It seeds default options, asks for the licence once, and then
    ''' restores the window size and the column widths that btnExit saved.
    ''' </summary>
    Private Sub frmMain_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If My.Computer.FileSystem.FileExists(My.Application.Info.DirectoryPath & "\CoD2MP_s.exe") Then
            ' Puts lblAbout1 exactly over lblAbout2, so the hover handlers can swap the two labels
            ' without anything moving.
            lblAbout1.Top = lblAbout2.Top : lblAbout1.Left = lblAbout2.Left
            ' "NOT" is the default GetValue returns when the value name is absent, so below "NOT"
            ' means never written and "" means written empty.
            kv1 = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\COD2 SL-Options\", "1PN", "NOT")
            kv3 = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\COD2 SL-Options\", "3AE", "NOT")
            kv4 = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\COD2 SL-Options\", "4CS", "NOT")
            kv5 = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\COD2 SL-Options\", "5CM", "NOT")
            kv6 = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\COD2 SL-Options\", "LIC", "NOT")
            ' If any one of the four options is missing or empty, all five are rewritten with
            ' their defaults: "True" for the flags and "0" for 5CM. The kv fields keep the values
            ' read above, so frmMain_Shown still sees the old kv4 and kv5 during this run.
            If kv1 = "" Or kv1 = "NOT" Or kv3 = "" Or kv3 = "NOT" Or kv4 = "" Or kv4 = "NOT" Or kv5 = "" Or kv5 = "NOT" Then
                My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\SOFTWARE\COD2 SL-Options\", "1PN", "True", Microsoft.Win32.RegistryValueKind.String)
                My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\SOFTWARE\COD2 SL-Options\", "2AS", "True", Microsoft.Win32.RegistryValueKind.String)
                My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\SOFTWARE\COD2 SL-Options\", "3AE", "True", Microsoft.Win32.RegistryValueKind.String)
                My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\SOFTWARE\COD2 SL-Options\", "4CS", "True", Microsoft.Win32.RegistryValueKind.String)
                My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\SOFTWARE\COD2 SL-Options\", "5CM", "0", Microsoft.Win32.RegistryValueKind.String)
            End If
            ' Only a missing or empty LIC value brings up the agreement prompt. Any other stored
            ' text counts as already accepted.
            If kv6 = "NOT" Or kv6 = "" Then
                ' The agreement text is taken from frmAbout.Label10. Yes stores "YES" under LIC;
                ' No ends the application at once, before the form appears.
                If MsgBox("COD2 Server Manager " & lblversion.Text & " by Alex Sample" & Environment.NewLine & Environment.NewLine & frmAbout.Label10.Text & Environment.NewLine & Environment.NewLine & "Do you accept this agreement?", vbYesNo, "COD2 Server Manager - License Agreement") = MsgBoxResult.Yes Then
                    My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\SOFTWARE\COD2 SL-Options\", "LIC", "YES", Microsoft.Win32.RegistryValueKind.String)
                Else
                    End
                End If
            End If

            'Start Code
            Me.Height = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\COD2 SL-Options\", "h", "250")
            ' The strings that btnExit stored are converted implicitly to numbers. The defaults
            ' here are 250 high and 480 wide, and 202, 162 and 72 for the three columns.
            Me.Width = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\COD2 SL-Options\", "w", "480")
            ' The column order is fixed throughout this form: 0 is the server name, 1 is the
            ' "ip:port" address, and 2 is the status text.
            lstServers.Columns(0).Width = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\COD2 SL-Options\", "c1w", "202")
            lstServers.Columns(1).Width = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\COD2 SL-Options\", "c2w", "162")
            lstServers.Columns(2).Width = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\COD2 SL-Options\", "c3w", "72")
        Else
            ' Chr(34) puts quotation marks around the executable name in the caption.
            MsgBox("Place COD2 SM in COD2 Game Directory and run me again...", MsgBoxStyle.Critical, "Error " & Chr(34) & "CoD2MP_s.exe" & Chr(34) & " Not found in current directory!")
            End
        End If
    End Sub

    ''' <summary>
    ''' Exit path for the whole application. It saves the height, the width and the three column
    ''' widths as strings for Load to restore, then ends. The countdown and tmrend both call it, so
    ''' the layout is saved on those exits too.
    ''' </summary>
    Public Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\SOFTWARE\COD2 SL-Options\", "h", Me.Height, Microsoft.Win32.RegistryValueKind.String)
        My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\SOFTWARE\COD2 SL-Options\", "w", Me.Width, Microsoft.Win32.RegistryValueKind.String)
        My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\SOFTWARE\COD2 SL-Options\", "c1w", lstServers.Columns(0).Width, Microsoft.Win32.RegistryValueKind.String)
        My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\SOFTWARE\COD2 SL-Options\", "c2w", lstServers.Columns(1).Width, Microsoft.Win32.RegistryValueKind.String)
        My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\SOFTWARE\COD2 SL-Options\", "c3w", lstServers.Columns(2).Width, Microsoft.Win32.RegistryValueKind.String)
        End
    End Sub

    Private Sub ListView1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstServers.Click
        On Error Resume Next
        lblSelServ.Text = lstServers.SelectedItems(0).Text
        txtGcom.Text = My.Application.Info.DirectoryPath & "\CoD2MP_s.exe connect " & lstServers.SelectedItems(0).SubItems(1).Text
    End Sub

    Private Sub ListView1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstServers.DoubleClick

    End Sub
    ''' <summary>
    ''' Keeps the check state in the registry. The value name is the server name. A checked server
    ''' is stored as "*checked*" followed by its address, and an unchecked one as the bare address.
    ''' getSrv reads the same prefix back to restore the check marks.
    ''' </summary>
    Private Sub lstServers_ItemCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs) Handles lstServers.ItemCheck
        If e.NewValue = CheckState.Checked Then   ' Add check mark
            My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\Software\COD2 SL", lstServers.Items(e.Index).Text, "*checked*" & lstServers.Items(e.Index).SubItems(1).Text)
        ElseIf e.NewValue = CheckState.Unchecked Then  ' Remove check
            ' The Replace only matters if the marker text has somehow reached the address column;
            ' in the usual case it writes the address unchanged.
            My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\Software\COD2 SL", lstServers.Items(e.Index).Text, lstServers.Items(e.Index).SubItems(1).Text.Replace("*checked*", ""))
        End If
    End Sub

    ''' <summary>
    ''' Enter on the list runs the same launch as the Launch button.
    ''' </summary>
    Private Sub ListView1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles lstServers.KeyDown
        If e.KeyCode = Keys.Enter Then
            Button1_Click(1, e)
        End If
    End Sub

    ''' <summary>
    ''' A right click opens menu1 at the pointer, in the list's coordinates.
    ''' </summary>
    Private Sub lstServers_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lstServers.MouseClick
        On Error Resume Next
        If e.Button = System.Windows.Forms.MouseButtons.Right Then
            menu1.Show(lstServers, e.X, e.Y)
        End If
    End Sub

    ''' <summary>
    ''' The Else branch only sets "-" and the bare executable path. The two lines after the If then
    ''' overwrite both whenever a row is selected. With no selection those two lines fail, Resume
    ''' Next skips them, and the "-" state remains.
    ''' </summary>
    Private Sub ListView1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstServers.SelectedIndexChanged
        On Error Resume Next
        ' Tests whether the first row (index 0) is one of the selected rows. Any other selection
        ' falls to the Else branch.
        If lstServers.SelectedIndices.Contains(lstServers.Items.Item(0).Index()) Then
            lblSelServ.Text = lstServers.SelectedItems(0).Text
            txtGcom.Text = My.Application.Info.DirectoryPath & "\CoD2MP_s.exe connect " & lstServers.SelectedItems(0).SubItems(1).Text
        Else
            lblSelServ.Text = "-"
            txtGcom.Text = My.Application.Info.DirectoryPath & "\CoD2MP_s.exe"
        End If
        lblSelServ.Text = lstServers.SelectedItems(0).Text
        txtGcom.Text = My.Application.Info.DirectoryPath & "\CoD2MP_s.exe connect " & lstServers.SelectedItems(0).SubItems(1).Text
    End Sub

    ''' <summary>
    ''' Starts the game, and when the options allow it, also starts the dialog clicker and the close
    ''' countdown. Its defaults are "True", so a missing option counts as enabled. The registry path
    ''' differs from Load's only in letter case, and registry key names ignore case.
    ''' </summary>
    Public Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLaunch.Click
        kv1 = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\Software\COD2 SL-Options\", "1PN", "True")
        kv3 = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\Software\COD2 SL-Options\", "3AE", "True")
        kv4 = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\Software\COD2 SL-Options\", "4CS", "True")
        On Error Resume Next
        ' With no selection this line fails and SelInd stays 0. The If condition below then fails
        ' too, and under Resume Next an error inside an If condition carries on into its Then
        ' block, so "no selection" reaches the prompt. With a selected row the condition is False,
        ' and the Else branch runs the prepared command.
        Dim SelInd As Integer = lstServers.SelectedItems(0).Index
        If SelInd <= 0 And Not lstServers.SelectedItems(0).Selected Then
            If MsgBox("No Server Selected. Launch COD2 Multiplayer?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo, "No Server Selected") = MsgBoxResult.Yes Then
                ' Starts the game with no connect argument. Shell returns without waiting for the
                ' game to exit.
                Shell(My.Application.Info.DirectoryPath & "\CoD2MP_s.exe", AppWinStyle.MinimizedFocus)
                ' In a single-line If, everything after Then belongs to it, so this inner kv3 test
                ' only runs when kv1 is "True". The next line covers kv3 on its own and also sets
                ' the countdown to 3.
                If kv1 = "True" Then tmrPressNO.Enabled = True : If kv3 = "True" Then tmrCOUNT.Enabled = True
                If kv3 = "True" Then tmrCOUNT.Enabled = True : count = 3
            End If
        Else
            ' txtGcom holds the command that the click and selection handlers built, so what is
            ' typed or shown there is exactly what gets run.
            Shell(txtGcom.Text, AppWinStyle.MinimizedFocus)
            If kv1 = "True" Then tmrPressNO.Enabled = True : If kv3 = "True" Then tmrCOUNT.Enabled = True
            If kv3 = "True" Then tmrCOUNT.Enabled = True : count = 3
        End If
    End Sub

    ''' <summary>
    ''' Polled while tmrPressNO is enabled. It looks for the game's "Set Optimal Settings?" dialog,
    ''' which has the class "#32770", and its "&amp;No" button. The ampersand marks the button's
    ''' access key. If either window is missing, the tick exits and the next tick tries again.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrPressNO.Tick
        On Error Resume Next
        Dim MyHwnd, bHwnd As IntPtr
        'Find the window by supplying the exact title text
        MyHwnd = FindWindow("#32770", "Set Optimal Settings?")
        'Now, find the "No" button by giving the parent
        'window handle and the button caption (&No)
        bHwnd = FindWindowEx(MyHwnd, IntPtr.Zero, _
        "Button", "&No")
        'If either handle is zeroed, then there is an error
        If MyHwnd.Equals(IntPtr.Zero) Then Exit Sub
        ' When both handles are found, three messages are sent to the button through SendMessage,
        ' and then the dialog and the game window are brought forward by title. AppActivate errors
        ' when no window has that title, and Resume Next passes over them.
        If bHwnd.Equals(IntPtr.Zero) Then Exit Sub
        SendMessage(CInt(bHwnd), 513, _
         0, CStr(CInt(IntPtr.Zero)))
        SendMessage(CInt(bHwnd), 514, _
         0, CStr(CInt(IntPtr.Zero)))
        SendMessage(CInt(bHwnd), 243, _
         1, CStr(CInt(IntPtr.Zero)))
        AppActivate("Set Optimal Settings?")
        AppActivate("Call of Duty 2 Multiplayer")
        ' Each tick that reaches this point restarts the close countdown at 3, so the application
        ' does not close while the dialog is still being handled.
        count = 3
    End Sub

    ''' <summary>
    ''' Ends the process right away, without the layout save that btnExit does.
    ''' </summary>
    Private Sub Timer2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        End
    End Sub

    ''' <summary>
    ''' Counts down in the title bar, one step per tick. From count 3 the title shows 3, 2, 1 and
    ''' then 0. On the next tick the title text matches (ignoring case, under Option Compare Text),
    ''' and the form exits through Button2_Click, so five ticks pass in all.
    ''' </summary>
    Private Sub tmrCOUNT_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrCOUNT.Tick
        If Me.Text = "App will close in 0 seconds..." Then
            Button2_Click(0, e)
        Else
            Me.Text = "App will close in " & count & " seconds..."
            count = count - 1
        End If
    End Sub

    ''' <summary>
    ''' Keeps a minimum size of 248 by 480 while the window is in its normal state. Minimizing and
    ''' maximizing are left alone.
    ''' </summary>
    Private Sub frmMain_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        If Me.WindowState = FormWindowState.Normal Then
            If Me.Height < 248 Then Me.Height = 248
            If Me.Width < 480 Then Me.Width = 480
        End If
    End Sub

    ''' <summary>
    ''' Exits through the same path as btnExit, so the window layout is saved.
    ''' </summary>
    Private Sub tmrend_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrend.Tick
        Button2_Click(0, e)
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEdit.Click
        frmServerEditor.Show()
    End Sub

    ''' <summary>
    ''' Rebuilds the list from the registry. Each value under HKLM\SOFTWARE\COD2 SL becomes one row:
    ''' the value name goes in column 0 and the value data in column 1. A "*checked*" prefix is
    ''' stripped and turns the row's check mark on. Column 2 starts empty and holds the status text
    ''' later.
    ''' </summary>
    Public Sub getSrv()
        lstServers.Items.Clear()
        Dim cvalue As Boolean
        Dim Key As Microsoft.Win32.RegistryKey
        cvalue = False

        ' Only tests whether the key exists. The key is opened and closed again, and cvalue
        ' records the result.
        Try
            Key = My.Computer.Registry.LocalMachine.OpenSubKey("SOFTWARE\COD2 SL")
            If Not Key Is Nothing Then
                cvalue = True
                Key.Close()
            End If
        Finally
            My.Computer.Registry.LocalMachine.Close()
        End Try

        If cvalue = False Then
            ' Creates the key on first use, so the OpenSubKey below finds it.
            Microsoft.Win32.Registry.LocalMachine.CreateSubKey("SOFTWARE\COD2 SL").Close()
        End If

        Dim SubKey As Microsoft.Win32.RegistryKey
        SubKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("SOFTWARE\COD2 SL")
        Dim aNames As String() = SubKey.GetValueNames
        Dim aNames_Index As Object
        Dim itm As ListViewItem
        Dim Thevalue As String
        ' With no values, GetValueNames returns an empty array. UBound is then -1 and the loop
        ' adds no rows.
        For aNames_Index = LBound(aNames) To UBound(aNames)
            itm = lstServers.Items.Add(aNames(aNames_Index))
            ' "Default Value" is returned only when the named value is not there. Since the names
            ' come from GetValueNames just above, each name is normally present.
            Thevalue = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\COD2 SL", aNames(aNames_Index), "Default Value")
            If Thevalue.StartsWith("*checked*") Then
                itm.SubItems.Add(Thevalue.Replace("*checked*", ""))
                itm.Checked = True
            Else
                itm.SubItems.Add(Thevalue)
            End If

            itm.SubItems.Add("")

        Next
        SubKey.Close()
        Microsoft.Win32.Registry.LocalMachine.Close()
    End Sub

    ''' <summary>
    ''' Opens the info form for the selected server. btnServInfo is disabled at the start and stays
    ''' disabled on success; in the shown code, tmrBtns' tick is what enables it again. With no
    ''' selection, the If condition errors and enters its block under Resume Next, so the user sees
    ''' the error and the button is re-enabled.
    ''' </summary>
    Public Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnServInfo.Click
        btnServInfo.Enabled = False

        On Error Resume Next
        PortFA.Text = ""
        Dim SelInd As Integer = lstServers.SelectedItems(0).Index
        If SelInd <= 0 And Not lstServers.SelectedItems(0).Selected Then
            MsgBox("No Server Selected!", MsgBoxStyle.Critical, "Error")
            btnServInfo.Enabled = True
            Exit Sub
        End If
        Dim i As Integer
        For i = lstServers.SelectedItems(0).SubItems(1).Text.Length - 5 To lstServers.SelectedItems(0).SubItems(1).Text.Length - 1
            PortFA.Text = PortFA.Text & lstServers.SelectedItems(0).SubItems(1).Text(i)
        Next
        ipFA.Text = lstServers.SelectedItems(0).SubItems(1).Text.Replace(":" & PortFA.Text, "")
        frmServerInfo.Show()
        ' The title shows the row's position as [index+1/total], for example "[3/10]" for the
        ' third of ten rows, followed by the server name.
        frmServerInfo.Text = "Server Info: [" & lstServers.SelectedItems(0).Index + 1 & "/" & lstServers.Items.Count & "] " & lstServers.SelectedItems(0).Text
        ' Called after Show, so the info form already exists and is visible when its Button1_Click
        ' runs.
        frmServerInfo.Button1_Click(0, e)
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRfrsh.Click
        ' Opens the status menu 2 pixels right and 3 down from the Refresh button's corner.
        menuSrvs.Show(btnRfrsh, 2, 3)
    End Sub

    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Label3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblAbout1.Click

    End Sub

    ''' <summary>
    ''' lblAbout1 and lblAbout2 take turns being visible as the pointer enters and leaves, so the
    ''' pair acts as a hover effect over the same spot. Clicking the visible lblAbout2 opens
    ''' frmAbout.
    ''' </summary>
    Private Sub Label3_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblAbout1.MouseLeave
        lblAbout1.Visible = False
        lblAbout2.Visible = True
        lblAbout2.BorderStyle = BorderStyle.None
    End Sub

    Private Sub Label3_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lblAbout1.MouseMove
        ' Lines lblAbout2 up with lblAbout1 before showing it, so the swap does not visibly move
        ' the label.
        lblAbout2.Top = lblAbout1.Top : lblAbout2.Left = lblAbout1.Left
        lblAbout1.Visible = False
        lblAbout2.Visible = True
    End Sub

    Private Sub Label4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblAbout2.Click
        frmAbout.Show()
    End Sub

    Private Sub Label4_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lblAbout2.MouseDown
        ' The 3D border shows a pressed look while the mouse button is down. MouseUp and
        ' MouseLeave clear it again.
        lblAbout2.BorderStyle = BorderStyle.Fixed3D
    End Sub

    Private Sub Label4_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblAbout2.MouseLeave
        lblAbout1.Visible = True
        lblAbout2.Visible = False
        lblAbout2.BorderStyle = BorderStyle.None
    End Sub

    Private Sub Label4_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lblAbout2.MouseUp
        lblAbout2.BorderStyle = BorderStyle.None
    End Sub
    ''' <summary>
    ''' Switches the title between two fixed texts, so it alternates on each tick.
    ''' </summary>
    Private Sub tmrUpNOt_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If Me.Text = "COD2 Server Manager by XYZ..." Then
            Me.Text = "New Version Available. Press " & Chr(34) & "Update Check" & Chr(34) & " to update..."
        Else
            Me.Text = "COD2 Server Manager by XYZ..."
        End If

    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOpt.Click
        frmOptions.Show()
    End Sub

    ''' <summary>
    ''' A one-shot timer. The first tick re-enables the main buttons and, if the info form is open,
    ''' its navigation and refresh buttons, then switches itself off. Every status refresh path
    ''' enables it after disabling those buttons.
    ''' </summary>
    Private Sub Timer2_Tick_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrBtns.Tick
        btnRfrsh.Enabled = True
        btnServInfo.Enabled = True
        tmrBtns.Enabled = False
        If frmServerInfo.Visible Then
            frmServerInfo.btnNext.Enabled = True
            frmServerInfo.btnPrev.Enabled = True
            frmServerInfo.btnRefresh.Enabled = True
        End If
    End Sub

    Private Sub lblversion_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblversion.Click
        frmAbout.Show()
    End Sub

    ''' <summary>
    ''' Fills the list before anything reads it. When option 4CS is "True", it also runs a status
    ''' pass picked by 5CM: "1" calls GetStatusChSS, "2" calls GetStatusUnSS, and anything else
    ''' calls GetStatusSS.
    ''' </summary>
    Private Sub frmMain_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        getSrv()
        If kv4 = "True" Then
            On Error Resume Next
            ' Right after getSrv there is no selection, so this line fails and SelInd stays 0. The
            ' lines further down therefore select the first row and show its name.
            Dim SelInd As Integer = lstServers.SelectedItems(0).Index
            btnRfrsh.Enabled = False : btnServInfo.Enabled = False
            If frmServerInfo.Visible Then frmServerInfo.btnNext.Enabled = False : frmServerInfo.btnPrev.Enabled = False : frmServerInfo.btnRefresh.Enabled = False
            If kv5 = "1" Then
                GetStatusChSS()
            ElseIf kv5 = "2" Then
                GetStatusUnSS()
            Else
                GetStatusSS()
            End If
            tmrBtns.Enabled = True
            lstServers.Items(SelInd).Selected = True
            lstServers.Select()
            lblSelServ.Text = lstServers.SelectedItems(0).Text
        End If
        ' A width of 10 or less means the saved column is practically hidden, so the column is
        ' resized to fit its content. All three checks go through Columns(0).ListView, which is
        ' lstServers itself, and each one resizes the column index it tested.
        If lstServers.Columns(0).Width <= 10 Then
            lstServers.Columns(0).ListView.AutoResizeColumn(0, ColumnHeaderAutoResizeStyle.ColumnContent)
        End If
        If lstServers.Columns(1).Width <= 10 Then
            lstServers.Columns(0).ListView.AutoResizeColumn(1, ColumnHeaderAutoResizeStyle.ColumnContent)
        End If
        If lstServers.Columns(2).Width <= 10 Then
            lstServers.Columns(0).ListView.AutoResizeColumn(2, ColumnHeaderAutoResizeStyle.ColumnContent)
        End If
    End Sub

    ''' <summary>
    ''' Checks the status of the selected server only. Column 2 shows "..." while it works, then
    ''' "OK" or "OFFLINE". A server counts as OK only when GetGameInfo succeeds and returns a
    ''' non-empty server name. If the first call succeeds with an empty name, it is asked exactly
    ''' once more. A failed call means "OFFLINE" at once.
    ''' </summary>
    Private Sub GetStatusToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GetStatusToolStripMenuItem.Click

        Dim IP As Object = ""
        Dim GameServer As classGameServerResponse
        Dim Port As Object = ""
        Dim index As Object
        Dim i As Object
        index = lstServers.SelectedItems(0).Index


        ' Same port split as in Button4_Click. The last five characters become the port, and the
        ' address with ":" plus the port removed becomes the IP.
        For i = lstServers.Items.Item(index).SubItems(1).Text.Length - 5 To lstServers.Items.Item(index).SubItems(1).Text.Length - 1
            Port = Port + lstServers.Items.Item(index).SubItems(1).Text.Chars(i)
        Next

        IP = lstServers.Items.Item(index).SubItems(1).Text.Replace(":" & Port, "")
        lstServers.Items(index).SubItems(2).text = "..."
        GameServer = New classGameServerResponse
        On Error Resume Next
        If GameServer.GetGameInfo(IP, Port) Then
            If Len(GameServer.Server.Name) > 0 Then
                lstServers.Items(index).SubItems(2).text = "OK"
            Else
                If GameServer.GetGameInfo(IP, Port) Then
                    If Len(GameServer.Server.Name) > 0 Then
                        lstServers.Items(index).SubItems(2).text = "OK"
                    Else
                        lstServers.Items(index).SubItems(2).text = "OFFLINE"
                    End If
                Else
                    lstServers.Items(index).SubItems(2).text = "OFFLINE"
                End If
            End If

        Else
            lstServers.Items(index).SubItems(2).text = "OFFLINE"
        End If
        ' Blocks the UI thread for 50 milliseconds after each check.
        Threading.Thread.Sleep(50)

    End Sub

    Private Sub ServerInfoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ServerInfoToolStripMenuItem.Click
        Button4_Click(1, e)
    End Sub

    ''' <summary>
    ''' This and the other status menu handlers follow one pattern. They remember the selected row
    ''' (0 if there is none), disable the buttons that could start a second pass, run the chosen
    ''' status routine, start tmrBtns so those buttons come back, and then reselect the remembered
    ''' row.
    ''' </summary>
    Private Sub AllServersStatusToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AllServersStatusToolStripMenuItem.Click
        On Error Resume Next
        Dim SelInd As Integer = lstServers.SelectedItems(0).Index
        btnRfrsh.Enabled = False : btnServInfo.Enabled = False
        If frmServerInfo.Visible Then frmServerInfo.btnNext.Enabled = False : frmServerInfo.btnPrev.Enabled = False : frmServerInfo.btnRefresh.Enabled = False
        GetStatusSS()
        tmrBtns.Enabled = True
        lstServers.Items(SelInd).Selected = True
        lstServers.Select()
        lblSelServ.Text = lstServers.SelectedItems(0).Text
    End Sub

    Private Sub ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Button1_Click(1, e)
    End Sub

    Private Sub JoinServerToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles JoinServerToolStripMenuItem.Click
        Button1_Click(1, e)
    End Sub

    ''' <summary>
    ''' Same pattern as above, but it calls GetStatusUnSS, the same routine Shown uses when 5CM is
    ''' "2".
    ''' </summary>
    Private Sub UncheckedServersStatus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UncheckedServersStatus.Click
        On Error Resume Next
        Dim SelInd As Integer = lstServers.SelectedItems(0).Index
        btnRfrsh.Enabled = False : btnServInfo.Enabled = False
        If frmServerInfo.Visible Then frmServerInfo.btnNext.Enabled = False : frmServerInfo.btnPrev.Enabled = False : frmServerInfo.btnRefresh.Enabled = False
        GetStatusUnSS()
        tmrBtns.Enabled = True
        lstServers.Items(SelInd).Selected = True
        lstServers.Select()
        lblSelServ.Text = lstServers.SelectedItems(0).Text
    End Sub

    ''' <summary>
    ''' Same pattern as above, but it calls GetStatusChSS, the same routine Shown uses when 5CM is
    ''' "1".
    ''' </summary>
    Private Sub CheckedServersStatus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckedServersStatus.Click
        On Error Resume Next
        Dim SelInd As Integer = lstServers.SelectedItems(0).Index
        btnRfrsh.Enabled = False : btnServInfo.Enabled = False
        If frmServerInfo.Visible Then frmServerInfo.btnNext.Enabled = False : frmServerInfo.btnPrev.Enabled = False : frmServerInfo.btnRefresh.Enabled = False
        GetStatusChSS()
        tmrBtns.Enabled = True
        lstServers.Items(SelInd).Selected = True
        lstServers.Select()
        lblSelServ.Text = lstServers.SelectedItems(0).Text
    End Sub

    Private Sub ServersStatus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ServersStatus.Click

    End Sub

    ''' <summary>
    ''' Same as AllServersStatusToolStripMenuItem_Click, bound to a second menu item.
    ''' </summary>
    Private Sub AllServeraToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AllServeraToolStripMenuItem.Click
        On Error Resume Next
        Dim SelInd As Integer = lstServers.SelectedItems(0).Index
        btnRfrsh.Enabled = False : btnServInfo.Enabled = False
        If frmServerInfo.Visible Then frmServerInfo.btnNext.Enabled = False : frmServerInfo.btnPrev.Enabled = False : frmServerInfo.btnRefresh.Enabled = False
        GetStatusSS()
        tmrBtns.Enabled = True
        lstServers.Items(SelInd).Selected = True
        lstServers.Select()
        lblSelServ.Text = lstServers.SelectedItems(0).Text
    End Sub

    ''' <summary>
    ''' Same as UncheckedServersStatus_Click, bound to a second menu item.
    ''' </summary>
    Private Sub UncheckedServersToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UncheckedServersToolStripMenuItem.Click
        On Error Resume Next
        Dim SelInd As Integer = lstServers.SelectedItems(0).Index
        btnRfrsh.Enabled = False : btnServInfo.Enabled = False
        If frmServerInfo.Visible Then frmServerInfo.btnNext.Enabled = False : frmServerInfo.btnPrev.Enabled = False : frmServerInfo.btnRefresh.Enabled = False
        GetStatusUnSS()
        tmrBtns.Enabled = True
        lstServers.Items(SelInd).Selected = True
        lstServers.Select()
        lblSelServ.Text = lstServers.SelectedItems(0).Text
    End Sub

    ''' <summary>
    ''' Same as CheckedServersStatus_Click, bound to a second menu item.
    ''' </summary>
    Private Sub CheckedServersToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckedServersToolStripMenuItem.Click
        On Error Resume Next
        Dim SelInd As Integer = lstServers.SelectedItems(0).Index
        btnRfrsh.Enabled = False : btnServInfo.Enabled = False
        If frmServerInfo.Visible Then frmServerInfo.btnNext.Enabled = False : frmServerInfo.btnPrev.Enabled = False : frmServerInfo.btnRefresh.Enabled = False
        GetStatusChSS()
        tmrBtns.Enabled = True
        lstServers.Items(SelInd).Selected = True
        lstServers.Select()
        lblSelServ.Text = lstServers.SelectedItems(0).Text
    End Sub

    Private Sub CancelToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CancelToolStripMenuItem.Click
        menuSrvs.Hide()
    End Sub

    ''' <summary>
    ''' Checks every row. Each change goes through lstServers_ItemCheck, which stores the
    ''' "*checked*" form of that server in the registry.
    ''' </summary>
    Private Sub AToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AToolStripMenuItem.Click
        Dim x As Object
        For x = 0 To lstServers.Items.Count - 1
            lstServers.Items(x).checked = True
        Next
    End Sub

    ''' <summary>
    ''' Unchecks every row. lstServers_ItemCheck then stores each server as its bare address.
    ''' </summary>
    Private Sub NoneToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NoneToolStripMenuItem.Click
        Dim x As Object
        For x = 0 To lstServers.Items.Count - 1
            lstServers.Items(x).checked = False
        Next
    End Sub

    ''' <summary>
    ''' Does the same work as GetStatusToolStripMenuItem_Click. The difference is that it first
    ''' stops with an error message when no row is selected, before any index is read.
    ''' </summary>
    Private Sub SelectedServerToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SelectedServerToolStripMenuItem.Click
        Dim i, index As Object
        Dim IP As Object = ""
        Dim GameServer As classGameServerResponse
        Dim Port As Object = ""
        If lstServers.SelectedItems.Count = 0 Then MsgBox("No Server Selected!", MsgBoxStyle.Critical, "Error") : Exit Sub
        index = lstServers.SelectedItems(0).Index


        ' The port is the last five characters of the address, as in the other status and info
        ' handlers.
        For i = lstServers.Items.Item(index).SubItems(1).Text.Length - 5 To lstServers.Items.Item(index).SubItems(1).Text.Length - 1
            Port = Port + lstServers.Items.Item(index).SubItems(1).Text.Chars(i)
        Next

        IP = lstServers.Items.Item(index).SubItems(1).Text.Replace(":" & Port, "")
        lstServers.Items(index).SubItems(2).text = "..."
        GameServer = New classGameServerResponse
        On Error Resume Next
        ' A successful call with an empty server name gets one retry. Any failure, or a second
        ' empty name, shows "OFFLINE".
        If GameServer.GetGameInfo(IP, Port) Then
            If Len(GameServer.Server.Name) > 0 Then
                lstServers.Items(index).SubItems(2).text = "OK"
            Else
                If GameServer.GetGameInfo(IP, Port) Then
                    If Len(GameServer.Server.Name) > 0 Then
                        lstServers.Items(index).SubItems(2).text = "OK"
                    Else
                        lstServers.Items(index).SubItems(2).text = "OFFLINE"
                    End If
                Else
                    lstServers.Items(index).SubItems(2).text = "OFFLINE"
                End If
            End If

        Else
            lstServers.Items(index).SubItems(2).text = "OFFLINE"
        End If
        Threading.Thread.Sleep(50)
    End Sub

End Class
