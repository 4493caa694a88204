Imports System.ComponentModel 'Needed for the Closing event
Imports System.Text.RegularExpressions
Imports System.Security.Principal
Imports System.Runtime.InteropServices
Imports System.Drawing.Icon
Imports Microsoft.Win32
Imports System.IO
Imports System.Reflection
Imports XPSP2FireWall             'http://www.codeproject.com/dotnet/XPSP2FireWall.asp?df=100&forumid=12191&exp=0&select=945321
Imports IPHlpAPI32Wrapper

Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

#Region " Disable Closing if no Shutdown GUI"
    ''' <summary>
    ''' Records the end-session query so that gui_Closing lets the form close during logoff or
    ''' shutdown instead of hiding it. The message is still passed to the base class, so default
    ''' handling continues.
    ''' </summary>
    Protected Overrides Sub WndProc(ByRef m As Message)
        If m.Msg = WM_QUERYENDSESSION Then
            systemShutdown = True
        End If
        MyBase.WndProc(m)
    End Sub

    ''' <summary>
    ''' Closing is cancelled and the window hidden unless Override is set. Each Close call in this
    ''' file sets Override first, so only those paths, or a system shutdown, actually end the
    ''' program.
    ''' </summary>
    Private Sub gui_Closing(ByVal sender As Object, ByVal e As CancelEventArgs) Handles Me.Closing
        If systemShutdown Then
            [Override] = True
        End If
        If [Override] Then
            e.Cancel = False
        Else
            ' ShowInTaskbar is cleared before Hide, and the state is left Minimized, so the tray
            ' click handler sees a non-Normal state and restores the window.
            e.Cancel = True
            Me.ShowInTaskbar = False
            Me.Hide()
            Me.WindowState = FormWindowState.Minimized
        End If
    End Sub
#End Region

#Region " Event Handlers "
    Private Sub gui_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' UBound is the count minus one, so a result above 0 means at least two processes
            ' share this name. Close does not end Load here; execution runs on through the
            ' firewall lookup and trial check, and the Override test after the trial block is
            ' where Load stops.
            If UBound(Process.GetProcessesByName(Process.GetCurrentProcess.ProcessName)) > 0 Then
                MsgBox("FirePanel XP is already running.", MsgBoxStyle.Information, Assembly.GetExecutingAssembly.GetName.Name)
                [Override] = True
                Me.Close()
            End If
            ' The manager, policy and current profile are fetched in this order. oProfile is
            ' shared state read and written by the option handlers and the list views. Any failure
            ' here, such as the firewall service not running, reaches the Catch.
            _firewallManager = XPSP2Wrapper.GetFwMgr()
            oPolicy = _firewallManager.LocalPolicy
            oProfile = oPolicy.CurrentProfile
        Catch ex As Exception
            MsgBox("The Windows Firewall service must be enabled on Windows XP SP2 or Windows Server 2003 SP1." & vbNewLine & _
                   "Please verify that you have the proper service pack installed, and that the Windows Firewall service is running.")
            [Override] = True
            Me.Close()
        End Try

        'trial code
        Dim KeyWorks As RegistryKey
        Dim FirePanelReg As RegistryKey
        ' CreateSubKey opens each key, or creates it if missing, under LocalMachine, so these
        ' calls need write access to that hive.
        KeyWorks = Registry.LocalMachine.CreateSubKey("SOFTWARE\Windows")
        FirePanelReg = Registry.LocalMachine.CreateSubKey("SOFTWARE\FirePanel XP")
        ' Missing values come back as empty strings. A non-empty username selects the registered
        ' path, and an empty one selects the trial path.
        Dim user As String = FirePanelReg.GetValue("username", "")
        Dim serial As String = FirePanelReg.GetValue("key", "")
        If user.Length > 0 Then
            ' InStr is 1-based and returns 0 when "@" is absent, so position < 1 means a username
            ' without "@".
            Dim position As Integer = InStr(1, user, "@", CompareMethod.Text)
            ' Any of the listed usernames, a name without "@", or the "gui" marker written by
            ' cracked() on an earlier run ends the program.
            If user = "forum.ru-board.com" Or user = "www.nht-team.org" Or position < 1 Or KeyWorks.GetValue("gui") = "1" Then
                cracked()
                [Override] = True
                Me.Close()
            End If
            ' The stored key must equal ComputeCode's result for the stored username with the
            ' fixed seeds 100, 200, 300 and 400. A match hides both registration buttons.
            If serial = ComputeCode(user, 100, 200, 300, 400) Then
                _registerButton.Visible = False
                Button1.Visible = False
            Else
                cracked()
                [Override] = True
                Me.Close()
            End If
        Else
            ' When firstrun is missing it defaults to today, so the first launch gives daysUsed 0,
            ' and today's date is then written.
            Dim firstrun As Date = KeyWorks.GetValue("firstrun", Date.Today)
            ' DateDiff counts calendar-day boundaries. A firstrun of yesterday gives 1 at any hour
            ' today. A negative count means the clock now reads earlier than the stored date.
            Dim daysUsed As Integer = DateDiff(DateInterval.Day, firstrun.Date, Date.Now)
            If daysUsed = 0 Then
                Dim KeyLetme As RegistryKey = Registry.LocalMachine.CreateSubKey("SOFTWARE\Windows")
                KeyLetme.SetValue("firstrun", Date.Today)
            End If
            If daysUsed < 0 Then
                cracked()
                [Override] = True
                Me.Close()
            End If
            ' Days 0 through 29 run normally and show "Day n" text. From day 30 on, the user must
            ' register or the program closes.
            If daysUsed > 29 Then
                Dim answer As MsgBoxResult = MsgBox("Your trial period has expired, please enter your registration info.", MsgBoxStyle.OkCancel)
                If answer = MsgBoxResult.Ok Then
                    ' PromptRegistration either stores a matching name and key or sets Override
                    ' and closes.
                    PromptRegistration()
                Else
                    [Override] = True
                    Me.Close()
                End If
            Else
                times = "Day " & CStr(daysUsed) & ", " & "of a 30-day trial period." & vbNewLine & _
                        "Please show your support by registering soon."
            End If
        End If
        'end trial code
        If [Override] Then Exit Sub

        'code for admin check
        Dim domain As AppDomain = System.Threading.Thread.GetDomain()
        ' The principal policy must be set before CurrentPrincipal is read, so that the cast to
        ' WindowsPrincipal succeeds.
        domain.SetPrincipalPolicy(PrincipalPolicy.WindowsPrincipal)
        Dim current As WindowsPrincipal = CType(System.Threading.Thread.CurrentPrincipal, WindowsPrincipal)
        'end admin check

        Dim splash As New splash
        ' The splash is shown modally, so Load waits here until it is closed.
        splash.ShowDialog()

        ' times stays Nothing only when no trial text was built, so the label then shows the
        ' registered user instead.
        If times = Nothing Then
            times = "Registered To:" & vbNewLine & user
        End If
        lTimes2.Text = times

        ' Logging is switched on only for members of the Administrators role. Other users get the
        ' message and the program closes.
        If current.IsInRole(WindowsBuiltInRole.Administrator) Then
            turnonlogging()
        Else
            MsgBox("This application uses features that require you be a member of the Local Administrators group" & vbNewLine & "You can use 'Run As ...' and set to run on your administrator account before running.", MsgBoxStyle.Critical, "SECURITY")
            [Override] = True
            Me.Close()
        End If

        Try
            lVersion.Text = "Version: " & Application.ProductVersion
            Try
                ' BeginInit and EndInit group the settings. The watcher tracks only pfirewall.log
                ' in windir, reacting to last-write and size changes. Events stay off until
                ' updatelog turns them on at its end, and setup errors are swallowed.
                _fileWatcher.BeginInit()
                _fileWatcher.Path = windir
                _fileWatcher.Filter = "pfirewall.log"
                _fileWatcher.IncludeSubdirectories = False
                _fileWatcher.InternalBufferSize = 8192
                _fileWatcher.NotifyFilter = IO.NotifyFilters.LastWrite Or IO.NotifyFilters.Size
                AddHandler _fileWatcher.Changed, AddressOf OnChanged
                _fileWatcher.EndInit()
            Catch ex As Exception
            End Try

            ' updatelog fills the session list and enables the watcher; updateCheck then queries
            ' the update source.
            updatelog()
            updateCheck()
        Catch ex As Exception
            'Do Nothing
        End Try
    End Sub

    Public Sub OnChanged(ByVal source As Object, ByVal e As System.IO.FileSystemEventArgs)
        Try
            ' Watcher events arrive off the UI thread, so updatelog is queued onto the UI thread
            ' through lvSess.BeginInvoke. The call returns without waiting.
            lvSess.BeginInvoke(New CaptureCallback(AddressOf updatelog))
        Catch ex As Exception
            'do nothing
        End Try
    End Sub
#End Region

    ''' <summary>
    ''' Runs netsh without a window to turn on firewall logging to pfirewall.log with a maximum size
    ''' of 1024. The two ENABLE arguments switch on both of its logging options.
    ''' </summary>
    Public Sub turnonlogging()
        Try
            Dim netshProcess As New Process
            netshProcess.StartInfo.UseShellExecute = False
            netshProcess.StartInfo.CreateNoWindow = True
            netshProcess.StartInfo.RedirectStandardOutput = True
            netshProcess.StartInfo.FileName = "netsh.exe"
            netshProcess.StartInfo.Arguments = "firewall set logging %windir%\pfirewall.log 1024 ENABLE ENABLE"
            netshProcess.Start()
            ' WaitForExit has no timeout, so the UI thread blocks until netsh ends. Any failure,
            ' such as netsh not being found, is swallowed.
            netshProcess.WaitForExit()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Writes the "gui" marker that Load checks on later runs, then opens a web page. If the
    ''' registry write fails, the program closes instead.
    ''' </summary>
    Public Sub cracked()
        Try
            Dim KeyWorks As RegistryKey
            KeyWorks = Registry.LocalMachine.CreateSubKey("SOFTWARE\Windows")
            KeyWorks.SetValue("gui", "1")
            System.Diagnostics.Process.Start("explorer.exe", " http://www.vendor.example/cracked.aspx")
        Catch ex As Exception
            [Override] = True
            Me.Close()
        End Try
    End Sub

#Region " Update Checker "
    ''' <summary>
    ''' Downloads a text file from the UpdateUrl app setting to updater.txt in the current folder.
    ''' Its first three lines are read as the latest version, the download URL and the setup file
    ''' name.
    ''' </summary>
    Private Sub updateCheck()
        Try
            Dim updater As New System.Net.WebClient
            updater.DownloadFile(System.Configuration.ConfigurationManager.AppSettings("UpdateUrl"), "updater.txt")

            ' A network error, a file with fewer than three lines, or a version string Version
            ' cannot parse all fall to the outer Catch.
            FileOpen(2, "updater.txt", OpenMode.Input, OpenAccess.Read, OpenShare.Default)
            Dim latestVersion As String = LineInput(2)
            Dim downloadUrl As String = LineInput(2)
            Dim setupFile As String = LineInput(2)
            FileClose(2)

            ' Version compares component by component, so "1.10.0" is newer than "1.9.0", where a
            ' plain string compare would say the opposite.
            If New Version(latestVersion) > New Version(Application.ProductVersion) Then
                'a newer version is available...prompt user to download
                Dim downloader As New System.Net.WebClient
                Try
                    Dim answer As MsgBoxResult = MsgBox("Version " & latestVersion & " is available..." & vbNewLine & _
                                                "Would you like to install now?", MsgBoxStyle.YesNo)
                    If answer = MsgBoxResult.Yes Then
                        'the download is kept in the current folder under its bare file name, and started from there
                        setupFile = Path.GetFullPath(Path.GetFileName(setupFile))
                        ' GetFileName strips any folders from the name read from the file, so the
                        ' setup is always saved and started in the current folder. The program
                        ' then closes so the installer can run.
                        downloader.DownloadFile(downloadUrl, setupFile)
                        Process.Start(setupFile)
                        [Override] = True
                        Me.Close()
                    Else
                        lUpdate.Text = "Update to version " & latestVersion & " declined at: " & Date.Now
                    End If
                Catch ex As Exception
                    lUpdate.Text = "Error retrieving update info."
                End Try
            ElseIf New Version(latestVersion) = New Version(Application.ProductVersion) Then
                lUpdate.Text = "There is currently no update."
            ElseIf New Version(latestVersion) < New Version(Application.ProductVersion) Then
                lUpdate.Text = "Your build is newer than the current release."
            Else
                lUpdate.Text = "Error retrieving update info."
            End If
            ' The check time is appended after every branch that completes without an exception.
            lUpdate.Text &= vbNewLine & "Last Check At: " & Date.Now
        Catch ex As Exception
            lUpdate.Text = "Error retrieving update info."
        End Try
    End Sub

#End Region

    ''' <summary>
    ''' Cancelling either InputBox returns an empty string. An empty name closes the program at
    ''' once. A key equal to ComputeCode's result is stored with the name under HKLM, so the next
    ''' launch takes the registered path in Load.
    ''' </summary>
    Private Sub PromptRegistration()
        Try
            Dim Name As String = InputBox("Please input registered name here:")

            If Name = "" Then
                [Override] = True
                Me.Close()
                Exit Sub
            End If

            Dim Key As String = InputBox("Please input key here:")

            If Key = "" Then
                [Override] = True
                Me.Close()
            End If

            If ComputeCode(Name, 100, 200, 300, 400) = Key Then
                MsgBox("Thank You For Your Support")
                Dim FirePanelReg As RegistryKey
                FirePanelReg = Registry.LocalMachine.CreateSubKey("SOFTWARE\FirePanel XP")
                FirePanelReg.SetValue("username", Name)
                FirePanelReg.SetValue("key", Key)
            Else
                [Override] = True
                Me.Close()
            End If
        Catch ex As Exception
            [Override] = True
            Me.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Toggles between tray and window. Show runs before the state is restored, so the window comes
    ''' back visible and in the taskbar.
    ''' </summary>
    Private Sub systray(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles sysicon.Click
        Try
            If Me.WindowState = FormWindowState.Normal Then
                Me.ShowInTaskbar = False
                Me.Hide()
                Me.WindowState = FormWindowState.Minimized
            Else
                Me.Show()
                Me.WindowState = FormWindowState.Normal
                Me.ShowInTaskbar = True
            End If
        Catch ex As Exception
            'Do Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Setting Override first lets gui_Closing allow the close instead of hiding the window.
    ''' </summary>
    Private Sub miTrayQuit_Click(ByVal sender As Object, ByVal e As EventArgs) Handles miTrayQuit.Click
        Try
            [Override] = True
            Me.Close()
        Catch ex As Exception
        End Try
    End Sub

#Region " get UDP stats "
    ''' <summary>
    ''' Fills the shared UdpStats field. The native return code is ignored, so on failure the field
    ''' keeps the freshly zeroed structure. The cursor reset sits after the Try, so it runs even
    ''' when an error is swallowed.
    ''' </summary>
    Public Sub GetUdpStats()
        Me.Cursor = Cursors.WaitCursor
        Try
            UdpStats = New IPHlpAPI32Wrapper.MIB_UDPSTATS
            'GetUdpStatistics fills in the values of the struct UdpStats
            IPHlpAPI32Wrapper.GetUdpStatistics(UdpStats)
        Catch ex As Exception
        End Try
        Me.Cursor = Cursors.Default
    End Sub
#End Region

#Region "get tcp stats"
    ''' <summary>
    ''' Same as GetUdpStats for the shared TcpStats field, but without the cursor change.
    ''' </summary>
    Public Sub GetTcpStats()
        Try
            TcpStats = New IPHlpAPI32Wrapper.MIB_TCPSTATS
            ' GetTCPStatistics fills in the values of the struct TcpStats
            IPHlpAPI32Wrapper.GetTcpStatistics(TcpStats)
        Catch ex As Exception
        End Try
    End Sub

#End Region

    ''' <summary>
    ''' Watcher events are turned off during the rebuild so a log write cannot queue another refresh
    ''' midway. FileShare.ReadWrite lets the firewall keep writing while the whole file is read.
    ''' </summary>
    Private Sub updatelog()
        Me.Cursor = Cursors.WaitCursor
        Try
            UpdateProgressBar.Visible = True
            UpdateProgressBar.Value = 28
            _fileWatcher.EnableRaisingEvents = False
            lvSess.Items.Clear()
            ' Open the stream and read it back.
            Dim logStream As New FileStream(windir & "\pfirewall.log", FileMode.Open, FileAccess.Read, FileShare.ReadWrite)
            Dim logReader As New StreamReader(logStream)
            strlog = logReader.ReadToEnd

            ' The stream's end offset is kept in the shared position field.
            position = logStream.Position
            rows = Split(strlog, vbLf) 'separates each row as an element of the array
            logReader.Close()
            ' Elements 0 to 5 are treated as headers. last is Length - 2, which drops the empty
            ' element after the final line feed. With 500 elements, last is 498 and first becomes
            ' 399, giving the newest 100 rows. A file of fewer than 8 elements shows nothing.
            first = 6  'start at 6 to get rid of headers, on every read
            last = (rows.Length - 2)
            If last - 99 > first Then
                first = last - 99
            End If
            For row = first To last  'for each row
                ' Fields are split on single spaces and used by index as they stand. Field 1
                ' becomes the item text, then fields 2, 3, 4, 6, 5 and 7 are added, with 5 and 6
                ' swapped. A line with fewer than three fields throws at field 2, outside the
                ' inner Try, and the outer Catch ends the whole refresh.
                lineoflogs = rows(row).Split(New Char() {" "c}) 'creates array of columns
                ' Rows are read oldest first, so inserting at index 0 leaves the newest entry on
                ' top.
                _currentItem = lvSess.Items.Insert(0, lineoflogs(1))
                _currentItem.SubItems.Add(lineoflogs(2))
                Try
                    ' INFO-EVENTS-LOST rows keep only their first two columns and no colour. A
                    ' short row of any other kind throws in the inner Try and keeps whatever was
                    ' added before the throw.
                    If lineoflogs(2) <> "INFO-EVENTS-LOST" Then
                        _currentItem.SubItems.Add(lineoflogs(3))        'SRC-IP
                        _currentItem.SubItems.Add(lineoflogs(4))        'DST-IP
                        _currentItem.SubItems.Add(lineoflogs(6))        'SRC-PORT
                        _currentItem.SubItems.Add(lineoflogs(5))        'DST-PORT
                        _currentItem.SubItems.Add(lineoflogs(7))        'Size
                        Select Case lineoflogs(2).ToUpper
                            Case "DROP" : _currentItem.BackColor = Color.Yellow
                            Case "OPEN-INBOUND" : _currentItem.BackColor = Color.LightGreen
                            Case "OPEN" : _currentItem.BackColor = Color.LightGreen
                            Case "CLOSE" : _currentItem.BackColor = Color.Pink
                            Case Else : _currentItem.BackColor = Color.LightBlue
                        End Select
                    End If
                Catch ex As Exception
                End Try
                ' Starting at 28 and rising by 2, the bar reaches exactly 100 after 36 rows and
                ' then stays there.
                If UpdateProgressBar.Value < 100 Then UpdateProgressBar.Value += 2
            Next row

            ' A width of -2 sizes a column to fit both its contents and its header.
            lvSess.Columns(0).Width = 55
            lvSess.Columns(1).Width = 55
            lvSess.Columns(2).Width = -2
            lvSess.Columns(3).Width = -2
            lvSess.Columns(4).Width = -2
            lvSess.Columns(5).Width = -2
            lvSess.Columns(6).Width = -2
            _currentItem = Nothing
            row = Nothing
            lineoflogs = Nothing
            strlog = Nothing
            UpdateProgressBar.Visible = False
        Catch ex As Exception
            UpdateProgressBar.Visible = False
        End Try
        ' This sits outside the Try, so the watcher is re-enabled after both success and failure.
        _fileWatcher.EnableRaisingEvents = True
        Me.Cursor = Cursors.Default
    End Sub

    Public Sub connectionsrun()
        Try
            ' Queues connections onto the UI thread through tvConn.BeginInvoke, so it can be
            ' called from another thread.
            tvConn.BeginInvoke(New CaptureCallback(AddressOf connections))
        Catch ex As Exception
            'do nothing
        End Try
    End Sub

    ''' <summary>
    ''' Runs netstat -ano and builds a tree with one top node per owning process, labelled "PID
    ''' path" or "PID name", and one child node per connection. Each process node gets its own image
    ''' in ImageList1.
    ''' </summary>
    Private Sub connections()
        Me.Cursor = Cursors.WaitCursor
        Try
            Dim shfi As SHFILEINFO

            'temporary bitmap used by icons
            Dim icon1 As Drawing.Icon
            UpdateProgressBar.Visible = True
            UpdateProgressBar.Value = 32
            'Reset the index for the listview
            connectionIconIndex = 0

            'Create instance structures
            shfi = New SHFILEINFO

            'Start clean
            ImageList1.Images.Clear()
            ' The image list is cleared and reassigned, so connectionIconIndex counting from 0
            ' matches each image's position. Every new process node adds exactly one image, in
            ' either branch, and bumps the index once.
            tvConn.ImageList = ImageList1

            'Add padding
            shfi.szDisplayName = New [String](ChrW(0), 260)
            ' Both strings are padded with nulls to the fixed 260 and 80 character sizes declared
            ' in SHFILEINFO.
            shfi.szTypeName = New [String](ChrW(0), 80)

            'Netstat
            _netstatProcess.StartInfo.UseShellExecute = False
            _netstatProcess.StartInfo.CreateNoWindow = True
            _netstatProcess.StartInfo.RedirectStandardOutput = True
            _netstatProcess.StartInfo.FileName = "netstat.exe"
            _netstatProcess.StartInfo.Arguments = "-ano"
            ' Output is read to the end before waiting, since waiting first could stall once the
            ' redirected pipe fills. The wait is capped at 5000 ms.
            _netstatProcess.Start()
            netstatOutput = _netstatProcess.StandardOutput.ReadToEnd
            _netstatProcess.WaitForExit(5000)
            netstatRows = Split(netstatOutput, vbLf)
            tvConn.Nodes.Clear()
            ' The first four elements are skipped as headers, and the empty element after the
            ' final line feed is dropped.
            For _connectionRow = 4 To netstatRows.Length - 2 'for each row
                ' 999 is the marker for "no node yet for this process".
                Dim position As Integer = 999
                netstatRow = netstatRows(_connectionRow).Trim()
                netstatRow = Regex.Replace(netstatRow, "\s{1,1}", "_", RegexOptions.IgnorePatternWhitespace)
                netstatRow = Regex.Replace(netstatRow, "_{2,}", "=")
                lineoflogs = netstatRow.Split(New Char() {"="c}) 'creates array of columns
                'If Column 3+ is not a valid PID then a single "_ " (ie: TCP 127.0.0.1:1029 Listening) exists and PID <> localIpAddress:Port
                Try : ownerProcess = Process.GetProcessById(CInt(lineoflogs(4)))
                Catch ex As Exception
                    'a process that has ended since netstat ran is left out
                    Try : ownerProcess = Process.GetProcessById(CInt(lineoflogs(3)))
                    Catch ex2 As Exception : Continue For
                    End Try
                End Try

                'Check Nodes here and add if needed
                For Each node In tvConn.Nodes
                    ' Node text is compared in the same two forms used when nodes are created.
                    ' MainModule throws for processes that cannot be opened, and the Catch then
                    ' compares using the process name instead.
                    Try
                        If node.Text = ownerProcess.Id.ToString & " " & ownerProcess.MainModule.FileName Then
                            position = node.Index
                        End If
                    Catch ex As Exception
                        If node.Text = ownerProcess.Id.ToString & " " & ownerProcess.ProcessName Then
                            position = node.Index
                        End If
                    End Try
                Next

                ' Addresses are split on ":", giving address then port. Local addresses starting
                ' with "[" still get their process node but no connection child.
                local = lineoflogs(1).Split(New Char() {":"c})
                remote = lineoflogs(2).Split(New Char() {":"c})
                If position = 999 Then
                    Try
                        ' SHGetFileInfo with the icon and small-icon flags puts a small icon
                        ' handle into shfi.hIcon, which is then wrapped as an Icon.
                        fName = ownerProcess.MainModule.FileName
                        'Get icon
                        hImgSmall = SHGetFileInfo(fName, 0, shfi, Marshal.SizeOf(shfi), SHGFI_ICON Or SHGFI_SMALLICON)
                        'Convert the hIcon member to a Drawing.Icon object
                        icon1 = Drawing.Icon.FromHandle(shfi.hIcon)
                        ' Add that image to imagelist1
                        ImageList1.Images.Add(icon1)
                        'Add  a child node to this node in the tree
                        node = tvConn.Nodes.Add(ownerProcess.Id.ToString & " " & ownerProcess.MainModule.FileName)
                        node.ImageIndex = connectionIconIndex
                        node.SelectedImageIndex = connectionIconIndex
                    Catch e2 As Exception
                        ' When the path or icon cannot be read, the first ImageList2 image is
                        ' added and the node is labelled by process name. This keeps the image
                        ' count in step with connectionIconIndex.
                        ImageList1.Images.Add(ImageList2.Images(0))
                        'Add  a child node to this node in the tree
                        node = tvConn.Nodes.Add(ownerProcess.Id.ToString & " " & ownerProcess.ProcessName)
                        node.ImageIndex = connectionIconIndex
                        node.SelectedImageIndex = connectionIconIndex
                    End Try
                    If Not local(0).StartsWith("[") Then
                        If remote(0) = "*" Or remote(0) = "0.0.0.0" Or remote(1) = "*" Or remote(1) = "0" Then
                            node = node.Nodes.Add(lineoflogs(0) & "  " & lineoflogs(1))
                            node.ImageIndex = connectionIconIndex
                            node.SelectedImageIndex = connectionIconIndex

                        Else
                            node = node.Nodes.Add(lineoflogs(0) & "  " & lineoflogs(1) & "       Connected to -->   " & lineoflogs(2))
                            node.ImageIndex = connectionIconIndex
                            node.SelectedImageIndex = connectionIconIndex
                        End If
                    End If
                    ' The index rises once per new process node, matching the single image just
                    ' added.
                    connectionIconIndex += 1 'Increment the index of this picture is not seen before
                Else
                    ' An existing process node is reused, and its children copy its image index.
                    node = tvConn.Nodes.Item(position)
                    If Not local(0).StartsWith("[") Then
                        If remote(0) = "*" Or remote(0) = "0.0.0.0" Or remote(1) = "*" Or remote(1) = "0" Then
                            'Add  a child node to this node in the tree
                            node = node.Nodes.Add(lineoflogs(0) & "  " & lineoflogs(1))
                            node.ImageIndex = tvConn.Nodes.Item(position).ImageIndex
                            node.SelectedImageIndex = tvConn.Nodes.Item(position).ImageIndex

                        Else
                            'Add  a child node to this node in the tree
                            node = node.Nodes.Add(lineoflogs(0) & "  " & lineoflogs(1) & "       Connected to -->   " & lineoflogs(2))
                            node.ImageIndex = tvConn.Nodes.Item(position).ImageIndex
                            node.SelectedImageIndex = tvConn.Nodes.Item(position).ImageIndex
                        End If
                    End If
                End If
                ' Same progress rule as updatelog: +2 per row, capped at 100.
                If UpdateProgressBar.Value < 100 Then UpdateProgressBar.Value += 2
            Next _connectionRow
            ' The shared buffers are cleared so the next refresh starts empty.
            _currentItem = Nothing
            rows = Nothing
            lineoflogs = Nothing
            stroutput = Nothing
            netstatOutput = Nothing
            node = Nothing
            UpdateProgressBar.Visible = False
        Catch ex As Exception
            UpdateProgressBar.Visible = False
        End Try
        ' This sits outside the Try, so the cursor is restored even after a swallowed error.
        Me.Cursor = Cursors.Default
    End Sub

End Class
