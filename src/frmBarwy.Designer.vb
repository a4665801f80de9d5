<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmBarwy
    Inherits System.Windows.Forms.Form

    Friend WithEvents lblTytul As System.Windows.Forms.Label
    Friend WithEvents lstTlo As System.Windows.Forms.ListBox
    Friend WithEvents chkKolZyw As System.Windows.Forms.CheckBox
    Friend WithEvents chkKolAsp As System.Windows.Forms.CheckBox
    Friend WithEvents chkAsma As System.Windows.Forms.CheckBox
    Friend WithEvents chkTer As System.Windows.Forms.CheckBox
    Friend WithEvents cmdOK As System.Windows.Forms.Button

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblTytul = New System.Windows.Forms.Label()
        Me.lstTlo = New System.Windows.Forms.ListBox()
        Me.chkKolZyw = New System.Windows.Forms.CheckBox()
        Me.chkKolAsp = New System.Windows.Forms.CheckBox()
        Me.chkAsma = New System.Windows.Forms.CheckBox()
        Me.chkTer = New System.Windows.Forms.CheckBox()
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
        Me.lblTytul.Text = "Kolor ekranu horoskopu"
        '
        'lstTlo
        '
        Me.lstTlo.BackColor = System.Drawing.SystemColors.Window
        Me.lstTlo.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lstTlo.Location = New System.Drawing.Point(185, 120)
        Me.lstTlo.Name = "lstTlo"
        Me.lstTlo.Size = New System.Drawing.Size(250, 200)
        Me.lstTlo.TabIndex = 1
        '
        'chkKolZyw
        '
        Me.chkKolZyw.BackColor = System.Drawing.Color.Transparent
        Me.chkKolZyw.ForeColor = System.Drawing.Color.White
        Me.chkKolZyw.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.chkKolZyw.Location = New System.Drawing.Point(480, 120)
        Me.chkKolZyw.Name = "chkKolZyw"
        Me.chkKolZyw.Size = New System.Drawing.Size(420, 30)
        Me.chkKolZyw.TabIndex = 2
        Me.chkKolZyw.Text = "Planety w kolorach żywiołów"
        '
        'chkKolAsp
        '
        Me.chkKolAsp.BackColor = System.Drawing.Color.Transparent
        Me.chkKolAsp.ForeColor = System.Drawing.Color.White
        Me.chkKolAsp.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.chkKolAsp.Location = New System.Drawing.Point(480, 160)
        Me.chkKolAsp.Name = "chkKolAsp"
        Me.chkKolAsp.Size = New System.Drawing.Size(420, 30)
        Me.chkKolAsp.TabIndex = 3
        Me.chkKolAsp.Text = "Kolorowe linie aspektów"
        '
        'chkAsma
        '
        Me.chkAsma.BackColor = System.Drawing.Color.Transparent
        Me.chkAsma.ForeColor = System.Drawing.Color.White
        Me.chkAsma.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.chkAsma.Location = New System.Drawing.Point(480, 200)
        Me.chkAsma.Name = "chkAsma"
        Me.chkAsma.Size = New System.Drawing.Size(420, 30)
        Me.chkAsma.TabIndex = 4
        Me.chkAsma.Text = "Półkwadraty i półtorakwadraty"
        '
        'chkTer
        '
        Me.chkTer.BackColor = System.Drawing.Color.Transparent
        Me.chkTer.ForeColor = System.Drawing.Color.White
        Me.chkTer.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.chkTer.Location = New System.Drawing.Point(480, 240)
        Me.chkTer.Name = "chkTer"
        Me.chkTer.Size = New System.Drawing.Size(420, 30)
        Me.chkTer.TabIndex = 5
        Me.chkTer.Text = "Wariant tarczy (ter)"
        '
        'cmdOK
        '
        Me.cmdOK.BackColor = System.Drawing.SystemColors.Control
        Me.cmdOK.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cmdOK.Location = New System.Drawing.Point(822, 610)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(81, 31)
        Me.cmdOK.TabIndex = 6
        Me.cmdOK.Text = "OK"
        Me.cmdOK.UseVisualStyleBackColor = False
        '
        'frmBarwy
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(16, Byte), Integer), CType(CType(16, Byte), Integer), CType(CType(32, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(990, 667)
        Me.ControlBox = False
        Me.Controls.Add(Me.lblTytul)
        Me.Controls.Add(Me.lstTlo)
        Me.Controls.Add(Me.chkKolZyw)
        Me.Controls.Add(Me.chkKolAsp)
        Me.Controls.Add(Me.chkAsma)
        Me.Controls.Add(Me.chkTer)
        Me.Controls.Add(Me.cmdOK)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmBarwy"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.ResumeLayout(False)

    End Sub

End Class
