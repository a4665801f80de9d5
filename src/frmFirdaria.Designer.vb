<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmFirdaria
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
        Me.colWladca = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colOd = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colDo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colOkres = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.lblFirdaria = New System.Windows.Forms.Label()
        Me.lblOsoba = New System.Windows.Forms.Label()
        Me.lblUrodzenie = New System.Windows.Forms.Label()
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
        Me.dgvTabela.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colLp, Me.colWladca, Me.colOd, Me.colDo, Me.colOkres})
        Me.dgvTabela.Location = New System.Drawing.Point(12, 40)
        Me.dgvTabela.Name = "dgvTabela"
        Me.dgvTabela.ReadOnly = True
        Me.dgvTabela.RowHeadersVisible = False
        Me.dgvTabela.Size = New System.Drawing.Size(966, 588)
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
        'colWladca
        '
        Me.colWladca.HeaderText = "władca okresu"
        Me.colWladca.Name = "colWladca"
        Me.colWladca.ReadOnly = True
        Me.colWladca.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colWladca.Width = 180
        '
        'colOd
        '
        Me.colOd.HeaderText = "wiek od"
        Me.colOd.Name = "colOd"
        Me.colOd.ReadOnly = True
        Me.colOd.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colOd.Width = 80
        '
        'colDo
        '
        Me.colDo.HeaderText = "wiek do"
        Me.colDo.Name = "colDo"
        Me.colDo.ReadOnly = True
        Me.colDo.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colDo.Width = 80
        '
        'colOkres
        '
        Me.colOkres.HeaderText = "okres"
        Me.colOkres.Name = "colOkres"
        Me.colOkres.ReadOnly = True
        Me.colOkres.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colOkres.Width = 560
        '
        'lblFirdaria
        '
        Me.lblFirdaria.AutoSize = True
        Me.lblFirdaria.BackColor = System.Drawing.Color.Transparent
        Me.lblFirdaria.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblFirdaria.ForeColor = System.Drawing.Color.White
        Me.lblFirdaria.Location = New System.Drawing.Point(20, 8)
        Me.lblFirdaria.Name = "lblFirdaria"
        Me.lblFirdaria.TabIndex = 1
        '
        'lblOsoba
        '
        Me.lblOsoba.AutoSize = True
        Me.lblOsoba.BackColor = System.Drawing.Color.Transparent
        Me.lblOsoba.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblOsoba.ForeColor = System.Drawing.Color.White
        Me.lblOsoba.Location = New System.Drawing.Point(200, 8)
        Me.lblOsoba.Name = "lblOsoba"
        Me.lblOsoba.TabIndex = 2
        '
        'lblUrodzenie
        '
        Me.lblUrodzenie.AutoSize = True
        Me.lblUrodzenie.BackColor = System.Drawing.Color.Transparent
        Me.lblUrodzenie.Font = New System.Drawing.Font("Arial", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblUrodzenie.ForeColor = System.Drawing.Color.White
        Me.lblUrodzenie.Location = New System.Drawing.Point(620, 10)
        Me.lblUrodzenie.Name = "lblUrodzenie"
        Me.lblUrodzenie.TabIndex = 3
        '
        'frmFirdaria
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(16, Byte), Integer), CType(CType(16, Byte), Integer), CType(CType(32, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(990, 640)
        Me.ControlBox = False
        Me.Controls.Add(Me.lblUrodzenie)
        Me.Controls.Add(Me.lblOsoba)
        Me.Controls.Add(Me.lblFirdaria)
        Me.Controls.Add(Me.dgvTabela)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.MaximizeBox = False
        Me.Name = "frmFirdaria"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        CType(Me.dgvTabela, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents dgvTabela As System.Windows.Forms.DataGridView
    Friend WithEvents colLp As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colWladca As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colOd As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colDo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colOkres As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents lblFirdaria As System.Windows.Forms.Label
    Friend WithEvents lblOsoba As System.Windows.Forms.Label
    Friend WithEvents lblUrodzenie As System.Windows.Forms.Label
End Class
