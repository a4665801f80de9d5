' Computes the dates of the Moon's four principal phases over one calendar year and draws them on
' a Graphics surface, either as a numbered table or as marks in a month-by-day grid. The phase
' dates come from a lunation count plus a series of periodic corrections. epsylon builds an angle
' in degrees from a time polynomial plus dee and stores it in eps. fazy steps the lunation count a
' quarter at a time, puts each result in jde and jd, and hands it to dete and datakal. It draws
' only phases whose year equals the starting year. The module-level values (y, m, d, g, f, skd,
' ow, lpzac, zac, bmtx, bmty) are read and written by the calls inside the loop, so the order of
' those calls matters.
Partial Module Proced
    Public Sub epsylon()
        Dim eps0 As Double = 23.43929111111111
        If y > -8000 And y < 12000 Then
            Dim u As Double = tn / 100
            ekl = -4680.93 * u - 1.55 * u ^ 2 + 1999.25 * u ^ 3 - 51.38 * u ^ 4 - 249.67 * u ^ 5 - 39.05 * u ^ 6
            ekl = ekl + 7.12 * u ^ 7 + 27.87 * u ^ 8 + 5.79 * u ^ 9 + 2.45 * u ^ 10
        Else
            ekl = -46.815 * tn - 0.00059 * tn ^ 2 + 0.001813 * tn ^ 3
        End If
        ' Worked case: u = 0 zeroes every power, so ekl becomes 23.43929111 + dee / 3600.
        ekl = eps0 + ekl / 3600 + dee / 3600
        eps = ekl * q
    End Sub
    ''' <summary>
    ''' parametr only decides AktForm. horoskop "biodynamika" selects the grid layout, and any other
    ''' value selects the table. graph receives every string and line drawn, including its translate
    ''' transforms.
    ''' </summary>
    Sub fazy(ByVal parametr As String, ByVal graph As System.Drawing.Graphics)
        Dim lunacja As Single
        Dim T As Double
        Dim E As Double
        Dim Farg As Double
        Dim Msl As Double
        Dim Mprim As Double
        Dim omomi As Double
        Dim deltb, deltk As Double
        Dim alam As Double
        Dim pierw As Double
        Dim dod5 As Double
        Dim ncw, ksd, bf, msj, saSW, wzt, deln, dewi, per As Double
        Dim kwadr As Double
        ' przes stays 0 until the one-time July shift in the grid layout, so that translation is
        ' applied at most once per call.
        Dim przes As Byte

        ' The first test is covered by the second, so AktForm becomes 1 for every parametr except
        ' "fazybiodynam".
        If parametr = "fazykont" Or parametr <> "fazybiodynam" Then AktForm = 1
        ' yp keeps the requested year. Nothing else in the loop changes y, yet the loop ends only
        ' when y passes yp, so it depends on the calls after jd is set updating y.
        yp = y
        yk = yp
        sc = "0"
        ' Estimates the lunation count at mid-month of m, at 12.3685 lunations per year; y = 2024,
        ' m = 1 gives (24 + 0.5 / 12) * 12.3685 ≈ 297.36.
        lunacja = CSng(((y - 2000) + ((m - 0.5) / 12)) * 12.3685)
        ' Int rounds down, and subtracting 0.5 gives a half value, which the code treats as a full
        ' moon. This places the start before the estimate, so 297.36 becomes 296.5. CShort(True)
        ' is -1, so years above 5503 start one lunation earlier still.
        lunacja = CSng(Int(lunacja) - 0.5 + CShort(y > 5503))
        ' lpzac counts table rows; it indexes zacStr and zac and triggers the second column at 25.
        lpzac = 0
        Do While y <= yp
            T = lunacja / 1236.85
            ' Each 1.0 of lunacja adds 29.530588853 days, so each 0.25 step moves about 7.38 days
            ' ahead before corrections.
            jde = 2451550.09765 + 29.530588853 * lunacja + 0.0001337 * T ^ 2 - 0.00000015 * T ^ 3 + 0.00000000073 * T ^ 4
            E = 1.0 - 0.002516 * T - 0.0000074 * T ^ 2
            Farg = 160.7108 + 390.67050274 * lunacja - 0.0016341 * T ^ 2 - 0.00000227 * T ^ 3 + 0.000000011 * T ^ 4
            ' Strips whole turns; because Int rounds down, -10 becomes -10 - 360 * (-1) = 350.
            Farg = Farg - 360 * Int(Farg / 360)
            Msl = 2.5534 + 29.10535669 * lunacja - 0.0000218 * T ^ 2 - 0.00000011 * T ^ 3
            Msl = Msl - 360 * Int(Msl / 360)
            Mprim = 201.5643 + 385.81693528 * lunacja + 0.0107438 * T ^ 2 + 0.00001239 * T ^ 3 - 0.000000058 * T ^ 4
            Mprim = Mprim - 360 * Int(Mprim / 360)
            omomi = 124.7746 - 1.5637558 * lunacja + 0.0020691 * T ^ 2 + 0.00000215 * T ^ 3
            omomi = omomi - 360 * Int(omomi / 360)
            'dodatki addytywne
            deltb = 299.77 + 0.107408 * lunacja - 0.009173 * T ^ 2
            deltk = 251.88 + 0.016321 * lunacja
            pierw = 251.83 + 26.651886 * lunacja
            alam = 349.42 + 36.412478 * lunacja
            dod5 = 84.66 + 18.206239 * lunacja
            ncw = 141.74 + 53.303771 * lunacja
            ksd = 207.14 + 2.453732 * lunacja
            bf = 154.84 + 7.30686 * lunacja
            msj = 34.52 + 27.261239 * lunacja
            saSW = 207.19 + 0.121824 * lunacja
            wzt = 291.34 + 1.844379 * lunacja
            deln = 161.72 + 24.198154 * lunacja
            dewi = 239.56 + 25.513099 * lunacja
            per = 331.55 + 3.592518 * lunacja
            ' Exact equality works because lunacja only holds half or whole numbers plus 0.25
            ' steps, which Single stores exactly. Whole values take the new moon series, .5 values
            ' the full moon series, and .25 and .75 values the shared quarter series.
            If lunacja = Int(lunacja) Then
                ' Terms containing Msl are multiplied by E once, or by E * E when Msl is doubled.
                jde = jde - 0.4072 * Math.Sin(Mprim * q) + 0.17241 * E * Math.Sin(Msl * q)
                jde = jde + 0.01608 * Math.Sin(2 * Mprim * q) + 0.01039 * Math.Sin(2 * Farg * q)
                jde = jde + 0.00739 * E * Math.Sin((Mprim - Msl) * q) - 0.00514 * E * Math.Sin((Mprim + Msl) * q)
                jde = jde + 0.00208 * E * E * Math.Sin(2 * Msl * q)
                jde = jde - 0.00111 * Math.Sin((Mprim - 2 * Farg) * q) - 0.00057 * Math.Sin((Mprim + 2 * Farg) * q)
                jde = jde + 0.00056 * E * Math.Sin((2 * Mprim + Msl) * q) - 0.00042 * Math.Sin(3 * Mprim * q)
                jde = jde + 0.00042 * E * Math.Sin((Msl + 2 * Farg) * q)
                jde = jde + 0.00038 * E * Math.Sin((Msl - 2 * Farg) * q) - 0.00024 * E * Math.Sin((2 * Mprim - Msl) * q)
                jde = jde - 0.00017 * Math.Sin(omomi * q) - 0.00007 * Math.Sin((Mprim + 2 * Msl) * q)
                jde = jde + 0.00004 * Math.Sin(2 * (Mprim - Farg) * q) + 0.00004 * Math.Sin(3 * Msl * q)
                jde = jde + 0.00003 * Math.Sin((Mprim + Msl - 2 * Farg) * q) + 0.00003 * Math.Sin(2 * (Mprim + Farg) * q)
                jde = jde - 0.00003 * Math.Sin((Mprim + Msl + 2 * Farg) * q) + 0.00003 * Math.Sin((Mprim - Msl + 2 * Farg) * q)
                jde = jde - 0.00002 * Math.Sin((Mprim - Msl - 2 * Farg) * q) - 0.00002 * Math.Sin((3 * Mprim + Msl) * q)
                jde = jde + 0.00002 * Math.Sin(4 * Mprim * q)
            ElseIf lunacja = Int(lunacja) + 0.5 Then
                jde = jde - 0.40614 * Math.Sin(Mprim * q) + 0.17302 * E * Math.Sin(Msl * q)
                jde = jde + 0.01614 * Math.Sin(2 * Mprim * q) + 0.01043 * Math.Sin(2 * Farg * q)
                jde = jde + 0.00734 * E * Math.Sin((Mprim - Msl) * q) - 0.00515 * E * Math.Sin((Mprim + Msl) * q)
                jde = jde + 0.00209 * E * E * Math.Sin(2 * Msl * q)
                jde = jde - 0.00111 * Math.Sin((Mprim - 2 * Farg) * q) - 0.00057 * Math.Sin((Mprim + 2 * Farg) * q)
                jde = jde + 0.00056 * E * Math.Sin((2 * Mprim + Msl) * q) - 0.00042 * Math.Sin(3 * Mprim * q)
                jde = jde + 0.00042 * E * Math.Sin((Msl + 2 * Farg) * q)
                jde = jde + 0.00038 * E * Math.Sin((Msl - 2 * Farg) * q) - 0.00024 * E * Math.Sin((2 * Mprim - Msl) * q)
                jde = jde - 0.00017 * Math.Sin(omomi * q) - 0.00007 * Math.Sin((Mprim + 2 * Msl) * q)
                jde = jde + 0.00004 * Math.Sin(2 * (Mprim - Farg) * q) + 0.00004 * Math.Sin(3 * Msl * q)
                jde = jde + 0.00003 * Math.Sin((Mprim + Msl - 2 * Farg) * q) + 0.00003 * Math.Sin(2 * (Mprim + Farg) * q)
                jde = jde - 0.00003 * Math.Sin((Mprim + Msl + 2 * Farg) * q) + 0.00003 * Math.Sin((Mprim - Msl + 2 * Farg) * q)
                jde = jde - 0.00002 * Math.Sin((Mprim - Msl - 2 * Farg) * q) - 0.00002 * Math.Sin((3 * Mprim + Msl) * q)
                jde = jde + 0.00002 * Math.Sin(4 * Mprim * q)
            Else
                ' The coefficients and term set differ from the two series above, so the branches
                ' cannot share code.
                jde = jde - 0.62801 * Math.Sin(Mprim * q) + 0.17172 * E * Math.Sin(Msl * q)
                jde = jde - 0.01183 * E * Math.Sin((Mprim + Msl) * q) + 0.00862 * Math.Sin(2 * Mprim * q)
                jde = jde + 0.00804 * Math.Sin(2 * Farg * q) + 0.00454 * E * Math.Sin((Mprim - Msl) * q)
                jde = jde + 0.00204 * E * E * Math.Sin(2 * Msl * q) - 0.0018 * Math.Sin((Mprim - 2 * Farg) * q)
                jde = jde - 0.0007 * Math.Sin((Mprim + 2 * Farg) * q) - 0.0004 * Math.Sin(3 * Mprim * q)
                jde = jde - 0.00034 * E * Math.Sin((2 * Mprim - Msl) * q) + 0.00032 * E * Math.Sin((Msl + 2 * Farg) * q)
                jde = jde + 0.00032 * E * Math.Sin((Msl - 2 * Farg) * q) - 0.00028 * E * E * Math.Sin((Mprim + 2 * Msl) * q)
                jde = jde + 0.00027 * E * Math.Sin((2 * Mprim + Msl) * q) - 0.00017 * Math.Sin(omomi * q)
                jde = jde - 0.00005 * Math.Sin((Mprim - Msl - 2 * Farg) * q) + 0.00004 * Math.Sin(2 * (Mprim + Farg) * q)
                jde = jde - 0.00004 * Math.Sin((Mprim + Msl + 2 * Farg) * q) + 0.00004 * Math.Sin((Mprim - 2 * Msl) * q)
                jde = jde + 0.00003 * Math.Sin((Mprim + Msl - 2 * Farg) * q) + 0.00003 * Math.Sin(3 * Msl * q)
                jde = jde + 0.00002 * Math.Sin(2 * (Mprim - Farg) * q) + 0.00002 * Math.Sin((Mprim - Msl + 2 * Farg) * q)
                jde = jde - 0.00002 * Math.Sin((3 * Mprim + Msl) * q)
                ' kwadr is added for the .25 phase and subtracted for the .75 phase, with no
                ' effect on the other types.
                kwadr = 0.00306 - 0.00038 * E * Math.Cos(Msl * q) + 0.00026 * Math.Cos(Mprim * q)
                kwadr = kwadr - 0.00002 * Math.Cos((Mprim - Msl) * q) + 0.00002 * Math.Cos((Mprim + Msl) * q)
                kwadr = kwadr + 0.00002 * Math.Cos(2 * Farg * q)
                If lunacja = Int(lunacja) + 0.25 Then
                    jde = jde + kwadr
                ElseIf lunacja = Int(lunacja) + 0.75 Then
                    jde = jde - kwadr
                End If
            End If
            ' These fourteen small terms apply to every phase type.
            jde = jde + 0.000325 * Math.Sin(deltb * q) + 0.000165 * Math.Sin(deltk * q)
            jde = jde + 0.000164 * Math.Sin(pierw * q) + 0.000126 * Math.Sin(alam * q)
            jde = jde + 0.00011 * Math.Sin(dod5 * q) + 0.000062 * Math.Sin(ncw * q)
            jde = jde + 0.00006 * Math.Sin(ksd * q) + 0.000056 * Math.Sin(bf * q)
            jde = jde + 0.000047 * Math.Sin(msj * q) + 0.000042 * Math.Sin(saSW * q)
            jde = jde + 0.00004 * Math.Sin(wzt * q) + 0.000037 * Math.Sin(deln * q)
            jde = jde + 0.000035 * Math.Sin(dewi * q) + 0.000023 * Math.Sin(per * q)
            jd = jde
            If unic = 1 Then dete()
            ' CShort(True) is -1, so datakal gets 5 for "biodynamika", or for "fazy" with
            ' Greenwich False, and 4 otherwise.
            datakal(4 - CShort(((horoskop = "fazy" And Greenwich = False) Or horoskop = "biodynamika")))
            If y = yp Then
                If horoskop = "biodynamika" Then
                    ' On-screen landscape only: the first July phase shifts the surface by 638 and
                    ' -432 scaled units, and bmtx and bmty record an offset. przes blocks a repeat
                    ' of the shift for later July phases.
                    If m = 7 And przes = 0 And orient = True And drukuj = False Then
                        graph.TranslateTransform(638 * skalaX, -432 * skalaY)
                        bmtx = CInt(623 * skalaX)
                        bmty = CInt(-432 * skalaY)
                        przes = 1
                    End If
                    ' m = 3, d = 10 places the mark at x 15.9 + 26.182 = 42.082 and y 1.5 + 28.54
                    ' = 30.04.
                    hlocate(15.9 + 13.091 * (m - 1), 1.5 + 2.854 * d)
                    hName("Astrolog1")
                    hSize(8)
                    If lunacja = Int(lunacja) Then
                        hprint("X", graph)
                    ElseIf lunacja = Int(lunacja) + 0.25 Then
                        hprint("Y", graph)
                    ElseIf lunacja = Int(lunacja) + 0.5 Then
                        hprint("[", graph)
                    ElseIf lunacja = Int(lunacja) + 0.75 Then
                        hprint("Z", graph)
                    End If
                    hName("Arial")
                    hlocate(17.8 + 13.091 * (m - 1), 1.5 + 2.854 * d)
                    hSize(7)
                    ' Takes the two characters of ng starting at 2 * g + 1; g = 3 gives characters
                    ' 7 and 8.
                    hprint(Mid(ng, 2 * g + 1, 2), graph)
                Else
                    If lpzac = 0 Then
                        hName("Arial")
                        hSize(12)
                        ' True is -1 in VB, so this evaluates to 64 for on-screen landscape and 36
                        ' otherwise.
                        hlocate(1.5, (orient = True And drukuj = False) * (-28) + 36)
                        wstawLogo(graph)
                        hprint("Fazy Księżyca " & Str(y), graph)
                        hSize(9)
                        hlocate(5.5, 21)
                        hprint(mt & "  " & ptw, graph)
                        If orient = True And drukuj = False Then GoTo tag7
                        If Greenwich = True Or tetetka = "n" Then
                            hlocate(5.5, 58)
                            hprint("czas uniwersalny", graph)
                        Else
                            hlocate(5.5, 60)
                            hprint("czas urzędowy", graph)
                        End If
tag7:                   hline(140, 42, 500, 42, graph)
                        hline(140, 62, 500, 62, graph)
                        hline(140, 42, 140, 66, graph)
                        hline(180, 42, 180, 66, graph)
                        hline(360, 42, 360, 66, graph)
                        hline(500, 42, 500, 66, graph)
                        ' ow is the current text row; data rows start 4 below the header row at 9.
                        ow = 9
                        hlocate(ow, 23)
                        hprint("lp", graph)
                        hlocate(ow, 38)
                        hprint("data", graph)
                        hlocate(ow, 61)
                        hprint("faza", graph)
                        ow = ow + 4
                    End If
                    ' lpzac is incremented before use, so rows and array slots start at 1.
                    lpzac = lpzac + CShort(1)
                    hlocate(ow, 23)
                    ' Str puts a leading space before positive numbers, so Right keeps " 1" for 1
                    ' and "25" for 25.
                    hprint(Right(Str(lpzac), 2), graph)
                    datybiez()
                    zacStr(lpzac) = databiez
                    hlocate(ow, 32)
                    hprint(databiez, graph)
                    hlocate(ow, 57)
                    hName("Astrolog1")
                    hSize(10)
                    If lunacja = Int(lunacja) Then
                        hprint("X", graph)
                        hSize(9)
                        hName("Arial")
                        hprint("   nów", graph)
                    ElseIf lunacja = Int(lunacja) + 0.25 Then
                        hprint("Y", graph)
                        hSize(9)
                        hName("Arial")
                        hprint("   I kwadra", graph)
                    ElseIf lunacja = Int(lunacja) + 0.5 Then
                        hprint("[", graph)
                        hSize(9)
                        hName("Arial")
                        hprint("   pełnia", graph)
                    ElseIf lunacja = Int(lunacja) + 0.75 Then
                        hprint("Z", graph)
                        hSize(9)
                        hName("Arial")
                        hprint("   III kwadra", graph)
                    End If
                    ' A whole number in sc is subtracted straight from g. A fraction is folded
                    ' into f, and into skd when liczSekundy is True, and the clock value is then
                    ' renormalised.
                    If Int(Val(sc)) = Val(sc) Then
                        g = CInt(g - Val(sc))
                    Else
                        If liczSekundy = True Then
                            ' With g = 5, f = 10, skd = 0 and sc = "0.5": skd = 600 + 16200 =
                            ' 16800, then g = 4, f = 40, skd = 0, which is half an hour earlier.
                            skd = CInt(skd + 60 * f + 3600 * (g - Val(sc)))
                            g = CInt(Int(skd / 3600))
                            f = CInt(Int((skd - 3600 * g) / 60))
                            skd = skd - 60 * f - 3600 * g
                        Else
                            ' With g = 5, f = 10 and sc = "5.5": f = -20, g = Int(-20 / 60) = -1,
                            ' f = -20 + 60 = 40, and skd is cleared.
                            f = CInt(f + 60 * (g - Val(sc)))
                            g = CInt(Int(f / 60))
                            f = f - 60 * g
                            skd = 0
                        End If
                        ' badf runs only on the fractional path, while badg and badd follow either
                        ' path.
                        badf()
                    End If
                    badg()
                    badd()
                    sc = "0"
                    hSize(9)
                    hName("Arial")
                    ' Each vertical spans 5.5 * 3 + 3 = 19.5 units, more than the row step of 2.55
                    ' * 5.5 ≈ 14, so the verticals of consecutive rows overlap into unbroken
                    ' borders.
                    hline(140, 5.5 * (ow - 1), 140, 5.5 * (ow + 2) + 3, graph)
                    hline(180, 5.5 * (ow - 1), 180, 5.5 * (ow + 2) + 3, graph)
                    hline(360, 5.5 * (ow - 1), 360, 5.5 * (ow + 2) + 3, graph)
                    hline(500, 5.5 * (ow - 1), 500, 5.5 * (ow + 2) + 3, graph)
                    ' zac keeps six values per row: slot 1 the Julian date, 0 the s(2) value read
                    ' after ksiezyc, 2 and 3 g and f, 4 the phase index 0 to 3 (a fraction of 0.75
                    ' gives 3), and 5 skd.
                    zac(1, lpzac) = jd
                    ' v counts days from JD 2451545 (J2000.0) and is set before ksiezyc is called.
                    v = jd - 2451545
                    ksiezyc()
                    zac(0, lpzac) = s(2)
                    zac(2, lpzac) = g : zac(3, lpzac) = f
                    zac(4, lpzac) = 4 * (lunacja - Int(lunacja))
                    zac(5, lpzac) = skd
                    ow = ow + 2.55
                End If
            End If
            ' Advances to the next principal phase, cycling through new moon, first quarter, full
            ' moon and last quarter.
            lunacja = lunacja + 0.25
            ' In on-screen landscape, after row 25 the first column is closed and ow is saved in
            ' owpam. The surface then shifts 400 scaled units right, recorded in trans, bmtx and
            ' bmty. Later rows form a second column under a redrawn header.
            If lpzac = 25 And orient = True And drukuj = False Then
                hline(140, 5.5 * ow, 500, 5.5 * ow, graph)
                owpam = ow
                graph.TranslateTransform(400 * skalaX, 0)
                trans = True
                bmtx = CInt(400 * skalaX)
                bmty = 0
                hline(140, 42, 500, 42, graph)
                hline(140, 62, 500, 62, graph)
                hline(140, 42, 140, 66, graph)
                hline(180, 42, 180, 66, graph)
                hline(360, 42, 360, 66, graph)
                hline(500, 42, 500, 66, graph)
                If orient = True And drukuj = False Then
                    If Greenwich = True Or tetetka = "n" Then
                        hlocate(5.5, 58)
                        hprint("czas uniwersalny", graph)
                    Else
                        hlocate(5.5, 60)
                        hprint("czas urzędowy", graph)
                    End If
                End If
                ow = 9
                hlocate(ow, 23)
                hprint("lp", graph)
                hlocate(ow, 38)
                hprint("data", graph)
                hlocate(ow, 61)
                hprint("faza", graph)
                ow = ow + 4
            End If
        Loop
        ' Only the table layout finishes the page and shows the result form.
        If horoskop = "fazy" Then
            hline(140, 5.5 * ow, 500, 5.5 * ow, graph)
            ' Undoing the column shift and restoring owpam places the note below the first column.
            If orient = True And drukuj = False Then
                graph.ResetTransform()
                trans = False
                bmtx = 0
                bmty = 0
                ow = owpam
            End If
            ' The note is drawn only while ow is below 165.5; its x position is 22 for on-screen
            ' landscape and 8 otherwise, by the same True = -1 rule.
            If ow < 165.5 Then
                hName("Arial")
                hSize(6.5F)
                AktForm = 1
                hlocate(ow + 2, (orient = True And drukuj = False) * (-14) + 8)
                hprint(copy, graph)
            End If
            odkryj = "fazy"
            nieradix = ""
            sd = sysd
            ' Turns the house-system name in sysd into a one-letter code; any name not listed
            ' gives "n".
            If sd = "Bez domów" Then
                bezdom = "t"
            ElseIf sd = "Równe od Asc" Then
                bezdom = "a"
            ElseIf sd = "Równe od MC" Then
                bezdom = "m"
            ElseIf sd = "Całoznakowe" Then
                bezdom = "c"
            Else
                bezdom = "n"
            End If
            zacmik = False
            konty = CShort(0)
            zw = aw
            ' frmFazy is shown while frmAstrolog, frm1 and the menu are hidden; the menu and
            ' frmAstrolog are shown again after it.
            frmAstrolog.Hide()
            menuHide()
            frm1.Hide()
            frmFazy.Show()
            menuShow()
            frmAstrolog.Show()
        End If
    End Sub
End Module
