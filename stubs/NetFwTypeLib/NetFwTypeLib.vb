' Stand-in for the Windows Firewall COM server (HNetCfg) and its interop NetFwTypeLib, which this
' machine does not have. It keeps the firewall's bookkeeping for real, in one firewall state per
' process that every manager shares; it filters no traffic.
Namespace NetFwTypeLib

    Public Enum NET_FW_SCOPE_
        NET_FW_SCOPE_ALL = 0
        NET_FW_SCOPE_LOCAL_SUBNET = 1
        NET_FW_SCOPE_CUSTOM = 2
    End Enum

    Public Enum NET_FW_IP_PROTOCOL_
        NET_FW_IP_PROTOCOL_TCP = 6
        NET_FW_IP_PROTOCOL_UDP = 17
    End Enum

    Public Enum NET_FW_IP_VERSION_
        NET_FW_IP_VERSION_V4 = 0
        NET_FW_IP_VERSION_V6 = 1
        NET_FW_IP_VERSION_ANY = 2
    End Enum

    Public Enum NET_FW_SERVICE_TYPE_
        NET_FW_SERVICE_FILE_AND_PRINT = 0
        NET_FW_SERVICE_UPNP = 1
        NET_FW_SERVICE_REMOTE_DESKTOP = 2
    End Enum

    Public Interface INetFwMgr
        ReadOnly Property LocalPolicy As INetFwPolicy
    End Interface

    Public Interface INetFwPolicy
        ReadOnly Property CurrentProfile As INetFwProfile
    End Interface

    Public Interface INetFwProfile
        Property FirewallEnabled As Boolean
        Property ExceptionsNotAllowed As Boolean
        Property NotificationsDisabled As Boolean
        Property UnicastResponsesToMulticastBroadcastDisabled As Boolean
        ReadOnly Property RemoteAdminSettings As INetFwRemoteAdminSettings
        ReadOnly Property IcmpSettings As INetFwIcmpSettings
        ReadOnly Property AuthorizedApplications As INetFwAuthorizedApplications
        ReadOnly Property GloballyOpenPorts As INetFwOpenPorts
        ReadOnly Property Services As INetFwServices
    End Interface

    Public Interface INetFwRemoteAdminSettings
        Property Enabled As Boolean
    End Interface

    Public Interface INetFwIcmpSettings
        Property AllowInboundEchoRequest As Boolean
        Property AllowInboundMaskRequest As Boolean
        Property AllowInboundRouterRequest As Boolean
        Property AllowInboundTimestampRequest As Boolean
        Property AllowOutboundDestinationUnreachable As Boolean
        Property AllowOutboundPacketTooBig As Boolean
        Property AllowOutboundParameterProblem As Boolean
        Property AllowOutboundSourceQuench As Boolean
        Property AllowOutboundTimeExceeded As Boolean
        Property AllowRedirect As Boolean
    End Interface

    Public Interface INetFwAuthorizedApplication
        Property Name As String
        Property ProcessImageFileName As String
        Property IpVersion As NET_FW_IP_VERSION_
        Property Scope As NET_FW_SCOPE_
        Property RemoteAddresses As String
        Property Enabled As Boolean
    End Interface

    Public Interface INetFwAuthorizedApplications
        Inherits IEnumerable
        Sub Add(ByVal app As INetFwAuthorizedApplication)
        Sub Remove(ByVal imageFileName As String)
    End Interface

    Public Interface INetFwOpenPort
        Property Name As String
        Property Port As Integer
        Property Protocol As NET_FW_IP_PROTOCOL_
        Property Scope As NET_FW_SCOPE_
        Property RemoteAddresses As String
        Property Enabled As Boolean
    End Interface

    Public Interface INetFwOpenPorts
        Inherits IEnumerable
        Sub Add(ByVal port As INetFwOpenPort)
        Sub Remove(ByVal portNumber As Integer, ByVal ipProtocol As NET_FW_IP_PROTOCOL_)
    End Interface

    Public Interface INetFwService
        ReadOnly Property Name As String
        ReadOnly Property Type As NET_FW_SERVICE_TYPE_
        Property Scope As NET_FW_SCOPE_
        Property RemoteAddresses As String
        Property Enabled As Boolean
    End Interface

    Public Interface INetFwServices
        Inherits IEnumerable
        Function Item(ByVal svcType As NET_FW_SERVICE_TYPE_) As INetFwService
    End Interface

    ' The manager behind HNetCfg.FwMgr: every instance reaches the same process-wide profile.
    <ProgId("HNetCfg.FwMgr")>
    Public Class NetFwMgrClass
        Implements INetFwMgr, INetFwPolicy

        ''' <summary>
        ''' The firewall state here lives only in this process's memory and starts from the initial
        ''' values below on every run. The real firewall reads and writes the machine's saved
        ''' configuration, which outlives the process and is shared with other programs. This stub
        ''' also lets any caller change settings, whereas the real profile refuses changes from a
        ''' caller without administrator rights.
        ''' </summary>
        Private Shared ReadOnly state As New FirewallProfile()

        Public ReadOnly Property LocalPolicy As INetFwPolicy Implements INetFwMgr.LocalPolicy
            Get
                Return Me
            End Get
        End Property

        ''' <summary>
        ''' This stub has a single profile, which always serves as the current one. The real policy
        ''' keeps separate domain and standard profiles, reachable through GetProfileByType, and
        ''' CurrentProfile returns whichever of them is active on the machine.
        ''' </summary>
        Public ReadOnly Property CurrentProfile As INetFwProfile Implements INetFwPolicy.CurrentProfile
            Get
                Return state
            End Get
        End Property
    End Class

    <ProgId("HNetCfg.FwAuthorizedApplication")>
    Public Class NetFwAuthorizedApplicationClass
        Implements INetFwAuthorizedApplication
        Public Property Name As String Implements INetFwAuthorizedApplication.Name
        Public Property ProcessImageFileName As String Implements INetFwAuthorizedApplication.ProcessImageFileName
        Public Property IpVersion As NET_FW_IP_VERSION_ = NET_FW_IP_VERSION_.NET_FW_IP_VERSION_ANY Implements INetFwAuthorizedApplication.IpVersion
        Public Property Scope As NET_FW_SCOPE_ Implements INetFwAuthorizedApplication.Scope
        Public Property RemoteAddresses As String = "*" Implements INetFwAuthorizedApplication.RemoteAddresses
        Public Property Enabled As Boolean = True Implements INetFwAuthorizedApplication.Enabled
    End Class

    <ProgId("HNetCfg.FWOpenPort")>
    Public Class NetFwOpenPortClass
        Implements INetFwOpenPort
        Public Property Name As String Implements INetFwOpenPort.Name
        Public Property Port As Integer Implements INetFwOpenPort.Port
        Public Property Protocol As NET_FW_IP_PROTOCOL_ = NET_FW_IP_PROTOCOL_.NET_FW_IP_PROTOCOL_TCP Implements INetFwOpenPort.Protocol
        Public Property Scope As NET_FW_SCOPE_ Implements INetFwOpenPort.Scope
        Public Property RemoteAddresses As String = "*" Implements INetFwOpenPort.RemoteAddresses
        Public Property Enabled As Boolean = True Implements INetFwOpenPort.Enabled
    End Class

    Friend Class FirewallService
        Implements INetFwService

        Private ReadOnly _name As String
        Private ReadOnly _type As NET_FW_SERVICE_TYPE_

        Public Sub New(ByVal name As String, ByVal type As NET_FW_SERVICE_TYPE_)
            _name = name
            _type = type
        End Sub

        Public ReadOnly Property Name As String Implements INetFwService.Name
            Get
                Return _name
            End Get
        End Property

        Public ReadOnly Property Type As NET_FW_SERVICE_TYPE_ Implements INetFwService.Type
            Get
                Return _type
            End Get
        End Property

        Public Property Scope As NET_FW_SCOPE_ Implements INetFwService.Scope
        Public Property RemoteAddresses As String = "*" Implements INetFwService.RemoteAddresses
        Public Property Enabled As Boolean Implements INetFwService.Enabled
    End Class

    Friend Class FirewallSettings
        Implements INetFwRemoteAdminSettings, INetFwIcmpSettings
        Public Property Enabled As Boolean Implements INetFwRemoteAdminSettings.Enabled
        Public Property AllowInboundEchoRequest As Boolean Implements INetFwIcmpSettings.AllowInboundEchoRequest
        Public Property AllowInboundMaskRequest As Boolean Implements INetFwIcmpSettings.AllowInboundMaskRequest
        Public Property AllowInboundRouterRequest As Boolean Implements INetFwIcmpSettings.AllowInboundRouterRequest
        Public Property AllowInboundTimestampRequest As Boolean Implements INetFwIcmpSettings.AllowInboundTimestampRequest
        Public Property AllowOutboundDestinationUnreachable As Boolean Implements INetFwIcmpSettings.AllowOutboundDestinationUnreachable
        Public Property AllowOutboundPacketTooBig As Boolean Implements INetFwIcmpSettings.AllowOutboundPacketTooBig
        Public Property AllowOutboundParameterProblem As Boolean Implements INetFwIcmpSettings.AllowOutboundParameterProblem
        Public Property AllowOutboundSourceQuench As Boolean Implements INetFwIcmpSettings.AllowOutboundSourceQuench
        Public Property AllowOutboundTimeExceeded As Boolean Implements INetFwIcmpSettings.AllowOutboundTimeExceeded
        Public Property AllowRedirect As Boolean Implements INetFwIcmpSettings.AllowRedirect
    End Class

    ' Applications are keyed by image path, ports by number and protocol; adding an existing key
    ' replaces its entry, as the firewall does.
    Friend Class KeyedCollection
        Implements IEnumerable

        Protected ReadOnly entries As New Specialized.OrderedDictionary(StringComparer.OrdinalIgnoreCase)

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return New ArrayList(entries.Values).GetEnumerator()
        End Function
    End Class

    Friend Class ApplicationCollection
        Inherits KeyedCollection
        Implements INetFwAuthorizedApplications

        Public Sub Add(ByVal app As INetFwAuthorizedApplication) Implements INetFwAuthorizedApplications.Add
            If String.IsNullOrEmpty(app.ProcessImageFileName) Then Throw New ArgumentException("ProcessImageFileName")
            entries(app.ProcessImageFileName) = app
        End Sub

        Public Sub Remove(ByVal imageFileName As String) Implements INetFwAuthorizedApplications.Remove
            entries.Remove(imageFileName)
        End Sub
    End Class

    Friend Class PortCollection
        Inherits KeyedCollection
        Implements INetFwOpenPorts

        Public Sub Add(ByVal port As INetFwOpenPort) Implements INetFwOpenPorts.Add
            entries(port.Port & "/" & port.Protocol) = port
        End Sub

        Public Sub Remove(ByVal portNumber As Integer, ByVal ipProtocol As NET_FW_IP_PROTOCOL_) Implements INetFwOpenPorts.Remove
            entries.Remove(portNumber & "/" & ipProtocol)
        End Sub
    End Class

    Friend Class ServiceCollection
        Inherits KeyedCollection
        Implements INetFwServices

        Public Sub New()
            For Each service As FirewallService In New FirewallService() {
                New FirewallService("File and Printer Sharing", NET_FW_SERVICE_TYPE_.NET_FW_SERVICE_FILE_AND_PRINT),
                New FirewallService("UPnP Framework", NET_FW_SERVICE_TYPE_.NET_FW_SERVICE_UPNP),
                New FirewallService("Remote Desktop", NET_FW_SERVICE_TYPE_.NET_FW_SERVICE_REMOTE_DESKTOP)}
                entries(CInt(service.Type).ToString()) = service
            Next
        End Sub

        Public Function Item(ByVal svcType As NET_FW_SERVICE_TYPE_) As INetFwService Implements INetFwServices.Item
            Return CType(entries(CInt(svcType).ToString()), INetFwService)
        End Function
    End Class

    Friend Class FirewallProfile
        Implements INetFwProfile

        Private ReadOnly settings As New FirewallSettings()
        Private ReadOnly applications As New ApplicationCollection()
        Private ReadOnly ports As New PortCollection()
        Private ReadOnly serviceList As New ServiceCollection()

        ''' <summary>
        ''' These defaults (firewall on, every other switch off) are what this stub reports on each
        ''' start. The real profile instead reports whatever is configured on the machine at the
        ''' time.
        ''' </summary>
        Public Property FirewallEnabled As Boolean = True Implements INetFwProfile.FirewallEnabled
        Public Property ExceptionsNotAllowed As Boolean Implements INetFwProfile.ExceptionsNotAllowed
        Public Property NotificationsDisabled As Boolean Implements INetFwProfile.NotificationsDisabled
        Public Property UnicastResponsesToMulticastBroadcastDisabled As Boolean Implements INetFwProfile.UnicastResponsesToMulticastBroadcastDisabled

        Public ReadOnly Property RemoteAdminSettings As INetFwRemoteAdminSettings Implements INetFwProfile.RemoteAdminSettings
            Get
                Return settings
            End Get
        End Property

        Public ReadOnly Property IcmpSettings As INetFwIcmpSettings Implements INetFwProfile.IcmpSettings
            Get
                Return settings
            End Get
        End Property

        Public ReadOnly Property AuthorizedApplications As INetFwAuthorizedApplications Implements INetFwProfile.AuthorizedApplications
            Get
                Return applications
            End Get
        End Property

        Public ReadOnly Property GloballyOpenPorts As INetFwOpenPorts Implements INetFwProfile.GloballyOpenPorts
            Get
                Return ports
            End Get
        End Property

        Public ReadOnly Property Services As INetFwServices Implements INetFwProfile.Services
            Get
                Return serviceList
            End Get
        End Property
    End Class

End Namespace
