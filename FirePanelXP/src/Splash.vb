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
        Dim returnValue As INetFwMgr
        Dim res As Object
        res = CreateObject("HNetCfg.FwMgr")
        returnValue = DirectCast(res, INetFwMgr)
        Return returnValue
    End Function

    ''' <summary>
    ''' Creates a new manager on every call and returns the profile in effect at that moment.
    ''' </summary>
    Public Shared Function GetProfile() As INetFwProfile
        Dim fwMgr As INetFwMgr = GetFwMgr()
        Dim fwPolicy As INetFwPolicy = fwMgr.LocalPolicy
        Dim currentProfile As INetFwProfile = fwPolicy.CurrentProfile
        Return currentProfile
    End Function

    'INetFwAuthorizedApplication type requires either Name or ProcessImageFileName properties 
    'to be set before it can be added to the Authorized applcations collection.
    Public Shared Function CreateAuthorizedApplication() As INetFwAuthorizedApplication
        ' The new entry is not attached to the firewall until it is added to a collection.
        Dim returnValue As INetFwAuthorizedApplication
        Dim res As Object
        res = CreateObject("HNetCfg.FwAuthorizedApplication")
        returnValue = DirectCast(res, INetFwAuthorizedApplication)
        Return returnValue
    End Function

    'INetFwOpenPort type requires Port to be set before it can be added to 
    'the GloballyOpenPorts collection.
    Public Shared Function CreateOpenPort() As INetFwOpenPort
        Dim returnValue As INetFwOpenPort
        Dim res As Object
        res = CreateObject("HNetCfg.FWOpenPort")
        returnValue = DirectCast(res, INetFwOpenPort)
        Return returnValue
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
