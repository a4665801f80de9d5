' Rectifies the birth time to a given Ascendant or MC, sets up a relation chart at the midpoint of
' two moments, and classifies planet and planetoid motion into codes 0 to 2. It also draws those
' codes and planet glyphs, prints a year and computes the equation of time. All routines exchange
' data through shared module variables (positions, time, cursor, font, colour) rather than return
' values, so each one depends on whatever earlier calls left in those globals.
Option Explicit On
Imports System.Drawing.Drawing2D
Imports ASTROLOG_5._0.Funkcje
Partial Module Proced

    ''' <summary>
    ''' For "MC" the quantities are first recomputed from s(14); any other value only resets x(1)
    ''' from xA(1). The loop then rebuilds the date from lcrad/jdrad and may shift it by half a day,
    ''' repeating for as long as the user accepts further monomoiria correction.
    ''' </summary>
    Sub rektyfikuj(par As String)
        ' zmieniamy czas urodzenia tak, aby zgodzic sie z Ascendentem albo MC podanym w instrukcji
        If par = "MC" Then
            y1 = s(14)
            x(10) = s(14)
            ' Exact multiples of 90 are copied directly, so the Tan call never receives an angle
            ' where the tangent is unbounded.
            If y1 = 90 * Int(y1 / 90) Then : x1 = y1
            Else : x1 = Math.Atan(Math.Tan(y1 * q) * Math.Cos(ekl * q)) / q ' znalezienie Rektascencji Ascendentu (na razie nie wiemy, jaki kwadrant)
                ' Atan returns only -90..90, so for example y1 = 120 gives Int(y1/90) = 1 and 180
                ' is added to reach the correct half-circle.
                If Int(y1 / 90) = 1 Or Int(y1 / 90) = 2 Then : x1 = x1 + 180 : End If ' jesli Ascendent jest w II lub III cwiartce to przesuwamy go o 180 stopni
                x1 = x1 - 360 * Int(x1 / 360) : End If ' normujemy kąt x1 do przedziału 0-360 stopni
            lc = x1 ' zmiana wartości w rejestrze lc na wyliconą właśnie wartość Rektascencji Ascendentu
            z1 = Math.Tan(bm * q) * Math.Tan(eps) + Math.Sin(lc * q) ' uproszczony wzór na Rektascencję MC
            ' When the denominator z1 is zero, the result is taken as ±90 from the sign of the
            ' numerator.
            If z1 <> 0 Then : x1 = Math.Atan(-Math.Cos(lc * q) / z1) / q
            Else : x1 = 90 * Math.Sign(-Math.Cos(lc * q))
            End If ' x1 - Rektascensja MC
            z1 = x(10)
            wer() ' konwersja Rektascencja MC --> N,E
            ascendent = y1 ' chwilowe przechowanie tymczasowego Ascendentu wyliczonego złym aktualnym MC 
            x(1) = xA(1) ' wyliczamy dla miasta urodzenia, aby możliwe było wyliczenie nowego MC
            s(13) = y1 ' zmiana rejestru ASC
        Else : x(1) = xA(1) : End If ' wyliczamy dla miasta urodzenia, aby możliwe było wyliczenie nowego ASC
        ' j1 keeps the starting jd, so min later measures how far the recomputed date moved from
        ' it.
        lc = lcrad : jd = jdrad : j1 = jd
        Do : j1 = jd : xad = s(13) : szul() : ilemin() : y = a(j) : m = b(j) : d = c(j)
            g = d1(j) : f = e1(j) : If liczSekundy Then : skd = f1(j) : End If : sc = scA
            ' st is reduced to -180..180, e.g. xad = 200, x(1) = 10 gives 190 and then -170, which
            ' triggers the half-day shift below.
            st = xad - x(1) : st = st - 360 * Int(st / 360)
            If st > 180 Then : st = st - 360 : End If
            If Math.Abs(st) > 90 Then
                If j = 1 Or j = 3 Then : lc = y1 : Else : lc = z1 : End If
                ' min is the difference in minutes (1440 per day unit of jd), and xp is ±720, half
                ' a day in minutes, with the same sign.
                datajul() : gdwa() : uni() : j2 = jd : min = 1440 * (j2 - j1) : xp = Math.Sign(min) * 720 : poczdat()
                ' The shift is 180 × 366.2422 / 365.2422 ≈ 180.4928, the 12-hour step scaled by
                ' that ratio before being normalised to 0..360.
                lc = lc + Math.Sign(min) * 180 * 366.2422 / 365.2422 ' przesuniecie czasu o +/-12 godzin
                lc = lc - 360 * Int(lc / 360) : szul() : ilemin() : y = a(j) : m = b(j)
                d = c(j) : g = d1(j) : f = e1(j) : If liczSekundy Then : skd = f1(j) : Else : skd = 0 : End If
            End If ' jd - julian date; min - defferent between two julian dates; 1440=24*60 - constant
            kome1 = "horoskop zrektyfikowany"
            If wyrazLong <> Nothing Then : wyraz1 = "animodar" : End If
            ' A non-empty wyraz2 jumps past both the prompt and the closing "not refined" message.
            If wyraz2 <> Nothing Then : GoTo etlast : End If
            ' Yes runs czasgw, slonce and monomoiria and goes round the loop again, which re-reads
            ' s(13) into xad.
            If MsgBox("Czy chcesz uściślić położenie Ascendentu według monomoirii, uwzględniając pozycje Słońca?", MsgBoxStyle.YesNo, "Dalsza korekta pozycji Ascendentu") = MsgBoxResult.Yes Then
                czasgw() : x(1) = s(13) : slonce() : monomoiria()
            Else : Exit Do : End If
        Loop
        ' Reached only after the user answers No.
        MsgBox("Nie uściślono pozycji Ascendentu", MsgBoxStyle.Information, "Dalsza korekta pozycji Ascendentu")
etlast:
    End Sub

    ''' <summary>
    ''' Builds the relation moment as the arithmetic mean of jdA and jdB; it does nothing for a
    ''' current chart when spb is 1.
    ''' </summary>
    Sub relacja()
        If horoskopbiezacy And spb = 1 Then Exit Sub
        jd = (jdA + jdB) / 2
        dete()
        sc = "0"
        unic = uniw
        datakal(5)
        ' The shared zone of both people replaces the system one only when both zones are equal.
        If sysd <> sdA And sdA = sdB Then : sd = sdA : End If ' przy relacji przyjmujemy wspolna strefe czasowa obu osob, jesli rozni sie od systemowej
    End Sub

    ''' <summary>
    ''' Sets ka(ipoz) by comparing w(ipoz) with s(ipoz) against an orb in the same units as 3600 ×
    ''' degrees. Only ipoz 3..12, 17, and 15 or 18 when iDruk(15) = 1 are handled; other indices
    ''' leave ka untouched.
    ''' </summary>
    Sub retrograd(ipoz As Short)
        Dim Orb As Double, katyOrb As String
        ' Read as twelve 3-digit orbs: 360, 120, 048, 030, 015, 009, 003, 002, 001, 001, 006, 030.
        katyOrb = "360120048030015009003002001001006030"
        If (ipoz > 2 And ipoz < 13) Or (ipoz = 15 Or ipoz = 18) And iDruk(15) = 1 Or ipoz = 17 Then
            ' Since True is -1, ipoz = 17 gives slot 17-2-4 = 11 (6), ipoz = 18 gives 12 (30),
            ' ipoz = 15 gives 15-2-1 = 12 (30), and ipoz 3..12 map to slots 1..10.
            Orb = Val(Mid(katyOrb, 3 * (ipoz - 2 + 4 * (ipoz = 17 Or (ipoz = 18 And iDruk(15) = 1)) + (ipoz = 15 And iDruk(15) = 1)) - 2, 3))
            ' The >60 alternative measures the gap across 0/360, e.g. s = 359.99, w = 0.005 gives
            ' 3600 × 0.015 = 54. For "planetyTab" this branch is skipped entirely.
            If horoskop <> "planetyTab" And (3600 * Math.Abs(w(ipoz) - s(ipoz)) < Orb And Math.Abs(w(ipoz) - s(ipoz)) < 60 _
            Or 3600 * (360 - Math.Abs(w(ipoz) - s(ipoz))) < Orb And Math.Abs(w(ipoz) - s(ipoz)) > 60) Then
                ' warunek sformułowany tak, aby nie znaleźć mniejszego kąta o 360-x
                ka(ipoz) = 2 ' zmiana w prawo (wsteczny)
            ElseIf s(ipoz) < w(ipoz) And Math.Abs(w(ipoz) - s(ipoz)) < 60 Or s(ipoz) > w(ipoz) And Math.Abs(w(ipoz) - s(ipoz)) > 60 Then
                ka(ipoz) = 1 ' zmiana w lewo (normalny)
            Else : ka(ipoz) = 0 ' bez zmiany
        End If : End If ' end If (ipoz > 2 And ipoz < 13)...
    End Sub

    Sub retrogradPlanetoid(j As Short)
        Dim Orb As Double
        ' The 2-digit orbs for j = 1..6 are 30, 30, 30, 30, 6 and 1; the tests mirror retrograd.
        Orb = Val(Mid("303030300601", 2 * j - 1, 2))
        If horoskop <> "planetyTab" And (3600 * Math.Abs(wpa(j) - pa(j)) < Orb And Math.Abs(wpa(j) - pa(j)) < 60 _
            Or 3600 * (360 - Math.Abs(wpa(j) - pa(j))) < Orb And Math.Abs(wpa(j) - pa(j)) > 60) Then
            kapa(j) = 2 ' zmiana w prawo (wsteczny)
        ElseIf pa(j) < wpa(j) And Math.Abs(wpa(j) - pa(j)) < 60 Or pa(j) > wpa(j) And Math.Abs(wpa(j) - pa(j)) > 60 Then
            kapa(j) = 1 ' zmiana w lewo (normalny)
        Else : kapa(j) = 0 ' bez zmiany
        End If
    End Sub

    ''' <summary>
    ''' Prints a small motion letter beside body i unless that body is hidden, or the chart type, lw
    ''' mode or harmonic setting excludes it.
    ''' </summary>
    Sub retry(i As Short, ByVal graph As System.Drawing.Graphics)
        If Microsoft.VisualBasic.Left(horoskop, 10) = "planetoidy" And nrkol = 1 Then
            ' In the planetoid column, index 1 is skipped when wysCer is set and index 6 when
            ' wysEri is set; every other index is drawn.
            If (i = 1 And wysCer) Or (i = 6 And wysEri) Then Exit Sub
        ElseIf ((i = 6 And Not wysCer) Or (i = 12 And Not wysEri) Or (i = 16 And Not wysCzK) Or (i = 17 And Not wysChi)) _
            OrElse (lw = "%" Or lw = "k" Or (typ > 1 And ((nrkol = 0 And (nieradixA = "Projekt" Or nieradixA = "Kontakt" Or nieradixA = "Wektor chwili")) _
            Or (nrkol = 1 And (nieradixB = "Projekt" Or nieradixB = "Kontakt" Or nieradixB = "Wektor chwili")) _
            Or (nrkol = 2 And (nieradix3 = "Projekt" Or nieradix3 = "Kontakt" Or nieradix3 = "Wektor chwili"))))) _
            OrElse (lw = "h" Or Microsoft.VisualBasic.Left(horoskop, 6) = "harmon" Or Microsoft.VisualBasic.Left(horoskop, 11) = "okresharmon" _
            Or (nieradixA = "Harmoniczna" And (horoskop = "tranzyty" Or lw = "p" Or lw = "3")) _
            Or (nieradixB = "Harmoniczna" And (lw = "p" Or lw = "3")) Or (nieradix3 = "Harmoniczna" And lw = "3")) _
            OrElse (i < 3 Or i > 12 And i < 15 Or i = 16 Or ((i = 15 Or i = 18) And iDruk(15) = 0)) Then
            ' And binds tighter than Or, so the excluded indices are i < 3, 13, 14, 16, and 15 or
            ' 18 when iDruk(15) = 0.
            Exit Sub
        End If
        hName("Arial") : hSize(8)
        If Microsoft.VisualBasic.Left(horoskop, 10) = "planetoidy" And nrkol = 1 Then
            ' Comparisons yield -1 when true, so each listed index moves the column left, e.g. i =
            ' 3 shifts it by -1.2.
            hlocate(wiersz + 2, kolumna + 0.9 * (i = 2) + 1.2 * (i = 3) + 1.1 * (i = 4) + 0.6 * (i = 5))
        Else
            hlocate(wiersz + 2 + 2 * (i = 15) + 0.5 * (i = 18), kolumna - 0.6 + 0.3 * (i = 3 Or i = 4 Or i = 10 Or i = 11) _
                        + (i = 5) + 0.7 * (i = 6 Or i = 9) + 0.8 * (i = 18 Or i = 15))
        End If
        kredka(12)
        ' Codes 1 and 2 print Chr(82) "R" and Chr(83) "S". The column and chart type choose among
        ' kka1, kka2 and kka3.
        If ((nrkol = 0 And typ = 1) Or (nrkol = 1 And typ > 1)) And kka1(i) > 0 And kka1(i) < 3 Then : hprint(Chr(81 + kka1(i)), graph)
        ElseIf nrkol = 0 And typ > 1 And kka2(i) > 0 And kka2(i) < 3 Then : hprint(Chr(81 + kka2(i)), graph)
        ElseIf nrkol = 2 And typ > 1 And kka3(i) > 0 And kka3(i) < 3 Then : hprint(Chr(81 + kka3(i)), graph)
        End If
    End Sub

    Sub rok(ByVal graph As System.Drawing.Graphics)
        Dim s1 As String
        ' Year 0 prints as 1 p.n.e. and -1 as 2 p.n.e.; Str adds a leading space to positive
        ' years.
        If y > 0 Then : s1 = Str(y)
        Else : s1 = Str(Math.Abs(y - 1)) + " p.n.e." : End If
        hprint(s1, graph)
    End Sub

    ''' <summary>
    ''' When cmp is false, popczas is zeroed and no other value changes.
    ''' </summary>
    Sub rownanieCzasu(par As Integer)
        Dim wysokR As Double, wysokM As Double, ekscentr As Double, tgKw As Double
        If cmp Then
            tn = (jd - 2451545) / 36525
            Dim epser As Double = tn / 10
            wysokR = 280.4664567 + 360007.6982779 * epser + 0.03032028 * (epser ^ 2) _
                + (epser ^ 3) / 49931 - (epser ^ 4) / 15299 - (epser ^ 5) / 1988000
            wysokR = wysokR - 360 * Int(wysokR / 360)
            wysokM = 357.5291 + 35999.0503 * tn - 0.0001559 * (tn ^ 2) - 0.00000048 * (tn ^ 3)
            wysokM = wysokM - 360 * Int(wysokM / 360)
            ekscentr = 0.016708617 - 0.000042037 * tn - 0.0000001236 * (tn ^ 2)
            epsylon()
            ' tgKw is tan² of half of eps, with eps used directly without multiplying by q.
            tgKw = Math.Tan(eps / 2) * Math.Tan(eps / 2)
            popczas = tgKw * Math.Sin(2 * wysokR * q) - 2 * ekscentr * Math.Sin(wysokM * q) _
                + 4 * ekscentr * tgKw * Math.Sin(wysokM * q) * Math.Cos(2 * wysokR * q) _
                - (1 / 2) * (tgKw ^ 2) * Math.Sin(4 * wysokR * q) - (5 / 4) * (ekscentr ^ 2) * Math.Sin(2 * wysokM * q)
            ' The series result is divided by q and then by 15, so par 2 and 3 divide it by 24
            ' again to move jd.
            popczas = (popczas / q) / 15
            If par = 1 Then    ' poprawka statyczna dla miast
                ' The correction is scaled by 1.00273790935 before subtracting, and lg is wrapped
                ' into 0..24 before lc is set to 15 × lg.
                lg = lg - popczas * 1.00273790935 : lg = lg - 24 * Int(lg / 24)
                lc = 15 * lg
            ElseIf par = 2 Then    ' poprawka dla momentu obliczeń przy zmianie są w górę
                jd = jd - popczas / 24
            ElseIf par = 3 Then    ' poprawka dla momentu obliczeń przy zmianie są w dół
                jd = jd + popczas / 24
            End If
        Else : popczas = 0 : End If
    End Sub

    ''' <summary>
    ''' Optionally erases a background rectangle under glyph i, then prints it in the Astrolog2 font
    ''' with the colour chosen by barwa2(i).
    ''' </summary>
    Sub rysujPlanety(i As Short, ByVal graph As System.Drawing.Graphics)
        If ((Microsoft.VisualBasic.Left(horoskop, 6) <> "harmon" Or razy <> "t") And wytnij) And gumuj Then
            Dim kol As Single = mx / 7 - 1 - 0.7 * (i = 16) - 0.6 * (i = 17) - 0.5 * (i = 2 And sk >= 180 Or i = 14) - 0.2 * (i = 2 And sk < 180 Or i = 7 Or i = 8 Or i = 13) _
                    - 0.35 * (i = 3 Or i = 4 Or i = 6 Or i = 9 Or i = 10 Or i = 11 Or i = 12 Or i = 15 Or i = 18)
            Dim wier As Single = ny / 5.5 - 0.7 - 0.2 * (i = 7) - 0.1 * (i = 9 Or i = 18)
            ' m1..n2 bound the erased box; n2 is scaled by skalaX/skalaY so the box keeps its
            ' proportions.
            m1 = 7 * kol - 4 ' lewy górny skrajny punkt wycinanego okienka
            m2 = m1 + 18 + 3 * (i = 6 Or i = 12 Or i = 15 Or i = 18) + 5 * (i = 16) + 6 * (i = 17) - 4 * (i = 1)
            n1 = 5.5 * wier - 5.5 - 2 * (i = 15 Or i = 18)
            n2 = n1 + (20 + 3 * (i = 16 Or i = 17) + (i = 6 Or i = 12) + 6 * (i = 15 Or i = 18)) * skalaX / skalaY
            barwa = kolorekTla
            hprostokatpelny(m1, n1, m2, n2, graph) : cien = False ' wycinanie okna, aby poprawic wyglad
        End If
        ' This repeats the wier/kol expressions from the erase block, which must stay identical so
        ' the glyph lands inside the cleared box.
        hlocate(ny / 5.5 - 0.7 - 0.2 * (i = 7) - 0.1 * (i = 9 Or i = 18), mx / 7 - 1 - 0.7 * (i = 16) - 0.6 * (i = 17) - 0.5 * (i = 2 And sk >= 180 Or i = 14) - 0.2 * (i = 2 And sk < 180 Or i = 7 Or i = 8 Or i = 13) _
                    - 0.35 * (i = 3 Or i = 4 Or i = 6 Or i = 9 Or i = 10 Or i = 11 Or i = 12 Or i = 15 Or i = 18)) ' wypisywanie symboli planet na ekranie
        hName("Astrolog2")
        fontStyl = FontStyle.Bold
        barwa2(i)
        ' True is -1, so indices 6, 12 and above 14 get size 12.5 instead of 13.5.
        hSize(13.5 + (i = 6 Or i = 12 Or i > 14))
        ' Index 2 chooses its glyph by whether sk is below 180; indices 19 and 20 switch to the
        ' Astrolog5 font in the atrament colour.
        If i = 0 Then : hprint("L", graph)
        ElseIf i = 2 Then
            If sk < 180 Then : hprint(Chr(34), graph)
            Else : hprint("2", graph) : End If
        ElseIf i < 18 Then : hprint(Chr(32 + i), graph)
        ElseIf i = 18 Then : hprint("3", graph)
        ElseIf i = 19 Then : barwa = atrament : hName("Astrolog5") : hprint("$", graph)
        ElseIf i = 20 Then : barwa = atrament : hName("Astrolog5") : hprint("P", graph)
        End If
        fontStyl = FontStyle.Regular
        kredka(16)
    End Sub

End Module
