<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmObiekty
    Inherits System.Windows.Forms.Form

    Friend WithEvents lblTytul As System.Windows.Forms.Label
    Friend WithEvents chkCer As System.Windows.Forms.CheckBox
    Friend WithEvents chkEri As System.Windows.Forms.CheckBox
    Friend WithEvents chkCzK As System.Windows.Forms.CheckBox
    Friend WithEvents chkChi As System.Windows.Forms.CheckBox
    Friend WithEvents chkVtx As System.Windows.Forms.CheckBox
    Friend WithEvents chkPkt As System.Windows.Forms.CheckBox
    Friend WithEvents cmdOK As System.Windows.Forms.Button

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblTytul = New System.Windows.Forms.Label()
        Me.chkCer = New System.Windows.Forms.CheckBox()
        Me.chkEri = New System.Windows.Forms.CheckBox()
        Me.chkCzK = New System.Windows.Forms.CheckBox()
        Me.chkChi = New System.Windows.Forms.CheckBox()
        Me.chkVtx = New System.Windows.Forms.CheckBox()
        Me.chkPkt = New System.Windows.Forms.CheckBox()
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
        Me.lblTytul.Text = "Obiekty wyświetlane w horoskopach (najwyżej 4 z 6)"
        '
        'chkCer
        '
        Me.chkCer.BackColor = System.Drawing.Color.Transparent
        Me.chkCer.ForeColor = System.Drawing.Color.White
        Me.chkCer.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.chkCer.Location = New System.Drawing.Point(185, 120)
        Me.chkCer.Name = "chkCer"
        Me.chkCer.Size = New System.Drawing.Size(500, 30)
        Me.chkCer.TabIndex = 1
        Me.chkCer.Text = "Ceres"
        '
        'chkEri
        '
        Me.chkEri.BackColor = System.Drawing.Color.Transparent
        Me.chkEri.ForeColor = System.Drawing.Color.White
        Me.chkEri.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.chkEri.Location = New System.Drawing.Point(185, 160)
        Me.chkEri.Name = "chkEri"
        Me.chkEri.Size = New System.Drawing.Size(500, 30)
        Me.chkEri.TabIndex = 2
        Me.chkEri.Text = "Eris"
        '
        'chkCzK
        '
        Me.chkCzK.BackColor = System.Drawing.Color.Transparent
        Me.chkCzK.ForeColor = System.Drawing.Color.White
        Me.chkCzK.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.chkCzK.Location = New System.Drawing.Point(185, 200)
        Me.chkCzK.Name = "chkCzK"
        Me.chkCzK.Size = New System.Drawing.Size(500, 30)
        Me.chkCzK.TabIndex = 3
        Me.chkCzK.Text = "Czarny Księżyc"
        '
        'chkChi
        '
        Me.chkChi.BackColor = System.Drawing.Color.Transparent
        Me.chkChi.ForeColor = System.Drawing.Color.White
        Me.chkChi.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.chkChi.Location = New System.Drawing.Point(185, 240)
        Me.chkChi.Name = "chkChi"
        Me.chkChi.Size = New System.Drawing.Size(500, 30)
        Me.chkChi.TabIndex = 4
        Me.chkChi.Text = "Chiron"
        '
        'chkVtx
        '
        Me.chkVtx.BackColor = System.Drawing.Color.Transparent
        Me.chkVtx.ForeColor = System.Drawing.Color.White
        Me.chkVtx.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.chkVtx.Location = New System.Drawing.Point(185, 280)
        Me.chkVtx.Name = "chkVtx"
        Me.chkVtx.Size = New System.Drawing.Size(500, 30)
        Me.chkVtx.TabIndex = 5
        Me.chkVtx.Text = "Vertex"
        '
        'chkPkt
        '
        Me.chkPkt.BackColor = System.Drawing.Color.Transparent
        Me.chkPkt.ForeColor = System.Drawing.Color.White
        Me.chkPkt.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.chkPkt.Location = New System.Drawing.Point(185, 320)
        Me.chkPkt.Name = "chkPkt"
        Me.chkPkt.Size = New System.Drawing.Size(500, 30)
        Me.chkPkt.TabIndex = 6
        Me.chkPkt.Text = "Punkt Fortuny"
        '
        'cmdOK
        '
        Me.cmdOK.BackColor = System.Drawing.SystemColors.Control
        Me.cmdOK.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cmdOK.Location = New System.Drawing.Point(822, 610)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(81, 31)
        Me.cmdOK.TabIndex = 7
        Me.cmdOK.Text = "OK"
        Me.cmdOK.UseVisualStyleBackColor = False
        '
        'frmObiekty
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(16, Byte), Integer), CType(CType(16, Byte), Integer), CType(CType(32, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(990, 667)
        Me.ControlBox = False
        Me.Controls.Add(Me.lblTytul)
        Me.Controls.Add(Me.chkCer)
        Me.Controls.Add(Me.chkEri)
        Me.Controls.Add(Me.chkCzK)
        Me.Controls.Add(Me.chkChi)
        Me.Controls.Add(Me.chkVtx)
        Me.Controls.Add(Me.chkPkt)
        Me.Controls.Add(Me.cmdOK)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmObiekty"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.ResumeLayout(False)

    End Sub

End Class
