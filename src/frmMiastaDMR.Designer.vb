<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMiastaDMR
    Inherits System.Windows.Forms.Form

    'UWAGA: następująca procedura jest wymagana przez Projektanta formularzy systemu Windows
    'Możesz to zmodyfikować, używając Projektanta formularzy systemu Windows.  
    'Nie należy tego modyfikować za pomocą edytora kodu.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMiastaDMR))
        Me.cboTown = New System.Windows.Forms.ComboBox()
        Me.txtPanstwo = New System.Windows.Forms.TextBox()
        Me.txtMiasto = New System.Windows.Forms.TextBox()
        Me.fraMiasto = New System.Windows.Forms.GroupBox()
        Me.optZagraniczne = New System.Windows.Forms.RadioButton()
        Me.optPolskie = New System.Windows.Forms.RadioButton()
        Me.cmdOK = New System.Windows.Forms.Button()
        Me.cmdExit = New System.Windows.Forms.Button()
        Me.lblMiasto = New System.Windows.Forms.Label()
        Me.lblPanstwo = New System.Windows.Forms.Label()
        Me.cmdNoweMiasto = New System.Windows.Forms.Button()
        Me.lblData = New System.Windows.Forms.Label()
        Me.DzienTygodnia = New System.Windows.Forms.DateTimePicker()
        Me.Czas = New System.Windows.Forms.DateTimePicker()
        Me.Data = New System.Windows.Forms.DateTimePicker()
        Me.cmdCzasZegarowy = New System.Windows.Forms.Button()
        Me.lblStrefa = New System.Windows.Forms.Label()
        Me.txtCzasStrefowy = New System.Windows.Forms.Label()
        Me.txtStrefa = New System.Windows.Forms.TextBox()
        Me.chkGMT = New System.Windows.Forms.CheckBox()
        Me.chkDomy = New System.Windows.Forms.CheckBox()
        Me.panMiasto = New System.Windows.Forms.Panel()
        Me.cboPanstwo = New System.Windows.Forms.ComboBox()
        Me.cboMiasta = New System.Windows.Forms.ComboBox()
        Me.lblSepSzerMinuty = New System.Windows.Forms.TextBox()
        Me.lblSepSzerStopien = New System.Windows.Forms.TextBox()
        Me.lblTablica = New System.Windows.Forms.Label()
        Me.txtTablica = New System.Windows.Forms.TextBox()
        Me.lblSepDlugStopien = New System.Windows.Forms.TextBox()
        Me.lblSepDlugMinuty = New System.Windows.Forms.TextBox()
        Me.txtSzerMinuty = New PoleLiczbowe()
        Me.txtDlugMinuty = New PoleLiczbowe()
        Me.txtDlugStopien = New PoleLiczbowe()
        Me.txtSzerStopien = New PoleLiczbowe()
        Me.txtWE = New System.Windows.Forms.TextBox()
        Me.txtNS = New System.Windows.Forms.TextBox()
        Me.lblSzerGeogr = New System.Windows.Forms.Label()
        Me.lblDługGeogr = New System.Windows.Forms.Label()
        Me.cboTowns = New System.Windows.Forms.ComboBox()
        Me.cmdInfo = New System.Windows.Forms.Button()
        Me.fraKomunikat = New System.Windows.Forms.GroupBox()
        Me.lblKomunikat = New System.Windows.Forms.Label()
        Me.panData = New System.Windows.Forms.Panel()
        Me.TextBox3 = New System.Windows.Forms.TextBox()
        Me.lblCzas = New System.Windows.Forms.Label()
        Me.lblDzienTyg = New System.Windows.Forms.Label()
        Me.chkKalendarz = New System.Windows.Forms.CheckBox()
        Me.Kalendarz = New System.Windows.Forms.MonthCalendar()
        Me.fraMiasto.SuspendLayout()
        Me.panMiasto.SuspendLayout()
        CType(Me.txtSzerMinuty, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDlugMinuty, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDlugStopien, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSzerStopien, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fraKomunikat.SuspendLayout()
        Me.panData.SuspendLayout()
        Me.SuspendLayout()
        '
        'cboTown
        '
        Me.cboTown.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cboTown.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboTown.Enabled = False
        Me.cboTown.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cboTown.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboTown.Location = New System.Drawing.Point(0, 202)
        Me.cboTown.Name = "cboTown"
        Me.cboTown.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboTown.Size = New System.Drawing.Size(620, 30)
        Me.cboTown.Sorted = True
        Me.cboTown.TabIndex = 104
        Me.cboTown.Text = " alfabetyczny spis miast i państw zagranicznych"
        '
        'txtPanstwo
        '
        Me.txtPanstwo.AcceptsReturn = True
        Me.txtPanstwo.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtPanstwo.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPanstwo.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtPanstwo.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPanstwo.Location = New System.Drawing.Point(208, 34)
        Me.txtPanstwo.MaxLength = 24
        Me.txtPanstwo.Name = "txtPanstwo"
        Me.txtPanstwo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPanstwo.Size = New System.Drawing.Size(412, 32)
        Me.txtPanstwo.TabIndex = 106
        Me.txtPanstwo.TabStop = False
        Me.txtPanstwo.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtMiasto
        '
        Me.txtMiasto.AcceptsReturn = True
        Me.txtMiasto.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtMiasto.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtMiasto.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtMiasto.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtMiasto.Location = New System.Drawing.Point(208, 1)
        Me.txtMiasto.MaxLength = 24
        Me.txtMiasto.Name = "txtMiasto"
        Me.txtMiasto.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtMiasto.Size = New System.Drawing.Size(412, 32)
        Me.txtMiasto.TabIndex = 105
        Me.txtMiasto.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'fraMiasto
        '
        Me.fraMiasto.BackColor = System.Drawing.SystemColors.Control
        Me.fraMiasto.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.fraMiasto.Controls.Add(Me.optZagraniczne)
        Me.fraMiasto.Controls.Add(Me.optPolskie)
        Me.fraMiasto.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraMiasto.Location = New System.Drawing.Point(634, 201)
        Me.fraMiasto.Name = "fraMiasto"
        Me.fraMiasto.Padding = New System.Windows.Forms.Padding(0)
        Me.fraMiasto.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraMiasto.Size = New System.Drawing.Size(181, 61)
        Me.fraMiasto.TabIndex = 116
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
        Me.optZagraniczne.Location = New System.Drawing.Point(0, 30)
        Me.optZagraniczne.Name = "optZagraniczne"
        Me.optZagraniczne.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optZagraniczne.Size = New System.Drawing.Size(181, 31)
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
        Me.optPolskie.Size = New System.Drawing.Size(181, 31)
        Me.optPolskie.TabIndex = 46
        Me.optPolskie.TabStop = True
        Me.optPolskie.Text = "Miasto Polskie"
        Me.optPolskie.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.optPolskie.UseVisualStyleBackColor = False
        '
        'cmdOK
        '
        Me.cmdOK.BackColor = System.Drawing.SystemColors.Control
        Me.cmdOK.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdOK.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdOK.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cmdOK.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdOK.Location = New System.Drawing.Point(822, 610)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdOK.Size = New System.Drawing.Size(81, 31)
        Me.cmdOK.TabIndex = 117
        Me.cmdOK.Text = "OK"
        Me.cmdOK.UseVisualStyleBackColor = False
        '
        'cmdExit
        '
        Me.cmdExit.BackColor = System.Drawing.SystemColors.Control
        Me.cmdExit.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdExit.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdExit.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdExit.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cmdExit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdExit.Location = New System.Drawing.Point(86, 610)
        Me.cmdExit.Name = "cmdExit"
        Me.cmdExit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdExit.Size = New System.Drawing.Size(81, 31)
        Me.cmdExit.TabIndex = 118
        Me.cmdExit.Text = "Anuluj"
        Me.cmdExit.UseVisualStyleBackColor = False
        '
        'lblMiasto
        '
        Me.lblMiasto.BackColor = System.Drawing.Color.Transparent
        Me.lblMiasto.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblMiasto.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblMiasto.ForeColor = System.Drawing.Color.White
        Me.lblMiasto.Location = New System.Drawing.Point(3, 10)
        Me.lblMiasto.Name = "lblMiasto"
        Me.lblMiasto.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblMiasto.Size = New System.Drawing.Size(100, 18)
        Me.lblMiasto.TabIndex = 120
        Me.lblMiasto.Text = "miejscowość"
        '
        'lblPanstwo
        '
        Me.lblPanstwo.BackColor = System.Drawing.Color.Transparent
        Me.lblPanstwo.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPanstwo.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblPanstwo.ForeColor = System.Drawing.Color.Transparent
        Me.lblPanstwo.Location = New System.Drawing.Point(3, 43)
        Me.lblPanstwo.Name = "lblPanstwo"
        Me.lblPanstwo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPanstwo.Size = New System.Drawing.Size(76, 17)
        Me.lblPanstwo.TabIndex = 121
        Me.lblPanstwo.Text = "państwo"
        '
        'cmdNoweMiasto
        '
        Me.cmdNoweMiasto.BackColor = System.Drawing.SystemColors.Control
        Me.cmdNoweMiasto.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdNoweMiasto.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdNoweMiasto.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdNoweMiasto.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cmdNoweMiasto.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdNoweMiasto.Location = New System.Drawing.Point(634, 34)
        Me.cmdNoweMiasto.Name = "cmdNoweMiasto"
        Me.cmdNoweMiasto.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdNoweMiasto.Size = New System.Drawing.Size(181, 31)
        Me.cmdNoweMiasto.TabIndex = 124
        Me.cmdNoweMiasto.Text = "Nowa Miejscowość"
        Me.cmdNoweMiasto.UseVisualStyleBackColor = False
        '
        'lblData
        '
        Me.lblData.BackColor = System.Drawing.Color.Transparent
        Me.lblData.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblData.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblData.ForeColor = System.Drawing.Color.White
        Me.lblData.Location = New System.Drawing.Point(11, 14)
        Me.lblData.Name = "lblData"
        Me.lblData.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblData.Size = New System.Drawing.Size(136, 18)
        Me.lblData.TabIndex = 129
        Me.lblData.Text = "data gregoriańska"
        '
        'DzienTygodnia
        '
        Me.DzienTygodnia.CalendarFont = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.DzienTygodnia.CalendarMonthBackground = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.DzienTygodnia.CalendarTitleBackColor = System.Drawing.Color.White
        Me.DzienTygodnia.CustomFormat = "    dddd"
        Me.DzienTygodnia.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.DzienTygodnia.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DzienTygodnia.Location = New System.Drawing.Point(634, 7)
        Me.DzienTygodnia.Name = "DzienTygodnia"
        Me.DzienTygodnia.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.DzienTygodnia.ShowUpDown = True
        Me.DzienTygodnia.Size = New System.Drawing.Size(167, 32)
        Me.DzienTygodnia.TabIndex = 133
        Me.DzienTygodnia.Value = New Date(2012, 12, 10, 0, 0, 0, 0)
        '
        'Czas
        '
        Me.Czas.CalendarFont = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Czas.CustomFormat = " HH:mm"
        Me.Czas.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Czas.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.Czas.Location = New System.Drawing.Point(208, 40)
        Me.Czas.Name = "Czas"
        Me.Czas.ShowUpDown = True
        Me.Czas.Size = New System.Drawing.Size(88, 32)
        Me.Czas.TabIndex = 132
        Me.Czas.Value = New Date(2012, 12, 6, 18, 6, 28, 0)
        '
        'Data
        '
        Me.Data.CalendarFont = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Data.CalendarMonthBackground = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Data.CalendarTitleBackColor = System.Drawing.Color.White
        Me.Data.CustomFormat = " dd.MM.yyyy"
        Me.Data.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Data.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.Data.Location = New System.Drawing.Point(208, 7)
        Me.Data.Name = "Data"
        Me.Data.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Data.ShowUpDown = True
        Me.Data.Size = New System.Drawing.Size(147, 32)
        Me.Data.TabIndex = 131
        Me.Data.Value = New Date(2012, 12, 10, 0, 0, 0, 0)
        '
        'cmdCzasZegarowy
        '
        Me.cmdCzasZegarowy.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCzasZegarowy.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCzasZegarowy.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdCzasZegarowy.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cmdCzasZegarowy.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCzasZegarowy.Location = New System.Drawing.Point(634, 3)
        Me.cmdCzasZegarowy.Name = "cmdCzasZegarowy"
        Me.cmdCzasZegarowy.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCzasZegarowy.Size = New System.Drawing.Size(181, 31)
        Me.cmdCzasZegarowy.TabIndex = 134
        Me.cmdCzasZegarowy.TabStop = False
        Me.cmdCzasZegarowy.Text = "Obecna lokalizacja"
        Me.cmdCzasZegarowy.UseVisualStyleBackColor = False
        '
        'lblStrefa
        '
        Me.lblStrefa.BackColor = System.Drawing.Color.Transparent
        Me.lblStrefa.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblStrefa.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblStrefa.ForeColor = System.Drawing.Color.White
        Me.lblStrefa.Location = New System.Drawing.Point(3, 142)
        Me.lblStrefa.Name = "lblStrefa"
        Me.lblStrefa.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblStrefa.Size = New System.Drawing.Size(88, 18)
        Me.lblStrefa.TabIndex = 135
        Me.lblStrefa.Text = "strefa czas."
        '
        'txtCzasStrefowy
        '
        Me.txtCzasStrefowy.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtCzasStrefowy.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtCzasStrefowy.Cursor = System.Windows.Forms.Cursors.Default
        Me.txtCzasStrefowy.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtCzasStrefowy.ForeColor = System.Drawing.SystemColors.ControlText
        Me.txtCzasStrefowy.Location = New System.Drawing.Point(285, 133)
        Me.txtCzasStrefowy.Name = "txtCzasStrefowy"
        Me.txtCzasStrefowy.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCzasStrefowy.Size = New System.Drawing.Size(334, 32)
        Me.txtCzasStrefowy.TabIndex = 114
        Me.txtCzasStrefowy.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtStrefa
        '
        Me.txtStrefa.AcceptsReturn = True
        Me.txtStrefa.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtStrefa.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtStrefa.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtStrefa.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtStrefa.Location = New System.Drawing.Point(208, 133)
        Me.txtStrefa.MaxLength = 6
        Me.txtStrefa.Name = "txtStrefa"
        Me.txtStrefa.ReadOnly = True
        Me.txtStrefa.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtStrefa.Size = New System.Drawing.Size(75, 32)
        Me.txtStrefa.TabIndex = 113
        Me.txtStrefa.TabStop = False
        Me.txtStrefa.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'chkGMT
        '
        Me.chkGMT.BackColor = System.Drawing.Color.Transparent
        Me.chkGMT.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.chkGMT.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkGMT.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.chkGMT.FlatAppearance.BorderSize = 10
        Me.chkGMT.FlatAppearance.CheckedBackColor = System.Drawing.SystemColors.Control
        Me.chkGMT.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.chkGMT.ForeColor = System.Drawing.Color.White
        Me.chkGMT.Location = New System.Drawing.Point(100, 142)
        Me.chkGMT.Name = "chkGMT"
        Me.chkGMT.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkGMT.Size = New System.Drawing.Size(98, 25)
        Me.chkGMT.TabIndex = 140
        Me.chkGMT.TabStop = False
        Me.chkGMT.Text = "czas GMT"
        Me.chkGMT.UseVisualStyleBackColor = False
        '
        'chkDomy
        '
        Me.chkDomy.BackColor = System.Drawing.Color.Transparent
        Me.chkDomy.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.chkDomy.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkDomy.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.chkDomy.FlatAppearance.BorderSize = 10
        Me.chkDomy.FlatAppearance.CheckedBackColor = System.Drawing.SystemColors.Control
        Me.chkDomy.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.chkDomy.ForeColor = System.Drawing.Color.White
        Me.chkDomy.Location = New System.Drawing.Point(441, 52)
        Me.chkDomy.Name = "chkDomy"
        Me.chkDomy.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkDomy.Size = New System.Drawing.Size(174, 25)
        Me.chkDomy.TabIndex = 141
        Me.chkDomy.TabStop = False
        Me.chkDomy.Text = "kreśl domy predykcji"
        Me.chkDomy.UseVisualStyleBackColor = False
        '
        'panMiasto
        '
        Me.panMiasto.BackColor = System.Drawing.Color.Transparent
        Me.panMiasto.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.panMiasto.Controls.Add(Me.cboPanstwo)
        Me.panMiasto.Controls.Add(Me.txtCzasStrefowy)
        Me.panMiasto.Controls.Add(Me.cboMiasta)
        Me.panMiasto.Controls.Add(Me.lblSepSzerMinuty)
        Me.panMiasto.Controls.Add(Me.lblSepSzerStopien)
        Me.panMiasto.Controls.Add(Me.lblTablica)
        Me.panMiasto.Controls.Add(Me.txtTablica)
        Me.panMiasto.Controls.Add(Me.chkGMT)
        Me.panMiasto.Controls.Add(Me.lblSepDlugStopien)
        Me.panMiasto.Controls.Add(Me.lblSepDlugMinuty)
        Me.panMiasto.Controls.Add(Me.txtSzerMinuty)
        Me.panMiasto.Controls.Add(Me.txtDlugMinuty)
        Me.panMiasto.Controls.Add(Me.cmdCzasZegarowy)
        Me.panMiasto.Controls.Add(Me.txtDlugStopien)
        Me.panMiasto.Controls.Add(Me.txtSzerStopien)
        Me.panMiasto.Controls.Add(Me.txtWE)
        Me.panMiasto.Controls.Add(Me.txtNS)
        Me.panMiasto.Controls.Add(Me.lblStrefa)
        Me.panMiasto.Controls.Add(Me.txtStrefa)
        Me.panMiasto.Controls.Add(Me.cmdNoweMiasto)
        Me.panMiasto.Controls.Add(Me.lblPanstwo)
        Me.panMiasto.Controls.Add(Me.lblMiasto)
        Me.panMiasto.Controls.Add(Me.fraMiasto)
        Me.panMiasto.Controls.Add(Me.lblSzerGeogr)
        Me.panMiasto.Controls.Add(Me.lblDługGeogr)
        Me.panMiasto.Controls.Add(Me.cboTowns)
        Me.panMiasto.Controls.Add(Me.cboTown)
        Me.panMiasto.Controls.Add(Me.cmdInfo)
        Me.panMiasto.Controls.Add(Me.fraKomunikat)
        Me.panMiasto.Controls.Add(Me.txtMiasto)
        Me.panMiasto.Controls.Add(Me.txtPanstwo)
        Me.panMiasto.Location = New System.Drawing.Point(90, 316)
        Me.panMiasto.Name = "panMiasto"
        Me.panMiasto.Size = New System.Drawing.Size(815, 288)
        Me.panMiasto.TabIndex = 154
        '
        'cboPanstwo
        '
        Me.cboPanstwo.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cboPanstwo.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboPanstwo.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cboPanstwo.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboPanstwo.Items.AddRange(New Object() {"Afghanistan", "Aland Islands", "Albania", "Algeria", "Andorra", "Angola", "Antiqua and Barbuda", "Argentina", "Armenia", "Australia", "Austria", "Azerbaijan", "Bahamas", "Bahrain", "Bangladesh", "Barbados", "Belarus", "Belgium", "Belize", "Benin", "Bermuda", "Bhutan", "Bolivia", "Bosnia i Herzegovina", "Botswana", "Brazil", "Brunei", "Bulgaria", "Burkina Faso", "Burundi", "Cambodia", "Cameroon", "Canada AB - Alberta", "Canada BC - British Columbia", "Canada MB - Manitoba", "Canada NB - New Brunswick", "Canada NL - Newfoundland and Labrador", "Canada NS - Nova Scotia", "Canada NT - Northwest Territories", "Canada NU - Nunavut", "Canada ON - Ontario", "Canada PE - Prince Edward Island", "Canada QC - Quebec", "Canada SK - Saskatchewan", "Canada YT - Yukon", "Cape Verde", "Central African Republic", "Chad", "Chile", "China", "Colombia", "Comoros", "Congo", "Congo Democratic Repub.", "Costa Rica", "Croatia", "Cuba", "Cyprus", "Czechia", "Denmark", "Djibouti", "Dominica", "Dominican Republic", "East Timor", "Ecuador", "Egypt", "El Salvador", "England", "Equatorial Guinea", "Eritrea", "Estonia", "Eswatini", "Ethiopia", "Falkland Islands", "Faroe Islands", "Fiji", "Finland", "France", "French Guiana", "French Polynesia", "Gabon", "Gamnbnia", "Georgia", "Germany", "Ghana", "Gibraltar", "Greece", "Greenland", "Grenada", "Guam", "Guatemala", "Guernesey", "Guinea", "Guinea-Bissau", "Guyana", "Haiti", "Honduras", "Hungary", "Iceland", "India", "Indonesia", "Iran", "Iraq", "Ireland", "Ireland Nothern", "Isla of Man", "Israel", "Italy", "Ivory Coast", "Jamaica", "Japan", "Jersey", "Jordan", "Kazakhstan", "Kenya", "Kiribati", "Kosovo", "Kuwait", "Kyrgyzstan", "Laos", "Latvia", "Lebanon", "Lesotho", "Liberia", "Libya", "Liechtenstein", "Lithuania", "Luxembourg", "Macau", "Macedonia", "Madagascar", "Malawi", "Malaysia", "Maldives", "Mali", "Malta", "Marshall Islands", "Martinique", "Mauritania", "Mauritius", "Mazambique", "Mexico", "Micronesia", "Moldova", "Monaco", "Montenegro", "Morocco", "Myanmar (Burma)", "Namibia", "Nauru", "Nepal", "Netherlands", "Netherlands Antiles", "New Zeland", "Nicaragua", "Niger", "Niue", "Norfolk Island", "Norway", "Oman", "Pakistan", "Palau", "Panama", "Papua New Guinea", "Paraguay", "Peru", "Philippines", "Portugal", "Puerto Rico", "Qatar", "Reunion", "Romania", "Russia", "Rwanda", "Salomon Islands", "Samoa", "San Marino", "Sao Tome and Principe", "Scotland", "Senegal", "Serbia", "Seyshelles", "Sierra Leone", "Singapore", "Slovakia", "Slovenia", "Somalia", "South Africa", "South Arabia", "South Sudan", "Spain", "Sri Lanka", "St. Kitts and Nevis", "St. Lucia", "St. Vincent", "Sudan", "Suriname", "Sweden", "Switzerland", "Syria", "Taiwan", "Tajikistan", "Tanzania", "Thailand", "Togo", "Tonga", "Trinidad and Tobago", "Tunisia", "Turkey", "Turkmenistan", "Tuvalu", "Uganda", "Ukraine", "United Arab Emirates", "Uruguay", "USA AK - Alaska", "USA AL - Alabama", "USA AR - Arkansas", "USA AZ - Arizona", "USA CA - California", "USA CO - Colorado", "USA CT - Connecticut", "USA DC - District of Columbia", "USA DE - Delaware", "USA FL - Florida", "USA GA - Georgia", "USA HI - Hawaii", "USA IA - Iowa", "USA ID - Idaho", "USA IL - Illinois", "USA IN - Indiana", "USA KS - Kansas", "USA KY - Kentucky", "USA LA - Louisiana", "USA MA - Massachusetts", "USA MD - Maryland", "USA ME - Maine", "USA MI - Michigan", "USA MN - Minnesota", "USA MO - Missouri", "USA NC - North Carolina", "USA ND - North Dakota", "USA NE - Nebraska", "USA NH - New Hampshire", "USA NJ - New Jersey", "USA NM - New Mexico", "USA NV - Nevada", "USA NY - New York", "USA OH - Ohio", "USA OK - Oklahoma", "USA OR -Oregon", "USA pa - Pennsylvania", "USA RI - Rhode Island", "USA SC - South Carolina", "USA SD - South Dakota", "USA TN - Tennessee", "USA TX - Texas", "USA UT - Utah", "USA VA - Virginia", "USA VT - Vermont", "USA WA - Washington", "USA WI - Winconsin", "USA WV - West Virginia", "USA WY - Wyoming", "Uzbekistan", "Vanuatu", "Vatican", "Venezuela", "Vietnam", "Wales", "Western Sahara", "Yemen", "Zambia", "Zimbabwe"})
        Me.cboPanstwo.Location = New System.Drawing.Point(208, 34)
        Me.cboPanstwo.Name = "cboPanstwo"
        Me.cboPanstwo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboPanstwo.Size = New System.Drawing.Size(411, 32)
        Me.cboPanstwo.Sorted = True
        Me.cboPanstwo.TabIndex = 177
        Me.cboPanstwo.TabStop = False
        Me.cboPanstwo.Text = " alfabetyczny spis państw zagranicznych"
        '
        'cboMiasta
        '
        Me.cboMiasta.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cboMiasta.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboMiasta.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cboMiasta.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboMiasta.Location = New System.Drawing.Point(0, 202)
        Me.cboMiasta.Name = "cboMiasta"
        Me.cboMiasta.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboMiasta.Size = New System.Drawing.Size(620, 30)
        Me.cboMiasta.Sorted = True
        Me.cboMiasta.TabIndex = 170
        Me.cboMiasta.Text = " alfabetyczny spis miejscowości polskich"
        '
        'lblSepSzerMinuty
        '
        Me.lblSepSzerMinuty.AcceptsReturn = True
        Me.lblSepSzerMinuty.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblSepSzerMinuty.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.lblSepSzerMinuty.Font = New System.Drawing.Font("Arial Narrow", 15.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblSepSzerMinuty.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblSepSzerMinuty.Location = New System.Drawing.Point(566, 100)
        Me.lblSepSzerMinuty.MaxLength = 1
        Me.lblSepSzerMinuty.Name = "lblSepSzerMinuty"
        Me.lblSepSzerMinuty.ReadOnly = True
        Me.lblSepSzerMinuty.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSepSzerMinuty.Size = New System.Drawing.Size(16, 32)
        Me.lblSepSzerMinuty.TabIndex = 154
        Me.lblSepSzerMinuty.TabStop = False
        Me.lblSepSzerMinuty.Text = "'"
        '
        'lblSepSzerStopien
        '
        Me.lblSepSzerStopien.AcceptsReturn = True
        Me.lblSepSzerStopien.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblSepSzerStopien.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.lblSepSzerStopien.Font = New System.Drawing.Font("Arial Narrow", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblSepSzerStopien.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblSepSzerStopien.Location = New System.Drawing.Point(490, 100)
        Me.lblSepSzerStopien.MaxLength = 1
        Me.lblSepSzerStopien.Name = "lblSepSzerStopien"
        Me.lblSepSzerStopien.ReadOnly = True
        Me.lblSepSzerStopien.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSepSzerStopien.Size = New System.Drawing.Size(16, 32)
        Me.lblSepSzerStopien.TabIndex = 153
        Me.lblSepSzerStopien.TabStop = False
        Me.lblSepSzerStopien.Text = "°"
        Me.lblSepSzerStopien.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblTablica
        '
        Me.lblTablica.BackColor = System.Drawing.Color.Transparent
        Me.lblTablica.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTablica.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblTablica.ForeColor = System.Drawing.Color.White
        Me.lblTablica.Location = New System.Drawing.Point(3, 175)
        Me.lblTablica.Name = "lblTablica"
        Me.lblTablica.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTablica.Size = New System.Drawing.Size(171, 18)
        Me.lblTablica.TabIndex = 157
        Me.lblTablica.Text = "tablica stref czasowych"
        '
        'txtTablica
        '
        Me.txtTablica.AcceptsReturn = True
        Me.txtTablica.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtTablica.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtTablica.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtTablica.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTablica.Location = New System.Drawing.Point(208, 166)
        Me.txtTablica.MaxLength = 6
        Me.txtTablica.Name = "txtTablica"
        Me.txtTablica.ReadOnly = True
        Me.txtTablica.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtTablica.Size = New System.Drawing.Size(75, 32)
        Me.txtTablica.TabIndex = 156
        Me.txtTablica.TabStop = False
        Me.txtTablica.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblSepDlugStopien
        '
        Me.lblSepDlugStopien.AcceptsReturn = True
        Me.lblSepDlugStopien.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblSepDlugStopien.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.lblSepDlugStopien.Font = New System.Drawing.Font("Arial Narrow", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblSepDlugStopien.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblSepDlugStopien.Location = New System.Drawing.Point(490, 67)
        Me.lblSepDlugStopien.MaxLength = 1
        Me.lblSepDlugStopien.Name = "lblSepDlugStopien"
        Me.lblSepDlugStopien.ReadOnly = True
        Me.lblSepDlugStopien.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSepDlugStopien.Size = New System.Drawing.Size(16, 32)
        Me.lblSepDlugStopien.TabIndex = 151
        Me.lblSepDlugStopien.TabStop = False
        Me.lblSepDlugStopien.Text = "°"
        Me.lblSepDlugStopien.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblSepDlugMinuty
        '
        Me.lblSepDlugMinuty.AcceptsReturn = True
        Me.lblSepDlugMinuty.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblSepDlugMinuty.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.lblSepDlugMinuty.Font = New System.Drawing.Font("Arial", 15.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblSepDlugMinuty.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblSepDlugMinuty.Location = New System.Drawing.Point(566, 67)
        Me.lblSepDlugMinuty.MaxLength = 1
        Me.lblSepDlugMinuty.Name = "lblSepDlugMinuty"
        Me.lblSepDlugMinuty.ReadOnly = True
        Me.lblSepDlugMinuty.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSepDlugMinuty.Size = New System.Drawing.Size(16, 32)
        Me.lblSepDlugMinuty.TabIndex = 150
        Me.lblSepDlugMinuty.TabStop = False
        Me.lblSepDlugMinuty.Text = "'"
        '
        'txtSzerMinuty
        '
        Me.txtSzerMinuty.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtSzerMinuty.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtSzerMinuty.Location = New System.Drawing.Point(506, 100)
        Me.txtSzerMinuty.Maximum = New Decimal(New Integer() {59, 0, 0, 0})
        Me.txtSzerMinuty.Name = "txtSzerMinuty"
        Me.txtSzerMinuty.Size = New System.Drawing.Size(60, 32)
        Me.txtSzerMinuty.TabIndex = 111
        Me.txtSzerMinuty.Tag = ""
        Me.txtSzerMinuty.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtDlugMinuty
        '
        Me.txtDlugMinuty.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtDlugMinuty.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtDlugMinuty.Location = New System.Drawing.Point(506, 67)
        Me.txtDlugMinuty.Maximum = New Decimal(New Integer() {59, 0, 0, 0})
        Me.txtDlugMinuty.Name = "txtDlugMinuty"
        Me.txtDlugMinuty.Size = New System.Drawing.Size(60, 32)
        Me.txtDlugMinuty.TabIndex = 108
        Me.txtDlugMinuty.Tag = ""
        Me.txtDlugMinuty.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtDlugStopien
        '
        Me.txtDlugStopien.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtDlugStopien.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtDlugStopien.Location = New System.Drawing.Point(430, 67)
        Me.txtDlugStopien.Maximum = New Decimal(New Integer() {180, 0, 0, 0})
        Me.txtDlugStopien.Name = "txtDlugStopien"
        Me.txtDlugStopien.Size = New System.Drawing.Size(60, 32)
        Me.txtDlugStopien.TabIndex = 107
        Me.txtDlugStopien.Tag = ""
        Me.txtDlugStopien.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtSzerStopien
        '
        Me.txtSzerStopien.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtSzerStopien.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtSzerStopien.Location = New System.Drawing.Point(430, 100)
        Me.txtSzerStopien.Maximum = New Decimal(New Integer() {89, 0, 0, 0})
        Me.txtSzerStopien.Name = "txtSzerStopien"
        Me.txtSzerStopien.Size = New System.Drawing.Size(60, 32)
        Me.txtSzerStopien.TabIndex = 110
        Me.txtSzerStopien.Tag = ""
        Me.txtSzerStopien.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtWE
        '
        Me.txtWE.AcceptsReturn = True
        Me.txtWE.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtWE.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtWE.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtWE.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtWE.Location = New System.Drawing.Point(582, 67)
        Me.txtWE.MaxLength = 1
        Me.txtWE.Multiline = True
        Me.txtWE.Name = "txtWE"
        Me.txtWE.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtWE.Size = New System.Drawing.Size(38, 32)
        Me.txtWE.TabIndex = 109
        Me.txtWE.TabStop = False
        Me.txtWE.Text = "E"
        Me.txtWE.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtNS
        '
        Me.txtNS.AcceptsReturn = True
        Me.txtNS.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtNS.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtNS.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtNS.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtNS.Location = New System.Drawing.Point(582, 100)
        Me.txtNS.MaxLength = 1
        Me.txtNS.Multiline = True
        Me.txtNS.Name = "txtNS"
        Me.txtNS.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtNS.Size = New System.Drawing.Size(38, 32)
        Me.txtNS.TabIndex = 112
        Me.txtNS.TabStop = False
        Me.txtNS.Text = "N"
        Me.txtNS.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblSzerGeogr
        '
        Me.lblSzerGeogr.BackColor = System.Drawing.Color.Transparent
        Me.lblSzerGeogr.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSzerGeogr.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblSzerGeogr.ForeColor = System.Drawing.Color.White
        Me.lblSzerGeogr.Location = New System.Drawing.Point(3, 109)
        Me.lblSzerGeogr.Name = "lblSzerGeogr"
        Me.lblSzerGeogr.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSzerGeogr.Size = New System.Drawing.Size(236, 20)
        Me.lblSzerGeogr.TabIndex = 152
        Me.lblSzerGeogr.Text = "szerokość geograficz. (N/S)"
        '
        'lblDługGeogr
        '
        Me.lblDługGeogr.BackColor = System.Drawing.Color.Transparent
        Me.lblDługGeogr.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDługGeogr.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblDługGeogr.ForeColor = System.Drawing.Color.White
        Me.lblDługGeogr.Location = New System.Drawing.Point(3, 76)
        Me.lblDługGeogr.Name = "lblDługGeogr"
        Me.lblDługGeogr.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDługGeogr.Size = New System.Drawing.Size(236, 20)
        Me.lblDługGeogr.TabIndex = 155
        Me.lblDługGeogr.Text = "długość geograficzna (E/W)"
        '
        'cboTowns
        '
        Me.cboTowns.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cboTowns.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboTowns.Enabled = False
        Me.cboTowns.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cboTowns.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboTowns.Location = New System.Drawing.Point(0, 233)
        Me.cboTowns.Name = "cboTowns"
        Me.cboTowns.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboTowns.Size = New System.Drawing.Size(620, 30)
        Me.cboTowns.Sorted = True
        Me.cboTowns.TabIndex = 103
        Me.cboTowns.Text = " alfabetyczny spis państw i miast zagranicznych"
        '
        'cmdInfo
        '
        Me.cmdInfo.BackColor = System.Drawing.Color.PaleGreen
        Me.cmdInfo.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdInfo.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdInfo.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cmdInfo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdInfo.Location = New System.Drawing.Point(285, 166)
        Me.cmdInfo.Name = "cmdInfo"
        Me.cmdInfo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdInfo.Size = New System.Drawing.Size(335, 32)
        Me.cmdInfo.TabIndex = 173
        Me.cmdInfo.TabStop = False
        Me.cmdInfo.Text = "Sprawdź tablicę po korekcie danych"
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
        Me.fraKomunikat.Location = New System.Drawing.Point(285, 158)
        Me.fraKomunikat.Name = "fraKomunikat"
        Me.fraKomunikat.Size = New System.Drawing.Size(333, 40)
        Me.fraKomunikat.TabIndex = 176
        Me.fraKomunikat.TabStop = False
        Me.fraKomunikat.Visible = False
        '
        'lblKomunikat
        '
        Me.lblKomunikat.BackColor = System.Drawing.Color.Transparent
        Me.lblKomunikat.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblKomunikat.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblKomunikat.ForeColor = System.Drawing.Color.White
        Me.lblKomunikat.Location = New System.Drawing.Point(5, 15)
        Me.lblKomunikat.Name = "lblKomunikat"
        Me.lblKomunikat.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblKomunikat.Size = New System.Drawing.Size(320, 23)
        Me.lblKomunikat.TabIndex = 34
        Me.lblKomunikat.Text = "Przyjęto czas strefowy najbliższego południka"
        '
        'panData
        '
        Me.panData.BackColor = System.Drawing.Color.Transparent
        Me.panData.Controls.Add(Me.TextBox3)
        Me.panData.Controls.Add(Me.lblData)
        Me.panData.Controls.Add(Me.chkDomy)
        Me.panData.Controls.Add(Me.lblCzas)
        Me.panData.Controls.Add(Me.DzienTygodnia)
        Me.panData.Controls.Add(Me.lblDzienTyg)
        Me.panData.Controls.Add(Me.chkKalendarz)
        Me.panData.Controls.Add(Me.Data)
        Me.panData.Controls.Add(Me.Czas)
        Me.panData.Location = New System.Drawing.Point(88, 53)
        Me.panData.Name = "panData"
        Me.panData.Size = New System.Drawing.Size(815, 251)
        Me.panData.TabIndex = 155
        '
        'TextBox3
        '
        Me.TextBox3.AcceptsReturn = True
        Me.TextBox3.BackColor = System.Drawing.Color.White
        Me.TextBox3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TextBox3.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.TextBox3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBox3.Location = New System.Drawing.Point(3402, 7)
        Me.TextBox3.MaxLength = 1
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.ReadOnly = True
        Me.TextBox3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TextBox3.Size = New System.Drawing.Size(16, 32)
        Me.TextBox3.TabIndex = 157
        Me.TextBox3.TabStop = False
        Me.TextBox3.Text = "."
        Me.TextBox3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblCzas
        '
        Me.lblCzas.BackColor = System.Drawing.Color.Transparent
        Me.lblCzas.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCzas.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblCzas.ForeColor = System.Drawing.Color.White
        Me.lblCzas.Location = New System.Drawing.Point(11, 47)
        Me.lblCzas.Name = "lblCzas"
        Me.lblCzas.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCzas.Size = New System.Drawing.Size(143, 18)
        Me.lblCzas.TabIndex = 130
        Me.lblCzas.Text = "czas rzeczywisty"
        '
        'lblDzienTyg
        '
        Me.lblDzienTyg.BackColor = System.Drawing.Color.Transparent
        Me.lblDzienTyg.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDzienTyg.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblDzienTyg.ForeColor = System.Drawing.Color.White
        Me.lblDzienTyg.Location = New System.Drawing.Point(497, 14)
        Me.lblDzienTyg.Name = "lblDzienTyg"
        Me.lblDzienTyg.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDzienTyg.Size = New System.Drawing.Size(108, 18)
        Me.lblDzienTyg.TabIndex = 156
        Me.lblDzienTyg.Text = "dzień tygodnia"
        Me.lblDzienTyg.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'chkKalendarz
        '
        Me.chkKalendarz.AutoSize = True
        Me.chkKalendarz.BackColor = System.Drawing.Color.Transparent
        Me.chkKalendarz.Checked = True
        Me.chkKalendarz.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkKalendarz.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.chkKalendarz.ForeColor = System.Drawing.Color.White
        Me.chkKalendarz.Location = New System.Drawing.Point(634, 45)
        Me.chkKalendarz.Name = "chkKalendarz"
        Me.chkKalendarz.Size = New System.Drawing.Size(183, 22)
        Me.chkKalendarz.TabIndex = 156
        Me.chkKalendarz.Text = "kalendarz 1753 - 9998"
        Me.chkKalendarz.UseVisualStyleBackColor = False
        '
        'Kalendarz
        '
        Me.Kalendarz.BackColor = System.Drawing.Color.White
        Me.Kalendarz.CalendarDimensions = New System.Drawing.Size(3, 1)
        Me.Kalendarz.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Kalendarz.Location = New System.Drawing.Point(88, 142)
        Me.Kalendarz.Name = "Kalendarz"
        Me.Kalendarz.TabIndex = 180
        '
        'frmMiastaDMR
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.BackgroundImage = My.Resources.Resources.niebo_blue
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(990, 667)
        Me.ControlBox = False
        Me.Controls.Add(Me.panMiasto)
        Me.Controls.Add(Me.cmdExit)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.Kalendarz)
        Me.Controls.Add(Me.panData)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmMiastaDMR"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.fraMiasto.ResumeLayout(False)
        Me.panMiasto.ResumeLayout(False)
        Me.panMiasto.PerformLayout()
        CType(Me.txtSzerMinuty, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDlugMinuty, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDlugStopien, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSzerStopien, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fraKomunikat.ResumeLayout(False)
        Me.panData.ResumeLayout(False)
        Me.panData.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents TextBox3 As System.Windows.Forms.TextBox
End Class
