' Keeps a firewall profile object, oProfile, in step with the option checkboxes on the main form,
' and also declares a native shell file-info structure and a parameterless callback delegate. Each
' CheckedChanged handler copies one checkbox state into one oProfile setting, either a top-level
' flag or a member of its IcmpSettings or RemoteAdminSettings. The profile therefore changes the
' moment a box changes, with no separate save step in this code. All handlers share oProfile,
' which must already be assigned before any box fires its event. A timer tick separately drives
' updateCheck.
Imports Microsoft.Win32
Imports Microsoft.VisualBasic
Imports System.Runtime.InteropServices
Imports System.Security.Cryptography
Imports System.ServiceProcess
Imports NetFwTypeLib
Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

#Region "Variable Initialization"

    ''' <summary>
    ''' Takes no arguments and returns nothing, so any parameterless Sub can be passed wherever a
    ''' CaptureCallback is expected.
    ''' </summary>
    Public Delegate Sub CaptureCallback()
#End Region

#Region "Firewall load"


    ''' <summary>
    ''' Mirrors a native shell structure field for field, so the field order and the types must
    ''' match that layout; reordering or retyping a field would shift every value that comes after
    ''' it.
    ''' </summary>
    Private Structure SHFILEINFO
        Public hIcon As IntPtr
        Public iIcon As Integer
        Public dwAttributes As Integer
        ''' <summary>
        ''' ByValTStr with SizeConst 260 marshals the name as an inline buffer of 260 characters
        ''' rather than as a pointer, and the marshaler cuts off any longer text.
        ''' </summary>
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=260)> _
        Public szDisplayName As String
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=80)> _
        Public szTypeName As String
    End Structure

    ''' <summary>
    ''' CheckedChanged also fires when code sets Checked to a new value, so filling these boxes from
    ''' oProfile writes each value straight back to the same setting.
    ''' </summary>
    Private Sub ExceptionsNotAllowedBox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExceptionsNotAllowedBox.CheckedChanged
        If ExceptionsNotAllowedBox.Checked = True Then
            oProfile.ExceptionsNotAllowed = True
        Else
            oProfile.ExceptionsNotAllowed = False
        End If
    End Sub

    Private Sub cbURTMBD_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbURTMBD.CheckedChanged
        If cbURTMBD.Checked = True Then
            oProfile.UnicastResponsesToMulticastBroadcastDisabled = True
        Else
            oProfile.UnicastResponsesToMulticastBroadcastDisabled = False
        End If
    End Sub

    ''' <summary>
    ''' The Handles clause, not the method name, binds a handler to its control; this one runs for
    ''' RemoteAdminBox, and several of the handlers below are also named differently from the box
    ''' they serve.
    ''' </summary>
    Private Sub cbRAS_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RemoteAdminBox.CheckedChanged
        If RemoteAdminBox.Checked = True Then
            oProfile.RemoteAdminSettings.Enabled = True
        Else
            oProfile.RemoteAdminSettings.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Every ICMP handler follows the same pattern: the checked state becomes the matching allow
    ''' flag on oProfile.IcmpSettings, with True when the box is checked and False when it is
    ''' cleared.
    ''' </summary>
    Private Sub cbAIER_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbAIER.CheckedChanged
        If cbAIER.Checked = True Then
            oProfile.IcmpSettings.AllowInboundEchoRequest = True
        Else
            oProfile.IcmpSettings.AllowInboundEchoRequest = False
        End If
    End Sub

    Private Sub cbAIMR_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbAIMR.CheckedChanged
        If cbAIMR.Checked = True Then
            oProfile.IcmpSettings.AllowInboundMaskRequest = True
        Else
            oProfile.IcmpSettings.AllowInboundMaskRequest = False
        End If
    End Sub

    Private Sub cbAITR_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbAITR.CheckedChanged
        If cbAITR.Checked = True Then
            oProfile.IcmpSettings.AllowInboundTimestampRequest = True
        Else
            oProfile.IcmpSettings.AllowInboundTimestampRequest = False
        End If
    End Sub

    Private Sub cbAIRR_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbAIRR.CheckedChanged
        If cbAIRR.Checked = True Then
            oProfile.IcmpSettings.AllowInboundRouterRequest = True
        Else
            oProfile.IcmpSettings.AllowInboundRouterRequest = False
        End If
    End Sub

    Private Sub cbAOPTB_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OutboundPacketTooBigBox.CheckedChanged
        If OutboundPacketTooBigBox.Checked = True Then
            oProfile.IcmpSettings.AllowOutboundPacketTooBig = True
        Else
            oProfile.IcmpSettings.AllowOutboundPacketTooBig = False
        End If
    End Sub

    Private Sub cbAOTE_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbAOTE.CheckedChanged
        If cbAOTE.Checked = True Then
            oProfile.IcmpSettings.AllowOutboundTimeExceeded = True
        Else
            oProfile.IcmpSettings.AllowOutboundTimeExceeded = False
        End If
    End Sub

    Private Sub cbAOPP_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbAOPP.CheckedChanged
        If cbAOPP.Checked = True Then
            oProfile.IcmpSettings.AllowOutboundParameterProblem = True
        Else
            oProfile.IcmpSettings.AllowOutboundParameterProblem = False
        End If
    End Sub

    Private Sub cbAOSQ_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OutboundSourceQuenchBox.CheckedChanged
        If OutboundSourceQuenchBox.Checked = True Then
            oProfile.IcmpSettings.AllowOutboundSourceQuench = True
        Else
            oProfile.IcmpSettings.AllowOutboundSourceQuench = False
        End If
    End Sub

    Private Sub cbAR_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RedirectBox.CheckedChanged
        If RedirectBox.Checked = True Then
            oProfile.IcmpSettings.AllowRedirect = True
        Else
            oProfile.IcmpSettings.AllowRedirect = False
        End If
    End Sub

    Private Sub cbAODU_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OutboundDestinationUnreachableBox.CheckedChanged
        If OutboundDestinationUnreachableBox.Checked = True Then
            oProfile.IcmpSettings.AllowOutboundDestinationUnreachable = True
        Else
            oProfile.IcmpSettings.AllowOutboundDestinationUnreachable = False
        End If
    End Sub
#End Region

    ''' <summary>
    ''' Each tick runs updateCheck again; how often that happens depends on Timer2's interval and on
    ''' whether the timer is enabled.
    ''' </summary>
    Private Sub Timer2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer2.Tick
        updateCheck()
    End Sub
End Class
