<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmHorPlan
    Inherits System.Windows.Forms.Form

    Friend WithEvents lblTytul As System.Windows.Forms.Label
    Friend WithEvents chkSłońce As System.Windows.Forms.CheckBox
    Friend WithEvents chkMerkury As System.Windows.Forms.CheckBox
    Friend WithEvents chkWenus As System.Windows.Forms.CheckBox
    Friend WithEvents chkMars As System.Windows.Forms.CheckBox
    Friend WithEvents chkCeres As System.Windows.Forms.CheckBox
    Friend WithEvents chkJowisz As System.Windows.Forms.CheckBox
    Friend WithEvents chkSaturn As System.Windows.Forms.CheckBox
    Friend WithEvents chkUran As System.Windows.Forms.CheckBox
    Friend WithEvents chkNeptun As System.Windows.Forms.CheckBox
    Friend WithEvents chkPluton As System.Windows.Forms.CheckBox
    Friend WithEvents chkEris As System.Windows.Forms.CheckBox
    Friend WithEvents chkPółsekstyl As System.Windows.Forms.CheckBox
    Friend WithEvents cmdOK As System.Windows.Forms.Button
    Friend WithEvents cmdExit As System.Windows.Forms.Button

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblTytul = New System.Windows.Forms.Label()
        Me.chkSłońce = New System.Windows.Forms.CheckBox()
        Me.chkMerkury = New System.Windows.Forms.CheckBox()
        Me.chkWenus = New System.Windows.Forms.CheckBox()
        Me.chkMars = New System.Windows.Forms.CheckBox()
        Me.chkCeres = New System.Windows.Forms.CheckBox()
        Me.chkJowisz = New System.Windows.Forms.CheckBox()
        Me.chkSaturn = New System.Windows.Forms.CheckBox()
        Me.chkUran = New System.Windows.Forms.CheckBox()
        Me.chkNeptun = New System.Windows.Forms.CheckBox()
        Me.chkPluton = New System.Windows.Forms.CheckBox()
        Me.chkEris = New System.Windows.Forms.CheckBox()
        Me.chkPółsekstyl = New System.Windows.Forms.CheckBox()
        Me.cmdOK = New System.Windows.Forms.Button()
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
        Me.lblTytul.Size = New System.Drawing.Size(300, 24)
        Me.lblTytul.TabIndex = 0
        Me.lblTytul.Text = "Księżyc i planety"
        '
        'chkSłońce
        '
        Me.chkSłońce.BackColor = System.Drawing.Color.Transparent
        Me.chkSłońce.ForeColor = System.Drawing.Color.White
        Me.chkSłońce.Font = New System.Drawing.Font("Arial", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.chkSłońce.Location = New System.Drawing.Point(20, 44)
        Me.chkSłońce.Name = "chkSłońce"
        Me.chkSłońce.Size = New System.Drawing.Size(140, 26)
        Me.chkSłońce.TabIndex = 1
        Me.chkSłońce.Text = "Słońce"
        Me.chkSłońce.Checked = True
        Me.chkSłońce.CheckState = System.Windows.Forms.CheckState.Checked
        '
        'chkMerkury
        '
        Me.chkMerkury.BackColor = System.Drawing.Color.Transparent
        Me.chkMerkury.ForeColor = System.Drawing.Color.White
        Me.chkMerkury.Font = New System.Drawing.Font("Arial", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.chkMerkury.Location = New System.Drawing.Point(20, 74)
        Me.chkMerkury.Name = "chkMerkury"
        Me.chkMerkury.Size = New System.Drawing.Size(140, 26)
        Me.chkMerkury.TabIndex = 2
        Me.chkMerkury.Text = "Merkury"
        Me.chkMerkury.Checked = True
        Me.chkMerkury.CheckState = System.Windows.Forms.CheckState.Checked
        '
        'chkWenus
        '
        Me.chkWenus.BackColor = System.Drawing.Color.Transparent
        Me.chkWenus.ForeColor = System.Drawing.Color.White
        Me.chkWenus.Font = New System.Drawing.Font("Arial", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.chkWenus.Location = New System.Drawing.Point(20, 104)
        Me.chkWenus.Name = "chkWenus"
        Me.chkWenus.Size = New System.Drawing.Size(140, 26)
        Me.chkWenus.TabIndex = 3
        Me.chkWenus.Text = "Wenus"
        Me.chkWenus.Checked = True
        Me.chkWenus.CheckState = System.Windows.Forms.CheckState.Checked
        '
        'chkMars
        '
        Me.chkMars.BackColor = System.Drawing.Color.Transparent
        Me.chkMars.ForeColor = System.Drawing.Color.White
        Me.chkMars.Font = New System.Drawing.Font("Arial", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.chkMars.Location = New System.Drawing.Point(20, 134)
        Me.chkMars.Name = "chkMars"
        Me.chkMars.Size = New System.Drawing.Size(140, 26)
        Me.chkMars.TabIndex = 4
        Me.chkMars.Text = "Mars"
        Me.chkMars.Checked = True
        Me.chkMars.CheckState = System.Windows.Forms.CheckState.Checked
        '
        'chkCeres
        '
        Me.chkCeres.BackColor = System.Drawing.Color.Transparent
        Me.chkCeres.ForeColor = System.Drawing.Color.White
        Me.chkCeres.Font = New System.Drawing.Font("Arial", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.chkCeres.Location = New System.Drawing.Point(20, 164)
        Me.chkCeres.Name = "chkCeres"
        Me.chkCeres.Size = New System.Drawing.Size(140, 26)
        Me.chkCeres.TabIndex = 5
        Me.chkCeres.Text = "Ceres"
        Me.chkCeres.Checked = True
        Me.chkCeres.CheckState = System.Windows.Forms.CheckState.Checked
        '
        'chkJowisz
        '
        Me.chkJowisz.BackColor = System.Drawing.Color.Transparent
        Me.chkJowisz.ForeColor = System.Drawing.Color.White
        Me.chkJowisz.Font = New System.Drawing.Font("Arial", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.chkJowisz.Location = New System.Drawing.Point(20, 194)
        Me.chkJowisz.Name = "chkJowisz"
        Me.chkJowisz.Size = New System.Drawing.Size(140, 26)
        Me.chkJowisz.TabIndex = 6
        Me.chkJowisz.Text = "Jowisz"
        Me.chkJowisz.Checked = True
        Me.chkJowisz.CheckState = System.Windows.Forms.CheckState.Checked
        '
        'chkSaturn
        '
        Me.chkSaturn.BackColor = System.Drawing.Color.Transparent
        Me.chkSaturn.ForeColor = System.Drawing.Color.White
        Me.chkSaturn.Font = New System.Drawing.Font("Arial", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.chkSaturn.Location = New System.Drawing.Point(170, 44)
        Me.chkSaturn.Name = "chkSaturn"
        Me.chkSaturn.Size = New System.Drawing.Size(140, 26)
        Me.chkSaturn.TabIndex = 7
        Me.chkSaturn.Text = "Saturn"
        Me.chkSaturn.Checked = True
        Me.chkSaturn.CheckState = System.Windows.Forms.CheckState.Checked
        '
        'chkUran
        '
        Me.chkUran.BackColor = System.Drawing.Color.Transparent
        Me.chkUran.ForeColor = System.Drawing.Color.White
        Me.chkUran.Font = New System.Drawing.Font("Arial", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.chkUran.Location = New System.Drawing.Point(170, 74)
        Me.chkUran.Name = "chkUran"
        Me.chkUran.Size = New System.Drawing.Size(140, 26)
        Me.chkUran.TabIndex = 8
        Me.chkUran.Text = "Uran"
        Me.chkUran.Checked = True
        Me.chkUran.CheckState = System.Windows.Forms.CheckState.Checked
        '
        'chkNeptun
        '
        Me.chkNeptun.BackColor = System.Drawing.Color.Transparent
        Me.chkNeptun.ForeColor = System.Drawing.Color.White
        Me.chkNeptun.Font = New System.Drawing.Font("Arial", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.chkNeptun.Location = New System.Drawing.Point(170, 104)
        Me.chkNeptun.Name = "chkNeptun"
        Me.chkNeptun.Size = New System.Drawing.Size(140, 26)
        Me.chkNeptun.TabIndex = 9
        Me.chkNeptun.Text = "Neptun"
        Me.chkNeptun.Checked = True
        Me.chkNeptun.CheckState = System.Windows.Forms.CheckState.Checked
        '
        'chkPluton
        '
        Me.chkPluton.BackColor = System.Drawing.Color.Transparent
        Me.chkPluton.ForeColor = System.Drawing.Color.White
        Me.chkPluton.Font = New System.Drawing.Font("Arial", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.chkPluton.Location = New System.Drawing.Point(170, 134)
        Me.chkPluton.Name = "chkPluton"
        Me.chkPluton.Size = New System.Drawing.Size(140, 26)
        Me.chkPluton.TabIndex = 10
        Me.chkPluton.Text = "Pluton"
        Me.chkPluton.Checked = True
        Me.chkPluton.CheckState = System.Windows.Forms.CheckState.Checked
        '
        'chkEris
        '
        Me.chkEris.BackColor = System.Drawing.Color.Transparent
        Me.chkEris.ForeColor = System.Drawing.Color.White
        Me.chkEris.Font = New System.Drawing.Font("Arial", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.chkEris.Location = New System.Drawing.Point(170, 164)
        Me.chkEris.Name = "chkEris"
        Me.chkEris.Size = New System.Drawing.Size(140, 26)
        Me.chkEris.TabIndex = 11
        Me.chkEris.Text = "Eris"
        Me.chkEris.Checked = True
        Me.chkEris.CheckState = System.Windows.Forms.CheckState.Checked
        '
        'chkPółsekstyl
        '
        Me.chkPółsekstyl.BackColor = System.Drawing.Color.Transparent
        Me.chkPółsekstyl.ForeColor = System.Drawing.Color.White
        Me.chkPółsekstyl.Font = New System.Drawing.Font("Arial", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.chkPółsekstyl.Location = New System.Drawing.Point(20, 230)
        Me.chkPółsekstyl.Name = "chkPółsekstyl"
        Me.chkPółsekstyl.Size = New System.Drawing.Size(250, 26)
        Me.chkPółsekstyl.TabIndex = 12
        Me.chkPółsekstyl.Text = "Półsekstyl"
        '
        'cmdOK
        '
        Me.cmdOK.BackColor = System.Drawing.SystemColors.Control
        Me.cmdOK.Font = New System.Drawing.Font("Arial", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cmdOK.Location = New System.Drawing.Point(230, 270)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(81, 31)
        Me.cmdOK.TabIndex = 13
        Me.cmdOK.Text = "OK"
        Me.cmdOK.UseVisualStyleBackColor = False
        '
        'cmdExit
        '
        Me.cmdExit.BackColor = System.Drawing.SystemColors.Control
        Me.cmdExit.Font = New System.Drawing.Font("Arial", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cmdExit.Location = New System.Drawing.Point(20, 270)
        Me.cmdExit.Name = "cmdExit"
        Me.cmdExit.Size = New System.Drawing.Size(81, 31)
        Me.cmdExit.TabIndex = 14
        Me.cmdExit.Text = "Wyjście"
        Me.cmdExit.UseVisualStyleBackColor = False
        '
        'frmHorPlan
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.BackgroundImage = My.Resources.Resources.niebo_blue
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(330, 315)
        Me.ControlBox = False
        Me.Controls.Add(Me.lblTytul)
        Me.Controls.Add(Me.chkSłońce)
        Me.Controls.Add(Me.chkMerkury)
        Me.Controls.Add(Me.chkWenus)
        Me.Controls.Add(Me.chkMars)
        Me.Controls.Add(Me.chkCeres)
        Me.Controls.Add(Me.chkJowisz)
        Me.Controls.Add(Me.chkSaturn)
        Me.Controls.Add(Me.chkUran)
        Me.Controls.Add(Me.chkNeptun)
        Me.Controls.Add(Me.chkPluton)
        Me.Controls.Add(Me.chkEris)
        Me.Controls.Add(Me.chkPółsekstyl)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.cmdExit)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmHorPlan"
        Me.ResumeLayout(False)

    End Sub

End Class
