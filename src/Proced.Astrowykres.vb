' Draws where pairs of chart points cross on a map, sampled over one day at one-minute steps or
' over a span of days at 30-minute steps, on a world grid or one of several regional maps. At each
' time step the date, Julian day and sidereal time are refreshed and body positions computed. Each
' point's longitude is then turned into right ascension, and each pair into a map longitude lm and
' latitude bm. Points inside the map's bounds are drawn as dots, filled bars or joined segments,
' with hour, day and legend labels. Per-slot arrays a, b, c and the fields lr, br, x6 carry each
' line's previous point between steps. The date and time globals are copied at entry and written
' back after the loop.
Partial Module Proced

    Public Sub astrowykres(ByVal graph As Graphics)

        ' "klik" or "linia" in blokujMysze suppresses drawing. Only "linia" with the label hidden
        ' clears the flag; every other blocked case leaves it set.
        If blokujMysze = "klik" Or blokujMysze = "linia" Then
            If Not frm1.lblLeon.Visible And blokujMysze = "linia" Then
                blokujMysze = ""
                Exit Sub
            End If
        Else
            Dim h, j As Integer
            Dim twh, twa, twn, lmp, bz As Double
            Dim k, l As Integer
            Dim hj As Integer
            Dim jx As Single
            Dim jy As Single
            Dim osrokx As Single
            Dim ostDzien As Integer
            Dim n As Short
            Dim t As Integer
            Dim f_y, f_m, f_d, f_g, f_f, f_skd As Integer
            Dim f_sc As String
            Dim f_lm, f_bm As Double

            ' When li is 3, bw chooses between the monthly and single-day modes. Otherwise bw is
            ' forced to "wykres" and astrotyp to "kilka".
            If li = 3 Then
                If bw = "wykresmies" Then
                    astrotyp = "wiele"
                Else
                    astrotyp = "jedno"
                End If
            Else
                bw = "wykres"
                astrotyp = "kilka"
            End If
            ' op records whether anything was drawn, which decides the final "no crossings"
            ' caption. jest records whether the current slot drew since its legend check.
            op = 0
            jest = 0
            ' In VB, True is -1, so each comparison adds or removes its factor. "kilka" gives 16 -
            ' 3 = 13, and Afryka adds 2. os is the legend column and grows by 6 per entry.
            os = 16 + 3 * (astrotyp = "kilka") - 2 * (astromapa = "Afryka")
            jy = 0
            ostDzien = 0
            ' Slots 1..13 hold a line's previous pixel x (a), its previous y (c) and a
            ' legend-printed flag (b). Both halves of the 26-pass loop share them through n +
            ' 13*(n > 13).
            For n = 1 To 13
                a(n) = 0
                b(n) = 0
                c(n) = 0
            Next n

            ' The loop overwrites the date and time globals as it steps through time. These copies
            ' are written back after it.
            f_y = y
            f_m = m
            f_d = d
            f_g = g
            f_f = f
            ' skd is restored as 0 when seconds are not counted.
            If liczSekundy Then f_skd = skd Else f_skd = 0
            f_sc = sc
            f_lm = lm
            f_bm = bm

            ' Stepping starts at hour 0, minute 0 of the current date.
            g = 0
            f = 0
            sc = "0"


            ' Sets the legend heading row per map, again with True = -1. Europa gives 73 + 35 =
            ' 108 and Ameryka Środkowa gives 73 - 6 = 67. The column is 1, or 3 for Afryka.
            If astrotyp = "kilka" Then hlocate(73 - 35 * (astromapa = "Europa") - 43 * (astromapa = "Afryka") - 36 * (astromapa = "Azja") - 33 * (astromapa = "Ameryka Północna") - 43 * (astromapa = "Ameryka Południowa") + 6 * (astromapa = "Ameryka Środkowa") - 35 * (astromapa = "Bliski Wschód") - 16 * (astromapa = "Australia"), 1 - 2 * (astromapa = "Afryka")) : hprint("Oznaczenia:", graph)

            ' Defines the frame for each map. h is the left pixel and j the width. lmp..twn is the
            ' latitude range and twa..twh the longitude range. l and k are the top and bottom
            ' pixel rows used when a segment leaves the map to the north or south.
            If astromapa = "Afryka" Then
                h = 18 : j = 496 : lmp = -38.57 : twn = 41.02 : twa = -19.86 : twh = 52.03 : l = 36 : k = 618
            ElseIf astromapa = "Europa" Then
                h = 11 : j = 740 : lmp = 34.6 : twn = 72.2833 : twa = -13.5 : twh = 58.4667 : l = 36 : k = 571
            ElseIf astromapa = "Azja" Then
                h = 19 : j = 724 : lmp = -11.41 : twn = 68.46 : twa = 47.84 : twh = 189.81 : l = 36 : k = 577
            ElseIf astromapa = "Ameryka Północna" Then
                h = 11 : j = 742 : lmp = 12.4 : twn = 70 : twa = -170.74 : twh = -50.08 : l = 36 : k = 562
            ElseIf astromapa = "Ameryka Południowa" Then
                h = 7 : j = 415 : lmp = -58.86 : twn = 14.51 : twa = -92.57 : twh = -33.28 : l = 36 : k = 616
            ElseIf astromapa = "Ameryka Środkowa" Then
                h = 17 : j = 722 : lmp = 2.41 : twn = 32.08 : twa = -122.22 : twh = -50.29 : l = 36 : k = 345
            ElseIf astromapa = "Australia" Then
                h = 44 : j = 676 : lmp = -47.01 : twn = -10 : twa = 111.47 : twh = 180 : l = 36 : k = 451
            ElseIf astromapa = "Bliski Wschód" Then
                h = 33 : j = 699 : lmp = 20.82 : twn = 49 : twa = 32.29 : twh = 76.82 : l = 36 : k = 572
            ElseIf astromapa = "Świat" Then
                h = 0 : j = 642 : twa = -180 : twh = 180 : lmp = -60 : twn = 70 : k = 388 : l = 36
            End If
            ' hj is the right edge pixel and bz the longitude span, so x = h + j*(lm - twa)/bz.
            ' For Europa, lm = 22.48 gives 11 + 740*0.5 = 381.
            hj = h + j
            bz = twh - twa

            hgruba(1)
            If astromapa = "Świat" Then

                ' World scales. x = (2*lm + 360)*jx runs 0..642 for lm -180..180. y = (167 -
                ' 2*bm)*osrokx runs about 36.6..388.6 for bm 70..-60, matching the grid rows
                ' 36..388.
                jx = 0.89166665
                osrokx = 1.3538462
                ' Dotted vertical lines fall every 40*jx pixels (20 degrees of longitude) and
                ' horizontal ones every 20*osrokx (10 degrees of latitude).
                For px As Single = 0 To 642 Step 40 * jx : hlindot(px, 36, px, 388, graph) : Next px
                For py As Single = 36 To 389 Step 20 * osrokx : hlindot(0, py, 642, py, graph) : Next py
                hName("Times New Roman") : hSize(8) : hlocate(7.2, 46.2) : hprint("N", graph) : hlocate(68.4, 46.2) : hprint("S", graph)
                For n = -7 To 6
                    ' Prints latitude labels 70..-60 down both edges. Right(Str(..),2) drops the
                    ' sign, so -70 prints as 70. The equator row shows W on the left and E on the
                    ' right.
                    hlocate(40.68 + 4.923 * n, 0) : If n <> 0 Then hprint(Microsoft.VisualBasic.Right(Str(10 * n), 2), graph) Else hprint("W", graph)
                    hlocate(40.68 + 4.923 * n, 91.7) : If n <> 0 Then hprint(Microsoft.VisualBasic.Right(Str(10 * n), 2), graph) Else hprint(" E", graph)
                Next n

                For n = -8 To 8
                    ' Prints longitude labels every 20 degrees along the equator row. Because True
                    ' = -1, n = 0 shifts 0.1 right and |n| > 4 shifts 0.5 left.
                    hlocate(40.1, 46.2 + 5.1 * n - 0.1 * (n = 0) + 0.5 * (Math.Abs(n) > 4)) : hprint(Microsoft.VisualBasic.Right(Str(Math.Abs(20 * n)), 3), graph)
                Next n

            End If

            ' In single-day mode the step is 1 and n0 is 1440, one pass per minute. In monthly
            ' mode the step is 30 and n0 is wd*1440, since 1 - (wd - 1)*True = wd.
            igraf = 1 - 29 * (bw = "wykresmies")
            verdat()
            n0 = 1 - (wd - 1) * (bw = "wykresmies") : n0 = 1440 * n0

            For t = 0 To n0 Step igraf
                ' The date is normalised and the Julian day recomputed on every pass, because each
                ' pass moves the date by the step. t0 is derived from jd before the following
                ' calls use it.
                badf() : badg() : badd()
                datajul()
                ' t0 is Julian centuries from 2451545.0 (J2000.0).
                t0 = (jd - 2451545) / 36525
                gdwa() : uni() : nutacja() : epsylon()
                ' "X" needs only the two chosen points, s(lip1) and s(lip2).
                If astrowyraz = "X" Then
                    pozycje2(lip1, lip2) : ssol = s(lip1) : ssl = s(lip2)
                    ' With ved set, aya is added and the result wrapped into 0..360 with Int. For
                    ' example, 350 + 20 = 370 becomes 10.
                    If ved Then
                        ssol = ssol + aya : ssol = ssol - 360 * Int(ssol / 360)
                        ssl = ssl + aya : ssl = ssl - 360 * Int(ssl / 360)
                    End If
                Else
                    pozycje("pozy")
                    If ved Then
                        For n = 1 To 13
                            ' n - 2*(n = 13) turns 13 into 15. So s(1..12) and s(15) are shifted,
                            ' while s(13) and s(14) are left untouched.
                            s(n - 2 * (n = 13)) = s(n - 2 * (n = 13)) + aya
                            s(n - 2 * (n = 13)) = s(n - 2 * (n = 13)) - 360 * Int(s(n - 2 * (n = 13)) / 360)
                        Next n
                    End If
                End If

                ' Computes sidereal time at 0h from the cubic in t0. The dksi*cos(eps)/3600 term
                ' and 15 degrees per hour of g2 are added, then the result is wrapped to 0..360.
                lc = 100.46061837 + 36000.770053608 * t0 + 0.000387933 * t0 ^ 2 - t0 ^ 3 / 38710000
                lc = lc + dksi * Math.Cos(eps) / 3600 : lc = lc + 15 * g2 : lc = lc - 360 * Int(lc / 360)

                ' Passes 1..13 pair the chosen point with each slot, using roles 4 (first) and 1
                ' (second). Passes 14..26 repeat with roles 10 and 7, since 4 - 6*True = 10 and 1
                ' - 6*True = 7.
                For n = 1 To 26
                    If astrowyraz = "X" Then
                        ' Whichever of lin1 and lin2 is 4 or 10 becomes the first point (x1, y1).
                        ' If neither is, x1..y2 keep their previous values.
                        If lin1 = 4 Or lin1 = 10 Then
                            x1 = lin1
                            y1 = ssol
                            x2 = lin2
                            y2 = ssl
                        ElseIf lin2 = 4 Or lin2 = 10 Then
                            x1 = lin2
                            y1 = ssl
                            x2 = lin1
                            y2 = ssol
                        End If
                    Else
                        ' Skips the pass that would pair the chosen point with itself.
                        If n = CByte(astrowyraz) Or n = CByte(astrowyraz) + 13 Then Continue For
                        ' The slot index n - 2*(n = 13 Or n = 26) + 13*(n > 13) maps 1..12 and
                        ' 14..25 to 1..12, and maps both 13 and 26 to 15. If the chosen line's
                        ' role is 4 or 10, the chosen point goes first; otherwise the slot point
                        ' goes first and the role is stored in x2.
                        If Val(astrowyraz) = lip1 Then
                            If lin1 = 4 Or lin1 = 10 Then
                                x1 = lin1 : y1 = s(CByte(astrowyraz)) : x2 = 1 - 6 * (n > 13) : y2 = s(n - 2 * (n = 13 Or n = 26) + 13 * (n > 13))
                            Else
                                x1 = 4 - 6 * (n > 13) : y1 = s(n - 2 * (n = 13 Or n = 26) + 13 * (n > 13)) : x2 = lin1 : y2 = s(CByte(astrowyraz))
                            End If
                        ElseIf Val(astrowyraz) = lip2 Then
                            If lin2 = 4 Or lin2 = 10 Then
                                x1 = lin2 : y1 = s(CByte(astrowyraz)) : x2 = 1 - 6 * (n > 13) : y2 = s(n - 2 * (n = 13 Or n = 26) + 13 * (n > 13))
                            Else
                                x1 = 4 - 6 * (n > 13) : y1 = s(n - 2 * (n = 13 Or n = 26) + 13 * (n > 13)) : x2 = lin2 : y2 = s(CByte(astrowyraz))
                            End If
                        End If
                    End If

                    ' A first role of 4 uses the opposite point (plus 180), then wraps the
                    ' longitude to 0..360.
                    x3 = y1 - (180 * (x1 = 4)) : x3 = x3 - 360 * Int(x3 / 360)
                    ' Exact multiples of 90 are kept as they are, because their tangent is
                    ' infinite or zero. Otherwise atan(tan*cos(ekl)) gives -90..90, and Int(x3/90)
                    ' = 1 or 2 (90..270) adds 180 to reach the correct half.
                    If x3 = 90 * Int(x3 / 90) Then y3 = x3 Else y3 = Math.Atan(Math.Tan(x3 * q) * Math.Cos(ekl * q)) / q : If Int(x3 / 90) = 1 Or Int(x3 / 90) = 2 Then y3 = y3 + 180
                    y3 = y3 - 360 * Int(y3 / 360)
                    ' lm is this angle minus sidereal time, wrapped into -180..180. For example,
                    ' y3 = 300 and lc = 10 give 290, which becomes -70.
                    lm = y3 - lc : lm = lm - 360 * Int(lm / 360) : If lm > 180 Then lm = lm - 360

                    ' Applies the same conversion to the second point, without the multiple-of-90
                    ' guard.
                    x3 = Math.Atan(Math.Tan(y2 * q) * Math.Cos(ekl * q)) / q : If Int(y2 / 90) = 1 Or Int(y2 / 90) = 2 Then x3 = x3 + 180
                    x3 = x3 - 360 * Int(x3 / 360)
                    ' When x3 is 0 the tangent in the divisor is zero, so bm is set to +90 or -90
                    ' by the sign of -cos(y3).
                    If x3 = 0 Then
                        bm = 90 * Math.Sign(-Math.Cos(y3 * q))
                    Else
                        bm = Math.Atan((-Math.Cos(y3 * q) / Math.Tan(x3 * q) - Math.Sin(y3 * q)) / Math.Tan(ekl * q)) / q
                    End If

                    ' Role 1 accepts x3 only in the half-circle after y3, and role 7 only in the
                    ' half-circle before. The Abs > 180 tests handle wraparound, so y3 = 350 with
                    ' x3 = 10 counts as after.
                    If (x2 = 1 And ((x3 > y3 And Math.Abs(x3 - y3) < 180) Or (x3 < y3 And Math.Abs(x3 - y3) > 180))) Or (x2 = 7 And ((x3 < y3 And Math.Abs(x3 - y3) < 180) Or (x3 > y3 And Math.Abs(x3 - y3) > 180))) Then
                        If astrowyraz = "X" Then kredka(12) Else barwa0(n - 2 * (n = 13 Or n = 26) + 13 * (n > 13))
                        ' Records points. Monthly mode copies lr and br into the saved values at
                        ' the first step. Single-day mode keeps the start (lm1, bm1), the end
                        ' (lm2, bm2) and every minute in lmka/bmka, indexed by t.
                        If bw = "wykresmies" And t = 0 Then
                            f_lm = lr : f_bm = br
                        ElseIf t = 0 Then
                            lm1 = lm : bm1 = bm : bmka(0) = bm : lmka(0) = lm
                        ElseIf bw <> "wykresmies" And t = 1440 Then
                            lm2 = lm : bm2 = bm : bmka(1440) = bm : lmka(1440) = lm
                        ElseIf bw <> "wykresmies" Then
                            bmka(t) = bm : lmka(t) = lm
                        End If
                        ' Draws only points inside both the latitude and longitude ranges. The
                        ' Else below handles a segment that leaves the map.
                        If bm >= lmp And bm <= twn And lm >= twa And lm <= twh Then
                            ' astrokwadrat sets x5, the pixel row. A value of 10000 means there is
                            ' no row, and the slot is skipped for this step.
                            If astromapa <> "Świat" Then astrokwadrat() : If x5 = 10000 Then Continue For
                            ' Draws dots and bars for single-day runs and for the first monthly
                            ' step. Later monthly steps are joined by lines further down.
                            If n0 = 1440 Or t = 0 Then      ' czyli pora nie jest wyróżniona
                                If astromapa = "Świat" Then
                                    ' A slot with no stored point gets a circle of radius 2 (1 in
                                    ' monthly mode). A later point within 2 pixels of the stored x
                                    ' is joined to it by a filled rectangle. Otherwise nothing is
                                    ' drawn, but the stored point still advances.
                                    If a(n + 13 * (n > 13)) = 0 And c(n + 13 * (n > 13)) = 0 Then
                                        okrag((2 * lm + 360) * jx, (167 - 2 * bm) * osrokx, 2 + (bw = "wykresmies"), barwa, graph) : grubosc = 1
                                    ElseIf Math.Abs((2 * lm + 360) * jx - a(n + 13 * (n > 13))) < 2 Then
                                        hprostokatpelny(CSng(2 * lm + 360) * jx, CSng(167 - 2 * bm) * osrokx - 2, a(n + 13 * (n > 13)), c(n + 13 * (n > 13)) + 2, graph)
                                    End If
                                    a(n + 13 * (n > 13)) = (2 * lm + 360) * jx
                                    c(n + 13 * (n > 13)) = (167 - 2 * bm) * osrokx
                                    op = 1 : jest = 1
                                ElseIf bw = "wykres" Then
                                    If a(n + 13 * (n > 13)) = 0 And c(n + 13 * (n > 13)) = 0 Then
                                        ' For a first point after midnight (g > 0), a bar is
                                        ' filled from the point to the nearer side edge, h or h +
                                        ' j, judged by longitude distance.
                                        If Math.Abs(lm - twa) < Math.Abs(lm - twh) And g > 0 Then
                                            hprostokatpelny(h + j * (lm - twa) / bz, x5 - 2, h, x5 + 2, graph)
                                        ElseIf g > 0 Then
                                            hprostokatpelny(h + j * (lm - twa) / bz, x5 - 2, h + j, x5 + 2, graph)
                                        End If
                                    ElseIf Math.Abs(h + j * (lm - twa) / bz - a(n + 13 * (n > 13))) < 400 Then
                                        hprostokatpelny(h + j * (lm - twa) / bz, x5 - 2, a(n + 13 * (n > 13)), c(n + 13 * (n > 13)) + 2, graph)
                                    End If
                                    a(n + 13 * (n > 13)) = h + j * (lm - twa) / bz
                                    c(n + 13 * (n > 13)) = x5
                                    op = 1 : jest = 1
                                End If

                                ' Each slot gets one legend entry, the first time it draws. The
                                ' symbol depends on whether the role is 4/10 and on which half of
                                ' the passes is running. The slot's letter from pla goes two
                                ' columns right, and os then moves 6 columns on.
                                If astrowyraz <> "X" And b(n + 13 * (n > 13)) = 0 And jest = 1 Then
                                    hSize(9) : hName("Astrolog1")
                                    If (astrowyraz <> "X" And b(n + 13 * (n > 13)) = 0) Or (astrowyraz = "X" And (lm < -179.5 Or lm > 179.5)) Then
                                        ow = 40.5 - 0.48 * bm - 1.5
                                        If astrowyraz = "X" Then ok = 1 - 88 * (lm > 0) Else ow = 73 - 35 * (astromapa = "Europa") - 43 * (astromapa = "Afryka") - 36 * (astromapa = "Azja") - 33 * (astromapa = "Ameryka Północna") - 43 * (astromapa = "Ameryka Południowa") + 6 * (astromapa = "Ameryka Środkowa") - 35 * (astromapa = "Bliski Wschód") - 16 * (astromapa = "Australia") : ok = os
                                        hlocate(ow, os)
                                        If Val(astrowyraz) = lip1 Then
                                            If lin1 = 4 Or lin1 = 10 Then
                                                If n <= 13 Then hprint("-", graph) Else hprint("4", graph) ' 4 odpowiada oznaczeniom "gwiazdek" potrójnych
                                            Else
                                                If n <= 13 Then hprint("5", graph) Else hprint(".", graph)
                                            End If
                                        Else
                                            If lin2 = 4 Or lin2 = 10 Then
                                                If n <= 13 Then hprint("-", graph) Else hprint("4", graph) ' 4 odpowiada oznaczeniom "gwiazdek" potrójnych
                                            Else
                                                If n <= 13 Then hprint("5", graph) Else hprint(".", graph)
                                            End If
                                        End If
                                        hlocate(ow, os + 2)
                                        hprint(Mid(pla, n - 2 * (n = 13 Or n = 26) + 13 * (n > 13), 1), graph)
                                        b(n + 13 * (n > 13)) = 1
                                        os = os + 6
                                    End If
                                End If
                            Else
                                ' Joins the previous monthly world point (lr, br) to the current
                                ' one (lm, bm) when longitudes differ by under 45. The segment is
                                ' drawn whole if the previous latitude was inside the range;
                                ' otherwise it is cut at lmp or twn by linear interpolation.
                                If Math.Abs(lm - lr) < 45 And astromapa = "Świat" Then                      ' jeżeli dla danego przedziału
                                    If br > lmp And br < twn Then                                        ' oby pierwszy punkt był
                                        hline((2 * lm + 360) * jx, (167 - 2 * bm) * osrokx, (2 * lr + 360) * jx, (167 - 2 * br) * osrokx, graph)
                                    ElseIf br <= lmp Then
                                        ' The crossing longitude is lr + (lm - lr)*(lmp - br)/(bm
                                        ' - br). With br = -70, bm = -50 and lmp = -60, the
                                        ' fraction is 0.5.
                                        hline((2 * lm + 360) * jx, (167 - 2 * bm) * osrokx, (2 * (lr + (lm - lr) * (lmp - br) / (bm - br)) + 360) * jx, (167 - 2 * lmp) * osrokx, graph)
                                    ElseIf br >= twn Then
                                        hline((2 * lm + 360) * jx, (167 - 2 * bm) * osrokx, (2 * (lr + (lm - lr) * (twn - br) / (bm - br)) + 360) * jx, (167 - 2 * twn) * osrokx, graph)
                                    End If
                                    op = 1
                                ElseIf Math.Abs(bm - br) < 45 And astromapa = "Świat" Then
                                    hline(0, (167 - 2 * (br + (bm - br) * (-180 - lr) / (lm - lr - 360))) * osrokx, (2 * lr + 360) * jx, (167 - 2 * br) * osrokx, graph)
                                    hline((2 * lm + 360) * jx, (167 - 2 * bm) * osrokx, 720 * jx, (167 - 2 * (br + (bm - br) * (-180 - lr) / (lm - lr - 360))) * osrokx, graph)
                                    op = 1
                                ElseIf astrotyp = "wiele" And astromapa <> "Świat" And Math.Abs(bm - br) < 45 Then
                                    If Math.Abs(lm - lr) < 45 Then
                                        If br > lmp And br < twn Then                                        ' oby pierwszy punkt był
                                            If lr > twa And lr < twh Then                               ' wewnątrz mapy
                                                hline(h + j * (lm - twa) / bz, x5, h + j * (lr - twa) / bz, x6, graph)
                                            ElseIf lr <= twa Or lr >= twh Then
                                                ' If the previous point lay west or east of the map,
                                                ' astrokwadratold fills x6. The y where the segment
                                                ' meets that edge is then interpolated into jy for a
                                                ' later day label.
                                                astrokwadratold()
                                                If x6 <> 10000 Then
                                                    If lr <= twa Then
                                                        jy = x5 + (twa - lm) * (x6 - x5) / (lr - lm) ' współrzędna Y przecięcia z granicą zachodnią
                                                        hline(h, jy, h + j * (lm - twa) / bz, x5, graph)
                                                    Else
                                                        jy = x5 + (twh - lm) * (x6 - x5) / (lr - lm) ' współrzędna Y przecięcia z granicą wschodnią
                                                        hline(hj, jy, h + j * (lm - twa) / bz, x5, graph)
                                                    End If
                                                End If
                                                ' jy is cleared if that day already has its label.
                                                op = 1 : If ostDzien = d Then jy = 0
                                            End If
                                            op = 1
                                        ElseIf (br <= lmp Or br >= twn) And Not (x5 = x6) Then ' Przypadek gdy jeden punkt jest na północ od mapy, a drugi na południe (punkty leżą nad różnymi granicami)
                                            If br <= lmp Then
                                                hline(h + j * (lm - twa) / bz, x5, h + j * (lm + (lr - lm) * (k - x5) / (x6 - x5) - twa) / bz, k, graph)
                                            Else
                                                hline(h + j * (lm - twa) / bz, x5, h + j * (lm + (lr - lm) * (l - x5) / (x6 - x5) - twa) / bz, l, graph)
                                            End If
                                            op = 1
                                        End If
                                    End If
                                End If
                            End If

                        Else
                            ' Handles the mirror case, where the current point is outside and the
                            ' previous one inside. In monthly mode the segment runs from the
                            ' previous point to the edge it crosses.
                            If op = 1 And bw = "wykresmies" And br > lmp And br < twn And lr > twa And lr < twh Then
                                If astromapa = "Świat" Then
                                    If bm <= lmp Then
                                        hline((2 * lr + 360) * jx, (167 - 2 * br) * osrokx, (2 * (lm + (lr - lm) * (lmp - bm) / (br - bm)) + 360) * jx, (167 - 2 * lmp) * osrokx, graph)
                                    ElseIf bm >= twn Then
                                        hline((2 * lr + 360) * jx, (167 - 2 * br) * osrokx, (2 * (lm + (lr - lm) * (twn - bm) / (br - bm)) + 360) * jx, (167 - 2 * twn) * osrokx, graph)
                                    End If
                                    op = 1
                                ElseIf (bm <= lmp Or bm >= twn) And lm >= twa And lm <= twh And Not (x5 = x6) Then ' Przypadek gdy jeden punkt jest na północ od mapy, a drugi na południe (punkty leżą nad różnymi granicami)
                                    If bm <= lmp Then
                                        hline(h + j * (lr - twa) / bz, x6, h + j * (lm + (lr - lm) * (k - x5) / (x6 - x5) - twa) / bz, k, graph)
                                    Else
                                        hline(h + j * (lr - twa) / bz, x6, h + j * (lm + (lr - lm) * (l - x5) / (x6 - x5) - twa) / bz, l, graph)
                                    End If
                                    op = 1
                                ElseIf (lm <= twa Or lm >= twh) And bm > lmp And bm < twn Then
                                    If lm <= twa Then
                                        jy = x6 + (twa - lr) * (x5 - x6) / (lm - lr) ' współrzędna Y przecięcia z granicą zachodnią
                                        hline(h, jy, h + j * (lr - twa) / bz, x6, graph)
                                    Else
                                        jy = x6 + (twh - lr) * (x5 - x6) / (lm - lr) ' współrzędna Y przecięcia z granicą wschodnią
                                        hline(hj, jy, h + j * (lr - twa) / bz, x6, graph)
                                    End If
                                    op = 1 : If ostDzien = d Then jy = 0
                                End If
                            End If
                        End If


                        ' Labels and the menu caption are refreshed only while f is 0, as it is at
                        ' the first step. Whether f returns to 0 later depends on badf.
                        If f = 0 Then
                            datybiezInfo()
                            frmAstrolog.mnuCzas.Text = databiez : frmAstrolog.menuForm.Refresh()

                            hName("Arial") : hSize(6.75)
                            If astrowyraz = "X" Then kredka(12) Else barwa0(n - 2 * (n = 13 Or n = 26) + 13 * (n > 13))
                            ' Draws a short vertical tick through the point and places its label.
                            ' The column is x/7 + 0.5, minus 0.5 for two-digit hours, so x = 350
                            ' with g = 12 gives 50.
                            If astromapa = "Świat" And lm > twa And lm < twh And bm > lmp And bm < twn Then
                                hline((2 * lm + 360) * jx, (167 - 2 * bm) * osrokx + 3, (2 * lm + 360) * jx, (167 - 2 * bm) * osrokx - 4, graph)
                                ok = (2 * lm + 360) * jx / 7 + 0.5 + 0.5 * (g > 9)
                                hlocate(40 - 0.485 * bm - 1.5, ok)
                            ElseIf astromapa <> "Świat" And lm > twa And lm < twh And bm > lmp And bm < twn Then
                                hline(h + j * (lm - twa) / bz, x5 + 3, h + j * (lm - twa) / bz, x5 - 4, graph)
                                ok = (h + j * (lm - twa) / bz) / 7 + 0.5 + 0.5 * (g > 9)
                                hlocate(x5 / 5.5 - 1.5, ok)
                            End If

                            ' For "X" single-day runs, the midnight longitude becomes the lm left
                            ' after the loop.
                            If g = 0 And astrowyraz = "X" And bw <> "wykresmies" Then f_lm = lm

                            If bm >= lmp And bm <= twn And lm >= twa And lm <= twh Then
                                ' Monthly labels print the hour number. The day number is also
                                ' printed in blue when g = 0, or when a boundary crossing left jy
                                ' set.
                                If bw = "wykresmies" And ((lip1 = 2 Or lip2 = 2) And astromapa = "Świat" Or astromapa <> "Świat") Then
                                    hprint(Trim(g.ToString), graph)
                                    If g = 0 Or jy > 0 Then
                                        barwa = Color.Blue
                                        If g = 0 And astromapa <> "Świat" Then
                                            hlocate(wiersz, kolumna)
                                        ElseIf jy > 0 And astromapa <> "Świat" Then
                                            ' On regional maps a crossing label goes at row
                                            ' jy/5.5, near the west or east edge depending on
                                            ' which half of the longitude range lm lies in. Each
                                            ' map has its own column offsets, and one-digit days
                                            ' get a small shift.
                                            ow = jy / 5.5
                                            If lm < twa + (twh - twa) / 2 Then
                                                ok = 0.5 - 1.5 * (astromapa = "Azja") - (astromapa = "Afryka") + 0.5 * (astromapa = "Ameryka Południowa") - (astromapa = "Ameryka Środkowa") - 3 * (astromapa = "Bliski Wschód") - 4.8 * (astromapa = "Australia")
                                                hlocate(ow, ok - 0.7 * (d < 10))
                                            Else
                                                ok = 86 - 22.5 * (astromapa = "Europa") + 11.5 * (astromapa = "Afryka") - 21.2 * (astromapa = "Azja") - 22.5 * (astromapa = "Ameryka Północna") + 24.5 * (astromapa = "Ameryka Południowa") - 20.8 * (astromapa = "Ameryka Środkowa") - 18.1 * (astromapa = "Australia") - 19.8 * (astromapa = "Bliski Wschód")
                                                hlocate(ow, ok - 0.2 * (d < 10))
                                            End If
                                        Else
                                            hlocate(wiersz, kolumna)
                                        End If
                                        hprint(Trim(d.ToString), graph)
                                        ' ostDzien keeps the labelled day, so a later crossing on
                                        ' the same day clears jy instead of labelling again.
                                        jy = 0 : ostDzien = d
                                    End If
                                ElseIf g = 0 And bw = "wykresmies" And d Mod 5 = 0 Then
                                    barwa = Color.Blue
                                    hlocate(40 - 0.485 * bm - 1.5, ok - 1) : hprint(Trim(d.ToString), graph)
                                ElseIf t < 1440 Then
                                    hprint(Trim(g.ToString), graph)
                                ElseIf t = 1440 And (lip1 = 2 Or lip2 = 2 Or n = 2 Or n = 14) Then
                                    hprint("24", graph)
                                End If
                            End If
                            jest = 0
                        End If
                        ' "X" draws a single pair, so one pass of n is enough.
                        If astrowyraz = "X" Then Exit For

                    End If


                Next n

                ' Monthly runs carry the current point and its row into lr, br and x6 for the next
                ' step's segment.
                f = f + igraf
                If bw = "wykresmies" Then lr = lm : br = bm : x6 = x5
            Next t

            ' Restores the saved globals. lm and bm take the recorded start values rather than the
            ' last computed ones.
            lm = f_lm : bm = f_bm
            y = f_y : m = f_m : d = f_d : g = f_g : f = f_f : skd = f_skd : sc = f_sc

            kredka(16) : hName("Arial") : hSize(10)
            ' If nothing was drawn, the "no crossings" caption is shown. On screen in orient mode,
            ' Afryka and Ameryka Południowa get a centred header instead; a 40-character header on
            ' Afryka sits at column (116 - 40)/2 - 15 = 23.
            If op = 0 And (Not orient Or drukuj) Then
                hlocate(-4, 39 - 8 * (astromapa = "Europa") + 7 * (astromapa = "Afryka") - 10 * (astromapa = "Ameryka Północna") - 8 * (astromapa = "Ameryka Środkowa") - 9 * (astromapa = "Australia") - 10 * (astromapa = "Azja") + 16 * (astromapa = "Ameryka Południowa") - 10 * (astromapa = "Bliski Wschód")) : hprint("( brak przecięć )", graph)
            ElseIf (astromapa = "Afryka" Or astromapa = "Ameryka Południowa") And orient And Not drukuj Then
                hlocate(0, 15 * (astromapa = "Afryka") + 24 * (astromapa = "Ameryka Południowa") + (116 - Len(nagłówek)) / 2) : hprint(nagłówek, graph)
                If op = 0 Then hlocate(3, 39 + 7 * (astromapa = "Afryka") + 16 * (astromapa = "Ameryka Południowa")) : hprint("( brak przecięć )", graph)
            End If
            ' Records what was drawn and releases the mouse block for later redraws.
            odkryj = "astropas"
            odkryjold = odkryj
            astrokan = "" : bwold = bw : blokujMysze = ""
        End If
    End Sub

End Module
