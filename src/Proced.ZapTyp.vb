' Copies chart data into two sets of globals, those with suffix 1 and suffix 2 (positions, speeds,
' house cusps, date fields, house-system letter and name), and chooses the source by typ. For typ
' 1 and 2 the current chart fills slot 1, and typ 2 also fills slot 2 from chart A. For typ 3 and
' 4, chart B fills slot 1 and chart A fills slot 2. zapTyp also sets wh, the first index of zasp,
' and may fill orb tables or recompute progressed charts through the shared date and place
' globals. zbierzPlanety builds a two-character code string in figtra.
Option Strict Off
Option Explicit On
Partial Module Proced
    Public Sub zapTyp()
        Dim j As Byte
        ' Comparisons below rely on Option Strict Off, where True becomes -1 in arithmetic, so
        ' (cond)*1 is -1 or 0.
        If typ = 1 Or typ = 2 Then
            If typ = 1 Then
                ' wh is 1 when lw is "k" or "n", plus 5 when the orb-table condition holds, so it
                ' is 0, 1, 5 or 6.
                wh = (((lw = "k" Or lw = "n") * -1) - 5 * (orb > 0 And zakRad = False And (((horoskop = "figuryEfem") Or (horoskop = "horefemer" And (bw = "optimum" Or odkryj = "figuryEfem"))))))
            Else
                ' wh is 3 for the first group of cases, 4 for lw "o" or "j", and 7 if both hold.
                wh = (-3 * (lw = "t" Or (horoskop = "planetoidyTran") Or (horoskop = "harmontra") Or (lw = "#" And horoskop = "doradixu")) - 4 * (lw = "o" Or lw = "j"))
            End If
            bezdom1 = bezdom
            imienazw1 = imienazw
            ' House cusps are copied only when the chart has houses, since "t" marks a chart
            ' without them.
            If bezdom1 <> "t" Then
                For j = 1 To 12
                    xx1(j) = x(j)
                Next j
            End If
            ' The loop starts at 0 for horarna, profek* and antiscia charts and at 1 otherwise. It
            ' ends at 6 for planetoidy charts; otherwise at 20, plus 4 with aspdom, plus 7 with
            ' wysPla alone, or plus 3 more with both. For example, aspdom plus wysPla gives 20+4+3
            ' = 27.
            For j = 1 + (horoskop = "horarna" Or Left(horoskop, 6) = "profek" Or horoskop = "antiscia") * 1 To 20 + 14 * ((Left(horoskop, 10) = "planetoidy") * 1) - 4 * ((aspdom = True And Left(horoskop, 10) <> "planetoidy") * 1) - 7 * ((wysPla = True And aspdom = False And Left(horoskop, 10) <> "planetoidy") * 1) - 3 * ((wysPla = True And aspdom = True And Left(horoskop, 10) <> "planetoidy") * 1)

                If Left(horoskop, 10) = "planetoidy" Then
                    If ved = True Then
                        ' The index maps j=1 to 6, j=2..4 to 25..27, j=5 to 17 and j=6 to 12, so
                        ' s(6), s(25), s(26), s(27), s(17) and s(12) fill slots 1..6.
                        s1(j) = s((-6 * ((j = 1) * 1)) - ((23 + j) * ((1 < j And j < 5) * 1)) - (17 * ((j = 5) * 1)) - (12 * ((j = 6) * 1)))
                        w1(j) = w((-6 * ((j = 1) * 1)) - ((23 + j) * ((1 < j And j < 5) * 1)) - (17 * ((j = 5) * 1)) - (12 * ((j = 6) * 1)))
                        kka1(j) = ka((-6 * ((j = 1) * 1)) - ((23 + j) * ((1 < j And j < 5) * 1)) - (17 * ((j = 5) * 1)) - (12 * ((j = 6) * 1)))
                    Else
                        s1(j) = pa(j)
                        w1(j) = wpa(j)
                        kka1(j) = kapa(j)
                    End If
                Else
                    s1(j) = s(j)
                    ' With lw "%", ir and ip are copied in place of speeds and ka. Indices above
                    ' 20 copy only w, and only with aspdom.
                    If lw = "%" Then
                        ir1 = ir
                        ip1 = ip
                    ElseIf j < 21 Then
                        w1(j) = w(j)
                        kka1(j) = ka(j)
                    ElseIf aspdom = True Then
                        w1(j) = w(j)
                    End If
                End If
            Next j
            ' For a radix with wysPla, indices 25..27 of slot 1 come from chart A's arrays, not
            ' from the current chart.
            If horoskop = "radix" And wysPla = True Then
                s1(25) = sA(25)
                w1(25) = wA(25)
                kka1(25) = kaA(25)
                s1(26) = sA(26)
                w1(26) = wA(26)
                kka1(26) = kaA(26)
                s1(27) = sA(27)
                w1(27) = wA(27)
                kka1(27) = kaA(27)
            ElseIf orb > 0 And zakRad = False And (horoskop = "figuryEfem" Or ((horoskop = "horefemer" And bw = "optimum"))) Then
                For j = 1 To 18
                    For k As Byte = 1 To 18
                        For aa As Byte = 1 To 18
                            If horoskop = "figuryEfem" Then
                                ' A point pair with either flag False gets orb 0, so it yields no
                                ' aspect.
                                If pewu(j) = False Or pewu(k) = False Then
                                    orbik = 0
                                ElseIf aa = 6 Then
                                    orbik = orbik1
                                ElseIf aa = 2 Or aa = 13 Or aa = 15 Then
                                    orbik = orbik2
                                ElseIf aa > 7 Then
                                    orbik = orbik3
                                Else
                                    orbik = orb
                                End If
                            Else
                                ' With orb 6: aa 9 gives 2, aa 6 gives 4, aa 2/13/15 give 3, and
                                ' aa 1..5 or 7 give 6.
                                If pewuEfem(j) = False Or pewuEfem(k) = False Then
                                    orbik = 0
                                ElseIf aa > 15 And horoskop = "wieleplanet" Then
                                    orbik = 0
                                ElseIf aa > 7 And aa <> 13 And aa <> 15 Then
                                    orbik = orb / 3
                                ElseIf aa = 6 Then
                                    orbik = 2 * orb / 3
                                ElseIf aa = 2 Or aa = 13 Or aa = 15 Then
                                    orbik = orb / 2
                                Else
                                    orbik = orb
                                End If
                                ' With podwoj, aspects 1, 4, 5 and 7 that involve point 2 get
                                ' double orb, e.g. 6 becomes 12.
                                If podwoj = True And (aa = 1 Or aa = 4 Or aa = 5 Or aa = 7) And (j = 2 Or k = 2) Then orbik = 2 * orbik
                            End If
                            tabzakAsp(j, k, aa) = orbik
                            zasp(wh, j, k, aa) = orbik
                        Next aa
                    Next k
                Next j
            End If
            ' Date, time and zone fields of the current chart go to slot 1.
            yy1 = y
            mm1 = m
            dd1 = d
            gg1 = g
            ff1 = f
            skd1 = skd
            sc1 = sc
            If typ = 2 Then
                ' The kontakt*Tra charts skip all slot-2 filling.
                If horoskop <> "kontaktKrotTra" And horoskop <> "kontaktMlodTra" And horoskop <> "kontaktStarTra" Then
                    ' The house letter comes from sysd: "t" means no houses unless wkd is set or
                    ' the chart is planetoidy, arabskieRad or gwiazdy38. Otherwise a, m or c
                    ' follow the named system, and any other system keeps bezdom.
                    If wkd = False And horoskop <> "planetoidy" And horoskop <> "arabskieRad" And horoskop <> "gwiazdy38" Then
                        bezdom1 = "t"
                    ElseIf sysd = "Równe od Asc" Then
                        bezdom1 = "a"
                    ElseIf sysd = "Równe od MC" Then
                        bezdom1 = "m"
                    ElseIf sysd = "Całoznakowe" Then
                        bezdom1 = "c"
                    Else
                        bezdom1 = bezdom
                    End If
                    bezdom2 = bezdomA
                    imienazw1 = imienazw
                    imienazw2 = imienazwA
                    ' Profection charts reuse the current chart's cusps in slot 2, and other
                    ' charts use chart A's cusps.
                    If Left(horoskop, 6) = "profek" Then
                        For j = 1 To 12
                            xx2(j) = x(j)
                        Next j
                    Else
                        For j = 1 To 12
                            xx2(j) = xA(j)
                        Next j
                    End If
                    ' Same bounds as the slot-1 loop, but only profeksol and antiscia start at 0,
                    ' and planetoidy gets no shortening.
                    For j = 1 + (horoskop = "profeksol" Or horoskop = "antiscia") * 1 To 20 - (4 * ((aspdom = True) * 1)) - (7 * ((wysPla = True And aspdom = False) * 1)) - (3 * ((wysPla = True And aspdom = True) * 1))
                        s2(j) = sA(j)
                        If nieradixA = "Projekt" Then
                            ir2 = irA
                            ip2 = ipA
                        Else
                            w2(j) = wA(j)
                            kka2(j) = kaA(j)
                        End If
                    Next j
                    ' And binds tighter than Or, so this runs przeliczVedA only when chart A's ved
                    ' flag differs from the current one.
                    If vedA = True And ved = False Or vedA = False And ved = True Then
                        przeliczVedA()
                    End If
                    yy2 = yyA
                    mm2 = mmA
                    dd2 = ddA
                    gg2 = ggA
                    ff2 = ffA
                    skd2 = skdA
                    sc2 = scA
                End If
            End If
        ElseIf typ = 3 Or typ = 4 Then
            ' wh is 4 for partnerProg and 2 otherwise.
            wh = 2 - 2 * ((horoskop = "partnerProg") * 1)
            bezdom1 = bezdomB
            bezdom2 = bezdomA
            imienazw1 = imienazwB
            imienazw2 = imienazwA
            ' Each chart's progressed positions come from the shared globals. So the place
            ' constants, dates, ekl, lm and bm must be set before progresje, czasgw, domy and
            ' pozycje run in this order, and results copied before the next pass overwrites them.
            If horoskop = "partnerProg" Then
                lcrad = lcradA
                lcpro = lcproA
                jcpro = jcproA
                ' With odkryj "doradixu", chart A stays radical and its stored values fill slot 2
                ' without recomputation.
                If odkryj = "doradixu" Then
                    For j = 1 To 12
                        xx2(j) = xA(j)
                    Next j

                    For j = 1 To 20
                        s2(j) = sA(j)
                        kka2(j) = kaA(j)
                    Next j
                Else
                    y = ypro
                    m = mpro
                    d = dpro
                    g = gpro
                    f = fpro
                    skd = skdpro
                    sc = scpro
                    progresje()
                    ekl = eA
                    eps = ekl * q
                    lm = lmA
                    bm = bmA
                    czasgw()
                    domy("")
                    pozycje("")

                    For j = 1 To 12
                        xx2(j) = x(j)
                    Next j

                    For j = 1 To 20
                        s2(j) = s(j)
                        kka2(j) = ka(j)
                    Next j
                End If
                ' The second pass recomputes for chart B and fills slot 1 from the resulting
                ' globals.
                lcrad = lcradB
                lcpro = lcproB
                jcpro = jcproB

                y = ypro
                m = mpro
                d = dpro
                g = gpro
                f = fpro
                skd = skdpro
                sc = scpro

                progresje()
                ekl = eB
                eps = ekl * q

                lm = lmB
                bm = bmB
                czasgw()
                domy("")
                pozycje("")
                For j = 1 To 12
                    xx1(j) = x(j)
                Next j
                For j = 1 To 20
                    s1(j) = s(j)
                    kka1(j) = ka(j)
                Next j
            Else
                For j = 1 To 12
                    xx1(j) = xB(j)
                    xx2(j) = xA(j)
                Next j
                ' With wysPla the loop runs to 27, reaching the extra points.
                For j = 1 To 20 - (7 * ((wysPla = True) * 1))
                    s1(j) = sB(j)
                    If nieradixB = "Projekt" Then
                        ir1 = irB
                        ip1 = ipB
                    Else
                        w1(j) = wB(j)
                        kka1(j) = kaB(j)
                    End If

                    s2(j) = sA(j)
                    If nieradixA = "Projekt" Then
                        ir2 = irA
                        ip2 = ipA
                    Else
                        w2(j) = wA(j)
                        kka2(j) = kaA(j)
                    End If
                Next j
                ' For partner charts, typ is set to 1 temporarily for the two aspekty calls. The
                ' first reads av with slots swapped (chart A in slot 1) into avrad, and the second
                ' reads the unswapped order into avpam. Then typ is set back to 3 and wh to 2.
                If horoskop = "partner" Then
                    typ = 1
                    ' wh is 3 when zz is set and 0 otherwise.
                    wh = 0 - (3 * ((zz = True) * 1))
                    For j = 1 To 18
                        swap(s1(j), s2(j))
                        swap(w1(j), w2(j))
                    Next j
                    aspekty()
                    For j = 1 To 18
                        For k As Short = 1 To 18
                            avrad(j, k) = av(j, k)
                        Next k
                        swap(s1(j), s2(j))
                        swap(w1(j), w2(j))
                    Next j
                    aspekty()
                    For j = 1 To 18
                        For k As Short = 1 To 18
                            avpam(j, k) = av(j, k)
                            s(k) = sB(k)
                        Next k
                    Next j
                    typ = 3
                    wh = 2
                End If
            End If
            ' Each chart whose ved flag differs from the current ved is recalculated by its own
            ' przeliczVed routine.
            If vedA = True And ved = False Or vedA = False And ved = True Then
                przeliczVedA()
            End If
            If vedB = True And ved = False Or vedB = False And ved = True Then
                przeliczVedB()
            End If
            If vedC = True And ved = False Or vedC = False And ved = True Then
                przeliczVedC()
            End If
            ' Slot 1 takes chart B's date fields and slot 2 takes chart A's, matching the position
            ' slots above.
            yy1 = yyB
            mm1 = mmB
            dd1 = ddB
            gg1 = ggB
            ff1 = ffB
            skd1 = skdB
            sc1 = scB
            yy2 = yyA
            mm2 = mmA
            dd2 = ddA
            gg2 = ggA
            ff2 = ffA
            skd2 = skdA
            sc2 = scA
        End If
    End Sub
    Public Sub zbierzPlanety()
        ' The string is reset first, so with l below 1 the loop does nothing and figtra(l1) stays
        ' empty.
        figtra(l1) = vbNullString
        Dim i As Short
        For i = 1 To l
            ' Each fig(i) picks two characters of nd starting at 2*fig(i)+1; fig(i)=3 appends
            ' characters 7 and 8.
            figtra(l1) = figtra(l1) & Mid(nd, (2 * fig(i)) + 1, 2)
        Next i
    End Sub
End Module
