<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Prog
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents LocalSubnetRadio As System.Windows.Forms.RadioButton
    Friend WithEvents btnBrowse As System.Windows.Forms.Button
    Friend WithEvents cbEnabled1 As System.Windows.Forms.CheckBox
    Friend WithEvents CustomScopeRadio As System.Windows.Forms.RadioButton
    Friend WithEvents btnAddProg As System.Windows.Forms.Button
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents txtRule1 As System.Windows.Forms.TextBox
    Friend WithEvents txtCustom1 As System.Windows.Forms.TextBox
    Friend WithEvents txtPath As System.Windows.Forms.TextBox
    Friend WithEvents InternetScopeRadio As System.Windows.Forms.RadioButton
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents lCustom1 As System.Windows.Forms.Label
    Friend WithEvents ProgramFileDialog As System.Windows.Forms.OpenFileDialog

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(Prog))
        Me.LocalSubnetRadio = New System.Windows.Forms.RadioButton
        Me.btnBrowse = New System.Windows.Forms.Button
        Me.cbEnabled1 = New System.Windows.Forms.CheckBox
        Me.CustomScopeRadio = New System.Windows.Forms.RadioButton
        Me.btnAddProg = New System.Windows.Forms.Button
        Me.Label18 = New System.Windows.Forms.Label
        Me.txtRule1 = New System.Windows.Forms.TextBox
        Me.txtCustom1 = New System.Windows.Forms.TextBox
        Me.txtPath = New System.Windows.Forms.TextBox
        Me.InternetScopeRadio = New System.Windows.Forms.RadioButton
        Me.Label19 = New System.Windows.Forms.Label
        Me.Label20 = New System.Windows.Forms.Label
        Me.lCustom1 = New System.Windows.Forms.Label
        Me.ProgramFileDialog = New System.Windows.Forms.OpenFileDialog
        Me.SuspendLayout()
        '
        'LocalSubnetRadio
        '
        Me.LocalSubnetRadio.BackColor = System.Drawing.SystemColors.Control
        Me.LocalSubnetRadio.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.LocalSubnetRadio.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LocalSubnetRadio.Location = New System.Drawing.Point(24, 168)
        Me.LocalSubnetRadio.Name = "LocalSubnetRadio"
        Me.LocalSubnetRadio.TabIndex = 3
        Me.LocalSubnetRadio.Text = "LocalSubnet"
        '
        'btnBrowse
        '
        Me.btnBrowse.BackColor = System.Drawing.SystemColors.Control
        Me.btnBrowse.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnBrowse.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBrowse.Location = New System.Drawing.Point(256, 128)
        Me.btnBrowse.Name = "btnBrowse"
        Me.btnBrowse.Size = New System.Drawing.Size(64, 23)
        Me.btnBrowse.TabIndex = 2
        Me.btnBrowse.Text = "Browse"
        '
        'cbEnabled1
        '
        Me.cbEnabled1.BackColor = System.Drawing.SystemColors.Control
        Me.cbEnabled1.Checked = True
        Me.cbEnabled1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbEnabled1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cbEnabled1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbEnabled1.Location = New System.Drawing.Point(16, 280)
        Me.cbEnabled1.Name = "cbEnabled1"
        Me.cbEnabled1.TabIndex = 1
        Me.cbEnabled1.Text = "Enabled"
        '
        'CustomScopeRadio
        '
        Me.CustomScopeRadio.BackColor = System.Drawing.SystemColors.Control
        Me.CustomScopeRadio.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.CustomScopeRadio.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CustomScopeRadio.Location = New System.Drawing.Point(24, 216)
        Me.CustomScopeRadio.Name = "CustomScopeRadio"
        Me.CustomScopeRadio.TabIndex = 5
        Me.CustomScopeRadio.Text = "Custom"
        '
        'btnAddProg
        '
        Me.btnAddProg.BackColor = System.Drawing.SystemColors.Control
        Me.btnAddProg.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnAddProg.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAddProg.Location = New System.Drawing.Point(224, 280)
        Me.btnAddProg.Name = "btnAddProg"
        Me.btnAddProg.Size = New System.Drawing.Size(96, 23)
        Me.btnAddProg.TabIndex = 7
        Me.btnAddProg.Text = "Add Program"
        '
        'Label18
        '
        Me.Label18.BackColor = System.Drawing.SystemColors.Control
        Me.Label18.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(24, 152)
        Me.Label18.Name = "Label18"
        Me.Label18.TabIndex = 39
        Me.Label18.Text = "Scope"
        '
        'txtRule1
        '
        Me.txtRule1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtRule1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRule1.Location = New System.Drawing.Point(8, 40)
        Me.txtRule1.Name = "txtRule1"
        Me.txtRule1.Size = New System.Drawing.Size(312, 23)
        Me.txtRule1.TabIndex = 0
        Me.txtRule1.Text = ""
        '
        'txtCustom1
        '
        Me.txtCustom1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtCustom1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCustom1.Location = New System.Drawing.Point(128, 216)
        Me.txtCustom1.Name = "txtCustom1"
        Me.txtCustom1.Size = New System.Drawing.Size(192, 23)
        Me.txtCustom1.TabIndex = 6
        Me.txtCustom1.Text = ""
        Me.txtCustom1.Visible = False
        '
        'txtPath
        '
        Me.txtPath.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtPath.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPath.Location = New System.Drawing.Point(8, 104)
        Me.txtPath.Name = "txtPath"
        Me.txtPath.Size = New System.Drawing.Size(312, 23)
        Me.txtPath.TabIndex = 1
        Me.txtPath.Text = ""
        '
        'InternetScopeRadio
        '
        Me.InternetScopeRadio.BackColor = System.Drawing.SystemColors.Control
        Me.InternetScopeRadio.Checked = True
        Me.InternetScopeRadio.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.InternetScopeRadio.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InternetScopeRadio.Location = New System.Drawing.Point(24, 192)
        Me.InternetScopeRadio.Name = "InternetScopeRadio"
        Me.InternetScopeRadio.TabIndex = 4
        Me.InternetScopeRadio.TabStop = True
        Me.InternetScopeRadio.Text = "Internet"
        '
        'Label19
        '
        Me.Label19.BackColor = System.Drawing.SystemColors.Control
        Me.Label19.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(8, 16)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(56, 23)
        Me.Label19.TabIndex = 37
        Me.Label19.Text = "Name"
        '
        'Label20
        '
        Me.Label20.BackColor = System.Drawing.SystemColors.Control
        Me.Label20.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(8, 80)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(40, 23)
        Me.Label20.TabIndex = 38
        Me.Label20.Text = "Path"
        '
        'lCustom1
        '
        Me.lCustom1.BackColor = System.Drawing.SystemColors.Control
        Me.lCustom1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lCustom1.Location = New System.Drawing.Point(128, 240)
        Me.lCustom1.Name = "lCustom1"
        Me.lCustom1.Size = New System.Drawing.Size(152, 23)
        Me.lCustom1.TabIndex = 40
        Me.lCustom1.Text = "Custom IP or Range"
        Me.lCustom1.Visible = False
        '
        'Prog
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(328, 318)
        Me.Controls.Add(Me.Label19)
        Me.Controls.Add(Me.Label20)
        Me.Controls.Add(Me.lCustom1)
        Me.Controls.Add(Me.LocalSubnetRadio)
        Me.Controls.Add(Me.btnBrowse)
        Me.Controls.Add(Me.cbEnabled1)
        Me.Controls.Add(Me.CustomScopeRadio)
        Me.Controls.Add(Me.btnAddProg)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.txtRule1)
        Me.Controls.Add(Me.txtCustom1)
        Me.Controls.Add(Me.txtPath)
        Me.Controls.Add(Me.InternetScopeRadio)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Prog"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Add Program"
        Me.ResumeLayout(False)

    End Sub

End Class
