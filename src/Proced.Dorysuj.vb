' Redraws one chart screen on the given Graphics: a header with the date and zone, a column of
' house positions, a column of body positions, and the wheel with sign glyphs, cusp lines, body
' glyphs and either aspect lines or house numbers in the centre. Nearly all inputs and outputs are
' shared module state: barwa, grubosc, kaa1/kaa2, ewka and the m3..n9 points are set before the
' helpers that read them, and hlocate with wiersz places text. Order matters: progresje, czasgw,
' domy and pozycje run before the tables print, and the tables refresh xx1 and s1 before the wheel
' reads them. The glyph-stacking pass updates amax, and the end of the routine saves it in
' amaxOld; a later call that finds amaxOld above 2 only repaints the disk and calls kolko.
Imports System.Math

Partial Module Proced

    Sub dorysuj(ByVal graph As Graphics)
        Dim kat0 As Double
        Dim a, b, cc As Short
        Dim af As Rectangle = New Rectangle()
        Dim znakAsc, znak As Integer
        Dim promien As Single
        ' Common scale for the wheel radii below, e.g. 266*skal ≈ 208.4 and 274*skal ≈ 214.7
        ' pixels.
        Dim skal As Single = 0.78350514F
        Dim srX, srY As Single

        If Deklar.rektkol Then
            frmRektyfikacja.rysujKolko()
        Else
            ZrobKrok(graph)
        End If

        barwa = kolorTla
        fontStyl = 0

        If horoskop = "horefemer" And odkryj = "ciagly" Then
            hprostokatpelny(0, 59, 200, 74, graph)
        Else
            ' A rektkol of True (-1 in arithmetic) pushes the bottom edge of the cleared strip to
            ' 48 instead of 36.
            hprostokatpelny(0, 22, 178, 36 - 12 * rektkol, graph)
        End If

        barwa = atrament
        datybiez()
        Deklar.osoba2 = Deklar.databiez
        hSize(9)
        hName("Arial")
        If horoskop = "horefemer" And odkryj = "ciagly" Then
            hlocate(9, 1)
            hprint("", graph)
            SprawdzDzienTygodnia(d, m, y)
            ' dzienTyg is read as 12-character fields picked by dt; dt = 2 takes characters 25 to
            ' 36.
            hprint(osoba2 & "  " & Mid(dzienTyg, 12 * dt + 1, 12), graph)
        Else
            hlocate(5, 1)
            hprint(osoba2, graph)
        End If

        ' Val gives 0 for text that does not start with a number, so the zone check runs only for
        ' a positive tetka and only outside the j and o modes.
        If Val(tetka) > 0 And lw <> "o" And lw <> "j" Then
            zmiana = "h"
            SprawdzStrefe(1)
        End If

        If horoskop = "horefemer" And odkryj = "ciagly" Then
            hprint("", graph)
            hlocate(wiersz + 4, 1)
            barwa = kolorTla
            hprostokatpelny(0, 96, 162, 111, graph)
            barwa = atrament
            strefka(20, graph)
        Else
            hlocate(wiersz, kolumna - 0.5)
            strefka(3, graph)
        End If

        ' And binds tighter than Or, so this reads lw = "j" Or (lw = "o" And aw <> "1").
        If lw = "j" Or lw = "o" And aw <> "1" Then
            progresje()
            If lw = "o" And (aw = "2" Or aw = "3") Then
                czasgw()
                domy("")
                pozycje("")
            End If
        ElseIf lw = "o" And aw = "1" Then
            Gouchon(graph)
        Else
            czasgw()
            domy("")
        End If
        ' As in glowka2, the date's zone (scpro) comes back after the progressed moment in UT.
        If lw = "j" Or lw = "o" Then sc = scpro

        If typ = 2 Then
            If lw = "o" And aw <> "1" Then
                wiersz = 25.18 + 4 * wkd
            ElseIf lw = "o" Then
                wiersz = 22.18 + wkd
            ElseIf lw = "j" Then
                wiersz = 27.18 + 2.18 * wkd
            ElseIf lw = "t" Then
                wiersz = 30 + 4.82 * wkd
            End If
        ElseIf rektkol Then
            wiersz = 36.64
        ElseIf lw = "r" Then
            wiersz = 34.64
        ElseIf lw = "o" Then
            ' The comparison is -1 when true, so aw = "1" gives row 31.18.
            wiersz = 32.18 + (aw = "1")
        ElseIf lw = "j" Then
            wiersz = 34
        End If

        hlocate(wiersz, 1)
        ' Read as (wkd And typ = 2) Or (typ = 1 And bezdom <> "t").
        If wkd And typ = 2 Or typ = 1 And bezdom <> "t" Then
            ' Degree of x(1) within its 30-degree segment: x(1) = 75.5 gives 15.5.
            xd = x(1) - 30 * Int(x(1) / 30)
            ' Rows map to pixels at 5.5 each, so the 2.2-row step per line equals the 12.1-pixel
            ' strip cleared per house.
            ow = 5.5 * wiersz - 4.5
            b = 1
            Do
                barwa = kolorTla
                hprostokatpelny(0, ow + 12.1 * (b - 1), 92, ow + 12.1 * b, graph)
                barwa = atrament
                x1 = x(b)
                ' xx1 keeps these cusps for the wheel, which later reads it to place cusp lines
                ' and house numbers.
                xx1(b) = x1
                drukujPozycje(b, 1, graph)
                kredka(9)
                hlocate(wiersz, 11.7)
                hprint(Mid(zzod, da(b), 1), graph)
                kredka(16)
                hlocate(wiersz + 2.2, 1)
                b = b + 1
            Loop Until b > 12
        End If

        If lw <> "j" And lw <> "o" Then pozycje("")

        zapTyp()

        If typ = 2 Then
            If lw = "o" Then
                wiersz = 56.7 + 5.12 * wkd
            ElseIf lw = "j" Then
                wiersz = 58.7 + 3.3 * wkd
            ElseIf lw = "t" Then
                wiersz = 61.52 + 5.94 * wkd
            End If
        ElseIf bezdom = "t" Then
            wiersz = 33.18
        ElseIf lw = "o" Then
            wiersz = 62.58
        ElseIf lw = "j" Then
            wiersz = 65
        Else
            wiersz = 65.04
        End If

        If Not rektkol Then
            cc = 0
            ow = 5.5 * wiersz - 4.5
            hlocate(wiersz, 1)
            If typ > 1 And nrkol = 0 Then
                kat0 = 90 - xx2(1)
                sk = s2(2) - s2(1)
            ElseIf typ > 1 And nrkol = 1 Then
                If wkd Then kat0 = qa(1) - xx1(1) Else kat0 = qa(1)
                sk = s1(2) - s1(1)
            Else
                stb = 90 - x(1)
                sk = s(2) - s(1)
            End If
            ' Brings sk into 0 to 360 because Int floors: sk = -10 gives Int(-0.028) = -1 and so
            ' 350.
            sk = sk - 360 * Int(sk / 360)
            b = 1
            Do
                ' Rows with s(b) of 1000 or 0 are always skipped; slots 13, 14, 19 and 20 are also
                ' skipped under the first condition, and a skip leaves cc unchanged.
                If (wkd = 0 And typ > 1 Or typ = 1 And bezdom <> "t") And (b = 13 Or b = 14 Or b > 18) _
                Or (s(b) = 1000 Or s(b) = 0) Then GoTo cont108
                cc = cc + 1
                barwa = kolorTla
                hprostokatpelny(0, ow + 12.1 * (cc - 1), 112, ow + 12.1 * cc, graph)
                barwa = atrament
                x1 = s(b)
                ' s1 is refreshed only for rows that are printed; skipped slots keep their old s1
                ' value.
                s1(b) = s(b)
                karet = ka(b)
                drukujPozycje(b, 3, graph)
                hlocate(wiersz, kolumna)
                kredka(9)
                hprint(Mid(zzod, da(b), 1), graph)
                hlocate(wiersz + 2.2, 1)
cont108:
                ' Also checked after a skipped slot; the table stops at 14 rows for typ 1 in the
                ' r, o and j modes, at 15 for lw = "t" with wkd = 0, and never goes past 18.
                If typ = 1 And (cc = 14 And (lw = "r" Or lw = "o" Or lw = "j")) _
                Or lw = "t" And wkd = 0 And cc = 15 Or cc = 18 Then Exit Do
                b = b + 1
            Loop Until b > 20
            barwa = kolorTla
            ' Clears the strips below the last printed row so rows from an earlier, longer table
            ' do not remain.
            For b = cc + 1 To 20
                hprostokatpelny(0, ow + 12.1 * (b - 1), 112, ow + 12.1 * b, graph)
            Next
            barwa = atrament

            ' When the previous drawing stacked glyphs more than two levels deep, the disk of
            ' radius o1 is filled and kolko redraws it, and the rest of the routine is skipped.
            If amaxOld > 2 Then
                If lupka Then
                    srX = (m0 + 7) * skalaX
                    srY = (n0 + 11) * skalaY
                    promien = o1 * skalaX
                    af = New Rectangle(srX - promien, srY - promien, 2 * promien, 2 * promien)
                Else
                    af = New Rectangle(m0 + 7 - o1, n0 + 11 - o1, 2 * o1, 2 * o1)
                End If

                graph.FillPie(kolorPedzla, af, 0, 360)
                barwa = atrament
                kolko(graph)
                amaxOld = amaxDor
                Exit Sub
            End If

            If ter And typ = 1 Then hDrawTer(graph)

            amaxOld = amax

        End If

        If typ > 1 Then
            grubosc = o1 - o2 + 15
            okrag(m0, n0, CInt((o1 + o2) / 2) + 4, kolorTla, graph)
        Else
            stb = 90 - x(1)
            If kolZyw = 0 Then
                grubosc = o1 - o2 + 2
                okrag(m0, n0, CInt((o1 + o2) / 2), kolorTla, graph)
            End If
            grubosc = 7
            okrag(m0, n0, CInt(o2 - 4), kolorekTla, graph)
        End If

        If kolZyw Then
            ' typ = 1 makes this o1 - o2 (e.g. 230 and 180 give 50); otherwise it stays 4.
            grubosc = 4 - (o1 - o2 - 4) * (typ = 1)
            For a = 1 To 12
                If typ = 1 Then
                    hDrawArc(CInt(o1), a, grubosc, graph)
                Else
                    hDrawArc(CInt(o2), a, grubosc, graph)
                End If
            Next
        End If

        grubosc = 1
        If typ = 1 Then
            ewka = 266 * skal
        Else
            ewka = 185 * skal
            sk = s1(2) - s1(1)
            sk = sk - 360 * Int(sk / 360)
            m5 = 274 * skal
            n5 = 274 * skal
            amax = 0
        End If

        If typ > 1 Then
            xd = xx2(1) - 30 * Int(xx2(1) / 30)
            xasc = xx2(1)
        Else
            ' With bezdom = "t" the signs start at 0 degrees and xasc keeps its previous value.
            If bezdom <> "t" Then
                xd = x(1) - 30 * Int(x(1) / 30)
                xasc = x(1)
            Else
                xd = 0
            End If
        End If

        If typ = 1 Then
            kaa1 = 291 * skal
            kaa2 = 232 * skal
            If kolZyw Then
                barwa = System.Drawing.Color.Black
            Else
                barwa = atrament
            End If
            krechy(graph)

            kaa1 = 241 * skal
            kaa2 = 232 * skal
            kreski(graph)

        End If

        For a = 1 To 12
            ' 15 - xd + 30*a sets each glyph at the middle of its 30-degree segment, measured from
            ' the cusp offset xd.
            mx = m0 - fnx(ewka, 15 - xd + 30 * a)
            ny = n0 + fny(ewka, 15 - xd + 30 * a)
            ' Int(xasc/30) - 2 is then reduced into 0..11 by the next line.
            znakAsc = CInt(Int(xasc / 30) - 2)

            znakAsc = znakAsc - 12 * Int(znakAsc / 12)
            ' znakAsc + a lies in 1..23; values 13 and above drop by 12, so znak always falls in
            ' 1..12 (znakAsc 5 with a = 8 gives 13, then 1).
            znak = znakAsc + a - 12 * Int((znakAsc + a) / 13)
            hName("Astrolog2")
            kredka(9)
            ' A comparison that is true counts as -1, so typ > 1 gives size 14 instead of 16.
            hSize(16 + 2 * (typ > 1))

            If znak <> 6 Then fontStyl = 1 Else fontStyl = 0
            ' Converts pixels back to rows and columns at 5.5 and 7 pixels each.
            hlocate(ny / 5.5 - 1, mx / 7 - 1.3)
            ' znak 1..10 gives codes 54..63; for 11 and 12 one code is skipped, giving 65 and 66.
            hprint(Chr(53 + znak - (znak > 10)), graph)
            kredka(16)

        Next

        If ter And typ = 1 Then hDrawTer(graph)

        okrag(m0, n0, o1, atrament, graph)
        okrag(m0, n0, o2, atrament, graph)
        okrag(m0, n0, o3, atrament, graph)

        If wkd And typ > 1 Then
            For a = 1 To 12
                ' Angle of cusp xx1(a) from xx2(1), reduced into 0..360 and turned by 90 so that
                ' xx2(1) takes the same screen position as stb gives in typ 1.
                qa(a) = xx1(a) - xx2(1) - 360 * Int((xx1(a) - xx2(1)) / 360) + 90
                If a = 1 Then ewka = 263 * skal Else ewka = 291 * skal

                m3 = m0 - fnx(ewka, qa(a))
                n3 = n0 + fny(ewka, qa(a))
                m4 = m0 - fnx(o2, qa(a))
                n4 = n0 + fny(o2, qa(a))
                m9 = m0 - fnx(o1, qa(a))
                n9 = n0 + fny(o1, qa(a))
                If bezdom1 <> "t" Then
                    gruba(a, graph)
                    ' ewka is changed just before strzałka, so the arrow on the first cusp uses
                    ' 261 rather than the scaled cusp radius.
                    If a = 1 Then ewka = 261
                    If a = 1 Then strzałka(a, graph)
                End If
                kredka(16)
            Next
        ElseIf lw = "r" Or lw = "o" And (aw = "1" Or aw = "2" Or aw = "3") And horoskop <> "doradixu" Then
            promien = o2
            If lupka Then
                srX = (m0 + 7) * skalaX
                srY = (n0 + 11) * skalaY
                promien = promien * skalaX
                af = New Rectangle(srX - promien, srY - promien, 2 * promien, 2 * promien)
            Else
                af = New Rectangle(m0 + 7 - promien, n0 + 11 - promien, 2 * promien, 2 * promien)
            End If
            graph.FillPie(kolorPedzla, af, 0, 360)
            kaa1 = 241 * skal
            kaa2 = 232 * skal
            kreski(graph)

            okrag(m0, n0, o2, atrament, graph)
            okrag(m0, n0, o3, atrament, graph)

            If bezdom <> "t" Then
                For a = 1 To 12
                    qa(a) = x(a) - x(1) - 360 * Int((xx1(a) - x(1)) / 360) + 90
                    m4 = m0 - fnx(o4, qa(a))
                    n4 = n0 + fny(o4, qa(a))
                    m3 = m0 - fnx(o3, qa(a))
                    n3 = n0 + fny(o3, qa(a))
                    gruba(a, graph)
                Next
            End If
        End If
        For a = 1 To 20
            ' Deklar.a(a) is the stacking level of body a; every body starts at level 0 on each
            ' drawing.
            Deklar.a(a) = 0
            If (a = 13 Or a = 14 Or a > 18) And (typ > 1 And bezdom1 = "t" _
            Or typ = 1 And bezdom = "t") Then GoTo cont109
            If typ = 2 And Not WybranaPlaneta(tpd, a) Then GoTo cont109
            If (a = 6 And wysCer = 0) Or (a = 12 And wysEri = 0) Or (a = 16 And wysCzK = 0) _
            Or (a = 17 And wysChi = 0) Or (a = 19 And wysVtx = 0) Or (a = 20 And wysPkt = 0) Then GoTo cont109
            If (a = 6 Or a = 11 Or a = 12 Or a = 17) And ((typ = 2 And (yy1 < -1 Or yy1 >= 2500 Or s1(a) = 1000)) _
            Or (typ = 1 And (y < -1 Or y >= 2500 Or s(a) = 1000))) Then GoTo cont109

            barwa2(a)
            If typ = 1 Then
                mx = m0 - fnx(237 * skal, stb + s(a))
                ny = n0 + fny(237 * skal, stb + s(a))
            Else
                mx = m0 - fnx(o2, kat0 + s1(a)) + 0.5
                ny = n0 + fny(o2, kat0 + s1(a)) + 0.5
            End If
            ' A small dot marks the exact position before any glyph is moved outward for stacking.
            okrag(mx, ny, 1, Deklar.barwa, graph)

            If a = 13 And bezdom1 <> "m" Then GoTo cont11
            If a = 14 And bezdom1 <> "a" Then GoTo cont11
L0:
            ' When the condition holds, 1 - (-1) makes the scan start at body 2.
            For b = 1 - (Left(horoskop, 10) = "planetoidy" And wysCer <> 0) To a - 1
                If b = 13 And bezdom1 <> "m" Or typ = 2 And s1(b) = xx1(1) _
                Or typ = 1 And s(b) = x(1) Then GoTo cont17
                If b = 14 And bezdom1 <> "a" Or typ = 2 And s1(b) = xx1(10) _
                Or typ = 1 And s(b) = x(10) Then GoTo cont17
                If typ = 2 And Not WybranaPlaneta(tpd, b) Then GoTo cont17
                If (b = 6 And wysCer = 0) Or (b = 12 And wysEri = 0) Or (b = 16 And wysCzK = 0) _
                Or (b = 17 And wysChi = 0) Or (b = 19 And wysVtx = 0) Or (b = 20 And wysPkt = 0) Then GoTo cont17
                If (b = 6 Or b = 11 Or b = 12 Or b = 17) And ((typ = 2 And (yy1 < -1 Or yy1 >= 2500 Or s1(b) = 1000)) _
                Or (typ = 1 And (y < -1 Or y >= 2500 Or s(b) = 1000))) Then GoTo cont17
                ' The allowed closeness grows with the level: levels 0 and 1 give 5 degrees, level
                ' 2 gives 6.
                olo = Int(5 + 0.5 * Deklar.a(a))
                If Deklar.a(a) <> Deklar.a(b) Then GoTo cont17
                ' Differences above 360 - olo also count as close, so 358 and 2 degrees collide;
                ' the check reads s1 for both chart types.
                If Abs(s1(a) - s1(b)) >= olo And Abs(s1(a) - s1(b)) <= 360 - olo Then GoTo cont17
                Deklar.a(a) = Deklar.a(a) + 1
                If (Deklar.a(a) > Deklar.amax) Then Deklar.amax = Deklar.a(a)
                ' After each bump the scan restarts against all earlier bodies at the new level,
                ' and it ends once no earlier body shares both the level and a close position.
                GoTo L0
cont17:
            Next

            If typ > 1 Then
                ' Each level moves the glyph inward by 28*skal ≈ 21.9 pixels for typ > 1, or by
                ' 30*skal ≈ 23.5 pixels for typ 1, from the m5/n5 radius.
                mx = m0 - fnx(m5 - 28 * skal * Deklar.a(a), kat0 + s1(a))
                ny = n0 + fny(n5 - 28 * skal * Deklar.a(a), kat0 + s1(a))
            Else
                mx = m0 - fnx(m5 - 30 * skal * Deklar.a(a), stb + s(a))
                ny = n0 + fny(n5 - 30 * skal * Deklar.a(a), stb + s(a))
            End If

            ' In these typ 1 modes only the dot is drawn; no glyph is placed for the body.
            If (lw = "o" And (aw = "4" Or aw = "5") Or lw = "j") And typ = 1 Then GoTo cont101

            ' gumuj is set just before rysujPlanety so that call can read it.
            gumuj = True
            rysujPlanety(a, graph)
            retry(a, graph)
cont11:
cont101:
cont109:
        Next

        If typ > 1 Or lw = "r" Or lw = "z" Or (lw = "o" And aw <> "4" And aw <> "5") Then
            If linasp = 1 Then
                aspekty()
                promien = o4
                If lupka Then
                    srX = (m0 + 7) * skalaX
                    srY = (n0 + 11) * skalaY
                    promien = promien * skalaX
                    af = New Rectangle(srX - promien, srY - promien, 2 * promien, 2 * promien)
                Else
                    af = New Rectangle(m0 + 7 - promien, n0 + 11 - promien, 2 * promien, 2 * promien)
                End If
                graph.FillPie(kolorPedzla, af, 0, 360)
                okrag(m0, n0, o4, atrament, graph)
                ' A double ring around the aspect disk is drawn only for typ > 1.
                If typ > 1 Then okrag(m0, n0, o4 - 6, atrament, graph)

                linieAspektow(graph)

            ElseIf linasp = 0 And typ = 1 Then
                ' o4 stays at 60*skal ≈ 47 pixels after this call, as shared state.
                o4 = 60 * skal
                okrag(m0, n0, o4, atrament, graph)
                For a = 1 To 12
                    ' Labels the opposite house: a = 1 gives 7, a = 5 gives 11, a = 6 gives 0,
                    ' which the next line turns into 12.
                    b = (a + 6) Mod 12
                    b = b - 12 * (a = 6)
                    ' a = 12 reads xx1(1), so the last house wraps to the first; the width is then
                    ' reduced into 0..360.
                    qa(a) = xx1(a) - xx1(a + 1 + 12 * (a = 12))
                    qa(a) = qa(a) - 360 * Int(qa(a) / 360)
                    stb = 90 - xx1(1)
                    mx = m0 - fnx(o4 + 7, stb + xx1(a) - qa(a) / 2) + 3
                    ny = n0 + fny(o4 + 7, stb + xx1(a) - qa(a) / 2)

                    ' Two-digit numbers move half a column left, because b > 9 adds 0.5 times -1.
                    hlocate(ny / 5.5, mx / 7 + 0.5 * (b > 9))
                    hSize(7.5)
                    hName("Arial")
                    hprint(b.ToString, graph)
                Next
            End If
        End If
        fontStyl = 0
        barwa = atrament
        ' Stored for the next call, whose early check uses it to decide between the short repaint
        ' and a full redraw.
        amaxOld = amax
    End Sub

End Module
