<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Port
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    Private components As System.ComponentModel.IContainer
    Friend WithEvents btnAddPort As System.Windows.Forms.Button
    Friend WithEvents cmbProt1 As System.Windows.Forms.ComboBox
    Friend WithEvents txtRule As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents txtPort As System.Windows.Forms.TextBox
    Friend WithEvents txtCustom As System.Windows.Forms.TextBox
    Friend WithEvents cbEnabled As System.Windows.Forms.CheckBox
    Friend WithEvents CustomScopeRadio As System.Windows.Forms.RadioButton
    Friend WithEvents InternetScopeRadio As System.Windows.Forms.RadioButton
    Friend WithEvents LocalSubnetRadio As System.Windows.Forms.RadioButton
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents lcustom As System.Windows.Forms.Label
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(Port))
        Me.btnAddPort = New System.Windows.Forms.Button
        Me.cmbProt1 = New System.Windows.Forms.ComboBox
        Me.txtRule = New System.Windows.Forms.TextBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.txtPort = New System.Windows.Forms.TextBox
        Me.txtCustom = New System.Windows.Forms.TextBox
        Me.cbEnabled = New System.Windows.Forms.CheckBox
        Me.CustomScopeRadio = New System.Windows.Forms.RadioButton
        Me.InternetScopeRadio = New System.Windows.Forms.RadioButton
        Me.LocalSubnetRadio = New System.Windows.Forms.RadioButton
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.lcustom = New System.Windows.Forms.Label
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.SuspendLayout()
        '
        'btnAddPort
        '
        Me.btnAddPort.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAddPort.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAddPort.Location = New System.Drawing.Point(224, 280)
        Me.btnAddPort.Name = "btnAddPort"
        Me.btnAddPort.Size = New System.Drawing.Size(96, 23)
        Me.btnAddPort.TabIndex = 9
        Me.btnAddPort.Text = "Add Port"
        '
        'cmbProt1
        '
        Me.cmbProt1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.cmbProt1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbProt1.Items.AddRange(New Object() {"TCP", "UDP"})
        Me.cmbProt1.Location = New System.Drawing.Point(216, 104)
        Me.cmbProt1.Name = "cmbProt1"
        Me.cmbProt1.Size = New System.Drawing.Size(104, 24)
        Me.cmbProt1.TabIndex = 3
        Me.cmbProt1.Text = "TCP"
        '
        'txtRule
        '
        Me.txtRule.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtRule.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRule.Location = New System.Drawing.Point(8, 40)
        Me.txtRule.Name = "txtRule"
        Me.txtRule.Size = New System.Drawing.Size(312, 23)
        Me.txtRule.TabIndex = 0
        Me.txtRule.Text = ""
        '
        'Label16
        '
        Me.Label16.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(8, 16)
        Me.Label16.Name = "Label16"
        Me.Label16.TabIndex = 56
        Me.Label16.Text = "Name"
        '
        'txtPort
        '
        Me.txtPort.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtPort.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPort.Location = New System.Drawing.Point(8, 104)
        Me.txtPort.Name = "txtPort"
        Me.txtPort.Size = New System.Drawing.Size(89, 23)
        Me.txtPort.TabIndex = 2
        Me.txtPort.Text = ""
        '
        'txtCustom
        '
        Me.txtCustom.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtCustom.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCustom.Location = New System.Drawing.Point(128, 216)
        Me.txtCustom.Name = "txtCustom"
        Me.txtCustom.Size = New System.Drawing.Size(176, 23)
        Me.txtCustom.TabIndex = 7
        Me.txtCustom.Text = ""
        Me.txtCustom.Visible = False
        '
        'cbEnabled
        '
        Me.cbEnabled.Checked = True
        Me.cbEnabled.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbEnabled.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cbEnabled.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbEnabled.Location = New System.Drawing.Point(16, 280)
        Me.cbEnabled.Name = "cbEnabled"
        Me.cbEnabled.TabIndex = 1
        Me.cbEnabled.Text = "Enabled"
        '
        'CustomScopeRadio
        '
        Me.CustomScopeRadio.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.CustomScopeRadio.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CustomScopeRadio.Location = New System.Drawing.Point(24, 216)
        Me.CustomScopeRadio.Name = "CustomScopeRadio"
        Me.CustomScopeRadio.TabIndex = 6
        Me.CustomScopeRadio.Text = "Custom"
        '
        'InternetScopeRadio
        '
        Me.InternetScopeRadio.Checked = True
        Me.InternetScopeRadio.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.InternetScopeRadio.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InternetScopeRadio.Location = New System.Drawing.Point(24, 192)
        Me.InternetScopeRadio.Name = "InternetScopeRadio"
        Me.InternetScopeRadio.TabIndex = 5
        Me.InternetScopeRadio.TabStop = True
        Me.InternetScopeRadio.Text = "Internet"
        '
        'LocalSubnetRadio
        '
        Me.LocalSubnetRadio.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.LocalSubnetRadio.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LocalSubnetRadio.Location = New System.Drawing.Point(24, 168)
        Me.LocalSubnetRadio.Name = "LocalSubnetRadio"
        Me.LocalSubnetRadio.TabIndex = 4
        Me.LocalSubnetRadio.Text = "LocalSubnet"
        '
        'Label13
        '
        Me.Label13.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(24, 152)
        Me.Label13.Name = "Label13"
        Me.Label13.TabIndex = 59
        Me.Label13.Text = "Scope"
        '
        'Label15
        '
        Me.Label15.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(8, 80)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(40, 23)
        Me.Label15.TabIndex = 57
        Me.Label15.Text = "Port"
        '
        'Label14
        '
        Me.Label14.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(216, 80)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(104, 23)
        Me.Label14.TabIndex = 58
        Me.Label14.Text = "Protocol"
        '
        'lcustom
        '
        Me.lcustom.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lcustom.Location = New System.Drawing.Point(128, 240)
        Me.lcustom.Name = "lcustom"
        Me.lcustom.Size = New System.Drawing.Size(152, 23)
        Me.lcustom.TabIndex = 60
        Me.lcustom.Text = "Custom IP or Range"
        Me.lcustom.Visible = False
        '
        'TextBox1
        '
        Me.TextBox1.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.TextBox1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox1.Location = New System.Drawing.Point(128, 216)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(192, 23)
        Me.TextBox1.TabIndex = 7
        Me.TextBox1.Text = ""
        Me.TextBox1.Visible = False
        '
        'Port
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(328, 318)
        Me.Controls.Add(Me.txtPort)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.txtRule)
        Me.Controls.Add(Me.cmbProt1)
        Me.Controls.Add(Me.btnAddPort)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.lcustom)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.LocalSubnetRadio)
        Me.Controls.Add(Me.InternetScopeRadio)
        Me.Controls.Add(Me.CustomScopeRadio)
        Me.Controls.Add(Me.cbEnabled)
        Me.Controls.Add(Me.txtCustom)
        Me.Controls.Add(Me.Label13)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.SizableToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Port"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Add Port"
        Me.ResumeLayout(False)

    End Sub

End Class
