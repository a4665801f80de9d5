' Works out the rotating frame of a chart: nutation terms, a local sidereal angle, the Midheaven,
' Ascendant and Vertex, with a fallback for the house system at polar latitudes. It also has
' helpers that format a clock time and resolve Arabic-part symbols. The procedures share
' module-level state rather than parameters: values go into astwer and wer through x1 and z1 and
' come back in y1, and results land in x(), s(), medc, ascendent and vx. ObliczDomy fixes the call
' order, running datajul, gdwa, uni, nutacja and epsylon before building lc and then calling
' ObliczAscendent. Angles in degrees are multiplied by q before every trigonometric call.
Partial Module Proced

    ''' <summary>
    ''' Code 11 shows the wait cursor on frmAstrolog and code 0 restores the default one; any other
    ''' code leaves the cursor as it is.
    ''' </summary>
    Sub mysz(ByVal param As Byte)

        If param = 11 Then
            frmAstrolog.Cursor = Cursors.WaitCursor
        ElseIf param = 0 Then
            frmAstrolog.Cursor = Cursors.Default
        End If
       
    End Sub

    ''' <summary>
    ''' Evaluates a periodic series for nutation. dksi, the term in longitude, is a sum of sines,
    ''' and dee, the term in obliquity, is a sum of cosines, both of integer combinations of five
    ''' angles that are polynomials in tn. Both results are left in module variables for ObliczDomy.
    ''' </summary>
    Sub nutacja()
        Dim d As Double, e As Double, f As Double, dp As Double, ni As Double

        's(1)
        d = 297.85036 + 445267.11148 * tn - 0.0019142 * tn ^ 2 + tn ^ 3 / 189474
        d = d * q
        's(2)
        e = 357.52772 + 35999.05034 * tn - 0.0001603 * tn ^ 2 - tn ^ 3 / 300000
        e = e * q
        's(3)
        f = 134.96298 + 477198.867398 * tn + 0.0086972 * tn ^ 2 + tn ^ 3 / 56250
        f = f * q
        's(4)
        dp = 93.27191 + 483202.017538 * tn - 0.0036825 * tn ^ 2 + tn ^ 3 / 327270
        dp = dp * q
        'ni=N'
        ni = 125.044555 - 1934.1361849 * tn + 0.0020762 * tn ^ 2 + tn ^ 3 / 467410 - tn ^ 4 / 60616000
        ni = ni * q
        ' Coefficients are in ten-thousandths of an arcsecond, and the larger ones carry a small
        ' linear drift in tn; splitting the sum over three statements does not change it.
        dksi = (-171996 - 174.2 * tn) * Math.Sin(ni) + (-13187 - 1.6 * tn) * Math.Sin(2 * (-d + dp + ni)) +
        (-2274 - 0.2 * tn) * Math.Sin(2 * (dp + ni)) + (2062 + 0.2 * tn) * Math.Sin(2 * ni) + (1426 - 3.4 * tn) * Math.Sin(e) +
        (712 + 0.1 * tn) * Math.Sin(f) + (-517 + 1.2 * tn) * Math.Sin(-2 * d + e + 2 * dp + 2 * ni) +
        (-386 - 0.4 * tn) * Math.Sin(2 * dp + ni) - 301 * Math.Sin(f + 2 * dp + 2 * ni) +
        (217 - 0.5 * tn) * Math.Sin(-2 * d - e + 2 * dp + 2 * ni) - 158 * Math.Sin(-2 * d + f) +
        (129 + 0.1 * tn) * Math.Sin(-2 * d + 2 * dp + ni) + 123 * Math.Sin(-f + 2 * dp + 2 * ni) +
        63 * Math.Sin(2 * d) + (63 + 0.1 * tn) * Math.Sin(f + ni) - 59 * Math.Sin(2 * d - f + 2 * dp + 2 * ni) +
        (-58 - 0.1 * tn) * Math.Sin(-f + ni) - 51 * Math.Sin(f + 2 * dp + ni) + 48 * Math.Sin(-2 * d + 2 * f) +
        46 * Math.Sin(-2 * f + 2 * dp + ni) - 38 * Math.Sin(2 * (d + dp + ni)) - 31 * Math.Sin(2 * (f + dp + ni)) +
        29 * Math.Sin(2 * f) + 29 * Math.Sin(-2 * d + f + 2 * dp + 2 * ni) + 26 * Math.Sin(2 * dp)
        dksi = dksi - 22 * Math.Sin(2 * (-d + dp)) + 21 * Math.Sin(-f + 2 * dp + ni) + (17 - 0.1 * tn) * Math.Sin(2 * e) +
        16 * Math.Sin(2 * d - f + ni) + (-16 + 0.1 * tn) * Math.Sin(2 * (-d + e + dp + ni)) -
        15 * Math.Sin(e + ni) - 13 * Math.Sin(-2 * d + f + ni) - 12 * Math.Sin(-e + ni) +
        11 * Math.Sin(2 * (f - dp)) - 10 * Math.Sin(2 * d - f + 2 * dp + ni) - 8 * Math.Sin(2 * d + f + 2 * dp + 2 * ni) +
        7 * Math.Sin(e + 2 * dp + 2 * ni) - 7 * Math.Sin(-2 * d + e + f) - 7 * Math.Sin(-e + 2 * dp + 2 * ni) -
        7 * Math.Sin(2 * d + 2 * dp + ni) + 6 * Math.Sin(2 * d + f) + 6 * Math.Sin(2 * (-d + f + dp + ni)) +
        6 * Math.Sin(-2 * d + f + 2 * dp + ni) - 6 * Math.Sin(2 * d - 2 * f + ni) - 6 * Math.Sin(2 * d + ni) +
        5 * Math.Sin(-e + f) - 5 * Math.Sin(-2 * d + -e + 2 * dp + ni) -
        5 * Math.Sin(-2 * d + ni) - 5 * Math.Sin(2 * f + 2 * dp + ni) + 4 * Math.Sin(-2 * d + 2 * f + ni) +
        4 * Math.Sin(-2 * d + e + 2 * dp + ni) + 4 * Math.Sin(f - 2 * dp) - 4 * Math.Sin(-d + f)
        dksi = dksi - 4 * Math.Sin(-2 * d + e) - 4 * Math.Sin(d) + 3 * Math.Sin(f + 2 * dp) -
        3 * Math.Sin(2 * (-f + dp + ni)) - 3 * Math.Sin(-d - e + f) - 3 * Math.Sin(e + f) -
        3 * Math.Sin(-e + f + 2 * dp + 2 * ni) - 3 * Math.Sin(2 * d - e - f + 2 * dp + 2 * ni) -
        3 * Math.Sin(3 * f + 2 * dp + 2 * ni) - 3 * Math.Sin(2 * d - e + 2 * dp + 2 * ni)
        ' Dividing by 10000 turns the sum into arcseconds; ObliczDomy divides by 3600 again to get
        ' degrees.
        dksi = dksi / 10000

        'dee
        dee = (92025 + 8.9 * tn) * Math.Cos(ni) + (5736 - 3.1 * tn) * Math.Cos(2 * (-d + dp + ni)) +
        (977 - 0.5 * tn) * Math.Cos(2 * (dp + ni)) + (-895 + 0.5 * tn) * Math.Cos(2 * ni) + (54 - 0.1 * tn) * Math.Cos(e) -
        7 * Math.Cos(f) + (224 - 0.6 * tn) * Math.Cos(-2 * d + e + 2 * dp + 2 * ni) + 200 * Math.Cos(2 * dp + ni) +
        (129 - 0.1 * tn) * Math.Cos(f + 2 * dp + 2 * ni) + (-95 + 0.3 * tn) * Math.Cos(-2 * d - e + 2 * dp + 2 * ni) -
        70 * Math.Cos(-2 * d + 2 * dp + ni) - 53 * Math.Cos(-f + 2 * dp + 2 * ni) - 33 * Math.Cos(f + ni) +
        26 * Math.Cos(2 * d - f + 2 * dp + 2 * ni) + 32 * Math.Cos(-f + ni) + 27 * Math.Cos(f + 2 * dp + ni) -
        24 * Math.Cos(-2 * f + 2 * dp + ni) + 16 * Math.Cos(2 * (d + dp + ni)) + 13 * Math.Cos(2 * (f + dp + ni)) -
        12 * Math.Cos(-2 * d + f + 2 * dp + 2 * ni) - 10 * Math.Cos(-f + 2 * dp + ni) - 8 * Math.Cos(2 * d - f + ni) +
        7 * Math.Cos(2 * (-d + e + dp + ni)) + 9 * Math.Cos(e + ni) + 7 * Math.Cos(-2 * d + f + ni) + 6 * Math.Cos(-e + ni)
        dee = dee + 5 * Math.Cos(2 * d - f + 2 * dp + ni) + 3 * Math.Cos(2 * d + f + 2 * dp + 2 * ni) -
        3 * Math.Cos(e + 2 * dp + 2 * ni) + 3 * Math.Cos(-e + 2 * dp + 2 * ni) + 3 * Math.Cos(2 * d + 2 * dp + ni) -
        3 * Math.Cos(2 * (-d + f + dp + ni)) - 3 * Math.Cos(-2 * d + f + 2 * dp + ni) + 3 * Math.Cos(2 * d - 2 * f + ni) +
        3 * Math.Cos(2 * d + ni) + 3 * Math.Cos(-2 * d - e + 2 * dp + ni) + 3 * Math.Cos(-2 * d + ni) + 3 * Math.Cos(2 * f + 2 * dp + ni)
        ' dee gets the same scaling to arcseconds as dksi.
        dee = dee / 10000
    End Sub


    ''' <summary>
    ''' Prints z1, a time in minutes, as "HH:MM" or "HH:MM:SS" through hprint; the module-level g, f
    ''' and skd receive hours, minutes and seconds, and badf, badg and badd run between the split
    ''' and the lookup.
    ''' </summary>
    Sub oblczas(ByVal graph As Graphics)

        'Zamiana godzin, minut i sekund dziesietnych na dziesietne zwykle

        Dim cs As String

        ' Wraps z1 into one day of 1440 minutes, so 1500 becomes 60 and, because Int floors, -30
        ' becomes 1410.
        z1 = z1 - 1440 * Int(z1 / 1440)

        g = Int(z1 / 60)

        ' With seconds, the minutes are truncated and the remainder is rounded to whole seconds:
        ' z1 = 75.5 gives g = 1, f = 15, skd = 30. Without seconds, CInt rounds the minutes
        ' instead, so 59.7 gives f = 60 with g = 0.
        If liczSekundy Then
            f = Int(z1 - 60 * g)
            skd = CInt(60 * (z1 - 60 * g - f))
        Else
            f = CInt(z1 - 60 * g)
        End If

        badf()
        badg()

        badd()
        If liczSekundy Then
            ' ng is read as a table of two-character fields: value n takes characters 2n+1 and
            ' 2n+2, so each number is rendered by lookup rather than by formatting.
            cs = Mid(ng, 2 * g + 1, 2) & ":" & Mid(ng, 2 * f + 1, 2) & ":" & Mid(ng, 2 * skd + 1, 2)
            hprint(cs, graph)
        Else
            cs = Mid(ng, 2 * g + 1, 2) & ":" & Mid(ng, 2 * f + 1, 2)
            hprint(cs, graph)
        End If

    End Sub
    ''' <summary>
    ''' Chooses the symbol for one component of record ara(i): par picks which two-digit field of
    ''' the record is used, and that code is mapped to a token in wyraz and a value in lk.
    ''' </summary>
    Sub obliczArabskie(ByVal i As Int16, ByVal par As Byte)

        'Arabskie punkty

        Dim aszc = sA(1) - xA(1) - 360 * Int((sA(1) - xA(1)) / 360)

        ' aszc is sA(1) minus xA(1), wrapped into 0 to 360. par 0 returns with nothing changed,
        ' and a par above 3 skips the selection, so the code left in zecik by an earlier call is
        ' reused.
        Select Case par
            Case 0
                Exit Sub
            Case 1
                'Punkt
                zecik = Mid(ara(i), 1, 2)
            ' Characters 3–4 and 5–6 hold two alternative codes, and character 7 is a flag. "S" or
            ' blank always takes 3–4. "R" and "D" take 3–4 when dn is 43 or aszc is at least 180.
            ' With dn = 45 and aszc below 180, "R" takes 5–6 and "N" takes 3–4. Any other
            ' combination, such as "D" with dn = 45 and aszc below 180, matches no branch and
            ' keeps the previous zecik.
            Case 2
                'Fortuna w dzień
                If ((dn = 43 Or aszc >= 180) And (Mid(ara(i), 7, 1) = "R" Or Mid(ara(i), 7, 1) = "D")) Or Mid(ara(i), 7, 1) = "S" Or Mid(ara(i), 7, 1) = " " Then
                    zecik = Mid(ara(i), 3, 2)
                ElseIf dn = 45 And aszc < 180 And Mid(ara(i), 7, 1) = "R" Then
                    zecik = Mid(ara(i), 5, 2)
                ElseIf dn = 45 And aszc < 180 And Mid(ara(i), 7, 1) = "N" Then
                    zecik = Mid(ara(i), 3, 2)
                End If
            ' Mirrors case 2 branch for branch, so each condition picks the opposite field from
            ' the one the day variant takes.
            Case 3
                'Fortuna w nocy
                If ((dn = 43 Or aszc >= 180) And (Mid(ara(i), 7, 1) = "R" Or Mid(ara(i), 7, 1) = "D")) Or Mid(ara(i), 7, 1) = "S" Or Mid(ara(i), 7, 1) = " " Then
                    zecik = Mid(ara(i), 5, 2)
                ElseIf dn = 45 And aszc < 180 And Mid(ara(i), 7, 1) = "R" Then
                    zecik = Mid(ara(i), 3, 2)
                ElseIf dn = 45 And aszc < 180 And Mid(ara(i), 7, 1) = "N" Then
                    zecik = Mid(ara(i), 5, 2)
                End If

        End Select

        ' Code 0 means no component and returns before wyraz or lk change.
        If zecik = 0 Then Exit Sub

        ' Codes are mapped by range; below 15, the character of pla at that position is used with
        ' lk = 1.
        If zecik < 15 Then

            wyraz = Mid(pla, zecik, 1)

            lk = 1

        ElseIf zecik < 33 Then

            ' For example, code 24 gives "h4".
            wyraz = "h" & (zecik - 20).ToString
            lk = 0

        ElseIf zecik = 33 Or zecik = 34 Then

            wyraz = ">"
            lk = 4


        ElseIf zecik < 60 Then

            ' For example, code 45 gives "w5".
            wyraz = "w" & (zecik - 40).ToString
            lk = 0


        ElseIf zecik < 80 Then
            ' From 60 to 79, lk is 4: 61 and 62 are fixed tokens, 73 and 74 take characters 13 and
            ' 14 of pla4, and the rest take pla4 at zecik − 60, so 65 gives "d" plus its fifth
            ' character.
            lk = 4

            If zecik = 61 Then
                wyraz = "dA"
            ElseIf zecik = 62 Then
                wyraz = "dB" 'dyspozytor Księżyca
            ElseIf zecik = 73 Then
                wyraz = "w" & Mid(pla4, 13, 1)
            ElseIf zecik = 74 Then
                wyraz = "w" & Mid(pla4, 14, 1)
            Else
                wyraz = "d" & Mid(pla4, zecik - 60, 1)
            End If
        ElseIf zecik = 81 Then
            wyraz = "hA"
            lk = 4
        ElseIf zecik = 82 Then
            wyraz = "hB"
            lk = 4
        ElseIf zecik = 93 Then
            wyraz = "10°h3"
            lk = 0
        ElseIf zecik = 94 Then
            wyraz = "19P" & Mid(zzod4, 1, 1)
            lk = 4
        ElseIf zecik = 95 Then
            wyraz = "3P" & Mid(zzod4, 2, 1)
            lk = 4
        ElseIf zecik = 96 Then
            wyraz = "10P" & Mid(zzod4, 3, 1)
            lk = 4
        ElseIf zecik = 97 Then
            wyraz = "15P" & Mid(zzod4, 4, 1)
            lk = 4
        ElseIf zecik = 98 Then
            ' Codes 80, 83 to 92 and anything above 98 match no branch and leave wyraz and lk as
            ' they were.
            wyraz = "Vin"
            lk = 0
        End If

    End Sub
    ''' <summary>
    ''' Settles the house system for latitude bm, then computes MC, Ascendant and Vertex from lc and
    ''' eps. Beyond the threshold 90 − ekl, the chosen system may be replaced, and zsd records that
    ''' so a later call below the threshold restores sysd. When the result is "Bez domów", the
    ''' procedure returns before any angle is computed.
    ''' </summary>
    Sub ObliczAscendent()
        'Obliczanie Ascendentu i Vertexu

        If Math.Abs(bm) > 90 - ekl Then

            'Zablokowania wyboru systemu domów przez pobranie parametru lw (szerokość geogr. IF wybierana w Ustawieniach) 
            If lw = "v" And sd <> "Równe od Asc" And sd <> "Równe od MC" Then
                ' With lw = "v", any system other than the two equal-house ones is dropped without
                ' asking; bezdom "t" marks no houses.
                sd = "Bez domów"
                bezdom = "t"
                zsd = True
                Exit Sub
            Else
                ' Equal houses and Regiomontanus are kept at polar latitudes; other systems are
                ' switched or confirmed below.
                If (sd <> "Równe od Asc") And (sd <> "Równe od MC") And (sd <> "Regiomontanus") Then
                    ' For an empty chart with lw = "f", equal houses from the Ascendant are
                    ' imposed with only a notice.
                    If lw = "f" And horoskop = "pusty" Then
                        MsgBox("Dla szerokości podbiegunowych przyjęto system domów równych od Asc", MsgBoxStyle.Information, "Szerokość geograficzna powyżej koła podbiegunowego")
                        sd = "Równe od Asc"
                        bezdom = "a"
                        zsd = True
                    Else
                        ' Style 36 is a Yes/No question box: Yes keeps sysk and sets its bezdom
                        ' letter, while No falls back to no houses and returns.
                        If MsgBox("Dla szerokości podbiegunowych horoskop standardowo wykreślany jest bez domów" & vbCrLf & "Czy jednak wolisz zastosować zadeklarowany w ustawieniach programu system domów " & sysk & " ?", 36, "Szerokość geograficzna powyżej koła podbiegunowego") = vbYes Then
                            sd = sysk
                            If sd = "Równe od Asc" Then
                                bezdom = "a"
                            ElseIf sd = "Równe od MC" Then
                                bezdom = "m"
                            ElseIf sd = "Całoznakowe" Then
                                bezdom = "c"
                            Else
                                bezdom = "n"
                            End If
                            zsd = True
                        Else
                            sd = "Bez domów"
                            bezdom = "t"
                            zsd = True
                            Exit Sub
                        End If
                    End If
                End If
            End If
        Else
            ' Below the threshold, only an earlier override (zsd True) restores sysd, using the
            ' same letter mapping; the notice is skipped for lw = "v".
            If Math.Abs(bm) <= 90 - ekl And zsd Then
                sd = sysd
                If sd = "Równe od Asc" Then
                    bezdom = "a"
                ElseIf sd = "Równe od MC" Then
                    bezdom = "m"
                ElseIf sd = "Całoznakowe" Then
                    bezdom = "c"
                Else
                    bezdom = "n"
                End If
                zsd = False
                If lw <> "v" Then
                    MsgBox("Powrócono do zadeklarowanego systemu domów, zmienionego powyżej koła podbiegunowego", MsgBoxStyle.Information, "Szerokość geograficzna pomiżej koła podbiegunowego")
                End If
            End If
        End If

        'MC
        x1 = lc
        ' astwer takes lc in x1, and its y1 is stored as the MC both in medc and in x(10).
        astwer()
        medc = y1

        x(10) = y1

        'obliczanie i zachowanie w zmiennej Ascendentu i Vertexu

        'Ascendent
        z1 = Math.Tan(bm * q) * Math.Tan(eps) + Math.Sin(lc * q)

        ' z1 is tan(bm)·tan(eps) + sin(lc): bm and lc are converted by q, but eps is used
        ' directly, so it must already be in radians. When z1 is 0, ±90 is taken from the sign of
        ' −cos(lc) instead of dividing.
        If z1 <> 0 Then

            x1 = Math.Atan(-Math.Cos(lc * q) / z1) / q

        Else
            x1 = 90 * Math.Sign(-Math.Cos(lc * q))
        End If

        ' Math.Atan yields only −90 to 90, so x1 is fixed only up to 180 degrees; wer gets the MC
        ' in z1 beside it, and its y1 becomes the Ascendant.
        z1 = x(10)
        wer()
        ascendent = y1
        x(1) = y1


        'ASC dla astr. heliocentrycznej
        'ASC i MC możliwe te lepsze wartości

        If lw = "r" And aw = "l" Then
            ' For lw = "r" with aw = "l", Ascendant and MC are copied to s(13) and s(14), shifted
            ' by aya when ved is set and then wrapped: 10 − 24 = −14 gives −14 − 360·Int(−14/360)
            ' = 346.
            s(13) = x(1) : s(14) = x(10)
            If ved Then
                s(13) = s(13) - aya
                s(13) = s(13) - 360 * Int(s(13) / 360)
                s(14) = s(14) - aya
                s(14) = s(14) - 360 * Int(s(14) / 360)
            End If
        End If

        'Vertex
        Dim a As Double, lv As Double
        ' The Vertex reuses the Ascendant formula with lc turned half a circle and the latitude
        ' replaced by its complement; for example, lc = 250 gives lv = 70, and bm = 52 gives a =
        ' 38.
        lv = lc + 180 - 360 * Int((lc + 180) / 360)
        a = 90 - bm
        z1 = Math.Tan(a * q) * Math.Tan(eps) + Math.Sin(lv * q)

        ' a has to feed z1 above before being reused here as the arctangent of tan(lv)/cos(eps).
        ' The two lines below move it into lv's quadrant: lv = 200 has Int(lv/90) = 2 and gets 180
        ' added, while lv = 300 has 3 and gets 360 added to its negative arctangent.
        a = Math.Atan(Math.Tan(lv * q) / Math.Cos(eps)) / q

        If Int(lv / 90) = 1 Or Int(lv / 90) = 2 Then a = a + 180 'To znaczy, ze Vertex jest w II oraz III cwiartce
        If Int(lv / 90) = 3 Then a = a + 360 'To znaczy, ze Vertex jest w IV cwiartce

        If z1 <> 0 Then
            x1 = Math.Atan(-Math.Cos(lv * q) / z1) / q
        Else
            x1 = 90 * Math.Sign(-Math.Cos(lv * q))
        End If

        ' That quadrant-corrected angle takes the place the MC had for the Ascendant, going to wer
        ' in z1.
        z1 = a

        wer()

        ' vx goes to s(19) without any aya shift.
        vx = y1

        'tablicy s nie będziemy przesuwać bo Vertex do niej i tak nie trafia (od tego jest u nas tablica vt)
        s(19) = vx
    End Sub

    ''' <summary>
    ''' Builds the local sidereal angle lc for the chart moment and then runs ObliczAscendent on it.
    ''' The helper calls come first because the lines below read jd, dksi and eps.
    ''' </summary>
    Sub ObliczDomy()

        datajul()

        ' t0 counts centuries of 36525 days from JD 2451545, so JD 2469807.5 gives 0.5.
        t0 = (jd - 2451545) / 36525

        gdwa()
        uni()
        nutacja()
        epsylon()

        'Liczenie łaciny centralnej

        lc = 100.46061837 + 36000.770053608 * t0 + 0.000387933 * t0 ^ 2 - t0 ^ 3 / 38710000

        ' lc starts as a cubic in t0, in degrees; dksi·cos(eps) is divided by 3600 to bring
        ' arcseconds to degrees.
        lc = lc + dksi * Math.Cos(eps) / 3600
        ' lm and g2 scaled by 15 are added before wrapping into 0 to 360; lg is that angle divided
        ' by 15.
        lc = lc + lm + 15 * g2
        lc = lc - 360 * Int(lc / 360)
        ' With sc = "m", lm is swapped for lmrad after the wrap, so this lc is not rewrapped.
        If sc = "m" Then lc = lc - lmrad + lm
        lg = lc / 15

        ' rownanieCzasu(1) runs only in that same mode, before ObliczAscendent reads lc.
        If sc = "m" Then rownanieCzasu(1)
        'tablice nieprzesunięte
        ObliczAscendent()

    End Sub
End Module
