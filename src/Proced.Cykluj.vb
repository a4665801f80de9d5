' Procedures that work entirely through module-level globals rather than parameters or return
' values. One group turns a date and place into a Julian day and a sidereal angle: a loader copies
' one of three stored date/place sets into y, m, d, g, bm, lm and related globals, datajul turns
' y, m, d into jd, and czasgw builds on that result. Another group treats wyraz3 (two characters
' per slot) and wyraz4 (one flag per slot) as a circle: it measures the longest runs of "0" and
' non-"0" flags, or rotates both strings and re-indexes wyraz1 until chosen slots hold the wanted
' flag. BiodynamWezel steps a polynomial-and-sine series for node times and draws marks for the
' final year, and błąd reports an error and releases the module's file numbers.
Partial Module Proced


    Sub BiodynamWezel(ByVal graph As Graphics)
        Dim skl As Single, t0 As Double, elong As Double, ks As Double, anomSl As Double, anomKs As Double, wezel As Double, v1 As Double, p1 As Double
        Dim j As Byte


        ' Cycle count since 2000.05, about 13.42 per year, then moved half a step below a whole
        ' number: y = 2024.3 gives 325.49, then 324.5, so the series alternates half and whole
        ' values.
        skl = CSng((y - 2000.05) * 13.4223)
        skl = CSng(Int(skl) - 0.5)

        ' Nothing here assigns y directly; the loop relies on the calls in its body changing it
        ' and stops once y passes yp.
        Do While y <= yp

            t0 = skl / 1342.23 'liczba wieków od J2000
            elong = 183.638 + 331.73735691 * skl + 0.0015057 * t0 * t0 + 0.00000209 * t0 * t0 * t0 - 0.00000001 * t0 * t0 * t0 * t0
            ' x - 360*Int(x/360) folds an angle into [0, 360); Int rounds down, so negatives wrap
            ' too, e.g. -30 gives 330. Each angle below is folded the same way.
            elong = elong - 360 * Int(elong / 360)
            ' ks scales every sine term whose argument contains anomSl, and is squared on the
            ' 2(elong - anomSl) term.
            ks = 1 - 0.002516 * t0 - 0.0000074 * t0 * t0
            anomSl = 17.4006 + 26.8203725 * skl + 0.0000999 * t0 * t0 + 0.00000006 * t0 * t0 * t0
            anomSl = anomSl - 360 * Int(anomSl / 360)
            anomKs = 38.3776 + 355.52747322 * skl + 0.0123577 * t0 * t0 + 0.000014628 * t0 * t0 * t0 - 0.000000069 * t0 * t0 * t0 * t0
            anomKs = anomKs - 360 * Int(anomKs / 360)
            wezel = 123.9767 - 1.44098949 * skl + 0.0020625 * t0 * t0 + 0.00000214 * t0 * t0 * t0 - 0.000000016 * t0 * t0 * t0 * t0
            wezel = wezel - 360 * Int(wezel / 360)
            v1 = 299.75 + 132.85 * t0 - 0.009173 * t0 * t0
            v1 = v1 - 360 * Int(v1 / 360)
            p1 = wezel + 272.75 - 2.3 * t0
            p1 = p1 - 360 * Int(p1 / 360)
            'moment przejścia Księżyca przez węzeł
            jde = 2451565.1619 + 27.212220817 * skl + 0.0002572 * t0 * t0 + 0.000000021 * t0 * t0 * t0 - 0.000000000088 * t0 * t0 * t0 * t0 - 0.4721 * Math.Sin(anomKs * q) - 0.1649 * Math.Sin(2 * elong * q) - 0.0868 * Math.Sin((2 * elong - anomKs) * q) + 0.0084 * Math.Sin((2 * elong + anomKs) * q) - 0.0083 * ks * Math.Sin((2 * elong - anomSl) * q) - 0.0039 * ks * Math.Sin((2 * elong - anomSl - anomKs) * q) + 0.0034 * Math.Sin(2 * anomKs * q) - 0.0031 * Math.Sin(2 * (elong - anomKs) * q) + 0.003 * ks * Math.Sin((2 * elong + anomSl) * q)
            ' Second half of the periodic sum; both statements must run before jde is used.
            jde = jde + 0.0028 * ks * Math.Sin((anomSl - anomKs) * q) + 0.0026 * ks * Math.Sin(anomSl * q) + 0.0025 * Math.Sin(4 * elong * q) + 0.0024 * Math.Sin(elong * q) + 0.0022 * ks * Math.Sin((anomSl + anomKs) * q) + 0.0017 * Math.Sin(wezel * q) + 0.0014 * Math.Sin((4 * elong - anomKs) * q) + 0.0005 * ks * Math.Sin((2 * elong + anomSl - anomKs) * q) + 0.0004 * ks * Math.Sin((2 * elong - anomSl + anomKs) * q) - 0.0003 * ks * ks * Math.Sin(2 * (elong - anomSl) * q) + 0.0003 * ks * Math.Sin((4 * elong - anomSl) * q) + 0.0003 * Math.Sin(v1 * q) + 0.0003 * Math.Sin(p1 * q)

            jd = jde
            If unic = 1 Then dete()
            datakal(1)
            'wstawienie na biodynam znaku wskazującego czas węzła
            If y = yp Then
                datakal(5)
                hName("Astrolog1")
                hSize(8)
                ' j is 0 at the start of each call and set to 1 here, so the origin shift happens
                ' at most once per call, at the first qualifying mark after month 6.
                If orient And Not drukuj And m > 6 And j = 0 And horoskop = "biodynamika" Then
                    graph.TranslateTransform(638 * skalaX, -432 * skalaY)
                    bmtx = CInt(623 * skalaX)
                    bmty = CInt(-432 * skalaY)
                    trans = False
                    j = 1
                End If
                ' One column per month and one row per day: m = 1, d = 1 puts the glyph at (11.6,
                ' 4.354), and the label sits 1.8 units to its right.
                hlocate(11.6 + 13.091 * (m - 1), 1.5 + 2.854 * d)
                ' Whole skl prints "/", half values print "3"; with the 0.25 step, quarter values
                ' get no glyph but still get the label.
                If skl = Int(skl) Then
                    hprint("/", graph)
                ElseIf skl = (Int(skl) + 0.5) Then
                    hprint("3", graph)
                End If
                hName("Arial")
                hSize(7)
                hlocate(13.4 + 13.091 * (m - 1), 1.5 + 2.854 * d)
                ' Two-character slice of ng chosen by g, e.g. g = 3 takes characters 7 and 8.
                hprint(Mid(ng, 2 * g + 1, 2), graph)
            End If
            ' CShort(True) is -1, so the step is 0.25 when (lw = "f" And aw = "10") Or horoskop =
            ' "fazy" holds, and 0.5 otherwise.
            skl = CSng(skl + 0.5 + 0.25 * CShort(lw = "f" And aw = "10" Or horoskop = "fazy"))
        Loop
    End Sub

    Sub błąd()
        ' Error 50003 gets a dedicated instruction message; any other error shows its number and
        ' description.
        If [Err].Number = 50003 Then
            MsgBox("Nie zainstalowała się właściwa biblioteka do obsługi edytora tekstu. Należy wejść do katalogu Windows/System i uruchomić plik Riched32.exe. Jest to samorozpakowująca się skompresowana biblioteka. Po uruchomieniu na kilka razy pojawiające się pytania wstawić z klawiatury Y (Yes) i zatwierdzić klawiszem Enter. Jeśli nie zostanie zasygnalizowany błąd, to po ponownym uruchomieniu Windowsa, interpretacje powinny działać poprawnie. Gdyby tak się nie stało, uruchomić komputer w trybie MS DOS i powtórzyć tą operację.")
        Else
            MsgBox("Błąd nr " & [Err].Number & "   " & [Err].Description)
        End If
        ' Each file number is closed only when above zero and then reset to 0, so a later call
        ' does not close it again.
        If spisnum > 0 Then
            FileClose(spisnum)
            spisnum = 0
        End If
        If spisnum1 > 0 Then
            FileClose(spisnum1)
            spisnum1 = 0
        End If
        If spisnum2 > 0 Then
            FileClose(spisnum2)
            spisnum2 = 0
        End If
        If SelNum > 0 Then
            FileClose(SelNum)
            SelNum = 0
        End If
        If FileNum > 0 Then
            FileClose(FileNum)
            FileNum = 0
        End If
        If FileNum1 > 0 Then
            FileClose(FileNum1)
            FileNum1 = 0
        End If
        If FileNum2 > 0 Then
            FileClose(FileNum2)
            FileNum2 = 0
        End If
        If FileNum3 > 0 Then
            FileClose(FileNum3)
            FileNum3 = 0
        End If
        frm1.Close()
        wczytajMenu(1)
    End Sub

    ''' <summary>
    ''' Stores in num3 the longest run of "0" among the first Len(wyraz3)/2 flags of wyraz4.
    ''' </summary>
    Sub cyklujDwójkowoDziury()
        Dim licz, n1 As Short

        licz = 0
        num3 = 0
        For n1 = 1 To CShort(Len(wyraz3) / 2)
            If Mid(wyraz4, n1, 1) = "0" Then
                licz = CShort(licz + 1)
                If licz > num3 Then num3 = licz
            Else
                licz = 0
            End If
        Next n1
        ' Treats wyraz4 as circular by joining trailing and leading zero runs: "00100" gives 2 in
        ' the straight pass and 2 + 2 = 4 across the wrap. An all-zero string is excluded, because
        ' it would be counted twice.
        If Left(wyraz4, 1) = "0" And Right(wyraz4, 1) = "0" And num3 > 0 And num3 <> Len(wyraz3) / 2 Then
            licz = 0
            For n1 = CShort(Len(wyraz3) / 2) To 1 Step -1
                If Mid(wyraz4, n1, 1) <> "0" Then Exit For
                licz = CShort(licz + 1)
            Next n1
            For n1 = 1 To CShort(Len(wyraz3) / 2)
                If Mid(wyraz4, n1, 1) <> "0" Then Exit For
                licz = CShort(licz + 1)
            Next n1
            If licz > num3 Then num3 = licz
        End If
    End Sub

    ''' <summary>
    ''' Same scan for runs of non-"0" flags, stored in num2: "11011" gives 2 straight and 4 across
    ''' the wrap.
    ''' </summary>
    Sub cyklujDwójkowoPlanety()
        Dim licz, n1 As Short

        licz = 0
        num2 = 0
        For n1 = 1 To CShort(Len(wyraz3) / 2)
            If Mid(wyraz4, n1, 1) <> "0" Then
                licz = CShort(licz + 1)
                If licz > num2 Then num2 = licz
            Else
                licz = 0
            End If
        Next n1
        If Left(wyraz4, 1) <> "0" And Right(wyraz4, 1) <> "0" And num2 <> Len(wyraz3) / 2 Then
            licz = 0
            For n1 = CShort(Len(wyraz3) / 2) To 1 Step -1
                If Mid(wyraz4, n1, 1) = "0" Then Exit For
                licz = CShort(licz + 1)
            Next n1
            For n1 = 1 To CShort(Len(wyraz3) / 2)
                If Mid(wyraz4, n1, 1) = "0" Then Exit For
                licz = CShort(licz + 1)
            Next n1
            If licz > num2 Then num2 = licz
        End If
    End Sub

    ''' <summary>
    ''' Rotates until slot num1, and also num2 when num2 &gt; 0, holds "0". Such a rotation must
    ''' exist for the loop to end.
    ''' </summary>
    Sub cyklujDziure()
        Dim j As Integer, n1 As Integer, wyraz5 As String

        If num2 > 0 Then
            Do While Mid(wyraz4, num1, 1) <> "0" Or Mid(wyraz4, num2, 1) <> "0"
                ' Moves the last slot to the front, e.g. "aabbcc" becomes "ccaabb" and "101"
                ' becomes "110", so the item at index i moves to i + 1.
                wyraz3 = Right(wyraz3, 2) + Left(wyraz3, Len(wyraz3) - 2)
                wyraz4 = Right(wyraz4, 1) + Left(wyraz4, Len(wyraz4) - 1)
                ' wyraz1 holds one digit per entry; each is raised by 1 and wrapped to 1 past the
                ' slot count, so it keeps pointing at the same item: with 5 slots "25" becomes
                ' "31".
                If wyraz1 <> "" Then
                    wyraz5 = ""
                    For n1 = 1 To Len(wyraz1)
                        j = CInt(Mid(wyraz1, n1, 1)) + 1
                        If j > Len(wyraz3) / 2 Then j = 1
                        wyraz5 = wyraz5 & Right(Str(j), 1)
                    Next n1
                    wyraz1 = wyraz5
                End If
            Loop
        Else
            Do While Mid(wyraz4, num1, 1) <> "0"
                wyraz3 = Right(wyraz3, 2) + Left(wyraz3, Len(wyraz3) - 2)
                wyraz4 = Right(wyraz4, 1) + Left(wyraz4, Len(wyraz4) - 1)
                If wyraz1 <> "" Then
                    wyraz5 = ""
                    For n1 = 1 To Len(wyraz1)
                        j = CInt(Mid(wyraz1, n1, 1)) + 1
                        If j > Len(wyraz3) / 2 Then j = 1
                        wyraz5 = wyraz5 & Right(Str(j), 1)
                    Next n1
                    wyraz1 = wyraz5
                End If
            Loop
        End If
    End Sub

    ''' <summary>
    ''' Mirror of cyklujDziure that rotates until the chosen slots hold a non-"0" flag; here wyraz1
    ''' holds two-digit entries.
    ''' </summary>
    Sub cyklujPlanete()
        Dim n1 As Short, j As Integer, wyraz5 As String

        If num2 > 0 Then
            Do While Mid(wyraz4, num1, 1) = "0" Or Mid(wyraz4, num2, 1) = "0"
                wyraz3 = Right(wyraz3, 2) + Left(wyraz3, Len(wyraz3) - 2)
                wyraz4 = Right(wyraz4, 1) + Left(wyraz4, Len(wyraz4) - 1)
                If wyraz1 <> "" Then
                    wyraz5 = ""
                    For n1 = 1 To Len(wyraz1) / 2
                        ' The index is advanced and wrapped as in cyklujDziure, but it is written
                        ' back as the two characters of ng at 2*j + 1.
                        j = CInt(Mid(wyraz1, 2 * n1 - 1, 2)) + 1
                        If j > Len(wyraz3) / 2 Then j = 1
                        wyraz5 = wyraz5 & Mid(ng, 2 * j + 1, 2)
                    Next n1
                    wyraz1 = wyraz5
                End If
            Loop
        Else
            Do While Mid(wyraz4, num1, 1) = "0"
                wyraz3 = Right(wyraz3, 2) + Left(wyraz3, Len(wyraz3) - 2)
                wyraz4 = Right(wyraz4, 1) + Left(wyraz4, Len(wyraz4) - 1)
                If wyraz1 <> "" Then
                    wyraz5 = ""
                    For n1 = 1 To Len(wyraz1) / 2
                        j = CInt(Mid(wyraz1, 2 * n1 - 1, 2)) + 1
                        If j > Len(wyraz3) / 2 Then j = 1
                        wyraz5 = wyraz5 & Mid(ng, 2 * j + 1, 2)
                    Next n1
                    wyraz1 = wyraz5
                End If
            Loop
        End If
    End Sub

    ''' <summary>
    ''' One unconditional step of the rotation and wyraz1 re-indexing.
    ''' </summary>
    Sub cyklujRaz()
        Dim j As Integer, n1 As Integer, wyraz5 As String

        wyraz3 = Right(wyraz3, 2) + Left(wyraz3, Len(wyraz3) - 2)
        wyraz4 = Right(wyraz4, 1) + Left(wyraz4, Len(wyraz4) - 1)
        If wyraz1 <> "" Then
            wyraz5 = ""
            For n1 = 1 To Len(wyraz1)
                j = CInt(Mid(wyraz1, n1, 1)) + 1
                If j > Len(wyraz3) / 2 Then j = 1
                wyraz5 = wyraz5 & Right(Str(j), 1)
            Next n1
            wyraz1 = wyraz5
        End If
    End Sub

    ''' <summary>
    ''' Folds a polynomial in tn into [0, 360) and leaves it in ck; tn must be set before the call.
    ''' </summary>
    Sub czarnyKsiezyc()
        ck = 263.353243 + 4069.0137111 * tn - 0.0103238 * tn ^ 2 - tn ^ 3 / 80053 + tn ^ 4 / 18999000
        ck = ck - 360 * Int(ck / 360)
    End Sub

    Sub czasgw()

        datajul()
        ' Julian centuries from JD 2451545.0 (J2000.0).
        t0 = (jd - 2451545) / 36525
        gdwa()
        uni()
        nutacja()
        epsylon()
        ' Mean sidereal angle at Greenwich in degrees; dksi is divided by 3600, so it is taken in
        ' arcseconds, and eps goes straight into Math.Cos, so it must be in radians.
        lc = 100.46061837 + 36000.770053608 * t0 + 0.000387933 * t0 ^ 2 - t0 ^ 3 / 38710000
        lc = lc + dksi * Math.Cos(eps) / 3600
        lc = lc - 360 * Int(lc / 360)
        If ved Then ayanamsa()
        ' These copies are taken before the longitude and hour are added, so lcpro keeps the
        ' Greenwich value.
        If lw = "r" And bw = "*" Then
            jcpro = jd - dte
            lcpro = lc
            lmrad = lm
        End If

        ' And binds tighter than Or: (lw = "o" And okresowe = "n") Or (lw = "p" And horoskop =
        ' "partnerProg").
        If lw = "o" And okresowe = "n" Or lw = "p" And horoskop = "partnerProg" Then
            ObliczDomyProgresji()
        Else

            ' Adds lm in degrees and 15 degrees per unit of g2, then folds; lg is the angle in
            ' hours, e.g. 150 degrees gives 10.
            lc = lc + lm + 15 * g2
            lc = lc - 360 * Int(lc / 360)
            lg = lc / 15 'greenwitch
            If sc = "m" Then rownanieCzasu(1)
        End If

        If lw = "r" And bw <> "Leonowe" And horoskop <> "horefemer" Then
            lcrad = CDbl(lc)
            jdrad = jd
            erad = ekl
        End If

        If lw = "r" And horoskop = "astrokar" And astrotyp = "standard" And sc = "m" Then
            ' Shifts lc by lm - lmrad.
            lc = lc - lmrad + lm
        End If

        If (typ = 1 Or lw = "t") And bw <> "Leonowe" And (lw <> "f" Or aw <> "12") Then
            jdd = jd
        End If
    End Sub

    ''' <summary>
    ''' Copies the first stored set into the globals that datajul and czasgw read, so a loader must
    ''' run first. Degrees and minutes become signed decimals: 52 and 30 with "S" give -52.5, and
    ''' "W" negates the longitude.
    ''' </summary>
    Sub daneRadixowe()
        y = yyA
        m = mmA
        d = ddA
        g = ggA
        f = ffA
        skd = skdA
        sc = scA
        bm = b1mA + b2mA / 60
        If sgA = "S" Then bm = -bm
        lm = l1mA + l2mA / 60
        If dgA = "W" Then lm = -lm
        osoba1 = osobaA1
        osoba2 = osobaA2
        osoba3 = osobaA3
    End Sub

    ''' <summary>
    ''' Same as daneRadixowe for the second stored set.
    ''' </summary>
    Sub danePartnerskie()
        y = yyB
        m = mmB
        d = ddB
        g = ggB
        f = ffB
        skd = skdB
        sc = scB
        bm = b1mB + b2mB / 60
        If sgB = "S" Then bm = -bm
        lm = l1mB + l2mB / 60
        If dgB = "W" Then lm = -lm
        osoba1 = osobaB1
        osoba2 = osobaB2
        osoba3 = osobaB3
    End Sub

    ''' <summary>
    ''' Copies the third set; bmzest and lmzest are taken as already signed decimal degrees.
    ''' </summary>
    Sub daneTranzytowe()
        y = yzest
        m = mzest
        d = dzest
        g = gzest
        f = fzest
        skd = skdzest
        sc = sczest
        bm = bmzest
        lm = lmzest
        osoba1 = osoba1zest
        osoba2 = osoba2zest
        osoba3 = osoba3zest
    End Sub

    ''' <summary>
    ''' Turns y, m, d into jd, moving January and February to months 13 and 14 of the previous year,
    ''' then restoring y and m.
    ''' </summary>
    Sub datajul()
        Dim b, c As Integer

        ' October 5, 1582 becomes 15 and 14 becomes 4, and d stays changed. Days 6 to 13 match
        ' neither branch, so b keeps its initial 0 and those days are handled as Julian.
        If y = 1582 And m = 10 And d = 5 Then 'data kalendarza greg.
            d = 15
        ElseIf y = 1582 And m = 10 And d = 14 Then
            d = 4
        End If
        If y > 1582 Or y = 1582 And m > 10 Or y = 1582 And m = 10 And d > 14 Then 'kalendarz gregoriański
            ' CShort(True) is -1, so m < 3 gives y - 1 and m + 12: February 2000 becomes month 14
            ' of 1999.
            y = y + CShort(m < 3)
            m = m - 12 * CShort(m < 3)
            c = CInt(Int(y / 100))
            ' Gregorian correction: y = 1999 gives c = 19 and b = 2 - 19 + 4 = -13.
            b = CInt(2 - c + Int(c / 4))
        ElseIf y < 1582 Or y = 1582 And m < 10 Or y = 1582 And m = 10 And d < 5 Then 'kalendarz juliański
            y = y + CShort(m < 3)
            m = m - 12 * CShort(m < 3)
            b = 0
        End If
        ' For 1 February 2000: Int(365.25*6715) = 2452653 and Int(30.6001*15) = 459, so jd =
        ' 2452653 + 459 + 1 - 13 - 1524.5 = 2451575.5. The .5 appears because Julian days begin at
        ' noon.
        jd = Int(365.25 * (y + 4716)) + Int(30.6001 * (m + 1)) + d + b - 1524.5 ' szukanie dnia juliańskiego
        ' y must be restored first, because both lines test m > 12, and that test is false once m
        ' has been reduced.
        y = y - CShort(m > 12)
        m = m + 12 * CShort(m > 12)
    End Sub

End Module
