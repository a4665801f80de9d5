<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmAstrokanC
    Inherits System.Windows.Forms.Form

    Friend WithEvents lblTytul As System.Windows.Forms.Label
    Friend WithEvents cboMiasto As System.Windows.Forms.ComboBox
    Friend WithEvents cmdSzukaj As System.Windows.Forms.Button
    Friend WithEvents lstCzasy As System.Windows.Forms.ListBox
    Friend WithEvents cmdExit As System.Windows.Forms.Button

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblTytul = New System.Windows.Forms.Label()
        Me.cboMiasto = New System.Windows.Forms.ComboBox()
        Me.cmdSzukaj = New System.Windows.Forms.Button()
        Me.lstCzasy = New System.Windows.Forms.ListBox()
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
        Me.lblTytul.Text = "SZUKANIE CZASU PRZEJŚCIA LINII PLANET"
        '
        'cboMiasto
        '
        Me.cboMiasto.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboMiasto.Font = New System.Drawing.Font("Arial", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cboMiasto.Location = New System.Drawing.Point(20, 44)
        Me.cboMiasto.Name = "cboMiasto"
        Me.cboMiasto.Size = New System.Drawing.Size(420, 26)
        Me.cboMiasto.TabIndex = 1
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
        'lstCzasy
        '
        Me.lstCzasy.Font = New System.Drawing.Font("Arial", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lstCzasy.BackColor = System.Drawing.SystemColors.Window
        Me.lstCzasy.Location = New System.Drawing.Point(20, 84)
        Me.lstCzasy.Name = "lstCzasy"
        Me.lstCzasy.Size = New System.Drawing.Size(540, 480)
        Me.lstCzasy.TabIndex = 5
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
        'frmAstrokanC
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.BackgroundImage = My.Resources.Resources.niebo_blue
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(990, 620)
        Me.ControlBox = False
        Me.Controls.Add(Me.lblTytul)
        Me.Controls.Add(Me.cboMiasto)
        Me.Controls.Add(Me.cmdSzukaj)
        Me.Controls.Add(Me.lstCzasy)
        Me.Controls.Add(Me.cmdExit)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAstrokanC"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.ResumeLayout(False)

    End Sub

End Class
