<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFigury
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
        Me.dgvFigury = New System.Windows.Forms.DataGridView()
        Me.colLp = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colFigura = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colDataPocz = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colDataKonc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colPlanetaTra = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colPlanetaRad = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.lblFigury = New System.Windows.Forms.Label()
        Me.lblAspekty = New System.Windows.Forms.Label()
        Me.lblCzas = New System.Windows.Forms.Label()
        Me.lblOsoba = New System.Windows.Forms.Label()
        Me.lblIleFigur = New System.Windows.Forms.Label()
        Me.lblAyanamsa = New System.Windows.Forms.Label()
        CType(Me.dgvFigury, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'dgvFigury
        '
        Me.dgvFigury.AllowUserToAddRows = False
        Me.dgvFigury.AllowUserToDeleteRows = False
        Me.dgvFigury.BackgroundColor = System.Drawing.SystemColors.Control
        Me.dgvFigury.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvFigury.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colLp, Me.colFigura, Me.colDataPocz, Me.colDataKonc, Me.colPlanetaTra, Me.colPlanetaRad})
        Me.dgvFigury.Location = New System.Drawing.Point(20, 50)
        Me.dgvFigury.Name = "dgvFigury"
        Me.dgvFigury.ReadOnly = True
        Me.dgvFigury.RowHeadersVisible = False
        Me.dgvFigury.Size = New System.Drawing.Size(950, 580)
        '
        'colLp
        '
        Me.colLp.HeaderText = "lp"
        Me.colLp.Name = "colLp"
        Me.colLp.ReadOnly = True
        Me.colLp.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colLp.Width = 40
        '
        'colFigura
        '
        Me.colFigura.HeaderText = "figura planetarna"
        Me.colFigura.Name = "colFigura"
        Me.colFigura.ReadOnly = True
        Me.colFigura.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colFigura.Width = 170
        '
        'colDataPocz
        '
        Me.colDataPocz.HeaderText = "data początkowa"
        Me.colDataPocz.Name = "colDataPocz"
        Me.colDataPocz.ReadOnly = True
        Me.colDataPocz.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colDataPocz.Width = 140
        '
        'colDataKonc
        '
        Me.colDataKonc.HeaderText = "data końcowa"
        Me.colDataKonc.Name = "colDataKonc"
        Me.colDataKonc.ReadOnly = True
        Me.colDataKonc.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colDataKonc.Width = 140
        '
        'colPlanetaTra
        '
        Me.colPlanetaTra.HeaderText = "planety"
        Me.colPlanetaTra.Name = "colPlanetaTra"
        Me.colPlanetaTra.ReadOnly = True
        Me.colPlanetaTra.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colPlanetaTra.Width = 300
        '
        'colPlanetaRad
        '
        Me.colPlanetaRad.HeaderText = "planety natalne"
        Me.colPlanetaRad.Name = "colPlanetaRad"
        Me.colPlanetaRad.ReadOnly = True
        Me.colPlanetaRad.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colPlanetaRad.Width = 140
        '
        'lblFigury
        '
        Me.lblFigury.AutoSize = True
        Me.lblFigury.BackColor = System.Drawing.Color.Transparent
        Me.lblFigury.ForeColor = System.Drawing.Color.White
        Me.lblFigury.Location = New System.Drawing.Point(20, 8)
        Me.lblFigury.Name = "lblFigury"
        Me.lblFigury.Text = "FIGURY PLANETARNE"
        '
        'lblAspekty
        '
        Me.lblAspekty.AutoSize = True
        Me.lblAspekty.BackColor = System.Drawing.Color.Transparent
        Me.lblAspekty.ForeColor = System.Drawing.Color.White
        Me.lblAspekty.Location = New System.Drawing.Point(240, 8)
        Me.lblAspekty.Name = "lblAspekty"
        Me.lblAspekty.Text = ""
        '
        'lblCzas
        '
        Me.lblCzas.AutoSize = True
        Me.lblCzas.BackColor = System.Drawing.Color.Transparent
        Me.lblCzas.ForeColor = System.Drawing.Color.White
        Me.lblCzas.Location = New System.Drawing.Point(640, 8)
        Me.lblCzas.Name = "lblCzas"
        Me.lblCzas.Text = ""
        '
        'lblOsoba
        '
        Me.lblOsoba.AutoSize = True
        Me.lblOsoba.BackColor = System.Drawing.Color.Transparent
        Me.lblOsoba.ForeColor = System.Drawing.Color.White
        Me.lblOsoba.Location = New System.Drawing.Point(20, 28)
        Me.lblOsoba.Name = "lblOsoba"
        Me.lblOsoba.Text = ""
        '
        'lblIleFigur
        '
        Me.lblIleFigur.AutoSize = True
        Me.lblIleFigur.BackColor = System.Drawing.Color.Transparent
        Me.lblIleFigur.ForeColor = System.Drawing.Color.White
        Me.lblIleFigur.Location = New System.Drawing.Point(640, 28)
        Me.lblIleFigur.Name = "lblIleFigur"
        Me.lblIleFigur.Text = ""
        '
        'lblAyanamsa
        '
        Me.lblAyanamsa.AutoSize = True
        Me.lblAyanamsa.BackColor = System.Drawing.Color.Transparent
        Me.lblAyanamsa.ForeColor = System.Drawing.Color.White
        Me.lblAyanamsa.Location = New System.Drawing.Point(400, 28)
        Me.lblAyanamsa.Name = "lblAyanamsa"
        Me.lblAyanamsa.Text = ""
        '
        'frmFigury
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(990, 640)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.dgvFigury, Me.lblFigury, Me.lblAspekty, Me.lblCzas, Me.lblOsoba, Me.lblIleFigur, Me.lblAyanamsa})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Name = "frmFigury"
        Me.Text = "Figury planetarne"
        CType(Me.dgvFigury, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents dgvFigury As System.Windows.Forms.DataGridView
    Friend WithEvents colLp As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colFigura As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colDataPocz As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colDataKonc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colPlanetaTra As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colPlanetaRad As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents lblFigury As System.Windows.Forms.Label
    Friend WithEvents lblAspekty As System.Windows.Forms.Label
    Friend WithEvents lblCzas As System.Windows.Forms.Label
    Friend WithEvents lblOsoba As System.Windows.Forms.Label
    Friend WithEvents lblIleFigur As System.Windows.Forms.Label
    Friend WithEvents lblAyanamsa As System.Windows.Forms.Label
End Class
