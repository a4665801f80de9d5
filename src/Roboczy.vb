Option Strict Off
Option Explicit On
Module Roboczy
    ' Start-up work, run once from frmAstrolog (Timer1_Tick, Deactivate or MouseMove) before the
    ' menus are enabled: lookup strings, series tables, settings files, lists and towns.
    Public Sub porownaj()
        Dim i, j As Short, nr As Integer
        Dim kolorTekst As String
        Dim sciezka0 As String = Application.StartupPath & "\"

        ' Angle constants of the computations: q turns degrees into radians.
        pi = Math.PI : pi2 = 2 * Math.PI : q = Math.PI / 180
        ' Screen resolution, against which frm1 checks for a change while the program runs.
        pixX = My.Computer.Screen.Bounds.Width : pixY = My.Computer.Screen.Bounds.Height
        ' ng holds "00".."99" and nd " 0".."99", two characters per number from position 2n+1.
        ng = "" : nd = ""
        For i = 0 To 99
            ng = ng & Format(i, "00")
            nd = nd & Right(" " & i.ToString, 2)
        Next i
        ' copy: the copyright line of the tables, the program's year at characters 18 to 21, where
        ' frmHorarna takes the year of a question from.
        copy = "Copyright (C) r. " & Mid(ng, 41, 2) & Mid(ng, 51, 2)
        ' Zone names: cz and czd in 15-character slots, czs and czsd in 19-character slots. cz and
        ' czs start at zone 0, czd and czsd at zone -1.
        cz = "" : czs = "" : czd = "" : czsd = ""
        For Each nazwa As String In {"uniwersalny", "środkowoeurop.", "wschodnioeurop.", "moskiewski", "samarski", "jekaterynburski", "omski", "krasnojarski", "irkucki", "jakucki", "władywostocki", "magadański", "kamczacki"}
            cz = cz & LSet(nazwa, 15)
        Next
        For Each nazwa As String In {"uniwersalny", "środkowoeuropejski", "wschodnioeuropejski", "moskiewski", "samarski", "jekaterynburski", "omski", "krasnojarski", "irkucki", "jakucki", "władywostocki", "magadański", "kamczacki"}
            czs = czs & LSet(nazwa, 19)
        Next
        For Each nazwa As String In {"azorski", "grenlandzki", "brazylijski", "atlantycki", "wschodni USA", "centralny USA", "górski USA", "pacyficzny", "alaskański", "hawajski", "samoański"}
            czd = czd & LSet(nazwa, 15)
            czsd = czsd & LSet(nazwa, 19)
        Next
        ' Week days in 12-character slots from Sunday (dt = 0).
        dzienTyg = "niedziela   poniedziałekwtorek     środa       czwartek    piątek      sobota      "
        ' Symbol-font characters: points 1 to 18 (as pla4), signs 1 to 12, main aspects 1 to 7.
        pla = "!2#$%&'()*+,/01345"
        zzod = "6789:;<=>?AB"
        kk = "CDEFGHI"
        ' The same in the font Astrolog4: points 1 to 18 (A the Sun, B the Moon, as the Arabic parts'
        ' "dA" and "dB" read them), signs 1 to 12, aspects 1 to 15 in the codes of the aspect lines
        ' (Proced.LinieAspektow: 13 the semi-square, 15 the sesquiquadrate, which the magnifier's table reads).
        ' The signs leave out d, h and w, the aspects w, which stand as letters beside these in the same font.
        pla4 = "ABCDEFGHIJKLMNOPQR"
        ' The six planetoids (Ceres, Pallas, Juno, Vesta, Chiron, Eris) in their lists, as the
        ' wheel draws them (Proced.Kolko).
        planetoidy = "&RST1,"
        zzod4 = "abcefgijklmn"
        kk4 = "opqrstuvxyz{|}~"
        ' Month names in 11-character slots (Mid(miesiac, 11 * m - 10, 11)) and their lengths in
        ' two-character slots (Mid(miesiaclen, 2 * m - 1, 2)).
        miesiac = "" : miesiaclen = ""
        For Each nazwa As String In {"styczeń", "luty", "marzec", "kwiecień", "maj", "czerwiec", "lipiec", "sierpień", "wrzesień", "październik", "listopad", "grudzień"}
            miesiac = miesiac & LSet(nazwa, 11)
            miesiaclen = miesiaclen & Format(Len(nazwa), "00")
        Next
        ' Terms, five per sign from Aries: widths in degrees (term1 Egyptian, term3 Ptolemaic, two
        ' digits each) and rulers (term2, term4: 1 Mercury, 2 Venus, 3 Mars, 4 Jupiter, 5 Saturn).
        term1 = "060608050508060805030606050706070606070406050706060710040702060807070207040805061205040504070708040407060705051204030902"
        term2 = "421352145314235321454251312435514233214542153142531243524135"
        term3 = "060807050408070704040707070405060707070306070606050706050606060508050606080706030806050605060607060506060805050806060505"
        term4 = "421352145314253341255124312453524133421542153214535124324135"
        ' Search windows of konplan for the points 1 to 18: pasa in whole degrees (2 characters
        ' each), pasb the narrow ones (4 characters each).
        pasa = "" : pasb = ""
        For i = 1 To 18
            pasa = pasa & "20" : pasb = pasb & "0.25"
        Next i
        ' sef: the Sun's mean daily motion over each point's (its sidereal period in years), for the
        ' search steps of konplan, whose pair rate sef(l)*sef(k)/|sef(l)-sef(k)| is the synodic period
        ' (Mercury 0.2408 with the Sun gives its 116 days); Asc and MC go round once a day.
        Dim okresy() As Double = {0, 1, 0.0748, 0.2408, 0.6152, 1.8809, 4.6, 11.862, 29.457, 84.01, 164.79, 247.94, 559, 0.00273, 0.00273, 18.6, 8.85, 50.4, 18.6}
        For i = 1 To 18
            sef(i) = okresy(i)
        Next i
        ' Names of the points 1 to 18 in 7-character slots.
        planetyy = "Słońce Księżyc" & "MerkuryWenus  Mars   Ceres  Jowisz Saturn Uran   Neptun Pluton Eris   Asc    MC     Węzeł  Lilith Chiron Węzeł  "
        ' Names of the signs 1 to 12 (nominative) in 10-character slots.
        znakZodiaku = "Baran     Byk       Bliźnięta Rak       Lew       Panna     Waga      Skorpion  Strzelec  KoziorożecWodnik    Ryby      "

        ' VSOP87D series of the planets (rows 1 to 8), Moon terms and Pluto terms.
        WczytajPetle()
        nr = FreeFile()
        FileOpen(nr, sciezka0 & "vsop87d.txt", OpenMode.Input, OpenAccess.Read, OpenShare.Shared)
        Do While Not EOF(nr)
            Input(nr, i) : Input(nr, j)
            Input(nr, tabplan1(i, j)) : Input(nr, tabplan2(i, j)) : Input(nr, tabplan3(i, j))
        Loop
        FileClose(nr)
        FileOpen(nr, sciezka0 & "ksiezyc.txt", OpenMode.Input, OpenAccess.Read, OpenShare.Shared)
        For i = 1 To 180
            Input(nr, tabksie1(i)) : Input(nr, tabksie2(i)) : Input(nr, tabksie3(i)) : Input(nr, tabksie4(i)) : Input(nr, tabksie5(i))
        Next i
        FileClose(nr)
        FileOpen(nr, sciezka0 & "pluton.txt", OpenMode.Input, OpenAccess.Read, OpenShare.Shared)
        For i = 1 To 129
            Input(nr, tabplut1(i)) : Input(nr, tabplut2(i)) : Input(nr, tabplut3(i)) : Input(nr, tabplut4(i)) : Input(nr, tabplut5(i))
        Next i
        FileClose(nr)

        ' ustaw.txt: 36 values iDruk(1..36); missing values take the standard settings.
        Dim standard() As Short = {0, 1, 5, 1, 111, 1, 0, 79, 0, 2, 1, 1, 15, 0, 1, 0, 1, 1, 1, 0, 1, 1, 45, 0, 3, 1, 1, 1, 1, 1, 1, 0, 0, 1, 0, 0, 0}
        For i = 1 To 36
            iDruk(i) = standard(i)
        Next i
        If IO.File.Exists(sciezka0 & "ustaw.txt") Then
            FileOpen(nr, sciezka0 & "ustaw.txt", OpenMode.Input, OpenAccess.Read, OpenShare.Shared)
            For i = 1 To 36
                If EOF(nr) Then Exit For
                Input(nr, iDruk(i))
            Next i
            FileClose(nr)
        End If
        wydruk_mono = (iDruk(1) = 0)
        jałowy = iDruk(2)
        linasp = iDruk(3)
        kolorTekst = Right("00" & iDruk(4).ToString, 3)
        tlo = CByte(Mid(kolorTekst, 1, 1))
        kolzyw = (Mid(kolorTekst, 2, 1) = "1")
        kolAsp = (Mid(kolorTekst, 3, 1) = "1")
        kolor = -CShort(tlo > 0)
        uniw = iDruk(5) : unic = uniw
        cmp = (iDruk(6) = 1)
        wyswietl = iDruk(7)
        wczytajObiekty()
        sortmode = iDruk(8)
        For i = 0 To 3
            For j = 1 To 20
                WybranaPlaneta(i, j) = True
            Next j
            WybranaPlaneta(i, 0) = wysPkt
            WybranaPlaneta(i, 6) = wysCer
            WybranaPlaneta(i, 12) = wysEri
            WybranaPlaneta(i, 16) = wysCzK
            WybranaPlaneta(i, 17) = wysChi
            WybranaPlaneta(i, 19) = wysVtx
            WybranaPlaneta(i, 20) = wysPkt
        Next i
        planetarna = iDruk(10)
        leonzodiak = iDruk(11)
        figa = iDruk(12)
        wczytajFige()
        sygnif = iDruk(13)
        kolform = iDruk(14)
        If kolform = 0 Then kolform = 1
        If kolform = 1 Or kolform = 3 Then
            wybranaPamiec = Color.FromArgb(255, 192, 192) : wybraneDane = Color.FromArgb(192, 192, 255)
            wybraneMiasta = Color.FromArgb(192, 255, 192) : wybranaPamiec_tekst = Color.Black
        Else
            wybranaPamiec = Color.DimGray : wybraneDane = Color.FromArgb(224, 224, 224)
            wybraneMiasta = Color.Silver : wybranaPamiec_tekst = Color.White
        End If
        If kolform < 3 Then wybraneTlo = Color.Transparent Else wybraneTlo = Color.FromArgb(64, 64, 64)
        wybraneTlo_tekst = Color.White : wybraneDane_tekst = Color.Black : wybraneMiasta_tekst = Color.Black
        wkde = iDruk(16) = 1 : wkd = wkde
        wytnij = iDruk(17) = 1
        orient = iDruk(18) = 0 : lupOrient = orient
        ' The astrocartography map first drawn, until a region is chosen from its menu.
        astromapa = "Świat"
        ' Charts, not periodic tables, as wczytajMenu leaves it (the chart toolbar offers Krok only
        ' then); the steps of the stepped charts (Krok, Space, the keys), one unit each until Zmień
        ' krok sets another: a day for transits and the sphere, a month for progressions and
        ' directions; Krok ciągły steps once a second (jakszybko, in seconds); primary directions
        ' move 1° a year (iws, the unit vector of frmWektor and frmPlanety).
        okresowe = "n"
        kroktra = 1 : jedntra = "d" : jedtra = "dzień"
        kroksfe = 1 : jednsfe = "d" : jedsfe = "dzień"
        krokpro = 1 : jednpro = "m" : jedpro = "mies."
        krokdyr = 1 : jedndyr = "m" : jeddyr = "mies."
        kroksol = 1 : jednsol = "m" : jedsol = "mies."
        jakszybko = 1
        iws = 1
        aspdom = iDruk(19) = 1
        centruj = iDruk(20) = 1
        asma = iDruk(21) = 1
        dn = iDruk(22)
        ved = iDruk(23) > 0
        If ved Then ayan = Mid("LKRFG", iDruk(23), 1) Else ayan = Nothing
        bioZod = iDruk(24)
        If bioZod = 1 Then zodtyp = "stały" Else If bioZod = 2 Then zodtyp = "zmienny" Else zodtyp = "konstelacyjny"
        ter = iDruk(25) = 1
        stylXP = iDruk(26) = 1
        terEgip = iDruk(27) = 1
        animek = iDruk(28) = 1
        If iDruk(29) = 0 Then kluczPrym = "Ptolemeusz" Else If iDruk(29) = 2 Then kluczPrym = "Solar" Else kluczPrym = "Naibod"
        zapisPDF = iDruk(30) = 1
        liczSekundy = iDruk(31) = 1
        OOB = iDruk(32) = 1
        kluczSekTer = Choose(iDruk(33) + 1, "Time", "Naibod", "Solar", "ArcRA", "RAMC361")
        antx = iDruk(34) = 1
        lukprog = iDruk(35) = 1
        listmin = iDruk(36)
        WczytajTlo()

        ' House systems (domy.txt, podbiegunowe.txt), rulership and Vedic settings.
        sysd = WczytajLinie(sciezka0 & "domy.txt", "Placidus")
        sysk = WczytajLinie(sciezka0 & "podbiegunowe.txt", "Równe od Asc")
        sd = sysd
        WczytajWladztwo()
        władPam = iDruk(9)
        wczytajUstawWed()

        ' The Arabic parts (PunktyArabskie.txt), a line each: the 7-character code that obliczArabskie
        ' reads into ara() and, from character 9, the name into arapkt(); slots past the file
        ' stay empty.
        If IO.File.Exists(sciezka0 & "PunktyArabskie.txt") Then
            Dim linie() As String = IO.File.ReadAllLines(sciezka0 & "PunktyArabskie.txt")
            For i = 1 To Math.Min(linie.Length, 460)
                ara(i) = Left(linie(i - 1), 7) : arapkt(i) = Trim(Mid(linie(i - 1), 9))
            Next i
        End If

        ' Current list (Spisy.txt) and the orb table of the current set (Zakres\zakres.txt).
        spistemat(0) = WczytajLinie(sciezka0 & "Spisy.txt", "Demo")
        ' The thematic lists are the person files osoby\<spis>.dat, the collective list zbiorczy
        ' among them, the working files aside.
        spistem = 0
        If IO.Directory.Exists(sciezka0 & "osoby") Then
            For Each plik As String In IO.Directory.GetFiles(sciezka0 & "osoby", "*.dat").OrderBy(Function(n) n)
                Dim nazwa As String = IO.Path.GetFileNameWithoutExtension(plik)
                If Array.IndexOf({"selekt", "roboczy"}, LCase(nazwa)) < 0 Then
                    spistem += 1 : spistemat(spistem) = nazwa
                End If
            Next
        End If
        ' The current list stays open in BazaNum, as mnuTransfer3 and the close of frmOsoby leave it.
        If BazaNum = 0 And IO.File.Exists(sciezka0 & "osoby\" & spistemat(0) & ".dat") Then
            BazaNum = FreeFile()
            FileOpen(BazaNum, sciezka0 & "osoby\" & spistemat(0) & ".dat", OpenMode.Random, OpenAccess.ReadWrite, OpenShare.Shared, 270)
        End If
        OkreślZmianę()
        spiszakres(0) = WczytajLinie(sciezka0 & "Zakres\zakres.txt", "")
        zakresdat = spiszakres(0)
        If zakresdat <> "" And IO.File.Exists(sciezka0 & "Zakres\" & zakresdat & ".dat") Then
            wczytajZakres(sciezka0 & "Zakres\" & zakresdat & ".dat")
        Else
            ' Standard orbs in degrees by aspect: conjunction and opposition 8, square and trine 7,
            ' sextile 5, quincunx 3, semi-sextile 2, the others 1.
            Dim orby() As Byte = {0, 8, 2, 5, 7, 7, 3, 8, 1, 1, 1, 1, 1, 2, 1, 2, 1, 1, 1}
            For d As Byte = 0 To 4
                For c As Byte = 1 To 18
                    For a As Byte = 1 To 18
                        For b As Byte = 1 To 18
                            zasp(d, a, b, c) = orby(c)
                        Next b
                    Next a
                Next c
            Next d
            iw(5) = 250
        End If
        kondom = iw(5) / 100
        dodajZakres()

        ' Persona texts, Polish zone-start table and the Polish town list (Miasta.dat, 35-byte
        ' records).
        wczytajPersone()
        wczytajTetkiPol()
        If IO.File.Exists(sciezka0 & "Miasta.dat") Then
            If miastaNum = 0 Then
                miastaNum = CByte(FreeFile())
                FileOpen(miastaNum, sciezka0 & "Miasta.dat", OpenMode.Random, OpenAccess.ReadWrite, OpenShare.Shared, 35)
            End If
            LastRecord = CShort(FileLen(sciezka0 & "Miasta.dat") \ 35)
            TransformujMiasta()
        End If
    End Sub

    ' First line of a one-line settings file; the default is written when the file is missing.
    Private Function WczytajLinie(ByVal plik As String, ByVal domyslna As String) As String
        Dim nr As Integer = FreeFile()
        If Not IO.File.Exists(plik) Then
            If domyslna <> "" Then
                FileOpen(nr, plik, OpenMode.Output, OpenAccess.Write, OpenShare.Shared)
                Print(nr, domyslna)
                FileClose(nr)
            End If
            Return domyslna
        End If
        FileOpen(nr, plik, OpenMode.Input, OpenAccess.Read, OpenShare.Shared)
        WczytajLinie = If(EOF(nr), domyslna, Trim(LineInput(nr)))
        FileClose(nr)
    End Function
    ' An orb set of Zakres\ (2-character records): zasp(0..4, 1..18, 1..18, 1..18), then the
    ' record of kondom (iw(5)), kept as it is when the record holds none.
    Public Sub wczytajZakres(ByVal plik As String)
        Dim nr As Integer = FreeFile(), rek As Integer = 1, d, c, a, b As Byte
        FileOpen(nr, plik, OpenMode.Random, OpenAccess.Read, OpenShare.Shared, 2)
        For d = 0 To 4
            For c = 1 To 18
                For a = 1 To 18
                    For b = 1 To 18
                        FileGet(nr, objZ, rek) : ZakresTab = objZ
                        zasp(d, a, b, c) = Val(ZakresTab.zakresAspektu)
                        rek += 1
                    Next b
                Next a
            Next c
        Next d
        FileGet(nr, objZ, rek) : ZakresTab = objZ
        If Val(ZakresTab.zakresAspektu) > 0 Then iw(5) = Val(ZakresTab.zakresAspektu)
        FileClose(nr)
    End Sub
End Module
