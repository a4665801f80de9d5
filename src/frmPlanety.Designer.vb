Partial Class frmPlanety
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.fraPrezentacjaPlanet = New System.Windows.Forms.GroupBox
        Me.optPrezentacjaGraficzna = New System.Windows.Forms.RadioButton
        Me.optPrezentacjaTabelaryczna = New System.Windows.Forms.RadioButton
        Me.fraPrezentacjaTabelaryczna = New System.Windows.Forms.GroupBox
        Me.optKolumnowa = New System.Windows.Forms.RadioButton
        Me.optMinutowa = New System.Windows.Forms.RadioButton
        Me.optWierszowa = New System.Windows.Forms.RadioButton
        Me.chkOrb = New System.Windows.Forms.CheckBox
        Me.chkOpisy = New System.Windows.Forms.CheckBox
        Me.chkAspektDomy = New System.Windows.Forms.CheckBox
        Me.fraPrezentacjaGraficzna = New System.Windows.Forms.GroupBox
        Me.optPlanetydoElementRadix = New System.Windows.Forms.RadioButton
        Me.optPlanetaWybranadoRadix = New System.Windows.Forms.RadioButton
        Me.chkLinieAspektów = New System.Windows.Forms.CheckBox
        Me.chkDomyRadix = New System.Windows.Forms.CheckBox
        Me.chkPlanetyRadix = New System.Windows.Forms.CheckBox
        Me.optPlanetyWybranedoRadix = New System.Windows.Forms.RadioButton
        Me.optMC = New System.Windows.Forms.RadioButton
        Me.optAsc = New System.Windows.Forms.RadioButton
        Me.fraPlanetaWybrana = New System.Windows.Forms.GroupBox
        Me.optPlaneta14 = New System.Windows.Forms.RadioButton
        Me.optPlaneta16 = New System.Windows.Forms.RadioButton
        Me.optPlaneta15 = New System.Windows.Forms.RadioButton
        Me.optPlaneta11 = New System.Windows.Forms.RadioButton
        Me.optPlaneta10 = New System.Windows.Forms.RadioButton
        Me.optPlaneta8 = New System.Windows.Forms.RadioButton
        Me.optPlaneta7 = New System.Windows.Forms.RadioButton
        Me.optPlaneta6 = New System.Windows.Forms.RadioButton
        Me.optPlaneta5 = New System.Windows.Forms.RadioButton
        Me.optPlaneta4 = New System.Windows.Forms.RadioButton
        Me.optPlaneta2 = New System.Windows.Forms.RadioButton
        Me.optPlaneta0 = New System.Windows.Forms.RadioButton
        Me.optPlaneta12 = New System.Windows.Forms.RadioButton
        Me.optPlaneta13 = New System.Windows.Forms.RadioButton
        Me.optPlaneta9 = New System.Windows.Forms.RadioButton
        Me.optPlaneta3 = New System.Windows.Forms.RadioButton
        Me.optPlaneta1 = New System.Windows.Forms.RadioButton
        Me.fraPlanetyWybrane = New System.Windows.Forms.GroupBox
        Me.chkPlaneta0 = New System.Windows.Forms.CheckBox
        Me.chkPlaneta13 = New System.Windows.Forms.CheckBox
        Me.chkPlaneta12 = New System.Windows.Forms.CheckBox
        Me.cmdOdznacz = New System.Windows.Forms.Button
        Me.cmdZaznacz = New System.Windows.Forms.Button
        Me.cmdCiezkie = New System.Windows.Forms.Button
        Me.cmdLekkie = New System.Windows.Forms.Button
        Me.chkPlaneta16 = New System.Windows.Forms.CheckBox
        Me.chkPlaneta11 = New System.Windows.Forms.CheckBox
        Me.chkPlaneta10 = New System.Windows.Forms.CheckBox
        Me.chkPlaneta9 = New System.Windows.Forms.CheckBox
        Me.chkPlaneta8 = New System.Windows.Forms.CheckBox
        Me.chkPlaneta7 = New System.Windows.Forms.CheckBox
        Me.chkPlaneta6 = New System.Windows.Forms.CheckBox
        Me.chkPlaneta15 = New System.Windows.Forms.CheckBox
        Me.chkPlaneta14 = New System.Windows.Forms.CheckBox
        Me.chkPlaneta5 = New System.Windows.Forms.CheckBox
        Me.chkPlaneta4 = New System.Windows.Forms.CheckBox
        Me.chkPlaneta3 = New System.Windows.Forms.CheckBox
        Me.chkPlaneta2 = New System.Windows.Forms.CheckBox
        Me.chkPlaneta1 = New System.Windows.Forms.CheckBox
        Me.chkPlanetoidy = New System.Windows.Forms.CheckBox
        Me.fraCyklOkres = New System.Windows.Forms.GroupBox
        Me.optDzień = New System.Windows.Forms.RadioButton
        Me.optRok = New System.Windows.Forms.RadioButton
        Me.optMiesiąc = New System.Windows.Forms.RadioButton
        Me.fraZakresCzasu = New System.Windows.Forms.GroupBox
        Me.optOkresCzasu = New System.Windows.Forms.RadioButton
        Me.optLataZycia = New System.Windows.Forms.RadioButton
        Me.fraOkresCzasu = New System.Windows.Forms.GroupBox
        Me.optDowolny = New System.Windows.Forms.RadioButton
        Me.optOkreslony = New System.Windows.Forms.RadioButton
        Me.optKalendarzowy = New System.Windows.Forms.RadioButton
        Me.fraAspektyTabelaryczne = New System.Windows.Forms.GroupBox
        Me.chkKwadrat = New System.Windows.Forms.CheckBox
        Me.fraCykl = New System.Windows.Forms.GroupBox
        Me.opt25letni = New System.Windows.Forms.RadioButton
        Me.opt12letni = New System.Windows.Forms.RadioButton
        Me.optRoczny = New System.Windows.Forms.RadioButton
        Me.opt100letni = New System.Windows.Forms.RadioButton
        Me.optMiesięczny = New System.Windows.Forms.RadioButton
        Me.optDzienny = New System.Windows.Forms.RadioButton
        Me.fraElementRadix = New System.Windows.Forms.GroupBox
        Me.optPunktEkliptyki = New System.Windows.Forms.RadioButton
        Me.optWierzcholekDomu = New System.Windows.Forms.RadioButton
        Me.optPlanetaRadix = New System.Windows.Forms.RadioButton
        Me.fraDom = New System.Windows.Forms.GroupBox
        Me.optDom11 = New System.Windows.Forms.RadioButton
        Me.optDom10 = New System.Windows.Forms.RadioButton
        Me.optDom9 = New System.Windows.Forms.RadioButton
        Me.optDom8 = New System.Windows.Forms.RadioButton
        Me.optDom7 = New System.Windows.Forms.RadioButton
        Me.optDom6 = New System.Windows.Forms.RadioButton
        Me.optDom5 = New System.Windows.Forms.RadioButton
        Me.optDom4 = New System.Windows.Forms.RadioButton
        Me.optDom3 = New System.Windows.Forms.RadioButton
        Me.optDom2 = New System.Windows.Forms.RadioButton
        Me.optDom1 = New System.Windows.Forms.RadioButton
        Me.optDom0 = New System.Windows.Forms.RadioButton
        Me.fraZodiak = New System.Windows.Forms.GroupBox
        Me.optZnak11 = New System.Windows.Forms.RadioButton
        Me.optZnak10 = New System.Windows.Forms.RadioButton
        Me.optZnak9 = New System.Windows.Forms.RadioButton
        Me.optZnak8 = New System.Windows.Forms.RadioButton
        Me.optZnak7 = New System.Windows.Forms.RadioButton
        Me.optZnak6 = New System.Windows.Forms.RadioButton
        Me.optZnak5 = New System.Windows.Forms.RadioButton
        Me.optZnak4 = New System.Windows.Forms.RadioButton
        Me.optZnak3 = New System.Windows.Forms.RadioButton
        Me.optZnak2 = New System.Windows.Forms.RadioButton
        Me.optZnak1 = New System.Windows.Forms.RadioButton
        Me.optZnak0 = New System.Windows.Forms.RadioButton
        Me.fraPozycje = New System.Windows.Forms.GroupBox
        Me.optHeliocentryczne = New System.Windows.Forms.RadioButton
        Me.optGeocentryczne = New System.Windows.Forms.RadioButton
        Me.fraAspektyGraficzne = New System.Windows.Forms.GroupBox
        Me.chkPol = New System.Windows.Forms.CheckBox
        Me.fraOkres = New System.Windows.Forms.GroupBox
        Me.chkPolowa = New System.Windows.Forms.CheckBox
        Me.fraPunktEkliptyki = New System.Windows.Forms.GroupBox
        Me.txtZnak = New System.Windows.Forms.DomainUpDown
        Me.txtStopien = New System.Windows.Forms.NumericUpDown
        Me.txtMinuta = New System.Windows.Forms.NumericUpDown
        Me.lblMinuta = New System.Windows.Forms.Label
        Me.lblStopien = New System.Windows.Forms.Label
        Me.cmdAnuluj = New System.Windows.Forms.Button
        Me.cmdOk = New System.Windows.Forms.Button
        Me.fraWektor = New System.Windows.Forms.GroupBox
        Me.lblWektor = New System.Windows.Forms.Label
        Me.txtWektor = New System.Windows.Forms.NumericUpDown
        Me.optInny = New System.Windows.Forms.RadioButton
        Me.optIndywidualny = New System.Windows.Forms.RadioButton
        Me.optJednostkowy = New System.Windows.Forms.RadioButton
        Me.optRadix13 = New System.Windows.Forms.RadioButton
        Me.optRadix12 = New System.Windows.Forms.RadioButton
        Me.optRadix1 = New System.Windows.Forms.RadioButton
        Me.optRadix3 = New System.Windows.Forms.RadioButton
        Me.optRadix4 = New System.Windows.Forms.RadioButton
        Me.optRadix5 = New System.Windows.Forms.RadioButton
        Me.optRadix6 = New System.Windows.Forms.RadioButton
        Me.optRadix7 = New System.Windows.Forms.RadioButton
        Me.optRadix8 = New System.Windows.Forms.RadioButton
        Me.optRadix9 = New System.Windows.Forms.RadioButton
        Me.optRadix10 = New System.Windows.Forms.RadioButton
        Me.optRadix11 = New System.Windows.Forms.RadioButton
        Me.optRadix15 = New System.Windows.Forms.RadioButton
        Me.optRadix16 = New System.Windows.Forms.RadioButton
        Me.optRadix14 = New System.Windows.Forms.RadioButton
        Me.optRadix0 = New System.Windows.Forms.RadioButton
        Me.fraPlanetaRadix = New System.Windows.Forms.GroupBox
        Me.optRadix2 = New System.Windows.Forms.RadioButton
        Me.fraKalendarz = New System.Windows.Forms.GroupBox
        Me.chkKalendarz = New System.Windows.Forms.CheckBox
        Me.Data = New System.Windows.Forms.DateTimePicker
        Me.lblData = New System.Windows.Forms.Label
        Me.lblDzieńTygodnia = New System.Windows.Forms.Label
        Me.DzienTygodnia = New System.Windows.Forms.DateTimePicker
        Me.fraData = New System.Windows.Forms.GroupBox
        Me.fraPrezentacjaPlanet.SuspendLayout()
        Me.fraPrezentacjaTabelaryczna.SuspendLayout()
        Me.fraPrezentacjaGraficzna.SuspendLayout()
        Me.fraPlanetaWybrana.SuspendLayout()
        Me.fraPlanetyWybrane.SuspendLayout()
        Me.fraCyklOkres.SuspendLayout()
        Me.fraZakresCzasu.SuspendLayout()
        Me.fraOkresCzasu.SuspendLayout()
        Me.fraAspektyTabelaryczne.SuspendLayout()
        Me.fraCykl.SuspendLayout()
        Me.fraElementRadix.SuspendLayout()
        Me.fraDom.SuspendLayout()
        Me.fraZodiak.SuspendLayout()
        Me.fraPozycje.SuspendLayout()
        Me.fraAspektyGraficzne.SuspendLayout()
        Me.fraOkres.SuspendLayout()
        Me.fraPunktEkliptyki.SuspendLayout()
        CType(Me.txtStopien, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtMinuta, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fraWektor.SuspendLayout()
        CType(Me.txtWektor, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fraPlanetaRadix.SuspendLayout()
        Me.fraKalendarz.SuspendLayout()
        Me.fraData.SuspendLayout()
        Me.SuspendLayout()
        'fraPrezentacjaPlanet
        Me.fraPrezentacjaPlanet.BackColor = System.Drawing.Color.Transparent
        Me.fraPrezentacjaPlanet.Controls.Add(Me.optPrezentacjaGraficzna)
        Me.fraPrezentacjaPlanet.Controls.Add(Me.optPrezentacjaTabelaryczna)
        Me.fraPrezentacjaPlanet.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.fraPrezentacjaPlanet.ForeColor = System.Drawing.Color.White
        Me.fraPrezentacjaPlanet.Location = New System.Drawing.Point(12, -2)
        Me.fraPrezentacjaPlanet.Name = "fraPrezentacjaPlanet"
        Me.fraPrezentacjaPlanet.Size = New System.Drawing.Size(966, 55)
        Me.fraPrezentacjaPlanet.TabIndex = 0
        Me.fraPrezentacjaPlanet.TabStop = False
        'optPrezentacjaGraficzna
        Me.optPrezentacjaGraficzna.AutoSize = True
        Me.optPrezentacjaGraficzna.Font = New System.Drawing.Font("Arial", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.optPrezentacjaGraficzna.ForeColor = System.Drawing.Color.White
        Me.optPrezentacjaGraficzna.Location = New System.Drawing.Point(687, 16)
        Me.optPrezentacjaGraficzna.Name = "optPrezentacjaGraficzna"
        Me.optPrezentacjaGraficzna.Size = New System.Drawing.Size(262, 31)
        Me.optPrezentacjaGraficzna.TabIndex = 1
        Me.optPrezentacjaGraficzna.Text = "Prezentacja graficzna"
        Me.optPrezentacjaGraficzna.UseVisualStyleBackColor = True
        'optPrezentacjaTabelaryczna
        Me.optPrezentacjaTabelaryczna.AutoSize = True
        Me.optPrezentacjaTabelaryczna.Checked = True
        Me.optPrezentacjaTabelaryczna.Font = New System.Drawing.Font("Arial", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.optPrezentacjaTabelaryczna.ForeColor = System.Drawing.Color.White
        Me.optPrezentacjaTabelaryczna.Location = New System.Drawing.Point(18, 16)
        Me.optPrezentacjaTabelaryczna.Name = "optPrezentacjaTabelaryczna"
        Me.optPrezentacjaTabelaryczna.Size = New System.Drawing.Size(301, 31)
        Me.optPrezentacjaTabelaryczna.TabIndex = 0
        Me.optPrezentacjaTabelaryczna.TabStop = True
        Me.optPrezentacjaTabelaryczna.Text = "Prezentacja tabelaryczna"
        Me.optPrezentacjaTabelaryczna.UseVisualStyleBackColor = True
        'fraPrezentacjaTabelaryczna
        Me.fraPrezentacjaTabelaryczna.BackColor = System.Drawing.Color.Transparent
        Me.fraPrezentacjaTabelaryczna.Controls.Add(Me.optKolumnowa)
        Me.fraPrezentacjaTabelaryczna.Controls.Add(Me.optMinutowa)
        Me.fraPrezentacjaTabelaryczna.Controls.Add(Me.optWierszowa)
        Me.fraPrezentacjaTabelaryczna.Controls.Add(Me.chkOrb)
        Me.fraPrezentacjaTabelaryczna.Controls.Add(Me.chkOpisy)
        Me.fraPrezentacjaTabelaryczna.Controls.Add(Me.chkAspektDomy)
        Me.fraPrezentacjaTabelaryczna.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.fraPrezentacjaTabelaryczna.ForeColor = System.Drawing.Color.White
        Me.fraPrezentacjaTabelaryczna.Location = New System.Drawing.Point(12, 56)
        Me.fraPrezentacjaTabelaryczna.Name = "fraPrezentacjaTabelaryczna"
        Me.fraPrezentacjaTabelaryczna.Size = New System.Drawing.Size(355, 135)
        Me.fraPrezentacjaTabelaryczna.TabIndex = 1
        Me.fraPrezentacjaTabelaryczna.TabStop = False
        Me.fraPrezentacjaTabelaryczna.Text = "Typ prezentacji tabelarycznej"
        'optKolumnowa
        Me.optKolumnowa.AutoSize = True
        Me.optKolumnowa.Checked = True
        Me.optKolumnowa.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.optKolumnowa.Location = New System.Drawing.Point(17, 77)
        Me.optKolumnowa.Name = "optKolumnowa"
        Me.optKolumnowa.Size = New System.Drawing.Size(107, 22)
        Me.optKolumnowa.TabIndex = 2
        Me.optKolumnowa.TabStop = True
        Me.optKolumnowa.Text = "Kolumnowa"
        Me.optKolumnowa.UseVisualStyleBackColor = True
        'optMinutowa
        Me.optMinutowa.AutoSize = True
        Me.optMinutowa.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.optMinutowa.Location = New System.Drawing.Point(17, 52)
        Me.optMinutowa.Name = "optMinutowa"
        Me.optMinutowa.Size = New System.Drawing.Size(171, 22)
        Me.optMinutowa.TabIndex = 1
        Me.optMinutowa.Text = "Wierszowa dokładna"
        Me.optMinutowa.UseVisualStyleBackColor = True
        'optWierszowa
        Me.optWierszowa.AutoSize = True
        Me.optWierszowa.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.optWierszowa.Location = New System.Drawing.Point(17, 27)
        Me.optWierszowa.Name = "optWierszowa"
        Me.optWierszowa.Size = New System.Drawing.Size(184, 22)
        Me.optWierszowa.TabIndex = 0
        Me.optWierszowa.Text = "Wierszowa przybliżona"
        Me.optWierszowa.UseVisualStyleBackColor = True
        'chkOrb
        Me.chkOrb.AutoSize = True
        Me.chkOrb.Checked = True
        Me.chkOrb.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkOrb.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.chkOrb.Location = New System.Drawing.Point(283, 105)
        Me.chkOrb.Name = "chkOrb"
        Me.chkOrb.Size = New System.Drawing.Size(53, 22)
        Me.chkOrb.TabIndex = 5
        Me.chkOrb.Text = "Orb"
        Me.chkOrb.UseVisualStyleBackColor = True
        'chkOpisy
        Me.chkOpisy.AutoSize = True
        Me.chkOpisy.Checked = True
        Me.chkOpisy.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkOpisy.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.chkOpisy.Location = New System.Drawing.Point(17, 105)
        Me.chkOpisy.Name = "chkOpisy"
        Me.chkOpisy.Size = New System.Drawing.Size(250, 22)
        Me.chkOpisy.TabIndex = 4
        Me.chkOpisy.Text = "Tranzytowe opisy interpretacyjne"
        Me.chkOpisy.UseVisualStyleBackColor = True
        'chkAspektDomy
        Me.chkAspektDomy.AutoSize = True
        Me.chkAspektDomy.Checked = True
        Me.chkAspektDomy.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkAspektDomy.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.chkAspektDomy.Location = New System.Drawing.Point(133, 79)
        Me.chkAspektDomy.Name = "chkAspektDomy"
        Me.chkAspektDomy.Size = New System.Drawing.Size(160, 22)
        Me.chkAspektDomy.TabIndex = 3
        Me.chkAspektDomy.Text = "Aspekty do domów"
        Me.chkAspektDomy.UseVisualStyleBackColor = True
        'fraPrezentacjaGraficzna
        Me.fraPrezentacjaGraficzna.BackColor = System.Drawing.Color.Transparent
        Me.fraPrezentacjaGraficzna.Controls.Add(Me.optPlanetydoElementRadix)
        Me.fraPrezentacjaGraficzna.Controls.Add(Me.optPlanetaWybranadoRadix)
        Me.fraPrezentacjaGraficzna.Controls.Add(Me.chkLinieAspektów)
        Me.fraPrezentacjaGraficzna.Controls.Add(Me.chkDomyRadix)
        Me.fraPrezentacjaGraficzna.Controls.Add(Me.chkPlanetyRadix)
        Me.fraPrezentacjaGraficzna.Controls.Add(Me.optPlanetyWybranedoRadix)
        Me.fraPrezentacjaGraficzna.Controls.Add(Me.optMC)
        Me.fraPrezentacjaGraficzna.Controls.Add(Me.optAsc)
        Me.fraPrezentacjaGraficzna.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.fraPrezentacjaGraficzna.ForeColor = System.Drawing.Color.White
        Me.fraPrezentacjaGraficzna.Location = New System.Drawing.Point(387, 56)
        Me.fraPrezentacjaGraficzna.Name = "fraPrezentacjaGraficzna"
        Me.fraPrezentacjaGraficzna.Size = New System.Drawing.Size(425, 135)
        Me.fraPrezentacjaGraficzna.TabIndex = 2
        Me.fraPrezentacjaGraficzna.TabStop = False
        Me.fraPrezentacjaGraficzna.Text = "Typ prezentacji graficznej tranzytów"
        'optPlanetydoElementRadix
        Me.optPlanetydoElementRadix.AutoSize = True
        Me.optPlanetydoElementRadix.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.optPlanetydoElementRadix.ForeColor = System.Drawing.Color.White
        Me.optPlanetydoElementRadix.Location = New System.Drawing.Point(13, 105)
        Me.optPlanetydoElementRadix.Name = "optPlanetydoElementRadix"
        Me.optPlanetydoElementRadix.Size = New System.Drawing.Size(346, 22)
        Me.optPlanetydoElementRadix.TabIndex = 7
        Me.optPlanetydoElementRadix.Text = "Tranzyty planet do  wybranego elementu radixu" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.optPlanetydoElementRadix.UseVisualStyleBackColor = True
        'optPlanetaWybranadoRadix
        Me.optPlanetaWybranadoRadix.AutoSize = True
        Me.optPlanetaWybranadoRadix.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.optPlanetaWybranadoRadix.ForeColor = System.Drawing.Color.White
        Me.optPlanetaWybranadoRadix.Location = New System.Drawing.Point(13, 85)
        Me.optPlanetaWybranadoRadix.Name = "optPlanetaWybranadoRadix"
        Me.optPlanetaWybranadoRadix.Size = New System.Drawing.Size(345, 22)
        Me.optPlanetaWybranadoRadix.TabIndex = 6
        Me.optPlanetaWybranadoRadix.Text = "Aspekty tranzytowe wybranej planety do radixu"
        Me.optPlanetaWybranadoRadix.UseVisualStyleBackColor = True
        'chkLinieAspektów
        Me.chkLinieAspektów.AutoSize = True
        Me.chkLinieAspektów.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.chkLinieAspektów.Location = New System.Drawing.Point(277, 67)
        Me.chkLinieAspektów.Name = "chkLinieAspektów"
        Me.chkLinieAspektów.Size = New System.Drawing.Size(132, 22)
        Me.chkLinieAspektów.TabIndex = 5
        Me.chkLinieAspektów.Text = "Linie aspektów"
        Me.chkLinieAspektów.UseVisualStyleBackColor = True
        'chkDomyRadix
        Me.chkDomyRadix.AutoSize = True
        Me.chkDomyRadix.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.chkDomyRadix.Location = New System.Drawing.Point(148, 67)
        Me.chkDomyRadix.Name = "chkDomyRadix"
        Me.chkDomyRadix.Size = New System.Drawing.Size(110, 22)
        Me.chkDomyRadix.TabIndex = 4
        Me.chkDomyRadix.Text = "Domy radix."
        Me.chkDomyRadix.UseVisualStyleBackColor = True
        'chkPlanetyRadix
        Me.chkPlanetyRadix.AutoSize = True
        Me.chkPlanetyRadix.Checked = True
        Me.chkPlanetyRadix.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkPlanetyRadix.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.chkPlanetyRadix.Location = New System.Drawing.Point(13, 67)
        Me.chkPlanetyRadix.Name = "chkPlanetyRadix"
        Me.chkPlanetyRadix.Size = New System.Drawing.Size(116, 22)
        Me.chkPlanetyRadix.TabIndex = 3
        Me.chkPlanetyRadix.Text = "Planety radix"
        Me.chkPlanetyRadix.UseVisualStyleBackColor = True
        'optPlanetyWybranedoRadix
        Me.optPlanetyWybranedoRadix.AutoSize = True
        Me.optPlanetyWybranedoRadix.Checked = True
        Me.optPlanetyWybranedoRadix.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.optPlanetyWybranedoRadix.ForeColor = System.Drawing.Color.White
        Me.optPlanetyWybranedoRadix.Location = New System.Drawing.Point(13, 45)
        Me.optPlanetyWybranedoRadix.Name = "optPlanetyWybranedoRadix"
        Me.optPlanetyWybranedoRadix.Size = New System.Drawing.Size(271, 22)
        Me.optPlanetyWybranedoRadix.TabIndex = 2
        Me.optPlanetyWybranedoRadix.TabStop = True
        Me.optPlanetyWybranedoRadix.Text = "Tranzyty wybranych planet do radixu"
        Me.optPlanetyWybranedoRadix.UseVisualStyleBackColor = True
        'optMC
        Me.optMC.AutoSize = True
        Me.optMC.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.optMC.ForeColor = System.Drawing.Color.White
        Me.optMC.Location = New System.Drawing.Point(227, 25)
        Me.optMC.Name = "optMC"
        Me.optMC.Size = New System.Drawing.Size(178, 22)
        Me.optMC.TabIndex = 1
        Me.optMC.Text = "Tranzyty MC do radixu"
        Me.optMC.UseVisualStyleBackColor = True
        'optAsc
        Me.optAsc.AutoSize = True
        Me.optAsc.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.optAsc.ForeColor = System.Drawing.Color.White
        Me.optAsc.Location = New System.Drawing.Point(13, 23)
        Me.optAsc.Name = "optAsc"
        Me.optAsc.Size = New System.Drawing.Size(179, 22)
        Me.optAsc.TabIndex = 0
        Me.optAsc.Text = "Tranzyty Asc do radixu"
        Me.optAsc.UseVisualStyleBackColor = True
        'fraPlanetaWybrana
        Me.fraPlanetaWybrana.BackColor = System.Drawing.Color.Transparent
        Me.fraPlanetaWybrana.Controls.Add(Me.optPlaneta14)
        Me.fraPlanetaWybrana.Controls.Add(Me.optPlaneta16)
        Me.fraPlanetaWybrana.Controls.Add(Me.optPlaneta15)
        Me.fraPlanetaWybrana.Controls.Add(Me.optPlaneta11)
        Me.fraPlanetaWybrana.Controls.Add(Me.optPlaneta10)
        Me.fraPlanetaWybrana.Controls.Add(Me.optPlaneta8)
        Me.fraPlanetaWybrana.Controls.Add(Me.optPlaneta7)
        Me.fraPlanetaWybrana.Controls.Add(Me.optPlaneta6)
        Me.fraPlanetaWybrana.Controls.Add(Me.optPlaneta5)
        Me.fraPlanetaWybrana.Controls.Add(Me.optPlaneta4)
        Me.fraPlanetaWybrana.Controls.Add(Me.optPlaneta2)
        Me.fraPlanetaWybrana.Controls.Add(Me.optPlaneta0)
        Me.fraPlanetaWybrana.Controls.Add(Me.optPlaneta12)
        Me.fraPlanetaWybrana.Controls.Add(Me.optPlaneta13)
        Me.fraPlanetaWybrana.Controls.Add(Me.optPlaneta9)
        Me.fraPlanetaWybrana.Controls.Add(Me.optPlaneta3)
        Me.fraPlanetaWybrana.Controls.Add(Me.optPlaneta1)
        Me.fraPlanetaWybrana.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.fraPlanetaWybrana.ForeColor = System.Drawing.Color.White
        Me.fraPlanetaWybrana.Location = New System.Drawing.Point(635, 197)
        Me.fraPlanetaWybrana.Name = "fraPlanetaWybrana"
        Me.fraPlanetaWybrana.Size = New System.Drawing.Size(343, 106)
        Me.fraPlanetaWybrana.TabIndex = 8
        Me.fraPlanetaWybrana.TabStop = False
        Me.fraPlanetaWybrana.Text = "Planeta wybrana:"
        Me.fraPlanetaWybrana.Visible = False
        'optPlaneta14
        Me.optPlaneta14.AutoSize = True
        Me.optPlaneta14.Font = New System.Drawing.Font("Astrolog2", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optPlaneta14.ForeColor = System.Drawing.Color.White
        Me.optPlaneta14.Location = New System.Drawing.Point(17, 79)
        Me.optPlaneta14.Name = "optPlaneta14"
        Me.optPlaneta14.Size = New System.Drawing.Size(43, 21)
        Me.optPlaneta14.TabIndex = 14
        Me.optPlaneta14.Text = "/"
        Me.optPlaneta14.UseVisualStyleBackColor = True
        'optPlaneta16
        Me.optPlaneta16.AutoSize = True
        Me.optPlaneta16.Font = New System.Drawing.Font("Astrolog2", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optPlaneta16.ForeColor = System.Drawing.Color.White
        Me.optPlaneta16.Location = New System.Drawing.Point(127, 79)
        Me.optPlaneta16.Name = "optPlaneta16"
        Me.optPlaneta16.Size = New System.Drawing.Size(37, 21)
        Me.optPlaneta16.TabIndex = 13
        Me.optPlaneta16.Text = "1"
        Me.optPlaneta16.UseVisualStyleBackColor = True
        'optPlaneta15
        Me.optPlaneta15.AutoSize = True
        Me.optPlaneta15.Font = New System.Drawing.Font("Astrolog2", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optPlaneta15.ForeColor = System.Drawing.Color.White
        Me.optPlaneta15.Location = New System.Drawing.Point(72, 79)
        Me.optPlaneta15.Name = "optPlaneta15"
        Me.optPlaneta15.Size = New System.Drawing.Size(40, 21)
        Me.optPlaneta15.TabIndex = 12
        Me.optPlaneta15.Text = "0"
        Me.optPlaneta15.UseVisualStyleBackColor = True
        'optPlaneta11
        Me.optPlaneta11.AutoSize = True
        Me.optPlaneta11.Font = New System.Drawing.Font("Astrolog2", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optPlaneta11.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.optPlaneta11.Location = New System.Drawing.Point(292, 54)
        Me.optPlaneta11.Name = "optPlaneta11"
        Me.optPlaneta11.Size = New System.Drawing.Size(41, 21)
        Me.optPlaneta11.TabIndex = 11
        Me.optPlaneta11.Text = ","
        Me.optPlaneta11.UseVisualStyleBackColor = True
        'optPlaneta10
        Me.optPlaneta10.AutoSize = True
        Me.optPlaneta10.Font = New System.Drawing.Font("Astrolog2", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optPlaneta10.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.optPlaneta10.Location = New System.Drawing.Point(237, 53)
        Me.optPlaneta10.Name = "optPlaneta10"
        Me.optPlaneta10.Size = New System.Drawing.Size(41, 21)
        Me.optPlaneta10.TabIndex = 10
        Me.optPlaneta10.Text = "+"
        Me.optPlaneta10.UseVisualStyleBackColor = True
        'optPlaneta8
        Me.optPlaneta8.AutoSize = True
        Me.optPlaneta8.Font = New System.Drawing.Font("Astrolog2", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optPlaneta8.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.optPlaneta8.Location = New System.Drawing.Point(127, 52)
        Me.optPlaneta8.Name = "optPlaneta8"
        Me.optPlaneta8.Size = New System.Drawing.Size(41, 21)
        Me.optPlaneta8.TabIndex = 8
        Me.optPlaneta8.Text = ")"
        Me.optPlaneta8.UseVisualStyleBackColor = True
        'optPlaneta7
        Me.optPlaneta7.AutoSize = True
        Me.optPlaneta7.Font = New System.Drawing.Font("Astrolog2", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optPlaneta7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.optPlaneta7.Location = New System.Drawing.Point(72, 53)
        Me.optPlaneta7.Name = "optPlaneta7"
        Me.optPlaneta7.Size = New System.Drawing.Size(41, 21)
        Me.optPlaneta7.TabIndex = 7
        Me.optPlaneta7.Text = "("
        Me.optPlaneta7.UseVisualStyleBackColor = True
        'optPlaneta6
        Me.optPlaneta6.AutoSize = True
        Me.optPlaneta6.Font = New System.Drawing.Font("Astrolog2", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optPlaneta6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.optPlaneta6.Location = New System.Drawing.Point(17, 52)
        Me.optPlaneta6.Name = "optPlaneta6"
        Me.optPlaneta6.Size = New System.Drawing.Size(41, 21)
        Me.optPlaneta6.TabIndex = 6
        Me.optPlaneta6.Text = "'"
        Me.optPlaneta6.UseVisualStyleBackColor = True
        'optPlaneta5
        Me.optPlaneta5.AutoSize = True
        Me.optPlaneta5.Font = New System.Drawing.Font("Astrolog2", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optPlaneta5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.optPlaneta5.Location = New System.Drawing.Point(292, 25)
        Me.optPlaneta5.Name = "optPlaneta5"
        Me.optPlaneta5.Size = New System.Drawing.Size(40, 21)
        Me.optPlaneta5.TabIndex = 5
        Me.optPlaneta5.Text = "&&"
        Me.optPlaneta5.UseVisualStyleBackColor = True
        'optPlaneta4
        Me.optPlaneta4.AutoSize = True
        Me.optPlaneta4.Font = New System.Drawing.Font("Astrolog2", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optPlaneta4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.optPlaneta4.Location = New System.Drawing.Point(237, 25)
        Me.optPlaneta4.Name = "optPlaneta4"
        Me.optPlaneta4.Size = New System.Drawing.Size(45, 21)
        Me.optPlaneta4.TabIndex = 4
        Me.optPlaneta4.Text = "%"
        Me.optPlaneta4.UseVisualStyleBackColor = True
        'optPlaneta2
        Me.optPlaneta2.AutoSize = True
        Me.optPlaneta2.Font = New System.Drawing.Font("Astrolog2", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optPlaneta2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.optPlaneta2.Location = New System.Drawing.Point(127, 25)
        Me.optPlaneta2.Name = "optPlaneta2"
        Me.optPlaneta2.Size = New System.Drawing.Size(41, 21)
        Me.optPlaneta2.TabIndex = 2
        Me.optPlaneta2.Text = "#"
        Me.optPlaneta2.UseVisualStyleBackColor = True
        'optPlaneta0
        Me.optPlaneta0.AutoSize = True
        Me.optPlaneta0.Checked = True
        Me.optPlaneta0.Font = New System.Drawing.Font("Astrolog2", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optPlaneta0.ForeColor = System.Drawing.Color.Yellow
        Me.optPlaneta0.Location = New System.Drawing.Point(17, 25)
        Me.optPlaneta0.Name = "optPlaneta0"
        Me.optPlaneta0.Size = New System.Drawing.Size(45, 21)
        Me.optPlaneta0.TabIndex = 0
        Me.optPlaneta0.TabStop = True
        Me.optPlaneta0.Text = "!"
        Me.optPlaneta0.UseVisualStyleBackColor = True
        'optPlaneta12
        Me.optPlaneta12.AutoSize = True
        Me.optPlaneta12.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.optPlaneta12.ForeColor = System.Drawing.Color.Red
        Me.optPlaneta12.Location = New System.Drawing.Point(237, 79)
        Me.optPlaneta12.Name = "optPlaneta12"
        Me.optPlaneta12.Size = New System.Drawing.Size(53, 22)
        Me.optPlaneta12.TabIndex = 15
        Me.optPlaneta12.Text = "Asc"
        Me.optPlaneta12.UseVisualStyleBackColor = True
        Me.optPlaneta12.Visible = False
        'optPlaneta13
        Me.optPlaneta13.AutoSize = True
        Me.optPlaneta13.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.optPlaneta13.ForeColor = System.Drawing.Color.Fuchsia
        Me.optPlaneta13.Location = New System.Drawing.Point(292, 79)
        Me.optPlaneta13.Name = "optPlaneta13"
        Me.optPlaneta13.Size = New System.Drawing.Size(51, 22)
        Me.optPlaneta13.TabIndex = 16
        Me.optPlaneta13.Text = "MC"
        Me.optPlaneta13.UseVisualStyleBackColor = True
        Me.optPlaneta13.Visible = False
        'optPlaneta9
        Me.optPlaneta9.AutoSize = True
        Me.optPlaneta9.Font = New System.Drawing.Font("Astrolog2", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optPlaneta9.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.optPlaneta9.Location = New System.Drawing.Point(181, 53)
        Me.optPlaneta9.Name = "optPlaneta9"
        Me.optPlaneta9.Size = New System.Drawing.Size(41, 21)
        Me.optPlaneta9.TabIndex = 9
        Me.optPlaneta9.Text = "*"
        Me.optPlaneta9.UseVisualStyleBackColor = True
        'optPlaneta3
        Me.optPlaneta3.AutoSize = True
        Me.optPlaneta3.Font = New System.Drawing.Font("Astrolog2", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optPlaneta3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.optPlaneta3.Location = New System.Drawing.Point(182, 25)
        Me.optPlaneta3.Name = "optPlaneta3"
        Me.optPlaneta3.Size = New System.Drawing.Size(41, 21)
        Me.optPlaneta3.TabIndex = 3
        Me.optPlaneta3.Text = "$"
        Me.optPlaneta3.UseVisualStyleBackColor = True
        'optPlaneta1
        Me.optPlaneta1.AutoSize = True
        Me.optPlaneta1.Font = New System.Drawing.Font("Astrolog2", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optPlaneta1.ForeColor = System.Drawing.Color.Yellow
        Me.optPlaneta1.Location = New System.Drawing.Point(72, 25)
        Me.optPlaneta1.Name = "optPlaneta1"
        Me.optPlaneta1.Size = New System.Drawing.Size(41, 21)
        Me.optPlaneta1.TabIndex = 1
        Me.optPlaneta1.Text = """"
        Me.optPlaneta1.UseVisualStyleBackColor = True
        'fraPlanetyWybrane
        Me.fraPlanetyWybrane.BackColor = System.Drawing.Color.Transparent
        Me.fraPlanetyWybrane.Controls.Add(Me.chkPlaneta0)
        Me.fraPlanetyWybrane.Controls.Add(Me.chkPlaneta13)
        Me.fraPlanetyWybrane.Controls.Add(Me.chkPlaneta12)
        Me.fraPlanetyWybrane.Controls.Add(Me.cmdOdznacz)
        Me.fraPlanetyWybrane.Controls.Add(Me.cmdZaznacz)
        Me.fraPlanetyWybrane.Controls.Add(Me.cmdCiezkie)
        Me.fraPlanetyWybrane.Controls.Add(Me.cmdLekkie)
        Me.fraPlanetyWybrane.Controls.Add(Me.chkPlaneta16)
        Me.fraPlanetyWybrane.Controls.Add(Me.chkPlaneta11)
        Me.fraPlanetyWybrane.Controls.Add(Me.chkPlaneta10)
        Me.fraPlanetyWybrane.Controls.Add(Me.chkPlaneta9)
        Me.fraPlanetyWybrane.Controls.Add(Me.chkPlaneta8)
        Me.fraPlanetyWybrane.Controls.Add(Me.chkPlaneta7)
        Me.fraPlanetyWybrane.Controls.Add(Me.chkPlaneta6)
        Me.fraPlanetyWybrane.Controls.Add(Me.chkPlaneta15)
        Me.fraPlanetyWybrane.Controls.Add(Me.chkPlaneta14)
        Me.fraPlanetyWybrane.Controls.Add(Me.chkPlaneta5)
        Me.fraPlanetyWybrane.Controls.Add(Me.chkPlaneta4)
        Me.fraPlanetyWybrane.Controls.Add(Me.chkPlaneta3)
        Me.fraPlanetyWybrane.Controls.Add(Me.chkPlaneta2)
        Me.fraPlanetyWybrane.Controls.Add(Me.chkPlaneta1)
        Me.fraPlanetyWybrane.Controls.Add(Me.chkPlanetoidy)
        Me.fraPlanetyWybrane.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.fraPlanetyWybrane.ForeColor = System.Drawing.Color.White
        Me.fraPlanetyWybrane.Location = New System.Drawing.Point(13, 197)
        Me.fraPlanetyWybrane.Margin = New System.Windows.Forms.Padding(4)
        Me.fraPlanetyWybrane.Name = "fraPlanetyWybrane"
        Me.fraPlanetyWybrane.Padding = New System.Windows.Forms.Padding(4)
        Me.fraPlanetyWybrane.Size = New System.Drawing.Size(354, 195)
        Me.fraPlanetyWybrane.TabIndex = 3
        Me.fraPlanetyWybrane.TabStop = False
        Me.fraPlanetyWybrane.Text = "Wybór planet tranzytowych"
        'chkPlaneta0
        Me.chkPlaneta0.AutoSize = True
        Me.chkPlaneta0.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.chkPlaneta0.Location = New System.Drawing.Point(17, 22)
        Me.chkPlaneta0.Name = "chkPlaneta0"
        Me.chkPlaneta0.Size = New System.Drawing.Size(75, 22)
        Me.chkPlaneta0.TabIndex = 0
        Me.chkPlaneta0.Text = "Słońce"
        Me.chkPlaneta0.UseVisualStyleBackColor = True
        'chkPlaneta13
        Me.chkPlaneta13.AutoSize = True
        Me.chkPlaneta13.Enabled = False
        Me.chkPlaneta13.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.chkPlaneta13.Location = New System.Drawing.Point(289, 22)
        Me.chkPlaneta13.Name = "chkPlaneta13"
        Me.chkPlaneta13.Size = New System.Drawing.Size(52, 22)
        Me.chkPlaneta13.TabIndex = 28
        Me.chkPlaneta13.Text = "MC"
        Me.chkPlaneta13.UseVisualStyleBackColor = True
        Me.chkPlaneta13.Visible = False
        'chkPlaneta12
        Me.chkPlaneta12.AutoSize = True
        Me.chkPlaneta12.Enabled = False
        Me.chkPlaneta12.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.chkPlaneta12.Location = New System.Drawing.Point(182, 22)
        Me.chkPlaneta12.Name = "chkPlaneta12"
        Me.chkPlaneta12.Size = New System.Drawing.Size(101, 22)
        Me.chkPlaneta12.TabIndex = 27
        Me.chkPlaneta12.Text = "Ascendent"
        Me.chkPlaneta12.UseVisualStyleBackColor = True
        Me.chkPlaneta12.Visible = False
        'cmdOdznacz
        Me.cmdOdznacz.BackColor = System.Drawing.SystemColors.Control
        Me.cmdOdznacz.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdOdznacz.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cmdOdznacz.ForeColor = System.Drawing.Color.Black
        Me.cmdOdznacz.Location = New System.Drawing.Point(189, 75)
        Me.cmdOdznacz.Name = "cmdOdznacz"
        Me.cmdOdznacz.Size = New System.Drawing.Size(142, 25)
        Me.cmdOdznacz.TabIndex = 26
        Me.cmdOdznacz.Text = "Odznacz wszystkie"
        Me.cmdOdznacz.UseVisualStyleBackColor = False
        'cmdZaznacz
        Me.cmdZaznacz.BackColor = System.Drawing.SystemColors.Control
        Me.cmdZaznacz.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdZaznacz.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cmdZaznacz.ForeColor = System.Drawing.Color.Black
        Me.cmdZaznacz.Location = New System.Drawing.Point(189, 162)
        Me.cmdZaznacz.Name = "cmdZaznacz"
        Me.cmdZaznacz.Size = New System.Drawing.Size(142, 25)
        Me.cmdZaznacz.TabIndex = 25
        Me.cmdZaznacz.Text = "Zaznacz wszystkie"
        Me.cmdZaznacz.UseVisualStyleBackColor = False
        'cmdCiezkie
        Me.cmdCiezkie.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCiezkie.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdCiezkie.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cmdCiezkie.ForeColor = System.Drawing.Color.Black
        Me.cmdCiezkie.Location = New System.Drawing.Point(189, 108)
        Me.cmdCiezkie.Name = "cmdCiezkie"
        Me.cmdCiezkie.Size = New System.Drawing.Size(142, 25)
        Me.cmdCiezkie.TabIndex = 24
        Me.cmdCiezkie.Text = "Zaznacz ciężkie"
        Me.cmdCiezkie.UseVisualStyleBackColor = False
        'cmdLekkie
        Me.cmdLekkie.BackColor = System.Drawing.SystemColors.Control
        Me.cmdLekkie.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdLekkie.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cmdLekkie.ForeColor = System.Drawing.Color.Black
        Me.cmdLekkie.Location = New System.Drawing.Point(189, 135)
        Me.cmdLekkie.Name = "cmdLekkie"
        Me.cmdLekkie.Size = New System.Drawing.Size(142, 25)
        Me.cmdLekkie.TabIndex = 23
        Me.cmdLekkie.Text = "Zaznacz lekkie"
        Me.cmdLekkie.UseVisualStyleBackColor = False
        'chkPlaneta16
        Me.chkPlaneta16.AutoSize = True
        Me.chkPlaneta16.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.chkPlaneta16.Location = New System.Drawing.Point(100, 164)
        Me.chkPlaneta16.Name = "chkPlaneta16"
        Me.chkPlaneta16.Size = New System.Drawing.Size(73, 22)
        Me.chkPlaneta16.TabIndex = 20
        Me.chkPlaneta16.Text = "Chiron"
        Me.chkPlaneta16.UseVisualStyleBackColor = True
        'chkPlaneta11
        Me.chkPlaneta11.AutoSize = True
        Me.chkPlaneta11.Checked = True
        Me.chkPlaneta11.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkPlaneta11.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.chkPlaneta11.Location = New System.Drawing.Point(102, 122)
        Me.chkPlaneta11.Name = "chkPlaneta11"
        Me.chkPlaneta11.Size = New System.Drawing.Size(55, 22)
        Me.chkPlaneta11.TabIndex = 19
        Me.chkPlaneta11.Text = "Eris"
        Me.chkPlaneta11.UseVisualStyleBackColor = True
        'chkPlaneta10
        Me.chkPlaneta10.AutoSize = True
        Me.chkPlaneta10.Checked = True
        Me.chkPlaneta10.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkPlaneta10.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.chkPlaneta10.Location = New System.Drawing.Point(102, 102)
        Me.chkPlaneta10.Name = "chkPlaneta10"
        Me.chkPlaneta10.Size = New System.Drawing.Size(70, 22)
        Me.chkPlaneta10.TabIndex = 18
        Me.chkPlaneta10.Text = "Pluton"
        Me.chkPlaneta10.UseVisualStyleBackColor = True
        'chkPlaneta9
        Me.chkPlaneta9.AutoSize = True
        Me.chkPlaneta9.Checked = True
        Me.chkPlaneta9.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkPlaneta9.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.chkPlaneta9.Location = New System.Drawing.Point(102, 82)
        Me.chkPlaneta9.Name = "chkPlaneta9"
        Me.chkPlaneta9.Size = New System.Drawing.Size(76, 22)
        Me.chkPlaneta9.TabIndex = 17
        Me.chkPlaneta9.Text = "Neptun"
        Me.chkPlaneta9.UseVisualStyleBackColor = True
        'chkPlaneta8
        Me.chkPlaneta8.AutoSize = True
        Me.chkPlaneta8.Checked = True
        Me.chkPlaneta8.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkPlaneta8.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.chkPlaneta8.Location = New System.Drawing.Point(102, 62)
        Me.chkPlaneta8.Name = "chkPlaneta8"
        Me.chkPlaneta8.Size = New System.Drawing.Size(60, 22)
        Me.chkPlaneta8.TabIndex = 16
        Me.chkPlaneta8.Text = "Uran"
        Me.chkPlaneta8.UseVisualStyleBackColor = True
        'chkPlaneta7
        Me.chkPlaneta7.AutoSize = True
        Me.chkPlaneta7.Checked = True
        Me.chkPlaneta7.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkPlaneta7.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.chkPlaneta7.Location = New System.Drawing.Point(102, 42)
        Me.chkPlaneta7.Name = "chkPlaneta7"
        Me.chkPlaneta7.Size = New System.Drawing.Size(72, 22)
        Me.chkPlaneta7.TabIndex = 15
        Me.chkPlaneta7.Text = "Saturn"
        Me.chkPlaneta7.UseVisualStyleBackColor = True
        'chkPlaneta6
        Me.chkPlaneta6.AutoSize = True
        Me.chkPlaneta6.Checked = True
        Me.chkPlaneta6.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkPlaneta6.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.chkPlaneta6.Location = New System.Drawing.Point(102, 22)
        Me.chkPlaneta6.Name = "chkPlaneta6"
        Me.chkPlaneta6.Size = New System.Drawing.Size(74, 22)
        Me.chkPlaneta6.TabIndex = 14
        Me.chkPlaneta6.Text = "Jowisz"
        Me.chkPlaneta6.UseVisualStyleBackColor = True
        'chkPlaneta15
        Me.chkPlaneta15.AutoSize = True
        Me.chkPlaneta15.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.chkPlaneta15.Location = New System.Drawing.Point(16, 165)
        Me.chkPlaneta15.Name = "chkPlaneta15"
        Me.chkPlaneta15.Size = New System.Drawing.Size(59, 22)
        Me.chkPlaneta15.TabIndex = 7
        Me.chkPlaneta15.Text = "Lilith"
        Me.chkPlaneta15.UseVisualStyleBackColor = True
        'chkPlaneta14
        Me.chkPlaneta14.AutoSize = True
        Me.chkPlaneta14.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.chkPlaneta14.Location = New System.Drawing.Point(16, 145)
        Me.chkPlaneta14.Name = "chkPlaneta14"
        Me.chkPlaneta14.Size = New System.Drawing.Size(96, 22)
        Me.chkPlaneta14.TabIndex = 6
        Me.chkPlaneta14.Text = "Węzeł Płn"
        Me.chkPlaneta14.UseVisualStyleBackColor = True
        'chkPlaneta5
        Me.chkPlaneta5.AutoSize = True
        Me.chkPlaneta5.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.chkPlaneta5.Location = New System.Drawing.Point(17, 122)
        Me.chkPlaneta5.Name = "chkPlaneta5"
        Me.chkPlaneta5.Size = New System.Drawing.Size(70, 22)
        Me.chkPlaneta5.TabIndex = 5
        Me.chkPlaneta5.Text = "Ceres"
        Me.chkPlaneta5.UseVisualStyleBackColor = True
        'chkPlaneta4
        Me.chkPlaneta4.AutoSize = True
        Me.chkPlaneta4.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.chkPlaneta4.Location = New System.Drawing.Point(17, 102)
        Me.chkPlaneta4.Name = "chkPlaneta4"
        Me.chkPlaneta4.Size = New System.Drawing.Size(62, 22)
        Me.chkPlaneta4.TabIndex = 4
        Me.chkPlaneta4.Text = "Mars"
        Me.chkPlaneta4.UseVisualStyleBackColor = True
        'chkPlaneta3
        Me.chkPlaneta3.AutoSize = True
        Me.chkPlaneta3.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.chkPlaneta3.Location = New System.Drawing.Point(17, 82)
        Me.chkPlaneta3.Name = "chkPlaneta3"
        Me.chkPlaneta3.Size = New System.Drawing.Size(75, 22)
        Me.chkPlaneta3.TabIndex = 3
        Me.chkPlaneta3.Text = "Wenus"
        Me.chkPlaneta3.UseVisualStyleBackColor = True
        'chkPlaneta2
        Me.chkPlaneta2.AutoSize = True
        Me.chkPlaneta2.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.chkPlaneta2.Location = New System.Drawing.Point(17, 62)
        Me.chkPlaneta2.Name = "chkPlaneta2"
        Me.chkPlaneta2.Size = New System.Drawing.Size(82, 22)
        Me.chkPlaneta2.TabIndex = 2
        Me.chkPlaneta2.Text = "Merkury"
        Me.chkPlaneta2.UseVisualStyleBackColor = True
        'chkPlaneta1
        Me.chkPlaneta1.AutoSize = True
        Me.chkPlaneta1.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.chkPlaneta1.Location = New System.Drawing.Point(17, 42)
        Me.chkPlaneta1.Name = "chkPlaneta1"
        Me.chkPlaneta1.Size = New System.Drawing.Size(81, 22)
        Me.chkPlaneta1.TabIndex = 1
        Me.chkPlaneta1.Text = "Księżyc"
        Me.chkPlaneta1.UseVisualStyleBackColor = True
        'chkPlanetoidy
        Me.chkPlanetoidy.AutoSize = True
        Me.chkPlanetoidy.Enabled = False
        Me.chkPlanetoidy.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.chkPlanetoidy.Location = New System.Drawing.Point(182, 42)
        Me.chkPlanetoidy.Name = "chkPlanetoidy"
        Me.chkPlanetoidy.Size = New System.Drawing.Size(164, 22)
        Me.chkPlanetoidy.TabIndex = 29
        Me.chkPlanetoidy.Text = "Pallas, Juno, Westa"
        Me.chkPlanetoidy.UseVisualStyleBackColor = True
        'fraCyklOkres
        Me.fraCyklOkres.BackColor = System.Drawing.Color.Transparent
        Me.fraCyklOkres.Controls.Add(Me.optDzień)
        Me.fraCyklOkres.Controls.Add(Me.optRok)
        Me.fraCyklOkres.Controls.Add(Me.optMiesiąc)
        Me.fraCyklOkres.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.fraCyklOkres.ForeColor = System.Drawing.Color.White
        Me.fraCyklOkres.Location = New System.Drawing.Point(13, 400)
        Me.fraCyklOkres.Name = "fraCyklOkres"
        Me.fraCyklOkres.Size = New System.Drawing.Size(165, 87)
        Me.fraCyklOkres.TabIndex = 4
        Me.fraCyklOkres.TabStop = False
        Me.fraCyklOkres.Text = "Przedział czasu"
        'optDzień
        Me.optDzień.AutoSize = True
        Me.optDzień.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.optDzień.Location = New System.Drawing.Point(23, 22)
        Me.optDzień.Name = "optDzień"
        Me.optDzień.Size = New System.Drawing.Size(81, 22)
        Me.optDzień.TabIndex = 3
        Me.optDzień.Text = "Dzienny"
        Me.optDzień.UseVisualStyleBackColor = True
        'optRok
        Me.optRok.AutoSize = True
        Me.optRok.Checked = True
        Me.optRok.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.optRok.Location = New System.Drawing.Point(23, 58)
        Me.optRok.Name = "optRok"
        Me.optRok.Size = New System.Drawing.Size(76, 22)
        Me.optRok.TabIndex = 2
        Me.optRok.TabStop = True
        Me.optRok.Text = "Roczny"
        Me.optRok.UseVisualStyleBackColor = True
        'optMiesiąc
        Me.optMiesiąc.AutoSize = True
        Me.optMiesiąc.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.optMiesiąc.Location = New System.Drawing.Point(23, 40)
        Me.optMiesiąc.Name = "optMiesiąc"
        Me.optMiesiąc.Size = New System.Drawing.Size(103, 22)
        Me.optMiesiąc.TabIndex = 1
        Me.optMiesiąc.Text = "Miesięczny"
        Me.optMiesiąc.UseVisualStyleBackColor = True
        'fraZakresCzasu
        Me.fraZakresCzasu.BackColor = System.Drawing.Color.Transparent
        Me.fraZakresCzasu.Controls.Add(Me.optOkresCzasu)
        Me.fraZakresCzasu.Controls.Add(Me.optLataZycia)
        Me.fraZakresCzasu.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.fraZakresCzasu.ForeColor = System.Drawing.Color.White
        Me.fraZakresCzasu.Location = New System.Drawing.Point(210, 493)
        Me.fraZakresCzasu.Name = "fraZakresCzasu"
        Me.fraZakresCzasu.Size = New System.Drawing.Size(157, 73)
        Me.fraZakresCzasu.TabIndex = 5
        Me.fraZakresCzasu.TabStop = False
        Me.fraZakresCzasu.Text = "Zakres czasu"
        'optOkresCzasu
        Me.optOkresCzasu.AutoSize = True
        Me.optOkresCzasu.Checked = True
        Me.optOkresCzasu.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.optOkresCzasu.Location = New System.Drawing.Point(15, 44)
        Me.optOkresCzasu.Name = "optOkresCzasu"
        Me.optOkresCzasu.Size = New System.Drawing.Size(112, 22)
        Me.optOkresCzasu.TabIndex = 2
        Me.optOkresCzasu.TabStop = True
        Me.optOkresCzasu.Text = "Okres czasu"
        Me.optOkresCzasu.UseVisualStyleBackColor = True
        'optLataZycia
        Me.optLataZycia.AutoSize = True
        Me.optLataZycia.Enabled = False
        Me.optLataZycia.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.optLataZycia.Location = New System.Drawing.Point(15, 23)
        Me.optLataZycia.Name = "optLataZycia"
        Me.optLataZycia.Size = New System.Drawing.Size(96, 22)
        Me.optLataZycia.TabIndex = 1
        Me.optLataZycia.Text = "Lata życia"
        Me.optLataZycia.UseVisualStyleBackColor = True
        'fraOkresCzasu
        Me.fraOkresCzasu.BackColor = System.Drawing.Color.Transparent
        Me.fraOkresCzasu.Controls.Add(Me.optDowolny)
        Me.fraOkresCzasu.Controls.Add(Me.optOkreslony)
        Me.fraOkresCzasu.Controls.Add(Me.optKalendarzowy)
        Me.fraOkresCzasu.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.fraOkresCzasu.ForeColor = System.Drawing.Color.White
        Me.fraOkresCzasu.Location = New System.Drawing.Point(210, 399)
        Me.fraOkresCzasu.Name = "fraOkresCzasu"
        Me.fraOkresCzasu.Size = New System.Drawing.Size(157, 88)
        Me.fraOkresCzasu.TabIndex = 6
        Me.fraOkresCzasu.TabStop = False
        Me.fraOkresCzasu.Text = "Okres czasu"
        'optDowolny
        Me.optDowolny.AutoSize = True
        Me.optDowolny.Enabled = False
        Me.optDowolny.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.optDowolny.Location = New System.Drawing.Point(15, 61)
        Me.optDowolny.Name = "optDowolny"
        Me.optDowolny.Size = New System.Drawing.Size(94, 22)
        Me.optDowolny.TabIndex = 3
        Me.optDowolny.Text = "100 - letni"
        Me.optDowolny.UseVisualStyleBackColor = True
        'optOkreslony
        Me.optOkreslony.AutoSize = True
        Me.optOkreslony.Enabled = False
        Me.optOkreslony.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.optOkreslony.Location = New System.Drawing.Point(15, 41)
        Me.optOkreslony.Name = "optOkreslony"
        Me.optOkreslony.Size = New System.Drawing.Size(95, 22)
        Me.optOkreslony.TabIndex = 2
        Me.optOkreslony.Text = "Określony"
        Me.optOkreslony.UseVisualStyleBackColor = True
        'optKalendarzowy
        Me.optKalendarzowy.AutoSize = True
        Me.optKalendarzowy.Checked = True
        Me.optKalendarzowy.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.optKalendarzowy.Location = New System.Drawing.Point(15, 21)
        Me.optKalendarzowy.Name = "optKalendarzowy"
        Me.optKalendarzowy.Size = New System.Drawing.Size(123, 22)
        Me.optKalendarzowy.TabIndex = 1
        Me.optKalendarzowy.TabStop = True
        Me.optKalendarzowy.Text = "Kalendarzowy"
        Me.optKalendarzowy.UseVisualStyleBackColor = True
        'fraAspektyTabelaryczne
        Me.fraAspektyTabelaryczne.BackColor = System.Drawing.Color.Transparent
        Me.fraAspektyTabelaryczne.Controls.Add(Me.chkKwadrat)
        Me.fraAspektyTabelaryczne.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.fraAspektyTabelaryczne.ForeColor = System.Drawing.Color.White
        Me.fraAspektyTabelaryczne.Location = New System.Drawing.Point(16, 496)
        Me.fraAspektyTabelaryczne.Name = "fraAspektyTabelaryczne"
        Me.fraAspektyTabelaryczne.Size = New System.Drawing.Size(162, 70)
        Me.fraAspektyTabelaryczne.TabIndex = 7
        Me.fraAspektyTabelaryczne.TabStop = False
        Me.fraAspektyTabelaryczne.Text = "Aspekty małe"
        'chkKwadrat
        Me.chkKwadrat.AutoSize = True
        Me.chkKwadrat.Font = New System.Drawing.Font("Astrolog1", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkKwadrat.Location = New System.Drawing.Point(58, 28)
        Me.chkKwadrat.Name = "chkKwadrat"
        Me.chkKwadrat.Size = New System.Drawing.Size(60, 21)
        Me.chkKwadrat.TabIndex = 6
        Me.chkKwadrat.Text = "J K"
        Me.chkKwadrat.UseVisualStyleBackColor = True
        'fraCykl
        Me.fraCykl.BackColor = System.Drawing.Color.Transparent
        Me.fraCykl.Controls.Add(Me.opt25letni)
        Me.fraCykl.Controls.Add(Me.opt12letni)
        Me.fraCykl.Controls.Add(Me.optRoczny)
        Me.fraCykl.Controls.Add(Me.opt100letni)
        Me.fraCykl.Controls.Add(Me.optMiesięczny)
        Me.fraCykl.Controls.Add(Me.optDzienny)
        Me.fraCykl.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.fraCykl.ForeColor = System.Drawing.Color.White
        Me.fraCykl.Location = New System.Drawing.Point(387, 197)
        Me.fraCykl.Name = "fraCykl"
        Me.fraCykl.Size = New System.Drawing.Size(233, 107)
        Me.fraCykl.TabIndex = 9
        Me.fraCykl.TabStop = False
        Me.fraCykl.Text = "Okres czasu"
        'opt25letni
        Me.opt25letni.AutoSize = True
        Me.opt25letni.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.opt25letni.Location = New System.Drawing.Point(135, 51)
        Me.opt25letni.Name = "opt25letni"
        Me.opt25letni.Size = New System.Drawing.Size(85, 22)
        Me.opt25letni.TabIndex = 6
        Me.opt25letni.Text = "25 - letni"
        Me.opt25letni.UseVisualStyleBackColor = True
        'opt12letni
        Me.opt12letni.AutoSize = True
        Me.opt12letni.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.opt12letni.Location = New System.Drawing.Point(135, 26)
        Me.opt12letni.Name = "opt12letni"
        Me.opt12letni.Size = New System.Drawing.Size(85, 22)
        Me.opt12letni.TabIndex = 5
        Me.opt12letni.Text = "12 - letni"
        Me.opt12letni.UseVisualStyleBackColor = True
        'optRoczny
        Me.optRoczny.AutoSize = True
        Me.optRoczny.Checked = True
        Me.optRoczny.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.optRoczny.Location = New System.Drawing.Point(17, 76)
        Me.optRoczny.Name = "optRoczny"
        Me.optRoczny.Size = New System.Drawing.Size(76, 22)
        Me.optRoczny.TabIndex = 4
        Me.optRoczny.TabStop = True
        Me.optRoczny.Text = "Roczny"
        Me.optRoczny.UseVisualStyleBackColor = True
        'opt100letni
        Me.opt100letni.AutoSize = True
        Me.opt100letni.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.opt100letni.Location = New System.Drawing.Point(135, 76)
        Me.opt100letni.Name = "opt100letni"
        Me.opt100letni.Size = New System.Drawing.Size(94, 22)
        Me.opt100letni.TabIndex = 3
        Me.opt100letni.Text = "100 - letni"
        Me.opt100letni.UseVisualStyleBackColor = True
        'optMiesięczny
        Me.optMiesięczny.AutoSize = True
        Me.optMiesięczny.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.optMiesięczny.Location = New System.Drawing.Point(17, 51)
        Me.optMiesięczny.Name = "optMiesięczny"
        Me.optMiesięczny.Size = New System.Drawing.Size(103, 22)
        Me.optMiesięczny.TabIndex = 2
        Me.optMiesięczny.Text = "Miesięczny"
        Me.optMiesięczny.UseVisualStyleBackColor = True
        'optDzienny
        Me.optDzienny.AutoSize = True
        Me.optDzienny.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.optDzienny.Location = New System.Drawing.Point(17, 26)
        Me.optDzienny.Name = "optDzienny"
        Me.optDzienny.Size = New System.Drawing.Size(81, 22)
        Me.optDzienny.TabIndex = 1
        Me.optDzienny.Text = "Dzienny"
        Me.optDzienny.UseVisualStyleBackColor = True
        'fraElementRadix
        Me.fraElementRadix.BackColor = System.Drawing.Color.Transparent
        Me.fraElementRadix.Controls.Add(Me.optPunktEkliptyki)
        Me.fraElementRadix.Controls.Add(Me.optWierzcholekDomu)
        Me.fraElementRadix.Controls.Add(Me.optPlanetaRadix)
        Me.fraElementRadix.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.fraElementRadix.ForeColor = System.Drawing.Color.White
        Me.fraElementRadix.Location = New System.Drawing.Point(405, 310)
        Me.fraElementRadix.Name = "fraElementRadix"
        Me.fraElementRadix.Size = New System.Drawing.Size(191, 101)
        Me.fraElementRadix.TabIndex = 10
        Me.fraElementRadix.TabStop = False
        Me.fraElementRadix.Text = "Element radix"
        'optPunktEkliptyki
        Me.optPunktEkliptyki.AutoSize = True
        Me.optPunktEkliptyki.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.optPunktEkliptyki.Location = New System.Drawing.Point(17, 72)
        Me.optPunktEkliptyki.Name = "optPunktEkliptyki"
        Me.optPunktEkliptyki.Size = New System.Drawing.Size(125, 22)
        Me.optPunktEkliptyki.TabIndex = 3
        Me.optPunktEkliptyki.Text = "Punkt ekliptyki"
        Me.optPunktEkliptyki.UseVisualStyleBackColor = True
        'optWierzcholekDomu
        Me.optWierzcholekDomu.AutoSize = True
        Me.optWierzcholekDomu.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.optWierzcholekDomu.Location = New System.Drawing.Point(17, 50)
        Me.optWierzcholekDomu.Name = "optWierzcholekDomu"
        Me.optWierzcholekDomu.Size = New System.Drawing.Size(154, 22)
        Me.optWierzcholekDomu.TabIndex = 2
        Me.optWierzcholekDomu.Text = "Wierzchołek domu"
        Me.optWierzcholekDomu.UseVisualStyleBackColor = True
        'optPlanetaRadix
        Me.optPlanetaRadix.AutoSize = True
        Me.optPlanetaRadix.Checked = True
        Me.optPlanetaRadix.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.optPlanetaRadix.Location = New System.Drawing.Point(17, 28)
        Me.optPlanetaRadix.Name = "optPlanetaRadix"
        Me.optPlanetaRadix.Size = New System.Drawing.Size(117, 22)
        Me.optPlanetaRadix.TabIndex = 1
        Me.optPlanetaRadix.TabStop = True
        Me.optPlanetaRadix.Text = "Planeta radix"
        Me.optPlanetaRadix.UseVisualStyleBackColor = True
        'fraDom
        Me.fraDom.BackColor = System.Drawing.Color.Transparent
        Me.fraDom.Controls.Add(Me.optDom11)
        Me.fraDom.Controls.Add(Me.optDom10)
        Me.fraDom.Controls.Add(Me.optDom9)
        Me.fraDom.Controls.Add(Me.optDom8)
        Me.fraDom.Controls.Add(Me.optDom7)
        Me.fraDom.Controls.Add(Me.optDom6)
        Me.fraDom.Controls.Add(Me.optDom5)
        Me.fraDom.Controls.Add(Me.optDom4)
        Me.fraDom.Controls.Add(Me.optDom3)
        Me.fraDom.Controls.Add(Me.optDom2)
        Me.fraDom.Controls.Add(Me.optDom1)
        Me.fraDom.Controls.Add(Me.optDom0)
        Me.fraDom.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.fraDom.ForeColor = System.Drawing.Color.White
        Me.fraDom.Location = New System.Drawing.Point(635, 312)
        Me.fraDom.Name = "fraDom"
        Me.fraDom.Size = New System.Drawing.Size(343, 80)
        Me.fraDom.TabIndex = 11
        Me.fraDom.TabStop = False
        Me.fraDom.Text = "Dom"
        'optDom11
        Me.optDom11.AutoSize = True
        Me.optDom11.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.optDom11.ForeColor = System.Drawing.Color.White
        Me.optDom11.Location = New System.Drawing.Point(292, 52)
        Me.optDom11.Name = "optDom11"
        Me.optDom11.Size = New System.Drawing.Size(44, 22)
        Me.optDom11.TabIndex = 14
        Me.optDom11.Text = "12"
        Me.optDom11.UseVisualStyleBackColor = True
        'optDom10
        Me.optDom10.AutoSize = True
        Me.optDom10.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.optDom10.ForeColor = System.Drawing.Color.White
        Me.optDom10.Location = New System.Drawing.Point(237, 52)
        Me.optDom10.Name = "optDom10"
        Me.optDom10.Size = New System.Drawing.Size(43, 22)
        Me.optDom10.TabIndex = 13
        Me.optDom10.Text = "11"
        Me.optDom10.UseVisualStyleBackColor = True
        'optDom9
        Me.optDom9.AutoSize = True
        Me.optDom9.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.optDom9.ForeColor = System.Drawing.Color.Fuchsia
        Me.optDom9.Location = New System.Drawing.Point(182, 52)
        Me.optDom9.Name = "optDom9"
        Me.optDom9.Size = New System.Drawing.Size(44, 22)
        Me.optDom9.TabIndex = 12
        Me.optDom9.Text = "10"
        Me.optDom9.UseVisualStyleBackColor = True
        'optDom8
        Me.optDom8.AutoSize = True
        Me.optDom8.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.optDom8.ForeColor = System.Drawing.Color.White
        Me.optDom8.Location = New System.Drawing.Point(127, 52)
        Me.optDom8.Name = "optDom8"
        Me.optDom8.Size = New System.Drawing.Size(35, 22)
        Me.optDom8.TabIndex = 11
        Me.optDom8.Text = "9"
        Me.optDom8.UseVisualStyleBackColor = True
        'optDom7
        Me.optDom7.AutoSize = True
        Me.optDom7.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.optDom7.ForeColor = System.Drawing.Color.White
        Me.optDom7.Location = New System.Drawing.Point(72, 52)
        Me.optDom7.Name = "optDom7"
        Me.optDom7.Size = New System.Drawing.Size(35, 22)
        Me.optDom7.TabIndex = 10
        Me.optDom7.Text = "8"
        Me.optDom7.UseVisualStyleBackColor = True
        'optDom6
        Me.optDom6.AutoSize = True
        Me.optDom6.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.optDom6.ForeColor = System.Drawing.Color.White
        Me.optDom6.Location = New System.Drawing.Point(17, 52)
        Me.optDom6.Name = "optDom6"
        Me.optDom6.Size = New System.Drawing.Size(35, 22)
        Me.optDom6.TabIndex = 9
        Me.optDom6.Text = "7"
        Me.optDom6.UseVisualStyleBackColor = True
        'optDom5
        Me.optDom5.AutoSize = True
        Me.optDom5.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.optDom5.ForeColor = System.Drawing.Color.White
        Me.optDom5.Location = New System.Drawing.Point(292, 25)
        Me.optDom5.Name = "optDom5"
        Me.optDom5.Size = New System.Drawing.Size(35, 22)
        Me.optDom5.TabIndex = 8
        Me.optDom5.Text = "6"
        Me.optDom5.UseVisualStyleBackColor = True
        'optDom4
        Me.optDom4.AutoSize = True
        Me.optDom4.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.optDom4.ForeColor = System.Drawing.Color.White
        Me.optDom4.Location = New System.Drawing.Point(237, 25)
        Me.optDom4.Name = "optDom4"
        Me.optDom4.Size = New System.Drawing.Size(35, 22)
        Me.optDom4.TabIndex = 7
        Me.optDom4.Text = "5"
        Me.optDom4.UseVisualStyleBackColor = True
        'optDom3
        Me.optDom3.AutoSize = True
        Me.optDom3.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.optDom3.ForeColor = System.Drawing.Color.White
        Me.optDom3.Location = New System.Drawing.Point(182, 25)
        Me.optDom3.Name = "optDom3"
        Me.optDom3.Size = New System.Drawing.Size(35, 22)
        Me.optDom3.TabIndex = 6
        Me.optDom3.Text = "4"
        Me.optDom3.UseVisualStyleBackColor = True
        'optDom2
        Me.optDom2.AutoSize = True
        Me.optDom2.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.optDom2.ForeColor = System.Drawing.Color.White
        Me.optDom2.Location = New System.Drawing.Point(127, 25)
        Me.optDom2.Name = "optDom2"
        Me.optDom2.Size = New System.Drawing.Size(35, 22)
        Me.optDom2.TabIndex = 5
        Me.optDom2.Text = "3"
        Me.optDom2.UseVisualStyleBackColor = True
        'optDom1
        Me.optDom1.AutoSize = True
        Me.optDom1.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.optDom1.ForeColor = System.Drawing.Color.White
        Me.optDom1.Location = New System.Drawing.Point(72, 25)
        Me.optDom1.Name = "optDom1"
        Me.optDom1.Size = New System.Drawing.Size(35, 22)
        Me.optDom1.TabIndex = 4
        Me.optDom1.Text = "2"
        Me.optDom1.UseVisualStyleBackColor = True
        'optDom0
        Me.optDom0.AutoSize = True
        Me.optDom0.Checked = True
        Me.optDom0.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.optDom0.ForeColor = System.Drawing.Color.Red
        Me.optDom0.Location = New System.Drawing.Point(17, 25)
        Me.optDom0.Name = "optDom0"
        Me.optDom0.Size = New System.Drawing.Size(35, 22)
        Me.optDom0.TabIndex = 3
        Me.optDom0.TabStop = True
        Me.optDom0.Text = "1"
        Me.optDom0.UseVisualStyleBackColor = True
        'fraZodiak
        Me.fraZodiak.BackColor = System.Drawing.Color.Transparent
        Me.fraZodiak.Controls.Add(Me.optZnak11)
        Me.fraZodiak.Controls.Add(Me.optZnak10)
        Me.fraZodiak.Controls.Add(Me.optZnak9)
        Me.fraZodiak.Controls.Add(Me.optZnak8)
        Me.fraZodiak.Controls.Add(Me.optZnak7)
        Me.fraZodiak.Controls.Add(Me.optZnak6)
        Me.fraZodiak.Controls.Add(Me.optZnak5)
        Me.fraZodiak.Controls.Add(Me.optZnak4)
        Me.fraZodiak.Controls.Add(Me.optZnak3)
        Me.fraZodiak.Controls.Add(Me.optZnak2)
        Me.fraZodiak.Controls.Add(Me.optZnak1)
        Me.fraZodiak.Controls.Add(Me.optZnak0)
        Me.fraZodiak.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.fraZodiak.ForeColor = System.Drawing.Color.White
        Me.fraZodiak.Location = New System.Drawing.Point(635, 400)
        Me.fraZodiak.Name = "fraZodiak"
        Me.fraZodiak.Size = New System.Drawing.Size(340, 80)
        Me.fraZodiak.TabIndex = 12
        Me.fraZodiak.TabStop = False
        Me.fraZodiak.Text = "Zodiak"
        'optZnak11
        Me.optZnak11.Font = New System.Drawing.Font("Astrolog2", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optZnak11.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.optZnak11.Location = New System.Drawing.Point(288, 48)
        Me.optZnak11.Name = "optZnak11"
        Me.optZnak11.Size = New System.Drawing.Size(42, 21)
        Me.optZnak11.TabIndex = 14
        Me.optZnak11.Text = "B"
        Me.optZnak11.UseVisualStyleBackColor = True
        'optZnak10
        Me.optZnak10.AutoSize = True
        Me.optZnak10.Font = New System.Drawing.Font("Astrolog2", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optZnak10.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.optZnak10.Location = New System.Drawing.Point(234, 48)
        Me.optZnak10.Name = "optZnak10"
        Me.optZnak10.Size = New System.Drawing.Size(44, 21)
        Me.optZnak10.TabIndex = 13
        Me.optZnak10.Text = "A"
        Me.optZnak10.UseVisualStyleBackColor = True
        'optZnak9
        Me.optZnak9.AutoSize = True
        Me.optZnak9.Font = New System.Drawing.Font("Astrolog2", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optZnak9.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.optZnak9.Location = New System.Drawing.Point(183, 48)
        Me.optZnak9.Name = "optZnak9"
        Me.optZnak9.Size = New System.Drawing.Size(46, 21)
        Me.optZnak9.TabIndex = 12
        Me.optZnak9.Text = "?"
        Me.optZnak9.UseVisualStyleBackColor = True
        'optZnak8
        Me.optZnak8.AutoSize = True
        Me.optZnak8.Font = New System.Drawing.Font("Astrolog2", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optZnak8.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.optZnak8.Location = New System.Drawing.Point(125, 48)
        Me.optZnak8.Name = "optZnak8"
        Me.optZnak8.Size = New System.Drawing.Size(45, 21)
        Me.optZnak8.TabIndex = 11
        Me.optZnak8.Text = ">"
        Me.optZnak8.UseVisualStyleBackColor = True
        'optZnak7
        Me.optZnak7.AutoSize = True
        Me.optZnak7.Font = New System.Drawing.Font("Astrolog2", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optZnak7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.optZnak7.Location = New System.Drawing.Point(70, 48)
        Me.optZnak7.Name = "optZnak7"
        Me.optZnak7.Size = New System.Drawing.Size(46, 21)
        Me.optZnak7.TabIndex = 10
        Me.optZnak7.Text = "="
        Me.optZnak7.UseVisualStyleBackColor = True
        'optZnak6
        Me.optZnak6.AutoSize = True
        Me.optZnak6.Font = New System.Drawing.Font("Astrolog2", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optZnak6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.optZnak6.Location = New System.Drawing.Point(14, 45)
        Me.optZnak6.Name = "optZnak6"
        Me.optZnak6.Size = New System.Drawing.Size(50, 25)
        Me.optZnak6.TabIndex = 9
        Me.optZnak6.Text = "<"
        Me.optZnak6.UseVisualStyleBackColor = True
        'optZnak5
        Me.optZnak5.Font = New System.Drawing.Font("Astrolog2", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optZnak5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.optZnak5.Location = New System.Drawing.Point(287, 22)
        Me.optZnak5.Name = "optZnak5"
        Me.optZnak5.Size = New System.Drawing.Size(42, 21)
        Me.optZnak5.TabIndex = 8
        Me.optZnak5.Text = ";"
        Me.optZnak5.UseVisualStyleBackColor = True
        'optZnak4
        Me.optZnak4.AutoSize = True
        Me.optZnak4.Font = New System.Drawing.Font("Astrolog2", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optZnak4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.optZnak4.Location = New System.Drawing.Point(238, 21)
        Me.optZnak4.Name = "optZnak4"
        Me.optZnak4.Size = New System.Drawing.Size(45, 21)
        Me.optZnak4.TabIndex = 7
        Me.optZnak4.Text = ":"
        Me.optZnak4.UseVisualStyleBackColor = True
        'optZnak3
        Me.optZnak3.AutoSize = True
        Me.optZnak3.Font = New System.Drawing.Font("Astrolog2", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optZnak3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.optZnak3.Location = New System.Drawing.Point(183, 18)
        Me.optZnak3.Name = "optZnak3"
        Me.optZnak3.Size = New System.Drawing.Size(49, 25)
        Me.optZnak3.TabIndex = 6
        Me.optZnak3.Text = "9"
        Me.optZnak3.UseVisualStyleBackColor = True
        'optZnak2
        Me.optZnak2.AutoSize = True
        Me.optZnak2.Font = New System.Drawing.Font("Astrolog2", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optZnak2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.optZnak2.Location = New System.Drawing.Point(125, 21)
        Me.optZnak2.Name = "optZnak2"
        Me.optZnak2.Size = New System.Drawing.Size(44, 21)
        Me.optZnak2.TabIndex = 5
        Me.optZnak2.Text = "8"
        Me.optZnak2.UseVisualStyleBackColor = True
        'optZnak1
        Me.optZnak1.AutoSize = True
        Me.optZnak1.Font = New System.Drawing.Font("Astrolog2", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optZnak1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.optZnak1.Location = New System.Drawing.Point(70, 20)
        Me.optZnak1.Name = "optZnak1"
        Me.optZnak1.Size = New System.Drawing.Size(44, 21)
        Me.optZnak1.TabIndex = 4
        Me.optZnak1.Text = "7"
        Me.optZnak1.UseVisualStyleBackColor = True
        'optZnak0
        Me.optZnak0.AutoSize = True
        Me.optZnak0.Checked = True
        Me.optZnak0.Font = New System.Drawing.Font("Astrolog2", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optZnak0.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.optZnak0.Location = New System.Drawing.Point(14, 22)
        Me.optZnak0.Name = "optZnak0"
        Me.optZnak0.Size = New System.Drawing.Size(45, 21)
        Me.optZnak0.TabIndex = 3
        Me.optZnak0.TabStop = True
        Me.optZnak0.Text = "6"
        Me.optZnak0.UseVisualStyleBackColor = True
        'fraPozycje
        Me.fraPozycje.BackColor = System.Drawing.Color.Transparent
        Me.fraPozycje.Controls.Add(Me.optHeliocentryczne)
        Me.fraPozycje.Controls.Add(Me.optGeocentryczne)
        Me.fraPozycje.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.fraPozycje.ForeColor = System.Drawing.Color.White
        Me.fraPozycje.Location = New System.Drawing.Point(635, 493)
        Me.fraPozycje.Name = "fraPozycje"
        Me.fraPozycje.Size = New System.Drawing.Size(340, 64)
        Me.fraPozycje.TabIndex = 13
        Me.fraPozycje.TabStop = False
        Me.fraPozycje.Text = "Pozycje planetarne"
        'optHeliocentryczne
        Me.optHeliocentryczne.AutoSize = True
        Me.optHeliocentryczne.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.optHeliocentryczne.Location = New System.Drawing.Point(182, 28)
        Me.optHeliocentryczne.Name = "optHeliocentryczne"
        Me.optHeliocentryczne.Size = New System.Drawing.Size(135, 22)
        Me.optHeliocentryczne.TabIndex = 2
        Me.optHeliocentryczne.Text = "Heliocentryczne"
        Me.optHeliocentryczne.UseVisualStyleBackColor = True
        'optGeocentryczne
        Me.optGeocentryczne.AutoSize = True
        Me.optGeocentryczne.Checked = True
        Me.optGeocentryczne.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.optGeocentryczne.Location = New System.Drawing.Point(17, 28)
        Me.optGeocentryczne.Name = "optGeocentryczne"
        Me.optGeocentryczne.Size = New System.Drawing.Size(129, 22)
        Me.optGeocentryczne.TabIndex = 1
        Me.optGeocentryczne.TabStop = True
        Me.optGeocentryczne.Text = "Geocentryczne"
        Me.optGeocentryczne.UseVisualStyleBackColor = True
        'fraAspektyGraficzne
        Me.fraAspektyGraficzne.BackColor = System.Drawing.Color.Transparent
        Me.fraAspektyGraficzne.Controls.Add(Me.chkPol)
        Me.fraAspektyGraficzne.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.fraAspektyGraficzne.ForeColor = System.Drawing.Color.White
        Me.fraAspektyGraficzne.Location = New System.Drawing.Point(405, 494)
        Me.fraAspektyGraficzne.Name = "fraAspektyGraficzne"
        Me.fraAspektyGraficzne.Size = New System.Drawing.Size(94, 63)
        Me.fraAspektyGraficzne.TabIndex = 14
        Me.fraAspektyGraficzne.TabStop = False
        Me.fraAspektyGraficzne.Text = "Aspekty"
        'chkPol
        Me.chkPol.AutoSize = True
        Me.chkPol.Checked = True
        Me.chkPol.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkPol.Font = New System.Drawing.Font("Astrolog1", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkPol.Location = New System.Drawing.Point(17, 30)
        Me.chkPol.Name = "chkPol"
        Me.chkPol.Size = New System.Drawing.Size(60, 21)
        Me.chkPol.TabIndex = 6
        Me.chkPol.Text = "D H"
        Me.chkPol.UseVisualStyleBackColor = True
        'fraOkres
        Me.fraOkres.BackColor = System.Drawing.Color.Transparent
        Me.fraOkres.Controls.Add(Me.chkPolowa)
        Me.fraOkres.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.fraOkres.ForeColor = System.Drawing.Color.White
        Me.fraOkres.Location = New System.Drawing.Point(510, 496)
        Me.fraOkres.Name = "fraOkres"
        Me.fraOkres.Size = New System.Drawing.Size(86, 61)
        Me.fraOkres.TabIndex = 15
        Me.fraOkres.TabStop = False
        Me.fraOkres.Text = "Okres"
        'chkPolowa
        Me.chkPolowa.AutoSize = True
        Me.chkPolowa.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.chkPolowa.ForeColor = System.Drawing.Color.White
        Me.chkPolowa.Location = New System.Drawing.Point(19, 28)
        Me.chkPolowa.Name = "chkPolowa"
        Me.chkPolowa.Size = New System.Drawing.Size(49, 22)
        Me.chkPolowa.TabIndex = 6
        Me.chkPolowa.Text = "1/2"
        Me.chkPolowa.UseVisualStyleBackColor = True
        'fraPunktEkliptyki
        Me.fraPunktEkliptyki.BackColor = System.Drawing.Color.Transparent
        Me.fraPunktEkliptyki.Controls.Add(Me.txtZnak)
        Me.fraPunktEkliptyki.Controls.Add(Me.txtStopien)
        Me.fraPunktEkliptyki.Controls.Add(Me.txtMinuta)
        Me.fraPunktEkliptyki.Controls.Add(Me.lblMinuta)
        Me.fraPunktEkliptyki.Controls.Add(Me.lblStopien)
        Me.fraPunktEkliptyki.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.fraPunktEkliptyki.ForeColor = System.Drawing.Color.White
        Me.fraPunktEkliptyki.Location = New System.Drawing.Point(405, 417)
        Me.fraPunktEkliptyki.Name = "fraPunktEkliptyki"
        Me.fraPunktEkliptyki.Size = New System.Drawing.Size(191, 68)
        Me.fraPunktEkliptyki.TabIndex = 16
        Me.fraPunktEkliptyki.TabStop = False
        Me.fraPunktEkliptyki.Text = "Punkt ekliptyki"
        'txtZnak
        Me.txtZnak.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtZnak.Font = New System.Drawing.Font("Astrolog2", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtZnak.Items.Add("6")
        Me.txtZnak.Items.Add("7")
        Me.txtZnak.Items.Add("8")
        Me.txtZnak.Items.Add("9")
        Me.txtZnak.Items.Add(":")
        Me.txtZnak.Items.Add(";")
        Me.txtZnak.Items.Add("<")
        Me.txtZnak.Items.Add("=")
        Me.txtZnak.Items.Add(">")
        Me.txtZnak.Items.Add("?")
        Me.txtZnak.Items.Add("A")
        Me.txtZnak.Items.Add("B")
        Me.txtZnak.Location = New System.Drawing.Point(130, 31)
        Me.txtZnak.Name = "txtZnak"
        Me.txtZnak.ReadOnly = True
        Me.txtZnak.Size = New System.Drawing.Size(41, 25)
        Me.txtZnak.TabIndex = 31
        Me.txtZnak.Text = "6"
        Me.txtZnak.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        'txtStopien
        Me.txtStopien.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtStopien.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtStopien.Location = New System.Drawing.Point(13, 29)
        Me.txtStopien.Maximum = New Decimal(New Integer() {29, 0, 0, 0})
        Me.txtStopien.Name = "txtStopien"
        Me.txtStopien.Size = New System.Drawing.Size(41, 26)
        Me.txtStopien.TabIndex = 130
        Me.txtStopien.Tag = ""
        Me.txtStopien.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        'txtMinuta
        Me.txtMinuta.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtMinuta.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtMinuta.Location = New System.Drawing.Point(72, 29)
        Me.txtMinuta.Maximum = New Decimal(New Integer() {59, 0, 0, 0})
        Me.txtMinuta.Name = "txtMinuta"
        Me.txtMinuta.Size = New System.Drawing.Size(41, 26)
        Me.txtMinuta.TabIndex = 129
        Me.txtMinuta.Tag = ""
        Me.txtMinuta.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        'lblMinuta
        Me.lblMinuta.BackColor = System.Drawing.Color.Transparent
        Me.lblMinuta.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblMinuta.Font = New System.Drawing.Font("Arial", 18.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblMinuta.ForeColor = System.Drawing.Color.White
        Me.lblMinuta.ImageAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.lblMinuta.Location = New System.Drawing.Point(109, 28)
        Me.lblMinuta.Name = "lblMinuta"
        Me.lblMinuta.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblMinuta.Size = New System.Drawing.Size(18, 21)
        Me.lblMinuta.TabIndex = 128
        Me.lblMinuta.Text = "'"
        'lblStopien
        Me.lblStopien.BackColor = System.Drawing.Color.Transparent
        Me.lblStopien.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblStopien.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblStopien.ForeColor = System.Drawing.Color.White
        Me.lblStopien.ImageAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.lblStopien.Location = New System.Drawing.Point(53, 28)
        Me.lblStopien.Name = "lblStopien"
        Me.lblStopien.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblStopien.Size = New System.Drawing.Size(17, 17)
        Me.lblStopien.TabIndex = 127
        Me.lblStopien.Text = "°"
        'cmdAnuluj
        Me.cmdAnuluj.BackColor = System.Drawing.SystemColors.Control
        Me.cmdAnuluj.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdAnuluj.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cmdAnuluj.ForeColor = System.Drawing.Color.Black
        Me.cmdAnuluj.Location = New System.Drawing.Point(891, 582)
        Me.cmdAnuluj.Name = "cmdAnuluj"
        Me.cmdAnuluj.Size = New System.Drawing.Size(81, 31)
        Me.cmdAnuluj.TabIndex = 27
        Me.cmdAnuluj.Text = "Wyjdź"
        Me.cmdAnuluj.UseVisualStyleBackColor = False
        'cmdOk
        Me.cmdOk.BackColor = System.Drawing.SystemColors.Control
        Me.cmdOk.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdOk.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cmdOk.ForeColor = System.Drawing.Color.Black
        Me.cmdOk.Location = New System.Drawing.Point(891, 619)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.Size = New System.Drawing.Size(81, 31)
        Me.cmdOk.TabIndex = 28
        Me.cmdOk.Text = "OK"
        Me.cmdOk.UseVisualStyleBackColor = False
        'fraWektor
        Me.fraWektor.BackColor = System.Drawing.Color.Transparent
        Me.fraWektor.Controls.Add(Me.lblWektor)
        Me.fraWektor.Controls.Add(Me.txtWektor)
        Me.fraWektor.Controls.Add(Me.optInny)
        Me.fraWektor.Controls.Add(Me.optIndywidualny)
        Me.fraWektor.Controls.Add(Me.optJednostkowy)
        Me.fraWektor.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.fraWektor.ForeColor = System.Drawing.Color.White
        Me.fraWektor.Location = New System.Drawing.Point(839, 59)
        Me.fraWektor.Name = "fraWektor"
        Me.fraWektor.Size = New System.Drawing.Size(139, 132)
        Me.fraWektor.TabIndex = 31
        Me.fraWektor.TabStop = False
        Me.fraWektor.Text = "Dyrekcje"
        'lblWektor
        Me.lblWektor.BackColor = System.Drawing.Color.Transparent
        Me.lblWektor.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblWektor.Font = New System.Drawing.Font("Arial", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblWektor.ForeColor = System.Drawing.Color.White
        Me.lblWektor.ImageAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.lblWektor.Location = New System.Drawing.Point(62, 88)
        Me.lblWektor.Name = "lblWektor"
        Me.lblWektor.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblWektor.Size = New System.Drawing.Size(17, 17)
        Me.lblWektor.TabIndex = 132
        Me.lblWektor.Text = "°"
        'txtWektor
        Me.txtWektor.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtWektor.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtWektor.Location = New System.Drawing.Point(15, 91)
        Me.txtWektor.Maximum = New Decimal(New Integer() {9, 0, 0, 0})
        Me.txtWektor.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.txtWektor.Name = "txtWektor"
        Me.txtWektor.Size = New System.Drawing.Size(41, 26)
        Me.txtWektor.TabIndex = 131
        Me.txtWektor.Tag = ""
        Me.txtWektor.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtWektor.Value = New Decimal(New Integer() {1, 0, 0, 0})
        'optInny
        Me.optInny.AutoSize = True
        Me.optInny.CheckAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.optInny.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.optInny.Location = New System.Drawing.Point(13, 60)
        Me.optInny.Name = "optInny"
        Me.optInny.Size = New System.Drawing.Size(53, 22)
        Me.optInny.TabIndex = 3
        Me.optInny.Text = "inny"
        Me.optInny.UseVisualStyleBackColor = True
        'optIndywidualny
        Me.optIndywidualny.AutoSize = True
        Me.optIndywidualny.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.optIndywidualny.Location = New System.Drawing.Point(13, 40)
        Me.optIndywidualny.Name = "optIndywidualny"
        Me.optIndywidualny.Size = New System.Drawing.Size(113, 22)
        Me.optIndywidualny.TabIndex = 2
        Me.optIndywidualny.Text = "indywidualny"
        Me.optIndywidualny.UseVisualStyleBackColor = True
        'optJednostkowy
        Me.optJednostkowy.AutoSize = True
        Me.optJednostkowy.Checked = True
        Me.optJednostkowy.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.optJednostkowy.Location = New System.Drawing.Point(13, 20)
        Me.optJednostkowy.Name = "optJednostkowy"
        Me.optJednostkowy.Size = New System.Drawing.Size(91, 22)
        Me.optJednostkowy.TabIndex = 1
        Me.optJednostkowy.TabStop = True
        Me.optJednostkowy.Text = "wektor 1°"
        Me.optJednostkowy.UseVisualStyleBackColor = True
        'optRadix13
        Me.optRadix13.AutoSize = True
        Me.optRadix13.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.optRadix13.ForeColor = System.Drawing.Color.Fuchsia
        Me.optRadix13.Location = New System.Drawing.Point(292, 79)
        Me.optRadix13.Name = "optRadix13"
        Me.optRadix13.Size = New System.Drawing.Size(51, 22)
        Me.optRadix13.TabIndex = 16
        Me.optRadix13.Text = "MC"
        Me.optRadix13.UseVisualStyleBackColor = True
        Me.optRadix13.Visible = False
        'optRadix12
        Me.optRadix12.AutoSize = True
        Me.optRadix12.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.optRadix12.ForeColor = System.Drawing.Color.Red
        Me.optRadix12.Location = New System.Drawing.Point(237, 79)
        Me.optRadix12.Name = "optRadix12"
        Me.optRadix12.Size = New System.Drawing.Size(53, 22)
        Me.optRadix12.TabIndex = 15
        Me.optRadix12.Text = "Asc"
        Me.optRadix12.UseVisualStyleBackColor = True
        Me.optRadix12.Visible = False
        'optRadix1
        Me.optRadix1.AutoSize = True
        Me.optRadix1.Font = New System.Drawing.Font("Astrolog2", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optRadix1.ForeColor = System.Drawing.Color.Yellow
        Me.optRadix1.Location = New System.Drawing.Point(72, 25)
        Me.optRadix1.Name = "optRadix1"
        Me.optRadix1.Size = New System.Drawing.Size(41, 21)
        Me.optRadix1.TabIndex = 1
        Me.optRadix1.Text = """"
        Me.optRadix1.UseVisualStyleBackColor = True
        'optRadix3
        Me.optRadix3.AutoSize = True
        Me.optRadix3.Font = New System.Drawing.Font("Astrolog2", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optRadix3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.optRadix3.Location = New System.Drawing.Point(182, 25)
        Me.optRadix3.Name = "optRadix3"
        Me.optRadix3.Size = New System.Drawing.Size(41, 21)
        Me.optRadix3.TabIndex = 3
        Me.optRadix3.Text = "$"
        Me.optRadix3.UseVisualStyleBackColor = True
        'optRadix4
        Me.optRadix4.AutoSize = True
        Me.optRadix4.Font = New System.Drawing.Font("Astrolog2", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optRadix4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.optRadix4.Location = New System.Drawing.Point(237, 25)
        Me.optRadix4.Name = "optRadix4"
        Me.optRadix4.Size = New System.Drawing.Size(45, 21)
        Me.optRadix4.TabIndex = 4
        Me.optRadix4.Text = "%"
        Me.optRadix4.UseVisualStyleBackColor = True
        'optRadix5
        Me.optRadix5.AutoSize = True
        Me.optRadix5.Font = New System.Drawing.Font("Astrolog2", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optRadix5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.optRadix5.Location = New System.Drawing.Point(292, 25)
        Me.optRadix5.Name = "optRadix5"
        Me.optRadix5.Size = New System.Drawing.Size(40, 21)
        Me.optRadix5.TabIndex = 5
        Me.optRadix5.Text = "&&"
        Me.optRadix5.UseVisualStyleBackColor = True
        'optRadix6
        Me.optRadix6.AutoSize = True
        Me.optRadix6.Font = New System.Drawing.Font("Astrolog2", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optRadix6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.optRadix6.Location = New System.Drawing.Point(17, 52)
        Me.optRadix6.Name = "optRadix6"
        Me.optRadix6.Size = New System.Drawing.Size(41, 21)
        Me.optRadix6.TabIndex = 6
        Me.optRadix6.Text = "'"
        Me.optRadix6.UseVisualStyleBackColor = True
        'optRadix7
        Me.optRadix7.AutoSize = True
        Me.optRadix7.Font = New System.Drawing.Font("Astrolog2", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optRadix7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.optRadix7.Location = New System.Drawing.Point(72, 52)
        Me.optRadix7.Name = "optRadix7"
        Me.optRadix7.Size = New System.Drawing.Size(41, 21)
        Me.optRadix7.TabIndex = 7
        Me.optRadix7.Text = "("
        Me.optRadix7.UseVisualStyleBackColor = True
        'optRadix8
        Me.optRadix8.AutoSize = True
        Me.optRadix8.Font = New System.Drawing.Font("Astrolog2", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optRadix8.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.optRadix8.Location = New System.Drawing.Point(127, 53)
        Me.optRadix8.Name = "optRadix8"
        Me.optRadix8.Size = New System.Drawing.Size(42, 21)
        Me.optRadix8.TabIndex = 8
        Me.optRadix8.Text = ")"
        Me.optRadix8.UseVisualStyleBackColor = True
        'optRadix9
        Me.optRadix9.AutoSize = True
        Me.optRadix9.Font = New System.Drawing.Font("Astrolog2", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optRadix9.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.optRadix9.Location = New System.Drawing.Point(182, 52)
        Me.optRadix9.Name = "optRadix9"
        Me.optRadix9.Size = New System.Drawing.Size(42, 21)
        Me.optRadix9.TabIndex = 9
        Me.optRadix9.Text = "*"
        Me.optRadix9.UseVisualStyleBackColor = True
        'optRadix10
        Me.optRadix10.AutoSize = True
        Me.optRadix10.Font = New System.Drawing.Font("Astrolog2", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optRadix10.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.optRadix10.Location = New System.Drawing.Point(237, 52)
        Me.optRadix10.Name = "optRadix10"
        Me.optRadix10.Size = New System.Drawing.Size(42, 21)
        Me.optRadix10.TabIndex = 10
        Me.optRadix10.Text = "+"
        Me.optRadix10.UseVisualStyleBackColor = True
        'optRadix11
        Me.optRadix11.AutoSize = True
        Me.optRadix11.Font = New System.Drawing.Font("Astrolog2", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optRadix11.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.optRadix11.Location = New System.Drawing.Point(292, 52)
        Me.optRadix11.Name = "optRadix11"
        Me.optRadix11.Size = New System.Drawing.Size(39, 20)
        Me.optRadix11.TabIndex = 11
        Me.optRadix11.Text = ","
        Me.optRadix11.UseVisualStyleBackColor = True
        'optRadix15
        Me.optRadix15.AutoSize = True
        Me.optRadix15.Font = New System.Drawing.Font("Astrolog2", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optRadix15.ForeColor = System.Drawing.Color.White
        Me.optRadix15.Location = New System.Drawing.Point(72, 79)
        Me.optRadix15.Name = "optRadix15"
        Me.optRadix15.Size = New System.Drawing.Size(38, 20)
        Me.optRadix15.TabIndex = 12
        Me.optRadix15.Text = "0"
        Me.optRadix15.UseVisualStyleBackColor = True
        'optRadix16
        Me.optRadix16.AutoSize = True
        Me.optRadix16.Font = New System.Drawing.Font("Astrolog2", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optRadix16.ForeColor = System.Drawing.Color.White
        Me.optRadix16.Location = New System.Drawing.Point(127, 79)
        Me.optRadix16.Name = "optRadix16"
        Me.optRadix16.Size = New System.Drawing.Size(37, 21)
        Me.optRadix16.TabIndex = 13
        Me.optRadix16.Text = "1"
        Me.optRadix16.UseVisualStyleBackColor = True
        'optRadix14
        Me.optRadix14.AutoSize = True
        Me.optRadix14.Font = New System.Drawing.Font("Astrolog2", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optRadix14.ForeColor = System.Drawing.Color.White
        Me.optRadix14.Location = New System.Drawing.Point(17, 79)
        Me.optRadix14.Name = "optRadix14"
        Me.optRadix14.Size = New System.Drawing.Size(43, 21)
        Me.optRadix14.TabIndex = 14
        Me.optRadix14.Text = "/"
        Me.optRadix14.UseVisualStyleBackColor = True
        'optRadix0
        Me.optRadix0.AutoSize = True
        Me.optRadix0.Checked = True
        Me.optRadix0.Font = New System.Drawing.Font("Astrolog2", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optRadix0.ForeColor = System.Drawing.Color.Yellow
        Me.optRadix0.Location = New System.Drawing.Point(17, 25)
        Me.optRadix0.Name = "optRadix0"
        Me.optRadix0.Size = New System.Drawing.Size(45, 21)
        Me.optRadix0.TabIndex = 0
        Me.optRadix0.TabStop = True
        Me.optRadix0.Text = "!"
        Me.optRadix0.UseVisualStyleBackColor = True
        'fraPlanetaRadix
        Me.fraPlanetaRadix.BackColor = System.Drawing.Color.Transparent
        Me.fraPlanetaRadix.Controls.Add(Me.optRadix2)
        Me.fraPlanetaRadix.Controls.Add(Me.optRadix0)
        Me.fraPlanetaRadix.Controls.Add(Me.optRadix14)
        Me.fraPlanetaRadix.Controls.Add(Me.optRadix16)
        Me.fraPlanetaRadix.Controls.Add(Me.optRadix15)
        Me.fraPlanetaRadix.Controls.Add(Me.optRadix11)
        Me.fraPlanetaRadix.Controls.Add(Me.optRadix10)
        Me.fraPlanetaRadix.Controls.Add(Me.optRadix9)
        Me.fraPlanetaRadix.Controls.Add(Me.optRadix8)
        Me.fraPlanetaRadix.Controls.Add(Me.optRadix7)
        Me.fraPlanetaRadix.Controls.Add(Me.optRadix6)
        Me.fraPlanetaRadix.Controls.Add(Me.optRadix5)
        Me.fraPlanetaRadix.Controls.Add(Me.optRadix4)
        Me.fraPlanetaRadix.Controls.Add(Me.optRadix3)
        Me.fraPlanetaRadix.Controls.Add(Me.optRadix12)
        Me.fraPlanetaRadix.Controls.Add(Me.optRadix13)
        Me.fraPlanetaRadix.Controls.Add(Me.optRadix1)
        Me.fraPlanetaRadix.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.fraPlanetaRadix.ForeColor = System.Drawing.Color.White
        Me.fraPlanetaRadix.Location = New System.Drawing.Point(635, 197)
        Me.fraPlanetaRadix.Name = "fraPlanetaRadix"
        Me.fraPlanetaRadix.Size = New System.Drawing.Size(343, 106)
        Me.fraPlanetaRadix.TabIndex = 30
        Me.fraPlanetaRadix.TabStop = False
        Me.fraPlanetaRadix.Text = "Planeta radix:"
        'optRadix2
        Me.optRadix2.AutoSize = True
        Me.optRadix2.Font = New System.Drawing.Font("Astrolog2", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optRadix2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.optRadix2.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.optRadix2.Location = New System.Drawing.Point(127, 25)
        Me.optRadix2.Name = "optRadix2"
        Me.optRadix2.Size = New System.Drawing.Size(41, 21)
        Me.optRadix2.TabIndex = 17
        Me.optRadix2.Text = "#"
        Me.optRadix2.UseVisualStyleBackColor = True
        'fraKalendarz
        Me.fraKalendarz.BackColor = System.Drawing.Color.Transparent
        Me.fraKalendarz.Controls.Add(Me.chkKalendarz)
        Me.fraKalendarz.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.fraKalendarz.ForeColor = System.Drawing.Color.Gold
        Me.fraKalendarz.Location = New System.Drawing.Point(16, 575)
        Me.fraKalendarz.Name = "fraKalendarz"
        Me.fraKalendarz.Size = New System.Drawing.Size(165, 75)
        Me.fraKalendarz.TabIndex = 170
        Me.fraKalendarz.TabStop = False
        Me.fraKalendarz.Text = "Kalendarz"
        'chkKalendarz
        Me.chkKalendarz.BackColor = System.Drawing.Color.Transparent
        Me.chkKalendarz.Checked = True
        Me.chkKalendarz.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkKalendarz.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.chkKalendarz.ForeColor = System.Drawing.Color.White
        Me.chkKalendarz.Location = New System.Drawing.Point(13, 26)
        Me.chkKalendarz.Name = "chkKalendarz"
        Me.chkKalendarz.Size = New System.Drawing.Size(138, 34)
        Me.chkKalendarz.TabIndex = 170
        Me.chkKalendarz.Text = "1753 - 9998"
        Me.chkKalendarz.UseVisualStyleBackColor = False
        'Data
        Me.Data.CustomFormat = "  dd.MM.yyyy"
        Me.Data.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.Data.Location = New System.Drawing.Point(170, 28)
        Me.Data.Name = "Data"
        Me.Data.ShowUpDown = True
        Me.Data.Size = New System.Drawing.Size(146, 29)
        Me.Data.TabIndex = 94
        'lblData
        Me.lblData.AutoSize = True
        Me.lblData.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblData.Location = New System.Drawing.Point(21, 35)
        Me.lblData.Name = "lblData"
        Me.lblData.Size = New System.Drawing.Size(123, 18)
        Me.lblData.TabIndex = 96
        Me.lblData.Text = "wybrany miesiąc"
        'lblDzieńTygodnia
        Me.lblDzieńTygodnia.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblDzieńTygodnia.Location = New System.Drawing.Point(369, 24)
        Me.lblDzieńTygodnia.Name = "lblDzieńTygodnia"
        Me.lblDzieńTygodnia.Size = New System.Drawing.Size(124, 48)
        Me.lblDzieńTygodnia.TabIndex = 99
        Me.lblDzieńTygodnia.Text = "początkowy dzień tygodnia"
        'DzienTygodnia
        Me.DzienTygodnia.CalendarFont = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.DzienTygodnia.CalendarMonthBackground = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.DzienTygodnia.CalendarTitleBackColor = System.Drawing.Color.White
        Me.DzienTygodnia.CustomFormat = " dddd"
        Me.DzienTygodnia.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.DzienTygodnia.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DzienTygodnia.Location = New System.Drawing.Point(500, 28)
        Me.DzienTygodnia.Name = "DzienTygodnia"
        Me.DzienTygodnia.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.DzienTygodnia.Size = New System.Drawing.Size(148, 29)
        Me.DzienTygodnia.TabIndex = 95
        Me.DzienTygodnia.Value = New Date(2014, 1, 1, 0, 0, 0, 0)
        'fraData
        Me.fraData.BackColor = System.Drawing.Color.Transparent
        Me.fraData.Controls.Add(Me.DzienTygodnia)
        Me.fraData.Controls.Add(Me.lblDzieńTygodnia)
        Me.fraData.Controls.Add(Me.lblData)
        Me.fraData.Controls.Add(Me.Data)
        Me.fraData.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.fraData.ForeColor = System.Drawing.Color.White
        Me.fraData.Location = New System.Drawing.Point(210, 575)
        Me.fraData.Name = "fraData"
        Me.fraData.Size = New System.Drawing.Size(662, 75)
        Me.fraData.TabIndex = 172
        Me.fraData.TabStop = False
        Me.fraData.Text = "Wybór okresu prezentacji"
        'frmPlanety
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.BackgroundImage = My.Resources.Resources.niebo
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(990, 667)
        Me.ControlBox = False
        Me.Controls.Add(Me.fraCykl)
        Me.Controls.Add(Me.fraPozycje)
        Me.Controls.Add(Me.fraPlanetyWybrane)
        Me.Controls.Add(Me.fraDom)
        Me.Controls.Add(Me.fraWektor)
        Me.Controls.Add(Me.cmdOk)
        Me.Controls.Add(Me.cmdAnuluj)
        Me.Controls.Add(Me.fraPunktEkliptyki)
        Me.Controls.Add(Me.fraOkres)
        Me.Controls.Add(Me.fraAspektyGraficzne)
        Me.Controls.Add(Me.fraElementRadix)
        Me.Controls.Add(Me.fraZodiak)
        Me.Controls.Add(Me.fraAspektyTabelaryczne)
        Me.Controls.Add(Me.fraOkresCzasu)
        Me.Controls.Add(Me.fraZakresCzasu)
        Me.Controls.Add(Me.fraCyklOkres)
        Me.Controls.Add(Me.fraPrezentacjaGraficzna)
        Me.Controls.Add(Me.fraPrezentacjaTabelaryczna)
        Me.Controls.Add(Me.fraPrezentacjaPlanet)
        Me.Controls.Add(Me.fraKalendarz)
        Me.Controls.Add(Me.fraPlanetaWybrana)
        Me.Controls.Add(Me.fraPlanetaRadix)
        Me.Controls.Add(Me.fraData)
        Me.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.ForeColor = System.Drawing.Color.White
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmPlanety"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.fraPrezentacjaPlanet.ResumeLayout(False)
        Me.fraPrezentacjaPlanet.PerformLayout()
        Me.fraPrezentacjaTabelaryczna.ResumeLayout(False)
        Me.fraPrezentacjaTabelaryczna.PerformLayout()
        Me.fraPrezentacjaGraficzna.ResumeLayout(False)
        Me.fraPrezentacjaGraficzna.PerformLayout()
        Me.fraPlanetaWybrana.ResumeLayout(False)
        Me.fraPlanetaWybrana.PerformLayout()
        Me.fraPlanetyWybrane.ResumeLayout(False)
        Me.fraPlanetyWybrane.PerformLayout()
        Me.fraCyklOkres.ResumeLayout(False)
        Me.fraCyklOkres.PerformLayout()
        Me.fraZakresCzasu.ResumeLayout(False)
        Me.fraZakresCzasu.PerformLayout()
        Me.fraOkresCzasu.ResumeLayout(False)
        Me.fraOkresCzasu.PerformLayout()
        Me.fraAspektyTabelaryczne.ResumeLayout(False)
        Me.fraAspektyTabelaryczne.PerformLayout()
        Me.fraCykl.ResumeLayout(False)
        Me.fraCykl.PerformLayout()
        Me.fraElementRadix.ResumeLayout(False)
        Me.fraElementRadix.PerformLayout()
        Me.fraDom.ResumeLayout(False)
        Me.fraDom.PerformLayout()
        Me.fraZodiak.ResumeLayout(False)
        Me.fraZodiak.PerformLayout()
        Me.fraPozycje.ResumeLayout(False)
        Me.fraPozycje.PerformLayout()
        Me.fraAspektyGraficzne.ResumeLayout(False)
        Me.fraAspektyGraficzne.PerformLayout()
        Me.fraOkres.ResumeLayout(False)
        Me.fraOkres.PerformLayout()
        Me.fraPunktEkliptyki.ResumeLayout(False)
        CType(Me.txtStopien, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtMinuta, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fraWektor.ResumeLayout(False)
        Me.fraWektor.PerformLayout()
        CType(Me.txtWektor, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fraPlanetaRadix.ResumeLayout(False)
        Me.fraPlanetaRadix.PerformLayout()
        Me.fraKalendarz.ResumeLayout(False)
        Me.fraData.ResumeLayout(False)
        Me.fraData.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
