' Draws an aspect-grid page for a pair of charts. It starts with a two-line legend that names what
' chart A and chart B are. Below that comes a staircase table: each cell under the diagonal shows
' an aspect glyph for two bodies with a small number beneath it, each row ends with its body's
' glyph, and grid lines and a caption follow. Inputs and outputs are variables declared outside
' these procedures (horoskop, lw, av, ay, gr, ha, li, lj, kolumna, barwa and others). Font name,
' size, style and colour are set through hName, hSize, fontStyl and barwa before each hprint. uni
' separately turns jd into days and Julian centuries from J2000.0, optionally shifting jd by dte
' first.
Imports System.Drawing.Printing
Imports System.Drawing.Drawing2D
Imports System.Drawing.Text

Partial Module Proced
    ''' <summary>
    ''' Every hline, hprint and hprostokatpelny call in this sub draws onto graph.
    ''' </summary>
    Public Sub trapro(ByVal graph As Graphics)
        ' The condition parses as orient And (drukuj = False); it picks between two layouts
        ' throughout, and here sets where the small corner mark goes.
        If orient And drukuj = False Then
            hline(CDbl(13), CDbl(470), CDbl(33), CDbl(470), graph)
            hline(CDbl(13), CDbl(470), CDbl(13), CDbl(490), graph)
        Else
            hline(CDbl(116), CDbl(448), CDbl(139), CDbl(448), graph)
            hline(CDbl(116), CDbl(448), CDbl(116), CDbl(468), graph)
        End If
        hName("Arial")
        hSize(CSng(10))
        ' CShort(True) is -1 in Visual Basic, so a term like 4 * CShort(cond) adds 4 when cond
        ' holds: x is 85 and y is 6 in that layout, 81 and 21.5 otherwise.
        hlocate(CDbl(81 - 4 * CShort(orient And drukuj = False)), CDbl(21.5 + 15.5 * CShort(orient And drukuj = False)))
        hprint("A - ", graph)
        hlocate(CDbl(81 - 4 * CShort(orient And drukuj = False)), CDbl(24.7 + 15.5 * CShort(orient And drukuj = False)))
        ' The first matching branch picks the wording for chart A; if none matches, only "A - " is
        ' printed.
        If lw = "t" And Right(horoskop, 3) = "Tra" Then
            hprint("tranzyty", graph)
        ElseIf horoskop = LCase(nieradix) Or horoskop = "tranzyty" Then
            hprint(horoskop, graph)
        ElseIf Left(horoskop, 10) = "planetoidy" Then
            hprint("planetoidy", graph)
        ElseIf horoskop = "doradixu" Then
            ' Inside "doradixu" the label comes from lw, and for lw = "t" from odkryjold and then
            ' bw; an lw not listed prints nothing.
            If lw = "t" Then
                If odkryjold = "persona" Then
                    hprint("persona", graph)
                ElseIf bw = "1" Then
                    hprint("solariusz", graph)
                ElseIf bw = "2" Then
                    hprint("lunariusz", graph)
                Else
                    hprint("planetariusz", graph)
                End If
            ElseIf lw = "o" Then
                hprint("progresje", graph)
            ElseIf lw = "j" Then
                hprint("dyrekcje", graph)
            ElseIf lw = "h" Then
                ' Str puts a leading space before a non-negative number, so Trim is needed to
                ' print "1/5" rather than "1/ 5".
                hprint("harmoniczna 1/" + Trim(Str(har)), graph)
            ElseIf lw = "#" Then
                hprint("poczęcie", graph)
            End If
        ElseIf horoskop = "tranefem" Then
            If odkryj = "zacma" Then
                hprint("zaćmienie", graph)
            ElseIf odkryj = "fazy" Then
                hprint("faza Księżyca", graph)
            End If
        ElseIf horoskop = "harmontra" Then
            hprint("tranzyty harmon.", graph)
        ElseIf horoskop = "tranzegar" Then
            If orient And drukuj = False Then
                hprint("zegar", graph)
            Else
                hprint("zegar tranzytowy", graph)
            End If
        ElseIf Left(horoskop, 7) = "szukAsp" Then
            hprint(LCase(nieradix), graph)
        ElseIf Left(horoskop, 9) = "harmondyr" Then
            hprint("dyrekcje harmon.", graph)
        End If
        ' By the same -1 rule, the B label goes at (90.7, 2.1) in the alternate layout and at
        ' (86.7, 17) otherwise.
        hlocate(CDbl(86.7 - 4 * CShort(orient And drukuj = False)), CDbl(17 + 14.9 * CShort(orient And drukuj = False)))
        ' Harmonic transits or directions against a harmonic B chart print a short "B - harmon."
        ' and then move to (89, 21), so the " 1/n" suffix from the check below is printed there.
        If (horoskop = "harmontra" Or Left(horoskop, 9) = "harmondyr") And nieradixA = "Harmoniczna" And (orient And drukuj = False) = False Then
            hprint("B - harmon.", graph)
            hlocate(CDbl(89), CDbl(21))
        ElseIf lw = "t" And Right(horoskop, 3) = "Tra" Then
            hprint("B - kontakt", graph)
        ElseIf orient And drukuj = False Then
            hprint("B - " + LCase(nieradixA), graph)
        Else
            ' Outside the alternate layout the B name is cut to its first 10 characters.
            hprint("B - " + LCase(Left(nieradixA, 10)), graph)
        End If
        If nieradixA = "Harmoniczna" Then
            hprint(" 1/" + Trim(Str(har)), graph)
        End If
        ' AktForm is set to 2 and l is 0 while trapor and the first ileasp call run; l becomes 1
        ' afterwards, so keep this order if the calls are moved.
        AktForm = 2
        l = 0
        trapor(graph)
        ileasp(graph)
        l = 1
        Dim row, first, col, asp, cnt, top As Integer
        Dim cellH, cellW, offY, posX As Single
        ' The grid is drawn only when aspdom is False; otherwise the sub ends after the legend.
        If aspdom = False Then
            wh = 0
            ' aspekty runs after wh is cleared; ha(1) to ha(7) are then zeroed so the tallies made
            ' in the loop below start fresh before ileasp is called again after it.
            aspekty()
            For asp = 1 To 7
                ha(asp) = 0
            Next
            ' top is 186, or 197 for "planetoidyTran" (186 - 11 * -1); baseX is 33.6 or 35.6.
            top = 186 - 11 * CShort(horoskop = "planetoidyTran")
            Dim baseX As Single = 33.6 - 2 * CShort(horoskop = "planetoidyTran")
            If horoskop = "planetoidy" Then
                ' For "planetoidy" the cell grows with the number of wysCer and wysEri flags set:
                ' none gives 24.61 by 31, one gives 29.53 by 37.2, both give 36.91 by 46.5, the
                ' fixed size used for "planetoidyTran".
                cellH = 24.61 - 4.92 * CShort((wysCer And wysEri = False) Or (wysCer = False And wysEri)) - 12.3 * CShort(wysCer And wysEri)
                cellW = 31 - 6.2 * CShort((wysCer And wysEri = False) Or (wysCer = False And wysEri)) - 15.5 * CShort(wysCer And wysEri)
            ElseIf horoskop = "planetoidyTran" Then
                cellH = 36.91
                cellW = 46.5
            Else
                cellH = 19
                cellW = 24
            End If
            If horoskop = "planetoidy" Then
                ' offY adds 0.5 for each of wysCer and wysEri that is True, giving 0, 0.5 or 1.
                offY = -0.5 * CShort(wysCer = True) - 0.5 * CShort(wysEri = True)
            ElseIf horoskop = "planetoidyTran" Then
                offY = 1
            Else
                offY = 0.5
            End If
            li = 0
            hlocate(CDbl(baseX + cellH / 11 + 0.7 * CShort(Left(horoskop, 10) = "planetoidy")), CDbl(offY + 1.5 - 0.5 * CShort(Left(horoskop, 10) = "planetoidy")))
            hName("Astrolog1")
            Dim posY As Single
            ' Finds the first body to show and prints its glyph; the bound is 20, or 6 in the
            ' planetoidy modes (20 + 14 * -1), and li becomes the count of bodies before it. If
            ' none qualifies, first ends one past the bound and the row loop below runs zero
            ' times.
            For first = 1 To 20 + 14 * CShort(Left(horoskop, 10) = "planetoidy")
                If Left(horoskop, 10) = "planetoidy" Then
                    ' In plain "planetoidy" mode body 1 is hidden by wysCer and body 6 by wysEri;
                    ' GoTo dalej2 jumps to the Next and acts as a continue.
                    If ((first = 1 And wysCer = True) Or (first = 6 And wysEri = True)) And horoskop <> "planetoidyTran" Then
                        GoTo dalej2
                    End If
                    hSize(CSng(16))
                    barwa2(17)
                    hprint(Mid(planetoidy, first, 1), graph)
                    li = first - 1
                    Exit For
                ElseIf WybranaPlaneta(tpd, first) Then
                    hSize(CSng(11))
                    barwa2(CByte(first))
                    hprint(Mid(pla, first, 1), graph)
                    li = first - 1
                    Exit For
                End If
dalej2:
            Next
            cnt = 0
            ' Each later body is either skipped, adding to li, or becomes a displayed row, adding
            ' to cnt, so for a displayed row row - 1 - li equals cnt and hidden bodies leave no
            ' gaps. Example: first = 2 gives li = 1, a skipped row 3 makes li = 2, and row 4 then
            ' gets cnt = 1 with 4 - 1 - 2 = 1.
            For row = first + 1 To 20 + 14 * CShort(Left(horoskop, 10) = "planetoidy")
                If horoskop = "planetoidy" And ((row = 1 And wysCer = True) Or (row = 6 And wysEri = True)) Then
                    li = li + 1
                ElseIf WybranaPlaneta(tpd, row) = False And Left(horoskop, 10) <> "planetoidy" Then
                    li = li + 1
                ElseIf Left(horoskop, 10) <> "planetoidy" And ((row = 6 And wysCer = False) Or (row = 12 And wysEri = False) Or (row = 16 And wysCzK = False) Or (row = 17 And wysChi = False) Or (row = 19 And wysVtx = False) Or (row = 20 And wysPkt = False)) Then
                    li = li + 1
                ElseIf (row = 6 Or row = 11 Or row = 12 Or row = 17) And (yy1 < -1 Or yy1 >= 2500) And lw <> "%" And lw <> "k" And (typ <= 2 Or (nieradixB <> "Projekt" And nieradixB <> "Kontakt" And nieradixB <> "Wektor chwili")) Then
                    li = li + 1
                ElseIf bezdom1 = "t" And (row = 13 Or row = 14 Or row > 18) Then
                    li = li + 1
                Else
                    cnt = cnt + 1
                    ' posX below uses the same x, which steps by cellH / 5.5 per displayed row,
                    ' about 3.45 with the default cellH of 19.
                    hlocate(CDbl(baseX + cellH / 5.5 * (cnt + 0.5)), CDbl(1))
                    hSize(CSng(7.5))
                    lj = 0
                    ' Walks the columns left of the diagonal; lj counts displayed columns using
                    ' the same skip tests as the row loop, and the two sets of tests must stay
                    ' identical or cells would land under the wrong body.
                    For col = 1 To row - 1
                        lj = lj + 1
                        posX = baseX + cellH / 5.5 * (cnt + 0.5) - 0.3 * CShort(Left(horoskop, 10) = "planetoidy")
                        posY = kolumna
                        If horoskop = "planetoidy" And ((col = 1 And wysCer = True) Or (col = 6 And wysEri = True)) Then
                            lj = lj - 1
                        ElseIf WybranaPlaneta(tpd, col) = False And Left(horoskop, 10) <> "planetoidy" Then
                            lj = lj - 1
                        ElseIf Left(horoskop, 10) <> "planetoidy" And ((col = 6 And wysCer = False) Or (col = 12 And wysEri = False) Or (col = 16 And wysCzK = False) Or (col = 17 And wysChi = False) Or (col = 19 And wysVtx = False) Or (col = 20 And wysPkt = False)) Then
                            lj = lj - 1
                        ElseIf (col = 6 Or col = 11 Or col = 12 Or col = 17) And (yy1 < -1 Or yy1 >= 2500) And lw <> "%" And lw <> "k" And (typ <= 2 Or (nieradixB <> "Projekt" And nieradixB <> "Kontakt" And nieradixB <> "Wektor chwili")) Then
                            lj = lj - 1
                        ElseIf bezdom1 = "t" And (col = 13 Or col = 14 Or col > 18) Then
                            lj = lj - 1
                        Else
                            ' Only aspect codes 1 to 15 draw anything; any other value leaves the
                            ' cell empty.
                            If av(row, col) > 0 And av(row, col) < 16 Then
                                If kolAsp Then
                                    ' Cell corner: at the default size, with lj = 2 on the third
                                    ' displayed row, mx = 4 + 24 = 28 and ny = 186 + 19 * 3 = 243,
                                    ' and the fill spans cellW by cellH back from that point.
                                    mx = 4 + cellW * (lj - 1)
                                    ny = top + cellH * (row - 1 - li)
                                    ' Fill colour by code: 1 light yellow; 4, 6 and 7 light red;
                                    ' 2, 3 and 5 light green; 8 to 15 light gray. barwa is reset
                                    ' to black right after the fill.
                                    If av(row, col) = 1 Then
                                        barwa = Color.FromArgb(255, 255, 128)
                                    ElseIf av(row, col) = 4 Or av(row, col) = 6 Or av(row, col) = 7 Then
                                        barwa = Color.FromArgb(255, 128, 128)
                                    ElseIf av(row, col) = 2 Or av(row, col) = 3 Or av(row, col) = 5 Then
                                        barwa = Color.FromArgb(128, 255, 128)
                                    Else
                                        barwa = Color.LightGray
                                    End If
                                    hprostokatpelny(mx, ny, mx - cellW, ny - cellH, graph)
                                    barwa = Color.Black
                                Else
                                    barwa1(av(row, col))
                                End If
                                ' Codes 1 to 7 are tallied in ha and drawn bold at size 14, or 16
                                ' in the planetoidy modes; codes 8 to 15 use size 11 at a slightly
                                ' different offset.
                                If av(row, col) < 8 Then
                                    ha(av(row, col)) = ha(av(row, col)) + 1
                                    hlocate(posX + 0.5 * CShort(Left(horoskop, 10) = "planetoidy") - 0.7, posY + offY - 1 * CShort(Left(horoskop, 10) = "planetoidy"))
                                    hSize(CSng(14 - 2 * CShort(Left(horoskop, 10) = "planetoidy")))
                                    fontStyl = FontStyle.Bold
                                Else
                                    hlocate(posX + 0.2 * CShort(Left(horoskop, 10) = "planetoidy") - 0.3, posY + offY + 1 - 0.7 * CShort(Left(horoskop, 10) = "planetoidy"))
                                    hSize(CSng(11))
                                End If
                                hName("Astrolog1")
                                ' The aspect glyph is the character of kk at position av, drawn in
                                ' the Astrolog1 font.
                                hprint(Mid(kk, CInt(av(row, col)), 1), graph)
                                hName("Arial")
                                fontStyl = FontStyle.Regular
                                hSize(CSng(7.5))
                                If kolAsp Then
                                    barwa = Color.Black
                                Else
                                    barwa = atrament
                                End If
                                ' gr is indexed (col, row), the reverse of av and ay; a value of 1
                                ' underlines the number.
                                If gr(col, row) = 1 Then
                                    fontStyl = FontStyle.Underline
                                End If
                                hlocate(posX - 0.3 - 0.1 * CShort(Left(horoskop, 10) = "planetoidy"), posY + offY + 2.4 + 0.8 * CShort(ay(row, col) = 10) - 1.4 * CShort(Left(horoskop, 10) = "planetoidy"))
                                ' Str puts a leading space before positive numbers, so Right takes
                                ' the last digit, or two characters when ay is 10 (1 -
                                ' CShort(True) = 2), printing "10".
                                hprint(Right(Str(ay(row, col)), 1 - CShort(ay(row, col) = 10)), graph)
                                fontStyl = FontStyle.Regular
                                hName("Astrolog1")
                            End If
                            ' Moves down by 0.1429 * cellW from posY before the next column, about
                            ' 3.43 with cellW 24.
                            hlocate(posX, posY + 0.1429 * cellW)
                        End If
                    Next
                    ' After the columns, the row body's glyph is printed; in the planetoidy modes
                    ' body 6 uses a point smaller size (16 + CShort(True) = 15).
                    hlocate(CDbl(posX + 0.8 * CShort(Left(horoskop, 10) = "planetoidy") + 0.6 * CShort(Left(horoskop, 10) = "planetoidy" And row = 4)), CDbl(kolumna + offY - 0.5 * CShort(Left(horoskop, 10) = "planetoidy") + 0.5))
                    hName("Astrolog1")
                    If Left(horoskop, 10) = "planetoidy" Then
                        hSize(CSng(16 + CShort(row = 6)))
                        barwa2(17)
                        hprint(Mid(planetoidy, row, 1), graph)
                    Else
                        hSize(CSng(11))
                        barwa2(CByte(row))
                        hprint(Mid(pla, row, 1), graph)
                    End If
                End If
                ' Once cnt reaches 13 the loop stops, so at most 13 rows after the first are
                ' drawn.
                If cnt = 13 Then
                    Exit For
                End If
            Next
            barwa = atrament
            ' ileasp runs again once ha holds this pass's tallies, now with l = 1.
            ileasp(graph)
            top = 186 - 11 * CShort(horoskop = "planetoidyTran")
            baseX = 44
            ' Horizontal line number row runs from x = 4 to 4 + cellW * (row + 1), but the last
            ' one stops at 4 + cellW * (cnt + 1). Vertical line number row runs from top + cellH *
            ' (row - 1) (from top for row 0) down to top + (cnt + 1) * cellH, forming the
            ' staircase. Example: cnt = 2 at the default size gives a bottom line at y = 243 from
            ' x 4 to 76.
            For row = 0 To cnt + 1
                hline(CDbl(4), CDbl(top + cellH * row), CDbl(4 + cellW * (row + 1) + cellW * CShort(row = cnt + 1)), CDbl(top + cellH * row), graph)
                hline(CDbl(4 + cellW * row), CDbl(top + cellH * (row - 1) - cellH * CShort(row = 0)), CDbl(4 + cellW * row), CDbl(top + (cnt + 1) * cellH), graph)
            Next
            ' The caption goes at x 35, or 37 for "planetoidyTran", and y 5.5, plus offY + 2 in
            ' the planetoidy modes; its wording follows the A label but with longer forms.
            hlocate(CDbl(35 - 2 * CShort(horoskop = "planetoidyTran")), CDbl(5.5 - (offY + 2) * CShort(Left(horoskop, 10) = "planetoidy")))
            hSize(CSng(10))
            hName("Arial")
            If horoskop = LCase(nieradix) Then
                hprint(LCase(nieradix), graph)
            ElseIf Left(horoskop, 10) = "planetoidy" Then
                hprint("planetoidy", graph)
            ElseIf horoskop = "tranefem" Then
                If odkryj = "zacma" Then
                    hprint("zaćmienie", graph)
                ElseIf odkryj = "fazy" Then
                    hprint("faza", graph)
                End If
            ElseIf horoskop = "doradixu" Then
                If lw = "t" Then
                    If odkryjold = "persona" Then
                        hprint("persona", graph)
                    ElseIf bw = "1" Then
                        hprint("solariusz", graph)
                    ElseIf bw = "2" Then
                        hprint("lunariusz", graph)
                    Else
                        hprint("planetariusz", graph)
                    End If
                ElseIf lw = "o" Then
                    hprint("progresje", graph)
                ElseIf lw = "j" Then
                    hprint("dyrekcje", graph)
                ElseIf lw = "h" Then
                    hprint("harmoniczna 1/" + Trim(Str(har)), graph)
                ElseIf lw = "#" Then
                    hprint("poczęcie", graph)
                End If
            ElseIf horoskop = "tranzegar" Then
                hprint("zegar", graph)
            ElseIf horoskop = "harmontra" Then
                hprint("tranzyty harmoniczne", graph)
            ElseIf Left(horoskop, 9) = "harmondyr" Then
                hprint("dyrekcje harmoniczne", graph)
            ElseIf Left(horoskop, 7) = "szukAsp" Then
                hprint(LCase(nieradix), graph)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Sets v to days since JD 2451545, the J2000.0 epoch, and tn to v in Julian centuries of 36525
    ''' days (jd = 2488070 gives v = 36525 and tn = 1). When unic is 1, v and tn are first set from
    ''' the incoming jd before dete runs, dte is added to jd, and both are recomputed from the
    ''' shifted jd, which the caller also sees. Otherwise dte is set to 0.
    ''' </summary>
    Public Sub uni()
        If unic = 1 Then
            v = jd - 2451545
            tn = v / 36525
            dete()
            jd = jd + dte
        Else
            dte = 0
        End If
        v = jd - 2451545
        tn = v / 36525
    End Sub

End Module
