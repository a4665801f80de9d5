' Turns degree/minute values into two-character strings and signed decimal coordinates, draws the
' program logo on a Graphics surface, and computes a body's position from series coefficient
' tables. All three procedures work through module-level state. wspolrzgeogr reads l1m, l2m, b1m,
' b2m and the hemisphere flags and writes lm and bm. wwp reads v1 and the coefficient tables and
' stores the body's distance in Rz(ipoz); the call with ipoz = 1 sets lzet, bzet and rzet, which
' later calls for other bodies subtract, so it must come first. wstawLogo saves the font and
' cursor, prints the logo, then restores them.
Partial Module Proced
    Public Sub wspolrzgeogr()
        '
        'wspolrzedne geograficzne
        '
        If Math.Abs(l1m) < 100 Then ad = Mid(ng, 2 * l1m + 1, 2) Else ad = Trim(l1m.ToString)
        ' Mid takes the two characters starting at 2*value+1, so l2m = 5 gives characters 11 and
        ' 12 of ng.
        bd = Mid(ng, 2 * l2m + 1, 2)
        ae = Mid(nd, 2 * b1m + 1, 2)
        be = Mid(ng, 2 * b2m + 1, 2)
        ' Degrees plus minutes over 60: 21 and 30 give 21.5, and "W" makes it -21.5.
        lm = l1m + l2m / 60.0
        If dg = "W" Then lm = -lm
        bm = b1m + b2m / 60.0
        If sg = "S" Then bm = -bm
    End Sub

    Sub wstawLogo(ByVal graph As Graphics)
        '
        ' procedura wstawia logo w formach
        '
        Dim i As Single = wiersz
        Dim k As Single = kolumna
        Dim fs As Single = fontSize
        Dim fn As String = fontName
        Dim x As Single
        Dim bm As New Bitmap(IO.Path.Combine(Application.StartupPath, "Astrolog.ico"))


        ' The vertical offset of the logo is cleared for this mode and is also cleared again on
        ' exit.
        If okresowe = "t" And grafik = False Then poziomLogo = 0

        hObraz(IO.Path.Combine(Application.StartupPath, "Astrolog.ico"), _
               CSng(i - 1.0F + poziomLogo), CSng(k - 5), 0.1, graph)
        If lupka Then
            ' When zoomed, skalaF takes the smaller of the two scales, so the logo shrinks with
            ' the tighter axis.
            If skalaX > skalaY Then skalaF = skalaY Else skalaF = skalaX
        Else : skalaF = 1.0
        End If

        ' CShort(True) is -1 in VB, so 462 is subtracted only when AktForm is 2. The bitmap is
        ' opened only to read its height.
        Dim y As Single = CSng((fnhcsrlin + 462 * CShort(AktForm = 2) + bm.Height * 0.1 * skalaX * 12.89 / 16.0 - 11 * skalaY) / 5.5) / skalaY
        bm.Dispose()

        ' CInt(True) is -1 here as well, shifting x left by 600*skalaX only on form 3.
        x = CSng(((fnhpos + 600 * skalaX * CInt(AktForm = 3)) / 7 - 0.6 * skalaF))
        x /= skalaX
        hName("Arial Narrow")
        fontStyl = FontStyle.Italic
        hSize(5.0)
        ' Each character is placed at its own offset, so the letters form a curved line.
        hlocate(y, x)
        hprint("A", graph)
        hlocate(y + 0.4, x + 0.4)
        hprint("S", graph)
        hlocate(y + 0.6, x + 0.95)
        hprint("t", graph)
        hlocate(y + 0.8, x + 1.25)
        hprint("r", graph)
        hlocate(y + 0.9, x + 1.6)
        hprint("o", graph)
        hlocate(y + 1.1, x + 2.05)
        hprint("l", graph)
        hlocate(y + 0.9, x + 2.35)
        hprint("o", graph)
        hlocate(y + 0.7, x + 2.8)
        hprint("g", graph)
        hlocate(y + 0.5, x + 3.35)
        hprint("5", graph)
        hlocate(y + 0.2, x + 3.85)
        hprint(".", graph)
        hlocate(y + 0.05, x + 3.85)
        hprint("0", graph)
        fontStyl = FontStyle.Regular
        ' The saved size, font and cursor are restored so later printing is unaffected.
        hSize(fs)
        hName(fn)
        hlocate(i, k)
        poziomLogo = 0
    End Sub

    Public Sub wwp(ByVal ipoz As Byte)
        Dim i, j, k, lw1, lw As Integer
        Dim a1, a2, a3, a4, a5, a6, a7, a8, a9 As Double
        Dim wsw(5) As Double
        Dim kJ, kS, kP, wsin, wcos As Double
        'wspolrzedne heliocentryczne
        '
        tm = v1 / 365250.0
        ' When elp is 1, Pluto skips the table series and uses only its own branch.
        If Not (elp = 1 And ipoz = 11) Then
            lw1 = 0
            For lw = 1 To 3
                For k = 0 To 5
                    wsw(k) = 0
                    ' True counts as -1, so ipoz 1 maps to row 1, ipoz 2 to 5 to ipoz-1, and ipoz
                    ' 6 to 10 to ipoz-2. For example, ipoz 6 maps to row 4. lw1 keeps counting
                    ' across all coordinates and powers, so each row's terms are stored in one
                    ' run.
                    For i = 1 To petleplanet(ipoz + CShort(ipoz > 1) + CShort(ipoz > 5), lw, k)
                        lw1 = lw1 + 1
                        a1 = tabplan1(ipoz + CShort(ipoz > 1) + CShort(ipoz > 5), lw1)
                        a2 = tabplan2(ipoz + CShort(ipoz > 1) + CShort(ipoz > 5), lw1)
                        a3 = tabplan3(ipoz + CShort(ipoz > 1) + CShort(ipoz > 5), lw1)
                        wsw(k) = wsw(k) + a1 * Math.Cos(a2 + a3 * tm)
                    Next i
                Next k
                ' The sums are combined as a polynomial in tm, with fal added to the constant
                ' term, and the result is scaled down by 1e8.
                p(lw) = (wsw(0) + wsw(1) * tm + fal + wsw(2) * tm ^ 2 + wsw(3) * tm ^ 3 + wsw(4) * tm ^ 4 + wsw(5) * tm ^ 5) / 1.0E+08
            Next lw
        End If
        If ipoz = 1 Then
            ' wspolrzedne heliocentryczne Ziemi (model VSOP87)
            '
            lzet = p(1) - pi2 * Int(p(1) / pi2)
            lzet1 = lzet
            bzet = p(2)
            rzet = p(3)
        ElseIf ipoz < 11 Then
            '
            ' wspolrzedne heliocentryczne pozostalych planet (model VSOP87)
            '
            lpl = p(1) - pi2 * Int(p(1) / pi2)
            bpl = p(2)
            rpl = p(3)
            ' Subtracting the Earth's rectangular coordinates gives the planet's position relative
            ' to the Earth.
            x1 = rpl * Math.Cos(bpl) * Math.Cos(lpl) - rzet * Math.Cos(bzet) * Math.Cos(lzet)
            y1 = rpl * Math.Cos(bpl) * Math.Sin(lpl) - rzet * Math.Cos(bzet) * Math.Sin(lzet)
            z1 = rpl * Math.Sin(bpl) - rzet * Math.Sin(bzet)
        ElseIf ipoz = 11 Then
            '
            'wspolrzedne heliocentryczne Plutona wg ksiazki Meeusa "Astronomical algorithms"
            '
            'liczba wiekow julianskich od epoki J2000
            '
            a6 = v1 / 36525.0
            '
            'srednia dlugosc Jowisza
            '
            a4 = 34.35 + 3034.9057 * a6
            '
            'srednia dlugosc Saturna
            '
            a5 = 50.08 + 1222.1138 * a6
            '
            'srednia dlugosc Plutona
            '
            a9 = 238.96 + 144.96 * a6
            For j = 0 To 2
                wsw(j) = 0
                For i = 1 To 43
                    kJ = tabplut1(43 * j + i)
                    kS = tabplut2(43 * j + i)
                    kP = tabplut3(43 * j + i)
                    wsin = tabplut4(43 * j + i)
                    wcos = tabplut5(43 * j + i)
                    ' q turns the combined degree argument into radians.
                    a2 = (kJ * a4 + kS * a5 + kP * a9) * q
                    wsw(j) = wsw(j) + wsin * Math.Sin(a2) + wcos * Math.Cos(a2)
                Next
            Next
            'L-Plutona
            lpl = 238.956785 + 144.96 * a6 + wsw(0) / 1.0E+06
            ' This wraps the longitude into 0 to 360 degrees, so 370 becomes 10.
            lpl = lpl - 360 * Int(lpl / 360)
            lpl = lpl * q
            'B-Plutona
            bpl = -3.908202 + wsw(1) / 1.0E+06
            bpl = bpl * q
            rpl = 40.7247248 + wsw(2) / 1.0E+07
            'przejscie do wspolrzednych rownikowych
            a7 = 0.397777156
            a8 = 0.917482062
            a1 = rpl * Math.Cos(lpl) * Math.Cos(bpl)
            a2 = rpl * (Math.Sin(lpl) * Math.Cos(bpl) * a8 - Math.Sin(bpl) * a7)
            a3 = rpl * (Math.Sin(lpl) * Math.Cos(bpl) * a7 + Math.Sin(bpl) * a8)
            '
            If elp = 0 Then
                lzet = p(1) - pi2 * Int(p(1) / pi2)
                lzet = lzet - 360 * Int(lzet / 360)
                bzet = p(2)
                rzet = p(3)
                ' Adding pi and negating the latitude turns the Earth's heliocentric direction
                ' into the Sun's direction as seen from the Earth.
                a4 = lzet + pi
                beta = -bzet
                x1 = rzet * Math.Cos(beta) * Math.Cos(a4)
                y1 = rzet * Math.Cos(beta) * Math.Sin(a4)
                z1 = rzet * Math.Sin(beta)
                ' The Sun's vector is rotated into the same equatorial frame as a1 to a3. When elp
                ' is not 0, the x0 to z0 values left over from earlier are used instead.
                x0 = x1 + 0.00000044036 * y1 - 0.000000190919 * z1
                y0 = -0.000000479966 * x1 + 0.917482137087 * y1 - 0.397776982902 * z1
                z0 = 0.397776982902 * y1 + 0.917482137087 * z1
            End If
            ' Pluto's heliocentric vector plus the Sun's geocentric vector gives Pluto's
            ' geocentric vector.
            x1 = a1 + x0
            y1 = a2 + y0
            z1 = a3 + z0
        End If
        ' delta is the length of the final vector, i.e. the body's distance, stored by its index.
        delta = Math.Sqrt(x1 ^ 2 + y1 ^ 2 + z1 ^ 2)
        Rz(ipoz) = delta
    End Sub

End Module
