' Fills the main window's tabbed views and handles their menus and buttons. The tab-change handler
' picks a refresh routine by the selected tab's caption. Each routine clears its list view and
' rebuilds it from one source: the TCP/UDP statistics structures filled by GetTcpStats and
' GetUdpStats, the text output of the systeminfo command, or the Windows Firewall profile object
' oProfile. It then auto-sizes the columns. Add, remove and edit handlers change oProfile or open
' a dialog, then call the matching refresh routine so the list matches the profile. Most routines
' swallow exceptions, so a failure leaves a view partly filled without any message.
Imports System
Imports System.Net.Sockets
Imports System.Runtime.InteropServices
Imports System.Windows.Forms
Imports System.Diagnostics
Imports System.ServiceProcess
Imports System.Security.Permissions
Imports NetFwTypeLib
Imports System.Drawing
Imports System.Security.Principal
Imports System.Text.RegularExpressions

Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebuilds lvStat from the shared TcpStats and UdpStats structures. The TCP rows come first,
    ''' then the UDP rows. Each row is a three-cell string array: label, value and an empty third
    ''' cell.
    ''' </summary>
    Private Sub stats() ' allows users to view Tcp and Udp statistics
        Cursor = Cursors.WaitCursor
        Try 'GetTcpStats() and GetUdpStats() retrieve the settings
            GetTcpStats() 'by pinvoking the appropriate win32 api
            lvStat.Items.Clear()
            lvStat.Items.Clear()
            Dim rto As String = ""
            ' Only codes 1 to 4 get a name. Any other value leaves rto empty, and the row still
            ' appears with a blank value.
            Select Case TcpStats.dwRtoAlgorithm      'view the Retransmission Time Out Algorithm
                Case 1

                    rto = "Other"
                Case 2

                    rto = "Constant Time-out"
                Case 3

                    rto = "MIL-STD-1778 Appendix B"
                Case 4

                    rto = "Van Jacobson's Algorithm"
            End Select
            lvStat.Items.Add(New ListViewItem(New String() {"Retransmission Time Out Algorithm", rto, ""}))
            lvStat.Items.Add(New ListViewItem(New String() {"RTO Min", TcpStats.dwRtoMin.ToString & " milliseconds", ""}))  'view the minimum and maximum retransmission time-out
            lvStat.Items.Add(New ListViewItem(New String() {"RTO Max", TcpStats.dwRtoMax.ToString & " milliseconds", ""}))
            lvStat.Items.Add(New ListViewItem(New String() {"Max Connections", TcpStats.dwMaxConn.ToString, ""}))
            lvStat.Items.Add(New ListViewItem(New String() {"Actively Open Connections", TcpStats.dwActiveOpens.ToString, ""}))
            lvStat.Items.Add(New ListViewItem(New String() {"Passively Open Connections", TcpStats.dwPassiveOpens.ToString, ""}))
            lvStat.Items.Add(New ListViewItem(New String() {"Failed Attempts", TcpStats.dwAttemptFails.ToString, ""}))
            lvStat.Items.Add(New ListViewItem(New String() {"Established Connections that were Reset", TcpStats.dwEstabResets.ToString, ""}))
            lvStat.Items.Add(New ListViewItem(New String() {"Current Connections", TcpStats.dwCurrEstab.ToString, ""}))
            lvStat.Items.Add(New ListViewItem(New String() {"Segments Received", TcpStats.dwInSegs.ToString, ""}))  'tcp segments received and sent
            lvStat.Items.Add(New ListViewItem(New String() {"Segments Sent", TcpStats.dwOutSegs.ToString, ""}))
            lvStat.Items.Add(New ListViewItem(New String() {"Segments Retransmitted", TcpStats.dwRetransSegs.ToString, ""}))
            lvStat.Items.Add(New ListViewItem(New String() {"Errors Received", TcpStats.dwInErrs.ToString, ""}))
            lvStat.Items.Add(New ListViewItem(New String() {"Segments Transmitted with the Reset Flag", TcpStats.dwOutRsts.ToString, ""}))
            lvStat.Items.Add(New ListViewItem(New String() {"Established Connections", TcpStats.dwNumConns.ToString, ""}))
            ' UdpStats is read only after all TCP rows are added. A failure in either call skips
            ' every row after it, because the single Catch ends the whole routine.
            GetUdpStats()
            lvStat.Items.Add(New ListViewItem(New String() {"Datagrams Received", UdpStats.dwInDatagrams.ToString, ""}))  'review the datagrams sent and received, and
            lvStat.Items.Add(New ListViewItem(New String() {"Datagrams Sent", UdpStats.dwOutDatagrams.ToString, ""}))  'view the errors that occured
            lvStat.Items.Add(New ListViewItem(New String() {"Erroneous Datagrams Received", UdpStats.dwInErrors.ToString, ""}))
            lvStat.Items.Add(New ListViewItem(New String() {"Received on Invalid Port", UdpStats.dwNoPorts.ToString, ""}))
            lvStat.Items.Add(New ListViewItem(New String() {"Entries in UDP Listener Table", UdpStats.dwNumAddrs.ToString, ""}))
            ' A width of -2 auto-sizes a column to fit its header and contents. All four indices
            ' must exist in lvStat, or the exception is swallowed after the rows are already
            ' added.
            lvStat.Columns(0).Width = -2
            lvStat.Columns(1).Width = -2
            lvStat.Columns(2).Width = -2
            lvStat.Columns(3).Width = -2
        Catch ex As Exception
        End Try
        ' This runs after the Try block whether or not it failed, because the Catch swallows every
        ' exception. The wait cursor is therefore always restored.
        Cursor = Cursors.Default

    End Sub
    ''' <summary>
    ''' Runs the systeminfo command hidden, captures its text, and turns each line into a
    ''' label/value row in lvSys. The progress bar advances as the lines are processed.
    ''' </summary>
    Private Sub systeminfo() ' display system settings
        Cursor = Cursors.WaitCursor
        Dim propertyItem As ListViewItem
        Try 'systeminfo is a command prompt command
            UpdateProgressBar.Visible = True
            ' The bar starts at 28 and rises by 2 per line. Because it only takes even values, it
            ' reaches exactly 100 after 36 lines and then stops rising.
            UpdateProgressBar.Value = 28 'this method runs systeminfo through System.Diagnostics separating the result
            Dim systeminfoProcess As Process = New Process() 'by its identifiers and returning the values in a listview
            systeminfoProcess.StartInfo.UseShellExecute = False
            systeminfoProcess.StartInfo.CreateNoWindow = True
            systeminfoProcess.StartInfo.RedirectStandardOutput = True
            systeminfoProcess.StartInfo.FileName = "systeminfo"
            systeminfoProcess.Start()
            ' Standard output is read to the end before WaitForExit. This stops the child process
            ' from blocking on a full output pipe while this code waits for it to exit.
            output = systeminfoProcess.StandardOutput.ReadToEnd
            systeminfoProcess.WaitForExit(5000)
            ' Splitting on line feeds alone leaves a trailing carriage return on each line.
            ' TrimEnd removes it inside the loop.
            rows = Split(output, Chr(10))
            lvSys.BeginUpdate()
            lvSys.Items.Clear() 'clear the display before updating it
            ' output, rows, _connectionRow and lineoflogs are class fields, not locals. The loop
            ' skips rows 0 and 1 and the last element, which is the empty text after the final
            ' line feed.
            For _connectionRow = 2 To rows.Length - 2
                rows(_connectionRow) = rows(_connectionRow).TrimEnd
                Try
                    ' A run of five or more whitespace characters separates the label from its
                    ' value. A line with no such run gives one element, so reading lineoflogs(1)
                    ' throws and that line is skipped by the inner Catch.
                    lineoflogs = Regex.Split(rows(_connectionRow), "\s{5,}")
                    ' In VB, comparing a string with Nothing is True for an empty string. An empty
                    ' second field therefore moves the first field into the value column and shows
                    ' "-" as the label.
                    If lineoflogs(1) = Nothing Then
                        lineoflogs(1) = lineoflogs(0)
                        lineoflogs(0) = "-"
                    End If
                    propertyItem = lvSys.Items.Add(lineoflogs(0))
                    propertyItem.SubItems.Add(lineoflogs(1))
                Catch ex As Exception
                End Try
                If UpdateProgressBar.Value < 100 Then
                    UpdateProgressBar.Value = UpdateProgressBar.Value + 2
                End If
            Next
            lvSys.Columns(0).Width = -2
            lvSys.Columns(1).Width = -2
            ' BeginUpdate and EndUpdate bracket all the adds so the list view repaints once. If an
            ' outer exception occurs first, EndUpdate is not reached.
            lvSys.EndUpdate()  'toggle listview to prevent flickering during update
            UpdateProgressBar.Visible = False
        Catch ex As Exception
            UpdateProgressBar.Visible = False
        End Try
        Cursor = Cursors.Default
    End Sub
    ''' <summary>
    ''' Copies the profile's settings into the Options checkboxes. It only ever sets boxes to
    ''' checked; a setting that is off leaves its box unchanged.
    ''' </summary>
    Private Sub options() 'view the settings of the firewall
        Try
            If oProfile.UnicastResponsesToMulticastBroadcastDisabled = True Then
                cbURTMBD.Checked = True
            End If
            If oProfile.RemoteAdminSettings.Enabled = True Then ' this options view is like a gui version of netsh firewall show state
                RemoteAdminBox.Checked = True
            End If
            If oProfile.NotificationsDisabled = True Then
                cbND.Checked = True
            End If
            ' Checking cbFE here raises cbFE_CheckedChanged, which writes FirewallEnabled back to
            ' the profile with the same value. cbND behaves the same way for
            ' NotificationsDisabled.
            If oProfile.FirewallEnabled = True Then
                cbFE.Checked = True
            End If
            If oProfile.ExceptionsNotAllowed = True Then
                ExceptionsNotAllowedBox.Checked = True
            End If
            If oProfile.IcmpSettings.AllowInboundEchoRequest = True Then
                cbAIER.Checked = True
            End If
            If oProfile.IcmpSettings.AllowInboundMaskRequest = True Then
                cbAIMR.Checked = True
            End If
            If oProfile.IcmpSettings.AllowInboundRouterRequest = True Then
                cbAIRR.Checked = True
            End If
            If oProfile.IcmpSettings.AllowInboundTimestampRequest = True Then
                cbAITR.Checked = True
            End If
            If oProfile.IcmpSettings.AllowOutboundDestinationUnreachable = True Then
                OutboundDestinationUnreachableBox.Checked = True
            End If
            If oProfile.IcmpSettings.AllowOutboundPacketTooBig = True Then
                OutboundPacketTooBigBox.Checked = True
            End If
            If oProfile.IcmpSettings.AllowOutboundParameterProblem = True Then
                cbAOPP.Checked = True
            End If
            If oProfile.IcmpSettings.AllowOutboundSourceQuench = True Then
                OutboundSourceQuenchBox.Checked = True
            End If
            If oProfile.IcmpSettings.AllowOutboundTimeExceeded = True Then
                cbAOTE.Checked = True
            End If
            If oProfile.IcmpSettings.AllowRedirect = True Then
                RedirectBox.Checked = True
            End If
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Rebuilds lvProg from the profile's authorized applications. Each row shows the name with its
    ''' file's small icon, the image path, the scope, the status, and the path again.
    ''' </summary>
    Public Sub Programs() 'allows the user to view the applications allowed throught the firewall
        Dim bEnabled As Boolean = True
        Try
            programIconIndex = 0
            Dim shinfo As SHFILEINFO = New SHFILEINFO()
            ' Images are cleared so that each item's image index, programIconIndex, lines up with the
            ' position of its icon in ImageList3.
            ImageList3.Images.Clear()
            lvProg.SmallImageList = ImageList3
            ' The two strings are pre-sized to the 260- and 80-character fields of the Win32
            ' SHFILEINFO structure before it is passed to the shell.
            shinfo.szDisplayName = New String(Chr(0), 260)
            shinfo.szTypeName = New String(Chr(0), 80)
            lvProg.Items.Clear()
            For Each app As INetFwAuthorizedApplication In oProfile.AuthorizedApplications
                Try
                    fName = app.ProcessImageFileName
                    ' Marshal.SizeOf passes the structure size the call expects.
                    hImgSmall = SHGetFileInfo(fName, 0, shinfo, Marshal.SizeOf(shinfo), SHGFI_ICON Or SHGFI_SMALLICON)
                    ' SHGFI_ICON makes the shell place an icon handle in shinfo.hIcon, which is
                    ' wrapped here as a managed Icon.
                    Dim myIcon As System.Drawing.Icon = System.Drawing.Icon.FromHandle(shinfo.hIcon)
                    ImageList3.Images.Add(myIcon)
                    _currentItem = lvProg.Items.Add(app.Name, programIconIndex)
                    programIconIndex += 1
                Catch ex As Exception
                    ' If loading the icon fails, a stock image is added instead. The index still
                    ' advances by one, so later rows keep their icons aligned.
                    ImageList3.Images.Add(ImageList2.Images(0))
                    _currentItem = lvProg.Items.Add(app.Name, programIconIndex)
                    programIconIndex += 1
                End Try
                _currentItem.SubItems.Add(app.ProcessImageFileName)
                ' Scope values other than these three add no cell, which moves every later cell
                ' one column to the left for that row.
                Select Case app.Scope
                    Case NET_FW_SCOPE_.NET_FW_SCOPE_ALL

                        _currentItem.SubItems.Add("*")
                    Case NET_FW_SCOPE_.NET_FW_SCOPE_LOCAL_SUBNET

                        _currentItem.SubItems.Add("LocalSubnet")
                    Case NET_FW_SCOPE_.NET_FW_SCOPE_CUSTOM

                        _currentItem.SubItems.Add(app.RemoteAddresses)
                End Select
                ' bEnabled is always True, so the second case is simply Case True. Disabled
                ' entries are tinted pink; enabled ones keep the default color.
                Select Case app.Enabled
                    Case False
                        _currentItem.SubItems.Add("Disabled")
                        _currentItem.BackColor = Color.Pink
                    Case bEnabled
                        _currentItem.SubItems.Add("Enabled")
                End Select
                ' Cell 1 holds the image path. miRemProg_Click passes that cell to
                ' AuthorizedApplications.Remove.
                _currentItem.SubItems.Add(app.ProcessImageFileName)
            Next
            lvProg.Columns(0).Width = -2
            lvProg.Columns(1).Width = -2
            lvProg.Columns(2).Width = -2
            lvProg.Columns(3).Width = -2
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Rebuilds lvPort from the profile's globally open ports. The columns are name, port number,
    ''' protocol, scope and status, with rows tinted green or pink by status.
    ''' </summary>
    Public Sub Ports() 'allows the user to view the ports that are open from within the computer
        Dim bEnabled As Boolean = True
        Try
            ' The image lists are detached, so the image index 0 given to each item shows no icon.
            lvPort.SmallImageList = Nothing
            lvPort.LargeImageList = Nothing
            lvPort.Items.Clear()
            For Each port As INetFwOpenPort In oProfile.GloballyOpenPorts
                _portItem = lvPort.Items.Add(port.Name, 0)
                _portItem.SubItems.Add(port.Port.ToString)
                ' Only TCP and UDP get a protocol cell. Any other protocol shifts the later cells
                ' left, and miRemPort_Click then matches neither protocol.
                Select Case port.Protocol
                    Case NET_FW_IP_PROTOCOL_.NET_FW_IP_PROTOCOL_TCP
                        _portItem.SubItems.Add("TCP")
                    Case NET_FW_IP_PROTOCOL_.NET_FW_IP_PROTOCOL_UDP
                        _portItem.SubItems.Add("UDP")
                End Select
                Select Case port.Scope
                    Case NET_FW_SCOPE_.NET_FW_SCOPE_ALL
                        _portItem.SubItems.Add("*")
                    Case NET_FW_SCOPE_.NET_FW_SCOPE_LOCAL_SUBNET
                        _portItem.SubItems.Add("LocalSubnet")
                    Case NET_FW_SCOPE_.NET_FW_SCOPE_CUSTOM
                        _portItem.SubItems.Add(port.RemoteAddresses)
                End Select
                Select Case port.Enabled
                    Case False
                        _portItem.SubItems.Add("Disabled")
                        _portItem.BackColor = Color.Pink
                    Case bEnabled
                        _portItem.SubItems.Add("Enabled")
                        _portItem.BackColor = Color.LightGreen
                End Select
            Next
            lvPort.Columns(0).Width = -2
            lvPort.Columns(1).Width = -2
            lvPort.Columns(2).Width = -2
            lvPort.Columns(3).Width = -2
            lvPort.Columns(4).Width = -2
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Rebuilds lvServ from the profile's services. The columns are name, scope, status, a constant
    ''' "True" cell, and a fixed port list chosen by service type.
    ''' </summary>
    Public Sub Services() 'allows the user to view/edit the services available on the computer
        Dim bEnabled As Boolean = True
        Try

            lvServ.SmallImageList = Nothing
            lvServ.Items.Clear()
            For Each serv As INetFwService In oProfile.Services
                _currentItem = lvServ.Items.Add(serv.Name, 0)
                Select Case serv.Scope
                    Case NET_FW_SCOPE_.NET_FW_SCOPE_ALL
                        _currentItem.SubItems.Add("*")
                    Case NET_FW_SCOPE_.NET_FW_SCOPE_LOCAL_SUBNET
                        _currentItem.SubItems.Add("LocalSubnet")
                    Case NET_FW_SCOPE_.NET_FW_SCOPE_CUSTOM
                        _currentItem.SubItems.Add(serv.RemoteAddresses)
                End Select
                Select Case serv.Enabled
                    Case False
                        _currentItem.SubItems.Add("Disabled")
                        _currentItem.BackColor = Color.Pink
                    Case bEnabled
                        _currentItem.SubItems.Add("Enabled")
                        _currentItem.BackColor = Color.LightGreen
                End Select
                _currentItem.SubItems.Add(Boolean.TrueString)
                ' The port text is fixed per known service type and is not read from the profile.
                ' Any other type adds no port cell.
                Select Case serv.Type
                    Case NET_FW_SERVICE_TYPE_.NET_FW_SERVICE_FILE_AND_PRINT

                        _currentItem.SubItems.Add("TCP: 137 138 139 445")
                    Case NET_FW_SERVICE_TYPE_.NET_FW_SERVICE_UPNP

                        _currentItem.SubItems.Add("TCP: 2869  UDP: 1900")
                    Case NET_FW_SERVICE_TYPE_.NET_FW_SERVICE_REMOTE_DESKTOP

                        _currentItem.SubItems.Add("TCP: 3389")
                End Select
            Next
            lvServ.Columns(0).Width = -2
            lvServ.Columns(1).Width = -2
            lvServ.Columns(2).Width = -2
            lvServ.Columns(3).Width = -2
            lvServ.Columns(4).Width = -2
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Builds a code of four five-digit hex groups joined by hyphens. Each group is a sum of
    ''' products of character codes from username and one seed, multiplied by 100 and written in
    ''' hex.
    ''' </summary>
    Public Function ComputeCode(ByVal username As String, ByVal seed1 As Object, ByVal seed2 As Object, ByVal seed3 As Object, ByVal seed4 As Object) As String
        Dim l As String

        Dim sp1 = Asc(username.Substring(0, 1))
        Dim sp2 = Asc(username.Substring(username.Length - 1, 1))
        ' Asc reads only the first character of a string. sp3 is therefore the first character of
        ' the first half of the name, and sp4 is the first character of the rest.
        Dim sp3 = Asc(username.Substring(0, username.Length / 2))
        ' Length / 2 is a Double that VB rounds to an Integer for Substring. For the name "abcd",
        ' sp1 = 97, sp2 = 100, sp3 = 97 and sp4 = 99.
        Dim sp4 = Asc(username.Substring(username.Length / 2))
        ' Groups 1 and 3 take hex digits 2 to 6, so their hex text needs at least six digits.
        ' Groups 2 and 4 take the first five digits. With the "abcd" values and seed1 = 1000, 9700
        ' + 196 * 1000 * 100 = 19609700 = 12B3864 hex, which gives "2B386".
        Dim kc1 = Hex(((sp1 * sp2) + (sp3 + sp4) * seed1 * 100)).Substring(1, 5)
        Dim kc2 = Hex(((sp2 * sp4) + (sp1 + sp2) * seed2 * 100)).Substring(0, 5)
        Dim kc3 = Hex(((sp1 * sp3) + (sp2 + sp4) * seed3 * 100)).Substring(1, 5)
        Dim kc4 = Hex(((sp2 * sp4) + (sp3 + sp1) * seed4 * 100)).Substring(0, 5)
        l = kc1 + "-" + kc2 + "-" + kc3 + "-" + kc4
        Return l
    End Function

    Private Sub miExpand_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miExpand.Click
        tvConn.ExpandAll()
    End Sub
    Private Sub miCollapse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miCollapse.Click
        tvConn.CollapseAll()
    End Sub
    ''' <summary>
    ''' Ends the process whose tree node is selected. The node text must start with a PID and an
    ''' owner, separated by single spaces.
    ''' </summary>
    Private Sub miKill_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miKill.Click
        Try
            Dim nodeWords() As String = tvConn.SelectedNode.Text.Split(" "c)
            ' The PID text is converted implicitly. Non-numeric text throws, and the general Catch
            ' swallows it without a message.
            Dim ProcID As Integer = nodeWords(0)
            Dim ProcOwner As String = nodeWords(1)
            Dim moduleName As String
            If ProcID = 0 Then
                MsgBox("Process Already Ended")
                Exit Sub
            End If
            ' The owner check ignores case, so "SYSTEM" and "System" are both refused before any
            ' process is opened.
            If ProcOwner.ToLower = "system" Then
                MsgBox("Access Denied: System Service")
                Exit Sub
            End If
            Dim myProc As Process
            ' GetProcessById throws if no process has this PID. That exception is not a
            ' Win32Exception, so it is swallowed silently.
            myProc = Process.GetProcessById(ProcID)
            ' MainModule can throw for processes this account cannot open; the error is then shown.
            moduleName = myProc.MainModule.ModuleName
            If moduleName = "lsass.exe" Or moduleName = "svchost.exe" Then
                MsgBox("Access Denied: System Service" & vbCrLf & vbCrLf & "Disable some system services, instead of killing the process")
            Else
                myProc.Kill()
                MsgBox(moduleName + " killed")
                ' The connections tree is rebuilt only after a successful kill, so the ended
                ' process disappears from it.
                connections()
            End If
        Catch ex As System.ComponentModel.Win32Exception
            MsgBox(ex.Message)
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Dispatches on the selected tab's caption text, so renaming a tab's caption stops its view
    ''' from refreshing. The About tab matches a case but does nothing.
    ''' </summary>
    Private Sub TabControl1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabControl1.SelectedIndexChanged 'update the view given
        Try
            ' File watcher events are switched off before any view refresh. This handler does not
            ' switch them back on.
            _fileWatcher.EnableRaisingEvents = False
            Select Case TabControl1.SelectedTab.Text
                Case "Sessions"
                    updatelog()
                Case "Connections"
                    connections()
                Case "Stats"
                    stats()
                Case "System"
                    systeminfo()
                Case "Programs"
                    Programs()
                Case "Ports"
                    Ports()
                Case "Services"
                    Services()
                Case "Options"
                    options()
                Case "About"
            End Select
        Catch ex As Exception
        End Try
    End Sub
#Region " Help  Bar  Routines "
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Try
            Dim proc As New Process()
            ' Handing the address to explorer.exe opens it in the default web browser.
            proc.StartInfo.FileName = "explorer.exe"
            proc.StartInfo.Arguments = " " + "http://www.firepanel-vendor.example/software.aspx"  'help and information location
            proc.Start()  'this code starts up a window that accesses the given website or location
        Catch ex As Exception
        End Try
    End Sub
    Private Sub btnr_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _registerButton.Click
        PromptRegistration()
    End Sub

#End Region
#Region " Programs  View "
    ''' <summary>
    ''' Shows the add-program dialog modally and disposes it afterwards, because a form shown with
    ''' ShowDialog is not disposed on close. The list is then rebuilt so it shows what the dialog
    ''' changed.
    ''' </summary>
    Private Sub miAddProg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miAddProg.Click
        Dim p As New Prog
        p.ShowDialog()  'adds an item to the programs listview
        p.Dispose()
        Programs()  'update the list
    End Sub
    Private Sub miRemProg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miRemProg.Click
        Try
            ' The firewall entry is removed by its image path from cell 1 before the row is
            ' removed. With no selection, SelectedItems(0) throws and nothing is changed.
            oProfile.AuthorizedApplications.Remove(lvProg.SelectedItems(0).SubItems.Item(1).Text)
            lvProg.SelectedItems(0).Remove()
            ' The list is rebuilt from the profile anyway, so the row removal above only matters
            ' until this call finishes.
            Programs()
        Catch ex As Exception
        End Try
    End Sub
#End Region
#Region " Ports  View "
    Private Sub miAddPort_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miAddPort.Click
        Dim p As New Port
        p.ShowDialog()
        p.Dispose()
        Ports()
    End Sub
    Private Sub miRemPort_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miRemPort.Click
        Try
            ' The port is removed by the number in cell 1 and the protocol named in cell 2. The
            ' port number text is converted implicitly to the number Remove takes.
            If lvPort.SelectedItems(0).SubItems.Item(2).Text = "TCP" Then
                oProfile.GloballyOpenPorts.Remove(lvPort.SelectedItems(0).SubItems.Item(1).Text, NET_FW_IP_PROTOCOL_.NET_FW_IP_PROTOCOL_TCP)
            End If
            If lvPort.SelectedItems(0).SubItems.Item(2).Text = "UDP" Then
                oProfile.GloballyOpenPorts.Remove(lvPort.SelectedItems(0).SubItems.Item(1).Text, NET_FW_IP_PROTOCOL_.NET_FW_IP_PROTOCOL_UDP)
            End If
            lvPort.SelectedItems(0).Remove()
            Ports()
        Catch ex As Exception
        End Try
    End Sub
#End Region
#Region " Copy IP menu "
    Private Sub miSourceIP_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miSourceIP.Click
        Try
            ' Parsing checks that cell 3 holds a valid IP address. Other text throws, and nothing
            ' is copied to the clipboard.
            Dim ipadd As Net.IPAddress = Net.IPAddress.Parse(lvSess.SelectedItems(0).SubItems(3).Text)
            Clipboard.SetDataObject(ipadd.ToString) ' allows users to copy text from the listviews 
        Catch ex As Exception
        End Try
    End Sub
    Private Sub miDestIP_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miDestIP.Click
        Try
            ' Same as the source copy, but reads the destination address from cell 5 of the
            ' selected session row.
            Dim ipadd As Net.IPAddress = Net.IPAddress.Parse(lvSess.SelectedItems(0).SubItems(5).Text)
            Clipboard.SetDataObject(ipadd.ToString)
        Catch ex As Exception
        End Try
    End Sub
#End Region
#Region " Services   View "
    ''' <summary>
    ''' Services are edited only through the modal dialog. The list is rebuilt after the dialog
    ''' closes.
    ''' </summary>
    Private Sub miEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miEdit.Click
        Dim p As New FirewallServicesForm()
        p.ShowDialog()
        p.Dispose()
        Services()
    End Sub
    Private Sub btnUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUpdate.Click
        ' The status text is set before updateCheck runs, which reports the result of the check.
        lUpdate.Text = "Checking for Available Updates..."
        updateCheck()
    End Sub
#End Region
    Private Sub bHome_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bHome.Click
        Dim proc As New Process()
        proc.StartInfo.FileName = "explorer.exe"
        proc.StartInfo.Arguments = " " + "http://www.firepanel-vendor.example"
        proc.Start()
    End Sub

    ''' <summary>
    ''' Each toggle is written straight to the live profile. This includes toggles made in code,
    ''' such as options() checking the box.
    ''' </summary>
    Private Sub cbFE_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbFE.CheckedChanged
        If cbFE.Checked Then
            oProfile.FirewallEnabled = True
        Else
            oProfile.FirewallEnabled = False
        End If
    End Sub

    Private Sub cbND_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbND.CheckedChanged
        If cbND.Checked = True Then
            oProfile.NotificationsDisabled = True
        Else
            oProfile.NotificationsDisabled = False
        End If
    End Sub

End Class
