' Computes and, unless Deklar.grafik is set, draws a two-table report of spherical coordinates for
' bodies indexed 1 to 12 onto the given Graphics, using the module's text cursor (hlocate, hprint,
' hline, wiersz, kolumna). slonce fills longitude, latitude, distance and s for index 1 from wwp,
' nutacja and epsylon, and sfera reads those shared array slots. sfera converts ecliptic to
' equatorial coordinates only for indices 1 and 2, then derives hour angle, azimuth and altitude
' for every listed body from lc and the latitude bm. All data moves through module-level arrays
' and the shared zet, which each gwiazdyRekt or GwiazdyDekl call reads and which must be set just
' before it. skrocWpis is independent and leaves its result in the shared wyraz.
Imports System.Math

Partial Module Proced

    ' ---------------------------------------
    '  RUTYNY PRZETWARZAJACE DANE - PODPROGRAMY ZWYKLE
    '  *** zawartosc pliku: Proced.vb ***
    ' ---------------------------------------

    Public Sub sfera(ByVal graph As Graphics)
        Dim h As Double
        ' WspGiter and nach are reused: WspGiter is first a right-ascension denominator and then
        ' the hour angle, and nach is first the azimuth and later a scaled distance.
        Dim WspGiter, nach As Double
        Dim warnach As String
        Dim a, b, stom, gstom, wysce As Integer

        ' With grafik False the method prints headers, computes and then prints both tables. With
        ' grafik True it only computes and then refreshes the forms.
        czasgw()
        pozycje("")

        If Deklar.grafik = False Then
            AktForm = 1

            hlocate(1, 25) : hSize(10) : hName("Arial")
            hprint("W S P Ó Ł R Z Ę D N E   S F E R Y C Z N E", graph)
            hSize(9) : hprint("", graph) : hprint("", graph)

            ' Comparisons in VB are -1 when True, so 7*(uniw = 1) gives column 25 instead of 32,
            ' leaving room for the second date.
            hlocate(wiersz, 32 + 7 * (uniw = 1))
            hprint("data juliańska ", graph)
            If uniw = 1 Then
                ' jd is shifted by dte only to print the first value and is restored just after
                ' the parenthesis, so later code still sees the unshifted jd.
                jd = jd - dte
                ' Rounds to four decimals, for example 2451545.123456 becomes 2451545.1235. Str
                ' drops the decimal point for whole numbers, hence the ".0" that follows.
                hprint(Left(Str(Int(10000.0 * jd + 0.5) / 10000.0), 13), graph)
                If jd = Int(jd) Then
                    hprint(".0", graph)
                End If
                hprint("(", graph) : hlocate(wiersz, kolumna - 0.4)
                jd = jd + dte
            End If
            hprint(Left(Str(Int(10000.0 * jd + 0.5) / 10000.0), 13), graph)
            If jd = Int(jd) Then
                hprint(".0", graph)
            End If
            If uniw = 1 Then
                hlocate(wiersz, kolumna - 0.2)
                hprint(") *", graph)

                hlocate(wiersz + 3, 25)
                ' dte is in days. 864000*dte rounded and divided by 10 gives seconds to a tenth,
                ' for example dte = 0.0008 gives 691.2+0.5, which is 691, shown as 69.1 sek.
                hprint("delta t =" & Str(Int(864000.0 * dte + 0.5) / 10) & " sek", graph)
            End If

            If ved = True Then
                hlocate(9.5, 37.5)
                wykreslAyanamse(graph)

                hSize(9)
            End If

            hlocate(1, 1)
            zmiana = "h"
            SprawdzStrefe(1)
            datybiez()
            hprint(databiez, graph)
            hprint("", graph)

            hlocate(wiersz, 1)
            strefka(24, graph) : hlocate(wiersz, 1)
            hprint(mt, graph)
            wspolrzgeogr()
            hprint("", graph)
            hlocate(wiersz, 1)
            hprint(Trim(ad), graph)
            hSize(10) : hlocate(wiersz, kolumna - 0.7)
            hprint("°", graph)
            hSize(9) : hlocate(wiersz, kolumna - 0.5)
            hprint(bd & Chr(39) & " " & dg, graph)
            hlocate(wiersz, kolumna + 1)

            hprint(Trim(ae), graph)
            hSize(10) : hlocate(wiersz, kolumna - 0.7)
            hprint("°", graph)
            hSize(9) : hlocate(wiersz, kolumna - 0.5)
            hprint(be & Chr(39) & " " & sg, graph)

            hlocate(1, 68) : hprint("czas gwiazdowy", graph)
            hlocate(wiersz, kolumna + 0.5)
            zet = lg
            gwiazdyRekt(0, graph)
            hprint("", graph)

            hlocate(wiersz, 68)
            hprint("nachylenie ekliptyki", graph)
            hlocate(wiersz, kolumna + 1)
            zet = ekl
            GwiazdyDekl(5, graph)
            ' Splits |dksi| into whole arcseconds and four rounded decimal digits. For 12.99996,
            ' gstom rounds to 10000, so it carries into stom, giving 13 and 0.
            stom = Int(Abs(dksi)) : gstom = Int(10000.0 * (Abs(dksi) - stom) + 0.5)
            If Abs(gstom) = 10000 Then
                stom = stom + 1
                gstom = 0
            End If
            hprint("", graph)

            hlocate(wiersz, 68)
            hprint("nutacja w długości", graph)
            hlocate(wiersz, kolumna + 2)
            ' 43 - 2*(True) = 45, so a negative value prints '-' and any other value prints '+'.
            hprint(Chr(43 - 2 * (dksi < 0)), graph)
            hlocate(wiersz, kolumna + 0.4 * (dksi > 0) + 0.2 * (dksi < 0))
            wyraz = "00000"
            ' Str adds a leading space, so Len(Str(57)) is 3 and two zeros are prepended, giving
            ' 0057. The fraction always shows four digits after Chr(34), the arcsecond mark.
            hprint(Trim(stom.ToString) & Chr(34) & "." & wyraz.Substring(0, 5 - Len(Str(gstom))) & Right(Str(gstom), Len(Str(gstom)) - 1), graph)
            hprint("", graph)

            hlocate(wiersz, 68)
            hprint("nutacja w nachyleniu", graph)
            hlocate(wiersz, kolumna)
            hprint(Chr(43 - 2 * (dee < 0)), graph)
            hlocate(wiersz, kolumna + 0.4 * (dee > 0) + 0.2 * (dee < 0))
            stom = Int(Abs(dee)) : gstom = Int(10000.0 * (Abs(dee) - stom) + 0.5)
            If Abs(gstom) = 10000 Then
                stom = stom + 1
                gstom = 0
            End If
            ' Only the last character of Str(stom) is kept, so just one digit of whole arcseconds
            ' appears for the obliquity nutation.
            hprint(Right(Str(stom), 1) & Chr(34) & "." & wyraz.Substring(0, 5 - Len(Str(gstom))) & Right(Str(gstom), Len(Str(gstom)) - 1), graph)

            ' wysce sets how many 12-pixel rows are cut from the bottom of each table. Outside
            ' this JD range it is fixed at 3, so the bottom line is at 266-36 = 230.
            If (jd < 1720692.5) Or (jd > 2634167.5) Then
                wysce = 3
            Else
                wysce = 2 + wysCer + wysEri
            End If

            ' b = 0 and b = 1 draw the upper and lower tables 207 pixels apart. The verticals at
            ' 200, 360 and 520 start at 91, below the group-title row, so they split only the
            ' column-header and data rows.
            For b = 0 To 1
                hline(40, 72 + 207 * b, 600, 72 + 207 * b, graph)
                hline(40, 91 + 207 * b, 600, 91 + 207 * b, graph)
                hline(40, 110 + 207 * b, 600, 110 + 207 * b, graph)
                hline(40, 266 - 12 * wysce + 207 * b, 600, 266 - 12 * wysce + 207 * b, graph)
                hline(40, 72 + 207 * b, 40, 266 - 12 * wysce + 207 * b, graph)
                hline(120, 72 + 207 * b, 120, 266 - 12 * wysce + 207 * b, graph)
                hline(200, 91 + 207 * b, 200, 266 - 12 * wysce + 207 * b, graph)
                hline(280, 72 + 207 * b, 280, 266 - 12 * wysce + 207 * b, graph)
                hline(360, 91 + 207 * b, 360, 266 - 12 * wysce + 207 * b, graph)
                hline(440, 72 + 207 * b, 440, 266 - 12 * wysce + 207 * b, graph)
                hline(520, 91 + 207 * b, 520, 266 - 12 * wysce + 207 * b, graph)
                hline(600, 72 + 207 * b, 600, 266 - 12 * wysce + 207 * b, graph)
            Next

            hlocate(14.5, 6.77) : hprint("układ współrz.", graph)
            hlocate(14.5, 18.5) : hprint("ekliptyczny heliocentryczny", graph)
            hlocate(14.5, 43) : hprint("równikowy południkowy", graph)
            hlocate(14.5, 70.5) : hprint("horyzontalny", graph)
            hlocate(18, 10) : hprint("planeta", graph)
            hlocate(18, 19.5) : hprint("dług. eklipt.", graph)
            hlocate(18, 31) : hprint("szer. eklipt.", graph)
            hlocate(18, 41.8) : hprint("kąt godzinny", graph)
            hlocate(18, 54) : hprint("deklinacja", graph)
            hlocate(18, 67) : hprint("azymut", graph)
            hlocate(18, 77) : hprint("wysokość", graph)

            hlocate(52, 6.7) : hprint("układ współrz.", graph)
            hlocate(52, 19) : hprint("ekliptyczny geocentryczny", graph)
            hlocate(52, 43) : hprint("równikowy równonocny", graph)
            hlocate(52, 68.5) : hprint("odległość  w  j.a.", graph)
            hlocate(55.5, 10) : hprint("planeta", graph)
            hlocate(55.5, 19.5) : hprint("dług. eklipt.", graph)
            hlocate(55.5, 31) : hprint("szer. eklipt.", graph)
            hlocate(55.5, 41.5) : hprint("rektascensja", graph)
            hlocate(55.5, 54) : hprint("deklinacja", graph)
            hlocate(55.5, 65.5) : hprint("od Słońca", graph)
            hlocate(55.5, 77.5) : hprint("od Ziemi", graph)
        End If
        For a = 1 To 12
            ' Indices 6, 11 and 12 are skipped from year 2500 on. A body counts as present only
            ' when s(a) < 1000.
            If (s(a) < 1000) And Not (((a = 6) Or (a = 11) Or (a = 12)) And y >= 2500) Then
                If a < 3 Then
                    ' sin(dec) = sin(lat)cos(eps) + cos(lat)sin(eps)sin(lon). atan(x/sqrt(1-x²))
                    ' is the arcsine, and dividing by q returns degrees.
                    ygrek(a) = Sin(va(a) * q) * Cos(eps) + Sin(eps) * Cos(va(a) * q) * Sin(s(a) * q)
                    ygrek(a) = Atan(ygrek(a) / Sqrt(1 - ygrek(a) * ygrek(a))) / q

                    h = Cos(eps) * Cos(va(a) * q) * Sin(s(a) * q) - Sin(eps) * Sin(va(a) * q)
                    WspGiter = Cos(va(a) * q) * Cos(s(a) * q)
                    ' atan alone covers only two quadrants. Subtracting pi*(True) adds pi when the
                    ' denominator is negative. Subtracting pi2 when h < 0 and the denominator is
                    ' positive shifts the angle by pi2, so the quadrant follows the signs of h and
                    ' WspGiter.
                    rek(a) = Atan(h / WspGiter)
                    rek(a) = rek(a) - pi * (WspGiter < 0)
                    rek(a) = rek(a) - pi2 * ((h < 0) And (WspGiter > 0))
                    rek(a) = rek(a) / q
                End If

                ' The hour angle is lc minus right ascension, reduced with x - 360*Int(x/360),
                ' which also lifts negatives: -30 - 360*(-1) = 330.
                WspGiter = lc - rek(a)
                WspGiter = WspGiter - 360 * Int(WspGiter / 360)

                ' Azimuth uses tan A = sin H / (cos H sin bm - tan dec cos bm). The same pi and
                ' pi2 sign corrections as for right ascension place it in the correct quadrant.
                nach = Sin(WspGiter * q) / (Cos(WspGiter * q) * Sin(bm * q) - Tan(ygrek(a) * q) * Cos(bm * q))
                nach = Atan(nach)
                nach = nach - pi * (Cos(WspGiter * q) * Sin(bm * q) - Tan(ygrek(a) * q) * Cos(bm * q) < 0)
                nach = nach - pi2 * ((Cos(WspGiter * q) * Sin(bm * q) - Tan(ygrek(a) * q) * Cos(bm * q) > 0) And Sin(WspGiter * q) < 0)

                ' sin(alt) = sin(bm)sin(dec) + cos(bm)cos(dec)cos(H), turned into degrees through
                ' the same arcsine form.
                wysokosc(a) = Sin(bm * q) * Sin(ygrek(a) * q) + Cos(bm * q) * Cos(ygrek(a) * q) * Cos(WspGiter * q)
                wysokosc(a) = Atan(wysokosc(a) / Sqrt(1 - wysokosc(a) * wysokosc(a))) / q

                katgodz(a) = WspGiter
                azymut(a) = nach / q
            End If
        Next

        If Deklar.grafik = False Then
            ' ow is the table row. It starts at 22 and moves 2.2 down per printed body.
            ow = 22

            For a = 1 To 12
                ' Unlike the computation loop, this table also omits indices 6, 11 and 12 for
                ' negative years.
                If (s(a) < 1000) And Not (((a = 6) Or (a = 11) Or (a = 12)) And (y < 0 Or y >= 2500)) Then
                    hlocate(ow, 12)
                    hName("Astrolog1") : barwa2(a)
                    ' The body's symbol is the a-th character of pla, drawn in the Astrolog1 font
                    ' with colour barwa2(a). kredka(16) then resets the colour for the following
                    ' text.
                    hprint(Mid(pla, a, 1), graph) : kredka(16)
                    hName("Arial")

                    If ved = True Then
                        ' z(a) itself is changed in place, so any later reader of z sees the value
                        ' with aya removed.
                        z(a) = z(a) - aya
                        z(a) = z(a) - 360 * Int(z(a) / 360)
                    End If
                    ' Indices 1 and 2 leave the heliocentric longitude and latitude cells empty.
                    If a > 2 Then
                        zet = z(a)
                        hlocate(ow, 19)
                        gwiazdyRekt(4, graph)
                        zet = qa(a)
                        hlocate(ow, 30.5)
                        GwiazdyDekl(6, graph)
                    End If
                    ' Dividing by 15 turns degrees into hours, for example 45 degrees prints as 3
                    ' hours.
                    zet = katgodz(a) / 15
                    hlocate(ow, 41.3)
                    gwiazdyRekt(1, graph)
                    zet = ygrek(a)
                    hlocate(ow, 53)
                    GwiazdyDekl(6, graph)
                    zet = azymut(a)
                    hlocate(ow, 64.8)
                    gwiazdyRekt(4, graph)
                    zet = wysokosc(a)
                    hlocate(ow, 76)
                    GwiazdyDekl(6, graph)
                    ow = ow + 2.2
                End If
            Next

            ow = 59.5
            For a = 1 To 12
                If (s(a) < 1000) And Not (((a = 6) Or (a = 11) Or (a = 12)) And y >= 2500) Then
                    hlocate(ow, 12)
                    hName("Astrolog1") : barwa2(a)
                    hprint(Mid(pla, a, 1), graph) : kredka(16)
                    hName("Arial")

                    zet = s(a)
                    hlocate(ow, 19)
                    gwiazdyRekt(4, graph)
                    zet = va(a)
                    hlocate(ow, 30.5)
                    GwiazdyDekl(6, graph)
                    zet = rek(a) / 15
                    hlocate(ow, 41.3)
                    gwiazdyRekt(1, graph)
                    zet = ygrek(a)
                    hlocate(ow, 53)
                    GwiazdyDekl(6, graph)

                    ' Distances are rounded to eight decimals. For R = 1.0167, nach = 101670000,
                    ' giving " 1" & "." & "01670000". For index 2, 8+2*(True) = 6 digits are taken
                    ' after an inserted "00": R = 0.00257 prints as " 0.00257000".
                    nach = Int(R(a) * 100000000.0 + 0.5)
                    warnach = Right(Str(Int(nach / 100000000.0)), 2) & Chr(46)
                    If a = 2 Then
                        warnach = warnach & "00"
                    End If
                    warnach = warnach & Right(Str(nach), 8 + 2 * (a = 2))
                    ' A one-digit integer part shifts the text 0.5 to the right. Indices 1 and 2
                    ' shift a further 11.5, into the "od Ziemi" column, and have no second
                    ' distance.
                    hlocate(ow, 64 - 0.5 * (Val(warnach) < 10) - 11.5 * (a < 3))
                    hprint(warnach, graph)

                    If a > 2 Then
                        nach = Int(Rz(a) * 100000000.0 + 0.5)
                        warnach = Right(Str(Int(nach / 100000000.0)), 2) & Chr(46)
                        warnach = warnach & Right(Str(nach), 8 + 2 * (a = 2))
                        hlocate(ow, 75.3 - 0.5 * (Val(warnach) < 10))
                        hprint(warnach, graph)
                    End If
                    ow = ow + 2.2
                End If
            Next

            hSize(8) : hlocate(87.5, 7)
            If uniw = 1 Then
                hprint("* data juliańska po uwzględnieniu róznicy między czasem rzeczywistym i efemerydalnym (delty t)", graph)
                hprint("", graph)
            End If
            hlocate(wiersz, 7)
        End If

        If Deklar.grafik = True Then
            datybiezInfo()
            My.Forms.frmSfera.Refresh()
            My.Forms.frmAstrolog.mnuCzas.Text = databiez
            ' In graphics mode nothing is printed. The date text goes to the menu caption, and k
            ' is cleared to 0.
            k = 0
        End If
    End Sub

    ''' <summary>
    ''' The result goes to the shared wyraz; a text shorter than par is copied unchanged. Otherwise
    ''' it cuts at the last space or hyphen within the first par characters, or at par if there is
    ''' none. It then may append the next uppercase A–Z initial with a dot, and one more initial
    ''' after the next space. Example: "Alpha Beta Gamma" with par 12 finds the space at 11 and
    ''' gives "Alpha Beta G.".
    ''' </summary>
    Public Sub skrocWpis(ByVal parametr As String, ByVal par As Short)
        ' ---------------------------------
        '  skraca parametr do zadanej dlugosci par
        ' ---------------------------------
        Dim znak As String
        Dim a As Short
        Dim znak2 As Char

        wyraz = parametr
        If Len(parametr) >= par Then
            a = Len(Left(parametr, par))
            For a = a To 1 Step -1
                znak = Mid(parametr, a, 1)
                ' When no break is found the loop finishes with a = 0, which the next line turns
                ' into par+1 so that Left keeps par characters.
                If (znak = " ") Or (znak = "-") Then Exit For
            Next
            If a = 0 Then a = par + 1
            wyraz = Left(parametr, a - 1)
            If a + 1 <= par Then
                znak2 = CChar(Mid(parametr, a + 1, 1))
                ' ASCII 65 to 90 are the uppercase letters A to Z. The separator that was found
                ' (znak) is kept before the initial.
                If (Asc(znak2) > 64) And (Asc(znak2) < 91) Then
                    wyraz = wyraz & znak & CChar(znak2) & Chr(46)
                End If
                If a + 3 <= par Then
                    For a = a + 2 To Len(parametr)
                        znak = Mid(parametr, a, 1)
                        If znak = " " Then
                            If a + 1 <= Len(parametr) Then _
                                znak2 = CChar(Mid(parametr, a + 1, 1))
                            If (Asc(znak2) > 64) And (Asc(znak2) < 91) Then
                                wyraz = wyraz & CChar(znak2) & Chr(46)
                            End If
                            ' Only the first space after the initial is examined before the
                            ' routine returns.
                            Exit Sub
                        End If
                    Next
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Fills z(1), va(1), R(1) and s(1) from wwp(1)'s lzet, bzet and rzet. Longitude is turned by
    ''' 180 degrees and latitude negated, then corrections in arcseconds are added and converted to
    ''' degrees.
    ''' </summary>
    Public Sub slonce()
        Dim a, a1, b1, c1 As Double

        elp = 0
        ' tm is v divided by 365250 and tn is v divided by 36525. The periodic series uses tm, and
        ' the slope terms for a use tn.
        tm = v / 365250.0
        v1 = v
        wwp(1)
        z(1) = lzet / q + 180
        z(1) = z(1) - 360 * Int(z(1) / 360)
        va(1) = -bzet / q
        tn = v / 36525.0
        '** nutacja w dlugosci z wzrostem wynikowego wektora
        a = z(1) - 1.397 * tn - 0.00031 * tn ^ 2
        ' c1 and a1 are in arcseconds; a1 uses the angle a in degrees, converted with q.
        c1 = -0.09033
        '** nutacja w dlugosci ( tylko na tym przedziale czasowym (-4000.1.1 do +2500.1.1) obserwuje sie wzrost wynikowego wektora)
        a1 = 0.03916 * (Cos(a * q) - Sin(a * q))

        '** b1 z jpl
        b1 = 3548.193 + 118.568 * Sin(87.5287 * q + 359993.7286 * tm * q)
        b1 = b1 + 2.476 * Sin(85.0561 * q + 719987.4571 * tm * q) + 1.376 * Sin(27.8502 * q + 4.4526711152e6 * tm * q)
        b1 = b1 + 0.119 * Sin(73.1375 * q + 450368.8564 * tm * q) + 0.114 * Sin(337.2264 * q + 329644.6718 * tm * q)
        b1 = b1 + 0.086 * Sin(222.54 * q + 659289.3436 * tm * q) + 0.078 * Sin(162.8136 * q + 9.2246597915e6 * tm * q)
        b1 = b1 + 0.054 * Sin(82.5823 * q + 1.0799811857e6 * tm * q) + 0.052 * Sin(171.5189 * q + 225184.4282 * tm * q)
        b1 = b1 + 0.034 * Sin(30.3214 * q + 4.0926773866e6 * tm * q) + 0.033 * Sin(119.8105 * q + 337181.4711 * tm * q)
        b1 = b1 + 0.023 * Sin(247.5418 * q + 299295.6151 * tm * q) + 0.023 * Sin(325.1526 * q + 315559.556 * tm * q)
        b1 = b1 + 0.021 * Sin(155.1241 * q + 675553.2846 * tm * q) + 7.311 * tm * Sin(333.4515 * q + 359993.7286 * tm * q)
        b1 = b1 + 0.305 * tm * Sin(330.9814 * q + 719987.4571 * tm * q) + 0.01 * tm * Sin(328.517 * q + 1.0799811857e6 * tm * q)
        b1 = b1 + 0.309 * tm ^ 2 * Sin(241.4518 * q + 359993.7286 * tm * q) + 0.021 * tm ^ 2 * Sin(205.0482 * q + 719987.4571 * tm * q)
        b1 = b1 + 0.004 * tm ^ 2 * Sin(297.861 * q + 4.4526711152e6 * tm * q) + 0.01 * tm ^ 3 * Sin(154.7066 * q + 359993.7286 * tm * q)
        ' The series is scaled by rzet with a negative factor. It is added to the longitude as
        ' arcseconds together with c1 and dksi.
        b1 = -0.005775518 * rzet * b1
        ' nutacja must run before the longitude correction below, because that step reads dksi.
        nutacja()
        epsylon()

        '** dodanie do dlugosci srednia dlugosc i domontowanie ruchu wlasnego b1
        z(1) = z(1) + (c1 + dksi + b1) / 3600.0
        z(1) = z(1) - 360 * Int(z(1) / 360)

        '** precesjia ( c1 = b1=a1=0 tylko na tym przedziale czasowym (-4000.1.1 do +2500.1.1) obserwuje sie  wzrost wynikowego wektora)
        va(1) = va(1) + a1 / 3600.0
        R(1) = rzet
        ' s(1) ends below 1000 after normalisation, which makes index 1 pass sfera's presence
        ' test.
        s(1) = z(1)
    End Sub

End Module
