Partial Class frmElekcja
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.fraSytuacja = New System.Windows.Forms.GroupBox
        Me.optŚlub = New System.Windows.Forms.RadioButton
        Me.optSąd = New System.Windows.Forms.RadioButton
        Me.optDom = New System.Windows.Forms.RadioButton
        Me.optAuto = New System.Windows.Forms.RadioButton
        Me.optPrzeprowadzka = New System.Windows.Forms.RadioButton
        Me.optFirma = New System.Windows.Forms.RadioButton
        Me.optOperacja = New System.Windows.Forms.RadioButton
        Me.fraOkres = New System.Windows.Forms.GroupBox
        Me.optMiesiąc = New System.Windows.Forms.RadioButton
        Me.optDni = New System.Windows.Forms.RadioButton
        Me.optDzień = New System.Windows.Forms.RadioButton
        Me.fraWspółwładcy = New System.Windows.Forms.GroupBox
        Me.optWłasne = New System.Windows.Forms.RadioButton
        Me.optPojedyncze = New System.Windows.Forms.RadioButton
        Me.optPodwójne = New System.Windows.Forms.RadioButton
        Me.optTradycyjne = New System.Windows.Forms.RadioButton
        Me.fraTransakcja = New System.Windows.Forms.GroupBox
        Me.optSprzedaż = New System.Windows.Forms.RadioButton
        Me.optKupno = New System.Windows.Forms.RadioButton
        Me.fraZnaki = New System.Windows.Forms.GroupBox
        Me.optRyby = New System.Windows.Forms.RadioButton
        Me.optWodnik = New System.Windows.Forms.RadioButton
        Me.optKoziorożec = New System.Windows.Forms.RadioButton
        Me.optStrzelec = New System.Windows.Forms.RadioButton
        Me.optSkorpion = New System.Windows.Forms.RadioButton
        Me.optWaga = New System.Windows.Forms.RadioButton
        Me.optPanna = New System.Windows.Forms.RadioButton
        Me.optLew = New System.Windows.Forms.RadioButton
        Me.optRak = New System.Windows.Forms.RadioButton
        Me.optBliźnięta = New System.Windows.Forms.RadioButton
        Me.optByk = New System.Windows.Forms.RadioButton
        Me.optBaran = New System.Windows.Forms.RadioButton
        Me.fraAspekty = New System.Windows.Forms.GroupBox
        Me.optKątowe = New System.Windows.Forms.RadioButton
        Me.optAplikacyjne = New System.Windows.Forms.RadioButton
        Me.optZnakowe = New System.Windows.Forms.RadioButton
        Me.fraOpcje = New System.Windows.Forms.GroupBox
        Me.cmdOdznacz = New System.Windows.Forms.Button
        Me.cmdZaznaczenia = New System.Windows.Forms.Button
        Me.cmdZaznacz = New System.Windows.Forms.Button
        Me.chk11 = New System.Windows.Forms.CheckBox
        Me.chk10 = New System.Windows.Forms.CheckBox
        Me.chk9 = New System.Windows.Forms.CheckBox
        Me.chk8 = New System.Windows.Forms.CheckBox
        Me.chk7 = New System.Windows.Forms.CheckBox
        Me.chk6 = New System.Windows.Forms.CheckBox
        Me.chk5 = New System.Windows.Forms.CheckBox
        Me.chk4 = New System.Windows.Forms.CheckBox
        Me.chk3 = New System.Windows.Forms.CheckBox
        Me.chk2 = New System.Windows.Forms.CheckBox
        Me.chk1 = New System.Windows.Forms.CheckBox
        Me.chk0 = New System.Windows.Forms.CheckBox
        Me.txtAnaliza = New System.Windows.Forms.RichTextBox
        Me.lblKomentarz = New System.Windows.Forms.Label
        Me.txtData = New System.Windows.Forms.TextBox
        Me.txtKolko = New System.Windows.Forms.RichTextBox
        Me.optOkres = New System.Windows.Forms.RadioButton
        Me.optWybrany = New System.Windows.Forms.RadioButton
        Me.cmdOK = New System.Windows.Forms.Button
        Me.fraPrzyciski = New System.Windows.Forms.GroupBox
        Me.fraOrb = New System.Windows.Forms.GroupBox
        Me.lblOrb = New System.Windows.Forms.Label
        Me.lblZakresKonc = New System.Windows.Forms.Label
        Me.lblZakresPocz = New System.Windows.Forms.Label
        Me.vsbOrb = New System.Windows.Forms.VScrollBar
        Me.lblStopien = New System.Windows.Forms.Label
        Me.lblOrb1 = New System.Windows.Forms.Label
        Me.cmdMenu = New System.Windows.Forms.Button
        Me.cmdWybór = New System.Windows.Forms.Button
        Me.cmdNastępny = New System.Windows.Forms.Button
        Me.cmdHoroskop = New System.Windows.Forms.Button
        Me.lblCzas = New System.Windows.Forms.Label
        Me.txtCzas = New System.Windows.Forms.TextBox
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.panKolko = New System.Windows.Forms.Panel
        Me.fraSytuacja.SuspendLayout()
        Me.fraOkres.SuspendLayout()
        Me.fraWspółwładcy.SuspendLayout()
        Me.fraTransakcja.SuspendLayout()
        Me.fraZnaki.SuspendLayout()
        Me.fraAspekty.SuspendLayout()
        Me.fraOpcje.SuspendLayout()
        Me.fraPrzyciski.SuspendLayout()
        Me.fraOrb.SuspendLayout()
        Me.SuspendLayout()
        '
        'fraSytuacja
        '
        Me.fraSytuacja.BackColor = System.Drawing.Color.Transparent
        Me.fraSytuacja.Controls.Add(Me.optŚlub)
        Me.fraSytuacja.Controls.Add(Me.optSąd)
        Me.fraSytuacja.Controls.Add(Me.optDom)
        Me.fraSytuacja.Controls.Add(Me.optAuto)
        Me.fraSytuacja.Controls.Add(Me.optPrzeprowadzka)
        Me.fraSytuacja.Controls.Add(Me.optFirma)
        Me.fraSytuacja.Controls.Add(Me.optOperacja)
        Me.fraSytuacja.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.fraSytuacja.ForeColor = System.Drawing.Color.White
        Me.fraSytuacja.Location = New System.Drawing.Point(12, 6)
        Me.fraSytuacja.Name = "fraSytuacja"
        Me.fraSytuacja.Size = New System.Drawing.Size(287, 180)
        Me.fraSytuacja.TabIndex = 0
        Me.fraSytuacja.TabStop = False
        Me.fraSytuacja.Text = "Wydarzenie "
        '
        'optŚlub
        '
        Me.optŚlub.AutoSize = True
        Me.optŚlub.Checked = True
        Me.optŚlub.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.optŚlub.Location = New System.Drawing.Point(12, 25)
        Me.optŚlub.Name = "optŚlub"
        Me.optŚlub.Size = New System.Drawing.Size(175, 22)
        Me.optŚlub.TabIndex = 0
        Me.optŚlub.TabStop = True
        Me.optŚlub.Text = "Zawarcie małżeństwa"
        Me.optŚlub.UseVisualStyleBackColor = True
        '
        'optSąd
        '
        Me.optSąd.AutoSize = True
        Me.optSąd.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.optSąd.Location = New System.Drawing.Point(12, 46)
        Me.optSąd.Name = "optSąd"
        Me.optSąd.Size = New System.Drawing.Size(139, 22)
        Me.optSąd.TabIndex = 1
        Me.optSąd.Text = "Sprawa sądowa"
        Me.optSąd.UseVisualStyleBackColor = True
        '
        'optDom
        '
        Me.optDom.AutoSize = True
        Me.optDom.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.optDom.Location = New System.Drawing.Point(12, 67)
        Me.optDom.Name = "optDom"
        Me.optDom.Size = New System.Drawing.Size(251, 22)
        Me.optDom.TabIndex = 2
        Me.optDom.Text = "Kupno / sprzedaż nieruchomości"
        Me.optDom.UseVisualStyleBackColor = True
        '
        'optAuto
        '
        Me.optAuto.AutoSize = True
        Me.optAuto.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.optAuto.Location = New System.Drawing.Point(12, 88)
        Me.optAuto.Name = "optAuto"
        Me.optAuto.Size = New System.Drawing.Size(231, 22)
        Me.optAuto.TabIndex = 3
        Me.optAuto.Text = "Kupno / sprzedaż samochodu"
        Me.optAuto.UseVisualStyleBackColor = True
        '
        'optPrzeprowadzka
        '
        Me.optPrzeprowadzka.AutoSize = True
        Me.optPrzeprowadzka.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.optPrzeprowadzka.Location = New System.Drawing.Point(12, 109)
        Me.optPrzeprowadzka.Name = "optPrzeprowadzka"
        Me.optPrzeprowadzka.Size = New System.Drawing.Size(134, 22)
        Me.optPrzeprowadzka.TabIndex = 4
        Me.optPrzeprowadzka.Text = "Przeprowadzka"
        Me.optPrzeprowadzka.UseVisualStyleBackColor = True
        '
        'optFirma
        '
        Me.optFirma.AutoSize = True
        Me.optFirma.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.optFirma.Location = New System.Drawing.Point(12, 130)
        Me.optFirma.Name = "optFirma"
        Me.optFirma.Size = New System.Drawing.Size(262, 22)
        Me.optFirma.TabIndex = 5
        Me.optFirma.Text = "Rozpoczecie działalności gospod."
        Me.optFirma.UseVisualStyleBackColor = True
        '
        'optOperacja
        '
        Me.optOperacja.AutoSize = True
        Me.optOperacja.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.optOperacja.Location = New System.Drawing.Point(12, 151)
        Me.optOperacja.Name = "optOperacja"
        Me.optOperacja.Size = New System.Drawing.Size(244, 22)
        Me.optOperacja.TabIndex = 6
        Me.optOperacja.Text = "Operacja chirurgiczna / kosmet."
        Me.optOperacja.UseVisualStyleBackColor = True
        '
        'fraOkres
        '
        Me.fraOkres.BackColor = System.Drawing.Color.Transparent
        Me.fraOkres.Controls.Add(Me.optMiesiąc)
        Me.fraOkres.Controls.Add(Me.optDni)
        Me.fraOkres.Controls.Add(Me.optDzień)
        Me.fraOkres.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.fraOkres.ForeColor = System.Drawing.Color.White
        Me.fraOkres.Location = New System.Drawing.Point(485, 6)
        Me.fraOkres.Name = "fraOkres"
        Me.fraOkres.Size = New System.Drawing.Size(141, 98)
        Me.fraOkres.TabIndex = 1
        Me.fraOkres.TabStop = False
        Me.fraOkres.Text = "Okres czasu "
        '
        'optMiesiąc
        '
        Me.optMiesiąc.AutoSize = True
        Me.optMiesiąc.Checked = True
        Me.optMiesiąc.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.optMiesiąc.Location = New System.Drawing.Point(9, 67)
        Me.optMiesiąc.Name = "optMiesiąc"
        Me.optMiesiąc.Size = New System.Drawing.Size(81, 22)
        Me.optMiesiąc.TabIndex = 2
        Me.optMiesiąc.TabStop = True
        Me.optMiesiąc.Text = "Miesiąc"
        Me.optMiesiąc.UseVisualStyleBackColor = True
        '
        'optDni
        '
        Me.optDni.AutoSize = True
        Me.optDni.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.optDni.Location = New System.Drawing.Point(9, 46)
        Me.optDni.Name = "optDni"
        Me.optDni.Size = New System.Drawing.Size(78, 22)
        Me.optDni.TabIndex = 1
        Me.optDni.TabStop = True
        Me.optDni.Text = "Tydzień"
        Me.optDni.UseVisualStyleBackColor = True
        '
        'optDzień
        '
        Me.optDzień.AutoSize = True
        Me.optDzień.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.optDzień.Location = New System.Drawing.Point(9, 25)
        Me.optDzień.Name = "optDzień"
        Me.optDzień.Size = New System.Drawing.Size(66, 22)
        Me.optDzień.TabIndex = 0
        Me.optDzień.Text = "Dzień"
        Me.optDzień.UseVisualStyleBackColor = True
        '
        'fraWspółwładcy
        '
        Me.fraWspółwładcy.BackColor = System.Drawing.Color.Transparent
        Me.fraWspółwładcy.Controls.Add(Me.optWłasne)
        Me.fraWspółwładcy.Controls.Add(Me.optPojedyncze)
        Me.fraWspółwładcy.Controls.Add(Me.optPodwójne)
        Me.fraWspółwładcy.Controls.Add(Me.optTradycyjne)
        Me.fraWspółwładcy.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.fraWspółwładcy.ForeColor = System.Drawing.Color.White
        Me.fraWspółwładcy.Location = New System.Drawing.Point(310, 106)
        Me.fraWspółwładcy.Name = "fraWspółwładcy"
        Me.fraWspółwładcy.Size = New System.Drawing.Size(316, 80)
        Me.fraWspółwładcy.TabIndex = 2
        Me.fraWspółwładcy.TabStop = False
        Me.fraWspółwładcy.Text = "Władztwo "
        '
        'optWłasne
        '
        Me.optWłasne.AutoSize = True
        Me.optWłasne.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.optWłasne.Location = New System.Drawing.Point(163, 46)
        Me.optWłasne.Name = "optWłasne"
        Me.optWłasne.Size = New System.Drawing.Size(113, 22)
        Me.optWłasne.TabIndex = 3
        Me.optWłasne.TabStop = True
        Me.optWłasne.Text = "Definiowane"
        Me.optWłasne.UseVisualStyleBackColor = True
        '
        'optPojedyncze
        '
        Me.optPojedyncze.AutoSize = True
        Me.optPojedyncze.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.optPojedyncze.Location = New System.Drawing.Point(12, 46)
        Me.optPojedyncze.Name = "optPojedyncze"
        Me.optPojedyncze.Size = New System.Drawing.Size(109, 22)
        Me.optPojedyncze.TabIndex = 2
        Me.optPojedyncze.TabStop = True
        Me.optPojedyncze.Text = "Ceres i Eris"
        Me.optPojedyncze.UseVisualStyleBackColor = True
        '
        'optPodwójne
        '
        Me.optPodwójne.AutoSize = True
        Me.optPodwójne.Checked = True
        Me.optPodwójne.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.optPodwójne.Location = New System.Drawing.Point(163, 25)
        Me.optPodwójne.Name = "optPodwójne"
        Me.optPodwójne.Size = New System.Drawing.Size(133, 22)
        Me.optPodwójne.TabIndex = 1
        Me.optPodwójne.TabStop = True
        Me.optPodwójne.Text = "Urana - Plutona"
        Me.optPodwójne.UseVisualStyleBackColor = True
        '
        'optTradycyjne
        '
        Me.optTradycyjne.AutoSize = True
        Me.optTradycyjne.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.optTradycyjne.Location = New System.Drawing.Point(13, 25)
        Me.optTradycyjne.Name = "optTradycyjne"
        Me.optTradycyjne.Size = New System.Drawing.Size(99, 22)
        Me.optTradycyjne.TabIndex = 0
        Me.optTradycyjne.TabStop = True
        Me.optTradycyjne.Text = "Tradycyjne"
        Me.optTradycyjne.UseVisualStyleBackColor = True
        '
        'fraTransakcja
        '
        Me.fraTransakcja.BackColor = System.Drawing.Color.Transparent
        Me.fraTransakcja.Controls.Add(Me.optSprzedaż)
        Me.fraTransakcja.Controls.Add(Me.optKupno)
        Me.fraTransakcja.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.fraTransakcja.ForeColor = System.Drawing.Color.White
        Me.fraTransakcja.Location = New System.Drawing.Point(345, 188)
        Me.fraTransakcja.Name = "fraTransakcja"
        Me.fraTransakcja.Size = New System.Drawing.Size(281, 54)
        Me.fraTransakcja.TabIndex = 3
        Me.fraTransakcja.TabStop = False
        Me.fraTransakcja.Text = "Transakcja"
        '
        'optSprzedaż
        '
        Me.optSprzedaż.AutoSize = True
        Me.optSprzedaż.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.optSprzedaż.Location = New System.Drawing.Point(149, 25)
        Me.optSprzedaż.Name = "optSprzedaż"
        Me.optSprzedaż.Size = New System.Drawing.Size(92, 22)
        Me.optSprzedaż.TabIndex = 1
        Me.optSprzedaż.TabStop = True
        Me.optSprzedaż.Text = "Sprzedaż"
        Me.optSprzedaż.UseVisualStyleBackColor = True
        '
        'optKupno
        '
        Me.optKupno.AutoSize = True
        Me.optKupno.Checked = True
        Me.optKupno.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.optKupno.Location = New System.Drawing.Point(12, 25)
        Me.optKupno.Name = "optKupno"
        Me.optKupno.Size = New System.Drawing.Size(71, 22)
        Me.optKupno.TabIndex = 0
        Me.optKupno.TabStop = True
        Me.optKupno.Text = "Kupno"
        Me.optKupno.UseVisualStyleBackColor = True
        '
        'fraZnaki
        '
        Me.fraZnaki.BackColor = System.Drawing.Color.Transparent
        Me.fraZnaki.Controls.Add(Me.optRyby)
        Me.fraZnaki.Controls.Add(Me.optWodnik)
        Me.fraZnaki.Controls.Add(Me.optKoziorożec)
        Me.fraZnaki.Controls.Add(Me.optStrzelec)
        Me.fraZnaki.Controls.Add(Me.optSkorpion)
        Me.fraZnaki.Controls.Add(Me.optWaga)
        Me.fraZnaki.Controls.Add(Me.optPanna)
        Me.fraZnaki.Controls.Add(Me.optLew)
        Me.fraZnaki.Controls.Add(Me.optRak)
        Me.fraZnaki.Controls.Add(Me.optBliźnięta)
        Me.fraZnaki.Controls.Add(Me.optByk)
        Me.fraZnaki.Controls.Add(Me.optBaran)
        Me.fraZnaki.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.fraZnaki.ForeColor = System.Drawing.Color.White
        Me.fraZnaki.Location = New System.Drawing.Point(12, 188)
        Me.fraZnaki.Name = "fraZnaki"
        Me.fraZnaki.Size = New System.Drawing.Size(320, 116)
        Me.fraZnaki.TabIndex = 4
        Me.fraZnaki.TabStop = False
        Me.fraZnaki.Text = "Księżyc w znaku Zodiaku"
        '
        'optRyby
        '
        Me.optRyby.AutoSize = True
        Me.optRyby.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.optRyby.Location = New System.Drawing.Point(210, 88)
        Me.optRyby.Name = "optRyby"
        Me.optRyby.Size = New System.Drawing.Size(64, 22)
        Me.optRyby.TabIndex = 11
        Me.optRyby.TabStop = True
        Me.optRyby.Text = " Ryby"
        Me.optRyby.UseVisualStyleBackColor = True
        '
        'optWodnik
        '
        Me.optWodnik.AutoSize = True
        Me.optWodnik.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.optWodnik.Location = New System.Drawing.Point(210, 67)
        Me.optWodnik.Name = "optWodnik"
        Me.optWodnik.Size = New System.Drawing.Size(83, 22)
        Me.optWodnik.TabIndex = 10
        Me.optWodnik.TabStop = True
        Me.optWodnik.Text = " Wodnik"
        Me.optWodnik.UseVisualStyleBackColor = True
        '
        'optKoziorożec
        '
        Me.optKoziorożec.AutoSize = True
        Me.optKoziorożec.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.optKoziorożec.Location = New System.Drawing.Point(210, 46)
        Me.optKoziorożec.Name = "optKoziorożec"
        Me.optKoziorożec.Size = New System.Drawing.Size(108, 22)
        Me.optKoziorożec.TabIndex = 9
        Me.optKoziorożec.TabStop = True
        Me.optKoziorożec.Text = " Koziorożec"
        Me.optKoziorożec.UseVisualStyleBackColor = True
        '
        'optStrzelec
        '
        Me.optStrzelec.AutoSize = True
        Me.optStrzelec.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.optStrzelec.Location = New System.Drawing.Point(210, 25)
        Me.optStrzelec.Name = "optStrzelec"
        Me.optStrzelec.Size = New System.Drawing.Size(86, 22)
        Me.optStrzelec.TabIndex = 8
        Me.optStrzelec.TabStop = True
        Me.optStrzelec.Text = " Strzelec"
        Me.optStrzelec.UseVisualStyleBackColor = True
        '
        'optSkorpion
        '
        Me.optSkorpion.AutoSize = True
        Me.optSkorpion.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.optSkorpion.Location = New System.Drawing.Point(111, 88)
        Me.optSkorpion.Name = "optSkorpion"
        Me.optSkorpion.Size = New System.Drawing.Size(93, 22)
        Me.optSkorpion.TabIndex = 7
        Me.optSkorpion.TabStop = True
        Me.optSkorpion.Text = " Skorpion"
        Me.optSkorpion.UseVisualStyleBackColor = True
        '
        'optWaga
        '
        Me.optWaga.AutoSize = True
        Me.optWaga.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.optWaga.Location = New System.Drawing.Point(111, 67)
        Me.optWaga.Name = "optWaga"
        Me.optWaga.Size = New System.Drawing.Size(71, 22)
        Me.optWaga.TabIndex = 6
        Me.optWaga.TabStop = True
        Me.optWaga.Text = " Waga"
        Me.optWaga.UseVisualStyleBackColor = True
        '
        'optPanna
        '
        Me.optPanna.AutoSize = True
        Me.optPanna.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.optPanna.Location = New System.Drawing.Point(111, 46)
        Me.optPanna.Name = "optPanna"
        Me.optPanna.Size = New System.Drawing.Size(75, 22)
        Me.optPanna.TabIndex = 5
        Me.optPanna.TabStop = True
        Me.optPanna.Text = " Panna"
        Me.optPanna.UseVisualStyleBackColor = True
        '
        'optLew
        '
        Me.optLew.AutoSize = True
        Me.optLew.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.optLew.Location = New System.Drawing.Point(111, 25)
        Me.optLew.Name = "optLew"
        Me.optLew.Size = New System.Drawing.Size(59, 22)
        Me.optLew.TabIndex = 4
        Me.optLew.TabStop = True
        Me.optLew.Text = " Lew"
        Me.optLew.UseVisualStyleBackColor = True
        '
        'optRak
        '
        Me.optRak.AutoSize = True
        Me.optRak.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.optRak.Location = New System.Drawing.Point(12, 88)
        Me.optRak.Name = "optRak"
        Me.optRak.Size = New System.Drawing.Size(58, 22)
        Me.optRak.TabIndex = 3
        Me.optRak.TabStop = True
        Me.optRak.Text = " Rak"
        Me.optRak.UseVisualStyleBackColor = True
        '
        'optBliźnięta
        '
        Me.optBliźnięta.AutoSize = True
        Me.optBliźnięta.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.optBliźnięta.Location = New System.Drawing.Point(12, 67)
        Me.optBliźnięta.Name = "optBliźnięta"
        Me.optBliźnięta.Size = New System.Drawing.Size(89, 22)
        Me.optBliźnięta.TabIndex = 2
        Me.optBliźnięta.TabStop = True
        Me.optBliźnięta.Text = " Bliźnięta"
        Me.optBliźnięta.UseVisualStyleBackColor = True
        '
        'optByk
        '
        Me.optByk.AutoSize = True
        Me.optByk.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.optByk.Location = New System.Drawing.Point(12, 46)
        Me.optByk.Name = "optByk"
        Me.optByk.Size = New System.Drawing.Size(56, 22)
        Me.optByk.TabIndex = 1
        Me.optByk.TabStop = True
        Me.optByk.Text = " Byk"
        Me.optByk.UseVisualStyleBackColor = True
        '
        'optBaran
        '
        Me.optBaran.AutoSize = True
        Me.optBaran.Checked = True
        Me.optBaran.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.optBaran.Location = New System.Drawing.Point(12, 25)
        Me.optBaran.Name = "optBaran"
        Me.optBaran.Size = New System.Drawing.Size(72, 22)
        Me.optBaran.TabIndex = 0
        Me.optBaran.TabStop = True
        Me.optBaran.Text = " Baran"
        Me.optBaran.UseVisualStyleBackColor = True
        '
        'fraAspekty
        '
        Me.fraAspekty.BackColor = System.Drawing.Color.Transparent
        Me.fraAspekty.Controls.Add(Me.optKątowe)
        Me.fraAspekty.Controls.Add(Me.optAplikacyjne)
        Me.fraAspekty.Controls.Add(Me.optZnakowe)
        Me.fraAspekty.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.fraAspekty.ForeColor = System.Drawing.Color.White
        Me.fraAspekty.Location = New System.Drawing.Point(345, 248)
        Me.fraAspekty.Name = "fraAspekty"
        Me.fraAspekty.Size = New System.Drawing.Size(281, 54)
        Me.fraAspekty.TabIndex = 5
        Me.fraAspekty.TabStop = False
        Me.fraAspekty.Text = "Aspekty"
        '
        'optKątowe
        '
        Me.optKątowe.AutoSize = True
        Me.optKątowe.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.optKątowe.Location = New System.Drawing.Point(202, 25)
        Me.optKątowe.Name = "optKątowe"
        Me.optKątowe.Size = New System.Drawing.Size(79, 22)
        Me.optKątowe.TabIndex = 2
        Me.optKątowe.Text = "Kątowe"
        Me.optKątowe.UseVisualStyleBackColor = True
        '
        'optAplikacyjne
        '
        Me.optAplikacyjne.AutoSize = True
        Me.optAplikacyjne.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.optAplikacyjne.Location = New System.Drawing.Point(103, 25)
        Me.optAplikacyjne.Name = "optAplikacyjne"
        Me.optAplikacyjne.Size = New System.Drawing.Size(102, 22)
        Me.optAplikacyjne.TabIndex = 1
        Me.optAplikacyjne.TabStop = True
        Me.optAplikacyjne.Text = "Znak-aplik."
        Me.optAplikacyjne.UseVisualStyleBackColor = True
        '
        'optZnakowe
        '
        Me.optZnakowe.AutoSize = True
        Me.optZnakowe.Checked = True
        Me.optZnakowe.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.optZnakowe.Location = New System.Drawing.Point(12, 25)
        Me.optZnakowe.Name = "optZnakowe"
        Me.optZnakowe.Size = New System.Drawing.Size(89, 22)
        Me.optZnakowe.TabIndex = 0
        Me.optZnakowe.TabStop = True
        Me.optZnakowe.Text = "Znakowe"
        Me.optZnakowe.UseVisualStyleBackColor = True
        '
        'fraOpcje
        '
        Me.fraOpcje.BackColor = System.Drawing.Color.Transparent
        Me.fraOpcje.Controls.Add(Me.cmdOdznacz)
        Me.fraOpcje.Controls.Add(Me.cmdZaznaczenia)
        Me.fraOpcje.Controls.Add(Me.cmdZaznacz)
        Me.fraOpcje.Controls.Add(Me.chk11)
        Me.fraOpcje.Controls.Add(Me.chk10)
        Me.fraOpcje.Controls.Add(Me.chk9)
        Me.fraOpcje.Controls.Add(Me.chk8)
        Me.fraOpcje.Controls.Add(Me.chk7)
        Me.fraOpcje.Controls.Add(Me.chk6)
        Me.fraOpcje.Controls.Add(Me.chk5)
        Me.fraOpcje.Controls.Add(Me.chk4)
        Me.fraOpcje.Controls.Add(Me.chk3)
        Me.fraOpcje.Controls.Add(Me.chk2)
        Me.fraOpcje.Controls.Add(Me.chk1)
        Me.fraOpcje.Controls.Add(Me.chk0)
        Me.fraOpcje.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.fraOpcje.ForeColor = System.Drawing.Color.White
        Me.fraOpcje.Location = New System.Drawing.Point(14, 308)
        Me.fraOpcje.Name = "fraOpcje"
        Me.fraOpcje.Size = New System.Drawing.Size(963, 160)
        Me.fraOpcje.TabIndex = 6
        Me.fraOpcje.TabStop = False
        Me.fraOpcje.Text = "Elementy analizy"
        '
        'cmdOdznacz
        '
        Me.cmdOdznacz.BackColor = System.Drawing.SystemColors.Control
        Me.cmdOdznacz.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdOdznacz.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cmdOdznacz.ForeColor = System.Drawing.Color.Black
        Me.cmdOdznacz.Location = New System.Drawing.Point(178, 122)
        Me.cmdOdznacz.Name = "cmdOdznacz"
        Me.cmdOdznacz.Size = New System.Drawing.Size(160, 27)
        Me.cmdOdznacz.TabIndex = 23
        Me.cmdOdznacz.Text = "Odznacz wszystkie"
        Me.cmdOdznacz.UseVisualStyleBackColor = False
        '
        'cmdZaznaczenia
        '
        Me.cmdZaznaczenia.BackColor = System.Drawing.SystemColors.Control
        Me.cmdZaznaczenia.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdZaznaczenia.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cmdZaznaczenia.ForeColor = System.Drawing.Color.Black
        Me.cmdZaznaczenia.Location = New System.Drawing.Point(12, 122)
        Me.cmdZaznaczenia.Name = "cmdZaznaczenia"
        Me.cmdZaznaczenia.Size = New System.Drawing.Size(160, 27)
        Me.cmdZaznaczenia.TabIndex = 26
        Me.cmdZaznaczenia.Text = "Ostatnie zaznaczenia"
        Me.cmdZaznaczenia.UseVisualStyleBackColor = False
        '
        'cmdZaznacz
        '
        Me.cmdZaznacz.BackColor = System.Drawing.SystemColors.Control
        Me.cmdZaznacz.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdZaznacz.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cmdZaznacz.ForeColor = System.Drawing.Color.Black
        Me.cmdZaznacz.Location = New System.Drawing.Point(344, 122)
        Me.cmdZaznacz.Name = "cmdZaznacz"
        Me.cmdZaznacz.Size = New System.Drawing.Size(160, 27)
        Me.cmdZaznacz.TabIndex = 22
        Me.cmdZaznacz.Text = "Zaznacz wszystkie"
        Me.cmdZaznacz.UseVisualStyleBackColor = False
        '
        'chk11
        '
        Me.chk11.AutoSize = True
        Me.chk11.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.chk11.Location = New System.Drawing.Point(712, 94)
        Me.chk11.Name = "chk11"
        Me.chk11.Size = New System.Drawing.Size(190, 22)
        Me.chk11.TabIndex = 11
        Me.chk11.Text = "Inne aspekty planetarne"
        Me.chk11.UseVisualStyleBackColor = True
        '
        'chk10
        '
        Me.chk10.AutoSize = True
        Me.chk10.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.chk10.Location = New System.Drawing.Point(712, 71)
        Me.chk10.Name = "chk10"
        Me.chk10.Size = New System.Drawing.Size(202, 22)
        Me.chk10.TabIndex = 10
        Me.chk10.Text = "Aspekty władców domów"
        Me.chk10.UseVisualStyleBackColor = True
        '
        'chk9
        '
        Me.chk9.AutoSize = True
        Me.chk9.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.chk9.Location = New System.Drawing.Point(712, 48)
        Me.chk9.Name = "chk9"
        Me.chk9.Size = New System.Drawing.Size(221, 22)
        Me.chk9.TabIndex = 9
        Me.chk9.Text = "Planety w domach kątowych"
        Me.chk9.UseVisualStyleBackColor = True
        '
        'chk8
        '
        Me.chk8.AutoSize = True
        Me.chk8.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.chk8.Location = New System.Drawing.Point(712, 25)
        Me.chk8.Name = "chk8"
        Me.chk8.Size = New System.Drawing.Size(191, 22)
        Me.chk8.TabIndex = 8
        Me.chk8.Text = "Planety nad horyzontem"
        Me.chk8.UseVisualStyleBackColor = True
        '
        'chk7
        '
        Me.chk7.AutoSize = True
        Me.chk7.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.chk7.Location = New System.Drawing.Point(362, 94)
        Me.chk7.Name = "chk7"
        Me.chk7.Size = New System.Drawing.Size(269, 22)
        Me.chk7.TabIndex = 7
        Me.chk7.Text = "Jakości zodiakalne Księzyca / Asc."
        Me.chk7.UseVisualStyleBackColor = True
        '
        'chk6
        '
        Me.chk6.AutoSize = True
        Me.chk6.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.chk6.Location = New System.Drawing.Point(362, 71)
        Me.chk6.Name = "chk6"
        Me.chk6.Size = New System.Drawing.Size(172, 22)
        Me.chk6.TabIndex = 6
        Me.chk6.Text = "Retrogradacja planet"
        Me.chk6.UseVisualStyleBackColor = True
        '
        'chk5
        '
        Me.chk5.AutoSize = True
        Me.chk5.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.chk5.Location = New System.Drawing.Point(362, 48)
        Me.chk5.Name = "chk5"
        Me.chk5.Size = New System.Drawing.Size(229, 22)
        Me.chk5.TabIndex = 5
        Me.chk5.Text = "Negatywne aspekty Księżyca"
        Me.chk5.UseVisualStyleBackColor = True
        '
        'chk4
        '
        Me.chk4.AutoSize = True
        Me.chk4.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.chk4.Location = New System.Drawing.Point(362, 25)
        Me.chk4.Name = "chk4"
        Me.chk4.Size = New System.Drawing.Size(237, 22)
        Me.chk4.TabIndex = 4
        Me.chk4.Text = "Osłabiony zodiakalnie Księżyc"
        Me.chk4.UseVisualStyleBackColor = True
        '
        'chk3
        '
        Me.chk3.AutoSize = True
        Me.chk3.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.chk3.Location = New System.Drawing.Point(12, 94)
        Me.chk3.Name = "chk3"
        Me.chk3.Size = New System.Drawing.Size(227, 22)
        Me.chk3.TabIndex = 3
        Me.chk3.Text = "Zaćmienie Słońca / Księżyca"
        Me.chk3.UseVisualStyleBackColor = True
        '
        'chk2
        '
        Me.chk2.AutoSize = True
        Me.chk2.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.chk2.Location = New System.Drawing.Point(12, 71)
        Me.chk2.Name = "chk2"
        Me.chk2.Size = New System.Drawing.Size(214, 22)
        Me.chk2.TabIndex = 2
        Me.chk2.Text = "Koniunkcja po nowiu / pełni"
        Me.chk2.UseVisualStyleBackColor = True
        '
        'chk1
        '
        Me.chk1.AutoSize = True
        Me.chk1.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.chk1.Location = New System.Drawing.Point(12, 48)
        Me.chk1.Name = "chk1"
        Me.chk1.Size = New System.Drawing.Size(185, 22)
        Me.chk1.TabIndex = 1
        Me.chk1.Text = "Faza wzrostu Księżyca"
        Me.chk1.UseVisualStyleBackColor = True
        '
        'chk0
        '
        Me.chk0.AutoSize = True
        Me.chk0.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.chk0.Location = New System.Drawing.Point(12, 25)
        Me.chk0.Name = "chk0"
        Me.chk0.Size = New System.Drawing.Size(173, 22)
        Me.chk0.TabIndex = 0
        Me.chk0.Text = "Bieg jałowy Księzyca"
        Me.chk0.UseVisualStyleBackColor = True
        '
        'txtAnaliza
        '
        Me.txtAnaliza.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtAnaliza.Location = New System.Drawing.Point(12, 512)
        Me.txtAnaliza.Name = "txtAnaliza"
        Me.txtAnaliza.Size = New System.Drawing.Size(788, 143)
        Me.txtAnaliza.TabIndex = 7
        Me.txtAnaliza.Text = ""
        '
        'lblKomentarz
        '
        Me.lblKomentarz.AutoSize = True
        Me.lblKomentarz.BackColor = System.Drawing.Color.Transparent
        Me.lblKomentarz.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblKomentarz.ForeColor = System.Drawing.Color.White
        Me.lblKomentarz.Location = New System.Drawing.Point(13, 482)
        Me.lblKomentarz.Name = "lblKomentarz"
        Me.lblKomentarz.Size = New System.Drawing.Size(240, 22)
        Me.lblKomentarz.TabIndex = 8
        Me.lblKomentarz.Text = "Skrócona analiza elekcyjna:"
        '
        'txtData
        '
        Me.txtData.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtData.Location = New System.Drawing.Point(709, 12)
        Me.txtData.Name = "txtData"
        Me.txtData.Size = New System.Drawing.Size(269, 22)
        Me.txtData.TabIndex = 9
        Me.txtData.Text = "Pełna analiza elekcyjna:"
        Me.txtData.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtKolko
        '
        Me.txtKolko.BackColor = System.Drawing.Color.White
        Me.txtKolko.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtKolko.Location = New System.Drawing.Point(708, 33)
        Me.txtKolko.Name = "txtKolko"
        Me.txtKolko.Size = New System.Drawing.Size(269, 269)
        Me.txtKolko.TabIndex = 10
        Me.txtKolko.Text = ""
        '
        'optOkres
        '
        Me.optOkres.BackColor = System.Drawing.Color.Transparent
        Me.optOkres.Checked = True
        Me.optOkres.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.optOkres.ForeColor = System.Drawing.Color.White
        Me.optOkres.Location = New System.Drawing.Point(12, 25)
        Me.optOkres.Name = "optOkres"
        Me.optOkres.Size = New System.Drawing.Size(140, 22)
        Me.optOkres.TabIndex = 11
        Me.optOkres.TabStop = True
        Me.optOkres.Text = "Wybrany Okres"
        Me.optOkres.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.optOkres.UseVisualStyleBackColor = True
        '
        'optWybrany
        '
        Me.optWybrany.BackColor = System.Drawing.Color.Transparent
        Me.optWybrany.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.optWybrany.ForeColor = System.Drawing.Color.White
        Me.optWybrany.Location = New System.Drawing.Point(13, 48)
        Me.optWybrany.Name = "optWybrany"
        Me.optWybrany.Size = New System.Drawing.Size(149, 40)
        Me.optWybrany.TabIndex = 12
        Me.optWybrany.Text = "Wybrana Data i Czas"
        Me.optWybrany.UseVisualStyleBackColor = False
        '
        'cmdOK
        '
        Me.cmdOK.BackColor = System.Drawing.SystemColors.Control
        Me.cmdOK.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdOK.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cmdOK.ForeColor = System.Drawing.Color.Black
        Me.cmdOK.Location = New System.Drawing.Point(809, 478)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(170, 32)
        Me.cmdOK.TabIndex = 13
        Me.cmdOK.Text = "Wybór daty"
        Me.cmdOK.UseVisualStyleBackColor = False
        '
        'fraPrzyciski
        '
        Me.fraPrzyciski.BackColor = System.Drawing.Color.Transparent
        Me.fraPrzyciski.Controls.Add(Me.optOkres)
        Me.fraPrzyciski.Controls.Add(Me.optWybrany)
        Me.fraPrzyciski.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.fraPrzyciski.ForeColor = System.Drawing.Color.White
        Me.fraPrzyciski.Location = New System.Drawing.Point(310, 6)
        Me.fraPrzyciski.Name = "fraPrzyciski"
        Me.fraPrzyciski.Size = New System.Drawing.Size(165, 98)
        Me.fraPrzyciski.TabIndex = 14
        Me.fraPrzyciski.TabStop = False
        Me.fraPrzyciski.Text = "Analiza czasowa"
        '
        'fraOrb
        '
        Me.fraOrb.BackColor = System.Drawing.Color.Transparent
        Me.fraOrb.Controls.Add(Me.lblOrb)
        Me.fraOrb.Controls.Add(Me.lblZakresKonc)
        Me.fraOrb.Controls.Add(Me.lblZakresPocz)
        Me.fraOrb.Controls.Add(Me.vsbOrb)
        Me.fraOrb.Controls.Add(Me.lblStopien)
        Me.fraOrb.Controls.Add(Me.lblOrb1)
        Me.fraOrb.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.fraOrb.ForeColor = System.Drawing.Color.White
        Me.fraOrb.Location = New System.Drawing.Point(638, 6)
        Me.fraOrb.Name = "fraOrb"
        Me.fraOrb.Size = New System.Drawing.Size(56, 296)
        Me.fraOrb.TabIndex = 15
        Me.fraOrb.TabStop = False
        Me.fraOrb.Text = "Orb"
        '
        'lblOrb
        '
        Me.lblOrb.BackColor = System.Drawing.Color.Transparent
        Me.lblOrb.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblOrb.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblOrb.ForeColor = System.Drawing.Color.White
        Me.lblOrb.Location = New System.Drawing.Point(16, 252)
        Me.lblOrb.Name = "lblOrb"
        Me.lblOrb.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblOrb.Size = New System.Drawing.Size(16, 18)
        Me.lblOrb.TabIndex = 128
        Me.lblOrb.Text = "2"
        '
        'lblZakresKonc
        '
        Me.lblZakresKonc.BackColor = System.Drawing.Color.Transparent
        Me.lblZakresKonc.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblZakresKonc.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblZakresKonc.ForeColor = System.Drawing.Color.White
        Me.lblZakresKonc.Location = New System.Drawing.Point(16, 196)
        Me.lblZakresKonc.Name = "lblZakresKonc"
        Me.lblZakresKonc.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblZakresKonc.Size = New System.Drawing.Size(33, 20)
        Me.lblZakresKonc.TabIndex = 125
        Me.lblZakresKonc.Text = "5°"
        '
        'lblZakresPocz
        '
        Me.lblZakresPocz.BackColor = System.Drawing.Color.Transparent
        Me.lblZakresPocz.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblZakresPocz.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblZakresPocz.ForeColor = System.Drawing.Color.White
        Me.lblZakresPocz.Location = New System.Drawing.Point(16, 26)
        Me.lblZakresPocz.Name = "lblZakresPocz"
        Me.lblZakresPocz.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblZakresPocz.Size = New System.Drawing.Size(33, 20)
        Me.lblZakresPocz.TabIndex = 124
        Me.lblZakresPocz.Text = "1°"
        '
        'vsbOrb
        '
        Me.vsbOrb.LargeChange = 1
        Me.vsbOrb.Location = New System.Drawing.Point(18, 56)
        Me.vsbOrb.Maximum = 5
        Me.vsbOrb.Minimum = 1
        Me.vsbOrb.Name = "vsbOrb"
        Me.vsbOrb.Size = New System.Drawing.Size(21, 132)
        Me.vsbOrb.TabIndex = 0
        Me.vsbOrb.Value = 2
        '
        'lblStopien
        '
        Me.lblStopien.BackColor = System.Drawing.Color.Transparent
        Me.lblStopien.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblStopien.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblStopien.ForeColor = System.Drawing.Color.White
        Me.lblStopien.ImageAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.lblStopien.Location = New System.Drawing.Point(33, 251)
        Me.lblStopien.Name = "lblStopien"
        Me.lblStopien.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblStopien.Size = New System.Drawing.Size(12, 12)
        Me.lblStopien.TabIndex = 126
        Me.lblStopien.Text = "°"
        '
        'lblOrb1
        '
        Me.lblOrb1.BackColor = System.Drawing.Color.Transparent
        Me.lblOrb1.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblOrb1.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblOrb1.ForeColor = System.Drawing.Color.White
        Me.lblOrb1.Location = New System.Drawing.Point(6, 230)
        Me.lblOrb1.Name = "lblOrb1"
        Me.lblOrb1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblOrb1.Size = New System.Drawing.Size(47, 26)
        Me.lblOrb1.TabIndex = 127
        Me.lblOrb1.Text = "Orb:"
        '
        'cmdMenu
        '
        Me.cmdMenu.BackColor = System.Drawing.SystemColors.Control
        Me.cmdMenu.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdMenu.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cmdMenu.ForeColor = System.Drawing.Color.Black
        Me.cmdMenu.Location = New System.Drawing.Point(809, 622)
        Me.cmdMenu.Name = "cmdMenu"
        Me.cmdMenu.Size = New System.Drawing.Size(170, 32)
        Me.cmdMenu.TabIndex = 16
        Me.cmdMenu.Text = "Zamknij"
        Me.cmdMenu.UseVisualStyleBackColor = False
        '
        'cmdWybór
        '
        Me.cmdWybór.BackColor = System.Drawing.SystemColors.Control
        Me.cmdWybór.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdWybór.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cmdWybór.ForeColor = System.Drawing.Color.Black
        Me.cmdWybór.Location = New System.Drawing.Point(809, 586)
        Me.cmdWybór.Name = "cmdWybór"
        Me.cmdWybór.Size = New System.Drawing.Size(170, 32)
        Me.cmdWybór.TabIndex = 17
        Me.cmdWybór.Text = "Wybierz optimum"
        Me.cmdWybór.UseVisualStyleBackColor = False
        '
        'cmdNastępny
        '
        Me.cmdNastępny.BackColor = System.Drawing.SystemColors.Control
        Me.cmdNastępny.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdNastępny.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cmdNastępny.ForeColor = System.Drawing.Color.Black
        Me.cmdNastępny.Location = New System.Drawing.Point(809, 550)
        Me.cmdNastępny.Name = "cmdNastępny"
        Me.cmdNastępny.Size = New System.Drawing.Size(170, 32)
        Me.cmdNastępny.TabIndex = 18
        Me.cmdNastępny.Text = "Następny miesiąc"
        Me.cmdNastępny.UseVisualStyleBackColor = False
        '
        'cmdHoroskop
        '
        Me.cmdHoroskop.BackColor = System.Drawing.SystemColors.Control
        Me.cmdHoroskop.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdHoroskop.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cmdHoroskop.ForeColor = System.Drawing.Color.Black
        Me.cmdHoroskop.Location = New System.Drawing.Point(809, 514)
        Me.cmdHoroskop.Name = "cmdHoroskop"
        Me.cmdHoroskop.Size = New System.Drawing.Size(170, 32)
        Me.cmdHoroskop.TabIndex = 19
        Me.cmdHoroskop.Text = "Analiza elekcyjna"
        Me.cmdHoroskop.UseVisualStyleBackColor = False
        '
        'lblCzas
        '
        Me.lblCzas.AutoSize = True
        Me.lblCzas.BackColor = System.Drawing.Color.Transparent
        Me.lblCzas.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblCzas.ForeColor = System.Drawing.Color.White
        Me.lblCzas.Location = New System.Drawing.Point(497, 482)
        Me.lblCzas.Name = "lblCzas"
        Me.lblCzas.Size = New System.Drawing.Size(141, 22)
        Me.lblCzas.TabIndex = 20
        Me.lblCzas.Text = "dogodny okres:"
        '
        'txtCzas
        '
        Me.txtCzas.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtCzas.Location = New System.Drawing.Point(644, 478)
        Me.txtCzas.Name = "txtCzas"
        Me.txtCzas.Size = New System.Drawing.Size(156, 29)
        Me.txtCzas.TabIndex = 21
        Me.txtCzas.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'ToolTip1
        '
        Me.ToolTip1.BackColor = System.Drawing.Color.LightSkyBlue
        '
        'panKolko
        '
        Me.panKolko.BackColor = System.Drawing.Color.White
        Me.panKolko.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.panKolko.Location = New System.Drawing.Point(708, 33)
        Me.panKolko.Name = "panKolko"
        Me.panKolko.Size = New System.Drawing.Size(269, 269)
        Me.panKolko.TabIndex = 25
        '
        'frmElekcja
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.BackgroundImage = My.Resources.Resources.niebo
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(990, 667)
        Me.Controls.Add(Me.fraZnaki)
        Me.Controls.Add(Me.fraPrzyciski)
        Me.Controls.Add(Me.fraWspółwładcy)
        Me.Controls.Add(Me.fraAspekty)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.txtCzas)
        Me.Controls.Add(Me.lblCzas)
        Me.Controls.Add(Me.cmdHoroskop)
        Me.Controls.Add(Me.cmdNastępny)
        Me.Controls.Add(Me.cmdWybór)
        Me.Controls.Add(Me.cmdMenu)
        Me.Controls.Add(Me.fraOrb)
        Me.Controls.Add(Me.lblKomentarz)
        Me.Controls.Add(Me.txtAnaliza)
        Me.Controls.Add(Me.fraOpcje)
        Me.Controls.Add(Me.fraTransakcja)
        Me.Controls.Add(Me.fraOkres)
        Me.Controls.Add(Me.fraSytuacja)
        Me.Controls.Add(Me.txtData)
        Me.Controls.Add(Me.panKolko)
        Me.Controls.Add(Me.txtKolko)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmElekcja"
        Me.Text = "Elekcja"
        Me.fraSytuacja.ResumeLayout(False)
        Me.fraSytuacja.PerformLayout()
        Me.fraOkres.ResumeLayout(False)
        Me.fraOkres.PerformLayout()
        Me.fraWspółwładcy.ResumeLayout(False)
        Me.fraWspółwładcy.PerformLayout()
        Me.fraTransakcja.ResumeLayout(False)
        Me.fraTransakcja.PerformLayout()
        Me.fraZnaki.ResumeLayout(False)
        Me.fraZnaki.PerformLayout()
        Me.fraAspekty.ResumeLayout(False)
        Me.fraAspekty.PerformLayout()
        Me.fraOpcje.ResumeLayout(False)
        Me.fraOpcje.PerformLayout()
        Me.fraPrzyciski.ResumeLayout(False)
        Me.fraOrb.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
