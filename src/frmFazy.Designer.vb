<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFazy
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
        Me.colId1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colData1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colFaza = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colPozycja = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.lblFazy1 = New System.Windows.Forms.Label()
        Me.lblFazy2 = New System.Windows.Forms.Label()
        Me.lblCopy = New System.Windows.Forms.Label()
        CType(Me.dgvTabela, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'dgvTabela
        '
        Me.dgvTabela.AllowUserToAddRows = False
        Me.dgvTabela.AllowUserToDeleteRows = False
        Me.dgvTabela.BackgroundColor = System.Drawing.SystemColors.Control
        Me.dgvTabela.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvTabela.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colId1, Me.colData1, Me.colFaza, Me.colPozycja})
        Me.dgvTabela.Location = New System.Drawing.Point(140, 40)
        Me.dgvTabela.Name = "dgvTabela"
        Me.dgvTabela.ReadOnly = True
        Me.dgvTabela.RowHeadersVisible = False
        Me.dgvTabela.Size = New System.Drawing.Size(710, 570)
        Me.dgvTabela.TabIndex = 0
        '
        'colId1
        '
        Me.colId1.HeaderText = "lp"
        Me.colId1.Name = "colId1"
        Me.colId1.ReadOnly = True
        Me.colId1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colId1.Width = 50
        '
        'colData1
        '
        Me.colData1.HeaderText = "data"
        Me.colData1.Name = "colData1"
        Me.colData1.ReadOnly = True
        Me.colData1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colData1.Width = 330
        '
        'colFaza
        '
        Me.colFaza.HeaderText = "faza"
        Me.colFaza.Name = "colFaza"
        Me.colFaza.ReadOnly = True
        Me.colFaza.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colFaza.Width = 160
        '
        'colPozycja
        '
        Me.colPozycja.HeaderText = "pozycja Księżyca"
        Me.colPozycja.Name = "colPozycja"
        Me.colPozycja.ReadOnly = True
        Me.colPozycja.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colPozycja.Width = 150
        '
        'lblFazy1
        '
        Me.lblFazy1.AutoSize = True
        Me.lblFazy1.BackColor = System.Drawing.Color.Transparent
        Me.lblFazy1.Font = New System.Drawing.Font("Arial", 12!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblFazy1.ForeColor = System.Drawing.Color.White
        Me.lblFazy1.Location = New System.Drawing.Point(40, 12)
        Me.lblFazy1.Name = "lblFazy1"
        Me.lblFazy1.TabIndex = 1
        Me.lblFazy1.Text = "FAZY KSIĘŻYCA"
        '
        'lblFazy2
        '
        Me.lblFazy2.AutoSize = True
        Me.lblFazy2.BackColor = System.Drawing.Color.Transparent
        Me.lblFazy2.Font = New System.Drawing.Font("Arial", 12!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblFazy2.ForeColor = System.Drawing.Color.White
        Me.lblFazy2.Location = New System.Drawing.Point(420, 12)
        Me.lblFazy2.Name = "lblFazy2"
        Me.lblFazy2.TabIndex = 2
        Me.lblFazy2.Text = ""
        '
        'lblCopy
        '
        Me.lblCopy.AutoSize = True
        Me.lblCopy.BackColor = System.Drawing.Color.Transparent
        Me.lblCopy.Font = New System.Drawing.Font("Arial", 7!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblCopy.ForeColor = System.Drawing.Color.White
        Me.lblCopy.Location = New System.Drawing.Point(23, 618)
        Me.lblCopy.Name = "lblCopy"
        Me.lblCopy.TabIndex = 3
        Me.lblCopy.Text = ""
        '
        'frmFazy
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.BackgroundImage = My.Resources.Resources.niebo_blue
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(990, 640)
        Me.ControlBox = False
        Me.Controls.Add(Me.lblFazy1)
        Me.Controls.Add(Me.lblFazy2)
        Me.Controls.Add(Me.lblCopy)
        Me.Controls.Add(Me.dgvTabela)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.MaximizeBox = False
        Me.Name = "frmFazy"
        CType(Me.dgvTabela, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents dgvTabela As System.Windows.Forms.DataGridView
    Friend WithEvents colId1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colData1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colFaza As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colPozycja As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents lblFazy1 As System.Windows.Forms.Label
    Friend WithEvents lblFazy2 As System.Windows.Forms.Label
    Friend WithEvents lblCopy As System.Windows.Forms.Label
End Class
