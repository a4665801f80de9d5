<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmGodzPlanet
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
        Me.colAspekt10 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colAspekt11 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colAspekt12 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.lblData = New System.Windows.Forms.Label()
        CType(Me.dgvTabela, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'dgvTabela
        '
        Me.dgvTabela.AllowUserToAddRows = False
        Me.dgvTabela.AllowUserToDeleteRows = False
        Me.dgvTabela.BackgroundColor = System.Drawing.SystemColors.Control
        Me.dgvTabela.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvTabela.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colData, Me.colAspekt1, Me.colAspekt2, Me.colAspekt3, Me.colAspekt4, Me.colAspekt5, Me.colAspekt6, Me.colAspekt7, Me.colAspekt8, Me.colAspekt9, Me.colAspekt10, Me.colAspekt11, Me.colAspekt12})
        Me.dgvTabela.Location = New System.Drawing.Point(40, 40)
        Me.dgvTabela.Name = "dgvTabela"
        Me.dgvTabela.ReadOnly = True
        Me.dgvTabela.RowHeadersVisible = False
        Me.dgvTabela.Size = New System.Drawing.Size(910, 570)
        Me.dgvTabela.TabIndex = 0
        '
        'colData
        '
        Me.colData.HeaderText = "dzień / noc"
        Me.colData.Name = "colData"
        Me.colData.ReadOnly = True
        Me.colData.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colData.Width = 110
        '
        'colAspekt1
        '
        Me.colAspekt1.HeaderText = "1"
        Me.colAspekt1.Name = "colAspekt1"
        Me.colAspekt1.ReadOnly = True
        Me.colAspekt1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colAspekt1.Width = 66
        '
        'colAspekt2
        '
        Me.colAspekt2.HeaderText = "2"
        Me.colAspekt2.Name = "colAspekt2"
        Me.colAspekt2.ReadOnly = True
        Me.colAspekt2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colAspekt2.Width = 66
        '
        'colAspekt3
        '
        Me.colAspekt3.HeaderText = "3"
        Me.colAspekt3.Name = "colAspekt3"
        Me.colAspekt3.ReadOnly = True
        Me.colAspekt3.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colAspekt3.Width = 66
        '
        'colAspekt4
        '
        Me.colAspekt4.HeaderText = "4"
        Me.colAspekt4.Name = "colAspekt4"
        Me.colAspekt4.ReadOnly = True
        Me.colAspekt4.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colAspekt4.Width = 66
        '
        'colAspekt5
        '
        Me.colAspekt5.HeaderText = "5"
        Me.colAspekt5.Name = "colAspekt5"
        Me.colAspekt5.ReadOnly = True
        Me.colAspekt5.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colAspekt5.Width = 66
        '
        'colAspekt6
        '
        Me.colAspekt6.HeaderText = "6"
        Me.colAspekt6.Name = "colAspekt6"
        Me.colAspekt6.ReadOnly = True
        Me.colAspekt6.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colAspekt6.Width = 66
        '
        'colAspekt7
        '
        Me.colAspekt7.HeaderText = "7"
        Me.colAspekt7.Name = "colAspekt7"
        Me.colAspekt7.ReadOnly = True
        Me.colAspekt7.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colAspekt7.Width = 66
        '
        'colAspekt8
        '
        Me.colAspekt8.HeaderText = "8"
        Me.colAspekt8.Name = "colAspekt8"
        Me.colAspekt8.ReadOnly = True
        Me.colAspekt8.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colAspekt8.Width = 66
        '
        'colAspekt9
        '
        Me.colAspekt9.HeaderText = "9"
        Me.colAspekt9.Name = "colAspekt9"
        Me.colAspekt9.ReadOnly = True
        Me.colAspekt9.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colAspekt9.Width = 66
        '
        'colAspekt10
        '
        Me.colAspekt10.HeaderText = "10"
        Me.colAspekt10.Name = "colAspekt10"
        Me.colAspekt10.ReadOnly = True
        Me.colAspekt10.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colAspekt10.Width = 66
        '
        'colAspekt11
        '
        Me.colAspekt11.HeaderText = "11"
        Me.colAspekt11.Name = "colAspekt11"
        Me.colAspekt11.ReadOnly = True
        Me.colAspekt11.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colAspekt11.Width = 66
        '
        'colAspekt12
        '
        Me.colAspekt12.HeaderText = "12"
        Me.colAspekt12.Name = "colAspekt12"
        Me.colAspekt12.ReadOnly = True
        Me.colAspekt12.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colAspekt12.Width = 66
        '
        'lblData
        '
        Me.lblData.AutoSize = True
        Me.lblData.BackColor = System.Drawing.Color.Transparent
        Me.lblData.Font = New System.Drawing.Font("Arial", 11!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblData.ForeColor = System.Drawing.Color.White
        Me.lblData.Location = New System.Drawing.Point(40, 12)
        Me.lblData.Name = "lblData"
        Me.lblData.TabIndex = 1
        Me.lblData.Text = ""
        '
        'frmGodzPlanet
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.BackgroundImage = My.Resources.Resources.niebo_blue
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(990, 640)
        Me.ControlBox = False
        Me.Controls.Add(Me.lblData)
        Me.Controls.Add(Me.dgvTabela)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.MaximizeBox = False
        Me.Name = "frmGodzPlanet"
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
    Friend WithEvents colAspekt10 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colAspekt11 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colAspekt12 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents lblData As System.Windows.Forms.Label
End Class
