Partial Class frmInfo
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmInfo))
        Me.cmdInny = New System.Windows.Forms.Button()
        Me.cmdOK = New System.Windows.Forms.Button()
        Me.fraPorod = New System.Windows.Forms.GroupBox()
        Me.lblIle = New System.Windows.Forms.Label()
        Me.txtIle = New System.Windows.Forms.NumericUpDown()
        Me.optPo = New System.Windows.Forms.RadioButton()
        Me.optW = New System.Windows.Forms.RadioButton()
        Me.optPrzed = New System.Windows.Forms.RadioButton()
        Me.lblTermin = New System.Windows.Forms.Label()
        Me.fraKorelacja = New System.Windows.Forms.GroupBox()
        Me.lblRadix3 = New System.Windows.Forms.Label()
        Me.lblPoczęcie3 = New System.Windows.Forms.Label()
        Me.lblRadix2 = New System.Windows.Forms.Label()
        Me.lblRadix1 = New System.Windows.Forms.Label()
        Me.lblPoczęcie2 = New System.Windows.Forms.Label()
        Me.lblPoczęcie1 = New System.Windows.Forms.Label()
        Me.fraTermin = New System.Windows.Forms.GroupBox()
        Me.optTermin3 = New System.Windows.Forms.RadioButton()
        Me.optTermin2 = New System.Windows.Forms.RadioButton()
        Me.optTermin1 = New System.Windows.Forms.RadioButton()
        Me.optTermin0 = New System.Windows.Forms.RadioButton()
        Me.lblCzas = New System.Windows.Forms.Label()
        Me.fraMiejsce = New System.Windows.Forms.GroupBox()
        Me.panMiasta = New System.Windows.Forms.Panel()
        Me.txtTablica = New System.Windows.Forms.TextBox()
        Me.cmdInfo = New System.Windows.Forms.Button()
        Me.lblTablica = New System.Windows.Forms.Label()
        Me.lblSepSzerStopien = New System.Windows.Forms.TextBox()
        Me.lblSepSzerMinuty = New System.Windows.Forms.TextBox()
        Me.lblSepDlugMinuty = New System.Windows.Forms.TextBox()
        Me.lblSepDlugStopien = New System.Windows.Forms.TextBox()
        Me.cboTowns = New System.Windows.Forms.ComboBox()
        Me.fraMiasto = New System.Windows.Forms.GroupBox()
        Me.optZagraniczne = New System.Windows.Forms.RadioButton()
        Me.optPolskie = New System.Windows.Forms.RadioButton()
        Me.txtNS = New System.Windows.Forms.TextBox()
        Me.txtWE = New System.Windows.Forms.TextBox()
        Me.txtSzerMinuty = New System.Windows.Forms.NumericUpDown()
        Me.txtDlugMinuty = New System.Windows.Forms.NumericUpDown()
        Me.txtSzerStopien = New System.Windows.Forms.NumericUpDown()
        Me.txtDlugStopien = New System.Windows.Forms.NumericUpDown()
        Me.lblSzerGeogr = New System.Windows.Forms.Label()
        Me.lblDlugGeogr = New System.Windows.Forms.Label()
        Me.cmdMiasto = New System.Windows.Forms.Button()
        Me.cmdKomputer = New System.Windows.Forms.Button()
        Me.lblPanstwo = New System.Windows.Forms.Label()
        Me.lblMiasto = New System.Windows.Forms.Label()
        Me.txtPanstwo = New System.Windows.Forms.TextBox()
        Me.txtMiasto = New System.Windows.Forms.TextBox()
        Me.cboMiasta = New System.Windows.Forms.ComboBox()
        Me.cboTown = New System.Windows.Forms.ComboBox()
        Me.cboPanstwo = New System.Windows.Forms.ComboBox()
        Me.cmdNext = New System.Windows.Forms.Button()
        Me.cmdNowy = New System.Windows.Forms.Button()
        Me.cmdPrev = New System.Windows.Forms.Button()
        Me.cmdMenu = New System.Windows.Forms.Button()
        Me.fraPorod.SuspendLayout()
        CType(Me.txtIle, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fraKorelacja.SuspendLayout()
        Me.fraTermin.SuspendLayout()
        Me.fraMiejsce.SuspendLayout()
        Me.panMiasta.SuspendLayout()
        Me.fraMiasto.SuspendLayout()
        CType(Me.txtSzerMinuty, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDlugMinuty, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSzerStopien, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDlugStopien, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        'cmdInny
        Me.cmdInny.BackColor = System.Drawing.SystemColors.Control
        Me.cmdInny.Enabled = False
        Me.cmdInny.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cmdInny.Location = New System.Drawing.Point(274, 596)
        Me.cmdInny.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdInny.Name = "cmdInny"
        Me.cmdInny.Size = New System.Drawing.Size(187, 32)
        Me.cmdInny.TabIndex = 4
        Me.cmdInny.Text = "Wybierz inny termin"
        Me.cmdInny.UseVisualStyleBackColor = False
        'cmdOK
        Me.cmdOK.BackColor = System.Drawing.SystemColors.Control
        Me.cmdOK.Enabled = False
        Me.cmdOK.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cmdOK.Location = New System.Drawing.Point(769, 596)
        Me.cmdOK.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(186, 32)
        Me.cmdOK.TabIndex = 5
        Me.cmdOK.Text = "Wykreśl horoskop"
        Me.cmdOK.UseVisualStyleBackColor = False
        'fraPorod
        Me.fraPorod.BackColor = System.Drawing.Color.Transparent
        Me.fraPorod.Controls.Add(Me.lblIle)
        Me.fraPorod.Controls.Add(Me.txtIle)
        Me.fraPorod.Controls.Add(Me.optPo)
        Me.fraPorod.Controls.Add(Me.optW)
        Me.fraPorod.Controls.Add(Me.optPrzed)
        Me.fraPorod.Controls.Add(Me.lblTermin)
        Me.fraPorod.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.fraPorod.ForeColor = System.Drawing.Color.White
        Me.fraPorod.Location = New System.Drawing.Point(44, 26)
        Me.fraPorod.Name = "fraPorod"
        Me.fraPorod.Size = New System.Drawing.Size(280, 219)
        Me.fraPorod.TabIndex = 6
        Me.fraPorod.TabStop = False
        Me.fraPorod.Text = "Czas porodu"
        'lblIle
        Me.lblIle.AutoSize = True
        Me.lblIle.BackColor = System.Drawing.Color.Transparent
        Me.lblIle.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblIle.ForeColor = System.Drawing.Color.White
        Me.lblIle.Location = New System.Drawing.Point(105, 173)
        Me.lblIle.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.lblIle.Name = "lblIle"
        Me.lblIle.Size = New System.Drawing.Size(71, 22)
        Me.lblIle.TabIndex = 15
        Me.lblIle.Text = "tygodni"
        'txtIle
        Me.txtIle.Enabled = False
        Me.txtIle.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtIle.Location = New System.Drawing.Point(34, 168)
        Me.txtIle.Margin = New System.Windows.Forms.Padding(6, 5, 6, 5)
        Me.txtIle.Maximum = New Decimal(New Integer() {12, 0, 0, 0})
        Me.txtIle.Name = "txtIle"
        Me.txtIle.Size = New System.Drawing.Size(59, 29)
        Me.txtIle.TabIndex = 14
        Me.txtIle.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        'optPo
        Me.optPo.AutoSize = True
        Me.optPo.BackColor = System.Drawing.Color.Transparent
        Me.optPo.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.optPo.ForeColor = System.Drawing.Color.White
        Me.optPo.Location = New System.Drawing.Point(34, 135)
        Me.optPo.Margin = New System.Windows.Forms.Padding(6, 5, 6, 5)
        Me.optPo.Name = "optPo"
        Me.optPo.Size = New System.Drawing.Size(124, 26)
        Me.optPo.TabIndex = 13
        Me.optPo.Text = "Po terminie"
        Me.optPo.UseVisualStyleBackColor = False
        'optW
        Me.optW.AutoSize = True
        Me.optW.BackColor = System.Drawing.Color.Transparent
        Me.optW.Checked = True
        Me.optW.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.optW.ForeColor = System.Drawing.Color.Red
        Me.optW.Location = New System.Drawing.Point(34, 102)
        Me.optW.Margin = New System.Windows.Forms.Padding(6, 5, 6, 5)
        Me.optW.Name = "optW"
        Me.optW.Size = New System.Drawing.Size(119, 26)
        Me.optW.TabIndex = 12
        Me.optW.TabStop = True
        Me.optW.Text = "W terminie"
        Me.optW.UseVisualStyleBackColor = False
        'optPrzed
        Me.optPrzed.AutoSize = True
        Me.optPrzed.BackColor = System.Drawing.Color.Transparent
        Me.optPrzed.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.optPrzed.ForeColor = System.Drawing.Color.Transparent
        Me.optPrzed.Location = New System.Drawing.Point(34, 71)
        Me.optPrzed.Margin = New System.Windows.Forms.Padding(6, 5, 6, 5)
        Me.optPrzed.Name = "optPrzed"
        Me.optPrzed.Size = New System.Drawing.Size(162, 26)
        Me.optPrzed.TabIndex = 11
        Me.optPrzed.Text = "Przed terminem"
        Me.optPrzed.UseVisualStyleBackColor = False
        'lblTermin
        Me.lblTermin.AutoSize = True
        Me.lblTermin.BackColor = System.Drawing.Color.Transparent
        Me.lblTermin.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblTermin.ForeColor = System.Drawing.Color.White
        Me.lblTermin.Location = New System.Drawing.Point(30, 41)
        Me.lblTermin.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.lblTermin.Name = "lblTermin"
        Me.lblTermin.Size = New System.Drawing.Size(192, 22)
        Me.lblTermin.TabIndex = 10
        Me.lblTermin.Text = "Określ termin porodu:"
        'fraKorelacja
        Me.fraKorelacja.BackColor = System.Drawing.Color.Transparent
        Me.fraKorelacja.Controls.Add(Me.lblRadix3)
        Me.fraKorelacja.Controls.Add(Me.lblPoczęcie3)
        Me.fraKorelacja.Controls.Add(Me.lblRadix2)
        Me.fraKorelacja.Controls.Add(Me.lblRadix1)
        Me.fraKorelacja.Controls.Add(Me.lblPoczęcie2)
        Me.fraKorelacja.Controls.Add(Me.lblPoczęcie1)
        Me.fraKorelacja.Enabled = False
        Me.fraKorelacja.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.fraKorelacja.ForeColor = System.Drawing.Color.White
        Me.fraKorelacja.Location = New System.Drawing.Point(675, 26)
        Me.fraKorelacja.Name = "fraKorelacja"
        Me.fraKorelacja.Size = New System.Drawing.Size(280, 219)
        Me.fraKorelacja.TabIndex = 7
        Me.fraKorelacja.TabStop = False
        Me.fraKorelacja.Text = "Skorelowane horoskopy"
        'lblRadix3
        Me.lblRadix3.AutoSize = True
        Me.lblRadix3.BackColor = System.Drawing.Color.Transparent
        Me.lblRadix3.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblRadix3.ForeColor = System.Drawing.Color.White
        Me.lblRadix3.Location = New System.Drawing.Point(14, 181)
        Me.lblRadix3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblRadix3.Name = "lblRadix3"
        Me.lblRadix3.Size = New System.Drawing.Size(162, 22)
        Me.lblRadix3.TabIndex = 6
        Me.lblRadix3.Text = "Miejsce urodzenia"
        'lblPoczęcie3
        Me.lblPoczęcie3.AutoSize = True
        Me.lblPoczęcie3.BackColor = System.Drawing.Color.Transparent
        Me.lblPoczęcie3.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblPoczęcie3.ForeColor = System.Drawing.Color.White
        Me.lblPoczęcie3.Location = New System.Drawing.Point(14, 96)
        Me.lblPoczęcie3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblPoczęcie3.Name = "lblPoczęcie3"
        Me.lblPoczęcie3.Size = New System.Drawing.Size(156, 22)
        Me.lblPoczęcie3.TabIndex = 5
        Me.lblPoczęcie3.Text = "Miejsce poczęcia"
        'lblRadix2
        Me.lblRadix2.AutoSize = True
        Me.lblRadix2.BackColor = System.Drawing.Color.Transparent
        Me.lblRadix2.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblRadix2.ForeColor = System.Drawing.Color.White
        Me.lblRadix2.Location = New System.Drawing.Point(14, 156)
        Me.lblRadix2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblRadix2.Name = "lblRadix2"
        Me.lblRadix2.Size = New System.Drawing.Size(136, 22)
        Me.lblRadix2.TabIndex = 4
        Me.lblRadix2.Text = "Data urodzenia"
        'lblRadix1
        Me.lblRadix1.AutoSize = True
        Me.lblRadix1.BackColor = System.Drawing.Color.Transparent
        Me.lblRadix1.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblRadix1.ForeColor = System.Drawing.Color.White
        Me.lblRadix1.Location = New System.Drawing.Point(14, 126)
        Me.lblRadix1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblRadix1.Name = "lblRadix1"
        Me.lblRadix1.Size = New System.Drawing.Size(63, 22)
        Me.lblRadix1.TabIndex = 3
        Me.lblRadix1.Text = "Radix:"
        'lblPoczęcie2
        Me.lblPoczęcie2.AutoSize = True
        Me.lblPoczęcie2.BackColor = System.Drawing.Color.Transparent
        Me.lblPoczęcie2.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblPoczęcie2.ForeColor = System.Drawing.Color.White
        Me.lblPoczęcie2.Location = New System.Drawing.Point(14, 71)
        Me.lblPoczęcie2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblPoczęcie2.Name = "lblPoczęcie2"
        Me.lblPoczęcie2.Size = New System.Drawing.Size(130, 22)
        Me.lblPoczęcie2.TabIndex = 2
        Me.lblPoczęcie2.Text = "Data poczęcia"
        'lblPoczęcie1
        Me.lblPoczęcie1.AutoSize = True
        Me.lblPoczęcie1.BackColor = System.Drawing.Color.Transparent
        Me.lblPoczęcie1.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblPoczęcie1.ForeColor = System.Drawing.Color.White
        Me.lblPoczęcie1.Location = New System.Drawing.Point(14, 41)
        Me.lblPoczęcie1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblPoczęcie1.Name = "lblPoczęcie1"
        Me.lblPoczęcie1.Size = New System.Drawing.Size(94, 22)
        Me.lblPoczęcie1.TabIndex = 1
        Me.lblPoczęcie1.Text = "Poczęcie:"
        'fraTermin
        Me.fraTermin.BackColor = System.Drawing.Color.Transparent
        Me.fraTermin.Controls.Add(Me.optTermin3)
        Me.fraTermin.Controls.Add(Me.optTermin2)
        Me.fraTermin.Controls.Add(Me.optTermin1)
        Me.fraTermin.Controls.Add(Me.optTermin0)
        Me.fraTermin.Controls.Add(Me.lblCzas)
        Me.fraTermin.Enabled = False
        Me.fraTermin.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.fraTermin.ForeColor = System.Drawing.Color.White
        Me.fraTermin.Location = New System.Drawing.Point(361, 26)
        Me.fraTermin.Name = "fraTermin"
        Me.fraTermin.Size = New System.Drawing.Size(280, 219)
        Me.fraTermin.TabIndex = 8
        Me.fraTermin.TabStop = False
        Me.fraTermin.Text = "Czas poczęcia"
        'optTermin3
        Me.optTermin3.AutoSize = True
        Me.optTermin3.BackColor = System.Drawing.Color.Transparent
        Me.optTermin3.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.optTermin3.ForeColor = System.Drawing.Color.White
        Me.optTermin3.Location = New System.Drawing.Point(14, 171)
        Me.optTermin3.Margin = New System.Windows.Forms.Padding(4)
        Me.optTermin3.Name = "optTermin3"
        Me.optTermin3.Size = New System.Drawing.Size(237, 26)
        Me.optTermin3.TabIndex = 13
        Me.optTermin3.Text = "04.01.2013  12:00  GMT"
        Me.optTermin3.UseVisualStyleBackColor = False
        'optTermin2
        Me.optTermin2.AutoSize = True
        Me.optTermin2.BackColor = System.Drawing.Color.Transparent
        Me.optTermin2.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.optTermin2.ForeColor = System.Drawing.Color.White
        Me.optTermin2.Location = New System.Drawing.Point(14, 140)
        Me.optTermin2.Margin = New System.Windows.Forms.Padding(4)
        Me.optTermin2.Name = "optTermin2"
        Me.optTermin2.Size = New System.Drawing.Size(237, 26)
        Me.optTermin2.TabIndex = 12
        Me.optTermin2.Text = "03.01.2013  12:00  GMT"
        Me.optTermin2.UseVisualStyleBackColor = False
        'optTermin1
        Me.optTermin1.AutoSize = True
        Me.optTermin1.BackColor = System.Drawing.Color.Transparent
        Me.optTermin1.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.optTermin1.ForeColor = System.Drawing.Color.White
        Me.optTermin1.Location = New System.Drawing.Point(14, 109)
        Me.optTermin1.Margin = New System.Windows.Forms.Padding(4)
        Me.optTermin1.Name = "optTermin1"
        Me.optTermin1.Size = New System.Drawing.Size(237, 26)
        Me.optTermin1.TabIndex = 11
        Me.optTermin1.Text = "02.01.2013  12:00  GMT"
        Me.optTermin1.UseVisualStyleBackColor = False
        'optTermin0
        Me.optTermin0.AutoSize = True
        Me.optTermin0.BackColor = System.Drawing.Color.Transparent
        Me.optTermin0.Checked = True
        Me.optTermin0.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.optTermin0.ForeColor = System.Drawing.Color.Red
        Me.optTermin0.Location = New System.Drawing.Point(14, 78)
        Me.optTermin0.Margin = New System.Windows.Forms.Padding(4)
        Me.optTermin0.Name = "optTermin0"
        Me.optTermin0.Size = New System.Drawing.Size(237, 26)
        Me.optTermin0.TabIndex = 10
        Me.optTermin0.TabStop = True
        Me.optTermin0.Text = "01.01.2013  12:00  GMT"
        Me.optTermin0.UseVisualStyleBackColor = False
        'lblCzas
        Me.lblCzas.AutoSize = True
        Me.lblCzas.BackColor = System.Drawing.Color.Transparent
        Me.lblCzas.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblCzas.ForeColor = System.Drawing.Color.White
        Me.lblCzas.Location = New System.Drawing.Point(10, 41)
        Me.lblCzas.Name = "lblCzas"
        Me.lblCzas.Size = New System.Drawing.Size(195, 22)
        Me.lblCzas.TabIndex = 9
        Me.lblCzas.Text = "Określ czas poczęcia:"
        'fraMiejsce
        Me.fraMiejsce.BackColor = System.Drawing.Color.Transparent
        Me.fraMiejsce.Controls.Add(Me.panMiasta)
        Me.fraMiejsce.Enabled = False
        Me.fraMiejsce.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.fraMiejsce.ForeColor = System.Drawing.Color.White
        Me.fraMiejsce.Location = New System.Drawing.Point(44, 269)
        Me.fraMiejsce.Name = "fraMiejsce"
        Me.fraMiejsce.Size = New System.Drawing.Size(911, 296)
        Me.fraMiejsce.TabIndex = 0
        Me.fraMiejsce.TabStop = False
        Me.fraMiejsce.Text = "Miejsce poczęcia"
        'panMiasta
        Me.panMiasta.BackColor = System.Drawing.Color.Transparent
        Me.panMiasta.Controls.Add(Me.txtTablica)
        Me.panMiasta.Controls.Add(Me.cmdInfo)
        Me.panMiasta.Controls.Add(Me.lblTablica)
        Me.panMiasta.Controls.Add(Me.lblSepSzerStopien)
        Me.panMiasta.Controls.Add(Me.lblSepSzerMinuty)
        Me.panMiasta.Controls.Add(Me.lblSepDlugMinuty)
        Me.panMiasta.Controls.Add(Me.lblSepDlugStopien)
        Me.panMiasta.Controls.Add(Me.cboTowns)
        Me.panMiasta.Controls.Add(Me.fraMiasto)
        Me.panMiasta.Controls.Add(Me.txtNS)
        Me.panMiasta.Controls.Add(Me.txtWE)
        Me.panMiasta.Controls.Add(Me.txtSzerMinuty)
        Me.panMiasta.Controls.Add(Me.txtDlugMinuty)
        Me.panMiasta.Controls.Add(Me.txtSzerStopien)
        Me.panMiasta.Controls.Add(Me.txtDlugStopien)
        Me.panMiasta.Controls.Add(Me.lblSzerGeogr)
        Me.panMiasta.Controls.Add(Me.lblDlugGeogr)
        Me.panMiasta.Controls.Add(Me.cmdMiasto)
        Me.panMiasta.Controls.Add(Me.cmdKomputer)
        Me.panMiasta.Controls.Add(Me.lblPanstwo)
        Me.panMiasta.Controls.Add(Me.lblMiasto)
        Me.panMiasta.Controls.Add(Me.txtPanstwo)
        Me.panMiasta.Controls.Add(Me.txtMiasto)
        Me.panMiasta.Controls.Add(Me.cboMiasta)
        Me.panMiasta.Controls.Add(Me.cboTown)
        Me.panMiasta.Controls.Add(Me.cboPanstwo)
        Me.panMiasta.Location = New System.Drawing.Point(1, 31)
        Me.panMiasta.Name = "panMiasta"
        Me.panMiasta.Size = New System.Drawing.Size(904, 259)
        Me.panMiasta.TabIndex = 132
        'txtTablica
        Me.txtTablica.AcceptsReturn = True
        Me.txtTablica.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtTablica.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtTablica.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtTablica.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTablica.Location = New System.Drawing.Point(229, 141)
        Me.txtTablica.MaxLength = 6
        Me.txtTablica.Name = "txtTablica"
        Me.txtTablica.ReadOnly = True
        Me.txtTablica.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtTablica.Size = New System.Drawing.Size(75, 32)
        Me.txtTablica.TabIndex = 175
        Me.txtTablica.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        'cmdInfo
        Me.cmdInfo.BackColor = System.Drawing.Color.PaleGreen
        Me.cmdInfo.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdInfo.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdInfo.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cmdInfo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdInfo.Location = New System.Drawing.Point(306, 141)
        Me.cmdInfo.Name = "cmdInfo"
        Me.cmdInfo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdInfo.Size = New System.Drawing.Size(384, 32)
        Me.cmdInfo.TabIndex = 174
        Me.cmdInfo.TabStop = False
        Me.cmdInfo.Text = "Sprawdź tablicę stref po korekcie danych"
        Me.cmdInfo.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmdInfo.UseVisualStyleBackColor = False
        Me.cmdInfo.Visible = False
        'lblTablica
        Me.lblTablica.BackColor = System.Drawing.Color.Transparent
        Me.lblTablica.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTablica.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblTablica.ForeColor = System.Drawing.Color.Transparent
        Me.lblTablica.Location = New System.Drawing.Point(30, 143)
        Me.lblTablica.Name = "lblTablica"
        Me.lblTablica.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTablica.Size = New System.Drawing.Size(172, 17)
        Me.lblTablica.TabIndex = 152
        Me.lblTablica.Text = "tablica stref czasowych"
        'lblSepSzerStopien
        Me.lblSepSzerStopien.AcceptsReturn = True
        Me.lblSepSzerStopien.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblSepSzerStopien.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.lblSepSzerStopien.Font = New System.Drawing.Font("Arial Narrow", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblSepSzerStopien.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblSepSzerStopien.Location = New System.Drawing.Point(560, 105)
        Me.lblSepSzerStopien.MaxLength = 1
        Me.lblSepSzerStopien.Name = "lblSepSzerStopien"
        Me.lblSepSzerStopien.ReadOnly = True
        Me.lblSepSzerStopien.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSepSzerStopien.Size = New System.Drawing.Size(16, 32)
        Me.lblSepSzerStopien.TabIndex = 151
        Me.lblSepSzerStopien.TabStop = False
        Me.lblSepSzerStopien.Text = "°"
        Me.lblSepSzerStopien.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        'lblSepSzerMinuty
        Me.lblSepSzerMinuty.AcceptsReturn = True
        Me.lblSepSzerMinuty.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblSepSzerMinuty.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.lblSepSzerMinuty.Font = New System.Drawing.Font("Arial Narrow", 15.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblSepSzerMinuty.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblSepSzerMinuty.Location = New System.Drawing.Point(636, 105)
        Me.lblSepSzerMinuty.MaxLength = 1
        Me.lblSepSzerMinuty.Name = "lblSepSzerMinuty"
        Me.lblSepSzerMinuty.ReadOnly = True
        Me.lblSepSzerMinuty.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSepSzerMinuty.Size = New System.Drawing.Size(16, 32)
        Me.lblSepSzerMinuty.TabIndex = 150
        Me.lblSepSzerMinuty.TabStop = False
        Me.lblSepSzerMinuty.Text = "'"
        'lblSepDlugMinuty
        Me.lblSepDlugMinuty.AcceptsReturn = True
        Me.lblSepDlugMinuty.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblSepDlugMinuty.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.lblSepDlugMinuty.Font = New System.Drawing.Font("Arial Narrow", 15.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblSepDlugMinuty.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblSepDlugMinuty.Location = New System.Drawing.Point(636, 72)
        Me.lblSepDlugMinuty.MaxLength = 1
        Me.lblSepDlugMinuty.Name = "lblSepDlugMinuty"
        Me.lblSepDlugMinuty.ReadOnly = True
        Me.lblSepDlugMinuty.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSepDlugMinuty.Size = New System.Drawing.Size(16, 32)
        Me.lblSepDlugMinuty.TabIndex = 149
        Me.lblSepDlugMinuty.TabStop = False
        Me.lblSepDlugMinuty.Text = "'"
        'lblSepDlugStopien
        Me.lblSepDlugStopien.AcceptsReturn = True
        Me.lblSepDlugStopien.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblSepDlugStopien.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.lblSepDlugStopien.Font = New System.Drawing.Font("Arial Narrow", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblSepDlugStopien.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblSepDlugStopien.Location = New System.Drawing.Point(560, 72)
        Me.lblSepDlugStopien.MaxLength = 1
        Me.lblSepDlugStopien.Name = "lblSepDlugStopien"
        Me.lblSepDlugStopien.ReadOnly = True
        Me.lblSepDlugStopien.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSepDlugStopien.Size = New System.Drawing.Size(16, 32)
        Me.lblSepDlugStopien.TabIndex = 148
        Me.lblSepDlugStopien.TabStop = False
        Me.lblSepDlugStopien.Text = "°"
        Me.lblSepDlugStopien.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        'cboTowns
        Me.cboTowns.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cboTowns.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboTowns.Enabled = False
        Me.cboTowns.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cboTowns.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboTowns.Location = New System.Drawing.Point(33, 210)
        Me.cboTowns.Name = "cboTowns"
        Me.cboTowns.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboTowns.Size = New System.Drawing.Size(657, 30)
        Me.cboTowns.Sorted = True
        Me.cboTowns.TabIndex = 147
        Me.cboTowns.Text = " alfabetyczny spis państw i miast zagranicznych"
        Me.cboTowns.Visible = False
        'fraMiasto
        Me.fraMiasto.BackColor = System.Drawing.SystemColors.Control
        Me.fraMiasto.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.fraMiasto.Controls.Add(Me.optZagraniczne)
        Me.fraMiasto.Controls.Add(Me.optPolskie)
        Me.fraMiasto.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraMiasto.Location = New System.Drawing.Point(707, 179)
        Me.fraMiasto.Name = "fraMiasto"
        Me.fraMiasto.Padding = New System.Windows.Forms.Padding(0)
        Me.fraMiasto.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraMiasto.Size = New System.Drawing.Size(197, 61)
        Me.fraMiasto.TabIndex = 144
        Me.fraMiasto.TabStop = False
        'optZagraniczne
        Me.optZagraniczne.Appearance = System.Windows.Forms.Appearance.Button
        Me.optZagraniczne.BackColor = System.Drawing.SystemColors.Control
        Me.optZagraniczne.Cursor = System.Windows.Forms.Cursors.Default
        Me.optZagraniczne.Enabled = False
        Me.optZagraniczne.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.optZagraniczne.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optZagraniczne.Location = New System.Drawing.Point(0, 30)
        Me.optZagraniczne.Name = "optZagraniczne"
        Me.optZagraniczne.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optZagraniczne.Size = New System.Drawing.Size(197, 31)
        Me.optZagraniczne.TabIndex = 47
        Me.optZagraniczne.Text = "Miasto Zagraniczne"
        Me.optZagraniczne.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.optZagraniczne.UseVisualStyleBackColor = False
        'optPolskie
        Me.optPolskie.Appearance = System.Windows.Forms.Appearance.Button
        Me.optPolskie.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.optPolskie.Checked = True
        Me.optPolskie.Cursor = System.Windows.Forms.Cursors.Default
        Me.optPolskie.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.optPolskie.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optPolskie.Location = New System.Drawing.Point(0, 0)
        Me.optPolskie.Name = "optPolskie"
        Me.optPolskie.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optPolskie.Size = New System.Drawing.Size(197, 31)
        Me.optPolskie.TabIndex = 46
        Me.optPolskie.TabStop = True
        Me.optPolskie.Text = "Miasto Polskie"
        Me.optPolskie.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.optPolskie.UseVisualStyleBackColor = False
        'txtNS
        Me.txtNS.AcceptsReturn = True
        Me.txtNS.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtNS.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtNS.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtNS.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtNS.Location = New System.Drawing.Point(652, 105)
        Me.txtNS.MaxLength = 1
        Me.txtNS.Multiline = True
        Me.txtNS.Name = "txtNS"
        Me.txtNS.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtNS.Size = New System.Drawing.Size(38, 32)
        Me.txtNS.TabIndex = 143
        Me.txtNS.TabStop = False
        Me.txtNS.Text = "N"
        Me.txtNS.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        'txtWE
        Me.txtWE.AcceptsReturn = True
        Me.txtWE.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtWE.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtWE.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtWE.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtWE.Location = New System.Drawing.Point(652, 72)
        Me.txtWE.MaxLength = 1
        Me.txtWE.Multiline = True
        Me.txtWE.Name = "txtWE"
        Me.txtWE.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtWE.Size = New System.Drawing.Size(38, 32)
        Me.txtWE.TabIndex = 142
        Me.txtWE.TabStop = False
        Me.txtWE.Text = "E"
        Me.txtWE.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        'txtSzerMinuty
        Me.txtSzerMinuty.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtSzerMinuty.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtSzerMinuty.Location = New System.Drawing.Point(576, 105)
        Me.txtSzerMinuty.Maximum = New Decimal(New Integer() {59, 0, 0, 0})
        Me.txtSzerMinuty.Name = "txtSzerMinuty"
        Me.txtSzerMinuty.Size = New System.Drawing.Size(60, 32)
        Me.txtSzerMinuty.TabIndex = 139
        Me.txtSzerMinuty.Tag = ""
        Me.txtSzerMinuty.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        'txtDlugMinuty
        Me.txtDlugMinuty.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtDlugMinuty.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtDlugMinuty.Location = New System.Drawing.Point(576, 72)
        Me.txtDlugMinuty.Maximum = New Decimal(New Integer() {59, 0, 0, 0})
        Me.txtDlugMinuty.Name = "txtDlugMinuty"
        Me.txtDlugMinuty.Size = New System.Drawing.Size(60, 32)
        Me.txtDlugMinuty.TabIndex = 138
        Me.txtDlugMinuty.Tag = ""
        Me.txtDlugMinuty.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        'txtSzerStopien
        Me.txtSzerStopien.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtSzerStopien.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtSzerStopien.Location = New System.Drawing.Point(500, 105)
        Me.txtSzerStopien.Maximum = New Decimal(New Integer() {89, 0, 0, 0})
        Me.txtSzerStopien.Name = "txtSzerStopien"
        Me.txtSzerStopien.Size = New System.Drawing.Size(60, 32)
        Me.txtSzerStopien.TabIndex = 135
        Me.txtSzerStopien.Tag = ""
        Me.txtSzerStopien.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        'txtDlugStopien
        Me.txtDlugStopien.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtDlugStopien.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtDlugStopien.Location = New System.Drawing.Point(500, 72)
        Me.txtDlugStopien.Maximum = New Decimal(New Integer() {180, 0, 0, 0})
        Me.txtDlugStopien.Name = "txtDlugStopien"
        Me.txtDlugStopien.Size = New System.Drawing.Size(60, 32)
        Me.txtDlugStopien.TabIndex = 134
        Me.txtDlugStopien.Tag = ""
        Me.txtDlugStopien.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        'lblSzerGeogr
        Me.lblSzerGeogr.BackColor = System.Drawing.Color.Transparent
        Me.lblSzerGeogr.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSzerGeogr.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblSzerGeogr.ForeColor = System.Drawing.Color.White
        Me.lblSzerGeogr.Location = New System.Drawing.Point(30, 111)
        Me.lblSzerGeogr.Name = "lblSzerGeogr"
        Me.lblSzerGeogr.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSzerGeogr.Size = New System.Drawing.Size(222, 20)
        Me.lblSzerGeogr.TabIndex = 133
        Me.lblSzerGeogr.Text = "szerokość geograficzna (N/S)"
        'lblDlugGeogr
        Me.lblDlugGeogr.BackColor = System.Drawing.Color.Transparent
        Me.lblDlugGeogr.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDlugGeogr.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblDlugGeogr.ForeColor = System.Drawing.Color.White
        Me.lblDlugGeogr.Location = New System.Drawing.Point(30, 79)
        Me.lblDlugGeogr.Name = "lblDlugGeogr"
        Me.lblDlugGeogr.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDlugGeogr.Size = New System.Drawing.Size(212, 20)
        Me.lblDlugGeogr.TabIndex = 132
        Me.lblDlugGeogr.Text = "długość geograficzna (E/W) "
        'cmdMiasto
        Me.cmdMiasto.BackColor = System.Drawing.SystemColors.Control
        Me.cmdMiasto.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdMiasto.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdMiasto.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdMiasto.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cmdMiasto.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdMiasto.Location = New System.Drawing.Point(707, 41)
        Me.cmdMiasto.Name = "cmdMiasto"
        Me.cmdMiasto.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdMiasto.Size = New System.Drawing.Size(197, 34)
        Me.cmdMiasto.TabIndex = 131
        Me.cmdMiasto.Text = "Nowa Miejscowość"
        Me.cmdMiasto.UseVisualStyleBackColor = False
        'cmdKomputer
        Me.cmdKomputer.BackColor = System.Drawing.SystemColors.Control
        Me.cmdKomputer.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdKomputer.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdKomputer.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdKomputer.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cmdKomputer.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdKomputer.Location = New System.Drawing.Point(707, 7)
        Me.cmdKomputer.Name = "cmdKomputer"
        Me.cmdKomputer.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdKomputer.Size = New System.Drawing.Size(197, 34)
        Me.cmdKomputer.TabIndex = 130
        Me.cmdKomputer.Text = "Obecna lokalizacja"
        Me.cmdKomputer.UseVisualStyleBackColor = False
        'lblPanstwo
        Me.lblPanstwo.BackColor = System.Drawing.Color.Transparent
        Me.lblPanstwo.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPanstwo.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblPanstwo.ForeColor = System.Drawing.Color.White
        Me.lblPanstwo.Location = New System.Drawing.Point(30, 46)
        Me.lblPanstwo.Name = "lblPanstwo"
        Me.lblPanstwo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPanstwo.Size = New System.Drawing.Size(73, 17)
        Me.lblPanstwo.TabIndex = 122
        Me.lblPanstwo.Text = "państwo"
        'lblMiasto
        Me.lblMiasto.BackColor = System.Drawing.Color.Transparent
        Me.lblMiasto.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblMiasto.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblMiasto.ForeColor = System.Drawing.Color.White
        Me.lblMiasto.Location = New System.Drawing.Point(30, 16)
        Me.lblMiasto.Name = "lblMiasto"
        Me.lblMiasto.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblMiasto.Size = New System.Drawing.Size(108, 18)
        Me.lblMiasto.TabIndex = 121
        Me.lblMiasto.Text = "miejscowość"
        'txtPanstwo
        Me.txtPanstwo.AcceptsReturn = True
        Me.txtPanstwo.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtPanstwo.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPanstwo.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtPanstwo.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPanstwo.Location = New System.Drawing.Point(229, 39)
        Me.txtPanstwo.MaxLength = 25
        Me.txtPanstwo.Name = "txtPanstwo"
        Me.txtPanstwo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPanstwo.Size = New System.Drawing.Size(461, 32)
        Me.txtPanstwo.TabIndex = 107
        Me.txtPanstwo.TabStop = False
        Me.txtPanstwo.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        'txtMiasto
        Me.txtMiasto.AcceptsReturn = True
        Me.txtMiasto.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtMiasto.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtMiasto.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtMiasto.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtMiasto.Location = New System.Drawing.Point(229, 6)
        Me.txtMiasto.MaxLength = 25
        Me.txtMiasto.Name = "txtMiasto"
        Me.txtMiasto.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtMiasto.Size = New System.Drawing.Size(461, 32)
        Me.txtMiasto.TabIndex = 106
        Me.txtMiasto.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        'cboMiasta
        Me.cboMiasta.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cboMiasta.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboMiasta.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cboMiasta.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboMiasta.Location = New System.Drawing.Point(33, 179)
        Me.cboMiasta.Name = "cboMiasta"
        Me.cboMiasta.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboMiasta.Size = New System.Drawing.Size(657, 30)
        Me.cboMiasta.Sorted = True
        Me.cboMiasta.TabIndex = 145
        Me.cboMiasta.Text = " alfabetyczny spis miejscowości polskich"
        'cboTown
        Me.cboTown.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cboTown.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboTown.Enabled = False
        Me.cboTown.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cboTown.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboTown.Location = New System.Drawing.Point(33, 179)
        Me.cboTown.Name = "cboTown"
        Me.cboTown.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboTown.Size = New System.Drawing.Size(657, 30)
        Me.cboTown.Sorted = True
        Me.cboTown.TabIndex = 146
        Me.cboTown.Text = " alfabetyczny spis miast i państw zagranicznych"
        'cboPanstwo
        Me.cboPanstwo.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cboPanstwo.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboPanstwo.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cboPanstwo.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboPanstwo.Items.AddRange(New Object() {"Afghanistan", "Aland Islands", "Albania", "Algeria", "Andorra", "Angola", "Antiqua and Barbuda", "Argentina", "Armenia", "Australia", "Austria", "Azerbaijan", "Bahamas", "Bahrain", "Bangladesh", "Barbados", "Belarus", "Belgium", "Belize", "Benin", "Bermuda", "Bhutan", "Bolivia", "Bosnia i Herzegovina", "Botswana", "Brazil", "Brunei", "Bulgaria", "Burkina Faso", "Burundi", "Cambodia", "Cameroon", "Canada AB - Alberta", "Canada BC - British Columbia", "Canada MB - Manitoba", "Canada NB - New Brunswick", "Canada NL - Newfoundland and Labrador", "Canada NS - Nova Scotia", "Canada NT - Northwest Territories", "Canada NU - Nunavut", "Canada ON - Ontario", "Canada PE - Prince Edward Island", "Canada QC - Quebec", "Canada SK - Saskatchewan", "Canada YT - Yukon", "Cape Verde", "Central African Republic", "Chad", "Chile", "China", "Colombia", "Comoros", "Congo", "Congo Democratic Repub.", "Costa Rica", "Croatia", "Cuba", "Cyprus", "Czechia", "Denmark", "Djibouti", "Dominica", "Dominican Republic", "East Timor", "Ecuador", "Egypt", "El Salvador", "England", "Equatorial Guinea", "Eritrea", "Estonia", "Eswatini", "Ethiopia", "Falkland Islands", "Faroe Islands", "Fiji", "Finland", "France", "French Guiana", "French Polynesia", "Gabon", "Gamnbnia", "Georgia", "Germany", "Ghana", "Gibraltar", "Greece", "Greenland", "Grenada", "Guam", "Guatemala", "Guernesey", "Guinea", "Guinea-Bissau", "Guyana", "Haiti", "Honduras", "Hungary", "Iceland", "India", "Indonesia", "Iran", "Iraq", "Ireland", "Ireland Nothern", "Isla of Man", "Israel", "Italy", "Ivory Coast", "Jamaica", "Japan", "Jersey", "Jordan", "Kazakhstan", "Kenya", "Kiribati", "Kosovo", "Kuwait", "Kyrgyzstan", "Laos", "Latvia", "Lebanon", "Lesotho", "Liberia", "Libya", "Liechtenstein", "Lithuania", "Luxembourg", "Macau", "Macedonia", "Madagascar", "Malawi", "Malaysia", "Maldives", "Mali", "Malta", "Marshall Islands", "Martinique", "Mauritania", "Mauritius", "Mazambique", "Mexico", "Micronesia", "Moldova", "Monaco", "Montenegro", "Morocco", "Myanmar (Burma)", "Namibia", "Nauru", "Nepal", "Netherlands", "Netherlands Antiles", "New Zeland", "Nicaragua", "Niger", "Niue", "Norfolk Island", "Norway", "Oman", "Pakistan", "Palau", "Panama", "Papua New Guinea", "Paraguay", "Peru", "Philippines", "Portugal", "Puerto Rico", "Qatar", "Reunion", "Romania", "Russia", "Rwanda", "Salomon Islands", "Samoa", "San Marino", "Sao Tome and Principe", "Scotland", "Senegal", "Serbia", "Seyshelles", "Sierra Leone", "Singapore", "Slovakia", "Slovenia", "Somalia", "South Africa", "South Arabia", "South Sudan", "Spain", "Sri Lanka", "St. Kitts and Nevis", "St. Lucia", "St. Vincent", "Sudan", "Suriname", "Sweden", "Switzerland", "Syria", "Taiwan", "Tajikistan", "Tanzania", "Thailand", "Togo", "Tonga", "Trinidad and Tobago", "Tunisia", "Turkey", "Turkmenistan", "Tuvalu", "Uganda", "Ukraine", "United Arab Emirates", "Uruguay", "USA AK - Alaska", "USA AL - Alabama", "USA AR - Arkansas", "USA AZ - Arizona", "USA CA - California", "USA CO - Colorado", "USA CT - Connecticut", "USA DC - District of Columbia", "USA DE - Delaware", "USA FL - Florida", "USA GA - Georgia", "USA HI - Hawaii", "USA IA - Iowa", "USA ID - Idaho", "USA IL - Illinois", "USA IN - Indiana", "USA KS - Kansas", "USA KY - Kentucky", "USA LA - Louisiana", "USA MA - Massachusetts", "USA MD - Maryland", "USA ME - Maine", "USA MI - Michigan", "USA MN - Minnesota", "USA MO - Missouri", "USA NC - North Carolina", "USA ND - North Dakota", "USA NE - Nebraska", "USA NH - New Hampshire", "USA NJ - New Jersey", "USA NM - New Mexico", "USA NV - Nevada", "USA NY - New York", "USA OH - Ohio", "USA OK - Oklahoma", "USA OR -Oregon", "USA pa - Pennsylvania", "USA RI - Rhode Island", "USA SC - South Carolina", "USA SD - South Dakota", "USA TN - Tennessee", "USA TX - Texas", "USA UT - Utah", "USA VA - Virginia", "USA VT - Vermont", "USA WA - Washington", "USA WI - Winconsin", "USA WV - West Virginia", "USA WY - Wyoming", "Uzbekistan", "Vanuatu", "Vatican", "Venezuela", "Vietnam", "Wales", "Western Sahara", "Yemen", "Zambia", "Zimbabwe"})
        Me.cboPanstwo.Location = New System.Drawing.Point(229, 39)
        Me.cboPanstwo.Name = "cboPanstwo"
        Me.cboPanstwo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboPanstwo.Size = New System.Drawing.Size(461, 32)
        Me.cboPanstwo.Sorted = True
        Me.cboPanstwo.TabIndex = 178
        Me.cboPanstwo.TabStop = False
        Me.cboPanstwo.Text = " alfabetyczny spis państw zagranicznych"
        'cmdNext
        Me.cmdNext.BackColor = System.Drawing.SystemColors.Control
        Me.cmdNext.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cmdNext.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdNext.Location = New System.Drawing.Point(675, 596)
        Me.cmdNext.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdNext.Name = "cmdNext"
        Me.cmdNext.Size = New System.Drawing.Size(86, 32)
        Me.cmdNext.TabIndex = 16
        Me.cmdNext.Text = "Dalej >"
        Me.cmdNext.UseVisualStyleBackColor = False
        'cmdNowy
        Me.cmdNowy.BackColor = System.Drawing.SystemColors.Control
        Me.cmdNowy.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cmdNowy.Location = New System.Drawing.Point(45, 596)
        Me.cmdNowy.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdNowy.Name = "cmdNowy"
        Me.cmdNowy.Size = New System.Drawing.Size(107, 32)
        Me.cmdNowy.TabIndex = 9
        Me.cmdNowy.Text = "Nowy"
        Me.cmdNowy.UseVisualStyleBackColor = False
        'cmdPrev
        Me.cmdPrev.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPrev.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cmdPrev.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPrev.Location = New System.Drawing.Point(581, 596)
        Me.cmdPrev.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdPrev.Name = "cmdPrev"
        Me.cmdPrev.Size = New System.Drawing.Size(86, 32)
        Me.cmdPrev.TabIndex = 17
        Me.cmdPrev.Text = "< Wróć"
        Me.cmdPrev.UseVisualStyleBackColor = False
        'cmdMenu
        Me.cmdMenu.BackColor = System.Drawing.SystemColors.Control
        Me.cmdMenu.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cmdMenu.Location = New System.Drawing.Point(159, 596)
        Me.cmdMenu.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdMenu.Name = "cmdMenu"
        Me.cmdMenu.Size = New System.Drawing.Size(107, 32)
        Me.cmdMenu.TabIndex = 18
        Me.cmdMenu.Text = "Menu"
        Me.cmdMenu.UseVisualStyleBackColor = False
        'frmInfo
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.BackgroundImage = My.Resources.Resources.niebo2
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(990, 667)
        Me.ControlBox = False
        Me.Controls.Add(Me.cmdMenu)
        Me.Controls.Add(Me.cmdPrev)
        Me.Controls.Add(Me.cmdNext)
        Me.Controls.Add(Me.cmdNowy)
        Me.Controls.Add(Me.fraTermin)
        Me.Controls.Add(Me.fraKorelacja)
        Me.Controls.Add(Me.fraPorod)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.cmdInny)
        Me.Controls.Add(Me.fraMiejsce)
        Me.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmInfo"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "SKORELOWANE HOROSKOPY"
        Me.fraPorod.ResumeLayout(False)
        Me.fraPorod.PerformLayout()
        CType(Me.txtIle, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fraKorelacja.ResumeLayout(False)
        Me.fraKorelacja.PerformLayout()
        Me.fraTermin.ResumeLayout(False)
        Me.fraTermin.PerformLayout()
        Me.fraMiejsce.ResumeLayout(False)
        Me.panMiasta.ResumeLayout(False)
        Me.panMiasta.PerformLayout()
        Me.fraMiasto.ResumeLayout(False)
        CType(Me.txtSzerMinuty, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDlugMinuty, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSzerStopien, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDlugStopien, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
