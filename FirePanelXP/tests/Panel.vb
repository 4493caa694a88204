Imports System.Reflection

''' <summary>
''' Starts MainForm as the program does and answers what it opens: message boxes and input boxes
''' are recorded and answered No (an input box then returns ""), and the next dialog is handed to
''' the action given with ClickWithDialog.
''' </summary>
Friend Class Panel
    Implements IDisposable

    Public ReadOnly Form As MainForm
    Public ReadOnly Messages As New List(Of String)
    Private WithEvents watcher As New Timer With {.Interval = 50, .Enabled = True}
    Private pendingDialog As Action(Of Form)

    Public Sub New(Optional ByVal windir As String = Nothing)
        Environment.SetEnvironmentVariable("windir", If(windir, Path.GetTempPath()))
        Form = New MainForm()
        Form.Show()
        Application.DoEvents()
    End Sub

    Public Sub Tab(ByVal text As String)
        Form.TabControl1.SelectedTab = Form.TabControl1.TabPages.Cast(Of TabPage).First(Function(p) p.Text = text)
    End Sub

    ''' <summary>Clicks the menu item, with the action run on the dialog that it opens.</summary>
    Public Sub ClickWithDialog(ByVal item As MenuItem, ByVal action As Action(Of Form))
        pendingDialog = action
        item.PerformClick()
    End Sub

    Public Function Rows(ByVal list As ListView) As List(Of String())
        Return list.Items.Cast(Of ListViewItem).Select(Function(i) i.SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(s) s.Text).ToArray()).ToList()
    End Function

    Private Sub watcher_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles watcher.Tick
        For Each open As Form In Application.OpenForms.Cast(Of Form).ToList()
            If open.GetType().Name = "MessageBoxForm" Then
                Messages.Add(CStr(open.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(open)))
                open.DialogResult = DialogResult.No
            ElseIf open.GetType() Is GetType(Form) AndAlso open.Modal Then
                Messages.Add(open.Controls.OfType(Of Label).Single().Text)
                open.DialogResult = DialogResult.No
            ElseIf pendingDialog IsNot Nothing AndAlso open.Modal AndAlso Not TypeOf open Is splash Then
                ' Posted, so that a message box the action opens is answered by a later tick.
                open.BeginInvoke(pendingDialog, open)
                pendingDialog = Nothing
            End If
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Form.miTrayQuit.PerformClick()
        watcher.Dispose()
    End Sub
End Class
