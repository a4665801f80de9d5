' Finds the clock time at which a computed longitude reaches a target longitude, and writes the
' result back into the shared date and time fields y, m, d, g, f and skd. solar picks the target
' ssl and a minutes-per-degree step lun from the mode flags, and converts the start date with
' datajul, gdwa and uni. It then repeatedly sets v and calls slonce or ksiezyc, stepping the
' minute count f until the difference changes sign. soljał runs the same search toward the next
' multiple of 30 degrees above s(2), and sortujPlanety orders two-digit codes into wyraz.
Partial Module Proced

    ''' <summary>
    ''' With parametr "sol" the setup is skipped and the search resumes from the j3, g, f and skd
    ''' already held, so an earlier call must have set them.
    ''' </summary>
    Sub solar(ByVal parametr As String)
        'ze zmienną "parametr" uruchamianą i na koniec

        Dim h, h1, h3, k1 As Integer
        Dim t4 As Double, t3 As Double, t2 As Double, t0 As Double

        If parametr = "sol" Then GoTo start5
zeruj:
        h = 0
        If elekt = 1 Then  'transformacja: dla elekcji astrologicznej ustal godzinę przekroczenia
            'przekroczenia punktu charakterystycznego - od wybranego dla tego dnia perihelium
            ssl = 30 * da(2)
            If horoskop = "pusty" Then
                ssl += 30 * np
                ssl -= 360 * Int(ssl / 360)
                np += 1
            End If
            lun = 109   'nie zmienia swojej prędkości
        ElseIf elekt = 2 Then  'jak wyżej dla Drakonitycznego Słońca
            lun = 109
            'ssl zdefiniowane przy wyliczniu eklipsy
        ElseIf lw = "s" Or horoskop = "profeksol" Or (lw = "t" And horoskop = "doradixu" And bw = "1") Then
            'szuka przekroczenia symptomu solarnego
            m = mmA
            d = ddA
            g = 0
            f = 0
            skd = 0
            ssl = sA(1)
            lun = 1461
        ElseIf lw = "l" Or (lw = "t" And horoskop = "doradixu" And bw = "2") Then
            'szuka przekroczenia lunarnego lub przekroczenia horoskopowego Księżyca
            g = 0
            f = 0
            skd = 0
            ssl = sA(2)
            lun = 109   'średnia prędkość Księżyca
            'lun - miesięczna zmiana długości Słońca lub Księżyca
        ElseIf horoskop = "biorezonans" Then
            ' The start moves 88 days back and the target sits 88 degrees behind sA(1); a negative
            ' ssl still works because t0 is folded below.
            d -= 88
            If m < 0 Then
                m += 12
                y -= 1
            End If
            g = 0
            f = 0
            badd()
            skd = 0
            ssl = sA(1) - 88
            lun = 1461
        End If

        datajul()
        gdwa()
        uni()
        If ved Then ayanamsa()  'dla każdego gradu przy rosnącej dacie
        ' j3 is reduced by g0 so that adding the g0 rebuilt at start5 from g, f and skd yields v
        ' for the current trial time.
        j3 = jd - 2451545
        j3 -= g0
start5:

        ' Time of day as a fraction of a day: with lh 0, g 6, f 30 and skd 0 this is 390/1440 =
        ' 0.271.
        g0 = (60 * (g - lh) + f + skd / 60) / 1440
        v = j3 + g0

        If elekt = 0 And (lw = "s" Or horoskop = "biorezonans" Or Left$(horoskop, 6) = "profek" Or lw = "r" Or lw = "f" Or lw = "n" Or (lw = "t" And horoskop = "doradixu" And bw = "1")) Then
            ipoz = 1
            slonce()
            If ved Then  'dla lichincy siderycznej
                z(1) -= aya
                z(1) -= 360 * Int(z(1) / 360)
            End If
            t3 = z(1)
        ElseIf lw = "l" Or lw = "#" Or (lw = "t" And horoskop = "doradixu" And bw = "2") Or elekt > 0 Then
            ipoz = 2
            ksiezyc()
            If ved Then
                z(2) -= aya
                z(2) -= 360 * Int(z(2) / 360)
            End If
            t3 = z(2)
        End If

        ' The difference is folded into -180..180 so a crossing of 0/360 works: t3 355 and ssl 5
        ' give 350, then -10.
        t0 = t3 - ssl
        If Math.Abs(t0) > 180 Then t0 -= 360 * Math.Sign(t0)

        ' And binds before Or, so the coarse phase runs on the first pass or while |t0| exceeds
        ' 0.1 degree; f moves lun minutes per degree, e.g. t0 0.5 with lun 109 moves f back 54
        ' (CInt rounds 54.5 to even). It stops once a step leaves f unchanged.
        If h = 0 Or h = 1 And Math.Abs(t0) > 0.1 Then
            f = CInt(f - lun * t0)
            If h = 0 Or Not h1 = f Then
                h = 1
                h1 = f
                GoTo start5
            End If
        End If

        ' Fine phase: h3 is the one-minute direction toward the target, and f advances by it while
        ' t0 keeps its sign, with t2 holding the previous difference.
        If h = 1 Then h = 2 : h3 = -Math.Sign(t0)
        If Not t0 * h3 < 0 Then GoTo start9
        t2 = t0
        f += h3
        GoTo start5
start9:

        If t0 * h3 > 0 Then
            ' Linear interpolation within the last minute: t2 0.004 and t0 -0.003 give t4 0.571,
            ' the share of the minute from the previous f toward the current one.
            t4 = t2 / (t2 - t0)
        ElseIf t0 * h3 = 0 Then
            t4 = 1
        End If
        ' With h3 -1 and t4 0.571, t3 ends 0.429 of a minute after the current f.
        t3 = 60 * (g - lh) + f - h3 * (1 - t4)
        ' With sc "m" the result shifts by the longitude given in l1m degrees and l2m minutes,
        ' negative when dg is "W".
        If sc = "m" And Not lw = "#" Then
            lm = l1m + l2m / 60
            If dg = "W" Then lm = -lm
            t3 += 4 * lm  'o 4 minuty dla 1 stopnia
        End If
        ' t3 is split into hour, minute and, with liczSekundy, seconds; g and f are then passed to
        ' badf and badg.
        g = CInt(Int(t3 / 60))
        If liczSekundy Then
            f = CInt(Int(t3 - 60 * g))
            skd = CInt(60 * t3 - 3600 * g - 60 * f)
        Else
            f = CInt(t3 - 60 * g)
            skd = 0
        End If
        badf()
        badg()
        ' In lunar modes a day below 1 restarts the whole search from zeruj with d set to 28,
        ' keeping m and y.
        If d < 1 And (lw = "l" Or (lw = "t" And horoskop = "doradixu" And bw = "2")) Then
            d = 28
            GoTo zeruj
        End If
        badd()
        If Not sc = "m" Then sc = "0"
        If (lw = "l" Or lw = "s") And liczSekundy Then
            h = 0
start10:

            datajul()
            gdwa()
            uni()
            If lw = "l" Then
                ipoz = 2
                ksiezyc()
                parametr = 1
            ElseIf lw = "s" Then
                ipoz = 1
                slonce()
            End If
            ' The seconds pass compares s(ipoz) with sA(ipoz) in arcseconds, folded by 648000 and
            ' 1296000 (180 and 360 degrees), and moves skd one second against the sign of delta.
            delta = 3600 * (s(ipoz) - sA(ipoz))
            If Math.Abs(delta) > 648000 Then delta -= 1296000 * Math.Sign(delta)
            If Math.Sign(delta) = 0 Then GoTo sekundyZnalezione
            ' jk holds the previous sign; when delta flips, k1 and t3 hold the last second and
            ' longitude, and skd reverts to k1 if that position was closer to sA(ipoz).
            If Math.Sign(delta) = jk Or h = 0 Then
                jk = CShort(Math.Sign(delta))
                k1 = skd
                skd -= Math.Sign(delta)
                t3 = s(ipoz)
                h += 1
                GoTo start10
            Else
                If Math.Abs(t3 - sA(ipoz)) < Math.Abs(s(ipoz) - sA(ipoz)) Then skd = k1
            End If
sekundyZnalezione:

            ' Second stepping can leave skd below 0 or above 59, and only then are badf, badg and
            ' badd called again.
            If skd < 0 Or skd > 59 Then
                badf()
                badg()
                badd()
            End If
        End If
        If horoskop = "biorezonans" Then
            sc = "0"
        ElseIf Not lw = "#" And Not sc = "m" Then
            zmiana = "u"
            SprawdzStrefe(2)
        End If
        ' A return round the radix names its moment in the head (osoba2), as konplan does.
        If lw = "t" And horoskop = "doradixu" Then datybiez() : osoba2 = databiez
        If horoskop = "profeksol" Then  'liczy pozycję Słońca dla profeksji
            ' The found moment is copied into the Short profection fields; spro is set only when
            ' seconds are counted.
            ypro = CShort(y)
            mpro = CShort(m)
            dpro = CShort(d)
            gpro = CShort(g)
            fpro = CShort(f)
            If liczSekundy Then spro = CShort(skd)
            scpro = sc
        End If
    End Sub

    Sub soljał() 'określa godzinę przekroczenia lunarnego dla pełni
        Dim h, h1, h2 As Integer
        Dim h3, t1, t2, t3 As Double, h0 As Integer
        Dim x99 As Double
        h = 0
        ' The target is the next multiple of 30 above s(2), e.g. 47.3 gives Int(1.58)+1 = 2, so
        ' 60; it is taken before any sidereal shift.
        ssl = 30 * (Int(s(2) / 30) + 1)
        h0 = 109

        datajul()
        gdwa()
        uni()
        x99 = jd - 2451545
        x99 -= g0
start5:

        ' This is the same two-phase search as solar with h0 of 109 minutes per degree, but g0
        ' ignores skd and the sidereal shift is applied to s(2) on every pass.
        g0 = (60 * (g - lh) + f) / 1440
        v = x99 + g0
        ipoz = 2
        ksiezyc()
        If ved Then  'dla lichincy siderycznej
            ayanamsa()
            s(2) -= aya
            s(2) -= 360 * Int(s(2) / 360)
        End If
        t3 = s(2)
        t1 = t3 - ssl
        If Math.Abs(t1) > 180 Then t1 -= 360 * Math.Sign(t1)
        If h = 0 Or h = 1 And Math.Abs(t1) > 0.1 Then
            f = CInt(f - h0 * t1)
            If h = 0 Or Not h1 = f Then
                h = 1
                h1 = f
                GoTo start5
            End If
        End If

        If h = 1 Then h = 2 : h2 = -Math.Sign(t1)
        If Not t1 * h2 < 0 Then GoTo start9
        t2 = t1
        f = f + h2
        GoTo start5
start9:
        If t1 * h2 > 0 Then
            h3 = t2 / (t2 - t1)
        ElseIf t1 * h2 = 0 Then
            h3 = 1
        End If
        t3 = 60 * (g - lh) + f - h2 * (1 - h3)
        ' Unlike solar, the local-mean shift applies here whatever lw is.
        If sc = "m" Then
            lm = l1m + l2m / 60
            If dg = "W" Then lm = -lm
            t3 += 4 * lm ' o 4 minuty dla 1 stopnia
        End If
        g = CInt(Int(t3 / 60))
        If liczSekundy Then
            f = CInt(Int(t3 - 60 * g))
            skd = CInt(60 * t3 - 3600 * g - 60 * f)
        Else
            f = CInt(t3 - 60 * g)
            skd = 0
        End If
        badf()
        badg()
        badd()
    End Sub

    ''' <summary>
    ''' Builds wyraz from the two-digit codes in parstring in ascending order, each round picking
    ''' the smallest code above the last pick and below 18.
    ''' </summary>
    Sub sortujPlanety(ByVal parstring As String)
        'Sortuje planety w znaku 'horoskopie' od najwolniejszej do najszybszej
        'Analizuje daną planetę tylko raz (w przeciwieństwie do "sortuj").

        Dim q As Byte, slywo As String = Nothing, ostatni As Byte = 0, wynik1, i3, i4 As Byte

        For i3 = 1 To CByte(Len(parstring) / 2)
            ' 18 means nothing was found: a duplicate code is taken once, so a later round appends
            ' 18; "0503" gives " 3 5" and "0505" gives " 518".
            wynik1 = 18
            For i4 = 1 To CByte(Len(parstring) / 2)
                q = CByte(Mid(parstring, 2 * i4 - 1, 2))
                If q < wynik1 And q > ostatni Then
                    wynik1 = q
                End If
            Next
            ' Str puts a leading space before a positive number, so single-digit codes stay two
            ' characters wide.
            slywo &= Right$(Str(wynik1), 2)
            ostatni = wynik1
        Next
        wyraz = slywo
    End Sub
End Module
