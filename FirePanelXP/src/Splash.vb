Imports NetFwTypeLib
Imports System.Runtime.InteropServices
Imports System.ServiceProcess

Public NotInheritable Class XPSP2Wrapper
    ''' <summary>
    ''' Private so only the shared functions are used.
    ''' </summary>
    Private Sub New()
    End Sub

    ''' <summary>
    ''' Each call builds a new manager from its ProgId; CreateObject throws if that class
    ''' cannot be created here.
    ''' </summary>
    Public Shared Function GetFwMgr() As INetFwMgr
        Return DirectCast(CreateObject("HNetCfg.FwMgr"), INetFwMgr)
    End Function

    ''' <summary>
    ''' Creates a new manager on every call and returns the profile in effect at that moment.
    ''' </summary>
    Public Shared Function GetProfile() As INetFwProfile
        Return GetFwMgr().LocalPolicy.CurrentProfile
    End Function

    'INetFwAuthorizedApplication type requires either Name or ProcessImageFileName properties 
    'to be set before it can be added to the Authorized applcations collection.
    Public Shared Function CreateAuthorizedApplication() As INetFwAuthorizedApplication
        ' The new entry is not attached to the firewall until it is added to a collection.
        Return DirectCast(CreateObject("HNetCfg.FwAuthorizedApplication"), INetFwAuthorizedApplication)
    End Function

    'INetFwOpenPort type requires Port to be set before it can be added to 
    'the GloballyOpenPorts collection.
    Public Shared Function CreateOpenPort() As INetFwOpenPort
        Return DirectCast(CreateObject("HNetCfg.FWOpenPort"), INetFwOpenPort)
    End Function

End Class

Public Class splash

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    Private Sub splash_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lVersion2.Text = "Version: " + _
          System.Windows.Forms.Application.ProductVersion
        lTimes.Text = MainForm.times
    End Sub

    ''' <summary>
    ''' ExitTimer starts enabled with a 4000 ms interval, so the first tick closes the splash.
    ''' </summary>
    Private Sub ExitTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitTimer.Tick
        Me.Close()
    End Sub
End Class
