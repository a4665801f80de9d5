' Draws biorhythm sheets onto a Graphics surface, either for one person or for a pair of partners,
' and either for one month (bior 1 and 3) or for a whole year (bior 2 and 4). biorytmy first turns
' the birth data into a Julian moment (jbior, or j1bior and j2bior for partners). It then takes
' the Julian date of the 1st of the shown month and reduces the elapsed days modulo 23, 28 and 33,
' and modulo the optional user cycle cykl, into the phase fields. Those phases are stepped one day
' at a time, or 0.05 day per plotted unit, and wrapped back into range after each step. They feed
' the curves, the per-day symbol rows and the partner affinity figures. Output goes through the
' hlocate/hprint/hline/kredka helpers and shared state such as wd, wiersz and kolumna, and any
' landscape TranslateTransform is recorded in bmtx/bmty/trans and reverted at the end.
Option Explicit On

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmBiorytmy
    Inherits Form
    ''' <summary>
    ''' Phases, in days, of one person's 23-, 28- and 33-day cycles and of the user cycle of length
    ''' cykl; after every wrap below each lies in [0, period).
    ''' </summary>
    Private fiz, psy, intl, wla As Single
    ''' <summary>
    ''' The same phases for partner 1 (fz1, ps1, in1) and partner 2 (fz2, ps2, in2); fz3, ps3 and
    ''' in3 end up holding the rounded affinity percentages.
    ''' </summary>
    Private fz1, ps1, in1, fz2, ps2, in2, fz3, ps3, in3 As Single
    ''' <summary>
    ''' Plot state: the o-prefixed values are the running phases and current point of the first or
    ''' only person, and the p-prefixed ones those of the second partner.
    ''' </summary>
    Private ox, oy, ofz, ops, oin, owl, pfz, pps, pin, pwl, px, py As Single
    ''' <summary>
    ''' Previous y per cycle, indices 1 to 3, so that each 0.05-day step can be joined to the last
    ''' point by a short line.
    ''' </summary>
    Private oyold(3), pyold(3) As Single
    ''' <summary>
    ''' Code read after wyze() to pick the physical-cycle symbol; np and ni play the same part for
    ''' the psychical and intellectual cycles.
    ''' </summary>
    Private nf As Short
    ''' <summary>
    ''' Per-day symbols printed in the tables; the partner month table assigns fzbior, psbior and
    ''' inbior from the nf/np/ni codes, while the single-person tables print them, and wlbior, after
    ''' znak().
    ''' </summary>
    Private fzbior, psbior, inbior, wlbior, fz1bior, ps1bior, in1bior, fz2bior, ps2bior, in2bior As String
    ''' <summary>
    ''' Header texts: a name line and a date line for the single person and for each partner.
    ''' </summary>
    Friend osobabior, osoba1bior, osoba2bior, databior, data1bior, data2bior As String

    ''' <summary>
    ''' Renders one complete sheet for the mode in bior: 1 is one person's month chart, 2 one
    ''' person's year (chart or table per optWykres/optTabela), 3 a partner month chart, 4 a partner
    ''' year sheet. Many positions rely on VB's True = -1 in arithmetic: a term k*(cond) subtracts k
    ''' when cond holds and adds nothing otherwise.
    ''' </summary>
    Public Sub biorytmy(ByVal graph As Graphics)
        Dim przes As Integer

        lw = Nothing

        If bior = 1 Or bior = 3 Then
            '*** wyznaczenie współrzędnej x pionowej linii aktualnej doby
            zegczas()
            ' Uses 20 units per day: day d starts at 20*(d - 1), and the hour, shifted by the zone
            ' in sc and with minutes as a fraction, adds its share of 20. Example: d = 15, g = 14,
            ' f = 30, sc = "1" gives 280 + 20*13.5/24 = 291.25. It has to run before the block
            ' below overwrites d, g, f and sc with the birth data.
            zet = 20 * (d - 1) + 20 * (g - Val(sc) + f / 60) / 24
        End If

        If bior < 3 Then
            ' Two forms of the name: as typed for the header, and trimmed surname-first in
            ' nazwimiebior.
            osobabior = Me.txtImie.Text & " " & Me.txtNazwisko.Text
            nazwimiebior = Trim(Me.txtNazwisko.Text) & " " & Trim(Me.txtImie.Text)
            y = Me.Data.Value.Year
            m = Me.Data.Value.Month
            d = Me.Data.Value.Day
            g = Me.Czas.Value.Hour  ' Hour
            f = Me.Czas.Value.Minute  ' Minute

            ' Seconds count only when liczSekundy is set; otherwise the birth moment is taken at
            ' whole minutes.
            If liczSekundy = True Then
                skd = Me.Czas.Value.Second  ' Second
            Else
                skd = 0
            End If

            sc = Me.txtStrefa.Text
            datajul()
            ' For zone "m" the Julian day gets no hour offset after rownanieCzasu(2). For a
            ' numeric zone, local clock time minus the zone is added as a day fraction, e.g. 12:00
            ' in zone 2 adds (12 - 2)/24 = 0.4167 day.
            If sc = "m" Then
                rownanieCzasu(2)   ' *** rów.czasu ***  wyrażone w dniach
                jbior = jd
            Else
                jbior = jd + (g - Val(sc) + f / 60) / 24
            End If
            ' The formatted birth date is kept for the header.
            datybiez()
            databior = databiez
        End If

        ' Julian date of the 1st of the displayed month; all phases below are measured from this
        ' day.
        y = ybior
        m = mbior
        d = 1
        datajul()

        If bior < 3 Then
            ' Length of the user cycle; 0 switches that cycle off everywhere below. CByte raises
            ' an overflow for values outside 0 to 255.
            cykl = CByte(Me.txtDni.Value)
            x1 = jd - jbior
            x1 = x1 - 0.5
            ' x - n*Int(x/n) is a floor modulo, so the result lies in [0, n) even for a month
            ' before the birth date. Example: x1 = 100.25 gives 100.25 - 92 = 8.25, and x1 = -5
            ' gives -5 + 23 = 18.
            fiz = CSng(x1 - 23 * Int(x1 / 23))
            psy = CSng(x1 - 28 * Int(x1 / 28))
            intl = CSng(x1 - 33 * Int(x1 / 33))
            ' Guarded so that a zero cykl is never divided by.
            If cykl > 0 Then wla = CSng(x1 - cykl * Int(x1 / cykl))
        Else
            ' Partner modes have no user cycle; x1 and x2 are the days from each partner's moment
            ' to the month start.
            cykl = 0
            x1 = jd - j1bior
            x2 = jd - j2bior
            x1 = x1 - 0.5
            x2 = x2 - 0.5
            fz1 = CSng(x1 - 23 * Int(x1 / 23))
            ps1 = CSng(x1 - 28 * Int(x1 / 28))
            in1 = CSng(x1 - 33 * Int(x1 / 33))
            fz2 = CSng(x2 - 23 * Int(x2 / 23))
            ps2 = CSng(x2 - 28 * Int(x2 / 28))
            in2 = CSng(x2 - 33 * Int(x2 / 33))
        End If

        AktForm = 1
        hName("Arial")
        ' 13 - 2*(bior = 2) gives 15 for a single person's year sheet and 13 otherwise.
        hSize(13 - 2 * (bior = 2))
        y = ybior
        d = 1

        If bior = 1 Or bior = 3 Then
            ' = binds tighter than And, so this reads orient And (drukuj = False), i.e. landscape
            ' on screen only. The page is shifted 63 units right and the shift is noted in
            ' bmtx/trans; the end of the method translates back by -przes.
            If orient And drukuj = False Then
                przes = 63
                graph.TranslateTransform(przes, 0)

                bmtx = przes + 5
                trans = True
            End If
            m = mbior

            verdat()
            ' miesiac holds the month names in fixed 11-character slots, so month m starts at 11*m
            ' - 10; the title is centred by taking half of the trimmed name length from column 34.
            hlocate(1, 34 - Len(Trim(Mid(miesiac, 11 * mbior - 10, 11))) / 2)


            ' miesiaclen holds each name's length as two digits at 2*m - 1, so the name is cut to
            ' its real length before the year is appended.
            hprint("Biorytmy  " & Mid(miesiac, 11 * mbior - 10, CByte(Mid(miesiaclen, 2 * mbior - 1, 2))) & Str(ybior), graph)
            If bior = 1 Then
                ' Each boolean term is -1 when true. Years before 1884 move 4.5 columns left to
                ' fit the longer label printed below, February and May move 2 left, June and
                ' October 1 right, and July 1 left.
                hlocate(4, 41 - Len(Trim(Mid(miesiac, 11 * mbior - 10, 11))) / 2 + 4.5 * (ybior < 1884) + 2 * (mbior = 2 Or mbior = 5) - (mbior = 6 Or mbior = 10) + (mbior = 7))
            Else
                ' The partner chart continues from the row and column left by the title print,
                ' half a column back.
                hlocate(wiersz, kolumna - 0.5)
            End If

            ' From 1884 on the label reads GMT; earlier years get the mean Greenwich time label.
            If ybior >= 1884 Then
                hprint("czas GMT", graph)
            Else
                hprint("czas m.Greenwich", graph)
            End If
        Else
            If bior = 2 Then
                ' Landscape on screen adds 44 columns, so 36 becomes 80.
                hlocate(1, 36 - 44 * (orient And drukuj = False))
                hprint("Biorytmy" & Str(ybior), graph)
            Else
                hlocate(1, 31 - 44 * (orient And drukuj = False))
                hprint("Biorytmy partnerskie" & Str(ybior), graph)
            End If
        End If

        hSize(9)
        kredka(16)
        If (gFlag < 2) Or (AktForm = 1) Then
            If bior < 3 Then
                hlocate(1, 1)
                hprint(osobabior, graph)
                hprint("", graph)
                hprint(databior, graph)
                hprint("", graph)
                strefka(24, graph)
            Else
                ' Partner month charts start these names at column 6, partner year sheets at
                ' column 1.
                hlocate(1, 1 - 5 * (bior = 3))
                If bior = 3 Then
                    ' Trim(...) <> Nothing holds for any non-blank text, because VB compares a
                    ' Nothing string as empty; a partner without a name is shown by date.
                    If Trim(osoba1bior) <> Nothing Then
                        hprint(osoba1bior, graph)
                    Else
                        hprint(data1bior, graph)
                    End If
                    hprint("", graph)
                    hlocate(wiersz, 6)
                    If Trim(osoba2bior) <> Nothing Then
                        hprint(osoba2bior, graph)
                    Else
                        hprint(data2bior, graph)
                    End If
                Else
                    hprint(osoba1bior, graph)
                    hprint("", graph)
                    hlocate(wiersz, 1)
                    hprint(data1bior, graph)
                    hprint("", graph)
                    ' sc is switched to each partner's zone right before the matching strefka
                    ' call.
                    sc = s1bior
                    strefka(24, graph)
                    ' lp ends as the larger of 19 and the lengths of partner 2's name and date,
                    ' right-aligning the block against column 90 (178 in landscape on screen).
                    ' Example: a 24-character name gives lp = 24 and column 66.
                    lp = 15
                    If Len(osoba2bior) > lp Then lp = Len(osoba2bior)
                    If Len(data2bior) > lp Then lp = Len(data2bior)
                    If lp < 19 Then lp = 19
                    hlocate(1, 90 - 88 * (orient And drukuj = False) - lp)
                    hprint(osoba2bior, graph)
                    hprint("", graph)
                    hlocate(wiersz, 90 - 88 * (orient And drukuj = False) - lp)
                    hprint(data2bior, graph)
                    hprint("", graph)
                    hlocate(wiersz, 90 - 88 * (orient And drukuj = False) - lp)
                    sc = s2bior
                    strefka(24, graph)
                End If
            End If
        End If

        If bior = 1 Then
            ' Start phases are set just before wykresbior(graph) is called with ox at -10.
            ofz = fiz
            ops = psy
            oin = intl
            If cykl > 0 Then owl = wla

            '*** rysowanie osi odcietych i podzialki
            hline(1, 180, 1 + 20 * wd, 180, graph)
            For l As Byte = 1 To wd
                ' Day l gets a tick at x = 20*l - 10 running from 178 to 182. Every 5th day
                ' reaches 2 further each side and every 10th 2 more, so day 10 spans 174 to 186.
                hline(20 * l - 10, 178 + 2 * (Int(l / 5) = l / 5) + 2 * (Int(l / 10) = l / 10), 20 * l - 10, 182 - 2 * (Int(l / 5) = l / 5) - 2 * (Int(l / 10) = l / 10), graph)
            Next
            ' 6 + (mbior = 2) prints 5, 10 ... 30, but stops at 25 in February.
            For k As Integer = 1 To 6 + (mbior = 2)
                hlocate(35, 14 * k - 0.25 * (6 - k))
                hprint(Str(5 * k), graph)
            Next

            '********************************************************
            ox = -10
            wykresbior(graph)
        ElseIf bior = 3 Then
            ' Both partners' phases are moved forward half a day before plotting.
            ofz = fz1 + 0.5
            ops = ps1 + 0.5
            oin = in1 + 0.5
            pfz = fz2 + 0.5
            pps = ps2 + 0.5
            pin = in2 + 0.5

            '*** rysowanie osi odcietych i podzialki
            kredka(16)
            ' Legend: the solid sample and the hlinprzer sample pair with the solid first-partner
            ' curves and the broken second-partner curves drawn below.
            hline(0, 8, 30, 8, graph)
            hlinprzer(0, 22, 30, 22, graph)

            For indeks As Byte = 0 To 2
                ' Three axes at y = 80, 180 and 280, one per cycle; the ticks and labels below use
                ' the same 100-unit spacing.
                hline(1, 80 + indeks * 100, 20 * wd, 80 + indeks * 100, graph)
            Next
            hlocate(12, 80)
            hprint("cykl fizyczny", graph)
            hlocate(30, 80)
            hprint("cykl psych.", graph)
            hlocate(48, 80)
            hprint("cykl intelekt.", graph)
            For indeks As Byte = 1 To wd
                For indeks2 As Byte = 0 To 2
                    ' The same 2/4/6-unit tick rule as the single chart, repeated on each of the
                    ' three axes.
                    hline(20 * indeks - 10, 78 + 100 * indeks2 + 2 * (Int(indeks / 5) = indeks / 5) + 2 * (Int(indeks / 10) = indeks / 10), 20 * indeks - 10, 82 + 100 * indeks2 - 2 * (Int(indeks / 5) = indeks / 5) - 2 * (Int(indeks / 10) = indeks / 10), graph)
                Next
            Next
            For indeks As Byte = 0 To 2
                For indeks2 As Integer = 1 To 6 + (mbior = 2)
                    hlocate(17 + 18 * indeks, 14 * indeks2 - 0.25 * (6 - indeks2))
                    hprint(Str(5 * indeks2), graph)
                Next
            Next
            ox = 10

            ' *** poczatkowe wartosci wysokosci dla ostatniego punktu ***
            For indeks As Byte = 1 To 3
                kredka(CByte(10 + indeks + 2 * (indeks = 2) + (indeks = 3)))
                ' Only the term whose test is true survives, with factor -1, so the argument is
                ' -pi2 times that cycle's phase over its period; for indeks = 2 only ops/28
                ' remains. Amplitude is 1.75*28 = 49 units. Because y grows downward, positive
                ' sine values land above the axis.
                oy = CSng(1.75 * 28 * Math.Sin(pi2 * (ofz / 23 * (indeks = 1) + ops / 28 * (indeks = 2) + oin / 33 * (indeks = 3))))
                oyold(indeks) = oy
            Next

            px = 10
            For indeks As Byte = 1 To 3
                kredka(CByte(10 + indeks + 2 * (indeks = 2) + (indeks = 3)))
                py = CSng(1.75 * 28 * Math.Sin(pi2 * (pfz / 23 * (indeks = 1) + pps / 28 * (indeks = 2) + pin / 33 * (indeks = 3))))
                pyold(indeks) = py
            Next

            ' One plot unit is 0.05 day, i.e. 20 units per day, matching the ticks; each phase is
            ' advanced and wrapped at every step.
            For ox As Single = 1 To 20 * wd
                ofz = ofz + 0.05
                ops = ops + 0.05
                oin = oin + 0.05
                ofz = ofz - 23 * Int(ofz / 23)
                ops = ops - 28 * Int(ops / 28)
                oin = oin - 33 * Int(oin / 33)
                pfz = pfz + 0.05
                pps = pps + 0.05
                pin = pin + 0.05
                pfz = pfz - 23 * Int(pfz / 23)
                pps = pps - 28 * Int(pps / 28)
                pin = pin - 33 * Int(pin / 33)
                For indeks As Byte = 1 To 3
                    kredka(CByte(10 + indeks + 2 * (indeks = 2) + (indeks = 3)))
                    oy = CSng(1.75 * 28 * Math.Sin(pi2 * (ofz / 23 * (indeks = 1) + ops / 28 * (indeks = 2) + oin / 33 * (indeks = 3))))
                    py = CSng(1.75 * 28 * Math.Sin(pi2 * (pfz / 23 * (indeks = 1) + pps / 28 * (indeks = 2) + pin / 33 * (indeks = 3))))
                    ' Joins the last point to the current one on the cycle's own axis, 80 +
                    ' 100*(indeks - 1).
                    hline(ox - 1, 80 + 100 * (indeks - 1) + oyold(indeks), ox, 80 + 100 * (indeks - 1) + oy, graph)
                    oyold(indeks) = oy
                    ' Second-partner segments are drawn only where the last digit of Str(ox) is 0
                    ' to 4. So x 10 to 14 is drawn and 15 to 19 is skipped, which gives the broken
                    ' line.
                    If Val(Microsoft.VisualBasic.Right(Str(ox), 1)) < 5 Then hline(ox - 1, 80 + 100 * (indeks - 1) + pyold(indeks), ox, 80 + 100 * (indeks - 1) + py, graph)
                    pyold(indeks) = py
                Next
            Next
            kredka(13)
            ' Today's line at zet, from y 30 to 330, appears only when the shown month is the
            ' current month.
            If mbior = Now.Month And ybior = Now.Year Then
                hline(zet, 30, zet, 330, graph)
            End If
            ' ************************************
        End If

        If bior = 1 Or bior = 3 Then
            gFlag = 0
            kredka(16)
            If bior = 1 Then
                ' Table grid: five rules 24 units apart, starting at 312 for bior 1 and at 336 for
                ' the partner table.
                For indeks As Short = 0 To 4
                    hline(1, 312 + 24 * indeks, 1 + 20 * (wd + 1), 312 + 24 * indeks, graph)
                Next
            Else
                For indeks As Short = 0 To 4
                    hline(1, 336 + 24 * indeks, 1 + 20 * (wd + 1), 336 + 24 * indeks, graph)
                Next
            End If
            ' A sixth rule closes the extra user-cycle row.
            If bior = 1 And cykl > 0 Then hline(1, 432, 1 + 20 * (wd + 1), 432, graph)

            For indeks As Byte = 0 To wd + 1
                ' Column rules sit every 20 units. The bottom is 432 + 24*(bior = 1) - 24*(cykl >
                ' 0): 408 for bior 1 without a user cycle, 432 with one, and 432 for partners.
                hline(1 + 20 * indeks, 336 + 24 * (bior = 1), 1 + 20 * indeks, 432 + 24 * (bior = 1) - 24 * (cykl > 0), graph)
            Next
            If bior = 1 Then
                ' Phases are taken again from x1 and x2, so the table starts from the month-start
                ' values.
                fiz = CSng(x1 - 23 * Int(x1 / 23))
                psy = CSng(x1 - 28 * Int(x1 / 28))
                intl = CSng(x1 - 33 * Int(x1 / 33))
                If cykl > 0 Then wla = CSng(x1 - cykl * Int(x1 / cykl))
            Else
                fz1 = CSng(x1 - 23 * Int(x1 / 23))
                ps1 = CSng(x1 - 28 * Int(x1 / 28))
                in1 = CSng(x1 - 33 * Int(x1 / 33))
                fz2 = CSng(x2 - 23 * Int(x2 / 23))
                ps2 = CSng(x2 - 28 * Int(x2 / 28))
                in2 = CSng(x2 - 33 * Int(x2 / 33))
            End If
            ' Pass 0 prints nothing but still steps the phases, so day k's symbols come from the
            ' start phase plus k days.
            For indeks As Byte = 0 To wd
                kredka(16)
                ' Columns step 2.82 per day. Days 10 to 25 are pulled left by 0.8*(26 - k)/15, and
                ' days below 10 by another 0.4; e.g. k = 10 gives 28.2 - 0.853 - 0.4 = 26.95. The
                ' row moves up 4.5 for bior 1.
                hlocate(63.2 + 4.5 * (bior = 1), 2.82 * indeks + 0.8 * (26 - indeks) / 15 * ((indeks > 9) And (indeks < 26)) - 0.4 + 0.4 * (indeks < 10))
                If indeks > 0 Then hprint(Trim(indeks.ToString()), graph)
                If bior = 1 Then
                    ' Wrapped before znak() so it sees in-range phases.
                    fiz = fiz - 23 * Int(fiz / 23)
                    psy = psy - 28 * Int(psy / 28)
                    intl = intl - 33 * Int(intl / 33)
                    If cykl > 0 Then wla = wla - cykl * Int(wla / cykl)
                    znak()
                    fiz = fiz + 1
                    psy = psy + 1
                    intl = intl + 1
                    ' wla is stepped even with cykl = 0; it is not printed then.
                    wla = wla + 1
                Else
                    ' Codes ±1, ±2 and ±3 map to + / Chr(150), 0 / X and ^ / ~. Per the partner
                    ' legend printed later, +, -, 0 and X mark shared highs, lows, zero days and
                    ' critical days.
                    wyze()
                    fzbior = " "
                    psbior = " "
                    inbior = " "
                    If nf = 1 Then
                        fzbior = "+"
                    ElseIf nf = -1 Then
                        fzbior = Chr(150)
                    ElseIf nf = 2 Then
                        fzbior = "0"
                    ElseIf nf = -2 Then
                        fzbior = "X"
                    ElseIf nf = 3 Then
                        fzbior = "^"
                    ElseIf nf = -3 Then
                        fzbior = "~"
                    End If
                    If np = 1 Then
                        psbior = "+"
                    ElseIf np = -1 Then
                        psbior = Chr(150)
                    ElseIf np = 2 Then
                        psbior = "0"
                    ElseIf np = -2 Then
                        psbior = "X"
                    ElseIf np = 3 Then
                        psbior = "^"
                    ElseIf np = -3 Then
                        psbior = "~"
                    End If
                    If ni = 1 Then
                        inbior = "+"
                    ElseIf ni = -1 Then
                        inbior = Chr(150)
                    ElseIf ni = 2 Then
                        inbior = "0"
                    ElseIf ni = -2 Then
                        inbior = "X"
                    ElseIf ni = 3 Then
                        inbior = "^"
                    ElseIf ni = -3 Then
                        inbior = "~"
                    End If
                    ' Both partners step one day and wrap after this day's symbols are taken.
                    fz1 = fz1 + 1
                    ps1 = ps1 + 1
                    in1 = in1 + 1
                    fz1 = fz1 - 23 * Int(fz1 / 23)
                    ps1 = ps1 - 28 * Int(ps1 / 28)
                    in1 = in1 - 33 * Int(in1 / 33)
                    fz2 = fz2 + 1
                    ps2 = ps2 + 1
                    in2 = in2 + 1
                    fz2 = fz2 - 23 * Int(fz2 / 23)
                    ps2 = ps2 - 28 * Int(ps2 / 28)
                    in2 = in2 - 33 * Int(in2 / 33)
                End If
                If indeks > 0 Then

                    kredka(11)
                    hlocate(67.5 + 4.5 * (bior = 1), 2.82 * indeks + 0.8 * (26 - indeks) / 15 * ((indeks > 9) And (indeks < 26)) + (indeks < 10) + 0.2)
                    hprint(fzbior, graph)
                    kredka(10)
                    hlocate(71.9 + 4.5 * (bior = 1), 2.82 * indeks + 0.8 * (26 - indeks) / 15 * ((indeks > 9) And (indeks < 26)) + (indeks < 10) + 0.2)
                    hprint(psbior, graph)
                    kredka(12)
                    hlocate(76.4 + 4.5 * (bior = 1), 2.82 * indeks + 0.8 * (26 - indeks) / 15 * ((indeks > 9) And (indeks < 26)) + (indeks < 10) + 0.2)
                    hprint(inbior, graph)
                    If bior = 1 And cykl > 0 Then
                        kredka(14)
                        hlocate(80.8 + 4.5 * (bior = 1), 2.82 * indeks + 0.8 * (26 - indeks) / 15 * ((indeks > 9) And (indeks < 26)) + (indeks < 10) + 0.2)

                        hprint(wlbior, graph)
                    End If
                    kredka(16)
                End If
            Next
            kredka(11)
            ' Row letters go in the column after the last day.
            hlocate(67.5 + 4.5 * (bior = 1), 2.82 * (wd + 1) + 0.2)
            hprint("F", graph)
            kredka(10)
            hlocate(71.9 + 4.5 * (bior = 1), 2.82 * (wd + 1) + 0.2)
            hprint("P", graph)
            kredka(12)
            hlocate(76.4 + 4.5 * (bior = 1), 2.82 * (wd + 1) + 0.2)
            hprint("I", graph)
            If bior = 1 And cykl > 0 Then
                kredka(14)
                hlocate(80.8 + 4.5 * (bior = 1), 2.82 * (wd + 1) + 0.2)
                ' The user-cycle row is labelled with the capitalised first letter of its name.
                hprint(UCase(Microsoft.VisualBasic.Left(Me.txtWłasny.Text, 1)), graph)
            End If
            If bior = 1 Then
                opisbior(graph)
            End If
            kredka(16)
            If bior = 3 Then
                ' Affinity from the days between the two moments: each phase d is scored 100*|d -
                ' p/2|/(p/2), giving 100 % in step and 0 % at half a period, then rounded by Int(x
                ' + 0.5). Example: x3 = 1000 gives physical 11, so 4.35 becomes 4 %, and psychical
                ' 20, so 42.9 becomes 43 %.
                x3 = Math.Abs(j1bior - j2bior)
                fz3 = CSng(x3 - 23 * Int(x3 / 23))
                ps3 = CSng(x3 - 28 * Int(x3 / 28))
                in3 = CSng(x3 - 33 * Int(x3 / 33))
                fz3 = CSng(100 * Math.Abs(fz3 - 11.5) / 11.5)
                ps3 = CSng(100 * Math.Abs(ps3 - 14) / 14)
                in3 = CSng(100 * Math.Abs(in3 - 16.5) / 16.5)
                fz3 = CSng(Int(fz3 + 0.5))
                ps3 = CSng(Int(ps3 + 0.5))
                in3 = CSng(Int(in3 + 0.5))
                hlocate(80, 1)
                hprint("biopowinowactwo fizyczne -" & Str(fz3) & " %", graph)
                hlocate(80, 29)
                hprint("biopowinowactwo psychiczne -" & Str(ps3) & " %", graph)
                hlocate(80, 60)
                hprint("biopowinowactwo intelektualne -" & Str(in3) & " %", graph)
            End If
            ' Footer: stopka in the Astrolog1 font with tabele = 1, then the copy text in small
            ' Arial, then the Astrolog1 font again.
            hName("Astrolog1")
            hSize(7.5)
            tabele = 1
            stopka(graph)
            hName("Arial")
            hSize(6.5)
            hlocate(83.5, 1)
            hprint(copy, graph)
            hName("Astrolog1")
            hSize(7.5)

            hline(1, 452, 624, 452, graph)
        Else

            '************************************************************
            '*                 TABELE I WYKRESY  (bior = 2 lub 4)       *
            '************************************************************
            hlocate(11, 1)

            ' Twelve month blocks. In chart mode odd months go in the left column and even months
            ' 310 units right, with rows 140 apart, and months 7 to 12 restart 460 units higher.
            ' E.g. m = 10 draws its axis from x 310 at y 120 + 560 - 460 = 220.
            For nrMies As Short = 1 To 12
                m = nrMies
                ' Landscape on screen: in year chart mode the transform moves across the page at
                ' months 1, 3, 5, 7, 9 and 11, keeping the current offset in bmtx/bmty; otherwise
                ' months 7 to 12 move once to a right-hand panel.
                If orient And drukuj = False Then

                    If bior = 2 And Not optTabela.Checked Then
                        If m = 1 Then
                            graph.TranslateTransform(5 * skalaX, 0)
                            bmtx = CInt(5 * skalaX)
                            bmty = 0
                            trans = True
                        ElseIf m = 3 Then
                            graph.TranslateTransform((600 + 10 * (wd = 28)) * skalaX, -140 * skalaY)
                            bmtx = CInt((605 + 10 * (wd = 28)) * skalaX)
                            bmty = CInt(-140 * skalaY)
                        ElseIf m = 5 Then
                            graph.TranslateTransform(-610 * skalaX, 0)
                            bmtx = CInt(5 * skalaX)
                            bmty = CInt(-140 * skalaY)
                        ElseIf m = 7 Then
                            graph.TranslateTransform(610 * skalaX, -143 * skalaY)
                            bmtx = CInt(615 * skalaX)
                            bmty = CInt(-283 * skalaY)
                        ElseIf m = 9 Then
                            graph.TranslateTransform(-610 * skalaX, 0)
                            bmtx = CInt(5 * skalaX)
                            bmty = CInt(-283 * skalaY)
                        ElseIf m = 11 Then
                            graph.TranslateTransform(610 * skalaX, -140 * skalaY)
                            bmtx = CInt(615 * skalaX)
                            bmty = CInt(-423 * skalaY)
                            trans = True
                        End If
                    ElseIf m = 7 Then
                        graph.TranslateTransform(620 * skalaX, -426 * skalaY)
                        bmtx = CInt(620 * skalaX)
                        bmty = CInt(-426 * skalaY)
                        trans = True
                    End If

                End If
                verdat()
                kredka(16)
                If optWykres.Checked Then


                    hName("Arial")
                    hSize(9)
                    ' From month 7 on AktForm is 2; it is set back to 1 after the loop.
                    If m = 7 Then AktForm = 2
                    ' Title row is 9 + 26 per month pair, 85 less from month 7 on; even months
                    ' move 45 columns right, and the name is centred in 45 columns.
                    hlocate(9 + 26 * Int((m - 1) / 2) + 85 * (m > 6), -45 * (m / 2 = Int(m / 2)) + CInt((45 - Len(Trim(Mid(miesiac, 11 * m - 10, 11)))) / 2))
                    hlocate(wiersz, kolumna)
                    hprint(Mid(miesiac, 11 * m - 10, 11), graph)
                    ' Year axis: 10 units per day, with months 10 and 12 starting 10 units further
                    ' left.
                    hline(10 - 310 * (m / 2 = Int(m / 2)) + 10 * ((m = 10) Or (m = 12)), 120 + 140 * Int((m - 1) / 2) + 460 * (m > 6), 10 + 10 * wd - 310 * (m / 2 = Int(m / 2)) + 10 * ((m = 10) Or (m = 12)), 120 + 140 * Int((m - 1) / 2) + 460 * (m > 6), graph)
                    ' ow is the x of day 1 and ok the axis y; day i's tick sits at ow + 10*(i -
                    ' 1).
                    ow = 15 - 310 * (m / 2 = Int(m / 2))
                    ok = 120 + 140 * Int((m - 1) / 2) + 460 * (m > 6)
                    For i As Byte = 1 To wd
                        hline(ow + 10 * (i - 1) + 10 * ((m = 10) Or (m = 12)), ok - 2, ow + 10 * (i - 1) + 10 * ((m = 10) Or (m = 12)), ok + 2, graph)
                    Next
                    ' Longer ticks at days 5, 10 ... (ow + 40 is day 5); months over 29 days get a
                    ' sixth one and a third 10-day mark.
                    For i As Integer = 1 To 5 - (wd > 29)
                        hline(ow - 10 + 50 * i + 10 * ((m = 10) Or (m = 12)), ok - 4, ow - 10 + 50 * i + 10 * ((m = 10) Or (m = 12)), ok + 4, graph)
                    Next
                    For i As Integer = 1 To 2 - (wd > 29)
                        hline(ow - 10 + 100 * i + 10 * ((m = 10) Or (m = 12)), ok - 6, ow - 10 + 100 * i + 10 * ((m = 10) Or (m = 12)), ok + 6, graph)
                    Next
                    hSize(7)
                    If m / 2 <> Int(m / 2) Then
                        hlocate(24 + 25.45 * Int(m / 2) + 83.5 * (m > 6), 2.4)
                        hprint(" 1", graph)
                        For i As Integer = 1 To 6
                            hlocate(24 + 25.45 * Int(m / 2) + 83.5 * (m > 6), 8.1 + 7 * (i - 1))
                            hprint(Str(5 * i), graph)
                        Next i
                    Else
                        hlocate(24 + 25.45 * Int((m - 1) / 2) + 83.5 * (m > 6), 46.9 + 1.4 * ((m = 10) Or (m = 12)))
                        hprint(" 1", graph)
                        ' February's labels stop at 25.
                        For i As Integer = 1 To 6 + (m = 2)
                            hlocate(24 + 25.45 * Int((m - 1) / 2) + 83.5 * (m > 6), 52.5 + 7 * (i - 1) + 1.4 * ((m = 10) Or (m = 12)))
                            hprint(Str(5 * i), graph)
                        Next i
                    End If
                    hSize(9)

                    ' The curve starts at the same x as this month's axis.
                    ox = 10 - 310 * (m / 2 = Int(m / 2)) + 10 * ((m = 10) Or (m = 12))
                    wykresbior(graph)

                    ' After each month the phases move back half a day and are wrapped again
                    ' before the next block.
                    fiz = fiz - 0.5
                    fiz = fiz - 23 * Int(fiz / 23)
                    psy = psy - 0.5
                    psy = psy - 28 * Int(psy / 28)
                    intl = intl - 0.5
                    intl = intl - 33 * Int(intl / 33)
                    If cykl > 0 Then
                        wla = wla - 0.5
                        wla = wla - cykl * Int(wla / cykl)
                    End If
                Else
                    hName("Arial")
                    hSize(8)
                    ' Table mode: each month gets two rules at y = 56 + 71.1*(m - 1), e.g. 198.2
                    ' for March.
                    hline(35, 56 + 71.1 * (m - 1), 275, 56 + 71.1 * (m - 1), graph)
                    hline(358, 56 + 71.1 * (m - 1), 598, 56 + 71.1 * (m - 1), graph)

                    ' The month name is centred around column 47 using its length from miesiaclen,
                    ' with small shifts for October and May.
                    hlocate(wiersz - 0.96, 47 - 1 * (m = 10) + 0.5 * (m = 5) - Val(Mid(miesiaclen, 2 * m - 1, 2)) / 2)


                    hprint(Trim(Mid(miesiac, 11 * m - 10, 11)), graph)
                    hlocate(wiersz - 0.3, 1)
                    hSize(7)
                    hprint("", graph)
                    fnhpos = fnhpos
                    fnhcsrlin = fnhcsrlin
                    ' Without a user cycle, decade markers 1, 2 and 3 go on a line above the day
                    ' digits; 3 is dropped for February.
                    If cykl = 0 Then
                        hlocate(wiersz, 43)
                        hprint("1", graph)
                        hlocate(wiersz, 63)
                        hprint("2", graph)
                        If m <> 2 Then
                            hlocate(wiersz, 83)
                            hprint("3", graph)
                        End If
                        hprint("", graph)
                    End If
                    hlocate(wiersz, 6)
                    hprint("dzień", graph)
                    For i As Byte = 1 To wd
                        hlocate(wiersz, 23 + 2 * i)
                        ' Only the last digit of each day is printed (day 17 shows 7), keeping one
                        ' character per 2-column cell.
                        hprint(Microsoft.VisualBasic.Right(Str(i), 1), graph)
                    Next
                    ' With a user cycle the markers come after the day digits instead, and 3
                    ' appears only for months over 29 days.
                    If cykl > 0 Then
                        hlocate(wiersz, 42)
                        hprint("1", graph)
                        hlocate(wiersz, 62)
                        hprint("2", graph)
                        If wd > 29 Then
                            hlocate(wiersz, 82)
                            hprint("3", graph)
                        End If
                    End If
                    hprint("", graph)
                    barwa = Color.Blue
                    hlocate(wiersz, 6)
                    hprint("cykl fizyczny", graph)
                    For i As Byte = 1 To wd
                        hlocate(wiersz, 22 + 2 * i + 1)
                        If bior = 2 Then
                            ' For one person: step, wrap, znak(), print; for partners, both
                            ' partners step and wyze() supplies nf. Phases are not reset between
                            ' months, so each month's rows continue from where the previous month
                            ' ended.
                            fiz = fiz + 1
                            fiz = fiz - 23 * Int(fiz / 23)
                            znak()
                            hprint(fzbior, graph)
                        Else
                            fz1 = fz1 + 1
                            fz1 = fz1 - 23 * Int(fz1 / 23)
                            fz2 = fz2 + 1
                            fz2 = fz2 - 23 * Int(fz2 / 23)
                            wyze()
                            If nf = 1 Then
                                hprint("+", graph)
                            ElseIf nf = -1 Then
                                hprint(Chr(150), graph)
                            ElseIf nf = 2 Then
                                hprint("0", graph)
                            ElseIf nf = -2 Then
                                hprint("X", graph)
                            ElseIf nf = 3 Then
                                hprint("^", graph)
                            ElseIf nf = -3 Then
                                hprint("~", graph)
                            End If
                        End If
                    Next
                    hprint("", graph)
                    barwa = Color.Green
                    hlocate(wiersz, 6)
                    hprint("cykl psychiczny", graph)
                    For i As Byte = 1 To wd
                        hlocate(wiersz, 22 + 2 * i + 1)
                        If bior = 2 Then
                            psy = psy + 1
                            psy = psy - 28 * Int(psy / 28)
                            znak()
                            hprint(psbior, graph)
                        Else
                            ps1 = ps1 + 1
                            ps1 = ps1 - 28 * Int(ps1 / 28)
                            ps2 = ps2 + 1
                            ps2 = ps2 - 28 * Int(ps2 / 28)
                            wyze()
                            If np = 1 Then
                                hprint("+", graph)
                            ElseIf np = -1 Then
                                hprint(Chr(150), graph)
                            ElseIf np = 2 Then
                                hprint("0", graph)
                            ElseIf np = -2 Then
                                hprint("X", graph)
                            ElseIf np = 3 Then
                                hprint("^", graph)
                            ElseIf np = -3 Then
                                hprint("~", graph)
                            End If
                        End If
                    Next
                    hprint("", graph)
                    barwa = Color.Red
                    hlocate(wiersz, 6)
                    hprint("cykl intelektualny", graph)
                    For i As Byte = 1 To wd
                        hlocate(wiersz, 22 + 2 * i + 1)
                        If bior = 2 Then
                            intl = intl + 1
                            intl = intl - 33 * Int(intl / 33)
                            znak()
                            hprint(inbior, graph)
                        Else
                            in1 = in1 + 1
                            in1 = in1 - 33 * Int(in1 / 33)
                            in2 = in2 + 1
                            in2 = in2 - 33 * Int(in2 / 33)
                            wyze()
                            If ni = 1 Then
                                hprint("+", graph)
                            ElseIf ni = -1 Then
                                hprint(Chr(150), graph)
                            ElseIf ni = 2 Then
                                hprint("0", graph)
                            ElseIf ni = -2 Then
                                hprint("X", graph)
                            ElseIf ni = 3 Then
                                hprint("^", graph)
                            ElseIf ni = -3 Then
                                hprint("~", graph)
                            End If
                        End If
                    Next
                    hlocate(wiersz + 2.363633, 1)
                    If cykl > 0 Then
                        kredka(14)
                        hlocate(wiersz, 6)

                        ' Only bior 2 fills this row, since partner modes set cykl to 0.
                        hprint("cykl " & Me.txtWłasny.Text, graph)
                        For i As Byte = 1 To wd
                            hlocate(wiersz, 22 + 2 * i + 1)
                            If bior = 2 Then
                                wla = wla + 1
                                wla = wla - cykl * Int(wla / cykl)
                                znak()
                                hprint(wlbior, graph)
                            End If
                        Next
                        hlocate(wiersz + 2.363633, 1)
                    End If
                End If
            Next
            ' Table footer: the symbol legend for partner years, the copy text for a single
            ' person; chart mode gets opisbior instead.
            If Me.optWykres.Checked = False Then
                kredka(16)
                hSize(7)
                hlocate(167.5, 6)
                If bior = 4 Then
                    hprint("+ wspólne wyże biorytmiczne   - wspólne niże biorytmiczne   0 wspólne dni zerowe   X wspólne dni krytyczne", graph)
                Else
                    hSize(6.5)
                    hprint(copy, graph)
                End If
                hSize(8)
                hline(35, 909, 598, 909, graph)
            Else
                opisbior(graph)
            End If
            AktForm = 1
            hName("Astrolog1")
            hSize(7.5)
            ' In this branch stopka runs only for bior 2.
            If bior < 4 Then
                tabele = 1
                stopka(graph)
            End If
        End If
        '***************************************************************************
        odkryj = "DKW"
        gFlag = 0
        ' Reverts the landscape shift: -przes for the month sheets, the offset recorded at month
        ' 11 for the year chart, the month-7 offset otherwise. It then clears bmtx, bmty and
        ' trans.
        If orient And drukuj = False Then
            If bior = 1 Or bior = 3 Then
                graph.TranslateTransform(-przes, 0)
            ElseIf bior = 2 And Not optTabela.Checked Then
                graph.TranslateTransform(-615 * skalaX, 423 * skalaY)
            Else
                graph.TranslateTransform(-620 * skalaX, 426 * skalaY)
            End If
            bmtx = 0
            bmty = 0
            trans = False
        End If
    End Sub

End Class
