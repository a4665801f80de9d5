' Draws the radix midpoint table for every pair of shown bodies, or, when aw is "2", only fills
' module arrays with midpoints for later use. With aw = "1" it counts the hidden bodies and splits
' the pairs into two column blocks, or four on an unprinted landscape screen. It prints the
' headers, then for each pair prints the two symbols, the midpoint position and a row of aspect
' marks from that midpoint to each shown body, drawing grid lines as rows fill. Layout state lives
' in module variables (ow, f, b, yp, bmtx, trans), and the transform set for landscape is reset at
' the end. With aw = "2" it writes mdpa, mdpb and mdp for all 136 pairs.
Option Strict Off
Option Explicit On
Partial Module Proced


    ''' <summary>
    ''' Does nothing unless aw is "1" or "2".
    ''' </summary>
    Friend Sub midpunkty(ByVal graph As System.Drawing.Graphics)


        Dim zoP, yp As Single
        Dim a, b, c, d, e, f, g, h, przes, j As Integer
        Dim s3 As Short
        Dim zes(,), roz(,) As Double
        ' zes holds midpoints and roz absolute separations, indexed by body numbers 1 to 17; index
        ' 0 is unused.
        ReDim zes(17, 17), roz(17, 17)
        If aw = "1" Then

            ' In this yyA range bodies 6, 11, 12 and 17 are always skipped by the tests below;
            ' CShort(True) is -1, so hiding 16 as well makes przes 5, otherwise 4.
            If yyA < -1 Or yyA >= 2500 Then

                przes = 4 - CShort(Not wysCzK)

            Else

                przes = 0

                If wysCer = False Then przes = przes + 1
                If wysEri = False Then przes = przes + 1
                If wysCzK = False Then przes = przes + 1
                If wysChi = False Then przes = przes + 1

            End If

            ' Bodies 13 and 14 drop out when bezdomA is "t".
            If bezdomA = "t" Then przes = przes + 2

            ' j first becomes the number of pairs among the n = 17 - przes shown bodies, 1 + 2 +
            ' ... + (n - 1); with przes = 0 that is 136.
            j = 0

            For d = 1 To 17 - przes - 1

                j = j + d

            Next

            ' j is then rounded up to rows per column block: four blocks on a landscape screen
            ' (136 gives 34), two otherwise (136 gives 68).
            If orient And Not drukuj Then

                If j / 4 <> Int(j / 4) Then
                    j = Int(j / 4) + 1
                Else
                    j = Int(j / 4)
                End If

            Else

                If j / 2 <> Int(j / 2) Then
                    j = Int(j / 2) + 1
                Else
                    j = Int(j / 2)
                End If

            End If

            b = 0

            ' yp is the pixel width of one body column in the 242-pixel aspect grid (about 14.24
            ' for 17 bodies); zoP is that width in 7-pixel text columns, since the cell rectangle
            ' below multiplies columns by 7. yp is later reused as the table bottom.
            yp = 242 / (17 - przes)
            zoP = yp / 7

            If lupka Then

                If lupOrient = True Then

                    formTypOld = 7

                Else

                    formTypOld = 3

                End If

            End If

            AktForm = 1

            'ustawiono czcionkę i jej rozmiar
            hName("Arial")
            hSize(9)

            hlocate(1, 1)

            osobaA(graph)

            tabele = 1

            stopka(graph)

            ' CShort(True) is -1, so on a landscape screen the logo column becomes 32 + 42 = 74.
            hlocate(1, 32 - 42 * CShort(orient And Not drukuj))
            wstawLogo(graph)

            hSize(10)
            hprint("M I D P U N K T Y   R A D I X O W E", graph)

            hlocate(4, 30 - 42 * CShort(orient And Not drukuj))
            hprint("S O R T O W A N E   P L A N E T A R N I E", graph)

            If ved = True Then

                If orient And Not drukuj Then wpisAya = True
                wykreslAyanamse(graph)

            End If

            ' Shifts drawing 15 scaled pixels left; bmtx, bmty and trans record the shift and are
            ' cleared when the transform is reset at the end.
            If orient And Not drukuj Then

                graph.TranslateTransform(-15 * skalaX, 0)
                bmtx = -15 * skalaX
                bmty = 0
                trans = True

            End If

            ' Header box from y 55 to 72; each 318-pixel block holds a 76-pixel pair column (2 to
            ' 78) and the 242-pixel aspect grid (78 to 320).
            hline(2, 55, 638, 55, graph)
            hline(2, 72, 638, 72, graph)
            hline(2, 55, 2, 72, graph)
            hline(78, 55, 78, 72, graph)
            hline(320, 55, 320, 72, graph)
            hline(396, 55, 396, 72, graph)
            hline(638, 55, 638, 72, graph)

            ' The same header offset by 636 pixels for blocks 2 and 3.
            If orient And Not drukuj Then

                hline(638, 55, 1274, 55, graph)
                hline(638, 72, 1274, 72, graph)
                hline(638, 55, 638, 72, graph)
                hline(714, 55, 714, 72, graph)
                hline(956, 55, 956, 72, graph)
                hline(1032, 55, 1032, 72, graph)
                hline(1274, 55, 1274, 72, graph)

            End If

            hSize(9)

            hlocate(11.2, 2.7)
            hprint("midpunkt", graph)

            hlocate(11.2, 48.2)
            hprint("midpunkt", graph)

            If orient And Not drukuj Then

                hlocate(11.2, 93.7)
                hprint("midpunkt", graph)

                hlocate(11.2, 139.2)
                hprint("midpunkt", graph)

            End If

            hName("Astrolog1")

            ' f runs 0 to 1, or 0 to 3 on landscape screens; 45.42857 columns is 318 / 7, one
            ' block width, and ij counts only shown bodies so the symbols line up with the aspect
            ' cells.
            For f = 0 To 1 - 2 * CShort(orient And Not drukuj)

                ij = 0

                'do wydruku: symbole planet
                For a = 1 To 17

                    ' And binds tighter than Or, so a body is skipped when its own flag hides it,
                    ' when yyA is outside -1 to 2499 for 6, 11, 12 and 17, or when bezdomA is "t"
                    ' for 13 and 14; the same test recurs for d and h.
                    If a = 6 And wysCer = False Or a = 12 And wysEri = False Or a = 16 And wysCzK = False Or a = 17 And wysChi = False Or (a = 6 Or a = 11 Or a = 12 Or a = 17) And (yyA < -1 Or yyA >= 2500) Or bezdomA = "t" And (a = 13 Or a = 14) Then

                        'warunek spełniony - następuje wyskoczanie iteracji FOR

                    Else

                        ij = ij + 1
                        hlocate(11.6, 10.1 + 45.42857142857143 * f + zoP * ij - (zoP - 2) / 2)
                        barwa2(a)
                        hprint(Mid(pla, a, 1), graph)

                    End If

                Next

            Next

            ' ow is the current text row; it rises by 2.2 before each pair, so the first row sits
            ' at 14.6, and it restarts at each block change.
            ow = 12.4

            f = 0

            For a = 1 To 17

                If Not (a = 6 And wysCer = False Or a = 12 And wysEri = False Or a = 16 And wysCzK = False Or a = 17 And wysChi = False Or (a = 6 Or a = 11 Or a = 12 Or a = 17) And (yyA < -1 Or yyA >= 2500) Or bezdomA = "t" And (a = 13 Or a = 14)) Then

                    For d = a + 1 To 17

                        If d = 6 And wysCer = False Or d = 12 And wysEri = False Or d = 16 And wysCzK = False Or d = 17 And wysChi = False Or (d = 6 Or d = 11 Or d = 12 Or d = 17) And (yyA < -1 Or yyA >= 2500) Or bezdomA = "t" And (d = 13 Or d = 14) Then

                            'warunek spełniony - następuje wyskoczanie iteracji FOR

                        Else

                            ' The mean is taken mod 360; when the separation exceeds 180 the
                            ' opposite point is used, e.g. 350 and 10 give mean 180, separation
                            ' 340, so the midpoint becomes 0.
                            zes(a, d) = (sA(a) + sA(d)) / 2
                            zes(a, d) = zes(a, d) - 360 * Int(zes(a, d) / 360)
                            roz(a, d) = Math.Abs(sA(a) - sA(d))

                            If roz(a, d) > 180 Then zes(a, d) = zes(a, d) + 180 - 360 * Int((zes(a, d) + 180) / 360)

                            ow = ow + 2.2

                            hlocate(ow, 1.7 + 45.42857142857143 * f)
                            hName("Astrolog1")
                            barwa2(a)
                            hprint(Mid(pla, a, 1), graph)

                            barwa2(d)
                            ' When d = 2, CShort(True) = -1 moves the symbol 0.2 further left of
                            ' kolumna.
                            hlocate(ow, kolumna - 0.5 + 0.2 * CShort(d = 2))
                            hprint(Mid(pla, d, 1), graph)

                            kredka(16)
                            ' zet hands the midpoint to gwiazdyEklipt(2); the fields printed next
                            ' are read from x1, z0 and y1 here, before the aspect loop below
                            ' overwrites x1 and y1.
                            zet = zes(a, d)

                            gwiazdyEklipt(2)
                            hName("Arial")

                            ' Separations of 150 to 210 lie within 30 degrees of an opposition in
                            ' either direction, so these midpoints get the asterisk that the
                            ' footer legend explains.
                            If roz(a, d) >= 150 And roz(a, d) <= 210 Then

                                hSize(9)
                                hlocate(ow, 4.9 + 45.42857142857143 * f)
                                kredka(12)
                                hprint("*", graph)
                                kredka(16)

                            End If

                            hSize(8)
                            hlocate(ow, 5.7 + 45.42857142857143 * f)
                            hprint(Mid(ng, CByte(2 * x1 + 1), 2), graph)

                            hName("Astrolog1")

                            hlocate(ow + 0.2, 7.8 + 45.42857142857143 * f)

                            kredka(1)

                            hprint(Mid(zzod, CByte(z0), 1), graph)

                            kredka(16)

                            hlocate(ow, kolumna - 0.3)
                            hName("Arial")
                            hprint(Mid(ng, CByte(2 * y1 + 1), 2), graph)

                            b = b + 1
                            c = 0

                            ' c counts only shown bodies and gives each aspect cell's column,
                            ' matching ij in the header loop.
                            For h = 1 To 17

                                If h = 6 And wysCer = False Or h = 12 And wysEri = False Or h = 16 And wysCzK = False Or h = 17 And wysChi = False Or (h = 6 Or h = 11 Or h = 12 Or h = 17) And (yyA < -1 Or yyA >= 2500) Or bezdomA = "t" And (h = 13 Or h = 14) Then

                                    'warunek spełniony - następuje wyskoczanie iteracji FOR

                                Else

                                    g = 0

                                    c = c + 1
                                    ' x1 becomes the angle from the midpoint to body h folded into
                                    ' 0 to 180; e.g. 300 becomes 60.
                                    x1 = zes(a, d) - sA(h)
                                    x1 = x1 - 360 * Int(x1 / 360)

                                    If x1 > 180 Then

                                        x1 = 360 - x1

                                    End If

                                    ' Each multiple of 30 from 0 to 180 matches within an open
                                    ' 1-degree orb, giving y1 0 to 6 (89.5 gives 3); 44 to 46
                                    ' gives 12 and 134 to 136 gives 14. The ranges don't overlap,
                                    ' so at most one matches; g marks a hit.
                                    For e = 0 To 6

                                        If x1 > 30 * e - 1 And x1 < 30 * e + 1 Then

                                            y1 = e
                                            g = 1

                                        End If

                                    Next

                                    If x1 > 44 And x1 < 46 Then

                                        y1 = 12
                                        g = 1

                                    ElseIf x1 > 134 And x1 < 136 Then

                                        y1 = 14
                                        g = 1

                                    End If

                                    If g = 1 Then
                                        hName("Astrolog1")

                                        ' With kolAsp the cell gets a filled background chosen by
                                        ' aspect group: y1 0, then 3, 5 and 6, then 1, 2 and 4,
                                        ' with light gray for 12 and 14; the symbol is then
                                        ' printed bold in black.
                                        If kolAsp Then

                                            If y1 = 0 Then

                                                barwa = Color.FromArgb(255, 255, 128)

                                            ElseIf y1 = 3 Or y1 = 5 Or y1 = 6 Then

                                                barwa = Color.FromArgb(255, 128, 128)

                                            ElseIf y1 = 1 Or y1 = 2 Or y1 = 4 Then

                                                barwa = Color.FromArgb(128, 255, 128)

                                            Else

                                                barwa = Color.LightGray

                                            End If


                                            ' ok is half of 290.4 / (17 - przes) and shifts the
                                            ' rectangle left; it is zoP columns wide and spans 1.1
                                            ' rows either side of ow, at 7 pixels per column and
                                            ' 5.5 per row.
                                            ok = 290.4 / (17 - przes) / 2

                                            hprostokatpelny(7 * (10.4 + 45.42857142857143 * f + zoP * c - (zoP - 2) / 2) - ok, 5.5 * (ow - 1.1), 7 * (10.4 + 45.42857142857143 * f + zoP * c - (zoP - 2) / 2) + 7 * zoP - ok, 5.5 * (ow + 1.1), graph)

                                            barwa = Color.Black
                                            fontStyl = Drawing.FontStyle.Bold

                                        Else

                                            barwa1(y1 + 1)

                                        End If

                                        hlocate(ow, 10.4 + 45.42857142857143 * f + zoP * c - (zoP - 2) / 2)
                                        hprint(Mid(kk, CByte(y1 + 1), 1), graph)

                                        ' Restores ink and regular style so later text is not
                                        ' drawn with the highlight settings.
                                        barwa = atrament
                                        fontStyl = Drawing.FontStyle.Regular

                                    Else

                                        ' No aspect within any orb, so a dash fills the cell.
                                        hName("Arial")

                                        hlocate(ow - 0.3, 10.7 + 45.42857142857143 * f + zoP * c - (zoP - 2) / 2)

                                        kredka(16)

                                        hprint("-", graph)

                                    End If

                                End If

                            Next

                            ' Only block 0 rows draw the left-half divider segments; block 1 sits
                            ' beside them and never has more rows. On the last row (b = j)
                            ' CShort(True) = -1 extends each segment 3 pixels to meet the bottom
                            ' rule.
                            If f = 0 Then

                                hline(2, 5.5 * (ow - 2), 2, 5.5 * (ow + 1) - 3 * CShort(b = j), graph)
                                hline(78, 5.5 * (ow - 2), 78, 5.5 * (ow + 1) - 3 * CShort(b = j), graph)
                                hline(320, 5.5 * (ow - 2), 320, 5.5 * (ow + 1) - 3 * CShort(b = j), graph)
                                hline(396, 5.5 * (ow - 2), 396, 5.5 * (ow + 1) - 3 * CShort(b = j), graph)
                                hline(638, 5.5 * (ow - 2), 638, 5.5 * (ow + 1) - 3 * CShort(b = j), graph)

                            End If

                            ' After j pairs the table moves on: the left half's bottom rule is
                            ' drawn, yp records its y and ow restarts at 12.4. On landscape
                            ' screens 2j pairs start block 2, whose rows draw the right-half
                            ' dividers, and 3j pairs close it.
                            If (b = j) And f = 0 Then

                                f = 1
                                hline(2, 5.5 * (ow + 1) + 3, 638, 5.5 * (ow + 1) + 3, graph)
                                yp = 5.5 * (ow + 1) + 3
                                ow = 12.4

                            ElseIf (orient And Not drukuj) And (b = 2 * j) Then

                                f = 2
                                ow = 12.4

                            ElseIf f = 2 Then

                                hline(714, 5.5 * (ow - 2), 714, 5.5 * (ow + 1) - 3 * CShort(b = 3 * j), graph)
                                hline(956, 5.5 * (ow - 2), 956, 5.5 * (ow + 1) - 3 * CShort(b = 3 * j), graph)
                                hline(1032, 5.5 * (ow - 2), 1032, 5.5 * (ow + 1) - 3 * CShort(b = 3 * j), graph)
                                hline(1274, 5.5 * (ow - 2), 1274, 5.5 * (ow + 1) - 3 * CShort(b = 3 * j), graph)

                            End If

                            If (b = 3 * j) And (orient And Not drukuj) Then

                                f = 3
                                hline(638, 5.5 * (ow + 1) + 3, 1274, 5.5 * (ow + 1) + 3, graph)
                                yp = 5.5 * (ow + 1) + 3
                                ow = 12.4

                            End If

                        End If

                    Next

                End If

            Next

            If (orient And Not drukuj) Then

                ' Aspect grid lines at each body column's right edge, from the header top down to
                ' yp; the last one lands on 78 + 242 = 320, the block border.
                For s3 = 1 To 17 - przes
                    hline(78 + s3 * 242 / (17 - przes), 55, 78 + s3 * 242 / (17 - przes), yp, graph)
                    hline(396 + s3 * 242 / (17 - przes), 55, 396 + s3 * 242 / (17 - przes), yp, graph)
                    hline(714 + s3 * 242 / (17 - przes), 55, 714 + s3 * 242 / (17 - przes), yp, graph)
                    hline(1032 + s3 * 242 / (17 - przes), 55, 1032 + s3 * 242 / (17 - przes), yp, graph)
                Next

            Else

                For s3 = 1 To 17 - przes
                    hline(78 + s3 * 242 / (17 - przes), 55, 78 + s3 * 242 / (17 - przes), yp, graph)
                    hline(396 + s3 * 242 / (17 - przes), 55, 396 + s3 * 242 / (17 - przes), yp, graph)
                Next

            End If

            hSize(6.5)
            hName("Arial")
            hlocate(15.5 + 2.2 * j, 2)
            hprint(copy, graph)

            hlocate(15.5 + 2.2 * (j + 1), 2)
            hprint("Uwaga: ", graph)
            hSize(9)
            kredka(12)
            hprint("*", graph)
            kredka(16)
            hSize(6.5)

            hprint(" oznacza położenie midpuktów oddalonych od siebie o więcej jak 150 stopni, dla których należy również wziąć pod uwagę położenie opozycyjne.", graph)

            kredka(16)

            frmAstrolog.mnuMidpunktySort.Visible = True

            frmAstrolog.mnuNowy.Visible = True

            ' Undoes the landscape shift so later drawing on graph starts untranslated.
            If (orient And Not drukuj) Then

                graph.ResetTransform()
                bmtx = 0
                bmty = 0
                trans = False

            End If

        ElseIf aw = "2" Then

            ' f numbers every pair a < d of all 17 bodies, shown or not: (1,2) is 1, (1,17) is 16,
            ' (2,3) is 17, up to 136. mdp gets two symbols per pair starting at position 2f - 1,
            ' and mdpb keeps both body numbers.
            mdp = ""
            f = 1
            For a = 1 To 17
                For d = a + 1 To 17

                    ' A pair is skipped when either body fails the same visibility test used for
                    ' the table.
                    If Not ((a = 6 Or d = 6) And wysCer = False Or (a = 12 Or d = 12) And wysEri = False Or (a = 16 Or d = 16) And wysCzK = False Or (a = 17 Or d = 17) And wysChi = False Or ((a = 6 Or a = 11 Or a = 12 Or a = 17) Or (d = 6 Or d = 11 Or d = 12 Or d = 17)) And (yyA < -1 Or yyA >= 2500) Or bezdomA = "t" And (a = 13 Or d = 13 Or a = 14 Or d = 14)) Then

                        mdpa(f) = (sA(a) + sA(d)) / 2
                        mdpa(f) = mdpa(f) - 360 * Int(mdpa(f) / 360)

                        If Math.Abs(sA(a) - sA(d)) > 180 Then mdpa(f) = mdpa(f) + 180 - 360 * Int((mdpa(f) + 180) / 360)

                    Else

                        ' 1000 lies outside 0 to 360 and marks a pair that involves a hidden body.
                        mdpa(f) = 1000

                    End If

                    ' Symbols come from pla4 when horoskop is "midpunktyTra", otherwise from pla.
                    If horoskop = "midpunktyTra" Then

                        mdp = mdp & Mid(pla4, a, 1) & Mid(pla4, d, 1)

                    Else

                        mdp = mdp & Mid(pla, a, 1) & Mid(pla, d, 1)

                    End If

                    mdpb(f, 1) = a
                    mdpb(f, 2) = d
                    f = f + 1

                Next
            Next

        End If

    End Sub

End Module
