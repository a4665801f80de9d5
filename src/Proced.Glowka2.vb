Option Strict Off
Option Explicit On
Partial Module Proced

    ''' <summary>
    ''' House cusps x(1..12) for the system sd. With "anelek" the Ascendant and MC were already set
    ''' by ObliczDomy; otherwise they are computed here from lc (RAMC) left by czasgw.
    ''' </summary>
    Public Sub domy(ByVal parametr As String)
        Dim th, fi, ad3, a1, a2, sda, sna As Double
        If sd = "" Then sd = sysd
        If sd = "Bez domów" Then bezdom = "t" Else If sd = "Równe od Asc" Then bezdom = "a" Else If sd = "Równe od MC" Then bezdom = "m" Else If sd = "Całoznakowe" Then bezdom = "c" Else bezdom = "n"
        If parametr <> "anelek" Then ObliczAscendent()
        th = lc : fi = bm
        Select Case sd
            Case "Placidus"
                ' doliczPlacidusa iterates from y1 and stores cusp Deklar.i.
                For Each k As Short In {11, 12, 2, 3}
                    If k > 10 Then b3 = 0 : b4 = -1 Else b3 = 180 : b4 = 1
                    If k = 11 Or k = 3 Then fd = 3 Else fd = 1.5
                    y1 = th + 30 * (k - 10 - 12 * CShort(k < 10))
                    Deklar.i = k
                    doliczPlacidusa()
                Next
            Case "Koch"
                a1 = Math.Sin(medc * q) * Math.Sin(ekl * q) / Math.Cos(fi * q)
                If a1 > 1 Then a1 = 1 Else If a1 < -1 Then a1 = -1
                a2 = Math.Atan(Math.Tan(fi * q) / Math.Sqrt(1 - a1 * a1))
                ad3 = Math.Asin(Math.Sin(a2) * a1) / q / 3
                x(11) = AscDla(th - 60 - 2 * ad3, fi) : x(12) = AscDla(th - 30 - ad3, fi)
                x(2) = AscDla(th + 30 + ad3, fi) : x(3) = AscDla(th + 60 + 2 * ad3, fi)
            Case "Regiomontanus", "Topocentryczne"
                ' Poles of the intermediate houses: tan of latitude times 1/2 and 0.866
                ' (Regiomontanus) or 1/3 and 2/3 (Polich-Page).
                If sd = "Regiomontanus" Then a1 = 0.5 : a2 = Math.Sqrt(3) / 2 Else a1 = 1 / 3 : a2 = 2 / 3
                a1 = Math.Atan(Math.Tan(fi * q) * a1) / q : a2 = Math.Atan(Math.Tan(fi * q) * a2) / q
                x(11) = AscDla(th - 60, a1) : x(12) = AscDla(th - 30, a2)
                x(2) = AscDla(th + 30, a2) : x(3) = AscDla(th + 60, a1)
            Case "Campanus"
                a1 = Math.Asin(Math.Sin(fi * q) / 2) / q : a2 = Math.Asin(Math.Sqrt(3) / 2 * Math.Sin(fi * q)) / q
                sda = Math.Atan(Math.Sqrt(3) / Math.Cos(fi * q)) / q : sna = Math.Atan(1 / Math.Sqrt(3) / Math.Cos(fi * q)) / q
                x(11) = AscDla(th - sda, a1) : x(12) = AscDla(th - sna, a2)
                x(2) = AscDla(th + sna, a2) : x(3) = AscDla(th + sda, a1)
            Case "Alcabitius"
                ' The Ascendant's diurnal and nocturnal semi-arcs are split in right ascension.
                a1 = Math.Asin(Math.Sin(ascendent * q) * Math.Sin(ekl * q))
                sda = Math.Acos(-Math.Tan(fi * q) * Math.Tan(a1)) / q : sna = 180 - sda
                For Each k As Short In {11, 12, 2, 3}
                    If k > 10 Then x1 = th + sda * (k - 10) / 3 Else x1 = th + 180 - sna * (3 - k) / 3
                    x1 = x1 - 360 * Int(x1 / 360)
                    astwer() : x(k) = y1
                Next
            Case "Porfiriusz"
                a1 = ascendent - medc - 360 * Int((ascendent - medc) / 360)
                a2 = 180 - a1
                x(11) = medc + a1 / 3 : x(12) = medc + 2 * a1 / 3
                x(2) = ascendent + a2 / 3 : x(3) = ascendent + 2 * a2 / 3
            Case Else
                ' Equal houses from the Ascendant or MC, whole signs, and charts without houses.
                If sd = "Równe od MC" Then a1 = medc + 90 Else If sd = "Całoznakowe" Then a1 = 30 * Int(ascendent / 30) Else a1 = ascendent
                For k As Short = 1 To 12
                    x(k) = a1 + 30 * (k - 1)
                Next
        End Select
        ' Cusps 4 to 9 lie opposite 10 to 12 and 1 to 3.
        For Each k As Short In {1, 2, 3, 10, 11, 12}
            x(k) = x(k) - 360 * Int(x(k) / 360)
            x((k + 5) Mod 12 + 1) = x(k) + 180 - 360 * Int((x(k) + 180) / 360)
        Next
        ' The chart of the lunar nodes (lw "w", or a stored one read as a radix) has twelve houses
        ' of 30° from the North Node, counted backwards as Planet and kolko count them, with or
        ' without a time of birth.
        If lw = "w" Or lw = "r" And daneImie = "Węzły księżycowe" Then
            wezel()
            For k As Short = 1 To 12
                x(k) = omd - 30 * (k - 1) - 360 * Int((omd - 30 * (k - 1)) / 360)
            Next
        End If
    End Sub

    ' Ecliptic longitude rising over the horizon of pole fi when the meridian stands at RA th.
    Private Function AscDla(ByVal th As Double, ByVal fi As Double) As Double
        Dim a As Double = Math.Atan2(Math.Cos(th * q), -(Math.Sin(th * q) * Math.Cos(ekl * q) + Math.Tan(fi * q) * Math.Sin(ekl * q))) / q
        Return a - 360 * Int(a / 360)
    End Function

    ''' <summary>
    ''' Aspects between the points of s(): av(i,k) the aspect code 1 to 18 (as in aspkont), ay(i,k)
    ''' the whole degrees of orb and gr(i,k) the applying mark from aspel. The orbs come from
    ''' zasp(wh, i, k, aspect); an orb of 0 switches the aspect off. zapTyp's comparison (typ 1
    ''' for a moment) takes each person's own aspects from s1 and w1, where it puts that person.
    ''' </summary>
    Public Sub aspekty()
        Dim i, k, f1, ile As Short
        Dim najm As Double
        Dim ps() As Double = If(horoskop = "partner" And typ = 1, s1, s), pw() As Double = If(horoskop = "partner" And typ = 1, w1, w)
        ile = 20 - 4 * CShort(aspdom And bezdom <> "t")
        For i = 1 To ile
            For k = 1 To ile
                av(i, k) = 0 : ay(i, k) = 0 : gr(i, k) = 0
                If i = k Or ps(i) >= 1000 Or ps(k) >= 1000 Then Continue For
                t(i, k) = Math.Abs(ps(i) - ps(k)) : If t(i, k) > 180 Then t(i, k) = 360 - t(i, k)
                u(i, k) = Math.Abs(pw(i) - pw(k)) : If u(i, k) > 180 Then u(i, k) = 360 - u(i, k)
                av(i, k) = najblizszyAspekt(ps(i), ps(k), wh, i, k, najm)
                If av(i, k) > 0 Then
                    ay(i, k) = Int(najm)
                    dasp = KatAspektu(av(i, k))
                    aspel(k, i)
                    gr(i, k) = gr(k, i)
                End If
            Next k
        Next i
        ' The transits' aspects, computed first (l 0, in szukanieFigur with the transit orbs wh 3, in
        ' aspclick for a transit chart, and for a comparison with its orbs wh 2, s holding person B):
        ' avtra(i, k) of transiting point i (s) to radix point k (sA), trasp(f) the pairs of aspect
        ' f (the two codes, two characters each) and avrad(i, k) between the radix points (for a
        ' comparison zapTyp sets it), as the transit figures read them (FiguryTranzytoweDuze, FiguryTranzytoweMale).
        If l = 0 And (typ > 1 And (wh = 3 Or horoskop = "partner") Or horoskop = "figuryTranzyt") Then
            For f1 = 1 To 18 : trasp(f1) = "" : Next
            For i = 1 To 18
                For k = 1 To 18
                    avtra(i, k) = najblizszyAspekt(s(i), sA(k), wh, i, k, najm)
                    If avtra(i, k) > 0 Then trasp(avtra(i, k)) &= Right(Str(i), 2) & Right(Str(k), 2)
                    If horoskop <> "partner" Then avrad(i, k) = If(i = k, 0, najblizszyAspekt(sA(i), sA(k), 0, i, k, najm))
                Next k
            Next i
        End If
    End Sub

    ' Code (1 to 18) of the closest aspect between the longitudes a and b within the orbs
    ' zasp(zestaw, i, k, aspect), 0 for none or a missing point (1000); najm its distance from exact.
    Private Function najblizszyAspekt(ByVal a As Double, ByVal b As Double, ByVal zestaw As Short, ByVal i As Short, ByVal k As Short, ByRef najm As Double) As Short
        Dim odl As Double = Math.Abs(a - b), odch As Double
        najm = 1000
        If a >= 1000 Or b >= 1000 Then Return 0
        If odl > 180 Then odl = 360 - odl
        For f1 As Short = 1 To 18
            odch = Math.Abs(odl - KatAspektu(f1))
            If zasp(zestaw, i, k, f1) > 0 And odch <= zasp(zestaw, i, k, f1) And odch < najm Then najm = odch : najblizszyAspekt = f1
        Next
    End Function

    ' Aspect angle for code f: 0..180 step 30 for 1..7, then 36, 72, 108, 144, 360/7, 45, 40,
    ' 135, 20, 80 and 100 (the order of aspkont).
    Private Function KatAspektu(ByVal f As Short) As Double
        If f < 8 Then Return 30 * (f - 1)
        If f < 12 Then Return 36 * (f - 7)
        If f < 15 Then Return 360 / (f - 5)
        Return Choose(f - 14, 135, 20, 80, 100)
    End Function

    ''' <summary>
    ''' Zone of the civil time y, m, d, g, f for the Polish zone tables, from the system time-zone
    ''' database (Europe/Warsaw): sc as hours east of Greenwich, "?" for an hour skipped by a change
    ''' of clocks. mtab1 and mtab2 receive the months in which the clocks change in year y.
    ''' </summary>
    Public Sub TabeleStref()
        Dim strefa As TimeZoneInfo
        Try
            strefa = TimeZoneInfo.FindSystemTimeZoneById("Europe/Warsaw")
        Catch
            strefa = TimeZoneInfo.FindSystemTimeZoneById("Central European Standard Time")
        End Try
        If y < 1 Or y > 9998 Then Exit Sub
        Dim chwila As New DateTime(y, m, d, 0, 0, 0)
        chwila = chwila.AddMinutes(60 * g + f)
        mtab1 = 0 : mtab2 = 0
        For mies As Integer = 1 To 12
            Dim od As New DateTime(y, mies, 1)
            If strefa.GetUtcOffset(od) <> strefa.GetUtcOffset(od.AddMonths(1).AddMinutes(-1)) Then
                If mtab1 = 0 Then mtab1 = mies Else mtab2 = mies
            End If
        Next
        If strefa.IsInvalidTime(chwila) Then sc = "?" : Exit Sub
        Dim godz As Double = strefa.GetUtcOffset(chwila).TotalHours
        If strefa.IsAmbiguousTime(chwila) Then
            Dim mozliwe() As TimeSpan = strefa.GetAmbiguousTimeOffsets(chwila)
            godz = If(znakczas = "dół", mozliwe.Min, mozliwe.Max).TotalHours
        End If
        sc = Trim(Str(Math.Round(godz, 4)))
    End Sub

    ''' <summary>
    ''' Title of the chart window: the subtitle of the chart type and the person or event; the
    ''' biorhythms name the person of their form (the pair A and B of the partner views).
    ''' </summary>
    Public Sub wpiszTytuł()
        ' wpiszPodtytuł names a "doradixu" chart by its base kind for the data form (Nowy); the
        ' title, written at every paint, leaves the chart's kind as it is.
        Dim rodzaj As String = horoskop
        wpiszPodtytuł()
        horoskop = rodzaj
        tytuł = podtytuł
        If Trim(osoba1) <> "" And typ = 1 Then tytuł = tytuł & "   " & Trim(osoba1)
        If horoskop = "biorytmy" Then tytuł = podtytuł & "   " & Trim(If(bior < 3, frmBiorytmy.txtImie.Text & " " & frmBiorytmy.txtNazwisko.Text, frmBiorytmy.osoba1bior & " - " & frmBiorytmy.osoba2bior))
        frmAstrolog.Text = "ASTROLOG 5.0 DEMO      " & tytuł
    End Sub

    ''' <summary>True while animodar draws and asks (frm1_Paint).</summary>
    Friend wAnimodarze As Boolean

    ''' <summary>
    ''' Chart header (glowka draws the wheel with glowka3 afterwards). Live charts are recomputed
    ''' here; views without a wheel are dispatched to their drawing routines.
    ''' </summary>
    Public Sub glowka2(ByVal graph As Graphics)
        ' The transit and the ephemeris chart and the returns are recomputed too: their moment may
        ' have been stepped (ZrobKrok, Następny, Poprzedni). The head prints the moment from
        ' databiez. frmInfo leaves the moment and place of the conception for this.
        If horoskop = "zegar" Or horoskop = "tranzegar" Or horoskop = "wektor" Or horoskop = "tranzyty" Or horoskop = "horefemer" Or horoskop = "poczęcie" Or horoskop = "planetoidyTran" Or Right(horoskop, 6) = "ariusz" Or lw = "t" And horoskop = "doradixu" Then
            datybiez() : czasgw() : domy("") : pozycje("")
        End If
        ' The profection of the year ysol (radix A in whole-sign houses from the Ascendant's sign),
        ' its solar return at the place asked (the profection's solar chart, round radix A) and the
        ' antiscia (radix A mirrored over the solstice points, round radix A), as the set's charts
        ' compute them; the syzygy before birth (syzygia leaves aw "4").
        If Left(horoskop, 6) = "profek" Or horoskop = "antiscia" Then
            typ = 2 + CShort(horoskop = "profekcja")
            If horoskop = "profeksol" Then
                y = ysol : solar("") : y = ypro : m = mpro : d = dpro : g = gpro : f = fpro : skd = spro : sc = scpro
                datybiez() : czasgw() : ObliczAscendent() : pozycje("")
            Else
                For p As Short = 0 To 20
                    s(p) = sA(p) : If horoskop = "antiscia" Then s(p) = 180 - sA(p) - 360 * Int((180 - sA(p)) / 360)
                Next
            End If
            For p As Short = 1 To 12
                x(p) = xA(p) : If horoskop <> "antiscia" Then x(p) = 30 * (Int(xA(1) / 30) + p - 1) - 360 * Int((Int(xA(1) / 30) + p - 1) / 12)
            Next
            profekcja()
        End If
        If horoskop = "syzygia" Then syzygia() : aw = "19" : datybiez() : osoba2 = databiez
        ' Animodar asks its questions while frm1 paints; under Mono each closed message box repaints
        ' frm1 at once, inside this paint, and frm1_Paint leaves those repaints out. A rectified chart
        ' (animodar leaves a radix) is drawn once this paint is over.
        If lw = "f" And aw = "20" Then
            wAnimodarze = True : animodar(graph) : wAnimodarze = False
            If horoskop = "radix" Then frm1.BeginInvoke(New Action(Sub()
                                                                     wloz = True : frm1.Refresh()
                                                                 End Sub))
            Exit Sub
        End If
        ' The transit clock's head names its moment, which moves with the clock.
        If horoskop = "tranzegar" Then osoba2 = databiez
        ' An eclipse or a phase chosen in its list (Horoskop, Następny, Poprzedni), alone or round a
        ' radix (Do radixu, "tranefem"): the chart of that moment, the moment in the head.
        If (horoskop = "zacma" Or horoskop = "fazy") And odkryj = "" Or horoskop = "tranefem" Then datybiez() : osoba2 = databiez : czasgw() : domy("") : pozycje("")
        ' Następny / Poprzedni of an aspect search move the date a day and leave the search for
        ' the next or previous exact aspect to the chart.
        If partra = "konplaelekt" And Not wyliczone Then partra = "" : konplan("konplaelekt") : wyliczone = True
        ' The Jonas cycle (lw "@") is a yearly table with its own head.
        If lw = "@" Then jonas(graph) : Exit Sub
        If okresowe = "t" Then graf("", graph) : Exit Sub
        If Right(horoskop, 9) = "mundoskop" Then mundoskop(graph) : Exit Sub
        If horoskop = "wedyjska" Then wedyjska(graph) : Exit Sub
        ' The dynamic ephemerides and aspects, the planetary crystal (lines and table of an
        ' ephemeris aspect) and the elective analysis write their own heads.
        If horoskop = "efemedyn" Then efemedyn(graph) : Exit Sub
        If horoskop = "aspefedyn" Then aspefedyn(graph) : Exit Sub
        If horoskop = "krysztaly" Then rysujWielobok(graph) : Exit Sub
        If horoskop = "pusty" And odkryj = "Elekcja" Then frmElekcja.eleOK(graph) : Exit Sub
        If lw = "v" Then jestastro = True : wczytajMape(1, graph) : astrokar(graph) : Exit Sub
        ' The yearly Agnihotra and rising/setting tables and the monthly tattwa table write their
        ' own heads.
        If lw = "f" And (aw = "9" Or aw = "15") Then agnihotra(graph) : Exit Sub
        If lw = "f" And aw = "11" Then tattwy(graph) : Exit Sub
        ' The elective chart's head names its moment (badajJałowy leaves databiez at the end of the
        ' Moon's void course).
        If horoskop = "elekcja" Then datybiez()
        hName("Arial") : hSize(9) : kredka(16)
        hlocate(1, 1 - 6 * CShort(orient And Not drukuj))
        podglowka(graph)
        hprint("", graph)
        ' A return names its moment above the zone, as the magnifier's head does.
        If Right(horoskop, 6) = "ariusz" Then hprint(databiez, graph) : hprint("", graph)
        ' The clock names its town (zegar.txt, or Zmień Miejscowość) under its moment.
        If horoskop = "zegar" Then hprint(mt, graph) : hprint("", graph)
        strefka(20, graph)
        ' The harmonic wheel, the comparison and the conception's Do radixu list their positions under
        ' the head (drukujPlanety, ow).
        If lw = "h" Or lw = "p" Or lw = "#" Then ow = wiersz
        ' The transit chart (an eclipse or a phase, and a return, round a radix too) names its radix
        ' under the moment, as the transit mundoscope does; osobaA leaves in ow the row where the
        ' transit houses and the planets' columns start. The transit clock names it in the rows above
        ' its houses (zegar).
        If horoskop = "tranzyty" Or horoskop = "planetoidyTran" Or horoskop = "tranefem" Or lw = "t" And horoskop = "doradixu" Then hprint("", graph) : hprint("      &", graph) : hprint("", graph) : osobaA(graph)
        If okresowe = "n" And (lw = "o" Or lw = "j") Then hprint("", graph) : osobaA(graph)
        If horoskop = "tranzegar" Then hprint("", graph) : osobaA(graph)
        ' A searched transit names the moment found (konplan leaves it in osoba2); the radix
        ' houses and the planets' columns start under it (glowka3, from ow).
        If Left(horoskop, 7) = "szukAsp" Then hprint("", graph) : hprint(osoba2, graph) : hprint("", graph) : ow = wiersz
        ' The radix planetoids, Arabic parts and stars list the positions below the head as well.
        If horoskop = "planetoidy" Or lw = "q" Or lw = "g" Then ow = wiersz
        If Left(horoskop, 6) = "profek" Or horoskop = "antiscia" Or horoskop = "syzygia" Then hprint("", graph) : osobaA(graph)
        If horoskop = "elekcja" Then ow = wiersz
        hlocate(1, 34 - 43 * CShort(orient And Not drukuj))
        wstawLogo(graph)
        If horoskop = "tranzyty" Or horoskop = "planetoidyTran" Or horoskop = "tranefem" Then hlocate(ow, 1) : drukujDomy(1, graph)
        ' Progressions and directions: the date kept in ypro.. (frmMiastaDMR, or a step of ZrobKrok)
        ' is progressed for radix A's place, as zapTyp does it for Progresje porównawcze and dorysuj
        ' for the continuous steps; the date's zone (scpro) comes back for the head.
        If okresowe = "n" And (lw = "o" Or lw = "j") Then
            y = ypro : m = mpro : d = dpro : g = gpro : f = fpro : lm = lmA : bm = bmA
            If lw = "o" And aw = "1" Then Gouchon(graph) Else progresje()
            If lw = "o" And (aw = "2" Or aw = "3") Then czasgw() : domy("") : pozycje("")
            sc = scpro
        End If
        If horoskop = "zegar" Or horoskop = "tranzegar" Or horoskop = "kontaktzegar" Then zegar(graph)
        ' glowka draws no wheel for these: the profection and antiscia charts come with their tables
        ' of dignities, the syzygy as a radix (as animodar draws its radix; with lw "f" the eclipse
        ' check of the wheel would list the eclipses of 20 years).
        If Left(horoskop, 6) = "profek" Or horoskop = "antiscia" Then
            zapTyp() : kolko(graph)
            If horoskop = "antiscia" Then tabelaAntiscii(graph) Else tabelaProfekcji(graph)
        End If
        If horoskop = "syzygia" Then lw = "r" : glowka3(graph) : lw = "f"
        ' The elective chart: its houses, positions, wheel and analysis under the head.
        If horoskop = "elekcja" Then hlocate(ow, 1) : frmElekcja.eleOK(graph)
        ' The moment vector: the chart of the moment (computed above) is joined with radix A; the
        ' contact charts join A and B (and C) the same way (the contact clock does it in zegar).
        If horoskop = "wektor" Then lw = "k"
        If horoskop = "wektor" Or Left(horoskop, 7) = "kontakt" And horoskop <> "kontaktzegar" Then kontakt(graph)
        ' Przestrzeń lokalna (lw "e"): the azimuths and heights of the chart under the head.
        If lw = "e" Then przestrz(graph)
    End Sub

    ''' <summary>
    ''' Adds the chart just drawn to the list of charts made while the program runs: one record of
    ''' Biezacy.dat (read back by wykreslbiezacy) and one line, ending in its record number, in
    ''' frmDane's cboBiezacaPamiec.
    ''' </summary>
    Public Sub spisbiezacy()
        ' The numbers are written with a decimal point (Str), which Val reads whole.
        Dim liczba = Function(v As Double) Trim(Str(v))
        ' A secondary or tertiary progressed chart is kept as such: its kind, its key's letter
        ' (dataplik), its moment in universal time and the note progresje gives it (kome1), as the
        ' data form and wykreslbiezacy read a Progresje record back.
        Dim progresja As Boolean = lw = "o" And (aw = "2" Or aw = "3")
        If BiezNum = 0 Then
            BiezNum = CByte(FreeFile())
            FileOpen(BiezNum, Application.StartupPath & "\Biezacy.dat", OpenMode.Random, OpenAccess.ReadWrite, OpenShare.Shared, Len(Biezacy))
            BiezacyRecord = 0
        End If
        With Biezacy
            .nieradix = If(horoskop = "persona", "Persona " & Trim(Mid(planetyy, 7 * Val(bewu) - 6, 7)), If(progresja, "Progresje " & If(aw = "2", "sekundarne", "tercjarne"), nieradix))
            .dataplik = If(progresja, Left(kluczSekTer, 1), dataplik) : .nazwisko = daneNazwisko : .imie = daneImie : .plec = plec
            .komentarz = If(progresja, kome1, komentarz) : .rok = y.ToString : .miesiac = Format(m, "00") : .dzien = Format(d, "00")
            .godzina = Format(g, "00") : .minuty = Format(f, "00") : .sekundy = Format(skd, "00")
            .miasto = mt : .panstwo = ptw : .stopnieDlug = l1m.ToString : .minutyDlug = l2m.ToString : .dlugGeog = dg
            .stopnieSzer = b1m.ToString : .minutySzer = b2m.ToString : .szerGeog = sg : .strefa = If(progresja, "0", sc) : .tetka = tetka
            .planeta0 = liczba(s(1)) : .planeta1 = liczba(s(2)) : .planeta2 = liczba(s(3)) : .planeta3 = liczba(s(4))
            .planeta4 = liczba(s(5)) : .planeta5 = liczba(s(6)) : .planeta6 = liczba(s(7)) : .planeta7 = liczba(s(8))
            .planeta8 = liczba(s(9)) : .planeta9 = liczba(s(10)) : .planeta10 = liczba(s(11)) : .planeta11 = liczba(s(12))
            .planeta12 = liczba(s(13)) : .planeta13 = liczba(s(14)) : .planeta14 = liczba(s(15)) : .planeta15 = liczba(s(16))
            .planeta16 = liczba(s(17)) : .planeta17 = liczba(s(19)) : .planeta18 = liczba(s(20))
            .wczoraj0 = liczba(w(1)) : .wczoraj1 = liczba(w(2)) : .wczoraj2 = liczba(w(3)) : .wczoraj3 = liczba(w(4))
            .wczoraj4 = liczba(w(5)) : .wczoraj5 = liczba(w(6)) : .wczoraj6 = liczba(w(7)) : .wczoraj7 = liczba(w(8))
            .wczoraj8 = liczba(w(9)) : .wczoraj9 = liczba(w(10)) : .wczoraj10 = liczba(w(11)) : .wczoraj11 = liczba(w(12))
            .wczoraj12 = liczba(w(13)) : .wczoraj13 = liczba(w(14)) : .wczoraj14 = liczba(w(15)) : .wczoraj15 = liczba(w(16))
            .wczoraj16 = liczba(w(17)) : .wczoraj17 = liczba(w(19)) : .wczoraj18 = liczba(w(20))
            .retrogradacja0 = ka(1) : .retrogradacja1 = ka(2) : .retrogradacja2 = ka(3) : .retrogradacja3 = ka(4)
            .retrogradacja4 = ka(5) : .retrogradacja5 = ka(6) : .retrogradacja6 = ka(7) : .retrogradacja7 = ka(8)
            .retrogradacja8 = ka(9) : .retrogradacja9 = ka(10) : .retrogradacja10 = ka(11) : .retrogradacja11 = ka(12)
            .retrogradacja12 = ka(15) : .retrogradacja13 = ka(16) : .retrogradacja14 = ka(17)
            .sysdom = sd
            .dom0 = liczba(x(1)) : .dom1 = liczba(x(2)) : .dom2 = liczba(x(3)) : .dom3 = liczba(x(4)) : .dom4 = liczba(x(5))
            .dom5 = liczba(x(6)) : .dom6 = liczba(x(7)) : .dom7 = liczba(x(8)) : .dom8 = liczba(x(9)) : .dom9 = liczba(x(10))
            .dom10 = liczba(x(11)) : .dom11 = liczba(x(12))
            .uni = unic.ToString : .ved = If(ved, "T", "F") : .datajulianska = liczba(jd) : .nachylenieEkl = liczba(ekl)
            .datajulrad = liczba(jpro) : .czasgwiazdowyrad = liczba(lcrad) : .osobaSpis = spis
            .osobaA1 = osobaA1 : .osobaA2 = osobaA2 : .osobaA3 = osobaA3
            .osobaA1pam = osobaA1pam : .osobaA2pam = osobaA2pam : .osobaA3pam = osobaA3pam
            .osobaB1 = osobaB1 : .osobaB2 = osobaB2 : .osobaB3 = osobaB3
            ' A searched aspect keeps its planets and aspect, an ingress its planet and sign, two
            ' digits each, as OkreślDataplik reads them back (kszu, ld, lszu), and the lines of its
            ' head (not memory A's), which wykreslbiezacy reads back from osobaA1..3 for these kinds.
            If horoskop = "aspekty" Or horoskop = "ingresy" Then
                .dataplik = Format(kszu, "00") & If(horoskop = "aspekty", Format(ld, "00"), "") & Format(lszu, "00")
                .osobaA1 = osoba1 : .osobaA2 = osoba2 : .osobaA3 = osoba3
            End If
        End With
        BiezacyRecord += 1
        FilePut(BiezNum, Biezacy, BiezacyRecord)
        frmDane.cboBiezacaPamiec.Items.Add(Trim(If(progresja, Biezacy.nieradix, nieradix)) & "  " & Trim(daneNazwisko) & "  " & Trim(daneImie) & "  " & Format(d, "00") & "." & Format(m, "00") & "." & y & "  " & Format(g, "00") & ":" & Format(f, "00") & ":" & Format(skd, "00") & "  " & mt & "  [" & BiezacyRecord & "]")
    End Sub

    ''' <summary>
    ''' The column of house cusps, the pair of drukujPlanety: the cusps of the chart computed last
    ''' (par 1) or of person A (par 2), each with its number, degree, minute and sign.
    ''' </summary>
    Public Sub drukujDomy(ByVal par As Integer, ByVal graph As Graphics)
        If bezdom = "t" Then Exit Sub
        hName("Arial") : hSize(9) : kredka(16)
        hlocate(wiersz + 1, 1) : hprint("domy " & sd, graph)
        hlocate(wiersz + 3, 1)
        For j As Short = 1 To 12
            If par = 1 Then x1 = x(j) Else x1 = xA(j)
            drukujPozycje(j, 1, graph)
            hlocate(wiersz + 0.18, kolumna) : kredka(9)
            hprint(Mid(zzod, da(j), 1), graph)
            kredka(16) : hlocate(wiersz + 2, 1)
        Next j
        ' drukujPlanety starts the planets' column from ow, below the cusps.
        ow = wiersz
    End Sub

    ''' <summary>
    ''' Sidereal angles (RAMC, degrees) at which the ecliptic point xad rises (y1) and sets (z1) at
    ''' the latitude bm; ilemin turns them into the nearest moments.
    ''' </summary>
    Public Sub szul()
        Dim delta As Double = Math.Asin(Math.Sin(xad * q) * Math.Sin(ekl * q))
        Dim alfa As Double = Math.Atan2(Math.Sin(xad * q) * Math.Cos(ekl * q), Math.Cos(xad * q)) / q
        Dim ad As Double = Math.Asin(Math.Tan(bm * q) * Math.Tan(delta)) / q
        y1 = alfa - 90 - ad : y1 = y1 - 360 * Int(y1 / 360)
        z1 = alfa + 90 + ad : z1 = z1 - 360 * Int(z1 / 360)
    End Sub

    ''' <summary>
    ''' Longitude x0 as the 6-character text of a stored person's position (plan(j)), read back
    ''' with Val after "," is turned into ".".
    ''' </summary>
    Public Sub wyliczpozy(ByVal j As Short)
        plan(j) = Left(Format(x0, "000.00"), 6)
    End Sub
End Module
