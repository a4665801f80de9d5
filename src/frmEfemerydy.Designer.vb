<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEfemerydy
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
        Me.colPlaneta1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colPlaneta2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colPlaneta3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colPlaneta4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colPlaneta5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colPlaneta6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colPlaneta7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colPlaneta8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colPlaneta9 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colPlaneta10 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colPlaneta11 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colPlaneta12 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.lblEfemerydy = New System.Windows.Forms.Label()
        Me.lblData = New System.Windows.Forms.Label()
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
        Me.dgvTabela.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colData, Me.colPlaneta1, Me.colPlaneta2, Me.colPlaneta3, Me.colPlaneta4, Me.colPlaneta5, Me.colPlaneta6, Me.colPlaneta7, Me.colPlaneta8, Me.colPlaneta9, Me.colPlaneta10, Me.colPlaneta11, Me.colPlaneta12})
        Me.dgvTabela.Location = New System.Drawing.Point(20, 40)
        Me.dgvTabela.Name = "dgvTabela"
        Me.dgvTabela.ReadOnly = True
        Me.dgvTabela.RowHeadersVisible = False
        Me.dgvTabela.Size = New System.Drawing.Size(950, 590)
        Me.dgvTabela.TabIndex = 0
        '
        'colData
        '
        Me.colData.HeaderText = "dzień"
        Me.colData.Name = "colData"
        Me.colData.ReadOnly = True
        Me.colData.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colData.Width = 44
        '
        'colPlaneta1
        '
        Me.colPlaneta1.HeaderText = "Słońce"
        Me.colPlaneta1.Name = "colPlaneta1"
        Me.colPlaneta1.ReadOnly = True
        Me.colPlaneta1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colPlaneta1.Width = 74
        '
        'colPlaneta2
        '
        Me.colPlaneta2.HeaderText = "Księżyc"
        Me.colPlaneta2.Name = "colPlaneta2"
        Me.colPlaneta2.ReadOnly = True
        Me.colPlaneta2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colPlaneta2.Width = 74
        '
        'colPlaneta3
        '
        Me.colPlaneta3.HeaderText = "Merkury"
        Me.colPlaneta3.Name = "colPlaneta3"
        Me.colPlaneta3.ReadOnly = True
        Me.colPlaneta3.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colPlaneta3.Width = 74
        '
        'colPlaneta4
        '
        Me.colPlaneta4.HeaderText = "Wenus"
        Me.colPlaneta4.Name = "colPlaneta4"
        Me.colPlaneta4.ReadOnly = True
        Me.colPlaneta4.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colPlaneta4.Width = 74
        '
        'colPlaneta5
        '
        Me.colPlaneta5.HeaderText = "Mars"
        Me.colPlaneta5.Name = "colPlaneta5"
        Me.colPlaneta5.ReadOnly = True
        Me.colPlaneta5.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colPlaneta5.Width = 74
        '
        'colPlaneta6
        '
        Me.colPlaneta6.HeaderText = "Ceres"
        Me.colPlaneta6.Name = "colPlaneta6"
        Me.colPlaneta6.ReadOnly = True
        Me.colPlaneta6.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colPlaneta6.Width = 74
        '
        'colPlaneta7
        '
        Me.colPlaneta7.HeaderText = "Jowisz"
        Me.colPlaneta7.Name = "colPlaneta7"
        Me.colPlaneta7.ReadOnly = True
        Me.colPlaneta7.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colPlaneta7.Width = 74
        '
        'colPlaneta8
        '
        Me.colPlaneta8.HeaderText = "Saturn"
        Me.colPlaneta8.Name = "colPlaneta8"
        Me.colPlaneta8.ReadOnly = True
        Me.colPlaneta8.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colPlaneta8.Width = 74
        '
        'colPlaneta9
        '
        Me.colPlaneta9.HeaderText = "Uran"
        Me.colPlaneta9.Name = "colPlaneta9"
        Me.colPlaneta9.ReadOnly = True
        Me.colPlaneta9.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colPlaneta9.Width = 74
        '
        'colPlaneta10
        '
        Me.colPlaneta10.HeaderText = "Neptun"
        Me.colPlaneta10.Name = "colPlaneta10"
        Me.colPlaneta10.ReadOnly = True
        Me.colPlaneta10.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colPlaneta10.Width = 74
        '
        'colPlaneta11
        '
        Me.colPlaneta11.HeaderText = "Pluton"
        Me.colPlaneta11.Name = "colPlaneta11"
        Me.colPlaneta11.ReadOnly = True
        Me.colPlaneta11.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colPlaneta11.Width = 74
        '
        'colPlaneta12
        '
        Me.colPlaneta12.HeaderText = "Eris"
        Me.colPlaneta12.Name = "colPlaneta12"
        Me.colPlaneta12.ReadOnly = True
        Me.colPlaneta12.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colPlaneta12.Width = 74
        '
        'lblEfemerydy
        '
        Me.lblEfemerydy.AutoSize = True
        Me.lblEfemerydy.BackColor = System.Drawing.Color.Transparent
        Me.lblEfemerydy.Font = New System.Drawing.Font("Arial", 12!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblEfemerydy.ForeColor = System.Drawing.Color.White
        Me.lblEfemerydy.Location = New System.Drawing.Point(40, 12)
        Me.lblEfemerydy.Name = "lblEfemerydy"
        Me.lblEfemerydy.TabIndex = 1
        Me.lblEfemerydy.Text = "EFEMERYDY PLANETARNE"
        '
        'lblData
        '
        Me.lblData.AutoSize = True
        Me.lblData.BackColor = System.Drawing.Color.Transparent
        Me.lblData.Font = New System.Drawing.Font("Arial", 12!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblData.ForeColor = System.Drawing.Color.White
        Me.lblData.Location = New System.Drawing.Point(420, 12)
        Me.lblData.Name = "lblData"
        Me.lblData.TabIndex = 2
        Me.lblData.Text = ""
        '
        'lblAyanamsa
        '
        Me.lblAyanamsa.AutoSize = True
        Me.lblAyanamsa.BackColor = System.Drawing.Color.Transparent
        Me.lblAyanamsa.Font = New System.Drawing.Font("Arial", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblAyanamsa.ForeColor = System.Drawing.Color.White
        Me.lblAyanamsa.Location = New System.Drawing.Point(700, 14)
        Me.lblAyanamsa.Name = "lblAyanamsa"
        Me.lblAyanamsa.TabIndex = 3
        Me.lblAyanamsa.Text = ""
        '
        'frmEfemerydy
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.BackgroundImage = My.Resources.Resources.niebo_blue
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(990, 640)
        Me.ControlBox = False
        Me.Controls.Add(Me.lblEfemerydy)
        Me.Controls.Add(Me.lblData)
        Me.Controls.Add(Me.lblAyanamsa)
        Me.Controls.Add(Me.dgvTabela)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.MaximizeBox = False
        Me.Name = "frmEfemerydy"
        CType(Me.dgvTabela, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents dgvTabela As System.Windows.Forms.DataGridView
    Friend WithEvents colData As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colPlaneta1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colPlaneta2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colPlaneta3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colPlaneta4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colPlaneta5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colPlaneta6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colPlaneta7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colPlaneta8 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colPlaneta9 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colPlaneta10 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colPlaneta11 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colPlaneta12 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents lblEfemerydy As System.Windows.Forms.Label
    Friend WithEvents lblData As System.Windows.Forms.Label
    Friend WithEvents lblAyanamsa As System.Windows.Forms.Label
End Class
