<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmOptimum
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
        Me.dgvOkresy = New System.Windows.Forms.DataGridView()
        Me.colLp = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colPoczatek = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colKoniec = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colDlugosc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.lblTytul = New System.Windows.Forms.Label()
        Me.lblCzas = New System.Windows.Forms.Label()
        Me.cmdHoroskop = New System.Windows.Forms.Button()
        Me.txtCzas = New System.Windows.Forms.DateTimePicker()
        CType(Me.dgvOkresy, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'dgvOkresy
        '
        Me.dgvOkresy.AllowUserToAddRows = False
        Me.dgvOkresy.AllowUserToDeleteRows = False
        Me.dgvOkresy.BackgroundColor = System.Drawing.SystemColors.Control
        Me.dgvOkresy.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvOkresy.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colLp, Me.colPoczatek, Me.colKoniec, Me.colDlugosc})
        Me.dgvOkresy.Location = New System.Drawing.Point(20, 32)
        Me.dgvOkresy.Name = "dgvOkresy"
        Me.dgvOkresy.ReadOnly = True
        Me.dgvOkresy.RowHeadersVisible = False
        Me.dgvOkresy.Size = New System.Drawing.Size(500, 470)
        '
        'colLp
        '
        Me.colLp.HeaderText = "lp"
        Me.colLp.Name = "colLp"
        Me.colLp.ReadOnly = True
        Me.colLp.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colLp.Width = 40
        '
        'colPoczatek
        '
        Me.colPoczatek.HeaderText = "początek"
        Me.colPoczatek.Name = "colPoczatek"
        Me.colPoczatek.ReadOnly = True
        Me.colPoczatek.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colPoczatek.Width = 160
        '
        'colKoniec
        '
        Me.colKoniec.HeaderText = "koniec"
        Me.colKoniec.Name = "colKoniec"
        Me.colKoniec.ReadOnly = True
        Me.colKoniec.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colKoniec.Width = 160
        '
        'colDlugosc
        '
        Me.colDlugosc.HeaderText = "długość"
        Me.colDlugosc.Name = "colDlugosc"
        Me.colDlugosc.ReadOnly = True
        Me.colDlugosc.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colDlugosc.Width = 120
        '
        'lblTytul
        '
        Me.lblTytul.AutoSize = True
        Me.lblTytul.BackColor = System.Drawing.Color.Transparent
        Me.lblTytul.ForeColor = System.Drawing.Color.White
        Me.lblTytul.Location = New System.Drawing.Point(20, 8)
        Me.lblTytul.Name = "lblTytul"
        Me.lblTytul.Text = "WYBÓR OPTYMALNEJ DATY I CZASU"
        '
        'lblCzas
        '
        Me.lblCzas.AutoSize = True
        Me.lblCzas.BackColor = System.Drawing.Color.Transparent
        Me.lblCzas.ForeColor = System.Drawing.Color.White
        Me.lblCzas.Location = New System.Drawing.Point(20, 520)
        Me.lblCzas.Name = "lblCzas"
        Me.lblCzas.Text = "czas (GMT)"
        '
        'cmdHoroskop
        '
        Me.cmdHoroskop.BackColor = System.Drawing.SystemColors.Control
        Me.cmdHoroskop.Location = New System.Drawing.Point(340, 515)
        Me.cmdHoroskop.Name = "cmdHoroskop"
        Me.cmdHoroskop.Size = New System.Drawing.Size(140, 30)
        Me.cmdHoroskop.Text = "Horoskop"
        '
        'txtCzas
        '
        Me.txtCzas.CustomFormat = "dd.MM.yyyy HH:mm"
        Me.txtCzas.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.txtCzas.Location = New System.Drawing.Point(120, 518)
        Me.txtCzas.Size = New System.Drawing.Size(180, 22)
        Me.txtCzas.Name = "txtCzas"
        '
        'frmOptimum
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(990, 600)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.dgvOkresy, Me.lblTytul, Me.lblCzas, Me.cmdHoroskop, Me.txtCzas})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Name = "frmOptimum"
        Me.Text = "Wybór optymalnej daty"
        CType(Me.dgvOkresy, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents dgvOkresy As System.Windows.Forms.DataGridView
    Friend WithEvents colLp As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colPoczatek As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colKoniec As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colDlugosc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents lblTytul As System.Windows.Forms.Label
    Friend WithEvents lblCzas As System.Windows.Forms.Label
    Friend WithEvents cmdHoroskop As System.Windows.Forms.Button
    Friend WithEvents txtCzas As System.Windows.Forms.DateTimePicker
End Class
