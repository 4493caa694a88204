Imports System.Reflection
Imports Microsoft.Win32

''' <summary>
''' Drives the firewall panel's main form through a Panel harness to check the trial start, the tray
''' hiding, the licence prompt and the Programs, Ports, Services and Options tabs against the shared
''' profile MainForm.oProfile. Each test builds its own Panel and picks a tab by name. It then
''' clicks menu items or buttons and fills in any modal dialog inside the callback passed to
''' ClickWithDialog. Results are read from the form's list views, from panel.Messages (the texts
''' shown, in order) and from the profile itself.
''' </summary>
Public Class FirewallTests

    <Fact>
    Public Sub StartShowsTheTrialAndCloseHidesToTheTray()
        ' This Panel is not in a Using block because its Dispose is itself checked at the end of
        ' the test.
        Dim panel As New Panel()
        ' Only the fixed start and end of the trial text are checked, since the day number depends
        ' on the stored first-run date.
        Assert.StartsWith("Day ", panel.Form.lTimes2.Text)
        Assert.Contains("of a 30-day trial period.", panel.Form.lTimes2.Text)
        Assert.True(panel.Form.sysicon.Visible)
        ' Closing the form hides it without disposing it, which leaves the tray icon as the way
        ' back.
        panel.Form.Close()
        Assert.False(panel.Form.Visible)
        Assert.False(panel.Form.IsDisposed)
        ' NotifyIcon has no public way to raise Click, so its protected OnClick is invoked by
        ' reflection to act as a click on the tray icon.
        GetType(NotifyIcon).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(panel.Form.sysicon, {EventArgs.Empty})
        Assert.True(panel.Form.Visible)
        ' Only disposing the Panel disposes the form, which the Close above did not do.
        panel.Dispose()
        Assert.True(panel.Form.IsDisposed)
    End Sub

    <Fact>
    Public Sub AnExpiredTrialAnsweredCancelEndsTheProgram()
        ' CreateSubKey opens the key if it already exists; the old firstrun value is kept so the
        ' Finally block can put it back.
        Dim key As RegistryKey = Registry.LocalMachine.CreateSubKey("SOFTWARE\Windows")
        Dim firstrun As Object = key.GetValue("firstrun")
        ' Forty days back puts the first run past the 30-day trial that the label names.
        key.SetValue("firstrun", Date.Today.AddDays(-40))
        Try
            Using panel As New Panel()
                ' The expiry prompt must be the only message, and the form must already be
                ' disposed when construction returns.
                Assert.Equal({"Your trial period has expired, please enter your registration info."}, panel.Messages)
                Assert.True(panel.Form.IsDisposed)
                ' The start went no further: the trial text is never set.
                Assert.Empty(panel.Form.lTimes2.Text)
            End Using
        Finally
            ' A value that was absent before the test is deleted rather than left at the backdated
            ' date, which would expire the trial for every later run.
            If firstrun Is Nothing Then key.DeleteValue("firstrun") Else key.SetValue("firstrun", firstrun)
        End Try
    End Sub

    <Fact>
    Public Sub EnterLicenseInfoWithAnEmptyNameEndsTheProgram()
        Using panel As New Panel()
            panel.Tab("About")
            ' With no registered name supplied, registration stops at this first prompt and the
            ' program ends.
            panel.Form._registerButton.PerformClick()
            Assert.Equal({"Please input registered name here:"}, panel.Messages)
            Assert.True(panel.Form.IsDisposed)
        End Using
    End Sub

    <Fact>
    Public Sub ProgramsAddAndRemove()
        Using panel As New Panel()
            panel.Tab("Programs")
            ' A GUID in the file name makes the path unique, so the Single lookups below cannot
            ' match a rule left by another run.
            Dim path As String = "/opt/test/" & Guid.NewGuid().ToString() & ".exe"
            ' The callback works on the dialog the menu item opens; Prog closes itself only after
            ' a successful add.
            panel.ClickWithDialog(panel.Form.miAddProg, Sub(f)
                                                            Dim dialog As Prog = CType(f, Prog)
                                                            dialog.txtRule1.Text = "Test program"
                                                            dialog.txtPath.Text = path
                                                            ' Custom scope shows txtCustom1, and Prog requires
                                                            ' it to be non-empty before it sets RemoteAddresses.
                                                            dialog.CustomScopeRadio.Checked = True
                                                            dialog.txtCustom1.Text = "10.1.2.3"
                                                            dialog.btnAddProg.PerformClick()
                                                        End Sub)
            ' Rows are matched on their second column, the program path.
            Dim row As ListViewItem = panel.Form.lvProg.Items.Cast(Of ListViewItem).Single(Function(i) i.SubItems(1).Text = path)
            ' Expected columns: rule name, path, remote addresses, Enabled state, and the path
            ' again in the last column.
            Assert.Equal(New String() {"Test program", path, "10.1.2.3", "Enabled", path}, row.SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(s) s.Text).ToArray())

            row.Selected = True
            panel.Form.miRemProg.PerformClick()
            ' Removal is checked twice: the row leaves the list, and the application leaves the
            ' profile's AuthorizedApplications.
            Assert.DoesNotContain(panel.Rows(panel.Form.lvProg), Function(r) r(1) = path)
            Assert.DoesNotContain(MainForm.oProfile.AuthorizedApplications.Cast(Of INetFwAuthorizedApplication), Function(a) a.ProcessImageFileName = path)
        End Using
    End Sub

    <Fact>
    Public Sub ProgramsAddRefusesAnEmptyNameOrPathOrCustomAddress()
        Using panel As New Panel()
            panel.Tab("Programs")
            ' The count taken before is compared afterwards to show that neither refused click
            ' added a row.
            Dim before As Integer = panel.Form.lvProg.Items.Count
            Dim shown As Form = Nothing
            panel.ClickWithDialog(panel.Form.miAddProg, Sub(f)
                                                            shown = f
                                                            Dim dialog As Prog = CType(f, Prog)
                                                            dialog.txtPath.Text = "/opt/test/unnamed.exe"
                                                            ' This first click has a path but no name, so Prog
                                                            ' reports Path or Name problem and stays open.
                                                            dialog.btnAddProg.PerformClick()
                                                            dialog.txtRule1.Text = "No custom address"
                                                            dialog.CustomScopeRadio.Checked = True
                                                            ' Both fields are now filled, but Custom scope has
                                                            ' an empty address, giving Custom IP or Range
                                                            ' problem; both refusals exit before Close.
                                                            dialog.btnAddProg.PerformClick()
                                                            ' Because neither click closed the dialog, the
                                                            ' callback closes it itself, which the IsDisposed
                                                            ' check below relies on.
                                                            dialog.Close()
                                                        End Sub)
            Assert.Equal({"Path or Name problem", "Custom IP or Range problem"}, panel.Messages)
            Assert.Equal(before, panel.Form.lvProg.Items.Count)
            ' A dialog left undisposed is finalized later and, under Mono, takes the program down.
            Assert.True(shown.IsDisposed)
        End Using
    End Sub

    <Fact>
    Public Sub PortsAddRemoveAndMissingField()
        Using panel As New Panel()
            panel.Tab("Ports")
            Dim shown As Form = Nothing
            panel.ClickWithDialog(panel.Form.miAddPort, Sub(f)
                                                            shown = f
                                                            Dim dialog As Port = CType(f, Port)
                                                            dialog.txtRule.Text = "Test port"
                                                            ' A service name in the port box makes the first Add
                                                            ' fail with a message that quotes it; the dialog
                                                            ' stays open for the retry with 4711.
                                                            dialog.txtPort.Text = "http"
                                                            dialog.cmbProt1.Text = "UDP"
                                                            dialog.LocalSubnetRadio.Checked = True
                                                            dialog.btnAddPort.PerformClick()
                                                            dialog.txtPort.Text = "4711"
                                                            dialog.btnAddPort.PerformClick()
                                                        End Sub)
            ' Expected columns: rule name, port, protocol, scope, state.
            Dim row As ListViewItem = panel.Form.lvPort.Items.Cast(Of ListViewItem).Single(Function(i) i.SubItems(1).Text = "4711")
            Assert.Equal(New String() {"Test port", "4711", "UDP", "LocalSubnet", "Enabled"}, row.SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(s) s.Text).ToArray())
            ' A port number that is not a number is reported.
            Assert.Contains("""http""", Assert.Single(panel.Messages))
            ' Here the successful second Add closed the dialog itself, unlike the refusal test
            ' where the callback had to.
            Assert.True(shown.IsDisposed)
            ' Messages is cleared so that the next check sees only the second dialog's message.
            panel.Messages.Clear()

            panel.ClickWithDialog(panel.Form.miAddPort, Sub(f)
                                                            CType(f, Port).txtRule.Text = "No port number"
                                                            ' A rule name with no port number is refused with
                                                            ' Information missing, so the callback closes the
                                                            ' dialog by hand.
                                                            CType(f, Port).btnAddPort.PerformClick()
                                                            f.Close()
                                                        End Sub)
            Assert.Equal({"Information missing"}, panel.Messages)

            panel.Form.lvPort.Items.Cast(Of ListViewItem).Single(Function(i) i.SubItems(1).Text = "4711").Selected = True
            panel.Form.miRemPort.PerformClick()
            Assert.DoesNotContain(panel.Rows(panel.Form.lvPort), Function(r) r(1) = "4711")
            ' The profile must keep no globally open port with number 4711 after the removal.
            Assert.Empty(MainForm.oProfile.GloballyOpenPorts.Cast(Of INetFwOpenPort).Where(Function(p) p.Port = 4711))
        End Using
    End Sub

    <Fact>
    Public Sub ServicesEditEnablesAndRestrictsAService()
        Using panel As New Panel()
            panel.Tab("Services")
            Assert.Equal(3, panel.Form.lvServ.Items.Count)
            panel.ClickWithDialog(panel.Form.miEdit, Sub(f)
                                                         Dim dialog As FirewallServicesForm = CType(f, FirewallServicesForm)
                                                         ' Both boxes are toggled rather than set, so the
                                                         ' edit changes the state whatever the profile held
                                                         ' before.
                                                         dialog.cbRDE.Checked = Not dialog.cbRDE.Checked
                                                         dialog.cbRDELS.Checked = Not dialog.cbRDELS.Checked
                                                         dialog.bClose.PerformClick()
                                                     End Sub)
            ' Expectations come from the profile after the edit, not from fixed values: scope
            ' shows as LocalSubnet or *, state as Enabled or Disabled, and the fifth column lists
            ' protocol and port.
            Dim service As INetFwService = MainForm.oProfile.Services.Item(NET_FW_SERVICE_TYPE_.NET_FW_SERVICE_REMOTE_DESKTOP)
            Dim row As String() = panel.Rows(panel.Form.lvServ).Single(Function(r) r(0) = service.Name)
            Assert.Equal(If(service.Scope = NET_FW_SCOPE_.NET_FW_SCOPE_LOCAL_SUBNET, "LocalSubnet", "*"), row(1))
            Assert.Equal(If(service.Enabled, "Enabled", "Disabled"), row(2))
            Assert.Equal("TCP: 3389", row(4))
        End Using
    End Sub

    <Fact>
    Public Sub OptionsShowAndWriteTheProfile()
        Using panel As New Panel()
            ' The profile is changed before the tab is opened, so the check shows that the tab
            ' reads its boxes from the profile when it is displayed.
            MainForm.oProfile.IcmpSettings.AllowRedirect = True
            panel.Tab("Options")
            Assert.True(panel.Form.RedirectBox.Checked)
            Assert.Equal(MainForm.oProfile.FirewallEnabled, panel.Form.cbFE.Checked)

            ' Changing the boxes writes straight through to the profile with no apply step, so
            ' each change can be seen in oProfile at once.
            panel.Form.RedirectBox.Checked = False
            panel.Form.cbFE.Checked = Not panel.Form.cbFE.Checked
            panel.Form.RemoteAdminBox.Checked = True
            Assert.False(MainForm.oProfile.IcmpSettings.AllowRedirect)
            Assert.Equal(panel.Form.cbFE.Checked, MainForm.oProfile.FirewallEnabled)
            Assert.True(MainForm.oProfile.RemoteAdminSettings.Enabled)
        End Using
    End Sub
End Class
