' Fills in the time zone table number for a newly entered city, and turns chart positions into a
' harmonic chart. ZnajdzTetke searches ever-wider boxes around the new city's coordinates lm/bm
' among known cities of the same country, then stores a right-aligned 4-character table number in
' the shared tetka. znajdzTetkeMiasta reads tetka straight from the city lists for a known city,
' and znajdzPoczatekTablicy turns tetka into ypocz through tetkaPol. ZrobHarmon works on the
' shared position arrays (s, sA, sB, with house cusps x, xA, xB). Depending on hw and horoskop, it
' either multiplies longitudes by har modulo 360 or folds them into one 360/har sector, then sets
' typ and the chart titles.
Imports System.Drawing.Printing
Imports ASTROLOG_5._0.Deklar
Imports System.Math
Partial Module Proced
    ''' <summary>
    ''' Only a positive numeric tetka selects a row of tetkaPol; when tetka is zero or not numeric,
    ''' ypocz keeps whatever value it had.
    ''' </summary>
    Sub znajdzPoczatekTablicy()
        If Val(tetka) > 0 Then ypocz = tetkaPol(CInt(tetka), 2)
    End Sub

    ''' <summary>
    ''' Runs only for a new city whose country ZnajdzPanstwo accepted. When tetka is still zero, it
    ''' copies the country's cities into local arrays (indices 1..j) and grows a search radius one
    ''' arc minute at a time until the nearby cities agree on, or settle, a table.
    ''' </summary>
    Sub ZnajdzTetke()
        If nowemiasto = True Then
            ZnajdzPanstwo()
            If Akcept = True Then
                ' A nonzero tetka here means the whole country shares one table, so no search is
                ' made and only a notice is shown.
                If Val(tetka) = 0 Then
                    Dim sd As String = Nothing
                    Dim onrm(3000) As Short
                    Dim opw(3000) As String
                    Dim otb(3000) As Short
                    Dim rm(3000) As Short
                    Dim l As Short = 2
                    Dim i, j, k As Short
                    Dim os(3000) As Double
                    Dim ob(3000) As Double
                    j = 0
                    ' Polish cities come from the miasto arrays, whose degrees and minutes are
                    ' used unsigned, as east and north. onrm keeps the source index so names and
                    ' coordinates can be read back later.
                    If ptw = "Polska" Then
                        For i = 1 To LastMiasta
                            j = j + 1
                            opw(j) = "Polska"
                            rm(j) = i
                            os(j) = miastosd(i) + miastomd(i) / 60
                            ob(j) = miastoss(i) + miastoms(i) / 60
                            otb(j) = miastotb(i)
                            onrm(j) = i
                        Next i
                    Else
                        ' Other countries are taken from the city arrays, skipping entries without
                        ' a positive table number, so every candidate has a usable otb.
                        For i = 1 To LastTowns
                            If Trim(cityp(i)) = ptw And Val(citytb(i)) > 0 Then
                                j = j + 1
                                opw(j) = Trim(cityp(i))
                                otb(j) = CShort(Val(citytb(i)))
                                rm(j) = i
                                os(j) = citysd(i) + citymd(i) / 60
                                ' West longitudes and south latitudes become negative, so they can
                                ' be compared directly with lm and bm.
                                If citydg(i) = "W" Then os(j) = -os(j)
                                ob(j) = cityss(i) + cityms(i) / 60
                                If citysg(i) = "S" Then ob(j) = -ob(j)
                                onrm(j) = i
                            End If
                        Next i
                    End If
                    ' No candidates means the country name matched nothing; tetka is reset to the
                    ' zero table and the search is abandoned.
                    If j = 0 Then
                        tetka = "   0"
                        MsgBox("Błędna nazwa państwa", vbExclamation, "Wprowadzania nowego miasta")
                        Exit Sub
                    End If
                    Dim jm(j) As Short
                    Dim ilm(j) As Short
                    Dim itn(j) As Short
                    Dim rmn(j) As Short
                    Dim ntn As Short
                    sd = Nothing
                    wyraz1 = Nothing
                    wyraz2 = Nothing
                    Dim jz As Short
                    Dim n, ntz As Short
                    Dim jest As Boolean
                    ' jz is the half-width of the search box in arc minutes; the loop stops at
                    ' 1200, that is 20°.
                    jz = 1
                    Do
                        n = 0
                        For k = 1 To j
                            ' The test is a square box, with longitude and latitude checked
                            ' separately, not a true distance; a city 0.9° away on both axes is
                            ' inside the 1° box.
                            If Abs(lm - os(k)) < jz / 60 And Abs(bm - ob(k)) < jz / 60 Then
                                n = n + 1
                                jm(n) = otb(k)
                                rmn(n) = k
                                ' The first hit in a pass starts the list of distinct tables (ilm,
                                ' with counts in itn) and is the first guess for the nearest city
                                ' ntz.
                                If n = 1 Then
                                    ntn = 1
                                    ilm(ntn) = jm(1)
                                    itn(ntn) = 1
                                    ntz = k
                                Else
                                    jest = False
                                    ' Each new hit either adds to the count of a table already
                                    ' listed or appends a new distinct table, so ntn ends as the
                                    ' number of different tables in the box.
                                    For l = 1 To ntn
                                        If jm(n) = ilm(l) Then
                                            jest = True
                                            itn(l) = itn(l) + 1
                                        End If
                                    Next l
                                    If jest = False Then
                                        ntn = ntn + 1
                                        ilm(ntn) = jm(n)
                                        itn(ntn) = 1
                                    End If
                                    ' The nearest city is the one with the smallest sum of
                                    ' absolute longitude and latitude differences. On a tie the
                                    ' earlier city is kept.
                                    If Abs(lm - os(rmn(n))) + Abs(bm - ob(rmn(n))) < Abs(lm - os(ntz)) + Abs(bm - ob(ntz)) Then
                                        ntz = k
                                    End If
                                End If
                            End If
                        Next k
                        If n > 0 Then
                            ' sd shows the radius as degrees and minutes. For jz = 75, Int(75/60)
                            ' = 1 and the minutes index is 15, so two characters are taken from ng
                            ' at position 31.
                            sd = Int(jz / 60).ToString + "°" + Mid(ng, 2 * (jz - 60 * Int(jz / 60)) + 1, 2) + "' "
                            If ptw = "Polska" Then
                                wyraz0 = Trim(miasto(onrm(ntz))) & "  " & miastosd(onrm(ntz)) & "°" & miastomd(onrm(ntz)) & "'" & "E " & miastoss(onrm(ntz)) & "°" & miastoms(onrm(ntz)) & "'" & "N"
                            Else
                                wyraz0 = Trim(city(onrm(ntz))) & "  " & citysd(onrm(ntz)) & "°" & citymd(onrm(ntz)) & "'" & citydg(onrm(ntz)) & " " & cityss(onrm(ntz)) & "°" & cityms(onrm(ntz)) & "'" & citysg(onrm(ntz))
                            End If
                            ' A single table in the box is accepted outright; the message names up
                            ' to three of the cities found, and the nearest one.
                            If ntn = 1 Then
                                If n = 1 Then
                                    wyraz1 = "Najbliższe miasto " + wyraz0
                                ElseIf n = 2 Then
                                    If ptw = "Polska" Then
                                        wyraz1 = "Pobliskie miasta: " + Trim(miasto(onrm(rmn(1)))) & " i " & Trim(miasto(onrm(rmn(2))))
                                    Else
                                        wyraz1 = "Pobliskie miasta: " + Trim(city(onrm(rmn(1)))) & " i " & Trim(city(onrm(rmn(2))))
                                    End If
                                    wyraz2 = "Najbliższe miasto " + wyraz0
                                ElseIf n = 3 Then
                                    If ptw = "Polska" Then
                                        wyraz1 = "Pobliskie miasta: " + Trim(miasto(onrm(rmn(1)))) + ", " & Trim(miasto(onrm(rmn(2)))) & " i " & Trim(miasto(onrm(rmn(3))))
                                    Else
                                        wyraz1 = "Pobliskie miasta: " + Trim(city(onrm(rmn(1)))) + ", " & Trim(city(onrm(rmn(2)))) & " i " & Trim(city(onrm(rmn(3))))
                                    End If
                                    wyraz2 = "Najbliższe miasto " + wyraz0
                                End If
                                MsgBox("Znaleziono pobliskie miasta ( " & n.ToString & " ) w zakresie " + sd + " z tablicą strefy czasowej " & ilm(1).ToString & vbCrLf & wyraz1, vbInformation, "Wprowadzanie danych nowego miasta")
                                ' Padding to 4 characters gives the same layout as "   0": table
                                ' 12 becomes "  12".
                                tetka = Space(4 - Len(jm(1).ToString)) + jm(1).ToString
                                Exit Do
                            ElseIf ntn = 2 Then
                                wyraz1 = "Zostanie przyjęta tablica " & otb(ntz).ToString & " najbliższego miasta " & wyraz0
                                MsgBox("Znaleziono dwie tablice stref czasowych dla pobliskich miast( " + n.ToString & " ) w zakresie " & sd & ": " & ilm(1).ToString & " i " & ilm(2).ToString & vbCrLf & wyraz1, vbInformation, "Wprowadzanie danych nowego miasta")
                                tetka = Space(4 - Len(otb(ntz).ToString)) + otb(ntz).ToString
                                Exit Do
                            ElseIf ntn = 3 Then
                                wyraz1 = "Zostanie przyjęta tablica " & otb(ntz).ToString & " najbliższego miasta " & wyraz0
                                MsgBox("Znaleziono trzy tablice stref czasowych dla pobliskich miast ( " + n.ToString & " ) w zakresie " & sd & ": " + vbCrLf & ilm(1).ToString & ", " & ilm(2).ToString & " i " & ilm(3).ToString & vbCrLf & wyraz1, vbInformation, "Wprowadzanie danych nowego miasta")
                                tetka = Space(4 - Len(otb(ntz).ToString)) + otb(ntz).ToString
                                Exit Do
                            Else
                                ' Four or more tables in the box leave tetka unchanged and clear
                                ' the texts, and the radius keeps growing.
                                wyraz0 = Nothing
                                wyraz1 = Nothing
                                wyraz2 = Nothing
                            End If
                        End If
                        jz = jz + 1
                    Loop While jz <= 1200
                    ' n is the hit count of the last pass, so this fires only when not even the
                    ' 20° box held a city.
                    If n = 0 Then
                        MsgBox("W promieniu 20° nie znaleziono żadnego innego miasta i nie można ustalić tablicy stref czasowych dla miasta wpisywanego" + vbCrLf + "Zostanie przyjęta strefa południka zerowego", vbExclamation, "Wprowadzanie danych nowego miasta")
                        tetka = "   0"
                    End If
                Else
                    MsgBox("Tablica stref czasowych " + Trim(tetka) + " jest identyczna dla całego państwa i jest prawidłowa dla wpisywanego miasta", vbInformation, "Wprowadzanie danych nowego miasta")
                End If
                ' The zone tables are loaded on demand if sc has not been filled yet.
                If sc = Nothing Then TabeleStref()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Looks up the table of an existing city by exact trimmed name and by the degree parts lm1/bm1
    ''' of its coordinates. The minutes are ignored, and tetka stays Nothing when no entry matches.
    ''' </summary>
    Sub znajdzTetkeMiasta()
        tetka = Nothing
        Dim in2 As Short
        If ptw = "Polska" Then
            For in2 = 1 To LastMiasta
                If Trim(miasto(in2)) = mt And miastosd(in2) = lm1 And miastoss(in2) = bm1 Then
                    tetka = Trim(miastotb(in2))
                    Exit Sub
                End If
            Next in2
        Else
            For in2 = 1 To LastTowns
                ' Outside Poland the country must match too, since city names repeat across
                ' countries.
                If Trim(city(in2)) = mt And Trim(cityp(in2)) = ptw And citysd(in2) = lm1 And cityss(in2) = bm1 Then
                    tetka = Trim(citytb(in2))
                    Exit Sub
                End If
            Next in2
        End If
    End Sub

    ''' <summary>
    ''' Builds the harmonic chart from positions already stored in the shared arrays. With hw = "1",
    ''' each longitude is multiplied by har and reduced to 0–360. Otherwise each one is folded into
    ''' the range 0 to 360/har, and hidden points are marked with 1000.
    ''' </summary>
    Sub ZrobHarmon()
        Dim i1, j1 As Short
        kontharm = "n"
        If hw = "1" Then
            If horoskop = "harmonpor" Then
                ' Example: har = 5 and sAhar = 100 give 500, reduced to 140. All 18 points of both
                ' charts are scaled from the stored originals, so repeated calls do not compound.
                For i1 = 1 To 18
                    sA(i1) = sAhar(i1)
                    sA(i1) = sA(i1) * har
                    sA(i1) = sA(i1) - 360 * Int(sA(i1) / 360)
                    sB(i1) = sBhar(i1)
                    sB(i1) = sB(i1) * har
                    sB(i1) = sB(i1) - 360 * Int(sB(i1) / 360)
                Next i1
                For j1 = 1 To 12
                    xA(j1) = xAhar(j1)
                    xB(j1) = xBhar(j1)
                Next j1
                ' Points 13 and 14 of each scaled chart become cusps 1 and 10; the other cusps are
                ' then rebuilt, because scaled cusps would no longer be 30° apart.
                xA(1) = sA(13)
                xA(10) = sA(14)
                xB(1) = sB(13)
                xB(10) = sB(14)
                typ = 3
                bezdomA = bezdomAhar
                bezdomB = bezdomBhar
                ' Unless a chart has no houses ("t"), the shared house mode bezdomh decides how
                ' the remaining cusps follow from the scaled ones.
                If bezdomA <> "t" Then
                    bezdomA = bezdomh
                    If bezdomh = "m" Then
                        ' Mode "m" builds equal houses from cusp 10, and overwrites cusp 1 as
                        ' well. With xA(10) = 350, cusp 11 is 20, cusp 12 is 50, cusp 1 is 80 and
                        ' cusp 9 is 320.
                        For j1 = 11 To 12
                            xA(j1) = xA(10) + 30 * (j1 - 10)
                            xA(j1) = xA(j1) - 360 * Int(xA(j1) / 360)
                        Next j1
                        For j1 = 1 To 9
                            xA(j1) = xA(12) + 30 * j1
                            xA(j1) = xA(j1) - 360 * Int(xA(j1) / 360)
                        Next j1
                    ElseIf bezdomh = "a" Then
                        ' Mode "a" builds equal houses from cusp 1, keeping the scaled ascendant
                        ' point.
                        For j1 = 2 To 12
                            xA(j1) = xA(1) + 30 * (j1 - 1)
                            xA(j1) = xA(j1) - 360 * Int(xA(j1) / 360)
                        Next j1
                    End If
                End If
                If bezdomB <> "t" Then
                    bezdomB = bezdomh
                    If bezdomh = "m" Then
                        For j1 = 11 To 12
                            xB(j1) = xB(10) + 30 * (j1 - 10)
                            xB(j1) = xB(j1) - 360 * Int(xB(j1) / 360)
                        Next j1
                        For j1 = 1 To 9
                            xB(j1) = xB(12) + 30 * j1
                            xB(j1) = xB(j1) - 360 * Int(xB(j1) / 360)
                        Next j1
                    ElseIf bezdomh = "a" Then
                        For j1 = 2 To 12
                            xB(j1) = xB(1) + 30 * (j1 - 1)
                            xB(j1) = xB(j1) - 360 * Int(xB(j1) / 360)
                        Next j1
                    End If
                End If
                ' Only when both charts lack houses is the shared mode switched to "t".
                If bezdomA = "t" And bezdomB = "t" Then
                    bezdomh = "t"
                End If
            Else
                ' A single harmonic chart is built from sA into s and x, with sd and bezdom taken
                ' from the shared house settings unless chart A has no houses.
                If bezdomA <> "t" Then
                    sd = sdh
                    bezdom = bezdomh
                Else
                    sd = "Bez domów"
                    bezdom = "t"
                End If
                For i1 = 1 To 18
                    s(i1) = sA(i1) * har
                    s(i1) = s(i1) - 360 * Int(s(i1) / 360)
                Next i1
                x(1) = s(13)
                x(10) = s(14)
                If bezdom = "m" Then
                    For j1 = 11 To 12
                        x(j1) = x(10) + 30 * (j1 - 10)
                        x(j1) = x(j1) - 360 * Int(x(j1) / 360)
                    Next j1
                    For j1 = 1 To 9
                        x(j1) = x(12) + 30 * j1
                        x(j1) = x(j1) - 360 * Int(x(j1) / 360)
                    Next j1
                ElseIf bezdom = "a" Or bezdom = "c" Then
                    For j1 = 2 To 12
                        x(j1) = x(1) + 30 * (j1 - 1)
                        x(j1) = x(j1) - 360 * Int(x(j1) / 360)
                    Next j1
                End If
                typ = 1
                ' For harmonic transits or progressions, the scaled natal chart is moved into the
                ' A arrays first, because the following calculations refill s for the second
                ' chart.
                If horoskop = "harmontra" Or Left(horoskop, 9) = "harmondyr" Then
                    For i1 = 1 To 18
                        sA(i1) = s(i1)
                    Next i1
                    For j1 = 1 To 12
                        xA(j1) = x(j1)
                    Next j1
                    bezdomA = bezdom
                    bezdom = "h"
                    If horoskop = "harmontra" Then
                        czasgw()
                        domy("")
                        pozycje("")
                        ' Named as the other mode names it below (the Else here is never reached: the head
                        ' printed the name of the chart drawn before, Radix).
                        nieradix = "Tranzyty harmoniczne"
                    ElseIf Left(horoskop, 9) = "harmondyr" Then
                        ' The last three letters of horoskop pick the progression kind through aw
                        ' before progresje runs.
                        If Right(horoskop, 3) = "pry" Then
                            aw = "1"
                            iws = 1!
                        ElseIf Right(horoskop, 3) = "sol" Then
                            aw = "2"
                        End If
                        progresje()
                        nieradix = "Progresje harmoniczne"
                    Else
                        nieradix = "Tranzyty harmoniczne"
                    End If
                    ' The second chart's positions, as left in s by the calls above, are scaled by
                    ' har in the same way. typ = 2 marks a two-chart result.
                    For i1 = 1 To 18
                        s(i1) = s(i1) * har
                        s(i1) = s(i1) - 360 * Int(s(i1) / 360)
                    Next i1
                    x(1) = s(13)
                    x(10) = s(14)
                    nieradixA = "Harmoniczna"
                    typ = 2
                End If
            End If
        Else
            ' This folding mode keeps each point within one harmonic sector. Example: har = 5 and
            ' 100° give 100 − 72 × Int(500/360) = 28°.
            If horoskop = "harmon" Then
                nieradix = "Harmoniczna"
                For i1 = 1 To 18
                    sA(i1) = sAhar(i1)
                    ' Points 6, 11, 12 and 17 are dropped outside the year range −1 to 2499.
                    ' Points 6, 12, 16 and 17 can also be switched off by their display flags, and
                    ' 13/14 are dropped when chart A has no houses. The value 1000 lies outside
                    ' every real longitude.
                    If ((i1 = 6 Or i1 = 11 Or i1 = 12 Or i1 = 17) And (yyA < -1 Or yyA >= 2500)) _
                    Or (i1 = 6 And wysCer = False) Or (i1 = 12 And wysEri = False) Or (i1 = 16 And wysCzK = False) Or (i1 = 17 And wysChi = False) _
                    Or ((i1 = 13 Or i1 = 14) And bezdomA = "t") Then
                        sA(i1) = 1000
                    Else
                        sA(i1) = sAhar(i1) - 360 / har * Int(sAhar(i1) * har / 360)
                    End If
                Next i1
            ElseIf Right(horoskop, 9) = "harmontra" Or horoskop = "harmonpor" _
            Or Right(horoskop, 12) = "harmondyrpry" Or Right(horoskop, 12) = "harmondyrsol" Then
                For i1 = 1 To 18
                    sA(i1) = sAhar(i1)
                    If ((i1 = 6 Or i1 = 11 Or i1 = 12 Or i1 = 17) And (yyA < -1 Or yyA >= 2500)) _
                    Or (i1 = 6 And wysCer = False) Or (i1 = 12 And wysEri = False) Or (i1 = 16 And wysCzK = False) Or (i1 = 17 And wysChi = False) _
                    Or ((i1 = 13 Or i1 = 14) And bezdomA = "t") Then
                        sA(i1) = 1000
                    Else
                        sA(i1) = sA(i1) - 360 / har * Int(sA(i1) * har / 360)
                    End If
                Next i1
                ' For transits the current positions are recalculated, and their raw values are
                ' kept in sBhar before folding. The year check uses y instead of yyA, and points
                ' 13/14 are never masked for this chart.
                If Right(horoskop, 9) = "harmontra" Then
                    czasgw()
                    bezdom = "h"
                    domy("")
                    pozycje("")
                    For i1 = 1 To 18
                        sBhar(i1) = s(i1)
                        If ((i1 = 6 Or i1 = 11 Or i1 = 12 Or i1 = 17) And (y < -1 Or y >= 2500)) _
                        Or (i1 = 6 And wysCer = False) Or (i1 = 12 And wysEri = False) Or (i1 = 16 And wysCzK = False) Or (i1 = 17 And wysChi = False) Then
                            sB(i1) = 1000
                        Else
                            sB(i1) = s(i1) - 360 / har * Int(s(i1) * har / 360)
                        End If
                    Next i1
                    nieradix = "Tranzyty harmoniczne"
                    typ = 2
                ElseIf Right(horoskop, 12) = "harmondyrpry" Or Right(horoskop, 12) = "harmondyrsol" Then
                    If Right(horoskop, 3) = "pry" Then
                        aw = "1"
                        iws = 1!
                    ElseIf Right(horoskop, 3) = "sol" Then
                        aw = "2"
                    End If
                    progresje()
                    For i1 = 1 To 18
                        sBhar(i1) = s(i1)
                        If ((i1 = 6 Or i1 = 11 Or i1 = 12 Or i1 = 17) And (y < -1 Or y >= 2500)) _
                        Or (i1 = 6 And wysCer = False) Or (i1 = 12 And wysEri = False) Or (i1 = 16 And wysCzK = False) Or (i1 = 17 And wysChi = False) Then
                            sB(i1) = 1000
                        Else
                            sB(i1) = s(i1) - 360 / har * Int(s(i1) * har / 360)
                        End If
                    Next i1
                    nieradix = "Dyrekcje harmoniczne"
                    typ = 2
                ElseIf horoskop = "harmonpor" Then
                    ' For a comparison, chart B is folded from its stored values, using its own
                    ' year yyB and its own no-houses flag bezdomB.
                    For i1 = 1 To 18
                        sB(i1) = sBhar(i1)
                        If ((i1 = 6 Or i1 = 11 Or i1 = 12 Or i1 = 17) And (yyB < -1 Or yyB >= 2500)) _
                        Or (i1 = 6 And wysCer = False) Or (i1 = 12 And wysEri = False) Or (i1 = 16 And wysCzK = False) Or (i1 = 17 And wysChi = False) _
                        Or ((i1 = 13 Or i1 = 14) And bezdomB = "t") Then
                            sB(i1) = 1000
                        Else
                            sB(i1) = sB(i1) - 360 / har * Int(sB(i1) * har / 360)
                        End If
                    Next i1
                    nieradix = "Porównanie harmoniczne"
                    nieradixB = "Harmoniczna"
                    typ = 3
                End If
            End If
            nieradixA = "Harmoniczna"
        End If
    End Sub
End Module
