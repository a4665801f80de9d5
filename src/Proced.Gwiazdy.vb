' Formats angles for the star-coordinate pages and draws two of them: a header for the spherical
' coordinates of stars, and a table of 38 stars giving ecliptic longitude, declination, magnitude
' and aspects to each shown planet column. GwiazdyDekl and gwiazdyEklipt split the module-level
' value zet into whole units with carries and leave the parts in the shared variables x1, y1, z1
' and z0. GwiazdyDekl can also print the parts, and gwiazdyRekt prints its own format from local
' parts. gwiazdyTab sets zet star by star, calls gwiazdyEklipt(3) and GwiazdyDekl(0), and then
' prints the shared parts, so each call must come before the values it leaves are printed.
Option Strict Off
Option Explicit On
Partial Module Proced


    ''' <summary>
    ''' Splits |zet| into whole degrees x1, minutes y1 and, for any par other than 0, rounded
    ''' seconds z1, then prints them in the layout chosen by par. par 0 only computes, prints
    ''' nothing and leaves z1 as it was. Example with par 5 and zet 10.9999: the minutes are 59.994
    ''' and the seconds Int(59.64 + 0.5) = 60, which carries to 0 seconds and 60 minutes and then to
    ''' 11° 00' 00".
    ''' </summary>
    Public Sub GwiazdyDekl(par As Integer, graph As Graphics)
        x1 = Int(Math.Abs(zet))
        If par = 0 Then
            y1 = 60.0# * (Math.Abs(zet) - x1)
            ' With par 0 the minutes are rounded to the nearest whole, since no seconds follow.
            y1 = Int(y1 + 0.5)
        Else
            y1 = 60.0# * (Math.Abs(zet) - x1)
            z1 = Int(60.0# * (y1 - Int(y1)) + 0.5)
            y1 = Int(y1)
            ' Rounding can give 60 seconds, which is carried into the minutes; the next check may
            ' then carry again.
            If z1 = 60.0# Then
                z1 = 0.0#
                y1 = y1 + 1
            End If
        End If
        ' Both branches reach this check, so a 60 from rounding or from the seconds carry becomes
        ' one more degree.
        If y1 = 60.0# Then
            y1 = 0.0#
            x1 = x1 + 1
        End If
        If par = 5 Then
            ' Mid$(ng, 2 * n + 1, 2) takes the n-th two-character entry of ng, counting from 0.
            ' CByte requires 2 * n + 1 to lie in 0 to 255, so n can be at most 127.
            hprint(Mid$(ng, CByte(2 * x1 + 1), 2), graph)
            hSize(10.0!)
            ' The degree sign is printed larger and stepped back 0.7 columns from the current
            ' position, so that it sits against the number.
            hlocate(wiersz, kolumna - 0.7)
            hprint("°", graph)
            hSize(9.0!)
            hlocate(wiersz, kolumna - 0.5)
            hprint(Mid$(ng, CByte(2 * y1 + 1), 2) & "' " & Mid$(ng, CByte(2 * z1 + 1), 2) & """ ", graph)
        ElseIf par = 6 Then
            ' par 6 adds an explicit sign, and a value of zero gets neither sign.
            If zet < 0.0# Then
                hprint(" -", graph)
            ElseIf zet > 0.0# Then
                hprint("+", graph)
            End If
            hlocate(wiersz, kolumna - 0.5)
            hprint(Mid$(ng, CByte(2 * x1 + 1), 2), graph)
            hSize(10.0!)
            hlocate(wiersz, kolumna - 0.7)
            hprint("°", graph)
            hSize(9.0!)
            hlocate(wiersz, kolumna - 0.5)
            hprint(Mid$(ng, CByte(2 * y1 + 1), 2) & "' " & Mid$(ng, CByte(2 * z1 + 1), 2) & """", graph)
        ElseIf par = 7 Then
            If zet < 0.0# Then
                hprint("-", graph)
                hlocate(wiersz, kolumna - 0.5)
            Else
                hprint(" ", graph)
            End If
            ' par 7 shows only two units: minutes and seconds when there are no whole degrees,
            ' otherwise degrees and minutes. Str gives a non-negative number a leading space, and
            ' Right keeps the last two characters.
            If x1 = 0.0# Then
                hprint(Right(Str(y1), 2) & "'" & Mid$(ng, CByte(2 * z1 + 1), 2) & """", graph)
            Else
                hprint(Right(Str(x1), 2) & "°" & Mid$(ng, CByte(2 * y1 + 1), 2) & "'", graph)
            End If
        ElseIf par = 8 Then
            If zet < 0.0# Then
                hprint("-", graph)
                hlocate(wiersz, kolumna - 0.5)
            Else
                hprint(" ", graph)
            End If
            ' par 8 shows a single unit: the seconds when the minutes are zero, otherwise the
            ' minutes.
            If y1 = 0.0# Then
                hprint(Right(Str(z1), 2) & """", graph)
            Else
                hprint(Right(Str(y1), 2) & "'", graph)
            End If
        ElseIf par > 8 Then
            hprint(" ", graph)
            hprint(Mid$(ng, CByte(2 * x1 + 1), 2) & "°" & Mid$(ng, CByte(2 * y1 + 1), 2) & "'" & Mid$(ng, CByte(2 * z1 + 1), 2) & """", graph)
            hlocate(wiersz, kolumna - 0.5)
            ' For par above 8, the hemisphere letter follows the value in place of a sign.
            If zet < 0.0# Then
                hprint("S", graph)
            Else
                hprint("N", graph)
            End If
            hprint(" ", graph)
        End If
        ' Each format from 1 to 8 ends with a trailing space; par 0 and par above 8 get none.
        If par > 0 And par < 9 Then
            hprint(" ", graph)
        End If
    End Sub


    ''' <summary>
    ''' Splits the longitude zet into a 1-based sign number z0 of 30° each, degrees x1 within the
    ''' sign, minutes y1 and, with par 3, seconds z1, and prints nothing. The minutes come from the
    ''' fraction of zet itself, which equals the fraction of the in-sign degrees because 30 * (z0 -
    ''' 1) is whole.
    ''' </summary>
    Public Sub gwiazdyEklipt(par As Integer)
        z0 = Int(zet / 30.0#) + 1.0#
        x1 = zet - 30.0# * (z0 - 1.0#)
        x1 = Int(x1)
        y1 = 60.0# * (zet - Int(zet))
        If par = 3 Then
            z1 = Int(60.0# * (y1 - Int(y1)) + 0.5)
        End If
        ' CShort(True) is -1, so par 2 adds 0.5 and rounds the minutes, while other par values
        ' truncate them.
        y1 = Int(y1 - 0.5 * CShort(par = 2))
        ' Only par 3 computes z1 above, so with any other par a stale z1 must not trigger this
        ' carry.
        If z1 = 60.0# And par = 3 Then
            z1 = 0.0#
            y1 = y1 + 1
        End If
        If y1 = 60.0# Then
            y1 = 0.0#
            x1 = x1 + 1
            ' Example with par 2 and zet 59.995: z0 is 2 and x1 is 29, and the minutes are
            ' Int(59.7 + 0.5) = 60. So y1 becomes 0, x1 reaches 30 and wraps to 0, and z0 becomes
            ' 3.
            If x1 = 30.0# Then
                x1 = 0.0#
                ' Moves on to the next sign and wraps 12 to 1: z0 of 12 gives 12 + 1 - 12 = 1, and
                ' any z0 below 12 gives z0 + 1.
                z0 = z0 + 1.0# - 12.0# * Int(z0 / 12.0#)
            End If
        End If
    End Sub


    ''' <summary>
    ''' Draws the page header for the spherical coordinates of stars: logo, title, date, zone and
    ''' JDE, two rows of column headings and the ruled box around them. It then leaves the cursor at
    ''' row 9 for the first data line.
    ''' </summary>
    Public Sub gwiazdyGlowka(graph As Graphics)
        AktForm = 1
        hName("Arial")
        hlocate(0.3, 28.0#)
        wstawLogo(graph)
        hSize(10.0!)
        ' Without ved the title is letter-spaced; with ved it is plain and followed by an Ayanamsa
        ' label and its value.
        If Not ved Then
            hprint("W S P Ó Ł R Z Ę D N E   S F E R Y C Z N E   G W I A Z D", graph)
        Else
            hprint("WSPÓŁRZĘDNE SFERYCZNE GWIAZD", graph)
            hSize(8.5!)
            hlocate(1.0#, kolumna - 1.0#)
            hprint("Ayanamsa", graph)
            hlocate(1.0#, kolumna - 0.5)
            wykreslAyanamse(graph)
        End If
        hSize(9.0!)
        datybiez()
        hlocate(1.0#, 1.0#)
        hprint(databiez, graph)
        strefka(3, graph)
        hlocate(1.0#, 80.5)
        hprint("JDE" & Str(jd0) & ".0", graph)
        hSize(9.0!)
        hName("Times New Roman")
        hlocate(4.8, 3.0#)
        hprint("gwiazda", graph)
        hlocate(4.8, 12.0#)
        hprint("ozn.", graph)
        hSize(7.5!)
        hlocate(6.2, 20.3)
        hprint("epoka 2000.0", graph)
        hlocate(6.2, 32.3)
        hprint("epoka", graph)
        hlocate(6.2, 35.9)
        hprint("2000.0", graph)
        hlocate(6.2, 40.6)
        hprint("rekt. dekl.", graph)
        hlocate(6.2, 47.2)
        hprint("rekt.dekl.", graph)
        hlocate(6.2, 53.4)
        hprint("rektasc. deklin.", graph)
        hlocate(6.2, 63.1)
        hprint("rekt.dekl.", graph)
        hlocate(6.2, 73.6)
        hprint("epoka daty", graph)
        hlocate(6.2, 85.6)
        hprint("epoka daty", graph)
        hlocate(4.2, 16.8)
        hprint("rektascensja i deklinacja", graph)
        hlocate(4.2, 32.5)
        hprint("dlug. eklipt.", graph)
        hlocate(4.2, 40.6)
        hprint("ruch wlas.", graph)
        hlocate(4.2, 47.1)
        hprint("aberracja ", graph)
        hlocate(4.2, 55.4)
        hprint("precesja", graph)
        hlocate(4.2, 63.5)
        hprint("nutacja", graph)
        hlocate(4.2, 69.6)
        hprint("rektascensja i deklinacja", graph)
        hlocate(4.2, 85.3)
        hprint("dlug. eklipt.", graph)
        ' The box spans y from 18 to 42 across the full width of 645, and the vertical lines
        ' separate the heading groups.
        hline(0.0#, 18.0#, 645.0#, 18.0#, graph)
        hline(0.0#, 42.0#, 645.0#, 42.0#, graph)
        hline(0.0#, 18.0#, 0.0#, 42.0#, graph)
        hline(75.0#, 18.0#, 75.0#, 42.0#, graph)
        hline(107.0#, 18.0#, 107.0#, 42.0#, graph)
        hline(219.0#, 18.0#, 219.0#, 42.0#, graph)
        hline(276.0#, 18.0#, 276.0#, 42.0#, graph)
        hline(322.0#, 18.0#, 322.0#, 42.0#, graph)
        hline(364.0#, 18.0#, 364.0#, 42.0#, graph)
        hline(434.0#, 18.0#, 434.0#, 42.0#, graph)
        hline(476.0#, 18.0#, 476.0#, 42.0#, graph)
        hline(588.0#, 18.0#, 588.0#, 42.0#, graph)
        hline(645.0#, 18.0#, 645.0#, 42.0#, graph)
        ' ow holds the row where the table body starts.
        ow = 9.0#
        hlocate(ow, 1.0#)
    End Sub


    ''' <summary>
    ''' Formats |zet| as hours, minutes and seconds, or as degrees with par 4. It works on the
    ''' locals x0, y0, z0 and sek, so unlike the other routines it leaves no shared parts. par 2 and
    ''' 3 keep tenths of a second, the others round to whole seconds, and hours wrap from 24 to 0.
    ''' </summary>
    Public Sub gwiazdyRekt(par As Integer, graph As Graphics)
        ' In VB.NET all three names here are Integer, so the Int results are stored as whole
        ' numbers.
        Dim x0, z0, sek As Integer
        Dim y0 As Double
        x0 = Int(Math.Abs(zet))
        y0 = 60.0# * (Math.Abs(zet) - x0)
        If par = 2 Or par = 3 Then
            ' z0 first holds the seconds as rounded tenths; sek then takes the whole seconds and
            ' z0 the tenths digit. Example zet 5.99999: minutes 59.9994, seconds 59.964 and z0 =
            ' Int(600.14) = 600. So sek is 60 and z0 is 0, which carries to 6h 00m 00.0s.
            z0 = Int(10.0# * (60.0# * (y0 - Int(y0)) + 0.5))
            y0 = Int(y0)
            sek = Int(z0 / 10.0#)
            z0 = z0 - 10 * sek
            If sek = 60 Then
                sek = 0
                y0 = y0 + 1
                If y0 = 60.0# Then
                    y0 = 0.0#
                    x0 = x0 + 1
                    If x0 = 24 Then
                        x0 = 0
                    End If
                End If
            End If
        Else
            z0 = Int(60.0# * (y0 - Int(y0)) + 0.5)
            y0 = Int(y0)
            If z0 = 60 Then
                z0 = 0
                y0 = y0 + 1
            End If
        End If
        ' Catches a minute value of 60 from the whole-second branch; the tenths branch has already
        ' carried its own.
        If y0 = 60.0# Then
            y0 = 0.0#
            x0 = x0 + 1
            If x0 = 24 Then
                x0 = 0
            End If
        End If
        ' Only par 0, 1, 3 and 6 get a leading minus or space.
        If par < 7 And par <> 2 And par <> 4 And par <> 5 Then
            If zet < 0.0# Then
                hprint("-", graph)
            Else
                hprint(" ", graph)
            End If
        End If
        If par = 0 Then
            hprint(Mid$(ng, 2 * x0 + 1, 2) & "h " & Mid$(ng, CByte(2 * y0 + 1), 2) & "m " & Mid$(ng, 2 * z0 + 1, 2) & "s", graph)
            Exit Sub
        End If
        If par = 1 Then
            hprint(Mid$(ng, 2 * x0 + 1, 2) & "h" & Mid$(ng, CByte(2 * y0 + 1), 2) & "m" & Mid$(ng, 2 * z0 + 1, 2) & "s", graph)
            Exit Sub
        End If
        If par = 2 Then
            ' par 2 takes the hour digits from nd instead of ng. Both par 2 and par 3 append the
            ' tenths digit as the last character of Str(z0).
            hprint(Mid$(nd, 2 * x0 + 1, 2) + "h" + Mid$(ng, CByte(2 * y0 + 1), 2) + "m" + Mid$(ng, 2 * sek + 1, 2) + "s" + Right$(Str(z0), 1), graph)
            Exit Sub
        End If
        If par = 3 Then
            hprint(Mid$(ng, 2 * x0 + 1, 2) & "h" & Mid$(ng, CByte(2 * y0 + 1), 2) & "m" & Mid$(ng, 2 * sek + 1, 2) & "s" & Right$(Str(z0), 1), graph)
            Exit Sub
        End If
        If par = 4 Then
            ' CShort(True) is -1, so the start moves one column right for each digit short of
            ' three, which right-aligns the degrees.
            hlocate(wiersz, kolumna - CShort(x0 < 100) - CShort(x0 < 10))
            hprint(Trim(Str(x0)), graph)
            hSize(10.0!)
            hlocate(wiersz, kolumna - 0.7)
            hprint("° ", graph)
            hSize(9.0!)
            hlocate(wiersz, kolumna - 0.5)
            hprint(Mid$(ng, CByte(2 * y0 + 1), 2) & "' " & Mid$(ng, 2 * z0 + 1, 2) & """", graph)
            Exit Sub
        End If
        If par = 7 Then
            ' Leading zero units are dropped. Two-digit hours print from ng, one-digit hours go
            ' through Str with its leading space, and with no hours the minutes and seconds are
            ' shown.
            If x0 > 9 Then
                hprint(Mid$(ng, 2 * x0 + 1, 2) & "h" & Mid$(ng, CByte(2 * y0 + 1), 2) & "m", graph)
            ElseIf x0 > 0 Then
                hprint(Str(x0) & "h" & Mid$(ng, CByte(2 * y0 + 1), 2) & "m", graph)
            Else
                If y0 > 9.0# Then
                    hprint(Mid$(ng, CByte(2 * y0 + 1), 2) & "m" & Mid$(ng, 2 * z0 + 1, 2) & "s", graph)
                Else
                    hprint(Str(y0) & "m" & Mid$(ng, 2 * z0 + 1, 2) & "s", graph)
                End If
            End If
            Exit Sub
        End If
        If par = 8 Then
            If zet < 0.0# Then
                hprint("-", graph)
                hlocate(wiersz, kolumna - 0.5)
            Else
                hprint(" ", graph)
            End If
            ' Only the largest nonzero unit is printed.
            If x0 > 0 Then
                hprint(Right(Str(x0), 2) & "h", graph)
            ElseIf y0 > 0.0# Then
                hprint(Right(Str(y0), 2) & "m", graph)
            Else
                hprint(Right(Str(z0), 2) & "s", graph)
            End If
            Exit Sub
        End If
        ' par 9 prints only the seconds, shifted left after a minus sign and right otherwise.
        If par = 9 Then
            If zet < 0.0# Then
                hprint("-", graph)
                hlocate(wiersz, kolumna - 0.8)
            Else
                hlocate(wiersz, (kolumna) + 0.2)
            End If
            hprint(Right(Str(z0), 2) & "s", graph)
        End If
    End Sub

    ''' <summary>
    ''' Draws the table of 38 stars and then the grid and the copy line. Each row gives a star's
    ''' name and symbol, its ecliptic longitude and declination for the date, its magnitude, and one
    ''' cell per shown planet column holding the aspect glyph or a dash.
    ''' </summary>
    Public Sub gwiazdyTab(graph As Graphics)
        Dim i, j, yA, asp As Integer
        Dim k As Short
        Dim skalaw As Single

        ' yA counts the hidden planet columns and must match the skip test in both column loops.
        ' Outside the year range it is 4, or 5 when wysCzK is off, and bezdomA "t" hides two more.
        If yyA < -1 Or yyA >= +2500 Then
            yA = 4 - CShort(Not wysCzK)
        Else
            yA = 0
            If Not wysCer Then yA = yA + 1
            If Not wysEri Then yA = yA + 1
            If Not wysCzK Then yA = yA + 1
            If Not wysChi Then yA = yA + 1
        End If
        If bezdomA = "t" Then yA = yA + 2
        ' skalaw is the width of one planet column out of 47.43 text columns. The term (skalaw -
        ' 2.79) / 2 centres a glyph in a wider column, since 2.79 is 47.43 / 17.
        skalaw = CSng(47.43 / (17 - yA))
        ' tau is set before precMeeus and also scales each star's proper motion below.
        tau = tn
        precMeeus()
        skalaw = CSng(47.43 / (17 - yA))
        stopka(graph)
        AktForm = 2

        hSize(8.0!)
        hName("Arial")
        barwa = atrament
        ' k picks each star's fixed-width slots: 17 characters in gw1, 4 in gw2, 10 in gw4 and
        ' gw5, 8 in gw6 and gw7, and 9 in gw3.
        For k = 1 To 38
            ' The heading row with the planet glyphs is drawn once, during the first pass.
            If k = 1 Then
                hSize(8.0!)
                hName("Arial")
                hlocate(1.7, 6.5)
                hprint("Gwiazda", graph)
                hlocate(wiersz, 19.0#)
                hprint("długość eklipt.", graph)
                hlocate(wiersz, 29.8)
                hprint("deklinacja", graph)
                hlocate(wiersz, 37.7)
                hprint("wielk. gw.", graph)
                hName("Astrolog1")
                hSize(10.0!)
                j = 0
                For i = 1 To 17
                    If Not ((i = 6 And Not wysCer) Or (i = 12 And Not wysEri) Or (i = 16 And Not wysCzK) Or (i = 17 And Not wysChi) Or ((i = 6 Or i = 11 Or i = 12 Or i = 17) And (yyA < -1 Or yyA >= +2500)) Or (bezdomA = "t" And (i = 13 Or i = 14))) Then
                        ' CShort(True) is -1, so with aw "2" the glyphs move 8.9 rows down.
                        hlocate(1.8 - 8.9 * CShort(aw = "2"), 45.3 + skalaw * (j) + CDbl((skalaw - 2.79)) / 2)
                        j = j + 1
                        barwa2(i)
                        hprint(Mid$(pla, i, 1), graph)
                    End If
                Next i
            End If
            hName("Arial")
            kredka(16)
            hSize(8.0!)
            hlocate(3 + 2 * k, 1.6)
            hprint(Mid$(gw1, 17 * k - 16, 17), graph)
            hName("Astrolog1")
            hSize(7.5!)
            ' The first character of the gw2 slot is drawn in the symbol font, except "M", which
            ' goes in Arial at a different height.
            If Mid$(gw2, 4 * k - 3, 1) = "M" Then
                hName("Arial")
                hlocate(wiersz + 0.1, 13.2 - 0.4 * CShort(k > 76))
                hprint(Mid$(gw2, 4 * k - 3, 1), graph)
                hlocate(wiersz - 0.1, 14.2 - 0.4 * CShort(k > 76))
            Else
                hlocate(wiersz + 0.2, 13.2 - 0.4 * CShort(k > 76))
                hprint(Mid$(gw2, 4 * k - 3, 1), graph)
                hName("Arial")
                hlocate(wiersz - 0.2, 14.2 - 0.4 * CShort(k > 76))
            End If
            hSize(8.0!)

            hprint(Mid$(gw2, 4 * k - 2, 3), graph)
            ' Right ascension hh mm ss.ss becomes degrees: 15 per hour, 1/4 per minute and 1/240
            ' per second. Example 06 45 08.90 gives 90 + 11.25 + 0.0371 = 101.2871.
            pde0 = 15.0# * Val(Mid$(gw4, 10 * k - 9, 2)) + Val(Mid$(gw4, 10 * k - 7, 2)) / 4.0# + Val(Mid$(gw4, 10 * k - 5, 6)) / 240.0#
            pdk0 = Val(Mid$(gw5, 10 * k - 9, 2)) + Val(Mid$(gw5, 10 * k - 7, 2)) / 60.0# + Val(Mid$(gw5, 10 * k - 5, 5)) / 3600.0#
            ' Declination dd mm ss.s becomes degrees, and an "S" as the tenth character of the
            ' slot makes it negative.
            If Mid$(gw5, 10 * k, 1) = "S" Then pdk0 = -pdk0
            ' The gw6 and gw7 values are scaled by tau / 36000 and added before aberracja and
            ' precel run.
            Dim ryp As Double = tau * Val(Mid$(gw6, 8 * k - 7, 8)) / 36000.0#
            pde0 = pde0 + ryp
            Dim ryk As Double = tau * Val(Mid$(gw7, 8 * k - 7, 8)) / 36000.0#
            pdk0 = pdk0 + ryk
            aberracja()
            precel(k)
            ' After precel(k) the row reads the longitude from pa(k) and the declination from pdk.
            zet = pa(k)
            gwiazdyEklipt(3)
            hlocate(wiersz, 18.5)
            hprint(Mid$(ng, CByte(2 * x1 + 1), 2), graph)
            hSize(9.5!)
            hlocate(wiersz - 0.25, (kolumna) - 0.6)
            hprint("°", graph)
            hlocate(wiersz + 0.25, (kolumna) - 0.5)
            hSize(8.0!)
            hprint(Mid$(ng, CByte(2 * y1 + 1), 2), graph)
            hName("Astrolog1")
            hlocate(wiersz - 0.25, (kolumna) - 0.5)
            hprint("@", graph)
            hlocate(wiersz + 0.25, (kolumna) - 0.5)
            hName("Arial")
            hprint(Mid$(ng, CByte(2 * z1 + 1), 2), graph)
            hName("Astrolog1")
            hlocate(wiersz - 0.25, (kolumna) - 0.5)
            hprint("V", graph)
            hlocate(wiersz + 0.25, (kolumna))
            kredka(9)
            ' z0 from gwiazdyEklipt is the 1-based sign, which picks one character of zzod.
            hprint(Mid$(zzod, CByte(z0), 1), graph)
            kredka(16)
            zet = Math.Abs(pdk)
            ' par 0 sets only x1 and y1, with rounded minutes, so the declination shows degrees
            ' and minutes only.
            GwiazdyDekl(0, graph)
            hlocate(wiersz, 30.0#)
            hName("Arial")
            hprint(Mid$(ng, CByte(2 * x1 + 1), 2), graph)
            hSize(10.0!)
            hlocate(wiersz - 0.25, (kolumna) - 0.5)
            hprint("°", graph)
            hlocate(wiersz + 0.25, (kolumna) - 0.5)
            hSize(8.0!)
            hprint(Mid$(ng, CByte(2 * y1 + 1), 2), graph)
            hName("Astrolog1")
            hlocate(wiersz - 0.25, (kolumna) - 0.5)
            hprint("@", graph)
            hlocate(wiersz + 0.25, (kolumna) - 0.5)
            hName("Arial")
            ' CShort(True) is -1, so a value of 0 or more gives Chr(78) and a negative one
            ' Chr(83).
            hprint(Chr(83 + 5 * CShort(pdk >= 0.0#)), graph)
            ' Star 6 prints its full 9-character field two columns further left; the other stars
            ' print 4 characters starting at the slot's third position.
            hlocate(wiersz, 37.2 - 2 * CShort(Not k = 6))
            If k = 6 Then
                hprint(Mid$(gw3, 9 * k - 8, 9), graph)
            Else
                hprint(Mid$(gw3, 9 * k - 6, 4), graph)
            End If
            j = 0
            ' ow fixes the row so that every aspect cell of this star uses the same height.
            ow = wiersz
            For i = 1 To 17
                If Not ((i = 6 And Not wysCer) Or (i = 12 And Not wysEri) Or (i = 16 And Not wysCzK) Or (i = 17 And Not wysChi) Or ((i = 6 Or i = 11 Or i = 12 Or i = 17) And (yyA < -1 Or yyA >= +2500)) Or (bezdomA = "t" And (i = 13 Or i = 14))) Then
                    ' The separation is folded to 0 to 180 degrees, and an aspect counts when it
                    ' lies strictly within 1° of a multiple of 30°. Example: 241° folds to 119°
                    ' and matches 120°, which is asp 4.
                    x1 = Math.Abs(sA(i) - pa(k))
                    If x1 > 180.0# Then x1 = 360.0# - x1
                    ok = 0.0#
                    For asp = 0 To 6
                        If x1 > (30 * asp - 1) And x1 < (30 * asp + 1) Then
                            hSize(9.0!)
                            hName("Astrolog1")
                            ' ok first holds the cell's column and is set to 1 after printing, so
                            ' an ok of 0 after the loop means no aspect was found.
                            ok = 45.7 + skalaw * (j) + CDbl((skalaw - 2.79)) / 2
                            If kolAsp Then
                                If asp = 0 Then
                                    barwa = Color.FromArgb(255, 255, 128)
                                ElseIf asp = 3 Or asp = 5 Or asp = 6 Then
                                    barwa = Color.FromArgb(255, 128, 128)
                                ElseIf asp = 1 Or asp = 2 Or asp = 4 Then
                                    barwa = Color.FromArgb(128, 255, 128)
                                Else
                                    barwa = Color.LightGray
                                End If
                                ' The highlight is 7 * skalaw wide, equal to 332.01 / (17 - yA),
                                ' so it fills one planet column. It is 2.2 rows tall at 5.5 per
                                ' row.
                                hprostokatpelny(7 * ok - (332.01 / (17 - yA) + 4.0# + CDbl(yA) / 2.0#) / 2.0#, 5.5 * (ow - 1.1), 7 * ok - (332.01 / (17 - yA) + 4.0# + CDbl(yA) / 2.0#) / 2.0# + 7.0! * skalaw, 5.5 * (ow + 1.1), graph)
                                barwa = Color.Black
                                fontStyl = FontStyle.Bold
                            Else
                                barwa1(asp + 1)
                            End If
                            hlocate(ow, ok)
                            hprint(Mid$(kk, asp + 1, 1), graph)
                            ok = 1.0#
                            barwa = atrament
                            fontStyl = FontStyle.Regular
                            Exit For
                        End If
                    Next asp
                    ' When no aspect is within orb, the cell gets a dash.
                    If ok = 0.0# Then
                        kredka(16)
                        hName("Arial")
                        hlocate(ow - 0.2, 45.7 + skalaw * (j) + CDbl((skalaw - 2.79)) / 2)
                        hprint("-", graph)
                    End If
                    ' Counting every shown column keeps the later cells under their glyphs.
                    j = j + 1
                End If
            Next i
            barwa = atrament
        Next k
        hline(1.0#, 1.0#, 640.0#, 1.0#, graph)
        hline(1.0#, 19.0#, 640.0#, 19.0#, graph)
        hline(1.0#, 1.0#, 1.0#, 442.0#, graph)
        hline(120.0#, 1.0#, 120.0#, 442.0#, graph)
        hline(199.0#, 1.0#, 199.0#, 442.0#, graph)
        hline(254.0#, 1.0#, 254.0#, 442.0#, graph)
        hline(308.0#, 1.0#, 308.0#, 442.0#, graph)
        ' The planet dividers split the 332.01 units to the right of x 308, so the last one ends
        ' near 640.
        For j = 1 To (17 - yA)
            hline(308.0# + (332.01 / (17 - yA) * (j)), 1.0#, 308.0# + (332.01 / (17 - yA) * (j)), 442.0#, graph)
        Next j
        hline(1.0#, 442.0#, 640.0#, 442.0#, graph)
        hName("Arial")
        hSize(6.5!)
        hlocate(ow + 3.5, 1.5)
        hprint(copy, graph)
        ' On screen in landscape the transform is reset and the offsets cleared; when printing or
        ' in portrait they are left as they are.
        If orient And Not drukuj Then
            graph.ResetTransform() 'shift
            bmtx = 0
            bmty = 0
            trans = False
        End If
        wloz = False
    End Sub

End Module
