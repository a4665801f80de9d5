' Draws a yearly chart, one row per month, of the moments when the Moon-minus-Sun angle returns to
' its natal value, and colours day cells by the Moon's 30° sector at each such moment. It also
' holds the lunar-position routine that the chart relies on and two character-shift routines for
' place records. jonas walks forward month by month: it rebuilds the date and time globals, calls
' slonce and ksiezyc repeatedly to find each return, turns the result into a clock time, and
' paints the row. jonasomega then paints the day after the match. Data passes through module-level
' variables such as d, m, y, g, f, s, bar, epa, zet, zet0, z0 and z1, so the helpers must be
' called in the order shown.
Imports System.Drawing.Text
Imports VB = Microsoft.VisualBasic
Imports System.Drawing.Printing

Partial Module Proced
    Public Sub jonas(ByVal graph As Graphics)
        Dim dzienstary, miesiace As Integer
        Dim kwadrozmiar, j, x As Integer
        Dim dzien, znak, kier, same, kolor, kol, minuty As Integer
        Dim different As Boolean
        Dim delt0, one, suma, pop, iks, y0, y1, srawnanie As Double
        Call TabeleStref()
        ' Coarse step size in minutes per degree of mismatch; it only gives a starting guess, and
        ' the minute-by-minute search below finds the exact moment.
        kwadrozmiar = 109
        d = 1
        m = 1
        ' yk remembers the chart year; the loop ends once date handling carries y past it.
        yk = y
        AktForm = 1
        hName("Arial")
        tabele = 1 'numer tabeli dodatkowej
        Call stopka(graph)
        Call hlocate(1, 1)
        Call hSize(9)
        Call osobaA(graph)
        Call hlocate(1, 36)
        Call wstawLogo(graph)
        Call hSize(10)

        If lupka Then
            graph.TranslateTransform(63, 0)
            bmtx = 68
            bmty = 0
            trans = True
        End If
        Call hprint("C Y K L   J O N A S A", graph)

        ' Centres the heading: column 42 minus half the length of mt.
        Call hlocate(4, 42 - VB.Len(mt) / 2)
        Call hprint(Str(y) + " " + mt, graph)
        unic = 1
        If Val(tetka) > 0 Then
            Call hlocate(7, 39)
            Call hprint("czas urzędowy", graph)
        Else
            Call hlocate(7, 41)
            Call hprint("czas UT", graph)

        End If


        ' Natal Moon-minus-Sun angle reduced to 0..360; for example -30 becomes -30 - 360*(-1) =
        ' 330.
        pop = sA(2) - sA(1)
        pop = pop - 360 * Int(pop / 360)
        Call hSize(9)
        Call hline(2, 59, 636, 59, graph)
        Call hline(2, 77, 636, 77, graph)
        Call hline(2, 59, 2, 540, graph)
        Call hline(444, 59, 444, 540, graph)
        Call hline(636, 59, 636, 540, graph)
        Call hline(2, 540, 636, 540, graph)
        Call hSize(8)
        ' Day labels are two-character slices of nd, starting at 2*dzien+1.
        For dzien = 1 To 31
            Call hlocate(12, 2 * dzien + 0.3)
            Call hprint(Mid(nd, 2 * dzien + 1, 2), graph)
        Next dzien

        Call hlocate(12, 65.5)
        Call hSize(9)
        Call hprint("Czas owulacji ", graph)
        Call hlocate(12, 81.5)
        Call hprint("Zmiana płci", graph)
        Call hprint("", graph)

        While 1 = 1
            g = 0
            f = 0
            sc = "0"
            kier = 0
            same = 0
            different = False
            ' Rebuilds jd for the current d, m and y, with g and f just reset to zero.
            Call czasgw()
            Call datajul()
            Call gdwa()
            Call uni()
            srawnanie = jd - 2451545
            Call hName("Astrolog1")
            Call hSize(15)
            Do
                ' Each trial time is g hours plus f minutes after that start, converted to days,
                ' so v is the time argument that ksiezyc reads.
                one = 60 * g + f
                delt0 = one / 1440
                v = srawnanie + delt0
                ipoz = 1
                Call slonce()
                ipoz = 2
                Call ksiezyc()

                iks = s(2) - s(1)
                iks = iks - 360 * Int(iks / 360)
                suma = iks - pop

                ' Wraps the mismatch into -180..180 so a crossing near 0/360 looks small: 355
                ' against a natal 5 gives 350, which becomes -10.
                If Math.Abs(suma) > 180 Then
                    suma = suma - 360 * Math.Sign(suma)
                End If
                ' The first pass jumps f by kwadrozmiar minutes per degree; suma = 2 moves f to
                ' -218. If f changed, the loop re-evaluates at that time.
                If same = 0 Then ' 1 minuta

                    f = f - kwadrozmiar * suma
                    If kier <> f Then
                        same = 1
                        kier = f
                        GoTo czyjuzdorownywanie
                    End If

                End If
                ' From here f moves one minute at a time in direction x, opposite to the mismatch
                ' sign, until suma reaches zero or flips; y0 keeps the last mismatch before each
                ' step.
                If same = 1 Then
                    same = 2
                    x = -Math.Sign(suma)
                End If
                If Not (suma * x < 0) Then
                    Exit Do
                End If
                y0 = suma

                f = f + x
czyjuzdorownywanie:
            Loop

            ' Linear interpolation inside the last minute: y0 = -0.02 and suma = 0.01 give y1 =
            ' 0.667, so the match lies 0.333 minute before f.
            If suma * x > 0 Then
                y1 = y0 / (y0 - suma)
            ElseIf suma * x = 0 Then
                y1 = 1
            End If

            ' Match time in minutes from the day start less lh hours, then split into g and f,
            ' plus skd seconds when liczSekundy is set.
            iks = 60 * (g - lh) + f - x * (1 - y1)

            If liczSekundy Then
                skd = 60 * iks
                g = Int(skd / 3600)
                f = Int((skd - 3600 * g) / 60)
                skd = skd - 60 * f - 3600 * g
            Else
                minuty = iks
                g = Int(minuty / 60)
                f = minuty - 60 * g
            End If
            Call badf()

            badg()
            Call badd()
            sc = "0"

            zmiana = "u"
            Call SprawdzStrefe(2)

            ' A smaller y restarts from January of yk. A larger y draws the legend and footer and
            ' ends the chart.
            If y < yk Then
                y = yk
                m = 1
                Continue While
            ElseIf y > yk Then
                ' Legend pairs colour 11 with chłopczyk and colour 13 with dziewczynka, matching
                ' bar below.
                Call kredka(11)
                Call hprostokatpelny(6, 547, 34, 554, graph)
                Call kredka(13)
                Call hprostokatpelny(100, 547, 128, 554, graph)
                Call kredka(16)
                Call hName("Arial")
                Call hSize(7.5)
                Call hlocate(100, 6.5)
                Call hprint("chłopczyk", graph)
                Call hlocate(100, 20)
                Call hprint("dziewczynka", graph)
                Call hline(2, 560, 636, 560, graph)
                Call hSize(6.5)
                Call hlocate(103.5, 1)
                Call hprint(copy, graph)
                odkryj = "jonas"
                If orient And drukuj = False Then
                    trans = False
                    Exit Sub
                Else
                    Exit While
                End If
            End If
            ' znak is the Moon's 30° sector. iks scales the degrees left in it by 1.825: s(2) = 45
            ' gives znak 1 and (60-45)*1.825 = 27.375, so z1 = z0 + 27.375, where z0 is the
            ' decimal match hour.
            znak = Int(s(2) / 30)
            iks = (30 * (znak + 1) - s(2)) * 1.825
            z0 = g + f / 60
            z1 = z0 + iks
            iks = Int(iks + 0.5)
            'oszacowanie dnia cyklu
            If miesiace = m Then
                GoTo lead
            ElseIf m - miesiace <> 2 Then
                GoTo lead
            End If
            m = 2
            j = 2
            Call verdat()
            GoTo kratki
zloto:
            m = 3
            wd = 31
            ' VB True is -1, so barwnik becomes 13 when bar is 13 and 11 otherwise. kolor keeps
            ' this value so that any change made by jonasomega shows in different.
            barwnik = 11 - 2 * (bar = 13)
            kolor = barwnik
            If dzienstary = 31 Then
                os = 2
                'pobicie starego okresu (nominal) przez nowy (omega)
                Call jonasomega(graph)
                different = barwnik <> kolor
            End If
            Call kredka(16)
lead:
            ' epa marks a match on a month's last day whose following cells were deferred. They
            ' are painted here from the saved zet0 and zet, before bar is recomputed, so the old
            ' colour is used.
            If epa Then
                barwnik = bar
                kolor = barwnik
                os = 2
                'pobicie starego okresu (nominal) przez nowy (omega)
                Call jonasomega(graph)
                different = barwnik <> kolor
                epa = False
            End If
            ' An even sector gives bar 11 and an odd one gives 13. kol is 9 for a match before
            ' noon and 8 after.
            bar = 11 - 2 * (znak / 2 <> Int(znak / 2))
            Call kredka(bar)
            kol = 9 + (z0 > 12)

            ' Cells are 14 units wide from x = 6, and month rows are 38.55 apart. From day 5 on,
            ' the four days before the match are filled. Earlier, filling spills onto the previous
            ' row: d = 2, kol = 9, wd = 30 fills day 1 plus x 377..426 above.
            If d > 4 Then
                'dłuższe okresy niż 31 dni
                Call hprostokatpelny(6 + 14 * (d - 5), 47 + 38.55 * m, 6 + 14 * (d - 1), 54 + 38.55 * m, graph)
            Else
                If d <> 1 Then
                    Call hprostokatpelny(6, 47 + 38.55 * m, 6 + 14 * (d - 1), 54 + 38.55 * m, graph)

                End If
                ' verdat is run for m - 1 to get that month's length in wd, then m is restored.
                If m > 1 Then
                    m = m - 1
                    Call verdat()

                    Call hprostokatpelny(6 + 14 * (wd + d - 1 - kol / 2), 47 + 38.55 * m, 6 + 14 * wd, 54 + 38.55 * m, graph)
                    m = m + 1

                End If

                Call hlocate(7 * m + 9, 2 * d)

            End If
            Call hName("Astrolog2")
            Call hSize(9)
            Call hlocate(7 * m + 9 + 0.2 * (bar = 11), 2 * d - 0.2)
            ' Astrolog2 glyph: "$" for colour 13 and "%" for colour 11.
            If bar = 13 Then
                Call hprint("$", graph)
            Else
                Call hprint("%", graph)
            End If
            Call hName("Astrolog1")
            Call hlocate(7 * m + 9, kolumna)
            Call verdat()
            ' Unless the match is on the last day, the next day is painted now; otherwise painting
            ' is deferred through epa, zet0 and zet to the next month's pass.
            If d < wd Then
                barwnik = bar
                kolor = barwnik
                'pobicie starego okresu (nominal) przez nowy (omega)
                Call jonasomega(graph)
                different = barwnik <> kolor
            Else
                epa = True
                zet0 = z0
                zet = z1
            End If

            ' j = 1 means a second match in the same month. Its text goes two rows lower, and the
            ' day boxes are not redrawn.
            If miesiace = m Then
                j = 1
            Else
                j = 0
            End If
            Call kredka(16)
            Call datybiez()
            Call hName("Arial")
            Call hSize(9)
            ' The term (wd - d > 28) is -1 for day 1 or 2 of a 31-day month, which lifts the text
            ' one row.
            Call hlocate(7 * m + 10 + 2 * j + (wd - d > 28), 65.5)
            If liczSekundy Then
                Call hprint(Mid(nd, 2 * d + 1, 2) + " " + Trim(Mid(miesiac$, 11 * m - 10, 11)) + "  " + xg + ":" + fm + ":" + skdm, graph)
            Else
                Call hprint(Mid(nd, 2 * d + 1, 2) + " " + Trim(Mid(miesiac$, 11 * m - 10, 11)) + "  " + xg + ":" + fm, graph)
            End If
            If different Then
                Call hlocate(7 * m + 10 + 2 * j + (wd - d > 28), 84)
                ' Str adds a leading space, and for iks < 10 only one digit is kept, so 7 prints
                ' "+7h" and 27 prints "+27h".
                Call hprint(VB.Right("+" & VB.Right(Str(iks), 2 + (iks < 10)) & "h", 4), graph)
                Call hName("Astrolog1")
                Call hSize(14)
                ' Draws the opposite mark: colour 11 for bar 13 and 13 otherwise, with Chr(36) for
                ' bar 11 and Chr(37) otherwise.
                Call kredka(13 + 2 * (bar = 13))
                Call hlocate(wiersz - 0.5 + 0.2 * ((j = 1 Or wd - d > 28) And bar = 13), kolumna)
                Call hprint(Chr(37 + ((bar = 11))), graph)
            End If
            Call kredka(16)
            Call hprint("", graph)
kratki:
            If j <> 1 Then
                Call hlocate(7 * m + 11, 2)
                Call hName("Astrolog1")
                Call hSize(16)
                For dzien = 1 To wd
                    Call hprostokatpusty(6 + 14 * (dzien - 1), 61 + 38.55 * m, 6 + 14 * dzien, 70 + 38.55 * m, graph)
                Next dzien
                Call hprint("", graph)

            End If

            Call hline(2, 77 + 38.55 * (m - 1), 636, 77 + 38.55 * (m - 1), graph)

            ' Only the inserted February has j = 2 and returns to zloto. Every other month is
            ' recorded, and the next month starts from the same day number d.
            If j = 2 Then
                GoTo zloto
            Else
                miesiace = m
                m = m + 1
                dzienstary = d
            End If


        End While
    End Sub
    ''' <summary>
    ''' Fills the cell for day d+1 in two halves. The first half takes the opposite colour (11 for
    ''' bar 13, 13 otherwise) when z1, or zet under epa, is below 30. The second half is drawn only
    ''' after a noon match (z0 or zet0 above 12) and turns opposite when the end time is below 42.
    ''' </summary>
    Public Sub jonasomega(ByVal graph As Graphics)
        If (Not epa And z1 < 30) Or (epa And zet < 30) Then
            barwnik = 13 + 2 * (bar = 13)
            Call kredka(barwnik)
        End If
        Call hprostokatpelny(6 + 14 * d, 47 + 38.55 * m, 13 + 14 * d, 54 + 38.55 * m, graph)
        If (Not epa And z1 < 42 And z0 > 12) Or (epa And zet < 42 And zet0 > 12) Then
            barwnik = 13 + 2 * (bar = 13)
            Call kredka(barwnik)
        End If
        If (Not epa And z0 > 12) Or (epa And zet0 > 12) Then
            Call hprostokatpelny(13 + 14 * d, 47 + 38.55 * m, 6 + 14 * (d + 1), 54 + 38.55 * m, graph)
        End If
    End Sub
    ''' <summary>
    ''' Subtracts (position + bkod) mod 11 from each character code, numbering positions
    ''' continuously across fields: miasto 1–24, stopnieDlug 25–26, minutyDlug 27–28, stopnieSzer
    ''' 29–30, minutySzer 31–32, tablica 33–35. For example, bkod = 300 becomes 44, and position 1
    ''' subtracts 1.
    ''' </summary>
    Public Sub kodujMiasto()
        Dim kod As Short
        Dim kod1 As Integer
        Dim i As Byte
        Dim temp As String = ""
        bkod = bkod Mod 256
        ' Only miasto is padded; longer text is cut to 24 characters. Other fields need their full
        ' length, because Asc of the empty string Mid returns past the end raises an error.
        If Len(Miasta.miasto) < 24 Then Miasta.miasto = Miasta.miasto & Space(24 - Len(Miasta.miasto))
        For i = 1 To 24
            kod1 = Asc(Mid(Miasta.miasto, i, 1))
            kod = (i + bkod) Mod 11
            kod1 -= kod
            temp = temp & Chr(kod1)

        Next i
        Miasta.miasto = temp
        temp = ""
        ' Each field's own index is i minus the earlier positions, so the shift pattern carries on
        ' across fields.
        For i = 25 To 26
            kod1 = Asc(Mid(Miasta.stopnieDlug, i - 24, 1))
            kod = (i + bkod) Mod 11
            kod1 -= kod
            temp = temp & Chr(kod1)
        Next i
        Miasta.stopnieDlug = temp
        temp = ""
        For i = 27 To 28
            kod1 = Asc(Mid(Miasta.minutyDlug, i - 26, 1))
            kod = (i + bkod) Mod 11
            kod1 -= kod
            temp = temp & Chr(kod1)
        Next i
        Miasta.minutyDlug = temp
        temp = ""
        For i = 29 To 30
            kod1 = Asc(Mid(Miasta.stopnieSzer, i - 28, 1))
            kod = (i + bkod) Mod 11
            kod1 -= kod
            temp = temp & Chr(kod1)
        Next i
        Miasta.stopnieSzer = temp
        temp = ""
        For i = 31 To 32
            kod1 = Asc(Mid(Miasta.minutySzer, i - 30, 1))
            kod = (i + bkod) Mod 11
            kod1 -= kod
            temp = temp & Chr(kod1)
        Next i
        Miasta.minutySzer = temp

        temp = ""
        For i = 33 To 35
            kod1 = Asc(Mid(Miasta.tablica, i - 32, 1))
            kod = (i + bkod) Mod 11
            kod1 -= kod
            temp = temp & Chr(kod1)
        Next i
        Miasta.tablica = temp
    End Sub
    ''' <summary>
    ''' Uses the same shift, with positions panstwo 1–24, miasto 25–49, stopnieDlug 50–52,
    ''' minutyDlug 53–54, dlugGeog 55, stopnieSzer 56–57, minutySzer 58–59, szerGeog 60 and tablica
    ''' 61–64.
    ''' </summary>
    Public Sub kodujTown()
        Dim kod, i, kod1 As Integer
        Dim temp As String = ""
        bkod = bkod Mod 256

        For i = 1 To 24
            ' The padding check repeats every iteration but only has an effect on the first.
            If Len(Towns.panstwo) < 24 Then Towns.panstwo = Towns.panstwo & Space(24 - Len(Towns.panstwo))
            kod = Asc(Mid(Towns.panstwo, i, 1))
            kod1 = (i + bkod) Mod 11
            kod -= kod1
            temp = temp & Chr(kod)
        Next i
        Towns.panstwo = temp
        temp = ""
        If Len(Towns.miasto) < 25 Then Towns.miasto = Towns.miasto & Space(25 - Len(Towns.miasto))

        For i = 25 To 49
            kod = Asc(Mid(Towns.miasto, i - 24, 1))
            kod1 = (i + bkod) Mod 11
            kod -= kod1
            temp = temp & Chr(kod)
        Next i
        Towns.miasto = temp
        temp = ""
        For i = 50 To 52
            kod = Asc(Mid(Towns.stopnieDlug, i - 49, 1))
            kod1 = (i + bkod) Mod 11
            kod -= kod1
            temp = temp & Chr(kod)
        Next i
        Towns.stopnieDlug = temp

        temp = ""
        For i = 53 To 54
            kod = Asc(Mid(Towns.minutyDlug, i - 52, 1))
            kod1 = (i + bkod) Mod 11
            kod -= kod1
            temp = temp & Chr(kod)
        Next i
        Towns.minutyDlug = temp

        temp = ""

        ' Single-character fields use their position, 55 or 60, directly.
        kod = Asc(Mid(Towns.dlugGeog$, 1, 1))
        kod1 = (55 + bkod) Mod 11
        kod -= kod1
        Towns.dlugGeog = Chr(kod)
        For i = 56 To 57
            kod = Asc(Mid(Towns.stopnieSzer, i - 55, 1))
            kod1 = (i + bkod) Mod 11
            kod -= kod1
            temp = temp & Chr(kod)
        Next i
        Towns.stopnieSzer = temp

        temp = ""
        For i = 58 To 59
            kod = Asc(Mid(Towns.minutySzer, i - 57, 1))
            kod1 = (i + bkod) Mod 11
            kod -= kod1
            temp = temp & Chr(kod)
        Next i
        Towns.minutySzer = temp
        temp = ""
        kod = Asc(Mid(Towns.szerGeog$, 1, 1))
        kod1 = (60 + bkod) Mod 11
        kod -= kod1
        Towns.szerGeog = Chr(kod)
        For i = 61 To 64
            kod = Asc(Mid(Towns.tablica, i - 60, 1))
            kod1 = (i + bkod) Mod 11
            kod -= kod1
            temp = temp & Chr(kod)
        Next i
        Towns.tablica = temp

    End Sub
    ''' <summary>
    ''' Computes the Moon's ecliptic longitude, latitude and distance at v days from J2000.0, using
    ''' mean arguments plus three 60-row tables of periodic terms.
    ''' </summary>
    Public Sub ksiezyc()
        Dim x0, x1, x2, x4, x5 As Double
        Dim k, wiersz As Integer
        Dim argD, argM, argMp, argF As Integer
        Dim amp As Long
        Dim poprawka() As Double
        ReDim poprawka(2)

        Dim v2, RR, lambda, email, eta As Double

        ' v2 is in Julian centuries. The polynomials give the mean longitude (x2), mean elongation
        ' (x0), Sun's mean anomaly (RR), Moon's mean anomaly (x4) and argument of latitude (x5).
        v2 = v / 36525
        x2 = 218.3164591 + 481267.88134236 * v2 - 0.0013268 * v2 ^ 2 + v2 ^ 3 / 538841 - v2 ^ 4 / 65194000
        x2 = x2 - 360 * Int(x2 / 360)

        x0 = 297.8502042 + 445267.1115168 * v2 - 0.00163 * v2 ^ 2 + v2 ^ 3 / 545868 - v2 ^ 4 / 113065000
        x0 = x0 - 360 * Int(x0 / 360)

        RR = 357.5291092 + 35999.0502909 * v2 - 0.0001536 * v2 ^ 2 + v2 ^ 3 / 24490000
        RR = RR - 360 * Int(RR / 360)

        x4 = 134.9634114 + 477198.8676313 * v2 + 0.008997 * v2 ^ 2 + v2 ^ 3 / 69699 - v2 ^ 4 / 14712000
        x4 = x4 - 360 * Int(x4 / 360)

        x5 = 93.2720993 + 483202.0175273 * v2 - 0.0034029 * v2 ^ 2 - v2 ^ 3 / 3526000 + v2 ^ 4 / 863310000
        x5 = x5 - 360 * Int(x5 / 360)

        ' Angles are scaled by q for the trig calls; z(2) divides by q to return to degrees.
        x2 = x2 * q
        x0 = x0 * q
        RR = RR * q
        x4 = x4 * q
        x5 = x5 * q

        x1 = 119.75 + 131.849 * v2
        x1 = x1 - 360 * Int(x1 / 360)

        lambda = 53.09 + 479264.29 * v2
        lambda = lambda - 360 * Int(lambda / 360)

        email = 313.45 + 481266.484 * v2
        email = email - 360 * Int(email / 360)

        x1 = x1 * q
        lambda = lambda * q
        email = email * q

        ' eta multiplies terms involving the Sun's anomaly, once when |argM| = 1 and squared when
        ' it is 2.
        eta = 1 - 0.002516 * v2 - 0.0000074 * v2 ^ 2

        ' Rows 1–60 hold longitude sine terms, 61–120 latitude sine terms and 121–180 distance
        ' cosine terms. Each angle combines the four arguments with integer multipliers.
        For k = 0 To 2
            poprawka(k) = 0
            For wiersz = 1 To 60
                argD = tabksie1(60 * k + wiersz)
                argM = tabksie2(60 * k + wiersz)
                argMp = tabksie3(60 * k + wiersz)
                argF = tabksie4(60 * k + wiersz)
                amp = tabksie5(60 * k + wiersz)
                If k < 2 And Math.Abs(argM) = 1 Then
                    poprawka(k) = poprawka(k) + amp * Math.Sin(argD * x0 + argM * RR + argMp * x4 + argF * x5) * eta
                ElseIf k < 2 And Math.Abs(argM) = 2 Then
                    poprawka(k) = poprawka(k) + amp * Math.Sin(argD * x0 + argM * RR + argMp * x4 + argF * x5) * eta ^ 2
                ElseIf k < 2 Then
                    poprawka(k) = poprawka(k) + amp * Math.Sin(argD * x0 + argM * RR + argMp * x4 + argF * x5)
                ElseIf k = 2 And Math.Abs(argM) = 1 Then
                    poprawka(k) = poprawka(k) + amp * Math.Cos(argD * x0 + argM * RR + argMp * x4 + argF * x5) * eta
                ElseIf k = 2 And Math.Abs(argM) = 2 Then
                    poprawka(k) = poprawka(k) + amp * Math.Cos(argD * x0 + argM * RR + argMp * x4 + argF * x5) * eta ^ 2
                Else
                    poprawka(k) = poprawka(k) + amp * Math.Cos(argD * x0 + argM * RR + argMp * x4 + argF * x5)
                End If
            Next wiersz
        Next k
        Call nutacja()
        Call epsylon()
        poprawka(0) = poprawka(0) + 3958 * Math.Sin(x1) + 1962 * Math.Sin(x2 - x5) + 318 * Math.Sin(lambda)
        ' Term sums are millionths of a degree, and dksi is added as arcseconds.
        z(2) = x2 / q + poprawka(0) / 1000000 + dksi / 3600
        z(2) = z(2) - 360 * Int(z(2) / 360)
        poprawka(1) = poprawka(1) - 2235 * Math.Sin(x2) + 382 * Math.Sin(email) + 175 * Math.Sin(x1 - x5) + 175 * Math.Sin(x1 + x5) + 127 * Math.Sin(x2 - x4) - 115 * Math.Sin(x2 + x4)
        va(2) = poprawka(1) / 1000000
        ' The distance correction in thousandths of a kilometre is added to the mean distance in
        ' km, then divided by the kilometres in an astronomical unit.
        R(2) = 385000.56 + poprawka(2) / 1000
        R(2) = R(2) / 149597870
        ' s(2) is the value jonas compares against the Sun.
        s(2) = z(2)
    End Sub

End Module
