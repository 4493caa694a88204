Partial Class FirewallServicesForm
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents cbRDELS As System.Windows.Forms.CheckBox
    Friend WithEvents cbFPSE As System.Windows.Forms.CheckBox
    Friend WithEvents cbFPSELS As System.Windows.Forms.CheckBox
    Friend WithEvents cbUPNPLS As System.Windows.Forms.CheckBox
    Friend WithEvents cbRDE As System.Windows.Forms.CheckBox
    Friend WithEvents cbUPNP As System.Windows.Forms.CheckBox
    Private components As System.ComponentModel.IContainer
    Friend WithEvents bClose As System.Windows.Forms.Button

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(FirewallServicesForm))
        Me.cbRDELS = New System.Windows.Forms.CheckBox
        Me.cbRDE = New System.Windows.Forms.CheckBox
        Me.cbUPNPLS = New System.Windows.Forms.CheckBox
        Me.cbUPNP = New System.Windows.Forms.CheckBox
        Me.cbFPSELS = New System.Windows.Forms.CheckBox
        Me.cbFPSE = New System.Windows.Forms.CheckBox
        Me.bClose = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'cbRDELS
        '
        Me.cbRDELS.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cbRDELS.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbRDELS.Location = New System.Drawing.Point(32, 128)
        Me.cbRDELS.Name = "cbRDELS"
        Me.cbRDELS.Size = New System.Drawing.Size(224, 24)
        Me.cbRDELS.TabIndex = 11
        Me.cbRDELS.Text = "Restrict To LocalSubnet Only"
        '
        'cbRDE
        '
        Me.cbRDE.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cbRDE.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbRDE.Location = New System.Drawing.Point(16, 104)
        Me.cbRDE.Name = "cbRDE"
        Me.cbRDE.Size = New System.Drawing.Size(200, 24)
        Me.cbRDE.TabIndex = 8
        Me.cbRDE.Text = "Allow Remote Desktop"
        '
        'cbUPNPLS
        '
        Me.cbUPNPLS.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cbUPNPLS.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbUPNPLS.Location = New System.Drawing.Point(32, 224)
        Me.cbUPNPLS.Name = "cbUPNPLS"
        Me.cbUPNPLS.Size = New System.Drawing.Size(224, 24)
        Me.cbUPNPLS.TabIndex = 12
        Me.cbUPNPLS.Text = "Restrict To LocalSubnet Only"
        '
        'cbUPNP
        '
        Me.cbUPNP.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cbUPNP.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbUPNP.Location = New System.Drawing.Point(16, 200)
        Me.cbUPNP.Name = "cbUPNP"
        Me.cbUPNP.Size = New System.Drawing.Size(200, 24)
        Me.cbUPNP.TabIndex = 9
        Me.cbUPNP.Text = "Allow UPnP"
        '
        'cbFPSELS
        '
        Me.cbFPSELS.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cbFPSELS.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbFPSELS.Location = New System.Drawing.Point(32, 40)
        Me.cbFPSELS.Name = "cbFPSELS"
        Me.cbFPSELS.Size = New System.Drawing.Size(224, 24)
        Me.cbFPSELS.TabIndex = 10
        Me.cbFPSELS.Text = "Restrict To LocalSubnet Only"
        '
        'cbFPSE
        '
        Me.cbFPSE.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cbFPSE.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbFPSE.Location = New System.Drawing.Point(16, 16)
        Me.cbFPSE.Name = "cbFPSE"
        Me.cbFPSE.Size = New System.Drawing.Size(200, 24)
        Me.cbFPSE.TabIndex = 7
        Me.cbFPSE.Text = "Allow File and Printer Sharing"
        '
        'bClose
        '
        Me.bClose.Location = New System.Drawing.Point(168, 264)
        Me.bClose.Name = "bClose"
        Me.bClose.TabIndex = 13
        Me.bClose.Text = "Close"
        '
        'FirewallServicesForm
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(264, 296)
        Me.Controls.Add(Me.bClose)
        Me.Controls.Add(Me.cbRDELS)
        Me.Controls.Add(Me.cbRDE)
        Me.Controls.Add(Me.cbUPNPLS)
        Me.Controls.Add(Me.cbUPNP)
        Me.Controls.Add(Me.cbFPSELS)
        Me.Controls.Add(Me.cbFPSE)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "rule"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Services"
        Me.ResumeLayout(False)

    End Sub

End Class
