Partial Module Proced

    Public Sub pozycje(ByVal parametr As String)

        Dim ret As Integer

        ' "pozy" or elekrok > 0 asks for a single pass at jd, with no previous-day values written
        ' to w.
        If parametr = "pozy" Or elekrok > 0 Then
            ret = 1
        Else
            ret = 0
            ' Unless a single pass is asked for, the routine runs twice. The first pass is for the
            ' previous day and its values go into w. The second pass is for jd itself, so
            ' retrograd can compare the two.
            jd = jd - 1
        End If

POCZ:
        If ved Then
            ayanamsa()
        End If
        ' These are days from JD 2451545 (J2000.0) and Julian centuries of 36525 days, the time
        ' arguments read by the position routines.
        v = jd - 2451545
        tn = v / 36525.0
        ipoz = 1
        slonce()
        ipoz = 2
        ksiezyc()
        ipoz = 3
        WczytWspPlanet(ipoz)
        ipoz = 4
        WczytWspPlanet(ipoz)
        ipoz = 5
        WczytWspPlanet(ipoz)
        ipoz = 7
        WczytWspPlanet(ipoz)
        ipoz = 8
        WczytWspPlanet(ipoz)
        ' For profek and antiscia charts, slots 9 to 12 are blanked.
        If Left(horoskop, 6) = "profek" Or horoskop = "antiscia" Then
            s(9) = 1000
            s(10) = 1000
            s(11) = 1000
            s(12) = 1000
        Else
            ipoz = 9
            WczytWspPlanet(ipoz)
            ipoz = 10
            WczytWspPlanet(ipoz)
        End If
        ' Asteroids are computed only between JD 1720692.5 and 2634167.5, and not for
        ' heliocentric, profek or antiscia charts. In every other case all asteroid slots in pa
        ' and s are set to 1000.
        If Left(horoskop, 6) <> "profek" And horoskop <> "antiscia" And helio = False And jd >= 1720692.5 And jd < 2634167.5 Then
            obliczPlanetoidy()
            s(11) = pa(7)
            If wysCer = True Or Left(horoskop, 10) = "planetoidy" Then
                s(6) = pa(1)
            Else
                s(6) = 1000
            End If
            If wysEri = True Or Left(horoskop, 10) = "planetoidy" Then
                s(12) = pa(6)
            Else
                s(12) = 1000
            End If
            If wysChi = True Or Left(horoskop, 10) = "planetoidy" Then
                s(17) = pa(5)
            Else
                s(17) = 1000
            End If
            s(25) = pa(2)
            s(26) = pa(3)
            s(27) = pa(4)
        Else
            pa(1) = 1000
            s(6) = 1000
            pa(2) = 1000
            s(25) = 1000
            pa(3) = 1000
            s(26) = 1000
            pa(4) = 1000
            s(27) = 1000
            pa(5) = 1000
            s(12) = 1000
            pa(6) = 1000
            s(17) = 1000
            pa(7) = 1000
            s(11) = 1000
        End If

        ' This returns before angles, nodes, the Black Moon, the sidereal correction and the
        ' retrograde pass.
        If elekrok > 0 Or (horoskop = "pusty") Then Exit Sub
        If bezdom <> "t" Then
            s(13) = ascendent
            s(14) = medc
            If aspdom = True And typ = 1 Then
                s(21) = x(2)
                s(22) = x(3)
                s(23) = x(11)
                s(24) = x(12)
            Else
                If aspdom = True Then
                    s(21) = 1000
                    s(22) = 1000
                    s(23) = 1000
                    s(24) = 1000
                Else
                    ' This is the opposite point, kept within 0 to 360. For example, an ascendant
                    ' of 200 gives 380 - 360 = 20.
                    s(21) = s(13) + 180 - 360 * Int((s(13) + 180) / 360)
                    s(22) = s(14) + 180 - 360 * Int((s(14) + 180) / 360)
                    s(23) = 1000
                    s(24) = 1000
                End If
            End If
            ' When wysVtx is off, s(19) is left as it was.
            If wysVtx = True Then
                s(19) = vx
            End If
        Else
            s(21) = 1000
            s(22) = 1000
            s(23) = 1000
            s(24) = 1000
        End If

        wezel()
        s(15) = omd
        s(18) = omd + 180 - 360 * Int((omd + 180) / 360)


        If bezdom <> "t" And (horoskop = "horarna" Or Left(horoskop, 6) = "profek" Or horoskop = "antiscia" Or horoskop = "zestaw") Then
            ' Which formula follows depends on s(1) - s(13), wrapped to 0 to 360. When it lies
            ' strictly between 0 and 180 and dn = 45, the result is ascendant + s(1) - s(2).
            ' Otherwise it is ascendant + s(2) - s(1).
            s(0) = s(1) - s(13) - 360 * Int((s(1) - s(13)) / 360)
            If s(0) > 0 And s(0) < 180 And dn = 45 Then
                s(0) = s(13) + s(1) - s(2)
            Else
                s(0) = s(13) + s(2) - s(1)
            End If
            s(0) = s(0) - 360 * Int(s(0) / 360)
            s(20) = s(0)
        ElseIf wysPkt = True And bezdom <> "t" Then
            ' This uses the same rule, measured from x(1) instead of s(13). Only s(20) is set
            ' here, so s(0) keeps its previous value.
            s(20) = s(1) - x(1) - 360 * Int((s(1) - x(1)) / 360)
            If dn = 45 And s(20) > 0 And s(20) < 180 Then
                s(20) = x(1) + s(1) - s(2)
            Else
                s(20) = x(1) + s(2) - s(1)
            End If
            s(20) = s(20) - 360 * Int(s(20) / 360)
        Else
            s(0) = 1000
            s(20) = 1000
        End If

        If Left(horoskop, 6) <> "profek" And horoskop <> "antiscia" And (wysCzK = True Or horoskop = "planetyTab") Then
            czarnyKsiezyc()
            s(16) = ck
        Else
            s(16) = 1000
        End If

        If ved Then
            For ik As Byte = 1 To 27
                ' 1000 marks a position that is not computed or not shown. Skipping it keeps the
                ' marker from being shifted into a real-looking longitude.
                If s(ik) < 1000 Then
                    s(ik) = s(ik) - aya
                    ' Int floors toward minus infinity, so negative results wrap as well. For
                    ' example, 10 - 24 = -14 becomes -14 + 360 = 346.
                    s(ik) = s(ik) - 360 * Int(s(ik) / 360)
                End If
            Next
        End If
        ' The first pass only fills w. The second pass calls retrograd against those values, so w
        ' must hold the earlier day before any retrograd call.
        For ik As Byte = 1 To 27
            If ret = 0 Then
                w(ik) = s(ik)
            Else
                ' And binds tighter than Or. Slots 3 to 12 are always checked. Slots 15 and 18 are
                ' checked only when iDruk(15) = 1, and slot 17 only when it holds a real position.
                If ik > 2 And ik < 13 Or (ik = 15 Or ik = 18) And iDruk(15) = 1 Or ik = 17 And s(ik) < 1000 Then retrograd(ik)
            End If
        Next
        If jd >= 1720692.5 And jd < 2634167.5 Then
            If Left(horoskop, 10) = "planetoidy" Or horoskop = "planetyTab" Or ((horoskop = "radix" Or horoskop = "tranzyty" Or horoskop = "tranzegar") And wysPla = True) Or horoskop = "retroPlanet" Then
                For ik As Byte = 1 To 6
                    ' Zero and 1000 are skipped, so a missing asteroid never reaches w or
                    ' retrogradPlanetoid. pa(7) lies outside this loop.
                    If pa(ik) > 0 And pa(ik) < 1000 Then
                        If ret = 0 Then
                            wpa(ik) = pa(ik)
                        Else
                            retrogradPlanetoid(ik)
                            ' kapa for pa(2) to pa(4) is copied into ka(25) to ka(27), matching
                            ' s(25) to s(27).
                            If ik = 2 Then
                                ka(25) = kapa(ik)
                            ElseIf ik = 3 Then
                                ka(26) = kapa(ik)
                            ElseIf ik = 4 Then
                                ka(27) = kapa(ik)
                            End If
                        End If
                    End If
                Next
            End If
        End If

        If ret = 0 Then
            ret = 1
            jd = jd + 1
            ' The rerun repeats everything from POCZ, including ayanamsa, so each day gets its own
            ' sidereal offset.
            GoTo POCZ
        End If


    End Sub

    ''' <summary>
    ''' This computes only body par1 for the current jd, and also body par2 when par2 is not 0. It
    ''' does no retrograde checks, angles or houses.
    ''' </summary>
    Public Sub pozycje2(ByVal par1 As Byte, ByVal par2 As Byte)

        If (par1 = 6 Or par1 = 11 Or par1 = 12 Or par1 = 17 Or par1 > 24) And (jd < 1720692.5 Or jd > 2634167.5) Then
            s(par1) = 1000
        Else

            If ved Then
                ayanamsa()
            End If

            v = jd - 2451545
            tn = v / 36525.0

            If par1 = 1 Then
                ipoz = 1
                slonce()
            ElseIf par1 = 2 Then
                ipoz = 2
                ksiezyc()
            ElseIf par1 < 6 Then
                ' The Sun is computed before any planet here, in the same order as pozycje.
                ipoz = 1
                slonce()
                ipoz = par1
                WczytWspPlanet(ipoz)
            ElseIf par1 = 6 Then
                obliczPlanetoidy()
                s(6) = pa(1)
            ElseIf par1 < 11 Then
                ipoz = 1
                slonce()
                ipoz = par1
                WczytWspPlanet(ipoz)
            ElseIf par1 < 13 Then
                obliczPlanetoidy()
                ' VB turns True into -1, so par1 = 12 reads pa(6) and par1 = 11 reads pa(7). This
                ' is the same mapping pozycje uses for s(12) and s(11).
                s(par1) = pa(7 + (par1 = 12))
            ElseIf par1 = 15 Then
                wezel()
                s(15) = omd
            ElseIf par1 = 16 Then
                czarnyKsiezyc()
                s(16) = ck
            ElseIf par1 = 17 Then
                obliczPlanetoidy()
                s(17) = pa(5)
            ElseIf par1 = 18 Then
                wezel()
                s(18) = omd + 180 - 360 * Int((omd + 180) / 360)
            End If

        End If

        ' par2 = 0 means only par1 is wanted. The sidereal offset is still applied.
        If par2 = 0 Then
            If ved Then
                s(par1) = s(par1) - aya
                s(par1) = s(par1) - 360 * Int(s(par1) / 360)
            End If
            Exit Sub
        End If


        If (par2 = 6 Or par2 = 11 Or par2 = 12 Or par2 = 17 Or par2 > 24) And (jd < 1720692.5 Or jd >= 2634167.5) Then
            s(par2) = 1000
            Exit Sub
        End If

        v = jd - 2451545
        tn = v / 36525.0

        If par2 = 1 Then
            ipoz = 1
            slonce()
        ElseIf par2 = 2 Then
            ipoz = 2
            ksiezyc()
        ElseIf par2 < 6 Then
            ipoz = 1
            slonce()
            ipoz = par2
            WczytWspPlanet(ipoz)
        ElseIf par2 = 6 Then
            obliczPlanetoidy()
            s(6) = pa(1)
        ElseIf par2 < 11 Then
            ipoz = 1
            slonce()
            ipoz = par2
            WczytWspPlanet(ipoz)
        ElseIf par2 < 13 Then
            obliczPlanetoidy()
            s(par2) = pa(7 + (par2 = 12))
        ElseIf par2 = 15 Then
            wezel()
            s(15) = omd
        ElseIf par2 = 16 Then
            czarnyKsiezyc()
            s(16) = ck
        ElseIf par2 = 17 Then
            obliczPlanetoidy()
            s(17) = pa(5)
        ElseIf par2 = 18 Then
            wezel()
            s(18) = omd + 180 - 360 * Int((omd + 180) / 360)
        End If

        If ved Then
            s(par1) = s(par1) - aya
            s(par1) = s(par1) - 360 * Int(s(par1) / 360)
            s(par2) = s(par2) - aya
            s(par2) = s(par2) - 360 * Int(s(par2) / 360)
        End If

    End Sub

    ''' <summary>
    ''' This works like pozycje2, but each body is computed for jd - 1 into w and again for jd, and
    ''' then retrograd compares them. jdTemp keeps the requested day.
    ''' </summary>
    Public Sub pozycje2Ret(ByVal par1 As Byte, ByVal par2 As Byte)

        Dim ret As Byte = 0
        Dim jdTemp As Double = jd

        jd = jdTemp - 1

        If (par1 = 6 Or par1 = 11 Or par1 = 12 Or par1 = 17) And (jd < 1720692.5 Or jd > 2634167.5) Then
            s(par1) = 1000
        Else

            ' This loop runs exactly twice. The first pass stores the earlier day and steps jd
            ' forward, and the second exits right after computing.
            Do

                If ved Then
                    ayanamsa()
                End If

                v = jd - 2451545
                tn = v / 36525.0

                If par1 = 1 Then
                    ipoz = 1
                    slonce()
                ElseIf par1 = 2 Then
                    ipoz = 2
                    ksiezyc()
                ElseIf par1 < 6 Then
                    ipoz = 1
                    slonce()
                    ipoz = par1
                    WczytWspPlanet(ipoz)
                ElseIf par1 = 6 Then
                    obliczPlanetoidy()
                    s(6) = pa(1)
                ElseIf par1 < 11 Then
                    ipoz = 1
                    slonce()
                    ipoz = par1
                    WczytWspPlanet(ipoz)
                ElseIf par1 < 13 Then
                    obliczPlanetoidy()
                    s(par1) = pa(7 + (par1 = 12))
                ElseIf par1 = 15 Then
                    wezel()
                    s(15) = omd
                ElseIf par1 = 16 Then
                    czarnyKsiezyc()
                    s(16) = ck
                ElseIf par1 = 17 Then
                    obliczPlanetoidy()
                    s(17) = pa(5)
                ElseIf par1 = 18 Then
                    wezel()
                    s(18) = omd + 180 - 360 * Int((omd + 180) / 360)
                End If

                If ret <> 0 Then Exit Do
                w(par1) = s(par1)
                jd = jd + 1
                ret = 1

            Loop

            retrograd(par1)

        End If

        If par2 = 0 Then
            If ved Then
                s(par1) = s(par1) - aya
                s(par1) = s(par1) - 360 * Int(s(par1) / 360)
            End If
            Exit Sub
        End If


        If (par2 = 6 Or par2 = 11 Or par2 = 12 Or par2 = 17) And (jd < 1720692.5 Or jd >= 2634167.5) Then
            s(par2) = 1000
            Exit Sub
        End If

        jd = jdTemp - 1
        ret = 0

        Do

            v = jd - 2451545
            tn = v / 36525.0

            If par2 = 1 Then
                ipoz = 1
                slonce()
            ElseIf par2 = 2 Then
                ipoz = 2
                ksiezyc()
            ElseIf par2 < 6 Then
                ipoz = 1
                slonce()
                ipoz = par2
                WczytWspPlanet(ipoz)
            ElseIf par2 = 6 Then
                obliczPlanetoidy()
                s(6) = pa(1)
            ElseIf par2 < 11 Then
                ipoz = 1
                slonce()
                ipoz = par2
                WczytWspPlanet(ipoz)
            ElseIf par2 < 13 Then
                obliczPlanetoidy()
                s(par2) = pa(7 + (par2 = 12))
            ElseIf par2 = 15 Then
                wezel()
                s(15) = omd
            ElseIf par2 = 16 Then
                czarnyKsiezyc()
                s(16) = ck
            ElseIf par2 = 17 Then
                obliczPlanetoidy()
                s(17) = pa(5)
            ElseIf par2 = 18 Then
                wezel()
                s(18) = omd + 180 - 360 * Int((omd + 180) / 360)
            End If

            If ret <> 0 Then Exit Do
            w(par2) = s(par2)
            jd = jd + 1
            ret = 1

        Loop

        retrograd(par2)

        ' The sidereal offset is applied only after retrograd, so both w and s are tropical during
        ' the comparison.
        If ved Then
            s(par1) = s(par1) - aya
            s(par1) = s(par1) - 360 * Int(s(par1) / 360)
            s(par2) = s(par2) - aya
            s(par2) = s(par2) - 360 * Int(s(par2) / 360)
        End If

    End Sub

    ''' <summary>
    ''' This computes positions, plus declinations in ygrek, only for bodies flagged in pewu. The
    ''' Sun is always computed.
    ''' </summary>
    Public Sub pozycjeDekli()

        If ved Then
            ayanamsa()
        End If

        v = jd - 2451545
        tn = v / 36525.0
        ipoz = 1
        slonce()

        ' Declination is found from ecliptic latitude va and longitude s: sin(dec) =
        ' sin(lat)cos(eps) + cos(lat)sin(eps)sin(lon). q turns degrees into radians. This must use
        ' the tropical longitude, so it runs before the sidereal correction below.
        ygrek(1) = Math.Sin(va(1) * q) * Math.Cos(eps) + Math.Sin(eps) * Math.Cos(va(1) * q) * Math.Sin(s(1) * q)
        ' Atan(y / Sqrt(1 - y^2)) is the arcsine of y, and dividing by q gives degrees.
        ygrek(1) = Math.Atan(ygrek(1) / Math.Sqrt(1 - ygrek(1) * ygrek(1))) / q

        If pewu(2) = True Then
            ipoz = 2
            ksiezyc()
            ygrek(2) = Math.Sin(va(2) * q) * Math.Cos(eps) + Math.Sin(eps) * Math.Cos(va(2) * q) * Math.Sin(s(2) * q)
            ygrek(2) = Math.Atan(ygrek(2) / Math.Sqrt(1 - ygrek(2) * ygrek(2))) / q
        End If

        For k As Byte = 3 To 5
            If pewu(k) = True Then
                WczytWspPlanet(k)
            End If
        Next

        For k As Byte = 7 To 10
            If pewu(k) = True Then
                WczytWspPlanet(k)
            End If
        Next

        If ved Then
            For ik As Byte = 1 To 10
                ' Slot 6 is skipped here because it is corrected together with the other asteroids
                ' below.
                If ik <> 6 And pewu(ik) Then
                    s(ik) = s(ik) - aya
                    s(ik) = s(ik) - 360 * Int(s(ik) / 360)
                End If
            Next
        End If

        If pewu(11) = True And jd >= 1720692.5 And jd <= 2634167.5 Then
            obliczPlanetoidy()
            ' Declination and longitude are read before the sidereal shift.
            ygrek(11) = dekpla(7)
            s(11) = pa(7)
            If ved Then
                s(11) = s(11) - aya
                s(11) = s(11) - 360 * Int(s(11) / 360)
            End If
        Else
            s(11) = 1000
        End If

        If pewu(6) = True Or pewu(12) = True Or pewu(17) = True Then
            If jd >= 1720692.5 And jd <= 2634167.5 Then
                obliczPlanetoidy()
                If wysCer = True And pewu(6) = True Then
                    ygrek(6) = dekpla(1)
                    s(6) = pa(1)
                Else
                    s(6) = 1000
                End If
                If wysEri = True And pewu(12) = True Then
                    ygrek(12) = dekpla(6)
                    s(12) = pa(6)
                Else
                    s(12) = 1000
                End If
                If wysChi = True And pewu(17) = True Then
                    ygrek(17) = dekpla(5)
                    s(17) = pa(5)
                Else
                    s(17) = 1000
                End If
                If ved Then
                    If pewu(6) = True Then
                        s(6) = s(6) - aya
                        s(6) = s(6) - 360 * Int(s(6) / 360)
                    End If
                    If pewu(12) = True Then
                        s(12) = s(12) - aya
                        s(12) = s(12) - 360 * Int(s(12) / 360)
                    End If
                    If pewu(17) = True Then
                        s(17) = s(17) - aya
                        s(17) = s(17) - 360 * Int(s(17) / 360)
                    End If
                End If
            Else
                s(6) = 1000
                s(12) = 1000
                s(17) = 1000
            End If
        Else
            s(6) = 1000
            s(12) = 1000
            s(17) = 1000
        End If

    End Sub

    ''' <summary>
    ''' This makes the same selection as pozycjeDekli but without declinations. When helio is set,
    ''' slots 6, 12 and 17 are blanked.
    ''' </summary>
    Public Sub pozycjeGraf()

        If ved Then
            ayanamsa()
        End If

        v = jd - 2451545
        tn = v / 36525.0
        ipoz = 1
        slonce()

        If pewu(2) = True Then
            ipoz = 2
            ksiezyc()
        End If

        For k As Byte = 3 To 10
            If k <> 6 And pewu(k) = True Then
                WczytWspPlanet(k)
            End If
        Next

        If pewu(11) = True And jd >= 1720692.5 And jd <= 2634167.5 Then
            obliczPlanetoidy()
            s(11) = pa(7)
        Else
            s(11) = 1000
        End If

        If pewu(6) = True Or pewu(12) = True Or pewu(17) = True Then
            If helio = True Then
                s(6) = 1000
                s(12) = 1000
                s(17) = 1000
            ElseIf jd >= 1720692.5 And jd <= 2634167.5 Then
                obliczPlanetoidy()
                If wysCer = True And pewu(6) = True Then
                    s(6) = pa(1)
                Else
                    s(6) = 1000
                End If
                If wysEri = True And pewu(12) = True Then
                    s(12) = pa(6)
                Else
                    s(12) = 1000
                End If
                If wysChi = True And pewu(17) = True Then
                    s(17) = pa(5)
                Else
                    s(17) = 1000
                End If
            Else
                s(6) = 1000
                s(12) = 1000
                s(17) = 1000
            End If
        Else
            s(6) = 1000
            s(12) = 1000
            s(17) = 1000
        End If

        If pewu(15) = True Then
            wezel()
            s(15) = omd
            ' s(18) is the point opposite s(15), kept within 0 to 360.
            s(18) = omd + 180 - 360 * Int((omd + 180) / 360)
        Else
            s(15) = 1000
            s(18) = 1000
        End If


        If pewu(16) = True Then
            czarnyKsiezyc()
            s(16) = ck
        Else
            s(16) = 1000
        End If

        If ved Then
            For ik As Short = 1 To 18
                If pewu(ik) = True And s(ik) < 1000 Then
                    s(ik) = s(ik) - aya
                    s(ik) = s(ik) - 360 * Int(s(ik) / 360)
                End If
            Next
        End If

    End Sub

End Module
