<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmArabskie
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
        Me.colLp = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colPunkt = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colFormuła = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colAB = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colAM = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colAL = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colEH = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colJH = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colMB = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colRG = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colPZ = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colPozycja = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colEklipt = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colAspekt1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colAspekt2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colAspekt3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colAspekt4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colAspekt5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colAspekt6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colAspekt7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colAspekt8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colAspekt9 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colASpekt10 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colASpekt11 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colAspekt12 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colAspekt13 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colASpekt14 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colASpekt15 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colAspekt16 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colAspekt17 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.lblOsoba = New System.Windows.Forms.Label()
        Me.lblAspekt = New System.Windows.Forms.Label()
        Me.lblNocne = New System.Windows.Forms.Label()
        Me.lblOrb = New System.Windows.Forms.Label()
        Me.lblAyanamsa = New System.Windows.Forms.Label()
        Me.lblFormuła = New System.Windows.Forms.Label()
        Me.lblLegenda = New System.Windows.Forms.Label()
        CType(Me.dgvTabela, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'dgvTabela
        '
        Me.dgvTabela.AllowUserToAddRows = False
        Me.dgvTabela.AllowUserToDeleteRows = False
        Me.dgvTabela.BackgroundColor = System.Drawing.SystemColors.Control
        Me.dgvTabela.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvTabela.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colLp, Me.colPunkt, Me.colFormuła, Me.colAB, Me.colAM, Me.colAL, Me.colEH, Me.colJH, Me.colMB, Me.colRG, Me.colPZ, Me.colPozycja, Me.colEklipt, Me.colAspekt1, Me.colAspekt2, Me.colAspekt3, Me.colAspekt4, Me.colAspekt5, Me.colAspekt6, Me.colAspekt7, Me.colAspekt8, Me.colAspekt9, Me.colASpekt10, Me.colASpekt11, Me.colAspekt12, Me.colAspekt13, Me.colASpekt14, Me.colASpekt15, Me.colAspekt16, Me.colAspekt17})
        Me.dgvTabela.Location = New System.Drawing.Point(20, 32)
        Me.dgvTabela.Name = "dgvTabela"
        Me.dgvTabela.ReadOnly = True
        Me.dgvTabela.RowHeadersVisible = False
        Me.dgvTabela.Size = New System.Drawing.Size(950, 600)
        '
        'colLp
        '
        Me.colLp.HeaderText = "lp"
        Me.colLp.Name = "colLp"
        Me.colLp.ReadOnly = True
        Me.colLp.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colLp.Width = 30
        '
        'colPunkt
        '
        Me.colPunkt.HeaderText = "punkt arabski"
        Me.colPunkt.Name = "colPunkt"
        Me.colPunkt.ReadOnly = True
        Me.colPunkt.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colPunkt.Width = 125
        '
        'colFormuła
        '
        Me.colFormuła.HeaderText = "sposób obliczania"
        Me.colFormuła.Name = "colFormuła"
        Me.colFormuła.ReadOnly = True
        Me.colFormuła.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colFormuła.Width = 140
        '
        'colAB
        '
        Me.colAB.HeaderText = "AB"
        Me.colAB.Name = "colAB"
        Me.colAB.ReadOnly = True
        Me.colAB.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colAB.Width = 20
        '
        'colAM
        '
        Me.colAM.HeaderText = "AM"
        Me.colAM.Name = "colAM"
        Me.colAM.ReadOnly = True
        Me.colAM.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colAM.Width = 20
        '
        'colAL
        '
        Me.colAL.HeaderText = "AL"
        Me.colAL.Name = "colAL"
        Me.colAL.ReadOnly = True
        Me.colAL.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colAL.Width = 20
        '
        'colEH
        '
        Me.colEH.HeaderText = "EH"
        Me.colEH.Name = "colEH"
        Me.colEH.ReadOnly = True
        Me.colEH.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colEH.Width = 20
        '
        'colJH
        '
        Me.colJH.HeaderText = "JH"
        Me.colJH.Name = "colJH"
        Me.colJH.ReadOnly = True
        Me.colJH.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colJH.Width = 20
        '
        'colMB
        '
        Me.colMB.HeaderText = "MB"
        Me.colMB.Name = "colMB"
        Me.colMB.ReadOnly = True
        Me.colMB.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colMB.Width = 20
        '
        'colRG
        '
        Me.colRG.HeaderText = "RG"
        Me.colRG.Name = "colRG"
        Me.colRG.ReadOnly = True
        Me.colRG.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colRG.Width = 20
        '
        'colPZ
        '
        Me.colPZ.HeaderText = "PZ"
        Me.colPZ.Name = "colPZ"
        Me.colPZ.ReadOnly = True
        Me.colPZ.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colPZ.Width = 20
        '
        'colPozycja
        '
        Me.colPozycja.HeaderText = "pozycja"
        Me.colPozycja.Name = "colPozycja"
        Me.colPozycja.ReadOnly = True
        Me.colPozycja.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colPozycja.Width = 80
        '
        'colEklipt
        '
        Me.colEklipt.HeaderText = "eklipt."
        Me.colEklipt.Name = "colEklipt"
        Me.colEklipt.ReadOnly = True
        Me.colEklipt.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colEklipt.Width = 50
        '
        'colAspekt1
        '
        Me.colAspekt1.HeaderText = ""
        Me.colAspekt1.Name = "colAspekt1"
        Me.colAspekt1.ReadOnly = True
        Me.colAspekt1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colAspekt1.Width = 21
        '
        'colAspekt2
        '
        Me.colAspekt2.HeaderText = ""
        Me.colAspekt2.Name = "colAspekt2"
        Me.colAspekt2.ReadOnly = True
        Me.colAspekt2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colAspekt2.Width = 21
        '
        'colAspekt3
        '
        Me.colAspekt3.HeaderText = ""
        Me.colAspekt3.Name = "colAspekt3"
        Me.colAspekt3.ReadOnly = True
        Me.colAspekt3.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colAspekt3.Width = 21
        '
        'colAspekt4
        '
        Me.colAspekt4.HeaderText = ""
        Me.colAspekt4.Name = "colAspekt4"
        Me.colAspekt4.ReadOnly = True
        Me.colAspekt4.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colAspekt4.Width = 21
        '
        'colAspekt5
        '
        Me.colAspekt5.HeaderText = ""
        Me.colAspekt5.Name = "colAspekt5"
        Me.colAspekt5.ReadOnly = True
        Me.colAspekt5.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colAspekt5.Width = 21
        '
        'colAspekt6
        '
        Me.colAspekt6.HeaderText = ""
        Me.colAspekt6.Name = "colAspekt6"
        Me.colAspekt6.ReadOnly = True
        Me.colAspekt6.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colAspekt6.Width = 21
        '
        'colAspekt7
        '
        Me.colAspekt7.HeaderText = ""
        Me.colAspekt7.Name = "colAspekt7"
        Me.colAspekt7.ReadOnly = True
        Me.colAspekt7.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colAspekt7.Width = 21
        '
        'colAspekt8
        '
        Me.colAspekt8.HeaderText = ""
        Me.colAspekt8.Name = "colAspekt8"
        Me.colAspekt8.ReadOnly = True
        Me.colAspekt8.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colAspekt8.Width = 21
        '
        'colAspekt9
        '
        Me.colAspekt9.HeaderText = ""
        Me.colAspekt9.Name = "colAspekt9"
        Me.colAspekt9.ReadOnly = True
        Me.colAspekt9.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colAspekt9.Width = 21
        '
        'colASpekt10
        '
        Me.colASpekt10.HeaderText = ""
        Me.colASpekt10.Name = "colASpekt10"
        Me.colASpekt10.ReadOnly = True
        Me.colASpekt10.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colASpekt10.Width = 21
        '
        'colASpekt11
        '
        Me.colASpekt11.HeaderText = ""
        Me.colASpekt11.Name = "colASpekt11"
        Me.colASpekt11.ReadOnly = True
        Me.colASpekt11.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colASpekt11.Width = 21
        '
        'colAspekt12
        '
        Me.colAspekt12.HeaderText = ""
        Me.colAspekt12.Name = "colAspekt12"
        Me.colAspekt12.ReadOnly = True
        Me.colAspekt12.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colAspekt12.Width = 21
        '
        'colAspekt13
        '
        Me.colAspekt13.HeaderText = ""
        Me.colAspekt13.Name = "colAspekt13"
        Me.colAspekt13.ReadOnly = True
        Me.colAspekt13.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colAspekt13.Width = 21
        '
        'colASpekt14
        '
        Me.colASpekt14.HeaderText = ""
        Me.colASpekt14.Name = "colASpekt14"
        Me.colASpekt14.ReadOnly = True
        Me.colASpekt14.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colASpekt14.Width = 21
        '
        'colASpekt15
        '
        Me.colASpekt15.HeaderText = ""
        Me.colASpekt15.Name = "colASpekt15"
        Me.colASpekt15.ReadOnly = True
        Me.colASpekt15.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colASpekt15.Width = 21
        '
        'colAspekt16
        '
        Me.colAspekt16.HeaderText = ""
        Me.colAspekt16.Name = "colAspekt16"
        Me.colAspekt16.ReadOnly = True
        Me.colAspekt16.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colAspekt16.Width = 21
        '
        'colAspekt17
        '
        Me.colAspekt17.HeaderText = ""
        Me.colAspekt17.Name = "colAspekt17"
        Me.colAspekt17.ReadOnly = True
        Me.colAspekt17.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colAspekt17.Width = 21
        '
        'lblOsoba
        '
        Me.lblOsoba.AutoSize = True
        Me.lblOsoba.BackColor = System.Drawing.Color.Transparent
        Me.lblOsoba.ForeColor = System.Drawing.Color.White
        Me.lblOsoba.Location = New System.Drawing.Point(20, 8)
        Me.lblOsoba.Name = "lblOsoba"
        Me.lblOsoba.Text = ""
        '
        'lblAspekt
        '
        Me.lblAspekt.AutoSize = True
        Me.lblAspekt.BackColor = System.Drawing.Color.Transparent
        Me.lblAspekt.ForeColor = System.Drawing.Color.White
        Me.lblAspekt.Location = New System.Drawing.Point(300, 8)
        Me.lblAspekt.Name = "lblAspekt"
        Me.lblAspekt.Text = "PUNKTY ARABSKIE RADIXOWE"
        '
        'lblNocne
        '
        Me.lblNocne.AutoSize = True
        Me.lblNocne.BackColor = System.Drawing.Color.Transparent
        Me.lblNocne.ForeColor = System.Drawing.Color.White
        Me.lblNocne.Location = New System.Drawing.Point(520, 8)
        Me.lblNocne.Name = "lblNocne"
        Me.lblNocne.Text = ""
        '
        'lblOrb
        '
        Me.lblOrb.AutoSize = True
        Me.lblOrb.BackColor = System.Drawing.Color.Transparent
        Me.lblOrb.ForeColor = System.Drawing.Color.White
        Me.lblOrb.Location = New System.Drawing.Point(680, 8)
        Me.lblOrb.Name = "lblOrb"
        Me.lblOrb.Text = "orb ±1°"
        '
        'lblAyanamsa
        '
        Me.lblAyanamsa.AutoSize = True
        Me.lblAyanamsa.BackColor = System.Drawing.Color.Transparent
        Me.lblAyanamsa.ForeColor = System.Drawing.Color.White
        Me.lblAyanamsa.Location = New System.Drawing.Point(760, 8)
        Me.lblAyanamsa.Name = "lblAyanamsa"
        Me.lblAyanamsa.Text = ""
        '
        'lblFormuła
        '
        Me.lblFormuła.AutoSize = True
        Me.lblFormuła.BackColor = System.Drawing.Color.Transparent
        Me.lblFormuła.ForeColor = System.Drawing.Color.White
        Me.lblFormuła.Location = New System.Drawing.Point(20, 642)
        Me.lblFormuła.Name = "lblFormuła"
        Me.lblFormuła.Text = ""
        '
        'lblLegenda
        '
        Me.lblLegenda.AutoSize = True
        Me.lblLegenda.BackColor = System.Drawing.Color.Transparent
        Me.lblLegenda.ForeColor = System.Drawing.Color.White
        Me.lblLegenda.Location = New System.Drawing.Point(520, 642)
        Me.lblLegenda.Name = "lblLegenda"
        Me.lblLegenda.Text = "Kliknięcie wiersza wybiera punkt do horoskopu radix (do 30 punktów)"
        '
        'frmArabskie
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(990, 664)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.dgvTabela, Me.lblOsoba, Me.lblAspekt, Me.lblNocne, Me.lblOrb, Me.lblAyanamsa, Me.lblFormuła, Me.lblLegenda})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Name = "frmArabskie"
        Me.Text = "Punkty arabskie"
        CType(Me.dgvTabela, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents dgvTabela As System.Windows.Forms.DataGridView
    Friend WithEvents colLp As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colPunkt As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colFormuła As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colAB As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colAM As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colAL As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colEH As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colJH As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colMB As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colRG As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colPZ As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colPozycja As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colEklipt As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colAspekt1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colAspekt2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colAspekt3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colAspekt4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colAspekt5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colAspekt6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colAspekt7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colAspekt8 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colAspekt9 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colASpekt10 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colASpekt11 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colAspekt12 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colAspekt13 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colASpekt14 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colASpekt15 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colAspekt16 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colAspekt17 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents lblOsoba As System.Windows.Forms.Label
    Friend WithEvents lblAspekt As System.Windows.Forms.Label
    Friend WithEvents lblNocne As System.Windows.Forms.Label
    Friend WithEvents lblOrb As System.Windows.Forms.Label
    Friend WithEvents lblAyanamsa As System.Windows.Forms.Label
    Friend WithEvents lblFormuła As System.Windows.Forms.Label
    Friend WithEvents lblLegenda As System.Windows.Forms.Label
End Class
