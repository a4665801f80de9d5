Partial Class frmOsoby
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle20 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle21 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle22 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmOsoby))
        Me.dgvOsoby = New System.Windows.Forms.DataGridView
        Me.id = New System.Windows.Forms.DataGridViewButtonColumn
        Me.imię = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.nazwisko = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.płeć = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.data = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.miejscowość = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.państwo = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Słońce = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Księżyc = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Merkury = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Wenus = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Mars = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Ceres = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Jowisz = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Saturn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Uran = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Neptun = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Pluton = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Eris = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Ascendent = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.MC = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Węzeł = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Lilith = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Chiron = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.panMiasta = New System.Windows.Forms.Panel
        Me.txtDom9 = New System.Windows.Forms.TextBox
        Me.txtPlaneta8 = New System.Windows.Forms.TextBox
        Me.txtPlaneta15 = New System.Windows.Forms.TextBox
        Me.txtPlaneta9 = New System.Windows.Forms.TextBox
        Me.txtDom1 = New System.Windows.Forms.TextBox
        Me.txtWspolrzedne = New System.Windows.Forms.TextBox
        Me.lblPozycje = New System.Windows.Forms.Label
        Me.txtDom11 = New System.Windows.Forms.TextBox
        Me.lblDom12 = New System.Windows.Forms.Label
        Me.txtDom10 = New System.Windows.Forms.TextBox
        Me.txtDom4 = New System.Windows.Forms.TextBox
        Me.cboDomy = New System.Windows.Forms.ComboBox
        Me.lblSystem = New System.Windows.Forms.Label
        Me.txtPlaneta13 = New System.Windows.Forms.TextBox
        Me.txtDom12 = New System.Windows.Forms.TextBox
        Me.lblDom11 = New System.Windows.Forms.Label
        Me.lblDom10 = New System.Windows.Forms.Label
        Me.lblDom9 = New System.Windows.Forms.Label
        Me.txtDom8 = New System.Windows.Forms.TextBox
        Me.lblDom8 = New System.Windows.Forms.Label
        Me.txtDom7 = New System.Windows.Forms.TextBox
        Me.lblDom7 = New System.Windows.Forms.Label
        Me.lblDom6 = New System.Windows.Forms.Label
        Me.lblDom5 = New System.Windows.Forms.Label
        Me.lblDom4 = New System.Windows.Forms.Label
        Me.txtDom6 = New System.Windows.Forms.TextBox
        Me.txtDom5 = New System.Windows.Forms.TextBox
        Me.txtDom2 = New System.Windows.Forms.TextBox
        Me.lblDom3 = New System.Windows.Forms.Label
        Me.lblDomy = New System.Windows.Forms.Label
        Me.lblDom2 = New System.Windows.Forms.Label
        Me.lblDom1 = New System.Windows.Forms.Label
        Me.txtPlaneta14 = New System.Windows.Forms.TextBox
        Me.txtPlaneta12 = New System.Windows.Forms.TextBox
        Me.txtPlaneta11 = New System.Windows.Forms.TextBox
        Me.txtPlaneta10 = New System.Windows.Forms.TextBox
        Me.lblPlaneta15 = New System.Windows.Forms.Label
        Me.lblPlaneta14 = New System.Windows.Forms.Label
        Me.lblPlaneta13 = New System.Windows.Forms.Label
        Me.lblPlaneta12 = New System.Windows.Forms.Label
        Me.lblPlaneta11 = New System.Windows.Forms.Label
        Me.lblPlaneta10 = New System.Windows.Forms.Label
        Me.lblPlanety = New System.Windows.Forms.Label
        Me.txtKomentarz = New System.Windows.Forms.RichTextBox
        Me.txtPlaneta7 = New System.Windows.Forms.TextBox
        Me.lblKomentarz = New System.Windows.Forms.Label
        Me.txtPlaneta6 = New System.Windows.Forms.TextBox
        Me.txtStrefa = New System.Windows.Forms.TextBox
        Me.txtPlaneta5 = New System.Windows.Forms.TextBox
        Me.lblPlaneta9 = New System.Windows.Forms.Label
        Me.txtPlaneta4 = New System.Windows.Forms.TextBox
        Me.txtPanstwo = New System.Windows.Forms.TextBox
        Me.txtPlaneta2 = New System.Windows.Forms.TextBox
        Me.lblPanstwo = New System.Windows.Forms.Label
        Me.lblPlaneta3 = New System.Windows.Forms.Label
        Me.lblPlaneta8 = New System.Windows.Forms.Label
        Me.lblPlaneta4 = New System.Windows.Forms.Label
        Me.lblPlaneta7 = New System.Windows.Forms.Label
        Me.lblPlaneta6 = New System.Windows.Forms.Label
        Me.lblPlaneta5 = New System.Windows.Forms.Label
        Me.lblPlaneta2 = New System.Windows.Forms.Label
        Me.lblPlaneta1 = New System.Windows.Forms.Label
        Me.txtMiejscowosc = New System.Windows.Forms.TextBox
        Me.lblMiasto = New System.Windows.Forms.Label
        Me.txtData = New System.Windows.Forms.TextBox
        Me.txtPlec = New System.Windows.Forms.TextBox
        Me.txtNazwisko = New System.Windows.Forms.TextBox
        Me.txtRecord = New System.Windows.Forms.TextBox
        Me.txtImie = New System.Windows.Forms.TextBox
        Me.lblData = New System.Windows.Forms.Label
        Me.lblNazwisko = New System.Windows.Forms.Label
        Me.lblImie = New System.Windows.Forms.Label
        Me.lblPlec = New System.Windows.Forms.Label
        Me.lblRecord = New System.Windows.Forms.Label
        Me.lblWspolrzedne = New System.Windows.Forms.Label
        Me.txtDom3 = New System.Windows.Forms.TextBox
        Me.txtPlaneta1 = New System.Windows.Forms.TextBox
        Me.txtPlaneta3 = New System.Windows.Forms.TextBox
        Me.cmdUsun = New System.Windows.Forms.Button
        Me.cmdZmien = New System.Windows.Forms.Button
        Me.cmdPrzegladaj = New System.Windows.Forms.Button
        Me.panKolko = New System.Windows.Forms.Panel
        Me.cboSpisy = New System.Windows.Forms.ComboBox
        Me.cmdOdtworz = New System.Windows.Forms.Button
        Me.fraInformacja = New System.Windows.Forms.GroupBox
        Me.opt1 = New System.Windows.Forms.RadioButton
        Me.chk10 = New System.Windows.Forms.CheckBox
        Me.txtPorównanie = New System.Windows.Forms.TextBox
        Me.chk15 = New System.Windows.Forms.CheckBox
        Me.chk13 = New System.Windows.Forms.CheckBox
        Me.chk11 = New System.Windows.Forms.CheckBox
        Me.chk9 = New System.Windows.Forms.CheckBox
        Me.chk12 = New System.Windows.Forms.CheckBox
        Me.chk14 = New System.Windows.Forms.CheckBox
        Me.chk7 = New System.Windows.Forms.CheckBox
        Me.chk6 = New System.Windows.Forms.CheckBox
        Me.opt15 = New System.Windows.Forms.RadioButton
        Me.opt13 = New System.Windows.Forms.RadioButton
        Me.opt11 = New System.Windows.Forms.RadioButton
        Me.opt6 = New System.Windows.Forms.RadioButton
        Me.opt2 = New System.Windows.Forms.RadioButton
        Me.chk5 = New System.Windows.Forms.CheckBox
        Me.chk4 = New System.Windows.Forms.CheckBox
        Me.chk3 = New System.Windows.Forms.CheckBox
        Me.chk1 = New System.Windows.Forms.CheckBox
        Me.chk2 = New System.Windows.Forms.CheckBox
        Me.chk8 = New System.Windows.Forms.CheckBox
        Me.cboWarunki = New System.Windows.Forms.ComboBox
        Me.opt14 = New System.Windows.Forms.RadioButton
        Me.opt10 = New System.Windows.Forms.RadioButton
        Me.opt9 = New System.Windows.Forms.RadioButton
        Me.opt12 = New System.Windows.Forms.RadioButton
        Me.opt8 = New System.Windows.Forms.RadioButton
        Me.opt7 = New System.Windows.Forms.RadioButton
        Me.opt5 = New System.Windows.Forms.RadioButton
        Me.opt4 = New System.Windows.Forms.RadioButton
        Me.opt3 = New System.Windows.Forms.RadioButton
        Me.fraWarunki = New System.Windows.Forms.GroupBox
        Me.txtImie1 = New System.Windows.Forms.TextBox
        Me.txtEkliptykaMinuty2 = New System.Windows.Forms.NumericUpDown
        Me.txtEkliptykaStopnie2 = New System.Windows.Forms.NumericUpDown
        Me.lblEkliptyka2 = New System.Windows.Forms.Label
        Me.txtEkliptykaMinuty1 = New System.Windows.Forms.NumericUpDown
        Me.txtEkliptykaStopnie1 = New System.Windows.Forms.NumericUpDown
        Me.lblStopnie2 = New System.Windows.Forms.Label
        Me.lblCzas1 = New System.Windows.Forms.Label
        Me.lblCzas2 = New System.Windows.Forms.Label
        Me.lblData2 = New System.Windows.Forms.Label
        Me.lblData1 = New System.Windows.Forms.Label
        Me.lblEkliptyka1 = New System.Windows.Forms.Label
        Me.txtEkliptykaZnak2 = New System.Windows.Forms.TextBox
        Me.txtEkliptykaZnak1 = New System.Windows.Forms.TextBox
        Me.txtCzas2 = New System.Windows.Forms.DateTimePicker
        Me.txtCzas1 = New System.Windows.Forms.DateTimePicker
        Me.txtData2 = New System.Windows.Forms.DateTimePicker
        Me.txtData1 = New System.Windows.Forms.DateTimePicker
        Me.lblPanstwo1 = New System.Windows.Forms.Label
        Me.lblMiasto1 = New System.Windows.Forms.Label
        Me.lblNazwisko1 = New System.Windows.Forms.Label
        Me.lblImie1 = New System.Windows.Forms.Label
        Me.txtNazwisko1 = New System.Windows.Forms.TextBox
        Me.lblPlec1 = New System.Windows.Forms.Label
        Me.txtPlec1 = New System.Windows.Forms.TextBox
        Me.txtPanstwo1 = New System.Windows.Forms.TextBox
        Me.txtMiasto1 = New System.Windows.Forms.TextBox
        Me.cmdSzukaj = New System.Windows.Forms.Button
        Me.lblStopnie1 = New System.Windows.Forms.Label
        Me.lblMinuty1 = New System.Windows.Forms.Label
        Me.lblMinuty2 = New System.Windows.Forms.Label
        Me.fraPlaneta = New System.Windows.Forms.GroupBox
        Me.optPlanetaD = New System.Windows.Forms.RadioButton
        Me.optPlaneta1 = New System.Windows.Forms.RadioButton
        Me.optPlaneta2 = New System.Windows.Forms.RadioButton
        Me.optPlaneta12 = New System.Windows.Forms.RadioButton
        Me.optPlaneta3 = New System.Windows.Forms.RadioButton
        Me.optPlaneta4 = New System.Windows.Forms.RadioButton
        Me.optPlaneta5 = New System.Windows.Forms.RadioButton
        Me.optPlaneta6 = New System.Windows.Forms.RadioButton
        Me.optPlaneta7 = New System.Windows.Forms.RadioButton
        Me.optPlaneta8 = New System.Windows.Forms.RadioButton
        Me.optPlaneta9 = New System.Windows.Forms.RadioButton
        Me.optPlaneta10 = New System.Windows.Forms.RadioButton
        Me.optPlaneta11 = New System.Windows.Forms.RadioButton
        Me.fraDom = New System.Windows.Forms.GroupBox
        Me.optDom1 = New System.Windows.Forms.RadioButton
        Me.optDom2 = New System.Windows.Forms.RadioButton
        Me.optDom12 = New System.Windows.Forms.RadioButton
        Me.optDom3 = New System.Windows.Forms.RadioButton
        Me.optDom4 = New System.Windows.Forms.RadioButton
        Me.optDom5 = New System.Windows.Forms.RadioButton
        Me.optDom6 = New System.Windows.Forms.RadioButton
        Me.optDom7 = New System.Windows.Forms.RadioButton
        Me.optDom8 = New System.Windows.Forms.RadioButton
        Me.optDom9 = New System.Windows.Forms.RadioButton
        Me.optDom10 = New System.Windows.Forms.RadioButton
        Me.optDom11 = New System.Windows.Forms.RadioButton
        Me.fraAspekty = New System.Windows.Forms.GroupBox
        Me.txtOrb = New System.Windows.Forms.NumericUpDown
        Me.lblStopień = New System.Windows.Forms.Label
        Me.optKoniunkcja = New System.Windows.Forms.RadioButton
        Me.optPolsekstyl = New System.Windows.Forms.RadioButton
        Me.optSekstyl = New System.Windows.Forms.RadioButton
        Me.optKwadratura = New System.Windows.Forms.RadioButton
        Me.optTrygon = New System.Windows.Forms.RadioButton
        Me.optKwinkunks = New System.Windows.Forms.RadioButton
        Me.optOpozycja = New System.Windows.Forms.RadioButton
        Me.optDowolny = New System.Windows.Forms.RadioButton
        Me.optPozytywny = New System.Windows.Forms.RadioButton
        Me.lblOrb = New System.Windows.Forms.Label
        Me.optNegatywny = New System.Windows.Forms.RadioButton
        Me.fraZodiak = New System.Windows.Forms.GroupBox
        Me.optBar = New System.Windows.Forms.RadioButton
        Me.optByk = New System.Windows.Forms.RadioButton
        Me.optRyb = New System.Windows.Forms.RadioButton
        Me.optBli = New System.Windows.Forms.RadioButton
        Me.optRak = New System.Windows.Forms.RadioButton
        Me.optLew = New System.Windows.Forms.RadioButton
        Me.optPan = New System.Windows.Forms.RadioButton
        Me.optWag = New System.Windows.Forms.RadioButton
        Me.optSko = New System.Windows.Forms.RadioButton
        Me.optStr = New System.Windows.Forms.RadioButton
        Me.optKoz = New System.Windows.Forms.RadioButton
        Me.optWod = New System.Windows.Forms.RadioButton
        Me.fraPlaneta2 = New System.Windows.Forms.GroupBox
        Me.optMC = New System.Windows.Forms.RadioButton
        Me.optPlaneta12a = New System.Windows.Forms.RadioButton
        Me.optPlaneta11a = New System.Windows.Forms.RadioButton
        Me.optPlaneta10a = New System.Windows.Forms.RadioButton
        Me.optPlaneta9a = New System.Windows.Forms.RadioButton
        Me.optPlaneta8a = New System.Windows.Forms.RadioButton
        Me.optPlaneta7a = New System.Windows.Forms.RadioButton
        Me.optPlaneta6a = New System.Windows.Forms.RadioButton
        Me.optPlaneta4a = New System.Windows.Forms.RadioButton
        Me.optPlaneta3a = New System.Windows.Forms.RadioButton
        Me.optAsc = New System.Windows.Forms.RadioButton
        Me.optPlaneta1a = New System.Windows.Forms.RadioButton
        Me.optPlaneta5a = New System.Windows.Forms.RadioButton
        Me.optPlaneta2a = New System.Windows.Forms.RadioButton
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.optWyszukaj = New System.Windows.Forms.RadioButton
        Me.optPrzeglądaj = New System.Windows.Forms.RadioButton
        Me.cmdOK = New System.Windows.Forms.Button
        Me.BindingNavigator1 = New System.Windows.Forms.BindingNavigator(Me.components)
        Me.BindingNavigatorAddNewIndex = New System.Windows.Forms.ToolStripButton
        Me.BindingNavigatorLastIndex = New System.Windows.Forms.ToolStripLabel
        Me.BindingNavigatorDeleteIndex = New System.Windows.Forms.ToolStripButton
        Me.BindingNavigatorMoveFirstIndex = New System.Windows.Forms.ToolStripButton
        Me.BindingNavigatorMovePreviousIndex = New System.Windows.Forms.ToolStripButton
        Me.BindingNavigatorSeparator = New System.Windows.Forms.ToolStripSeparator
        Me.BindingNavigatorCurrentIndex = New System.Windows.Forms.ToolStripTextBox
        Me.BindingNavigatorSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.BindingNavigatorMoveNextIndex = New System.Windows.Forms.ToolStripButton
        Me.BindingNavigatorMoveLastIndex = New System.Windows.Forms.ToolStripButton
        Me.BindingNavigatorSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripOsoby = New System.Windows.Forms.ToolStripComboBox
        Me.lblSpis = New System.Windows.Forms.Label
        CType(Me.dgvOsoby, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panMiasta.SuspendLayout()
        Me.fraInformacja.SuspendLayout()
        Me.fraWarunki.SuspendLayout()
        CType(Me.txtEkliptykaMinuty2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtEkliptykaStopnie2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtEkliptykaMinuty1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtEkliptykaStopnie1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fraPlaneta.SuspendLayout()
        Me.fraDom.SuspendLayout()
        Me.fraAspekty.SuspendLayout()
        CType(Me.txtOrb, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fraZodiak.SuspendLayout()
        Me.fraPlaneta2.SuspendLayout()
        CType(Me.BindingNavigator1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.BindingNavigator1.SuspendLayout()
        Me.SuspendLayout()
        '
        'dgvOsoby
        '
        Me.dgvOsoby.AllowUserToAddRows = False
        Me.dgvOsoby.AllowUserToDeleteRows = False
        Me.dgvOsoby.AllowUserToResizeColumns = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.dgvOsoby.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvOsoby.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.dgvOsoby.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.dgvOsoby.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvOsoby.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.dgvOsoby.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvOsoby.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.id, Me.imię, Me.nazwisko, Me.płeć, Me.data, Me.miejscowość, Me.państwo, Me.Słońce, Me.Księżyc, Me.Merkury, Me.Wenus, Me.Mars, Me.Ceres, Me.Jowisz, Me.Saturn, Me.Uran, Me.Neptun, Me.Pluton, Me.Eris, Me.Ascendent, Me.MC, Me.Węzeł, Me.Lilith, Me.Chiron})
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvOsoby.DefaultCellStyle = DataGridViewCellStyle3
        Me.dgvOsoby.Enabled = False
        Me.dgvOsoby.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.dgvOsoby.Location = New System.Drawing.Point(0, 0)
        Me.dgvOsoby.Name = "dgvOsoby"
        Me.dgvOsoby.ReadOnly = True
        Me.dgvOsoby.RowHeadersVisible = False
        Me.dgvOsoby.RowHeadersWidth = 4
        Me.dgvOsoby.RowTemplate.Height = 21
        Me.dgvOsoby.RowTemplate.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvOsoby.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.dgvOsoby.Size = New System.Drawing.Size(1270, 300)
        Me.dgvOsoby.TabIndex = 3
        '
        'id
        '
        Me.id.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.id.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.id.HeaderText = "lp"
        Me.id.Name = "id"
        Me.id.ReadOnly = True
        Me.id.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.id.Width = 40
        '
        'imię
        '
        Me.imię.HeaderText = "imię"
        Me.imię.MaxInputLength = 25
        Me.imię.Name = "imię"
        Me.imię.ReadOnly = True
        Me.imię.Width = 75
        '
        'nazwisko
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.nazwisko.DefaultCellStyle = DataGridViewCellStyle4
        Me.nazwisko.HeaderText = "nazwisko"
        Me.nazwisko.MaxInputLength = 24
        Me.nazwisko.Name = "nazwisko"
        Me.nazwisko.ReadOnly = True
        Me.nazwisko.Width = 105
        '
        'płeć
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.płeć.DefaultCellStyle = DataGridViewCellStyle5
        Me.płeć.HeaderText = "pł"
        Me.płeć.MaxInputLength = 1
        Me.płeć.Name = "płeć"
        Me.płeć.ReadOnly = True
        Me.płeć.Width = 20
        '
        'data
        '
        Me.data.HeaderText = "data"
        Me.data.MaxInputLength = 11
        Me.data.Name = "data"
        Me.data.ReadOnly = True
        Me.data.Width = 108
        '
        'miejscowość
        '
        Me.miejscowość.HeaderText = "miejscowość"
        Me.miejscowość.MaxInputLength = 24
        Me.miejscowość.Name = "miejscowość"
        Me.miejscowość.ReadOnly = True
        Me.miejscowość.Width = 79
        '
        'państwo
        '
        Me.państwo.HeaderText = "państwo"
        Me.państwo.Name = "państwo"
        Me.państwo.ReadOnly = True
        Me.państwo.Width = 75
        '
        'Słońce
        '
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Słońce.DefaultCellStyle = DataGridViewCellStyle6
        Me.Słońce.HeaderText = "Słońce"
        Me.Słońce.MaxInputLength = 6
        Me.Słońce.Name = "Słońce"
        Me.Słońce.ReadOnly = True
        Me.Słońce.Width = 44
        '
        'Księżyc
        '
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Księżyc.DefaultCellStyle = DataGridViewCellStyle7
        Me.Księżyc.HeaderText = "Księżyc"
        Me.Księżyc.MaxInputLength = 6
        Me.Księżyc.Name = "Księżyc"
        Me.Księżyc.ReadOnly = True
        Me.Księżyc.Width = 44
        '
        'Merkury
        '
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Merkury.DefaultCellStyle = DataGridViewCellStyle8
        Me.Merkury.HeaderText = "Merkury"
        Me.Merkury.MaxInputLength = 6
        Me.Merkury.Name = "Merkury"
        Me.Merkury.ReadOnly = True
        Me.Merkury.Width = 44
        '
        'Wenus
        '
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Wenus.DefaultCellStyle = DataGridViewCellStyle9
        Me.Wenus.HeaderText = "Wenus"
        Me.Wenus.MaxInputLength = 6
        Me.Wenus.Name = "Wenus"
        Me.Wenus.ReadOnly = True
        Me.Wenus.Width = 44
        '
        'Mars
        '
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Mars.DefaultCellStyle = DataGridViewCellStyle10
        Me.Mars.HeaderText = "Mars"
        Me.Mars.MaxInputLength = 6
        Me.Mars.Name = "Mars"
        Me.Mars.ReadOnly = True
        Me.Mars.Width = 44
        '
        'Ceres
        '
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Ceres.DefaultCellStyle = DataGridViewCellStyle11
        Me.Ceres.HeaderText = "Ceres"
        Me.Ceres.MaxInputLength = 6
        Me.Ceres.Name = "Ceres"
        Me.Ceres.ReadOnly = True
        Me.Ceres.Width = 44
        '
        'Jowisz
        '
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Jowisz.DefaultCellStyle = DataGridViewCellStyle12
        Me.Jowisz.HeaderText = "Jowisz"
        Me.Jowisz.MaxInputLength = 6
        Me.Jowisz.Name = "Jowisz"
        Me.Jowisz.ReadOnly = True
        Me.Jowisz.Width = 44
        '
        'Saturn
        '
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Saturn.DefaultCellStyle = DataGridViewCellStyle13
        Me.Saturn.HeaderText = "Saturn"
        Me.Saturn.MaxInputLength = 6
        Me.Saturn.Name = "Saturn"
        Me.Saturn.ReadOnly = True
        Me.Saturn.Width = 44
        '
        'Uran
        '
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Uran.DefaultCellStyle = DataGridViewCellStyle14
        Me.Uran.HeaderText = "Uran"
        Me.Uran.MaxInputLength = 6
        Me.Uran.Name = "Uran"
        Me.Uran.ReadOnly = True
        Me.Uran.Width = 44
        '
        'Neptun
        '
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Neptun.DefaultCellStyle = DataGridViewCellStyle15
        Me.Neptun.HeaderText = "Neptun"
        Me.Neptun.MaxInputLength = 6
        Me.Neptun.Name = "Neptun"
        Me.Neptun.ReadOnly = True
        Me.Neptun.Width = 44
        '
        'Pluton
        '
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Pluton.DefaultCellStyle = DataGridViewCellStyle16
        Me.Pluton.HeaderText = "Pluton"
        Me.Pluton.MaxInputLength = 6
        Me.Pluton.Name = "Pluton"
        Me.Pluton.ReadOnly = True
        Me.Pluton.Width = 44
        '
        'Eris
        '
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Eris.DefaultCellStyle = DataGridViewCellStyle17
        Me.Eris.HeaderText = "Eris"
        Me.Eris.MaxInputLength = 6
        Me.Eris.Name = "Eris"
        Me.Eris.ReadOnly = True
        Me.Eris.Width = 44
        '
        'Ascendent
        '
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Ascendent.DefaultCellStyle = DataGridViewCellStyle18
        Me.Ascendent.HeaderText = "Asc"
        Me.Ascendent.MaxInputLength = 6
        Me.Ascendent.Name = "Ascendent"
        Me.Ascendent.ReadOnly = True
        Me.Ascendent.Width = 44
        '
        'MC
        '
        DataGridViewCellStyle19.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.MC.DefaultCellStyle = DataGridViewCellStyle19
        Me.MC.HeaderText = "MC"
        Me.MC.MaxInputLength = 6
        Me.MC.Name = "MC"
        Me.MC.ReadOnly = True
        Me.MC.Width = 44
        '
        'Węzeł
        '
        DataGridViewCellStyle20.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Węzeł.DefaultCellStyle = DataGridViewCellStyle20
        Me.Węzeł.HeaderText = "Węzeł"
        Me.Węzeł.MaxInputLength = 6
        Me.Węzeł.Name = "Węzeł"
        Me.Węzeł.ReadOnly = True
        Me.Węzeł.Width = 44
        '
        'Lilith
        '
        DataGridViewCellStyle21.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Lilith.DefaultCellStyle = DataGridViewCellStyle21
        Me.Lilith.HeaderText = "Lilith"
        Me.Lilith.MaxInputLength = 6
        Me.Lilith.Name = "Lilith"
        Me.Lilith.ReadOnly = True
        Me.Lilith.Width = 44
        '
        'Chiron
        '
        DataGridViewCellStyle22.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Chiron.DefaultCellStyle = DataGridViewCellStyle22
        Me.Chiron.HeaderText = "Chiron"
        Me.Chiron.MaxInputLength = 6
        Me.Chiron.Name = "Chiron"
        Me.Chiron.ReadOnly = True
        Me.Chiron.Width = 44
        '
        'panMiasta
        '
        Me.panMiasta.BackColor = System.Drawing.Color.Transparent
        Me.panMiasta.Controls.Add(Me.txtDom9)
        Me.panMiasta.Controls.Add(Me.txtPlaneta8)
        Me.panMiasta.Controls.Add(Me.txtPlaneta15)
        Me.panMiasta.Controls.Add(Me.txtPlaneta9)
        Me.panMiasta.Controls.Add(Me.txtDom1)
        Me.panMiasta.Controls.Add(Me.txtWspolrzedne)
        Me.panMiasta.Controls.Add(Me.lblPozycje)
        Me.panMiasta.Controls.Add(Me.txtDom11)
        Me.panMiasta.Controls.Add(Me.lblDom12)
        Me.panMiasta.Controls.Add(Me.txtDom10)
        Me.panMiasta.Controls.Add(Me.txtDom4)
        Me.panMiasta.Controls.Add(Me.cboDomy)
        Me.panMiasta.Controls.Add(Me.lblSystem)
        Me.panMiasta.Controls.Add(Me.txtPlaneta13)
        Me.panMiasta.Controls.Add(Me.txtDom12)
        Me.panMiasta.Controls.Add(Me.lblDom11)
        Me.panMiasta.Controls.Add(Me.lblDom10)
        Me.panMiasta.Controls.Add(Me.lblDom9)
        Me.panMiasta.Controls.Add(Me.txtDom8)
        Me.panMiasta.Controls.Add(Me.lblDom8)
        Me.panMiasta.Controls.Add(Me.txtDom7)
        Me.panMiasta.Controls.Add(Me.lblDom7)
        Me.panMiasta.Controls.Add(Me.lblDom6)
        Me.panMiasta.Controls.Add(Me.lblDom5)
        Me.panMiasta.Controls.Add(Me.lblDom4)
        Me.panMiasta.Controls.Add(Me.txtDom6)
        Me.panMiasta.Controls.Add(Me.txtDom5)
        Me.panMiasta.Controls.Add(Me.txtDom2)
        Me.panMiasta.Controls.Add(Me.lblDom3)
        Me.panMiasta.Controls.Add(Me.lblDomy)
        Me.panMiasta.Controls.Add(Me.lblDom2)
        Me.panMiasta.Controls.Add(Me.lblDom1)
        Me.panMiasta.Controls.Add(Me.txtPlaneta14)
        Me.panMiasta.Controls.Add(Me.txtPlaneta12)
        Me.panMiasta.Controls.Add(Me.txtPlaneta11)
        Me.panMiasta.Controls.Add(Me.txtPlaneta10)
        Me.panMiasta.Controls.Add(Me.lblPlaneta15)
        Me.panMiasta.Controls.Add(Me.lblPlaneta14)
        Me.panMiasta.Controls.Add(Me.lblPlaneta13)
        Me.panMiasta.Controls.Add(Me.lblPlaneta12)
        Me.panMiasta.Controls.Add(Me.lblPlaneta11)
        Me.panMiasta.Controls.Add(Me.lblPlaneta10)
        Me.panMiasta.Controls.Add(Me.lblPlanety)
        Me.panMiasta.Controls.Add(Me.txtKomentarz)
        Me.panMiasta.Controls.Add(Me.txtPlaneta7)
        Me.panMiasta.Controls.Add(Me.lblKomentarz)
        Me.panMiasta.Controls.Add(Me.txtPlaneta6)
        Me.panMiasta.Controls.Add(Me.txtStrefa)
        Me.panMiasta.Controls.Add(Me.txtPlaneta5)
        Me.panMiasta.Controls.Add(Me.lblPlaneta9)
        Me.panMiasta.Controls.Add(Me.txtPlaneta4)
        Me.panMiasta.Controls.Add(Me.txtPanstwo)
        Me.panMiasta.Controls.Add(Me.txtPlaneta2)
        Me.panMiasta.Controls.Add(Me.lblPanstwo)
        Me.panMiasta.Controls.Add(Me.lblPlaneta3)
        Me.panMiasta.Controls.Add(Me.lblPlaneta8)
        Me.panMiasta.Controls.Add(Me.lblPlaneta4)
        Me.panMiasta.Controls.Add(Me.lblPlaneta7)
        Me.panMiasta.Controls.Add(Me.lblPlaneta6)
        Me.panMiasta.Controls.Add(Me.lblPlaneta5)
        Me.panMiasta.Controls.Add(Me.lblPlaneta2)
        Me.panMiasta.Controls.Add(Me.lblPlaneta1)
        Me.panMiasta.Controls.Add(Me.txtMiejscowosc)
        Me.panMiasta.Controls.Add(Me.lblMiasto)
        Me.panMiasta.Controls.Add(Me.txtData)
        Me.panMiasta.Controls.Add(Me.txtPlec)
        Me.panMiasta.Controls.Add(Me.txtNazwisko)
        Me.panMiasta.Controls.Add(Me.txtRecord)
        Me.panMiasta.Controls.Add(Me.txtImie)
        Me.panMiasta.Controls.Add(Me.lblData)
        Me.panMiasta.Controls.Add(Me.lblNazwisko)
        Me.panMiasta.Controls.Add(Me.lblImie)
        Me.panMiasta.Controls.Add(Me.lblPlec)
        Me.panMiasta.Controls.Add(Me.lblRecord)
        Me.panMiasta.Controls.Add(Me.lblWspolrzedne)
        Me.panMiasta.Controls.Add(Me.txtDom3)
        Me.panMiasta.Controls.Add(Me.txtPlaneta1)
        Me.panMiasta.Controls.Add(Me.txtPlaneta3)
        Me.panMiasta.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.panMiasta.Location = New System.Drawing.Point(3, 392)
        Me.panMiasta.Name = "panMiasta"
        Me.panMiasta.Size = New System.Drawing.Size(838, 232)
        Me.panMiasta.TabIndex = 158
        '
        'txtDom9
        '
        Me.txtDom9.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtDom9.Font = New System.Drawing.Font("Astrolog4", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDom9.Location = New System.Drawing.Point(757, 89)
        Me.txtDom9.MaxLength = 6
        Me.txtDom9.Name = "txtDom9"
        Me.txtDom9.ReadOnly = True
        Me.txtDom9.Size = New System.Drawing.Size(81, 29)
        Me.txtDom9.TabIndex = 262
        Me.txtDom9.TabStop = False
        '
        'txtPlaneta8
        '
        Me.txtPlaneta8.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtPlaneta8.Font = New System.Drawing.Font("Astrolog4", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPlaneta8.Location = New System.Drawing.Point(383, 201)
        Me.txtPlaneta8.MaxLength = 6
        Me.txtPlaneta8.Name = "txtPlaneta8"
        Me.txtPlaneta8.ReadOnly = True
        Me.txtPlaneta8.Size = New System.Drawing.Size(91, 29)
        Me.txtPlaneta8.TabIndex = 193
        Me.txtPlaneta8.TabStop = False
        '
        'txtPlaneta15
        '
        Me.txtPlaneta15.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtPlaneta15.Font = New System.Drawing.Font("Astrolog4", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPlaneta15.Location = New System.Drawing.Point(511, 201)
        Me.txtPlaneta15.MaxLength = 6
        Me.txtPlaneta15.Name = "txtPlaneta15"
        Me.txtPlaneta15.ReadOnly = True
        Me.txtPlaneta15.Size = New System.Drawing.Size(91, 29)
        Me.txtPlaneta15.TabIndex = 243
        Me.txtPlaneta15.TabStop = False
        '
        'txtPlaneta9
        '
        Me.txtPlaneta9.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtPlaneta9.Font = New System.Drawing.Font("Astrolog4", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPlaneta9.Location = New System.Drawing.Point(511, 33)
        Me.txtPlaneta9.MaxLength = 6
        Me.txtPlaneta9.Name = "txtPlaneta9"
        Me.txtPlaneta9.ReadOnly = True
        Me.txtPlaneta9.Size = New System.Drawing.Size(91, 29)
        Me.txtPlaneta9.TabIndex = 236
        Me.txtPlaneta9.TabStop = False
        '
        'txtDom1
        '
        Me.txtDom1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtDom1.Font = New System.Drawing.Font("Astrolog4", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDom1.Location = New System.Drawing.Point(639, 33)
        Me.txtDom1.MaxLength = 6
        Me.txtDom1.Name = "txtDom1"
        Me.txtDom1.ReadOnly = True
        Me.txtDom1.Size = New System.Drawing.Size(81, 29)
        Me.txtDom1.TabIndex = 248
        Me.txtDom1.TabStop = False
        '
        'txtWspolrzedne
        '
        Me.txtWspolrzedne.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtWspolrzedne.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtWspolrzedne.Location = New System.Drawing.Point(85, 173)
        Me.txtWspolrzedne.MaxLength = 20
        Me.txtWspolrzedne.Name = "txtWspolrzedne"
        Me.txtWspolrzedne.ReadOnly = True
        Me.txtWspolrzedne.Size = New System.Drawing.Size(206, 29)
        Me.txtWspolrzedne.TabIndex = 223
        Me.txtWspolrzedne.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblPozycje
        '
        Me.lblPozycje.AutoSize = True
        Me.lblPozycje.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblPozycje.ForeColor = System.Drawing.Color.White
        Me.lblPozycje.Location = New System.Drawing.Point(504, 10)
        Me.lblPozycje.Name = "lblPozycje"
        Me.lblPozycje.Size = New System.Drawing.Size(106, 18)
        Me.lblPozycje.TabIndex = 295
        Me.lblPozycje.Text = "pozycje planet"
        '
        'txtDom11
        '
        Me.txtDom11.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtDom11.Font = New System.Drawing.Font("Astrolog4", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDom11.Location = New System.Drawing.Point(757, 145)
        Me.txtDom11.MaxLength = 6
        Me.txtDom11.Name = "txtDom11"
        Me.txtDom11.ReadOnly = True
        Me.txtDom11.Size = New System.Drawing.Size(81, 29)
        Me.txtDom11.TabIndex = 268
        Me.txtDom11.TabStop = False
        '
        'lblDom12
        '
        Me.lblDom12.AutoSize = True
        Me.lblDom12.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblDom12.ForeColor = System.Drawing.Color.White
        Me.lblDom12.Location = New System.Drawing.Point(722, 176)
        Me.lblDom12.Name = "lblDom12"
        Me.lblDom12.Size = New System.Drawing.Size(34, 24)
        Me.lblDom12.TabIndex = 267
        Me.lblDom12.Text = "12"
        '
        'txtDom10
        '
        Me.txtDom10.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtDom10.Font = New System.Drawing.Font("Astrolog4", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDom10.Location = New System.Drawing.Point(757, 117)
        Me.txtDom10.MaxLength = 6
        Me.txtDom10.Name = "txtDom10"
        Me.txtDom10.ReadOnly = True
        Me.txtDom10.Size = New System.Drawing.Size(81, 29)
        Me.txtDom10.TabIndex = 265
        Me.txtDom10.TabStop = False
        '
        'txtDom4
        '
        Me.txtDom4.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtDom4.Font = New System.Drawing.Font("Astrolog4", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDom4.Location = New System.Drawing.Point(639, 117)
        Me.txtDom4.MaxLength = 6
        Me.txtDom4.Name = "txtDom4"
        Me.txtDom4.ReadOnly = True
        Me.txtDom4.Size = New System.Drawing.Size(81, 29)
        Me.txtDom4.TabIndex = 251
        Me.txtDom4.TabStop = False
        '
        'cboDomy
        '
        Me.cboDomy.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.cboDomy.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboDomy.Enabled = False
        Me.cboDomy.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cboDomy.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboDomy.Items.AddRange(New Object() {"Campanus", "Koch", "Placidus", "Porfiriusz", "Regiomontanus", "Równe od Asc", "Równe od MC"})
        Me.cboDomy.Location = New System.Drawing.Point(639, 201)
        Me.cboDomy.Margin = New System.Windows.Forms.Padding(3, 0, 3, 0)
        Me.cboDomy.Name = "cboDomy"
        Me.cboDomy.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboDomy.Size = New System.Drawing.Size(199, 26)
        Me.cboDomy.Sorted = True
        Me.cboDomy.TabIndex = 173
        Me.cboDomy.TabStop = False
        '
        'lblSystem
        '
        Me.lblSystem.AutoSize = True
        Me.lblSystem.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblSystem.ForeColor = System.Drawing.Color.White
        Me.lblSystem.Location = New System.Drawing.Point(604, 207)
        Me.lblSystem.Name = "lblSystem"
        Me.lblSystem.Size = New System.Drawing.Size(39, 18)
        Me.lblSystem.TabIndex = 266
        Me.lblSystem.Text = "syst."
        '
        'txtPlaneta13
        '
        Me.txtPlaneta13.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtPlaneta13.Font = New System.Drawing.Font("Astrolog4", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPlaneta13.Location = New System.Drawing.Point(511, 145)
        Me.txtPlaneta13.MaxLength = 6
        Me.txtPlaneta13.Name = "txtPlaneta13"
        Me.txtPlaneta13.ReadOnly = True
        Me.txtPlaneta13.Size = New System.Drawing.Size(91, 29)
        Me.txtPlaneta13.TabIndex = 240
        Me.txtPlaneta13.TabStop = False
        '
        'txtDom12
        '
        Me.txtDom12.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtDom12.Font = New System.Drawing.Font("Astrolog4", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDom12.Location = New System.Drawing.Point(757, 173)
        Me.txtDom12.MaxLength = 6
        Me.txtDom12.Name = "txtDom12"
        Me.txtDom12.ReadOnly = True
        Me.txtDom12.Size = New System.Drawing.Size(81, 29)
        Me.txtDom12.TabIndex = 269
        Me.txtDom12.TabStop = False
        '
        'lblDom11
        '
        Me.lblDom11.AutoSize = True
        Me.lblDom11.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblDom11.ForeColor = System.Drawing.Color.White
        Me.lblDom11.Location = New System.Drawing.Point(722, 148)
        Me.lblDom11.Name = "lblDom11"
        Me.lblDom11.Size = New System.Drawing.Size(32, 24)
        Me.lblDom11.TabIndex = 264
        Me.lblDom11.Text = "11"
        '
        'lblDom10
        '
        Me.lblDom10.AutoSize = True
        Me.lblDom10.BackColor = System.Drawing.Color.Transparent
        Me.lblDom10.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblDom10.ForeColor = System.Drawing.Color.Magenta
        Me.lblDom10.Location = New System.Drawing.Point(719, 120)
        Me.lblDom10.Name = "lblDom10"
        Me.lblDom10.Size = New System.Drawing.Size(42, 24)
        Me.lblDom10.TabIndex = 263
        Me.lblDom10.Text = "MC"
        '
        'lblDom9
        '
        Me.lblDom9.AutoSize = True
        Me.lblDom9.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblDom9.ForeColor = System.Drawing.Color.White
        Me.lblDom9.Location = New System.Drawing.Point(729, 92)
        Me.lblDom9.Name = "lblDom9"
        Me.lblDom9.Size = New System.Drawing.Size(21, 22)
        Me.lblDom9.TabIndex = 261
        Me.lblDom9.Text = "9"
        '
        'txtDom8
        '
        Me.txtDom8.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtDom8.Font = New System.Drawing.Font("Astrolog4", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDom8.Location = New System.Drawing.Point(757, 61)
        Me.txtDom8.MaxLength = 6
        Me.txtDom8.Name = "txtDom8"
        Me.txtDom8.ReadOnly = True
        Me.txtDom8.Size = New System.Drawing.Size(81, 29)
        Me.txtDom8.TabIndex = 260
        Me.txtDom8.TabStop = False
        '
        'lblDom8
        '
        Me.lblDom8.AutoSize = True
        Me.lblDom8.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblDom8.ForeColor = System.Drawing.Color.White
        Me.lblDom8.Location = New System.Drawing.Point(729, 64)
        Me.lblDom8.Name = "lblDom8"
        Me.lblDom8.Size = New System.Drawing.Size(22, 24)
        Me.lblDom8.TabIndex = 259
        Me.lblDom8.Text = "8"
        '
        'txtDom7
        '
        Me.txtDom7.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtDom7.Font = New System.Drawing.Font("Astrolog4", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDom7.Location = New System.Drawing.Point(757, 33)
        Me.txtDom7.MaxLength = 6
        Me.txtDom7.Name = "txtDom7"
        Me.txtDom7.ReadOnly = True
        Me.txtDom7.Size = New System.Drawing.Size(81, 29)
        Me.txtDom7.TabIndex = 258
        Me.txtDom7.TabStop = False
        '
        'lblDom7
        '
        Me.lblDom7.AutoSize = True
        Me.lblDom7.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblDom7.ForeColor = System.Drawing.Color.White
        Me.lblDom7.Location = New System.Drawing.Point(729, 36)
        Me.lblDom7.Name = "lblDom7"
        Me.lblDom7.Size = New System.Drawing.Size(22, 24)
        Me.lblDom7.TabIndex = 257
        Me.lblDom7.Text = "7"
        '
        'lblDom6
        '
        Me.lblDom6.AutoSize = True
        Me.lblDom6.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblDom6.ForeColor = System.Drawing.Color.White
        Me.lblDom6.Location = New System.Drawing.Point(611, 176)
        Me.lblDom6.Name = "lblDom6"
        Me.lblDom6.Size = New System.Drawing.Size(22, 24)
        Me.lblDom6.TabIndex = 256
        Me.lblDom6.Text = "6"
        '
        'lblDom5
        '
        Me.lblDom5.AutoSize = True
        Me.lblDom5.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblDom5.ForeColor = System.Drawing.Color.White
        Me.lblDom5.Location = New System.Drawing.Point(611, 148)
        Me.lblDom5.Name = "lblDom5"
        Me.lblDom5.Size = New System.Drawing.Size(22, 24)
        Me.lblDom5.TabIndex = 255
        Me.lblDom5.Text = "5"
        '
        'lblDom4
        '
        Me.lblDom4.AutoSize = True
        Me.lblDom4.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblDom4.ForeColor = System.Drawing.Color.White
        Me.lblDom4.Location = New System.Drawing.Point(611, 120)
        Me.lblDom4.Name = "lblDom4"
        Me.lblDom4.Size = New System.Drawing.Size(22, 24)
        Me.lblDom4.TabIndex = 254
        Me.lblDom4.Text = "4"
        '
        'txtDom6
        '
        Me.txtDom6.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtDom6.Font = New System.Drawing.Font("Astrolog4", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDom6.Location = New System.Drawing.Point(639, 173)
        Me.txtDom6.MaxLength = 6
        Me.txtDom6.Name = "txtDom6"
        Me.txtDom6.ReadOnly = True
        Me.txtDom6.Size = New System.Drawing.Size(81, 29)
        Me.txtDom6.TabIndex = 253
        Me.txtDom6.TabStop = False
        '
        'txtDom5
        '
        Me.txtDom5.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtDom5.Font = New System.Drawing.Font("Astrolog4", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDom5.Location = New System.Drawing.Point(639, 145)
        Me.txtDom5.MaxLength = 6
        Me.txtDom5.Name = "txtDom5"
        Me.txtDom5.ReadOnly = True
        Me.txtDom5.Size = New System.Drawing.Size(81, 29)
        Me.txtDom5.TabIndex = 252
        Me.txtDom5.TabStop = False
        '
        'txtDom2
        '
        Me.txtDom2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtDom2.Font = New System.Drawing.Font("Astrolog4", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDom2.Location = New System.Drawing.Point(639, 61)
        Me.txtDom2.MaxLength = 6
        Me.txtDom2.Name = "txtDom2"
        Me.txtDom2.ReadOnly = True
        Me.txtDom2.Size = New System.Drawing.Size(81, 29)
        Me.txtDom2.TabIndex = 249
        Me.txtDom2.TabStop = False
        '
        'lblDom3
        '
        Me.lblDom3.AutoSize = True
        Me.lblDom3.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblDom3.ForeColor = System.Drawing.Color.White
        Me.lblDom3.Location = New System.Drawing.Point(611, 92)
        Me.lblDom3.Name = "lblDom3"
        Me.lblDom3.Size = New System.Drawing.Size(22, 24)
        Me.lblDom3.TabIndex = 247
        Me.lblDom3.Text = "3"
        '
        'lblDomy
        '
        Me.lblDomy.AutoSize = True
        Me.lblDomy.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblDomy.ForeColor = System.Drawing.Color.White
        Me.lblDomy.Location = New System.Drawing.Point(653, 10)
        Me.lblDomy.Name = "lblDomy"
        Me.lblDomy.Size = New System.Drawing.Size(46, 18)
        Me.lblDomy.TabIndex = 246
        Me.lblDomy.Text = "domy"
        '
        'lblDom2
        '
        Me.lblDom2.AutoSize = True
        Me.lblDom2.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblDom2.ForeColor = System.Drawing.Color.White
        Me.lblDom2.Location = New System.Drawing.Point(611, 64)
        Me.lblDom2.Name = "lblDom2"
        Me.lblDom2.Size = New System.Drawing.Size(22, 24)
        Me.lblDom2.TabIndex = 245
        Me.lblDom2.Text = "2"
        '
        'lblDom1
        '
        Me.lblDom1.AutoSize = True
        Me.lblDom1.BackColor = System.Drawing.Color.Transparent
        Me.lblDom1.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblDom1.ForeColor = System.Drawing.Color.Red
        Me.lblDom1.Location = New System.Drawing.Point(599, 36)
        Me.lblDom1.Name = "lblDom1"
        Me.lblDom1.Size = New System.Drawing.Size(45, 24)
        Me.lblDom1.TabIndex = 244
        Me.lblDom1.Text = "Asc"
        '
        'txtPlaneta14
        '
        Me.txtPlaneta14.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtPlaneta14.Font = New System.Drawing.Font("Astrolog4", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPlaneta14.Location = New System.Drawing.Point(511, 173)
        Me.txtPlaneta14.MaxLength = 6
        Me.txtPlaneta14.Name = "txtPlaneta14"
        Me.txtPlaneta14.ReadOnly = True
        Me.txtPlaneta14.Size = New System.Drawing.Size(91, 29)
        Me.txtPlaneta14.TabIndex = 242
        Me.txtPlaneta14.TabStop = False
        '
        'txtPlaneta12
        '
        Me.txtPlaneta12.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtPlaneta12.Font = New System.Drawing.Font("Astrolog4", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPlaneta12.Location = New System.Drawing.Point(511, 117)
        Me.txtPlaneta12.MaxLength = 6
        Me.txtPlaneta12.Name = "txtPlaneta12"
        Me.txtPlaneta12.ReadOnly = True
        Me.txtPlaneta12.Size = New System.Drawing.Size(91, 29)
        Me.txtPlaneta12.TabIndex = 239
        Me.txtPlaneta12.TabStop = False
        '
        'txtPlaneta11
        '
        Me.txtPlaneta11.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtPlaneta11.Font = New System.Drawing.Font("Astrolog4", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPlaneta11.Location = New System.Drawing.Point(511, 89)
        Me.txtPlaneta11.MaxLength = 6
        Me.txtPlaneta11.Name = "txtPlaneta11"
        Me.txtPlaneta11.ReadOnly = True
        Me.txtPlaneta11.Size = New System.Drawing.Size(91, 29)
        Me.txtPlaneta11.TabIndex = 238
        Me.txtPlaneta11.TabStop = False
        '
        'txtPlaneta10
        '
        Me.txtPlaneta10.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtPlaneta10.Font = New System.Drawing.Font("Astrolog4", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPlaneta10.Location = New System.Drawing.Point(511, 61)
        Me.txtPlaneta10.MaxLength = 6
        Me.txtPlaneta10.Name = "txtPlaneta10"
        Me.txtPlaneta10.ReadOnly = True
        Me.txtPlaneta10.Size = New System.Drawing.Size(91, 29)
        Me.txtPlaneta10.TabIndex = 237
        Me.txtPlaneta10.TabStop = False
        '
        'lblPlaneta15
        '
        Me.lblPlaneta15.AutoSize = True
        Me.lblPlaneta15.Font = New System.Drawing.Font("Astrolog1", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPlaneta15.ForeColor = System.Drawing.Color.White
        Me.lblPlaneta15.Location = New System.Drawing.Point(478, 204)
        Me.lblPlaneta15.Name = "lblPlaneta15"
        Me.lblPlaneta15.Size = New System.Drawing.Size(31, 23)
        Me.lblPlaneta15.TabIndex = 234
        Me.lblPlaneta15.Text = "1"
        '
        'lblPlaneta14
        '
        Me.lblPlaneta14.AutoSize = True
        Me.lblPlaneta14.Font = New System.Drawing.Font("Astrolog1", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPlaneta14.ForeColor = System.Drawing.Color.White
        Me.lblPlaneta14.Location = New System.Drawing.Point(478, 176)
        Me.lblPlaneta14.Name = "lblPlaneta14"
        Me.lblPlaneta14.Size = New System.Drawing.Size(31, 23)
        Me.lblPlaneta14.TabIndex = 233
        Me.lblPlaneta14.Text = "0"
        '
        'lblPlaneta13
        '
        Me.lblPlaneta13.AutoSize = True
        Me.lblPlaneta13.Font = New System.Drawing.Font("Astrolog1", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPlaneta13.ForeColor = System.Drawing.Color.White
        Me.lblPlaneta13.Location = New System.Drawing.Point(478, 148)
        Me.lblPlaneta13.Name = "lblPlaneta13"
        Me.lblPlaneta13.Size = New System.Drawing.Size(31, 23)
        Me.lblPlaneta13.TabIndex = 232
        Me.lblPlaneta13.Text = "/"
        '
        'lblPlaneta12
        '
        Me.lblPlaneta12.AutoSize = True
        Me.lblPlaneta12.BackColor = System.Drawing.Color.Transparent
        Me.lblPlaneta12.Font = New System.Drawing.Font("Astrolog1", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPlaneta12.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblPlaneta12.Location = New System.Drawing.Point(478, 120)
        Me.lblPlaneta12.Name = "lblPlaneta12"
        Me.lblPlaneta12.Size = New System.Drawing.Size(31, 23)
        Me.lblPlaneta12.TabIndex = 231
        Me.lblPlaneta12.Text = ","
        '
        'lblPlaneta11
        '
        Me.lblPlaneta11.AutoSize = True
        Me.lblPlaneta11.BackColor = System.Drawing.Color.Transparent
        Me.lblPlaneta11.Font = New System.Drawing.Font("Astrolog1", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPlaneta11.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblPlaneta11.Location = New System.Drawing.Point(478, 92)
        Me.lblPlaneta11.Name = "lblPlaneta11"
        Me.lblPlaneta11.Size = New System.Drawing.Size(31, 23)
        Me.lblPlaneta11.TabIndex = 230
        Me.lblPlaneta11.Text = "+"
        '
        'lblPlaneta10
        '
        Me.lblPlaneta10.AutoSize = True
        Me.lblPlaneta10.BackColor = System.Drawing.Color.Transparent
        Me.lblPlaneta10.Font = New System.Drawing.Font("Astrolog1", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPlaneta10.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblPlaneta10.Location = New System.Drawing.Point(478, 64)
        Me.lblPlaneta10.Name = "lblPlaneta10"
        Me.lblPlaneta10.Size = New System.Drawing.Size(31, 23)
        Me.lblPlaneta10.TabIndex = 229
        Me.lblPlaneta10.Text = "*"
        '
        'lblPlanety
        '
        Me.lblPlanety.AutoSize = True
        Me.lblPlanety.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblPlanety.ForeColor = System.Drawing.Color.White
        Me.lblPlanety.Location = New System.Drawing.Point(281, 9)
        Me.lblPlanety.Name = "lblPlanety"
        Me.lblPlanety.Size = New System.Drawing.Size(61, 18)
        Me.lblPlanety.TabIndex = 228
        Me.lblPlanety.Text = "planety:"
        '
        'txtKomentarz
        '
        Me.txtKomentarz.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtKomentarz.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtKomentarz.Location = New System.Drawing.Point(85, 201)
        Me.txtKomentarz.Name = "txtKomentarz"
        Me.txtKomentarz.ReadOnly = True
        Me.txtKomentarz.Size = New System.Drawing.Size(257, 25)
        Me.txtKomentarz.TabIndex = 227
        Me.txtKomentarz.Text = ""
        '
        'txtPlaneta7
        '
        Me.txtPlaneta7.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtPlaneta7.Font = New System.Drawing.Font("Astrolog4", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPlaneta7.Location = New System.Drawing.Point(383, 173)
        Me.txtPlaneta7.MaxLength = 6
        Me.txtPlaneta7.Name = "txtPlaneta7"
        Me.txtPlaneta7.ReadOnly = True
        Me.txtPlaneta7.Size = New System.Drawing.Size(91, 29)
        Me.txtPlaneta7.TabIndex = 192
        Me.txtPlaneta7.TabStop = False
        '
        'lblKomentarz
        '
        Me.lblKomentarz.AutoSize = True
        Me.lblKomentarz.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblKomentarz.ForeColor = System.Drawing.Color.White
        Me.lblKomentarz.Location = New System.Drawing.Point(5, 206)
        Me.lblKomentarz.Name = "lblKomentarz"
        Me.lblKomentarz.Size = New System.Drawing.Size(80, 18)
        Me.lblKomentarz.TabIndex = 226
        Me.lblKomentarz.Text = "komentarz"
        '
        'txtPlaneta6
        '
        Me.txtPlaneta6.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtPlaneta6.Font = New System.Drawing.Font("Astrolog4", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPlaneta6.Location = New System.Drawing.Point(383, 145)
        Me.txtPlaneta6.MaxLength = 6
        Me.txtPlaneta6.Name = "txtPlaneta6"
        Me.txtPlaneta6.ReadOnly = True
        Me.txtPlaneta6.Size = New System.Drawing.Size(91, 29)
        Me.txtPlaneta6.TabIndex = 191
        Me.txtPlaneta6.TabStop = False
        '
        'txtStrefa
        '
        Me.txtStrefa.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtStrefa.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtStrefa.Location = New System.Drawing.Point(293, 173)
        Me.txtStrefa.MaxLength = 5
        Me.txtStrefa.Name = "txtStrefa"
        Me.txtStrefa.ReadOnly = True
        Me.txtStrefa.Size = New System.Drawing.Size(50, 29)
        Me.txtStrefa.TabIndex = 225
        Me.txtStrefa.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtPlaneta5
        '
        Me.txtPlaneta5.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtPlaneta5.Font = New System.Drawing.Font("Astrolog4", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPlaneta5.Location = New System.Drawing.Point(383, 117)
        Me.txtPlaneta5.MaxLength = 6
        Me.txtPlaneta5.Name = "txtPlaneta5"
        Me.txtPlaneta5.ReadOnly = True
        Me.txtPlaneta5.Size = New System.Drawing.Size(91, 29)
        Me.txtPlaneta5.TabIndex = 190
        Me.txtPlaneta5.TabStop = False
        '
        'lblPlaneta9
        '
        Me.lblPlaneta9.AutoSize = True
        Me.lblPlaneta9.BackColor = System.Drawing.Color.Transparent
        Me.lblPlaneta9.Font = New System.Drawing.Font("Astrolog1", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPlaneta9.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblPlaneta9.Location = New System.Drawing.Point(478, 36)
        Me.lblPlaneta9.Name = "lblPlaneta9"
        Me.lblPlaneta9.Size = New System.Drawing.Size(31, 23)
        Me.lblPlaneta9.TabIndex = 206
        Me.lblPlaneta9.Text = ")"
        '
        'txtPlaneta4
        '
        Me.txtPlaneta4.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtPlaneta4.Font = New System.Drawing.Font("Astrolog4", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPlaneta4.Location = New System.Drawing.Point(383, 89)
        Me.txtPlaneta4.MaxLength = 6
        Me.txtPlaneta4.Name = "txtPlaneta4"
        Me.txtPlaneta4.ReadOnly = True
        Me.txtPlaneta4.Size = New System.Drawing.Size(91, 29)
        Me.txtPlaneta4.TabIndex = 189
        Me.txtPlaneta4.TabStop = False
        '
        'txtPanstwo
        '
        Me.txtPanstwo.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtPanstwo.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtPanstwo.Location = New System.Drawing.Point(85, 145)
        Me.txtPanstwo.MaxLength = 25
        Me.txtPanstwo.Name = "txtPanstwo"
        Me.txtPanstwo.ReadOnly = True
        Me.txtPanstwo.Size = New System.Drawing.Size(258, 29)
        Me.txtPanstwo.TabIndex = 222
        Me.txtPanstwo.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtPlaneta2
        '
        Me.txtPlaneta2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtPlaneta2.Font = New System.Drawing.Font("Astrolog4", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPlaneta2.Location = New System.Drawing.Point(383, 33)
        Me.txtPlaneta2.MaxLength = 6
        Me.txtPlaneta2.Name = "txtPlaneta2"
        Me.txtPlaneta2.ReadOnly = True
        Me.txtPlaneta2.Size = New System.Drawing.Size(91, 29)
        Me.txtPlaneta2.TabIndex = 187
        Me.txtPlaneta2.TabStop = False
        '
        'lblPanstwo
        '
        Me.lblPanstwo.AutoSize = True
        Me.lblPanstwo.BackColor = System.Drawing.Color.Transparent
        Me.lblPanstwo.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblPanstwo.ForeColor = System.Drawing.Color.White
        Me.lblPanstwo.Location = New System.Drawing.Point(5, 150)
        Me.lblPanstwo.Name = "lblPanstwo"
        Me.lblPanstwo.Size = New System.Drawing.Size(66, 18)
        Me.lblPanstwo.TabIndex = 221
        Me.lblPanstwo.Text = "państwo"
        '
        'lblPlaneta3
        '
        Me.lblPlaneta3.AutoSize = True
        Me.lblPlaneta3.Font = New System.Drawing.Font("Astrolog1", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPlaneta3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblPlaneta3.Location = New System.Drawing.Point(350, 64)
        Me.lblPlaneta3.Name = "lblPlaneta3"
        Me.lblPlaneta3.Size = New System.Drawing.Size(31, 23)
        Me.lblPlaneta3.TabIndex = 188
        Me.lblPlaneta3.Text = "#"
        '
        'lblPlaneta8
        '
        Me.lblPlaneta8.AutoSize = True
        Me.lblPlaneta8.Font = New System.Drawing.Font("Astrolog1", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPlaneta8.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblPlaneta8.Location = New System.Drawing.Point(350, 204)
        Me.lblPlaneta8.Name = "lblPlaneta8"
        Me.lblPlaneta8.Size = New System.Drawing.Size(31, 23)
        Me.lblPlaneta8.TabIndex = 203
        Me.lblPlaneta8.Text = "("
        '
        'lblPlaneta4
        '
        Me.lblPlaneta4.AutoSize = True
        Me.lblPlaneta4.Font = New System.Drawing.Font("Astrolog1", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPlaneta4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblPlaneta4.Location = New System.Drawing.Point(350, 92)
        Me.lblPlaneta4.Name = "lblPlaneta4"
        Me.lblPlaneta4.Size = New System.Drawing.Size(31, 23)
        Me.lblPlaneta4.TabIndex = 191
        Me.lblPlaneta4.Text = "$"
        '
        'lblPlaneta7
        '
        Me.lblPlaneta7.AutoSize = True
        Me.lblPlaneta7.Font = New System.Drawing.Font("Astrolog1", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPlaneta7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblPlaneta7.Location = New System.Drawing.Point(350, 176)
        Me.lblPlaneta7.Name = "lblPlaneta7"
        Me.lblPlaneta7.Size = New System.Drawing.Size(31, 23)
        Me.lblPlaneta7.TabIndex = 200
        Me.lblPlaneta7.Text = "'"
        '
        'lblPlaneta6
        '
        Me.lblPlaneta6.AutoSize = True
        Me.lblPlaneta6.Font = New System.Drawing.Font("Astrolog1", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPlaneta6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblPlaneta6.Location = New System.Drawing.Point(350, 148)
        Me.lblPlaneta6.Name = "lblPlaneta6"
        Me.lblPlaneta6.Size = New System.Drawing.Size(31, 23)
        Me.lblPlaneta6.TabIndex = 197
        Me.lblPlaneta6.Text = "&&"
        '
        'lblPlaneta5
        '
        Me.lblPlaneta5.AutoSize = True
        Me.lblPlaneta5.Font = New System.Drawing.Font("Astrolog1", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPlaneta5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblPlaneta5.Location = New System.Drawing.Point(350, 120)
        Me.lblPlaneta5.Name = "lblPlaneta5"
        Me.lblPlaneta5.Size = New System.Drawing.Size(31, 23)
        Me.lblPlaneta5.TabIndex = 194
        Me.lblPlaneta5.Text = "%"
        '
        'lblPlaneta2
        '
        Me.lblPlaneta2.AutoSize = True
        Me.lblPlaneta2.Font = New System.Drawing.Font("Astrolog1", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPlaneta2.ForeColor = System.Drawing.Color.Gold
        Me.lblPlaneta2.Location = New System.Drawing.Point(350, 36)
        Me.lblPlaneta2.Name = "lblPlaneta2"
        Me.lblPlaneta2.Size = New System.Drawing.Size(31, 23)
        Me.lblPlaneta2.TabIndex = 185
        Me.lblPlaneta2.Text = "2"
        '
        'lblPlaneta1
        '
        Me.lblPlaneta1.AutoSize = True
        Me.lblPlaneta1.Font = New System.Drawing.Font("Astrolog1", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPlaneta1.ForeColor = System.Drawing.Color.Yellow
        Me.lblPlaneta1.Location = New System.Drawing.Point(350, 8)
        Me.lblPlaneta1.Name = "lblPlaneta1"
        Me.lblPlaneta1.Size = New System.Drawing.Size(31, 23)
        Me.lblPlaneta1.TabIndex = 180
        Me.lblPlaneta1.Text = "!"
        '
        'txtMiejscowosc
        '
        Me.txtMiejscowosc.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtMiejscowosc.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtMiejscowosc.Location = New System.Drawing.Point(85, 117)
        Me.txtMiejscowosc.MaxLength = 25
        Me.txtMiejscowosc.Name = "txtMiejscowosc"
        Me.txtMiejscowosc.ReadOnly = True
        Me.txtMiejscowosc.Size = New System.Drawing.Size(258, 29)
        Me.txtMiejscowosc.TabIndex = 220
        Me.txtMiejscowosc.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblMiasto
        '
        Me.lblMiasto.AutoSize = True
        Me.lblMiasto.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblMiasto.ForeColor = System.Drawing.Color.White
        Me.lblMiasto.Location = New System.Drawing.Point(5, 122)
        Me.lblMiasto.Name = "lblMiasto"
        Me.lblMiasto.Size = New System.Drawing.Size(55, 18)
        Me.lblMiasto.TabIndex = 219
        Me.lblMiasto.Text = "miasto"
        '
        'txtData
        '
        Me.txtData.BackColor = System.Drawing.Color.White
        Me.txtData.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtData.Location = New System.Drawing.Point(85, 89)
        Me.txtData.MaxLength = 20
        Me.txtData.Name = "txtData"
        Me.txtData.ReadOnly = True
        Me.txtData.Size = New System.Drawing.Size(188, 29)
        Me.txtData.TabIndex = 218
        Me.txtData.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtPlec
        '
        Me.txtPlec.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtPlec.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtPlec.Location = New System.Drawing.Point(315, 89)
        Me.txtPlec.MaxLength = 1
        Me.txtPlec.Name = "txtPlec"
        Me.txtPlec.ReadOnly = True
        Me.txtPlec.Size = New System.Drawing.Size(28, 29)
        Me.txtPlec.TabIndex = 217
        Me.txtPlec.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtNazwisko
        '
        Me.txtNazwisko.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtNazwisko.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtNazwisko.Location = New System.Drawing.Point(85, 61)
        Me.txtNazwisko.MaxLength = 25
        Me.txtNazwisko.Name = "txtNazwisko"
        Me.txtNazwisko.ReadOnly = True
        Me.txtNazwisko.Size = New System.Drawing.Size(258, 29)
        Me.txtNazwisko.TabIndex = 216
        Me.txtNazwisko.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtRecord
        '
        Me.txtRecord.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtRecord.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtRecord.Location = New System.Drawing.Point(85, 5)
        Me.txtRecord.MaxLength = 5
        Me.txtRecord.Name = "txtRecord"
        Me.txtRecord.ReadOnly = True
        Me.txtRecord.Size = New System.Drawing.Size(52, 29)
        Me.txtRecord.TabIndex = 215
        Me.txtRecord.TabStop = False
        Me.txtRecord.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtImie
        '
        Me.txtImie.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtImie.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtImie.Location = New System.Drawing.Point(85, 33)
        Me.txtImie.MaxLength = 25
        Me.txtImie.Name = "txtImie"
        Me.txtImie.ReadOnly = True
        Me.txtImie.Size = New System.Drawing.Size(258, 29)
        Me.txtImie.TabIndex = 210
        Me.txtImie.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblData
        '
        Me.lblData.AutoSize = True
        Me.lblData.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblData.ForeColor = System.Drawing.Color.White
        Me.lblData.Location = New System.Drawing.Point(5, 94)
        Me.lblData.Name = "lblData"
        Me.lblData.Size = New System.Drawing.Size(39, 18)
        Me.lblData.TabIndex = 209
        Me.lblData.Text = "data"
        '
        'lblNazwisko
        '
        Me.lblNazwisko.AutoSize = True
        Me.lblNazwisko.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblNazwisko.ForeColor = System.Drawing.Color.White
        Me.lblNazwisko.Location = New System.Drawing.Point(3, 66)
        Me.lblNazwisko.Name = "lblNazwisko"
        Me.lblNazwisko.Size = New System.Drawing.Size(72, 18)
        Me.lblNazwisko.TabIndex = 176
        Me.lblNazwisko.Text = "nazwisko"
        '
        'lblImie
        '
        Me.lblImie.AutoSize = True
        Me.lblImie.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblImie.ForeColor = System.Drawing.Color.White
        Me.lblImie.Location = New System.Drawing.Point(5, 38)
        Me.lblImie.Name = "lblImie"
        Me.lblImie.Size = New System.Drawing.Size(38, 18)
        Me.lblImie.TabIndex = 175
        Me.lblImie.Text = "imię"
        '
        'lblPlec
        '
        Me.lblPlec.AutoSize = True
        Me.lblPlec.BackColor = System.Drawing.Color.Transparent
        Me.lblPlec.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblPlec.ForeColor = System.Drawing.Color.White
        Me.lblPlec.Location = New System.Drawing.Point(277, 94)
        Me.lblPlec.Name = "lblPlec"
        Me.lblPlec.Size = New System.Drawing.Size(37, 18)
        Me.lblPlec.TabIndex = 173
        Me.lblPlec.Text = "płeć"
        '
        'lblRecord
        '
        Me.lblRecord.AutoSize = True
        Me.lblRecord.BackColor = System.Drawing.Color.Transparent
        Me.lblRecord.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblRecord.ForeColor = System.Drawing.Color.White
        Me.lblRecord.Location = New System.Drawing.Point(3, 10)
        Me.lblRecord.Name = "lblRecord"
        Me.lblRecord.Size = New System.Drawing.Size(53, 18)
        Me.lblRecord.TabIndex = 0
        Me.lblRecord.Text = "rekord"
        '
        'lblWspolrzedne
        '
        Me.lblWspolrzedne.AutoSize = True
        Me.lblWspolrzedne.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblWspolrzedne.ForeColor = System.Drawing.Color.White
        Me.lblWspolrzedne.Location = New System.Drawing.Point(3, 178)
        Me.lblWspolrzedne.Name = "lblWspolrzedne"
        Me.lblWspolrzedne.Size = New System.Drawing.Size(83, 18)
        Me.lblWspolrzedne.TabIndex = 22
        Me.lblWspolrzedne.Text = "wsp. strefa"
        '
        'txtDom3
        '
        Me.txtDom3.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtDom3.Font = New System.Drawing.Font("Astrolog4", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDom3.Location = New System.Drawing.Point(639, 89)
        Me.txtDom3.MaxLength = 6
        Me.txtDom3.Name = "txtDom3"
        Me.txtDom3.ReadOnly = True
        Me.txtDom3.Size = New System.Drawing.Size(81, 29)
        Me.txtDom3.TabIndex = 250
        Me.txtDom3.TabStop = False
        '
        'txtPlaneta1
        '
        Me.txtPlaneta1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtPlaneta1.Font = New System.Drawing.Font("Astrolog4", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPlaneta1.Location = New System.Drawing.Point(383, 5)
        Me.txtPlaneta1.MaxLength = 6
        Me.txtPlaneta1.Name = "txtPlaneta1"
        Me.txtPlaneta1.ReadOnly = True
        Me.txtPlaneta1.Size = New System.Drawing.Size(91, 29)
        Me.txtPlaneta1.TabIndex = 176
        Me.txtPlaneta1.TabStop = False
        '
        'txtPlaneta3
        '
        Me.txtPlaneta3.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtPlaneta3.Font = New System.Drawing.Font("Astrolog4", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPlaneta3.Location = New System.Drawing.Point(383, 61)
        Me.txtPlaneta3.MaxLength = 6
        Me.txtPlaneta3.Name = "txtPlaneta3"
        Me.txtPlaneta3.ReadOnly = True
        Me.txtPlaneta3.Size = New System.Drawing.Size(91, 29)
        Me.txtPlaneta3.TabIndex = 188
        Me.txtPlaneta3.TabStop = False
        '
        'cmdUsun
        '
        Me.cmdUsun.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.cmdUsun.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cmdUsun.Location = New System.Drawing.Point(1083, 568)
        Me.cmdUsun.Name = "cmdUsun"
        Me.cmdUsun.Size = New System.Drawing.Size(178, 29)
        Me.cmdUsun.TabIndex = 171
        Me.cmdUsun.Text = "Usuń dane"
        Me.cmdUsun.UseVisualStyleBackColor = False
        '
        'cmdZmien
        '
        Me.cmdZmien.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.cmdZmien.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cmdZmien.Location = New System.Drawing.Point(1083, 527)
        Me.cmdZmien.Name = "cmdZmien"
        Me.cmdZmien.Size = New System.Drawing.Size(178, 43)
        Me.cmdZmien.TabIndex = 170
        Me.cmdZmien.Text = "Skoryguj literówki   Zmień system domów"
        Me.cmdZmien.UseVisualStyleBackColor = False
        '
        'cmdPrzegladaj
        '
        Me.cmdPrzegladaj.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPrzegladaj.Enabled = False
        Me.cmdPrzegladaj.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cmdPrzegladaj.Image = My.Resources.Resources.Usuń
        Me.cmdPrzegladaj.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdPrzegladaj.Location = New System.Drawing.Point(1083, 630)
        Me.cmdPrzegladaj.Name = "cmdPrzegladaj"
        Me.cmdPrzegladaj.Size = New System.Drawing.Size(178, 29)
        Me.cmdPrzegladaj.TabIndex = 168
        Me.cmdPrzegladaj.Text = "Anuluj"
        Me.cmdPrzegladaj.UseVisualStyleBackColor = False
        '
        'panKolko
        '
        Me.panKolko.BackColor = System.Drawing.Color.White
        Me.panKolko.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.panKolko.Location = New System.Drawing.Point(853, 399)
        Me.panKolko.Name = "panKolko"
        Me.panKolko.Size = New System.Drawing.Size(219, 219)
        Me.panKolko.TabIndex = 194
        '
        'cboSpisy
        '
        Me.cboSpisy.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.cboSpisy.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboSpisy.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cboSpisy.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboSpisy.Location = New System.Drawing.Point(1083, 397)
        Me.cboSpisy.Name = "cboSpisy"
        Me.cboSpisy.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboSpisy.Size = New System.Drawing.Size(178, 30)
        Me.cboSpisy.Sorted = True
        Me.cboSpisy.TabIndex = 195
        Me.cboSpisy.TabStop = False
        Me.cboSpisy.Text = "Spisy tematyczne"
        '
        'cmdOdtworz
        '
        Me.cmdOdtworz.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.cmdOdtworz.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cmdOdtworz.Location = New System.Drawing.Point(1083, 500)
        Me.cmdOdtworz.Name = "cmdOdtworz"
        Me.cmdOdtworz.Size = New System.Drawing.Size(178, 29)
        Me.cmdOdtworz.TabIndex = 198
        Me.cmdOdtworz.Text = "Odtwórz pełny spis"
        Me.cmdOdtworz.UseVisualStyleBackColor = False
        '
        'fraInformacja
        '
        Me.fraInformacja.BackColor = System.Drawing.Color.Transparent
        Me.fraInformacja.Controls.Add(Me.opt1)
        Me.fraInformacja.Controls.Add(Me.chk10)
        Me.fraInformacja.Controls.Add(Me.txtPorównanie)
        Me.fraInformacja.Controls.Add(Me.chk15)
        Me.fraInformacja.Controls.Add(Me.chk13)
        Me.fraInformacja.Controls.Add(Me.chk11)
        Me.fraInformacja.Controls.Add(Me.chk9)
        Me.fraInformacja.Controls.Add(Me.chk12)
        Me.fraInformacja.Controls.Add(Me.chk14)
        Me.fraInformacja.Controls.Add(Me.chk7)
        Me.fraInformacja.Controls.Add(Me.chk6)
        Me.fraInformacja.Controls.Add(Me.opt15)
        Me.fraInformacja.Controls.Add(Me.opt13)
        Me.fraInformacja.Controls.Add(Me.opt11)
        Me.fraInformacja.Controls.Add(Me.opt6)
        Me.fraInformacja.Controls.Add(Me.opt2)
        Me.fraInformacja.Controls.Add(Me.chk5)
        Me.fraInformacja.Controls.Add(Me.chk4)
        Me.fraInformacja.Controls.Add(Me.chk3)
        Me.fraInformacja.Controls.Add(Me.chk1)
        Me.fraInformacja.Controls.Add(Me.chk2)
        Me.fraInformacja.Controls.Add(Me.chk8)
        Me.fraInformacja.Controls.Add(Me.cboWarunki)
        Me.fraInformacja.Controls.Add(Me.opt14)
        Me.fraInformacja.Controls.Add(Me.opt10)
        Me.fraInformacja.Controls.Add(Me.opt9)
        Me.fraInformacja.Controls.Add(Me.opt12)
        Me.fraInformacja.Controls.Add(Me.opt8)
        Me.fraInformacja.Controls.Add(Me.opt7)
        Me.fraInformacja.Controls.Add(Me.opt5)
        Me.fraInformacja.Controls.Add(Me.opt4)
        Me.fraInformacja.Controls.Add(Me.opt3)
        Me.fraInformacja.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.fraInformacja.ForeColor = System.Drawing.Color.White
        Me.fraInformacja.Location = New System.Drawing.Point(3, 300)
        Me.fraInformacja.Name = "fraInformacja"
        Me.fraInformacja.Size = New System.Drawing.Size(374, 320)
        Me.fraInformacja.TabIndex = 0
        Me.fraInformacja.TabStop = False
        Me.fraInformacja.Text = "Wyszukiwanie danych według klucza"
        Me.fraInformacja.Visible = False
        '
        'opt1
        '
        Me.opt1.AutoSize = True
        Me.opt1.Checked = True
        Me.opt1.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.opt1.Location = New System.Drawing.Point(12, 25)
        Me.opt1.Name = "opt1"
        Me.opt1.Size = New System.Drawing.Size(265, 22)
        Me.opt1.TabIndex = 0
        Me.opt1.TabStop = True
        Me.opt1.Text = "Położenie planety w znaku zodiaku"
        Me.opt1.UseVisualStyleBackColor = True
        '
        'chk10
        '
        Me.chk10.AutoSize = True
        Me.chk10.Location = New System.Drawing.Point(236, 222)
        Me.chk10.Name = "chk10"
        Me.chk10.Size = New System.Drawing.Size(15, 14)
        Me.chk10.TabIndex = 237
        Me.chk10.UseVisualStyleBackColor = True
        '
        'txtPorównanie
        '
        Me.txtPorównanie.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtPorównanie.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtPorównanie.Location = New System.Drawing.Point(6, 187)
        Me.txtPorównanie.MaxLength = 25
        Me.txtPorównanie.Name = "txtPorównanie"
        Me.txtPorównanie.Size = New System.Drawing.Size(307, 26)
        Me.txtPorównanie.TabIndex = 211
        Me.txtPorównanie.Text = "Imię Nazwisko osoby ze spisu danych"
        Me.txtPorównanie.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'chk15
        '
        Me.chk15.AutoSize = True
        Me.chk15.Location = New System.Drawing.Point(236, 260)
        Me.chk15.Name = "chk15"
        Me.chk15.Size = New System.Drawing.Size(15, 14)
        Me.chk15.TabIndex = 236
        Me.chk15.UseVisualStyleBackColor = True
        '
        'chk13
        '
        Me.chk13.AutoSize = True
        Me.chk13.Location = New System.Drawing.Point(236, 241)
        Me.chk13.Name = "chk13"
        Me.chk13.Size = New System.Drawing.Size(15, 14)
        Me.chk13.TabIndex = 235
        Me.chk13.UseVisualStyleBackColor = True
        '
        'chk11
        '
        Me.chk11.AutoSize = True
        Me.chk11.Location = New System.Drawing.Point(350, 222)
        Me.chk11.Name = "chk11"
        Me.chk11.Size = New System.Drawing.Size(15, 14)
        Me.chk11.TabIndex = 234
        Me.chk11.UseVisualStyleBackColor = True
        '
        'chk9
        '
        Me.chk9.AutoSize = True
        Me.chk9.Location = New System.Drawing.Point(97, 222)
        Me.chk9.Name = "chk9"
        Me.chk9.Size = New System.Drawing.Size(15, 14)
        Me.chk9.TabIndex = 232
        Me.chk9.UseVisualStyleBackColor = True
        '
        'chk12
        '
        Me.chk12.AutoSize = True
        Me.chk12.Location = New System.Drawing.Point(97, 241)
        Me.chk12.Name = "chk12"
        Me.chk12.Size = New System.Drawing.Size(15, 14)
        Me.chk12.TabIndex = 231
        Me.chk12.UseVisualStyleBackColor = True
        '
        'chk14
        '
        Me.chk14.AutoSize = True
        Me.chk14.Location = New System.Drawing.Point(97, 260)
        Me.chk14.Name = "chk14"
        Me.chk14.Size = New System.Drawing.Size(15, 14)
        Me.chk14.TabIndex = 230
        Me.chk14.UseVisualStyleBackColor = True
        '
        'chk7
        '
        Me.chk7.AutoSize = True
        Me.chk7.Location = New System.Drawing.Point(350, 143)
        Me.chk7.Name = "chk7"
        Me.chk7.Size = New System.Drawing.Size(15, 14)
        Me.chk7.TabIndex = 229
        Me.chk7.UseVisualStyleBackColor = True
        '
        'chk6
        '
        Me.chk6.AutoSize = True
        Me.chk6.Location = New System.Drawing.Point(350, 124)
        Me.chk6.Name = "chk6"
        Me.chk6.Size = New System.Drawing.Size(15, 14)
        Me.chk6.TabIndex = 228
        Me.chk6.UseVisualStyleBackColor = True
        '
        'opt15
        '
        Me.opt15.AutoSize = True
        Me.opt15.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.opt15.Location = New System.Drawing.Point(137, 256)
        Me.opt15.Name = "opt15"
        Me.opt15.Size = New System.Drawing.Size(86, 22)
        Me.opt15.TabIndex = 227
        Me.opt15.Text = "Państwo"
        Me.opt15.UseVisualStyleBackColor = True
        '
        'opt13
        '
        Me.opt13.AutoSize = True
        Me.opt13.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.opt13.Location = New System.Drawing.Point(137, 237)
        Me.opt13.Name = "opt13"
        Me.opt13.Size = New System.Drawing.Size(84, 22)
        Me.opt13.TabIndex = 226
        Me.opt13.Text = "Godzina"
        Me.opt13.UseVisualStyleBackColor = True
        '
        'opt11
        '
        Me.opt11.AutoSize = True
        Me.opt11.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.opt11.Location = New System.Drawing.Point(276, 218)
        Me.opt11.Name = "opt11"
        Me.opt11.Size = New System.Drawing.Size(57, 22)
        Me.opt11.TabIndex = 225
        Me.opt11.Text = "Płeć"
        Me.opt11.UseVisualStyleBackColor = True
        '
        'opt6
        '
        Me.opt6.AutoSize = True
        Me.opt6.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.opt6.Location = New System.Drawing.Point(12, 120)
        Me.opt6.Name = "opt6"
        Me.opt6.Size = New System.Drawing.Size(309, 22)
        Me.opt6.TabIndex = 224
        Me.opt6.Text = "Położenie wierzchołka domu na ekliptyce"
        Me.opt6.UseVisualStyleBackColor = True
        '
        'opt2
        '
        Me.opt2.AutoSize = True
        Me.opt2.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.opt2.Location = New System.Drawing.Point(12, 44)
        Me.opt2.Name = "opt2"
        Me.opt2.Size = New System.Drawing.Size(315, 22)
        Me.opt2.TabIndex = 223
        Me.opt2.Text = "Położenie planety w domu horoskopowym"
        Me.opt2.UseVisualStyleBackColor = True
        '
        'chk5
        '
        Me.chk5.AutoSize = True
        Me.chk5.Location = New System.Drawing.Point(350, 105)
        Me.chk5.Name = "chk5"
        Me.chk5.Size = New System.Drawing.Size(15, 14)
        Me.chk5.TabIndex = 222
        Me.chk5.UseVisualStyleBackColor = True
        '
        'chk4
        '
        Me.chk4.AutoSize = True
        Me.chk4.Location = New System.Drawing.Point(350, 86)
        Me.chk4.Name = "chk4"
        Me.chk4.Size = New System.Drawing.Size(15, 14)
        Me.chk4.TabIndex = 221
        Me.chk4.UseVisualStyleBackColor = True
        '
        'chk3
        '
        Me.chk3.AutoSize = True
        Me.chk3.Location = New System.Drawing.Point(350, 67)
        Me.chk3.Name = "chk3"
        Me.chk3.Size = New System.Drawing.Size(15, 14)
        Me.chk3.TabIndex = 220
        Me.chk3.UseVisualStyleBackColor = True
        '
        'chk1
        '
        Me.chk1.AutoSize = True
        Me.chk1.Enabled = False
        Me.chk1.Location = New System.Drawing.Point(350, 29)
        Me.chk1.Name = "chk1"
        Me.chk1.Size = New System.Drawing.Size(15, 14)
        Me.chk1.TabIndex = 219
        Me.chk1.UseVisualStyleBackColor = True
        '
        'chk2
        '
        Me.chk2.AutoSize = True
        Me.chk2.Location = New System.Drawing.Point(350, 48)
        Me.chk2.Name = "chk2"
        Me.chk2.Size = New System.Drawing.Size(15, 14)
        Me.chk2.TabIndex = 218
        Me.chk2.UseVisualStyleBackColor = True
        '
        'chk8
        '
        Me.chk8.AutoSize = True
        Me.chk8.Location = New System.Drawing.Point(350, 162)
        Me.chk8.Name = "chk8"
        Me.chk8.Size = New System.Drawing.Size(15, 14)
        Me.chk8.TabIndex = 217
        Me.chk8.UseVisualStyleBackColor = True
        '
        'cboWarunki
        '
        Me.cboWarunki.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.cboWarunki.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboWarunki.Font = New System.Drawing.Font("Arial", 12.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cboWarunki.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboWarunki.Location = New System.Drawing.Point(14, 284)
        Me.cboWarunki.Margin = New System.Windows.Forms.Padding(3, 0, 3, 0)
        Me.cboWarunki.Name = "cboWarunki"
        Me.cboWarunki.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboWarunki.Size = New System.Drawing.Size(354, 27)
        Me.cboWarunki.TabIndex = 216
        Me.cboWarunki.TabStop = False
        Me.cboWarunki.Text = "warunki dotychczasowego wyszukiwania"
        '
        'opt14
        '
        Me.opt14.AutoSize = True
        Me.opt14.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.opt14.Location = New System.Drawing.Point(12, 256)
        Me.opt14.Name = "opt14"
        Me.opt14.Size = New System.Drawing.Size(73, 22)
        Me.opt14.TabIndex = 215
        Me.opt14.Text = "Miasto"
        Me.opt14.UseVisualStyleBackColor = True
        '
        'opt10
        '
        Me.opt10.AutoSize = True
        Me.opt10.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.opt10.Location = New System.Drawing.Point(137, 218)
        Me.opt10.Name = "opt10"
        Me.opt10.Size = New System.Drawing.Size(93, 22)
        Me.opt10.TabIndex = 214
        Me.opt10.Text = "Nazwisko"
        Me.opt10.UseVisualStyleBackColor = True
        '
        'opt9
        '
        Me.opt9.AutoSize = True
        Me.opt9.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.opt9.Location = New System.Drawing.Point(12, 218)
        Me.opt9.Name = "opt9"
        Me.opt9.Size = New System.Drawing.Size(55, 22)
        Me.opt9.TabIndex = 213
        Me.opt9.Text = "Imię"
        Me.opt9.UseVisualStyleBackColor = True
        '
        'opt12
        '
        Me.opt12.AutoSize = True
        Me.opt12.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.opt12.Location = New System.Drawing.Point(12, 237)
        Me.opt12.Name = "opt12"
        Me.opt12.Size = New System.Drawing.Size(60, 22)
        Me.opt12.TabIndex = 212
        Me.opt12.Text = "Data"
        Me.opt12.UseVisualStyleBackColor = True
        '
        'opt8
        '
        Me.opt8.AutoSize = True
        Me.opt8.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.opt8.Location = New System.Drawing.Point(12, 158)
        Me.opt8.Name = "opt8"
        Me.opt8.Size = New System.Drawing.Size(253, 22)
        Me.opt8.TabIndex = 5
        Me.opt8.Text = "Aspekty porównawcze do osoby:"
        Me.opt8.UseVisualStyleBackColor = True
        '
        'opt7
        '
        Me.opt7.AutoSize = True
        Me.opt7.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.opt7.Location = New System.Drawing.Point(12, 139)
        Me.opt7.Name = "opt7"
        Me.opt7.Size = New System.Drawing.Size(175, 22)
        Me.opt7.TabIndex = 4
        Me.opt7.Text = "Aspekty indywidualne"
        Me.opt7.UseVisualStyleBackColor = True
        '
        'opt5
        '
        Me.opt5.AutoSize = True
        Me.opt5.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.opt5.Location = New System.Drawing.Point(12, 101)
        Me.opt5.Name = "opt5"
        Me.opt5.Size = New System.Drawing.Size(340, 22)
        Me.opt5.TabIndex = 3
        Me.opt5.Text = "Położenie wierzchołka domu w znaku zodiaku"
        Me.opt5.UseVisualStyleBackColor = True
        '
        'opt4
        '
        Me.opt4.AutoSize = True
        Me.opt4.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.opt4.Location = New System.Drawing.Point(12, 82)
        Me.opt4.Name = "opt4"
        Me.opt4.Size = New System.Drawing.Size(171, 22)
        Me.opt4.TabIndex = 2
        Me.opt4.Text = "Retrogradacja planet"
        Me.opt4.UseVisualStyleBackColor = True
        '
        'opt3
        '
        Me.opt3.AutoSize = True
        Me.opt3.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.opt3.Location = New System.Drawing.Point(12, 63)
        Me.opt3.Name = "opt3"
        Me.opt3.Size = New System.Drawing.Size(234, 22)
        Me.opt3.TabIndex = 1
        Me.opt3.Text = "Położenie planety na ekliptyce"
        Me.opt3.UseVisualStyleBackColor = True
        '
        'fraWarunki
        '
        Me.fraWarunki.BackColor = System.Drawing.Color.Transparent
        Me.fraWarunki.Controls.Add(Me.txtImie1)
        Me.fraWarunki.Controls.Add(Me.txtEkliptykaMinuty2)
        Me.fraWarunki.Controls.Add(Me.txtEkliptykaStopnie2)
        Me.fraWarunki.Controls.Add(Me.lblEkliptyka2)
        Me.fraWarunki.Controls.Add(Me.txtEkliptykaMinuty1)
        Me.fraWarunki.Controls.Add(Me.txtEkliptykaStopnie1)
        Me.fraWarunki.Controls.Add(Me.lblStopnie2)
        Me.fraWarunki.Controls.Add(Me.lblCzas1)
        Me.fraWarunki.Controls.Add(Me.lblCzas2)
        Me.fraWarunki.Controls.Add(Me.lblData2)
        Me.fraWarunki.Controls.Add(Me.lblData1)
        Me.fraWarunki.Controls.Add(Me.lblEkliptyka1)
        Me.fraWarunki.Controls.Add(Me.txtEkliptykaZnak2)
        Me.fraWarunki.Controls.Add(Me.txtEkliptykaZnak1)
        Me.fraWarunki.Controls.Add(Me.txtCzas2)
        Me.fraWarunki.Controls.Add(Me.txtCzas1)
        Me.fraWarunki.Controls.Add(Me.txtData2)
        Me.fraWarunki.Controls.Add(Me.txtData1)
        Me.fraWarunki.Controls.Add(Me.lblPanstwo1)
        Me.fraWarunki.Controls.Add(Me.lblMiasto1)
        Me.fraWarunki.Controls.Add(Me.lblNazwisko1)
        Me.fraWarunki.Controls.Add(Me.lblImie1)
        Me.fraWarunki.Controls.Add(Me.txtNazwisko1)
        Me.fraWarunki.Controls.Add(Me.lblPlec1)
        Me.fraWarunki.Controls.Add(Me.txtPlec1)
        Me.fraWarunki.Controls.Add(Me.txtPanstwo1)
        Me.fraWarunki.Controls.Add(Me.txtMiasto1)
        Me.fraWarunki.Controls.Add(Me.cmdSzukaj)
        Me.fraWarunki.Controls.Add(Me.lblStopnie1)
        Me.fraWarunki.Controls.Add(Me.lblMinuty1)
        Me.fraWarunki.Controls.Add(Me.lblMinuty2)
        Me.fraWarunki.Controls.Add(Me.fraPlaneta)
        Me.fraWarunki.Controls.Add(Me.fraDom)
        Me.fraWarunki.Controls.Add(Me.fraAspekty)
        Me.fraWarunki.Controls.Add(Me.fraZodiak)
        Me.fraWarunki.Controls.Add(Me.fraPlaneta2)
        Me.fraWarunki.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.fraWarunki.ForeColor = System.Drawing.Color.White
        Me.fraWarunki.Location = New System.Drawing.Point(390, 300)
        Me.fraWarunki.Name = "fraWarunki"
        Me.fraWarunki.Size = New System.Drawing.Size(684, 320)
        Me.fraWarunki.TabIndex = 1
        Me.fraWarunki.TabStop = False
        Me.fraWarunki.Text = " Ustalanie warunków wyszukiwania danych"
        Me.fraWarunki.Visible = False
        '
        'txtImie1
        '
        Me.txtImie1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtImie1.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtImie1.Location = New System.Drawing.Point(472, 150)
        Me.txtImie1.MaxLength = 25
        Me.txtImie1.Name = "txtImie1"
        Me.txtImie1.Size = New System.Drawing.Size(192, 26)
        Me.txtImie1.TabIndex = 259
        Me.txtImie1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtEkliptykaMinuty2
        '
        Me.txtEkliptykaMinuty2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtEkliptykaMinuty2.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtEkliptykaMinuty2.Location = New System.Drawing.Point(519, 124)
        Me.txtEkliptykaMinuty2.Maximum = New Decimal(New Integer() {59, 0, 0, 0})
        Me.txtEkliptykaMinuty2.Name = "txtEkliptykaMinuty2"
        Me.txtEkliptykaMinuty2.Size = New System.Drawing.Size(34, 26)
        Me.txtEkliptykaMinuty2.TabIndex = 257
        Me.txtEkliptykaMinuty2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtEkliptykaStopnie2
        '
        Me.txtEkliptykaStopnie2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtEkliptykaStopnie2.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtEkliptykaStopnie2.Location = New System.Drawing.Point(472, 124)
        Me.txtEkliptykaStopnie2.Maximum = New Decimal(New Integer() {29, 0, 0, 0})
        Me.txtEkliptykaStopnie2.Name = "txtEkliptykaStopnie2"
        Me.txtEkliptykaStopnie2.Size = New System.Drawing.Size(34, 26)
        Me.txtEkliptykaStopnie2.TabIndex = 255
        Me.txtEkliptykaStopnie2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblEkliptyka2
        '
        Me.lblEkliptyka2.AutoSize = True
        Me.lblEkliptyka2.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblEkliptyka2.ForeColor = System.Drawing.Color.White
        Me.lblEkliptyka2.Location = New System.Drawing.Point(440, 127)
        Me.lblEkliptyka2.Name = "lblEkliptyka2"
        Me.lblEkliptyka2.Size = New System.Drawing.Size(30, 18)
        Me.lblEkliptyka2.TabIndex = 256
        Me.lblEkliptyka2.Text = "do:"
        '
        'txtEkliptykaMinuty1
        '
        Me.txtEkliptykaMinuty1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtEkliptykaMinuty1.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtEkliptykaMinuty1.Location = New System.Drawing.Point(519, 98)
        Me.txtEkliptykaMinuty1.Maximum = New Decimal(New Integer() {59, 0, 0, 0})
        Me.txtEkliptykaMinuty1.Name = "txtEkliptykaMinuty1"
        Me.txtEkliptykaMinuty1.Size = New System.Drawing.Size(34, 26)
        Me.txtEkliptykaMinuty1.TabIndex = 241
        Me.txtEkliptykaMinuty1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtEkliptykaStopnie1
        '
        Me.txtEkliptykaStopnie1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtEkliptykaStopnie1.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtEkliptykaStopnie1.Location = New System.Drawing.Point(472, 98)
        Me.txtEkliptykaStopnie1.Maximum = New Decimal(New Integer() {29, 0, 0, 0})
        Me.txtEkliptykaStopnie1.Name = "txtEkliptykaStopnie1"
        Me.txtEkliptykaStopnie1.Size = New System.Drawing.Size(34, 26)
        Me.txtEkliptykaStopnie1.TabIndex = 239
        Me.txtEkliptykaStopnie1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblStopnie2
        '
        Me.lblStopnie2.BackColor = System.Drawing.Color.Transparent
        Me.lblStopnie2.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblStopnie2.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblStopnie2.ForeColor = System.Drawing.Color.White
        Me.lblStopnie2.Location = New System.Drawing.Point(507, 118)
        Me.lblStopnie2.Name = "lblStopnie2"
        Me.lblStopnie2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblStopnie2.Size = New System.Drawing.Size(12, 22)
        Me.lblStopnie2.TabIndex = 252
        Me.lblStopnie2.Text = "°"
        Me.lblStopnie2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblCzas1
        '
        Me.lblCzas1.AutoSize = True
        Me.lblCzas1.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblCzas1.ForeColor = System.Drawing.Color.White
        Me.lblCzas1.Location = New System.Drawing.Point(397, 75)
        Me.lblCzas1.Name = "lblCzas1"
        Me.lblCzas1.Size = New System.Drawing.Size(66, 18)
        Me.lblCzas1.TabIndex = 249
        Me.lblCzas1.Text = "czas od:"
        '
        'lblCzas2
        '
        Me.lblCzas2.AutoSize = True
        Me.lblCzas2.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblCzas2.ForeColor = System.Drawing.Color.White
        Me.lblCzas2.Location = New System.Drawing.Point(543, 75)
        Me.lblCzas2.Name = "lblCzas2"
        Me.lblCzas2.Size = New System.Drawing.Size(30, 18)
        Me.lblCzas2.TabIndex = 250
        Me.lblCzas2.Text = "do:"
        '
        'lblData2
        '
        Me.lblData2.AutoSize = True
        Me.lblData2.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblData2.ForeColor = System.Drawing.Color.White
        Me.lblData2.Location = New System.Drawing.Point(435, 49)
        Me.lblData2.Name = "lblData2"
        Me.lblData2.Size = New System.Drawing.Size(30, 18)
        Me.lblData2.TabIndex = 248
        Me.lblData2.Text = "do:"
        '
        'lblData1
        '
        Me.lblData1.AutoSize = True
        Me.lblData1.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblData1.ForeColor = System.Drawing.Color.White
        Me.lblData1.Location = New System.Drawing.Point(400, 23)
        Me.lblData1.Name = "lblData1"
        Me.lblData1.Size = New System.Drawing.Size(65, 18)
        Me.lblData1.TabIndex = 247
        Me.lblData1.Text = "data od:"
        '
        'lblEkliptyka1
        '
        Me.lblEkliptyka1.AutoSize = True
        Me.lblEkliptyka1.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblEkliptyka1.ForeColor = System.Drawing.Color.White
        Me.lblEkliptyka1.Location = New System.Drawing.Point(400, 101)
        Me.lblEkliptyka1.Name = "lblEkliptyka1"
        Me.lblEkliptyka1.Size = New System.Drawing.Size(71, 18)
        Me.lblEkliptyka1.TabIndex = 245
        Me.lblEkliptyka1.Text = "eklipt.od:"
        '
        'txtEkliptykaZnak2
        '
        Me.txtEkliptykaZnak2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtEkliptykaZnak2.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtEkliptykaZnak2.Location = New System.Drawing.Point(566, 124)
        Me.txtEkliptykaZnak2.MaxLength = 25
        Me.txtEkliptykaZnak2.Name = "txtEkliptykaZnak2"
        Me.txtEkliptykaZnak2.ReadOnly = True
        Me.txtEkliptykaZnak2.Size = New System.Drawing.Size(22, 26)
        Me.txtEkliptykaZnak2.TabIndex = 258
        Me.txtEkliptykaZnak2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtEkliptykaZnak1
        '
        Me.txtEkliptykaZnak1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtEkliptykaZnak1.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtEkliptykaZnak1.Location = New System.Drawing.Point(566, 98)
        Me.txtEkliptykaZnak1.MaxLength = 25
        Me.txtEkliptykaZnak1.Name = "txtEkliptykaZnak1"
        Me.txtEkliptykaZnak1.ReadOnly = True
        Me.txtEkliptykaZnak1.Size = New System.Drawing.Size(22, 26)
        Me.txtEkliptykaZnak1.TabIndex = 244
        Me.txtEkliptykaZnak1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtCzas2
        '
        Me.txtCzas2.CalendarFont = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtCzas2.CustomFormat = "HH:mm"
        Me.txtCzas2.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtCzas2.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.txtCzas2.Location = New System.Drawing.Point(576, 72)
        Me.txtCzas2.Name = "txtCzas2"
        Me.txtCzas2.ShowUpDown = True
        Me.txtCzas2.Size = New System.Drawing.Size(65, 26)
        Me.txtCzas2.TabIndex = 236
        '
        'txtCzas1
        '
        Me.txtCzas1.CalendarFont = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtCzas1.CustomFormat = "HH:mm"
        Me.txtCzas1.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtCzas1.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.txtCzas1.Location = New System.Drawing.Point(472, 72)
        Me.txtCzas1.Name = "txtCzas1"
        Me.txtCzas1.ShowUpDown = True
        Me.txtCzas1.Size = New System.Drawing.Size(65, 26)
        Me.txtCzas1.TabIndex = 235
        '
        'txtData2
        '
        Me.txtData2.CalendarFont = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtData2.CustomFormat = " dd.MM.yyyy"
        Me.txtData2.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtData2.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.txtData2.Location = New System.Drawing.Point(472, 46)
        Me.txtData2.Name = "txtData2"
        Me.txtData2.Size = New System.Drawing.Size(112, 26)
        Me.txtData2.TabIndex = 234
        '
        'txtData1
        '
        Me.txtData1.CalendarFont = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtData1.CustomFormat = " dd.MM.yyyy"
        Me.txtData1.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtData1.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.txtData1.Location = New System.Drawing.Point(472, 20)
        Me.txtData1.Name = "txtData1"
        Me.txtData1.Size = New System.Drawing.Size(112, 26)
        Me.txtData1.TabIndex = 0
        '
        'lblPanstwo1
        '
        Me.lblPanstwo1.AutoSize = True
        Me.lblPanstwo1.BackColor = System.Drawing.Color.Transparent
        Me.lblPanstwo1.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblPanstwo1.ForeColor = System.Drawing.Color.White
        Me.lblPanstwo1.Location = New System.Drawing.Point(400, 231)
        Me.lblPanstwo1.Name = "lblPanstwo1"
        Me.lblPanstwo1.Size = New System.Drawing.Size(66, 18)
        Me.lblPanstwo1.TabIndex = 233
        Me.lblPanstwo1.Text = "państwo"
        '
        'lblMiasto1
        '
        Me.lblMiasto1.AutoSize = True
        Me.lblMiasto1.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblMiasto1.ForeColor = System.Drawing.Color.White
        Me.lblMiasto1.Location = New System.Drawing.Point(400, 205)
        Me.lblMiasto1.Name = "lblMiasto1"
        Me.lblMiasto1.Size = New System.Drawing.Size(55, 18)
        Me.lblMiasto1.TabIndex = 232
        Me.lblMiasto1.Text = "miasto"
        '
        'lblNazwisko1
        '
        Me.lblNazwisko1.AutoSize = True
        Me.lblNazwisko1.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblNazwisko1.ForeColor = System.Drawing.Color.White
        Me.lblNazwisko1.Location = New System.Drawing.Point(400, 179)
        Me.lblNazwisko1.Name = "lblNazwisko1"
        Me.lblNazwisko1.Size = New System.Drawing.Size(72, 18)
        Me.lblNazwisko1.TabIndex = 231
        Me.lblNazwisko1.Text = "nazwisko"
        '
        'lblImie1
        '
        Me.lblImie1.AutoSize = True
        Me.lblImie1.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblImie1.ForeColor = System.Drawing.Color.White
        Me.lblImie1.Location = New System.Drawing.Point(400, 153)
        Me.lblImie1.Name = "lblImie1"
        Me.lblImie1.Size = New System.Drawing.Size(38, 18)
        Me.lblImie1.TabIndex = 230
        Me.lblImie1.Text = "imię"
        '
        'txtNazwisko1
        '
        Me.txtNazwisko1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtNazwisko1.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtNazwisko1.Location = New System.Drawing.Point(472, 176)
        Me.txtNazwisko1.MaxLength = 25
        Me.txtNazwisko1.Name = "txtNazwisko1"
        Me.txtNazwisko1.Size = New System.Drawing.Size(192, 26)
        Me.txtNazwisko1.TabIndex = 228
        Me.txtNazwisko1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblPlec1
        '
        Me.lblPlec1.AutoSize = True
        Me.lblPlec1.BackColor = System.Drawing.Color.Transparent
        Me.lblPlec1.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblPlec1.ForeColor = System.Drawing.Color.White
        Me.lblPlec1.Location = New System.Drawing.Point(400, 258)
        Me.lblPlec1.Name = "lblPlec1"
        Me.lblPlec1.Size = New System.Drawing.Size(37, 18)
        Me.lblPlec1.TabIndex = 227
        Me.lblPlec1.Text = "płeć"
        '
        'txtPlec1
        '
        Me.txtPlec1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtPlec1.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtPlec1.Location = New System.Drawing.Point(472, 255)
        Me.txtPlec1.MaxLength = 25
        Me.txtPlec1.Name = "txtPlec1"
        Me.txtPlec1.Size = New System.Drawing.Size(21, 26)
        Me.txtPlec1.TabIndex = 226
        Me.txtPlec1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtPanstwo1
        '
        Me.txtPanstwo1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtPanstwo1.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtPanstwo1.Location = New System.Drawing.Point(472, 228)
        Me.txtPanstwo1.MaxLength = 25
        Me.txtPanstwo1.Name = "txtPanstwo1"
        Me.txtPanstwo1.Size = New System.Drawing.Size(192, 26)
        Me.txtPanstwo1.TabIndex = 225
        Me.txtPanstwo1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtMiasto1
        '
        Me.txtMiasto1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtMiasto1.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtMiasto1.Location = New System.Drawing.Point(472, 202)
        Me.txtMiasto1.MaxLength = 25
        Me.txtMiasto1.Name = "txtMiasto1"
        Me.txtMiasto1.Size = New System.Drawing.Size(192, 26)
        Me.txtMiasto1.TabIndex = 224
        Me.txtMiasto1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'cmdSzukaj
        '
        Me.cmdSzukaj.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.cmdSzukaj.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdSzukaj.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cmdSzukaj.Location = New System.Drawing.Point(472, 284)
        Me.cmdSzukaj.Name = "cmdSzukaj"
        Me.cmdSzukaj.Size = New System.Drawing.Size(192, 25)
        Me.cmdSzukaj.TabIndex = 223
        Me.cmdSzukaj.Text = "Szukaj wg w/w warunków"
        Me.cmdSzukaj.UseVisualStyleBackColor = False
        '
        'lblStopnie1
        '
        Me.lblStopnie1.BackColor = System.Drawing.Color.Transparent
        Me.lblStopnie1.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblStopnie1.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblStopnie1.ForeColor = System.Drawing.Color.White
        Me.lblStopnie1.Location = New System.Drawing.Point(507, 94)
        Me.lblStopnie1.Name = "lblStopnie1"
        Me.lblStopnie1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblStopnie1.Size = New System.Drawing.Size(12, 22)
        Me.lblStopnie1.TabIndex = 251
        Me.lblStopnie1.Text = "°"
        Me.lblStopnie1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblMinuty1
        '
        Me.lblMinuty1.BackColor = System.Drawing.Color.Transparent
        Me.lblMinuty1.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblMinuty1.Font = New System.Drawing.Font("Arial", 14.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblMinuty1.ForeColor = System.Drawing.Color.White
        Me.lblMinuty1.Location = New System.Drawing.Point(551, 94)
        Me.lblMinuty1.Name = "lblMinuty1"
        Me.lblMinuty1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblMinuty1.Size = New System.Drawing.Size(12, 24)
        Me.lblMinuty1.TabIndex = 253
        Me.lblMinuty1.Text = "'"
        Me.lblMinuty1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblMinuty2
        '
        Me.lblMinuty2.BackColor = System.Drawing.Color.Transparent
        Me.lblMinuty2.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblMinuty2.Font = New System.Drawing.Font("Arial", 14.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblMinuty2.ForeColor = System.Drawing.Color.White
        Me.lblMinuty2.Location = New System.Drawing.Point(551, 118)
        Me.lblMinuty2.Name = "lblMinuty2"
        Me.lblMinuty2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblMinuty2.Size = New System.Drawing.Size(12, 24)
        Me.lblMinuty2.TabIndex = 254
        Me.lblMinuty2.Text = "'"
        Me.lblMinuty2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'fraPlaneta
        '
        Me.fraPlaneta.Controls.Add(Me.optPlanetaD)
        Me.fraPlaneta.Controls.Add(Me.optPlaneta1)
        Me.fraPlaneta.Controls.Add(Me.optPlaneta2)
        Me.fraPlaneta.Controls.Add(Me.optPlaneta12)
        Me.fraPlaneta.Controls.Add(Me.optPlaneta3)
        Me.fraPlaneta.Controls.Add(Me.optPlaneta4)
        Me.fraPlaneta.Controls.Add(Me.optPlaneta5)
        Me.fraPlaneta.Controls.Add(Me.optPlaneta6)
        Me.fraPlaneta.Controls.Add(Me.optPlaneta7)
        Me.fraPlaneta.Controls.Add(Me.optPlaneta8)
        Me.fraPlaneta.Controls.Add(Me.optPlaneta9)
        Me.fraPlaneta.Controls.Add(Me.optPlaneta10)
        Me.fraPlaneta.Controls.Add(Me.optPlaneta11)
        Me.fraPlaneta.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.fraPlaneta.ForeColor = System.Drawing.Color.White
        Me.fraPlaneta.Location = New System.Drawing.Point(22, 20)
        Me.fraPlaneta.Name = "fraPlaneta"
        Me.fraPlaneta.Size = New System.Drawing.Size(86, 288)
        Me.fraPlaneta.TabIndex = 218
        Me.fraPlaneta.TabStop = False
        Me.fraPlaneta.Text = "Planeta"
        '
        'optPlanetaD
        '
        Me.optPlanetaD.AutoSize = True
        Me.optPlanetaD.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.optPlanetaD.ForeColor = System.Drawing.Color.White
        Me.optPlanetaD.Location = New System.Drawing.Point(6, 258)
        Me.optPlanetaD.Name = "optPlanetaD"
        Me.optPlanetaD.Size = New System.Drawing.Size(84, 22)
        Me.optPlanetaD.TabIndex = 218
        Me.optPlanetaD.Text = "dowolna"
        Me.optPlanetaD.UseVisualStyleBackColor = True
        '
        'optPlaneta1
        '
        Me.optPlaneta1.AutoSize = True
        Me.optPlaneta1.Checked = True
        Me.optPlaneta1.Font = New System.Drawing.Font("Astrolog1", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optPlaneta1.ForeColor = System.Drawing.Color.Yellow
        Me.optPlaneta1.Location = New System.Drawing.Point(6, 18)
        Me.optPlaneta1.Name = "optPlaneta1"
        Me.optPlaneta1.Size = New System.Drawing.Size(42, 21)
        Me.optPlaneta1.TabIndex = 217
        Me.optPlaneta1.TabStop = True
        Me.optPlaneta1.Text = "!"
        Me.optPlaneta1.UseVisualStyleBackColor = True
        '
        'optPlaneta2
        '
        Me.optPlaneta2.AutoSize = True
        Me.optPlaneta2.Font = New System.Drawing.Font("Astrolog1", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optPlaneta2.ForeColor = System.Drawing.Color.Yellow
        Me.optPlaneta2.Location = New System.Drawing.Point(6, 38)
        Me.optPlaneta2.Name = "optPlaneta2"
        Me.optPlaneta2.Size = New System.Drawing.Size(42, 21)
        Me.optPlaneta2.TabIndex = 216
        Me.optPlaneta2.Text = "2"
        Me.optPlaneta2.UseVisualStyleBackColor = True
        '
        'optPlaneta12
        '
        Me.optPlaneta12.AutoSize = True
        Me.optPlaneta12.Font = New System.Drawing.Font("Astrolog1", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optPlaneta12.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.optPlaneta12.Location = New System.Drawing.Point(6, 238)
        Me.optPlaneta12.Name = "optPlaneta12"
        Me.optPlaneta12.Size = New System.Drawing.Size(42, 21)
        Me.optPlaneta12.TabIndex = 215
        Me.optPlaneta12.Text = ","
        Me.optPlaneta12.UseVisualStyleBackColor = True
        '
        'optPlaneta3
        '
        Me.optPlaneta3.AutoSize = True
        Me.optPlaneta3.Font = New System.Drawing.Font("Astrolog1", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optPlaneta3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.optPlaneta3.Location = New System.Drawing.Point(6, 58)
        Me.optPlaneta3.Name = "optPlaneta3"
        Me.optPlaneta3.Size = New System.Drawing.Size(42, 21)
        Me.optPlaneta3.TabIndex = 0
        Me.optPlaneta3.Text = "#"
        Me.optPlaneta3.UseVisualStyleBackColor = True
        '
        'optPlaneta4
        '
        Me.optPlaneta4.AutoSize = True
        Me.optPlaneta4.Font = New System.Drawing.Font("Astrolog1", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optPlaneta4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.optPlaneta4.Location = New System.Drawing.Point(6, 78)
        Me.optPlaneta4.Name = "optPlaneta4"
        Me.optPlaneta4.Size = New System.Drawing.Size(42, 21)
        Me.optPlaneta4.TabIndex = 1
        Me.optPlaneta4.Text = "$"
        Me.optPlaneta4.UseVisualStyleBackColor = True
        '
        'optPlaneta5
        '
        Me.optPlaneta5.AutoSize = True
        Me.optPlaneta5.Font = New System.Drawing.Font("Astrolog1", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optPlaneta5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.optPlaneta5.Location = New System.Drawing.Point(7, 98)
        Me.optPlaneta5.Name = "optPlaneta5"
        Me.optPlaneta5.Size = New System.Drawing.Size(42, 21)
        Me.optPlaneta5.TabIndex = 2
        Me.optPlaneta5.Text = "%"
        Me.optPlaneta5.UseVisualStyleBackColor = True
        '
        'optPlaneta6
        '
        Me.optPlaneta6.AutoSize = True
        Me.optPlaneta6.Font = New System.Drawing.Font("Astrolog1", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optPlaneta6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.optPlaneta6.Location = New System.Drawing.Point(6, 118)
        Me.optPlaneta6.Name = "optPlaneta6"
        Me.optPlaneta6.Size = New System.Drawing.Size(42, 21)
        Me.optPlaneta6.TabIndex = 3
        Me.optPlaneta6.Text = "&&"
        Me.optPlaneta6.UseVisualStyleBackColor = True
        '
        'optPlaneta7
        '
        Me.optPlaneta7.AutoSize = True
        Me.optPlaneta7.Font = New System.Drawing.Font("Astrolog1", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optPlaneta7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.optPlaneta7.Location = New System.Drawing.Point(6, 138)
        Me.optPlaneta7.Name = "optPlaneta7"
        Me.optPlaneta7.Size = New System.Drawing.Size(42, 21)
        Me.optPlaneta7.TabIndex = 4
        Me.optPlaneta7.Text = "'"
        Me.optPlaneta7.UseVisualStyleBackColor = True
        '
        'optPlaneta8
        '
        Me.optPlaneta8.AutoSize = True
        Me.optPlaneta8.Font = New System.Drawing.Font("Astrolog1", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optPlaneta8.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.optPlaneta8.Location = New System.Drawing.Point(6, 158)
        Me.optPlaneta8.Name = "optPlaneta8"
        Me.optPlaneta8.Size = New System.Drawing.Size(42, 21)
        Me.optPlaneta8.TabIndex = 5
        Me.optPlaneta8.Text = "("
        Me.optPlaneta8.UseVisualStyleBackColor = True
        '
        'optPlaneta9
        '
        Me.optPlaneta9.AutoSize = True
        Me.optPlaneta9.Font = New System.Drawing.Font("Astrolog1", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optPlaneta9.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.optPlaneta9.Location = New System.Drawing.Point(6, 178)
        Me.optPlaneta9.Name = "optPlaneta9"
        Me.optPlaneta9.Size = New System.Drawing.Size(42, 21)
        Me.optPlaneta9.TabIndex = 213
        Me.optPlaneta9.Text = ")"
        Me.optPlaneta9.UseVisualStyleBackColor = True
        '
        'optPlaneta10
        '
        Me.optPlaneta10.AutoSize = True
        Me.optPlaneta10.Font = New System.Drawing.Font("Astrolog1", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optPlaneta10.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.optPlaneta10.Location = New System.Drawing.Point(6, 198)
        Me.optPlaneta10.Name = "optPlaneta10"
        Me.optPlaneta10.Size = New System.Drawing.Size(42, 21)
        Me.optPlaneta10.TabIndex = 214
        Me.optPlaneta10.Text = "*"
        Me.optPlaneta10.UseVisualStyleBackColor = True
        '
        'optPlaneta11
        '
        Me.optPlaneta11.AutoSize = True
        Me.optPlaneta11.Font = New System.Drawing.Font("Astrolog1", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optPlaneta11.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.optPlaneta11.Location = New System.Drawing.Point(6, 218)
        Me.optPlaneta11.Name = "optPlaneta11"
        Me.optPlaneta11.Size = New System.Drawing.Size(42, 21)
        Me.optPlaneta11.TabIndex = 212
        Me.optPlaneta11.Text = "+"
        Me.optPlaneta11.UseVisualStyleBackColor = True
        '
        'fraDom
        '
        Me.fraDom.Controls.Add(Me.optDom1)
        Me.fraDom.Controls.Add(Me.optDom2)
        Me.fraDom.Controls.Add(Me.optDom12)
        Me.fraDom.Controls.Add(Me.optDom3)
        Me.fraDom.Controls.Add(Me.optDom4)
        Me.fraDom.Controls.Add(Me.optDom5)
        Me.fraDom.Controls.Add(Me.optDom6)
        Me.fraDom.Controls.Add(Me.optDom7)
        Me.fraDom.Controls.Add(Me.optDom8)
        Me.fraDom.Controls.Add(Me.optDom9)
        Me.fraDom.Controls.Add(Me.optDom10)
        Me.fraDom.Controls.Add(Me.optDom11)
        Me.fraDom.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.fraDom.ForeColor = System.Drawing.Color.White
        Me.fraDom.Location = New System.Drawing.Point(114, 20)
        Me.fraDom.Name = "fraDom"
        Me.fraDom.Size = New System.Drawing.Size(72, 288)
        Me.fraDom.TabIndex = 219
        Me.fraDom.TabStop = False
        Me.fraDom.Text = "Dom"
        '
        'optDom1
        '
        Me.optDom1.AutoSize = True
        Me.optDom1.Checked = True
        Me.optDom1.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.optDom1.ForeColor = System.Drawing.Color.Red
        Me.optDom1.Location = New System.Drawing.Point(6, 18)
        Me.optDom1.Name = "optDom1"
        Me.optDom1.Size = New System.Drawing.Size(53, 22)
        Me.optDom1.TabIndex = 217
        Me.optDom1.TabStop = True
        Me.optDom1.Text = "Asc"
        Me.optDom1.UseVisualStyleBackColor = True
        '
        'optDom2
        '
        Me.optDom2.AutoSize = True
        Me.optDom2.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.optDom2.ForeColor = System.Drawing.Color.White
        Me.optDom2.Location = New System.Drawing.Point(6, 40)
        Me.optDom2.Name = "optDom2"
        Me.optDom2.Size = New System.Drawing.Size(35, 22)
        Me.optDom2.TabIndex = 216
        Me.optDom2.Text = "2"
        Me.optDom2.UseVisualStyleBackColor = True
        '
        'optDom12
        '
        Me.optDom12.AutoSize = True
        Me.optDom12.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.optDom12.ForeColor = System.Drawing.Color.White
        Me.optDom12.Location = New System.Drawing.Point(6, 260)
        Me.optDom12.Name = "optDom12"
        Me.optDom12.Size = New System.Drawing.Size(44, 22)
        Me.optDom12.TabIndex = 215
        Me.optDom12.Text = "12"
        Me.optDom12.UseVisualStyleBackColor = True
        '
        'optDom3
        '
        Me.optDom3.AutoSize = True
        Me.optDom3.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.optDom3.ForeColor = System.Drawing.Color.White
        Me.optDom3.Location = New System.Drawing.Point(6, 62)
        Me.optDom3.Name = "optDom3"
        Me.optDom3.Size = New System.Drawing.Size(35, 22)
        Me.optDom3.TabIndex = 0
        Me.optDom3.Text = "3"
        Me.optDom3.UseVisualStyleBackColor = True
        '
        'optDom4
        '
        Me.optDom4.AutoSize = True
        Me.optDom4.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.optDom4.ForeColor = System.Drawing.Color.White
        Me.optDom4.Location = New System.Drawing.Point(6, 84)
        Me.optDom4.Name = "optDom4"
        Me.optDom4.Size = New System.Drawing.Size(35, 22)
        Me.optDom4.TabIndex = 1
        Me.optDom4.Text = "4"
        Me.optDom4.UseVisualStyleBackColor = True
        '
        'optDom5
        '
        Me.optDom5.AutoSize = True
        Me.optDom5.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.optDom5.ForeColor = System.Drawing.Color.White
        Me.optDom5.Location = New System.Drawing.Point(6, 106)
        Me.optDom5.Name = "optDom5"
        Me.optDom5.Size = New System.Drawing.Size(35, 22)
        Me.optDom5.TabIndex = 2
        Me.optDom5.Text = "5"
        Me.optDom5.UseVisualStyleBackColor = True
        '
        'optDom6
        '
        Me.optDom6.AutoSize = True
        Me.optDom6.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.optDom6.ForeColor = System.Drawing.Color.White
        Me.optDom6.Location = New System.Drawing.Point(6, 128)
        Me.optDom6.Name = "optDom6"
        Me.optDom6.Size = New System.Drawing.Size(35, 22)
        Me.optDom6.TabIndex = 3
        Me.optDom6.Text = "6"
        Me.optDom6.UseVisualStyleBackColor = True
        '
        'optDom7
        '
        Me.optDom7.AutoSize = True
        Me.optDom7.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.optDom7.ForeColor = System.Drawing.Color.White
        Me.optDom7.Location = New System.Drawing.Point(6, 150)
        Me.optDom7.Name = "optDom7"
        Me.optDom7.Size = New System.Drawing.Size(35, 22)
        Me.optDom7.TabIndex = 4
        Me.optDom7.Text = "7"
        Me.optDom7.UseVisualStyleBackColor = True
        '
        'optDom8
        '
        Me.optDom8.AutoSize = True
        Me.optDom8.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.optDom8.ForeColor = System.Drawing.Color.White
        Me.optDom8.Location = New System.Drawing.Point(6, 172)
        Me.optDom8.Name = "optDom8"
        Me.optDom8.Size = New System.Drawing.Size(35, 22)
        Me.optDom8.TabIndex = 5
        Me.optDom8.Text = "8"
        Me.optDom8.UseVisualStyleBackColor = True
        '
        'optDom9
        '
        Me.optDom9.AutoSize = True
        Me.optDom9.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.optDom9.ForeColor = System.Drawing.Color.White
        Me.optDom9.Location = New System.Drawing.Point(6, 194)
        Me.optDom9.Name = "optDom9"
        Me.optDom9.Size = New System.Drawing.Size(35, 22)
        Me.optDom9.TabIndex = 213
        Me.optDom9.Text = "9"
        Me.optDom9.UseVisualStyleBackColor = True
        '
        'optDom10
        '
        Me.optDom10.AutoSize = True
        Me.optDom10.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.optDom10.ForeColor = System.Drawing.Color.Magenta
        Me.optDom10.Location = New System.Drawing.Point(6, 216)
        Me.optDom10.Name = "optDom10"
        Me.optDom10.Size = New System.Drawing.Size(51, 22)
        Me.optDom10.TabIndex = 214
        Me.optDom10.Text = "MC"
        Me.optDom10.UseVisualStyleBackColor = True
        '
        'optDom11
        '
        Me.optDom11.AutoSize = True
        Me.optDom11.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.optDom11.ForeColor = System.Drawing.Color.White
        Me.optDom11.Location = New System.Drawing.Point(6, 238)
        Me.optDom11.Name = "optDom11"
        Me.optDom11.Size = New System.Drawing.Size(43, 22)
        Me.optDom11.TabIndex = 212
        Me.optDom11.Text = "11"
        Me.optDom11.UseVisualStyleBackColor = True
        '
        'fraAspekty
        '
        Me.fraAspekty.Controls.Add(Me.txtOrb)
        Me.fraAspekty.Controls.Add(Me.lblStopień)
        Me.fraAspekty.Controls.Add(Me.optKoniunkcja)
        Me.fraAspekty.Controls.Add(Me.optPolsekstyl)
        Me.fraAspekty.Controls.Add(Me.optSekstyl)
        Me.fraAspekty.Controls.Add(Me.optKwadratura)
        Me.fraAspekty.Controls.Add(Me.optTrygon)
        Me.fraAspekty.Controls.Add(Me.optKwinkunks)
        Me.fraAspekty.Controls.Add(Me.optOpozycja)
        Me.fraAspekty.Controls.Add(Me.optDowolny)
        Me.fraAspekty.Controls.Add(Me.optPozytywny)
        Me.fraAspekty.Controls.Add(Me.lblOrb)
        Me.fraAspekty.Controls.Add(Me.optNegatywny)
        Me.fraAspekty.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.fraAspekty.ForeColor = System.Drawing.Color.White
        Me.fraAspekty.Location = New System.Drawing.Point(192, 20)
        Me.fraAspekty.Name = "fraAspekty"
        Me.fraAspekty.Size = New System.Drawing.Size(104, 288)
        Me.fraAspekty.TabIndex = 221
        Me.fraAspekty.TabStop = False
        Me.fraAspekty.Text = "Aspekty"
        '
        'txtOrb
        '
        Me.txtOrb.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtOrb.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtOrb.Location = New System.Drawing.Point(36, 254)
        Me.txtOrb.Maximum = New Decimal(New Integer() {12, 0, 0, 0})
        Me.txtOrb.Name = "txtOrb"
        Me.txtOrb.Size = New System.Drawing.Size(40, 26)
        Me.txtOrb.TabIndex = 250
        Me.txtOrb.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtOrb.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'lblStopień
        '
        Me.lblStopień.AutoSize = True
        Me.lblStopień.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblStopień.ForeColor = System.Drawing.Color.White
        Me.lblStopień.Location = New System.Drawing.Point(74, 251)
        Me.lblStopień.Name = "lblStopień"
        Me.lblStopień.Size = New System.Drawing.Size(18, 23)
        Me.lblStopień.TabIndex = 248
        Me.lblStopień.Text = "°"
        '
        'optKoniunkcja
        '
        Me.optKoniunkcja.AutoSize = True
        Me.optKoniunkcja.Checked = True
        Me.optKoniunkcja.Font = New System.Drawing.Font("Astrolog1", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optKoniunkcja.ForeColor = System.Drawing.Color.Yellow
        Me.optKoniunkcja.Location = New System.Drawing.Point(6, 18)
        Me.optKoniunkcja.Name = "optKoniunkcja"
        Me.optKoniunkcja.Size = New System.Drawing.Size(41, 25)
        Me.optKoniunkcja.TabIndex = 217
        Me.optKoniunkcja.TabStop = True
        Me.optKoniunkcja.Text = "C"
        Me.optKoniunkcja.UseVisualStyleBackColor = True
        '
        'optPolsekstyl
        '
        Me.optPolsekstyl.AutoSize = True
        Me.optPolsekstyl.Font = New System.Drawing.Font("Astrolog1", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optPolsekstyl.ForeColor = System.Drawing.Color.Lime
        Me.optPolsekstyl.Location = New System.Drawing.Point(6, 41)
        Me.optPolsekstyl.Name = "optPolsekstyl"
        Me.optPolsekstyl.Size = New System.Drawing.Size(41, 25)
        Me.optPolsekstyl.TabIndex = 216
        Me.optPolsekstyl.Text = "D"
        Me.optPolsekstyl.UseVisualStyleBackColor = True
        '
        'optSekstyl
        '
        Me.optSekstyl.AutoSize = True
        Me.optSekstyl.Font = New System.Drawing.Font("Astrolog1", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optSekstyl.ForeColor = System.Drawing.Color.Lime
        Me.optSekstyl.Location = New System.Drawing.Point(6, 64)
        Me.optSekstyl.Name = "optSekstyl"
        Me.optSekstyl.Size = New System.Drawing.Size(41, 25)
        Me.optSekstyl.TabIndex = 0
        Me.optSekstyl.Text = "E"
        Me.optSekstyl.UseVisualStyleBackColor = True
        '
        'optKwadratura
        '
        Me.optKwadratura.AutoSize = True
        Me.optKwadratura.Font = New System.Drawing.Font("Astrolog1", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optKwadratura.ForeColor = System.Drawing.Color.Red
        Me.optKwadratura.Location = New System.Drawing.Point(6, 87)
        Me.optKwadratura.Name = "optKwadratura"
        Me.optKwadratura.Size = New System.Drawing.Size(37, 21)
        Me.optKwadratura.TabIndex = 1
        Me.optKwadratura.Text = "F"
        Me.optKwadratura.UseVisualStyleBackColor = True
        '
        'optTrygon
        '
        Me.optTrygon.AutoSize = True
        Me.optTrygon.Font = New System.Drawing.Font("Astrolog1", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optTrygon.ForeColor = System.Drawing.Color.Lime
        Me.optTrygon.Location = New System.Drawing.Point(7, 110)
        Me.optTrygon.Name = "optTrygon"
        Me.optTrygon.Size = New System.Drawing.Size(41, 25)
        Me.optTrygon.TabIndex = 2
        Me.optTrygon.Text = "G"
        Me.optTrygon.UseVisualStyleBackColor = True
        '
        'optKwinkunks
        '
        Me.optKwinkunks.AutoSize = True
        Me.optKwinkunks.Font = New System.Drawing.Font("Astrolog1", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optKwinkunks.ForeColor = System.Drawing.Color.Red
        Me.optKwinkunks.Location = New System.Drawing.Point(6, 133)
        Me.optKwinkunks.Name = "optKwinkunks"
        Me.optKwinkunks.Size = New System.Drawing.Size(41, 25)
        Me.optKwinkunks.TabIndex = 3
        Me.optKwinkunks.Text = "H"
        Me.optKwinkunks.UseVisualStyleBackColor = True
        '
        'optOpozycja
        '
        Me.optOpozycja.AutoSize = True
        Me.optOpozycja.Font = New System.Drawing.Font("Astrolog1", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optOpozycja.ForeColor = System.Drawing.Color.Red
        Me.optOpozycja.Location = New System.Drawing.Point(6, 156)
        Me.optOpozycja.Name = "optOpozycja"
        Me.optOpozycja.Size = New System.Drawing.Size(41, 25)
        Me.optOpozycja.TabIndex = 4
        Me.optOpozycja.Text = "I"
        Me.optOpozycja.UseVisualStyleBackColor = True
        '
        'optDowolny
        '
        Me.optDowolny.AutoSize = True
        Me.optDowolny.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.optDowolny.ForeColor = System.Drawing.Color.White
        Me.optDowolny.Location = New System.Drawing.Point(6, 179)
        Me.optDowolny.Name = "optDowolny"
        Me.optDowolny.Size = New System.Drawing.Size(82, 22)
        Me.optDowolny.TabIndex = 5
        Me.optDowolny.Text = "dowolny"
        Me.optDowolny.UseVisualStyleBackColor = True
        '
        'optPozytywny
        '
        Me.optPozytywny.AutoSize = True
        Me.optPozytywny.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.optPozytywny.ForeColor = System.Drawing.Color.Lime
        Me.optPozytywny.Location = New System.Drawing.Point(6, 202)
        Me.optPozytywny.Name = "optPozytywny"
        Me.optPozytywny.Size = New System.Drawing.Size(95, 22)
        Me.optPozytywny.TabIndex = 213
        Me.optPozytywny.Text = "pozytywny"
        Me.optPozytywny.UseVisualStyleBackColor = True
        '
        'lblOrb
        '
        Me.lblOrb.AutoSize = True
        Me.lblOrb.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblOrb.ForeColor = System.Drawing.Color.White
        Me.lblOrb.Location = New System.Drawing.Point(6, 260)
        Me.lblOrb.Name = "lblOrb"
        Me.lblOrb.Size = New System.Drawing.Size(31, 18)
        Me.lblOrb.TabIndex = 247
        Me.lblOrb.Text = "orb"
        '
        'optNegatywny
        '
        Me.optNegatywny.AutoSize = True
        Me.optNegatywny.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.optNegatywny.ForeColor = System.Drawing.Color.Red
        Me.optNegatywny.Location = New System.Drawing.Point(7, 225)
        Me.optNegatywny.Name = "optNegatywny"
        Me.optNegatywny.Size = New System.Drawing.Size(98, 22)
        Me.optNegatywny.TabIndex = 214
        Me.optNegatywny.Text = "negatywny"
        Me.optNegatywny.UseVisualStyleBackColor = True
        '
        'fraZodiak
        '
        Me.fraZodiak.Controls.Add(Me.optBar)
        Me.fraZodiak.Controls.Add(Me.optByk)
        Me.fraZodiak.Controls.Add(Me.optRyb)
        Me.fraZodiak.Controls.Add(Me.optBli)
        Me.fraZodiak.Controls.Add(Me.optRak)
        Me.fraZodiak.Controls.Add(Me.optLew)
        Me.fraZodiak.Controls.Add(Me.optPan)
        Me.fraZodiak.Controls.Add(Me.optWag)
        Me.fraZodiak.Controls.Add(Me.optSko)
        Me.fraZodiak.Controls.Add(Me.optStr)
        Me.fraZodiak.Controls.Add(Me.optKoz)
        Me.fraZodiak.Controls.Add(Me.optWod)
        Me.fraZodiak.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.fraZodiak.ForeColor = System.Drawing.Color.White
        Me.fraZodiak.Location = New System.Drawing.Point(300, 20)
        Me.fraZodiak.Name = "fraZodiak"
        Me.fraZodiak.Size = New System.Drawing.Size(88, 288)
        Me.fraZodiak.TabIndex = 222
        Me.fraZodiak.TabStop = False
        Me.fraZodiak.Text = "Zodiak"
        '
        'optBar
        '
        Me.optBar.AutoSize = True
        Me.optBar.Checked = True
        Me.optBar.Font = New System.Drawing.Font("Astrolog1", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optBar.ForeColor = System.Drawing.Color.Cyan
        Me.optBar.Location = New System.Drawing.Point(6, 18)
        Me.optBar.Name = "optBar"
        Me.optBar.Size = New System.Drawing.Size(42, 21)
        Me.optBar.TabIndex = 217
        Me.optBar.TabStop = True
        Me.optBar.Text = "6"
        Me.optBar.UseVisualStyleBackColor = True
        '
        'optByk
        '
        Me.optByk.AutoSize = True
        Me.optByk.Font = New System.Drawing.Font("Astrolog1", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optByk.ForeColor = System.Drawing.Color.Cyan
        Me.optByk.Location = New System.Drawing.Point(6, 40)
        Me.optByk.Name = "optByk"
        Me.optByk.Size = New System.Drawing.Size(42, 21)
        Me.optByk.TabIndex = 216
        Me.optByk.Text = "7"
        Me.optByk.UseVisualStyleBackColor = True
        '
        'optRyb
        '
        Me.optRyb.AutoSize = True
        Me.optRyb.Font = New System.Drawing.Font("Astrolog1", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optRyb.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.optRyb.Location = New System.Drawing.Point(6, 260)
        Me.optRyb.Name = "optRyb"
        Me.optRyb.Size = New System.Drawing.Size(42, 21)
        Me.optRyb.TabIndex = 215
        Me.optRyb.Text = "B"
        Me.optRyb.UseVisualStyleBackColor = True
        '
        'optBli
        '
        Me.optBli.AutoSize = True
        Me.optBli.Font = New System.Drawing.Font("Astrolog1", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optBli.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.optBli.Location = New System.Drawing.Point(6, 62)
        Me.optBli.Name = "optBli"
        Me.optBli.Size = New System.Drawing.Size(42, 21)
        Me.optBli.TabIndex = 0
        Me.optBli.Text = "8"
        Me.optBli.UseVisualStyleBackColor = True
        '
        'optRak
        '
        Me.optRak.AutoSize = True
        Me.optRak.Font = New System.Drawing.Font("Astrolog1", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optRak.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.optRak.Location = New System.Drawing.Point(6, 84)
        Me.optRak.Name = "optRak"
        Me.optRak.Size = New System.Drawing.Size(42, 21)
        Me.optRak.TabIndex = 1
        Me.optRak.Text = "9"
        Me.optRak.UseVisualStyleBackColor = True
        '
        'optLew
        '
        Me.optLew.AutoSize = True
        Me.optLew.Font = New System.Drawing.Font("Astrolog1", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optLew.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.optLew.Location = New System.Drawing.Point(6, 106)
        Me.optLew.Name = "optLew"
        Me.optLew.Size = New System.Drawing.Size(42, 21)
        Me.optLew.TabIndex = 2
        Me.optLew.Text = ":"
        Me.optLew.UseVisualStyleBackColor = True
        '
        'optPan
        '
        Me.optPan.AutoSize = True
        Me.optPan.Font = New System.Drawing.Font("Astrolog1", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optPan.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.optPan.Location = New System.Drawing.Point(6, 128)
        Me.optPan.Name = "optPan"
        Me.optPan.Size = New System.Drawing.Size(42, 21)
        Me.optPan.TabIndex = 3
        Me.optPan.Text = ";"
        Me.optPan.UseVisualStyleBackColor = True
        '
        'optWag
        '
        Me.optWag.AutoSize = True
        Me.optWag.Font = New System.Drawing.Font("Astrolog1", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optWag.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.optWag.Location = New System.Drawing.Point(6, 150)
        Me.optWag.Name = "optWag"
        Me.optWag.Size = New System.Drawing.Size(42, 21)
        Me.optWag.TabIndex = 4
        Me.optWag.Text = "<"
        Me.optWag.UseVisualStyleBackColor = True
        '
        'optSko
        '
        Me.optSko.AutoSize = True
        Me.optSko.Font = New System.Drawing.Font("Astrolog1", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optSko.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.optSko.Location = New System.Drawing.Point(6, 172)
        Me.optSko.Name = "optSko"
        Me.optSko.Size = New System.Drawing.Size(42, 21)
        Me.optSko.TabIndex = 5
        Me.optSko.Text = "="
        Me.optSko.UseVisualStyleBackColor = True
        '
        'optStr
        '
        Me.optStr.AutoSize = True
        Me.optStr.Font = New System.Drawing.Font("Astrolog1", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optStr.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.optStr.Location = New System.Drawing.Point(6, 194)
        Me.optStr.Name = "optStr"
        Me.optStr.Size = New System.Drawing.Size(42, 21)
        Me.optStr.TabIndex = 213
        Me.optStr.Text = ">"
        Me.optStr.UseVisualStyleBackColor = True
        '
        'optKoz
        '
        Me.optKoz.AutoSize = True
        Me.optKoz.Font = New System.Drawing.Font("Astrolog1", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optKoz.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.optKoz.Location = New System.Drawing.Point(6, 216)
        Me.optKoz.Name = "optKoz"
        Me.optKoz.Size = New System.Drawing.Size(42, 21)
        Me.optKoz.TabIndex = 214
        Me.optKoz.Text = "?"
        Me.optKoz.UseVisualStyleBackColor = True
        '
        'optWod
        '
        Me.optWod.AutoSize = True
        Me.optWod.Font = New System.Drawing.Font("Astrolog1", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optWod.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.optWod.Location = New System.Drawing.Point(6, 238)
        Me.optWod.Name = "optWod"
        Me.optWod.Size = New System.Drawing.Size(42, 21)
        Me.optWod.TabIndex = 212
        Me.optWod.Text = "A"
        Me.optWod.UseVisualStyleBackColor = True
        '
        'fraPlaneta2
        '
        Me.fraPlaneta2.Controls.Add(Me.optMC)
        Me.fraPlaneta2.Controls.Add(Me.optPlaneta12a)
        Me.fraPlaneta2.Controls.Add(Me.optPlaneta11a)
        Me.fraPlaneta2.Controls.Add(Me.optPlaneta10a)
        Me.fraPlaneta2.Controls.Add(Me.optPlaneta9a)
        Me.fraPlaneta2.Controls.Add(Me.optPlaneta8a)
        Me.fraPlaneta2.Controls.Add(Me.optPlaneta7a)
        Me.fraPlaneta2.Controls.Add(Me.optPlaneta6a)
        Me.fraPlaneta2.Controls.Add(Me.optPlaneta4a)
        Me.fraPlaneta2.Controls.Add(Me.optPlaneta3a)
        Me.fraPlaneta2.Controls.Add(Me.optAsc)
        Me.fraPlaneta2.Controls.Add(Me.optPlaneta1a)
        Me.fraPlaneta2.Controls.Add(Me.optPlaneta5a)
        Me.fraPlaneta2.Controls.Add(Me.optPlaneta2a)
        Me.fraPlaneta2.ForeColor = System.Drawing.Color.White
        Me.fraPlaneta2.Location = New System.Drawing.Point(300, 20)
        Me.fraPlaneta2.Name = "fraPlaneta2"
        Me.fraPlaneta2.Size = New System.Drawing.Size(88, 288)
        Me.fraPlaneta2.TabIndex = 220
        Me.fraPlaneta2.TabStop = False
        Me.fraPlaneta2.Text = "Planeta 2"
        Me.fraPlaneta2.Visible = False
        '
        'optMC
        '
        Me.optMC.AutoSize = True
        Me.optMC.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.optMC.ForeColor = System.Drawing.Color.Magenta
        Me.optMC.Location = New System.Drawing.Point(6, 265)
        Me.optMC.Name = "optMC"
        Me.optMC.Size = New System.Drawing.Size(51, 22)
        Me.optMC.TabIndex = 219
        Me.optMC.Text = "MC"
        Me.optMC.UseVisualStyleBackColor = True
        '
        'optPlaneta12a
        '
        Me.optPlaneta12a.AutoSize = True
        Me.optPlaneta12a.Font = New System.Drawing.Font("Astrolog1", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optPlaneta12a.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.optPlaneta12a.Location = New System.Drawing.Point(6, 227)
        Me.optPlaneta12a.Name = "optPlaneta12a"
        Me.optPlaneta12a.Size = New System.Drawing.Size(42, 21)
        Me.optPlaneta12a.TabIndex = 215
        Me.optPlaneta12a.Text = ","
        Me.optPlaneta12a.UseVisualStyleBackColor = True
        '
        'optPlaneta11a
        '
        Me.optPlaneta11a.AutoSize = True
        Me.optPlaneta11a.Font = New System.Drawing.Font("Astrolog1", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optPlaneta11a.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.optPlaneta11a.Location = New System.Drawing.Point(6, 208)
        Me.optPlaneta11a.Name = "optPlaneta11a"
        Me.optPlaneta11a.Size = New System.Drawing.Size(42, 21)
        Me.optPlaneta11a.TabIndex = 212
        Me.optPlaneta11a.Text = "+"
        Me.optPlaneta11a.UseVisualStyleBackColor = True
        '
        'optPlaneta10a
        '
        Me.optPlaneta10a.AutoSize = True
        Me.optPlaneta10a.Font = New System.Drawing.Font("Astrolog1", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optPlaneta10a.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.optPlaneta10a.Location = New System.Drawing.Point(6, 189)
        Me.optPlaneta10a.Name = "optPlaneta10a"
        Me.optPlaneta10a.Size = New System.Drawing.Size(42, 21)
        Me.optPlaneta10a.TabIndex = 214
        Me.optPlaneta10a.Text = "*"
        Me.optPlaneta10a.UseVisualStyleBackColor = True
        '
        'optPlaneta9a
        '
        Me.optPlaneta9a.AutoSize = True
        Me.optPlaneta9a.Font = New System.Drawing.Font("Astrolog1", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optPlaneta9a.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.optPlaneta9a.Location = New System.Drawing.Point(6, 170)
        Me.optPlaneta9a.Name = "optPlaneta9a"
        Me.optPlaneta9a.Size = New System.Drawing.Size(42, 21)
        Me.optPlaneta9a.TabIndex = 213
        Me.optPlaneta9a.Text = ")"
        Me.optPlaneta9a.UseVisualStyleBackColor = True
        '
        'optPlaneta8a
        '
        Me.optPlaneta8a.AutoSize = True
        Me.optPlaneta8a.Font = New System.Drawing.Font("Astrolog1", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optPlaneta8a.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.optPlaneta8a.Location = New System.Drawing.Point(6, 151)
        Me.optPlaneta8a.Name = "optPlaneta8a"
        Me.optPlaneta8a.Size = New System.Drawing.Size(42, 21)
        Me.optPlaneta8a.TabIndex = 5
        Me.optPlaneta8a.Text = "("
        Me.optPlaneta8a.UseVisualStyleBackColor = True
        '
        'optPlaneta7a
        '
        Me.optPlaneta7a.AutoSize = True
        Me.optPlaneta7a.Font = New System.Drawing.Font("Astrolog1", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optPlaneta7a.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.optPlaneta7a.Location = New System.Drawing.Point(6, 132)
        Me.optPlaneta7a.Name = "optPlaneta7a"
        Me.optPlaneta7a.Size = New System.Drawing.Size(42, 21)
        Me.optPlaneta7a.TabIndex = 4
        Me.optPlaneta7a.Text = "'"
        Me.optPlaneta7a.UseVisualStyleBackColor = True
        '
        'optPlaneta6a
        '
        Me.optPlaneta6a.AutoSize = True
        Me.optPlaneta6a.Font = New System.Drawing.Font("Astrolog1", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optPlaneta6a.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.optPlaneta6a.Location = New System.Drawing.Point(6, 113)
        Me.optPlaneta6a.Name = "optPlaneta6a"
        Me.optPlaneta6a.Size = New System.Drawing.Size(42, 21)
        Me.optPlaneta6a.TabIndex = 3
        Me.optPlaneta6a.Text = "&&"
        Me.optPlaneta6a.UseVisualStyleBackColor = True
        '
        'optPlaneta4a
        '
        Me.optPlaneta4a.AutoSize = True
        Me.optPlaneta4a.Font = New System.Drawing.Font("Astrolog1", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optPlaneta4a.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.optPlaneta4a.Location = New System.Drawing.Point(6, 75)
        Me.optPlaneta4a.Name = "optPlaneta4a"
        Me.optPlaneta4a.Size = New System.Drawing.Size(42, 21)
        Me.optPlaneta4a.TabIndex = 1
        Me.optPlaneta4a.Text = "$"
        Me.optPlaneta4a.UseVisualStyleBackColor = True
        '
        'optPlaneta3a
        '
        Me.optPlaneta3a.AutoSize = True
        Me.optPlaneta3a.Font = New System.Drawing.Font("Astrolog1", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optPlaneta3a.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.optPlaneta3a.Location = New System.Drawing.Point(6, 56)
        Me.optPlaneta3a.Name = "optPlaneta3a"
        Me.optPlaneta3a.Size = New System.Drawing.Size(42, 21)
        Me.optPlaneta3a.TabIndex = 0
        Me.optPlaneta3a.Text = "#"
        Me.optPlaneta3a.UseVisualStyleBackColor = True
        '
        'optAsc
        '
        Me.optAsc.AutoSize = True
        Me.optAsc.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.optAsc.ForeColor = System.Drawing.Color.Red
        Me.optAsc.Location = New System.Drawing.Point(6, 246)
        Me.optAsc.Name = "optAsc"
        Me.optAsc.Size = New System.Drawing.Size(53, 22)
        Me.optAsc.TabIndex = 218
        Me.optAsc.Text = "Asc"
        Me.optAsc.UseVisualStyleBackColor = True
        '
        'optPlaneta1a
        '
        Me.optPlaneta1a.AutoSize = True
        Me.optPlaneta1a.Checked = True
        Me.optPlaneta1a.Font = New System.Drawing.Font("Astrolog1", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optPlaneta1a.ForeColor = System.Drawing.Color.Yellow
        Me.optPlaneta1a.Location = New System.Drawing.Point(6, 18)
        Me.optPlaneta1a.Name = "optPlaneta1a"
        Me.optPlaneta1a.Size = New System.Drawing.Size(42, 21)
        Me.optPlaneta1a.TabIndex = 217
        Me.optPlaneta1a.TabStop = True
        Me.optPlaneta1a.Text = "!"
        Me.optPlaneta1a.UseVisualStyleBackColor = True
        '
        'optPlaneta5a
        '
        Me.optPlaneta5a.AutoSize = True
        Me.optPlaneta5a.Font = New System.Drawing.Font("Astrolog1", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optPlaneta5a.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.optPlaneta5a.Location = New System.Drawing.Point(6, 94)
        Me.optPlaneta5a.Name = "optPlaneta5a"
        Me.optPlaneta5a.Size = New System.Drawing.Size(42, 21)
        Me.optPlaneta5a.TabIndex = 2
        Me.optPlaneta5a.Text = "%"
        Me.optPlaneta5a.UseVisualStyleBackColor = True
        '
        'optPlaneta2a
        '
        Me.optPlaneta2a.AutoSize = True
        Me.optPlaneta2a.Font = New System.Drawing.Font("Astrolog1", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optPlaneta2a.ForeColor = System.Drawing.Color.Yellow
        Me.optPlaneta2a.Location = New System.Drawing.Point(6, 37)
        Me.optPlaneta2a.Name = "optPlaneta2a"
        Me.optPlaneta2a.Size = New System.Drawing.Size(42, 21)
        Me.optPlaneta2a.TabIndex = 216
        Me.optPlaneta2a.Text = "2"
        Me.optPlaneta2a.UseVisualStyleBackColor = True
        '
        'optWyszukaj
        '
        Me.optWyszukaj.AutoSize = True
        Me.optWyszukaj.BackColor = System.Drawing.Color.Transparent
        Me.optWyszukaj.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.optWyszukaj.ForeColor = System.Drawing.Color.White
        Me.optWyszukaj.Location = New System.Drawing.Point(1080, 430)
        Me.optWyszukaj.Name = "optWyszukaj"
        Me.optWyszukaj.Size = New System.Drawing.Size(169, 26)
        Me.optWyszukaj.TabIndex = 202
        Me.optWyszukaj.Text = "Szukanie danych"
        Me.optWyszukaj.UseVisualStyleBackColor = False
        '
        'optPrzeglądaj
        '
        Me.optPrzeglądaj.BackColor = System.Drawing.Color.Transparent
        Me.optPrzeglądaj.Checked = True
        Me.optPrzeglądaj.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.optPrzeglądaj.ForeColor = System.Drawing.Color.White
        Me.optPrzeglądaj.Location = New System.Drawing.Point(1080, 452)
        Me.optPrzeglądaj.Name = "optPrzeglądaj"
        Me.optPrzeglądaj.Size = New System.Drawing.Size(190, 51)
        Me.optPrzeglądaj.TabIndex = 203
        Me.optPrzeglądaj.TabStop = True
        Me.optPrzeglądaj.Text = "Przeglądanie spisu tematycznego"
        Me.optPrzeglądaj.UseVisualStyleBackColor = False
        '
        'cmdOK
        '
        Me.cmdOK.BackColor = System.Drawing.SystemColors.Control
        Me.cmdOK.Enabled = False
        Me.cmdOK.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cmdOK.Image = My.Resources.Resources.potwierdz
        Me.cmdOK.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdOK.Location = New System.Drawing.Point(1083, 600)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(178, 29)
        Me.cmdOK.TabIndex = 307
        Me.cmdOK.Text = "Potwierdź"
        Me.cmdOK.UseVisualStyleBackColor = False
        '
        'BindingNavigator1
        '
        Me.BindingNavigator1.AddNewItem = Me.BindingNavigatorAddNewIndex
        Me.BindingNavigator1.CountItem = Me.BindingNavigatorLastIndex
        Me.BindingNavigator1.DeleteItem = Me.BindingNavigatorDeleteIndex
        Me.BindingNavigator1.Dock = System.Windows.Forms.DockStyle.None
        Me.BindingNavigator1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BindingNavigatorMoveFirstIndex, Me.BindingNavigatorMovePreviousIndex, Me.BindingNavigatorSeparator, Me.BindingNavigatorCurrentIndex, Me.BindingNavigatorLastIndex, Me.BindingNavigatorSeparator1, Me.BindingNavigatorMoveNextIndex, Me.BindingNavigatorMoveLastIndex, Me.BindingNavigatorSeparator2, Me.BindingNavigatorAddNewIndex, Me.BindingNavigatorDeleteIndex, Me.ToolStripOsoby})
        Me.BindingNavigator1.Location = New System.Drawing.Point(85, 630)
        Me.BindingNavigator1.MoveFirstItem = Me.BindingNavigatorMoveFirstIndex
        Me.BindingNavigator1.MoveLastItem = Me.BindingNavigatorMoveLastIndex
        Me.BindingNavigator1.MoveNextItem = Me.BindingNavigatorMoveNextIndex
        Me.BindingNavigator1.MovePreviousItem = Me.BindingNavigatorMovePreviousIndex
        Me.BindingNavigator1.Name = "BindingNavigator1"
        Me.BindingNavigator1.PositionItem = Me.BindingNavigatorCurrentIndex
        Me.BindingNavigator1.Size = New System.Drawing.Size(972, 29)
        Me.BindingNavigator1.TabIndex = 307
        Me.BindingNavigator1.Text = "BindingNavigator1"
        '
        'BindingNavigatorAddNewIndex
        '
        Me.BindingNavigatorAddNewIndex.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.BindingNavigatorAddNewIndex.Image = CType(resources.GetObject("BindingNavigatorAddNewIndex.Image"), System.Drawing.Image)
        Me.BindingNavigatorAddNewIndex.Name = "BindingNavigatorAddNewIndex"
        Me.BindingNavigatorAddNewIndex.RightToLeftAutoMirrorImage = True
        Me.BindingNavigatorAddNewIndex.Size = New System.Drawing.Size(23, 26)
        Me.BindingNavigatorAddNewIndex.Text = "Skoryguj rekord"
        '
        'BindingNavigatorLastIndex
        '
        Me.BindingNavigatorLastIndex.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.BindingNavigatorLastIndex.Name = "BindingNavigatorLastIndex"
        Me.BindingNavigatorLastIndex.Size = New System.Drawing.Size(40, 26)
        Me.BindingNavigatorLastIndex.Text = "z {0}"
        Me.BindingNavigatorLastIndex.ToolTipText = "Liczba rekordów"
        '
        'BindingNavigatorDeleteIndex
        '
        Me.BindingNavigatorDeleteIndex.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.BindingNavigatorDeleteIndex.Image = CType(resources.GetObject("BindingNavigatorDeleteIndex.Image"), System.Drawing.Image)
        Me.BindingNavigatorDeleteIndex.Name = "BindingNavigatorDeleteIndex"
        Me.BindingNavigatorDeleteIndex.RightToLeftAutoMirrorImage = True
        Me.BindingNavigatorDeleteIndex.Size = New System.Drawing.Size(23, 26)
        Me.BindingNavigatorDeleteIndex.Text = "Usuń rekord"
        '
        'BindingNavigatorMoveFirstIndex
        '
        Me.BindingNavigatorMoveFirstIndex.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.BindingNavigatorMoveFirstIndex.Image = CType(resources.GetObject("BindingNavigatorMoveFirstIndex.Image"), System.Drawing.Image)
        Me.BindingNavigatorMoveFirstIndex.Name = "BindingNavigatorMoveFirstIndex"
        Me.BindingNavigatorMoveFirstIndex.RightToLeftAutoMirrorImage = True
        Me.BindingNavigatorMoveFirstIndex.Size = New System.Drawing.Size(23, 26)
        Me.BindingNavigatorMoveFirstIndex.Text = "Pierwszy rekord"
        '
        'BindingNavigatorMovePreviousIndex
        '
        Me.BindingNavigatorMovePreviousIndex.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.BindingNavigatorMovePreviousIndex.Image = CType(resources.GetObject("BindingNavigatorMovePreviousIndex.Image"), System.Drawing.Image)
        Me.BindingNavigatorMovePreviousIndex.Name = "BindingNavigatorMovePreviousIndex"
        Me.BindingNavigatorMovePreviousIndex.RightToLeftAutoMirrorImage = True
        Me.BindingNavigatorMovePreviousIndex.Size = New System.Drawing.Size(23, 26)
        Me.BindingNavigatorMovePreviousIndex.Text = "Poprzedni rekord"
        '
        'BindingNavigatorSeparator
        '
        Me.BindingNavigatorSeparator.Name = "BindingNavigatorSeparator"
        Me.BindingNavigatorSeparator.Size = New System.Drawing.Size(6, 29)
        '
        'BindingNavigatorCurrentIndex
        '
        Me.BindingNavigatorCurrentIndex.AccessibleName = "Position"
        Me.BindingNavigatorCurrentIndex.AutoSize = False
        Me.BindingNavigatorCurrentIndex.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.BindingNavigatorCurrentIndex.Name = "BindingNavigatorCurrentIndex"
        Me.BindingNavigatorCurrentIndex.Size = New System.Drawing.Size(50, 29)
        Me.BindingNavigatorCurrentIndex.Text = "0"
        Me.BindingNavigatorCurrentIndex.ToolTipText = "Aktualny rekord"
        '
        'BindingNavigatorSeparator1
        '
        Me.BindingNavigatorSeparator1.Name = "BindingNavigatorSeparator1"
        Me.BindingNavigatorSeparator1.Size = New System.Drawing.Size(6, 29)
        '
        'BindingNavigatorMoveNextIndex
        '
        Me.BindingNavigatorMoveNextIndex.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.BindingNavigatorMoveNextIndex.Image = CType(resources.GetObject("BindingNavigatorMoveNextIndex.Image"), System.Drawing.Image)
        Me.BindingNavigatorMoveNextIndex.Name = "BindingNavigatorMoveNextIndex"
        Me.BindingNavigatorMoveNextIndex.RightToLeftAutoMirrorImage = True
        Me.BindingNavigatorMoveNextIndex.Size = New System.Drawing.Size(23, 26)
        Me.BindingNavigatorMoveNextIndex.Text = "Następny rekord"
        '
        'BindingNavigatorMoveLastIndex
        '
        Me.BindingNavigatorMoveLastIndex.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.BindingNavigatorMoveLastIndex.Image = CType(resources.GetObject("BindingNavigatorMoveLastIndex.Image"), System.Drawing.Image)
        Me.BindingNavigatorMoveLastIndex.Name = "BindingNavigatorMoveLastIndex"
        Me.BindingNavigatorMoveLastIndex.RightToLeftAutoMirrorImage = True
        Me.BindingNavigatorMoveLastIndex.Size = New System.Drawing.Size(23, 26)
        Me.BindingNavigatorMoveLastIndex.Text = "Ostatni rekord"
        '
        'BindingNavigatorSeparator2
        '
        Me.BindingNavigatorSeparator2.Name = "BindingNavigatorSeparator2"
        Me.BindingNavigatorSeparator2.Size = New System.Drawing.Size(6, 29)
        '
        'ToolStripOsoby
        '
        Me.ToolStripOsoby.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.ToolStripOsoby.Name = "ToolStripOsoby"
        Me.ToolStripOsoby.Size = New System.Drawing.Size(710, 29)
        Me.ToolStripOsoby.Sorted = True
        '
        'lblSpis
        '
        Me.lblSpis.AutoSize = True
        Me.lblSpis.BackColor = System.Drawing.Color.Transparent
        Me.lblSpis.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblSpis.ForeColor = System.Drawing.Color.White
        Me.lblSpis.Location = New System.Drawing.Point(12, 635)
        Me.lblSpis.Name = "lblSpis"
        Me.lblSpis.Size = New System.Drawing.Size(41, 18)
        Me.lblSpis.TabIndex = 308
        Me.lblSpis.Text = " spis"
        '
        'frmOsoby
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.BackgroundImage = My.Resources.Resources.niebo
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(1270, 667)
        Me.Controls.Add(Me.dgvOsoby)
        Me.Controls.Add(Me.BindingNavigator1)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.optPrzeglądaj)
        Me.Controls.Add(Me.optWyszukaj)
        Me.Controls.Add(Me.cmdOdtworz)
        Me.Controls.Add(Me.cboSpisy)
        Me.Controls.Add(Me.cmdUsun)
        Me.Controls.Add(Me.cmdZmien)
        Me.Controls.Add(Me.cmdPrzegladaj)
        Me.Controls.Add(Me.lblSpis)
        Me.Controls.Add(Me.fraWarunki)
        Me.Controls.Add(Me.fraInformacja)
        Me.Controls.Add(Me.panMiasta)
        Me.Controls.Add(Me.panKolko)
        Me.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmOsoby"
        CType(Me.dgvOsoby, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panMiasta.ResumeLayout(False)
        Me.panMiasta.PerformLayout()
        Me.fraInformacja.ResumeLayout(False)
        Me.fraInformacja.PerformLayout()
        Me.fraWarunki.ResumeLayout(False)
        Me.fraWarunki.PerformLayout()
        CType(Me.txtEkliptykaMinuty2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtEkliptykaStopnie2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtEkliptykaMinuty1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtEkliptykaStopnie1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fraPlaneta.ResumeLayout(False)
        Me.fraPlaneta.PerformLayout()
        Me.fraDom.ResumeLayout(False)
        Me.fraDom.PerformLayout()
        Me.fraAspekty.ResumeLayout(False)
        Me.fraAspekty.PerformLayout()
        CType(Me.txtOrb, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fraZodiak.ResumeLayout(False)
        Me.fraZodiak.PerformLayout()
        Me.fraPlaneta2.ResumeLayout(False)
        Me.fraPlaneta2.PerformLayout()
        CType(Me.BindingNavigator1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.BindingNavigator1.ResumeLayout(False)
        Me.BindingNavigator1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region
End Class
