' Draws a table of twelve bodies for the two position sets s2 and s1, captioned "planety natalne"
' and "planety lustrzane". For each body it marks which of four columns its sign value falls in,
' highlights the term and decan cell holding its position, and draws a grid. It then lists
' conjunctions and oppositions between the sets with their orbs. All drawing goes through the
' module's shared cursor and pen state (hlocate, wiersz/kolumna, barwa, grubosc, fontStyl,
' hName/hSize), so each call depends on what the previous one left. The origin is shifted at the
' start and undone before the aspect list, while iDruk(9) is zeroed for the table and restored at
' the end.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System.Math
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports System.Drawing.Printing
Imports System.Drawing.Text

Partial Module Proced
    ''' <summary>
    ''' Expects s1, s2, kaA, ds, tabAsp, pla, kk and the term strings to be filled already. Leaves
    ''' s1/s2 of the excluded indices at 1000, and leaves iDruk(9) as it found it.
    ''' </summary>
    Sub tabelaAntiscii(ByVal graph As Graphics)
        Dim tek As String
        ' z keeps, per index, the da value present after the left-side position call, so it can
        ' still be compared after da(nr) changes.
        Dim z(20) As Byte
        Dim nr, poz, i1, j1 As Short
        Dim lin As Single
        ' A seven-digit pattern repeated six times (42 characters); decan lookups use k =
        ' 3*(segment-1)+poz, which is at most 36.
        tek = "514328751432875143287514328751432875143287"
        ' When not oriented, or when printing, the table is shifted 10 units left; bmtx/bmty
        ' record the same offset for the bitmap and trans marks it as active.
        If Not (orient) Or drukuj Then
            graph.TranslateTransform(-10 * skalaX, 0)
            bmtx = -10 * skalaX 'tłumaczenie x bitmapy
            bmty = 0 '  y
            trans = True
        End If
        AktForm = 2
        ' On screen in the oriented layout the table instead moves 595 right and 358 up.
        If orient And Not (drukuj) Then
            graph.TranslateTransform(595 * skalaX, -358 * skalaY)
            bmtx = 595 * skalaX
            bmty = -358 * skalaY
            trans = True
        End If
        hlocate(0, 1)
        hSize(9)
        ij = 0
        barwa = atrament
        ' The saved value is put back in the final line. When it is nonzero, WczytajWladztwo is
        ' called after both changes to iDruk(9).
        iDruk12 = iDruk(9)
        iDruk(9) = 0
        If iDruk12 <> 0 Then WczytajWladztwo()
        For nr = 1 To 20
            ' Indices 6, 9–12, 16, 17 and 19 are excluded; their positions are set to 1000 in the
            ' shared arrays and stay so after return. The other twelve indices become the rows.
            If nr = 6 Or (nr > 8 And nr < 13) Or nr = 16 Or nr = 17 Or nr = 19 Then
                s1(nr) = 1000 : s2(nr) = 1000
            Else
                ' ij counts drawn rows only; row y is 4.2+3.3*ij, so index 7 is the sixth row at
                ' 24.0.
                ij = ij + 1
                barwa2(nr)
                hlocate(4.2 + 3.3 * ij, 1.5)
                ' The left block uses s2 and the kaA value; the right block uses s1 with karet 0.
                x1 = s2(nr) : karet = kaA(nr) 'zmienna karet jest użyta w procedurze drukujpozycje
                drukujPozycje(nr, 3, graph)
                ' Copied between the two drukujPozycje calls, so later checks against da(nr) see
                ' the value left by the right-side call.
                z(nr) = da(nr)
                ' Placed just after wherever drukujPozycje left the cursor row.
                hlocate(wiersz + 0.2, 14.2)
                kredka(9)
                hprint(Mid(zzod, da(nr), 1), graph)
                barwa2(nr)
                hlocate(4.2 + 3.3 * ij, 48.7)
                x1 = s1(nr) : karet = 0
                drukujPozycje(nr, 3, graph)
                hlocate(wiersz + 0.2, 61.4)
                kredka(9)
                hprint(Mid(zzod, da(nr), 1), graph)
            End If
        Next nr
        hName("Arial")
        hSize(14)
        ' Only the first eight indices get marker cells. In nr+(nr>6), True counts as -1, so
        ' indices 7 and 8 land in rows 6 and 7. Row r spans 33+18.15*(r-1) to 33+18.15*r; index 7
        ' gives 123.75 to 141.9.
        For nr = 1 To 8
            ' The first matching test wins: ds 1 or 2 fills the green cell at 112, ds 3 the green
            ' cell at 130.2, ds 4 or 5 the red cell at 148.4, and ds 6 the red cell at 166.6.
            ' Green cells get "+", red cells get "_".
            If ds(1, nr) = z(nr) Or ds(2, nr) = z(nr) Then
                barwa = Color.FromArgb(128, 255, 128)
                hprostokatpelny(112, 33 + 18.15 * (nr - 1 + (nr > 6)), 130.2, 33 + 18.15 * (nr + (nr > 6)), graph)
                barwa = Color.Black
                hlocate(3.4 + 3.3 * (nr + (nr > 6)), 17.1)
                hprint("+", graph)
            ElseIf ds(3, nr) = z(nr) Then
                barwa = Color.FromArgb(128, 255, 128)
                hprostokatpelny(130.2, 33 + 18.15 * (nr - 1 + (nr > 6)), 148.4, 33 + 18.15 * (nr + (nr > 6)), graph)
                barwa = Color.Black
                hlocate(3.4 + 3.3 * (nr + (nr > 6)), 19.7)
                hprint("+", graph)
            ElseIf ds(4, nr) = z(nr) Or ds(5, nr) = z(nr) Then
                barwa = Color.FromArgb(255, 128, 128)
                hprostokatpelny(148.4, 33 + 18.15 * (nr - 1 + (nr > 6)), 166.6, 33 + 18.15 * (nr + (nr > 6)), graph)
                barwa = Color.Black
                hlocate(1.6 + 3.3 * (nr + (nr > 6)), 22.3)
                hprint("_", graph)
            ElseIf ds(6, nr) = z(nr) Then
                barwa = Color.FromArgb(255, 128, 128)
                hprostokatpelny(166.6, 33 + 18.15 * (nr - 1 + (nr > 6)), 184.8, 33 + 18.15 * (nr + (nr > 6)), graph)
                barwa = Color.Black
                hlocate(1.6 + 3.3 * (nr + (nr > 6)), 24.9)
                hprint("_", graph)
            End If

            ' Same tests against da for the right block, whose columns are the left ones moved
            ' 330.4 to the right.
            If ds(1, nr) = da(nr) Or ds(2, nr) = da(nr) Then
                barwa = Color.FromArgb(128, 255, 128)
                hprostokatpelny(442.4, 33 + 18.15 * (nr - 1 + (nr > 6)), 460.6, 33 + 18.15 * (nr + (nr > 6)), graph)
                barwa = Color.Black
                hlocate(3.4 + 3.3 * (nr + (nr > 6)), 64.3)
                hprint("+", graph)
            ElseIf ds(3, nr) = da(nr) Then
                barwa = Color.FromArgb(128, 255, 128)
                hprostokatpelny(460.6, 33 + 18.15 * (nr - 1 + (nr > 6)), 478.8, 33 + 18.15 * (nr + (nr > 6)), graph)
                barwa = Color.Black
                hlocate(3.4 + 3.3 * (nr + (nr > 6)), 66.9)
                hprint("+", graph)
            ElseIf ds(4, nr) = da(nr) Or ds(5, nr) = da(nr) Then
                barwa = Color.FromArgb(255, 128, 128)
                hprostokatpelny(478.8, 33 + 18.15 * (nr - 1 + (nr > 6)), 497, 33 + 18.15 * (nr + (nr > 6)), graph)
                barwa = Color.Black
                hlocate(1.6 + 3.3 * (nr + (nr > 6)), 69.5)
                hprint("_", graph)
            ElseIf ds(6, nr) = da(nr) Then
                barwa = Color.FromArgb(255, 128, 128)
                hprostokatpelny(497, 33 + 18.15 * (nr - 1 + (nr > 6)), 515.2, 33 + 18.15 * (nr + (nr > 6)), graph)
                barwa = Color.Black
                hlocate(1.6 + 3.3 * (nr + (nr > 6)), 72.1)
                hprint("_", graph)
            End If
        Next nr

        ' Index 15 (row 10, 196.35 to 214.5) is checked only for the values 3 and 9. The chain is
        ' exclusive, so a match on z(15) leaves the da(15) cell unmarked.
        If z(15) = 3 Then
            barwa = Color.FromArgb(128, 255, 128)
            hprostokatpelny(130.2, 196.35, 148.4, 214.5, graph)
            barwa = Color.Black
            hlocate(36.3, 19.7) : hprint("+", graph)
        ElseIf z(15) = 9 Then
            barwa = Color.FromArgb(255, 128, 128)
            hprostokatpelny(166.6, 196.35, 184.8, 214.5, graph) : barwa = Color.Black
            hlocate(34.6, 24.9) : hprint("_", graph)
        ElseIf da(15) = 3 Then
            barwa = Color.FromArgb(128, 255, 128)
            hprostokatpelny(460.6, 196.35, 478.8, 214.5, graph)
            barwa = Color.Black
            hlocate(36.3, 66.9) : hprint("+", graph)
        ElseIf da(15) = 9 Then
            barwa = Color.FromArgb(255, 128, 128)
            hprostokatpelny(497, 196.35, 515.2, 214.5, graph)
            barwa = Color.Black
            hlocate(34.6, 72.1) : hprint("_", graph)
        End If
        hName("Astrolog1")
        hSize(9)
        barwa = atrament
        For nr = 1 To 12
            ' Maps row to index with True as -1: rows 1–5 give 1–5, 6 gives 7, 7 gives 8, 8–10
            ' give 13–15, 11 gives 18 and 12 gives 20.
            jk = nr - (nr > 5) - 4 * (nr > 7) - 2 * (nr = 11) - 3 * (nr = 12)
            ' A sign value of s starts its five term entries at k=5*(s-1) and its degree range at
            ' min=30*(s-1); s=2 gives k=5 and min=30.
            ok = 0 : ij = 0 : k = 5 * (z(jk) - 1) : min = 30 * (z(jk) - 1)
            For poz = 1 To 5
                hlocate(7.5 + 3.3 * (nr - 1), 24.9 + 2.6 * poz)
                If terEgip Then
                    ' ik is one digit and lk is a two-digit width at character 2*(k+poz-1)+1. Both
                    ' statements after Then run together; otherwise min grows by lk and becomes
                    ' the next term's start. Example: min=30, widths 6 and 8, s2=40: 36 is not
                    ' past 40, then 44 is, so ij=2.
                    ik = Val(Mid(term2, k + poz, 1)) : lk = Val(Mid(term1, 2 * (k + poz - 1) + 1, 2))
                    If min + lk > s2(jk) And ok = 0 Then ij = poz : ok = 1 Else min = min + lk
                Else
                    ik = Val(Mid(term4, k + poz, 1)) : lk = Val(Mid(term3, 2 * (k + poz - 1) + 1, 2))
                    If min + lk > s2(jk) And ok = 0 Then ij = poz : ok = 1 Else min = min + lk
                End If
                ' True is -1, so digits 1–3 become 3–5 and 4–5 become 7–8, skipping 6.
                ik = ik - (ik > 3) + 2
                ' Only the term holding the position is filled. If ik has no listed colour, barwa
                ' keeps its previous value.
                If poz = ij Then
                    If ik = 3 Then
                        barwa = Color.DarkOrange
                    ElseIf ik = 4 Then
                        barwa = Color.LimeGreen
                    ElseIf ik = 5 Then
                        barwa = Color.Red
                    ElseIf ik = 7 Then
                        barwa = Color.MediumBlue
                    ElseIf ik = 8 Then
                        barwa = Color.DarkViolet
                    End If
                    hprostokatpelny(166.6 + 18.2 * poz, 33 + 18.15 * (nr - 1), 184.8 + 18.2 * poz, 33 + 18.15 * nr, graph)
                    ' When the term's planet index equals the row's index, the cell gets a thick
                    ' atrament outline and, below, a bold glyph.
                    If jk = ik Then
                        grubosc = 3
                        barwa = atrament
                        hprostokatpusty(166.6 + 18.2 * poz, 33 + 18.15 * (nr - 1), 184.8 + 18.2 * poz, 33 + 18.15 * nr, graph)
                        grubosc = 1
                    End If
                    ' Contrasting glyph colour on the filled cell; unmarked cells print in
                    ' atrament.
                    If ik < 3 Then barwa = Color.Black Else barwa = Color.White
                Else
                    barwa = atrament
                End If
                If jk = ik Then
                    fontStyl = FontStyle.Bold
                End If
                ' fontStyl is reset after each glyph so bold does not carry to the next cell.
                hprint(Mid(pla, ik, 1), graph)
                fontStyl = FontStyle.Regular
            Next
        Next nr

        ' Mirror of the previous loop for da and s1, drawn in the right block from x 497 and text
        ' column 72.1.
        For nr = 1 To 12
            jk = nr - (nr > 5) - 4 * (nr > 7) - 2 * (nr = 11) - 3 * (nr = 12)
            ok = 0 : ij = 0 : k = 5 * (da(jk) - 1) : min = 30 * (da(jk) - 1)
            For poz = 1 To 5
                hlocate(7.5 + 3.3 * (nr - 1), 72.1 + 2.6 * poz)
                If terEgip Then
                    ik = Val(Mid(term2, k + poz, 1)) : lk = Val(Mid(term1, 2 * (k + poz - 1) + 1, 2))
                    If min + lk > s1(jk) And ok = 0 Then ij = poz : ok = 1 Else min = min + lk
                Else
                    ik = Val(Mid(term4, k + poz, 1)) : lk = Val(Mid(term3, 2 * (k + poz - 1) + 1, 2))
                    If min + lk > s1(jk) And ok = 0 Then ij = poz : ok = 1 Else min = min + lk
                End If
                ik = ik - (ik > 3) + 2
                If poz = ij Then
                    If ik = 3 Then
                        barwa = Color.DarkOrange
                    ElseIf ik = 4 Then
                        barwa = Color.LimeGreen
                    ElseIf ik = 5 Then
                        barwa = Color.Red
                    ElseIf ik = 7 Then
                        barwa = Color.MediumBlue
                    ElseIf ik = 8 Then
                        barwa = Color.DarkViolet
                    End If
                    hprostokatpelny(497 + 18.2 * poz, 33 + 18.15 * (nr - 1), 515.2 + 18.2 * poz, 33 + 18.15 * nr, graph)
                    If ik = jk Then
                        grubosc = 3
                        barwa = atrament
                        hprostokatpusty(497 + 18.2 * poz, 33 + 18.15 * (nr - 1), 515.2 + 18.2 * poz, 33 + 18.15 * nr, graph)
                        grubosc = 1
                    End If
                    If ik < 3 Then barwa = Color.Black Else barwa = Color.White
                Else
                    barwa = atrament
                End If
                If jk = ik Then
                    fontStyl = FontStyle.Bold
                End If
                hprint(Mid(pla, ik, 1), graph)
                fontStyl = FontStyle.Regular
            Next
        Next nr

        'dekanaty
        For nr = 1 To 12
            ok = 0 : ij = 0
            jk = nr - (nr > 5) - 4 * (nr > 7) - 2 * (nr = 11) - 3 * (nr = 12)

            For poz = 1 To 3
                ' Three decan digits per sign: k=3*(s-1)+poz, so sign 1 reads characters 1–3 of
                ' tek.
                k = 3 * (z(jk) - 1) + poz
                hlocate(7.5 + 3.3 * (nr - 1), 37.9 + 2.6 * poz)
                ik = Val(Mid(tek, k, 1))
                ' The decan is the first 10-unit slice whose end passes the position. With z=1 and
                ' s2=15, slice 1 ends at 10 (not past 15) and slice 2 ends at 20, so ij=2 and ik
                ' is tek's second digit, 1.
                If 30 * (z(jk) - 1) + 10 * poz > s2(jk) And ok = 0 Then ij = poz : ok = 1
                If poz = ij Then
                    ' Decan digits are used unmapped, so 1 and 2 get their own colours and glyphs;
                    ' digit 6 gets no colour.
                    If ik = 1 Then
                        barwa = Color.Yellow
                    ElseIf ik = 2 Then
                        barwa = Color.Silver
                    ElseIf ik = 3 Then
                        barwa = Color.DarkOrange
                    ElseIf ik = 4 Then
                        barwa = Color.LimeGreen
                    ElseIf ik = 5 Then
                        barwa = Color.Red
                    ElseIf ik = 7 Then
                        barwa = Color.MediumBlue
                    ElseIf ik = 8 Then
                        barwa = Color.DarkViolet
                    End If
                    hprostokatpelny(257.6 + 18.2 * poz, 33 + 18.15 * (nr - 1), 275.8 + 18.2 * poz, 33 + 18.15 * nr, graph)
                    If jk = ik Then
                        grubosc = 3
                        barwa = atrament
                        hprostokatpusty(257.6 + 18.2 * poz, 33 + 18.15 * (nr - 1), 275.8 + 18.2 * poz, 33 + 18.15 * nr, graph)
                        grubosc = 1
                    End If
                    If ik < 3 Then barwa = Color.Black Else barwa = Color.White
                Else
                    barwa = atrament
                End If
                If jk = ik Then
                    fontStyl = FontStyle.Bold
                End If
                hprint(Mid(pla, ik, 1), graph)
                fontStyl = FontStyle.Regular
            Next
        Next

        ' Right-block decans for da and s1; cells start at 606.2 and text at column 85.1.
        For nr = 1 To 12
            ok = 0 : ij = 0
            jk = nr - (nr > 5) - 4 * (nr > 7) - 2 * (nr = 11) - 3 * (nr = 12)
            For poz = 1 To 3
                k = 3 * (da(jk) - 1) + poz
                hlocate(7.5 + 3.3 * (nr - 1), 85.1 + 2.6 * poz)
                ik = Val(Mid(tek, k, 1))
                If 30 * (da(jk) - 1) + 10 * poz > s1(jk) And ok = 0 Then ij = poz : ok = 1
                If poz = ij Then
                    If ik = 1 Then
                        barwa = Color.Yellow
                    ElseIf ik = 2 Then
                        barwa = Color.Silver
                    ElseIf ik = 3 Then
                        barwa = Color.DarkOrange
                    ElseIf ik = 4 Then
                        barwa = Color.LimeGreen
                    ElseIf ik = 5 Then
                        barwa = Color.Red
                    ElseIf ik = 7 Then
                        barwa = Color.MediumBlue
                    ElseIf ik = 8 Then
                        barwa = Color.DarkViolet
                    End If
                    ' Uses ij where the other loops use poz; both are equal inside this branch.
                    hprostokatpelny(588 + 18.2 * ij, 33 + 18.15 * (nr - 1), 606.2 + 18.2 * ij, 33 + 18.15 * nr, graph)
                    If ik = jk Then
                        grubosc = 3
                        barwa = atrament
                        hprostokatpusty(588 + 18.2 * ij, 33 + 18.15 * (nr - 1), 606.2 + 18.2 * ij, 33 + 18.15 * nr, graph)
                        grubosc = 1
                    End If
                    If ik < 3 Then barwa = Color.Black Else barwa = Color.White
                Else : barwa = atrament
                End If
                If jk = ik Then
                    fontStyl = FontStyle.Bold
                End If
                hprint(Mid(pla, ik, 1), graph)
                fontStyl = FontStyle.Regular
            Next
        Next
        hName("Arial")
        barwa = atrament
        ' Row lines from 33 to 232.65; the frame's bottom edge at 251 closes row 12 (33+18.15*12 =
        ' 250.8).
        For lin = 0 To 11
            hline(0, 33 + 18.15 * lin, 660.8, 33 + 18.15 * lin, graph)
        Next lin
        ' The thick lines separate the blocks: markers, terms and decans on each side, and the
        ' wide position column before the right block.
        grubosc = 2
        hprostokatpusty(0, 11, 660.8, 251, graph)
        hline(112, 11, 112, 251, graph)
        hline(184.8, 11, 184.8, 251, graph)
        hline(275.8, 11, 275.8, 251, graph)
        hline(330.4, 11, 330.4, 251, graph)
        hline(442.4, 11, 442.4, 251, graph)
        hline(515.2, 11, 515.2, 251, graph)
        hline(606.2, 11, 606.2, 251, graph)
        grubosc = 1
        ' The thin lines at 130.2–166.6 and 460.6–497 start at 11 to split the four short
        ' captions. Term and decan dividers start at 33, so those captions span their cells.
        hline(0, 33, 660.8, 33, graph)
        hline(130.2, 11, 130.2, 251, graph)
        hline(148.4, 11, 148.4, 251, graph)
        hline(166.6, 11, 166.6, 251, graph)
        hline(203, 33, 203, 251, graph)
        hline(221.2, 33, 221.2, 251, graph)
        hline(239.4, 33, 239.4, 251, graph)
        hline(257.6, 33, 257.6, 251, graph)
        hline(294, 33, 294, 251, graph)
        hline(312.2, 33, 312.2, 251, graph)
        hline(460.6, 11, 460.6, 251, graph)
        hline(478.8, 11, 478.8, 251, graph)
        hline(497, 11, 497, 251, graph)
        hline(533.4, 33, 533.4, 251, graph)
        hline(551.6, 33, 551.6, 251, graph)
        hline(569.8, 33, 569.8, 251, graph)
        hline(588, 33, 588, 251, graph)
        hline(625, 33, 625, 251, graph)
        hline(642.6, 33, 642.6, 251, graph)

        hSize(9)
        hName("Arial")
        fontStyl = FontStyle.Regular
        hlocate(3.7, 2.5) : hprint("planety natalne", graph)
        hSize(7)
        hlocate(4.0, 17.1) : hprint("wła", graph)
        hlocate(4.0, 19.8) : hprint("egz", graph)
        hlocate(4.0, 22.2) : hprint("detr", graph)
        hlocate(4.0, 24.9) : hprint("upa", graph)
        hSize(9)
        ' The caption follows iDruk(27), while the term digits above were chosen by terEgip; the
        ' two are read separately.
        If iDruk(27) = 1 Then
            hlocate(3.7, 28) : hprint("termy egipskie", graph)
        Else
            hlocate(3.7, 27.8) : hprint("termy ptolemej.", graph)
        End If
        hlocate(3.7, 40.8) : hprint("dekanat", graph)
        hlocate(3.7, 49) : hprint("planety lustrzane", graph)
        hSize(7)
        hlocate(4.0, 64.3) : hprint("wła", graph)
        hlocate(4.0, 67.0) : hprint("egz", graph)
        hlocate(4.0, 69.4) : hprint("detr", graph)
        hlocate(4.0, 72.1) : hprint("upa", graph)
        hSize(9)
        If iDruk(27) = 1 Then
            hlocate(3.7, 75.2) : hprint("termy egipskie", graph)
        Else
            hlocate(3.7, 75.0) : hprint("termy ptolemej.", graph)
        End If
        hlocate(3.7, 88.0) : hprint("dekanat", graph)
        hSize(7)
        hlocate(47.0, 1.0)
        hName("Arial")
        hprint(copy, graph)

        ' Reverses the opening shift, so the aspect list draws with AktForm 1 in the unshifted
        ' frame.
        If Not (orient) Or drukuj Then
            graph.TranslateTransform(10 * skalaX, 0)
            bmtx = 0 : bmty = 0 '  y
        End If
        trans = False
        AktForm = 1
        If orient And Not (drukuj) Then
            graph.TranslateTransform(-595 * skalaX, 358 * skalaY)
            bmtx = 0 : bmty = 0 : trans = True
        End If
        hSize(9)
        ' In the oriented screen layout the And is True (-1), moving the heading from row 49 to
        ' row 72.
        hlocate(49 - 23 * (orient And Not (drukuj)), 1) : hprint("koniunkcje i opozycje do radixu", graph)

        ' ik is reused as the last source index printed and jk as the entry count on the current
        ' line. jk arrives holding 20 from the decan loop, but i1 > 0 forces a new line at the
        ' first aspect anyway.
        ik = 0 : barwa = atrament
        For i1 = 1 To 20
            ' Only the same twelve indices take part in the aspect list.
            If Not (i1 = 6 Or (i1 > 8 And i1 < 13) Or i1 = 16 Or i1 = 17 Or i1 = 19) Then
                For j1 = 1 To 20
                    If Not (j1 = 6 Or (j1 > 8 And j1 < 13) Or j1 = 16 Or j1 = 17 Or j1 = 19) Then
                        barwa = atrament
                        hName("Astrolog1")
                        If tabAsp(i1, j1) > 0 Then
                            ' A new line starts when the source index changes or three entries
                            ' fill the line.
                            If i1 > ik Or jk = 3 Then
                                hlocate(wiersz + 2.5, 1) : ik = i1 : jk = 0
                            End If
                            'drukuj planetę macierzystą
                            If i1 < 20 Then
                                barwa2(i1)
                                hName("Astrolog1")
                                hprint(Mid(pla, i1, 1), graph)
                            Else
                                hName("Astrolog2")
                                barwa = atrament
                                hprint("Z", graph) : hName("Astrolog1")
                            End If
                            hlocate(wiersz, kolumna - 0.5)
                        End If

                        ' Code 1: the orb is the gap between s1(i1) and s2(j1) folded to at most
                        ' 180; 355 and 3 give 352, then 8°.
                        If tabAsp(i1, j1) = 1 Then
                            barwa1(1) : hprint(Mid(kk, 1, 1), graph)
                            hlocate(wiersz, kolumna - 0.5)
                            barwa2(j1) : hprint(Mid(pla, j1, 1), graph)
                            hName("Arial")
                            zet = Abs(s1(i1) - s2(j1))
                            If zet > 180 Then zet = 360 - zet
                            barwa = atrament
                            If jk = 3 Then hlocate(wiersz + 2.5, 1) : jk = 0
                            hlocate(wiersz - 0.2, kolumna - 0.2)
                            ' CInt rounds halves to even, so 2.5 prints as 2°.
                            hprint(CInt(zet).ToString & "°", graph)
                            hlocate(wiersz + 0.2, kolumna + 0.5)
                            jk = jk + 1
                        ElseIf tabAsp(i1, j1) = 7 Then
                            barwa1(7) : hprint(Mid(kk, 7, 1), graph)
                            hlocate(wiersz, kolumna - 0.5)
                            barwa2(j1) : hprint(Mid(pla, j1, 1), graph)
                            hName("Arial")
                            zet = Abs(s1(i1) - s2(j1))
                            zet = Abs(180 - zet)
                            barwa = atrament
                            If jk = 3 Then hlocate(wiersz + 2.5, 1) : jk = 0
                            hlocate(wiersz - 0.2, kolumna - 0.2)
                            hprint(CInt(zet).ToString & "°", graph)
                            hlocate(wiersz + 0.2, kolumna + 0.5)
                            jk = jk + 1
                        End If
                    End If
                Next j1
            End If
        Next i1
        ' Restores the saved iDruk(9) and calls WczytajWladztwo again.
        If iDruk12 <> 0 Then iDruk(9) = iDruk12 : WczytajWladztwo()
    End Sub
End Module
