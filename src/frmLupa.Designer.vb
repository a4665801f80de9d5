Partial Class frmLupa
    Inherits System.Windows.Forms.Form

    Friend WithEvents mnuLinieTak As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuLinieBrak As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents imgPDF As System.Windows.Forms.ToolStripButton
    Friend WithEvents mnuObraz As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents colPlaneta1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colAspekt As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colPlaneta2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colOrb As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colRodzaj As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents lblTermy As System.Windows.Forms.Label

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.menuForm = New System.Windows.Forms.MenuStrip()
        Me.mnuLinie = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuLinieTak = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuLinieNie = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuLinieBrak = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAspekty = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuTabelkaTak = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuTabelkaNie = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuWybrane = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDruk = New System.Windows.Forms.ToolStripMenuItem()
        Me.imgDruk = New System.Windows.Forms.ToolStripButton()
        Me.imgPDF = New System.Windows.Forms.ToolStripButton()
        Me.mnuObraz = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCzas = New System.Windows.Forms.ToolStripMenuItem()
        Me.dgvTabela = New System.Windows.Forms.DataGridView()
        Me.colLp = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colPlaneta1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colAspekt = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colPlaneta2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colOrb = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colRodzaj = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.lblTermy = New System.Windows.Forms.Label()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument()
        Me.PrintPreviewDialog1 = New System.Windows.Forms.PrintPreviewDialog()
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.menuForm.SuspendLayout()
        CType(Me.dgvTabela, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'menuForm
        '
        Me.menuForm.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuLinie, Me.mnuAspekty, Me.mnuWybrane, Me.mnuDruk, Me.imgDruk, Me.imgPDF, Me.mnuObraz, Me.mnuCzas})
        Me.menuForm.Location = New System.Drawing.Point(0, 0)
        Me.menuForm.Name = "menuForm"
        Me.menuForm.Size = New System.Drawing.Size(1169, 24)
        Me.menuForm.TabIndex = 0
        '
        'mnuLinie
        '
        Me.mnuLinie.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuLinieTak, Me.mnuLinieNie, Me.mnuLinieBrak})
        Me.mnuLinie.Name = "mnuLinie"
        Me.mnuLinie.Size = New System.Drawing.Size(110, 20)
        Me.mnuLinie.Text = "Linie aspektów"
        '
        'mnuLinieTak
        '
        Me.mnuLinieTak.Name = "mnuLinieTak"
        Me.mnuLinieTak.Size = New System.Drawing.Size(180, 22)
        Me.mnuLinieTak.Text = "Wszystkie"
        '
        'mnuLinieNie
        '
        Me.mnuLinieNie.Name = "mnuLinieNie"
        Me.mnuLinieNie.Size = New System.Drawing.Size(180, 22)
        Me.mnuLinieNie.Text = "Wybrane"
        Me.mnuLinieNie.Enabled = False
        '
        'mnuLinieBrak
        '
        Me.mnuLinieBrak.Name = "mnuLinieBrak"
        Me.mnuLinieBrak.Size = New System.Drawing.Size(180, 22)
        Me.mnuLinieBrak.Text = "Brak"
        '
        'mnuAspekty
        '
        Me.mnuAspekty.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuTabelkaTak, Me.mnuTabelkaNie})
        Me.mnuAspekty.Name = "mnuAspekty"
        Me.mnuAspekty.Size = New System.Drawing.Size(110, 20)
        Me.mnuAspekty.Text = "Tabela aspektów"
        '
        'mnuTabelkaTak
        '
        Me.mnuTabelkaTak.Name = "mnuTabelkaTak"
        Me.mnuTabelkaTak.Size = New System.Drawing.Size(180, 22)
        Me.mnuTabelkaTak.Text = "Tak"
        '
        'mnuTabelkaNie
        '
        Me.mnuTabelkaNie.Name = "mnuTabelkaNie"
        Me.mnuTabelkaNie.Size = New System.Drawing.Size(180, 22)
        Me.mnuTabelkaNie.Text = "Nie"
        Me.mnuTabelkaNie.Enabled = False
        '
        'mnuWybrane
        '
        Me.mnuWybrane.Name = "mnuWybrane"
        Me.mnuWybrane.Size = New System.Drawing.Size(100, 20)
        Me.mnuWybrane.Text = "Do zestawienia"
        '
        'mnuDruk
        '
        Me.mnuDruk.Name = "mnuDruk"
        Me.mnuDruk.Size = New System.Drawing.Size(60, 20)
        Me.mnuDruk.Text = "Drukuj"
        '
        'imgDruk
        '
        Me.imgDruk.Name = "imgDruk"
        Me.imgDruk.Size = New System.Drawing.Size(80, 20)
        Me.imgDruk.Text = "Drukarka"
        Me.imgDruk.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        '
        'imgPDF
        '
        Me.imgPDF.Name = "imgPDF"
        Me.imgPDF.Size = New System.Drawing.Size(40, 20)
        Me.imgPDF.Text = "PDF"
        Me.imgPDF.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        '
        'mnuObraz
        '
        Me.mnuObraz.Name = "mnuObraz"
        Me.mnuObraz.Size = New System.Drawing.Size(60, 20)
        Me.mnuObraz.Text = "Obraz"
        '
        'mnuCzas
        '
        Me.mnuCzas.Name = "mnuCzas"
        Me.mnuCzas.Size = New System.Drawing.Size(120, 20)
        Me.mnuCzas.Text = "Czas :"
        Me.mnuCzas.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        '
        'dgvTabela
        '
        Me.dgvTabela.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colLp, Me.colPlaneta1, Me.colAspekt, Me.colPlaneta2, Me.colOrb, Me.colRodzaj})
        Me.dgvTabela.Location = New System.Drawing.Point(905, 193)
        Me.dgvTabela.Name = "dgvTabela"
        Me.dgvTabela.Size = New System.Drawing.Size(264, 618)
        Me.dgvTabela.TabIndex = 1
        Me.dgvTabela.AllowUserToAddRows = False
        Me.dgvTabela.AllowUserToDeleteRows = False
        Me.dgvTabela.AllowUserToResizeRows = False
        Me.dgvTabela.ReadOnly = True
        Me.dgvTabela.RowHeadersVisible = False
        Me.dgvTabela.BackgroundColor = System.Drawing.Color.White
        Me.dgvTabela.Visible = False
        '
        'colLp
        '
        Me.colLp.HeaderText = "Lp"
        Me.colLp.Name = "colLp"
        Me.colLp.Width = 34
        '
        'colPlaneta1
        '
        Me.colPlaneta1.HeaderText = "Pl."
        Me.colPlaneta1.Name = "colPlaneta1"
        Me.colPlaneta1.Width = 40
        '
        'colAspekt
        '
        Me.colAspekt.HeaderText = "Asp."
        Me.colAspekt.Name = "colAspekt"
        Me.colAspekt.Width = 40
        '
        'colPlaneta2
        '
        Me.colPlaneta2.HeaderText = "Pl."
        Me.colPlaneta2.Name = "colPlaneta2"
        Me.colPlaneta2.Width = 40
        '
        'colOrb
        '
        Me.colOrb.HeaderText = "Orb"
        Me.colOrb.Name = "colOrb"
        Me.colOrb.Width = 60
        '
        'colRodzaj
        '
        Me.colRodzaj.HeaderText = "S/A"
        Me.colRodzaj.Name = "colRodzaj"
        Me.colRodzaj.Width = 40
        '
        'lblTermy
        '
        Me.lblTermy.Location = New System.Drawing.Point(8, 30)
        Me.lblTermy.Name = "lblTermy"
        Me.lblTermy.Size = New System.Drawing.Size(300, 16)
        Me.lblTermy.TabIndex = 2
        Me.lblTermy.Text = ""
        Me.lblTermy.AutoSize = True
        Me.lblTermy.BackColor = System.Drawing.Color.Transparent
        '
        'Timer1
        '
        Me.Timer1.Interval = 1000
        '
        'ToolTip1
        '
        '
        'PrintDocument1
        '
        '
        'PrintPreviewDialog1
        '
        '
        'PrintDialog1
        '
        Me.PrintDialog1.UseEXDialog = True
        '
        'SaveFileDialog1
        '
        '
        'frmLupa
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(1169, 827)
        Me.Controls.Add(Me.menuForm)
        Me.Controls.Add(Me.dgvTabela)
        Me.Controls.Add(Me.lblTermy)
        Me.BackColor = System.Drawing.Color.White
        Me.MainMenuStrip = Me.menuForm
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.SetStyle(System.Windows.Forms.ControlStyles.OptimizedDoubleBuffer Or System.Windows.Forms.ControlStyles.AllPaintingInWmPaint Or System.Windows.Forms.ControlStyles.ResizeRedraw, True)
        Me.Name = "frmLupa"
        Me.Text = "ASTROLOG 5.0 DEMO      LUPA"
        Me.menuForm.ResumeLayout(False)
        Me.menuForm.PerformLayout()
        CType(Me.dgvTabela, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
