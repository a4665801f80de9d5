' Draws a dynamic-ephemeris page onto the given Graphics. It prints a header, then a chart with
' zodiac longitude across and declination up, plots a marker for each shown body, and ends with a
' text table of each body's position, declination and aspects to the other bodies. The calls
' czasgw and pozycje run first so that the positions in s are ready before any drawing. The chart
' loop stores each declination in ygrek, and the table loop later reads it back, so the chart must
' be drawn first. Text placement relies on the shared cursor wiersz/kolumna, which is read after
' each hprint to place the next piece.
Partial Module Proced



    Public Sub efemedyn(ByVal graph As Graphics)
        Dim nr As Int32
        Dim pom As Integer
        Dim roznica As Double
        Dim linia As Short
        Dim planeta As Short
        AktForm = 1
        grafik = False
        czasgw()
        pozycje("")
        hlocate(1, 29)
        hSize(10)
        hName("Arial")
        wstawLogo(graph)
        hprint("E F E M E R Y D Y   D Y N A M I C Z N E", graph)
        If ved Then
            hlocate(wiersz + 0.5, kolumna + 1)
            wykreslAyanamse(graph)
        End If
        hlocate(1, 1)
        hSize(9)
        zmiana = "h"
        SprawdzStrefe(1)
        datybiez()
        ' Centres the date line: pom is the text length plus 8, so the column 49 - pom / 2 moves
        ' left by half of that width.
        pom = Len(databiez + mt) + 8
        If orient And Not drukuj Then AktForm = 3
        ' CShort(True) is -1, so this row is 1 when orient is set and drukuj is not, and 4
        ' otherwise.
        hlocate(4 + 3 * CShort(orient And Not drukuj), 49 - pom / 2)
        hprint(databiez, graph)
        strefka(3, graph)
        hprint("   " + mt, graph)
        AktForm = 1
        hName("Arial")
        hSize(8)
        hlocate(85, 0.5)
        hprint("0", graph)
        hSize(10)
        hlocate(wiersz, kolumna - 0.5)
        hprint("°", graph)
        For nr = 1 To 12
            hName("Astrolog1")
            hSize(8)
            ' Each sign column is 51 drawing units wide; 51 / 7 ≈ 7.3 text columns, so label nr
            ' lands near the start of sign nr.
            hlocate(85.5, 7.3 * nr - 3.3)
            kredka(1)
            hprint(Mid(zzod, nr, 1), graph)
            kredka(16)
            hName("Arial")
            hlocate(85, 7.3 * nr - 0.5)
            hprint(Mid(nd, 6 * nr + 1, 2) + "0", graph)
            hSize(10)
            hlocate(wiersz, kolumna - 0.5)
            hprint("°", graph)
        Next nr
        ' Declination labels run from -35° to +35° in 5° steps, one per horizontal grid line.
        For nr = -7 To 7
            hSize(8)
            ' The CShort terms shift negative rows down by 0.1 and move the non-positive labels
            ' right by 0.2.
            hlocate(45 - 5.4 * nr - 0.1 * CShort(nr < 0), 89 - 0.2 * CShort(nr <= 0))
            If nr = 0 Then
                hprint("równik", graph)
            Else
                hprint(Right(Str(Math.Abs(5 * nr)), 2), graph)
                hSize(10)
                hlocate(wiersz, kolumna - 0.5)
                hprint("°", graph)
                hSize(8)
                hlocate(wiersz, kolumna - 0.8)
                If nr < 0 Then
                    hprint(" S", graph)
                ElseIf nr > 0 Then
                    hprint(" N", graph)
                End If
            End If
        Next nr
        ' Dotted lines mark every 5° of declination (30 units) and every 10° of longitude (17
        ' units). Solid lines mark the top edge, the equator at 250, the bottom edge, and each 30°
        ' sign boundary.
        For linia = 40 To 460 Step 30
            hlindot(0, linia, 612, linia, graph)
        Next linia
        For nr = 0 To 36
            hlindot(17 * nr, 40, 17 * nr, 460, graph)
        Next nr
        For nr = 0 To 2
            hline(0, 40 + 210 * nr, 612, 40 + 210 * nr, graph)
        Next nr
        For nr = 0 To 12
            hline(51 * nr, 40, 51 * nr, 460, graph)
        Next nr
        AktForm = 1
        kredka(16)
        hSize(16)
        hName("Astrolog1")
        ' Bodies are drawn from 17 down to 1, so lower numbers are painted last and sit on top
        ' where markers overlap.
        For nr = 17 To 1 Step -1
            ' And binds tighter than Or. A body is skipped when its s value is 1000 or more, when
            ' it is 13 or 14, when its wys flag is off (6, 12, 16, 17), or when y lies outside -1
            ' to 2499 (6, 11, 12, 17).
            If s(nr) < 1000.0# And Not (Not wysCer And nr = 6 Or Not wysEri And nr = 12 Or Not wysCzK And nr = 16 Or Not wysChi And nr = 17 Or (nr = 6 Or nr = 11 Or nr = 12 Or nr = 17) And (y < -1 Or y >= 2500) Or nr = 13 Or nr = 14) Then
                If nr < 3 Then
                    ' This is the sine of declination from latitude va, longitude s and eps. The
                    ' next line takes the arcsine as atan(x / sqrt(1 - x²)).
                    ygrek(nr) = Math.Sin(va(nr) * q) * Math.Cos(eps) + Math.Sin(eps) * Math.Cos(va(nr) * q) * Math.Sin(s(nr) * q)
                    ygrek(nr) = Math.Atan(ygrek(nr) / Math.Sqrt(1.0# - ygrek(nr) * ygrek(nr))) / q
                ElseIf nr = 6 Then
                    ygrek(6) = dekpla(1)
                ElseIf nr = 11 Then
                    ygrek(11) = dekpla(7)
                ElseIf nr = 12 Then
                    ygrek(12) = dekpla(6)
                ElseIf nr = 17 Then
                    ygrek(17) = dekpla(5)
                ElseIf nr = 15 Or nr = 16 Then
                    ygrek(nr) = Math.Sin(eps) * Math.Sin(s(nr) * q)
                    ygrek(nr) = Math.Atan(ygrek(nr) / Math.Sqrt(1.0# - ygrek(nr) * ygrek(nr))) / q
                End If
                barwa2(nr)
                ' Each 1° of longitude is 1.7 units (360° gives 612) and each 1° of declination is
                ' 6 units from the equator line at 250. The three marks are a tick on the bottom
                ' edge, a tick on the right edge, and a circle at the body's point.
                okrag(1.7 * s(nr), 460, 1.0#, atrament, graph)
                okrag(612, CSng(250.0# - 6.0# * ygrek(nr)), 1.0#, atrament, graph)
                okrag(1.7 * s(nr), 250.0# - 6.0# * ygrek(nr), 12.0#, atrament, graph)
                ' These are the drawing coordinates converted to text units: 250 / 5.5 = 45.4545,
                ' 6 / 5.5 = 1.0909 and 1.7 / 7 ≈ 0.243. The 0.85 offset centres the glyph inside
                ' the circle.
                hlocate(45.4545 - 1.0909 * ygrek(nr) - 0.85, 0.243 * s(nr) - 0.85)
                hprint(Mid(pla, nr, 1), graph)
            End If
        Next nr
        If orient And Not drukuj Then
            AktForm = 3
            trans = False
        End If
        ' The table starts at row 90 and column 1, or at row 6 and column 9.5 when orient is set
        ' and drukuj is not.
        hlocate(90 + 84 * CShort(orient And Not drukuj), 1 - 8.5 * CShort(orient And Not drukuj))
        For planeta = 1 To 17
            If planeta <> 13 And planeta <> 14 Then
                If s(planeta) < 1000.0# Then
                    karet = ka(planeta)
                    x1 = s(planeta)
                    drukujPozycje(planeta, 3, graph)
                    ' ow keeps the table row for this body, and os keeps where its aspect list
                    ' begins.
                    ow = wiersz
                    hlocate(ow + 0.2, kolumna)
                    kredka(1)
                    hprint(Mid(zzod, da(planeta), 1), graph)
                    kredka(16)
                    hlocate(ow, 17 - 8.5 * CShort(orient And Not drukuj))
                    hName("Arial")
                    zet = ygrek(planeta)
                    GwiazdyDekl(5, graph)
                    hlocate(wiersz, kolumna - 0.5)
                    If zet < 0.0# Then
                        hprint("S", graph)
                    Else
                        hprint("N", graph)
                    End If
                    hlocate(wiersz, kolumna + 1.2)
                    os = kolumna
                    ok = kolumna
                    For nr = 1 To 17
                        If Not (nr = planeta Or nr = 13 Or nr = 14) Then
                            If s(nr) < 1000.0# Then
                                roznica = s(planeta) - s(nr)
                                ' Int floors, so negative differences wrap too. For example, 10 -
                                ' 350 = -340 gives -340 + 360 = 20. The next line folds the result
                                ' into the range 0 to 180.
                                roznica -= 360 * Int(roznica / 360.0#)
                                If roznica > 180.0# Then roznica = 360 - roznica
                                For pom = 0 To 6
                                    ' The difference is tested against 0°, 30° and so on up to
                                    ' 180°, each with its own orb from zasp. Overlapping orbs can
                                    ' list the same pair more than once.
                                    If Math.Abs(roznica - 30 * pom) <= zasp(0, nr, planeta, pom + 1) Then
                                        ' Past column 85 the list wraps to a new row 2.3 lower,
                                        ' back at column os.
                                        If kolumna > 85.0# Then
                                            ow += 2.3
                                            hlocate(ow, os)
                                            ok = os
                                        End If
                                        barwa1(pom + 1)
                                        hName("Astrolog1")
                                        hlocate(wiersz, kolumna)
                                        hprint(Mid(kk, pom + 1, 1), graph)
                                        hlocate(ow + 0.2, kolumna - 0.5)
                                        barwa2(nr)
                                        hprint(Mid(pla, nr, 1), graph)
                                        kredka(16)
                                        ' The distance from the exact aspect goes into zet for
                                        ' gwiazdyEklipt(2). The degree and minute printed below
                                        ' come from x1 and y1 as they stand after that call.
                                        zet = Math.Abs(roznica - CDbl(30 * pom))
                                        hlocate(wiersz, kolumna + 1)
                                        gwiazdyEklipt(2)
                                        ' Aspects within 0.5° of exact get their colour applied
                                        ' again before the number is printed.
                                        If Math.Abs(roznica - CDbl(30 * pom)) <= 0.5 Then barwa1(pom + 1)
                                        hName("Arial")
                                        hlocate(ow, kolumna - 0.5)
                                        hprint(Trim(Str(x1)), graph)
                                        hSize(10)
                                        hlocate(wiersz, kolumna - 0.7)
                                        hprint("°", graph)
                                        hlocate(wiersz, kolumna - 0.5)
                                        hSize(9)
                                        hprint(Mid(ng, CByte(2.0# * y1 + 1.0#), 2) + "'", graph)
                                        kredka(16)
                                        ' Each aspect entry takes 10 text columns.
                                        ok += 10
                                        hlocate(ow, ok)
                                    End If
                                Next pom
                            End If
                        End If
                    Next nr
                    hlocate(ow + 2.3, 1 - 8.5 * CShort(orient And Not drukuj))
                End If
            End If
        Next planeta
        ' The closing line goes 3.5 rows below the last table row.
        hlocate(ow + 3.5, 1 - 8.5 * CShort(orient And Not drukuj))
        hSize(6.5)
        hprint(copy, graph)
        If orient And Not drukuj Then AktForm = 1
        wloz = False
    End Sub

End Module
