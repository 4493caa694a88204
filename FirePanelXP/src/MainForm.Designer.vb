Partial Public Class MainForm

    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(MainForm))
        Me.lvSess = New System.Windows.Forms.ListView()
        Me.ColumnHeader15 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader16 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader17 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader18 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader19 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader20 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader21 = New System.Windows.Forms.ColumnHeader()
        Me.cmSess = New System.Windows.Forms.ContextMenu()
        Me.miSourceIP = New System.Windows.Forms.MenuItem()
        Me.miDestIP = New System.Windows.Forms.MenuItem()
        Me.cmServ = New System.Windows.Forms.ContextMenu()
        Me.miEdit = New System.Windows.Forms.MenuItem()
        Me.cmTray = New System.Windows.Forms.ContextMenu()
        Me.miTrayQuit = New System.Windows.Forms.MenuItem()
        Me.sysicon = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.ContentPanel = New System.Windows.Forms.Panel()
        Me.lvwResults = New System.Windows.Forms.ListView()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtPortb = New System.Windows.Forms.TextBox()
        Me.txtMaxSocks = New System.Windows.Forms.TextBox()
        Me.txtPort = New System.Windows.Forms.TextBox()
        Me.txtHost = New System.Windows.Forms.TextBox()
        Me.btnRun = New System.Windows.Forms.Button()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.ImageList2 = New System.Windows.Forms.ImageList(Me.components)
        Me.cmConn = New System.Windows.Forms.ContextMenu()
        Me.miExpand = New System.Windows.Forms.MenuItem()
        Me.miCollapse = New System.Windows.Forms.MenuItem()
        Me.miKill = New System.Windows.Forms.MenuItem()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage6 = New System.Windows.Forms.TabPage()
        Me.TabPage7 = New System.Windows.Forms.TabPage()
        Me.tvConn = New System.Windows.Forms.TreeView()
        Me.TabPage8 = New System.Windows.Forms.TabPage()
        Me.lvStat = New System.Windows.Forms.ListView()
        Me.ColumnHeader22 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader23 = New System.Windows.Forms.ColumnHeader()
        Me.TabPage9 = New System.Windows.Forms.TabPage()
        Me.lvSys = New System.Windows.Forms.ListView()
        Me.ColumnHeader24 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader25 = New System.Windows.Forms.ColumnHeader()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.lvProg = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader3 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader4 = New System.Windows.Forms.ColumnHeader()
        Me.cmProg = New System.Windows.Forms.ContextMenu()
        Me.miAddProg = New System.Windows.Forms.MenuItem()
        Me.miRemProg = New System.Windows.Forms.MenuItem()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.lvPort = New System.Windows.Forms.ListView()
        Me.ColumnHeader5 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader6 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader7 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader8 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader9 = New System.Windows.Forms.ColumnHeader()
        Me.cmPort = New System.Windows.Forms.ContextMenu()
        Me.miAddPort = New System.Windows.Forms.MenuItem()
        Me.miRemPort = New System.Windows.Forms.MenuItem()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.lvServ = New System.Windows.Forms.ListView()
        Me.ColumnHeader10 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader11 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader12 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader13 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader14 = New System.Windows.Forms.ColumnHeader()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.cbAIRR = New System.Windows.Forms.CheckBox()
        Me.cbAITR = New System.Windows.Forms.CheckBox()
        Me.OutboundPacketTooBigBox = New System.Windows.Forms.CheckBox()
        Me.cbAOTE = New System.Windows.Forms.CheckBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cbAOPP = New System.Windows.Forms.CheckBox()
        Me.OutboundDestinationUnreachableBox = New System.Windows.Forms.CheckBox()
        Me.OutboundSourceQuenchBox = New System.Windows.Forms.CheckBox()
        Me.RedirectBox = New System.Windows.Forms.CheckBox()
        Me.cbAIMR = New System.Windows.Forms.CheckBox()
        Me.ExceptionsNotAllowedBox = New System.Windows.Forms.CheckBox()
        Me.cbFE = New System.Windows.Forms.CheckBox()
        Me.cbND = New System.Windows.Forms.CheckBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.cbAIER = New System.Windows.Forms.CheckBox()
        Me.cbURTMBD = New System.Windows.Forms.CheckBox()
        Me.RemoteAdminBox = New System.Windows.Forms.CheckBox()
        Me.TabPage5 = New System.Windows.Forms.TabPage()
        Me.lVersion = New System.Windows.Forms.Label()
        Me.lTimes2 = New System.Windows.Forms.Label()
        Me.bHome = New System.Windows.Forms.Button()
        Me.lUpdate = New System.Windows.Forms.Label()
        Me.btnUpdate = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me._registerButton = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.ImageList3 = New System.Windows.Forms.ImageList(Me.components)
        Me.StatusBar1 = New System.Windows.Forms.StatusBar()
        Me.Splitter1 = New System.Windows.Forms.Splitter()
        Me.UpdateProgressBar = New System.Windows.Forms.ProgressBar()
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.ContentPanel.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage6.SuspendLayout()
        Me.TabPage7.SuspendLayout()
        Me.TabPage8.SuspendLayout()
        Me.TabPage9.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.TabPage5.SuspendLayout()
        Me.SuspendLayout()
        '
        'lvSess
        '
        Me.lvSess.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader15, Me.ColumnHeader16, Me.ColumnHeader17, Me.ColumnHeader18, Me.ColumnHeader19, Me.ColumnHeader20, Me.ColumnHeader21})
        Me.lvSess.ContextMenu = Me.cmSess
        Me.lvSess.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.lvSess.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lvSess.FullRowSelect = True
        Me.lvSess.Location = New System.Drawing.Point(0, 0)
        Me.lvSess.Name = "lvSess"
        Me.lvSess.Size = New System.Drawing.Size(458, 338)
        Me.lvSess.TabIndex = 2
        Me.lvSess.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader15
        '
        Me.ColumnHeader15.Text = "Time"
        '
        'ColumnHeader16
        '
        Me.ColumnHeader16.Text = "Status"
        '
        'ColumnHeader17
        '
        Me.ColumnHeader17.Text = "Protocol"
        '
        'ColumnHeader18
        '
        Me.ColumnHeader18.Text = "Source IP"
        '
        'ColumnHeader19
        '
        Me.ColumnHeader19.Text = "Port"
        '
        'ColumnHeader20
        '
        Me.ColumnHeader20.Text = "Destination IP"
        '
        'ColumnHeader21
        '
        Me.ColumnHeader21.Text = "Port"
        '
        'cmSess
        '
        Me.cmSess.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.miSourceIP, Me.miDestIP})
        '
        'miSourceIP
        '
        Me.miSourceIP.Index = 0
        Me.miSourceIP.Text = "Copy Source IP"
        '
        'miDestIP
        '
        Me.miDestIP.Index = 1
        Me.miDestIP.Text = "Copy Destination IP"
        '
        'cmServ
        '
        Me.cmServ.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.miEdit})
        '
        'miEdit
        '
        Me.miEdit.Index = 0
        Me.miEdit.Text = "Edit"
        '
        'cmTray
        '
        Me.cmTray.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.miTrayQuit})
        '
        'miTrayQuit
        '
        Me.miTrayQuit.Index = 0
        Me.miTrayQuit.Text = "Quit"
        '
        'sysicon
        '
        Me.sysicon.ContextMenu = Me.cmTray
        Me.sysicon.Icon = CType(resources.GetObject("sysicon.Icon"), System.Drawing.Icon)
        Me.sysicon.Text = "FirePanel XP"
        Me.sysicon.Visible = True
        '
        'ContentPanel
        '
        Me.ContentPanel.Controls.Add(Me.lvwResults)
        Me.ContentPanel.Controls.Add(Me.GroupBox1)
        Me.ContentPanel.Location = New System.Drawing.Point(152, -8)
        Me.ContentPanel.Name = "ContentPanel"
        Me.ContentPanel.Size = New System.Drawing.Size(768, 8)
        Me.ContentPanel.TabIndex = 38
        '
        'lvwResults
        '
        Me.lvwResults.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lvwResults.ForeColor = System.Drawing.Color.Black
        Me.lvwResults.Location = New System.Drawing.Point(8, 8)
        Me.lvwResults.Name = "lvwResults"
        Me.lvwResults.Size = New System.Drawing.Size(576, 408)
        Me.lvwResults.TabIndex = 17
        Me.lvwResults.View = System.Windows.Forms.View.List
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.txtPortb)
        Me.GroupBox1.Controls.Add(Me.txtMaxSocks)
        Me.GroupBox1.Controls.Add(Me.txtPort)
        Me.GroupBox1.Controls.Add(Me.txtHost)
        Me.GroupBox1.Controls.Add(Me.btnRun)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Location = New System.Drawing.Point(592, 8)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(192, 216)
        Me.GroupBox1.TabIndex = 18
        Me.GroupBox1.TabStop = False
        '
        'Label5
        '
        Me.Label5.Anchor = (System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right)
        Me.Label5.Location = New System.Drawing.Point(16, 168)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(168, 16)
        Me.Label5.TabIndex = 15
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(8, 88)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(64, 23)
        Me.Label3.TabIndex = 14
        Me.Label3.Text = "Max socks"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(8, 64)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(64, 23)
        Me.Label6.TabIndex = 13
        Me.Label6.Text = "End"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(8, 40)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(64, 23)
        Me.Label7.TabIndex = 12
        Me.Label7.Text = "Start"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(8, 16)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(64, 23)
        Me.Label8.TabIndex = 11
        Me.Label8.Text = "Address"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtPortb
        '
        Me.txtPortb.Location = New System.Drawing.Point(80, 64)
        Me.txtPortb.Name = "txtPortb"
        Me.txtPortb.Size = New System.Drawing.Size(40, 20)
        Me.txtPortb.TabIndex = 8
        Me.txtPortb.Text = "1024"
        '
        'txtMaxSocks
        '
        Me.txtMaxSocks.Location = New System.Drawing.Point(80, 88)
        Me.txtMaxSocks.Name = "txtMaxSocks"
        Me.txtMaxSocks.Size = New System.Drawing.Size(40, 20)
        Me.txtMaxSocks.TabIndex = 10
        Me.txtMaxSocks.Text = "40"
        '
        'txtPort
        '
        Me.txtPort.Location = New System.Drawing.Point(80, 40)
        Me.txtPort.Name = "txtPort"
        Me.txtPort.Size = New System.Drawing.Size(40, 20)
        Me.txtPort.TabIndex = 7
        Me.txtPort.Text = "1"
        '
        'txtHost
        '
        Me.txtHost.Location = New System.Drawing.Point(80, 16)
        Me.txtHost.Name = "txtHost"
        Me.txtHost.TabIndex = 6
        Me.txtHost.Text = "localhost"
        '
        'btnRun
        '
        Me.btnRun.Location = New System.Drawing.Point(128, 40)
        Me.btnRun.Name = "btnRun"
        Me.btnRun.Size = New System.Drawing.Size(48, 72)
        Me.btnRun.TabIndex = 4
        Me.btnRun.Text = "Scan"
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(16, 192)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(168, 16)
        Me.Label9.TabIndex = 16
        '
        'ImageList1
        '
        Me.ImageList1.ImageSize = New System.Drawing.Size(16, 16)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        '
        'ImageList2
        '
        Me.ImageList2.ImageSize = New System.Drawing.Size(16, 16)
        Me.ImageList2.ImageStream = CType(resources.GetObject("ImageList2.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList2.TransparentColor = System.Drawing.Color.Transparent
        '
        'cmConn
        '
        Me.cmConn.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.miExpand, Me.miCollapse, Me.miKill})
        '
        'miExpand
        '
        Me.miExpand.Index = 0
        Me.miExpand.Text = "Expand All"
        '
        'miCollapse
        '
        Me.miCollapse.Index = 1
        Me.miCollapse.Text = "Collapse All"
        '
        'miKill
        '
        Me.miKill.Index = 2
        Me.miKill.Text = "Kill Process"
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.TabPage6)
        Me.TabControl1.Controls.Add(Me.TabPage7)
        Me.TabControl1.Controls.Add(Me.TabPage8)
        Me.TabControl1.Controls.Add(Me.TabPage9)
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Controls.Add(Me.TabPage5)
        Me.TabControl1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TabControl1.Location = New System.Drawing.Point(0, 0)
        Me.TabControl1.Multiline = True
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.ShowToolTips = True
        Me.TabControl1.Size = New System.Drawing.Size(466, 364)
        Me.TabControl1.TabIndex = 42
        '
        'TabPage6
        '
        Me.TabPage6.Controls.Add(Me.lvSess)
        Me.TabPage6.Location = New System.Drawing.Point(4, 22)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Size = New System.Drawing.Size(458, 338)
        Me.TabPage6.TabIndex = 5
        Me.TabPage6.Text = "Sessions"
        '
        'TabPage7
        '
        Me.TabPage7.Controls.Add(Me.tvConn)
        Me.TabPage7.Location = New System.Drawing.Point(4, 22)
        Me.TabPage7.Name = "TabPage7"
        Me.TabPage7.Size = New System.Drawing.Size(458, 338)
        Me.TabPage7.TabIndex = 6
        Me.TabPage7.Text = "Connections"
        '
        'tvConn
        '
        Me.tvConn.ContextMenu = Me.cmConn
        Me.tvConn.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.tvConn.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tvConn.ImageIndex = -1
        Me.tvConn.Location = New System.Drawing.Point(0, 0)
        Me.tvConn.Name = "tvConn"
        Me.tvConn.SelectedImageIndex = -1
        Me.tvConn.Size = New System.Drawing.Size(458, 338)
        Me.tvConn.TabIndex = 42
        '
        'TabPage8
        '
        Me.TabPage8.Controls.Add(Me.lvStat)
        Me.TabPage8.Location = New System.Drawing.Point(4, 22)
        Me.TabPage8.Name = "TabPage8"
        Me.TabPage8.Size = New System.Drawing.Size(458, 338)
        Me.TabPage8.TabIndex = 7
        Me.TabPage8.Text = "Stats"
        '
        'lvStat
        '
        Me.lvStat.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader22, Me.ColumnHeader23})
        Me.lvStat.ContextMenu = Me.cmServ
        Me.lvStat.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.lvStat.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lvStat.FullRowSelect = True
        Me.lvStat.Location = New System.Drawing.Point(0, 0)
        Me.lvStat.Name = "lvStat"
        Me.lvStat.Size = New System.Drawing.Size(458, 338)
        Me.lvStat.TabIndex = 3
        Me.lvStat.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader22
        '
        Me.ColumnHeader22.Text = "Property"
        '
        'ColumnHeader23
        '
        Me.ColumnHeader23.Text = "Value"
        '
        'TabPage9
        '
        Me.TabPage9.Controls.Add(Me.lvSys)
        Me.TabPage9.Location = New System.Drawing.Point(4, 22)
        Me.TabPage9.Name = "TabPage9"
        Me.TabPage9.Size = New System.Drawing.Size(458, 338)
        Me.TabPage9.TabIndex = 8
        Me.TabPage9.Text = "System"
        '
        'lvSys
        '
        Me.lvSys.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader24, Me.ColumnHeader25})
        Me.lvSys.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.lvSys.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lvSys.FullRowSelect = True
        Me.lvSys.Location = New System.Drawing.Point(0, 0)
        Me.lvSys.Name = "lvSys"
        Me.lvSys.Size = New System.Drawing.Size(458, 338)
        Me.lvSys.TabIndex = 3
        Me.lvSys.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader24
        '
        Me.ColumnHeader24.Text = "Property"
        '
        'ColumnHeader25
        '
        Me.ColumnHeader25.Text = "Value"
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.lvProg)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Size = New System.Drawing.Size(458, 338)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Programs"
        '
        'lvProg
        '
        Me.lvProg.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3, Me.ColumnHeader4})
        Me.lvProg.ContextMenu = Me.cmProg
        Me.lvProg.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.lvProg.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lvProg.FullRowSelect = True
        Me.lvProg.Location = New System.Drawing.Point(0, 0)
        Me.lvProg.Name = "lvProg"
        Me.lvProg.Size = New System.Drawing.Size(458, 338)
        Me.lvProg.TabIndex = 3
        Me.lvProg.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Program"
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Path"
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "Scope"
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "Status"
        '
        'cmProg
        '
        Me.cmProg.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.miAddProg, Me.miRemProg})
        '
        'miAddProg
        '
        Me.miAddProg.Index = 0
        Me.miAddProg.Text = "Add"
        '
        'miRemProg
        '
        Me.miRemProg.Index = 1
        Me.miRemProg.Text = "Remove"
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.lvPort)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Size = New System.Drawing.Size(458, 338)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Ports"
        '
        'lvPort
        '
        Me.lvPort.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader5, Me.ColumnHeader6, Me.ColumnHeader7, Me.ColumnHeader8, Me.ColumnHeader9})
        Me.lvPort.ContextMenu = Me.cmPort
        Me.lvPort.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.lvPort.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lvPort.FullRowSelect = True
        Me.lvPort.Location = New System.Drawing.Point(0, 0)
        Me.lvPort.Name = "lvPort"
        Me.lvPort.Size = New System.Drawing.Size(458, 338)
        Me.lvPort.TabIndex = 3
        Me.lvPort.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader5
        '
        Me.ColumnHeader5.Text = "Name"
        '
        'ColumnHeader6
        '
        Me.ColumnHeader6.Text = "Port"
        '
        'ColumnHeader7
        '
        Me.ColumnHeader7.Text = "Protocol"
        '
        'ColumnHeader8
        '
        Me.ColumnHeader8.Text = "Scope"
        '
        'ColumnHeader9
        '
        Me.ColumnHeader9.Text = "Status"
        '
        'cmPort
        '
        Me.cmPort.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.miAddPort, Me.miRemPort})
        '
        'miAddPort
        '
        Me.miAddPort.Index = 0
        Me.miAddPort.Text = "Add"
        '
        'miRemPort
        '
        Me.miRemPort.Index = 1
        Me.miRemPort.Text = "Remove"
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.lvServ)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(458, 338)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Services"
        '
        'lvServ
        '
        Me.lvServ.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader10, Me.ColumnHeader11, Me.ColumnHeader12, Me.ColumnHeader13, Me.ColumnHeader14})
        Me.lvServ.ContextMenu = Me.cmServ
        Me.lvServ.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.lvServ.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lvServ.FullRowSelect = True
        Me.lvServ.Location = New System.Drawing.Point(0, 0)
        Me.lvServ.Name = "lvServ"
        Me.lvServ.Size = New System.Drawing.Size(458, 338)
        Me.lvServ.TabIndex = 3
        Me.lvServ.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader10
        '
        Me.ColumnHeader10.Text = "Name"
        '
        'ColumnHeader11
        '
        Me.ColumnHeader11.Text = "Scope"
        '
        'ColumnHeader12
        '
        Me.ColumnHeader12.Text = "Status"
        '
        'ColumnHeader13
        '
        Me.ColumnHeader13.Text = "Custom"
        '
        'ColumnHeader14
        '
        Me.ColumnHeader14.Text = "Ports"
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.cbAIRR)
        Me.TabPage4.Controls.Add(Me.cbAITR)
        Me.TabPage4.Controls.Add(Me.OutboundPacketTooBigBox)
        Me.TabPage4.Controls.Add(Me.cbAOTE)
        Me.TabPage4.Controls.Add(Me.Label2)
        Me.TabPage4.Controls.Add(Me.cbAOPP)
        Me.TabPage4.Controls.Add(Me.OutboundDestinationUnreachableBox)
        Me.TabPage4.Controls.Add(Me.OutboundSourceQuenchBox)
        Me.TabPage4.Controls.Add(Me.RedirectBox)
        Me.TabPage4.Controls.Add(Me.cbAIMR)
        Me.TabPage4.Controls.Add(Me.ExceptionsNotAllowedBox)
        Me.TabPage4.Controls.Add(Me.cbFE)
        Me.TabPage4.Controls.Add(Me.cbND)
        Me.TabPage4.Controls.Add(Me.Label10)
        Me.TabPage4.Controls.Add(Me.cbAIER)
        Me.TabPage4.Controls.Add(Me.cbURTMBD)
        Me.TabPage4.Controls.Add(Me.RemoteAdminBox)
        Me.TabPage4.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Size = New System.Drawing.Size(458, 338)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "Options"
        '
        'cbAIRR
        '
        Me.cbAIRR.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cbAIRR.Font = New System.Drawing.Font("Lucida Sans Unicode", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbAIRR.Location = New System.Drawing.Point(32, 192)
        Me.cbAIRR.Name = "cbAIRR"
        Me.cbAIRR.Size = New System.Drawing.Size(400, 16)
        Me.cbAIRR.TabIndex = 48
        Me.cbAIRR.Text = "Allow Inbound Router Request"
        '
        'cbAITR
        '
        Me.cbAITR.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cbAITR.Font = New System.Drawing.Font("Lucida Sans Unicode", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbAITR.Location = New System.Drawing.Point(32, 176)
        Me.cbAITR.Name = "cbAITR"
        Me.cbAITR.Size = New System.Drawing.Size(400, 16)
        Me.cbAITR.TabIndex = 47
        Me.cbAITR.Text = "Allow Inbound Timestamp Request"
        '
        'OutboundPacketTooBigBox
        '
        Me.OutboundPacketTooBigBox.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.OutboundPacketTooBigBox.Font = New System.Drawing.Font("Lucida Sans Unicode", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OutboundPacketTooBigBox.Location = New System.Drawing.Point(32, 208)
        Me.OutboundPacketTooBigBox.Name = "OutboundPacketTooBigBox"
        Me.OutboundPacketTooBigBox.Size = New System.Drawing.Size(400, 16)
        Me.OutboundPacketTooBigBox.TabIndex = 52
        Me.OutboundPacketTooBigBox.Text = "Allow Outbound Packet Too Big"
        '
        'cbAOTE
        '
        Me.cbAOTE.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cbAOTE.Font = New System.Drawing.Font("Lucida Sans Unicode", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbAOTE.Location = New System.Drawing.Point(32, 224)
        Me.cbAOTE.Name = "cbAOTE"
        Me.cbAOTE.Size = New System.Drawing.Size(400, 16)
        Me.cbAOTE.TabIndex = 51
        Me.cbAOTE.Text = "Allow Outbound Time Exceeded"
        '
        'Label2
        '
        Me.Label2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label2.Font = New System.Drawing.Font("Lucida Sans Unicode", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(32, 128)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(400, 16)
        Me.Label2.TabIndex = 54
        Me.Label2.Text = "ICMP Hardening Options"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cbAOPP
        '
        Me.cbAOPP.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cbAOPP.Font = New System.Drawing.Font("Lucida Sans Unicode", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbAOPP.Location = New System.Drawing.Point(32, 240)
        Me.cbAOPP.Name = "cbAOPP"
        Me.cbAOPP.Size = New System.Drawing.Size(400, 16)
        Me.cbAOPP.TabIndex = 50
        Me.cbAOPP.Text = "Allow Outbound Parameter Problem"
        '
        'OutboundDestinationUnreachableBox
        '
        Me.OutboundDestinationUnreachableBox.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.OutboundDestinationUnreachableBox.Font = New System.Drawing.Font("Lucida Sans Unicode", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OutboundDestinationUnreachableBox.Location = New System.Drawing.Point(32, 272)
        Me.OutboundDestinationUnreachableBox.Name = "OutboundDestinationUnreachableBox"
        Me.OutboundDestinationUnreachableBox.Size = New System.Drawing.Size(400, 16)
        Me.OutboundDestinationUnreachableBox.TabIndex = 49
        Me.OutboundDestinationUnreachableBox.Text = "Allow Outbound Destination Unreachable"
        '
        'OutboundSourceQuenchBox
        '
        Me.OutboundSourceQuenchBox.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.OutboundSourceQuenchBox.Font = New System.Drawing.Font("Lucida Sans Unicode", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OutboundSourceQuenchBox.Location = New System.Drawing.Point(32, 256)
        Me.OutboundSourceQuenchBox.Name = "OutboundSourceQuenchBox"
        Me.OutboundSourceQuenchBox.Size = New System.Drawing.Size(400, 16)
        Me.OutboundSourceQuenchBox.TabIndex = 46
        Me.OutboundSourceQuenchBox.Text = "Allow Outbound Source Quench"
        '
        'RedirectBox
        '
        Me.RedirectBox.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.RedirectBox.Font = New System.Drawing.Font("Lucida Sans Unicode", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RedirectBox.Location = New System.Drawing.Point(32, 288)
        Me.RedirectBox.Name = "RedirectBox"
        Me.RedirectBox.Size = New System.Drawing.Size(400, 16)
        Me.RedirectBox.TabIndex = 45
        Me.RedirectBox.Text = "Allow Redirect"
        '
        'cbAIMR
        '
        Me.cbAIMR.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cbAIMR.Font = New System.Drawing.Font("Lucida Sans Unicode", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbAIMR.Location = New System.Drawing.Point(32, 160)
        Me.cbAIMR.Name = "cbAIMR"
        Me.cbAIMR.Size = New System.Drawing.Size(400, 16)
        Me.cbAIMR.TabIndex = 44
        Me.cbAIMR.Text = "Allow Inbound Mask Request"
        '
        'ExceptionsNotAllowedBox
        '
        Me.ExceptionsNotAllowedBox.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.ExceptionsNotAllowedBox.Font = New System.Drawing.Font("Lucida Sans Unicode", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ExceptionsNotAllowedBox.Location = New System.Drawing.Point(32, 64)
        Me.ExceptionsNotAllowedBox.Name = "ExceptionsNotAllowedBox"
        Me.ExceptionsNotAllowedBox.Size = New System.Drawing.Size(400, 16)
        Me.ExceptionsNotAllowedBox.TabIndex = 43
        Me.ExceptionsNotAllowedBox.Text = "Do Not Allow Exceptions"
        '
        'cbFE
        '
        Me.cbFE.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cbFE.Font = New System.Drawing.Font("Lucida Sans Unicode", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbFE.Location = New System.Drawing.Point(32, 32)
        Me.cbFE.Name = "cbFE"
        Me.cbFE.Size = New System.Drawing.Size(400, 16)
        Me.cbFE.TabIndex = 42
        Me.cbFE.Text = "Firewall Enabled "
        '
        'cbND
        '
        Me.cbND.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cbND.Font = New System.Drawing.Font("Lucida Sans Unicode", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbND.Location = New System.Drawing.Point(32, 48)
        Me.cbND.Name = "cbND"
        Me.cbND.Size = New System.Drawing.Size(400, 16)
        Me.cbND.TabIndex = 41
        Me.cbND.Text = "Disable Notification"
        '
        'Label10
        '
        Me.Label10.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label10.Font = New System.Drawing.Font("Lucida Sans Unicode", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(32, 16)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(400, 16)
        Me.Label10.TabIndex = 38
        Me.Label10.Text = "Firewall Options"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cbAIER
        '
        Me.cbAIER.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cbAIER.Font = New System.Drawing.Font("Lucida Sans Unicode", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbAIER.Location = New System.Drawing.Point(32, 144)
        Me.cbAIER.Name = "cbAIER"
        Me.cbAIER.Size = New System.Drawing.Size(400, 16)
        Me.cbAIER.TabIndex = 39
        Me.cbAIER.Text = "Allow Inbound Echo Request (ping from outside)"
        '
        'cbURTMBD
        '
        Me.cbURTMBD.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cbURTMBD.Font = New System.Drawing.Font("Lucida Sans Unicode", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbURTMBD.Location = New System.Drawing.Point(32, 80)
        Me.cbURTMBD.Name = "cbURTMBD"
        Me.cbURTMBD.Size = New System.Drawing.Size(400, 16)
        Me.cbURTMBD.TabIndex = 40
        Me.cbURTMBD.Text = "Disable Response to Multicast Broadcast"
        '
        'RemoteAdminBox
        '
        Me.RemoteAdminBox.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.RemoteAdminBox.Font = New System.Drawing.Font("Lucida Sans Unicode", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RemoteAdminBox.Location = New System.Drawing.Point(32, 96)
        Me.RemoteAdminBox.Name = "RemoteAdminBox"
        Me.RemoteAdminBox.Size = New System.Drawing.Size(400, 16)
        Me.RemoteAdminBox.TabIndex = 53
        Me.RemoteAdminBox.Text = "Allow Remote Admin"
        '
        'TabPage5
        '
        Me.TabPage5.Controls.Add(Me.lVersion)
        Me.TabPage5.Controls.Add(Me.lTimes2)
        Me.TabPage5.Controls.Add(Me.bHome)
        Me.TabPage5.Controls.Add(Me.lUpdate)
        Me.TabPage5.Controls.Add(Me.btnUpdate)
        Me.TabPage5.Controls.Add(Me.Button1)
        Me.TabPage5.Controls.Add(Me._registerButton)
        Me.TabPage5.Controls.Add(Me.Label1)
        Me.TabPage5.Controls.Add(Me.Label12)
        Me.TabPage5.Controls.Add(Me.Label27)
        Me.TabPage5.Controls.Add(Me.Label30)
        Me.TabPage5.Controls.Add(Me.Label4)
        Me.TabPage5.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.TabPage5.Location = New System.Drawing.Point(4, 22)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Size = New System.Drawing.Size(458, 338)
        Me.TabPage5.TabIndex = 4
        Me.TabPage5.Text = "About"
        '
        'lVersion
        '
        Me.lVersion.BackColor = System.Drawing.Color.WhiteSmoke
        Me.lVersion.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lVersion.Font = New System.Drawing.Font("Lucida Sans Unicode", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lVersion.Location = New System.Drawing.Point(336, 48)
        Me.lVersion.Name = "lVersion"
        Me.lVersion.Size = New System.Drawing.Size(112, 24)
        Me.lVersion.TabIndex = 54
        Me.lVersion.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lTimes2
        '
        Me.lTimes2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lTimes2.Font = New System.Drawing.Font("Lucida Sans Unicode", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lTimes2.ForeColor = System.Drawing.Color.Black
        Me.lTimes2.Location = New System.Drawing.Point(240, 104)
        Me.lTimes2.Name = "lTimes2"
        Me.lTimes2.Size = New System.Drawing.Size(216, 96)
        Me.lTimes2.TabIndex = 67
        Me.lTimes2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'bHome
        '
        Me.bHome.Font = New System.Drawing.Font("Lucida Sans Unicode", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bHome.Location = New System.Drawing.Point(8, 312)
        Me.bHome.Name = "bHome"
        Me.bHome.Size = New System.Drawing.Size(176, 23)
        Me.bHome.TabIndex = 66
        Me.bHome.Text = "Website"
        '
        'lUpdate
        '
        Me.lUpdate.Font = New System.Drawing.Font("Lucida Sans Unicode", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lUpdate.Location = New System.Drawing.Point(72, 216)
        Me.lUpdate.Name = "lUpdate"
        Me.lUpdate.Size = New System.Drawing.Size(328, 56)
        Me.lUpdate.TabIndex = 65
        Me.lUpdate.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnUpdate
        '
        Me.btnUpdate.Font = New System.Drawing.Font("Lucida Sans Unicode", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnUpdate.Location = New System.Drawing.Point(280, 312)
        Me.btnUpdate.Name = "btnUpdate"
        Me.btnUpdate.Size = New System.Drawing.Size(176, 23)
        Me.btnUpdate.TabIndex = 64
        Me.btnUpdate.Text = "Check For Update"
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.SystemColors.Control
        Me.Button1.Font = New System.Drawing.Font("Lucida Sans Unicode", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.Location = New System.Drawing.Point(280, 280)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(176, 23)
        Me.Button1.TabIndex = 63
        Me.Button1.Text = "Get Activation Code"
        '
        '_registerButton
        '
        Me._registerButton.BackColor = System.Drawing.SystemColors.Control
        Me._registerButton.Font = New System.Drawing.Font("Lucida Sans Unicode", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._registerButton.Location = New System.Drawing.Point(8, 280)
        Me._registerButton.Name = "_registerButton"
        Me._registerButton.Size = New System.Drawing.Size(176, 23)
        Me._registerButton.TabIndex = 62
        Me._registerButton.Text = "Enter License Info"
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Lucida Sans Unicode", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(16, 128)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(208, 23)
        Me.Label1.TabIndex = 59
        Me.Label1.Text = "Windows XP SP2"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label12
        '
        Me.Label12.Font = New System.Drawing.Font("Lucida Sans Unicode", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(16, 152)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(208, 23)
        Me.Label12.TabIndex = 56
        Me.Label12.Text = "Windows Server 2003 SP1"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label27
        '
        Me.Label27.Font = New System.Drawing.Font("Lucida Sans Unicode", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.Location = New System.Drawing.Point(16, 176)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(208, 23)
        Me.Label27.TabIndex = 60
        Me.Label27.Text = "©Northwind Labs 2005"
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label30
        '
        Me.Label30.Font = New System.Drawing.Font("Lucida Sans Unicode", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.Location = New System.Drawing.Point(16, 104)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(208, 23)
        Me.Label30.TabIndex = 58
        Me.Label30.Text = "Designed for"
        Me.Label30.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Label4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label4.Font = New System.Drawing.Font("Lucida Sans Unicode", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Image = CType(resources.GetObject("Label4.Image"), System.Drawing.Image)
        Me.Label4.Location = New System.Drawing.Point(8, 8)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(448, 72)
        Me.Label4.TabIndex = 53
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ImageList3
        '
        Me.ImageList3.ImageSize = New System.Drawing.Size(16, 16)
        Me.ImageList3.TransparentColor = System.Drawing.Color.Transparent
        '
        'StatusBar1
        '
        Me.StatusBar1.Location = New System.Drawing.Point(0, 368)
        Me.StatusBar1.Name = "StatusBar1"
        Me.StatusBar1.Size = New System.Drawing.Size(466, 16)
        Me.StatusBar1.TabIndex = 43
        '
        'Splitter1
        '
        Me.Splitter1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Splitter1.Location = New System.Drawing.Point(0, 365)
        Me.Splitter1.Name = "Splitter1"
        Me.Splitter1.Size = New System.Drawing.Size(466, 3)
        Me.Splitter1.TabIndex = 44
        Me.Splitter1.TabStop = False
        '
        'UpdateProgressBar
        '
        Me.UpdateProgressBar.Location = New System.Drawing.Point(16, 368)
        Me.UpdateProgressBar.Name = "UpdateProgressBar"
        Me.UpdateProgressBar.Size = New System.Drawing.Size(440, 14)
        Me.UpdateProgressBar.TabIndex = 47
        Me.UpdateProgressBar.Visible = False
        '
        'Timer2
        '
        Me.Timer2.Enabled = True
        Me.Timer2.Interval = 86400000
        '
        'MainForm
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(466, 384)
        Me.Controls.Add(Me.UpdateProgressBar)
        Me.Controls.Add(Me.Splitter1)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.ContentPanel)
        Me.Controls.Add(Me.StatusBar1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "MainForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "FirePanel XP"
        Me.ContentPanel.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage6.ResumeLayout(False)
        Me.TabPage7.ResumeLayout(False)
        Me.TabPage8.ResumeLayout(False)
        Me.TabPage9.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage5.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
