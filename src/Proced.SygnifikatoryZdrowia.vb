' Collects chart routines that share module-level state: a text report of degree entries, a
' time-zone caption drawn on a Graphics surface, a wedge drawing, typed swap helpers, a selection
' of hyleg, alkachod, apheta and anareta, and a lunation-based lookup. Nearly every input and
' output is a global. Positions live in s and s1 and cusps in xx1. Labels come from 7-character
' fields of planetyy, and the sign rulers come from the ds table. syzygia overwrites the global
' date fields, jd and the position arrays, because it runs konplan, domy and pozycje.
Partial Module Proced
    ''' <summary>
    ''' Builds the whole report as one string in the global linia1 and hands it to frmEdytor.
    ''' Entries with s(i) = 1000 are skipped, so 1000 acts as the marker for a slot with no
    ''' position.
    ''' </summary>
    Public Sub stopLeonEdyt()

        linia1 = "                     P L A N E T A R N E   S T O P N I E   Z O D I A K A L N E   " & vbCrLf & vbCrLf
        linia1 = linia1 & imienazw1 & vbCrLf
        linia1 = linia1 & databiez & vbCrLf & mt & vbCrLf
        linia1 = linia1 & vbCrLf

        ' Each of the 18 slots takes its label from a 7-character field of planetyy (i = 3 starts
        ' at character 15). LeonaStopnie is read 1-based, so a longitude of 123.7 reads entry 124.
        For i As Short = 1 To 18
            If s(i) <> 1000 Then
                linia1 = linia1 & Trim(Mid(planetyy, 7 * i - 6, 7)) & " " & LeonaStopnie(Int(s(i)) + 1) & vbCrLf & vbCrLf
            End If
        Next

        frmEdytor.Text = "Edytor   "
        frmEdytor.RichTextBox1.Text = linia1
        frmEdytor.Show()

    End Sub

    ''' <summary>
    ''' Prints the zone caption in one of four wordings chosen by par (3, 16, 20 or 24); any other
    ''' value prints nothing. sc holds the zone as text, with "m" meaning local time, and unic
    ''' switches between civil and ephemeris wording.
    ''' </summary>
    Public Sub strefka(par As Integer, graph As System.Drawing.Graphics)
        ' Layout 3 uses short abbreviations, shifted 0.75 column right. With unic = 0, a numeric
        ' sc other than "0" prints both its abbreviation and "efem.".
        If par = 3 Then
            hlocate(wiersz, kolumna + 0.75)

            If sc = "m" Then
                hprint("czas miejsc.", graph)
            ElseIf sc = "1" Then
                hprint("CŚE", graph)
            ElseIf sc = "2" Then
                hprint("CWE", graph)
            ElseIf sc <> "m" And sc <> "0" Then
                hprint("SC " & sc, graph)
            End If

            If unic = 1 Then
                If sc = "0" Then hprint("GMT", graph)
            Else
                If sc = "0" Then
                    hprint("TDT", graph)
                ElseIf sc <> "m" Then
                    hprint("efem.", graph)
                End If
            End If

        ElseIf par = 16 Then
            If sc = "m" Then
                If cmp = False Then
                    hprint("czas miejscowy śr.", graph)
                Else
                    hprint("czas miejscowy pr.", graph)
                End If
            Else
                If Val(tetka) = "0" Or tetetka = "n" Then
                    hprint("czas uniwersalny", graph)
                ElseIf tetetka = "t" Then
                    ' VB evaluates And before Or, so this accepts any non-negative whole zone. The
                    ' name is the 15-character slot of cz starting at 15·sc + 1; zone 3 starts at
                    ' 46 and zone 0 at 1.
                    If Val(sc) > 0 And Int(Val(sc)) = Val(sc) Or Val(sc) = 0 Then
                        hprint("czas " & Trim(Mid(cz, CByte(15 * Val(sc) + 1), 15)), graph)
                    ElseIf Val(sc) < 0 And Int(Val(sc)) = Val(sc) Then
                        hprint("czas " & Trim(Mid(czd, CByte(15 * Math.Abs(Val(sc)) - 14), 15)), graph)
                    Else
                        hprint("strefa czasowa " & sc, graph)
                    End If
                Else
                    If unic = 0 Then
                        hprint("czas efemerydalny", graph)
                    Else
                        hprint("czas urzędowy", graph)
                    End If
                End If
            End If

        ElseIf par = 20 Then
            If sc = "m" Then
                If cmp = False Then
                    hprint("czas miejscowy średni", graph)
                Else
                    hprint("czas miejscowy prawdz.", graph)
                End If
            Else
                ' Here the zone must be whole and lie in 0..12 or -11..-1. Civil wording uses the
                ' 19-character slots of czs and czsd (zone 12 starts at 229), while ephemeris
                ' wording uses the shorter cz and czd names plus a suffix.
                If Val(sc) > 0 And Val(sc) < 13 And Int(Val(sc)) = Val(sc) Or Val(sc) = 0 Then
                    If unic = 0 Then
                        hprint("czas " & Trim(Mid(cz, CByte(15 * Val(sc) + 1), 15)) & " efemeryd.", graph)
                    Else
                        hprint("czas " & Trim(Mid(czs, CByte(19 * Val(sc) + 1), 19)), graph)
                    End If
                ElseIf Val(sc) < 0 And Val(sc) >= -11 And Int(Val(sc)) = Val(sc) Then
                    If unic = 0 Then
                        hprint("czas " & Trim(Mid(czd, CByte(15 * Math.Abs(Val(sc)) - 14), 15)) & " efemeryd.", graph)
                    Else
                        hprint("czas " & Trim(Mid(czsd, CByte(19 * Math.Abs(Val(sc)) - 18), 19)), graph)
                    End If
                Else
                    hprint("strefa czasowa " & sc, graph)
                    If unic = 0 Then hprint(" czas efem.", graph)
                End If
            End If

        ElseIf par = 24 Then
            If sc = "m" Then
                If cmp = False Then
                    hprint("czas miejscowy średni", graph)
                Else
                    hprint("czas miejscowy prawdziwy", graph)
                End If
            Else
                ' Same ranges as layout 20, but the 19-character names are always used and the
                ' ephemeris word is appended as a separate print.
                If Val(sc) > 0 And Val(sc) < 13 And Int(Val(sc)) = Val(sc) Or Val(sc) = 0 Then
                    hprint("czas " & Trim(Mid(czs, CByte(19 * Val(sc) + 1), 19)), graph)
                    If unic = 0 Then hprint(" efemerydalny", graph)
                ElseIf Val(sc) < 0 And Val(sc) >= -11 And Int(Val(sc)) = Val(sc) Then
                    hprint("czas " & Trim(Mid(czsd, CByte(19 * Math.Abs(Val(sc)) - 18), 19)), graph)
                    If unic = 0 Then hprint(" efemerydalny", graph)
                Else
                    hprint("strefa czasowa " & sc, graph)
                    If unic = 0 Then hprint(" czas efemerydalny", graph)
                End If
            End If
        End If

        ' Only the longer layouts copy kolumna into os and then make an empty hprint call.
        If par > 3 Then
            os = kolumna
            hprint("", graph)
        End If
    End Sub
    ''' <summary>
    ''' Fills a narrow wedge for entry i. At radius ewka·st around (m0, n0) it takes two points at
    ''' qa(i) − k/20 and qa(i) + k/20, reaching ±1.5 at k = 30. It joins each point to (m9, n9) and
    ''' to each other, giving 31 nested triangles.
    ''' </summary>
    Public Sub strzałka(i As Short, graph As System.Drawing.Graphics)

        For k As Byte = 0 To 30
            Dim x1 As Double = m0 - fnx(ewka * st, qa(i) - k / 20)
            Dim y1 As Double = n0 + fny(ewka * st, qa(i) - k / 20)
            Dim x2 As Double = m0 - fnx(ewka * st, qa(i) + k / 20)
            Dim y2 As Double = n0 + fny(ewka * st, qa(i) + k / 20)
            hline(x1, y1, m9, n9, graph)
            hline(x2, y2, m9, n9, graph)
            hline(x1, y1, x2, y2, graph)
        Next k

    End Sub
    ''' <summary>
    ''' ByRef is what makes the exchange visible to the caller. The typed variants below repeat it
    ''' so callers need no conversion.
    ''' </summary>
    Public Sub swap(ByRef par1 As Double, ByRef par2 As Double)
        Dim pom As Double
        pom = par1
        par1 = par2
        par2 = pom
    End Sub

    Public Sub swapByte(ByRef par1 As Byte, ByRef par2 As Byte)
        Dim pom As Byte
        pom = par1
        par1 = par2
        par2 = pom
    End Sub

    Public Sub swapInt(ByRef par1 As Integer, ByRef par2 As Integer)
        Dim pom As Integer
        pom = par1
        par1 = par2
        par2 = pom
    End Sub

    Public Sub swapShort(ByRef par1 As Short, ByRef par2 As Short)
        Dim pom As Short
        pom = par1
        par1 = par2
        par2 = pom
    End Sub

    Public Sub swapString(ByRef par3 As String, ByRef par4 As String)
        Dim pom2 As String
        pom2 = par3
        par3 = par4
        par4 = pom2
    End Sub
    Public Sub swapBoolean(ByRef par3 As Boolean, ByRef par4 As Boolean)
        Dim pom2 As Boolean
        pom2 = par3
        par3 = par4
        par4 = pom2
    End Sub

    ''' <summary>
    ''' Picks a hyleg (slot 1, slot 2, or 13, which is printed as Ascendent), a ruler of the hyleg's
    ''' sign, and the lowest-scoring qualifying slots for apheta and anareta. It then prints all
    ''' four.
    ''' </summary>
    Public Sub SygnifikatoryZdrowia(graph As System.Drawing.Graphics)
        Dim i, j, k, h1, hyl, y1, x1, h2, al, ap, an As Integer
        Dim d00(12) As Double
        Dim a0, s0 As Double

        hyl = 0
        h1 = 1
        ' The loop runs at most twice. Pass one finds the house of s1(1); if that house is 1, 7,
        ' 9, 10 or 11, the hyleg is 1. Otherwise x1 keeps that house and pass two finds the house
        ' of s1(2).
        Do
            a0 = 0
            ' a0 is the distance forward from the first cusp, wrapped into 0..360: a body at 10
            ' with the cusp at 350 gives 20.
            a0 = s1(h1) - xx1(1) - 360 * Int((s1(h1) - xx1(1)) / 360)
            s0 = 0
            h2 = 1
            For i = 1 To 12
                ' True is -1 in VB, so house 12's next cusp index is 12 + 1 − 12 = 1, and negative
                ' spans get 360 added the same way. The first house whose running total passes a0
                ' is the body's house; if none does, h2 stays 1.
                d00(i) = xx1(i + 1 + 12 * (i = 12)) - xx1(i)
                d00(i) = d00(i) - 360 * (d00(i) < 0)
                s0 = s0 + d00(i)
                If a0 < s0 Then h2 = i : Exit For
            Next i
            If h1 = 1 Then
                If h2 = 1 Or h2 = 7 Or (h2 > 8 And h2 < 12) Then hyl = 1 : Exit Do
                h1 = 2
                x1 = h2
            Else
                Exit Do
            End If
        Loop
        ' Pass one has already ruled out houses 1, 7, 9, 10 and 11 for x1. So here the hyleg
        ' becomes 2 exactly when slot 2 lies in one of those houses, and 13 otherwise.
        If h1 = 2 Then
            If (x1 = 8 Or x1 = 12) And (h2 = 1 Or h2 = 7 Or (h2 > 8 And h2 < 12)) Then
                hyl = 2
            ElseIf x1 < 7 And (h2 = 1 Or h2 = 7 Or (h2 > 8 And h2 < 12)) Then
                hyl = 2
            ElseIf x1 = 1 And (h2 <= 7 Or h2 = 8 Or h2 = 12) Then
                hyl = 1
            Else
                hyl = 13
            End If
        End If
        al = 0
        ' h2 is reused for the sign of the hyleg's longitude, 1 to 12 for 0 ≤ s1 < 360.
        h2 = Int(s1(hyl) / 30) + 1
        ' With iDruk(9) = 3, al is the first slot listed for that sign in ds column 1, then column
        ' 2. Otherwise a fixed table applies, where a True test counts as −1: sign 2 gives 12, or
        ' 4 when iDruk(9) < 2, and sign 6 gives 6 or 3. With iDruk(9) = 0, signs 8, 11 and 12 give
        ' 5, 8 and 7 instead of 11, 9 and 10.
        If iDruk(9) = 3 Then
            For i = 1 To 12
                If ds(1, i) = h2 Then al = i : Exit For
            Next i
            If al = 0 Then
                For i = 1 To 12
                    If ds(2, i) = h2 Then al = i : Exit For
                Next i
            End If
        ElseIf h2 = 1 Then : al = 5
        ElseIf h2 = 2 Then : al = 12 + 8 * (iDruk(9) < 2)
        ElseIf h2 = 3 Then : al = 3
        ElseIf h2 = 4 Then : al = 2
        ElseIf h2 = 5 Then : al = 1
        ElseIf h2 = 6 Then : al = 6 + 3 * (iDruk(9) < 2)
        ElseIf h2 = 7 Then : al = 4
        ElseIf h2 = 8 Then : al = 11 + 6 * (iDruk(9) = 0)
        ElseIf h2 = 9 Then : al = 7
        ElseIf h2 = 10 Then : al = 8
        ElseIf h2 = 11 Then : al = 9 + (iDruk(9) = 0)
        ElseIf h2 = 12 Then : al = 10 + 3 * (iDruk(9) = 0)
        End If
        ' s0 also serves as the limit: only slots whose aph value against the hyleg is below 10
        ' qualify, and the lowest wins, with ties keeping the lower slot. Slot 6 needs wysCer and
        ' slot 12 needs wysEri. Slots 6, 11 and 12 are dropped outside years -1 to 2499, and s1
        ' values of 1000 or 0 count as absent.
        s0 = 10 : ap = 0
        For h1 = 1 To 12
            If h1 <> hyl And Not (h1 = 6 And wysCer = False) And Not (h1 = 12 And wysEri = False) And Not ((h1 = 6 Or h1 = 11 Or h1 = 12) And (yyA < -1 Or yyA >= 2500)) And s1(h1) <> 1000 And s1(h1) <> 0 Then
                ' Apheta accepts av codes 3 or 5 from any slot, or code 1 only from slots 1 to 4
                ' and 7.
                If (av(h1, hyl) = 1 And (h1 < 5 Or h1 = 7)) Or av(h1, hyl) = 3 Or av(h1, hyl) = 5 Then
                    If aph(h1, hyl) < s0 Then
                        s0 = aph(h1, hyl)
                        ap = h1
                    End If
                End If
            End If
        Next h1
        ' Anareta repeats the same filter with av codes 4 or 7, or code 1 from slots 5 and 8 to
        ' 11.
        s0 = 10 : an = 0
        For h1 = 1 To 12
            If h1 <> hyl And Not (h1 = 6 And wysCer = False) And Not (h1 = 12 And wysEri = False) And Not ((h1 = 6 Or h1 = 11 Or h1 = 12) And (yyA < -1 Or yyA >= 2500)) And s1(h1) <> 1000 And s1(h1) <> 0 Then
                If (av(h1, hyl) = 1 And (h1 = 5 Or (h1 > 7 And h1 < 12))) Or av(h1, hyl) = 4 Or av(h1, hyl) = 7 Then
                    If aph(h1, hyl) < s0 Then
                        s0 = aph(h1, hyl)
                        an = h1
                    End If
                End If
            End If
        Next h1
        ' Results print the untrimmed 7-character field of planetyy. A 0 in al, ap or an prints
        ' "nie wyznaczono".
        AktForm = 1 : kredka(16) : hlocate(69, 1)
        hprint("Sygnifikatory zdrowia:", graph)
        hlocate(71.5, 1)
        If hyl = 1 Or hyl = 2 Then
            hprint("hyleg - " & Mid(planetyy, 7 * hyl - 6, 7), graph)
        ElseIf hyl = 13 Then
            hprint("hyleg - Ascendent", graph)
        Else
            hprint("hyleg - nie wyznaczono", graph)
        End If
        hlocate(74, 1)
        If al > 0 Then
            hprint("alkachod - " & Mid(planetyy, 7 * al - 6, 7), graph)
        Else
            hprint("alkachod - nie wyznaczono", graph)
        End If
        hlocate(76.5, 1)
        If ap > 0 Then
            hprint("apheta - " & Mid(planetyy, 7 * ap - 6, 7), graph)
        Else
            hprint("apheta - nie wyznaczono", graph)
        End If
        hlocate(79, 1)
        If an > 0 Then
            hprint("anareta - " & Mid(planetyy, 7 * an - 6, 7), graph)
        Else
            hprint("anareta - nie wyznaczono", graph)
        End If


    End Sub

    ''' <summary>
    ''' Runs konplan twice from the moment held in the A-suffixed globals, first with ld = 1 and
    ''' then with ld = 7. It keeps whichever run ends with the larger jd, leaves that date in the
    ''' globals, and recomputes houses and positions for it.
    ''' </summary>
    Public Sub syzygia()

        Dim wyrazSyz0 As String

        ' 36 digits, one per 10° of longitude, indexed by Int(zet0/10) + 1: zet0 = 125 reads digit
        ' 13.
        wyrazSyz0 = "514328751432875143287514328751432875"
        aw = "4"
        kszu = 2
        lszu = 1
        ekon = 1
        ezac = 0
        y = yyA
        m = mmA
        d = ddA
        g = ggA
        f = ffA
        skd = skdA
        sc = scA
        czasgw()
        jbior = jd
        ld = 1
        ebad = -1
        konplan("konplaelekt")
        j1bior = jd
        ' The first result is saved and the inputs are reloaded from the A-suffixed values, so the
        ' second run starts from the same moment.
        d1bior = d : m1bior = m : y1bior = y : g1bior = g : f1bior = f : skd1bior = skd : s1bior = sc
        ebad = -1 : ekon = 1
        ld = 7
        y = yyA
        m = mmA
        d = ddA
        g = ggA
        f = ffA
        skd = skdA
        sc = scA
        konplan("konplaelekt")
        j2bior = jd
        d2bior = d : m2bior = m : y2bior = y : g2bior = g : f2bior = f : s2bior = sc : skd2bior = skd
        Dim q, i As Short
        ' q = 1 marks the ld = 7 run as the later one; equal values keep the first run with q = 2.
        If j1bior < j2bior Then
            jd = j2bior : d = d2bior : m = m2bior : y = y2bior : g = g2bior : f = f2bior
            skd = skd2bior : sc = s2bior : q = 1
        Else
            jd = j1bior : d = d1bior : m = m1bior : y = y1bior : g = g1bior : f = f1bior
            skd = skd1bior : sc = s1bior : q = 2
        End If
        jbior = jd : czasgw()
        domy("")
        pozycje("")
        ' The wrapped gap s(1) − s(13) lies in (0, 180) when s(1) is less than half a circle
        ' ahead: 10 and 350 give 20. In that case q becomes 2 even after the later run was taken.
        If q = 1 And s(1) - s(13) - 360 * Int((s(1) - s(13)) / 360) > 0 And s(1) - s(13) - 360 * Int((s(1) - s(13)) / 360) < 180 Then
            q = 2
        End If
        ' zet0 is the chosen slot's longitude. iksel becomes the first of slots 1 to 8, skipping
        ' 6, that ds lists for the sign of s(13), or 0 if none.
        zet0 = s(q)
        da(q) = Int(s(q) / 30) + 1
        da(13) = Int(s(13) / 30) + 1
        iksel = 0
        For i = 1 To 8
            If i <> 6 And (ds(1, i) = da(13) Or ds(2, i) = da(13)) Then
                iksel = i : Exit For
            End If
        Next
        If horoskop = "animodar" Then
            If terEgip Then
                wyraz1 = term1
                wyraz2 = term2
            Else
                wyraz1 = term3
                wyraz2 = term4
            End If
            lk = 0
            ' wyraz1 holds 60 two-digit widths. The loop stops at the first term whose running end
            ' passes zet0, so i is that term's number and also indexes wyraz2.
            For i = 1 To 60
                lk = lk + CInt(Mid(wyraz1, 2 * i - 1, 2))
                If lk > zet0 Then Exit For
            Next
            ' One ruler digit per term: digits 1 to 3 are planets 3 to 5, digits 4 and 5 are 7 and 8.
            lk1 = CInt(Mid(wyraz2, i, 1)) : lk1 = lk1 - (lk1 > 3) + 2
            lk2 = CInt(Mid(wyrazSyz0, Int(zet0 / 10) + 1, 1))
            lk3 = 0 : lk4 = 0
            ' lk3 takes the slot listed in ds columns 1 or 2 for the sign of zet0, and lk4 the one
            ' in column 3. Both stay 0 when no slot matches.
            For i = 1 To 8
                If i <> 6 And (ds(1, i) = da(q) Or ds(2, i) = da(q)) Then lk3 = i : Exit For
            Next i
            For i = 1 To 8
                If i <> 6 And ds(3, i) = da(q) Then lk4 = i : Exit For
            Next i
        End If
        ' Signs that match modulo 4 share a string (1, 5 and 9, and so on). The two branches list
        ' the same three digits with the first two swapped, chosen by the same half-circle test on
        ' s(1) − s(13).
        If s(1) - s(13) - 360 * Int((s(1) - s(13)) / 360) > 0 And s(1) - s(13) - 360 * Int((s(1) - s(13)) / 360) < 180 Then
            If da(q) = 1 Or da(q) = 5 Or da(q) = 9 Then
                wyrazLong = "718"
            ElseIf da(q) = 2 Or da(q) = 6 Or da(q) = 10 Then
                wyrazLong = "245"
            ElseIf da(q) = 3 Or da(q) = 7 Or da(q) = 11 Then
                wyrazLong = "387"
            Else
                wyrazLong = "542"
            End If
        Else
            If da(q) = 1 Or da(q) = 5 Or da(q) = 9 Then
                wyrazLong = "178"
            ElseIf da(q) = 2 Or da(q) = 6 Or da(q) = 10 Then
                wyrazLong = "425"
            ElseIf da(q) = 3 Or da(q) = 7 Or da(q) = 11 Then
                wyrazLong = "837"
            Else
                wyrazLong = "452"
            End If
        End If

    End Sub


End Module
