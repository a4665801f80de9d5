' Finds, for each listed planet pair, the time window in which the pair's relation holds, and
' finds each planet's sign-exit time; it then prints the resulting table row by row, and also
' handles form layout and option state. The two search methods work only through shared fields:
' they set kszu, lszu, jd, jd3, tw, pw, ebad, nr and related flags, call konplan("konplahor"), and
' read the answer back from jd and s(). SzukajWyjściaZeZnaku fills horczas and horznak.
' WykreślBadania uses those values as upper limits for its candidate times, so it must run after
' that method. The remaining methods save control geometry once, look up a city's table entry, and
' react to two option buttons.
Partial Public Class frmHorarna
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' For every entry 1..ele, finds a closing time (eld) and an opening time (elc) for the planet
    ''' pair, each kept strictly inside jdpam..jd3, and records positions at both ends.
    ''' </summary>
    Private Sub SzukajPrzedziały()

        For i As Short = 1 To ele
            'FIGURA TRADYCYJNA
            ekon = 1 : aspefem = True : nr = 0
            ' elc(i) and eld(i) are inputs here and are overwritten with results further down.
            kszu = elep(i) : lszu = elc(i) : ld = elek(i) + 1
            jd = eld(i) - 1
            ' A "t" mark under the reversed index order means the pair was already handled, so
            ' only the pair is recorded.
            If horasb(lszu, kszu) = "t" Then
                ela(i) = kszu : elb(i) = lszu
            Else
                'Planeta Kszu przechodzi przez granicę znaków
                horasb(kszu, lszu) = "t" : tw = 6 : pw = 12
                ' ela(i) and elb(i) are read as inputs, an upper limit and an orb flag, before
                ' they are overwritten with the pair itself.
                jd3 = ela(i) : półorb = elb(i)
                konplan("konplahor")
                ' A position of 1000 in s() marks a planet with no usable result, and 6000000
                ' serves as the "no time" value.
                If s(kszu) = 1000 Or s(lszu) = 1000 Then jd = 6000000
                ' zet0 holds the closing time, and the backward search starts one unit before it.
                zet0 = jd
                ' Clamps into jdpam..jd3. For example, with jdpam=100 and jd3=200, jd=150 gives
                ' 150, and jd=90 gives 100; values that land on a limit are cleared to 0 further
                ' down.
                If jd > jdpam And jd < jd3 Then
                    eld(i) = jd
                ElseIf jd <= jdpam Then
                    eld(i) = jdpam
                ElseIf jd >= jd3 Then
                    eld(i) = jd3
                End If
                ' Takes positions at the closing time; s(kszu) is stored as elbprim and s(lszu) as
                ' horasb2.
                pozycje2(kszu, lszu)
                elbprim(i) = s(kszu) : horasb2(kszu, lszu) = s(lszu)

                ekon = 1

                'Szukamy wcześniejszej granicy znaku (od 1 sek)
                If półorb = 0 Then
                    jd = eld(i)
                Else
                    ebad = 1 'szukamy wejścia tylko jeśli orbs=true
                    ' In VB, True is -1, so nr is 2 when the previous entry left janek positive
                    ' and 1 otherwise.
                    nr = 1 - (janek > 0)
                    If horoskop = "horarna" Then jd = jdpam - 1 Else jd = zet0 - 1
                    konplan("konplahor")
                    If s(kszu) = 1000 Or s(lszu) = 1000 Then jd = 6000000
                    ' janek survives into the next entry and sets its nr.
                    janek = jd - zet0
                End If
                If jd > jdpam And jd < jd3 Then
                    elc(i) = jd
                ElseIf jd <= jdpam Then
                    elc(i) = jdpam
                ElseIf jd >= jd3 Then
                    elc(i) = jd3
                End If
                pozycje2(kszu, lszu)
                ela(i) = kszu : elb(i) = lszu
                elaprim(i) = s(kszu) : horasb1(kszu, lszu) = s(lszu)

                'Szukamy wejścia planety Kszu w znak Lszu
                'lub punkt charakterystyczy zegarowy
                If elc(i) = jdpam Or elc(i) = jd3 Or elc(i) > eld(i) Then elc(i) = 0
                If eld(i) = jdpam Or eld(i) = jd3 Then eld(i) = 0
                ' Switches nr between 1 and 2; when półorb was 0, nr goes from 0 to 3.
                nr = 3 - nr : ebad = 1
                ' If no opening was found, the search runs again from just before jdpam, and the
                ' same clearing rules apply to that result.
                If elc(i) = 0 Then jd = jdpam - 1
                If elc(i) = 0 Then
                    konplan("konplahor")
                    If jd > jdpam And jd < jd3 Then
                        elc(i) = jd
                    ElseIf jd <= jdpam Then
                        elc(i) = jdpam
                    ElseIf jd >= jd3 Then
                        elc(i) = jd3
                    End If
                    pozycje2(kszu, lszu)
                    ela(i) = kszu : elb(i) = lszu
                    elaprim(i) = s(kszu) : horasb1(kszu, lszu) = s(lszu)
                    If elc(i) = jdpam Or elc(i) = jd3 Or elc(i) > eld(i) Then elc(i) = 0
                End If
                ' Only entries that keep a closing time are appended, at the next elka slot; elka
                ' is not reset here, so it keeps counting across calls.
                If eld(i) > 0 Then
                    elka += 1 : elcprim(elka) = kszu
                    eldprim(elka) = lszu : eldeprim(elka) = eld(i)
                End If

            End If
        Next i
    End Sub
    Private Sub SzukajWyjściaZeZnaku()

        ' lw, aw and ebad are set once for the whole loop, and ebad is set again for each planet.
        lw = "f" : aw = "5" : ebad = 1
        For j As Byte = 1 To 12
            kszu = j
            ' Planets 6 and 12 are searched only when wysCer or wysEri is set.
            If (kszu = 6 And wysCer = False) Or (kszu = 12 And wysEri = False) Then GoTo nst1
            tw = 2 : pw = 1 : pew = kszu
            lszu = da(kszu) : jd = jdpam : jd3 = 6000000
            ' Next sign with wrap-around: 12 gives 12+1+12*(-1)=1, and 5 gives 6.
            lszu = lszu + 1 + 12 * (lszu = 12) : ebad = 1 : epas = 0
            konplan("konplahor")

            ' For planets above 2, a second search runs with epas=1. Its upper limit is the first
            ' result, or 2634167.5 when the planet's position is 1000.
            If kszu > 2 Then
                lszu = da(kszu)
                If s(kszu) < 1000 Then
                    jd3 = jd
                Else
                    jd3 = 2634167.5
                End If
                jd = jdpam : epas = 1
                konplan("konplahor")
                ' A result outside jdpam..jd3 means no earlier event, so the first result and the
                ' next sign are kept. Planets 6, 11 and 12 outside 1720692.5..2634167.5, or a
                ' position of 1000, get no time and sign 0.
                If jd < jdpam Or jd > jd3 Then
                    jd = jd3 : lszu = lszu + 1 + 12 * (lszu = 12)
                ElseIf ((kszu = 6 Or kszu = 11 Or kszu = 12) And (jd < 1720692.5 Or jd >= 2634167.5)) _
                        Or s(kszu) = 1000 Then
                    jd = 6000000 : lszu = 0
                Else
                    ' Previous sign with wrap-around: 1 gives 1-1+12=12.
                    lszu = lszu - 1 - 12 * (lszu = 1)
                End If
            End If
            ' Planets 1 and 2 store the result of the first search only, together with the next
            ' sign.
            horczas(kszu) = jd : horznak(kszu) = lszu
            schowek()
nst1:
        Next j
        AktForm = 1
    End Sub
    ''' <summary>
    ''' Saves each control's position, size and font size into the karta arrays at fixed offsets:
    ''' 0-15, 16-27, 28-50, 51-52 and 53-56.
    ''' </summary>
    Private Sub wczytajDaneLocal()

        Dim KartaC() As Control = {cboHorarne, fraDaneOsob, fraDaneMiast, cboMiasta, cboTown, cboTowns, cmdWykreslHoroskop, cmdNowaOsoba, cmdZapiszOsobe, cmdUsunOsobe, cmdNoweMiasto, cmdZapiszMiasto, cmdUsunMiasto, fraMiasto, fraWładztwo, cmdWyjscie}
        Dim KartaD() As Control = {lblPytanie, txtPytanie, chkRadix, lblCzas_Miejsce, lblData, Data, DzienTygodnia, lblCzas, cmdCzasZegarowy, Czas, lblDomy, cboDomy}
        Dim KartaM() As Control = {lblMiasto, txtMiasto, lblPanstwo, txtPanstwo, lblDlugGeogr, txtDlugStopien, lblSepDlugStopien, txtDlugMinuty, lblSepDlugMinuty,
            txtWE, txtSzerStopien, lblSepSzerStopien, txtSzerMinuty, lblSepSzerMinuty, txtNS, lblStrefa, txtStrefa, txtCzasStrefowy, lblTablica, txtTablica, fraKomunikat, cboPanstwo, cmdInfo}
        Dim KartaWYO() As Control = {optPolskie, optZagraniczne}
        Dim KartaWYD() As Control = {optTradycyjne, optPodwojne, optPojedyncze, optWłasne}

        ' blokuj makes this run once. Adding a control to any array means changing its loop bound
        ' and every offset after it.
        If blokuj Then
            For i As Short = 0 To 15
                kartaL(i) = KartaC(i).Left : kartaT(i) = KartaC(i).Top
                kartaW(i) = KartaC(i).Width : kartaH(i) = KartaC(i).Height : kartaF(i) = KartaC(i).Font.Size
            Next i
            For i As Short = 0 To 11
                kartaL(16 + i) = KartaD(i).Left : kartaT(16 + i) = KartaD(i).Top
                kartaW(16 + i) = KartaD(i).Width : kartaH(16 + i) = KartaD(i).Height : kartaF(16 + i) = KartaD(i).Font.Size
            Next i
            For i As Short = 0 To 22
                kartaL(28 + i) = KartaM(i).Left : kartaT(28 + i) = KartaM(i).Top
                kartaW(28 + i) = KartaM(i).Width : kartaH(28 + i) = KartaM(i).Height : kartaF(28 + i) = KartaM(i).Font.Size
            Next i
            For i As Short = 0 To 1
                kartaL(51 + i) = KartaWYO(i).Left : kartaT(51 + i) = KartaWYO(i).Top
                kartaW(51 + i) = KartaWYO(i).Width : kartaH(51 + i) = KartaWYO(i).Height : kartaF(51 + i) = KartaWYO(i).Font.Size
            Next i
            For i As Short = 0 To 3
                kartaL(53 + i) = KartaWYD(i).Left : kartaT(53 + i) = KartaWYD(i).Top
                kartaW(53 + i) = KartaWYD(i).Width : kartaH(53 + i) = KartaWYD(i).Height : kartaF(53 + i) = KartaWYD(i).Font.Size
            Next i
            blokuj = False
        End If
    End Sub
    ''' <summary>
    ''' Prints one row for row planet j against each other planet i. The columns show the
    ''' current-chart and next-chart pair glyphs, the chosen dates and houses, and the horpro,
    ''' horfru and horref columns.
    ''' </summary>
    Public Sub WykreślBadania(ByVal j As Short, ByVal graph As Graphics)

        Dim jhch As Double, zhch As Double, jvch As Double, zvch As Double, jhmp As Double, zhmp As Double, jvmp As Double, zvmp As Double
        Dim ratl As Double, kolal As Double
        jhch = 0 : zhch = 0 : jvch = 0 : zvch = 0
        jhmp = 0 : zhmp = 0 : jvmp = 0 : zvmp = 0
        For i As Byte = 1 To 12
            ow = wiersz
            ' Skipped pairs take no row, because the jump passes over the row advance.
            If i = j Or ((i = 6 Or j = 6) And wysCer = False) Or ((i = 12 Or j = 12) And wysEri = False) Then GoTo nxti
            If hortra(j, i) > 0 Then ' Horoskop bieżący
                k = hortra(j, i)
                hSize(7.5) : hName("Astrolog1")
                hlocate(ow, 25.1)
                barwa1(av(j, k) + 1) : hprint(Mid$(kk, av(j, k) + 1, 1), graph)
                hlocate(ow, 26.8) : barwa2(k) : hprint(Mid$(pla, k, 1), graph)
                hlocate(ow, 29.1) : barwa1(av(k, i) + 1) : hprint(Mid$(kk, av(k, i) + 1, 1), graph)
                kredka(16) : hName("Arial")
                ' ratl and kolal are degrees within the sign, for example 75 gives 75-30*2=15.
                jd = 0 : ratl = s1(j) - 30 * Int(s1(j) / 30) : kolal = s1(i) - 30 * Int(s1(i) / 30)
                ' If k's or i's in-sign degree is within the summed porb of j's, the time is the
                ' chart time jdhor.
                If (Math.Abs(s1(k) - 30 * Int(s1(k) / 30) - ratl) < porb(k) + porb(j)) _
                    Or (Math.Abs(kolal - ratl) < porb(i) + porb(j)) Then
                    jd = jdhor : zet0 = s1(k)
                ElseIf horczas1(j, k) > horczas1(k, i) And horczas1(j, k) < horczas(j) And horczas1(j, k) < horczas(i) Then
                    jd = horczas1(j, k) : zet0 = horłuk1(k, j)
                ElseIf horczas1(k, i) > 0 And horczas1(k, i) > horczas1(j, k) And horczas1(k, i) < horczas(j) And _
                    horczas1(k, i) < horczas(i) Then
                    jd = horczas1(k, i) : zet0 = horłuk1(k, i)
                End If
                If jd > 0 Then jhch = jd : zhch = zet0
                jd = 0
                ' The first positive horczas2 time that comes before both sign exits is used.
                If horczas2(j, k) > 0 And horczas2(j, k) < horczas(j) And horczas2(j, k) < horczas(i) Then
                    jd = horczas2(j, k) : zet0 = horłuk2(k, j)
                ElseIf horczas2(k, i) > 0 And horczas2(k, i) < horczas(j) And horczas2(k, i) < horczas(i) Then
                    jd = horczas2(k, i) : zet0 = horłuk2(k, i)
                End If
                If jd > 0 Then jhmp = jd : zhmp = zet0
            End If
            hSize(7.5) : hName("Astrolog1")
            If horkol(j, i) > 0 Then ' Horoskop kolejny
                k = horkol(j, i)
                hlocate(ow, 32.1) : barwa1(av(j, k) + 1)
                hprint(Mid$(kk, av(j, k) + 1, 1), graph)
                hlocate(ow, 33.8) : barwa2(k) : hprint(Mid$(pla, k, 1), graph)
                hlocate(ow, 36.1) : barwa1(av(k, i) + 1) : hprint(Mid$(kk, av(k, i) + 1, 1), graph)
                jd = 0
                If horczas1(j, k) > 0 And horczas1(j, k) > horczas1(k, i) And horczas1(j, k) < horczas(j) And horczas1(j, k) < horczas(i) Then
                    jd = horczas1(j, k) : zet0 = horłuk1(k, j)
                ElseIf horczas1(k, i) > 0 And horczas1(k, i) > horczas1(j, k) And horczas1(k, i) < horczas(j) And horczas1(k, i) < horczas(i) _
                    Then
                    jd = horczas1(k, i) : zet0 = horłuk1(k, i)
                End If
                If jd > 0 Then jvch = jd : zvch = zet0
                jd = 0
                ' When both horczas2 times are positive, the earlier one wins. Otherwise either
                ' one alone is used, still bounded by both sign exits.
                If horczas2(j, k) > 0 And horczas2(k, i) > 0 And horczas2(j, k) < horczas2(k, i) And horczas2(j, k) < horczas(j) And horczas2(j, k) < horczas(i) Then
                    jd = horczas2(j, k) : zet0 = horłuk2(k, j)
                ElseIf horczas2(k, i) > 0 And horczas2(j, k) > 0 And horczas2(k, i) < horczas2(j, k) And horczas2(k, i) < horczas(j) And horczas2(k, i) < horczas(i) _
                    Then
                    jd = horczas2(k, i) : zet0 = horłuk2(k, i)
                ElseIf horczas2(j, k) > 0 And horczas2(j, k) < horczas(j) And horczas2(j, k) < horczas(i) Then
                    jd = horczas2(j, k) : zet0 = horłuk2(k, j)
                ElseIf (horczas2(k, i) > 0 And horczas2(k, i) < horczas(j) And horczas2(k, i) < horczas(i)) Then
                    jd = horczas2(k, i) : zet0 = horłuk2(k, i)
                End If
                If jd > 0 Then jvmp = jd : zvmp = zet0
            End If
            If jhch > 0 Or jvch > 0 Then
                ' And binds tighter than Or. The next-chart time is used when the current one is 0
                ' or it is positive and earlier; for example jhch=50 and jvch=40 give 40.
                If jhch = 0 Or jvch < jhch And jvch > 0 Then
                    jd = jvch : zet0 = zvch
                Else
                    jd = jhch : zet0 = zhch
                End If
                If unic = 1 Then dete()
                datakal(5) : datybiez()
                hlocate(ow, 59.5) : kredka(16) : hName("Arial")
                hprint(dzienbiez, graph)
                ' hordom gets the k set by the last of the two blocks above that ran.
                hlocate(ow, 69.3)
                hordom("", k, graph) : 'Ostatni ogólny dom
            End If
            If jhmp > 0 Or jvmp > 0 Then
                If jhmp = 0 Or jvmp < jhmp And jvmp > 0 Then
                    jd = jvmp : zet0 = zvmp
                Else
                    jd = jhmp : zet0 = zhmp
                End If
                If unic = 1 Then dete()
                datakal(5) : datybiez()
                kredka(16) : hName("Arial")
                hlocate(ow, 76.5)
                hprint(dzienbiez, graph)
                hlocate(ow, 86.3)
                hordom("", k, graph) : 'Ostatni ogólny dom
            End If
            ' The accumulators are cleared so that no time carries into the next pair.
            jhch = 0 : zhch = 0 : jvch = 0 : zvch = 0
            jhmp = 0 : zhmp = 0 : jvmp = 0 : zvmp = 0
            hSize(7.5) : hName("Astrolog1")
            If horpro(j, i) > 0 Then
                hlocate(ow, 39.1) : barwa2(horpro(j, i))
                hprint(Mid$(pla, horpro(j, i), 1), graph)
                k = frupro(j, i)
                hlocate(ow, 41.4)
                ' av is read with the lower planet index first.
                If horpro(j, i) < k Then
                    barwa1(av(horpro(j, i), k) + 1)
                    hprint(Mid$(kk, av(horpro(j, i), k) + 1, 1), graph)
                Else
                    barwa1(av(k, horpro(j, i)) + 1)
                    hprint(Mid$(kk, av(k, horpro(j, i)) + 1, 1), graph)
                End If
                hlocate(ow, 43.1) : barwa2(k) : hprint(Mid$(pla, k, 1), graph)
            End If
            If horfru(j, i) > 0 Then
                hlocate(ow, 46.1) : barwa2(horfru(j, i))
                hprint(Mid$(pla, horfru(j, i), 1), graph)
                k = frupro(j, i)
                hlocate(ow, 48.4)
                If horfru(j, i) < k Then
                    barwa1(av(horfru(j, i), k) + 1)
                    hprint(Mid$(kk, av(horfru(j, i), k) + 1, 1), graph)
                Else
                    barwa1(av(k, horfru(j, i)) + 1)
                    hprint(Mid$(kk, av(k, horfru(j, i)) + 1, 1), graph)
                End If
                hlocate(ow, 50.1) : barwa2(k) : hprint(Mid$(pla, k, 1), graph)
            End If
            If horref(j, i) > 0 Then
                hlocate(ow, 53.1)
                ' Values above 20 lose 20 (23 gives 23+20*(-1)=3), so the same planet glyph is
                ' used for both ranges.
                barwa2(CInt(horref(j, i) + 20 * (horref(j, i) > 20)))
                hprint(Mid$(pla, CInt(horref(j, i) + 20 * (horref(j, i) > 20)), 1), graph)
                hlocate(ow - 0.2, 54.9) : kredka(16) : hName("Times New Roman")
                hprint("w", graph)
                hlocate(ow, 56.4)
                ' Below 20, the sign glyph comes from horznak filled by SzukajWyjściaZeZnaku;
                ' otherwise "R" is printed.
                If horref(j, i) < 20 Then
                    hName("Astrolog1") : kredka(9)
                    hprint(Mid$(zzod, horznak(horref(j, i)), 1), graph)
                Else
                    hName("Arial") : kredka(12)
                    hprint("R", graph)
                End If
            End If
            ' A direct horczas2 time for the pair is written into the same columns as the chosen
            ' time above and is drawn after it.
            If horczas2(j, i) > 0 Then
                hName("Arial") : kredka(16)
                hlocate(ow, 76.5) : jd = horczas2(j, i)
                If unic = 1 Then dete()
                datakal(5) : datybiez()
                hprint(dzienbiez, graph)
                hlocate(ow, 86.3)
                zet0 = horłuk2(j, i)
                hordom("", j, graph)
            End If
            ' Moves down two units for the next pair.
            hlocate(ow + 2, kolumna)
nxti:
            kredka(16)
        Next i
        ' Places the cursor just below the finished table.
        hlocate(wiersz + 0.95, 1)
        ow = wiersz
        frmAstrolog.menuForm.Refresh()
    End Sub
    ''' <summary>
    ''' Fills txtTablica with the table entry of the city whose name, longitude degrees and latitude
    ''' degrees match the form, or clears it.
    ''' </summary>
    Private Sub znajdzTetkeMiasta()

        tetka = vbNullString
        If txtPanstwo.Text <> vbNullString Then
            ptw = Trim(txtPanstwo.Text)
            ' An empty country field leaves mpol as it was before.
            If ptw = "Polska" Then mpol = "p" Else mpol = "z"
        End If
        Dim m As Short
        Dim ek0 As Short
        If mpol = "p" Then
            ek0 = LastMiasta
            For m = 1 To ek0
                ' The stored name is trimmed but the text box value is not, and minutes are not
                ' compared.
                If Trim(miasto(m)) = txtMiasto.Text And miastosd(m) = txtDlugStopien.Value And miastoss(m) = txtSzerStopien.Value Then
                    tetka = Trim(miastotb(m))
                    Exit For
                End If
            Next m
        End If
        If m = ek0 + 1 Then tetka = vbNullString
        txtTablica.Text = Trim(tetka)

    End Sub

    ''' <summary>
    ''' Selects option value 0, highlights this option and greys the others. The highlight colour
    ''' depends on kolform.
    ''' </summary>
    Private Sub optTradycyjne_CheckedChanged(sender As Object, e As EventArgs) Handles optTradycyjne.CheckedChanged
        iDruk(9) = 0
        optPodwojne.BackColor = ColorTranslator.FromOle(&H8000000F)
        optPojedyncze.BackColor = ColorTranslator.FromOle(&H8000000F)
        optWłasne.BackColor = ColorTranslator.FromOle(&H8000000F)
        If kolform = 1 Or kolform = 3 Then
            optTradycyjne.BackColor = wybraneDane
        Else
            optTradycyjne.BackColor = wybraneMiasta
        End If
        ' iDruk(0) holds the value last applied, so zmienWladztwo runs only when the selection
        ' really changes.
        If iDruk(0) <> iDruk(9) Then
            zmienWladztwo()
            iDruk(0) = iDruk(9)
        End If
    End Sub
    ''' <summary>
    ''' Same as the handler above but for value 1.
    ''' </summary>
    Private Sub optPodwojne_CheckedChanged(sender As Object, e As EventArgs) Handles optPodwojne.CheckedChanged
        iDruk(9) = 1
        optTradycyjne.BackColor = ColorTranslator.FromOle(&H8000000F)
        optPojedyncze.BackColor = ColorTranslator.FromOle(&H8000000F)
        optWłasne.BackColor = ColorTranslator.FromOle(&H8000000F)
        If kolform = 1 Or kolform = 3 Then
            optPodwojne.BackColor = wybraneDane
        Else
            optPodwojne.BackColor = wybraneMiasta
        End If
        If iDruk(0) <> iDruk(9) Then
            zmienWladztwo()
            iDruk(0) = iDruk(9)
        End If
    End Sub

End Class
