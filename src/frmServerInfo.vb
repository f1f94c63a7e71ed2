' Shows a detail panel for one game server picked in the main form. A refresh queries the server
' at the main form's IP and port, fills the text boxes with its settings, lists its players with
' color codes stripped, and sorts the list by the mode named in cmbSrt. The refresh, next and
' previous buttons, and the main form's server-info button, stay disabled until tmrBtns ticks
' once. Next and previous move the selection in frmMain.lstServers and hand the query back to the
' main form. Option Compare Text makes every = comparison on strings here case-insensitive, so
' "name" matches "NAME" and "Q" matches "q".
Option Compare Text
Option Strict Off
Imports System.Threading
Imports Microsoft.Win32
Imports System.io
Public Class frmServerInfo
    Private Sub frmServerInfo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
    ''' <summary>
    ''' Removes the two-character codes ^0 through ^9, repeating whole passes until none is left,
    ''' because a removal can join characters into a new code. Example: "^^11" loses its inner "^1"
    ''' in the first pass and becomes "^1", which the second pass removes, giving an empty string.
    ''' Text such as "^a" or a lone "^" is kept.
    ''' </summary>
    Public Function StripCol(ByVal txtToStrip As String) As String
        On Error Resume Next
        Dim where As Integer
        Dim counter As Integer
        Dim numToFind As Integer
        counter = 0
        While (counter <> 1)
            numToFind = 0
            Do Until numToFind >= 10
                If txtToStrip.Contains("^" & numToFind) = True Then
                    txtToStrip = txtToStrip.Replace("^" & numToFind, "")
                End If
                numToFind = numToFind + 1
            Loop
            ' Any code that is still present runs the replace pass again.
            counter = 1
            where = 0
            Do Until where >= 10
                If txtToStrip.Contains("^" & where) = True Then
                    counter = 0
                End If
                where = where + 1
            Loop
            If counter = 1 Then
                Exit While
            End If
        End While
        Return txtToStrip
    End Function
    ''' <summary>
    ''' Handles the refresh button. Controls that can start another query are disabled first, and
    ''' only tmrBtns.Tick re-enables them, so every path through this method ends by starting the
    ''' timer. A failed query and a reply with an empty server name both show "Server Offline!" with
    ''' blank fields.
    ''' </summary>
    Public Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefresh.Click
        frmMain.btnServInfo.Enabled = False
        btnRefresh.Enabled = False
        btnNext.Enabled = False
        btnPrev.Enabled = False
        Dim GameServer As New classGameServerResponse
        ' GetGameInfo reports success through its Boolean result; the Server and Players members
        ' of GameServer are read only after it returns True.
        If GameServer.GetGameInfo(frmMain.ipFA.Text, CInt(frmMain.PortFA.Text)) Then
            ' The ping shown comes from frmMain.txtPing and is written over Server.ping before
            ' display.
            GameServer.Server.ping = frmMain.txtPing.Text
            txtIPa.Text = GameServer.Server.IP
            ' An empty name is treated like no reply and takes the offline branch.
            If Len(GameServer.Server.Name) > 0 Then
                txtname.Text = StripCol(GameServer.Server.Name)
                txtPing.Text = GameServer.Server.ping
                txtSV.Text = GameServer.Server.shortversion
                txtPlayers.Text = GameServer.Server.Activeplayers & "/" & GameServer.Server.MaxPlayers
                ' Game type and map are shown in upper case, so "ctf" and "mp_x" give "CTF/MP_X".
                txtMAP.Text = (GameServer.Server.GameType.ToUpper) & "/" & (GameServer.Server.Map.ToUpper)
                If GameServer.Server.Password = True Then
                    txtPass.Text = "YES"
                Else
                    txtPass.Text = "NO"
                End If
                If GameServer.Server.punkbuster = "1" Then
                    txtPunkbuster.Text = "YES"
                Else
                    txtPunkbuster.Text = "NO"
                End If
                If GameServer.Server.killcam = "1" Then
                    txtKillCam.Text = "YES"
                Else
                    txtKillCam.Text = "NO"
                End If
                ' Codes 0 to 3 map to OFF, ON, REFLECT and SHARED; any other value leaves txtFF
                ' with its text from the previous refresh.
                If GameServer.Server.friendlyfire = "1" Then
                    txtFF.Text = "ON"
                End If
                If GameServer.Server.friendlyfire = "0" Then
                    txtFF.Text = "OFF"
                End If
                If GameServer.Server.friendlyfire = "2" Then
                    txtFF.Text = "REFLECT"
                End If
                If GameServer.Server.friendlyfire = "3" Then
                    txtFF.Text = "SHARED"
                End If
                ' Example: minping 20 and maxping 150 display as "20ms/150ms".
                txtLMPing.Text = GameServer.Server.minping & "ms" & "/" & GameServer.Server.maxping & "ms"
                ' The player list is rebuilt on each refresh: stripped name in column 0, frags in
                ' column 1 and ping in column 2.
                ListView1.Items.Clear()
                Dim listItem As ListViewItem
                For Each ply As classPlayer In GameServer.Players
                    listItem = ListView1.Items.Add(StripCol(ply.Name))
                    listItem.SubItems.Add(ply.Frags)
                    listItem.SubItems.Add(ply.Ping)
                Next
            Else
                ListView1.Items.Clear()
                txtname.Text = "Server Offline!"
                txtPing.Text = ""
                txtSV.Text = ""
                txtPlayers.Text = ""
                txtMAP.Text = ""
                txtPass.Text = ""
                txtPunkbuster.Text = ""
                txtKillCam.Text = ""
                txtFF.Text = ""
                txtLMPing.Text = ""
            End If
            ' Re-adding items discards any earlier order, so the mode in cmbSrt is applied again;
            ' any other text leaves players in the order they were added. FRAGS sorts by name
            ' first and then by column 1 descending, the same two steps the column click and
            ' cmbSrt handlers use.
            If cmbSrt.Text = "NAME" Then
                ListView1.ListViewItemSorter = New ClassSorter.ListViewComparer(0, SortOrder.Ascending)
                ListView1.Sort()
            ElseIf cmbSrt.Text = "FRAGS" Then
                ListView1.ListViewItemSorter = New ClassSorter.ListViewComparer(0, SortOrder.Ascending)
                ListView1.Sort()
                ListView1.ListViewItemSorter = New ClassSorter.ListViewComparer(1, SortOrder.Descending)
                ListView1.Sort()
            End If
        Else
            ListView1.Items.Clear()
            txtname.Text = "Server Offline!"
            txtPing.Text = ""
            txtSV.Text = ""
            txtPlayers.Text = ""
            txtMAP.Text = ""
            txtPass.Text = ""
            txtPunkbuster.Text = ""
            txtKillCam.Text = ""
            txtFF.Text = ""
            txtLMPing.Text = ""
        End If
        ' The buttons disabled at the start come back on the first tick of tmrBtns.
        tmrBtns.Enabled = True
        Thread.Sleep(10)
    End Sub

    ''' <summary>
    ''' Handles btnClose. Its text, q or p, selects the layout: q shows the sort controls and player
    ''' list at height 531, p hides them at height 248, and the text flips each time. The form is
    ''' closed after either switch.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        If btnClose.Text = "q" Then
            Label11.Visible = True
            Label13.Visible = True
            cmbSrt.Visible = True
            ListView1.Visible = True
            Me.Height = 531
            btnClose.Text = "p"
        ElseIf btnClose.Text = "p" Then
            Label11.Visible = False
            Label13.Visible = False
            cmbSrt.Visible = False
            ListView1.Visible = False
            Me.Height = 248
            btnClose.Text = "q"
        End If
        Me.Close()
    End Sub

    ''' <summary>
    ''' Passes the click on to the main form's Button1_Click, with 1 as the sender.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLaunch.Click
        frmMain.Button1_Click(1, e)
    End Sub

    ''' <summary>
    ''' If nothing is selected, index stays 0 and the first server is selected. Past the last item,
    ''' the out-of-range error is skipped and the current server is queried again.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNext.Click
        On Error Resume Next
        Dim index As Integer
        ' Example: with item 3 selected, index is 4, and item 4 is selected before the main form
        ' is called.
        index = frmMain.lstServers.SelectedItems.Item(0).Index + 1
        frmMain.lstServers.Items.Item(index).Selected = True
        frmMain.Button4_Click(0, e)
    End Sub

    ''' <summary>
    ''' If nothing is selected, index stays 0 and the first server is selected. At the first item,
    ''' index -1 raises an error that is skipped, and the current server is queried again.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrev.Click
        On Error Resume Next
        Dim index As Integer
        ' Example: with item 3 selected, index is 2.
        index = frmMain.lstServers.SelectedItems.Item(0).Index - 1
        frmMain.lstServers.Items.Item(index).Selected = True
        frmMain.Button4_Click(0, e)
    End Sub
    ''' <summary>
    ''' Clicking the name or frags column sorts the list and writes the mode into cmbSrt; other
    ''' columns do nothing. Setting cmbSrt.Text to a different value raises cmbSrt_TextChanged,
    ''' which sorts again by the same mode.
    ''' </summary>
    Public Sub ListView1_ColumnClick(ByVal sender As Object, ByVal e As ColumnClickEventArgs) Handles ListView1.ColumnClick
        If e.Column = 0 Then
            ListView1.ListViewItemSorter = New ClassSorter.ListViewComparer(0, SortOrder.Ascending)
            ListView1.Sort()
            cmbSrt.Text = "NAME"
        ElseIf e.Column = 1 Then
            cmbSrt.Text = "FRAGS"
            ListView1.ListViewItemSorter = New ClassSorter.ListViewComparer(0, SortOrder.Ascending)
            ListView1.Sort()
            ListView1.ListViewItemSorter = New ClassSorter.ListViewComparer(1, SortOrder.Descending)
            ListView1.Sort()
        End If
    End Sub

    ''' <summary>
    ''' Runs once per refresh: it re-enables the buttons Button1_Click turned off, then stops
    ''' itself, so the next refresh must start it again.
    ''' </summary>
    Private Sub Timer3_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrBtns.Tick
        On Error Resume Next
        btnRefresh.Enabled = True
        btnNext.Enabled = True
        btnPrev.Enabled = True
        frmMain.btnServInfo.Enabled = True
        tmrBtns.Enabled = False
    End Sub

    Private Sub ListView1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListView1.SelectedIndexChanged

    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbSrt.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Typing or picking NAME or FRAGS re-sorts the current list; other text leaves it unchanged.
    ''' </summary>
    Private Sub cmbSrt_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbSrt.TextChanged
        If cmbSrt.Text = "NAME" Then
            ListView1.ListViewItemSorter = New ClassSorter.ListViewComparer(0, SortOrder.Ascending)
            ListView1.Sort()
        ElseIf cmbSrt.Text = "FRAGS" Then
            ListView1.ListViewItemSorter = New ClassSorter.ListViewComparer(0, SortOrder.Ascending)
            ListView1.Sort()
            ListView1.ListViewItemSorter = New ClassSorter.ListViewComparer(1, SortOrder.Descending)
            ListView1.Sort()
        End If
    End Sub

    Private Sub frmServerInfo_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown

    End Sub
End Class
