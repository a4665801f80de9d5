<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmZakres
    Inherits System.Windows.Forms.Form

    Friend WithEvents lblTytul As System.Windows.Forms.Label
    Friend WithEvents lblZbior As System.Windows.Forms.Label
    Friend WithEvents cboZbior As System.Windows.Forms.ComboBox
    Friend WithEvents lblRodzaj As System.Windows.Forms.Label
    Friend WithEvents cboRodzaj As System.Windows.Forms.ComboBox
    Friend WithEvents lblAspekt As System.Windows.Forms.Label
    Friend WithEvents cboAspekt As System.Windows.Forms.ComboBox
    Friend WithEvents grdZakres As System.Windows.Forms.DataGridView
    Friend WithEvents cmdOK As System.Windows.Forms.Button

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblTytul = New System.Windows.Forms.Label()
        Me.lblZbior = New System.Windows.Forms.Label()
        Me.cboZbior = New System.Windows.Forms.ComboBox()
        Me.lblRodzaj = New System.Windows.Forms.Label()
        Me.cboRodzaj = New System.Windows.Forms.ComboBox()
        Me.lblAspekt = New System.Windows.Forms.Label()
        Me.cboAspekt = New System.Windows.Forms.ComboBox()
        Me.grdZakres = New System.Windows.Forms.DataGridView()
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
        Me.lblTytul.Text = "Zakres aspektów (orby w stopniach)"
        '
        'lblZbior
        '
        Me.lblZbior.BackColor = System.Drawing.Color.Transparent
        Me.lblZbior.ForeColor = System.Drawing.Color.White
        Me.lblZbior.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblZbior.Location = New System.Drawing.Point(88, 80)
        Me.lblZbior.Name = "lblZbior"
        Me.lblZbior.Size = New System.Drawing.Size(80, 26)
        Me.lblZbior.Text = "Zestaw"
        '
        'cboZbior
        '
        Me.cboZbior.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cboZbior.Location = New System.Drawing.Point(170, 78)
        Me.cboZbior.Name = "cboZbior"
        Me.cboZbior.Size = New System.Drawing.Size(200, 30)
        Me.cboZbior.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboZbior.TabIndex = 2
        '
        'lblRodzaj
        '
        Me.lblRodzaj.BackColor = System.Drawing.Color.Transparent
        Me.lblRodzaj.ForeColor = System.Drawing.Color.White
        Me.lblRodzaj.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblRodzaj.Location = New System.Drawing.Point(390, 80)
        Me.lblRodzaj.Name = "lblRodzaj"
        Me.lblRodzaj.Size = New System.Drawing.Size(80, 26)
        Me.lblRodzaj.Text = "Tabela"
        '
        'cboRodzaj
        '
        Me.cboRodzaj.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cboRodzaj.Location = New System.Drawing.Point(470, 78)
        Me.cboRodzaj.Name = "cboRodzaj"
        Me.cboRodzaj.Size = New System.Drawing.Size(80, 30)
        Me.cboRodzaj.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboRodzaj.TabIndex = 4
        '
        'lblAspekt
        '
        Me.lblAspekt.BackColor = System.Drawing.Color.Transparent
        Me.lblAspekt.ForeColor = System.Drawing.Color.White
        Me.lblAspekt.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblAspekt.Location = New System.Drawing.Point(570, 80)
        Me.lblAspekt.Name = "lblAspekt"
        Me.lblAspekt.Size = New System.Drawing.Size(80, 26)
        Me.lblAspekt.Text = "Aspekt"
        '
        'cboAspekt
        '
        Me.cboAspekt.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cboAspekt.Location = New System.Drawing.Point(650, 78)
        Me.cboAspekt.Name = "cboAspekt"
        Me.cboAspekt.Size = New System.Drawing.Size(250, 30)
        Me.cboAspekt.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboAspekt.TabIndex = 6
        '
        'grdZakres
        '
        Me.grdZakres.Font = New System.Drawing.Font("Arial", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.grdZakres.Location = New System.Drawing.Point(88, 120)
        Me.grdZakres.Name = "grdZakres"
        Me.grdZakres.Size = New System.Drawing.Size(815, 480)
        Me.grdZakres.AllowUserToAddRows = False
        Me.grdZakres.AllowUserToDeleteRows = False
        Me.grdZakres.RowHeadersWidth = 50
        Me.grdZakres.TabIndex = 7
        '
        'cmdOK
        '
        Me.cmdOK.BackColor = System.Drawing.SystemColors.Control
        Me.cmdOK.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cmdOK.Location = New System.Drawing.Point(822, 615)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(81, 31)
        Me.cmdOK.TabIndex = 8
        Me.cmdOK.Text = "OK"
        Me.cmdOK.UseVisualStyleBackColor = False
        '
        'frmZakres
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(16, Byte), Integer), CType(CType(16, Byte), Integer), CType(CType(32, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(990, 667)
        Me.ControlBox = False
        Me.Controls.Add(Me.lblTytul)
        Me.Controls.Add(Me.lblZbior)
        Me.Controls.Add(Me.cboZbior)
        Me.Controls.Add(Me.lblRodzaj)
        Me.Controls.Add(Me.cboRodzaj)
        Me.Controls.Add(Me.lblAspekt)
        Me.Controls.Add(Me.cboAspekt)
        Me.Controls.Add(Me.grdZakres)
        Me.Controls.Add(Me.cmdOK)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmZakres"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.ResumeLayout(False)

    End Sub

End Class
