Partial Class frmBiorytmy
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.fraDaneOsob = New System.Windows.Forms.Panel()
        Me.lblStrefa = New System.Windows.Forms.Label()
        Me.txtStrefa = New System.Windows.Forms.TextBox()
        Me.txtCzasStrefowy = New System.Windows.Forms.TextBox()
        Me.cboOsoby = New System.Windows.Forms.ComboBox()
        Me.txtImie = New System.Windows.Forms.TextBox()
        Me.txtNazwisko = New System.Windows.Forms.TextBox()
        Me.lblNazwisko = New System.Windows.Forms.Label()
        Me.lblImie = New System.Windows.Forms.Label()
        Me.lblCzas = New System.Windows.Forms.Label()
        Me.lblData = New System.Windows.Forms.Label()
        Me.DzienTygodnia = New System.Windows.Forms.DateTimePicker()
        Me.Czas = New System.Windows.Forms.DateTimePicker()
        Me.Data = New System.Windows.Forms.DateTimePicker()
        Me.txtOsoba2 = New System.Windows.Forms.Label()
        Me.txtOsoba1 = New System.Windows.Forms.Label()
        Me.optOsoba2 = New System.Windows.Forms.RadioButton()
        Me.optOsoba1 = New System.Windows.Forms.RadioButton()
        Me.cmdWprowadzDane = New System.Windows.Forms.Button()
        Me.panPamiec = New System.Windows.Forms.Panel()
        Me.cboSpisy = New System.Windows.Forms.ComboBox()
        Me.lblSpis = New System.Windows.Forms.Label()
        Me.cmdWykreslBiorytmy = New System.Windows.Forms.Button()
        Me.cmdNowaOsoba = New System.Windows.Forms.Button()
        Me.cmdWyjscie = New System.Windows.Forms.Button()
        Me.panData = New System.Windows.Forms.Panel()
        Me.cmdDataZegarowa = New System.Windows.Forms.Button()
        Me.lblMR = New System.Windows.Forms.Label()
        Me.chkKalendarz = New System.Windows.Forms.CheckBox()
        Me.Kalendarz = New System.Windows.Forms.MonthCalendar()
        Me.DataAktualna = New System.Windows.Forms.DateTimePicker()
        Me.lblCyklWłasny = New System.Windows.Forms.Label()
        Me.optIndywidualne = New System.Windows.Forms.RadioButton()
        Me.optPartnerskie = New System.Windows.Forms.RadioButton()
        Me.fraBiorytmy = New System.Windows.Forms.GroupBox()
        Me.optMiesiac = New System.Windows.Forms.RadioButton()
        Me.panPrezentacja = New System.Windows.Forms.Panel()
        Me.optTabela = New System.Windows.Forms.RadioButton()
        Me.optWykres = New System.Windows.Forms.RadioButton()
        Me.txtWłasny = New System.Windows.Forms.TextBox()
        Me.txtDni = New System.Windows.Forms.NumericUpDown()
        Me.lblDni = New System.Windows.Forms.Label()
        Me.panOkres = New System.Windows.Forms.Panel()
        Me.optRok = New System.Windows.Forms.RadioButton()
        Me.fraDaneOsob.SuspendLayout()
        Me.panPamiec.SuspendLayout()
        Me.panData.SuspendLayout()
        Me.fraBiorytmy.SuspendLayout()
        Me.panPrezentacja.SuspendLayout()
        CType(Me.txtDni, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panOkres.SuspendLayout()
        Me.SuspendLayout()
        '
        'fraDaneOsob
        '
        Me.fraDaneOsob.BackColor = System.Drawing.Color.Transparent
        Me.fraDaneOsob.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.fraDaneOsob.Controls.Add(Me.lblStrefa)
        Me.fraDaneOsob.Controls.Add(Me.txtStrefa)
        Me.fraDaneOsob.Controls.Add(Me.txtCzasStrefowy)
        Me.fraDaneOsob.Controls.Add(Me.cboOsoby)
        Me.fraDaneOsob.Controls.Add(Me.txtImie)
        Me.fraDaneOsob.Controls.Add(Me.txtNazwisko)
        Me.fraDaneOsob.Controls.Add(Me.lblNazwisko)
        Me.fraDaneOsob.Controls.Add(Me.lblImie)
        Me.fraDaneOsob.Controls.Add(Me.lblCzas)
        Me.fraDaneOsob.Controls.Add(Me.lblData)
        Me.fraDaneOsob.Controls.Add(Me.DzienTygodnia)
        Me.fraDaneOsob.Controls.Add(Me.Czas)
        Me.fraDaneOsob.Controls.Add(Me.Data)
        Me.fraDaneOsob.Cursor = System.Windows.Forms.Cursors.Default
        Me.fraDaneOsob.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.fraDaneOsob.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraDaneOsob.Location = New System.Drawing.Point(12, 126)
        Me.fraDaneOsob.Name = "fraDaneOsob"
        Me.fraDaneOsob.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraDaneOsob.Size = New System.Drawing.Size(745, 210)
        Me.fraDaneOsob.TabIndex = 87
        '
        'lblStrefa
        '
        Me.lblStrefa.BackColor = System.Drawing.Color.Transparent
        Me.lblStrefa.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblStrefa.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblStrefa.ForeColor = System.Drawing.Color.White
        Me.lblStrefa.Location = New System.Drawing.Point(3, 182)
        Me.lblStrefa.Name = "lblStrefa"
        Me.lblStrefa.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblStrefa.Size = New System.Drawing.Size(127, 23)
        Me.lblStrefa.TabIndex = 118
        Me.lblStrefa.Text = "strefa czasowa"
        '
        'txtStrefa
        '
        Me.txtStrefa.AcceptsReturn = True
        Me.txtStrefa.BackColor = System.Drawing.Color.White
        Me.txtStrefa.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtStrefa.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtStrefa.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtStrefa.Location = New System.Drawing.Point(284, 175)
        Me.txtStrefa.MaxLength = 4
        Me.txtStrefa.Name = "txtStrefa"
        Me.txtStrefa.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtStrefa.Size = New System.Drawing.Size(74, 32)
        Me.txtStrefa.TabIndex = 8
        Me.txtStrefa.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtCzasStrefowy
        '
        Me.txtCzasStrefowy.AcceptsReturn = True
        Me.txtCzasStrefowy.BackColor = System.Drawing.Color.White
        Me.txtCzasStrefowy.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtCzasStrefowy.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtCzasStrefowy.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCzasStrefowy.Location = New System.Drawing.Point(360, 175)
        Me.txtCzasStrefowy.MaxLength = 6
        Me.txtCzasStrefowy.Name = "txtCzasStrefowy"
        Me.txtCzasStrefowy.ReadOnly = True
        Me.txtCzasStrefowy.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCzasStrefowy.Size = New System.Drawing.Size(385, 32)
        Me.txtCzasStrefowy.TabIndex = 105
        Me.txtCzasStrefowy.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'cboOsoby
        '
        Me.cboOsoby.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.cboOsoby.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboOsoby.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cboOsoby.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboOsoby.Location = New System.Drawing.Point(3, 1)
        Me.cboOsoby.Name = "cboOsoby"
        Me.cboOsoby.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboOsoby.Size = New System.Drawing.Size(742, 30)
        Me.cboOsoby.Sorted = True
        Me.cboOsoby.TabIndex = 0
        Me.cboOsoby.Text = " alfabetyczny spis danych horoskopowych"
        '
        'txtImie
        '
        Me.txtImie.AcceptsReturn = True
        Me.txtImie.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtImie.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtImie.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtImie.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtImie.Location = New System.Drawing.Point(284, 32)
        Me.txtImie.MaxLength = 25
        Me.txtImie.Name = "txtImie"
        Me.txtImie.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtImie.Size = New System.Drawing.Size(461, 32)
        Me.txtImie.TabIndex = 1
        Me.txtImie.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtNazwisko
        '
        Me.txtNazwisko.AcceptsReturn = True
        Me.txtNazwisko.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtNazwisko.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtNazwisko.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtNazwisko.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtNazwisko.Location = New System.Drawing.Point(284, 65)
        Me.txtNazwisko.MaxLength = 25
        Me.txtNazwisko.Name = "txtNazwisko"
        Me.txtNazwisko.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtNazwisko.Size = New System.Drawing.Size(461, 32)
        Me.txtNazwisko.TabIndex = 2
        Me.txtNazwisko.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblNazwisko
        '
        Me.lblNazwisko.BackColor = System.Drawing.Color.Transparent
        Me.lblNazwisko.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblNazwisko.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblNazwisko.ForeColor = System.Drawing.Color.White
        Me.lblNazwisko.Location = New System.Drawing.Point(3, 72)
        Me.lblNazwisko.Name = "lblNazwisko"
        Me.lblNazwisko.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblNazwisko.Size = New System.Drawing.Size(74, 17)
        Me.lblNazwisko.TabIndex = 57
        Me.lblNazwisko.Text = "nazwisko"
        '
        'lblImie
        '
        Me.lblImie.BackColor = System.Drawing.Color.Transparent
        Me.lblImie.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblImie.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblImie.ForeColor = System.Drawing.Color.White
        Me.lblImie.Location = New System.Drawing.Point(3, 39)
        Me.lblImie.Name = "lblImie"
        Me.lblImie.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblImie.Size = New System.Drawing.Size(73, 17)
        Me.lblImie.TabIndex = 54
        Me.lblImie.Text = "imię"
        '
        'lblCzas
        '
        Me.lblCzas.BackColor = System.Drawing.Color.Transparent
        Me.lblCzas.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCzas.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblCzas.ForeColor = System.Drawing.Color.White
        Me.lblCzas.Location = New System.Drawing.Point(3, 150)
        Me.lblCzas.Name = "lblCzas"
        Me.lblCzas.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCzas.Size = New System.Drawing.Size(126, 26)
        Me.lblCzas.TabIndex = 37
        Me.lblCzas.Text = "czas rzeczywisty"
        '
        'lblData
        '
        Me.lblData.BackColor = System.Drawing.Color.Transparent
        Me.lblData.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblData.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblData.ForeColor = System.Drawing.Color.White
        Me.lblData.Location = New System.Drawing.Point(3, 114)
        Me.lblData.Name = "lblData"
        Me.lblData.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblData.Size = New System.Drawing.Size(158, 21)
        Me.lblData.TabIndex = 36
        Me.lblData.Text = "data  gregoriańska"
        '
        'DzienTygodnia
        '
        Me.DzienTygodnia.CalendarFont = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.DzienTygodnia.CalendarMonthBackground = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.DzienTygodnia.CalendarTitleBackColor = System.Drawing.Color.White
        Me.DzienTygodnia.CustomFormat = "   dddd"
        Me.DzienTygodnia.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.DzienTygodnia.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DzienTygodnia.Location = New System.Drawing.Point(579, 107)
        Me.DzienTygodnia.Name = "DzienTygodnia"
        Me.DzienTygodnia.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.DzienTygodnia.Size = New System.Drawing.Size(166, 32)
        Me.DzienTygodnia.TabIndex = 90
        Me.DzienTygodnia.Value = New Date(2012, 12, 10, 0, 0, 0, 0)
        '
        'Czas
        '
        Me.Czas.CalendarFont = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Czas.CustomFormat = " HH:mm"
        Me.Czas.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Czas.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.Czas.Location = New System.Drawing.Point(283, 140)
        Me.Czas.Name = "Czas"
        Me.Czas.ShowUpDown = True
        Me.Czas.Size = New System.Drawing.Size(88, 32)
        Me.Czas.TabIndex = 6
        Me.Czas.Value = New Date(2012, 12, 6, 18, 6, 28, 0)
        '
        'Data
        '
        Me.Data.CalendarFont = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Data.CalendarMonthBackground = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Data.CalendarTitleBackColor = System.Drawing.Color.White
        Me.Data.CustomFormat = " dd.MM.yyyy"
        Me.Data.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Data.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.Data.Location = New System.Drawing.Point(283, 107)
        Me.Data.Name = "Data"
        Me.Data.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Data.ShowUpDown = True
        Me.Data.Size = New System.Drawing.Size(140, 32)
        Me.Data.TabIndex = 3
        Me.Data.Value = New Date(2012, 12, 10, 0, 0, 0, 0)
        '
        'txtOsoba2
        '
        Me.txtOsoba2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtOsoba2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtOsoba2.Cursor = System.Windows.Forms.Cursors.Default
        Me.txtOsoba2.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtOsoba2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.txtOsoba2.Location = New System.Drawing.Point(15, 55)
        Me.txtOsoba2.Name = "txtOsoba2"
        Me.txtOsoba2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtOsoba2.Size = New System.Drawing.Size(742, 30)
        Me.txtOsoba2.TabIndex = 89
        Me.txtOsoba2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtOsoba1
        '
        Me.txtOsoba1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtOsoba1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtOsoba1.Cursor = System.Windows.Forms.Cursors.Default
        Me.txtOsoba1.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtOsoba1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.txtOsoba1.Location = New System.Drawing.Point(15, 24)
        Me.txtOsoba1.Name = "txtOsoba1"
        Me.txtOsoba1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtOsoba1.Size = New System.Drawing.Size(742, 30)
        Me.txtOsoba1.TabIndex = 88
        Me.txtOsoba1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'optOsoba2
        '
        Me.optOsoba2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.optOsoba2.Cursor = System.Windows.Forms.Cursors.Default
        Me.optOsoba2.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.optOsoba2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optOsoba2.Location = New System.Drawing.Point(6, 26)
        Me.optOsoba2.Name = "optOsoba2"
        Me.optOsoba2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optOsoba2.Size = New System.Drawing.Size(90, 30)
        Me.optOsoba2.TabIndex = 91
        Me.optOsoba2.Text = "Dane B"
        Me.optOsoba2.UseVisualStyleBackColor = False
        '
        'optOsoba1
        '
        Me.optOsoba1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.optOsoba1.Checked = True
        Me.optOsoba1.Cursor = System.Windows.Forms.Cursors.Default
        Me.optOsoba1.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.optOsoba1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optOsoba1.Location = New System.Drawing.Point(6, 0)
        Me.optOsoba1.Name = "optOsoba1"
        Me.optOsoba1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optOsoba1.Size = New System.Drawing.Size(90, 30)
        Me.optOsoba1.TabIndex = 90
        Me.optOsoba1.TabStop = True
        Me.optOsoba1.Text = "Dane A"
        Me.optOsoba1.UseVisualStyleBackColor = False
        '
        'cmdWprowadzDane
        '
        Me.cmdWprowadzDane.BackColor = System.Drawing.SystemColors.Control
        Me.cmdWprowadzDane.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdWprowadzDane.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdWprowadzDane.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cmdWprowadzDane.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdWprowadzDane.Location = New System.Drawing.Point(102, 3)
        Me.cmdWprowadzDane.Name = "cmdWprowadzDane"
        Me.cmdWprowadzDane.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdWprowadzDane.Size = New System.Drawing.Size(90, 53)
        Me.cmdWprowadzDane.TabIndex = 93
        Me.cmdWprowadzDane.TabStop = False
        Me.cmdWprowadzDane.Text = "Wprowadź dane A"
        Me.cmdWprowadzDane.UseVisualStyleBackColor = False
        '
        'panPamiec
        '
        Me.panPamiec.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.panPamiec.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panPamiec.Controls.Add(Me.cmdWprowadzDane)
        Me.panPamiec.Controls.Add(Me.optOsoba1)
        Me.panPamiec.Controls.Add(Me.optOsoba2)
        Me.panPamiec.Location = New System.Drawing.Point(775, 24)
        Me.panPamiec.Name = "panPamiec"
        Me.panPamiec.Size = New System.Drawing.Size(197, 61)
        Me.panPamiec.TabIndex = 94
        '
        'cboSpisy
        '
        Me.cboSpisy.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.cboSpisy.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboSpisy.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cboSpisy.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboSpisy.Location = New System.Drawing.Point(775, 126)
        Me.cboSpisy.Name = "cboSpisy"
        Me.cboSpisy.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboSpisy.Size = New System.Drawing.Size(197, 30)
        Me.cboSpisy.Sorted = True
        Me.cboSpisy.TabIndex = 96
        Me.cboSpisy.TabStop = False
        Me.cboSpisy.Text = " Spisy tematyczne"
        '
        'lblSpis
        '
        Me.lblSpis.BackColor = System.Drawing.Color.Transparent
        Me.lblSpis.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSpis.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblSpis.ForeColor = System.Drawing.Color.White
        Me.lblSpis.Location = New System.Drawing.Point(773, 106)
        Me.lblSpis.Name = "lblSpis"
        Me.lblSpis.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSpis.Size = New System.Drawing.Size(171, 17)
        Me.lblSpis.TabIndex = 95
        Me.lblSpis.Text = "wybrany spis danych"
        Me.lblSpis.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'cmdWykreslBiorytmy
        '
        Me.cmdWykreslBiorytmy.BackColor = System.Drawing.SystemColors.Control
        Me.cmdWykreslBiorytmy.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdWykreslBiorytmy.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdWykreslBiorytmy.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cmdWykreslBiorytmy.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdWykreslBiorytmy.Location = New System.Drawing.Point(771, 299)
        Me.cmdWykreslBiorytmy.Name = "cmdWykreslBiorytmy"
        Me.cmdWykreslBiorytmy.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdWykreslBiorytmy.Size = New System.Drawing.Size(197, 34)
        Me.cmdWykreslBiorytmy.TabIndex = 97
        Me.cmdWykreslBiorytmy.Text = "Wykreśl Biorytmy"
        Me.cmdWykreslBiorytmy.UseVisualStyleBackColor = False
        '
        'cmdNowaOsoba
        '
        Me.cmdNowaOsoba.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.cmdNowaOsoba.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdNowaOsoba.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cmdNowaOsoba.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdNowaOsoba.Location = New System.Drawing.Point(775, 162)
        Me.cmdNowaOsoba.Name = "cmdNowaOsoba"
        Me.cmdNowaOsoba.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdNowaOsoba.Size = New System.Drawing.Size(197, 34)
        Me.cmdNowaOsoba.TabIndex = 98
        Me.cmdNowaOsoba.Text = "Nowa Osoba"
        Me.cmdNowaOsoba.UseVisualStyleBackColor = False
        '
        'cmdWyjscie
        '
        Me.cmdWyjscie.BackColor = System.Drawing.SystemColors.Control
        Me.cmdWyjscie.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdWyjscie.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdWyjscie.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdWyjscie.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cmdWyjscie.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdWyjscie.Location = New System.Drawing.Point(775, 597)
        Me.cmdWyjscie.Name = "cmdWyjscie"
        Me.cmdWyjscie.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdWyjscie.Size = New System.Drawing.Size(194, 35)
        Me.cmdWyjscie.TabIndex = 102
        Me.cmdWyjscie.Text = "Powróć do Menu"
        Me.cmdWyjscie.UseVisualStyleBackColor = False
        '
        'panData
        '
        Me.panData.BackColor = System.Drawing.Color.Transparent
        Me.panData.Controls.Add(Me.cmdDataZegarowa)
        Me.panData.Controls.Add(Me.lblMR)
        Me.panData.Controls.Add(Me.chkKalendarz)
        Me.panData.Controls.Add(Me.Kalendarz)
        Me.panData.Controls.Add(Me.DataAktualna)
        Me.panData.Location = New System.Drawing.Point(18, 364)
        Me.panData.Name = "panData"
        Me.panData.Size = New System.Drawing.Size(742, 229)
        Me.panData.TabIndex = 162
        '
        'cmdDataZegarowa
        '
        Me.cmdDataZegarowa.BackColor = System.Drawing.SystemColors.Control
        Me.cmdDataZegarowa.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdDataZegarowa.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdDataZegarowa.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cmdDataZegarowa.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDataZegarowa.Location = New System.Drawing.Point(3, 48)
        Me.cmdDataZegarowa.Name = "cmdDataZegarowa"
        Me.cmdDataZegarowa.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdDataZegarowa.Size = New System.Drawing.Size(180, 32)
        Me.cmdDataZegarowa.TabIndex = 165
        Me.cmdDataZegarowa.Text = "rok bieżący"
        Me.cmdDataZegarowa.UseVisualStyleBackColor = False
        '
        'lblMR
        '
        Me.lblMR.BackColor = System.Drawing.Color.Transparent
        Me.lblMR.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblMR.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblMR.ForeColor = System.Drawing.Color.White
        Me.lblMR.Location = New System.Drawing.Point(3, 18)
        Me.lblMR.Name = "lblMR"
        Me.lblMR.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblMR.Size = New System.Drawing.Size(105, 18)
        Me.lblMR.TabIndex = 161
        Me.lblMR.Text = "wybrany rok"
        '
        'chkKalendarz
        '
        Me.chkKalendarz.AutoSize = True
        Me.chkKalendarz.Checked = True
        Me.chkKalendarz.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkKalendarz.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.chkKalendarz.ForeColor = System.Drawing.Color.White
        Me.chkKalendarz.Location = New System.Drawing.Point(556, 13)
        Me.chkKalendarz.Name = "chkKalendarz"
        Me.chkKalendarz.Size = New System.Drawing.Size(183, 22)
        Me.chkKalendarz.TabIndex = 167
        Me.chkKalendarz.Text = "kalendarz 1753 - 9998"
        Me.chkKalendarz.UseVisualStyleBackColor = True
        '
        'Kalendarz
        '
        Me.Kalendarz.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Kalendarz.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Kalendarz.Location = New System.Drawing.Point(278, 52)
        Me.Kalendarz.Name = "Kalendarz"
        Me.Kalendarz.TabIndex = 160
        Me.Kalendarz.TitleBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        '
        'DataAktualna
        '
        Me.DataAktualna.CalendarFont = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.DataAktualna.CalendarMonthBackground = System.Drawing.SystemColors.Window
        Me.DataAktualna.CustomFormat = "   yyyy"
        Me.DataAktualna.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.DataAktualna.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DataAktualna.Location = New System.Drawing.Point(277, 8)
        Me.DataAktualna.Name = "DataAktualna"
        Me.DataAktualna.ShowUpDown = True
        Me.DataAktualna.Size = New System.Drawing.Size(100, 32)
        Me.DataAktualna.TabIndex = 0
        '
        'lblCyklWłasny
        '
        Me.lblCyklWłasny.BackColor = System.Drawing.Color.Transparent
        Me.lblCyklWłasny.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCyklWłasny.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblCyklWłasny.ForeColor = System.Drawing.Color.White
        Me.lblCyklWłasny.Location = New System.Drawing.Point(21, 606)
        Me.lblCyklWłasny.Name = "lblCyklWłasny"
        Me.lblCyklWłasny.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCyklWłasny.Size = New System.Drawing.Size(177, 17)
        Me.lblCyklWłasny.TabIndex = 163
        Me.lblCyklWłasny.Text = "ewentualny cykl własny"
        '
        'optIndywidualne
        '
        Me.optIndywidualne.BackColor = System.Drawing.Color.Transparent
        Me.optIndywidualne.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.optIndywidualne.Checked = True
        Me.optIndywidualne.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.optIndywidualne.ForeColor = System.Drawing.Color.White
        Me.optIndywidualne.Location = New System.Drawing.Point(25, 28)
        Me.optIndywidualne.Name = "optIndywidualne"
        Me.optIndywidualne.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optIndywidualne.Size = New System.Drawing.Size(141, 27)
        Me.optIndywidualne.TabIndex = 164
        Me.optIndywidualne.TabStop = True
        Me.optIndywidualne.Text = "Indywidualne"
        Me.optIndywidualne.UseVisualStyleBackColor = False
        '
        'optPartnerskie
        '
        Me.optPartnerskie.BackColor = System.Drawing.Color.Transparent
        Me.optPartnerskie.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.optPartnerskie.ForeColor = System.Drawing.Color.White
        Me.optPartnerskie.Location = New System.Drawing.Point(25, 50)
        Me.optPartnerskie.Name = "optPartnerskie"
        Me.optPartnerskie.Size = New System.Drawing.Size(141, 27)
        Me.optPartnerskie.TabIndex = 165
        Me.optPartnerskie.Text = "Partnerskie"
        Me.optPartnerskie.UseVisualStyleBackColor = False
        '
        'fraBiorytmy
        '
        Me.fraBiorytmy.BackColor = System.Drawing.Color.Transparent
        Me.fraBiorytmy.Controls.Add(Me.optIndywidualne)
        Me.fraBiorytmy.Controls.Add(Me.optPartnerskie)
        Me.fraBiorytmy.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.fraBiorytmy.ForeColor = System.Drawing.Color.White
        Me.fraBiorytmy.Location = New System.Drawing.Point(774, 354)
        Me.fraBiorytmy.Name = "fraBiorytmy"
        Me.fraBiorytmy.Size = New System.Drawing.Size(194, 90)
        Me.fraBiorytmy.TabIndex = 167
        Me.fraBiorytmy.TabStop = False
        Me.fraBiorytmy.Text = "Biorytmy"
        '
        'optMiesiac
        '
        Me.optMiesiac.Appearance = System.Windows.Forms.Appearance.Button
        Me.optMiesiac.BackColor = System.Drawing.SystemColors.Control
        Me.optMiesiac.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.optMiesiac.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optMiesiac.Location = New System.Drawing.Point(0, 10)
        Me.optMiesiac.Name = "optMiesiac"
        Me.optMiesiac.Size = New System.Drawing.Size(193, 34)
        Me.optMiesiac.TabIndex = 164
        Me.optMiesiac.Text = "Cykle miesięczne"
        Me.optMiesiac.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.optMiesiac.UseVisualStyleBackColor = False
        '
        'panPrezentacja
        '
        Me.panPrezentacja.BackColor = System.Drawing.Color.Transparent
        Me.panPrezentacja.Controls.Add(Me.optTabela)
        Me.panPrezentacja.Controls.Add(Me.optWykres)
        Me.panPrezentacja.ForeColor = System.Drawing.Color.White
        Me.panPrezentacja.Location = New System.Drawing.Point(1, 76)
        Me.panPrezentacja.Name = "panPrezentacja"
        Me.panPrezentacja.Size = New System.Drawing.Size(192, 30)
        Me.panPrezentacja.TabIndex = 169
        '
        'optTabela
        '
        Me.optTabela.Appearance = System.Windows.Forms.Appearance.Button
        Me.optTabela.BackColor = System.Drawing.SystemColors.Control
        Me.optTabela.Enabled = False
        Me.optTabela.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.optTabela.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optTabela.Location = New System.Drawing.Point(0, 0)
        Me.optTabela.Name = "optTabela"
        Me.optTabela.Size = New System.Drawing.Size(97, 30)
        Me.optTabela.TabIndex = 0
        Me.optTabela.Text = "Tabela"
        Me.optTabela.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.optTabela.UseVisualStyleBackColor = False
        '
        'optWykres
        '
        Me.optWykres.Appearance = System.Windows.Forms.Appearance.Button
        Me.optWykres.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.optWykres.Checked = True
        Me.optWykres.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.optWykres.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optWykres.Location = New System.Drawing.Point(95, 0)
        Me.optWykres.Name = "optWykres"
        Me.optWykres.Size = New System.Drawing.Size(97, 30)
        Me.optWykres.TabIndex = 1
        Me.optWykres.TabStop = True
        Me.optWykres.Text = "Wykres"
        Me.optWykres.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.optWykres.UseVisualStyleBackColor = False
        '
        'txtWłasny
        '
        Me.txtWłasny.AcceptsReturn = True
        Me.txtWłasny.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtWłasny.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtWłasny.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtWłasny.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtWłasny.Location = New System.Drawing.Point(296, 599)
        Me.txtWłasny.MaxLength = 25
        Me.txtWłasny.Name = "txtWłasny"
        Me.txtWłasny.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtWłasny.Size = New System.Drawing.Size(200, 32)
        Me.txtWłasny.TabIndex = 170
        Me.txtWłasny.Text = "własny"
        Me.txtWłasny.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtDni
        '
        Me.txtDni.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtDni.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtDni.Location = New System.Drawing.Point(611, 600)
        Me.txtDni.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me.txtDni.Name = "txtDni"
        Me.txtDni.Size = New System.Drawing.Size(56, 32)
        Me.txtDni.TabIndex = 171
        Me.txtDni.Tag = ""
        Me.txtDni.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblDni
        '
        Me.lblDni.BackColor = System.Drawing.Color.Transparent
        Me.lblDni.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDni.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblDni.ForeColor = System.Drawing.Color.White
        Me.lblDni.Location = New System.Drawing.Point(538, 606)
        Me.lblDni.Name = "lblDni"
        Me.lblDni.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDni.Size = New System.Drawing.Size(67, 17)
        Me.lblDni.TabIndex = 172
        Me.lblDni.Text = "ilość dni"
        '
        'panOkres
        '
        Me.panOkres.BackColor = System.Drawing.Color.Transparent
        Me.panOkres.Controls.Add(Me.optMiesiac)
        Me.panOkres.Controls.Add(Me.optRok)
        Me.panOkres.Controls.Add(Me.panPrezentacja)
        Me.panOkres.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.panOkres.Location = New System.Drawing.Point(775, 469)
        Me.panOkres.Name = "panOkres"
        Me.panOkres.Size = New System.Drawing.Size(193, 105)
        Me.panOkres.TabIndex = 165
        '
        'optRok
        '
        Me.optRok.Appearance = System.Windows.Forms.Appearance.Button
        Me.optRok.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.optRok.Checked = True
        Me.optRok.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.optRok.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optRok.Location = New System.Drawing.Point(0, 43)
        Me.optRok.Name = "optRok"
        Me.optRok.Size = New System.Drawing.Size(193, 34)
        Me.optRok.TabIndex = 173
        Me.optRok.TabStop = True
        Me.optRok.Text = "Biorytmy roczne"
        Me.optRok.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.optRok.UseVisualStyleBackColor = False
        '
        'frmBiorytmy
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.BackgroundImage = My.Resources.Resources.niebo3
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(990, 667)
        Me.Controls.Add(Me.txtDni)
        Me.Controls.Add(Me.panOkres)
        Me.Controls.Add(Me.lblDni)
        Me.Controls.Add(Me.txtWłasny)
        Me.Controls.Add(Me.cmdNowaOsoba)
        Me.Controls.Add(Me.fraBiorytmy)
        Me.Controls.Add(Me.lblCyklWłasny)
        Me.Controls.Add(Me.panData)
        Me.Controls.Add(Me.cmdWyjscie)
        Me.Controls.Add(Me.cmdWykreslBiorytmy)
        Me.Controls.Add(Me.cboSpisy)
        Me.Controls.Add(Me.lblSpis)
        Me.Controls.Add(Me.panPamiec)
        Me.Controls.Add(Me.txtOsoba2)
        Me.Controls.Add(Me.txtOsoba1)
        Me.Controls.Add(Me.fraDaneOsob)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmBiorytmy"
        Me.fraDaneOsob.ResumeLayout(False)
        Me.fraDaneOsob.PerformLayout()
        Me.panPamiec.ResumeLayout(False)
        Me.panData.ResumeLayout(False)
        Me.panData.PerformLayout()
        Me.fraBiorytmy.ResumeLayout(False)
        Me.panPrezentacja.ResumeLayout(False)
        CType(Me.txtDni, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panOkres.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
