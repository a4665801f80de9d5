<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmTabelaKopii
    Inherits System.Windows.Forms.Form

    Friend WithEvents grdKopie As System.Windows.Forms.DataGridView
    Friend WithEvents colNr As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colNazwa As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colTyp As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cmdExit As System.Windows.Forms.Button

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.grdKopie = New System.Windows.Forms.DataGridView()
        Me.colNr = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colNazwa = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colTyp = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cmdExit = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'grdKopie
        '
        Me.grdKopie.AllowUserToAddRows = False
        Me.grdKopie.AllowUserToDeleteRows = False
        Me.grdKopie.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colNr, Me.colNazwa, Me.colTyp})
        Me.grdKopie.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.grdKopie.Location = New System.Drawing.Point(12, 12)
        Me.grdKopie.Name = "grdKopie"
        Me.grdKopie.ReadOnly = True
        Me.grdKopie.RowHeadersVisible = False
        Me.grdKopie.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.grdKopie.Size = New System.Drawing.Size(600, 400)
        Me.grdKopie.TabIndex = 0
        '
        'colNr
        '
        Me.colNr.HeaderText = "Nr"
        Me.colNr.Name = "colNr"
        Me.colNr.Width = 50
        '
        'colNazwa
        '
        Me.colNazwa.HeaderText = "Kopia ekranu"
        Me.colNazwa.Name = "colNazwa"
        Me.colNazwa.Width = 440
        '
        'colTyp
        '
        Me.colTyp.HeaderText = "Typ"
        Me.colTyp.Name = "colTyp"
        Me.colTyp.Width = 60
        '
        'cmdExit
        '
        Me.cmdExit.BackColor = System.Drawing.SystemColors.Control
        Me.cmdExit.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cmdExit.Location = New System.Drawing.Point(12, 420)
        Me.cmdExit.Name = "cmdExit"
        Me.cmdExit.Size = New System.Drawing.Size(100, 31)
        Me.cmdExit.TabIndex = 1
        Me.cmdExit.Text = "Wyjście"
        Me.cmdExit.UseVisualStyleBackColor = False
        '
        'frmTabelaKopii
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(16, Byte), Integer), CType(CType(16, Byte), Integer), CType(CType(32, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(624, 462)
        Me.Controls.Add(Me.grdKopie)
        Me.Controls.Add(Me.cmdExit)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmTabelaKopii"
        Me.Text = "Kopie ekranowe"
        Me.ResumeLayout(False)

    End Sub

End Class
