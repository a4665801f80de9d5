<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmTaniec
    Inherits System.Windows.Forms.Form

    Friend WithEvents lblTaniec As System.Windows.Forms.Label
    Friend WithEvents cboPlaneta1 As System.Windows.Forms.ComboBox
    Friend WithEvents cboPlaneta2 As System.Windows.Forms.ComboBox
    Friend WithEvents lblLata As System.Windows.Forms.Label
    Friend WithEvents nudLata As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblData As System.Windows.Forms.Label
    Friend WithEvents cmdStart As System.Windows.Forms.Button

    Friend WithEvents tmrTaniec As System.Windows.Forms.Timer
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblTaniec = New System.Windows.Forms.Label()
        Me.cboPlaneta1 = New System.Windows.Forms.ComboBox()
        Me.cboPlaneta2 = New System.Windows.Forms.ComboBox()
        Me.lblLata = New System.Windows.Forms.Label()
        Me.nudLata = New System.Windows.Forms.NumericUpDown()
        Me.lblData = New System.Windows.Forms.Label()
        Me.cmdStart = New System.Windows.Forms.Button()
        Me.components = New System.ComponentModel.Container()
        Me.tmrTaniec = New System.Windows.Forms.Timer(Me.components)
        Me.tmrTaniec.Interval = 20
        Me.SuspendLayout()
        '
        'lblTaniec
        '
        Me.lblTaniec.BackColor = System.Drawing.Color.Transparent
        Me.lblTaniec.ForeColor = System.Drawing.Color.White
        Me.lblTaniec.Font = New System.Drawing.Font("Arial", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblTaniec.Location = New System.Drawing.Point(850, 20)
        Me.lblTaniec.Name = "lblTaniec"
        Me.lblTaniec.Size = New System.Drawing.Size(150, 24)
        Me.lblTaniec.TabIndex = 0
        Me.lblTaniec.Text = "TANIEC PLANET"
        '
        'cboPlaneta1
        '
        Me.cboPlaneta1.Font = New System.Drawing.Font("Arial", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cboPlaneta1.Location = New System.Drawing.Point(850, 60)
        Me.cboPlaneta1.Name = "cboPlaneta1"
        Me.cboPlaneta1.Size = New System.Drawing.Size(140, 26)
        Me.cboPlaneta1.TabIndex = 1
        Me.cboPlaneta1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        '
        'cboPlaneta2
        '
        Me.cboPlaneta2.Font = New System.Drawing.Font("Arial", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cboPlaneta2.Location = New System.Drawing.Point(850, 100)
        Me.cboPlaneta2.Name = "cboPlaneta2"
        Me.cboPlaneta2.Size = New System.Drawing.Size(140, 26)
        Me.cboPlaneta2.TabIndex = 2
        Me.cboPlaneta2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        '
        'lblLata
        '
        Me.lblLata.BackColor = System.Drawing.Color.Transparent
        Me.lblLata.ForeColor = System.Drawing.Color.White
        Me.lblLata.Font = New System.Drawing.Font("Arial", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblLata.Location = New System.Drawing.Point(850, 140)
        Me.lblLata.Name = "lblLata"
        Me.lblLata.Size = New System.Drawing.Size(80, 24)
        Me.lblLata.TabIndex = 3
        Me.lblLata.Text = "lata"
        '
        'nudLata
        '
        Me.nudLata.Font = New System.Drawing.Font("Arial", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.nudLata.Location = New System.Drawing.Point(930, 140)
        Me.nudLata.Name = "nudLata"
        Me.nudLata.Size = New System.Drawing.Size(60, 26)
        Me.nudLata.TabIndex = 4
        Me.nudLata.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudLata.Maximum = New Decimal(New Integer() {250, 0, 0, 0})
        Me.nudLata.Value = New Decimal(New Integer() {8, 0, 0, 0})
        '
        'lblData
        '
        Me.lblData.BackColor = System.Drawing.Color.Transparent
        Me.lblData.ForeColor = System.Drawing.Color.White
        Me.lblData.Font = New System.Drawing.Font("Arial", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblData.Location = New System.Drawing.Point(850, 180)
        Me.lblData.Name = "lblData"
        Me.lblData.Size = New System.Drawing.Size(150, 24)
        Me.lblData.TabIndex = 5
        '
        'cmdStart
        '
        Me.cmdStart.BackColor = System.Drawing.SystemColors.Control
        Me.cmdStart.Font = New System.Drawing.Font("Arial", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cmdStart.Location = New System.Drawing.Point(850, 220)
        Me.cmdStart.Name = "cmdStart"
        Me.cmdStart.Size = New System.Drawing.Size(140, 31)
        Me.cmdStart.TabIndex = 6
        Me.cmdStart.Text = "Start"
        Me.cmdStart.UseVisualStyleBackColor = False
        '
        'frmTaniec
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.BackgroundImage = My.Resources.Resources.niebo_blue
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(1010, 738)
        Me.ControlBox = False
        Me.DoubleBuffered = True
        Me.Controls.Add(Me.lblTaniec)
        Me.Controls.Add(Me.cboPlaneta1)
        Me.Controls.Add(Me.cboPlaneta2)
        Me.Controls.Add(Me.lblLata)
        Me.Controls.Add(Me.nudLata)
        Me.Controls.Add(Me.lblData)
        Me.Controls.Add(Me.cmdStart)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmTaniec"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.ResumeLayout(False)

    End Sub

End Class
