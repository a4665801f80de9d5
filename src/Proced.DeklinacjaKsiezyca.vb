Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System
Imports System.Drawing
Imports System.Drawing.Drawing2D
Partial Module Proced
    ' ============================================================================
    ' DeklinacjaKsiezyca - Oblicza daty maksymalnej polnocnej i poludniowej
    '                      deklinacji Ksiezyca i zaznacza je na wykresie rocznym
    ' @param graph - obiekt Graphics do rysowania
    ' ============================================================================
	Public Sub DeklinacjaKsiezyca(ByVal graph As System.Drawing.Graphics)
		
		Dim i, k As Integer
		Dim drugidziesmy As Single
		Dim s, ka, ms, mk, mm, dw, df As Double
		Dim b As Byte
		
		' This counts 13.3686 cycles per year from 2000.03, floored. For y = 2024: 23.97 * 13.3686
		' = 320.45, so the count starts at 320. Because of the floor, the first events can fall
		' before the target year. Those fall through both branches below and are not drawn.
		drugidziesmy = CSng((deklar.y - 2000.03) * 13.3686)
		drugidziesmy = VB.Int(drugidziesmy)
		
		deklar.Mp = 0
		deklar.dp = 0
		
		' This sub never assigns deklar.y. The loop ends only when a call inside it moves deklar.y
		' past deklar.yp. If deklar.y already exceeds deklar.yp on entry, nothing is drawn.
		Do While deklar.y <= deklar.yp
			
			' 1336.86 is 100 * 13.3686, so s is the count in centuries: 320 / 1336.86 = 0.2394.
			s = (drugidziesmy / 1336.86)
			
			For k = 1 To 2
				
				' In VB.NET CShort(True) is -1, so "-c * CShort(k = 2)" adds +c only when k = 2
				' and nothing otherwise. Each pair of constants picks the value for k = 1 or k =
				' 2, so changing the sign or the conversion breaks every series below.
				ms = -152.2029 * CShort(k = 2) - 345.6676 * CShort(k = 1) + 333.0705546 * drugidziesmy - 0.0004025 * s * s + (0.00000011 * s * s * s)
				' Int floors, so the result lies in [0, 360) even for negative values; -30 becomes
				' 330.
				ms = ms - 360 * VB.Int(ms / 360)
				' ka multiplies only the terms that contain mk.
				ka = 1 - 0.002516 * s - 0.0000074 * s * s
				mk = -14.8591 * CShort(k = 2) - 1.3951 * CShort(k = 1) + 26.9281592 * drugidziesmy - 0.0000544 * s * s - (0.0000001 * s * s * s)
				mk = mk - 360 * VB.Int(mk / 360)
				mm = -4.6881 * CShort(k = 2) - 186.21 * CShort(k = 1) + 356.9562795 * drugidziesmy + 0.0103126 * s * s + (0.00001251 * s * s * s)
				mm = mm - 360 * VB.Int(mm / 360)
				dw = -325.8867 * CShort(k = 2) - 145.1633 * CShort(k = 1) + 1.4467806 * drugidziesmy - 0.0020708 * s * s - (0.00000215 * s * s * s)
				dw = dw - 360 * VB.Int(dw / 360)
				
				' Successive counts are 27.321582241 days apart, and the k = 2 epoch lies 13.6608
				' days after the k = 1 epoch. Events therefore arrive in time order, alternating k
				' = 1 and k = 2.
				deklar.JDE = -2451562.5897 * CShort(k = 2) - 2451548.9289 * CShort(k = 1) + 27.321582241 * drugidziesmy + 0.000100695 * s * s - (0.000000141 * s * s * s)
				If k = 2 Then
					df = 0.8975 * System.Math.Cos((dw * deklar.q)) - 0.4726 * System.Math.Sin((mm * deklar.q)) - 0.103 * System.Math.Sin((2 * dw * deklar.q)) - 0.0976 * System.Math.Sin((2 * ms - mm) * deklar.q) - 0.0462 * System.Math.Cos((mm - dw) * deklar.q)
					df = df - 0.0461 * System.Math.Cos((mm + dw) * deklar.q) - 0.0438 * System.Math.Sin((2 * ms * deklar.q)) + 0.0162 * ka * System.Math.Sin((mk * deklar.q)) - 0.0157 * System.Math.Cos((3 * dw * deklar.q)) + 0.0145 * System.Math.Sin((mm + 2 * dw) * deklar.q)
					df = df + 0.0136 * System.Math.Cos((2 * ms - dw) * deklar.q) - 0.0095 * System.Math.Cos((2 * ms - mm - dw) * deklar.q) - 0.0091 * System.Math.Cos((2 * ms - mm + dw) * deklar.q) - 0.0089 * System.Math.Cos((2 * ms + dw) * deklar.q) + 0.0075 * System.Math.Sin((2 * mm * deklar.q))
					df = df - 0.0068 * System.Math.Sin((mm - 2 * dw) * deklar.q) + 0.0061 * System.Math.Cos((2 * mm - dw) * deklar.q) - 0.0047 * System.Math.Sin((mm + 3 * dw) * deklar.q) - 0.0043 * ka * System.Math.Sin((2 * ms - mk - mm) * deklar.q) - 0.004 * System.Math.Cos((mm - 2 * dw) * deklar.q)
					df = df - 0.0037 * System.Math.Sin(2 * (ms - mm) * deklar.q) + 0.0031 * System.Math.Sin((dw * deklar.q))
					df = df + 0.003 * System.Math.Sin((2 * ms + mm) * deklar.q) - 0.0029 * System.Math.Cos((mm + 2 * dw) * deklar.q) - 0.0029 * ka * System.Math.Sin((2 * ms - mk) * deklar.q) - 0.0027 * System.Math.Sin((mm + dw) * deklar.q) + 0.0024 * ka * System.Math.Sin((mk - mm) * deklar.q) - 0.0021 * System.Math.Sin((mm - 3 * dw) * deklar.q) + 0.0019 * System.Math.Sin((2 * mm + dw) * deklar.q) + 0.0018 * System.Math.Cos((2 * ms - 2 * mm - dw) * deklar.q) + 0.0018 * System.Math.Sin((3 * dw * deklar.q)) + 0.0017 * System.Math.Cos((mm + 3 * dw) * deklar.q) + 0.0017 * System.Math.Cos((2 * mm * deklar.q)) - 0.0014 * System.Math.Cos((2 * ms - mm) * deklar.q) + 0.0013 * System.Math.Cos((2 * ms + mm + dw) * deklar.q) + 0.0013 * System.Math.Cos((mm * deklar.q)) + 0.0012 * System.Math.Sin((3 * mm + dw) * deklar.q) + 0.0011 * System.Math.Sin((2 * ms - mm + dw) * deklar.q) - 0.0011 * System.Math.Cos(2 * (ms - mm) * deklar.q) + 0.001 * System.Math.Cos((ms + dw) * deklar.q) + 0.001 * ka * System.Math.Sin((mk + mm) * deklar.q) - 0.0009 * System.Math.Sin(2 * (ms - dw) * deklar.q) + 0.0007 * System.Math.Cos((2 * mm + dw) * deklar.q) - 0.0007 * System.Math.Cos((3 * mm + dw) * deklar.q)
				Else
					df = -0.8975 * System.Math.Cos((dw * deklar.q)) - 0.4726 * System.Math.Sin((mm * deklar.q)) - 0.103 * System.Math.Sin((2 * dw * deklar.q)) - 0.0976 * System.Math.Sin((2 * ms - mm) * deklar.q) + 0.0541 * System.Math.Cos((mm - dw) * deklar.q)
					df = df + 0.0516 * System.Math.Cos((mm + dw) * deklar.q) - 0.0438 * System.Math.Sin((2 * ms * deklar.q)) + 0.0112 * ka * System.Math.Sin((mk * deklar.q)) + 0.0157 * System.Math.Cos((3 * dw * deklar.q)) + 0.0023 * System.Math.Sin((mm + 2 * dw) * deklar.q)
					df = df - 0.0136 * System.Math.Cos((2 * ms - dw) * deklar.q) + 0.011 * System.Math.Cos((2 * ms - mm - dw) * deklar.q) + 0.0091 * System.Math.Cos((2 * ms - mm + dw) * deklar.q) + 0.0089 * System.Math.Cos((2 * ms + dw) * deklar.q) + 0.0075 * System.Math.Sin((2 * mm * deklar.q))
					df = df - 0.003 * System.Math.Sin((mm - 2 * dw) * deklar.q) - 0.0061 * System.Math.Cos((2 * mm - dw) * deklar.q) - 0.0047 * System.Math.Sin((mm + 3 * dw) * deklar.q) - 0.0043 * ka * System.Math.Sin((2 * ms - mk - mm) * deklar.q) + 0.004 * System.Math.Cos((mm - 2 * dw) * deklar.q)
					df = df - 0.0037 * System.Math.Sin(2 * (ms - mm) * deklar.q) - 0.0031 * System.Math.Sin((dw * deklar.q))
					df = df + 0.003 * System.Math.Sin((2 * ms + mm) * deklar.q) + 0.0029 * System.Math.Cos((mm + 2 * dw) * deklar.q) - 0.0029 * ka * System.Math.Sin((2 * ms - mk) * deklar.q) - 0.0027 * System.Math.Sin((mm + dw) * deklar.q) + 0.0024 * ka * System.Math.Sin((mk - mm) * deklar.q) - 0.0021 * System.Math.Sin((mm - 3 * dw) * deklar.q) - 0.0019 * System.Math.Sin((2 * mm + dw) * deklar.q) - 0.0006 * System.Math.Cos((2 * ms - 2 * mm - dw) * deklar.q) - 0.0018 * System.Math.Sin((3 * dw * deklar.q)) - 0.0017 * System.Math.Cos((mm + 3 * dw) * deklar.q) + 0.0017 * System.Math.Cos((2 * mm * deklar.q)) + 0.0014 * System.Math.Cos((2 * ms - mm) * deklar.q) - 0.0013 * System.Math.Cos((2 * ms + mm + dw) * deklar.q) - 0.0013 * System.Math.Cos((mm * deklar.q)) + 0.0012 * System.Math.Sin((3 * mm + dw) * deklar.q) + 0.0011 * System.Math.Sin((2 * ms - mm + dw) * deklar.q) + 0.0011 * System.Math.Cos(2 * (ms - mm) * deklar.q) + 0.001 * System.Math.Cos((ms + dw) * deklar.q) + 0.001 * ka * System.Math.Sin((mk + mm) * deklar.q) - 0.0009 * System.Math.Sin(2 * (ms - dw) * deklar.q) - 0.0007 * System.Math.Cos((2 * mm + dw) * deklar.q) - 0.0007 * System.Math.Cos((3 * mm + dw) * deklar.q)
				End If
				
				deklar.jd = deklar.JDE + df
				' dete reads deklar.jd, so it must follow the assignment above.
				If deklar.unic = 1 Then dete()
				
				datakal((3))
				
				If deklar.y = deklar.yp Then
					If deklar.m = 7 And b = 0 And deklar.orient And Not deklar.drukuj Then
                        ' From July on, drawing is shifted by (638, -432) scaled units. b records
                        ' that the shift is in effect, so it is applied once and reversed only
                        ' when going back to June.
                        graph.TranslateTransform(638 * deklar.skalaX, -432 * deklar.skalaY)
						deklar.bmtx = 623 * deklar.skalaX 
						deklar.bmty = -432 * deklar.skalaY 
						b = 1 : deklar.trans = True
					End If
					' A k = 2 event opens a span. Its month and day stay in Mp and dp until the k
					' = 1 event that closes the span.
					If k = 2 Then
						deklar.Mp = deklar.m : deklar.dp = deklar.d : kredka(14)
						' Month columns are 13.091 units apart and day rows 2.854 units apart; m =
						' 3, d = 10 puts the mark at (37.582, 29.94).
						hlocate(11.4 + 13.091 * (deklar.m - 1), 1.4 + 2.854 * deklar.d) : hName("Astrolog1") : hSize(10) : hprint("c", graph)
						deklar.barwa = Color.LimeGreen
						' This takes two characters of deklar.ng, chosen by g: g = 0 takes
						' characters 1-2, g = 5 takes 11-12.
						hlocate(13.3 + 13.09 * (deklar.m - 1), 1.5 + 2.854 * deklar.d) : hName("Arial") : hSize(7) : hprint(VB.Mid(deklar.ng, 2 * deklar.g + 1, 2), graph)
					ElseIf deklar.m = deklar.Mp Then 
						' Span within one month: only the days strictly between the two events get
						' the "`" mark.
						For i = deklar.dp + 1 To deklar.d - 1
							deklar.barwa = Color.LimeGreen
							hlocate(12 + 13.091 * (deklar.m - 1), 1.1 + 2.854 * i) : hName("Astrolog1") : hSize(12) : hprint("`", graph) : hName("Arial") : hSize(7)
						Next i
						kredka(14)
						hlocate(12.75 + 13.091 * (deklar.m - 1), 1.4 + 2.854 * deklar.d) : hName("Astrolog1") : hSize(10) : hprint("b", graph)
						deklar.barwa = Color.LimeGreen
						hlocate(11.5 + 13.091 * (deklar.m - 1), 1.5 + 2.854 * deklar.d) : hName("Arial") : hSize(7) : hprint(VB.Mid(deklar.ng, 2 * deklar.g + 1, 2), graph)
					Else
						' No k = 2 event has occurred yet in this year, so the span starts at day
						' 1 (dp = 0). The x value has no month term, which is the January column.
						' With events about 13.66 days apart, the first one of the year lies in
						' January.
						If deklar.Mp = 0 Then 
							For i = deklar.dp + 1 To deklar.d - 1
								deklar.barwa = Color.LimeGreen
								hlocate(12, 1.1 + 2.854 * i) : hName("Astrolog1") : hSize(12) : hprint("`", graph) : hName("Arial") : hSize(7)
							Next i
							kredka(14)
							hlocate(12.75, 1.4 + 2.854 * deklar.d) : hName("Astrolog1") : hSize(10) : hprint("b", graph)
							deklar.barwa = Color.LimeGreen
							hlocate(11.5, 1.5 + 2.854 * deklar.d) : hName("Arial") : hSize(7) : hprint(VB.Mid(deklar.ng, 2 * deklar.g + 1, 2), graph)
						Else
							' The span crosses a month end. The tail of the previous month (dp + 1
							' to deklar.wd, read after verdat) is drawn first, undoing the
							' half-year shift if that month is June. The current month is then
							' drawn from day 1. Spans last about 13.66 days, so at most one month
							' end is crossed.
							deklar.m = deklar.m - 1
							If deklar.m = 6 And b = 1 And deklar.orient And Not deklar.drukuj Then
								graph.TranslateTransform(-638 * deklar.skalaX, 432 * deklar.skalaY)
								deklar.bmtx = -15 * deklar.skalaX : deklar.bmty = 0 : b = 0 : deklar.trans = True
							End If
							verdat()
							For i = deklar.dp + 1 To deklar.wd
								hlocate(12 + 13.091 * (deklar.m - 1), 1.1 + 2.854 * i) : hName("Astrolog1") : hSize(12) : hprint("`", graph) : hName("Arial") : hSize(7)
							Next i
							deklar.m = deklar.m + 1
							If deklar.m = 7 And b = 0 And deklar.orient And Not deklar.drukuj Then
								graph.TranslateTransform(638 * deklar.skalaX, -432 * deklar.skalaY)
								deklar.bmtx = 623 * deklar.skalaX : deklar.bmty = -432 * deklar.skalaY : b = 1 : deklar.trans = True
							End If
							For i = 1 To deklar.d - 1
								hlocate(12 + 13.091 * (deklar.m - 1), 1.1 + 2.854 * i) : hName("Astrolog1") : hSize(12) : hprint("`", graph)
							Next i
							kredka(14)
							hlocate(12.75 + 13.091 * (deklar.m - 1), 1.4 + 2.854 * deklar.d) : hName("Astrolog1") : hSize(10) : hprint("b", graph)
							deklar.barwa = Color.LimeGreen
							hName("Arial") : hSize(7)
							hlocate(11.5 + 13.091 * (deklar.m - 1), 1.5 + 2.854 * deklar.d)
							hprint(VB.Mid(deklar.ng, 2 * deklar.g + 1, 2), graph)
						End If
					End If
				ElseIf deklar.y > deklar.yp Then 
					' The span runs into the next year. It is drawn in the December column, x = 12
					' + 13.091 * 11 = 156.001, from dp + 1 through day 31.
					For i = deklar.dp + 1 To 31
						hlocate(156.001, 1.1 + 2.854 * i) : hName("Astrolog1") : hSize(12) : hprint("`", graph) : hName("Arial") : hSize(7)
					Next i
				End If
			Next k
			drugidziesmy = drugidziesmy + 1
		Loop 
	End Sub
	
	Public Sub delay()
		
	End Sub
	
	' ============================================================================
	' Dery - Obsluguje polozenie derekcyjne (roznica miedzy czasem miejscowym a czasem
	'        standardowym zamieszkania)
	' ============================================================================
	Public Sub dery()
		
		If deklar.derel = 2 Then
			deklar.lc = deklar.lcrad
			deklar.mt = deklar.mer
			deklar.ptw = deklar.ptwr
			deklar.lm = deklar.lr
			deklar.bm = deklar.br
			deklar.l1m = deklar.l1r
			deklar.l2m = deklar.l2r
			deklar.b1m = deklar.b1r
			deklar.b2m = deklar.b2r
			
			' zet is the residence zone minus the current zone, in hours. Whole-hour values change
			' only g.
			deklar.zet = Val(deklar.sr) - Val(deklar.sc)
			
			If VB.Int(deklar.zet) = deklar.zet Then
				deklar.g = deklar.g + deklar.zet
			Else
				If deklar.liczSekundy Then
					' The same shift with seconds kept. With skd = 15, f = 20, g = 10, zet = 0.5
					' the total is 39015 s, which splits back into 10 h, 50 min, 15 s.
					deklar.skd = deklar.skd + 60 * deklar.f + (3600 * (deklar.g + deklar.zet))
					deklar.g = VB.Int(deklar.skd / 3600)
					deklar.f = VB.Int((deklar.skd - (3600 * deklar.g)) / 60)
					deklar.skd = deklar.skd - (60 * deklar.f) - (3600 * deklar.g)
				Else
					' For a fractional zone the shift is done in minutes. With g = 10, f = 20, zet
					' = 0.5: f = 650, which splits back into g = 10, f = 50.
					deklar.f = deklar.f + (60 * (deklar.g + deklar.zet))
					deklar.g = VB.Int(deklar.f / 60)
					deklar.f = deklar.f - (60 * deklar.g)
					deklar.skd = 0
				End If
				badf()
			End If
			' g can leave the range 0-23 here; g = 1 with zet = -3 gives -2. badg and badd then
			' run on that result.
			badg()
			badd()
			' sc is overwritten only after zet has been taken from it; moving this earlier would
			' make zet zero.
			deklar.sc = deklar.sr
			deklar.dg = deklar.dgr
			deklar.sg = deklar.sgr
			deklar.mpol = deklar.mpor
		End If
		' derel is cleared on every call, so the residence values are copied at most once per
		' setting of derel = 2.
		deklar.derel = 0
	End Sub
	
	' ============================================================================
	' Dete - Calculate Delta T (difference between Terrestrial Dynamical Time and
	'        Univeral Time
	'
	' The year 'b', the month 'a' and the fractional year 'h' are first derived from
	' the julian day in 'deklar.jd'.  Delta T is then evaluated with a polynomial
	' approximation chosen by the range of the year, and stored in 'deklar.dte'
	' in days.
	' ============================================================================
	Public Sub dete()
		
		Dim a, b, c, dzien As Integer
		Dim f As Double
		
		' First calculate which year and month based on the julian day.  This uses the
		' first section of the algorithm in DatKal with many of the same variable names.
		
		'UPGRADE_WARNING: Function Int has been upgraded to behave like VB6 Int function. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="13AA3DAD-6A6A-4901-BD6E-EC4BCB48AA9E"'
		If deklar.jd >= 2299161 Then
			' From this Julian day on, the date is treated as Gregorian and c adds the century
			' correction. Below it, c stays 0.
			c = VB.Int(3 * VB.Int((deklar.jd + 68569) / 36524.25) / 4) - 38
		Else
			c = 0
		End If
		
		Dim d As Long
		Dim e As Integer
		d = CInt(4 * (deklar.jd + c + 1401) + 3)
		
		'UPGRADE_WARNING: Function Int has been upgraded to behave like VB6 Int function. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="13AA3DAD-6A6A-4901-BD6E-EC4BCB48AA9E"'
		e = 5 * VB.Int((d - 1461 * VB.Int(d / 1461)) / 4) + 2
		
		dzien = VB.Int((e - 153 * VB.Int(e / 153)) / 5) + 1
		'UPGRADE_WARNING: Function Int has been upgraded to behave like VB6 Int function. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="13AA3DAD-6A6A-4901-BD6E-EC4BCB48AA9E"'
		a = VB.Int(e / 153) + 2
		
		' Folds the month into 1-12.
		a = a - 12 * (VB.Int(a / 12)) + 1
		'UPGRADE_WARNING: Function Int has been upgraded to behave like VB6 Int function. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="13AA3DAD-6A6A-4901-BD6E-EC4BCB48AA9E"'
		b = VB.Int(d / 1461) - 4716 + VB.Int((14 - a) / 12)
		
		Dim h, t As Double
		' h is the middle of month a; March 2024 gives h = 2024 + 2.5/12 = 2024.208.
		h = b + ((a - 0.5) / 12)
		
		' The branch is chosen by the whole year b, while the polynomials are evaluated at h.
		If b < -500 Then ' This year uses a parabolic equation before 500 BC
			t = (h - 1820) / 100
			deklar.dte = -20 + 32 * (t ^ 2)
		ElseIf b < 500 Then  ' This year uses a polynomial between 500 BC and 500 AD
			t = h / 100
			deklar.dte = 10583.6 - 1014.41 * (t) + 33.78311 * (t ^ 2) - 5.952053 * (t ^ 3) - 0.1798452 * (t ^ 4) + 0.022174192 * (t ^ 5) + 0.0090316521 * (t ^ 6)
		ElseIf b < 1600 Then  ' This year uses a polynomial between 500 AD and 1600 AD
			t = (h - 1000) / 100
			deklar.dte = 1574.2 - 556.01 * (t) + 71.23472 * (t ^ 2) + 0.319781 * (t ^ 3) - 0.8503463 * (t ^ 4) - 0.005050998 * (t ^ 5) + 0.0083572073 * (t ^ 6)
		ElseIf b < 1700 Then  ' This year uses a tabulated equation between 1600 and 1700
			f = h - 1600
			deklar.dte = 120 - 0.9808 * f - 0.01532 * (f ^ 2) + (f ^ 3) / 7129
		ElseIf b < 1800 Then  ' This year uses a tabulated equation between 1700 and 1800
			f = h - 1700
			deklar.dte = 8.83 + 0.1603 * f - 0.0059285 * (f ^ 2) + 0.00013336 * (f ^ 3) - (f ^ 4) / 1174000
		ElseIf b < 1860 Then  ' This year uses a tabulated equation between 1800 and 1860
			f = h - 1800
			deklar.dte = 13.72 - 0.332447 * f + 0.0068612 * (f ^ 2) + 0.0041116 * (f ^ 3) - 0.00037436 * (f ^ 4) + 0.0000121272 * (f ^ 5) - 0.0000001699 * (f ^ 6) + 0.000000000875 * (f ^ 7)
		ElseIf b < 1900 Then  ' This year uses a tabulated equation between 1860 and 1900
			f = h - 1860
			deklar.dte = 7.62 + 0.5737 * f - 0.251754 * (f ^ 2) + 0.01680668 * (f ^ 3) - 0.0004473624 * (f ^ 4) + (f ^ 5) / 233174
		ElseIf b < 1920 Then  ' This year uses a tabulated equation between 1900 and 1920
			f = h - 1900
			deklar.dte = -2.79 + 1.494119 * f - 0.0598939 * (f ^ 2) + 0.0061966 * (f ^ 3) - 0.000197 * (f ^ 4)
		ElseIf b < 1941 Then  ' This year uses a tabulated equation between 1920 and 1941
			f = h - 1920
			deklar.dte = 21.2 + 0.84493 * f - 0.0761 * (f ^ 2) + 0.0020936 * (f ^ 3)
		ElseIf b < 1961 Then  ' This year uses a tabulated equation between 1941 and 1961
			f = h - 1950
			deklar.dte = 29.07 + 0.407 * f - (f ^ 2) / 233 + (f ^ 3) / 2547
		ElseIf b < 1986 Then  ' This year uses a tabulated equation between 1961 and 1986
			f = h - 1975
			deklar.dte = 45.45 + 1.067 * f - (f ^ 2) / 260 - (f ^ 3) / 718
		ElseIf b < 2005 Then  ' This year uses a tabulated equation between 1986 and 2005
			f = h - 2000
			deklar.dte = 63.86 + 0.3345 * f - 0.060374 * (f ^ 2) + 0.0017275 * (f ^ 3) + 0.000651814 * (f ^ 4) + 0.00002373599 * (f ^ 5)
		ElseIf b < 2050 Then  ' This year uses a tabulated equation between 2005 and 2050
			f = h - 2000
			deklar.dte = 62.92 + 0.32217 * f + 0.005589 * (f ^ 2)
		ElseIf b < 2150 Then  ' This year uses a modified parabolic equation after 2050
			t = (h - 1820) / 100
			deklar.dte = -20 + 32 * (t ^ 2) - 0.5628 * (2150 - h)
		Else  ' This year uses a parabolic equation after 2150
			t = (h - 1820) / 100
			deklar.dte = -20 + 32 * (t ^ 2)
		End If
        ' Converts seconds to days. For h = 2024.208 the 2005-2050 branch gives 73.99 s, stored as
        ' 0.000856.
        deklar.dte /= 86400

    End Sub
	
End Module
