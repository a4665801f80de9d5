<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmRektyfikacja
    Inherits System.Windows.Forms.Form

    Friend WithEvents lblTytul As System.Windows.Forms.Label
    Friend WithEvents lblCzas As System.Windows.Forms.Label
    Friend WithEvents lblAsc As System.Windows.Forms.Label
    Friend WithEvents lblMC As System.Windows.Forms.Label
    Friend WithEvents cmdMinus10 As System.Windows.Forms.Button
    Friend WithEvents cmdMinus As System.Windows.Forms.Button
    Friend WithEvents cmdPlus As System.Windows.Forms.Button
    Friend WithEvents cmdPlus10 As System.Windows.Forms.Button
    Friend WithEvents lblKolko As System.Windows.Forms.Label
    Friend WithEvents cmdExit As System.Windows.Forms.Button

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblTytul = New System.Windows.Forms.Label()
        Me.lblCzas = New System.Windows.Forms.Label()
        Me.lblAsc = New System.Windows.Forms.Label()
        Me.lblMC = New System.Windows.Forms.Label()
        Me.cmdMinus10 = New System.Windows.Forms.Button()
        Me.cmdMinus = New System.Windows.Forms.Button()
        Me.cmdPlus = New System.Windows.Forms.Button()
        Me.cmdPlus10 = New System.Windows.Forms.Button()
        Me.lblKolko = New System.Windows.Forms.Label()
        Me.cmdExit = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lblTytul
        '
        Me.lblTytul.BackColor = System.Drawing.Color.Transparent
        Me.lblTytul.ForeColor = System.Drawing.Color.White
        Me.lblTytul.Font = New System.Drawing.Font("Arial", 10!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblTytul.Location = New System.Drawing.Point(10, 8)
        Me.lblTytul.Name = "lblTytul"
        Me.lblTytul.Size = New System.Drawing.Size(180, 22)
        Me.lblTytul.TabIndex = 0
        Me.lblTytul.Text = "Rektyfikacja"
        '
        'lblCzas
        '
        Me.lblCzas.BackColor = System.Drawing.Color.Transparent
        Me.lblCzas.ForeColor = System.Drawing.Color.White
        Me.lblCzas.Font = New System.Drawing.Font("Arial", 10!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblCzas.Location = New System.Drawing.Point(10, 34)
        Me.lblCzas.Name = "lblCzas"
        Me.lblCzas.Size = New System.Drawing.Size(180, 22)
        Me.lblCzas.TabIndex = 1
        '
        'lblAsc
        '
        Me.lblAsc.BackColor = System.Drawing.Color.Transparent
        Me.lblAsc.ForeColor = System.Drawing.Color.White
        Me.lblAsc.Font = New System.Drawing.Font("Arial", 10!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblAsc.Location = New System.Drawing.Point(10, 58)
        Me.lblAsc.Name = "lblAsc"
        Me.lblAsc.Size = New System.Drawing.Size(180, 22)
        Me.lblAsc.TabIndex = 2
        '
        'lblMC
        '
        Me.lblMC.BackColor = System.Drawing.Color.Transparent
        Me.lblMC.ForeColor = System.Drawing.Color.White
        Me.lblMC.Font = New System.Drawing.Font("Arial", 10!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblMC.Location = New System.Drawing.Point(10, 82)
        Me.lblMC.Name = "lblMC"
        Me.lblMC.Size = New System.Drawing.Size(180, 22)
        Me.lblMC.TabIndex = 3
        '
        'cmdMinus10
        '
        Me.cmdMinus10.BackColor = System.Drawing.SystemColors.Control
        Me.cmdMinus10.Font = New System.Drawing.Font("Arial", 10!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cmdMinus10.Location = New System.Drawing.Point(10, 110)
        Me.cmdMinus10.Name = "cmdMinus10"
        Me.cmdMinus10.Size = New System.Drawing.Size(42, 28)
        Me.cmdMinus10.TabIndex = 4
        Me.cmdMinus10.Text = "-10"
        Me.cmdMinus10.UseVisualStyleBackColor = False
        '
        'cmdMinus
        '
        Me.cmdMinus.BackColor = System.Drawing.SystemColors.Control
        Me.cmdMinus.Font = New System.Drawing.Font("Arial", 10!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cmdMinus.Location = New System.Drawing.Point(55, 110)
        Me.cmdMinus.Name = "cmdMinus"
        Me.cmdMinus.Size = New System.Drawing.Size(42, 28)
        Me.cmdMinus.TabIndex = 5
        Me.cmdMinus.Text = "-1"
        Me.cmdMinus.UseVisualStyleBackColor = False
        '
        'cmdPlus
        '
        Me.cmdPlus.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPlus.Font = New System.Drawing.Font("Arial", 10!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cmdPlus.Location = New System.Drawing.Point(103, 110)
        Me.cmdPlus.Name = "cmdPlus"
        Me.cmdPlus.Size = New System.Drawing.Size(42, 28)
        Me.cmdPlus.TabIndex = 6
        Me.cmdPlus.Text = "+1"
        Me.cmdPlus.UseVisualStyleBackColor = False
        '
        'cmdPlus10
        '
        Me.cmdPlus10.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPlus10.Font = New System.Drawing.Font("Arial", 10!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cmdPlus10.Location = New System.Drawing.Point(148, 110)
        Me.cmdPlus10.Name = "cmdPlus10"
        Me.cmdPlus10.Size = New System.Drawing.Size(42, 28)
        Me.cmdPlus10.TabIndex = 7
        Me.cmdPlus10.Text = "+10"
        Me.cmdPlus10.UseVisualStyleBackColor = False
        '
        'lblKolko
        '
        Me.lblKolko.BackColor = System.Drawing.Color.Transparent
        Me.lblKolko.ForeColor = System.Drawing.Color.White
        Me.lblKolko.Font = New System.Drawing.Font("Arial", 10!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblKolko.Location = New System.Drawing.Point(10, 145)
        Me.lblKolko.Name = "lblKolko"
        Me.lblKolko.Size = New System.Drawing.Size(180, 180)
        Me.lblKolko.TabIndex = 8
        '
        'cmdExit
        '
        Me.cmdExit.BackColor = System.Drawing.SystemColors.Control
        Me.cmdExit.Font = New System.Drawing.Font("Arial", 10!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cmdExit.Location = New System.Drawing.Point(55, 335)
        Me.cmdExit.Name = "cmdExit"
        Me.cmdExit.Size = New System.Drawing.Size(90, 31)
        Me.cmdExit.TabIndex = 9
        Me.cmdExit.Text = "Wyjście"
        Me.cmdExit.UseVisualStyleBackColor = False
        '
        'frmRektyfikacja
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.BackgroundImage = My.Resources.Resources.niebo_blue
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(200, 375)
        Me.ControlBox = False
        Me.Controls.Add(Me.lblTytul)
        Me.Controls.Add(Me.lblCzas)
        Me.Controls.Add(Me.lblAsc)
        Me.Controls.Add(Me.lblMC)
        Me.Controls.Add(Me.cmdMinus10)
        Me.Controls.Add(Me.cmdMinus)
        Me.Controls.Add(Me.cmdPlus)
        Me.Controls.Add(Me.cmdPlus10)
        Me.Controls.Add(Me.lblKolko)
        Me.Controls.Add(Me.cmdExit)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmRektyfikacja"
        Me.ResumeLayout(False)

    End Sub

End Class
