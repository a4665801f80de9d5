' Draws the selected map (astromapa), with a degree grid and labels for the world view. For each
' of up to 13 positions in s, and for the point opposite each, it draws a vertical line. It then
' traces one curve per position across the map, column by column. Each position is turned from a
' 0–360° value into a map degree y1 in (-180, 180], then into a pixel column by a linear formula
' per map. Each curve comes from sweeping an angle zz one pixel column at a time and turning the
' resulting xx into a y pixel. Label placement uses the shared gf table, cleared before and after,
' plus the globals ok, ow, ik2, lp, l1 and l2 set just before each helper call; font, colour,
' astrotyp and odkryj are restored at the end.
Partial Module Proced
    Public Sub astrokar(ByVal graph As Graphics)
        Dim rx, ry, x, y As Single
        Dim xx, zz As Double
        Dim u, v As Byte
        Dim licznik As SByte
        Dim planeta, licz As Short
        ' wstaw is 1 while the previous sweep column was inside the map's vertical limits and 0
        ' otherwise; it chooses between drawing an entry segment, a continuation or an exit
        ' segment.
        Dim wstaw As Integer

        ' The working copy (druk0.prn) is replayed over this map by kopiaFormy.
        kopiaTab(0, 0) = lw : kopiaTab(0, 1) = astromapa
        'Inicjalizacja tablic
        For u = 0 To 3
            For v = 0 To 153
                gf(u, v) = 0
            Next v
        Next u

        'Rysowanie kartogramu swiata
        If astromapa = "Świat" Then
            ' rx shrinks the 0–720 span of x = 2*y1 + 360 to the 642 px drawn width (720 * 0.8917
            ' ≈ 642); ry scales the vertical coordinate 167 - 2*xx.
            rx = 0.89166665!
            ry = 1.3538462!
            ' One vertical grid line every 40*rx ≈ 35.67 px, i.e. every 20 map degrees, since each
            ' degree of y1 is 2*rx px.
            For x = 0 To 642 Step 40 * rx
                hlindot(x, 36.0#, x, 388.0#, graph)
            Next x
            ' Horizontal lines every 20*ry ≈ 27.08 px, i.e. every 10 degrees of xx, which is drawn
            ' at 2*ry px per degree; 14 lines from 36 to about 388.
            For y = 36 To 389 Step 20 * ry
                hlindot(0.0#, y, 642.0#, y, graph)
            Next y
            hName("Times New Roman")
            hSize(8)
            barwa = Color.Black
            hlocate(7.2, 46.2)
            hprint("N", graph)
            hlocate(68.4, 46.2)
            hprint("S", graph)
            ' Edge labels in columns 0 and 91.7 for -70..60 in steps of 10. The 4.923-row step is
            ' 27.08 px divided by 5.5, the same divisor later used to turn a y pixel into ow.
            ' Right(…, 2) drops the sign, so -70 prints as 70, and the zero row gets W on the left
            ' and E on the right.
            For licznik = -7 To 6
                hlocate(40.68 + 4.923 * licznik, 0.0#)
                If licznik <> 0 Then
                    hprint(Right(Str(10 * licznik), 2), graph)
                Else
                    hprint("W", graph)
                End If
                hlocate(40.68 + 4.923 * licznik, 91.7)
                If licznik <> 0 Then
                    hprint(Right(Str(10 * licznik), 2), graph)
                Else
                    hprint(" E", graph)
                End If
            Next licznik
            ' Horizontal-axis labels along row 40.1, 5.1 columns apart (35.67 px / 7, the divisor
            ' used for ok). Since True is -1, the zero label moves right by 0.1 and labels with
            ' |licznik| > 4 move left by 0.5 to fit three digits. Right(…, 3) yields " 0", " 40"
            ' or "160", with no sign.
            For licznik = -8 To 8
                hlocate(40.1, 46.2 + 5.1 * licznik - 0.1 * (licznik = 0) + 0.5 * (Math.Abs(licznik) > 4))
                hprint(Right(Str(Math.Abs(20 * licznik)), 3), graph)
            Next licznik
        End If


        ' Points 1–13 are the stored positions and 14–26 the same positions turned by 180°. With
        ' True = -1, planeta - 2*(planeta = 13) sends point 13 to s(15), and point 26 likewise
        ' reads s(15) + 180; points 14–25 read s(1)–s(12). A value of 1000 or more marks an entry
        ' to skip.
        For planeta = 1 To 26
            If planeta <= 13 Then
                If s(planeta - 2 * (planeta = 13)) >= 1000.0# Then Continue For
                x1 = s(planeta - 2 * (planeta = 13))
            Else
                If s(planeta - 13 - 2 * (planeta = 26)) >= 1000.0# Then Continue For
                x1 = s(planeta - 13 - 2 * (planeta = 26)) + 180.0#
                ' Bring the shifted value back into [0, 360), e.g. 300 + 180 = 480 becomes 120.
                x1 = x1 - 360.0# * Int(x1 / 360.0#)
            End If
            If ved = True Then
                x1 = x1 + aya
                x1 = x1 - 360.0# * Int(x1 / 360.0#)
            End If
            ' The colour index folds the second half onto the first: 14–25 give 1–12, and both 13
            ' and 26 give 15, so a point and its opposite share a colour.
            barwa0(planeta - 2 * (planeta = 13 Or planeta = 26) + 13 * (planeta > 13))
            ' Multiples of 90 are copied unchanged because Tan is unbounded there. Otherwise
            ' tan(y1) = tan(x1)·cos(ekl) is used, the usual ecliptic-to-right-ascension
            ' conversion, with q turning degrees into the radians Math expects and back.
            If x1 = 90.0# * Int(x1 / 90.0#) Then
                y1 = x1
            Else
                y1 = (Math.Atan(Math.Tan(x1 * q) * Math.Cos(ekl * q))) / q
            End If
            ' Atan returns -90..90, so the result is first normalised to [0, 360).
            y1 = y1 - 360.0# * Int(y1 / 360.0#)
            ' For x1 between 90 and 270 (Int(x1/90) is 1 or 2), 180 is added so y1 lands in the
            ' same quadrant as x1. With a cosine factor of 1, x1 = 120 gives -60, then 300, then
            ' 480, which the next normalisation reduces to 120.
            If x1 <> 90.0# * Int(x1 / 90.0#) And (Int(x1 / 90.0#) = 1.0# Or Int(x1 / 90.0#) = 2.0#) Then y1 = y1 + 180.0#
            ' The position is shifted by lm - lc; when sc is "m", the lcrad/lmrad pair is used
            ' instead.
            If sc = "m" Then
                y1 = y1 - lcrad + lmrad
            Else
                y1 = y1 - lc + lm
            End If
            ' Normalise to [0, 360), then fold to (-180, 180], the horizontal range of the maps;
            ' e.g. 200 becomes -160.
            y1 = y1 - 360.0# * Int(y1 / 360.0#)
            If y1 > 180.0# Then y1 = y1 - 360.0#
            ' Only the 13 stored positions record their rounded map degree in c, with a and b
            ' cleared.
            If planeta <= 13 Then
                a(planeta) = 0
                b(planeta) = 0
                c(planeta) = Int(y1 + 0.5)
            End If
            ' Each map turns y1 into a pixel column with its own offset and scale. It draws a
            ' vertical line from y = 36 to that map's bottom edge, but only when y1 is inside the
            ' map's horizontal window; e.g. Europe with y1 = 10 gives x = 150 + 102.77 = 252.77. A
            ' point outside the window gets no line and no label.
            If astromapa = "Świat" Then
                ' World map: y1 in (-180, 180] maps to 0..720, and the drawing call scales it by
                ' rx.
                x = 2.0# * y1 + 360.0#
                hline(x * rx, 36.0#, x * rx, 388.0#, graph)
                jest = 1
            ElseIf astromapa = "Afryka" And y1 > -19.86 And y1 < 52.03 Then
                x = 155.0# + y1 * 6.9#
                hline(x, 36.0#, x, 618.0#, graph)
                jest = 1
            ElseIf astromapa = "Europa" And y1 > -13.53 And y1 < 58.49 Then
                x = 150.0# + 10.277 * y1
                hline(x, 36.0#, x, 570.0#, graph)
                jest = 1
            ElseIf astromapa = "Azja" And y1 > 47.84 And y1 < 189.81 Then
                x = -225.0# + 5.1 * y1
                hline(x, 36.0#, x, 577.0#, graph)
                jest = 1
            ElseIf astromapa = "Ameryka Północna" And y1 > -170.74 And y1 <= -50.08 Then
                x = 1061.0# + 6.15 * y1
                hline(x, 36.0#, x, 562.0#, graph)
                jest = 1
            ElseIf astromapa = "Ameryka Południowa" And y1 > -92.57 And y1 < -33.28 Then
                x = 655.0# + 7.0# * y1
                hline(x, 36.0#, x, 616.0#, graph)
                jest = 1
            ElseIf astromapa = "Ameryka Środkowa" And y1 > -122.22 And y1 < -50.29 Then
                x = 1244.0# + 10.04 * y1
                hline(x, 36.0#, x, 345.0#, graph)
                jest = 1
            ElseIf astromapa = "Australia" And y1 > 111.47 And y1 < 180.0# Then
                x = -1056.0# + 9.866666667# * y1
                hline(x, 36.0#, x, 451.0#, graph)
                jest = 1
            ElseIf astromapa = "Bliski Wschód" And y1 > 32.29 And y1 < 76.82 Then
                x = -476.0# + 15.7 * y1
                hline(x, 36.0#, x, 572.0#, graph)
                jest = 1
            Else
                Continue For
            End If
            ' ok is the line's text column, x/7 rounded; for the world the rx scale is applied
            ' first. Europe's 252.77 gives Int(36.61) = 36.
            If astromapa = "Świat" Then
                ok = Int(rx * x / 7 + 0.5#)
            Else
                ok = Int((x / 7 + 0.5#))
            End If
            ' Column 0 is raised to 1 so that the left-neighbour test at ok - 1 never indexes
            ' below 0.
            If ok = 0.0# Then ok = 1.0#
            ' Slot search: levels k1 = 0, 1, 2… are tried, each on row g1 = 1 then g1 = 2, in the
            ' order (1,0), (2,0), (1,1), (2,1)…
            k1 = 0
            g1 = 1
            Do
                ' h1 is the vertical offset for this level. With True = -1 it is -4*k1 on row 1
                ' and +4*k1 on row 2, so higher levels move outward in opposite directions.
                h1 = k1 * (4 * (g1 = 1) - 4 * (g1 = 2))
                ' A column is usable at level k1 only when exactly k1 labels already sit there.
                ' The label leans right (l1 = 0, l2 = 1) if the right neighbour is no fuller and
                ' within the column limit. Otherwise it leans left (l1 = -1, l2 = -1) if the left
                ' neighbour is no fuller and at least column 1. Either way the column's count
                ' rises by one.
                If gf(g1, ok) = k1 Then
                    l0 = 0
                    ' The column limit is 91 for the world, Africa and South America, and 91 + 17
                    ' = 108 for every other map, because the test evaluates to 0 or -1.
                    If (gf(g1, ok + 1.0#) <= k1 And ok + 1.0# <= 91 - 17 * (
                        astromapa <> "Świat" And astromapa <> "Afryka" And astromapa <> "Ameryka Południowa")) Then
                        l1 = 0
                        l2 = 1
                        Call astro5(planeta, graph)
                    ElseIf (gf(g1, ok - 1.0#) <= k1 And ok - 1.0# >= 1.0#) Then
                        l1 = -1
                        l2 = -1
                        Call astro5(planeta, graph)
                    End If
                    gf(g1, ok) = k1 + 1
                End If
                ' The search ends as soon as gfa is nonzero; gfa and jest are cleared after each
                ' point so the next one starts fresh.
                If gfa <> 0 Then Exit Do
                ' Row 1 moves on to row 2 at the same level; after row 2 the level rises and row 1
                ' is tried again.
                If g1 = 1 Then g1 = 2 : Continue Do
                If g1 <> 2 Then Exit Do
                g1 = 1 : k1 = k1 + 1
            Loop
            gfa = 0
            jest = 0
        Next planeta

        y0 = lc - lm - 180.0#
        ' With this y0, z1 = zz - y0 - 180 = zz - lc + lm, so zz runs on the converted position's
        ' scale before the lm - lc shift, and z1 is its map degree. The sc = "m" choice mirrors
        ' the one made for the lines.
        If sc = "m" Then y0 = lcrad - lmrad - 180.0# Else y0 = lc - lm - 180.0#

        ' Second pass: one curve per stored position, swept across the selected map one pixel
        ' column at a time.
        For planeta = 1 To 13
            If s(planeta - 2 * (planeta = 13)) <> 1000.0# Then
                x1 = s(planeta - 2 * (planeta = 13))
                If ved = True Then
                    x1 = x1 + aya
                    x1 = x1 - 360.0# * Int(x1 / 360.0#)
                End If
                barwa0(planeta - 2 * (planeta = 13))
                jest = 0
                ' x1 of 0 or 180 is skipped because Tan(x1*q) is then zero, and it is a divisor in
                ' the xx formula below.
                If x1 <> 0.0# And x1 <> 180.0# Then
                    For licz = 1 To 6
                        a(licz) = 0 : b(licz) = 0
                    Next
                    ' ik2 picks one of the six cleared slots: j counts crossings of the lower
                    ' vertical limit from 1, k counts crossings of the upper limit from 3, and 6
                    ' is used for the curve's ends.
                    j = 0 : k = 2
                    ' Per map, z0 - 180 is the left edge in degrees, y2 - 180 the right edge, y3
                    ' the degrees covered by one pixel column, and n the pixel column of the left
                    ' edge. For Europe, 166.47 - 180 = -13.53 is the left edge. y3 ≈ 1/10.277
                    ' matches the 10.277 px per degree used for the lines, and 150 + 10.277 *
                    ' -13.53 ≈ 11 = n.
                    If astromapa = "Świat" Then
                        y2 = 360.0# : y3 = 0.5 : z0 = 0.0# : n = 0
                    ElseIf astromapa = "Afryka" Then
                        y2 = 232.03
                        y3 = 0.14550403225806452
                        z0 = 159.86 : n = 18
                    ElseIf astromapa = "Europa" Then
                        y2 = 238.49
                        y3 = 0.09732432432432432
                        z0 = 166.47 : n = 11
                    ElseIf astromapa = "Azja" Then
                        y2 = 369.81
                        y3 = 0.1960911602209945
                        z0 = 227.84 : n = 19
                    ElseIf astromapa = "Ameryka Północna" Then
                        y2 = 129.92
                        y3 = 0.1626145552560647
                        z0 = 9.26 : n = 11
                    ElseIf astromapa = "Ameryka Południowa" Then
                        y2 = 146.72
                        y3 = 0.14286746987951807
                        z0 = 87.43 : n = 7
                    ElseIf astromapa = "Ameryka Środkowa" Then
                        y2 = 129.71
                        y3 = 0.09962603878116344
                        z0 = 57.78 : n = 17
                    ElseIf astromapa = "Australia" Then
                        y2 = 360.0#
                        y3 = 0.10137573964497042
                        z0 = 291.47 : n = 44
                    ElseIf astromapa = "Bliski Wschód" Then
                        y2 = 256.82
                        y3 = 0.06370529327610873
                        z0 = 212.29 : n = 33
                    End If
                    zet = 0.0#
                    ' About one step per pixel column, e.g. 721 steps of 0.5° for the world with n
                    ' going 0..720. The + 0.001 lets the end value be reached despite rounding in
                    ' the accumulated step.
                    For zz = y0 + z0 To y0 + y2 + 0.001# Step y3
                        z1 = zz - y0 - 180.0#
                        ' xx is the curve's degree on the map's vertical axis at this column (the
                        ' world map draws it at y = 167 - 2*xx); Atan keeps it within -90..90.
                        xx = (Math.Atan(((-Math.Cos(zz * q)) / (Math.Tan(x1 * q) * Math.Sin(ekl * q))) - (Math.Sin(zz * q) / Math.Tan(ekl * q)))) / q
                        ' Regional maps turn xx into a y pixel x2 piecewise. Some bands are
                        ' linear, e.g. Africa between -10 and 10 uses 299 - 6.9*xx; others invert
                        ' a quadratic with the square-root formula. A negative radicand means no y
                        ' exists for that xx, so GoTo kon skips all drawing for the column but
                        ' still advances vp, x5 and n.
                        If astromapa = "Afryka" Then
                            If xx > 10.0# Then
                                x2 = 0.0166186028211856 + 0.000102844 * (41.010128684 - xx)
                                If x2 < 0.0# Then GoTo kon
                                x2 = -((0.12891316 - Math.Sqrt(x2)) / 0.000051422)
                            ElseIf xx >= -10.0# Then
                                x2 = 299.0# - 6.9 * xx
                            Else
                                x2 = 0.03325714823543063 - 0.0002058 * (50.142926125 - xx)
                                If x2 < 0.0# Then GoTo kon
                                x2 = (0.182365425 - Math.Sqrt(x2)) / 0.0001029
                            End If
                            ' Africa's three formulas measure y from the top edge; adding 36 moves
                            ' it into the map area, which starts at y = 36 like the lines.
                            x2 = x2 + 36.0#
                        ElseIf astromapa = "Europa" Then
                            If xx <= 50.0# Then
                                x2 = 0.001530243585515584 + 0.000186304 * (72.039312304 - xx)
                                If x2 < 0.0# Then GoTo kon
                                x2 = -((0.039118328 - Math.Sqrt(x2)) / 0.000093152)
                            Else
                                x2 = 0.003189746524021281 + 0.000071088 * (75.048403538 - xx)
                                If x2 < 0.0# Then GoTo kon
                                x2 = -((0.056477841 - Math.Sqrt(x2)) / 0.000035544)
                            End If
                        ElseIf astromapa = "Azja" Then
                            If xx <= 10.0# Then
                                x2 = 520.0# - 5.0# * xx
                            ElseIf xx <= 30.0# Then
                                x2 = 0.017114660730398166 + 0.000216056 * (83.41850871 - xx)
                                If x2 < 0.0# Then GoTo kon
                                x2 = -((0.130823013 - Math.Sqrt(x2)) / 0.000108028)
                            ElseIf xx <= 50.0# Then
                                x2 = 0.008123933172842495 + 0.000437892 * (75.961470212 - xx)
                                If x2 < 0.0# Then GoTo kon
                                x2 = -((0.090132864 - Math.Sqrt(x2)) / 0.000218946)
                            Else
                                x2 = 0.00262498838716424 + 0.000698168 * (70.493941081 - xx)
                                If x2 < 0.0# Then GoTo kon
                                x2 = -((0.05123464 - Math.Sqrt(x2)) / 0.000349084)
                            End If
                        ElseIf astromapa = "Ameryka Północna" Then
                            If xx <= 40.0# Then
                                x2 = 0.0013439616855668891 + 0.00047622 * (70.615706327 - xx)
                                If x2 < 0.0# Then GoTo kon
                                x2 = -((0.036660083 - Math.Sqrt(x2)) / 0.00023811)
                            ElseIf xx > 40.0# Then
                                x2 = 0.0021444938433423997 + 0.000407056 * (71.799050944 - xx)
                                If x2 < 0.0# Then GoTo kon
                                x2 = -((0.04630868 - Math.Sqrt(x2)) / 0.000203528)
                            End If
                        ElseIf astromapa = "Ameryka Południowa" Then
                            x2 = 0.026142915565044104 - 0.000242736 * (14.512111065 - xx)
                            If x2 < 0.0# Then GoTo kon
                            x2 = (0.16168771 - Math.Sqrt(x2)) / 0.000121368 + 36.0#
                        ElseIf astromapa = "Ameryka Środkowa" Then
                            x2 = 0.006917831268597001 + 0.000134532 * (35.11149348 - xx)
                            If x2 < 0.0# Then GoTo kon
                            x2 = -((0.083173501 - Math.Sqrt(x2)) / 0.000067266)
                        ElseIf astromapa = "Australia" Then
                            If xx > -30.0# Then
                                x2 = 0.009604613489796899 - 0.000035564 * (-xx - 10.0#)
                                If x2 < 0.0# Then GoTo kon
                                x2 = (0.09800313 - Math.Sqrt(x2)) / 0.000017782 + 36.0#
                            Else
                                x2 = 0.014278568445505294 - 0.0002398 * (-xx - 7.739140288)
                                If x2 < 0.0# Then GoTo kon
                                x2 = (0.119492964 - Math.Sqrt(x2)) / 0.0001199 + 36.0#
                            End If
                        ElseIf astromapa = "Bliski Wschód" Then
                            x2 = 0.0019320567059978892 + 0.000064588 * (49.034590326 - xx)
                            If x2 < 0.0# Then GoTo kon
                            x2 = -((0.043955167 - Math.Sqrt(x2)) / 0.000032294) + 36.0#
                        End If
                        ' m9 and n9 are the signs of xx against the map's upper and lower vertical
                        ' limits; a change from one column to the next means the curve crossed
                        ' that edge.
                        If astromapa = "Świat" Then
                            m9 = Math.Sign(xx - 70.0#)
                            n9 = Math.Sign(xx + 60.0#)
                        ElseIf astromapa = "Afryka" Then
                            m9 = Math.Sign(xx - 41.02)
                            n9 = Math.Sign(xx + 38.57)
                        ElseIf astromapa = "Europa" Then
                            m9 = Math.Sign(xx - 72.28)
                            n9 = Math.Sign(xx - 34.6)
                        ElseIf astromapa = "Azja" Then
                            m9 = Math.Sign(xx - 68.45)
                            n9 = Math.Sign(xx + 11.4)
                        ElseIf astromapa = "Ameryka Północna" Then
                            m9 = Math.Sign(xx - 70.0#)
                            n9 = Math.Sign(xx - 12.42)
                        ElseIf astromapa = "Ameryka Południowa" Then
                            m9 = Math.Sign(xx - 14.52)
                            n9 = Math.Sign(xx + 58.85)
                        ElseIf astromapa = "Ameryka Środkowa" Then
                            m9 = Math.Sign(xx - 32.07)
                            n9 = Math.Sign(xx - 2.42)
                        ElseIf astromapa = "Australia" Then
                            m9 = Math.Sign(xx + 10.0#)
                            n9 = Math.Sign(xx + 47.0#)
                        ElseIf astromapa = "Bliski Wschód" Then
                            m9 = Math.Sign(xx - 49.03)
                            n9 = Math.Sign(xx - 20.83)
                        End If
                        ' On the first column the previous signs are seeded from the current ones,
                        ' so no crossing is counted, and wstaw starts at 0.
                        If zz = y0 + z0 Then m0 = m9 : n0 = n9 : wstaw = 0
                        ' A crossing of the lower edge takes the next j slot and one of the upper
                        ' edge the next k slot; ik2 is set just before astrooś is called.
                        If n9 <> n0 Then
                            j = j + 1 : ik2 = j
                            Call astrooś(planeta)
                        ElseIf m9 <> m0 Then
                            k = k + 1 : ik2 = k
                            Call astrooś(planeta)
                        End If
                        m0 = m9 : n0 = n9
                        ' Tests whether xx is within the map's vertical limits at this column, and
                        ' jest records that the curve was visible at least once. Inside, the
                        ' column either starts a visible run (wstaw = 0) or continues one.
                        If (astromapa = "Świat" And xx >= -60.0# And xx <= 70.0# Or
                            astromapa = "Afryka" And xx >= -38.57 And xx <= 41.02 Or
                            astromapa = "Europa" And xx >= 34.6 And xx <= 72.29 Or
                            astromapa = "Azja" And xx >= -11.41 And xx <= 68.46 Or
                            astromapa = "Ameryka Północna" And xx >= 12.4 And xx <= 70.0# Or
                            astromapa = "Ameryka Południowa" And xx >= -58.85 And xx <= 14.51 Or
                            astromapa = "Ameryka Środkowa" And xx >= 2.41 And xx <= 32.08 Or
                            astromapa = "Bliski Wschód" And xx >= 20.82 And xx <= 49.0# Or
                            astromapa = "Australia" And xx >= -47.01 And xx <= -10.0#) Then
                            jest = 1
                            If wstaw = 0 Then
                                ' When the curve is already inside on the first column, its left
                                ' end takes slot 6 and a label column ok. On the world map a dot
                                ' is drawn there, and ow is the text row, the y pixel divided by
                                ' 5.5.
                                If zz = y0 + z0 Then
                                    lp = 6 : ik2 = lp
                                    Call astrooś(planeta)
                                    If astromapa = "Świat" Then
                                        hpset(n * rx, CSng(167.0# - 2.0# * xx) * ry, graph)
                                        ok = -3.5 : ow = Int((167.0# - 2.0# * xx) * ry / 5.5 + 0.5)
                                    Else
                                        ' With True = -1, each matching map changes the base of 2:
                                        ' Europe gives 2 - 3 = -1, Africa -0.2. South America
                                        ' matches both the "Ameryka" prefix and its own term,
                                        ' giving 2 - 3 - 1 = -2.
                                        ok = 2 + 3 * (astromapa = "Europa") + 2.2 * (astromapa = "Afryka") + 2.2 * (astromapa = "Azja") + 3 * (Left(astromapa, 7) = "Ameryka") + 0.3 * (astromapa = "Bliski Wschód") - 1.5 * (astromapa = "Australia") + (astromapa = "Ameryka Południowa")
                                    End If
                                    ' Labels are added only while xx is below 90 - ekl, unless sd
                                    ' starts with "Równe".
                                    If xx < (90.0# - ekl) Or Left(sd, 5) = "Równe" Then
                                        Call astrobok(planeta, graph)
                                    End If
                                Else
                                    ' Entering from outside: a segment runs from the edge just
                                    ' crossed to the current point. vp, the previous xx, tells
                                    ' which edge was crossed, and the start column is moved back
                                    ' by the fraction of the last step that lay outside.
                                    If x2 <> x5 Then
                                        If astromapa = "Świat" Then
                                            ' World: the edge is 70 when vp > 0 (y = 287 - 260 =
                                            ' 27) and -60 otherwise (y = 287), both equal to 167 -
                                            ' 2*edge. With vp = 72 and xx = 68 the start column is
                                            ' n - (70 - 68)/(72 - 68) = n - 0.5.
                                            hline(rx * (n - (-60 - 130 * (vp > 0.0#) - xx) / (vp - xx)), (287 + 260 * (vp > 0.0#)) * ry, rx * n, (167.0# - 2.0# * xx) * ry, graph)
                                        ElseIf astromapa = "Afryka" And xx >= -38.57 And xx <= 41.02 Then
                                            ' Regional maps use y = 36 as the top edge and a
                                            ' per-map bottom edge. The start column is n minus the
                                            ' edge-to-point distance divided by |x2 - x5|, the y
                                            ' change of the last step; the x2 <> x5 test above
                                            ' keeps that divisor nonzero.
                                            hline(n + ((x2 - 36.0#) * (vp > 0.0#) + (618.0# - x2) * (vp < 0.0#)) / Math.Abs(x2 - x5), 618 + 582 * (vp > 0.0#), n, x2, graph)
                                        ElseIf astromapa = "Europa" And xx >= 34.6 And xx <= 72.28 Then
                                            hline(n + ((x2 - 38.0#) * (vp > 50.0#) + (571.0# - x2) * (vp < 50.0#)) / Math.Abs(x2 - x5), 571 + 533 * (vp > 50.0#), n, x2, graph)
                                        ElseIf astromapa = "Azja" And xx >= -11.4 And xx <= 68.45 Then
                                            hline(n + ((x2 - 36.0#) * (vp > 0.0#) + (578.0# - x2) * (vp < 0.0#)) / Math.Abs(x2 - x5), 578 + 542 * (vp > 0.0#), n, x2, graph)
                                        ElseIf astromapa = "Ameryka Północna" And xx >= 12.42 And xx <= 70.0# Then
                                            hline(n + ((x2 - 36.0#) * (vp > 40.0#) + (562.0# - x2) * (vp < 40.0#)) / Math.Abs(x2 - x5), 562 + 526 * (vp > 40.0#), n, x2, graph)
                                        ElseIf astromapa = "Ameryka Południowa" And xx >= -58.85 And xx <= 14.52 Then
                                            hline(n + ((x2 - 36.0#) * (vp > -20.0#) + (616.0# - x2) * (vp < -20.0#)) / Math.Abs(x2 - x5), 616 + 580 * (vp > -20.0#), n, x2, graph)
                                        ElseIf astromapa = "Ameryka Środkowa" And xx >= 2.42 And xx <= 32.07 Then
                                            hline(n + ((x2 - 36.0#) * (vp > 20.0#) + (344.0# - x2) * (vp < 20.0#)) / Math.Abs(x2 - x5), 344 + 308 * (vp > 20.0#), n, x2, graph)
                                        ElseIf astromapa = "Australia" And xx >= -47.0# And xx <= -10.0# Then
                                            hline(n + ((x2 - 36.0#) * (vp > -30.0#) + (451.0# - x2) * (vp < -30.0#)) / Math.Abs(x2 - x5), 451 + 415 * (vp > -30.0#), n, x2, graph)
                                        ElseIf astromapa = "Bliski Wschód" And xx >= 20.83 And xx <= 49.03 Then
                                            hline(n + ((x2 - 36.0#) * (vp > 40.0#) + (572.0# - x2) * (vp < 30.0#)) / Math.Abs(x2 - x5), 572 + 536 * (vp > 40.0#), n, x2, graph)
                                        End If
                                        ' astro6 is gated by the same condition as the edge
                                        ' labels.
                                        If xx < (90.0# - ekl) Or Left(sd, 5) = "Równe" Then Call astro6(planeta, graph)
                                    End If
                                End If
                            Else
                                ' At the last column, the right end of a visible curve takes slot
                                ' 6. Its label column ok starts at 88.5 and shifts per map: 93.5
                                ' for the world, 100.7 for Europe, 74.5 for Africa.
                                If zz = y0 + y2 Then
                                    lp = 6 : ik2 = lp
                                    Call astrooś(planeta)
                                    ok = 88.5 - 5 * (astromapa = "Świat") - 12.2 * (astromapa = "Europa") + 14 * (astromapa = "Afryka") - (astromapa = "Azja") - 12.2 * (astromapa = "Ameryka Północna") + 27 * (astromapa = "Ameryka Południowa") - 0.5 * (astromapa = "Ameryka Środkowa") + 0.4 * (astromapa = "Bliski Wschód") + 1.6 * (astromapa = "Australia")
                                    If astromapa = "Świat" Then
                                        ow = Int((167.0# - 2.0# * xx) * ry / 5.5 + 0.5)
                                    End If
                                    If xx < (90.0# - ekl) Or Left(sd, 5) = "Równe" Then
                                        Call astrobok(planeta, graph)
                                    End If
                                End If
                                ' Continue the run with a segment from the previous column's point
                                ' to this one. Regional maps draw it only past their starting
                                ' column n, where a previous x5 exists.
                                If astromapa = "Świat" Then
                                    hline(rx * (n - 1), ry * (167.0# - 2.0# * vp), rx * n, ry * (167.0# - 2.0# * xx), graph)
                                ElseIf astromapa = "Afryka" Then
                                    If n > 18 Then hline(n - 1, x5, n, x2, graph)
                                ElseIf astromapa = "Europa" Then
                                    If n > 11 Then hline(n - 1, x5, n, x2, graph)
                                ElseIf astromapa = "Azja" Then
                                    If n > 19 Then hline(n - 1, x5, n, x2, graph)
                                ElseIf astromapa = "Ameryka Północna" Then
                                    If n > 11 Then hline(n - 1, x5, n, x2, graph)
                                ElseIf astromapa = "Ameryka Środkowa" Then
                                    If n > 17 Then hline(n - 1, x5, n, x2, graph)
                                ElseIf astromapa = "Ameryka Południowa" Then
                                    If n > 7 Then hline(n - 1, x5, n, x2, graph)
                                ElseIf astromapa = "Australia" Then
                                    If n > 44 Then hline(n - 1, x5, n, x2, graph)
                                ElseIf astromapa = "Bliski Wschód" Then
                                    If n > 33 Then hline(n - 1, x5, n, x2, graph)
                                End If
                            End If
                            ' Mark the run as open, so the next inside column continues it and the
                            ' next outside column closes it.
                            wstaw = 1
                        Else
                            ' Leaving the map: if a run was open, a segment runs from the previous
                            ' point to the edge just crossed, ending at the column fraction where
                            ' xx reached the limit. wstaw then closes the run.
                            If wstaw = 1 And x2 <> x5 Then
                                If astromapa = "Świat" Then
                                    ' World: for xx > 0 the end column is n - (xx - 70)/(xx - vp),
                                    ' so vp = 68 and xx = 72 give n - 0.5 at y = 27*ry. Otherwise
                                    ' the edge is -60 at y = 287*ry.
                                    hline(rx * (n - 1), ry * (167.0# - 2.0# * vp), rx * (n - (xx + 60 + 130 * (xx > 0.0#)) / (xx - vp)), ry * (287 + 260 * (xx > 0.0#)), graph)
                                ElseIf astromapa = "Afryka" And vp >= -38.57 And vp <= 41.02 Then
                                    hline(n - 1, x5, n + ((36.0# - x2) * (xx > 0.0#) - (x2 - 618.0#) * (xx < 0.0#)) / Math.Abs(x2 - x5), (618 + 582 * (xx > 0.0#)), graph)
                                ElseIf astromapa = "Europa" And vp >= 34.6 And vp <= 72.28 Then
                                    hline(n - 1, x5, n + ((38.0# - x2) * (xx > 50.0#) + (x2 - 571.0#) * (xx < 50.0#)) / Math.Abs(x2 - x5), (571 + 533 * (xx > 50.0#)), graph)
                                ElseIf astromapa = "Azja" And vp >= -11.4 And vp <= 68.45 Then
                                    hline(n - 1, x5, n + ((36.0# - x2) * (xx > 0.0#) - (x2 - 578.0#) * (xx < 0.0#)) / Math.Abs(x2 - x5), (578 + 542 * (xx > 0.0#)), graph)
                                ElseIf astromapa = "Ameryka Północna" And vp >= 12.42 And vp <= 70.0# Then
                                    hline(n - 1, x5, n + ((36.0# - x2) * (xx > 40.0#) + (x2 - 562.0#) * (xx < 40.0#)) / Math.Abs(x2 - x5), (562 + 526 * (xx > 40.0#)), graph)
                                ElseIf astromapa = "Ameryka Południowa" And vp >= -58.85 And vp <= 14.52 Then
                                    hline(n - 1, x5, n + ((36.0# - x2) * (xx > -20.0#) + (x2 - 616.0#) * (xx < -20.0#)) / Math.Abs(x2 - x5), (616 + 580 * (xx > -20.0#)), graph)
                                ElseIf astromapa = "Ameryka Środkowa" And vp >= 2.42 And vp <= 32.07 Then
                                    hline(n - 1, x5, n + ((36.0# - x2) * (xx > 20.0#) + (x2 - 344.0#) * (xx < 20.0#)) / Math.Abs(x2 - x5), (344 + 308 * (xx > 20.0#)), graph)
                                ElseIf astromapa = "Australia" And vp >= -47.0# And vp <= -10.0# Then
                                    hline(n - 1, x5, n + ((36.0# - x2) * (xx > -30.0#) + (x2 - 451.0#) * (xx < -30.0#)) / Math.Abs(x2 - x5), (451 + 415 * (xx > -30.0#)), graph)
                                ElseIf astromapa = "Bliski Wschód" And vp >= 20.83 And vp <= 49.03 Then
                                    hline(n - 1, x5, n + ((36.0# - x2) * (xx > 40.0#) + (x2 - 572.0#) * (xx < 30.0#)) / Math.Abs(x2 - x5), (572 + 536 * (xx > 40.0#)), graph)
                                End If
                                If xx < (90.0# - ekl) Or Left(sd, 5) = "Równe" Then Call astro6(planeta, graph)
                            End If
                            wstaw = 0
                        End If
kon:
                        ' vp and x5 keep this column's xx and y pixel for the next column. The
                        ' world map uses vp only, so x5 stays 0 there.
                        vp = xx
                        If astromapa <> "Świat" Then
                            x5 = x2
                        Else
                            x5 = 0.0#
                        End If
                        ' n advances one pixel column per step, in step with zz.
                        n = n + 1
                    Next zz
                    ' If the curve was visible and its last xx still lies inside a regional map's
                    ' limits, a closing label is added with slot lp and column ok. The world map
                    ' has no clause in this condition, so it gets no label here.
                    If jest = 1 Then
                        If (vp < (90.0# - ekl) Or Left(sd, 5) = "Równe") And
            (astromapa = "Afryka" And vp >= -38.57 And vp <= 41.02 Or astromapa = "Europa" And vp >= 34.6 And vp <= 72.29 Or astromapa = "Azja" And vp >= -11.41 And vp <= 68.46 Or astromapa = "Ameryka Północna" And vp >= 12.4 And vp <= 70.0# Or astromapa = "Ameryka Południowa" And vp >= -58.86 And vp <= 14.51 Or astromapa = "Ameryka Środkowa" And vp >= 2.41 And vp <= 32.08 Or astromapa = "Bliski Wschód" And vp >= 20.82 And vp <= 49.0# Or astromapa = "Australia" And vp >= -47.01 And vp <= -10.0#) Then
                            ok = 88.5 - 5 * (astromapa = "Świat") - 1.2 * (astromapa = "Europa") + 14 * (astromapa = "Afryka") - (astromapa = "Azja") - (astromapa = "Ameryka Północna") + 27 * (astromapa = "Ameryka Południowa") - 0.5 * (astromapa = "Ameryka Środkowa") + 0.4 * (astromapa = "Bliski Wschód") + 1.6 * (astromapa = "Australia")
                            ik2 = lp
                            Call astrooś(planeta)
                            Call astrobok(planeta, graph)
                        End If
                        jest = 0
                    End If
                End If
            End If
        Next planeta
        ' Clear the label counts so a later drawing starts with an empty table.
        For u = 0 To 3
            For v = 0 To 153
                gf(u, v) = 0
            Next v
        Next u
        ' Restore the font, colour and astrotyp defaults, and odkryj from odkryjold.
        fontName = "Arial"
        kredka(16)
        astrotyp = "standard"
        odkryj = odkryjold
    End Sub

End Module
