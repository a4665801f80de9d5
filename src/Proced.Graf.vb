' Draws a time chart onto a Graphics surface in four phases: a header with titles and a date
' range, a scaled grid with axis labels, one curve per selected body built over l + 1 time steps,
' and glyph labels where curves enter, leave or end their orb. Nearly all state lives in module
' fields: the date fields y, m, d, g and f with their pro counterparts, the position arrays s, sA,
' s1, t and tt, and mode fields such as lw, aw, cw, cykl, easp, jas and horoskop that pick titles,
' scales and what is plotted. Inside the step loop the date advances and positions are recomputed
' before the next pass reads s. Text goes through hlocate and hprint on a grid of 7-unit columns
' and 5.5-unit rows, and lines through hline and hlindot, with colour and font set first by
' kredka, barwa0-3, hName and hSize. A comparison used as a number counts True as -1 and False as
' 0, and most of the position arithmetic depends on that rule.
Partial Module Proced
    ''' <summary>
    ''' parametr picks the entry point. "graf0" skips the date reset and starts at the header, and
    ''' "graf6" jumps straight to the footer and closing steps. "graflong" keeps the cw the caller
    ''' set, and any other value derives cw from cykl. graph receives every drawing call. The
    ''' routine returns nothing: its results stay in module fields such as sciezkaData, odkryj and
    ''' the position arrays.
    ''' </summary>
    Public Sub graf(ByVal parametr As String, ByVal graph As System.Drawing.Graphics)
        Dim l As Integer
        Dim q As Double
        ' rzad holds the text row chosen for a line or body label. Rows come from stn*q/5.5, so
        ' the baseline q = 420 gives Int(101.08 + 0.5) = 101, the last row a two-row label can
        ' start on in the occupancy grid.
        Dim rzad(20) As Integer
        ' ostrz(body) becomes 1 once that body's out-of-range message has been shown, so the
        ' message box appears at most once per body in one call.
        Dim ostrz(17) As Integer
        ' ile counts the labels placed beside the reference lines, and krok counts steps from 1 so
        ' the cw "3" and "4" step lengths can alternate. gz1 and gz2 are the free rows found above
        ' and below a curve's end, and un encodes a second entry/exit pair the way erys encodes
        ' the first.
        Dim kk1, d1, e1, ile, gz1, gz2, un, j1, krok, m1 As Integer
        ' zajete(slot, row) is the occupancy grid for left-margin and right-end labels. A label
        ' takes two consecutive rows in the first slot where both are free, which is why the row
        ' index reaches 102.
        Dim zajete(20, 102) As Integer
        Dim o As Short
        Dim p, krokDni, t1, rt, ot, r1, pp As Double
        ' These arrays hold one entry per body and aspect, at index j1 + 1 for the aspect angle
        ' 30*j1. zn is 1 while the curve is inside the orb. x1, y4, x2 and y5 are the text columns
        ' of the first entry, first exit, second entry and second exit. The first dimension, 153,
        ' is 17 bodies plus 136 midpoint slots.
        Dim x1(153, 7), y4(153, 7), zn(153, 7), x2(153, 7), y5(153, 7) As Integer
        ' wej1 and wyj1 store the x positions of the first entry into and exit from the orb, and
        ' wej2 and wyj2 those of a later visit. pozKon is the text row for a curve that is still
        ' inside the orb at the last step; 0 means no end label.
        Dim wej2(153, 7), wej1(153, 7), wyj1(153, 7), pozKon(153, 7), wyj2(153, 7) As Double
        ' In the "cykle" chart, wykres flags a body whose value is beyond the declination or
        ' latitude scale. wykresdekli records that efemgraf1 has already run for the current
        ' excursion, so it runs only once per excursion.
        Dim wykres(17), wykresdekli(17) As Boolean

        ' The plot's scales across (m) and down (n), as its labels (columns of 7 units, rows of 5.5)
        ' place them: the month names stand under months 0.9 of a unit wide ("grudzień" at column
        ' 112, "miesiąc" after December at 124), and the zodiac signs 7.22 rows apart for 30° with
        ' the day and month labels (rows 103-106) under the baseline. hline and hlocate apply the
        ' zoom.
        stm = 0.9 : stn = 7.22 * 5.5 / 30

        ' This test reads the y held on entry, before the date is reset below. Marking bodies 6,
        ' 11, 12 and 17 as already warned means that, for years outside -1..2499, those bodies are
        ' skipped silently instead of raising the out-of-range message.
        If y < -1 Or y >= 2500 Then ostrz(6) = 1 : ostrz(11) = 1 : ostrz(12) = 1 : ostrz(17) = 1

        ' cw sets the span of the chart: cykl below 3 gives "4", 3 gives "3", and 4 to 6 give "2".
        ' With cww = "t", cykl 4 or 5 switch to the half-period layout "1". "graflong" bypasses
        ' this block and keeps the cw already set.
        If parametr <> "graflong" Then
            If parametr = "graf0" Then GoTo 1
            If parametr = "graf6" Then GoTo 13
            kredka(16)
            If cykl < 3 Then
                cw = "4"
            ElseIf cykl = 3 Then
                cw = "3"
            ElseIf cykl = 4 Then
                cw = "2"
            ElseIf cykl = 5 Then
                cw = "2"
            ElseIf cykl = 6 Then
                cw = "2"
            End If
            If cww = "t" And (cykl = 4 Or cykl = 5) Then cw = "1"
        End If

        kredka(16)
        ' The date restarts at ytd/mtd/dtd with hour, minute and seconds at 0. Every chart except
        ' the one-day view (cykl 6) starts on day 1 of the month. The wd left by verdat is saved
        ' in wdp and later serves as the month's day count in labels, loop bounds and step counts.
        ld = 0 : y = ytd : m = mtd : d = dtd : g = 0 : f = 0 : skd = 0
        If cykl < 6 Then sc = "0" : d = 1
        verdat()
        wdp = wd
        ' Progression charts compute their positions here, because the later setup of step-0
        ' positions is skipped when lw = "o".
        If lw = "o" Then progresje() : czasgw() : pozycjeGraf()

1:
        d = d : dtd = dtd : g = g : AktForm = 1
        hName("Arial") : hSize(9)

        ' The person block is drawn in every mode except plain ephemerides (lw = "f").
        If lw <> "f" Then hlocate(1, 1) : osobaA(graph)

        ' stopka runs with trans set to True, and the flag is cleared straight after, so only this
        ' call sees it.
        trans = True : stopka(graph) : trans = False

        hSize(10)
        ' The title column starts at 50, and each True term moves it left. With pw = 3, lw = "j"
        ' and a horoskop not starting with "okres", it is 50 - 4.5 - 3 = 42.5. pw of 15 or more
        ' adds no shift.
        hlocate(1, 50 + 1.5 * pw * (pw < 15) + 3 * (lw = "j" And Left(horoskop, 5) <> "okres") + 15 * (Left(horoskop, 11) = "okresharmon" And easp = 0) + 8 * (Left(horoskop, 14) = "okresharmondyr") + 3 * (LCase(Right(horoskop, 3)) = "sol"))
        poziomLogo = -1 : wstawLogo(graph)

        ' The call hlocate(wiersz, kolumna + 0.5) recurs throughout. It continues on the current
        ' row, half a column past the position left after the last print.
        If Left(horoskop, 11) = "okresharmon" Then
            hprint("H A R M O N I C Z N E", graph)
            hlocate(wiersz, kolumna + 0.5)
        End If
        ' The title depends on the mode: lw "t" for transits, "j" for directions, "o" for
        ' progressions and "f" for ephemerides, each refined by horoskop. And binds tighter than
        ' Or, so the first test reads (lw = "t" And easp = 1) Or horoskop = "tranzOkresDyr".
        If lw = "t" And easp = 1 Or horoskop = "tranzOkresDyr" Then
            hprint("T R A N Z Y T Y", graph)
        ElseIf lw = "t" And easp = 0 And Left(horoskop, 11) <> "okresharmon" Then
            hprint("A S P E K T Y   T R A N Z Y T O W E", graph)
        ElseIf lw = "j" Then
            If horoskop = "okresharmondyrsol" And easp = 0 Then
                hprint("K O N I U N K C J E   D Y R E K C Y J N E   Ł U K U   S O L A R N E G O", graph)
            ElseIf horoskop = "okresharmondyrpry" And easp = 0 Then
                hprint("K O N I U N K C J E   D Y R E K C Y J N E   P R Y M A R N E", graph)
            ElseIf LCase(Right(horoskop, 3)) = "sol" Then
                If pw < 13 Then
                    hprint("D Y R E K C J E   Ł U K U   S O L A R N E G O", graph)
                Else
                    hprint("D Y R E K C J E   ŁUKU   SOLARNEGO", graph)
                End If
            ElseIf horoskop = "okresharmondyrpry" Then
                hprint("D Y R E K C J E   P R Y M A R N E", graph)
            Else
                hprint("D Y R E K C J E   G R A F I C Z N E", graph)
            End If

            ' sciezkaData gets the chosen body's name, a trimmed 7-character slot of planetyy
            ' starting at 7*pew - 6, followed by the year or year range. For example, pew = 3
            ' reads characters 15 to 21.
            If yp = yk Then
                sciezkaData = Trim(Mid(planetyy, (7 * pew - 6), 7)) & Str(yp)
            Else
                sciezkaData = Trim(Mid(planetyy, (7 * pew - 6), 7)) & Str(yp) & " - " & yk.ToString
            End If
        ElseIf lw = "o" Then
            If aw = "3" Then
                hprint("P R O G R E S J E   T E R C J A R N E", graph)
            Else
                hprint("P R O G R E S J E   S E K U N D A R N E", graph)
            End If

            If yp = yk Then
                sciezkaData = Trim(Mid(planetyy, (7 * pew - 6), 7)) & Str(yp)
            Else
                sciezkaData = Trim(Mid(planetyy, (7 * pew - 6), 7)) & Str(yp) & " - " & yk.ToString
            End If
        ElseIf lw = "f" And aw = "1" Then
            hprint("E F E M E R Y D Y   G R A F I C Z N E", graph)
        ElseIf lw = "f" And aw = "2" Then
            hprint("A S P E K T Y   E F E M E R Y D A L N E", graph) : wpiszTytuł()
        ElseIf lw = "f" And aw = "14" Then
            hprint("C Y K L E    D E K L I N A C Y J N E", graph)
        ElseIf lw = "f" And aw = "18" Then
            hprint("C Y K L E    S Z E R O K O Ś C I   E K L I P T Y C Z N Y C H", graph)
        ElseIf horoskop = "okresharmontra" Then
            hprint("K O N I U N K C J E   T R A N Z Y T O W E", graph)
        End If

        hlocate(wiersz, kolumna + 0.5)
        ' Transit aspects to a radix point name that point when czas is 1 or 10; any other czas
        ' value prints the generic "G R A F I C Z N E" line instead.
        If lw = "t" And easp = 1 And Left(horoskop, 11) <> "okresharmon" Then
            If czas = 1 Then
                hprint("Asc do radixu", graph)
            ElseIf czas = 10 Then
                hprint("MC do radixu", graph)
            Else
                hlocate(wiersz, kolumna + 0.5)
                hprint("G R A F I C Z N E", graph)
                hlocate(wiersz, kolumna + 0.5)
            End If
        End If
        ' The one-day harmonic transit chart names its moving points from czas: 1, 10 or 11. Every
        ' other chart prints glyphs in the symbol font, one character of pla per body. That is the
        ' single body pew when pw = 1, or each selected body when pw is below 15.
        If cykl = 6 And horoskop = "okresharmontra" And czas > 0 Then
            If czas = 1 Then
                hprint("Asc", graph)
            ElseIf czas = 10 Then
                hprint("MC", graph)
            ElseIf czas = 11 Then
                hprint("Asc  i  MC", graph)
            End If
            hlocate(wiersz, kolumna + 0.5)
        Else
            hName("Astrolog1")
            If pw = 1 Then
                hprint(Mid(pla, pew, 1), graph)
            ElseIf pw < 15 Then
                hlocate(wiersz, kolumna + 0.5)
                For ki As Short = 1 To 17
                    ' From year 2500 on the icons of bodies 6, 11, 12 and 16 are left out. The
                    ' final labels use the same rule.
                    If pewu(ki) AndAlso Not (y >= 2500 And (ki = 6 Or ki = 11 Or ki = 12 Or ki = 16)) Then
                        hlocate(wiersz, kolumna - 0.2)
                        hprint(Mid(pla, ki, 1), graph)
                    End If
                Next ki
            End If
        End If

        kredka(16)
        hlocate(1, kolumna + 0.5)
        ' The target of transit aspects to a point depends on bw. "1" prints a body glyph for g4,
        ' "2" a house number g4, and "3" the degree text dewu followed by the sign glyph zod.
        If lw = "t" And easp = 1 Then
            hName("Arial")
            If bw = "1" Then
                hprint("do", graph) : hName("Astrolog1") : hlocate(wiersz, kolumna + 0.5) : hprint(Mid(pla, g4, 1), graph)
            ElseIf bw = "2" Then
                hprint("do domu" & Str(g4), graph)
            ElseIf bw = "3" Then
                hprint("do", graph) : hlocate(wiersz, kolumna + 0.5) : hprint(dewu, graph) : hName("Astrolog1") : hlocate(wiersz + 0.2, kolumna + 0.5) : hprint(zod, graph)
            End If
        ElseIf Left(horoskop, 11) = "okresharmon" And easp = 0 Then
            ' Harmonic conjunction charts list the chosen midpoint glyphs from mdpc, one character
            ' at a time. Each character is placed half a column back from where the previous one
            ' ended.
            hName("Arial")
            hlocate(4, 35 + 1.5 * pw * (pw < 15) + 8 * (Left(horoskop, 14) = "okresharmondyr") + 3 * (LCase(Right(horoskop, 3)) = "sol"))
            hprint("D O   M I D P U N K T Ó W", graph)
            hlocate(7, 35 + 1.5 * pw * (pw < 15) + 8 * (Left(horoskop, 14) = "okresharmondyr") + 3 * (LCase(Right(horoskop, 3)) = "sol"))
            hName("Astrolog1")
            For i1 As Integer = 1 To Len(mdpc)
                hprint(Mid(mdpc, i1, 1), graph)
                hlocate(wiersz, kolumna - 0.5)
            Next
            hName("Arial")
        End If

        hlocate(1, kolumna)
        ' Direction charts other than solar arc and harmonics show the direction rate iws in
        ' degrees. For "tranzOkresDyr", sciezkaData becomes the month name plus year when mp = mk,
        ' or the body name plus year when yp = yk.
        If lw = "j" And Right(horoskop, 3) <> "Sol" And Left(horoskop, 11) <> "okresharmon" Then
            hName("Arial")
            If horoskop = "tranzOkresDyr" Then
                hlocate(wiersz, kolumna + 1)
                hprint("D O   D Y R E K C J I", graph)
                If mp = mk Then
                    sciezkaData = Trim(Mid(miesiac, (11 * mp - 10), 11)) & Str(yp)
                ElseIf yp = yk Then
                    sciezkaData = Trim(Mid(planetyy, (7 * pew - 6), 7)) & Str(yp)
                End If
            End If
            hlocate(wiersz, kolumna + 1)
            hprint("-  wektor " & Trim(Str(iws)), graph)
            hlocate(wiersz, kolumna - 0.5)
            hprint("°", graph)
        End If
        hName("Arial")
        ' This block builds the date-range label and sciezkaData. For cykl 5, the month name (a
        ' trimmed 11-character slot of miesiac at 11*mtd - 10) is centred near column 63 by
        ' subtracting half its length. The half-month layout moves three columns left to fit "1 -
        ' 15 " or "16 - wdp".
        If cykl = 5 Then
            m1 = Len(Trim(Mid(miesiac, (11 * mtd - 10), 11)))
            hlocate(4, 63 - m1 / 2 + 3 * (cw = "1") - (pw = 1))
            If cw = "1" Then
                If ld = 0 Then
                    hprint("1 - 15 ", graph) : sciezkaData = "1 - 15 " & Trim(Mid(miesiac, (11 * mtd - 10), 11)) & Str(ytd)
                Else
                    hprint("16 -" & Str(wdp) & " ", graph) : sciezkaData = "16 -" & Str(wdp) & " " & Trim(Mid(miesiac, (11 * mtd - 10), 11)) & Str(ytd)
                End If
            Else
                sciezkaData = Trim(Mid(miesiac, (11 * mtd - 10), 11)) & Str(ytd)
            End If

            hprint(Mid(miesiac, (11 * mtd - 10), m1) & " ", graph)
        ElseIf Val(cw) > 2 Then
            ' Str puts a leading space before a non-negative year, so Len(Str(2000)) = 5 and the
            ' label starts at 64 - 5 = 59. Years at or below zero move six columns left, and pw =
            ' 1 moves the label one column right.
            hlocate(4, 64 + 6 * (ytd <= 0) - Len(Str(ytd)) - (pw = 1))
            hprint("lata  ", graph)
        ElseIf (easp = 1 Or aspefem Or ((lw = "t") Or (lw = "j")) And grafik) And cykl = 6 Then
            hlocate(4, 48 - 7 * (aspefem Or (lw = "t")) + 5 * (lw = "t" And Val(sc) >= 0) - 5.5 * (Left(horoskop, 11) = "okresharmon" And Not (aspefem)))
            datybiez()
            hprint(dzienbiez & "  ", graph)
            strefka(20, graph)
            If Left(horoskop, 11) <> "okresharmon" Then
                If czas = 1 Or czas = 10 Then
                    hlocate(7, 48 - 7 * (aspefem Or (lw = "t")) + 5 * (lw = "t" And Val(sc) >= 0) - 5.5 * (Left(horoskop, 11) = "okresharmon" And Not (aspefem)))
                    hprint(mt & "  " & Mid(ng, 2 * l1m + 1, 2) & "°" & Mid(ng, 2 * l2m + 1, 2) & "' " & dg & "  " & Mid(ng, 2 * b1m + 1, 2) & "°" & Mid(ng, 2 * b2m + 1, 2) & "' " & sg, graph)
                End If
            Else
                If czas = 1 Or czas = 10 Or czas = 11 Then
                    hlocate(7, 48 - 7 * (aspefem) - 5.5 * (Left(horoskop, 11) = "okresharmon" And Not (aspefem)))
                    hprint(mt & "  " & Mid(ng, 2 * l1m + 1, 2) & "°" & Mid(ng, 2 * l2m + 1, 2) & "' " & dg & "  " & Mid(ng, 2 * b1m + 1, 2) & "°" & Mid(ng, 2 * b2m + 1, 2) & "' " & sg, graph)
                End If
            End If
            sciezkaData = dzienbiezPDF
        ElseIf cw <> "1" Then
            hlocate(4, 65 + 3 * (ytd <= 0) - Len(Str(ytd)) / 2)
            hprint("rok ", graph)
            sciezkaData = ytd.ToString
        End If
        ' In the half-year layout, ld = 0 is January to June and any other ld is July to December.
        ' sciezkaData gets the matching short date range.
        If cw = "1" And cykl = 4 Then
            hlocate(4, 55.5 + 3 * (ytd <= 0) - Len(Str(ytd)) / 2)
            If ld = 0 Then
                hprint("1 styczeń - 30 czerwiec", graph) : sciezkaData = "1.01 - 30.06 " & ytd.ToString
            Else
                hprint("1 lipiec - 31 grudzień", graph) : sciezkaData = "1.07 - 31.12 " & ytd.ToString
            End If
        End If

        If cykl < 6 Then hprint(Str(ytd), graph)

        If Val(cw) > 2 Then
            ' This gives the end year of multi-year charts and matches the label loops below. cw
            ' "4" shows 25 labels, so yk = ytd + 24, or ytd + 24 + 75 = ytd + 99 when cykl 1 steps
            ' four years per label. cw "3" gives ytd + 24 - 13 = ytd + 11.
            yk = ytd + 24 + 13 * (cw = "3") - 75 * (cykl = 1)
            hprint(" -", graph) : hprint(Str(yk), graph)
            sciezkaData = ytd.ToString & " - " & yk.ToString
        End If

        If lw = "o" Then
            If cykl = 4 Then
                hlocate(7, 65 + 3 * (ytd <= 0) - Len(Str(ytd)) / 2)
            Else
                hlocate(7, 60)
            End If
            hprint("klucz " & kluczSekTer, graph)
        End If
        ' h3 is -1 in a leap year and -2 otherwise. For 2024: divisible by 4 gives -1, and the
        ' other terms are 0, so the result is -(-1) - 2 = -1. For 1900: -1 - (-1) = 0, so -2. For
        ' 2000: -1 - (-1) + (-1) = -1. The step counts and month widths below depend on this
        ' value.
        h3 = -((ytd / 4 = Int(ytd / 4)) - (ytd / 100 = Int(ytd / 100)) + (ytd / 400 = Int(Int(ytd / 100) / 4))) - 2
        If helio Then
            hlocate(7, 55.5) : hprint("pozycje heliocentryczne", graph)
        ElseIf Left(horoskop, 11) = "okresharmon" Then
            hlocate(7, 60 - 0.5 * (har < 10) + (cykl = 5 And odkryj <> "koniunkcje")) : hprint("harmoniczna" & Str(har), graph)
        End If
        If ved And aw <> "14" Then datajul() : ayanamsa() : wykreslAyanamse(graph)
        ' gf(1, column) holds how many label levels are used in each column above the plot, and
        ' gf(2, row) marks rows taken by end-of-curve labels. Both are cleared for indexes 1 to
        ' 134 before any label is placed.
        For ix As Short = 1 To 134
            gf(1, ix) = 0 : gf(2, ix) = 0
        Next

        hName("Astrolog1") : hSize(14)
        ' The left-axis labels depend on the chart type. For the zodiac scale, sign ki is printed
        ' at row 104 - 7.22*ki with a tick at y = 420 - 30*ki, one sign per 30 units: ki = 1 ticks
        ' at 390 and ki = 12 at 60.
        If lw = "f" And aw = "1" Or jas > 0 And Left(horoskop, 11) <> "okresharmon" Then
            For ki As Short = 1 To 12
                hlocate(104 - 7.22 * ki, 5 + 3 * (jas > 0))
                kredka(9)
                hprint(Mid(zzod, ki, 1), graph)
                kredka(16)
                hline(58 * stm, (420 - 30 * ki) * stn, 62 * stm, (420 - 30 * ki) * stn, graph)
            Next
        ElseIf easp = 1 And Left(horoskop, 11) <> "okresharmon" Then
            ' Aspect-to-point charts (easp = 1) print the seven aspect glyphs of kk down the left
            ' side, each coloured by barwa1.
            For ki As Short = 1 To 7 : barwa1(CByte(ki)) : hlocate(5.6 * stn * (85.5 - 10.7 * ki) / 5.5 - 1, 5.6) : hprint(Mid(kk, ki, 1), graph) : Next : kredka(16)
        ElseIf horoskop = "cykle" Then
            hName("Arial") : hSize(10)
            If frmAstrolog.mnuPowrot.Visible Then frmAstrolog.mnuPowrot.Visible = False
            ' On the declination scale (aw "14"), t = 180 + 6*declination maps ±30° onto 0..360.
            ' So 30 N is at y 60, 0 at 240 and 30 S at 420. The latitude scale uses 180 +
            ' 10*latitude for ±18°, which gives one label every 60 units.
            If aw = "14" Then
                hlocate(60 * stn / 5.5 - 0.3, 3.5) : hprint("30", graph) : hlocate(wiersz - 0.1, kolumna - 0.7) : hprint("°", graph) : hlocate(wiersz + 0.1, kolumna - 0.5) : hprint("N", graph)
                hlocate(150 * stn / 5.5 - 0.3, 3.5) : hprint("15", graph) : hlocate(wiersz - 0.1, kolumna - 0.7) : hprint("°", graph) : hlocate(wiersz + 0.1, kolumna - 0.5) : hprint("N", graph)
                hlocate(240 * stn / 5.5 - 0.3, 6) : hprint("0", graph) : hlocate(wiersz - 0.1, kolumna - 0.7) : hprint("°", graph)
                hlocate(330 * stn / 5.5 - 0.3, 3.5) : hprint("15", graph) : hlocate(wiersz - 0.1, kolumna - 0.7) : hprint("°", graph) : hlocate(wiersz + 0.1, kolumna - 0.5) : hprint("S", graph)
                hlocate(420 * stn / 5.5 - 0.3, 3.5) : hprint("30", graph) : hlocate(wiersz - 0.1, kolumna - 0.7) : hprint("°", graph) : hlocate(wiersz + 0.1, kolumna - 0.5) : hprint("S", graph)
                ' Two red levels are drawn symmetric about the zero line: their heights always add
                ' up to 480, twice 240. Both move linearly with the year y, and the same formula
                ' draws the matching lines further down.
                If aw = "14" Then barwa = Color.Red : hlocate((97.8264 + 0.000792 * y) * stn / 5.5 - 0.3, 3.5) : hprint("OOB", graph) : hlocate((382.1736 - 0.000792 * y) * stn / 5.5 - 0.3, 3.5) : hprint("OOB", graph) : barwa = atrament
            Else
                hlocate(60 * stn / 5.5 - 0.3, 3.5) : hprint("18", graph) : hlocate(wiersz - 0.1, kolumna - 0.7) : hprint("°", graph) : hlocate(wiersz + 0.1, kolumna - 0.5) : hprint("N", graph)
                hlocate(120 * stn / 5.5 - 0.3, 3.5) : hprint("12", graph) : hlocate(wiersz - 0.1, kolumna - 0.7) : hprint("°", graph) : hlocate(wiersz + 0.1, kolumna - 0.5) : hprint("N", graph)
                hlocate(180 * stn / 5.5 - 0.3, 4.5) : hprint("6", graph) : hlocate(wiersz - 0.1, kolumna - 0.7) : hprint("°", graph) : hlocate(wiersz + 0.1, kolumna - 0.5) : hprint("N", graph)
                hlocate(240 * stn / 5.5 - 0.3, 6) : hprint("0", graph) : hlocate(wiersz - 0.1, kolumna - 0.7) : hprint("°", graph)
                hlocate(300 * stn / 5.5 - 0.3, 4.5) : hprint("6", graph) : hlocate(wiersz - 0.1, kolumna - 0.7) : hprint("°", graph) : hlocate(wiersz + 0.1, kolumna - 0.5) : hprint("S", graph)
                hlocate(360 * stn / 5.5 - 0.3, 3.5) : hprint("12", graph) : hlocate(wiersz - 0.1, kolumna - 0.7) : hprint("°", graph) : hlocate(wiersz + 0.1, kolumna - 0.5) : hprint("S", graph)
                hlocate(420 * stn / 5.5 - 0.3, 3.5) : hprint("18", graph) : hlocate(wiersz - 0.1, kolumna - 0.7) : hprint("°", graph) : hlocate(wiersz + 0.1, kolumna - 0.5) : hprint("S", graph)
            End If

            ' l is the last step index, so the main loop runs l + 1 steps. It equals the span
            ' divided by krokDni. Values: half month 15 × 48 = 720; whole month 24 × wdp; half
            ' year 181 or 182 days × 4 = 724 or 728 (h3 = -1 adds 4), or 184 × 4 = 736; year 2 ×
            ' 365 or 2 × 366; cykl 3 is 48 × 12 = 576; other cases 600.
            If cykl = 5 Then
                If cw = "1" Then
                    If ld = 0 Then
                        l = 720
                    Else
                        l = 48 * (wdp - 15)
                    End If
                Else
                    l = 24 * wdp
                End If
            ElseIf cykl = 4 Then
                If cw = "1" Then
                    If ld = 0 Then
                        l = 724 - 4 * (h3 = -1)
                    Else
                        l = 736
                    End If
                Else
                    l = 2 * (365 - (h3 = -1))
                End If
            ElseIf cykl = 3 Then
                l = 576
            Else
                l = 600
            End If
            ' The zero line at y 240 spans ha2*l + 64 units. The step width is 1.25 for cykl 5,
            ' 1.5 for cykl below 4 and 1.2 otherwise, because True = -1 turns each subtraction
            ' into an addition.
            hline(56 * stm, 240 * stn, ((1.2 - 0.05 * (cykl = 5) - 0.3 * (cykl < 4)) * l + 64) * stm, 240 * stn, graph)
            If aw = "14" Then barwa = Color.Red : hline(56 * stm, (97.8264 + 0.000792 * y) * stn, ((1.2 - 0.05 * (cykl = 5) - 0.3 * (cykl < 4)) * l + 64) * stm, (97.8264 + 0.000792 * y) * stn, graph) : hline(56 * stm, (382.1736 - 0.000792 * y) * stn, ((1.2 - 0.05 * (cykl = 5) - 0.3 * (cykl < 4)) * l + 64) * stm, (382.1736 - 0.000792 * y) * stn, graph) : barwa = atrament
        ElseIf Left(horoskop, 11) = "okresharmon" And easp = 1 Then
            hName("Arial") : hSize(9)
            wyraz = Trim(Str(Int(360 / har + 0.5)))
            hlocate(60 * stn / 5.5 - 0.4, 4 - Len(wyraz)) : hprint(wyraz, graph) : hlocate(wiersz - 0.3, kolumna - 0.5) : hSize(10) : hprint("°", graph)
            hSize(9) : wyraz = Trim(Str(Int(270 / har + 0.5)))
            hlocate(150 * stn / 5.5 - 0.4, 4 - Len(wyraz)) : hprint(wyraz, graph) : hlocate(wiersz - 0.3, kolumna - 0.5) : hSize(10) : hprint("°", graph)
            hSize(9) : wyraz = Trim(Str(Int(180 / har + 0.5)))
            hlocate(240 * stn / 5.5 - 0.4, 4 - Len(wyraz)) : hprint(wyraz, graph) : hlocate(wiersz - 0.3, kolumna - 0.5) : hSize(10) : hprint("°", graph)
            hSize(9) : wyraz = Trim(Str(Int(90 / har + 0.5)))
            hlocate(330 * stn / 5.5 - 0.4, 4 - Len(wyraz)) : hprint(wyraz, graph) : hlocate(wiersz - 0.3, kolumna - 0.5) : hSize(10) : hprint("°", graph)
            hSize(9) : hlocate(420 * stn / 5.5 - 0.4, 3) : hprint("0", graph) : hlocate(wiersz - 0.3, kolumna - 0.5) : hSize(10) : hprint("°", graph)
        ElseIf Left(horoskop, 11) = "okresharmon" And easp = 0 Then
            hName("Arial") : hSize(9)
            pp = Int(60 * orb + 0.5) : wyraz = Trim(pp.ToString)
            hlocate(60 * stn / 5.5 - 0.4, 7 - Len(wyraz)) : hprint(wyraz, graph) : hlocate(wiersz - 0.3, kolumna - 0.5) : hprint("'", graph)
            pp = Int(48 * orb + 0.5) : wyraz = Trim(pp.ToString)
            hlocate(132 * stn / 5.5 - 0.4, 7.2 - Len(wyraz)) : hprint(wyraz, graph) : hlocate(wiersz - 0.3, kolumna - 0.5) : hprint("'", graph)
            pp = Int(36 * orb + 0.5) : wyraz = Trim(pp.ToString)
            hlocate(204 * stn / 5.5 - 0.4, 7.2 - Len(wyraz)) : hprint(wyraz, graph) : hlocate(wiersz - 0.3, kolumna - 0.5) : hprint("'", graph)
            pp = Int(24 * orb + 0.5) : wyraz = Trim(pp.ToString)
            hlocate(276 * stn / 5.5 - 0.4, 7.2 - Len(wyraz)) : hprint(wyraz, graph) : hlocate(wiersz - 0.3, kolumna - 0.5) : hprint("'", graph)
            pp = Int(12 * orb + 0.5) : wyraz = Trim(pp.ToString)
            hlocate(348 * stn / 5.5 - 0.4, 7.2 - Len(wyraz)) : hprint(wyraz, graph) : hlocate(wiersz - 0.3, kolumna - 0.5) : hprint("'", graph)
            hlocate(420 * stn / 5.5 - 0.4, 6.2) : hprint("0", graph) : hlocate(wiersz - 0.3, kolumna - 0.5) : hprint("'", graph)
        Else
            hName("Arial") : hSize(10)
            hlocate(60 * stn / 5.5 - 0.8, 4.5) : hprint("2.0", graph) : hlocate(wiersz - 0.3, kolumna - 0.6) : hSize(12) : hprint("°", graph)
            hSize(10) : hlocate(150 * stn / 5.5 - 0.8, 4.5) : hprint("1.5", graph) : hlocate(wiersz - 0.3, kolumna - 0.6) : hSize(12) : hprint("°", graph)
            hSize(10) : hlocate(240 * stn / 5.5 - 0.8, 4.5) : hprint("1.0", graph) : hlocate(wiersz - 0.3, kolumna - 0.6) : hSize(12) : hprint("°", graph)
            hSize(10) : hlocate(330 * stn / 5.5 - 0.8, 4.5) : hprint("0.5", graph) : hlocate(wiersz - 0.3, kolumna - 0.6) : hSize(12) : hprint("°", graph)
            hSize(10) : hlocate(420 * stn / 5.5 - 0.8, 4.5) : hprint("0.0", graph) : hlocate(wiersz - 0.3, kolumna - 0.6) : hSize(12) : hprint("°", graph)
            hSize(10)
        End If
        ' The axes are a vertical line at x 60 from y 40 to the baseline, and the baseline at y
        ' 420 out to x 1050.
        hline(60 * stm, 40 * stn, 60 * stm, 420 * stn, graph) : hline(60 * stm, 420 * stn, 1050 * stm, 420 * stn, graph)

        'Czas efemeryd
        hName("Arial") : hSize(9)
        ' This branch covers sub-month layouts (cykl 5, or aspect ephemerides outside cykl 4 and
        ' 6). It prints day numbers below the plot, reading two-character entries of nd at 2n + 1.
        ' It then draws dotted verticals every 30 units and horizontals at the spacing of the
        ' value scale. Because And binds first, the test means (all the And terms) Or cykl = 5.
        If aspefem And Not (cykl = 4) And Not (cykl = 6) And Left(horoskop, 11) <> "okresharmon" Or cykl = 5 Then
            verdat()
            If cw = "1" Then
                If ld = 0 Then
                    l = 720
                    For e1 = 1 To 16
                        ' In the first half month, 48 steps a day at 1.25 units make 60 units per
                        ' day. Day e1 is labelled at x = 60 × e1, so day 16 lands at 960, the end
                        ' of 720 steps.
                        hlocate(103 - 2 * (jas > 0), 12 * stm * (5 * e1) / 7) : hprint(Mid(nd, 2 * e1 + 1, 2), graph)
                    Next
                Else
                    ' In the second half month, entry 15 + e1 of nd is used (30 + 2 × 1 + 1 = 33
                    ' is entry 16). A month shorter than 31 days then gets a "1" for the next
                    ' month's first day.
                    l = 48 * (wdp - 15)
                    For e1 = 1 To wdp - 15
                        hlocate(103 - 2 * (jas > 0), 12 * stm * (5 * e1) / 7) : hprint(Mid(nd, 30 + 2 * e1 + 1, 2), graph)
                    Next
                    If wdp < 31 Then
                        hlocate(103 - 2 * (jas > 0), 12 * stm * (5 * (wdp - 14)) / 7 + 0.5) : hprint("1", graph)
                    End If
                End If
            Else
                ' In the whole-month layout, 24 steps a day at 1.25 units make 30 units per day.
                ' After the loop e1 equals wdp + 1, so the following " 1" lands one day past the
                ' last day of the month.
                l = 24 * wdp
                For e1 = 1 To wdp
                    hlocate(103 - 2 * (jas > 0), 12 * stm * (5 + 2.5 * e1) / 7 - 3.8) : hprint(Mid(nd, 2 * e1 + 1, 2), graph)
                Next
                hlocate(103 - 2 * (jas > 0), 12 * stm * (5 + 2.5 * e1) / 7 - 3.8) : hprint(" 1", graph)
            End If
            ' ha1 is the x of step 0 and ha2 the width of one step. Every curve point is drawn at
            ' x = ha1 + ha2 × (step + fraction).
            ha1 = 60 : ha2 = 1.25
            hlocate(103 - 2 * (jas > 0), 129 + (ld <> 0 And wdp < 31)) : hprint("dzień", graph)

            ' The loop bound is computed once. It is 960 for a 30-day month with cw "2" and 60 +
            ' 30 × wdp in general, such as 990 for 31 days. For the second half month (ld = 1) it
            ' is 960 + 60 × (wdp - 30), such as 1020 for wdp = 31.
            For i1 As Short = 90 To 960 + 30 * (cw = "2") * (30 - wdp) - 60 * (wdp - 30) * (ld = 1) Step 30
                hlindot(i1 * stm, 60 * stn, i1 * stm, 420 * stn, graph)
            Next
            ' The spacing of the horizontal grid follows the value scale. It is 30 (one line per
            ' sign) for the zodiac scale, 60 for aspects to a point without radix lines, 72 for
            ' harmonic midpoints and 90 otherwise.
            For i1 As Short = 60 To 420 Step 90 + 60 * ((lw = "f" And aw = "1") Or (jas > 0 And Left(horoskop, 11) <> "okresharmon")) + 30 * (jas = 0 And easp = 1) + 18 * (Left(horoskop, 11) = "okresharmon" And easp = 0)
                hlindot((60 + 60 * (jas > 0 And Left(horoskop, 11) <> "okresharmon") + 24 * (jas > 0 And Left(horoskop, 11) = "okresharmon" And easp = 1)) * stm, i1 * stn, (990 + 30 * (31 - wdp) * (cw = "2") + 60 * (30.5 - wdp) * (ld = 1) + 30 * ((cw = "1") And (ld = 0))) * stm, i1 * stn, graph)
            Next
        Else
            ' Longer layouts print their time labels below the plot. The day view shows hours 0 to
            ' 24. Half and whole years show month names at fixed columns. cw "3" and "4" show
            ' years.
            If cykl = 6 Then
                ' The day view has 720 steps at 1.2 units, so one hour is 30 steps or 36 units.
                ' Hour godz is placed at 12 × stm × (4.8 + 3 × godz)/7 + 0.5 columns.
                For godz As Byte = 0 To 24
                    hlocate(103 - 2 * (jas > 0), 12 * stm * (4.8 + 3 * godz) / 7 + 0.5) : hprint(Mid(nd, 2 * godz + 1, 2), graph)
                Next
                hlocate(103 - 2 * (jas > 0), 126 - 3) : hprint("godz.", graph) : l = 720
            ElseIf cw = "1" Then
                If ld = 0 Then
                    hlocate(105 - (jas > 0), 15) : hprint("styczeń", graph)
                    hlocate(105 - (jas > 0), 35.5) : hprint("luty", graph)
                    hlocate(105 - (jas > 0), 51) : hprint("marzec", graph)
                    hlocate(105 - (jas > 0), 69.5) : hprint("kwiecień", graph)
                    hlocate(105 - (jas > 0), 89.5) : hprint("maj", graph)
                    hlocate(105 - (jas > 0), 106.5) : hprint("czerwiec", graph)
                    hlocate(105 - (jas > 0), 124) : hprint("miesiąc", graph)
                    l = 724 - 4 * (h3 = -1)
                Else
                    hlocate(105 - (jas > 0), 16) : hprint("lipiec", graph)
                    hlocate(105 - (jas > 0), 33.5) : hprint("sierpień", graph)
                    hlocate(105 - (jas > 0), 52) : hprint("wrzesień", graph)
                    hlocate(105 - (jas > 0), 69.5) : hprint("październik", graph)
                    hlocate(105 - (jas > 0), 90) : hprint("listopad", graph)
                    hlocate(105 - (jas > 0), 108) : hprint("grudzień", graph)
                    hlocate(105 - (jas > 0), 124) : hprint("miesiąc", graph)
                    l = 736
                End If
            ElseIf cw = "2" Then
                hName("Arial") : hlocate(105, 10.5) : hprint("styczeń", graph)
                hlocate(105, 21) : hprint("luty", graph)
                hlocate(105, 28.5) : hprint("marzec", graph)
                hlocate(105, 37.3) : hprint("kwiecień", graph)
                hlocate(105, 48.3) : hprint("maj", graph)
                hlocate(105, 56.1) : hprint("czerwiec", graph)
                hlocate(105, 66.6) : hprint("lipiec", graph)
                hlocate(105, 74.9) : hprint("sierpień", graph)
                hlocate(105, 83.8) : hprint("wrzesień", graph)
                hlocate(105, 92.5) : hprint("październik", graph)
                hlocate(105, 103) : hprint("listopad", graph)
                hlocate(105, 112) : hprint("grudzień", graph)
                hlocate(105, 124) : hprint("miesiąc", graph)
                l = 2 * (365 - (h3 = -1))
            ElseIf cw = "3" Then
                ' Twelve-year charts have 48 steps of 1.5 units per year, 72 units in all. 11 ×
                ' 6.55 ≈ 72, so each label falls on the start of its year. Right(..., 4) drops the
                ' leading space Str adds.
                For rok As Byte = 0 To 12 'co rok - rok
                    hlocate(103 - 2 * (jas > 0), 11 * stm * (8 + 6.55 * rok) / 7 - 4.5) : hprint(Right(Str(ytd + rok), 4), graph)
                Next : hlocate(103 - 2 * (jas > 0), 126) : hprint("lata", graph)
                l = 576
            ElseIf cw = "4" Then
                ' For cw "4", each label spans 24 steps of 1.5 = 36 units, and 10 × 3.6 = 36. (1 -
                ' 3*(cykl = 1)) is 4 for cykl 1, so those labels step four years; otherwise they
                ' step one year. Only the last two digits are printed.
                For rok As Byte = 0 To 25 'co dwa lata lub coroczne efemerydy - rok
                    hlocate(103 - 2 * ((jas > 0) And cykl = 2), 10 * stm * (8 + 3.6 * rok) / 7 - 2.5) : hprint(Right(Str(ytd + (1 - 3 * (cykl = 1)) * rok), 2), graph)
                Next : hlocate(103 - 2 * ((jas > 0) And cykl = 2), 127) : hprint("lata", graph)
                l = 600
            End If
            ' ha2 is 1.2, or 1.5 for cw "3" and "4", which matches the width used for the zero
            ' line.
            ha1 = 60 : ha2 = 1.2 - 0.3 * ((cw = "3") Or (cw = "4"))
            ow = 60
            ' There is one dotted vertical per label: every 36 units for cw "4" and the day view,
            ' and every 72 units (one per year) for cykl 3. op keeps the right edge for the
            ' horizontal grid.
            If cw = "4" Then
                For kol As Double = 96 To 960 Step 36 : hlindot(kol * stm, 60 * stn, kol * stm, 420 * stn, graph) : Next : op = 960
            ElseIf cykl = 3 Then
                For kol As Double = 132 To 924 Step 72 : hlindot(kol * stm, 60 * stn, kol * stm, 420 * stn, graph) : Next : op = 924
            ElseIf cykl = 6 Then
                For kol As Double = 96 To 924 Step 36 : hlindot(kol * stm, 60 * stn, kol * stm, 420 * stn, graph) : Next : op = 924
            ElseIf cw = "1" Then
                ' Half-year ticks: each e1 is half a month of 4 steps a day at 1.2 units, 60 steps
                ' wide for 15 days. ow advances by the real length of each half, and every half
                ' gets a dotted vertical at its end.
                hName("Arial") : hSize(6.5)
                For e1 = 1 To 12 'linie miesięcy
                    For k2 As Short = 0 To 2
                        ' Three ticks 24 units apart mark days 1, 6 and 11 or 16, 21 and 26, five
                        ' days each at 4.8 units per day. The first tick of an odd e1, where a new
                        ' month starts, is 3 units longer.
                        hline((ow + 24 * k2) * stm, 420 * stn, (ow + 24 * k2) * stm, (423 - 3 * (k2 = 0 And (e1 <> 2 * Int(e1 / 2)))) * stn, graph)
                        If k2 = 0 Then
                            hlocate(103 - (jas > 0), ow * stm / 7 + 0.4 - 0.35 * (e1 <> 2 * Int(e1 / 2)))
                            ' An odd e1 starts a month and gets 1, 6 and 11; an even e1 gets 16,
                            ' 21 and 26. With house or radix lines (jas > 0), only the first
                            ' number of each half is printed.
                            If e1 <> 2 * Int(e1 / 2) Then
                                If jas > 0 Then
                                    hprint("1", graph)
                                Else
                                    hprint("1", graph) : hlocate(wiersz, kolumna + 2) : hprint("6", graph) : hlocate(wiersz, kolumna + 1.7) : hprint("11", graph)
                                End If
                            ElseIf jas > 0 Then
                                hprint("16", graph)
                            Else
                                hprint("16", graph) : hlocate(wiersz, kolumna + 1.5) : hprint("21", graph) : hlocate(wiersz, kolumna + 1 * skalaX) : hprint("26", graph)
                            End If
                        End If
                    Next
                    If ld = 0 Then
                        ' The width of the second half of the month changes with its day count.
                        ' January, March and May get 16 days = 64 steps. The second half of
                        ' February gets 4 × h3 less, 52 steps (13 days) or 56 in a leap year. July
                        ' to December widens e1 = 2, 4, 8 and 12 instead.
                        ow = ow + 1.2 * (60 - 4 * (e1 = 2 Or e1 = 6 Or e1 = 10) - 4 * h3 * (e1 = 4))
                    Else
                        ow = ow + 1.2 * (60 - 4 * (e1 = 2 Or e1 = 4 Or e1 = 8 Or e1 = 12))
                    End If
                    hlindot(ow * stm, 60 * stn, ow * stm, 420 * stn, graph)
                Next
                hline(ow * stm, 420 * stn, ow * stm, 424 * stn, graph) 'wstążka miesięcy
                hlocate(103 - (jas > 0), ow * stm / 7 + 0.75) : hprint("1", graph) : op = ow
            ElseIf cykl = 4 Or cw = "2" Then
                ' In the whole-year layout, 2 steps a day at 1.2 units give 2.4 units per day,
                ' with ticks on days 1, 11 and 21. lupka prints those three numbers separately;
                ' otherwise they go as one spaced string.
                hName("Arial") : hSize(6.5)
                For e1 = 1 To 12 'linie miesięcy
                    For k2 As Short = 0 To 2
                        hline((ow + 24 * k2) * stm, 420 * stn, (ow + 24 * k2) * stm, (422 - 2 * (k2 = 0)) * stn, graph)
                        If k2 = 0 Then
                            hlocate(103 - (jas > 0), ow * stm / 7 + 0.75)
                            If jas > 0 Then
                                hprint("1", graph)
                            ElseIf lupka Then
                                hprint("1", graph) : hlocate(103 - (jas > 0), (ow + 24) * stm / 7 + 0.75) : hprint("11", graph) : hlocate(103 - (jas > 0), (ow + 48) * stm / 7 + 0.75) : hprint("21", graph)
                            Else
                                hprint("1    11    21", graph)
                            End If
                        End If
                    Next
                    ' Month widths: 31-day months add 2 steps for 62, and 30-day months stay at
                    ' 60. February gets 2 × h3 × (-1) more, so 58 steps in a leap year (h3 = -1)
                    ' and 56 otherwise.
                    ow = ow + 1.2 * (60 - 2 * (e1 = 1 Or e1 = 3 Or e1 = 5 Or e1 = 7 Or e1 = 8 Or e1 = 10 Or e1 = 12) - 2 * h3 * (e1 = 2))
                    hlindot(ow * stm, 60 * stn, ow * stm, 420 * stn, graph)
                Next
                hline(ow * stm, 420 * stn, ow * stm, 424 * stn, graph) 'wstążka miesięcy
                hlocate(103 - (jas > 0), ow * stm / 7 + 0.75) : hprint("1", graph) : op = ow
            End If

            ' The horizontal dotted lines run from ow to the right edge op. With house or radix
            ' lines on the left (jas > 0), they start at 12, or at 30 for harmonics, instead of at
            ' the axis at 60.
            ow = 60 + 48 * ((jas > 0) And (Left(horoskop, 11) <> "okresharmon")) + 30 * ((jas > 0) And (Left(horoskop, 11) = "okresharmon"))
            ' The spacing pp matches the scale labels: 30 by default and 60 for aspects to a point
            ' without radix lines. Plain aspect charts of a month or year, and progressions, get
            ' 90. The harmonic midpoint term takes 18 off that 90, leaving 72.
            pp = 30 - 30 * ((easp = 1) And (jas = 0)) - 60 * ((jas = 0) And (easp = 0) And lw <> "f" And ((cw = "1") Or (cw = "2")) Or (lw = "o")) + 18 * (Left(horoskop, 11) = "okresharmon" And easp = 0)
            For poz As Double = 60 To 420 Step pp : hlindot(ow * stm, poz * stn, op * stm, poz * stn, graph) : Next
        End If

        hName("Astrolog1") : hSize(9)
        ' k1 counts midpoint labels for the limit check at the end, and h1 is cleared for the
        ' other check made there.
        If Left(horoskop, 11) = "okresharmon" And easp = 0 Then
            k1 = 0
        ElseIf Left(horoskop, 11) = "okresharmon" And easp = 1 And jas = 4 Then
            h1 = 0
        End If
        z1g = 0
        ' This block draws reference lines for charts against a radix (jas > 0). Each radix body,
        ' or each chosen midpoint, gets a horizontal line at q = 420 - position (times har for
        ' harmonics), with its glyph in the left margin.
        If (lw = "t" Or lw = "j") And jas > 0 Then
            If jas <> 2 Then
                ' The slot clearing covers slots 1 to 17, or 1 to 20 for midpoints. The body loop
                ' below runs 17 - 136 × (-1) = 153 times for midpoints and 17 times otherwise.
                For pl As Short = 1 To 17 - 3 * (Left(horoskop, 11) = "okresharmon" And odkryj = "midpunkty")
                    For j1 = 1 To 102
                        zajete(pl, j1) = 0
                    Next
                Next
                ile = 0
                For y1 As Short = 1 To 17 - 136 * (Left(horoskop, 11) = "okresharmon" And odkryj = "midpunkty")
                    'koniunkcje z midpunktami
                    If Left(horoskop, 11) = "okresharmon" And odkryj = "midpunkty" Then
                        ' A value of mdpa below 1000 is a midpoint position. 1000 marks an unused
                        ' slot and gives q = 0, which draws nothing. The line colour comes from
                        ' the pair's first body mdpb(y1, 1).
                        If mdpa(y1) < 1000 Then
                            barwa0(CByte(mdpb(y1, 1)))
                            q = 420 - mdpa(y1) * har
                        Else
                            q = 0
                        End If
                    ElseIf sA(y1) < 1000 Then
                        barwa0(CByte(y1))
                        If Left(horoskop, 11) = "okresharmon" Then
                            q = 420 - sA(y1) * har
                        Else
                            q = 420 - sA(y1)
                        End If
                    Else
                        q = 0
                    End If
                    If q > 0 Then
                        ' When both bodies of a pair are the same, the direct point and its label
                        ' are skipped, and only the point 180° away is drawn.
                        If Not (Left(horoskop, 11) = "okresharmon" And odkryj = "midpunkty" And mdpb(y1, 1) = mdpb(y1, 2)) Then
                            ile = ile + 1
                            hline(stm * ha1, q * stn, stm * (ha1 + ha2 * l), q * stn, graph)
                            ' stn × q/5.5 converts y units into text rows: q = 240 gives Int(57.76
                            ' + 0.5) = 58. The label takes the first slot j1 whose rows 58 and 59
                            ' are both free, then marks both rows.
                            rzad(ile) = Int(stn * q / 5.5 + 0.5)
                            j1 = 1
                            While zajete(j1, rzad(ile)) > 0 Or zajete(j1, rzad(ile) + 1) > 0
                                j1 = j1 + 1
                            End While
                            zajete(j1, rzad(ile)) = 1
                            zajete(j1, rzad(ile) + 1) = 1
                            ' For single bodies, slots 1 to 3 step left from column 6.5 by 1.5
                            ' (6.5, 5, 3.5), and later slots go right from 9 by 2. For midpoints,
                            ' the True terms keep only slots 1 and 2 on the left, and from slot 3
                            ' place labels at 9 + 4 × (j1 - 3).
                            If j1 <= 3 + (Left(horoskop, 11) = "okresharmon" And odkryj = "midpunkty") Then
                                hlocate(rzad(ile), 6.5 - 1.5 * (j1 - 1) + (2 + 3 * (j1 - 1)) * (Left(horoskop, 11) = "okresharmon" And odkryj = "midpunkty"))
                            Else
                                hlocate(rzad(ile), 9 + (2 - 2 * (Left(horoskop, 11) = "okresharmon" And odkryj = "midpunkty")) * (j1 - 4 - (Left(horoskop, 11) = "okresharmon" And odkryj = "midpunkty")))
                            End If

                            If Left(horoskop, 11) = "okresharmon" And odkryj = "midpunkty" Then
                                ' A midpoint label reads first-body glyph, slash, second-body
                                ' glyph, with both glyphs coloured by the first body.
                                barwa0(CByte(mdpb(y1, 1))) : hprint(Mid(pla, mdpb(y1, 1), 1), graph) : kredka(16) : hName("Arial") : hlocate(wiersz, kolumna - 0.7) : hprint("/", graph) : hName("Astrolog1") : hlocate(wiersz, kolumna - 0.5) : barwa0(CByte(mdpb(y1, 1))) : hprint(Mid(pla, mdpb(y1, 2), 1), graph)
                            Else
                                hprint(Mid(pla, y1, 1), graph) 'poziomy wykres tranzytów
                                ' For single bodies the rest of the loop body, the opposite point,
                                ' does not apply, so the loop moves to the next body.
                                Continue For
                            End If
                        End If
                        ile = ile + 1
                        ' Each midpoint also gets the point opposite it: q + 180, folded back when
                        ' it passes 420. For example, q = 300 gives 480 - 360 = 120. Its label
                        ' lists the pair in reverse order, with slots 1 and 2 at columns 4.5 and
                        ' 0.5.
                        q = q + 180 : If q > 420 Then q = q - 360 * Int(q / 360)
                        barwa0(CByte(mdpb(y1, 2)))
                        hline(stm * ha1, q * stn, stm * (ha1 + ha2 * l), q * stn, graph)
                        rzad(ile) = Int(stn * q / 5.5 + 0.5)
                        j1 = 1
                        While zajete(j1, rzad(ile)) > 0 Or zajete(j1, rzad(ile) + 1) > 0
                            j1 = j1 + 1
                        End While
                        zajete(j1, rzad(ile)) = 1
                        zajete(j1, rzad(ile) + 1) = 1
                        If j1 <= 2 Then
                            hlocate(rzad(ile), 4.5 + 4 * (j1 = 2))
                        Else
                            hlocate(rzad(ile), 9 + 4 * (j1 - 3))
                        End If
                        barwa0(CByte(mdpb(y1, 2))) : hprint(Mid(pla, mdpb(y1, 2), 1), graph) : kredka(16) : hName("Arial") : hlocate(wiersz, kolumna - 0.7) : hprint("/", graph) : hName("Astrolog1") : hlocate(wiersz, kolumna - 0.5) : barwa0(CByte(mdpb(y1, 2))) : hprint(Mid(pla, mdpb(y1, 1), 1), graph)
                    End If
                Next
                ' Bodies flagged in planetaMid also get reference lines. planetaMid is indexed
                ' from 0 while bodies count from 1. Labels in slots 1 and 2 sit two columns right
                ' of the midpoint labels.
                If Mid(horoskop, 1, 11) = "okresharmon" And odkryj = "midpunkty" Then 'pokazywanie midpunktów
                    For pl As Byte = 1 To 17
                        If planetaMid(pl - 1) And sA(pl) < 1000 Then
                            barwa0(pl)
                            q = 420 - sA(pl) * har
                            ile = ile + 1
                            hline(stm * ha1, q * stn, stm * (ha1 + ha2 * l), q * stn, graph)
                            rzad(ile) = Int(stn * q / 5.5 + 0.5)
                            j1 = 1
                            While zajete(j1, rzad(ile)) > 0 Or zajete(j1, rzad(ile) + 1) > 0
                                j1 = j1 + 1
                            End While
                            zajete(j1, rzad(ile)) = 1
                            zajete(j1, rzad(ile) + 1) = 1
                            If j1 <= 2 Then
                                hlocate(rzad(ile), 4.5 + 4 * (j1 = 2))
                            Else
                                hlocate(rzad(ile), 9 + 4 * (j1 - 3))
                            End If
                            If j1 <= 2 Then hlocate(wiersz, kolumna + 2)
                            hprint(Mid(pla, pl, 1), graph)
                        End If
                    Next
                End If
            End If
            ' House cusps from xA: jas = 2 draws all twelve, and jas = 3 all but cusps 1 and 10.
            ' Cusp 1 uses colour 12, cusp 10 uses 13 and the rest use 16, since each True adds -4
            ' or -3 to 16.
            If jas > 1 Then
                hName("Arial")
                For dm As Short = 1 To 12
                    If jas = 2 Or jas = 3 And Not (dm = 1) And Not (dm = 10) Then
                        q = 420 - xA(dm)
                        kredka(16 + 4 * (dm = 1) + 3 * (dm = 10))
                        hline(stm * ha1, q * stn, stm * (ha1 + ha2 * l), q * stn, graph)
                        If jas = 3 Then
                            rzad(dm) = Int(stn * q / 5.5 + 0.5)
                            j1 = 1
                            While zajete(j1, rzad(dm)) > 0 Or zajete(j1, rzad(dm) + 1) > 0
                                j1 = j1 + 1
                            End While
                            zajete(j1, rzad(dm)) = 1
                            zajete(j1, rzad(dm) + 1) = 1
                            If j1 <= 3 Then
                                hlocate(rzad(dm), 6.5 - 1.5 * (j1 - 1) + (dm > 10))
                            Else
                                hlocate(rzad(dm), 6.5 + 1.5 * (j1 - 3))
                            End If
                        Else
                            ' With jas = 2, cusp numbers are placed at their exact row without
                            ' checking for collisions.
                            hlocate(stn * q / 5.5, 6 - 0.5 * (dm < 10))
                        End If
                        ' nd holds two-character numbers, entry n at 2n + 1. With jas = 3, cusps 2
                        ' to 9 print only the second character of their entry.
                        If jas = 2 Or dm > 10 Then
                            hprint(Mid(nd, 2 * dm + 1, 2), graph)
                        Else
                            hprint(Mid(nd, 2 * dm + 2, 1), graph)
                        End If
                    End If
                Next
            End If
        End If
        hName("Astrolog1")

        ' These are the positions for step 0. They are set only when ld = 0, and progression
        ' charts already have theirs. Directions call progresje. Harmonic charts reduce each
        ' selected body modulo 360/har and mark the others with 1000. The one-day Asc/MC charts
        ' compute the cusp. Declination charts call pozycjeDekli, and the rest call pozycjeGraf.
        If ld = 0 And lw <> "o" Then
            czasgw()
            If lw = "j" Then
                progresje()
                If horoskop = "tranzOkresDyr" Then
                    ' "tranzOkresDyr" keeps the directed positions in s1 before pozycjeGraf loads
                    ' the transiting ones into s. The curves then compare s(pew) with s1.
                    For e1 = 1 To 17 : s1(e1) = s(e1) : Next : pozycjeGraf()
                ElseIf Left(horoskop, 14) = "okresharmondyr" Then
                    For pl As Short = 1 To 17
                        If pewu(pl) Then
                            ' s - 360/har × Int(s × har/360) gives s modulo 360/har. With har = 4
                            ' and s = 100, that is 100 - 90 × Int(1.11) = 10, which is later
                            ' plotted at t = 10 × 4 = 40.
                            s(pl) = s(pl) - 360 / har * Int(s(pl) * har / 360)
                        Else
                            s(pl) = 1000
                        End If
                    Next
                End If
            ElseIf cykl = 6 And czas > 0 Then
                If horoskop = "okresharmontra" Then
                    ObliczAscendent() : s(13) = x(1) - 360 / har * Int(x(1) * har / 360) : s(14) = x(10) - 360 / har * Int(x(10) * har / 360)
                Else
                    ' The curves run from the transiting cusp czas (1 Asc, 10 MC) to each radix body.
                    domy("") : spl = x(czas)
                End If
            ElseIf horoskop = "cykle" Then
                pozycjeDekli()
            ElseIf horoskop = "okresharmontra" Then
                pozycjeGraf()
                For pl As Short = 1 To 17
                    If pewu(pl) Then
                        s(pl) = s(pl) - 360 / har * Int(s(pl) * har / 360)
                    Else
                        s(pl) = 1000
                    End If
                Next
            Else
                pozycjeGraf()
            End If
        End If

        ' For every body, or all 153 midpoint slots, a(y1) and all zone records are zeroed, so
        ' each call starts with every curve outside its orb.
        krokDni = 0 : krok = 0
        For y1 As Short = 1 To 17 - 136 * (Left(horoskop, 11) = "okresharmon" And easp = 0)
            a(y1) = 0
            For j1 = 1 To 7
                zn(y1, j1) = 0 : x1(y1, j1) = 0 : y4(y1, j1) = 0 : x2(y1, j1) = 0 : y5(y1, j1) = 0 : wej1(y1, j1) = 0 : wyj1(y1, j1) = 0 : wej2(y1, j1) = 0 : wyj2(y1, j1) = 0 : pozKon(y1, j1) = 0
            Next
        Next
        ' In the one-day transit chart to a cusp, s takes the radix positions, and the moving
        ' point is spl from domy.
        If lw = "t" And cykl = 6 And czas > 0 And Left(horoskop, 11) <> "okresharmon" Then
            For pl As Short = 1 To 17 'asc tranzytu
                s(pl) = sA(pl)
            Next
        End If
        frmAstrolog.menuForm.Visible = True : frmAstrolog.mnuCzas.Visible = True
        ' Progression charts keep a separate progressed date in the pro fields, starting at day 1,
        ' hour 0 of the chart month. It advances by the real step, while y/m/d advance by the
        ' converted one.
        If lw = "o" Then ypro = ytd : mpro = mtd : dpro = 1 : gpro = 0 : fpro = 0 : skdpro = 0
        ' The loop makes one pass per step o = 0..l. Each pass shows the date in the menu, stops
        ' if gFlag is 5, and draws each curve's segment from step o - 1 to o. It then advances the
        ' date by krokDni and recomputes positions. Step 0 only sets starting points, since a
        ' segment needs t at o - 1.
        For o = 0 To l
            If lw = "t" Or horoskop = "dyrekOkresPry" Or horoskop = "tranzOkresDyr" Or lw = "f" Then
                datybiezInfo()
            Else
                datybiezproInfo()
            End If
            frmAstrolog.mnuCzas.Text = databiez
            frmAstrolog.menuForm.Refresh()
            ' gFlag = 5 aborts the chart. The forms are swapped back, the subtitle is rewritten,
            ' and the routine returns without the footer or the end labels.
            If gFlag = 5 Then
                gFlag = 1 : frmAstrolog.Hide() : frm1.Hide()
                If Left(horoskop, 11) = "okresharmon" Then
                    frmAstrolog.menuHarmon.Hide() : frmHarmontra.Show() : wpiszPodtytuł() : frmAstrolog.Show()
                Else
                    menuHide() : frmPlanety.Show() : wpiszPodtytuł() : frmAstrolog.Show()
                End If
                Exit Sub
            End If
            krok = krok + 1
            ' Harmonic midpoint charts visit all 153 slots and skip empty ones (mdpa = 1000).
            ' Other charts visit the 17 bodies and filter them below.
            For y1 As Short = 1 To 17 - 136 * (Left(horoskop, 11) = "okresharmon" And easp = 0)
                If Not (Left(horoskop, 11) = "okresharmon" And easp = 0) Then
                    ' In single-body transit aspects to the radix, pew moves and every other body
                    ' is a partner. When easp is not 0, bodies other than pew are skipped.
                    If lw = "t" And Mid(horoskop, 1, 11) <> "okresharmon" AndAlso pw = 1 And y1 <> pew Then
                        If easp <> 0 Then Continue For
                    Else
                        ' Bodies 13 and 14 are left out of ephemerides, and of other charts when
                        ' bezdom = "t".
                        If (y1 = 13 Or y1 = 14) And (lw = "f" Or lw <> "f" And bezdom = "t") Then Continue For
                        ' This filter applies to every chart except aspect ephemerides (aw "2"),
                        ' non-harmonic directions and progressions. With pw = 1 only pew is
                        ' plotted. If its position is 1000 (out of range), its glyph goes at the
                        ' last plotted point, a message is shown, and drawing jumps to the footer.
                        If Not (lw = "f" And aw = "2" Or lw = "j" And Left(horoskop, 14) <> "okresharmondyr" Or lw = "o") Then
                            If pw = 1 Then
                                If y1 <> pew Then Continue For
                                If s(y1) <> 1000 Then GoTo 3
                                If o > 0 Then
                                    ow = Int(stn * (420 - t(y1, o - 1)) / 5.5 + 0.5) : ok = Int(stm * (ha1 + ha2 * (o - 1 + q)) / 7 + 0.5)
                                    hlocate(ow, ok) : barwa0(CByte(y1)) : hprint(Mid(pla, y1, 1), graph)
                                End If
                                gFlag = 0 : MsgBox(Trim(Mid(planetyy, (7 * y1 - 6), 7)) & " poza zakresem dat obliczeń", MsgBoxStyle.Exclamation, "Obliczanie pozycji planet")
                                GoTo 13
                            End If
                            If Not pewu(y1) Then Continue For
                            ' With several bodies, an out-of-range body (s = 1000) gets its glyph
                            ' and one message when ostrz is still 0 and the year lies outside
                            ' -1..2499. In every other case it is skipped silently.
                            If pewu(y1) And s(y1) = 1000 Then
                                If Not (ostrz(y1) = 0 And (y < -1 Or y >= 2500)) Then Continue For
                                If o > 0 Then
                                    ow = Int(stn * (420 - t(y1, o - 1)) / 5.5 + 0.5) : ok = Int(stm * (ha1 + ha2 * (o - 1 + q)) / 7 + 0.5)
                                    hlocate(ow, ok) : barwa0(CByte(y1)) : hprint(Mid(pla, y1, 1), graph)
                                End If
                                ostrz(y1) = 1
                                MsgBox(Trim(Mid(planetyy, (7 * y1 - 6), 7)) & " poza zakresem dat obliczeń", MsgBoxStyle.Exclamation, "Obliczanie pozycji planet")
                                Continue For
                            End If
                        End If
                    End If
3:
                    barwa0(CByte(y1))
                ElseIf mdpa(y1) = 1000 Then
                    Continue For
                End If
                ' Ephemeris and aspect-to-point charts plot the position itself through efemgraf.
                ' Aspect charts (easp 0) plot the angular distance between pew and each partner
                ' and draw the orb curves further below.
                If lw = "f" Or easp = 1 Then
                    If aw = "1" Or aw = "14" Or aw = "18" Or easp = 1 Then
                        j1 = 6
                        If horoskop = "cykle" Then
                            ' A declination beyond ±30° or a latitude beyond ±18° leaves the
                            ' scale. The segment is clamped to the edge it left by: 0 below 12, or
                            ' 360 above 348. efemgraf1 runs once for an excursion above the scale,
                            ' and the body is then skipped until it returns.
                            If aw = "14" And Math.Abs(ygrek(y1)) > 30 Or aw = "18" And Math.Abs(va(y1)) > 18 Then
                                wykres(y1) = True
                                If wykresdekli(y1) Then Continue For
                                ok = Int(stm * (ha1 + ha2 * (o - 1 + q)) / 7 + 0.5)
                                If t(y1, o - 1) < 12 Then
                                    t(y1, o) = 0 : hline(stm * (ha1 + ha2 * (o - 1)), stn * (420 - t(y1, o - 1)), stm * (ha1 + ha2 * (o)), stn * (420 - t(y1, o)), graph)
                                ElseIf t(y1, o - 1) > 348 Then
                                    t(y1, o) = 360 : hline(stm * (ha1 + ha2 * (o - 1)), stn * (420 - t(y1, o - 1)), stm * (ha1 + ha2 * (o)), stn * (420 - t(y1, o)), graph)
                                End If
                                If Not (aw = "14" And ygrek(y1) > 30 Or aw = "18" And va(y1) > 18) Then Continue For
                                z1g = 0 : efemgraf1(y1, graph) : wykresdekli(y1) = True
                                Continue For
                            End If
                            ' On the first step back inside the scale, only the excursion is
                            ' closed. For declination above the scale, t is set to 360 and
                            ' efemgraf1 runs again; a value that ended at 0 stays at 0. No
                            ' efemgraf segment is drawn for that step.
                            If aw = "14" Then
                                ' For example, a declination of 20° gives t = 180 + 120 = 300,
                                ' drawn at y 120.
                                t(y1, o) = 180 + 6 * ygrek(y1)
                                If wykres(y1) Then
                                    wykres(y1) = False
                                    If wykresdekli(y1) Then
                                        ok = Int(stm * (ha1 + ha2 * (o - 1 + q)) / 7 + 0.5) : t(y1, o) = 360 : z1g = 0 : efemgraf1(y1, graph) : wykresdekli(y1) = False
                                    ElseIf t(y1, o - 1) = 0 Then
                                        t(y1, o) = 0
                                    End If
                                    Continue For
                                End If
                            ElseIf aw = "18" Then
                                t(y1, o) = 180 + 10 * va(y1)
                                If wykres(y1) Then
                                    wykres(y1) = False
                                    If wykresdekli(y1) Then
                                        ok = Int(stm * (ha1 + ha2 * (o - 1 + q)) / 7 + 0.5) : efemgraf1(y1, graph) : wykresdekli(y1) = False
                                    End If
                                    Continue For
                                End If
                            End If
                        ElseIf Left(horoskop, 11) = "okresharmon" Then
                            ' Harmonic positions are already reduced to 0..360/har, so multiplying
                            ' by har spreads them over 0..360. For example, 10° at har 4 is
                            ' plotted at 40.
                            t(y1, o) = s(y1) * har
                        ElseIf easp = 0 Or jas > 0 Then
                            t(y1, o) = s(y1)
                        Else
                            ' For aspects to a point, the distance from spl is kept unreduced in
                            ' tt for the crossing tests. It is then reduced to 0..360, folded to
                            ' 0..180 and doubled to fill the scale: 200° folds to 160 and is drawn
                            ' at 320.
                            t(y1, o) = s(y1) - spl : tt(y1, o) = t(y1, o) : t(y1, o) = t(y1, o) - 360 * Int(t(y1, o) / 360)
                            If o > 0 Then
                                rt = tt(y1, o - 1) : ot = tt(y1, o)
                                ' A step whose unreduced distances cross 0° or ±180° sets easp to
                                ' 2.
                                If Math.Abs(rt - ot) < 60 And (Math.Sign(rt) <> Math.Sign(ot) Or Math.Sign(180 - rt * Math.Sign(rt)) <> Math.Sign(180 - ot * Math.Sign(ot))) Then easp = 2
                                If Math.Abs(rt - ot) > 300 And Math.Sign(rt) = Math.Sign(ot) Then easp = 2
                                If Math.Abs(rt) < 180 And Math.Abs(ot) < 180 And Math.Sign(rt) <> Math.Sign(ot) Then easp = 2
                            End If
                            If t(y1, o) > 180 Then t(y1, o) = 360 - t(y1, o)
                            t(y1, o) = 2 * t(y1, o)
                        End If
                        efemgraf(y1, o, graph)
                        Continue For
                    End If
                    ' Aspect ephemerides (lw "f", aw "2") measure pew against every other body.
                    ' Body 2, bodies 13 and 14, and positions marked 1000 are left out.
                    If y1 = pew Or y1 = 2 Or s(y1) = 1000 Or y1 = 13 Or y1 = 14 Then Continue For
                    t(y1, o) = s(pew) - s(y1)
                ElseIf Left(horoskop, 11) = "okresharmon" Then
                    ' The distance to a midpoint is reduced modulo 360/har and multiplied by har,
                    ' so the orb test works in harmonic degrees against r1 = orb × har.
                    t(y1, o) = s(pew) - mdpa(y1) : t(y1, o) = t(y1, o) - 360 / har * Int(t(y1, o) * har / 360) : t(y1, o) = t(y1, o) * har
                ElseIf horoskop <> "tranzOkresDyr" Then
                    t(y1, o) = s(pew) - sA(y1)
                Else
                    t(y1, o) = s(pew) - s1(y1)
                End If
                ' tt is the distance folded into 0..180: 350° becomes 10 and 200° becomes 160.
                ' Each aspect angle 30 × j1 is then tested with |tt - 30 × j1|.
                tt(y1, o) = t(y1, o) - 360 * Int(t(y1, o) / 360)
                If tt(y1, o) > 180 Then tt(y1, o) = 360 - tt(y1, o)
                ' j1 = 0..6 gives the aspect angles 0, 30, ..., 180, and ew = "n" drops 30° and
                ' 150°. The zone state for aspect j1 is stored at index j1 + 1.
                For j1 = 0 To 6
                    erys = 0
                    If Not (ew = "n" And (j1 = 1 Or j1 = 5)) Then
                        If Left(horoskop, 11) = "okresharmon" And easp = 0 Then
                            ' Harmonic midpoint charts test only j1 = 0 and 6. The first is
                            ' coloured by the pair's first body and the second by its second body.
                            If j1 > 0 And j1 < 6 Then GoTo 8
                            If j1 = 0 Then
                                barwa0(CByte(mdpb(y1, 1)))
                            Else
                                barwa0(CByte(mdpb(y1, 2)))
                            End If
                        End If

                        ' r1 is the orb: 2° normally, or orb × har in harmonic degrees.
                        If Left(horoskop, 11) <> "okresharmon" Then
                            r1 = 2
                        Else
                            r1 = orb * har
                        End If
                        If easp = 0 And Left(horoskop, 11) <> "okresharmon" Then barwa3(j1 + 1)

                        ' Inside the orb the curve height is 420 - 360/r1 × |tt - 30 × j1|, with
                        ' the exact aspect at 420 and the orb limit at 60. For o > 0 the raw t
                        ' values show whether the exact aspect fell between the two steps (erys =
                        ' 1) and where: q = |rt - a|/(|rt - a| + |ot - a|). For example, rt = 29.5
                        ' and ot = 30.7 at 30° give q = 0.5/1.2 ≈ 0.42.
                        If Math.Abs(tt(y1, o) - 30 * (j1)) <= r1 Then
                            If o > 0 Then
                                rt = t(y1, o - 1) : ot = t(y1, o)
                                ' For a conjunction the values are shifted into -180..180, so
                                ' passing 0 shows up as a sign change. For an opposition, a jump
                                ' over 60 means no crossing. Other aspects are folded into 0..180
                                ' before the sign test.
                                If (j1 = 0) Then
                                    If rt > 180 Then rt = rt - 360
                                    If ot > 180 Then ot = ot - 360
                                Else
                                    rt = rt - 360 * Int(rt / 360) : ot = ot - 360 * Int(ot / 360)
                                    If j1 = 6 Then
                                        If Math.Abs(rt - ot) > 60 Then erys = 0 : GoTo 7
                                    Else
                                        If rt > 180 Then rt = 360 - rt
                                        If ot > 180 Then ot = 360 - ot
                                    End If
                                End If
                                If (Math.Sign(rt - 30 * j1) = Math.Sign(ot - 30 * j1)) Then
                                    erys = 0
                                ElseIf (j1 = 0) And (Math.Sign(rt) <> Math.Sign(ot)) And (Math.Abs(rt - ot) > 60) Then
                                    erys = 0
                                Else
                                    q = Math.Abs(rt - 30 * (j1)) / (Math.Abs(rt - 30 * (j1)) + Math.Abs(ot - 30 * (j1))) : erys = 1
                                End If
                            End If
7:
                            ' Entering the orb (zn was 0): at step 0 only the starting point is
                            ' set. Later steps interpolate the entry as (|prev - a| - r1)/(|prev -
                            ' a| - |cur - a|). For example, distances 2.6 then 1.4 with r1 = 2
                            ' give 0.5, halfway through the step.
                            If zn(y1, j1 + 1) = 0 Then
                                If o = 0 Then
                                    hpset(stm * (60), stn * (420 - 360 / r1 * Math.Abs(tt(y1, o) - 30 * (j1))), graph)
                                Else
                                    If erys = 0 Then
                                        q = (Math.Abs(tt(y1, o - 1) - 30 * (j1)) - r1) / (Math.Abs(tt(y1, o - 1) - 30 * (j1)) - Math.Abs(tt(y1, o) - 30 * (j1))) : p = q
                                    Else
                                        ' If the exact aspect was also passed within this step, a
                                        ' line in hDraw mode 2 joins the entry at the orb edge (y
                                        ' 60) to the exact point on the baseline.
                                        t1 = (Math.Abs(tt(y1, o - 1) - 30 * (j1)) - r1) / (Math.Abs(tt(y1, o - 1) - 30 * (j1))) : p = t1 : hDraw(2) : hline(stm * (ha1 + ha2 * (o - 1 + t1)), 60 * stn, stm * (ha1 + ha2 * (o - 1 + q)), 420 * stn, graph) : hDraw(1)
                                    End If
                                    ' Lines are 1 wide for 30° and 150°, and 2 wide for the other
                                    ' aspects.
                                    hgruba(2 + (j1 = 1 Or j1 = 5))
                                    ' (420 + 360 × (erys = 0)) is 60, the orb edge, without an
                                    ' exact pass, and 420, the baseline, with one.
                                    hline(stm * (ha1 + ha2 * (o - 1 + q)), (420 + 360 * (erys = 0)) * stn, stm * (ha1 + ha2 * (o)), stn * (420 - 360 / r1 * Math.Abs(tt(y1, o) - 30 * (j1))), graph)
                                    hgruba(1)
                                    ' The first visit's entry goes to wej1. Once wej1 or wyj1 is
                                    ' set, any later entry goes to wej2.
                                    If wej1(y1, j1 + 1) = 0 And wyj1(y1, j1 + 1) = 0 Then wej1(y1, j1 + 1) = ha1 + ha2 * (o - 1 + p) Else wej2(y1, j1 + 1) = ha1 + ha2 * (o - 1 + p)
                                End If
                            Else
                                hgruba(2 + (j1 = 1 Or j1 = 5))
                                ' While already inside the orb, an exact pass within the step is
                                ' drawn as two lines meeting the baseline at q.
                                If erys = 1 Then
                                    hline(stm * (ha1 + ha2 * (o - 1)), stn * (420 - 360 / r1 * Math.Abs(tt(y1, o - 1) - 30 * (j1))), stm * (ha1 + ha2 * (o - 1 + q)), 420 * stn, graph)
                                    hline(stm * (ha1 + ha2 * (o - 1 + q)), 420 * stn, stm * (ha1 + ha2 * (o)), stn * (420 - 360 / r1 * Math.Abs(tt(y1, o) - 30 * (j1))), graph)
                                Else
                                    hline(stm * (ha1 + ha2 * (o - 1)), stn * (420 - 360 / r1 * Math.Abs(tt(y1, o - 1) - 30 * (j1))), stm * (ha1 + ha2 * (o)), stn * (420 - 360 / r1 * Math.Abs(tt(y1, o) - 30 * (j1))), graph)
                                End If
                                hgruba(1)
                            End If
                            ' At the last step pozKon stores the text row of the curve's end,
                            ' which marks it for an end label.
                            zn(y1, j1 + 1) = 1 : If o = l Then pozKon(y1, j1 + 1) = Int(stn * (420 - 360 / r1 * Math.Abs(tt(y1, o) - 30 * (j1))) / 5.5 + 0.5)
                        ElseIf zn(y1, j1 + 1) = 1 Then
                            ' Leaving the orb: the exit fraction mirrors the entry formula, and
                            ' the segment runs up to the orb edge. After an exact pass the segment
                            ' goes down to the baseline at q and up to the edge at q + t1.
                            If erys = 0 Then
                                q = (r1 - Math.Abs(tt(y1, o - 1) - 30 * (j1))) / (Math.Abs(tt(y1, o) - 30 * (j1)) - Math.Abs(tt(y1, o - 1) - 30 * (j1))) : p = q
                                hgruba(2 + (j1 = 1 Or j1 = 5))
                                hline(stm * (ha1 + ha2 * (o - 1)), stn * (420 - 360 / r1 * Math.Abs(tt(y1, o - 1) - 30 * (j1))), stm * (ha1 + ha2 * (o - 1 + q)), 60 * stn, graph)
                                hgruba(1)
                            Else
                                t1 = r1 / Math.Abs(tt(y1, o) - 30 * (j1)) : p = q + t1
                                hline(stm * (ha1 + ha2 * (o - 1)), stn * (420 - 360 / r1 * Math.Abs(tt(y1, o - 1) - 30 * (j1))), stm * (ha1 + ha2 * (o - 1 + q)), 420 * stn, graph)
                                hline(stm * (ha1 + ha2 * (o - 1 + q)), 420 * stn, stm * (ha1 + ha2 * (o - 1 + q + t1)), 60 * stn, graph)
                            End If
                            ' The first exit goes to wyj1, and later exits to wyj2.
                            If wyj1(y1, j1 + 1) = 0 Then wyj1(y1, j1 + 1) = ha1 + ha2 * (o - 1 + p) Else wyj2(y1, j1 + 1) = ha1 + ha2 * (o - 1 + p)
                            zn(y1, j1 + 1) = 0
                        End If
                    End If
8:
                Next
            Next y1
            ' Direction charts with aw "2" restore the date from the pro fields each step, and
            ' restore the seconds only when liczSekundy is set.
            If lw = "j" And aw = "2" Then
                y = ypro : m = mpro : d = dpro : g = gpro : f = fpro
                If liczSekundy Then skd = skdpro Else skd = 0
            End If
            ' krokDni is the step length in days: 1/24 or 1/48 for cykl 5, 1/720 (two minutes) for
            ' the day view, 1/4 for the half year and 1/2 for the year.
            If cykl = 5 Then
                If cw = "2" Then krokDni = 1 / 24 Else krokDni = 1 / 48
            ElseIf cykl = 6 Then
                krokDni = 1 / 720
            ElseIf cw = "1" Then
                krokDni = 1 / 4
            ElseIf cw = "2" Then
                krokDni = 1 / 2
            ElseIf cw = "3" And (krok = 4 * Int(krok / 4) + 1 Or krok = 4 * Int(krok / 4) + 2) Then
                ' cw "3" takes four steps per month: 7.5, 7.5, then 8 - 0.5 × (31 - wd) twice,
                ' which always adds up to wd days. A 31-day month gives 7.5, 7.5, 8, 8, and a
                ' 28-day month gives 7.5, 7.5, 6.5, 6.5.
                krokDni = 7.5
            ElseIf cw = "3" And krok = 4 * Int(krok / 4) + 3 Then
                If lw = "t" Or horoskop = "dyrekOkresPry" Or horoskop = "tranzOkresDyr" Or lw = "f" Then
                    verdat()
                Else
                    verdatpro()
                End If
                krokDni = 8 - 0.5 * (31 - wd)
            ElseIf cw = "3" Then
                If lw = "t" Or horoskop = "dyrekOkresPry" Or horoskop = "tranzOkresDyr" Or lw = "f" Then
                    verdat()
                Else
                    verdatpro()
                End If
                ' (cw = "3") is -1 here, so this equals 8 - 0.5 × (31 - wd), the same as the step
                ' before it.
                krokDni = 1 - (7 - 0.5 * (31 - wd)) * (cw = "3")
            ElseIf cw = "4" And cykl = 1 Then
                If lw = "t" Or horoskop = "dyrekOkresPry" Or horoskop = "tranzOkresDyr" Or lw = "f" Then
                    ' cykl 1 covers two months per step. It adds this month's wd to the next
                    ' month's, then restores m and y, so the date itself moves only once, when d
                    ' is advanced below.
                    mpam = m : ypam = y : verdat() : krokDni = wd : m = m + 1 : badm() : verdat() : krokDni = krokDni + wd : m = mpam : y = ypam
                Else
                    mpam = mpro : ypam = ypro : verdatpro() : krokDni = wd : mpro = mpro + 1 : badmpro() : verdatpro() : krokDni = krokDni + wd : mpro = mpam : ypro = ypam
                End If
            ElseIf cw = "4" And krok <> 2 * Int(krok / 2) Then
                ' cw "4" alternates two steps per month: 15 days on odd krok, and the rest of the
                ' month (wd - 15) on even krok.
                krokDni = 15
            ElseIf cw = "4" Then
                If lw = "t" Or horoskop = "dyrekOkresPry" Or horoskop = "tranzOkresDyr" Or lw = "f" Then
                    verdat()
                Else
                    verdatpro()
                End If
                krokDni = wd - 15
            End If
            ' The date does not advance after the last step, so it ends at the final plotted step.
            If o < l Then
                If lw = "o" Then
                    ' Progressions advance the progressed date by the real step, then convert
                    ' krokDni into a much smaller ephemeris step for y/m/d. With the 365.2422
                    ' divisor, a 0.5-day step becomes about 0.00137 days, roughly 1.97 minutes.
                    dpro = dpro + Int(krokDni) : fpro = fpro + (krokDni - Int(krokDni)) * 1440 : badfpro() : badgpro() : baddpro()
                    If aw = "3" Then krokDni = krokDni / 27.321655 Else krokDni = krokDni / 365.2422
                End If
                ' Whole days go to d and the fraction to minutes in f. For example, krokDni = 7.5
                ' adds 7 days and 720 minutes. badf, badg and badd then run, minutes first.
                d = d + Int(krokDni) : f = f + (krokDni - Int(krokDni)) * 1440 : badf() : badg() : badd()
                ' With cw "2" at 24 steps a day, 240 steps are ten days. The axis jumps ten days
                ' while the date runs on, which matches the October 1582 calendar change. The last
                ' values are copied to the new index so the next segment starts where the curve
                ' stopped.
                If cykl = 5 And m = 10 And y = 1582 And o = 97 Then
                    o = o + 240
                    For pl As Short = 1 To 17
                        If pewu(pl) Then t(pl, o) = t(pl, o - 240) : tt(pl, o) = tt(pl, o - 240)
                    Next
                ElseIf cykl = 4 And y = 1582 And o = 555 Then
                    ' In the year layout at two steps a day, 20 steps are the same ten days.
                    o = o + 20
                    For pl As Short = 1 To 17
                        If pewu(pl) Then t(pl, o) = t(pl, o - 20) : tt(pl, o) = tt(pl, o - 20)
                    Next
                End If
                ' These are the positions for the next step. Transits, ephemerides and
                ' progressions recompute from the new date: datajul, gdwa and uni, then the
                ' chart's position routine. The one-day cusp charts recompute only Asc/MC or the
                ' houses. Harmonic charts reduce to 360/har and blank bodies 13 and 14 when
                ' bezdomA = "t".
                If lw = "t" Or lw = "f" Or lw = "o" Then
                    If cykl = 6 And (czas > 0 Or horoskop = "okresharmontra") Then
                        czasgw()
                        If horoskop = "okresharmontra" Then
                            If czas > 0 Then
                                ObliczAscendent() : s(13) = x(1) - 360 / har * Int(x(1) * har / 360) : s(14) = x(10) - 360 / har * Int(x(10) * har / 360)
                            Else
                                pozycjeGraf()
                                For pl As Short = 1 To 17
                                    If pewu(pl) Then s(pl) = s(pl) - 360 / har * Int(s(pl) * har / 360)
                                Next
                            End If
                        Else
                            domy("") : spl = x(czas)
                        End If
                    Else
                        datajul() : gdwa() : uni()
                        If horoskop = "cykle" Then
                            pozycjeDekli()
                        ElseIf horoskop = "okresharmontra" Then
                            pozycjeGraf()
                            For pl As Short = 1 To 17
                                If s(pl) = 1000 Or (pl = 13 Or pl = 14) And bezdomA = "t" Then s(pl) = 1000 Else s(pl) = s(pl) - 360 / har * Int(s(pl) * har / 360)
                            Next
                        Else
                            pozycjeGraf()
                        End If
                    End If
                ElseIf lw = "j" Then
                    ' Solar-arc directions recompute through progresje. Primary period charts move
                    ' s(pew) by iws × krokDni/365.2422 degrees, so iws = 1 and 7.5 days give about
                    ' 0.0205°. "tranzOkresDyr" moves every directed position in s1 the same way
                    ' and recomputes the transits.
                    If Right(horoskop, 3) = "Sol" Then
                        progresje()
                    ElseIf horoskop = "dyrekOkresPry" Then
                        s(pew) = s(pew) + iws * krokDni / 365.2422 : s(pew) = s(pew) - 360 * Int(s(pew) / 360)
                    ElseIf horoskop = "tranzOkresDyr" Then
                        For pl As Short = 1 To 17
                            s1(pl) = s1(pl) + iws * krokDni / 365.2422 : s1(pl) = s1(pl) - 360 * Int(s1(pl) / 360)
                        Next : datajul() : gdwa() : uni() : pozycjeGraf()
                    ElseIf Left(horoskop, 14) = "okresharmondyr" Then
                        progresje()
                        For pl As Short = 1 To 17
                            If pewu(pl) Then
                                s(pl) = s(pl) - 360 / har * Int(s(pl) * har / 360)
                            Else
                                s(pl) = 1000
                            End If
                        Next
                    End If
                End If
            End If
        Next
        ' These are the end labels. After the loop o is l + 1, so t(y1, o - 1) is each curve's
        ' last value. Ephemeris and aspect-to-point charts label every curve at its final row.
        If lw = "f" And (aw = "14" Or aw = "18" Or aw = "1") Or easp = 1 Then
            For pl As Integer = 1 To 17
                For j1 = 1 To 102
                    zajete(pl, j1) = 0
                Next
            Next
            ' ok is the right-end column. It is 120 by default, 123 for cw "4" and 118.5 for cw
            ' "3" or the day view, because True = -1 flips each sign.
            If cykl <> 5 Then
                ok = 120 - 3 * (cw = "4") + 1.5 * ((cw = "3") Or (cykl = 6)) - (cw = "1" And ld = 1) - 0.5 * (cw = "2" And cykl = 4)
            ElseIf cw = "1" Then
                If ld = 0 Then
                    ok = 123.5
                Else
                    ok = stm * (60 + 60 * (wdp - 15)) / 7 + 1.5
                End If
            Else
                ok = stm * (60 + 30 * wdp) / 7 + 1.75
            End If
            ' erys now counts the label slots between ok and column 134: ok = 120 gives Int(7 +
            ' 0.5) = 7, and ok = 123 gives 6. Slot j1 up to erys sits at ok + 1.8 × (j1 - 1) -
            ' 0.5, and later slots step left of ok by 1.8.
            erys = Int((134 - ok) / 2 + 0.5)
            For y1 As Short = 1 To 17
                If Not ((y1 = 13 Or y1 = 14) And (lw = "f" Or lw <> "f" And bezdom = "t")) Then
                    If lw = "j" And Left(horoskop, 14) <> "okresharmondyr" Or lw = "o" OrElse Not (pw = 1 And y1 <> pew) AndAlso pewu(y1) Then
                        j1 = 1 : rzad(y1) = Int(stn * (420 - t(y1, o - 1)) / 5.5 + 0.5)
                        ' A final value outside rows 0 to 101 gets no label.
                        If rzad(y1) < 0 Or rzad(y1) > 101 Then Continue For
                        While zajete(j1, rzad(y1)) > 0 Or zajete(j1, rzad(y1) + 1) > 0
                            j1 = j1 + 1
                        End While
                        zajete(j1, rzad(y1)) = 1 : zajete(j1, rzad(y1) + 1) = 1 : ow = rzad(y1)
                        If j1 <= erys Then Em = ok + 1.8 * (j1 - 1) - 0.5 Else Em = ok - 1.8 * (j1 - erys)
                        barwa0(CByte(y1)) : hlocate(ow, Em + 0.5)
                        ' The end labels use the same year rule as the title icons.
                        If Not (y >= 2500 And (y1 = 6 Or y1 = 11 Or y1 = 12 Or y1 = 16)) Then hprint(Mid(pla, y1, 1), graph)
                    End If
                End If
            Next
        Else
            ' In aspect charts each body-aspect pair gets its labels in one of two places. If the
            ' curve is still inside the orb at the end (pozKon set), they go at the right end;
            ' otherwise they go above the plot at its entry and exit columns.
            For y1 As Short = 1 To 17 - 136 * (Left(horoskop, 11) = "okresharmon" And easp = 0)
                If Not ((y1 = 13 Or y1 = 14) And (lw = "f" Or lw <> "f" And bezdom = "t")) Then
                    For j1 = 1 To 7
                        If Not (Left(horoskop, 11) = "okresharmon" And easp = 0) OrElse Not (j1 > 1 And j1 < 7 Or mdpa(y1) = 1000) Then
                            erys = 0 : un = 0 : d1 = 0
                            If wej1(y1, j1) = 0 And wyj1(y1, j1) = 0 Then
                                ' A taken end row is resolved by searching up for a free pair of
                                ' rows in gf(2, ...), giving gz1, and down, giving gz2. The nearer
                                ' one is used, and gz2 = 0 forces gz1.
                                If pozKon(y1, j1) <> 0 Then
                                    ow = pozKon(y1, j1)
                                    While gf(2, CShort(pozKon(y1, j1))) = 1 Or gf(2, CShort(pozKon(y1, j1) + 1)) = 1
                                        pozKon(y1, j1) = pozKon(y1, j1) + 1
                                    End While
                                    gz1 = CShort(pozKon(y1, j1))
                                    If ow <> gz1 Then
                                        pozKon(y1, j1) = ow
                                        While (gf(2, CShort(pozKon(y1, j1))) = 1 Or gf(2, CShort(pozKon(y1, j1) - 1)) = 1) And pozKon(y1, j1) > 0
                                            pozKon(y1, j1) = pozKon(y1, j1) - 1
                                        End While
                                        gz2 = CShort(pozKon(y1, j1) - 1)
                                        If gz2 = 0 Or Math.Abs(ow - gz1) < Math.Abs(ow - gz2) Then pozKon(y1, j1) = gz1 Else pozKon(y1, j1) = gz2
                                    End If
                                    ' The column of the end label shifts by layout, in the same
                                    ' way as ok above.
                                    If (Mid(horoskop, 1, 11) <> "okresharmon" And Not (cykl = 5) And Not (aspefem)) Or lw = "o" Or (lw = "j" And horoskop <> "tranzOkresDyr") Then
                                        ok = 120 - 0.5 * ((cw = "1") And (ld = 0) And (h3 = -1)) - 1.5 * ((ld = 1) And (cw = "1")) - (cw = "2") + 0.5 * (cw = "3") - 4 * (cw = "4")
                                    ElseIf cw = "1" Then
                                        If (cykl = 4) And (Left(horoskop, 14) = "okresharmondyr") And (easp = 0) Then
                                            If ld = 0 Then
                                                ok = 121.5 + h3
                                            Else
                                                ok = stm * 924 / 7 + 4
                                            End If
                                        ElseIf ld = 0 Then
                                            ok = 123.5
                                        Else
                                            ok = stm * (60 + 60 * (wdp - 15)) / 7 + 1.5
                                        End If
                                    ElseIf cykl = 6 And horoskop = "okresharmontra" And easp = 0 Then
                                        ok = stm * 924 / 7 + 1.5
                                    ElseIf (cykl = 4) And (Left(horoskop, 14) = "okresharmondyr") And (easp = 0) Then
                                        ok = stm * 924 / 7 + 3
                                    Else
                                        ok = stm * (60 + 30 * wdp) / 7 + 1.75
                                    End If
                                    ow = pozKon(y1, j1)
                                    hlocate(ow, ok)
                                    ' Single bodies print the aspect glyph, then the body glyph.
                                    ' Midpoints print their pair from mdp, two characters per slot
                                    ' starting at 2 × y1 - 1, in reverse order for aspects other
                                    ' than j1 = 1.
                                    If Left(horoskop, 11) <> "okresharmon" Then
                                        barwa1(CByte(j1)) : hprint(Mid(kk, j1, 1), graph) : barwa0(CByte(y1)) : hprint(Mid(pla, y1, 1), graph)
                                    Else
                                        If j1 = 1 Then
                                            barwa0(CByte(mdpb(y1, 1))) : hprint(Mid(mdp, 2 * y1 - 1, 1), graph)
                                            If Mid(mdp, 2 * y1 - 1, 1) <> Mid(mdp, 2 * y1, 1) Then hprint(Mid(mdp, 2 * y1, 1), graph)
                                        Else
                                            barwa0(CByte(mdpb(y1, 2))) : hprint(Mid(mdp, 2 * y1, 1), graph) : hprint(Mid(mdp, (2 * y1 - 1), 1), graph)
                                        End If
                                        k1 = k1 + 1
                                    End If
                                    ' Both rows under the label are marked in gf(2, ...), so later
                                    ' end labels avoid them.
                                    gf(2, CShort(pozKon(y1, j1))) = 1 : gf(2, CShort(pozKon(y1, j1) + 1)) = 1
                                End If
                            Else
                                ' x positions become text columns as stm × x/7: x = 600 gives
                                ' Int(77.14 + 0.5) = 77. A missing entry or exit stays 0.
                                x1(y1, j1) = Int(stm * wej1(y1, j1) / 7 + 0.5)
                                y4(y1, j1) = Int(stm * wyj1(y1, j1) / 7 + 0.5)
                                x2(y1, j1) = Int(stm * wej2(y1, j1) / 7 + 0.5)
                                y5(y1, j1) = Int(stm * wyj2(y1, j1) / 7 + 0.5)
                                ' erys is 1 for an entry only, 2 for an exit only and 3 for both,
                                ' and un does the same for the second visit. kk1 records whether
                                ' the label is trying the entry column (1) or the exit column (2).
                                erys = -(x1(y1, j1) > 0) - 2 * (y4(y1, j1) > 0) : un = -(x2(y1, j1) > 0) - 2 * (y5(y1, j1) > 0)
                                If erys <> 2 Then
                                    ok = x1(y1, j1) : kk1 = 1
                                Else
                                    ok = y4(y1, j1) : kk1 = 2
                                End If
                                z1g = 0
                                ' Level z1g puts the aspect glyph on row 11 + 4 × z1g and the body
                                ' glyph on row 13 + 4 × z1g. A level is usable at a column whose
                                ' gf(1) equals z1g and whose right neighbour, or else left
                                ' neighbour past column 8, is no higher. If blocked, the label
                                ' tries the other column of the pair or moves up a level. Once it
                                ' is placed, the second visit (un) is labelled the same way, with
                                ' erys = 4 marking that pass.
                                Do
                                    op = 0
                                    If gf(1, CShort(ok)) = z1g Then
                                        If gf(1, CShort(ok + 1)) <= z1g Then
                                            op = ok
                                        ElseIf gf(1, CShort(ok - 1)) <= z1g And ok > 8 Then
                                            op = ok - 1
                                        End If
                                        If op > 0 Then
                                            barwa1(CByte(j1))
                                            hlocate(11 + 4 * z1g, op + 0.75 - 0.25 * (j1 = 1 Or j1 = 7) + 0.5 * (Left(horoskop, 11) = "okresharmon" And easp = 0))
                                            If Left(horoskop, 11) <> "okresharmon" Then
                                                hprint(Mid(kk, j1, 1), graph)
                                                If easp = 0 Then barwa2(CByte(y1)) Else barwa0(CByte(y1))
                                                hlocate(13 + 4 * z1g, op + 0.5) : hprint(Mid(pla, y1, 1), graph)
                                            Else 'midpunkt
                                                If j1 = 1 Then
                                                    barwa0(CByte(mdpb(y1, 1)))
                                                    If Mid(mdp, 2 * y1 - 1, 1) <> Mid(mdp, 2 * y1, 1) Then hprint(Mid(mdp, 2 * y1 - 1, 1), graph)
                                                    hlocate(13 + 4 * z1g, op + 0.5) : hprint(Mid(mdp, 2 * y1, 1), graph)
                                                Else
                                                    barwa0(CByte(mdpb(y1, 2))) : hprint(Mid(mdp, 2 * y1, 1), graph) : hlocate(13 + 4 * z1g, op + 0.5) : hprint(Mid(mdp, 2 * y1 - 1, 1), graph)
                                                End If
                                                k1 = k1 + 1
                                            End If
                                            d1 = 1
                                            gf(1, CShort(ok)) = z1g + 1
                                            ' op - (op = ok) is op + 1 when the label sits at ok,
                                            ' so both columns it covers are marked.
                                            gf(1, CShort(op - (op = ok))) = z1g + 1
                                        End If
                                        ' The column is marked even when no label fit, so the next
                                        ' try at it starts one level higher.
                                        gf(1, CShort(ok)) = z1g + 1
                                    End If
                                    kredka(16)
                                    If d1 = 0 Then
                                        If kk1 = 1 Then
                                            If erys < 4 Then
                                                If erys > 1 Then kk1 = 2 : ok = y4(y1, j1) Else z1g = z1g + 1
                                            Else
                                                If un > 1 Then kk1 = 2 : ok = y5(y1, j1) Else z1g = z1g + 1
                                            End If
                                        ElseIf kk1 = 2 Then
                                            If erys < 4 Then
                                                If erys <> 2 Then
                                                    kk1 = 1 : ok = x1(y1, j1) : z1g = z1g + 1
                                                Else
                                                    z1g = z1g + 1
                                                End If
                                            Else
                                                If un <> 2 Then
                                                    kk1 = 1 : ok = x2(y1, j1) : z1g = z1g + 1
                                                Else
                                                    z1g = z1g + 1
                                                End If
                                            End If
                                        End If
                                    Else
                                        d1 = 0
                                        ' When the second visit is already labelled (erys = 4),
                                        ' the code moves on to the next aspect. When there is no
                                        ' second visit, the loop ends.
                                        If (erys = 4) Then Continue For
                                        If un <= 0 Then Exit Do
                                        erys = 4 : z1g = 0
                                        If (un <> 2) Then
                                            ok = x2(y1, j1) : kk1 = 1
                                        Else
                                            ok = y5(y1, j1) : kk1 = 2
                                        End If
                                    End If
                                Loop
                                d1 = 0
                            End If
                        End If
                    Next
                End If
            Next
        End If

13:
        ' The footer runs for every chart that reaches it, including "graf6" and after an
        ' out-of-range stop.
        hName("Arial") : hSize(6.5) : kredka(16)
        hlocate(115, 8) : hprint(copy, graph)
        wloz = False

        ' If odkryj is not "zestaw", its value is saved in wyraz and odkryjold and replaced by
        ' "graf", and partra is set to "koniec".
        If odkryj = "zestaw" Then
            grafzestaw()
        Else
            wyraz = odkryj : odkryjold = odkryj : odkryj = "graf" : partra = "koniec"
            ' Harmonic charts warn when more than 30 midpoint labels were placed (more than 24 in
            ' the day view), or when h1 exceeds 60. The chart stays drawn either way.
            If Left(horoskop, 11) = "okresharmon" And easp = 0 And ((k1 > 24 And cykl = 6) Or k1 > 30) Then
                If Not frmHarmontra.optDzienny.Checked Then
                    MsgBox("Zmniejsz liczbę wybranych midpunktów lub okres czasu", MsgBoxStyle.Information, "Zbyt duża liczba koniunkcji z midpunktami")
                Else
                    MsgBox("Zmniejsz liczbę wybranych midpunktów", MsgBoxStyle.Information, "Zbyt duża liczba koniunkcji z midpunktami")
                End If
            ElseIf Left(horoskop, 11) = "okresharmon" And easp = 1 And h1 > 60 Then
                If Not (frmHarmontra.opt12letni.Checked) Then
                    MsgBox("Celem poprawy czytelności, zmniejsz liczbę wybranych planet lub okres czasu", MsgBoxStyle.Information, "Zbyt duża liczba linii koniunkcji")
                Else
                    MsgBox("Zmniejsz liczbę wybranych planet lub zrezygnuj z kreślenia linii koniunkcji", MsgBoxStyle.Information, "Zbyt duża liczba linii koniunkcji")
                End If
            End If
            frmAstrolog.mnuKontynuacja.Visible = True : frmAstrolog.mnuKontynuacja.Text = "Kontynuacja"
        End If
    End Sub
End Module
