' Computes, formats and converts ecliptic positions for the chart tables, passing everything
' through module-level variables. The position pass fills s and w, where 1000 marks a body with no
' position. A second-day pass lets the retrograde routines compare the two days. Other routines
' precess and nutate an equatorial position into pa, format a stored position text, and pick the
' yearly profection ruler. Progressed and directed charts shift the natal arrays. A second chart
' can be moved between the tropical and sidereal zodiacs.
Option Strict Off
Option Explicit On
Partial Module Proced

    ''' <summary>
    ''' Computes the enabled bodies (pewu) at jd into s. With "pozy" or a positive elekrok, the
    ''' current s is the reference and a single pass runs. Otherwise a first pass at jd - 1 fills w,
    ''' jd is restored, and a second pass fills s and calls the retrograde routines.
    ''' </summary>
    Public Sub pozycjeTab(parametr As String)
        If parametr = "pozy" Or elekrok > 0 Then
            n = 1
            For nr As Byte = 1 To 18
                ' Values of 1000 and above are the no-position mark, so only real positions become
                ' the reference.
                If pewu(nr) And s(nr) < 1000 Then
                    w(nr) = s(nr)
                End If
            Next
        Else
            n = 0
            jd = jd - 1
        End If

        Do
            If ved Then ayanamsa()
            ' Days and Julian centuries from JD 2451545; e.g. jd 2488070 gives v 36525 and tn 1.
            v = jd - 2451545
            tn = v / 36525
            ipoz = 1
            slonce()
            If pewu(2) Then
                ipoz = 2
                ksiezyc()
            End If
            For nr As Byte = 3 To 5
                If pewu(nr) Then WczytWspPlanet(nr)
            Next
            ' Graphic house charts stop early, after the inner planets for bw "2" or after body 11
            ' for bw "1". Exit Do also skips any second pass.
            If horoskop = "domyGraficzne" And bw = "2" Then Exit Do

            For nr As Byte = 7 To 10
                If pewu(nr) Then WczytWspPlanet(nr)
            Next
            ' Body 11 comes from obliczPlanetoidy only inside this Julian day range; otherwise it
            ' gets the 1000 mark.
            If pewu(11) And jd >= 1720692.5 And jd < 2634167.5 Then
                obliczPlanetoidy()
                s(11) = pa(7)
            Else
                s(11) = 1000
            End If
            If horoskop = "domyGraficzne" And bw = "1" Then Exit Do

            If pewu(6) Or pewu(12) Or pewu(17) Or pewu(25) Or pewu(26) Or pewu(27) Then
                If helio And (pewu(6) Or pewu(12) Or pewu(17)) Then
                    s(6) = 1000
                    s(12) = 1000
                    s(17) = 1000
                ElseIf jd >= 1720692.5 And jd <= 2634167.5 Then
                    obliczPlanetoidy()
                    If wysCer And pewu(6) Then
                        s(6) = pa(1)
                    Else
                        s(6) = 1000
                    End If
                    If wysEri And pewu(12) Then
                        s(12) = pa(6)
                    Else
                        s(12) = 1000
                    End If
                    If wysChi And pewu(17) Then
                        s(17) = pa(5)
                    Else
                        s(17) = 1000
                    End If
                    ' Bodies 25 to 27 are filled only for the transit-period chart; otherwise they
                    ' keep their earlier values.
                    If horoskop = "tranzOkres" Then
                        s(25) = pa(2)
                        s(26) = pa(3)
                        s(27) = pa(4)
                    End If
                Else
                    s(6) = 1000
                    s(12) = 1000
                    s(17) = 1000
                    s(25) = 1000
                    s(26) = 1000
                    s(27) = 1000
                End If
            Else
                s(6) = 1000
                s(12) = 1000
                s(17) = 1000
            End If

            If pewu(15) Or pewu(18) Then
                wezel()
                s(15) = omd
                ' Opposite node, normalized: omd 250 gives 430 - 360 = 70. The idiom x -
                ' 360*Int(x/360) also handles negatives because Int rounds down, so -10 becomes
                ' 350.
                s(18) = omd + 180 - 360 * Int((omd + 180) / 360)
            Else
                s(15) = 1000
                s(18) = 1000
            End If

            If pewu(16) Then
                czarnyKsiezyc()
                s(16) = ck
            Else
                s(16) = 1000
            End If

            If ved Then
                ' CShort(True) is -1, so the bound is 27 for a transit-period chart with wysTra
                ' and 18 otherwise. The test below skips 19 to 24, leaving only 25 to 27 added.
                For nr As Byte = 1 To 18 - 9 * CShort(horoskop = "tranzOkres" And wysTra)
                    If pewu(nr) And s(nr) < 1000 And (nr < 19 Or nr > 24) Then
                        s(nr) = s(nr) - aya
                        s(nr) = s(nr) - 360 * Int(s(nr) / 360)
                    End If
                Next
            End If

            For nr As Byte = 1 To 18
                If pewu(nr) Then
                    ' The first pass stores into w. The second calls retrograd for bodies 3 to 12,
                    ' for 15 and 18 only when iDruk(15) is 1, and for 17 only with a real
                    ' position; And binds tighter than Or.
                    If n = 0 Then
                        w(nr) = s(nr)
                    ElseIf nr > 2 And nr < 13 Or (nr = 15 Or nr = 18) And iDruk(15) = 1 Or nr = 17 And s(nr) < 1000 Then
                        retrograd(nr)
                    End If
                End If
            Next

            ' The transit asteroids in pa(2..4) get the same two passes, with wpa as reference and
            ' kapa copied into ka(25..27).
            If jd >= 1720692.5 And jd < 2634167.5 And horoskop = "tranzOkres" And wysTra Then
                For nr As Byte = 2 To 4
                    If pa(nr) > 0 And pa(nr) < 1000 Then
                        If n = 0 Then
                            wpa(nr) = pa(nr)
                        Else
                            retrogradPlanetoid(nr)
                            If nr = 2 Then
                                ka(25) = kapa(nr)
                            ElseIf nr = 3 Then
                                ka(26) = kapa(nr)
                            ElseIf nr = 4 Then
                                ka(27) = kapa(nr)
                            End If
                        End If
                    End If
                Next
            End If

            ' The loop ends after the single or the second pass; after the first pass jd returns
            ' to its original day.
            If n <> 0 Then Exit Do
            n = 1
            jd = jd + 1
        Loop
    End Sub


    ''' <summary>
    ''' Rewrites wyraz as degrees and minutes within a sign and puts the sign glyph from zzod into
    ''' znaczek. wyraz holds three digits of whole degrees, then two digits of hundredths, and a
    ''' kept seventh character. Blank text or LastRecord 0 leaves wyraz as is and gives a blank
    ''' glyph.
    ''' </summary>
    Public Sub pozytabelkowe()
        Dim w As Integer
        Dim mi As Integer
        Dim dl As Integer
        If wyraz = Space(6) Or wyraz = Space(7) Or LastRecord = 0 Then
            znaczek = " "
            Exit Sub
        End If

        dl = Len(wyraz)
        ' Short text is right-aligned to six characters so the Mid below still reads the last two
        ' digits.
        If dl < 6 Then wyraz = Space(6 - dl) & wyraz
        w = CInt(Left(wyraz, 3))
        ' For "123 45", w is 123, k is sign 5, and w becomes 3 within the sign.
        k = Int(w / 30) + 1

        w = w - 30 * Int(w / 30)
        If dl = 6 Then
            mi = CInt(Right(wyraz, 2))
        Else
            mi = CInt(Mid(wyraz, 5, 2))
        End If
        ' Hundredths become minutes, rounded on assignment to Integer: 45 gives 27, and 99 gives
        ' 59.4, stored as 59.
        mi = 0.6 * mi
        ' A full 60 minutes carries into the degree and 30 degrees into the next sign; k 12 wraps
        ' to 1 because CShort(True) is -1.
        If mi = 60 Then
            mi = 0
            w = w + 1
            If w = 30 Then
                w = 0
                k = k + 1 + 12 * CShort(k = 12)
            End If
        End If
        Dim ab As String
        If dl = 7 Then
            ab = Right(wyraz, 1)
        Else
            ab = " "
        End If
        ' ng is read as two-character entries indexed from 0, so "123 45" takes entries 3 and 27.
        wyraz = Mid(ng, 2 * w + 1, 2) & "°" & Mid(ng, 2 * mi + 1, 2) & "' " & ab
        znaczek = " " & Mid(zzod, k, 1)

    End Sub


    ''' <summary>
    ''' Precesses pde0/pdk0 by the precMeeus angles, adds nutation and stores the ecliptic longitude
    ''' in pa(i). q converts degrees to radians, and eps is used in radians.
    ''' </summary>
    Public Sub precel(i As Short)
        ' The arctangent covers only 180 degrees, so the next line adds pi when the denominator is
        ' negative.
        pde = Math.Atan(Math.Cos(pdk0 * q) * Math.Sin((pde0 + tau1) * q) / (Math.Cos(pdk0 * q) * Math.Cos((pde0 + tau1) * q) * Math.Cos(tau3 * q) - Math.Sin(pdk0 * q) * Math.Sin(tau3 * q)))
        pde = pde - pi * CShort(Math.Cos(pdk0 * q) * Math.Cos((pde0 + tau1) * q) * Math.Cos(tau3 * q) - Math.Sin(pdk0 * q) * Math.Sin(tau3 * q) < 0)
        pde = pde / q + tau2
        pde = pde - 360 * Int(pde / 360)
        pdk = Math.Cos(pdk0 * q) * Math.Cos((pde0 + tau1) * q) * Math.Sin(tau3 * q) + Math.Sin(pdk0 * q) * Math.Cos(tau3 * q)
        ' Arcsine written as Atan(x / Sqrt(1 - x²)).
        pdk = Math.Atan(pdk / Math.Sqrt(1 - pdk * pdk)) / q

        ' For aw "0", the precession change alone is kept in dpde3 and dpdk3, before nutation.
        If aw = "0" Then
            dpde3 = pde - pde0
            dpde3 = dpde3 - 360 * Int(dpde3 / 360)
            dpdk3 = pdk - pdk0
        End If

        nutacja()
        epsylon()

        ' dksi and dee are in arcseconds and are projected onto right ascension and declination,
        ' hence the division by 3600.
        dpde1 = (Math.Cos(eps) + Math.Sin(eps) * Math.Sin(pde * q) * Math.Tan(pdk * q)) * dksi - Math.Cos(pde * q) * Math.Tan(pdk * q) * dee
        dpde1 = dpde1 / 3600
        dpdk1 = Math.Sin(eps) * Math.Cos(pde * q) * dksi + Math.Sin(pde * q) * dee
        dpdk1 = dpdk1 / 3600
        pde = pde + dpde1
        pdk = pdk + dpdk1
        pde = pde - 360 * Int(pde / 360)

        ' Uses tan λ = tan α cos ε + tan δ sin ε / cos α, adding 180 when cos α < 0. At multiples
        ' of 90 degrees the tangent is undefined, so α is used directly.
        If pde = 90 * Int(pde / 90) Then
            pa(i) = pde
        Else
            pa(i) = Math.Tan(pde * q) * Math.Cos(eps) + Math.Tan(pdk * q) * Math.Sin(eps) / Math.Cos(pde * q)
            pa(i) = Math.Atan(pa(i)) / q - 180 * CShort(Math.Cos(pde * q) < 0)
        End If
        If ved Then pa(i) = pa(i) - aya
        pa(i) = pa(i) - 360 * Int(pa(i) / 360)
    End Sub


    ''' <summary>
    ''' Precession angles as cubics in tau with arcsecond coefficients, converted to degrees; all
    ''' three are 0 at tau 0.
    ''' </summary>
    Public Sub precMeeus()
        tau1 = 2306.2181 * tau + 0.30188 * Math.Pow(tau, 2) + 0.017998 * Math.Pow(tau, 3)
        tau2 = 2306.2181 * tau + 1.09468 * Math.Pow(tau, 2) + 0.018203 * Math.Pow(tau, 3)
        tau3 = 2004.3109 * tau - 0.42665 * Math.Pow(tau, 2) - 0.041833 * Math.Pow(tau, 3)
        tau1 = tau1 / 3600
        tau2 = tau2 / 3600
        tau3 = tau3 / 3600
    End Sub


    ''' <summary>
    ''' The sign of xA(1) advances one sign per year from yyA to ysol. plaProf and planetaProf
    ''' receive that sign's ruler, and domprof the matching house.
    ''' </summary>
    Public Sub profekcja()

        prof = Int(xA(1) / 30) + 1
        zet = ysol - yyA
        ' A Mod result of 0 maps to 12; e.g. 35 years give 36 Mod 12 = 0, so house 12.
        domprof = ((ysol - yyA + 1) Mod 12)
        domprof = domprof - 12 * CShort(domprof = 0)
        ' Ascendant at 100° is sign 4; after 10 years 14 Mod 12 = 2, giving Venus and plaProf 4.
        prof = CShort(prof + zet) Mod 12
        prof = prof - 12 * CShort(prof = 0)
        If prof = 1 Or prof = 8 Then
            plaProf = 5
            planetaProf = "Mars"
        ElseIf prof = 2 Or prof = 7 Then
            plaProf = 4
            planetaProf = "Wenus"
        ElseIf prof = 3 Or prof = 6 Then
            plaProf = 3
            planetaProf = "Merkury"
        ElseIf prof = 4 Then
            plaProf = 2
            planetaProf = "Księżyc"
        ElseIf prof = 5 Then
            plaProf = 1
            planetaProf = "Słońce"
        ElseIf prof = 9 Or prof = 12 Then
            plaProf = 7
            planetaProf = "Jowisz"
        ElseIf prof = 10 Or prof = 11 Then
            plaProf = 8
            planetaProf = "Saturn"
        End If

    End Sub


    ''' <summary>
    ''' Saves the entered date in the *pro variables, converts it to jd, and scales the time elapsed
    ''' since jcpro by aw. Any aw other than "1", "2" or "3" sets tabele to 1 and returns.
    ''' </summary>
    Public Sub progresje()

        ypro = y
        mpro = m
        dpro = d
        gpro = g
        fpro = f
        If liczSekundy Then
            skdpro = skd
        Else
            skdpro = 0
        End If
        scpro = sc
        If aw <> "2" Then sc = "0"
        datajul()
        jepro = jd
        gdwa()
        If aw = "3" Then
            ' One day per sidereal month (aw "3") or per tropical year (aw "2"); zet counts those
            ' periods.
            jp = jcpro + (jd - jcpro) / 27.32166
            zet = (jd - jcpro) / 27.32166
        ElseIf aw = "2" Then
            jp = jcpro + (jd - jcpro) / 365.24219893
            zet = (jd - jcpro) / 365.24219893
        ElseIf aw <> "1" Then
            tabele = 1
            Exit Sub
        End If

        ' Converts jp into y, m, d, g, f and skd, except in the arc-only cases.
        If Not (lw = "j" And aw = "1" Or Right(horoskop, 12) = "harmondyrpry") Then
            ssl = jp - Int(jp)
            jpro = Int(jp + 0.5)
            Dim poprawka As Integer
            If jpro >= 2299160.5 Then
                poprawka = Int(3 * Int((jpro + 68569) / 36524.25) / 4) - 38
            Else
                poprawka = 0
            End If
            x1 = 4 * (jpro + poprawka + 1401) + 3
            y1 = 5 * Int((x1 - 1461 * Int(x1 / 1461)) / 4) + 2
            d = Int((y1 - 153 * Int(y1 / 153)) / 5) + 1
            m = Int(y1 / 153) + 2
            m = m - 12 * Int(m / 12) + 1
            y = Int(x1 / 1461) - 4716 + Int((14 - m) / 12)
            ' Julian days start at noon, so a fraction under 0.5 adds 12 hours and otherwise
            ' subtracts 12: ssl 0.75 gives 6 h, and 0.25 gives 18 h.
            g0 = 24 * (ssl + 0.5 + CShort(ssl >= 0.5))
            g = Int(g0)
            If liczSekundy Then
                f = Int(60 * (g0 - g))
                skd = 3600 * (g0 - g) - 60 * f
            Else
                f = 60 * (g0 - g)
                skd = 0
            End If
            badf()
            badg()
            badd()
            datybiez()
            If lw = "o" And (aw = "2" Or aw = "3") Then kome1 = "Przeliczony czas progresji: " & databiez & " UT"
            ' The progressed moment is in universal time, for the Sun of the solar arc below and for
            ' the chart the callers compute from it.
            sc = "0"
        End If

        If lw = "j" Or Right(horoskop, 12) = "harmondyrpry" Or Right(horoskop, 12) = "harmondyrsol" Then
            If aw = "1" Then
                ' For aw "1", the arc is iws degrees per tropical year; iws 1 over 3652.422 days
                ' gives 10°.
                jp = iws * (jd - jcpro) / 365.2422
            ElseIf aw = "2" Then
                datajul()
                gdwa()
                uni()
                ipoz = 1
                slonce()
                If ved Then
                    ayanamsa()
                    s(1) = s(1) - aya
                    s(1) = s(1) - 360 * Int(s(1) / 360)
                End If
                If lw = "j" And Right(horoskop, 12) <> "harmondyrsol" And Right(horoskop, 12) <> "harmondyrpry" Then
                    ' Progressed Sun minus natal Sun, normalized: s(1) 20 and sA(1) 350 give 30.
                    jp = s(1) - sA(1) - 360 * Int((s(1) - sA(1)) / 360)
                ElseIf lw = "h" Or Right(horoskop, 12) = "harmondyrsol" Or Right(horoskop, 12) = "harmondyrpry" Then
                    jp = s(1) - sAhar(1) - 360 * Int((s(1) - sAhar(1)) / 360)
                    If Right(horoskop, 12) = "harmondyrsol" Then
                        y = ypro
                        m = mpro
                        d = dpro
                        g = gpro
                        f = fpro
                        If liczSekundy Then
                            skd = skdpro
                        Else
                            skd = 0
                        End If
                    End If
                End If
            End If

            Dim planeta As Integer
            For planeta = 1 To 18
                ' Bodies 6, 11, 12 and 17 get 1000 when yyA is outside -1..2499, as do 6, 12, 16
                ' and 17 with their display flags off. The rest shift by jp from sA, or from sAhar
                ' in harmonic cases.
                If ((planeta = 6 Or planeta = 11 Or planeta = 12 Or planeta = 17) And (yyA < -1 Or yyA >= 2500) Or (planeta = 6 And Not wysCer) Or (planeta = 12 And Not wysEri) Or (planeta = 16 And Not wysCzK) Or (planeta = 17 And Not wysChi)) = False Then
                    If lw = "j" And Right(horoskop, 12) <> "harmondyrsol" And Right(horoskop, 12) <> "harmondyrpry" Then
                        s(planeta) = sA(planeta) + jp - 360 * Int((sA(planeta) + jp) / 360)
                    ElseIf lw = "h" Or Right(horoskop, 12) = "harmondyrsol" Or Right(horoskop, 12) = "harmondyrpry" Then
                        s(planeta) = sAhar(planeta) + jp - 360 * Int((sAhar(planeta) + jp) / 360)
                    End If
                Else
                    s(planeta) = 1000
                End If
                ka(planeta) = 0
            Next
            If bezdomA <> "t" Then
                Dim dom As Integer
                For dom = 1 To 12
                    If lw = "j" And Right(horoskop, 12) <> "harmondyrsol" And Right(horoskop, 12) <> "harmondyrpry" Then
                        x(dom) = xA(dom) + jp - 360 * Int((xA(dom) + jp) / 360)
                    ElseIf lw = "h" Or Right(horoskop, 12) = "harmondyrsol" Or Right(horoskop, 12) = "harmondyrpry" Then
                        x(dom) = xAhar(dom) + jp - 360 * Int((xAhar(dom) + jp) / 360)
                    End If
                Next
                ' Moon minus Sun is unchanged by the arc, so this part is taken from the shifted
                ' bodies and added to the shifted x(1).
                s(20) = s(2) - s(1)
                If sA(1) - xA(1) - 360 * Int((sA(1) - xA(1)) / 360) < 180 Then
                    ' When the natal Sun is under 180° past the first cusp, dn 45 subtracts the
                    ' difference, dn 43 adds it, and any other value leaves x(1).
                    s(20) = x(1) + CShort(CShort(dn = 45) - CShort(dn = 43)) * s(20)
                Else
                    s(20) = x(1) + s(20)
                End If
                s(20) = s(20) - 360 * Int(s(20) / 360)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Moves s2 and w2 (1..20) and xx2 (1..12) into the current zodiac mode when it differs from
    ''' the mode vedA they were computed in.
    ''' </summary>
    Public Sub przeliczVedA()
        If vedA And Not ved Then
            Dim p As Short
            For p = 1 To 20
                s2(p) = s2(p) + ayaA
                s2(p) = s2(p) - 360 * Int(s2(p) / 360)
                w2(p) = w2(p) + ayaA
                w2(p) = w2(p) - 360 * Int(w2(p) / 360)
            Next
            Dim dom As Short
            For dom = 1 To 12
                xx2(dom) = xx2(dom) - ayaA
                xx2(dom) = xx2(dom) - 360 * Int(xx2(dom) / 360)
            Next
        ElseIf Not vedA And ved Then
            ' The ayanamsa is computed for the chart date, which overwrites y, m, d and the
            ' datajul result.
            y = yyA : m = mmA : d = ddA
            datajul()
            ayanamsa()
            Dim p As Short
            For p = 1 To 20
                s2(p) = s2(p) - aya
                s2(p) = s2(p) - 360 * Int(s2(p) / 360)
                w2(p) = w2(p) - aya
                w2(p) = w2(p) - 360 * Int(w2(p) / 360)
            Next
            Dim dom As Short
            For dom = 1 To 12
                xx2(dom) = xx2(dom) + aya
                xx2(dom) = xx2(dom) - 360 * Int(xx2(dom) / 360)
            Next
            aya = 0
        End If
    End Sub

End Module
