<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmWektor
    Inherits System.Windows.Forms.Form

    Friend WithEvents lblWektor As System.Windows.Forms.Label
    Friend WithEvents nudWektor As System.Windows.Forms.NumericUpDown
    Friend WithEvents cmdOK As System.Windows.Forms.Button
    Friend WithEvents cmdExit As System.Windows.Forms.Button

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblWektor = New System.Windows.Forms.Label()
        Me.nudWektor = New System.Windows.Forms.NumericUpDown()
        Me.cmdOK = New System.Windows.Forms.Button()
        Me.cmdExit = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lblWektor
        '
        Me.lblWektor.BackColor = System.Drawing.Color.Transparent
        Me.lblWektor.ForeColor = System.Drawing.Color.White
        Me.lblWektor.Font = New System.Drawing.Font("Arial", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblWektor.Location = New System.Drawing.Point(20, 12)
        Me.lblWektor.Name = "lblWektor"
        Me.lblWektor.Size = New System.Drawing.Size(300, 24)
        Me.lblWektor.TabIndex = 0
        Me.lblWektor.Text = "Wektor dyrekcji prymarnych (° na rok)"
        '
        'nudWektor
        '
        Me.nudWektor.Font = New System.Drawing.Font("Arial", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.nudWektor.Location = New System.Drawing.Point(20, 44)
        Me.nudWektor.Name = "nudWektor"
        Me.nudWektor.Size = New System.Drawing.Size(120, 26)
        Me.nudWektor.TabIndex = 1
        Me.nudWektor.DecimalPlaces = 4
        Me.nudWektor.Increment = New Decimal(New Integer() {1, 0, 0, 262144})
        Me.nudWektor.Minimum = New Decimal(New Integer() {1, 0, 0, 262144})
        Me.nudWektor.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.nudWektor.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'cmdOK
        '
        Me.cmdOK.BackColor = System.Drawing.SystemColors.Control
        Me.cmdOK.Font = New System.Drawing.Font("Arial", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cmdOK.Location = New System.Drawing.Point(230, 90)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(81, 31)
        Me.cmdOK.TabIndex = 2
        Me.cmdOK.Text = "OK"
        Me.cmdOK.UseVisualStyleBackColor = False
        '
        'cmdExit
        '
        Me.cmdExit.BackColor = System.Drawing.SystemColors.Control
        Me.cmdExit.Font = New System.Drawing.Font("Arial", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cmdExit.Location = New System.Drawing.Point(20, 90)
        Me.cmdExit.Name = "cmdExit"
        Me.cmdExit.Size = New System.Drawing.Size(81, 31)
        Me.cmdExit.TabIndex = 3
        Me.cmdExit.Text = "Wyjście"
        Me.cmdExit.UseVisualStyleBackColor = False
        '
        'frmWektor
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.BackgroundImage = My.Resources.Resources.niebo_blue
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(330, 135)
        Me.ControlBox = False
        Me.Controls.Add(Me.lblWektor)
        Me.Controls.Add(Me.nudWektor)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.cmdExit)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmWektor"
        Me.ResumeLayout(False)

    End Sub

End Class
