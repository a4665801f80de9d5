' Keeps the form's layout, lists records and formats chart positions, all through shared member
' state. It captures the original geometry of the form's controls once, then reads every record of
' selekt.dat and builds a list line for each record according to the checked sort option. It also
' puts the search-criteria panels and the record display back to their starting state, and
' converts a stored position string into table form. The list pass sets LastRecord, which the
' position converter checks. The list pass reads its record into Selekt and uses i, j and spis2,
' which must already be set.
Imports Microsoft.VisualBasic.ApplicationServices
Imports System.Drawing.Printing

Partial Public Class frmOsoby
    Inherits Form

    ''' <summary>
    ''' Copies each listed control's Left, Top, Width, Height and font size into the parallel
    ''' kartaL, kartaT, kartaW, kartaH and kartaF arrays, using 225 slots (0 to 224) in a fixed
    ''' order.
    ''' </summary>
    Private Sub wczytajOsobyLocal()
        ' The order of controls in these arrays is the order of their slots. Adding or moving a
        ' control shifts every later slot, so the loop bounds and offsets below must change with
        ' it.
        Dim kontrolkiGlowne() As Control = {fraInformacja, fraWarunki, panMiasta, panKolko, lblSpis, BindingNavigator1, cboSpisy,
            optWyszukaj, optPrzeglądaj, cmdOdtworz, cmdZmien, cmdUsun, cmdOK, cmdPrzegladaj, dgvOsoby}
        ' 32 controls: opt1 to opt15 with their check boxes, plus txtPorównanie and cboWarunki,
        ' stored in slots 15 to 46.
        Dim kontrolkiWarunkow() As Control = {opt1, chk1, opt2, chk2, opt3, chk3, opt4, chk4, opt5, chk5, opt6, chk6, opt7, chk7,
            opt8, chk8, txtPorównanie, opt9, chk9, opt10, chk10, opt11, chk11, opt12, chk12, opt13, chk13, opt14,
            chk14, opt15, chk15, cboWarunki}
        ' 36 controls stored in slots 47 to 82.
        Dim kontrolkiKryteriow() As Control = {fraPlaneta, fraDom, fraAspekty, fraZodiak, fraPlaneta2, lblData1, txtData1, lblData2,
            txtData2, lblCzas1, txtCzas1, lblCzas2, txtCzas2, lblEkliptyka1, txtEkliptykaStopnie1, lblStopnie1,
            txtEkliptykaMinuty1, lblMinuty1, txtEkliptykaZnak1, lblEkliptyka2, txtEkliptykaStopnie2, lblStopnie2,
            txtEkliptykaMinuty2, lblMinuty2, txtEkliptykaZnak2, lblImie1, txtImie1, lblNazwisko1, txtNazwisko1,
            lblMiasto1, txtMiasto1, lblPanstwo1, txtPanstwo1, lblPlec1, txtPlec1, cmdSzukaj}
        ' 78 controls stored in slots 83 to 160.
        Dim kontrolkiDanych() As Control = {lblRecord, txtRecord, lblImie, txtImie, lblNazwisko, txtNazwisko, lblData, txtData,
            lblPlec, txtPlec, lblMiasto, txtMiejscowosc, lblPanstwo, txtPanstwo, lblWspolrzedne, txtWspolrzedne,
            txtStrefa, lblKomentarz, txtKomentarz, lblPlanety, lblPozycje, lblDomy, lblPlaneta1, txtPlaneta1,
            lblPlaneta2, txtPlaneta2, lblPlaneta3, txtPlaneta3, lblPlaneta4, txtPlaneta4, lblPlaneta5, txtPlaneta5,
            lblPlaneta6, txtPlaneta6, lblPlaneta7, txtPlaneta7, lblPlaneta8, txtPlaneta8, lblPlaneta9, txtPlaneta9,
            lblPlaneta10, txtPlaneta10, lblPlaneta11, txtPlaneta11, lblPlaneta12, txtPlaneta12, lblPlaneta13,
            txtPlaneta13, lblPlaneta14, txtPlaneta14, lblPlaneta15, txtPlaneta15, lblDom1, txtDom1, lblDom2, txtDom2,
            lblDom3, txtDom3, lblDom4, txtDom4, lblDom5, txtDom5, lblDom6, txtDom6, lblDom7, txtDom7, lblDom8, txtDom8,
            lblDom9, txtDom9, lblDom10, txtDom10, lblDom11, txtDom11, lblDom12, txtDom12, lblSystem, cboDomy}
        ' 13 controls stored in slots 161 to 173.
        Dim kontrolkiPlanet() As Control = {optPlaneta1, optPlaneta2, optPlaneta3, optPlaneta4, optPlaneta5, optPlaneta6,
            optPlaneta7, optPlaneta8, optPlaneta9, optPlaneta10, optPlaneta11, optPlaneta12, optPlanetaD}
        ' 12 controls stored in slots 174 to 185.
        Dim kontrolkiDomow() As Control = {optDom1, optDom2, optDom3, optDom4, optDom5, optDom6, optDom7, optDom8, optDom9,
            optDom10, optDom11, optDom12}
        ' 13 controls stored in slots 186 to 198.
        Dim kontrolkiAspektow() As Control = {optKoniunkcja, optPolsekstyl, optSekstyl, optKwadratura, optTrygon, optKwinkunks,
            optOpozycja, optDowolny, optPozytywny, optNegatywny, lblOrb, txtOrb, lblStopień}
        ' 12 controls stored in slots 199 to 210.
        Dim kontrolkiZodiaku() As Control = {optBar, optByk, optBli, optRak, optLew, optPan, optWag, optSko, optStr, optKoz, optWod, optRyb}
        ' 14 controls stored in slots 211 to 224.
        Dim kontrolkiPlanet2() As Control = {optPlaneta1a, optPlaneta2a, optPlaneta3a, optPlaneta4a, optPlaneta5a, optPlaneta6a,
            optPlaneta7a, optPlaneta8a, optPlaneta9a, optPlaneta10a, optPlaneta11a, optPlaneta12a, optAsc, optMC}
        ' Capture runs only while blokuj is True, and the flag is cleared at the end, so the
        ' values are recorded once per setting of the flag.
        If blokuj Then
            For i As Short = 0 To 14                'Pierwsze 15 elementów zawiera pierwsze "głowne" kontrolki
                kartaL(i) = kontrolkiGlowne(i).Left               'tj. Informacja itd..........
                kartaT(i) = kontrolkiGlowne(i).Top
                kartaW(i) = kontrolkiGlowne(i).Width
                kartaH(i) = kontrolkiGlowne(i).Height
                kartaF(i) = kontrolkiGlowne(i).Font.Size
            Next i
            ' Each offset is the previous offset plus the size of the previous group, for example
            ' 15 = 0 + 15, 47 = 15 + 32 and 83 = 47 + 36.
            For i As Short = 0 To 31                'Następne 32 obsługuje wiele radio buttonków i txtPorównanie
                kartaL(i + 15) = kontrolkiWarunkow(i).Left
                kartaT(i + 15) = kontrolkiWarunkow(i).Top
                kartaW(i + 15) = kontrolkiWarunkow(i).Width
                kartaH(i + 15) = kontrolkiWarunkow(i).Height
                kartaF(i + 15) = kontrolkiWarunkow(i).Font.Size
            Next i
            For i As Short = 0 To 35                'Następne 36 obsługuje daty, poł., miejsca etc.....
                kartaL(i + 47) = kontrolkiKryteriow(i).Left
                kartaT(i + 47) = kontrolkiKryteriow(i).Top
                kartaW(i + 47) = kontrolkiKryteriow(i).Width
                kartaH(i + 47) = kontrolkiKryteriow(i).Height
                kartaF(i + 47) = kontrolkiKryteriow(i).Font.Size
            Next i
            For i As Short = 0 To 77                'Następne 78 obsługuje txt-kontrolki
                kartaL(i + 83) = kontrolkiDanych(i).Left
                kartaT(i + 83) = kontrolkiDanych(i).Top
                kartaW(i + 83) = kontrolkiDanych(i).Width
                kartaH(i + 83) = kontrolkiDanych(i).Height
                kartaF(i + 83) = kontrolkiDanych(i).Font.Size
            Next i
            For i As Short = 0 To 12                'Następne 13 dla opcji Planety Liczba punktów startowa 161
                kartaL(i + 161) = kontrolkiPlanet(i).Left
                kartaT(i + 161) = kontrolkiPlanet(i).Top
                kartaW(i + 161) = kontrolkiPlanet(i).Width
                kartaH(i + 161) = kontrolkiPlanet(i).Height
                kartaF(i + 161) = kontrolkiPlanet(i).Font.Size
            Next i
            For i As Short = 0 To 11                'Następne 12 opcji domów liczba punktów startowa 174
                kartaL(i + 174) = kontrolkiDomow(i).Left
                kartaT(i + 174) = kontrolkiDomow(i).Top
                kartaW(i + 174) = kontrolkiDomow(i).Width
                kartaH(i + 174) = kontrolkiDomow(i).Height
                kartaF(i + 174) = kontrolkiDomow(i).Font.Size
            Next i
            For i As Short = 0 To 12                'Następne 13 lebli i optionów aspektów, start 186
                kartaL(i + 186) = kontrolkiAspektow(i).Left
                kartaT(i + 186) = kontrolkiAspektow(i).Top
                kartaW(i + 186) = kontrolkiAspektow(i).Width
                kartaH(i + 186) = kontrolkiAspektow(i).Height
                kartaF(i + 186) = kontrolkiAspektow(i).Font.Size
            Next i
            For i As Short = 0 To 11                'Następne 12 lebli i optionów Zodiaku, start 199
                kartaL(i + 199) = kontrolkiZodiaku(i).Left
                kartaT(i + 199) = kontrolkiZodiaku(i).Top
                kartaW(i + 199) = kontrolkiZodiaku(i).Width
                kartaH(i + 199) = kontrolkiZodiaku(i).Height
                kartaF(i + 199) = kontrolkiZodiaku(i).Font.Size
            Next i
            For i As Short = 0 To 13                'Następne 14 radio buttonów planet zaawansowana
                kartaL(i + 211) = kontrolkiPlanet2(i).Left
                kartaT(i + 211) = kontrolkiPlanet2(i).Top
                kartaW(i + 211) = kontrolkiPlanet2(i).Width
                kartaH(i + 211) = kontrolkiPlanet2(i).Height
                kartaF(i + 211) = kontrolkiPlanet2(i).Font.Size
            Next i
            ' Later calls leave the stored values as they are until blokuj is set True again.
            blokuj = False
        End If
    End Sub

    '   Procedura odpowiada za utworzenie spisu danych zgodnie z aktualnie zdefiniowanymi warunkami selekcji danych.
    '   Plik z danymi tym kryteriom spełniającymi nosi nazwę "selekt.dat". W tej wersji jest to jeszcze spis danych
    '   nieposortowany.

    Sub wczytSpisSort()

        ' The handle from an earlier pass is closed before FreeFile is called, so repeated calls
        ' do not pile up open handles on the same file.
        If SelNum > 0 Then                          'Zamknij ewentualny plik selekt.dat
            FileClose(SelNum)
            SelNum = 0
        End If
        SelNum = FreeFile()                         'Obiektowi SelNum przydziel wolny numer pliku
        ' The record length of 270 must match both the layout read into objSel and the divisor
        ' used for LastRecord below.
        FileOpen(SelNum, Application.StartupPath & "\selekt.dat", OpenMode.Random, OpenAccess.ReadWrite,
            OpenShare.Shared, 270)                  'Otwórz plik pod wspólny dostęp i odczyt/zapis
        ' For example, 2700 bytes gives 10 records. A zero-length file gives 0, so the loop is
        ' skipped and pozytabelkowe then sees LastRecord = 0.
        LastRecord = CShort(FileLen(Application.StartupPath & "\selekt.dat") / 270)     'Ustal ilość rekordów
        '*************************************************************************************************
        'Poniższe warianty spisu wymagają niestandardowej formy zapisu zależnej od wyboru parametrów
        '*************************************************************************************************
        CurrentRecord = 1                           'Ustal pierwszy record
        ' Random-mode record numbers start at 1, so the loop reads records 1 through LastRecord.
        While CurrentRecord <= LastRecord
            FileGet(SelNum, objSel, CurrentRecord)  'Pobierz objSel z dysku  
            Selekt = objSel                         'Przenoszenie objektu do zmiennej
            ' The options are tested in order, so the first checked one builds spis1 for this
            ' record. If none of opt1, opt5 or opt9 to opt15 is checked, spis1 keeps its previous
            ' value.
            If opt1.Checked Then                    'Określone Pozycje planet
                ' i must hold a planet number from 1 to 12. Any other value matches no Case, and
                ' wyraz keeps whatever it held from the previous record.
                Select Case i                       '(opt1,Pozycje, Planety)
                    Case 1
                        wyraz = Selekt.slonce
                    Case 2
                        wyraz = Selekt.ksiezyc
                    Case 3
                        wyraz = Selekt.merkury
                    Case 4
                        wyraz = Selekt.wenus
                    Case 5
                        wyraz = Selekt.mars
                    Case 6
                        wyraz = Selekt.ceres
                    Case 7
                        wyraz = Selekt.jowisz
                    Case 8
                        wyraz = Selekt.saturn
                    Case 9
                        wyraz = Selekt.uran
                    Case 10
                        wyraz = Selekt.neptun
                    Case 11
                        wyraz = Selekt.pluton
                    Case 12
                        wyraz = Selekt.eris
                End Select
                ' wyraz is expected to hold degrees in characters 1 to 3 and a two-digit fraction
                ' in characters 5 and 6.
                ik = CShort(Strings.Left(wyraz, 3))         'Składnik ik = stopnie ekliptyki
                jk = CShort(Mid(wyraz, 5, 2))       'Składnik jk = minuty ekliptyki
                ' The factor 0.6 turns hundredths of a degree into minutes, and adding 0.5 before
                ' Int rounds half up. For example, 45 becomes Int(27.5) = 27 and 99 becomes
                ' Int(59.9) = 59.
                jk = CShort(Int(0.6 * jk + 0.5))    'Zaokrąglenie minut do pełnych
                ' A full 60 minutes carries into the degrees, and 360 wraps back to 0.
                If jk = 60 Then
                    jk = 0
                    ik += 1
                    If ik = 360 Then ik = 0
                End If
                ' Degrees are right-aligned to three characters. Str puts a leading space before
                ' positive numbers, which Right drops, so 5 becomes "  5" and 42 becomes " 42".
                If ik < 10 Then wyraz3 = "  " & Strings.Right(Str(ik), 1)
                If ik < 100 And ik > 9 Then wyraz3 = " " & Strings.Right(Str(ik), 2)
                If ik > 99 Then wyraz3 = Strings.Right(Str(ik), 3)
                ' Minutes are zero-padded to two characters, so 7 becomes "07".
                If jk < 10 Then wyraz4 = "0" & Strings.Right(Str(jk), 1)
                If jk > 9 Then wyraz4 = Strings.Right(Str(jk), 2)
                If Trim(wyraz) = "" Then
                    spis1 = Space(20) & spis2       'Puste miejsce na cyfry ekliptyki (aspekty)
                Else
                    ' For example, "123 45" gives "123° 27' ", then 12 spaces, then spis2.
                    spis1 = wyraz3 & "° " & wyraz4 & "' " & Space(12) & spis2   'Pozycje planet'tabelkowe
                End If
            ElseIf opt5.Checked Then                'Określone Pozycje domów (opt5,Pozycje, Domy)
                ' j runs from 1 to 12. Values 7 to 12 reuse dom1 to dom6 with 180 degrees added,
                ' which gives the opposite cusp.
                Select Case j
                    Case 1, 7
                        wyraz = Selekt.dom1
                    Case 2, 8
                        wyraz = Selekt.dom2
                    Case 3, 9
                        wyraz = Selekt.dom3
                    Case 4, 10
                        wyraz = Selekt.dom4
                    Case 5, 11
                        wyraz = Selekt.dom5
                    Case 6, 12
                        wyraz = Selekt.dom6
                End Select
                If j < 7 Then
                    ik = CShort(Strings.Left(wyraz, 3))          'Składnik ik = stopnie  ekliptyki
                Else
                    ik = CShort(Strings.Left(wyraz, 3)) + 180    'Składnik ik = stopnie  ekliptyki
                    ' This brings the sum back into the range 0 to 359. For example, j = 8 with
                    ' dom2 = "210 50" gives 390, and 390 - 360 * Int(1.083) = 30.
                    ik -= 360 * Int(ik / 360)
                End If
                jk = CShort(Mid(wyraz, 5, 2))            'Składnik jk = minuty ekliptyki
                jk = CShort(Int(0.6 * jk + 0.5))         'Zaokrąglenie minut do pełnych
                If jk = 60 Then
                    jk = 0
                    ik += 1
                    If ik = 360 Then ik = 0
                End If
                If ik < 10 Then wyraz3 = "  " & Strings.Right(Str(ik), 1)
                If ik < 100 And ik > 9 Then wyraz3 = " " & Strings.Right(Str(ik), 2)
                If ik > 99 Then wyraz3 = Strings.Right(Str(ik), 3)
                If jk < 10 Then wyraz4 = "0" & Strings.Right(Str(jk), 1)
                If jk > 9 Then wyraz4 = Strings.Right(Str(jk), 2)
                If Trim(wyraz) = "" Then
                    spis1 = Space(20) & spis2       'Puste miejsce na cyfry ekliptyki (aspekty)
                Else
                    spis1 = wyraz3 & "° " & wyraz4 & "' " & Space(12) & spis2   'Pozycje domów'tabelkowe
                End If
            ElseIf opt9.Checked Then                'Data urodzenia (Opcje DataSort)
                ' The trimmed year, month and day are joined with dots, and five spaces separate
                ' them from spis2.
                spis1 = Trim(Selekt.rokur) & "." & Trim(Selekt.miesiacur) & "." &
                    Trim(Selekt.dzienur) & "     " & spis2
            ElseIf opt10.Checked Then               'Czas urodzenia (Opcje DataSort)
                ' The trimmed hour, minute and second are joined with colons, then five spaces and
                ' spis2.
                spis1 = Trim(Selekt.godzinaur) & ":" & Trim(Selekt.minutyur) & ":" &
                    Trim(Selekt.sekundyur) & "     " & spis2
            ElseIf opt11.Checked Then               'Miasto
                spis1 = Selekt.miasto & spis2
            ElseIf opt12.Checked Then               'Państwo
                spis1 = Selekt.panstwo & spis2
            ElseIf opt13.Checked Then               'Płeć
                ' Only "m" and "k", after trimming, are recognised. Both literals are 20
                ' characters wide, the same as the Space(20) used for any other value.
                If Trim(Selekt.plec) = "m" Then
                    wyraz4 = "mężczyzna           "
                ElseIf Trim(Selekt.plec) = "k" Then
                    wyraz4 = "kobieta             "
                Else
                    wyraz4 = Space(20)
                End If
                spis1 = wyraz4 & spis2
            ElseIf opt14.Checked Then               'Imię     
                spis1 = Selekt.imie & spis2
            ElseIf opt15.Checked Then               'Nazwisko
                ' No column is put in front here, so spis1 is just spis2.
                spis1 = spis2
            End If
            CurrentRecord += 1
        End While

    End Sub

    ''' <summary>
    ''' Returns the criteria panels and the record display to their starting state. Visibility and
    ''' enabled state follow whichever of opt3, opt6, opt7 or opt8 is checked.
    ''' </summary>
    Private Sub zerujFramki()
        txtPorównanie.Text = "Imię Nazwisko osoby ze spisu danych" 'Inicjalizacja tablicy d aby nie pokazywała dawnych
        eklipt = Nothing                                           'kontrolek ekliptyki po zmianie wyboru 
        ' One expression is the negation of the other, so exactly one of fraPlaneta2 and fraZodiak
        ' is visible: fraPlaneta2 when opt7 or opt8 is checked, fraZodiak otherwise.
        fraPlaneta2.Visible = opt7.Checked Or opt8.Checked         'ekliptyka pary wyboru opt6,7,8 maja fraZodiak i
        fraZodiak.Visible = Not opt7.Checked And Not opt8.Checked  'fraPlaneta na jednym miejscu;jeżeli wybrane 6,7
        fraAspekty.Enabled = opt7.Checked Or opt8.Checked          'to fraPlaneta jest niewidoczna; and ,Not zmieniane 
        ' The ecliptic boxes are enabled only for opt3 or opt6. Their text is cleared further down
        ' either way, and the enabled state set here is kept.
        txtEkliptykaStopnie1.Enabled = opt3.Checked Or opt6.Checked 'Enabled nie zmieniały stanu gdy początkowo
        txtEkliptykaMinuty1.Enabled = opt3.Checked Or opt6.Checked  'zaznaczone było 6,7,8 -
        txtEkliptykaZnak1.Enabled = opt3.Checked Or opt6.Checked
        txtEkliptykaStopnie2.Enabled = opt3.Checked Or opt6.Checked
        txtEkliptykaMinuty2.Enabled = opt3.Checked Or opt6.Checked
        txtEkliptykaZnak2.Enabled = opt3.Checked Or opt6.Checked
        ' The planet frame is reset with optPlaneta1 selected but the frame disabled, so the
        ' choice is shown and cannot be changed until the frame is enabled again.
        fraPlaneta.Text = "Planeta"
        optPlaneta1.Enabled = True
        optPlaneta1.Checked = True
        optPlaneta2.Enabled = True
        optPlanetaD.Enabled = True
        fraPlaneta.Enabled = False
        fraDom.Text = "Domy"
        fraDom.Enabled = False
        fraZodiak.Enabled = False
        ' Each criterion box is both disabled and emptied, so no old criterion value stays on
        ' screen.
        txtData1.Enabled = False
        txtData1.Text = Nothing
        txtData2.Enabled = False
        txtData2.Text = Nothing
        txtCzas1.Enabled = False
        txtCzas1.Text = Nothing
        txtCzas2.Enabled = False
        txtCzas2.Text = Nothing
        txtImie1.Enabled = False
        txtImie1.Text = Nothing
        txtNazwisko1.Enabled = False
        txtNazwisko1.Text = Nothing
        txtMiasto1.Enabled = False
        txtMiasto1.Text = Nothing
        txtPanstwo1.Enabled = False
        txtPanstwo1.Text = Nothing
        txtPlec1.Enabled = False
        txtPlec1.Text = Nothing
        txtEkliptykaZnak1.Text = Nothing
        txtEkliptykaZnak2.Text = Nothing
        txtEkliptykaStopnie1.Text = Nothing
        txtEkliptykaStopnie2.Text = Nothing
        txtEkliptykaMinuty1.Text = Nothing
        txtEkliptykaMinuty2.Text = Nothing
        ' Empties every field of the record display, including the planet and house positions.
        txtRecord.Text = Nothing                   'Czyszczenie ekranu
        txtImie.Text = Nothing
        txtNazwisko.Text = Nothing
        txtData.Text = Nothing
        txtPlec.Text = Nothing
        txtMiejscowosc.Text = Nothing
        txtPanstwo.Text = Nothing
        txtWspolrzedne.Text = Nothing
        txtStrefa.Text = Nothing
        txtKomentarz.Text = Nothing
        txtPlaneta1.Text = Nothing
        txtPlaneta2.Text = Nothing
        txtPlaneta3.Text = Nothing
        txtPlaneta4.Text = Nothing
        txtPlaneta5.Text = Nothing
        txtPlaneta6.Text = Nothing
        txtPlaneta7.Text = Nothing
        txtPlaneta8.Text = Nothing
        txtPlaneta9.Text = Nothing
        txtPlaneta10.Text = Nothing
        txtPlaneta11.Text = Nothing
        txtPlaneta12.Text = Nothing
        txtPlaneta13.Text = Nothing
        txtPlaneta14.Text = Nothing
        txtPlaneta15.Text = Nothing
        txtDom1.Text = Nothing
        txtDom2.Text = Nothing
        txtDom3.Text = Nothing
        txtDom4.Text = Nothing
        txtDom5.Text = Nothing
        txtDom6.Text = Nothing
        txtDom7.Text = Nothing
        txtDom8.Text = Nothing
        txtDom9.Text = Nothing
        txtDom10.Text = Nothing
        txtDom11.Text = Nothing
        txtDom12.Text = Nothing
        cboDomy.Text = Nothing
        ' Forces panKolko to repaint immediately instead of waiting for the next paint cycle.
        panKolko.Refresh()
    End Sub

    'Procedura przetwarza pozycjie z formatu znakowego DDDMMm na DDdMMmN, gdzie D oznacza
    'symbol dziesiątka, d symbol jednostka, M praca minuta dziesiątki, m pracą minuta jednostki, N numer znaku 
    Public Sub pozytabelkowe()
        ' poz holds degrees, minut holds minutes and n1 holds the original length of wyraz.
        Dim poz As Integer, minut As Integer, n1 As Integer
        ' A blank value of 6 or 7 spaces, or no records loaded (LastRecord set by wczytSpisSort),
        ' gives 6 spaces and sets the member znaczek to a space.
        If wyraz = Space(6) Or wyraz = Space(7) Or LastRecord = 0 Then
            wyraz = "      "
            znaczek = " "
        Else
            n1 = Len(wyraz)
            ' Shorter values are left-padded to 6 characters. n1 keeps the original length, so
            ' they take the Mid branch below.
            If n1 < 6 Then wyraz = Space(6 - n1) & wyraz
            poz = Strings.Left(wyraz, 3)
            ' k is the sign number from 1 to 12, and poz becomes degrees within the sign. For
            ' example, 123 gives k = Int(4.1) + 1 = 5 and poz = 123 - 120 = 3.
            k = CByte(Int(poz / 30) + 1)
            poz = CInt(poz - 30 * Int(poz / 30))
            ' A 6-character value has its minutes in the last two characters. A 7-character value
            ' ends with a flag, so its minutes are read from characters 5 and 6.
            If n1 = 6 Then
                minut = Strings.Right(wyraz, 2)
            Else
                minut = Mid(wyraz, 5, 2)
            End If
            ' CInt rounds to the nearest whole number, with ties going to the even number, so 45
            ' gives 27.
            minut = CInt(0.6 * minut)
            If minut = 60 Then
                minut = 0
                poz += 1
                If poz = 30 Then
                    poz = 0
                    ' CShort(k = 12) is -1 when True and 0 when False. So k = 12 becomes 12 + 1 -
                    ' 12 = 1, and any other k becomes k + 1.
                    k = CByte(k + 1 + 12 * CShort(k = 12))
                End If
            End If
            ' This local hides the member znaczek, so only the blank branch above writes the
            ' member.
            Dim znaczek As String
            ' The seventh character is a flag. If it is "R", a double-quote character is added to
            ' the result below.
            If n1 = 7 Then
                znaczek = Strings.Right(wyraz, 1)
            Else
                znaczek = " "
            End If
            ' ng holds two characters for each number from 0 upward, so number n starts at
            ' position 2n + 1. For example, poz 3 takes characters 7 and 8, and minut 27 takes
            ' characters 55 and 56. zzod4 holds one character per sign, so k = 5 takes its fifth
            ' character.
            wyraz = Mid(ng, 2 * poz + 1, 2) & "P" & Mid(ng, 2 * minut + 1, 2) & "N" & Mid(zzod4, k, 1)
            If znaczek = "R" Then wyraz += """"
        End If
    End Sub

End Class
