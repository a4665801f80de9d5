<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSzukacz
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
        Me.dgvSzukPlanet = New System.Windows.Forms.DataGridView()
        Me.colLP = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colDatajulP = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colDatajulK = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colGrupa = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colPlaneta1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colPlaneta2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colAspekt = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colPrzedział = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.lblLeonowe = New System.Windows.Forms.Label()
        Me.lblCzas = New System.Windows.Forms.Label()
        Me.lblAyanamsa = New System.Windows.Forms.Label()
        CType(Me.dgvSzukPlanet, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'dgvSzukPlanet
        '
        Me.dgvSzukPlanet.AllowUserToAddRows = False
        Me.dgvSzukPlanet.AllowUserToDeleteRows = False
        Me.dgvSzukPlanet.BackgroundColor = System.Drawing.SystemColors.Control
        Me.dgvSzukPlanet.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvSzukPlanet.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colLP, Me.colDatajulP, Me.colDatajulK, Me.colGrupa, Me.colPlaneta1, Me.colPlaneta2, Me.colAspekt, Me.colPrzedział})
        Me.dgvSzukPlanet.Location = New System.Drawing.Point(20, 32)
        Me.dgvSzukPlanet.Name = "dgvSzukPlanet"
        Me.dgvSzukPlanet.ReadOnly = True
        Me.dgvSzukPlanet.RowHeadersVisible = False
        Me.dgvSzukPlanet.Size = New System.Drawing.Size(950, 600)
        '
        'colLP
        '
        Me.colLP.HeaderText = "lp"
        Me.colLP.Name = "colLP"
        Me.colLP.ReadOnly = True
        Me.colLP.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colLP.Width = 40
        '
        'colDatajulP
        '
        Me.colDatajulP.HeaderText = "początek"
        Me.colDatajulP.Name = "colDatajulP"
        Me.colDatajulP.ReadOnly = True
        Me.colDatajulP.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colDatajulP.Width = 140
        '
        'colDatajulK
        '
        Me.colDatajulK.HeaderText = "koniec"
        Me.colDatajulK.Name = "colDatajulK"
        Me.colDatajulK.ReadOnly = True
        Me.colDatajulK.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colDatajulK.Width = 140
        '
        'colGrupa
        '
        Me.colGrupa.HeaderText = "planety"
        Me.colGrupa.Name = "colGrupa"
        Me.colGrupa.ReadOnly = True
        Me.colGrupa.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colGrupa.Width = 240
        '
        'colPlaneta1
        '
        Me.colPlaneta1.HeaderText = "planeta"
        Me.colPlaneta1.Name = "colPlaneta1"
        Me.colPlaneta1.ReadOnly = True
        Me.colPlaneta1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colPlaneta1.Width = 90
        '
        'colPlaneta2
        '
        Me.colPlaneta2.HeaderText = "planeta"
        Me.colPlaneta2.Name = "colPlaneta2"
        Me.colPlaneta2.ReadOnly = True
        Me.colPlaneta2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colPlaneta2.Width = 90
        '
        'colAspekt
        '
        Me.colAspekt.HeaderText = "aspekt"
        Me.colAspekt.Name = "colAspekt"
        Me.colAspekt.ReadOnly = True
        Me.colAspekt.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colAspekt.Width = 80
        '
        'colPrzedział
        '
        Me.colPrzedział.HeaderText = "przedział"
        Me.colPrzedział.Name = "colPrzedział"
        Me.colPrzedział.ReadOnly = True
        Me.colPrzedział.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colPrzedział.Width = 110
        '
        'lblLeonowe
        '
        Me.lblLeonowe.AutoSize = True
        Me.lblLeonowe.BackColor = System.Drawing.Color.Transparent
        Me.lblLeonowe.ForeColor = System.Drawing.Color.White
        Me.lblLeonowe.Location = New System.Drawing.Point(20, 8)
        Me.lblLeonowe.Name = "lblLeonowe"
        Me.lblLeonowe.Text = ""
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
        'lblAyanamsa
        '
        Me.lblAyanamsa.AutoSize = True
        Me.lblAyanamsa.BackColor = System.Drawing.Color.Transparent
        Me.lblAyanamsa.ForeColor = System.Drawing.Color.White
        Me.lblAyanamsa.Location = New System.Drawing.Point(400, 8)
        Me.lblAyanamsa.Name = "lblAyanamsa"
        Me.lblAyanamsa.Text = ""
        '
        'frmSzukacz
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(990, 640)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.dgvSzukPlanet, Me.lblLeonowe, Me.lblCzas, Me.lblAyanamsa})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Name = "frmSzukacz"
        Me.Text = "Szukanie grup aspektów"
        CType(Me.dgvSzukPlanet, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents dgvSzukPlanet As System.Windows.Forms.DataGridView
    Friend WithEvents colLP As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colDatajulP As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colDatajulK As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colGrupa As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colPlaneta1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colPlaneta2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colAspekt As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colPrzedział As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents lblLeonowe As System.Windows.Forms.Label
    Friend WithEvents lblCzas As System.Windows.Forms.Label
    Friend WithEvents lblAyanamsa As System.Windows.Forms.Label
End Class
