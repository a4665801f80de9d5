' Converts stored chart positions by adding or subtracting an offset, picks a day count from
' calendar date bands, and draws a page of azimuth and altitude data. przeliczVedB and
' przeliczVedC do the same work, on s1/w1/xx1 and on s3/w3/xx3, and each acts only when its own
' flag differs from ved. przestrz reads shared module state (positions, flags, date, layout and
' orientation). It works out azimuths and altitudes into local arrays, then uses them for a text
' list, a circular horizon diagram and a rectangular azimuth/altitude grid, in that order.
Option Strict Off
Option Explicit On
Partial Module Proced
	
	Public Sub przeliczVedB()
		
		Dim i As Short
		
		
		' Nothing changes when vedB equals ved. The first branch adds ayaB to s1 and w1 and
		' subtracts it from xx1. The second branch reverses this, using aya worked out from the
		' chart's own date.
		If vedB And Not ved Then
			For i = 1 To 20
				s1(i) = s1(i) + ayaB
				' Wraps the value into [0, 360) because Int floors: -10 gives -10 - 360*(-1) =
				' 350, and 370 gives 10.
				s1(i) = s1(i) - 360 * Int(s1(i) / 360)
				w1(i) = w1(i) + ayaB
				w1(i) = w1(i) - 360 * Int(w1(i) / 360)
			Next 
			For i = 1 To 12
				xx1(i) = xx1(i) - ayaB
				xx1(i) = xx1(i) - 360 * Int(xx1(i) / 360)
			Next 
		ElseIf Not vedB And ved Then 
			
			' datajul and ayanamsa read the shared y, m and d, so the chart's date must be loaded
			' first; this overwrites whatever date those globals held.
			y = yyB
			m = mmB
			d = ddB
			Call datajul()
			Call ayanamsa()
			
			For i = 1 To 20
				s1(i) = s1(i) - aya
				s1(i) = s1(i) - 360 * Int(s1(i) / 360)
				w1(i) = w1(i) - aya
				w1(i) = w1(i) - 360 * Int(w1(i) / 360)
			Next 
			For i = 1 To 12
				xx1(i) = xx1(i) + aya
				xx1(i) = xx1(i) - 360 * Int(xx1(i) / 360)
			Next 
			' aya is cleared after use, so later code does not pick up this chart's value.
			aya = 0
		End If
		
	End Sub
	
	Public Sub przeliczVedC()
		
		Dim i As Short
		
		' Same logic as przeliczVedB, but for the s3/w3/xx3 set, using ayaC and the yy3/mm3/dd3
		' date.
		If vedC And Not ved Then
			For i = 1 To 20
				s3(i) = s3(i) + ayaC
				s3(i) = s3(i) - 360 * Int(s3(i) / 360)
				w3(i) = w3(i) + ayaC
				w3(i) = w3(i) - 360 * Int(w3(i) / 360)
			Next 
			For i = 1 To 12
				xx3(i) = xx3(i) - ayaC
				xx3(i) = xx3(i) - 360 * Int(xx3(i) / 360)
			Next 
		ElseIf Not vedC And ved Then 
			y = yy3
			m = mm3
			d = dd3
			Call datajul()
			Call ayanamsa()
			
			For i = 1 To 20
				s3(i) = s3(i) - aya
				s3(i) = s3(i) - 360 * Int(s3(i) / 360)
				w3(i) = w3(i) - aya
				w3(i) = w3(i) - 360 * Int(w3(i) / 360)
			Next 
			For i = 1 To 12
				xx3(i) = xx3(i) + aya
				xx3(i) = xx3(i) - 360 * Int(xx3(i) / 360)
			Next 
			aya = 0
		End If
		
	End Sub
	
	Public Sub przeliczDni()
		
		' And binds tighter than Or, so each clause is a full year/month/day test. Dates before
		' 1582-10-05 give 0, and each later band adds one at its upper bound, except that 1900 to
		' February 2100 all share 13. Example: y = 1850, m = 5 fails the first three tests and
		' stops at 12.
		If y < 1582 Or y = 1582 And m < 10 Or y = 1582 And m = 10 And d < 5 Then
			julDni = 0
		ElseIf y < 1700 Or y = 1700 And m < 3 Then 
			julDni = 10
		ElseIf y < 1800 Or y = 1800 And m < 3 Then 
			julDni = 11
		ElseIf y < 1900 Or y = 1900 And m < 3 Then 
			julDni = 12
		ElseIf y < 2100 Or y = 2100 And m < 3 Then 
			julDni = 13
		ElseIf y < 2200 Or y = 2200 And m < 3 Then 
			julDni = 14
		ElseIf y < 2300 Or y = 2300 And m < 3 Then 
			julDni = 15
		Else
			julDni = 16
		End If
		
	End Sub
	
	Public Sub przestrz(ByVal graph As System.Drawing.Graphics)
		
		Dim r, ry, r1, r2, e As Single
		Dim x, x2, d, az As Double
		Dim gg As Single
        Dim azy(17) As Double
        Dim wys(17) As Double
		Dim i, j As Short
		Dim krok, kat, kol As Integer
		
		
		trans = True
		tabele = 1
		Call stopka(graph)
		If ved Then Call wykreslAyanamse(graph)
		hSize(9)
		hlocate(14, 1)
		hprint("pozycje azymutalne", graph)
		hprint("", graph)
		Call nutacja()
		Call epsylon()
		' The shift is written into the shared s array itself, so every later use of s in this
		' routine sees the shifted values.
		If ved Then
			For i = 1 To 17
				s(i) = s(i) + aya
				s(i) = s(i) - 360 * Int(s(i) / 360)
			Next 
		End If
		For i = 1 To 2 'nie przeliczam Słońca
			' Only indices 1 and 2 get ygrek computed here, from va, s and eps. The next line
			' takes the arcsine as Atan(x / Sqrt(1 - x*x)). Other indices use ygrek values already
			' present in shared state.
			ygrek(i) = Math.Sin(va(i) * q) * Math.Cos(eps) + Math.Sin(eps) * Math.Cos(va(i) * q) * Math.Sin(s(i) * q)
			ygrek(i) = Math.Atan(ygrek(i) / Math.Sqrt(1 - ygrek(i) * ygrek(i))) / q
		Next 
		
		' Outside this range, indices 6, 11, 12 and 17 are also skipped by every loop below.
		If y >= -1 And y < 2500 Then 'jeżeli w tym okresie
			If wysCer Then
				ygrek(6) = dekpla(1) 'deklin, hel, i rekt. przypisywane
				rek(6) = rekta(1) 'nie są od Ceres!
			End If
			If wysEri Then
				ygrek(12) = dekpla(6)
				rek(12) = rekta(6)
			End If
			If wysChi Then
				ygrek(17) = dekpla(5)
				rek(17) = rekta(5)
			End If
		End If
		
		For i = 1 To 17 '..{przeliczenie pozycji azymutalnych}
			' The same skip test repeats in each loop below. It drops 6, 12 or 17 when that
			' index's flag is off, drops 6, 11, 12 and 17 outside the year range, and always drops
			' 13 to 16. Skipped entries keep azy and wys at 0.
			If ((Not wysCer And i = 6) Or (Not wysEri And i = 12) Or (Not wysChi And i = 17) Or ((i = 6 Or i = 11 Or i = 12 Or i = 17) And (y < -1 Or y >= 2500)) Or (i > 12 And i < 17)) Then GoTo nast
			If i < 3 Then '..{Księżyc, Słońce i planety}
				x1 = Math.Cos(eps) * Math.Cos(va(i) * q) * Math.Sin(s(i) * q) - Math.Sin(eps) * Math.Sin(va(i) * q)
				d = Math.Cos(va(i) * q) * Math.Cos(s(i) * q)
				' Atan alone covers only half a turn. CDbl(True) is -1 in VB, so the next two
				' lines add pi when d < 0, and 2*pi when x1 < 0 with d > 0. Example: x1 = -1, d =
				' 1 gives -pi/4 + 2*pi = 7*pi/4.
				rek(i) = Math.Atan(x1 / d)
				rek(i) = rek(i) - pi * CDbl(d < 0)
				rek(i) = rek(i) - pi2 * CDbl(x1 < 0 And d > 0)
				rek(i) = rek(i) / q 'rektascensja
			Else '..{punkty: ASC, MC, FPA itd...}
				' For index 3 and up, rek must already hold a value; x1 only mirrors it here.
				x1 = rek(i)
			End If
			' Angle from rek to lc, wrapped into [0, 360) before the azimuth formula uses it.
			d = lc - rek(i)
			d = d - 360 * Int(d / 360)
			az = Math.Sin(d * q) / (Math.Cos(d * q) * Math.Sin(bm * q) - Math.Tan(ygrek(i) * q) * Math.Cos(bm * q))
			az = Math.Atan(az)
			' Same quadrant trick as for rek, keyed on the sign of the denominator and of
			' Math.Sin(d * q).
			az = az - pi * CDbl(Math.Cos(d * q) * Math.Sin(bm * q) - Math.Tan(ygrek(i) * q) * Math.Cos(bm * q) < 0)
			az = az - pi2 * CDbl(Math.Cos(d * q) * Math.Sin(bm * q) - Math.Tan(ygrek(i) * q) * Math.Cos(bm * q) > 0 And Math.Sin(d * q) < 0)
			az = az / q 'azymut
			' Turns the azimuth by 180 and wraps it, e.g. az = 270 becomes 90.
			azy(i) = az + 180 - 360 * Int((az + 180) / 360)
			wys(i) = Math.Sin(bm * q) * Math.Sin(ygrek(i) * q) + Math.Cos(bm * q) * Math.Cos(ygrek(i) * q) * Math.Cos(d * q)
			' Arcsine again via Atan, so the altitude lies in -90..+90.
			wys(i) = Math.Atan(wys(i) / Math.Sqrt(1 - wys(i) * wys(i))) / q
nast: 
		Next 
		
		For i = 1 To 17 '..{wypisywanie ykw przyziomnikowych}
			If ((Not wysCer And i = 6) Or (Not wysEri And i = 12) Or (Not wysChi And i = 17) Or ((i = 6 Or i = 11 Or i = 12 Or i = 17) And (y < -1 Or y >= 2500)) Or (i > 12 And i < 17)) Then GoTo nast1
			' x1 is loaded with the azimuth because drukujPozycje is passed only the index.
			x1 = azy(i)
			drukujPozycje(i, 5, graph)
			Call hlocate(wiersz + 2.363633, 1)
nast1: 
		Next 
		
		hName("Arial")
		Call kredka(16)
		Call hlocate(wiersz + 1, 1)
		hprint("wysokość nad horyzontem", graph)
		hprint("", graph)
		For i = 1 To 17
			If ((Not wysCer And i = 6) Or (Not wysEri And i = 12) Or (Not wysChi And i = 17) Or ((i = 6 Or i = 11 Or i = 12 Or i = 17) And (y < -1 Or y >= 2500)) Or (i > 12 And i < 17)) Then GoTo nast2
			Call barwa2(i)
			x1 = Math.Abs(wys(i))
			' Splits the absolute altitude into degrees, minutes and rounded seconds: 12.5125
			' gives a = 12, d = 30.75, b = 30 and c = Int(45 + 0.5) = 45. The sign is printed
			' separately below.
			d = 60 * (x1 - Int(x1))
			c(i) = CShort(Int(60 * (d - Int(d)) + 0.5))
			a(i) = CShort(Int(x1))
			b(i) = CShort(Int(d))
			Call acd360(i)
			hName("Astrolog1")
			hprint(Mid(pla, i, 1), graph)
			Call kredka(16)
			hName("Arial")
			' Because CDbl(True) is -1, this adds 0.2 to the column for negative altitudes and 1
			' for single-digit degrees.
			Call hlocate(wiersz, kolumna - 0.2 * CDbl(wys(i) < 0) - CDbl(Math.Abs(wys(i)) < 10))
			If wys(i) > 0 Then
				hprint("+", graph)
			ElseIf wys(i) < 0 Then 
				hprint("-", graph)
			End If
			Call hlocate(wiersz, kolumna - 0.5 - 0.3 * CDbl(wys(i) < 0) + 0.5 * CDbl(Math.Abs(wys(i)) < 10))
			' Str leaves a leading space for non-negative numbers, so Right(..., 2) gives two
			' characters for 0 to 99.
			hprint(Right(Str(a(i)), 2), graph)
			hSize(10)
			Call hlocate(wiersz, kolumna - 0.5)
			hprint("°", graph)
			hSize(9)
			Call hlocate(wiersz, kolumna)
			' ng is read in two-character slices, so b selects characters 2*b+1 and 2*b+2.
			hprint(Mid(ng, 2 * b(i) + 1, 2), graph)
			Call hlocate(wiersz, kolumna - 0.5)
			hName("Astrolog1")
			hprint("@", graph)
			hName("Arial")
			Call hlocate(wiersz, kolumna - 0.5)
			hprint(Mid(ng, 2 * c(i) + 1, 2), graph)
			Call hlocate(wiersz, kolumna - 0.5)
			hName("Astrolog1")
			hprint("V", graph)
			Call hlocate(wiersz + 2.363633, 1)
nast2: 
		Next 
		
		hName("Arial")
		'..{rysowanie osi horyzontalnego i azymutalnego układu współrzędnych}
		gg = 0.7869416
		' CShort(True) is -1, so with orient set and drukuj clear the centre moves to (361, 248)
		' instead of (409, 230). The compass labels below shift by the same rule.
		kol = 409 + 48 * CShort((orient And Not drukuj))
		kat = 230 - 18 * CShort((orient And Not drukuj))
		hDraw(2)
		barwa = Color.Gray
        Call hline(kol + 50, kat, kol - 50, kat, graph)
        Call hline(kol, kat + 50, kol, kat - 50, graph)
		hDraw(1)
		Call kredka(16)
		hlocate(30.8 - 3.3 * CDbl((orient And Not drukuj)), 58.6 + 6.9 * CDbl((orient And Not drukuj)))
		hprint("N", graph)
		hlocate(41.6 - 3.3 * CDbl((orient And Not drukuj)), 66.8 + 6.9 * CDbl((orient And Not drukuj)))
		hprint("E", graph)
		hlocate(52.5 - 3.3 * CDbl((orient And Not drukuj)), 58.6 + 6.9 * CDbl((orient And Not drukuj)))
		hprint("S", graph)
		hlocate(41.6 - 3.3 * CDbl((orient And Not drukuj)), 50 + 6.9 * CDbl((orient And Not drukuj)))
		hprint("W", graph)
		' With gg, these radii are about 189.6 and 182.6. The loop draws 36 ticks between them,
		' one every 10 degrees.
		r1 = 241 * gg
		r2 = 232 * gg
		For krok = 10 To 360 Step 10
			x = kol - fnx(r1, krok)
            d = kat + fny(r1, krok)
			x2 = kol - fnx(r2, krok)
            az = kat + fny(r2, krok)
            Call hline(x, d, x2, az, graph)
		Next krok
		Call hlocate(5.0# - 3.27 * CDbl((orient And Not drukuj)), 58.7 + 6.86 * CDbl((orient And Not drukuj)))
		hprint("0", graph)
		hSize(10)
		Call hlocate(wiersz, kolumna - 0.5)
		hprint("°", graph)
		hSize(9)
		Call hlocate(41.6 - 3.27 * CDbl((orient And Not drukuj)), 87.0# + 6.86 * CDbl((orient And Not drukuj)))
		hprint("90", graph)
		hSize(10)
		Call hlocate(wiersz, kolumna - 0.5)
		hprint("°", graph)
		hSize(9)
		Call hName("Arial")
		Call hlocate(78.1 - 3.27 * CDbl((orient And Not drukuj)), 57.7 + 6.86 * CDbl((orient And Not drukuj)))
		hprint("180", graph)
		hSize(10)
		Call hlocate(wiersz, kolumna - 0.5)
		hprint("°", graph)
		hSize(9)
		Call hlocate(41.6 - 3.27 * CDbl((orient And Not drukuj)), 27.8 + 6.86 * CDbl((orient And Not drukuj)))
		hprint("270", graph)
		hSize(10)
		Call hlocate(wiersz, kolumna - 0.5)
		hprint("°", graph)
		hSize(9)
		
		' From here krok is the inward step per stacking level, not a loop counter.
		krok = 28
		For i = 1 To 17 '..{rysowanie planet i szyki}
			If ((Not wysCer And i = 6) Or (Not wysEri And i = 12) Or (Not wysChi And i = 17) Or ((i = 6 Or i = 11 Or i = 12 Or i = 17) And (y < -1 Or y >= 2500)) Or (i > 12 And i < 17)) Then GoTo nast3
			' The small circle marks the exact azimuth on the ring, while the symbol itself may be
			' pushed inward.
			mx = kol + fnx(236 * gg, azy(i))
            ny = kat + fny(236 * gg, azy(i))
            Call barwa2(i)
            Call okrag(mx, ny, 1, barwa, graph)
            r = 213 * gg
            ry = 216 * gg
            mx = kol + fnx(r, azy(i))
            ny = ry + fny(ry, azy(i))
            ' a(i) held degrees of altitude earlier; it is reset here and reused as the stacking
            ' level of symbol i.
            a(i) = 0
nast7: 
            ' Checks each earlier shown j on the same level. The allowed gap is 8 + level degrees,
            ' or half a degree less when i is above 14. The 360 - gap test catches pairs across 0,
            ' e.g. 358 and 3 differ by 355 > 352. After a bump the scan restarts at j = 1, since
            ' the new level may clash with a symbol already checked.
            For j = 1 To i - 1
                If ((Not wysCer And j = 6) Or (Not wysEri And j = 12) Or (Not wysChi And j = 17) Or ((j = 6 Or j = 11 Or j = 12 Or j = 17) And (y < -1 Or y >= 2500)) Or (j > 12 And j < 17)) Then GoTo nast12
                az = CSng(8 + a(i) + 0.5 * CDbl(i > 14))
                e = 360 - az
                If (Math.Abs(azy(i) - azy(j)) < az And a(i) = a(j)) Or (Math.Abs(azy(i) - azy(j)) > e And a(i) = a(j)) Then
                    a(i) = CShort(a(i) + 1)
                    GoTo nast7
                End If
nast12:
            Next j
            ' Each level moves the symbol 28 units toward the centre.
            mx = kol + fnx(r - krok * a(i), azy(i))
            ny = kat + fny(ry - krok * a(i), azy(i))
            gumuj = True
            Call rysujPlanety(i, graph)
nast3:
        Next i

        hName("Times New Roman")
        hSize(7.5!)
        fontStyl = FontStyle.Regular
        hgruba(1)
        barwa = atrament
        Call okrag(kol, kat, r1, atrament, graph)
        Call okrag(kol, kat, r2, atrament, graph)

        ' This shift applies to all drawing until ResetTransform below; bmtx, bmty and trans
        ' record it.
        If orient And Not drukuj Then
            graph.TranslateTransform(600 * skalaX, -450 * skalaY)
            bmtx = CInt(600 * skalaX)
            bmty = CInt(-450 * skalaY)
            trans = True
        End If
        Call hlocate(82.5, 1)
        hprint("N", graph)
        Call hlocate(82.5, 23)
        hprint("E", graph)
        Call hlocate(82.5, 44.8)
        hprint("S", graph)
        Call hlocate(82.5, 66.4)
        hprint("W", graph)
        Call hlocate(82.5, 88.3)
        hprint("N", graph)
        AktForm = 2

        '..{rysowanie kwadratu azymutalnego}
        barwa = Color.Gray
        ' The grid is 612 units wide for 360 degrees (1.7 per degree) and 432 units high for 180
        ' degrees of altitude (2.4 per degree). Solid lines every 90 degrees fall at x = 158, 311
        ' and 464.
        Call hline(5, 0, 617, 0, graph)
        Call hline(5, 216, 617, 216, graph)
        Call hline(5, 432, 617, 432, graph)
        Call hline(5, 0, 5, 432, graph)
        Call hline(158, 0, 158, 432, graph)
        Call hline(311, 0, 311, 432, graph)
        Call hline(464, 0, 464, 432, graph)
        Call hline(617, 0, 617, 432, graph)
        ' Dotted lines every 24 units, i.e. every 10 degrees of altitude.
        For r = 0 To 432 Step 24
            Call hlindot(5, r, 617, r, graph)
        Next r
        For i = 0 To 36
            barwa = Color.Gray
            Call hlindot(5 + 17 * i, 0, 5 + 17 * i, 432, graph)
            ' Only every third line gets a label, i.e. one each 30 degrees.
            If i - 3 * Int(i / 3) = 0 Then
                hName("Times New Roman")
                barwa = atrament
                hSize(7.5!)
                Call hlocate(80.1, 0.5 + 2.42 * i - 0.5 * CDbl(i = 0))
                kat = 10 * i
                hprint(Trim(CStr(kat)), graph)
                hSize(10)
                Call hName("Arial")
                Call hlocate(wiersz, kolumna - 0.5)
                hprint("°", graph)
            End If
        Next i
        For i = -9 To 9 'wysokosc nad horyzontem
            hName("Times New Roman")
            hSize(7.5!)
            ' i runs from -9 to 9 for altitudes -90 to +90, and the row moves by 4.35 per step.
            Call hlocate(39.1 - 4.35 * i, 89.5 - 0.3 * CDbl(i < 0) - 1.1 * CDbl(i = 0))
            If i < 0 Then
                hprint("-", graph)
            ElseIf i > 0 Then 
                hprint("+", graph)
            Else
                hprint(" ", graph)
            End If
            Call hlocate(wiersz, kolumna - 0.2)
            hprint(Right(Str(Math.Abs(10 * i)), 2), graph)
            hSize(10)
            hName("Arial")
            Call hlocate(wiersz, kolumna - 0.5)
            hprint("°", graph)
        Next i
        hSize(16)
        ' Because the loop runs in reverse, lower indices are drawn last and end up on top where
        ' symbols overlap.
        For i = 17 To 1 Step -1
            If ((Not wysCer And i = 6) Or (Not wysEri And i = 12) Or (Not wysChi And i = 17) Or ((i = 6 Or i = 11 Or i = 12 Or i = 17) And (y < -1 Or y >= 2500)) Or (i > 12 And i < 17)) Then GoTo nast6
            Call barwa2(i)
            ' Marks go on the bottom edge at x = 5 + 1.7*azy and on the right edge at y = 216 -
            ' 2.4*wys; azy = 90 and wys = 30 give 158 and 144.
            Call okrag(5.0# + 1.7 * azy(i), 432, 1, barwa, graph)
            Call okrag(617.0#, 216.0# - 2.4 * wys(i), 1, barwa, graph)
            Call hlocate(38.4 - 0.436 * wys(i), 0.2426 * azy(i) - 0.2)
            hSize(16)
            hName("Astrolog1")
            hprint(Mid(pla, i, 1), graph)
nast6: '..{wypisywanie stopki}
        Next i
        Call kredka(16)
        hSize(6.5!)
        hName("Arial")
        Call hlocate(83, 1)
        hprint(copy, graph)
        ' Undoes the translation set for the grid, so later drawing uses the normal origin.
        If orient And Not drukuj Then
            graph.ResetTransform()
            bmtx = 0
            bmty = 0
            trans = False
        End If
        Call przyciski()

    End Sub
	
	
End Module
