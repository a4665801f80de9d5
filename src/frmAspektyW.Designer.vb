<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmAspektyW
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
        Me.colData = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colAspekt1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colAspekt2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colAspekt3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colAspekt4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colAspekt5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colAspekt6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colAspekt7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colAspekt8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.lblAspekt = New System.Windows.Forms.Label()
        Me.lblPlanety = New System.Windows.Forms.Label()
        Me.lblAspekt1 = New System.Windows.Forms.Label()
        Me.lblKlucz = New System.Windows.Forms.Label()
        Me.lblOsoba = New System.Windows.Forms.Label()
        Me.lblData = New System.Windows.Forms.Label()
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
        Me.dgvTabela.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colLp, Me.colData, Me.colAspekt1, Me.colAspekt2, Me.colAspekt3, Me.colAspekt4, Me.colAspekt5, Me.colAspekt6, Me.colAspekt7, Me.colAspekt8})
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
        'colData
        '
        Me.colData.HeaderText = "data"
        Me.colData.Name = "colData"
        Me.colData.ReadOnly = True
        Me.colData.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colData.Width = 90
        '
        'colAspekt1
        '
        Me.colAspekt1.HeaderText = ""
        Me.colAspekt1.Name = "colAspekt1"
        Me.colAspekt1.ReadOnly = True
        Me.colAspekt1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colAspekt1.Width = 100
        '
        'colAspekt2
        '
        Me.colAspekt2.HeaderText = ""
        Me.colAspekt2.Name = "colAspekt2"
        Me.colAspekt2.ReadOnly = True
        Me.colAspekt2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colAspekt2.Width = 100
        '
        'colAspekt3
        '
        Me.colAspekt3.HeaderText = ""
        Me.colAspekt3.Name = "colAspekt3"
        Me.colAspekt3.ReadOnly = True
        Me.colAspekt3.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colAspekt3.Width = 100
        '
        'colAspekt4
        '
        Me.colAspekt4.HeaderText = ""
        Me.colAspekt4.Name = "colAspekt4"
        Me.colAspekt4.ReadOnly = True
        Me.colAspekt4.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colAspekt4.Width = 100
        '
        'colAspekt5
        '
        Me.colAspekt5.HeaderText = ""
        Me.colAspekt5.Name = "colAspekt5"
        Me.colAspekt5.ReadOnly = True
        Me.colAspekt5.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colAspekt5.Width = 100
        '
        'colAspekt6
        '
        Me.colAspekt6.HeaderText = ""
        Me.colAspekt6.Name = "colAspekt6"
        Me.colAspekt6.ReadOnly = True
        Me.colAspekt6.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colAspekt6.Width = 100
        '
        'colAspekt7
        '
        Me.colAspekt7.HeaderText = ""
        Me.colAspekt7.Name = "colAspekt7"
        Me.colAspekt7.ReadOnly = True
        Me.colAspekt7.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colAspekt7.Width = 100
        '
        'colAspekt8
        '
        Me.colAspekt8.HeaderText = ""
        Me.colAspekt8.Name = "colAspekt8"
        Me.colAspekt8.ReadOnly = True
        Me.colAspekt8.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colAspekt8.Width = 100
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
        'lblPlanety
        '
        Me.lblPlanety.AutoSize = True
        Me.lblPlanety.BackColor = System.Drawing.Color.Transparent
        Me.lblPlanety.Font = New System.Drawing.Font("Arial", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblPlanety.ForeColor = System.Drawing.Color.White
        Me.lblPlanety.Location = New System.Drawing.Point(260, 8)
        Me.lblPlanety.Name = "lblPlanety"
        Me.lblPlanety.TabIndex = 2
        '
        'lblAspekt1
        '
        Me.lblAspekt1.AutoSize = True
        Me.lblAspekt1.BackColor = System.Drawing.Color.Transparent
        Me.lblAspekt1.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblAspekt1.ForeColor = System.Drawing.Color.White
        Me.lblAspekt1.Location = New System.Drawing.Point(420, 8)
        Me.lblAspekt1.Name = "lblAspekt1"
        Me.lblAspekt1.TabIndex = 3
        '
        'lblKlucz
        '
        Me.lblKlucz.AutoSize = True
        Me.lblKlucz.BackColor = System.Drawing.Color.Transparent
        Me.lblKlucz.Font = New System.Drawing.Font("Arial", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblKlucz.ForeColor = System.Drawing.Color.White
        Me.lblKlucz.Location = New System.Drawing.Point(620, 8)
        Me.lblKlucz.Name = "lblKlucz"
        Me.lblKlucz.TabIndex = 4
        '
        'lblOsoba
        '
        Me.lblOsoba.AutoSize = True
        Me.lblOsoba.BackColor = System.Drawing.Color.Transparent
        Me.lblOsoba.Font = New System.Drawing.Font("Arial", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblOsoba.ForeColor = System.Drawing.Color.White
        Me.lblOsoba.Location = New System.Drawing.Point(20, 32)
        Me.lblOsoba.Name = "lblOsoba"
        Me.lblOsoba.TabIndex = 5
        '
        'lblData
        '
        Me.lblData.AutoSize = True
        Me.lblData.BackColor = System.Drawing.Color.Transparent
        Me.lblData.Font = New System.Drawing.Font("Arial", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblData.ForeColor = System.Drawing.Color.White
        Me.lblData.Location = New System.Drawing.Point(620, 32)
        Me.lblData.Name = "lblData"
        Me.lblData.TabIndex = 6
        '
        'lblAyanamsa
        '
        Me.lblAyanamsa.AutoSize = True
        Me.lblAyanamsa.BackColor = System.Drawing.Color.Transparent
        Me.lblAyanamsa.Font = New System.Drawing.Font("Arial", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblAyanamsa.ForeColor = System.Drawing.Color.White
        Me.lblAyanamsa.Location = New System.Drawing.Point(820, 8)
        Me.lblAyanamsa.Name = "lblAyanamsa"
        Me.lblAyanamsa.TabIndex = 7
        '
        'frmAspektyW
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(16, Byte), Integer), CType(CType(16, Byte), Integer), CType(CType(32, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(990, 640)
        Me.ControlBox = False
        Me.Controls.Add(Me.lblAyanamsa)
        Me.Controls.Add(Me.lblData)
        Me.Controls.Add(Me.lblOsoba)
        Me.Controls.Add(Me.lblKlucz)
        Me.Controls.Add(Me.lblAspekt1)
        Me.Controls.Add(Me.lblPlanety)
        Me.Controls.Add(Me.lblAspekt)
        Me.Controls.Add(Me.dgvTabela)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.MaximizeBox = False
        Me.Name = "frmAspektyW"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        CType(Me.dgvTabela, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents dgvTabela As System.Windows.Forms.DataGridView
    Friend WithEvents colLp As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colData As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colAspekt1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colAspekt2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colAspekt3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colAspekt4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colAspekt5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colAspekt6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colAspekt7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colAspekt8 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents lblAspekt As System.Windows.Forms.Label
    Friend WithEvents lblPlanety As System.Windows.Forms.Label
    Friend WithEvents lblAspekt1 As System.Windows.Forms.Label
    Friend WithEvents lblKlucz As System.Windows.Forms.Label
    Friend WithEvents lblOsoba As System.Windows.Forms.Label
    Friend WithEvents lblData As System.Windows.Forms.Label
    Friend WithEvents lblAyanamsa As System.Windows.Forms.Label
End Class
