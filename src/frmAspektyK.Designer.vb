<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmAspektyK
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
        Me.colData = New System.Windows.Forms.DataGridViewTextBoxColumn()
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
        Me.colASpekt13 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colAspekt14 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colAspekt15 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colPrzerwa = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colAspekt16 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colASpekt17 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colASpekt18 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colASpekt19 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colASpekt20 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colASpekt21 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colASpekt22 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colASpekt23 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colASpekt24 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colASpekt25 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colASpekt26 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colASpekt27 = New System.Windows.Forms.DataGridViewTextBoxColumn()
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
        Me.dgvTabela.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colData, Me.colAspekt1, Me.colAspekt2, Me.colAspekt3, Me.colAspekt4, Me.colAspekt5, Me.colAspekt6, Me.colAspekt7, Me.colAspekt8, Me.colAspekt9, Me.colASpekt10, Me.colASpekt11, Me.colAspekt12, Me.colASpekt13, Me.colAspekt14, Me.colAspekt15, Me.colPrzerwa, Me.colAspekt16, Me.colASpekt17, Me.colASpekt18, Me.colASpekt19, Me.colASpekt20, Me.colASpekt21, Me.colASpekt22, Me.colASpekt23, Me.colASpekt24, Me.colASpekt25, Me.colASpekt26, Me.colASpekt27})
        Me.dgvTabela.Location = New System.Drawing.Point(12, 56)
        Me.dgvTabela.Name = "dgvTabela"
        Me.dgvTabela.ReadOnly = True
        Me.dgvTabela.RowHeadersVisible = False
        Me.dgvTabela.Size = New System.Drawing.Size(966, 572)
        Me.dgvTabela.TabIndex = 0
        '
        'colData
        '
        Me.colData.HeaderText = "data"
        Me.colData.Name = "colData"
        Me.colData.ReadOnly = True
        Me.colData.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colData.Width = 46
        '
        'colAspekt1
        '
        Me.colAspekt1.HeaderText = ""
        Me.colAspekt1.Name = "colAspekt1"
        Me.colAspekt1.ReadOnly = True
        Me.colAspekt1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colAspekt1.Width = 30
        '
        'colAspekt2
        '
        Me.colAspekt2.HeaderText = ""
        Me.colAspekt2.Name = "colAspekt2"
        Me.colAspekt2.ReadOnly = True
        Me.colAspekt2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colAspekt2.Width = 30
        '
        'colAspekt3
        '
        Me.colAspekt3.HeaderText = ""
        Me.colAspekt3.Name = "colAspekt3"
        Me.colAspekt3.ReadOnly = True
        Me.colAspekt3.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colAspekt3.Width = 30
        '
        'colAspekt4
        '
        Me.colAspekt4.HeaderText = ""
        Me.colAspekt4.Name = "colAspekt4"
        Me.colAspekt4.ReadOnly = True
        Me.colAspekt4.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colAspekt4.Width = 30
        '
        'colAspekt5
        '
        Me.colAspekt5.HeaderText = ""
        Me.colAspekt5.Name = "colAspekt5"
        Me.colAspekt5.ReadOnly = True
        Me.colAspekt5.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colAspekt5.Width = 30
        '
        'colAspekt6
        '
        Me.colAspekt6.HeaderText = ""
        Me.colAspekt6.Name = "colAspekt6"
        Me.colAspekt6.ReadOnly = True
        Me.colAspekt6.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colAspekt6.Width = 30
        '
        'colAspekt7
        '
        Me.colAspekt7.HeaderText = ""
        Me.colAspekt7.Name = "colAspekt7"
        Me.colAspekt7.ReadOnly = True
        Me.colAspekt7.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colAspekt7.Width = 30
        '
        'colAspekt8
        '
        Me.colAspekt8.HeaderText = ""
        Me.colAspekt8.Name = "colAspekt8"
        Me.colAspekt8.ReadOnly = True
        Me.colAspekt8.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colAspekt8.Width = 30
        '
        'colAspekt9
        '
        Me.colAspekt9.HeaderText = ""
        Me.colAspekt9.Name = "colAspekt9"
        Me.colAspekt9.ReadOnly = True
        Me.colAspekt9.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colAspekt9.Width = 30
        '
        'colASpekt10
        '
        Me.colASpekt10.HeaderText = ""
        Me.colASpekt10.Name = "colASpekt10"
        Me.colASpekt10.ReadOnly = True
        Me.colASpekt10.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colASpekt10.Width = 30
        '
        'colASpekt11
        '
        Me.colASpekt11.HeaderText = ""
        Me.colASpekt11.Name = "colASpekt11"
        Me.colASpekt11.ReadOnly = True
        Me.colASpekt11.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colASpekt11.Width = 30
        '
        'colAspekt12
        '
        Me.colAspekt12.HeaderText = ""
        Me.colAspekt12.Name = "colAspekt12"
        Me.colAspekt12.ReadOnly = True
        Me.colAspekt12.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colAspekt12.Width = 30
        '
        'colASpekt13
        '
        Me.colASpekt13.HeaderText = ""
        Me.colASpekt13.Name = "colASpekt13"
        Me.colASpekt13.ReadOnly = True
        Me.colASpekt13.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colASpekt13.Width = 30
        '
        'colAspekt14
        '
        Me.colAspekt14.HeaderText = ""
        Me.colAspekt14.Name = "colAspekt14"
        Me.colAspekt14.ReadOnly = True
        Me.colAspekt14.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colAspekt14.Width = 30
        '
        'colAspekt15
        '
        Me.colAspekt15.HeaderText = ""
        Me.colAspekt15.Name = "colAspekt15"
        Me.colAspekt15.ReadOnly = True
        Me.colAspekt15.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colAspekt15.Width = 30
        '
        'colPrzerwa
        '
        Me.colPrzerwa.HeaderText = ""
        Me.colPrzerwa.Name = "colPrzerwa"
        Me.colPrzerwa.ReadOnly = True
        Me.colPrzerwa.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colPrzerwa.Width = 5
        '
        'colAspekt16
        '
        Me.colAspekt16.HeaderText = ""
        Me.colAspekt16.Name = "colAspekt16"
        Me.colAspekt16.ReadOnly = True
        Me.colAspekt16.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colAspekt16.Width = 30
        '
        'colASpekt17
        '
        Me.colASpekt17.HeaderText = ""
        Me.colASpekt17.Name = "colASpekt17"
        Me.colASpekt17.ReadOnly = True
        Me.colASpekt17.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colASpekt17.Width = 30
        '
        'colASpekt18
        '
        Me.colASpekt18.HeaderText = ""
        Me.colASpekt18.Name = "colASpekt18"
        Me.colASpekt18.ReadOnly = True
        Me.colASpekt18.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colASpekt18.Width = 30
        '
        'colASpekt19
        '
        Me.colASpekt19.HeaderText = ""
        Me.colASpekt19.Name = "colASpekt19"
        Me.colASpekt19.ReadOnly = True
        Me.colASpekt19.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colASpekt19.Width = 30
        '
        'colASpekt20
        '
        Me.colASpekt20.HeaderText = ""
        Me.colASpekt20.Name = "colASpekt20"
        Me.colASpekt20.ReadOnly = True
        Me.colASpekt20.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colASpekt20.Width = 30
        '
        'colASpekt21
        '
        Me.colASpekt21.HeaderText = ""
        Me.colASpekt21.Name = "colASpekt21"
        Me.colASpekt21.ReadOnly = True
        Me.colASpekt21.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colASpekt21.Width = 30
        '
        'colASpekt22
        '
        Me.colASpekt22.HeaderText = ""
        Me.colASpekt22.Name = "colASpekt22"
        Me.colASpekt22.ReadOnly = True
        Me.colASpekt22.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colASpekt22.Width = 30
        '
        'colASpekt23
        '
        Me.colASpekt23.HeaderText = ""
        Me.colASpekt23.Name = "colASpekt23"
        Me.colASpekt23.ReadOnly = True
        Me.colASpekt23.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colASpekt23.Width = 30
        '
        'colASpekt24
        '
        Me.colASpekt24.HeaderText = ""
        Me.colASpekt24.Name = "colASpekt24"
        Me.colASpekt24.ReadOnly = True
        Me.colASpekt24.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colASpekt24.Width = 30
        '
        'colASpekt25
        '
        Me.colASpekt25.HeaderText = ""
        Me.colASpekt25.Name = "colASpekt25"
        Me.colASpekt25.ReadOnly = True
        Me.colASpekt25.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colASpekt25.Width = 30
        '
        'colASpekt26
        '
        Me.colASpekt26.HeaderText = ""
        Me.colASpekt26.Name = "colASpekt26"
        Me.colASpekt26.ReadOnly = True
        Me.colASpekt26.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colASpekt26.Width = 30
        '
        'colASpekt27
        '
        Me.colASpekt27.HeaderText = ""
        Me.colASpekt27.Name = "colASpekt27"
        Me.colASpekt27.ReadOnly = True
        Me.colASpekt27.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colASpekt27.Width = 30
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
        'frmAspektyK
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
        Me.Name = "frmAspektyK"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        CType(Me.dgvTabela, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents dgvTabela As System.Windows.Forms.DataGridView
    Friend WithEvents colData As System.Windows.Forms.DataGridViewTextBoxColumn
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
    Friend WithEvents colASpekt13 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colAspekt14 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colAspekt15 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colPrzerwa As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colAspekt16 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colASpekt17 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colASpekt18 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colASpekt19 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colASpekt20 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colASpekt21 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colASpekt22 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colASpekt23 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colASpekt24 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colASpekt25 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colASpekt26 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colASpekt27 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents lblAspekt As System.Windows.Forms.Label
    Friend WithEvents lblPlanety As System.Windows.Forms.Label
    Friend WithEvents lblAspekt1 As System.Windows.Forms.Label
    Friend WithEvents lblKlucz As System.Windows.Forms.Label
    Friend WithEvents lblOsoba As System.Windows.Forms.Label
    Friend WithEvents lblData As System.Windows.Forms.Label
    Friend WithEvents lblAyanamsa As System.Windows.Forms.Label
End Class
