' Draws a chart page of each body's place within its sign over a 0–30° grid, followed by each
' body's aspect list, and also holds helpers for aspect bookkeeping and for placing glyphs on a
' map without overlap. All of it runs on module-level state. s holds longitudes, and a value of
' 1000 or more marks an unused body; zasp holds orbs. The hlocate/hprint cursor (wiersz, kolumna)
' is read back after each print to place the next item. aspkont rebuilds t and avrad from s2,
' aspel compares t with u around dasp, and astro6 drives astro5 through the shared occupancy table
' gf and the flag gfa.
Partial Module Proced
    ''' <summary>
    ''' Draws the page in two passes over bodies 1 to 17, skipping 13 and 14: first one marker row
    ''' per body on the degree grid, then one text block per body listing each other body within orb
    ''' of a multiple of 30°.
    ''' </summary>
    Public Sub aspefedyn(ByVal graph As Graphics)
        AktForm = 1
        grafik = False
        czasgw()
        pozycje("")
        hlocate(1, 20 + 12 * ved)
        hSize(10)
        hName("Arial")
        wstawLogo(graph)
        hprint("D Y N A M I C Z N E   A S P E K T Y   E F E M E R Y D A L N E", graph)
        If ved = True Then
            hlocate(wiersz + 0.5, kolumna + 1)
            wykreslAyanamse(graph)
        End If
        zmiana = "h"
        SprawdzStrefe(1)
        datybiez()
        Dim i As Integer
        ' z is the date-and-time text length plus 8; it is halved below to centre that text near
        ' column 49.
        Dim z As Integer = Len(databiez + mt) + 8
        Dim x2 As Double
        ' The grid rows run down to ij (36 + 30 a row), past the Byte range of the shared kol.
        Dim kol As Integer
        If orient = True And drukuj = False Then AktForm = 3
        ' A VB True is -1 in arithmetic, so the row is 1 on a landscape screen and 4 otherwise;
        ' the same trick adds 8.5 to later columns.
        hlocate(4 + 3 * (orient = True And drukuj = False), 49 - z / 2)
        hprint(databiez, graph)
        strefka(3, graph)
        hprint("   " + mt, graph)
        AktForm = 1
        kredka(16)
        i = 0
        ' Counts the bodies that get a grid row; this test must match the one in the drawing loop
        ' below, or the grid height and the marker rows disagree.
        For co = 1 To 17
            If s(co) < 1000 And (wysCer = True Or co <> 6) And (wysEri = True Or co <> 12) And (wysCzK = True Or co <> 16) And (wysChi = True Or co <> 17) And ((co <> 6 And co <> 11 And co <> 12 And co <> 17) Or (y >= -1 And y < 2500)) And co <> 13 And co <> 14 Then
                i = i + 1
            End If
        Next
        ' Each row is 30 units high below a top edge at 36, so three shown bodies put the bottom
        ' edge at 126.
        ij = 36 + 30 * i
        hline(4, 36, 616, 36, graph)
        hline(4, ij, 616, ij, graph)
        For kol = 36 To ij Step 30
            hlindot(4, kol, 616, kol, graph)
        Next kol
        hline(4, 36, 4, ij, graph)
        hline(616, 36, 616, ij, graph)
        ik1 = i
        ' 31 dotted verticals at 20.4 spacing span 4 to 616 exactly (4 + 20.4·30), one per degree.
        For k = 0 To 30
            hlindot(4 + 20.4 * k, 36, 4 + 20.4 * k, ij, graph)
        Next k
        For k = 0 To 30
            ' The label row rises by 5.5 for each body fewer than 15, and two-digit labels move
            ' 0.2 left because (k > 9) is -1.
            hlocate(90 - 5.5 * (15 - ik1), 1 + 2.9 * k + 0.2 * (k > 9))
            hName("Arial")
            hSize(8)
            hprint(k.ToString, graph)
            hSize(10)
            hlocate(wiersz, kolumna - 0.6)
            hprint("°", graph)
            hSize(8)
        Next k
        ' ow = przedział od góry
        ow = 3
        ik2 = 0
        hName("Astrolog1")
        hSize(16)
        For i = 1 To 17
            If s(i) < 1000 And (wysCer = True Or i <> 6) And (wysEri = True Or i <> 12) And (wysCzK = True Or i <> 16) And (wysChi = True Or i <> 17) And ((i <> 6 And i <> 11 And i <> 12 And i <> 17) Or (y >= -1 And y < 2500)) And i <> 13 And i <> 14 Then
                ik2 = ik2 + 1
                ow = ow + 5.45
                hlocate(ow, 90)
                ' The sign index is Int(s/30)+1, so s = 75 gives sign 3 and x1 = 15 on the next
                ' lines.
                da(i) = Int(s(i) / 30) + 1 : kredka(1) : hprint(Mid(zzod, da(i), 1), graph) : kredka(16)
                ' pozycja tylko w znaku
                x1 = s(i) - 30 * Int(s(i) / 30)
                ' 7·0.5714 ≈ 4 and 7·2.9143 ≈ 20.4, so the marker lands on the grid column for x1;
                ' x1 = 15 gives x ≈ 310, the 15° line. The small circle sits on the bottom edge
                ' and the radius-12 circle in the body's own row at 21 + 30·ik2.
                barwa2(i) : okrag(7 * CSng(0.5714 + 2.9143 * x1), ij, 1, atrament, graph) : hlocate(ow, -0.4 + 2.9143 * x1) : hprint(Mid(pla, i, 1), graph)
                okrag(7 * CSng(0.5714 + 2.9143 * x1), 21 + 30 * ik2, 12, atrament, graph)
            End If
        Next i
        skalaX = skalaX
        skalaY = skalaY
        If orient = True And drukuj = False Then trans = False : AktForm = 3
        hlocate(94 + 5.5 * (15 - ik1) * (orient = False Or drukuj = True) + 87 * (orient = True And drukuj = False), 1 - 8.5 * (orient = True And drukuj = False))
        For i = 1 To 17
            ' This pass lists every body with a valid position and ignores the display flags used
            ' for the grid.
            If i <> 13 And i <> 14 And s(i) < 1000 Then
                x1 = s(i)
                karet = ka(i)
                drukujPozycje(i, 3, graph)
                ow = wiersz
                da(i) = Int(s(i) / 30) + 1 : hlocate(ow + 0.2, kolumna) : kredka(1) : hprint(Mid(zzod, da(i), 1), graph) : kredka(16)
                hlocate(ow, 17 - 8.5 * (orient = True And drukuj = False))
                os = kolumna
                ok = os
                ' Partners run to 15, or to 16 when y is in [-1, 2500), because subtracting a True
                ' (-1) adds one.
                For j = 1 To 15 - (y >= -1 And y < 2500)
                    If j <> i And j <> 13 And j <> 14 And s(j) < 1000 Then
                        x2 = s(i) - s(j)
                        ' Reduces the difference into [0, 360) and then folds it to at most 180;
                        ' for example 10 − 350 = −340 becomes 20.
                        x2 = x2 - 360 * Int(x2 / 360)
                        If x2 > 180 Then x2 = 360 - x2
                        For co = 0 To 6
                            ' Tests the seven multiples of 30° from 0 to 180, each against its own
                            ' orb zasp(0, j, i, co+1), so one pair can print more than one entry
                            ' when orbs overlap.
                            If Math.Abs(x2 - (30 * co)) <= zasp(0, j, i, co + 1) Then
                                If kolumna > 85 Then ' równoznaczne wierszowi 23! UWAGA: cały fragment z wiersze się powtarza
                                    ow = ow + 2.3 : hlocate(ow, os) : ok = os
                                End If
                                barwa1(co + 1)
                                hName("Astrolog1")
                                hlocate(wiersz, kolumna) : hprint(Mid(kk, co + 1, 1), graph)
                                hlocate(ow + 0.2, kolumna - 0.5) : barwa2(j) : hprint(Mid(pla, j, 1), graph) : kredka(16)
                                ' zet is set to the distance from the exact aspect before
                                ' gwiazdyEklipt(2) runs. The printed degrees and minutes then come
                                ' from x1 and y1, with the minutes taken as two characters of ng
                                ' at 2·y1+1.
                                zet = Math.Abs(x2 - (30 * co))
                                hlocate(wiersz, kolumna + 1)
                                gwiazdyEklipt(2)
                                ' Within 0.5° of exact, the aspect colour is applied again for the
                                ' numbers.
                                If Math.Abs(x2 - (30 * co)) <= 0.5 Then barwa1(co + 1)
                                hName("Arial")
                                hlocate(ow, kolumna - 0.5) : hprint(Trim(Str(x1)), graph)
                                hSize(10) : hlocate(wiersz, kolumna - 0.7) : hprint("°", graph)
                                hlocate(wiersz, kolumna - 0.5)
                                hSize(9) : hprint(Mid(ng, CByte(2 * y1 + 1), 2) + "'", graph)
                                kredka(16)
                                ' Entries on one line are 10 columns apart.
                                ok = ok + 10 : hlocate(ow, ok)
                            End If
                        Next co
                    End If
                Next j
                hlocate(ow + 2.3, 1 - 8.5 * (orient = True And drukuj = False))
            End If
        Next i
        hlocate(ow + 3.5, 1 - 8.5 * (orient = True And drukuj = False))
        hSize(6.5)
        hName("Arial")
        hprint(copy, graph)
        If orient = True And drukuj = False Then AktForm = 1
        wloz = False
    End Sub
    ''' <summary>
    ''' Moves s2 and xx2 into sA and xA after saving the old values in the ...kon arrays, and clears
    ''' avrad after saving it in avkon. It then rebuilds avrad from s2: for each of 18 aspect angles
    ''' f and each pair of valid, distinct points among 20, avrad(p, k) gets f when their separation
    ''' is within orb.
    ''' </summary>
    Public Sub aspkont()
        Dim p As Short
        For p = 1 To 20
            skon(p) = sA(p)
            sA(p) = s2(p)
            For k = 1 To 20
                avkon(p, k) = avrad(p, k)
                avrad(p, k) = 0
            Next k
        Next p
        For p = 1 To 12
            xkon(p) = xA(p)
            xA(p) = xx2(p)
        Next p
        For f = 1 To 18
            ' f 1–7 give 0 to 180 in steps of 30 and reset ha(f); f 8–11 give 36, 72, 108 and 144;
            ' f 12–14 give 360/7, 45 and 40; f 15–18 give 135, 20, 80 and 100.
            If f < 8 Then dasp = 30 * (f - 1) : ha(f) = 0 _
            Else If f < 12 Then dasp = 36 * (f - 7) _
            Else If f < 15 Then dasp = 360 / (f - 5) _
            Else If f = 15 Then dasp = 135 _
            Else If f = 16 Then dasp = 20 _
            Else If f = 17 Then dasp = 80 _
            Else If f = 18 Then dasp = 100
            For p = 1 To 20
                For k = 1 To 20
                    ' Validity is tested on s, but the separation is measured on s2.
                    If s(k) < 1000 And s(p) < 1000 And k <> p Then
                        t(p, k) = Math.Abs(s2(p) - s2(k))
                        If t(p, k) > 180 Then
                            t(p, k) = 360 - t(p, k)
                        End If
                        ' Points 19 and 20 borrow the orbs of point 13, and the pair 19–20 uses
                        ' the 13–14 orb.
                        If (k = 19 And p = 20) Or (k = 20 And p = 19) Then
                            zasp(1, p, k, f) = zasp(1, 13, 14, f)
                        ElseIf p = 19 Or p = 20 Then
                            zasp(1, p, k, f) = zasp(1, 13, k, f)
                        ElseIf k = 19 Or k = 20 Then
                            zasp(1, p, k, f) = zasp(1, p, 13, f)
                        End If
                        ' f rises through the outer loop, so a later matching angle overwrites an
                        ' earlier one and avrad keeps the highest f that fits.
                        If (t(p, k) >= dasp - zasp(1, p, k, f) And t(p, k) <= dasp + zasp(1, p, k, f)) Or zasp(1, p, k, f) = 0 Then
                            avrad(p, k) = f
                        End If
                    End If
                Next k
            Next p
        Next f
    End Sub
    ''' <summary>
    ''' Sets gr(j, i) to 1 when u and t lie on the same side of dasp and t is nearer to it, subject
    ''' to the extra checks for 0 and 180, and to 0 otherwise.
    ''' </summary>
    Public Sub aspel(ByVal j As Short, ByVal i As Short)
        Dim odchU As Double = Math.Abs(u(j, i) - dasp)
        Dim odchT As Double = Math.Abs(t(j, i) - dasp)
        Dim kw1elekc As Double
        Dim kw2elekc As Double
        Dim kw1 As Double
        Dim kw2 As Double
        ' For an election chart, body 2 stands in for i, and the values come from wpam and spam.
        If horoskop = "elekcja" Then
            kw1elekc = wpam(2) : kw2elekc = wpam(j)
            kw1 = spam(2) : kw2 = spam(j)
        Else
            kw1elekc = w(i) : kw2elekc = w(j)
            kw1 = s(i) : kw2 = s(j)
        End If
        gr(j, i) = 0
        If Math.Sign(u(j, i) - dasp) = Math.Sign(t(j, i) - dasp) And odchU > odchT Then
            If dasp <> 0 And dasp <> 180 Then
                gr(j, i) = 1
            ElseIf dasp = 0 Then
                ' For a conjunction, the w gap and the s gap must also agree: the same sign with
                ' both gaps on the same side of 60, or opposite signs with the gaps on opposite
                ' sides of 60. A gap of exactly 60 never passes, and And binds tighter than Or
                ' here.
                If Math.Sign(kw2elekc - kw1elekc) = Math.Sign(kw2 - kw1) Then
                    If Math.Abs(kw2elekc - kw1elekc) < 60 And Math.Abs(kw2 - kw1) < 60 Or _
                     Math.Abs(kw2elekc - kw1elekc) > 60 And Math.Abs(kw2 - kw1) > 60 Then
                        gr(j, i) = 1
                    End If
                ElseIf Math.Abs(kw2elekc - kw1elekc) > 60 And Math.Abs(kw2 - kw1) < 60 Or _
                     Math.Abs(kw2elekc - kw1elekc) < 60 And Math.Abs(kw2 - kw1) > 60 Then
                    gr(j, i) = 1
                End If
            ElseIf dasp = 180 Then
                ' For an opposition, both gaps must lie on the same side of 180.
                If Math.Sign(Math.Abs(kw2elekc - kw1elekc) - dasp) = Math.Sign(Math.Abs(kw2 - kw1) - dasp) Then gr(j, i) = 1
            End If
        End If
    End Sub
    ''' <summary>
    ''' When jest = 1, draws one glyph pair, marks its gf cells at level k1 + 1 and sets gfa so that
    ''' astro6 stops searching.
    ''' </summary>
    Public Sub astro5(ByVal i As Short, ByVal graph As Graphics)
        If jest = 1 Then
            hName("Astrolog1") : hSize(10) : AktForm = 1
            ' Each boolean term is -1 when true, so band 2 moves the row by 67.5 and then by a
            ' per-region amount; h1 adds the stacking offset from astro6.
            hlocate(5 - 67.5 * (g1 = 2) + h1 - 34.5 * (g1 = 2 And astromapa = "Europa") - 43 * (g1 = 2 And astromapa = "Afryka") - _
            35.5 * (g1 = 2 And astromapa = "Azja") - 34.5 * (g1 = 2 And (astromapa = "Bliski Wschód" Or astromapa = "Ameryka Północna")) - _
            12.5 * (g1 = 2 And astromapa = "Australia") + 6.5 * (g1 = 2 And astromapa = "Ameryka Środkowa") - _
            42.5 * (g1 = 2 And astromapa = "Ameryka Południowa"), ok + l1)
            If l0 = 1 Then
                Select Case b(lp)
                    Case 1 : hprint("-", graph)
                    Case 2 : hprint("4", graph)
                End Select
            ElseIf l0 = 0 Then
                If i < 14 Then hprint(".", graph) Else hprint("5", graph)
            End If
            hlocate(3 - 67.5 * (g1 = 2) + h1 - 34.5 * (g1 = 2 And astromapa = "Europa") - 43 * (g1 = 2 And astromapa = "Afryka") - _
            35.5 * (g1 = 2 And astromapa = "Azja") - 34.5 * (g1 = 2 And (astromapa = "Bliski Wschód" Or astromapa = "Ameryka Północna")) - _
            12.5 * (g1 = 2 And astromapa = "Australia") + 6.5 * (g1 = 2 And astromapa = "Ameryka Środkowa") - _
            42.5 * (g1 = 2 And astromapa = "Ameryka Południowa"), ok + l1) : hSize(10)
            ' Glyph index 13 maps to 15, and with l0 = 0 indices above 13 drop by 13, so 26 also
            ' maps to 15 and 20 maps to 7.
            hprint(Mid(pla, i - 2 * (i = 13 Or i = 26) - 13 * (i > 13) * (l0 = 0), 1), graph)
            gfa = 1 : gf(g1, ok) = k1 + 1 : gf(g1, ok + l2) = k1 + 1
        End If
    End Sub
    Public Sub astro6(ByVal i As Short, ByVal graph As Graphics)
        ' Band g1 is 1 when vp exceeds the region's threshold (0, 30, 50 or −20) and 2 otherwise.
        l0 = 1 : lp = 5
        If (astromapa = "Afryka" Or astromapa = "Azja" Or astromapa = "Ameryka Południowa") And vp > 0 Or _
           (astromapa = "Ameryka Północna" Or astromapa = "Ameryka Środkowa" Or astromapa = "Bliski Wschód") And vp > 30 Or _
           astromapa = "Europa" And vp > 50 Or _
           astromapa = "Australia" And vp > -20 Then g1 = 1 Else g1 = 2
        ik2 = lp : Call astrooś(i) : k1 = 0
        If astromapa = "Świat" Then
            ' The column comes from a(5) after astrooś: the world map scales it by 642/5040, other
            ' maps divide by 7, and the result is rounded and kept at least 1; a(5) = 350 gives
            ' column 50.
            ok = Int(642 * a(lp) / 5040 + 0.5)
        Else
            ok = Int(a(lp) / 7 + 0.5)
        End If
        If ok = 0 Then ok = 1
        Do
            ' h1 shifts by 4 per level, in opposite directions for the two bands.
            h1 = k1 * (4 * (g1 = 1) - 4 * (g1 = 2))
            ' gf holds the level each column is filled to. The pair is tried at ok and a neighbour
            ' first, then one or two columns over, staying within columns 1 to 91.
            If gf(g1, ok) = k1 Then
                If gf(g1, ok + 1) <= k1 And ok + 1 <= 91 Then
                    l1 = 0 : l2 = 1 : Call astro5(i, graph)
                ElseIf gf(g1, ok - 1) <= k1 And ok - 1 >= 1 Then
                    l1 = -1 : l2 = -1 : Call astro5(i, graph)
                End If
            ElseIf gf(g1, ok + 1) = k1 Then
                If gf(g1, ok + 2) <= k1 And ok + 2 <= 91 Then
                    l1 = 1 : gf(g1, ok + 1) = k1 + 1 : l2 = 2 : Call astro5(i, graph)
                End If
            ElseIf gf(g1, ok - 1) = k1 And ok > 1 Then
                If gf(g1, ok - 2) <= k1 And ok - 2 >= 1 Then
                    l1 = -2 : gf(g1, ok - 2) = k1 + 1 : l2 = -1 : Call astro5(i, graph)
                End If
            End If
            ' Stops once astro5 has drawn; otherwise tries the next level and gives up after 25
            ' levels.
            If gfa <> 0 Then gfa = 0 : Exit Do
            k1 = k1 + 1
        Loop Until k1 = 25
    End Sub
    ''' <summary>
    ''' Places a glyph in a side strip by searching for a free row near ow; gf column 0 is used when
    ''' ok ≤ 4 and column 3 otherwise, since 3 + 3·True is 0.
    ''' </summary>
    Public Sub astrobok(ByVal i As Short, ByVal graph As Graphics)
        ' x2 here is the module-level value, not the local in aspefedyn.
        If astromapa <> "Świat" Then ow = Int(x2 / 5.5 + 0.5)
        h2 = 1 : h3 = 1
        hName("Astrolog1")
        Do While gfa = 0 And ow > 6 And ow < 159
            ' A row is free only when the gf marks at ow−7, ow−6 and ow−5 are all zero; the glyph
            ' then marks ow−6.
            If gf(3 + 3 * (ok <= 4), ow - 6) = 0 And gf(3 + 3 * (ok <= 4), ow - 7) = 0 And gf(3 + 3 * (ok <= 4), ow - 5) = 0 Then
                hlocate(ow, ok - 18.8 * (astromapa <> "Świat" And astromapa <> "Ameryka Południowa" And ok >= 86) + _
                -(astromapa = "Ameryka Środkowa" Or astromapa = "Azja" Or _
                astromapa = "Bliski Wschód") * (ok >= 86) + 1.5 * (astromapa = "Australia" And ok >= 86) + 0.15 * (astromapa = "Europa" And ok > 86))
                If b(lp) = 1 Then
                    hprint("-", graph)
                ElseIf b(lp) = 2 Then
                    hprint("4", graph)
                End If
                hlocate(wiersz, kolumna - 1) : hprint(Mid(pla, i - 2 * (i = 13), 1), graph) : gfa = 1 : gf(3 + 3 * (ok <= 4), ow - 6) = 1
            Else
                ' Probes follow the h2/h3 steps, so from row 50 they go 51, 50, 52, 50, 53, until
                ' a free row is found or ow leaves 7 to 158.
                ow = ow + h3 * h2
                If h3 = -1 Then h2 = h2 + 1
                h3 = -h3
            End If
        Loop
        gfa = 0
    End Sub
End Module
