<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDane
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Me.txtPamiecB = New System.Windows.Forms.Label
		Me.txtPamiecC = New System.Windows.Forms.Label
		Me.fraPamiec = New System.Windows.Forms.GroupBox
		Me.cmdZamien31 = New System.Windows.Forms.Button
		Me.cmdZamien12 = New System.Windows.Forms.Button
		Me.optPamiecC = New System.Windows.Forms.RadioButton
		Me.cmdZamien23 = New System.Windows.Forms.Button
		Me.optPamiecB = New System.Windows.Forms.RadioButton
		Me.optPamiecA = New System.Windows.Forms.RadioButton
		Me.cmdWprowadzDane = New System.Windows.Forms.Button
		Me.lblPamiec = New System.Windows.Forms.Label
		Me.cboOsoby = New System.Windows.Forms.ComboBox
		Me.cboBiezacaPamiec = New System.Windows.Forms.ComboBox
		Me.txtDlugMinuty = New PoleLiczbowe
		Me.fraDaneMiast = New System.Windows.Forms.Panel
		Me.cmdInfo = New System.Windows.Forms.Button
		Me.txtCzasStrefowy = New System.Windows.Forms.Label
		Me.txtTablica = New System.Windows.Forms.TextBox
		Me.fraKomunikat = New System.Windows.Forms.GroupBox
		Me.lblKomunikat = New System.Windows.Forms.Label
		Me.lblSepDlugMinuty = New System.Windows.Forms.TextBox
		Me.lblSepSzerMinuty = New System.Windows.Forms.TextBox
		Me.lblSepSzerStopien = New System.Windows.Forms.TextBox
		Me.lblSepDlugStopien = New System.Windows.Forms.TextBox
		Me.txtDlugStopien = New PoleLiczbowe
		Me.txtStrefa = New System.Windows.Forms.TextBox
		Me.chkGMT = New System.Windows.Forms.CheckBox
		Me.txtSzerMinuty = New PoleLiczbowe
		Me.txtSzerStopien = New PoleLiczbowe
		Me.txtNS = New System.Windows.Forms.TextBox
		Me.txtWE = New System.Windows.Forms.TextBox
		Me.txtMiasto = New System.Windows.Forms.TextBox
		Me.lblDlugGeogr = New System.Windows.Forms.Label
		Me.lblPanstwo = New System.Windows.Forms.Label
		Me.lblMiasto = New System.Windows.Forms.Label
		Me.lblStrefa = New System.Windows.Forms.Label
		Me.lblTablica = New System.Windows.Forms.Label
		Me.txtPanstwo = New System.Windows.Forms.TextBox
		Me.cboPanstwo = New System.Windows.Forms.ComboBox
		Me.cboMiasta = New System.Windows.Forms.ComboBox
		Me.cboTowns = New System.Windows.Forms.ComboBox
		Me.lblSpis = New System.Windows.Forms.Label
		Me.cboSpisy = New System.Windows.Forms.ComboBox
		Me.cmdWykreslHoroskop = New System.Windows.Forms.Button
		Me.cmdNowaOsoba = New System.Windows.Forms.Button
		Me.cmdZapiszOsobe = New System.Windows.Forms.Button
		Me.cmdUsunOsobe = New System.Windows.Forms.Button
		Me.cmdNoweMiasto = New System.Windows.Forms.Button
		Me.cmdZapiszMiasto = New System.Windows.Forms.Button
		Me.cmdUsunMiasto = New System.Windows.Forms.Button
		Me.fraMiasto = New System.Windows.Forms.GroupBox
		Me.optZagraniczne = New System.Windows.Forms.RadioButton
		Me.optPolskie = New System.Windows.Forms.RadioButton
		Me.cmdWyjscie = New System.Windows.Forms.Button
		Me.cboTown = New System.Windows.Forms.ComboBox
		Me.txtPamiecA = New System.Windows.Forms.Label
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
		Me.fraHarmoniczna = New System.Windows.Forms.GroupBox
		Me.optPrzez = New System.Windows.Forms.RadioButton
		Me.optRazy = New System.Windows.Forms.RadioButton
		Me.txtHarmon1 = New System.Windows.Forms.NumericUpDown
		Me.txtHarmon2 = New System.Windows.Forms.DomainUpDown
		Me.fraZakres = New System.Windows.Forms.GroupBox
		Me.lblOrb = New System.Windows.Forms.Label
		Me.lblMinuty = New System.Windows.Forms.NumericUpDown
		Me.lblStopnie = New System.Windows.Forms.NumericUpDown
		Me.lblSepOrbMinuty = New System.Windows.Forms.TextBox
		Me.lblSepOrbStopien = New System.Windows.Forms.TextBox
		Me.cmdDiagramHarm = New System.Windows.Forms.Button
		Me.fraDomy = New System.Windows.Forms.GroupBox
		Me.optMC = New System.Windows.Forms.RadioButton
		Me.optAsc = New System.Windows.Forms.RadioButton
		Me.optBez = New System.Windows.Forms.RadioButton
		Me.panHarmoniczne = New System.Windows.Forms.Panel
		Me.linHarmoniczne = New System.Windows.Forms.Splitter
		Me.chkSort = New System.Windows.Forms.CheckBox
		Me.Data = New System.Windows.Forms.DateTimePicker
		Me.lblDzienTyg = New System.Windows.Forms.Label
		Me.txtImie = New System.Windows.Forms.TextBox
		Me.lblData = New System.Windows.Forms.Label
		Me.lblCzas = New System.Windows.Forms.Label
		Me.lblPlec = New System.Windows.Forms.Label
		Me.lblImie = New System.Windows.Forms.Label
		Me.lblNazwisko = New System.Windows.Forms.Label
		Me.txtNazwisko = New System.Windows.Forms.TextBox
		Me.txtPlec = New System.Windows.Forms.TextBox
		Me.cmdCzasNieokreślony = New System.Windows.Forms.Button
		Me.lblKomentarz = New System.Windows.Forms.Label
		Me.txtKomentarz = New System.Windows.Forms.TextBox
		Me.chkKalendarz = New System.Windows.Forms.CheckBox
		Me.chkZostaw = New System.Windows.Forms.CheckBox
		Me.cmdCzasZegarowy = New System.Windows.Forms.Button
		Me.cboDomy = New System.Windows.Forms.ComboBox
		Me.DzienTygodnia = New System.Windows.Forms.DateTimePicker
		Me.Czas = New System.Windows.Forms.DateTimePicker
		Me.fraDaneOsob = New System.Windows.Forms.Panel
		Me.lblDomy = New System.Windows.Forms.Label
		Me.fraPamiec.SuspendLayout()
		CType(Me.txtDlugMinuty, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.fraDaneMiast.SuspendLayout()
		Me.fraKomunikat.SuspendLayout()
		CType(Me.txtDlugStopien, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.txtSzerMinuty, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.txtSzerStopien, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.fraMiasto.SuspendLayout()
		Me.fraHarmoniczna.SuspendLayout()
		CType(Me.txtHarmon1, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.fraZakres.SuspendLayout()
		CType(Me.lblMinuty, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.lblStopnie, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.fraDomy.SuspendLayout()
		Me.panHarmoniczne.SuspendLayout()
		Me.fraDaneOsob.SuspendLayout()
		Me.SuspendLayout()
		'
		'txtPamiecB
		'
		Me.txtPamiecB.BackColor = System.Drawing.Color.FromARGB(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.txtPamiecB.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.txtPamiecB.Cursor = System.Windows.Forms.Cursors.Default
		Me.txtPamiecB.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
		Me.txtPamiecB.ForeColor = System.Drawing.SystemColors.ControlText
		Me.txtPamiecB.Location = New System.Drawing.Point(9, 42)
		Me.txtPamiecB.Name = "txtPamiecB"
		Me.txtPamiecB.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtPamiecB.Size = New System.Drawing.Size(742, 30)
		Me.txtPamiecB.TabIndex = 81
		Me.txtPamiecB.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'txtPamiecC
		'
		Me.txtPamiecC.BackColor = System.Drawing.Color.FromARGB(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.txtPamiecC.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.txtPamiecC.Cursor = System.Windows.Forms.Cursors.Default
		Me.txtPamiecC.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
		Me.txtPamiecC.ForeColor = System.Drawing.SystemColors.ControlText
		Me.txtPamiecC.Location = New System.Drawing.Point(9, 73)
		Me.txtPamiecC.Name = "txtPamiecC"
		Me.txtPamiecC.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtPamiecC.Size = New System.Drawing.Size(742, 30)
		Me.txtPamiecC.TabIndex = 82
		Me.txtPamiecC.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'fraPamiec
		'
		Me.fraPamiec.BackColor = System.Drawing.Color.FromARGB(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.fraPamiec.Controls.Add(Me.cmdZamien31)
		Me.fraPamiec.Controls.Add(Me.cmdZamien12)
		Me.fraPamiec.Controls.Add(Me.optPamiecC)
		Me.fraPamiec.Controls.Add(Me.cmdZamien23)
		Me.fraPamiec.Controls.Add(Me.optPamiecB)
		Me.fraPamiec.Controls.Add(Me.optPamiecA)
		Me.fraPamiec.Controls.Add(Me.cmdWprowadzDane)
		Me.fraPamiec.Controls.Add(Me.lblPamiec)
		Me.fraPamiec.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fraPamiec.Location = New System.Drawing.Point(772, 12)
		Me.fraPamiec.Name = "fraPamiec"
		Me.fraPamiec.Padding = New System.Windows.Forms.Padding(0)
		Me.fraPamiec.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.fraPamiec.Size = New System.Drawing.Size(197, 123)
		Me.fraPamiec.TabIndex = 83
		Me.fraPamiec.TabStop = False
		'
		'cmdZamien31
		'
		Me.cmdZamien31.BackColor = System.Drawing.SystemColors.Control
		Me.cmdZamien31.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdZamien31.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.cmdZamien31.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
		Me.cmdZamien31.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdZamien31.Location = New System.Drawing.Point(91, 61)
		Me.cmdZamien31.Name = "cmdZamien31"
		Me.cmdZamien31.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdZamien31.Size = New System.Drawing.Size(103, 28)
		Me.cmdZamien31.TabIndex = 84
		Me.cmdZamien31.TabStop = False
		Me.cmdZamien31.Text = "Zamień C z A"
		Me.cmdZamien31.UseVisualStyleBackColor = False
		'
		'cmdZamien12
		'
		Me.cmdZamien12.BackColor = System.Drawing.SystemColors.Control
		Me.cmdZamien12.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdZamien12.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.cmdZamien12.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
		Me.cmdZamien12.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdZamien12.Location = New System.Drawing.Point(92, 6)
		Me.cmdZamien12.Name = "cmdZamien12"
		Me.cmdZamien12.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdZamien12.Size = New System.Drawing.Size(103, 28)
		Me.cmdZamien12.TabIndex = 65
		Me.cmdZamien12.TabStop = False
		Me.cmdZamien12.Text = "Zamień A z B"
		Me.cmdZamien12.UseVisualStyleBackColor = False
		'
		'optPamiecC
		'
		Me.optPamiecC.BackColor = System.Drawing.Color.FromARGB(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.optPamiecC.Cursor = System.Windows.Forms.Cursors.Default
		Me.optPamiecC.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
		Me.optPamiecC.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optPamiecC.Location = New System.Drawing.Point(7, 65)
		Me.optPamiecC.Name = "optPamiecC"
		Me.optPamiecC.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optPamiecC.Size = New System.Drawing.Size(84, 24)
		Me.optPamiecC.TabIndex = 59
		Me.optPamiecC.Text = "Dane C"
		Me.optPamiecC.UseVisualStyleBackColor = False
		'
		'cmdZamien23
		'
		Me.cmdZamien23.BackColor = System.Drawing.SystemColors.Control
		Me.cmdZamien23.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdZamien23.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.cmdZamien23.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
		Me.cmdZamien23.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdZamien23.Location = New System.Drawing.Point(91, 34)
		Me.cmdZamien23.Name = "cmdZamien23"
		Me.cmdZamien23.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdZamien23.Size = New System.Drawing.Size(103, 28)
		Me.cmdZamien23.TabIndex = 52
		Me.cmdZamien23.TabStop = False
		Me.cmdZamien23.Text = "Zamień B z C"
		Me.cmdZamien23.UseVisualStyleBackColor = False
		'
		'optPamiecB
		'
		Me.optPamiecB.BackColor = System.Drawing.Color.FromARGB(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.optPamiecB.Cursor = System.Windows.Forms.Cursors.Default
		Me.optPamiecB.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
		Me.optPamiecB.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optPamiecB.Location = New System.Drawing.Point(7, 34)
		Me.optPamiecB.Name = "optPamiecB"
		Me.optPamiecB.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optPamiecB.Size = New System.Drawing.Size(84, 22)
		Me.optPamiecB.TabIndex = 50
		Me.optPamiecB.Text = "Dane B"
		Me.optPamiecB.UseVisualStyleBackColor = False
		'
		'optPamiecA
		'
		Me.optPamiecA.BackColor = System.Drawing.Color.FromARGB(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.optPamiecA.Checked = True
		Me.optPamiecA.Cursor = System.Windows.Forms.Cursors.Default
		Me.optPamiecA.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
		Me.optPamiecA.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optPamiecA.Location = New System.Drawing.Point(7, 6)
		Me.optPamiecA.Name = "optPamiecA"
		Me.optPamiecA.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optPamiecA.Size = New System.Drawing.Size(84, 22)
		Me.optPamiecA.TabIndex = 49
		Me.optPamiecA.TabStop = True
		Me.optPamiecA.Text = "Dane A"
		Me.optPamiecA.UseVisualStyleBackColor = False
		'
		'cmdWprowadzDane
		'
		Me.cmdWprowadzDane.BackColor = System.Drawing.Color.FromARGB(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.cmdWprowadzDane.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdWprowadzDane.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.cmdWprowadzDane.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
		Me.cmdWprowadzDane.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdWprowadzDane.Location = New System.Drawing.Point(7, 89)
		Me.cmdWprowadzDane.Name = "cmdWprowadzDane"
		Me.cmdWprowadzDane.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdWprowadzDane.Size = New System.Drawing.Size(187, 30)
		Me.cmdWprowadzDane.TabIndex = 68
		Me.cmdWprowadzDane.TabStop = False
		Me.cmdWprowadzDane.Text = "Wprowadź dane A"
		Me.cmdWprowadzDane.UseVisualStyleBackColor = False
		'
		'lblPamiec
		'
		Me.lblPamiec.BackColor = System.Drawing.Color.FromARGB(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.lblPamiec.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.lblPamiec.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblPamiec.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblPamiec.Location = New System.Drawing.Point(0, 0)
		Me.lblPamiec.Name = "lblPamiec"
		Me.lblPamiec.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblPamiec.Size = New System.Drawing.Size(197, 123)
		Me.lblPamiec.TabIndex = 85
		Me.lblPamiec.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'cboOsoby
		'
		Me.cboOsoby.BackColor = System.Drawing.Color.FromARGB(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.cboOsoby.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboOsoby.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
		Me.cboOsoby.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboOsoby.Location = New System.Drawing.Point(9, 112)
		Me.cboOsoby.Name = "cboOsoby"
		Me.cboOsoby.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboOsoby.Size = New System.Drawing.Size(742, 30)
		Me.cboOsoby.Sorted = True
		Me.cboOsoby.TabIndex = 84
		Me.cboOsoby.TabStop = False
		Me.cboOsoby.Text = " alfabetyczny spis danych horoskopowych"
		'
		'cboBiezacaPamiec
		'
		Me.cboBiezacaPamiec.BackColor = System.Drawing.Color.FromARGB(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.cboBiezacaPamiec.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboBiezacaPamiec.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
		Me.cboBiezacaPamiec.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboBiezacaPamiec.Location = New System.Drawing.Point(9, 144)
		Me.cboBiezacaPamiec.Name = "cboBiezacaPamiec"
		Me.cboBiezacaPamiec.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboBiezacaPamiec.Size = New System.Drawing.Size(742, 30)
		Me.cboBiezacaPamiec.Sorted = True
		Me.cboBiezacaPamiec.TabIndex = 85
		Me.cboBiezacaPamiec.TabStop = False
		Me.cboBiezacaPamiec.Text = " alfabetyczny spis horoskopów bieżących"
		'
		'txtDlugMinuty
		'
		Me.txtDlugMinuty.BackColor = System.Drawing.Color.FromARGB(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.txtDlugMinuty.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
		Me.txtDlugMinuty.Location = New System.Drawing.Point(373, 67)
		Me.txtDlugMinuty.Maximum = New Decimal(New Integer() {59, 0, 0, 0})
		Me.txtDlugMinuty.Name = "txtDlugMinuty"
		Me.txtDlugMinuty.Size = New System.Drawing.Size(60, 32)
		Me.txtDlugMinuty.TabIndex = 14
		Me.txtDlugMinuty.Tag = ""
		Me.txtDlugMinuty.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'fraDaneMiast
		'
		Me.fraDaneMiast.BackColor = System.Drawing.Color.Transparent
		Me.fraDaneMiast.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
		Me.fraDaneMiast.Controls.Add(Me.cmdInfo)
		Me.fraDaneMiast.Controls.Add(Me.txtCzasStrefowy)
		Me.fraDaneMiast.Controls.Add(Me.txtTablica)
		Me.fraDaneMiast.Controls.Add(Me.fraKomunikat)
		Me.fraDaneMiast.Controls.Add(Me.lblSepDlugMinuty)
		Me.fraDaneMiast.Controls.Add(Me.lblSepSzerMinuty)
		Me.fraDaneMiast.Controls.Add(Me.lblSepSzerStopien)
		Me.fraDaneMiast.Controls.Add(Me.lblSepDlugStopien)
		Me.fraDaneMiast.Controls.Add(Me.txtDlugStopien)
		Me.fraDaneMiast.Controls.Add(Me.txtStrefa)
		Me.fraDaneMiast.Controls.Add(Me.chkGMT)
		Me.fraDaneMiast.Controls.Add(Me.txtSzerMinuty)
		Me.fraDaneMiast.Controls.Add(Me.txtSzerStopien)
		Me.fraDaneMiast.Controls.Add(Me.txtNS)
		Me.fraDaneMiast.Controls.Add(Me.txtWE)
		Me.fraDaneMiast.Controls.Add(Me.txtMiasto)
		Me.fraDaneMiast.Controls.Add(Me.lblDlugGeogr)
		Me.fraDaneMiast.Controls.Add(Me.lblPanstwo)
		Me.fraDaneMiast.Controls.Add(Me.lblMiasto)
		Me.fraDaneMiast.Controls.Add(Me.lblStrefa)
		Me.fraDaneMiast.Controls.Add(Me.lblTablica)
		Me.fraDaneMiast.Controls.Add(Me.txtDlugMinuty)
		Me.fraDaneMiast.Controls.Add(Me.txtPanstwo)
		Me.fraDaneMiast.Controls.Add(Me.cboPanstwo)
		Me.fraDaneMiast.Cursor = System.Windows.Forms.Cursors.Default
		Me.fraDaneMiast.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
		Me.fraDaneMiast.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fraDaneMiast.Location = New System.Drawing.Point(9, 399)
		Me.fraDaneMiast.Name = "fraDaneMiast"
		Me.fraDaneMiast.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.fraDaneMiast.Size = New System.Drawing.Size(1008, 176)
		Me.fraDaneMiast.TabIndex = 87
		'
		'cmdInfo
		'
		Me.cmdInfo.BackColor = System.Drawing.Color.PaleGreen
		Me.cmdInfo.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdInfo.DialogResult = System.Windows.Forms.DialogResult.Cancel
		Me.cmdInfo.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
		Me.cmdInfo.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdInfo.Location = New System.Drawing.Point(359, 133)
		Me.cmdInfo.Name = "cmdInfo"
		Me.cmdInfo.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdInfo.Size = New System.Drawing.Size(384, 32)
		Me.cmdInfo.TabIndex = 172
		Me.cmdInfo.TabStop = False
		Me.cmdInfo.Text = "Sprawdź tablicę stref po korekcie danych"
		Me.cmdInfo.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me.cmdInfo.UseVisualStyleBackColor = False
		Me.cmdInfo.Visible = False
		'
		'txtCzasStrefowy
		'
		Me.txtCzasStrefowy.BackColor = System.Drawing.Color.FromARGB(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.txtCzasStrefowy.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.txtCzasStrefowy.Cursor = System.Windows.Forms.Cursors.Default
		Me.txtCzasStrefowy.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
		Me.txtCzasStrefowy.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtCzasStrefowy.Location = New System.Drawing.Point(359, 100)
		Me.txtCzasStrefowy.Name = "txtCzasStrefowy"
		Me.txtCzasStrefowy.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtCzasStrefowy.Size = New System.Drawing.Size(383, 32)
		Me.txtCzasStrefowy.TabIndex = 83
		Me.txtCzasStrefowy.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'txtTablica
		'
		Me.txtTablica.AcceptsReturn = True
		Me.txtTablica.BackColor = System.Drawing.Color.FromARGB(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.txtTablica.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtTablica.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
		Me.txtTablica.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtTablica.Location = New System.Drawing.Point(281, 133)
		Me.txtTablica.MaxLength = 6
		Me.txtTablica.Name = "txtTablica"
		Me.txtTablica.ReadOnly = True
		Me.txtTablica.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtTablica.Size = New System.Drawing.Size(76, 32)
		Me.txtTablica.TabIndex = 114
		Me.txtTablica.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'fraKomunikat
		'
		Me.fraKomunikat.BackColor = System.Drawing.Color.Transparent
		Me.fraKomunikat.Controls.Add(Me.lblKomunikat)
		Me.fraKomunikat.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
		Me.fraKomunikat.ForeColor = System.Drawing.Color.White
		Me.fraKomunikat.Location = New System.Drawing.Point(360, 127)
		Me.fraKomunikat.Name = "fraKomunikat"
		Me.fraKomunikat.Size = New System.Drawing.Size(382, 38)
		Me.fraKomunikat.TabIndex = 168
		Me.fraKomunikat.TabStop = False
		Me.fraKomunikat.Visible = False
		'
		'lblKomunikat
		'
		Me.lblKomunikat.BackColor = System.Drawing.Color.Transparent
		Me.lblKomunikat.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblKomunikat.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
		Me.lblKomunikat.ForeColor = System.Drawing.Color.White
		Me.lblKomunikat.Location = New System.Drawing.Point(3, 13)
		Me.lblKomunikat.Name = "lblKomunikat"
		Me.lblKomunikat.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblKomunikat.Size = New System.Drawing.Size(376, 20)
		Me.lblKomunikat.TabIndex = 34
		Me.lblKomunikat.Text = "Brak tablicy, przyjęto strefę najbliższego południka"
		Me.lblKomunikat.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'lblSepDlugMinuty
		'
		Me.lblSepDlugMinuty.AcceptsReturn = True
		Me.lblSepDlugMinuty.BackColor = System.Drawing.Color.FromARGB(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.lblSepDlugMinuty.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.lblSepDlugMinuty.Font = New System.Drawing.Font("Arial", 15.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(238, Byte))
		Me.lblSepDlugMinuty.ForeColor = System.Drawing.SystemColors.WindowText
		Me.lblSepDlugMinuty.Location = New System.Drawing.Point(433, 67)
		Me.lblSepDlugMinuty.MaxLength = 1
		Me.lblSepDlugMinuty.Name = "lblSepDlugMinuty"
		Me.lblSepDlugMinuty.ReadOnly = True
		Me.lblSepDlugMinuty.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblSepDlugMinuty.Size = New System.Drawing.Size(16, 32)
		Me.lblSepDlugMinuty.TabIndex = 112
		Me.lblSepDlugMinuty.TabStop = False
		Me.lblSepDlugMinuty.Text = "'"
		'
		'lblSepSzerMinuty
		'
		Me.lblSepSzerMinuty.AcceptsReturn = True
		Me.lblSepSzerMinuty.BackColor = System.Drawing.Color.FromARGB(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.lblSepSzerMinuty.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.lblSepSzerMinuty.Font = New System.Drawing.Font("Arial", 15.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(238, Byte))
		Me.lblSepSzerMinuty.ForeColor = System.Drawing.SystemColors.WindowText
		Me.lblSepSzerMinuty.Location = New System.Drawing.Point(689, 67)
		Me.lblSepSzerMinuty.MaxLength = 1
		Me.lblSepSzerMinuty.Name = "lblSepSzerMinuty"
		Me.lblSepSzerMinuty.ReadOnly = True
		Me.lblSepSzerMinuty.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblSepSzerMinuty.Size = New System.Drawing.Size(16, 32)
		Me.lblSepSzerMinuty.TabIndex = 104
		Me.lblSepSzerMinuty.TabStop = False
		Me.lblSepSzerMinuty.Text = "'"
		'
		'lblSepSzerStopien
		'
		Me.lblSepSzerStopien.AcceptsReturn = True
		Me.lblSepSzerStopien.BackColor = System.Drawing.Color.FromARGB(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.lblSepSzerStopien.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.lblSepSzerStopien.Font = New System.Drawing.Font("Arial Narrow", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
		Me.lblSepSzerStopien.ForeColor = System.Drawing.SystemColors.WindowText
		Me.lblSepSzerStopien.Location = New System.Drawing.Point(613, 67)
		Me.lblSepSzerStopien.MaxLength = 1
		Me.lblSepSzerStopien.Name = "lblSepSzerStopien"
		Me.lblSepSzerStopien.ReadOnly = True
		Me.lblSepSzerStopien.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblSepSzerStopien.Size = New System.Drawing.Size(16, 32)
		Me.lblSepSzerStopien.TabIndex = 103
		Me.lblSepSzerStopien.TabStop = False
		Me.lblSepSzerStopien.Text = "°"
		Me.lblSepSzerStopien.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'lblSepDlugStopien
		'
		Me.lblSepDlugStopien.AcceptsReturn = True
		Me.lblSepDlugStopien.BackColor = System.Drawing.Color.FromARGB(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.lblSepDlugStopien.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.lblSepDlugStopien.Font = New System.Drawing.Font("Arial Narrow", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
		Me.lblSepDlugStopien.ForeColor = System.Drawing.SystemColors.WindowText
		Me.lblSepDlugStopien.Location = New System.Drawing.Point(357, 67)
		Me.lblSepDlugStopien.MaxLength = 1
		Me.lblSepDlugStopien.Name = "lblSepDlugStopien"
		Me.lblSepDlugStopien.ReadOnly = True
		Me.lblSepDlugStopien.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblSepDlugStopien.Size = New System.Drawing.Size(16, 32)
		Me.lblSepDlugStopien.TabIndex = 101
		Me.lblSepDlugStopien.TabStop = False
		Me.lblSepDlugStopien.Text = "°"
		Me.lblSepDlugStopien.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'txtDlugStopien
		'
		Me.txtDlugStopien.BackColor = System.Drawing.Color.FromARGB(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.txtDlugStopien.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
		Me.txtDlugStopien.Location = New System.Drawing.Point(281, 67)
		Me.txtDlugStopien.Maximum = New Decimal(New Integer() {180, 0, 0, 0})
		Me.txtDlugStopien.Name = "txtDlugStopien"
		Me.txtDlugStopien.Size = New System.Drawing.Size(76, 32)
		Me.txtDlugStopien.TabIndex = 13
		Me.txtDlugStopien.Tag = ""
		Me.txtDlugStopien.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'txtStrefa
		'
		Me.txtStrefa.AcceptsReturn = True
		Me.txtStrefa.BackColor = System.Drawing.Color.FromARGB(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.txtStrefa.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtStrefa.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
		Me.txtStrefa.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtStrefa.Location = New System.Drawing.Point(281, 100)
		Me.txtStrefa.MaxLength = 6
		Me.txtStrefa.Name = "txtStrefa"
		Me.txtStrefa.ReadOnly = True
		Me.txtStrefa.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtStrefa.Size = New System.Drawing.Size(76, 32)
		Me.txtStrefa.TabIndex = 19
		Me.txtStrefa.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'chkGMT
		'
		Me.chkGMT.BackColor = System.Drawing.Color.Transparent
		Me.chkGMT.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkGMT.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
		Me.chkGMT.ForeColor = System.Drawing.Color.White
		Me.chkGMT.Location = New System.Drawing.Point(128, 110)
		Me.chkGMT.Name = "chkGMT"
		Me.chkGMT.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkGMT.Size = New System.Drawing.Size(62, 22)
		Me.chkGMT.TabIndex = 97
		Me.chkGMT.TabStop = False
		Me.chkGMT.Text = "GMT"
		Me.chkGMT.UseVisualStyleBackColor = False
		'
		'txtSzerMinuty
		'
		Me.txtSzerMinuty.BackColor = System.Drawing.Color.FromARGB(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.txtSzerMinuty.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
		Me.txtSzerMinuty.Location = New System.Drawing.Point(629, 67)
		Me.txtSzerMinuty.Maximum = New Decimal(New Integer() {59, 0, 0, 0})
		Me.txtSzerMinuty.Name = "txtSzerMinuty"
		Me.txtSzerMinuty.Size = New System.Drawing.Size(60, 32)
		Me.txtSzerMinuty.TabIndex = 17
		Me.txtSzerMinuty.Tag = ""
		Me.txtSzerMinuty.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'txtSzerStopien
		'
		Me.txtSzerStopien.BackColor = System.Drawing.Color.FromARGB(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.txtSzerStopien.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
		Me.txtSzerStopien.Location = New System.Drawing.Point(553, 67)
		Me.txtSzerStopien.Maximum = New Decimal(New Integer() {90, 0, 0, 0})
		Me.txtSzerStopien.Name = "txtSzerStopien"
		Me.txtSzerStopien.Size = New System.Drawing.Size(60, 32)
		Me.txtSzerStopien.TabIndex = 16
		Me.txtSzerStopien.Tag = ""
		Me.txtSzerStopien.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'txtNS
		'
		Me.txtNS.AcceptsReturn = True
		Me.txtNS.BackColor = System.Drawing.Color.FromARGB(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.txtNS.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtNS.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
		Me.txtNS.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtNS.Location = New System.Drawing.Point(705, 67)
		Me.txtNS.MaxLength = 1
		Me.txtNS.Multiline = True
		Me.txtNS.Name = "txtNS"
		Me.txtNS.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtNS.Size = New System.Drawing.Size(38, 32)
		Me.txtNS.TabIndex = 18
		Me.txtNS.TabStop = False
		Me.txtNS.Text = "N"
		Me.txtNS.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'txtWE
		'
		Me.txtWE.AcceptsReturn = True
		Me.txtWE.BackColor = System.Drawing.Color.FromARGB(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.txtWE.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtWE.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
		Me.txtWE.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtWE.Location = New System.Drawing.Point(449, 67)
		Me.txtWE.MaxLength = 1
		Me.txtWE.Multiline = True
		Me.txtWE.Name = "txtWE"
		Me.txtWE.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtWE.Size = New System.Drawing.Size(38, 32)
		Me.txtWE.TabIndex = 15
		Me.txtWE.TabStop = False
		Me.txtWE.Text = "E"
		Me.txtWE.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'txtMiasto
		'
		Me.txtMiasto.BackColor = System.Drawing.Color.FromARGB(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.txtMiasto.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtMiasto.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
		Me.txtMiasto.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtMiasto.Location = New System.Drawing.Point(281, 1)
		Me.txtMiasto.MaxLength = 24
		Me.txtMiasto.Name = "txtMiasto"
		Me.txtMiasto.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtMiasto.Size = New System.Drawing.Size(462, 32)
		Me.txtMiasto.TabIndex = 11
		Me.txtMiasto.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'lblDlugGeogr
		'
		Me.lblDlugGeogr.BackColor = System.Drawing.Color.Transparent
		Me.lblDlugGeogr.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblDlugGeogr.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
		Me.lblDlugGeogr.ForeColor = System.Drawing.Color.White
		Me.lblDlugGeogr.Location = New System.Drawing.Point(3, 72)
		Me.lblDlugGeogr.Name = "lblDlugGeogr"
		Me.lblDlugGeogr.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblDlugGeogr.Size = New System.Drawing.Size(272, 20)
		Me.lblDlugGeogr.TabIndex = 53
		Me.lblDlugGeogr.Text = "dł.geog.(E/W)    szer.geog.(N/S)"
		'
		'lblPanstwo
		'
		Me.lblPanstwo.BackColor = System.Drawing.Color.Transparent
		Me.lblPanstwo.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblPanstwo.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
		Me.lblPanstwo.ForeColor = System.Drawing.Color.White
		Me.lblPanstwo.Location = New System.Drawing.Point(3, 41)
		Me.lblPanstwo.Name = "lblPanstwo"
		Me.lblPanstwo.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblPanstwo.Size = New System.Drawing.Size(72, 23)
		Me.lblPanstwo.TabIndex = 32
		Me.lblPanstwo.Text = "państwo"
		'
		'lblMiasto
		'
		Me.lblMiasto.BackColor = System.Drawing.Color.Transparent
		Me.lblMiasto.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblMiasto.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
		Me.lblMiasto.ForeColor = System.Drawing.Color.White
		Me.lblMiasto.Location = New System.Drawing.Point(0, 7)
		Me.lblMiasto.Name = "lblMiasto"
		Me.lblMiasto.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblMiasto.Size = New System.Drawing.Size(104, 23)
		Me.lblMiasto.TabIndex = 34
		Me.lblMiasto.Text = "miejscowość"
		'
		'lblStrefa
		'
		Me.lblStrefa.BackColor = System.Drawing.Color.Transparent
		Me.lblStrefa.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblStrefa.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
		Me.lblStrefa.ForeColor = System.Drawing.Color.White
		Me.lblStrefa.Location = New System.Drawing.Point(0, 109)
		Me.lblStrefa.Name = "lblStrefa"
		Me.lblStrefa.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblStrefa.Size = New System.Drawing.Size(120, 16)
		Me.lblStrefa.TabIndex = 56
		Me.lblStrefa.Text = "strefa czasowa"
		'
		'lblTablica
		'
		Me.lblTablica.BackColor = System.Drawing.Color.Transparent
		Me.lblTablica.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblTablica.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
		Me.lblTablica.ForeColor = System.Drawing.Color.White
		Me.lblTablica.Location = New System.Drawing.Point(0, 141)
		Me.lblTablica.Name = "lblTablica"
		Me.lblTablica.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblTablica.Size = New System.Drawing.Size(170, 23)
		Me.lblTablica.TabIndex = 33
		Me.lblTablica.Text = "tablica stref czasowych"
		'
		'txtPanstwo
		'
		Me.txtPanstwo.AcceptsReturn = True
		Me.txtPanstwo.BackColor = System.Drawing.Color.FromARGB(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.txtPanstwo.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtPanstwo.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
		Me.txtPanstwo.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtPanstwo.Location = New System.Drawing.Point(281, 34)
		Me.txtPanstwo.MaxLength = 24
		Me.txtPanstwo.Name = "txtPanstwo"
		Me.txtPanstwo.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtPanstwo.Size = New System.Drawing.Size(462, 32)
		Me.txtPanstwo.TabIndex = 12
		Me.txtPanstwo.TabStop = False
		Me.txtPanstwo.Text = "Polska"
		Me.txtPanstwo.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'cboPanstwo
		'
		Me.cboPanstwo.BackColor = System.Drawing.Color.FromARGB(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.cboPanstwo.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboPanstwo.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
		Me.cboPanstwo.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboPanstwo.Items.AddRange(New Object() {"Afghanistan", "Aland Islands", "Albania", "Algeria", "Andorra", "Angola", "Antiqua and Barbuda", "Argentina", "Armenia", "Australia", "Austria", "Azerbaijan", "Bahamas", "Bahrain", "Bangladesh", "Barbados", "Belarus", "Belgium", "Belize", "Benin", "Bermuda", "Bhutan", "Bolivia", "Bosnia i Herzegovina", "Botswana", "Brazil", "Brunei", "Bulgaria", "Burkina Faso", "Burundi", "Cambodia", "Cameroon", "Canada AB - Alberta", "Canada BC - British Columbia", "Canada MB - Manitoba", "Canada NB - New Brunswick", "Canada NL - Newfoundland and Labrador", "Canada NS - Nova Scotia", "Canada NT - Northwest Territories", "Canada NU - Nunavut", "Canada ON - Ontario", "Canada PE - Prince Edward Island", "Canada QC - Quebec", "Canada SK - Saskatchewan", "Canada YT - Yukon", "Cape Verde", "Central African Republic", "Chad", "Chile", "China", "Colombia", "Comoros", "Congo", "Congo Democratic Repub.", "Costa Rica", "Croatia", "Cuba", "Cyprus", "Czechia", "Denmark", "Djibouti", "Dominica", "Dominican Republic", "East Timor", "Ecuador", "Egypt", "El Salvador", "England", "Equatorial Guinea", "Estonia", "Eswatini", "Ethiopia", "Falkland Islands", "Faroe Islands", "Fiji", "Finland", "France", "French Guiana", "French Polynesia", "Gabon", "Gamnbnia", "Georgia", "Germany", "Ghana", "Gibraltar", "Greece", "Greenland", "Grenada", "Guam", "Guatemala", "Guernesey", "Guinea", "Guinea-Bissau", "Guyana", "Haiti", "Honduras", "Hungary", "Iceland", "India", "Indonesia", "Iran", "Iraq", "Ireland", "Ireland Nothern", "Isla of Man", "Israel", "Italy", "Ivory Coast", "Jamaica", "Japan", "Jersey", "Jordan", "Kazakhstan", "Kenya", "Kiribati", "Kosovo", "Kuwait", "Kyrgyzstan", "Laos", "Latvia", "Lebanon", "Lesotho", "Liberia", "Libya", "Liechtenstein", "Lithuania", "Luxembourg", "Macau", "Macedonia", "Madagascar", "Malawi", "Malaysia", "Maldives", "Mali", "Malta", "Marshall Islands", "Martinique", "Mauritania", "Mauritius", "Mazambique", "Mexico", "Moldova", "Monaco", "Montenegro", "Morocco", "Myanmar (Burma)", "Namibia", "Nauru", "Nepal", "Netherlands", "Netherlands Antiles", "New Zeland", "Nicaragua", "Niger", "Niue", "Norfolk Island", "Norway", "Oman", "Pakistan", "Palau", "Panama", "Papua New Guinea", "Paraguay", "Peru", "Philippines", "Portugal", "Puerto Rico", "Qatar", "Reunion", "Romania", "Russia", "Rwanda", "Salomon Islands", "Samoa", "San Marino", "Sao Tome and Principe", "Scotland", "Senegal", "Serbia", "Seyshelles", "Sierra Leone", "Singapore", "Slovakia", "Slovenia", "Somalia", "South Africa", "South Arabia", "South Sudan", "Spain", "Sri Lanka", "St. Kitts and Nevis", "St. Lucia", "St. Vincent", "Sudan", "Suriname", "Sweden", "Switzerland", "Syria", "Taiwan", "Tajikistan", "Tanzania", "Thailand", "Togo", "Tonga", "Trinidad and Tobago", "Tunisia", "Turkey", "Turkmenistan", "Tuvalu", "Uganda", "Ukraine", "United Arab Emirates", "Uruguay", "USA AK - Alaska", "USA AL - Alabama", "USA AR - Arkansas", "USA AZ - Arizona", "USA CA - California", "USA CO - Colorado", "USA CT - Connecticut", "USA DC - District of Columbia", "USA DE - Delaware", "USA FL - Florida", "USA GA - Georgia", "USA HI - Hawaii", "USA IA - Iowa", "USA ID - Idaho", "USA IL - Illinois", "USA IN - Indiana", "USA KS - Kansas", "USA KY - Kentucky", "USA LA - Louisiana", "USA MA - Massachusetts", "USA MD - Maryland", "USA ME - Maine", "USA MI - Michigan", "USA MN - Minnesota", "USA MO - Missouri", "USA NC - North Carolina", "USA ND - North Dakota", "USA NE - Nebraska", "USA NH - New Hampshire", "USA NJ - New Jersey", "USA NM - New Mexico", "USA NV - Nevada", "USA NY - New York", "USA OH - Ohio", "USA OK - Oklahoma", "USA OR -Oregon", "USA pa - Pennsylvania", "USA RI - Rhode Island", "USA SC - South Carolina", "USA SD - South Dakota", "USA TN - Tennessee", "USA TX - Texas", "USA UT - Utah", "USA VA - Virginia", "USA VT - Vermont", "USA WA - Washington", "USA WI - Winconsin", "USA WV - West Virginia", "USA WY - Wyoming", "Uzbekistan", "Vanuatu", "Venezuela", "Vietnam", "Wales", "Western Sahara", "Yemen", "Zambia", "Zimbabwe"})
		Me.cboPanstwo.Location = New System.Drawing.Point(280, 34)
		Me.cboPanstwo.Name = "cboPanstwo"
		Me.cboPanstwo.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboPanstwo.Size = New System.Drawing.Size(462, 32)
		Me.cboPanstwo.Sorted = True
		Me.cboPanstwo.TabIndex = 169
		Me.cboPanstwo.TabStop = False
		Me.cboPanstwo.Text = " alfabetyczny spis państw zagranicznych"
		'
		'cboMiasta
		'
		Me.cboMiasta.BackColor = System.Drawing.Color.FromARGB(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.cboMiasta.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboMiasta.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
		Me.cboMiasta.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboMiasta.Location = New System.Drawing.Point(9, 581)
		Me.cboMiasta.Name = "cboMiasta"
		Me.cboMiasta.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboMiasta.Size = New System.Drawing.Size(745, 30)
		Me.cboMiasta.Sorted = True
		Me.cboMiasta.TabIndex = 88
		Me.cboMiasta.TabStop = False
		Me.cboMiasta.Text = " alfabetyczny spis miejscowości polskich"
		'
		'cboTowns
		'
		Me.cboTowns.BackColor = System.Drawing.Color.FromARGB(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.cboTowns.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboTowns.Enabled = False
		Me.cboTowns.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
		Me.cboTowns.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboTowns.Location = New System.Drawing.Point(9, 613)
		Me.cboTowns.Name = "cboTowns"
		Me.cboTowns.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboTowns.Size = New System.Drawing.Size(745, 30)
		Me.cboTowns.Sorted = True
		Me.cboTowns.TabIndex = 90
		Me.cboTowns.TabStop = False
		Me.cboTowns.Text = " alfabetyczny spis państw i miast zagranicznych"
		'
		'lblSpis
		'
		Me.lblSpis.BackColor = System.Drawing.Color.Transparent
		Me.lblSpis.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblSpis.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
		Me.lblSpis.ForeColor = System.Drawing.Color.White
		Me.lblSpis.Location = New System.Drawing.Point(776, 140)
		Me.lblSpis.Name = "lblSpis"
		Me.lblSpis.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblSpis.Size = New System.Drawing.Size(171, 19)
		Me.lblSpis.TabIndex = 91
		Me.lblSpis.Text = "wybrany spis danych"
		Me.lblSpis.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'cboSpisy
		'
		Me.cboSpisy.BackColor = System.Drawing.Color.FromARGB(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.cboSpisy.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboSpisy.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
		Me.cboSpisy.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboSpisy.Location = New System.Drawing.Point(769, 163)
		Me.cboSpisy.Name = "cboSpisy"
		Me.cboSpisy.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboSpisy.Size = New System.Drawing.Size(197, 30)
		Me.cboSpisy.Sorted = True
		Me.cboSpisy.TabIndex = 92
		Me.cboSpisy.TabStop = False
		Me.cboSpisy.Text = " Spisy tematyczne"
		'
		'cmdWykreslHoroskop
		'
		Me.cmdWykreslHoroskop.BackColor = System.Drawing.SystemColors.Control
		Me.cmdWykreslHoroskop.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdWykreslHoroskop.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.cmdWykreslHoroskop.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
		Me.cmdWykreslHoroskop.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdWykreslHoroskop.Location = New System.Drawing.Point(772, 227)
		Me.cmdWykreslHoroskop.Name = "cmdWykreslHoroskop"
		Me.cmdWykreslHoroskop.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdWykreslHoroskop.Size = New System.Drawing.Size(197, 34)
		Me.cmdWykreslHoroskop.TabIndex = 21
		Me.cmdWykreslHoroskop.Text = "Wykreśl Horoskop"
		Me.cmdWykreslHoroskop.UseVisualStyleBackColor = False
		'
		'cmdNowaOsoba
		'
		Me.cmdNowaOsoba.BackColor = System.Drawing.Color.FromARGB(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.cmdNowaOsoba.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdNowaOsoba.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
		Me.cmdNowaOsoba.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdNowaOsoba.Location = New System.Drawing.Point(772, 279)
		Me.cmdNowaOsoba.Name = "cmdNowaOsoba"
		Me.cmdNowaOsoba.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdNowaOsoba.Size = New System.Drawing.Size(197, 34)
		Me.cmdNowaOsoba.TabIndex = 94
		Me.cmdNowaOsoba.TabStop = False
		Me.cmdNowaOsoba.Text = "Nowe Dane"
		Me.cmdNowaOsoba.UseVisualStyleBackColor = False
		'
		'cmdZapiszOsobe
		'
		Me.cmdZapiszOsobe.BackColor = System.Drawing.Color.FromARGB(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.cmdZapiszOsobe.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdZapiszOsobe.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
		Me.cmdZapiszOsobe.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdZapiszOsobe.Location = New System.Drawing.Point(772, 312)
		Me.cmdZapiszOsobe.Name = "cmdZapiszOsobe"
		Me.cmdZapiszOsobe.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdZapiszOsobe.Size = New System.Drawing.Size(197, 34)
		Me.cmdZapiszOsobe.TabIndex = 95
		Me.cmdZapiszOsobe.TabStop = False
		Me.cmdZapiszOsobe.Text = "Zapisz Dane"
		Me.cmdZapiszOsobe.UseVisualStyleBackColor = False
		'
		'cmdUsunOsobe
		'
		Me.cmdUsunOsobe.BackColor = System.Drawing.Color.FromARGB(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.cmdUsunOsobe.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdUsunOsobe.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
		Me.cmdUsunOsobe.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdUsunOsobe.Location = New System.Drawing.Point(772, 345)
		Me.cmdUsunOsobe.Name = "cmdUsunOsobe"
		Me.cmdUsunOsobe.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdUsunOsobe.Size = New System.Drawing.Size(197, 34)
		Me.cmdUsunOsobe.TabIndex = 96
		Me.cmdUsunOsobe.TabStop = False
		Me.cmdUsunOsobe.Text = "Usuń Dane"
		Me.cmdUsunOsobe.UseVisualStyleBackColor = False
		'
		'cmdNoweMiasto
		'
		Me.cmdNoweMiasto.BackColor = System.Drawing.Color.FromARGB(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.cmdNoweMiasto.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdNoweMiasto.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
		Me.cmdNoweMiasto.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdNoweMiasto.Location = New System.Drawing.Point(772, 398)
		Me.cmdNoweMiasto.Name = "cmdNoweMiasto"
		Me.cmdNoweMiasto.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdNoweMiasto.Size = New System.Drawing.Size(197, 34)
		Me.cmdNoweMiasto.TabIndex = 97
		Me.cmdNoweMiasto.TabStop = False
		Me.cmdNoweMiasto.Text = "Nowe Miasto"
		Me.cmdNoweMiasto.UseVisualStyleBackColor = False
		'
		'cmdZapiszMiasto
		'
		Me.cmdZapiszMiasto.BackColor = System.Drawing.Color.FromARGB(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.cmdZapiszMiasto.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdZapiszMiasto.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
		Me.cmdZapiszMiasto.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdZapiszMiasto.Location = New System.Drawing.Point(772, 431)
		Me.cmdZapiszMiasto.Name = "cmdZapiszMiasto"
		Me.cmdZapiszMiasto.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdZapiszMiasto.Size = New System.Drawing.Size(197, 34)
		Me.cmdZapiszMiasto.TabIndex = 98
		Me.cmdZapiszMiasto.TabStop = False
		Me.cmdZapiszMiasto.Text = "Zapisz Miasto"
		Me.cmdZapiszMiasto.UseVisualStyleBackColor = False
		'
		'cmdUsunMiasto
		'
		Me.cmdUsunMiasto.BackColor = System.Drawing.Color.FromARGB(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.cmdUsunMiasto.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdUsunMiasto.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
		Me.cmdUsunMiasto.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdUsunMiasto.Location = New System.Drawing.Point(772, 464)
		Me.cmdUsunMiasto.Name = "cmdUsunMiasto"
		Me.cmdUsunMiasto.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdUsunMiasto.Size = New System.Drawing.Size(197, 34)
		Me.cmdUsunMiasto.TabIndex = 99
		Me.cmdUsunMiasto.TabStop = False
		Me.cmdUsunMiasto.Text = "Usuń Miasto"
		Me.cmdUsunMiasto.UseVisualStyleBackColor = False
		'
		'fraMiasto
		'
		Me.fraMiasto.BackColor = System.Drawing.SystemColors.Control
		Me.fraMiasto.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
		Me.fraMiasto.Controls.Add(Me.optZagraniczne)
		Me.fraMiasto.Controls.Add(Me.optPolskie)
		Me.fraMiasto.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
		Me.fraMiasto.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fraMiasto.Location = New System.Drawing.Point(772, 580)
		Me.fraMiasto.Name = "fraMiasto"
		Me.fraMiasto.Padding = New System.Windows.Forms.Padding(0)
		Me.fraMiasto.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.fraMiasto.Size = New System.Drawing.Size(197, 65)
		Me.fraMiasto.TabIndex = 100
		Me.fraMiasto.TabStop = False
		'
		'optZagraniczne
		'
		Me.optZagraniczne.Appearance = System.Windows.Forms.Appearance.Button
		Me.optZagraniczne.BackColor = System.Drawing.SystemColors.Control
		Me.optZagraniczne.Cursor = System.Windows.Forms.Cursors.Default
		Me.optZagraniczne.Enabled = False
		Me.optZagraniczne.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
		Me.optZagraniczne.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optZagraniczne.Location = New System.Drawing.Point(0, 32)
		Me.optZagraniczne.Name = "optZagraniczne"
		Me.optZagraniczne.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optZagraniczne.Size = New System.Drawing.Size(197, 33)
		Me.optZagraniczne.TabIndex = 47
		Me.optZagraniczne.Text = "Miasto Zagraniczne"
		Me.optZagraniczne.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		Me.optZagraniczne.UseVisualStyleBackColor = False
		'
		'optPolskie
		'
		Me.optPolskie.Appearance = System.Windows.Forms.Appearance.Button
		Me.optPolskie.BackColor = System.Drawing.Color.FromARGB(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.optPolskie.Checked = True
		Me.optPolskie.Cursor = System.Windows.Forms.Cursors.Default
		Me.optPolskie.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
		Me.optPolskie.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optPolskie.Location = New System.Drawing.Point(0, 0)
		Me.optPolskie.Name = "optPolskie"
		Me.optPolskie.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optPolskie.Size = New System.Drawing.Size(197, 33)
		Me.optPolskie.TabIndex = 46
		Me.optPolskie.TabStop = True
		Me.optPolskie.Text = "Miasto Polskie"
		Me.optPolskie.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		Me.optPolskie.UseVisualStyleBackColor = False
		'
		'cmdWyjscie
		'
		Me.cmdWyjscie.BackColor = System.Drawing.SystemColors.Control
		Me.cmdWyjscie.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdWyjscie.DialogResult = System.Windows.Forms.DialogResult.Cancel
		Me.cmdWyjscie.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.cmdWyjscie.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
		Me.cmdWyjscie.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdWyjscie.Location = New System.Drawing.Point(772, 522)
		Me.cmdWyjscie.Name = "cmdWyjscie"
		Me.cmdWyjscie.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdWyjscie.Size = New System.Drawing.Size(197, 34)
		Me.cmdWyjscie.TabIndex = 101
		Me.cmdWyjscie.TabStop = False
		Me.cmdWyjscie.Text = "Powróć do Menu"
		Me.cmdWyjscie.UseVisualStyleBackColor = False
		'
		'cboTown
		'
		Me.cboTown.BackColor = System.Drawing.Color.FromARGB(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.cboTown.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboTown.Enabled = False
		Me.cboTown.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
		Me.cboTown.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboTown.Location = New System.Drawing.Point(9, 581)
		Me.cboTown.Name = "cboTown"
		Me.cboTown.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboTown.Size = New System.Drawing.Size(745, 30)
		Me.cboTown.Sorted = True
		Me.cboTown.TabIndex = 102
		Me.cboTown.Text = " alfabetyczny spis miast i państw zagranicznych"
		'
		'txtPamiecA
		'
		Me.txtPamiecA.BackColor = System.Drawing.Color.FromARGB(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.txtPamiecA.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.txtPamiecA.Cursor = System.Windows.Forms.Cursors.Default
		Me.txtPamiecA.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
		Me.txtPamiecA.ForeColor = System.Drawing.SystemColors.ControlText
		Me.txtPamiecA.Location = New System.Drawing.Point(9, 11)
		Me.txtPamiecA.Name = "txtPamiecA"
		Me.txtPamiecA.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtPamiecA.Size = New System.Drawing.Size(742, 30)
		Me.txtPamiecA.TabIndex = 80
		Me.txtPamiecA.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'fraHarmoniczna
		'
		Me.fraHarmoniczna.BackColor = System.Drawing.Color.Transparent
		Me.fraHarmoniczna.Controls.Add(Me.optPrzez)
		Me.fraHarmoniczna.Controls.Add(Me.optRazy)
		Me.fraHarmoniczna.Controls.Add(Me.txtHarmon1)
		Me.fraHarmoniczna.Controls.Add(Me.txtHarmon2)
		Me.fraHarmoniczna.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
		Me.fraHarmoniczna.ForeColor = System.Drawing.Color.White
		Me.fraHarmoniczna.Location = New System.Drawing.Point(24, 6)
		Me.fraHarmoniczna.Name = "fraHarmoniczna"
		Me.fraHarmoniczna.Size = New System.Drawing.Size(155, 147)
		Me.fraHarmoniczna.TabIndex = 110
		Me.fraHarmoniczna.TabStop = False
		Me.fraHarmoniczna.Text = "Harmoniczna"
		'
		'optPrzez
		'
		Me.optPrzez.AutoSize = True
		Me.optPrzez.BackColor = System.Drawing.Color.Transparent
		Me.optPrzez.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
		Me.optPrzez.ForeColor = System.Drawing.Color.White
		Me.optPrzez.Location = New System.Drawing.Point(48, 31)
		Me.optPrzez.Name = "optPrzez"
		Me.optPrzez.Size = New System.Drawing.Size(58, 28)
		Me.optPrzez.TabIndex = 138
		Me.optPrzez.Text = "< 1"
		Me.optPrzez.UseVisualStyleBackColor = False
		'
		'optRazy
		'
		Me.optRazy.AutoSize = True
		Me.optRazy.BackColor = System.Drawing.Color.Transparent
		Me.optRazy.Checked = True
		Me.optRazy.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
		Me.optRazy.ForeColor = System.Drawing.Color.Transparent
		Me.optRazy.Location = New System.Drawing.Point(48, 59)
		Me.optRazy.Name = "optRazy"
		Me.optRazy.Size = New System.Drawing.Size(58, 28)
		Me.optRazy.TabIndex = 137
		Me.optRazy.TabStop = True
		Me.optRazy.Text = "> 1"
		Me.optRazy.UseVisualStyleBackColor = False
		'
		'txtHarmon1
		'
		Me.txtHarmon1.BackColor = System.Drawing.Color.FromARGB(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.txtHarmon1.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
		Me.txtHarmon1.Location = New System.Drawing.Point(34, 94)
		Me.txtHarmon1.Maximum = New Decimal(New Integer() {24, 0, 0, 0})
		Me.txtHarmon1.Minimum = New Decimal(New Integer() {2, 0, 0, 0})
		Me.txtHarmon1.Name = "txtHarmon1"
		Me.txtHarmon1.ReadOnly = True
		Me.txtHarmon1.Size = New System.Drawing.Size(86, 32)
		Me.txtHarmon1.TabIndex = 140
		Me.txtHarmon1.Tag = ""
		Me.txtHarmon1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me.txtHarmon1.Value = New Decimal(New Integer() {24, 0, 0, 0})
		'
		'txtHarmon2
		'
		Me.txtHarmon2.BackColor = System.Drawing.Color.FromARGB(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.txtHarmon2.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
		Me.txtHarmon2.Items.Add("1/2")
		Me.txtHarmon2.Items.Add("1/3")
		Me.txtHarmon2.Items.Add("1/4")
		Me.txtHarmon2.Items.Add("1/5")
		Me.txtHarmon2.Items.Add("1/6")
		Me.txtHarmon2.Items.Add("1/7")
		Me.txtHarmon2.Items.Add("1/8")
		Me.txtHarmon2.Items.Add("1/9")
		Me.txtHarmon2.Items.Add("1/10")
		Me.txtHarmon2.Items.Add("1/11")
		Me.txtHarmon2.Items.Add("1/12")
		Me.txtHarmon2.Items.Add("1/13")
		Me.txtHarmon2.Items.Add("1/14")
		Me.txtHarmon2.Items.Add("1/15")
		Me.txtHarmon2.Items.Add("1/16")
		Me.txtHarmon2.Items.Add("1/17")
		Me.txtHarmon2.Items.Add("1/18")
		Me.txtHarmon2.Items.Add("1/19")
		Me.txtHarmon2.Items.Add("1/20")
		Me.txtHarmon2.Items.Add("1/21")
		Me.txtHarmon2.Items.Add("1/22")
		Me.txtHarmon2.Items.Add("1/23")
		Me.txtHarmon2.Items.Add("1/24")
		Me.txtHarmon2.Location = New System.Drawing.Point(34, 93)
		Me.txtHarmon2.Name = "txtHarmon2"
		Me.txtHarmon2.ReadOnly = True
		Me.txtHarmon2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtHarmon2.Size = New System.Drawing.Size(86, 32)
		Me.txtHarmon2.TabIndex = 139
		Me.txtHarmon2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me.txtHarmon2.Visible = False
		'
		'fraZakres
		'
		Me.fraZakres.BackColor = System.Drawing.Color.Transparent
		Me.fraZakres.Controls.Add(Me.lblOrb)
		Me.fraZakres.Controls.Add(Me.lblMinuty)
		Me.fraZakres.Controls.Add(Me.lblStopnie)
		Me.fraZakres.Controls.Add(Me.lblSepOrbMinuty)
		Me.fraZakres.Controls.Add(Me.lblSepOrbStopien)
		Me.fraZakres.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
		Me.fraZakres.ForeColor = System.Drawing.Color.White
		Me.fraZakres.Location = New System.Drawing.Point(24, 193)
		Me.fraZakres.Name = "fraZakres"
		Me.fraZakres.Size = New System.Drawing.Size(155, 147)
		Me.fraZakres.TabIndex = 111
		Me.fraZakres.TabStop = False
		Me.fraZakres.Text = "Midpunkty"
		'
		'lblOrb
		'
		Me.lblOrb.AutoSize = True
		Me.lblOrb.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
		Me.lblOrb.Location = New System.Drawing.Point(44, 31)
		Me.lblOrb.Name = "lblOrb"
		Me.lblOrb.Size = New System.Drawing.Size(43, 22)
		Me.lblOrb.TabIndex = 137
		Me.lblOrb.Text = "orb:"
		'
		'lblMinuty
		'
		Me.lblMinuty.BackColor = System.Drawing.Color.FromARGB(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.lblMinuty.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
		Me.lblMinuty.Increment = New Decimal(New Integer() {5, 0, 0, 0})
		Me.lblMinuty.Location = New System.Drawing.Point(48, 96)
		Me.lblMinuty.Maximum = New Decimal(New Integer() {55, 0, 0, 0})
		Me.lblMinuty.Name = "lblMinuty"
		Me.lblMinuty.ReadOnly = True
		Me.lblMinuty.Size = New System.Drawing.Size(54, 32)
		Me.lblMinuty.TabIndex = 136
		Me.lblMinuty.Tag = ""
		Me.lblMinuty.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'lblStopnie
		'
		Me.lblStopnie.BackColor = System.Drawing.Color.FromARGB(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.lblStopnie.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
		Me.lblStopnie.Location = New System.Drawing.Point(48, 57)
		Me.lblStopnie.Maximum = New Decimal(New Integer() {1, 0, 0, 0})
		Me.lblStopnie.Name = "lblStopnie"
		Me.lblStopnie.ReadOnly = True
		Me.lblStopnie.Size = New System.Drawing.Size(54, 32)
		Me.lblStopnie.TabIndex = 135
		Me.lblStopnie.Tag = ""
		Me.lblStopnie.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'lblSepOrbMinuty
		'
		Me.lblSepOrbMinuty.AcceptsReturn = True
		Me.lblSepOrbMinuty.BackColor = System.Drawing.Color.FromARGB(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.lblSepOrbMinuty.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.lblSepOrbMinuty.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
		Me.lblSepOrbMinuty.ForeColor = System.Drawing.SystemColors.WindowText
		Me.lblSepOrbMinuty.Location = New System.Drawing.Point(102, 96)
		Me.lblSepOrbMinuty.MaxLength = 1
		Me.lblSepOrbMinuty.Name = "lblSepOrbMinuty"
		Me.lblSepOrbMinuty.ReadOnly = True
		Me.lblSepOrbMinuty.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblSepOrbMinuty.Size = New System.Drawing.Size(16, 32)
		Me.lblSepOrbMinuty.TabIndex = 139
		Me.lblSepOrbMinuty.TabStop = False
		Me.lblSepOrbMinuty.Text = "'"
		Me.lblSepOrbMinuty.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'lblSepOrbStopien
		'
		Me.lblSepOrbStopien.AcceptsReturn = True
		Me.lblSepOrbStopien.BackColor = System.Drawing.Color.FromARGB(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.lblSepOrbStopien.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.lblSepOrbStopien.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
		Me.lblSepOrbStopien.ForeColor = System.Drawing.SystemColors.WindowText
		Me.lblSepOrbStopien.Location = New System.Drawing.Point(102, 57)
		Me.lblSepOrbStopien.MaxLength = 1
		Me.lblSepOrbStopien.Name = "lblSepOrbStopien"
		Me.lblSepOrbStopien.ReadOnly = True
		Me.lblSepOrbStopien.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblSepOrbStopien.Size = New System.Drawing.Size(16, 32)
		Me.lblSepOrbStopien.TabIndex = 138
		Me.lblSepOrbStopien.TabStop = False
		Me.lblSepOrbStopien.Text = "°"
		Me.lblSepOrbStopien.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'cmdDiagramHarm
		'
		Me.cmdDiagramHarm.BackColor = System.Drawing.SystemColors.Control
		Me.cmdDiagramHarm.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
		Me.cmdDiagramHarm.ForeColor = System.Drawing.Color.Black
		Me.cmdDiagramHarm.Location = New System.Drawing.Point(24, 607)
		Me.cmdDiagramHarm.Name = "cmdDiagramHarm"
		Me.cmdDiagramHarm.Size = New System.Drawing.Size(155, 34)
		Me.cmdDiagramHarm.TabIndex = 111
		Me.cmdDiagramHarm.Text = "Diagramy"
		Me.cmdDiagramHarm.UseVisualStyleBackColor = False
		'
		'fraDomy
		'
		Me.fraDomy.BackColor = System.Drawing.Color.Transparent
		Me.fraDomy.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
		Me.fraDomy.Controls.Add(Me.optMC)
		Me.fraDomy.Controls.Add(Me.optAsc)
		Me.fraDomy.Controls.Add(Me.optBez)
		Me.fraDomy.Enabled = False
		Me.fraDomy.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
		Me.fraDomy.ForeColor = System.Drawing.Color.White
		Me.fraDomy.Location = New System.Drawing.Point(24, 386)
		Me.fraDomy.Name = "fraDomy"
		Me.fraDomy.Size = New System.Drawing.Size(155, 183)
		Me.fraDomy.TabIndex = 113
		Me.fraDomy.TabStop = False
		Me.fraDomy.Text = "Domy"
		'
		'optMC
		'
		Me.optMC.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
		Me.optMC.Location = New System.Drawing.Point(17, 117)
		Me.optMC.Name = "optMC"
		Me.optMC.Size = New System.Drawing.Size(141, 57)
		Me.optMC.TabIndex = 3
		Me.optMC.Text = "Domy równe od MC"
		Me.optMC.UseVisualStyleBackColor = True
		'
		'optAsc
		'
		Me.optAsc.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
		Me.optAsc.Location = New System.Drawing.Point(17, 64)
		Me.optAsc.Name = "optAsc"
		Me.optAsc.Size = New System.Drawing.Size(141, 59)
		Me.optAsc.TabIndex = 2
		Me.optAsc.Text = "Domy równe od Asc"
		Me.optAsc.UseVisualStyleBackColor = True
		'
		'optBez
		'
		Me.optBez.AutoSize = True
		Me.optBez.Checked = True
		Me.optBez.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
		Me.optBez.Location = New System.Drawing.Point(17, 35)
		Me.optBez.Name = "optBez"
		Me.optBez.Size = New System.Drawing.Size(128, 26)
		Me.optBez.TabIndex = 1
		Me.optBez.TabStop = True
		Me.optBez.Text = "Bez domów"
		Me.optBez.UseVisualStyleBackColor = True
		'
		'panHarmoniczne
		'
		Me.panHarmoniczne.BackColor = System.Drawing.Color.Transparent
		Me.panHarmoniczne.Controls.Add(Me.linHarmoniczne)
		Me.panHarmoniczne.Controls.Add(Me.fraDomy)
		Me.panHarmoniczne.Controls.Add(Me.cmdDiagramHarm)
		Me.panHarmoniczne.Controls.Add(Me.fraZakres)
		Me.panHarmoniczne.Controls.Add(Me.fraHarmoniczna)
		Me.panHarmoniczne.ForeColor = System.Drawing.Color.White
		Me.panHarmoniczne.Location = New System.Drawing.Point(987, 3)
		Me.panHarmoniczne.Name = "panHarmoniczne"
		Me.panHarmoniczne.Size = New System.Drawing.Size(191, 652)
		Me.panHarmoniczne.TabIndex = 113
		'
		'linHarmoniczne
		'
		Me.linHarmoniczne.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.linHarmoniczne.Location = New System.Drawing.Point(0, 0)
		Me.linHarmoniczne.Name = "linHarmoniczne"
		Me.linHarmoniczne.Size = New System.Drawing.Size(3, 652)
		Me.linHarmoniczne.TabIndex = 114
		Me.linHarmoniczne.TabStop = False
		Me.linHarmoniczne.Visible = False
		'
		'chkSort
		'
		Me.chkSort.AutoSize = True
		Me.chkSort.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
		Me.chkSort.ForeColor = System.Drawing.Color.White
		Me.chkSort.Location = New System.Drawing.Point(772, 196)
		Me.chkSort.Name = "chkSort"
		Me.chkSort.Size = New System.Drawing.Size(180, 22)
		Me.chkSort.TabIndex = 114
		Me.chkSort.Text = "sortuj spis wg nazwisk"
		Me.chkSort.UseVisualStyleBackColor = True
		'
		'Data
		'
		Me.Data.CalendarFont = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
		Me.Data.CalendarMonthBackground = System.Drawing.Color.FromARGB(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.Data.CalendarTitleBackColor = System.Drawing.Color.White
		Me.Data.CustomFormat = " dd.MM.yyyy"
		Me.Data.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
		Me.Data.Format = System.Windows.Forms.DateTimePickerFormat.Custom
		Me.Data.Location = New System.Drawing.Point(281, 141)
		Me.Data.Name = "Data"
		Me.Data.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Data.ShowUpDown = True
		Me.Data.Size = New System.Drawing.Size(140, 32)
		Me.Data.TabIndex = 3
		Me.Data.Value = New Date(2012, 12, 10, 0, 0, 0, 0)
		'
		'lblDzienTyg
		'
		Me.lblDzienTyg.BackColor = System.Drawing.Color.Transparent
		Me.lblDzienTyg.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblDzienTyg.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
		Me.lblDzienTyg.ForeColor = System.Drawing.Color.White
		Me.lblDzienTyg.Location = New System.Drawing.Point(495, 136)
		Me.lblDzienTyg.Name = "lblDzienTyg"
		Me.lblDzienTyg.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblDzienTyg.Size = New System.Drawing.Size(73, 39)
		Me.lblDzienTyg.TabIndex = 108
		Me.lblDzienTyg.Text = "    dzień tygodnia"
		Me.lblDzienTyg.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'txtImie
		'
		Me.txtImie.AcceptsReturn = True
		Me.txtImie.BackColor = System.Drawing.Color.FromARGB(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.txtImie.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtImie.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtImie.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtImie.Location = New System.Drawing.Point(281, 32)
		Me.txtImie.MaxLength = 25
		Me.txtImie.Name = "txtImie"
		Me.txtImie.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtImie.Size = New System.Drawing.Size(461, 32)
		Me.txtImie.TabIndex = 0
		Me.txtImie.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'lblData
		'
		Me.lblData.BackColor = System.Drawing.Color.Transparent
		Me.lblData.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblData.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
		Me.lblData.ForeColor = System.Drawing.Color.White
		Me.lblData.Location = New System.Drawing.Point(0, 148)
		Me.lblData.Name = "lblData"
		Me.lblData.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblData.Size = New System.Drawing.Size(142, 25)
		Me.lblData.TabIndex = 36
		Me.lblData.Text = "data gregoriańska"
		'
		'lblCzas
		'
		Me.lblCzas.BackColor = System.Drawing.Color.Transparent
		Me.lblCzas.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblCzas.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
		Me.lblCzas.ForeColor = System.Drawing.Color.White
		Me.lblCzas.Location = New System.Drawing.Point(0, 181)
		Me.lblCzas.Name = "lblCzas"
		Me.lblCzas.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblCzas.Size = New System.Drawing.Size(142, 23)
		Me.lblCzas.TabIndex = 37
		Me.lblCzas.Text = "czas rzeczywisty"
		'
		'lblPlec
		'
		Me.lblPlec.BackColor = System.Drawing.Color.Transparent
		Me.lblPlec.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblPlec.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
		Me.lblPlec.ForeColor = System.Drawing.Color.White
		Me.lblPlec.Location = New System.Drawing.Point(0, 105)
		Me.lblPlec.Name = "lblPlec"
		Me.lblPlec.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblPlec.Size = New System.Drawing.Size(84, 21)
		Me.lblPlec.TabIndex = 38
		Me.lblPlec.Text = "płeć (k/m)"
		'
		'lblImie
		'
		Me.lblImie.BackColor = System.Drawing.Color.Transparent
		Me.lblImie.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblImie.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
		Me.lblImie.ForeColor = System.Drawing.Color.White
		Me.lblImie.Location = New System.Drawing.Point(0, 37)
		Me.lblImie.Name = "lblImie"
		Me.lblImie.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblImie.Size = New System.Drawing.Size(73, 26)
		Me.lblImie.TabIndex = 54
		Me.lblImie.Text = "imię"
		'
		'lblNazwisko
		'
		Me.lblNazwisko.BackColor = System.Drawing.Color.Transparent
		Me.lblNazwisko.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblNazwisko.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
		Me.lblNazwisko.ForeColor = System.Drawing.Color.White
		Me.lblNazwisko.Location = New System.Drawing.Point(0, 68)
		Me.lblNazwisko.Name = "lblNazwisko"
		Me.lblNazwisko.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblNazwisko.Size = New System.Drawing.Size(179, 21)
		Me.lblNazwisko.TabIndex = 57
		Me.lblNazwisko.Text = "nazwisko"
		'
		'txtNazwisko
		'
		Me.txtNazwisko.AcceptsReturn = True
		Me.txtNazwisko.BackColor = System.Drawing.Color.FromARGB(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.txtNazwisko.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtNazwisko.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
		Me.txtNazwisko.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtNazwisko.Location = New System.Drawing.Point(281, 65)
		Me.txtNazwisko.MaxLength = 25
		Me.txtNazwisko.Name = "txtNazwisko"
		Me.txtNazwisko.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtNazwisko.Size = New System.Drawing.Size(461, 32)
		Me.txtNazwisko.TabIndex = 1
		Me.txtNazwisko.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'txtPlec
		'
		Me.txtPlec.AcceptsReturn = True
		Me.txtPlec.BackColor = System.Drawing.Color.FromARGB(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.txtPlec.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtPlec.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
		Me.txtPlec.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtPlec.Location = New System.Drawing.Point(281, 98)
		Me.txtPlec.MaxLength = 1
		Me.txtPlec.Name = "txtPlec"
		Me.txtPlec.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtPlec.Size = New System.Drawing.Size(34, 32)
		Me.txtPlec.TabIndex = 2
		Me.txtPlec.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'cmdCzasNieokreślony
		'
		Me.cmdCzasNieokreślony.BackColor = System.Drawing.Color.White
		Me.cmdCzasNieokreślony.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdCzasNieokreślony.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
		Me.cmdCzasNieokreślony.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdCzasNieokreślony.Location = New System.Drawing.Point(189, 174)
		Me.cmdCzasNieokreślony.Name = "cmdCzasNieokreślony"
		Me.cmdCzasNieokreślony.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdCzasNieokreślony.Size = New System.Drawing.Size(90, 32)
		Me.cmdCzasNieokreślony.TabIndex = 60
		Me.cmdCzasNieokreślony.TabStop = False
		Me.cmdCzasNieokreślony.Text = "nieznany"
		Me.cmdCzasNieokreślony.UseVisualStyleBackColor = False
		'
		'lblKomentarz
		'
		Me.lblKomentarz.BackColor = System.Drawing.Color.Transparent
		Me.lblKomentarz.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblKomentarz.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
		Me.lblKomentarz.ForeColor = System.Drawing.Color.White
		Me.lblKomentarz.Location = New System.Drawing.Point(0, 5)
		Me.lblKomentarz.Name = "lblKomentarz"
		Me.lblKomentarz.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblKomentarz.Size = New System.Drawing.Size(179, 24)
		Me.lblKomentarz.TabIndex = 88
		Me.lblKomentarz.Text = "opcjonalny komentarz"
		'
		'txtKomentarz
		'
		Me.txtKomentarz.AcceptsReturn = True
		Me.txtKomentarz.BackColor = System.Drawing.Color.FromARGB(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.txtKomentarz.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtKomentarz.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
		Me.txtKomentarz.ForeColor = System.Drawing.Color.Black
		Me.txtKomentarz.Location = New System.Drawing.Point(166, 1)
		Me.txtKomentarz.MaxLength = 0
		Me.txtKomentarz.Multiline = True
		Me.txtKomentarz.Name = "txtKomentarz"
		Me.txtKomentarz.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtKomentarz.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
		Me.txtKomentarz.Size = New System.Drawing.Size(576, 30)
		Me.txtKomentarz.TabIndex = 20
		'
		'chkKalendarz
		'
		Me.chkKalendarz.AutoSize = True
		Me.chkKalendarz.Checked = True
		Me.chkKalendarz.CheckState = System.Windows.Forms.CheckState.Checked
		Me.chkKalendarz.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
		Me.chkKalendarz.ForeColor = System.Drawing.Color.White
		Me.chkKalendarz.Location = New System.Drawing.Point(566, 180)
		Me.chkKalendarz.Name = "chkKalendarz"
		Me.chkKalendarz.Size = New System.Drawing.Size(183, 22)
		Me.chkKalendarz.TabIndex = 103
		Me.chkKalendarz.TabStop = False
		Me.chkKalendarz.Text = "kalendarz 1753 - 9998"
		Me.chkKalendarz.UseVisualStyleBackColor = True
		'
		'chkZostaw
		'
		Me.chkZostaw.AutoSize = True
		Me.chkZostaw.Checked = True
		Me.chkZostaw.CheckState = System.Windows.Forms.CheckState.Checked
		Me.chkZostaw.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
		Me.chkZostaw.ForeColor = System.Drawing.Color.White
		Me.chkZostaw.Location = New System.Drawing.Point(168, 37)
		Me.chkZostaw.Name = "chkZostaw"
		Me.chkZostaw.Size = New System.Drawing.Size(114, 22)
		Me.chkZostaw.TabIndex = 107
		Me.chkZostaw.Text = "zostaw dane"
		Me.chkZostaw.UseVisualStyleBackColor = True
		'
		'cmdCzasZegarowy
		'
		Me.cmdCzasZegarowy.BackColor = System.Drawing.Color.White
		Me.cmdCzasZegarowy.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdCzasZegarowy.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
		Me.cmdCzasZegarowy.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdCzasZegarowy.Location = New System.Drawing.Point(189, 141)
		Me.cmdCzasZegarowy.Name = "cmdCzasZegarowy"
		Me.cmdCzasZegarowy.Size = New System.Drawing.Size(90, 32)
		Me.cmdCzasZegarowy.TabIndex = 51
		Me.cmdCzasZegarowy.TabStop = False
		Me.cmdCzasZegarowy.Text = "komputera"
		Me.cmdCzasZegarowy.UseVisualStyleBackColor = False
		'
		'cboDomy
		'
		Me.cboDomy.BackColor = System.Drawing.Color.FromARGB(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.cboDomy.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboDomy.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
		Me.cboDomy.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboDomy.Items.AddRange(New Object() {"Alcabitius", "Bez domów", "Całoznakowe", "Campanus", "Koch", "Placidus", "Porfiriusz", "Regiomontanus", "Równe od Asc", "Równe od MC", "Topocentryczne"})
		Me.cboDomy.Location = New System.Drawing.Point(564, 98)
		Me.cboDomy.Margin = New System.Windows.Forms.Padding(3, 0, 3, 0)
		Me.cboDomy.Name = "cboDomy"
		Me.cboDomy.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboDomy.Size = New System.Drawing.Size(178, 32)
		Me.cboDomy.Sorted = True
		Me.cboDomy.TabIndex = 77
		Me.cboDomy.TabStop = False
		'
		'DzienTygodnia
		'
		Me.DzienTygodnia.CalendarFont = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
		Me.DzienTygodnia.CalendarMonthBackground = System.Drawing.Color.FromARGB(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.DzienTygodnia.CalendarTitleBackColor = System.Drawing.Color.White
		Me.DzienTygodnia.CustomFormat = "  dddd"
		Me.DzienTygodnia.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
		Me.DzienTygodnia.Format = System.Windows.Forms.DateTimePickerFormat.Custom
		Me.DzienTygodnia.Location = New System.Drawing.Point(564, 138)
		Me.DzienTygodnia.Name = "DzienTygodnia"
		Me.DzienTygodnia.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.DzienTygodnia.Size = New System.Drawing.Size(178, 32)
		Me.DzienTygodnia.TabIndex = 90
		Me.DzienTygodnia.TabStop = False
		Me.DzienTygodnia.Value = New Date(2012, 12, 10, 0, 0, 0, 0)
		'
		'Czas
		'
		Me.Czas.CalendarFont = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
		Me.Czas.CustomFormat = " HH:mm"
		Me.Czas.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
		Me.Czas.Format = System.Windows.Forms.DateTimePickerFormat.Custom
		Me.Czas.Location = New System.Drawing.Point(281, 174)
		Me.Czas.Name = "Czas"
		Me.Czas.ShowUpDown = True
		Me.Czas.Size = New System.Drawing.Size(88, 32)
		Me.Czas.TabIndex = 4
		Me.Czas.Value = New Date(2012, 12, 6, 18, 6, 28, 0)
		'
		'fraDaneOsob
		'
		Me.fraDaneOsob.BackColor = System.Drawing.Color.Transparent
		Me.fraDaneOsob.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
		Me.fraDaneOsob.Controls.Add(Me.cboDomy)
		Me.fraDaneOsob.Controls.Add(Me.cmdCzasZegarowy)
		Me.fraDaneOsob.Controls.Add(Me.chkZostaw)
		Me.fraDaneOsob.Controls.Add(Me.chkKalendarz)
		Me.fraDaneOsob.Controls.Add(Me.txtKomentarz)
		Me.fraDaneOsob.Controls.Add(Me.lblKomentarz)
		Me.fraDaneOsob.Controls.Add(Me.cmdCzasNieokreślony)
		Me.fraDaneOsob.Controls.Add(Me.txtPlec)
		Me.fraDaneOsob.Controls.Add(Me.txtNazwisko)
		Me.fraDaneOsob.Controls.Add(Me.lblDomy)
		Me.fraDaneOsob.Controls.Add(Me.lblNazwisko)
		Me.fraDaneOsob.Controls.Add(Me.lblImie)
		Me.fraDaneOsob.Controls.Add(Me.lblPlec)
		Me.fraDaneOsob.Controls.Add(Me.lblCzas)
		Me.fraDaneOsob.Controls.Add(Me.lblData)
		Me.fraDaneOsob.Controls.Add(Me.txtImie)
		Me.fraDaneOsob.Controls.Add(Me.lblDzienTyg)
		Me.fraDaneOsob.Controls.Add(Me.Data)
		Me.fraDaneOsob.Controls.Add(Me.Czas)
		Me.fraDaneOsob.Controls.Add(Me.DzienTygodnia)
		Me.fraDaneOsob.Cursor = System.Windows.Forms.Cursors.Default
		Me.fraDaneOsob.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
		Me.fraDaneOsob.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fraDaneOsob.Location = New System.Drawing.Point(9, 182)
		Me.fraDaneOsob.Name = "fraDaneOsob"
		Me.fraDaneOsob.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.fraDaneOsob.Size = New System.Drawing.Size(742, 211)
		Me.fraDaneOsob.TabIndex = 86
		'
		'lblDomy
		'
		Me.lblDomy.BackColor = System.Drawing.Color.Transparent
		Me.lblDomy.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblDomy.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
		Me.lblDomy.ForeColor = System.Drawing.Color.White
		Me.lblDomy.Location = New System.Drawing.Point(513, 103)
		Me.lblDomy.Name = "lblDomy"
		Me.lblDomy.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblDomy.Size = New System.Drawing.Size(55, 23)
		Me.lblDomy.TabIndex = 63
		Me.lblDomy.Text = "domy"
		Me.lblDomy.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'frmDane
		'
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
		Me.BackColor = System.Drawing.Color.FromARGB(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
		Me.BackgroundImage = My.Resources.Resources.niebo0
		Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
		Me.ClientSize = New System.Drawing.Size(1190, 667)
		Me.Controls.Add(Me.chkSort)
		Me.Controls.Add(Me.panHarmoniczne)
		Me.Controls.Add(Me.cmdWyjscie)
		Me.Controls.Add(Me.fraMiasto)
		Me.Controls.Add(Me.cmdUsunMiasto)
		Me.Controls.Add(Me.cmdZapiszMiasto)
		Me.Controls.Add(Me.cmdNoweMiasto)
		Me.Controls.Add(Me.cmdUsunOsobe)
		Me.Controls.Add(Me.cmdZapiszOsobe)
		Me.Controls.Add(Me.cmdNowaOsoba)
		Me.Controls.Add(Me.cmdWykreslHoroskop)
		Me.Controls.Add(Me.cboSpisy)
		Me.Controls.Add(Me.lblSpis)
		Me.Controls.Add(Me.fraDaneMiast)
		Me.Controls.Add(Me.fraDaneOsob)
		Me.Controls.Add(Me.cboBiezacaPamiec)
		Me.Controls.Add(Me.cboOsoby)
		Me.Controls.Add(Me.fraPamiec)
		Me.Controls.Add(Me.txtPamiecC)
		Me.Controls.Add(Me.txtPamiecB)
		Me.Controls.Add(Me.txtPamiecA)
		Me.Controls.Add(Me.cboTowns)
		Me.Controls.Add(Me.cboMiasta)
		Me.Controls.Add(Me.cboTown)
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
		Me.MaximizeBox = False
		Me.Name = "frmDane"
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "Formularz wprowadzania danych"
		Me.fraPamiec.ResumeLayout(False)
		CType(Me.txtDlugMinuty, System.ComponentModel.ISupportInitialize).EndInit()
		Me.fraDaneMiast.ResumeLayout(False)
		Me.fraDaneMiast.PerformLayout()
		Me.fraKomunikat.ResumeLayout(False)
		CType(Me.txtDlugStopien, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.txtSzerMinuty, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.txtSzerStopien, System.ComponentModel.ISupportInitialize).EndInit()
		Me.fraMiasto.ResumeLayout(False)
		Me.fraHarmoniczna.ResumeLayout(False)
		Me.fraHarmoniczna.PerformLayout()
		CType(Me.txtHarmon1, System.ComponentModel.ISupportInitialize).EndInit()
		Me.fraZakres.ResumeLayout(False)
		Me.fraZakres.PerformLayout()
		CType(Me.lblMinuty, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.lblStopnie, System.ComponentModel.ISupportInitialize).EndInit()
		Me.fraDomy.ResumeLayout(False)
		Me.fraDomy.PerformLayout()
		Me.panHarmoniczne.ResumeLayout(False)
		Me.fraDaneOsob.ResumeLayout(False)
		Me.fraDaneOsob.PerformLayout()
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
#End Region 
End Class
