<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmAstrokanM
    Inherits System.Windows.Forms.Form

    Friend WithEvents lblTytul As System.Windows.Forms.Label
    Friend WithEvents lstLinia As System.Windows.Forms.ListBox
    Friend WithEvents lblOrb As System.Windows.Forms.Label
    Friend WithEvents nudOrb As System.Windows.Forms.NumericUpDown
    Friend WithEvents cmdSzukaj As System.Windows.Forms.Button
    Friend WithEvents lstMiasta As System.Windows.Forms.ListBox
    Friend WithEvents cmdExit As System.Windows.Forms.Button

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblTytul = New System.Windows.Forms.Label()
        Me.lstLinia = New System.Windows.Forms.ListBox()
        Me.lblOrb = New System.Windows.Forms.Label()
        Me.nudOrb = New System.Windows.Forms.NumericUpDown()
        Me.cmdSzukaj = New System.Windows.Forms.Button()
        Me.lstMiasta = New System.Windows.Forms.ListBox()
        Me.cmdExit = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lblTytul
        '
        Me.lblTytul.BackColor = System.Drawing.Color.Transparent
        Me.lblTytul.ForeColor = System.Drawing.Color.White
        Me.lblTytul.Font = New System.Drawing.Font("Arial", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblTytul.Location = New System.Drawing.Point(20, 12)
        Me.lblTytul.Name = "lblTytul"
        Me.lblTytul.Size = New System.Drawing.Size(600, 24)
        Me.lblTytul.TabIndex = 0
        Me.lblTytul.Text = "SZUKANIE MIAST NA LINIACH PLANET"
        '
        'lstLinia
        '
        Me.lstLinia.Font = New System.Drawing.Font("Arial", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lstLinia.BackColor = System.Drawing.SystemColors.Window
        Me.lstLinia.Location = New System.Drawing.Point(20, 44)
        Me.lstLinia.Name = "lstLinia"
        Me.lstLinia.Size = New System.Drawing.Size(200, 520)
        Me.lstLinia.TabIndex = 1
        Me.lstLinia.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        '
        'lblOrb
        '
        Me.lblOrb.BackColor = System.Drawing.Color.Transparent
        Me.lblOrb.ForeColor = System.Drawing.Color.White
        Me.lblOrb.Font = New System.Drawing.Font("Arial", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblOrb.Location = New System.Drawing.Point(240, 44)
        Me.lblOrb.Name = "lblOrb"
        Me.lblOrb.Size = New System.Drawing.Size(120, 24)
        Me.lblOrb.TabIndex = 2
        Me.lblOrb.Text = "orb (°)"
        '
        'nudOrb
        '
        Me.nudOrb.Font = New System.Drawing.Font("Arial", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.nudOrb.Location = New System.Drawing.Point(360, 44)
        Me.nudOrb.Name = "nudOrb"
        Me.nudOrb.Size = New System.Drawing.Size(80, 26)
        Me.nudOrb.TabIndex = 3
        Me.nudOrb.DecimalPlaces = 1
        Me.nudOrb.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nudOrb.Minimum = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nudOrb.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.nudOrb.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'cmdSzukaj
        '
        Me.cmdSzukaj.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSzukaj.Font = New System.Drawing.Font("Arial", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cmdSzukaj.Location = New System.Drawing.Point(460, 42)
        Me.cmdSzukaj.Name = "cmdSzukaj"
        Me.cmdSzukaj.Size = New System.Drawing.Size(100, 31)
        Me.cmdSzukaj.TabIndex = 4
        Me.cmdSzukaj.Text = "Szukaj"
        Me.cmdSzukaj.UseVisualStyleBackColor = False
        '
        'lstMiasta
        '
        Me.lstMiasta.Font = New System.Drawing.Font("Arial", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lstMiasta.BackColor = System.Drawing.SystemColors.Window
        Me.lstMiasta.Location = New System.Drawing.Point(240, 84)
        Me.lstMiasta.Name = "lstMiasta"
        Me.lstMiasta.Size = New System.Drawing.Size(520, 480)
        Me.lstMiasta.TabIndex = 5
        '
        'cmdExit
        '
        Me.cmdExit.BackColor = System.Drawing.SystemColors.Control
        Me.cmdExit.Font = New System.Drawing.Font("Arial", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cmdExit.Location = New System.Drawing.Point(20, 575)
        Me.cmdExit.Name = "cmdExit"
        Me.cmdExit.Size = New System.Drawing.Size(81, 31)
        Me.cmdExit.TabIndex = 6
        Me.cmdExit.Text = "Wyjście"
        Me.cmdExit.UseVisualStyleBackColor = False
        '
        'frmAstrokanM
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.BackgroundImage = My.Resources.Resources.niebo_blue
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(990, 620)
        Me.ControlBox = False
        Me.Controls.Add(Me.lblTytul)
        Me.Controls.Add(Me.lstLinia)
        Me.Controls.Add(Me.lblOrb)
        Me.Controls.Add(Me.nudOrb)
        Me.Controls.Add(Me.cmdSzukaj)
        Me.Controls.Add(Me.lstMiasta)
        Me.Controls.Add(Me.cmdExit)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAstrokanM"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.ResumeLayout(False)

    End Sub

End Class
