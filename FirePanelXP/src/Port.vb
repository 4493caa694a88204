''' <summary>
''' A Windows Firewall dialog that builds a globally opened port rule from user input. The
''' custom-scope radio handler shows the address box and label only while custom scope is chosen.
''' The add button validates the fields, fills a port object from XPSP2Wrapper.CreateOpenPort, and
''' adds it to GloballyOpenPorts of MainForm.oProfile. The dialog closes only after that add
''' succeeds.
''' </summary>
Public Class Port
    Private Sub CustomScopeRadio_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CustomScopeRadio.CheckedChanged
        Try
            If CustomScopeRadio.Checked = True Then
                txtCustom.Visible = True
                lcustom.Visible = True
            Else
                txtCustom.Visible = False
                lcustom.Visible = False
            End If
        Catch ex As Exception

        End Try
    End Sub
    Private Sub btnAddPort_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddPort.Click
        Try
            ' Port, protocol and rule name are required, and addresses only when custom scope is
            ' chosen; e.g. custom scope with an empty txtCustom shows "Information missing".
            If txtPort.Text.Length > 0 And cmbProt1.Text.Length > 0 And txtRule.Text.Length > 0 And (CustomScopeRadio.Checked = False Or txtCustom.Text.Length > 0) Then
                Dim currentPort As NetFwTypeLib.INetFwOpenPort = XPSP2Wrapper.CreateOpenPort()
                currentPort.Name() = txtRule.Text
                ' Non-numeric text makes CInt throw; the catch shows the error, so no rule is added.
                currentPort.Port() = CInt(txtPort.Text)
                If cbEnabled.Checked = True Then
                    currentPort.Enabled() = True
                Else
                    currentPort.Enabled() = False
                End If

                ' If no scope radio is checked, Scope keeps whatever value CreateOpenPort gave the
                ' new port.
                If InternetScopeRadio.Checked = True Then
                    currentPort.Scope() = NetFwTypeLib.NET_FW_SCOPE_.NET_FW_SCOPE_ALL
                ElseIf LocalSubnetRadio.Checked = True Then
                    currentPort.Scope() = NetFwTypeLib.NET_FW_SCOPE_.NET_FW_SCOPE_LOCAL_SUBNET
                ElseIf (CustomScopeRadio.Checked = True And txtCustom.Text.Length > 0) Then
                    currentPort.Scope() = NetFwTypeLib.NET_FW_SCOPE_.NET_FW_SCOPE_CUSTOM
                    currentPort.RemoteAddresses() = txtCustom.Text
                End If

                ' The protocol text must match "TCP" or "UDP" exactly; any other value leaves
                ' Protocol unset.
                If cmbProt1.Text = "TCP" Then
                    currentPort.Protocol() = NetFwTypeLib.NET_FW_IP_PROTOCOL_.NET_FW_IP_PROTOCOL_TCP
                ElseIf cmbProt1.Text = "UDP" Then
                    currentPort.Protocol() = NetFwTypeLib.NET_FW_IP_PROTOCOL_.NET_FW_IP_PROTOCOL_UDP
                End If
                'add the port to the collection      
                MainForm.oProfile.GloballyOpenPorts().Add(currentPort)
            Else
                MsgBox("Information missing")
                Exit Sub
            End If
        Catch ex As Exception
            ' Any exception from parsing the port or from the firewall objects lands here.
            MsgBox(ex.Message)
            Exit Sub
        End Try
        ' Reached only after an add: missing input or an error keeps the dialog open with its input.
        Me.Close()
    End Sub

End Class
