' Declares some of a Windows form's option controls and takes a one-time snapshot of the designer
' layout of 135 of the form's controls. wczytajUstawLocal first gathers the controls into local
' arrays, one array per group, in a fixed order. While the shared blokuj flag is set, it copies
' each control's Left, Top, Width, Height and font size into the parallel kartaL, kartaT, kartaW,
' kartaH and kartaF arrays, one slot per control. The copy must happen before anything moves,
' resizes or refonts those controls, because later calls leave the karta arrays untouched.
Partial Public Class frmUstawienia
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' WithEvents lets any method with a Handles clause for one of these fields receive that
    ''' control's events. Assigning a different control to the field moves those handlers to the new
    ''' control.
    ''' </summary>
    Friend WithEvents fraŁuk As System.Windows.Forms.GroupBox
    Friend WithEvents optŁukDziesiętny As System.Windows.Forms.RadioButton
    Friend WithEvents optŁukStopnie As System.Windows.Forms.RadioButton
    Friend WithEvents fraArabskie As System.Windows.Forms.GroupBox
    Friend WithEvents optZmienny As System.Windows.Forms.RadioButton
    Friend WithEvents chkUrodzenie As System.Windows.Forms.CheckBox
    Friend WithEvents fraWydruk As System.Windows.Forms.GroupBox
    Friend WithEvents optDrukKolor As System.Windows.Forms.RadioButton
    Friend WithEvents optDrukMono As System.Windows.Forms.RadioButton
    ''' <summary>
    ''' The option buttons declared just below and the two on the last lines are captured in
    ''' progSekTer in array order, not in declaration order. That array order decides their slots.
    ''' </summary>
    Friend WithEvents FraProgSekTer As System.Windows.Forms.GroupBox
    Friend WithEvents optKluczSolar As System.Windows.Forms.RadioButton
    Friend WithEvents optKluczTime As System.Windows.Forms.RadioButton
    Friend WithEvents optKluczSekTerNaibod As System.Windows.Forms.RadioButton
    Friend WithEvents panPozostałe As System.Windows.Forms.Panel
    Friend WithEvents chkAnimacja As System.Windows.Forms.CheckBox
    Friend WithEvents panKolorystyka As System.Windows.Forms.Panel
    Friend WithEvents lblKolorForm As System.Windows.Forms.Label
    Friend WithEvents chkGodnosci As System.Windows.Forms.CheckBox
    Friend WithEvents fraKopie As System.Windows.Forms.GroupBox
    Friend WithEvents chkLista As System.Windows.Forms.CheckBox
    Friend WithEvents chkMiniatury As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' A ToolTip is a component, not a Control, and has no position or size, so it appears in none
    ''' of the capture arrays.
    ''' </summary>
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    ''' <summary>
    ''' This button is progSekTer(1), so its layout is stored in slot 82. optKluczRAMC361 on the
    ''' next line is progSekTer(2), stored in slot 83.
    ''' </summary>
    Friend WithEvents optKLuczArcRa As RadioButton
    Friend WithEvents optKluczRAMC361 As RadioButton

    ''' <summary>
    ''' Records the designer position, size and font size of 135 option controls into the parallel
    ''' arrays kartaL, kartaT, kartaW, kartaH and kartaF. Each control's slot is its group's fixed
    ''' offset plus its index in the group, so the same slot in all five arrays describes one
    ''' control.
    ''' </summary>
    Private Sub wczytajUstawLocal()
        ' VB declares arrays by upper bound, so drzewo(6) holds 7 controls in slots 0 to 6. The
        ' same applies to every group below.
        Dim drzewo(6) As Control
        ' drzewo starts at offset zero, so its loop further down uses i directly as the slot,
        ' covering 0 to 6.
        drzewo(0) = lblHoroskop
        drzewo(1) = panHoroskop
        drzewo(2) = lblObliczenia
        drzewo(3) = panObliczenia
        drzewo(4) = lblFormularze
        drzewo(5) = panForma
        drzewo(6) = panPozostałe

        ' Group boxes, labels, buttons and check boxes share one array because the capture reads
        ' only Left, Top, Width, Height and Font. All of these are members of Control.
        Dim kolory(18) As Control
        kolory(0) = fraDomy
        kolory(1) = lblKolorystyka
        kolory(2) = picWybór
        kolory(3) = lblWybór
        kolory(4) = cmdEkran
        kolory(5) = picAspekty
        kolory(6) = fraBiegun
        kolory(7) = chkAspektyDomy
        kolory(8) = chkDomyTran
        kolory(9) = chkLinieAsp
        kolory(10) = chkWycinanie
        kolory(11) = lblObiekty
        kolory(12) = picObiekty
        kolory(13) = cmdObiekty
        kolory(14) = lblZakres
        kolory(15) = picZakres
        kolory(16) = cmdZakres
        kolory(17) = fraStopnie
        kolory(18) = fraStylWed

        ' An entry's index in its array plus the group offset gives its slot. Here optCałoznakowe
        ' at index 9 lands in slot 26 + 9 = 35.
        Dim domyKąSt(9) As Control
        domyKąSt(0) = optPlacidus
        domyKąSt(1) = optKoch
        domyKąSt(2) = optAlcabitius
        domyKąSt(3) = optRegiomontanus
        domyKąSt(4) = optPorfiriusz
        domyKąSt(5) = optCampanus
        domyKąSt(6) = optTopocentryczne
        domyKąSt(7) = optOdAsc
        domyKąSt(8) = optOdMC
        domyKąSt(9) = optCałoznakowe

        ' optBezDomów, at index 4, takes slot 36 + 4 = 40, the last slot of this group.
        Dim domyKoł(4) As Control
        domyKoł(0) = optRegiomontanusKolo
        domyKoł(1) = optOdAscKolo
        domyKoł(2) = optOdMCKolo
        domyKoł(3) = optCałoznakoweKolo
        domyKoł(4) = optBezDomów

        ' These three buttons occupy slots 41, 42 and 43 in the order listed.
        Dim myszka(2) As Control
        myszka(0) = optMyszLeon
        myszka(1) = optMyszSabian
        myszka(2) = optMyszNie

        ' optN goes to slot 44 and optS to slot 45.
        Dim bieguny(1) As Control
        bieguny(0) = optN
        bieguny(1) = optS

        ' This array includes container group boxes such as fraŁuk and FraProgSekTer, whose own
        ' buttons also get slots in łuk and progSekTer. Both a container and its children are
        ' recorded. A child's Left and Top are relative to its parent control, so those
        ' coordinates are not form coordinates.
        Dim obliczenia(16) As Control
        obliczenia(0) = fraZodiak
        obliczenia(1) = fraWezel
        obliczenia(2) = fraTermy
        obliczenia(3) = fraCzasObliczen
        obliczenia(4) = fraCzasMiejscowy
        obliczenia(5) = chkGodzinaPlanetarna
        obliczenia(6) = chkSygnif
        obliczenia(7) = fraBiegJalowy
        obliczenia(8) = fraProgPryKlucz
        obliczenia(9) = fraŁuk
        obliczenia(10) = FraProgSekTer
        obliczenia(11) = fraArabskie
        obliczenia(12) = fraBiodynamika
        obliczenia(13) = fraObliczeniaWedyjskie
        obliczenia(14) = chkOOB
        obliczenia(15) = chkAntiscia
        obliczenia(16) = fraWładztwo

        ' The combo box at index 2 is captured like the buttons, in slot 65.
        Dim zodiak(2) As Control
        zodiak(0) = optTropikalny
        zodiak(1) = optSyderyczny
        zodiak(2) = cboAyanamsa

        Dim węzeł(1) As Control
        węzeł(0) = optWezełSredni
        węzeł(1) = optWezełPrawdziwy

        Dim termy(1) As Control
        termy(0) = optEgipskie
        termy(1) = optPtolemejskie

        ' This is a one-element array, since the upper bound is 0. Its single entry is written
        ' directly to slot 70 without a loop.
        Dim sekundy(0) As Control
        sekundy(0) = chkSekundy

        Dim czasObl(1) As Control
        czasObl(0) = optSredni
        czasObl(1) = optPrawdziwy

        ' Slots 73 to 75 hold two buttons and a combo box, in that order.
        Dim bieg(2) As Control
        bieg(0) = optJalowyNie
        bieg(1) = optJalowyTak
        bieg(2) = cboJalowy

        ' optKluczPrymNaibod, optKluczPlacidus and optKluczPtolemeusz map to slots 76, 77 and 78.
        Dim progPryzm(2) As Control
        progPryzm(0) = optKluczPrymNaibod
        progPryzm(1) = optKluczPlacidus
        progPryzm(2) = optKluczPtolemeusz

        ' łuk takes slots 79 and 80 and progSekTer follows at 81.
        Dim łuk(1) As Control
        łuk(0) = optŁukStopnie
        łuk(1) = optŁukDziesiętny

        ' The slots run in array order: optKluczTime in 81, optKLuczArcRa in 82, optKluczRAMC361
        ' in 83, optKluczSekTerNaibod in 84 and optKluczSolar in 85. Swapping two entries here
        ' swaps which stored values belong to which button.
        Dim progSekTer(4) As Control
        progSekTer(0) = optKluczTime
        progSekTer(1) = optKLuczArcRa
        progSekTer(2) = optKluczRAMC361
        progSekTer(3) = optKluczSekTerNaibod
        progSekTer(4) = optKluczSolar

        ' This is another single-control group, written straight to its slot instead of through a
        ' loop.
        Dim urodzenie(0) As Control
        urodzenie(0) = chkUrodzenie

        ' biodyn follows the single check box, taking slots 87 to 89.
        Dim biodyn(2) As Control
        biodyn(0) = optKonstelacyjny
        biodyn(1) = optStały
        biodyn(2) = optZmienny

        ' The three buttons and cboDashas take slots 90 to 93.
        Dim obliczWed(3) As Control
        obliczWed(0) = optDevisional
        obliczWed(1) = optDasha
        obliczWed(2) = optDashas
        obliczWed(3) = cboDashas

        Dim styl(3) As Control
        styl(0) = optPojedyncze
        styl(1) = optPodwojne
        styl(2) = optTradycyjne
        styl(3) = optDefiniowane

        ' fraKopie at index 6 is a container whose two check boxes are captured in podgląd, at
        ' slots 116 and 117.
        Dim forma(8) As Control
        forma(0) = lblKolorForm
        forma(1) = panKolorystyka
        forma(2) = fraOrientacja
        forma(3) = chkAnimacja
        forma(4) = chkCentruj
        forma(5) = chkStylXP
        forma(6) = fraKopie
        forma(7) = fraSkala
        forma(8) = fraPixele

        ' The seven entries mix labels, text boxes and a button, and occupy slots 107 to 113.
        Dim wzorzec(6) As Control
        wzorzec(0) = lblWzorzec
        wzorzec(1) = txtPamiec
        wzorzec(2) = txtDane
        wzorzec(3) = txtMiasta
        wzorzec(4) = txtCzas
        wzorzec(5) = lblWzór
        wzorzec(6) = cmdFormularz

        ' optPion goes to slot 114 and optPoziom to slot 115.
        Dim orient(1) As Control
        orient(0) = optPion
        orient(1) = optPoziom

        ' chkMiniatury and chkLista take slots 116 and 117.
        Dim podgląd(1) As Control
        podgląd(0) = chkMiniatury
        podgląd(1) = chkLista

        ' lblSkala and lblZalecana take slots 118 and 119.
        Dim skala(1) As Control
        skala(0) = lblSkala
        skala(1) = lblZalecana

        ' The three labels take slots 120 to 122.
        Dim pixele(2) As Control
        pixele(0) = lblRozdzielczosc
        pixele(1) = lblSkalaTekstu
        pixele(2) = lblwSkali

        ' The two buttons at the end of this group, cmdAnuluj and cmdAkceptuj, land in slots 126
        ' and 127.
        Dim pozostałe(4) As Control
        pozostałe(0) = fraInterpretacje
        pozostałe(1) = fraWydruk
        pozostałe(2) = fraZapisPDF
        pozostałe(3) = cmdAnuluj
        pozostałe(4) = cmdAkceptuj

        ' The labels and combo boxes alternate here, giving slots 128 to 131.
        Dim interp(3) As Control
        interp(0) = lblSortRad
        interp(1) = cboInterpretRad
        interp(2) = lblSortOkres
        interp(3) = cboInterpretTra

        ' optDrukKolor goes to slot 132 and optDrukMono to slot 133.
        Dim druk(1) As Control
        druk(0) = optDrukKolor
        druk(1) = optDrukMono

        ' chkPDF is the only entry of the last group and fills slot 134.
        Dim plik(0) As Control
        plik(0) = chkPDF

        ' The capture runs only while blokuj is True and clears it at the end, so later calls keep
        ' the first snapshot instead of overwriting it with already rescaled values.
        If blokuj = True Then
            ' The counter is a Short while Length is an Integer. The bound is converted to Short,
            ' which is enough for these small groups.
            For i As Short = 0 To drzewo.Length - 1
                kartaL(i) = drzewo(i).Left
                kartaT(i) = drzewo(i).Top
                kartaW(i) = drzewo(i).Width
                kartaH(i) = drzewo(i).Height
                ' Font.Size is given in the font's own Unit, which is points unless the font was
                ' created otherwise. If a control has no font of its own, Font returns its
                ' parent's font, so several slots can hold the same inherited size.
                kartaF(i) = drzewo(i).Font.Size
            Next

            For i As Short = 0 To kolory.Length - 1
                ' Offsets are hard-coded and chain: each one is the previous offset plus that
                ' group's length. Here 7 is drzewo.Length, and kolory's 19 controls take slots 7
                ' to 25. Adding, removing or reordering a control in any group shifts the slots of
                ' every later group, so all following offsets must be changed together.
                kartaL(i + 7) = kolory(i).Left
                kartaT(i + 7) = kolory(i).Top
                kartaW(i + 7) = kolory(i).Width
                kartaH(i + 7) = kolory(i).Height
                kartaF(i + 7) = kolory(i).Font.Size
            Next

            For i As Short = 0 To domyKąSt.Length - 1
                ' 26 = 7 + 19; the house-system options take slots 26 to 35.
                kartaL(i + 26) = domyKąSt(i).Left
                kartaT(i + 26) = domyKąSt(i).Top
                kartaW(i + 26) = domyKąSt(i).Width
                kartaH(i + 26) = domyKąSt(i).Height
                kartaF(i + 26) = domyKąSt(i).Font.Size
            Next

            For i As Short = 0 To domyKoł.Length - 1
                ' 36 = 26 + 10; slots 36 to 40.
                kartaL(i + 36) = domyKoł(i).Left
                kartaT(i + 36) = domyKoł(i).Top
                kartaW(i + 36) = domyKoł(i).Width
                kartaH(i + 36) = domyKoł(i).Height
                kartaF(i + 36) = domyKoł(i).Font.Size
            Next

            For i As Short = 0 To myszka.Length - 1
                ' 41 = 36 + 5; slots 41 to 43.
                kartaL(i + 41) = myszka(i).Left
                kartaT(i + 41) = myszka(i).Top
                kartaW(i + 41) = myszka(i).Width
                kartaH(i + 41) = myszka(i).Height
                kartaF(i + 41) = myszka(i).Font.Size
            Next

            For i As Short = 0 To bieguny.Length - 1
                ' 44 = 41 + 3; slots 44 and 45.
                kartaL(i + 44) = bieguny(i).Left
                kartaT(i + 44) = bieguny(i).Top
                kartaW(i + 44) = bieguny(i).Width
                kartaH(i + 44) = bieguny(i).Height
                kartaF(i + 44) = bieguny(i).Font.Size
            Next

            For i As Short = 0 To obliczenia.Length - 1
                ' 46 = 44 + 2; the 17 calculation controls take slots 46 to 62.
                kartaL(i + 46) = obliczenia(i).Left
                kartaT(i + 46) = obliczenia(i).Top
                kartaW(i + 46) = obliczenia(i).Width
                kartaH(i + 46) = obliczenia(i).Height
                kartaF(i + 46) = obliczenia(i).Font.Size
            Next

            For i As Short = 0 To zodiak.Length - 1
                ' 63 = 46 + 17; slots 63 to 65.
                kartaL(i + 63) = zodiak(i).Left
                kartaT(i + 63) = zodiak(i).Top
                kartaW(i + 63) = zodiak(i).Width
                kartaH(i + 63) = zodiak(i).Height
                kartaF(i + 63) = zodiak(i).Font.Size
            Next

            ' 66 = 63 + 3, one past the three zodiak slots. węzeł fills slots 66 and 67.
            For i As Short = 0 To węzeł.Length - 1
                kartaL(i + 66) = węzeł(i).Left
                kartaT(i + 66) = węzeł(i).Top
                kartaW(i + 66) = węzeł(i).Width
                kartaH(i + 66) = węzeł(i).Height
                kartaF(i + 66) = węzeł(i).Font.Size
            Next

            ' 68 = 66 + 2; termy takes slots 68 and 69.
            For i As Short = 0 To termy.Length - 1
                kartaL(i + 68) = termy(i).Left
                kartaT(i + 68) = termy(i).Top
                kartaW(i + 68) = termy(i).Width
                kartaH(i + 68) = termy(i).Height
                kartaF(i + 68) = termy(i).Font.Size
            Next

            ' Single-control groups are written straight to their slot: 70, between termy at 68 to
            ' 69 and czasObl at 71 to 72.
            kartaL(70) = sekundy(0).Left
            kartaT(70) = sekundy(0).Top
            kartaW(70) = sekundy(0).Width
            kartaH(70) = sekundy(0).Height
            kartaF(70) = sekundy(0).Font.Size

            ' 71 = 70 + 1, right after the single sekundy slot. czasObl fills 71 and 72.
            For i As Short = 0 To czasObl.Length - 1
                kartaL(i + 71) = czasObl(i).Left
                kartaT(i + 71) = czasObl(i).Top
                kartaW(i + 71) = czasObl(i).Width
                kartaH(i + 71) = czasObl(i).Height
                kartaF(i + 71) = czasObl(i).Font.Size
            Next

            For i As Short = 0 To bieg.Length - 1
                ' 73 = 71 + 2; slots 73 to 75.
                kartaL(i + 73) = bieg(i).Left
                kartaT(i + 73) = bieg(i).Top
                kartaW(i + 73) = bieg(i).Width
                kartaH(i + 73) = bieg(i).Height
                kartaF(i + 73) = bieg(i).Font.Size
            Next

            For i As Short = 0 To progPryzm.Length - 1
                ' 76 = 73 + 3; slots 76 to 78.
                kartaL(i + 76) = progPryzm(i).Left
                kartaT(i + 76) = progPryzm(i).Top
                kartaW(i + 76) = progPryzm(i).Width
                kartaH(i + 76) = progPryzm(i).Height
                kartaF(i + 76) = progPryzm(i).Font.Size
            Next

            ' 79 = 76 + 3, right after the three progPryzm slots.
            For i As Short = 0 To łuk.Length - 1
                kartaL(i + 79) = łuk(i).Left
                kartaT(i + 79) = łuk(i).Top
                kartaW(i + 79) = łuk(i).Width
                kartaH(i + 79) = łuk(i).Height
                kartaF(i + 79) = łuk(i).Font.Size
            Next

            For i As Short = 0 To progSekTer.Length - 1
                ' 81 = 79 + 2; the five key options take slots 81 to 85, so urodzenie lands on 86.
                kartaL(i + 81) = progSekTer(i).Left
                kartaT(i + 81) = progSekTer(i).Top
                kartaW(i + 81) = progSekTer(i).Width
                kartaH(i + 81) = progSekTer(i).Height
                kartaF(i + 81) = progSekTer(i).Font.Size
            Next

            ' Like slot 70, this single check box is written without a loop, and the next group
            ' continues at 87.
            kartaL(86) = urodzenie(0).Left
            kartaT(86) = urodzenie(0).Top
            kartaW(86) = urodzenie(0).Width
            kartaH(86) = urodzenie(0).Height
            kartaF(86) = urodzenie(0).Font.Size

            ' 87 = 86 + 1; biodyn takes slots 87 to 89.
            For i As Short = 0 To biodyn.Length - 1
                kartaL(i + 87) = biodyn(i).Left
                kartaT(i + 87) = biodyn(i).Top
                kartaW(i + 87) = biodyn(i).Width
                kartaH(i + 87) = biodyn(i).Height
                kartaF(i + 87) = biodyn(i).Font.Size
            Next

            For i As Short = 0 To obliczWed.Length - 1
                ' 90 = 87 + 3; slots 90 to 93.
                kartaL(i + 90) = obliczWed(i).Left
                kartaT(i + 90) = obliczWed(i).Top
                kartaW(i + 90) = obliczWed(i).Width
                kartaH(i + 90) = obliczWed(i).Height
                kartaF(i + 90) = obliczWed(i).Font.Size
            Next

            For i As Short = 0 To styl.Length - 1
                ' 94 = 90 + 4; slots 94 to 97.
                kartaL(i + 94) = styl(i).Left
                kartaT(i + 94) = styl(i).Top
                kartaW(i + 94) = styl(i).Width
                kartaH(i + 94) = styl(i).Height
                kartaF(i + 94) = styl(i).Font.Size
            Next

            For i As Short = 0 To forma.Length - 1
                ' 98 = 94 + 4; the nine form controls take slots 98 to 106.
                kartaL(i + 98) = forma(i).Left
                kartaT(i + 98) = forma(i).Top
                kartaW(i + 98) = forma(i).Width
                kartaH(i + 98) = forma(i).Height
                kartaF(i + 98) = forma(i).Font.Size
            Next

            For i As Short = 0 To wzorzec.Length - 1
                ' 107 = 98 + 9; slots 107 to 113.
                kartaL(i + 107) = wzorzec(i).Left
                kartaT(i + 107) = wzorzec(i).Top
                kartaW(i + 107) = wzorzec(i).Width
                kartaH(i + 107) = wzorzec(i).Height
                kartaF(i + 107) = wzorzec(i).Font.Size
            Next

            ' 114 = 107 + 7, right after the seven wzorzec slots; orient fills 114 and 115.
            For i As Short = 0 To orient.Length - 1
                kartaL(i + 114) = orient(i).Left
                kartaT(i + 114) = orient(i).Top
                kartaW(i + 114) = orient(i).Width
                kartaH(i + 114) = orient(i).Height
                kartaF(i + 114) = orient(i).Font.Size
            Next

            ' 116 = 114 + 2; podgląd fills 116 and 117.
            For i As Short = 0 To podgląd.Length - 1
                kartaL(i + 116) = podgląd(i).Left
                kartaT(i + 116) = podgląd(i).Top
                kartaW(i + 116) = podgląd(i).Width
                kartaH(i + 116) = podgląd(i).Height
                kartaF(i + 116) = podgląd(i).Font.Size
            Next

            ' 118 = 116 + 2; skala fills 118 and 119.
            For i As Short = 0 To skala.Length - 1
                kartaL(i + 118) = skala(i).Left
                kartaT(i + 118) = skala(i).Top
                kartaW(i + 118) = skala(i).Width
                kartaH(i + 118) = skala(i).Height
                kartaF(i + 118) = skala(i).Font.Size
            Next

            For i As Short = 0 To pixele.Length - 1
                ' 120 = 118 + 2; slots 120 to 122.
                kartaL(i + 120) = pixele(i).Left
                kartaT(i + 120) = pixele(i).Top
                kartaW(i + 120) = pixele(i).Width
                kartaH(i + 120) = pixele(i).Height
                kartaF(i + 120) = pixele(i).Font.Size
            Next

            For i As Short = 0 To pozostałe.Length - 1
                ' 123 = 120 + 3; slots 123 to 127.
                kartaL(i + 123) = pozostałe(i).Left
                kartaT(i + 123) = pozostałe(i).Top
                kartaW(i + 123) = pozostałe(i).Width
                kartaH(i + 123) = pozostałe(i).Height
                kartaF(i + 123) = pozostałe(i).Font.Size
            Next

            For i As Short = 0 To interp.Length - 1
                ' 128 = 123 + 5; slots 128 to 131, then druk at 132 to 133.
                kartaL(i + 128) = interp(i).Left
                kartaT(i + 128) = interp(i).Top
                kartaW(i + 128) = interp(i).Width
                kartaH(i + 128) = interp(i).Height
                kartaF(i + 128) = interp(i).Font.Size
            Next

            ' The two druk buttons end at slot 133, leaving 134 for the single plik entry that
            ' follows.
            For i As Short = 0 To druk.Length - 1
                kartaL(i + 132) = druk(i).Left
                kartaT(i + 132) = druk(i).Top
                kartaW(i + 132) = druk(i).Width
                kartaH(i + 132) = druk(i).Height
                kartaF(i + 132) = druk(i).Font.Size
            Next

            ' Slot 134 is the last one written, so each karta array must accept index 134, that
            ' is, hold at least 135 elements.
            kartaL(134) = plik(0).Left
            kartaT(134) = plik(0).Top
            kartaW(134) = plik(0).Width
            kartaH(134) = plik(0).Height
            kartaF(134) = plik(0).Font.Size

            ' This is reached only after every slot has been filled. If any group entry is
            ' Nothing, the exception stops the routine before this line, blokuj stays True, and
            ' the next call repeats the whole capture.
            blokuj = False
        End If
    End Sub

End Class
