<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmFormularz
    Inherits System.Windows.Forms.Form

    Friend WithEvents lblTytul As System.Windows.Forms.Label
    Friend WithEvents opt1 As System.Windows.Forms.RadioButton
    Friend WithEvents opt2 As System.Windows.Forms.RadioButton
    Friend WithEvents opt3 As System.Windows.Forms.RadioButton
    Friend WithEvents opt4 As System.Windows.Forms.RadioButton
    Friend WithEvents cmdOK As System.Windows.Forms.Button

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblTytul = New System.Windows.Forms.Label()
        Me.opt1 = New System.Windows.Forms.RadioButton()
        Me.opt2 = New System.Windows.Forms.RadioButton()
        Me.opt3 = New System.Windows.Forms.RadioButton()
        Me.opt4 = New System.Windows.Forms.RadioButton()
        Me.cmdOK = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lblTytul
        '
        Me.lblTytul.BackColor = System.Drawing.Color.Transparent
        Me.lblTytul.ForeColor = System.Drawing.Color.White
        Me.lblTytul.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblTytul.Location = New System.Drawing.Point(88, 40)
        Me.lblTytul.Name = "lblTytul"
        Me.lblTytul.Size = New System.Drawing.Size(815, 30)
        Me.lblTytul.Text = "Kolorystyka formularzy"
        '
        'opt1
        '
        Me.opt1.BackColor = System.Drawing.Color.Transparent
        Me.opt1.ForeColor = System.Drawing.Color.White
        Me.opt1.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.opt1.Location = New System.Drawing.Point(185, 120)
        Me.opt1.Name = "opt1"
        Me.opt1.Size = New System.Drawing.Size(600, 30)
        Me.opt1.TabIndex = 1
        Me.opt1.Text = "Wzorzec 1 - kolorowe pola na tle nieba"
        '
        'opt2
        '
        Me.opt2.BackColor = System.Drawing.Color.Transparent
        Me.opt2.ForeColor = System.Drawing.Color.White
        Me.opt2.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.opt2.Location = New System.Drawing.Point(185, 160)
        Me.opt2.Name = "opt2"
        Me.opt2.Size = New System.Drawing.Size(600, 30)
        Me.opt2.TabIndex = 2
        Me.opt2.Text = "Wzorzec 2 - szare pola na tle nieba"
        '
        'opt3
        '
        Me.opt3.BackColor = System.Drawing.Color.Transparent
        Me.opt3.ForeColor = System.Drawing.Color.White
        Me.opt3.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.opt3.Location = New System.Drawing.Point(185, 200)
        Me.opt3.Name = "opt3"
        Me.opt3.Size = New System.Drawing.Size(600, 30)
        Me.opt3.TabIndex = 3
        Me.opt3.Text = "Wzorzec 3 - kolorowe pola na ciemnym tle"
        '
        'opt4
        '
        Me.opt4.BackColor = System.Drawing.Color.Transparent
        Me.opt4.ForeColor = System.Drawing.Color.White
        Me.opt4.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.opt4.Location = New System.Drawing.Point(185, 240)
        Me.opt4.Name = "opt4"
        Me.opt4.Size = New System.Drawing.Size(600, 30)
        Me.opt4.TabIndex = 4
        Me.opt4.Text = "Wzorzec 4 - szare pola na ciemnym tle"
        '
        'cmdOK
        '
        Me.cmdOK.BackColor = System.Drawing.SystemColors.Control
        Me.cmdOK.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cmdOK.Location = New System.Drawing.Point(822, 610)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(81, 31)
        Me.cmdOK.TabIndex = 5
        Me.cmdOK.Text = "OK"
        Me.cmdOK.UseVisualStyleBackColor = False
        '
        'frmFormularz
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(16, Byte), Integer), CType(CType(16, Byte), Integer), CType(CType(32, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(990, 667)
        Me.ControlBox = False
        Me.Controls.Add(Me.lblTytul)
        Me.Controls.Add(Me.opt1)
        Me.Controls.Add(Me.opt2)
        Me.Controls.Add(Me.opt3)
        Me.Controls.Add(Me.opt4)
        Me.Controls.Add(Me.cmdOK)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmFormularz"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.ResumeLayout(False)

    End Sub

End Class
