<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmMidpunkty
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.dgvTabela = New System.Windows.Forms.DataGridView()
        Me.colLp = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colMidpunkty = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colPlaneta = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colAspekt = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colAplik = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colPozdyrek = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colPozDyrekEkl = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colPozRadix = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colPozRadixEkl = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colOrb = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.lblAspekt = New System.Windows.Forms.Label()
        Me.lblOrb = New System.Windows.Forms.Label()
        Me.lblOsoba = New System.Windows.Forms.Label()
        Me.lblAyanamsa = New System.Windows.Forms.Label()
        CType(Me.dgvTabela, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'dgvTabela
        '
        Me.dgvTabela.AllowUserToAddRows = False
        Me.dgvTabela.AllowUserToDeleteRows = False
        Me.dgvTabela.AllowUserToResizeRows = False
        Me.dgvTabela.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvTabela.BackgroundColor = System.Drawing.SystemColors.Control
        Me.dgvTabela.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvTabela.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colLp, Me.colMidpunkty, Me.colPlaneta, Me.colAspekt, Me.colAplik, Me.colPozdyrek, Me.colPozDyrekEkl, Me.colPozRadix, Me.colPozRadixEkl, Me.colOrb})
        Me.dgvTabela.Location = New System.Drawing.Point(12, 56)
        Me.dgvTabela.Name = "dgvTabela"
        Me.dgvTabela.ReadOnly = True
        Me.dgvTabela.RowHeadersVisible = False
        Me.dgvTabela.Size = New System.Drawing.Size(966, 572)
        Me.dgvTabela.TabIndex = 0
        '
        'colLp
        '
        Me.colLp.HeaderText = "Lp"
        Me.colLp.Name = "colLp"
        Me.colLp.ReadOnly = True
        Me.colLp.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colLp.Width = 40
        '
        'colMidpunkty
        '
        Me.colMidpunkty.HeaderText = "midpunkt"
        Me.colMidpunkty.Name = "colMidpunkty"
        Me.colMidpunkty.ReadOnly = True
        Me.colMidpunkty.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colMidpunkty.Width = 90
        '
        'colPlaneta
        '
        Me.colPlaneta.HeaderText = "planeta"
        Me.colPlaneta.Name = "colPlaneta"
        Me.colPlaneta.ReadOnly = True
        Me.colPlaneta.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colPlaneta.Width = 70
        '
        'colAspekt
        '
        Me.colAspekt.HeaderText = "aspekt"
        Me.colAspekt.Name = "colAspekt"
        Me.colAspekt.ReadOnly = True
        Me.colAspekt.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colAspekt.Width = 70
        '
        'colAplik
        '
        Me.colAplik.HeaderText = "A/S"
        Me.colAplik.Name = "colAplik"
        Me.colAplik.ReadOnly = True
        Me.colAplik.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colAplik.Width = 40
        '
        'colPozdyrek
        '
        Me.colPozdyrek.HeaderText = ""
        Me.colPozdyrek.Name = "colPozdyrek"
        Me.colPozdyrek.ReadOnly = True
        Me.colPozdyrek.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colPozdyrek.Width = 40
        '
        'colPozDyrekEkl
        '
        Me.colPozDyrekEkl.HeaderText = "pozycja"
        Me.colPozDyrekEkl.Name = "colPozDyrekEkl"
        Me.colPozDyrekEkl.ReadOnly = True
        Me.colPozDyrekEkl.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colPozDyrekEkl.Width = 90
        '
        'colPozRadix
        '
        Me.colPozRadix.HeaderText = ""
        Me.colPozRadix.Name = "colPozRadix"
        Me.colPozRadix.ReadOnly = True
        Me.colPozRadix.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colPozRadix.Width = 40
        '
        'colPozRadixEkl
        '
        Me.colPozRadixEkl.HeaderText = "midpunkt radix"
        Me.colPozRadixEkl.Name = "colPozRadixEkl"
        Me.colPozRadixEkl.ReadOnly = True
        Me.colPozRadixEkl.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colPozRadixEkl.Width = 100
        '
        'colOrb
        '
        Me.colOrb.HeaderText = "orb"
        Me.colOrb.Name = "colOrb"
        Me.colOrb.ReadOnly = True
        Me.colOrb.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colOrb.Width = 70
        '
        'lblAspekt
        '
        Me.lblAspekt.AutoSize = True
        Me.lblAspekt.BackColor = System.Drawing.Color.Transparent
        Me.lblAspekt.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblAspekt.ForeColor = System.Drawing.Color.White
        Me.lblAspekt.Location = New System.Drawing.Point(20, 8)
        Me.lblAspekt.Name = "lblAspekt"
        Me.lblAspekt.TabIndex = 1
        '
        'lblOrb
        '
        Me.lblOrb.AutoSize = True
        Me.lblOrb.BackColor = System.Drawing.Color.Transparent
        Me.lblOrb.Font = New System.Drawing.Font("Arial", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblOrb.ForeColor = System.Drawing.Color.White
        Me.lblOrb.Location = New System.Drawing.Point(700, 8)
        Me.lblOrb.Name = "lblOrb"
        Me.lblOrb.TabIndex = 2
        '
        'lblOsoba
        '
        Me.lblOsoba.AutoSize = True
        Me.lblOsoba.BackColor = System.Drawing.Color.Transparent
        Me.lblOsoba.Font = New System.Drawing.Font("Arial", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblOsoba.ForeColor = System.Drawing.Color.White
        Me.lblOsoba.Location = New System.Drawing.Point(20, 32)
        Me.lblOsoba.Name = "lblOsoba"
        Me.lblOsoba.TabIndex = 3
        '
        'lblAyanamsa
        '
        Me.lblAyanamsa.AutoSize = True
        Me.lblAyanamsa.BackColor = System.Drawing.Color.Transparent
        Me.lblAyanamsa.Font = New System.Drawing.Font("Arial", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblAyanamsa.ForeColor = System.Drawing.Color.White
        Me.lblAyanamsa.Location = New System.Drawing.Point(700, 32)
        Me.lblAyanamsa.Name = "lblAyanamsa"
        Me.lblAyanamsa.TabIndex = 4
        '
        'frmMidpunkty
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(16, Byte), Integer), CType(CType(16, Byte), Integer), CType(CType(32, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(990, 640)
        Me.ControlBox = False
        Me.Controls.Add(Me.lblAyanamsa)
        Me.Controls.Add(Me.lblOsoba)
        Me.Controls.Add(Me.lblOrb)
        Me.Controls.Add(Me.lblAspekt)
        Me.Controls.Add(Me.dgvTabela)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.MaximizeBox = False
        Me.Name = "frmMidpunkty"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        CType(Me.dgvTabela, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents dgvTabela As System.Windows.Forms.DataGridView
    Friend WithEvents colLp As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colMidpunkty As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colPlaneta As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colAspekt As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colAplik As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colPozdyrek As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colPozDyrekEkl As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colPozRadix As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colPozRadixEkl As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colOrb As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents lblAspekt As System.Windows.Forms.Label
    Friend WithEvents lblOrb As System.Windows.Forms.Label
    Friend WithEvents lblOsoba As System.Windows.Forms.Label
    Friend WithEvents lblAyanamsa As System.Windows.Forms.Label
End Class
