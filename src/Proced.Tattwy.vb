' Draws onto the given Graphics a one-month chart of 24-minute periods that cycle through five
' tattwas, whose colours and letters the closing legend names. Days run across as columns and
' hours down as rows, and each period is marked with its start minute. tattwy keeps its state in
' module-level fields shared with the helpers it calls. godzplan supplies each day's start time in
' gw/fw, and the zone helpers adjust it. tattwy changes m and y while it draws the previous
' month's spill-over and restores them at the end. When orient is set and drukuj is not, the chart
' is drawn twice through translated transforms: hours 0–11 on the first pass and 12–23 on the
' second.
Partial Module Proced

    Sub tattwy(graph As Graphics)
        Dim tz$, b%, a%, gp%, fp%, ds%, gz%, fz%, nd%, r$, litera$
        Dim z As Byte
        Dim wdp As Short
        ' Month names sit in 14-character slots, so month m starts at character 14*m-13; for m=3
        ' that is characters 29 to 42, trimmed.
        tz = "   styczeń         luty         marzec       kwiecień         maj        czerwiec       lipiec       sierpień      wrzesień     październik    listopad      grudzień    "
        unic = 1
        lp = 0
        ' The previous-month pass at the end overwrites m and y, so their values are saved here
        ' and restored at the end of the sub.
        mp = m : yp = y
        AktForm = 1
        kredka(16)
        tabele = 1
        hName("Arial")
        hSize(14)
        ' Str puts a leading space before a non-negative year, which separates it from the month
        ' name.
        Dim na$ = "Tattwy " & Trim(Mid(tz, 14 * m - 13, 14)) & Str(y)
        ' The (orient And Not drukuj) term appears throughout: it is -1 when that mode is on and 0
        ' otherwise, so each multiple of it shifts a position only in that mode.
        hlocate(1, (90 - Len(na)) / 2 - 42 * (orient And Not drukuj))
        poziomLogo = 0.25
        wstawLogo(graph)
        hprint(na, graph)
        hSize(9)
        fontStyl = FontStyle.Regular
        hlocate(1, 1)
        hprint(mt, graph)
        hlocate(3.5, 1)
        ' ng holds two-character entries, and value n is read from characters 2n+1 and 2n+2.
        ' Degrees of 100 or more fall outside that lookup and are printed as plain numbers.
        If Math.Abs(l1m) < 100 Then
            ad = Mid(ng, 2 * l1m + 1, 2)
        Else
            ad = Trim(l1m.ToString)
        End If
        hprint(ad, graph)
        hSize(10)
        hlocate(wiersz, 2.9)
        hprint("°", graph)
        hSize(9)
        hlocate(wiersz, 3.7)
        hprint(Mid(ng, 2 * l2m + 1, 2) & "'", graph)
        hlocate(wiersz, 6.3)
        hprint(dg, graph)
        hlocate(wiersz, 8.6)
        hprint(Mid(ng, 2 * b1m + 1, 2), graph)
        hSize(10)
        hlocate(wiersz, 10.5)
        hprint("°", graph)
        hSize(9)
        hlocate(wiersz, 11.3)
        hprint(Mid(ng, 2 * b2m + 1, 2) & "'", graph)
        hlocate(wiersz, 13.9)
        hprint(sg, graph)
        hlocate(1, 79 - 86 * (orient And Not drukuj))
        If sc = "m" Then
            hprint("czas miejscowy", graph)
            hlocate(3.5, 77 - 86 * (orient And Not drukuj))
            If cmp Then
                hprint("prawdziwy", graph)
            Else
                hprint("średni", graph)
            End If
        ElseIf Val(tetka) > 0 Then
            hprint("czas urzędowy", graph)
            If uniw = 0 Then
                hlocate(3.5, 79 - 86 * (orient And Not drukuj))
                hprint("efemerydalny", graph)
            End If
        ElseIf Val(sc) > 0 And Int(Val(sc)) = Val(sc) Or Val(sc) = 0 Then
            hlocate(1, 81 - 86 * (orient And Not drukuj))
            hprint("czas", graph)
            hlocate(3.5, 75 - 86 * (orient And Not drukuj))
            ' Zone names are 19-character slots, and zone n starts at character 19n+1, so zone 2
            ' starts at 39.
            hprint(Trim(Mid(czs, CByte(19 * Val(sc) + 1), 19)), graph)
            If uniw = 0 Then
                hlocate(3.5, 79 - 86 * (orient And Not drukuj))
                hprint("efemerydalny", graph)
            End If
        ElseIf Val(sc) < 0 And Int(Val(sc)) = Val(sc) Then
            hlocate(1, 81 - 86 * (orient And Not drukuj))
            hprint("czas", graph)
            hlocate(3.5, 75 - 86 * (orient And Not drukuj))
            ' Negative zones use czsd, where zone -n starts at character 19n-18, so zone -2 starts
            ' at 20.
            hprint(Trim(Mid(czsd, CByte(19 * Math.Abs(Val(sc)) - 18), 19)), graph)
            If uniw = 0 Then
                hlocate(3.5, 79 - 86 * (orient And Not drukuj))
                hprint("efemerydalny", graph)
            End If
        Else
            hlocate(1, 77 - 86 * (orient And Not drukuj))
            hprint("strefa czasowa " & sc, graph)
            If uniw = 0 Then
                hlocate(3.5, 79 - 86 * (orient And Not drukuj))
                hprint("czas efemeryd", graph)
            End If
        End If
        ' z is the pass number. It stays 0 for a single full chart and becomes 1 for the second
        ' half in split mode.
        z = 0
        Do
            hSize(6.5)
            fontStyl = FontStyle.Regular
            verdat()
            ' wdp keeps this month's day count, because the previous-month step later calls verdat
            ' again and overwrites wd.
            wdp = wd
            ' In split mode, 31-day months are shifted 17 scaled units left.
            If z = 0 And orient And Not drukuj Then
                graph.TranslateTransform(17 * (wd = 31) * skalaX, 0)
                bmtx = 17 * (wd = 31) * skalaX : bmty = 0
                trans = True
            End If
            hName("Arial")
            hlocate(7, 1.7)
            hprint("dni", graph)
            hlocate(8.8, 1.4)
            hprint("czas", graph)
            hSize(7.5)
            For b = 1 To wd
                kredka(16)
                ' Day numbers go in column 2.825*b+2.5. Days 10 to 24 are pulled left by
                ' 0.8*(25-b)/15, so day 12 lands at about 35.71. The 75.2727… row offset equals
                ' 414/5.5 and lifts the labels of the second half.
                hlocate(7.75 - 75.27272727272727 * (orient And Not drukuj And z = 1), 2.825 * b + 0.8 * (25 - b) / 15 * (b > 9 And b < 25) + 2.5)
                hprint(Trim(b.ToString), graph)
            Next
            ' The vertical lines sit at x=1+20b. In split mode the first half spans y 30 to 468,
            ' which is 54 plus 12 rows of 34.5. The second half spans 444 to 882, which the -414
            ' translation moves back to 30 to 468.
            For b = 0 To wd + 1
                hlindot(1 + 20 * b, 30 - 414 * (orient And Not drukuj And z = 1), 1 + 20 * b, 882 + 414 * (orient And Not drukuj And z = 0), graph)
            Next
            hlindot(1, 30 - 414 * (orient And Not drukuj And z = 1), 1 + 20 * (wd + 1), 30 - 414 * (orient And Not drukuj And z = 1), graph)
            hlindot(1, 54 - 414 * (orient And Not drukuj And z = 1), 1 + 20 * (wd + 1), 54 - 414 * (orient And Not drukuj And z = 1), graph)
            ' In split mode this runs 0–11 on the first pass and 12–23 on the second. Otherwise it
            ' runs 0–23.
            For b = 0 - 12 * (orient And Not drukuj And z = 1) To 23 + 12 * (orient And Not drukuj And z = 0)
                ' Each hour takes 6.25 rows, with a growing extra 0.05 per hour beyond 10, so hour
                ' 12 sits at row 88.1.
                hlocate(13 + 6.25 * b - 0.05 * (b > 10) * (b - 10), 1.75)
                hprint(Mid(ng, 2 * b + 1, 2), graph)
            Next
            For b = 1 - 12 * (orient And Not drukuj And z = 1) To 24 + 12 * (orient And Not drukuj And z = 0)
                hlindot(1, 54 + 34.5 * b, 1 + 20 * (wd + 1), 54 + 34.5 * b, graph)
            Next
            ' Longitude and latitude become signed decimal degrees, negative for west and south.
            ' lh converts longitude to hours, so 21°0' E gives 1.4.
            lm = l1m + l2m / 60
            If dg = "W" Then lm = -lm
            bm = b1m + b2m / 60
            If sg = "S" Then bm = -bm
            lh = lm / 15
            g = 0 : f = 0
            zmiana = "h"
            TabeleStref()
            r = sc
            For d = 1 To wd
                g = 0 : f = 0
                ' godzplan is run in zone 0 unless local time is chosen. The zone offset is
                ' applied afterwards, below.
                If sc <> "m" Then sc = "0"
                godzplan(graph)
                ' When ha90 is set, the chart is abandoned and menu 1 is reloaded.
                If ha90 Then wczytajMenu(1) : Exit Sub
                g = gw : f = fw
                ' With official time, the zone is looked up again only in the months mtab1/mtab2,
                ' or when either is 0. In other months the zone r from the previous day is reused.
                If Val(tetka) > 0 Then
                    If m = mtab1 Or m = mtab2 Or mtab1 = 0 Or mtab2 = 0 Then
                        zmiana = "h"
                        SprawdzStrefe(1)
                        r = sc
                    Else
                        sc = r
                    End If
                ElseIf tetetka = "m" Then
                    sc = "m"
                ElseIf tetetka = "n" Or Val(tetka = "0") Then
                    sc = "0"
                End If
                ' A whole-hour zone is added to the hour. A fractional zone is added as 60*sc
                ' minutes to the minute before badf and badg are called.
                If sc <> "m" Then
                    If Val(sc) = Int(Val(sc)) Then
                        g = gw + Val(sc)
                    Else
                        g = gw : f = fw + 60 * Val(sc)
                        badf()
                    End If
                    badg()
                End If
                gw = g : fw = f
                ' When today's zone is ahead of the previous day's zone r, the previous day's
                ' cycle is replayed from its saved start gp/fp under the old zone. This draws its
                ' after-midnight marks into today's column until today's start gz/fz is reached.
                ' Afterwards ds, gz and fz are restored.
                If Val(tetka) > 0 And Val(sc) > Val(r) Then
                    ds = d : gz = g : fz = f : gw = gp : fw = fp
                    sc = r : d = d - 1
                    a = 0 : nd = 0
                    For b = 1 To 59
                        fw = fw + 24
                        If fw > 59 Then
                            gw = gw + 1
                            fw = fw - 60
                            If gw > 23 Then
                                gw = gw - 24 : nd = 1
                            End If
                        End If
                        ' a counts 0 to 4 and wraps at 5, since a - a*Int(a/5) turns 5 into 0.
                        ' This fixes the letter/colour order E, P, O, W, Z.
                        a = a + 1 : a = a - a * Int(a / 5)
                        If nd = 1 Then d = d + 1
                        If a = 0 Then kredka(16) : litera = "E"
                        If a = 1 Then kredka(10) : litera = "P"
                        If a = 2 Then kredka(12) : litera = "O"
                        If a = 3 Then kredka(11) : litera = "W"
                        If a = 4 Then
                            If tlo = 0 Then
                                barwa = atrament
                            ElseIf tlo = 1 Then
                                barwa = Color.Orange
                            Else
                                barwa = Color.Yellow
                            End If
                            litera = "Z"
                        End If
                        ' Once the replay passes the saved start of the current day (ds, gz, fz),
                        ' the replay stops at this point.
                        If d = ds And 60 * gw + fw > 60 * gz + fz Then Exit For
                        If nd = 1 Then
                            g = gw : f = fw : zmiana = "h" : znakczas = "góra" : TabeleStref()
                            ' If TabeleStref moved the time, the remaining positions from the old
                            ' times are overwritten with blanks before the corrected minute is
                            ' printed.
                            If g <> gw Or f <> fw Then
                                For i As Short = b To 59
                                    hlocate(13 + 6.25 * gw - 0.05 * (gw > 10) * (gw - 10) - 3.125 + 6.25 * fw / 60, 2.825 * d + 0.8 * (25 - d) / 15 * (d > 9 And d < 25) + 2.5 + 0.5 * (d < 10) * (1 + (10 - d) / 10) - 0.2 * (d > 9 And d < 13))
                                    hprint("    ", graph)
                                    fw = fw + 24
                                    If fw > 59 Then
                                        gw = gw + 1 : fw = fw - 60
                                    End If
                                Next
                            End If
                            gw = g : fw = f
                            hlocate(13 + 6.25 * gw - 0.05 * (gw > 10) * (gw - 10) - 3.125 + 6.25 * fw / 60, 2.825 * d + 0.8 * (25 - d) / 15 * (d > 9 And d < 25) + 2.5 + 0.5 * (d < 10) * (1 + (10 - d) / 10) - 0.2 * (d > 9 And d < 13))
                            ' In split mode a mark is printed only on the pass that owns its hour:
                            ' hours below 12 on pass 0 and hours 12 and above on pass 1.
                            If orient = 0 Or drukuj Or gw < 12 And z = 0 Or gw > 11 And z = 1 Then hprint(Mid(ng, 2 * fw + 1, 2), graph)
                            d = d - 1
                        End If
                    Next
                    d = ds : g = gz : f = fz
                End If
                gw = g : fw = f
                kredka(16) : a = 0
                fontStyl = FontStyle.Bold
                hSize(8)
                ' The start mark is drawn half an hour above its hour row (the 3.125 term) plus
                ' 6.25*fw/60 rows for the minutes. Days below 10 move a further 0.5*(1+(10-d)/10)
                ' left, and days 10 to 12 move 0.2 right.
                hlocate(13 + 6.25 * gw - 0.05 * (gw > 10) * (gw - 10) - 3.125 + 6.25 * fw / 60, 2.825 * d + 0.8 * (25 - d) / 15 * (d > 9 And d < 25) + 2.5 + 0.5 * (d < 10) * (1 + (10 - d) / 10) - 0.2 * (d > 9 And d < 13))
                If orient = 0 Or drukuj Or gw < 12 And z = 0 Or gw > 11 And z = 1 Then hprint(Mid(ng, 2 * fw + 1, 2), graph)
                ' On the last day the letter is printed just right of the mark, giving a letter
                ' column at the chart's edge. In split mode this happens only on the second pass
                ' of months shorter than 31 days.
                If d = wd And (drukuj = True Or orient = 0 Or wd < 31 And gw > 11 And z = 1) Then
                    hlocate(wiersz, kolumna + 0.5)
                    fontStyl = FontStyle.Regular
                    hprint("E", graph)
                End If
                hSize(7.5)
                fontStyl = FontStyle.Regular
                ' gp/fp and r keep this day's start and zone for the replay when the next day's
                ' zone moves forward.
                nd = 0 : gp = gw : fp = fw : r = sc
                ' The start plus 59 steps of 24 minutes gives 60 marks, which is 1440 minutes or a
                ' full day.
                For b = 1 To 59
                    fw = fw + 24
                    If fw > 59 Then
                        gw = gw + 1
                        fw = fw - 60
                        If gw > 23 Then
                            gw = gw - 24 : nd = 1
                        End If
                    End If
                    a = a + 1 : a = a - a * Int(a / 5)
                    ' After midnight, d is raised by one so the mark lands in the next day's
                    ' column, and it is lowered again at the end of each step. Marks past the last
                    ' day are skipped.
                    If nd = 1 Then d = d + 1
                    If a = 0 Then kredka(16) : litera = "E"
                    If a = 1 Then kredka(10) : litera = "P"
                    If a = 2 Then kredka(12) : litera = "O"
                    If a = 3 Then kredka(11) : litera = "W"
                    If a = 4 Then
                        If tlo = 0 Then
                            barwa = atrament
                        ElseIf tlo = 1 Then
                            barwa = Color.Orange
                        Else
                            barwa = Color.Yellow
                        End If
                        litera = "Z"
                    End If
                    If d <= wd Then
                        hlocate(13 + 6.25 * gw - 0.05 * (gw > 10) * (gw - 10) - 3.125 + 6.25 * fw / 60, 2.825 * d + 0.8 * (25 - d) / 15 * (d > 9 And d < 25) + 2.5 + 0.5 * (d < 10) * (1 + (10 - d) / 10) - 0.2 * (d > 9 And d < 13))
                        If orient = 0 Or drukuj Or gw < 12 And z = 0 Or gw > 11 And z = 1 Then hprint(Mid(ng, 2 * fw + 1, 2), graph)
                        If d = wd And (drukuj = True Or orient = 0 Or z = 1 And wd < 31 And gw > 11) Then
                            hlocate(wiersz, kolumna + 0.5)
                            hprint(litera, graph)
                        End If
                    End If
                    If nd = 1 Then d = d - 1
                Next
            Next
            ' After the first split pass, the origin moves 638 units right (less 16 per day short
            ' of 31) and 414 up for the second half.
            If z = 0 And orient And Not drukuj Then
                graph.TranslateTransform(638 * skalaX - 16 * (31 - wd) * skalaX, -414 * skalaY)
                bmtx = 638 * skalaX - 16 * (31 - wd) * skalaX : bmty = -414 * skalaY : trans = True
                z = 1
            Else
                Exit Do
            End If
        Loop
        If orient And Not drukuj Then
            graph.ResetTransform()
            graph.TranslateTransform(17 * (wd = 31) * skalaX, 0)
            bmtx = 17 * (wd = 31) * skalaX : bmty = 0
            trans = False
        End If
        ' The previous month's last day is computed next, because its cycle runs past midnight
        ' into day 1 of this month. December of the previous year is used when m is 1.
        z = 0 : d = 1
        If m > 1 Then
            m = m - 1
            verdat() : d = wd
        Else
            y = y - 1
            m = 12 : d = 31
        End If
        g = 0 : f = 0
        If sc <> "m" Then sc = "0"
        godzplan(graph)
        If ha90 Then wczytajMenu(1) : Exit Sub
        g = gw : f = fw
        zmiana = "u" : znakczas = "góra" : SprawdzStrefe(2)
        gw = g : fw = f
        a = 0 : nd = 0
        ' Only marks after midnight are printed here. They go at column 4.375, which is where the
        ' day-1 formula puts day 1: 2.825+2.5-0.95.
        For b = 1 To 59
            fw = fw + 24
            If fw > 59 Then
                gw = gw + 1
                fw = fw - 60
                If gw > 23 Then
                    gw = gw - 24 : nd = 1 : d = 1
                End If
            End If
            a = a + 1 : a = a - a * Int(a / 5)
            If a = 0 Then kredka(16) : litera = "E"
            If a = 1 Then kredka(10) : litera = "P"
            If a = 2 Then kredka(12) : litera = "O"
            If a = 3 Then kredka(11) : litera = "W"
            If a = 4 Then
                If tlo = 0 Then
                    barwa = atrament
                ElseIf tlo = 1 Then
                    barwa = Color.Orange
                Else
                    barwa = Color.Yellow
                End If
                litera = "Z"
            End If
            If nd = 1 Then
                hlocate(13 + 6.25 * gw - 0.05 * (gw > 10) * (gw - 10) - 3.125 + 6.25 * fw / 60, 4.375 - 0.7142857142857143 * (orient And Not drukuj))
                hprint(Mid(ng, 2 * fw + 1, 2), graph)
            End If
        Next
        If orient And Not drukuj Then
            ' wdp, not wd, gives the shift here, because wd now holds the previous month's length.
            graph.TranslateTransform(638 * skalaX - 17 * (wdp = 31) * skalaX, -414 * skalaY)
            bmtx = 638 * skalaX - 17 * (wdp = 31) * skalaX : bmty = -414 * skalaY : trans = True
        End If
        kredka(16)
        hSize(6.5)
        hlocate(162.5, 2)
        hName("Arial")
        hprint(copy, graph)
        If orient And Not drukuj Then
            graph.TranslateTransform(-638 * skalaX, 0)
            bmtx = 0 : bmty = -414 * skalaY : trans = True
        End If
        hSize(8)
        kredka(16)
        hlocate(167 + 2.3 * (orient And Not drukuj), 1.5)
        hprint("odpoczywaj", graph)
        hlocate(164.8 + 2.3 * (orient And Not drukuj), 1.5)
        hprint("tattwa przestrzeni - eteru", graph)
        kredka(10)
        hlocate(167 + 2.3 * (orient And Not drukuj), 23)
        hprint("zastanów się", graph)
        hlocate(164.8 + 2.3 * (orient And Not drukuj), 23)
        hprint("tattwa powietrza", graph)
        kredka(12)
        hlocate(167 + 2.3 * (orient And Not drukuj), 42.5)
        hprint("bądź aktywny", graph)
        hlocate(164.8 + 2.3 * (orient And Not drukuj), 42.5)
        hprint("tattwa ognia", graph)
        kredka(11)
        hlocate(167 + 2.3 * (orient And Not drukuj), 62)
        hprint("kochaj", graph)
        hlocate(164.8 + 2.3 * (orient And Not drukuj), 62)
        hprint("tattwa wody", graph)
        ' The earth entry uses kredka(14) only when tlo>1 and orange otherwise, unlike the chart
        ' marks.
        If tlo > 1 Then kredka(14) Else barwa = Color.Orange
        hlocate(167 + 2.3 * (orient And Not drukuj), 81.5)
        hprint("pomnażaj", graph)
        hlocate(164.8 + 2.3 * (orient And Not drukuj), 81.5)
        hprint("tattwa ziemi", graph)
        kredka(16)
        ' unic is set back to uniw after being forced to 1 at the start, and the saved month and
        ' year are restored.
        unic = uniw : y = yp : m = mp
        If orient And Not drukuj Then
            graph.ResetTransform() : bmtx = 0 : bmty = 0 : trans = False
        End If
    End Sub


    Sub KoloryŻywiołów(m0%, n0%, o As Integer, graph As Graphics)
    End Sub

End Module
