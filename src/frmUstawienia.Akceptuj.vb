' Applies the settings form when its accept button is clicked. The handler fills the shared iDruk
' settings array in one of two ways: from built-in defaults when wyraz is "nasze", or from the
' form's controls otherwise. It saves the array with ZapiszUstawienia, then decodes it back into
' the program-wide flags and colours. Next it writes the vedic options to wedyjska.txt and the two
' house systems to domy.txt and podbiegunowe.txt. It ends either by calling koniec() when a change
' needs a restart, or by closing the form and rebuilding the main menu.
Partial Public Class frmUstawienia
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Both branches meet at biegnij3, so anything placed in iDruk before the jump is what gets
    ''' saved and decoded into globals; code after the label runs for the defaults path as well.
    ''' </summary>
    Private Sub cmdAkceptuj_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAkceptuj.Click

        Dim kolorTekst As String = Nothing
        Dim tlP As Short
        Dim Znak As Short

        ' The defaults path only fills iDruk, wed, sysd and sysk, and skips every control read
        ' below; answering anything but Yes leaves all settings untouched.
        If wyraz = "nasze" Then
            Dim reakcja As MsgBoxResult
            reakcja = MsgBox("Czy na pewno chcesz zmienić ustawienia programu na standardowe ?" _
            & vbNewLine & "Po zmianie ustawień Astrolog zostanie uruchomiony ponownie", _
            MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Zmiana ustawień systemowych programu")
            If reakcja <> MsgBoxResult.Yes Then Exit Sub

            iDruk(1) = 1                        ' kolorowy wydruk 
            iDruk(2) = 5                        ' jałowy
            iDruk(3) = 1                        ' linie aspektowe
            iDruk(4) = 111                      ' tło, kolory życzeń i aspektów
            iDruk(5) = 1
            iDruk(6) = 0                        ' sredni tryb rysowania
            iDruk(7) = 79                       ' parametry wyswielania
            iDruk(8) = 0                        ' sortowanie interpretacji
            iDruk(9) = 2                        ' władztwo planetarne
            ' The ruling value is compared with władPam before the rest is saved, so zmienWladztwo
            ' runs only when the ruling actually changes.
            If iDruk(9) <> władPam Then zmienWladztwo()
            iDruk(10) = 1                       ' godzina planetarna
            iDruk(11) = 1
            iDruk(12) = 15
            iDruk(13) = 0
            iDruk(14) = 1                       ' kolory formularzy
            iDruk(15) = 0                       ' wezeł średni
            iDruk(16) = 1                       ' domy tranzytujące
            iDruk(17) = 1                       ' tnij domy horoskopu
            iDruk(18) = 1                       ' orientacja pionowa
            iDruk(19) = 0                       ' aspekty do domów - wyłączone
            iDruk(20) = 1                       ' centruj
            iDruk(21) = 1                       ' asma := true
            iDruk(22) = 45                      ' dn := 45
            iDruk(23) = 0                       ' ayanamsa := 0
            iDruk(24) = 3                       ' bioZod := 3
            iDruk(25) = 1                       ' ter := true
            iDruk(26) = 1                       ' stylXP := true
            iDruk(27) = 1                       ' terEgip := true
            iDruk(28) = 1                       ' animacja okna startowego
            iDruk(29) = 1                       ' klucz prymarny = Naibod
            iDruk(30) = 1                       ' PDF := true - włączone
            iDruk(31) = 0                       ' sekundy - wyłączone
            iDruk(32) = 0                       ' liczby Out of Bounds - OOB - wyłączone
            iDruk(33) = 1                       ' klucz progresji = Naibod
            iDruk(34) = 0                       ' antiscia := false 
            iDruk(35) = 0                       ' łuk w stopniach kątowych
            iDruk(36) = 0                       ' listmin := 0
            ' wed holds nine vedic values that are written later as one comma-separated line; with
            ' these defaults the file reads 2,1,0,1,5,7,8,10,2.
            wed(1) = 2                          ' styl wedyjski
            wed(2) = 1                          ' podział wedyjski
            wed(3) = 0
            wed(4) = 1
            wed(5) = 5
            wed(6) = 7
            wed(7) = 8
            wed(8) = 10
            wed(9) = 2                          ' Dashas
            sysd = "Placidus"
            sysk = "Równe od Asc"

            ' Jumps past the control reads straight to saving and decoding the default values.
            GoTo biegnij3
        End If

        If optDrukKolor.Checked = True Then iDruk(1) = 1 Else iDruk(1) = 0
        ' When neither the "no" option nor a listed combo text matches, iDruk(2) keeps its
        ' previous value.
        If optJalowyNie.Checked = True Then
            iDruk(2) = 0
        ElseIf cboJalowy.Text = "Półsekstyl i kwinkunks Nie" Then
            iDruk(2) = 1
        ElseIf cboJalowy.Text = "Kwinkunks Tak" Then
            iDruk(2) = 5
        ElseIf cboJalowy.Text = "Półsekstyl i kwinkunks Tak" Then
            iDruk(2) = 7
        End If
        If chkLinieAsp.Checked = True Then iDruk(3) = 1 Else iDruk(3) = 0

        ' Packs three settings into one decimal number: hundreds hold tlo, tens the kolzyw flag
        ' and units the kolAsp flag. For example tlo=1 with both flags on gives 111, and tlo=0
        ' with only kolAsp on gives 1.
        iDruk(4) = 100 * tlo
        If kolzyw = True Then iDruk(4) = iDruk(4) + 10
        If kolAsp = True Then iDruk(4) = iDruk(4) + 1

        iDruk(5) = 1
        If optSredni.Checked = True Then iDruk(6) = 0 Else iDruk(6) = 1
        cmp = (iDruk(6) = 1)

        iDruk(7) = wyswietl

        ' Transit order selects the pair (chronological 0/1, planetary 2/3,
        ' planetary-chronological 4/5), and planetary radix order adds 1 to it. Any other text
        ' combination leaves sortmode unchanged.
        If cboInterpretTra.Text = "Sortowanie chronologiczne" And _
           cboInterpretRad.Text = "Sortowanie planetarne" Then
            sortmode = 1
        ElseIf cboInterpretTra.Text = "Sortowanie chronologiczne" And _
           cboInterpretRad.Text = "Sortowanie tematyczne" Then
            sortmode = 0
        ElseIf cboInterpretTra.Text = "Sortowanie planetarne" And _
           cboInterpretRad.Text = "Sortowanie planetarne" Then
            sortmode = 3
        ElseIf cboInterpretTra.Text = "Sortowanie planetarne" And _
           cboInterpretRad.Text = "Sortowanie tematyczne" Then
            sortmode = 2
        ElseIf cboInterpretTra.Text = "Sortowanie planetarno-chronologiczne" And _
           cboInterpretRad.Text = "Sortowanie planetarne" Then
            sortmode = 5
        ElseIf cboInterpretTra.Text = "Sortowanie planetarno-chronologiczne" And _
           cboInterpretRad.Text = "Sortowanie tematyczne" Then
            sortmode = 4
        End If
        iDruk(8) = sortmode

        ' Ruling codes are 0 traditional, 1 double, 2 single, and 3 when none of the three options
        ' is checked.
        If optTradycyjne.Checked = True Then
            iDruk(9) = 0
        ElseIf optPodwojne.Checked = True Then
            iDruk(9) = 1
        ElseIf optPojedyncze.Checked = True Then
            ' Single ruling needs both Ceres and Eris drawn; if either is hidden, the code warns
            ' the user and stores double ruling instead.
            If wysCer = False Or wysEri = False Then
                MsgBox("Nie można przyjąć pojedynczego władztwa, gdy Ceres lub Eris nie są wykreślane." _
                & vbNewLine & "Przyjęto władztwo podwójne Merkurego i Wenus", _
                MsgBoxStyle.Exclamation, "Zmiana władztwa planetarnego")
                iDruk(9) = 1
            Else
                iDruk(9) = 2
            End If
        Else
            iDruk(9) = 3
        End If
        If iDruk(9) <> władPam Then zmienWladztwo()

        If chkGodzinaPlanetarna.Checked = True Then iDruk(10) = 1 Else iDruk(10) = 0
        planetarna = iDruk(10)

        If optMyszNie.Checked = True Then
            iDruk(11) = 0
        ElseIf optMyszLeon.Checked = True Then
            iDruk(11) = 1
        ElseIf optMyszSabian.Checked = True Then
            iDruk(11) = 2
        End If
        leonzodiak = iDruk(11)

        iDruk(12) = figa

        If chkSygnif.Checked = True Then iDruk(13) = 1 Else iDruk(13) = 0
        sygnif = iDruk(13)

        ' iDruk(14) still holds the previously saved colour scheme here. A changed kolform marks
        ' wyrazOpa so that the program restarts at the end, and an unset kolform falls back to
        ' kolFormPam.
        If kolform = Nothing Then
            kolform = kolFormPam
        ElseIf iDruk(14) <> kolform Then
            wyrazOpa = "formularz"
        End If
        iDruk(14) = kolform
        iDruk(15) = If(optWezełSredni.Checked = True, 0, 1)
        iDruk(16) = If(chkDomyTran.Checked = True, 1, 0)
        ' wkd always mirrors wkde, so both transit-house flags follow the one checkbox.
        wkde = iDruk(16) = 1
        wkd = wkde
        iDruk(17) = If(chkWycinanie.Checked = True, 1, 0)
        wytnij = iDruk(17) = 1
        iDruk(18) = If(optPion.Checked = True, 1, 0)
        ' orient is True when the vertical option is not checked; lupOrient records that value
        ' before lupka may force orient to True.
        orient = iDruk(18) = 0
        lupOrient = orient
        If lupka = True Then orient = True
        iDruk(19) = If(chkAspektyDomy.Checked = True, 1, 0)
        aspdom = iDruk(19) = 1
        iDruk(20) = If(chkCentruj.Checked = True, 1, 0)
        centruj = iDruk(20) = 1
        ' asma, dn, bioZod and ter have no control here. Their entries are copied from the current
        ' globals or iDruk, so they pass through unchanged.
        iDruk(21) = If(asma = True, 1, 0)
        dn = iDruk(22)

        ' ayan gets a one-letter code for the chosen ayanamsa and ved turns on. If the sidereal
        ' option is picked but the combo text matches no known entry, iDruk(23), ved and ayan keep
        ' their previous values.
        If optTropikalny.Checked = True Then
            iDruk(23) = 0
            ved = False : ayan = Nothing
        Else
            If cboAyanamsa.Text = "Lahiri" Then
                iDruk(23) = 1
                ved = True : ayan = "L"
            ElseIf cboAyanamsa.Text = "Krishnamurti" Then
                iDruk(23) = 2
                ved = True : ayan = "K"
            ElseIf cboAyanamsa.Text = "B.V.Raman" Then
                iDruk(23) = 3
                ved = True : ayan = "R"
            ElseIf cboAyanamsa.Text = "Fagan-Bradley" Then
                iDruk(23) = 4
                ved = True : ayan = "F"
            ElseIf cboAyanamsa.Text = "Galaktyczny Równk 5° Sag" Then
                iDruk(23) = 5
                ved = True : ayan = "G"
            End If
        End If
        ' The menu item mnuSfera is enabled only for the tropical zodiac.
        frmAstrolog.mnuSfera.Enabled = Not ved

        bioZod = iDruk(24)
        If bioZod = 1 Then
            zodtyp = "stały"
        ElseIf bioZod = 2 Then
            zodtyp = "zmienny"
        Else
            zodtyp = "konstelacyjny"
        End If

        iDruk(25) = If(ter = True, 1, 0)

        ' Visual styles are switched only when the checkbox differs from the current stylXP. Such
        ' a switch also sets wyrazOpa, which makes the end of the method restart the program.
        If stylXP <> chkStylXP.Checked Then
            If chkStylXP.Checked = True Then
                iDruk(26) = 1
                Application.EnableVisualStyles()
            Else
                iDruk(26) = 0
                Application.VisualStyleState = Windows.Forms.VisualStyles.VisualStyleState.NoneEnabled
            End If
            stylXP = (iDruk(26) = 1)
            wyrazOpa = "stylXP"
        End If

        iDruk(27) = If(optEgipskie.Checked = True, 1, 0)
        terEgip = iDruk(27) = 1

        ' In VB, CShort(True) is -1, so negating it stores 1 for checked and 0 for unchecked.
        iDruk(28) = -CShort(chkAnimacja.Checked)
        animek = (iDruk(28) = 1)

        If optKluczPtolemeusz.Checked = True Then
            kluczPrym = "Ptolemeusz" : iDruk(29) = 0
        ElseIf optKluczPrymNaibod.Checked = True Then
            kluczPrym = "Naibod" : iDruk(29) = 1
        ElseIf optKluczPlacidus.Checked = True Then
            kluczPrym = "Placidus" : iDruk(29) = 2
        End If

        If chkPDF.Checked = True Then
            iDruk(30) = 1 : zapisPDF = True
        Else
            iDruk(30) = 0 : zapisPDF = False
        End If
        If chkSekundy.Checked = True Then
            iDruk(31) = 1 : liczSekundy = True
        Else
            iDruk(31) = 0 : liczSekundy = False
        End If
        If chkOOB.Checked = True Then
            iDruk(32) = 1 : OOB = True
        Else
            iDruk(32) = 0 : OOB = False
        End If

        If optKluczTime.Checked = True Then
            iDruk(33) = 0 : kluczSekTer = "Time"
        ElseIf optKluczSekTerNaibod.Checked = True Then
            iDruk(33) = 1 : kluczSekTer = "Naibod"
        ElseIf optKluczSolar.Checked = True Then
            iDruk(33) = 2 : kluczSekTer = "Solar"
        ElseIf optKLuczArcRa.Checked = True Then
            iDruk(33) = 3 : kluczSekTer = "ArcRA"
        ElseIf optKluczRAMC361.Checked = True Then
            iDruk(33) = 4 : kluczSekTer = "RAMC361"
        End If

        If chkAntiscia.Checked = True Then
            iDruk(34) = 1 : antx = True
        Else
            iDruk(34) = 0 : antx = False
        End If

        If optŁukStopnie.Checked = True Then
            iDruk(35) = 0 : lukprog = False
        Else
            iDruk(35) = 1 : lukprog = True
        End If
        ' Builds a two-bit value from the two checkboxes: miniatures give 1, list gives 2, both
        ' give 3 and neither gives 0.
        iDruk(36) = -CShort(chkMiniatury.Checked) - 2 * CShort(chkLista.Checked)
        listmin = iDruk(36)

' From here on iDruk is the single source: it is saved first, then each entry is decoded back into
' its global, which is how the defaults path reaches the globals.
biegnij3:
        ZapiszUstawienia()

        wydruk_mono = (iDruk(1) = 0)
        jałowy = iDruk(2)
        linasp = iDruk(3)

        ' Left-pads the packed colour value to three digits so that each digit can be read by
        ' position. For example 11 becomes "011", giving tlo 0 with kolzyw and kolAsp both on.
        ' This decoding only works while tlo is a single digit.
        kolorTekst = iDruk(4).ToString
        If iDruk(4) < 10 Then
            kolorTekst = "00" & kolorTekst
        ElseIf iDruk(4) < 100 Then
            kolorTekst = "0" & kolorTekst
        End If
        tlo = CByte(Mid(kolorTekst, 1, 1))
        kolzyw = (CByte(Mid(kolorTekst, 2, 1)) = 1)
        kolAsp = (CByte(Mid(kolorTekst, 3, 1)) = 1)
        ' kolor becomes 1 when a background is set (tlo > 0) and 0 otherwise, again through the -1
        ' value of CShort(True).
        kolor = -CShort(tlo > 0)
        WczytajTlo()

        uniw = iDruk(5)
        unic = uniw
        cmp = (iDruk(6) = 1)
        wyswietl = iDruk(7)
        wczytajObiekty()

        sortmode = iDruk(8)
        ' For each of the four tlP rows, every slot from 1 to 20 is first set to True. Slots tied
        ' to optional objects then take their visibility flags; slot 18 copies slot 15, and slots
        ' 0 and 20 both follow wysPkt.
        For tlP = 0 To 3
            For Znak = 1 To 20
                WybranaPlaneta(tlP, Znak) = True
            Next
            WybranaPlaneta(tlP, 0) = wysPkt
            WybranaPlaneta(tlP, 6) = wysCer
            WybranaPlaneta(tlP, 12) = wysEri
            WybranaPlaneta(tlP, 16) = wysCzK
            WybranaPlaneta(tlP, 17) = wysChi
            WybranaPlaneta(tlP, 18) = WybranaPlaneta(tlP, 15)
            WybranaPlaneta(tlP, 19) = wysVtx
            WybranaPlaneta(tlP, 20) = wysPkt
        Next tlP

        planetarna = iDruk(10)
        leonzodiak = iDruk(11)
        figa = iDruk(12)
        wczytajFige()

        sygnif = iDruk(13)
        kolform = iDruk(14)
        ' A stored scheme of 0 is treated as scheme 1. Schemes 1 and 3 share the pastel panel
        ' colours and 2 and 4 share the grey ones, while 3 and 4 add a dark background. A value
        ' above 4 leaves the chosen colours as they were.
        If kolform = 0 Then kolform = 1
        If kolform = 1 Then
            wybraneTlo = Color.Transparent
            wybranaPamiec = Color.FromArgb(255, 192, 192)
            wybraneDane = Color.FromArgb(192, 192, 255)
            wybraneMiasta = Color.FromArgb(192, 255, 192)
            wybranaPamiec_tekst = Color.Black
        ElseIf kolform = 2 Then
            wybraneTlo = Color.Transparent
            wybranaPamiec = Color.DimGray
            wybraneDane = Color.FromArgb(224, 224, 224)
            wybraneMiasta = Color.Silver
            wybranaPamiec_tekst = Color.White
        ElseIf kolform = 3 Then
            wybraneTlo = Color.FromArgb(64, 64, 64)
            wybranaPamiec = Color.FromArgb(255, 192, 192)
            wybraneDane = Color.FromArgb(192, 192, 255)
            wybraneMiasta = Color.FromArgb(192, 255, 192)
            wybranaPamiec_tekst = Color.Black
        ElseIf kolform = 4 Then
            wybraneTlo = Color.FromArgb(64, 64, 64)
            wybranaPamiec = Color.DimGray
            wybraneDane = Color.FromArgb(224, 224, 224)
            wybraneMiasta = Color.Silver
            wybranaPamiec_tekst = Color.White
        End If
        ' These three text colours are the same for every scheme, so they are set outside the
        ' branches.
        wybraneTlo_tekst = Color.White
        wybraneDane_tekst = Color.Black
        wybraneMiasta_tekst = Color.Black

        wkde = iDruk(16) = 1
        wkd = wkde
        wytnij = iDruk(17) = 1
        orient = iDruk(18) = 0
        lupOrient = orient
        aspDom = iDruk(19) = 1
        centruj = iDruk(20) = 1
        asma = iDruk(21) = 1
        dn = iDruk(22)
        ' Decodes the same ayanamsa codes as the control read above; a code outside 0–5 leaves
        ' ayan and ved unchanged.
        If iDruk(23) = 0 Then ayan = Nothing : ved = False
        If iDruk(23) = 1 Then ayan = "L" : ved = True
        If iDruk(23) = 2 Then ayan = "K" : ved = True
        If iDruk(23) = 3 Then ayan = "R" : ved = True
        If iDruk(23) = 4 Then ayan = "F" : ved = True
        If iDruk(23) = 5 Then ayan = "G" : ved = True
        frmAstrolog.mnuSfera.Enabled = Not ved

        bioZod = iDruk(24)
        If bioZod = 1 Then
            zodtyp = "stały"
        ElseIf bioZod = 2 Then
            zodtyp = "zmienny"
        Else
            zodtyp = "konstelacyjny"
        End If

        ' Visual styles are reapplied here on both paths, so the defaults path also switches the
        ' style to match iDruk(26).
        If iDruk(25) = 1 Then ter = True Else ter = False
        If iDruk(26) = 1 Then
            stylXP = True : Application.EnableVisualStyles()
        Else
            stylXP = False
            Application.VisualStyleState = Windows.Forms.VisualStyles.VisualStyleState.NoneEnabled
        End If
        terEgip = iDruk(27) = 1

        animek = iDruk(28) = 1
        If iDruk(29) = 0 Then kluczPrym = "Ptolemeusz"
        If iDruk(29) = 1 Then kluczPrym = "Naibod"
        If iDruk(29) = 2 Then kluczPrym = "Solar"

        zapisPDF = iDruk(30) = 1
        liczSekundy = iDruk(31) = 1
        OOB = iDruk(32) = 1

        If iDruk(33) = 0 Then kluczSekTer = "Time"
        If iDruk(33) = 1 Then kluczSekTer = "Naibod"
        If iDruk(33) = 2 Then kluczSekTer = "Solar"
        If iDruk(33) = 3 Then kluczSekTer = "ArcRA"
        If iDruk(33) = 4 Then kluczSekTer = "RAMC361"
        antx = iDruk(34) = 1
        lukprog = iDruk(35) = 1

        listmin = iDruk(36)

        ' The vedic controls are read only when zmianaWed is set; otherwise wed keeps what it
        ' already holds, or the defaults from the first branch.
        If zmianaWed = True Then
            If optN.Checked = True Then stylWed = 1 Else stylWed = 2
            wed(1) = stylWed

            If optDevisional.Checked = True Then
                division = 1
            ElseIf optDasha.Checked = True Then
                division = 2
            ElseIf optDashas.Checked = True Then
                division = 3
            End If
            wed(2) = division

            ' A dasha code from 0 to 8 is stored only for the third division option. Combo text
            ' other than the nine codes leaves dashas at its previous value.
            If division = 3 Then
                If cboDashas.Text = "KE" Then dashas = 0
                If cboDashas.Text = "VE" Then dashas = 1
                If cboDashas.Text = "SU" Then dashas = 2
                If cboDashas.Text = "MO" Then dashas = 3
                If cboDashas.Text = "MA" Then dashas = 4
                If cboDashas.Text = "RA" Then dashas = 5
                If cboDashas.Text = "JU" Then dashas = 6
                If cboDashas.Text = "SA" Then dashas = 7
                If cboDashas.Text = "ME" Then dashas = 8
                wed(9) = dashas
            End If

        End If

        ' A nonzero iwed_num is treated as an open file, which is closed and its number reused;
        ' iwed_num is reset to 0 after the write to mark it closed.
        If iwed_num > 0 Then FileClose(iwed_num) Else iwed_num = FreeFile()
        FileOpen(iwed_num, Application.StartupPath & "\wedyjska.txt", OpenMode.Output, OpenAccess.Write, OpenShare.Shared)
        For Znak = 1 To 8
            ' Print adds no line break, so the nine values end up on a single line, separated by
            ' commas.
            Print(iwed_num, wed(Znak).ToString & ",")
        Next Znak
        Print(iwed_num, wed(9).ToString)
        FileClose(iwed_num)
        iwed_num = 0

        If domyNum > 0 Then FileClose(domyNum)
        domyNum = FreeFile()
        ' If no house option is checked, sysd keeps its current value, which is Placidus on the
        ' defaults path.
        If optPlacidus.Checked = True Then
            sysd = "Placidus"
        ElseIf optKoch.Checked = True Then
            sysd = "Koch"
        ElseIf optRegiomontanus.Checked = True Then
            sysd = "Regiomontanus"
        ElseIf optAlcabitius.Checked = True Then
            sysd = "Alcabitius"
        ElseIf optPorfiriusz.Checked = True Then
            sysd = "Porfiriusz"
        ElseIf optCampanus.Checked = True Then
            sysd = "Campanus"
        ElseIf optTopocentryczne.Checked = True Then
            sysd = "Topocentryczne"
        ElseIf optOdAsc.Checked = True Then
            sysd = "Równe od Asc"
        ElseIf optOdMC.Checked = True Then
            sysd = "Równe od MC"
        ElseIf optCałoznakowe.Checked = True Then
            sysd = "Całoznakowe"
        End If
        FileOpen(domyNum, Application.StartupPath & "\domy.txt", OpenMode.Output, OpenAccess.Write, OpenShare.Shared)
        Print(domyNum, sysd)
        FileClose(domyNum)

        ' Unlike the main house system, the wheel system has an explicit fallback: with no option
        ' checked it becomes "Bez domów".
        If optRegiomontanusKolo.Checked = True Then
            sysk = "Regiomontanus"
        ElseIf optOdAscKolo.Checked = True Then
            sysk = "Równe od Asc"
        ElseIf optOdMCKolo.Checked = True Then
            sysk = "Równe od MC"
        ElseIf optCałoznakoweKolo.Checked = True Then
            sysk = "Całoznakowe"
        Else
            sysk = "Bez domów"
        End If
        FileOpen(domyNum, Application.StartupPath & "\podbiegunowe.txt", OpenMode.Output, OpenAccess.Write, OpenShare.Shared)
        Print(domyNum, sysk)
        FileClose(domyNum)
        domyNum = 0

        ' Only one restart message is shown, and the form-colour reason takes precedence over the
        ' visual-style reason.
        If wyrazOpa = "formularz" Then
            MsgBox("Aby wprowadzić zmiany kolorystyki formularzy konieczne jest ponowne uruchomienie Astrologa." _
            & vbNewLine & "Po zmnianie ustawień program Astrolog zostanie uruchomiony ponownie", _
            MsgBoxStyle.Information, "Zmiana kolorystyki formularzy")
        ElseIf wyrazOpa = "stylXP" Then
            MsgBox("Aby zmienić styl XP formularzy konieczne jest ponowne uruchomienie Astrologa." _
            & vbNewLine & "Po zmnianie ustawień program Astrolog zostanie uruchomiony ponownie", _
            MsgBoxStyle.Information, "Zmiana stylu XP formularzy")
        End If
        ' antx is set from the checkbox again just before the second ZapiszUstawienia call, so
        ' that call sees the checkbox state on both paths.
        antx = chkAntiscia.Checked
        ZapiszUstawienia()

        If wyrazOpa = "formularz" Or wyrazOpa = "stylXP" Then
            Cursor = Cursors.WaitCursor
            ' Both restart reasons are reduced to "formularz" before koniec() is called.
            wyrazOpa = "formularz"
            koniec()
            Cursor = Cursors.Default
        Else
            ' Without a restart, the main window is hidden while the menu is rebuilt from
            ' wczytajMenu(1) and then shown again, so the new settings take effect at once.
            frmAstrolog.Hide()
            Me.Close()
            horoskop = "menu"
            wczytajMenu(1)
            frmMenuShow()
            frmAstrolog.Show()
        End If
    End Sub

End Class
