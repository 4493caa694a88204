Imports System.Net
Imports System.Net.Sockets
Imports System.Threading

''' <summary>
''' Checks the Sessions, Connections, Stats, System and About tabs against the real state of a Linux
''' host: a firewall log in a temp folder, python3 processes holding TCP sockets, kernel counters
''' under /proc, and a local HTTP server that serves the update file. StartListening launches
''' python3 through sh and polls ListeningPorts, which parses ss output, until the process holds the
''' expected number of sockets. Tests then drive Panel tabs and read the list views, the tree view,
''' the clipboard and panel.Messages. The tests that change PATH or start the HTTP server undo it in
''' Finally blocks.
''' </summary>
Public Class MonitoringTests

    Private Shared Function TempFolder() As String
        ' Each call makes a new GUID-named folder under the temp path, so tests never share files.
        Dim folder As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString())
        Directory.CreateDirectory(folder)
        Return folder
    End Function

    ''' <summary>The update server's stand-in: a static HTTP server on 127.0.0.1 serving the folder.</summary>
    Private Shared Function StartHttpServer(ByVal folder As String, ByVal port As Integer) As Process
        ' The HTTP server counts as ready once it holds exactly one listening socket.
        Return StartListening("-m http.server " & port & " --bind 127.0.0.1", folder, 1)
    End Function

    ''' <summary>
    ''' Starts python3 with the arguments and waits until it listens on that many TCP ports. Mono
    ''' names a process that it started, or looked up before python3 ran, by its full path, so sh
    ''' starts it and it is looked up once it listens: the panel then names it as any other process.
    ''' </summary>
    Private Shared Function StartListening(ByVal arguments As String, ByVal folder As String, ByVal sockets As Integer) As Process
        ' The shell puts python3 in the background, prints its pid via $! as the first output
        ' line, then waits so that sh stays alive as the parent.
        Dim shell As Process = Process.Start(New ProcessStartInfo("sh", "-c ""python3 " & arguments & " & echo $!; wait""") With {.WorkingDirectory = folder, .UseShellExecute = False, .RedirectStandardOutput = True})
        ' The pid arrives before python3 has bound anything, hence the polling below.
        Dim pid As Integer = CInt(shell.StandardOutput.ReadLine())
        ' Up to 100 polls 100 ms apart, about ten seconds, before giving up.
        For attempt As Integer = 1 To 100
            ' The count must match exactly, so a script meant to open two sockets returns only
            ' once both are bound.
            If ListeningPorts(pid).Count = sockets Then Return Process.GetProcessById(pid)
            Thread.Sleep(100)
        Next
        Throw New TimeoutException("the server did not start")
    End Function

    Private Shared Function ListeningPorts(ByVal pid As Integer) As List(Of Integer)
        ' -t lists TCP, -l listening sockets, -n numeric ports, -p the owning process, and -H
        ' drops the header line.
        Dim output As String = Process.Start(New ProcessStartInfo("ss", "-tlnpH") With {.UseShellExecute = False, .RedirectStandardOutput = True}).StandardOutput.ReadToEnd()
        Return output.Split(ControlChars.Lf).Where(Function(l) l.Contains("pid=" & pid & ",")).Select(Function(l) CInt(l.Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)(3).Split(":"c).Last())).ToList()
    End Function

    Private Shared Function Row(ByVal panel As Panel, ByVal list As ListView, ByVal label As String) As String
        ' First throws when no row has the label, which fails the test rather than returning an
        ' empty value.
        Return panel.Rows(list).First(Function(r) r(0) = label)(1)
    End Function

    <Fact>
    Public Sub SessionsShowTheLogNewestFirstRefreshAndCopyAddresses()
        Dim windir As String = TempFolder()
        ' The temp folder is passed to Panel as the windows folder, so the Sessions tab reads
        ' pfirewall.log from there.
        Dim log As String = Path.Combine(windir, "pfirewall.log")
        ' The header lines start with #, followed by a blank line; INFO-EVENTS-LOST rows carry -
        ' in the address and port fields.
        File.WriteAllText(log, "#Version: 1.5" & vbLf & "#Software: Microsoft Windows Firewall" & vbLf & "#Time Format: Local" & vbLf &
            "#Fields: date time action protocol src-ip dst-ip src-port dst-port size" & vbLf & vbLf &
            "2026-12-16 09:00:00 INFO-EVENTS-LOST - - - - - - -" & vbLf &
            "2026-12-16 09:00:01 DROP UDP 10.0.0.1 10.0.0.2 1001 137 78" & vbLf &
            "2026-12-16 09:00:02 OPEN TCP 10.0.0.3 10.0.0.4 1002 80 -" & vbLf &
            "2026-12-16 09:00:02 INFO-EVENTS-LOST - - - - - - 5" & vbLf &
            "2026-12-16 09:00:03 CLOSE TCP 10.0.0.3 10.0.0.4 1002 80 -" & vbLf &
            "2026-12-16 09:00:04 OPEN-INBOUND TCP 10.0.0.5 10.0.0.6 1003 3389 -" & vbLf)
        Using panel As New Panel(windir)
            Dim items As List(Of ListViewItem) = panel.Form.lvSess.Items.Cast(Of ListViewItem).ToList()
            ' Columns are reordered from the log as time, action, protocol, source IP, source
            ' port, destination IP, destination port; the date and size are dropped.
            Assert.Equal({"09:00:04", "OPEN-INBOUND", "TCP", "10.0.0.5", "1003", "10.0.0.6", "3389"}, panel.Rows(panel.Form.lvSess)(0))
            ' Rows run newest first, and the 09:00:00 lost-events row is not listed, so five of
            ' the six entries appear.
            Assert.Equal({"09:00:04", "09:00:03", "09:00:02", "09:00:02", "09:00:01"}, items.Select(Function(i) i.Text))
            ' Colours of the rows that are not lost events, newest first: OPEN-INBOUND and OPEN
            ' light green, CLOSE pink, DROP yellow.
            Assert.Equal({Color.LightGreen, Color.Pink, Color.LightGreen, Color.Yellow}, items.Where(Function(i) i.SubItems(1).Text <> "INFO-EVENTS-LOST").Select(Function(i) i.BackColor))

            File.AppendAllText(log, "2026-12-16 09:00:05 DROP TCP 10.0.0.7 10.0.0.8 1004 445 40" & vbLf)
            ' Leaving the tab and coming back re-reads the file, which is how the appended DROP
            ' line reaches the top.
            panel.Tab("Stats")
            panel.Tab("Sessions")
            Assert.Equal({"09:00:05", "DROP", "TCP", "10.0.0.7", "1004", "10.0.0.8", "445"}, panel.Rows(panel.Form.lvSess)(0))

            panel.Form.lvSess.Items(0).Selected = True
            ' Copying the source, then the destination, puts the selected row's address on the
            ' clipboard each time.
            panel.Form.miSourceIP.PerformClick()
            Assert.Equal("10.0.0.7", Clipboard.GetText())
            panel.Form.miDestIP.PerformClick()
            Assert.Equal("10.0.0.8", Clipboard.GetText())

            ' A lost-events row holds no address.
            panel.Form.lvSess.Items(0).Selected = False
            panel.Form.lvSess.Items.Cast(Of ListViewItem).Single(Function(i) i.SubItems(1).Text = "INFO-EVENTS-LOST").Selected = True
            panel.Form.miSourceIP.PerformClick()
            Assert.Equal("10.0.0.8", Clipboard.GetText())

            ' Just over 100 rows with the header: the header is still left out.
            Dim header As String = String.Join(vbLf, File.ReadAllLines(log).Take(5)) & vbLf
            ' Five header lines plus 97 rows timed today at 10:00:01 through 10:01:37 (36000 + 97
            ' seconds), so the newest row is 10:01:37.
            File.WriteAllText(log, header & String.Concat(Enumerable.Range(1, 97).Select(Function(i) Date.Today.AddSeconds(36000 + i).ToString("yyyy-MM-dd HH:mm:ss") & " DROP TCP 10.0.1.1 10.0.1.2 1005 80 40" & vbLf)))
            panel.Tab("Stats")
            panel.Tab("Sessions")
            Assert.Equal(Date.Today.AddSeconds(36097).ToString("HH:mm:ss"), panel.Form.lvSess.Items(0).Text)
            ' Every listed row is a DROP, so no header text leaked into the list.
            Assert.All(panel.Rows(panel.Form.lvSess), Sub(r) Assert.Equal("DROP", r(1)))
        End Using
    End Sub

    <Fact>
    Public Sub ConnectionsShowProcessesExpandCollapseAndKill()
        ' One process listening on two sockets.
        Dim folder As String = TempFolder()
        ' The script binds two loopback sockets on ports the kernel picks, then sleeps a minute so
        ' it is still running while the test works.
        File.WriteAllText(Path.Combine(folder, "listen.py"), "import socket, time" & vbLf & "s = [socket.create_server(('127.0.0.1', 0)) for i in range(2)]" & vbLf & "time.sleep(60)" & vbLf)
        Dim server As Process = StartListening("listen.py", folder, 2)
        ' The ports are read back from ss because binding port 0 leaves the choice to the kernel.
        Dim ports As List(Of Integer) = ListeningPorts(server.Id)
        ' The module name is read before the kill, while the process still exists.
        Dim moduleName As String = server.MainModule.ModuleName
        Using panel As New Panel()
            panel.Tab("Connections")
            ' Process nodes read as the pid, a space and the path, so they are matched on the pid
            ' and a space.
            Dim nodes As List(Of TreeNode) = panel.Form.tvConn.Nodes.Cast(Of TreeNode).Where(Function(n) n.Text.StartsWith(server.Id & " ")).ToList()
            Assert.Equal(server.Id & " " & server.MainModule.FileName, Assert.Single(nodes).Text)
            ' There is one child node per socket, reading TCP, two spaces and address:port; both
            ' sides are sorted because the order is not fixed.
            Assert.Equal(ports.Select(Function(p) "TCP  127.0.0.1:" & p).OrderBy(Function(t) t), nodes(0).Nodes.Cast(Of TreeNode).Select(Function(n) n.Text).OrderBy(Function(t) t))

            panel.Form.miExpand.PerformClick()
            Assert.True(nodes(0).IsExpanded)
            panel.Form.miCollapse.PerformClick()
            Assert.False(nodes(0).IsExpanded)

            panel.Form.tvConn.SelectedNode = nodes(0).Nodes(0)
            ' Kill on a socket node does nothing: no message is shown and the process keeps
            ' running.
            panel.Form.miKill.PerformClick()
            Assert.Empty(panel.Messages)
            Assert.False(server.HasExited)

            panel.Form.tvConn.SelectedNode = nodes(0)
            ' Kill on the process node ends it, reports the module name followed by killed, and
            ' removes its node.
            panel.Form.miKill.PerformClick()
            Assert.True(server.WaitForExit(5000))
            Assert.Equal({moduleName & " killed"}, panel.Messages)
            Assert.DoesNotContain(panel.Form.tvConn.Nodes.Cast(Of TreeNode), Function(n) n.Text.StartsWith(server.Id & " "))
        End Using
    End Sub

    <Fact>
    Public Sub KillProcessRefusesTheIdleAndSystemProcesses()
        Using panel As New Panel()
            panel.Tab("Connections")
            ' Nodes for pid 0 and pid 4 are added by hand; Kill refuses each one with its own
            ' message rather than ending it.
            For Each text As String In {"0 Idle", "4 System"}
                panel.Form.tvConn.SelectedNode = panel.Form.tvConn.Nodes.Add(text)
                panel.Form.miKill.PerformClick()
            Next
            Assert.Equal({"Process Already Ended", "Access Denied: System Service"}, panel.Messages)
        End Using
    End Sub

    <Fact>
    Public Sub StatsShowThisMachinesCountersRisingWithTraffic()
        Using panel As New Panel()
            panel.Tab("Stats")
            Dim sent As Long = CLng(Row(panel, panel.Form.lvStat, "Segments Sent"))
            ' A loopback connect and accept sends TCP segments, which must raise Segments Sent.
            Dim listener As New TcpListener(IPAddress.Loopback, 0)
            listener.Start()
            Using client As New TcpClient()
                client.Connect(IPAddress.Loopback, CType(listener.LocalEndpoint, IPEndPoint).Port)
                listener.AcceptTcpClient().Close()
            End Using
            listener.Stop()
            ' Switching to another tab and back reloads the counters.
            panel.Tab("System")
            panel.Tab("Stats")
            Assert.True(CLng(Row(panel, panel.Form.lvStat, "Segments Sent")) > sent)
            ' /proc/net/snmp has two Tcp: lines, names then values; the OutRsts value at the
            ' matching index must equal the reset-flag row.
            Dim snmp As String() = File.ReadAllLines("/proc/net/snmp").Where(Function(l) l.StartsWith("Tcp:")).ToArray()
            Dim outRsts As String = snmp(1).Split(" "c)(Array.IndexOf(snmp(0).Split(" "c), "OutRsts"))
            Assert.Equal(outRsts, Row(panel, panel.Form.lvStat, "Segments Transmitted with the Reset Flag"))
        End Using
    End Sub

    <Fact>
    Public Sub SystemShowsTheMachinesProperties()
        Using panel As New Panel()
            panel.Tab("System")
            ' The Kernel row is /proc's ostype and osrelease joined by a space.
            Assert.Equal(File.ReadAllText("/proc/sys/kernel/ostype").Trim() & " " & File.ReadAllText("/proc/sys/kernel/osrelease").Trim(), Row(panel, panel.Form.lvSys, "Kernel:"))
            Assert.EndsWith(" MB", Row(panel, panel.Form.lvSys, "Total Physical Memory:"))
        End Using
    End Sub

    <Fact>
    Public Sub AboutChecksForUpdatesAgainstTheServer()
        Dim folder As String = TempFolder()
        Directory.CreateDirectory(Path.Combine(folder, "updates"))
        Dim updater As String = Path.Combine(folder, "updates", "updater.txt")
        ' The first line of updater.txt is compared with Application.ProductVersion.
        Dim current As String = Application.ProductVersion
        Dim server As Process = StartHttpServer(folder, 18080)
        Try
            Using panel As New Panel()
                panel.Tab("About")
                Assert.Equal("Version: " & current, panel.Form.lVersion.Text)
                ' Three served versions: current with 1 appended counts as newer and prompts (the
                ' offer is declined), an equal one reports no update, and 0. prefixed counts as
                ' older than the build.
                For Each check In {(current & "1", "Update to version " & current & "1 declined at: "),
                                   (current, "There is currently no update."),
                                   ("0." & current, "Your build is newer than the current release.")}
                    ' updater.txt holds three lines: the version, the download location and the
                    ' file name.
                    File.WriteAllText(updater, check.Item1 & vbLf & "http://127.0.0.1:18080/setup.exe" & vbLf & "setup.exe" & vbLf)
                    panel.Form.btnUpdate.PerformClick()
                    Assert.StartsWith(check.Item2, panel.Form.lUpdate.Text)
                Next
                ' Only the newer version raised a prompt; the other two only changed the label.
                Assert.Equal({"Version " & current & "1 is available..." & vbNewLine & "Would you like to install now?"}, panel.Messages)

                ' With the server stopped the fetch fails, and the label reports the error.
                server.Kill()
                server.WaitForExit()
                panel.Form.btnUpdate.PerformClick()
                Assert.Equal("Error retrieving update info.", panel.Form.lUpdate.Text)
            End Using
        Finally
            ' The server is killed here as well, in case an assertion failed before the kill
            ' above.
            If Not server.HasExited Then server.Kill()
        End Try
    End Sub

    <Fact>
    Public Sub AboutOpensTheWebsiteAndActivationPagesThroughExplorer()
        ' explorer.exe hands the URL to xdg-open; this one records what it is given.
        Dim bin As String = TempFolder()
        Dim opened As String = Path.Combine(bin, "opened")
        ' A script named xdg-open, placed first on PATH, appends its arguments to the opened file,
        ' one line per call.
        File.WriteAllText(Path.Combine(bin, "xdg-open"), "#!/bin/sh" & vbLf & "echo ""$@"" >> " & opened & vbLf)
        Process.Start("chmod", "+x " & Path.Combine(bin, "xdg-open")).WaitForExit()
        Dim savedPath As String = Environment.GetEnvironmentVariable("PATH")
        Environment.SetEnvironmentVariable("PATH", bin & ":" & savedPath)
        Try
            Using panel As New Panel()
                panel.Tab("About")
                panel.Form.bHome.PerformClick()
                panel.Form.Button1.PerformClick()
                ' Opening happens in other processes, so the test polls for up to five seconds
                ' until both lines are present.
                For attempt As Integer = 1 To 50
                    If File.Exists(opened) AndAlso File.ReadAllLines(opened).Length = 2 Then Exit For
                    Thread.Sleep(100)
                Next
                ' The lines are sorted by length because the two opens may finish in either order:
                ' the home page first, then the activation page.
                Assert.Equal({"http://www.firepanel-vendor.example", "http://www.firepanel-vendor.example/software.aspx"}, File.ReadAllLines(opened).OrderBy(Function(l) l.Length))
            End Using
        Finally
            ' PATH is restored even when an assertion fails, so later tests find the normal
            ' xdg-open.
            Environment.SetEnvironmentVariable("PATH", savedPath)
        End Try
    End Sub
End Class
