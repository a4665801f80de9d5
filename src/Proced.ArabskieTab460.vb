' Renders a table of the selected Arabic parts onto a Graphics surface. Each part flagged in arab
' gets one row with its number, name, three-term formula, zodiac position and a grid of aspect
' glyphs, one per visible planet column. The same visibility rules (wysCer, wysEri, wysCzK,
' wysChi, the YyA range and bezdomA) decide the column count and which columns the header and
' every row skip, so glyphs and aspect cells stay aligned. Text is placed with hlocate/hprint in
' row and column units, while the frame and cell fills use drawing units at 5.5 per row and 7 per
' column. aspclick recomputes aspects when needed, redraws the table chosen by typ and restores wh
' afterwards.
Partial Module Proced


#Region "arabiaski"

    Public Sub arabskieTab460(graph As Graphics)

        Dim i As Integer, a As Single, wy As Integer, mm As Integer, mom As Integer
        ' Boolean True converts to -1, so mm460 is 6 when Orient is off or the page is printed,
        ' and 0 otherwise; it shifts every drawn line down, and dl12 is the same shift in row
        ' units (6 / 5.5).
        Dim mm460 As Single = -6 * (Not Orient Or Drukuj)
        Dim dl12 As Single = mm460 / 5.5
        tabele = 0
        ' i counts hidden planet columns out of 17; for out-of-range years columns 6, 11, 12 and
        ' 17 are hidden, plus 16 when wysCzK is off (4 - (-1) = 5).
        If YyA < -1 Or YyA >= 2500 Then
            i = 4 - (Not wysCzK)
        Else
            i = 0
            If Not wysCer Then i = i + 1
            If Not wysEri Then i = i + 1
            If Not wysCzK Then i = i + 1
            If Not wysChi Then i = i + 1
        End If

        ' bezdomA = "t" also drops columns 13 and 14, matching the skip chain below.
        If bezdomA = "t" Then i = i + 2

        ' a is one planet column's width in text units, with 47.43 shared among the visible
        ' columns: with all 17 shown a = 2.79 and the centring term (a - 2.79) / 2 is zero, with
        ' 13 shown a ≈ 3.65 and glyphs move right by about 0.43.
        a = 47.43 / (17 - i)
        stopka(graph)
        AktForm = 2

        hSize(8)
        hName("Arial")

        hlocate(1.5 + dl12, 1.5)
        hprint("PA", graph)
        hlocate(1.5 + dl12, 5)
        hprint("nazwa punktu arabskiego", graph)
        hlocate(1.5 + dl12, 29) : hprint("formuła", graph)
        hlocate(1.5 + dl12, 37) : hprint("położenie", graph)


        hName("Astrolog1")
        hSize(10)

        wy = 0
        For mm = 1 To 17

            ' The empty branches skip a column; these conditions must agree with the count in i
            ' and with the identical chain in the aspect loop, or header glyphs and aspect cells
            ' drift apart.
            If mm = 6 And Not wysCer Then
            ElseIf mm = 12 And Not wysEri Then
            ElseIf mm = 16 And Not wysCzK Then
            ElseIf mm = 17 And Not wysChi Then
            ElseIf (mm = 6 Or mm = 11 Or mm = 12 Or mm = 17) And (YyA < -1 Or YyA >= 2500) Then
            ElseIf bezdomA = "t" And (mm = 13 Or mm = 14) Then
            Else

                hlocate(1.8 + dl12, 45.3 + a * wy + (a - 2.79) / 2)
                wy = wy + 1
                barwa2(mm)
                hprint(Mid(pla, mm, 1), graph)

            End If
        Next mm
        barwa = atrament



        ik = 0
        hSize(8)
        hName("Arial")
        ' Only parts flagged in arab get a row; ik is the printed row number, each row 2.545 units
        ' (14 drawing units) below the last.
        For mm = 1 To 460 '20*23=460
            If arab(mm) Then
                ik = ik + 1

                hlocate(2.3 + dl12 + 2.545 * ik, 1.5)
                ow = wiersz : hprint(CStr(mm), graph)

                hlocate(2.3 + dl12 + 2.545 * ik, 5)
                ' Names longer than 32 characters are cut so they stop before the formula column.
                If Len(arapkt(mm)) <= 32 Then
                    hprint(arapkt(mm), graph)
                Else
                    hprint(Left(arapkt(mm), 32), graph)

                End If

                hlocate(2.3 + dl12 + 2.545 * ik, 29)
                ' Calls with 1, 2 and 3 yield the formula's three terms in wyraz, with lk choosing
                ' the font (0 Arial, 1 Astrolog1, 4 Astrolog4); any other lk keeps the font
                ' already set.
                obliczArabskie(mm, 1)

                If lk = 0 Then
                    hName("Arial")
                ElseIf lk = 1 Then
                    hName("Astrolog1")
                ElseIf lk = 4 Then
                    hName("Astrolog4")
                End If

                hprint(wyraz, graph)
                hName("Arial")
                ' The "+" and later terms are placed relative to wiersz and kolumna read back
                ' after the previous print, pulled half a column left to close the gap.
                hlocate(wiersz - 0.3, kolumna - 0.5) : hprint("+", graph)
                obliczArabskie(mm, 2)
                If lk = 0 Then
                    hName("Arial")
                ElseIf lk = 1 Then
                    hName("Astrolog1")
                ElseIf lk = 4 Then
                    hName("Astrolog4")
                End If
                hlocate(wiersz + 0.3, kolumna - 0.5)
                If lk = 0 Or Len(wyraz) = 1 Then
                    hprint(wyraz, graph)
                Else
                    ' Multi-character glyph terms are printed one character at a time, each pulled
                    ' back half a column so the symbols sit together.
                    For g1 As Short = 1 To Len(wyraz)
                        hprint(Mid(wyraz, g1, 1), graph)
                        hlocate(wiersz, kolumna - 0.5)
                    Next g1
                End If


                hlocate(wiersz - 0.5, kolumna - 0.5)
                hName("Arial")
                hprint("-", graph)
                obliczArabskie(mm, 3)
                If lk = 0 Then
                    hName("Arial")
                ElseIf lk = 1 Then
                    hName("Astrolog1")
                ElseIf lk = 4 Then
                    hName("Astrolog4")
                End If
                hlocate(wiersz + 0.5, kolumna - 0.5)
                If lk = 0 Or Len(wyraz) = 1 Then
                    hprint(wyraz, graph)
                Else
                    For g2 As Short = 1 To Len(wyraz)
                        hprint(Mid(wyraz, g2, 1), graph)
                        hlocate(wiersz, kolumna - 0.5)
                    Next g2
                End If

                hlocate(2.3 + dl12 + 2.545 * ik, 37)
                ' The part's longitude goes to gwiazdyEklipt through zet; the x1, y1 and z0 read
                ' afterwards index ng (two characters per entry) and zzod for the degree value,
                ' the value after the ° sign and the sign glyph.
                zet = arabZod(mm)
                gwiazdyEklipt(2)
                hName("Arial") : hprint(Mid(ng, CByte(2 * x1 + 1), 2), graph)
                hSize(9.5) : hlocate(wiersz - 0.25, kolumna - 0.6) : hprint("°", graph)
                hlocate(wiersz + 0.25, kolumna - 0.25) : hSize(8) : hprint(Mid(ng, CByte(2 * y1 + 1), 2), graph)

                hName("Astrolog1") : hlocate(wiersz - 0.25, kolumna - 0.5) : hprint("@", graph)
                hlocate(wiersz + 0.25, kolumna - 0.25) : hprint(Mid(zzod, CByte(z0), 1), graph)
                hName("Arial")

                ' ow keeps this row's line fixed, since the prints in the aspect loop move wiersz.
                ow = wiersz
                wy = 0
                For mom = 1 To 17

                    If mom = 6 And Not wysCer Then
                    ElseIf mom = 12 And Not wysEri Then
                    ElseIf mom = 16 And Not wysCzK Then
                    ElseIf mom = 17 And Not wysChi Then
                    ElseIf (mom = 6 Or mom = 11 Or mom = 12 Or mom = 17) And (YyA < -1 Or YyA >= 2500) Then
                    ElseIf bezdomA = "t" And (mom = 13 Or mom = 14) Then
                    Else


                        ' Separation is folded into 0–180: longitudes 350 and 10 give 340, stored
                        ' as 20.
                        x1 = Math.Abs(sA(mom) - arabZod(mm)) : If x1 > 180 Then x1 = 360 - x1

                        ok = 0
                        For asp As Integer = 0 To 6
                            ' Aspects are multiples of 30 from 0 to 180 with strict bounds just
                            ' under 1 either side: 119.5 matches asp 4 (120), 121 matches nothing.
                            If x1 > 30 * asp - 1 And x1 < 30 * asp + 1 Then
                                hSize(9)
                                hName("Astrolog1")
                                ok = 45.7 + a * wy + (a - 2.79) / 2
                                ' With kolAsp the cell is filled, pale yellow for asp 0, red for
                                ' 3, 5, 6 (90, 150, 180), green for 1, 2, 4 (30, 60, 120), and the
                                ' glyph is drawn bold black; otherwise barwa1 colours the glyph by
                                ' aspect.
                                If kolAsp Then
                                    If asp = 0 Then barwa = Color.FromArgb(255, 255, 128) : GoTo pocz
                                    If asp = 3 Or asp = 5 Or asp = 6 Then barwa = Color.FromArgb(255, 128, 128) : GoTo pocz
                                    If asp = 1 Or asp = 2 Or asp = 4 Then barwa = Color.FromArgb(128, 255, 128) : GoTo pocz
                                    barwa = Color.LightGray

' The fill spans one column, 7 * a drawing units wide, and 1.27 rows either side of ow; the
' subtracted term recentres it on the glyph column.
pocz:                               hprostokatpelny(7 * ok - (332.01 / (17 - i) + 4 + i / 2) / 2, 5.5 * (ow - 1.27), 7 * ok - (332.01 / (17 - i) + 4 + i / 2) / 2 + 7 * a, 5.5 * (ow + 1.27), graph)
                                    barwa = Color.Black
                                    fontStyl = Drawing.FontStyle.Bold
                                Else
                                    barwa1(asp + 1)
                                End If


                                hlocate(ow, ok) : hprint(Mid(kk, asp + 1, 1), graph) : ok = 1
                                ' Colour and style go back to defaults so the next prints are not
                                ' affected.
                                barwa = atrament : fontStyl = Drawing.FontStyle.Regular
                                Exit For
                            End If
                        Next asp
                        ' wy advances for every visible planet, with or without an aspect, keeping
                        ' cells under their header glyphs.
                        wy = wy + 1

                    End If
                Next mom
                hName("Arial")
                hSize(8)
            End If
        Next mm

        ' Outer box, header rule at 19 and separators at 26, 192, 250 and 308 between number,
        ' name, formula, position and the aspect area.
        hline(1, 1 + mm460, 640, 1 + mm460, graph) : hline(1, 19 + mm460, 640, 19 + mm460, graph) : hline(1, 1 + mm460, 1, 439 + mm460, graph)
        hline(1, 439 + mm460, 640, 439 + mm460, graph)
        hline(26, 1 + mm460, 26, 439 + mm460, graph)  'linia pionowa
        hline(192, 1 + mm460, 192, 439 + mm460, graph)
        hline(250, 1 + mm460, 250, 439 + mm460, graph)
        hline(308, 1 + mm460, 308, 439 + mm460, graph)

        barwa = Color.Gray
        For mm = 1 To 30
            hlindot(1, 19 + mm460 + 14 * mm, 640, 19 + mm460 + 14 * mm, graph)
        Next mm
        ' Planet columns from 308 to about 640 are 332.01 / (17 - i) wide, the drawing-unit form
        ' of a; only the last separator is solid, as the right edge.
        For mm = 1 To 17 - i
            If mm = 17 - i Then
                barwa = atrament
                hline(308 + 332.01 / (17 - i) * mm, 1 + mm460, 308 + 332.01 / (17 - i) * mm, 439 + mm460, graph)
            Else
                hlindot(308 + 332.01 / (17 - i) * mm, 1 + mm460, 308 + 332.01 / (17 - i) * mm, 439 + mm460, graph)
            End If
        Next mm


        hName("Arial")
        hSize(6.5)
        hlocate(81.0 + dl12, 1) : hprint("Formuła: h - wierzchołek domu, d - dyspozytor planety (znaku w którym przebywa planeta), w - władca domu, Asc lub MC, Vin - gwiazda Vindematrix", graph)


        hlocate(82.5 + dl12, 1) : hprint(copy, graph)
        ' On screen in Orient mode the transform is reset and bmtx, bmty and trans cleared with
        ' it.
        If Orient And Not Drukuj Then
            graph.ResetTransform()
            bmtx = 0 : bmty = 0 : trans = False

        End If
        wloz = False
    End Sub

    Public Sub aspclick(graph As Graphics)
        ' wh is saved here and restored at the end so the drawing calls leave it unchanged.
        Dim wsk As Byte = wh
        l = 0
        ' Aspects are recomputed unless this is a radix with sygnif 1 and bezdom1 is not "t".
        If (horoskop <> "radix" Or sygnif <> 1) Or bezdom1 = "t" Then aspekty()

        If typ = 1 Then
            tabelar(graph)

        ElseIf typ = 2 Then
            trapro(graph)

        ElseIf typ = 3 Then
            tabelap(graph)
        End If

        ' Leonowe is drawn for typ 1 unless lw is h, %, j or k, lw is "o" with aw "1", or bezdom
        ' is "t"; it is also drawn when lw is "t" and WybranaPlaneta(1, 2) holds, and never when
        ' bezdom1 is "t".
        If (((typ = 1 And lw <> "h" And lw <> "%" And lw <> "j" And Not (lw = "o" And aw = "1") And lw <> "k" And bezdom <> "t") Or (lw = "t" And WybranaPlaneta(1, 2))) And bezdom1 <> "t") Then Leonowe(graph)

        stopka(graph) : wh = wsk
    End Sub
#End Region
End Module
