Partial Class frmHorarna
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.cboHorarne = New System.Windows.Forms.ComboBox()
        Me.fraDaneOsob = New System.Windows.Forms.Panel()
        Me.chkRadix = New System.Windows.Forms.CheckBox()
        Me.Data = New System.Windows.Forms.DateTimePicker()
        Me.lblCzas_Miejsce = New System.Windows.Forms.Label()
        Me.txtPytanie = New System.Windows.Forms.TextBox()
        Me.cmdCzasZegarowy = New System.Windows.Forms.Button()
        Me.lblDomy = New System.Windows.Forms.Label()
        Me.lblPytanie = New System.Windows.Forms.Label()
        Me.lblCzas = New System.Windows.Forms.Label()
        Me.lblData = New System.Windows.Forms.Label()
        Me.Czas = New System.Windows.Forms.DateTimePicker()
        Me.DzienTygodnia = New System.Windows.Forms.DateTimePicker()
        Me.chkGMT = New System.Windows.Forms.CheckBox()
        Me.cboDomy = New System.Windows.Forms.ComboBox()
        Me.cmdWyjscie = New System.Windows.Forms.Button()
        Me.cmdNoweMiasto = New System.Windows.Forms.Button()
        Me.cmdUsunOsobe = New System.Windows.Forms.Button()
        Me.cmdZapiszOsobe = New System.Windows.Forms.Button()
        Me.cmdNowaOsoba = New System.Windows.Forms.Button()
        Me.cmdWykreslHoroskop = New System.Windows.Forms.Button()
        Me.fraMiasto = New System.Windows.Forms.GroupBox()
        Me.optZagraniczne = New System.Windows.Forms.RadioButton()
        Me.optPolskie = New System.Windows.Forms.RadioButton()
        Me.fraDaneMiast = New System.Windows.Forms.Panel()
        Me.txtCzasStrefowy = New System.Windows.Forms.Label()
        Me.txtTablica = New System.Windows.Forms.TextBox()
        Me.lblTablica = New System.Windows.Forms.Label()
        Me.lblSepSzerMinuty = New System.Windows.Forms.TextBox()
        Me.lblSepDlugMinuty = New System.Windows.Forms.TextBox()
        Me.lblSepDlugStopien = New System.Windows.Forms.TextBox()
        Me.lblSepSzerStopien = New System.Windows.Forms.TextBox()
        Me.txtSzerMinuty = New PoleLiczbowe()
        Me.txtDlugStopien = New PoleLiczbowe()
        Me.txtSzerStopien = New PoleLiczbowe()
        Me.txtDlugMinuty = New PoleLiczbowe()
        Me.txtStrefa = New System.Windows.Forms.TextBox()
        Me.txtNS = New System.Windows.Forms.TextBox()
        Me.txtWE = New System.Windows.Forms.TextBox()
        Me.txtPanstwo = New System.Windows.Forms.TextBox()
        Me.txtMiasto = New System.Windows.Forms.TextBox()
        Me.lblDlugGeogr = New System.Windows.Forms.Label()
        Me.lblPanstwo = New System.Windows.Forms.Label()
        Me.lblMiasto = New System.Windows.Forms.Label()
        Me.lblStrefa = New System.Windows.Forms.Label()
        Me.cboPanstwo = New System.Windows.Forms.ComboBox()
        Me.cmdInfo = New System.Windows.Forms.Button()
        Me.fraKomunikat = New System.Windows.Forms.GroupBox()
        Me.lblKomunikat = New System.Windows.Forms.Label()
        Me.lblKmunikat = New System.Windows.Forms.Label()
        Me.cboTown = New System.Windows.Forms.ComboBox()
        Me.cboTowns = New System.Windows.Forms.ComboBox()
        Me.cboMiasta = New System.Windows.Forms.ComboBox()
        Me.fraWładztwo = New System.Windows.Forms.GroupBox()
        Me.optWłasne = New System.Windows.Forms.RadioButton()
        Me.optPojedyncze = New System.Windows.Forms.RadioButton()
        Me.optPodwojne = New System.Windows.Forms.RadioButton()
        Me.optTradycyjne = New System.Windows.Forms.RadioButton()
        Me.cmdZapiszMiasto = New System.Windows.Forms.Button()
        Me.cmdUsunMiasto = New System.Windows.Forms.Button()
        Me.fraDaneOsob.SuspendLayout()
        Me.fraMiasto.SuspendLayout()
        Me.fraDaneMiast.SuspendLayout()
        CType(Me.txtSzerMinuty, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDlugStopien, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSzerStopien, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDlugMinuty, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fraKomunikat.SuspendLayout()
        Me.fraWładztwo.SuspendLayout()
        Me.SuspendLayout()
        '
        'cboHorarne
        '
        Me.cboHorarne.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.cboHorarne.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboHorarne.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cboHorarne.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboHorarne.Location = New System.Drawing.Point(12, 22)
        Me.cboHorarne.Name = "cboHorarne"
        Me.cboHorarne.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboHorarne.Size = New System.Drawing.Size(745, 30)
        Me.cboHorarne.Sorted = True
        Me.cboHorarne.TabIndex = 6
        Me.cboHorarne.Text = " spis horoskopów horarnych według czasu zadania pytania"
        '
        'fraDaneOsob
        '
        Me.fraDaneOsob.BackColor = System.Drawing.Color.Transparent
        Me.fraDaneOsob.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.fraDaneOsob.Controls.Add(Me.chkRadix)
        Me.fraDaneOsob.Controls.Add(Me.Data)
        Me.fraDaneOsob.Controls.Add(Me.lblCzas_Miejsce)
        Me.fraDaneOsob.Controls.Add(Me.txtPytanie)
        Me.fraDaneOsob.Controls.Add(Me.cmdCzasZegarowy)
        Me.fraDaneOsob.Controls.Add(Me.lblDomy)
        Me.fraDaneOsob.Controls.Add(Me.lblPytanie)
        Me.fraDaneOsob.Controls.Add(Me.lblCzas)
        Me.fraDaneOsob.Controls.Add(Me.lblData)
        Me.fraDaneOsob.Controls.Add(Me.Czas)
        Me.fraDaneOsob.Controls.Add(Me.DzienTygodnia)
        Me.fraDaneOsob.Cursor = System.Windows.Forms.Cursors.Default
        Me.fraDaneOsob.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.fraDaneOsob.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraDaneOsob.Location = New System.Drawing.Point(12, 65)
        Me.fraDaneOsob.Name = "fraDaneOsob"
        Me.fraDaneOsob.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraDaneOsob.Size = New System.Drawing.Size(742, 187)
        Me.fraDaneOsob.TabIndex = 87
        '
        'chkRadix
        '
        Me.chkRadix.BackColor = System.Drawing.Color.Transparent
        Me.chkRadix.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkRadix.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.chkRadix.ForeColor = System.Drawing.Color.White
        Me.chkRadix.Location = New System.Drawing.Point(4, 52)
        Me.chkRadix.Name = "chkRadix"
        Me.chkRadix.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkRadix.Size = New System.Drawing.Size(229, 22)
        Me.chkRadix.TabIndex = 105
        Me.chkRadix.TabStop = False
        Me.chkRadix.Text = "horoskop horarny jako radix"
        Me.chkRadix.UseVisualStyleBackColor = False
        Me.chkRadix.Visible = False
        '
        'Data
        '
        Me.Data.CalendarFont = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Data.CalendarMonthBackground = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Data.CalendarTitleBackColor = System.Drawing.Color.White
        Me.Data.CustomFormat = " dd.MM.yyyy"
        Me.Data.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Data.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.Data.Location = New System.Drawing.Point(281, 122)
        Me.Data.Name = "Data"
        Me.Data.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Data.ShowUpDown = True
        Me.Data.Size = New System.Drawing.Size(144, 32)
        Me.Data.TabIndex = 1
        Me.Data.Value = New Date(2012, 12, 10, 0, 0, 0, 0)
        '
        'lblCzas_Miejsce
        '
        Me.lblCzas_Miejsce.BackColor = System.Drawing.Color.Transparent
        Me.lblCzas_Miejsce.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCzas_Miejsce.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblCzas_Miejsce.ForeColor = System.Drawing.Color.White
        Me.lblCzas_Miejsce.Location = New System.Drawing.Point(4, 87)
        Me.lblCzas_Miejsce.Name = "lblCzas_Miejsce"
        Me.lblCzas_Miejsce.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCzas_Miejsce.Size = New System.Drawing.Size(233, 22)
        Me.lblCzas_Miejsce.TabIndex = 102
        Me.lblCzas_Miejsce.Text = "czas i miejsce zadanego pytania :"
        '
        'txtPytanie
        '
        Me.txtPytanie.AcceptsReturn = True
        Me.txtPytanie.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtPytanie.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPytanie.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtPytanie.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPytanie.Location = New System.Drawing.Point(281, 15)
        Me.txtPytanie.MaxLength = 100
        Me.txtPytanie.Multiline = True
        Me.txtPytanie.Name = "txtPytanie"
        Me.txtPytanie.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPytanie.Size = New System.Drawing.Size(461, 95)
        Me.txtPytanie.TabIndex = 0
        '
        'cmdCzasZegarowy
        '
        Me.cmdCzasZegarowy.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCzasZegarowy.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCzasZegarowy.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdCzasZegarowy.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cmdCzasZegarowy.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCzasZegarowy.Location = New System.Drawing.Point(192, 155)
        Me.cmdCzasZegarowy.Name = "cmdCzasZegarowy"
        Me.cmdCzasZegarowy.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCzasZegarowy.Size = New System.Drawing.Size(83, 32)
        Me.cmdCzasZegarowy.TabIndex = 51
        Me.cmdCzasZegarowy.TabStop = False
        Me.cmdCzasZegarowy.Text = "komputera"
        Me.cmdCzasZegarowy.UseVisualStyleBackColor = False
        '
        'lblDomy
        '
        Me.lblDomy.BackColor = System.Drawing.Color.Transparent
        Me.lblDomy.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDomy.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblDomy.ForeColor = System.Drawing.Color.White
        Me.lblDomy.Location = New System.Drawing.Point(446, 156)
        Me.lblDomy.Name = "lblDomy"
        Me.lblDomy.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDomy.Size = New System.Drawing.Size(115, 17)
        Me.lblDomy.TabIndex = 63
        Me.lblDomy.Text = "system domów"
        Me.lblDomy.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblPytanie
        '
        Me.lblPytanie.BackColor = System.Drawing.Color.Transparent
        Me.lblPytanie.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPytanie.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblPytanie.ForeColor = System.Drawing.Color.White
        Me.lblPytanie.Location = New System.Drawing.Point(4, 17)
        Me.lblPytanie.Name = "lblPytanie"
        Me.lblPytanie.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPytanie.Size = New System.Drawing.Size(237, 26)
        Me.lblPytanie.TabIndex = 54
        Me.lblPytanie.Text = "treść zadanego pytania horarnego :"
        '
        'lblCzas
        '
        Me.lblCzas.BackColor = System.Drawing.Color.Transparent
        Me.lblCzas.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCzas.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblCzas.ForeColor = System.Drawing.Color.White
        Me.lblCzas.Location = New System.Drawing.Point(4, 157)
        Me.lblCzas.Name = "lblCzas"
        Me.lblCzas.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCzas.Size = New System.Drawing.Size(124, 22)
        Me.lblCzas.TabIndex = 37
        Me.lblCzas.Text = "czas rzeczywisty"
        '
        'lblData
        '
        Me.lblData.BackColor = System.Drawing.Color.Transparent
        Me.lblData.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblData.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblData.ForeColor = System.Drawing.Color.White
        Me.lblData.Location = New System.Drawing.Point(4, 122)
        Me.lblData.Name = "lblData"
        Me.lblData.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblData.Size = New System.Drawing.Size(154, 22)
        Me.lblData.TabIndex = 36
        Me.lblData.Text = "data gregoriańska"
        '
        'Czas
        '
        Me.Czas.CalendarFont = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Czas.Checked = False
        Me.Czas.CustomFormat = " HH:mm"
        Me.Czas.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Czas.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.Czas.Location = New System.Drawing.Point(281, 157)
        Me.Czas.Name = "Czas"
        Me.Czas.ShowUpDown = True
        Me.Czas.Size = New System.Drawing.Size(88, 32)
        Me.Czas.TabIndex = 2
        Me.Czas.Value = New Date(2012, 12, 6, 18, 6, 28, 0)
        '
        'DzienTygodnia
        '
        Me.DzienTygodnia.CalendarFont = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.DzienTygodnia.CalendarMonthBackground = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.DzienTygodnia.CalendarTitleBackColor = System.Drawing.Color.White
        Me.DzienTygodnia.CustomFormat = "    dddd"
        Me.DzienTygodnia.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.DzienTygodnia.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DzienTygodnia.Location = New System.Drawing.Point(567, 116)
        Me.DzienTygodnia.Name = "DzienTygodnia"
        Me.DzienTygodnia.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.DzienTygodnia.Size = New System.Drawing.Size(178, 32)
        Me.DzienTygodnia.TabIndex = 90
        Me.DzienTygodnia.TabStop = False
        Me.DzienTygodnia.Value = New Date(2012, 12, 10, 0, 0, 0, 0)
        '
        'chkGMT
        '
        Me.chkGMT.BackColor = System.Drawing.Color.Transparent
        Me.chkGMT.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkGMT.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.chkGMT.ForeColor = System.Drawing.Color.White
        Me.chkGMT.Location = New System.Drawing.Point(152, 103)
        Me.chkGMT.Name = "chkGMT"
        Me.chkGMT.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkGMT.Size = New System.Drawing.Size(68, 22)
        Me.chkGMT.TabIndex = 104
        Me.chkGMT.TabStop = False
        Me.chkGMT.Text = "GMT"
        Me.chkGMT.UseVisualStyleBackColor = False
        '
        'cboDomy
        '
        Me.cboDomy.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.cboDomy.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboDomy.Font = New System.Drawing.Font("Arial", 12.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cboDomy.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboDomy.Items.AddRange(New Object() {"Alcabitius", "Całoznakowe", "Campanus", "Koch", "Placidus", "Porfiriusz", "Regiomontanus", "Równe od Asc", "Równe od MC", "Topocentryczne"})
        Me.cboDomy.Location = New System.Drawing.Point(579, 216)
        Me.cboDomy.Margin = New System.Windows.Forms.Padding(3, 0, 3, 0)
        Me.cboDomy.Name = "cboDomy"
        Me.cboDomy.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboDomy.Size = New System.Drawing.Size(175, 27)
        Me.cboDomy.Sorted = True
        Me.cboDomy.TabIndex = 77
        Me.cboDomy.TabStop = False
        '
        'cmdWyjscie
        '
        Me.cmdWyjscie.BackColor = System.Drawing.SystemColors.Control
        Me.cmdWyjscie.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdWyjscie.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdWyjscie.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdWyjscie.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cmdWyjscie.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdWyjscie.Location = New System.Drawing.Point(772, 621)
        Me.cmdWyjscie.Name = "cmdWyjscie"
        Me.cmdWyjscie.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdWyjscie.Size = New System.Drawing.Size(197, 34)
        Me.cmdWyjscie.TabIndex = 123
        Me.cmdWyjscie.TabStop = False
        Me.cmdWyjscie.Text = "Powróć do Menu"
        Me.cmdWyjscie.UseVisualStyleBackColor = False
        '
        'cmdNoweMiasto
        '
        Me.cmdNoweMiasto.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cmdNoweMiasto.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdNoweMiasto.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cmdNoweMiasto.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdNoweMiasto.Location = New System.Drawing.Point(772, 263)
        Me.cmdNoweMiasto.Name = "cmdNoweMiasto"
        Me.cmdNoweMiasto.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdNoweMiasto.Size = New System.Drawing.Size(197, 34)
        Me.cmdNoweMiasto.TabIndex = 120
        Me.cmdNoweMiasto.TabStop = False
        Me.cmdNoweMiasto.Text = "Nowa Miejscowość"
        Me.cmdNoweMiasto.UseVisualStyleBackColor = False
        '
        'cmdUsunOsobe
        '
        Me.cmdUsunOsobe.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.cmdUsunOsobe.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdUsunOsobe.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cmdUsunOsobe.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdUsunOsobe.Location = New System.Drawing.Point(772, 174)
        Me.cmdUsunOsobe.Name = "cmdUsunOsobe"
        Me.cmdUsunOsobe.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdUsunOsobe.Size = New System.Drawing.Size(197, 34)
        Me.cmdUsunOsobe.TabIndex = 119
        Me.cmdUsunOsobe.TabStop = False
        Me.cmdUsunOsobe.Text = "Usuń Dane"
        Me.cmdUsunOsobe.UseVisualStyleBackColor = False
        '
        'cmdZapiszOsobe
        '
        Me.cmdZapiszOsobe.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.cmdZapiszOsobe.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdZapiszOsobe.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cmdZapiszOsobe.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdZapiszOsobe.Location = New System.Drawing.Point(772, 134)
        Me.cmdZapiszOsobe.Name = "cmdZapiszOsobe"
        Me.cmdZapiszOsobe.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdZapiszOsobe.Size = New System.Drawing.Size(197, 34)
        Me.cmdZapiszOsobe.TabIndex = 118
        Me.cmdZapiszOsobe.TabStop = False
        Me.cmdZapiszOsobe.Text = "Zapisz Dane"
        Me.cmdZapiszOsobe.UseVisualStyleBackColor = False
        '
        'cmdNowaOsoba
        '
        Me.cmdNowaOsoba.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.cmdNowaOsoba.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdNowaOsoba.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cmdNowaOsoba.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdNowaOsoba.Location = New System.Drawing.Point(772, 94)
        Me.cmdNowaOsoba.Name = "cmdNowaOsoba"
        Me.cmdNowaOsoba.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdNowaOsoba.Size = New System.Drawing.Size(197, 34)
        Me.cmdNowaOsoba.TabIndex = 117
        Me.cmdNowaOsoba.TabStop = False
        Me.cmdNowaOsoba.Text = "Nowe Dane"
        Me.cmdNowaOsoba.UseVisualStyleBackColor = False
        '
        'cmdWykreslHoroskop
        '
        Me.cmdWykreslHoroskop.BackColor = System.Drawing.SystemColors.Control
        Me.cmdWykreslHoroskop.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdWykreslHoroskop.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdWykreslHoroskop.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cmdWykreslHoroskop.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdWykreslHoroskop.Location = New System.Drawing.Point(772, 20)
        Me.cmdWykreslHoroskop.Name = "cmdWykreslHoroskop"
        Me.cmdWykreslHoroskop.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdWykreslHoroskop.Size = New System.Drawing.Size(197, 34)
        Me.cmdWykreslHoroskop.TabIndex = 126
        Me.cmdWykreslHoroskop.Text = "Wykreśl Horoskop"
        Me.cmdWykreslHoroskop.UseVisualStyleBackColor = False
        '
        'fraMiasto
        '
        Me.fraMiasto.BackColor = System.Drawing.SystemColors.Control
        Me.fraMiasto.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.fraMiasto.Controls.Add(Me.optZagraniczne)
        Me.fraMiasto.Controls.Add(Me.optPolskie)
        Me.fraMiasto.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraMiasto.Location = New System.Drawing.Point(772, 465)
        Me.fraMiasto.Name = "fraMiasto"
        Me.fraMiasto.Padding = New System.Windows.Forms.Padding(0)
        Me.fraMiasto.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraMiasto.Size = New System.Drawing.Size(197, 65)
        Me.fraMiasto.TabIndex = 127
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
        Me.optPolskie.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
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
        'fraDaneMiast
        '
        Me.fraDaneMiast.BackColor = System.Drawing.Color.Transparent
        Me.fraDaneMiast.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.fraDaneMiast.Controls.Add(Me.txtCzasStrefowy)
        Me.fraDaneMiast.Controls.Add(Me.txtTablica)
        Me.fraDaneMiast.Controls.Add(Me.lblTablica)
        Me.fraDaneMiast.Controls.Add(Me.lblSepSzerMinuty)
        Me.fraDaneMiast.Controls.Add(Me.lblSepDlugMinuty)
        Me.fraDaneMiast.Controls.Add(Me.lblSepDlugStopien)
        Me.fraDaneMiast.Controls.Add(Me.chkGMT)
        Me.fraDaneMiast.Controls.Add(Me.lblSepSzerStopien)
        Me.fraDaneMiast.Controls.Add(Me.txtSzerMinuty)
        Me.fraDaneMiast.Controls.Add(Me.txtDlugStopien)
        Me.fraDaneMiast.Controls.Add(Me.txtSzerStopien)
        Me.fraDaneMiast.Controls.Add(Me.txtDlugMinuty)
        Me.fraDaneMiast.Controls.Add(Me.txtStrefa)
        Me.fraDaneMiast.Controls.Add(Me.txtNS)
        Me.fraDaneMiast.Controls.Add(Me.txtWE)
        Me.fraDaneMiast.Controls.Add(Me.txtPanstwo)
        Me.fraDaneMiast.Controls.Add(Me.txtMiasto)
        Me.fraDaneMiast.Controls.Add(Me.lblDlugGeogr)
        Me.fraDaneMiast.Controls.Add(Me.lblPanstwo)
        Me.fraDaneMiast.Controls.Add(Me.lblMiasto)
        Me.fraDaneMiast.Controls.Add(Me.lblStrefa)
        Me.fraDaneMiast.Controls.Add(Me.cboPanstwo)
        Me.fraDaneMiast.Controls.Add(Me.cmdInfo)
        Me.fraDaneMiast.Controls.Add(Me.fraKomunikat)
        Me.fraDaneMiast.Cursor = System.Windows.Forms.Cursors.Default
        Me.fraDaneMiast.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.fraDaneMiast.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraDaneMiast.Location = New System.Drawing.Point(12, 263)
        Me.fraDaneMiast.Name = "fraDaneMiast"
        Me.fraDaneMiast.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraDaneMiast.Size = New System.Drawing.Size(745, 200)
        Me.fraDaneMiast.TabIndex = 125
        '
        'txtCzasStrefowy
        '
        Me.txtCzasStrefowy.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtCzasStrefowy.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtCzasStrefowy.Cursor = System.Windows.Forms.Cursors.Default
        Me.txtCzasStrefowy.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtCzasStrefowy.ForeColor = System.Drawing.SystemColors.ControlText
        Me.txtCzasStrefowy.Location = New System.Drawing.Point(358, 99)
        Me.txtCzasStrefowy.Name = "txtCzasStrefowy"
        Me.txtCzasStrefowy.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCzasStrefowy.Size = New System.Drawing.Size(384, 32)
        Me.txtCzasStrefowy.TabIndex = 14
        Me.txtCzasStrefowy.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'txtTablica
        '
        Me.txtTablica.AcceptsReturn = True
        Me.txtTablica.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtTablica.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtTablica.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtTablica.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTablica.Location = New System.Drawing.Point(281, 132)
        Me.txtTablica.MaxLength = 6
        Me.txtTablica.Name = "txtTablica"
        Me.txtTablica.ReadOnly = True
        Me.txtTablica.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtTablica.Size = New System.Drawing.Size(76, 32)
        Me.txtTablica.TabIndex = 133
        Me.txtTablica.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblTablica
        '
        Me.lblTablica.BackColor = System.Drawing.Color.Transparent
        Me.lblTablica.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTablica.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblTablica.ForeColor = System.Drawing.Color.White
        Me.lblTablica.Location = New System.Drawing.Point(5, 138)
        Me.lblTablica.Name = "lblTablica"
        Me.lblTablica.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTablica.Size = New System.Drawing.Size(181, 21)
        Me.lblTablica.TabIndex = 132
        Me.lblTablica.Text = "tablica stref czasowych"
        '
        'lblSepSzerMinuty
        '
        Me.lblSepSzerMinuty.AcceptsReturn = True
        Me.lblSepSzerMinuty.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblSepSzerMinuty.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.lblSepSzerMinuty.Font = New System.Drawing.Font("Arial", 15.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblSepSzerMinuty.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblSepSzerMinuty.Location = New System.Drawing.Point(688, 66)
        Me.lblSepSzerMinuty.MaxLength = 1
        Me.lblSepSzerMinuty.Name = "lblSepSzerMinuty"
        Me.lblSepSzerMinuty.ReadOnly = True
        Me.lblSepSzerMinuty.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSepSzerMinuty.Size = New System.Drawing.Size(16, 32)
        Me.lblSepSzerMinuty.TabIndex = 131
        Me.lblSepSzerMinuty.TabStop = False
        Me.lblSepSzerMinuty.Text = "'"
        '
        'lblSepDlugMinuty
        '
        Me.lblSepDlugMinuty.AcceptsReturn = True
        Me.lblSepDlugMinuty.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblSepDlugMinuty.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.lblSepDlugMinuty.Font = New System.Drawing.Font("Arial", 15.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblSepDlugMinuty.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblSepDlugMinuty.Location = New System.Drawing.Point(433, 66)
        Me.lblSepDlugMinuty.MaxLength = 1
        Me.lblSepDlugMinuty.Name = "lblSepDlugMinuty"
        Me.lblSepDlugMinuty.ReadOnly = True
        Me.lblSepDlugMinuty.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSepDlugMinuty.Size = New System.Drawing.Size(16, 32)
        Me.lblSepDlugMinuty.TabIndex = 130
        Me.lblSepDlugMinuty.TabStop = False
        Me.lblSepDlugMinuty.Text = "'"
        '
        'lblSepDlugStopien
        '
        Me.lblSepDlugStopien.AcceptsReturn = True
        Me.lblSepDlugStopien.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblSepDlugStopien.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.lblSepDlugStopien.Font = New System.Drawing.Font("Arial Narrow", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblSepDlugStopien.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblSepDlugStopien.Location = New System.Drawing.Point(357, 66)
        Me.lblSepDlugStopien.MaxLength = 1
        Me.lblSepDlugStopien.Name = "lblSepDlugStopien"
        Me.lblSepDlugStopien.ReadOnly = True
        Me.lblSepDlugStopien.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSepDlugStopien.Size = New System.Drawing.Size(16, 32)
        Me.lblSepDlugStopien.TabIndex = 103
        Me.lblSepDlugStopien.TabStop = False
        Me.lblSepDlugStopien.Text = "°"
        Me.lblSepDlugStopien.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblSepSzerStopien
        '
        Me.lblSepSzerStopien.AcceptsReturn = True
        Me.lblSepSzerStopien.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblSepSzerStopien.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.lblSepSzerStopien.Font = New System.Drawing.Font("Arial Narrow", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblSepSzerStopien.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblSepSzerStopien.Location = New System.Drawing.Point(622, 66)
        Me.lblSepSzerStopien.MaxLength = 1
        Me.lblSepSzerStopien.Name = "lblSepSzerStopien"
        Me.lblSepSzerStopien.ReadOnly = True
        Me.lblSepSzerStopien.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSepSzerStopien.Size = New System.Drawing.Size(16, 32)
        Me.lblSepSzerStopien.TabIndex = 102
        Me.lblSepSzerStopien.TabStop = False
        Me.lblSepSzerStopien.Text = "°"
        Me.lblSepSzerStopien.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtSzerMinuty
        '
        Me.txtSzerMinuty.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtSzerMinuty.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtSzerMinuty.Location = New System.Drawing.Point(628, 66)
        Me.txtSzerMinuty.Maximum = New Decimal(New Integer() {59, 0, 0, 0})
        Me.txtSzerMinuty.Name = "txtSzerMinuty"
        Me.txtSzerMinuty.Size = New System.Drawing.Size(60, 32)
        Me.txtSzerMinuty.TabIndex = 6
        Me.txtSzerMinuty.Tag = ""
        Me.txtSzerMinuty.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtDlugStopien
        '
        Me.txtDlugStopien.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtDlugStopien.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtDlugStopien.Location = New System.Drawing.Point(281, 66)
        Me.txtDlugStopien.Maximum = New Decimal(New Integer() {180, 0, 0, 0})
        Me.txtDlugStopien.Name = "txtDlugStopien"
        Me.txtDlugStopien.Size = New System.Drawing.Size(76, 32)
        Me.txtDlugStopien.TabIndex = 2
        Me.txtDlugStopien.Tag = ""
        Me.txtDlugStopien.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtSzerStopien
        '
        Me.txtSzerStopien.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtSzerStopien.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtSzerStopien.Location = New System.Drawing.Point(562, 66)
        Me.txtSzerStopien.Maximum = New Decimal(New Integer() {89, 0, 0, 0})
        Me.txtSzerStopien.Name = "txtSzerStopien"
        Me.txtSzerStopien.Size = New System.Drawing.Size(60, 32)
        Me.txtSzerStopien.TabIndex = 5
        Me.txtSzerStopien.Tag = ""
        Me.txtSzerStopien.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtDlugMinuty
        '
        Me.txtDlugMinuty.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtDlugMinuty.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtDlugMinuty.Location = New System.Drawing.Point(373, 66)
        Me.txtDlugMinuty.Maximum = New Decimal(New Integer() {59, 0, 0, 0})
        Me.txtDlugMinuty.Name = "txtDlugMinuty"
        Me.txtDlugMinuty.Size = New System.Drawing.Size(60, 32)
        Me.txtDlugMinuty.TabIndex = 3
        Me.txtDlugMinuty.Tag = ""
        Me.txtDlugMinuty.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtStrefa
        '
        Me.txtStrefa.AcceptsReturn = True
        Me.txtStrefa.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtStrefa.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtStrefa.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtStrefa.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtStrefa.Location = New System.Drawing.Point(281, 99)
        Me.txtStrefa.MaxLength = 6
        Me.txtStrefa.Name = "txtStrefa"
        Me.txtStrefa.ReadOnly = True
        Me.txtStrefa.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtStrefa.Size = New System.Drawing.Size(75, 32)
        Me.txtStrefa.TabIndex = 8
        Me.txtStrefa.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtNS
        '
        Me.txtNS.AcceptsReturn = True
        Me.txtNS.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtNS.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtNS.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtNS.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtNS.Location = New System.Drawing.Point(704, 66)
        Me.txtNS.MaxLength = 1
        Me.txtNS.Multiline = True
        Me.txtNS.Name = "txtNS"
        Me.txtNS.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtNS.Size = New System.Drawing.Size(38, 32)
        Me.txtNS.TabIndex = 7
        Me.txtNS.Text = "N"
        Me.txtNS.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtWE
        '
        Me.txtWE.AcceptsReturn = True
        Me.txtWE.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtWE.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtWE.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtWE.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtWE.Location = New System.Drawing.Point(449, 66)
        Me.txtWE.MaxLength = 1
        Me.txtWE.Multiline = True
        Me.txtWE.Name = "txtWE"
        Me.txtWE.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtWE.Size = New System.Drawing.Size(38, 32)
        Me.txtWE.TabIndex = 4
        Me.txtWE.Text = "E"
        Me.txtWE.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtPanstwo
        '
        Me.txtPanstwo.AcceptsReturn = True
        Me.txtPanstwo.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtPanstwo.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPanstwo.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtPanstwo.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPanstwo.Location = New System.Drawing.Point(281, 33)
        Me.txtPanstwo.MaxLength = 24
        Me.txtPanstwo.Name = "txtPanstwo"
        Me.txtPanstwo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPanstwo.Size = New System.Drawing.Size(461, 32)
        Me.txtPanstwo.TabIndex = 1
        Me.txtPanstwo.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtMiasto
        '
        Me.txtMiasto.AcceptsReturn = True
        Me.txtMiasto.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtMiasto.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtMiasto.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtMiasto.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtMiasto.Location = New System.Drawing.Point(281, 0)
        Me.txtMiasto.MaxLength = 24
        Me.txtMiasto.Name = "txtMiasto"
        Me.txtMiasto.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtMiasto.Size = New System.Drawing.Size(461, 32)
        Me.txtMiasto.TabIndex = 0
        Me.txtMiasto.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblDlugGeogr
        '
        Me.lblDlugGeogr.BackColor = System.Drawing.Color.Transparent
        Me.lblDlugGeogr.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDlugGeogr.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblDlugGeogr.ForeColor = System.Drawing.Color.White
        Me.lblDlugGeogr.Location = New System.Drawing.Point(4, 72)
        Me.lblDlugGeogr.Name = "lblDlugGeogr"
        Me.lblDlugGeogr.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDlugGeogr.Size = New System.Drawing.Size(190, 18)
        Me.lblDlugGeogr.TabIndex = 53
        Me.lblDlugGeogr.Text = "dług.g.(E/W)  szer.g.(N/S)" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'lblPanstwo
        '
        Me.lblPanstwo.BackColor = System.Drawing.Color.Transparent
        Me.lblPanstwo.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPanstwo.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblPanstwo.ForeColor = System.Drawing.Color.White
        Me.lblPanstwo.Location = New System.Drawing.Point(4, 39)
        Me.lblPanstwo.Name = "lblPanstwo"
        Me.lblPanstwo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPanstwo.Size = New System.Drawing.Size(72, 28)
        Me.lblPanstwo.TabIndex = 32
        Me.lblPanstwo.Text = "państwo"
        '
        'lblMiasto
        '
        Me.lblMiasto.BackColor = System.Drawing.Color.Transparent
        Me.lblMiasto.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblMiasto.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblMiasto.ForeColor = System.Drawing.Color.White
        Me.lblMiasto.Location = New System.Drawing.Point(4, 6)
        Me.lblMiasto.Name = "lblMiasto"
        Me.lblMiasto.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblMiasto.Size = New System.Drawing.Size(104, 26)
        Me.lblMiasto.TabIndex = 34
        Me.lblMiasto.Text = "miejscowość"
        '
        'lblStrefa
        '
        Me.lblStrefa.BackColor = System.Drawing.Color.Transparent
        Me.lblStrefa.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblStrefa.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblStrefa.ForeColor = System.Drawing.Color.White
        Me.lblStrefa.Location = New System.Drawing.Point(4, 105)
        Me.lblStrefa.Name = "lblStrefa"
        Me.lblStrefa.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblStrefa.Size = New System.Drawing.Size(114, 21)
        Me.lblStrefa.TabIndex = 56
        Me.lblStrefa.Text = "strefa czasowa"
        '
        'cboPanstwo
        '
        Me.cboPanstwo.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cboPanstwo.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboPanstwo.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cboPanstwo.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboPanstwo.Items.AddRange(New Object() {"Afghanistan", "Aland Islands", "Albania", "Algeria", "Andorra", "Angola", "Antiqua and Barbuda", "Argentina", "Armenia", "Australia", "Austria", "Azerbaijan", "Bahamas", "Bahrain", "Bangladesh", "Barbados", "Belarus", "Belgium", "Belize", "Benin", "Bermuda", "Bhutan", "Bolivia", "Bosnia i Herzegovina", "Botswana", "Brazil", "Brunei", "Bulgaria", "Burkina Faso", "Burundi", "Cambodia", "Cameroon", "Canada AB - Alberta", "Canada BC - British Columbia", "Canada MB - Manitoba", "Canada NB - New Brunswick", "Canada NL - Newfoundland and Labrador", "Canada NS - Nova Scotia", "Canada NT - Northwest Territories", "Canada NU - Nunavut", "Canada ON - Ontario", "Canada PE - Prince Edward Island", "Canada QC - Quebec", "Canada SK - Saskatchewan", "Canada YT - Yukon", "Cape Verde", "Central African Republic", "Chad", "Chile", "China", "Colombia", "Comoros", "Congo", "Congo Democratic Repub.", "Costa Rica", "Croatia", "Cuba", "Cyprus", "Czechia", "Denmark", "Djibouti", "Dominica", "Dominican Republic", "East Timor", "Ecuador", "Egypt", "El Salvador", "England", "Equatorial Guinea", "Eritrea", "Estonia", "Eswatini", "Ethiopia", "Falkland Islands", "Faroe Islands", "Fiji", "Finland", "France", "French Guiana", "French Polynesia", "Gabon", "Gamnbnia", "Georgia", "Germany", "Ghana", "Gibraltar", "Greece", "Greenland", "Grenada", "Guam", "Guatemala", "Guernesey", "Guinea", "Guinea-Bissau", "Guyana", "Haiti", "Honduras", "Hungary", "Iceland", "India", "Indonesia", "Iran", "Iraq", "Ireland", "Ireland Nothern", "Isla of Man", "Israel", "Italy", "Ivory Coast", "Jamaica", "Japan", "Jersey", "Jordan", "Kazakhstan", "Kenya", "Kiribati", "Kosovo", "Kuwait", "Kyrgyzstan", "Laos", "Latvia", "Lebanon", "Lesotho", "Liberia", "Libya", "Liechtenstein", "Lithuania", "Luxembourg", "Macau", "Macedonia", "Madagascar", "Malawi", "Malaysia", "Maldives", "Mali", "Malta", "Marshall Islands", "Martinique", "Mauritania", "Mauritius", "Mazambique", "Mexico", "Micronesia", "Moldova", "Monaco", "Montenegro", "Morocco", "Myanmar (Burma)", "Namibia", "Nauru", "Nepal", "Netherlands", "Netherlands Antiles", "New Zeland", "Nicaragua", "Niger", "Niue", "Norfolk Island", "Norway", "Oman", "Pakistan", "Palau", "Panama", "Papua New Guinea", "Paraguay", "Peru", "Philippines", "Portugal", "Puerto Rico", "Qatar", "Reunion", "Romania", "Russia", "Rwanda", "Salomon Islands", "Samoa", "San Marino", "Sao Tome and Principe", "Scotland", "Senegal", "Serbia", "Seyshelles", "Sierra Leone", "Singapore", "Slovakia", "Slovenia", "Somalia", "South Africa", "South Arabia", "South Sudan", "Spain", "Sri Lanka", "St. Kitts and Nevis", "St. Lucia", "St. Vincent", "Sudan", "Suriname", "Sweden", "Switzerland", "Syria", "Taiwan", "Tajikistan", "Tanzania", "Thailand", "Togo", "Tonga", "Trinidad and Tobago", "Tunisia", "Turkey", "Turkmenistan", "Tuvalu", "Uganda", "Ukraine", "United Arab Emirates", "Uruguay", "USA AK - Alaska", "USA AL - Alabama", "USA AR - Arkansas", "USA AZ - Arizona", "USA CA - California", "USA CO - Colorado", "USA CT - Connecticut", "USA DC - District of Columbia", "USA DE - Delaware", "USA FL - Florida", "USA GA - Georgia", "USA HI - Hawaii", "USA IA - Iowa", "USA ID - Idaho", "USA IL - Illinois", "USA IN - Indiana", "USA KS - Kansas", "USA KY - Kentucky", "USA LA - Louisiana", "USA MA - Massachusetts", "USA MD - Maryland", "USA ME - Maine", "USA MI - Michigan", "USA MN - Minnesota", "USA MO - Missouri", "USA NC - North Carolina", "USA ND - North Dakota", "USA NE - Nebraska", "USA NH - New Hampshire", "USA NJ - New Jersey", "USA NM - New Mexico", "USA NV - Nevada", "USA NY - New York", "USA OH - Ohio", "USA OK - Oklahoma", "USA OR -Oregon", "USA pa - Pennsylvania", "USA RI - Rhode Island", "USA SC - South Carolina", "USA SD - South Dakota", "USA TN - Tennessee", "USA TX - Texas", "USA UT - Utah", "USA VA - Virginia", "USA VT - Vermont", "USA WA - Washington", "USA WI - Winconsin", "USA WV - West Virginia", "USA WY - Wyoming", "Uzbekistan", "Vanuatu", "Vatican", "Venezuela", "Vietnam", "Wales", "Western Sahara", "Yemen", "Zambia", "Zimbabwe"})
        Me.cboPanstwo.Location = New System.Drawing.Point(281, 33)
        Me.cboPanstwo.Name = "cboPanstwo"
        Me.cboPanstwo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboPanstwo.Size = New System.Drawing.Size(462, 32)
        Me.cboPanstwo.Sorted = True
        Me.cboPanstwo.TabIndex = 178
        Me.cboPanstwo.TabStop = False
        Me.cboPanstwo.Text = " alfabetyczny spis państw zagranicznych"
        '
        'cmdInfo
        '
        Me.cmdInfo.BackColor = System.Drawing.Color.PaleGreen
        Me.cmdInfo.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdInfo.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdInfo.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cmdInfo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdInfo.Location = New System.Drawing.Point(358, 132)
        Me.cmdInfo.Name = "cmdInfo"
        Me.cmdInfo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdInfo.Size = New System.Drawing.Size(384, 32)
        Me.cmdInfo.TabIndex = 173
        Me.cmdInfo.TabStop = False
        Me.cmdInfo.Text = "Sprawdź tablicę stref po korekcie danych"
        Me.cmdInfo.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmdInfo.UseVisualStyleBackColor = False
        Me.cmdInfo.Visible = False
        '
        'fraKomunikat
        '
        Me.fraKomunikat.BackColor = System.Drawing.Color.Transparent
        Me.fraKomunikat.Controls.Add(Me.lblKomunikat)
        Me.fraKomunikat.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.fraKomunikat.ForeColor = System.Drawing.Color.White
        Me.fraKomunikat.Location = New System.Drawing.Point(359, 124)
        Me.fraKomunikat.Name = "fraKomunikat"
        Me.fraKomunikat.Size = New System.Drawing.Size(383, 40)
        Me.fraKomunikat.TabIndex = 177
        Me.fraKomunikat.TabStop = False
        Me.fraKomunikat.Visible = False
        '
        'lblKomunikat
        '
        Me.lblKomunikat.BackColor = System.Drawing.Color.Transparent
        Me.lblKomunikat.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblKomunikat.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblKomunikat.ForeColor = System.Drawing.Color.White
        Me.lblKomunikat.Location = New System.Drawing.Point(29, 14)
        Me.lblKomunikat.Name = "lblKomunikat"
        Me.lblKomunikat.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblKomunikat.Size = New System.Drawing.Size(325, 23)
        Me.lblKomunikat.TabIndex = 34
        Me.lblKomunikat.Text = "Przyjęto czas strefowy najbliższego południka"
        '
        'lblKmunikat
        '
        Me.lblKmunikat.Location = New System.Drawing.Point(0, 0)
        Me.lblKmunikat.Name = "lblKmunikat"
        Me.lblKmunikat.Size = New System.Drawing.Size(100, 23)
        Me.lblKmunikat.TabIndex = 0
        '
        'cboTown
        '
        Me.cboTown.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cboTown.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboTown.Enabled = False
        Me.cboTown.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cboTown.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboTown.Location = New System.Drawing.Point(12, 469)
        Me.cboTown.Name = "cboTown"
        Me.cboTown.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboTown.Size = New System.Drawing.Size(745, 30)
        Me.cboTown.Sorted = True
        Me.cboTown.TabIndex = 126
        Me.cboTown.Text = " alfabetyczny spis miast i państw zagranicznych"
        '
        'cboTowns
        '
        Me.cboTowns.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cboTowns.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboTowns.Enabled = False
        Me.cboTowns.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cboTowns.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboTowns.Location = New System.Drawing.Point(12, 500)
        Me.cboTowns.Name = "cboTowns"
        Me.cboTowns.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboTowns.Size = New System.Drawing.Size(745, 30)
        Me.cboTowns.Sorted = True
        Me.cboTowns.TabIndex = 127
        Me.cboTowns.Text = " alfabetyczny spis państw i miast zagranicznych"
        '
        'cboMiasta
        '
        Me.cboMiasta.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cboMiasta.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboMiasta.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cboMiasta.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboMiasta.Location = New System.Drawing.Point(12, 469)
        Me.cboMiasta.Name = "cboMiasta"
        Me.cboMiasta.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboMiasta.Size = New System.Drawing.Size(745, 30)
        Me.cboMiasta.Sorted = True
        Me.cboMiasta.TabIndex = 128
        Me.cboMiasta.Text = " alfabetyczny spis miejscowości polskich"
        '
        'fraWładztwo
        '
        Me.fraWładztwo.BackColor = System.Drawing.Color.Transparent
        Me.fraWładztwo.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.fraWładztwo.Controls.Add(Me.optWłasne)
        Me.fraWładztwo.Controls.Add(Me.optPojedyncze)
        Me.fraWładztwo.Controls.Add(Me.optPodwojne)
        Me.fraWładztwo.Controls.Add(Me.optTradycyjne)
        Me.fraWładztwo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraWładztwo.Location = New System.Drawing.Point(8, 535)
        Me.fraWładztwo.Name = "fraWładztwo"
        Me.fraWładztwo.Padding = New System.Windows.Forms.Padding(0)
        Me.fraWładztwo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraWładztwo.Size = New System.Drawing.Size(966, 80)
        Me.fraWładztwo.TabIndex = 129
        Me.fraWładztwo.TabStop = False
        '
        'optWłasne
        '
        Me.optWłasne.Appearance = System.Windows.Forms.Appearance.Button
        Me.optWłasne.BackColor = System.Drawing.SystemColors.Control
        Me.optWłasne.Cursor = System.Windows.Forms.Cursors.Default
        Me.optWłasne.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.optWłasne.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optWłasne.Location = New System.Drawing.Point(724, 16)
        Me.optWłasne.Name = "optWłasne"
        Me.optWłasne.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optWłasne.Size = New System.Drawing.Size(229, 52)
        Me.optWłasne.TabIndex = 131
        Me.optWłasne.Text = "Władztwo zdefiniowane przez Użytkownika"
        Me.optWłasne.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.optWłasne.UseVisualStyleBackColor = False
        '
        'optPojedyncze
        '
        Me.optPojedyncze.Appearance = System.Windows.Forms.Appearance.Button
        Me.optPojedyncze.BackColor = System.Drawing.SystemColors.Control
        Me.optPojedyncze.Cursor = System.Windows.Forms.Cursors.Default
        Me.optPojedyncze.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.optPojedyncze.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optPojedyncze.Location = New System.Drawing.Point(495, 16)
        Me.optPojedyncze.Name = "optPojedyncze"
        Me.optPojedyncze.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optPojedyncze.Size = New System.Drawing.Size(223, 52)
        Me.optPojedyncze.TabIndex = 130
        Me.optPojedyncze.Text = "Pojedyncze władztwo z Ceres i Eris"
        Me.optPojedyncze.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.optPojedyncze.UseVisualStyleBackColor = False
        '
        'optPodwojne
        '
        Me.optPodwojne.Appearance = System.Windows.Forms.Appearance.Button
        Me.optPodwojne.BackColor = System.Drawing.SystemColors.Control
        Me.optPodwojne.Cursor = System.Windows.Forms.Cursors.Default
        Me.optPodwojne.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.optPodwojne.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optPodwojne.Location = New System.Drawing.Point(253, 16)
        Me.optPodwojne.Name = "optPodwojne"
        Me.optPodwojne.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optPodwojne.Size = New System.Drawing.Size(236, 52)
        Me.optPodwojne.TabIndex = 129
        Me.optPodwojne.Text = "Podwójne władztwo Merkurego i Wenus"
        Me.optPodwojne.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.optPodwojne.UseVisualStyleBackColor = False
        '
        'optTradycyjne
        '
        Me.optTradycyjne.Appearance = System.Windows.Forms.Appearance.Button
        Me.optTradycyjne.BackColor = System.Drawing.SystemColors.Control
        Me.optTradycyjne.Cursor = System.Windows.Forms.Cursors.Default
        Me.optTradycyjne.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.optTradycyjne.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optTradycyjne.Location = New System.Drawing.Point(11, 16)
        Me.optTradycyjne.Name = "optTradycyjne"
        Me.optTradycyjne.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optTradycyjne.Size = New System.Drawing.Size(236, 52)
        Me.optTradycyjne.TabIndex = 128
        Me.optTradycyjne.Text = "Tradycyjne władztwo Marsa, Jowisza i Saturna"
        Me.optTradycyjne.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.optTradycyjne.UseVisualStyleBackColor = False
        '
        'cmdZapiszMiasto
        '
        Me.cmdZapiszMiasto.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cmdZapiszMiasto.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdZapiszMiasto.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cmdZapiszMiasto.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdZapiszMiasto.Location = New System.Drawing.Point(772, 303)
        Me.cmdZapiszMiasto.Name = "cmdZapiszMiasto"
        Me.cmdZapiszMiasto.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdZapiszMiasto.Size = New System.Drawing.Size(197, 34)
        Me.cmdZapiszMiasto.TabIndex = 131
        Me.cmdZapiszMiasto.TabStop = False
        Me.cmdZapiszMiasto.Text = "Zapisz Miejscowość"
        Me.cmdZapiszMiasto.UseVisualStyleBackColor = False
        Me.cmdZapiszMiasto.Visible = False
        '
        'cmdUsunMiasto
        '
        Me.cmdUsunMiasto.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cmdUsunMiasto.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdUsunMiasto.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cmdUsunMiasto.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdUsunMiasto.Location = New System.Drawing.Point(772, 343)
        Me.cmdUsunMiasto.Name = "cmdUsunMiasto"
        Me.cmdUsunMiasto.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdUsunMiasto.Size = New System.Drawing.Size(197, 34)
        Me.cmdUsunMiasto.TabIndex = 132
        Me.cmdUsunMiasto.TabStop = False
        Me.cmdUsunMiasto.Text = "Usuń Miejscowość"
        Me.cmdUsunMiasto.UseVisualStyleBackColor = False
        Me.cmdUsunMiasto.Visible = False
        '
        'frmHorarna
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.BackgroundImage = My.Resources.Resources.niebo3
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(990, 667)
        Me.Controls.Add(Me.cmdUsunMiasto)
        Me.Controls.Add(Me.cmdZapiszMiasto)
        Me.Controls.Add(Me.fraWładztwo)
        Me.Controls.Add(Me.cboTowns)
        Me.Controls.Add(Me.fraDaneMiast)
        Me.Controls.Add(Me.cboDomy)
        Me.Controls.Add(Me.fraMiasto)
        Me.Controls.Add(Me.cmdWyjscie)
        Me.Controls.Add(Me.cmdNoweMiasto)
        Me.Controls.Add(Me.cmdUsunOsobe)
        Me.Controls.Add(Me.cmdZapiszOsobe)
        Me.Controls.Add(Me.cmdNowaOsoba)
        Me.Controls.Add(Me.cmdWykreslHoroskop)
        Me.Controls.Add(Me.fraDaneOsob)
        Me.Controls.Add(Me.cboHorarne)
        Me.Controls.Add(Me.cboTown)
        Me.Controls.Add(Me.cboMiasta)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmHorarna"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Horarna"
        Me.fraDaneOsob.ResumeLayout(False)
        Me.fraDaneOsob.PerformLayout()
        Me.fraMiasto.ResumeLayout(False)
        Me.fraDaneMiast.ResumeLayout(False)
        Me.fraDaneMiast.PerformLayout()
        CType(Me.txtSzerMinuty, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDlugStopien, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSzerStopien, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDlugMinuty, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fraKomunikat.ResumeLayout(False)
        Me.fraWładztwo.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
