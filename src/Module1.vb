' Probes the game servers listed in frmMain.lstServers and writes each one's status into the
' list's third column, and also holds a quote-stripping helper and a Win32 SendMessage declaration
' with button-message constants. The three GetStatus routines share one pattern: lock the list,
' mark the target rows with "...", split each row's second column into host and port, query it
' through classGameServerResponse, then unlock the list. They differ only in which rows they take:
' all rows, unchecked rows, or checked rows.
Option Compare Text

Module Module1

    'API Function Calls
    Declare Function SendMessage Lib "user32" Alias "SendMessageA" _
             (ByVal hwnd As Integer, _
              ByVal wMsg As Integer, _
              ByVal wParam As Integer, _
              ByVal lParam As String) As Integer
    ''' <summary>
    ''' Standard Windows message codes for the button pushed state and left-button down and up, for
    ''' use with SendMessage.
    ''' </summary>
    Public Const BM_SETSTATE = &HF3
    Public Const WM_LBUTTONUP = &H202
    Public Const WM_LBUTTONDOWN = &H201

    ''' <summary>
    ''' Drops characters from the front until the first character is a quote, then removes every
    ''' quote. For example, ab"c" becomes c.
    ''' </summary>
    Function StripNUM(ByVal txtToStrip As String) As String
        ' A string with no quote at all is emptied completely by the loop, so for example abc
        ' returns an empty string.
        On Error Resume Next
        ' Testing the length first keeps Chars(0) from being read on an empty string.
        Do Until txtToStrip.Length = 0 OrElse txtToStrip.Chars(0) = """"
            txtToStrip = txtToStrip.Remove(0, 1)
        Loop
        If txtToStrip.Contains("""") Then
            txtToStrip = txtToStrip.Replace("""", "")
        End If
        Return txtToStrip
    End Function

    Sub GetStatusSS()
        frmMain.lblSelServ.Text = "Checking All Servers..."
        ' The list stays disabled until the last server is probed, so rows can't be changed while
        ' the loop indexes them.
        frmMain.lstServers.Enabled = False
        ' Every row is marked pending before any probe starts, so rows still waiting are visible
        ' while earlier ones are answered.
        For i As Object = 0 To frmMain.lstServers.Items.Count - 1
            frmMain.lstServers.Items(i).SubItems(2).Text = "..."
        Next
        For check As Object = 0 To frmMain.lstServers.Items.Count - 1
            Dim IP As Object = ""
            Dim Port As Object = ""

            For i As Object = frmMain.lstServers.Items(check).SubItems(1).Text.Length - 5 To frmMain.lstServers.Items(check).SubItems(1).Text.Length - 1
                Port += frmMain.lstServers.Items(check).SubItems(1).Text.Chars(i)
            Next
            IP = frmMain.lstServers.Items(check).SubItems(1).Text.Replace(":" & Port, "")

            Dim objGameInfo As New classGameServerResponse
            ' From here until the routine ends, including later loop passes, a failing probe or
            ' CInt does not stop the routine; it carries on at the next statement.
            On Error Resume Next
            ' A server counts as OK only when the query succeeds and returns a non-empty name. A
            ' success with an empty name earns exactly one retry, and anything else is OFFLINE.
            If objGameInfo.GetGameInfo(IP, (CInt(Port))) = True Then
                If Len(objGameInfo.Server.Name) > 0 Then
                    frmMain.lstServers.Items(check).SubItems(2).text = "OK"
                Else
                    If objGameInfo.GetGameInfo(IP, (CInt(Port))) = True Then
                        If Len(objGameInfo.Server.Name) > 0 Then
                            frmMain.lstServers.Items(check).SubItems(2).text = "OK"
                        Else
                            frmMain.lstServers.Items(check).SubItems(2).text = "OFFLINE"
                        End If
                    Else
                        frmMain.lstServers.Items(check).SubItems(2).text = "OFFLINE"
                    End If
                End If
            Else
                frmMain.lstServers.Items(check).SubItems(2).text = "OFFLINE"
            End If

            ' Waits 50 ms between servers, on the calling thread, so probes are sent one after
            ' another.
            System.Threading.Thread.Sleep(50)
        Next
        ' Resets the label and re-enables the list only after every row has been handled.
        frmMain.lblSelServ.Text = "-"
        frmMain.lstServers.Enabled = True
    End Sub

    Sub GetStatusUnSS()
        frmMain.lblSelServ.Text = "Checking Unchecked Servers..."
        frmMain.lstServers.Enabled = False
        For i As Object = 0 To frmMain.lstServers.Items.Count - 1
            ' Only unchecked rows are reset to pending; checked rows keep their last status.
            If frmMain.lstServers.Items(i).checked = False Then
                frmMain.lstServers.Items(i).SubItems(2).Text = "..."
            End If
        Next
        For check As Object = 0 To frmMain.lstServers.Items.Count - 1
            ' Checked rows are skipped entirely, including the pause, so the time taken grows only
            ' with the number of unchecked rows.
            If frmMain.lstServers.Items(check).checked = False Then
                Dim IP As Object = ""
                Dim Port As Object = ""

                ' Same five-character port rule as in GetStatusSS.
                For i As Object = frmMain.lstServers.Items(check).SubItems(1).Text.Length - 5 To frmMain.lstServers.Items(check).SubItems(1).Text.Length - 1
                    Port += frmMain.lstServers.Items(check).SubItems(1).Text.Chars(i)
                Next
                IP = frmMain.lstServers.Items(check).SubItems(1).Text.Replace(":" & Port, "")

                Dim objGameInfo As New classGameServerResponse
                On Error Resume Next
                ' Same OK, single retry, and OFFLINE rule as in GetStatusSS.
                If objGameInfo.GetGameInfo(IP, (CInt(Port))) = True Then
                    If Len(objGameInfo.Server.Name) > 0 Then
                        frmMain.lstServers.Items(check).SubItems(2).text = "OK"
                    Else
                        If objGameInfo.GetGameInfo(IP, (CInt(Port))) = True Then
                            If Len(objGameInfo.Server.Name) > 0 Then
                                frmMain.lstServers.Items(check).SubItems(2).text = "OK"
                            Else
                                frmMain.lstServers.Items(check).SubItems(2).text = "OFFLINE"
                            End If
                        Else
                            frmMain.lstServers.Items(check).SubItems(2).text = "OFFLINE"
                        End If
                    End If
                Else
                    frmMain.lstServers.Items(check).SubItems(2).text = "OFFLINE"
                End If
                System.Threading.Thread.Sleep(50)
            End If
        Next
        frmMain.lblSelServ.Text = "-"
        frmMain.lstServers.Enabled = True
    End Sub

    Sub GetStatusChSS()
        frmMain.lblSelServ.Text = "Checking Checked Servers..."
        frmMain.lstServers.Enabled = False
        For i As Object = 0 To frmMain.lstServers.Items.Count - 1
            ' The mirror of GetStatusUnSS: only checked rows are marked pending, probed and paused
            ' for.
            If frmMain.lstServers.Items(i).checked = True Then
                frmMain.lstServers.Items(i).SubItems(2).Text = "..."
            End If
        Next
        For check As Object = 0 To frmMain.lstServers.Items.Count - 1
            If frmMain.lstServers.Items(check).checked = True Then
                Dim IP As Object = ""
                Dim Port As Object = ""

                For i As Object = frmMain.lstServers.Items(check).SubItems(1).Text.Length - 5 To frmMain.lstServers.Items(check).SubItems(1).Text.Length - 1
                    Port += frmMain.lstServers.Items(check).SubItems(1).Text.Chars(i)
                Next
                IP = frmMain.lstServers.Items(check).SubItems(1).Text.Replace(":" & Port, "")

                Dim objGameInfo As New classGameServerResponse
                On Error Resume Next
                ' Same OK, single retry, and OFFLINE rule as in GetStatusSS.
                If objGameInfo.GetGameInfo(IP, (CInt(Port))) = True Then
                    If Len(objGameInfo.Server.Name) > 0 Then
                        frmMain.lstServers.Items(check).SubItems(2).text = "OK"
                    Else
                        If objGameInfo.GetGameInfo(IP, (CInt(Port))) = True Then
                            If Len(objGameInfo.Server.Name) > 0 Then
                                frmMain.lstServers.Items(check).SubItems(2).text = "OK"
                            Else
                                frmMain.lstServers.Items(check).SubItems(2).text = "OFFLINE"
                            End If
                        Else
                            frmMain.lstServers.Items(check).SubItems(2).text = "OFFLINE"
                        End If
                    End If
                Else
                    frmMain.lstServers.Items(check).SubItems(2).text = "OFFLINE"
                End If
                System.Threading.Thread.Sleep(50)
            End If
        Next
        frmMain.lblSelServ.Text = "-"
        frmMain.lstServers.Enabled = True
    End Sub

End Module
