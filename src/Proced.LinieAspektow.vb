' Draws two parts of a chart on the given Graphics: a small framed table of three day indices, and
' the aspect lines between chart points. Leonowe overrides a block of Deklar settings and runs
' konplan three times and badajHoryzont to get positions for today, today at noon and tomorrow at
' noon. It then restores those settings, derives three indices, prints them and stores them in
' Deklar.leon. linieAspektow places each enabled point on the chart circle, pairs it with points
' of the same chart or of a second chart on an inner circle, and draws a line styled by aspect
' when the separation falls within the orb. Both methods read their inputs and leave their results
' in the shared Deklar state.
Partial Module Proced

	Public Sub Leonowe(graph As Graphics)
		Dim q(3) As Double, q1 As Double
		Dim dom2, dom, epaz As Integer
		' Keeps the caller's settings so they can be put back after the temporary calculation mode
		' below; each one saved here is restored after badajHoryzont.
		Dim aw0 As String = Deklar.aw, bw0 As String = Deklar.bw, lw0 As String = Deklar.lw
		Dim ekon0 As Byte = Deklar.ekon, ezac0 As Byte = Deklar.ezac, kszu0 As Byte = Deklar.kszu, lszu0 As Byte = Deklar.lszu, ld0 As Byte = Deklar.ld
		Deklar.aw = "4" : Deklar.bw = "Leonowe" : Deklar.lw = "f" : Deklar.kszu = 2 : Deklar.lszu = 1
		Deklar.ekon = 1 : Deklar.ezac = 0 : Deklar.elekt = 0 : schowek()
		' Position s(2) from this first pass becomes q(1), the start-of-day reference used by the
		' lower branch of the step calculation.
		Deklar.ld = 1 : Deklar.ebad = -1 : konplan("konplaelekt") 'obliczenie Słońca i Księżyca dla dnia bieżącego
		Deklar.j1bior = Deklar.jd : Deklar.d1bior = Deklar.d : Deklar.m1bior = Deklar.m : Deklar.y1bior = Deklar.y
		Dim g = Deklar.g : Dim f = Deklar.f : Dim sc = Deklar.sc
		q(1) = Deklar.s(2)
		' Each konplan call overwrites Deklar.s and Deklar.jd, so each result is copied into q or
		' a *bior field before the next call.
		Deklar.ebad = 1 : Deklar.ekon = 1 : Deklar.ld = 7 : konplan("konplaelekt")	'wyliczenie Słońca dla dnia bieżącego - noon
		Deklar.jbior = Deklar.jd
		q(2) = Deklar.s(2)
		' q(3), tomorrow's noon position, is the reference used by the upper branch of the step
		' calculation.
		Deklar.ld = 1 : Deklar.ekon = 1 : konplan("konplaelekt")	'obliczenie dla jutra - noon
		Deklar.j2bior = Deklar.jd
		q(3) = Deklar.s(2)
		Deklar.ipoz = 2 : Deklar.jd3 = Deklar.jdpam : Deklar.jk = 0 : badajHoryzont() 'szukanie koniunkcji słońca z horyzontem w dobie natalnej
		Deklar.elekt = 1 : schowek()
		' dom stays 0 when Deklar.ha90 is set; a 0 is printed as blank spaces instead of a number.
		If Deklar.ha90 Then dom = 0 Else dom = Deklar.jk + 1
		Deklar.aw = aw0 : Deklar.bw = bw0 : Deklar.lw = lw0 : Deklar.ekon = ekon0 : Deklar.ezac = ezac0
		Deklar.kszu = kszu0 : Deklar.lszu = lszu0 : Deklar.ld = ld0 : Deklar.elekt = 0
		' Separation s(2)-s(1) is folded into [0,360) by subtracting whole turns, e.g. -30 becomes
		' 330. Deklar.s holds whatever the last calculation left there.
		Dim qdom1, qdom2 As Double : qdom1 = 0 : q1 = Deklar.s(2) - Deklar.s(1) : q1 = q1 - 360 * Int(q1 / 360)
		' At 180 or more the step counts down from 28 against the distance still to q(3); below
		' 180 it counts up from 1 against the distance already covered since q(1).
		If q1 >= 180 Then
			qdom2 = q(3) - Deklar.s(2) : qdom2 = qdom2 - 360 * Int(qdom2 / 360)
			For dom2 = 28 To 15 Step -1
				' Step widths grow by half a degree: 8.5, 9, 9.5, and so on. The fourteen steps
				' add up to 164.5.
				qdom1 = qdom1 + 8 + 0.5 * (29 - dom2)
				If qdom1 > qdom2 Then Exit For
			Next
			' If no step exceeds the distance, the loop leaves dom2 at 14, so it is clamped back
			' to 15 to stay in the 15..28 half.
			If dom2 = 14 Then dom2 = dom2 + 1
		Else
			qdom2 = Deklar.s(2) - q(1) : qdom2 = qdom2 - 360 * Int(qdom2 / 360)
			' Example: qdom2 = 20 gives running sums 8.5, 17.5, 27, so the loop stops at dom2 = 3.
			For dom2 = 1 To 14
				qdom1 = qdom1 + 8 + 0.5 * dom2
				If qdom1 > qdom2 Then Exit For
			Next
			' Falling off the loop leaves dom2 at 15, which is clamped to 14 to stay in the 1..14
			' half.
			If dom2 = 15 Then dom2 = dom2 - 1
		End If
		' epaz is the first index whose Deklar.pasmo bound exceeds s(2); if none does, the loop
		' leaves it at 29.
		For epaz = 1 To 28
			If Deklar.s(2) < Deklar.pasmo(epaz) Then Exit For
		Next
		Deklar.AktForm = 1 : hName("Arial") : hSize(9) : kredka(16) : Dim kx, ky As Single
		' A true comparison is -1 in VB, so "- kx * (typ = 2)" adds kx. The whole block shifts
		' right by 34.4 and down by 14.5 for typ 2, and further by 21.43 when aspdom is set with
		' typ 1.
		kx = 34.4F : ky = 14.5F : hlocate(86.8R - kx * (Deklar.typ = 2), 3 - ky * (Deklar.typ = 2) - 21.428571428571427R * (Deklar.aspdom And Deklar.typ = 1)) : hprint("księżycowe", graph) : hSize(8)
		hlocate(Deklar.wiersz + 3.9R, 3 - ky * (Deklar.typ = 2) - 21.428571428571427R * (Deklar.aspdom And Deklar.typ = 1)) : hprint("doba", graph)
		' Two-digit values are moved 0.7 to the left so they line up with single-digit ones.
		hlocate(Deklar.wiersz, 11R + 0.7R * (dom > 9) - ky * (Deklar.typ = 2) - 21.428571428571427R * (Deklar.aspdom And Deklar.typ = 1))
		If dom > 0 Then hprint(Trim$(Str$(dom)), graph) Else hprint("  ", graph)
		Deklar.leon(1) = dom : hlocate(Deklar.wiersz + 2R, 3 - ky * (Deklar.typ = 2) - 21.428571428571427R * (Deklar.aspdom And Deklar.typ = 1)) : hprint("dom", graph)
		hlocate(Deklar.wiersz, 11R + 0.7R * (dom2 > 9) - ky * (Deklar.typ = 2) - 21.428571428571427R * (Deklar.aspdom And Deklar.typ = 1)) : hprint(Trim$(Str$(dom2)), graph)
		Deklar.leon(2) = dom2 : hlocate(Deklar.wiersz + 2R, 3 - ky * (Deklar.typ = 2) - 21.428571428571427R * (Deklar.aspdom And Deklar.typ = 1)) : hprint("pasmo", graph)
		hlocate(Deklar.wiersz, 11R + 0.7R * (epaz > 9) - ky * (Deklar.typ = 2) - 21.428571428571427R * (Deklar.aspdom And Deklar.typ = 1)) : hprint(Trim$(Str$(epaz)), graph) : Deklar.leon(3) = epaz
		' The frame origin uses the same -1-for-true shifts: for typ 2, rx becomes 657 and ry
		' becomes 105.
		Dim rx, ry As Integer : rx = 469 - 188 * (Deklar.typ = 2) : ry = 4 - 101 * (Deklar.typ = 2) - 157 * (Deklar.aspdom And Deklar.typ = 1)
		' Three lines at rx, rx+22 and rx+62 span ry to ry+84, which is 91 with the aspdom offset.
		' Two closing lines follow, plus a divider at ry+54 between rx+22 and rx+62.
		hline(ry, rx, ry + 84 + 7 * (Deklar.aspdom And Deklar.typ = 1), rx, graph)
		hline(ry, rx + 22, ry + 84 + 7 * (Deklar.aspdom And Deklar.typ = 1), rx + 22, graph)
		hline(ry, rx + 62, ry + 84 + 7 * (Deklar.aspdom And Deklar.typ = 1), rx + 62, graph)
		hline(ry, rx, ry, rx + 62, graph) : hline(ry + 84 + 7 * (Deklar.aspdom And Deklar.typ = 1), rx, ry + 84 + 7 * (Deklar.aspdom And Deklar.typ = 1), rx + 62, graph)
		hline(ry + 54, rx + 22, ry + 54, rx + 62, graph)
	End Sub

Public Sub linieAspektow(ByVal graph As Graphics)
	Dim ab As Double, ax0 As Short, dl0 As Double, dl As Single = 1
	If Deklar.typ > 1 Then
		' Gives 3, 4 or 5 for amax below, equal to or above 2. For a single chart ax0 stays 0,
		' which feeds the k1 values set for the 45, 180 and 150 degree lines.
		ax0 = -3 * (Deklar.amax < 2) - 4 * (Deklar.amax = 2) - 5 * (Deklar.amax > 2)
		' In magnified view the inner ring offset of 6 is scaled by o1/228.
		If Deklar.lupa Then dl = Deklar.o1 / 228
		' Second-chart points are plotted on this inner circle of radius o4-6*dl, rotated by ab
		' instead of dl0.
		okrag(Deklar.m0, Deklar.n0, Deklar.o4 - 6 * dl, Deklar.atrament, graph) : ab = 90 - Deklar.xx2(1)
	End If
	dl0 = 90 - Deklar.xx1(1) 'rysowanie planet i antyplanet
	' The loop runs to 20 by default, to 6 for "planetoidy" and to 38 for lw "q" or "g"; with
	' both, it runs to 24.
	For j1 As Short = 1 To 20 + 14 * (Left$(Deklar.horoskop, 10) = "planetoidy") - 18 * (Deklar.lw = "q" Or Deklar.lw = "g")
		If Not (Deklar.lw = "q" Or Deklar.lw = "g") Then
			If Left$(Deklar.horoskop, 10) = "planetoidy" Then
				' Beyond the house-system, visibility-flag, selection, year-range (-1 to 2499),
				' "%"/Projekt, 1000-sentinel and chart-kind rules in this filter, j1 = 12 lowers
				' the ip1 threshold by one.
				If j1 = 1 And Deklar.wysCer Or j1 = 6 And Deklar.wysEri Then Continue For
			ElseIf ((j1 = 13 Or j1 = 14 Or j1 > 18) And Deklar.bezdom1 = "t") OrElse
			  ((Deklar.typ = 2) And Not Deklar.WybranaPlaneta(Deklar.tpd, j1)) OrElse
			  ((j1 = 6 And Not Deklar.wysCer) Or (j1 = 12 And Not Deklar.wysEri) Or
			  (j1 = 16 And Not Deklar.wysCzK) Or (j1 = 17 And Not Deklar.wysChi) Or
			  (j1 = 19 And Not Deklar.wysVtx) Or (j1 = 20 And Not Deklar.wysPkt And Deklar.horoskop <> "horarna")) OrElse
			  (((j1 = 6 Or j1 = 11 Or j1 = 12 Or j1 = 17) And (Deklar.typ = 2 Or ((Deklar.typ > 2) And Deklar.nieradixB <> "Projekt" And Deklar.nieradixB <> "Kontakt" And Deklar.nieradixB <> "Wektor chwili"))) And (Deklar.yy1 < -1 Or Deklar.yy1 >= 2500)) OrElse
			  ((Deklar.lw = "%" Or ((Deklar.typ > 2) And Deklar.nieradixB = "Projekt")) And (j1 > 14 Or ((Deklar.ir1 = 1) And ((j1 > Deklar.ip1 + (j1 = 12)) And j1 < 13 Or (j1 = 6 And Deklar.ip1 < 12))))) OrElse
			  ((j1 = 6 Or j1 = 11 Or j1 = 12 Or j1 = 17) And Deklar.s1(j1) = 1000) OrElse
			  (Deklar.horoskop = "mundoskop" And j1 > 12 And Not j1 = 17) OrElse
			  (Deklar.horoskop = "antiscia" And (j1 = 6 Or (j1 > 8 And j1 < 13) Or j1 = 16 Or j1 = 17 Or j1 = 19)) OrElse
			  (Not Deklar.pewu(j1) And Deklar.horoskop = "figuryEfem" Or Not Deklar.pewuEfem(j1) And Deklar.horoskop = "horefemer" And Deklar.bw = "optimum") Then
				Continue For
			End If
		End If

		' The point is placed at radius o4 and angle dl0 or ab plus its longitude, measured from
		' the centre m0, n0.
		If Deklar.typ = 1 Then
			Deklar.mi = Deklar.m0 - fnx(Deklar.o4, dl0 + Deklar.s1(j1))
			Deklar.ni = Deklar.n0 + fny(Deklar.o4, dl0 + Deklar.s1(j1))
		ElseIf Deklar.lw = "q" Then
			Deklar.mi = Deklar.m0 - fnx(Deklar.o4, dl0 + Deklar.parab(j1))
			Deklar.ni = Deklar.n0 + fny(Deklar.o4, dl0 + Deklar.parab(j1))
		ElseIf Deklar.lw = "g" Then
			Deklar.mi = Deklar.m0 - fnx(Deklar.o4, dl0 + Deklar.pa(j1))
			Deklar.ni = Deklar.n0 + fny(Deklar.o4, dl0 + Deklar.pa(j1))
		Else
			Deklar.mi = Deklar.m0 - fnx(Deklar.o4, ab + Deklar.s1(j1))
			Deklar.ni = Deklar.n0 + fny(Deklar.o4, ab + Deklar.s1(j1))
		End If
		' With kolor 0 every dot is black. In the other modes, barwa2 sets Deklar.barwa, which
		' okrag reads right after.
		If Deklar.kolor = 0 Then
			Deklar.barwa = Color.Black
		ElseIf Left$(Deklar.horoskop, 10) = "planetoidy" Then
			barwa2(17)
		ElseIf Deklar.lw = "q" Or Deklar.lw = "g" Then
			barwa2(14)
		Else
			barwa2(j1)
		End If
		okrag(Deklar.mi, Deklar.ni, 1, Deklar.barwa, graph)
		Deklar.barwa = Deklar.atrament
		' For typ 1 the bound is j1-1, so each unordered pair of one chart is visited once; for
		' example, j1 = 5 gives j2 = 1..4. For typ above 1, all 20 points of the second chart are
		' visited.
		For j2 As Short = 1 To (1 - j1) * (Deklar.typ = 1) - 20 * (Deklar.typ > 1)
			' Reset before the filter, so a skipped pair records no aspect in the magnified table.
			If Deklar.lupa Then Deklar.tabAsp(j1, j2) = 0
			If Left$(Deklar.horoskop, 10) = "planetoidy" Then
				If j2 = 1 And Deklar.wysCer Or j2 = 6 And Deklar.wysEri Then Continue For
			ElseIf ((j2 = 13 Or j2 = 14 Or j2 > 18) And Deklar.bezdom1 = "t") OrElse
			  ((j2 = 6 And Not Deklar.wysCer) Or (j2 = 12 And Not Deklar.wysEri) Or
			  (j2 = 16 And Not Deklar.wysCzK) Or (j2 = 17 And Not Deklar.wysChi) Or
			  (j2 = 19 And Not Deklar.wysVtx) Or (j2 = 20 And Not Deklar.wysPkt And Deklar.horoskop <> "horarna")) OrElse
			  ((j2 = 6 Or j2 = 11 Or j2 = 12 Or j2 = 17) And ((Deklar.typ = 1 And Deklar.lw <> "%" And Deklar.lw <> "k" And (Deklar.yy1 < -1 Or Deklar.yy1 >= 2500)) Or
			  (Deklar.typ > 1 And Deklar.nieradixA <> "Projekt" And Deklar.nieradixA <> "Kontakt" And Deklar.nieradixA <> "Wektor chwili" And (Deklar.yy2 < -1 Or Deklar.yy2 >= 2500)))) OrElse
			  (Deklar.lw = "%" And (j2 > 14 Or ((Deklar.ir1 = 1) And ((j2 > Deklar.ip1 + (j2 = 12)) And j2 < 13 Or (j2 = 6 And Deklar.ip1 < 12))))) OrElse
			  (Deklar.typ > 1 And Deklar.nieradixA = "Projekt" And (j2 > 14 Or ((Deklar.ir2 = 1) And ((j2 > Deklar.ip2 + (j2 = 12)) And j2 < 13 Or (j2 = 6 And Deklar.ip2 < 12))))) OrElse
			  ((j2 = 6 Or j2 = 11 Or j2 = 12 Or j2 = 17) And Deklar.s1(j2) = 1000) OrElse
			  (Deklar.horoskop = "mundoskop" And j2 > 12 And Not j2 = 17) OrElse
			  (Deklar.horoskop = "antiscia" And (j2 = 6 Or (j2 > 8 And j2 < 13) Or j2 = 16 Or j2 = 17 Or j2 = 19)) OrElse
			  (Not Deklar.pewu(j2) And Deklar.horoskop = "figuryEfem" Or Not Deklar.pewuEfem(j2) And Deklar.horoskop = "horefemer" And Deklar.bw = "optimum") Then
				Continue For
			End If

			If Deklar.typ = 1 Then
				Deklar.mj = Deklar.m0 - fnx(Deklar.o4, dl0 + Deklar.s1(j2))
				Deklar.nj = Deklar.n0 + fny(Deklar.o4, dl0 + Deklar.s1(j2))
			ElseIf Deklar.lw = "q" Then
				Deklar.mj = Deklar.m0 - fnx(Deklar.o4 - 6 * dl, dl0 + Deklar.parab(j1))
				Deklar.nj = Deklar.n0 + fny(Deklar.o4 - 6 * dl, dl0 + Deklar.parab(j1))
			ElseIf Deklar.lw = "g" Then
				Deklar.mj = Deklar.m0 - fnx(Deklar.o4 - 6 * dl, dl0 + Deklar.pa(j1))
				Deklar.nj = Deklar.n0 + fny(Deklar.o4 - 6 * dl, dl0 + Deklar.pa(j1))
			Else
				Deklar.mj = Deklar.m0 - fnx(Deklar.o4 - 6 * dl, ab + Deklar.s2(j2))
				Deklar.nj = Deklar.n0 + fny(Deklar.o4 - 6 * dl, ab + Deklar.s2(j2))
			End If

			' In a single-line If, both statements depend on the condition, so second-chart dots
			' are drawn only for typ above 1.
			If Deklar.typ > 1 Then barwa2(j2) : okrag(Deklar.mj, Deklar.nj, 1, Deklar.barwa, graph) 'kąty i linie aspektowe
			If Deklar.lw = "q" Then
				Deklar.t(j1, j2) = Math.Abs(Deklar.parab(j1) - Deklar.s2(j2))
			ElseIf Deklar.lw = "g" Then
				Deklar.t(j1, j2) = Math.Abs(Deklar.pa(j1) - Deklar.s2(j2))
			Else
				' With true as -1 this is s1(j1)-s1(j2) for typ 1 and s1(j1)-s2(j2) otherwise.
				Deklar.t(j1, j2) = Math.Abs(Deklar.s1(j1) + Deklar.s1(j2) * (Deklar.typ = 1) + Deklar.s2(j2) * (Deklar.typ > 1))
			End If

			' Folds the separation to 0..180; for example, 350 and 10 give 340, which becomes 20.
			If Deklar.t(j1, j2) > 180 Then Deklar.t(j1, j2) = 360 - Deklar.t(j1, j2)
			' Line width is 2 for "horefemer" with "optimum" and 1 otherwise.
			Deklar.grubosc = 1 - ((Deklar.horoskop = "horefemer") And (Deklar.bw = "optimum"))
			If Deklar.horoskop = "antiscia" Then
				' In antiscia mode only conjunction and opposition are tested, each with a fixed
				' 4-degree orb.
				Deklar.k = 1 : If Math.Abs(Deklar.t(j1, j2)) < 4 Then
					If Deklar.lupa Then Deklar.tabAsp(j1, j2) = Deklar.k
					kredka(14 * Deklar.kolor) : hline(Deklar.mi, Deklar.ni, Deklar.mj, Deklar.nj, graph)
				End If
				Deklar.k = 7 : If Math.Abs(Deklar.t(j1, j2) - 180) < 4 Then
					If Deklar.lupa Then Deklar.tabAsp(j1, j2) = Deklar.k
					kredka(12 * Deklar.kolor) : hline(Deklar.mi, Deklar.ni, Deklar.mj, Deklar.nj, graph)
				End If
			Else
				' Each test sets Deklar.k to the aspect code and calls kolkozak before comparing
				' with Deklar.ikzak; the extra 0.05 widens the orb. For example, t = 62 with ikzak
				' 2 gives 1.95 < 2, so a line is drawn. When several aspects match, the last one
				' written wins in tabAsp.
				kredka(10 * Deklar.kolor) : Deklar.k = 3 : kolkozak(j1, j2) : If Math.Abs(Deklar.t(j1, j2) - 60) - 0.05 < Deklar.ikzak Then
					hline(Deklar.mi, Deklar.ni, Deklar.mj, Deklar.nj, graph) : If Deklar.lupa Then Deklar.tabAsp(j1, j2) = Deklar.k
				End If
				Deklar.k = 5 : kolkozak(j1, j2) : If Math.Abs(Deklar.t(j1, j2) - 120) - 0.05 < Deklar.ikzak Then
					hline(Deklar.mi, Deklar.ni, Deklar.mj, Deklar.nj, graph) : If Deklar.lupa Then Deklar.tabAsp(j1, j2) = Deklar.k
				End If
				Deklar.k = 2 : kolkozak(j1, j2) : If Math.Abs(Deklar.t(j1, j2) - 30) - 0.05 < Deklar.ikzak Then
					hline(Deklar.mi, Deklar.ni, Deklar.mj, Deklar.nj, graph) : If Deklar.lupa Then Deklar.tabAsp(j1, j2) = Deklar.k
				End If
				' In magnified view conjunctions are only recorded, with no 0.05 allowance;
				' otherwise they are drawn only between two charts.
				If (Deklar.typ > 1 Or Deklar.lupa) Then
					Deklar.k = 1 : kolkozak(j1, j2)
					If Deklar.lupa Then
						If Math.Abs(Deklar.t(j1, j2)) < Deklar.ikzak Then Deklar.tabAsp(j1, j2) = Deklar.k
					Else
						kredka(14 * Deklar.kolor) : If Math.Abs(Deklar.t(j1, j2)) < Deklar.ikzak Then hline(Deklar.mi, Deklar.ni, Deklar.mj, Deklar.nj, graph)
					End If
				End If
				' Colour 12 applies to the square, semisquare, opposition, quincunx and
				' sesquisquare below, drawn as dashed or dotted lines.
				kredka(12 * Deklar.kolor)
				Deklar.k = 4 : kolkozak(j1, j2) : If Math.Abs(Deklar.t(j1, j2) - 90) - 0.05 < Deklar.ikzak Then
					hlinprzer(Deklar.mi, Deklar.ni, Deklar.mj, Deklar.nj, graph)
					If Deklar.lupa Then Deklar.tabAsp(j1, j2) = Deklar.k
				End If
				' Semisquare and sesquisquare appear only when asma is set or in horefemer optimum
				' mode.
				Deklar.k = 13 : kolkozak(j1, j2) : If Math.Abs(Deklar.t(j1, j2) - 45) - 0.05 < Deklar.ikzak And (Deklar.asma Or (Deklar.horoskop = "horefemer" And Deklar.bw = "optimum")) Then
					Deklar.k1 = 27 - 4 * ax0 : hlindot(Deklar.mi, Deklar.ni, Deklar.mj, Deklar.nj, graph)
					If Deklar.lupa Then Deklar.tabAsp(j1, j2) = Deklar.k
				End If
				Deklar.k = 7 : kolkozak(j1, j2) : If Math.Abs(Deklar.t(j1, j2) - 180) - 0.05 < Deklar.ikzak Then
					Deklar.k1 = 39 - 6 * ax0 : hlinprzer(Deklar.mi, Deklar.ni, Deklar.mj, Deklar.nj, graph)
					If Deklar.lupa Then Deklar.tabAsp(j1, j2) = Deklar.k
				End If
				Deklar.k = 6 : kolkozak(j1, j2) : If Math.Abs(Deklar.t(j1, j2) - 150) - 0.05 < Deklar.ikzak Then
					Deklar.k1 = 77 - 12 * ax0 : hlinprzer(Deklar.mi, Deklar.ni, Deklar.mj, Deklar.nj, graph) : If Deklar.lupa Then Deklar.tabAsp(j1, j2) = Deklar.k
				End If
				Deklar.k = 15 : kolkozak(j1, j2) : If Math.Abs(Deklar.t(j1, j2) - 135) - 0.05 < Deklar.ikzak And (Deklar.asma Or (Deklar.horoskop = "horefemer" And Deklar.bw = "optimum")) Then
					hlindot(Deklar.mi, Deklar.ni, Deklar.mj, Deklar.nj, graph)
					If Deklar.lupa Then Deklar.tabAsp(j1, j2) = Deklar.k
				End If
				' These extra aspects use per-pair orbs from tabzakAsp instead of ikzak and are
				' not written to tabAsp. The angle 51.428... is one seventh of the circle.
				If Deklar.horoskop = "horefemer" And Deklar.bw = "optimum" Then
					Deklar.k = 8 : If Math.Abs(Deklar.t(j1, j2) - 36) - 0.05 < Deklar.tabzakAsp(j1, j2, Deklar.k) Then kredka(10 * Deklar.kolor) : hline(Deklar.mi, Deklar.ni, Deklar.mj, Deklar.nj, graph)
					Deklar.k = 9 : If Math.Abs(Deklar.t(j1, j2) - 72) - 0.05 < Deklar.tabzakAsp(j1, j2, Deklar.k) Then kredka(10 * Deklar.kolor) : hline(Deklar.mi, Deklar.ni, Deklar.mj, Deklar.nj, graph)
					Deklar.k = 10 : If Math.Abs(Deklar.t(j1, j2) - 108) - 0.05 < Deklar.tabzakAsp(j1, j2, Deklar.k) Then kredka(10 * Deklar.kolor) : hline(Deklar.mi, Deklar.ni, Deklar.mj, Deklar.nj, graph)
					Deklar.k = 11 : If Math.Abs(Deklar.t(j1, j2) - 144) - 0.05 < Deklar.tabzakAsp(j1, j2, Deklar.k) Then kredka(10 * Deklar.kolor) : hline(Deklar.mi, Deklar.ni, Deklar.mj, Deklar.nj, graph)
					Deklar.k = 12 : If Math.Abs(Deklar.t(j1, j2) - 51.42857142857143) - 0.05 < Deklar.tabzakAsp(j1, j2, Deklar.k) Then kredka(12 * Deklar.kolor) : hlinprzer(Deklar.mi, Deklar.ni, Deklar.mj, Deklar.nj, graph)
					Deklar.k = 14 : If Math.Abs(Deklar.t(j1, j2) - 40) - 0.05 < Deklar.tabzakAsp(j1, j2, Deklar.k) Then kredka(10 * Deklar.kolor) : hline(Deklar.mi, Deklar.ni, Deklar.mj, Deklar.nj, graph)
					Deklar.k = 16 : kolkozak(j1, j2) : If Math.Abs(Deklar.t(j1, j2) - 20) - 0.05 < Deklar.tabzakAsp(j1, j2, Deklar.k) Then kredka(10 * Deklar.kolor) : hline(Deklar.mi, Deklar.ni, Deklar.mj, Deklar.nj, graph)
					Deklar.k = 17 : If Math.Abs(Deklar.t(j1, j2) - 80) - 0.05 < Deklar.tabzakAsp(j1, j2, Deklar.k) Then kredka(10 * Deklar.kolor) : hline(Deklar.mi, Deklar.ni, Deklar.mj, Deklar.nj, graph)
					Deklar.k = 18 : If Math.Abs(Deklar.t(j1, j2) - 100) - 0.05 < Deklar.tabzakAsp(j1, j2, Deklar.k) Then kredka(10 * Deklar.kolor) : hline(Deklar.mi, Deklar.ni, Deklar.mj, Deklar.nj, graph)
				End If
			End If
		Next j2
	Next j1
End Sub

End Module
