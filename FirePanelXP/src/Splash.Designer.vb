Partial Class splash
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
    Friend WithEvents ExitTimer As System.Windows.Forms.Timer

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lVersion2 As System.Windows.Forms.Label
    Friend WithEvents lTimes As System.Windows.Forms.Label
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(splash))
        Me.ExitTimer = New System.Windows.Forms.Timer(Me.components)
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lVersion2 = New System.Windows.Forms.Label()
        Me.lTimes = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'ExitTimer
        '
        Me.ExitTimer.Enabled = True
        Me.ExitTimer.Interval = 4000
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Lucida Sans Unicode", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(32, 200)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(296, 23)
        Me.Label1.TabIndex = 54
        Me.Label1.Text = "Windows XP SP2"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label12
        '
        Me.Label12.Font = New System.Drawing.Font("Lucida Sans Unicode", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(32, 224)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(296, 23)
        Me.Label12.TabIndex = 51
        Me.Label12.Text = "Windows Server 2003 SP1"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label27
        '
        Me.Label27.Font = New System.Drawing.Font("Lucida Sans Unicode", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.Location = New System.Drawing.Point(32, 248)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(296, 23)
        Me.Label27.TabIndex = 55
        Me.Label27.Text = "©SELLANOR Software 2005"
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label30
        '
        Me.Label30.Font = New System.Drawing.Font("Lucida Sans Unicode", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.Location = New System.Drawing.Point(32, 176)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(296, 23)
        Me.Label30.TabIndex = 53
        Me.Label30.Text = "Designed for"
        Me.Label30.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Label4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label4.Font = New System.Drawing.Font("Lucida Sans Unicode", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Image = CType(resources.GetObject("Label4.Image"), System.Drawing.Image)
        Me.Label4.Location = New System.Drawing.Point(8, 8)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(344, 80)
        Me.Label4.TabIndex = 50
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lVersion2
        '
        Me.lVersion2.BackColor = System.Drawing.Color.WhiteSmoke
        Me.lVersion2.Font = New System.Drawing.Font("Lucida Sans Unicode", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lVersion2.Location = New System.Drawing.Point(240, 64)
        Me.lVersion2.Name = "lVersion2"
        Me.lVersion2.Size = New System.Drawing.Size(104, 23)
        Me.lVersion2.TabIndex = 56
        Me.lVersion2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lTimes
        '
        Me.lTimes.Font = New System.Drawing.Font("Lucida Sans Unicode", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lTimes.ForeColor = System.Drawing.Color.Black
        Me.lTimes.Location = New System.Drawing.Point(32, 96)
        Me.lTimes.Name = "lTimes"
        Me.lTimes.Size = New System.Drawing.Size(296, 64)
        Me.lTimes.TabIndex = 57
        Me.lTimes.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'splash
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.Gainsboro
        Me.ClientSize = New System.Drawing.Size(360, 280)
        Me.Controls.Add(Me.lTimes)
        Me.Controls.Add(Me.lVersion2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Label27)
        Me.Controls.Add(Me.Label30)
        Me.Controls.Add(Me.Label4)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "splash"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "splash"
        Me.ResumeLayout(False)

    End Sub

End Class
