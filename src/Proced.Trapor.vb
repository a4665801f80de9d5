' Draws a grid of glyphs and values onto a Graphics surface, with one set of slots as row headers
' (ploj) and another as column headers (j). It first counts the hidden slots on each axis into l1
' and l2 from module-level flags, then divides a fixed extent by the visible count to get the cell
' steps ow and ok. It then draws the ploj headers, and for each visible j draws its header and the
' cells filled from av, ay and gr. The counting code and the drawing loops repeat the same skip
' rules, so a change to one must be made in the others, or the cell size no longer fits the number
' of drawn slots. Drawing is stateful: hlocate, hSize, hName, fontStyl and the colour must be set
' before each hprint.
Imports System.Drawing.FontStyle
Imports System.Drawing.Color

Partial Module Proced

    Public Sub trapor(graph As Graphics)
        Dim ileatt1, ileatt2, j, ploj, i As Integer
        Dim px, py As Single
        ileatt2 = 0
        ileatt1 = 0
        ' l1 and l2 are module-level, not local, so they are cleared on every call before being
        ' recounted.
        l1 = 0 : l2 = 0
        ' ha(1) to ha(7) are tallies, raised later for each drawn cell whose av value is below 8.
        For i = 1 To 7
            ha(i) = 0
        Next i
        ' When lw = "3", l1 and l2 stay 0, so the typ 3 step sizes below divide by the full 20.
        If lw <> "3" Then

            If nieradixA = "Projekt" Then
                ' Example: ir2 = 1 and ip2 = 10 give l1 = 6; ir2 = 0 fixes l1 at 3.
                If ir2 = 0 Then l1 = 3 Else l1 = 16 - ip2
            ElseIf nieradixA <> "Kontakt" And nieradixA <> "Wektor chwili" And (yy2 < -1 Or yy2 >= 2500) Then
                ' CInt(True) is -1, so l1 is 5 when wysCzK is False and 4 when it is True.
                l1 = 4 - CInt(Not wysCzK)
            Else
                ' Each flag that is off adds one hidden slot, matching the header skips in the j
                ' loop for slots 6, 12, 16, 17, 19 and 20.
                l1 = 0
                If wysCer = False Then l1 = l1 + 1
                If wysEri = False Then l1 = l1 + 1
                If wysCzK = False Then l1 = l1 + 1
                If wysChi = False Or horoskop = "planetoidy" Then l1 = l1 + 1
                ' This is the same as wysVtx = False Or bezdom2 = "t"; the j loop hides slot 19
                ' under that same test.
                If wysVtx = False Or (wysVtx = True And bezdom2 = "t") Then l1 = l1 + 1
                If wysPkt = False Or (wysPkt = True And bezdom2 = "t") Then l1 = l1 + 1
            End If
            ' Adds 2 for slots 13 and 14, or 6 when aspdom is True, because -CInt(True) * 4 is +4.
            If bezdom2 = "t" Then l1 = l1 + 2 - CInt(aspdom) * 4

            If typ = 2 Then
                If Left(horoskop, 10) = "planetoidy" Then
                    If yy1 < -1 Or yy1 >= 2500 Then
                        l2 = 15
                    ElseIf horoskop = "planetoidyTran" Then
                        l2 = 13
                    Else
                        ' Both flags True give 15 and both False give 13, since each True
                        ' subtracts -1.
                        l2 = 13 - CInt(wysCer) - CInt(wysEri)
                    End If
                Else
                    For ploj = 1 To 5
                        If WybranaPlaneta(tpd, ploj) = False Then l2 = l2 + 1
                    Next ploj
                    ' Slots 6, 11, 12 and 17 are also counted as hidden whenever yy1 lies outside
                    ' -1 to 2499.
                    If WybranaPlaneta(tpd, 6) = False Or yy1 < -1 Or yy1 >= 2500 Then l2 = l2 + 1
                    For ploj = 7 To 10
                        If WybranaPlaneta(tpd, ploj) = False Then l2 = l2 + 1
                    Next ploj
                    If WybranaPlaneta(tpd, 11) = False Or yy1 < -1 Or yy1 >= 2500 Then l2 = l2 + 1
                    If WybranaPlaneta(tpd, 12) = False Or yy1 < -1 Or yy1 >= 2500 Then l2 = l2 + 1
                    ' l3 keeps the hidden count of slots 1 to 12 only, which places the first
                    ' thick box drawn near the end.
                    If lw = "#" And horoskop = "doradixu" Then l3 = l2
                    If WybranaPlaneta(tpd, 15) = False Then l2 = l2 + 1
                    If WybranaPlaneta(tpd, 16) = False Then l2 = l2 + 1
                    If WybranaPlaneta(tpd, 17) = False Or yy1 < -1 Or yy1 >= 2500 Then l2 = l2 + 1
                    If WybranaPlaneta(tpd, 19) = False Or bezdom1 = "t" Then l2 = l2 + 1
                    If WybranaPlaneta(tpd, 20) = False Or bezdom1 = "t" Then l2 = l2 + 1
                End If
            ElseIf nieradixB = "Projekt" Then
                ' Same rule as for l1: ir1 = 0 gives 3, otherwise 16 - ip1.
                If ir1 = 0 Then l2 = 3 Else l2 = 16 - ip1
            ElseIf yy1 < -1 Or yy1 >= 2500 Then
                l2 = 4 - CInt(Not wysCzK)
            Else
                l2 = 0
                If wysCer = False Then l2 = l2 + 1
                If wysEri = False Then l2 = l2 + 1
                If wysCzK = False Then l2 = l2 + 1
                If wysChi = False Then l2 = l2 + 1
                If wysVtx = False Or bezdom1 = "t" Then l2 = l2 + 1
                If wysPkt = False Or bezdom1 = "t" Then l2 = l2 + 1
            End If

            ' Adds slots 13 and 14; slots 19 and 20 are already counted above through bezdom1.
            If bezdom1 = "t" And Left(horoskop, 10) <> "planetoidy" Then l2 = l2 + 2

        End If
        If typ = 2 Then
            If l1 < 10 Then
                If aspdom = True And bezdom2 <> "t" Then
                    ' With aspdom the j axis runs to 24, so 24 is the base. Example: l1 = 4 gives
                    ' ow = 74.14 / 20 = 3.707, and l1 = 10 or more falls back to the fixed 6.74.
                    ow = 74.14 / (24 - l1)
                Else
                    ow = 60.660000000000004 / (20 - l1)
                End If
            Else
                ow = 6.74
            End If

            If l2 < 11 Then
                ' Example: l2 = 5 gives ok = 61.74 / 15 = 4.116.
                ok = 61.74 / (20 - l2)
            Else
                ok = 6.86
            End If
        ElseIf typ = 3 Then
            ow = 72 / (20 - l1)
            ok = 72 / (20 - l2)
        ElseIf typ = 4 Then
            ow = 3.37
            ok = 3.43
        End If

        hSize(11)
        ' The upper bound is 20, or 6 when horoskop starts with "planetoidy", because 14 *
        ' CInt(True) is -14.
        For ploj = 1 To 20 + 14 * CInt(Left(horoskop, 10) = "planetoidy")

            If Left(horoskop, 10) = "planetoidy" Then
                'planetoidy
                If ((ploj = 1 And wysCer = True) Or (ploj = 6 And wysEri = True)) And horoskop = "planetoidy" Then GoTo skip
            Else
                ' Slot 18 is always skipped here. Slots 6 and 12 to 20 depend on their display
                ' flags, on the "Projekt" limits ip1 and ip3, on the yy range and on bezdom.
                ' Example: ir1 = 1 and ip1 = 10 hide slots 11 and 12, because slot 12 is compared
                ' with ip1 - 1, and slot 6, because ip1 < 12.
                If (typ = 2 And WybranaPlaneta(tpd, ploj) = False And Left(horoskop, 10) <> "planetoidy") _
                    Or (ploj = 6 And wysCer = False) Or (ploj = 12 And wysEri = False) _
                    Or (ploj = 16 And wysCzK = False) Or (ploj = 17 And (wysChi = False Or lw = "3")) _
                    Or (ploj = 19 And wysVtx = False) Or (ploj = 20 And wysPkt = False) _
                    Or (l = 0 And typ > 2 And nieradixB = "Projekt" And (ploj > 14 _
                            Or (ir1 = 1 And ((ploj > (ip1 + CInt(ploj = 12)) And ploj < 13) Or (ploj = 6 And ip1 < 12))))) _
                    Or (l = 1 And nieradix3 = "Projekt" And (ploj > 14 _
                            Or (ir3 = 1 And ((ploj > (ip3 + CInt(ploj = 12)) And ploj < 13) Or (ploj = 6 And ip3 < 12))))) _
                    Or ((ploj = 6 Or ploj = 11 Or ploj = 12 Or ploj = 17) And ((l = 0 And (((typ > 2 And nieradixB <> "Projekt" _
                            And nieradixB <> "Kontakt" And nieradixB <> "Wektor chwili") Or typ = 2) And (yy1 < -1 Or yy1 >= 2500))) _
                            Or (l = 1 And nieradix3 <> "Projekt" And nieradix3 <> "Kontakt" And nieradix3 <> "Wektor chwili" And (yy3 < -1 Or yy3 >= 2500)))) _
                    Or ((ploj = 13 Or ploj = 14 Or ploj > 18) And ((l = 0 And bezdom1 = "t") Or (l = 1 And bezdom3 = "t"))) _
                    Or ploj = 18 Then
                    GoTo skip
                End If
            End If
            ' ileatt1 counts only drawn headers, so the positions stay packed with no gaps for
            ' skipped slots.
            ileatt1 = ileatt1 + 1
            If lw = "3" Then
                ' With lw = "3", the offset 46 * l moves the whole block down for l = 1.
                hlocate(39, 5.3 + (ileatt1 - 1) * ok + 46 * l)
            Else
                If typ = 2 Then
                    ' In "planetoidy" mode the first coordinate is shifted by -0.6, and by a
                    ' further -0.3 for slot 4.
                    hlocate(ow / 2 - 0.2 + 0.6 * CInt(Left(horoskop, 10) = "planetoidy") + 0.3 * CInt(Left(horoskop, 10) = "planetoidy" And ploj = 4), _
                            28 + ok * (ileatt1 + 0.5))
                Else
                    hlocate(8.4 + ow / 2 + 0.5 * CInt(lw = "p"), ok * (ileatt1 + 0.5) - 0.3)
                End If
            End If
            hName("Astrolog1")

            If Left(horoskop, 10) = "planetoidy" Then
                'planetoidy
                hSize(14)
                barwa2(17)
                ' In "planetoidy" mode the glyph is the ploj-th character of the string
                ' planetoidy, drawn in colour 17.
                hprint(Mid(planetoidy, ploj, 1), graph)
            Else
                ' Size 11, or 16 when lw = "p".
                hSize(11 - 5 * CInt(lw = "p"))
                barwa2(ploj)

                If ploj < 18 Then
                    hprint(Mid(pla, ploj, 1), graph)
                ElseIf ploj = 19 Then
                    hName("Astrolog5")
                    barwa2(ploj)
                    hprint("$", graph)
                ElseIf ploj = 20 Then
                    hName("Astrolog5")
                    barwa2(ploj)
                    hprint("P", graph)
                End If
            End If
            ' In lw = "3" mode at most 12 row headers are drawn.
            If lw = "3" And ileatt1 = 12 Then Exit For
skip:
        Next ploj
        ' li counts the skipped j values so that cell rows stay packed: a cell's row index is j -
        ' li.
        li = 0

        ' The j axis runs to 24 only for typ 2 with aspdom True and bezdom2 not "t", which matches
        ' the 24 - l1 base used for ow.
        For j = 1 To 20 - 4 * CInt((aspdom = True And bezdom2 <> "t") And typ = 2)
            hName("Astrolog1")
            ' Size 11, plus 5 for lw = "p" and plus 3 in "planetoidy" mode.
            hSize(11 - 5 * CInt(lw = "p") - 3 * CInt(Left(horoskop, 10) = "planetoidy"))
            ' The j skip rules mirror those in the l1 count above.
            If horoskop = "planetoidy" And j = 17 Then
                li = li + 1
            ElseIf nieradixA = "Projekt" And (j > 14 Or (ir2 = 1 And ((j = 6 And ip2 < 12) Or (j > (ip2 + CInt(j = 12)) And j < 13)))) Then
                li = li + 1
            ElseIf j = 6 And wysCer = False Or j = 12 And wysEri = False Or j = 16 And wysCzK = False Or j = 17 And (wysChi = False Or lw = "3") Or j = 19 And (wysVtx = False Or (wysVtx = True And bezdom2 = "t")) Or j = 20 And (wysPkt = False Or (wysPkt = True And bezdom2 = "t")) Then
                li = li + 1
            ElseIf (j = 6 Or j = 11 Or j = 12 Or j = 17) And (yy2 < -1 Or yy2 >= 2500) And nieradixA <> "Projekt" And nieradixA <> "Kontakt" And nieradixA <> "Wektor chwili" Then
                li = li + 1
            ElseIf (j = 13 Or j = 14 Or j > 18) And bezdom2 = "t" Then
                li = li + 1
            ElseIf j = 18 Then
                li = li + 1
            Else
                ' The check comes before the increment, so lw = "3" mode draws at most 12 column
                ' headers.
                If lw = "3" And ileatt2 = 12 Then Exit For
                ileatt2 = ileatt2 + 1
                If lw = "3" Then
                    hlocate(39 + ow * ileatt2, 1.9 + 46 * l)
                Else
                    If typ = 2 Then
                        hlocate(ow * (ileatt2 + 0.5) - 0.2 + 0.4 * CInt(Left(horoskop, 10) = "planetoidy"), 28.55 + ok / 2)
                    Else
                        hlocate(8.6 + ow * (ileatt2 + 0.5) + 0.5 * CInt(lw = "p"), 0.5 + ok / 2 + CInt(lw = "p"))
                    End If
                End If
                If j < 18 Then
                    barwa2(j)
                    hprint(Mid(pla, j, 1), graph)
                ElseIf j = 19 Then
                    hName("Astrolog5")
                    barwa2(j)
                    hprint("$", graph)
                ElseIf j = 20 Then
                    hName("Astrolog5")
                    barwa2(j)
                    hprint("P", graph)
                ElseIf j < 23 Then
                    kredka(16)
                    hlocate(wiersz - 0.2, kolumna + 0.2)
                    hName("Arial")
                    hprint((j - 19).ToString, graph)
                ElseIf j < 25 Then
                    kredka(16)
                    hlocate(wiersz - 0.2, kolumna - 0.4)
                    hName("Arial")
                    hprint((j - 12).ToString, graph)
                End If
                ' In "planetoidy" mode the first coordinate moves by +0.5.
                hlocate(wiersz - 0.5 * CInt(Left(horoskop, 10) = "planetoidy"), kolumna)

                ' ileatt1 and lj are reset for each visible j and count the visible ploj slots
                ' along this row.
                ileatt1 = 0
                lj = 0

                For ploj = 1 To 20
                    lj = lj + 1

                    If l = 1 Then
                        ' A skip undoes the increment of lj, so lj is the 1-based index of the
                        ' current visible slot.
                        If nieradix3 = "Projekt" And (ploj > 14 Or (ir3 = 1 And ((ploj = 6 And ip3 < 12) Or (ploj > (ip3 + CInt(ploj = 12)) And ploj < 13)))) Then
                            lj = lj - 1
                            GoTo skip3
                        ElseIf WybranaPlaneta(tpd, ploj) = False Then
                            lj = lj - 1
                            GoTo skip3
                        ElseIf (((ploj = 6 And wysCer = False) Or (ploj = 12 And wysEri = False)) And horoskop = "planetoidyTran") Or (ploj = 16 And wysCzK = False) _
                                Or (ploj = 17 And wysChi = False) Or (ploj = 19 And wysVtx = False) _
                                Or (ploj = 20 And wysPkt = False) Then
                            lj = lj - 1
                            GoTo skip3
                        ElseIf (ploj = 13 Or ploj = 14 Or ploj > 18) And bezdom3 = "t" Then
                            lj = lj - 1
                            GoTo skip3
                        ElseIf (ploj = 6 Or ploj = 11 Or ploj = 12 Or ploj = 17) And (yy3 < -1 Or yy3 >= 2500) _
                                And nieradix3 <> "Projekt" And nieradix3 <> "Kontakt" And nieradix3 <> "Wektor chwili" Then
                            lj = lj - 1
                            GoTo skip3
                        ElseIf ploj = 18 Then
                            lj = lj - 1
                            GoTo skip3
                        End If
                    Else
                        ' When horoskop starts with "planetoidy", the branch below ends the chain,
                        ' so the later rules, including the slot-18 rule, do not apply.
                        If typ > 2 And nieradixB = "Projekt" And (ploj > 14 Or (ir1 = 1 And ((ploj = 6 And ip1 < 12) Or (ploj > (ip1 + CInt(ploj = 12)) And ploj < 13)))) Then
                            lj = lj - 1
                            GoTo skip3
                        ElseIf Left(horoskop, 10) = "planetoidy" Then
                            If ((ploj = 1 And wysCer = True) Or (ploj = 6 And wysEri = True)) And horoskop = "planetoidy" Then
                                lj = lj - 1
                                GoTo skip3
                            End If
                        ElseIf WybranaPlaneta(tpd, ploj) = False And Left(horoskop, 10) <> "planetoidy" Then
                            lj = lj - 1
                            GoTo skip3
                        ElseIf (((ploj = 6 And wysCer = False) Or (ploj = 12 And wysEri = False)) And horoskop <> "planetoidyTran") Or (ploj = 16 And wysCzK = False) _
                                Or (ploj = 17 And (wysChi = False Or lw = "3")) Or (ploj = 19 And (wysVtx = False Or lw = "3")) _
                                Or (ploj = 20 And (wysPkt = False Or lw = "3")) Then
                            lj = lj - 1
                            GoTo skip3
                        ElseIf (ploj = 13 Or ploj = 14 Or ploj > 18) And bezdom1 = "t" Then
                            lj = lj - 1
                            GoTo skip3
                        ElseIf (ploj = 6 Or ploj = 11 Or ploj = 12 Or ploj = 17) And (yy1 < -1 Or yy1 >= 2500) _
                                And lw <> "%" And lw <> "k" And (typ <= 2 Or (nieradixB <> "Projekt" And nieradixB <> "Kontakt" And nieradixB <> "Wektor chwili")) Then
                            lj = lj - 1
                            GoTo skip3
                        ElseIf ploj = 18 Then
                            lj = lj - 1
                            GoTo skip3
                        End If
                    End If
                    If lw = "3" And ileatt1 = 12 Then Exit For
                    ileatt1 = ileatt1 + 1

                    ' Only av values from 1 to 15 are drawn; 0 or 16 and above leave the cell
                    ' empty.
                    If av(ploj, j) > 0 And av(ploj, j) < 16 Then
                        px = wiersz
                        If lw = "3" Then
                            ' -46 * CInt(l = 1) adds 46 when l = 1.
                            py = 1.8 + ok * ileatt1 - 46 * CInt(l = 1)
                        ElseIf typ = 2 Then
                            py = 28.15 + ok * (ileatt1 + 0.5)
                        Else
                            py = ok * (ileatt1 + 0.5)
                        End If

                        If kolAsp = True Then
                            If typ = 2 Then
                                ' The cell is the lj-th column and the (j - li)-th row. Example
                                ' with typ 2, ok = 4, ow = 3.5, lj = 3 and j - li = 2: mx = 284
                                ' and ny = 38.5, so the filled rectangle spans from (256, 19.25)
                                ' to (284, 38.5).
                                mx = 200 + 7 * ok * lj
                                ny = 5.5 * ow * (j - li)
                            ElseIf typ = 3 Then
                                mx = 3 + 7 * ok * lj
                                ny = 48 + 5.5 * ow * (j - li)
                            ElseIf typ = 4 Then
                                mx = 3 + 7 * ok * lj + 322 * l
                                ny = 206 + 5.5 * ow * (j - li)
                            End If
                            ' Values 1; 4, 6 and 7; and 2, 3 and 5 get three fill colours; every
                            ' other value from 8 to 15 gets LightGray.
                            If av(ploj, j) = 1 Then
                                barwa = Color.FromArgb(255, 255, 128)
                            ElseIf av(ploj, j) = 4 Or av(ploj, j) = 6 Or av(ploj, j) = 7 Then
                                barwa = Color.FromArgb(255, 128, 128)
                            ElseIf av(ploj, j) = 2 Or av(ploj, j) = 3 Or av(ploj, j) = 5 Then
                                barwa = Color.FromArgb(128, 255, 128)
                            Else
                                barwa = LightGray
                            End If
                            hprostokatpelny(mx, ny, mx - 7 * ok, ny - 5.5 * ow, graph)
                            ' After the fill the colour goes back to black, so the glyph is drawn
                            ' on top of the fill in black.
                            barwa = Black
                        Else
                            ' Without a fill, barwa1 sets the glyph colour from the value itself.
                            barwa1(av(ploj, j))
                        End If

                        ' Values below 8 are tallied in ha and drawn larger and bold; values 8 to
                        ' 15 use a smaller regular glyph.
                        If av(ploj, j) < 8 Then
                            ha(av(ploj, j)) = ha(av(ploj, j)) + 1
                            hlocate(px - 0.7, py - 0.3 + 0.2 * CInt(lw = "p"))
                            hSize(14 - 2 * CInt(lw = "p"))
                            fontStyl = Bold
                        Else
                            hlocate(px - 0.3, py - 0.3 * CInt(typ <> 3))
                            hSize(11)
                        End If

                        hName("Astrolog1")
                        ' The glyph is the av-th character of kk, so kk needs at least 15
                        ' characters.
                        hprint(Mid(kk, av(ploj, j), 1), graph)
                        hName("Arial")

                        fontStyl = Regular : hSize(7.5)

                        If kolAsp = True Then
                            barwa = Black
                        Else
                            barwa = atrament
                        End If

                        hlocate(px, py + 1.9 + 0.1 * CInt(lw = "3") - 0.2 * CInt(lw = "p"))
                        If gr(ploj, j) = 1 Then fontStyl = Underline
                        ' Str puts a leading space before positive numbers, so only the last
                        ' character is kept, or two when ay is 10. Example: 7 prints "7" and 10
                        ' prints "10".
                        hprint(Right(Str(ay(ploj, j)), 1 - CInt(ay(ploj, j) = 10)), graph)
                        ' The underline flag is used up once it is drawn, so a later call will not
                        ' underline the cell unless gr is set again.
                        gr(ploj, j) = 0
                        fontStyl = Regular
                        hName("Astrolog1")
                    End If
skip3:
                Next ploj
                hlocate(wiersz + 2, 1)
            End If

        Next j

        ' h1 is the number of column headers drawn; h2 is the visible count from the last row
        ' processed, or the row header count if no j was drawn.
        h1 = ileatt2 : h2 = ileatt1

        barwa = atrament

        If typ = 2 Then
            'linie poziome
            For i = 0 To 20 - l1 - 4 * CInt(aspdom = True And typ = 2)
                ' Each horizontal line spans the visible columns, (20 - l2) * 7 * ok wide, with
                ' rows 5.5 * ow apart.
                hline(200, 5.5 * ow * i, 200 + (20 - l2) * 7 * ok, 5.5 * ow * i, graph)
            Next i
            'linie pionowe
            For j = 0 To 20 - l2
                hline(200 + 7 * ok * j, 0, 200 + 7 * ok * j, (20 - l1 - 4 * CInt(aspdom = True And typ = 2)) * 5.5 * ow, graph)
            Next j
        End If

        If lw = "#" Then
            hgruba(2)
            ' With hgruba(2), this box outlines column 14 - l3 on the third row, from 2 to 3 row
            ' heights (each 5.5 * ow).
            hprostokatpusty(200 + (13 - l3) * 7 * ok, 11 * ow, 200 + (14 - l3) * 7 * ok, 16.5 * ow, graph)
            ' One column wide from 14 * ok; the row moves down by one for each of wysCer and
            ' wysEri that is True, for example row 14 when both are True.
            hprostokatpusty(200 + 14 * ok, (11 - CInt(wysCer) - CInt(wysEri)) * 5.5 * ow, _
                        200 + 21 * ok, (12 - CInt(wysCer) - CInt(wysEri)) * 5.5 * ow, graph)
            hgruba(1)

        End If
        If typ = 2 And aspdom = True Then
            ' The text is placed just past the 24 - l1 visible j slots.
            hlocate((24 - l1) * ow + 2, 11)
            hName("Arial")
            hSize(6.5)
            hprint(copy, graph)
        End If
    End Sub

End Module
