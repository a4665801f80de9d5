Partial Class frmAstrolog
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        components = New ComponentModel.Container()
        Dim resources As ComponentModel.ComponentResourceManager = New ComponentModel.ComponentResourceManager(GetType(frmAstrolog))
        menuAstrolog1 = New MenuStrip()
        mnuHoroskopy = New ToolStripMenuItem()
        mnuRadix = New ToolStripMenuItem()
        mnuWęzłyKsiężycowe = New ToolStripMenuItem()
        mnuPoczęciowy = New ToolStripMenuItem()
        mnuPersona = New ToolStripMenuItem()
        mnuPersonaKsiężyc = New ToolStripMenuItem()
        mnuPersonaMerkury = New ToolStripMenuItem()
        mnuPersonaWenus = New ToolStripMenuItem()
        mnuPersonaMars = New ToolStripMenuItem()
        mnuPersonaCeres = New ToolStripMenuItem()
        mnuPersonaJowisz = New ToolStripMenuItem()
        mnuPersonaSaturn = New ToolStripMenuItem()
        mnuPersonaUran = New ToolStripMenuItem()
        mnuPersonaNeptun = New ToolStripMenuItem()
        mnuPersonaPluton = New ToolStripMenuItem()
        mnuPersonaEris = New ToolStripMenuItem()
        ToolStripSeparator25 = New ToolStripSeparator()
        mnuEfemerydalny = New ToolStripMenuItem()
        mnuProjektowany = New ToolStripMenuItem()
        ToolStripSeparator6 = New ToolStripSeparator()
        mnuHorarny = New ToolStripMenuItem()
        mnuMundoskop = New ToolStripMenuItem()
        mnuPrzestrzen = New ToolStripMenuItem()
        ToolStripSeparator1 = New ToolStripSeparator()
        mnuPorównawczy = New ToolStripMenuItem()
        mnuRelacyjny = New ToolStripMenuItem()
        mnuKontaktowy = New ToolStripMenuItem()
        mnuPoKrotszymLuku = New ToolStripMenuItem()
        mnuOdOsobyStarszej = New ToolStripMenuItem()
        mnuOdOsobyMłodszej = New ToolStripMenuItem()
        mnuDlaTrzechOsób = New ToolStripMenuItem()
        mnuWektorChwili = New ToolStripMenuItem()
        mnuKontZegar = New ToolStripMenuItem()
        mnuPotrójny = New ToolStripMenuItem()
        ToolStripSeparator7 = New ToolStripSeparator()
        mnuSpisBiezacy = New ToolStripMenuItem()
        mnuTranzyty = New ToolStripMenuItem()
        mnuHoroskopTranzytowy = New ToolStripMenuItem()
        mnuZegarTranzytowy = New ToolStripMenuItem()
        mnuTranzytyOkresowe = New ToolStripMenuItem()
        ToolStripSeparator5 = New ToolStripSeparator()
        mnuMundoskopTranzytowy = New ToolStripMenuItem()
        mnuTranzytypor = New ToolStripMenuItem()
        mnuTranzytydoKontakt = New ToolStripMenuItem()
        PoKrótszymŁukuToolStripMenuItem = New ToolStripMenuItem()
        OdOsobyStarszejToolStripMenuItem = New ToolStripMenuItem()
        OdOsobyMłodszejToolStripMenuItem = New ToolStripMenuItem()
        ToolStripSeparator2 = New ToolStripSeparator()
        mnuSzukAspPla = New ToolStripMenuItem()
        mnuSzukAspDom = New ToolStripMenuItem()
        mnuFiguryTranzytowe = New ToolStripMenuItem()
        ToolStripSeparator4 = New ToolStripSeparator()
        mnuTabAspPla = New ToolStripMenuItem()
        mnuAspektyG = New ToolStripMenuItem()
        mnuMiesięczne = New ToolStripMenuItem()
        mnuRoczne = New ToolStripMenuItem()
        mnuTrzyletnie = New ToolStripMenuItem()
        mnuTabAspDom = New ToolStripMenuItem()
        mnuTranzytydoDomów = New ToolStripMenuItem()
        mnuDomyLekkie = New ToolStripMenuItem()
        mnuDomyCiężkie = New ToolStripMenuItem()
        ToolStripSeparator3 = New ToolStripSeparator()
        mnuKalendarzTranzyt = New ToolStripMenuItem()
        mnuProgresje = New ToolStripMenuItem()
        mnuPrymarne = New ToolStripMenuItem()
        mnuProgPryGouchon = New ToolStripMenuItem()
        mnuProgPryHorGou = New ToolStripMenuItem()
        mnuProgPryOkresGou = New ToolStripMenuItem()
        ToolStripSeparator26 = New ToolStripSeparator()
        mnuProgPryRzeczywiste = New ToolStripMenuItem()
        mnuProgPryZodiakalne = New ToolStripMenuItem()
        mnuProgPryFieldPlane = New ToolStripMenuItem()
        ToolStripSeparator27 = New ToolStripSeparator()
        mnuKluczPrym = New ToolStripMenuItem()
        mnuKluczNaibod = New ToolStripMenuItem()
        mnuKluczSolar = New ToolStripMenuItem()
        mnuKluczPtolemeusz = New ToolStripMenuItem()
        mnuŁukProgresji = New ToolStripMenuItem()
        mnuŁukStopnie = New ToolStripMenuItem()
        mnuŁukUłamek = New ToolStripMenuItem()
        mnuSekundarne = New ToolStripMenuItem()
        mnuHorProgSek = New ToolStripMenuItem()
        mnuProgSekOkres = New ToolStripMenuItem()
        mnuTabelaProgrSek = New ToolStripMenuItem()
        mnuProgresjeSek1 = New ToolStripMenuItem()
        mnuProgresjeSek3 = New ToolStripMenuItem()
        mnuProgSekPor = New ToolStripMenuItem()
        mnuKluczSekundarne = New ToolStripMenuItem()
        mnuKluczMCNaibodSek = New ToolStripMenuItem()
        mnuKluczMCSolarSek = New ToolStripMenuItem()
        mnuKluczArcRASek = New ToolStripMenuItem()
        mnuKluczMCTimeSek = New ToolStripMenuItem()
        mnuKluczRAMC361Sek = New ToolStripMenuItem()
        mnuTercjarne = New ToolStripMenuItem()
        mnuHorProgTer = New ToolStripMenuItem()
        mnuProgTerOkres = New ToolStripMenuItem()
        mnuTabelaProgrTer = New ToolStripMenuItem()
        mnuKluczTercjarne = New ToolStripMenuItem()
        mnuKluczMCNaibodTer = New ToolStripMenuItem()
        mnuKluczMCSolarTer = New ToolStripMenuItem()
        mnuKluczArcRATer = New ToolStripMenuItem()
        mnuKluczMCTimeTer = New ToolStripMenuItem()
        mnuKluczRAMC361Ter = New ToolStripMenuItem()
        mnuDyrekcje = New ToolStripMenuItem()
        mnuDyrekcjePrymarne = New ToolStripMenuItem()
        mnuHorDyrekPry = New ToolStripMenuItem()
        mnuDyrekOkres = New ToolStripMenuItem()
        mnuTabelaDyrekPry = New ToolStripMenuItem()
        mnuDyrekPry1 = New ToolStripMenuItem()
        mnuDyrekPry3 = New ToolStripMenuItem()
        mnuDyrekcjeSolarne = New ToolStripMenuItem()
        mnuHorDyrekSol = New ToolStripMenuItem()
        mnuDyrekOkresSol = New ToolStripMenuItem()
        mnuTabelaDyrkSol = New ToolStripMenuItem()
        mnuDyrekSol1 = New ToolStripMenuItem()
        mnuDyrekSol3 = New ToolStripMenuItem()
        mnuTranzytyDoDyrekcji = New ToolStripMenuItem()
        mnuPlanetariusze = New ToolStripMenuItem()
        mnuSolariusz = New ToolStripMenuItem()
        mnuLunariusz = New ToolStripMenuItem()
        mnuPlanetariusz = New ToolStripMenuItem()
        mnuPlanetaMerkury = New ToolStripMenuItem()
        mnuPlanetaWenus = New ToolStripMenuItem()
        mnuPlanetaMars = New ToolStripMenuItem()
        mnuPlanetaCeres = New ToolStripMenuItem()
        mnuPlanetaJowisz = New ToolStripMenuItem()
        mnuPlanetaSaturn = New ToolStripMenuItem()
        mnuPlanetaUran = New ToolStripMenuItem()
        mnuPlanetaNeptun = New ToolStripMenuItem()
        mnuPlanetaPluton = New ToolStripMenuItem()
        mnuPlanetaEris = New ToolStripMenuItem()
        mnuMidpunkty = New ToolStripMenuItem()
        mnuMidpunktyRad = New ToolStripMenuItem()
        mnuMidpunktyTra = New ToolStripMenuItem()
        ToolStripSeparator8 = New ToolStripSeparator()
        mnuMidTra = New ToolStripMenuItem()
        mnuMidPro = New ToolStripMenuItem()
        mnuMidDyr = New ToolStripMenuItem()
        mnuPlanetoidy = New ToolStripMenuItem()
        mnuPlanetoidyRad = New ToolStripMenuItem()
        mnuTranPlanetoid = New ToolStripMenuItem()
        mnuTrandoPlanetoid = New ToolStripMenuItem()
        mnuTradycyjna = New ToolStripMenuItem()
        mnuArabskie = New ToolStripMenuItem()
        mnuArabskieRad = New ToolStripMenuItem()
        mnuArabskieTra = New ToolStripMenuItem()
        mnuArabskieTab = New ToolStripMenuItem()
        mnuPunktyArabskie = New ToolStripMenuItem()
        mnuUrodzenieNocneTak = New ToolStripMenuItem()
        mnuUrodzenieNocneNie = New ToolStripMenuItem()
        mnuGwiazdy = New ToolStripMenuItem()
        mnuGwiazd38 = New ToolStripMenuItem()
        mnuGwiazd126 = New ToolStripMenuItem()
        mnuPrecesja = New ToolStripMenuItem()
        mnuGwiazdSfer = New ToolStripMenuItem()
        ToolStripSeparator9 = New ToolStripSeparator()
        mnuProfekcje = New ToolStripMenuItem()
        mnuAntiscia = New ToolStripMenuItem()
        mnuFirdaria = New ToolStripMenuItem()
        ToolStripSeparator10 = New ToolStripSeparator()
        mnuSyzygia = New ToolStripMenuItem()
        mnuAnimodar = New ToolStripMenuItem()
        mnuEfemerydy = New ToolStripMenuItem()
        mnuEfemerydyPlanetarne = New ToolStripMenuItem()
        mnuTabelaryczne = New ToolStripMenuItem()
        mnuEfemerGraf = New ToolStripMenuItem()
        mnuEfemerDynam = New ToolStripMenuItem()
        mnuAspektyEfemerydalne = New ToolStripMenuItem()
        mnuAspektyEfemTab = New ToolStripMenuItem()
        mnuAspektyEfemGraf = New ToolStripMenuItem()
        mnuAspektyEfemDynam = New ToolStripMenuItem()
        mnuKalendarzEfem = New ToolStripMenuItem()
        mnuSfera = New ToolStripMenuItem()
        ToolStripSeparator13 = New ToolStripSeparator()
        mnuCykle = New ToolStripMenuItem()
        mnuSzerokosci = New ToolStripMenuItem()
        ToolStripSeparator11 = New ToolStripSeparator()
        mnuAspektyEfem = New ToolStripMenuItem()
        mnuIngresy = New ToolStripMenuItem()
        mnuWielePlanet = New ToolStripMenuItem()
        ToolStripSeparator12 = New ToolStripSeparator()
        mnuKrysztaly = New ToolStripMenuItem()
        mnuTabelaIngresów = New ToolStripMenuItem()
        mnuRetroPlanet = New ToolStripMenuItem()
        ToolStripSeparator14 = New ToolStripSeparator()
        mnuZaćmienia = New ToolStripMenuItem()
        mnuZacKsiezyca = New ToolStripMenuItem()
        mnuZacSlonca = New ToolStripMenuItem()
        mnuZacSloncaZnak = New ToolStripMenuItem()
        mnuBarana = New ToolStripMenuItem()
        mnuByka = New ToolStripMenuItem()
        mnuBliźniat = New ToolStripMenuItem()
        mnuRaka = New ToolStripMenuItem()
        mnuLwa = New ToolStripMenuItem()
        mnuPanny = New ToolStripMenuItem()
        mnuWagi = New ToolStripMenuItem()
        mnuSkorpiona = New ToolStripMenuItem()
        mnuStrzelca = New ToolStripMenuItem()
        mnuKoziorożca = New ToolStripMenuItem()
        mnuWodnika = New ToolStripMenuItem()
        mnuRyb = New ToolStripMenuItem()
        mnuFazy = New ToolStripMenuItem()
        mnuPusty = New ToolStripMenuItem()
        mnuLeonowe = New ToolStripMenuItem()
        mnuDobyLeona = New ToolStripMenuItem()
        mnuDomyLeona = New ToolStripMenuItem()
        mnuPasmaLeona = New ToolStripMenuItem()
        ToolStripSeparator15 = New ToolStripSeparator()
        mnuGodzinyPlanetarne = New ToolStripMenuItem()
        mnuWschodyiZachodyPlanet = New ToolStripMenuItem()
        mnuWZSlonce = New ToolStripMenuItem()
        mnuWZKsiezyc = New ToolStripMenuItem()
        mnuWZMerkury = New ToolStripMenuItem()
        mnuWZWenus = New ToolStripMenuItem()
        mnuWZMars = New ToolStripMenuItem()
        mnuWZCeres = New ToolStripMenuItem()
        mnuWZJowisz = New ToolStripMenuItem()
        mnuWZSaturn = New ToolStripMenuItem()
        mnuWZUran = New ToolStripMenuItem()
        mnuWZNeptun = New ToolStripMenuItem()
        mnuWZPluton = New ToolStripMenuItem()
        mnuWZEris = New ToolStripMenuItem()
        mnuAgnihotra = New ToolStripMenuItem()
        mnuTattwy = New ToolStripMenuItem()
        ToolStripSeparator16 = New ToolStripSeparator()
        mnuFiguryEfem = New ToolStripMenuItem()
        mnuTaniec = New ToolStripMenuItem()
        mnuAstrokar = New ToolStripMenuItem()
        ColorDialog1 = New ColorDialog()
        menuAstrolog2 = New MenuStrip()
        mnuZegary = New ToolStripMenuItem()
        mnuHarmon = New ToolStripMenuItem()
        mnuElekcja = New ToolStripMenuItem()
        mnuBiocykle = New ToolStripMenuItem()
        mnuJonas = New ToolStripMenuItem()
        mnuBiorytmy = New ToolStripMenuItem()
        mnuBiorezonans = New ToolStripMenuItem()
        mnuBiodynam = New ToolStripMenuItem()
        mnuRocznyBio = New ToolStripMenuItem()
        mnuKalendarzBio = New ToolStripMenuItem()
        mnuBiodynamika = New ToolStripMenuItem()
        mnuZodiakKonstelacyjny = New ToolStripMenuItem()
        mnuZodiakStały = New ToolStripMenuItem()
        mnuZodiakZmienny = New ToolStripMenuItem()
        mnuWedyjska = New ToolStripMenuItem()
        mnuHoroskopWedyjski = New ToolStripMenuItem()
        ToolStripSeparator24 = New ToolStripSeparator()
        mnuNakshatryK = New ToolStripMenuItem()
        mnuNakshatryS = New ToolStripMenuItem()
        mnuTattwyDzienne = New ToolStripMenuItem()
        mnuZestaw = New ToolStripMenuItem()
        mnuSpisy = New ToolStripMenuItem()
        mnuOsoby = New ToolStripMenuItem()
        mnuBazy = New ToolStripMenuItem()
        ToolStripSeparator22 = New ToolStripSeparator()
        mnuTransfer3 = New ToolStripMenuItem()
        mnuKonwersja = New ToolStripMenuItem()
        mnuSprawdzSpisy = New ToolStripMenuItem()
        mnuEdycja = New ToolStripMenuItem()
        mnuExcel = New ToolStripMenuItem()
        ToolStripSeparator20 = New ToolStripSeparator()
        mnuMiasta = New ToolStripMenuItem()
        mnuTowns = New ToolStripMenuItem()
        mnuListaKopii = New ToolStripMenuItem()
        ToolStripSeparator21 = New ToolStripSeparator()
        mnuBackup = New ToolStripMenuItem()
        mnuTransfer4 = New ToolStripMenuItem()
        mnuTransfer5 = New ToolStripMenuItem()
        ToolStripSeparator23 = New ToolStripSeparator()
        mnuEdytor = New ToolStripMenuItem()
        mnuPomoc = New ToolStripMenuItem()
        ToolStripSeparator17 = New ToolStripSeparator()
        mnuSymbolikaPlanet = New ToolStripMenuItem()
        mnuZnakiZodiaku = New ToolStripMenuItem()
        mnuSymbolAspekty = New ToolStripMenuItem()
        mnuSymbolFigury = New ToolStripMenuItem()
        ToolStripSeparator19 = New ToolStripSeparator()
        mnuInstrukcja = New ToolStripMenuItem()
        mnuAbout = New ToolStripMenuItem()
        mnuAnimacjaUkładuSłonecznego = New ToolStripMenuItem()
        mnuOdczytPixeli = New ToolStripMenuItem()
        mnuRenrivel = New ToolStripMenuItem()
        ToolStripSeparator18 = New ToolStripSeparator()
        mnuKonfiguracja = New ToolStripMenuItem()
        mnuUstawieniaUzytkownika = New ToolStripMenuItem()
        mnuUstawNasze = New ToolStripMenuItem()
        mnuExit = New ToolStripMenuItem()
        menuForm = New MenuStrip()
        imgDruk = New ToolStripButton()
        mnuDruk = New ToolStripMenuItem()
        imgPDF = New ToolStripMenuItem()
        mnuKopia = New ToolStripMenuItem()
        mnuObraz = New ToolStripMenuItem()
        imgLupa = New ToolStripMenuItem()
        mnuMapKol = New ToolStripMenuItem()
        mnuKolorowana = New ToolStripMenuItem()
        mnuKonturowa = New ToolStripMenuItem()
        mnuMapy = New ToolStripMenuItem()
        mnuSwiat = New ToolStripMenuItem()
        mnuEuropa = New ToolStripMenuItem()
        mnuAfryka = New ToolStripMenuItem()
        mnuAmerykaPln = New ToolStripMenuItem()
        mnuAmerykaSrodk = New ToolStripMenuItem()
        mnuAmerykaPld = New ToolStripMenuItem()
        mnuAustralia = New ToolStripMenuItem()
        mnuAzja = New ToolStripMenuItem()
        mnuBliskiWsch = New ToolStripMenuItem()
        mnuKrok = New ToolStripMenuItem()
        mnuCiagly = New ToolStripMenuItem()
        mnuZmiana = New ToolStripMenuItem()
        mnuAspekty = New ToolStripMenuItem()
        mnuKontynuacja = New ToolStripMenuItem()
        mnuOrbity = New ToolStripMenuItem()
        mnuOrbityHelio = New ToolStripMenuItem()
        mnuOrbityHelioLekkie = New ToolStripMenuItem()
        mnuOrbityHelioCiezkie = New ToolStripMenuItem()
        mnuOrbityGeo = New ToolStripMenuItem()
        mnuOrbityGeoLekkie = New ToolStripMenuItem()
        mnuOrbityGeoCiezkie = New ToolStripMenuItem()
        mnuAnaliza = New ToolStripMenuItem()
        mnuAstrokanM = New ToolStripMenuItem()
        mnuAstrokanC = New ToolStripMenuItem()
        mnuHoroskop = New ToolStripMenuItem()
        mnuDyspozytorzy = New ToolStripMenuItem()
        mnuFigury = New ToolStripMenuItem()
        mnuRektyfikacja = New ToolStripMenuItem()
        mnuRektyfWłasna = New ToolStripMenuItem()
        mnuRektyfTradycyjna = New ToolStripMenuItem()
        mnuRelokacja = New ToolStripMenuItem()
        mnuDerywacja = New ToolStripMenuItem()
        mnuStopnie = New ToolStripMenuItem()
        mnuPlanetarne = New ToolStripMenuItem()
        mnuStopZodEdyt = New ToolStripMenuItem()
        mnuSabianskie = New ToolStripMenuItem()
        mnuInterpretuj = New ToolStripMenuItem()
        mnuMidpunktySort = New ToolStripMenuItem()
        mnuSortStopnie = New ToolStripMenuItem()
        mnuSortPlanety = New ToolStripMenuItem()
        mnuMidpunktyKolka = New ToolStripMenuItem()
        mnuDoradixu = New ToolStripMenuItem()
        mnuWyborAspektow = New ToolStripMenuItem()
        mnuWyborPlanet = New ToolStripMenuItem()
        mnuWektor = New ToolStripMenuItem()
        mnuPowrot = New ToolStripMenuItem()
        mnuPoprzedni = New ToolStripMenuItem()
        mnuNastepny = New ToolStripMenuItem()
        mnuZegAsp = New ToolStripMenuItem()
        mnuDwazegary = New ToolStripMenuItem()
        mnuZmianaMiasta = New ToolStripMenuItem()
        mnuInnyAspekt = New ToolStripMenuItem()
        mnuMundo = New ToolStripMenuItem()
        mnuHorProfek = New ToolStripMenuItem()
        mnuSolProfek = New ToolStripMenuItem()
        mnuPokazGwiazdy = New ToolStripMenuItem()
        mnuUstawWed = New ToolStripMenuItem()
        mnuZapiszGwiazdy = New ToolStripMenuItem()
        mnuWczytajGwiazdy = New ToolStripMenuItem()
        mnuOrby = New ToolStripMenuItem()
        mnuZamienOsoby = New ToolStripMenuItem()
        mnuPółKwi = New ToolStripMenuItem()
        mnuZakres = New ToolStripMenuItem()
        mnuNowy = New ToolStripMenuItem()
        mnuZestaw6 = New ToolStripMenuItem()
        mnuZegarAuto = New ToolStripMenuItem()
        mnuMenu = New ToolStripMenuItem()
        imgZodiak = New ToolStripMenuItem()
        mnuInfo = New ToolStripMenuItem()
        mnuCzas = New ToolStripMenuItem()
        menuHarmon = New MenuStrip()
        mnuRadixHarm = New ToolStripMenuItem()
        mnuTranzytyHarmoniczne = New ToolStripMenuItem()
        mnuTranHarm = New ToolStripMenuItem()
        mnuTranOkresHarm = New ToolStripMenuItem()
        mnuDyrekcjeHarmoniczne = New ToolStripMenuItem()
        mnuDyrekPryHarm = New ToolStripMenuItem()
        mnuDyrekOkresPryHarm = New ToolStripMenuItem()
        mnuDyrekSolHarm = New ToolStripMenuItem()
        mnuDyrekOkresSolHarm = New ToolStripMenuItem()
        mnuPartnerHarm = New ToolStripMenuItem()
        mnuMenuHarm = New ToolStripMenuItem()
        Timer1 = New Timer(components)
        lblSprawdzSpisy = New Label()
        ToolTip1 = New ToolTip(components)
        Panel1 = New Panel()
        picPluton = New PictureBox()
        picNeptun = New PictureBox()
        picUran = New PictureBox()
        picSaturn = New PictureBox()
        picJowisz = New PictureBox()
        picMars = New PictureBox()
        picWenus = New PictureBox()
        picMerkury = New PictureBox()
        picZiemia = New PictureBox()
        picKsiężyc = New PictureBox()
        picSłońce = New PictureBox()
        Timer2 = New Timer(components)
        FolderBrowserDialog1 = New FolderBrowserDialog()
        Timer3 = New Timer(components)
        menuAstrolog1.SuspendLayout()
        menuAstrolog2.SuspendLayout()
        menuForm.SuspendLayout()
        menuHarmon.SuspendLayout()
        Panel1.SuspendLayout()
        CType(picPluton, ComponentModel.ISupportInitialize).BeginInit()
        CType(picNeptun, ComponentModel.ISupportInitialize).BeginInit()
        CType(picUran, ComponentModel.ISupportInitialize).BeginInit()
        CType(picSaturn, ComponentModel.ISupportInitialize).BeginInit()
        CType(picJowisz, ComponentModel.ISupportInitialize).BeginInit()
        CType(picMars, ComponentModel.ISupportInitialize).BeginInit()
        CType(picWenus, ComponentModel.ISupportInitialize).BeginInit()
        CType(picMerkury, ComponentModel.ISupportInitialize).BeginInit()
        CType(picZiemia, ComponentModel.ISupportInitialize).BeginInit()
        CType(picKsiężyc, ComponentModel.ISupportInitialize).BeginInit()
        CType(picSłońce, ComponentModel.ISupportInitialize).BeginInit()
        SuspendLayout()
        ' menuAstrolog1
        menuAstrolog1.BackColor = Color.FromArgb(CByte(0), CByte(0), CByte(64))
        menuAstrolog1.BackgroundImage = CType(resources.GetObject("menuAstrolog1.BackgroundImage"), Image)
        menuAstrolog1.Enabled = False
        menuAstrolog1.Font = New Font("Segoe UI", 11.25F, FontStyle.Italic, GraphicsUnit.Point, CByte(238))
        menuAstrolog1.Items.AddRange(New ToolStripItem() {mnuHoroskopy, mnuTranzyty, mnuProgresje, mnuDyrekcje, mnuPlanetariusze, mnuMidpunkty, mnuPlanetoidy, mnuTradycyjna, mnuEfemerydy, mnuAstrokar})
        menuAstrolog1.Location = New Point(0, 0)
        menuAstrolog1.Name = "menuAstrolog1"
        menuAstrolog1.Padding = New Padding(2)
        menuAstrolog1.ShowItemToolTips = True
        menuAstrolog1.Size = New Size(993, 29)
        menuAstrolog1.Stretch = False
        menuAstrolog1.TabIndex = 1
        ' mnuHoroskopy
        mnuHoroskopy.BackColor = Color.FromArgb(CByte(0), CByte(0), CByte(64))
        mnuHoroskopy.DropDownItems.AddRange(New ToolStripItem() {mnuRadix, mnuWęzłyKsiężycowe, mnuPoczęciowy, mnuPersona, ToolStripSeparator25, mnuEfemerydalny, mnuProjektowany, ToolStripSeparator6, mnuHorarny, mnuMundoskop, mnuPrzestrzen, ToolStripSeparator1, mnuPorównawczy, mnuRelacyjny, mnuKontaktowy, mnuPotrójny, ToolStripSeparator7, mnuSpisBiezacy})
        mnuHoroskopy.Font = New Font("Segoe UI", 12F, FontStyle.Regular, GraphicsUnit.Point, CByte(238))
        mnuHoroskopy.ForeColor = Color.Gold
        mnuHoroskopy.Name = "mnuHoroskopy"
        mnuHoroskopy.Padding = New Padding(2, 0, 2, 0)
        mnuHoroskopy.Size = New Size(86, 25)
        mnuHoroskopy.Text = "Horoskop"
        ' mnuRadix
        mnuRadix.BackColor = Color.FromArgb(CByte(192), CByte(255), CByte(192))
        mnuRadix.Name = "mnuRadix"
        mnuRadix.Size = New Size(342, 26)
        mnuRadix.Text = "Radix"
        ' mnuWęzłyKsiężycowe
        mnuWęzłyKsiężycowe.BackColor = Color.FromArgb(CByte(192), CByte(255), CByte(192))
        mnuWęzłyKsiężycowe.Name = "mnuWęzłyKsiężycowe"
        mnuWęzłyKsiężycowe.Size = New Size(342, 26)
        mnuWęzłyKsiężycowe.Text = "Węzłów księżycowych"
        ' mnuPoczęciowy
        mnuPoczęciowy.BackColor = Color.FromArgb(CByte(255), CByte(192), CByte(192))
        mnuPoczęciowy.Name = "mnuPoczęciowy"
        mnuPoczęciowy.Size = New Size(342, 26)
        mnuPoczęciowy.Text = "Poczęciowy"
        ' mnuPersona
        mnuPersona.BackColor = Color.FromArgb(CByte(255), CByte(192), CByte(192))
        mnuPersona.DropDownItems.AddRange(New ToolStripItem() {mnuPersonaKsiężyc, mnuPersonaMerkury, mnuPersonaWenus, mnuPersonaMars, mnuPersonaCeres, mnuPersonaJowisz, mnuPersonaSaturn, mnuPersonaUran, mnuPersonaNeptun, mnuPersonaPluton, mnuPersonaEris})
        mnuPersona.Name = "mnuPersona"
        mnuPersona.Size = New Size(342, 26)
        mnuPersona.Text = "Osobowości planetarnej"
        ' mnuPersonaKsiężyc
        mnuPersonaKsiężyc.Name = "mnuPersonaKsiężyc"
        mnuPersonaKsiężyc.Size = New Size(139, 26)
        mnuPersonaKsiężyc.Text = "Księżyc"
        ' mnuPersonaMerkury
        mnuPersonaMerkury.Name = "mnuPersonaMerkury"
        mnuPersonaMerkury.Size = New Size(139, 26)
        mnuPersonaMerkury.Text = "Merkury"
        ' mnuPersonaWenus
        mnuPersonaWenus.Name = "mnuPersonaWenus"
        mnuPersonaWenus.Size = New Size(139, 26)
        mnuPersonaWenus.Text = "Wenus"
        ' mnuPersonaMars
        mnuPersonaMars.Name = "mnuPersonaMars"
        mnuPersonaMars.Size = New Size(139, 26)
        mnuPersonaMars.Text = "Mars"
        ' mnuPersonaCeres
        mnuPersonaCeres.Name = "mnuPersonaCeres"
        mnuPersonaCeres.Size = New Size(139, 26)
        mnuPersonaCeres.Text = "Ceres"
        mnuPersonaCeres.Visible = False
        ' mnuPersonaJowisz
        mnuPersonaJowisz.Name = "mnuPersonaJowisz"
        mnuPersonaJowisz.Size = New Size(139, 26)
        mnuPersonaJowisz.Text = "Jowisz"
        ' mnuPersonaSaturn
        mnuPersonaSaturn.Name = "mnuPersonaSaturn"
        mnuPersonaSaturn.Size = New Size(139, 26)
        mnuPersonaSaturn.Text = "Saturn"
        ' mnuPersonaUran
        mnuPersonaUran.Name = "mnuPersonaUran"
        mnuPersonaUran.Size = New Size(139, 26)
        mnuPersonaUran.Text = "Uran"
        ' mnuPersonaNeptun
        mnuPersonaNeptun.Name = "mnuPersonaNeptun"
        mnuPersonaNeptun.Size = New Size(139, 26)
        mnuPersonaNeptun.Text = "Neptun"
        ' mnuPersonaPluton
        mnuPersonaPluton.Name = "mnuPersonaPluton"
        mnuPersonaPluton.Size = New Size(139, 26)
        mnuPersonaPluton.Text = "Pluton"
        ' mnuPersonaEris
        mnuPersonaEris.Name = "mnuPersonaEris"
        mnuPersonaEris.Size = New Size(139, 26)
        mnuPersonaEris.Text = "Eris"
        mnuPersonaEris.Visible = False
        ' ToolStripSeparator25
        ToolStripSeparator25.Name = "ToolStripSeparator25"
        ToolStripSeparator25.Size = New Size(339, 6)
        ' mnuEfemerydalny
        mnuEfemerydalny.BackColor = Color.FromArgb(CByte(255), CByte(255), CByte(192))
        mnuEfemerydalny.Name = "mnuEfemerydalny"
        mnuEfemerydalny.Size = New Size(342, 26)
        mnuEfemerydalny.Text = "Efemerydalny"
        ' mnuProjektowany
        mnuProjektowany.BackColor = Color.FromArgb(CByte(192), CByte(255), CByte(192))
        mnuProjektowany.Name = "mnuProjektowany"
        mnuProjektowany.Size = New Size(342, 26)
        mnuProjektowany.Text = "Projektowany"
        ' ToolStripSeparator6
        ToolStripSeparator6.Name = "ToolStripSeparator6"
        ToolStripSeparator6.Size = New Size(339, 6)
        ' mnuHorarny
        mnuHorarny.BackColor = Color.FromArgb(CByte(255), CByte(255), CByte(192))
        mnuHorarny.Name = "mnuHorarny"
        mnuHorarny.Size = New Size(342, 26)
        mnuHorarny.Text = "Horarny"
        ' mnuMundoskop
        mnuMundoskop.BackColor = Color.FromArgb(CByte(255), CByte(192), CByte(192))
        mnuMundoskop.Name = "mnuMundoskop"
        mnuMundoskop.Size = New Size(342, 26)
        mnuMundoskop.Text = "Mundoskop"
        ' mnuPrzestrzen
        mnuPrzestrzen.BackColor = Color.FromArgb(CByte(192), CByte(255), CByte(192))
        mnuPrzestrzen.Name = "mnuPrzestrzen"
        mnuPrzestrzen.Size = New Size(342, 26)
        mnuPrzestrzen.Text = "Przestrzeń lokalna"
        ' ToolStripSeparator1
        ToolStripSeparator1.Name = "ToolStripSeparator1"
        ToolStripSeparator1.Size = New Size(339, 6)
        ' mnuPorównawczy
        mnuPorównawczy.BackColor = Color.FromArgb(CByte(255), CByte(192), CByte(192))
        mnuPorównawczy.Name = "mnuPorównawczy"
        mnuPorównawczy.Size = New Size(342, 26)
        mnuPorównawczy.Text = "Porównawczy"
        ' mnuRelacyjny
        mnuRelacyjny.BackColor = Color.FromArgb(CByte(255), CByte(192), CByte(192))
        mnuRelacyjny.Name = "mnuRelacyjny"
        mnuRelacyjny.Size = New Size(342, 26)
        mnuRelacyjny.Text = "Relacyjny"
        ' mnuKontaktowy
        mnuKontaktowy.BackColor = Color.FromArgb(CByte(224), CByte(224), CByte(224))
        mnuKontaktowy.DropDownItems.AddRange(New ToolStripItem() {mnuPoKrotszymLuku, mnuOdOsobyStarszej, mnuOdOsobyMłodszej, mnuDlaTrzechOsób, mnuWektorChwili, mnuKontZegar})
        mnuKontaktowy.Name = "mnuKontaktowy"
        mnuKontaktowy.Size = New Size(342, 26)
        mnuKontaktowy.Text = "Kontaktowy"
        ' mnuPoKrotszymLuku
        mnuPoKrotszymLuku.BackColor = Color.FromArgb(CByte(255), CByte(192), CByte(192))
        mnuPoKrotszymLuku.Name = "mnuPoKrotszymLuku"
        mnuPoKrotszymLuku.Size = New Size(291, 26)
        mnuPoKrotszymLuku.Text = "Po krótszym łuku"
        ' mnuOdOsobyStarszej
        mnuOdOsobyStarszej.BackColor = Color.FromArgb(CByte(255), CByte(192), CByte(192))
        mnuOdOsobyStarszej.Name = "mnuOdOsobyStarszej"
        mnuOdOsobyStarszej.Size = New Size(291, 26)
        mnuOdOsobyStarszej.Text = "Od osoby starszej do młodszej"
        ' mnuOdOsobyMłodszej
        mnuOdOsobyMłodszej.BackColor = Color.FromArgb(CByte(255), CByte(192), CByte(192))
        mnuOdOsobyMłodszej.Name = "mnuOdOsobyMłodszej"
        mnuOdOsobyMłodszej.Size = New Size(291, 26)
        mnuOdOsobyMłodszej.Text = "Od osoby młodszej do starszej"
        ' mnuDlaTrzechOsób
        mnuDlaTrzechOsób.BackColor = Color.FromArgb(CByte(255), CByte(192), CByte(192))
        mnuDlaTrzechOsób.Name = "mnuDlaTrzechOsób"
        mnuDlaTrzechOsób.Size = New Size(291, 26)
        mnuDlaTrzechOsób.Text = "Trzech osób"
        ' mnuWektorChwili
        mnuWektorChwili.BackColor = Color.FromArgb(CByte(192), CByte(255), CByte(192))
        mnuWektorChwili.Name = "mnuWektorChwili"
        mnuWektorChwili.Size = New Size(291, 26)
        mnuWektorChwili.Text = "Wektor chwili"
        ' mnuKontZegar
        mnuKontZegar.BackColor = Color.FromArgb(CByte(192), CByte(255), CByte(192))
        mnuKontZegar.Name = "mnuKontZegar"
        mnuKontZegar.Size = New Size(291, 26)
        mnuKontZegar.Text = "Zegar kontaktowy"
        ' mnuPotrójny
        mnuPotrójny.BackColor = Color.FromArgb(CByte(255), CByte(192), CByte(192))
        mnuPotrójny.Name = "mnuPotrójny"
        mnuPotrójny.Size = New Size(342, 26)
        mnuPotrójny.Text = "Potrójny"
        ' ToolStripSeparator7
        ToolStripSeparator7.Name = "ToolStripSeparator7"
        ToolStripSeparator7.Size = New Size(339, 6)
        ' mnuSpisBiezacy
        mnuSpisBiezacy.BackColor = Color.Green
        mnuSpisBiezacy.ForeColor = Color.White
        mnuSpisBiezacy.Name = "mnuSpisBiezacy"
        mnuSpisBiezacy.Size = New Size(342, 26)
        mnuSpisBiezacy.Text = "Odtwórz horoskop ze spisu bieżącego"
        ' mnuTranzyty
        mnuTranzyty.DropDownItems.AddRange(New ToolStripItem() {mnuHoroskopTranzytowy, mnuZegarTranzytowy, mnuTranzytyOkresowe, ToolStripSeparator5, mnuMundoskopTranzytowy, mnuTranzytypor, mnuTranzytydoKontakt, ToolStripSeparator2, mnuSzukAspPla, mnuSzukAspDom, mnuFiguryTranzytowe, ToolStripSeparator4, mnuTabAspPla, mnuAspektyG, mnuTabAspDom, mnuTranzytydoDomów, ToolStripSeparator3, mnuKalendarzTranzyt})
        mnuTranzyty.Font = New Font("Segoe UI", 11.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(238))
        mnuTranzyty.ForeColor = Color.Gold
        mnuTranzyty.Name = "mnuTranzyty"
        mnuTranzyty.Padding = New Padding(2, 0, 2, 0)
        mnuTranzyty.Size = New Size(71, 25)
        mnuTranzyty.Text = "Tranzyty"
        ' mnuHoroskopTranzytowy
        mnuHoroskopTranzytowy.BackColor = Color.FromArgb(CByte(255), CByte(255), CByte(192))
        mnuHoroskopTranzytowy.Name = "mnuHoroskopTranzytowy"
        mnuHoroskopTranzytowy.Size = New Size(376, 24)
        mnuHoroskopTranzytowy.Text = "Horoskop tranzytowy"
        ' mnuZegarTranzytowy
        mnuZegarTranzytowy.BackColor = Color.FromArgb(CByte(192), CByte(255), CByte(192))
        mnuZegarTranzytowy.Name = "mnuZegarTranzytowy"
        mnuZegarTranzytowy.Size = New Size(376, 24)
        mnuZegarTranzytowy.Text = "Zegar tranzytowy"
        ' mnuTranzytyOkresowe
        mnuTranzytyOkresowe.BackColor = Color.FromArgb(CByte(255), CByte(255), CByte(192))
        mnuTranzytyOkresowe.Name = "mnuTranzytyOkresowe"
        mnuTranzytyOkresowe.Size = New Size(376, 24)
        mnuTranzytyOkresowe.Text = "Tranzyty okresowe"
        ' ToolStripSeparator5
        ToolStripSeparator5.Name = "ToolStripSeparator5"
        ToolStripSeparator5.Size = New Size(373, 6)
        ' mnuMundoskopTranzytowy
        mnuMundoskopTranzytowy.BackColor = Color.FromArgb(CByte(255), CByte(255), CByte(192))
        mnuMundoskopTranzytowy.Name = "mnuMundoskopTranzytowy"
        mnuMundoskopTranzytowy.Size = New Size(376, 24)
        mnuMundoskopTranzytowy.Text = "Mundoskop tranzytowy (tMundoskop)"
        ' mnuTranzytypor
        mnuTranzytypor.BackColor = Color.FromArgb(CByte(255), CByte(192), CByte(192))
        mnuTranzytypor.Name = "mnuTranzytypor"
        mnuTranzytypor.Size = New Size(376, 24)
        mnuTranzytypor.Text = "Tranzyty do horoskopu porównawczego"
        ' mnuTranzytydoKontakt
        mnuTranzytydoKontakt.BackColor = Color.FromArgb(CByte(255), CByte(192), CByte(192))
        mnuTranzytydoKontakt.DropDownItems.AddRange(New ToolStripItem() {PoKrótszymŁukuToolStripMenuItem, OdOsobyStarszejToolStripMenuItem, OdOsobyMłodszejToolStripMenuItem})
        mnuTranzytydoKontakt.Name = "mnuTranzytydoKontakt"
        mnuTranzytydoKontakt.Size = New Size(376, 24)
        mnuTranzytydoKontakt.Text = "Tranzyty do horoskopu kontaktowego"
        ' PoKrótszymŁukuToolStripMenuItem
        PoKrótszymŁukuToolStripMenuItem.Name = "PoKrótszymŁukuToolStripMenuItem"
        PoKrótszymŁukuToolStripMenuItem.Size = New Size(206, 24)
        PoKrótszymŁukuToolStripMenuItem.Text = "Po krótszym łuku"
        ' OdOsobyStarszejToolStripMenuItem
        OdOsobyStarszejToolStripMenuItem.Name = "OdOsobyStarszejToolStripMenuItem"
        OdOsobyStarszejToolStripMenuItem.Size = New Size(206, 24)
        OdOsobyStarszejToolStripMenuItem.Text = "Od osoby starszej"
        ' OdOsobyMłodszejToolStripMenuItem
        OdOsobyMłodszejToolStripMenuItem.Name = "OdOsobyMłodszejToolStripMenuItem"
        OdOsobyMłodszejToolStripMenuItem.Size = New Size(206, 24)
        OdOsobyMłodszejToolStripMenuItem.Text = "Od osoby młodszej"
        ' ToolStripSeparator2
        ToolStripSeparator2.Name = "ToolStripSeparator2"
        ToolStripSeparator2.Size = New Size(373, 6)
        ' mnuSzukAspPla
        mnuSzukAspPla.BackColor = Color.FromArgb(CByte(255), CByte(192), CByte(192))
        mnuSzukAspPla.Name = "mnuSzukAspPla"
        mnuSzukAspPla.Size = New Size(376, 24)
        mnuSzukAspPla.Text = "Szukanie aspektu do planety radix"
        ' mnuSzukAspDom
        mnuSzukAspDom.BackColor = Color.FromArgb(CByte(255), CByte(192), CByte(192))
        mnuSzukAspDom.Name = "mnuSzukAspDom"
        mnuSzukAspDom.Size = New Size(376, 24)
        mnuSzukAspDom.Text = "Szukanie aspektu do wierzchołka domu"
        ' mnuFiguryTranzytowe
        mnuFiguryTranzytowe.BackColor = Color.FromArgb(CByte(255), CByte(255), CByte(192))
        mnuFiguryTranzytowe.Name = "mnuFiguryTranzytowe"
        mnuFiguryTranzytowe.Size = New Size(376, 24)
        mnuFiguryTranzytowe.Text = "Szukanie figur tranzytowych"
        ' ToolStripSeparator4
        ToolStripSeparator4.Name = "ToolStripSeparator4"
        ToolStripSeparator4.Size = New Size(373, 6)
        ' mnuTabAspPla
        mnuTabAspPla.BackColor = Color.FromArgb(CByte(255), CByte(192), CByte(192))
        mnuTabAspPla.Name = "mnuTabAspPla"
        mnuTabAspPla.Size = New Size(376, 24)
        mnuTabAspPla.Text = "Tabela aspektów do planety radix"
        ' mnuAspektyG
        mnuAspektyG.BackColor = Color.FromArgb(CByte(255), CByte(192), CByte(192))
        mnuAspektyG.DropDownItems.AddRange(New ToolStripItem() {mnuMiesięczne, mnuRoczne, mnuTrzyletnie})
        mnuAspektyG.Name = "mnuAspektyG"
        mnuAspektyG.Size = New Size(376, 24)
        mnuAspektyG.Text = "Tabela aspektów do planet natalnych"
        ' mnuMiesięczne
        mnuMiesięczne.Name = "mnuMiesięczne"
        mnuMiesięczne.Size = New Size(260, 24)
        mnuMiesięczne.Text = "Miesięcznych planet lekkich"
        ' mnuRoczne
        mnuRoczne.Name = "mnuRoczne"
        mnuRoczne.Size = New Size(260, 24)
        mnuRoczne.Text = "Rocznych planet ciężkich"
        ' mnuTrzyletnie
        mnuTrzyletnie.Name = "mnuTrzyletnie"
        mnuTrzyletnie.Size = New Size(260, 24)
        mnuTrzyletnie.Text = "Trzyletnich planet ciężkich"
        ' mnuTabAspDom
        mnuTabAspDom.BackColor = Color.FromArgb(CByte(255), CByte(192), CByte(192))
        mnuTabAspDom.Name = "mnuTabAspDom"
        mnuTabAspDom.Size = New Size(376, 24)
        mnuTabAspDom.Text = "Tabela aspektów do wierzchołka domu"
        ' mnuTranzytydoDomów
        mnuTranzytydoDomów.BackColor = Color.FromArgb(CByte(255), CByte(192), CByte(192))
        mnuTranzytydoDomów.DropDownItems.AddRange(New ToolStripItem() {mnuDomyLekkie, mnuDomyCiężkie})
        mnuTranzytydoDomów.Name = "mnuTranzytydoDomów"
        mnuTranzytydoDomów.Size = New Size(376, 24)
        mnuTranzytydoDomów.Text = "Tabela tranzytów planet w domach natalnych"
        ' mnuDomyLekkie
        mnuDomyLekkie.Name = "mnuDomyLekkie"
        mnuDomyLekkie.Size = New Size(303, 24)
        mnuDomyLekkie.Text = "Rocznych planet lekkich i Księżyca"
        ' mnuDomyCiężkie
        mnuDomyCiężkie.Name = "mnuDomyCiężkie"
        mnuDomyCiężkie.Size = New Size(303, 24)
        mnuDomyCiężkie.Text = "Dwunastoletnich planet ciężkich"
        ' ToolStripSeparator3
        ToolStripSeparator3.Name = "ToolStripSeparator3"
        ToolStripSeparator3.Size = New Size(373, 6)
        ' mnuKalendarzTranzyt
        mnuKalendarzTranzyt.BackColor = Color.FromArgb(CByte(255), CByte(255), CByte(192))
        mnuKalendarzTranzyt.Name = "mnuKalendarzTranzyt"
        mnuKalendarzTranzyt.Size = New Size(376, 24)
        mnuKalendarzTranzyt.Text = "Kalendarz tranzytowy"
        ' mnuProgresje
        mnuProgresje.DropDownItems.AddRange(New ToolStripItem() {mnuPrymarne, mnuSekundarne, mnuTercjarne})
        mnuProgresje.Font = New Font("Segoe UI", 11.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(238))
        mnuProgresje.ForeColor = Color.Gold
        mnuProgresje.Name = "mnuProgresje"
        mnuProgresje.Padding = New Padding(2, 0, 2, 0)
        mnuProgresje.Size = New Size(79, 25)
        mnuProgresje.Text = "Progresje"
        ' mnuPrymarne
        mnuPrymarne.BackColor = Color.FromArgb(CByte(224), CByte(224), CByte(224))
        mnuPrymarne.DropDownItems.AddRange(New ToolStripItem() {mnuProgPryGouchon, ToolStripSeparator26, mnuProgPryRzeczywiste, mnuProgPryZodiakalne, mnuProgPryFieldPlane, ToolStripSeparator27, mnuKluczPrym, mnuŁukProgresji})
        mnuPrymarne.Name = "mnuPrymarne"
        mnuPrymarne.Size = New Size(155, 24)
        mnuPrymarne.Text = "Prymarne"
        ' mnuProgPryGouchon
        mnuProgPryGouchon.BackColor = Color.FromArgb(CByte(255), CByte(255), CByte(192))
        mnuProgPryGouchon.DropDownItems.AddRange(New ToolStripItem() {mnuProgPryHorGou, mnuProgPryOkresGou})
        mnuProgPryGouchon.Name = "mnuProgPryGouchon"
        mnuProgPryGouchon.Size = New Size(235, 24)
        mnuProgPryGouchon.Text = "Progresje wg Gouchona"
        ' mnuProgPryHorGou
        mnuProgPryHorGou.BackColor = SystemColors.ActiveCaption
        mnuProgPryHorGou.Name = "mnuProgPryHorGou"
        mnuProgPryHorGou.Size = New Size(231, 24)
        mnuProgPryHorGou.Text = "Horoskop progresywny"
        ' mnuProgPryOkresGou
        mnuProgPryOkresGou.BackColor = Color.FromArgb(CByte(224), CByte(224), CByte(224))
        mnuProgPryOkresGou.Name = "mnuProgPryOkresGou"
        mnuProgPryOkresGou.Size = New Size(231, 24)
        mnuProgPryOkresGou.Text = "Progresje okresowe"
        ' ToolStripSeparator26
        ToolStripSeparator26.Name = "ToolStripSeparator26"
        ToolStripSeparator26.Size = New Size(232, 6)
        ' mnuProgPryRzeczywiste
        mnuProgPryRzeczywiste.BackColor = Color.FromArgb(CByte(255), CByte(192), CByte(192))
        mnuProgPryRzeczywiste.Name = "mnuProgPryRzeczywiste"
        mnuProgPryRzeczywiste.Size = New Size(235, 24)
        mnuProgPryRzeczywiste.Text = "Progresje Mundane"
        ' mnuProgPryZodiakalne
        mnuProgPryZodiakalne.BackColor = Color.FromArgb(CByte(255), CByte(192), CByte(192))
        mnuProgPryZodiakalne.Name = "mnuProgPryZodiakalne"
        mnuProgPryZodiakalne.Size = New Size(235, 24)
        mnuProgPryZodiakalne.Text = "Progresje zodiakalne"
        ' mnuProgPryFieldPlane
        mnuProgPryFieldPlane.BackColor = Color.FromArgb(CByte(255), CByte(192), CByte(192))
        mnuProgPryFieldPlane.Name = "mnuProgPryFieldPlane"
        mnuProgPryFieldPlane.Size = New Size(235, 24)
        mnuProgPryFieldPlane.Text = "Progresje Field Plane"
        ' ToolStripSeparator27
        ToolStripSeparator27.Name = "ToolStripSeparator27"
        ToolStripSeparator27.Size = New Size(232, 6)
        ' mnuKluczPrym
        mnuKluczPrym.BackColor = Color.FromArgb(CByte(224), CByte(224), CByte(224))
        mnuKluczPrym.DropDownItems.AddRange(New ToolStripItem() {mnuKluczNaibod, mnuKluczSolar, mnuKluczPtolemeusz})
        mnuKluczPrym.Name = "mnuKluczPrym"
        mnuKluczPrym.Size = New Size(235, 24)
        mnuKluczPrym.Text = "Klucz obliczeń"
        ' mnuKluczNaibod
        mnuKluczNaibod.BackColor = Color.FromArgb(CByte(224), CByte(224), CByte(224))
        mnuKluczNaibod.Name = "mnuKluczNaibod"
        mnuKluczNaibod.Size = New Size(371, 24)
        mnuKluczNaibod.Text = "Naiboda 0° 59' 08"" RA łuku progresji = 1 rok"
        ' mnuKluczSolar
        mnuKluczSolar.BackColor = Color.FromArgb(CByte(224), CByte(224), CByte(224))
        mnuKluczSolar.Enabled = False
        mnuKluczSolar.Name = "mnuKluczSolar"
        mnuKluczSolar.Size = New Size(371, 24)
        mnuKluczSolar.Text = "Placidusa ruch dzienny Słońca w RA = 1 rok"
        ' mnuKluczPtolemeusz
        mnuKluczPtolemeusz.BackColor = Color.FromArgb(CByte(224), CByte(224), CByte(224))
        mnuKluczPtolemeusz.Enabled = False
        mnuKluczPtolemeusz.Name = "mnuKluczPtolemeusz"
        mnuKluczPtolemeusz.Size = New Size(371, 24)
        mnuKluczPtolemeusz.Text = "Ptolemeusza 1° RA łuku progresji = 1 rok"
        ' mnuŁukProgresji
        mnuŁukProgresji.BackColor = Color.FromArgb(CByte(224), CByte(224), CByte(224))
        mnuŁukProgresji.DropDownItems.AddRange(New ToolStripItem() {mnuŁukStopnie, mnuŁukUłamek})
        mnuŁukProgresji.Name = "mnuŁukProgresji"
        mnuŁukProgresji.Size = New Size(235, 24)
        mnuŁukProgresji.Text = "Łuk progresji w tabeli"
        ' mnuŁukStopnie
        mnuŁukStopnie.BackColor = Color.FromArgb(CByte(224), CByte(224), CByte(224))
        mnuŁukStopnie.Checked = True
        mnuŁukStopnie.CheckState = CheckState.Checked
        mnuŁukStopnie.Name = "mnuŁukStopnie"
        mnuŁukStopnie.Size = New Size(149, 24)
        mnuŁukStopnie.Text = "12° 10' 44"""
        ' mnuŁukUłamek
        mnuŁukUłamek.BackColor = Color.FromArgb(CByte(224), CByte(224), CByte(224))
        mnuŁukUłamek.Name = "mnuŁukUłamek"
        mnuŁukUłamek.Size = New Size(149, 24)
        mnuŁukUłamek.Text = "12,1789"
        ' mnuSekundarne
        mnuSekundarne.BackColor = Color.FromArgb(CByte(224), CByte(224), CByte(224))
        mnuSekundarne.DropDownItems.AddRange(New ToolStripItem() {mnuHorProgSek, mnuProgSekOkres, mnuTabelaProgrSek, mnuProgSekPor, mnuKluczSekundarne})
        mnuSekundarne.Name = "mnuSekundarne"
        mnuSekundarne.Size = New Size(155, 24)
        mnuSekundarne.Text = "Sekundarne"
        ' mnuHorProgSek
        mnuHorProgSek.BackColor = Color.FromArgb(CByte(255), CByte(255), CByte(192))
        mnuHorProgSek.Name = "mnuHorProgSek"
        mnuHorProgSek.Size = New Size(323, 24)
        mnuHorProgSek.Text = "Horoskop progresywny"
        ' mnuProgSekOkres
        mnuProgSekOkres.BackColor = Color.FromArgb(CByte(255), CByte(255), CByte(192))
        mnuProgSekOkres.Name = "mnuProgSekOkres"
        mnuProgSekOkres.Size = New Size(323, 24)
        mnuProgSekOkres.Text = "Progresje okresowe"
        ' mnuTabelaProgrSek
        mnuTabelaProgrSek.BackColor = Color.FromArgb(CByte(255), CByte(192), CByte(192))
        mnuTabelaProgrSek.DropDownItems.AddRange(New ToolStripItem() {mnuProgresjeSek1, mnuProgresjeSek3})
        mnuTabelaProgrSek.Name = "mnuTabelaProgrSek"
        mnuTabelaProgrSek.Size = New Size(323, 24)
        mnuTabelaProgrSek.Text = "Tabela aspektów do planet natalnych"
        ' mnuProgresjeSek1
        mnuProgresjeSek1.BackColor = Color.FromArgb(CByte(224), CByte(224), CByte(224))
        mnuProgresjeSek1.Name = "mnuProgresjeSek1"
        mnuProgresjeSek1.Size = New Size(149, 24)
        mnuProgresjeSek1.Text = "Rocznych"
        ' mnuProgresjeSek3
        mnuProgresjeSek3.BackColor = Color.FromArgb(CByte(224), CByte(224), CByte(224))
        mnuProgresjeSek3.Name = "mnuProgresjeSek3"
        mnuProgresjeSek3.Size = New Size(149, 24)
        mnuProgresjeSek3.Text = "Trzeletnich"
        ' mnuProgSekPor
        mnuProgSekPor.BackColor = Color.FromArgb(CByte(255), CByte(192), CByte(192))
        mnuProgSekPor.Name = "mnuProgSekPor"
        mnuProgSekPor.Size = New Size(323, 24)
        mnuProgSekPor.Text = "Progresje porównawcze"
        ' mnuKluczSekundarne
        mnuKluczSekundarne.BackColor = Color.FromArgb(CByte(224), CByte(224), CByte(224))
        mnuKluczSekundarne.DropDownItems.AddRange(New ToolStripItem() {mnuKluczMCNaibodSek, mnuKluczMCSolarSek, mnuKluczArcRASek, mnuKluczMCTimeSek, mnuKluczRAMC361Sek})
        mnuKluczSekundarne.Name = "mnuKluczSekundarne"
        mnuKluczSekundarne.Size = New Size(323, 24)
        mnuKluczSekundarne.Text = "Klucz obliczeń"
        ' mnuKluczMCNaibodSek
        mnuKluczMCNaibodSek.BackColor = Color.FromArgb(CByte(224), CByte(224), CByte(224))
        mnuKluczMCNaibodSek.Name = "mnuKluczMCNaibodSek"
        mnuKluczMCNaibodSek.Size = New Size(284, 24)
        mnuKluczMCNaibodSek.Text = "Naiboda 0° 59' 08"" RA = 1 rok "
        ' mnuKluczMCSolarSek
        mnuKluczMCSolarSek.BackColor = Color.FromArgb(CByte(224), CByte(224), CByte(224))
        mnuKluczMCSolarSek.Enabled = False
        mnuKluczMCSolarSek.Name = "mnuKluczMCSolarSek"
        mnuKluczMCSolarSek.Size = New Size(284, 24)
        mnuKluczMCSolarSek.Text = "Dzienny łuk solarny  = 1 rok"
        ' mnuKluczArcRASek
        mnuKluczArcRASek.BackColor = Color.FromArgb(CByte(224), CByte(224), CByte(224))
        mnuKluczArcRASek.Enabled = False
        mnuKluczArcRASek.Name = "mnuKluczArcRASek"
        mnuKluczArcRASek.Size = New Size(284, 24)
        mnuKluczArcRASek.Text = "Dzienny łuk RA = 1 rok"
        ' mnuKluczMCTimeSek
        mnuKluczMCTimeSek.BackColor = Color.FromArgb(CByte(224), CByte(224), CByte(224))
        mnuKluczMCTimeSek.Enabled = False
        mnuKluczMCTimeSek.Name = "mnuKluczMCTimeSek"
        mnuKluczMCTimeSek.Size = New Size(284, 24)
        mnuKluczMCTimeSek.Text = "Czasowy 1 dzień = 1 rok"
        ' mnuKluczRAMC361Sek
        mnuKluczRAMC361Sek.BackColor = Color.FromArgb(CByte(224), CByte(224), CByte(224))
        mnuKluczRAMC361Sek.Enabled = False
        mnuKluczRAMC361Sek.Name = "mnuKluczRAMC361Sek"
        mnuKluczRAMC361Sek.Size = New Size(284, 24)
        mnuKluczRAMC361Sek.Text = "Dzienny łuk RAMC 361° = 1 rok"
        ' mnuTercjarne
        mnuTercjarne.BackColor = Color.FromArgb(CByte(224), CByte(224), CByte(224))
        mnuTercjarne.DropDownItems.AddRange(New ToolStripItem() {mnuHorProgTer, mnuProgTerOkres, mnuTabelaProgrTer, mnuKluczTercjarne})
        mnuTercjarne.Name = "mnuTercjarne"
        mnuTercjarne.Size = New Size(155, 24)
        mnuTercjarne.Text = "Tercjarne"
        ' mnuHorProgTer
        mnuHorProgTer.BackColor = Color.FromArgb(CByte(255), CByte(255), CByte(192))
        mnuHorProgTer.Name = "mnuHorProgTer"
        mnuHorProgTer.Size = New Size(385, 24)
        mnuHorProgTer.Text = "Horoskop progresywny"
        ' mnuProgTerOkres
        mnuProgTerOkres.BackColor = Color.FromArgb(CByte(255), CByte(255), CByte(192))
        mnuProgTerOkres.Name = "mnuProgTerOkres"
        mnuProgTerOkres.Size = New Size(385, 24)
        mnuProgTerOkres.Text = "Progresje okresowe"
        ' mnuTabelaProgrTer
        mnuTabelaProgrTer.BackColor = Color.FromArgb(CByte(255), CByte(192), CByte(192))
        mnuTabelaProgrTer.Name = "mnuTabelaProgrTer"
        mnuTabelaProgrTer.Size = New Size(385, 24)
        mnuTabelaProgrTer.Text = "Tabela rocznych aspektów do planet natalnych"
        ' mnuKluczTercjarne
        mnuKluczTercjarne.BackColor = Color.Silver
        mnuKluczTercjarne.DropDownItems.AddRange(New ToolStripItem() {mnuKluczMCNaibodTer, mnuKluczMCSolarTer, mnuKluczArcRATer, mnuKluczMCTimeTer, mnuKluczRAMC361Ter})
        mnuKluczTercjarne.Name = "mnuKluczTercjarne"
        mnuKluczTercjarne.Size = New Size(385, 24)
        mnuKluczTercjarne.Text = "Klucz obliczeń"
        ' mnuKluczMCNaibodTer
        mnuKluczMCNaibodTer.BackColor = Color.FromArgb(CByte(224), CByte(224), CByte(224))
        mnuKluczMCNaibodTer.Name = "mnuKluczMCNaibodTer"
        mnuKluczMCNaibodTer.Size = New Size(284, 24)
        mnuKluczMCNaibodTer.Text = "Naiboda 0° 59' 08"" RA = 1 rok "
        ' mnuKluczMCSolarTer
        mnuKluczMCSolarTer.AccessibleDescription = ""
        mnuKluczMCSolarTer.BackColor = Color.FromArgb(CByte(224), CByte(224), CByte(224))
        mnuKluczMCSolarTer.Enabled = False
        mnuKluczMCSolarTer.Name = "mnuKluczMCSolarTer"
        mnuKluczMCSolarTer.Size = New Size(284, 24)
        mnuKluczMCSolarTer.Text = "Dzienny łuk solarny  = 1 rok"
        ' mnuKluczArcRATer
        mnuKluczArcRATer.BackColor = Color.FromArgb(CByte(224), CByte(224), CByte(224))
        mnuKluczArcRATer.Enabled = False
        mnuKluczArcRATer.Name = "mnuKluczArcRATer"
        mnuKluczArcRATer.Size = New Size(284, 24)
        mnuKluczArcRATer.Text = "Dzienny łuk RA = 1 rok"
        ' mnuKluczMCTimeTer
        mnuKluczMCTimeTer.BackColor = Color.FromArgb(CByte(224), CByte(224), CByte(224))
        mnuKluczMCTimeTer.Enabled = False
        mnuKluczMCTimeTer.Name = "mnuKluczMCTimeTer"
        mnuKluczMCTimeTer.Size = New Size(284, 24)
        mnuKluczMCTimeTer.Text = "Czasowy 1 dzień = 1 rok"
        ' mnuKluczRAMC361Ter
        mnuKluczRAMC361Ter.BackColor = Color.FromArgb(CByte(224), CByte(224), CByte(224))
        mnuKluczRAMC361Ter.Enabled = False
        mnuKluczRAMC361Ter.Name = "mnuKluczRAMC361Ter"
        mnuKluczRAMC361Ter.Size = New Size(284, 24)
        mnuKluczRAMC361Ter.Text = "Dzienny łuk RAMC 361° = 1 rok"
        ' mnuDyrekcje
        mnuDyrekcje.DropDownItems.AddRange(New ToolStripItem() {mnuDyrekcjePrymarne, mnuDyrekcjeSolarne, mnuTranzytyDoDyrekcji})
        mnuDyrekcje.Font = New Font("Segoe UI", 11.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(238))
        mnuDyrekcje.ForeColor = Color.Gold
        mnuDyrekcje.Name = "mnuDyrekcje"
        mnuDyrekcje.Padding = New Padding(2, 0, 2, 0)
        mnuDyrekcje.Size = New Size(74, 25)
        mnuDyrekcje.Text = "Dyrekcje"
        ' mnuDyrekcjePrymarne
        mnuDyrekcjePrymarne.BackColor = Color.FromArgb(CByte(224), CByte(224), CByte(224))
        mnuDyrekcjePrymarne.DropDownItems.AddRange(New ToolStripItem() {mnuHorDyrekPry, mnuDyrekOkres, mnuTabelaDyrekPry})
        mnuDyrekcjePrymarne.Name = "mnuDyrekcjePrymarne"
        mnuDyrekcjePrymarne.Size = New Size(209, 24)
        mnuDyrekcjePrymarne.Text = "Prymarne"
        ' mnuHorDyrekPry
        mnuHorDyrekPry.BackColor = Color.FromArgb(CByte(255), CByte(255), CByte(192))
        mnuHorDyrekPry.Name = "mnuHorDyrekPry"
        mnuHorDyrekPry.Size = New Size(323, 24)
        mnuHorDyrekPry.Text = "Horoskop dyrekcyjny"
        ' mnuDyrekOkres
        mnuDyrekOkres.BackColor = Color.FromArgb(CByte(255), CByte(255), CByte(192))
        mnuDyrekOkres.Name = "mnuDyrekOkres"
        mnuDyrekOkres.Size = New Size(323, 24)
        mnuDyrekOkres.Text = "Dyrekcje okresowe"
        ' mnuTabelaDyrekPry
        mnuTabelaDyrekPry.BackColor = Color.FromArgb(CByte(255), CByte(192), CByte(192))
        mnuTabelaDyrekPry.DropDownItems.AddRange(New ToolStripItem() {mnuDyrekPry1, mnuDyrekPry3})
        mnuTabelaDyrekPry.Name = "mnuTabelaDyrekPry"
        mnuTabelaDyrekPry.Size = New Size(323, 24)
        mnuTabelaDyrekPry.Text = "Tabela aspektów do planet natalnych"
        ' mnuDyrekPry1
        mnuDyrekPry1.BackColor = Color.FromArgb(CByte(224), CByte(224), CByte(224))
        mnuDyrekPry1.Name = "mnuDyrekPry1"
        mnuDyrekPry1.Size = New Size(148, 24)
        mnuDyrekPry1.Text = "Rocznych"
        ' mnuDyrekPry3
        mnuDyrekPry3.BackColor = Color.FromArgb(CByte(224), CByte(224), CByte(224))
        mnuDyrekPry3.Name = "mnuDyrekPry3"
        mnuDyrekPry3.Size = New Size(148, 24)
        mnuDyrekPry3.Text = "Trzyletnich"
        ' mnuDyrekcjeSolarne
        mnuDyrekcjeSolarne.BackColor = Color.FromArgb(CByte(224), CByte(224), CByte(224))
        mnuDyrekcjeSolarne.DropDownItems.AddRange(New ToolStripItem() {mnuHorDyrekSol, mnuDyrekOkresSol, mnuTabelaDyrkSol})
        mnuDyrekcjeSolarne.Name = "mnuDyrekcjeSolarne"
        mnuDyrekcjeSolarne.Size = New Size(209, 24)
        mnuDyrekcjeSolarne.Text = "Łuku solarnego"
        ' mnuHorDyrekSol
        mnuHorDyrekSol.BackColor = Color.FromArgb(CByte(255), CByte(255), CByte(192))
        mnuHorDyrekSol.Name = "mnuHorDyrekSol"
        mnuHorDyrekSol.Size = New Size(323, 24)
        mnuHorDyrekSol.Text = "Horoskop dyrekcyjny"
        ' mnuDyrekOkresSol
        mnuDyrekOkresSol.BackColor = Color.FromArgb(CByte(255), CByte(255), CByte(192))
        mnuDyrekOkresSol.Name = "mnuDyrekOkresSol"
        mnuDyrekOkresSol.Size = New Size(323, 24)
        mnuDyrekOkresSol.Text = "Dyrekcje okresowe"
        ' mnuTabelaDyrkSol
        mnuTabelaDyrkSol.BackColor = Color.FromArgb(CByte(255), CByte(192), CByte(192))
        mnuTabelaDyrkSol.DropDownItems.AddRange(New ToolStripItem() {mnuDyrekSol1, mnuDyrekSol3})
        mnuTabelaDyrkSol.Name = "mnuTabelaDyrkSol"
        mnuTabelaDyrkSol.Size = New Size(323, 24)
        mnuTabelaDyrkSol.Text = "Tabela aspektów do planet natalnych"
        ' mnuDyrekSol1
        mnuDyrekSol1.BackColor = Color.FromArgb(CByte(224), CByte(224), CByte(224))
        mnuDyrekSol1.Name = "mnuDyrekSol1"
        mnuDyrekSol1.Size = New Size(148, 24)
        mnuDyrekSol1.Text = "Rocznych"
        ' mnuDyrekSol3
        mnuDyrekSol3.BackColor = Color.FromArgb(CByte(224), CByte(224), CByte(224))
        mnuDyrekSol3.Name = "mnuDyrekSol3"
        mnuDyrekSol3.Size = New Size(148, 24)
        mnuDyrekSol3.Text = "Trzyletnich"
        ' mnuTranzytyDoDyrekcji
        mnuTranzytyDoDyrekcji.BackColor = Color.FromArgb(CByte(255), CByte(255), CByte(192))
        mnuTranzytyDoDyrekcji.Name = "mnuTranzytyDoDyrekcji"
        mnuTranzytyDoDyrekcji.Size = New Size(209, 24)
        mnuTranzytyDoDyrekcji.Text = "Tranzyty do dyrekcji"
        ' mnuPlanetariusze
        mnuPlanetariusze.DropDownItems.AddRange(New ToolStripItem() {mnuSolariusz, mnuLunariusz, mnuPlanetariusz})
        mnuPlanetariusze.Font = New Font("Segoe UI", 11.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(238))
        mnuPlanetariusze.ForeColor = Color.Gold
        mnuPlanetariusze.Name = "mnuPlanetariusze"
        mnuPlanetariusze.Padding = New Padding(2, 0, 2, 0)
        mnuPlanetariusze.Size = New Size(104, 25)
        mnuPlanetariusze.Text = "Planetariusze"
        ' mnuSolariusz
        mnuSolariusz.BackColor = Color.FromArgb(CByte(192), CByte(255), CByte(192))
        mnuSolariusz.Name = "mnuSolariusz"
        mnuSolariusz.Size = New Size(157, 24)
        mnuSolariusz.Text = "Solariusz"
        ' mnuLunariusz
        mnuLunariusz.BackColor = Color.FromArgb(CByte(192), CByte(255), CByte(192))
        mnuLunariusz.Name = "mnuLunariusz"
        mnuLunariusz.Size = New Size(157, 24)
        mnuLunariusz.Text = "Lunariusz"
        ' mnuPlanetariusz
        mnuPlanetariusz.BackColor = Color.FromArgb(CByte(255), CByte(192), CByte(192))
        mnuPlanetariusz.DropDownItems.AddRange(New ToolStripItem() {mnuPlanetaMerkury, mnuPlanetaWenus, mnuPlanetaMars, mnuPlanetaCeres, mnuPlanetaJowisz, mnuPlanetaSaturn, mnuPlanetaUran, mnuPlanetaNeptun, mnuPlanetaPluton, mnuPlanetaEris})
        mnuPlanetariusz.Name = "mnuPlanetariusz"
        mnuPlanetariusz.Size = New Size(157, 24)
        mnuPlanetariusz.Text = "Planetariusz"
        ' mnuPlanetaMerkury
        mnuPlanetaMerkury.BackColor = Color.FromArgb(CByte(224), CByte(224), CByte(224))
        mnuPlanetaMerkury.Name = "mnuPlanetaMerkury"
        mnuPlanetaMerkury.Size = New Size(131, 24)
        mnuPlanetaMerkury.Text = "Merkury"
        ' mnuPlanetaWenus
        mnuPlanetaWenus.BackColor = Color.FromArgb(CByte(224), CByte(224), CByte(224))
        mnuPlanetaWenus.Name = "mnuPlanetaWenus"
        mnuPlanetaWenus.Size = New Size(131, 24)
        mnuPlanetaWenus.Text = "Wenus"
        ' mnuPlanetaMars
        mnuPlanetaMars.BackColor = Color.FromArgb(CByte(224), CByte(224), CByte(224))
        mnuPlanetaMars.Name = "mnuPlanetaMars"
        mnuPlanetaMars.Size = New Size(131, 24)
        mnuPlanetaMars.Text = "Mars"
        ' mnuPlanetaCeres
        mnuPlanetaCeres.BackColor = Color.FromArgb(CByte(224), CByte(224), CByte(224))
        mnuPlanetaCeres.Name = "mnuPlanetaCeres"
        mnuPlanetaCeres.Size = New Size(131, 24)
        mnuPlanetaCeres.Text = "Ceres"
        ' mnuPlanetaJowisz
        mnuPlanetaJowisz.BackColor = Color.Silver
        mnuPlanetaJowisz.Name = "mnuPlanetaJowisz"
        mnuPlanetaJowisz.Size = New Size(131, 24)
        mnuPlanetaJowisz.Text = "Jowisz"
        ' mnuPlanetaSaturn
        mnuPlanetaSaturn.BackColor = Color.Silver
        mnuPlanetaSaturn.Name = "mnuPlanetaSaturn"
        mnuPlanetaSaturn.Size = New Size(131, 24)
        mnuPlanetaSaturn.Text = "Saturn"
        ' mnuPlanetaUran
        mnuPlanetaUran.BackColor = Color.Silver
        mnuPlanetaUran.Name = "mnuPlanetaUran"
        mnuPlanetaUran.Size = New Size(131, 24)
        mnuPlanetaUran.Text = "Uran"
        ' mnuPlanetaNeptun
        mnuPlanetaNeptun.BackColor = Color.Silver
        mnuPlanetaNeptun.Name = "mnuPlanetaNeptun"
        mnuPlanetaNeptun.Size = New Size(131, 24)
        mnuPlanetaNeptun.Text = "Neptun"
        ' mnuPlanetaPluton
        mnuPlanetaPluton.BackColor = Color.Silver
        mnuPlanetaPluton.Name = "mnuPlanetaPluton"
        mnuPlanetaPluton.Size = New Size(131, 24)
        mnuPlanetaPluton.Text = "Pluton"
        ' mnuPlanetaEris
        mnuPlanetaEris.BackColor = Color.Silver
        mnuPlanetaEris.Name = "mnuPlanetaEris"
        mnuPlanetaEris.Size = New Size(131, 24)
        mnuPlanetaEris.Text = "Eris"
        ' mnuMidpunkty
        mnuMidpunkty.DropDownItems.AddRange(New ToolStripItem() {mnuMidpunktyRad, mnuMidpunktyTra, ToolStripSeparator8, mnuMidTra, mnuMidPro, mnuMidDyr})
        mnuMidpunkty.Font = New Font("Segoe UI", 11.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(238))
        mnuMidpunkty.ForeColor = Color.Gold
        mnuMidpunkty.Name = "mnuMidpunkty"
        mnuMidpunkty.Padding = New Padding(2, 0, 2, 0)
        mnuMidpunkty.Size = New Size(87, 25)
        mnuMidpunkty.Text = "Midpunkty"
        ' mnuMidpunktyRad
        mnuMidpunktyRad.BackColor = Color.FromArgb(CByte(255), CByte(192), CByte(192))
        mnuMidpunktyRad.Name = "mnuMidpunktyRad"
        mnuMidpunktyRad.Size = New Size(371, 24)
        mnuMidpunktyRad.Text = "Radixowe"
        ' mnuMidpunktyTra
        mnuMidpunktyTra.BackColor = Color.FromArgb(CByte(255), CByte(255), CByte(192))
        mnuMidpunktyTra.Name = "mnuMidpunktyTra"
        mnuMidpunktyTra.Size = New Size(371, 24)
        mnuMidpunktyTra.Text = "Tranzyty okresowe do midpunktów radix"
        ' ToolStripSeparator8
        ToolStripSeparator8.Name = "ToolStripSeparator8"
        ToolStripSeparator8.Size = New Size(368, 6)
        ' mnuMidTra
        mnuMidTra.BackColor = Color.FromArgb(CByte(255), CByte(255), CByte(192))
        mnuMidTra.Name = "mnuMidTra"
        mnuMidTra.Size = New Size(371, 24)
        mnuMidTra.Text = "Midpunkty tranzytowe do radixu"
        ' mnuMidPro
        mnuMidPro.BackColor = Color.FromArgb(CByte(255), CByte(255), CByte(192))
        mnuMidPro.Name = "mnuMidPro"
        mnuMidPro.Size = New Size(371, 24)
        mnuMidPro.Text = "Midpunkty progresji sekundarnych do radixu"
        ' mnuMidDyr
        mnuMidDyr.BackColor = Color.FromArgb(CByte(255), CByte(255), CByte(192))
        mnuMidDyr.Name = "mnuMidDyr"
        mnuMidDyr.Size = New Size(371, 24)
        mnuMidDyr.Text = "Midpunkty dyrekcji prymarnych do radixu"
        ' mnuPlanetoidy
        mnuPlanetoidy.DropDownItems.AddRange(New ToolStripItem() {mnuPlanetoidyRad, mnuTranPlanetoid, mnuTrandoPlanetoid})
        mnuPlanetoidy.Font = New Font("Segoe UI", 11.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(238))
        mnuPlanetoidy.ForeColor = Color.Gold
        mnuPlanetoidy.Name = "mnuPlanetoidy"
        mnuPlanetoidy.Padding = New Padding(2, 0, 2, 0)
        mnuPlanetoidy.Size = New Size(87, 25)
        mnuPlanetoidy.Text = "Planetoidy"
        ' mnuPlanetoidyRad
        mnuPlanetoidyRad.BackColor = Color.FromArgb(CByte(255), CByte(192), CByte(192))
        mnuPlanetoidyRad.Name = "mnuPlanetoidyRad"
        mnuPlanetoidyRad.Size = New Size(222, 24)
        mnuPlanetoidyRad.Text = "Planetoidy radix"
        ' mnuTranPlanetoid
        mnuTranPlanetoid.BackColor = Color.FromArgb(CByte(255), CByte(255), CByte(192))
        mnuTranPlanetoid.Name = "mnuTranPlanetoid"
        mnuTranPlanetoid.Size = New Size(222, 24)
        mnuTranPlanetoid.Text = "Tranzyty planetoid"
        ' mnuTrandoPlanetoid
        mnuTrandoPlanetoid.BackColor = Color.FromArgb(CByte(255), CByte(255), CByte(192))
        mnuTrandoPlanetoid.Name = "mnuTrandoPlanetoid"
        mnuTrandoPlanetoid.Size = New Size(222, 24)
        mnuTrandoPlanetoid.Text = "Tranzyty do planetoid"
        ' mnuTradycyjna
        mnuTradycyjna.DropDownItems.AddRange(New ToolStripItem() {mnuArabskie, mnuGwiazdy, ToolStripSeparator9, mnuProfekcje, mnuAntiscia, mnuFirdaria, ToolStripSeparator10, mnuSyzygia, mnuAnimodar})
        mnuTradycyjna.Font = New Font("Segoe UI", 11.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(238))
        mnuTradycyjna.ForeColor = Color.Gold
        mnuTradycyjna.Name = "mnuTradycyjna"
        mnuTradycyjna.Size = New Size(164, 25)
        mnuTradycyjna.Text = "Astrologia Tradycyjna"
        ' mnuArabskie
        mnuArabskie.BackColor = Color.FromArgb(CByte(255), CByte(192), CByte(192))
        mnuArabskie.DropDownItems.AddRange(New ToolStripItem() {mnuArabskieRad, mnuArabskieTra, mnuArabskieTab, mnuPunktyArabskie})
        mnuArabskie.Font = New Font("Segoe UI", 11.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(238))
        mnuArabskie.ForeColor = SystemColors.ControlText
        mnuArabskie.Name = "mnuArabskie"
        mnuArabskie.Padding = New Padding(2, 0, 2, 0)
        mnuArabskie.Size = New Size(237, 22)
        mnuArabskie.Text = "Punkty Arabskie"
        ' mnuArabskieRad
        mnuArabskieRad.BackColor = Color.FromArgb(CByte(224), CByte(224), CByte(224))
        mnuArabskieRad.Name = "mnuArabskieRad"
        mnuArabskieRad.Size = New Size(424, 24)
        mnuArabskieRad.Text = "Punkty arabskie radixowe podstawowe"
        ' mnuArabskieTra
        mnuArabskieTra.BackColor = Color.Silver
        mnuArabskieTra.Name = "mnuArabskieTra"
        mnuArabskieTra.Size = New Size(424, 24)
        mnuArabskieTra.Text = "Tranzyty do punktów arabskich podstawowych"
        ' mnuArabskieTab
        mnuArabskieTab.BackColor = SystemColors.ActiveCaption
        mnuArabskieTab.Name = "mnuArabskieTab"
        mnuArabskieTab.Size = New Size(424, 24)
        mnuArabskieTab.Text = "Tabela punktów arabskich radixowych rozszerzonych"
        ' mnuPunktyArabskie
        mnuPunktyArabskie.BackColor = Color.FromArgb(CByte(224), CByte(224), CByte(224))
        mnuPunktyArabskie.DropDownItems.AddRange(New ToolStripItem() {mnuUrodzenieNocneTak, mnuUrodzenieNocneNie})
        mnuPunktyArabskie.Name = "mnuPunktyArabskie"
        mnuPunktyArabskie.Size = New Size(424, 24)
        mnuPunktyArabskie.Text = "Urodzenie nocne"
        ' mnuUrodzenieNocneTak
        mnuUrodzenieNocneTak.BackColor = Color.FromArgb(CByte(224), CByte(224), CByte(224))
        mnuUrodzenieNocneTak.Name = "mnuUrodzenieNocneTak"
        mnuUrodzenieNocneTak.Size = New Size(310, 24)
        mnuUrodzenieNocneTak.Text = "Urodzenie nocne uwzględniane"
        ' mnuUrodzenieNocneNie
        mnuUrodzenieNocneNie.BackColor = Color.FromArgb(CByte(224), CByte(224), CByte(224))
        mnuUrodzenieNocneNie.Name = "mnuUrodzenieNocneNie"
        mnuUrodzenieNocneNie.Size = New Size(310, 24)
        mnuUrodzenieNocneNie.Text = "Urodzenie nocne nie uwzględniane"
        ' mnuGwiazdy
        mnuGwiazdy.BackColor = Color.FromArgb(CByte(224), CByte(224), CByte(224))
        mnuGwiazdy.DropDownItems.AddRange(New ToolStripItem() {mnuGwiazd38, mnuGwiazd126, mnuPrecesja, mnuGwiazdSfer})
        mnuGwiazdy.Font = New Font("Segoe UI", 11.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(238))
        mnuGwiazdy.ForeColor = SystemColors.ControlText
        mnuGwiazdy.Name = "mnuGwiazdy"
        mnuGwiazdy.Padding = New Padding(2, 0, 2, 0)
        mnuGwiazdy.Size = New Size(237, 22)
        mnuGwiazdy.Text = "Gwiazdy stałe"
        ' mnuGwiazd38
        mnuGwiazd38.BackColor = Color.FromArgb(CByte(255), CByte(192), CByte(192))
        mnuGwiazd38.Name = "mnuGwiazd38"
        mnuGwiazd38.Size = New Size(311, 24)
        mnuGwiazd38.Text = "38 najważniejszych gwiazd do 2m5"
        ' mnuGwiazd126
        mnuGwiazd126.BackColor = Color.FromArgb(CByte(255), CByte(192), CByte(192))
        mnuGwiazd126.Name = "mnuGwiazd126"
        mnuGwiazd126.Size = New Size(311, 24)
        mnuGwiazd126.Text = "135 ważniejszych gwiazd i mgławic"
        ' mnuPrecesja
        mnuPrecesja.BackColor = Color.FromArgb(CByte(255), CByte(192), CByte(192))
        mnuPrecesja.Name = "mnuPrecesja"
        mnuPrecesja.Size = New Size(311, 24)
        mnuPrecesja.Text = "Tranzyty precesyjne gwiazd"
        ' mnuGwiazdSfer
        mnuGwiazdSfer.BackColor = Color.FromArgb(CByte(255), CByte(255), CByte(192))
        mnuGwiazdSfer.Name = "mnuGwiazdSfer"
        mnuGwiazdSfer.Size = New Size(311, 24)
        mnuGwiazdSfer.Text = "Współrzędne sferyczne gwiazd"
        ' ToolStripSeparator9
        ToolStripSeparator9.Name = "ToolStripSeparator9"
        ToolStripSeparator9.Size = New Size(230, 6)
        ' mnuProfekcje
        mnuProfekcje.BackColor = Color.FromArgb(CByte(255), CByte(192), CByte(192))
        mnuProfekcje.Name = "mnuProfekcje"
        mnuProfekcje.Size = New Size(233, 24)
        mnuProfekcje.Text = "Profekcja"
        ' mnuAntiscia
        mnuAntiscia.BackColor = Color.FromArgb(CByte(255), CByte(192), CByte(192))
        mnuAntiscia.Name = "mnuAntiscia"
        mnuAntiscia.Size = New Size(233, 24)
        mnuAntiscia.Text = "Antiscia"
        ' mnuFirdaria
        mnuFirdaria.BackColor = Color.FromArgb(CByte(255), CByte(192), CByte(192))
        mnuFirdaria.Font = New Font("Segoe UI", 11.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(238))
        mnuFirdaria.ForeColor = SystemColors.ControlText
        mnuFirdaria.Name = "mnuFirdaria"
        mnuFirdaria.Padding = New Padding(2, 0, 2, 0)
        mnuFirdaria.Size = New Size(237, 22)
        mnuFirdaria.Text = "Firdaria"
        ' ToolStripSeparator10
        ToolStripSeparator10.Name = "ToolStripSeparator10"
        ToolStripSeparator10.Size = New Size(230, 6)
        ' mnuSyzygia
        mnuSyzygia.BackColor = Color.FromArgb(CByte(255), CByte(192), CByte(192))
        mnuSyzygia.Name = "mnuSyzygia"
        mnuSyzygia.Size = New Size(233, 24)
        mnuSyzygia.Text = "Syzygia"
        ' mnuAnimodar
        mnuAnimodar.BackColor = Color.FromArgb(CByte(255), CByte(192), CByte(192))
        mnuAnimodar.Name = "mnuAnimodar"
        mnuAnimodar.Size = New Size(233, 24)
        mnuAnimodar.Text = "Animodar - rektyfikacja"
        ' mnuEfemerydy
        mnuEfemerydy.DropDownItems.AddRange(New ToolStripItem() {mnuEfemerydyPlanetarne, mnuAspektyEfemerydalne, mnuKalendarzEfem, mnuSfera, ToolStripSeparator13, mnuCykle, mnuSzerokosci, ToolStripSeparator11, mnuAspektyEfem, mnuIngresy, mnuWielePlanet, ToolStripSeparator12, mnuKrysztaly, mnuTabelaIngresów, mnuRetroPlanet, ToolStripSeparator14, mnuZaćmienia, mnuFazy, mnuPusty, mnuLeonowe, ToolStripSeparator15, mnuGodzinyPlanetarne, mnuWschodyiZachodyPlanet, mnuAgnihotra, mnuTattwy, ToolStripSeparator16, mnuFiguryEfem, mnuTaniec})
        mnuEfemerydy.Font = New Font("Segoe UI", 11.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(238))
        mnuEfemerydy.ForeColor = Color.Gold
        mnuEfemerydy.Name = "mnuEfemerydy"
        mnuEfemerydy.Padding = New Padding(2, 0, 2, 0)
        mnuEfemerydy.Size = New Size(87, 25)
        mnuEfemerydy.Text = "Efemerydy"
        ' mnuEfemerydyPlanetarne
        mnuEfemerydyPlanetarne.BackColor = Color.FromArgb(CByte(255), CByte(255), CByte(192))
        mnuEfemerydyPlanetarne.DropDownItems.AddRange(New ToolStripItem() {mnuTabelaryczne, mnuEfemerGraf, mnuEfemerDynam})
        mnuEfemerydyPlanetarne.Name = "mnuEfemerydyPlanetarne"
        mnuEfemerydyPlanetarne.Size = New Size(337, 24)
        mnuEfemerydyPlanetarne.Text = "Efemerydy planetarne"
        ' mnuTabelaryczne
        mnuTabelaryczne.BackColor = Color.FromArgb(CByte(224), CByte(224), CByte(224))
        mnuTabelaryczne.Name = "mnuTabelaryczne"
        mnuTabelaryczne.Size = New Size(163, 24)
        mnuTabelaryczne.Text = "Tabelaryczne"
        ' mnuEfemerGraf
        mnuEfemerGraf.BackColor = Color.Silver
        mnuEfemerGraf.Name = "mnuEfemerGraf"
        mnuEfemerGraf.Size = New Size(163, 24)
        mnuEfemerGraf.Text = "Graficzne"
        ' mnuEfemerDynam
        mnuEfemerDynam.BackColor = Color.FromArgb(CByte(224), CByte(224), CByte(224))
        mnuEfemerDynam.Name = "mnuEfemerDynam"
        mnuEfemerDynam.Size = New Size(163, 24)
        mnuEfemerDynam.Text = "Dynamiczne"
        ' mnuAspektyEfemerydalne
        mnuAspektyEfemerydalne.BackColor = Color.FromArgb(CByte(255), CByte(255), CByte(192))
        mnuAspektyEfemerydalne.DropDownItems.AddRange(New ToolStripItem() {mnuAspektyEfemTab, mnuAspektyEfemGraf, mnuAspektyEfemDynam})
        mnuAspektyEfemerydalne.Name = "mnuAspektyEfemerydalne"
        mnuAspektyEfemerydalne.Size = New Size(337, 24)
        mnuAspektyEfemerydalne.Text = "Aspekty efemerydalne"
        ' mnuAspektyEfemTab
        mnuAspektyEfemTab.BackColor = Color.FromArgb(CByte(224), CByte(224), CByte(224))
        mnuAspektyEfemTab.Name = "mnuAspektyEfemTab"
        mnuAspektyEfemTab.Size = New Size(163, 24)
        mnuAspektyEfemTab.Text = "Tabelaryczne"
        ' mnuAspektyEfemGraf
        mnuAspektyEfemGraf.BackColor = Color.Silver
        mnuAspektyEfemGraf.Name = "mnuAspektyEfemGraf"
        mnuAspektyEfemGraf.Size = New Size(163, 24)
        mnuAspektyEfemGraf.Text = "Graficzne"
        ' mnuAspektyEfemDynam
        mnuAspektyEfemDynam.BackColor = Color.FromArgb(CByte(224), CByte(224), CByte(224))
        mnuAspektyEfemDynam.Name = "mnuAspektyEfemDynam"
        mnuAspektyEfemDynam.Size = New Size(163, 24)
        mnuAspektyEfemDynam.Text = "Dynamiczne"
        ' mnuKalendarzEfem
        mnuKalendarzEfem.BackColor = Color.FromArgb(CByte(255), CByte(255), CByte(192))
        mnuKalendarzEfem.Name = "mnuKalendarzEfem"
        mnuKalendarzEfem.Size = New Size(337, 24)
        mnuKalendarzEfem.Text = "Kalendarz efemerydalny"
        ' mnuSfera
        mnuSfera.BackColor = Color.FromArgb(CByte(255), CByte(255), CByte(192))
        mnuSfera.Name = "mnuSfera"
        mnuSfera.Size = New Size(337, 24)
        mnuSfera.Text = "Współrzędne sferyczne planet"
        ' ToolStripSeparator13
        ToolStripSeparator13.Name = "ToolStripSeparator13"
        ToolStripSeparator13.Size = New Size(334, 6)
        ' mnuCykle
        mnuCykle.BackColor = Color.FromArgb(CByte(192), CByte(255), CByte(192))
        mnuCykle.Name = "mnuCykle"
        mnuCykle.Size = New Size(337, 24)
        mnuCykle.Text = "Cykle deklinacyjne"
        ' mnuSzerokosci
        mnuSzerokosci.AccessibleDescription = ""
        mnuSzerokosci.BackColor = Color.FromArgb(CByte(192), CByte(255), CByte(192))
        mnuSzerokosci.Name = "mnuSzerokosci"
        mnuSzerokosci.Size = New Size(337, 24)
        mnuSzerokosci.Text = "Cykle szerokości ekliptycznych"
        ' ToolStripSeparator11
        ToolStripSeparator11.Name = "ToolStripSeparator11"
        ToolStripSeparator11.Size = New Size(334, 6)
        ' mnuAspektyEfem
        mnuAspektyEfem.BackColor = Color.FromArgb(CByte(192), CByte(255), CByte(192))
        mnuAspektyEfem.Name = "mnuAspektyEfem"
        mnuAspektyEfem.Size = New Size(337, 24)
        mnuAspektyEfem.Text = "Szukanie aspektu"
        ' mnuIngresy
        mnuIngresy.BackColor = Color.FromArgb(CByte(192), CByte(255), CByte(192))
        mnuIngresy.Name = "mnuIngresy"
        mnuIngresy.Size = New Size(337, 24)
        mnuIngresy.Text = "Szukanie ingresu"
        ' mnuWielePlanet
        mnuWielePlanet.BackColor = Color.FromArgb(CByte(255), CByte(255), CByte(192))
        mnuWielePlanet.Name = "mnuWielePlanet"
        mnuWielePlanet.Size = New Size(337, 24)
        mnuWielePlanet.Text = "Szukanie grup aspektów"
        ' ToolStripSeparator12
        ToolStripSeparator12.Name = "ToolStripSeparator12"
        ToolStripSeparator12.Size = New Size(334, 6)
        ' mnuKrysztaly
        mnuKrysztaly.BackColor = Color.FromArgb(CByte(192), CByte(255), CByte(192))
        mnuKrysztaly.Name = "mnuKrysztaly"
        mnuKrysztaly.Size = New Size(337, 24)
        mnuKrysztaly.Text = "Tabela i linie aspektów efemerydalnych"
        ' mnuTabelaIngresów
        mnuTabelaIngresów.BackColor = Color.FromArgb(CByte(192), CByte(255), CByte(192))
        mnuTabelaIngresów.Name = "mnuTabelaIngresów"
        mnuTabelaIngresów.Size = New Size(337, 24)
        mnuTabelaIngresów.Text = "Tabela ingresów planetarnych"
        ' mnuRetroPlanet
        mnuRetroPlanet.BackColor = Color.FromArgb(CByte(255), CByte(255), CByte(192))
        mnuRetroPlanet.Name = "mnuRetroPlanet"
        mnuRetroPlanet.Size = New Size(337, 24)
        mnuRetroPlanet.Text = "Tabela retrogradacji planet i planetoid"
        ' ToolStripSeparator14
        ToolStripSeparator14.Name = "ToolStripSeparator14"
        ToolStripSeparator14.Size = New Size(334, 6)
        ' mnuZaćmienia
        mnuZaćmienia.BackColor = Color.FromArgb(CByte(192), CByte(255), CByte(192))
        mnuZaćmienia.DropDownItems.AddRange(New ToolStripItem() {mnuZacKsiezyca, mnuZacSlonca, mnuZacSloncaZnak})
        mnuZaćmienia.Name = "mnuZaćmienia"
        mnuZaćmienia.Size = New Size(337, 24)
        mnuZaćmienia.Text = "Zaćmienia"
        ' mnuZacKsiezyca
        mnuZacKsiezyca.BackColor = Color.FromArgb(CByte(224), CByte(224), CByte(224))
        mnuZacKsiezyca.Name = "mnuZacKsiezyca"
        mnuZacKsiezyca.Size = New Size(252, 24)
        mnuZacKsiezyca.Text = "Zaćmienia Księżyca"
        ' mnuZacSlonca
        mnuZacSlonca.BackColor = Color.FromArgb(CByte(255), CByte(255), CByte(192))
        mnuZacSlonca.Name = "mnuZacSlonca"
        mnuZacSlonca.Size = New Size(252, 24)
        mnuZacSlonca.Text = "Zaćmienia Słońca"
        ' mnuZacSloncaZnak
        mnuZacSloncaZnak.BackColor = Color.FromArgb(CByte(255), CByte(255), CByte(192))
        mnuZacSloncaZnak.DropDownItems.AddRange(New ToolStripItem() {mnuBarana, mnuByka, mnuBliźniat, mnuRaka, mnuLwa, mnuPanny, mnuWagi, mnuSkorpiona, mnuStrzelca, mnuKoziorożca, mnuWodnika, mnuRyb})
        mnuZacSloncaZnak.Name = "mnuZacSloncaZnak"
        mnuZacSloncaZnak.Size = New Size(252, 24)
        mnuZacSloncaZnak.Text = "Zaćmienie Słońca w znaku"
        ' mnuBarana
        mnuBarana.BackColor = Color.FromArgb(CByte(255), CByte(192), CByte(192))
        mnuBarana.Name = "mnuBarana"
        mnuBarana.Size = New Size(152, 24)
        mnuBarana.Text = "Barana"
        ' mnuByka
        mnuByka.BackColor = Color.FromArgb(CByte(255), CByte(255), CByte(192))
        mnuByka.Name = "mnuByka"
        mnuByka.Size = New Size(152, 24)
        mnuByka.Text = "Byka"
        ' mnuBliźniat
        mnuBliźniat.BackColor = Color.FromArgb(CByte(192), CByte(255), CByte(192))
        mnuBliźniat.Name = "mnuBliźniat"
        mnuBliźniat.Size = New Size(152, 24)
        mnuBliźniat.Text = "Bliźniat"
        ' mnuRaka
        mnuRaka.BackColor = Color.LightBlue
        mnuRaka.Name = "mnuRaka"
        mnuRaka.Size = New Size(152, 24)
        mnuRaka.Text = "Raka"
        ' mnuLwa
        mnuLwa.BackColor = Color.FromArgb(CByte(255), CByte(192), CByte(192))
        mnuLwa.Name = "mnuLwa"
        mnuLwa.Size = New Size(152, 24)
        mnuLwa.Text = "Lwa"
        ' mnuPanny
        mnuPanny.BackColor = Color.FromArgb(CByte(255), CByte(255), CByte(192))
        mnuPanny.Name = "mnuPanny"
        mnuPanny.Size = New Size(152, 24)
        mnuPanny.Text = "Panny"
        ' mnuWagi
        mnuWagi.BackColor = Color.FromArgb(CByte(192), CByte(255), CByte(192))
        mnuWagi.Name = "mnuWagi"
        mnuWagi.Size = New Size(152, 24)
        mnuWagi.Text = "Wagi"
        ' mnuSkorpiona
        mnuSkorpiona.BackColor = Color.LightBlue
        mnuSkorpiona.Name = "mnuSkorpiona"
        mnuSkorpiona.Size = New Size(152, 24)
        mnuSkorpiona.Text = "Skorpiona"
        ' mnuStrzelca
        mnuStrzelca.BackColor = Color.FromArgb(CByte(255), CByte(192), CByte(192))
        mnuStrzelca.Name = "mnuStrzelca"
        mnuStrzelca.Size = New Size(152, 24)
        mnuStrzelca.Text = "Strzelca"
        ' mnuKoziorożca
        mnuKoziorożca.BackColor = Color.FromArgb(CByte(255), CByte(255), CByte(192))
        mnuKoziorożca.Name = "mnuKoziorożca"
        mnuKoziorożca.Size = New Size(152, 24)
        mnuKoziorożca.Text = "Koziorożca"
        ' mnuWodnika
        mnuWodnika.BackColor = Color.FromArgb(CByte(192), CByte(255), CByte(192))
        mnuWodnika.Name = "mnuWodnika"
        mnuWodnika.Size = New Size(152, 24)
        mnuWodnika.Text = "Wodnika"
        ' mnuRyb
        mnuRyb.BackColor = Color.LightBlue
        mnuRyb.Name = "mnuRyb"
        mnuRyb.Size = New Size(152, 24)
        mnuRyb.Text = "Ryb"
        ' mnuFazy
        mnuFazy.BackColor = Color.FromArgb(CByte(192), CByte(255), CByte(192))
        mnuFazy.Name = "mnuFazy"
        mnuFazy.Size = New Size(337, 24)
        mnuFazy.Text = "Fazy Księżyca"
        ' mnuPusty
        mnuPusty.BackColor = Color.FromArgb(CByte(255), CByte(255), CByte(192))
        mnuPusty.Name = "mnuPusty"
        mnuPusty.Size = New Size(337, 24)
        mnuPusty.Text = "Jałowy Bieg Księżyca"
        ' mnuLeonowe
        mnuLeonowe.BackColor = Color.FromArgb(CByte(255), CByte(255), CByte(192))
        mnuLeonowe.DropDownItems.AddRange(New ToolStripItem() {mnuDobyLeona, mnuDomyLeona, mnuPasmaLeona})
        mnuLeonowe.Name = "mnuLeonowe"
        mnuLeonowe.Size = New Size(337, 24)
        mnuLeonowe.Text = "Doby, domy i pasma księżycowe"
        ' mnuDobyLeona
        mnuDobyLeona.BackColor = Color.FromArgb(CByte(224), CByte(224), CByte(224))
        mnuDobyLeona.Name = "mnuDobyLeona"
        mnuDobyLeona.Size = New Size(282, 24)
        mnuDobyLeona.Text = "Doby księżycowe"
        ' mnuDomyLeona
        mnuDomyLeona.BackColor = Color.FromArgb(CByte(224), CByte(224), CByte(224))
        mnuDomyLeona.Name = "mnuDomyLeona"
        mnuDomyLeona.Size = New Size(282, 24)
        mnuDomyLeona.Text = "Progresywne domy księżycowe"
        ' mnuPasmaLeona
        mnuPasmaLeona.BackColor = Color.FromArgb(CByte(224), CByte(224), CByte(224))
        mnuPasmaLeona.Name = "mnuPasmaLeona"
        mnuPasmaLeona.Size = New Size(282, 24)
        mnuPasmaLeona.Text = "Pasma posadowienia Księżyca"
        ' ToolStripSeparator15
        ToolStripSeparator15.Name = "ToolStripSeparator15"
        ToolStripSeparator15.Size = New Size(334, 6)
        ' mnuGodzinyPlanetarne
        mnuGodzinyPlanetarne.BackColor = Color.FromArgb(CByte(255), CByte(255), CByte(192))
        mnuGodzinyPlanetarne.Name = "mnuGodzinyPlanetarne"
        mnuGodzinyPlanetarne.Size = New Size(337, 24)
        mnuGodzinyPlanetarne.Text = "Tabela godzin planetarnych"
        ' mnuWschodyiZachodyPlanet
        mnuWschodyiZachodyPlanet.BackColor = Color.FromArgb(CByte(255), CByte(255), CByte(192))
        mnuWschodyiZachodyPlanet.DropDownItems.AddRange(New ToolStripItem() {mnuWZSlonce, mnuWZKsiezyc, mnuWZMerkury, mnuWZWenus, mnuWZMars, mnuWZCeres, mnuWZJowisz, mnuWZSaturn, mnuWZUran, mnuWZNeptun, mnuWZPluton, mnuWZEris})
        mnuWschodyiZachodyPlanet.Name = "mnuWschodyiZachodyPlanet"
        mnuWschodyiZachodyPlanet.Size = New Size(337, 24)
        mnuWschodyiZachodyPlanet.Text = "Wschody i zachody planet"
        ' mnuWZSlonce
        mnuWZSlonce.BackColor = Color.FromArgb(CByte(255), CByte(255), CByte(192))
        mnuWZSlonce.Name = "mnuWZSlonce"
        mnuWZSlonce.Size = New Size(131, 24)
        mnuWZSlonce.Text = "Słońce"
        ' mnuWZKsiezyc
        mnuWZKsiezyc.BackColor = Color.Silver
        mnuWZKsiezyc.Name = "mnuWZKsiezyc"
        mnuWZKsiezyc.Size = New Size(131, 24)
        mnuWZKsiezyc.Text = "Księżyc"
        ' mnuWZMerkury
        mnuWZMerkury.BackColor = Color.FromArgb(CByte(224), CByte(224), CByte(224))
        mnuWZMerkury.Name = "mnuWZMerkury"
        mnuWZMerkury.Size = New Size(131, 24)
        mnuWZMerkury.Text = "Merkury"
        ' mnuWZWenus
        mnuWZWenus.BackColor = Color.Silver
        mnuWZWenus.Name = "mnuWZWenus"
        mnuWZWenus.Size = New Size(131, 24)
        mnuWZWenus.Text = "Wenus"
        ' mnuWZMars
        mnuWZMars.BackColor = Color.FromArgb(CByte(224), CByte(224), CByte(224))
        mnuWZMars.Name = "mnuWZMars"
        mnuWZMars.Size = New Size(131, 24)
        mnuWZMars.Text = "Mars"
        ' mnuWZCeres
        mnuWZCeres.BackColor = Color.Silver
        mnuWZCeres.Name = "mnuWZCeres"
        mnuWZCeres.Size = New Size(131, 24)
        mnuWZCeres.Text = "Ceres"
        ' mnuWZJowisz
        mnuWZJowisz.BackColor = Color.FromArgb(CByte(224), CByte(224), CByte(224))
        mnuWZJowisz.Name = "mnuWZJowisz"
        mnuWZJowisz.Size = New Size(131, 24)
        mnuWZJowisz.Text = "Jowisz"
        ' mnuWZSaturn
        mnuWZSaturn.BackColor = Color.Silver
        mnuWZSaturn.Name = "mnuWZSaturn"
        mnuWZSaturn.Size = New Size(131, 24)
        mnuWZSaturn.Text = "Saturn"
        ' mnuWZUran
        mnuWZUran.BackColor = Color.FromArgb(CByte(224), CByte(224), CByte(224))
        mnuWZUran.Name = "mnuWZUran"
        mnuWZUran.Size = New Size(131, 24)
        mnuWZUran.Text = "Uran"
        ' mnuWZNeptun
        mnuWZNeptun.BackColor = Color.Silver
        mnuWZNeptun.Name = "mnuWZNeptun"
        mnuWZNeptun.Size = New Size(131, 24)
        mnuWZNeptun.Text = "Neptun"
        ' mnuWZPluton
        mnuWZPluton.BackColor = Color.FromArgb(CByte(224), CByte(224), CByte(224))
        mnuWZPluton.Name = "mnuWZPluton"
        mnuWZPluton.Size = New Size(131, 24)
        mnuWZPluton.Text = "Pluton"
        ' mnuWZEris
        mnuWZEris.BackColor = Color.Silver
        mnuWZEris.Name = "mnuWZEris"
        mnuWZEris.Size = New Size(131, 24)
        mnuWZEris.Text = "Eris"
        ' mnuAgnihotra
        mnuAgnihotra.BackColor = Color.FromArgb(CByte(255), CByte(255), CByte(192))
        mnuAgnihotra.Name = "mnuAgnihotra"
        mnuAgnihotra.Size = New Size(337, 24)
        mnuAgnihotra.Text = "Czasy Agnihotry"
        ' mnuTattwy
        mnuTattwy.BackColor = Color.FromArgb(CByte(255), CByte(255), CByte(192))
        mnuTattwy.Name = "mnuTattwy"
        mnuTattwy.Size = New Size(337, 24)
        mnuTattwy.Text = "Tattwy"
        ' ToolStripSeparator16
        ToolStripSeparator16.Name = "ToolStripSeparator16"
        ToolStripSeparator16.Size = New Size(334, 6)
        ' mnuFiguryEfem
        mnuFiguryEfem.BackColor = Color.FromArgb(CByte(255), CByte(255), CByte(192))
        mnuFiguryEfem.Name = "mnuFiguryEfem"
        mnuFiguryEfem.Size = New Size(337, 24)
        mnuFiguryEfem.Text = "Planetarne figury efemerydalne"
        ' mnuTaniec
        mnuTaniec.BackColor = Color.FromArgb(CByte(192), CByte(255), CByte(192))
        mnuTaniec.Name = "mnuTaniec"
        mnuTaniec.Size = New Size(337, 24)
        mnuTaniec.Text = "Taniec planet"
        ' mnuAstrokar
        mnuAstrokar.Font = New Font("Segoe UI", 11.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(238))
        mnuAstrokar.ForeColor = Color.Gold
        mnuAstrokar.Name = "mnuAstrokar"
        mnuAstrokar.Size = New Size(129, 25)
        mnuAstrokar.Text = "Astrokartografia"
        ' menuAstrolog2
        menuAstrolog2.BackColor = Color.FromArgb(CByte(0), CByte(0), CByte(64))
        menuAstrolog2.BackgroundImage = CType(resources.GetObject("menuAstrolog2.BackgroundImage"), Image)
        menuAstrolog2.Enabled = False
        menuAstrolog2.Font = New Font("Segoe UI", 11.25F, FontStyle.Italic, GraphicsUnit.Point, CByte(238))
        menuAstrolog2.GripMargin = New Padding(2)
        menuAstrolog2.Items.AddRange(New ToolStripItem() {mnuZegary, mnuHarmon, mnuElekcja, mnuBiocykle, mnuBiodynam, mnuWedyjska, mnuZestaw, mnuSpisy, mnuEdytor, mnuPomoc, mnuKonfiguracja, mnuExit})
        menuAstrolog2.Location = New Point(0, 29)
        menuAstrolog2.Name = "menuAstrolog2"
        menuAstrolog2.Padding = New Padding(2)
        menuAstrolog2.ShowItemToolTips = True
        menuAstrolog2.Size = New Size(993, 28)
        menuAstrolog2.Stretch = False
        menuAstrolog2.TabIndex = 3
        ' mnuZegary
        mnuZegary.Font = New Font("Segoe UI", 11.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(238))
        mnuZegary.ForeColor = Color.Gold
        mnuZegary.Name = "mnuZegary"
        mnuZegary.Padding = New Padding(2, 0, 2, 0)
        mnuZegary.Size = New Size(56, 24)
        mnuZegary.Text = "Zegar"
        ' mnuHarmon
        mnuHarmon.Font = New Font("Segoe UI", 11.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(238))
        mnuHarmon.ForeColor = Color.Gold
        mnuHarmon.Name = "mnuHarmon"
        mnuHarmon.Size = New Size(109, 24)
        mnuHarmon.Text = "Harmoniczne"
        ' mnuElekcja
        mnuElekcja.Font = New Font("Segoe UI", 11.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(238))
        mnuElekcja.ForeColor = Color.Gold
        mnuElekcja.Name = "mnuElekcja"
        mnuElekcja.Size = New Size(67, 24)
        mnuElekcja.Text = "Elekcja"
        ' mnuBiocykle
        mnuBiocykle.DropDownItems.AddRange(New ToolStripItem() {mnuJonas, mnuBiorytmy, mnuBiorezonans})
        mnuBiocykle.Font = New Font("Segoe UI", 11.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(238))
        mnuBiocykle.ForeColor = Color.Gold
        mnuBiocykle.Name = "mnuBiocykle"
        mnuBiocykle.Size = New Size(76, 24)
        mnuBiocykle.Text = "Biocykle"
        ' mnuJonas
        mnuJonas.BackColor = Color.FromArgb(CByte(255), CByte(192), CByte(192))
        mnuJonas.Name = "mnuJonas"
        mnuJonas.Size = New Size(176, 24)
        mnuJonas.Text = "Cykl Jonasa"
        ' mnuBiorytmy
        mnuBiorytmy.BackColor = Color.FromArgb(CByte(192), CByte(255), CByte(192))
        mnuBiorytmy.Name = "mnuBiorytmy"
        mnuBiorytmy.Size = New Size(176, 24)
        mnuBiorytmy.Text = "Biorytmy"
        ' mnuBiorezonans
        mnuBiorezonans.BackColor = Color.FromArgb(CByte(255), CByte(192), CByte(192))
        mnuBiorezonans.Name = "mnuBiorezonans"
        mnuBiorezonans.Size = New Size(176, 24)
        mnuBiorezonans.Text = "Human Design"
        ' mnuBiodynam
        mnuBiodynam.DropDownItems.AddRange(New ToolStripItem() {mnuRocznyBio, mnuKalendarzBio, mnuBiodynamika})
        mnuBiodynam.Font = New Font("Segoe UI", 11.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(238))
        mnuBiodynam.ForeColor = Color.Gold
        mnuBiodynam.Name = "mnuBiodynam"
        mnuBiodynam.Size = New Size(107, 24)
        mnuBiodynam.Text = "Biodynamika"
        ' mnuRocznyBio
        mnuRocznyBio.BackColor = Color.FromArgb(CByte(255), CByte(255), CByte(192))
        mnuRocznyBio.Name = "mnuRocznyBio"
        mnuRocznyBio.Size = New Size(220, 24)
        mnuRocznyBio.Text = "Kalendarz roczny"
        ' mnuKalendarzBio
        mnuKalendarzBio.BackColor = Color.FromArgb(CByte(255), CByte(255), CByte(192))
        mnuKalendarzBio.Name = "mnuKalendarzBio"
        mnuKalendarzBio.Size = New Size(220, 24)
        mnuKalendarzBio.Text = "Kalendarz miesięczny"
        ' mnuBiodynamika
        mnuBiodynamika.BackColor = Color.FromArgb(CByte(224), CByte(224), CByte(224))
        mnuBiodynamika.DropDownItems.AddRange(New ToolStripItem() {mnuZodiakKonstelacyjny, mnuZodiakStały, mnuZodiakZmienny})
        mnuBiodynamika.Name = "mnuBiodynamika"
        mnuBiodynamika.Size = New Size(220, 24)
        mnuBiodynamika.Text = "Typ zodiaku"
        ' mnuZodiakKonstelacyjny
        mnuZodiakKonstelacyjny.BackColor = Color.FromArgb(CByte(224), CByte(224), CByte(224))
        mnuZodiakKonstelacyjny.Checked = True
        mnuZodiakKonstelacyjny.CheckState = CheckState.Checked
        mnuZodiakKonstelacyjny.Name = "mnuZodiakKonstelacyjny"
        mnuZodiakKonstelacyjny.Size = New Size(216, 24)
        mnuZodiakKonstelacyjny.Text = "Zodiak konstelacyjny"
        ' mnuZodiakStały
        mnuZodiakStały.BackColor = Color.FromArgb(CByte(224), CByte(224), CByte(224))
        mnuZodiakStały.Name = "mnuZodiakStały"
        mnuZodiakStały.Size = New Size(216, 24)
        mnuZodiakStały.Text = "Zodiak stały"
        ' mnuZodiakZmienny
        mnuZodiakZmienny.BackColor = Color.FromArgb(CByte(224), CByte(224), CByte(224))
        mnuZodiakZmienny.Name = "mnuZodiakZmienny"
        mnuZodiakZmienny.Size = New Size(216, 24)
        mnuZodiakZmienny.Text = "Zodiak zmienny"
        ' mnuWedyjska
        mnuWedyjska.BackColor = Color.Transparent
        mnuWedyjska.BackgroundImageLayout = ImageLayout.Center
        mnuWedyjska.DropDownItems.AddRange(New ToolStripItem() {mnuHoroskopWedyjski, ToolStripSeparator24, mnuNakshatryK, mnuNakshatryS, mnuTattwyDzienne})
        mnuWedyjska.Font = New Font("Segoe UI", 11.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(238))
        mnuWedyjska.ForeColor = Color.Gold
        mnuWedyjska.Name = "mnuWedyjska"
        mnuWedyjska.Size = New Size(147, 24)
        mnuWedyjska.Text = "Astrolog. Wedyjska"
        ' mnuHoroskopWedyjski
        mnuHoroskopWedyjski.BackColor = Color.FromArgb(CByte(255), CByte(192), CByte(192))
        mnuHoroskopWedyjski.Name = "mnuHoroskopWedyjski"
        mnuHoroskopWedyjski.Size = New Size(203, 24)
        mnuHoroskopWedyjski.Text = "Horoskop wedyjski"
        ' ToolStripSeparator24
        ToolStripSeparator24.Name = "ToolStripSeparator24"
        ToolStripSeparator24.Size = New Size(200, 6)
        ' mnuNakshatryK
        mnuNakshatryK.BackColor = Color.FromArgb(CByte(255), CByte(255), CByte(192))
        mnuNakshatryK.Name = "mnuNakshatryK"
        mnuNakshatryK.Size = New Size(203, 24)
        mnuNakshatryK.Text = "Nakshatry Księżyca"
        ' mnuNakshatryS
        mnuNakshatryS.BackColor = Color.FromArgb(CByte(255), CByte(255), CByte(192))
        mnuNakshatryS.Name = "mnuNakshatryS"
        mnuNakshatryS.Size = New Size(203, 24)
        mnuNakshatryS.Text = "Nakshatry Słońca"
        ' mnuTattwyDzienne
        mnuTattwyDzienne.BackColor = Color.FromArgb(CByte(255), CByte(255), CByte(192))
        mnuTattwyDzienne.Name = "mnuTattwyDzienne"
        mnuTattwyDzienne.Size = New Size(203, 24)
        mnuTattwyDzienne.Text = "Tattwy dzienne"
        ' mnuZestaw
        mnuZestaw.Font = New Font("Segoe UI", 11.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(238))
        mnuZestaw.ForeColor = Color.Gold
        mnuZestaw.Name = "mnuZestaw"
        mnuZestaw.Padding = New Padding(2, 0, 2, 0)
        mnuZestaw.Size = New Size(76, 24)
        mnuZestaw.Text = "Zestaw 6"
        ' mnuSpisy
        mnuSpisy.DropDownItems.AddRange(New ToolStripItem() {mnuOsoby, mnuBazy, ToolStripSeparator22, mnuTransfer3, mnuKonwersja, mnuSprawdzSpisy, mnuEdycja, mnuExcel, ToolStripSeparator20, mnuMiasta, mnuTowns, mnuListaKopii, ToolStripSeparator21, mnuBackup, mnuTransfer4, mnuTransfer5, ToolStripSeparator23})
        mnuSpisy.Font = New Font("Segoe UI", 11.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(238))
        mnuSpisy.ForeColor = Color.Gold
        mnuSpisy.Name = "mnuSpisy"
        mnuSpisy.Size = New Size(55, 24)
        mnuSpisy.Text = "Spisy"
        ' mnuOsoby
        mnuOsoby.BackColor = Color.FromArgb(CByte(192), CByte(255), CByte(192))
        mnuOsoby.Name = "mnuOsoby"
        mnuOsoby.Size = New Size(425, 24)
        mnuOsoby.Text = "Dane horoskopowe"
        ' mnuBazy
        mnuBazy.BackColor = Color.FromArgb(CByte(192), CByte(255), CByte(192))
        mnuBazy.Name = "mnuBazy"
        mnuBazy.Size = New Size(425, 24)
        mnuBazy.Text = "Spisy tematyczne"
        ' ToolStripSeparator22
        ToolStripSeparator22.Name = "ToolStripSeparator22"
        ToolStripSeparator22.Size = New Size(422, 6)
        ' mnuTransfer3
        mnuTransfer3.BackColor = Color.FromArgb(CByte(224), CByte(224), CByte(224))
        mnuTransfer3.Enabled = False
        mnuTransfer3.Name = "mnuTransfer3"
        mnuTransfer3.Size = New Size(425, 24)
        mnuTransfer3.Text = "Transfer spisów tematycznych z  wersji 3.5 - 3.8"
        ' mnuKonwersja
        mnuKonwersja.BackColor = Color.FromArgb(CByte(224), CByte(224), CByte(224))
        mnuKonwersja.Enabled = False
        mnuKonwersja.Name = "mnuKonwersja"
        mnuKonwersja.Size = New Size(425, 24)
        mnuKonwersja.Text = "Konwersja spisów tematycznych wersji 3.5 - 3.7"
        ' mnuSprawdzSpisy
        mnuSprawdzSpisy.BackColor = Color.FromArgb(CByte(192), CByte(255), CByte(192))
        mnuSprawdzSpisy.Name = "mnuSprawdzSpisy"
        mnuSprawdzSpisy.Size = New Size(425, 24)
        mnuSprawdzSpisy.Text = "Sprawdzenie i korekta spisów tematycznych"
        ' mnuEdycja
        mnuEdycja.BackColor = Color.FromArgb(CByte(224), CByte(224), CByte(224))
        mnuEdycja.Enabled = False
        mnuEdycja.Name = "mnuEdycja"
        mnuEdycja.Size = New Size(425, 24)
        mnuEdycja.Text = "Edycja błędnych spisów tematycznych bad"
        ' mnuExcel
        mnuExcel.BackColor = Color.FromArgb(CByte(224), CByte(224), CByte(224))
        mnuExcel.Enabled = False
        mnuExcel.Name = "mnuExcel"
        mnuExcel.Size = New Size(425, 24)
        mnuExcel.Text = "Transfer spisów tematycznych wersji 5.0 do Excela"
        ' ToolStripSeparator20
        ToolStripSeparator20.Name = "ToolStripSeparator20"
        ToolStripSeparator20.Size = New Size(422, 6)
        ' mnuMiasta
        mnuMiasta.BackColor = Color.FromArgb(CByte(192), CByte(255), CByte(192))
        mnuMiasta.Name = "mnuMiasta"
        mnuMiasta.Size = New Size(425, 24)
        mnuMiasta.Text = "Spis miejscowości polskich"
        ' mnuTowns
        mnuTowns.BackColor = Color.FromArgb(CByte(224), CByte(224), CByte(224))
        mnuTowns.Enabled = False
        mnuTowns.Name = "mnuTowns"
        mnuTowns.Size = New Size(425, 24)
        mnuTowns.Text = "Spis miejscowości zagranicznych"
        ' mnuListaKopii
        mnuListaKopii.BackColor = Color.FromArgb(CByte(192), CByte(255), CByte(192))
        mnuListaKopii.Name = "mnuListaKopii"
        mnuListaKopii.Size = New Size(425, 24)
        mnuListaKopii.Text = "Spis sporządzonych kopii ekranowych i horoskopów"
        ' ToolStripSeparator21
        ToolStripSeparator21.Name = "ToolStripSeparator21"
        ToolStripSeparator21.Size = New Size(422, 6)
        ' mnuBackup
        mnuBackup.BackColor = Color.FromArgb(CByte(192), CByte(255), CByte(192))
        mnuBackup.Name = "mnuBackup"
        mnuBackup.Size = New Size(425, 24)
        mnuBackup.Text = "Archiwizacja danych"
        ' mnuTransfer4
        mnuTransfer4.BackColor = Color.FromArgb(CByte(192), CByte(255), CByte(192))
        mnuTransfer4.Name = "mnuTransfer4"
        mnuTransfer4.Size = New Size(425, 24)
        mnuTransfer4.Text = "Wczytanie danych archiwizacyjnych z folderu Backup"
        ' mnuTransfer5
        mnuTransfer5.BackColor = Color.FromArgb(CByte(192), CByte(255), CByte(192))
        mnuTransfer5.Name = "mnuTransfer5"
        mnuTransfer5.Size = New Size(425, 24)
        mnuTransfer5.Text = "Wczytanie danych z folderu AStrolog_Kopia_Danych"
        ' ToolStripSeparator23
        ToolStripSeparator23.Name = "ToolStripSeparator23"
        ToolStripSeparator23.Size = New Size(422, 6)
        ' mnuEdytor
        mnuEdytor.Font = New Font("Segoe UI", 11.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(238))
        mnuEdytor.ForeColor = Color.Gold
        mnuEdytor.Name = "mnuEdytor"
        mnuEdytor.Size = New Size(64, 24)
        mnuEdytor.Text = "Edytor"
        ' mnuPomoc
        mnuPomoc.DropDownItems.AddRange(New ToolStripItem() {ToolStripSeparator17, mnuSymbolikaPlanet, mnuZnakiZodiaku, mnuSymbolAspekty, mnuSymbolFigury, ToolStripSeparator19, mnuInstrukcja, mnuAbout, mnuAnimacjaUkładuSłonecznego, mnuOdczytPixeli, mnuRenrivel, ToolStripSeparator18})
        mnuPomoc.Font = New Font("Segoe UI", 11.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(238))
        mnuPomoc.ForeColor = Color.Gold
        mnuPomoc.Name = "mnuPomoc"
        mnuPomoc.Size = New Size(66, 24)
        mnuPomoc.Text = "Pomoc"
        ' ToolStripSeparator17
        ToolStripSeparator17.Name = "ToolStripSeparator17"
        ToolStripSeparator17.Size = New Size(276, 6)
        ' mnuSymbolikaPlanet
        mnuSymbolikaPlanet.BackColor = Color.FromArgb(CByte(192), CByte(255), CByte(192))
        mnuSymbolikaPlanet.Name = "mnuSymbolikaPlanet"
        mnuSymbolikaPlanet.Size = New Size(279, 24)
        mnuSymbolikaPlanet.Text = "Symbolika planet"
        ' mnuZnakiZodiaku
        mnuZnakiZodiaku.BackColor = Color.FromArgb(CByte(192), CByte(255), CByte(192))
        mnuZnakiZodiaku.Name = "mnuZnakiZodiaku"
        mnuZnakiZodiaku.Size = New Size(279, 24)
        mnuZnakiZodiaku.Text = "Symbolika znaków zodiaku"
        ' mnuSymbolAspekty
        mnuSymbolAspekty.BackColor = Color.FromArgb(CByte(192), CByte(255), CByte(192))
        mnuSymbolAspekty.Name = "mnuSymbolAspekty"
        mnuSymbolAspekty.Size = New Size(279, 24)
        mnuSymbolAspekty.Text = "Symbolika aspektów"
        ' mnuSymbolFigury
        mnuSymbolFigury.BackColor = Color.FromArgb(CByte(192), CByte(255), CByte(192))
        mnuSymbolFigury.Name = "mnuSymbolFigury"
        mnuSymbolFigury.Size = New Size(279, 24)
        mnuSymbolFigury.Text = "Symbolika figur"
        ' ToolStripSeparator19
        ToolStripSeparator19.Name = "ToolStripSeparator19"
        ToolStripSeparator19.Size = New Size(276, 6)
        ' mnuInstrukcja
        mnuInstrukcja.BackColor = Color.FromArgb(CByte(192), CByte(255), CByte(192))
        mnuInstrukcja.Name = "mnuInstrukcja"
        mnuInstrukcja.Size = New Size(279, 24)
        mnuInstrukcja.Text = "Opis programu"
        ' mnuAbout
        mnuAbout.BackColor = Color.FromArgb(CByte(192), CByte(255), CByte(192))
        mnuAbout.Name = "mnuAbout"
        mnuAbout.Size = New Size(279, 24)
        mnuAbout.Text = "Informacja o programie"
        ' mnuAnimacjaUkładuSłonecznego
        mnuAnimacjaUkładuSłonecznego.BackColor = Color.FromArgb(CByte(192), CByte(255), CByte(192))
        mnuAnimacjaUkładuSłonecznego.Name = "mnuAnimacjaUkładuSłonecznego"
        mnuAnimacjaUkładuSłonecznego.Size = New Size(279, 24)
        mnuAnimacjaUkładuSłonecznego.Text = "Animacja Układu Słonecznego"
        ' mnuOdczytPixeli
        mnuOdczytPixeli.BackColor = Color.FromArgb(CByte(192), CByte(255), CByte(192))
        mnuOdczytPixeli.Name = "mnuOdczytPixeli"
        mnuOdczytPixeli.Size = New Size(279, 24)
        mnuOdczytPixeli.Text = "Odczyt rozdzielczości"
        ' mnuRenrivel
        mnuRenrivel.BackColor = Color.Green
        mnuRenrivel.ForeColor = Color.White
        mnuRenrivel.Name = "mnuRenrivel"
        mnuRenrivel.Size = New Size(279, 24)
        mnuRenrivel.Text = "Podręcznik W.Renrivela"
        ' ToolStripSeparator18
        ToolStripSeparator18.Name = "ToolStripSeparator18"
        ToolStripSeparator18.Size = New Size(276, 6)
        ' mnuKonfiguracja
        mnuKonfiguracja.BackColor = Color.FromArgb(CByte(0), CByte(0), CByte(64))
        mnuKonfiguracja.DropDownItems.AddRange(New ToolStripItem() {mnuUstawieniaUzytkownika, mnuUstawNasze})
        mnuKonfiguracja.Font = New Font("Segoe UI", 11.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(238))
        mnuKonfiguracja.ForeColor = Color.Gold
        mnuKonfiguracja.Name = "mnuKonfiguracja"
        mnuKonfiguracja.Size = New Size(93, 24)
        mnuKonfiguracja.Text = "Ustawienia"
        ' mnuUstawieniaUzytkownika
        mnuUstawieniaUzytkownika.BackColor = Color.FromArgb(CByte(192), CByte(255), CByte(192))
        mnuUstawieniaUzytkownika.Name = "mnuUstawieniaUzytkownika"
        mnuUstawieniaUzytkownika.Size = New Size(240, 24)
        mnuUstawieniaUzytkownika.Text = "Ustawienia Użytkownika"
        ' mnuUstawNasze
        mnuUstawNasze.BackColor = Color.FromArgb(CByte(192), CByte(255), CByte(192))
        mnuUstawNasze.Name = "mnuUstawNasze"
        mnuUstawNasze.Size = New Size(240, 24)
        mnuUstawNasze.Text = "Ustawienia standardowe"
        ' mnuExit
        mnuExit.Font = New Font("Segoe UI", 11.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(238))
        mnuExit.ForeColor = Color.Gold
        mnuExit.Name = "mnuExit"
        mnuExit.RightToLeft = RightToLeft.No
        mnuExit.Size = New Size(66, 24)
        mnuExit.Text = "Koniec"
        ' menuForm
        menuForm.BackColor = Color.Transparent
        menuForm.Font = New Font("Segoe UI", 9F, FontStyle.Regular, GraphicsUnit.Point, CByte(238))
        menuForm.Items.AddRange(New ToolStripItem() {imgDruk, mnuDruk, imgPDF, mnuKopia, mnuObraz, imgLupa, mnuMapKol, mnuMapy, mnuKrok, mnuCiagly, mnuZmiana, mnuAspekty, mnuKontynuacja, mnuOrbity, mnuAnaliza, mnuHoroskop, mnuDyspozytorzy, mnuFigury, mnuRektyfikacja, mnuRelokacja, mnuDerywacja, mnuStopnie, mnuInterpretuj, mnuMidpunktySort, mnuMidpunktyKolka, mnuDoradixu, mnuWyborAspektow, mnuWyborPlanet, mnuWektor, mnuPowrot, mnuPoprzedni, mnuNastepny, mnuZegAsp, mnuDwazegary, mnuZmianaMiasta, mnuInnyAspekt, mnuMundo, mnuHorProfek, mnuSolProfek, mnuPokazGwiazdy, mnuUstawWed, mnuZapiszGwiazdy, mnuWczytajGwiazdy, mnuOrby, mnuZamienOsoby, mnuPółKwi, mnuZakres, mnuNowy, mnuZestaw6, mnuZegarAuto, mnuMenu, imgZodiak, mnuInfo, mnuCzas})
        menuForm.Location = New Point(0, 57)
        menuForm.Name = "menuForm"
        menuForm.Padding = New Padding(2, 0, 0, 1)
        menuForm.ShowItemToolTips = True
        menuForm.Size = New Size(993, 27)
        menuForm.TabIndex = 7
        menuForm.Visible = False
        ' imgDruk
        imgDruk.DisplayStyle = ToolStripItemDisplayStyle.Image
        imgDruk.Image = CType(resources.GetObject("imgDruk.Image"), Image)
        imgDruk.ImageTransparentColor = Color.Transparent
        imgDruk.Name = "imgDruk"
        imgDruk.Size = New Size(23, 23)
        imgDruk.Text = "Print"
        imgDruk.ToolTipText = "Drukarka domyśłna"
        ' mnuDruk
        mnuDruk.Name = "mnuDruk"
        mnuDruk.Padding = New Padding(0)
        mnuDruk.Size = New Size(36, 26)
        mnuDruk.Text = "Druk"
        mnuDruk.ToolTipText = "Wybór drukarki"
        ' imgPDF
        imgPDF.AutoSize = False
        imgPDF.Image = My.Resources.Resources.pdf
        imgPDF.Margin = New Padding(0, 1, 0, 2)
        imgPDF.Name = "imgPDF"
        imgPDF.Padding = New Padding(0)
        imgPDF.ShortcutKeyDisplayString = ""
        imgPDF.ShowShortcutKeys = False
        imgPDF.Size = New Size(20, 23)
        imgPDF.ToolTipText = "Zapis do PDF"
        ' mnuKopia
        mnuKopia.Name = "mnuKopia"
        mnuKopia.Padding = New Padding(0)
        mnuKopia.Size = New Size(41, 26)
        mnuKopia.Text = "Kopia"
        ' mnuObraz
        mnuObraz.Name = "mnuObraz"
        mnuObraz.Padding = New Padding(0)
        mnuObraz.Size = New Size(42, 26)
        mnuObraz.Text = "Obraz"
        mnuObraz.ToolTipText = "Obra bitmapowy"
        ' imgLupa
        imgLupa.Image = CType(resources.GetObject("imgLupa.Image"), Image)
        imgLupa.Name = "imgLupa"
        imgLupa.Padding = New Padding(0)
        imgLupa.Size = New Size(20, 26)
        imgLupa.Visible = False
        ' mnuMapKol
        mnuMapKol.DropDownItems.AddRange(New ToolStripItem() {mnuKolorowana, mnuKonturowa})
        mnuMapKol.Name = "mnuMapKol"
        mnuMapKol.Padding = New Padding(0)
        mnuMapKol.Size = New Size(79, 26)
        mnuMapKol.Text = "Rodzaj Mapy"
        mnuMapKol.Visible = False
        ' mnuKolorowana
        mnuKolorowana.Checked = True
        mnuKolorowana.CheckState = CheckState.Checked
        mnuKolorowana.Name = "mnuKolorowana"
        mnuKolorowana.Size = New Size(137, 22)
        mnuKolorowana.Text = "Kolorowana"
        ' mnuKonturowa
        mnuKonturowa.Name = "mnuKonturowa"
        mnuKonturowa.Size = New Size(137, 22)
        mnuKonturowa.Text = "Konturowa"
        ' mnuMapy
        mnuMapy.DropDownItems.AddRange(New ToolStripItem() {mnuSwiat, mnuEuropa, mnuAfryka, mnuAmerykaPln, mnuAmerykaSrodk, mnuAmerykaPld, mnuAustralia, mnuAzja, mnuBliskiWsch})
        mnuMapy.Name = "mnuMapy"
        mnuMapy.Padding = New Padding(0)
        mnuMapy.Size = New Size(79, 26)
        mnuMapy.Text = "Wybór mapy"
        mnuMapy.Visible = False
        ' mnuSwiat
        mnuSwiat.Name = "mnuSwiat"
        mnuSwiat.Size = New Size(187, 22)
        mnuSwiat.Text = "Świat"
        ' mnuEuropa
        mnuEuropa.Name = "mnuEuropa"
        mnuEuropa.Size = New Size(187, 22)
        mnuEuropa.Text = "Europa"
        ' mnuAfryka
        mnuAfryka.Enabled = False
        mnuAfryka.Name = "mnuAfryka"
        mnuAfryka.Size = New Size(187, 22)
        mnuAfryka.Text = "Afryka"
        ' mnuAmerykaPln
        mnuAmerykaPln.Enabled = False
        mnuAmerykaPln.Name = "mnuAmerykaPln"
        mnuAmerykaPln.Size = New Size(187, 22)
        mnuAmerykaPln.Text = "Ameryka Północna"
        ' mnuAmerykaSrodk
        mnuAmerykaSrodk.Enabled = False
        mnuAmerykaSrodk.Name = "mnuAmerykaSrodk"
        mnuAmerykaSrodk.Size = New Size(187, 22)
        mnuAmerykaSrodk.Text = "Ameryka Środkowa"
        ' mnuAmerykaPld
        mnuAmerykaPld.Enabled = False
        mnuAmerykaPld.Name = "mnuAmerykaPld"
        mnuAmerykaPld.Size = New Size(187, 22)
        mnuAmerykaPld.Text = "Ameryka Południowa"
        ' mnuAustralia
        mnuAustralia.Enabled = False
        mnuAustralia.Name = "mnuAustralia"
        mnuAustralia.Size = New Size(187, 22)
        mnuAustralia.Text = "Australia"
        ' mnuAzja
        mnuAzja.Enabled = False
        mnuAzja.Name = "mnuAzja"
        mnuAzja.Size = New Size(187, 22)
        mnuAzja.Text = "Azja"
        ' mnuBliskiWsch
        mnuBliskiWsch.Enabled = False
        mnuBliskiWsch.Name = "mnuBliskiWsch"
        mnuBliskiWsch.Size = New Size(187, 22)
        mnuBliskiWsch.Text = "Bliski Wschód"
        ' mnuKrok
        mnuKrok.Name = "mnuKrok"
        mnuKrok.Padding = New Padding(0)
        mnuKrok.Size = New Size(38, 26)
        mnuKrok.Text = "Krok:"
        mnuKrok.Visible = False
        ' mnuCiagly
        mnuCiagly.Name = "mnuCiagly"
        mnuCiagly.Padding = New Padding(0)
        mnuCiagly.Size = New Size(69, 26)
        mnuCiagly.Text = "Krok ciągły"
        mnuCiagly.Visible = False
        ' mnuZmiana
        mnuZmiana.Name = "mnuZmiana"
        mnuZmiana.Padding = New Padding(0)
        mnuZmiana.Size = New Size(71, 26)
        mnuZmiana.Text = "Zmień krok"
        mnuZmiana.Visible = False
        ' mnuAspekty
        mnuAspekty.Name = "mnuAspekty"
        mnuAspekty.Padding = New Padding(0)
        mnuAspekty.Size = New Size(53, 26)
        mnuAspekty.Text = "Aspekty"
        mnuAspekty.Visible = False
        ' mnuKontynuacja
        mnuKontynuacja.Name = "mnuKontynuacja"
        mnuKontynuacja.Padding = New Padding(0)
        mnuKontynuacja.Size = New Size(77, 26)
        mnuKontynuacja.Text = "Kontynuacja"
        mnuKontynuacja.Visible = False
        ' mnuOrbity
        mnuOrbity.DropDownItems.AddRange(New ToolStripItem() {mnuOrbityHelio, mnuOrbityGeo})
        mnuOrbity.Name = "mnuOrbity"
        mnuOrbity.Padding = New Padding(0)
        mnuOrbity.Size = New Size(44, 26)
        mnuOrbity.Text = "Orbity"
        mnuOrbity.Visible = False
        ' mnuOrbityHelio
        mnuOrbityHelio.BackColor = Color.Transparent
        mnuOrbityHelio.DropDownItems.AddRange(New ToolStripItem() {mnuOrbityHelioLekkie, mnuOrbityHelioCiezkie})
        mnuOrbityHelio.Name = "mnuOrbityHelio"
        mnuOrbityHelio.Size = New Size(159, 22)
        mnuOrbityHelio.Text = "Heliocentryczne"
        ' mnuOrbityHelioLekkie
        mnuOrbityHelioLekkie.BackColor = Color.Transparent
        mnuOrbityHelioLekkie.Name = "mnuOrbityHelioLekkie"
        mnuOrbityHelioLekkie.Size = New Size(151, 22)
        mnuOrbityHelioLekkie.Text = "Planety lekkie"
        ' mnuOrbityHelioCiezkie
        mnuOrbityHelioCiezkie.BackColor = Color.Transparent
        mnuOrbityHelioCiezkie.Name = "mnuOrbityHelioCiezkie"
        mnuOrbityHelioCiezkie.Size = New Size(151, 22)
        mnuOrbityHelioCiezkie.Text = "Planety ciężkie"
        ' mnuOrbityGeo
        mnuOrbityGeo.BackColor = Color.Transparent
        mnuOrbityGeo.DropDownItems.AddRange(New ToolStripItem() {mnuOrbityGeoLekkie, mnuOrbityGeoCiezkie})
        mnuOrbityGeo.Name = "mnuOrbityGeo"
        mnuOrbityGeo.Size = New Size(159, 22)
        mnuOrbityGeo.Text = "Geocentryczne"
        ' mnuOrbityGeoLekkie
        mnuOrbityGeoLekkie.Name = "mnuOrbityGeoLekkie"
        mnuOrbityGeoLekkie.Size = New Size(151, 22)
        mnuOrbityGeoLekkie.Text = "Planety lekkie"
        ' mnuOrbityGeoCiezkie
        mnuOrbityGeoCiezkie.Name = "mnuOrbityGeoCiezkie"
        mnuOrbityGeoCiezkie.Size = New Size(151, 22)
        mnuOrbityGeoCiezkie.Text = "Planety ciężkie"
        ' mnuAnaliza
        mnuAnaliza.DropDownItems.AddRange(New ToolStripItem() {mnuAstrokanM, mnuAstrokanC})
        mnuAnaliza.Name = "mnuAnaliza"
        mnuAnaliza.Padding = New Padding(0)
        mnuAnaliza.Size = New Size(49, 26)
        mnuAnaliza.Text = "Analiza"
        mnuAnaliza.Visible = False
        ' mnuAstrokanM
        mnuAstrokanM.BackColor = Color.Transparent
        mnuAstrokanM.Name = "mnuAstrokanM"
        mnuAstrokanM.Size = New Size(152, 22)
        mnuAstrokanM.Text = "Szukanie miast"
        mnuAstrokanM.TextAlign = ContentAlignment.MiddleLeft
        ' mnuAstrokanC
        mnuAstrokanC.BackColor = Color.Transparent
        mnuAstrokanC.Name = "mnuAstrokanC"
        mnuAstrokanC.Size = New Size(152, 22)
        mnuAstrokanC.Text = "Szukanie czasu"
        ' mnuHoroskop
        mnuHoroskop.Name = "mnuHoroskop"
        mnuHoroskop.Padding = New Padding(0)
        mnuHoroskop.Size = New Size(63, 26)
        mnuHoroskop.Text = "Horoskop"
        mnuHoroskop.Visible = False
        ' mnuDyspozytorzy
        mnuDyspozytorzy.Name = "mnuDyspozytorzy"
        mnuDyspozytorzy.Padding = New Padding(0)
        mnuDyspozytorzy.Size = New Size(81, 26)
        mnuDyspozytorzy.Text = "Dyspozytorzy"
        mnuDyspozytorzy.Visible = False
        ' mnuFigury
        mnuFigury.Name = "mnuFigury"
        mnuFigury.Padding = New Padding(0)
        mnuFigury.Size = New Size(44, 26)
        mnuFigury.Text = "Figury"
        mnuFigury.Visible = False
        ' mnuRektyfikacja
        mnuRektyfikacja.DropDownItems.AddRange(New ToolStripItem() {mnuRektyfWłasna, mnuRektyfTradycyjna})
        mnuRektyfikacja.Name = "mnuRektyfikacja"
        mnuRektyfikacja.Padding = New Padding(0)
        mnuRektyfikacja.Size = New Size(74, 26)
        mnuRektyfikacja.Text = "Rektyfikacja"
        mnuRektyfikacja.Visible = False
        ' mnuRektyfWłasna
        mnuRektyfWłasna.Name = "mnuRektyfWłasna"
        mnuRektyfWłasna.Size = New Size(131, 22)
        mnuRektyfWłasna.Text = "Własna"
        ' mnuRektyfTradycyjna
        mnuRektyfTradycyjna.Name = "mnuRektyfTradycyjna"
        mnuRektyfTradycyjna.Size = New Size(131, 22)
        mnuRektyfTradycyjna.Text = "Tradycyjna"
        ' mnuRelokacja
        mnuRelokacja.Name = "mnuRelokacja"
        mnuRelokacja.Size = New Size(12, 26)
        ' mnuDerywacja
        mnuDerywacja.Name = "mnuDerywacja"
        mnuDerywacja.Padding = New Padding(0)
        mnuDerywacja.Size = New Size(65, 26)
        mnuDerywacja.Text = "Derywacja"
        mnuDerywacja.Visible = False
        ' mnuStopnie
        mnuStopnie.DropDownItems.AddRange(New ToolStripItem() {mnuPlanetarne, mnuStopZodEdyt, mnuSabianskie})
        mnuStopnie.Enabled = False
        mnuStopnie.Name = "mnuStopnie"
        mnuStopnie.Padding = New Padding(0)
        mnuStopnie.Size = New Size(73, 26)
        mnuStopnie.Text = "Stopnie zod"
        ' mnuPlanetarne
        mnuPlanetarne.BackColor = Color.Transparent
        mnuPlanetarne.DisplayStyle = ToolStripItemDisplayStyle.Text
        mnuPlanetarne.Enabled = False
        mnuPlanetarne.ForeColor = SystemColors.ControlText
        mnuPlanetarne.ImageTransparentColor = Color.White
        mnuPlanetarne.Name = "mnuPlanetarne"
        mnuPlanetarne.Size = New Size(190, 22)
        mnuPlanetarne.Text = "Planetarne"
        mnuPlanetarne.TextAlign = ContentAlignment.MiddleLeft
        ' mnuStopZodEdyt
        mnuStopZodEdyt.BackColor = Color.Transparent
        mnuStopZodEdyt.DisplayStyle = ToolStripItemDisplayStyle.Text
        mnuStopZodEdyt.Enabled = False
        mnuStopZodEdyt.Name = "mnuStopZodEdyt"
        mnuStopZodEdyt.Size = New Size(190, 22)
        mnuStopZodEdyt.Text = "Planetarne w Edytorze"
        ' mnuSabianskie
        mnuSabianskie.BackColor = Color.Transparent
        mnuSabianskie.DisplayStyle = ToolStripItemDisplayStyle.Text
        mnuSabianskie.Name = "mnuSabianskie"
        mnuSabianskie.Size = New Size(190, 22)
        mnuSabianskie.Text = "Sabiańskie"
        mnuSabianskie.TextAlign = ContentAlignment.MiddleLeft
        ' mnuInterpretuj
        mnuInterpretuj.Name = "mnuInterpretuj"
        mnuInterpretuj.Padding = New Padding(0)
        mnuInterpretuj.Size = New Size(77, 26)
        mnuInterpretuj.Text = "Interpretacje"
        mnuInterpretuj.Visible = False
        ' mnuMidpunktySort
        mnuMidpunktySort.DropDownItems.AddRange(New ToolStripItem() {mnuSortStopnie, mnuSortPlanety})
        mnuMidpunktySort.Name = "mnuMidpunktySort"
        mnuMidpunktySort.Padding = New Padding(0)
        mnuMidpunktySort.Size = New Size(103, 26)
        mnuMidpunktySort.Text = "Sortuj midpunkty"
        mnuMidpunktySort.Visible = False
        ' mnuSortStopnie
        mnuSortStopnie.Name = "mnuSortStopnie"
        mnuSortStopnie.Size = New Size(152, 22)
        mnuSortStopnie.Text = "Według Stopni"
        ' mnuSortPlanety
        mnuSortPlanety.Name = "mnuSortPlanety"
        mnuSortPlanety.Size = New Size(152, 22)
        mnuSortPlanety.Text = "Według Planet"
        ' mnuMidpunktyKolka
        mnuMidpunktyKolka.Name = "mnuMidpunktyKolka"
        mnuMidpunktyKolka.Padding = New Padding(0)
        mnuMidpunktyKolka.Size = New Size(136, 26)
        mnuMidpunktyKolka.Text = "Planety w midpunktach"
        mnuMidpunktyKolka.Visible = False
        ' mnuDoradixu
        mnuDoradixu.Name = "mnuDoradixu"
        mnuDoradixu.Padding = New Padding(0)
        mnuDoradixu.Size = New Size(61, 26)
        mnuDoradixu.Text = "Do radixu"
        mnuDoradixu.Visible = False
        ' mnuWyborAspektow
        mnuWyborAspektow.Name = "mnuWyborAspektow"
        mnuWyborAspektow.Padding = New Padding(0)
        mnuWyborAspektow.Size = New Size(101, 26)
        mnuWyborAspektow.Text = "Wybór Aspektów"
        mnuWyborAspektow.Visible = False
        ' mnuWyborPlanet
        mnuWyborPlanet.Name = "mnuWyborPlanet"
        mnuWyborPlanet.Padding = New Padding(0)
        mnuWyborPlanet.Size = New Size(82, 26)
        mnuWyborPlanet.Text = "Wybór planet"
        mnuWyborPlanet.Visible = False
        ' mnuWektor
        mnuWektor.Name = "mnuWektor"
        mnuWektor.Padding = New Padding(0)
        mnuWektor.Size = New Size(49, 26)
        mnuWektor.Text = "Wektor"
        mnuWektor.Visible = False
        ' mnuPowrot
        mnuPowrot.Name = "mnuPowrot"
        mnuPowrot.Padding = New Padding(0)
        mnuPowrot.Size = New Size(49, 26)
        mnuPowrot.Text = "Powrót"
        mnuPowrot.Visible = False
        ' mnuPoprzedni
        mnuPoprzedni.Name = "mnuPoprzedni"
        mnuPoprzedni.Padding = New Padding(0)
        mnuPoprzedni.Size = New Size(64, 26)
        mnuPoprzedni.Text = "Poprzedni"
        mnuPoprzedni.Visible = False
        ' mnuNastepny
        mnuNastepny.Name = "mnuNastepny"
        mnuNastepny.Padding = New Padding(0)
        mnuNastepny.Size = New Size(61, 26)
        mnuNastepny.Text = "Następny"
        mnuNastepny.Visible = False
        ' mnuZegAsp
        mnuZegAsp.Name = "mnuZegAsp"
        mnuZegAsp.Padding = New Padding(0)
        mnuZegAsp.Size = New Size(89, 26)
        mnuZegAsp.Text = "Pomiń aspekty"
        mnuZegAsp.Visible = False
        ' mnuDwazegary
        mnuDwazegary.Name = "mnuDwazegary"
        mnuDwazegary.Padding = New Padding(0)
        mnuDwazegary.Size = New Size(54, 26)
        mnuDwazegary.Text = "2 zegary"
        mnuDwazegary.Visible = False
        ' mnuZmianaMiasta
        mnuZmianaMiasta.Name = "mnuZmianaMiasta"
        mnuZmianaMiasta.Padding = New Padding(0)
        mnuZmianaMiasta.Size = New Size(116, 26)
        mnuZmianaMiasta.Text = "Zmień Miejscowość"
        mnuZmianaMiasta.Visible = False
        ' mnuInnyAspekt
        mnuInnyAspekt.Name = "mnuInnyAspekt"
        mnuInnyAspekt.Padding = New Padding(0)
        mnuInnyAspekt.Size = New Size(73, 26)
        mnuInnyAspekt.Text = "Inny Aspekt"
        mnuInnyAspekt.Visible = False
        ' mnuMundo
        mnuMundo.Name = "mnuMundo"
        mnuMundo.Padding = New Padding(0)
        mnuMundo.Size = New Size(75, 26)
        mnuMundo.Text = "Mundoskop"
        mnuMundo.Visible = False
        ' mnuHorProfek
        mnuHorProfek.Name = "mnuHorProfek"
        mnuHorProfek.Padding = New Padding(0)
        mnuHorProfek.Size = New Size(128, 26)
        mnuHorProfek.Text = "Horoskop profekcyjny"
        mnuHorProfek.Visible = False
        ' mnuSolProfek
        mnuSolProfek.Name = "mnuSolProfek"
        mnuSolProfek.Padding = New Padding(0)
        mnuSolProfek.Size = New Size(122, 26)
        mnuSolProfek.Text = "Solariusz profekcyjny"
        mnuSolProfek.Visible = False
        ' mnuPokazGwiazdy
        mnuPokazGwiazdy.Name = "mnuPokazGwiazdy"
        mnuPokazGwiazdy.Padding = New Padding(0)
        mnuPokazGwiazdy.Size = New Size(211, 26)
        mnuPokazGwiazdy.Text = "Pokaż gwiazdy w koniunkcji do planet"
        mnuPokazGwiazdy.Visible = False
        ' mnuUstawWed
        mnuUstawWed.Name = "mnuUstawWed"
        mnuUstawWed.Padding = New Padding(0)
        mnuUstawWed.Size = New Size(124, 26)
        mnuUstawWed.Text = "Ustawienia Wedyjskie"
        mnuUstawWed.Visible = False
        ' mnuZapiszGwiazdy
        mnuZapiszGwiazdy.Name = "mnuZapiszGwiazdy"
        mnuZapiszGwiazdy.Padding = New Padding(0)
        mnuZapiszGwiazdy.Size = New Size(90, 26)
        mnuZapiszGwiazdy.Text = "Zapisz gwiazdy"
        mnuZapiszGwiazdy.Visible = False
        ' mnuWczytajGwiazdy
        mnuWczytajGwiazdy.Name = "mnuWczytajGwiazdy"
        mnuWczytajGwiazdy.Padding = New Padding(0)
        mnuWczytajGwiazdy.Size = New Size(98, 26)
        mnuWczytajGwiazdy.Text = "Wczytaj gwiazdy"
        mnuWczytajGwiazdy.Visible = False
        ' mnuOrby
        mnuOrby.Name = "mnuOrby"
        mnuOrby.Padding = New Padding(0)
        mnuOrby.Size = New Size(69, 26)
        mnuOrby.Text = "Pokaż orby"
        mnuOrby.Visible = False
        ' mnuZamienOsoby
        mnuZamienOsoby.Name = "mnuZamienOsoby"
        mnuZamienOsoby.Padding = New Padding(0)
        mnuZamienOsoby.Size = New Size(88, 26)
        mnuZamienOsoby.Text = "Zamień Osoby"
        mnuZamienOsoby.Visible = False
        ' mnuPółKwi
        mnuPółKwi.Name = "mnuPółKwi"
        mnuPółKwi.Padding = New Padding(0)
        mnuPółKwi.Size = New Size(163, 26)
        mnuPółKwi.Text = "Pomiń półsekstyl i kwnkunks"
        mnuPółKwi.Visible = False
        ' mnuZakres
        mnuZakres.Name = "mnuZakres"
        mnuZakres.Size = New Size(108, 26)
        mnuZakres.Text = "Zmień Orby Rad."
        mnuZakres.Visible = False
        ' mnuNowy
        mnuNowy.Name = "mnuNowy"
        mnuNowy.Padding = New Padding(0)
        mnuNowy.Size = New Size(42, 26)
        mnuNowy.Text = "Nowy"
        mnuNowy.Visible = False
        ' mnuZestaw6
        mnuZestaw6.Name = "mnuZestaw6"
        mnuZestaw6.Padding = New Padding(0)
        mnuZestaw6.Size = New Size(39, 26)
        mnuZestaw6.Text = "Zest6"
        mnuZestaw6.Visible = False
        ' mnuZegarAuto
        mnuZegarAuto.Name = "mnuZegarAuto"
        mnuZegarAuto.Size = New Size(128, 26)
        mnuZegarAuto.Text = "Zegar autonomiczny"
        mnuZegarAuto.Visible = False
        ' mnuMenu
        mnuMenu.Name = "mnuMenu"
        mnuMenu.Padding = New Padding(0)
        mnuMenu.Size = New Size(42, 26)
        mnuMenu.Text = "Menu"
        mnuMenu.Visible = False
        ' imgZodiak
        imgZodiak.DisplayStyle = ToolStripItemDisplayStyle.Text
        imgZodiak.Font = New Font("Astrolog1", 9F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        imgZodiak.Image = CType(resources.GetObject("imgZodiak.Image"), Image)
        imgZodiak.ImageTransparentColor = Color.Transparent
        imgZodiak.Name = "imgZodiak"
        imgZodiak.Padding = New Padding(0)
        imgZodiak.Size = New Size(23, 26)
        imgZodiak.Text = "6"
        imgZodiak.ToolTipText = "Wybór zodiaku"
        imgZodiak.Visible = False
        ' mnuInfo
        mnuInfo.Name = "mnuInfo"
        mnuInfo.Padding = New Padding(0)
        mnuInfo.Size = New Size(4, 26)
        mnuInfo.Visible = False
        ' mnuCzas
        mnuCzas.Alignment = ToolStripItemAlignment.Right
        mnuCzas.Name = "mnuCzas"
        mnuCzas.Padding = New Padding(0)
        mnuCzas.Size = New Size(4, 26)
        mnuCzas.Visible = False
        ' menuHarmon
        menuHarmon.BackColor = Color.Transparent
        menuHarmon.Font = New Font("Segoe UI", 11.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(238))
        menuHarmon.Items.AddRange(New ToolStripItem() {mnuRadixHarm, mnuTranzytyHarmoniczne, mnuDyrekcjeHarmoniczne, mnuPartnerHarm, mnuMenuHarm})
        menuHarmon.Location = New Point(0, 0)
        menuHarmon.Name = "menuHarmon"
        menuHarmon.RenderMode = ToolStripRenderMode.System
        menuHarmon.Size = New Size(984, 28)
        menuHarmon.TabIndex = 14
        menuHarmon.Visible = False
        ' mnuRadixHarm
        mnuRadixHarm.ForeColor = Color.Gold
        mnuRadixHarm.Name = "mnuRadixHarm"
        mnuRadixHarm.Size = New Size(174, 24)
        mnuRadixHarm.Text = "Horoskop harmoniczny"
        ' mnuTranzytyHarmoniczne
        mnuTranzytyHarmoniczne.DropDownItems.AddRange(New ToolStripItem() {mnuTranHarm, mnuTranOkresHarm})
        mnuTranzytyHarmoniczne.ForeColor = Color.Gold
        mnuTranzytyHarmoniczne.Name = "mnuTranzytyHarmoniczne"
        mnuTranzytyHarmoniczne.Size = New Size(172, 24)
        mnuTranzytyHarmoniczne.Text = "Tranzyty harmonicznne"
        ' mnuTranHarm
        mnuTranHarm.BackColor = Color.Transparent
        mnuTranHarm.Name = "mnuTranHarm"
        mnuTranHarm.Size = New Size(306, 24)
        mnuTranHarm.Text = "Tranzytowy horoskop harmoniczny"
        ' mnuTranOkresHarm
        mnuTranOkresHarm.BackColor = Color.Transparent
        mnuTranOkresHarm.Name = "mnuTranOkresHarm"
        mnuTranOkresHarm.Size = New Size(306, 24)
        mnuTranOkresHarm.Text = "Okresowe tranzyty harmoniczne"
        ' mnuDyrekcjeHarmoniczne
        mnuDyrekcjeHarmoniczne.DropDownItems.AddRange(New ToolStripItem() {mnuDyrekPryHarm, mnuDyrekOkresPryHarm, mnuDyrekSolHarm, mnuDyrekOkresSolHarm})
        mnuDyrekcjeHarmoniczne.ForeColor = Color.Gold
        mnuDyrekcjeHarmoniczne.Name = "mnuDyrekcjeHarmoniczne"
        mnuDyrekcjeHarmoniczne.Size = New Size(167, 24)
        mnuDyrekcjeHarmoniczne.Text = "Dyrekcje harmoniczne"
        ' mnuDyrekPryHarm
        mnuDyrekPryHarm.Name = "mnuDyrekPryHarm"
        mnuDyrekPryHarm.Size = New Size(404, 24)
        mnuDyrekPryHarm.Text = "Dyrekcyjny prymarny horoskop harmoniczny"
        ' mnuDyrekOkresPryHarm
        mnuDyrekOkresPryHarm.Name = "mnuDyrekOkresPryHarm"
        mnuDyrekOkresPryHarm.Size = New Size(404, 24)
        mnuDyrekOkresPryHarm.Text = "Okresowe prymarne dyrekcje harmoniczne"
        ' mnuDyrekSolHarm
        mnuDyrekSolHarm.Name = "mnuDyrekSolHarm"
        mnuDyrekSolHarm.Size = New Size(404, 24)
        mnuDyrekSolHarm.Text = "Dyrekcyjny horoskop harmoniczny łuku solarnego"
        ' mnuDyrekOkresSolHarm
        mnuDyrekOkresSolHarm.Name = "mnuDyrekOkresSolHarm"
        mnuDyrekOkresSolHarm.Size = New Size(404, 24)
        mnuDyrekOkresSolHarm.Text = "Okresowe dyrekcje harmoniczne łuku solarnego"
        ' mnuPartnerHarm
        mnuPartnerHarm.ForeColor = Color.Gold
        mnuPartnerHarm.Name = "mnuPartnerHarm"
        mnuPartnerHarm.Size = New Size(155, 24)
        mnuPartnerHarm.Text = "Horoskop partnerski"
        ' mnuMenuHarm
        mnuMenuHarm.ForeColor = Color.Gold
        mnuMenuHarm.Name = "mnuMenuHarm"
        mnuMenuHarm.ShowShortcutKeys = False
        mnuMenuHarm.Size = New Size(58, 24)
        mnuMenuHarm.Text = "Menu"
        ' Timer1
        Timer1.Interval = 4
        ' lblSprawdzSpisy
        lblSprawdzSpisy.AutoSize = True
        lblSprawdzSpisy.BackColor = Color.Transparent
        lblSprawdzSpisy.Font = New Font("Arial", 11.25F, FontStyle.Italic, GraphicsUnit.Point, CByte(238))
        lblSprawdzSpisy.ForeColor = Color.White
        lblSprawdzSpisy.Location = New Point(52, 110)
        lblSprawdzSpisy.Name = "lblSprawdzSpisy"
        lblSprawdzSpisy.Size = New Size(0, 17)
        lblSprawdzSpisy.TabIndex = 16
        lblSprawdzSpisy.Visible = False
        ' ToolTip1
        ToolTip1.AutoPopDelay = 1000
        ToolTip1.InitialDelay = 500
        ToolTip1.ReshowDelay = 100
        ' Panel1
        Panel1.AccessibleDescription = ""
        Panel1.BackColor = Color.FromArgb(CByte(40), CByte(40), CByte(40))
        Panel1.BackgroundImage = My.Resources.Resources.niebo0
        Panel1.BackgroundImageLayout = ImageLayout.Stretch
        Panel1.BorderStyle = BorderStyle.FixedSingle
        Panel1.Controls.Add(picPluton)
        Panel1.Controls.Add(picNeptun)
        Panel1.Controls.Add(picUran)
        Panel1.Controls.Add(picSaturn)
        Panel1.Controls.Add(picJowisz)
        Panel1.Controls.Add(picMars)
        Panel1.Controls.Add(picWenus)
        Panel1.Controls.Add(picMerkury)
        Panel1.Controls.Add(picZiemia)
        Panel1.Controls.Add(picKsiężyc)
        Panel1.Controls.Add(picSłońce)
        Panel1.ForeColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        Panel1.Location = New Point(1, 60)
        Panel1.Name = "Panel1"
        Panel1.RightToLeft = RightToLeft.Yes
        Panel1.Size = New Size(992, 610)
        Panel1.TabIndex = 41
        ' picPluton
        picPluton.BackColor = Color.Transparent
        picPluton.BackgroundImageLayout = ImageLayout.None
        picPluton.Image = CType(resources.GetObject("picPluton.Image"), Image)
        picPluton.Location = New Point(875, 463)
        picPluton.Name = "picPluton"
        picPluton.Size = New Size(16, 16)
        picPluton.SizeMode = PictureBoxSizeMode.Zoom
        picPluton.TabIndex = 10
        picPluton.TabStop = False
        ' picNeptun
        picNeptun.BackColor = Color.Transparent
        picNeptun.BackgroundImageLayout = ImageLayout.None
        picNeptun.Image = CType(resources.GetObject("picNeptun.Image"), Image)
        picNeptun.Location = New Point(870, 180)
        picNeptun.Name = "picNeptun"
        picNeptun.Size = New Size(24, 24)
        picNeptun.SizeMode = PictureBoxSizeMode.Zoom
        picNeptun.TabIndex = 9
        picNeptun.TabStop = False
        ' picUran
        picUran.BackColor = Color.Transparent
        picUran.BackgroundImageLayout = ImageLayout.None
        picUran.Image = CType(resources.GetObject("picUran.Image"), Image)
        picUran.Location = New Point(613, 506)
        picUran.Name = "picUran"
        picUran.Size = New Size(24, 24)
        picUran.SizeMode = PictureBoxSizeMode.Zoom
        picUran.TabIndex = 8
        picUran.TabStop = False
        ' picSaturn
        picSaturn.BackColor = Color.Transparent
        picSaturn.BackgroundImageLayout = ImageLayout.None
        picSaturn.Image = CType(resources.GetObject("picSaturn.Image"), Image)
        picSaturn.Location = New Point(725, 159)
        picSaturn.Name = "picSaturn"
        picSaturn.Size = New Size(48, 48)
        picSaturn.SizeMode = PictureBoxSizeMode.Zoom
        picSaturn.TabIndex = 7
        picSaturn.TabStop = False
        ' picJowisz
        picJowisz.BackColor = Color.Transparent
        picJowisz.BackgroundImageLayout = ImageLayout.None
        picJowisz.Image = CType(resources.GetObject("picJowisz.Image"), Image)
        picJowisz.Location = New Point(421, 442)
        picJowisz.Name = "picJowisz"
        picJowisz.Size = New Size(30, 30)
        picJowisz.SizeMode = PictureBoxSizeMode.Zoom
        picJowisz.TabIndex = 6
        picJowisz.TabStop = False
        ' picMars
        picMars.BackColor = Color.Transparent
        picMars.BackgroundImageLayout = ImageLayout.None
        picMars.Image = CType(resources.GetObject("picMars.Image"), Image)
        picMars.Location = New Point(587, 210)
        picMars.Name = "picMars"
        picMars.Size = New Size(16, 16)
        picMars.SizeMode = PictureBoxSizeMode.Zoom
        picMars.TabIndex = 5
        picMars.TabStop = False
        ' picWenus
        picWenus.BackColor = Color.Transparent
        picWenus.BackgroundImageLayout = ImageLayout.None
        picWenus.Image = CType(resources.GetObject("picWenus.Image"), Image)
        picWenus.Location = New Point(425, 259)
        picWenus.Name = "picWenus"
        picWenus.Size = New Size(16, 16)
        picWenus.SizeMode = PictureBoxSizeMode.Zoom
        picWenus.TabIndex = 4
        picWenus.TabStop = False
        ' picMerkury
        picMerkury.BackColor = Color.Transparent
        picMerkury.BackgroundImageLayout = ImageLayout.None
        picMerkury.Image = CType(resources.GetObject("picMerkury.Image"), Image)
        picMerkury.Location = New Point(446, 281)
        picMerkury.Name = "picMerkury"
        picMerkury.Size = New Size(16, 16)
        picMerkury.SizeMode = PictureBoxSizeMode.Zoom
        picMerkury.TabIndex = 3
        picMerkury.TabStop = False
        ' picZiemia
        picZiemia.BackColor = Color.Transparent
        picZiemia.BackgroundImageLayout = ImageLayout.None
        picZiemia.Image = CType(resources.GetObject("picZiemia.Image"), Image)
        picZiemia.Location = New Point(397, 238)
        picZiemia.Name = "picZiemia"
        picZiemia.Size = New Size(20, 20)
        picZiemia.SizeMode = PictureBoxSizeMode.Zoom
        picZiemia.TabIndex = 2
        picZiemia.TabStop = False
        ' picKsiężyc
        picKsiężyc.BackColor = Color.Transparent
        picKsiężyc.BackgroundImageLayout = ImageLayout.None
        picKsiężyc.Image = CType(resources.GetObject("picKsiężyc.Image"), Image)
        picKsiężyc.Location = New Point(406, 233)
        picKsiężyc.Name = "picKsiężyc"
        picKsiężyc.Size = New Size(12, 12)
        picKsiężyc.SizeMode = PictureBoxSizeMode.Zoom
        picKsiężyc.TabIndex = 1
        picKsiężyc.TabStop = False
        picKsiężyc.Visible = False
        ' picSłońce
        picSłońce.BackColor = Color.Transparent
        picSłońce.BackgroundImageLayout = ImageLayout.None
        picSłońce.Image = CType(resources.GetObject("picSłońce.Image"), Image)
        picSłońce.Location = New Point(474, 283)
        picSłońce.Name = "picSłońce"
        picSłońce.Size = New Size(44, 44)
        picSłońce.SizeMode = PictureBoxSizeMode.Zoom
        picSłońce.TabIndex = 0
        picSłońce.TabStop = False
        ' Timer2
        Timer2.Interval = 10
        ' Timer3
        Timer3.Interval = 1000
        ' frmAstrolog
        AutoScaleMode = AutoScaleMode.None
        BackColor = Color.FromArgb(CByte(40), CByte(40), CByte(40))
        BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), Image)
        BackgroundImageLayout = ImageLayout.Stretch
        ClientSize = New Size(993, 671)
        Controls.Add(lblSprawdzSpisy)
        Controls.Add(menuForm)
        Controls.Add(menuAstrolog2)
        Controls.Add(menuAstrolog1)
        Controls.Add(menuHarmon)
        Controls.Add(Panel1)
        Font = New Font("Microsoft Sans Serif", 8.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(238))
        FormBorderStyle = FormBorderStyle.FixedSingle
        HelpButton = True
        Icon = CType(resources.GetObject("$this.Icon"), Icon)
        ImeMode = ImeMode.On
        IsMdiContainer = True
        MainMenuStrip = menuAstrolog1
        Name = "frmAstrolog"
        StartPosition = FormStartPosition.CenterScreen
        Text = "ASTROLOG 5.0 DEMO "
        menuAstrolog1.ResumeLayout(False)
        menuAstrolog1.PerformLayout()
        menuAstrolog2.ResumeLayout(False)
        menuAstrolog2.PerformLayout()
        menuForm.ResumeLayout(False)
        menuForm.PerformLayout()
        menuHarmon.ResumeLayout(False)
        menuHarmon.PerformLayout()
        Panel1.ResumeLayout(False)
        CType(picPluton, ComponentModel.ISupportInitialize).EndInit()
        CType(picNeptun, ComponentModel.ISupportInitialize).EndInit()
        CType(picUran, ComponentModel.ISupportInitialize).EndInit()
        CType(picSaturn, ComponentModel.ISupportInitialize).EndInit()
        CType(picJowisz, ComponentModel.ISupportInitialize).EndInit()
        CType(picMars, ComponentModel.ISupportInitialize).EndInit()
        CType(picWenus, ComponentModel.ISupportInitialize).EndInit()
        CType(picMerkury, ComponentModel.ISupportInitialize).EndInit()
        CType(picZiemia, ComponentModel.ISupportInitialize).EndInit()
        CType(picKsiężyc, ComponentModel.ISupportInitialize).EndInit()
        CType(picSłońce, ComponentModel.ISupportInitialize).EndInit()
        ResumeLayout(False)
        PerformLayout()
    End Sub
End Class
