' Lets the user register a program with the Windows Firewall as an authorized application. The
' user browses for or types the executable path, names the rule, and picks the enabled state and
' scope. The add handler builds an INetFwAuthorizedApplication through XPSP2Wrapper and adds it to
' the AuthorizedApplications of the profile shared through MainForm.oProfile.
Imports System.IO.File
Imports System.Environment
Imports NetFwTypeLib

Public Class Prog
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

#End Region

    Private Sub btnBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowse.Click
        Try
            ' Cancelling the file dialog leaves any typed path unchanged, and exceptions are
            ' swallowed so the form stays usable.
            If ProgramFileDialog.ShowDialog() = DialogResult.OK Then
                txtPath.Text = ProgramFileDialog.FileName
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub btnAddProg_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddProg.Click
        If txtPath.Text.Length > 0 And txtRule1.Text.Length > 0 Then
            Try
                Dim authorizedApp As NetFwTypeLib.INetFwAuthorizedApplication
                authorizedApp = XPSP2Wrapper.CreateAuthorizedApplication
                If cbEnabled1.Checked = True Then
                    authorizedApp.Enabled = True
                Else : authorizedApp.Enabled = False
                End If
                authorizedApp.IpVersion = NetFwTypeLib.NET_FW_IP_VERSION_.NET_FW_IP_VERSION_ANY
                authorizedApp.Name = txtRule1.Text
                authorizedApp.ProcessImageFileName = txtPath.Text

                ' The first checked radio sets the scope. Custom scope also needs non-empty
                ' txtCustom1, which is passed unchanged as RemoteAddresses. If no branch
                ' qualifies, the sub exits before the add, so nothing reaches the profile.
                If InternetScopeRadio.Checked = True Then
                    authorizedApp.Scope = NetFwTypeLib.NET_FW_SCOPE_.NET_FW_SCOPE_ALL
                ElseIf LocalSubnetRadio.Checked = True Then
                    authorizedApp.Scope = NetFwTypeLib.NET_FW_SCOPE_.NET_FW_SCOPE_LOCAL_SUBNET
                ElseIf CustomScopeRadio.Checked = True And txtCustom1.Text.Length > 0 Then
                    authorizedApp.Scope = NetFwTypeLib.NET_FW_SCOPE_.NET_FW_SCOPE_CUSTOM
                    authorizedApp.RemoteAddresses = txtCustom1.Text
                Else
                    MsgBox("Custom IP or Range problem")
                    Exit Sub
                End If
                ' If adding to the collection throws, the Catch shows the message and exits before
                ' Close.
                MainForm.oProfile.AuthorizedApplications.Add(authorizedApp)
            Catch ex As Exception
                MsgBox(ex.Message)
                Exit Sub
            End Try
        Else
            MsgBox("Path or Name problem")
            Exit Sub
        End If
        ' Reached only after an add: a warning or an error keeps the dialog open with its input.
        Close()
    End Sub

    Private Sub CustomScopeRadio_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CustomScopeRadio.CheckedChanged
        Try
            ' The custom address box and its label are visible only while custom scope is
            ' selected, the one case where the add handler reads them.
            If CustomScopeRadio.Checked = True Then
                txtCustom1.Visible = True
                lCustom1.Visible = True
            Else
                txtCustom1.Visible = False
                lCustom1.Visible = False
            End If
        Catch ex As Exception
        End Try
    End Sub
End Class
