<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmGwiazdy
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
        Me.dgvGwiazdy = New System.Windows.Forms.DataGridView()
        Me.colLp = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colGwiazda = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colGwiazdozbior = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colJasnosc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colRekt = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colDlug = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colDekl = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colKatGodz = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colAzymut = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colWysokosc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colRekt2000 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colDekl2000 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colRuchRekt = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colRuchDekl = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colPrecRekt = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colPrecDekl = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colDlug2000 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.lblAspekt = New System.Windows.Forms.Label()
        Me.lblData = New System.Windows.Forms.Label()
        Me.lblAyanamsa = New System.Windows.Forms.Label()
        Me.lblJD = New System.Windows.Forms.Label()
        CType(Me.dgvGwiazdy, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'dgvGwiazdy
        '
        Me.dgvGwiazdy.AllowUserToAddRows = False
        Me.dgvGwiazdy.AllowUserToDeleteRows = False
        Me.dgvGwiazdy.BackgroundColor = System.Drawing.SystemColors.Control
        Me.dgvGwiazdy.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvGwiazdy.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colLp, Me.colGwiazda, Me.colGwiazdozbior, Me.colJasnosc, Me.colRekt, Me.colDlug, Me.colDekl, Me.colKatGodz, Me.colAzymut, Me.colWysokosc, Me.colRekt2000, Me.colDekl2000, Me.colRuchRekt, Me.colRuchDekl, Me.colPrecRekt, Me.colPrecDekl, Me.colDlug2000})
        Me.dgvGwiazdy.Location = New System.Drawing.Point(10, 40)
        Me.dgvGwiazdy.Name = "dgvGwiazdy"
        Me.dgvGwiazdy.ReadOnly = True
        Me.dgvGwiazdy.RowHeadersVisible = False
        Me.dgvGwiazdy.Size = New System.Drawing.Size(970, 590)
        Me.dgvGwiazdy.TabIndex = 0
        '
        'colLp
        '
        Me.colLp.HeaderText = "lp"
        Me.colLp.Name = "colLp"
        Me.colLp.ReadOnly = True
        Me.colLp.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colLp.Width = 34
        '
        'colGwiazda
        '
        Me.colGwiazda.HeaderText = "gwiazda"
        Me.colGwiazda.Name = "colGwiazda"
        Me.colGwiazda.ReadOnly = True
        Me.colGwiazda.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colGwiazda.Width = 120
        '
        'colGwiazdozbior
        '
        Me.colGwiazdozbior.HeaderText = "gwiazdo- zbiór"
        Me.colGwiazdozbior.Name = "colGwiazdozbior"
        Me.colGwiazdozbior.ReadOnly = True
        Me.colGwiazdozbior.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colGwiazdozbior.Width = 50
        '
        'colJasnosc
        '
        Me.colJasnosc.HeaderText = "jasność"
        Me.colJasnosc.Name = "colJasnosc"
        Me.colJasnosc.ReadOnly = True
        Me.colJasnosc.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colJasnosc.Width = 60
        '
        'colRekt
        '
        Me.colRekt.HeaderText = "rektascensja"
        Me.colRekt.Name = "colRekt"
        Me.colRekt.ReadOnly = True
        Me.colRekt.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colRekt.Width = 80
        '
        'colDlug
        '
        Me.colDlug.HeaderText = "dług. eklipt."
        Me.colDlug.Name = "colDlug"
        Me.colDlug.ReadOnly = True
        Me.colDlug.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colDlug.Width = 74
        '
        'colDekl
        '
        Me.colDekl.HeaderText = "deklinacja"
        Me.colDekl.Name = "colDekl"
        Me.colDekl.ReadOnly = True
        Me.colDekl.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colDekl.Width = 74
        '
        'colKatGodz
        '
        Me.colKatGodz.HeaderText = "kąt godzinny"
        Me.colKatGodz.Name = "colKatGodz"
        Me.colKatGodz.ReadOnly = True
        Me.colKatGodz.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colKatGodz.Width = 70
        '
        'colAzymut
        '
        Me.colAzymut.HeaderText = "azymut"
        Me.colAzymut.Name = "colAzymut"
        Me.colAzymut.ReadOnly = True
        Me.colAzymut.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colAzymut.Width = 56
        '
        'colWysokosc
        '
        Me.colWysokosc.HeaderText = "wysokość"
        Me.colWysokosc.Name = "colWysokosc"
        Me.colWysokosc.ReadOnly = True
        Me.colWysokosc.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colWysokosc.Width = 64
        '
        'colRekt2000
        '
        Me.colRekt2000.HeaderText = "rektascensja J2000"
        Me.colRekt2000.Name = "colRekt2000"
        Me.colRekt2000.ReadOnly = True
        Me.colRekt2000.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colRekt2000.Width = 80
        '
        'colDekl2000
        '
        Me.colDekl2000.HeaderText = "deklinacja J2000"
        Me.colDekl2000.Name = "colDekl2000"
        Me.colDekl2000.ReadOnly = True
        Me.colDekl2000.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colDekl2000.Width = 74
        '
        'colRuchRekt
        '
        Me.colRuchRekt.HeaderText = "ruch własny rekt."
        Me.colRuchRekt.Name = "colRuchRekt"
        Me.colRuchRekt.ReadOnly = True
        Me.colRuchRekt.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colRuchRekt.Width = 50
        '
        'colRuchDekl
        '
        Me.colRuchDekl.HeaderText = "ruch własny dekl."
        Me.colRuchDekl.Name = "colRuchDekl"
        Me.colRuchDekl.ReadOnly = True
        Me.colRuchDekl.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colRuchDekl.Width = 50
        '
        'colPrecRekt
        '
        Me.colPrecRekt.HeaderText = "zmiana rekt."
        Me.colPrecRekt.Name = "colPrecRekt"
        Me.colPrecRekt.ReadOnly = True
        Me.colPrecRekt.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colPrecRekt.Width = 56
        '
        'colPrecDekl
        '
        Me.colPrecDekl.HeaderText = "zmiana dekl."
        Me.colPrecDekl.Name = "colPrecDekl"
        Me.colPrecDekl.ReadOnly = True
        Me.colPrecDekl.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colPrecDekl.Width = 56
        '
        'colDlug2000
        '
        Me.colDlug2000.HeaderText = "dług. eklipt. J2000"
        Me.colDlug2000.Name = "colDlug2000"
        Me.colDlug2000.ReadOnly = True
        Me.colDlug2000.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colDlug2000.Width = 74
        '
        'lblAspekt
        '
        Me.lblAspekt.AutoSize = True
        Me.lblAspekt.BackColor = System.Drawing.Color.Transparent
        Me.lblAspekt.Font = New System.Drawing.Font("Arial", 11!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblAspekt.ForeColor = System.Drawing.Color.White
        Me.lblAspekt.Location = New System.Drawing.Point(40, 12)
        Me.lblAspekt.Name = "lblAspekt"
        Me.lblAspekt.TabIndex = 1
        Me.lblAspekt.Text = "WSPÓŁRZĘDNE SFERYCZNE GWIAZD"
        '
        'lblData
        '
        Me.lblData.AutoSize = True
        Me.lblData.BackColor = System.Drawing.Color.Transparent
        Me.lblData.Font = New System.Drawing.Font("Arial", 11!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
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
        Me.lblAyanamsa.Location = New System.Drawing.Point(620, 14)
        Me.lblAyanamsa.Name = "lblAyanamsa"
        Me.lblAyanamsa.TabIndex = 3
        Me.lblAyanamsa.Text = ""
        '
        'lblJD
        '
        Me.lblJD.AutoSize = True
        Me.lblJD.BackColor = System.Drawing.Color.Transparent
        Me.lblJD.Font = New System.Drawing.Font("Arial", 10!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblJD.ForeColor = System.Drawing.Color.White
        Me.lblJD.Location = New System.Drawing.Point(780, 12)
        Me.lblJD.Name = "lblJD"
        Me.lblJD.TabIndex = 4
        Me.lblJD.Text = ""
        '
        'frmGwiazdy
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.BackgroundImage = My.Resources.Resources.niebo_blue
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(990, 640)
        Me.ControlBox = False
        Me.Controls.Add(Me.lblAspekt)
        Me.Controls.Add(Me.lblData)
        Me.Controls.Add(Me.lblAyanamsa)
        Me.Controls.Add(Me.lblJD)
        Me.Controls.Add(Me.dgvGwiazdy)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.MaximizeBox = False
        Me.Name = "frmGwiazdy"
        CType(Me.dgvGwiazdy, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents dgvGwiazdy As System.Windows.Forms.DataGridView
    Friend WithEvents colLp As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colGwiazda As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colGwiazdozbior As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colJasnosc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colRekt As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colDlug As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colDekl As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colKatGodz As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colAzymut As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colWysokosc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colRekt2000 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colDekl2000 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colRuchRekt As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colRuchDekl As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colPrecRekt As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colPrecDekl As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colDlug2000 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents lblAspekt As System.Windows.Forms.Label
    Friend WithEvents lblData As System.Windows.Forms.Label
    Friend WithEvents lblAyanamsa As System.Windows.Forms.Label
    Friend WithEvents lblJD As System.Windows.Forms.Label
End Class
