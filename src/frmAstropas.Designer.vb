<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmAstropas
    Inherits System.Windows.Forms.Form

    Friend WithEvents lblMapa As System.Windows.Forms.Label
    Friend WithEvents lblPołożenie As System.Windows.Forms.Label
    Friend WithEvents lblCzas As System.Windows.Forms.Label
    Friend WithEvents lblMiasta1 As System.Windows.Forms.Label
    Friend WithEvents lblMiasta2 As System.Windows.Forms.Label
    Friend WithEvents lblMiasta3 As System.Windows.Forms.Label
    Friend WithEvents lblDomy As System.Windows.Forms.Label
    Friend WithEvents lblKolko As System.Windows.Forms.Label
    Friend WithEvents lblPlanety As System.Windows.Forms.Label

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblMapa = New System.Windows.Forms.Label()
        Me.lblPołożenie = New System.Windows.Forms.Label()
        Me.lblCzas = New System.Windows.Forms.Label()
        Me.lblMiasta1 = New System.Windows.Forms.Label()
        Me.lblMiasta2 = New System.Windows.Forms.Label()
        Me.lblMiasta3 = New System.Windows.Forms.Label()
        Me.lblDomy = New System.Windows.Forms.Label()
        Me.lblKolko = New System.Windows.Forms.Label()
        Me.lblPlanety = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'lblMapa
        '
        Me.lblMapa.BackColor = System.Drawing.Color.Transparent
        Me.lblMapa.ForeColor = System.Drawing.Color.White
        Me.lblMapa.Font = New System.Drawing.Font("Arial", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblMapa.Location = New System.Drawing.Point(0, 2)
        Me.lblMapa.Name = "lblMapa"
        Me.lblMapa.Size = New System.Drawing.Size(330, 20)
        Me.lblMapa.TabIndex = 0
        '
        'lblPołożenie
        '
        Me.lblPołożenie.BackColor = System.Drawing.Color.Transparent
        Me.lblPołożenie.ForeColor = System.Drawing.Color.White
        Me.lblPołożenie.Font = New System.Drawing.Font("Arial", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblPołożenie.Location = New System.Drawing.Point(330, 2)
        Me.lblPołożenie.Name = "lblPołożenie"
        Me.lblPołożenie.Size = New System.Drawing.Size(330, 20)
        Me.lblPołożenie.TabIndex = 1
        '
        'lblCzas
        '
        Me.lblCzas.BackColor = System.Drawing.Color.Transparent
        Me.lblCzas.ForeColor = System.Drawing.Color.White
        Me.lblCzas.Font = New System.Drawing.Font("Arial", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblCzas.Location = New System.Drawing.Point(660, 2)
        Me.lblCzas.Name = "lblCzas"
        Me.lblCzas.Size = New System.Drawing.Size(330, 20)
        Me.lblCzas.TabIndex = 2
        '
        'lblMiasta1
        '
        Me.lblMiasta1.BackColor = System.Drawing.Color.Transparent
        Me.lblMiasta1.ForeColor = System.Drawing.Color.White
        Me.lblMiasta1.Font = New System.Drawing.Font("Arial", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblMiasta1.Location = New System.Drawing.Point(0, 24)
        Me.lblMiasta1.Name = "lblMiasta1"
        Me.lblMiasta1.Size = New System.Drawing.Size(330, 134)
        Me.lblMiasta1.TabIndex = 3
        '
        'lblMiasta2
        '
        Me.lblMiasta2.BackColor = System.Drawing.Color.Transparent
        Me.lblMiasta2.ForeColor = System.Drawing.Color.White
        Me.lblMiasta2.Font = New System.Drawing.Font("Arial", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblMiasta2.Location = New System.Drawing.Point(330, 24)
        Me.lblMiasta2.Name = "lblMiasta2"
        Me.lblMiasta2.Size = New System.Drawing.Size(330, 134)
        Me.lblMiasta2.TabIndex = 4
        '
        'lblMiasta3
        '
        Me.lblMiasta3.BackColor = System.Drawing.Color.Transparent
        Me.lblMiasta3.ForeColor = System.Drawing.Color.White
        Me.lblMiasta3.Font = New System.Drawing.Font("Arial", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblMiasta3.Location = New System.Drawing.Point(660, 24)
        Me.lblMiasta3.Name = "lblMiasta3"
        Me.lblMiasta3.Size = New System.Drawing.Size(330, 134)
        Me.lblMiasta3.TabIndex = 5
        '
        'lblDomy
        '
        Me.lblDomy.BackColor = System.Drawing.Color.Transparent
        Me.lblDomy.ForeColor = System.Drawing.Color.White
        Me.lblDomy.Font = New System.Drawing.Font("Arial", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblDomy.Location = New System.Drawing.Point(0, 24)
        Me.lblDomy.Name = "lblDomy"
        Me.lblDomy.Size = New System.Drawing.Size(330, 134)
        Me.lblDomy.TabIndex = 6
        Me.lblDomy.Visible = False
        '
        'lblKolko
        '
        Me.lblKolko.BackColor = System.Drawing.Color.Transparent
        Me.lblKolko.ForeColor = System.Drawing.Color.White
        Me.lblKolko.Font = New System.Drawing.Font("Arial", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblKolko.Location = New System.Drawing.Point(330, 24)
        Me.lblKolko.Name = "lblKolko"
        Me.lblKolko.Size = New System.Drawing.Size(330, 134)
        Me.lblKolko.TabIndex = 7
        Me.lblKolko.Visible = False
        '
        'lblPlanety
        '
        Me.lblPlanety.BackColor = System.Drawing.Color.Transparent
        Me.lblPlanety.ForeColor = System.Drawing.Color.White
        Me.lblPlanety.Font = New System.Drawing.Font("Arial", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblPlanety.Location = New System.Drawing.Point(660, 24)
        Me.lblPlanety.Name = "lblPlanety"
        Me.lblPlanety.Size = New System.Drawing.Size(330, 134)
        Me.lblPlanety.TabIndex = 8
        Me.lblPlanety.Visible = False
        '
        'frmAstropas
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.BackgroundImage = My.Resources.Resources.niebo_blue
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(990, 160)
        Me.ControlBox = False
        Me.Controls.Add(Me.lblMapa)
        Me.Controls.Add(Me.lblPołożenie)
        Me.Controls.Add(Me.lblCzas)
        Me.Controls.Add(Me.lblMiasta1)
        Me.Controls.Add(Me.lblMiasta2)
        Me.Controls.Add(Me.lblMiasta3)
        Me.Controls.Add(Me.lblDomy)
        Me.Controls.Add(Me.lblKolko)
        Me.Controls.Add(Me.lblPlanety)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAstropas"
        ' The place its openers give before Show (the foot of frm1) holds only for a manual start position.
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.ResumeLayout(False)

    End Sub

End Class
