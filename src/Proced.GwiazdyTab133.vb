' Four routines of the Proced module that share only module-level state and the h-prefixed drawing
' helpers. gwiazdyTab133 draws a table of the flagged stars among 135, with ecliptic longitude,
' declination, ecliptic latitude and a grid of aspect marks against up to 17 planet columns.
' ileasp draws a box with the seven aspect counts in ha and their sum, placed by lw and typ.
' IleFigur merges into fig the figures in pl that chain from figure 1 and packs the rest, and
' ilemin turns two angular gaps to lc into four signed minute offsets, dates each with poczdat and
' then calls pordat.
Imports ASTROLOG_5._0.Funkcje
Imports ASTROLOG_5._0.WFunkc
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing
Imports System.Math

Partial Module Proced

    Public Sub gwiazdyTab133(ByVal graph As Graphics)
        Dim i, j, k, h, r As Integer, x1S, y0 As Single
        ' When Not orient Or drukuj is True, CShort gives -1, so yp is 6 drawing units, else 0; y0
        ' is the same shift in text rows, a row being 5.5 units.
        Dim yp As Single = -6 * CShort(Not orient Or drukuj)
        y0 = CSng(yp / 5.5)
        ' k counts hidden planet columns. Outside years -1..2499, columns 6, 11, 12 and 17 are
        ' hidden, plus 16 when wysCzK is off, so k is 4 or 5. Otherwise each of 6, 12, 16 and 17
        ' hides on its own flag.
        If yyA < -1 Or yyA >= 2500 Then
            k = 4 + (-(Not wysCzK))
        Else
            k = 0 : If Not wysCer Then k += 1
            If Not wysEri Then k += 1
            If Not wysCzK Then k += 1
            If Not wysChi Then k += 1
        End If
        If bezdomA = "t" Then k += 2
        ' Text columns per planet cell: 47.43/(17-k), e.g. 2.79 for k=0 and about 3.65 for k=4. At
        ' 7 units per column this matches the 332.01/(17-k) grid spacing.
        x1S = CSng(47.43 / (17 - k))
        stopka(graph) : AktForm = 2 : hSize(8) : hName("Arial") : hlocate(1.5 + y0, 1.5) : hprint("gwiazda", graph)
        hlocate(1.5 + y0, 18.5) : hprint("długość eklipt.", graph) : hlocate(1.5 + y0, 29.5) : hprint("deklinacja", graph) : hlocate(1.5 + y0, 37.0) : hprint("szer.eklipt.", graph) : hName("Astrolog1")
        ' This skip test is repeated in the aspect loop; both must agree so header glyphs and
        ' aspect cells share the index j, which counts only shown planets.
        j = 0 : For i = 1 To 17 : If (i = 6 And Not wysCer) Or (i = 12 And Not wysEri) Or (i = 16 And Not wysCzK) Or (i = 17 And Not wysChi) Or ((i = 6 Or i = 11 Or i = 12 Or i = 17) And (yyA < -1 Or yyA >= 2500)) Or (bezdomA = "t" And (i = 13 Or i = 14)) Then GoTo skok4
            ' (x1S - 2.79)/2 centres a glyph about 2.79 columns wide in its cell.
            hlocate(1.8 + y0, 45.3 + x1S * j + (x1S - 2.79) / 2) : j += 1 : barwa2(i) : hprint(Mid(pla, i, 1), graph)
skok4:  Next i
        ' ik is the running row count; 2.545 text rows is about 14 units, the spacing of the
        ' dotted row rules.
        ik = 0 : For i = 1 To 135 : If gwiazda(i) Then
                ' Names are fixed 17-character slices of gw1, star i starting at 17*i-16.
                ik += 1 : hName("Arial") : hlocate(2.3 + y0 + 2.545 * ik, 1.5) : hprint(Mid(gw1, 17 * i - 16, 17), graph)
                ' gwiazdyEklipt(3) runs with zet set to the star's longitude, after which wiersz,
                ' kolumna, x1, y1, z1 and z0 are read: x1, y1 and z1 pick two-character slices of
                ' ng at 2n+1, and z0 picks a glyph from zzod.
                zet = gwiazZod(i) : gwiazdyEklipt(3) : hlocate(wiersz, 18.5) : hprint(Mid(ng, CByte(2 * x1 + 1), 2), graph) : hSize(9.5) : hlocate(wiersz - 0.25, kolumna - 0.6) : hprint("°", graph) : hlocate(wiersz + 0.25, kolumna - 0.5) : hSize(8) : hprint(Mid(ng, CByte(2 * y1 + 1), 2), graph) : hName("Astrolog1") : hlocate(wiersz - 0.25, kolumna - 0.5) : hprint("@", graph) : hlocate(wiersz + 0.25, kolumna - 0.5) : hName("Arial") : hprint(Mid(ng, CByte(2 * z1 + 1), 2), graph) : hName("Astrolog1") : hlocate(wiersz - 0.25, kolumna - 0.5) : hprint("V", graph) : hlocate(wiersz + 0.25, kolumna - 0.25) : hprint(Mid(zzod, CByte(z0), 1), graph)
                ' Declination prints from its absolute value plus a letter: CShort(True) is -1, so
                ' Chr(78) "N" for zero or positive and Chr(83) "S" for negative.
                zet = Abs(gwiazDek(i)) : GwiazdyDekl(0, graph) : hlocate(wiersz, 30) : hName("Arial") : hprint(Mid(ng, CByte(2 * x1 + 1), 2), graph) : hSize(10) : hlocate(wiersz - 0.25, kolumna - 0.5) : hprint("°", graph) : hlocate(wiersz + 0.25, kolumna - 0.5) : hSize(8) : hprint(Mid(ng, CByte(2 * y1 + 1), 2), graph) : hName("Astrolog1") : hlocate(wiersz - 0.25, kolumna - 0.5) : hprint("@", graph) : hlocate(wiersz + 0.25, kolumna - 0.75) : hName("Arial") : hprint(Chr(83 + 5 * CShort(gwiazDek(i) >= 0)), graph)
                ' sin β = sin δ·cos eps − cos δ·sin eps·sin α. The star angles are scaled by q
                ' before the trig calls, eps is used as is, and Asin/q brings the result back to
                ' the unit of gwiazDek.
                zet = Sin(gwiazDek(i) * q) * Cos(eps) - Cos(gwiazDek(i) * q) * Sin(eps) * Sin(gwiazRek(i) * q) : zet = Asin(zet) / q : GwiazdyDekl(0, graph) ' szer.ekliptyczna 
                hlocate(wiersz, 37.75) : hName("Arial") : hprint(Mid(ng, CByte(2 * x1 + 1), 2), graph) : hSize(10) : hlocate(wiersz - 0.25, kolumna - 0.5) : hprint("°", graph) : hlocate(wiersz + 0.25, kolumna - 0.5) : hSize(8) : hprint(Mid(ng, CByte(2 * y1 + 1), 2), graph) : hName("Astrolog1") : hlocate(wiersz - 0.25, kolumna - 0.5) : hprint("@", graph) : hName("Arial") : hlocate(wiersz + 0.25, kolumna - 0.75) : hprint(Chr(83 + 5 * CShort(zet >= 0)), graph)
                ' ow keeps this star's row for the aspect cells, and gwAP(i, 0..6) is cleared
                ' before this star's aspects are found.
                j = 0 : ow = wiersz : For r = 0 To 6 : gwAP(i, r) = Nothing : Next
                For h = 1 To 17 : If (h = 6 And Not wysCer) Or (h = 12 And Not wysEri) Or (h = 16 And Not wysCzK) Or (h = 17 And Not wysChi) Or ((h = 6 Or h = 11 Or h = 12 Or h = 17) And (yyA < -1 Or yyA >= 2500)) Or (bezdomA = "t" And (h = 13 Or h = 14)) Then GoTo skok5
                    ' Separation folded into 0..180, e.g. planet 350 and star 10 give 340, then
                    ' 20.
                    x1 = Abs(sA(h) - gwiazZod(i)) : If x1 > 180 Then x1 = 360 - x1
                    ' Aspect r matches inside an open ±1 degree orb of 30*r, so 89.5 matches r=3
                    ' and 91 matches nothing.
                    ok = 0 : For r = 0 To 6 : If x1 > 30 * r - 1 And x1 < 30 * r + 1 Then
                            ' ok becomes the cell's text column, 0.4 right of the header glyph.
                            hSize(9) : hName("Astrolog1") : ok = 45.7 + x1S * j + (x1S - 2.79) / 2 : If kolAsp Then
                                If r = 0 Then
                                    ' Conjunction is the only aspect stored, as the planet's
                                    ' two-character code from ng.
                                    barwa = Color.FromArgb(255, 255, 128) : gwAP(i, 0) = Mid(ng, 2 * h + 1, 2)
                                ElseIf r = 3 Or r = 5 Or r = 6 Then
                                    barwa = Color.FromArgb(255, 128, 128)
                                ElseIf r = 1 Or r = 2 Or r = 4 Then
                                    barwa = Color.FromArgb(128, 255, 128)
                                Else
                                    barwa = Color.LightGray
                                End If
                                ' 7 and 5.5 convert columns and rows to drawing units, so the fill
                                ' is one grid column wide (7*x1S) and spans ±1.27 rows around ow.
                                hprostokatpelny(7 * ok - (332.01 / (17 - k) + 4 + k / 2) / 2, 5.5 * (ow - 1.27), 7 * ok - (332.01 / (17 - k) + 4 + k / 2) / 2 + 7 * x1S, 5.5 * (ow + 1.27), graph) : barwa = Color.Black : fontStyl = FontStyle.Bold
                            Else
                                barwa1(r + 1)
                            End If
                            hlocate(ow, ok) : hprint(Mid(kk, r + 1, 1), graph)
                            ' Restoring ink and regular style, then jumping past Next, stops at
                            ' the first matching r, so a cell shows at most one aspect.
                            ok = 1 : barwa = atrament : fontStyl = FontStyle.Regular : GoTo skok7
                        End If : Next
' j advances for every shown planet, matched or not, keeping cells under their headers.
skok7:              j += 1
skok5:          Next h : hName("Arial") : hSize(8)
            End If : Next i
        ' Frame, header rule and vertical rules at 120, 200, 254 and 308 bound the name,
        ' longitude, declination, latitude and planet areas, all shifted by yp.
        hline(1, 1 + yp, 640, 1 + yp, graph) : hline(1, 19 + yp, 640, 19 + yp, graph) : hline(1, 1 + yp, 1, 439 + yp, graph) : hline(1, 439 + yp, 640, 439 + yp, graph) : hline(120, 1 + yp, 120, 439 + yp, graph) : hline(200, 1 + yp, 200, 439 + yp, graph) : hline(254, 1 + yp, 254, 439 + yp, graph) : hline(308, 1 + yp, 308, 439 + yp, graph) : barwa = Color.Gray
        ' Thirty dotted row rules 14 units apart; planet separators every 332.01/(17-k) units from
        ' 308, the last one solid in atrament at 640.01.
        For i = 1 To 30 : hlindot(1, 19 + yp + 14 * i, 640, 19 + yp + 14 * i, graph) : Next : For i = 1 To 17 - k : If i = 17 - k Then barwa = atrament : hline(308 + 332.01 / (17 - k) * i, 1 + yp, 308 + 332.01 / (17 - k) * i, 439 + yp, graph) Else hlindot(308 + 332.01 / (17 - k) * i, 1 + yp, 308 + 332.01 / (17 - k) * i, 439 + yp, graph)
        Next
        ' The transform reset runs only in the on-screen rotated case, the same case in which yp
        ' is 0.
        hName("Arial") : hSize(6.5) : hlocate(81.5 + y0, 1) : hprint(copy, graph) : If orient And Not drukuj Then graph.ResetTransform() : bmtx = 0 : bmty = 0 : trans = False
        wloz = False
    End Sub

    Public Sub ileasp(ByVal graph As Graphics)
        Dim i, s, tl, dd As Integer, x0, y0 As Single
        ' x0 and y0 shift text rows and columns; tl and dd shift the box lines in drawing units.
        ' E.g. typ 1 with aspdom gives y0 ≈ 33.14 and tl = 235, and without aspdom 54 and 90. If
        ' no branch matches, all four stay 0.
        If lw = "k" Then
            x0 = 32 : y0 = 27 : tl = 280 : dd = 0
        ElseIf typ = 1 Then
            x0 = 32 : y0 = CSng(54 + (20 + 6 / 7) * CShort(aspdom)) : tl = CInt(90 - 145 * CShort(aspdom)) : dd = 0
        ElseIf typ = 2 Then
            x0 = CSng(23 + 2 * CShort(horoskop = "planetoidyTran" And (Not orient Or drukuj))) : y0 = CSng(52 - 15.5 * CShort(l = 1)) : tl = CInt(105 + 107 * CShort(l = 1)) : dd = CInt(50 - 11 * CShort(horoskop = "planetoidyTran" And (Not orient Or drukuj)))
        ElseIf typ = 3 Then
            x0 = 24.4 : y0 = -9 : tl = 532 : dd = 42
        ElseIf typ = 4 Then
            x0 = 18.7 : y0 = CSng(67.5 + 79.5 * CShort(l = 1)) : tl = CInt(-3 - 556 * CShort(l = 1)) : dd = 73
        End If
        kredka(16) : hSize(9) : hlocate(34.8 - x0, 58 - y0 + 13) : hName("Arial") : hprint("aspekty", graph)
        ' Seven glyphs on rows 2.1 apart; counts move 0.8 columns left per extra digit (125 lands
        ' at 77-y0-1.6), and i sums them.
        i = 0 : For s = 1 To 7 : hSize(9) : hName("Astrolog1") : hlocate(36.1 + 2.1 * s - x0, 71 - y0 - 0.2 * CShort(s = 1)) : barwa1(s) : hprint(Mid(kk, s, 1), graph) : kredka(16) : hName("Arial") : hSize(8) : hlocate(36.3 + 2.1 * s - x0, 77 - y0 + 0.8 * CShort(ha(s) >= 10) + 0.8 * CShort(ha(s) >= 100)) : hprint(Trim$(Str$(ha(s))), graph)
            i += ha(s) : Next
        If typ > 1 Or lw = "k" Then hlocate(53.9 - x0, 69.5 - y0) : hprint("suma", graph)
        hlocate(53.9 - x0, 77 - y0 + 0.8 * CShort(i >= 10) + 0.8 * CShort(i >= 100)) : hprint(Trim(i.ToString), graph)
        hline(6 + tl, 6 + dd, 84 + tl, 6 + dd, graph) : hline(6 + tl, 28 + dd, 84 + tl, 28 + dd, graph) : hline(6 + tl, 112 + dd, 84 + tl, 112 + dd, graph)
        ' With typ 1 and no "k", the bottom rule starts 39 units further right and the left edge
        ' stops at 111, leaving the unlabelled sum cell open on the left.
        hline(6 + tl - 39 * CShort(typ = 1 And lw <> "k"), 130 + dd, 84 + tl, 130 + dd, graph) : hline(6 + tl, 6 + dd, 6 + tl, 130 + 19 * CShort(typ = 1 And lw <> "k") + dd, graph) : hline(84 + tl, 6 + dd, 84 + tl, 130 + dd, graph) : hline(45 + tl, 28 + dd, 45 + tl, 130 + dd, graph)
    End Sub


    ''' <summary>
    ''' Works on layer ls-2 of pl (plus 1 when l0 is 13), where pl(layer, n, f) is member n of
    ''' figure f, each figure has ls members and lf is the figure count.
    ''' </summary>
    Public Sub IleFigur()
        Dim ss(36) As Integer
        Dim i, j, k, m, n, s, p As Integer
        l = ls
        ' ss = 0 marks a figure to drop that also serves as a reference; figure 1 starts so, its
        ' members seed fig, and l is fig's length.
        For i = 1 To lf : ss(i) = 1 : Next : ss(1) = 0
        For j = 1 To ls
            fig(j) = pl(ls - 2 + (-(l0 = 13)), j, 1)
        Next
        For i = 1 To lf
            If ss(i) = 0 Then
                For j = i + 1 To lf
                    If ss(j) = 1 Then
                        s = 0 : p = 0
                        ' s counts members of j found in i; Exit For leaves only the m loop, so m
                        ' = ls+1 means member k is absent from i.
                        For k = 1 To ls : For m = 1 To ls
                                If pl(ls - 2 + (-(l0 = 13)), k, j) = pl(ls - 2 + (-(l0 = 13)), m, i) Then
                                    s += 1 : Exit For
                                End If
                            Next
                            If m = ls + 1 Then
                                ' p takes the absent member's value if av links it to any member
                                ' of i.
                                p = 0 : For n = 1 To ls
                                    If av(pl(ls - 2 + (-(l0 = 13)), k, j), pl(ls - 2 + (-(l0 = 13)), n, i)) = 1 Then p = pl(ls - 2 + (-(l0 = 13)), k, j) : Exit For
                                Next
                            End If
                        Next
                        ' One differing member linked by av is appended to fig once and j is
                        ' dropped; identical figures are dropped too, and then act as references
                        ' themselves.
                        If p > 0 And s = ls - 1 Then
                            For k = 1 To l
                                If fig(k) = p Then Exit For
                            Next
                            If k = l + 1 Then l += 1 : fig(l) = p
                            ss(j) = 0
                        ElseIf s = ls Then
                            ss(j) = 0
                        End If
                    End If
                Next
            End If
        Next
        s = 0
        ' Survivors are packed forward in order, trailing slots zeroed and lf set to their count.
        For i = 1 To lf
            If ss(i) <> 0 Then
                s += 1 : For j = 1 To ls : pl(ls - 2 + (-(l0 = 13)), j, s) = pl(ls - 2 + (-(l0 = 13)), j, i) : Next
            End If
        Next
        For i = s + 1 To lf : For j = 1 To ls : pl(ls - 2 + (-(l0 = 13)), j, i) = 0 : Next : Next
        lf = CByte(s)
    End Sub

    Public Sub ilemin()
        ' Saves the current moment, with seconds only when liczSekundy, so each offset starts from
        ' it.
        Dim y0, m0, d0, g0, f0, s0, i As Integer : y0 = y : m0 = m : d0 = d : g0 = g : f0 = f
        If liczSekundy Then
            s0 = skd
        End If
        ' koniec starts at 1440 minutes, one day, as the bound for the nearest offset.
        mv(1) = y1 - lc : mv(2) = z1 - lc : Dim koniec As Double = 1440
        ' Gaps are normalised to 0..360 and paired with values 360 lower for the other direction,
        ' e.g. y1-lc = -30 gives mv(1)=330 and mv(3)=-30.
        mv(1) = mv(1) - 360 * Int(mv(1) / 360) : mv(2) = mv(2) - 360 * Int(mv(2) / 360) : mv(3) = mv(1) - 360 : mv(4) = mv(2) - 360
        For i = 1 To 4
            ' Four minutes per degree times 0.99727: 330 becomes about 1316.4 and -30 about
            ' -119.7.
            mv(i) = 4 * mv(i) * 0.9972695664235307
            If liczSekundy Then xps = CSng(mv(i)) Else xp = CInt(mv(i))
            ' Restoring before each poczdat call makes all four results, stored in a, b, c, d1, e1
            ' and f1, start from the saved moment.
            y = y0 : m = m0 : d = d0 : g = g0 : f = f0
            If liczSekundy Then skd = s0
            poczdat() : a(i) = y : b(i) = m : c(i) = d : d1(i) = g : e1(i) = f : If (liczSekundy) Then f1(i) = skd
            ' j ends at the smallest absolute offset under a day, 3 in the example; if none is
            ' below 1440, j is not set here.
            If Abs(mv(i)) < koniec Then koniec = Abs(mv(i)) : j = i
        Next i
        lp = 4 : pordat()
    End Sub

End Module
