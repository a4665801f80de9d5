<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmWedyjska
    Inherits System.Windows.Forms.Form

    Friend WithEvents lblTytul As System.Windows.Forms.Label
    Friend WithEvents fraStyl As System.Windows.Forms.Panel
    Friend WithEvents optN As System.Windows.Forms.RadioButton
    Friend WithEvents optS As System.Windows.Forms.RadioButton
    Friend WithEvents optDevisional As System.Windows.Forms.RadioButton
    Friend WithEvents optDasha As System.Windows.Forms.RadioButton
    Friend WithEvents optDashas As System.Windows.Forms.RadioButton
    Friend WithEvents cboDashas As System.Windows.Forms.ComboBox
    Friend WithEvents cmdOK As System.Windows.Forms.Button
    Friend WithEvents cmdExit As System.Windows.Forms.Button

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblTytul = New System.Windows.Forms.Label()
        Me.fraStyl = New System.Windows.Forms.Panel()
        Me.optN = New System.Windows.Forms.RadioButton()
        Me.optS = New System.Windows.Forms.RadioButton()
        Me.optDevisional = New System.Windows.Forms.RadioButton()
        Me.optDasha = New System.Windows.Forms.RadioButton()
        Me.optDashas = New System.Windows.Forms.RadioButton()
        Me.cboDashas = New System.Windows.Forms.ComboBox()
        Me.cmdOK = New System.Windows.Forms.Button()
        Me.cmdExit = New System.Windows.Forms.Button()
        Me.fraStyl.SuspendLayout()
        Me.SuspendLayout()
        Me.fraStyl.Controls.Add(Me.optN)
        Me.fraStyl.Controls.Add(Me.optS)
        '
        'lblTytul
        '
        Me.lblTytul.BackColor = System.Drawing.Color.Transparent
        Me.lblTytul.ForeColor = System.Drawing.Color.White
        Me.lblTytul.Font = New System.Drawing.Font("Arial", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblTytul.Location = New System.Drawing.Point(300, 40)
        Me.lblTytul.Name = "lblTytul"
        Me.lblTytul.Size = New System.Drawing.Size(420, 28)
        Me.lblTytul.TabIndex = 0
        Me.lblTytul.Text = "USTAWIENIA WEDYJSKIE"
        '
        'fraStyl
        '
        Me.fraStyl.Font = New System.Drawing.Font("Arial", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.fraStyl.Location = New System.Drawing.Point(300, 80)
        Me.fraStyl.Name = "fraStyl"
        Me.fraStyl.Size = New System.Drawing.Size(300, 70)
        Me.fraStyl.TabIndex = 1
        Me.fraStyl.BackColor = System.Drawing.Color.Transparent
        '
        'optN
        '
        Me.optN.BackColor = System.Drawing.Color.Transparent
        Me.optN.ForeColor = System.Drawing.Color.White
        Me.optN.Font = New System.Drawing.Font("Arial", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.optN.Location = New System.Drawing.Point(0, 5)
        Me.optN.Name = "optN"
        Me.optN.Size = New System.Drawing.Size(250, 26)
        Me.optN.TabIndex = 2
        Me.optN.Text = "styl północnoindyjski"
        '
        'optS
        '
        Me.optS.BackColor = System.Drawing.Color.Transparent
        Me.optS.ForeColor = System.Drawing.Color.White
        Me.optS.Font = New System.Drawing.Font("Arial", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.optS.Location = New System.Drawing.Point(0, 35)
        Me.optS.Name = "optS"
        Me.optS.Size = New System.Drawing.Size(250, 26)
        Me.optS.TabIndex = 3
        Me.optS.Text = "styl południowoindyjski"
        '
        'optDevisional
        '
        Me.optDevisional.BackColor = System.Drawing.Color.Transparent
        Me.optDevisional.ForeColor = System.Drawing.Color.White
        Me.optDevisional.Font = New System.Drawing.Font("Arial", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.optDevisional.Location = New System.Drawing.Point(300, 170)
        Me.optDevisional.Name = "optDevisional"
        Me.optDevisional.Size = New System.Drawing.Size(250, 26)
        Me.optDevisional.TabIndex = 4
        Me.optDevisional.Text = "wykresy podziałowe"
        '
        'optDasha
        '
        Me.optDasha.BackColor = System.Drawing.Color.Transparent
        Me.optDasha.ForeColor = System.Drawing.Color.White
        Me.optDasha.Font = New System.Drawing.Font("Arial", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.optDasha.Location = New System.Drawing.Point(300, 200)
        Me.optDasha.Name = "optDasha"
        Me.optDasha.Size = New System.Drawing.Size(250, 26)
        Me.optDasha.TabIndex = 5
        Me.optDasha.Text = "okresy dasha"
        '
        'optDashas
        '
        Me.optDashas.BackColor = System.Drawing.Color.Transparent
        Me.optDashas.ForeColor = System.Drawing.Color.White
        Me.optDashas.Font = New System.Drawing.Font("Arial", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.optDashas.Location = New System.Drawing.Point(300, 230)
        Me.optDashas.Name = "optDashas"
        Me.optDashas.Size = New System.Drawing.Size(250, 26)
        Me.optDashas.TabIndex = 6
        Me.optDashas.Text = "podokresy dasha"
        '
        'cboDashas
        '
        Me.cboDashas.Font = New System.Drawing.Font("Arial", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cboDashas.Location = New System.Drawing.Point(560, 228)
        Me.cboDashas.Name = "cboDashas"
        Me.cboDashas.Size = New System.Drawing.Size(80, 26)
        Me.cboDashas.TabIndex = 7
        Me.cboDashas.Items.AddRange(New Object() {"KE", "VE", "SU", "MO", "MA", "RA", "JU", "SA", "ME"})
        Me.cboDashas.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        '
        'cmdOK
        '
        Me.cmdOK.BackColor = System.Drawing.SystemColors.Control
        Me.cmdOK.Font = New System.Drawing.Font("Arial", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cmdOK.Location = New System.Drawing.Point(560, 290)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(81, 31)
        Me.cmdOK.TabIndex = 8
        Me.cmdOK.Text = "Zapisz"
        Me.cmdOK.UseVisualStyleBackColor = False
        '
        'cmdExit
        '
        Me.cmdExit.BackColor = System.Drawing.SystemColors.Control
        Me.cmdExit.Font = New System.Drawing.Font("Arial", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cmdExit.Location = New System.Drawing.Point(300, 290)
        Me.cmdExit.Name = "cmdExit"
        Me.cmdExit.Size = New System.Drawing.Size(81, 31)
        Me.cmdExit.TabIndex = 9
        Me.cmdExit.Text = "Wyjście"
        Me.cmdExit.UseVisualStyleBackColor = False
        '
        'frmWedyjska
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.BackgroundImage = My.Resources.Resources.niebo_blue
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(990, 650)
        Me.ControlBox = False
        Me.Controls.Add(Me.lblTytul)
        Me.Controls.Add(Me.fraStyl)
        Me.Controls.Add(Me.optDevisional)
        Me.Controls.Add(Me.optDasha)
        Me.Controls.Add(Me.optDashas)
        Me.Controls.Add(Me.cboDashas)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.cmdExit)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmWedyjska"
        Me.fraStyl.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
