' Holds the state of the main window of a firewall and network monitor. The window owns its
' controls and a tray icon, a shell32 call for fetching file icons, and the control code for
' putting a raw socket into receive-all mode. It also keeps text and integer fields for parsing
' netstat and ping output, and shared Windows Firewall COM objects. Field initializers run inside
' New, after MyBase.New and before InitializeComponent. As a result, the DNS lookup of the local
' host and the creation of the Process objects happen before any control exists. Dispose releases
' the components container and then the base Form.
Imports System.IO
Imports System.Threading
Imports System.Net
Imports System.Net.Sockets
Imports System.Net.NetworkInformation
Imports System.Security.AccessControl
Imports System.Security.Principal
Imports System.ServiceProcess
Imports Microsoft.Win32
Imports System.Runtime.InteropServices
Imports System.ComponentModel
Imports System.Xml.Serialization

Imports NetFwTypeLib                'Used for the Windows firewall interop

Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Each WithEvents field lets handlers bind with Handles clauses. The fields hold Nothing until
    ''' they are assigned, so an event handler written against one only fires once the control is in
    ''' place.
    ''' </summary>
    Friend WithEvents cmTray As System.Windows.Forms.ContextMenu
    Friend WithEvents ColumnHeader25 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader24 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader23 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader22 As System.Windows.Forms.ColumnHeader
    Friend WithEvents miTrayQuit As System.Windows.Forms.MenuItem
    Friend WithEvents ColumnHeader21 As System.Windows.Forms.ColumnHeader
    Friend WithEvents sysicon As System.Windows.Forms.NotifyIcon
    Friend WithEvents ColumnHeader20 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader19 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ContentPanel As System.Windows.Forms.Panel
    Friend WithEvents cmServ As System.Windows.Forms.ContextMenu
    Friend WithEvents ColumnHeader18 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader17 As System.Windows.Forms.ColumnHeader
    Friend WithEvents lvwResults As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader16 As System.Windows.Forms.ColumnHeader
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents ColumnHeader15 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents ColumnHeader14 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader13 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader12 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader11 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents ColumnHeader10 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents ColumnHeader9 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents ColumnHeader8 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents ColumnHeader7 As System.Windows.Forms.ColumnHeader
    Friend WithEvents cmPort As System.Windows.Forms.ContextMenu
    Friend WithEvents txtPortb As System.Windows.Forms.TextBox
    Friend WithEvents ColumnHeader6 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader5 As System.Windows.Forms.ColumnHeader
    Friend WithEvents txtMaxSocks As System.Windows.Forms.TextBox
    Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents txtPort As System.Windows.Forms.TextBox
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents txtHost As System.Windows.Forms.TextBox
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents btnRun As System.Windows.Forms.Button
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents lvSys As System.Windows.Forms.ListView
    Friend WithEvents lvStat As System.Windows.Forms.ListView
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents ImageList2 As System.Windows.Forms.ImageList
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents miExpand As System.Windows.Forms.MenuItem
    Friend WithEvents cmProg As System.Windows.Forms.ContextMenu
    Friend WithEvents miCollapse As System.Windows.Forms.MenuItem
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents miKill As System.Windows.Forms.MenuItem
    Friend WithEvents lVersion As System.Windows.Forms.Label
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents _registerButton As System.Windows.Forms.Button
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents RemoteAdminBox As System.Windows.Forms.CheckBox
    Friend WithEvents cbURTMBD As System.Windows.Forms.CheckBox
    Friend WithEvents cbAIER As System.Windows.Forms.CheckBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents cbND As System.Windows.Forms.CheckBox
    Friend WithEvents cbFE As System.Windows.Forms.CheckBox
    Friend WithEvents ExceptionsNotAllowedBox As System.Windows.Forms.CheckBox
    Friend WithEvents cbAIMR As System.Windows.Forms.CheckBox
    Friend WithEvents miAddProg As System.Windows.Forms.MenuItem
    Friend WithEvents RedirectBox As System.Windows.Forms.CheckBox
    Friend WithEvents OutboundSourceQuenchBox As System.Windows.Forms.CheckBox
    Friend WithEvents OutboundDestinationUnreachableBox As System.Windows.Forms.CheckBox
    Friend WithEvents cbAOPP As System.Windows.Forms.CheckBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cbAOTE As System.Windows.Forms.CheckBox
    Friend WithEvents OutboundPacketTooBigBox As System.Windows.Forms.CheckBox
    Friend WithEvents cbAITR As System.Windows.Forms.CheckBox
    Friend WithEvents cbAIRR As System.Windows.Forms.CheckBox
    Friend WithEvents lvServ As System.Windows.Forms.ListView
    Friend WithEvents lvPort As System.Windows.Forms.ListView
    Friend WithEvents lvProg As System.Windows.Forms.ListView
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents miRemProg As System.Windows.Forms.MenuItem
    Friend WithEvents tvConn As System.Windows.Forms.TreeView
    Friend WithEvents lvSess As System.Windows.Forms.ListView
    Friend WithEvents TabPage9 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage8 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage7 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage6 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage5 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents miAddPort As System.Windows.Forms.MenuItem
    Friend WithEvents miRemPort As System.Windows.Forms.MenuItem
    Friend WithEvents cmConn As System.Windows.Forms.ContextMenu
    Friend WithEvents StatusBar1 As System.Windows.Forms.StatusBar
    Friend WithEvents Splitter1 As System.Windows.Forms.Splitter
    Friend WithEvents cmSess As System.Windows.Forms.ContextMenu
    Friend WithEvents miSourceIP As System.Windows.Forms.MenuItem
    Friend WithEvents miDestIP As System.Windows.Forms.MenuItem
    Friend WithEvents miEdit As System.Windows.Forms.MenuItem
    Friend WithEvents UpdateProgressBar As System.Windows.Forms.ProgressBar
    Friend WithEvents btnUpdate As System.Windows.Forms.Button
    Friend WithEvents ImageList3 As System.Windows.Forms.ImageList
    Friend WithEvents lUpdate As System.Windows.Forms.Label
    Friend WithEvents bHome As System.Windows.Forms.Button
    Friend WithEvents lTimes2 As System.Windows.Forms.Label
    Friend WithEvents Timer2 As System.Windows.Forms.Timer
    '------------------------------------------------ System Icons Code 1 of 3 --------------------------------------
    Const SHGFI_ICON As Integer = &H100
    Const SHGFI_SMALLICON As Integer = &H1
    ''' <summary>
    ''' SHGFI_LARGEICON is zero, so ORing it in changes nothing. A large icon is what you get
    ''' whenever the small flag is absent, so SHGFI_ICON alone gives &amp;H100, a large icon.
    ''' </summary>
    Const SHGFI_LARGEICON As Integer = &H0

    ''' <summary>
    ''' Auto lets the marshaler pick the Unicode entry point on NT-based Windows. cbFileInfo must be
    ''' the marshaled size of SHFILEINFO. An icon handle returned through psfi belongs to the caller
    ''' and has to be freed with DestroyIcon, or each lookup leaks a GDI handle.
    ''' </summary>
    Private Declare Auto Function SHGetFileInfo Lib "shell32.dll" ( _
            ByVal pszPath As String, _
                    ByVal dwFileAttributes As Integer, _
                   ByRef psfi As SHFILEINFO, _
                    ByVal cbFileInfo As Integer, _
                    ByVal uFlags As Integer _
    ) As IntPtr

    'Declarations
    Dim connectionIconIndex As Integer = 0
    Dim programIconIndex As Integer = 0
    '--------------------------------------------------------- End Code 1 of 3 ----------------------------------------

    '------------------------------------------------ Progress bar sniffing code 1 of 5 --------------------------------------
    Dim x As Integer    'used for the progress bar and results
    Dim pending As Integer  'used for the results listview
    ''' <summary>
    ''' Because y is a Double, fractional steps add up. For example, 100 divided across 300 items
    ''' gives 0.333 per item, where an Integer would round each step and drift.
    ''' </summary>
    Dim y As Double 'used to change the value of the progressbar
    Dim stopp As Boolean
    '------------------------------------------------ Progress bar sniffing code 1 of 5 --------------------------------------

    Private Const IOC_VENDOR As Long = &H18000000L
    Private Const IOC_IN As Long = &H80000000
    ''' <summary>
    ''' Tracing the OR: &amp;HFFFFFFFF80000000 Or &amp;H18000000 Or 1 gives &amp;HFFFFFFFF98000001,
    ''' which is -1744830463 and fits in an Integer, so SIO_RCVALL ends up as &amp;H98000001. Passed
    ''' to Socket.IOControl on a raw socket bound to a local address, this Winsock control code
    ''' makes the socket receive all IP packets on that interface.
    ''' </summary>
    Private Const SIO_RCVALL As Integer = IOC_IN Or IOC_VENDOR Or 1

    ''' <summary>
    ''' The watcher and both Process objects are created with the form. No process runs until Start
    ''' is called on one of them.
    ''' </summary>
    Dim _fileWatcher As New System.IO.FileSystemWatcher
    Dim _mainProcess As New Process
    Dim _netstatProcess As New Process
    Dim ownerProcess As Process  'the process that owns a connection
    Dim packetnum As Integer 'used for the graph
    Dim _currentItem As ListViewItem    'used to change the pic in lvProg

    '-------------GET NETWORK CONNECTIONS AND TIE THEM TO A PROCESS WITH NETSTAT AND PING------
    Public _portItem As New ListViewItem   'used for the open ports listview
    Dim node As TreeNode
    'netstat -o variables
    Dim local, remote As String()
    Public output As String
    Public netstatOutput As String
    Public netstatRow As String
    Public netstatRows As String()
    'ping xp variables
    Public filename As String
    Public stroutput As String
    Public strlog As String
    Public _sourceIp As String
    Public targetip As String
    Public lineoflogs As String()
    Public rows As String()
    Public _connectionRow As Integer
    Public last As Integer
    Public first As Integer
    Public position As Integer
    Public row As Integer
    Public targetport As Integer
    Public srcport As Integer
    Public length As Integer
    Public TimeToLive As Integer
    Public ch As Integer
    '---------------------------------------------------------

    '------------------------------------------------------- Common Port Descriptions code 1 of 1 --------------------------------
    Public address As IPAddress
    ''' <summary>
    ''' GetEnvironmentVariable returns Nothing when windir is not set. Paths built from it would
    ''' then lack the Windows folder.
    ''' </summary>
    Dim windir As String = Environment.GetEnvironmentVariable("windir")
    ''' <summary>
    ''' The lookup runs in New, before InitializeComponent. If name resolution fails, the exception
    ''' comes out of the constructor and the form is never created.
    ''' </summary>
    Dim hostInfo As System.Net.IPHostEntry = System.Net.Dns.GetHostByName(System.Net.Dns.GetHostName)

    '----------------------------------------------------- Windows Firewall code 1 of 1 -----------------------------
    Public Shared _firewallManager As INetFwMgr    'define the firewall manager object
    Public Shared oPolicy As INetFwPolicy  'define the firewall Policy object
    Public Shared oProfile As INetFwProfile 'local variable to handle the profiles

    '----------------------------------------------------- Software Updates --------------------------------------------
    Dim updates As Boolean = False
    Dim override As Boolean = False
    Public Shared times As String

    ' Networking statistic definitions (TCP Code 1 of 1 and UDP Code 1 of 1)
    Public TcpStats As IPHlpAPI32Wrapper.MIB_TCPSTATS
    Public UdpStats As IPHlpAPI32Wrapper.MIB_UDPSTATS

    '==================================================== Shutdown Breaking Code =====================================
    Private Shared WM_QUERYENDSESSION As Integer = &H11
    Private Shared systemShutdown As Boolean = False
    '=================================================== System Icon code ======================================
    Private hImgSmall As IntPtr  ' Icon handles
    Private hImgLarge As IntPtr
    Private fName As String       ' File name 

    ''' <summary>
    ''' Order here matters. MyBase.New sets up the Form, the field initializers above run next, and
    ''' only then does InitializeComponent run. Code in a field initializer therefore cannot touch
    ''' controls.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' disposing is True only on an explicit Dispose, not on a finalizer call, so components is
    ''' released only then. components is Nothing when no components were added, hence the check.
    ''' MyBase.Dispose runs in both cases so the window handle is always released.
    ''' </summary>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
#End Region

End Class
