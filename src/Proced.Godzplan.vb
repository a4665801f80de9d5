' Finds the planetary hour for the current chart time and draws its symbol. It gets the rising and
' setting of a chosen body (the Sun unless the mode picks the Moon, a planet or body 6, 11 or 12),
' then works out which twelfth of the day or of the night the chart time falls in, combines that
' with the weekday, and stores the result as godzpl from 1 to 7, or 0 when bezdom1 is "t".
' Positions for the day before, the day itself and the day after sit in slots 0 to 2 of
' alfagp/deltagp and are interpolated while iterative corrections settle each event time. If the
' chart time is before rising or after setting, the date is moved by one day and control jumps
' back to Ponow, so the neighbouring day's event bounds the night. Several modes leave early with
' only the rise and set times in gw/fw/skdw and gz/fz/skdz.
Partial Module Proced


    Public Sub godzplan(ByVal graph As Graphics)

        Dim i, k As Integer
        Dim pl As Byte
        ' The *Pam copies hold the caller's date, time and seconds, so the one-day shift made
        ' before jumping back to Ponow can be undone at the end; dtPam keeps only the weekday of
        ' the original date.
        Dim yPam, mPam, dPam, gPam, fPam, skdPam As Integer
        Dim dtPam As Short
        Dim dzt, dtu, dtp, datastart As Double
        Dim rekstart, rekend, rekzakt, kamin, icz1 As Double
        ' sw(0) is the transit and sw(1)/sw(2) the rising/setting, first as fractions of the day
        ' and later as hours; u holds the sidereal time at each event.
        Dim sw(2), u(2), tp, tt As Double
        Dim cp, cz, cikp, jdPam As Double
        Dim alfag, alfah As Double
        Dim st As Integer
        Dim czas As String
        Dim skdw, skdz As Integer
        Dim tb As String
        Dim pom As Boolean
        pom = False
        If bezdom1 = "t" Then
            godzpl = 0
            Exit Sub
        End If
        ' ved is cleared while computing and restored from pom on most exits.
        pom = ved
        ved = False
        ha90 = False
        ' alfah is the altitude at which the body counts as risen. Val(bw) = 1 gives -0.8333, any
        ' other value except 2 gives -0.5667, and 2 leaves it unset here; the Moon branch below
        ' replaces it on every pass.
        If horoskop = "horyzont" Or bw = "anelek" Then
            If Val(bw) = 1 Then
                alfah = -0.8333
            ElseIf Val(bw) <> 2 Then
                alfah = -0.5667
            End If
        Else
            alfah = 0
        End If
        ' pl picks the body whose rising and setting are used; modes not listed fall back to the
        ' Sun after a first schowek call.
        If horoskop = "horyzont" Then
            pl = CByte(bw)
        ElseIf bw = "Leonowe" Then
            pl = 2
        ElseIf bw = "anelek" Then
            pl = ipoz
        ElseIf horoskop = "agnihotra" Or Left(horoskop, 6) = "tattwy" Or horoskop = "godzinaplanetarna" Then
            pl = 1
        Else
            elekt = 0
            schowek()
            ' elekt = 2 marks that schowek ran on entry; failure exits call it again with elekt =
            ' 2, and the success path calls it with elekt = 1.
            elekt = 2
            pl = 1
        End If
        k = 0
        ' tb "n" marks the first pass; it becomes "t" once the date has been shifted to a
        ' neighbouring day.
        tb = "n"
        yPam = y
        mPam = m
        dPam = d
        gPam = g
        fPam = f
        skdPam = skd
        czas = sc
        datajul()
        ' jdPam keeps the Julian day of the original date so it can be restored after any shift.
        jdPam = jd
Ponow:
        datajul()
        SprawdzDzienTygodnia(d, m, y)
        ' Only the first pass records the weekday, so dtPam always belongs to the chart's own date
        ' even after d has moved.
        If tb = "n" Then
            dtPam = dt
        End If
        ' v counts days from 2451545 (J2000.0) and tn converts them to Julian centuries for
        ' nutacja and epsylon.
        v = jd - 2451545
        tn = v / 36525
        nutacja()
        epsylon()

        tt = tn
        cp = 100.46061837 + 36000.770053608 * tt + 0.000387933 * tt ^ 2 - tt ^ 3 / 38710000 'cp to GMST w 2000.0
        ' dksi is in arcseconds, so dividing by 3600 gives the nutation correction in degrees and
        ' turns mean into apparent sidereal time.
        cp = cp + dksi * Math.Cos(eps) / 3600
        If sc = "m" Then
            rownanieCzasu(0)
            ' For sc "m", popczas is taken as hours, converted at 15 degrees per hour and scaled
            ' by the sidereal-to-solar ratio.
            cp = cp - 15 * popczas * 1.00273790935
        End If
        ' Reduces to 0..360; 725.3 becomes 725.3 - 720 = 5.3.
        cp = cp - 360 * Int(cp / 360)
        jde = jd
        ' Bodies 6, 11 and 12 are computed only for Julian days from 2407715.5 up to 2488068;
        ' outside that range the routine stops with gFlag = 0.
        If (jd < 2407715.5 Or jd >= 2488068) And (pl = 6 Or pl = 11 Or pl = 12) Then
            MsgBox(Trim(Mid(planetyy, 7 * pl - 6, 7)) + " poza zakresem dat obliczeń", MsgBoxStyle.Exclamation, "Obliczanie pozycji planet")
            gFlag = 0
            Exit Sub
        End If
        ' In the consecutive-day mode (lw "f"), positions are shifted back one day so that only
        ' the following day needs computing; first-of-year, calendar and listed modes recompute
        ' all three.
        If lw = "f" And Not (d = 1 And m = 1 Or (odkryj = "kalendarzBio") And (d = 1) And (m = mp) Or bw = "Leonowe" Or bw = "anelek" Or (Val(aw) > 3 And Val(aw) < 8) Or aw = "10" Or aw = "11" Or horoskop = "zacma" Or horoskop = "fazy" Or horoskop = "aspekty" Or horoskop = "ingresy") Then
            alfagp(0) = alfagp(1)
            deltagp(0) = deltagp(1)
            alfagp(1) = alfagp(2)
            deltagp(1) = deltagp(2)
        End If
        ' CInt(True) is -1, so a true condition makes the loop start at 1 - 2 = -1 and fill slots
        ' 0, 1 and 2 (days jde-1, jde, jde+1); otherwise only i = 1 fills slot 2.
        For i = 1 + 2 * CInt(lw <> "f" Or (lw = "f" And ((d = 1 And m = 1) Or (odkryj = "kalendarzBio") And (d = 1) And (m = mp) Or (Val(aw) > 3 And Val(aw) < 8) Or aw = "10" Or aw = "11")) Or bw = "Leonowe" Or bw = "anelek" Or horoskop = "zacma" Or horoskop = "fazy" Or horoskop = "aspekty" Or horoskop = "ingresy") To 1
            jd = jde + i
            v = jd - 2451545
            tn = v / 36525
            nutacja()
            epsylon()
            If pl = 1 Then 'Słońce
                ipoz = 1
                slonce()
            ElseIf pl = 2 Then 'Księżyc
                ipoz = 2
                ksiezyc()
                If horoskop = "horyzont" Or bw = "Leonowe" Or bw = "anelek" Then
                    ' The Moon's horizon altitude depends on R(2), so it changes from day to day;
                    ' the value from the last pass (i = 1) is the one used.
                    alfah = 6.397635000000001 / R(2) / 3600 - 0.5667
                Else
                    alfah = 0.0
                End If
            ElseIf pl = 6 Or pl = 11 Or pl = 12 Then  'Plutoidy
                ipoz = pl
                obliczPlanetoidy()
                ' The index maps the body to its slot: pl = 6 gives 1, pl = 12 gives 1 + 5 = 6,
                ' and pl = 11 gives 1 + 6 = 7.
                alfagp(i + 1) = rekta(1 - 5 * CInt(pl = 12) - 6 * CInt(pl = 11))
                deltagp(i + 1) = dekpla(1 - 5 * CInt(pl = 12) - 6 * CInt(pl = 11))
            Else
                ipoz = 1
                slonce()
                ipoz = pl
                WczytWspPlanet(ipoz)
                ipoz = pl
                alfagp(i + 1) = rek(pl)
                deltagp(i + 1) = ygrek(pl)
            End If
            If pl = 1 Or pl = 2 Then
                ' Converts ecliptic longitude s and latitude va to right ascension through the
                ' tangent form; when the denominator is negative, CInt gives -1 and pi is added to
                ' move the angle into the right quadrant.
                alfag = Math.Cos(eps) * Math.Cos(va(ipoz) * q) * Math.Sin(s(ipoz) * q) - Math.Sin(eps) * Math.Sin(va(ipoz) * q)
                alfag = alfag / (Math.Cos(va(ipoz) * q) * Math.Cos(s(ipoz) * q))
                alfag = Math.Atan(alfag) - pi * (CInt(Math.Cos(va(ipoz) * q) * Math.Cos(s(ipoz) * q) < 0))
                alfag = alfag / q
                ' At exact multiples of 90 degrees cos(s) is zero, so the longitude itself is
                ' taken as the right ascension.
                If Int(s(ipoz) / 90) = s(ipoz) / 90 Then
                    alfag = s(ipoz)
                Else
                    alfag = alfag - 360 * Int(alfag / 360)
                End If

                alfagp(i + 1) = alfag
                deltagp(i + 1) = Math.Sin(va(ipoz) * q) * Math.Cos(eps) + Math.Sin(eps) * Math.Cos(va(ipoz) * q) * Math.Sin(z(ipoz) * q)
                ' atan(x / sqrt(1 - x^2)) is arcsin(x), giving declination in degrees.
                deltagp(i + 1) = Math.Atan(deltagp(i + 1) / Math.Sqrt(1 - deltagp(i + 1) * deltagp(i + 1))) / q
            End If

        Next i
        ' Cosine of the hour angle at which the body reaches alfah, using latitude bm and the
        ' middle day's declination.
        cikp = (Math.Sin(alfah * q) - Math.Sin(bm * q) * Math.Sin(deltagp(1) * q)) / (Math.Cos(bm * q) * Math.Cos(deltagp(1) * q))
        ' Above 1 the body never climbs to alfah on this date; below -1 (next branch) it never
        ' drops to it. Either way no event times exist.
        If cikp > 1 Then
            If lw = "f" And (aw = "9" Or aw = "11" Or aw = "15") Then
                hcls(graph)
            End If
            If ipoz = 2 Then
                If horoskop = "horyzont" Then
                    MsgBox("Zbyt duża szerokość geograficzna dla obliczeń wschodu / zachodu" & vbCr & vbLf & "Dla tej szerokości geograficznej " & Mid(planetyy, 7 * CInt(ipoz) - 6, 7) & " może nie wschodzić / zachodzić" & vbCr & vbLf & "Czasy wschodu i zachodu nie będą obliczane", MsgBoxStyle.Information, "Obliczanie czasu wschodu i zachodu")
                ElseIf horoskop = "pusty" Then
                    MsgBox("Zbyt duża szerokość geograficzna dla obliczeń wschodu / zachodu" & vbCr & vbLf & "Dla tej szerokości geograficznej " & Mid(planetyy, 7 * CInt(ipoz) - 6, 7) & " może nie wschodzić / zachodzić" & vbCr & vbLf & "Planety nad horyzontem nie będą obliczane", MsgBoxStyle.Information, "Obliczanie czasu wschodu i zachodu")
                Else
                    MsgBox("Zbyt duża szerokość geograficzna dla obliczeń wschodu / zachodu" & vbCr & vbLf & "Dla tej szerokości geograficznej " & Mid(planetyy, 7 * CInt(ipoz) - 6, 7) & " może nie wschodzić / zachodzić" & vbCr & vbLf & "Doba księżycowa nie będzie obliczana", MsgBoxStyle.Information, "Obliczanie czasu wschodu i zachodu")
                End If
            ElseIf horoskop = "agnihotra" Then
                MsgBox("Zbyt duża szerokość geograficzna dla obliczeń wschodu / zachodu" & vbCr & vbLf & "Dla tej szerokości geograficznej " & Mid(planetyy, 7 * CInt(ipoz) - 6, 7) & " może nie wschodzić / zachodzić" & vbCr & vbLf & "Agnihotra nie będzie obliczana", MsgBoxStyle.Information, "Obliczanie czasu wschodu i zachodu")
            ElseIf horoskop = "tattwy" Then
                MsgBox("Zbyt duża szerokość geograficzna dla obliczeń wschodu / zachodu" & vbCr & vbLf & "Dla tej szerokości geograficznej " & Mid(planetyy, 7 * CInt(ipoz) - 6, 7) & " może nie wschodzić / zachodzić" & vbCr & vbLf & "Tattwy nie będą obliczane", MsgBoxStyle.Information, "Obliczanie czasu wschodu i zachodu")
            ElseIf horoskop = "horyzont" Then
                MsgBox("Zbyt duża szerokość geograficzna dla obliczeń wschodu / zachodu" & vbCr & vbLf & "Dla tej szerokości geograficznej " & Mid(planetyy, 7 * CInt(ipoz) - 6, 7) & " może nie wschodzić / zachodzić" & vbCr & vbLf & "Czasy wschodu i zachodu nie będą obliczane", MsgBoxStyle.Information, "Obliczanie czasu wschodu i zachodu")
            ElseIf horoskop = "pusty" Then
                MsgBox("Zbyt duża szerokość geograficzna dla obliczeń wschodu / zachodu" & vbCr & vbLf & "Dla tej szerokości geograficznej " & Mid(planetyy, 7 * CInt(ipoz) - 6, 7) & " może nie wschodzić / zachodzić" & vbCr & vbLf & "Planety nad horyzontem nie będą obliczane", MsgBoxStyle.Information, "Obliczanie czasu wschodu i zachodu")
            Else
                MsgBox("Zbyt duża szerokość geograficzna dla obliczeń wschodu / zachodu" & vbCr & vbLf & "Dla tej szerokości geograficznej " & Mid(planetyy, 7 * CInt(ipoz) - 6, 7) & " może nie wschodzić / zachodzić" & vbCr & vbLf & "Godzina planetarna nie będzie obliczana", MsgBoxStyle.Information, "Obliczanie czasu wschodu i zachodu")
            End If
            ' ha90 = True tells callers the times were not found.
            ha90 = True
            ved = pom
            If elekt = 2 Then
                schowek()
                elekt = 0
                Exit Sub
            End If
            If lw = "f" And (aw = "9" Or aw = "11" Or aw = "15") Then
                frmAstrolog.Hide()
                frm1.Close()
                gFlag = 0
            End If
            ' Jumps to the end, skipping all time and hour computation.
            GoTo 1
        ElseIf cikp < -1 Then
            If ipoz = 2 Then
                If horoskop = "horyzont" Then
                    MsgBox("Zbyt duża szerokość geograficzna dla obliczeń wschodu / zachodu" & vbCr & vbLf & "Dla tej szerokości geograficznej " & Mid(planetyy, 7 * CInt(ipoz) - 6, 7) & " może nie wschodzić / zachodzić" & vbCr & vbLf & "Czasy wschodu i zachodu nie będą obliczane", MsgBoxStyle.Information, "Obliczanie czasu wschodu i zachodu")
                ElseIf horoskop = "pusty" Then
                    MsgBox("Zbyt duża szerokość geograficzna dla obliczeń wschodu / zachodu" & vbCr & vbLf & "Dla tej szerokości geograficznej " & Mid(planetyy, 7 * CInt(ipoz) - 6, 7) & " może nie wschodzić / zachodzić" & vbCr & vbLf & "Planety nad horyzontem nie będą obliczane", MsgBoxStyle.Information, "Obliczanie czasu wschodu i zachodu")
                Else
                    MsgBox("Zbyt duża szerokość geograficzna dla obliczeń wschodu / zachodu" & vbCr & vbLf & "Dla tej szerokości geograficznej " & Mid(planetyy, 7 * CInt(ipoz) - 6, 7) & " może nie wschodzić / zachodzić" & vbCr & vbLf & "Doba księżycowa nie będzie obliczana", MsgBoxStyle.Information, "Obliczanie czasu wschodu i zachodu")
                End If
            ElseIf horoskop = "agnihotra" Then
                MsgBox("Zbyt duża szerokość geograficzna dla obliczeń wschodu / zachodu" & vbCr & vbLf & "Dla tej szerokości geograficznej " & Mid(planetyy, 7 * CInt(ipoz) - 6, 7) & " może nie wschodzić / zachodzić" & vbCr & vbLf & "Agnihotra nie będzie obliczana", MsgBoxStyle.Information, "Obliczanie czasu wschodu i zachodu")
            ElseIf horoskop = "tattwy" Then
                MsgBox("Zbyt duża szerokość geograficzna dla obliczeń wschodu / zachodu" & vbCr & vbLf & "Dla tej szerokości geograficznej " & Mid(planetyy, 7 * CInt(ipoz) - 6, 7) & " może nie wschodzić / zachodzić" & vbCr & vbLf & "Tattwy nie będą obliczane", MsgBoxStyle.Information, "Obliczanie czasu wschodu i zachodu")
            ElseIf horoskop = "horyzont" Then
                MsgBox("Zbyt duża szerokość geograficzna dla obliczeń wschodu / zachodu" & vbCr & vbLf & "Dla tej szerokości geograficznej " & Mid(planetyy, 7 * CInt(ipoz) - 6, 7) & " może nie wschodzić / zachodzić" & vbCr & vbLf & "Czasy wschodu i zachodu nie będą obliczane", MsgBoxStyle.Information, "Obliczanie czasu wschodu i zachodu")
            ElseIf horoskop = "pusty" Then
                MsgBox("Zbyt duża szerokość geograficzna dla obliczeń wschodu / zachodu" & vbCr & vbLf & "Dla tej szerokości geograficznej " & Mid(planetyy, 7 * CInt(ipoz) - 6, 7) & " może nie wschodzić / zachodzić" & vbCr & vbLf & "Planety nad horyzontem nie będą obliczane", MsgBoxStyle.Information, "Obliczanie czasu wschodu i zachodu")
            Else
                MsgBox("Zbyt duża szerokość geograficzna dla obliczeń wschodu / zachodu" & vbCr & vbLf & "Dla tej szerokości geograficznej " & Mid(planetyy, 7 * CInt(ipoz) - 6, 7) & " może nie wschodzić / zachodzić" & vbCr & vbLf & "Godzina planetarna nie będzie obliczana", MsgBoxStyle.Information, "Obliczanie czasu wschodu i zachodu")
            End If
            ha90 = True
            ved = pom
            If elekt = 2 Then
                schowek()
                elekt = 0
                Exit Sub
            End If
            If lw = "f" And (aw = "9" Or aw = "11" Or aw = "15") Then
                frmAstrolog.Hide()
                frm1.Close()
                gFlag = 0
            End If
            GoTo 1
        Else
            ' Arccosine through atan; a negative result gets 180 added, e.g. cikp = -0.5 gives
            ' atan(-1.732) = -60, then 120.
            cikp = Math.Atan(Math.Sqrt(1 - cikp * cikp) / cikp) / q
            cikp = cikp - 180 * CInt(cikp < 0)
            ' Transit as a fraction of the day. Each fraction is wrapped once into 0..1, e.g. -0.3
            ' becomes -0.3 - (-1) = 0.7.
            sw(0) = (alfagp(1) - lm - cp) / 360
            sw(0) = sw(0) - CInt(sw(0) < 0) + CInt(sw(0) > 1)
            sw(1) = sw(0) - cikp / 360
            sw(1) = sw(1) - CInt(sw(1) < 0) + CInt(sw(1) > 1)
            sw(2) = sw(0) + cikp / 360
            sw(2) = sw(2) - CInt(sw(2) < 0) + CInt(sw(2) > 1)
            jd = jde
            ' After dete(), dte is added to each event fraction to form the interpolation
            ' argument.
            dete()
            For i = 1 To 2
                icz1 = 1
                ' Repeats until the correction is no more than 1/2880 day, which is 30 seconds.
                Do While Math.Abs(icz1) > 1 / 2880
                    ' Sidereal time at the trial event time; 360.985647 degrees is one solar day
                    ' of sidereal rotation.
                    u(i) = cp + 360.985647 * sw(i)
                    u(i) = u(i) - 360 * Int(u(i) / 360)
                    tp = sw(i) + dte
                    dzt = alfagp(1) - alfagp(0)
                    ' Differences across the 0/360 boundary are unwrapped, e.g. 359 then 1 gives
                    ' -358, corrected to +2.
                    If Math.Abs(dzt) > 180 Then
                        dzt = dzt - 360 * Math.Sign(dzt)
                    End If
                    dtu = alfagp(2) - alfagp(1)
                    If Math.Abs(dtu) > 180 Then
                        dtu = dtu - 360 * Math.Sign(dtu)
                    End If
                    dtp = dtu - dzt
                    ' Three-point interpolation around the middle day: y1 + n(a + b + n·c)/2, with
                    ' a and b the successive differences and c = b - a.
                    alfagp(3) = alfagp(1) + (tp * (dzt + dtu + tp * dtp)) / 2
                    alfagp(3) = alfagp(3) - 360 * Int(alfagp(3) / 360)
                    dzt = deltagp(1) - deltagp(0)
                    dtu = deltagp(2) - deltagp(1)
                    dtp = dtu - dzt
                    deltagp(3) = deltagp(1) + (tp * (dzt + dtu + tp * dtp)) / 2
                    ' Local hour angle, sidereal time plus lm minus right ascension, brought into
                    ' -180..180.
                    rekzakt = u(i) + lm - alfagp(3)
                    rekzakt = rekzakt + 360 * CInt(rekzakt > 180) - 360 * CInt(rekzakt < -180)
                    cz = Math.Sin(bm * q) * Math.Sin(deltagp(3) * q) + Math.Cos(bm * q) * Math.Cos(deltagp(3) * q) * Math.Cos(rekzakt * q)
                    ' Altitude of the body at the trial time, again arcsine through atan.
                    cz = Math.Atan(cz / Math.Sqrt(1 - cz * cz)) / q
                    ' Correction to the day fraction: the altitude error divided by the rate at
                    ' which altitude changes with time.
                    icz1 = (cz - alfah) / (360 * Math.Cos(deltagp(3) * q) * Math.Cos(bm * q) * Math.Sin(rekzakt * q))
                    sw(i) = sw(i) + icz1
                Loop
            Next i
            ' Converted to hours; a magnitude above 48 means the iteration ran away, and the
            ' routine leaves with ha90 set.
            sw(1) = 24 * sw(1)
            If Math.Abs(sw(1)) > 48 Then
                If ipoz = 2 Then
                    MsgBox("Zbyt duża szerokość geograficzna dla obliczeń wschodu / zachodu" & vbCr & vbLf & "Dla tej szerokości geograficznej " & Mid(planetyy, 7 * CInt(ipoz) - 6, 7) & " może nie wschodzić / zachodzić" & vbCr & vbLf & "Nie można obliczyć Doby księżycowej", MsgBoxStyle.Information, "Obliczanie czasu wschodu i zachodu")
                Else
                    MsgBox("Zbyt duża szerokość geograficzna dla obliczeń wschodu / zachodu" & vbCr & vbLf & "Dla tej szerokości geograficznej " & Mid(planetyy, 7 * CInt(ipoz) - 6, 7) & " może nie wschodzić / zachodzić", MsgBoxStyle.Information, "Obliczanie czasu wschodu i zachodu")
                End If
                ha90 = True
                If elekt = 2 Then
                    schowek()
                    elekt = 0
                End If
                ved = pom
                Exit Sub
            End If
            ' g is zeroed and the whole time goes into f as minutes before badf(); g and f are
            ' then read as the rising hour and minute.
            g = 0
            '++++++++++++++++++++++++++++++++++++++
            If liczSekundy = True And horoskop <> "godzinaplanetarna" And horoskop <> "agnihotra" And Not (lw = "f" And (aw = "9" Or aw = "15")) Or horoskop = "tattwydzienne" Then
                ' Seconds are the rounding remainder, e.g. 6.7525 h gives f = 405 and skd = 24309
                ' - 24300 = 9; when f rounds up, skd comes out negative.
                f = CInt(60 * sw(1))
                skd = CInt(3600 * sw(1) - 60 * f)
            Else
                f = CInt(60 * sw(1))
                skd = 0
            End If
            '++++++++++++++++++++++++++++++++++++++++
            badf()
            gw = g
            fw = f
            skdw = skd
            ' The daytime tattwa mode needs only the rising, so it stops here.
            If horoskop = "tattwydzienne" Then
                ved = pom
                GoTo 1
            End If

            sw(2) = 24 * sw(2)
            If Math.Abs(sw(2)) > 48 Then
                If ipoz = 2 Then
                    MsgBox("Zbyt duża szerokość geograficzna dla obliczeń wschodu / zachodu" & vbCr & vbLf & "Dla tej szerokości geograficznej " & Mid(planetyy, 7 * CInt(ipoz) - 6, 7) & " może nie wschodzić / zachodzić" & vbCr & vbLf & "Nie można obliczyć Doby księżycowej", MsgBoxStyle.Information, "Obliczanie czasu wschodu i zachodu")
                Else
                    MsgBox("Zbyt duża szerokość geograficzna dla obliczeń wschodu / zachodu" & vbCr & vbLf & "Dla tej szerokości geograficznej " & Mid(planetyy, 7 * CInt(ipoz) - 6, 7) & " może nie wschodzić / zachodzić", MsgBoxStyle.Information, "Obliczanie czasu wschodu i zachodu")
                End If
                ha90 = True
                If elekt = 2 Then
                    schowek()
                    elekt = 0
                End If
                ved = pom
                Exit Sub
            End If

            g = 0
            '+++++++++++++++++++++++++++++++++++++++++++++
            If liczSekundy = True And horoskop <> "godzinaplanetarna" And horoskop <> "agnihotra" And Not (lw = "f" And (aw = "9" Or aw = "15")) Then
                f = CInt(60 * sw(2))
                skd = CInt(3600 * sw(2) - 60 * f)
            Else
                f = CInt(60 * sw(2))
                skd = 0
            End If
            '+++++++++++++++++
            f = f
            badf()
            gz = g
            fz = f
            skdz = skd
            ' And binds tighter than Or: this exits for Leonowe, for anelek outside astrokar, and
            ' for lw "f" with aw "11".
            If bw = "Leonowe" Or bw = "anelek" And horoskop <> "astrokar" Or lw = "f" And aw = "11" Then
                ved = pom
                Exit Sub
            End If
            ' These modes only need rise and set times in zone time; they leave here without
            ' computing godzpl.
            If lw = "f" And (aw = "9" Or aw = "15") Or horoskop = "godzinaplanetarna" Then
                If scpam <> "m" Then
                    sc = "0"
                    ' sc "0" with g = 12 and f = 0 sets a noon time for SprawdzStrefe.
                    g = 12
                    f = 0
                    ' With a positive tetka, the zone is looked up again only in the months
                    ' mtab1/mtab2 (or when either is 0); otherwise the stored zone scpam is
                    ' reused.
                    If Val(tetka) > 0 Then
                        If m = mtab1 Or m = mtab2 Or mtab1 = 0 Or mtab2 = 0 Then
                            zmiana = "u"
                            SprawdzStrefe(2)
                            scpam = sc
                        Else
                            sc = scpam
                        End If
                    Else
                        If tetetka = "m" Then
                            sc = "m"
                        ElseIf tetetka = "n" Or Val(tetka) = 0 Then
                            sc = "0"
                        End If
                    End If
                    scpam = sc
                    ' Whole-hour offsets are added to the hours; rising is brought back below 24
                    ' and setting back above -1, e.g. 23 + 2 = 25 becomes 1. Val("m") is 0, so "m"
                    ' leaves the times unchanged.
                    If Val(sc) = Int(Val(sc)) Then
                        gw = CInt(gw + Val(sc))
                        gw = gw + 24 * CInt(gw > 23)
                        gz = CInt(gz + Val(sc))
                        gz = gz - 24 * CInt(gz < 0)
                    Else
                        ' Fractional offsets are applied in minutes and passed through badf()
                        ' again to give hours and minutes.
                        g = 0
                        f = CInt(fw + 60 * (gw + Val(sc)))
                        badf()
                        fw = f
                        gw = g
                        gw = gw + 24 * CInt(gw > 23)
                        g = 0

                        f = CInt(fz + 60 * (gz + Val(sc)))

                        badf()
                        fz = f
                        gz = g
                        gz = gz - 24 * CInt(gz < 0)
                    End If
                End If
                ' dt is reset to the original date's weekday before leaving.
                dt = dtPam
                ved = pom
                Exit Sub
            Else
                If Val(sc) = Int(Val(sc)) Then
                    gw = CInt(gw + Val(sc))
                    gw = gw + 24 * CInt(gw > 23)
                    gz = CInt(gz + Val(sc))
                    gz = gz - 24 * CInt(gz < 0)
                Else
                    g = 0
                    f = CInt(fw + 60 * (gw + Val(sc)))
                    badf()
                    fw = f
                    gw = g
                    gw = gw + 24 * CInt(gw > 23)
                    g = 0

                    f = CInt(fz + 60 * (gz + Val(sc)))

                    badf()
                    fz = f
                    gz = g
                    gz = gz - 24 * CInt(gz < 0)
                End If
                ' Rising (rekstart) and setting (kamin) as minutes from midnight, seconds included
                ' as fractions.
                rekstart = 60 * gw + fw + skdw / 60
                kamin = 60 * gz + fz + skdz / 60
                ' On the second pass, the neighbouring day's times are now in rekstart/kamin, so
                ' control goes straight to the hour count.
                If tb <> "n" Then GoTo 2
                rekend = 60 * gPam + fPam + skdPam / 60
                ' k = 1 means the time is before rising (night after the previous day's setting),
                ' k = 3 after setting (night before the next rising), k = 2 daytime; datastart
                ' keeps the bounding event of the original day.
                If rekend < rekstart Then
                    k = 1
                    datastart = rekstart
                ElseIf rekend > kamin Then
                    k = 3
                    datastart = kamin
                Else
                    k = 2
                End If
                If k = 2 Then GoTo 2
                tb = "t"
                ' k = 1 moves one day back and k = 3 one day forward, then the whole computation
                ' is redone from Ponow.
                d = d + CInt(k = 1) - CInt(k = 3)
            End If
            GoTo Ponow
2:
            ' Each branch leaves rekstart as the length of the current day or night in minutes and
            ' datastart as the minutes elapsed since it began; e.g. k = 2 with rising 360 and
            ' setting 1080 at 560 gives length 720 and elapsed 200.
            If k = 1 Then
                rekstart = 1440 - kamin + datastart
                datastart = 1440 + rekend - kamin
            ElseIf k = 2 Then
                datastart = rekend - rekstart
                rekstart = kamin - rekstart
            ElseIf k = 3 Then
                rekstart = 1440 + rekstart - datastart
                datastart = rekend - datastart
            End If
            gw = gw
            fw = fw
            skdw = skdw
            gz = gz
            fz = fz
            skdz = skdz
            ' Night adds 12, k = 1 uses the previous weekday, and each weekday advances the count
            ' by 3; e.g. k = 2, dtPam = 2, elapsed 200 of 720 gives Int(4.33) = 4 and st = 0 + 6 +
            ' 4 = 10.
            st = CShort(-12 * CInt(k <> 2) + 3 * (dtPam + CShort(k = 1)) + Int((12 * datastart / rekstart) + 1))
            ' Reduces st into 1..7: 10 gives 3, and a remainder of 0 becomes 7.
            godzpl = CByte(st - 7 * Int(st / 7))
            godzpl = CByte(godzpl - 7 * CInt(godzpl = 0))
            ' Restores the caller's date, time, zone and weekday that were changed by the day
            ' shift.
            jd = jdPam
            v = jd - 2451545
            tn = v / 36525
            y = yPam
            m = mPam
            g = gPam
            f = fPam
            d = dPam
            sc = czas
            dt = dtPam
            elekt = 1
            schowek()
            elekt = 0
            hName("Arial")
            ' Magnifier, astrokar click and zestaw modes keep the result in godzpl without drawing
            ' it.
            If lupa = True Or horoskop = "astrokar" And klik = True Or odkryj = "zestaw" Then
                ved = pom
                Exit Sub
            End If
            hSize(9 - 6 * CInt(lupa))
            ' CInt(True) = -1 turns each term into a column shift: zegar without zegasp moves to
            ' 82.3, antiscia to 45.3, profek to 52.3.
            hlocate(63.3 - 19 * CInt(horoskop = "zegar" And zegasp = False) - 2 * CInt(horoskop = "astrokar" And bw = "astrokar" And mtas <> "") + 18 * CInt(horoskop = "antiscia") + 11 * CInt(Left(horoskop, 6) = "profek"), 1)
            If drukuj = True Or kolor = 0 Then
                barwa = Color.Black
            Else
                barwa = atrament
            End If
            hprint("godzina planetarna ", graph)
            hName("Astrolog1")
            hlocate(63.5 - 19 * CInt(horoskop = "zegar" And zegasp = False) - 2 * CInt(horoskop = "astrokar" And bw = "astrokar" And mtas <> "") + 18 * CInt(horoskop = "antiscia") + 11 * CInt(Left(horoskop, 6) = "profek"), 16.7)
            If kolor = 0 Then
                barwa = Color.Black
            Else
                ' Hours 1 and 4 get one colour and all others a second one, with fixed colours
                ' when printing.
                If godzpl = 1 Or godzpl = 4 Then
                    If drukuj = True Then
                        barwa = Color.Orange
                    Else
                        barwa2(1)
                    End If
                Else
                    If drukuj = True Then
                        barwa = Color.Navy
                    Else
                        barwa2(3)
                    End If
                End If
            End If
            ' The symbol is the godzpl-th character of pg, drawn in the Astrolog1 font.
            hprint(Mid(pg, godzpl, 1), graph)
            kredka(16)
            ved = pom
        End If

1:
    End Sub


End Module
