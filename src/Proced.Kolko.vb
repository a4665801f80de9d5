' Draws a complete circular chart onto a Graphics surface in one long routine that works almost
' entirely through module-level state shared with the helpers it calls. It first fixes the origin
' m0, n0 and the ring sizes from typ, orientation and the horoskop mode. It then draws the rings,
' optional term bands, house boundaries and sector labels, places the entries of each ring while
' stacking close ones inward, adds optional gwiazda or arab labels, and finally draws aspect lines
' between entries. For typ 2 to 4 a Do loop repeats the placement for further rings, with nrkol
' counting which ring is being drawn, and typ 4 returns before the aspect stage. The same hide
' tests built from bezdom1..3, the wys flags, lw and horoskop are repeated inside each collision
' scan, so entries that are not drawn never push visible ones inward.
Partial Module Proced

    ''' <summary>
    ''' Every point is placed as m0 - fnx(size, angle), n0 + fny(size, angle), so m0, n0 and the
    ''' ring values must be assigned before any drawing call below. f3 is created at the start and
    ''' disposed on both exits, the typ 4 early return and the normal end.
    ''' </summary>
    Public Sub kolko(graph As Graphics)
        Dim odl3e As Double
        Dim odl4e As Double
        Dim i As Single
        Dim a(38) As Integer
        Dim jw As Integer
        Dim zak As Integer
        Dim xw0 As Double
        Dim xw As Double
        Dim st2 As Double = 0
        Dim tekst1 As String
        Dim f3 As Font
        Dim tlo1(90, 15) As Boolean
        Dim tlo2(60, 45) As Boolean
        Dim y As Integer
        Dim ikk As Short
        Dim V1 As Double
        Dim V2 As Double
        Dim Indeks As Single

        ' Roman numerals packed in fixed 4-character cells; the mundoskop labels take Mid(tekst1,
        ' 4 * xw - 3, 4), so xw = 1 gives characters 1 to 4 and xw = 12 gives characters 45 to 48,
        ' the last cell of the 48-character string.
        tekst1 = " I   II III  IV  V   VI VII VIII IX  X  XI  XII "
        ' f3 is only used to measure the width of gwiazda labels with MeasureString.
        f3 = New Font("Arial", 7, FontStyle.Regular)
        ToolTip = leonzodiak > 0
        ' Ring sizes and offsets below are written as whole numbers times st, so changing st
        ' rescales the whole chart; for example o1 = 291 * st comes to about 228.
        st = 0.78350514
        ' nrkol must start at 0: the house-boundary test and the choice between odl3e and stb
        ' further down rely on it being 0, and the Do loop near the end counts it up to select the
        ' second and third rings.
        nrkol = 0
        wpisAya = False
        ' ved is needed in every case; inside the parentheses And binds tighter than Or, so typ >
        ' 1 counts only together with lw <> "t", while lw values k, j, o or % and the profekcja
        ' mode qualify on their own.
        If ved And (typ > 1 And lw <> "t" Or lw = "k" Or lw = "j" Or lw = "o" Or lw = "%" Or horoskop = "profekcja") Then wykreslAyanamse(graph) : wpisAya = True
        ' A true comparison counts as -1 in arithmetic, so each true test subtracts its
        ' coefficient. Example: typ = 4 on a landscape screen outside the mundoskop modes gives
        ' 406 - 86 - (48 - 22) = 294; typ = 1 in portrait leaves 406; mundoskop with lupka False
        ' adds 21, giving 427.
        m0 = 406 + 86 * (typ = 4) + (48 + 22 * (typ = 4)) * (orient And Not drukuj And Not (horoskop = "mundoskop" Or horoskop = "tmundoskop")) - (21 + 42 * lupka) * (horoskop = "mundoskop") - (42 - 21 * lupka) * (horoskop = "tmundoskop")
        ' Same Boolean arithmetic as m0: the typ = 4 term subtracts -126, so typ 4 alone gives
        ' 354. On a landscape screen (unless mundoskop with lupka False) the last term adds 18 for
        ' other typ values, giving 246, while for typ 4 the factor becomes 18 - 26 = -8 and n0
        ' drops to 346.
        n0 = 228 + 2 * (typ = 2 And lw <> "p" And ter And (Not orient Or drukuj)) - 126 * (typ = 4) - (18 + 26 * (typ = 4)) * (orient And Not drukuj And Not (horoskop = "mundoskop" And Not lupka))
        If Not orient And horoskop = "tmundoskop" Then n0 = n0 + 11
        ' o1 through o4 and o0 are passed both to okrag around m0, n0 and to fnx/fny for
        ' placement; o1Old keeps the value o1 gets here.
        o1 = 291 * st
        o1Old = o1

        ' And binds tighter than Or, so gwiazda(0) or arab(0) alone takes this branch. It only
        ' sets i = 300 * st, which the gwiazda/arab pass and the lw = "r" circle near the end
        ' read, without drawing anything here.
        If ter And typ = 1 And horoskop <> "mundoskop" Or gwiazda(0) Or arab(0) Then
            i = 300 * st
        ElseIf ter And (typ = 2 And horoskop <> "tmundoskop" And lw <> "g" And lw <> "q" Or typ = 3) Then
            ' For typ 2 and 3 the circle at i and the term band are drawn here, before the filled
            ' rings; for typ 1 the band is drawn after upartyjas further down.
            i = 300 * st
            okrag(m0, n0, i, atrament, graph)
            termy(graph)
        End If

        ' grubosc is 39 only while kredka(16) and upartyjas run and is set back to 1 right after
        ' them.
        grubosc = 39
        ' With bezdom1 t or h the first entry of xx1 is forced to 0; likewise xx2(1) for typ > 1
        ' with bezdom2 t or h, and xx3(1) for typ 4 with bezdom3 t. Every angle below taken
        ' relative to these first entries moves with them.
        If bezdom1 = "t" Or bezdom1 = "h" Then xx1(1) = 0
        If typ > 1 And (bezdom2 = "t" Or bezdom2 = "h") Then xx2(1) = 0
        If typ = 4 And bezdom3 = "t" Then xx3(1) = 0
        ' A single-line If with nested Else If. xd is the first entry of xx2 (typ > 1) or xx1
        ' reduced modulo 30 with Int flooring, e.g. 47.5 gives 47.5 - 30 * 1 = 17.5; for typ 1
        ' with bezdom1 t or h it is 0. xd is set before upartyjas and shifts the sector labels in
        ' the house loop.
        If typ > 1 Then xd = xx2(1) - 30 * Int(xx2(1) / 30) Else If bezdom1 <> "t" And bezdom1 <> "h" Then xd = xx1(1) - 30 * Int(xx1(1) / 30) Else xd = 0
        upartyjas()
        kredka(16)
        grubosc = 1
        ' The typ 1 term band is left out when gwiazda or arab labels are shown, and in 2zegary
        ' mode unless the view is a landscape screen; ciagly mode draws it with hDrawTer instead
        ' of termy.
        If ter And typ = 1 And horoskop <> "mundoskop" Then
            If Not gwiazda(0) And Not arab(0) Then
                If Not (odkryj = "2zegary" And (Not orient Or drukuj)) _
                Then
                    If odkryj = "ciagly" Then
                        hDrawTer(graph)
                    Else
                        'termy ptolemejskie i egipskie
                        termy(graph)
                        If horoskop = "profeksol" Or horoskop = "antiscia" Then clearKolko(o1, graph)
                    End If
                End If
            End If
        End If

        ' typ 1 fills the band between o1 and o2; typ 2 to 4 fill the band between o2 and o3
        ' instead, leaving the space out to o1 for the set-1 glyphs of the Do loop, which sit at
        ' 274 * st.
        If typ = 1 Then
            o2 = 241 * st
            o3 = 232 * st
            ' With kolZyw, hfillKolko is called for sectors 1 to 12 with width o1 - o2 before
            ' clearKolko(o2) runs.
            If kolZyw Then
                For y = 1 To 12
                    hfillKolko(o1, y, o1 - o2, graph)
                Next y
                clearKolko(o2, graph)
            End If
            ' Profekcja mode adds a pie fill at o3 and then clears a small disc of 60 * st + 14
            ' inside it.
            If horoskop = "profekcja" Then
                hfillPie(o3, graph)
                clearKolko(60 * st + 14, graph) 'ksiezyc wewnetrzny
            End If
            ' o4 grows when few stacking levels were used: each true test amax < 5, < 4, < 3 adds
            ' 30 * st. amax = 0 gives 44 + 90 = 134 * st, amax = 4 gives 74 * st, and amax of 5 or
            ' more leaves 44 * st (about 34.5).
            o4 = 44 * st - 30 * st * (CShort(amax < 5) + CShort(amax < 4) + CShort(amax < 3))
        Else
            o2 = 206 * st
            o3 = 164 * st
            If horoskop = "profeksol" Then hfillPie(o1, graph)
            If kolZyw Then
                For y = 1 To 12
                    hfillKolko(o2, y, o2 - o3, graph)
                Next y
                clearKolko(o3, graph)
            End If
            If horoskop = "profeksol" Then
                hfillPie(o3, graph)
                clearKolko(60 * st, graph)
            End If
            ' The same rule with two thresholds for typ > 1: amax = 0 gives 104 * st, amax = 2
            ' gives 74 * st, and 3 or more leaves 44 * st.
            o4 = 44 * st - 30 * st * (CShort(amax < 3) + CShort(amax < 2))
        End If
        ' linasp = 0 turns off the aspect-line stage at the end and, for typ 1, allows the
        ' opposite-house numbers; horarna and the profek modes always force it to 0.
        If horoskop = "horarna" Or Left(horoskop, 6) = "profek" Then
            linasp = 0
        Else
            linasp = iDruk(3)
        End If
        ' typ 4 pins o4 at 44 * st whatever amax is. Without aspect lines typ 1 gets 44 + 16 = 60
        ' * st because the true comparison counts -1, and typ 2 and 3 get 44 * st.
        If typ = 4 Then
            o4 = 44 * st
        ElseIf linasp = 0 Then
            o4 = 44 * st - 16 * st * (typ = 1)
        End If
        ' kaa1 and kaa2 are set immediately before each krechy or kreski call, with values scaled
        ' by st like the ring sizes.
        If typ > 1 Then kaa1 = 206 * st Else kaa1 = 291 * st
        kaa2 = o3

        kredka(16)
        ' With kolZyw the krechy pass is drawn in black; barwa goes back to atrament afterwards so
        ' later steps start from the ink colour.
        If kolZyw Then barwa = Color.Black
        krechy(graph)
        barwa = atrament

        ' typ 4 gets an extra krechy pass with 297/285 and then 294/288 for the shared kreski
        ' call; typ 2 and 3 get an extra kreski with 206/200 and then 170/164; typ 1 only gets
        ' 241/232.
        If typ = 4 Then
            o0 = 376 * st
            kaa1 = 297 * st : kaa2 = 285 * st : krechy(graph)
            kaa1 = 294 * st : kaa2 = 288 * st
        ElseIf typ > 1 Then
            kaa1 = 206 * st : kaa2 = 200 * st : kreski(graph)
            kaa1 = 170 * st : kaa2 = 164 * st
        Else
            kaa1 = 241 * st : kaa2 = 232 * st
        End If

        ' This single kreski call uses whichever kaa1/kaa2 pair the branch above left.
        kreski(graph)

        If typ > 1 Then
            xasc = xx2(1)
        Else
            xasc = xx1(1)
        End If
        ' xw0 is the index of the 30-degree sector of xasc minus 2, wrapped into 0 to 11 because
        ' Int floors toward minus infinity. Example: xasc = 45 gives Int(1.5) - 2 = -1, then -1 -
        ' 12 * Int(-1 / 12) = -1 + 12 = 11.
        xw0 = Int(xasc / 30) - 2
        xw0 = xw0 - 12 * Int(xw0 / 12)
        ' One pass per house: compute the rotated angle, draw the boundary, then print the sector
        ' label that belongs to the same step.
        For nrDomu As Short = 1 To 12
            If typ > 1 Then
                ' The angle is the distance from the first entry wrapped into 0 to 360, plus 90,
                ' so entry 1 always lands at 90. Example: xx2(1) = 100 and xx2(4) = 190 give 90 +
                ' 90 = 180.
                qa(nrDomu) = xx2(nrDomu) - xx2(1) - 360 * Int((xx2(nrDomu) - xx2(1)) / 360) + 90
            Else
                qa(nrDomu) = xx1(nrDomu) - xx1(1) - 360 * Int((xx1(nrDomu) - xx1(1)) / 360) + 90
            End If

            'Punkt indeksu
            m4 = m0 - fnx(o4, qa(nrDomu))
            ' m4/n4 at o4 and m3/n3 at o3 are computed immediately before the gruba call; nrkol is
            ' still 0 here, so for typ > 1 only bezdom2 decides whether gruba runs.
            n4 = n0 + fny(o4, qa(nrDomu))
            m3 = m0 - fnx(o3, qa(nrDomu))
            n3 = n0 + fny(o3, qa(nrDomu))

            'granice domow
            If (typ = 1 And bezdom1 <> "t" And bezdom1 <> "h") Or (typ > 1 And nrkol = 0 And bezdom2 <> "t" And bezdom2 <> "h") Then gruba(nrDomu, graph)

            'poziomy
            If typ > 1 Then ewka = 185 * st Else ewka = 266 * st

            'kratki
            mx = m0 - fnx(ewka, 15 - xd + 30 * nrDomu)
            ' Labels sit at 15 - xd + 30 * nrDomu, i.e. half a 30-degree step past each multiple
            ' of 30 minus xd, on ewka = 266 * st for typ 1 or 185 * st otherwise.
            ny = n0 + fny(ewka, 15 - xd + 30 * nrDomu)
            ' Wraps xw0 + nrDomu into 1 to 12: that sum runs from 1 to 23, so Int(... / 13) is 0
            ' or 1. Example: xw0 = 11 gives 12 for nrDomu = 1 and 13 - 12 = 1 for nrDomu = 2.
            xw = xw0 + nrDomu - 12 * Int((xw0 + nrDomu) / 13)
            hName("Astrolog2")
            kredka(9)
            ' The true comparison counts -1, so typ > 1 uses size 14 and typ 1 uses 16.
            hSize(16 + 2 * (typ > 1))
            ' Labels are bold except xw = 6 outside the mundoskop modes.
            If xw <> 6 Or horoskop = "mundoskop" Or horoskop = "tmundoskop" Then fontStyl = FontStyle.Bold Else fontStyl = FontStyle.Regular
            hlocate(ny / 5.5 - 1, mx / 7 - 1.3)
            ' In both mundoskop modes the label is a Roman numeral, nudged half a column right for
            ' VI and VIII and half a column left for I.
            If horoskop = "mundoskop" Or horoskop = "tmundoskop" Then
                hName("Arial")
                hlocate(ny / 5.5 - 1, mx / 7 - 1.3 + 0.5 * (xw = 6 Or xw = 8) - 0.5 * (xw = 1))
                hprint(Mid(tekst1, 4 * xw - 3, 4), graph)
            Else
                hlocate(ny / 5.5 - 1, mx / 7 - 1.3)
                ' Character codes 54 to 63 serve xw 1 to 10; for xw 11 and 12 the true test xw >
                ' 10 is subtracted as -1, giving 65 and 66, so code 64 is passed over.
                hprint(Chr(53 + xw - (xw > 10)), graph)
            End If
            kredka(16)
        Next nrDomu

        ' And binds tighter than Or, so lw = "w" alone is enough, while lw = "r" also needs the
        ' daneImie match. Each house number 1 to 12 is printed in Arial 7.5 just outside o4.
        If lw = "w" Or lw = "r" And daneImie = "Węzły księżycowe" Then
            For nr As Byte = 1 To 12
                ' For nr = 12 the index becomes 12 + 1 - 12 = 1, so the last difference wraps to
                ' the first entry. Example: xx1(nr) = 40 and xx1(nr + 1) = 10 give qa = 30, and
                ' the number is placed at xx1(nr) - 15 = 25 plus stb.
                qa(nr) = xx1(nr) - xx1(nr + 1 + 12 * (nr = 12))
                qa(nr) = qa(nr) - 360 * Int(qa(nr) / 360)
                stb = 90 - xx1(1)
                ' The -2 on both coordinates and the +0.5 row and column on hlocate nudge the
                ' number off the computed point.
                mx = m0 - fnx(o4 + 10, stb + xx1(nr) - qa(nr) / 2) - 2
                ny = n0 + fny(o4 + 10, stb + xx1(nr) - qa(nr) / 2) - 2
                hlocate(CDbl(ny / 5.5) + 0.5, CDbl(mx / 7) + 0.5)
                hSize(7.5)
                hName("Arial")
                hprint(nr.ToString, graph)
            Next nr
        ElseIf typ > 1 And nieradixA = "Węzły księżycowe" Then
            ' The same house numbering for the second set, read from xx2 when nieradixA selects it
            ' and typ > 1.
            For nr As Byte = 1 To 12
                qa(nr) = xx2(nr) - xx2(nr + 1 + 12 * (nr = 12))
                qa(nr) = qa(nr) - 360 * Int(qa(nr) / 360)
                stb = 90 - xx2(1)
                mx = m0 - fnx(o4 + 10, stb + xx2(nr) - qa(nr) / 2) - 2
                ny = n0 + fny(o4 + 10, stb + xx2(nr) - qa(nr) / 2) - 2
                hlocate(CDbl(ny / 5.5) + 0.5, CDbl(mx / 7) + 0.5)
                hSize(7.5)
                hName("Arial")
                hprint(nr.ToString, graph)
            Next nr
        End If

        ' The third set is drawn outside o1 and is rotated against xx2(1) like the second, so xx3
        ' entries line up with the same reference angle of 90.
        If typ = 4 Then
            For nrDomu As Short = 1 To 12
                qa(nrDomu) = xx3(nrDomu) - xx2(1) - 360 * Int((xx3(nrDomu) - xx2(1)) / 360) + 90
                ' The first entry's boundary starts at 348 * st and the others at 376 * st; m4/n4
                ' lie on o1 and m9/n9 on o0, set just before gruba.
                If nrDomu = 1 Then ewka = 348 * st Else ewka = 376 * st
                m3 = m0 - fnx(ewka, qa(nrDomu))
                n3 = n0 + fny(ewka, qa(nrDomu))
                m4 = m0 - fnx(o1, qa(nrDomu))
                n4 = n0 + fny(o1, qa(nrDomu))

                m9 = m0 - fnx(o0, qa(nrDomu))
                n9 = n0 + fny(o0, qa(nrDomu))
                ' bezdom3 = t suppresses the boundaries; for the first entry strzałka is also left
                ' out when bezdom3 is h or nieradix3 is Harmoniczna, and ewka is set to the
                ' unscaled 346 just before it.
                If bezdom3 <> "t" Then
                    gruba(nrDomu, graph)
                    If nrDomu = 1 Then
                        ewka = 346
                        If bezdom3 <> "t" And bezdom3 <> "h" And nieradix3 <> "Harmoniczna" Then strzałka(nrDomu, graph)
                    End If
                End If
                kredka(16)
            Next nrDomu

            ' odl4e keeps qa(1) of the third set before the node-label loop below overwrites qa;
            ' the Do loop later uses it to rotate the third ring.
            odl4e = qa(1)
            If nieradix3 = "Węzły księżycowe" And typ = 4 Then
                For nr As Byte = 1 To 12
                    qa(nr) = xx3(nr) - xx3(nr + 1 + 12 * (nr = 12))
                    qa(nr) = qa(nr) - 360 * Int(qa(nr) / 360)
                    odl3e = 90 - xx3(1)
                    mx = m0 - fnx(o1 + 10, odl3e + xx3(nr) - qa(nr) / 2)
                    ny = n0 + fny(o1 + 10, odl3e + xx3(nr) - qa(nr) / 2)
                    hlocate(CDbl(ny / 5.5) + 0.5, CDbl(mx / 7) + 0.5)
                    hName("Arial")
                    hSize(7.5)
                    hprint(Trim(Str(nr)), graph)
                Next nr
            End If
        End If

        ' Boundaries of set 1 for typ > 1 run between o2 and o1, rotated against xx2(1) so both
        ' sets share one reference; the first entry starts at 263 * st (291 * st in profeksol).
        If typ > 1 Then
            For nrDomu As Short = 1 To 12
                qa(nrDomu) = xx1(nrDomu) - xx2(1) - 360 * Int((xx1(nrDomu) - xx2(1)) / 360) + 90
                ' ewka is given here for the first entry's boundary; strzałka below is preceded by
                ' the unscaled value 261.
                If nrDomu = 1 And horoskop <> "profeksol" Then ewka = 263 * st Else ewka = 291 * st
                m3 = m0 - fnx(ewka, qa(nrDomu))
                n3 = n0 + fny(ewka, qa(nrDomu))
                m4 = m0 - fnx(o2, qa(nrDomu))
                n4 = n0 + fny(o2, qa(nrDomu))
                m9 = m0 - fnx(o1, qa(nrDomu))
                n9 = n0 + fny(o1, qa(nrDomu))
                If bezdom1 <> "t" And bezdom1 <> "h" Then
                    gruba(nrDomu, graph)
                    If nrDomu = 1 And horoskop <> "profeksol" Then ewka = 261 : strzałka(nrDomu, graph)
                End If
                kredka(16)
            Next nrDomu
        End If

        ' nrkol is still 0, so for typ > 1 the inner ring uses odl3e = 90 - xx2(1) and for typ 1
        ' stb = 90 - xx1(1); the nrkol = 2 branch is not reached at this point. Either way an
        ' entry equal to the first value lands at angle 90.
        If typ > 1 And nrkol = 0 Then
            odl3e = 90 - xx2(1) 'przesun. do deklinacji
            sk = s2(2) - s2(1) 'kąt między  planetami
        ElseIf nrkol = 2 Then
            odl3e = 90 - xx3(1)
            sk = s3(2) - s3(1)
        Else
            stb = 90 - xx1(1)
            sk = s1(2) - s1(1)
        End If
        ' sk is reduced into 0 to 360 with the same floor-based wrap used for qa.
        sk = sk - 360 * Int(sk / 360)

        ' A CShort of True is -1, so horarna, the profek modes and antiscia run ikk from 0 to 18;
        ' other modes run 1 to 20.
        For ikk = 1 + CShort(horoskop = "horarna" Or Left(horoskop, 6) = "profek" Or horoskop = "antiscia") To 20 + 2 * CShort(horoskop = "horarna" Or Left(horoskop, 6) = "profek" Or horoskop = "antiscia")
            barwa2(ikk)
            ' typ > 1 places the second set s2 on the inner ring at o3; typ 1 places s1 in the
            ' Else branch.
            If typ > 1 Then
                ' Jumps past the entry when any hide rule applies: bezdom2 t hides 13, 14, 19 and
                ' 20; the wys flags hide 6, 12, 16, 17, 19 and 20; yy2 below -1 or from 2500 up
                ' hides 6, 11, 12 and 17 unless nieradixA is Projekt, Kontakt or Wektor chwili; a
                ' value of 1000 hides those four too.
                If ((ikk = 13 Or ikk = 14 Or ikk > 18) And bezdom2 = "t") _
                    OrElse (ikk = 6 And Not wysCer Or ikk = 12 And Not wysEri Or ikk = 16 And Not wysCzK Or ikk = 17 And Not wysChi Or ikk = 19 And Not wysVtx Or ikk = 20 And Not wysPkt) _
                    OrElse ((ikk = 6 Or ikk = 11 Or ikk = 12 Or ikk = 17) And nieradixA <> "Projekt" And nieradixA <> "Kontakt" And nieradixA <> "Wektor chwili" And (yy2 < -1 Or yy2 >= 2500)) _
                    OrElse (nieradixA = "Projekt" And (ikk > 14 Or ir2 = 1 And (ikk > ip2 + CShort(ikk = 12) And ikk < 13) Or ikk = 6 And ip2 < 12)) _
                    OrElse ((ikk = 6 Or ikk = 11 Or ikk = 12 Or ikk = 17) And s2(ikk) = 1000) _
                    OrElse (ikk = 16 And horoskop = "tmundoskop") _
                    OrElse (ikk = 17 And horoskop = "planetoidy") _
                    OrElse ((horoskop = "profeksol" Or horoskop = "antiscia") And (ikk = 6 Or ikk > 8 And ikk < 13 Or ikk = 16 Or ikk = 17 Or ikk > 18)) Then GoTo metaplac
                mx = m0 - fnx(o3, odl3e + s2(ikk))
                ny = n0 + fny(o3, odl3e + s2(ikk))
                barwa2(ikk)
                okrag(mx, ny, 1, barwa, graph)
                ' With aspdom False, entries 13 and 14 also get a dot 180 degrees opposite.
                If Not aspdom And (ikk = 13 Or ikk = 14) Then
                    mx = m0 - fnx(o3, odl3e + s2(ikk) + 180)
                    ny = n0 + fny(o3, odl3e + s2(ikk) + 180)
                    okrag(mx, ny, 1, barwa, graph)
                End If
                barwa = atrament

                ' Entries 13 and 14 keep their dot but get no glyph unless one of the listed modes
                ' applies and their value differs from xx2(1) or xx2(10) respectively.
                If (ikk = 13 And (horoskop <> "profeksol" And horoskop <> "antiscia" And bezdom2 <> "m" And bezdom2 <> "c" And nieradixA <> "Kontakt" And Not (Left(horoskop, 7) = "kontakt" And Right(horoskop, 3) = "Tra") And nieradixA <> "Wektor chwili" And bezdom2 <> "h" Or s2(ikk) = xx2(1))) _
                    OrElse (ikk = 14 And horoskop <> "profeksol" And horoskop <> "antiscia" And bezdom2 <> "a" And bezdom2 <> "c" And bezdom2 <> "h" Or s2(ikk) = xx2(10)) Then GoTo metaplac

                ' Glyphs start at 146 * st; each stacking level moves them 27 * st inward.
                m5 = 146 * st
                n5 = 146 * st
                mx = m0 - fnx(m5, odl3e + s2(ikk))
                ny = n0 + fny(n5, odl3e + s2(ikk))

                'klikanie planet
                a(ikk) = 0
' Restart point of the collision scan: whenever a clash bumps a(ikk) one level, the scan starts
' again from the first earlier entry so the new level is checked against all of them.
MA2:
                ' Only earlier entries are compared, since later ones have no level yet; the lower
                ' bound matches the ikk loop's start.
                For iw As Short = 1 + CShort(horoskop = "horarna" Or Left(horoskop, 6) = "profek" Or horoskop = "antiscia") To ikk - 1
                    ' This filter repeats the hide rules and the glyph-skip rules for 13 and 14,
                    ' so an entry drawn without a glyph does not count as an obstacle.
                    If ikk >= 0 _
                        AndAlso Not (iw = 13 And (horoskop <> "profeksol" And horoskop <> "antiscia" And bezdom2 <> "m" And bezdom2 <> "c" And nieradixA <> "Kontakt" And nieradixA <> "Wektor chwili" And bezdom2 <> "h" Or s2(iw) = xx2(1))) _
                        AndAlso Not (iw = 14 And horoskop <> "profeksol" And horoskop <> "antiscia" And bezdom2 <> "a" And bezdom2 <> "c" And bezdom2 <> "h" Or s2(iw) = xx2(10)) _
                        AndAlso Not (iw = 6 And Not wysCer Or iw = 12 And Not wysEri Or iw = 16 And Not wysCzK Or iw = 17 And Not wysChi Or iw = 19 And Not wysVtx Or iw = 20 And Not wysPkt) _
                        AndAlso Not ((iw = 6 Or iw = 11 Or iw = 12 Or iw = 17) And nieradixA <> "Projekt" And nieradixA <> "Kontakt" And nieradixA <> "Wektor chwili" And (yy2 < -1 Or yy2 >= 2500)) _
                        AndAlso Not (nieradixA = "Projekt" And (iw > 14 Or ir2 = 1 And (iw > ip2 + CShort(iw = 12) And iw < 13) Or iw = 6 And ip2 < 12)) _
                        AndAlso Not ((iw = 6 Or iw = 11 Or iw = 12 Or iw = 17) And s2(iw) = 1000) _
                        AndAlso Not ((horoskop = "profeksol" Or horoskop = "antiscia") And (iw = 6 Or iw > 8 And iw < 13 Or iw = 16 Or iw = 17 Or iw > 18)) Then
                        ' The tolerance widens by one degree per level already reached: 9 at level
                        ' 0, 10 at level 1.
                        zak = 9 + a(ikk)
                        ' Two entries clash only on the same level and within zak degrees,
                        ' counting across 0: 2 and 358 differ by 356, which exceeds 360 - 9.
                        ' Example: 100 and 105 at level 0 clash, so a(ikk) becomes 1 and the scan
                        ' restarts. The loop ends because a level above every earlier level finds
                        ' no match.
                        If (a(ikk) = a(iw) And (Math.Abs(s2(ikk) - s2(iw)) < zak Or Math.Abs(s2(ikk) - s2(iw)) > 360 - zak)) Then a(ikk) = a(ikk) + 1 : GoTo MA2
                    End If
                Next iw

                ' The final glyph point uses the level found above.
                mx = m0 - fnx(m5 - 27 * st * a(ikk), odl3e + s2(ikk))
                ny = n0 + fny(n5 - 27 * st * a(ikk), odl3e + s2(ikk))
            Else
                ' typ 1 hide rules: both mundoskop modes hide 13, 14, 16, 19, 20 and also 17 when
                ' wysChi is False; the profek modes hide 6, 9 to 12, 16 and 17; the remaining
                ' rules mirror the typ > 1 ones but read yy1, ir1, ip1 and s1.
                If ((ikk = 13 Or ikk = 14 Or ikk > 18) And bezdom1 = "t") _
                    OrElse ((ikk = 13 Or ikk = 14 Or ikk = 16 Or ikk = 17 And Not wysChi Or ikk > 18) And Right(horoskop, 9) = "mundoskop") _
                    OrElse ((ikk = 6 Or ikk > 8 And ikk < 13 Or ikk > 15 And ikk < 18) And Left(horoskop, 6) = "profek") _
                    OrElse (ikk = 6 And Not wysCer Or ikk = 12 And Not wysEri Or ikk = 16 And Not wysCzK Or ikk = 17 And Not wysChi Or ikk = 19 And Not wysVtx Or ikk = 20 And Not wysPkt) _
                    OrElse ((ikk = 6 Or ikk = 11 Or ikk = 12 Or ikk = 17) And lw <> "%" And lw <> "k" And (yy1 < -1 Or yy1 >= 2500)) _
                    OrElse (lw = "%" And (ikk > 14 Or ir1 = 1 And (ikk > ip1 + CShort(ikk = 12) And ikk < 13 Or ikk = 6 And ip1 < 12))) _
                    OrElse ((ikk = 6 Or ikk = 11 Or ikk = 12 Or ikk = 17) And s1(ikk) = 1000) _
                    OrElse (horoskop = "profekcja" And (ikk = 6 Or ikk > 8 And ikk < 13 Or ikk = 16 Or ikk = 17 Or ikk > 18)) Then GoTo metaplac
                'zodiakalne i kardynalne
                mx = m0 - fnx(236.5 * st, stb + s1(ikk))
                ' The dot for each visible entry sits at 236.5 * st, rotated by stb.
                ny = n0 + fny(236.5 * st, stb + s1(ikk))
                ' In lw = "r" with aw = "e", entries 13 and 14 are dotted in fixed red and fuchsia
                ' instead of the barwa2 colour.
                If ikk = 13 And lw = "r" And aw = "e" Then
                    okrag(mx, ny, 1, Color.Red, graph)
                ElseIf ikk = 14 And lw = "r" And aw = "e" Then
                    okrag(mx, ny, 1, Color.Fuchsia, graph)
                Else
                    barwa2(ikk)
                    okrag(mx, ny, 1, barwa, graph)
                End If
                If Not aspdom And (ikk = 13 Or ikk = 14) Then
                    mx = m0 - fnx(236.5 * st, stb + s1(ikk) + 180)
                    ny = n0 + fny(236.5 * st, stb + s1(ikk) + 180)
                    okrag(mx, ny, 1, barwa, graph)
                End If
                barwa = atrament

                ' As for the inner ring, 13 and 14 often get a dot only; profekcja keeps their
                ' glyphs.
                If (ikk = 13 And bezdom1 <> "m" And bezdom1 <> "c" And lw <> "k" And bezdom1 <> "h" And horoskop <> "profekcja") _
                    OrElse (ikk = 14 And bezdom1 <> "a" And bezdom1 <> "c" And bezdom1 <> "h" And horoskop <> "profekcja") Then GoTo metaplac

                ' Horizontal and vertical starting sizes differ by one (215 and 216 times st);
                ' each level moves 30 * st inward.
                m5 = 215 * st
                n5 = 216 * st
                mx = m0 - fnx(m5, stb + s1(ikk))
                ny = n0 + fny(n5, stb + s1(ikk))

                'klikanie planet
                a(ikk) = 0
' Restart point of the typ 1 collision scan; it works like the inner-ring scan but with its own
' tolerance.
MA:
                For iw As Short = 1 + CShort(horoskop = "horarna" Or Left(horoskop, 6) = "profek") To ikk - 1
                    ' Filter of obstacles for typ 1, repeating the hide and glyph-skip rules so
                    ' hidden entries never push visible ones.
                    If ikk >= 0 _
                        AndAlso Not (iw = 13 And bezdom1 <> "m" And bezdom1 <> "c" And lw <> "k" And bezdom1 <> "h" And Left(horoskop, 6) <> "profek") _
                        AndAlso Not (iw = 14 And bezdom1 <> "a" And bezdom1 <> "c" And bezdom1 <> "h" And Left(horoskop, 6) <> "profek") _
                        AndAlso Not (iw = 6 And Not wysCer Or iw = 12 And Not wysEri Or iw = 16 And Not wysCzK Or iw = 17 And Not wysChi Or iw = 19 And Not wysVtx Or iw = 20 And Not wysPkt) _
                        AndAlso Not ((iw = 6 Or iw = 11 Or iw = 12 Or iw = 17) And lw <> "%" And lw <> "k" And (yy1 < -1 Or yy1 >= 2500)) _
                        AndAlso Not (lw = "%" And (iw > 14 Or ir1 = 1 And (iw > ip1 + CShort(iw = 12) And iw < 13 Or iw = 6 And ip1 < 12))) _
                        AndAlso Not ((iw = 6 Or iw = 11 Or iw = 12 Or iw = 17) And s1(iw) = 1000) _
                        AndAlso Not ((iw > 12 And iw < 17 Or iw > 18) And Right(horoskop, 9) = "mundoskop") _
                        AndAlso Not ((iw = 6 Or iw > 8 And iw < 13 Or iw > 15 And iw < 18) And horoskop = "profekcja") Then
                        ' A true comparison counts -1, so each subtracted CShort adds its
                        ' coefficient. zak is 8 at level 0 (7 for ikk > 14), then 12 at level 3,
                        ' 15 at 4, 20 at 5, 30 at 6 and 45 at 7, widening the search faster at
                        ' deep levels.
                        zak = 8 + a(ikk) + CShort(ikk > 14) - CShort(a(ikk) > 2) - 2 * CShort(a(ikk) > 3) - 4 * CShort(a(ikk) > 4) - 9 * CShort(a(ikk) > 5) - 14 * CShort(a(ikk) > 6)
                        ' A clash within zak degrees on the same level, including across 0, bumps
                        ' a(ikk) and restarts the scan.
                        If (a(ikk) = a(iw) And (Math.Abs(s1(ikk) - s1(iw)) < zak Or Math.Abs(s1(ikk) - s1(iw)) > 360 - zak)) Then a(ikk) = a(ikk) + 1 : GoTo MA
                    End If
                Next iw
                ' amax keeps the deepest level used and amaxDor copies it; o4 was computed from
                ' amax before this point.
                If a(ikk) > amax Then
                    amax = a(ikk)
                    amaxDor = amax
                End If
                mx = m0 - fnx(m5 - 30 * st * a(ikk), stb + s1(ikk))
                ny = n0 + fny(n5 - 30 * st * a(ikk), stb + s1(ikk))
            End If

            If Left(horoskop, 6) = "profek" Then
                ' The profek window starts 10 degrees before xx1(domprof) and spans 50 degrees,
                ' both ends wrapped into 0 to 360; gumuj is False for entries inside it.
                V1 = xx1(domprof) - 10
                V1 = V1 - 360 * Int(V1 / 360)
                V2 = V1 + 50
                V2 = V2 - 360 * Int(V2 / 360)
                If V1 < V2 Then
                    If s1(ikk) > V1 And s1(ikk) < V2 Or s2(ikk) > V1 And horoskop = "profeksol" And s2(ikk) < V2 And horoskop = "profeksol" Then gumuj = False Else gumuj = True
                Else
                    ' When the window crosses 0 (V1 > V2) membership needs Or. Example:
                    ' xx1(domprof) = 355 gives V1 = 345 and V2 = 35, so 350 and 20 both count as
                    ' inside.
                    If s1(ikk) > V1 Or s1(ikk) < V2 Or s2(ikk) > V1 And horoskop = "profeksol" And s2(ikk) < V2 And horoskop = "profeksol" Then gumuj = False Else gumuj = True
                End If
            Else
                gumuj = True
            End If

            ' mx, ny, a(ikk), gumuj and the colour state are all set before rysujPlanety and retry
            ' are called with ikk.
            rysujPlanety(ikk, graph)
            retry(ikk, graph)
metaplac:
        Next ikk

        ' kreski gets o1 and i as its pair, which is why i was set to 300 * st at the start
        ' whenever gwiazda(0) or arab(0) is true.
        If gwiazda(0) Or arab(0) Then
            barwa = atrament
            kaa1 = o1
            kaa2 = i
            kreski(graph)
            If gwiazda(0) Then
                ' Only flagged entries among 1 to 135 are drawn: a dot at 295.5 * st and a label
                ' anchored at 300 * st, both rotated by stb.
                For y = 1 To 135
                    If gwiazda(y) Then
                        If kolor = 0 Then barwa = Color.Black Else barwa = Color.Red
                        mx = m0 - fnx(295.5 * st, stb + gwiazZod(y))
                        ny = n0 + fny(295.5 * st, stb + gwiazZod(y))
                        okrag(mx, ny, 1, barwa, graph)

                        mx = m0 - fnx(300 * st, stb + gwiazZod(y))
                        ny = n0 + fny(300 * st, stb + gwiazZod(y))
                        hName("Arial")
                        hSize(7)
                        ' Colour chain: kolor 0 gives black; otherwise a screen with tlo 3 gives
                        ' white, kolZyw gives navy, else red.
                        If kolor = 0 Then barwa = Color.Black Else If Not drukuj And tlo = 3 Then barwa = Color.White Else If kolZyw Then barwa = Color.Navy Else barwa = Color.Red
                        Indeks = graph.MeasureString(gw0(y).ToString, f3).Width / 7
                        zet = CInt(Indeks)
                        ' Labels in the top band (row under 3) use tlo2 as an occupancy grid over
                        ' three adjacent columns, moving down from row + 2 until all three are
                        ' free, and print 1.25 rows further per step.
                        If CInt(ny / 5.5) < 3 Then
                            ik = 2
                            While tlo2(CInt(ny / 5.5) + ik, CInt(mx / 7) - 30) Or tlo2(CInt(ny / 5.5) + ik, CInt(mx / 7) - 29) Or tlo2(CInt(ny / 5.5) + ik, CInt(mx / 7) - 28)
                                ik = ik + 1
                            End While
                            ' The three cells are marked so the next label near the same column
                            ' moves further down.
                            tlo2(CInt(ny / 5.5) + ik, CInt(mx / 7) - 30) = True
                            tlo2(CInt(ny / 5.5) + ik, CInt(mx / 7) - 29) = True
                            tlo2(CInt(ny / 5.5) + ik, CInt(mx / 7) - 28) = True
                            hlocate(CInt(ny / 5.5) + 1.25 * ik - 0.5, mx / 7)
                            hprint(gw0(y), graph)
                        ElseIf CInt(ny / 5.5) > 80 Then
                            ik = 2
                            ' The bottom band (row above 80) reuses tlo2 with rows shifted by -70
                            ' and prints upward, 1.25 rows per step.
                            While tlo2(CInt(ny / 5.5) + ik - 70, CInt(mx / 7) - 30) Or tlo2(CInt(ny / 5.5) + ik - 70, CInt(mx / 7) - 29) Or tlo2(CInt(ny / 5.5) + ik - 70, CInt(mx / 7) - 28)
                                ik = ik + 1
                            End While
                            tlo2(CInt(ny / 5.5) + ik - 70, CInt(mx / 7) - 30) = True
                            tlo2(CInt(ny / 5.5) + ik - 70, CInt(mx / 7) - 29) = True
                            tlo2(CInt(ny / 5.5) + ik - 70, CInt(mx / 7) - 28) = True
                            hlocate(CInt(ny / 5.5) - 1.25 * ik + 0.5, mx / 7)
                            hlocate(CInt(ny / 5.5) - 1.25 * ik + 0.5, mx / 7)
                            hprint(gw0(y), graph)
                        ElseIf Not tlo1(CInt(ny / 5.5), 0 - 3 * (mx > 406)) Then
                            ' Side labels use tlo1 columns 0 to 2 when mx is not above 406 and 3
                            ' to 5 when it is, since the true test counts -1. Nine slots are tried
                            ' in order: same row, then adjacent rows, across three column offsets;
                            ' if all nine are taken the label is not printed.
                            hlocate(CInt(ny / 5.5), mx / 7 + 2.8 * (mx < 406) - 1.2 * (mx > 406))
                            hprint(gw0(y), graph)
                            ' Marking the slot used keeps a later label at the same row from
                            ' landing on it.
                            tlo1(CInt(ny / 5.5), 0 - 3 * (mx > 406)) = True
                        ElseIf Not tlo1(CInt(ny / 5.5), 1 - 3 * (mx > 406)) Then
                            ' Second column offset, 6.3 to the left or 4.7 to the right of the
                            ' anchor.
                            hlocate(CInt(ny / 5.5), mx / 7 + 6.3 * (mx < 406) - 4.7 * (mx > 406))
                            hprint(gw0(y), graph)
                            tlo1(CInt(ny / 5.5), 1 - 3 * (mx > 406)) = True
                        ElseIf Not tlo1(CInt(ny / 5.5) + 1, 0 - 3 * (mx > 406)) Then
                            hlocate(CInt(ny / 5.5) + 1, mx / 7 + 2.8 * (mx < 406) - 1.2 * (mx > 406))
                            hprint(gw0(y), graph)
                            tlo1(CInt(ny / 5.5) + 1, 0 - 3 * (mx > 406)) = True
                        ElseIf Not tlo1(CInt(ny / 5.5) - 1, 0 - 3 * (mx > 406)) Then
                            hlocate(CInt(ny / 5.5) - 1, mx / 7 + 2.8 * (mx < 406) - 1.2 * (mx > 406))
                            hprint(gw0(y), graph)
                            tlo1(CInt(ny / 5.5) - 1, 0 - 3 * (mx > 406)) = True
                        ElseIf Not tlo1(CInt(ny / 5.5) + 1, 1 - 3 * (mx > 406)) Then
                            hlocate(CInt(ny / 5.5) + 1, mx / 7 + 6.3 * (mx < 406) - 4.7 * (mx > 406))
                            hprint(gw0(y), graph)
                            tlo1(CInt(ny / 5.5) + 1, 1 - 3 * (mx > 406)) = True
                        ElseIf Not tlo1(CInt(ny / 5.5) - 1, 1 - 3 * (mx > 406)) Then
                            hlocate(CInt(ny / 5.5) - 1, mx / 7 + 6.3 * (mx < 406) - 4.7 * (mx > 406))
                            hprint(gw0(y), graph)
                            tlo1(CInt(ny / 5.5) - 1, 1 - 3 * (mx > 406)) = True
                        ElseIf Not tlo1(CInt(ny / 5.5), 2 - 3 * (mx > 406)) Then
                            ' Third column offset, 9.8 left or 8.2 right, tried only after both
                            ' nearer columns and their neighbouring rows are taken.
                            hlocate(CInt(ny / 5.5), mx / 7 + 9.8 * (mx < 406) - 8.2 * (mx > 406))
                            hprint(gw0(y), graph)
                            tlo1(CInt(ny / 5.5), 2 - 3 * (mx > 406)) = True
                        ElseIf Not tlo1(CInt(ny / 5.5) + 1, 2 - 3 * (mx > 406)) Then
                            hlocate(CInt(ny / 5.5) + 1, mx / 7 + 9.8 * (mx < 406) - 8.2 * (mx > 406))
                            hprint(gw0(y), graph)
                            tlo1(CInt(ny / 5.5) + 1, 2 - 3 * (mx > 406)) = True
                        ElseIf Not tlo1(CInt(ny / 5.5) - 1, 2 - 3 * (mx > 406)) Then
                            hlocate(CInt(ny / 5.5) - 1.5, mx / 7 + 9.8 * (mx < 406) - 8.2 * (mx > 406))
                            hprint(gw0(y), graph)
                            tlo1(CInt(ny / 5.5) - 1, 2 - 3 * (mx > 406)) = True
                        End If
                    End If
                Next y
            ElseIf arab(0) Then
                hName("Arial")
                If kolor = 0 Then barwa = Color.Black Else barwa = Color.Red
                hSize(7)
                ' Entries 1 to 460 flagged in arab are drawn with the index y as label; font, size
                ' and colour are set once before the loop.
                For y = 1 To 460
                    If arab(y) Then
                        ik = 0
                        ' zet is the distance from xA(1) back to the entry, wrapped into 0 to 360.
                        ' Example: xA(1) = 10 and arabZod = 100 give -90, wrapped to 270.
                        zet = xA(1) - arabZod(y) - 360 * Int((xA(1) - arabZod(y)) / 360)

                        mx = m0 - fnx(295.5 * st, stb + arabZod(y))
                        ny = n0 + fny(295.5 * st, stb + arabZod(y))
                        okrag(mx, ny, 1, barwa, graph)

                        ' The label anchor lies just outside the dot, at 300 * st against 295.5 *
                        ' st.
                        mx = m0 - fnx(300 * st, stb + arabZod(y))
                        ny = n0 + fny(300 * st, stb + arabZod(y))

                        ' The first matching band sets the label offset, so the order of tests
                        ' matters.
                        If zet <= 45 Or zet > 315 Then
                            hlocate(ny / 5.5, mx / 7 - 1.5)
                        ElseIf zet > 45 And zet < 60 Then
                            hlocate(ny / 5.5, mx / 7 - 1.5)
                        ElseIf zet >= 60 And zet <= 75 Then
                            hlocate(ny / 5.5 - 0.25, mx / 7 - 1.5)
                        ElseIf CInt(zet) = 90 Then
                            ' Placed ahead of the 75 to 90 bands, this test catches any zet that
                            ' rounds to 90 before they do.
                            hlocate(ny / 5.5 - 0.5, mx / 7 - 0.25)
                        ElseIf zet > 75 And zet <= 82.5 Then
                            hlocate(ny / 5.5 - 0.5, mx / 7 - 1)
                        ElseIf zet > 82.5 And zet < 90 Then
                            hlocate(ny / 5.5 - 0.5, mx / 7 - 0.75)
                        ElseIf zet > 90 And zet <= 97.5 Then
                            hlocate(ny / 5.5 - 0.5, mx / 7 + 0.5)
                        ElseIf zet > 97.5 And zet <= 105 Then
                            hlocate(ny / 5.5 - 0.5, mx / 7 + 0.5)
                        ElseIf zet > 105 And zet < 120 Then
                            hlocate(ny / 5.5 - 0.25, mx / 7 + 1)
                        ElseIf zet >= 120 And zet <= 135 Then
                            hlocate(ny / 5.5, mx / 7 + 1)
                        ElseIf zet > 135 And zet <= 225 Then
                            hlocate(ny / 5.5, mx / 7 + 1)
                        ElseIf zet > 225 And zet <= 240 Then
                            hlocate(ny / 5.5, mx / 7 + 1.5)
                        ElseIf zet > 240 And zet <= 255 Then
                            hlocate(ny / 5.5 + 0.5, mx / 7 + 1)
                        ElseIf CDbl(Int(zet)) = 270 Then
                            ' Tested before the 255 to 270 bands, so a zet from 270 up to 271
                            ' lands here.
                            hlocate(ny / 5.5 + 1, mx / 7 - 0.25)
                        ElseIf zet > 255 And zet <= 262.5 Then
                            hlocate(ny / 5.5 + 1, mx / 7 + 1)
                        ElseIf zet > 262.5 And zet <= 270 Then
                            hlocate(ny / 5.5 + 1, mx / 7 + 0.5)
                        ElseIf zet > 270 And zet <= 278.5 Then
                            hlocate(ny / 5.5 + 1, mx / 7 - 1)
                        ElseIf zet > 278.5 And zet <= 285 Then
                            hlocate(ny / 5.5 + 0.75, mx / 7 - 1.5)
                        ElseIf zet > 285 And zet <= 300 Then
                            hlocate(ny / 5.5 + 0.5, mx / 7 - 2)
                        ElseIf zet > 300 And zet <= 315 Then
                            hlocate(ny / 5.5, mx / 7 - 2)
                        End If

                        'miejsce po prawej
                        If zet >= 60 And zet <= 120 Then
                            ' Labels with zet from 60 to 120 use tlo2 row zet - 60 (0 to 60) and
                            ' columns 0 to 4; the search stops at column 4 even when it is taken.
                            ik = 0
                            ' miejsce po prawej
                            While tlo2(zet - 60, ik) = True And ik < 4
                                ik = ik + 1
                            End While
                            ' Each occupied column shifts the label 1.35 rows, upward on a
                            ' landscape screen and downward otherwise.
                            If ik > 0 Then
                                If orient And Not drukuj Then
                                    hlocate(wiersz - 1.35 * ik, kolumna)
                                Else
                                    hlocate(wiersz + 1.35 * ik, kolumna)
                                End If
                            End If

                        ElseIf zet >= 240 And zet <= 300 Then
                            'miejsce po lewej 
                            ik = 5
                            ' zet from 240 to 300 uses the same grid with columns 5 to 9 and the
                            ' opposite row direction.
                            While tlo2(zet - 240, ik) = True And ik < 9
                                ik = ik + 1
                            End While
                            If ik > 5 Then
                                If orient And Not drukuj Then
                                    hlocate(wiersz + 1.35 * (ik - 5), kolumna)
                                Else
                                    hlocate(wiersz - 1.35 * (ik - 5), kolumna)
                                End If
                            End If
                        ElseIf mx < m0 Then 'miejsce na górze dolne
                            ' Other labels use tlo1 at row wiersz: columns 0 to 7 when mx < m0 and
                            ' 8 to 15 when mx > m0, each taken column moving the label 2.25
                            ' columns.
                            ik = 0
                            While tlo1(wiersz, ik) = True And ik < 7
                                ik = ik + 1
                            End While

                            ' When the search ends on a taken column 7, the row above and then the
                            ' row below are tried at that column instead.
                            If ik > 0 And Not (ik = 7 And tlo1(wiersz, ik)) Then
                                If orient And Not drukuj Then
                                    ' A true And counts -1, so the threshold is 2 for zet strictly
                                    ' between 30 and 330 and 1 otherwise, and the CShort term
                                    ' lowers the column count by one in that range.
                                    If ik > 1 - ((zet > 30) And (zet < 330)) Then
                                        hlocate(wiersz, kolumna + 1.25 + 2.25 * (ik - 1 + CShort((zet > 30) And (zet < 330))))
                                    Else
                                        hlocate(wiersz, kolumna - 2.25 * ik)
                                    End If
                                Else
                                    hlocate(wiersz, kolumna - 2.25 * ik)
                                End If
                            ElseIf ik = 7 And tlo1(wiersz, ik) Then 'stawianie gwiazdy
                                If orient And Not drukuj Then
                                    If Not tlo1(wiersz - 1, ik) Then
                                        hlocate(wiersz - 1, kolumna + 1.25 + 2.25 * (ik - 1 + CShort((zet > 30) And (zet < 330))))
                                    ElseIf Not tlo1(wiersz + 1, ik) Then
                                        hlocate(wiersz + 1, kolumna + 1.25 + 2.25 * (ik - 1 + CShort((zet > 30) And (zet < 330))))
                                    End If
                                Else
                                    If Not tlo1(wiersz - 1, ik) Then
                                        hlocate(wiersz - 1, kolumna - 2.25 * ik)
                                    ElseIf Not tlo1(wiersz + 1, ik) Then
                                        hlocate(wiersz + 1, kolumna - 2.25 * ik)
                                    End If
                                End If
                            End If
                        ElseIf mx > m0 Then 'miejsce na górze
                            ik = 8
                            While tlo1(wiersz, ik) = True And ik < 15
                                ik = ik + 1
                            End While

                            ' On a landscape screen labels on this side move left, except for zet
                            ' in 105 to 135 or 225 to 255, which move right as in portrait or
                            ' printing.
                            If (CInt(ik) > 8) And Not (ik = 15 And tlo1(wiersz, ik)) Then
                                If orient And Not drukuj And Not ((zet > 105 And zet <= 135) Or (zet > 225 And zet <= 255)) Then
                                    hlocate(wiersz, kolumna - 1.25 - 2.25 * (ik - 8))
                                Else
                                    hlocate(wiersz, kolumna + 2.25 * (ik - 8))
                                End If
                            ElseIf ik = 15 And tlo1(wiersz, ik) Then
                                If orient And Not drukuj And Not ((zet > 105 And zet <= 135) Or (zet > 225 And zet <= 255)) Then
                                    If Not tlo1(wiersz - 1, ik) Then
                                        hlocate(wiersz - 1, kolumna - 1.25 - 2.25 * (ik - 8))
                                    ElseIf Not tlo1(wiersz + 1, ik) Then
                                        hlocate(wiersz + 1, kolumna - 1.25 - 2.25 * (ik - 8))
                                    End If
                                Else
                                    If Not tlo1(wiersz - 1, ik) Then
                                        hlocate(wiersz - 1, kolumna + 2.25 * (ik - 8))
                                    ElseIf Not tlo1(wiersz + 1, ik) Then
                                        hlocate(wiersz + 1, kolumna + 2.25 * (ik - 8))
                                    End If
                                End If
                            End If
                        End If

                        hlocate(wiersz, kolumna)
                        ' The same colour chain as for gwiazda labels, applied just before the
                        ' index y is printed.
                        If kolor = 0 Then barwa = Color.Black Else If Not drukuj And tlo = 3 Then barwa = Color.White Else If kolZyw Then barwa = Color.Navy Else barwa = Color.Red
                        hprint(y.ToString, graph)

                        'wypełnienie
                        'od góry
                        If zet >= 60 And zet <= 120 Then
                            ' Marks the row used and two rows on each side so neighbouring labels
                            ' move to another column. Example: zet = 90 marks rows 28 to 32; near
                            ' the edges (60, 61, 119, 120) the marks are clipped so the row stays
                            ' within 0 to 60.
                            tlo2(zet - 60, ik) = True
                            If CInt(zet) = 60 Then
                                tlo2(zet - 60, ik) = True
                                tlo2(CInt(zet - 60) + 1, ik) = True
                                tlo2(CInt(zet - 60) + 2, ik) = True
                            ElseIf CInt(zet) = 61 Then
                                tlo2(zet - 60, ik) = True
                                tlo2(CInt(zet - 60) + 1, ik) = True
                                tlo2(CInt(zet - 60) + 2, ik) = True
                                tlo2(CInt(zet - 60) - 1, ik) = True
                            ElseIf CInt(zet) = 120 Then
                                tlo2(zet - 60, ik) = True
                                tlo2(CInt(zet - 60) - 1, ik) = True
                                tlo2(CInt(zet - 60) - 2, ik) = True
                            ElseIf CInt(zet) = 119 Then
                                tlo2(zet - 60, ik) = True
                                tlo2(CInt(zet - 60) - 1, ik) = True
                                tlo2(CInt(zet - 60) + 1, ik) = True
                                tlo2(CInt(zet - 60) - 2, ik) = True
                            Else
                                For nr As Short = 1 To 2
                                    tlo2(CInt(zet - 60) + nr, ik) = True
                                    tlo2(CInt(zet - 60) - nr, ik) = True
                                Next nr
                            End If

                            'od dołu
                        ElseIf zet >= 240 And zet <= 300 Then
                            ' The 240 to 300 band marks rows the same way, counted from zet - 240.
                            tlo2(zet - 240, ik) = True
                            If CInt(zet) = 240 Then
                                tlo2(zet - 240, ik) = True
                                tlo2(CInt(zet - 240) + 1, ik) = True
                                tlo2(CInt(zet - 240) + 2, ik) = True
                            ElseIf CInt(zet) = 241 Then
                                tlo2(zet - 240, ik) = True
                                tlo2(CInt(zet - 240) + 1, ik) = True
                                tlo2(CInt(zet - 240) + 2, ik) = True
                                tlo2(CInt(zet - 240) - 1, ik) = True
                            ElseIf CInt(zet) = 300 Then
                                tlo2(zet - 240, ik) = True
                                tlo2(CInt(zet - 240) - 1, ik) = True
                                tlo2(CInt(zet - 240) - 2, ik) = True
                            ElseIf CInt(zet) = 299 Then
                                tlo2(zet - 240, ik) = True
                                tlo2(CInt(zet - 240) - 1, ik) = True
                                tlo2(CInt(zet - 240) + 1, ik) = True
                                tlo2(CInt(zet - 240) - 2, ik) = True
                            Else
                                For nr As Short = 1 To 2
                                    tlo2(CInt(zet - 240) + nr, ik) = True
                                    tlo2(CInt(zet - 240) - nr, ik) = True
                                Next nr
                            End If
                        Else
                            ' Outside the two bands only the single tlo1 cell is marked.
                            tlo1(wiersz, ik) = True
                        End If
                    End If
                Next y
            End If
        End If

        barwa = atrament

        ' typ 2 and 3 run the body once with nrkol = 1; typ 4 runs it twice, nrkol 1 then 2; typ 1
        ' leaves nrkol at 0 and only calls kredka.
        Do
            If typ > 1 Then
                nrkol = nrkol + 1

                If nrkol = 1 Then
                    ' qa(1) still holds the typ > 1 boundary value (xx1(1) - xx2(1)) wrapped plus
                    ' 90. Example: xx2(1) = 100 and xx1(1) = 130 give qa(1) = 120 and odl3e = -10,
                    ' so an entry at 130 is drawn at 120, on set 1's first boundary.
                    odl3e = qa(1) - xx1(1) 'przesun. do deklinacji
                    sk = s1(2) - s1(1) 'kąt między  planetami
                Else
                    ' The third ring uses odl4e kept from the typ 4 boundary loop, so xx3 entries
                    ' line up with their own boundaries.
                    odl3e = odl4e - xx3(1)
                    sk = s3(2) - s3(1)
                End If

                sk = sk - 360 * Int(sk / 360)

                ' Bounds: 0 starts profeksol and antiscia; planetoidy ends at 6; lw q or g ends at
                ' 38, which is why a is sized 0 to 38.
                For ikk = 1 + CShort(horoskop = "profeksol" Or horoskop = "antiscia") To 20 + 14 * CShort(Left(horoskop, 10) = "planetoidy") - 18 * CShort(lw = "q" Or lw = "g")

                    'łukowe miary czyli arkusy lub ampltudy
                    If lw = "q" Then   ' ciąg arcusów
                        kredka(16)
                        ' In the q sequence the dot sits at 206 * st at angle parab(ikk), and
                        ' glyphs start at 277 * st, moving 24 * st per level.
                        mx = m0 - fnx(206 * st, odl3e + parab(ikk))
                        ny = n0 + fny(206 * st, odl3e + parab(ikk))
                        okrag(mx, ny, 1, barwa, graph)
                        m5 = 277 * st
                        n5 = 277 * st
                        a(ikk) = 0
AA1:
                        For iw As Byte = 1 To ikk - 1
                            ' zak and jw are Integer, so the half-degree steps are rounded on
                            ' assignment with banker's rounding: level 1 gives 5.5 rounded to 6,
                            ' level 3 gives 6.5 rounded to 6.
                            zak = 5 + 0.5 * (a(ikk))
                            jw = 360 - zak
                            If (a(ikk) = a(iw) And (Math.Abs(parab(ikk) - parab(iw)) < zak Or Math.Abs(parab(ikk) - parab(iw)) > jw)) Then
                                a(ikk) = a(ikk) + 1
                                GoTo AA1
                            End If
                        Next iw

                        ' The +4 shifts q-sequence glyphs a few pixels sideways after stacking.
                        mx = m0 - fnx(m5 - 24 * st * a(ikk), odl3e + parab(ikk)) + 4
                        ny = n0 + fny(n5 - 24 * st * a(ikk), odl3e + parab(ikk))
                    ElseIf lw = "g" Then  ' ciąg łukowy amplitud
                        ' The g sequence works like q but reads pa, starts glyphs at 274 * st and
                        ' steps 21 * st per level with a 5.5-based tolerance.
                        kredka(16)
                        mx = m0 - fnx(206 * st, odl3e + pa(ikk))
                        ny = n0 + fny(206 * st, odl3e + pa(ikk))
                        okrag(mx, ny, 1, barwa, graph)
                        m5 = 274 * st
                        n5 = 274 * st
                        a(ikk) = 0
BA1:

                        For iw As Byte = 1 To ikk - 1
                            zak = 5.5 + 0.5 * (a(ikk))
                            jw = 360 - zak
                            If (a(ikk) = a(iw) And (Math.Abs(pa(ikk) - pa(iw)) < zak Or Math.Abs(pa(ikk) - pa(iw)) > jw)) Then
                                a(ikk) = a(ikk) + 1
                                GoTo BA1
                            End If
                        Next iw
                        mx = m0 - fnx(m5 - 21 * st * a(ikk), odl3e + pa(ikk))
                        ny = n0 + fny(n5 - 21 * st * a(ikk), odl3e + pa(ikk))
                    ElseIf nrkol = 2 Then
                        ' Third-ring hide rules read bezdom3, nieradix3, yy3, ir3, ip3 and s3.
                        If ((ikk = 13 Or ikk = 14 Or ikk > 18) And bezdom3 = "t") _
                            OrElse (ikk = 6 And Not wysCer Or ikk = 12 And Not wysEri Or ikk = 16 And Not wysCzK Or ikk = 17 And Not wysChi Or ikk = 19 And Not wysVtx Or ikk = 20 And Not wysPkt) _
                            OrElse ((ikk = 6 Or ikk = 11 Or ikk = 12 Or ikk = 17) And nieradix3 <> "Projekt" And nieradix3 <> "Kontakt" And nieradix3 <> "Wektor chwili" And (yy3 < -1 Or yy3 >= 2500)) _
                            OrElse (nieradix3 = "Projekt" And (ikk > 14 Or ir3 = 1 And (ikk > ip3 + CShort(ikk = 12) And ikk < 13 Or ikk = 6 And ip3 < 12))) _
                            OrElse ((ikk = 6 Or ikk = 11 Or ikk = 12 Or ikk = 17) And s3(ikk) = 1000) Then GoTo nowapetla
                        'zodiakalne i kardynalne
                        barwa2(ikk)
                        ' o0 is set only for typ 4, the only case that reaches nrkol = 2.
                        mx = m0 - fnx(o0, odl3e + s3(ikk))
                        ny = n0 + fny(o0, odl3e + s3(ikk))
                        barwa2(ikk)
                        okrag(mx, ny, 1, barwa, graph)
                        If Not aspdom And (ikk = 13 Or ikk = 14) Then
                            mx = m0 - fnx(o0, odl3e + s3(ikk) + 180)
                            ny = n0 + fny(o0, odl3e + s3(ikk) + 180)
                            okrag(mx, ny, 1, barwa, graph)
                        End If
                        barwa = atrament

                        ' As in the other rings, 13 and 14 usually get a dot only.
                        If (ikk = 13 And (bezdom3 <> "m" And bezdom3 <> "c" And nieradix3 <> "Kontakt" And nieradix3 <> "Wektor chwili" Or s3(ikk) = xx3(1))) _
                            OrElse (ikk = 14 And bezdom3 <> "a" And bezdom3 <> "c" Or s3(ikk) = xx3(10)) Then GoTo nowapetla

                        ' Third-ring glyphs start at 359 * st and move 27 * st per level.
                        m5 = 359 * st
                        n5 = 359 * st
                        mx = m0 - fnx(m5, odl3e + s3(ikk))
                        ny = n0 + fny(n5, odl3e + s3(ikk))

                        'klikanie planet
                        a(ikk) = 0
MA3:
                        For iw As Byte = 1 To ikk - 1
                            If Not (iw = 13 And bezdom3 <> "m" And bezdom3 <> "c" And nieradix3 <> "Kontakt" And nieradix3 <> "Wektor chwili" Or s3(iw) = xx3(1)) _
                                AndAlso Not (iw = 14 And bezdom3 <> "a" And bezdom3 <> "c" Or s3(iw) = xx3(10)) _
                                AndAlso Not (iw = 6 And Not wysCer Or iw = 12 And Not wysEri Or iw = 16 And Not wysCzK Or iw = 17 And Not wysChi Or iw = 19 And Not wysVtx Or iw = 20 And Not wysPkt) _
                                AndAlso Not ((iw = 6 Or iw = 11 Or iw = 12 Or iw = 17) And nieradix3 <> "Projekt" And nieradix3 <> "Kontakt" And nieradix3 <> "Wektor chwili" And (yy3 < -1 Or yy3 >= 2500)) _
                                AndAlso Not (lw = "%" And (iw > 14 Or ir3 = 1 And (iw > ip3 + CShort(iw = 12) And iw < 13 Or iw = 6 And ip3 < 12))) _
                                AndAlso Not ((iw = 6 Or iw = 11 Or iw = 12 Or iw = 17) And s3(iw) = 1000) Then
                                ' Tolerance 4 plus a quarter degree per level, half a degree less
                                ' past ikk 12; assigning to the Integer zak rounds it, so level 0
                                ' past 12 gives 3.5 rounded to 4.
                                zak = 4 + 0.25 * a(ikk) + 0.5 * CShort(ikk > 12)
                                If (a(ikk) = a(iw) And (Math.Abs(s3(ikk) - s3(iw)) < zak Or Math.Abs(s3(ikk) - s3(iw)) > 360 - zak)) Then a(ikk) = a(ikk) + 1 : GoTo MA3
                            End If
                        Next iw
                        mx = m0 - fnx(m5 - 27 * st * a(ikk), odl3e + s3(ikk))
                        ny = n0 + fny(n5 - 27 * st * a(ikk), odl3e + s3(ikk))

                    Else
                        ' AndAlso lets planetoidy skip every hide rule; for typ 2 entries not
                        ' chosen by WybranaPlaneta(tpd, ikk) are hidden, outside profeksol and
                        ' antiscia.
                        If Left(horoskop, 10) <> "planetoidy" AndAlso (((ikk = 13 Or ikk = 14 Or ikk > 18) And bezdom1 = "t") _
                            OrElse (typ = 2 And Not WybranaPlaneta(tpd, ikk) And horoskop <> "profeksol" And horoskop <> "antiscia") _
                            OrElse (ikk = 6 And Not wysCer Or ikk = 12 And Not wysEri Or ikk = 16 And Not wysCzK Or ikk = 17 And Not wysChi Or ikk = 19 And Not wysVtx Or ikk = 20 And Not wysPkt) _
                            OrElse ((ikk = 6 Or ikk = 11 Or ikk = 12 Or ikk = 17) And (typ = 2 Or typ > 2 And nieradixB <> "Projekt" And nieradixB <> "Kontakt" And nieradixB <> "Wektor chwili") And (yy1 < -1 Or yy1 >= 2500)) _
                            OrElse (typ > 2 And nieradixB = "Projekt" And (ikk > 14 Or ir1 = 1 And (ikk > ip1 + CShort(ikk = 12) And ikk < 13 Or ikk = 6 And ip1 < 12))) _
                            OrElse ((ikk = 6 Or ikk = 11 Or ikk = 12 Or ikk = 17) And s1(ikk) = 1000) _
                            OrElse (ikk = 16 And horoskop = "tmundoskop") _
                            OrElse ((horoskop = "profeksol" Or horoskop = "antiscia") And (ikk = 6 Or ikk > 8 And ikk < 13 Or ikk = 16 Or ikk = 17 Or ikk = 19))) Then GoTo nowapetla
                        ' planetoidy colours every dot with barwa2(17).
                        If Left(horoskop, 10) = "planetoidy" Then barwa2(17) Else barwa2(ikk)
                        mx = m0 - fnx(o2, odl3e + s1(ikk))
                        ny = n0 + fny(o2, odl3e + s1(ikk))

                        okrag(mx, ny, 1, barwa, graph)
                        If Not aspdom And (ikk = 13 Or ikk = 14) Then
                            mx = m0 - fnx(o2, odl3e + s1(ikk) + 180)
                            ny = n0 + fny(o2, odl3e + s1(ikk) + 180)
                            okrag(mx, ny, 1, barwa, graph)
                        End If
                        barwa = atrament

                        ' 13 and 14 get no glyph outside profeksol and antiscia unless bezdom1
                        ' allows it, or when equal to xx1(1) or xx1(10).
                        If (ikk = 13 And (horoskop <> "profeksol" And horoskop <> "antiscia" And bezdom1 <> "m" And bezdom1 <> "c" And nieradixB <> "Kontakt" And nieradixB <> "Wektor chwili" Or s1(ikk) = xx1(1))) _
                            OrElse (ikk = 14 And (horoskop <> "profeksol" And horoskop <> "antiscia" And bezdom1 <> "a" And bezdom1 <> "c" Or s1(ikk) = xx1(10))) Then GoTo nowapetla

                        ' Set-1 glyphs start at 274 * st, between o2 and o1, and move 28 * st per
                        ' level.
                        m5 = 274 * st
                        n5 = 274 * st

                        'klikanie planet
                        a(ikk) = 0
MA1:
                        ' A true test counts -1, so the start becomes 2 for planetoidy with
                        ' wysCer, and an ikk of 0 raises the upper bound from -1 to 0, which keeps
                        ' the Byte loop variable in range and runs no pass.
                        For iw As Byte = 1 - CShort(Left(horoskop, 10) = "planetoidy" And wysCer) To ikk - 1 - CShort(ikk = 0)
                            If Not (iw = 13 And (horoskop <> "profeksol" And bezdom1 <> "m" And bezdom1 <> "c" And nieradixB <> "Kontakt" And nieradixB <> "Wektor chwili" Or s1(iw) = xx1(1))) _
                                AndAlso Not (iw = 14 And horoskop <> "profeksol" And bezdom1 <> "a" And bezdom1 <> "c" And bezdom1 <> "h" Or s1(iw) = xx1(10)) _
                                AndAlso Not (typ = 2 And Not WybranaPlaneta(tpd, iw)) _
                                AndAlso Not (iw = 6 And Not wysCer Or iw = 12 And Not wysEri Or iw = 16 And Not wysCzK Or iw = 17 And Not wysChi Or iw = 19 And Not wysVtx Or iw = 20 And Not wysPkt) _
                                AndAlso Not ((iw = 6 Or iw = 11 Or iw = 12 Or iw = 17) And (typ = 2 Or typ > 2 And nieradixB <> "Projekt" And nieradixB <> "Kontakt" And nieradixB <> "Wektor chwili") And (yy1 < -1 Or yy1 >= 2500)) _
                                AndAlso Not (lw = "%" And (iw > 14 Or ir1 = 1 And (iw > ip1 + CShort(iw = 12) And iw < 13 Or iw = 6 And ip1 < 12))) _
                                AndAlso Not ((iw = 6 Or iw = 11 Or iw = 12 Or iw = 17) And s1(iw) = 1000) _
                                AndAlso Not (horoskop = "profeksol" And (iw = 6 Or iw > 8 And iw < 13 Or iw = 16 Or iw = 17 Or iw = 19)) Then
                                ' Half a degree more tolerance per level, rounded on assignment to
                                ' the Integer zak.
                                zak = 5 + 0.5 * a(ikk)
                                If (a(ikk) = a(iw) And (Math.Abs(s1(ikk) - s1(iw)) < zak Or Math.Abs(s1(ikk) - s1(iw)) > 360 - zak)) Then a(ikk) = a(ikk) + 1 : GoTo MA1
                            End If
                        Next iw

                        mx = m0 - fnx(m5 - 28 * st * a(ikk), odl3e + s1(ikk))
                        ny = n0 + fny(n5 - 28 * st * a(ikk), odl3e + s1(ikk))
                    End If

                    ' planetoidy places glyphs with locate1 instead of the stacked point and
                    ' prints fixed characters of Astrolog2 for ikk 1 to 6.
                    If Left(horoskop, 10) = "planetoidy" Then  'nowe rozwiązanie umieszczania planet
                        hName("Astrolog2")
                        fontStyl = FontStyle.Bold
                        ' Entries 1 and 6 use size 13 and the others 15.
                        hSize(15 + 2 * CShort(ikk = 1 Or ikk = 6))
                        locate1(ikk)
                        ' Glyphs 1 and 6 are printed only when their wys flag is off or the mode
                        ' is planetoidyTran.
                        If ikk = 1 AndAlso (Not wysCer OrElse horoskop = "planetoidyTran") Then
                            hprint("&", graph)
                        ElseIf ikk = 2 Then
                            hprint("R", graph)
                        ElseIf ikk = 3 Then
                            hprint("S", graph)
                        ElseIf ikk = 4 Then
                            hprint("T", graph)
                        ElseIf ikk = 5 Then
                            hprint("1", graph)
                        ElseIf ikk = 6 AndAlso (Not wysEri OrElse horoskop = "planetoidyTran") Then
                            hprint(",", graph)
                        End If
                        fontStyl = FontStyle.Regular
                        kredka(16)
                        retry(ikk, graph)
                    ElseIf lw = "q" Then
                        hSize(14)
                        hlocate(ny / 5.5 - 0.5, mx / 7 - 0.8)
                        hName("Astrolog2")
                        ' q sequence: the glyph is character ikk of spa.
                        hprint(Mid(spa, ikk, 1), graph)
                    ElseIf lw = "g" Then
                        hSize(7.5)
                        hName("Astrolog1")
                        hlocate(ny / 5.5 - 1, mx / 7 + 0.6)
                        ' gw2 holds 4-character records per entry: the first character is printed
                        ' as a glyph, switched to Arial size 8 when it is M, and the next three
                        ' are printed one row below in Arial. Example: ikk = 2 reads character 5
                        ' and characters 6 to 8.
                        If Mid(gw2, 4 * ikk - 3, 1) = "M" Then
                            hSize(8)
                            hName("Arial")
                        End If
                        hprint(Mid(gw2, 4 * ikk - 3, 1), graph)
                        hSize(8)
                        hName("Arial")
                        hlocate(ny / 5.5 + 1, mx / 7 - 0.3)
                        hprint(Mid(gw2, 4 * ikk - 2, 3), graph)
                    ElseIf typ > 1 Then
                        ' In profeksol only the s1 value is tested against the same 50-degree
                        ' window as in the typ 1 pass.
                        If horoskop = "profeksol" Then
                            V1 = xx1(domprof) - 10
                            V1 = V1 - 360 * Int(V1 / 360)
                            V2 = V1 + 50
                            V2 = V2 - 360 * Int(V2 / 360)
                            If V1 < V2 Then
                                If s1(ikk) > V1 And s1(ikk) < V2 Then gumuj = False Else gumuj = True
                            Else
                                If s1(ikk) > V1 Or s1(ikk) < V2 Then gumuj = False Else gumuj = True
                            End If
                        Else
                            gumuj = True
                        End If
                        rysujPlanety(ikk, graph)
                        retry(ikk, graph)
                    End If
                    ' Deeper stacking from any ring also raises amax and amaxDor.
                    If a(ikk) > amax Then
                        amax = a(ikk)
                        amaxDor = amax
                    End If
nowapetla:
                Next ikk

                ' House numbers of set 1 for typ > 2; a true test counts -1, so numbers 8 to 10
                ' move half a row down and 5 to 10 half a column right.
                If nieradixB = "Węzły księżycowe" And typ > 2 Then
                    For nr As Byte = 1 To 12
                        qa(nr) = xx1(nr) - xx1(nr + 1 + 12 * (nr = 12))
                        qa(nr) = qa(nr) - 360 * Int(qa(nr) / 360)
                        odl3e = 90 - xx1(1)
                        mx = m0 - fnx(o2 + 10, odl3e + xx1(nr) - qa(nr) / 2)
                        ny = n0 + fny(o2 + 10, odl3e + xx1(nr) - qa(nr) / 2)
                        hlocate(CDbl(ny / 5.5) - 0.5 * CShort(nr > 7 And nr < 11), CDbl(mx / 7) - 0.5 * CShort(nr > 4 And nr < 11))
                        hName("Arial")
                        hSize(7.5)
                        hprint(Trim(Str(nr)), graph)
                    Next nr
                End If

            End If
            kredka(16)
        Loop While typ = 4 And nrkol = 1

        'ponowne narysowanie okregów, ponieważ niektóre planety przykrywają okręgi
        okrag(m0, n0, o1, atrament, graph)
        okrag(m0, n0, o2, atrament, graph)
        okrag(m0, n0, o3, atrament, graph)
        okrag(m0, n0, o4, atrament, graph)
        ' Partner modes add two small circles and labels A and B, placed differently for a
        ' landscape screen; niepogrubiaj is True only while those two circles are drawn.
        If Left(horoskop, 7) = "partner" Then
            hName("Arial")
            hSize(10)
            niepogrubiaj = True
            okrag(m0 + 190, n0 + 210, 40, atrament, graph)
            okrag(m0 + 190, n0 + 210, 20, atrament, graph)
            niepogrubiaj = False
            If orient And Not drukuj Then
                hlocate(82.5, 78.5)
                hprint("A", graph)
                hlocate(82.5, 74.3)
                hprint("B", graph)
            Else
                hlocate(79.2, 85.3)
                hprint("A", graph)
                hlocate(79.2, 81.1)
                hprint("B", graph)
            End If
            hSize(7.5)
        End If
        ' And binds tighter than Or, so profeksol alone enables these numbers regardless of linasp
        ' and typ.
        If linasp = 0 And typ = 1 And lw <> "w" And bezdom <> "t" And bezdom <> "h" _
        Or horoskop = "profeksol" Then 'czy nie ma linni aspektow
            For nrDomu As Short = 1 To 12
                ' Prints the opposite house number: 1 shows 7, 7 shows 1, and 6 gives 0, which
                ' becomes 12 because the true test subtracts -12.
                j = (nrDomu + 6) Mod 12
                j = j - 12 * (nrDomu = 6)
                'interesujące zastosowanie symetrii  
                qa(nrDomu) = xx1(nrDomu) - xx1(nrDomu + 1 + 12 * (nrDomu = 12))
                ' The same wrapped difference as the other house-number loops, with the label
                ' halfway into the sector.
                qa(nrDomu) = qa(nrDomu) - 360 * Int(qa(nrDomu) / 360)
                stb = 90 - xx1(1)

                ' Numbers sit at o4 + 7 with a 3-pixel shift right.
                mx = m0 - fnx(o4 + 7, stb + xx1(nrDomu) - qa(nrDomu) / 2) + 3
                ny = n0 + fny(o4 + 7, stb + xx1(nrDomu) - qa(nrDomu) / 2)

                ' Two-digit numbers (above 9) start half a column further left.
                hlocate(ny / 5.5, mx / 7 + 0.5 * CShort(j > 9))
                hSize(7.5)
                hName("Arial")
                hprint(j.ToString, graph)

            Next nrDomu
        End If

        ' lw = "r" closes the chart with a circle at i, and the profek modes with one at o4 + 14.
        If lw = "r" Then
            okrag(m0, n0, i, atrament, graph)
        ElseIf Left(horoskop, 6) = "profek" Then
            okrag(m0, n0, o4 + 14, atrament, graph)
        End If

        ' typ 4 leaves here, so f3 must be disposed first because Exit Sub skips the Dispose at
        ' the end; typ 4 therefore gets no aspect lines and tabAsp is not cleared.
        If typ = 4 Then
            okrag(m0, n0, o0, atrament, graph)
            f3.Dispose()
            Exit Sub
        ElseIf ter And (typ = 1 And horoskop <> "mundoskop" And Not ved And odkryj <> "ciagly" And Not gwiazda(0) And Not arab(0) And Not (odkryj = "2zegary" And (Not orient Or drukuj)) _
            Or (horoskop = "antiscia" Or horoskop = "profeksol" Or typ = 2 And horoskop <> "tmundoskop" And lw <> "g" And lw <> "q" _
            Or typ = 3) And Not ved) Then
            hSize(8)
            hName("Arial")
            ' A true test counts -1: a landscape screen moves the title 8 columns left, and
            ' terEgip moves it 2 columns right for the longer title.
            hlocate(0, 79.2 + 8 * CShort(orient And Not drukuj) - 2 * CShort(terEgip))
            If terEgip Then hprint("Termy egipskie", graph) Else hprint("Termy ptolemejskie", graph)
            hName("Astrolog1")
            hlocate(2.5, 84 + 8 * CShort(orient And Not drukuj))
            ' Five glyphs from pla (characters 3, 4, 5, 7 and 8) are listed two rows apart, each
            ' paired with a coloured rectangle below.
            hprint(Mid(pla, 3, 1), graph)
            hlocate(4.5, 84 + 8 * CShort(orient And Not drukuj))
            hprint(Mid(pla, 4, 1), graph)
            hlocate(6.5, 84 + 8 * CShort(orient And Not drukuj))
            hprint(Mid(pla, 5, 1), graph)
            hlocate(8.5, 84 + 8 * CShort(orient And Not drukuj))
            hprint(Mid(pla, 7, 1), graph)
            hlocate(10.5, 84 + 8 * CShort(orient And Not drukuj))
            hprint(Mid(pla, 8, 1), graph)
            barwa = System.Drawing.Color.DarkOrange
            ' Rectangles span x 596 to 630, shifted 56 left on a landscape screen, and step 11
            ' pixels down, matching two rows at the 5.5 row scale used for hlocate throughout.
            hprostokatpelny(596 + 56 * CShort(orient And Not drukuj), 11, 630 + 56 * CShort(orient And Not drukuj), 16, graph)
            barwa = System.Drawing.Color.LimeGreen
            hprostokatpelny(596 + 56 * CShort(orient And Not drukuj), 22, 630 + 56 * CShort(orient And Not drukuj), 27, graph)
            barwa = System.Drawing.Color.Red
            hprostokatpelny(596 + 56 * CShort(orient And Not drukuj), 33, 630 + 56 * CShort(orient And Not drukuj), 38, graph)
            barwa = System.Drawing.Color.MediumBlue
            hprostokatpelny(596 + 56 * CShort(orient And Not drukuj), 44, 630 + 56 * CShort(orient And Not drukuj), 49, graph)
            barwa = System.Drawing.Color.DarkViolet
            hprostokatpelny(596 + 56 * CShort(orient And Not drukuj), 55, 630 + 56 * CShort(orient And Not drukuj), 60, graph)
            barwa = atrament
        End If
        hName("Arial")

        ' tabAsp is cleared over 1 to 20 before every aspect pass; below only tmundoskop and
        ' antiscia write into it.
        For wr As Short = 1 To 20
            'dla horfem
            For kl As Short = 1 To 20
                tabAsp(wr, kl) = 0
            Next kl
        Next wr

        ' The aspect stage runs only when linasp is positive; typ > 1 first adds a circle at o4 -
        ' 6, or o4 - 12 in antiscia.
        If linasp > 0 Then
            If typ > 1 Then
                okrag(m0, n0, o4 - 6 + 6 * CShort(horoskop = "antiscia"), atrament, graph)
            End If

            ' pl1 starts at 0 for horarna and antiscia; the end is 20, or 6 for planetoidy, 38 for
            ' q or g, and 18 for antiscia.
            For pl1 As Short = 1 + CShort(horoskop = "horarna" Or horoskop = "antiscia") To 20 + 14 * CShort(Left(horoskop, 10) = "planetoidy") - 18 * CShort(lw = "q" Or lw = "g") + 2 * CShort(horoskop = "antiscia")
                ' The hide rules are applied only outside q, g and planetoidy; horefemer with bw
                ' optimum also hides entries not marked in pewuEfem.
                If (lw <> "q" And lw <> "g" And Left(horoskop, 10) <> "planetoidy") AndAlso (((pl1 = 13 Or pl1 = 14 Or pl1 > 18) And bezdom1 = "t") _
                    OrElse ((pl1 > 12 And pl1 < 17 Or pl1 > 18) And (horoskop = "mundoskop" Or horoskop = "tmundoskop")) _
                    OrElse (typ = 2 And Not WybranaPlaneta(tpd, pl1)) _
                    OrElse (pl1 = 6 And Not wysCer Or pl1 = 12 And Not wysEri Or pl1 = 16 And Not wysCzK Or pl1 = 17 And Not wysChi Or pl1 = 19 And Not wysVtx Or pl1 = 20 And Not wysPkt) _
                    OrElse ((pl1 = 6 Or pl1 = 11 Or pl1 = 12 Or pl1 = 17) And (typ = 2 Or typ > 2 And nieradixB <> "Projekt" And nieradixB <> "Kontakt" And nieradixB <> "Wektor chwili") And (yy1 < -1 Or yy1 >= 2500)) _
                    OrElse ((lw = "%" Or typ > 2 And nieradixB = "Projekt") And (pl1 > 14 Or ir1 = 1 And (pl1 > ip1 + CShort(pl1 = 12) And pl1 < 13 Or pl1 = 6 And ip1 < 12))) _
                    OrElse ((pl1 = 6 Or pl1 > 8 And pl1 < 13 Or pl1 = 16 Or pl1 = 17 Or pl1 = 19) And horoskop = "antiscia") _
                    OrElse ((pl1 = 6 Or pl1 = 11 Or pl1 = 12 Or pl1 = 17) And s1(pl1) = 1000) _
                    OrElse (horoskop = "horefemer" And bw = "optimum" And Not pewuEfem(pl1))) Then GoTo noAspect
                ' The first point uses stb for typ 1 and the last odl3e for typ > 1, keeping it on
                ' the same rotation as its glyph.
                If typ = 1 Then st2 = stb Else st2 = odl3e
                'konstelacje naniesienie miejsc stop planet
                If lw = "q" Then 'ciag arcusów w konstelacji
                    mi = m0 - fnx(o4, st2 + parab(pl1))
                    ni = n0 + fny(o4, st2 + parab(pl1))

                ElseIf lw = "g" Then 'ciag amplitud z konst. bez poziomow
                    mi = m0 - fnx(o4, st2 + pa(pl1))
                    ni = n0 + fny(o4, st2 + pa(pl1))
                Else
                    ' Each pl1 point lies on o4 at its own value, parab or pa in the q and g
                    ' sequences.
                    mi = m0 - fnx(o4, st2 + s1(pl1))
                    ni = n0 + fny(o4, st2 + s1(pl1))
                End If
                If kolor = 0 Then
                    barwa = System.Drawing.Color.Black
                Else

                    If Left(horoskop, 10) = "planetoidy" Then
                        ' In planetoidy with colours, entries 1 and 6 are skipped entirely when
                        ' wysCer or wysEri is set.
                        If (pl1 = 1 And wysCer) OrElse (pl1 = 6 AndAlso wysEri) Then
                            GoTo noAspect
                        Else
                            barwa2(17)
                        End If
                    ElseIf lw = "q" Or lw = "g" Then
                        kredka(16)
                    Else
                        barwa2(pl1)
                    End If
                End If
                ' Antiscia draws no dot here; its dots appear only for pairs that match below.
                If horoskop <> "antiscia" Then okrag(mi, ni, 1, barwa, graph)

                barwa = atrament

                ' A true test counts -1. For typ 1 the end is pl1 - 1, so each pair is checked
                ' once against earlier entries; for typ > 1 it is 20, pairing every pl1 with every
                ' entry of the second set. Antiscia lowers the end by 2.
                For pl2 As Short = (1 + CShort(horoskop = "horarna" Or horoskop = "antiscia")) To (1 - pl1) * (typ = 1) - 20 * CShort(typ > 1) + 2 * CShort(horoskop = "antiscia")
                    ' The pl2 filter applies the set-1 year rule for typ 1 and the set-2 rule with
                    ' nieradixA for typ > 1.
                    If Not ((pl2 = 13 Or pl2 = 14 Or pl2 > 18) And bezdom1 = "t") _
                        AndAlso Not (pl2 = 6 And Not wysCer Or pl2 = 12 And Not wysEri Or pl2 = 16 And Not wysCzK Or pl2 = 17 And Not wysChi Or pl2 = 19 And Not wysVtx Or pl2 = 20 And Not wysPkt) _
                        AndAlso Not ((pl2 = 6 Or pl2 = 11 Or pl2 = 12 Or pl2 = 17) And (typ = 1 And lw <> "%" And lw <> "k" And (yy1 < -1 Or yy1 >= 2500) Or typ > 1 And nieradixA <> "Projekt" And nieradixA <> "Kontakt" And nieradixA <> "Wektor chwili" And (yy2 < -1 Or yy2 >= 2500))) _
                        AndAlso Not (lw = "%" And (pl2 > 14 Or ir1 = 1 And (pl2 > ip1 + CShort(pl2 = 12) And pl2 < 13 Or pl2 = 6 And ip1 < 12))) _
                        AndAlso Not (typ > 1 And nieradixA = "Projekt" And (pl2 > 14 Or ir2 = 1 And (pl2 > ip2 + CShort(pl2 = 12) And pl2 < 13 Or pl2 = 6 And ip2 < 12))) Then
                        ' In antiscia, excluded pl1 entries leave the pl2 loop at once.
                        If (pl1 = 6 Or pl1 > 8 And pl1 < 13 Or pl1 = 16 Or pl1 = 17 Or pl1 = 19) And horoskop = "antiscia" Then Exit For
                        If Not ((pl2 = 6 Or pl2 = 11 Or pl2 = 12 Or pl2 = 17) And s1(pl2) = 1000) AndAlso Not (horoskop = "horefemer" And bw = "optimum" And (typ = 1 And Not pewuEfem(pl2) Or typ = 2 And Not pewuRad(pl2))) Then
                            'naniesienie stop planet drugiej tarczy
                            mj = m0 - fnx(o4 + 6 * CShort(typ > 1) + 6 * CShort(horoskop = "antiscia"), st2 - s1(pl2) * CShort(typ = 1) - s2(pl2) * CShort(typ > 1))
                            ' A true test counts -1, so typ > 1 uses o4 - 6 (o4 - 12 in antiscia)
                            ' and the angle becomes st2 + s1(pl2) for typ 1 or st2 + s2(pl2) for
                            ' typ > 1.
                            nj = n0 + fny(o4 + 6 * CShort(typ > 1) + 6 * CShort(horoskop = "antiscia"), st2 - s1(pl2) * CShort(typ = 1) - s2(pl2) * CShort(typ > 1))
                            ' Only typ > 1 marks the second point, since for typ 1 it was already
                            ' dotted as a pl1 entry.
                            If typ > 1 And horoskop <> "antiscia" Then
                                barwa2(pl2)
                                okrag(mj, nj, 1, barwa, graph)
                            End If

                            If lw = "q" Then
                                t(pl1, pl2) = Math.Abs(parab(pl1) - s2(pl2))
                            ElseIf lw = "g" Then
                                t(pl1, pl2) = Math.Abs(pa(pl1) - s2(pl2))
                            Else
                                ' With the -1 of a true test this is |s1(pl1) - s1(pl2)| for typ 1
                                ' and |s1(pl1) - s2(pl2)| for typ > 1.
                                t(pl1, pl2) = Math.Abs(s1(pl1) + s1(pl2) * CShort(typ = 1) + s2(pl2) * CShort(typ > 1))
                            End If
                            ' Folding above 180 gives the shorter arc: 350 and 10 differ by 340,
                            ' stored as 20.
                            If t(pl1, pl2) > 180 Then t(pl1, pl2) = 360 - t(pl1, pl2)

                            ' Lines are width 2 in horefemer with bw optimum and width 1
                            ' otherwise.
                            grubosc = 1 - CShort(horoskop = "horefemer" And bw = "optimum")
                            'antyscje linie poziome
                            If horoskop = "antiscia" Then
                                ' Antiscia links pairs within 4 degrees of 0 with a width-2 line
                                ' in colour 14 * kolor and stores 1 in tabAsp.
                                If Math.Abs(t(pl1, pl2)) <= 4 Then
                                    barwa2(pl1)
                                    okrag(mi, ni, 1, barwa, graph)
                                    okrag(mi, ni, 2, barwa, graph)
                                    barwa2(pl2)
                                    okrag(mj, nj, 1, barwa, graph)
                                    okrag(mj, nj, 2, barwa, graph)
                                    kredka(14 * kolor)
                                    grubosc = 2
                                    hline(mi, ni, mj, nj, graph)
                                    grubosc = 1
                                    tabAsp(pl1, pl2) = 1
                                ElseIf Math.Abs(t(pl1, pl2) - 180) <= 4 Then
                                    barwa2(pl1)
                                    okrag(mi, ni, 1, barwa, graph)
                                    okrag(mi, ni, 2, barwa, graph)
                                    barwa2(pl2)
                                    okrag(mj, nj, 1, barwa, graph)
                                    okrag(mj, nj, 2, barwa, graph)
                                    barwa = Color.Red
                                    grubosc = 2
                                    hline(mi, ni, mj, nj, graph)
                                    grubosc = 1
                                    tabAsp(pl1, pl2) = 7
                                End If
                            Else 'pozostale aspekty
                                ' Each angle follows one pattern: set k, call kolkozak(pl1, pl2),
                                ' then compare against the ikzak it leaves; the comparison is
                                ' strict, so a difference equal to ikzak draws nothing.
                                kredka(10 * kolor)
                                k = 3 'tercje
                                kolkozak(pl1, pl2)
                                If Math.Abs(t(pl1, pl2) - 60) < ikzak Then
                                    hline(mi, ni, mj, nj, graph)
                                    ' Only tmundoskop records the aspect code and the exact
                                    ' deviation in tabAsp and ay, and only for 0, 60, 90, 120 and
                                    ' 180 degrees.
                                    If horoskop = "tmundoskop" Then
                                        tabAsp(pl1, pl2) = k
                                        ay(pl1, pl2) = Math.Abs(t(pl1, pl2) - 60)
                                    End If
                                End If
                                k = 5 'kwintyle
                                kolkozak(pl1, pl2)
                                If Math.Abs(t(pl1, pl2) - 120) < ikzak Then
                                    hline(mi, ni, mj, nj, graph)
                                    If horoskop = "tmundoskop" Then
                                        tabAsp(pl1, pl2) = k
                                        ay(pl1, pl2) = Math.Abs(t(pl1, pl2) - 120)
                                    End If
                                End If
                                k = 2 'semisekstyl
                                kolkozak(pl1, pl2)
                                If Math.Abs(t(pl1, pl2) - 30) < ikzak Then hline(mi, ni, mj, nj, graph)
                                ' 0-degree pairs are drawn only for typ > 1 or horefemer with bw
                                ' optimum, since typ 1 pairs differences within one set.
                                If typ > 1 Or (horoskop = "horefemer" And bw = "optimum") Then 'semikwadraty
                                    kredka(14 * kolor)
                                    k = 1
                                    kolkozak(pl1, pl2)
                                    If Math.Abs(t(pl1, pl2)) < ikzak Then
                                        hline(mi, ni, mj, nj, graph)
                                        If horoskop = "tmundoskop" Then
                                            tabAsp(pl1, pl2) = k
                                            ay(pl1, pl2) = Math.Abs(t(pl1, pl2))
                                        End If
                                    End If
                                End If
                                kredka(12 * kolor)
                                k = 4 'kwadraty
                                kolkozak(pl1, pl2)
                                If Math.Abs(t(pl1, pl2) - 90) < ikzak Then
                                    ' 90, 180 and 150 degrees are drawn with hlinprzer in colour
                                    ' 12 * kolor, unlike the hline calls for 30, 60 and 120.
                                    hlinprzer(mi, ni, mj, nj, graph)
                                    If horoskop = "tmundoskop" Then
                                        tabAsp(pl1, pl2) = k
                                        ay(pl1, pl2) = Math.Abs(t(pl1, pl2) - 90)
                                    End If
                                End If
                                k = 13 'semioktyle
                                kolkozak(pl1, pl2)
                                ' 45 and 135 degrees need asma or horefemer with bw optimum and
                                ' are drawn with hlindot.
                                If Math.Abs(t(pl1, pl2) - 45) < ikzak AndAlso (asma Or (horoskop = "horefemer" AndAlso bw = "optimum")) Then
                                    hlindot(mi, ni, mj, nj, graph)
                                End If

                                k = 7 'opozycje
                                kolkozak(pl1, pl2)
                                If Math.Abs(t(pl1, pl2) - 180) < ikzak Then
                                    hlinprzer(mi, ni, mj, nj, graph)
                                    If horoskop = "tmundoskop" Then
                                        tabAsp(pl1, pl2) = k
                                        ay(pl1, pl2) = Math.Abs(t(pl1, pl2) - 180)
                                    End If
                                End If
                                k = 6 'kwinkunksy
                                kolkozak(pl1, pl2)
                                If Math.Abs(t(pl1, pl2) - 150) < ikzak Then hlinprzer(mi, ni, mj, nj, graph)
                                k = 15 'półtorakwadraty
                                kolkozak(pl1, pl2)
                                If Math.Abs(t(pl1, pl2) - 135) < ikzak AndAlso (asma Or (horoskop = "horefemer" AndAlso bw = "optimum")) Then hlindot(mi, ni, mj, nj, graph)
                                'nowe aspekty mniej dokładne
                                If horoskop = "horefemer" AndAlso bw = "optimum" Then
                                    ' horefemer with bw optimum adds 36, 72, 108, 144, 40, 20, 80,
                                    ' 100 degrees and 360 / 7, each setting its own kredka before
                                    ' drawing.
                                    k = 8 '36 stopni
                                    kolkozak(pl1, pl2)
                                    If Math.Abs(t(pl1, pl2) - 36) < ikzak Then kredka(10 * kolor) : hline(mi, ni, mj, nj, graph)
                                    k = 9 '72 stopnie
                                    kolkozak(pl1, pl2)
                                    If Math.Abs(t(pl1, pl2) - 72) < ikzak Then kredka(10 * kolor) : hline(mi, ni, mj, nj, graph)
                                    k = 10 '108 stopni
                                    kolkozak(pl1, pl2)
                                    If Math.Abs(t(pl1, pl2) - 108) < ikzak Then kredka(10 * kolor) : hline(mi, ni, mj, nj, graph)
                                    k = 11 '144 stopnie
                                    kolkozak(pl1, pl2)
                                    If Math.Abs(t(pl1, pl2) - 144) < ikzak Then kredka(10 * kolor) : hline(mi, ni, mj, nj, graph)
                                    k = 12 ' 51,43 st.
                                    kolkozak(pl1, pl2)
                                    ' 51.428571... is 360 divided by 7, drawn like the 90-degree
                                    ' lines.
                                    If Math.Abs(t(pl1, pl2) - 51.428571428571428) < ikzak Then kredka(12 * kolor) : hlinprzer(mi, ni, mj, nj, graph)
                                    k = 14 ' 40 stopni
                                    kolkozak(pl1, pl2)
                                    If Math.Abs(t(pl1, pl2) - 40) < ikzak Then kredka(10 * kolor) : hline(mi, ni, mj, nj, graph)
                                    k = 16 '20 stopni
                                    kolkozak(pl1, pl2)
                                    If Math.Abs(t(pl1, pl2) - 20) < ikzak Then kredka(10 * kolor) : hline(mi, ni, mj, nj, graph)
                                    k = 17 '80 stopni
                                    kolkozak(pl1, pl2)
                                    If Math.Abs(t(pl1, pl2) - 80) < ikzak Then kredka(10 * kolor) : hline(mi, ni, mj, nj, graph)
                                    k = 18 '100 stopni
                                    kolkozak(pl1, pl2)
                                    If Math.Abs(t(pl1, pl2) - 100) < ikzak Then kredka(10 * kolor) : hline(mi, ni, mj, nj, graph)
                                End If
                            End If
                        End If
                    End If
                Next pl2
' Jump target that skips a hidden or excluded pl1 without drawing its point or pairs.
noAspect:
            Next pl1
        End If

        ' Colour and line width go back to their defaults before f3 is released.
        kredka(16)
        grubosc = 1
        f3.Dispose()
    End Sub
End Module
