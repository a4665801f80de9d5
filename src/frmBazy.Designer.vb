Partial Class frmBazy
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmBazy))
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.dgvSpisA = New System.Windows.Forms.DataGridView()
        Me.optSpisA = New System.Windows.Forms.RadioButton()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.dgvSpisB = New System.Windows.Forms.DataGridView()
        Me.optSpisB = New System.Windows.Forms.RadioButton()
        Me.cmdKopiujRekord = New System.Windows.Forms.Button()
        Me.cmdPrzeniesRekord = New System.Windows.Forms.Button()
        Me.cmdZmienRekord = New System.Windows.Forms.Button()
        Me.cmdUsunRekord = New System.Windows.Forms.Button()
        Me.cmdPotwierdz = New System.Windows.Forms.Button()
        Me.cmdAnuluj = New System.Windows.Forms.Button()
        Me.cmdUtworzSpis = New System.Windows.Forms.Button()
        Me.cmdZmienSpis = New System.Windows.Forms.Button()
        Me.cmdUsunSpis = New System.Windows.Forms.Button()
        Me.cmdDrukujSpis = New System.Windows.Forms.Button()
        Me.cmdZamknij = New System.Windows.Forms.Button()
        Me.BindingNavigatorA = New System.Windows.Forms.BindingNavigator(Me.components)
        Me.BindingNavigatorLastIndexA = New System.Windows.Forms.ToolStripLabel()
        Me.BindingNavigatorMoveFirstIndexA = New System.Windows.Forms.ToolStripButton()
        Me.BindingNavigatorMovePreviousIndexA = New System.Windows.Forms.ToolStripButton()
        Me.BindingNavigatorSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.BindingNavigatorCurrentIndexA = New System.Windows.Forms.ToolStripTextBox()
        Me.BindingNavigatorSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.BindingNavigatorMoveNextIndexA = New System.Windows.Forms.ToolStripButton()
        Me.BindingNavigatorMoveLastIndexA = New System.Windows.Forms.ToolStripButton()
        Me.BindingNavigatorSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSpisA = New System.Windows.Forms.ToolStripComboBox()
        Me.BindingNavigatorB = New System.Windows.Forms.BindingNavigator(Me.components)
        Me.BindingNavigatorLastIndexB = New System.Windows.Forms.ToolStripLabel()
        Me.BindingNavigatorMoveFirstIndexB = New System.Windows.Forms.ToolStripButton()
        Me.BindingNavigatorMovePreviousIndexB = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.BindingNavigatorCurrentIndexB = New System.Windows.Forms.ToolStripTextBox()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.BindingNavigatorMoveNextIndexB = New System.Windows.Forms.ToolStripButton()
        Me.BindingNavigatorMoveLastIndexB = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSpisB = New System.Windows.Forms.ToolStripComboBox()
        Me.panA = New System.Windows.Forms.Panel()
        Me.txtNazwiskoA = New System.Windows.Forms.TextBox()
        Me.txtCzasA = New System.Windows.Forms.TextBox()
        Me.txtSzerokoscA = New System.Windows.Forms.TextBox()
        Me.txtKomentarzA = New System.Windows.Forms.RichTextBox()
        Me.txtDlugoscA = New System.Windows.Forms.TextBox()
        Me.lblKomentarzA = New System.Windows.Forms.Label()
        Me.lblStrefaA = New System.Windows.Forms.Label()
        Me.lblWspolrzedneA = New System.Windows.Forms.Label()
        Me.lblPanstwoA = New System.Windows.Forms.Label()
        Me.lblMiastoA = New System.Windows.Forms.Label()
        Me.lblPlecA = New System.Windows.Forms.Label()
        Me.lblDataA = New System.Windows.Forms.Label()
        Me.lblNazwiskoA = New System.Windows.Forms.Label()
        Me.lblImieA = New System.Windows.Forms.Label()
        Me.lblRekordA = New System.Windows.Forms.Label()
        Me.txtStrefaA = New System.Windows.Forms.TextBox()
        Me.txtPanstwoA = New System.Windows.Forms.TextBox()
        Me.txtMiastoA = New System.Windows.Forms.TextBox()
        Me.txtPlecA = New System.Windows.Forms.TextBox()
        Me.txtRecordA = New System.Windows.Forms.TextBox()
        Me.txtImieA = New System.Windows.Forms.TextBox()
        Me.txtDataA = New System.Windows.Forms.TextBox()
        Me.cboSpisA = New System.Windows.Forms.ComboBox()
        Me.cboSpisB = New System.Windows.Forms.ComboBox()
        Me.panB = New System.Windows.Forms.Panel()
        Me.txtNazwiskoB = New System.Windows.Forms.TextBox()
        Me.txtCzasB = New System.Windows.Forms.TextBox()
        Me.txtSzerokoscB = New System.Windows.Forms.TextBox()
        Me.txtKomentarzB = New System.Windows.Forms.RichTextBox()
        Me.txtDlugoscB = New System.Windows.Forms.TextBox()
        Me.lblKomentarzB = New System.Windows.Forms.Label()
        Me.lblStrefaB = New System.Windows.Forms.Label()
        Me.lblWspolrzedneB = New System.Windows.Forms.Label()
        Me.lblPanstwoB = New System.Windows.Forms.Label()
        Me.lblMiastoB = New System.Windows.Forms.Label()
        Me.lblPlecB = New System.Windows.Forms.Label()
        Me.lblDataB = New System.Windows.Forms.Label()
        Me.lblNazwiskoB = New System.Windows.Forms.Label()
        Me.lblImieB = New System.Windows.Forms.Label()
        Me.lblRekordB = New System.Windows.Forms.Label()
        Me.txtStrefaB = New System.Windows.Forms.TextBox()
        Me.txtPanstwoB = New System.Windows.Forms.TextBox()
        Me.txtMiastoB = New System.Windows.Forms.TextBox()
        Me.txtDataB = New System.Windows.Forms.TextBox()
        Me.txtPlecB = New System.Windows.Forms.TextBox()
        Me.txtRecordB = New System.Windows.Forms.TextBox()
        Me.txtImieB = New System.Windows.Forms.TextBox()
        Me.lblSpisA = New System.Windows.Forms.Label()
        Me.txtSpisA = New System.Windows.Forms.TextBox()
        Me.lblSpisB = New System.Windows.Forms.Label()
        Me.txtSpisB = New System.Windows.Forms.TextBox()
        Me.lblRecordy = New System.Windows.Forms.Label()
        Me.lblSpisy = New System.Windows.Forms.Label()
        Me.numOd = New System.Windows.Forms.NumericUpDown()
        Me.numDo = New System.Windows.Forms.NumericUpDown()
        Me.lblOd = New System.Windows.Forms.Label()
        Me.lblDo = New System.Windows.Forms.Label()
        Me.cmdZaznacz = New System.Windows.Forms.Button()
        Me.lblCzasA = New System.Windows.Forms.Label()
        Me.lblCzasB = New System.Windows.Forms.Label()
        Me.idA = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.imieA = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.nazwiskoA = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.plecA = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dataA = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.czasA = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.miastoA = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.panstwoA = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.strefaA = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.idB = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.imieB = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.nazwiskoB = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.plecB = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dataB = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.czasB = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.miastoB = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.panstwoB = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.strefaB = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Panel1.SuspendLayout()
        CType(Me.dgvSpisA, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        CType(Me.dgvSpisB, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BindingNavigatorA, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.BindingNavigatorA.SuspendLayout()
        CType(Me.BindingNavigatorB, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.BindingNavigatorB.SuspendLayout()
        Me.panA.SuspendLayout()
        Me.panB.SuspendLayout()
        CType(Me.numOd, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numDo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Controls.Add(Me.dgvSpisA)
        Me.Panel1.Location = New System.Drawing.Point(12, 49)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(580, 270)
        Me.Panel1.TabIndex = 0
        '
        'dgvSpisA
        '
        Me.dgvSpisA.AllowUserToAddRows = False
        Me.dgvSpisA.AllowUserToDeleteRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.dgvSpisA.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvSpisA.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.dgvSpisA.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.dgvSpisA.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvSpisA.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.idA, Me.imieA, Me.nazwiskoA, Me.plecA, Me.dataA, Me.czasA, Me.miastoA, Me.panstwoA, Me.strefaA})
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvSpisA.DefaultCellStyle = DataGridViewCellStyle2
        Me.dgvSpisA.Dock = System.Windows.Forms.DockStyle.Right
        Me.dgvSpisA.Location = New System.Drawing.Point(0, 0)
        Me.dgvSpisA.MultiSelect = False
        Me.dgvSpisA.Name = "dgvSpisA"
        Me.dgvSpisA.RowHeadersVisible = False
        Me.dgvSpisA.RowHeadersWidth = 4
        Me.dgvSpisA.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dgvSpisA.RowTemplate.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvSpisA.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.dgvSpisA.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvSpisA.Size = New System.Drawing.Size(576, 266)
        Me.dgvSpisA.TabIndex = 0
        '
        'optSpisA
        '
        Me.optSpisA.AutoSize = True
        Me.optSpisA.BackColor = System.Drawing.Color.Transparent
        Me.optSpisA.Checked = True
        Me.optSpisA.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.optSpisA.ForeColor = System.Drawing.Color.White
        Me.optSpisA.Location = New System.Drawing.Point(18, 18)
        Me.optSpisA.Name = "optSpisA"
        Me.optSpisA.Size = New System.Drawing.Size(87, 28)
        Me.optSpisA.TabIndex = 2
        Me.optSpisA.TabStop = True
        Me.optSpisA.Text = "Spis A"
        Me.optSpisA.UseVisualStyleBackColor = False
        '
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel2.Controls.Add(Me.dgvSpisB)
        Me.Panel2.Location = New System.Drawing.Point(598, 49)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(580, 270)
        Me.Panel2.TabIndex = 3
        '
        'dgvSpisB
        '
        Me.dgvSpisB.AllowUserToAddRows = False
        Me.dgvSpisB.AllowUserToDeleteRows = False
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.dgvSpisB.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle3
        Me.dgvSpisB.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.dgvSpisB.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.dgvSpisB.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvSpisB.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.idB, Me.imieB, Me.nazwiskoB, Me.plecB, Me.dataB, Me.czasB, Me.miastoB, Me.panstwoB, Me.strefaB})
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvSpisB.DefaultCellStyle = DataGridViewCellStyle4
        Me.dgvSpisB.Dock = System.Windows.Forms.DockStyle.Top
        Me.dgvSpisB.Location = New System.Drawing.Point(0, 0)
        Me.dgvSpisB.MultiSelect = False
        Me.dgvSpisB.Name = "dgvSpisB"
        Me.dgvSpisB.RowHeadersVisible = False
        Me.dgvSpisB.RowHeadersWidth = 4
        Me.dgvSpisB.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dgvSpisB.RowTemplate.ReadOnly = True
        Me.dgvSpisB.RowTemplate.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvSpisB.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.dgvSpisB.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvSpisB.Size = New System.Drawing.Size(576, 270)
        Me.dgvSpisB.TabIndex = 1
        '
        'optSpisB
        '
        Me.optSpisB.AutoSize = True
        Me.optSpisB.BackColor = System.Drawing.Color.Transparent
        Me.optSpisB.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.optSpisB.ForeColor = System.Drawing.Color.White
        Me.optSpisB.Location = New System.Drawing.Point(604, 18)
        Me.optSpisB.Name = "optSpisB"
        Me.optSpisB.Size = New System.Drawing.Size(89, 28)
        Me.optSpisB.TabIndex = 4
        Me.optSpisB.TabStop = True
        Me.optSpisB.Text = "Spis B"
        Me.optSpisB.UseVisualStyleBackColor = False
        '
        'cmdKopiujRekord
        '
        Me.cmdKopiujRekord.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cmdKopiujRekord.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cmdKopiujRekord.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdKopiujRekord.Location = New System.Drawing.Point(142, 611)
        Me.cmdKopiujRekord.Name = "cmdKopiujRekord"
        Me.cmdKopiujRekord.Size = New System.Drawing.Size(126, 30)
        Me.cmdKopiujRekord.TabIndex = 5
        Me.cmdKopiujRekord.Text = "Kopiuj rekord"
        Me.cmdKopiujRekord.UseVisualStyleBackColor = False
        '
        'cmdPrzeniesRekord
        '
        Me.cmdPrzeniesRekord.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.cmdPrzeniesRekord.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cmdPrzeniesRekord.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPrzeniesRekord.Location = New System.Drawing.Point(402, 611)
        Me.cmdPrzeniesRekord.Name = "cmdPrzeniesRekord"
        Me.cmdPrzeniesRekord.Size = New System.Drawing.Size(126, 30)
        Me.cmdPrzeniesRekord.TabIndex = 6
        Me.cmdPrzeniesRekord.Text = "Przenieś rekord"
        Me.cmdPrzeniesRekord.UseVisualStyleBackColor = False
        '
        'cmdZmienRekord
        '
        Me.cmdZmienRekord.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cmdZmienRekord.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cmdZmienRekord.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdZmienRekord.Location = New System.Drawing.Point(12, 611)
        Me.cmdZmienRekord.Name = "cmdZmienRekord"
        Me.cmdZmienRekord.Size = New System.Drawing.Size(126, 30)
        Me.cmdZmienRekord.TabIndex = 7
        Me.cmdZmienRekord.Text = "Zmień rekord"
        Me.cmdZmienRekord.UseVisualStyleBackColor = False
        '
        'cmdUsunRekord
        '
        Me.cmdUsunRekord.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cmdUsunRekord.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cmdUsunRekord.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdUsunRekord.Location = New System.Drawing.Point(272, 611)
        Me.cmdUsunRekord.Name = "cmdUsunRekord"
        Me.cmdUsunRekord.Size = New System.Drawing.Size(126, 30)
        Me.cmdUsunRekord.TabIndex = 8
        Me.cmdUsunRekord.Text = "Usuń rekord"
        Me.cmdUsunRekord.UseVisualStyleBackColor = False
        '
        'cmdPotwierdz
        '
        Me.cmdPotwierdz.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPotwierdz.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdPotwierdz.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cmdPotwierdz.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPotwierdz.Image = CType(resources.GetObject("cmdPotwierdz.Image"), System.Drawing.Image)
        Me.cmdPotwierdz.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdPotwierdz.Location = New System.Drawing.Point(534, 543)
        Me.cmdPotwierdz.Name = "cmdPotwierdz"
        Me.cmdPotwierdz.Size = New System.Drawing.Size(120, 32)
        Me.cmdPotwierdz.TabIndex = 9
        Me.cmdPotwierdz.Text = "Potwierdź"
        Me.cmdPotwierdz.UseVisualStyleBackColor = False
        '
        'cmdAnuluj
        '
        Me.cmdAnuluj.BackColor = System.Drawing.SystemColors.Control
        Me.cmdAnuluj.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdAnuluj.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cmdAnuluj.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdAnuluj.Image = My.Resources.Resources.Usuń
        Me.cmdAnuluj.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdAnuluj.Location = New System.Drawing.Point(534, 577)
        Me.cmdAnuluj.Name = "cmdAnuluj"
        Me.cmdAnuluj.Size = New System.Drawing.Size(120, 32)
        Me.cmdAnuluj.TabIndex = 10
        Me.cmdAnuluj.Text = "Anuluj"
        Me.cmdAnuluj.UseVisualStyleBackColor = False
        '
        'cmdUtworzSpis
        '
        Me.cmdUtworzSpis.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cmdUtworzSpis.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cmdUtworzSpis.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdUtworzSpis.Location = New System.Drawing.Point(790, 611)
        Me.cmdUtworzSpis.Name = "cmdUtworzSpis"
        Me.cmdUtworzSpis.Size = New System.Drawing.Size(126, 30)
        Me.cmdUtworzSpis.TabIndex = 11
        Me.cmdUtworzSpis.Text = "Utwórz spis"
        Me.cmdUtworzSpis.UseVisualStyleBackColor = False
        '
        'cmdZmienSpis
        '
        Me.cmdZmienSpis.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cmdZmienSpis.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cmdZmienSpis.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdZmienSpis.Location = New System.Drawing.Point(660, 611)
        Me.cmdZmienSpis.Name = "cmdZmienSpis"
        Me.cmdZmienSpis.Size = New System.Drawing.Size(126, 30)
        Me.cmdZmienSpis.TabIndex = 12
        Me.cmdZmienSpis.Text = "Zmień nazwę"
        Me.cmdZmienSpis.UseVisualStyleBackColor = False
        '
        'cmdUsunSpis
        '
        Me.cmdUsunSpis.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cmdUsunSpis.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cmdUsunSpis.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdUsunSpis.Location = New System.Drawing.Point(920, 611)
        Me.cmdUsunSpis.Name = "cmdUsunSpis"
        Me.cmdUsunSpis.Size = New System.Drawing.Size(126, 30)
        Me.cmdUsunSpis.TabIndex = 13
        Me.cmdUsunSpis.Text = "Usuń spis"
        Me.cmdUsunSpis.UseVisualStyleBackColor = False
        '
        'cmdDrukujSpis
        '
        Me.cmdDrukujSpis.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.cmdDrukujSpis.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cmdDrukujSpis.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDrukujSpis.Location = New System.Drawing.Point(1050, 611)
        Me.cmdDrukujSpis.Name = "cmdDrukujSpis"
        Me.cmdDrukujSpis.Size = New System.Drawing.Size(126, 30)
        Me.cmdDrukujSpis.TabIndex = 14
        Me.cmdDrukujSpis.Text = "Drukuj spis"
        Me.cmdDrukujSpis.UseVisualStyleBackColor = False
        '
        'cmdZamknij
        '
        Me.cmdZamknij.BackColor = System.Drawing.SystemColors.Control
        Me.cmdZamknij.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.cmdZamknij.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cmdZamknij.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdZamknij.Image = My.Resources.Resources.Wyjdź
        Me.cmdZamknij.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdZamknij.Location = New System.Drawing.Point(534, 611)
        Me.cmdZamknij.Name = "cmdZamknij"
        Me.cmdZamknij.Size = New System.Drawing.Size(120, 32)
        Me.cmdZamknij.TabIndex = 15
        Me.cmdZamknij.Text = "Zamknij"
        Me.cmdZamknij.UseVisualStyleBackColor = False
        '
        'BindingNavigatorA
        '
        Me.BindingNavigatorA.AddNewItem = Nothing
        Me.BindingNavigatorA.CountItem = Me.BindingNavigatorLastIndexA
        Me.BindingNavigatorA.DeleteItem = Nothing
        Me.BindingNavigatorA.Dock = System.Windows.Forms.DockStyle.None
        Me.BindingNavigatorA.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BindingNavigatorMoveFirstIndexA, Me.BindingNavigatorMovePreviousIndexA, Me.BindingNavigatorSeparator, Me.BindingNavigatorCurrentIndexA, Me.BindingNavigatorLastIndexA, Me.BindingNavigatorSeparator1, Me.BindingNavigatorMoveNextIndexA, Me.BindingNavigatorMoveLastIndexA, Me.BindingNavigatorSeparator2, Me.ToolStripSpisA})
        Me.BindingNavigatorA.Location = New System.Drawing.Point(12, 543)
        Me.BindingNavigatorA.MoveFirstItem = Me.BindingNavigatorMoveFirstIndexA
        Me.BindingNavigatorA.MoveLastItem = Me.BindingNavigatorMoveLastIndexA
        Me.BindingNavigatorA.MoveNextItem = Me.BindingNavigatorMoveNextIndexA
        Me.BindingNavigatorA.MovePreviousItem = Me.BindingNavigatorMovePreviousIndexA
        Me.BindingNavigatorA.Name = "BindingNavigatorA"
        Me.BindingNavigatorA.PositionItem = Me.BindingNavigatorCurrentIndexA
        Me.BindingNavigatorA.Size = New System.Drawing.Size(490, 25)
        Me.BindingNavigatorA.Stretch = True
        Me.BindingNavigatorA.TabIndex = 164
        Me.BindingNavigatorA.Text = "BindingNavigator1"
        '
        'BindingNavigatorLastIndexA
        '
        Me.BindingNavigatorLastIndexA.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.BindingNavigatorLastIndexA.ForeColor = System.Drawing.SystemColors.WindowText
        Me.BindingNavigatorLastIndexA.Name = "BindingNavigatorLastIndexA"
        Me.BindingNavigatorLastIndexA.Size = New System.Drawing.Size(29, 22)
        Me.BindingNavigatorLastIndexA.Text = "z {0}"
        Me.BindingNavigatorLastIndexA.ToolTipText = "Liczba rekordów"
        '
        'BindingNavigatorMoveFirstIndexA
        '
        Me.BindingNavigatorMoveFirstIndexA.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.BindingNavigatorMoveFirstIndexA.Image = CType(resources.GetObject("BindingNavigatorMoveFirstIndexA.Image"), System.Drawing.Image)
        Me.BindingNavigatorMoveFirstIndexA.Name = "BindingNavigatorMoveFirstIndexA"
        Me.BindingNavigatorMoveFirstIndexA.RightToLeftAutoMirrorImage = True
        Me.BindingNavigatorMoveFirstIndexA.Size = New System.Drawing.Size(23, 22)
        Me.BindingNavigatorMoveFirstIndexA.Text = "Pierwszy rekord"
        '
        'BindingNavigatorMovePreviousIndexA
        '
        Me.BindingNavigatorMovePreviousIndexA.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.BindingNavigatorMovePreviousIndexA.Image = CType(resources.GetObject("BindingNavigatorMovePreviousIndexA.Image"), System.Drawing.Image)
        Me.BindingNavigatorMovePreviousIndexA.Name = "BindingNavigatorMovePreviousIndexA"
        Me.BindingNavigatorMovePreviousIndexA.RightToLeftAutoMirrorImage = True
        Me.BindingNavigatorMovePreviousIndexA.Size = New System.Drawing.Size(23, 22)
        Me.BindingNavigatorMovePreviousIndexA.Text = "Poprzedni rekord"
        '
        'BindingNavigatorSeparator
        '
        Me.BindingNavigatorSeparator.Name = "BindingNavigatorSeparator"
        Me.BindingNavigatorSeparator.Size = New System.Drawing.Size(6, 25)
        '
        'BindingNavigatorCurrentIndexA
        '
        Me.BindingNavigatorCurrentIndexA.AccessibleName = "Position"
        Me.BindingNavigatorCurrentIndexA.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.BindingNavigatorCurrentIndexA.Name = "BindingNavigatorCurrentIndexA"
        Me.BindingNavigatorCurrentIndexA.Size = New System.Drawing.Size(35, 25)
        Me.BindingNavigatorCurrentIndexA.Text = "0"
        Me.BindingNavigatorCurrentIndexA.ToolTipText = "Aktualny rekord"
        '
        'BindingNavigatorSeparator1
        '
        Me.BindingNavigatorSeparator1.Name = "BindingNavigatorSeparator1"
        Me.BindingNavigatorSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'BindingNavigatorMoveNextIndexA
        '
        Me.BindingNavigatorMoveNextIndexA.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.BindingNavigatorMoveNextIndexA.Image = CType(resources.GetObject("BindingNavigatorMoveNextIndexA.Image"), System.Drawing.Image)
        Me.BindingNavigatorMoveNextIndexA.Name = "BindingNavigatorMoveNextIndexA"
        Me.BindingNavigatorMoveNextIndexA.RightToLeftAutoMirrorImage = True
        Me.BindingNavigatorMoveNextIndexA.Size = New System.Drawing.Size(23, 22)
        Me.BindingNavigatorMoveNextIndexA.Text = "Następny rekord"
        '
        'BindingNavigatorMoveLastIndexA
        '
        Me.BindingNavigatorMoveLastIndexA.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.BindingNavigatorMoveLastIndexA.Image = CType(resources.GetObject("BindingNavigatorMoveLastIndexA.Image"), System.Drawing.Image)
        Me.BindingNavigatorMoveLastIndexA.Name = "BindingNavigatorMoveLastIndexA"
        Me.BindingNavigatorMoveLastIndexA.RightToLeftAutoMirrorImage = True
        Me.BindingNavigatorMoveLastIndexA.Size = New System.Drawing.Size(23, 22)
        Me.BindingNavigatorMoveLastIndexA.Text = "Ostatni rekord"
        '
        'BindingNavigatorSeparator2
        '
        Me.BindingNavigatorSeparator2.Name = "BindingNavigatorSeparator2"
        Me.BindingNavigatorSeparator2.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripSpisA
        '
        Me.ToolStripSpisA.FlatStyle = System.Windows.Forms.FlatStyle.Standard
        Me.ToolStripSpisA.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.ToolStripSpisA.Name = "ToolStripSpisA"
        Me.ToolStripSpisA.Size = New System.Drawing.Size(300, 25)
        Me.ToolStripSpisA.Sorted = True
        '
        'BindingNavigatorB
        '
        Me.BindingNavigatorB.AddNewItem = Nothing
        Me.BindingNavigatorB.CountItem = Me.BindingNavigatorLastIndexB
        Me.BindingNavigatorB.DeleteItem = Nothing
        Me.BindingNavigatorB.Dock = System.Windows.Forms.DockStyle.None
        Me.BindingNavigatorB.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BindingNavigatorMoveFirstIndexB, Me.BindingNavigatorMovePreviousIndexB, Me.ToolStripSeparator1, Me.BindingNavigatorCurrentIndexB, Me.BindingNavigatorLastIndexB, Me.ToolStripSeparator2, Me.BindingNavigatorMoveNextIndexB, Me.BindingNavigatorMoveLastIndexB, Me.ToolStripSeparator3, Me.ToolStripSpisB})
        Me.BindingNavigatorB.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.HorizontalStackWithOverflow
        Me.BindingNavigatorB.Location = New System.Drawing.Point(660, 543)
        Me.BindingNavigatorB.MoveFirstItem = Me.BindingNavigatorMoveFirstIndexB
        Me.BindingNavigatorB.MoveLastItem = Me.BindingNavigatorMoveLastIndexB
        Me.BindingNavigatorB.MoveNextItem = Me.BindingNavigatorMoveNextIndexB
        Me.BindingNavigatorB.MovePreviousItem = Me.BindingNavigatorMovePreviousIndexB
        Me.BindingNavigatorB.Name = "BindingNavigatorB"
        Me.BindingNavigatorB.PositionItem = Me.BindingNavigatorCurrentIndexB
        Me.BindingNavigatorB.Size = New System.Drawing.Size(490, 25)
        Me.BindingNavigatorB.Stretch = True
        Me.BindingNavigatorB.TabIndex = 165
        Me.BindingNavigatorB.Text = "BindingNavigator2"
        '
        'BindingNavigatorLastIndexB
        '
        Me.BindingNavigatorLastIndexB.ForeColor = System.Drawing.SystemColors.WindowText
        Me.BindingNavigatorLastIndexB.Name = "BindingNavigatorLastIndexB"
        Me.BindingNavigatorLastIndexB.Size = New System.Drawing.Size(29, 22)
        Me.BindingNavigatorLastIndexB.Text = "z {0}"
        Me.BindingNavigatorLastIndexB.ToolTipText = "Liczba rekordów"
        '
        'BindingNavigatorMoveFirstIndexB
        '
        Me.BindingNavigatorMoveFirstIndexB.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.BindingNavigatorMoveFirstIndexB.Image = CType(resources.GetObject("BindingNavigatorMoveFirstIndexB.Image"), System.Drawing.Image)
        Me.BindingNavigatorMoveFirstIndexB.Name = "BindingNavigatorMoveFirstIndexB"
        Me.BindingNavigatorMoveFirstIndexB.RightToLeftAutoMirrorImage = True
        Me.BindingNavigatorMoveFirstIndexB.Size = New System.Drawing.Size(23, 22)
        Me.BindingNavigatorMoveFirstIndexB.Text = "Pierwszy rekord"
        '
        'BindingNavigatorMovePreviousIndexB
        '
        Me.BindingNavigatorMovePreviousIndexB.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.BindingNavigatorMovePreviousIndexB.Image = CType(resources.GetObject("BindingNavigatorMovePreviousIndexB.Image"), System.Drawing.Image)
        Me.BindingNavigatorMovePreviousIndexB.Name = "BindingNavigatorMovePreviousIndexB"
        Me.BindingNavigatorMovePreviousIndexB.RightToLeftAutoMirrorImage = True
        Me.BindingNavigatorMovePreviousIndexB.Size = New System.Drawing.Size(23, 22)
        Me.BindingNavigatorMovePreviousIndexB.Text = "Poprzedni rekord"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'BindingNavigatorCurrentIndexB
        '
        Me.BindingNavigatorCurrentIndexB.AccessibleName = "Position"
        Me.BindingNavigatorCurrentIndexB.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.BindingNavigatorCurrentIndexB.Name = "BindingNavigatorCurrentIndexB"
        Me.BindingNavigatorCurrentIndexB.Size = New System.Drawing.Size(35, 25)
        Me.BindingNavigatorCurrentIndexB.Text = "0"
        Me.BindingNavigatorCurrentIndexB.ToolTipText = "Aktualny rekord"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 25)
        '
        'BindingNavigatorMoveNextIndexB
        '
        Me.BindingNavigatorMoveNextIndexB.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.BindingNavigatorMoveNextIndexB.Image = CType(resources.GetObject("BindingNavigatorMoveNextIndexB.Image"), System.Drawing.Image)
        Me.BindingNavigatorMoveNextIndexB.Name = "BindingNavigatorMoveNextIndexB"
        Me.BindingNavigatorMoveNextIndexB.RightToLeftAutoMirrorImage = True
        Me.BindingNavigatorMoveNextIndexB.Size = New System.Drawing.Size(23, 22)
        Me.BindingNavigatorMoveNextIndexB.Text = "Następny rekord"
        '
        'BindingNavigatorMoveLastIndexB
        '
        Me.BindingNavigatorMoveLastIndexB.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.BindingNavigatorMoveLastIndexB.Image = CType(resources.GetObject("BindingNavigatorMoveLastIndexB.Image"), System.Drawing.Image)
        Me.BindingNavigatorMoveLastIndexB.Name = "BindingNavigatorMoveLastIndexB"
        Me.BindingNavigatorMoveLastIndexB.RightToLeftAutoMirrorImage = True
        Me.BindingNavigatorMoveLastIndexB.Size = New System.Drawing.Size(23, 22)
        Me.BindingNavigatorMoveLastIndexB.Text = "Ostatni rekord"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripSpisB
        '
        Me.ToolStripSpisB.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.ToolStripSpisB.DropDownWidth = 300
        Me.ToolStripSpisB.FlatStyle = System.Windows.Forms.FlatStyle.Standard
        Me.ToolStripSpisB.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.ToolStripSpisB.Name = "ToolStripSpisB"
        Me.ToolStripSpisB.Size = New System.Drawing.Size(300, 25)
        Me.ToolStripSpisB.Sorted = True
        '
        'panA
        '
        Me.panA.BackgroundImage = CType(resources.GetObject("panA.BackgroundImage"), System.Drawing.Image)
        Me.panA.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.panA.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.panA.Controls.Add(Me.txtDataA)
        Me.panA.Controls.Add(Me.lblCzasA)
        Me.panA.Controls.Add(Me.txtNazwiskoA)
        Me.panA.Controls.Add(Me.txtCzasA)
        Me.panA.Controls.Add(Me.txtSzerokoscA)
        Me.panA.Controls.Add(Me.txtKomentarzA)
        Me.panA.Controls.Add(Me.txtDlugoscA)
        Me.panA.Controls.Add(Me.lblKomentarzA)
        Me.panA.Controls.Add(Me.lblStrefaA)
        Me.panA.Controls.Add(Me.lblWspolrzedneA)
        Me.panA.Controls.Add(Me.lblPanstwoA)
        Me.panA.Controls.Add(Me.lblMiastoA)
        Me.panA.Controls.Add(Me.lblPlecA)
        Me.panA.Controls.Add(Me.lblDataA)
        Me.panA.Controls.Add(Me.lblNazwiskoA)
        Me.panA.Controls.Add(Me.lblImieA)
        Me.panA.Controls.Add(Me.lblRekordA)
        Me.panA.Controls.Add(Me.txtStrefaA)
        Me.panA.Controls.Add(Me.txtPanstwoA)
        Me.panA.Controls.Add(Me.txtMiastoA)
        Me.panA.Controls.Add(Me.txtPlecA)
        Me.panA.Controls.Add(Me.txtRecordA)
        Me.panA.Controls.Add(Me.txtImieA)
        Me.panA.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.panA.Location = New System.Drawing.Point(12, 328)
        Me.panA.Name = "panA"
        Me.panA.Size = New System.Drawing.Size(580, 197)
        Me.panA.TabIndex = 166
        '
        'txtNazwiskoA
        '
        Me.txtNazwiskoA.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtNazwiskoA.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtNazwiskoA.Location = New System.Drawing.Point(367, 37)
        Me.txtNazwiskoA.MaxLength = 25
        Me.txtNazwiskoA.Name = "txtNazwiskoA"
        Me.txtNazwiskoA.ReadOnly = True
        Me.txtNazwiskoA.Size = New System.Drawing.Size(200, 29)
        Me.txtNazwiskoA.TabIndex = 1
        Me.txtNazwiskoA.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtCzasA
        '
        Me.txtCzasA.BackColor = System.Drawing.Color.White
        Me.txtCzasA.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtCzasA.Location = New System.Drawing.Point(194, 68)
        Me.txtCzasA.MaxLength = 20
        Me.txtCzasA.Name = "txtCzasA"
        Me.txtCzasA.ReadOnly = True
        Me.txtCzasA.Size = New System.Drawing.Size(90, 29)
        Me.txtCzasA.TabIndex = 3
        Me.txtCzasA.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtSzerokoscA
        '
        Me.txtSzerokoscA.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtSzerokoscA.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtSzerokoscA.Location = New System.Drawing.Point(194, 130)
        Me.txtSzerokoscA.MaxLength = 25
        Me.txtSzerokoscA.Name = "txtSzerokoscA"
        Me.txtSzerokoscA.ReadOnly = True
        Me.txtSzerokoscA.Size = New System.Drawing.Size(90, 29)
        Me.txtSzerokoscA.TabIndex = 8
        Me.txtSzerokoscA.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtKomentarzA
        '
        Me.txtKomentarzA.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtKomentarzA.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtKomentarzA.Location = New System.Drawing.Point(84, 161)
        Me.txtKomentarzA.Name = "txtKomentarzA"
        Me.txtKomentarzA.ReadOnly = True
        Me.txtKomentarzA.Size = New System.Drawing.Size(483, 29)
        Me.txtKomentarzA.TabIndex = 10
        Me.txtKomentarzA.Text = ""
        '
        'txtDlugoscA
        '
        Me.txtDlugoscA.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtDlugoscA.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtDlugoscA.Location = New System.Drawing.Point(84, 130)
        Me.txtDlugoscA.MaxLength = 25
        Me.txtDlugoscA.Name = "txtDlugoscA"
        Me.txtDlugoscA.ReadOnly = True
        Me.txtDlugoscA.Size = New System.Drawing.Size(104, 29)
        Me.txtDlugoscA.TabIndex = 7
        Me.txtDlugoscA.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblKomentarzA
        '
        Me.lblKomentarzA.AutoSize = True
        Me.lblKomentarzA.BackColor = System.Drawing.Color.Transparent
        Me.lblKomentarzA.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblKomentarzA.ForeColor = System.Drawing.Color.White
        Me.lblKomentarzA.Location = New System.Drawing.Point(5, 166)
        Me.lblKomentarzA.Name = "lblKomentarzA"
        Me.lblKomentarzA.Size = New System.Drawing.Size(80, 18)
        Me.lblKomentarzA.TabIndex = 248
        Me.lblKomentarzA.Text = "komentarz"
        '
        'lblStrefaA
        '
        Me.lblStrefaA.AutoSize = True
        Me.lblStrefaA.BackColor = System.Drawing.Color.Transparent
        Me.lblStrefaA.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblStrefaA.ForeColor = System.Drawing.Color.White
        Me.lblStrefaA.Location = New System.Drawing.Point(296, 135)
        Me.lblStrefaA.Name = "lblStrefaA"
        Me.lblStrefaA.Size = New System.Drawing.Size(70, 18)
        Me.lblStrefaA.TabIndex = 247
        Me.lblStrefaA.Text = "strefa cz."
        '
        'lblWspolrzedneA
        '
        Me.lblWspolrzedneA.AutoSize = True
        Me.lblWspolrzedneA.BackColor = System.Drawing.Color.Transparent
        Me.lblWspolrzedneA.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblWspolrzedneA.ForeColor = System.Drawing.Color.White
        Me.lblWspolrzedneA.Location = New System.Drawing.Point(5, 135)
        Me.lblWspolrzedneA.Name = "lblWspolrzedneA"
        Me.lblWspolrzedneA.Size = New System.Drawing.Size(84, 18)
        Me.lblWspolrzedneA.TabIndex = 246
        Me.lblWspolrzedneA.Text = "wsp.geogr."
        '
        'lblPanstwoA
        '
        Me.lblPanstwoA.AutoSize = True
        Me.lblPanstwoA.BackColor = System.Drawing.Color.Transparent
        Me.lblPanstwoA.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblPanstwoA.ForeColor = System.Drawing.Color.White
        Me.lblPanstwoA.Location = New System.Drawing.Point(296, 104)
        Me.lblPanstwoA.Name = "lblPanstwoA"
        Me.lblPanstwoA.Size = New System.Drawing.Size(66, 18)
        Me.lblPanstwoA.TabIndex = 245
        Me.lblPanstwoA.Text = "państwo"
        '
        'lblMiastoA
        '
        Me.lblMiastoA.AutoSize = True
        Me.lblMiastoA.BackColor = System.Drawing.Color.Transparent
        Me.lblMiastoA.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblMiastoA.ForeColor = System.Drawing.Color.White
        Me.lblMiastoA.Location = New System.Drawing.Point(5, 104)
        Me.lblMiastoA.Name = "lblMiastoA"
        Me.lblMiastoA.Size = New System.Drawing.Size(55, 18)
        Me.lblMiastoA.TabIndex = 244
        Me.lblMiastoA.Text = "miasto"
        '
        'lblPlecA
        '
        Me.lblPlecA.AutoSize = True
        Me.lblPlecA.BackColor = System.Drawing.Color.Transparent
        Me.lblPlecA.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblPlecA.ForeColor = System.Drawing.Color.White
        Me.lblPlecA.Location = New System.Drawing.Point(296, 73)
        Me.lblPlecA.Name = "lblPlecA"
        Me.lblPlecA.Size = New System.Drawing.Size(37, 18)
        Me.lblPlecA.TabIndex = 243
        Me.lblPlecA.Text = "płeć"
        '
        'lblDataA
        '
        Me.lblDataA.AutoSize = True
        Me.lblDataA.BackColor = System.Drawing.Color.Transparent
        Me.lblDataA.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblDataA.ForeColor = System.Drawing.Color.White
        Me.lblDataA.Location = New System.Drawing.Point(5, 73)
        Me.lblDataA.Name = "lblDataA"
        Me.lblDataA.Size = New System.Drawing.Size(39, 18)
        Me.lblDataA.TabIndex = 242
        Me.lblDataA.Text = "data"
        '
        'lblNazwiskoA
        '
        Me.lblNazwiskoA.AutoSize = True
        Me.lblNazwiskoA.BackColor = System.Drawing.Color.Transparent
        Me.lblNazwiskoA.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblNazwiskoA.ForeColor = System.Drawing.Color.White
        Me.lblNazwiskoA.Location = New System.Drawing.Point(296, 42)
        Me.lblNazwiskoA.Name = "lblNazwiskoA"
        Me.lblNazwiskoA.Size = New System.Drawing.Size(72, 18)
        Me.lblNazwiskoA.TabIndex = 241
        Me.lblNazwiskoA.Text = "nazwisko"
        '
        'lblImieA
        '
        Me.lblImieA.AutoSize = True
        Me.lblImieA.BackColor = System.Drawing.Color.Transparent
        Me.lblImieA.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblImieA.ForeColor = System.Drawing.Color.White
        Me.lblImieA.Location = New System.Drawing.Point(5, 42)
        Me.lblImieA.Name = "lblImieA"
        Me.lblImieA.Size = New System.Drawing.Size(38, 18)
        Me.lblImieA.TabIndex = 240
        Me.lblImieA.Text = "imię"
        '
        'lblRekordA
        '
        Me.lblRekordA.AutoSize = True
        Me.lblRekordA.BackColor = System.Drawing.Color.Transparent
        Me.lblRekordA.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblRekordA.ForeColor = System.Drawing.Color.White
        Me.lblRekordA.Location = New System.Drawing.Point(5, 11)
        Me.lblRekordA.Name = "lblRekordA"
        Me.lblRekordA.Size = New System.Drawing.Size(53, 18)
        Me.lblRekordA.TabIndex = 239
        Me.lblRekordA.Text = "rekord"
        '
        'txtStrefaA
        '
        Me.txtStrefaA.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtStrefaA.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtStrefaA.Location = New System.Drawing.Point(367, 130)
        Me.txtStrefaA.MaxLength = 5
        Me.txtStrefaA.Name = "txtStrefaA"
        Me.txtStrefaA.ReadOnly = True
        Me.txtStrefaA.Size = New System.Drawing.Size(34, 29)
        Me.txtStrefaA.TabIndex = 9
        Me.txtStrefaA.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtPanstwoA
        '
        Me.txtPanstwoA.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtPanstwoA.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtPanstwoA.Location = New System.Drawing.Point(367, 99)
        Me.txtPanstwoA.MaxLength = 25
        Me.txtPanstwoA.Name = "txtPanstwoA"
        Me.txtPanstwoA.ReadOnly = True
        Me.txtPanstwoA.Size = New System.Drawing.Size(200, 29)
        Me.txtPanstwoA.TabIndex = 6
        Me.txtPanstwoA.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtMiastoA
        '
        Me.txtMiastoA.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtMiastoA.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtMiastoA.Location = New System.Drawing.Point(84, 99)
        Me.txtMiastoA.MaxLength = 25
        Me.txtMiastoA.Name = "txtMiastoA"
        Me.txtMiastoA.ReadOnly = True
        Me.txtMiastoA.Size = New System.Drawing.Size(200, 29)
        Me.txtMiastoA.TabIndex = 5
        Me.txtMiastoA.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtPlecA
        '
        Me.txtPlecA.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtPlecA.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtPlecA.Location = New System.Drawing.Point(367, 68)
        Me.txtPlecA.MaxLength = 1
        Me.txtPlecA.Name = "txtPlecA"
        Me.txtPlecA.ReadOnly = True
        Me.txtPlecA.Size = New System.Drawing.Size(34, 29)
        Me.txtPlecA.TabIndex = 4
        Me.txtPlecA.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtRecordA
        '
        Me.txtRecordA.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtRecordA.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtRecordA.Location = New System.Drawing.Point(84, 6)
        Me.txtRecordA.MaxLength = 5
        Me.txtRecordA.Name = "txtRecordA"
        Me.txtRecordA.ReadOnly = True
        Me.txtRecordA.Size = New System.Drawing.Size(52, 29)
        Me.txtRecordA.TabIndex = 229
        Me.txtRecordA.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtImieA
        '
        Me.txtImieA.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtImieA.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtImieA.Location = New System.Drawing.Point(84, 37)
        Me.txtImieA.MaxLength = 25
        Me.txtImieA.Name = "txtImieA"
        Me.txtImieA.ReadOnly = True
        Me.txtImieA.Size = New System.Drawing.Size(200, 29)
        Me.txtImieA.TabIndex = 0
        Me.txtImieA.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtDataA
        '
        Me.txtDataA.BackColor = System.Drawing.Color.White
        Me.txtDataA.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtDataA.Location = New System.Drawing.Point(84, 68)
        Me.txtDataA.MaxLength = 20
        Me.txtDataA.Name = "txtDataA"
        Me.txtDataA.ReadOnly = True
        Me.txtDataA.Size = New System.Drawing.Size(104, 29)
        Me.txtDataA.TabIndex = 2
        Me.txtDataA.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'cboSpisA
        '
        Me.cboSpisA.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.cboSpisA.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboSpisA.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cboSpisA.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboSpisA.Location = New System.Drawing.Point(108, 16)
        Me.cboSpisA.Name = "cboSpisA"
        Me.cboSpisA.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboSpisA.Size = New System.Drawing.Size(180, 30)
        Me.cboSpisA.Sorted = True
        Me.cboSpisA.TabIndex = 238
        Me.cboSpisA.TabStop = False
        Me.cboSpisA.Text = "Spisy tematyczne"
        '
        'cboSpisB
        '
        Me.cboSpisB.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.cboSpisB.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboSpisB.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cboSpisB.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboSpisB.Location = New System.Drawing.Point(694, 16)
        Me.cboSpisB.Name = "cboSpisB"
        Me.cboSpisB.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboSpisB.Size = New System.Drawing.Size(180, 30)
        Me.cboSpisB.Sorted = True
        Me.cboSpisB.TabIndex = 239
        Me.cboSpisB.TabStop = False
        Me.cboSpisB.Text = "Spisy tematyczne"
        '
        'panB
        '
        Me.panB.BackgroundImage = CType(resources.GetObject("panB.BackgroundImage"), System.Drawing.Image)
        Me.panB.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.panB.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.panB.Controls.Add(Me.lblCzasB)
        Me.panB.Controls.Add(Me.txtNazwiskoB)
        Me.panB.Controls.Add(Me.txtCzasB)
        Me.panB.Controls.Add(Me.txtSzerokoscB)
        Me.panB.Controls.Add(Me.txtKomentarzB)
        Me.panB.Controls.Add(Me.txtDlugoscB)
        Me.panB.Controls.Add(Me.lblKomentarzB)
        Me.panB.Controls.Add(Me.lblStrefaB)
        Me.panB.Controls.Add(Me.lblWspolrzedneB)
        Me.panB.Controls.Add(Me.lblPanstwoB)
        Me.panB.Controls.Add(Me.lblMiastoB)
        Me.panB.Controls.Add(Me.lblPlecB)
        Me.panB.Controls.Add(Me.lblDataB)
        Me.panB.Controls.Add(Me.lblNazwiskoB)
        Me.panB.Controls.Add(Me.lblImieB)
        Me.panB.Controls.Add(Me.lblRekordB)
        Me.panB.Controls.Add(Me.txtStrefaB)
        Me.panB.Controls.Add(Me.txtPanstwoB)
        Me.panB.Controls.Add(Me.txtMiastoB)
        Me.panB.Controls.Add(Me.txtDataB)
        Me.panB.Controls.Add(Me.txtPlecB)
        Me.panB.Controls.Add(Me.txtRecordB)
        Me.panB.Controls.Add(Me.txtImieB)
        Me.panB.Location = New System.Drawing.Point(598, 328)
        Me.panB.Name = "panB"
        Me.panB.Size = New System.Drawing.Size(580, 197)
        Me.panB.TabIndex = 0
        '
        'txtNazwiskoB
        '
        Me.txtNazwiskoB.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtNazwiskoB.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtNazwiskoB.Location = New System.Drawing.Point(367, 37)
        Me.txtNazwiskoB.MaxLength = 25
        Me.txtNazwiskoB.Name = "txtNazwiskoB"
        Me.txtNazwiskoB.ReadOnly = True
        Me.txtNazwiskoB.Size = New System.Drawing.Size(200, 29)
        Me.txtNazwiskoB.TabIndex = 1
        Me.txtNazwiskoB.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtCzasB
        '
        Me.txtCzasB.BackColor = System.Drawing.Color.White
        Me.txtCzasB.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtCzasB.Location = New System.Drawing.Point(194, 68)
        Me.txtCzasB.MaxLength = 20
        Me.txtCzasB.Name = "txtCzasB"
        Me.txtCzasB.ReadOnly = True
        Me.txtCzasB.Size = New System.Drawing.Size(90, 29)
        Me.txtCzasB.TabIndex = 3
        Me.txtCzasB.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtSzerokoscB
        '
        Me.txtSzerokoscB.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtSzerokoscB.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtSzerokoscB.Location = New System.Drawing.Point(194, 130)
        Me.txtSzerokoscB.MaxLength = 25
        Me.txtSzerokoscB.Name = "txtSzerokoscB"
        Me.txtSzerokoscB.ReadOnly = True
        Me.txtSzerokoscB.Size = New System.Drawing.Size(90, 29)
        Me.txtSzerokoscB.TabIndex = 8
        Me.txtSzerokoscB.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtKomentarzB
        '
        Me.txtKomentarzB.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtKomentarzB.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtKomentarzB.Location = New System.Drawing.Point(84, 161)
        Me.txtKomentarzB.Name = "txtKomentarzB"
        Me.txtKomentarzB.ReadOnly = True
        Me.txtKomentarzB.Size = New System.Drawing.Size(483, 29)
        Me.txtKomentarzB.TabIndex = 10
        Me.txtKomentarzB.Text = ""
        '
        'txtDlugoscB
        '
        Me.txtDlugoscB.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtDlugoscB.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtDlugoscB.Location = New System.Drawing.Point(84, 130)
        Me.txtDlugoscB.MaxLength = 25
        Me.txtDlugoscB.Name = "txtDlugoscB"
        Me.txtDlugoscB.ReadOnly = True
        Me.txtDlugoscB.Size = New System.Drawing.Size(104, 29)
        Me.txtDlugoscB.TabIndex = 7
        Me.txtDlugoscB.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblKomentarzB
        '
        Me.lblKomentarzB.AutoSize = True
        Me.lblKomentarzB.BackColor = System.Drawing.Color.Transparent
        Me.lblKomentarzB.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblKomentarzB.ForeColor = System.Drawing.Color.White
        Me.lblKomentarzB.Location = New System.Drawing.Point(5, 166)
        Me.lblKomentarzB.Name = "lblKomentarzB"
        Me.lblKomentarzB.Size = New System.Drawing.Size(80, 18)
        Me.lblKomentarzB.TabIndex = 248
        Me.lblKomentarzB.Text = "komentarz"
        '
        'lblStrefaB
        '
        Me.lblStrefaB.AutoSize = True
        Me.lblStrefaB.BackColor = System.Drawing.Color.Transparent
        Me.lblStrefaB.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblStrefaB.ForeColor = System.Drawing.Color.White
        Me.lblStrefaB.Location = New System.Drawing.Point(296, 135)
        Me.lblStrefaB.Name = "lblStrefaB"
        Me.lblStrefaB.Size = New System.Drawing.Size(70, 18)
        Me.lblStrefaB.TabIndex = 247
        Me.lblStrefaB.Text = "strefa cz."
        '
        'lblWspolrzedneB
        '
        Me.lblWspolrzedneB.AutoSize = True
        Me.lblWspolrzedneB.BackColor = System.Drawing.Color.Transparent
        Me.lblWspolrzedneB.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblWspolrzedneB.ForeColor = System.Drawing.Color.White
        Me.lblWspolrzedneB.Location = New System.Drawing.Point(5, 135)
        Me.lblWspolrzedneB.Name = "lblWspolrzedneB"
        Me.lblWspolrzedneB.Size = New System.Drawing.Size(84, 18)
        Me.lblWspolrzedneB.TabIndex = 246
        Me.lblWspolrzedneB.Text = "wsp.geogr."
        '
        'lblPanstwoB
        '
        Me.lblPanstwoB.AutoSize = True
        Me.lblPanstwoB.BackColor = System.Drawing.Color.Transparent
        Me.lblPanstwoB.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblPanstwoB.ForeColor = System.Drawing.Color.White
        Me.lblPanstwoB.Location = New System.Drawing.Point(296, 104)
        Me.lblPanstwoB.Name = "lblPanstwoB"
        Me.lblPanstwoB.Size = New System.Drawing.Size(66, 18)
        Me.lblPanstwoB.TabIndex = 245
        Me.lblPanstwoB.Text = "państwo"
        '
        'lblMiastoB
        '
        Me.lblMiastoB.AutoSize = True
        Me.lblMiastoB.BackColor = System.Drawing.Color.Transparent
        Me.lblMiastoB.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblMiastoB.ForeColor = System.Drawing.Color.White
        Me.lblMiastoB.Location = New System.Drawing.Point(5, 104)
        Me.lblMiastoB.Name = "lblMiastoB"
        Me.lblMiastoB.Size = New System.Drawing.Size(55, 18)
        Me.lblMiastoB.TabIndex = 244
        Me.lblMiastoB.Text = "miasto"
        '
        'lblPlecB
        '
        Me.lblPlecB.AutoSize = True
        Me.lblPlecB.BackColor = System.Drawing.Color.Transparent
        Me.lblPlecB.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblPlecB.ForeColor = System.Drawing.Color.White
        Me.lblPlecB.Location = New System.Drawing.Point(296, 73)
        Me.lblPlecB.Name = "lblPlecB"
        Me.lblPlecB.Size = New System.Drawing.Size(37, 18)
        Me.lblPlecB.TabIndex = 243
        Me.lblPlecB.Text = "płeć"
        '
        'lblDataB
        '
        Me.lblDataB.AutoSize = True
        Me.lblDataB.BackColor = System.Drawing.Color.Transparent
        Me.lblDataB.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblDataB.ForeColor = System.Drawing.Color.White
        Me.lblDataB.Location = New System.Drawing.Point(5, 73)
        Me.lblDataB.Name = "lblDataB"
        Me.lblDataB.Size = New System.Drawing.Size(39, 18)
        Me.lblDataB.TabIndex = 242
        Me.lblDataB.Text = "data"
        '
        'lblNazwiskoB
        '
        Me.lblNazwiskoB.AutoSize = True
        Me.lblNazwiskoB.BackColor = System.Drawing.Color.Transparent
        Me.lblNazwiskoB.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblNazwiskoB.ForeColor = System.Drawing.Color.White
        Me.lblNazwiskoB.Location = New System.Drawing.Point(296, 42)
        Me.lblNazwiskoB.Name = "lblNazwiskoB"
        Me.lblNazwiskoB.Size = New System.Drawing.Size(72, 18)
        Me.lblNazwiskoB.TabIndex = 241
        Me.lblNazwiskoB.Text = "nazwisko"
        '
        'lblImieB
        '
        Me.lblImieB.AutoSize = True
        Me.lblImieB.BackColor = System.Drawing.Color.Transparent
        Me.lblImieB.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblImieB.ForeColor = System.Drawing.Color.White
        Me.lblImieB.Location = New System.Drawing.Point(5, 42)
        Me.lblImieB.Name = "lblImieB"
        Me.lblImieB.Size = New System.Drawing.Size(38, 18)
        Me.lblImieB.TabIndex = 240
        Me.lblImieB.Text = "imię"
        '
        'lblRekordB
        '
        Me.lblRekordB.AutoSize = True
        Me.lblRekordB.BackColor = System.Drawing.Color.Transparent
        Me.lblRekordB.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblRekordB.ForeColor = System.Drawing.Color.White
        Me.lblRekordB.Location = New System.Drawing.Point(5, 11)
        Me.lblRekordB.Name = "lblRekordB"
        Me.lblRekordB.Size = New System.Drawing.Size(53, 18)
        Me.lblRekordB.TabIndex = 239
        Me.lblRekordB.Text = "rekord"
        '
        'txtStrefaB
        '
        Me.txtStrefaB.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtStrefaB.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtStrefaB.Location = New System.Drawing.Point(367, 130)
        Me.txtStrefaB.MaxLength = 5
        Me.txtStrefaB.Name = "txtStrefaB"
        Me.txtStrefaB.ReadOnly = True
        Me.txtStrefaB.Size = New System.Drawing.Size(34, 29)
        Me.txtStrefaB.TabIndex = 9
        Me.txtStrefaB.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtPanstwoB
        '
        Me.txtPanstwoB.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtPanstwoB.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtPanstwoB.Location = New System.Drawing.Point(367, 99)
        Me.txtPanstwoB.MaxLength = 25
        Me.txtPanstwoB.Name = "txtPanstwoB"
        Me.txtPanstwoB.ReadOnly = True
        Me.txtPanstwoB.Size = New System.Drawing.Size(200, 29)
        Me.txtPanstwoB.TabIndex = 6
        Me.txtPanstwoB.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtMiastoB
        '
        Me.txtMiastoB.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtMiastoB.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtMiastoB.Location = New System.Drawing.Point(84, 99)
        Me.txtMiastoB.MaxLength = 25
        Me.txtMiastoB.Name = "txtMiastoB"
        Me.txtMiastoB.ReadOnly = True
        Me.txtMiastoB.Size = New System.Drawing.Size(200, 29)
        Me.txtMiastoB.TabIndex = 5
        Me.txtMiastoB.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtDataB
        '
        Me.txtDataB.BackColor = System.Drawing.Color.White
        Me.txtDataB.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtDataB.Location = New System.Drawing.Point(84, 68)
        Me.txtDataB.MaxLength = 20
        Me.txtDataB.Name = "txtDataB"
        Me.txtDataB.ReadOnly = True
        Me.txtDataB.Size = New System.Drawing.Size(104, 29)
        Me.txtDataB.TabIndex = 2
        Me.txtDataB.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtPlecB
        '
        Me.txtPlecB.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtPlecB.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtPlecB.Location = New System.Drawing.Point(367, 68)
        Me.txtPlecB.MaxLength = 1
        Me.txtPlecB.Name = "txtPlecB"
        Me.txtPlecB.ReadOnly = True
        Me.txtPlecB.Size = New System.Drawing.Size(28, 29)
        Me.txtPlecB.TabIndex = 4
        Me.txtPlecB.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtRecordB
        '
        Me.txtRecordB.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtRecordB.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtRecordB.Location = New System.Drawing.Point(84, 6)
        Me.txtRecordB.MaxLength = 5
        Me.txtRecordB.Name = "txtRecordB"
        Me.txtRecordB.ReadOnly = True
        Me.txtRecordB.Size = New System.Drawing.Size(52, 29)
        Me.txtRecordB.TabIndex = 229
        Me.txtRecordB.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtImieB
        '
        Me.txtImieB.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtImieB.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtImieB.Location = New System.Drawing.Point(84, 37)
        Me.txtImieB.MaxLength = 25
        Me.txtImieB.Name = "txtImieB"
        Me.txtImieB.ReadOnly = True
        Me.txtImieB.Size = New System.Drawing.Size(200, 29)
        Me.txtImieB.TabIndex = 0
        Me.txtImieB.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblSpisA
        '
        Me.lblSpisA.AutoSize = True
        Me.lblSpisA.BackColor = System.Drawing.Color.Transparent
        Me.lblSpisA.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblSpisA.ForeColor = System.Drawing.Color.White
        Me.lblSpisA.Location = New System.Drawing.Point(322, 20)
        Me.lblSpisA.Name = "lblSpisA"
        Me.lblSpisA.Size = New System.Drawing.Size(112, 24)
        Me.lblSpisA.TabIndex = 241
        Me.lblSpisA.Text = "Nowy spis:"
        Me.lblSpisA.Visible = False
        '
        'txtSpisA
        '
        Me.txtSpisA.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtSpisA.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtSpisA.Location = New System.Drawing.Point(432, 16)
        Me.txtSpisA.Name = "txtSpisA"
        Me.txtSpisA.Size = New System.Drawing.Size(160, 29)
        Me.txtSpisA.TabIndex = 242
        Me.txtSpisA.Visible = False
        '
        'lblSpisB
        '
        Me.lblSpisB.AutoSize = True
        Me.lblSpisB.BackColor = System.Drawing.Color.Transparent
        Me.lblSpisB.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblSpisB.ForeColor = System.Drawing.Color.White
        Me.lblSpisB.Location = New System.Drawing.Point(908, 20)
        Me.lblSpisB.Name = "lblSpisB"
        Me.lblSpisB.Size = New System.Drawing.Size(112, 24)
        Me.lblSpisB.TabIndex = 243
        Me.lblSpisB.Text = "Nowy spis:"
        Me.lblSpisB.Visible = False
        '
        'txtSpisB
        '
        Me.txtSpisB.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtSpisB.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtSpisB.Location = New System.Drawing.Point(1018, 16)
        Me.txtSpisB.Name = "txtSpisB"
        Me.txtSpisB.Size = New System.Drawing.Size(160, 29)
        Me.txtSpisB.TabIndex = 244
        Me.txtSpisB.Visible = False
        '
        'lblRecordy
        '
        Me.lblRecordy.AutoSize = True
        Me.lblRecordy.BackColor = System.Drawing.Color.Transparent
        Me.lblRecordy.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblRecordy.ForeColor = System.Drawing.Color.White
        Me.lblRecordy.Location = New System.Drawing.Point(14, 581)
        Me.lblRecordy.Name = "lblRecordy"
        Me.lblRecordy.Size = New System.Drawing.Size(223, 24)
        Me.lblRecordy.TabIndex = 245
        Me.lblRecordy.Text = "Operacje na rekordach"
        '
        'lblSpisy
        '
        Me.lblSpisy.AutoSize = True
        Me.lblSpisy.BackColor = System.Drawing.Color.Transparent
        Me.lblSpisy.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblSpisy.ForeColor = System.Drawing.Color.White
        Me.lblSpisy.Location = New System.Drawing.Point(662, 581)
        Me.lblSpisy.Name = "lblSpisy"
        Me.lblSpisy.Size = New System.Drawing.Size(202, 24)
        Me.lblSpisy.TabIndex = 246
        Me.lblSpisy.Text = "Operacje na spisach"
        '
        'numOd
        '
        Me.numOd.BackColor = System.Drawing.Color.White
        Me.numOd.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.numOd.Location = New System.Drawing.Point(346, 577)
        Me.numOd.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.numOd.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numOd.Name = "numOd"
        Me.numOd.Size = New System.Drawing.Size(71, 29)
        Me.numOd.TabIndex = 247
        Me.numOd.Tag = ""
        Me.numOd.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.numOd.Value = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numOd.Visible = False
        '
        'numDo
        '
        Me.numDo.BackColor = System.Drawing.Color.White
        Me.numDo.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.numDo.Location = New System.Drawing.Point(456, 577)
        Me.numDo.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.numDo.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numDo.Name = "numDo"
        Me.numDo.Size = New System.Drawing.Size(71, 29)
        Me.numDo.TabIndex = 248
        Me.numDo.Tag = ""
        Me.numDo.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.numDo.Value = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numDo.Visible = False
        '
        'lblOd
        '
        Me.lblOd.AutoSize = True
        Me.lblOd.BackColor = System.Drawing.Color.Transparent
        Me.lblOd.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblOd.ForeColor = System.Drawing.Color.White
        Me.lblOd.Location = New System.Drawing.Point(316, 585)
        Me.lblOd.Name = "lblOd"
        Me.lblOd.Size = New System.Drawing.Size(30, 18)
        Me.lblOd.TabIndex = 249
        Me.lblOd.Text = "od:"
        Me.lblOd.Visible = False
        '
        'lblDo
        '
        Me.lblDo.AutoSize = True
        Me.lblDo.BackColor = System.Drawing.Color.Transparent
        Me.lblDo.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblDo.ForeColor = System.Drawing.Color.White
        Me.lblDo.Location = New System.Drawing.Point(426, 586)
        Me.lblDo.Name = "lblDo"
        Me.lblDo.Size = New System.Drawing.Size(30, 18)
        Me.lblDo.TabIndex = 250
        Me.lblDo.Text = "do:"
        Me.lblDo.Visible = False
        '
        'cmdZaznacz
        '
        Me.cmdZaznacz.BackColor = System.Drawing.SystemColors.Control
        Me.cmdZaznacz.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdZaznacz.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cmdZaznacz.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdZaznacz.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdZaznacz.Location = New System.Drawing.Point(243, 581)
        Me.cmdZaznacz.Name = "cmdZaznacz"
        Me.cmdZaznacz.Size = New System.Drawing.Size(72, 26)
        Me.cmdZaznacz.TabIndex = 250
        Me.cmdZaznacz.Text = "Zaznacz"
        Me.cmdZaznacz.UseVisualStyleBackColor = False
        Me.cmdZaznacz.Visible = False
        '
        'lblCzasA
        '
        Me.lblCzasA.AutoSize = True
        Me.lblCzasA.BackColor = System.Drawing.Color.Transparent
        Me.lblCzasA.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblCzasA.ForeColor = System.Drawing.Color.White
        Me.lblCzasA.Location = New System.Drawing.Point(42, 73)
        Me.lblCzasA.Name = "lblCzasA"
        Me.lblCzasA.Size = New System.Drawing.Size(40, 18)
        Me.lblCzasA.TabIndex = 250
        Me.lblCzasA.Text = "czas"
        '
        'lblCzasB
        '
        Me.lblCzasB.AutoSize = True
        Me.lblCzasB.BackColor = System.Drawing.Color.Transparent
        Me.lblCzasB.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblCzasB.ForeColor = System.Drawing.Color.White
        Me.lblCzasB.Location = New System.Drawing.Point(42, 73)
        Me.lblCzasB.Name = "lblCzasB"
        Me.lblCzasB.Size = New System.Drawing.Size(40, 18)
        Me.lblCzasB.TabIndex = 249
        Me.lblCzasB.Text = "czas"
        '
        'idA
        '
        Me.idA.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.idA.HeaderText = "lp"
        Me.idA.Name = "idA"
        Me.idA.ReadOnly = True
        Me.idA.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.idA.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.idA.Width = 35
        '
        'imieA
        '
        Me.imieA.HeaderText = "imię"
        Me.imieA.Name = "imieA"
        Me.imieA.ReadOnly = True
        Me.imieA.Width = 85
        '
        'nazwiskoA
        '
        Me.nazwiskoA.HeaderText = "nazwisko"
        Me.nazwiskoA.Name = "nazwiskoA"
        Me.nazwiskoA.ReadOnly = True
        '
        'plecA
        '
        Me.plecA.HeaderText = "pł"
        Me.plecA.Name = "plecA"
        Me.plecA.ReadOnly = True
        Me.plecA.Width = 20
        '
        'dataA
        '
        Me.dataA.HeaderText = "data"
        Me.dataA.Name = "dataA"
        Me.dataA.ReadOnly = True
        Me.dataA.Width = 70
        '
        'czasA
        '
        Me.czasA.HeaderText = "czas"
        Me.czasA.Name = "czasA"
        Me.czasA.ReadOnly = True
        Me.czasA.Width = 60
        '
        'miastoA
        '
        Me.miastoA.HeaderText = "miejscowość"
        Me.miastoA.Name = "miastoA"
        Me.miastoA.ReadOnly = True
        Me.miastoA.Width = 90
        '
        'panstwoA
        '
        Me.panstwoA.HeaderText = "państwo"
        Me.panstwoA.Name = "panstwoA"
        Me.panstwoA.ReadOnly = True
        Me.panstwoA.Width = 70
        '
        'strefaA
        '
        Me.strefaA.HeaderText = "s.c."
        Me.strefaA.Name = "strefaA"
        Me.strefaA.ReadOnly = True
        Me.strefaA.Width = 30
        '
        'idB
        '
        Me.idB.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.idB.HeaderText = "lp"
        Me.idB.Name = "idB"
        Me.idB.ReadOnly = True
        Me.idB.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.idB.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.idB.Width = 35
        '
        'imieB
        '
        Me.imieB.HeaderText = "imię"
        Me.imieB.Name = "imieB"
        Me.imieB.ReadOnly = True
        Me.imieB.Width = 85
        '
        'nazwiskoB
        '
        Me.nazwiskoB.HeaderText = "nazwisko"
        Me.nazwiskoB.Name = "nazwiskoB"
        Me.nazwiskoB.ReadOnly = True
        '
        'plecB
        '
        Me.plecB.HeaderText = "pł"
        Me.plecB.Name = "plecB"
        Me.plecB.ReadOnly = True
        Me.plecB.Width = 20
        '
        'dataB
        '
        Me.dataB.HeaderText = "data"
        Me.dataB.Name = "dataB"
        Me.dataB.ReadOnly = True
        Me.dataB.Width = 70
        '
        'czasB
        '
        Me.czasB.HeaderText = "czas"
        Me.czasB.Name = "czasB"
        Me.czasB.ReadOnly = True
        Me.czasB.Width = 60
        '
        'miastoB
        '
        Me.miastoB.HeaderText = "miejscowość"
        Me.miastoB.Name = "miastoB"
        Me.miastoB.ReadOnly = True
        Me.miastoB.Width = 90
        '
        'panstwoB
        '
        Me.panstwoB.HeaderText = "państwo"
        Me.panstwoB.Name = "panstwoB"
        Me.panstwoB.ReadOnly = True
        Me.panstwoB.Width = 70
        '
        'strefaB
        '
        Me.strefaB.HeaderText = "s.c."
        Me.strefaB.Name = "strefaB"
        Me.strefaB.ReadOnly = True
        Me.strefaB.Width = 30
        '
        'frmBazy
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.BackgroundImage = My.Resources.Resources.niebo_blue
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(1190, 667)
        Me.ControlBox = False
        Me.Controls.Add(Me.cmdZaznacz)
        Me.Controls.Add(Me.lblDo)
        Me.Controls.Add(Me.lblOd)
        Me.Controls.Add(Me.numDo)
        Me.Controls.Add(Me.numOd)
        Me.Controls.Add(Me.lblSpisy)
        Me.Controls.Add(Me.lblRecordy)
        Me.Controls.Add(Me.txtSpisB)
        Me.Controls.Add(Me.lblSpisB)
        Me.Controls.Add(Me.txtSpisA)
        Me.Controls.Add(Me.lblSpisA)
        Me.Controls.Add(Me.panB)
        Me.Controls.Add(Me.cboSpisB)
        Me.Controls.Add(Me.cboSpisA)
        Me.Controls.Add(Me.panA)
        Me.Controls.Add(Me.BindingNavigatorB)
        Me.Controls.Add(Me.BindingNavigatorA)
        Me.Controls.Add(Me.cmdZamknij)
        Me.Controls.Add(Me.cmdDrukujSpis)
        Me.Controls.Add(Me.cmdUsunSpis)
        Me.Controls.Add(Me.cmdZmienSpis)
        Me.Controls.Add(Me.cmdUtworzSpis)
        Me.Controls.Add(Me.cmdAnuluj)
        Me.Controls.Add(Me.cmdPotwierdz)
        Me.Controls.Add(Me.cmdUsunRekord)
        Me.Controls.Add(Me.cmdZmienRekord)
        Me.Controls.Add(Me.cmdPrzeniesRekord)
        Me.Controls.Add(Me.cmdKopiujRekord)
        Me.Controls.Add(Me.optSpisB)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.optSpisA)
        Me.Controls.Add(Me.Panel1)
        Me.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Location = New System.Drawing.Point(0, 200)
        Me.Name = "frmBazy"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Panel1.ResumeLayout(False)
        CType(Me.dgvSpisA, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        CType(Me.dgvSpisB, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BindingNavigatorA, System.ComponentModel.ISupportInitialize).EndInit()
        Me.BindingNavigatorA.ResumeLayout(False)
        Me.BindingNavigatorA.PerformLayout()
        CType(Me.BindingNavigatorB, System.ComponentModel.ISupportInitialize).EndInit()
        Me.BindingNavigatorB.ResumeLayout(False)
        Me.BindingNavigatorB.PerformLayout()
        Me.panA.ResumeLayout(False)
        Me.panA.PerformLayout()
        Me.panB.ResumeLayout(False)
        Me.panB.PerformLayout()
        CType(Me.numOd, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numDo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
