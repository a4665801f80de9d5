<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLeonowe
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.dgvTabela = New System.Windows.Forms.DataGridView()
        Me.colId = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colLeon = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colCzas = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colPozycja = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colZakres = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colCharakter = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvNakshatry = New System.Windows.Forms.DataGridView()
        Me.colLp = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colNak = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colWladca = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colGuny = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colPur = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colZakresCzasu = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colZakresStopni = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colPada = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colNavamsa = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.lblLeonowe = New System.Windows.Forms.Label()
        Me.lblAspekt = New System.Windows.Forms.Label()
        Me.lblStrefa = New System.Windows.Forms.Label()
        Me.lblOsoba = New System.Windows.Forms.Label()
        Me.lblAyanamsa = New System.Windows.Forms.Label()
        CType(Me.dgvTabela, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvNakshatry, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'dgvTabela
        '
        Me.dgvTabela.AllowUserToAddRows = False
        Me.dgvTabela.AllowUserToDeleteRows = False
        Me.dgvTabela.BackgroundColor = System.Drawing.SystemColors.Control
        Me.dgvTabela.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvTabela.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colId, Me.colLeon, Me.colCzas, Me.colPozycja, Me.colZakres, Me.colCharakter})
        Me.dgvTabela.Location = New System.Drawing.Point(40, 50)
        Me.dgvTabela.Name = "dgvTabela"
        Me.dgvTabela.ReadOnly = True
        Me.dgvTabela.RowHeadersVisible = False
        Me.dgvTabela.Size = New System.Drawing.Size(910, 580)
        Me.dgvTabela.TabIndex = 0
        '
        'colId
        '
        Me.colId.HeaderText = "lp"
        Me.colId.Name = "colId"
        Me.colId.ReadOnly = True
        Me.colId.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colId.Width = 40
        '
        'colLeon
        '
        Me.colLeon.HeaderText = "nr"
        Me.colLeon.Name = "colLeon"
        Me.colLeon.ReadOnly = True
        Me.colLeon.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colLeon.Width = 60
        '
        'colCzas
        '
        Me.colCzas.HeaderText = "czas"
        Me.colCzas.Name = "colCzas"
        Me.colCzas.ReadOnly = True
        Me.colCzas.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colCzas.Width = 250
        '
        'colPozycja
        '
        Me.colPozycja.HeaderText = "pozycja Księżyca"
        Me.colPozycja.Name = "colPozycja"
        Me.colPozycja.ReadOnly = True
        Me.colPozycja.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colPozycja.Width = 230
        '
        'colZakres
        '
        Me.colZakres.HeaderText = "zakres"
        Me.colZakres.Name = "colZakres"
        Me.colZakres.ReadOnly = True
        Me.colZakres.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colZakres.Width = 120
        '
        'colCharakter
        '
        Me.colCharakter.HeaderText = ""
        Me.colCharakter.Name = "colCharakter"
        Me.colCharakter.ReadOnly = True
        Me.colCharakter.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colCharakter.Width = 120
        '
        'dgvNakshatry
        '
        Me.dgvNakshatry.AllowUserToAddRows = False
        Me.dgvNakshatry.AllowUserToDeleteRows = False
        Me.dgvNakshatry.BackgroundColor = System.Drawing.SystemColors.Control
        Me.dgvNakshatry.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvNakshatry.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colLp, Me.colNak, Me.colWladca, Me.colGuny, Me.colPur, Me.colZakresCzasu, Me.colZakresStopni, Me.colPada, Me.colNavamsa})
        Me.dgvNakshatry.Location = New System.Drawing.Point(40, 50)
        Me.dgvNakshatry.Name = "dgvNakshatry"
        Me.dgvNakshatry.ReadOnly = True
        Me.dgvNakshatry.RowHeadersVisible = False
        Me.dgvNakshatry.Size = New System.Drawing.Size(910, 580)
        Me.dgvNakshatry.TabIndex = 1
        '
        'colLp
        '
        Me.colLp.HeaderText = "lp"
        Me.colLp.Name = "colLp"
        Me.colLp.ReadOnly = True
        Me.colLp.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colLp.Width = 40
        '
        'colNak
        '
        Me.colNak.HeaderText = "nakshatra"
        Me.colNak.Name = "colNak"
        Me.colNak.ReadOnly = True
        Me.colNak.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colNak.Width = 150
        '
        'colWladca
        '
        Me.colWladca.HeaderText = "władca"
        Me.colWladca.Name = "colWladca"
        Me.colWladca.ReadOnly = True
        Me.colWladca.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colWladca.Width = 60
        '
        'colGuny
        '
        Me.colGuny.HeaderText = "guny"
        Me.colGuny.Name = "colGuny"
        Me.colGuny.ReadOnly = True
        Me.colGuny.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colGuny.Width = 70
        '
        'colPur
        '
        Me.colPur.HeaderText = "purushartha"
        Me.colPur.Name = "colPur"
        Me.colPur.ReadOnly = True
        Me.colPur.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colPur.Width = 90
        '
        'colZakresCzasu
        '
        Me.colZakresCzasu.HeaderText = "zakres czasu"
        Me.colZakresCzasu.Name = "colZakresCzasu"
        Me.colZakresCzasu.ReadOnly = True
        Me.colZakresCzasu.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colZakresCzasu.Width = 230
        '
        'colZakresStopni
        '
        Me.colZakresStopni.HeaderText = "zakres stopni"
        Me.colZakresStopni.Name = "colZakresStopni"
        Me.colZakresStopni.ReadOnly = True
        Me.colZakresStopni.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colZakresStopni.Width = 150
        '
        'colPada
        '
        Me.colPada.HeaderText = "pada"
        Me.colPada.Name = "colPada"
        Me.colPada.ReadOnly = True
        Me.colPada.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colPada.Width = 50
        '
        'colNavamsa
        '
        Me.colNavamsa.HeaderText = "navamsa"
        Me.colNavamsa.Name = "colNavamsa"
        Me.colNavamsa.ReadOnly = True
        Me.colNavamsa.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colNavamsa.Width = 70
        '
        'lblLeonowe
        '
        Me.lblLeonowe.AutoSize = True
        Me.lblLeonowe.BackColor = System.Drawing.Color.Transparent
        Me.lblLeonowe.Font = New System.Drawing.Font("Arial", 12!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblLeonowe.ForeColor = System.Drawing.Color.White
        Me.lblLeonowe.Location = New System.Drawing.Point(40, 8)
        Me.lblLeonowe.Name = "lblLeonowe"
        Me.lblLeonowe.TabIndex = 2
        Me.lblLeonowe.Text = ""
        '
        'lblAspekt
        '
        Me.lblAspekt.AutoSize = True
        Me.lblAspekt.BackColor = System.Drawing.Color.Transparent
        Me.lblAspekt.Font = New System.Drawing.Font("Arial", 11!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblAspekt.ForeColor = System.Drawing.Color.White
        Me.lblAspekt.Location = New System.Drawing.Point(420, 10)
        Me.lblAspekt.Name = "lblAspekt"
        Me.lblAspekt.TabIndex = 3
        Me.lblAspekt.Text = ""
        '
        'lblStrefa
        '
        Me.lblStrefa.AutoSize = True
        Me.lblStrefa.BackColor = System.Drawing.Color.Transparent
        Me.lblStrefa.Font = New System.Drawing.Font("Arial", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblStrefa.ForeColor = System.Drawing.Color.White
        Me.lblStrefa.Location = New System.Drawing.Point(40, 30)
        Me.lblStrefa.Name = "lblStrefa"
        Me.lblStrefa.TabIndex = 4
        Me.lblStrefa.Text = ""
        '
        'lblOsoba
        '
        Me.lblOsoba.AutoSize = True
        Me.lblOsoba.BackColor = System.Drawing.Color.Transparent
        Me.lblOsoba.Font = New System.Drawing.Font("Arial", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblOsoba.ForeColor = System.Drawing.Color.White
        Me.lblOsoba.Location = New System.Drawing.Point(420, 30)
        Me.lblOsoba.Name = "lblOsoba"
        Me.lblOsoba.TabIndex = 5
        Me.lblOsoba.Text = ""
        '
        'lblAyanamsa
        '
        Me.lblAyanamsa.AutoSize = True
        Me.lblAyanamsa.BackColor = System.Drawing.Color.Transparent
        Me.lblAyanamsa.Font = New System.Drawing.Font("Arial", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblAyanamsa.ForeColor = System.Drawing.Color.White
        Me.lblAyanamsa.Location = New System.Drawing.Point(700, 30)
        Me.lblAyanamsa.Name = "lblAyanamsa"
        Me.lblAyanamsa.TabIndex = 6
        Me.lblAyanamsa.Text = ""
        '
        'frmLeonowe
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.BackgroundImage = My.Resources.Resources.niebo_blue
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(990, 640)
        Me.ControlBox = False
        Me.Controls.Add(Me.lblLeonowe)
        Me.Controls.Add(Me.lblAspekt)
        Me.Controls.Add(Me.lblStrefa)
        Me.Controls.Add(Me.lblOsoba)
        Me.Controls.Add(Me.lblAyanamsa)
        Me.Controls.Add(Me.dgvTabela)
        Me.Controls.Add(Me.dgvNakshatry)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.MaximizeBox = False
        Me.Name = "frmLeonowe"
        CType(Me.dgvTabela, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvNakshatry, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents dgvTabela As System.Windows.Forms.DataGridView
    Friend WithEvents colId As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colLeon As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colCzas As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colPozycja As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colZakres As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colCharakter As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvNakshatry As System.Windows.Forms.DataGridView
    Friend WithEvents colLp As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colNak As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colWladca As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colGuny As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colPur As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colZakresCzasu As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colZakresStopni As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colPada As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colNavamsa As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents lblLeonowe As System.Windows.Forms.Label
    Friend WithEvents lblAspekt As System.Windows.Forms.Label
    Friend WithEvents lblStrefa As System.Windows.Forms.Label
    Friend WithEvents lblOsoba As System.Windows.Forms.Label
    Friend WithEvents lblAyanamsa As System.Windows.Forms.Label
End Class
