' Draws a full-year biodynamic calendar into a Graphics surface as a grid of months against days.
' For each day it takes the longitude that ksiezyc leaves in z(2), optionally reduced by the
' ayanamsa, and maps it to one of twelve signs whose boundaries are in sigmy. The sign's group of
' four picks the symbol and colour. On a day when the group changes, it prints a larger symbol and
' an interpolated hour of change, adjusted to the chosen time reference. It then resets y, m and d
' and hands the same surface to the declination, orbit, phase, eclipse and node routines, and
' finishes with a legend and footer.
Partial Module Proced

    Public Sub biodynamika(ByVal graph As Graphics)

        Dim lpunkt(28), i As Integer, r As Integer
        Dim ip As Boolean
        Dim kom As String, k As Byte
        Dim sigmy(12), sigm As Double
        Dim pkunk(28), ukunk(28) As Double
        Dim sigm0 As Double, utk As Double, pop As Double, prc As String, scm As String
        Dim mies As Integer, dzien As Integer

        tabele = 1
        ' Month labels sit in 4-character slots, so Mid(znaki, 4*i-3, 4) yields month i's numeral;
        ' for example, i=3 gives characters 9–12.
        Dim znaki As String = "  I  II  III IV   V  VI  VIIVIII IX   X  XI  XII"

        lp = 1
        r = 0
        ' The zodiac choice below overwrites ved, so its previous value is kept here and put back
        ' just before the routine ends.
        ip = ved
        y = yp
        m = 1
        d = 1

        g = 0
        f = 0

        ' This picks the time reference used for the change hours: zone tables when tetka is
        ' positive, universal time for "n", or local mean time for "m".
        If Val(tetka) > 0 Then
            zmiana = "n"
            TabeleStref()
        ElseIf tetetka = "n" Then
            sc = "0"
        ElseIf tetetka = "m" Then
            sc = "m"
            'korekta astrologiczna
            rownanieCzasu(0)
            ' The popczas value in force at the start is kept so that later local-time hours can
            ' be shifted by how much it has drifted since then.
            utk = popczas
        End If

        ' prc is the zone in force at the start and is the reference for shifting change hours;
        ' scm carries the zone last looked up into the months without a change of clocks.
        prc = sc : scm = sc

        datajul()
        gdwa()
        uni()
        ' jd0 is the running day counter, and the day loop advances it by one before each
        ' computation.
        jd0 = jd

        ' deklaracje znaków zodiaku

        If zodtyp = "konstelacyjny" Then
            ved = True
            pop = 24.99
            sigmy(1) = 29.08 - pop
            sigmy(2) = 53.46 - pop
            sigmy(3) = 90.43 - pop
            sigmy(4) = 118.25 - pop
            sigmy(5) = 138.18 - pop
            sigmy(6) = 174.15 - pop
            sigmy(7) = 217.8 - pop
            sigmy(8) = 241.14 - pop
            sigmy(9) = 266.6 - pop
            sigmy(10) = 299.71 - pop
            sigmy(11) = 327.88 - pop
            sigmy(12) = 351.57 - pop
        Else
            ' The fixed zodiac uses equal 30° signs with sidereal reduction, while the variable
            ' zodiac uses equal signs without it.
            If zodtyp = "stały" Then
                ved = True
            Else
                ved = False
            End If
            For i = 1 To 12
                sigmy(i) = 30 * (i - 1)
            Next
        End If

        ipoz = 2
        ksiezyc()

        If ved Then
            ayan = "F"
            ayanamsa()
            ' sigm0 starts as the longitude before the first day, so the first day can be compared
            ' against a real previous value.
            sigm0 = z(2) - aya
        Else
            sigm0 = z(2)
        End If

        ' This normalizes the longitude to [0, 360); for example, -5 becomes 355 and 370 becomes
        ' 10.
        sigm0 = sigm0 - 360 * Int(sigm0 / 360)

        ' The loop finds the first boundary above the longitude. sigm0 becomes the distance to
        ' that boundary, and k becomes the sign just below it, with a value under sigmy(1)
        ' counting as sign 12.
        For i = 1 To 12
            If sigm0 < sigmy(i) Then
                sigm0 = sigmy(i) - sigm0
                If i = 1 Then
                    k = 12
                Else
                    k = i - 1
                End If
                Exit For
            End If
        Next

        ' Past the last boundary the body is still in sign 12, and the distance runs on round 360°
        ' to sigmy(1).
        If i = 13 Then
            sigm0 = 360 + sigmy(1) - sigm0
            k = 12
        End If

        ' Signs are grouped by k mod 4, so 1, 5 and 9 share a symbol, and so on. wyraz0 holds the
        ' previous day's symbol for change detection.
        If k = 1 Or k = 5 Or k = 9 Then
            wyraz0 = "^"
        ElseIf k = 2 Or k = 6 Or k = 10 Then
            wyraz0 = "_"
        ElseIf k = 3 Or k = 7 Or k = 11 Then
            wyraz0 = "\"
        ElseIf k = 4 Or k = 8 Or k = 12 Then
            wyraz0 = "]"
        End If


        hName("Arial")
        hSize(12)

        ' CShort(True) is -1, so a term "- n*CShort(cond)" adds n when cond holds; this trick is
        ' used for offsets throughout the routine.
        hlocate(0, 25 + CShort(zodtyp = "zmienny") + 4 * CShort(zodtyp = "konstelacyjny") - 42 * CShort(orient And Not drukuj))

        poziomLogo = 0.5 * CShort(Not lupka) - 0.25 * CShort(lupka)
        wstawLogo(graph)

        hprint("Kalendarz  biodynamiczny", graph)
        hprint(Trim(y.ToString), graph)
        If zodtyp = "zmienny" Then
            hprint("- zodiak zmienny", graph)
        ElseIf zodtyp = "stały" Then
            hprint("- zodiak stały", graph)
        Else
            hprint("- zodiak konstel.", graph)
        End If

        hSize(9)
        hlocate(0.5, 1)
        hprint(mt, graph)
        hlocate(0.5, 80 - 86 * CShort(orient And Not drukuj))

        If tetetka = "m" Or sc = "m" Then
            hprint("czas miejscowy", graph)
        ElseIf Val(tetka) > 0 Then
            hprint("czas urzędowy", graph)
        ElseIf tetetka = "n" Or Val(tetka) = 0 Or sc = "0" Then
            hprint("czas uniwersalny", graph)
        ElseIf (Val(sc) > 0 And Int(Val(sc)) = Val(sc)) Or (Val(sc) = 0) Then
            hprint("czas " & Trim(Mid(cz, CByte(15 * Val(sc) + 1), 15)), graph)
        Else
            hprint("strefa czasowa " & sc, graph)
        End If

        ' On screen in landscape, the year is drawn as two halves side by side. bmtx and bmty are
        ' kept alongside every transform change.
        If orient And Not drukuj Then
            graph.TranslateTransform(-15 * skalaX, 0)
            bmtx = CInt(-15 * skalaX) : bmty = 0 : trans = True
        End If

        ' The loop upper bound is 1 - CShort(cond), so it makes 2 passes when split and 1
        ' otherwise. Pass 2 draws the headers and lines for the second half.
        For k = 1 To 1 - CShort(orient And Not drukuj)

            hSize(10)
            For i = 1 To 9
                hlocate(3.85 - 78.54545454545455 * CShort(k = 2), 1 + 2.86 * i)
                hprint(Str(i), graph)
            Next
            For i = 10 To 31
                hlocate(3.85 - 78.54545454545455 * CShort(k = 2), 0.3 + 2.863 * i)
                hprint(Str(i), graph)
            Next

            hSize(9)
            For i = 1 - 6 * CShort(k = 2) To 12 + 6 * CShort(orient And Not drukuj And k = 1)
                hlocate(13.05 * i, 0.8 - 0.2 * CShort(i = 2) + 0.2 * CShort(i = 5 Or i = 7 Or i = 10 Or i = 12))
                hprint(Mid(znaki, 4 * i - 3, 4), graph)
            Next

            '       linie
            hline(0, 14 - (432 - 0.5 * CShort(lupka)) * CShort(k = 2), 640, 14 - (432 - 0.5 * CShort(lupka)) * CShort(k = 2), graph)
            hline(0, 32 - (432 - 0.5 * CShort(lupka)) * CShort(k = 2), 640, 32 - (432 - 0.5 * CShort(lupka)) * CShort(k = 2), graph)
            For i = 0 To 32 + CShort(orient And Not drukuj)
                hline(20 * i, 14 - 432 * CShort(k = 2), 20 * i, 896 + 432 * CShort(orient And Not drukuj And k = 1), graph)
            Next
            For i = 1 - 18 * CShort(k = 2) To 36 + 18 * CShort(orient And Not drukuj And k = 1)
                ' Thin rules fall every 24 units except every third one, because rules at
                ' multiples of 72 are drawn as the heavier month separators below.
                If Int(i / 3) <> i / 3 Then hline(20, 32 + 24 * i, 640 + 2 * CShort(orient And Not drukuj), 32 + 24 * i, graph)
            Next
            For i = 1 - 6 * CShort(k = 2) To 12 + 6 * CShort(orient And Not drukuj And k = 1)
                hline(0, 32 + 72 * i, 640 + 2 * CShort(orient And Not drukuj), 32 + 72 * i, graph)
            Next

            If orient And Not drukuj And k = 1 Then
                graph.TranslateTransform(638 * skalaX, -432 * skalaY)
                bmtx = CInt(623 * skalaX) : bmty = CInt(-432 * skalaY)
            ElseIf k = 2 Then
                graph.ResetTransform()
                graph.TranslateTransform(-10 * skalaX, 0)
                bmtx = CInt(-15 * skalaX) : bmty = 0
            End If

        Next
        ' k is reused from here on as the sign index, and later as a flag for the eclipse
        ' half-switch.
        k = 0
        hSize(7)
        For mies = 1 To 12

            verdat()
            ' In split layout, months from July onward are drawn in the second half.
            If mies = 7 And orient And Not drukuj Then
                graph.TranslateTransform(638 * skalaX, -432 * skalaY)
                bmtx = CInt(623 * skalaX) : bmty = CInt(-432 * skalaY) : trans = True
            End If
            For dzien = 1 To wd
                ' Each day moves jd forward by one, and v and Tn are then derived from the new jd.
                jd = jd0 + 1
                jd0 = jd
                v = jd - 2451545
                Tn = v / 36525

                'zmiana położenia Słońca

                ipoz = 2
                ksiezyc()

                If ved Then
                    ayanamsa()
                    ssol = z(2) - aya
                Else
                    ssol = z(2)
                End If
                ssol = ssol - 360 * Int(ssol / 360)

                If ssol >= sigmy(3) And ssol < sigmy(4) Then
                    If r = 0 Then
                        pkunk(lp) = jd
                        lpunkt(lp) = 0
                        r = 1
                    Else
                        ukunk(lp) = jd
                    End If
                ElseIf ssol >= sigmy(9) And ssol < sigmy(10) Then
                    If r = 0 Then
                        pkunk(lp) = jd
                        lpunkt(lp) = 1
                        r = 1
                    Else
                        ukunk(lp) = jd
                    End If
                Else
                    If r = 1 Then
                        r = 0 : lp = lp + 1
                    End If
                End If

                ' ssol becomes the degrees already travelled into the current sign. sigm becomes
                ' the degrees left to its end, and is carried as tomorrow's sigm0.
                For i = 1 To 12
                    If ssol < sigmy(i) Then
                        sigm = sigmy(i) - ssol
                        If i = 1 Then
                            ssol = 360 - sigmy(12) + ssol
                            k = 12
                        Else
                            ssol = ssol - sigmy(i - 1)
                            k = i - 1
                        End If
                        Exit For
                    End If
                Next

                ' Beyond sigmy(12) the sign is 12, and the remaining distance wraps past 360 to
                ' sigmy(1).
                If i = 13 Then
                    sigm = 360 + sigmy(1) - ssol
                    ssol = ssol - sigmy(12)
                    k = 12
                End If

                If k = 1 Or k = 5 Or k = 9 Then
                    kredka(13)
                    kom = "^"
                ElseIf k = 2 Or k = 6 Or k = 10 Then
                    kredka(14)
                    kom = "_"
                ElseIf k = 3 Or k = 7 Or k = 11 Then
                    kredka(11)
                    kom = "\"
                ElseIf k = 4 Or k = 8 Or k = 12 Then
                    barwa = Color.LimeGreen
                    kom = "]"
                End If

                ' A change of symbol since the previous day is drawn larger and slightly shifted,
                ' and it alone gets an hour printed.
                If kom = wyraz0 Then
                    hlocate(7.6 + 13.091 * (mies - 1), 1.1 + 2.852 * dzien + 0.1 * CShort(kom = "^") - 0.1 * CShort(kom = "]"))
                Else
                    hlocate(7.4 + 13.091 * (mies - 1), 1.7 + 2.852 * dzien)
                End If

                hSize(12 + 5 * CShort(kom <> wyraz0))
                hName("Astrolog1")
                hprint(kom, graph)
                hName("Arial")
                hSize(7)

                If kom <> wyraz0 Then
                    ' Linear interpolation gives the crossing hour. If yesterday's distance to the
                    ' boundary was 10° and today the body is 3° into the new sign, 24*10/13 ≈
                    ' 18.46 h.
                    sigm0 = 24 * sigm0 / (sigm0 + ssol)
                    hlocate(9 + 13.09 * (mies - 1), 1.5 + 2.852 * dzien)
                    ' In the clock-change months, the zone is looked up for this day and
                    ' remembered in scm; other months reuse the last zone found.
                    If Val(tetka) > 0 Then
                        If m = mtab1 Or m = mtab2 Then
                            zmiana = "h"
                            d = dzien
                            SprawdzStrefe(1)
                            scm = sc
                        Else
                            sc = scm
                        End If
                    ElseIf tetetka = "m" Then
                        sc = "m"
                        rownanieCzasu(0)
                    ElseIf tetetka = "n" Or Val(tetka) = 0 Then
                        sc = "0"
                    End If

                    If sc <> "m" Then
                        ' The hour is shifted by the difference between the current zone and the
                        ' starting zone, then rounded to the nearest whole hour; for example,
                        ' 18.46 with no shift gives Int(18.96) = 18.
                        sigm0 = Int(sigm0 + Val(sc) - Val(prc) + 1 / 2)
                    Else
                        sigm0 = Int(sigm0 + popczas - utk + 1 / 2)
                    End If

                    If sigm0 >= 0 And sigm0 <= 24 Then
                        ' ng holds 2-character hour labels, and hour h is read from position 2h+1.
                        hprint(Mid(ng, CByte(2 * sigm0 + 1), 2), graph)
                    ElseIf sigm0 > 24 Then
                        sigm0 = sigm0 - 24
                        If dzien < wd Then
                            hlocate(9 + 13.09 * (mies - 1), 1.5 + 2.852 * (dzien + 1))
                            hprint(Mid(ng, CByte(2 * sigm0 + 1), 2), graph)
                        ElseIf mies < 12 Then
                            hlocate(9 + 13.09 * mies, 1.5 + 2.852)
                            hprint(Mid(ng, CByte(2 * sigm0 + 1), 2), graph)
                        End If
                    ElseIf sigm0 < 0 Then
                        ' Negative hours belong to the previous day. On day 1, m is stepped back
                        ' so that verdat supplies the previous month's length, then restored.
                        sigm0 = sigm0 + 24
                        If dzien > 1 Then
                            hlocate(9 + 13.09 * (mies - 1), 1.5 + 2.852 * (dzien - 1))
                            hprint(Mid(ng, CByte(2 * sigm0 + 1), 2), graph)
                        ElseIf mies > 1 Then
                            m = m - 1
                            verdat()
                            hlocate(9 + 13.09 * (mies - 2), 1.5 + 2.852 * wd)
                            hprint(Mid(ng, CByte(2 * sigm0 + 1), 2), graph)
                            m = m + 1
                            verdat()
                        End If
                    End If

                End If

                ' Today's symbol and remaining distance become the reference values for tomorrow.
                wyraz0 = kom : sigm0 = sigm

            Next
            m = m + 1
        Next

        If orient And Not drukuj Then
            graph.ResetTransform()
            graph.TranslateTransform(-10 * skalaX, 0)
            bmtx = CInt(-15 * skalaX) : bmty = 0 : k = 0 : trans = True
        End If

        jd3 = jd ' wyznaczanie wysokości nazwy miesiąca w funkcji DeklinacjaKsiezyca
        ' Each overlay routine reads the date from y, m and d, so these are reset to 1 January of
        ' yp before every call.
        y = yp : m = 1 : d = 1
        DeklinacjaKsiezyca(graph)

        If orient And Not drukuj Then
            graph.ResetTransform()
            graph.TranslateTransform(-10 * skalaX, 0)
            bmtx = CInt(-15 * skalaX) : bmty = 0 : trans = True
        End If

        y = yp : m = 1
        ObliczOrbite(graph)

        If orient And Not drukuj Then
            graph.ResetTransform()
            graph.TranslateTransform(-10 * skalaX, 0)
            bmtx = CInt(-15 * skalaX) : bmty = 0 : trans = True
        End If

        y = yp : m = 1 : d = 1
        kredka(14)
        fazy("fazybiodynam", graph)

        If orient And Not drukuj Then
            graph.ResetTransform()
            graph.TranslateTransform(-10 * skalaX, 0)
            bmtx = CInt(-15 * skalaX) : bmty = 0 : trans = True
        End If

        y = yp : m = 1 : d = 1

        ' These settings select what zacma computes; lp is zeroed here and used as the count of
        ' results in pazac.
        lw = "f" : aw = "6" : bw = "anelek" : lp = 0
        k = 0
        zacma("zacmakont", graph)

        kredka(12)

        For i = 1 To lp

            ' Each eclipse time is converted to a calendar date, and datakal sets m, d and the
            ' hour g used for placement.
            jd = pazac(i)
            If unic <> 0 Then dete()
            datakal(5)
            ' The drawing moves to the second half once, on the first eclipse after June.
            If orient And Not drukuj And m > 6 And k = 0 Then
                graph.TranslateTransform(638 * skalaX, -432 * skalaY)
                bmtx = CInt(623 * skalaX) : bmty = CInt(-432 * skalaY) : k = 1 : trans = True
            ElseIf orient And Not drukuj And m = 6 And k = 1 Then
                graph.TranslateTransform(-638 * skalaX, 432 * skalaY)
                bmtx = CInt(-15 * skalaX) : bmty = 0 : k = 1 : trans = True
            End If
            hlocate(15.9 + 13.091 * (m - 1), 1.5 + 2.854 * d)
            hName("Astrolog1") : hSize(8)
            hprint("W", graph)
            hName("Arial") : hSize(7)
            hlocate(17.8 + 13.09 * (m - 1), 1.5 + 2.854 * d)
            hprint(Mid(ng, 2 * g + 1, 2), graph)

        Next

        If orient And Not drukuj And lp > 0 Then
            graph.ResetTransform()
            graph.TranslateTransform(-10 * skalaX, 0)
            bmtx = CInt(-15 * skalaX) : bmty = 0 : k = 0 : trans = True
        End If

        y = yp : m = 1 : d = 1
        kredka(12)
        BiodynamWezel(graph)

        ' From here on, legend entries are positioned relative to the current wiersz and kolumna
        ' rather than fixed coordinates.
        hlocate(164.5, 0.5 + 90 * CShort(orient And Not drukuj))
        hName("Astrolog1")
        kredka(13)
        hprint("^", graph)
        hName("Arial") : kredka(16)
        hlocate(wiersz, kolumna - 0.3)
        hprint("owoc", graph)
        hlocate(wiersz, kolumna + 0.3)
        hName("Astrolog1")
        kredka(14)
        hprint("_", graph)
        kredka(16)
        hName("Arial")
        hlocate(wiersz, kolumna - 0.3)
        hprint("korzeń", graph)
        hlocate(wiersz, kolumna + 0.3)
        hName("Astrolog1")
        kredka(11)
        hprint("\", graph)
        kredka(16)
        hName("Arial")
        hlocate(wiersz, kolumna - 0.3)
        hprint("kwiat", graph)
        hlocate(wiersz, kolumna + 0.3)
        hName("Astrolog1")
        barwa = Color.LimeGreen
        hprint("]", graph)
        kredka(16)
        hName("Arial")
        hlocate(wiersz, kolumna - 0.3)
        hprint("liść ", graph)
        hlocate(wiersz, kolumna + 0.3)
        kredka(14)
        hName("Astrolog1")
        hprint("c", graph)
        hlocate(wiersz, kolumna - 0.5)
        hprint("b", graph)
        hlocate(wiersz, kolumna)
        kredka(16)
        hName("Arial")
        hlocate(wiersz, kolumna - 0.3)
        hprint("max i min deklinacja", graph)
        hlocate(wiersz, kolumna + 0.3)
        hName("Astrolog1")
        barwa = Color.LimeGreen
        hprint("`", graph)
        kredka(16)
        hName("Arial")
        hlocate(wiersz, kolumna - 0.3)
        hprint("czas sadzenia ", graph)
        hlocate(wiersz, kolumna + 0.3)
        kredka(12)
        hprint("Pg", graph)
        kredka(16)
        hlocate(wiersz, kolumna - 0.3)
        hprint("perygeum", graph)
        hlocate(wiersz, kolumna + 0.3)
        hName("Astrolog1")
        kredka(14)
        hprint("X", graph)
        kredka(16)
        hName("Arial")
        hlocate(wiersz, kolumna - 0.3)
        hprint("nów", graph)
        hlocate(wiersz, kolumna + 0.3)
        hName("Astrolog1")
        kredka(14)
        hprint("Y", graph)
        hlocate(wiersz, kolumna - 0.5)
        hprint("Z", graph)
        kredka(16)
        hName("Arial")
        hlocate(wiersz, kolumna - 0.3)
        hprint("I i III kwadra", graph)
        hlocate(wiersz, kolumna + 0.3)
        hName("Astrolog1")
        kredka(14)
        hprint("[", graph)
        hName("Arial")
        kredka(16)
        hlocate(wiersz, kolumna - 0.3)
        hprint("pełnia", graph)
        hlocate(wiersz, kolumna + 0.3)
        hName("Astrolog1")
        kredka(12)
        hprint("W", graph)
        kredka(16)
        hName("Arial")
        hlocate(wiersz, kolumna - 0.3)
        hprint("zaćmienie", graph)
        hlocate(wiersz, kolumna + 0.3)
        hName("Astrolog1")
        kredka(12)
        hprint("/", graph)
        kredka(16)
        hName("Arial")
        hlocate(wiersz, kolumna - 0.3)
        hprint("węzeł", graph)

        'linia w dole strony
        barwa = Color.Gray
        ' A gray rule is drawn at the page bottom, shifted by 630 units in split layout.
        hline(0 + 630 * CShort(orient And Not drukuj), 914, 642 + 630 * CShort(orient And Not drukuj), 914, graph)
        barwa = atrament
        hSize(6.5)
        hlocate(167.5, 1 + 90 * CShort(orient And Not drukuj))
        hprint(copy, graph)

        ' This restores the sidereal flag saved at the start.
        ved = ip

        ' The transform and its offsets are cleared so that later drawing starts unshifted.
        If orient And Not drukuj Then
            graph.ResetTransform()
            bmtx = 0 : bmty = 0 : trans = False
        End If

    End Sub
End Module
