<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmGwiazdy133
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
        Me.colGwiazda = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colDługEklipt = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colDeklinacja = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colWielkGw = New System.Windows.Forms.DataGridViewTextBoxColumn()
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
        Me.lblOrb = New System.Windows.Forms.Label()
        Me.lblAyanamsa = New System.Windows.Forms.Label()
        CType(Me.dgvTabela, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'dgvTabela
        '
        Me.dgvTabela.AllowUserToAddRows = False
        Me.dgvTabela.AllowUserToDeleteRows = False
        Me.dgvTabela.BackgroundColor = System.Drawing.SystemColors.Control
        Me.dgvTabela.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvTabela.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colLp, Me.colGwiazda, Me.colDługEklipt, Me.colDeklinacja, Me.colWielkGw, Me.colAspekt1, Me.colAspekt2, Me.colAspekt3, Me.colAspekt4, Me.colAspekt5, Me.colAspekt6, Me.colAspekt7, Me.colAspekt8, Me.colAspekt9, Me.colASpekt10, Me.colASpekt11, Me.colAspekt12, Me.colAspekt13, Me.colASpekt14, Me.colASpekt15, Me.colAspekt16, Me.colAspekt17})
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
        Me.colLp.Width = 34
        '
        'colGwiazda
        '
        Me.colGwiazda.HeaderText = "gwiazda"
        Me.colGwiazda.Name = "colGwiazda"
        Me.colGwiazda.ReadOnly = True
        Me.colGwiazda.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colGwiazda.Width = 110
        '
        'colDługEklipt
        '
        Me.colDługEklipt.HeaderText = "długość eklipt."
        Me.colDługEklipt.Name = "colDługEklipt"
        Me.colDługEklipt.ReadOnly = True
        Me.colDługEklipt.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colDługEklipt.Width = 96
        '
        'colDeklinacja
        '
        Me.colDeklinacja.HeaderText = "deklinacja"
        Me.colDeklinacja.Name = "colDeklinacja"
        Me.colDeklinacja.ReadOnly = True
        Me.colDeklinacja.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colDeklinacja.Width = 76
        '
        'colWielkGw
        '
        Me.colWielkGw.HeaderText = "wielkość"
        Me.colWielkGw.Name = "colWielkGw"
        Me.colWielkGw.ReadOnly = True
        Me.colWielkGw.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colWielkGw.Width = 60
        '
        'colAspekt1
        '
        Me.colAspekt1.HeaderText = ""
        Me.colAspekt1.Name = "colAspekt1"
        Me.colAspekt1.ReadOnly = True
        Me.colAspekt1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colAspekt1.Width = 25
        '
        'colAspekt2
        '
        Me.colAspekt2.HeaderText = ""
        Me.colAspekt2.Name = "colAspekt2"
        Me.colAspekt2.ReadOnly = True
        Me.colAspekt2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colAspekt2.Width = 25
        '
        'colAspekt3
        '
        Me.colAspekt3.HeaderText = ""
        Me.colAspekt3.Name = "colAspekt3"
        Me.colAspekt3.ReadOnly = True
        Me.colAspekt3.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colAspekt3.Width = 25
        '
        'colAspekt4
        '
        Me.colAspekt4.HeaderText = ""
        Me.colAspekt4.Name = "colAspekt4"
        Me.colAspekt4.ReadOnly = True
        Me.colAspekt4.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colAspekt4.Width = 25
        '
        'colAspekt5
        '
        Me.colAspekt5.HeaderText = ""
        Me.colAspekt5.Name = "colAspekt5"
        Me.colAspekt5.ReadOnly = True
        Me.colAspekt5.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colAspekt5.Width = 25
        '
        'colAspekt6
        '
        Me.colAspekt6.HeaderText = ""
        Me.colAspekt6.Name = "colAspekt6"
        Me.colAspekt6.ReadOnly = True
        Me.colAspekt6.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colAspekt6.Width = 25
        '
        'colAspekt7
        '
        Me.colAspekt7.HeaderText = ""
        Me.colAspekt7.Name = "colAspekt7"
        Me.colAspekt7.ReadOnly = True
        Me.colAspekt7.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colAspekt7.Width = 25
        '
        'colAspekt8
        '
        Me.colAspekt8.HeaderText = ""
        Me.colAspekt8.Name = "colAspekt8"
        Me.colAspekt8.ReadOnly = True
        Me.colAspekt8.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colAspekt8.Width = 25
        '
        'colAspekt9
        '
        Me.colAspekt9.HeaderText = ""
        Me.colAspekt9.Name = "colAspekt9"
        Me.colAspekt9.ReadOnly = True
        Me.colAspekt9.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colAspekt9.Width = 25
        '
        'colASpekt10
        '
        Me.colASpekt10.HeaderText = ""
        Me.colASpekt10.Name = "colASpekt10"
        Me.colASpekt10.ReadOnly = True
        Me.colASpekt10.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colASpekt10.Width = 25
        '
        'colASpekt11
        '
        Me.colASpekt11.HeaderText = ""
        Me.colASpekt11.Name = "colASpekt11"
        Me.colASpekt11.ReadOnly = True
        Me.colASpekt11.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colASpekt11.Width = 25
        '
        'colAspekt12
        '
        Me.colAspekt12.HeaderText = ""
        Me.colAspekt12.Name = "colAspekt12"
        Me.colAspekt12.ReadOnly = True
        Me.colAspekt12.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colAspekt12.Width = 25
        '
        'colAspekt13
        '
        Me.colAspekt13.HeaderText = ""
        Me.colAspekt13.Name = "colAspekt13"
        Me.colAspekt13.ReadOnly = True
        Me.colAspekt13.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colAspekt13.Width = 25
        '
        'colASpekt14
        '
        Me.colASpekt14.HeaderText = ""
        Me.colASpekt14.Name = "colASpekt14"
        Me.colASpekt14.ReadOnly = True
        Me.colASpekt14.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colASpekt14.Width = 25
        '
        'colASpekt15
        '
        Me.colASpekt15.HeaderText = ""
        Me.colASpekt15.Name = "colASpekt15"
        Me.colASpekt15.ReadOnly = True
        Me.colASpekt15.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colASpekt15.Width = 25
        '
        'colAspekt16
        '
        Me.colAspekt16.HeaderText = ""
        Me.colAspekt16.Name = "colAspekt16"
        Me.colAspekt16.ReadOnly = True
        Me.colAspekt16.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colAspekt16.Width = 25
        '
        'colAspekt17
        '
        Me.colAspekt17.HeaderText = ""
        Me.colAspekt17.Name = "colAspekt17"
        Me.colAspekt17.ReadOnly = True
        Me.colAspekt17.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colAspekt17.Width = 25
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
        'lblOrb
        '
        Me.lblOrb.AutoSize = True
        Me.lblOrb.BackColor = System.Drawing.Color.Transparent
        Me.lblOrb.ForeColor = System.Drawing.Color.White
        Me.lblOrb.Location = New System.Drawing.Point(420, 8)
        Me.lblOrb.Name = "lblOrb"
        Me.lblOrb.Text = "orb ±1°"
        '
        'lblAyanamsa
        '
        Me.lblAyanamsa.AutoSize = True
        Me.lblAyanamsa.BackColor = System.Drawing.Color.Transparent
        Me.lblAyanamsa.ForeColor = System.Drawing.Color.White
        Me.lblAyanamsa.Location = New System.Drawing.Point(600, 8)
        Me.lblAyanamsa.Name = "lblAyanamsa"
        Me.lblAyanamsa.Text = ""
        '
        'frmGwiazdy133
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(990, 640)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.dgvTabela, Me.lblOsoba, Me.lblOrb, Me.lblAyanamsa})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Name = "frmGwiazdy133"
        Me.Text = "135 gwiazd i mgławic"
        CType(Me.dgvTabela, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents dgvTabela As System.Windows.Forms.DataGridView
    Friend WithEvents colLp As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colGwiazda As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colDługEklipt As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colDeklinacja As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colWielkGw As System.Windows.Forms.DataGridViewTextBoxColumn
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
    Friend WithEvents lblOrb As System.Windows.Forms.Label
    Friend WithEvents lblAyanamsa As System.Windows.Forms.Label
End Class
