' Shows and edits the firewall's exceptions for three built-in services: file and printer sharing,
' UPnP and remote desktop. On load the form fetches the firewall manager, walks down to its
' current profile and stores each object on MainForm. It then sets six check boxes from each
' service's Enabled flag and from whether its Scope is local subnet. Every check box handler
' writes straight back to that profile, so a change takes effect on each click rather than on
' close. The load handler must run before any check box handler, since they all read
' MainForm.oProfile.
Imports NetFwTypeLib

Public Class FirewallServicesForm

    ''' <summary>
    ''' Enabled mirrors the box exactly, so unchecking turns the file and printer sharing exception
    ''' off at once.
    ''' </summary>
    Private Sub cbFPSE_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbFPSE.CheckedChanged
        If cbFPSE.Checked Then
            MainForm.oProfile.Services.Item(NET_FW_SERVICE_TYPE_.NET_FW_SERVICE_FILE_AND_PRINT).Enabled = True
        Else
            MainForm.oProfile.Services.Item(NET_FW_SERVICE_TYPE_.NET_FW_SERVICE_FILE_AND_PRINT).Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Same one-to-one mapping for the UPnP exception: the box state is written to Enabled as it
    ''' stands.
    ''' </summary>
    Private Sub cbUPNP_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbUPNP.CheckedChanged
        If cbUPNP.Checked Then
            MainForm.oProfile.Services.Item(NET_FW_SERVICE_TYPE_.NET_FW_SERVICE_UPNP).Enabled = True
        Else
            MainForm.oProfile.Services.Item(NET_FW_SERVICE_TYPE_.NET_FW_SERVICE_UPNP).Enabled = False
        End If
    End Sub

    Private Sub cbRDE_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbRDE.CheckedChanged
        If cbRDE.Checked Then
            MainForm.oProfile.Services.Item(NET_FW_SERVICE_TYPE_.NET_FW_SERVICE_REMOTE_DESKTOP).Enabled = True
        Else
            MainForm.oProfile.Services.Item(NET_FW_SERVICE_TYPE_.NET_FW_SERVICE_REMOTE_DESKTOP).Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Checked means local subnet only, and unchecked always writes scope all. A scope that was
    ''' neither, such as a custom address list, is therefore replaced by all once the box is checked
    ''' and then unchecked.
    ''' </summary>
    Private Sub cbFPSELS_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbFPSELS.CheckedChanged
        If cbFPSELS.Checked Then
            MainForm.oProfile.Services.Item(NET_FW_SERVICE_TYPE_.NET_FW_SERVICE_FILE_AND_PRINT).Scope = NET_FW_SCOPE_.NET_FW_SCOPE_LOCAL_SUBNET
        Else
            MainForm.oProfile.Services.Item(NET_FW_SERVICE_TYPE_.NET_FW_SERVICE_FILE_AND_PRINT).Scope = NET_FW_SCOPE_.NET_FW_SCOPE_ALL
        End If
    End Sub

    Private Sub cbUPNPLS_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbUPNPLS.CheckedChanged
        If cbUPNPLS.Checked Then
            MainForm.oProfile.Services.Item(NET_FW_SERVICE_TYPE_.NET_FW_SERVICE_UPNP).Scope = NET_FW_SCOPE_.NET_FW_SCOPE_LOCAL_SUBNET
        Else
            MainForm.oProfile.Services.Item(NET_FW_SERVICE_TYPE_.NET_FW_SERVICE_UPNP).Scope = NET_FW_SCOPE_.NET_FW_SCOPE_ALL
        End If
    End Sub

    Private Sub cbRDELS_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbRDELS.CheckedChanged
        If cbRDELS.Checked Then
            MainForm.oProfile.Services.Item(NET_FW_SERVICE_TYPE_.NET_FW_SERVICE_REMOTE_DESKTOP).Scope = NET_FW_SCOPE_.NET_FW_SCOPE_LOCAL_SUBNET
        Else
            MainForm.oProfile.Services.Item(NET_FW_SERVICE_TYPE_.NET_FW_SERVICE_REMOTE_DESKTOP).Scope = NET_FW_SCOPE_.NET_FW_SCOPE_ALL
        End If
    End Sub


    ''' <summary>
    ''' Handles this form's Load, fetching fresh manager, policy and profile objects each time the
    ''' form opens so the boxes match the profile now in force.
    ''' </summary>
    Private Sub rule_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Set The Instances
        MainForm._firewallManager = XPSP2Wrapper.GetFwMgr()
        MainForm.oPolicy = MainForm._firewallManager.LocalPolicy
        MainForm.oProfile = MainForm.oPolicy.CurrentProfile

        'SERVICES CHECKS
        'Detect File and Printer Sharing Service
        If MainForm.oProfile.Services.Item(NET_FW_SERVICE_TYPE_.NET_FW_SERVICE_FILE_AND_PRINT).Enabled = True Then
            ' Changing Checked here raises cbFPSE_CheckedChanged, which writes the same value back
            ' to the profile. A box already holding the value being set raises nothing.
            cbFPSE.Checked = True
        Else
            cbFPSE.Checked = False
        End If

        'Detect Remote Desktop Service
        If MainForm.oProfile.Services.Item(NET_FW_SERVICE_TYPE_.NET_FW_SERVICE_REMOTE_DESKTOP).Enabled = True Then
            cbRDE.Checked = True
        Else
            cbRDE.Checked = False
        End If

        'Detect UPNP Service
        If MainForm.oProfile.Services.Item(NET_FW_SERVICE_TYPE_.NET_FW_SERVICE_UPNP).Enabled = True Then
            cbUPNP.Checked = True
        Else
            cbUPNP.Checked = False
        End If

        'Detect FPSE LocalSubnet Service
        If MainForm.oProfile.Services.Item(NET_FW_SERVICE_TYPE_.NET_FW_SERVICE_FILE_AND_PRINT).Scope = NET_FW_SCOPE_.NET_FW_SCOPE_LOCAL_SUBNET Then
            cbFPSELS.Checked = True
        Else
            cbFPSELS.Checked = False
        End If

        'Detect RDE LocalSubnet Service
        If MainForm.oProfile.Services.Item(NET_FW_SERVICE_TYPE_.NET_FW_SERVICE_REMOTE_DESKTOP).Scope = NET_FW_SCOPE_.NET_FW_SCOPE_LOCAL_SUBNET Then
            cbRDELS.Checked = True
        Else
            cbRDELS.Checked = False
        End If

        'Detect UPNP LocalSUBNET Service
        If MainForm.oProfile.Services.Item(NET_FW_SERVICE_TYPE_.NET_FW_SERVICE_UPNP).Scope = NET_FW_SCOPE_.NET_FW_SCOPE_LOCAL_SUBNET Then
            cbUPNPLS.Checked = True
        Else
            cbUPNPLS.Checked = False
        End If

    End Sub

    ''' <summary>
    ''' Nothing is left to save here, because each handler has already applied its change.
    ''' </summary>
    Private Sub bClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bClose.Click
        Me.Close()
    End Sub
End Class
