' Finds transit planetary figures over one period (a day, month or year, chosen by cykl) and draws
' them as a table. On the first call it stores the figures present at the start, then steps time
' nk times, recomputing planet longitudes in s and the figures at each step. It merges each step's
' figures into the wyrazPla/wyrazRad/wyrazTra lists, recording the first time in data1 and the
' last time in data2. Once the scan finishes, wyliczone and la are set, so later calls skip
' straight to drawing rows lb to b. If more than 1000 figures appear, the sub ends without
' drawing.
Option Strict Off
Option Explicit On

Partial Module Proced

	''' <summary>
	''' FiguryTranzytoweDuze and FiguryTranzytoweMale fill lp, figpla, figrad and figtra from the
	''' current aspects; this sub depends on those shared arrays and on the date globals set by
	''' datybiez and czasgw.
	''' </summary>
	Public Sub szukanieFigur(ByVal graph As Graphics)
		Dim a, b, c, d As Integer
		Dim i As Short
		Dim najwiekszy As Byte
		Dim poprzedni As Byte
		Dim sposrod As String
		Dim figura As String
		Dim tra, dl As Byte
		Dim planeta As Byte
		Dim v As Short
		If wyliczone Then 'jeżeli figury policzone
			' On later calls b takes the figure count saved in la at the end of a full scan, and
			' the search is skipped.
			b = la
		Else
			'zerowanie zmiennych
			lb = 1
			g = 0
			f = 0
			datybiez()
			datapocz = databiez
			sc = "0"
			czasgw()
			pozycje("pozy")
			zapTyp()
			l = 0 'gdy liczone z NN to alfa=0
			aspekty() '0 gdy liczone z NN
			l = 1
			wh = 0 'potrzebne do badan znakow zodiaku. Wprowadzono, bo wyniki dla 11/1/154 byly zle przy l=0 (podanie roku szybciej niz l=1)
			aspekty()
			lp = 0
			' Clearing both arrays matters because data2 = 0 marks a figure never seen again after
			' its first step, which both the matching test and the drawing rely on.
			For i = 1 To 1000
				data1(i) = 0
				data2(i) = 0
			Next
			FiguryTranzytoweDuze(graph)
			' A count above 1000 would overrun the 1000-slot arrays, so the jump to koniec skips
			' all drawing and leaves wyliczone False.
			If lp > 1000 Then GoTo koniec
			FiguryTranzytoweMale(graph)
			If lp > 1000 Then GoTo koniec
			datybiezInfo()
			frmAstrolog.mnuInfo.Text = databiez
			frmAstrolog.mnuCzas.Text = "znalezione figury : " & Str(lp)
			frmAstrolog.menuForm.Refresh()
			' Every figure found at the starting moment becomes an entry with its start time in
			' data1.
			For c = 1 To lp
				data1(c) = jd
				figura = Nothing
				sposrod = Nothing
				najwiekszy = 0
				' The code pairs are put in ascending order. Each pass picks the smallest code
				' that is above the last one picked and below 19. For example, "0503" gives "03"
				' on the first pass and "05" on the second, so the result is "0305".
				For tra = 1 To Len(figrad(c)) / 2
					' Codes 19 and above never pass the test. A code equal to one already picked
					' is skipped, so repeated codes appear only once.
					poprzedni = 19
					For dl = 1 To Len(figrad(c)) / 2
						If CByte(Mid(figrad(c), 2 * dl - 1, 2)) < poprzedni And CByte(Mid(figrad(c), 2 * dl - 1, 2)) > najwiekszy Then
							figura = Mid(figrad(c), 2 * dl - 1, 2)
							poprzedni = CByte(figura)
						End If
					Next
					sposrod = sposrod & figura
					najwiekszy = poprzedni
				Next
				figrad(c) = sposrod

				sposrod = Nothing
				najwiekszy = 0
				For tra = 1 To Len(figtra(c)) / 2
					poprzedni = 19
					For dl = 1 To Len(figtra(c)) / 2
						If CByte(Mid(figtra(c), 2 * dl - 1, 2)) < poprzedni And CByte(Mid(figtra(c), 2 * dl - 1, 2)) > najwiekszy Then
							figura = Mid(figtra(c), 2 * dl - 1, 2)
							poprzedni = CByte(figura)
						End If
					Next
					sposrod = sposrod & figura
					najwiekszy = poprzedni
				Next
				figtra(c) = sposrod

				' Sorting first makes two sets of the same planets in a different order compare
				' equal in the match at 291.
				wyrazPla(c) = figpla(c)
				wyrazRad(c) = figrad(c)
				wyrazTra(c) = figtra(c)
			Next
			li = lp 'znalezione figury
			b = li
			' nk is the number of time steps and jdp is the match window in days, equal to two
			' steps. Day cycle: 1440 steps and 2/1440 of a day. Month cycle: 24*wd steps and 2/24
			' of a day. Year cycle: one step per day and 2 days. When rw is not 2, both keep their
			' earlier values.
			If rw = 2 Then
				If cykl = 6 Then
					nk = 1440
					jdp = 0.001388888888888889
				ElseIf cykl = 5 Then 'jd od pocz.do poczatku dnia
					verdat()
					nk = 24 * wd
					jdp = 0.08333333333333333
				Else
					' CShort(True) is -1, so a year divisible by 4 gets 366 and, after 1582, one
					' divisible by 100 but not by 400 drops back to 365. For example, 2024 gives
					' 366, 1900 gives 365 and 2000 gives 366.
					nk = 365 - CShort(y Mod 4 = 0) + CShort(y Mod 100 = 0 And y Mod 400 <> 0 And y > 1582)
					jdp = 2
				End If
			End If
			' Each pass advances one unit (f, g or Deklar.d), renormalises the date through the
			' bad* calls, then recomputes jd.
			For a = 1 To nk
				If cykl = 6 Then
					f = f + 1
					badf()
					badg()
					badd()
					badm()
				ElseIf cykl = 5 Then
					g = g + 1
					badg()
					badd()
					badm()
				Else
					Deklar.d = Deklar.d + 1
					badd()
					badm() 'iloczyny skalarne wektorow
				End If
				czasgw()
				' Days since JD 2451545 (J2000.0), divided by 36525 to give Julian centuries in
				' tn.
				Deklar.v = jd - 2451545
				tn = Deklar.v / 36525 '26.9.2024 tn=>T czyli tt.tttttttttt Uwaga: aspekty() ep=> Epsilon T, a slonce()o=>Omega i delta-psi-slonca ...dodatkowo w obliczWielkostAyanamsa
				ipoz = 1
				slonce() 'gora planet, sloneczko, pozycje planet na niebie
				' A longitude of 1000 marks a body as excluded; later code acts only on values
				' below 1000.
				If frmFiguryTranzytowe.chkPlaneta2.Checked = True Then
					ipoz = 2
					ksiezyc()
				Else : s(2) = 1000
				End If
				ipoz = 3
				If frmFiguryTranzytowe.chkPlaneta3.Checked = True Then
					WczytWspPlanet(ipoz)
				Else : s(3) = 1000
				End If
				ipoz = 4
				If frmFiguryTranzytowe.chkPlaneta4.Checked = True Then
					WczytWspPlanet(ipoz)
				Else : s(4) = 1000
				End If
				ipoz = 5
				If frmFiguryTranzytowe.chkPlaneta5.Checked = True Then
					WczytWspPlanet(ipoz)
				Else : s(5) = 1000
				End If
				ipoz = 7
				If frmFiguryTranzytowe.chkPlaneta7.Checked = True Then
					WczytWspPlanet(ipoz)
				Else : s(7) = 1000
				End If
				ipoz = 8
				If frmFiguryTranzytowe.chkPlaneta8.Checked = True Then
					WczytWspPlanet(ipoz)
				Else : s(8) = 1000
				End If
				ipoz = 9
				If frmFiguryTranzytowe.chkPlaneta9.Checked = True Then
					WczytWspPlanet(ipoz)
				Else : s(9) = 1000
				End If
				ipoz = 10
				If frmFiguryTranzytowe.chkPlaneta10.Checked = True Then
					WczytWspPlanet(ipoz)
				Else : s(10) = 1000
				End If
				ipoz = 11
				If frmFiguryTranzytowe.chkPlaneta11.Checked = True Then
					WczytWspPlanet(ipoz)
				Else : s(11) = 1000
				End If

				If frmFiguryTranzytowe.chkPlaneta6.Checked = True Or frmFiguryTranzytowe.chkPlaneta12.Checked = True Or frmFiguryTranzytowe.chkPlaneta17.Checked = True Then
					' Asteroid positions are computed only inside this Julian-day window. Outside
					' it, or when wysCer/wysEri/wysChi is False, the checkbox is cleared, which
					' also hides that glyph in the header drawn later.
					If jd >= 1720692.5 And jd <= 2634167.5 Then
						obliczPlanetoidy
						If wysCer = True And frmFiguryTranzytowe.chkPlaneta6.Checked = True Then
							s(6) = CDbl(pa(1))
						Else
							s(6) = 1000
							frmFiguryTranzytowe.chkPlaneta6.Checked = False
						End If
						If wysEri = True And frmFiguryTranzytowe.chkPlaneta12.Checked = True Then
							s(12) = CDbl(pa(6))
						Else
							s(12) = 1000
							frmFiguryTranzytowe.chkPlaneta12.Checked = False
						End If
						If wysChi = True And frmFiguryTranzytowe.chkPlaneta17.Checked = True Then
							s(17) = CDbl(pa(5))
						Else
							s(17) = 1000
							frmFiguryTranzytowe.chkPlaneta17.Checked = False
						End If
					Else
						s(6) = 1000
						s(12) = 1000
						s(17) = 1000
						frmFiguryTranzytowe.chkPlaneta6.Checked = False
						frmFiguryTranzytowe.chkPlaneta12.Checked = False
						frmFiguryTranzytowe.chkPlaneta17.Checked = False
					End If
				Else
					s(6) = 1000
					s(12) = 1000
					s(17) = 1000
					frmFiguryTranzytowe.chkPlaneta6.Checked = False
					frmFiguryTranzytowe.chkPlaneta12.Checked = False
					frmFiguryTranzytowe.chkPlaneta17.Checked = False
				End If

				If frmFiguryTranzytowe.chkPlaneta15.Checked = True Then
					wezel()
					s(15) = omd
					frmFiguryTranzytowe.chkPlaneta18.Checked = True
					' The point opposite the node, reduced to 0..360. For example, omd = 250 gives
					' 430 - 360 = 70.
					s(18) = omd + 180 - 360 * Int((omd + 180) / 360)
				Else
					s(15) = 1000
					s(18) = 1000
					frmFiguryTranzytowe.chkPlaneta15.Checked = False
					frmFiguryTranzytowe.chkPlaneta18.Checked = False
				End If

				If frmFiguryTranzytowe.chkPlaneta16.Checked = True Then
					czarnyKsiezyc
					s(16) = ck
				Else
					s(16) = 1000
					frmFiguryTranzytowe.chkPlaneta16.Checked = False
				End If
				If frmFiguryTranzytowe.chkPlaneta1.Checked = False Then s(1) = 1000 'w DrawPlanets Sloneczko=s(1), a Slonce=s(0)
				' Slots 13 and 14 are always excluded from the figure search.
				s(13) = 1000
				s(14) = 1000
				If ved Then 'planety wysokociane tzn. z poprawka na szerokosc geograficzna miejsca
					For planeta = 1 To 18
						If s(planeta) < 1000 Then
							' The ayanamsa shift is reduced back into 0..360 using Int, which
							' rounds down. For example, 10 - 24 = -14 becomes -14 + 360 = 346.
							s(planeta) = s(planeta) - aya
							s(planeta) = s(planeta) - 360 * Int(s(planeta) / 360)
						End If
					Next
				End If
				wh = 3
				For v = 1 To 18
					' s1 keeps a copy of this step's longitudes before aspekty runs twice, in the
					' same order as the initial setup.
					s1(v) = s(v)
				Next
				l = 0
				aspekty() '0 gdy liczone z NN
				l = 1
				wh = 0 'potrzebne do badan znakow zodiaku
				aspekty()
				' These calls overwrite lp and the fig* arrays with the figures of the current
				' step only; entries already saved live in the wyraz* arrays.
				FiguryTranzytoweDuze(graph)
				If lp > 1000 Then GoTo koniec
				FiguryTranzytoweMale(graph)
				If lp > 1000 Then GoTo koniec

				' Each figure found at this step is sorted like the initial ones, then looked up
				' among the entries that existed before this step.
				For d = 1 To lp
					If b > 1000 Then
						lp = b
						b = 0
						Exit Sub 'poza dzien nie ma sensu dalej szukac - exit z petli FOR NEXT
					End If
					figura = Nothing
					sposrod = Nothing
					najwiekszy = 0
					For tra = 1 To Len(figrad(d)) / 2
						poprzedni = 19
						For dl = 1 To Len(figrad(d)) / 2
							If CByte(Mid(figrad(d), 2 * dl - 1, 2)) < poprzedni And CByte(Mid(figrad(d), 2 * dl - 1, 2)) > najwiekszy Then
								figura = Mid(figrad(d), 2 * dl - 1, 2)
								poprzedni = CByte(figura)
							End If
						Next
						sposrod = sposrod & figura
						najwiekszy = poprzedni
					Next
					figrad(d) = sposrod

					sposrod = Nothing
					najwiekszy = 0
					For tra = 1 To Len(figtra(d)) / 2
						poprzedni = 19
						For dl = 1 To Len(figtra(d)) / 2
							If CByte(Mid(figtra(d), 2 * dl - 1, 2)) < poprzedni And CByte(Mid(figtra(d), 2 * dl - 1, 2)) > najwiekszy Then
								figura = Mid(figtra(d), 2 * dl - 1, 2)
								poprzedni = CByte(figura)
							End If
						Next
						sposrod = sposrod & figura
						najwiekszy = poprzedni
					Next
					figtra(d) = sposrod

					For c = 1 To b 'sprawdzenie czy figura znana
						' A figure matches only if all three strings are equal and the entry has
						' either never been seen again or was last seen less than jdp ago. A
						' longer gap leaves c at b + 1, so the figure is stored as a new entry
						' rather than extending the old one.
						If wyrazPla(c) = figpla(d) And wyrazRad(c) = figrad(d) And wyrazTra(c) = figtra(d) And (data2(c) = 0 Or jd - data2(c) < jdp) Then
							data2(c) = jd
							Exit For
						End If
					Next
					If b > 1000 Then
						lp = b
						b = 0
						Exit Sub 'poza dzien nie ma sensu dalej szukac - exit z petli FOR NEXT
					End If
					' When the For loop runs to the end without Exit For, VB leaves c at b + 1,
					' which means no entry matched.
					If c = b + 1 Then
						li = li + 1 'zwiekszenie liczby figur do zapis.
						' Exceeding 1000 entries returns before drawing and before wyliczone is
						' set.
						If li > 1000 Then
							lp = li
							li = 0
							Exit Sub 'poza dzien nie ma sensu dalej szukac - exit z petli FOR NEXT
						End If
						data1(li) = jd
						wyrazPla(li) = figpla(d)
						wyrazRad(li) = figrad(d)
						wyrazTra(li) = figtra(d)
					End If
				Next
				' Entries added during this step become matchable only from the next step on,
				' because the search range b is fixed while d loops.
				b = li
			Next
			datybiez()
			datakoncowa = databiez
			wyliczone = True
			la = b
		End If

		hName("Arial")
		hSize(9)
		hlocate(1, 2)
		If osobaA1 <> "" Then
			hprint(osobaA1, graph)
		Else
			hprint("Radix", graph)
		End If
		hlocate(3.5, 2)
		hprint(osobaA2, graph)
		hlocate(0, 32)
		tabele = 1
		wstawLogo(graph)
		hSize(9)
		hprint("F I G U R Y   T R A N Z Y T O W E", graph)

		' jesli sa nagola planet
		If lz < 18 Then
			hlocate(3.8, 32 - (lz - 10))
			hName("Astrolog1")
			' Each glyph is the character of pla at the planet's index. Checkboxes cleared during
			' the scan are left out.
			If frmFiguryTranzytowe.chkPlaneta1.Checked = True Then hprint(Mid(pla, 1, 1), graph) 'sloneczko
			If frmFiguryTranzytowe.chkPlaneta2.Checked = True Then hprint(Mid(pla, 2, 1), graph)
			If frmFiguryTranzytowe.chkPlaneta3.Checked = True Then hprint(Mid(pla, 3, 1), graph)
			If frmFiguryTranzytowe.chkPlaneta4.Checked = True Then hprint(Mid(pla, 4, 1), graph)
			If frmFiguryTranzytowe.chkPlaneta5.Checked = True Then hprint(Mid(pla, 5, 1), graph)
			If frmFiguryTranzytowe.chkPlaneta6.Checked = True Then hprint(Mid(pla, 6, 1), graph)
			If frmFiguryTranzytowe.chkPlaneta7.Checked = True Then hprint(Mid(pla, 7, 1), graph)
			If frmFiguryTranzytowe.chkPlaneta8.Checked = True Then hprint(Mid(pla, 8, 1), graph)
			If frmFiguryTranzytowe.chkPlaneta9.Checked = True Then hprint(Mid(pla, 9, 1), graph)
			If frmFiguryTranzytowe.chkPlaneta10.Checked = True Then hprint(Mid(pla, 10, 1), graph)
			If frmFiguryTranzytowe.chkPlaneta11.Checked = True Then hprint(Mid(pla, 11, 1), graph)
			If frmFiguryTranzytowe.chkPlaneta12.Checked = True Then hprint(Mid(pla, 12, 1), graph)
			If frmFiguryTranzytowe.chkPlaneta15.Checked = True Then hprint(Mid(pla, 15, 1), graph)
			If frmFiguryTranzytowe.chkPlaneta16.Checked = True Then hprint(Mid(pla, 16, 1), graph)
			If frmFiguryTranzytowe.chkPlaneta17.Checked = True Then hprint(Mid(pla, 17, 1), graph)
			' The glyph for point 18 depends on chkPlaneta15, because 18 was checked and cleared
			' together with 15.
			If frmFiguryTranzytowe.chkPlaneta15.Checked = True Then hprint(Mid(pla, 18, 1), graph)
			'planetoidy z okladka
			hName("Arial")
		End If

		If cykl = 6 Then 'stronacopy
			hlocate(1, 72) 'chwila +_cykl - 1
			hprint(Mid(ng, 2 * dp + 1, 2) & "." & Mid(ng, 2 * mp + 1, 2) & ".", graph)
			hlocate(wiersz, kolumna - 0.5)
		ElseIf cykl = 5 Then
			hlocate(1, 68) 'chwila +_cykl - 1
			' Month names are stored in miesiac as fixed 11-character slots, so month mp starts at
			' 11*mp - 10.
			hprint(Trim(Mid(miesiac, 11 * mp - 10, 11)) & " ", graph)
		Else
			hlocate(1, 83)
			hprint("rok ", graph)
		End If
		If yp > 0 Then
			hprint(Trim(yp.ToString), graph)
		Else
			' Years at or below zero use astronomical numbering. For example, yp = 0 prints "1
			' p.n.e." and yp = -99 prints "100 p.n.e.".
			hprint(Trim(Math.Abs(yp - 1).ToString) & " p.n.e.", graph)
		End If
		If cykl > 4 And yp > 0 Then
			hprint(" czas GMT", graph)
		ElseIf yp > 0 Then
			hlocate(3.5, 83)
			hprint("czas GMT", graph)
		End If

		hprint("", graph) 'restore
		hline(4, 30, 636, 30, graph)
		hline(4, 50, 636, 50, graph)
		hline(4, 30, 4, 58, graph)
		hline(36, 30, 36, 58, graph)
		hline(156, 30, 156, 58, graph)
		hline(276, 30, 276, 58, graph)
		hline(396, 30, 396, 58, graph)
		hline(516, 30, 516, 58, graph)
		hline(636, 30, 636, 58, graph)


		hlocate(7, 3.5)
		hprint("lp", graph)
		hlocate(7, 8)
		hprint("figura planetarna", graph)
		hlocate(7, 25)
		hprint("data początkowa", graph)
		hlocate(7, 42)
		hprint("data końcowa", graph)
		hlocate(7, 60)
		hprint("planety natalne", graph)
		hlocate(7, 76)
		hprint("planety tranzytowe", graph)

		hlocate(11, 1)
		Dim ly As Short
		For ly = lb To b
			' data2 = 0 means the figure was seen at one step only, so the end column shows
			' datakoncowa, the end of the whole scan.
			If data2(ly) = 0 Then
				jd = data1(ly)
				If unic = 1 Then dete()
				' CShort(True) is -1, so the day cycle passes 4 and other cycles pass 3.
				datakal(3 - CShort(cykl = 6))
				datybiez()
				' The row number shifts left by 0.5 for each extra digit. For example, ly = 150
				' gives 2.5 - 0.5 - 0.5 = 1.5.
				hlocate(wiersz, 2.5 + 0.5 * CShort(ly > 9) + 0.5 * CShort(ly > 99))
				hprint(Str(ly), graph)
				hlocate(wiersz, 7)
				hprint(wyrazPla(ly), graph)
				hlocate(wiersz, 24.5)
				hprint(databiez, graph)
				hlocate(wiersz, 41.5)
				hprint(datakoncowa, graph)
				hlocate(wiersz, 59)
				sortujPlanety(wyrazRad(ly))
				hName("Astrolog1")
				For c = 1 To Len(wyrazRad(ly)) / 2
					' Each two-digit code serves as the colour index for barwa2 and as the glyph
					' position in pla.
					j = Mid(wyrazRad(ly), 2 * c - 1, 2)
					barwa2(j)
					hprint(Mid(pla, j, 1), graph)
				Next c

				hlocate(wiersz, 76)
				sortujPlanety(wyrazTra(ly))
				For c = 1 To Len(wyrazTra(ly)) / 2
					j = Mid(wyrazTra(ly), 2 * c - 1, 2)
					barwa2(j)
					hprint(Mid(pla, j, 1), graph)
				Next c
				hName("Arial")
				kredka(16)
			Else
				jd = data1(ly)
				If unic = 1 Then dete()
				datakal(3 - CShort(cykl = 6))
				datybiez()
				hlocate(wiersz, 2.5 + 0.5 * CShort(ly > 9) + 0.5 * CShort(ly > 99))
				hprint(Str(ly), graph)
				hlocate(wiersz, 7)
				hprint(wyrazPla(ly), graph)
				hlocate(wiersz, 24.5)
				hprint(databiez, graph)
				' The end date is converted the same way as the start date, but from data2, the
				' last time the figure was matched.
				jd = data2(ly)
				If unic = 1 Then dete()
				datakal(3 - CShort(cykl = 6))
				datybiez()
				hlocate(wiersz, 41.5)
				hprint(databiez, graph)
				hlocate(wiersz, 59)
				sortujPlanety(wyrazRad(ly))
				hName("Astrolog1")
				For c = 1 To Len(wyrazRad(ly)) / 2
					j = Mid(wyrazRad(ly), 2 * c - 1, 2)
					barwa2(j)
					hprint(Mid(pla, j, 1), graph)
				Next c

				hlocate(wiersz, 76)
				sortujPlanety(wyrazTra(ly))
				For c = 1 To Len(wyrazTra(ly)) / 2
					j = Mid(wyrazTra(ly), 2 * c - 1, 2)
					barwa2(j)
					hprint(Mid(pla, j, 1), graph)
				Next c
				hName("Arial")
				kredka(16)
			End If

			' Each row adds 2.2 text lines. The seven vertical rules join the row to the one
			' above, with 5.5 units per text line.
			ow = wiersz + 2.2
			wiersz = ow
			hline(4, 5.5 * (ow - 2) - 3, 4, 5.5 * ow, graph)
			hline(36, 5.5 * (ow - 2) - 3, 36, 5.5 * ow, graph)
			hline(156, 5.5 * (ow - 2) - 3, 156, 5.5 * ow, graph)
			hline(276, 5.5 * (ow - 2) - 3, 276, 5.5 * ow, graph)
			hline(396, 5.5 * (ow - 2) - 3, 396, 5.5 * ow, graph)
			hline(516, 5.5 * (ow - 2) - 3, 516, 5.5 * ow, graph)
			hline(636, 5.5 * (ow - 2) - 3, 636, 5.5 * ow, graph)
			'miejsce na stopke z copy-right
			If ow > 165 + (50 + 25 * CShort(pixY >= 900 And pixY <= 1000) + 50 * CShort(pixY > 1000)) * CShort(orient) And ly < b Then
				' Reached when the next row would run into the footer area. The limit is 165 text
				' lines when orient converts to 0. When it converts to -1, the limit is 115, 140
				' or 165 for pixY below 900, 900 to 1000, and above 1000.
				hline(4, 5.5 * ow, 4, 5.5 * ow + 2, graph)
				hline(36, 5.5 * ow, 36, 5.5 * ow + 2, graph)
				hline(156, 5.5 * ow, 156, 5.5 * ow + 2, graph)
				hline(276, 5.5 * ow, 276, 5.5 * ow + 2, graph)
				hline(396, 5.5 * ow, 396, 5.5 * ow + 2, graph)
				hline(516, 5.5 * ow, 516, 5.5 * ow + 2, graph)
				hline(636, 5.5 * ow, 636, 5.5 * ow + 2, graph)
				hline(4, 5.5 * ow + 2, 636, 5.5 * ow + 2, graph)
				frmAstrolog.mnuCzas.Visible = False
				frmAstrolog.mnuInfo.Visible = False
				frmAstrolog.mnuKontynuacja.Visible = True
				frmAstrolog.mnuNastepny.Visible = True
				menuShow() '10.02.2009
				odkryj = "figuryTranzyt"
				' The table is closed here and the continuation menu items are shown. The last row
				' drawn is kept in Deklar.ly, and odkryj names this view.
				Deklar.ly = ly
				Exit Sub 'wyjscie przed wydrukowaniem stopki do petli for next
			End If

		Next

		' With no figures the loop never ran, so ow is set to a fixed position for the single
		' "brak figury" row.
		If b = 0 Then
			hlocate(11, 8)
			hprint("brak figury", graph)
			hlocate(wiersz, 25)
			hprint(datapocz, graph)
			datybiez()
			hlocate(wiersz, 42)
			hprint(datakoncowa, graph)
			ow = 13.2
			hline(4, 5.5 * (ow - 2) - 3, 4, 5.5 * ow, graph)
			hline(36, 5.5 * (ow - 2) - 3, 36, 5.5 * ow, graph)
			hline(156, 5.5 * (ow - 2) - 3, 156, 5.5 * ow, graph)
			hline(276, 5.5 * (ow - 2) - 3, 276, 5.5 * ow, graph)
			hline(396, 5.5 * (ow - 2) - 3, 396, 5.5 * ow, graph)
			hline(516, 5.5 * (ow - 2) - 3, 516, 5.5 * ow, graph)
			hline(636, 5.5 * (ow - 2) - 3, 636, 5.5 * ow, graph)
		End If

		hline(4, 5.5 * ow, 4, 5.5 * ow + 2, graph)
		hline(36, 5.5 * ow, 36, 5.5 * ow + 2, graph)
		hline(156, 5.5 * ow, 156, 5.5 * ow + 2, graph)
		hline(276, 5.5 * ow, 276, 5.5 * ow + 2, graph)
		hline(396, 5.5 * ow, 396, 5.5 * ow + 2, graph)
		hline(516, 5.5 * ow, 516, 5.5 * ow + 2, graph)
		hline(636, 5.5 * ow, 636, 5.5 * ow + 2, graph)
		hline(4, 5.5 * ow + 2, 636, 5.5 * ow + 2, graph)
		hName("Arial")
		hSize(6.5)
		hlocate(ow + 2, 2)
		hprint(copy, graph)
		menuShow() '13.02.2009
		' After the last page, the continuation item stays visible only for the day cycle.
		frmAstrolog.mnuKontynuacja.Visible = (cykl = 6)
		frmAstrolog.mnuInfo.Visible = False
		frmAstrolog.mnuCzas.Visible = False
		frmAstrolog.mnuNastepny.Visible = True

		odkryj = "" ' obsluga Page Up i Page Down  - wybor figury z listy ASTRAL.INI
' Reached directly when more than 1000 figures were found, skipping all output and menu changes.
koniec:
	End Sub

End Module
