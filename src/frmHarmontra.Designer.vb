Partial Class frmHarmontra
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    'UWAGA: Następująca procedura jest wymagana przez Projektanta formularzy systemu Windows
    'Możesz to zmodyfikować, używając Projektanta formularzy systemu Windows.  
    'Nie należy modyfikować za pomocą edytora kodu.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.fraPrezentacjaTabelaryczna = New System.Windows.Forms.GroupBox()
        Me.optMinutowa = New System.Windows.Forms.RadioButton()
        Me.optWierszowa = New System.Windows.Forms.RadioButton()
        Me.fraPrezentacjaGraficzna = New System.Windows.Forms.GroupBox()
        Me.optPlanety = New System.Windows.Forms.RadioButton()
        Me.optMidpunkty = New System.Windows.Forms.RadioButton()
        Me.optKoniunkcje = New System.Windows.Forms.RadioButton()
        Me.fraMidpunkty = New System.Windows.Forms.GroupBox()
        Me.chkPlanetaMid17 = New System.Windows.Forms.CheckBox()
        Me.chkPlanetaMid0 = New System.Windows.Forms.CheckBox()
        Me.chkPlanetaMid13 = New System.Windows.Forms.CheckBox()
        Me.chkPlanetaMid12 = New System.Windows.Forms.CheckBox()
        Me.chkPlanetaMid16 = New System.Windows.Forms.CheckBox()
        Me.chkPlanetaMid11 = New System.Windows.Forms.CheckBox()
        Me.chkPlanetaMid10 = New System.Windows.Forms.CheckBox()
        Me.chkPlanetaMid9 = New System.Windows.Forms.CheckBox()
        Me.chkPlanetaMid8 = New System.Windows.Forms.CheckBox()
        Me.chkPlanetaMid7 = New System.Windows.Forms.CheckBox()
        Me.chkPlanetaMid6 = New System.Windows.Forms.CheckBox()
        Me.chkPlanetaMid15 = New System.Windows.Forms.CheckBox()
        Me.chkPlanetaMid14 = New System.Windows.Forms.CheckBox()
        Me.chkPlanetaMid5 = New System.Windows.Forms.CheckBox()
        Me.chkPlanetaMid4 = New System.Windows.Forms.CheckBox()
        Me.chkPlanetaMid3 = New System.Windows.Forms.CheckBox()
        Me.chkPlanetaMid2 = New System.Windows.Forms.CheckBox()
        Me.chkPlanetaMid1 = New System.Windows.Forms.CheckBox()
        Me.fraCykl = New System.Windows.Forms.GroupBox()
        Me.opt25letni = New System.Windows.Forms.RadioButton()
        Me.opt12letni = New System.Windows.Forms.RadioButton()
        Me.optRoczny = New System.Windows.Forms.RadioButton()
        Me.opt100letni = New System.Windows.Forms.RadioButton()
        Me.optMiesięczny = New System.Windows.Forms.RadioButton()
        Me.optDzienny = New System.Windows.Forms.RadioButton()
        Me.fraOkres = New System.Windows.Forms.GroupBox()
        Me.chkPolowa = New System.Windows.Forms.CheckBox()
        Me.fraOkresCzasu = New System.Windows.Forms.GroupBox()
        Me.optDowolny = New System.Windows.Forms.RadioButton()
        Me.optOkreslony = New System.Windows.Forms.RadioButton()
        Me.optKalendarzowy = New System.Windows.Forms.RadioButton()
        Me.fraCyklOkres = New System.Windows.Forms.GroupBox()
        Me.optDzień = New System.Windows.Forms.RadioButton()
        Me.optRok = New System.Windows.Forms.RadioButton()
        Me.optMiesiąc = New System.Windows.Forms.RadioButton()
        Me.cmdOk = New System.Windows.Forms.Button()
        Me.cmdAnuluj = New System.Windows.Forms.Button()
        Me.fraPrezentacja = New System.Windows.Forms.GroupBox()
        Me.lblHarmon1 = New System.Windows.Forms.Label()
        Me.optPrezentacjaGraficzna = New System.Windows.Forms.RadioButton()
        Me.optPrezentacjaTabelaryczna = New System.Windows.Forms.RadioButton()
        Me.txtHarmon1 = New System.Windows.Forms.NumericUpDown()
        Me.fraTabelaryczne = New System.Windows.Forms.GroupBox()
        Me.chkPlaneta17 = New System.Windows.Forms.CheckBox()
        Me.chkLinie = New System.Windows.Forms.CheckBox()
        Me.cmdZaznacz = New System.Windows.Forms.Button()
        Me.cmdOdznacz = New System.Windows.Forms.Button()
        Me.cmdLekkie = New System.Windows.Forms.Button()
        Me.cmdCiezkie = New System.Windows.Forms.Button()
        Me.chkPlaneta0 = New System.Windows.Forms.CheckBox()
        Me.chkPlaneta13 = New System.Windows.Forms.CheckBox()
        Me.chkPlaneta12 = New System.Windows.Forms.CheckBox()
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
        Me.fraGraficzne = New System.Windows.Forms.GroupBox()
        Me.optPlaneta17 = New System.Windows.Forms.RadioButton()
        Me.optPlaneta14 = New System.Windows.Forms.RadioButton()
        Me.optPlaneta16 = New System.Windows.Forms.RadioButton()
        Me.optPlaneta15 = New System.Windows.Forms.RadioButton()
        Me.optPlaneta11 = New System.Windows.Forms.RadioButton()
        Me.optPlaneta10 = New System.Windows.Forms.RadioButton()
        Me.optPlaneta9 = New System.Windows.Forms.RadioButton()
        Me.optPlaneta8 = New System.Windows.Forms.RadioButton()
        Me.optPlaneta7 = New System.Windows.Forms.RadioButton()
        Me.optPlaneta6 = New System.Windows.Forms.RadioButton()
        Me.optPlaneta5 = New System.Windows.Forms.RadioButton()
        Me.optPlaneta4 = New System.Windows.Forms.RadioButton()
        Me.optPlaneta3 = New System.Windows.Forms.RadioButton()
        Me.optPlaneta2 = New System.Windows.Forms.RadioButton()
        Me.optPlaneta1 = New System.Windows.Forms.RadioButton()
        Me.optPlaneta0 = New System.Windows.Forms.RadioButton()
        Me.optPlaneta12 = New System.Windows.Forms.RadioButton()
        Me.optPlaneta13 = New System.Windows.Forms.RadioButton()
        Me.fraData = New System.Windows.Forms.GroupBox()
        Me.DataK = New System.Windows.Forms.DateTimePicker()
        Me.Data = New System.Windows.Forms.DateTimePicker()
        Me.DataP = New System.Windows.Forms.DateTimePicker()
        Me.DzienTygodniaP = New System.Windows.Forms.DateTimePicker()
        Me.DzienTygodnia = New System.Windows.Forms.DateTimePicker()
        Me.DzienTygodniaK = New System.Windows.Forms.DateTimePicker()
        Me.lblDzieńTygodnia = New System.Windows.Forms.Label()
        Me.lblPoczątek = New System.Windows.Forms.Label()
        Me.lblData = New System.Windows.Forms.Label()
        Me.fraZakres = New System.Windows.Forms.GroupBox()
        Me.lblSepOrbMinuty = New System.Windows.Forms.TextBox()
        Me.lblStopnie = New System.Windows.Forms.NumericUpDown()
        Me.lblSepOrbStopien = New System.Windows.Forms.TextBox()
        Me.lblOrb = New System.Windows.Forms.Label()
        Me.lblMinuty = New System.Windows.Forms.NumericUpDown()
        Me.chkKalendarz = New System.Windows.Forms.CheckBox()
        Me.fraDataOld = New System.Windows.Forms.GroupBox()
        Me.txtDzienK = New System.Windows.Forms.NumericUpDown()
        Me.txtDzienP = New System.Windows.Forms.NumericUpDown()
        Me.txtRokP = New System.Windows.Forms.NumericUpDown()
        Me.txtRokK = New System.Windows.Forms.NumericUpDown()
        Me.txtMiesiacP = New System.Windows.Forms.DomainUpDown()
        Me.txtMiesiacK = New System.Windows.Forms.DomainUpDown()
        Me.fraPrezentacjaTabelaryczna.SuspendLayout()
        Me.fraPrezentacjaGraficzna.SuspendLayout()
        Me.fraMidpunkty.SuspendLayout()
        Me.fraCykl.SuspendLayout()
        Me.fraOkres.SuspendLayout()
        Me.fraOkresCzasu.SuspendLayout()
        Me.fraCyklOkres.SuspendLayout()
        Me.fraPrezentacja.SuspendLayout()
        CType(Me.txtHarmon1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fraTabelaryczne.SuspendLayout()
        Me.fraGraficzne.SuspendLayout()
        Me.fraData.SuspendLayout()
        Me.fraZakres.SuspendLayout()
        CType(Me.lblStopnie, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblMinuty, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fraDataOld.SuspendLayout()
        CType(Me.txtDzienK, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDzienP, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtRokP, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtRokK, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'fraPrezentacjaTabelaryczna
        '
        Me.fraPrezentacjaTabelaryczna.BackColor = System.Drawing.Color.Transparent
        Me.fraPrezentacjaTabelaryczna.Controls.Add(Me.optMinutowa)
        Me.fraPrezentacjaTabelaryczna.Controls.Add(Me.optWierszowa)
        Me.fraPrezentacjaTabelaryczna.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.fraPrezentacjaTabelaryczna.ForeColor = System.Drawing.Color.Gold
        Me.fraPrezentacjaTabelaryczna.Location = New System.Drawing.Point(33, 83)
        Me.fraPrezentacjaTabelaryczna.Name = "fraPrezentacjaTabelaryczna"
        Me.fraPrezentacjaTabelaryczna.Size = New System.Drawing.Size(461, 102)
        Me.fraPrezentacjaTabelaryczna.TabIndex = 2
        Me.fraPrezentacjaTabelaryczna.TabStop = False
        Me.fraPrezentacjaTabelaryczna.Text = "Typ prezentacji tabelarycznej"
        '
        'optMinutowa
        '
        Me.optMinutowa.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.optMinutowa.ForeColor = System.Drawing.Color.White
        Me.optMinutowa.Location = New System.Drawing.Point(294, 37)
        Me.optMinutowa.Name = "optMinutowa"
        Me.optMinutowa.Size = New System.Drawing.Size(126, 49)
        Me.optMinutowa.TabIndex = 1
        Me.optMinutowa.Text = "Dokładna do 1 godz."
        Me.optMinutowa.UseVisualStyleBackColor = True
        '
        'optWierszowa
        '
        Me.optWierszowa.Checked = True
        Me.optWierszowa.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.optWierszowa.Location = New System.Drawing.Point(48, 31)
        Me.optWierszowa.Name = "optWierszowa"
        Me.optWierszowa.Size = New System.Drawing.Size(135, 49)
        Me.optWierszowa.TabIndex = 0
        Me.optWierszowa.TabStop = True
        Me.optWierszowa.Text = "Przybliżona do 1 dnia"
        Me.optWierszowa.UseVisualStyleBackColor = True
        '
        'fraPrezentacjaGraficzna
        '
        Me.fraPrezentacjaGraficzna.BackColor = System.Drawing.Color.Transparent
        Me.fraPrezentacjaGraficzna.Controls.Add(Me.optPlanety)
        Me.fraPrezentacjaGraficzna.Controls.Add(Me.optMidpunkty)
        Me.fraPrezentacjaGraficzna.Controls.Add(Me.optKoniunkcje)
        Me.fraPrezentacjaGraficzna.Enabled = False
        Me.fraPrezentacjaGraficzna.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.fraPrezentacjaGraficzna.ForeColor = System.Drawing.Color.Gold
        Me.fraPrezentacjaGraficzna.Location = New System.Drawing.Point(521, 85)
        Me.fraPrezentacjaGraficzna.Name = "fraPrezentacjaGraficzna"
        Me.fraPrezentacjaGraficzna.Size = New System.Drawing.Size(436, 100)
        Me.fraPrezentacjaGraficzna.TabIndex = 3
        Me.fraPrezentacjaGraficzna.TabStop = False
        Me.fraPrezentacjaGraficzna.Text = "Typ prezentacji graficznej"
        '
        'optPlanety
        '
        Me.optPlanety.AutoSize = True
        Me.optPlanety.Checked = True
        Me.optPlanety.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.optPlanety.Location = New System.Drawing.Point(12, 25)
        Me.optPlanety.Name = "optPlanety"
        Me.optPlanety.Size = New System.Drawing.Size(374, 26)
        Me.optPlanety.TabIndex = 5
        Me.optPlanety.TabStop = True
        Me.optPlanety.Text = "Tranzyty wybranych planet do planet radix"
        Me.optPlanety.UseVisualStyleBackColor = True
        '
        'optMidpunkty
        '
        Me.optMidpunkty.AutoSize = True
        Me.optMidpunkty.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.optMidpunkty.ForeColor = System.Drawing.Color.White
        Me.optMidpunkty.Location = New System.Drawing.Point(12, 46)
        Me.optMidpunkty.Name = "optMidpunkty"
        Me.optMidpunkty.Size = New System.Drawing.Size(367, 26)
        Me.optMidpunkty.TabIndex = 6
        Me.optMidpunkty.Text = "Tranzyty do wybranych midpunktów radix"
        Me.optMidpunkty.UseVisualStyleBackColor = True
        '
        'optKoniunkcje
        '
        Me.optKoniunkcje.AutoSize = True
        Me.optKoniunkcje.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.optKoniunkcje.ForeColor = System.Drawing.Color.White
        Me.optKoniunkcje.Location = New System.Drawing.Point(12, 67)
        Me.optKoniunkcje.Name = "optKoniunkcje"
        Me.optKoniunkcje.Size = New System.Drawing.Size(355, 26)
        Me.optKoniunkcje.TabIndex = 7
        Me.optKoniunkcje.Text = "Koniunkcje planety z midpunktami radix"
        Me.optKoniunkcje.UseVisualStyleBackColor = True
        '
        'fraMidpunkty
        '
        Me.fraMidpunkty.BackColor = System.Drawing.Color.Transparent
        Me.fraMidpunkty.Controls.Add(Me.chkPlanetaMid17)
        Me.fraMidpunkty.Controls.Add(Me.chkPlanetaMid0)
        Me.fraMidpunkty.Controls.Add(Me.chkPlanetaMid13)
        Me.fraMidpunkty.Controls.Add(Me.chkPlanetaMid12)
        Me.fraMidpunkty.Controls.Add(Me.chkPlanetaMid16)
        Me.fraMidpunkty.Controls.Add(Me.chkPlanetaMid11)
        Me.fraMidpunkty.Controls.Add(Me.chkPlanetaMid10)
        Me.fraMidpunkty.Controls.Add(Me.chkPlanetaMid9)
        Me.fraMidpunkty.Controls.Add(Me.chkPlanetaMid8)
        Me.fraMidpunkty.Controls.Add(Me.chkPlanetaMid7)
        Me.fraMidpunkty.Controls.Add(Me.chkPlanetaMid6)
        Me.fraMidpunkty.Controls.Add(Me.chkPlanetaMid15)
        Me.fraMidpunkty.Controls.Add(Me.chkPlanetaMid14)
        Me.fraMidpunkty.Controls.Add(Me.chkPlanetaMid5)
        Me.fraMidpunkty.Controls.Add(Me.chkPlanetaMid4)
        Me.fraMidpunkty.Controls.Add(Me.chkPlanetaMid3)
        Me.fraMidpunkty.Controls.Add(Me.chkPlanetaMid2)
        Me.fraMidpunkty.Controls.Add(Me.chkPlanetaMid1)
        Me.fraMidpunkty.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.fraMidpunkty.ForeColor = System.Drawing.Color.Gold
        Me.fraMidpunkty.Location = New System.Drawing.Point(521, 192)
        Me.fraMidpunkty.Margin = New System.Windows.Forms.Padding(4)
        Me.fraMidpunkty.Name = "fraMidpunkty"
        Me.fraMidpunkty.Padding = New System.Windows.Forms.Padding(4)
        Me.fraMidpunkty.Size = New System.Drawing.Size(436, 168)
        Me.fraMidpunkty.TabIndex = 5
        Me.fraMidpunkty.TabStop = False
        Me.fraMidpunkty.Text = "Planety natalne tworzące midpunkty"
        '
        'chkPlanetaMid17
        '
        Me.chkPlanetaMid17.AutoSize = True
        Me.chkPlanetaMid17.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.chkPlanetaMid17.ForeColor = System.Drawing.Color.White
        Me.chkPlanetaMid17.Location = New System.Drawing.Point(237, 135)
        Me.chkPlanetaMid17.Name = "chkPlanetaMid17"
        Me.chkPlanetaMid17.Size = New System.Drawing.Size(116, 26)
        Me.chkPlanetaMid17.TabIndex = 29
        Me.chkPlanetaMid17.Text = "Węzeł Płd"
        Me.chkPlanetaMid17.UseVisualStyleBackColor = True
        '
        'chkPlanetaMid0
        '
        Me.chkPlanetaMid0.AutoSize = True
        Me.chkPlanetaMid0.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.chkPlanetaMid0.ForeColor = System.Drawing.Color.White
        Me.chkPlanetaMid0.Location = New System.Drawing.Point(17, 25)
        Me.chkPlanetaMid0.Name = "chkPlanetaMid0"
        Me.chkPlanetaMid0.Size = New System.Drawing.Size(88, 26)
        Me.chkPlanetaMid0.TabIndex = 0
        Me.chkPlanetaMid0.Text = "Słońce"
        Me.chkPlanetaMid0.UseVisualStyleBackColor = True
        '
        'chkPlanetaMid13
        '
        Me.chkPlanetaMid13.AutoSize = True
        Me.chkPlanetaMid13.Enabled = False
        Me.chkPlanetaMid13.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.chkPlanetaMid13.ForeColor = System.Drawing.Color.White
        Me.chkPlanetaMid13.Location = New System.Drawing.Point(237, 47)
        Me.chkPlanetaMid13.Name = "chkPlanetaMid13"
        Me.chkPlanetaMid13.Size = New System.Drawing.Size(58, 26)
        Me.chkPlanetaMid13.TabIndex = 28
        Me.chkPlanetaMid13.Text = "MC"
        Me.chkPlanetaMid13.UseVisualStyleBackColor = True
        '
        'chkPlanetaMid12
        '
        Me.chkPlanetaMid12.AutoSize = True
        Me.chkPlanetaMid12.Enabled = False
        Me.chkPlanetaMid12.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.chkPlanetaMid12.ForeColor = System.Drawing.Color.White
        Me.chkPlanetaMid12.Location = New System.Drawing.Point(237, 25)
        Me.chkPlanetaMid12.Name = "chkPlanetaMid12"
        Me.chkPlanetaMid12.Size = New System.Drawing.Size(62, 26)
        Me.chkPlanetaMid12.TabIndex = 27
        Me.chkPlanetaMid12.Text = "Asc"
        Me.chkPlanetaMid12.UseVisualStyleBackColor = True
        '
        'chkPlanetaMid16
        '
        Me.chkPlanetaMid16.AutoSize = True
        Me.chkPlanetaMid16.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.chkPlanetaMid16.ForeColor = System.Drawing.Color.White
        Me.chkPlanetaMid16.Location = New System.Drawing.Point(237, 113)
        Me.chkPlanetaMid16.Name = "chkPlanetaMid16"
        Me.chkPlanetaMid16.Size = New System.Drawing.Size(84, 26)
        Me.chkPlanetaMid16.TabIndex = 20
        Me.chkPlanetaMid16.Text = "Chiron"
        Me.chkPlanetaMid16.UseVisualStyleBackColor = True
        '
        'chkPlanetaMid11
        '
        Me.chkPlanetaMid11.AutoSize = True
        Me.chkPlanetaMid11.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.chkPlanetaMid11.ForeColor = System.Drawing.Color.White
        Me.chkPlanetaMid11.Location = New System.Drawing.Point(127, 135)
        Me.chkPlanetaMid11.Name = "chkPlanetaMid11"
        Me.chkPlanetaMid11.Size = New System.Drawing.Size(62, 26)
        Me.chkPlanetaMid11.TabIndex = 19
        Me.chkPlanetaMid11.Text = "Eris"
        Me.chkPlanetaMid11.UseVisualStyleBackColor = True
        '
        'chkPlanetaMid10
        '
        Me.chkPlanetaMid10.AutoSize = True
        Me.chkPlanetaMid10.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.chkPlanetaMid10.ForeColor = System.Drawing.Color.White
        Me.chkPlanetaMid10.Location = New System.Drawing.Point(127, 113)
        Me.chkPlanetaMid10.Name = "chkPlanetaMid10"
        Me.chkPlanetaMid10.Size = New System.Drawing.Size(82, 26)
        Me.chkPlanetaMid10.TabIndex = 18
        Me.chkPlanetaMid10.Text = "Pluton"
        Me.chkPlanetaMid10.UseVisualStyleBackColor = True
        '
        'chkPlanetaMid9
        '
        Me.chkPlanetaMid9.AutoSize = True
        Me.chkPlanetaMid9.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.chkPlanetaMid9.ForeColor = System.Drawing.Color.White
        Me.chkPlanetaMid9.Location = New System.Drawing.Point(127, 91)
        Me.chkPlanetaMid9.Name = "chkPlanetaMid9"
        Me.chkPlanetaMid9.Size = New System.Drawing.Size(89, 26)
        Me.chkPlanetaMid9.TabIndex = 17
        Me.chkPlanetaMid9.Text = "Neptun"
        Me.chkPlanetaMid9.UseVisualStyleBackColor = True
        '
        'chkPlanetaMid8
        '
        Me.chkPlanetaMid8.AutoSize = True
        Me.chkPlanetaMid8.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.chkPlanetaMid8.ForeColor = System.Drawing.Color.White
        Me.chkPlanetaMid8.Location = New System.Drawing.Point(127, 69)
        Me.chkPlanetaMid8.Name = "chkPlanetaMid8"
        Me.chkPlanetaMid8.Size = New System.Drawing.Size(68, 26)
        Me.chkPlanetaMid8.TabIndex = 16
        Me.chkPlanetaMid8.Text = "Uran"
        Me.chkPlanetaMid8.UseVisualStyleBackColor = True
        '
        'chkPlanetaMid7
        '
        Me.chkPlanetaMid7.AutoSize = True
        Me.chkPlanetaMid7.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.chkPlanetaMid7.ForeColor = System.Drawing.Color.White
        Me.chkPlanetaMid7.Location = New System.Drawing.Point(127, 47)
        Me.chkPlanetaMid7.Name = "chkPlanetaMid7"
        Me.chkPlanetaMid7.Size = New System.Drawing.Size(83, 26)
        Me.chkPlanetaMid7.TabIndex = 15
        Me.chkPlanetaMid7.Text = "Saturn"
        Me.chkPlanetaMid7.UseVisualStyleBackColor = True
        '
        'chkPlanetaMid6
        '
        Me.chkPlanetaMid6.AutoSize = True
        Me.chkPlanetaMid6.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.chkPlanetaMid6.ForeColor = System.Drawing.Color.White
        Me.chkPlanetaMid6.Location = New System.Drawing.Point(127, 25)
        Me.chkPlanetaMid6.Name = "chkPlanetaMid6"
        Me.chkPlanetaMid6.Size = New System.Drawing.Size(86, 26)
        Me.chkPlanetaMid6.TabIndex = 14
        Me.chkPlanetaMid6.Text = "Jowisz"
        Me.chkPlanetaMid6.UseVisualStyleBackColor = True
        '
        'chkPlanetaMid15
        '
        Me.chkPlanetaMid15.AutoSize = True
        Me.chkPlanetaMid15.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.chkPlanetaMid15.ForeColor = System.Drawing.Color.White
        Me.chkPlanetaMid15.Location = New System.Drawing.Point(237, 91)
        Me.chkPlanetaMid15.Name = "chkPlanetaMid15"
        Me.chkPlanetaMid15.Size = New System.Drawing.Size(67, 26)
        Me.chkPlanetaMid15.TabIndex = 7
        Me.chkPlanetaMid15.Text = "Lilith"
        Me.chkPlanetaMid15.UseVisualStyleBackColor = True
        '
        'chkPlanetaMid14
        '
        Me.chkPlanetaMid14.AutoSize = True
        Me.chkPlanetaMid14.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.chkPlanetaMid14.ForeColor = System.Drawing.Color.White
        Me.chkPlanetaMid14.Location = New System.Drawing.Point(237, 69)
        Me.chkPlanetaMid14.Name = "chkPlanetaMid14"
        Me.chkPlanetaMid14.Size = New System.Drawing.Size(115, 26)
        Me.chkPlanetaMid14.TabIndex = 6
        Me.chkPlanetaMid14.Text = "Węzeł Płn"
        Me.chkPlanetaMid14.UseVisualStyleBackColor = True
        '
        'chkPlanetaMid5
        '
        Me.chkPlanetaMid5.AutoSize = True
        Me.chkPlanetaMid5.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.chkPlanetaMid5.ForeColor = System.Drawing.Color.White
        Me.chkPlanetaMid5.Location = New System.Drawing.Point(17, 135)
        Me.chkPlanetaMid5.Name = "chkPlanetaMid5"
        Me.chkPlanetaMid5.Size = New System.Drawing.Size(81, 26)
        Me.chkPlanetaMid5.TabIndex = 5
        Me.chkPlanetaMid5.Text = "Ceres"
        Me.chkPlanetaMid5.UseVisualStyleBackColor = True
        '
        'chkPlanetaMid4
        '
        Me.chkPlanetaMid4.AutoSize = True
        Me.chkPlanetaMid4.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.chkPlanetaMid4.ForeColor = System.Drawing.Color.White
        Me.chkPlanetaMid4.Location = New System.Drawing.Point(17, 113)
        Me.chkPlanetaMid4.Name = "chkPlanetaMid4"
        Me.chkPlanetaMid4.Size = New System.Drawing.Size(70, 26)
        Me.chkPlanetaMid4.TabIndex = 4
        Me.chkPlanetaMid4.Text = "Mars"
        Me.chkPlanetaMid4.UseVisualStyleBackColor = True
        '
        'chkPlanetaMid3
        '
        Me.chkPlanetaMid3.AutoSize = True
        Me.chkPlanetaMid3.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.chkPlanetaMid3.ForeColor = System.Drawing.Color.White
        Me.chkPlanetaMid3.Location = New System.Drawing.Point(17, 91)
        Me.chkPlanetaMid3.Name = "chkPlanetaMid3"
        Me.chkPlanetaMid3.Size = New System.Drawing.Size(89, 26)
        Me.chkPlanetaMid3.TabIndex = 3
        Me.chkPlanetaMid3.Text = "Wenus"
        Me.chkPlanetaMid3.UseVisualStyleBackColor = True
        '
        'chkPlanetaMid2
        '
        Me.chkPlanetaMid2.AutoSize = True
        Me.chkPlanetaMid2.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.chkPlanetaMid2.ForeColor = System.Drawing.Color.White
        Me.chkPlanetaMid2.Location = New System.Drawing.Point(17, 69)
        Me.chkPlanetaMid2.Name = "chkPlanetaMid2"
        Me.chkPlanetaMid2.Size = New System.Drawing.Size(95, 26)
        Me.chkPlanetaMid2.TabIndex = 2
        Me.chkPlanetaMid2.Text = "Merkury"
        Me.chkPlanetaMid2.UseVisualStyleBackColor = True
        '
        'chkPlanetaMid1
        '
        Me.chkPlanetaMid1.AutoSize = True
        Me.chkPlanetaMid1.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.chkPlanetaMid1.ForeColor = System.Drawing.Color.White
        Me.chkPlanetaMid1.Location = New System.Drawing.Point(17, 47)
        Me.chkPlanetaMid1.Name = "chkPlanetaMid1"
        Me.chkPlanetaMid1.Size = New System.Drawing.Size(95, 26)
        Me.chkPlanetaMid1.TabIndex = 1
        Me.chkPlanetaMid1.Text = "Księżyc"
        Me.chkPlanetaMid1.UseVisualStyleBackColor = True
        '
        'fraCykl
        '
        Me.fraCykl.BackColor = System.Drawing.Color.Transparent
        Me.fraCykl.Controls.Add(Me.opt25letni)
        Me.fraCykl.Controls.Add(Me.opt12letni)
        Me.fraCykl.Controls.Add(Me.optRoczny)
        Me.fraCykl.Controls.Add(Me.opt100letni)
        Me.fraCykl.Controls.Add(Me.optMiesięczny)
        Me.fraCykl.Controls.Add(Me.optDzienny)
        Me.fraCykl.Enabled = False
        Me.fraCykl.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.fraCykl.ForeColor = System.Drawing.Color.Gold
        Me.fraCykl.Location = New System.Drawing.Point(521, 369)
        Me.fraCykl.Name = "fraCykl"
        Me.fraCykl.Size = New System.Drawing.Size(282, 107)
        Me.fraCykl.TabIndex = 10
        Me.fraCykl.TabStop = False
        Me.fraCykl.Text = "Cykl czasu"
        '
        'opt25letni
        '
        Me.opt25letni.AutoSize = True
        Me.opt25letni.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.opt25letni.ForeColor = System.Drawing.Color.White
        Me.opt25letni.Location = New System.Drawing.Point(142, 47)
        Me.opt25letni.Name = "opt25letni"
        Me.opt25letni.Size = New System.Drawing.Size(100, 26)
        Me.opt25letni.TabIndex = 6
        Me.opt25letni.Text = "25 - letni"
        Me.opt25letni.UseVisualStyleBackColor = True
        '
        'opt12letni
        '
        Me.opt12letni.AutoSize = True
        Me.opt12letni.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.opt12letni.ForeColor = System.Drawing.Color.White
        Me.opt12letni.Location = New System.Drawing.Point(142, 24)
        Me.opt12letni.Name = "opt12letni"
        Me.opt12letni.Size = New System.Drawing.Size(100, 26)
        Me.opt12letni.TabIndex = 5
        Me.opt12letni.Text = "12 - letni"
        Me.opt12letni.UseVisualStyleBackColor = True
        '
        'optRoczny
        '
        Me.optRoczny.AutoSize = True
        Me.optRoczny.Checked = True
        Me.optRoczny.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.optRoczny.Location = New System.Drawing.Point(12, 69)
        Me.optRoczny.Name = "optRoczny"
        Me.optRoczny.Size = New System.Drawing.Size(91, 26)
        Me.optRoczny.TabIndex = 4
        Me.optRoczny.TabStop = True
        Me.optRoczny.Text = "Roczny"
        Me.optRoczny.UseVisualStyleBackColor = True
        '
        'opt100letni
        '
        Me.opt100letni.AutoSize = True
        Me.opt100letni.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.opt100letni.ForeColor = System.Drawing.Color.White
        Me.opt100letni.Location = New System.Drawing.Point(142, 67)
        Me.opt100letni.Name = "opt100letni"
        Me.opt100letni.Size = New System.Drawing.Size(111, 26)
        Me.opt100letni.TabIndex = 3
        Me.opt100letni.Text = "100 - letni"
        Me.opt100letni.UseVisualStyleBackColor = True
        '
        'optMiesięczny
        '
        Me.optMiesięczny.AutoSize = True
        Me.optMiesięczny.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.optMiesięczny.ForeColor = System.Drawing.Color.White
        Me.optMiesięczny.Location = New System.Drawing.Point(12, 47)
        Me.optMiesięczny.Name = "optMiesięczny"
        Me.optMiesięczny.Size = New System.Drawing.Size(121, 26)
        Me.optMiesięczny.TabIndex = 2
        Me.optMiesięczny.Text = "Miesięczny"
        Me.optMiesięczny.UseVisualStyleBackColor = True
        '
        'optDzienny
        '
        Me.optDzienny.AutoSize = True
        Me.optDzienny.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.optDzienny.ForeColor = System.Drawing.Color.White
        Me.optDzienny.Location = New System.Drawing.Point(12, 25)
        Me.optDzienny.Name = "optDzienny"
        Me.optDzienny.Size = New System.Drawing.Size(95, 26)
        Me.optDzienny.TabIndex = 1
        Me.optDzienny.Text = "Dzienny"
        Me.optDzienny.UseVisualStyleBackColor = True
        '
        'fraOkres
        '
        Me.fraOkres.BackColor = System.Drawing.Color.Transparent
        Me.fraOkres.Controls.Add(Me.chkPolowa)
        Me.fraOkres.Enabled = False
        Me.fraOkres.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.fraOkres.ForeColor = System.Drawing.Color.Gold
        Me.fraOkres.Location = New System.Drawing.Point(873, 483)
        Me.fraOkres.Name = "fraOkres"
        Me.fraOkres.Size = New System.Drawing.Size(84, 78)
        Me.fraOkres.TabIndex = 16
        Me.fraOkres.TabStop = False
        Me.fraOkres.Text = "Okres"
        '
        'chkPolowa
        '
        Me.chkPolowa.AutoSize = True
        Me.chkPolowa.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.chkPolowa.ForeColor = System.Drawing.Color.White
        Me.chkPolowa.Location = New System.Drawing.Point(18, 31)
        Me.chkPolowa.Name = "chkPolowa"
        Me.chkPolowa.Size = New System.Drawing.Size(56, 26)
        Me.chkPolowa.TabIndex = 6
        Me.chkPolowa.Text = "1/2"
        Me.chkPolowa.UseVisualStyleBackColor = True
        '
        'fraOkresCzasu
        '
        Me.fraOkresCzasu.BackColor = System.Drawing.Color.Transparent
        Me.fraOkresCzasu.Controls.Add(Me.optDowolny)
        Me.fraOkresCzasu.Controls.Add(Me.optOkreslony)
        Me.fraOkresCzasu.Controls.Add(Me.optKalendarzowy)
        Me.fraOkresCzasu.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.fraOkresCzasu.ForeColor = System.Drawing.Color.Gold
        Me.fraOkresCzasu.Location = New System.Drawing.Point(267, 483)
        Me.fraOkresCzasu.Name = "fraOkresCzasu"
        Me.fraOkresCzasu.Size = New System.Drawing.Size(227, 111)
        Me.fraOkresCzasu.TabIndex = 17
        Me.fraOkresCzasu.TabStop = False
        Me.fraOkresCzasu.Text = "Okres czasu"
        '
        'optDowolny
        '
        Me.optDowolny.AutoSize = True
        Me.optDowolny.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.optDowolny.ForeColor = System.Drawing.Color.White
        Me.optDowolny.Location = New System.Drawing.Point(15, 69)
        Me.optDowolny.Name = "optDowolny"
        Me.optDowolny.Size = New System.Drawing.Size(111, 26)
        Me.optDowolny.TabIndex = 3
        Me.optDowolny.Text = "100 - letni"
        Me.optDowolny.UseVisualStyleBackColor = True
        '
        'optOkreslony
        '
        Me.optOkreslony.AutoSize = True
        Me.optOkreslony.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.optOkreslony.ForeColor = System.Drawing.Color.White
        Me.optOkreslony.Location = New System.Drawing.Point(15, 47)
        Me.optOkreslony.Name = "optOkreslony"
        Me.optOkreslony.Size = New System.Drawing.Size(113, 26)
        Me.optOkreslony.TabIndex = 2
        Me.optOkreslony.Text = "Określony"
        Me.optOkreslony.UseVisualStyleBackColor = True
        '
        'optKalendarzowy
        '
        Me.optKalendarzowy.AutoSize = True
        Me.optKalendarzowy.Checked = True
        Me.optKalendarzowy.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.optKalendarzowy.Location = New System.Drawing.Point(15, 25)
        Me.optKalendarzowy.Name = "optKalendarzowy"
        Me.optKalendarzowy.Size = New System.Drawing.Size(145, 26)
        Me.optKalendarzowy.TabIndex = 1
        Me.optKalendarzowy.TabStop = True
        Me.optKalendarzowy.Text = "Kalendarzowy"
        Me.optKalendarzowy.UseVisualStyleBackColor = True
        '
        'fraCyklOkres
        '
        Me.fraCyklOkres.BackColor = System.Drawing.Color.Transparent
        Me.fraCyklOkres.Controls.Add(Me.optDzień)
        Me.fraCyklOkres.Controls.Add(Me.optRok)
        Me.fraCyklOkres.Controls.Add(Me.optMiesiąc)
        Me.fraCyklOkres.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.fraCyklOkres.ForeColor = System.Drawing.Color.Gold
        Me.fraCyklOkres.Location = New System.Drawing.Point(33, 483)
        Me.fraCyklOkres.Name = "fraCyklOkres"
        Me.fraCyklOkres.Size = New System.Drawing.Size(223, 111)
        Me.fraCyklOkres.TabIndex = 18
        Me.fraCyklOkres.TabStop = False
        Me.fraCyklOkres.Text = "Przedział czasu"
        '
        'optDzień
        '
        Me.optDzień.AutoSize = True
        Me.optDzień.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.optDzień.ForeColor = System.Drawing.Color.White
        Me.optDzień.Location = New System.Drawing.Point(17, 25)
        Me.optDzień.Name = "optDzień"
        Me.optDzień.Size = New System.Drawing.Size(95, 26)
        Me.optDzień.TabIndex = 3
        Me.optDzień.Text = "Dzienny"
        Me.optDzień.UseVisualStyleBackColor = True
        '
        'optRok
        '
        Me.optRok.AutoSize = True
        Me.optRok.Checked = True
        Me.optRok.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.optRok.Location = New System.Drawing.Point(17, 71)
        Me.optRok.Name = "optRok"
        Me.optRok.Size = New System.Drawing.Size(91, 26)
        Me.optRok.TabIndex = 2
        Me.optRok.TabStop = True
        Me.optRok.Text = "Roczny"
        Me.optRok.UseVisualStyleBackColor = True
        '
        'optMiesiąc
        '
        Me.optMiesiąc.AutoSize = True
        Me.optMiesiąc.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.optMiesiąc.ForeColor = System.Drawing.Color.White
        Me.optMiesiąc.Location = New System.Drawing.Point(17, 47)
        Me.optMiesiąc.Name = "optMiesiąc"
        Me.optMiesiąc.Size = New System.Drawing.Size(121, 26)
        Me.optMiesiąc.TabIndex = 1
        Me.optMiesiąc.Text = "Miesięczny"
        Me.optMiesiąc.UseVisualStyleBackColor = True
        '
        'cmdOk
        '
        Me.cmdOk.BackColor = System.Drawing.SystemColors.Control
        Me.cmdOk.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cmdOk.ForeColor = System.Drawing.Color.Black
        Me.cmdOk.Location = New System.Drawing.Point(877, 610)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.Size = New System.Drawing.Size(81, 31)
        Me.cmdOk.TabIndex = 29
        Me.cmdOk.Text = "OK"
        Me.cmdOk.UseVisualStyleBackColor = False
        '
        'cmdAnuluj
        '
        Me.cmdAnuluj.BackColor = System.Drawing.SystemColors.Control
        Me.cmdAnuluj.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cmdAnuluj.ForeColor = System.Drawing.Color.Black
        Me.cmdAnuluj.Location = New System.Drawing.Point(33, 610)
        Me.cmdAnuluj.Name = "cmdAnuluj"
        Me.cmdAnuluj.Size = New System.Drawing.Size(81, 31)
        Me.cmdAnuluj.TabIndex = 30
        Me.cmdAnuluj.Text = "Anuluj"
        Me.cmdAnuluj.UseVisualStyleBackColor = False
        '
        'fraPrezentacja
        '
        Me.fraPrezentacja.BackColor = System.Drawing.Color.Transparent
        Me.fraPrezentacja.Controls.Add(Me.lblHarmon1)
        Me.fraPrezentacja.Controls.Add(Me.optPrezentacjaGraficzna)
        Me.fraPrezentacja.Controls.Add(Me.optPrezentacjaTabelaryczna)
        Me.fraPrezentacja.Controls.Add(Me.txtHarmon1)
        Me.fraPrezentacja.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.fraPrezentacja.ForeColor = System.Drawing.Color.White
        Me.fraPrezentacja.Location = New System.Drawing.Point(33, 12)
        Me.fraPrezentacja.Name = "fraPrezentacja"
        Me.fraPrezentacja.Size = New System.Drawing.Size(924, 66)
        Me.fraPrezentacja.TabIndex = 31
        Me.fraPrezentacja.TabStop = False
        '
        'lblHarmon1
        '
        Me.lblHarmon1.AutoSize = True
        Me.lblHarmon1.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblHarmon1.ForeColor = System.Drawing.Color.Gold
        Me.lblHarmon1.Location = New System.Drawing.Point(384, 27)
        Me.lblHarmon1.Name = "lblHarmon1"
        Me.lblHarmon1.Size = New System.Drawing.Size(119, 22)
        Me.lblHarmon1.TabIndex = 141
        Me.lblHarmon1.Text = "Harmoniczna"
        '
        'optPrezentacjaGraficzna
        '
        Me.optPrezentacjaGraficzna.AutoSize = True
        Me.optPrezentacjaGraficzna.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.optPrezentacjaGraficzna.ForeColor = System.Drawing.Color.White
        Me.optPrezentacjaGraficzna.Location = New System.Drawing.Point(661, 23)
        Me.optPrezentacjaGraficzna.Name = "optPrezentacjaGraficzna"
        Me.optPrezentacjaGraficzna.Size = New System.Drawing.Size(228, 28)
        Me.optPrezentacjaGraficzna.TabIndex = 1
        Me.optPrezentacjaGraficzna.Text = "Prezentacja graficzna"
        Me.optPrezentacjaGraficzna.UseVisualStyleBackColor = True
        '
        'optPrezentacjaTabelaryczna
        '
        Me.optPrezentacjaTabelaryczna.AutoSize = True
        Me.optPrezentacjaTabelaryczna.Checked = True
        Me.optPrezentacjaTabelaryczna.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.optPrezentacjaTabelaryczna.ForeColor = System.Drawing.Color.Gold
        Me.optPrezentacjaTabelaryczna.Location = New System.Drawing.Point(14, 24)
        Me.optPrezentacjaTabelaryczna.Name = "optPrezentacjaTabelaryczna"
        Me.optPrezentacjaTabelaryczna.Size = New System.Drawing.Size(262, 28)
        Me.optPrezentacjaTabelaryczna.TabIndex = 0
        Me.optPrezentacjaTabelaryczna.TabStop = True
        Me.optPrezentacjaTabelaryczna.Text = "Prezentacja tabelaryczna"
        Me.optPrezentacjaTabelaryczna.UseVisualStyleBackColor = True
        '
        'txtHarmon1
        '
        Me.txtHarmon1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtHarmon1.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtHarmon1.Location = New System.Drawing.Point(516, 23)
        Me.txtHarmon1.Maximum = New Decimal(New Integer() {24, 0, 0, 0})
        Me.txtHarmon1.Minimum = New Decimal(New Integer() {2, 0, 0, 0})
        Me.txtHarmon1.Name = "txtHarmon1"
        Me.txtHarmon1.Size = New System.Drawing.Size(65, 32)
        Me.txtHarmon1.TabIndex = 140
        Me.txtHarmon1.Tag = ""
        Me.txtHarmon1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtHarmon1.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'fraTabelaryczne
        '
        Me.fraTabelaryczne.BackColor = System.Drawing.Color.Transparent
        Me.fraTabelaryczne.Controls.Add(Me.chkPlaneta17)
        Me.fraTabelaryczne.Controls.Add(Me.chkLinie)
        Me.fraTabelaryczne.Controls.Add(Me.cmdZaznacz)
        Me.fraTabelaryczne.Controls.Add(Me.cmdOdznacz)
        Me.fraTabelaryczne.Controls.Add(Me.cmdLekkie)
        Me.fraTabelaryczne.Controls.Add(Me.cmdCiezkie)
        Me.fraTabelaryczne.Controls.Add(Me.chkPlaneta0)
        Me.fraTabelaryczne.Controls.Add(Me.chkPlaneta13)
        Me.fraTabelaryczne.Controls.Add(Me.chkPlaneta12)
        Me.fraTabelaryczne.Controls.Add(Me.chkPlaneta16)
        Me.fraTabelaryczne.Controls.Add(Me.chkPlaneta11)
        Me.fraTabelaryczne.Controls.Add(Me.chkPlaneta10)
        Me.fraTabelaryczne.Controls.Add(Me.chkPlaneta9)
        Me.fraTabelaryczne.Controls.Add(Me.chkPlaneta8)
        Me.fraTabelaryczne.Controls.Add(Me.chkPlaneta7)
        Me.fraTabelaryczne.Controls.Add(Me.chkPlaneta6)
        Me.fraTabelaryczne.Controls.Add(Me.chkPlaneta15)
        Me.fraTabelaryczne.Controls.Add(Me.chkPlaneta14)
        Me.fraTabelaryczne.Controls.Add(Me.chkPlaneta5)
        Me.fraTabelaryczne.Controls.Add(Me.chkPlaneta4)
        Me.fraTabelaryczne.Controls.Add(Me.chkPlaneta3)
        Me.fraTabelaryczne.Controls.Add(Me.chkPlaneta2)
        Me.fraTabelaryczne.Controls.Add(Me.chkPlaneta1)
        Me.fraTabelaryczne.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.fraTabelaryczne.ForeColor = System.Drawing.Color.Gold
        Me.fraTabelaryczne.Location = New System.Drawing.Point(33, 192)
        Me.fraTabelaryczne.Margin = New System.Windows.Forms.Padding(4)
        Me.fraTabelaryczne.Name = "fraTabelaryczne"
        Me.fraTabelaryczne.Padding = New System.Windows.Forms.Padding(4)
        Me.fraTabelaryczne.Size = New System.Drawing.Size(461, 284)
        Me.fraTabelaryczne.TabIndex = 32
        Me.fraTabelaryczne.TabStop = False
        Me.fraTabelaryczne.Text = "Wybór planet tranzytujących"
        '
        'chkPlaneta17
        '
        Me.chkPlaneta17.AutoSize = True
        Me.chkPlaneta17.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.chkPlaneta17.ForeColor = System.Drawing.Color.White
        Me.chkPlaneta17.Location = New System.Drawing.Point(329, 135)
        Me.chkPlaneta17.Name = "chkPlaneta17"
        Me.chkPlaneta17.Size = New System.Drawing.Size(116, 26)
        Me.chkPlaneta17.TabIndex = 34
        Me.chkPlaneta17.Text = "Węzeł Płd"
        Me.chkPlaneta17.UseVisualStyleBackColor = True
        Me.chkPlaneta17.Visible = False
        '
        'chkLinie
        '
        Me.chkLinie.AutoSize = True
        Me.chkLinie.Enabled = False
        Me.chkLinie.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.chkLinie.ForeColor = System.Drawing.Color.White
        Me.chkLinie.Location = New System.Drawing.Point(17, 178)
        Me.chkLinie.Name = "chkLinie"
        Me.chkLinie.Size = New System.Drawing.Size(363, 26)
        Me.chkLinie.TabIndex = 33
        Me.chkLinie.Text = "Wykreślane linie koniunkcji planetarnych"
        Me.chkLinie.UseVisualStyleBackColor = True
        '
        'cmdZaznacz
        '
        Me.cmdZaznacz.BackColor = System.Drawing.SystemColors.Control
        Me.cmdZaznacz.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cmdZaznacz.ForeColor = System.Drawing.Color.Black
        Me.cmdZaznacz.Location = New System.Drawing.Point(229, 218)
        Me.cmdZaznacz.Name = "cmdZaznacz"
        Me.cmdZaznacz.Size = New System.Drawing.Size(103, 52)
        Me.cmdZaznacz.TabIndex = 32
        Me.cmdZaznacz.Text = "Zaznacz wszystkie"
        Me.cmdZaznacz.UseVisualStyleBackColor = False
        '
        'cmdOdznacz
        '
        Me.cmdOdznacz.BackColor = System.Drawing.SystemColors.Control
        Me.cmdOdznacz.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cmdOdznacz.ForeColor = System.Drawing.Color.Black
        Me.cmdOdznacz.Location = New System.Drawing.Point(338, 218)
        Me.cmdOdznacz.Name = "cmdOdznacz"
        Me.cmdOdznacz.Size = New System.Drawing.Size(103, 53)
        Me.cmdOdznacz.TabIndex = 31
        Me.cmdOdznacz.Text = "Odznacz wszystkie"
        Me.cmdOdznacz.UseVisualStyleBackColor = False
        '
        'cmdLekkie
        '
        Me.cmdLekkie.BackColor = System.Drawing.SystemColors.Control
        Me.cmdLekkie.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cmdLekkie.ForeColor = System.Drawing.Color.Black
        Me.cmdLekkie.Location = New System.Drawing.Point(11, 218)
        Me.cmdLekkie.Name = "cmdLekkie"
        Me.cmdLekkie.Size = New System.Drawing.Size(103, 52)
        Me.cmdLekkie.TabIndex = 30
        Me.cmdLekkie.Text = "Zaznacz lekkie"
        Me.cmdLekkie.UseVisualStyleBackColor = False
        '
        'cmdCiezkie
        '
        Me.cmdCiezkie.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCiezkie.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cmdCiezkie.ForeColor = System.Drawing.Color.Black
        Me.cmdCiezkie.Location = New System.Drawing.Point(120, 218)
        Me.cmdCiezkie.Name = "cmdCiezkie"
        Me.cmdCiezkie.Size = New System.Drawing.Size(103, 52)
        Me.cmdCiezkie.TabIndex = 29
        Me.cmdCiezkie.Text = "Zaznacz ciężkie"
        Me.cmdCiezkie.UseVisualStyleBackColor = False
        '
        'chkPlaneta0
        '
        Me.chkPlaneta0.AutoSize = True
        Me.chkPlaneta0.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.chkPlaneta0.ForeColor = System.Drawing.Color.White
        Me.chkPlaneta0.Location = New System.Drawing.Point(17, 25)
        Me.chkPlaneta0.Name = "chkPlaneta0"
        Me.chkPlaneta0.Size = New System.Drawing.Size(88, 26)
        Me.chkPlaneta0.TabIndex = 0
        Me.chkPlaneta0.Text = "Słońce"
        Me.chkPlaneta0.UseVisualStyleBackColor = True
        '
        'chkPlaneta13
        '
        Me.chkPlaneta13.AutoSize = True
        Me.chkPlaneta13.Enabled = False
        Me.chkPlaneta13.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.chkPlaneta13.ForeColor = System.Drawing.Color.White
        Me.chkPlaneta13.Location = New System.Drawing.Point(329, 47)
        Me.chkPlaneta13.Name = "chkPlaneta13"
        Me.chkPlaneta13.Size = New System.Drawing.Size(58, 26)
        Me.chkPlaneta13.TabIndex = 28
        Me.chkPlaneta13.Text = "MC"
        Me.chkPlaneta13.UseVisualStyleBackColor = True
        '
        'chkPlaneta12
        '
        Me.chkPlaneta12.AutoSize = True
        Me.chkPlaneta12.Enabled = False
        Me.chkPlaneta12.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.chkPlaneta12.ForeColor = System.Drawing.Color.White
        Me.chkPlaneta12.Location = New System.Drawing.Point(330, 25)
        Me.chkPlaneta12.Name = "chkPlaneta12"
        Me.chkPlaneta12.Size = New System.Drawing.Size(62, 26)
        Me.chkPlaneta12.TabIndex = 27
        Me.chkPlaneta12.Text = "Asc"
        Me.chkPlaneta12.UseVisualStyleBackColor = True
        '
        'chkPlaneta16
        '
        Me.chkPlaneta16.AutoSize = True
        Me.chkPlaneta16.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.chkPlaneta16.ForeColor = System.Drawing.Color.White
        Me.chkPlaneta16.Location = New System.Drawing.Point(329, 113)
        Me.chkPlaneta16.Name = "chkPlaneta16"
        Me.chkPlaneta16.Size = New System.Drawing.Size(84, 26)
        Me.chkPlaneta16.TabIndex = 20
        Me.chkPlaneta16.Text = "Chiron"
        Me.chkPlaneta16.UseVisualStyleBackColor = True
        '
        'chkPlaneta11
        '
        Me.chkPlaneta11.AutoSize = True
        Me.chkPlaneta11.Checked = True
        Me.chkPlaneta11.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkPlaneta11.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.chkPlaneta11.Location = New System.Drawing.Point(174, 134)
        Me.chkPlaneta11.Name = "chkPlaneta11"
        Me.chkPlaneta11.Size = New System.Drawing.Size(62, 26)
        Me.chkPlaneta11.TabIndex = 19
        Me.chkPlaneta11.Text = "Eris"
        Me.chkPlaneta11.UseVisualStyleBackColor = True
        '
        'chkPlaneta10
        '
        Me.chkPlaneta10.AutoSize = True
        Me.chkPlaneta10.Checked = True
        Me.chkPlaneta10.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkPlaneta10.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.chkPlaneta10.Location = New System.Drawing.Point(174, 113)
        Me.chkPlaneta10.Name = "chkPlaneta10"
        Me.chkPlaneta10.Size = New System.Drawing.Size(82, 26)
        Me.chkPlaneta10.TabIndex = 18
        Me.chkPlaneta10.Text = "Pluton"
        Me.chkPlaneta10.UseVisualStyleBackColor = True
        '
        'chkPlaneta9
        '
        Me.chkPlaneta9.AutoSize = True
        Me.chkPlaneta9.Checked = True
        Me.chkPlaneta9.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkPlaneta9.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.chkPlaneta9.Location = New System.Drawing.Point(174, 92)
        Me.chkPlaneta9.Name = "chkPlaneta9"
        Me.chkPlaneta9.Size = New System.Drawing.Size(89, 26)
        Me.chkPlaneta9.TabIndex = 17
        Me.chkPlaneta9.Text = "Neptun"
        Me.chkPlaneta9.UseVisualStyleBackColor = True
        '
        'chkPlaneta8
        '
        Me.chkPlaneta8.AutoSize = True
        Me.chkPlaneta8.Checked = True
        Me.chkPlaneta8.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkPlaneta8.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.chkPlaneta8.Location = New System.Drawing.Point(174, 71)
        Me.chkPlaneta8.Name = "chkPlaneta8"
        Me.chkPlaneta8.Size = New System.Drawing.Size(68, 26)
        Me.chkPlaneta8.TabIndex = 16
        Me.chkPlaneta8.Text = "Uran"
        Me.chkPlaneta8.UseVisualStyleBackColor = True
        '
        'chkPlaneta7
        '
        Me.chkPlaneta7.AutoSize = True
        Me.chkPlaneta7.Checked = True
        Me.chkPlaneta7.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkPlaneta7.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.chkPlaneta7.Location = New System.Drawing.Point(174, 50)
        Me.chkPlaneta7.Name = "chkPlaneta7"
        Me.chkPlaneta7.Size = New System.Drawing.Size(83, 26)
        Me.chkPlaneta7.TabIndex = 15
        Me.chkPlaneta7.Text = "Saturn"
        Me.chkPlaneta7.UseVisualStyleBackColor = True
        '
        'chkPlaneta6
        '
        Me.chkPlaneta6.AutoSize = True
        Me.chkPlaneta6.Checked = True
        Me.chkPlaneta6.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkPlaneta6.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.chkPlaneta6.Location = New System.Drawing.Point(174, 29)
        Me.chkPlaneta6.Name = "chkPlaneta6"
        Me.chkPlaneta6.Size = New System.Drawing.Size(86, 26)
        Me.chkPlaneta6.TabIndex = 14
        Me.chkPlaneta6.Text = "Jowisz"
        Me.chkPlaneta6.UseVisualStyleBackColor = True
        '
        'chkPlaneta15
        '
        Me.chkPlaneta15.AutoSize = True
        Me.chkPlaneta15.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.chkPlaneta15.ForeColor = System.Drawing.Color.White
        Me.chkPlaneta15.Location = New System.Drawing.Point(329, 91)
        Me.chkPlaneta15.Name = "chkPlaneta15"
        Me.chkPlaneta15.Size = New System.Drawing.Size(67, 26)
        Me.chkPlaneta15.TabIndex = 7
        Me.chkPlaneta15.Text = "Lilith"
        Me.chkPlaneta15.UseVisualStyleBackColor = True
        '
        'chkPlaneta14
        '
        Me.chkPlaneta14.AutoSize = True
        Me.chkPlaneta14.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.chkPlaneta14.ForeColor = System.Drawing.Color.White
        Me.chkPlaneta14.Location = New System.Drawing.Point(329, 69)
        Me.chkPlaneta14.Name = "chkPlaneta14"
        Me.chkPlaneta14.Size = New System.Drawing.Size(115, 26)
        Me.chkPlaneta14.TabIndex = 6
        Me.chkPlaneta14.Text = "Węzeł Płn"
        Me.chkPlaneta14.UseVisualStyleBackColor = True
        '
        'chkPlaneta5
        '
        Me.chkPlaneta5.AutoSize = True
        Me.chkPlaneta5.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.chkPlaneta5.ForeColor = System.Drawing.Color.White
        Me.chkPlaneta5.Location = New System.Drawing.Point(17, 135)
        Me.chkPlaneta5.Name = "chkPlaneta5"
        Me.chkPlaneta5.Size = New System.Drawing.Size(81, 26)
        Me.chkPlaneta5.TabIndex = 5
        Me.chkPlaneta5.Text = "Ceres"
        Me.chkPlaneta5.UseVisualStyleBackColor = True
        '
        'chkPlaneta4
        '
        Me.chkPlaneta4.AutoSize = True
        Me.chkPlaneta4.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.chkPlaneta4.ForeColor = System.Drawing.Color.White
        Me.chkPlaneta4.Location = New System.Drawing.Point(17, 113)
        Me.chkPlaneta4.Name = "chkPlaneta4"
        Me.chkPlaneta4.Size = New System.Drawing.Size(70, 26)
        Me.chkPlaneta4.TabIndex = 4
        Me.chkPlaneta4.Text = "Mars"
        Me.chkPlaneta4.UseVisualStyleBackColor = True
        '
        'chkPlaneta3
        '
        Me.chkPlaneta3.AutoSize = True
        Me.chkPlaneta3.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.chkPlaneta3.ForeColor = System.Drawing.Color.White
        Me.chkPlaneta3.Location = New System.Drawing.Point(17, 91)
        Me.chkPlaneta3.Name = "chkPlaneta3"
        Me.chkPlaneta3.Size = New System.Drawing.Size(89, 26)
        Me.chkPlaneta3.TabIndex = 3
        Me.chkPlaneta3.Text = "Wenus"
        Me.chkPlaneta3.UseVisualStyleBackColor = True
        '
        'chkPlaneta2
        '
        Me.chkPlaneta2.AutoSize = True
        Me.chkPlaneta2.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.chkPlaneta2.ForeColor = System.Drawing.Color.White
        Me.chkPlaneta2.Location = New System.Drawing.Point(17, 69)
        Me.chkPlaneta2.Name = "chkPlaneta2"
        Me.chkPlaneta2.Size = New System.Drawing.Size(95, 26)
        Me.chkPlaneta2.TabIndex = 2
        Me.chkPlaneta2.Text = "Merkury"
        Me.chkPlaneta2.UseVisualStyleBackColor = True
        '
        'chkPlaneta1
        '
        Me.chkPlaneta1.AutoSize = True
        Me.chkPlaneta1.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.chkPlaneta1.ForeColor = System.Drawing.Color.White
        Me.chkPlaneta1.Location = New System.Drawing.Point(17, 47)
        Me.chkPlaneta1.Name = "chkPlaneta1"
        Me.chkPlaneta1.Size = New System.Drawing.Size(95, 26)
        Me.chkPlaneta1.TabIndex = 1
        Me.chkPlaneta1.Text = "Księżyc"
        Me.chkPlaneta1.UseVisualStyleBackColor = True
        '
        'fraGraficzne
        '
        Me.fraGraficzne.BackColor = System.Drawing.Color.Transparent
        Me.fraGraficzne.Controls.Add(Me.optPlaneta17)
        Me.fraGraficzne.Controls.Add(Me.optPlaneta14)
        Me.fraGraficzne.Controls.Add(Me.optPlaneta16)
        Me.fraGraficzne.Controls.Add(Me.optPlaneta15)
        Me.fraGraficzne.Controls.Add(Me.optPlaneta11)
        Me.fraGraficzne.Controls.Add(Me.optPlaneta10)
        Me.fraGraficzne.Controls.Add(Me.optPlaneta9)
        Me.fraGraficzne.Controls.Add(Me.optPlaneta8)
        Me.fraGraficzne.Controls.Add(Me.optPlaneta7)
        Me.fraGraficzne.Controls.Add(Me.optPlaneta6)
        Me.fraGraficzne.Controls.Add(Me.optPlaneta5)
        Me.fraGraficzne.Controls.Add(Me.optPlaneta4)
        Me.fraGraficzne.Controls.Add(Me.optPlaneta3)
        Me.fraGraficzne.Controls.Add(Me.optPlaneta2)
        Me.fraGraficzne.Controls.Add(Me.optPlaneta1)
        Me.fraGraficzne.Controls.Add(Me.optPlaneta0)
        Me.fraGraficzne.Controls.Add(Me.optPlaneta12)
        Me.fraGraficzne.Controls.Add(Me.optPlaneta13)
        Me.fraGraficzne.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.fraGraficzne.ForeColor = System.Drawing.Color.Gold
        Me.fraGraficzne.Location = New System.Drawing.Point(521, 192)
        Me.fraGraficzne.Name = "fraGraficzne"
        Me.fraGraficzne.Size = New System.Drawing.Size(436, 168)
        Me.fraGraficzne.TabIndex = 33
        Me.fraGraficzne.TabStop = False
        Me.fraGraficzne.Text = "Wybór planety tranzytującej"
        Me.fraGraficzne.Visible = False
        '
        'optPlaneta17
        '
        Me.optPlaneta17.AutoSize = True
        Me.optPlaneta17.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.optPlaneta17.ForeColor = System.Drawing.Color.White
        Me.optPlaneta17.Location = New System.Drawing.Point(297, 91)
        Me.optPlaneta17.Name = "optPlaneta17"
        Me.optPlaneta17.Size = New System.Drawing.Size(115, 26)
        Me.optPlaneta17.TabIndex = 17
        Me.optPlaneta17.Text = "Węzeł Płd"
        Me.optPlaneta17.UseVisualStyleBackColor = True
        Me.optPlaneta17.Visible = False
        '
        'optPlaneta14
        '
        Me.optPlaneta14.AutoSize = True
        Me.optPlaneta14.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.optPlaneta14.ForeColor = System.Drawing.Color.White
        Me.optPlaneta14.Location = New System.Drawing.Point(297, 25)
        Me.optPlaneta14.Name = "optPlaneta14"
        Me.optPlaneta14.Size = New System.Drawing.Size(114, 26)
        Me.optPlaneta14.TabIndex = 14
        Me.optPlaneta14.Text = "Węzeł Płn"
        Me.optPlaneta14.UseVisualStyleBackColor = True
        '
        'optPlaneta16
        '
        Me.optPlaneta16.AutoSize = True
        Me.optPlaneta16.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.optPlaneta16.ForeColor = System.Drawing.Color.White
        Me.optPlaneta16.Location = New System.Drawing.Point(297, 69)
        Me.optPlaneta16.Name = "optPlaneta16"
        Me.optPlaneta16.Size = New System.Drawing.Size(83, 26)
        Me.optPlaneta16.TabIndex = 13
        Me.optPlaneta16.Text = "Chiron"
        Me.optPlaneta16.UseVisualStyleBackColor = True
        '
        'optPlaneta15
        '
        Me.optPlaneta15.AutoSize = True
        Me.optPlaneta15.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.optPlaneta15.ForeColor = System.Drawing.Color.White
        Me.optPlaneta15.Location = New System.Drawing.Point(297, 47)
        Me.optPlaneta15.Name = "optPlaneta15"
        Me.optPlaneta15.Size = New System.Drawing.Size(66, 26)
        Me.optPlaneta15.TabIndex = 12
        Me.optPlaneta15.Text = "Lilith"
        Me.optPlaneta15.UseVisualStyleBackColor = True
        '
        'optPlaneta11
        '
        Me.optPlaneta11.AutoSize = True
        Me.optPlaneta11.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.optPlaneta11.ForeColor = System.Drawing.Color.White
        Me.optPlaneta11.Location = New System.Drawing.Point(127, 134)
        Me.optPlaneta11.Name = "optPlaneta11"
        Me.optPlaneta11.Size = New System.Drawing.Size(61, 26)
        Me.optPlaneta11.TabIndex = 11
        Me.optPlaneta11.Text = "Eris"
        Me.optPlaneta11.UseVisualStyleBackColor = True
        '
        'optPlaneta10
        '
        Me.optPlaneta10.AutoSize = True
        Me.optPlaneta10.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.optPlaneta10.ForeColor = System.Drawing.Color.White
        Me.optPlaneta10.Location = New System.Drawing.Point(127, 113)
        Me.optPlaneta10.Name = "optPlaneta10"
        Me.optPlaneta10.Size = New System.Drawing.Size(81, 26)
        Me.optPlaneta10.TabIndex = 10
        Me.optPlaneta10.Text = "Pluton"
        Me.optPlaneta10.UseVisualStyleBackColor = True
        '
        'optPlaneta9
        '
        Me.optPlaneta9.AutoSize = True
        Me.optPlaneta9.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.optPlaneta9.ForeColor = System.Drawing.Color.White
        Me.optPlaneta9.Location = New System.Drawing.Point(127, 92)
        Me.optPlaneta9.Name = "optPlaneta9"
        Me.optPlaneta9.Size = New System.Drawing.Size(88, 26)
        Me.optPlaneta9.TabIndex = 9
        Me.optPlaneta9.Text = "Neptun"
        Me.optPlaneta9.UseVisualStyleBackColor = True
        '
        'optPlaneta8
        '
        Me.optPlaneta8.AutoSize = True
        Me.optPlaneta8.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.optPlaneta8.ForeColor = System.Drawing.Color.White
        Me.optPlaneta8.Location = New System.Drawing.Point(127, 71)
        Me.optPlaneta8.Name = "optPlaneta8"
        Me.optPlaneta8.Size = New System.Drawing.Size(67, 26)
        Me.optPlaneta8.TabIndex = 8
        Me.optPlaneta8.Text = "Uran"
        Me.optPlaneta8.UseVisualStyleBackColor = True
        '
        'optPlaneta7
        '
        Me.optPlaneta7.AutoSize = True
        Me.optPlaneta7.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.optPlaneta7.ForeColor = System.Drawing.Color.White
        Me.optPlaneta7.Location = New System.Drawing.Point(127, 50)
        Me.optPlaneta7.Name = "optPlaneta7"
        Me.optPlaneta7.Size = New System.Drawing.Size(82, 26)
        Me.optPlaneta7.TabIndex = 7
        Me.optPlaneta7.Text = "Saturn"
        Me.optPlaneta7.UseVisualStyleBackColor = True
        '
        'optPlaneta6
        '
        Me.optPlaneta6.AutoSize = True
        Me.optPlaneta6.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.optPlaneta6.ForeColor = System.Drawing.Color.White
        Me.optPlaneta6.Location = New System.Drawing.Point(127, 25)
        Me.optPlaneta6.Name = "optPlaneta6"
        Me.optPlaneta6.Size = New System.Drawing.Size(85, 26)
        Me.optPlaneta6.TabIndex = 6
        Me.optPlaneta6.Text = "Jowisz"
        Me.optPlaneta6.UseVisualStyleBackColor = True
        '
        'optPlaneta5
        '
        Me.optPlaneta5.AutoSize = True
        Me.optPlaneta5.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.optPlaneta5.ForeColor = System.Drawing.Color.White
        Me.optPlaneta5.Location = New System.Drawing.Point(17, 135)
        Me.optPlaneta5.Name = "optPlaneta5"
        Me.optPlaneta5.Size = New System.Drawing.Size(80, 26)
        Me.optPlaneta5.TabIndex = 5
        Me.optPlaneta5.Text = "Ceres"
        Me.optPlaneta5.UseVisualStyleBackColor = True
        '
        'optPlaneta4
        '
        Me.optPlaneta4.AutoSize = True
        Me.optPlaneta4.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.optPlaneta4.ForeColor = System.Drawing.Color.White
        Me.optPlaneta4.Location = New System.Drawing.Point(17, 113)
        Me.optPlaneta4.Name = "optPlaneta4"
        Me.optPlaneta4.Size = New System.Drawing.Size(69, 26)
        Me.optPlaneta4.TabIndex = 4
        Me.optPlaneta4.Text = "Mars"
        Me.optPlaneta4.UseVisualStyleBackColor = True
        '
        'optPlaneta3
        '
        Me.optPlaneta3.AutoSize = True
        Me.optPlaneta3.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.optPlaneta3.ForeColor = System.Drawing.Color.White
        Me.optPlaneta3.Location = New System.Drawing.Point(17, 91)
        Me.optPlaneta3.Name = "optPlaneta3"
        Me.optPlaneta3.Size = New System.Drawing.Size(88, 26)
        Me.optPlaneta3.TabIndex = 3
        Me.optPlaneta3.Text = "Wenus"
        Me.optPlaneta3.UseVisualStyleBackColor = True
        '
        'optPlaneta2
        '
        Me.optPlaneta2.AutoSize = True
        Me.optPlaneta2.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.optPlaneta2.ForeColor = System.Drawing.Color.White
        Me.optPlaneta2.Location = New System.Drawing.Point(17, 69)
        Me.optPlaneta2.Name = "optPlaneta2"
        Me.optPlaneta2.Size = New System.Drawing.Size(94, 26)
        Me.optPlaneta2.TabIndex = 2
        Me.optPlaneta2.Text = "Merkury"
        Me.optPlaneta2.UseVisualStyleBackColor = True
        '
        'optPlaneta1
        '
        Me.optPlaneta1.AutoSize = True
        Me.optPlaneta1.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.optPlaneta1.ForeColor = System.Drawing.Color.White
        Me.optPlaneta1.Location = New System.Drawing.Point(17, 47)
        Me.optPlaneta1.Name = "optPlaneta1"
        Me.optPlaneta1.Size = New System.Drawing.Size(94, 26)
        Me.optPlaneta1.TabIndex = 1
        Me.optPlaneta1.Text = "Księżyc"
        Me.optPlaneta1.UseVisualStyleBackColor = True
        '
        'optPlaneta0
        '
        Me.optPlaneta0.AutoSize = True
        Me.optPlaneta0.Checked = True
        Me.optPlaneta0.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.optPlaneta0.ForeColor = System.Drawing.Color.Gold
        Me.optPlaneta0.Location = New System.Drawing.Point(17, 25)
        Me.optPlaneta0.Name = "optPlaneta0"
        Me.optPlaneta0.Size = New System.Drawing.Size(87, 26)
        Me.optPlaneta0.TabIndex = 0
        Me.optPlaneta0.TabStop = True
        Me.optPlaneta0.Text = "Słońce"
        Me.optPlaneta0.UseVisualStyleBackColor = True
        '
        'optPlaneta12
        '
        Me.optPlaneta12.AutoSize = True
        Me.optPlaneta12.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.optPlaneta12.ForeColor = System.Drawing.Color.Red
        Me.optPlaneta12.Location = New System.Drawing.Point(297, 25)
        Me.optPlaneta12.Name = "optPlaneta12"
        Me.optPlaneta12.Size = New System.Drawing.Size(61, 26)
        Me.optPlaneta12.TabIndex = 15
        Me.optPlaneta12.Text = "Asc"
        Me.optPlaneta12.UseVisualStyleBackColor = True
        Me.optPlaneta12.Visible = False
        '
        'optPlaneta13
        '
        Me.optPlaneta13.AutoSize = True
        Me.optPlaneta13.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.optPlaneta13.ForeColor = System.Drawing.Color.Fuchsia
        Me.optPlaneta13.Location = New System.Drawing.Point(297, 25)
        Me.optPlaneta13.Name = "optPlaneta13"
        Me.optPlaneta13.Size = New System.Drawing.Size(57, 26)
        Me.optPlaneta13.TabIndex = 16
        Me.optPlaneta13.Text = "MC"
        Me.optPlaneta13.UseVisualStyleBackColor = True
        Me.optPlaneta13.Visible = False
        '
        'fraData
        '
        Me.fraData.BackColor = System.Drawing.Color.Transparent
        Me.fraData.Controls.Add(Me.DataK)
        Me.fraData.Controls.Add(Me.Data)
        Me.fraData.Controls.Add(Me.DataP)
        Me.fraData.Controls.Add(Me.DzienTygodniaP)
        Me.fraData.Controls.Add(Me.DzienTygodnia)
        Me.fraData.Controls.Add(Me.DzienTygodniaK)
        Me.fraData.Controls.Add(Me.lblDzieńTygodnia)
        Me.fraData.Controls.Add(Me.lblPoczątek)
        Me.fraData.Controls.Add(Me.lblData)
        Me.fraData.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.fraData.ForeColor = System.Drawing.Color.Gold
        Me.fraData.Location = New System.Drawing.Point(521, 483)
        Me.fraData.Name = "fraData"
        Me.fraData.Size = New System.Drawing.Size(341, 111)
        Me.fraData.TabIndex = 34
        Me.fraData.TabStop = False
        Me.fraData.Text = "Wybór okresu prezentacji"
        '
        'DataK
        '
        Me.DataK.CustomFormat = "  dd.MM.yyyy"
        Me.DataK.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.DataK.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DataK.Location = New System.Drawing.Point(14, 66)
        Me.DataK.Name = "DataK"
        Me.DataK.ShowUpDown = True
        Me.DataK.Size = New System.Drawing.Size(153, 32)
        Me.DataK.TabIndex = 2
        Me.DataK.Visible = False
        '
        'Data
        '
        Me.Data.CustomFormat = "  dd.MM.yyyy"
        Me.Data.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Data.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.Data.Location = New System.Drawing.Point(144, 30)
        Me.Data.Name = "Data"
        Me.Data.ShowUpDown = True
        Me.Data.Size = New System.Drawing.Size(188, 32)
        Me.Data.TabIndex = 94
        '
        'DataP
        '
        Me.DataP.CustomFormat = "  dd.MM.yyyy"
        Me.DataP.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.DataP.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DataP.Location = New System.Drawing.Point(14, 30)
        Me.DataP.Name = "DataP"
        Me.DataP.ShowUpDown = True
        Me.DataP.Size = New System.Drawing.Size(153, 32)
        Me.DataP.TabIndex = 1
        Me.DataP.Visible = False
        '
        'DzienTygodniaP
        '
        Me.DzienTygodniaP.CalendarFont = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.DzienTygodniaP.CalendarMonthBackground = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.DzienTygodniaP.CalendarTitleBackColor = System.Drawing.Color.White
        Me.DzienTygodniaP.CustomFormat = "dddd"
        Me.DzienTygodniaP.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.DzienTygodniaP.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DzienTygodniaP.Location = New System.Drawing.Point(173, 30)
        Me.DzienTygodniaP.Name = "DzienTygodniaP"
        Me.DzienTygodniaP.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.DzienTygodniaP.ShowUpDown = True
        Me.DzienTygodniaP.Size = New System.Drawing.Size(145, 32)
        Me.DzienTygodniaP.TabIndex = 92
        Me.DzienTygodniaP.Value = New Date(2014, 1, 1, 0, 0, 0, 0)
        Me.DzienTygodniaP.Visible = False
        '
        'DzienTygodnia
        '
        Me.DzienTygodnia.CalendarFont = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.DzienTygodnia.CalendarMonthBackground = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.DzienTygodnia.CalendarTitleBackColor = System.Drawing.Color.White
        Me.DzienTygodnia.CustomFormat = " dddd"
        Me.DzienTygodnia.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.DzienTygodnia.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DzienTygodnia.Location = New System.Drawing.Point(144, 66)
        Me.DzienTygodnia.Name = "DzienTygodnia"
        Me.DzienTygodnia.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.DzienTygodnia.Size = New System.Drawing.Size(188, 32)
        Me.DzienTygodnia.TabIndex = 95
        Me.DzienTygodnia.Value = New Date(2014, 1, 1, 0, 0, 0, 0)
        '
        'DzienTygodniaK
        '
        Me.DzienTygodniaK.CalendarFont = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.DzienTygodniaK.CalendarMonthBackground = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.DzienTygodniaK.CalendarTitleBackColor = System.Drawing.Color.White
        Me.DzienTygodniaK.CustomFormat = "dddd"
        Me.DzienTygodniaK.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.DzienTygodniaK.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DzienTygodniaK.Location = New System.Drawing.Point(173, 66)
        Me.DzienTygodniaK.Name = "DzienTygodniaK"
        Me.DzienTygodniaK.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.DzienTygodniaK.ShowUpDown = True
        Me.DzienTygodniaK.Size = New System.Drawing.Size(145, 32)
        Me.DzienTygodniaK.TabIndex = 93
        Me.DzienTygodniaK.Value = New Date(2014, 1, 1, 0, 0, 0, 0)
        Me.DzienTygodniaK.Visible = False
        '
        'lblDzieńTygodnia
        '
        Me.lblDzieńTygodnia.AutoSize = True
        Me.lblDzieńTygodnia.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblDzieńTygodnia.Location = New System.Drawing.Point(13, 79)
        Me.lblDzieńTygodnia.Name = "lblDzieńTygodnia"
        Me.lblDzieńTygodnia.Size = New System.Drawing.Size(131, 22)
        Me.lblDzieńTygodnia.TabIndex = 97
        Me.lblDzieńTygodnia.Text = "dzień tygodnia"
        '
        'lblPoczątek
        '
        Me.lblPoczątek.AutoSize = True
        Me.lblPoczątek.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblPoczątek.Location = New System.Drawing.Point(13, 54)
        Me.lblPoczątek.Name = "lblPoczątek"
        Me.lblPoczątek.Size = New System.Drawing.Size(108, 22)
        Me.lblPoczątek.TabIndex = 98
        Me.lblPoczątek.Text = "początkowy"
        '
        'lblData
        '
        Me.lblData.AutoSize = True
        Me.lblData.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblData.Location = New System.Drawing.Point(13, 30)
        Me.lblData.Name = "lblData"
        Me.lblData.Size = New System.Drawing.Size(109, 22)
        Me.lblData.TabIndex = 96
        Me.lblData.Text = "wybrany rok"
        '
        'fraZakres
        '
        Me.fraZakres.BackColor = System.Drawing.Color.Transparent
        Me.fraZakres.Controls.Add(Me.lblSepOrbMinuty)
        Me.fraZakres.Controls.Add(Me.lblStopnie)
        Me.fraZakres.Controls.Add(Me.lblSepOrbStopien)
        Me.fraZakres.Controls.Add(Me.lblOrb)
        Me.fraZakres.Controls.Add(Me.lblMinuty)
        Me.fraZakres.Enabled = False
        Me.fraZakres.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.fraZakres.ForeColor = System.Drawing.Color.White
        Me.fraZakres.Location = New System.Drawing.Point(827, 369)
        Me.fraZakres.Name = "fraZakres"
        Me.fraZakres.Size = New System.Drawing.Size(130, 106)
        Me.fraZakres.TabIndex = 109
        Me.fraZakres.TabStop = False
        Me.fraZakres.Text = "Midpunkty"
        '
        'lblSepOrbMinuty
        '
        Me.lblSepOrbMinuty.AcceptsReturn = True
        Me.lblSepOrbMinuty.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblSepOrbMinuty.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.lblSepOrbMinuty.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblSepOrbMinuty.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblSepOrbMinuty.Location = New System.Drawing.Point(102, 63)
        Me.lblSepOrbMinuty.MaxLength = 1
        Me.lblSepOrbMinuty.Name = "lblSepOrbMinuty"
        Me.lblSepOrbMinuty.ReadOnly = True
        Me.lblSepOrbMinuty.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSepOrbMinuty.Size = New System.Drawing.Size(16, 32)
        Me.lblSepOrbMinuty.TabIndex = 140
        Me.lblSepOrbMinuty.TabStop = False
        Me.lblSepOrbMinuty.Text = "'"
        Me.lblSepOrbMinuty.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblStopnie
        '
        Me.lblStopnie.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblStopnie.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblStopnie.Location = New System.Drawing.Point(50, 30)
        Me.lblStopnie.Maximum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.lblStopnie.Name = "lblStopnie"
        Me.lblStopnie.Size = New System.Drawing.Size(52, 32)
        Me.lblStopnie.TabIndex = 135
        Me.lblStopnie.Tag = ""
        Me.lblStopnie.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblSepOrbStopien
        '
        Me.lblSepOrbStopien.AcceptsReturn = True
        Me.lblSepOrbStopien.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblSepOrbStopien.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.lblSepOrbStopien.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblSepOrbStopien.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblSepOrbStopien.Location = New System.Drawing.Point(102, 30)
        Me.lblSepOrbStopien.MaxLength = 1
        Me.lblSepOrbStopien.Name = "lblSepOrbStopien"
        Me.lblSepOrbStopien.ReadOnly = True
        Me.lblSepOrbStopien.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSepOrbStopien.Size = New System.Drawing.Size(16, 32)
        Me.lblSepOrbStopien.TabIndex = 139
        Me.lblSepOrbStopien.TabStop = False
        Me.lblSepOrbStopien.Text = "°"
        Me.lblSepOrbStopien.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblOrb
        '
        Me.lblOrb.AutoSize = True
        Me.lblOrb.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblOrb.Location = New System.Drawing.Point(6, 29)
        Me.lblOrb.Name = "lblOrb"
        Me.lblOrb.Size = New System.Drawing.Size(43, 22)
        Me.lblOrb.TabIndex = 137
        Me.lblOrb.Text = "orb:"
        '
        'lblMinuty
        '
        Me.lblMinuty.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblMinuty.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblMinuty.Increment = New Decimal(New Integer() {5, 0, 0, 0})
        Me.lblMinuty.Location = New System.Drawing.Point(50, 63)
        Me.lblMinuty.Maximum = New Decimal(New Integer() {55, 0, 0, 0})
        Me.lblMinuty.Name = "lblMinuty"
        Me.lblMinuty.Size = New System.Drawing.Size(52, 32)
        Me.lblMinuty.TabIndex = 136
        Me.lblMinuty.Tag = ""
        Me.lblMinuty.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'chkKalendarz
        '
        Me.chkKalendarz.AutoSize = True
        Me.chkKalendarz.BackColor = System.Drawing.Color.Transparent
        Me.chkKalendarz.Checked = True
        Me.chkKalendarz.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkKalendarz.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.chkKalendarz.ForeColor = System.Drawing.Color.Gold
        Me.chkKalendarz.Location = New System.Drawing.Point(521, 610)
        Me.chkKalendarz.Name = "chkKalendarz"
        Me.chkKalendarz.Size = New System.Drawing.Size(218, 26)
        Me.chkKalendarz.TabIndex = 170
        Me.chkKalendarz.Text = "kalendarz 1753 - 9998"
        Me.chkKalendarz.UseVisualStyleBackColor = False
        '
        'fraDataOld
        '
        Me.fraDataOld.BackColor = System.Drawing.Color.Transparent
        Me.fraDataOld.Controls.Add(Me.txtDzienK)
        Me.fraDataOld.Controls.Add(Me.txtDzienP)
        Me.fraDataOld.Controls.Add(Me.txtRokP)
        Me.fraDataOld.Controls.Add(Me.txtRokK)
        Me.fraDataOld.Controls.Add(Me.txtMiesiacP)
        Me.fraDataOld.Controls.Add(Me.txtMiesiacK)
        Me.fraDataOld.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.fraDataOld.ForeColor = System.Drawing.Color.Gold
        Me.fraDataOld.Location = New System.Drawing.Point(521, 483)
        Me.fraDataOld.Name = "fraDataOld"
        Me.fraDataOld.Size = New System.Drawing.Size(341, 111)
        Me.fraDataOld.TabIndex = 171
        Me.fraDataOld.TabStop = False
        Me.fraDataOld.Text = "Wybór okresu prezentacji"
        Me.fraDataOld.Visible = False
        '
        'txtDzienK
        '
        Me.txtDzienK.BackColor = System.Drawing.Color.White
        Me.txtDzienK.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtDzienK.Location = New System.Drawing.Point(17, 65)
        Me.txtDzienK.Maximum = New Decimal(New Integer() {31, 0, 0, 0})
        Me.txtDzienK.Name = "txtDzienK"
        Me.txtDzienK.Size = New System.Drawing.Size(58, 32)
        Me.txtDzienK.TabIndex = 167
        Me.txtDzienK.Tag = ""
        Me.txtDzienK.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtDzienK.Value = New Decimal(New Integer() {31, 0, 0, 0})
        '
        'txtDzienP
        '
        Me.txtDzienP.BackColor = System.Drawing.Color.White
        Me.txtDzienP.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtDzienP.Location = New System.Drawing.Point(17, 31)
        Me.txtDzienP.Maximum = New Decimal(New Integer() {31, 0, 0, 0})
        Me.txtDzienP.Name = "txtDzienP"
        Me.txtDzienP.Size = New System.Drawing.Size(58, 32)
        Me.txtDzienP.TabIndex = 166
        Me.txtDzienP.Tag = ""
        Me.txtDzienP.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtDzienP.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'txtRokP
        '
        Me.txtRokP.BackColor = System.Drawing.Color.White
        Me.txtRokP.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtRokP.Location = New System.Drawing.Point(248, 31)
        Me.txtRokP.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.txtRokP.Minimum = New Decimal(New Integer() {9999, 0, 0, -2147483648})
        Me.txtRokP.Name = "txtRokP"
        Me.txtRokP.Size = New System.Drawing.Size(74, 32)
        Me.txtRokP.TabIndex = 99
        Me.txtRokP.Tag = ""
        Me.txtRokP.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtRokP.Value = New Decimal(New Integer() {2015, 0, 0, 0})
        '
        'txtRokK
        '
        Me.txtRokK.BackColor = System.Drawing.Color.White
        Me.txtRokK.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtRokK.Location = New System.Drawing.Point(248, 65)
        Me.txtRokK.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.txtRokK.Minimum = New Decimal(New Integer() {9999, 0, 0, -2147483648})
        Me.txtRokK.Name = "txtRokK"
        Me.txtRokK.Size = New System.Drawing.Size(74, 32)
        Me.txtRokK.TabIndex = 100
        Me.txtRokK.Tag = ""
        Me.txtRokK.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtRokK.Value = New Decimal(New Integer() {2015, 0, 0, 0})
        '
        'txtMiesiacP
        '
        Me.txtMiesiacP.BackColor = System.Drawing.Color.White
        Me.txtMiesiacP.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtMiesiacP.Items.Add("grudzień")
        Me.txtMiesiacP.Items.Add("listopad")
        Me.txtMiesiacP.Items.Add("październik")
        Me.txtMiesiacP.Items.Add("wrzesień")
        Me.txtMiesiacP.Items.Add("sierpień")
        Me.txtMiesiacP.Items.Add("lipiec")
        Me.txtMiesiacP.Items.Add("czerwiec")
        Me.txtMiesiacP.Items.Add("maj")
        Me.txtMiesiacP.Items.Add("kwiecień")
        Me.txtMiesiacP.Items.Add("marzec")
        Me.txtMiesiacP.Items.Add("luty")
        Me.txtMiesiacP.Items.Add("styczeń")
        Me.txtMiesiacP.Location = New System.Drawing.Point(81, 31)
        Me.txtMiesiacP.Name = "txtMiesiacP"
        Me.txtMiesiacP.ReadOnly = True
        Me.txtMiesiacP.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtMiesiacP.Size = New System.Drawing.Size(161, 32)
        Me.txtMiesiacP.TabIndex = 168
        Me.txtMiesiacP.Text = "styczeń"
        Me.txtMiesiacP.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtMiesiacP.Wrap = True
        '
        'txtMiesiacK
        '
        Me.txtMiesiacK.BackColor = System.Drawing.Color.White
        Me.txtMiesiacK.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtMiesiacK.Items.Add("grudzień")
        Me.txtMiesiacK.Items.Add("listopad")
        Me.txtMiesiacK.Items.Add("październik")
        Me.txtMiesiacK.Items.Add("wrzesień")
        Me.txtMiesiacK.Items.Add("sierpień")
        Me.txtMiesiacK.Items.Add("lipiec")
        Me.txtMiesiacK.Items.Add("czerwiec")
        Me.txtMiesiacK.Items.Add("maj")
        Me.txtMiesiacK.Items.Add("kwiecień")
        Me.txtMiesiacK.Items.Add("marzec")
        Me.txtMiesiacK.Items.Add("luty")
        Me.txtMiesiacK.Items.Add("styczeń")
        Me.txtMiesiacK.Location = New System.Drawing.Point(81, 65)
        Me.txtMiesiacK.Name = "txtMiesiacK"
        Me.txtMiesiacK.ReadOnly = True
        Me.txtMiesiacK.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtMiesiacK.Size = New System.Drawing.Size(161, 32)
        Me.txtMiesiacK.TabIndex = 169
        Me.txtMiesiacK.Text = "grudzień"
        Me.txtMiesiacK.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtMiesiacK.Wrap = True
        '
        'frmHarmontra
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.BackgroundImage = My.Resources.Resources.niebo3
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(990, 667)
        Me.ControlBox = False
        Me.Controls.Add(Me.chkKalendarz)
        Me.Controls.Add(Me.fraZakres)
        Me.Controls.Add(Me.fraPrezentacja)
        Me.Controls.Add(Me.cmdAnuluj)
        Me.Controls.Add(Me.cmdOk)
        Me.Controls.Add(Me.fraCyklOkres)
        Me.Controls.Add(Me.fraOkresCzasu)
        Me.Controls.Add(Me.fraOkres)
        Me.Controls.Add(Me.fraCykl)
        Me.Controls.Add(Me.fraPrezentacjaGraficzna)
        Me.Controls.Add(Me.fraPrezentacjaTabelaryczna)
        Me.Controls.Add(Me.fraTabelaryczne)
        Me.Controls.Add(Me.fraMidpunkty)
        Me.Controls.Add(Me.fraGraficzne)
        Me.Controls.Add(Me.fraData)
        Me.Controls.Add(Me.fraDataOld)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmHarmontra"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Harmonia"
        Me.fraPrezentacjaTabelaryczna.ResumeLayout(False)
        Me.fraPrezentacjaGraficzna.ResumeLayout(False)
        Me.fraPrezentacjaGraficzna.PerformLayout()
        Me.fraMidpunkty.ResumeLayout(False)
        Me.fraMidpunkty.PerformLayout()
        Me.fraCykl.ResumeLayout(False)
        Me.fraCykl.PerformLayout()
        Me.fraOkres.ResumeLayout(False)
        Me.fraOkres.PerformLayout()
        Me.fraOkresCzasu.ResumeLayout(False)
        Me.fraOkresCzasu.PerformLayout()
        Me.fraCyklOkres.ResumeLayout(False)
        Me.fraCyklOkres.PerformLayout()
        Me.fraPrezentacja.ResumeLayout(False)
        Me.fraPrezentacja.PerformLayout()
        CType(Me.txtHarmon1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fraTabelaryczne.ResumeLayout(False)
        Me.fraTabelaryczne.PerformLayout()
        Me.fraGraficzne.ResumeLayout(False)
        Me.fraGraficzne.PerformLayout()
        Me.fraData.ResumeLayout(False)
        Me.fraData.PerformLayout()
        Me.fraZakres.ResumeLayout(False)
        Me.fraZakres.PerformLayout()
        CType(Me.lblStopnie, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblMinuty, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fraDataOld.ResumeLayout(False)
        CType(Me.txtDzienK, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDzienP, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtRokP, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtRokK, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
