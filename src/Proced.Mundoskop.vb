' Draws a mundoscope chart onto the given Graphics. It prepares positions, recomputing them in
' ingress and transit modes, then lists each shown body's s1 value with the Roman numeral of its
' 30-degree segment, fixes entries 13, 14 and 18, and draws the wheel through kolko. In transit
' mode ("tmundoskop") a second list is built in s2 from sAmund, and an aspect grid read from
' tabAsp ends the page early; otherwise aspekty, tabelar and stopka run, optionally under a
' translation. When mundowyraz is set, the 135 catalogue stars are projected into the same 0–360
' frame, and those near an axis or a shown body are marked and labelled, with a local occupancy
' grid keeping the labels apart. All state passes through module-level arrays, flags and mode
' strings (horoskop, aw, bw), so the routines called here see whatever this method has set before
' each call.
Option Strict Off
Option Explicit On

Imports System.Drawing.Drawing2D
Partial Module Proced
    Public Sub mundoskop(ByVal graph As Graphics)
        'drukowanie mundoskopów
        Dim miesiace As String
        ' Twelve 4-character slots, one per 30-degree segment. Slot n starts at 4n-3, so da = 3
        ' reads characters 9–12, "III ", which Trim turns into "III".
        miesiace = " I   II III  IV  V   VI VII VIII IX  X  XI  XII "
        ' ReDim without Preserve reallocates wysokosc with indices 0–17 and resets every element,
        ' so nothing from an earlier chart survives.
        ReDim wysokosc(17)
        Dim w(,) As Boolean
        ' Label-placement grid. The first index is a text row (ny/5.5 plus an offset, 0–90) and
        ' the second is a lane 0–6 beside the star mark; True means a name is already printed
        ' there. Different sectors below use lanes 0/1, 2/3, 4, 5 and 6.
        ReDim w(90, 6) 'stan zajętości miejsc na kole zodiakalnym
        ' For each text row this holds either the rounded angle of the star last labelled there
        ' (top and bottom sectors) or the column width of a name placed in lane 2 or 0, which
        ' lanes 5 and 4 add as an offset.
        Dim dz(90) As Integer
        Dim i As Short, j As Short, k As Short, l As Short, m As Short
        Dim t As Short
        Dim f1 As Single
        Dim xp As Double, yp As Double
        ' Only ingress and transit charts run wpiszTytuł, czasgw and pozycje("") before anything
        ' reads the position arrays; other modes use the values the arrays already hold.
        If (aw = "ingres" Or horoskop = "tmundoskop") Then
            wpiszTytuł()
            czasgw()
            pozycje("")
        End If
        ' ved also triggers ayanamsa and its drawing before any position is shifted by aya.
        If ved = True Then
            ayanamsa()
            wykreslAyanamse(graph)
        End If
        ' v becomes days after JD 2451545, and tn is that span in 36525-day units. Both are set
        ' before nutacja and epsylon are called.
        v = jd - 2451545
        tn = v / 36525
        nutacja()
        epsylon()
        hSize(9)
        'przejście do un. ZERO-PUNKTU
        If (ved = True And (aw = "ingres" Or horoskop = "tmundoskop")) Then
            ' With ved on, aya is added to each s entry and the result is wrapped into 0–360. For
            ' example, 350 + 25 = 375, minus 360*Int(1.04), gives 15. The listing loop subtracts
            ' aya again for bodies that pass its filter.
            For i = 1 To 17
                s(i) = s(i) + aya
                s(i) = s(i) - 360 * Int(s(i) / 360)
            Next i
        End If
        'tło
        For i = 1 To 12
            ' Twelve segment origins: 0, 30, …, 330. xx1 keeps them so the star pass can test
            ' closeness to xx1(1), xx1(4), xx1(7) and xx1(10), that is 0, 90, 180 and 270.
            x(i) = (i - 1) * 30
            xx1(i) = x(i)
        Next
        hName("Arial")
        ' The heading depends on horoskop; any other value prints no heading.
        If horoskop = "mundoskop" Then
            hlocate(13, 1)
            hprint("pozycja planet w d.Campanusa", graph)
            hprint("", graph)
            hprint("Pierwszego Wertykału", graph)
        ElseIf horoskop = "tmundoskop" Then
            hlocate(10, 1)
            hprint("     &", graph)
            hprint("", graph)
            osobaA(graph)
            ' In transit mode osobaA prints between the two headings, and the second heading is
            ' placed relative to wiersz as it stands after that call.
            hlocate(wiersz + 2, 1)
            hprint("pozycja planet tranzytowych", graph)
            hprint("", graph)
            hprint("w d. Campanusa Pierwszego Wertykału", graph)
        End If
        hlocate(wiersz + 3, 1)
        For j = 1 To 17
            ' This filter recurs throughout. 13, 14 and 16 are never listed; 6, 12 and 17 are
            ' listed only when wysCer, wysEri and wysChi are set; and 6, 11, 12 and 17 are dropped
            ' whenever y is below -1 or at least 2500. For example, with y = 3000, j = 11 is
            ' skipped whatever the flags say.
            If Not ((wysCer = False And j = 6) Or (wysEri = False And j = 12) Or j = 13 Or j = 14 Or j = 16 Or (wysChi = False And j = 17) Or ((j = 6 Or j = 11 Or j = 12 Or j = 17) And (y < -1 Or y >= 2500))) Then
                If aw = "ingres" Or horoskop = "tmundoskop" Then
                    ' Only j = 1, 2 and 15 get ygrek and rek. Angles are multiplied by q before
                    ' the trig calls, and the results are divided by q.
                    If j < 3 Or j = 15 Then
                        'rektascencja
                        ygrek(j) = Math.Sin(va(j) * q) * Math.Cos(eps) + Math.Sin(eps) * Math.Cos(va(j) * q) * Math.Sin(s(j) * q)
                        ' The arcsine of the value just computed is taken as Atan(x / Sqrt(1 -
                        ' x²)).
                        ygrek(j) = Math.Atan(ygrek(j) / Math.Sqrt(1 - ygrek(j) * ygrek(j))) / q
                        x1 = Math.Cos(eps) * Math.Cos(va(j) * q) * Math.Sin(s(j) * q) - Math.Sin(eps) * Math.Sin(va(j) * q)
                        y1 = Math.Cos(va(j) * q) * Math.Cos(s(j) * q)
                        rek(j) = Math.Atan(x1 / y1)
                        ' Atan alone returns -π/2..π/2. Because a True comparison is -1 in VB,
                        ' subtracting pi*(y1 < 0) adds pi when y1 is negative, and the next line
                        ' adds pi2 when x1 < 0 and y1 > 0. For example, x1 = -1 and y1 = 1 give
                        ' Atan = -π/4, and then pi2 is added.
                        rek(j) = rek(j) - pi * (y1 < 0)
                        rek(j) = rek(j) - pi2 * ((x1 < 0 And y1 > 0))
                        rek(j) = rek(j) / q
                    End If
                    'przejście z un. ZERO-PUNKT
                    If ved = True Then
                        s(j) = s(j) - aya
                        s(j) = s(j) - 360 * Int(s(j) / 360)
                    End If
                End If
                ' s1(j) comes from sAmund for a plain mundoskop and from obliczZD's ZD otherwise.
                ' For bw = "mundo", the two swap calls bracket obliczZD so that it runs with
                ' rek(j) and rekA(j) exchanged, and the second call puts them back.
                If horoskop = "mundoskop" And bw <> "mundo" Then
                    s1(j) = sAmund(j)
                ElseIf bw = "mundo" Then
                    swap(rek(j), rekA(j))
                    obliczZD(j)
                    s1(j) = ZD
                    swap(rek(j), rekA(j))
                Else
                    obliczZD(j)
                    s1(j) = ZD
                End If
                ' w1 keeps a copy of s1. da(j) is the 1-based 30-degree segment and holds 1..12
                ' while s1(j) lies in 0–360; for example, s1 = 75 gives Int(2.5) + 1 = 3.
                w1(j) = s1(j)
                x1 = s1(j)
                da(j) = Int(x1 / 30) + 1
                hName("Arial")
                drukujPozycje(j, 3, graph)
                ' This colour applies to the segment numeral printed next, after drukujPozycje has
                ' printed its own part.
                If kolor = 0 Then
                    barwa = Color.Black
                Else
                    barwa = Color.Blue
                End If
                hName("Arial")
                hprint(Trim(Mid(miesiace, 4 * da(j) - 3, 4)), graph)
                ' Each listed body moves the print row 2.2 past wiersz, so skipped bodies leave no
                ' gap.
                hlocate(wiersz + 2.2, 1)
            End If
        Next j
        ' Entries 13 and 14, which the list excludes, get the fixed values 0 and 270. Entry 18 is
        ' set opposite 15 and wrapped: s1(15) = 200 gives 380, minus 360, so 20. The w1 copies
        ' match.
        s1(13) = 0
        w1(13) = 0
        s1(14) = 270
        w1(14) = 270
        s1(18) = s1(15) + 180
        s1(18) = s1(18) - 360 * Int(s1(18) / 360)
        w1(18) = s1(18)
        ' In transit mode a second column from sAmund goes into s2/w2, with the same filter and
        ' numeral labels. The numeral colour here is always blue, not chosen by kolor.
        If horoskop = "tmundoskop" Then
            barwa = atrament
            hlocate(wiersz + 2, 1)
            hprint("pozycja planet natalnych", graph)
            hprint("", graph)
            hprint("w d. Campanusa Pierwszego Wertykału", graph)
            hlocate(wiersz + 3, 1)
            'dla NATALA pozycje
            For j = 1 To 17
                If Not ((wysCer = False And j = 6) Or (wysEri = False And j = 12) Or j = 13 Or j = 14 Or j = 16 Or (wysChi = False And j = 17) Or ((j = 6 Or j = 11 Or j = 12 Or j = 17) And (y < -1 Or y >= 2500))) Then
                    s2(j) = sAmund(j)
                    w2(j) = s2(j)
                    x1 = s2(j)
                    da(j) = Int(x1 / 30) + 1
                    hName("Arial")
                    drukujPozycje(j, 3, graph)
                    barwa = Color.Blue
                    hName("Arial")
                    hprint(Trim(Mid(miesiace, 4 * da(j) - 3, 4)), graph)
                    hlocate(wiersz + 2.2, 1)
                End If
            Next j
            'tło
            For k = 1 To 12
                ' xx2 gets the same 0..330 segment origins as xx1.
                x(k) = (k - 1) * 30
                xx2(k) = x(k)
            Next
            ' These are the same fixed points as for s1: 13 at 0, 14 at 270, and 18 opposite 15.
            s2(13) = 0
            w2(13) = 0
            s2(14) = 270
            w2(14) = 270
            s2(18) = s2(15) + 180
            s2(18) = s2(18) - 360 * Int(s2(18) / 360)
            w2(18) = s2(18)
        End If
        ' All 17×17 pairs of tabAsp are cleared before kolko runs, so the transit aspect listing
        ' below sees only entries set for this chart.
        For l = 1 To 17
            For m = 1 To 17
                tabAsp(l, m) = 0
            Next
        Next
        kolko(graph)
        'GWIAZDY
        If mundowyraz = True Then
            ' aw is set to "2" before wczytajGwiazdy. Afterwards gw1…gw7 are read as fixed-width
            ' records with one slot per star i.
            aw = "2"
            wczytajGwiazdy()
            ' Every row starts at 90, so the angular test in the top and bottom sectors has a
            ' value on rows not yet used.
            For k = 0 To 90
                dz(k) = 90
            Next

            s1(19) = 180
            s1(20) = 90
            For i = 1 To 135
                gwiazda(i) = False
                wyraz1 = Mid(gw1, 17 * i - 16, 17) 'nazwa gwiazdy
                wyraz0 = Mid(gw2, 4 * i - 3, 4)
                ' Record i of gw4 is 10 characters: hours, minutes and seconds, converted to
                ' degrees at 15 per hour, 1/4 per minute and 1/240 per second. For example, 02,
                ' 30, 00.0 gives 30 + 7.5 = 37.5.
                pde0 = 15 * Val(Mid(gw4, 10 * i - 9, 2)) + Val(Mid(gw4, 10 * i - 7, 2)) / 4 + Val(Mid(gw4, 10 * i - 5, 6)) / 240
                ' gw5 holds degrees, minutes and seconds in the same 10-character layout, and a
                ' tenth character of "S" makes the value negative. For example, 12, 30, 36 gives
                ' 12.51.
                pdk0 = Val(Mid(gw5, 10 * i - 9, 2)) + Val(Mid(gw5, 10 * i - 7, 2)) / 60 + Val(Mid(gw5, 10 * i - 5, 5)) / 3600
                If Mid(gw5, 10 * i, 1) = "S" Then
                    pdk0 = -pdk0
                End If
                'precesja
                dpde0 = tau * Val(Mid(gw6, 8 * i - 7, 8)) / 36000
                pde0 = pde0 + dpde0
                dpdk0 = tau * Val(Mid(gw7, 8 * i - 7, 8)) / 36000
                pdk0 = pdk0 + dpdk0
                aberracja()
                precel(i)
                pdk = pdk
                pde = pde
                ' roznica is the separation of lc and pde, folded to 0–180, and dopelnienie is its
                ' supplement. The smaller of the two, najmn, lies in 0–90 and records the side:
                ' near when najmn = roznica, far otherwise. For example, lc 10 and pde 250 give
                ' 240, which folds to 120; the supplement is 60, so najmn = 60 on the far side.
                Dim roznica As Double = Math.Abs(lc - pde)
                If roznica > 180 Then
                    roznica = 360 - roznica
                End If
                Dim dopelnienie As Double = 180 - roznica
                Dim najmn As Double
                If dopelnienie < roznica Then
                    najmn = dopelnienie
                Else
                    najmn = roznica
                End If
                ' Only an exact 90 takes this formula, built from bm and pdk alone; 89.999 goes
                ' through the general branch.
                If najmn = 90 Then
                    ZD = 90 - Math.Atan(Math.Sin(Math.Abs(bm) * q) * Math.Tan(pdk * q)) / q
                Else
                    ' In the general case, zd0 and h1 come from bm and najmn. h2 subtracts |pdk|
                    ' from h1 when pdk and bm share a sign on the near side or differ on the far
                    ' side, and adds it in the other two cases.
                    Dim zd0 As Double = Math.Atan(Math.Cos(bm * q) * Math.Tan(najmn * q)) / q
                    Dim h1 As Double = Math.Atan(Math.Tan(Math.Abs(bm) * q) * Math.Cos(najmn * q)) / q
                    Dim h2 As Double
                    If Math.Sign(pdk) = Math.Sign(bm) Then
                        If najmn = roznica Then
                            h2 = h1 - Math.Abs(pdk * q) / q
                        Else
                            h2 = h1 + Math.Abs(pdk * q) / q
                        End If
                    ElseIf najmn = roznica Then
                        h2 = h1 + Math.Abs(pdk * q) / q
                    Else
                        h2 = h1 - Math.Abs(pdk * q) / q
                    End If
                    Dim h3 As Double
                    ' When h1 equals |pdk| exactly, h2 and h3 are forced to 0, leaving ZD = zd0.
                    If h1 = Math.Abs(pdk * q) / q Then
                        h2 = 0
                        h3 = 0
                    Else
                        h3 = Math.Atan(Math.Sin(Math.Abs(bm) * q) * Math.Sin(najmn * q) * Math.Tan(h2 * q)) / q
                    End If
                    ZD = zd0 + h3
                    ' kat = (pde − lc), wrapped to 0–360, picks the half. The near side maps to
                    ' 270 ± ZD and the far side to 90 ∓ ZD. For example, the near side with kat 30
                    ' and ZD 20 gives 290; the far side with kat 200 and ZD 20 gives 110.
                    Dim kat As Double = pde - lc
                    kat = kat - 360 * Int(kat / 360)
                    If najmn = roznica Then
                        If kat < 180 Then
                            ZD = 270 + ZD
                        Else
                            ZD = 270 - ZD
                        End If
                    ElseIf najmn = dopelnienie Then
                        If kat < 180 Then
                            ZD = 90 - ZD
                        Else
                            ZD = 90 + ZD
                        End If
                    End If
                End If
                ' pa(i) wraps ZD into 0–360 and is copied to gwiazZod. wyraz and gwAP(i, 0) are
                ' reset so a star carries only this chart's matches.
                pa(i) = ZD - 360 * Int(ZD / 360)
                gwiazZod(i) = pa(i)
                wyraz = Nothing
                gwAP(i, 0) = Nothing
                ' Axes are tested first, within 3 degrees, in the order Asc, MC, Dsc, IC, so a
                ' star matches at most one axis. The > 357 test catches wrap-around: pa = 358.5 is
                ' 358.5 from 0 and counts as Asc. A two-character slice of nd is appended as the
                ' match code.
                If Math.Abs(pa(i) - xx1(1)) < 3 Or Math.Abs(pa(i) - xx1(1)) > 357 Then
                    gwiazda(i) = True
                    wyraz = "Asc"
                    gwAP(i, 0) = gwAP(i, 0) + Mid(nd, 27, 2)
                ElseIf Math.Abs(pa(i) - xx1(10)) < 3 Or Math.Abs(pa(i) - xx1(10)) > 357 Then
                    gwiazda(i) = True
                    wyraz = "MC"
                    gwAP(i, 0) = gwAP(i, 0) + Mid(nd, 29, 2)
                ElseIf Math.Abs(pa(i) - xx1(7)) < 3 Or Math.Abs(pa(i) - xx1(7)) > 357 Then
                    gwiazda(i) = True
                    wyraz = "Dsc"
                    gwAP(i, 0) = gwAP(i, 0) + Mid(nd, 39, 2)
                ElseIf Math.Abs(pa(i) - xx1(4)) < 3 Or Math.Abs(pa(i) - xx1(4)) > 357 Then
                    gwiazda(i) = True
                    wyraz = "IC"
                    gwAP(i, 0) = gwAP(i, 0) + Mid(nd, 41, 2)
                Else
                    ' Otherwise each body 1–18 that is not excluded is tested within 1.5 degrees.
                    ' A value of 1000 in s1 excludes the body, and 16 is also dropped in a plain
                    ' mundoskop or without wysCzK. Several bodies can match, each appending its nd
                    ' slice at 2·pl+1; for example, pl = 3 reads characters 7–8. Wrap-around is
                    ' not applied for 13 and 14.
                    For pl As Integer = 1 To 18
                        If Not (s1(pl) = 1000 Or (wysCer = False And pl = 6) Or (wysEri = False And pl = 12) Or ((wysCzK = False Or horoskop = "mundoskop") And pl = 16) Or (wysChi = False And pl = 17) Or ((pl = 6 Or pl = 11 Or pl = 12 Or pl = 17) And (y < -1 Or y >= 2500))) Then
                            If (Math.Abs(pa(i) - s1(pl)) < 1.5) Or (Math.Abs(pa(i) - s1(pl)) > 358.5 And pl <> 13 And pl <> 14) Then
                                gwiazda(i) = True
                                wyraz = "Planeta"
                                gwAP(i, 0) = gwAP(i, 0) + Mid(nd, 2 * pl + 1, 2)
                            End If
                        End If
                    Next
                End If

                If gwiazda(i) = True Then
                    ' Only matched stars are drawn. The mark uses angle stb + pa(i), and zet0 is
                    ' that angle wrapped to 0–360, which picks the labelling sector below.
                    mx = m0 - fnx(231.75, stb + pa(i))
                    ny = n0 + fny(231.75, stb + pa(i))
                    zet0 = stb + pa(i)
                    zet0 = zet0 - 360 * Int(zet0 / 360)
                    If kolor = 0 Then
                        barwa = Color.Black
                    Else
                        barwa = Color.Red
                    End If
                    okrag(mx, ny, 1, barwa, graph)
                    hSize(7)
                    barwa = atrament
                    ' zet is the name's width in 7-point Arial divided by 7, which is the same
                    ' column unit as the mx/7 passed to hlocate.
                    Using fntMiara As New Font("Arial", 7, FontStyle.Regular)
                        zet = CInt(graph.MeasureString(Trim(Mid(gw1, 17 * i - 16, 17)), fntMiara).Width / 7)
                    End Using
                    ' Top sector (MC, or a body match at 330–30): the search starts one row past
                    ' the mark in lane 0. While that slot is taken, the label moves to lane 1 if
                    ' f1, the angular gap to the star last labelled on that row, exceeds zet by
                    ' more than 5, lane 1 is free and ny > -5.5; otherwise it goes one row
                    ' further. At placement, rows are spaced 1.2 apart.
                    If wyraz = "MC" Or (wyraz = "Planeta" And (zet0 >= 330 Or zet0 <= 30)) Then
                        ik = 1
                        lk = 0
                        ' ny is raised one unit at a time until the starting row index is at least
                        ' 0, which keeps the w and dz indices from going negative. Every sector
                        ' repeats this guard.
                        While ny / 5.5 + ik < 0
                            ny = ny + 1
                        End While
                        While w(CInt(ny / 5.5) + ik, lk)
                            f1 = Math.Abs(CInt(zet0) - dz(CInt(ny / 5.5) + ik))
                            If f1 > 180 Then
                                f1 = 360 - f1
                            End If
                            If lk = 0 And f1 - zet > 5 And Not w(CInt(ny / 5.5) + ik, 1) And ny > -5.5 Then
                                lk = 1
                            Else
                                ik = ik + 1
                            End If
                        End While
                        ' The row and dz are recorded so that later stars in this sector can test
                        ' their gap against this one.
                        hlocate(CInt(ny / 5.5) + 1.2 * ik + 0.5, mx / 7)
                        w(CInt(ny / 5.5) + ik, lk) = True
                        dz(CInt(ny / 5.5) + ik) = CInt(zet0)
                        hprint(Trim(Mid(gw1, 17 * i - 16, 17)), graph)
                    ElseIf wyraz = "Asc" Or (wyraz = "Planeta" And zet0 > 30 And zet0 <= 90) Then
                        ik = 0
                        lk = 0
                        While ny / 5.5 + ik < 0
                            ny = ny + 1
                        End While
                        While w(CInt(ny / 5.5) + ik, lk)
                            If Not w(CInt(ny / 5.5) + ik, 1) Then
                                lk = 1
                            ElseIf ik > 0 And CInt(ny / 5.5) > ik Then
                                ik = -ik
                            ElseIf ik < 0 And CInt(ny / 5.5) + Math.Abs(ik) < 90 Then
                                ik = -ik
                                ik = Math.Abs(ik) + 1
                            ElseIf ik = 0 And Math.Abs(ik) < 90 Then
                                ik = Math.Abs(ik) + 1
                            Else
                                If naszaStopka = True Then
                                    MsgBox("Pozycjonowanie gwiazdy " & Trim(Mid(gw1, 17 * i - 16, 17)), MsgBoxStyle.Information, "Pozycjonowanie gwiazd")
                                End If
                                Exit While
                            End If
                        End While
                        If lk = 0 Then
                            hlocate(CInt(ny / 5.5) + ik, mx / 7 - zet + 0.5)
                        Else
                            hlocate(CInt(ny / 5.5) + ik, mx / 7 + 0.5)
                        End If
                        w(CInt(ny / 5.5) + ik, lk) = True
                        hprint(Trim(Mid(gw1, 17 * i - 16, 17)), graph)
                    ElseIf wyraz = "Asc" Or (wyraz = "Planeta" And zet0 > 90 And zet0 <= 120) Then
                        ik = 0
                        lk = 2
                        While ny / 5.5 + ik < 0
                            ny = ny + 1
                        End While
                        While w(CInt(ny / 5.5) + ik, lk)
                            If Not w(CInt(ny / 5.5) + ik, 3) Then
                                lk = 3
                            ElseIf ik > 0 And CInt(ny / 5.5) > ik Then
                                ik = -ik
                            ElseIf ik < 0 And CInt(ny / 5.5) + Math.Abs(ik) < 90 Then
                                ik = -ik
                                ik = Math.Abs(ik) + 1
                            ElseIf ik = 0 And Math.Abs(ik) < 90 Then
                                ik = Math.Abs(ik) + 1
                            Else
                                If naszaStopka = True Then
                                    MsgBox("Pozycjonowanie gwiazdy " & Trim(Mid(gw1, 17 * i - 16, 17)), MsgBoxStyle.Information, "Pozycjonowanie gwiazd")
                                End If
                                Exit While
                            End If
                        End While
                        If lk = 2 Then
                            hlocate(CInt(ny / 5.5) + ik, mx / 7 - zet + 0.5)
                        Else
                            hlocate(CInt(ny / 5.5) + ik, mx / 7 + 2)
                        End If
                        w(CInt(ny / 5.5) + ik, lk) = True
                        hprint(Trim(Mid(gw1, 17 * i - 16, 17)), graph)
                    ElseIf wyraz = "Planeta" And zet0 > 120 And zet0 < 150 Then
                        ik = 0
                        lk = 6
                        While ny / 5.5 + ik < 0
                            ny = ny + 1
                        End While
                        While w(CInt(ny / 5.5) + ik, lk)
                            If ik > 0 And CInt(ny / 5.5) > ik Then
                                ik = -ik
                            ElseIf ik < 0 And CInt(ny / 5.5) + Math.Abs(ik) < 90 Then
                                ik = -ik
                                ik = Math.Abs(ik) + 1
                            ElseIf ik = 0 And Math.Abs(ik) < 90 Then
                                ik = Math.Abs(ik) + 1
                            Else
                                If naszaStopka = True Then
                                    MsgBox("Pozycjonowanie gwiazdy " & Trim(Mid(gw1, 17 * i - 16, 17)), MsgBoxStyle.Information, "Pozycjonowanie gwiazd")
                                End If
                                Exit While
                            End If
                        End While
                        hlocate(CInt(ny / 5.5) + ik, mx / 7 + 2)
                        w(CInt(ny / 5.5) + ik, lk) = True
                        hprint(Trim(Mid(gw1, 17 * i - 16, 17)), graph)
                    ElseIf wyraz = "IC" Or (wyraz = "Planeta" And zet0 >= 150 And zet0 <= 210) Then
                        ik = 1
                        lk = 2
                        While ny / 5.5 + ik < 0
                            ny = ny + 1
                        End While
                        While w(CInt(ny / 5.5) - ik, lk)
                            f1 = Math.Abs(CInt(zet0) - dz(CInt(ny / 5.5) - ik))
                            If f1 > 180 Then
                                f1 = 360 - f1
                            End If
                            If lk = 2 And f1 - zet > 5 And Not w(CInt(ny / 5.5) - ik, 3) Then
                                lk = 3
                            Else
                                ik = ik + 1
                            End If
                        End While
                        hlocate(CInt(ny / 5.5) - 1.2 * ik - 0.5, mx / 7)
                        w(CInt(ny / 5.5) - ik, lk) = True
                        dz(CInt(ny / 5.5) - ik) = CInt(zet0)
                        hprint(Trim(Mid(gw1, 17 * i - 16, 17)), graph)
                    ElseIf wyraz = "Dsc" Or (wyraz = "Planeta" And (zet0 > 210 And zet0 <= 270)) Then
                        ik = 0
                        lk = 2
                        While ny / 5.5 + ik < 0
                            ny = ny + 1
                        End While
                        While w(CInt(ny / 5.5) + ik, lk)
                            If Not w(CInt(ny / 5.5) + ik, 3) Then
                                lk = 3
                            ElseIf Not w(CInt(ny / 5.5) + ik, 5) And (zet0 < 240 And zet0 > 210) Then
                                lk = 5
                            ElseIf ik > 0 And CInt(ny / 5.5) > ik Then
                                ik = -ik
                            ElseIf ik < 0 And CInt(ny / 5.5) + Math.Abs(ik) < 90 Then
                                ik = -ik
                                ik = Math.Abs(ik) + 1
                            ElseIf ik = 0 And Math.Abs(ik) < 90 Then
                                ik = Math.Abs(ik) + 1
                            Else
                                If naszaStopka = True Then
                                    MsgBox("Pozycjonowanie gwiazdy " & Trim(Mid(gw1, 17 * i - 16, 17)), MsgBoxStyle.Information, "Pozycjonowanie gwiazd")
                                End If
                                Exit While
                            End If
                        End While
                        If lk = 2 Then
                            hlocate(CInt(ny / 5.5) + ik, mx / 7 + 2)
                            dz(CInt(ny / 5.5) + ik) = CInt(zet)
                        ElseIf lk = 3 Then
                            hlocate(CInt(ny / 5.5) + ik, mx / 7 - zet + 0.5)
                        ElseIf lk = 5 Then
                            hlocate(CInt(ny / 5.5) + ik, mx / 7 + dz(CInt(ny / 5.5) + ik) + 2)
                        End If
                        w(CInt(ny / 5.5) + ik, lk) = True
                        hprint(Trim(Mid(gw1, 17 * i - 16, 17)), graph)
                    ElseIf wyraz = "Dsc" Or (wyraz = "Planeta" And (zet0 > 270 And zet0 < 330)) Then
                        ik = 0
                        lk = 0
                        While ny / 5.5 + ik < 0
                            ny = ny + 1
                        End While
                        While w(CInt(ny / 5.5) + ik, lk)
                            If Not w(CInt(ny / 5.5) + ik, 1) Then
                                lk = 1
                            ElseIf Not w(CInt(ny / 5.5) + ik, 4) And (zet0 < 330 And zet0 > 300) Then
                                lk = 4
                            ElseIf ik > 0 And CInt(ny / 5.5) > ik Then
                                ik = -ik
                            ElseIf ik < 0 And CInt(ny / 5.5) + Math.Abs(ik) < 90 Then
                                ik = -ik
                                ik = Math.Abs(ik) + 1
                            ElseIf ik = 0 And Math.Abs(ik) < 90 Then
                                ik = Math.Abs(ik) + 1
                            Else
                                If naszaStopka = True Then
                                    MsgBox("Pozycjonowanie gwiazdy " & Trim(Mid(gw1, 17 * i - 16, 17)), MsgBoxStyle.Information, "Pozycjonowanie gwiazd")
                                End If
                                Exit While
                            End If
                        End While
                        If lk = 0 Then
                            hlocate(CInt(ny / 5.5) + ik, mx / 7 + 2)
                            dz(CInt(ny / 5.5) + ik) = CInt(zet)
                        ElseIf lk = 1 Then
                            hlocate(CInt(ny / 5.5) + ik, mx / 7 - zet + 0.5)
                        ElseIf lk = 4 Then
                            hlocate(CInt(ny / 5.5) + ik, mx / 7 + dz(CInt(ny / 5.5) + ik) + 2)
                        End If
                        w(CInt(ny / 5.5) + ik, lk) = True
                        hprint(Trim(Mid(gw1, 17 * i - 16, 17)), graph)
                    End If
                End If
            Next i
            ' This is drawn once, after the whole star loop.
            okrag(m0, n0, 235, atrament, graph)
        End If
        ' Transit mode lists aspects from tabAsp, one row per aspect type t and skipping 2 and 6,
        ' then ends the page here without the lupka, aspekty and tabelar path.
        If horoskop = "tmundoskop" Then
            hName("Astrolog4")
            hSize(9)
            'aspekty
            For t = 1 To 7
                ik = 0
                If Not (t = 2 Or t = 6) Then
                    For i = 1 To 17
                        If Not ((wysCer = False And i = 6) Or (wysEri = False And i = 12) Or i = 13 Or i = 14 Or i = 16 Or i > 18 Or (wysChi = False And i = 17) Or ((i = 6 Or i = 11 Or i = 12 Or i = 17) And (y < -1 Or y >= 2500))) Then
                            For j = 1 To 17
                                ' The i filter tests y and the j filter tests yyA; the exclusions
                                ' are otherwise the same as in the listing.
                                If Not ((wysCer = False And j = 6) Or (wysEri = False And j = 12) Or j = 13 Or j = 14 Or j = 16 Or j > 18 Or (wysChi = False And j = 17) Or ((j = 6 Or j = 11 Or j = 12 Or j = 17) And (yyA < -1 Or yyA >= 2500))) Then
                                    If tabAsp(i, j) = t Then
                                        ik = ik + 1
                                        ' ik counts boxes in the row, each 9 columns (63 px) wide;
                                        ' the third box starts at 7 × 18.5 = 129.5. For yp, True
                                        ' is -1, so (t > 1) and (t > 6) each pull the row back by
                                        ' 3.09, closing the gaps left by the skipped t = 2 and 6.
                                        ' As a result, t = 1, 3, 4, 5 and 7 land at rows 98.2,
                                        ' 101.29, 104.38, 107.47 and 110.56.
                                        xp = 7 * (0.5 + 9 * (ik - 1))
                                        yp = 5.5 * (98.2 + 3.09 * (t - 1) + 3.09 * (t > 1) + 3.09 * (t > 6))
                                        ' With kolAsp, the box is filled by type (t = 1; t = 3 or
                                        ' 5; other t values each have their own colour) and
                                        ' outlined in atrament. Otherwise the box is only
                                        ' outlined, and barwa2 and barwa1 colour the glyphs
                                        ' instead.
                                        If kolAsp = True Then
                                            xp = 7 * (0.5 + 9 * (ik - 1))
                                            yp = 5.5 * (98.2 + 3.09 * (t - 1) + 3.09 * (t > 1) + 3.09 * (t > 6))
                                            If t = 1 Then
                                                barwa = Color.FromArgb(255, 255, 128)
                                            ElseIf t = 3 Or t = 5 Then
                                                barwa = Color.FromArgb(128, 255, 128)
                                            Else
                                                barwa = Color.FromArgb(255, 128, 128)
                                            End If
                                            hProstokatPelny(xp, yp, xp + 63, yp + 17, graph)
                                            barwa = atrament
                                            hProstokatPusty(xp, yp, xp + 63, yp + 17, graph)
                                            ' The text row sits 1.3 rows below the box top yp/5.5,
                                            ' and the column is 1.5 columns inside the box. The
                                            ' four prints are the first body, the aspect glyph,
                                            ' the second body and ay(i, j).
                                            hlocate(99.5 + 3.09 * (t - 1) + 3.09 * (t > 1) + 3.09 * (t > 6), 2 + 9 * (ik - 1))
                                            hprint(Mid(pla4, i, 1), graph)
                                            hprint(Mid(kk4, t, 1), graph)
                                            hprint(Mid(pla4, j, 1), graph)
                                            hprint(ay(i, j), graph)
                                        Else
                                            barwa = atrament
                                            hProstokatPusty(xp, yp, xp + 63, yp + 17, graph)
                                            hlocate(99.5 + 3.09 * (t - 1) + 3.09 * (t > 1) + 3.09 * (t > 6), 2 + 9 * (ik - 1))
                                            barwa2(i)
                                            hprint(Mid(pla4, i, 1), graph)
                                            barwa1(t)
                                            hprint(Mid(kk4, t, 1), graph)
                                            barwa2(j)
                                            hprint(Mid(pla4, j, 1), graph)
                                            barwa = atrament
                                            hprint(ay(i, j), graph)
                                        End If
                                    End If
                                End If
                            Next
                        End If
                    Next
                End If
            Next

            stopka(graph)

            Exit Sub
        End If
        ' With lupka, the aspect and table output is drawn shifted by (660·skalaX, −220·skalaY),
        ' and the same offsets are kept in bmtx/bmty while the transform is active.
        If lupka = True Then
            graph.TranslateTransform(660 * skalaX, -220 * skalaY)
            bmtx = 660 * skalaX
            bmty = -220 * skalaY
        End If
        aspekty()

        tabelar(graph)
        stopka(graph)
        If lupka = True Then
            graph.ResetTransform()
        End If
        ' bmtx/bmty return to 0 on every path that reaches this point, which matches
        ' ResetTransform when lupka was set.
        bmtx = 0
        bmty = 0
    End Sub

End Module
