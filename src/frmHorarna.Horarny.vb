' Draws a horary dignity table onto the given Graphics through the shared h-routines, one row per
' shown body 1..18, then a degree-in-sign strip with a scale beneath it. Horarny works in passes
' over the same rows. The first prints each row's cells and fills sd and spkt with each body's
' mirrored point and the point opposite it. The next two collect the bodies lying within 1° of
' those points, a fourth prints them, and a fixed-star pass compares star longitudes with s. Rows
' are counted with ij, so bodies hidden by wysCer, wysEri, wysCzK or wysChi leave no gap, and the
' grid height follows the row count. It replaces s(13) and s(14), swaps s(18) until the end, and
' writes shared arrays such as da, de, ho, c, kahor, b and tauhor.
Partial Public Class frmHorarna
    Inherits Form

    Public Sub Horarny(ByVal graph As Graphics)
        Dim h As String
        Dim g As String

        Dim cz As String

        ' Per body k, the bodies whose mirrored point (pia) or opposite point (pis) falls within
        ' 1° of s(k), stored from column 1 up; counts are kept in ja(k) and jy(k). At most 17
        ' entries fit per row, because n = k is skipped.
        Dim pia(18, 18) As Integer
        Dim pis(18, 18) As Integer

        ' sd holds each shown body's mirrored longitude, spkt the point 180° from it, and skpkt
        ' the degree within the sign used by the bottom strip; all three are indexed by body.
        Dim sd(18) As Double
        Dim spkt(18) As Double
        Dim skpkt(18) As Double

        Dim i As Short
        Dim j As Short
        Dim k As Short
        Dim l As Byte
        Dim m As Short
        Dim n As Short

        ' Digit string indexed by the decan number taken modulo 7 (see the de(k) steps in the row
        ' loop).
        cz = "5143287"

        ' h packs 60 three-character upper bounds in degrees, rising to 360, and g holds one body
        ' digit per bound. The row loop takes the digit of the first bound that is not below s(k);
        ' terEgip selects between the two table pairs.
        If terEgip Then
            h = "  6 12 20 25 30 38 44 52 57 60 66 72 77 84 90 97103109116120126131138144150157167171178180186194201208210217221229234240252257261266270277284292296300307313320325330342346349358360"
            g = "743584378537458543787483534758837455437874385374853475847358"
        Else
            h = "  6 14 21 26 30 38 45 52 56 60 67 74 81 85 90 96103110117120126133139145150157163168174180186191199204210216224231237240248254259265270276282289295300306312320325330338344350356360"
            g = "743584378537485573488347534785847355743874385437588347547358"
        End If
        ' zywd and zywn are indexed by c(k), the sign number reduced to 1..4, and give the body
        ' printed in the ż.dz. and ż.noc columns.
        zywd = "1485"
        zywn = "7235"
        ' jeśli znaki żywiołów od Skorpiona do Lwa
        zywdod = "8572"

        porb(1) = 8.5
        porb(2) = 6
        porb(3) = 4
        porb(4) = 4
        porb(5) = 4
        porb(6) = 4
        porb(7) = 5
        porb(8) = 4

        jdhor = jd

        For j = 9 To 12
            porb(j) = 4
        Next j

        Call hName("Arial")
        Call hSize(8)
        ' CInt(True) is -1 in the non-landscape branch, so the title row is 3.5 + 1.8 = 5.3 when
        ' aw = "e", otherwise 3.5. Values of iDruk(9) outside 0..3 print no title.
        If orient And Not drukuj Then
            AktForm = 2
            Call hlocate(-1, 1)
            If iDruk(9) = 0 Then
                Call hprint("Tradycyjne władztwo planetarne Marsa, Jowisza i Saturna", graph)
            ElseIf iDruk(9) = 1 Then
                Call hprint("Podwójne władztwo Merkurego i Wenus", graph)
            ElseIf iDruk(9) = 2 Then
                Call hprint("Pojedyncze władztwo z uwzględnieniem Ceres i Eris", graph)
            ElseIf iDruk(9) = 3 Then
                Call hprint("Władztwo zdefiniowane przez Użytkownika", graph)
            End If
        Else
            AktForm = 1

            Call hlocate(3.5 - 1.8 * CInt(aw = "e"), 1)
            If iDruk(9) = 0 Then
                Call hprint("Władztwo tradycyjne", graph)
            ElseIf iDruk(9) = 1 Then
                Call hprint("Podwójne władztwo Merkurego i Wenus", graph)
            ElseIf iDruk(9) = 2 Then
                Call hprint("Pojedyncze władztwo z Ceres i Eris", graph)
            ElseIf iDruk(9) = 3 Then
                Call hprint("Władztwo zdefiniowane przez Użytkownika", graph)
            End If
            AktForm = 2

        End If

        ' Header cells sit at fixed columns that line up with the vertical grid lines drawn after
        ' the passes; moving one means moving the matching hline.
        Call hSize(9)
        Call hlocate(4, 2) : Call hprint("położenie planet", graph)

        Call hlocate(2.5, 17.7) : Call hprint("planeta władająca", graph)

        Call hSize(5.75) : Call hlocate(5.8, 16.9) : Call hprint("znak", graph)

        Call hlocate(5.8, 20.5) : Call hprint("dek.", graph)
        Call hlocate(5.8, 23.6) : Call hprint("okres", graph)

        Call hlocate(5.8, 27.1) : Call hprint("ż.dz.", graph)
        Call hlocate(5.8, 30.3) : Call hprint("ż.noc", graph)

        Call hSize(6.5) : Call hlocate(3, 33.65) : Call hprint("egzal", graph) : Call hlocate(5, 33.8) : Call hprint("tacja", graph)
        Call hlocate(3, 38.4) : Call hprint("siła ", graph) : Call hlocate(5, 37.7) : Call hprint("planet", graph)
        Call hName("Astrolog1") : Call hlocate(3, 42.3) : Call hprint("C", graph)
        Call hName("Arial") : Call hprint(" planety", graph) : Call hlocate(5, 42.7) : Call hprint("i Słońca", graph)
        Call hlocate(2.2, 48.7) : Call hprint("ocena", graph) : Call hlocate(4, 49.4) : Call hprint("siły", graph)
        Call hlocate(5.8, 48.25) : Call hprint("wg Lilly", graph)


        Call hlocate(2.75, 54.1) : Call hprint("pkt przesilenia", graph) : Call hlocate(5, 53.9) : Call hprint("i kontrastujący", graph)
        Call hName("Astrolog1") : Call hlocate(2.5, 64.6) : Call hprint("C", graph)
        Call hName("Arial") : Call hlocate(2.5, 66.2) : Call hprint("planety z pktem", graph)
        Call hSize(6.5)
        If lp < 5 And lk < 5 Then
            Call hlocate(5.7, 64) : Call hprint("przesilenia", graph)
            Call hlocate(5.7, 70.5) : Call hprint("kontrastuj.", graph)
        End If

        Call hSize(7) : Call hlocate(2.3, 77.8) : Call hprint("stopień", graph)
        ' The header's two lines use the colour codes of the cells below them: 12 for the
        ' sign-dependent degrees, 10 for the fixed degree list.
        Call hlocate(5.9, 77.1) : Call kredka(12) : Call hprint("krytyczny", graph)
        Call hlocate(4.1, 77.1) : Call kredka(10) : Call hprint("egzaltacji", graph)
        Call kredka(16)
        Call hName("Astrolog1") : Call hlocate(3, 84.2) : Call hprint("C", graph)
        Call hName("Arial") : Call hprint(" planety z", graph) : Call hlocate(5, 83.5) : Call hprint("gwiazdą stałą", graph)

        ' Slot 18 reads s(0) and slots 13 and 14 are refilled from xx1, so the loop over 1..18
        ' sees current positions for them. Slot 18 gets its south node back at the end: the wheel
        ' and the antiscia of the next drawing of this chart read it there.
        Dim wezelPoludniowy As Double = s(18)
        s(18) = s(0)

        s(13) = xx1(1) : s(14) = xx1(10)

        ' The score of each row (ocena, mutual reception) reads the signs of bodies 1..12 of the
        ' rows below it as well, so all of them are this chart's before the first row.
        For k = 1 To 12
            da(k) = Int(s(k) / 30) + 1
        Next k

        ' ij counts only the rows actually shown, so row 8 + 2*ij - 1 stays contiguous when
        ' optional bodies are hidden.
        ij = 0
        For k = 1 To 18
            If Not (k = 6 And Not wysCer Or k = 12 And Not wysEri Or k = 16 And Not wysCzK Or k = 17 And Not wysChi) Then
                ij = ij + 1

                Call barwa2(CByte(k))
                Call hlocate(8 + 2 * ij - 1, 1.35) : Call hSize(9) : Call hName("Astrolog1") : x1 = s(k) : karet = ka(k)
                kahor(k) = ka(k)

                Call drukujPozycje(k, 3, graph)


                Call hSize(8.5)

                Call hlocate(wiersz + 0.2, 14.35) : Call kredka(9) : Call hprint(Mid(zzod, da(k), 1), graph)
                Call hSize(9) : Call hName("Astrolog1")
                ' The ruler cell shows the first body l whose row-1 or row-2 sign in ds matches;
                ' Exit For keeps a second matching body from overprinting it.
                For l = 1 To 12
                    If ds(1, l) = da(k) Or ds(2, l) = da(k) Then
                        Call hlocate(wiersz - 0.2, 17.4)
                        Call barwa2(l)
                        Call hprint(Mid(pla, l, 1), graph)
                        Exit For
                    End If


                Next
                ' Decan from 10° slices, reduced modulo 7 and looked up in cz. Example: s = 45
                ' gives Int(4.5) = 4, then 4 - 0 + 1 = 5, and the fifth digit of cz is the body.
                de(k) = Int(s(k) / 10)
                de(k) = de(k) - 7 * Int(de(k) / 7) + 1
                de(k) = Val(Mid(cz, de(k), 1))
                Call hlocate(wiersz, 21) : Call barwa2(CByte(de(k))) : Call hprint(Mid(pla, de(k), 1), graph)

                ' The first bound not below s(k) wins. Example: s = 10 fails at 6, passes at 12,
                ' so m = 2 and the second digit of g is used.
                For m = 1 To 60
                    If s(k) <= Val(Mid(h, 3 * m - 2, 3)) Then Deklar.k = Val(Mid(g, m, 1)) : ho(k) = Deklar.k : Exit For
                Next
                Call hlocate(wiersz, 24.3) : Call barwa2(CByte(Deklar.k)) : Call hprint(Mid(pla, Deklar.k, 1), graph)
                ' Sign modulo 4, with 0 turned into 4 (CInt(True) = -1, so the correction adds 4).
                ' Example: sign 8 gives 0, then 4; sign 5 gives 1.
                c(k) = da(k) - 4 * Int(da(k) / 4)
                c(k) = c(k) - 4 * CInt(c(k) = 0)
                Deklar.i = Val(Mid(zywd, c(k), 1))
                Call hlocate(wiersz, 27.7) : Call barwa2(CByte(Deklar.i)) : Call hprint(Mid(pla, Deklar.i, 1), graph)
                Deklar.i = Val(Mid(zywn, c(k), 1))
                Call hlocate(wiersz, 31) : Call barwa2(CByte(Deklar.i)) : Call hprint(Mid(pla, Deklar.i, 1), graph)

                ' The exaltation body is the last n whose ds row 3 matches, since the loop does
                ' not exit. With iDruk(9) = 0, signs 3 and 9 are forced to 15 and 18. If i stays
                ' 0, the cell is left blank.
                i = 0
                For n = 1 To 12
                    If ds(3, n) = da(k) Then i = n
                Next
                If da(k) = 3 And iDruk(9) = 0 Then
                    i = 15
                ElseIf da(k) = 9 And iDruk(9) = 0 Then
                    i = 18
                End If

                If i > 0 Then
                    Call hlocate(wiersz, 34.6) : Call barwa2(CByte(i)) : Call hprint(Mid(pla, i, 1), graph)
                End If


                Call hlocate(wiersz, 37.4) : Call hSize(7) : Call hName("Arial")
                da(k) = Int(s(k) / 30) + 1

                ' The label order gives precedence: ruler, then exaltation, then detriment (rows 4
                ' and 5), then fall. Body 15 gets labels only under iDruk(9) = 0, matching the
                ' overrides above.
                If k < 13 Then
                    If ds(1, k) = da(k) Or ds(2, k) = da(k) Then
                        Call kredka(10) : Call hprint("władca", graph)
                    ElseIf ds(3, k) = da(k) Then
                        Call kredka(10) : Call hprint("egzalt.", graph)
                    ElseIf ds(4, k) = da(k) Or ds(5, k) = da(k) Then
                        Call kredka(12) : Call hprint("detrym", graph)
                    ElseIf ds(6, k) = da(k) Then
                        Call kredka(12) : Call hprint("upadek", graph)
                    End If
                ElseIf k = 15 And iDruk(9) = 0 Then
                    If da(k) = 3 Then
                        Call kredka(10) : Call hprint("egzalt", graph)
                    ElseIf da(k) = 9 Then
                        Call kredka(12) : Call hprint("upadek", graph)
                    End If
                End If

                Call hSize(8.5)

                ' Only bodies 1..12 get ocena, and only body 18 gets ocenapktszcz. Both run at
                ' this row's position, after the cells to their left are printed.
                If k < 13 Then
                    ocena(k, graph)
                ElseIf k = 18 Then
                    ocenapktszcz(graph)
                End If


                Call hSize(7)
                ' The distance from the Sun's longitude s(1) is normalised to 0..360. Within
                ' 0.2833° either side the row is marked "w sercu". Otherwise, within 8.5° and not
                ' body 5, it is marked as burnt, with the -a ending for bodies 4, 6 and 12.
                ' Example: s(k) = 5 and s(1) = 358 give y1 = 7.
                If k > 1 And k < 13 Or k = 17 Then
                    y1 = s(k) - s(1)
                    y1 = y1 - 360 * Int(y1 / 360)
                    If y1 <= 0.2833333333333333 Or y1 >= 359.71666666666664 Then
                        Call hlocate(wiersz, 43) : Call kredka(10) : Call hprint("w sercu", graph)
                    ElseIf Not (k = 5) And (y1 <= 8.5 Or y1 >= 351.5) Then
                        Call hlocate(wiersz, 43) : Call kredka(12)
                        If k = 4 Or k = 6 Or k = 12 Then
                            Call hprint("spalona", graph)
                        Else
                            Call hprint("spalony", graph)
                        End If
                    End If
                End If

                Call kredka(16)

                ' All four branches give 180 - s modulo 360, the reflection across the 90°/270°
                ' axis. Example: 100 gives 80, 200 gives 340, and 0 gives 180.
                z1 = s(k)
                If z1 <= 90 Then
                    z2 = 90 - z1
                    z1 = 90 + z2
                ElseIf z1 <= 180 Then
                    z2 = z1 - 90
                    z1 = 90 - z2
                ElseIf z1 <= 270 Then
                    z2 = 270 - z1
                    z1 = 270 + z2
                Else
                    z2 = z1 - 270
                    z1 = 270 - z2
                End If

                ' przeniesienie współrzędnych kartezjanskich

                Call hSize(8.5)
                Call hlocate(wiersz - 0.2, 53.1)
                ' x1 is set to the mirrored longitude just before drukujPozycje prints with mode 2
                ' in the mirrored-point column.
                x1 = z1

                Call drukujPozycje(k, 2, graph)

                Call hlocate(wiersz + 0.2, kolumna) : Call kredka(9)
                Call hlocate(wiersz, kolumna - 0.5) : Call hprint(Mid(zzod, da(k), 1), graph)
                ' Opposite sign with wrap: signs 1..6 become 7..12, and 8 becomes 14 -
                ' 12*Int(14/13) = 2.
                da(k) = da(k) + 6
                da(k) = da(k) - 12 * Int(da(k) / 13)
                Call hlocate(wiersz, kolumna - 0.5) : Call hprint(Mid(zzod, da(k), 1), graph)

                sd(k) = z1
                ' Opposite of the mirrored point, kept within 0..360. Example: z1 = 340 gives 520
                ' - 360 = 160.
                spkt(k) = z1 + 180 - 360 * Int((z1 + 180) / 360)
                ' da(k) was shifted to the opposite sign above. It is set back to the body's own
                ' sign because the degree test below and ocena in the rows that follow read da.
                da(k) = Int(s(k) / 30) + 1


                Call hSize(8) : Call kredka(12) : Call hName("Arial")
                Call hlocate(wiersz - 0.2, 77.8)
                ' Whole degree within the sign, 0..29. Example: s = 98.6 gives sign 4 and x1 = 8.
                x1 = Int(s(k) - 30 * (da(k) - 1))

                ' Degree 29 in any sign, 0/12/25 in signs 1, 4, 7, 10, 8/21 in signs 2, 5, 8, 11
                ' and 4/17 in signs 3, 6, 9, 12 print in colour 12, set above. Only when none
                ' matches, and iDruk(9) = 0, is the whole longitude checked against the fixed
                ' list, in colour 10. Each hit prints the two-character ng entry for x1, a degree
                ' mark and the sign glyph.
                If x1 = 29 Then
                    Call hprint(Mid(ng, 2 * x1 + 1, 2), graph)
                    Call hSize(9.5)
                    Call hlocate(wiersz, kolumna - 0.5)
                    Call hprint("°", graph)
                    Call hSize(8)
                    Call hlocate(wiersz + 0.2, 80.8)
                    Call hName("Astrolog1")
                    Call hprint(Mid(zzod, da(k), 1), graph)
                ElseIf (da(k) = 1 Or da(k) = 4 Or da(k) = 7 Or da(k) = 10) And (x1 = 0 Or x1 = 12 Or x1 = 25) Then
                    Call hprint(Mid(ng, 2 * x1 + 1, 2), graph)
                    Call hSize(9.5)
                    Call hlocate(wiersz, kolumna - 0.5)
                    Call hprint("°", graph)
                    Call hSize(8)
                    Call hlocate(wiersz + 0.2, 80.8)

                    Call hName("Astrolog1")
                    Call hprint(Mid(zzod, da(k), 1), graph)

                ElseIf (da(k) = 2 Or da(k) = 5 Or da(k) = 8 Or da(k) = 11) And (x1 = 8 Or x1 = 21) Then
                    Call hprint(Mid(ng, 2 * x1 + 1, 2), graph)
                    Call hSize(9.5)
                    Call hlocate(wiersz, kolumna - 0.5)
                    Call hprint("°", graph)
                    Call hSize(8)
                    Call hlocate(wiersz + 0.2, 80.8)
                    Call hName("Astrolog1")
                    Call hprint(Mid(zzod, da(k), 1), graph)
                ElseIf (da(k) = 3 Or da(k) = 6 Or da(k) = 9 Or da(k) = 12) And (x1 = 4 Or x1 = 17) Then
                    Call hprint(Mid(ng, 2 * x1 + 1, 2), graph)
                    Call hSize(9.5)
                    Call hlocate(wiersz, kolumna - 0.5)
                    Call hprint("°", graph)
                    Call hSize(8)
                    Call hlocate(wiersz + 0.2, 80.8)
                    Call hName("Astrolog1")
                    Call hprint(Mid(zzod, da(k), 1), graph)
                ElseIf iDruk(9) = 0 AndAlso (Int(s(k)) = 19 Or _
                    Int(s(k)) = 33 Or Int(s(k)) = 63 Or Int(s(k)) = 105 Or _
                    Int(s(k)) = 165 Or Int(s(k)) = 201 Or Int(s(k)) = 243 Or _
                    Int(s(k)) = 298 Or Int(s(k)) = 357) Then
                    Call kredka(10) : Call hprint(Mid(ng, 2 * x1 + 1, 2), graph)
                    Call hSize(9.5)
                    Call hlocate(wiersz, kolumna - 0.5)
                    Call hprint("°", graph)
                    Call hSize(8)
                    Call hlocate(wiersz + 0.2, 80.8)
                    Call hName("Astrolog1")
                    Call hprint(Mid(zzod, da(k), 1), graph)

                End If
            End If
        Next k

        Call kredka(16) : Call hSize(9) : Call hName("Astrolog1")

        ij = 0
        ' For each shown body, collect every other shown body whose mirrored point sd(n) lies
        ' within 1° of s(k), in either direction.
        For k = 1 To 18


            If Not (k = 6 And Not wysCer Or k = 12 And Not wysEri Or k = 16 And Not wysCzK Or k = 17 And Not wysChi) Then
                ij = ij + 1
                ja(k) = 0
                For n = 1 To 18
                    If Not (k = n Or n = 6 And Not wysCer Or n = 12 And Not wysEri Or n = 16 And Not wysCzK Or n = 17 And Not wysChi) Then
                        ' The difference is normalised to 0..360, so "within 1°" is y1 <= 1 or y1
                        ' >= 359. Example: s = 80.5 and sd = 81.2 give 359.3.
                        y1 = s(k) - sd(n) : y1 = y1 - 360 * Int(y1 / 360)

                        If y1 <= 1 Or y1 >= 359 Then
                            ja(k) = ja(k) + 1
                            pia(k, ja(k)) = n
                        End If
                    End If
                Next
            End If
        Next k

        ij = 0
        ' Same search against spkt, the points opposite the mirrored longitudes, filling jy and
        ' pis.
        For k = 1 To 18
            If Not (k = 6 And Not wysCer Or k = 12 And Not wysEri Or k = 16 And Not wysCzK Or k = 17 And Not wysChi) Then

                ij = k + 1
                jy(k) = 0
                For n = 1 To 18
                    If Not (k = n Or n = 6 And Not wysCer Or n = 12 And Not wysEri Or n = 16 And Not wysCzK Or n = 17 And Not wysChi) Then
                        y1 = s(k) - spkt(n) : y1 = y1 - 360 * Int(y1 / 360)
                        If y1 <= 1 Or y1 >= 359 Then
                            jy(k) = jy(k) + 1
                            pis(k, jy(k)) = n
                        End If
                    End If
                Next
            End If
        Next k


        ij = 0
        For k = 1 To 18
            If Not (k = 6 And Not wysCer Or k = 12 And Not wysEri Or k = 16 And Not wysCzK Or k = 17 And Not wysChi) Then

                ij = ij + 1
                ' Entries are spaced 1.5 columns apart and shifted left by 0.75 per entry, so each
                ' group stays centred around 65.5 (or 71.5 for the opposite points). Two entries
                ' land at 66.25 and 67.75.
                For m = 1 To ja(k)
                    Call barwa2(CByte(pia(k, m)))
                    Call hlocate(7.8 + 2 * ij - 1, 65.5 + 1.5 * m - 0.75 * ja(k))
                    Call hprint(Mid(pla, pia(k, m), 1), graph)

                Next
                For m = 1 To jy(k)
                    Call barwa2(CByte(pis(k, m)))
                    Call hlocate(8 + 2 * ij - 1, 71.5 + 1.5 * m - 0.75 * jy(k))
                    Call hprint(Mid(pla, pis(k, m), 1), graph)

                Next
            End If
        Next k


        ' The star tables hold one fixed-width field per star for nine stars: 11-character names,
        ' 8-character right-ascension and declination fields, and 6-character rates in gw6 and
        ' gw7.
        gw1 = "Algol      Plejady    Aldebaran  Regulus    VindematrixSpica      Arctur     Antares    Fomalhaut  22°Lwa     Wąż        "

        gw4 = "030810.1034729.1043555.2100822.3130210.6132511.6141539.7162924.4225739.1"
        gw5 = "405720N 240618N 163033N 115802N 105733N 110941S 191057N 262555S 293720S "
        gw6 = " 0.004 0.019 0.063-0.248-0.273-0.041-1.093-0.010 0.333"
        gw7 = "-0.001-0.046-0.019 0.006 0.020-0.028-1.988-0.020-0.165"

        ' When aw = "e", tau is taken from tauhor, stored by an earlier run. Otherwise it is
        ' derived from v and stored for such runs. It must be set before precMeeus and the star
        ' loop use it.
        If aw = "e" Then
            tau = tauhor
        Else
            tn = v / 36525 : tau = tn
            tauhor = tau
        End If

        Call precMeeus()

        For k = 1 To 9
            ' Hours, minutes and seconds to degrees: 15 per hour, 1/4 per minute, 1/240 per
            ' second. A field "012030.0" would give 15 + 5 + 0.125 = 20.125.
            pde0 = 15 * Val(Mid(gw4, 8 * k - 7, 2)) + Val(Mid(gw4, 8 * k - 5, 2)) / 4 + Val(Mid(gw4, 8 * k - 3, 4)) / 240
            pdk0 = Val(Mid(gw5, 8 * k - 7, 2)) + Val(Mid(gw5, 8 * k - 5, 2)) / 60 + Val(Mid(gw5, 8 * k - 3, 2)) / 3600
            ' Degrees, minutes and seconds, negated when the eighth character is S.
            If Mid(gw5, 8 * k - 1, 1) = "S" Then pdk0 = -pdk0

            ' Each coordinate is shifted by tau times its table rate divided by 36 before
            ' aberracja and precel run for star k.
            dpde0 = tau * Val(Mid(gw6, 6 * k - 5, 6)) / 36
            pde0 = pde0 + dpde0
            dpdk0 = tau * Val(Mid(gw7, 6 * k - 5, 6)) / 36
            pdk0 = pdk0 + dpdk0
            Call aberracja()
            Call precel(k)
        Next

        ' Slots 10 and 11 are set directly as ecliptic longitudes (142 = 4*30 + 22) instead of
        ' going through the star loop.
        pa(10) = 142 ' 22° Lwa
        pa(11) = 229


        ij = 0
        For k = 1 To 18
            If Not (k = 6 And Not wysCer Or k = 12 And Not wysEri Or k = 16 And Not wysCzK Or k = 17 And Not wysChi) Then
                ij = ij + 1
                For j = 1 To 11

                    ' Shortest arc between star and body. Example: pa = 359.5 and s = 0.3 give
                    ' 359.2, which folds to 0.8 and counts as within 1°.
                    x1 = Math.Abs(pa(j) - s(k))
                    If x1 > 180 Then x1 = 360 - x1
                    If x1 < 1 Then
                        Call hSize(8) : Call hName("Arial")
                        Call hlocate(7.8 + 2 * ij - 1, 83.5)

                        ' CInt(True) = -1, and the two tests never hold together. Stars 1, 2, 5,
                        ' 8, 10 and 11 get colour 12, stars 3, 4, 6 and 7 get colour 10, and star
                        ' 9 keeps 16.
                        Call kredka(16 + 4 * CInt(j < 3 Or j = 5 Or j = 8 Or j > 9) + 6 * CInt(Not (j = 5) And (j > 2) And (j < 8)))
                        If j = 10 Then
                            Call hprint("22", graph) : Call hSize(10) : Call hlocate(wiersz, kolumna - 0.5) : Call hprint("°", graph)

                            Call hSize(8) : Call hlocate(wiersz, kolumna - 0.5) : Call hprint(" Lwa", graph)
                        Else
                            Call hprint(Mid(gw1, 11 * j - 10, 11), graph)

                        End If
                    End If
                Next
            End If
        Next k
        Call kredka(16)
        AktForm = 2

        ' Each shown optional body adds -11, so 201 - ij moves the bottom of the grid down 11
        ' units per extra row. With all four shown, ij = -44 and the bottom is at 245.
        ij = 11 * CInt(wysCer) + 11 * CInt(wysEri) + 11 * CInt(wysCzK) + 11 * CInt(wysChi)

        Call hline(1, 6, 640, 6, graph)
        Call hline(1, 39, 640, 39, graph)
        Call hline(1, 201 - ij, 640, 201 - ij, graph)

        Call hline(1, 6, 1, 201 - ij, graph)
        Call hline(108, 6, 108, 201 - ij, graph)
        Call hline(132, 23, 132, 201 - ij, graph)
        Call hline(156, 23, 156, 201 - ij, graph)
        Call hline(180, 23, 180, 201 - ij, graph)
        Call hline(204, 23, 204, 201 - ij, graph)
        Call hline(228, 6, 228, 201 - ij, graph)
        Call hline(108, 23, 228, 23, graph)


        Call hline(228, 6, 228, 201 - ij, graph)
        Call hline(253, 6, 253, 201 - ij, graph)
        Call hline(288, 6, 288, 201 - ij, graph)
        Call hline(330, 6, 330, 201 - ij, graph)
        Call hline(364, 6, 364, 201 - ij, graph)

        Call hline(440, 6, 440, 201 - ij, graph)
        Call hline(440, 23, 532, 23, graph)

        Call hline(486, 23, 486, 201 - ij, graph)

        Call hline(532, 6, 532, 201 - ij, graph)
        Call hline(576, 6, 576, 201 - ij, graph)
        Call hline(640, 6, 640, 201 - ij, graph)

        Call hline(1, 224 - ij, 640, 224 - ij, graph)


        For k = 0 To 30
            Call hline(4 + 21 * k, 222 - ij, 4 + 21 * k, 227 - ij, graph)
            ' ij is negative here, so the label row moves down 2 text rows per shown optional
            ' body. Labels sit at column 3k + 0.5, under ticks spaced 21 units apart.
            Call hlocate(39.2 - 2 * ij / 11, 3 * k + 0.5) : Call hSize(8.5) : Call hName("Arial")
            Call hprint(Mid(ng, 2 * k + 1, 2), graph)
            Call hSize(9.5) : Call hlocate(wiersz, kolumna - 0.8) : Call hprint("°", graph)
            Call hSize(8.5)
        Next

        ' The strip starts 2.5 rows below the last printed scale label.
        ow = wiersz + 2.5

        bemax = 0
        For k = 1 To 18
            ' Bodies 13 and 14 and hidden bodies are left out of the strip.
            If Not (k = 6 And Not wysCer Or k = 12 And Not wysEri Or k = 13 Or k = 14 Or k = 16 And Not wysCzK Or k = 17 And Not wysChi) Then

                b(k) = 0
                x1 = s(k) - 30 * Int(s(k) / 30) : skpkt(k) = x1
                ' A body is raised one level above the last earlier strip body within 1° of it,
                ' and bemax keeps the highest level. Example: degrees 10.2, 10.8 and 10.5 give
                ' levels 0, 1 and 2.
                For n = 1 To k - 1
                    If Math.Abs(skpkt(n) - skpkt(k)) < 1 And Not (n = 13) And Not (n = 14) And Not (n = 6 And Not wysCer Or n = 12 And Not wysEri Or n = 13 Or n = 14 Or n = 16 And Not wysCzK Or n = 17 And Not wysChi) Then
                        b(k) = b(n) + 1 : If b(k) > bemax Then bemax = b(k)
                    End If
                Next n

                Call barwa2(CByte(k))
                ' CInt(True) = -1, so bodies below 16 print at size 12, body 16 at 13, and bodies
                ' 17 and 18 at 14.
                Call hSize(14 + 2 * CInt(k < 16) + CInt(k = 16))
                ' Column 0.5 + 3*x1 uses the fractional degree, so each glyph lands in proportion
                ' between the scale labels printed at 3k + 0.5.
                Call hlocate(ow + 0.7 + 3.4 * b(k), 0.5 + 3 * x1)
                Call hName("Astrolog2")
                If k < 16 Then
                    Call hprint(Mid(pla, k, 1), graph)
                ElseIf k = 16 Then
                    Call hprint("0", graph)
                ElseIf k = 17 Then
                    Call hprint("1", graph)
                ElseIf k = 18 Then
                    Call hprint("L", graph)
                End If

            End If
        Next k
        s(18) = wezelPoludniowy

    End Sub


End Class
