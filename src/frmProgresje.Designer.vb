Partial Class frmProgresje
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmProgresje))
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.dgvTabela = New System.Windows.Forms.DataGridView()
        Me.fraPlanety = New System.Windows.Forms.GroupBox()
        Me.chkPlaneta19 = New System.Windows.Forms.CheckBox()
        Me.chkPlaneta18 = New System.Windows.Forms.CheckBox()
        Me.chkPlaneta0 = New System.Windows.Forms.CheckBox()
        Me.cmdOdznacz = New System.Windows.Forms.Button()
        Me.cmdZaznacz = New System.Windows.Forms.Button()
        Me.cmdCiezkie = New System.Windows.Forms.Button()
        Me.cmdLekkie = New System.Windows.Forms.Button()
        Me.chkPlaneta16 = New System.Windows.Forms.CheckBox()
        Me.chkPlaneta11 = New System.Windows.Forms.CheckBox()
        Me.chkPlaneta10 = New System.Windows.Forms.CheckBox()
        Me.chkPlaneta9 = New System.Windows.Forms.CheckBox()
        Me.chkPlaneta8 = New System.Windows.Forms.CheckBox()
        Me.chkPlaneta7 = New System.Windows.Forms.CheckBox()
        Me.chkPlaneta6 = New System.Windows.Forms.CheckBox()
        Me.chkPlaneta15 = New System.Windows.Forms.CheckBox()
        Me.chkPlaneta14 = New System.Windows.Forms.CheckBox()
        Me.chkPlaneta5 = New System.Windows.Forms.CheckBox()
        Me.chkPlaneta4 = New System.Windows.Forms.CheckBox()
        Me.chkPlaneta3 = New System.Windows.Forms.CheckBox()
        Me.chkPlaneta2 = New System.Windows.Forms.CheckBox()
        Me.chkPlaneta1 = New System.Windows.Forms.CheckBox()
        Me.fraZakres = New System.Windows.Forms.GroupBox()
        Me.txtDataK = New System.Windows.Forms.NumericUpDown()
        Me.txtDataP = New System.Windows.Forms.NumericUpDown()
        Me.lblDo = New System.Windows.Forms.Label()
        Me.lblOd = New System.Windows.Forms.Label()
        Me.lblCopy = New System.Windows.Forms.Label()
        Me.picLogo = New System.Windows.Forms.PictureBox()
        Me.lblProgresje = New System.Windows.Forms.Label()
        Me.lblOsoba = New System.Windows.Forms.Label()
        Me.lblDomy = New System.Windows.Forms.Label()
        Me.fraAspekty = New System.Windows.Forms.GroupBox()
        Me.optNegatywny = New System.Windows.Forms.RadioButton()
        Me.optDowolny = New System.Windows.Forms.RadioButton()
        Me.chkKierunekMinus = New System.Windows.Forms.CheckBox()
        Me.chkKierunekPlus = New System.Windows.Forms.CheckBox()
        Me.optKoniunkcja = New System.Windows.Forms.RadioButton()
        Me.optPolsekstyl = New System.Windows.Forms.RadioButton()
        Me.optSekstyl = New System.Windows.Forms.RadioButton()
        Me.optKwadratura = New System.Windows.Forms.RadioButton()
        Me.optTrygon = New System.Windows.Forms.RadioButton()
        Me.optKwinkunks = New System.Windows.Forms.RadioButton()
        Me.optOpozycja = New System.Windows.Forms.RadioButton()
        Me.optPozytywny = New System.Windows.Forms.RadioButton()
        Me.lblPlanety = New System.Windows.Forms.Label()
        Me.lblCzas = New System.Windows.Forms.Label()
        Me.lblData = New System.Windows.Forms.Label()
        Me.cmdOk = New System.Windows.Forms.Button()
        Me.colLp = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colData = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colAspekt1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colAspekt2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colAspekt3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.dgvTabela, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fraPlanety.SuspendLayout()
        Me.fraZakres.SuspendLayout()
        CType(Me.txtDataK, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDataP, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fraAspekty.SuspendLayout()
        Me.SuspendLayout()
        '
        'dgvTabela
        '
        Me.dgvTabela.AllowUserToAddRows = False
        Me.dgvTabela.AllowUserToDeleteRows = False
        Me.dgvTabela.AllowUserToOrderColumns = True
        Me.dgvTabela.BackgroundColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvTabela.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvTabela.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvTabela.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colLp, Me.colData, Me.colAspekt1, Me.colAspekt2, Me.colAspekt3})
        Me.dgvTabela.Location = New System.Drawing.Point(316, 60)
        Me.dgvTabela.Name = "dgvTabela"
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvTabela.RowHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.dgvTabela.RowHeadersVisible = False
        Me.dgvTabela.RowHeadersWidth = 4
        Me.dgvTabela.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.dgvTabela.Size = New System.Drawing.Size(649, 555)
        Me.dgvTabela.TabIndex = 3
        '
        'fraPlanety
        '
        Me.fraPlanety.BackColor = System.Drawing.Color.Transparent
        Me.fraPlanety.Controls.Add(Me.chkPlaneta19)
        Me.fraPlanety.Controls.Add(Me.chkPlaneta18)
        Me.fraPlanety.Controls.Add(Me.chkPlaneta0)
        Me.fraPlanety.Controls.Add(Me.cmdOdznacz)
        Me.fraPlanety.Controls.Add(Me.cmdZaznacz)
        Me.fraPlanety.Controls.Add(Me.cmdCiezkie)
        Me.fraPlanety.Controls.Add(Me.cmdLekkie)
        Me.fraPlanety.Controls.Add(Me.chkPlaneta16)
        Me.fraPlanety.Controls.Add(Me.chkPlaneta11)
        Me.fraPlanety.Controls.Add(Me.chkPlaneta10)
        Me.fraPlanety.Controls.Add(Me.chkPlaneta9)
        Me.fraPlanety.Controls.Add(Me.chkPlaneta8)
        Me.fraPlanety.Controls.Add(Me.chkPlaneta7)
        Me.fraPlanety.Controls.Add(Me.chkPlaneta6)
        Me.fraPlanety.Controls.Add(Me.chkPlaneta15)
        Me.fraPlanety.Controls.Add(Me.chkPlaneta14)
        Me.fraPlanety.Controls.Add(Me.chkPlaneta5)
        Me.fraPlanety.Controls.Add(Me.chkPlaneta4)
        Me.fraPlanety.Controls.Add(Me.chkPlaneta3)
        Me.fraPlanety.Controls.Add(Me.chkPlaneta2)
        Me.fraPlanety.Controls.Add(Me.chkPlaneta1)
        Me.fraPlanety.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.fraPlanety.ForeColor = System.Drawing.Color.White
        Me.fraPlanety.Location = New System.Drawing.Point(26, 272)
        Me.fraPlanety.Margin = New System.Windows.Forms.Padding(4)
        Me.fraPlanety.Name = "fraPlanety"
        Me.fraPlanety.Padding = New System.Windows.Forms.Padding(4)
        Me.fraPlanety.Size = New System.Drawing.Size(268, 307)
        Me.fraPlanety.TabIndex = 4
        Me.fraPlanety.TabStop = False
        Me.fraPlanety.Text = "Planety progresywne"
        '
        'chkPlaneta19
        '
        Me.chkPlaneta19.AutoSize = True
        Me.chkPlaneta19.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.chkPlaneta19.Location = New System.Drawing.Point(29, 230)
        Me.chkPlaneta19.Name = "chkPlaneta19"
        Me.chkPlaneta19.Size = New System.Drawing.Size(141, 22)
        Me.chkPlaneta19.TabIndex = 28
        Me.chkPlaneta19.Text = "Punkt Szczęścia"
        Me.chkPlaneta19.UseVisualStyleBackColor = True
        '
        'chkPlaneta18
        '
        Me.chkPlaneta18.AutoSize = True
        Me.chkPlaneta18.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.chkPlaneta18.Location = New System.Drawing.Point(97, 208)
        Me.chkPlaneta18.Name = "chkPlaneta18"
        Me.chkPlaneta18.Size = New System.Drawing.Size(71, 22)
        Me.chkPlaneta18.TabIndex = 27
        Me.chkPlaneta18.Text = "Vertex"
        Me.chkPlaneta18.UseVisualStyleBackColor = True
        '
        'chkPlaneta0
        '
        Me.chkPlaneta0.AutoSize = True
        Me.chkPlaneta0.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.chkPlaneta0.Location = New System.Drawing.Point(29, 30)
        Me.chkPlaneta0.Name = "chkPlaneta0"
        Me.chkPlaneta0.Size = New System.Drawing.Size(75, 22)
        Me.chkPlaneta0.TabIndex = 0
        Me.chkPlaneta0.Text = "Słońce"
        Me.chkPlaneta0.UseVisualStyleBackColor = True
        '
        'cmdOdznacz
        '
        Me.cmdOdznacz.BackColor = System.Drawing.SystemColors.Control
        Me.cmdOdznacz.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdOdznacz.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cmdOdznacz.ForeColor = System.Drawing.Color.Black
        Me.cmdOdznacz.Location = New System.Drawing.Point(183, 212)
        Me.cmdOdznacz.Name = "cmdOdznacz"
        Me.cmdOdznacz.Size = New System.Drawing.Size(78, 40)
        Me.cmdOdznacz.TabIndex = 26
        Me.cmdOdznacz.Text = "Odznacz wszystkie"
        Me.cmdOdznacz.UseVisualStyleBackColor = False
        '
        'cmdZaznacz
        '
        Me.cmdZaznacz.BackColor = System.Drawing.SystemColors.Control
        Me.cmdZaznacz.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdZaznacz.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cmdZaznacz.ForeColor = System.Drawing.Color.Black
        Me.cmdZaznacz.Location = New System.Drawing.Point(181, 258)
        Me.cmdZaznacz.Name = "cmdZaznacz"
        Me.cmdZaznacz.Size = New System.Drawing.Size(78, 40)
        Me.cmdZaznacz.TabIndex = 25
        Me.cmdZaznacz.Text = "Zaznacz wszystkie"
        Me.cmdZaznacz.UseVisualStyleBackColor = False
        '
        'cmdCiezkie
        '
        Me.cmdCiezkie.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCiezkie.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdCiezkie.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cmdCiezkie.ForeColor = System.Drawing.Color.Black
        Me.cmdCiezkie.Location = New System.Drawing.Point(97, 258)
        Me.cmdCiezkie.Name = "cmdCiezkie"
        Me.cmdCiezkie.Size = New System.Drawing.Size(78, 40)
        Me.cmdCiezkie.TabIndex = 24
        Me.cmdCiezkie.Text = "Zaznacz ciężkie"
        Me.cmdCiezkie.UseVisualStyleBackColor = False
        '
        'cmdLekkie
        '
        Me.cmdLekkie.BackColor = System.Drawing.SystemColors.Control
        Me.cmdLekkie.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdLekkie.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cmdLekkie.ForeColor = System.Drawing.Color.Black
        Me.cmdLekkie.Location = New System.Drawing.Point(13, 258)
        Me.cmdLekkie.Name = "cmdLekkie"
        Me.cmdLekkie.Size = New System.Drawing.Size(78, 40)
        Me.cmdLekkie.TabIndex = 23
        Me.cmdLekkie.Text = "Zaznacz lekkie"
        Me.cmdLekkie.UseVisualStyleBackColor = False
        '
        'chkPlaneta16
        '
        Me.chkPlaneta16.AutoSize = True
        Me.chkPlaneta16.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.chkPlaneta16.Location = New System.Drawing.Point(135, 180)
        Me.chkPlaneta16.Name = "chkPlaneta16"
        Me.chkPlaneta16.Size = New System.Drawing.Size(73, 22)
        Me.chkPlaneta16.TabIndex = 20
        Me.chkPlaneta16.Text = "Chiron"
        Me.chkPlaneta16.UseVisualStyleBackColor = True
        '
        'chkPlaneta11
        '
        Me.chkPlaneta11.AutoSize = True
        Me.chkPlaneta11.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.chkPlaneta11.Location = New System.Drawing.Point(135, 155)
        Me.chkPlaneta11.Name = "chkPlaneta11"
        Me.chkPlaneta11.Size = New System.Drawing.Size(55, 22)
        Me.chkPlaneta11.TabIndex = 19
        Me.chkPlaneta11.Text = "Eris"
        Me.chkPlaneta11.UseVisualStyleBackColor = True
        '
        'chkPlaneta10
        '
        Me.chkPlaneta10.AutoSize = True
        Me.chkPlaneta10.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.chkPlaneta10.Location = New System.Drawing.Point(135, 130)
        Me.chkPlaneta10.Name = "chkPlaneta10"
        Me.chkPlaneta10.Size = New System.Drawing.Size(70, 22)
        Me.chkPlaneta10.TabIndex = 18
        Me.chkPlaneta10.Text = "Pluton"
        Me.chkPlaneta10.UseVisualStyleBackColor = True
        '
        'chkPlaneta9
        '
        Me.chkPlaneta9.AutoSize = True
        Me.chkPlaneta9.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.chkPlaneta9.Location = New System.Drawing.Point(135, 105)
        Me.chkPlaneta9.Name = "chkPlaneta9"
        Me.chkPlaneta9.Size = New System.Drawing.Size(76, 22)
        Me.chkPlaneta9.TabIndex = 17
        Me.chkPlaneta9.Text = "Neptun"
        Me.chkPlaneta9.UseVisualStyleBackColor = True
        '
        'chkPlaneta8
        '
        Me.chkPlaneta8.AutoSize = True
        Me.chkPlaneta8.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.chkPlaneta8.Location = New System.Drawing.Point(135, 80)
        Me.chkPlaneta8.Name = "chkPlaneta8"
        Me.chkPlaneta8.Size = New System.Drawing.Size(60, 22)
        Me.chkPlaneta8.TabIndex = 16
        Me.chkPlaneta8.Text = "Uran"
        Me.chkPlaneta8.UseVisualStyleBackColor = True
        '
        'chkPlaneta7
        '
        Me.chkPlaneta7.AutoSize = True
        Me.chkPlaneta7.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.chkPlaneta7.Location = New System.Drawing.Point(135, 55)
        Me.chkPlaneta7.Name = "chkPlaneta7"
        Me.chkPlaneta7.Size = New System.Drawing.Size(72, 22)
        Me.chkPlaneta7.TabIndex = 15
        Me.chkPlaneta7.Text = "Saturn"
        Me.chkPlaneta7.UseVisualStyleBackColor = True
        '
        'chkPlaneta6
        '
        Me.chkPlaneta6.AutoSize = True
        Me.chkPlaneta6.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.chkPlaneta6.Location = New System.Drawing.Point(135, 30)
        Me.chkPlaneta6.Name = "chkPlaneta6"
        Me.chkPlaneta6.Size = New System.Drawing.Size(74, 22)
        Me.chkPlaneta6.TabIndex = 14
        Me.chkPlaneta6.Text = "Jowisz"
        Me.chkPlaneta6.UseVisualStyleBackColor = True
        '
        'chkPlaneta15
        '
        Me.chkPlaneta15.AutoSize = True
        Me.chkPlaneta15.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.chkPlaneta15.Location = New System.Drawing.Point(29, 205)
        Me.chkPlaneta15.Name = "chkPlaneta15"
        Me.chkPlaneta15.Size = New System.Drawing.Size(59, 22)
        Me.chkPlaneta15.TabIndex = 7
        Me.chkPlaneta15.Text = "Lilith"
        Me.chkPlaneta15.UseVisualStyleBackColor = True
        '
        'chkPlaneta14
        '
        Me.chkPlaneta14.AutoSize = True
        Me.chkPlaneta14.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.chkPlaneta14.Location = New System.Drawing.Point(29, 180)
        Me.chkPlaneta14.Name = "chkPlaneta14"
        Me.chkPlaneta14.Size = New System.Drawing.Size(96, 22)
        Me.chkPlaneta14.TabIndex = 6
        Me.chkPlaneta14.Text = "Węzeł Płn"
        Me.chkPlaneta14.UseVisualStyleBackColor = True
        '
        'chkPlaneta5
        '
        Me.chkPlaneta5.AutoSize = True
        Me.chkPlaneta5.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.chkPlaneta5.Location = New System.Drawing.Point(29, 155)
        Me.chkPlaneta5.Name = "chkPlaneta5"
        Me.chkPlaneta5.Size = New System.Drawing.Size(70, 22)
        Me.chkPlaneta5.TabIndex = 5
        Me.chkPlaneta5.Text = "Ceres"
        Me.chkPlaneta5.UseVisualStyleBackColor = True
        '
        'chkPlaneta4
        '
        Me.chkPlaneta4.AutoSize = True
        Me.chkPlaneta4.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.chkPlaneta4.Location = New System.Drawing.Point(29, 130)
        Me.chkPlaneta4.Name = "chkPlaneta4"
        Me.chkPlaneta4.Size = New System.Drawing.Size(62, 22)
        Me.chkPlaneta4.TabIndex = 4
        Me.chkPlaneta4.Text = "Mars"
        Me.chkPlaneta4.UseVisualStyleBackColor = True
        '
        'chkPlaneta3
        '
        Me.chkPlaneta3.AutoSize = True
        Me.chkPlaneta3.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.chkPlaneta3.Location = New System.Drawing.Point(28, 105)
        Me.chkPlaneta3.Name = "chkPlaneta3"
        Me.chkPlaneta3.Size = New System.Drawing.Size(75, 22)
        Me.chkPlaneta3.TabIndex = 3
        Me.chkPlaneta3.Text = "Wenus"
        Me.chkPlaneta3.UseVisualStyleBackColor = True
        '
        'chkPlaneta2
        '
        Me.chkPlaneta2.AutoSize = True
        Me.chkPlaneta2.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.chkPlaneta2.Location = New System.Drawing.Point(28, 80)
        Me.chkPlaneta2.Name = "chkPlaneta2"
        Me.chkPlaneta2.Size = New System.Drawing.Size(82, 22)
        Me.chkPlaneta2.TabIndex = 2
        Me.chkPlaneta2.Text = "Merkury"
        Me.chkPlaneta2.UseVisualStyleBackColor = True
        '
        'chkPlaneta1
        '
        Me.chkPlaneta1.AutoSize = True
        Me.chkPlaneta1.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.chkPlaneta1.Location = New System.Drawing.Point(29, 55)
        Me.chkPlaneta1.Name = "chkPlaneta1"
        Me.chkPlaneta1.Size = New System.Drawing.Size(81, 22)
        Me.chkPlaneta1.TabIndex = 1
        Me.chkPlaneta1.Text = "Księżyc"
        Me.chkPlaneta1.UseVisualStyleBackColor = True
        '
        'fraZakres
        '
        Me.fraZakres.BackColor = System.Drawing.Color.Transparent
        Me.fraZakres.Controls.Add(Me.txtDataK)
        Me.fraZakres.Controls.Add(Me.txtDataP)
        Me.fraZakres.Controls.Add(Me.lblDo)
        Me.fraZakres.Controls.Add(Me.lblOd)
        Me.fraZakres.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.fraZakres.ForeColor = System.Drawing.Color.White
        Me.fraZakres.Location = New System.Drawing.Point(24, 51)
        Me.fraZakres.Name = "fraZakres"
        Me.fraZakres.Size = New System.Drawing.Size(268, 82)
        Me.fraZakres.TabIndex = 101
        Me.fraZakres.TabStop = False
        Me.fraZakres.Text = "Zakres lat"
        '
        'txtDataK
        '
        Me.txtDataK.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtDataK.Location = New System.Drawing.Point(170, 37)
        Me.txtDataK.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.txtDataK.Minimum = New Decimal(New Integer() {9999, 0, 0, -2147483648})
        Me.txtDataK.Name = "txtDataK"
        Me.txtDataK.Size = New System.Drawing.Size(80, 29)
        Me.txtDataK.TabIndex = 12
        Me.txtDataK.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtDataK.Value = New Decimal(New Integer() {2015, 0, 0, 0})
        '
        'txtDataP
        '
        Me.txtDataP.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtDataP.Location = New System.Drawing.Point(52, 37)
        Me.txtDataP.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.txtDataP.Minimum = New Decimal(New Integer() {9999, 0, 0, -2147483648})
        Me.txtDataP.Name = "txtDataP"
        Me.txtDataP.Size = New System.Drawing.Size(80, 29)
        Me.txtDataP.TabIndex = 10
        Me.txtDataP.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtDataP.Value = New Decimal(New Integer() {2015, 0, 0, 0})
        '
        'lblDo
        '
        Me.lblDo.AutoSize = True
        Me.lblDo.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblDo.Location = New System.Drawing.Point(138, 42)
        Me.lblDo.Name = "lblDo"
        Me.lblDo.Size = New System.Drawing.Size(30, 18)
        Me.lblDo.TabIndex = 11
        Me.lblDo.Text = "do:"
        '
        'lblOd
        '
        Me.lblOd.AutoSize = True
        Me.lblOd.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblOd.Location = New System.Drawing.Point(19, 42)
        Me.lblOd.Name = "lblOd"
        Me.lblOd.Size = New System.Drawing.Size(30, 18)
        Me.lblOd.TabIndex = 10
        Me.lblOd.Text = "od:"
        '
        'lblCopy
        '
        Me.lblCopy.AutoSize = True
        Me.lblCopy.BackColor = System.Drawing.Color.Transparent
        Me.lblCopy.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblCopy.ForeColor = System.Drawing.Color.White
        Me.lblCopy.Location = New System.Drawing.Point(23, 618)
        Me.lblCopy.Name = "lblCopy"
        Me.lblCopy.Size = New System.Drawing.Size(447, 15)
        Me.lblCopy.TabIndex = 235
        Me.lblCopy.Text = "Copyright © 1989-2025 Adam Nowak && Piotr Kowalski, www.vendor.example"
        '
        'picLogo
        '
        Me.picLogo.BackColor = System.Drawing.Color.Transparent
        Me.picLogo.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.picLogo.Image = CType(resources.GetObject("picLogo.Image"), System.Drawing.Image)
        Me.picLogo.Location = New System.Drawing.Point(21, 4)
        Me.picLogo.Name = "picLogo"
        Me.picLogo.Size = New System.Drawing.Size(34, 30)
        Me.picLogo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picLogo.TabIndex = 238
        Me.picLogo.TabStop = False
        '
        'lblProgresje
        '
        Me.lblProgresje.AutoSize = True
        Me.lblProgresje.BackColor = System.Drawing.Color.Transparent
        Me.lblProgresje.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblProgresje.ForeColor = System.Drawing.Color.White
        Me.lblProgresje.Location = New System.Drawing.Point(66, 7)
        Me.lblProgresje.Name = "lblProgresje"
        Me.lblProgresje.Size = New System.Drawing.Size(397, 24)
        Me.lblProgresje.TabIndex = 237
        Me.lblProgresje.Text = "PROGRESJE PRYMARNE ZODIAKALNE"
        '
        'lblOsoba
        '
        Me.lblOsoba.AutoSize = True
        Me.lblOsoba.BackColor = System.Drawing.Color.Transparent
        Me.lblOsoba.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblOsoba.ForeColor = System.Drawing.Color.White
        Me.lblOsoba.Location = New System.Drawing.Point(22, 30)
        Me.lblOsoba.Name = "lblOsoba"
        Me.lblOsoba.Size = New System.Drawing.Size(287, 22)
        Me.lblOsoba.TabIndex = 239
        Me.lblOsoba.Text = "Imię Nazwisko data miejscowość"
        '
        'lblDomy
        '
        Me.lblDomy.AutoSize = True
        Me.lblDomy.BackColor = System.Drawing.Color.Transparent
        Me.lblDomy.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblDomy.ForeColor = System.Drawing.Color.White
        Me.lblDomy.Location = New System.Drawing.Point(695, 30)
        Me.lblDomy.Name = "lblDomy"
        Me.lblDomy.Size = New System.Drawing.Size(237, 24)
        Me.lblDomy.TabIndex = 240
        Me.lblDomy.Text = "System domów Placidus"
        '
        'fraAspekty
        '
        Me.fraAspekty.BackColor = System.Drawing.Color.Transparent
        Me.fraAspekty.Controls.Add(Me.optNegatywny)
        Me.fraAspekty.Controls.Add(Me.optDowolny)
        Me.fraAspekty.Controls.Add(Me.chkKierunekMinus)
        Me.fraAspekty.Controls.Add(Me.chkKierunekPlus)
        Me.fraAspekty.Controls.Add(Me.optKoniunkcja)
        Me.fraAspekty.Controls.Add(Me.optPolsekstyl)
        Me.fraAspekty.Controls.Add(Me.optSekstyl)
        Me.fraAspekty.Controls.Add(Me.optKwadratura)
        Me.fraAspekty.Controls.Add(Me.optTrygon)
        Me.fraAspekty.Controls.Add(Me.optKwinkunks)
        Me.fraAspekty.Controls.Add(Me.optOpozycja)
        Me.fraAspekty.Controls.Add(Me.optPozytywny)
        Me.fraAspekty.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.fraAspekty.ForeColor = System.Drawing.Color.White
        Me.fraAspekty.Location = New System.Drawing.Point(26, 139)
        Me.fraAspekty.Name = "fraAspekty"
        Me.fraAspekty.Size = New System.Drawing.Size(268, 126)
        Me.fraAspekty.TabIndex = 241
        Me.fraAspekty.TabStop = False
        Me.fraAspekty.Text = "Analizowane aspekty"
        '
        'optNegatywny
        '
        Me.optNegatywny.AutoSize = True
        Me.optNegatywny.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.optNegatywny.ForeColor = System.Drawing.Color.Red
        Me.optNegatywny.Location = New System.Drawing.Point(164, 60)
        Me.optNegatywny.Name = "optNegatywny"
        Me.optNegatywny.Size = New System.Drawing.Size(103, 22)
        Me.optNegatywny.TabIndex = 225
        Me.optNegatywny.Text = "nieharmon."
        Me.optNegatywny.UseVisualStyleBackColor = True
        '
        'optDowolny
        '
        Me.optDowolny.AutoSize = True
        Me.optDowolny.Checked = True
        Me.optDowolny.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.optDowolny.ForeColor = System.Drawing.Color.White
        Me.optDowolny.Location = New System.Drawing.Point(164, 32)
        Me.optDowolny.Name = "optDowolny"
        Me.optDowolny.Size = New System.Drawing.Size(92, 22)
        Me.optDowolny.TabIndex = 223
        Me.optDowolny.TabStop = True
        Me.optDowolny.Text = "wszystkie"
        Me.optDowolny.UseVisualStyleBackColor = True
        '
        'chkKierunekMinus
        '
        Me.chkKierunekMinus.Checked = True
        Me.chkKierunekMinus.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkKierunekMinus.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.chkKierunekMinus.Location = New System.Drawing.Point(117, 23)
        Me.chkKierunekMinus.Name = "chkKierunekMinus"
        Me.chkKierunekMinus.Size = New System.Drawing.Size(60, 43)
        Me.chkKierunekMinus.TabIndex = 229
        Me.chkKierunekMinus.Text = "łuk ujem."
        Me.chkKierunekMinus.UseVisualStyleBackColor = True
        '
        'chkKierunekPlus
        '
        Me.chkKierunekPlus.Checked = True
        Me.chkKierunekPlus.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkKierunekPlus.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.chkKierunekPlus.Location = New System.Drawing.Point(70, 23)
        Me.chkKierunekPlus.Name = "chkKierunekPlus"
        Me.chkKierunekPlus.Size = New System.Drawing.Size(55, 43)
        Me.chkKierunekPlus.TabIndex = 228
        Me.chkKierunekPlus.Text = "łuk dod."
        Me.chkKierunekPlus.UseVisualStyleBackColor = True
        '
        'optKoniunkcja
        '
        Me.optKoniunkcja.AutoSize = True
        Me.optKoniunkcja.Font = New System.Drawing.Font("Astrolog1", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optKoniunkcja.ForeColor = System.Drawing.Color.Yellow
        Me.optKoniunkcja.Location = New System.Drawing.Point(23, 28)
        Me.optKoniunkcja.Name = "optKoniunkcja"
        Me.optKoniunkcja.Size = New System.Drawing.Size(41, 25)
        Me.optKoniunkcja.TabIndex = 227
        Me.optKoniunkcja.Text = "C"
        Me.optKoniunkcja.UseVisualStyleBackColor = True
        '
        'optPolsekstyl
        '
        Me.optPolsekstyl.AutoSize = True
        Me.optPolsekstyl.Font = New System.Drawing.Font("Astrolog1", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optPolsekstyl.ForeColor = System.Drawing.Color.Lime
        Me.optPolsekstyl.Location = New System.Drawing.Point(23, 88)
        Me.optPolsekstyl.Name = "optPolsekstyl"
        Me.optPolsekstyl.Size = New System.Drawing.Size(41, 25)
        Me.optPolsekstyl.TabIndex = 226
        Me.optPolsekstyl.Text = "D"
        Me.optPolsekstyl.UseVisualStyleBackColor = True
        '
        'optSekstyl
        '
        Me.optSekstyl.AutoSize = True
        Me.optSekstyl.Font = New System.Drawing.Font("Astrolog1", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optSekstyl.ForeColor = System.Drawing.Color.Lime
        Me.optSekstyl.Location = New System.Drawing.Point(70, 88)
        Me.optSekstyl.Name = "optSekstyl"
        Me.optSekstyl.Size = New System.Drawing.Size(41, 25)
        Me.optSekstyl.TabIndex = 218
        Me.optSekstyl.Text = "E"
        Me.optSekstyl.UseVisualStyleBackColor = True
        '
        'optKwadratura
        '
        Me.optKwadratura.AutoSize = True
        Me.optKwadratura.Font = New System.Drawing.Font("Astrolog1", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optKwadratura.ForeColor = System.Drawing.Color.Red
        Me.optKwadratura.Location = New System.Drawing.Point(23, 58)
        Me.optKwadratura.Name = "optKwadratura"
        Me.optKwadratura.Size = New System.Drawing.Size(41, 25)
        Me.optKwadratura.TabIndex = 219
        Me.optKwadratura.Text = "F"
        Me.optKwadratura.UseVisualStyleBackColor = True
        '
        'optTrygon
        '
        Me.optTrygon.AutoSize = True
        Me.optTrygon.Font = New System.Drawing.Font("Astrolog1", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optTrygon.ForeColor = System.Drawing.Color.Lime
        Me.optTrygon.Location = New System.Drawing.Point(117, 88)
        Me.optTrygon.Name = "optTrygon"
        Me.optTrygon.Size = New System.Drawing.Size(41, 25)
        Me.optTrygon.TabIndex = 220
        Me.optTrygon.Text = "G"
        Me.optTrygon.UseVisualStyleBackColor = True
        '
        'optKwinkunks
        '
        Me.optKwinkunks.AutoSize = True
        Me.optKwinkunks.Font = New System.Drawing.Font("Astrolog1", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optKwinkunks.ForeColor = System.Drawing.Color.Red
        Me.optKwinkunks.Location = New System.Drawing.Point(70, 60)
        Me.optKwinkunks.Name = "optKwinkunks"
        Me.optKwinkunks.Size = New System.Drawing.Size(41, 25)
        Me.optKwinkunks.TabIndex = 221
        Me.optKwinkunks.Text = "H"
        Me.optKwinkunks.UseVisualStyleBackColor = True
        '
        'optOpozycja
        '
        Me.optOpozycja.AutoSize = True
        Me.optOpozycja.Font = New System.Drawing.Font("Astrolog1", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optOpozycja.ForeColor = System.Drawing.Color.Red
        Me.optOpozycja.Location = New System.Drawing.Point(117, 60)
        Me.optOpozycja.Name = "optOpozycja"
        Me.optOpozycja.Size = New System.Drawing.Size(41, 25)
        Me.optOpozycja.TabIndex = 222
        Me.optOpozycja.Text = "I"
        Me.optOpozycja.UseVisualStyleBackColor = True
        '
        'optPozytywny
        '
        Me.optPozytywny.AutoSize = True
        Me.optPozytywny.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.optPozytywny.ForeColor = System.Drawing.Color.Lime
        Me.optPozytywny.Location = New System.Drawing.Point(164, 90)
        Me.optPozytywny.Name = "optPozytywny"
        Me.optPozytywny.Size = New System.Drawing.Size(102, 22)
        Me.optPozytywny.TabIndex = 224
        Me.optPozytywny.Text = "harmonijne"
        Me.optPozytywny.UseVisualStyleBackColor = True
        '
        'lblPlanety
        '
        Me.lblPlanety.AutoSize = True
        Me.lblPlanety.BackColor = System.Drawing.Color.Transparent
        Me.lblPlanety.Font = New System.Drawing.Font("Astrolog4", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPlanety.ForeColor = System.Drawing.Color.White
        Me.lblPlanety.Location = New System.Drawing.Point(470, 9)
        Me.lblPlanety.Name = "lblPlanety"
        Me.lblPlanety.Size = New System.Drawing.Size(0, 23)
        Me.lblPlanety.TabIndex = 242
        '
        'lblCzas
        '
        Me.lblCzas.AutoSize = True
        Me.lblCzas.BackColor = System.Drawing.Color.Transparent
        Me.lblCzas.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCzas.ForeColor = System.Drawing.Color.White
        Me.lblCzas.Location = New System.Drawing.Point(560, 30)
        Me.lblCzas.Name = "lblCzas"
        Me.lblCzas.Size = New System.Drawing.Size(0, 24)
        Me.lblCzas.TabIndex = 243
        '
        'lblData
        '
        Me.lblData.AutoSize = True
        Me.lblData.BackColor = System.Drawing.Color.Transparent
        Me.lblData.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblData.ForeColor = System.Drawing.Color.White
        Me.lblData.Location = New System.Drawing.Point(695, 7)
        Me.lblData.Name = "lblData"
        Me.lblData.Size = New System.Drawing.Size(110, 24)
        Me.lblData.TabIndex = 245
        Me.lblData.Text = "Zakres dat"
        '
        'cmdOk
        '
        Me.cmdOk.BackColor = System.Drawing.SystemColors.Control
        Me.cmdOk.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdOk.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cmdOk.ForeColor = System.Drawing.Color.Black
        Me.cmdOk.Location = New System.Drawing.Point(26, 583)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.Size = New System.Drawing.Size(268, 31)
        Me.cmdOk.TabIndex = 246
        Me.cmdOk.Text = "Oblicz progresje prymarne"
        Me.cmdOk.UseVisualStyleBackColor = False
        '
        'colLp
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.colLp.DefaultCellStyle = DataGridViewCellStyle3
        Me.colLp.HeaderText = "lp."
        Me.colLp.MinimumWidth = 2
        Me.colLp.Name = "colLp"
        Me.colLp.ReadOnly = True
        Me.colLp.Width = 50
        '
        'colData
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.colData.DefaultCellStyle = DataGridViewCellStyle4
        Me.colData.HeaderText = "data"
        Me.colData.Name = "colData"
        Me.colData.ReadOnly = True
        Me.colData.Width = 150
        '
        'colAspekt1
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Astrolog4", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colAspekt1.DefaultCellStyle = DataGridViewCellStyle5
        Me.colAspekt1.HeaderText = "aspekt"
        Me.colAspekt1.Name = "colAspekt1"
        Me.colAspekt1.ReadOnly = True
        Me.colAspekt1.Width = 80
        '
        'colAspekt2
        '
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colAspekt2.DefaultCellStyle = DataGridViewCellStyle6
        Me.colAspekt2.HeaderText = "łuk"
        Me.colAspekt2.Name = "colAspekt2"
        Me.colAspekt2.ReadOnly = True
        '
        'colAspekt3
        '
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle7.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colAspekt3.DefaultCellStyle = DataGridViewCellStyle7
        Me.colAspekt3.HeaderText = "wydarzenie"
        Me.colAspekt3.Name = "colAspekt3"
        Me.colAspekt3.Width = 250
        '
        'frmProgresje
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.BackgroundImage = My.Resources.Resources.niebo_blue
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(990, 640)
        Me.ControlBox = False
        Me.Controls.Add(Me.cmdOk)
        Me.Controls.Add(Me.lblData)
        Me.Controls.Add(Me.lblCzas)
        Me.Controls.Add(Me.lblPlanety)
        Me.Controls.Add(Me.fraAspekty)
        Me.Controls.Add(Me.lblDomy)
        Me.Controls.Add(Me.lblOsoba)
        Me.Controls.Add(Me.picLogo)
        Me.Controls.Add(Me.lblProgresje)
        Me.Controls.Add(Me.lblCopy)
        Me.Controls.Add(Me.fraZakres)
        Me.Controls.Add(Me.fraPlanety)
        Me.Controls.Add(Me.dgvTabela)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.MaximizeBox = False
        Me.Name = "frmProgresje"
        CType(Me.dgvTabela, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fraPlanety.ResumeLayout(False)
        Me.fraPlanety.PerformLayout()
        Me.fraZakres.ResumeLayout(False)
        Me.fraZakres.PerformLayout()
        CType(Me.txtDataK, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDataP, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picLogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fraAspekty.ResumeLayout(False)
        Me.fraAspekty.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
