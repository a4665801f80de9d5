' Draws a paged table of harmonic midpoints on a Graphics surface, and provides the text-cursor,
' font and small drawing helpers it uses. harmonMidpunkt builds every planet pair from one
' position set (sA or sB, chosen by kontharm), reduces the pairs by the harmonic, optionally sorts
' them by longitude, and lists under each midpoint the planets from the other set that fall within
' the orb. Text is placed by calling hlocate first and then hprint, and the next position is
' derived from the wiersz and kolumna values that hlocate leaves behind. Between calls the shared
' flags kontharm and odkryj carry state, so that a second call can show the reverse direction.
Imports System.Drawing.Text
Imports System.Math
Imports System.Reflection
Partial Module Proced

    Public Sub harmonMidpunkt(graph As Graphics)
        ' i is the row within the current column, k is the column index, n indexes table entries,
        ' p holds the entry count, and u counts the planets already printed under the current
        ' entry.
        Dim i, j, k, l, m, n, p, u As Integer
        ' pla3(n,1) holds the first planet of entry n and pla3(n,2) the second, or 0 for a single
        ' planet; 342 = 18 × 19 is the largest possible number of entries.
        Dim pla1(342), pla2(342), pla3(342, 2) As Integer
        Dim sStopk As Double, myS(342) As Double, mzS(342) As Double
        ' Slon(0) is never assigned and stays 0, so it passes the < 1000 test and gives each
        ' planet a single-planet entry with j = 0.
        Dim Slon(18) As Double
        ' Setting AktForm to 1 selects the plain mapping in hlocate, with no row or column offset.
        AktForm = 1

        'przesunięcie arkusza w przypadku orientacji poziomej
        If orient And Not drukuj Then graph.TranslateTransform(45 * skalaX, 0) : bmtx = CInt(45 * skalaX) : bmty = 0 : trans = True

        ' The net effect is that kontharm keeps "t" only when the previous drawing was also this
        ' table (the continuation case); in every other case it starts again at "n".
        If kontharm = "t" And odkryj <> "midpunktysort" Then kontharm = "n"
        If kontharm = "t" And odkryj = "midpunktysort" Then
        Else
            kontharm = "n"
        End If
        odkryj = "midpunktysort"

        'nagłówek
        hgruba(0)
        hSize(9)
        hName("Arial")
        ' VB comparisons give -1 for True, so the row is 1 for "harmon" and -0.2 for the other
        ' kinds, which leaves room for a second header line at 2.2.
        hlocate(1 + 1.2 * (horoskop <> "harmon"), 1)

        If horoskop = "harmon" Then 'nagłówek
            If osobaA1 <> "" Then
                hprint(Trim(osobaA1), graph)
            Else : hprint(osobaA2, graph)
            End If
        ElseIf horoskop = "harmontra" Or Left(horoskop, 9) = "harmondyr" Then
            datybiez()

            If orient And Not drukuj Then
                If horoskop = "harmontra" Then
                    hprint("tranzyty ", graph)
                ElseIf Left(horoskop, 9) = "harmondyr" Then
                    hprint("dyrekcje ", graph)
                End If
            End If
            hprint(databiez, graph)
            hlocate(2.2, 1)
            If osobaA1 <> "" Then
                hprint(Trim(osobaA1), graph)
            ElseIf horoskop = "harmon" Then
                hprint("radix", graph)
            Else
                If orient And Not drukuj Then
                    hprint("radix " & osobaA2, graph)
                Else : hprint(osobaA2, graph)
                End If
            End If
        ElseIf horoskop = "harmonpor" Then
            If osobaA1 <> "" Then
                hprint("A " & Trim(osobaA1), graph)
            Else : hprint("A " & osobaA2, graph)
            End If
            hlocate(2.2, 1)
            If osobaB1 <> "" Then
                hprint("B " & Trim(osobaB1), graph)
            Else : hprint("B " & osobaB2, graph)
            End If
        End If

        If ved And orient And Not drukuj Then
            hlocate(1, 32)
            wykreslAyanamse(graph)
            hSize(9)
        End If

        ' Booleans count as -1. For example, "harmon" in portrait gives 21 + 0 + 2 = 23, a "dyr"
        ' kind moves it 6 to the left, and landscape screen mode adds 46.
        hlocate(1, 21 + 6 * (Mid(horoskop, 7, 3) = "dyr") - 2 * (horoskop <> "harmonpor") - 46 * (orient And Not drukuj))
        If horoskop = "harmon" Then
            hprint("M i d p u n k t y", graph)
            hlocate(wiersz, kolumna + 1)
            hprint("h a r m o n i c z n e", graph)
        ElseIf horoskop = "harmontra" Then
            If kontharm = "n" Then
                hprint("Planety tranzytujące w midpunktach natalnych", graph)
            Else : hprint("Planety natalne w midpunktach tranzytowych", graph)
            End If
        ElseIf horoskop = "harmondyrpry" Then
            If kontharm = "n" Then
                hprint("Planety dyrekcyjne prymarne w midpunktach natalnych", graph)
            Else : hprint("Planety natalne w midpunktach dyrekcyjnych prymarnych", graph)
            End If
        ElseIf horoskop = "harmondyrsol" Then
            If kontharm = "n" Then
                hprint("Planety dyrekcyjne łuku solarnego w midpunktach natalnych", graph)
            Else : hprint("Planety natalne w midpunktach dyrekcyjnych łuku solarnego", graph)
            End If
        ElseIf horoskop = "harmonpor" Then
            hprint("Planety osoby B w midpunktach natalnych osoby A", graph)
        End If

        If orient And Not drukuj Then
            hlocate(wiersz, 129)
        Else
            hlocate(wiersz, kolumna + 1)
        End If

        If horoskop = "harmon" Then
            ' The spaced-out letters are used only for the plain harmonic title; the other kinds
            ' use compact text.
            If sortuj Then hprint("w / g   s t o p n i", graph) Else hprint("w / g   p l a n e t", graph)
        Else : If sortuj Then hprint("w/g stopni", graph) Else hprint("w/g planet", graph)
        End If

        hlocate(wiersz, kolumna + 2)
        hprint("harmoniczna" & Str(har), graph)
        hprint("- orb " & Trim(orb1.ToString), graph)
        hlocate(wiersz - 0.3, kolumna - 0.6)
        hprint("°", graph)
        hlocate(wiersz + 0.3, kolumna - 0.5)
        hprint(Trim(orb2.ToString), graph)
        hlocate(wiersz - 0.3, kolumna - 0.5)
        hName("Astrolog1")
        hSize(8)
        hprint("@", graph) 'ikona oka

        ' n must start at 0 because the pair loop pre-increments it. ow is the row offset of the
        ' first data line, which is placed at ow + 2·i.
        m = 0 : n = 0 : ow = 3.5

        For i = 1 To 18
            If kontharm = "n" Then Slon(i) = sA(i) Else Slon(i) = sB(i)
        Next

        ' The orb is converted from degrees and minutes to decimal degrees, for example orb1 = 2
        ' and orb2 = 30 give 2.5.
        orb = CSng(orb1 + orb2 / 60)

        For i = 1 To 18
            ' Positions of 1000 or more are skipped, both as the first planet and as the partner.
            If Slon(i) < 1000 Then
                For j = 0 To 18
                    If Slon(j) < 1000 Then
                        n = n + 1
                        If j = 0 Then
                            mzS(n) = Slon(i)
                        ElseIf i < j Then
                            ' When i < j the midpoint is a plain average and is not reduced.
                            mzS(n) = (Slon(i) + Slon(j)) / 2
                        Else
                            mzS(n) = (Slon(i) + Slon(j)) / 2
                            ' When i ≥ j, half a harmonic sector is added and the result is
                            ' reduced modulo 360/har. For example, with har = 4, 100° and 40°
                            ' average to 70, 70 + 45 = 115, and 115 - 90·Int(1.27) = 25.
                            mzS(n) = mzS(n) + 360 / har / 2
                            mzS(n) = mzS(n) - 360 / har * Int(mzS(n) * har / 360)
                        End If
                        pla3(n, 1) = i
                        pla3(n, 2) = j
                    End If
                Next
            End If
        Next
        p = n
        ' This is a selection sort. Each pass takes the smallest remaining value from the copy myS
        ' and then marks it with 360 so that it is not picked again. Because the comparison is
        ' strict, equal values keep their original order.
        If sortuj Then 'sortowanie wg długości
            For n = 1 To p
                myS(n) = mzS(n)
                pla1(n) = pla3(n, 1)
                pla2(n) = pla3(n, 2)
            Next
            For i = 1 To p
                min = 360
                For n = 1 To p
                    If myS(n) < min Then min = myS(n) : j = n
                Next
                mzS(i) = min
                myS(j) = 360
                pla3(i, 1) = pla1(j)
                pla3(i, 2) = pla2(j)
            Next
        End If

        i = 1
        k = 0
        For n = 1 To p
            ' Because booleans count as -1, a column holds 80 rows in portrait or print mode
            ' (reset at 81) and 44 rows in landscape screen mode (reset at 45).
            If i = 81 + 36 * (orient And Not drukuj) Then
                i = 1
                k = k + 1
            End If
            hName("Astrolog1")
            hSize(8.25)
            hlocate(ow + 2 * i, 1.5 + 18.3 * k)
            barwa2(pla3(n, 1))
            hprint(Mid(pla, pla3(n, 1), 1), graph)
            hlocate(wiersz, kolumna - 0.5)
            If pla3(n, 2) > 0 Then
                kredka(16)
                hName("Times New Roman")
                hprint("/", graph)
                hlocate(wiersz, kolumna - 0.2)
                hName("Astrolog1")
                barwa2(pla3(n, 2))
                hprint(Mid(pla, pla3(n, 2), 1), graph)
            Else
                ' A single-planet entry has no second glyph, so the cursor jumps 4.5 columns to
                ' the right. This keeps its degree text aligned with that of the pair entries.
                hlocate(ow + 2 * i, 1.5 + 18.3 * k + 4.5)
            End If
            hlocate(ow + 2 * i, kolumna)

            kredka(16)
            hSize(7.5)
            hName("Times New Roman")
            l = Int(mzS(n))
            ' The minutes are rounded to the nearest whole minute. For example, 29.999° gives l =
            ' 29 and Int(59.94 + 0.5) = 60, which the next line carries over into 30°00′.
            sStopk = Int(60 * (mzS(n) - l) + 0.5) 'ominięcie błędu na komputerze szkolnym
            ' The carry can push the degree to 360, which wraps to 0.
            If sStopk = 60 Then l = l + 1 : sStopk = 0 : If l = 360 Then l = 0
            ' Each comparison that is true adds 0.7, which right-aligns the number. For example, l
            ' = 5 is shifted by -0.5 + 0.7 + 0.7 = +0.9.
            hlocate(wiersz, kolumna - 0.5 - 0.7 * (l < 100) - 0.7 * (l < 10))
            hprint(Str(l), graph)
            hSize(10)
            hlocate(wiersz - 0.3, kolumna - 0.5)
            hprint("°", graph)
            hSize(7.5)
            hlocate(wiersz + 0.3, kolumna - 0.5)
            ' ng supplies two characters per minute value, so the minute m starts at position 2m +
            ' 1.
            hprint(Mid(ng, 2 * sStopk + 1, 2), graph)
            hName("Astrolog1")
            hlocate(wiersz, kolumna - 0.5)
            hprint("@", graph) 'ikona oka

            u = 0
            For j = 1 To 18
                ' In the plain "harmon" mode, an entry's own planet is not listed against its
                ' single-planet entry, nor against a pair of that planet with itself.
                If (pla3(n, 2) = 0 Or pla3(n, 2) = j) And pla3(n, 1) = j And horoskop = "harmon" Then
                Else
                    ' The listed planets come from the opposite set to the one the midpoints were
                    ' built from (Slon uses sA when kontharm is "n"). The plain harmonic mode
                    ' always uses sA.
                    If kontharm = "t" Or horoskop = "harmon" Then sStopk = sA(j) Else sStopk = sB(j)
                    ' A planet is a hit if it lies within the orb of the midpoint, or if the gap
                    ' lies between 360/har - orb and 360/har, which catches hits across the sector
                    ' boundary. For example, with har = 4 and orb 1.5, a midpoint of 0.5 and a
                    ' planet at 89.5 differ by 89, which counts as a hit.
                    If sStopk < 1000 And (Abs(sStopk - mzS(n)) <= orb Or Abs(sStopk - mzS(n)) >= 360 / har - orb And Abs(sStopk - mzS(n)) <= 360 / har) Then
                        l = Int(sStopk)
                        sStopk = Int(60 * (sStopk - l) + 0.5) 'ominięcie błędu na komputerze szkolnym
                        If sStopk = 60 Then l = l + 1 : sStopk = 0 : If l = 360 Then l = 0
                        ' The first hit stays on the midpoint's row. Each further hit moves down
                        ' one row in the column stored in ok, and wraps into the next column when
                        ' the row count reaches its limit.
                        If u > 0 Then
                            i = i + 1
                            If i = 81 + 36 * (orient And Not drukuj) Then
                                i = 1
                                k = k + 1
                                hlocate(ow + 2 * i - 0.2, 18.3 + ok)
                                ok += 18.3
                            Else : hlocate(wiersz + 2, ok)
                            End If
                        End If
                        hSize(8.25)
                        ' ok records the column of the current hit, so that later hits for the
                        ' same entry line up under it.
                        ok = kolumna
                        barwa2(j)
                        hlocate(wiersz, kolumna - 0.3)
                        hprint(Mid(pla, j, 1), graph)
                        hlocate(wiersz, kolumna - 0.3)
                        kredka(16)
                        hSize(7.5)
                        hName("Times New Roman")
                        hlocate(wiersz, kolumna - 0.5 - 0.7 * (l < 100) - 0.7 * (l < 10))
                        hprint(Str(l), graph)
                        hSize(10)
                        hlocate(wiersz - 0.3, kolumna - 0.5)
                        hprint("°", graph)
                        hSize(7.5)
                        hlocate(wiersz + 0.3, kolumna - 0.5)
                        hprint(Mid(ng, 2 * sStopk + 1, 2), graph)
                        hName("Astrolog1")
                        hlocate(wiersz, kolumna - 0.5)
                        hprint("@", graph) 'ikona oka
                        u = u + 1
                    End If
                End If
            Next
            u = 0 : i = i + 1
            ' The page is full after 5 columns of 80 rows in portrait, or 9 columns of 44 rows in
            ' landscape screen mode (44k + i > 396). The frame and footer are drawn, and then the
            ' code waits in getstring.
            If ((80 + 36 * (orient And Not drukuj)) * k + i) > (400 + 4 * (orient And Not drukuj)) Then
                i = 0
                kredka(16)
                For m = 0 To k
                    hline(128 * m, 22, 128 * m, 909, graph)
                Next
                k = 0
                hline(0, 22, 640 + 516 * (orient And Not drukuj), 22, graph) 'najwyższa pozioma
                hline(0, 909, 640, 909, graph)

                hSize(6.5)
                hlocate(167, 1)
                hName("Arial")
                kredka(16)
                hprint(copy, graph)

                getstring()
                ' When gFlag is 0 the routine leaves at once, without the final grid and without
                ' the kontharm and menu updates below.
                If gFlag = 0 Then GoTo lKon
                If odkryj = "kontynuacja" Then odkryj = odkryjold
                hSize(9)
                hlocate(1 + 1.2 * (horoskop <> "harmon"), 1)

                If horoskop = "harmon" Then 'nagłówek
                    If osobaA1 <> "" Then
                        hprint(Trim(osobaA1), graph)
                    Else : hprint(osobaA2, graph)
                    End If
                ElseIf horoskop = "harmontra" Or Left(horoskop, 9) = "harmondyr" Then
                    datybiez()
                    hprint(databiez, graph)
                    hlocate(2.2, 1)
                    If osobaA1 <> "" Then
                        hprint(Trim(osobaA1), graph)
                    Else : hprint(osobaA2, graph)
                    End If
                ElseIf horoskop = "harmonpor" Then
                    If osobaA1 <> "" Then
                        hprint("A " & Trim(osobaA1), graph)
                    Else : hprint("A " & osobaA2, graph)
                    End If
                    hlocate(2.2, 1)
                    If osobaB1 <> "" Then
                        hprint("B " & Trim(osobaB1), graph)
                    Else : hprint("B " & osobaB2, graph)
                    End If
                End If
                ' The header for a continued page repeats the opening one, with slightly different
                ' wording and offsets.
                hlocate(1, 21 + 7 * (Mid(horoskop, 7, 3) = "dyr") - 2 * (horoskop <> "harmonpor"))
                If horoskop = "harmon" Then
                    hprint("M i d p u n k t y   h a r m o n i c z n e", graph)
                ElseIf horoskop = "harmontra" Then
                    If kontharm = "n" Then
                        hprint("Tranzyty  planet  do  midpunktów  natalnych", graph)
                    Else : hprint("Planety  natalne  w  midpunktach  tranzytowych", graph)
                    End If
                ElseIf horoskop = "harmondyrpry" Then
                    If kontharm = "n" Then
                        hprint("  Dyrekcje prymarne planet do midpunktów natalnych", graph)
                    Else : hprint("Planety natalne w midpunktach dyrekcyjnych prymarnych", graph)
                    End If
                ElseIf horoskop = "harmondyrsol" Then
                    If kontharm = "n" Then
                        hprint(" Dyrekcje łuku solarnego planet do midpunktów natalnych ", graph)
                    Else : hprint("Planety natalne w midpunktach dyrekcyjnych łuku solarnego", graph)
                    End If
                ElseIf horoskop = "harmonpor" Then
                    hprint("Planety osoby B w midpunktach natalnych osoby A", graph)
                End If
                hlocate(wiersz, kolumna + 1)
                If horoskop = "harmon" Then
                    If sortuj Then hprint("w / g   s t o p n i", graph) Else hprint("w / g   p l a n e t", graph)
                Else
                    If sortuj Then hprint("w/g stopni", graph) Else hprint("w/g planet", graph)
                End If

                hlocate(wiersz, kolumna + 2)
                hprint("harmoniczna" & Str(har), graph)
                hprint("- orb " & Trim(orb1.ToString), graph)
                hSize(10)
                hlocate(wiersz - 0.3, kolumna - 0.6)
                hprint("°", graph)
                hlocate(wiersz + 0.3, kolumna - 0.5)
                hprint(Trim(orb2.ToString), graph)
                hlocate(wiersz, kolumna - 0.5)
                hName("Astrolog1")
                hSize(8)
                hprint("@", graph) 'ikona oka
                ' The next page starts again at the first row of the first column.
                i = 1 : k = 0
            End If
        Next

        kredka(16)
        ' The final frame spans 640 pixels with 6 vertical rules in portrait, or 1152 pixels with
        ' 10 rules ending at 513 in landscape.
        hline(0, 22, 640 - 512 * (orient And Not drukuj), 22, graph) 'od góry, poziomo
        For m = 0 To 5 - 4 * (orient And Not drukuj)
            hline(128 * m, 22, 128 * m, 909 + 396 * (orient And Not drukuj), graph)
        Next
        hline(0, 909 + 396 * (orient And Not drukuj), 640 - 512 * (orient And Not drukuj), 909 + 396 * (orient And Not drukuj), graph)

        hSize(6.5)
        hlocate(167 + 72.5 * (orient And Not drukuj), 1)
        hName("Arial")
        hprint(copy, graph)

        ' After a non-harmonic table, kontharm becomes "t", so the next call draws the reverse
        ' direction. Otherwise it goes back to "n".
        If kontharm = "n" And horoskop <> "harmon" Then
            kontharm = "t"
        Else
            kontharm = "n"
            ' For comparisons, the A and B name fields are exchanged so that the persons named in
            ' the headers follow the new direction.
            If horoskop = "harmonpor" Then swapString(osobaA1, osobaB1) : swapString(osobaA2, osobaB2) : swapString(osobaA3, osobaB3) : swapString(nazwisA, nazwisB) : swapString(imienazwA, imienazwB)
        End If

        odkryj = "midpunktysort"
        ' The continuation menu is shown only while a reverse pass is pending.
        frmAstrolog.mnuKontynuacja.Visible = kontharm = "t"
        frmAstrolog.mnuHoroskop.Visible = True

        ' This undoes the landscape translation applied at the start, so later drawing is not
        ' shifted.
        If orient And Not drukuj Then graph.ResetTransform() : bmtx = 0 : bmty = 0 : trans = False
lKon:
    End Sub

    ''' <summary>
    ''' Loads Astrolog.ico from the startup folder and draws it scaled into a z0 × z0 square at (x0,
    ''' y0). The Using block disposes of the icon afterwards.
    ''' </summary>
    Sub hIkona(x0 As Integer, y0 As Integer, z0 As Integer, graph As Graphics)

        ' Pobierz bieżącą ścieżkę aplikacji
        Dim aktualnaSciezka As String = Application.StartupPath
        ' Utwórz ikonę na podstawie pliku
        Using icon As New Icon(aktualnaSciezka + "\Astrolog.ico")
        ' Utwórz prostokąt określający miejsce i rozmiar ikony
        Dim destinationRect As New Rectangle(x0, y0, z0, z0)

        ' Rysuj ikonę na obrazie
        graph.DrawIcon(icon, destinationRect)
        End Using
    End Sub

    ''' <summary>
    ''' Converts a text-grid row y0 and column x0 into pixel positions: 7 pixels per column, and 5.5
    ''' pixels per row plus 5.5. AktForm values 2 to 4 add fixed row or column offsets. For example,
    ''' with AktForm 1, (2.2, 1) gives x 7 and y 17.6.
    ''' </summary>
    Sub hlocate(y0 As Double, x0 As Double)
        If AktForm = 1 Then
            fnhpos = CSng(x0 * 7) 'kolumny
            fnhcsrlin = CSng(y0 * 5.5 + 5.5) 'wiersze
        ElseIf AktForm = 2 Then
            fnhpos = CSng(x0 * 7) 'kolumny
            fnhcsrlin = CSng((y0 + 84) * 5.5 + 5.5) 'wiersze
        ElseIf AktForm = 3 Then
            fnhpos = CSng(x0 * 7 + 600) 'kolumny
            fnhcsrlin = CSng(y0 * 5.5 + 5.5) 'wiersze
        ElseIf AktForm = 4 Then
            ' (Not trans) is -1 when trans is False, so the 600-pixel shift is added only when no
            ' translation is active.
            fnhpos = CSng(x0 * 7 - 600 * (Not trans)) 'kolumny
            fnhcsrlin = CSng((y0 - 84) * 5.5 + 5.5) 'wiersze
        End If
        ' wiersz and kolumna are computed back from the pixels with the AktForm offsets removed
        ' (85 + 5/7 = 600/7). This lets callers position text relative to them in logical units.
        kolumna = fnhpos / 7 + (85 + 5 / 7) * (AktForm > 2)
        wiersz = fnhcsrlin / 5.5 - 1 + 84 * (AktForm = 2) - 84 * (AktForm = 4)

        ' Zoom scaling is applied after wiersz and kolumna are set, so those values stay unscaled.
        If lupka Then fnhpos *= skalaX : fnhcsrlin *= skalaY
    End Sub

    Sub hName(param As String) 'procedura działa jak analogiczna QBasic
        fontName = param
    End Sub

    ''' <summary>
    ''' Marks a point with two quarter-pixel strokes in opposite directions.
    ''' </summary>
    Sub hpset(par1 As Double, par2 As Double, graph As Graphics)
        hline(par1, par2, par1 + 0.25, par2 + 0.25, graph)
        hline(par1, par2, par1 - 0.25, par2 - 0.25, graph)
    End Sub

    Sub hSize(param As Single) 'procedura działa jak analogiczna QBasic
        If lupka Then
            ' With zoom on, the size is multiplied by skalaF.
            fontSize = param * skalaF
            Exit Sub
        End If
        fontSize = param
    End Sub

    Sub hTransparent(param As Boolean)
        ' Any exception raised while setting the colour is ignored, and the colour stays as it
        ' was.
        Try
            If param Then
                frm1.ForeColor = Color.Transparent
            Else
                frm1.ForeColor = atrament
            End If
        Catch ex As Exception
        End Try
    End Sub

End Module
