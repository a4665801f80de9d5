' Finds successive periods that the printed heading calls "Bieg Jałowy Księżyca" over a month, a
' week or a day, and lists them. Each period's start, end, duration, sign glyph and aspect glyphs
' go onto the given Graphics as a table, or its dates go into frmElekcja text boxes when odkryj is
' "elekcja". All state is shared through module fields, and the date fields d, m, y, g, f, skd and
' sc are overwritten over and over: the range end and start are computed, then soljał and tranjał
' advance period by period, with datajul, gdwa and uni rerun after every change. For horoskop
' other than "pusty" only one period is found, and InnyHoroskop writes a one-line summary to
' elle(0) or to the chart. nr counts the passes of the outer loop, and ow carries the vertical
' position between them.
Partial Module Proced
    Public Sub badajJałowy(ByVal graph As Graphics)
        ' d0, m0 and y0 keep the range start while d, m and y are moved to the range end; d1, m1
        ' and y1 hold the last day of a seven-day range so it can be printed.
        Dim d0, m0, y0, d1, m1, y1 As Integer
        ' These snapshot the end of the current period, taken at the first calculation after
        ' soljał, so it can be printed or restored after later zone corrections change d, m and y.
        Dim yKon, mKon, dKon, gKon, fKon, skdKon As Integer
        ' Keeps the unscaled vertical shift given to TranslateTransform so exactly the same shift
        ' can be undone before the footer.
        Dim bmtyPam As Integer
        ' p and q are taken from ow after passes 1 and 3 and compared to place the footer; xx
        ' remembers the heading column for the lines printed under it.
        Dim xx, p, q As Double
        Dim sc3 As String = Nothing
        ' Left through Exit While when nr reaches its limit, through Exit Sub after one pass when
        ' bw is "anelek", or through GoTo InnyHoroskop when horoskop is not "pusty".
        While (True)
            Dim sct As String = ""
            If horoskop = "pusty" Then
                ' With nr = 0 the layout restarts at ow = 1; with drukuj off, m and y are saved
                ' into mbior and ybior, and with drukuj on they are read back, so both runs start
                ' from the same m and y.
                If nr = 0 Then
                    AktForm = 1
                    ow = 1
                    If orient And Not drukuj Then
                        mbior = CShort(m)
                        ybior = CShort(y)
                    ElseIf drukuj Then
                        m = mbior : y = ybior
                    End If
                ElseIf nr = 2 And orient And Not drukuj And bw = "jałowy" Then
                    bmty = CInt(-5.5 * (ow - 1))
                    bmtyPam = bmty
                    bmtx = CInt(618 * skalaX)
                    graph.TranslateTransform(630 * skalaX, bmty * skalaY)
                    bmty = CInt(bmty * skalaY)
                    trans = True
                End If
                ' The range end is computed first and the start second, because every call below
                ' works on the shared date fields; d0, m0 and y0 let the start be put back
                ' afterwards.
                d0 = d : m0 = m : y0 = y
                dp = d : mp = m : yp = y
                ' How the end point is chosen: for "jałowy", 15 March becomes 1 April; for seven
                ' days from 10 March, 16 March is kept in d1 for display and 17 March is the end
                ' point; for dni = 1, the next day.
                If bw = "jałowy" Or (bw = "anelek" And dni > 7) Then
                    'pierwszy dzień następnego miesiąca
                    d = 1 : m = m + 1 : badm()
                ElseIf bw = "anelek" And dni = 7 Then
                    'data końcowa tygodnia i dzień po nim:
                    d = d + 6 : badd() : d1 = d : m1 = m : y1 = y : d = d0 + 7 : m = m0 : y = y0
                    badd()
                ElseIf bw = "anelek" And dni = 1 Then 'dzień następny
                    d = d + 1 : badd()
                End If
                g = 0 : f = 0 : skd = 0
                ' With Val(tetka) > 0 the zone comes from TabeleStref; otherwise any sc other than
                ' "m" is forced to "0" first.
                If Val(tetka) > 0 Then
                    zmiana = "h" : znakczas = "góra" : TabeleStref()
                ElseIf sc <> "m" Then 'ustalenie stałej sc w przypadku braku strefy
                    sc = "0"
                End If
                datajul() : gdwa() : uni()
                'data końcowa:
                yk = y : mk = m : dk = d : gk = g : fk = f : skdk = skd
                sct = sc : jd3 = jd
                d = d0 : m = m0 : y = y0
                g = 0 : f = 0 : skd = 0
                If Val(tetka) > 0 Then
                    zmiana = "h" : znakczas = "góra" : TabeleStref()
                ElseIf sc <> "m" Then 'ustalenie stałej sc w przypadku braku strefy
                    sc = "0"
                End If
                datajul() : gdwa() : uni()
                'data początkowa:
                y1bior = CShort(y) : m1bior = CShort(m) : d1bior = CShort(d)
                g1bior = CShort(g) : f1bior = CShort(f) : skd1bior = CShort(skd)
                s1bior = sc : sc3 = sc : j1 = jd
                ypam = CShort(y) : mpam = CShort(m) : dpam = CShort(d)
                gpam = CShort(g) : fpam = CShort(f) : skdpam = CShort(skd)
                scpam = sc : jdpam = jd
                ' CShort(True) is -1, so np starts at 1 for bw "jałowy" and at 0 otherwise.
                np = -CShort(bw = "jałowy")
                mp = m : yp = y
                ell = 0

                ipoz = 2
                ksiezyc()

                'ewentualna korekta
                If ved = True Then
                    ayanamsa()
                    s(2) = s(2) - aya
                    ' Brings s(2) into 0 to 360; Int rounds down, so -3 becomes -3 - 360 * (-1) =
                    ' 357.
                    s(2) = s(2) - 360 * Int(s(2) / 360)

                End If
                hName("Arial") : hSize(12)
                If bw = "anelek" Then
                    If odkryj = "elekcja" Then
                    Else

                        ' Each True counts -1: with y <= 0 the column drops by 4, and with dni = 1
                        ' it rises by 6, e.g. y > 0 and dni = 1 give column 36.
                        hlocate(ow, 30 + 4 * CShort((y <= 0)) - 6 * CShort((dni = 1)))
                        wstawLogo(graph)

                        hSize(12)
                        xx = kolumna

                        hprint("Analiza elekcyjna   ", graph)
                    End If
                    If odkryj = "Elekcja" Then
                        If dni = 1 Then
                            datybiez() : hprint(dzienbiez, graph) : sciezkaData = Left(databiezPDF, 10)
                        ElseIf dni = 7 Then
                            datybiez() : hprint(dzienbiez & " -", graph) : sciezkaData = Left(databiezPDF, 10) & " -"
                            ' The start is swapped out so datybiez formats the week's last day,
                            ' then swapped back so d, m and y again hold the start.
                            swapInt(d, d1) : swapInt(m, m1) : swapInt(y, y1)
                            datybiez()
                            hlocate(wiersz, kolumna - 0.5)
                            hprint(dzienbiez, graph) : sciezkaData = sciezkaData & Left(databiezPDF, 10)
                            swapInt(d, d1) : swapInt(m, m1) : swapInt(y, y1)

                        Else
                            ' miesiac is read in 11-character slots: m0 = 3 starts at character
                            ' 23; Trim removes the padding, and Str puts a space before a positive
                            ' y0.
                            hprint(Trim(Mid(miesiac, 11 * m0 - 10, 11)) & Str(y0), graph) : sciezkaData = Trim(Mid(miesiac, 11 * m0 - 10, 11)) & Str(y0)

                        End If

                        If ved = True Then
                            hlocate(wiersz + 3, xx + 2.5) : wykreslAyanamse(graph)
                        End If
                        hlocate(wiersz + 3, xx)

                        If syt = 1 Then
                            hprint("Zawarcie małżeństwa", graph)
                        ElseIf syt = 2 Then
                            hprint("Sprawa sądowa", graph)
                        ElseIf syt = 3 Then
                            hprint("Kupno / Sprzedaż nieruchomości", graph)
                        ElseIf syt = 4 Then
                            hprint("Kupno / Sprzedaż samochodu", graph)
                        ElseIf syt = 5 Then
                            hprint("Przeprowadzka", graph)
                        ElseIf syt = 6 Then
                            hprint("Rozpoczęcoe działalności gospodarczej", graph)
                        ElseIf syt = 7 Then
                            hprint("Operacja chirurgiczna / kosmetyczna", graph)
                        End If
                    ElseIf odkryj = "elekcja" Then
                        If frmElekcja.optMiesiąc.Checked Then
                            frmElekcja.txtData.Text = mt & " - " & Trim(Mid(miesiac, 11 * m0 - 10, 11)) & Str(y0)
                        ElseIf frmElekcja.optDni.Checked Then
                            ' ng is read in 2-character slots, e.g. m0 = 3 reads characters 7 and
                            ' 8.
                            frmElekcja.txtData.Text = mt & " - " & Trim(Str(d0)) & "." & Mid(ng, 2 * m0 + 1, 2) & "." & Trim(Str(y0)) & " - " & Trim(Str(d1)) & "." & Mid(ng, 2 * m1 + 1, 2) & "." & Trim(Str(y1))
                        ElseIf frmElekcja.optDzień.Checked Then
                            frmElekcja.txtData.Text = mt & " - " & Trim(Str(d0)) & " " & Trim(Mid(miesiac, 11 * m0 - 10, 11)) & Str(y0)
                        End If
                        frmElekcja.txtData.Refresh()
                    End If
                Else        'bw<>anelek
                    'Bieg Jałowy Księżyca
                    hlocate(ow, 30 + 4 * CShort((y <= 0)) + 4 * CShort((ved = True)))

                    wstawLogo(graph)

                    hprint("Bieg Jałowy Księżyca  ", graph)
                    hprint(Trim(Mid(miesiac, 11 * m - 10, 11)) & Str(y), graph)
                    If ved = True Then hlocate(wiersz - 1, kolumna + 1) : wykreslAyanamse(graph)
                End If      'bw=anelek :

                If odkryj <> "elekcja" Then
                    hSize(9)
                    ' For "anelek" CShort gives -1, which places the line half a row higher.
                    hlocate(ow + 1 + 0.5 * CShort(bw = "anelek"), 3)
                    hprint(mt, graph)

                    hlocate(ow + 1 + 0.5 * CShort(bw = "anelek"), 77)
                    strefka(16, graph)
                End If
                If bw = "anelek" Then
                    If odkryj = "elekcja" Then
                        frmElekcja.txtKolko.Text = Space(12) & "Bieg Jałowy Księżyca :" & vbNewLine
                    Else
                        'tytuł  na wykresie:
                        If orient And Not drukuj And odkryj = "Elekcja" Then hSize(8)
                        ow = 7
                        hlocate(ow, 1)
                        hprint("Bieg Jałowy Księżyca :", graph)
                        ow = ow + 3
                    End If
                Else
                    'tabela
                    hline(10, 5.5 * (ow + 4) - 3, 630, 5.5 * (ow + 4) - 3, graph) 'linia v
                    hline(10, 5.5 * (ow + 7), 630, 5.5 * (ow + 7), graph) 'linia v
                    hline(10, 5.5 * (ow + 4) - 3, 10, 5.5 * (ow + 8), graph) 'linia ||
                    hline(630, 5.5 * (ow + 4) - 3, 630, 5.5 * (ow + 8), graph) 'linia ||
                    hline(300, 5.5 * (ow + 4) - 3, 300, 5.5 * (ow + 8), graph)
                    hline(410, 5.5 * (ow + 4) - 3, 410, 5.5 * (ow + 8), graph)
                    hline(520, 5.5 * (ow + 4) - 3, 520, 5.5 * (ow + 8), graph)

                    ow = ow + 5 : hlocate(ow, 10.5) : hprint("okresy Biegu Jałowego Księżyca", graph) : hlocate(ow, 47) : hprint("czas trwania", graph)
                    hlocate(ow, 62.5) : hprint("znak Zodiaku", graph) : hlocate(ow, 77.5) : hprint("ostatni aspekt", graph)
                    hprint("", graph)
                    ow = ow + 4 : hlocate(ow, 1)


                End If
            Else        'horoskop<>pusty
                ' For "elekcja" and "horarna" the current date is itself the start, so the Moon is
                ' computed here; other horoscopes only take j1 from the current jd.
                If horoskop = "elekcja" Or horoskop = "horarna" Then
                    elekt = 0 : schowek() : elekt = 1
                    y1bior = CShort(y) : m1bior = CShort(m) : d1bior = CShort(d)
                    g1bior = CShort(g) : f1bior = CShort(f) : skd1bior = CShort(skd)
                    s1bior = sc : sc3 = sc : datajul() : gdwa() : uni()
                    j1 = jd
                    ipoz = 2
                    ksiezyc()
                    'ewentualna korekta
                    If ved = True Then
                        ayanamsa()
                        s(2) = s(2) - aya
                        s(2) = s(2) - 360 * Int(s(2) / 360)

                    End If
                Else
                    elekt = 0 : schowek() : elekt = 1 : j1 = jd
                End If      'horoskop="elekcja" Or horoskop="horarna":
            End If

            ' Each turn finds one period: soljał moves the date fields, the zone is added, tranjał
            ' runs on j1 to j2, and the printed end becomes the next j1.
            Do          'Kolejne bieg jałowy
                soljał()
                ok = 0
                ' For "jałowy" the start zone scpam is reused when it equals the end zone sct;
                ' with Val(tetka) > 0 SprawdzStrefe handles the zone, and ok = 1 skips the manual
                ' addition below.
                If bw = "jałowy" And scpam = sct Then
                    sc = scpam
                ElseIf Val(tetka) > 0 Then
                    sc = "0" : zmiana = "u" : znakczas = "góra" : SprawdzStrefe(2)
                    ok = 1
                ElseIf tetetka = "n" Then
                    sc = "0"
                ElseIf tetetka = "m" Then
                    sc = "m"
                End If
                If ok = 0 And sc <> "m" Then
                    If Val(sc) = Int(Val(sc)) Then
                        g = g + Val(sc)
                    Else
                        ' A fractional sc is split into whole and sixtieths: "5.5" adds 5 to g and
                        ' 30 to f.
                        g = g + Int(Val(sc)) : f = f + 60 * (Val(sc) - Int(Val(sc))) : badf()
                    End If
                    badg() : badd()
                End If

                datajul() : gdwa() : uni()

                If horoskop = "pusty" Or horoskop = "horarna" Or horoskop = "elekcja" Then
                    yKon = y : mKon = m : dKon = d : gKon = g : fKon = f : skdKon = skd
                    sc3 = sc
                    ell = 0
                End If

                j2 = jd
                ' The distance from j1 to j2 times 1440: a difference of 0.5 gives 720.
                iko = 1440 * (j2 - j1)
                tranjał()
                If horoskop = "pusty" Or horoskop = "horarna" Or horoskop = "elekcja" Then


                    ' When ell > 0 the zone added above is taken back, and the date is moved by
                    ' jał split into whole days and a remainder, e.g. jał = 1500 adds 1 to d and
                    ' 60 to f; the zone is then applied again.
                    If ell > 0 Then
                        ok = 0
                        If bw = "jałowy" And scpam = sct And m = mpam Then
                            sc = scpam : ok = 1
                        ElseIf Int(Val(sc)) = Val(sc) Then
                            g = g - Val(sc)
                        Else
                            g = g - Int(Val(sc)) : f = f - 60 * (Val(sc) - Int(Val(sc)))
                        End If

                        d = Int(d + Int(jał / 1440)) : f = f + jał - 1440 * Int(jał / 1440)
                        If sc <> "m" And ok = 0 Then sc = "0"
                        badf() : badg() : badd()

                        If Val(tetka) > 0 Then
                            zmiana = "u" : SprawdzStrefe(2)
                        ElseIf tetetka = "n" Then
                            sc = "0"
                        ElseIf tetetka = "m" Then
                            sc = "m"
                        End If
                        ' Applied only when no zone table is in use and sc holds a numeric offset.
                        If Val(tetka) = 0 And sc <> "m" And sc <> "0" Then              'druga korekta strefy
                            If Val(sc) = Int(Val(sc)) Then
                                g = g + Val(sc)
                            Else
                                g = g + Int(Val(sc)) : f = f + 60 * (Val(sc) - Int(Val(sc))) : badf()
                            End If
                            badg() : badd()
                        End If
                    End If      'ell>0 :
                    datajul() : gdwa() : uni()

                End If
                ' Other horoscopes need only one period, so they leave after the first turn.
                If horoskop <> "pusty" Then GoTo InnyHoroskop

                If bw = "anelek" Then np = np + 1 : ela(np) = jd
                'warunek pozostania w pętli:
                If jd >= jd3 Then Exit Do

                datybiez()

                If odkryj = "elekcja" Then
                    frmElekcja.txtKolko.Text = frmElekcja.txtKolko.Text & " " & databiez & " - "
                Else
                    hName("Arial") : kredka(16)

                    If odkryj = "Elekcja" And orient And Not drukuj Then
                        ' The (np - 1) modulo 3 term puts three periods on a row: with spacing 31,
                        ' np = 1, 2 and 3 start at columns 7, 38 and 69 (5.5 further left for
                        ' "anelek"), and np = 4 starts over at 7.
                        hlocate(ow, 7 + 5.5 * CShort(bw = "anelek") + 28 * (np - 1 - 3 * Int((np - 1) / 3)))

                    Else
                        hlocate(ow, 7 + 5.5 * CShort(bw = "anelek") + 31 * (np - 1 - 3 * Int((np - 1) / 3)))
                    End If
                    hprint(databiez, graph)

                    If odkryj = "Elekcja" And orient And Not drukuj Then
                        hlocate(ow, 20.5 + 6.25 * CShort(bw = "anelek") + 28 * (np - 1 - 3 * Int((np - 1) / 3)))
                    Else
                        hlocate(ow, 22 + 6.25 * CShort(bw = "anelek") + 31 * (np - 1 - 3 * Int((np - 1) / 3)))
                    End If
                    If bw = "anelek" Then hprint("-", graph) Else hprint("  -  ", graph)

                End If

                ' A period ending after jd3 is shown as ending at the range end; otherwise the
                ' snapshot taken after soljał is shown.
                If j2 > jd3 Then
                    y = yk : m = mk : d = dk : g = gk : f = fk : skd = skdk : sc = sct
                Else
                    y = yKon : m = mKon : d = dKon : g = gKon : f = fKon : skd = skdKon : sc = sc3
                End If

                datybiez()
                If odkryj = "elekcja" Then
                    frmElekcja.txtKolko.Text = frmElekcja.txtKolko.Text & databiez & vbNewLine
                Else
                    kredka(16) 'czerwony
                    If odkryj = "Elekcja" And orient And Not drukuj Then
                        hlocate(ow, 23.5 + 8.25 * CShort(bw = "anelek") + 28 * (np - 1 - 3 * Int((np - 1) / 3)))
                    Else
                        hlocate(ow, 25 + 8.25 * CShort(bw = "anelek") + 31 * (np - 1 - 3 * Int((np - 1) / 3)))
                    End If
                    hprint(databiez, graph) 'czerwony
                    If bw = "anelek" Then
                        ' A new row starts after every third entry (np = 3, 6, ...).
                        If (np - 3 * Int(np / 3) = 0) Then
                            ow = ow + 2.55
                        End If


                    Else
                        'Długość biegu jałowego:
                        num1 = Int((iko - jał) / 60)
                        ' The duration comes from iko - jał: 125 gives num1 = 2 and num2 = 5, and
                        ' a one-digit hour moves half a column right (48.5 - 0.5 * -1 = 49).
                        hlocate(wiersz, 48.5 - 0.5 * CShort((num1 < 10)))
                        hprint(Mid(nd, 2 * num1 + 1, 2) & "h ", graph) : num2 = iko - jał - 60 * num1
                        hprint(Mid(ng, 2 * num2 + 1, 2) & "m", graph)
                        'Znak Zodiaku
                        hName("Astrolog1") : hlocate(wiersz, 66.5) : kredka(9)
                        ' The sign glyph is picked in 30-degree steps of ssl, e.g. ssl = 45 gives
                        ' character 1 of zzod.
                        hprint(Mid(zzod, CShort(Int(ssl / 30)), 1), graph) : kredka(16)
                        'Aspekt
                        If ell > 0 Then
                            ' elk + 1 indexes kk and ell indexes pla for the two aspect glyphs.
                            barwa1(elk + 1)
                            hlocate(ow, 81) : hprint(Mid(kk, elk + 1, 1), graph)
                            barwa2(ell) : hlocate(ow, 83) : hprint(Mid(pla, ell, 1), graph)
                        End If
                    End If
                End If


                kredka(16)

                datajul() : gdwa() : uni()
                ' Results are stored under index np; ele and elf keep the last index used.
                elb(np) = jd : elfa(np) = d : elfb(np) = jd : ele = np

                elf = np
                ' The printed end becomes the start of the next search, so the Moon is recomputed
                ' there.
                y1bior = CShort(y) : m1bior = CShort(m) : d1bior = CShort(d)
                g1bior = CShort(g) : f1bior = CShort(f) : skd1bior = CShort(skd)
                s1bior = sc
                j1 = jd
                ipoz = 2
                ksiezyc()
                If ved = True Then
                    ayanamsa()
                    s(2) = s(2) - aya
                    s(2) = s(2) - 360 * Int(s(2) / 360)
                End If

                ' Moves s(2) one degree forward with wrap-around: 359.5 becomes 0.5.
                s(2) = s(2) + 1 - 360 * Int((s(2) + 1) / 360)
                If bw <> "anelek" Then
                    hline(10, 5.5 * (ow - 1), 10, 5.5 * (ow + 2) + 3, graph) 'linia ||
                    hline(300, 5.5 * (ow - 1), 300, 5.5 * (ow + 2) + 3, graph)
                    hline(410, 5.5 * (ow - 1), 410, 5.5 * (ow + 2) + 3, graph)
                    hline(520, 5.5 * (ow - 1), 520, 5.5 * (ow + 2) + 3, graph)
                    hline(630, 5.5 * (ow - 1), 630, 5.5 * (ow + 2) + 3, graph) 'linia ||
                    ' Each table row advances ow by 2.55, the same step used for "anelek" rows.
                    ow = ow + 2.55
                End If
                hlocate(ow, 1)

            Loop

            If bw = "anelek" Then Exit Sub
            'linia pozioma w tabeli
            hline(10, 5.5 * ow, 630, 5.5 * ow, graph)
            ' p is ow after pass 1, and q is the span from p to ow after pass 3, less 4.01.
            If nr = 1 Then p = ow Else If nr = 3 Then q = ow - p - 4.01


            ' CShort gives -1 when orient And Not drukuj, so the limit is 3; otherwise it is 2,
            ' and the last pass is the one with nr at the limit.
            If nr >= 2 - CShort(orient And Not drukuj) Then Exit While
            ow = ow + 5 : nr = nr + 1

        End While


        kredka(16)

        hSize(6.5) : hName("Arial")
        ' The shift from the nr = 2 pass is reversed with the saved values, and the footer goes
        ' under the first block at p + 1.5; otherwise it goes under the last row.
        If orient And Not drukuj And trans And bw = "jałowy" And p < q Then
            graph.TranslateTransform(-630 * skalaX, -bmtyPam * skalaY)
            bmtx = CInt(-12 * skalaX)
            bmty = CInt(0)
            hlocate(p + 1.5, 3)
            hprint(copy, graph)
        Else
            hlocate(ow + 1.5, 3)
            hprint(copy, graph)
        End If

        ' Resetting nr lets the next call start again with the first-pass setup.
        odkryj = "DKW"
        nr = 0


        Exit Sub
InnyHoroskop:
        ' No table is drawn: elle(0) gets the message, with a start date only when jał is not 0,
        ' followed by the end date restored from the snapshot.
        If horoskop = "elekcja" Or horoskop = "horarna" Then
            If horoskop = "elekcja" And odkryj = "Elekcja" Then
                AktForm = 2
                If orient And Not drukuj Then
                    graph.TranslateTransform(600 * skalaX, -458 * skalaY)
                    bmtx = CInt(600 * skalaX)
                    bmty = CInt(-458 * skalaY)
                    trans = True
                End If
                hName("Arial") : hSize(10)
                hlocate(3, 20)
                hprint("A n a l i z a   e l e k c y j n a :", graph)
                hlocate(7, 1)
                hSize(9)
            End If
            If jał = 0 Then
                elle(0) = "Księżyc jest w biegu jałowym do "
            Else
                datybiez()
                elle(0) = "Księżyc nie jest w biegu jałowym. Bieg jałowy : " & databiez & " - "
            End If
            y = yKon : m = mKon : d = dKon : g = gKon : f = fKon : skd = skdKon : sc = sc3
            datybiez()
            elle(0) = elle(0) & databiez
            schowek()
            Exit Sub
        End If
        hName("Arial")
        hlocate(82, 69)
        hprint(Space(48), graph)
        hSize(8)
        ' CShort gives -1 when true, so with ter And (Not orient Or drukuj) the text starts at
        ' column 73 instead of 70.
        hlocate(82, 70 - 3 * CShort(ter And (Not orient Or drukuj)))
        ' lupJal keeps the printed label when jał = 0 and is cleared otherwise.
        If jał = 0 Then
            kredka(12)
            hprint("Jałowy Bieg Księżyca", graph)
            lupJal = "Jałowy Bieg Księżyca"
        Else
            lupJal = Nothing
        End If
        schowek()
        elekt = 0
        kredka(16)

    End Sub

End Module
