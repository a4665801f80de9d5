<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmUstawienia
    Inherits System.Windows.Forms.Form

    Friend WithEvents lblHoroskop As System.Windows.Forms.Label
    Friend WithEvents lblObliczenia As System.Windows.Forms.Label
    Friend WithEvents panObliczenia As System.Windows.Forms.Panel
    Friend WithEvents lblFormularze As System.Windows.Forms.Label
    Friend WithEvents panForma As System.Windows.Forms.Panel
    Friend WithEvents fraDomy As System.Windows.Forms.GroupBox
    Friend WithEvents optPlacidus As System.Windows.Forms.RadioButton
    Friend WithEvents optKoch As System.Windows.Forms.RadioButton
    Friend WithEvents optRegiomontanus As System.Windows.Forms.RadioButton
    Friend WithEvents optPorfiriusz As System.Windows.Forms.RadioButton
    Friend WithEvents optCampanus As System.Windows.Forms.RadioButton
    Friend WithEvents optTopocentryczne As System.Windows.Forms.RadioButton
    Friend WithEvents optOdAsc As System.Windows.Forms.RadioButton
    Friend WithEvents optOdMC As System.Windows.Forms.RadioButton
    Friend WithEvents fraStopnie As System.Windows.Forms.GroupBox
    Friend WithEvents optMyszLeon As System.Windows.Forms.RadioButton
    Friend WithEvents optMyszSabian As System.Windows.Forms.RadioButton
    Friend WithEvents optMyszNie As System.Windows.Forms.RadioButton
    Friend WithEvents chkDomyTran As System.Windows.Forms.CheckBox
    Friend WithEvents chkLinieAsp As System.Windows.Forms.CheckBox
    Friend WithEvents chkWycinanie As System.Windows.Forms.CheckBox
    Friend WithEvents picObiekty As System.Windows.Forms.PictureBox
    Friend WithEvents cmdZakres As System.Windows.Forms.Button
    Friend WithEvents fraZodiak As System.Windows.Forms.GroupBox
    Friend WithEvents optTropikalny As System.Windows.Forms.RadioButton
    Friend WithEvents optSyderyczny As System.Windows.Forms.RadioButton
    Friend WithEvents fraWezel As System.Windows.Forms.GroupBox
    Friend WithEvents optWezełSredni As System.Windows.Forms.RadioButton
    Friend WithEvents optWezełPrawdziwy As System.Windows.Forms.RadioButton
    Friend WithEvents fraTermy As System.Windows.Forms.GroupBox
    Friend WithEvents optEgipskie As System.Windows.Forms.RadioButton
    Friend WithEvents optPtolemejskie As System.Windows.Forms.RadioButton
    Friend WithEvents fraCzasMiejscowy As System.Windows.Forms.GroupBox
    Friend WithEvents optSredni As System.Windows.Forms.RadioButton
    Friend WithEvents optPrawdziwy As System.Windows.Forms.RadioButton
    Friend WithEvents chkGodzinaPlanetarna As System.Windows.Forms.CheckBox
    Friend WithEvents chkSygnif As System.Windows.Forms.CheckBox
    Friend WithEvents fraBiegJalowy As System.Windows.Forms.GroupBox
    Friend WithEvents optJalowyNie As System.Windows.Forms.RadioButton

    ' Values saved by Load and put back by cmdAnuluj, and the flags of the sub-forms opened.
    Private tloPam, kolFormPam As Byte
    Private terPam, kolZywPam, kolAspPam, asmaPam As Boolean
    Private idruk4Pam As Short
    Private spiszakresPam As String
    Private zmianaZakresu, zmianaObiektów, zmianaFormy As Boolean
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.lblHoroskop = New System.Windows.Forms.Label()
        Me.panHoroskop = New System.Windows.Forms.Panel()
        Me.lblObliczenia = New System.Windows.Forms.Label()
        Me.panObliczenia = New System.Windows.Forms.Panel()
        Me.lblFormularze = New System.Windows.Forms.Label()
        Me.panForma = New System.Windows.Forms.Panel()
        Me.panPozostałe = New System.Windows.Forms.Panel()
        Me.fraDomy = New System.Windows.Forms.GroupBox()
        Me.optPlacidus = New System.Windows.Forms.RadioButton()
        Me.optKoch = New System.Windows.Forms.RadioButton()
        Me.optAlcabitius = New System.Windows.Forms.RadioButton()
        Me.optRegiomontanus = New System.Windows.Forms.RadioButton()
        Me.optPorfiriusz = New System.Windows.Forms.RadioButton()
        Me.optCampanus = New System.Windows.Forms.RadioButton()
        Me.optTopocentryczne = New System.Windows.Forms.RadioButton()
        Me.optOdAsc = New System.Windows.Forms.RadioButton()
        Me.optOdMC = New System.Windows.Forms.RadioButton()
        Me.optCałoznakowe = New System.Windows.Forms.RadioButton()
        Me.fraBiegun = New System.Windows.Forms.GroupBox()
        Me.optRegiomontanusKolo = New System.Windows.Forms.RadioButton()
        Me.optOdAscKolo = New System.Windows.Forms.RadioButton()
        Me.optOdMCKolo = New System.Windows.Forms.RadioButton()
        Me.optCałoznakoweKolo = New System.Windows.Forms.RadioButton()
        Me.optBezDomów = New System.Windows.Forms.RadioButton()
        Me.fraStopnie = New System.Windows.Forms.GroupBox()
        Me.optMyszLeon = New System.Windows.Forms.RadioButton()
        Me.optMyszSabian = New System.Windows.Forms.RadioButton()
        Me.optMyszNie = New System.Windows.Forms.RadioButton()
        Me.fraStylWed = New System.Windows.Forms.GroupBox()
        Me.optN = New System.Windows.Forms.RadioButton()
        Me.optS = New System.Windows.Forms.RadioButton()
        Me.lblKolorystyka = New System.Windows.Forms.Label()
        Me.picWybór = New System.Windows.Forms.PictureBox()
        Me.lblWybór = New System.Windows.Forms.Label()
        Me.cmdEkran = New System.Windows.Forms.Button()
        Me.picAspekty = New System.Windows.Forms.PictureBox()
        Me.chkAspektyDomy = New System.Windows.Forms.CheckBox()
        Me.chkDomyTran = New System.Windows.Forms.CheckBox()
        Me.chkLinieAsp = New System.Windows.Forms.CheckBox()
        Me.chkWycinanie = New System.Windows.Forms.CheckBox()
        Me.chkGodnosci = New System.Windows.Forms.CheckBox()
        Me.optStylS = New System.Windows.Forms.RadioButton()
        Me.lblObiekty = New System.Windows.Forms.Label()
        Me.picObiekty = New System.Windows.Forms.PictureBox()
        Me.cmdObiekty = New System.Windows.Forms.Button()
        Me.lblZakres = New System.Windows.Forms.Label()
        Me.picZakres = New System.Windows.Forms.PictureBox()
        Me.cmdZakres = New System.Windows.Forms.Button()
        Me.fraZodiak = New System.Windows.Forms.GroupBox()
        Me.optTropikalny = New System.Windows.Forms.RadioButton()
        Me.optSyderyczny = New System.Windows.Forms.RadioButton()
        Me.cboAyanamsa = New System.Windows.Forms.ComboBox()
        Me.fraWezel = New System.Windows.Forms.GroupBox()
        Me.optWezełSredni = New System.Windows.Forms.RadioButton()
        Me.optWezełPrawdziwy = New System.Windows.Forms.RadioButton()
        Me.fraTermy = New System.Windows.Forms.GroupBox()
        Me.optEgipskie = New System.Windows.Forms.RadioButton()
        Me.optPtolemejskie = New System.Windows.Forms.RadioButton()
        Me.fraCzasObliczen = New System.Windows.Forms.GroupBox()
        Me.chkSekundy = New System.Windows.Forms.CheckBox()
        Me.fraCzasMiejscowy = New System.Windows.Forms.GroupBox()
        Me.optSredni = New System.Windows.Forms.RadioButton()
        Me.optPrawdziwy = New System.Windows.Forms.RadioButton()
        Me.chkGodzinaPlanetarna = New System.Windows.Forms.CheckBox()
        Me.chkSygnif = New System.Windows.Forms.CheckBox()
        Me.fraBiegJalowy = New System.Windows.Forms.GroupBox()
        Me.optJalowyNie = New System.Windows.Forms.RadioButton()
        Me.optJalowyTak = New System.Windows.Forms.RadioButton()
        Me.cboJalowy = New System.Windows.Forms.ComboBox()
        Me.chkOOB = New System.Windows.Forms.CheckBox()
        Me.chkAntiscia = New System.Windows.Forms.CheckBox()
        Me.fraProgPryKlucz = New System.Windows.Forms.GroupBox()
        Me.optKluczPrymNaibod = New System.Windows.Forms.RadioButton()
        Me.optKluczPlacidus = New System.Windows.Forms.RadioButton()
        Me.optKluczPtolemeusz = New System.Windows.Forms.RadioButton()
        Me.fraŁuk = New System.Windows.Forms.GroupBox()
        Me.optŁukStopnie = New System.Windows.Forms.RadioButton()
        Me.optŁukDziesiętny = New System.Windows.Forms.RadioButton()
        Me.FraProgSekTer = New System.Windows.Forms.GroupBox()
        Me.optKluczTime = New System.Windows.Forms.RadioButton()
        Me.optKLuczArcRa = New System.Windows.Forms.RadioButton()
        Me.optKluczRAMC361 = New System.Windows.Forms.RadioButton()
        Me.optKluczSekTerNaibod = New System.Windows.Forms.RadioButton()
        Me.optKluczSolar = New System.Windows.Forms.RadioButton()
        Me.fraArabskie = New System.Windows.Forms.GroupBox()
        Me.chkUrodzenie = New System.Windows.Forms.CheckBox()
        Me.fraBiodynamika = New System.Windows.Forms.GroupBox()
        Me.optKonstelacyjny = New System.Windows.Forms.RadioButton()
        Me.optStały = New System.Windows.Forms.RadioButton()
        Me.optZmienny = New System.Windows.Forms.RadioButton()
        Me.fraObliczeniaWedyjskie = New System.Windows.Forms.GroupBox()
        Me.optDevisional = New System.Windows.Forms.RadioButton()
        Me.optDasha = New System.Windows.Forms.RadioButton()
        Me.optDashas = New System.Windows.Forms.RadioButton()
        Me.cboDashas = New System.Windows.Forms.ComboBox()
        Me.fraWładztwo = New System.Windows.Forms.GroupBox()
        Me.optPojedyncze = New System.Windows.Forms.RadioButton()
        Me.optPodwojne = New System.Windows.Forms.RadioButton()
        Me.optTradycyjne = New System.Windows.Forms.RadioButton()
        Me.optDefiniowane = New System.Windows.Forms.RadioButton()
        Me.lblKolorForm = New System.Windows.Forms.Label()
        Me.panKolorystyka = New System.Windows.Forms.Panel()
        Me.lblWzorzec = New System.Windows.Forms.Button()
        Me.txtPamiec = New System.Windows.Forms.TextBox()
        Me.txtDane = New System.Windows.Forms.TextBox()
        Me.txtMiasta = New System.Windows.Forms.TextBox()
        Me.txtCzas = New System.Windows.Forms.TextBox()
        Me.lblWzór = New System.Windows.Forms.Label()
        Me.cmdFormularz = New System.Windows.Forms.Button()
        Me.fraOrientacja = New System.Windows.Forms.GroupBox()
        Me.optPion = New System.Windows.Forms.RadioButton()
        Me.optPoziom = New System.Windows.Forms.RadioButton()
        Me.chkAnimacja = New System.Windows.Forms.CheckBox()
        Me.chkCentruj = New System.Windows.Forms.CheckBox()
        Me.chkStylXP = New System.Windows.Forms.CheckBox()
        Me.fraKopie = New System.Windows.Forms.GroupBox()
        Me.chkMiniatury = New System.Windows.Forms.CheckBox()
        Me.chkLista = New System.Windows.Forms.CheckBox()
        Me.fraSkala = New System.Windows.Forms.GroupBox()
        Me.lblSkala = New System.Windows.Forms.Label()
        Me.lblZalecana = New System.Windows.Forms.Label()
        Me.fraPixele = New System.Windows.Forms.GroupBox()
        Me.lblRozdzielczosc = New System.Windows.Forms.Label()
        Me.lblSkalaTekstu = New System.Windows.Forms.Label()
        Me.lblwSkali = New System.Windows.Forms.Label()
        Me.fraInterpretacje = New System.Windows.Forms.GroupBox()
        Me.lblSortRad = New System.Windows.Forms.Label()
        Me.cboInterpretRad = New System.Windows.Forms.ComboBox()
        Me.lblSortOkres = New System.Windows.Forms.Label()
        Me.cboInterpretTra = New System.Windows.Forms.ComboBox()
        Me.fraWydruk = New System.Windows.Forms.GroupBox()
        Me.optDrukKolor = New System.Windows.Forms.RadioButton()
        Me.optDrukMono = New System.Windows.Forms.RadioButton()
        Me.fraZapisPDF = New System.Windows.Forms.GroupBox()
        Me.chkPDF = New System.Windows.Forms.CheckBox()
        Me.cmdAnuluj = New System.Windows.Forms.Button()
        Me.cmdAkceptuj = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.panHoroskop.SuspendLayout()
        Me.panObliczenia.SuspendLayout()
        Me.panForma.SuspendLayout()
        Me.panPozostałe.SuspendLayout()
        Me.fraDomy.SuspendLayout()
        Me.fraBiegun.SuspendLayout()
        Me.fraStopnie.SuspendLayout()
        Me.fraStylWed.SuspendLayout()
        Me.fraZodiak.SuspendLayout()
        Me.fraWezel.SuspendLayout()
        Me.fraTermy.SuspendLayout()
        Me.fraCzasObliczen.SuspendLayout()
        Me.fraCzasMiejscowy.SuspendLayout()
        Me.fraBiegJalowy.SuspendLayout()
        Me.fraProgPryKlucz.SuspendLayout()
        Me.fraŁuk.SuspendLayout()
        Me.FraProgSekTer.SuspendLayout()
        Me.fraArabskie.SuspendLayout()
        Me.fraBiodynamika.SuspendLayout()
        Me.fraObliczeniaWedyjskie.SuspendLayout()
        Me.fraWładztwo.SuspendLayout()
        Me.panKolorystyka.SuspendLayout()
        Me.fraOrientacja.SuspendLayout()
        Me.fraKopie.SuspendLayout()
        Me.fraSkala.SuspendLayout()
        Me.fraPixele.SuspendLayout()
        Me.fraInterpretacje.SuspendLayout()
        Me.fraWydruk.SuspendLayout()
        Me.fraZapisPDF.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblHoroskop
        '
        Me.lblHoroskop.Location = New System.Drawing.Point(8, 4)
        Me.lblHoroskop.Name = "lblHoroskop"
        Me.lblHoroskop.Size = New System.Drawing.Size(380, 18)
        Me.lblHoroskop.TabIndex = 0
        Me.lblHoroskop.Text = "USTAWIENIA HOROSKOPU"
        Me.lblHoroskop.ForeColor = System.Drawing.Color.White
        Me.lblHoroskop.BackColor = System.Drawing.Color.Transparent
        '
        'panHoroskop
        '
        Me.panHoroskop.Controls.Add(Me.fraDomy)
        Me.panHoroskop.Controls.Add(Me.fraBiegun)
        Me.panHoroskop.Controls.Add(Me.fraStopnie)
        Me.panHoroskop.Controls.Add(Me.fraStylWed)
        Me.panHoroskop.Controls.Add(Me.lblKolorystyka)
        Me.panHoroskop.Controls.Add(Me.picWybór)
        Me.panHoroskop.Controls.Add(Me.lblWybór)
        Me.panHoroskop.Controls.Add(Me.cmdEkran)
        Me.panHoroskop.Controls.Add(Me.picAspekty)
        Me.panHoroskop.Controls.Add(Me.chkAspektyDomy)
        Me.panHoroskop.Controls.Add(Me.chkDomyTran)
        Me.panHoroskop.Controls.Add(Me.chkLinieAsp)
        Me.panHoroskop.Controls.Add(Me.chkWycinanie)
        Me.panHoroskop.Controls.Add(Me.chkGodnosci)
        Me.panHoroskop.Controls.Add(Me.optStylS)
        Me.panHoroskop.Controls.Add(Me.lblObiekty)
        Me.panHoroskop.Controls.Add(Me.picObiekty)
        Me.panHoroskop.Controls.Add(Me.cmdObiekty)
        Me.panHoroskop.Controls.Add(Me.lblZakres)
        Me.panHoroskop.Controls.Add(Me.picZakres)
        Me.panHoroskop.Controls.Add(Me.cmdZakres)
        Me.panHoroskop.Location = New System.Drawing.Point(8, 24)
        Me.panHoroskop.Name = "panHoroskop"
        Me.panHoroskop.Size = New System.Drawing.Size(390, 596)
        Me.panHoroskop.TabIndex = 1
        Me.panHoroskop.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panHoroskop.BackColor = System.Drawing.SystemColors.Control
        '
        'lblObliczenia
        '
        Me.lblObliczenia.Location = New System.Drawing.Point(404, 4)
        Me.lblObliczenia.Name = "lblObliczenia"
        Me.lblObliczenia.Size = New System.Drawing.Size(390, 18)
        Me.lblObliczenia.TabIndex = 2
        Me.lblObliczenia.Text = "USTAWIENIA OBLICZEŃ"
        Me.lblObliczenia.ForeColor = System.Drawing.Color.White
        Me.lblObliczenia.BackColor = System.Drawing.Color.Transparent
        '
        'panObliczenia
        '
        Me.panObliczenia.Controls.Add(Me.fraZodiak)
        Me.panObliczenia.Controls.Add(Me.fraWezel)
        Me.panObliczenia.Controls.Add(Me.fraTermy)
        Me.panObliczenia.Controls.Add(Me.fraCzasObliczen)
        Me.panObliczenia.Controls.Add(Me.fraCzasMiejscowy)
        Me.panObliczenia.Controls.Add(Me.chkGodzinaPlanetarna)
        Me.panObliczenia.Controls.Add(Me.chkSygnif)
        Me.panObliczenia.Controls.Add(Me.fraBiegJalowy)
        Me.panObliczenia.Controls.Add(Me.chkOOB)
        Me.panObliczenia.Controls.Add(Me.chkAntiscia)
        Me.panObliczenia.Controls.Add(Me.fraProgPryKlucz)
        Me.panObliczenia.Controls.Add(Me.fraŁuk)
        Me.panObliczenia.Controls.Add(Me.FraProgSekTer)
        Me.panObliczenia.Controls.Add(Me.fraArabskie)
        Me.panObliczenia.Controls.Add(Me.fraBiodynamika)
        Me.panObliczenia.Controls.Add(Me.fraObliczeniaWedyjskie)
        Me.panObliczenia.Controls.Add(Me.fraWładztwo)
        Me.panObliczenia.Location = New System.Drawing.Point(404, 24)
        Me.panObliczenia.Name = "panObliczenia"
        Me.panObliczenia.Size = New System.Drawing.Size(390, 596)
        Me.panObliczenia.TabIndex = 3
        Me.panObliczenia.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panObliczenia.BackColor = System.Drawing.SystemColors.Control
        '
        'lblFormularze
        '
        Me.lblFormularze.Location = New System.Drawing.Point(800, 4)
        Me.lblFormularze.Name = "lblFormularze"
        Me.lblFormularze.Size = New System.Drawing.Size(380, 18)
        Me.lblFormularze.TabIndex = 4
        Me.lblFormularze.Text = "USTAWIENIA FORMULARZY I POZOSTAŁE"
        Me.lblFormularze.ForeColor = System.Drawing.Color.White
        Me.lblFormularze.BackColor = System.Drawing.Color.Transparent
        '
        'panForma
        '
        Me.panForma.Controls.Add(Me.lblKolorForm)
        Me.panForma.Controls.Add(Me.panKolorystyka)
        Me.panForma.Controls.Add(Me.fraOrientacja)
        Me.panForma.Controls.Add(Me.chkAnimacja)
        Me.panForma.Controls.Add(Me.chkCentruj)
        Me.panForma.Controls.Add(Me.chkStylXP)
        Me.panForma.Controls.Add(Me.fraKopie)
        Me.panForma.Controls.Add(Me.fraSkala)
        Me.panForma.Controls.Add(Me.fraPixele)
        Me.panForma.Location = New System.Drawing.Point(800, 24)
        Me.panForma.Name = "panForma"
        Me.panForma.Size = New System.Drawing.Size(382, 360)
        Me.panForma.TabIndex = 5
        Me.panForma.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panForma.BackColor = System.Drawing.SystemColors.Control
        '
        'panPozostałe
        '
        Me.panPozostałe.Controls.Add(Me.fraInterpretacje)
        Me.panPozostałe.Controls.Add(Me.fraWydruk)
        Me.panPozostałe.Controls.Add(Me.fraZapisPDF)
        Me.panPozostałe.Controls.Add(Me.cmdAnuluj)
        Me.panPozostałe.Controls.Add(Me.cmdAkceptuj)
        Me.panPozostałe.Location = New System.Drawing.Point(800, 390)
        Me.panPozostałe.Name = "panPozostałe"
        Me.panPozostałe.Size = New System.Drawing.Size(382, 230)
        Me.panPozostałe.TabIndex = 6
        Me.panPozostałe.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panPozostałe.BackColor = System.Drawing.SystemColors.Control
        '
        'fraDomy
        '
        Me.fraDomy.Controls.Add(Me.optPlacidus)
        Me.fraDomy.Controls.Add(Me.optKoch)
        Me.fraDomy.Controls.Add(Me.optAlcabitius)
        Me.fraDomy.Controls.Add(Me.optRegiomontanus)
        Me.fraDomy.Controls.Add(Me.optPorfiriusz)
        Me.fraDomy.Controls.Add(Me.optCampanus)
        Me.fraDomy.Controls.Add(Me.optTopocentryczne)
        Me.fraDomy.Controls.Add(Me.optOdAsc)
        Me.fraDomy.Controls.Add(Me.optOdMC)
        Me.fraDomy.Controls.Add(Me.optCałoznakowe)
        Me.fraDomy.Location = New System.Drawing.Point(4, 2)
        Me.fraDomy.Name = "fraDomy"
        Me.fraDomy.Size = New System.Drawing.Size(186, 226)
        Me.fraDomy.TabIndex = 0
        Me.fraDomy.Text = "System domów"
        '
        'optPlacidus
        '
        Me.optPlacidus.Location = New System.Drawing.Point(8, 18)
        Me.optPlacidus.Name = "optPlacidus"
        Me.optPlacidus.Size = New System.Drawing.Size(170, 18)
        Me.optPlacidus.TabIndex = 0
        Me.optPlacidus.Text = "Placidus"
        Me.optPlacidus.UseVisualStyleBackColor = True
        '
        'optKoch
        '
        Me.optKoch.Location = New System.Drawing.Point(8, 38)
        Me.optKoch.Name = "optKoch"
        Me.optKoch.Size = New System.Drawing.Size(170, 18)
        Me.optKoch.TabIndex = 1
        Me.optKoch.Text = "Koch"
        Me.optKoch.UseVisualStyleBackColor = True
        '
        'optAlcabitius
        '
        Me.optAlcabitius.Location = New System.Drawing.Point(8, 58)
        Me.optAlcabitius.Name = "optAlcabitius"
        Me.optAlcabitius.Size = New System.Drawing.Size(170, 18)
        Me.optAlcabitius.TabIndex = 2
        Me.optAlcabitius.Text = "Alcabitius"
        Me.optAlcabitius.UseVisualStyleBackColor = True
        '
        'optRegiomontanus
        '
        Me.optRegiomontanus.Location = New System.Drawing.Point(8, 78)
        Me.optRegiomontanus.Name = "optRegiomontanus"
        Me.optRegiomontanus.Size = New System.Drawing.Size(170, 18)
        Me.optRegiomontanus.TabIndex = 3
        Me.optRegiomontanus.Text = "Regiomontanus"
        Me.optRegiomontanus.UseVisualStyleBackColor = True
        '
        'optPorfiriusz
        '
        Me.optPorfiriusz.Location = New System.Drawing.Point(8, 98)
        Me.optPorfiriusz.Name = "optPorfiriusz"
        Me.optPorfiriusz.Size = New System.Drawing.Size(170, 18)
        Me.optPorfiriusz.TabIndex = 4
        Me.optPorfiriusz.Text = "Porfiriusz"
        Me.optPorfiriusz.UseVisualStyleBackColor = True
        '
        'optCampanus
        '
        Me.optCampanus.Location = New System.Drawing.Point(8, 118)
        Me.optCampanus.Name = "optCampanus"
        Me.optCampanus.Size = New System.Drawing.Size(170, 18)
        Me.optCampanus.TabIndex = 5
        Me.optCampanus.Text = "Campanus"
        Me.optCampanus.UseVisualStyleBackColor = True
        '
        'optTopocentryczne
        '
        Me.optTopocentryczne.Location = New System.Drawing.Point(8, 138)
        Me.optTopocentryczne.Name = "optTopocentryczne"
        Me.optTopocentryczne.Size = New System.Drawing.Size(170, 18)
        Me.optTopocentryczne.TabIndex = 6
        Me.optTopocentryczne.Text = "Topocentryczne"
        Me.optTopocentryczne.UseVisualStyleBackColor = True
        '
        'optOdAsc
        '
        Me.optOdAsc.Location = New System.Drawing.Point(8, 158)
        Me.optOdAsc.Name = "optOdAsc"
        Me.optOdAsc.Size = New System.Drawing.Size(170, 18)
        Me.optOdAsc.TabIndex = 7
        Me.optOdAsc.Text = "Równe od Asc"
        Me.optOdAsc.UseVisualStyleBackColor = True
        '
        'optOdMC
        '
        Me.optOdMC.Location = New System.Drawing.Point(8, 178)
        Me.optOdMC.Name = "optOdMC"
        Me.optOdMC.Size = New System.Drawing.Size(170, 18)
        Me.optOdMC.TabIndex = 8
        Me.optOdMC.Text = "Równe od MC"
        Me.optOdMC.UseVisualStyleBackColor = True
        '
        'optCałoznakowe
        '
        Me.optCałoznakowe.Location = New System.Drawing.Point(8, 198)
        Me.optCałoznakowe.Name = "optCałoznakowe"
        Me.optCałoznakowe.Size = New System.Drawing.Size(170, 18)
        Me.optCałoznakowe.TabIndex = 9
        Me.optCałoznakowe.Text = "Całoznakowe"
        Me.optCałoznakowe.UseVisualStyleBackColor = True
        '
        'fraBiegun
        '
        Me.fraBiegun.Controls.Add(Me.optRegiomontanusKolo)
        Me.fraBiegun.Controls.Add(Me.optOdAscKolo)
        Me.fraBiegun.Controls.Add(Me.optOdMCKolo)
        Me.fraBiegun.Controls.Add(Me.optCałoznakoweKolo)
        Me.fraBiegun.Controls.Add(Me.optBezDomów)
        Me.fraBiegun.Location = New System.Drawing.Point(196, 2)
        Me.fraBiegun.Name = "fraBiegun"
        Me.fraBiegun.Size = New System.Drawing.Size(186, 122)
        Me.fraBiegun.TabIndex = 1
        Me.fraBiegun.Text = "Domy podbiegunowe"
        '
        'optRegiomontanusKolo
        '
        Me.optRegiomontanusKolo.Location = New System.Drawing.Point(8, 18)
        Me.optRegiomontanusKolo.Name = "optRegiomontanusKolo"
        Me.optRegiomontanusKolo.Size = New System.Drawing.Size(170, 18)
        Me.optRegiomontanusKolo.TabIndex = 0
        Me.optRegiomontanusKolo.Text = "Regiomontanus"
        Me.optRegiomontanusKolo.UseVisualStyleBackColor = True
        '
        'optOdAscKolo
        '
        Me.optOdAscKolo.Location = New System.Drawing.Point(8, 38)
        Me.optOdAscKolo.Name = "optOdAscKolo"
        Me.optOdAscKolo.Size = New System.Drawing.Size(170, 18)
        Me.optOdAscKolo.TabIndex = 1
        Me.optOdAscKolo.Text = "Równe od Asc"
        Me.optOdAscKolo.UseVisualStyleBackColor = True
        '
        'optOdMCKolo
        '
        Me.optOdMCKolo.Location = New System.Drawing.Point(8, 58)
        Me.optOdMCKolo.Name = "optOdMCKolo"
        Me.optOdMCKolo.Size = New System.Drawing.Size(170, 18)
        Me.optOdMCKolo.TabIndex = 2
        Me.optOdMCKolo.Text = "Równe od MC"
        Me.optOdMCKolo.UseVisualStyleBackColor = True
        '
        'optCałoznakoweKolo
        '
        Me.optCałoznakoweKolo.Location = New System.Drawing.Point(8, 78)
        Me.optCałoznakoweKolo.Name = "optCałoznakoweKolo"
        Me.optCałoznakoweKolo.Size = New System.Drawing.Size(170, 18)
        Me.optCałoznakoweKolo.TabIndex = 3
        Me.optCałoznakoweKolo.Text = "Całoznakowe"
        Me.optCałoznakoweKolo.UseVisualStyleBackColor = True
        '
        'optBezDomów
        '
        Me.optBezDomów.Location = New System.Drawing.Point(8, 98)
        Me.optBezDomów.Name = "optBezDomów"
        Me.optBezDomów.Size = New System.Drawing.Size(170, 18)
        Me.optBezDomów.TabIndex = 4
        Me.optBezDomów.Text = "Bez domów"
        Me.optBezDomów.UseVisualStyleBackColor = True
        '
        'fraStopnie
        '
        Me.fraStopnie.Controls.Add(Me.optMyszLeon)
        Me.fraStopnie.Controls.Add(Me.optMyszSabian)
        Me.fraStopnie.Controls.Add(Me.optMyszNie)
        Me.fraStopnie.Location = New System.Drawing.Point(196, 126)
        Me.fraStopnie.Name = "fraStopnie"
        Me.fraStopnie.Size = New System.Drawing.Size(186, 80)
        Me.fraStopnie.TabIndex = 2
        Me.fraStopnie.Text = "Opis stopni pod myszą"
        '
        'optMyszLeon
        '
        Me.optMyszLeon.Location = New System.Drawing.Point(8, 18)
        Me.optMyszLeon.Name = "optMyszLeon"
        Me.optMyszLeon.Size = New System.Drawing.Size(170, 18)
        Me.optMyszLeon.TabIndex = 0
        Me.optMyszLeon.Text = "Stopnie leonowe"
        Me.optMyszLeon.UseVisualStyleBackColor = True
        '
        'optMyszSabian
        '
        Me.optMyszSabian.Location = New System.Drawing.Point(8, 38)
        Me.optMyszSabian.Name = "optMyszSabian"
        Me.optMyszSabian.Size = New System.Drawing.Size(170, 18)
        Me.optMyszSabian.TabIndex = 1
        Me.optMyszSabian.Text = "Stopnie sabiańskie"
        Me.optMyszSabian.UseVisualStyleBackColor = True
        '
        'optMyszNie
        '
        Me.optMyszNie.Location = New System.Drawing.Point(8, 58)
        Me.optMyszNie.Name = "optMyszNie"
        Me.optMyszNie.Size = New System.Drawing.Size(170, 18)
        Me.optMyszNie.TabIndex = 2
        Me.optMyszNie.Text = "Nie"
        Me.optMyszNie.UseVisualStyleBackColor = True
        '
        'fraStylWed
        '
        Me.fraStylWed.Controls.Add(Me.optN)
        Me.fraStylWed.Controls.Add(Me.optS)
        Me.fraStylWed.Location = New System.Drawing.Point(196, 208)
        Me.fraStylWed.Name = "fraStylWed"
        Me.fraStylWed.Size = New System.Drawing.Size(186, 60)
        Me.fraStylWed.TabIndex = 3
        Me.fraStylWed.Text = "Styl wedyjski"
        '
        'optN
        '
        Me.optN.Location = New System.Drawing.Point(8, 18)
        Me.optN.Name = "optN"
        Me.optN.Size = New System.Drawing.Size(170, 18)
        Me.optN.TabIndex = 0
        Me.optN.Text = "Północny"
        Me.optN.UseVisualStyleBackColor = True
        '
        'optS
        '
        Me.optS.Location = New System.Drawing.Point(8, 38)
        Me.optS.Name = "optS"
        Me.optS.Size = New System.Drawing.Size(170, 18)
        Me.optS.TabIndex = 1
        Me.optS.Text = "Południowy"
        Me.optS.UseVisualStyleBackColor = True
        '
        'lblKolorystyka
        '
        Me.lblKolorystyka.Location = New System.Drawing.Point(4, 234)
        Me.lblKolorystyka.Name = "lblKolorystyka"
        Me.lblKolorystyka.Size = New System.Drawing.Size(186, 16)
        Me.lblKolorystyka.TabIndex = 4
        Me.lblKolorystyka.Text = "Kolorystyka ekranu"
        '
        'picWybór
        '
        Me.picWybór.Location = New System.Drawing.Point(4, 252)
        Me.picWybór.Name = "picWybór"
        Me.picWybór.Size = New System.Drawing.Size(120, 80)
        Me.picWybór.TabIndex = 5
        Me.picWybór.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picWybór.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'lblWybór
        '
        Me.lblWybór.Location = New System.Drawing.Point(128, 252)
        Me.lblWybór.Name = "lblWybór"
        Me.lblWybór.Size = New System.Drawing.Size(40, 18)
        Me.lblWybór.TabIndex = 6
        Me.lblWybór.Text = ""
        '
        'cmdEkran
        '
        Me.cmdEkran.Location = New System.Drawing.Point(128, 306)
        Me.cmdEkran.Name = "cmdEkran"
        Me.cmdEkran.Size = New System.Drawing.Size(62, 26)
        Me.cmdEkran.TabIndex = 7
        Me.cmdEkran.Text = "Ekran"
        '
        'picAspekty
        '
        Me.picAspekty.Location = New System.Drawing.Point(196, 272)
        Me.picAspekty.Name = "picAspekty"
        Me.picAspekty.Size = New System.Drawing.Size(186, 60)
        Me.picAspekty.TabIndex = 8
        Me.picAspekty.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picAspekty.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'chkAspektyDomy
        '
        Me.chkAspektyDomy.Location = New System.Drawing.Point(4, 340)
        Me.chkAspektyDomy.Name = "chkAspektyDomy"
        Me.chkAspektyDomy.Size = New System.Drawing.Size(186, 20)
        Me.chkAspektyDomy.TabIndex = 9
        Me.chkAspektyDomy.Text = "Aspekty do domów"
        Me.chkAspektyDomy.UseVisualStyleBackColor = True
        '
        'chkDomyTran
        '
        Me.chkDomyTran.Location = New System.Drawing.Point(196, 340)
        Me.chkDomyTran.Name = "chkDomyTran"
        Me.chkDomyTran.Size = New System.Drawing.Size(186, 20)
        Me.chkDomyTran.TabIndex = 10
        Me.chkDomyTran.Text = "Domy tranzytowe"
        Me.chkDomyTran.UseVisualStyleBackColor = True
        '
        'chkLinieAsp
        '
        Me.chkLinieAsp.Location = New System.Drawing.Point(4, 362)
        Me.chkLinieAsp.Name = "chkLinieAsp"
        Me.chkLinieAsp.Size = New System.Drawing.Size(186, 20)
        Me.chkLinieAsp.TabIndex = 11
        Me.chkLinieAsp.Text = "Linie aspektów"
        Me.chkLinieAsp.UseVisualStyleBackColor = True
        '
        'chkWycinanie
        '
        Me.chkWycinanie.Location = New System.Drawing.Point(196, 362)
        Me.chkWycinanie.Name = "chkWycinanie"
        Me.chkWycinanie.Size = New System.Drawing.Size(186, 20)
        Me.chkWycinanie.TabIndex = 12
        Me.chkWycinanie.Text = "Wycinanie tła symboli"
        Me.chkWycinanie.UseVisualStyleBackColor = True
        '
        'chkGodnosci
        '
        Me.chkGodnosci.Location = New System.Drawing.Point(4, 384)
        Me.chkGodnosci.Name = "chkGodnosci"
        Me.chkGodnosci.Size = New System.Drawing.Size(186, 20)
        Me.chkGodnosci.TabIndex = 13
        Me.chkGodnosci.Text = "Godności planet"
        Me.chkGodnosci.UseVisualStyleBackColor = True
        '
        'optStylS
        '
        Me.optStylS.Location = New System.Drawing.Point(196, 384)
        Me.optStylS.Name = "optStylS"
        Me.optStylS.Size = New System.Drawing.Size(186, 20)
        Me.optStylS.TabIndex = 14
        Me.optStylS.Text = "Styl S"
        Me.optStylS.UseVisualStyleBackColor = True
        '
        'lblObiekty
        '
        Me.lblObiekty.Location = New System.Drawing.Point(4, 410)
        Me.lblObiekty.Name = "lblObiekty"
        Me.lblObiekty.Size = New System.Drawing.Size(120, 16)
        Me.lblObiekty.TabIndex = 15
        Me.lblObiekty.Text = "Wyświetlane obiekty"
        '
        'picObiekty
        '
        Me.picObiekty.Location = New System.Drawing.Point(4, 428)
        Me.picObiekty.Name = "picObiekty"
        Me.picObiekty.Size = New System.Drawing.Size(250, 40)
        Me.picObiekty.TabIndex = 16
        Me.picObiekty.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        '
        'cmdObiekty
        '
        Me.cmdObiekty.Location = New System.Drawing.Point(260, 434)
        Me.cmdObiekty.Name = "cmdObiekty"
        Me.cmdObiekty.Size = New System.Drawing.Size(120, 26)
        Me.cmdObiekty.TabIndex = 17
        Me.cmdObiekty.Text = "Obiekty"
        '
        'lblZakres
        '
        Me.lblZakres.Location = New System.Drawing.Point(4, 474)
        Me.lblZakres.Name = "lblZakres"
        Me.lblZakres.Size = New System.Drawing.Size(120, 16)
        Me.lblZakres.TabIndex = 18
        Me.lblZakres.Text = "Zakres aspektów"
        '
        'picZakres
        '
        Me.picZakres.Location = New System.Drawing.Point(4, 492)
        Me.picZakres.Name = "picZakres"
        Me.picZakres.Size = New System.Drawing.Size(250, 40)
        Me.picZakres.TabIndex = 19
        Me.picZakres.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        '
        'cmdZakres
        '
        Me.cmdZakres.Location = New System.Drawing.Point(260, 498)
        Me.cmdZakres.Name = "cmdZakres"
        Me.cmdZakres.Size = New System.Drawing.Size(120, 26)
        Me.cmdZakres.TabIndex = 20
        Me.cmdZakres.Text = "Zakres"
        '
        'fraZodiak
        '
        Me.fraZodiak.Controls.Add(Me.optTropikalny)
        Me.fraZodiak.Controls.Add(Me.optSyderyczny)
        Me.fraZodiak.Controls.Add(Me.cboAyanamsa)
        Me.fraZodiak.Location = New System.Drawing.Point(4, 2)
        Me.fraZodiak.Name = "fraZodiak"
        Me.fraZodiak.Size = New System.Drawing.Size(186, 88)
        Me.fraZodiak.TabIndex = 0
        Me.fraZodiak.Text = "Zodiak"
        '
        'optTropikalny
        '
        Me.optTropikalny.Location = New System.Drawing.Point(8, 18)
        Me.optTropikalny.Name = "optTropikalny"
        Me.optTropikalny.Size = New System.Drawing.Size(170, 18)
        Me.optTropikalny.TabIndex = 0
        Me.optTropikalny.Text = "Tropikalny"
        Me.optTropikalny.UseVisualStyleBackColor = True
        '
        'optSyderyczny
        '
        Me.optSyderyczny.Location = New System.Drawing.Point(8, 38)
        Me.optSyderyczny.Name = "optSyderyczny"
        Me.optSyderyczny.Size = New System.Drawing.Size(170, 18)
        Me.optSyderyczny.TabIndex = 1
        Me.optSyderyczny.Text = "Syderyczny"
        Me.optSyderyczny.UseVisualStyleBackColor = True
        '
        'cboAyanamsa
        '
        Me.cboAyanamsa.Items.AddRange(New Object() {"Lahiri", "Krishnamurti", "B.V.Raman", "Fagan-Bradley", "Galaktyczny Równik 5° Sag"})
        Me.cboAyanamsa.Location = New System.Drawing.Point(8, 60)
        Me.cboAyanamsa.Name = "cboAyanamsa"
        Me.cboAyanamsa.Size = New System.Drawing.Size(170, 21)
        Me.cboAyanamsa.TabIndex = 2
        '
        'fraWezel
        '
        Me.fraWezel.Controls.Add(Me.optWezełSredni)
        Me.fraWezel.Controls.Add(Me.optWezełPrawdziwy)
        Me.fraWezel.Location = New System.Drawing.Point(4, 92)
        Me.fraWezel.Name = "fraWezel"
        Me.fraWezel.Size = New System.Drawing.Size(186, 60)
        Me.fraWezel.TabIndex = 1
        Me.fraWezel.Text = "Węzeł Księżyca"
        '
        'optWezełSredni
        '
        Me.optWezełSredni.Location = New System.Drawing.Point(8, 18)
        Me.optWezełSredni.Name = "optWezełSredni"
        Me.optWezełSredni.Size = New System.Drawing.Size(170, 18)
        Me.optWezełSredni.TabIndex = 0
        Me.optWezełSredni.Text = "Średni"
        Me.optWezełSredni.UseVisualStyleBackColor = True
        '
        'optWezełPrawdziwy
        '
        Me.optWezełPrawdziwy.Location = New System.Drawing.Point(8, 38)
        Me.optWezełPrawdziwy.Name = "optWezełPrawdziwy"
        Me.optWezełPrawdziwy.Size = New System.Drawing.Size(170, 18)
        Me.optWezełPrawdziwy.TabIndex = 1
        Me.optWezełPrawdziwy.Text = "Prawdziwy"
        Me.optWezełPrawdziwy.UseVisualStyleBackColor = True
        '
        'fraTermy
        '
        Me.fraTermy.Controls.Add(Me.optEgipskie)
        Me.fraTermy.Controls.Add(Me.optPtolemejskie)
        Me.fraTermy.Location = New System.Drawing.Point(4, 154)
        Me.fraTermy.Name = "fraTermy"
        Me.fraTermy.Size = New System.Drawing.Size(186, 60)
        Me.fraTermy.TabIndex = 2
        Me.fraTermy.Text = "Termy"
        '
        'optEgipskie
        '
        Me.optEgipskie.Location = New System.Drawing.Point(8, 18)
        Me.optEgipskie.Name = "optEgipskie"
        Me.optEgipskie.Size = New System.Drawing.Size(170, 18)
        Me.optEgipskie.TabIndex = 0
        Me.optEgipskie.Text = "Egipskie"
        Me.optEgipskie.UseVisualStyleBackColor = True
        '
        'optPtolemejskie
        '
        Me.optPtolemejskie.Location = New System.Drawing.Point(8, 38)
        Me.optPtolemejskie.Name = "optPtolemejskie"
        Me.optPtolemejskie.Size = New System.Drawing.Size(170, 18)
        Me.optPtolemejskie.TabIndex = 1
        Me.optPtolemejskie.Text = "Ptolemejskie"
        Me.optPtolemejskie.UseVisualStyleBackColor = True
        '
        'fraCzasObliczen
        '
        Me.fraCzasObliczen.Controls.Add(Me.chkSekundy)
        Me.fraCzasObliczen.Location = New System.Drawing.Point(4, 216)
        Me.fraCzasObliczen.Name = "fraCzasObliczen"
        Me.fraCzasObliczen.Size = New System.Drawing.Size(186, 42)
        Me.fraCzasObliczen.TabIndex = 3
        Me.fraCzasObliczen.Text = "Czas obliczeń"
        '
        'chkSekundy
        '
        Me.chkSekundy.Location = New System.Drawing.Point(8, 18)
        Me.chkSekundy.Name = "chkSekundy"
        Me.chkSekundy.Size = New System.Drawing.Size(170, 18)
        Me.chkSekundy.TabIndex = 0
        Me.chkSekundy.Text = "Sekundy"
        Me.chkSekundy.UseVisualStyleBackColor = True
        '
        'fraCzasMiejscowy
        '
        Me.fraCzasMiejscowy.Controls.Add(Me.optSredni)
        Me.fraCzasMiejscowy.Controls.Add(Me.optPrawdziwy)
        Me.fraCzasMiejscowy.Location = New System.Drawing.Point(4, 260)
        Me.fraCzasMiejscowy.Name = "fraCzasMiejscowy"
        Me.fraCzasMiejscowy.Size = New System.Drawing.Size(186, 60)
        Me.fraCzasMiejscowy.TabIndex = 4
        Me.fraCzasMiejscowy.Text = "Czas miejscowy"
        '
        'optSredni
        '
        Me.optSredni.Location = New System.Drawing.Point(8, 18)
        Me.optSredni.Name = "optSredni"
        Me.optSredni.Size = New System.Drawing.Size(170, 18)
        Me.optSredni.TabIndex = 0
        Me.optSredni.Text = "Średni"
        Me.optSredni.UseVisualStyleBackColor = True
        '
        'optPrawdziwy
        '
        Me.optPrawdziwy.Location = New System.Drawing.Point(8, 38)
        Me.optPrawdziwy.Name = "optPrawdziwy"
        Me.optPrawdziwy.Size = New System.Drawing.Size(170, 18)
        Me.optPrawdziwy.TabIndex = 1
        Me.optPrawdziwy.Text = "Prawdziwy"
        Me.optPrawdziwy.UseVisualStyleBackColor = True
        '
        'chkGodzinaPlanetarna
        '
        Me.chkGodzinaPlanetarna.Location = New System.Drawing.Point(8, 324)
        Me.chkGodzinaPlanetarna.Name = "chkGodzinaPlanetarna"
        Me.chkGodzinaPlanetarna.Size = New System.Drawing.Size(180, 20)
        Me.chkGodzinaPlanetarna.TabIndex = 5
        Me.chkGodzinaPlanetarna.Text = "Godzina planetarna"
        Me.chkGodzinaPlanetarna.UseVisualStyleBackColor = True
        '
        'chkSygnif
        '
        Me.chkSygnif.Location = New System.Drawing.Point(8, 346)
        Me.chkSygnif.Name = "chkSygnif"
        Me.chkSygnif.Size = New System.Drawing.Size(180, 20)
        Me.chkSygnif.TabIndex = 6
        Me.chkSygnif.Text = "Sygnifikatory"
        Me.chkSygnif.UseVisualStyleBackColor = True
        '
        'fraBiegJalowy
        '
        Me.fraBiegJalowy.Controls.Add(Me.optJalowyNie)
        Me.fraBiegJalowy.Controls.Add(Me.optJalowyTak)
        Me.fraBiegJalowy.Controls.Add(Me.cboJalowy)
        Me.fraBiegJalowy.Location = New System.Drawing.Point(4, 368)
        Me.fraBiegJalowy.Name = "fraBiegJalowy"
        Me.fraBiegJalowy.Size = New System.Drawing.Size(186, 88)
        Me.fraBiegJalowy.TabIndex = 7
        Me.fraBiegJalowy.Text = "Bieg jałowy Księżyca"
        '
        'optJalowyNie
        '
        Me.optJalowyNie.Location = New System.Drawing.Point(8, 18)
        Me.optJalowyNie.Name = "optJalowyNie"
        Me.optJalowyNie.Size = New System.Drawing.Size(170, 18)
        Me.optJalowyNie.TabIndex = 0
        Me.optJalowyNie.Text = "Nie"
        Me.optJalowyNie.UseVisualStyleBackColor = True
        '
        'optJalowyTak
        '
        Me.optJalowyTak.Location = New System.Drawing.Point(8, 38)
        Me.optJalowyTak.Name = "optJalowyTak"
        Me.optJalowyTak.Size = New System.Drawing.Size(170, 18)
        Me.optJalowyTak.TabIndex = 1
        Me.optJalowyTak.Text = "Tak"
        Me.optJalowyTak.UseVisualStyleBackColor = True
        '
        'cboJalowy
        '
        Me.cboJalowy.Items.AddRange(New Object() {"Półsekstyl i kwinkunks Nie", "Kwinkunks Tak", "Półsekstyl i kwinkunks Tak"})
        Me.cboJalowy.Location = New System.Drawing.Point(8, 60)
        Me.cboJalowy.Name = "cboJalowy"
        Me.cboJalowy.Size = New System.Drawing.Size(170, 21)
        Me.cboJalowy.TabIndex = 2
        '
        'chkOOB
        '
        Me.chkOOB.Location = New System.Drawing.Point(8, 460)
        Me.chkOOB.Name = "chkOOB"
        Me.chkOOB.Size = New System.Drawing.Size(180, 20)
        Me.chkOOB.TabIndex = 8
        Me.chkOOB.Text = "Poza granicami (OOB)"
        Me.chkOOB.UseVisualStyleBackColor = True
        '
        'chkAntiscia
        '
        Me.chkAntiscia.Location = New System.Drawing.Point(8, 482)
        Me.chkAntiscia.Name = "chkAntiscia"
        Me.chkAntiscia.Size = New System.Drawing.Size(180, 20)
        Me.chkAntiscia.TabIndex = 9
        Me.chkAntiscia.Text = "Antiscia"
        Me.chkAntiscia.UseVisualStyleBackColor = True
        '
        'fraProgPryKlucz
        '
        Me.fraProgPryKlucz.Controls.Add(Me.optKluczPrymNaibod)
        Me.fraProgPryKlucz.Controls.Add(Me.optKluczPlacidus)
        Me.fraProgPryKlucz.Controls.Add(Me.optKluczPtolemeusz)
        Me.fraProgPryKlucz.Location = New System.Drawing.Point(196, 2)
        Me.fraProgPryKlucz.Name = "fraProgPryKlucz"
        Me.fraProgPryKlucz.Size = New System.Drawing.Size(186, 80)
        Me.fraProgPryKlucz.TabIndex = 10
        Me.fraProgPryKlucz.Text = "Klucz progresji prymarnych"
        '
        'optKluczPrymNaibod
        '
        Me.optKluczPrymNaibod.Location = New System.Drawing.Point(8, 18)
        Me.optKluczPrymNaibod.Name = "optKluczPrymNaibod"
        Me.optKluczPrymNaibod.Size = New System.Drawing.Size(170, 18)
        Me.optKluczPrymNaibod.TabIndex = 0
        Me.optKluczPrymNaibod.Text = "Naibod"
        Me.optKluczPrymNaibod.UseVisualStyleBackColor = True
        '
        'optKluczPlacidus
        '
        Me.optKluczPlacidus.Location = New System.Drawing.Point(8, 38)
        Me.optKluczPlacidus.Name = "optKluczPlacidus"
        Me.optKluczPlacidus.Size = New System.Drawing.Size(170, 18)
        Me.optKluczPlacidus.TabIndex = 1
        Me.optKluczPlacidus.Text = "Placidus"
        Me.optKluczPlacidus.UseVisualStyleBackColor = True
        '
        'optKluczPtolemeusz
        '
        Me.optKluczPtolemeusz.Location = New System.Drawing.Point(8, 58)
        Me.optKluczPtolemeusz.Name = "optKluczPtolemeusz"
        Me.optKluczPtolemeusz.Size = New System.Drawing.Size(170, 18)
        Me.optKluczPtolemeusz.TabIndex = 2
        Me.optKluczPtolemeusz.Text = "Ptolemeusz"
        Me.optKluczPtolemeusz.UseVisualStyleBackColor = True
        '
        'fraŁuk
        '
        Me.fraŁuk.Controls.Add(Me.optŁukStopnie)
        Me.fraŁuk.Controls.Add(Me.optŁukDziesiętny)
        Me.fraŁuk.Location = New System.Drawing.Point(196, 84)
        Me.fraŁuk.Name = "fraŁuk"
        Me.fraŁuk.Size = New System.Drawing.Size(186, 60)
        Me.fraŁuk.TabIndex = 11
        Me.fraŁuk.Text = "Łuk"
        '
        'optŁukStopnie
        '
        Me.optŁukStopnie.Location = New System.Drawing.Point(8, 18)
        Me.optŁukStopnie.Name = "optŁukStopnie"
        Me.optŁukStopnie.Size = New System.Drawing.Size(170, 18)
        Me.optŁukStopnie.TabIndex = 0
        Me.optŁukStopnie.Text = "Stopnie"
        Me.optŁukStopnie.UseVisualStyleBackColor = True
        '
        'optŁukDziesiętny
        '
        Me.optŁukDziesiętny.Location = New System.Drawing.Point(8, 38)
        Me.optŁukDziesiętny.Name = "optŁukDziesiętny"
        Me.optŁukDziesiętny.Size = New System.Drawing.Size(170, 18)
        Me.optŁukDziesiętny.TabIndex = 1
        Me.optŁukDziesiętny.Text = "Ułamek dziesiętny"
        Me.optŁukDziesiętny.UseVisualStyleBackColor = True
        '
        'FraProgSekTer
        '
        Me.FraProgSekTer.Controls.Add(Me.optKluczTime)
        Me.FraProgSekTer.Controls.Add(Me.optKLuczArcRa)
        Me.FraProgSekTer.Controls.Add(Me.optKluczRAMC361)
        Me.FraProgSekTer.Controls.Add(Me.optKluczSekTerNaibod)
        Me.FraProgSekTer.Controls.Add(Me.optKluczSolar)
        Me.FraProgSekTer.Location = New System.Drawing.Point(196, 146)
        Me.FraProgSekTer.Name = "FraProgSekTer"
        Me.FraProgSekTer.Size = New System.Drawing.Size(186, 120)
        Me.FraProgSekTer.TabIndex = 12
        Me.FraProgSekTer.Text = "Klucz progresji sek./ter."
        '
        'optKluczTime
        '
        Me.optKluczTime.Location = New System.Drawing.Point(8, 18)
        Me.optKluczTime.Name = "optKluczTime"
        Me.optKluczTime.Size = New System.Drawing.Size(170, 18)
        Me.optKluczTime.TabIndex = 0
        Me.optKluczTime.Text = "Time"
        Me.optKluczTime.UseVisualStyleBackColor = True
        '
        'optKLuczArcRa
        '
        Me.optKLuczArcRa.Location = New System.Drawing.Point(8, 38)
        Me.optKLuczArcRa.Name = "optKLuczArcRa"
        Me.optKLuczArcRa.Size = New System.Drawing.Size(170, 18)
        Me.optKLuczArcRa.TabIndex = 1
        Me.optKLuczArcRa.Text = "Arc RA"
        Me.optKLuczArcRa.UseVisualStyleBackColor = True
        '
        'optKluczRAMC361
        '
        Me.optKluczRAMC361.Location = New System.Drawing.Point(8, 58)
        Me.optKluczRAMC361.Name = "optKluczRAMC361"
        Me.optKluczRAMC361.Size = New System.Drawing.Size(170, 18)
        Me.optKluczRAMC361.TabIndex = 2
        Me.optKluczRAMC361.Text = "RAMC 361"
        Me.optKluczRAMC361.UseVisualStyleBackColor = True
        '
        'optKluczSekTerNaibod
        '
        Me.optKluczSekTerNaibod.Location = New System.Drawing.Point(8, 78)
        Me.optKluczSekTerNaibod.Name = "optKluczSekTerNaibod"
        Me.optKluczSekTerNaibod.Size = New System.Drawing.Size(170, 18)
        Me.optKluczSekTerNaibod.TabIndex = 3
        Me.optKluczSekTerNaibod.Text = "Naibod"
        Me.optKluczSekTerNaibod.UseVisualStyleBackColor = True
        '
        'optKluczSolar
        '
        Me.optKluczSolar.Location = New System.Drawing.Point(8, 98)
        Me.optKluczSolar.Name = "optKluczSolar"
        Me.optKluczSolar.Size = New System.Drawing.Size(170, 18)
        Me.optKluczSolar.TabIndex = 4
        Me.optKluczSolar.Text = "Solar"
        Me.optKluczSolar.UseVisualStyleBackColor = True
        '
        'fraArabskie
        '
        Me.fraArabskie.Controls.Add(Me.chkUrodzenie)
        Me.fraArabskie.Location = New System.Drawing.Point(196, 268)
        Me.fraArabskie.Name = "fraArabskie"
        Me.fraArabskie.Size = New System.Drawing.Size(186, 42)
        Me.fraArabskie.TabIndex = 13
        Me.fraArabskie.Text = "Punkty arabskie"
        '
        'chkUrodzenie
        '
        Me.chkUrodzenie.Location = New System.Drawing.Point(8, 18)
        Me.chkUrodzenie.Name = "chkUrodzenie"
        Me.chkUrodzenie.Size = New System.Drawing.Size(170, 18)
        Me.chkUrodzenie.TabIndex = 0
        Me.chkUrodzenie.Text = "Urodzenie nocne"
        Me.chkUrodzenie.UseVisualStyleBackColor = True
        '
        'fraBiodynamika
        '
        Me.fraBiodynamika.Controls.Add(Me.optKonstelacyjny)
        Me.fraBiodynamika.Controls.Add(Me.optStały)
        Me.fraBiodynamika.Controls.Add(Me.optZmienny)
        Me.fraBiodynamika.Location = New System.Drawing.Point(196, 312)
        Me.fraBiodynamika.Name = "fraBiodynamika"
        Me.fraBiodynamika.Size = New System.Drawing.Size(186, 80)
        Me.fraBiodynamika.TabIndex = 14
        Me.fraBiodynamika.Text = "Zodiak biodynamiczny"
        '
        'optKonstelacyjny
        '
        Me.optKonstelacyjny.Location = New System.Drawing.Point(8, 18)
        Me.optKonstelacyjny.Name = "optKonstelacyjny"
        Me.optKonstelacyjny.Size = New System.Drawing.Size(170, 18)
        Me.optKonstelacyjny.TabIndex = 0
        Me.optKonstelacyjny.Text = "Konstelacyjny"
        Me.optKonstelacyjny.UseVisualStyleBackColor = True
        '
        'optStały
        '
        Me.optStały.Location = New System.Drawing.Point(8, 38)
        Me.optStały.Name = "optStały"
        Me.optStały.Size = New System.Drawing.Size(170, 18)
        Me.optStały.TabIndex = 1
        Me.optStały.Text = "Stały"
        Me.optStały.UseVisualStyleBackColor = True
        '
        'optZmienny
        '
        Me.optZmienny.Location = New System.Drawing.Point(8, 58)
        Me.optZmienny.Name = "optZmienny"
        Me.optZmienny.Size = New System.Drawing.Size(170, 18)
        Me.optZmienny.TabIndex = 2
        Me.optZmienny.Text = "Zmienny"
        Me.optZmienny.UseVisualStyleBackColor = True
        '
        'fraObliczeniaWedyjskie
        '
        Me.fraObliczeniaWedyjskie.Controls.Add(Me.optDevisional)
        Me.fraObliczeniaWedyjskie.Controls.Add(Me.optDasha)
        Me.fraObliczeniaWedyjskie.Controls.Add(Me.optDashas)
        Me.fraObliczeniaWedyjskie.Controls.Add(Me.cboDashas)
        Me.fraObliczeniaWedyjskie.Location = New System.Drawing.Point(196, 394)
        Me.fraObliczeniaWedyjskie.Name = "fraObliczeniaWedyjskie"
        Me.fraObliczeniaWedyjskie.Size = New System.Drawing.Size(186, 100)
        Me.fraObliczeniaWedyjskie.TabIndex = 15
        Me.fraObliczeniaWedyjskie.Text = "Obliczenia wedyjskie"
        '
        'optDevisional
        '
        Me.optDevisional.Location = New System.Drawing.Point(8, 18)
        Me.optDevisional.Name = "optDevisional"
        Me.optDevisional.Size = New System.Drawing.Size(170, 18)
        Me.optDevisional.TabIndex = 0
        Me.optDevisional.Text = "Devisional"
        Me.optDevisional.UseVisualStyleBackColor = True
        '
        'optDasha
        '
        Me.optDasha.Location = New System.Drawing.Point(8, 38)
        Me.optDasha.Name = "optDasha"
        Me.optDasha.Size = New System.Drawing.Size(170, 18)
        Me.optDasha.TabIndex = 1
        Me.optDasha.Text = "Dasha"
        Me.optDasha.UseVisualStyleBackColor = True
        '
        'optDashas
        '
        Me.optDashas.Location = New System.Drawing.Point(8, 58)
        Me.optDashas.Name = "optDashas"
        Me.optDashas.Size = New System.Drawing.Size(170, 18)
        Me.optDashas.TabIndex = 2
        Me.optDashas.Text = "Dashas"
        Me.optDashas.UseVisualStyleBackColor = True
        '
        'cboDashas
        '
        Me.cboDashas.Items.AddRange(New Object() {"KE", "VE", "SU", "MO", "MA", "RA", "JU", "SA", "ME"})
        Me.cboDashas.Location = New System.Drawing.Point(100, 56)
        Me.cboDashas.Name = "cboDashas"
        Me.cboDashas.Size = New System.Drawing.Size(78, 21)
        Me.cboDashas.TabIndex = 3
        '
        'fraWładztwo
        '
        Me.fraWładztwo.Controls.Add(Me.optPojedyncze)
        Me.fraWładztwo.Controls.Add(Me.optPodwojne)
        Me.fraWładztwo.Controls.Add(Me.optTradycyjne)
        Me.fraWładztwo.Controls.Add(Me.optDefiniowane)
        Me.fraWładztwo.Location = New System.Drawing.Point(4, 506)
        Me.fraWładztwo.Name = "fraWładztwo"
        Me.fraWładztwo.Size = New System.Drawing.Size(378, 60)
        Me.fraWładztwo.TabIndex = 16
        Me.fraWładztwo.Text = "Władztwo planetarne"
        '
        'optPojedyncze
        '
        Me.optPojedyncze.Location = New System.Drawing.Point(8, 18)
        Me.optPojedyncze.Name = "optPojedyncze"
        Me.optPojedyncze.Size = New System.Drawing.Size(170, 18)
        Me.optPojedyncze.TabIndex = 0
        Me.optPojedyncze.Text = "Pojedyncze"
        Me.optPojedyncze.UseVisualStyleBackColor = True
        '
        'optPodwojne
        '
        Me.optPodwojne.Location = New System.Drawing.Point(8, 38)
        Me.optPodwojne.Name = "optPodwojne"
        Me.optPodwojne.Size = New System.Drawing.Size(170, 18)
        Me.optPodwojne.TabIndex = 1
        Me.optPodwojne.Text = "Podwójne"
        Me.optPodwojne.UseVisualStyleBackColor = True
        '
        'optTradycyjne
        '
        Me.optTradycyjne.Location = New System.Drawing.Point(190, 18)
        Me.optTradycyjne.Name = "optTradycyjne"
        Me.optTradycyjne.Size = New System.Drawing.Size(170, 18)
        Me.optTradycyjne.TabIndex = 2
        Me.optTradycyjne.Text = "Tradycyjne"
        Me.optTradycyjne.UseVisualStyleBackColor = True
        '
        'optDefiniowane
        '
        Me.optDefiniowane.Location = New System.Drawing.Point(190, 38)
        Me.optDefiniowane.Name = "optDefiniowane"
        Me.optDefiniowane.Size = New System.Drawing.Size(170, 18)
        Me.optDefiniowane.TabIndex = 3
        Me.optDefiniowane.Text = "Definiowane"
        Me.optDefiniowane.UseVisualStyleBackColor = True
        '
        'lblKolorForm
        '
        Me.lblKolorForm.Location = New System.Drawing.Point(4, 2)
        Me.lblKolorForm.Name = "lblKolorForm"
        Me.lblKolorForm.Size = New System.Drawing.Size(180, 16)
        Me.lblKolorForm.TabIndex = 0
        Me.lblKolorForm.Text = "Kolorystyka formularzy"
        '
        'panKolorystyka
        '
        Me.panKolorystyka.Controls.Add(Me.lblWzorzec)
        Me.panKolorystyka.Controls.Add(Me.txtPamiec)
        Me.panKolorystyka.Controls.Add(Me.txtDane)
        Me.panKolorystyka.Controls.Add(Me.txtMiasta)
        Me.panKolorystyka.Controls.Add(Me.txtCzas)
        Me.panKolorystyka.Controls.Add(Me.lblWzór)
        Me.panKolorystyka.Controls.Add(Me.cmdFormularz)
        Me.panKolorystyka.Location = New System.Drawing.Point(4, 20)
        Me.panKolorystyka.Name = "panKolorystyka"
        Me.panKolorystyka.Size = New System.Drawing.Size(372, 100)
        Me.panKolorystyka.TabIndex = 1
        Me.panKolorystyka.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        '
        'lblWzorzec
        '
        Me.lblWzorzec.Location = New System.Drawing.Point(4, 4)
        Me.lblWzorzec.Name = "lblWzorzec"
        Me.lblWzorzec.Size = New System.Drawing.Size(110, 24)
        Me.lblWzorzec.TabIndex = 0
        Me.lblWzorzec.Text = "Wzorzec"
        '
        'txtPamiec
        '
        Me.txtPamiec.Location = New System.Drawing.Point(120, 6)
        Me.txtPamiec.Name = "txtPamiec"
        Me.txtPamiec.Size = New System.Drawing.Size(120, 20)
        Me.txtPamiec.TabIndex = 1
        Me.txtPamiec.Text = "Pamięć"
        '
        'txtDane
        '
        Me.txtDane.Location = New System.Drawing.Point(246, 6)
        Me.txtDane.Name = "txtDane"
        Me.txtDane.Size = New System.Drawing.Size(120, 20)
        Me.txtDane.TabIndex = 2
        Me.txtDane.Text = "Dane"
        '
        'txtMiasta
        '
        Me.txtMiasta.Location = New System.Drawing.Point(120, 32)
        Me.txtMiasta.Name = "txtMiasta"
        Me.txtMiasta.Size = New System.Drawing.Size(120, 20)
        Me.txtMiasta.TabIndex = 3
        Me.txtMiasta.Text = "Miasta"
        '
        'txtCzas
        '
        Me.txtCzas.Location = New System.Drawing.Point(246, 32)
        Me.txtCzas.Name = "txtCzas"
        Me.txtCzas.Size = New System.Drawing.Size(120, 20)
        Me.txtCzas.TabIndex = 4
        Me.txtCzas.Text = "Czas"
        '
        'lblWzór
        '
        Me.lblWzór.Location = New System.Drawing.Point(4, 34)
        Me.lblWzór.Name = "lblWzór"
        Me.lblWzór.Size = New System.Drawing.Size(110, 18)
        Me.lblWzór.TabIndex = 5
        Me.lblWzór.Text = ""
        '
        'cmdFormularz
        '
        Me.cmdFormularz.Location = New System.Drawing.Point(120, 62)
        Me.cmdFormularz.Name = "cmdFormularz"
        Me.cmdFormularz.Size = New System.Drawing.Size(246, 26)
        Me.cmdFormularz.TabIndex = 6
        Me.cmdFormularz.Text = "Kolorystyka formularzy"
        '
        'fraOrientacja
        '
        Me.fraOrientacja.Controls.Add(Me.optPion)
        Me.fraOrientacja.Controls.Add(Me.optPoziom)
        Me.fraOrientacja.Location = New System.Drawing.Point(4, 124)
        Me.fraOrientacja.Name = "fraOrientacja"
        Me.fraOrientacja.Size = New System.Drawing.Size(180, 60)
        Me.fraOrientacja.TabIndex = 2
        Me.fraOrientacja.Text = "Orientacja wydruku"
        '
        'optPion
        '
        Me.optPion.Location = New System.Drawing.Point(8, 18)
        Me.optPion.Name = "optPion"
        Me.optPion.Size = New System.Drawing.Size(160, 18)
        Me.optPion.TabIndex = 0
        Me.optPion.Text = "Pionowa"
        Me.optPion.UseVisualStyleBackColor = True
        '
        'optPoziom
        '
        Me.optPoziom.Location = New System.Drawing.Point(8, 38)
        Me.optPoziom.Name = "optPoziom"
        Me.optPoziom.Size = New System.Drawing.Size(160, 18)
        Me.optPoziom.TabIndex = 1
        Me.optPoziom.Text = "Pozioma"
        Me.optPoziom.UseVisualStyleBackColor = True
        '
        'chkAnimacja
        '
        Me.chkAnimacja.Location = New System.Drawing.Point(190, 128)
        Me.chkAnimacja.Name = "chkAnimacja"
        Me.chkAnimacja.Size = New System.Drawing.Size(186, 18)
        Me.chkAnimacja.TabIndex = 3
        Me.chkAnimacja.Text = "Animacja"
        Me.chkAnimacja.UseVisualStyleBackColor = True
        '
        'chkCentruj
        '
        Me.chkCentruj.Location = New System.Drawing.Point(190, 148)
        Me.chkCentruj.Name = "chkCentruj"
        Me.chkCentruj.Size = New System.Drawing.Size(186, 18)
        Me.chkCentruj.TabIndex = 4
        Me.chkCentruj.Text = "Centrowanie"
        Me.chkCentruj.UseVisualStyleBackColor = True
        '
        'chkStylXP
        '
        Me.chkStylXP.Location = New System.Drawing.Point(190, 168)
        Me.chkStylXP.Name = "chkStylXP"
        Me.chkStylXP.Size = New System.Drawing.Size(186, 18)
        Me.chkStylXP.TabIndex = 5
        Me.chkStylXP.Text = "Styl XP"
        Me.chkStylXP.UseVisualStyleBackColor = True
        '
        'fraKopie
        '
        Me.fraKopie.Controls.Add(Me.chkMiniatury)
        Me.fraKopie.Controls.Add(Me.chkLista)
        Me.fraKopie.Location = New System.Drawing.Point(4, 188)
        Me.fraKopie.Name = "fraKopie"
        Me.fraKopie.Size = New System.Drawing.Size(180, 60)
        Me.fraKopie.TabIndex = 6
        Me.fraKopie.Text = "Kopie ekranowe"
        '
        'chkMiniatury
        '
        Me.chkMiniatury.Location = New System.Drawing.Point(8, 18)
        Me.chkMiniatury.Name = "chkMiniatury"
        Me.chkMiniatury.Size = New System.Drawing.Size(160, 18)
        Me.chkMiniatury.TabIndex = 0
        Me.chkMiniatury.Text = "Miniatury"
        Me.chkMiniatury.UseVisualStyleBackColor = True
        '
        'chkLista
        '
        Me.chkLista.Location = New System.Drawing.Point(8, 38)
        Me.chkLista.Name = "chkLista"
        Me.chkLista.Size = New System.Drawing.Size(160, 18)
        Me.chkLista.TabIndex = 1
        Me.chkLista.Text = "Lista"
        Me.chkLista.UseVisualStyleBackColor = True
        '
        'fraSkala
        '
        Me.fraSkala.Controls.Add(Me.lblSkala)
        Me.fraSkala.Controls.Add(Me.lblZalecana)
        Me.fraSkala.Location = New System.Drawing.Point(190, 188)
        Me.fraSkala.Name = "fraSkala"
        Me.fraSkala.Size = New System.Drawing.Size(186, 60)
        Me.fraSkala.TabIndex = 7
        Me.fraSkala.Text = "Skala"
        '
        'lblSkala
        '
        Me.lblSkala.Location = New System.Drawing.Point(8, 18)
        Me.lblSkala.Name = "lblSkala"
        Me.lblSkala.Size = New System.Drawing.Size(170, 16)
        Me.lblSkala.TabIndex = 0
        Me.lblSkala.Text = ""
        '
        'lblZalecana
        '
        Me.lblZalecana.Location = New System.Drawing.Point(8, 38)
        Me.lblZalecana.Name = "lblZalecana"
        Me.lblZalecana.Size = New System.Drawing.Size(170, 16)
        Me.lblZalecana.TabIndex = 1
        Me.lblZalecana.Text = ""
        '
        'fraPixele
        '
        Me.fraPixele.Controls.Add(Me.lblRozdzielczosc)
        Me.fraPixele.Controls.Add(Me.lblSkalaTekstu)
        Me.fraPixele.Controls.Add(Me.lblwSkali)
        Me.fraPixele.Location = New System.Drawing.Point(4, 252)
        Me.fraPixele.Name = "fraPixele"
        Me.fraPixele.Size = New System.Drawing.Size(372, 80)
        Me.fraPixele.TabIndex = 8
        Me.fraPixele.Text = "Rozdzielczość ekranu"
        '
        'lblRozdzielczosc
        '
        Me.lblRozdzielczosc.Location = New System.Drawing.Point(8, 18)
        Me.lblRozdzielczosc.Name = "lblRozdzielczosc"
        Me.lblRozdzielczosc.Size = New System.Drawing.Size(356, 16)
        Me.lblRozdzielczosc.TabIndex = 0
        Me.lblRozdzielczosc.Text = ""
        '
        'lblSkalaTekstu
        '
        Me.lblSkalaTekstu.Location = New System.Drawing.Point(8, 38)
        Me.lblSkalaTekstu.Name = "lblSkalaTekstu"
        Me.lblSkalaTekstu.Size = New System.Drawing.Size(356, 16)
        Me.lblSkalaTekstu.TabIndex = 1
        Me.lblSkalaTekstu.Text = ""
        '
        'lblwSkali
        '
        Me.lblwSkali.Location = New System.Drawing.Point(8, 58)
        Me.lblwSkali.Name = "lblwSkali"
        Me.lblwSkali.Size = New System.Drawing.Size(356, 16)
        Me.lblwSkali.TabIndex = 2
        Me.lblwSkali.Text = ""
        '
        'fraInterpretacje
        '
        Me.fraInterpretacje.Controls.Add(Me.lblSortRad)
        Me.fraInterpretacje.Controls.Add(Me.cboInterpretRad)
        Me.fraInterpretacje.Controls.Add(Me.lblSortOkres)
        Me.fraInterpretacje.Controls.Add(Me.cboInterpretTra)
        Me.fraInterpretacje.Location = New System.Drawing.Point(4, 2)
        Me.fraInterpretacje.Name = "fraInterpretacje"
        Me.fraInterpretacje.Size = New System.Drawing.Size(372, 96)
        Me.fraInterpretacje.TabIndex = 0
        Me.fraInterpretacje.Text = "Interpretacje"
        '
        'lblSortRad
        '
        Me.lblSortRad.Location = New System.Drawing.Point(8, 18)
        Me.lblSortRad.Name = "lblSortRad"
        Me.lblSortRad.Size = New System.Drawing.Size(120, 16)
        Me.lblSortRad.TabIndex = 0
        Me.lblSortRad.Text = "Radix"
        '
        'cboInterpretRad
        '
        Me.cboInterpretRad.Items.AddRange(New Object() {"Sortowanie planetarne", "Sortowanie tematyczne"})
        Me.cboInterpretRad.Location = New System.Drawing.Point(130, 16)
        Me.cboInterpretRad.Name = "cboInterpretRad"
        Me.cboInterpretRad.Size = New System.Drawing.Size(234, 21)
        Me.cboInterpretRad.TabIndex = 1
        '
        'lblSortOkres
        '
        Me.lblSortOkres.Location = New System.Drawing.Point(8, 52)
        Me.lblSortOkres.Name = "lblSortOkres"
        Me.lblSortOkres.Size = New System.Drawing.Size(120, 16)
        Me.lblSortOkres.TabIndex = 2
        Me.lblSortOkres.Text = "Tranzyty"
        '
        'cboInterpretTra
        '
        Me.cboInterpretTra.Items.AddRange(New Object() {"Sortowanie chronologiczne", "Sortowanie planetarne", "Sortowanie planetarno-chronologiczne"})
        Me.cboInterpretTra.Location = New System.Drawing.Point(130, 50)
        Me.cboInterpretTra.Name = "cboInterpretTra"
        Me.cboInterpretTra.Size = New System.Drawing.Size(234, 21)
        Me.cboInterpretTra.TabIndex = 3
        '
        'fraWydruk
        '
        Me.fraWydruk.Controls.Add(Me.optDrukKolor)
        Me.fraWydruk.Controls.Add(Me.optDrukMono)
        Me.fraWydruk.Location = New System.Drawing.Point(4, 100)
        Me.fraWydruk.Name = "fraWydruk"
        Me.fraWydruk.Size = New System.Drawing.Size(180, 60)
        Me.fraWydruk.TabIndex = 1
        Me.fraWydruk.Text = "Wydruk"
        '
        'optDrukKolor
        '
        Me.optDrukKolor.Location = New System.Drawing.Point(8, 18)
        Me.optDrukKolor.Name = "optDrukKolor"
        Me.optDrukKolor.Size = New System.Drawing.Size(160, 18)
        Me.optDrukKolor.TabIndex = 0
        Me.optDrukKolor.Text = "Kolorowy"
        Me.optDrukKolor.UseVisualStyleBackColor = True
        '
        'optDrukMono
        '
        Me.optDrukMono.Location = New System.Drawing.Point(8, 38)
        Me.optDrukMono.Name = "optDrukMono"
        Me.optDrukMono.Size = New System.Drawing.Size(160, 18)
        Me.optDrukMono.TabIndex = 1
        Me.optDrukMono.Text = "Czarno-biały"
        Me.optDrukMono.UseVisualStyleBackColor = True
        '
        'fraZapisPDF
        '
        Me.fraZapisPDF.Controls.Add(Me.chkPDF)
        Me.fraZapisPDF.Location = New System.Drawing.Point(190, 100)
        Me.fraZapisPDF.Name = "fraZapisPDF"
        Me.fraZapisPDF.Size = New System.Drawing.Size(186, 60)
        Me.fraZapisPDF.TabIndex = 2
        Me.fraZapisPDF.Text = "Zapis PDF"
        '
        'chkPDF
        '
        Me.chkPDF.Location = New System.Drawing.Point(8, 18)
        Me.chkPDF.Name = "chkPDF"
        Me.chkPDF.Size = New System.Drawing.Size(170, 18)
        Me.chkPDF.TabIndex = 0
        Me.chkPDF.Text = "Zapis do pliku PDF"
        Me.chkPDF.UseVisualStyleBackColor = True
        '
        'cmdAnuluj
        '
        Me.cmdAnuluj.Location = New System.Drawing.Point(4, 180)
        Me.cmdAnuluj.Name = "cmdAnuluj"
        Me.cmdAnuluj.Size = New System.Drawing.Size(180, 30)
        Me.cmdAnuluj.TabIndex = 3
        Me.cmdAnuluj.Text = "Anuluj"
        '
        'cmdAkceptuj
        '
        Me.cmdAkceptuj.Location = New System.Drawing.Point(196, 180)
        Me.cmdAkceptuj.Name = "cmdAkceptuj"
        Me.cmdAkceptuj.Size = New System.Drawing.Size(180, 30)
        Me.cmdAkceptuj.TabIndex = 4
        Me.cmdAkceptuj.Text = "Akceptuj"
        '
        'ToolTip1
        '
        '
        'frmUstawienia
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(1190, 628)
        Me.Controls.Add(Me.lblHoroskop)
        Me.Controls.Add(Me.panHoroskop)
        Me.Controls.Add(Me.lblObliczenia)
        Me.Controls.Add(Me.panObliczenia)
        Me.Controls.Add(Me.lblFormularze)
        Me.Controls.Add(Me.panForma)
        Me.Controls.Add(Me.panPozostałe)
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(16, Byte), Integer), CType(CType(16, Byte), Integer), CType(CType(32, Byte), Integer))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Name = "frmUstawienia"
        Me.Text = "ASTROLOG 5.0 DEMO      U S T A W I E N I A"
        Me.panHoroskop.ResumeLayout(False)
        Me.panObliczenia.ResumeLayout(False)
        Me.panForma.ResumeLayout(False)
        Me.panPozostałe.ResumeLayout(False)
        Me.fraDomy.ResumeLayout(False)
        Me.fraBiegun.ResumeLayout(False)
        Me.fraStopnie.ResumeLayout(False)
        Me.fraStylWed.ResumeLayout(False)
        Me.fraZodiak.ResumeLayout(False)
        Me.fraWezel.ResumeLayout(False)
        Me.fraTermy.ResumeLayout(False)
        Me.fraCzasObliczen.ResumeLayout(False)
        Me.fraCzasMiejscowy.ResumeLayout(False)
        Me.fraBiegJalowy.ResumeLayout(False)
        Me.fraProgPryKlucz.ResumeLayout(False)
        Me.fraŁuk.ResumeLayout(False)
        Me.FraProgSekTer.ResumeLayout(False)
        Me.fraArabskie.ResumeLayout(False)
        Me.fraBiodynamika.ResumeLayout(False)
        Me.fraObliczeniaWedyjskie.ResumeLayout(False)
        Me.fraWładztwo.ResumeLayout(False)
        Me.panKolorystyka.ResumeLayout(False)
        Me.fraOrientacja.ResumeLayout(False)
        Me.fraKopie.ResumeLayout(False)
        Me.fraSkala.ResumeLayout(False)
        Me.fraPixele.ResumeLayout(False)
        Me.fraInterpretacje.ResumeLayout(False)
        Me.fraWydruk.ResumeLayout(False)
        Me.fraZapisPDF.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
