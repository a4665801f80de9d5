Imports System.Drawing.Graphics

Partial Module Proced

    ''' <summary>
    ''' Finds solar (aw = "7") or lunar (aw = "6") eclipses lunation by lunation. With lw = "f" or a
    ''' horoskop starting "kalendarz", it prints a 20-year table, or with bw = "anelek" it stores
    ''' dates in pazac. Otherwise it looks for the eclipse nearest the starting date and records it
    ''' in yk, mk, dk, gk, fk and lzac.
    ''' </summary>
    Public Sub zacma(parametr As String, ByVal graph As System.Drawing.Graphics)
        '*********************************************************
        'Obliczanie zaćmień
        '*********************************************************
        Dim a, b As Single
        Dim c, ecc, e, gam, argf, h, i, j, k, l, n, p, r, s, sz, t, tc, u, v, w, z, z2, z3 As Double
        Dim x, y2 As String

        y2 = ""
        x = ""
        If lw = "f" Then sc = "0"    'zerowanie przesunięć dla roku floatującego

        If (lw = "f" Or Left(horoskop, 9) = "kalendarz") And zw <> "4" And zw <> "5" And bw <> "anelek" Then     'parametr=tabela
            'drukuje znak początku tabeli - strzałkę
            unic = uniw
            ezac = 2
            lp = 1
            yp = y
            ' Adding 19 to yp gives a 20-year table, for example 2024 to 2043 inclusive.
            yk = y + 19
            m = 1
            hSize(12)
            hName("Arial")
            hlocate(1, 27 + 4 * CShort(y < 0) - 38 * CShort((orient And Not drukuj)))
            hprint("Zaćmienia", graph)
            If aw = "6" Then
                hprint("Księżyca", graph)
            Else
                hprint("Słońca", graph)
            End If
            hprint("w latach", graph)
            hlocate(wiersz, kolumna - 1)
            rok(graph)
            hlocate(wiersz - 0.3, kolumna)
            hprint("-", graph)
            y = yk
            hlocate(wiersz + 0.3, kolumna - 1) : rok(graph)
            y = yp
            hlocate(wiersz + 3.5, 40 + 8 * CShort(aw = "7") - 39 * CShort((orient And Not drukuj)))
            ow = wiersz
            hSize(9)
            strefka(24, graph)
            If aw = "7" Then
                hlocate(ow, os) : hprint("dla linii centralnej", graph)
            End If
            hprint("", graph)
            hline(50, 39, 590, 39, graph)  'pozioma kreska
            hline(50, 59, 590, 59, graph)  'pozioma kreska
            hline(50, 39, 50, 66, graph)  'pionowe kreski
            hline(83, 39, 83, 66, graph)  'pionowe kreski
            hline(238, 39, 238, 66, graph)  'pionowe kreski
            hline(296, 39, 296, 66, graph)  'pionowe kreski
            hline(394, 39, 394, 66, graph)  'pionowe kreski
            hline(492, 39, 492, 66, graph)  'pionowe kreski
            hline(590, 39, 590, 66, graph)  'pionowe kreski
            hlocate(8.5, 10) : hprint("lp", graph)
            hlocate(8.5, 18) : hprint("data zaćmienia", graph)
            If aw = "6" Then
                hlocate(8.5, 35) : hprint("maximum", graph)
                hlocate(8.5, 45.5) : hprint("półcieniowe", graph)
                hlocate(8.5, 60) : hprint("częściowe", graph)
            Else
                hlocate(8.5, 37.5) : hprint("czas", graph)
                hlocate(8.5, 46.5) : hprint("częściowe", graph)
                hlocate(8.5, 59.7) : hprint("obrączkowe", graph)
            End If
            hlocate(8.5, 74.8) : hprint("całkowite", graph)
            hlocate(12, 2) : ow = 12
        ElseIf (lw = "f" Or Left(horoskop, 9) = "kalendarz") And bw = "anelek" Then
            lzac = 0   'zaznaczenie, że wyszukany końcowy stan nie jest zaćmieniem
            yp = y : yk = y
        Else
            lzac = 0   'zaznaczenie, że wyszukany końcowy stan nie jest zaćmieniem
            aw = "6"
            yp = y
            ' mp keeps the starting month so the solar pass can restart from it.
            mp = m   'nie zmienia horoskopu stałego
        End If
        a = (y - 2000 + (m - 0.5) / 12) * 12.3685
        If aw = "6" Then
            ' CShort(True) is -1, so each true year test moves the start one lunation earlier, and
            ' the full-moon search starts one more lunation back. Example y = 2024, m = 3: a =
            ' 24.2083 * 12.3685 ≈ 299.42, giving 298.5 for full moon and 299 for new moon.
            a = a - 1 + CShort(y > 5503)      'zaokrąglenie roku do początku pełni
            a = Int(a) + 0.5
        Else
            ' Each true test here subtracts one more lunation.
            a = a + CShort(y > 3145) + CShort(y > 7734)     'zaokrąglenie roku do początku nowiu, drugie poprawienie dla cesarstwa chińskiego
            a = Int(a)
        End If
        b = a
1:      If aw = "6" Then                    'wyszukanie właściwego oznaczenia skróconej daty
            a = Int(a) + 0.5
        Else
            a = Int(a)
        End If
        ' p is a counted in units of 1236.85 lunations, that is 100 years at the 12.3685 per year
        ' used above.
        p = a / 1236.85
        'Obliczenie JD
        jde = 2451550.09765 + 29.530588853 * a + 0.0001337 * p ^ 2 - 0.00000015 * p ^ 3 + 0.00000000073 * p ^ 4

        argf = 160.7108 + 390.67050274 * a - 0.0016341 * p ^ 2 - 0.00000227 * p ^ 3 + 0.000000011 * p ^ 4
        ' Int floors, so negative angles also land in 0 to 360.
        argf = argf - 360 * Int(argf / 360)
        ' A lunation whose sine of this angle exceeds 0.36 is skipped without further work.
        If Math.Sin(argf * q) > 0.36 Then GoTo 2    'sprawdzenie, czy nie było zaćmienia parę dni temu - wstęp. do szukania
        j = 2.5534 + 29.10535669 * a - 0.0000218 * p ^ 2 - 0.00000011 * p ^ 3     'anomalia Słońca
        j = j - 360 * Int(j / 360)
        k = 201.5643 + 385.81693528 * a + 0.0107438 * p ^ 2 + 0.00001239 * p ^ 3 - 0.000000058 * p ^ 4   'anomalia Księżyca
        k = k - 360 * Int(k / 360)
        l = 124.7746 - 1.5637558 * a + 0.0020691 * p ^ 2 + 0.00000215 * p ^ 3
        l = l - 360 * Int(l / 360)
        h = argf - 0.02665 * Math.Sin(l * q)
        h = h - 360 * Int(h / 360)
        c = 299.77 + 0.107408 * a - 0.009173 * p ^ 2
        c = c - 360 * Int(c / 360)
        ecc = 1 - 0.002516 * p - 0.0000074 * p ^ 2

        If aw = "7" Then
            n = -0.4075 * Math.Sin(q * k) + 0.1721 * ecc * Math.Sin(q * j)


        ElseIf aw = "6" Then
            n = -0.4065 * Math.Sin(q * k) + 0.1727 * ecc * Math.Sin(q * j)
            n = -0.4065 * Math.Sin(q * k) + 0.1727 * ecc * Math.Sin(q * j)

        End If

        n = n + 0.0161 * Math.Sin(2.0 * q * k) - 0.0097 * Math.Sin(2.0 * q * h) + 0.0073 * ecc * Math.Sin(q * (k - j)) - 0.005 * ecc * Math.Sin(q * (k + j)) - 0.0023 * Math.Sin(q * (k - 2.0 * h)) + 0.0021 * ecc * Math.Sin(2.0 * q * j) + 0.0012 * Math.Sin(q * (k + 2.0 * h)) + 0.0006 * ecc * Math.Sin(q * (2.0 * k + j)) - 0.0004 * Math.Sin(3.0 * q * k) - 0.0003 * ecc * Math.Sin(q * (j + 2.0 * h)) + 0.0003 * Math.Sin(q * c) - 0.0002 * ecc * Math.Sin(q * (j - 2.0 * h)) - 0.0002 * ecc * Math.Sin(q * (2.0 * k - j)) - 0.0002 * Math.Sin(q * l)
        jde = jde + n

        z = 0.207 * ecc * Math.Sin(q * j) + 0.0024 * ecc * Math.Sin(2.0 * q * j) - 0.0392 * Math.Sin(q * k) + 0.0116 * Math.Sin(2.0 * q * k) - 0.0073 * ecc * Math.Sin(q * (k + j)) + 0.0067 * ecc * Math.Sin(q * (k - j)) + 0.0118 * Math.Sin(2.0 * q * h)
        z2 = 5.2207 - 0.0048 * ecc * Math.Cos(q * j) + 0.002 * ecc * Math.Cos(2.0 * q * j) - 0.3299 * Math.Cos(q * k) - 0.006 * ecc * Math.Cos(q * (k + j)) + 0.0041 * ecc * Math.Cos(q * (k - j))
        w = Math.Abs(Math.Cos(q * h))
        gam = (z * Math.Cos(q * h) + z2 * Math.Sin(q * h)) * (1 - 0.0048 * w)
        v = 0.0059 + 0.0046 * ecc * Math.Cos(q * j) - 0.0182 * Math.Cos(q * k) + 0.0004 * Math.Cos(2.0 * q * k) - 0.0005 * Math.Cos(q * (j + k))

        If aw = "7" Then              'centralne
            lk = 0
            ls = 0
            If Math.Abs(gam) >= 1.5433 + v Then GoTo 2
            If Math.Abs(gam) < 0.9972 Then       'całkowite
                ls = 1
                lk = 1
            ElseIf Math.Abs(gam) >= 0.9972 And Math.Abs(gam) < 0.9972 + Math.Abs(v) Then   'obrączkowe
                ls = 0
                lk = 1
            ElseIf Math.Abs(gam) >= 0.9972 + Math.Abs(v) And Math.Abs(gam) < 1.5433 + v Then    'częściowe
            End If
            If ls = 1 Then
                x = "   centralne   "
            Else
                x = "niecentralne  "
            End If
            y2 = "- - - - - - - - - -"
            ' h is reused here; the angle it held is no longer needed.
            h = (1.5433 + v - Math.Abs(gam)) / (0.5461 + 2 * v)   'wstępne sprawdzenie wartości cos(lamda)
            If h < 0 Then GoTo 2 '   Obliczanie nie dla tego przypadku
            If lk = 1 Then                                    'podział na całkowite i obrączkowe
                If v < 0 Then
                    lk = 3
                ElseIf v > 0.0047 Then                          'zaćmienie obrączkowe - ponieważ Ym < v
                    lk = 2
                Else
                    If Math.Abs(gam) < 1 Then
                        w = 0.00464 * Math.Sqrt(1 - gam * gam)
                        If v < w Then
                            lk = 3                           'zaćmienie całkowite
                        Else
                            lk = 2                           'zaćmienie obrączkowe
                        End If
                    End If
                End If
            End If
            ' Final lk for a solar eclipse is 0 for partial, 1 for annular and 2 for total, and it
            ' picks the column the type text is printed in further down. The interim values 2 and
            ' 3 exist only for this shift down by one.
            If lk > 1 Then lk = lk - 1

        Else          'lokalne
            r = ((1.5573 + v - Math.Abs(gam)) / (0.545)) 'szerokość pasa półcienia cała
            sz = (1.0128 - v - Math.Abs(gam)) / (0.545)    'szerokość pasa zaćmienia
            If r < 0 Then
                GoTo 2        'Obliczanie nie dla tego przypadku
            End If

            'OBLICZANIE CZASU ZAĆMIENIA

            If lw = "f" And aw <> "4" And aw <> "5" And horoskop <> "aspekty" And horoskop <> "ingresy" Then
                z3 = 1.0128 - v
                t = 0.4678 - v
                e = 0.5458 + 0.04 * Math.Cos(q * k)         'funkcja l
                i = 1.5573 + v

                'czasy w minutach
                lk = 0
                ' u, s and tc are half-durations in minutes of the penumbral, partial and total
                ' phases, rounded to the nearest minute. Each deeper phase overwrites lk, so lk
                ' ends at 1, 2 or 3 for the deepest phase present, and these three lines must keep
                ' this order.
                If Math.Abs(i) > Math.Abs(gam) Then u = 60 * Math.Sqrt(i * i - gam * gam) / e : u = Int(u + 0.5) : lk = 1
                If Math.Abs(z3) > Math.Abs(gam) Then s = 60 * Math.Sqrt(z3 * z3 - gam * gam) / e : s = Int(s + 0.5) : lk = 2
                If Math.Abs(t) > Math.Abs(gam) Then tc = 60 * Math.Sqrt(t * t - gam * gam) / e : tc = Int(tc + 0.5) : lk = 3
            End If
        End If

        ' In table mode, eclipses found while y is still before the first table year are passed
        ' over, not printed.
        If (lw = "f" Or Left(horoskop, 9) = "kalendarz") And zw <> "4" And zw <> "5" And y < yp Then GoTo 2   'wyszukanie właściwej daty przed tabele

        If (lw = "f" Or Left(horoskop, 9) = "kalendarz") And bw = "anelek" Then         'zapamiętanie w pazac dat zaćmień
            ' The half-day margins keep eclipses falling on the first or last day of the range.
            ' The first eclipse beyond the range ends the whole sub.
            If jde < jdpam - 0.5 Then GoTo 2
            If jde > jd3 + 0.5 Then Exit Sub
            lp = lp + 1 : pazac(lp) = jde      'dopisanie daty do tabeli
            GoTo 2
        End If
        jd = jde : If unic = 1 Then dete()  'obliczenie zodiaku Słońca i ketu zaćmienia
        datakal(5)     'obliczanie daty juliańskiej i podstawienie g,f
        If Not (lw = "f" Or Left(horoskop, 9) = "kalendarz") Or ((lw = "f" Or Left(horoskop, 9) = "kalendarz") And (zw = "4" Or zw = "5" Or zw = "12")) Then
            gp = g : fp = f : If liczSekundy = True Then skdp = skd Else skd = 0
            ' In the nearest-eclipse mode the lunar search runs first. Whatever it finds, control
            ' jumps back to label 1 for the solar search, and the solar result exits the sub.
            If aw = "6" Then     'retrakcja do dobowej momentu "opozycji"
                If Math.Abs(jdd - jde) < 1 Then      'warunek domyślnie 1 dzień odnosi się do Księżyca, a nie Słońca
                    yk = y : mk = m : dk = d : gk = g : fk = f : If liczSekundy = True Then skdk = skd Else skdk = 0    'zapamiętanie początku zaćmienia Słońca
                    ' lzac ends as 0 when nothing lies within a day of jdd. A lunar eclipse gives
                    ' 1, or 3 within half a day. A solar one gives 2, or 4 within half a day, and
                    ' replaces a lunar hit.
                    lzac = 1
                    If Math.Abs(jdd - jde) <= 0.5 Then lzac = lzac + 2
                End If
                ' y and m go back to the starting year and month so the solar search covers the
                ' same lunations as the lunar one.
                aw = "7" : y = yp : m = mp
                a = (y - 2000 + (m - 0.5) / 12) * 12.3685
                a = a + CShort(y > 3145) + CShort(y > 7734)     'zaokrąglenie roku do początku nowiu, drugie poprawienie dla cesarstwa chińskiego
                a = Int(a)
                b = a
                GoTo 1
            ElseIf aw = "7" Then
                If Math.Abs(jdd - jde) < 1 Then
                    yk = y : mk = m : dk = d : gk = g : fk = f : If liczSekundy = True Then skdk = skd Else skdk = 0      'zapamiętanie końca zaćmienia lokalnego
                    lzac = 2
                    If Math.Abs(jdd - jde) <= 0.5 Then lzac = lzac + 2       'zaznaczenie, że wyszukany końcowy stan jest zaćmieniem
                End If
                aw = zw
                Exit Sub
            End If
        End If
        ' CShort(lp < 10) is -1 for one-digit numbers, moving them one column right so they line
        ' up with two-digit ones.
        hlocate(ow, 9.5 - CShort(lp < 10)) : hprint(Trim(Str(lp)), graph)
        ' Month names sit in 11-character slots of miesiac, so m = 3 reads from position 23. nd
        ' gives two characters per day.
        hlocate(ow, 16 - 0.5 * CShort(d < 10) + 2.5 * CShort(y <= 0)) : hprint(Mid(nd, 2 * d + 1, 2) + "  " + Trim(Mid(miesiac, 11 * m - 10, 11)) + "  ", graph)
        ' The maximum, in minutes of the day, is what oblczas prints and the phases are timed from.
        z1 = 60 * g + f + skd / 60 : n = z1
        rok(graph) : hlocate(ow, 37) : oblczas(graph)
        gp = g : fp = f : If liczSekundy = True Then skdp = skd Else skdp = 0    'zapamiętanie początku zaćmienia
        If aw = "6" Then     'druk początku, końca zaćmienia po przecinku + obrączkowe
            If lk > 0 Then
                z1 = n - u : ls = 0 : hlocate(ow, 45) : oblczas(graph)
                z1 = n + u : ls = 2 : hlocate(ow, 50) : hprint("-", graph) : hlocate(ow, 51) : oblczas(graph)
            End If
            If lk > 1 Then
                z1 = n - s : ls = 0 : hlocate(ow, 59) : oblczas(graph)
                z1 = n + s : ls = 2 : hlocate(ow, 64) : hprint("-", graph) : hlocate(ow, 65) : oblczas(graph)
            End If
            If lk > 2 Then
                z1 = n - tc : ls = 0 : hlocate(ow, 73) : oblczas(graph)
                z1 = n + tc : ls = 2 : hlocate(ow, 78) : hprint("-", graph) : hlocate(ow, 79) : oblczas(graph)
            End If
        Else
            If lk = 0 Then
                hlocate(ow, 45.5) : hprint(x, graph)
                hlocate(ow, 59.5) : hprint(y2, graph)
                hlocate(ow, 73.5) : hprint(y2, graph)
            ElseIf lk = 1 Then
                hlocate(ow, 45.5) : hprint(y2, graph)
                hlocate(ow, 59.5) : hprint(x, graph)
                hlocate(ow, 73.5) : hprint(y2, graph)
            ElseIf lk = 2 Then
                hlocate(ow, 45.5) : hprint(y2, graph)
                hlocate(ow, 59.5) : hprint(y2, graph)
                hlocate(ow, 73.5) : hprint(x, graph)
            End If

        End If

        ow = ow + 2.55
        ' Each printed eclipse fills row lp of zac with the day of jd, g, f, the type lk and skd.
        zac(1, lp) = Int(jd + 0.5) : zac(2, lp) = gp
        zac(3, lp) = fp : zac(4, lp) = lk : zac(5, lp) = skd
        ' zac keeps the hour in universal time, as fazy keeps its phases and as a chosen eclipse is
        ' read back (sc "0", SprawdzStrefe(2)): the zone datakal(5) added (sc) is taken off.
        zac(2, lp) = (gp - Val(sc) + 24) Mod 24
        ' After row 25 on a landscape screen, the first block is closed, the origin shifts
        ' 550*skalaX to the right and the header is redrawn, so rows continue in a second block.
        ' trans and bmtx record the shift.
        If lp = 25 And orient And drukuj = False Then       ' kreski tabeli
            hline(50, 5.5 * (ow - 2) - 3, 50, 5.5 * ow, graph)  'pionowe kreski
            hline(83, 5.5 * (ow - 2) - 3, 83, 5.5 * ow, graph)  'pionowe kreski
            hline(238, 5.5 * (ow - 2) - 3, 238, 5.5 * ow, graph)  'pionowe kreski
            hline(296, 5.5 * (ow - 2) - 3, 296, 5.5 * ow, graph)  'pionowe kreski
            hline(394, 5.5 * (ow - 2) - 3, 394, 5.5 * ow, graph)  'pionowe kreski
            hline(492, 5.5 * (ow - 2) - 3, 492, 5.5 * ow, graph)  'pionowe kreski
            hline(590, 5.5 * (ow - 2) - 3, 590, 5.5 * ow, graph)  'pionowe kreski
            hline(50, 5.5 * ow, 590, 5.5 * ow, graph)  'pozioma kreska
            graph.TranslateTransform(550 * skalaX, 0)
            trans = True
            bmtx = 550 * skalaX
            bmty = 0
            hline(50, 39, 590, 39, graph)  'pozioma kreska
            hline(50, 59, 590, 59, graph)  'pozioma kreska
            hline(50, 39, 50, 66, graph)  'pionowe kreski
            hline(83, 39, 83, 66, graph)  'pionowe kreski
            hline(238, 39, 238, 66, graph)  'pionowe kreski
            hline(296, 39, 296, 66, graph)  'pionowe kreski
            hline(394, 39, 394, 66, graph)  'pionowe kreski
            hline(492, 39, 492, 66, graph)  'pionowe kreski
            hline(590, 39, 590, 66, graph)  'pionowe kreski
            hlocate(8.5, 10) : hprint("lp", graph)
            hlocate(8.5, 18) : hprint("data zaćmienia", graph)
            If aw = "6" Then
                hlocate(8.5, 35) : hprint("maximum", graph)
                hlocate(8.5, 45.5) : hprint("półcieniowe", graph)
                hlocate(8.5, 60) : hprint("częściowe", graph)
            Else
                hlocate(8.5, 37.5) : hprint("czas", graph)
                hlocate(8.5, 46.5) : hprint("częściowe", graph)
                hlocate(8.5, 59.7) : hprint("obrączkowe", graph)
            End If
            hlocate(8.5, 74.8) : hprint("całkowite", graph)
            hlocate(12, 2) : ow = 12
        End If
        lp = lp + 1
2:      a = a + 1
        ' Runs for every lunation, including skipped ones, so the same row segment may be redrawn.
        If (lw = "f" Or Left(horoskop, 9) = "kalendarz") And (zw = "6" Or zw = "7") And horoskop <> "biodynamika" Then 'kreski tabeli
            hline(50, 5.5 * (ow - 2) - 3, 50, 5.5 * ow, graph)  'pionowe kreski
            hline(83, 5.5 * (ow - 2) - 3, 83, 5.5 * ow, graph)  'pionowe kreski
            hline(238, 5.5 * (ow - 2) - 3, 238, 5.5 * ow, graph)  'pionowe kreski
            hline(296, 5.5 * (ow - 2) - 3, 296, 5.5 * ow, graph)  'pionowe kreski
            hline(394, 5.5 * (ow - 2) - 3, 394, 5.5 * ow, graph)  'pionowe kreski
            hline(492, 5.5 * (ow - 2) - 3, 492, 5.5 * ow, graph)  'pionowe kreski
            hline(590, 5.5 * (ow - 2) - 3, 590, 5.5 * ow, graph)  'pionowe kreski
        End If
        'poprawki wyszukiwania zaćmień
        If (Not (lw = "f" Or Left(horoskop, 9) = "kalendarz") And horoskop <> "biodynamika") Or ((lw = "f" Or Left(horoskop, 9) = "kalendarz") And (zw = "4" Or zw = "5")) Then
            ' The window is counted from b. A lunar search gives up after more than one lunation
            ' past its start (two after year 5503). A solar one gives up after one, two or three,
            ' with the same year limits as its start offsets.
            If aw = "6" And (Math.Abs(b - a) > 1 And y < 5504 Or Math.Abs(b - a) > 2) Then
                aw = "7"
                a = (y - 2000 + (m - 0.5) / 12) * 12.3685
                a = a + CShort(y > 3145) + CShort(y > 7734)     'zaokrąglenie roku do początku nowiu, drugie poprawienie dla cesarstwa chińskiego
                a = Int(a)
                b = a
                GoTo 1
            ElseIf aw = "7" And (Math.Abs(b - a) > 1 And y < 3146 Or Math.Abs(b - a) > 2 And y < 7735 Or Math.Abs(b - a) > 3) Then
                aw = zw : Exit Sub
            Else
                GoTo 1
            End If
        End If
        ' This is the approximate year of lunation a: a = 299 gives 2024. The loop ends once it
        ' passes yk.
        y = Int(a / 12.3685 + 2000)      'oblicznie bieżącej daty
        If y <= yk Then GoTo 1

        If bw <> "anelek" Then
            hlocate(wiersz, 2)
            hline(50, 5.5 * ow, 590, 5.5 * ow, graph)  'pozioma kreska
            If ow < 165.5 Then
                hName("Arial")
                hSize(6.5)
                hlocate(ow + 2, 8.5) : hprint(copy, graph)
            End If
            odkryj = "zacma" : nieradix = "" : sd = sysd
            If sd = "Bez domów" Then
                bezdom = "t"
            ElseIf sd = "Równe od Asc" Then
                bezdom = "a"
            ElseIf sd = "Równe od MC" Then
                bezdom = "m"
            ElseIf sd = "Całoznakowe" Then
                bezdom = "c"
            Else
                bezdom = "n"
            End If

            ' lp is raised after each printed row, so lp - 1 is the number of rows.
            zacmik = False : lpzac = lp - 1 : konty = 0
            zw = aw
            frmZacmienia.Show()
        End If
        ' Undoes the origin shift made after row 25.
        If orient And drukuj = False And horoskop <> "biodynamika" And Not (horoskop = "pusty" And odkryj = "elekcja") Then
            graph.ResetTransform()
            trans = False : bmtx = 0 : bmty = 0
        End If
    End Sub


End Module
