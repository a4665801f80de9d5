<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmAnimacja
    Inherits System.Windows.Forms.Form

    Friend WithEvents lblAnimacja As System.Windows.Forms.Label
    Friend WithEvents chkLekkie As System.Windows.Forms.CheckBox
    Friend WithEvents cmdStart As System.Windows.Forms.Button
    Public WithEvents cmdExit As System.Windows.Forms.Button

    Friend WithEvents tmrAnimacja As System.Windows.Forms.Timer
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblAnimacja = New System.Windows.Forms.Label()
        Me.chkLekkie = New System.Windows.Forms.CheckBox()
        Me.cmdStart = New System.Windows.Forms.Button()
        Me.cmdExit = New System.Windows.Forms.Button()
        Me.components = New System.ComponentModel.Container()
        Me.tmrAnimacja = New System.Windows.Forms.Timer(Me.components)
        Me.tmrAnimacja.Interval = 40
        Me.SuspendLayout()
        '
        'lblAnimacja
        '
        Me.lblAnimacja.BackColor = System.Drawing.Color.Transparent
        Me.lblAnimacja.ForeColor = System.Drawing.Color.White
        Me.lblAnimacja.Font = New System.Drawing.Font("Arial", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblAnimacja.Location = New System.Drawing.Point(830, 440)
        Me.lblAnimacja.Name = "lblAnimacja"
        Me.lblAnimacja.Size = New System.Drawing.Size(170, 24)
        Me.lblAnimacja.TabIndex = 0
        Me.lblAnimacja.Text = "UKŁAD SŁONECZNY"
        '
        'chkLekkie
        '
        Me.chkLekkie.BackColor = System.Drawing.Color.Transparent
        Me.chkLekkie.ForeColor = System.Drawing.Color.White
        Me.chkLekkie.Font = New System.Drawing.Font("Arial", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.chkLekkie.Location = New System.Drawing.Point(830, 480)
        Me.chkLekkie.Name = "chkLekkie"
        Me.chkLekkie.Size = New System.Drawing.Size(170, 26)
        Me.chkLekkie.TabIndex = 1
        Me.chkLekkie.Text = "planety lekkie"
        Me.chkLekkie.Checked = True
        Me.chkLekkie.CheckState = System.Windows.Forms.CheckState.Checked
        '
        'cmdStart
        '
        Me.cmdStart.BackColor = System.Drawing.SystemColors.Control
        Me.cmdStart.Font = New System.Drawing.Font("Arial", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cmdStart.Location = New System.Drawing.Point(830, 520)
        Me.cmdStart.Name = "cmdStart"
        Me.cmdStart.Size = New System.Drawing.Size(140, 31)
        Me.cmdStart.TabIndex = 2
        Me.cmdStart.Text = "Start"
        Me.cmdStart.UseVisualStyleBackColor = False
        '
        'cmdExit
        '
        Me.cmdExit.BackColor = System.Drawing.SystemColors.Control
        Me.cmdExit.Font = New System.Drawing.Font("Arial", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cmdExit.Location = New System.Drawing.Point(830, 560)
        Me.cmdExit.Name = "cmdExit"
        Me.cmdExit.Size = New System.Drawing.Size(140, 31)
        Me.cmdExit.TabIndex = 3
        Me.cmdExit.Text = "Zamknij"
        Me.cmdExit.UseVisualStyleBackColor = False
        '
        'frmAnimacja
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.BackgroundImage = My.Resources.Resources.niebo_blue
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(1010, 683)
        Me.ControlBox = False
        Me.DoubleBuffered = True
        Me.Controls.Add(Me.lblAnimacja)
        Me.Controls.Add(Me.chkLekkie)
        Me.Controls.Add(Me.cmdStart)
        Me.Controls.Add(Me.cmdExit)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAnimacja"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.ResumeLayout(False)

    End Sub

End Class
