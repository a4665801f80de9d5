' Draws one full Vedic natal chart page onto the given Graphics, taking all input from
' module-level state. Body values from s and ka are copied into swed, sw and dwed. They are split
' into sign, degree, minute and second, and each sign's bodies are sorted before the main chart is
' drawn in the north-style diamond or south-style grid, as chosen by stylWed. A position table and
' a list of nine periods follow. Then come either six divisional mini-charts (division = 1) or
' bhukti/pratyantar period tables (division > 1). The date fields, skd, sc and leonzodiak are
' saved at entry and restored at exit, because jd is stepped repeatedly and passed through datakal
' and datybiez for each printed date.
Imports System.Math
Imports System.Drawing.Printing
Imports System.Drawing.Drawing2D

Partial Module Proced

    ''' <summary>
    ''' Everything except the target comes from module state. The drawing helpers use the current
    ''' barwa, grubosc and font size, so the order of those setter calls decides how each item
    ''' looks.
    ''' </summary>
    Sub wedyjska(ByVal graph As Graphics)

        ' wmax is the index 1..8 picked by the remainder test further down, and prel is the label
        ' printed for it after the period list.
        Dim wmax As Byte
        Dim prel As String
        ' Per-body arrays indexed 0..9. sw holds the flags copied from ka, and zr, stz and znd
        ' hold the whole, minute and second parts shown in the position table.
        Dim sw(9) As Byte
        Dim zr(9) As Int16
        Dim stz(9) As Int16
        Dim znd(9) As Int16
        ' Indexed by sign 1..12. nwed lists, as single digits, the bodies falling in that sign,
        ' and wedbez lists the same digits sorted by position within the sign.
        Dim nwed(12) As String
        Dim wedbez(12) As String
        Dim str(27) As String
        ' Holds 27 single digits, read with Mid(zn, zet, 1) where zet is 1..27. Each digit is used
        ' as an index into nak.
        Dim zn As String = "941258673941258673941258673"
        Dim jde As Double
        ' Two-letter abbreviations read 0-based: entry k is Mid(nak, 2 * k + 1, 2), so k runs from
        ' 0 to 9.
        Dim nak As String = "AsSuMoMeVeMaJuSaRaKe"
        ' Twelve two-letter entries read 1-based: sign n is Mid(wp, 2 * n - 1, 2).
        Dim wp As String = "ArTaGeCnLeViLiScSgCpAqPi"
        Dim fie As Byte
        ' Nine two-digit entries. The entry for position p (1..9) in zn2 is Mid(zn0, 2 * p - 1,
        ' 2), and it feeds every period length below.
        Dim zn0 As String = "061007181619170720"
        ' Nine digits giving the order in which period lords follow one another. Positions wrap
        ' from 9 back to 1, and each digit is also a nak index.
        Dim zn2 As String = "125867394"
        Dim zn3, ch As Byte
        Dim i, j, k As Int16
        ' Nineteen two-character numbers for k = 0..18, read at 2 * k + 1; the k < 19 test below
        ' keeps reads inside this string.
        Dim w As String = " 2 3 4 5 6 7 8 91011121620242730404560"
        Dim ns, se, et, ie, ni, ac, ak, pi As Int16
        ' Keeps the whole-degree value of each body, because a() is overwritten with 30 during the
        ' per-sign sort and the charts still need the original value to print.
        Dim zaka(30) As Short
        Dim w1, w2, w3, w4 As Single
        Dim vgo(18) As String
        ' Declared as Object so that & can build them up from Nothing into strings of
        ' two-character codes, one pair per mini-chart.
        Dim ktd As Object
        Dim kts As Object

        ' Forced to False here, so the If below always clears skd. The setting is recomputed from
        ' iDruk(31) at the end.
        liczSekundy = False

        ' Labels indexed 0..18 by the two-character value taken from kts for each mini-chart.
        vgo(0) = "HORA"
        vgo(1) = "DECANTE"
        vgo(2) = "CHADURTHAMSA"
        vgo(3) = "PANHAMSA"
        vgo(4) = "SHASHTAMSA"
        vgo(5) = "SAPTHAMSA"
        vgo(6) = "ASHTAMSA"
        vgo(7) = "NAVAMSA"
        vgo(8) = "DASAMSA"
        vgo(9) = "RUDRAMSA"
        vgo(10) = "DWADASAMSA"
        vgo(11) = "SHODASAMSA"
        vgo(12) = "VIMSAMSA"
        vgo(13) = "CHATURVIMSAMSA"
        vgo(14) = "NAKSHATRAMSA"
        vgo(15) = "TRIMSAMSA"
        vgo(16) = "KHAVEDAMSA"
        vgo(17) = "AKSHAVEDAMSA"
        vgo(18) = "SHASHTIAMSA"

        ' Indexed 1..27 by the span number zet computed in the position table.
        str(1) = "Ashwini"
        str(2) = "Bharani"
        str(3) = "Krittika"
        str(4) = "Rohini"
        str(5) = "Mrigashira"
        str(6) = "Ardra"
        str(7) = "Punarvasu"
        str(8) = "Pushya"
        str(9) = "Ashlesha"
        str(10) = "Magha"
        str(11) = "Purva Phalguni"
        str(12) = "Uttara Phalguni"
        str(13) = "Hasta"
        str(14) = "Chitra"
        str(15) = "Swati"
        str(16) = "Vishaka"
        str(17) = "Anurada"
        str(18) = "Jyeshta"
        str(19) = "Mula"
        str(20) = "Purva Ashadha"
        str(21) = "Uttara Ashadha"
        str(22) = "Shravana"
        str(23) = "Dhanishta"
        str(24) = "Shatabhisha"
        str(25) = "Purva Bhadrapada"
        str(26) = "Uttara Bhadrapada"
        str(27) = "Revati"

        poziomLogo = 0
        wstawLogo(graph)
        hSize(10)

        ' leonzodiak is parked in fie and zeroed for the whole drawing, then put back just before
        ' the caption is printed.
        fie = leonzodiak
        leonzodiak = 0

        ' Snapshot of the date and time fields and sc, restored in the same order at the end of
        ' the routine.
        ypam = y
        mpam = m
        dpam = d
        gpam = g
        fpam = f
        If liczSekundy Then skdpam = skd Else skd = 0
        scpam = sc

        ' dashas selects which main period is expanded into sub-sub-periods when division = 3.
        dashas = wed(9)

        hprint("H O R O S K O P   W E D Y J S K I   N A T A L N Y", graph)
        ' A True comparison counts as -1 in arithmetic, so the subtitle moves from column 47 to 52
        ' when the test holds.
        hlocate(wiersz, 47 - 5 * (orient Or Not drukuj))
        If stylWed = 1 Then
            hprint("styl północnoindyjski", graph)
        ElseIf stylWed = 2 Then
            hprint("styl południowoindyjski", graph)
        End If
        kome123(graph)
        ' The row becomes 7 when kome1 is non-empty and stays 5 otherwise, leaving room for the
        ' comment lines printed above.
        hlocate(5 - 2 * (kome1 <> vbNullString), 1)
        hSize(9)
        If imienazw <> "" Then hprint(imienazw, graph) : hprint("  ", graph)
        datybiez()
        hprint(databiez, graph)
        hlocate(wiersz, kolumna - 0.5)
        strefka(3, graph)
        hprint("  " & mt & "  ", graph)
        wspolrzgeogr()
        hlocate(wiersz, kolumna)
        hprint(ad, graph)
        hSize(10)
        ' The coordinate is printed as value, a degree sign in 10 pt half a column back, the
        ' minute part, an "@" glyph in the Astrolog1 font, and then the direction text. ok pins
        ' the column so that each piece sits at a fixed offset from where the value ended.
        ok = kolumna
        hlocate(wiersz, ok - 0.5)
        hprint("°", graph)
        hSize(9)
        hlocate(wiersz, ok + 0.6)
        hprint(bd, graph)
        hlocate(wiersz, ok + 2.6)
        hName("Astrolog1")
        hprint("@", graph)
        hName("Arial")
        hlocate(wiersz, ok + 3.5)
        hprint(dg, graph)
        hprint("  ", graph)

        hlocate(wiersz, kolumna)
        hprint(ae, graph)
        hSize(10)
        ok = kolumna
        hlocate(wiersz, ok - 0.5)
        hprint("°", graph)
        hSize(9)
        hlocate(wiersz, ok + 0.6)
        hprint(be, graph)
        hlocate(wiersz, ok + 2.6)
        hName("Astrolog1")
        hprint("@", graph)
        hName("Arial")
        hlocate(wiersz, ok + 3.5)
        hprint(sg, graph)

        wykreslAyanamse(graph)

        ' The outer chart square uses width 2; grubosc is dropped back to 1 after the charts are
        ' drawn.
        grubosc = 2

        ' The main chart occupies the 400 by 400 square from (0,56) to (400,456). Both styles draw
        ' their inner lines inside it.
        hprostokatpusty(0, 56, 400, 456, graph)

        yp = y
        mp = m
        dp = d
        gp = g
        fp = f
        scpam = sc

        ' jd starts at jdd and is then stepped forward for every printed date, while jdd stays
        ' fixed as the reference moment.
        jd = jdd
        If unic = 1 Then dete()

        ' Each value becomes a 1..12 sign index from Int(value / 30) + 1. For example, 95 gives 4,
        ' and 359.9 gives 12.
        For i = 1 To 18
            da(i) = Int(s(i) / 30) + 1
        Next

        ' Body slots are remapped: swed(1..5) come from s(1..5), swed(6..7) from s(7..8), swed(8)
        ' from s(15), swed(9) from s(18) and swed(0) from s(13). sw follows the same map, but
        ' sw(0) is never set and keeps its zero initial value.
        For i = 1 To 5
            swed(i) = s(i)
            sw(i) = ka(i)
        Next i
        For i = 6 To 7
            swed(i) = s(i + 1)
            sw(i) = ka(i + 1)
        Next

        swed(8) = s(15)
        sw(8) = ka(15)
        swed(9) = s(18)
        sw(9) = ka(18)
        swed(0) = s(13)

        ' Picks the body among 1..7 with the largest remainder within its 30-unit sign. The strict
        ' > keeps the first of equal values. Slot 8 is measured from the other end as 30 minus its
        ' remainder, so a remainder of 10 in slot 8 counts as 20 and wins over any remainder below
        ' 20.
        min = 0
        For i = 1 To 7
            If swed(i) Mod 30 > min Then
                min = swed(i) Mod 30
                wmax = i
            End If
        Next i
        If 30 - swed(8) Mod 30 > min Then wmax = 8
        If wmax = 1 Then
            prel = "SUN"
        ElseIf wmax = 2 Then
            prel = "MOON"
        ElseIf wmax = 3 Then
            prel = "MERCURY"
        ElseIf wmax = 4 Then
            prel = "VENUS"
        ElseIf wmax = 5 Then
            prel = "MARS"
        ElseIf wmax = 6 Then
            prel = "JUPITER"
        ElseIf wmax = 7 Then
            prel = "SATURN"
        ElseIf wmax = 8 Then
            prel = "RAHU"
        End If

        ' c counts bodies already placed in each sign and fi counts bodies per sign. Both are
        ' cleared for 0..12 before either is filled.
        For i = 0 To 12
            c(i) = 0
            fi(i) = 0
        Next i

        ' Splits each value into sign, whole part, minutes and seconds. For 95.5, dwed becomes 4,
        ' x1 becomes 5.5, a becomes 5 and b becomes 30, and zr, stz and znd become 5, 30 and 0.
        For j = 0 To 9
            x1 = swed(j)
            dwed(j) = Int(x1 / 30) + 1
            x1 = x1 - 30 * (dwed(j) - 1)
            a(j) = Int(x1)
            y1 = 60 * (x1 - Int(x1))
            b(j) = y1
            ' When b(j) comes out as 60, it is carried into a(j). A further carry at 30 moves the
            ' value into the next sign.
            If b(j) = 60 Then
                b(j) = 0
                a(j) = a(j) + 1
                If a(j) = 30 Then
                    a(j) = 0
                    ' Here (dwed(j) = 12) is -1 when true, so sign 12 advances to 12 + 1 - 12 = 1,
                    ' while any other sign simply gains 1.
                    dwed(j) = dwed(j) + 1 + 12 * (dwed(j) = 12)
                End If
            End If
            ' Copies the whole part now, because the sort below overwrites a() with 30 as it
            ' consumes bodies.
            zaka(j) = a(j)
            zr(j) = Int(x1)
            stz(j) = Int(y1)
            znd(j) = Int(60 * (y1 - Int(y1)))
        Next j

        ' dwed is reloaded from da with the same slot map as swed, so the chart placement uses
        ' Int(value / 30) + 1 exactly as computed at the top.
        For i = 1 To 5
            dwed(i) = da(i)
        Next i

        For i = 6 To 7
            dwed(i) = da(i + 1)
        Next

        dwed(8) = da(15)
        dwed(9) = da(18)
        dwed(0) = da(13)

        ' Called with 1 before the per-sign counts are taken. The same routine is called again
        ' with each mini-chart's number before those charts read dwed.
        wedDevisional(1)

        ' Builds the per-sign count and the list of body digits. Indices 0..9 are single
        ' characters, which is what lets the sort read them with Mid(..., j, 1).
        For j = 0 To 9
            fi(dwed(j)) = fi(dwed(j)) + 1
            nwed(dwed(j)) = nwed(dwed(j)) + j.ToString
        Next j

        ' Selection sort per sign: each pass finds the smallest a(k), using b(k) to break ties,
        ' appends it to wedbez and sets a(k) to 30 so it is skipped. The a(k) < 30 test keeps
        ' already-taken bodies out of the tie branch.
        For i = 1 To 12
            If Len(nwed(i)) > 0 Then
                For ie = 1 To fi(i)
                    min = 30
                    For j = 1 To fi(i)
                        k = Val(Mid(nwed(i), j, 1))
                        If a(k) < min Then
                            min = a(k)
                            l = k
                        Else
                            If a(k) = min And a(k) < 30 Then
                                If b(k) < b(l) Then
                                    l = k
                                End If
                            End If
                        End If
                    Next j
                    wedbez(i) = wedbez(i) + l.ToString
                    a(l) = 30
                Next ie
            End If
            ' fi is left as count minus one and serves as a centering offset. A sign with 3 bodies
            ' gets fi = 2, so its rows start 3 units above the house's base row and step by 3.
            If fi(i) > 0 Then fi(i) = fi(i) - 1
        Next i

        hSize(10)

        If stylWed = 1 Then

            '            RYSUJE WYKRESY

            hline(0, 56, 400, 456, graph)
            ' Draws both diagonals of the square and the four lines joining its edge midpoints,
            ' which form the north-style houses.
            hline(400, 56, 0, 456, graph)
            hline(0, 256, 200, 56, graph)
            hline(400, 256, 200, 56, graph)
            hline(0, 256, 200, 456, graph)
            hline(400, 256, 200, 456, graph)
            ' Each house label takes the sign at offset n from dwed(0), wrapped into 1..12 by
            ' subtracting 12 * Int((dwed(0) + n) / 13). With dwed(0) = 10 and n = 3, this gives 13
            ' - 12 = 1, and with dwed(0) = 9 it gives 12. Offsets up to 11 keep the sum below 26,
            ' so one subtraction is enough.
            hlocate(43, 28)
            hprint(Mid(nd, 2 * dwed(0) + 1, 2), graph)
            hlocate(46, 25.5)
            hprint(Mid(nd, 2 * (dwed(0) + 3 - 12 * Int((dwed(0) + 3) / 13)) + 1, 2), graph)
            hlocate(49, 28)
            hprint(Mid(nd, 2 * (dwed(0) + 6 - 12 * Int((dwed(0) + 6) / 13)) + 1, 2), graph)
            hlocate(46, 30.5)
            hprint(Mid(nd, 2 * (dwed(0) + 9 - 12 * Int((dwed(0) + 9) / 13)) + 1, 2), graph)
            hlocate(24.8, 13.7)
            hprint(Mid(nd, 2 * (dwed(0) + 1 - 12 * Int((dwed(0) + 1) / 13)) + 1, 2), graph)
            hlocate(24.8, 42.3)
            hprint(Mid(nd, 2 * (dwed(0) + 11 - 12 * Int((dwed(0) + 11) / 13)) + 1, 2), graph)
            hlocate(27.8, 11.2)
            hprint(Mid(nd, 2 * (dwed(0) + 2 - 12 * Int((dwed(0) + 2) / 13)) + 1, 2), graph)
            hlocate(27.8, 44.8)
            hprint(Mid(nd, 2 * (dwed(0) + 10 - 12 * Int((dwed(0) + 10) / 13)) + 1, 2), graph)
            hlocate(64.2, 11.2)
            hprint(Mid(nd, 2 * (dwed(0) + 4 - 12 * Int((dwed(0) + 4) / 13)) + 1, 2), graph)
            hlocate(64.2, 44.8)
            hprint(Mid(nd, 2 * (dwed(0) + 8 - 12 * Int((dwed(0) + 8) / 13)) + 1, 2), graph)
            hlocate(67.2, 13.7)
            hprint(Mid(nd, 2 * (dwed(0) + 5 - 12 * Int((dwed(0) + 5) / 13)) + 1, 2), graph)
            hlocate(67.2, 42.3)
            hprint(Mid(nd, 2 * (dwed(0) + 7 - 12 * Int((dwed(0) + 7) / 13)) + 1, 2), graph)

            ' The loop over j only decides which house gets the next entry. The body actually
            ' printed is k, taken from the front of that sign's wedbez string, so every house
            ' lists its bodies in ascending position order.
            For j = 0 To 9
                hSize(11)
                barwa = atrament
                If dwed(j) = dwed(0) Then
                    c(dwed(j)) = c(dwed(j)) + 1
                    ' The row is the house's base row minus 1.5 * fi, plus 3 per body already
                    ' placed there, which stacks the bodies centered on the base row.
                    hlocate(27.8 - 1.5 * fi(dwed(j)) + 3 * (c(dwed(j)) - 1), 25.5)
                    If (wedbez(dwed(j)) <> vbNullString) Then
                        k = Val(Left(wedbez(dwed(j)), 1))
                        wedbez(dwed(j)) = Right(wedbez(dwed(j)), Len(wedbez(dwed(j))) - 1)
                    End If
                ElseIf dwed(j) = (dwed(0) + 1 - 12 * Int((dwed(0) + 1) / 13)) Then
                    c(dwed(j)) = c(dwed(j)) + 1
                    hlocate(16.2 - 1.5 * fi(dwed(j)) + 3 * (c(dwed(j)) - 1), 11.2)
                    If (wedbez(dwed(j)) <> vbNullString) Then
                        k = Val(Left(wedbez(dwed(j)), 1))
                        wedbez(dwed(j)) = Right(wedbez(dwed(j)), Len(wedbez(dwed(j))) - 1)
                    End If
                ElseIf dwed(j) = (dwed(0) + 2 - 12 * Int((dwed(0) + 2) / 13)) Then
                    c(dwed(j)) = c(dwed(j)) + 1
                    hlocate(27.8 - 1.5 * fi(dwed(j)) + 3 * (c(dwed(j)) - 1), 2)
                    If (wedbez(dwed(j)) <> vbNullString) Then
                        k = Val(Left(wedbez(dwed(j)), 1))
                        wedbez(dwed(j)) = Right(wedbez(dwed(j)), Len(wedbez(dwed(j))) - 1)
                    End If
                ElseIf dwed(j) = (dwed(0) + 3 - 12 * Int((dwed(0) + 3) / 13)) Then
                    c(dwed(j)) = c(dwed(j)) + 1
                    hlocate(46 - 1.5 * fi(dwed(j)) + 3 * (c(dwed(j)) - 1), 11.2)
                    If (wedbez(dwed(j)) <> vbNullString) Then
                        k = Val(Left(wedbez(dwed(j)), 1))
                        wedbez(dwed(j)) = Right(wedbez(dwed(j)), Len(wedbez(dwed(j))) - 1)
                    End If
                ElseIf dwed(j) = (dwed(0) + 4 - 12 * Int((dwed(0) + 4) / 13)) Then
                    c(dwed(j)) = c(dwed(j)) + 1
                    hlocate(64.2 - 1.5 * fi(dwed(j)) + 3 * (c(dwed(j)) - 1), 2)
                    If (wedbez(dwed(j)) <> vbNullString) Then
                        k = Val(Left(wedbez(dwed(j)), 1))
                        wedbez(dwed(j)) = Right(wedbez(dwed(j)), Len(wedbez(dwed(j))) - 1)
                    End If
                ElseIf dwed(j) = (dwed(0) + 5 - 12 * Int((dwed(0) + 5) / 13)) Then
                    c(dwed(j)) = c(dwed(j)) + 1
                    hlocate(75.7 - 1.5 * fi(dwed(j)) + 3 * (c(dwed(j)) - 1), 11.2)
                    If (wedbez(dwed(j)) <> vbNullString) Then
                        k = Val(Left(wedbez(dwed(j)), 1))
                        wedbez(dwed(j)) = Right(wedbez(dwed(j)), Len(wedbez(dwed(j))) - 1)
                    End If
                ElseIf dwed(j) = (dwed(0) + 6 - 12 * Int((dwed(0) + 6) / 13)) Then
                    c(dwed(j)) = c(dwed(j)) + 1
                    hlocate(64.2 - 1.5 * fi(dwed(j)) + 3 * (c(dwed(j)) - 1), 25.5)
                    If (wedbez(dwed(j)) <> vbNullString) Then
                        k = Val(Left(wedbez(dwed(j)), 1))
                        wedbez(dwed(j)) = Right(wedbez(dwed(j)), Len(wedbez(dwed(j))) - 1)
                    End If
                ElseIf dwed(j) = (dwed(0) + 7 - 12 * Int((dwed(0) + 7) / 13)) Then
                    c(dwed(j)) = c(dwed(j)) + 1
                    hlocate(75.7 - 1.5 * fi(dwed(j)) + 3 * (c(dwed(j)) - 1), 39.8)
                    If (wedbez(dwed(j)) <> vbNullString) Then
                        k = Val(Left(wedbez(dwed(j)), 1))
                        wedbez(dwed(j)) = Right(wedbez(dwed(j)), Len(wedbez(dwed(j))) - 1)
                    End If
                ElseIf dwed(j) = (dwed(0) + 8 - 12 * Int((dwed(0) + 8) / 13)) Then
                    c(dwed(j)) = c(dwed(j)) + 1
                    hlocate(64.2 - 1.5 * fi(dwed(j)) + 3 * (c(dwed(j)) - 1), 47.5)
                    If (wedbez(dwed(j)) <> vbNullString) Then
                        k = Val(Left(wedbez(dwed(j)), 1))
                        wedbez(dwed(j)) = Right(wedbez(dwed(j)), Len(wedbez(dwed(j))) - 1)
                    End If
                ElseIf dwed(j) = (dwed(0) + 9 - 12 * Int((dwed(0) + 9) / 13)) Then
                    c(dwed(j)) = c(dwed(j)) + 1
                    hlocate(46 - 1.5 * fi(dwed(j)) + 3 * (c(dwed(j)) - 1), 39.8)
                    If (wedbez(dwed(j)) <> vbNullString) Then
                        k = Val(Left(wedbez(dwed(j)), 1))
                        wedbez(dwed(j)) = Right(wedbez(dwed(j)), Len(wedbez(dwed(j))) - 1)
                    End If
                ElseIf dwed(j) = (dwed(0) + 10 - 12 * Int((dwed(0) + 10) / 13)) Then
                    c(dwed(j)) = c(dwed(j)) + 1
                    hlocate(27.8 - 1.5 * fi(dwed(j)) + 3 * (c(dwed(j)) - 1), 47.5)
                    If (wedbez(dwed(j)) <> vbNullString) Then
                        k = Val(Left(wedbez(dwed(j)), 1))
                        wedbez(dwed(j)) = Right(wedbez(dwed(j)), Len(wedbez(dwed(j))) - 1)
                    End If
                ElseIf dwed(j) = (dwed(0) + 11 - 12 * Int((dwed(0) + 11) / 13)) Then
                    c(dwed(j)) = c(dwed(j)) + 1
                    hlocate(16.2 - 1.5 * fi(dwed(j)) + 3 * (c(dwed(j)) - 1), 39.8)
                    If (wedbez(dwed(j)) <> vbNullString) Then
                        k = Val(Left(wedbez(dwed(j)), 1))
                        wedbez(dwed(j)) = Right(wedbez(dwed(j)), Len(wedbez(dwed(j))) - 1)
                    End If
                End If
                ' wedColor(k) and the abbreviation both use the popped body k. If no house branch
                ' matched, k keeps its previous value.
                wedColor(k)
                hprint(Mid(nak, 2 * k + 1, 2), graph)
                ' A retrograde flag of 1 prints "R" three quarters of a column to the left and
                ' then returns to that column, so the position text follows the "R".
                If sw(k) = 1 Then
                    hlocate(wiersz, kolumna - 0.75)
                    hprint("R", graph)
                    hlocate(wiersz, kolumna - 0.75)
                Else
                    hlocate(wiersz, kolumna - 0.5)
                End If
                ' Degrees come from the saved zaka copy and minutes from b. Both are looked up as
                ' two-character entries of ng at 2 * n + 1.
                hprint(Mid(ng, 2 * zaka(k) + 1, 2) & "°" & Mid(ng, 2 * b(k) + 1, 2) & "'", graph)

            Next j

        ElseIf stylWed = 2 Then

            ' Draws the south-style 4 by 4 grid with the central 2 by 2 block left open. The x =
            ' 200 line spans only the top and bottom rows, and the y = 256 line spans only the
            ' outer columns.
            hline(0, 156, 400, 156, graph)
            hline(0, 356, 400, 356, graph)
            hline(100, 56, 100, 456, graph)
            hline(300, 56, 300, 456, graph)
            hline(200, 56, 200, 156, graph)
            hline(200, 356, 200, 456, graph)
            hline(0, 256, 100, 256, graph)
            hline(300, 256, 400, 256, graph)
            hSize(16)
            ' The RASI and D-1 labels sit in the open center and appear only when division = 1.
            If division = 1 Then
                hlocate(43, 25.5)
                hprint("RASI", graph)
                hlocate(48, 26.5)
                hprint("D-1", graph)
            End If
            hSize(11)
            For j = 0 To 9
                barwa = atrament
                ' Signs have fixed cells here, independent of dwed(0). Sign 1 is the second cell
                ' of the top row, and the numbering runs clockwise to sign 12 in the top-left
                ' cell.
                If dwed(j) = 1 Then
                    c(dwed(j)) = c(dwed(j)) + 1
                    hlocate(18.2 - 1.5 * fi(dwed(j)) + 3 * (c(dwed(j)) - 1), 17.3)
                    If (wedbez(dwed(j)) <> vbNullString) Then
                        k = Val(Left(wedbez(dwed(j)), 1))
                        wedbez(dwed(j)) = Right(wedbez(dwed(j)), Len(wedbez(dwed(j))) - 1)
                    End If
                ElseIf dwed(j) = 2 Then
                    c(dwed(j)) = c(dwed(j)) + 1
                    hlocate(18.2 - 1.5 * fi(dwed(j)) + 3 * (c(dwed(j)) - 1), 31.6)
                    If (wedbez(dwed(j)) <> vbNullString) Then
                        k = Val(Left(wedbez(dwed(j)), 1))
                        wedbez(dwed(j)) = Right(wedbez(dwed(j)), Len(wedbez(dwed(j))) - 1)
                    End If
                ElseIf dwed(j) = 3 Then
                    c(dwed(j)) = c(dwed(j)) + 1
                    hlocate(18.2 - 1.5 * fi(dwed(j)) + 3 * (c(dwed(j)) - 1), 45.9)
                    If (wedbez(dwed(j)) <> vbNullString) Then
                        k = Val(Left(wedbez(dwed(j)), 1))
                        wedbez(dwed(j)) = Right(wedbez(dwed(j)), Len(wedbez(dwed(j))) - 1)
                    End If
                ElseIf dwed(j) = 4 Then
                    c(dwed(j)) = c(dwed(j)) + 1
                    hlocate(36.4 - 1.5 * fi(dwed(j)) + 3 * (c(dwed(j)) - 1), 45.9)
                    If (wedbez(dwed(j)) <> vbNullString) Then
                        k = Val(Left(wedbez(dwed(j)), 1))
                        wedbez(dwed(j)) = Right(wedbez(dwed(j)), Len(wedbez(dwed(j))) - 1)
                    End If
                ElseIf dwed(j) = 5 Then
                    c(dwed(j)) = c(dwed(j)) + 1
                    hlocate(54.6 - 1.5 * fi(dwed(j)) + 3 * (c(dwed(j)) - 1), 45.9)
                    If (wedbez(dwed(j)) <> vbNullString) Then
                        k = Val(Left(wedbez(dwed(j)), 1))
                        wedbez(dwed(j)) = Right(wedbez(dwed(j)), Len(wedbez(dwed(j))) - 1)
                    End If
                ElseIf dwed(j) = 6 Then
                    c(dwed(j)) = c(dwed(j)) + 1
                    hlocate(72.8 - 1.5 * fi(dwed(j)) + 3 * (c(dwed(j)) - 1), 45.9)
                    If (wedbez(dwed(j)) <> vbNullString) Then
                        k = Val(Left(wedbez(dwed(j)), 1))
                        wedbez(dwed(j)) = Right(wedbez(dwed(j)), Len(wedbez(dwed(j))) - 1)
                    End If
                ElseIf dwed(j) = 7 Then
                    c(dwed(j)) = c(dwed(j)) + 1
                    hlocate(72.8 - 1.5 * fi(dwed(j)) + 3 * (c(dwed(j)) - 1), 31.6)
                    If (wedbez(dwed(j)) <> vbNullString) Then
                        k = Val(Left(wedbez(dwed(j)), 1))
                        wedbez(dwed(j)) = Right(wedbez(dwed(j)), Len(wedbez(dwed(j))) - 1)
                    End If
                ElseIf dwed(j) = 8 Then
                    c(dwed(j)) = c(dwed(j)) + 1
                    hlocate(72.8 - 1.5 * fi(dwed(j)) + 3 * (c(dwed(j)) - 1), 17.3)
                    If (wedbez(dwed(j)) <> vbNullString) Then
                        k = Val(Left(wedbez(dwed(j)), 1))
                        wedbez(dwed(j)) = Right(wedbez(dwed(j)), Len(wedbez(dwed(j))) - 1)
                    End If
                ElseIf dwed(j) = 9 Then
                    c(dwed(j)) = c(dwed(j)) + 1
                    hlocate(72.8 - 1.5 * fi(dwed(j)) + 3 * (c(dwed(j)) - 1), 3)
                    If (wedbez(dwed(j)) <> vbNullString) Then
                        k = Val(Left(wedbez(dwed(j)), 1))
                        wedbez(dwed(j)) = Right(wedbez(dwed(j)), Len(wedbez(dwed(j))) - 1)
                    End If
                ElseIf dwed(j) = 10 Then
                    c(dwed(j)) = c(dwed(j)) + 1
                    hlocate(54.6 - 1.5 * fi(dwed(j)) + 3 * (c(dwed(j)) - 1), 3)
                    If (wedbez(dwed(j)) <> vbNullString) Then
                        k = Val(Left(wedbez(dwed(j)), 1))
                        wedbez(dwed(j)) = Right(wedbez(dwed(j)), Len(wedbez(dwed(j))) - 1)
                    End If
                ElseIf dwed(j) = 11 Then
                    c(dwed(j)) = c(dwed(j)) + 1
                    hlocate(36.4 - 1.5 * fi(dwed(j)) + 3 * (c(dwed(j)) - 1), 3)
                    If (wedbez(dwed(j)) <> vbNullString) Then
                        k = Val(Left(wedbez(dwed(j)), 1))
                        wedbez(dwed(j)) = Right(wedbez(dwed(j)), Len(wedbez(dwed(j))) - 1)
                    End If
                ElseIf dwed(j) = 12 Then
                    c(dwed(j)) = c(dwed(j)) + 1
                    hlocate(18.2 - 1.5 * fi(dwed(j)) + 3 * (c(dwed(j)) - 1), 3)
                    If (wedbez(dwed(j)) <> vbNullString) Then
                        k = Val(Left(wedbez(dwed(j)), 1))
                        wedbez(dwed(j)) = Right(wedbez(dwed(j)), Len(wedbez(dwed(j))) - 1)
                    End If
                End If
                wedColor(k)
                hprint(Mid(nak, 2 * k + 1, 2), graph)
                ' Only retrograde bodies get an offset here. In this style the position text
                ' otherwise continues right after the abbreviation.
                If sw(k) = 1 Then
                    hlocate(wiersz, kolumna - 0.5)
                    hprint("R", graph)
                    hlocate(wiersz, kolumna - 0.5)
                End If
                hprint(Mid(ng, 2 * zaka(k) + 1, 2) & "°" & Mid(ng, 2 * b(k) + 1, 2) & "'", graph)
            Next j
        End If

        barwa = atrament
        grubosc = 1

        hSize(9)

        barwa = Color.Azure

        ' Shaded header strips for the two tables, drawn in Azure and then returned to atrament.
        ' When the orientation test is True, both edges shift left by 20 and right by 35.
        hprostokatpelny(421 + 20 * (orient And Not drukuj), 57, 684 + 35 * (orient And Not drukuj), 77, graph)
        hprostokatpelny(421 + 20 * (orient And Not drukuj), 278, 684 + 35 * (orient And Not drukuj), 298, graph)

        barwa = atrament

        '        RYSUJE TABELE

        hlocate(11.8, 62 + 3 * (orient And Not drukuj))
        hprint("pozycja syderyczna", graph)
        hlocate(11.8, 79 + 4 * (orient And Not drukuj))
        hprint("nakshatra", graph)
        hlocate(11.8, 89 + 5 * (orient And Not drukuj))
        hprint("wł.", graph)
        hlocate(11.8, 91.5 + 5 * (orient And Not drukuj))
        hprint("pad.", graph)
        hlocate(11.8, 95 + 5 * (orient And Not drukuj))
        hprint("nav.", graph)

        hline(420 + 20 * (orient And Not drukuj), 77, 685 + 35 * (orient And Not drukuj), 77, graph)

        hlocate(52.05, 62 + 3 * (orient And Not drukuj))
        hprint("Vimshottari Dashas", graph)
        hlocate(52.05, 85 + 3 * (orient And Not drukuj))
        hprint("czas GMT", graph)

        hline(420 + 20 * (orient And Not drukuj), 298, 685 + 35 * (orient And Not drukuj), 298, graph)

        grubosc = 2

        hprostokatpusty(420 + 20 * (orient And Not drukuj), 56, 685 + 35 * (orient And Not drukuj), 251, graph)
        hprostokatpusty(420 + 20 * (orient And Not drukuj), 280, 685 + 35 * (orient And Not drukuj), 456, graph)

        grubosc = 1
        ow = 16

        ' One row per body 0..9, three units apart from base row ow. Each row shows the
        ' abbreviation, flag, degrees, minutes and seconds, sign, span name, span digit, quarter
        ' and the derived sign.
        For i = 0 To 9
            hlocate(ow + 3 * i, 62 + 3 * (orient And Not drukuj))
            hprint(Mid(nak, 2 * i + 1, 2), graph)
            hlocate(ow + 3 * i, 64.25 + 3 * (orient And Not drukuj))
            ' "R" is printed for flag 1. "S" is printed for flag 2, but only for bodies 0..7.
            If sw(i) = 1 Then
                hprint("R", graph)
            ElseIf sw(i) = 2 And i < 8 Then
                hprint("S", graph)
            End If
            hlocate(ow + 3 * i, 65.75 + 3 * (orient And Not drukuj))
            hprint(Mid(ng, 2 * zr(i) + 1, 2) & "°", graph)
            hlocate(ow + 3 * i, 68.75 + 3 * (orient And Not drukuj))
            hprint(Mid(ng, 2 * stz(i) + 1, 2) & "'", graph)
            hprint(Mid(ng, 2 * znd(i) + 1, 2) & """", graph)
            hlocate(ow + 3 * i, 75 + 3 * (orient And Not drukuj))
            ' wp is read 1-based, so sign dwed(i) starts at character 2 * dwed(i) - 1. nak, by
            ' contrast, is read 0-based.
            hprint(Mid(wp, 2 * dwed(i) - 1, 2), graph)
            hlocate(wiersz, 79 + 4 * (orient And Not drukuj))
            ' Splits 360 into 27 spans of 40/3 each. For example, 95.5 gives Int(286.5 / 40) + 1 =
            ' 8, so str(8) is printed. Values from 0 up to 360 keep zet within 1..27.
            zet = Int(3 * swed(i) / 40) + 1
            hprint(Left(str(zet), 10), graph)
            hlocate(wiersz, 89 + 4.75 * (orient And Not drukuj))
            ' The digit at position zet of zn selects which nak abbreviation is printed in this
            ' column.
            wyraz = Mid(zn, zet, 1)
            hprint(Mid(nak, (2 * Val(wyraz) + 1), 2), graph)
            hlocate(wiersz, 92.5 + 4.5 * (orient And Not drukuj))
            ' Uses spans of 10/3: 95.5 gives Int(28.65) = 28, so the quarter is 28 Mod 4 + 1 = 1
            ' and the sign printed from wp is 28 Mod 12 + 1 = 5.
            zet = Int(3 * swed(i) / 10)
            zet0 = zet Mod 12 + 1
            zet = zet Mod 4 + 1
            wyraz = zet.ToString
            hprint(wyraz, graph)
            hlocate(wiersz, 95 + 4.5 * (orient And Not drukuj))
            hprint(Mid(wp, 2 * zet0 - 1, 2), graph)
        Next i

        ' Works on swed(2), the slot labelled MOON in prel. zet is its span number and zet0 its
        ' distance from the span boundary at zet * 40/3.
        zet = Int(3 * swed(2) / 40) + 1
        zet0 = (zet) * 40 / 3
        zet0 = Abs(zet0 - swed(2))

        If zet0 > 15 Then zet0 = 360 - zet0
        ' zn3 is the digit of that span, and its position in zn2 becomes both ch, the cursor for
        ' the period list, and et, reused by the bhukti tables.
        zn3 = Mid(zn, zet, 1)
        For j = 1 To 9
            If (Mid(zn2, j, 1)) = zn3.ToString Then
                ch = j
                et = j
                Exit For
            End If
        Next j
        ' The first period's length in days is the zn0 entry E scaled by the fraction zet0 /
        ' (40/3) and by 365.25. For example, zet0 = 20/3 gives half of E * 365.25.
        zet = Val(Mid(zn0, 2 * ch - 1, 2))
        zet = 3 * zet * zet0 * 365.25 / 40

        ' datakal(7) followed by datybiez is called after each change of jd, before databiez is
        ' printed; the dates in this list rely on that order.
        datakal(7)
        datybiez()
        ow = 53.1
        ' Nine consecutive periods, each printed as lord, start date and end date. Only the first
        ' uses the partial length. After it, ch cycles 1..9 with 9 wrapping to 1, and each length
        ' is the full zn0 entry times 365.25.
        For i = 1 To 9
            hlocate(ow + 3 * i, 62 + 3 * (orient And Not drukuj))
            hprint(Mid(nak, 2 * zn3 + 1, 2), graph)
            hlocate(ow + 3 * i, 65.75 + 3 * (orient And Not drukuj))
            hprint(databiez, graph)
            hlocate(ow + 3 * i, 80.75 + 3.5 * (orient And Not drukuj))
            hprint("-", graph)
            jd = jd + zet
            datakal(7)
            datybiez()
            hlocate(ow + 3 * i, 82.25 + 4 * (orient And Not drukuj))
            hprint(databiez, graph)
            If ch < 9 Then
                ch = ch + 1
            Else
                ch = 1
            End If
            zn3 = Mid(zn2, ch, 1)
            zet = Mid(zn0, 2 * ch - 1, 2)
            zet = 365.25 * zet
        Next i

        hlocate(47.75, 61 + 2 * (orient And Not drukuj))
        hprint("Atmakaraka : " & prel, graph)

        ' With the orientation test True, everything below is drawn shifted by (600, -438) scaled
        ' by skalaX and skalaY. bmtx, bmty and trans record that shift until ResetTransform undoes
        ' it near the end.
        If (orient And Not drukuj) Then
            graph.TranslateTransform(600 * skalaX, -438 * skalaY)
            bmtx = CInt(600 * skalaX)
            bmty = CInt(-438 * skalaY)
            trans = True
        End If

        grubosc = 2

        If division = 1 Then
            If stylWed = 1 Then
                hlocate(8, 1)
                hprint("D-1 RASI", graph)
            End If

            '''''''''''KWARTALY

            hprostokatpusty(0 - 50 * (orient And Not drukuj), 481 - 13 * (orient And Not drukuj), 200 - 50 * (orient And Not drukuj), 681 - 13 * (orient And Not drukuj), graph)
            hprostokatpusty(0 - 50 * (orient And Not drukuj), 706 + 12 * (orient And Not drukuj), 200 - 50 * (orient And Not drukuj), 906 + 12 * (orient And Not drukuj), graph)
            hprostokatpusty(225 - 25 * (orient And Not drukuj), 481 - 13 * (orient And Not drukuj), 425 - 25 * (orient And Not drukuj), 681 - 13 * (orient And Not drukuj), graph)
            hprostokatpusty(225 - 25 * (orient And Not drukuj), 706 + 12 * (orient And Not drukuj), 425 - 25 * (orient And Not drukuj), 906 + 12 * (orient And Not drukuj), graph)
            hprostokatpusty(450, 481 - 13 * (orient And Not drukuj), 650, 681 - 13 * (orient And Not drukuj), graph)
            hprostokatpusty(450, 706 + 12 * (orient And Not drukuj), 650, 906 + 12 * (orient And Not drukuj), graph)
            grubosc = 1


            If stylWed = 1 Then

                '''            RYSUJĘ WYKRESY

                For i = 0 To 2
                    ' For each of the three columns, draws both diagonals and the inner diamond in
                    ' the upper and lower box, the same layout as the main north chart at half
                    ' size.
                    hline(0 - 25 * (orient And Not drukuj) * (2 - i) + 225 * i, 481 - 13 * (orient And Not drukuj), 200 - 25 * (orient And Not drukuj) * (2 - i) + 225 * i, 681 - 13 * (orient And Not drukuj), graph)
                    hline(0 - 25 * (orient And Not drukuj) * (2 - i) + 225 * i, 681 - 13 * (orient And Not drukuj), 200 - 25 * (orient And Not drukuj) * (2 - i) + 225 * i, 481 - 13 * (orient And Not drukuj), graph)
                    hline(0 - 25 * (orient And Not drukuj) * (2 - i) + 225 * i, 706 + 12 * (orient And Not drukuj), 200 - 25 * (orient And Not drukuj) * (2 - i) + 225 * i, 906 + 12 * (orient And Not drukuj), graph)
                    hline(0 - 25 * (orient And Not drukuj) * (2 - i) + 225 * i, 906 + 12 * (orient And Not drukuj), 200 - 25 * (orient And Not drukuj) * (2 - i) + 225 * i, 706 + 12 * (orient And Not drukuj), graph)
                    hline(0 - 25 * (orient And Not drukuj) * (2 - i) + 225 * i, 581 - 13 * (orient And Not drukuj), 100 - 25 * (orient And Not drukuj) * (2 - i) + 225 * i, 481 - 13 * (orient And Not drukuj), graph)
                    hline(0 - 25 * (orient And Not drukuj) * (2 - i) + 225 * i, 581 - 13 * (orient And Not drukuj), 100 - 25 * (orient And Not drukuj) * (2 - i) + 225 * i, 681 - 13 * (orient And Not drukuj), graph)
                    hline(0 - 25 * (orient And Not drukuj) * (2 - i) + 225 * i, 806 + 12 * (orient And Not drukuj), 100 - 25 * (orient And Not drukuj) * (2 - i) + 225 * i, 706 + 12 * (orient And Not drukuj), graph)
                    hline(0 - 25 * (orient And Not drukuj) * (2 - i) + 225 * i, 806 + 12 * (orient And Not drukuj), 100 - 25 * (orient And Not drukuj) * (2 - i) + 225 * i, 906 + 12 * (orient And Not drukuj), graph)
                    hline(200 - 25 * (orient And Not drukuj) * (2 - i) + 225 * i, 581 - 13 * (orient And Not drukuj), 100 - 25 * (orient And Not drukuj) * (2 - i) + 225 * i, 481 - 13 * (orient And Not drukuj), graph)
                    hline(200 - 25 * (orient And Not drukuj) * (2 - i) + 225 * i, 581 - 13 * (orient And Not drukuj), 100 - 25 * (orient And Not drukuj) * (2 - i) + 225 * i, 681 - 13 * (orient And Not drukuj), graph)
                    hline(200 - 25 * (orient And Not drukuj) * (2 - i) + 225 * i, 806 + 12 * (orient And Not drukuj), 100 - 25 * (orient And Not drukuj) * (2 - i) + 225 * i, 706 + 12 * (orient And Not drukuj), graph)
                    hline(200 - 25 * (orient And Not drukuj) * (2 - i) + 225 * i, 806 + 12 * (orient And Not drukuj), 100 - 25 * (orient And Not drukuj) * (2 - i) + 225 * i, 906 + 12 * (orient And Not drukuj), graph)
                Next i

                wyraz = vbNullString
                ' wed(3..8) choose the mini-charts. Each index below 19 adds one two-character
                ' number from w to ktd and one two-character code from nd to kts, so Len(ktd) / 2
                ' is the number of charts, at most six.
                For i = 3 To 8
                    k = wed(i)
                    If k < 19 Then
                        ktd = ktd & Mid(w, 2 * k + 1, 2)
                        kts = kts & Mid(nd, 2 * k + 1, 2)
                    End If
                Next i
                For i = 1 To Len(ktd) / 2
                    ns = Mid(ktd, 2 * i - 1, 2)
                    se = Mid(kts, 2 * i - 1, 2)

                    ' Titles 1..3 go along the lower row and 4..6 along the upper. (i > 3)
                    ' contributes -1 and lifts the row by 40.9, and the column steps 32.25 per
                    ' position within the row.
                    hlocate(85.3 - 1.8571428571428572 * (orient And Not drukuj) - (40.9 - 36 * (orient And Not drukuj)) * (i > 3), 1 + 32.25 * ((i - 1) Mod 3) - 3.5714285714285716 * (orient And Not drukuj) * ((i - 3) * (i < 4) + (i - 6) * (i > 3)))
                    hprint("D-" & ns.ToString & " " & vgo(se), graph)
                Next i

                ' For each mini-chart, wedDevisional is called with its number before dwed is
                ' read, then the house labels and the bodies are placed.
                For i = 1 To Len(ktd) / 2
                    k = Mid(ktd, 2 * i - 1, 2)

                    w1 = 7.142857
                    w2 = 9.090909
                    ' w3 shifts charts 2 and 5 left by 225/7 columns and charts 3 and 6 by 450/7,
                    ' and w4 moves charts 4..6 up 40.9 rows. The orient terms add small
                    ' corrections.
                    w3 = -32.142857142857146 * ((i = 2) Or (i = 5)) - 64.28571428571429 * ((i = 3) Or (i = 6)) + 7.142857142857143 * (orient And Not drukuj) * ((i = 1) Or (i = 4)) + 3.5714285714285716 * (orient And Not drukuj) * ((i = 2) Or (i = 5))
                    w4 = -40.90909090909091 * (i > 3) + 2.3636363636363638 * (orient And Not drukuj) * (i < 4) - 2.1818181818181817 * (orient And Not drukuj) * (i > 3)
                    wedDevisional(k)

                    barwa = atrament
                    hSize(8)

                    hlocate(103.9 + w4, 14.1 + w3)
                    hprint(Mid(nd, 2 * dwed(0) + 1, 2), graph)
                    hlocate(105.4 + w4, 12.85 + w3)
                    hprint(Mid(nd, 2 * (dwed(0) + 3 - 12 * Int((dwed(0) + 3) / 13)) + 1, 2), graph)
                    hlocate(106.9 + w4, 14.1 + w3)
                    hprint(Mid(nd, 2 * (dwed(0) + 6 - 12 * Int((dwed(0) + 6) / 13)) + 1, 2), graph)
                    hlocate(105.4 + w4, 15.35 + w3)
                    hprint(Mid(nd, 2 * (dwed(0) + 9 - 12 * Int((dwed(0) + 9) / 13)) + 1, 2), graph)
                    hlocate(94.9 + w4, 7 + w3)
                    hprint(Mid(nd, 2 * (dwed(0) + 1 - 12 * Int((dwed(0) + 1) / 13)) + 1, 2), graph)
                    hlocate(94.9 + w4, 21.25 + w3)
                    hprint(Mid(nd, 2 * (dwed(0) + 11 - 12 * Int((dwed(0) + 11) / 13)) + 1, 2), graph)
                    hlocate(96.4 + w4, 5.75 + w3)
                    hprint(Mid(nd, 2 * (dwed(0) + 2 - 12 * Int((dwed(0) + 2) / 13)) + 1, 2), graph)
                    hlocate(96.4 + w4, 22.5 + w3)
                    hprint(Mid(nd, 2 * (dwed(0) + 10 - 12 * Int((dwed(0) + 10) / 13)) + 1, 2), graph)
                    hlocate(115 + w4, 5.75 + w3)
                    hprint(Mid(nd, 2 * (dwed(0) + 4 - 12 * Int((dwed(0) + 4) / 13)) + 1, 2), graph)
                    hlocate(115 + w4, 22.5 + w3)
                    hprint(Mid(nd, 2 * (dwed(0) + 8 - 12 * Int((dwed(0) + 8) / 13)) + 1, 2), graph)
                    hlocate(115.9 + w4, 7 + w3)
                    hprint(Mid(nd, 2 * (dwed(0) + 5 - 12 * Int((dwed(0) + 5) / 13)) + 1, 2), graph)
                    hlocate(115.9 + w4, 21.25 + w3)
                    hprint(Mid(nd, 2 * (dwed(0) + 7 - 12 * Int((dwed(0) + 7) / 13)) + 1, 2), graph)

                    ' Counts are rebuilt from the current dwed. Unlike the main chart, fi is not
                    ' reduced by one here, so it holds the full count used by the stacking
                    ' formulas.
                    For j = 0 To 12
                        fi(j) = 0
                        c(j) = 0
                        nwed(j) = vbNullString
                        wedbez(j) = vbNullString
                    Next j
                    For j = 0 To 9
                        fi(dwed(j)) = fi(dwed(j)) + 1
                    Next j
                    For j = 0 To 9
                        hSize(9)
                        barwa = atrament

                        c(dwed(j)) = c(dwed(j)) + 1
                        w1 = 7.142857
                        w2 = 9.090909
                        w3 = -(225 + 25 * (orient And Not drukuj)) / 7 * ((i = 2) Or (i = 5)) - (450 + 50 * (orient And Not drukuj)) / 7 * ((i = 3) Or (i = 6))
                        w4 = -40.90909090909091 * (i > 3)

                        ' x1 starts at the top-row base and is moved down by 1, 2, 2.65 or up by
                        ' 0.65 house heights according to which offset from dwed(0) the body's
                        ' sign has. Each comparison adds its step only when it is True.
                        x1 = 91.7 - (12 + 25 * (i > 3)) * (orient And Not drukuj) / 5.5 + w4 + w2 / 2
                        x1 = x1 - w2 * ((dwed(j) = dwed(0) + 3 - 12 * Int((dwed(0) + 3) / 13)) Or (dwed(j) = dwed(0) + 9 - 12 * Int((dwed(0) + 9) / 13)))
                        x1 = x1 - 2 * w2 * ((dwed(j) = dwed(0) + 4 - 12 * Int((dwed(0) + 4) / 13)) Or (dwed(j) = dwed(0) + 6 - 12 * Int((dwed(0) + 6) / 13)) Or (dwed(j) = dwed(0) + 8 - 12 * Int((dwed(0) + 8) / 13)))
                        x1 = x1 - 2.65 * w2 * ((dwed(j) = dwed(0) + 5 - 12 * Int((dwed(0) + 5) / 13)) Or (dwed(j) = dwed(0) + 7 - 12 * Int((dwed(0) + 7) / 13)))
                        x1 = x1 + 0.65 * w2 * ((dwed(j) = dwed(0) + 1 - 12 * Int((dwed(0) + 1) / 13)) Or (dwed(j) = dwed(0) + 11 - 12 * Int((dwed(0) + 11) / 13)))

                        ' Bodies stack two per row. With fi = 3, x1 starts 1.5 higher, bodies 1
                        ' and 2 share that row and body 3 sits 3 lower. With more than 5 bodies,
                        ' the step shrinks to 1 and the row gap to 2.
                        x1 = x1 - (1.5 + 0.5 * (fi(dwed(j)) > 5)) * Int((fi(dwed(j)) - 1) / 2)
                        x1 = x1 + (3 + (fi(dwed(j)) > 5)) * Int((c(dwed(j)) - 1) / 2)

                        y1 = 3.5 - 7.142857142857143 * (orient And Not drukuj) + w3
                        ' y1 starts at the column base of this mini-chart and is moved left in
                        ' steps of half the cell width w1 according to the house offset from
                        ' dwed(0).
                        y1 = y1 + ((dwed(j) = dwed(0) + 2 - 12 * Int((dwed(0) + 2) / 13)) Or (dwed(j) = dwed(0) + 4 - 12 * Int((dwed(0) + 4) / 13)))
                        y1 = y1 - 0.5 * w1 * ((dwed(j) = dwed(0) + 1 - 12 * Int((dwed(0) + 1) / 13)) Or (dwed(j) = dwed(0) + 3 - 12 * Int((dwed(0) + 3) / 13)) Or (dwed(j) = dwed(0) + 5 - 12 * Int((dwed(0) + 5) / 13)))
                        y1 = y1 - 1.5 * w1 * ((dwed(j) = dwed(0)) Or (dwed(j) = dwed(0) + 6 - 12 * Int((dwed(0) + 6) / 13)))
                        y1 = y1 - 2.5 * w1 * ((dwed(j) = dwed(0) + 7 - 12 * Int((dwed(0) + 7) / 13)) Or (dwed(j) = dwed(0) + 9 - 12 * Int((dwed(0) + 9) / 13)) Or (dwed(j) = dwed(0) + 11 - 12 * Int((dwed(0) + 11) / 13)))
                        y1 = y1 - 3.15 * w1 * ((dwed(j) = dwed(0) + 8 - 12 * Int((dwed(0) + 8) / 13)) Or (dwed(j) = dwed(0) + 10 - 12 * Int((dwed(0) + 10) / 13)))

                        ' Odd-numbered bodies in a pair move 1.5 left and even ones 1.5 right.
                        ' When the count is odd, the last body has c = fi and stays centered.
                        y1 = y1 + 1.5 * (((c(dwed(j)) Mod 2 = 1) And ((fi(dwed(j)) Mod 2 = 0) Or (((fi(dwed(j)) Mod 2) = 1) And (c(dwed(j)) < fi(dwed(j)))))))
                        y1 = y1 - 1.5 * (((c(dwed(j)) Mod 2 = 0) And ((fi(dwed(j)) Mod 2 = 0) Or (((fi(dwed(j)) Mod 2) = 1) And (c(dwed(j)) < fi(dwed(j)))))))

                        ' A retrograde body is moved half a column left to make room for the "R"
                        ' printed after its abbreviation.
                        hlocate(x1, y1 + 0.5 * (sw(j) = 1))
                        ' Unlike the main chart, the mini-charts print body j directly in loop
                        ' order, without using wedbez.
                        wedColor(j)
                        hprint(Mid(nak, 2 * j + 1, 2), graph)

                        If sw(j) = 1 Then
                            hlocate(wiersz, kolumna - 0.6)
                            hprint("R", graph)
                        End If

                    Next j

                Next i


            ElseIf stylWed = 2 Then

                ' Per column, draws the south-style grid in both boxes: two full horizontal lines,
                ' short stubs at mid-height, two full vertical lines and short center verticals in
                ' the top and bottom rows.
                For i = 0 To 2
                    hline(0 - 50 * (orient And Not drukuj) + (225 + 25 * (orient And Not drukuj)) * i, 531 - 13 * (orient And Not drukuj), -50 * (orient And Not drukuj) + 200 + (225 + 25 * (orient And Not drukuj)) * i, 531 - 13 * (orient And Not drukuj), graph)
                    hline(0 - 50 * (orient And Not drukuj) + (225 + 25 * (orient And Not drukuj)) * i, 631 - 13 * (orient And Not drukuj), -50 * (orient And Not drukuj) + 200 + (225 + 25 * (orient And Not drukuj)) * i, 631 - 13 * (orient And Not drukuj), graph)
                    hline(0 - 50 * (orient And Not drukuj) + (225 + 25 * (orient And Not drukuj)) * i, 756 + 12 * (orient And Not drukuj), -50 * (orient And Not drukuj) + 200 + (225 + 25 * (orient And Not drukuj)) * i, 756 + 12 * (orient And Not drukuj), graph)
                    hline(0 - 50 * (orient And Not drukuj) + (225 + 25 * (orient And Not drukuj)) * i, 856 + 12 * (orient And Not drukuj), -50 * (orient And Not drukuj) + 200 + (225 + 25 * (orient And Not drukuj)) * i, 856 + 12 * (orient And Not drukuj), graph)
                    hline(0 - 50 * (orient And Not drukuj) + (225 + 25 * (orient And Not drukuj)) * i, 581 - 13 * (orient And Not drukuj), 50 - 50 * (orient And Not drukuj) + (225 + 25 * (orient And Not drukuj)) * i, 581 - 13 * (orient And Not drukuj), graph)
                    hline(150 - 50 * (orient And Not drukuj) + (225 + 25 * (orient And Not drukuj)) * i, 581 - 13 * (orient And Not drukuj), 200 - 50 * (orient And Not drukuj) + (225 + 25 * (orient And Not drukuj)) * i, 581 - 13 * (orient And Not drukuj), graph)
                    hline(0 - 50 * (orient And Not drukuj) + (225 + 25 * (orient And Not drukuj)) * i, 806 + 12 * (orient And Not drukuj), 50 - 50 * (orient And Not drukuj) + (225 + 25 * (orient And Not drukuj)) * i, 806 + 12 * (orient And Not drukuj), graph)
                    hline(150 - 50 * (orient And Not drukuj) + (225 + 25 * (orient And Not drukuj)) * i, 806 + 12 * (orient And Not drukuj), 200 - 50 * (orient And Not drukuj) + (225 + 25 * (orient And Not drukuj)) * i, 806 + 12 * (orient And Not drukuj), graph)
                    hline(50 - 50 * (orient And Not drukuj) + (225 + 25 * (orient And Not drukuj)) * i, 481 - 13 * (orient And Not drukuj), 50 - 50 * (orient And Not drukuj) + (225 + 25 * (orient And Not drukuj)) * i, 681 - 13 * (orient And Not drukuj), graph)
                    hline(150 - 50 * (orient And Not drukuj) + (225 + 25 * (orient And Not drukuj)) * i, 481 - 13 * (orient And Not drukuj), 150 - 50 * (orient And Not drukuj) + (225 + 25 * (orient And Not drukuj)) * i, 681 - 13 * (orient And Not drukuj), graph)
                    hline(50 - 50 * (orient And Not drukuj) + (225 + 25 * (orient And Not drukuj)) * i, 706 + 12 * (orient And Not drukuj), 50 - 50 * (orient And Not drukuj) + (225 + 25 * (orient And Not drukuj)) * i, 906 + 12 * (orient And Not drukuj), graph)
                    hline(150 - 50 * (orient And Not drukuj) + (225 + 25 * (orient And Not drukuj)) * i, 706 + 12 * (orient And Not drukuj), 150 - 50 * (orient And Not drukuj) + (225 + 25 * (orient And Not drukuj)) * i, 906 + 12 * (orient And Not drukuj), graph)
                    hline(100 - 50 * (orient And Not drukuj) + (225 + 25 * (orient And Not drukuj)) * i, 481 - 13 * (orient And Not drukuj), 100 - 50 * (orient And Not drukuj) + (225 + 25 * (orient And Not drukuj)) * i, 531 - 13 * (orient And Not drukuj), graph)
                    hline(100 - 50 * (orient And Not drukuj) + (225 + 25 * (orient And Not drukuj)) * i, 631 - 13 * (orient And Not drukuj), 100 - 50 * (orient And Not drukuj) + (225 + 25 * (orient And Not drukuj)) * i, 681 - 13 * (orient And Not drukuj), graph)
                    hline(100 - 50 * (orient And Not drukuj) + (225 + 25 * (orient And Not drukuj)) * i, 706 + 12 * (orient And Not drukuj), 100 - 50 * (orient And Not drukuj) + (225 + 25 * (orient And Not drukuj)) * i, 756 + 12 * (orient And Not drukuj), graph)
                    hline(100 - 50 * (orient And Not drukuj) + (225 + 25 * (orient And Not drukuj)) * i, 856 + 12 * (orient And Not drukuj), 100 - 50 * (orient And Not drukuj) + (225 + 25 * (orient And Not drukuj)) * i, 906 + 12 * (orient And Not drukuj), graph)
                Next

                ' ktd and kts are cleared before being rebuilt from wed(3..8), with the same < 19
                ' filter as the north branch.
                ktd = Nothing
                kts = Nothing
                For i = 3 To 8
                    k = wed(i)
                    If k < 19 Then
                        ktd = ktd & Mid(w, 2 * k + 1, 2)
                        kts = kts & Mid(nd, 2 * k + 1, 2)
                    End If
                Next i
                For i = 1 To Len(ktd) / 2
                    ns = Mid(ktd, 2 * i - 1, 2)
                    se = Mid(kts, 2 * i - 1, 2)
                    ' The label is centered by moving half a column left per character of the vgo
                    ' text, with half a column back for labels longer than 9.
                    hlocate(104 - 2.3636363636363638 * (orient And Not drukuj) - 40.9 * (i > 3), 14.25 + 32.15 * ((i - 1) Mod 3) - 0.5 * Len(vgo(se)) + 0.5 * (Len(vgo(se)) > 9) + 7.142857142857143 * (orient And Not drukuj) * ((i = 1) Or (i = 4)) + 3.5714285714285716 * (orient And Not drukuj) * ((i = 2) Or (i = 5)))
                    hprint(vgo(se), graph)
                    hlocate(104 + 3 - 2.3636363636363638 * (orient And Not drukuj) - 40.9 * (i > 3), 13.5 + 32.15 * ((i - 1) Mod 3) + 7.142857142857143 * (orient And Not drukuj) * ((i = 1) Or (i = 4)) + 3.5714285714285716 * (orient And Not drukuj) * ((i = 2) Or (i = 5)))
                    hprint("D-" & ns.ToString, graph)
                Next i

                For i = 1 To Len(ktd) / 2
                    k = Mid(ktd, 2 * i - 1, 2)
                    wedDevisional(k)
                    For j = 0 To 12
                        fi(j) = 0
                        c(j) = 0
                        nwed(j) = vbNullString
                        wedbez(j) = vbNullString
                    Next j
                    For j = 0 To 9
                        fi(dwed(j)) = fi(dwed(j)) + 1
                    Next j
                    For j = 0 To 9
                        hSize(9)
                        barwa = atrament
                        c(dwed(j)) = c(dwed(j)) + 1
                        w1 = 7.142857
                        w2 = 9.090909
                        w3 = -(225 + 25 * (orient And Not drukuj)) / 7 * ((i = 2) Or (i = 5)) - (450 + 50 * (orient And Not drukuj)) / 7 * ((i = 3) Or (i = 6))
                        w4 = -40.90909090909091 * (i > 3)
                        ' Fixed cells per sign: x1 drops one row for signs 4 and 11, two for 5 and
                        ' 10 and three for 6..9; y1 moves one column for signs 1 and 8, two for 2
                        ' and 7 and three for 3..6.
                        x1 = 91.7 - (12 + 25 * (i > 3)) * (orient And Not drukuj) / 5.5 + w4
                        x1 = x1 - w2 * ((dwed(j) = 4) Or (dwed(j) = 11))
                        x1 = x1 - 2 * w2 * ((dwed(j) = 5) Or (dwed(j) = 10))
                        x1 = x1 - 3 * w2 * ((dwed(j) > 5) And (dwed(j) < 10))
                        x1 = x1 - (1.5 + 0.5 * (fi(dwed(j)) > 5)) * Int((fi(dwed(j)) - 1) / 2)
                        x1 = x1 + (3 + (fi(dwed(j)) > 5)) * Int((c(dwed(j)) - 1) / 2)
                        y1 = 3.5 - 7.142857142857143 * (orient And Not drukuj) + w3
                        y1 = y1 - w1 * ((dwed(j) = 1) Or (dwed(j) = 8))
                        y1 = y1 - 2 * w1 * ((dwed(j) = 2) Or (dwed(j) = 7))
                        y1 = y1 - 3 * w1 * ((dwed(j) > 2) And (dwed(j) < 7))
                        y1 = y1 + 1.5 * (((c(dwed(j)) Mod 2 = 1) And ((fi(dwed(j)) Mod 2 = 0) Or (((fi(dwed(j)) Mod 2) = 1) And (c(dwed(j)) < fi(dwed(j)))))))
                        y1 = y1 - 1.5 * (((c(dwed(j)) Mod 2 = 0) And ((fi(dwed(j)) Mod 2 = 0) Or (((fi(dwed(j)) Mod 2) = 1) And (c(dwed(j)) < fi(dwed(j)))))))
                        hlocate(x1, y1 + 0.5 * (sw(j) = 1))
                        wedColor(j)
                        hprint(Mid(nak, 2 * j + 1, 2), graph)
                        If sw(j) = 1 Then
                            hlocate(wiersz, kolumna - 0.6)
                            hprint("R", graph)
                        End If
                    Next j
                Next i
            End If

        ElseIf division > 1 Then
            '''''''''''''''''''''''''''''''''''''''''''''''''''''WIEKSZE DIVISIONS

            hprostokatpusty(0 - 50 * (orient And Not drukuj), 481 - 4 * (orient And Not drukuj), 681 + 35 * (orient And Not drukuj), 906 + 4 * (orient And Not drukuj), graph)

            grubosc = 1

            ' Header of the period tables. For division 3, the name of the main period selected by
            ' dashas and a time-basis note follow it.
            hlocate(85.3, 1 - 7.142857142857143 * (orient And Not drukuj))

            If division = 2 Then
                hprint("Vimshottari Dashas  Maha / Bukti", graph)
            ElseIf division = 3 Then
                hprint("Vimshottari Dashas  PratyAntar ", graph)
                If dashas = 0 Then
                    hprint("KETU", graph)
                ElseIf dashas = 1 Then
                    hprint("VENUS", graph)
                ElseIf dashas = 2 Then
                    hprint("SUN", graph)
                ElseIf dashas = 3 Then
                    hprint("MOON", graph)
                ElseIf dashas = 4 Then
                    hprint("MARS", graph)
                ElseIf dashas = 5 Then
                    hprint("RAHU", graph)
                ElseIf dashas = 6 Then
                    hprint("JUPITER", graph)
                ElseIf dashas = 7 Then
                    hprint("SATURN", graph)
                ElseIf dashas = 8 Then
                    hprint("MERCURY", graph)
                End If
                hlocate(wiersz, kolumna + 2)
                hprint("czas uniwersalny", graph)
            End If

            ' Same span test on swed(2), but here zet0 is measured from the start of the span at
            ' (zet - 1) * 40/3, and et comes from the search in the period list above.
            zet = Int(3 * swed(2) / 40) + 1
            zet0 = (zet - 1) * 40 / 3
            zet0 = Abs(zet0 - swed(2))

            If zet0 > 15 Then zet0 = 360 - zet0

            zet = Val(Mid(zn0, 2 * et - 1, 2))
            ' zet is the span fraction times the zn0 entry at position et times 365.25, in days.
            zet = 3 * zet * zet0 * 365.25 / 40

            ' jd is moved back from jdd by zet days and walks forward from there, and jde keeps
            ' the running position. ok stays 0 until the entry in effect at jdd has been printed.
            jd = jdd - zet
            jde = jd
            ok = 0
            For i = 1 To 9
                ' The main lord ns is the digit of zn2 at position ((i + et - 1) Mod 9), with 0
                ' mapped to 9. For example, et = 3 and i = 7 give 9 Mod 9 = 0, which becomes
                ' position 9.
                ns = Mid(zn2, (((i + et) - 1) Mod 9 - 9 * (((i + et) - 1) Mod 9 = 0)), 1)

                ' Division 2 expands every main period. Division 3 expands only the one whose
                ' index (et + i - 1) Mod 9 equals dashas minus 1, or index 8 when dashas is 0.
                If (division = 2) Or ((division = 3) And (((((et + i) - 1) Mod 9) <> 8) And (dashas - (((et + i) - 1) Mod 9) = 1) Or ((((et + i) - 1) Mod 9) = 8) And ((((et + i) - 1) Mod 9) - dashas = 8))) Then
                    For j = 1 To 9
                        ' The sub-period lord index (j + i + et + 7) Mod 9 equals the main lord's
                        ' index when j = 1, so each period's sub-periods start with its own lord
                        ' and then follow zn2 order.
                        se = Mid(zn2, ((((j + i) + et) + 7) Mod 9 - 9 * ((((j + i) + et) + 7) Mod 9 = 0)), 1)

                        ' The first time the running jd passes jdd, the sub-period that contains
                        ' jdd is printed at jdd's own date, using the previous lord at offset +6.
                        ' jd and se are then restored so that the normal entry for this j still
                        ' prints.
                        If jd > jdd Then
                            If ok = 0 Then
                                ie = se
                                se = Mid(zn2, ((((j + i) + et) + 6) Mod 9 - 9 * ((((j + i) + et) + 6) Mod 9 = 0)), 1)
                                jd = jdd
                                datakal(7)
                                datybiez()
                                If division = 2 Then
                                    ' For j = 1 the row term is j - 1 - 9 * (True) = 9, and
                                    ' otherwise it is j - 1, so this entry lands on the row just
                                    ' above the one used by the regular entry for j.
                                    hlocate(87 + 2.7 * (j - 1 - 9 * (j = 1)), 2 - 7.142857142857143 * (orient And Not drukuj))
                                    hprint(Mid(nak, 2 * ns + 1, 2) & " / " & Mid(nak, 2 * se + 1, 2), graph)
                                    hlocate(87 + 2.7 * (j - 1 - 9 * (j = 1)), 9 - 7.142857142857143 * (orient And Not drukuj))
                                    If (orient And Not drukuj) Then
                                        hprint("od " & databiez & " UT", graph)
                                    Else
                                        hprint("od " & databiez & " GMT", graph)
                                    End If
                                End If
                                ok = 1
                                jd = jde
                                se = ie
                            End If

                            If division = 2 Then
                                ' Blocks of nine rows, 25 apart, three per column. With i = 4, the
                                ' row term is 25 * 3 - 75 * 1 = 0 and the column moves 32 to the
                                ' right, or 35.5 with the orient term.
                                hlocate(87 + 2.7 * (j) + 25 * (i - 1) - 75 * Int((i - 1) / 3), 2 - 7.142857142857143 * (orient And Not drukuj) + (32 + 3.5 * (orient And Not drukuj)) * Int((i - 1) / 3))
                                datakal(7)
                                datybiez()
                                hprint(Mid(nak, 2 * ns + 1, 2) & " / " & Mid(nak, 2 * se + 1, 2), graph)
                                hlocate(87 + 2.7 * (j) + 25 * (i - 1) - 75 * Int((i - 1) / 3), 2 - 7.142857142857143 * (orient And Not drukuj) + (32 + 3.5 * (orient And Not drukuj)) * Int((i - 1) / 3) + 7)

                                If (orient And Not drukuj) Then
                                    hprint("od " & databiez & " UT", graph)
                                Else
                                    hprint("od " & databiez & " GMT", graph)
                                End If

                            ElseIf (division = 3) And (ok = 1) Then
                                ' ac and ak are the zn2 positions of the main and sub lords; they
                                ' index zn0 for the length product below.
                                For k = 1 To 9
                                    If CInt(Mid(zn2, k, 1)) = ns Then
                                        ac = k
                                        Exit For
                                    End If
                                Next k
                                For k = 1 To 9
                                    If CInt(Mid(zn2, k, 1)) = se Then
                                        ak = k
                                        Exit For
                                    End If
                                Next k

                                For k = 1 To 9
                                    pi = (((se + k) - 1) Mod 9 - 9 * (((se + k) - 1) Mod 9 = 0))
                                    pi = pi - 9 * (((pi Mod 9) = 0))
                                    ' The sub-sub lord index at k = 1 equals the sub lord's index,
                                    ' so each sub-period's nine parts start with its own lord.
                                    pi = Mid(zn2, (((((j + i) + et) + k) + 6) Mod 9 - 9 * (((((j + i) + et) + k) + 6) Mod 9 = 0)), 1)

                                    hlocate(87 + 2.7 * (k) + 25 * (j - 1) - 75 * Int((j - 1) / 3), 2 - 7.142857142857143 * (orient And Not drukuj) + (32.35 + 4 * (orient And Not drukuj)) * Int((j - 1) / 3))
                                    datakal(7)
                                    datybiez()
                                    hprint(Mid(nak, 2 * ns + 1, 2) & " / " & Mid(nak, 2 * se + 1, 2) & " / " & Mid(nak, 2 * pi + 1, 2), graph)
                                    hlocate(87 + 2.7 * (k) + 25 * (j - 1) - 75 * Int((j - 1) / 3), 2 - 7.142857142857143 * (orient And Not drukuj) + (32.35 + 4 * (orient And Not drukuj)) * Int((j - 1) / 3) + 10)

                                    If (orient And Not drukuj) Then
                                        hprint(databiez & " UT", graph)
                                    Else
                                        hprint(databiez & " GMT", graph)
                                    End If

                                    ' pi is turned from a lord digit into its zn2 position so that
                                    ' it can index zn0.
                                    For ni = 1 To 9
                                        If CInt(Mid(zn2, ni, 1)) = pi Then pi = ni : Exit For
                                    Next ni

                                    ' Each sub-sub part lasts the product of three zn0 entries
                                    ' divided by 120 twice, times 365.25 days. jde follows jd so
                                    ' that later branches continue from this point.
                                    jd = jd + CInt(Mid(zn0, 2 * ac - 1, 2)) * CInt(Mid(zn0, 2 * ak - 1, 2)) * CInt(Mid(zn0, 2 * pi - 1, 2)) / 120 / 120 * 365.25

                                    jde = jd
                                Next k
                            End If
                        End If

                        For k = 1 To 9
                            If CInt(Mid(zn2, k, 1)) = ns Then
                                ac = k
                                Exit For
                            End If
                        Next k
                        For k = 1 To 9
                            If CInt(Mid(zn2, k, 1)) = se Then
                                ak = k
                                Exit For
                            End If
                        Next k

                        If division = 2 Then
                            ' Each sub-period lasts the product of the two zn0 entries divided by
                            ' 120, times 365.25 days.
                            jd = jd + CInt(Mid(zn0, 2 * ac - 1, 2)) * CInt(Mid(zn0, 2 * ak - 1, 2)) / 120 * 365.25
                            jde = jd
                            ' If jdd falls inside the last sub-period of a main period, the
                            ' crossing is caught only after the advance. That sub-period is then
                            ' printed at jdd's date in the slot after j = 9.
                            If (ok = 0) And (j = 9) And (jd > jdd) Then
                                jd = jdd
                                datakal(7)
                                datybiez()
                                hlocate(87 + 2.7 * (j) + 25 * (i - 1) - 75 * Int((i - 1) / 3), 2 - 7.142857142857143 * (orient And Not drukuj) + (32 + 3.5 * (orient And Not drukuj)) * Int((i - 1) / 3))
                                hprint(Mid(nak, 2 * ns + 1, 2) & " / " & Mid(nak, 2 * se + 1, 2), graph)
                                hlocate(87 + 2.7 * (j) + 25 * (i - 1) - 75 * Int((i - 1) / 3), 2 - 7.142857142857143 * (orient And Not drukuj) + (32 + 3.5 * (orient And Not drukuj)) * Int((i - 1) / 3) + 7)
                                If (orient And Not drukuj) Then
                                    hprint("od " & databiez & " UT", graph)
                                Else
                                    hprint("od " & databiez & " GMT", graph)
                                End If
                                ok = 1
                                jd = jde
                            End If

                        ElseIf (division = 3) And (ok = 0) Then
                            ' Before the entry at jdd has been found, division 3 steps through the
                            ' nine sub-sub parts of each sub-period until one ends past jdd.
                            For k = 1 To 9
                                pi = (((se + k) - 1) Mod 9 - 9 * (((se + k) - 1) Mod 9 = 0))
                                pi = pi - 9 * (((pi Mod 9) = 0))
                                pi = Mid(zn2, (((((j + i) + et) + k) + 6) Mod 9 - 9 * (((((j + i) + et) + k) + 6) Mod 9 = 0)), 1)

                                For ni = 1 To 9
                                    If CInt(Mid(zn2, ni, 1)) = pi Then pi = ni : Exit For
                                Next ni

                                jd = jd + CInt(Mid(zn0, 2 * ac - 1, 2)) * CInt(Mid(zn0, 2 * ak - 1, 2)) * CInt(Mid(zn0, 2 * pi - 1, 2)) / 120 / 120 * 365.25
                                jde = jd

                                If jd > jdd Then
                                    ie = se
                                    If ok = 0 Then
                                        ' The part in effect at jdd is the previous one, so the
                                        ' sub and sub-sub lords are taken one offset earlier (+5).
                                        ' That part is printed at jdd's date in the slot for k -
                                        ' 1, and then se, jd and ok are restored or set.
                                        se = Mid(zn2, ((((j + i) + et) + 5) Mod 9 - 9 * ((((j + i) + et) + 5) Mod 9 = 0)), 1)
                                        jd = jdd
                                        datakal(7)
                                        datybiez()
                                        pi = (((se + k) - 1) Mod 9 - 9 * (((se + k) - 1) Mod 9 = 0))
                                        pi = pi - 9 * (((pi Mod 9) = 0))
                                        pi = Mid(zn2, (((((j + i) + et) + k) + 5) Mod 9 - 9 * (((((j + i) + et) + k) + 5) Mod 9 = 0)), 1)
                                        hlocate(87 + 2.7 * (k - 1) + 25 * (j - 1) - 75 * Int((j - 1) / 3), 2 - 7.142857142857143 * (orient And Not drukuj) + (32.35) * Int((j - 1) / 3))
                                        hprint(Mid(nak, 2 * ns + 1, 2) & " / " & Mid(nak, 2 * se + 1, 2) & " / " & Mid(nak, 2 * pi + 1, 2), graph)
                                        hlocate(87 + 2.7 * (k - 1) + 25 * (j - 1) - 75 * Int((j - 1) / 3), 2 - 7.142857142857143 * (orient And Not drukuj) + (32.35) * Int((j - 1) / 3) + 10)

                                        If (orient And Not drukuj) Then
                                            hprint(databiez & " UT", graph)
                                        Else
                                            hprint(databiez & " GMT", graph)
                                        End If
                                        ok = 1
                                        jd = jde
                                        se = ie
                                    End If
                                    ' Once ok is 1, the remaining parts of this sub-period are
                                    ' printed with their start dates and jd advances past each
                                    ' one.
                                    If ok = 1 Then
                                        pi = (((se + k) - 1) Mod 9 - 9 * (((se + k) - 1) Mod 9 = 0))
                                        pi = pi - 9 * (((pi Mod 9) = 0))
                                        pi = Mid(zn2, (((((j + i) + et) + k) + 6) Mod 9 - 9 * (((((j + i) + et) + k) + 6) Mod 9 = 0)), 1)

                                        hlocate(87 + 2.7 * (k) + 25 * (j - 1) - 75 * Int((j - 1) / 3), 2 - 7.142857142857143 * (orient And Not drukuj) + (32.35) * Int((j - 1) / 3))
                                        datakal(7)
                                        datybiez()
                                        hprint(Mid(nak, 2 * ns + 1, 2) & " / " & Mid(nak, 2 * se + 1, 2) & " / " & Mid(nak, 2 * pi + 1, 2), graph)
                                        hlocate(87 + 2.7 * (k) + 25 * (j - 1) - 75 * Int((j - 1) / 3), 2 - 7.142857142857143 * (orient And Not drukuj) + (32.35) * Int((j - 1) / 3) + 10)

                                        If (orient And Not drukuj) Then
                                            hprint(databiez & " UT", graph)
                                        Else
                                            hprint(databiez & " GMT", graph)
                                        End If

                                        For ni = 1 To 9
                                            If CInt(Mid(zn2, ni, 1)) = pi Then pi = ni : Exit For
                                        Next ni

                                        jd = jd + CInt(Mid(zn0, 2 * ac - 1, 2)) * CInt(Mid(zn0, 2 * ak - 1, 2)) * CInt(Mid(zn0, 2 * pi - 1, 2)) / 120 / 120 * 365.25
                                        jde = jd
                                    End If

                                End If

                                jde = jd
                            Next k
                        End If
                    Next j
                Else

                    ' A main period that is not expanded is skipped whole: jd advances by its zn0
                    ' entry times 365.25 days.
                    For k = 1 To 9
                        If CInt(Mid(zn2, k, 1)) = ns Then
                            ac = k
                            Exit For
                        End If
                    Next k
                    jd = jd + CInt(Mid(zn0, 2 * ac - 1, 2)) * 365.25
                    jde = jd
                End If
            Next i
        End If

        barwa = atrament

        ' Puts back the leonzodiak value parked in fie at the start.
        leonzodiak = fie

        hSize(7)

        ' The caption is drawn here, in the shifted frame, except when division 1, stylWed 1 and
        ' the orientation test all hold. In that case it is drawn after the transform is reset.
        If (division <> 1 Or stylWed <> 1 Or Not (orient And Not drukuj)) Then

            hlocate(167 + (3 + 1.5 * (division > 1)) * (orient And Not drukuj), 1 - 7.142857142857143 * (orient And Not drukuj))
            hprint(copy, graph)

        End If

        ' Undoes the TranslateTransform and clears the recorded offsets, so later drawing on graph
        ' uses unshifted coordinates.
        If (orient And Not drukuj) Then

            graph.ResetTransform()
            bmtx = 0
            bmty = 0
            trans = False

            If division = 1 And stylWed = 1 Then
                hlocate(84.5, 2)
                hprint(copy, graph)
            End If

        End If

        ' liczSekundy is recomputed from iDruk(31), the date fields and sc are restored from their
        ' snapshot, and skd is restored only when seconds are counted; otherwise it is set to 0.
        liczSekundy = (iDruk(31) = 1)
        y = ypam
        m = mpam
        d = dpam
        g = gpam
        f = fpam
        If liczSekundy Then skd = skdpam Else skd = 0
        sc = scpam
    End Sub

End Module
